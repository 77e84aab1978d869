' Sets up a ceiling-equipment drafting workspace in AutoCAD. idDrawC3DCon builds a pull-down menu
' once, puts four menus on the menu bar, resets layer visibility and zooms the drawing. The
' top-level menu items send commands named like the public subs here. Each of those subs first
' calls idDrawC3Show, which hides every layer and then re-applies on, color and linetype rules
' read from two text files. The sub then makes its own layer current and, while idDrawC3DC is
' True, opens DesignCenter on a block library drawing. idDrawC3DCoff clears that flag and
' idDrawC3DCon sets it. Every Sub runs under On Error Resume Next, so any step that fails is
' skipped silently.
Option Explicit On
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports acApp = Autodesk.AutoCAD.ApplicationServices.Core.Application
Module idMainC3
    ''' <summary>
    ''' These three values are captured once, when the module is first initialized, and do not
    ''' follow later document switches; the code below works through ThisDrawing instead.
    ''' </summary>
    Dim idDocument As Document = acApp.DocumentManager.MdiActiveDocument
    Dim idEditor As Editor = acApp.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Database = HostApplicationServices.WorkingDatabase
    Private idMenuGroup As AcadMenuGroup
    Private idMenu As AcadPopupMenu
    Private idSubMenu As AcadPopupMenu
    Private idSubSubMenu As AcadPopupMenu
    Private idMenuItem As AcadPopupMenuItem
    ''' <summary>
    ''' Guard that keeps idMainC3Menu to a single run per session, so repeated idDrawC3DCon calls do
    ''' not add duplicate menus to the group.
    ''' </summary>
    Private idMainC3MenuOK As Boolean
    ''' <summary>
    ''' When True, the layer subs also open DesignCenter on their block library. idDrawC3DCon sets
    ''' it and idDrawC3DCoff clears it.
    ''' </summary>
    Private idDrawC3DC As Boolean
    Private Const idLicenseOrganization As String = "draleLia室內設計師  www.interior.example"
    ''' <summary>
    ''' Reads MdiActiveDocument on every access, so each call acts on whichever document is active
    ''' at that moment and gets its COM AcadDocument.
    ''' </summary>
    Public ReadOnly Property ThisDrawing As AcadDocument
        Get
            Return acApp.DocumentManager.MdiActiveDocument.GetAcadDocument()
        End Get
    End Property
    ''' <summary>
    ''' Entry point for the workspace. It builds the menu on the first call only, shows the menus,
    ''' resets layers, and then closes DesignCenter and zooms so the whole drawing fits.
    ''' </summary>
    Public Sub idDrawC3DCon()
        On Error Resume Next

        If idMainC3MenuOK = False Then
            idMainC3Menu()
            idMainC3MenuOK = True
        End If

        ' Menus are looked up by name in the group's Menus collection. Only the first name is
        ' built by idMainC3Menu, and any name not in the group errors and is skipped under On
        ' Error Resume Next.
        idMenuGroup.Menus.InsertMenuInMenuBar("天設放樣圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("圖紙比列", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("列印出圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("計算圖面", "")

        idDrawC3Show()

        ' Chr(13) acts as Enter at the command line; closing DesignCenter here leaves the view
        ' clear before zooming.
        ThisDrawing.SendCommand("_adcclose" & Chr(13))
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        ' A relative scale of 0.95 shrinks the extents view by 5%, leaving a small margin around
        ' the drawing.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(AcRegenType.acActiveViewport)

        ' Set last, so later tool commands open DesignCenter on their library drawings.
        idDrawC3DC = True
    End Sub
    Private Sub idMainC3Menu()
        On Error Resume Next

        ' The menu is attached to the first loaded menu group, Item(0), whichever group that is.
        idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)

        idMenu = idMenuGroup.Menus.Add("天設放樣圖")
        ' Passing Count + 1 as the index appends each item at the end. The macro ends with Chr(13)
        ' so picking the item runs the command as if Enter were pressed.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花高度標示", "idDrawC31" & Chr(13))
        ' HelpString is the text AutoCAD shows in the status line while the item is highlighted;
        ' every item gets the same constant.
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "大樣索引標示", "idDrawC32" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idDrawC33" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idDrawC34" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idDrawC35" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idDrawC36" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idDrawC37" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "建立圖例", "idDrawC38" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' Submenu items are appended through idSubMenu.Count, not idMenu.Count. The "&" in each
        ' label marks the following letter as the item's keyboard mnemonic.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "參考設備")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "傢俱配置 &A", "idDrawRefQ" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "天花配置 &B", "idDrawRefB" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴設備 &E", "idDrawRefE" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具設備 &F", "idDrawRefF" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "燈具設備 &G", "idDrawRefG" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電力設備 &H", "idDrawRefH" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "給水設備 &I", "idDrawRefI" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "空調設備 &J", "idDrawRefJ" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "消防設備 &K", "idDrawRefK" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "資訊設備 &L", "idDrawRefL" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "保全設備 &M", "idDrawRefM" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "視聽設備 &N", "idDrawRefN" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "指標設備 &O", "idDrawRefO" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "招牌設備 &P", "idDrawRefP" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "景觀設施 &R", "idDrawRefR" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "區域編號", "idDrawRefShowNo" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材圖案", "idDrawRefD3" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "牆柱塗示", "idDrawRefHatch" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "關閉塗示", "idDrawRefHatchOff" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        ' This separator and the closing item are appended to the top menu again, after the whole
        ' submenu.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "關閉圖庫", "idDrawC3DCoff" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
    End Sub
    ''' <summary>
    ''' Resets visibility before each tool runs. It turns every layer off, restores layer "0" as a
    ''' visible current layer, and then lets two rule files switch matching layers back on.
    ''' </summary>
    Private Sub idDrawC3Show()
        On Error Resume Next

        Dim idLayer As AcadLayer
        Dim idLayerNum As Integer
        Dim idLayerNam As String
        Dim idLayerLin As String
        Dim idLayerSta As Boolean
        Dim idLayerTxt As String
        Dim idI As Integer

        ' Layer changes and the later zooms target model space, so the active space is switched
        ' first.
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        For Each idLayer In ThisDrawing.Layers
            idLayer.LayerOn = False
        Next

        ' Layer 0 is forced on, thawed, white and continuous, then made current, so the drawing
        ' always keeps one usable layer after everything else was turned off.
        idLayer = ThisDrawing.Layers.Item("0")
        idLayer.Color = 7 : idLayer.Linetype = "CONTINUOUS" : idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        idLayerNam = ""
        idLayerLin = ""
        idLayerTxt = "C:\室內設計中心\我的圖面\繪圖圖面\C3_天花設備放樣圖.txt"
        ' Each record in the file is four comma-separated fields read with Input: layer name,
        ' color number, linetype name and on/off state.
        If My.Computer.FileSystem.FileExists(idLayerTxt) Then
            FileOpen(1, idLayerTxt, Microsoft.VisualBasic.OpenMode.Input)
            idI = 0
            While Not EOF(1)
                ' Clearing first means Err.Number in the check below reflects only the four reads
                ' of this record.
                Err.Clear()
                Input(1, idLayerNam)
                Input(1, idLayerNum)
                Input(1, idLayerLin)
                Input(1, idLayerSta)
                idI = idI + 1
                ' A failed read, empty name, empty linetype or color 0 rejects the record. The
                ' file is closed and opened in Notepad for editing, and Exit Sub also skips the
                ' second rule file.
                If Err.Number <> 0 Or idLayerNam = "" Or idLayerNum = 0 Or idLayerLin = "" Then
                    MsgBox(idLayerTxt & " 檔案不正確。" & vbCrLf &
                           "第 " & CStr(idI) & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    System.Diagnostics.Process.Start("notepad.exe", idLayerTxt)
                    Exit Sub
                End If
                ' Prefixing "*" turns the name into a Like pattern that matches any layer ending
                ' with it. For example, "WALL" becomes "*WALL", which matches "WALL" and "A_WALL"
                ' but not "WALL_A". Any ?, # or [ ] in the name also act as pattern characters.
                idLayerNam = "*" & idLayerNam
                For Each idLayer In ThisDrawing.Layers
                    ' Every matching layer gets all three settings, and a later record that
                    ' matches the same layer overrides an earlier one.
                    If idLayer.Name Like idLayerNam Then
                        idLayer.Color = idLayerNum
                        idLayer.Linetype = idLayerLin
                        idLayer.LayerOn = idLayerSta
                    End If
                Next
            End While
            FileClose(1)
        Else
            MsgBox(idLayerTxt & " 檔案不存在。", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

        ' The second file is applied after the first, so for a layer matched by both files, its
        ' settings win.
        idLayerTxt = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"
        If My.Computer.FileSystem.FileExists(idLayerTxt) Then
            FileOpen(1, idLayerTxt, Microsoft.VisualBasic.OpenMode.Input)
            idI = 0
            While Not EOF(1)
                Err.Clear()
                Input(1, idLayerNam)
                Input(1, idLayerNum)
                Input(1, idLayerLin)
                Input(1, idLayerSta)
                idI = idI + 1
                If Err.Number <> 0 Or idLayerNam = "" Or idLayerNum = 0 Or idLayerLin = "" Then
                    MsgBox(idLayerTxt & " 檔案不正確。" & vbCrLf &
                           "第 " & CStr(idI) & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    System.Diagnostics.Process.Start("notepad.exe", idLayerTxt)
                    Exit Sub
                End If
                idLayerNam = "*" & idLayerNam
                For Each idLayer In ThisDrawing.Layers
                    If idLayer.Name Like idLayerNam Then
                        idLayer.Color = idLayerNum
                        idLayer.Linetype = idLayerLin
                        idLayer.LayerOn = idLayerSta
                    End If
                Next
            End While
            FileClose(1)
        Else
            MsgBox(idLayerTxt & " 檔案不存在。", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

    End Sub
    ''' <summary>
    ''' Each tool sub follows the same order: reset visibility, then make its own layer current, so
    ''' new objects land on a layer that is guaranteed to be visible.
    ''' </summary>
    Public Sub idDrawC31()
        On Error Resume Next

        idDrawC3Show()

        Dim idLayerCen As AcadLayer
        ' Layers.Add returns the named layer; its settings are then forced on every call,
        ' overriding whatever the rule files just set for it.
        idLayerCen = ThisDrawing.Layers.Add("C3_天花高度標示")
        idLayerCen.Color = 1 : idLayerCen.Linetype = "CONTINUOUS" : idLayerCen.LayerOn = True
        idLayerCen.Freeze = False
        ThisDrawing.ActiveLayer = idLayerCen

        If idDrawC3DC = True Then
            ' The string is sent as one command sequence: it opens DesignCenter and then navigates
            ' to the block table of a library drawing, from which blocks can be dragged in.
            ThisDrawing.SendCommand("_adcenter" & Chr(13) & "_adcnavigate" & Chr(13) & "C:\室內設計中心\平面圖庫\C2_天花高度標示.dwg\圖塊" & Chr(13))
        End If
    End Sub
    Public Sub idDrawC32()
        On Error Resume Next

        idDrawC3Show()

        Dim idLayerCen As AcadLayer
        idLayerCen = ThisDrawing.Layers.Add("C3_大樣索引標示")
        idLayerCen.Color = 1 : idLayerCen.Linetype = "CONTINUOUS" : idLayerCen.LayerOn = True
        idLayerCen.Freeze = False
        ThisDrawing.ActiveLayer = idLayerCen

        If idDrawC3DC = True Then
            ThisDrawing.SendCommand("_adcenter" & Chr(13) & "_adcnavigate" & Chr(13) & "C:\室內設計中心\平面圖庫\C1_大樣索引標示.dwg\圖塊" & Chr(13))
        End If
    End Sub
    Public Sub idDrawC33()
        On Error Resume Next

        idDrawC3Show()

        Dim idI As Integer
        Dim idLineTyp As AcadLineType
        Dim idLineNam As String = ""
        Dim idLayerCen As AcadLayer

        ' Searches the loaded linetypes by exact, case-sensitive name, because Linetypes.Load
        ' raises an error for a linetype that is already loaded.
        For idI = 0 To ThisDrawing.Linetypes.Count - 1
            idLineTyp = ThisDrawing.Linetypes.Item(idI)
            If idLineTyp.Name = "CENTER" Then idLineNam = idLineTyp.Name
        Next

        If idLineNam = "" Then ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")

        idLayerCen = ThisDrawing.Layers.Add("C3_中心線")
        idLayerCen.Color = 1 : idLayerCen.Linetype = "CENTER" : idLayerCen.LayerOn = True
        idLayerCen.Freeze = False
        ThisDrawing.ActiveLayer = idLayerCen

        If idDrawC3DC = True Then
            ThisDrawing.SendCommand("_adcenter" & Chr(13) & "_adcnavigate" & Chr(13) & "C:\室內設計中心\平面圖庫\中心線.dwg\圖塊" & Chr(13))
        End If
    End Sub
    Public Sub idDrawC34()
        On Error Resume Next

        idDrawC3Show()

        Dim idLayerCen As AcadLayer
        idLayerCen = ThisDrawing.Layers.Add("C3_標註尺寸")
        idLayerCen.Color = 1
        idLayerCen.Linetype = "CONTINUOUS"
        idLayerCen.LayerOn = True
        idLayerCen.Freeze = False
        ThisDrawing.ActiveLayer = idLayerCen

        ' Runs the -TOOLBAR command with the "_s" (show) option to display the toolbar named in
        ' the string.
        ThisDrawing.SendCommand("_-toolbar" & " 標註" & " " & "_s" & Chr(13))

        If idDrawC3DC = True Then
            ThisDrawing.SendCommand("_adcenter" & Chr(13) & "_adcnavigate" & Chr(13) & "C:\室內設計中心\平面圖庫\標註尺寸.dwg\圖塊" & Chr(13))
        End If
    End Sub
    Public Sub idDrawC35()
        On Error Resume Next

        idDrawC3Show()

        Dim idLayerCen As AcadLayer
        idLayerCen = ThisDrawing.Layers.Add("C3_文字說明")
        idLayerCen.Color = 1 : idLayerCen.Linetype = "CONTINUOUS" : idLayerCen.LayerOn = True
        idLayerCen.Freeze = False
        ThisDrawing.ActiveLayer = idLayerCen

        If idDrawC3DC = True Then
            ThisDrawing.SendCommand("_adcenter" & Chr(13) & "_adcnavigate" & Chr(13) & "C:\室內設計中心\平面圖庫\文字說明.dwg\圖塊" & Chr(13))
        End If
    End Sub
    Public Sub idDrawC36()
        On Error Resume Next

        idDrawC3Show()

        Dim idI As Integer
        Dim idLineTyp As AcadLineType
        Dim idLineNam As String = ""
        Dim idLayerCen As AcadLayer

        ' Same check as in idDrawC33, here for DIVIDE2, which must be loaded before the layer can
        ' use it.
        For idI = 0 To ThisDrawing.Linetypes.Count - 1
            idLineTyp = ThisDrawing.Linetypes.Item(idI)
            If idLineTyp.Name = "DIVIDE2" Then idLineNam = idLineTyp.Name
        Next

        If idLineNam = "" Then ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")

        idLayerCen = ThisDrawing.Layers.Add("C3_詳大樣框")
        idLayerCen.Color = 1 : idLayerCen.Linetype = "DIVIDE2" : idLayerCen.LayerOn = True
        idLayerCen.Freeze = False
        ThisDrawing.ActiveLayer = idLayerCen

        If idDrawC3DC = True Then
            ThisDrawing.SendCommand("_adcenter" & Chr(13) & "_adcnavigate" & Chr(13) & "C:\室內設計中心\平面圖庫\詳大樣框.dwg\圖塊" & Chr(13))
        End If
    End Sub
    Public Sub idDrawC37()
        On Error Resume Next

        idDrawC3Show()

        Dim idLayerCen As AcadLayer
        idLayerCen = ThisDrawing.Layers.Add("C3_圖例說明")
        idLayerCen.Color = 1 : idLayerCen.Linetype = "CONTINUOUS" : idLayerCen.LayerOn = True
        idLayerCen.Freeze = False
        ThisDrawing.ActiveLayer = idLayerCen

        If idDrawC3DC = True Then
            ThisDrawing.SendCommand("_adcenter" & Chr(13) & "_adcnavigate" & Chr(13) & "C:\室內設計中心\平面圖庫\C3_圖例說明.dwg\圖塊" & Chr(13))
        End If
    End Sub
    ''' <summary>
    ''' Uses the same layer as idDrawC37, but instead of opening DesignCenter it closes it and fits
    ''' the view before handing over to idMainCount.idBlocksManage.
    ''' </summary>
    Public Sub idDrawC38()
        On Error Resume Next

        idDrawC3Show()

        Dim idLayerCen As AcadLayer
        idLayerCen = ThisDrawing.Layers.Add("C3_圖例說明")
        idLayerCen.Color = 1 : idLayerCen.Linetype = "CONTINUOUS" : idLayerCen.LayerOn = True
        idLayerCen.Freeze = False
        ThisDrawing.ActiveLayer = idLayerCen

        ThisDrawing.SendCommand("_adcclose" & Chr(13))
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(AcRegenType.acActiveViewport)

        ' Called only after the zoom and the regen, so the drawing is already fitted and redrawn
        ' when the call starts.
        idMainCount.idBlocksManage()

    End Sub
    ''' <summary>
    ''' Clears the flag first, so later tool commands stop opening DesignCenter, then closes the
    ''' panel that is open now. idDrawC3DCon turns the behavior back on.
    ''' </summary>
    Public Sub idDrawC3DCoff()
        On Error Resume Next

        idDrawC3DC = False
        ThisDrawing.SendCommand("_adcclose" & Chr(13))
    End Sub
End Module
