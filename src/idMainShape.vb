' Drives a category-based layer workflow in AutoCAD through COM, with a pull-down menu of
' categories and a toolbar of numbered sublayer and view commands. Each category command hides all
' layers, then creates and activates a parent layer such as "S_門窗" and stores its name in
' idShapeActiveLayer. It then applies layer rules read from text files under C:\室內設計中心, so the
' toolbar commands rely on a category having been chosen first. Numbered commands add a sublayer
' named after that parent plus a two-digit suffix, and the view commands re-read plan or ceiling
' rule files before showing the parent's layers again. Two module flags, idShapeDrawBRef and
' idShapeAreaNoOff, carry toggle state between calls, and most routines run under On Error Resume
' Next, so a failing COM call is skipped rather than ending the command.
Imports draleLia.idGlobal
Imports Autodesk.AutoCAD
Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports Autodesk.AutoCAD.ApplicationServices.Application
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.DatabaseServices.HostApplicationServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.EditorInput
Imports System.Runtime.InteropServices

Module idMainShape
    Private idDocument As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
    Private idEditor As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
    Private idDatabase As Database = HostApplicationServices.WorkingDatabase
    Private idMenuGroup As AcadMenuGroup
    Private idMenu, idSubMenu, idSubSubMenu As AcadPopupMenu
    Private idMenuItem As AcadPopupMenuItem
    ''' <summary>
    ''' Set once the pull-down menu has been built, so later calls to ai in the same session do not
    ''' add a second copy of it; nothing in this module clears it.
    ''' </summary>
    Private idShapeMenuOK As Boolean
    ''' <summary>
    ''' Base file name that idShape reads. Callers must set it immediately before calling idShape,
    ''' because idShapeBaseA and idShapeBaseB overwrite it with their own names.
    ''' </summary>
    Private idShapeName As String
    ''' <summary>
    ''' Name of the current category parent layer, for example "S_天花"; empty until a category
    ''' command runs. It is the prefix for numbered sublayers, the Like prefix in idShapeShow, the
    ''' four-character check in idShapeRename and the Select Case key in idShapeAreaOn and
    ''' idShapeAreaOff.
    ''' </summary>
    Private idShapeActiveLayer As String
    ''' <summary>
    ''' Toggle that idShapeDrawB flips on each call; idShapeDrawA, idShapeAreaOn, idShapeRegionNoOff
    ''' and idShapeAreaOff all reset it to False.
    ''' </summary>
    Private idShapeDrawBRef As Boolean
    ''' <summary>
    ''' Toggle for idShapeRegionNoOff: False means its next call hides the region-number layers,
    ''' True means its next call shows them; the view commands reset it to False.
    ''' </summary>
    Private idShapeAreaNoOff As Boolean
    ''' <summary>
    ''' Assigned as the help string of each pull-down menu item built in idShapeMenu.
    ''' </summary>
    Private Const idLicenseOrganization As String = "draleLia室內設計師  www.studio.example"

    ''' <summary>
    ''' Converts the active .NET document to its COM AcadDocument on every access, so each use
    ''' addresses whichever drawing is active at that moment rather than one captured earlier.
    ''' </summary>
    Public ReadOnly Property ThisDrawing As AcadDocument
        Get
            Return CType(Autodesk.AutoCAD.ApplicationServices.DocumentExtension.GetAcadDocument(Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument), AcadDocument)
        End Get
    End Property

    ''' <summary>
    ''' Entry command: builds the menu once, puts the menus on the menu bar, switches to the plan
    ''' view setup, frames the drawing and builds the toolbar.
    ''' </summary>
    Public Sub ai()
        On Error Resume Next

        If idShapeMenuOK = False Then
            idShapeMenu()
            idShapeMenuOK = True
        End If

        ' Each call inserts a menu of the first menu group onto the menu bar by its name; a name
        ' the group does not contain raises an error that Resume Next skips, so the remaining
        ' insertions still run.
        idMenuGroup.Menus.InsertMenuInMenuBar("建立外形", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("圖紙比列", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("列印出圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("計算圖面", "")
        ' Runs before the zoom so the layers are already switched to the plan setup when the view
        ' is framed and regenerated.
        idShapeDrawA()        '開啟 建立外形環境
        ' Sends the ADCCLOSE command, which closes the DesignCenter palette; the trailing carriage
        ' return submits it.
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ' Zoom to extents and then scale to 0.95 relative, which leaves a small margin around the
        ' drawing's contents.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.Regen(AcRegenType.acActiveViewport)
        ' Runs on every call of ai, not only the first, so the toolbar is shown and positioned
        ' each time.
        idToolBarShape()
    End Sub
    ''' <summary>
    ''' Adds the "建立外形" pull-down to the first menu group, with one item per category command plus a
    ''' show-all item.
    ''' </summary>
    Private Sub idShapeMenu()
        On Error Resume Next
        ' Works on the first menu group only; the toolbar in idToolBarShape uses the same group.
        idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)

        idMenu = idMenuGroup.Menus.Add("建立外形")

        ' Position Count + 1 appends each entry after the last, so the call order is the on-screen
        ' order; the trailing vbCr makes the macro submit the command name as if Enter were
        ' pressed.
        idMenuItem = idMenu.AddMenuItem((idMenu.Count + 1), "空間牆柱 &A", "idShapeA" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem((idMenu.Count + 1), "門窗樓梯 &B", "idShapeB" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem((idMenu.Count + 1), "固定造型 &C", "idShapeC" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' Separators are menu items too, so they raise Count and the next item's position follows
        ' them.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem((idMenu.Count + 1), "天花造型 &D", "idShapeD" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem((idMenu.Count + 1), "燈具照明 &E", "idShapeE" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem((idMenu.Count + 1), "傢俱配置 &F", "idShapeF" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem((idMenu.Count + 1), "地坪圖案 &G", "idShapeG" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem((idMenu.Count + 1), "設備配置 &H", "idShapeH" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem((idMenu.Count + 1), "景觀設施 &I", "idShapeI" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem((idMenu.Count + 1), "立面造型 &Y", "idShapeY" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' Last item runs idShapeShowAll, which turns on every "S_" layer at once.
        idMenuItem = idMenu.AddMenuItem((idMenu.Count + 1), "顯示全部", "idShapeShowAll" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
    End Sub
    ''' <summary>
    ''' Creates the "建立外形" toolbar in the first menu group: thirty numbered sublayer buttons in
    ''' groups separated by separators, followed by name-editing, labelling, view-switching and
    ''' boundary buttons.
    ''' </summary>
    Private Sub idToolBarShape()
        On Error Resume Next
        Dim idToolBars As AcadToolbars
        Dim idToolBar As AcadToolbar
        Dim idToolBarItem As AcadToolbarItem

        idToolBars = ThisDrawing.Application.MenuGroups.Item(0).Toolbars
        idToolBar = idToolBars.Add("建立外形")

        ' Button N runs idShapeNN, which creates sublayer N of the current category; the tooltip
        ' and help text are the same string.
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "建立外形名稱 01", "建立外形名稱 01", "idShape01" & vbCr)
        ' Both the small and large images use the same file; the ".\" path is resolved against the
        ' process's current directory, not against this assembly's location.
        idToolBarItem.SetBitmaps(".\idIcons\idZA01.bmp", ".\idIcons\idZA01.bmp")
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "建立外形名稱 02", "建立外形名稱 02", "idShape02" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idZA02.bmp", ".\idIcons\idZA02.bmp")
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "建立外形名稱 03", "建立外形名稱 03", "idShape03" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idZA03.bmp", ".\idIcons\idZA03.bmp")
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "建立外形名稱 04", "建立外形名稱 04", "idShape04" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idZA04.bmp", ".\idIcons\idZA04.bmp")
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "建立外形名稱 05", "建立外形名稱 05", "idShape05" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idZA05.bmp", ".\idIcons\idZA05.bmp")
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "建立外形名稱 06", "建立外形名稱 06", "idShape06" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idZA06.bmp", ".\idIcons\idZA06.bmp")
        idToolBarItem = idToolBar.AddSeparator(idToolBar.Count + 1)
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "建立外形名稱 07", "建立外形名稱 07", "idShape07" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idZA07.bmp", ".\idIcons\idZA07.bmp")
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "建立外形名稱 08", "建立外形名稱 08", "idShape08" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idZA08.bmp", ".\idIcons\idZA08.bmp")
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "建立外形名稱 09", "建立外形名稱 09", "idShape09" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idZA09.bmp", ".\idIcons\idZA09.bmp")
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "建立外形名稱 10", "建立外形名稱 10", "idShape10" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idZA10.bmp", ".\idIcons\idZA10.bmp")
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "建立外形名稱 11", "建立外形名稱 11", "idShape11" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idZA11.bmp", ".\idIcons\idZA11.bmp")
        idToolBarItem = idToolBar.AddSeparator(idToolBar.Count + 1)
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "建立外形名稱 12", "建立外形名稱 12", "idShape12" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idZA12.bmp", ".\idIcons\idZA12.bmp")
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "建立外形名稱 13", "建立外形名稱 13", "idShape13" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idZA13.bmp", ".\idIcons\idZA13.bmp")
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "建立外形名稱 14", "建立外形名稱 14", "idShape14" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idZA14.bmp", ".\idIcons\idZA14.bmp")
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "建立外形名稱 15", "建立外形名稱 15", "idShape15" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idZA15.bmp", ".\idIcons\idZA15.bmp")
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "建立外形名稱 16", "建立外形名稱 16", "idShape16" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idZA16.bmp", ".\idIcons\idZA16.bmp")
        idToolBarItem = idToolBar.AddSeparator(idToolBar.Count + 1)
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "建立外形名稱 17", "建立外形名稱 17", "idShape17" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idZA17.bmp", ".\idIcons\idZA17.bmp")
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "建立外形名稱 18", "建立外形名稱 18", "idShape18" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idZA18.bmp", ".\idIcons\idZA18.bmp")
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "建立外形名稱 19", "建立外形名稱 19", "idShape19" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idZA19.bmp", ".\idIcons\idZA19.bmp")
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "建立外形名稱 20", "建立外形名稱 20", "idShape20" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idZA20.bmp", ".\idIcons\idZA20.bmp")
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "建立外形名稱 21", "建立外形名稱 21", "idShape21" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idZA21.bmp", ".\idIcons\idZA21.bmp")
        idToolBarItem = idToolBar.AddSeparator(idToolBar.Count + 1)
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "建立外形名稱 22", "建立外形名稱 22", "idShape22" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idZA22.bmp", ".\idIcons\idZA22.bmp")
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "建立外形名稱 23", "建立外形名稱 23", "idShape23" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idZA23.bmp", ".\idIcons\idZA23.bmp")
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "建立外形名稱 24", "建立外形名稱 24", "idShape24" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idZA24.bmp", ".\idIcons\idZA24.bmp")
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "建立外形名稱 25", "建立外形名稱 25", "idShape25" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idZA25.bmp", ".\idIcons\idZA25.bmp")
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "建立外形名稱 26", "建立外形名稱 26", "idShape26" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idZA26.bmp", ".\idIcons\idZA26.bmp")
        idToolBarItem = idToolBar.AddSeparator(idToolBar.Count + 1)
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "建立外形名稱 27", "建立外形名稱 27", "idShape27" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idZA27.bmp", ".\idIcons\idZA27.bmp")
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "建立外形名稱 28", "建立外形名稱 28", "idShape28" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idZA28.bmp", ".\idIcons\idZA28.bmp")
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "建立外形名稱 29", "建立外形名稱 29", "idShape29" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idZA29.bmp", ".\idIcons\idZA29.bmp")
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "建立外形名稱 30", "建立外形名稱 30", "idShape30" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idZA30.bmp", ".\idIcons\idZA30.bmp")
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "編輯【區域名稱】選單", "編輯【區域名稱】選單", "idRegionEditName" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idField.bmp", ".\idIcons\idField.bmp")
        idToolBarItem = idToolBar.AddSeparator(idToolBar.Count + 1)
        ' Opens the modeless dialog from idShapeEditName.
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "編輯【建立外形名稱】選單", "編輯【建立外形名稱】選單", "idShapeEditName" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idField.bmp", ".\idIcons\idField.bmp")
        ' Runs idShapeRename, which only opens its dialog when the current layer belongs to the
        ' active category.
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "編輯【建立外形名稱】", "編輯【建立外形名稱】", "idShapeRename" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idCountRename.bmp", ".\idIcons\idCountRename.bmp")
        idToolBarItem = idToolBar.AddSeparator(idToolBar.Count + 1)
        ' Runs idShapeNameTxt, which places field-based labels next to picked objects.
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "標示【建立外形名稱】", "標示【建立外形名稱】", "idShapeNameTxt" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idCountData.bmp", ".\idIcons\idCountData.bmp")
        idToolBarItem = idToolBar.AddSeparator(idToolBar.Count + 1)
        ' View buttons: ceiling setup (idShapeDrawB), plan setup (idShapeDrawA), then the region
        ' toggles and show-all, which all depend on idShapeActiveLayer.
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "顯示 天花配置圖", "顯示 天花配置圖", "idShapeDrawB" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idDrawViewB.bmp", ".\idIcons\idDrawViewB.bmp")
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "顯示 平面配置圖", "顯示 平面配置圖", "idShapeDrawA" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idDrawViewA.bmp", ".\idIcons\idDrawViewA.bmp")
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "顯示 空間牆柱區域（顯示與關閉 區域編號）", "顯示 空間牆柱區域（顯示與關閉 區域編號）", "idShapeAreaOn" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idAreaOn.bmp", ".\idIcons\idAreaOn.bmp")
        idToolBarItem = idToolBar.AddSeparator(idToolBar.Count + 1)
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "關閉 空間牆柱區域", "關閉 空間牆柱區域", "idShapeAreaOff" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idAreaOff.bmp", ".\idIcons\idAreaOff.bmp")
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "顯示 全部 建立外形", "顯示 全部 建立外形", "idShapeRefAll" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idAreaRegionOn.bmp", ".\idIcons\idAreaRegionOn.bmp")
        idToolBarItem = idToolBar.AddToolbarButton(idToolBar.Count + 1, "建立外形聚合線", "建立外形聚合線", "idShapePolyline" & vbCr)
        idToolBarItem.SetBitmaps(".\idIcons\idNewPolyline.bmp", ".\idIcons\idNewPolyline.bmp")
        idToolBarItem = idToolBar.AddSeparator(idToolBar.Count + 1)
        ' Looking the toolbar up by name, instead of keeping the reference Add returned, reaches a
        ' toolbar of that name even when Add raised an error that Resume Next skipped.
        idToolBar = idToolBars.Item("建立外形")
        idToolBar.Visible = True
        ' Places the toolbar at fixed screen coordinates each time it is built.
        idToolBar.left = 120
        idToolBar.top = 150
    End Sub
    ''' <summary>
    ''' Hides every layer and leaves only layer 0 on, thawed, white, continuous and current, as a
    ''' blank base for the category commands.
    ''' </summary>
    Public Sub idShapeLayerOff()
        On Error Resume Next
        ' 關閉所有圖層
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim idLayer As AcadLayer
        ' Turns off every layer, the current one included; turning a layer off does not prevent it
        ' from being current, unlike freezing.
        For Each idLayer In ThisDrawing.Layers
            idLayer.LayerOn = False
        Next
        ' Layer 0 exists in every drawing and cannot be deleted, so it is the one layer certain to
        ' be available to stay visible and current.
        idLayer = ThisDrawing.Layers.Item("0")
        idLayer.color = AcColor.acWhite
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
    End Sub
    ''' <summary>
    ''' Applies two rule files to the drawing's layers: first the one named by idShapeName, then
    ''' "Shape_立面造型", and finally shows the active category. It has no error handler of its own, so
    ''' a runtime error returns to the caller's Resume Next and the rest of this routine is skipped.
    ''' </summary>
    Private Sub idShape()
        Dim idLName As String = ""
        Dim idLColor As Integer
        Dim idLLinetype As String = ""
        Dim idLLayerOn As Boolean
        Dim idLayer As Object
        ' The file name comes from idShapeName, e.g. "Shape_門窗樓梯" reads
        ' C:\室內設計中心\我的圖面\建立外形\Shape_門窗樓梯.txt.
        Dim idStr As String = "C:\室內設計中心\我的圖面\建立外形\" & idShapeName & ".txt"

        ' A missing file only shows a message; processing continues with the second file.
        If My.Computer.FileSystem.FileExists(idStr) = True Then
            FileOpen(1, idStr, Microsoft.VisualBasic.OpenMode.Input)
            Dim idLNum As Integer = 0
            ' Each record is four comma-separated values read in order with Input: a layer name
            ' pattern, a color number, a linetype name and a Boolean on flag.
            While Not EOF(1)    '讀完檔案所有文字
                Input(1, idLName)    '名稱
                Input(1, idLColor)    '顏色
                Input(1, idLLinetype)    '線型
                Input(1, idLLayerOn)    '開啟
                idLNum += 1
                ' A record with an empty name, color 0 or empty linetype stops everything: the
                ' file is closed, opened in Notepad for editing and the whole routine exits, so
                ' the second file and idShapeShow are skipped. For example, a record
                ' "S_門窗*,0,CONTINUOUS,True" fails on its color.
                If idLName = "" Or idLColor = 0 Or idLLinetype = "" Then
                    MsgBox(idStr & " 檔案不正確。" & Chr(13) & Chr(10) & "第 " & idLNum & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", idStr)
                    Exit Sub
                End If

                ' The name is a Like pattern, so one record can set many layers: "S_門窗*" matches
                ' "S_門窗", "S_門窗01" and "S_門窗30". Later records override earlier ones for layers
                ' that both match.
                For Each idLayer In ThisDrawing.Layers
                    If idLayer.Name Like idLName Then
                        idLayer.color = idLColor
                        idLayer.Linetype = idLLinetype
                        idLayer.LayerOn = idLLayerOn
                    End If
                Next
            End While
            ' Frees file number 1, which the second file and other routines reuse.
            FileClose(1)
        Else
            MsgBox(idStr & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If
        ' This file is applied after every category file, so its rules win over the category's for
        ' any layer both match; when idShapeY is the caller it is read twice in a row.
        idStr = "C:\室內設計中心\我的圖面\建立外形\Shape_立面造型.txt"

        If My.Computer.FileSystem.FileExists(idStr) = True Then
            FileOpen(1, idStr, Microsoft.VisualBasic.OpenMode.Input)
            Dim idLNum As Integer = 0
            While Not EOF(1)    '讀完檔案所有文字
                Input(1, idLName)    '名稱
                Input(1, idLColor)    '顏色
                Input(1, idLLinetype)    '線型
                Input(1, idLLayerOn)    '開啟
                idLNum += 1
                If idLName = "" Or idLColor = 0 Or idLLinetype = "" Then
                    MsgBox(idStr & " 檔案不正確。" & Chr(13) & Chr(10) & "第 " & idLNum & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", idStr)
                    Exit Sub
                End If

                For Each idLayer In ThisDrawing.Layers
                    If idLayer.Name Like idLName Then
                        idLayer.color = idLColor
                        idLayer.Linetype = idLLinetype
                        idLayer.LayerOn = idLLayerOn
                    End If
                Next
            End While
            FileClose(1)
        Else
            MsgBox(idStr & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If
        ' Runs last so the parent category layer and its sublayers are on even if a rule file
        ' turned them off.
        idShapeShow()
    End Sub
    ''' <summary>
    ''' Turns on the active category's parent layer and every layer whose name begins with it.
    ''' </summary>
    Public Sub idShapeShow()
        On Error Resume Next
        ' Without this guard the pattern would be "*" alone, which matches and turns on every
        ' layer.
        If idShapeActiveLayer = "" Then Exit Sub
        Dim idLayer As AcadLayer
        For Each idLayer In ThisDrawing.Layers
            ' For idShapeActiveLayer "S_燈具" the pattern is "S_燈具*", matching "S_燈具" and sublayers
            ' such as "S_燈具07".
            If idLayer.Name Like idShapeActiveLayer & "*" Then
                idLayer.LayerOn = True
            End If
        Next
    End Sub
    ''' <summary>
    ''' Category command for "S_牆柱": hides everything, makes the parent layer current and applies
    ''' only its own rule file, with no base layout file.
    ''' </summary>
    Public Sub idShapeA()
        On Error Resume Next
        idShapeLayerOff()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add("S_牆柱")
        idLayer.color = AcColor.acWhite
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        ' Taken from the active layer so the stored name is exactly the parent layer just made
        ' current.
        idShapeActiveLayer = ThisDrawing.ActiveLayer.Name
        idShapeName = "Shape_空間牆柱"
        idShape()
    End Sub
    ''' <summary>
    ''' Category command for "S_門窗": like idShapeA, but applies the plan base file before its own
    ''' file.
    ''' </summary>
    Public Sub idShapeB()
        On Error Resume Next
        idShapeLayerOff()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add("S_門窗")
        idLayer.color = AcColor.acWhite
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        idShapeActiveLayer = ThisDrawing.ActiveLayer.Name
        ' Base file first, category file second, so category rules override base rules for layers
        ' both match.
        idShapeBaseA()
        idShapeName = "Shape_門窗樓梯"
        idShape()
    End Sub
    Public Sub idShapeC()
        On Error Resume Next
        idShapeLayerOff()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add("S_固定")
        idLayer.color = AcColor.acWhite
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        idShapeActiveLayer = ThisDrawing.ActiveLayer.Name
        idShapeBaseA()
        idShapeName = "Shape_固定造型"
        idShape()
    End Sub
    ''' <summary>
    ''' Category command for "S_天花": applies the ceiling base file rather than the plan base before
    ''' its own file.
    ''' </summary>
    Public Sub idShapeD()
        On Error Resume Next
        idShapeLayerOff()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add("S_天花")
        idLayer.color = AcColor.acWhite
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        idShapeActiveLayer = ThisDrawing.ActiveLayer.Name
        idShapeBaseB()
        idShapeName = "Shape_天花造型"
        idShape()
    End Sub
    ''' <summary>
    ''' Category command for "S_燈具": also builds on the ceiling base file.
    ''' </summary>
    Public Sub idShapeE()
        On Error Resume Next
        idShapeLayerOff()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add("S_燈具")
        idLayer.color = AcColor.acWhite
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        idShapeActiveLayer = ThisDrawing.ActiveLayer.Name
        idShapeBaseB()
        idShapeName = "Shape_燈具照明"
        idShape()
    End Sub
    Public Sub idShapeF()
        On Error Resume Next
        idShapeLayerOff()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add("S_傢俱")
        idLayer.color = AcColor.acWhite
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        idShapeActiveLayer = ThisDrawing.ActiveLayer.Name
        idShapeBaseA()
        idShapeName = "Shape_傢俱配置"
        idShape()
    End Sub
    Public Sub idShapeG()
        On Error Resume Next
        idShapeLayerOff()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add("S_地坪")
        idLayer.color = AcColor.acWhite
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        idShapeActiveLayer = ThisDrawing.ActiveLayer.Name
        idShapeBaseA()
        idShapeName = "Shape_地坪圖案"
        idShape()
    End Sub
    Public Sub idShapeH()
        On Error Resume Next
        idShapeLayerOff()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add("S_設備")
        idLayer.color = AcColor.acWhite
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        idShapeActiveLayer = ThisDrawing.ActiveLayer.Name
        idShapeBaseA()
        idShapeName = "Shape_設備配置"
        idShape()
    End Sub
    Public Sub idShapeI()
        On Error Resume Next
        idShapeLayerOff()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add("S_景觀")
        idLayer.color = AcColor.acWhite
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        idShapeActiveLayer = ThisDrawing.ActiveLayer.Name
        idShapeBaseA()
        idShapeName = "Shape_景觀設施"
        idShape()
    End Sub
    ''' <summary>
    ''' Category command for "S_造型": like idShapeA, no base file; its own file is the one idShape
    ''' also applies second.
    ''' </summary>
    Public Sub idShapeY()
        On Error Resume Next
        idShapeLayerOff()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add("S_造型")
        idLayer.color = AcColor.acWhite
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        idShapeActiveLayer = ThisDrawing.ActiveLayer.Name
        idShapeName = "Shape_立面造型"
        idShape()
    End Sub
    ''' <summary>
    ''' Applies the plan base file "Shape_基本平面配置". Because idShape ends with idShapeShow, the active
    ''' category layers are already shown when this returns; the caller then sets idShapeName again
    ''' and applies its own file.
    ''' </summary>
    Public Sub idShapeBaseA()
        On Error Resume Next
        idShapeName = "Shape_基本平面配置"
        idShape()
    End Sub
    ''' <summary>
    ''' Same as idShapeBaseA but with the ceiling base file "Shape_基本天花配置".
    ''' </summary>
    Public Sub idShapeBaseB()
        On Error Resume Next
        idShapeName = "Shape_基本天花配置"
        idShape()
    End Sub
    ''' <summary>
    ''' Shows every category layer at once on a blank base, makes a helper layer current, reframes
    ''' the drawing and reports it in a message box.
    ''' </summary>
    Public Sub idShapeShowAll()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        ' 關閉所有圖層
        idShapeLayerOff()
        ' 建【建立外形】輔助格線層。
        Dim idLayer As AcadLayer
        ' Helper layer "S_00" is set to color index 8 and made current, so anything drawn next
        ' goes onto it rather than onto a category layer.
        idLayer = ThisDrawing.Layers.Add("S_00")
        idLayer.color = CType(8, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        ' 開所有【建立外形】顯示。
        For Each idLayer In ThisDrawing.Layers
            ' Turns on all layers starting with "S_" (S_00 included); the next test runs after it,
            ' so layers starting with "S_原有牆柱" end up off even though they also match "S_*".
            If idLayer.Name Like "S_*" Then
                idLayer.LayerOn = True
            End If
            If idLayer.Name Like "S_原有牆柱*" Then    '關閉 原有牆
                idLayer.LayerOn = False
            End If
        Next
        ' 顯示目視調整
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        ' Scale 0.9 relative after extents leaves a margin around the drawing.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.9, AcZoomScaleType.acZoomScaledRelative)
        '重新產生圖面
        ThisDrawing.Regen(AcRegenType.acActiveViewport)
        MsgBox("顯示圖面所有【建立外形】。", MsgBoxStyle.Information, "draleLia室內設計師")
    End Sub
    ''' <summary>
    ''' Sublayer command 01: shows the active category, creates the parent name plus "01" with color
    ''' index 10, makes it current and opens the naming dialog. Commands 02 to 30 follow the same
    ''' steps with their own suffix and color index.
    ''' </summary>
    Public Sub idShape01()
        On Error Resume Next
        idShapeShow()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add(idShapeActiveLayer & "01")
        idLayer.color = CType(10, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        ' Show opens the dialog modelessly, so this routine returns at once while the dialog stays
        ' open with the new sublayer current.
        Dim idDialog As idShapeLayerNameDia = New idShapeLayerNameDia()
        idDialog.Show()
    End Sub
    Public Sub idShape02()
        On Error Resume Next
        idShapeShow()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add(idShapeActiveLayer & "02")
        idLayer.color = CType(20, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idDialog As idShapeLayerNameDia = New idShapeLayerNameDia()
        idDialog.Show()
    End Sub
    Public Sub idShape03()
        On Error Resume Next
        idShapeShow()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add(idShapeActiveLayer & "03")
        idLayer.color = CType(30, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idDialog As idShapeLayerNameDia = New idShapeLayerNameDia()
        idDialog.Show()
    End Sub
    Public Sub idShape04()
        On Error Resume Next
        idShapeShow()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add(idShapeActiveLayer & "04")
        idLayer.color = CType(40, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idDialog As idShapeLayerNameDia = New idShapeLayerNameDia()
        idDialog.Show()
    End Sub
    Public Sub idShape05()
        On Error Resume Next
        idShapeShow()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add(idShapeActiveLayer & "05")
        idLayer.color = CType(50, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idDialog As idShapeLayerNameDia = New idShapeLayerNameDia()
        idDialog.Show()
    End Sub
    Public Sub idShape06()
        On Error Resume Next
        idShapeShow()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add(idShapeActiveLayer & "06")
        idLayer.color = CType(60, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idDialog As idShapeLayerNameDia = New idShapeLayerNameDia()
        idDialog.Show()
    End Sub
    Public Sub idShape07()
        On Error Resume Next
        idShapeShow()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add(idShapeActiveLayer & "07")
        idLayer.color = CType(70, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idDialog As idShapeLayerNameDia = New idShapeLayerNameDia()
        idDialog.Show()
    End Sub
    Public Sub idShape08()
        On Error Resume Next
        idShapeShow()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add(idShapeActiveLayer & "08")
        ' From sublayer 08 on, the color index no longer follows the suffix ×10 pattern: 08 uses
        ' 90.
        idLayer.color = CType(90, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idDialog As idShapeLayerNameDia = New idShapeLayerNameDia()
        idDialog.Show()
    End Sub
    Public Sub idShape09()
        On Error Resume Next
        idShapeShow()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add(idShapeActiveLayer & "09")
        ' Sublayer 09 uses index 66 and sublayer 10 uses 86.
        idLayer.color = CType(66, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idDialog As idShapeLayerNameDia = New idShapeLayerNameDia()
        idDialog.Show()
    End Sub
    Public Sub idShape10()
        On Error Resume Next
        idShapeShow()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add(idShapeActiveLayer & "10")
        idLayer.color = CType(86, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idDialog As idShapeLayerNameDia = New idShapeLayerNameDia()
        idDialog.Show()
    End Sub
    Public Sub idShape11()
        On Error Resume Next
        idShapeShow()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add(idShapeActiveLayer & "11")
        ' Sublayers 11 to 24 return to suffix ×10: 11 uses 110 up to 24 using 240.
        idLayer.color = CType(110, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idDialog As idShapeLayerNameDia = New idShapeLayerNameDia()
        idDialog.Show()
    End Sub
    Public Sub idShape12()
        On Error Resume Next
        idShapeShow()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add(idShapeActiveLayer & "12")
        idLayer.color = CType(120, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idDialog As idShapeLayerNameDia = New idShapeLayerNameDia()
        idDialog.Show()
    End Sub
    Public Sub idShape13()
        On Error Resume Next
        idShapeShow()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add(idShapeActiveLayer & "13")
        idLayer.color = CType(130, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idDialog As idShapeLayerNameDia = New idShapeLayerNameDia()
        idDialog.Show()
    End Sub
    Public Sub idShape14()
        On Error Resume Next
        idShapeShow()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add(idShapeActiveLayer & "14")
        idLayer.color = CType(140, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idDialog As idShapeLayerNameDia = New idShapeLayerNameDia()
        idDialog.Show()
    End Sub
    Public Sub idShape15()
        On Error Resume Next
        idShapeShow()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add(idShapeActiveLayer & "15")
        idLayer.color = CType(150, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idDialog As idShapeLayerNameDia = New idShapeLayerNameDia()
        idDialog.Show()
    End Sub
    Public Sub idShape16()
        On Error Resume Next
        idShapeShow()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add(idShapeActiveLayer & "16")
        idLayer.color = CType(160, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idDialog As idShapeLayerNameDia = New idShapeLayerNameDia()
        idDialog.Show()
    End Sub
    Public Sub idShape17()
        On Error Resume Next
        idShapeShow()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add(idShapeActiveLayer & "17")
        idLayer.color = CType(170, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idDialog As idShapeLayerNameDia = New idShapeLayerNameDia()
        idDialog.Show()
    End Sub
    Public Sub idShape18()
        On Error Resume Next
        idShapeShow()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add(idShapeActiveLayer & "18")
        idLayer.color = CType(180, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idDialog As idShapeLayerNameDia = New idShapeLayerNameDia()
        idDialog.Show()
    End Sub
    Public Sub idShape19()
        On Error Resume Next
        idShapeShow()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add(idShapeActiveLayer & "19")
        idLayer.color = CType(190, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idDialog As idShapeLayerNameDia = New idShapeLayerNameDia()
        idDialog.Show()
    End Sub
    Public Sub idShape20()
        On Error Resume Next
        idShapeShow()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add(idShapeActiveLayer & "20")
        idLayer.color = CType(200, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idDialog As idShapeLayerNameDia = New idShapeLayerNameDia()
        idDialog.Show()
    End Sub
    Public Sub idShape21()
        On Error Resume Next
        idShapeShow()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add(idShapeActiveLayer & "21")
        idLayer.color = CType(210, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idDialog As idShapeLayerNameDia = New idShapeLayerNameDia()
        idDialog.Show()
    End Sub
    Public Sub idShape22()
        On Error Resume Next
        idShapeShow()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add(idShapeActiveLayer & "22")
        idLayer.color = CType(220, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idDialog As idShapeLayerNameDia = New idShapeLayerNameDia()
        idDialog.Show()
    End Sub
    Public Sub idShape23()
        On Error Resume Next
        idShapeShow()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add(idShapeActiveLayer & "23")
        idLayer.color = CType(230, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idDialog As idShapeLayerNameDia = New idShapeLayerNameDia()
        idDialog.Show()
    End Sub
    Public Sub idShape24()
        On Error Resume Next
        idShapeShow()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add(idShapeActiveLayer & "24")
        idLayer.color = CType(240, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idDialog As idShapeLayerNameDia = New idShapeLayerNameDia()
        idDialog.Show()
    End Sub
    Public Sub idShape25()
        On Error Resume Next
        idShapeShow()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add(idShapeActiveLayer & "25")
        ' Sublayers 25 to 30 use indices 14, 34, 54, 74, 194 and 214 respectively.
        idLayer.color = CType(14, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idDialog As idShapeLayerNameDia = New idShapeLayerNameDia()
        idDialog.Show()
    End Sub
    Public Sub idShape26()
        On Error Resume Next
        idShapeShow()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add(idShapeActiveLayer & "26")
        idLayer.color = CType(34, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idDialog As idShapeLayerNameDia = New idShapeLayerNameDia()
        idDialog.Show()
    End Sub
    Public Sub idShape27()
        On Error Resume Next
        idShapeShow()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add(idShapeActiveLayer & "27")
        idLayer.color = CType(54, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idDialog As idShapeLayerNameDia = New idShapeLayerNameDia()
        idDialog.Show()
    End Sub
    Public Sub idShape28()
        On Error Resume Next
        idShapeShow()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add(idShapeActiveLayer & "28")
        idLayer.color = CType(74, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idDialog As idShapeLayerNameDia = New idShapeLayerNameDia()
        idDialog.Show()
    End Sub
    Public Sub idShape29()
        On Error Resume Next
        idShapeShow()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add(idShapeActiveLayer & "29")
        idLayer.color = CType(194, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idDialog As idShapeLayerNameDia = New idShapeLayerNameDia()
        idDialog.Show()
    End Sub
    Public Sub idShape30()
        On Error Resume Next
        idShapeShow()
        Dim idLayer As AcadLayer
        '建立新圖層
        idLayer = ThisDrawing.Layers.Add(idShapeActiveLayer & "30")
        idLayer.color = CType(214, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idDialog As idShapeLayerNameDia = New idShapeLayerNameDia()
        idDialog.Show()
    End Sub
    ''' <summary>
    ''' Opens the name-editing dialog modelessly; it has no category check, unlike idShapeRename.
    ''' </summary>
    Public Sub idShapeEditName()
        On Error Resume Next
        Dim idDialog As idShapeNameEditDia = New idShapeNameEditDia()
        idDialog.Show()
    End Sub
    ''' <summary>
    ''' Opens the rename dialog only when the current layer belongs to the active category.
    ''' </summary>
    Public Sub idShapeRename()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        '檢查建立外形名稱
        Dim idLayerName As Object = ThisDrawing.ActiveLayer.Name
        ' Compares the first four characters of the current layer name with the parent name; the
        ' parent names are all four characters, so "S_地坪12" gives "S_地坪" and passes while the
        ' parent is "S_地坪", and "0" gives "0" and fails.
        Dim idStr As Object = Left(idLayerName, 4)
        If idStr <> idShapeActiveLayer Then
            MsgBox("目前圖面無法編輯【建立外形名稱】！" & vbCrLf & " " & vbCrLf & "請選擇【建立外形】項目。", _
                    MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If

        Dim idDialog As idShapeLayerRenameDia = New idShapeLayerRenameDia()
        idDialog.Show()
    End Sub
    ''' <summary>
    ''' Repeatedly lets the user pick an object and a point, placing a text field that shows the
    ''' object's layer (plus its block name for block references) on that object's layer.
    ''' </summary>
    Public Sub idShapeNameTxt()
        On Error Resume Next
        ' 標示 區域名稱 指令 (100614 建立外形)
        Err.Clear()
        ' The file holds two numbers, text height then line spacing. If opening fails, Err.Number
        ' is non-zero and the defaults 18 and 8 are used; Err.Clear just before ensures an earlier
        ' error does not trigger the defaults.
        FileOpen(1, "C:\室內設計中心\估算名稱\物件字型.txt", Microsoft.VisualBasic.OpenMode.Input)
        Dim idH As Integer
        Dim idV As Integer
        If Err.Number <> 0 Then
            idH = 18
            idV = 8
        Else
            Input(1, idH)
            Input(1, idV)
        End If
        ' Runs in both branches; when the open failed, the close error is skipped by Resume Next.
        FileClose(1)
        ' Only the Exit Do in the Cancel branch ends this loop; each pass handles one picked
        ' object.
        Do While True
            Dim entity As AcadEntity = Nothing
            Dim idLocation2 As Object = Nothing
            Dim idLayer As AcadLayer
            Dim idLayerName As String
            Dim strId As String
            Dim strText As String
            Dim idObject As Object
            Dim newText As AcadText
            ' The prompt shows the height and spacing in use, so the user can see whether the file
            ' or the defaults apply.
            ThisDrawing.Utility.GetEntity _
                (entity, idLocation2, vbCrLf & "文字高度：" & idH & " 文字行距：" & idV & vbCrLf & "選取要標示的物件：")

            ' An empty object name is treated as no selection; the user is then asked, and only a
            ' Cancel answer leaves the loop, any other answer prompts for a pick again.
            If entity.ObjectName = "" Then
                If MsgBox("請選取要標示【建立外形名稱】的圖元？", _
                    MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.OkCancel, "draleLia室內設計師") = MsgBoxResult.Cancel Then Exit Do

            Else
                ' Block references get two labels, layer and block name; every other entity gets
                ' only the layer label.
                If entity.ObjectName = "AcDbBlockReference" Then
                    strId = entity.ObjectID
                    ' AutoCAD field code that displays the Layer property of the object with this
                    ' ObjectID and updates when that object's layer changes; the ID is converted
                    ' to text for the expression.
                    strText = "%<\AcObjProp Object(%<\_ObjId " & strId & ">%).Layer>%"
                    ' Same form of field, using EffectiveName, which gives the block definition's
                    ' name even for dynamic block references.
                    Dim strText2 As String = "%<\AcObjProp Object(%<\_ObjId " & strId & ">%).EffectiveName>%"
                    idLayerName = entity.Layer
                    ' Makes the picked object's own layer current so the new labels are created on
                    ' it and are hidden or shown together with that object.
                    idLayer = ThisDrawing.Layers.Add(idLayerName)
                    ThisDrawing.ActiveLayer = idLayer
                    idObject = ThisDrawing.Utility.GetPoint _
                        (, vbCrLf & "標示 建立外形名稱【" & idLayerName & "】" & vbCrLf & "指定 建立外形名稱標示位置：")

                    ' Places the layer label at the picked point with height idH.
                    newText = ThisDrawing.ModelSpace.AddText _
                            (strText, idObject, idH)
                    ' Moves the insertion point down by height plus spacing plus 4 before the
                    ' second label: with the defaults, 18 + 8 + 4 = 30, so a point at Y 500 puts
                    ' the block name at Y 470.
                    idObject(1) = (idObject(1) - idH - idV - 4)
                    newText = ThisDrawing.ModelSpace.AddText(strText2, idObject, idH)
                Else
                    strId = entity.ObjectID
                    strText = "%<\AcObjProp Object(%<\_ObjId " & strId & ">%).Layer>%"
                    idLayerName = entity.Layer
                    idLayer = ThisDrawing.Layers.Add(idLayerName)
                    ThisDrawing.ActiveLayer = idLayer
                    idObject = ThisDrawing.Utility.GetPoint _
                        (, vbCrLf & "標示 建立外形名稱【" & idLayerName & "】" & vbCrLf & "指定 建立外形名稱標示位置：")
                    newText = ThisDrawing.ModelSpace.AddText(strText, idObject, idH)
                End If
                ' Clears the references so the next pass starts without the previous object and
                ' text.
                idLayer = Nothing
                entity = Nothing
                newText = Nothing
            End If
        Loop
    End Sub
    ''' <summary>
    ''' Plan view setup: hides all layers, applies the plan rule file and then the elevation-detail
    ''' rule file, re-shows and re-activates the category, and resets both toggles.
    ''' </summary>
    Public Sub idShapeDrawA()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim idLayer As AcadLayer

        ' 關閉所有圖層
        For Each idLayer In ThisDrawing.Layers
            idLayer.LayerOn = False
        Next
        ' "0" 層
        idLayer = ThisDrawing.Layers.Item("0")
        idLayer.color = AcColor.acWhite
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idStr As String = ""
        Dim idLIntColor As Integer     ' 層顏色
        Dim idStr2 As String = ""      ' 線型
        Dim idLBoolOn As Boolean        ' 層開關
        ' Plan rule file, same four-value record format and Like matching as the files read by
        ' idShape.
        Dim idStr3 As String = "C:\室內設計中心\我的圖面\繪圖圖面\A_平面配置圖.txt"

        If My.Computer.FileSystem.FileExists(idStr3) = True Then
            '＊不知何故下面只執行最後一行，修改為逐行執行
            '   100614 建立外形
            FileOpen(1, idStr3, Microsoft.VisualBasic.OpenMode.Input)
            Dim idLNum As Integer = 0
            While Not EOF(1)    '讀完檔案所有文字
                ' Cleared before each record so the check below reacts only to errors raised while
                ' reading this record, such as a malformed value under Resume Next.
                Err.Clear()
                Input(1, idStr)    '名稱
                Input(1, idLIntColor)    '顏色
                Input(1, idStr2)    '線型
                Input(1, idLBoolOn)    '開啟
                idLNum += 1
                ' Unlike idShape, a read error also counts as a bad record; as there, the file is
                ' opened in Notepad and the rest of the routine, including the final layer
                ' activation, is skipped.
                If Err.Number <> 0 Or idStr = "" Or idLIntColor = 0 Or idStr2 = "" Then
                    MsgBox(idStr3 & " 檔案不正確。" & Chr(13) & Chr(10) & "第 " & idLNum & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", idStr3)
                    Exit Sub
                End If

                For Each idLayer In ThisDrawing.Layers
                    If idLayer.Name Like idStr Then
                        idLayer.color = idLIntColor
                        idLayer.Linetype = idStr2
                        idLayer.LayerOn = idLBoolOn
                    End If
                Next
            End While
            FileClose(1)
        Else
            MsgBox(idStr3 & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

        ' Elevation-detail rules are applied second, so they override plan rules for layers both
        ' match.
        idStr3 = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"

        If My.Computer.FileSystem.FileExists(idStr3) = True Then
            '＊不知何故下面只執行最後一行，修改為逐行執行
            '   100614 建立外形
            FileOpen(1, idStr3, Microsoft.VisualBasic.OpenMode.Input)
            Dim idLNum As Integer = 0
            While Not EOF(1)    '讀完檔案所有文字
                Err.Clear()
                Input(1, idStr)    '名稱
                Input(1, idLIntColor)    '顏色
                Input(1, idStr2)    '線型
                Input(1, idLBoolOn)    '開啟
                idLNum += 1
                If Err.Number <> 0 Or idStr = "" Or idLIntColor = 0 Or idStr2 = "" Then
                    MsgBox(idStr3 & " 檔案不正確。" & Chr(13) & Chr(10) & "第 " & idLNum & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", idStr3)
                    Exit Sub
                End If

                For Each idLayer In ThisDrawing.Layers
                    If idLayer.Name Like idStr Then
                        idLayer.color = idLIntColor
                        idLayer.Linetype = idStr2
                        idLayer.LayerOn = idLBoolOn
                    End If
                Next
            End While
            FileClose(1)
        Else
            MsgBox(idStr3 & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If
        ' After the rule files, the active category's layers are turned back on, and the parent is
        ' thawed, made current and switched on, since a rule file may have turned it off.
        idShapeShow()
        ThisDrawing.Layers.Item(idShapeActiveLayer).Freeze = False
        ThisDrawing.ActiveLayer = ThisDrawing.Layers.Item(idShapeActiveLayer)
        ThisDrawing.ActiveLayer.LayerOn = True
        ' Both toggles are reset so the next idShapeRegionNoOff call hides region-number layers
        ' and the next idShapeDrawB call starts from the first toggle state.
        idShapeAreaNoOff = False
        idShapeDrawBRef = False
        ThisDrawing.Regen(AcRegenType.acActiveViewport)
    End Sub
    ''' <summary>
    ''' Ceiling view setup: same steps as idShapeDrawA using the ceiling rule file first, then
    ''' either skips or runs the reference routines depending on the toggle.
    ''' </summary>
    Public Sub idShapeDrawB()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim idLayer As AcadLayer

        ' 關閉所有圖層
        For Each idLayer In ThisDrawing.Layers
            idLayer.LayerOn = False
        Next
        ' "0" 層
        idLayer = ThisDrawing.Layers.Item("0")
        idLayer.color = AcColor.acWhite
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idStr As String = ""
        Dim idLIntColor As Integer     ' 層顏色
        Dim idStr2 As String = ""      ' 線型
        Dim idLBoolOn As Boolean        ' 層開關
        Dim idStr3 As String = "C:\室內設計中心\我的圖面\繪圖圖面\B_天花配置圖.txt"

        If My.Computer.FileSystem.FileExists(idStr3) = True Then
            '＊不知何故下面只執行最後一行，修改為逐行執行
            '   100614 建立外形
            FileOpen(1, idStr3, Microsoft.VisualBasic.OpenMode.Input)
            Dim idLNum As Integer = 0
            While Not EOF(1)    '讀完檔案所有文字
                Err.Clear()
                Input(1, idStr)    '名稱
                Input(1, idLIntColor)    '顏色
                Input(1, idStr2)    '線型
                Input(1, idLBoolOn)    '開啟
                idLNum += 1
                If Err.Number <> 0 Or idStr = "" Or idLIntColor = 0 Or idStr2 = "" Then
                    MsgBox(idStr3 & " 檔案不正確。" & Chr(13) & Chr(10) & "第 " & idLNum & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", idStr3)
                    Exit Sub
                End If

                For Each idLayer In ThisDrawing.Layers
                    If idLayer.Name Like idStr Then
                        idLayer.color = idLIntColor
                        idLayer.Linetype = idStr2
                        idLayer.LayerOn = idLBoolOn
                    End If
                Next
            End While
            FileClose(1)
        Else
            MsgBox(idStr3 & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If
        idStr3 = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"

        If My.Computer.FileSystem.FileExists(idStr3) = True Then
            '   100614 建立外形
            FileOpen(1, idStr3, Microsoft.VisualBasic.OpenMode.Input)
            Dim idLNum As Integer = 0
            While Not EOF(1)    '讀完檔案所有文字
                Err.Clear()
                Input(1, idStr)    '名稱
                Input(1, idLIntColor)    '顏色
                Input(1, idStr2)    '線型
                Input(1, idLBoolOn)    '開啟
                idLNum += 1
                If Err.Number <> 0 Or idStr = "" Or idLIntColor = 0 Or idStr2 = "" Then
                    MsgBox(idStr3 & " 檔案不正確。" & Chr(13) & Chr(10) & "第 " & idLNum & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", idStr3)
                    Exit Sub
                End If

                For Each idLayer In ThisDrawing.Layers
                    If idLayer.Name Like idStr Then
                        idLayer.color = idLIntColor
                        idLayer.Linetype = idStr2
                        idLayer.LayerOn = idLBoolOn
                    End If
                Next
            End While
            FileClose(1)
        Else
            MsgBox(idStr3 & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If
        idShapeShow()
        ' Flips the flag on each call: after a reset to False, the first call sets it to True and
        ' skips the reference routines, and the next call sets it back to False and runs them.
        If idShapeDrawBRef = False Then    ' 100612
            idShapeDrawBRef = True
        Else
            idShapeDrawBRef = False
        End If
        If idShapeDrawBRef = False Then
            ' These six calls run only when the flag has just been flipped back to False, in the
            ' order listed.
            idDrawRefQ()
            idDrawRefDoor()
            idDrawRefAB()
            idDrawRefEB()
            idDrawRefFB()
            idDrawRefGB()
        End If
        ' Unlike idShapeDrawA, idShapeDrawBRef is not reset here because the toggle above owns it.
        ThisDrawing.Layers.Item(idShapeActiveLayer).Freeze = False
        ThisDrawing.ActiveLayer = ThisDrawing.Layers.Item(idShapeActiveLayer)
        ThisDrawing.ActiveLayer.LayerOn = True
        idShapeAreaNoOff = False
        ThisDrawing.Regen(AcRegenType.acActiveViewport)
    End Sub
    ''' <summary>
    ''' Rebuilds the active category's full view by rerunning its category command, then toggles the
    ''' region-number layers. Any other parent name, including empty, falls back to the plan setup.
    ''' </summary>
    Public Sub idShapeAreaOn()
        On Error Resume Next

        ' Each category command hides all layers itself as well, so this call only matters for the
        ' Case Else path.
        idShapeLayerOff()

        Select Case idShapeActiveLayer
            Case "S_牆柱"
                idShapeA()
            Case "S_門窗"
                idShapeB()
            Case "S_固定"
                idShapeC()
            Case "S_天花"
                idShapeD()
            Case "S_燈具"
                idShapeE()
            Case "S_傢俱"
                idShapeF()
            Case "S_地坪"
                idShapeG()
            Case "S_設備"
                idShapeH()
            Case "S_景觀"
                idShapeI()
            Case "S_造型"
                idShapeY()
            Case Else
                idShapeDrawA()
        End Select
        ' Because the view commands leave idShapeAreaNoOff False, the first press after them hides
        ' region numbers and the next press shows them.
        idShapeRegionNoOff()
        idShapeDrawBRef = False
    End Sub
    ''' <summary>
    ''' Turns region-number layers off or on depending on idShapeAreaNoOff, then flips the flag;
    ''' each matching layer is also set to color index 9 and continuous.
    ''' </summary>
    Public Sub idShapeRegionNoOff()
        On Error Resume Next
        Dim idLayer As AcadLayer
        If idShapeAreaNoOff = False Then
            For Each idLayer In ThisDrawing.Layers
                ' Leading "*" matches any prefix, so a layer named, for example, "S_牆柱0_區域編號" or
                ' "XA_區域編號" is included.
                If idLayer.Name Like "*0_區域編號" Then
                    idLayer.color = CType(9, AcColor)
                    idLayer.Linetype = "CONTINUOUS"
                    idLayer.LayerOn = False
                End If
                If idLayer.Name Like "*A_區域編號" Then
                    idLayer.color = CType(9, AcColor)
                    idLayer.Linetype = "CONTINUOUS"
                    idLayer.LayerOn = False
                End If
            Next
            idShapeAreaNoOff = True
        Else
            For Each idLayer In ThisDrawing.Layers
                If idLayer.Name Like "*0_區域編號" Then
                    idLayer.color = CType(9, AcColor)
                    idLayer.Linetype = "CONTINUOUS"
                    idLayer.LayerOn = True
                End If
                If idLayer.Name Like "*A_區域編號" Then
                    idLayer.color = CType(9, AcColor)
                    idLayer.Linetype = "CONTINUOUS"
                    idLayer.LayerOn = True
                End If
            Next
            idShapeAreaNoOff = False
        End If
        ' Any use of this toggle also resets the ceiling-reference toggle.
        idShapeDrawBRef = False    ' 100612
    End Sub
    ''' <summary>
    ''' Shows the active category with only its own rule file, without a base layout file; for
    ''' "S_牆柱" only its own layers are shown. An unknown or empty parent name leaves just layer 0
    ''' on.
    ''' </summary>
    Public Sub idShapeAreaOff()
        On Error Resume Next
        idShapeLayerOff()

        Select Case idShapeActiveLayer
            Case "S_牆柱"
                idShapeShow()
            Case "S_門窗"
                idShapeName = "Shape_門窗樓梯"
                ' idShape still applies the elevation-detail file "Shape_立面造型" after this one and
                ' then shows the category layers.
                idShape()
            Case "S_固定"
                idShapeName = "Shape_固定造型"
                idShape()
            Case "S_天花"
                idShapeName = "Shape_天花造型"
                idShape()
            Case "S_燈具"
                idShapeName = "Shape_燈具照明"
                idShape()
            Case "S_傢俱"
                idShapeName = "Shape_傢俱配置"
                idShape()
            Case "S_地坪"
                idShapeName = "Shape_地坪圖案"
                idShape()
            Case "S_設備"
                idShapeName = "Shape_設備配置"
                idShape()
            Case "S_景觀"
                idShapeName = "Shape_景觀設施"
                idShape()
            Case "S_造型"
                idShapeName = "Shape_立面造型"
                idShape()
        End Select
        ' Reset so the next idShapeRegionNoOff call hides region-number layers again.
        idShapeAreaNoOff = False
        idShapeDrawBRef = False    ' 100612
    End Sub
    ''' <summary>
    ''' Same layer switching as idShapeShowAll, without the helper layer, zoom or message, so the
    ''' current layer and view stay as they are.
    ''' </summary>
    Public Sub idShapeRefAll()
        On Error Resume Next
        ' 開所有【建立外形】顯示。
        Dim idLayer As AcadLayer
        For Each idLayer In ThisDrawing.Layers
            If idLayer.Name Like "S_*" Then
                idLayer.LayerOn = True
            End If
            If idLayer.Name Like "S_原有牆柱*" Then    '關閉 原有牆
                idLayer.LayerOn = False
            End If
        Next
    End Sub
    ''' <summary>
    ''' Starts the command-line BOUNDARY command so the user can pick inside an area and get its
    ''' outline.
    ''' </summary>
    Public Sub idShapePolyline()
        On Error Resume Next
        ' HPBOUND 1 makes BOUNDARY create polylines instead of regions; the value is passed as a
        ' Short to match the integer type of that system variable.
        ThisDrawing.SetVariable("HPBOUND", CShort(1))
        ' The leading underscore runs the English command name on localized versions; the hyphen
        ' selects the command-line form without a dialog.
        ThisDrawing.SendCommand("_-boundary" & vbCr)
    End Sub
End Module
