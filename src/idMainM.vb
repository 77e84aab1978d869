' Builds a security-equipment pull-down menu in AutoCAD and implements the commands its items run.
' ac builds the menu once, places it and three sibling menus in the menu bar, resets layer
' visibility through idDrawMShow, and zooms to the drawing. Each idDrawM command also calls
' idDrawMShow first. That routine hides every layer and turns back on only the layers listed in
' two text configuration files. The command then makes its own M_ layer current, loading that
' layer's linetype if the drawing lacks it. Two module flags set by ac and idDrawMDCoff control
' the rest: one decides whether the reference routines run, and the other decides whether most
' commands then open DesignCenter on a block library.
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.ApplicationServices.Application
Imports Microsoft.VisualBasic.ControlChars
Imports System.Runtime.InteropServices.Marshal
Imports Autodesk.AutoCAD.Colors

Module idMainM

    ''' <summary>
    ''' Resolves the COM document from whichever document is active at each access, so callers
    ''' always work on the current drawing rather than one captured earlier.
    ''' </summary>
    Public ReadOnly Property ThisDrawing() As AcadDocument
        Get
            Return DocumentExtension.GetAcadDocument(Core.Application.DocumentManager.MdiActiveDocument)
        End Get
    End Property

    ''' <summary>
    ''' These three are captured once, when the module is first initialised, and do not follow later
    ''' document switches the way ThisDrawing does.
    ''' </summary>
    Dim idDocument As Document = Core.Application.DocumentManager.MdiActiveDocument
    Dim idEditor As Editor = Core.Application.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Database = HostApplicationServices.WorkingDatabase

    ''' <summary>
    ''' Menu objects are kept at module level so that later calls to ac can insert the menu built
    ''' earlier by idMainMMenu without rebuilding it.
    ''' </summary>
    Private idMenuGroup As AcadMenuGroup
    Private idMenu, idSubMenu, idSubSubMenu As AcadPopupMenu
    Private idMenuItem As AcadPopupMenuItem
    ''' <summary>
    ''' Set after the first call of ac, so the popup is added to the menu group only once; building
    ''' it again would add a second copy.
    ''' </summary>
    Dim idMainMMenuOK As Boolean
    ''' <summary>
    ''' Toggled by every ac call; idDrawMShow runs the reference routines only while it is False.
    ''' </summary>
    Dim idDrawMRef As Boolean
    ''' <summary>
    ''' While True, the layer commands open DesignCenter on their block library; ac sets it and
    ''' idDrawMDCoff clears it.
    ''' </summary>
    Dim idDrawMDC As Boolean

    ''' <summary>
    ''' This text becomes the help string of every menu item built in idMainMMenu.
    ''' </summary>
    Private Const idLicenseOrganization = "draleLia室內設計師  www.interior-studio.example"
    ''' <summary>
    ''' Under On Error Resume Next, any step that fails is skipped and the rest still run, for
    ''' example the insert of a menu name that the group does not contain.
    ''' </summary>
    Public Sub ac()
        On Error Resume Next
        If idMainMMenuOK = False Then
            idMainMMenu()
            idMainMMenuOK = True
        End If
        ' Worked trace: the flag starts False, so the first ac call sets it True and idDrawMShow
        ' skips the reference routines; the second call sets it False and they run; the third
        ' skips them again.
        If idDrawMRef = False Then
            idDrawMRef = True '靜態參考設備不要重新執行
        Else
            idDrawMRef = False '開啟執行
        End If
        ' Each insert looks the menu up by name in the same group, so the three other menus must
        ' already exist there; a missing one fails silently.
        idMenuGroup.Menus.InsertMenuInMenuBar("保全設備圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("圖紙比列", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("列印出圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("計算圖面", "")
        idDrawMShow()
        ' DesignCenter is closed before zooming, and the flag at the end of this routine
        ' re-enables it for later commands.
        ThisDrawing.SendCommand("_adcclose" + vbCr)
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        ' After zooming to extents, a relative scale of 0.95 shrinks the view to 95 percent of
        ' that size, leaving a small margin around the drawing.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        ' Only the active viewport is regenerated, which is enough to show the layer changes made
        ' by idDrawMShow.
        ThisDrawing.Regen(AcRegenType.acActiveViewport)
        ' This is set even if idDrawMDCoff switched DesignCenter off earlier, so each ac call
        ' restores the library behaviour.
        idDrawMDC = True '開啟
    End Sub
    ''' <summary>
    ''' The popup goes into the first loaded menu group. Each item's macro is a command name
    ''' followed by a carriage return, so picking the item types and enters that name.
    ''' </summary>
    Private Sub idMainMMenu()
        On Error Resume Next
        idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)
        idMenu = idMenuGroup.Menus.Add("保全設備圖")

        ' Count grows with every item or separator added, so passing Count + 1 puts each new entry
        ' after the one added just before it.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花保全設備", "idDrawM1" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "平面保全設備", "idDrawM2" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "保全開關面板", "idDrawM3" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "保全設備箱", "idDrawM4" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "保全線管", "idDrawM5" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "其它保全管線", "idDrawM6" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "樑柱穿孔", "idDrawM7" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "設備索引", "idDrawM8" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idDrawM9" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idDrawM10" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idDrawM11" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idDrawM12" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idDrawM13" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "建立圖例", "idDrawM14" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization


        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The submenu is filled the same way, with its own Count; the & in each label marks that
        ' label's access-key letter.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "參考設備")

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "傢俱配置 &A", "idDrawRefQ" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "天花配置 &B", "idDrawRefB" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴設備 &E", "idDrawRefE" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具設備 &F", "idDrawRefF" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "燈具設備 &G", "idDrawRefG" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電力設備 &H", "idDrawRefH" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "給水設備 &I", "idDrawRefI" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "空調設備 &J", "idDrawRefJ" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "消防設備 &K", "idDrawRefK" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "資訊設備 &L", "idDrawRefL" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "保全設備 &M", "idDrawRefM" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "視聽設備 &N", "idDrawRefN" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "指標設備 &O", "idDrawRefO" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "招牌設備 &P", "idDrawRefP" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "景觀設施 &R", "idDrawRefR" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "區域編號", "idDrawRefShowNo" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材圖案", "idDrawRefD3" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "牆柱塗示", "idDrawRefHatch" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "關閉塗示", "idDrawRefHatchOff" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' A final entry lets the user stop DesignCenter from reopening after each layer command.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "關閉圖庫", "idDrawMDCoff" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
    End Sub
    ''' <summary>
    ''' Layer reset shared by ac and every idDrawM command. Everything is turned off, layer 0 is
    ''' made visible and current, and then two text files decide which layers come back and with
    ''' what colour and linetype.
    ''' </summary>
    Private Sub idDrawMShow()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim idLayer As AcadLayer = Nothing
        ' Every layer is switched off first, so only layers matched by the configuration files end
        ' up visible.
        For Each idLayer In ThisDrawing.Layers
            idLayer.LayerOn = False
        Next
        ' Layer 0 is reset to white, continuous, on and thawed, and made current, so a visible
        ' current layer remains after the blanket switch-off.
        idLayer = ThisDrawing.Layers.Item("0")
        idLayer.color = AcColor.acWhite
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        '
        Dim idLayerName As String = ""
        Dim idLayerColor As Integer
        Dim idLayerLinetype As String = ""
        Dim idLayerOn As Boolean
        ' Each record holds four comma-separated fields, read in this order: layer name, colour
        ' number, linetype name and on/off flag.
        Dim idFilePathName As String = "C:\室內設計中心\我的圖面\繪圖圖面\M_保全設備配置圖.txt"
        If My.Computer.FileSystem.FileExists(idFilePathName) = True Then
            FileOpen(1, idFilePathName, Microsoft.VisualBasic.OpenMode.Input)
            Dim idLiNumber As Integer = 0
            ' Input reads one field at a time, and idLiNumber counts records, so the reported
            ' number matches the text line only when each line holds exactly four fields.
            While Not EOF(1)
                ' Errors are suppressed by On Error Resume Next, so Err is cleared before each
                ' record and tested afterwards to catch a malformed field.
                Err.Clear()
                Input(1, idLayerName)
                Input(1, idLayerColor)
                Input(1, idLayerLinetype)
                Input(1, idLayerOn)
                idLiNumber += 1
                ' A colour of 0 is rejected along with a blank name or linetype. On the first bad
                ' record the file is closed and opened in Notepad for editing, and the whole
                ' routine returns, which skips the second file and the reference routines.
                If Err.Number <> 0 Or idLayerName = "" Or idLayerColor = 0 Or idLayerLinetype = "" Then
                    MsgBox(idFilePathName + " 檔案不正確。" + vbCrLf + "第 " + CStr(idLiNumber) + " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", idFilePathName)
                    Exit Sub
                End If
                ' Prefixing * makes the name a Like pattern that matches any layer ending with it;
                ' for example, a record named TEXT becomes *TEXT and matches both TEXT and M_TEXT.
                idLayerName = "*" + idLayerName
                ' Every matching layer receives the record's settings, so a later record that
                ' matches the same layer overrides an earlier one.
                For Each idLayer In ThisDrawing.Layers
                    If idLayer.Name Like idLayerName Then
                        idLayer.color = idLayerColor
                        idLayer.Linetype = idLayerLinetype
                        idLayer.LayerOn = idLayerOn
                    End If
                Next
            End While
            ' File number 1 has to be closed here because the second file is opened under the same
            ' number.
            FileClose(1)
        Else
            ' A missing file only produces a warning, and processing continues with the next file.
            MsgBox(idFilePathName + " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If
        ' This file uses the same format and rules and is applied after the first, so its records
        ' win wherever both match a layer.
        idFilePathName = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"
        If My.Computer.FileSystem.FileExists(idFilePathName) = True Then
            FileOpen(1, idFilePathName, Microsoft.VisualBasic.OpenMode.Input)
            Dim idLiNumber As Integer = 0
            While Not EOF(1)
                Err.Clear()
                Input(1, idLayerName)
                Input(1, idLayerColor)
                Input(1, idLayerLinetype)
                Input(1, idLayerOn)
                idLiNumber += 1
                If Err.Number <> 0 Or idLayerName = "" Or idLayerColor = 0 Or idLayerLinetype = "" Then
                    MsgBox(idFilePathName + " 檔案不正確。" + vbCrLf + "第 " + CStr(idLiNumber) + " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", idFilePathName)
                    Exit Sub
                End If
                idLayerName = "*" + idLayerName
                For Each idLayer In ThisDrawing.Layers
                    If idLayer.Name Like idLayerName Then
                        idLayer.color = idLayerColor
                        idLayer.Linetype = idLayerLinetype
                        idLayer.LayerOn = idLayerOn
                    End If
                Next
            End While
            FileClose(1)
        Else
            MsgBox(idFilePathName + " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If
        ' These calls run only while idDrawMRef is False, which is the state after an even number
        ' of ac calls.
        If idDrawMRef = False Then
            idDrawRefQ()
            idDrawRefE()
            idDrawRefF()
            idDrawRefG()
            idDrawRefH()
            idDrawRefI()
        End If
    End Sub
    '===================================================================================
    Public Sub idDrawM1() '天花保全設備
        ' Resets layers, makes sure HIDDEN is loaded, recolours the two existing B_ ceiling
        ' layers, and then makes the M_ ceiling layer current.
        On Error Resume Next
        idDrawMShow()
        Dim i As Integer
        Dim idLineType As String = ""
        ' Loaded linetypes are searched by exact name, and HIDDEN is loaded from the .lin file
        ' only when absent. A layer can take only a linetype that the drawing already holds, and a
        ' duplicate load would raise an error.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                idLineType = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If idLineType = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        ' Existing layers are looked up by name; if one is missing, the lookup fails silently and
        ' its colour step is skipped.
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Item("B_原天花保全設備")
        idLayer.color = 14
        ' Clearing the variable matters: if the next lookup fails, idLayer stays Nothing, so
        ' colour 11 cannot land on the layer just given colour 14.
        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("B_天花保全設備")
        idLayer.color = 11
        ' The working layer is set red, on and thawed, and made current, so new objects go on it;
        ' its linetype assignment depends on HIDDEN having loaded above.
        idLayer = ThisDrawing.Layers.Add("M_天花保全設備")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "HIDDEN"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        ' DesignCenter opens on the blocks of the matching library drawing only while idDrawMDC is
        ' True.
        If idDrawMDC = True Then
            ThisDrawing.SendCommand("_adcenter" + vbCr + "_adcnavigate" + vbCr + "C:\室內設計中心\平面圖庫\M_天花保全設備.dwg\圖塊" + vbCr)
        End If
    End Sub
    Public Sub idDrawM2() '平面保全設備
        ' Follows the same pattern as idDrawM1 for the A_ plan layers, but with a CONTINUOUS
        ' linetype, so nothing needs loading.
        On Error Resume Next
        idDrawMShow()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Item("A_原平面保全設備")
        idLayer.color = 14
        ' As in idDrawM1, this keeps a failed lookup of A_平面保全設備 from giving colour 11 to
        ' A_原平面保全設備.
        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("A_平面保全設備")
        idLayer.color = 11
        idLayer = ThisDrawing.Layers.Add("M_平面保全設備")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawMDC = True Then
            ThisDrawing.SendCommand("_adcenter" + vbCr + "_adcnavigate" + vbCr + "C:\室內設計中心\平面圖庫\M_平面保全設備.dwg\圖塊" + vbCr)
        End If
    End Sub
    Public Sub idDrawM3() '保全開關面板
        ' Same layer-and-library routine with no related layers to recolour and no linetype load,
        ' since CONTINUOUS is always present in a drawing.
        On Error Resume Next
        idDrawMShow()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Add("M_保全開關面板")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawMDC = True Then
            ThisDrawing.SendCommand("_adcenter" + vbCr + "_adcnavigate" + vbCr + "C:\室內設計中心\平面圖庫\M_保全開關面板.dwg\圖塊" + vbCr)
        End If
    End Sub
    Public Sub idDrawM4() '保全設備箱
        ' Identical to idDrawM3 apart from the layer name and the library drawing.
        On Error Resume Next
        idDrawMShow()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Add("M_保全設備箱")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawMDC = True Then
            ThisDrawing.SendCommand("_adcenter" + vbCr + "_adcnavigate" + vbCr + "C:\室內設計中心\平面圖庫\M_保全設備箱.dwg\圖塊" + vbCr)
        End If
    End Sub
    Public Sub idDrawM5() '保全線管
        ' The custom linetype shares its name with the menu item and is loaded from the same .lin
        ' file when absent; if that file has no such definition, the load and the layer's linetype
        ' assignment both fail silently.
        On Error Resume Next
        idDrawMShow()
        Dim idLineType As String = ""
        Dim i As Integer
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "保全線管" Then
                idLineType = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If idLineType = "" Then ThisDrawing.Linetypes.Load("保全線管", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Add("M_保全線管")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "保全線管"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawMDC = True Then
            ThisDrawing.SendCommand("_adcenter" + vbCr + "_adcnavigate" + vbCr + "C:\室內設計中心\平面圖庫\M_保全線管.dwg\圖塊" + vbCr)
        End If
    End Sub
    Public Sub idDrawM6() '其它保全管線
        ' Same structure as idDrawM5, using the 其它管線 linetype instead.
        On Error Resume Next
        idDrawMShow()
        Dim idLineType As String = ""
        Dim i As Integer
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "其它管線" Then
                idLineType = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If idLineType = "" Then ThisDrawing.Linetypes.Load("其它管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Add("M_其它保全管線")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "其它管線"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawMDC = True Then
            ThisDrawing.SendCommand("_adcenter" + vbCr + "_adcnavigate" + vbCr + "C:\室內設計中心\平面圖庫\M_其它保全管線.dwg\圖塊" + vbCr)
        End If
    End Sub
    Public Sub idDrawM7() '樑柱穿孔
        ' Repeats the HIDDEN check from idDrawM1 for the layer of beam and column openings.
        On Error Resume Next
        idDrawMShow()
        Dim idLineType As String = ""
        Dim i As Integer
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                idLineType = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If idLineType = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Add("M_樑柱穿孔")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "HIDDEN"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawMDC = True Then
            ThisDrawing.SendCommand("_adcenter" + vbCr + "_adcnavigate" + vbCr + "C:\室內設計中心\平面圖庫\樑柱穿孔.dwg\圖塊" + vbCr)
        End If
    End Sub
    Public Sub idDrawM8() '設備索引
        ' A continuous-line layer, so no linetype check is needed before making it current.
        On Error Resume Next
        idDrawMShow()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Add("M_設備索引")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawMDC = True Then
            ThisDrawing.SendCommand("_adcenter" + vbCr + "_adcnavigate" + vbCr + "C:\室內設計中心\平面圖庫\設備索引.dwg\圖塊" + vbCr)
        End If
    End Sub
    Public Sub idDrawM9() '中心線
        ' CENTER is checked and loaded the same way HIDDEN is in idDrawM1.
        On Error Resume Next
        idDrawMShow()
        Dim idLineType As String = ""
        Dim i As Integer
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "CENTER" Then
                idLineType = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If idLineType = "" Then ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Add("M_中心線")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CENTER"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawMDC = True Then
            ThisDrawing.SendCommand("_adcenter" + vbCr + "_adcnavigate" + vbCr + "C:\室內設計中心\平面圖庫\中心線.dwg\圖塊" + vbCr)
        End If
    End Sub
    Public Sub idDrawM10() '標註尺寸
        On Error Resume Next
        idDrawMShow()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Add("M_標註尺寸")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        ' SendCommand queues its text on the command line, so the toolbar command runs before the
        ' DesignCenter commands sent below.
        ThisDrawing.SendCommand("_-toolbar 標註 _s" + vbCr)
        If idDrawMDC = True Then
            ThisDrawing.SendCommand("_adcenter" + vbCr + "_adcnavigate" + vbCr + "C:\室內設計中心\平面圖庫\標註尺寸.dwg\圖塊" + vbCr)
        End If
    End Sub
    Public Sub idDrawM11() '文字說明
        On Error Resume Next
        idDrawMShow()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Add("M_文字說明")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawMDC = True Then
            ThisDrawing.SendCommand("_adcenter" + vbCr + "_adcnavigate" + vbCr + "C:\室內設計中心\平面圖庫\文字說明.dwg\圖塊" + vbCr)
        End If
    End Sub
    Public Sub idDrawM12() '詳大樣框
        On Error Resume Next
        ' DIVIDE2 is checked and loaded the same way as the other named linetypes.
        idDrawMShow()
        Dim idLineType As String = ""
        Dim i As Integer
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "DIVIDE2" Then
                idLineType = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If idLineType = "" Then ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Add("M_詳大樣框")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "DIVIDE2"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawMDC = True Then
            ThisDrawing.SendCommand("_adcenter" + vbCr + "_adcnavigate" + vbCr + "C:\室內設計中心\平面圖庫\詳大樣框.dwg\圖塊" + vbCr)
        End If
    End Sub
    Public Sub idDrawM13() '圖例說明
        ' Uses the same layer as idDrawM14, so both commands put legend content on M_圖例說明.
        On Error Resume Next
        idDrawMShow()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Add("M_圖例說明")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawMDC = True Then
            ThisDrawing.SendCommand("_adcenter" + vbCr + "_adcnavigate" + vbCr + "C:\室內設計中心\平面圖庫\M_圖例說明.dwg\圖塊" + vbCr)
        End If
    End Sub
    Public Sub idDrawM14() '建立圖例
        ' Prepares the shared legend layer. Instead of opening DesignCenter it closes the panel,
        ' zooms as ac does, and hands over to idMainCount.idBlocksManage; idDrawMDC is not checked
        ' here.
        On Error Resume Next
        idDrawMShow()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Add("M_圖例說明")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        ThisDrawing.SendCommand("_adcclose" + vbCr)
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(AcRegenType.acActiveViewport)
        idMainCount.idBlocksManage()
    End Sub
    Public Sub idDrawMDCoff() '關閉DC
        ' Clears the flag so later commands stop opening DesignCenter until ac sets it again, and
        ' closes any panel that is already open.
        On Error Resume Next
        idDrawMDC = False
        ThisDrawing.SendCommand("_adcclose" + vbCr)
    End Sub

End Module
