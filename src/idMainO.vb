' Builds an AutoCAD pull-down menu of drawing commands and prepares the drawing for each one: it
' resets layer visibility from two text configuration files, then creates a working layer with a
' set color and linetype and makes it current. ae is the entry point. It builds the menu once,
' toggles whether idDrawOShow also runs the reference routines, resets the view and turns on the
' DesignCenter flag that the idDrawO commands read. Each of idDrawO1 through idDrawO14 first calls
' idDrawOShow and then sets up its own layer. Most of them then point DesignCenter at a block
' library. Module-level flags carry state between calls, and every routine uses On Error Resume
' Next, so a failing step is skipped silently rather than stopping the routine.
Imports System.Runtime.InteropServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Colors
Imports Acad = Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports AcadApp = Autodesk.AutoCAD.ApplicationServices.Core.Application
Imports Autodesk.AutoCAD.Internal
Imports Autodesk.AutoCAD.Internal.Utils

Module idMainO
    ''' <summary>
    ''' These three are captured once, when the module is first initialized. They keep referring to
    ''' the document, editor and database that were active then, even after the user switches
    ''' drawings.
    ''' </summary>
    Private idDocument As Document = AcadApp.DocumentManager.MdiActiveDocument
    Private idEditor As Editor = AcadApp.DocumentManager.MdiActiveDocument.Editor
    Private idDatabase As Database = HostApplicationServices.WorkingDatabase
    ''' <summary>
    ''' Looks up the active document on every access, so each call acts on whichever drawing is
    ''' active at that moment rather than on the one captured in the fields above.
    ''' </summary>
    Public ReadOnly Property ThisDrawing() As Acad.AcadDocument
        Get
            Return AcadApp.DocumentManager.MdiActiveDocument.GetAcadDocument()
        End Get
    End Property

    ''' <summary>
    ''' Filled by idMainOMenu. On later calls, ae relies on idMenuGroup still holding the group from
    ''' that first build when it inserts menus into the menu bar.
    ''' </summary>
    Private idMenuGroup As Acad.AcadMenuGroup
    Private idMenu, idSubMenu, idSubSubMenu As Acad.AcadPopupMenu
    Private idMenuItem As Acad.AcadPopupMenuItem
    ''' <summary>
    ''' idMainOMenuOK makes ae build the menu only once per module lifetime. idDrawORef decides
    ''' whether idDrawOShow runs the reference routines. idDrawODC gates DesignCenter navigation in
    ''' the idDrawO commands; ae sets it and idDrawODCoff clears it.
    ''' </summary>
    Private idMainOMenuOK, idDrawORef, idDrawODC As Boolean
    ''' <summary>
    ''' Assigned as the help string of every item built in idMainOMenu.
    ''' </summary>
    Private Const idLicenseOrganization = "draleLia室內設計師  www.interior-studio.example"

    Public Sub ae()
        ' Any call below that fails is skipped and execution moves to the next line, so no error
        ' ever reaches the caller.
        On Error Resume Next
        If idMainOMenuOK = False Then
            Call idMainOMenu()
            idMainOMenuOK = True
        End If
        ' Flips on every call. The first call sets it True, so idDrawOShow skips the reference
        ' routines. The second sets it False so they run again, and so on alternately.
        If idDrawORef = False Then
            idDrawORef = True
        Else
            idDrawORef = False
        End If
        ' These inserts run on every call, including repeat calls made after the menu was already
        ' built.
        idMenuGroup.Menus.InsertMenuInMenuBar("指標設備圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("圖紙比列", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("列印出圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("計算圖面", "")
        ' Runs after the toggle above, so this layer reset already follows the new idDrawORef
        ' value.
        Call idDrawOShow()
        ' DesignCenter is closed here, and idDrawODC becomes True only at the end, so the idDrawO
        ' commands run afterwards will reopen it.
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        ' Zooming to extents and then by 0.95 relative shrinks the drawing to 95% of the view,
        ' leaving a margin of about 5% around it. For example, extents 1000 units wide occupy
        ' roughly 950 units' worth of the window width.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(AcRegenType.acActiveViewport)
        idDrawODC = True
    End Sub

    ''' <summary>
    ''' Adds one pop-up menu to the first menu group and appends every entry at index Count + 1, so
    ''' entries appear in the order of these lines. Each macro ends with a carriage return, so
    ''' choosing an item runs the named command as if Enter were pressed.
    ''' </summary>
    Private Sub idMainOMenu()
        On Error Resume Next
        idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)
        idMenu = idMenuGroup.Menus.Add("指標設備圖")
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花指標設備", "idDrawO1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' Separators count as entries, so reading Count again after each add keeps the next index
        ' at the end of the menu.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "平面指標設備", "idDrawO2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "指標開關面板", "idDrawO3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "指標設備箱", "idDrawO4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "指標線管", "idDrawO5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "其它指標管線", "idDrawO6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "樑柱穿孔", "idDrawO7" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "設備索引", "idDrawO8" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idDrawO9" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idDrawO10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idDrawO11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idDrawO12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idDrawO13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "建立圖例", "idDrawO14" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The submenu is itself an entry of idMenu. Its items are indexed by idSubMenu.Count, so
        ' they append inside the submenu, not to the main menu.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "參考設備")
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
        ' Back on idMenu after the submenu, so this separator and the last item follow the submenu
        ' at the bottom of the main menu.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "關閉圖庫", "idDrawODCoff" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
    End Sub

    ''' <summary>
    ''' Shared by ae and every idDrawO command. It hides all layers, restores layer 0, applies the
    ''' two configuration files in order and, depending on idDrawORef, runs the reference routines.
    ''' </summary>
    Private Sub idDrawOShow()
        On Error Resume Next

        Dim idObjLayer As AcadLayer, idSearchLayer, idSearchLinetype As String
        Dim idSearchColor, idCount As Integer
        Dim idSearchLayerOn As Boolean
        Dim idFilename As String

        ' Switches to model space so the layer changes and the active-layer switch below apply
        ' there.
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        ' Hides every layer first. Only layer 0 and layers turned on by a configuration record end
        ' up visible.
        For Each idObjLayer In ThisDrawing.Layers
            idObjLayer.LayerOn = False
        Next
        ' Layer 0 is reset to white and continuous, turned on, thawed and made current. This
        ' leaves a visible, usable current layer even when neither configuration file exists.
        idObjLayer = ThisDrawing.Layers.Item("0")
        idObjLayer.color = AcColor.acWhite
        idObjLayer.Linetype = "CONTINUOUS"
        idObjLayer.LayerOn = True
        idObjLayer.Freeze = False
        ThisDrawing.ActiveLayer = idObjLayer

        idSearchLayer = ""
        idSearchLinetype = ""
        ' Each record in this file holds four fields read by Input in this order: layer name,
        ' color number, linetype name and on/off flag.
        idFilename = "C:\室內設計中心\我的圖面\繪圖圖面\O_指標設備配置圖.txt"
        If My.Computer.FileSystem.FileExists(idFilename) Then
            FileOpen(1, idFilename, Microsoft.VisualBasic.OpenMode.Input)
            ' idCount counts records read. The error message reports it as a line number, which
            ' matches the file only while each record sits on its own line.
            idCount = 0
            Do While Not EOF(1)
                ' Err is cleared for each record so that a failure left from an earlier record, or
                ' from the layer code above, is not taken as this record's error.
                Err.Clear()
                Input(1, idSearchLayer)
                Input(1, idSearchColor)
                Input(1, idSearchLinetype)
                Input(1, idSearchLayerOn)
                idCount = idCount + 1
                ' A read failure, empty name, zero color or empty linetype stops everything. The
                ' file is closed and opened in Notepad, and the routine exits, so the second file
                ' and the reference routines are skipped on this call.
                If Err.Number <> 0 Or idSearchLayer = "" Or idSearchColor = 0 Or idSearchLinetype = "" Then
                    MsgBox(idFilename & " 檔案不正確。" & vbCrLf & "第 " & idCount & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    Call Process.Start("notepad.exe", idFilename)
                    Exit Sub
                End If
                ' Prefixing an asterisk makes Like match any layer whose name ends with the
                ' record's name. For example, a record 天花指標設備 becomes *天花指標設備 and matches both
                ' B_天花指標設備 and O_天花指標設備.
                idSearchLayer = "*" & idSearchLayer
                For Each idObjLayer In ThisDrawing.Layers
                    If idObjLayer.Name Like idSearchLayer Then
                        ' Every matching layer takes this record's settings, so a later record, or
                        ' the second file, can overwrite a layer that an earlier record already
                        ' set.
                        idObjLayer.color = idSearchColor
                        idObjLayer.Linetype = idSearchLinetype
                        idObjLayer.LayerOn = idSearchLayerOn
                    End If
                Next
            Loop
            FileClose(1)
        Else
            ' A missing file only produces a warning; processing goes on to the second file.
            MsgBox(idFilename & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

        ' Uses the same record format and checks as the first file. It is applied afterwards, so
        ' its settings win for any layer that both files match.
        idFilename = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"
        If My.Computer.FileSystem.FileExists(idFilename) Then
            FileOpen(1, idFilename, Microsoft.VisualBasic.OpenMode.Input)
            idCount = 0
            Do While Not EOF(1)
                Err.Clear()
                Input(1, idSearchLayer)
                Input(1, idSearchColor)
                Input(1, idSearchLinetype)
                Input(1, idSearchLayerOn)
                idCount = idCount + 1
                If Err.Number <> 0 Or idSearchLayer = "" Or idSearchColor = 0 Or idSearchLinetype = "" Then
                    MsgBox(idFilename & " 檔案不正確。" & vbCrLf & "第 " & idCount & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    Call Process.Start("notepad.exe", idFilename)
                    Exit Sub
                End If
                idSearchLayer = "*" & idSearchLayer
                For Each idObjLayer In ThisDrawing.Layers
                    If idObjLayer.Name Like idSearchLayer Then
                        idObjLayer.color = idSearchColor
                        idObjLayer.Linetype = idSearchLinetype
                        idObjLayer.LayerOn = idSearchLayerOn
                    End If
                Next
            Loop
            FileClose(1)
        Else
            MsgBox(idFilename & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

        ' The reference routines run only when ae's toggle has left idDrawORef False.
        If idDrawORef = False Then
            Call idDrawRefQ()
            Call idDrawRefE()
            Call idDrawRefF()
            Call idDrawRefG()
            Call idDrawRefH()
            Call idDrawRefI()
        End If
    End Sub

    ''' <summary>
    ''' Prepares the ceiling-equipment layer. It recolors two related existing layers, makes sure
    ''' the HIDDEN linetype is loaded and then makes O_天花指標設備 current.
    ''' </summary>
    Public Sub idDrawO1()
        On Error Resume Next
        Dim idObjLayer As AcadLayer, i As Integer, idA5 As String = ""

        Call idDrawOShow()
        ' Scans the linetype table by name and loads HIDDEN from the .lin file only when it is
        ' absent, because loading a linetype that the drawing already has raises an error.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                idA5 = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        If idA5 = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        ' Item fails when the named layer does not exist, and the following color assignment is
        ' then skipped as well.
        idObjLayer = ThisDrawing.Layers.Item("B_原天花指標設備")
        idObjLayer.color = 14
        ' Clearing the variable makes the next color assignment hit Nothing, and so be skipped, if
        ' the following Item call fails. Without it, that assignment would recolor the layer
        ' fetched just before.
        idObjLayer = Nothing
        idObjLayer = ThisDrawing.Layers.Item("B_天花指標設備")
        idObjLayer.color = 11
        ' The new or existing working layer is given its color, linetype, visibility and thaw
        ' state, then made current so that objects drawn next land on it.
        idObjLayer = ThisDrawing.Layers.Add("O_天花指標設備")
        idObjLayer.color = AcColor.acRed
        idObjLayer.Linetype = "HIDDEN"
        idObjLayer.LayerOn = True
        idObjLayer.Freeze = False
        ThisDrawing.ActiveLayer = idObjLayer
        ' Navigates only if ae has run and idDrawODCoff has not been called since. The string
        ' chains three inputs separated by carriage returns: open DesignCenter, run the navigate
        ' command, then give the block-library path.
        If idDrawODC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\O_天花指標設備.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern as idDrawO1 for the plan-view layers. Its continuous linetype is
    ''' always present, so no linetype loading is needed.
    ''' </summary>
    Public Sub idDrawO2()
        On Error Resume Next
        Dim idObjLayer As AcadLayer

        Call idDrawOShow()
        idObjLayer = ThisDrawing.Layers.Item("A_原平面指標設備")
        idObjLayer.color = 14
        idObjLayer = Nothing
        idObjLayer = ThisDrawing.Layers.Item("A_平面指標設備")
        idObjLayer.color = 11
        idObjLayer = ThisDrawing.Layers.Add("O_平面指標設備")
        idObjLayer.color = AcColor.acRed
        idObjLayer.Linetype = "CONTINUOUS"
        idObjLayer.LayerOn = True
        idObjLayer.Freeze = False
        ThisDrawing.ActiveLayer = idObjLayer
        If idDrawODC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\O_平面指標設備.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' The simplest form of the pattern: reset the layers, set up a red continuous working layer,
    ''' make it current and, when idDrawODC is set, open its block library.
    ''' </summary>
    Public Sub idDrawO3()
        On Error Resume Next
        Dim idObjLayer As AcadLayer

        Call idDrawOShow()
        idObjLayer = ThisDrawing.Layers.Add("O_指標開關面板")
        idObjLayer.color = AcColor.acRed
        idObjLayer.Linetype = "CONTINUOUS"
        idObjLayer.LayerOn = True
        idObjLayer.Freeze = False
        ThisDrawing.ActiveLayer = idObjLayer
        If idDrawODC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\O_指標開關面板.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as idDrawO3, with its own layer name and library path.
    ''' </summary>
    Public Sub idDrawO4()
        On Error Resume Next
        Dim idObjLayer As AcadLayer

        Call idDrawOShow()
        idObjLayer = ThisDrawing.Layers.Add("O_指標設備箱")
        idObjLayer.color = AcColor.acRed
        idObjLayer.Linetype = "CONTINUOUS"
        idObjLayer.LayerOn = True
        idObjLayer.Freeze = False
        ThisDrawing.ActiveLayer = idObjLayer
        If idDrawODC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\O_指標設備箱.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Uses a custom linetype looked up by name in the .lin file. If Load fails, the error is
    ''' suppressed and the layer keeps whatever linetype it had.
    ''' </summary>
    Public Sub idDrawO5()
        On Error Resume Next
        Dim idObjLayer As AcadLayer, i As Integer, idA5 As String = ""

        Call idDrawOShow()
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "指標線管" Then
                idA5 = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        If idA5 = "" Then
            ThisDrawing.Linetypes.Load("指標線管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        idObjLayer = ThisDrawing.Layers.Add("O_指標線管")
        idObjLayer.color = AcColor.acRed
        idObjLayer.Linetype = "指標線管"
        idObjLayer.LayerOn = True
        idObjLayer.Freeze = False
        ThisDrawing.ActiveLayer = idObjLayer
        If idDrawODC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\O_指標線管.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same linetype check-and-load as idDrawO5, with its own linetype, layer and library path.
    ''' </summary>
    Public Sub idDrawO6()
        On Error Resume Next
        Dim idObjLayer As AcadLayer, i As Integer, idA5 As String = ""

        Call idDrawOShow()
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "其它管線" Then
                idA5 = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        If idA5 = "" Then
            ThisDrawing.Linetypes.Load("其它管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        idObjLayer = ThisDrawing.Layers.Add("O_其它指標管線")
        idObjLayer.color = AcColor.acRed
        idObjLayer.Linetype = "其它管線"
        idObjLayer.LayerOn = True
        idObjLayer.Freeze = False
        ThisDrawing.ActiveLayer = idObjLayer
        If idDrawODC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\O_其它指標管線.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same HIDDEN linetype check as idDrawO1. The library file name here has no O_ prefix, unlike
    ''' most other commands.
    ''' </summary>
    Public Sub idDrawO7()
        On Error Resume Next
        Dim idObjLayer As AcadLayer, i As Integer, idA5 As String = ""

        Call idDrawOShow()
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                idA5 = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        If idA5 = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        idObjLayer = ThisDrawing.Layers.Add("O_樑柱穿孔")
        idObjLayer.color = AcColor.acRed
        idObjLayer.Linetype = "HIDDEN"
        idObjLayer.LayerOn = True
        idObjLayer.Freeze = False
        ThisDrawing.ActiveLayer = idObjLayer
        If idDrawODC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\樑柱穿孔.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as idDrawO3 for the equipment-index layer.
    ''' </summary>
    Public Sub idDrawO8()
        On Error Resume Next
        Dim idObjLayer As AcadLayer

        Call idDrawOShow()
        idObjLayer = ThisDrawing.Layers.Add("O_設備索引")
        idObjLayer.color = AcColor.acRed
        idObjLayer.Linetype = "CONTINUOUS"
        idObjLayer.LayerOn = True
        idObjLayer.Freeze = False
        ThisDrawing.ActiveLayer = idObjLayer
        If idDrawODC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\設備索引.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Loads CENTER with the same check-and-load scan, then makes the centerline layer current.
    ''' </summary>
    Public Sub idDrawO9()
        On Error Resume Next
        Dim idObjLayer As AcadLayer, i As Integer, idA5 As String = ""

        Call idDrawOShow()
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "CENTER" Then
                idA5 = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        If idA5 = "" Then
            ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        idObjLayer = ThisDrawing.Layers.Add("O_中心線")
        idObjLayer.color = AcColor.acRed
        idObjLayer.Linetype = "CENTER"
        idObjLayer.LayerOn = True
        idObjLayer.Freeze = False
        ThisDrawing.ActiveLayer = idObjLayer
        If idDrawODC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\中心線.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same layer steps as idDrawO3, followed by an extra toolbar command.
    ''' </summary>
    Public Sub idDrawO10()
        On Error Resume Next
        Dim idObjLayer As AcadLayer

        Call idDrawOShow()
        idObjLayer = ThisDrawing.Layers.Add("O_標註尺寸")
        idObjLayer.color = AcColor.acRed
        idObjLayer.Linetype = "CONTINUOUS"
        idObjLayer.LayerOn = True
        idObjLayer.Freeze = False
        ThisDrawing.ActiveLayer = idObjLayer
        ' Shows the toolbar named in the command. This is sent whether or not idDrawODC is set.
        ThisDrawing.SendCommand("_-toolbar 標註 _s" & vbCr)
        If idDrawODC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\標註尺寸.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as idDrawO3 for the text-note layer.
    ''' </summary>
    Public Sub idDrawO11()
        On Error Resume Next
        Dim idObjLayer As AcadLayer

        Call idDrawOShow()
        idObjLayer = ThisDrawing.Layers.Add("O_文字說明")
        idObjLayer.color = AcColor.acRed
        idObjLayer.Linetype = "CONTINUOUS"
        idObjLayer.LayerOn = True
        idObjLayer.Freeze = False
        ThisDrawing.ActiveLayer = idObjLayer
        If idDrawODC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\文字說明.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Loads DIVIDE2 with the same check-and-load scan before it creates the detail-frame layer.
    ''' </summary>
    Public Sub idDrawO12()
        On Error Resume Next
        Dim idObjLayer As AcadLayer, i As Integer, idA5 As String = ""

        Call idDrawOShow()
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "DIVIDE2" Then
                idA5 = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        If idA5 = "" Then
            ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        idObjLayer = ThisDrawing.Layers.Add("O_詳大樣框")
        idObjLayer.color = AcColor.acRed
        idObjLayer.Linetype = "DIVIDE2"
        idObjLayer.LayerOn = True
        idObjLayer.Freeze = False
        ThisDrawing.ActiveLayer = idObjLayer
        If idDrawODC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\詳大樣框.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as idDrawO3 for the legend layer.
    ''' </summary>
    Public Sub idDrawO13()
        On Error Resume Next
        Dim idObjLayer As AcadLayer

        Call idDrawOShow()
        idObjLayer = ThisDrawing.Layers.Add("O_圖例說明")
        idObjLayer.color = AcColor.acRed
        idObjLayer.Linetype = "CONTINUOUS"
        idObjLayer.LayerOn = True
        idObjLayer.Freeze = False
        ThisDrawing.ActiveLayer = idObjLayer
        If idDrawODC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\O_圖例說明.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Shares the O_圖例說明 layer with idDrawO13, but it never navigates DesignCenter. Instead it
    ''' closes it, resets the view the same way ae does and then hands off to idBlocksManage.
    ''' </summary>
    Public Sub idDrawO14()
        On Error Resume Next
        Dim idObjLayer As AcadLayer

        Call idDrawOShow()
        idObjLayer = ThisDrawing.Layers.Add("O_圖例說明")
        idObjLayer.color = AcColor.acRed
        idObjLayer.Linetype = "CONTINUOUS"
        idObjLayer.LayerOn = True
        idObjLayer.Freeze = False
        ThisDrawing.ActiveLayer = idObjLayer
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(AcRegenType.acActiveViewport)
        Call idBlocksManage()
    End Sub

    ''' <summary>
    ''' Clears the flag so that later idDrawO commands stop opening DesignCenter until ae runs
    ''' again, then closes any DesignCenter window that is open.
    ''' </summary>
    Public Sub idDrawODCoff()
        On Error Resume Next
        idDrawODC = False
        ThisDrawing.SendCommand("_adcclose" & vbCr)
    End Sub

End Module
