' Adds a pull-down menu of drafting commands to AutoCAD through its COM interop objects, and
' implements the commands that menu runs. k builds the menu once, puts it and three other named
' menus on the menu bar, applies the layer settings, and turns on the DesignCenter flag. The C2
' menu items send command names that match the public subs below. Each of those subs first calls
' idDrawC2Show, which hides all layers and then restores color, linetype and visibility from two
' text files. Only after that does it create and activate its own layer, so the order matters. The
' shared flag idDrawC2DC decides whether these subs open DesignCenter on a block library, and
' idDrawC2DCoff clears it.
Option Explicit

Imports System
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Microsoft.Win32

Imports Autodesk.AutoCAD
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Colors

Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports System.Windows.Forms

Module idMainC2

    ''' <summary>
    ''' These are captured once, when the module is initialized, so unlike ThisDrawing they do not
    ''' follow later switches of the active drawing.
    ''' </summary>
    Dim idDocument As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
    Dim idEditor As Autodesk.AutoCAD.EditorInput.Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Autodesk.AutoCAD.DatabaseServices.Database = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase

    Public ReadOnly Property ThisDrawing As AcadDocument
        Get
            ' Reads the active document anew on every access and wraps it as the COM AcadDocument,
            ' so all calls below act on whatever drawing is active at that moment.
            ThisDrawing = Autodesk.AutoCAD.ApplicationServices.DocumentExtension.GetAcadDocument(Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument)
        End Get
    End Property

    Dim idMenuGroup As AcadMenuGroup
    Dim idMenu As AcadPopupMenu
    Dim idSubMenu As AcadPopupMenu
    Dim idSubSubMenu As AcadPopupMenu
    Dim idMenuItem As AcadPopupMenuItem

    ''' <summary>
    ''' Module-level, so it lasts for the session: once set, later calls of k reuse the menu already
    ''' added instead of building it again.
    ''' </summary>
    Dim idMainC2MenuOK As Boolean
    ''' <summary>
    ''' Starts False; k sets it True and idDrawC2DCoff sets it False. The layer subs open
    ''' DesignCenter only while it is True, and idDrawC28 ignores it.
    ''' </summary>
    Dim idDrawC2DC As Boolean
    ''' <summary>
    ''' Text placed in every menu item's HelpString.
    ''' </summary>
    Const idLicenseOrganization As String = "draleLia室內設計師  www.designstudio.example"
    Public Sub k()

        ' With On Error Resume Next, a failing step, such as a menu that cannot be found by name,
        ' is skipped and the rest still runs.
        On Error Resume Next

        If idMainC2MenuOK = False Then
            idMainC2Menu()
            ' The flag is set even if the build raised errors, since those were skipped.
            idMainC2MenuOK = True
        End If

        ' Each insertion looks the menu up by name in idMenuGroup; an empty string is passed as
        ' the position argument.
        idMenuGroup.Menus.InsertMenuInMenuBar("天花放樣圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("圖紙比列", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("列印出圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("計算圖面", "")

        ' Applies the layer setup before the view is reset.
        idDrawC2Show()

        ' Closes DesignCenter if it is open, then zooms to the extents and scales that view by
        ' 0.95 relative, which shows the drawing at 95 percent and leaves a margin around the
        ' extents; the regen then redraws the active viewport.
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(AcRegenType.acActiveViewport)

        ' Set last, so from now on the layer subs reopen DesignCenter, even if idDrawC2DCoff ran
        ' earlier.
        idDrawC2DC = True

    End Sub

    ''' <summary>
    ''' Builds the menu object in the first loaded menu group; it is only placed on the menu bar by
    ''' k. Each item's macro is a command name followed by a carriage return, so choosing the item
    ''' runs that command as if typed. Positions use Count + 1, so each new item goes after the
    ''' current last one and the items keep the order of these calls.
    ''' </summary>
    Private Sub idMainC2Menu()

        On Error Resume Next

        idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)

        idMenu = idMenuGroup.Menus.Add("天花放樣圖")

        '開始製作下拉選單
        '-----天花放樣圖

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花高度標示", "idDrawC21" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' Separators take positions too, so Count grows with them and the later Count + 1 indices
        ' stay in sequence.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "大樣索引標示", "idDrawC22" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idDrawC23" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idDrawC24" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idDrawC25" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idDrawC26" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idDrawC27" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "建立圖例", "idDrawC28" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        '-------------參考資料
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "參考設備")

        ' Entries in idSubMenu use that submenu's own Count; the ampersand before a letter marks
        ' it as the item's access key.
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

        '-----關閉圖庫
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' The last item runs idDrawC2DCoff, which clears the DesignCenter flag.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "關閉圖庫", "idDrawC2DCoff" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization


    End Sub

    Private Sub idDrawC2Show()

        On Error Resume Next

        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim aLayer As AcadLayer

        ' Every layer is switched off first, so any layer not matched by a record in the files
        ' below stays hidden.
        For Each aLayer In ThisDrawing.Layers
            aLayer.LayerOn = False
        Next


        ' Layer 0 is then made white, continuous, on, thawed and current, which gives a visible
        ' current layer before the files are read.
        aLayer = ThisDrawing.Layers.Item("0")
        aLayer.Color = AcColor.acWhite
        aLayer.Linetype = "CONTINUOUS"
        aLayer.LayerOn = True
        aLayer.Freeze = False
        ThisDrawing.ActiveLayer = aLayer

        '載入預設圖層、顏色、線條
        Dim idText As String = "", idColor As Integer
        Dim idLinetype As String = ""
        Dim idDrawFile As String = "C:\室內設計中心\我的圖面\繪圖圖面\C2_天花尺寸放樣圖.txt"
        Dim idOn As Boolean
        ' Each record holds four comma-separated fields, read in order: name, color index,
        ' linetype and a Boolean on flag. If the file is missing, a message is shown and
        ' processing still moves on to the second file.
        If My.Computer.FileSystem.FileExists(idDrawFile) Then
            FileOpen(1, idDrawFile, Microsoft.VisualBasic.OpenMode.Input)
            Dim idCount As Integer = 0
            Do While Not EOF(1)
                ' Err is cleared so the check below sees only errors raised by the four reads of
                ' this record.
                Err.Clear()
                Input(1, idText)
                Input(1, idColor)
                Input(1, idLinetype)
                Input(1, idOn)

                ' Counts records; the message reports this count as the line number, which holds
                ' when each record sits on its own line.
                idCount = idCount + 1
                ' A read error, an empty name or linetype, or color 0 rejects the file. The handle
                ' is closed, the file opens in Notepad for editing, and the sub exits, so the
                ' second file is skipped while records already applied stay in effect.
                If Err.Number <> 0 Or idText = "" Or idColor = 0 Or idLinetype = "" Then
                    MsgBox(idDrawFile & " 檔案不正確。" & vbCrLf & "第 " & idCount & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    System.Diagnostics.Process.Start("notepad.exe", idDrawFile)
                    Exit Sub
                Else
                    ' Prefixing * makes Like match any layer whose name ends with the text. For
                    ' example, a record naming 中心線 with color 1 and linetype CENTER gives the
                    ' pattern *中心線, which matches C2_中心線 and sets that layer's color, linetype and
                    ' on flag. Characters such as ?, # or [ in the name act as wildcards too.
                    idText = "*" & idText
                    For Each aLayer In ThisDrawing.Layers
                        If aLayer.Name Like idText Then
                            aLayer.Color = idColor
                            ' If the linetype is not loaded in the drawing, this assignment fails,
                            ' the error is skipped, and the layer keeps its previous linetype.
                            aLayer.Linetype = idLinetype
                            aLayer.LayerOn = idOn
                        End If
                    Next
                End If
            Loop
            ' Handle 1 must be closed here, because the same handle number is reopened for the
            ' second file.
            FileClose(1)
        Else
            MsgBox(idDrawFile & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

        ' The second file is processed the same way after the first, so where records in both
        ' files match a layer, the later setting wins.
        idDrawFile = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"
        If My.Computer.FileSystem.FileExists(idDrawFile) Then
            FileOpen(1, idDrawFile, Microsoft.VisualBasic.OpenMode.Input)
            Dim idCount As Integer = 0
            Do While Not EOF(1)
                Err.Clear()
                Input(1, idText)
                Input(1, idColor)
                Input(1, idLinetype)
                Input(1, idOn)

                idCount = idCount + 1
                If Err.Number <> 0 Or idText = "" Or idColor = 0 Or idLinetype = "" Then
                    MsgBox(idDrawFile & " 檔案不正確。" & vbCrLf & "第 " & idCount & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    System.Diagnostics.Process.Start("notepad.exe", idDrawFile)
                    Exit Sub
                Else
                    idText = "*" & idText
                    For Each aLayer In ThisDrawing.Layers
                        If aLayer.Name Like idText Then
                            aLayer.Color = idColor
                            aLayer.Linetype = idLinetype
                            aLayer.LayerOn = idOn
                        End If
                    Next
                End If
            Loop
            FileClose(1)
        Else
            MsgBox(idDrawFile & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

    End Sub
    ''' <summary>
    ''' Every layer sub follows one order. It resets visibility through idDrawC2Show, which may
    ''' switch layers off, then adds its own layer and sets color, linetype, on and thaw each time,
    ''' so that layer ends visible and current whatever the files set. Finally it opens DesignCenter
    ''' on a block library when the flag allows.
    ''' </summary>
    Public Sub idDrawC21()

        On Error Resume Next

        Dim idLayer As AcadLayer

        idDrawC2Show()

        '建立標註圖层，置為當前操作層，顯示可視。
        idLayer = ThisDrawing.Layers.Add("C2_天花高度標示")
        idLayer.Color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        '顯示設計中心  - 載入圖塊
        If idDrawC2DC Then
            ' The command string chains three inputs separated by carriage returns: open
            ' DesignCenter, start navigation, then the path of the blocks folder inside a drawing
            ' file.
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\C2_天花高度標示.dwg\圖塊" & vbCr)
        End If

    End Sub

    ''' <summary>
    ''' Same sequence as idDrawC21, for a different layer and block library.
    ''' </summary>
    Public Sub idDrawC22()

        On Error Resume Next

        Dim idLayer As AcadLayer

        idDrawC2Show()

        '建立標註圖层，置為當前操作層，顯示可視。
        idLayer = ThisDrawing.Layers.Add("C2_大樣索引標示")
        idLayer.Color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        '顯示設計中心  - 載入圖塊
        If idDrawC2DC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\C1_大樣索引標示.dwg\圖塊" & vbCr)
        End If

    End Sub
    ''' <summary>
    ''' Same sequence, but this layer uses the CENTER linetype, which has to exist in the drawing
    ''' first.
    ''' </summary>
    Public Sub idDrawC23()

        On Error Resume Next

        Dim idLayer As AcadLayer

        idDrawC2Show()

        Dim i As Integer
        Dim idLinetype As String = ""
        ' Scans all linetypes for an exact name match; idLinetype stays empty when none matches.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "CENTER" Then
                idLinetype = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        If idLinetype = "" Then
            ' Loads the linetype from a linetype file only when it is absent. Without this,
            ' assigning CENTER to the layer below would fail and the error would be skipped
            ' without notice.
            ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If


        '建立標註圖层，置為當前操作層，顯示可視。
        idLayer = ThisDrawing.Layers.Add("C2_中心線")
        idLayer.Color = AcColor.acRed
        idLayer.Linetype = "CENTER"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        '顯示設計中心  - 載入圖塊
        If idDrawC2DC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\中心線.dwg\圖塊" & vbCr)
        End If

    End Sub
    ''' <summary>
    ''' Same sequence, plus showing a toolbar by name.
    ''' </summary>
    Public Sub idDrawC24()

        On Error Resume Next

        Dim idLayer As AcadLayer

        idDrawC2Show()

        '建立標註圖层，置為當前操作層，顯示可視。
        idLayer = ThisDrawing.Layers.Add("C2_標註尺寸")
        idLayer.Color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        '顯示標註工具列
        ThisDrawing.SendCommand("_-toolbar 標註 _s" & vbCr)

        '顯示設計中心  - 載入圖塊
        If idDrawC2DC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\標註尺寸.dwg\圖塊" & vbCr)
        End If

    End Sub
    Public Sub idDrawC25()

        On Error Resume Next

        Dim idLayer As AcadLayer

        idDrawC2Show()

        '建立標註圖层，置為當前操作層，顯示可視。
        idLayer = ThisDrawing.Layers.Add("C2_文字說明")
        idLayer.Color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        '顯示設計中心  - 載入圖塊
        If idDrawC2DC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\文字說明.dwg\圖塊" & vbCr)
        End If

    End Sub
    ''' <summary>
    ''' Works like idDrawC23, but loads and assigns DIVIDE2 instead of CENTER.
    ''' </summary>
    Public Sub idDrawC26()

        On Error Resume Next
        Dim idLayer As AcadLayer

        idDrawC2Show()

        Dim i As Integer
        Dim idLinetype As String = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "DIVIDE2" Then
                idLinetype = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        If idLinetype = "" Then
            ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If


        '建立標註圖层，置為當前操作層，顯示可視。
        idLayer = ThisDrawing.Layers.Add("C2_詳大樣框")
        idLayer.Color = AcColor.acRed
        idLayer.Linetype = "DIVIDE2"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        '顯示設計中心  - 載入圖塊
        If idDrawC2DC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\詳大樣框.dwg\圖塊" & vbCr)
        End If

    End Sub
    ''' <summary>
    ''' Same sequence, for the legend layer.
    ''' </summary>
    Public Sub idDrawC27()

        On Error Resume Next

        Dim idLayer As AcadLayer

        idDrawC2Show()

        '建立標註圖层，置為當前操作層，顯示可視。
        idLayer = ThisDrawing.Layers.Add("C2_圖例說明")
        idLayer.Color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        '顯示設計中心  - 載入圖塊
        If idDrawC2DC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\C2_圖例說明.dwg\圖塊" & vbCr)
        End If

    End Sub

    ''' <summary>
    ''' Uses the same layer as idDrawC27 but never opens DesignCenter. Instead it closes it, resets
    ''' the view the same way k does, and then calls idBlocksManage in idMainCount.
    ''' </summary>
    Public Sub idDrawC28()

        On Error Resume Next
        Dim idLayer As AcadLayer

        idDrawC2Show()

        '建立標註圖层，置為當前操作層，顯示可視。
        idLayer = ThisDrawing.Layers.Add("C2_圖例說明")
        idLayer.Color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer


        '插入圖塊
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(AcRegenType.acActiveViewport)

        idMainCount.idBlocksManage()

    End Sub
    ''' <summary>
    ''' Only clears the flag and closes DesignCenter; layers stay as they are, and the next call of
    ''' k sets the flag again.
    ''' </summary>
    Public Sub idDrawC2DCoff()

        On Error Resume Next

        idDrawC2DC = False
        ThisDrawing.SendCommand("_adcclose" & vbCr)

    End Sub


End Module
