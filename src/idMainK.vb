' Builds an AutoCAD fire-protection drawing menu and implements the commands its items run. aa
' builds the menu the first time it runs and places it in the menu bar. It then calls idDrawKShow,
' which hides every layer and restyles layers from two text files, and sets idDrawKDC so later
' commands open DesignCenter. Each of idDrawK1 to idDrawK20 also calls idDrawKShow first. Most of
' them then load a linetype when it is missing, add or restyle a K_ layer, make it current and,
' while idDrawKDC is True, browse DesignCenter to a matching block library. Module fields keep the
' menu objects, the menu-built flag and the two toggles between calls.
Imports Autodesk.AutoCAD
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.ApplicationServices.Application
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry

Module idMainK
    ''' <summary>
    ''' The menu objects live at module level so that idMainKMenu can build them and aa can reuse
    ''' idMenuGroup on later calls to place the menus in the menu bar.
    ''' </summary>
    Dim idMenuGroup As Interop.AcadMenuGroup
    Dim idMenu As Interop.AcadPopupMenu
    Dim idSubMenu As Interop.AcadPopupMenu
    Dim idSubSubMenu As Interop.AcadPopupMenu
    Dim idMenuItem As Interop.AcadPopupMenuItem

    ''' <summary>
    ''' False until aa has run idMainKMenu once, so calling aa again does not append a second copy
    ''' of every menu item.
    ''' </summary>
    Dim idMainKMenuOK As Boolean

    ''' <summary>
    ''' These initializers run once, when the module is first initialized, so they keep the
    ''' document, editor and database that were current then. ThisDrawing, below, looks up the
    ''' active document again on every access.
    ''' </summary>
    Dim idDocument As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
    Dim idEditor As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Database = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase
    ''' <summary>
    ''' Every routine here reaches the drawing through this property, so they all act on whichever
    ''' document is active at the time of the call.
    ''' </summary>
    Public ReadOnly Property ThisDrawing As Interop.AcadDocument
        Get
            Return Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.GetAcadDocument
        End Get
    End Property

    ''' <summary>
    ''' Set as the help string of every menu item that idMainKMenu creates.
    ''' </summary>
    Private Const idLicenseOrganization = "draleLia室內設計師  www.designstudio.example"
    ''' <summary>
    ''' Toggled on each call to aa. While True, idDrawKShow skips the idDrawRef routines at its end.
    ''' It starts False, so the first aa sets it True and skips them, and the second aa sets it back
    ''' to False and runs them.
    ''' </summary>
    Dim idDrawKRef As Boolean
    ''' <summary>
    ''' Starts False and is set True only at the end of aa; idDrawKDCoff clears it. Every idDrawK
    ''' command that opens a DesignCenter block library first checks this flag.
    ''' </summary>
    Dim idDrawKDC As Boolean
    ''' <summary>
    ''' Entry command: builds the menu once, flips the reference toggle, shows the menus, restyles
    ''' layers, closes DesignCenter and zooms. Setting idDrawKDC last means the layer reset in this
    ''' call never opens DesignCenter.
    ''' </summary>
    Public Sub aa()
        ' With Resume Next, any statement that fails, such as inserting a menu that is already in
        ' the bar or that does not exist, is skipped and execution continues with the next line.
        On Error Resume Next
        ' The flag is set only after idMainKMenu returns. Because that routine also resumes past
        ' errors, the flag becomes True even if some items failed to be added.
        If idMainKMenuOK = False Then
            idMainKMenu()
            idMainKMenuOK = True
        End If

        ' Flip-flop: an odd number of aa calls leaves the flag True, so idDrawKShow skips the
        ' reference routines; an even number leaves it False, so they run.
        If idDrawKRef = False Then
            idDrawKRef = True
        Else
            idDrawKRef = False
        End If

        ' Menus are inserted by name, with an empty location. Only the first of these four menus
        ' is created in this module; an insert that fails is skipped under Resume Next.
        idMenuGroup.Menus.InsertMenuInMenuBar("消防設備圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("圖紙比列", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("列印出圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("計算圖面", "")

        ' The layer reset runs before the view is changed, so the zoom below frames the drawing
        ' with its layers already restyled.
        idDrawKShow()

        ' Closes DesignCenter in case an earlier command left it open.
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ' Zooms to the drawing extents and then scales the view by 0.95 relative to that. For
        ' example, if the extents filled a 100-unit-wide view, they now span 95 units, which
        ' leaves a margin of 2.5 units on each side.
        AcadApplication.ZoomExtents()
        AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)
        ' Regenerates only the active viewport so that the layer changes made above are shown.
        ThisDrawing.Regen(Interop.Common.AcRegenType.acActiveViewport)
        idDrawKDC = True
    End Sub

    ''' <summary>
    ''' Appends every item to the first loaded menu group. Each item's macro is a command name
    ''' followed by a carriage return, so choosing the item runs that command.
    ''' </summary>
    Private Sub idMainKMenu()
        On Error Resume Next
        ' Item(0) is the first menu group in the application's collection; every menu below is
        ' added to that group.
        idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)
        '功能表-消防設備
        idMenu = idMenuGroup.Menus.Add("消防設備圖")

        ' 新增選項項目
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花消防設備", "idDrawK1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' Position Count + 1 always appends after the current last entry, separators included, so
        ' items appear in the order of these calls.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "平面消防設備", "idDrawK2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "消防開關面板", "idDrawK3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "消防箱", "idDrawK4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "消防給水管", "idDrawK5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "自動灑水管", "idDrawK6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "火警系統管線", "idDrawK7" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "廣播系統管線", "idDrawK8" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "緊急照明管線", "idDrawK9" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "排煙吸氣管", "idDrawK10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "空氣供給管", "idDrawK11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "其它消防管線", "idDrawK12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "樑柱穿孔", "idDrawK13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "設備索引", "idDrawK14" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idDrawK15" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idDrawK16" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idDrawK17" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idDrawK18" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idDrawK19" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "建立圖例", "idDrawK20" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' Reference submenu. Its items run idDrawRef commands rather than the idDrawK commands
        ' defined here.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "參考設備")
        ' The ampersand marks the next letter as the item's keyboard accelerator, so &A makes A
        ' the access key.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "傢俱配置 &A", "idDrawRefQ" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "天花配置 &B", "idDrawRefB" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴設備 &E", "idDrawRefE" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具設備 &F", "idDrawRefF" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "燈具設備 &G", "idDrawRefG" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電力設備 &H", "idDrawRefH" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "給水設備 &I", "idDrawRefI" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "空調設備 &J", "idDrawRefJ" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "消防設備 &K", "idDrawRefK" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "資訊設備 &L", "idDrawRefL" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "保全設備 &M", "idDrawRefM" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "視聽設備 &N", "idDrawRefN" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "指標設備 &O", "idDrawRefO" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "招牌設備 &P", "idDrawRefP" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "景觀設施 &R", "idDrawRefR" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        ' From here on the submenu items carry no accelerator letter.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "區域編號", "idDrawRefShowNo" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材圖案", "idDrawRefD3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "牆柱塗示", "idDrawRefHatch" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "關閉塗示", "idDrawRefHatchOff" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' This separator goes on the parent menu, not the submenu, so it ends the submenu section
        ' and comes before the last item.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' Runs idDrawKDCoff, which stops later commands from opening DesignCenter.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "關閉圖庫", "idDrawKDCoff" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
    End Sub

    ''' <summary>
    ''' Shared reset used by aa and by every drawing command. It hides all layers, restores layer 0,
    ''' re-applies the styles listed in the two configuration files and, unless idDrawKRef is set,
    ''' runs the idDrawRef routines.
    ''' </summary>
    Private Sub idDrawKShow()
        On Error Resume Next
        Dim idLayer As Interop.Common.AcadLayer
        ' Forces model space so that the layer and zoom work that follows happens there.
        ThisDrawing.ActiveSpace = Interop.Common.AcActiveSpace.acModelSpace

        ' Turns every layer off. Only layers named in the configuration files, and layer 0 below,
        ' are turned back on.
        For Each idLayer In ThisDrawing.Layers
            idLayer.LayerOn = False
        Next
        ' Layer 0 is set to color 7, continuous linetype, on and thawed, and made current.
        ' Whatever layer was current before ends up switched off by the loop above.
        idLayer = ThisDrawing.Layers.Item("0")
        idLayer.color = 7
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        ' Each record holds four fields: a layer-name pattern, a color number, a linetype name and
        ' an on/off flag.
        Dim idStr1 As String = ""
        Dim idStr2 As Integer = 0
        Dim idStr3 As String = ""
        Dim idStr4 As Boolean

        ' First configuration file. Its records are applied before those of the second file, so
        ' for a layer matched by both files, the second file's settings win.
        Dim idFile As String = "C:\室內設計中心\我的圖面\繪圖圖面\K_消防設備配置圖.txt"
        If My.Computer.FileSystem.FileExists(idFile) Then
            ' File number 1 is reused for both files; it is closed before the second file is
            ' opened.
            FileOpen(1, idFile, Microsoft.VisualBasic.OpenMode.Input)
            Dim idCount As Integer = 0
            ' Loops over records, not physical lines. Input reads comma-delimited fields, four per
            ' pass.
            Do While Not EOF(1)    ' Loop until end of file.
                ' Err is cleared before each record so the check below sees only errors raised
                ' while reading this record.
                Err.Clear()
                Input(1, idStr1)
                Input(1, idStr2)
                Input(1, idStr3)
                Input(1, idStr4)

                idCount += 1
                ' For an Integer, comparing with Nothing is the same as comparing with 0, so a
                ' color of 0 is rejected just like a blank field. For example, the record
                ' K_消防箱,0,CONTINUOUS,True fails this check.
                If Err.Number <> 0 Or idStr1 = "" Or idStr2 = Nothing Or idStr3 = "" Then
                    ' idCount is the number of the failing record, which matches the physical line
                    ' number only when each record is on a line of its own.
                    MsgBox(idFile & " 檔案不正確。" & vbCrLf & "第 " & idCount & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    ' Opens the file in Notepad for correction. Exit Sub then leaves both the
                    ' second file and the idDrawRef step unprocessed on this call.
                    Process.Start("notepad.exe", idFile)
                    Exit Sub
                End If
                ' The leading asterisk makes Like match any name that ends with the entry. For
                ' example, *K_消防箱 matches both K_消防箱 and a name such as X|K_消防箱. Wildcards inside
                ' the entry itself still work.
                idStr1 = "*" & idStr1

                For Each idLayer In ThisDrawing.Layers
                    ' Every matching layer gets all three settings. Layers that no entry matches
                    ' stay off from the loop at the top.
                    If idLayer.Name Like idStr1 Then
                        ' idStr4 is read as Boolean, so the file's flag decides whether the layer
                        ' comes back on.
                        idLayer.color = idStr2
                        idLayer.Linetype = idStr3
                        idLayer.LayerOn = idStr4
                    End If
                Next
            Loop
            FileClose(1)   ' Close file.
        Else
            MsgBox(idFile & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

        ' Second configuration file, processed exactly like the first.
        idFile = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"
        If My.Computer.FileSystem.FileExists(idFile) Then
            FileOpen(1, idFile, Microsoft.VisualBasic.OpenMode.Input)
            Dim idCount As Integer = 0
            Do While Not EOF(1)    ' Loop until end of file.
                Err.Clear()
                Input(1, idStr1)
                Input(1, idStr2)
                Input(1, idStr3)
                Input(1, idStr4)

                idCount += 1
                ' The same validation as for the first file. A bad record here stops before the
                ' idDrawRef step, while the styles from the first file stay applied.
                If Err.Number <> 0 Or idStr1 = "" Or idStr2 = Nothing Or idStr3 = "" Then
                    MsgBox(idFile & " 檔案不正確。" & vbCrLf & "第 " & idCount & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", idFile)
                    Exit Sub
                End If
                idStr1 = "*" & idStr1

                For Each idLayer In ThisDrawing.Layers
                    If idLayer.Name Like idStr1 Then
                        idLayer.color = idStr2
                        idLayer.Linetype = idStr3
                        idLayer.LayerOn = idStr4
                    End If
                Next
            Loop
            FileClose(1)   ' Close file.
        Else
            MsgBox(idFile & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

        ' Runs only while idDrawKRef is False, that is, after an even number of aa calls.
        If Not idDrawKRef Then
            idDrawRef.idDrawRefQ()
            idDrawRef.idDrawRefDoor()
            idDrawRef.idDrawRefAB()
            idDrawRef.idDrawRefE()
            idDrawRef.idDrawRefF()
            idDrawRef.idDrawRefG()
            idDrawRef.idDrawRefHB()
            idDrawRef.idDrawRefIB()
        End If
    End Sub

    ''' <summary>
    ''' Each drawing command follows the same pattern: reset the layers, adjust related layers, add
    ''' and style its own K_ layer, make it current, and optionally browse DesignCenter to a block
    ''' library.
    ''' </summary>
    Public Sub idDrawK1()
        On Error Resume Next
        idDrawKShow()

        Dim idLayer As Interop.Common.AcadLayer
        ' If this layer does not exist, the assignment fails and is skipped, so idLayer keeps its
        ' previous value, Nothing here, and the color write is skipped as well.
        idLayer = ThisDrawing.Layers.Item("B_原天花消防設備")
        idLayer.color = 14
        ' Clearing idLayer between lookups matters. Without it, a missing B_天花消防設備 layer would
        ' leave idLayer on the previous layer, and color 11 would land on that layer instead.
        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("B_天花消防設備")
        idLayer.color = 11
        ' Layer properties are set right after Add, so the layer gets red, continuous, on and
        ' thawed each time this command runs.
        idLayer = ThisDrawing.Layers.Add("K_天花消防設備")
        idLayer.color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ' Making the new layer current is done after idDrawKShow has turned the other layers off,
        ' so what the user draws goes onto the only freshly styled K_ layer.
        ThisDrawing.ActiveLayer = idLayer
        ' Opens DesignCenter and navigates it to the block collection inside the named library
        ' drawing. This happens only after aa has set idDrawKDC and before idDrawKDCoff clears it.
        If idDrawKDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                                                        "_adcnavigate" & vbCr &
                                                        "C:\室內設計中心\平面圖庫\K_天花消防設備.dwg\圖塊" & vbCr)
    End Sub

    Public Sub idDrawK2()
        On Error Resume Next
        idDrawKShow()

        Dim idInt As Integer
        Dim idStr1 As String = ""
        Dim idLayer As Interop.Common.AcadLayer

        ' Scans the loaded linetypes by index. idStr1 stays empty unless HIDDEN is found.
        For idInt = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idInt).Name = "HIDDEN" Then
                idStr1 = ThisDrawing.Linetypes.Item(idInt).Name
            End If
        Next
        ' The linetype is loaded from the .lin file only when it is absent. It must be loaded
        ' before it is assigned to the layer below; otherwise that assignment fails and is
        ' skipped, and the layer keeps its old linetype.
        If idStr1 = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        ' Same lookup pattern as idDrawK1, with Nothing between lookups, applied to the plan-view
        ' layers.
        idLayer = ThisDrawing.Layers.Item("A_原平面消防設備")
        idLayer.color = 14
        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("A_平面消防設備")
        idLayer.color = 11
        idLayer = ThisDrawing.Layers.Add("K_平面消防設備")
        idLayer.color = 1
        ' Relies on HIDDEN having been loaded above.
        idLayer.Linetype = "HIDDEN"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer
        If idDrawKDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                                                        "_adcnavigate" & vbCr &
                                                        "C:\室內設計中心\平面圖庫\K_平面消防設備.dwg\圖塊" & vbCr)
    End Sub

    Public Sub idDrawK3()
        On Error Resume Next
        idDrawKShow()

        Dim idLayer As Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Add("K_消防開關面板")
        idLayer.color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer
        If idDrawKDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                                                        "_adcnavigate" & vbCr &
                                                        "C:\室內設計中心\平面圖庫\K_消防開關面板.dwg\圖塊" & vbCr)
    End Sub

    Public Sub idDrawK4()
        On Error Resume Next
        idDrawKShow()

        Dim idLayer As Interop.Common.AcadLayer
        ' No reset to Nothing between these lookups. If the second layer is missing, idLayer still
        ' refers to the first layer, which simply gets color 14 again.
        idLayer = ThisDrawing.Layers.Item("0_原消防箱")
        idLayer.color = 14
        idLayer = ThisDrawing.Layers.Item("0_消防箱")
        idLayer.color = 14
        idLayer = ThisDrawing.Layers.Add("K_消防箱")
        idLayer.color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer
        If idDrawKDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                                                        "_adcnavigate" & vbCr &
                                                        "C:\室內設計中心\平面圖庫\K_消防箱.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Pipe commands idDrawK5 to idDrawK12 share one shape: ensure a custom linetype is loaded from
    ''' the same .lin file, then create a red K_ layer that uses it.
    ''' </summary>
    Public Sub idDrawK5()
        On Error Resume Next
        idDrawKShow()

        Dim idInt As Integer
        Dim idStr1 As String = ""
        Dim idLayer As Interop.Common.AcadLayer

        For idInt = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idInt).Name = "消防給水管" Then
                idStr1 = ThisDrawing.Linetypes.Item(idInt).Name
            End If
        Next
        If idStr1 = "" Then
            ThisDrawing.Linetypes.Load("消防給水管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        idLayer = ThisDrawing.Layers.Add("K_消防給水管")
        idLayer.color = 1
        idLayer.Linetype = "消防給水管"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer
        If idDrawKDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                                                        "_adcnavigate" & vbCr &
                                                        "C:\室內設計中心\平面圖庫\K_消防給水管.dwg\圖塊" & vbCr)
    End Sub

    Public Sub idDrawK6()
        On Error Resume Next
        idDrawKShow()

        Dim idInt As Integer
        Dim idStr1 As String = ""
        Dim idLayer As Interop.Common.AcadLayer

        For idInt = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idInt).Name = "自動灑水管" Then
                idStr1 = ThisDrawing.Linetypes.Item(idInt).Name
            End If
        Next
        If idStr1 = "" Then
            ThisDrawing.Linetypes.Load("自動灑水管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        idLayer = ThisDrawing.Layers.Add("K_自動灑水管")
        idLayer.color = 1
        idLayer.Linetype = "自動灑水管"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer
        If idDrawKDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                                                        "_adcnavigate" & vbCr &
                                                        "C:\室內設計中心\平面圖庫\K_自動灑水管.dwg\圖塊" & vbCr)
    End Sub

    Public Sub idDrawK7()
        On Error Resume Next
        idDrawKShow()

        Dim idInt As Integer
        Dim idStr1 As String = ""
        Dim idLayer As Interop.Common.AcadLayer

        For idInt = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idInt).Name = "火警系統管線" Then
                idStr1 = ThisDrawing.Linetypes.Item(idInt).Name
            End If
        Next
        If idStr1 = "" Then
            ThisDrawing.Linetypes.Load("火警系統管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        idLayer = ThisDrawing.Layers.Add("K_火警系統管線")
        idLayer.color = 1
        idLayer.Linetype = "火警系統管線"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer
        If idDrawKDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                                                        "_adcnavigate" & vbCr &
                                                        "C:\室內設計中心\平面圖庫\K_火警系統管線.dwg\圖塊" & vbCr)
    End Sub

    Public Sub idDrawK8()
        On Error Resume Next
        idDrawKShow()

        Dim idInt As Integer
        Dim idStr1 As String = ""
        Dim idLayer As Interop.Common.AcadLayer

        For idInt = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idInt).Name = "廣播系統管線" Then
                idStr1 = ThisDrawing.Linetypes.Item(idInt).Name
            End If
        Next
        If idStr1 = "" Then
            ThisDrawing.Linetypes.Load("廣播系統管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        idLayer = ThisDrawing.Layers.Add("K_廣播系統管線")
        idLayer.color = 1
        idLayer.Linetype = "廣播系統管線"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer
        If idDrawKDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                                                        "_adcnavigate" & vbCr &
                                                        "C:\室內設計中心\平面圖庫\K_廣播系統管線.dwg\圖塊" & vbCr)
    End Sub

    Public Sub idDrawK9()
        On Error Resume Next
        idDrawKShow()

        Dim idInt As Integer
        Dim idStr1 As String = ""
        Dim idLayer As Interop.Common.AcadLayer

        For idInt = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idInt).Name = "緊急照明管線" Then
                idStr1 = ThisDrawing.Linetypes.Item(idInt).Name
            End If
        Next
        If idStr1 = "" Then
            ThisDrawing.Linetypes.Load("緊急照明管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        idLayer = ThisDrawing.Layers.Add("K_緊急照明管線")
        idLayer.color = 1
        idLayer.Linetype = "緊急照明管線"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer
        If idDrawKDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                                                        "_adcnavigate" & vbCr &
                                                        "C:\室內設計中心\平面圖庫\K_緊急照明管線.dwg\圖塊" & vbCr)
    End Sub

    Public Sub idDrawK10()
        On Error Resume Next
        idDrawKShow()

        Dim idInt As Integer
        Dim idStr1 As String = ""
        Dim idLayer As Interop.Common.AcadLayer

        For idInt = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idInt).Name = "排煙吸氣管" Then
                idStr1 = ThisDrawing.Linetypes.Item(idInt).Name
            End If
        Next
        If idStr1 = "" Then
            ThisDrawing.Linetypes.Load("排煙吸氣管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        idLayer = ThisDrawing.Layers.Add("K_排煙吸氣管")
        idLayer.color = 1
        idLayer.Linetype = "排煙吸氣管"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer
        If idDrawKDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                                                        "_adcnavigate" & vbCr &
                                                        "C:\室內設計中心\平面圖庫\K_排煙吸氣管.dwg\圖塊" & vbCr)
    End Sub

    Public Sub idDrawK11()
        On Error Resume Next
        idDrawKShow()

        Dim idInt As Integer
        Dim idStr1 As String = ""
        Dim idLayer As Interop.Common.AcadLayer

        For idInt = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idInt).Name = "空氣供給管" Then
                idStr1 = ThisDrawing.Linetypes.Item(idInt).Name
            End If
        Next
        If idStr1 = "" Then
            ThisDrawing.Linetypes.Load("空氣供給管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        idLayer = ThisDrawing.Layers.Add("K_空氣供給管")
        idLayer.color = 1
        idLayer.Linetype = "空氣供給管"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer
        If idDrawKDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                                                        "_adcnavigate" & vbCr &
                                                        "C:\室內設計中心\平面圖庫\K_空氣供給管.dwg\圖塊" & vbCr)
    End Sub

    Public Sub idDrawK12()
        On Error Resume Next
        idDrawKShow()

        Dim idInt As Integer
        Dim idStr1 As String = ""
        Dim idLayer As Interop.Common.AcadLayer

        For idInt = 0 To ThisDrawing.Linetypes.Count - 1
            ' The linetype name here differs from the layer name used below; the layer K_其它消防管線 is
            ' given the linetype 其它管線.
            If ThisDrawing.Linetypes.Item(idInt).Name = "其它管線" Then
                idStr1 = ThisDrawing.Linetypes.Item(idInt).Name
            End If
        Next
        If idStr1 = "" Then
            ThisDrawing.Linetypes.Load("其它管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        idLayer = ThisDrawing.Layers.Add("K_其它消防管線")
        idLayer.color = 1
        idLayer.Linetype = "其它管線"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer
        If idDrawKDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                                                        "_adcnavigate" & vbCr &
                                                        "C:\室內設計中心\平面圖庫\K_其它消防管線.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Uses the same HIDDEN check and load as idDrawK2, but only creates its own layer and does not
    ''' touch any existing layers.
    ''' </summary>
    Public Sub idDrawK13()
        On Error Resume Next
        idDrawKShow()

        Dim idInt As Integer
        Dim idStr1 As String = ""
        Dim idLayer As Interop.Common.AcadLayer

        For idInt = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idInt).Name = "HIDDEN" Then
                idStr1 = ThisDrawing.Linetypes.Item(idInt).Name
            End If
        Next
        If idStr1 = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        idLayer = ThisDrawing.Layers.Add("K_樑柱穿孔")
        idLayer.color = 1
        idLayer.Linetype = "HIDDEN"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer
        If idDrawKDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                                                        "_adcnavigate" & vbCr &
                                                        "C:\室內設計中心\平面圖庫\樑柱穿孔.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' The library drawing opened here, and in the commands from idDrawK13 to idDrawK18, has no K_
    ''' prefix, unlike the earlier commands.
    ''' </summary>
    Public Sub idDrawK14()
        On Error Resume Next
        idDrawKShow()

        Dim idLayer As Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Add("K_設備索引")
        idLayer.color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer
        If idDrawKDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                                                        "_adcnavigate" & vbCr &
                                                        "C:\室內設計中心\平面圖庫\設備索引.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Loads CENTER when it is missing, before assigning it to the new layer.
    ''' </summary>
    Public Sub idDrawK15()
        On Error Resume Next
        idDrawKShow()

        Dim idInt As Integer
        Dim idStr1 As String = ""
        Dim idLayer As Interop.Common.AcadLayer

        For idInt = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idInt).Name = "CENTER" Then
                idStr1 = ThisDrawing.Linetypes.Item(idInt).Name
            End If
        Next
        If idStr1 = "" Then
            ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        idLayer = ThisDrawing.Layers.Add("K_中心線")
        idLayer.color = 1
        idLayer.Linetype = "CENTER"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer
        If idDrawKDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                                                        "_adcnavigate" & vbCr &
                                                        "C:\室內設計中心\平面圖庫\中心線.dwg\圖塊" & vbCr)
    End Sub

    Public Sub idDrawK16()
        On Error Resume Next
        idDrawKShow()

        Dim idLayer As Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Add("K_標註尺寸")
        idLayer.color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer
        ' Shows the toolbar named 標註 through the command-line form of TOOLBAR, where _s means
        ' show. This is sent whether or not idDrawKDC is set.
        ThisDrawing.SendCommand("_-toolbar 標註 _s" & vbCr)
        If idDrawKDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                                                        "_adcnavigate" & vbCr &
                                                        "C:\室內設計中心\平面圖庫\標註尺寸.dwg\圖塊" & vbCr)
    End Sub

    Public Sub idDrawK17()
        On Error Resume Next
        idDrawKShow()

        Dim idLayer As Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Add("K_文字說明")
        idLayer.color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer
        If idDrawKDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                                                        "_adcnavigate" & vbCr &
                                                        "C:\室內設計中心\平面圖庫\文字說明.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Loads DIVIDE2 when it is missing, for the layer used by detail frames.
    ''' </summary>
    Public Sub idDrawK18()
        On Error Resume Next
        idDrawKShow()

        Dim idInt As Integer
        Dim idStr1 As String = ""
        Dim idLayer As Interop.Common.AcadLayer

        For idInt = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idInt).Name = "DIVIDE2" Then
                idStr1 = ThisDrawing.Linetypes.Item(idInt).Name
            End If
        Next
        If idStr1 = "" Then
            ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        idLayer = ThisDrawing.Layers.Add("K_詳大樣框")
        idLayer.color = 1
        idLayer.Linetype = "DIVIDE2"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer
        If idDrawKDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                                                        "_adcnavigate" & vbCr &
                                                        "C:\室內設計中心\平面圖庫\詳大樣框.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Creates the same K_圖例說明 layer as idDrawK20, but browses DesignCenter to a library instead.
    ''' </summary>
    Public Sub idDrawK19()
        On Error Resume Next
        idDrawKShow()

        Dim idLayer As Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Add("K_圖例說明")
        idLayer.color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer
        If idDrawKDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                                                        "_adcnavigate" & vbCr &
                                                        "C:\室內設計中心\平面圖庫\K_圖例說明.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Uses the same layer as idDrawK19. Instead of opening a library, it closes DesignCenter,
    ''' zooms to the extents with the same 95 percent margin as aa, regenerates the view, and then
    ''' calls idMainCount.idBlocksManage.
    ''' </summary>
    Public Sub idDrawK20()
        On Error Resume Next
        idDrawKShow()

        Dim idLayer As Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Add("K_圖例說明")
        idLayer.color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        AcadApplication.ZoomExtents()
        AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(Interop.Common.AcRegenType.acActiveViewport)

        ' Called after the view has been zoomed and regenerated, with K_圖例說明 as the current layer.
        idMainCount.idBlocksManage()
    End Sub

    ''' <summary>
    ''' Clears the DesignCenter flag so later commands skip navigation until aa sets it again, and
    ''' closes any open DesignCenter now.
    ''' </summary>
    Public Sub idDrawKDCoff()
        On Error Resume Next
        idDrawKDC = False
        ThisDrawing.SendCommand("_adcclose" & vbCr)
    End Sub

End Module
