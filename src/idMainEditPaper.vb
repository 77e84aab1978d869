' Builds an AutoCAD drawing-sheet editing environment through the COM interop API: three pull-down
' menus and a toolbar whose items run command macros, commands that draw blank A0 to A4 sheet
' rectangles in model space, and commands that open sheet template drawings from a folder named in
' a settings file. idEditPaperSetting is the entry point for the interface. It builds the menus
' once per session, guarded by idEditPaperMenuOK, then puts them back in the menu bar, rebuilds
' the toolbar and resets layer 0. The menu builders share the module fields idMenuGroup, idMenu
' and idMenuItem, and idEditPaperMenu must run first because it fills idMenuGroup. Every drawing
' operation goes through ThisDrawing, which resolves the active document on each access.
Imports System.IO.File
Imports System.Reflection
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput

''' <summary>
''' Menu macros below type names that match public Subs in this module, such as idPaperA0 or
''' idEditPaperVA0, so a Sub name and its macro string must be kept in step.
''' </summary>
Module idMainEditPaper

    ''' <summary>
    ''' idDocument and idDatabase are read once, when the module is first used, and are not updated
    ''' when the user switches drawings. idEditor and ThisDrawing, by contrast, are looked up again
    ''' on every access.
    ''' </summary>
    Private idDocument As Document = Application.DocumentManager.MdiActiveDocument
    Private ReadOnly Property idEditor As Editor
        Get
            Return Application.DocumentManager.MdiActiveDocument.Editor
        End Get
    End Property
    Private idDatabase As Database = HostApplicationServices.WorkingDatabase

    ''' <summary>
    ''' Converts the managed Document into the COM AcadDocument with GetAcadDocument; all menu,
    ''' layer, geometry and save calls in this module go through it.
    ''' </summary>
    Public ReadOnly Property ThisDrawing As AcadDocument
        Get
            Return Application.DocumentManager.MdiActiveDocument.GetAcadDocument()
        End Get
    End Property

    '// *** 變數宣告 ***
    Private idMenuGroup As AcadMenuGroup
    ''' <summary>
    ''' Shared by the three menu builders, which overwrite idMenu and idMenuItem for each menu and
    ''' item, so after setup they hold the last menu and item created. idSubMenu holds the
    ''' sheet-size submenu while idEditPaperDrawMenu fills it.
    ''' </summary>
    Private idMenu As AcadPopupMenu, idSubMenu As AcadPopupMenu, idSubSubMenu As AcadPopupMenu, idMenuItem As AcadPopupMenuItem
    ''' <summary>
    ''' Module-level flag that lasts for the session: once idEditPaperSetting has run the three
    ''' builders, later calls only put the menus back in the menu bar. Each builder ignores its own
    ''' errors, so the flag is set even when a builder stopped adding items partway through.
    ''' </summary>
    Private idEditPaperMenuOK As Boolean
    ''' <summary>
    ''' Assigned as the HelpString of every menu item built in this module, so it is the status-bar
    ''' prompt for each item.
    ''' </summary>
    Private Const idLicenseOrganization As String = "draleLia室內設計師" & "  www.interiorstudio.example"

    '/////////////////////////////////////////////////////////////////////////////////////
    '// 載入繪製圖紙工具列
    '/////////////////////////////////////////////////////////////////////////////////////
    Private Sub idToolBarEditPaper()

        ' With this in effect a failing interop call is skipped and the next statement runs, so
        ' one failing button or icon does not stop the rest of the toolbar from being built.
        On Error Resume Next

        ' This local declaration hides the module field of the same name, so building the toolbar
        ' never changes the group that the menu builders use.
        Dim idMenuGroup As AcadMenuGroup
        Dim idToolbars As AcadToolbars
        Dim idToolbar As AcadToolbar
        Dim idToolbarItem As AcadToolbarItem

        ' Takes the first loaded menu group, the same group idEditPaperMenu uses for the menus.
        idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)
        idToolbars = idMenuGroup.Toolbars
        ' The name must match the one used to fetch the toolbar again at the end of this Sub.
        idToolbar = idToolbars.Add("繪製圖紙")

        ' Chr(3) twice is Ctrl+C, which cancels any running command. The macro then switches to
        ' model space and runs -LAYER: layer 0 current, all layers color 7, W_ layers color 8,
        ' W_圖說 color 7, W_視埠 color 9, all layers on, then make W_圖框 current with color 7 and
        ' CONTINUOUS. The runs of spaces act as Enter for the remaining prompts, so their count
        ' matters. It then sets the current object color to 12 and the linetype to BYLAYER and
        ' starts LINE, and vbCr submits that last word.
        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "圖框_0.70 實線（暗紅）", "圖框_0.70 實線（暗紅）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 12 _-linetype _s _bylayer  _line" & vbCr, Missing.Value)
        ' One bitmap file serves as both the small and the large icon, and both paths are relative
        ' rather than absolute.
        idToolbarItem.SetBitmaps(".\idIcons\idT10.bmp", ".\idIcons\idT10.bmp")
        ' Same as the previous macro except that the object color is 1. The rows that follow
        ' differ only in this number and their icon, so a change to the shared layer part must be
        ' made on every row and on the matching items in idEditPaperDrawMenu.
        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "圖框_0.50 實線（紅色）", "圖框_0.50 實線（紅色）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 1 _-linetype _s _bylayer  _line" & vbCr, Missing.Value)
        idToolbarItem.SetBitmaps(".\idIcons\idT01.bmp", ".\idIcons\idT01.bmp")
        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "圖框_0.50 實線（黃色）", "圖框_0.50 實線（黃色）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 2 _-linetype _s _bylayer  _line" & vbCr, Missing.Value)
        idToolbarItem.SetBitmaps(".\idIcons\idT02.bmp", ".\idIcons\idT02.bmp")
        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "圖框_0.35 實線（綠色）", "圖框_0.35 實線（綠色）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 3 _-linetype _s _bylayer  _line" & vbCr, Missing.Value)
        idToolbarItem.SetBitmaps(".\idIcons\idT03.bmp", ".\idIcons\idT03.bmp")
        ' Color 4 here; the label gives the same pen width, 0.35, as the color 3 button above.
        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "圖框_0.35 實線（青藍）", "圖框_0.35 實線（青藍）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 4 _-linetype _s _bylayer  _line" & vbCr, Missing.Value)
        idToolbarItem.SetBitmaps(".\idIcons\idT04.bmp", ".\idIcons\idT04.bmp")
        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "圖框_0.25 實線（藍色）", "圖框_0.25 實線（藍色）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 5 _-linetype _s _bylayer  _line" & vbCr, Missing.Value)
        idToolbarItem.SetBitmaps(".\idIcons\idT05.bmp", ".\idIcons\idT05.bmp")
        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "圖框_0.25 實線（紫紅）", "圖框_0.25 實線（紫紅）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 6 _-linetype _s _bylayer  _line" & vbCr, Missing.Value)
        idToolbarItem.SetBitmaps(".\idIcons\idT06.bmp", ".\idIcons\idT06.bmp")
        ' Colors 7, 8 and 9 follow, each set as the object color while the layer W_圖框 stays color
        ' 7.
        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "圖框_0.18 實線（白色）", "圖框_0.18 實線（白色）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 7 _-linetype _s _bylayer  _line" & vbCr, Missing.Value)
        idToolbarItem.SetBitmaps(".\idIcons\idT07.bmp", ".\idIcons\idT07.bmp")
        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "圖框_0.10 實線（深灰）", "圖框_0.10 實線（深灰）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 8 _-linetype _s _bylayer  _line" & vbCr, Missing.Value)
        idToolbarItem.SetBitmaps(".\idIcons\idT08.bmp", ".\idIcons\idT08.bmp")
        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "圖框_0.10 實線（淺灰）", "圖框_0.10 實線（淺灰）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 9 _-linetype _s _bylayer  _line" & vbCr, Missing.Value)
        idToolbarItem.SetBitmaps(".\idIcons\idT09.bmp", ".\idIcons\idT09.bmp")
        ' The dashed variants set the current linetype to HIDDEN instead of BYLAYER. The layer
        ' itself stays CONTINUOUS, so only the lines drawn after this are dashed.
        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "圖框_0.35 虛線（綠色）", "圖框_0.35 虛線（綠色）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 3 _-linetype _s HIDDEN  _line" & vbCr, Missing.Value)
        idToolbarItem.SetBitmaps(".\idIcons\idT11.bmp", ".\idIcons\idT11.bmp")
        ' Separators take an index slot too, so idToolbar.Count + 1 keeps appending each later
        ' item at the end.
        idToolbarItem = idToolbar.AddSeparator(idToolbar.Count + 1)
        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "圖框_0.10 虛線（深灰）", "圖框_0.10 虛線（深灰）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 8 _-linetype _s HIDDEN  _line" & vbCr, Missing.Value)
        idToolbarItem.SetBitmaps(".\idIcons\idT14.bmp", ".\idIcons\idT14.bmp")
        ' The 圖案 buttons leave out _line: they end with the layer and object color set and start
        ' no drawing command, so the user chooses what to run next.
        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "圖框_圖案（1. 純黑色）", "圖框_圖案（1. 純黑色）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 7 _-linetype _s _bylayer " & vbCr, Missing.Value)
        idToolbarItem.SetBitmaps(".\idIcons\idT18.bmp", ".\idIcons\idT18.bmp")
        idToolbarItem = idToolbar.AddSeparator(idToolbar.Count + 1)
        ' Colors 250 to 255 are the gray range of the AutoCAD Color Index, and they follow the
        ' gray labels from dark to white in order.
        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "圖框_圖案（2. 暗灰階）", "圖框_圖案（2. 暗灰階）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 250 _-linetype _s _bylayer " & vbCr, Missing.Value)
        idToolbarItem.SetBitmaps(".\idIcons\idT19.bmp", ".\idIcons\idT19.bmp")
        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "圖框_圖案（3. 深灰階）", "圖框_圖案（3. 深灰階）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 251 _-linetype _s _bylayer " & vbCr, Missing.Value)
        idToolbarItem.SetBitmaps(".\idIcons\idT20.bmp", ".\idIcons\idT20.bmp")
        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "圖框_圖案（4. 中灰階）", "圖框_圖案（4. 中灰階）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 252 _-linetype _s _bylayer " & vbCr, Missing.Value)
        idToolbarItem.SetBitmaps(".\idIcons\idT21.bmp", ".\idIcons\idT21.bmp")
        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "圖框_圖案（5. 淺灰階）", "圖框_圖案（5. 淺灰階）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 253 _-linetype _s _bylayer " & vbCr, Missing.Value)
        idToolbarItem.SetBitmaps(".\idIcons\idT22.bmp", ".\idIcons\idT22.bmp")
        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "圖框_圖案（6. 淡灰階）", "圖框_圖案（6. 淡灰階）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 254 _-linetype _s _bylayer " & vbCr, Missing.Value)
        idToolbarItem.SetBitmaps(".\idIcons\idT23.bmp", ".\idIcons\idT23.bmp")
        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "圖框_圖案（7. 純白色）", "圖框_圖案（7. 純白色）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 255 _-linetype _s _bylayer " & vbCr, Missing.Value)
        idToolbarItem.SetBitmaps(".\idIcons\idT24.bmp", ".\idIcons\idT24.bmp")
        ' In this macro the roles of the two layers swap: W_圖框 gets color 9 with W_視埠 left as
        ' before, the layer made current is W_圖說 with color 1, the object color goes back to
        ' BYLAYER, and no drawing command follows.
        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "圖說", "圖說", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖框 _c 9 W_視埠 _on * _m W_圖說 _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer " & vbCr, Missing.Value)
        idToolbarItem.SetBitmaps(".\idIcons\idEP02.bmp", ".\idIcons\idEP02.bmp")
        idToolbarItem = idToolbar.AddSeparator(idToolbar.Count + 1)
        ' Ends with a space instead of vbCr; the space still submits the command name.
        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "定義屬性", "定義屬性", Chr(3) & Chr(3) & "_attdef ", Missing.Value)
        idToolbarItem.SetBitmaps(".\idIcons\idEB01.bmp", ".\idIcons\idEB01.bmp")
        idToolbarItem = idToolbar.AddSeparator(idToolbar.Count + 1)
        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "編輯屬性定義", "編輯屬性定義", Chr(3) & Chr(3) & "_eattedit ", Missing.Value)
        idToolbarItem.SetBitmaps(".\idIcons\idEB05.bmp", ".\idIcons\idEB05.bmp")
        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "圖塊屬性管理員", "圖塊屬性管理員", Chr(3) & Chr(3) & "_battman ", Missing.Value)
        idToolbarItem.SetBitmaps(".\idIcons\idEB06.bmp", ".\idIcons\idEB06.bmp")
        idToolbarItem = idToolbar.AddSeparator(idToolbar.Count + 1)
        ' The backslash pauses the macro for the user's selection. _i then picks the XPLODE option
        ' that makes the pieces inherit the properties of the parent block, and the trailing
        ' spaces finish the remaining prompts.
        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "分解成「繪製圖層」", "分解成「繪製圖層」", Chr(3) & Chr(3) & "_xplode \ _i  ", Missing.Value)
        idToolbarItem.SetBitmaps(".\idIcons\idEB08.bmp", ".\idIcons\idEB08.bmp")
        idToolbarItem = idToolbar.AddSeparator(idToolbar.Count + 1)
        ' The tooltip and the help text differ only for this button. LAYCUR moves the objects the
        ' user selects to the current layer.
        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "變更為目前圖層", "將選取的物件的圖層性質變更為目前圖層", Chr(3) & Chr(3) & "_laycur" & vbCr, Missing.Value)
        idToolbarItem.SetBitmaps(".\idIcons\idLaycur.bmp", ".\idIcons\idLaycur.bmp")
        idToolbarItem = idToolbar.AddSeparator(idToolbar.Count + 1)
        ' Before QSAVE this macro turns every layer off, with N declining to turn off the current
        ' layer 0. It then turns on only W_圖紙, W_視埠, W_圖框 and W_圖說, makes layer 0 current with
        ' color 7 and CONTINUOUS, and resets the object color and linetype to BYLAYER. The drawing
        ' is therefore saved with only the sheet layers showing.
        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "儲存圖面", "儲存圖面", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _off * N _on W_圖紙,W_視埠,W_圖框,W_圖說 _c 7 W_圖說 _c 9 W_視埠 _m 0 _c 7  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer  _qsave ", Missing.Value)
        idToolbarItem.SetBitmaps(".\idIcons\idSave.bmp", ".\idIcons\idSave.bmp")
        idToolbarItem = idToolbar.AddSeparator(idToolbar.Count + 1)

        ' Fetched again by name so the settings below go to whatever toolbar is registered under
        ' that name, even if the Add above failed and its error was skipped.
        idToolbar = idToolbars.Item("繪製圖紙")
        idToolbar.Visible = True
        ' Fixed screen position for the toolbar, applied every time it is built.
        idToolbar.Left = 120
        idToolbar.Top = 150

    End Sub

    '/////////////////////////////////////////////////////////////////////////////////////
    '// 編輯前之必要設定
    '/////////////////////////////////////////////////////////////////////////////////////
    Sub idEditPaperSetting()

        ' Errors are ignored, so a failure in any step lets the later steps, including the reset
        ' of layer 0, still run.
        On Error Resume Next

        ' Model space is forced first because the sheet commands and macros in this module draw in
        ' model space.
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        ' Closes the DesignCenter palette through the command line before the menus and toolbar
        ' are set up.
        ThisDrawing.SendCommand("_adcclose" & vbCr)

        If idEditPaperMenuOK = False Then
            ' idEditPaperMenu must run first: it stores the menu group in idMenuGroup, and the
            ' next two builders add their menus to that group.
            Call idEditPaperMenu()

            Call idEditPaperDrawMenu()

            Call idEditPaperNameMenu()

            ' Set after all three builders so the menus are created at most once per session.
            idEditPaperMenuOK = True
        End If

        ' Runs on every call, so menus that were taken off the menu bar come back. The three names
        ' must match the names passed to Menus.Add in the builders.
        idMenuGroup.Menus.InsertMenuInMenuBar("開啟圖紙", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("繪製圖紙", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("編輯圖名", "")

        ' Unlike the menus, the toolbar is rebuilt on every call to this Sub.
        Call idToolBarEditPaper()

        Dim idLayer As AcadLayer
        ' Layer 0 is given color 7, CONTINUOUS, on and thawed before it is made current, whatever
        ' a macro or sheet command set earlier.
        idLayer = ThisDrawing.Layers.Item("0")
        idLayer.color = 7
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ' Making layer 0 current last means new objects go to layer 0 until a macro or sheet
        ' command picks another layer.
        ThisDrawing.ActiveLayer = idLayer

    End Sub
    '/////////////////////////////////////////////////////////////////////////////////////
    '// 編輯圖紙選單
    '/////////////////////////////////////////////////////////////////////////////////////
    Private Sub idEditPaperMenu()

        ' Errors are ignored, so if one item fails the remaining items are still added.
        On Error Resume Next

        ' Stored in the module field rather than a local, because idEditPaperDrawMenu and
        ' idEditPaperNameMenu read it and must run after this Sub.
        idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)

        ' This name is the key that idEditPaperSetting passes to InsertMenuInMenuBar.
        idMenu = idMenuGroup.Menus.Add("開啟圖紙")
        '直框圖紙
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "A4_直框圖紙（直式）", "idEditPaperVA4S" & vbCr)
        ' Every item in this Sub gets the same HelpString.
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "A4_直框圖紙", "idEditPaperVA4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "A3_直框圖紙", "idEditPaperVA3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "A2_直框圖紙", "idEditPaperVA2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "A1_直框圖紙", "idEditPaperVA1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "A0_直框圖紙", "idEditPaperVA0" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' Separates the vertical-frame group from the horizontal-frame group, which lists the same
        ' sizes in the same order.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '橫框圖紙
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "A4_橫框圖紙（直式）", "idEditPaperHA4S" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "A4_橫框圖紙", "idEditPaperHA4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "A3_橫框圖紙", "idEditPaperHA3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "A2_橫框圖紙", "idEditPaperHA2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "A1_橫框圖紙", "idEditPaperHA1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "A0_橫框圖紙", "idEditPaperHA0" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

    End Sub
    '/////////////////////////////////////////////////////////////////////////////////////
    '// 繪製圖紙選單
    '/////////////////////////////////////////////////////////////////////////////////////
    Private Sub idEditPaperDrawMenu()

        ' Errors are ignored; if idMenuGroup is Nothing, the Add below fails and every later
        ' statement that uses idMenu fails and is skipped too.
        On Error Resume Next

        ' Added to the group that idEditPaperMenu stored; the name is also used by
        ' InsertMenuInMenuBar.
        idMenu = idMenuGroup.Menus.Add("繪製圖紙")
        '尺寸
        idSubMenu = idMenu.AddSubMenu(idMenu.Count() + 1, "圖紙尺寸")
        ' These macros run the idPaper Subs below, each of which draws one sheet rectangle and
        ' sets the drawing limits.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count() + 1, "A4_圖紙（直式）", "idPaperA4S" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count() + 1, "A4_圖紙", "idPaperA4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count() + 1, "A3_圖紙", "idPaperA3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' Separator inside the submenu, between A3 and A2.
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count() + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count() + 1, "A2_圖紙", "idPaperA2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count() + 1, "A1_圖紙", "idPaperA1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count() + 1, "A0_圖紙", "idPaperA0" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' This separator goes on the parent menu, so it appears below the submenu entry.
        idMenuItem = idMenu.AddSeparator(idMenu.Count() + 1)
        '視埠
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "視埠_直框圖紙(&V)...", "idEditVMview" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "視埠_橫框圖紙(&H)...", "idEditHMview" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "視埠_無框圖紙(&N)...", "idEditXMview" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count() + 1)
        '圖框
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "圖框_0.70 實線（暗紅）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 12 _-linetype _s _bylayer  _line" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "圖框_0.50 實線（紅色）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 1 _-linetype _s _bylayer  _line" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "圖框_0.50 實線（黃色）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 2 _-linetype _s _bylayer  _line" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "圖框_0.35 實線（綠色）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 3 _-linetype _s _bylayer  _line" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "圖框_0.35 實線（青藍）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 4 _-linetype _s _bylayer  _line" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "圖框_0.25 實線（藍色）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 5 _-linetype _s _bylayer  _line" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "圖框_0.25 實線（紫紅）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 6 _-linetype _s _bylayer  _line" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "圖框_0.18 實線（白色）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 7 _-linetype _s _bylayer  _line" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "圖框_0.10 實線（深灰）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 8 _-linetype _s _bylayer  _line" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "圖框_0.10 實線（淺灰）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 9 _-linetype _s _bylayer  _line" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count() + 1)
        ' Dashed variants: same layer sequence, current linetype HIDDEN.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "圖框_0.35 虛線（綠色）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 3 _-linetype _s HIDDEN  _line" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "圖框_0.10 虛線（深灰）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 8 _-linetype _s HIDDEN  _line" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count() + 1)
        ' Gray pattern entries, colors 7 and 250 to 255, without a drawing command.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "圖框_圖案（1. 純黑色）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 7 _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "圖框_圖案（2. 暗灰階）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 250 _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "圖框_圖案（3. 深灰階）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 251 _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "圖框_圖案（4. 中灰階）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 252 _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "圖框_圖案（5. 淺灰階）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 253 _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "圖框_圖案（6. 淡灰階）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 254 _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "圖框_圖案（7. 純白色）", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖說 _c 9 W_視埠 _on * _m W_圖框 _c 7  _l CONTINUOUS   _-color 255 _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count() + 1)
        ' Makes W_圖說 current with color 1 and gives W_圖框 color 9, matching the 圖說 toolbar button.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖說", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _c 7 W_圖框 _c 9 W_視埠 _on * _m W_圖說 _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count() + 1)
        ' Here the command names end with vbCr, while the toolbar versions of the same commands
        ' end with a space.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "定義屬性", Chr(3) & Chr(3) & "_attdef" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "編輯屬性定義", Chr(3) & Chr(3) & "_eattedit" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count() + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "圖塊屬性管理員", Chr(3) & Chr(3) & "_battman" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count() + 1)
        ' Unlike its neighbours this macro has no vbCr; the backslash pauses for the user's
        ' selection and the trailing spaces submit the prompts that follow.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "分解成「繪製圖層」", Chr(3) & Chr(3) & "_xplode \ _i  ")
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count() + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "變更為目前圖層", Chr(3) & Chr(3) & "_laycur" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count() + 1)
        ' Same layer cleanup and QSAVE as the toolbar save button, with &S as the access key.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "儲存圖面(&S)", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _off * N _on W_圖紙,W_視埠,W_圖框,W_圖說 _c 7 W_圖說 _c 9 W_視埠 _m 0 _c 7  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer  _qsave" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

    End Sub
    '/////////////////////////////////////////////////////////////////////////////////////
    '// 編輯圖名選單
    '/////////////////////////////////////////////////////////////////////////////////////
    Private Sub idEditPaperNameMenu()

        ' Errors are ignored, so one failing item does not stop the rest of the menu.
        On Error Resume Next

        ' Third menu, also added to idMenuGroup; the name is the key passed to
        ' InsertMenuInMenuBar.
        idMenu = idMenuGroup.Menus.Add("編輯圖名")

        ' Each item runs the same layer sequence as the save macro and leaves only W_圖紙, W_視埠,
        ' W_圖框 and W_圖說 on. It then makes a sheet-name layer current with color 1, CONTINUOUS and
        ' BYLAYER object settings. The items differ only in that layer's name, W_A here, which
        ' matches the access key in the label.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "平  面  配  置  圖 &A", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _off * N _on W_圖紙,W_視埠,W_圖框,W_圖說 _c 7 W_圖說 _c 9 W_視埠 _m W_A _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' W_B; -LAYER _m creates the layer if it is missing, so the first use of each item adds
        ' its layer to the drawing.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "天  花  配  置  圖 &B", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _off * N _on W_圖紙,W_視埠,W_圖框,W_圖說 _c 7 W_圖說 _c 9 W_視埠 _m W_B _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count() + 1)
        ' The layer names follow the access keys: W_C1, W_C2 and W_C3 for the three 放樣圖 items.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "平面尺寸放樣圖 &C1", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _off * N _on W_圖紙,W_視埠,W_圖框,W_圖說 _c 7 W_圖說 _c 9 W_視埠 _m W_C1 _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "天花尺寸放樣圖 &C2", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _off * N _on W_圖紙,W_視埠,W_圖框,W_圖說 _c 7 W_圖說 _c 9 W_視埠 _m W_C2 _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "天花設備放樣圖 &C3", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _off * N _on W_圖紙,W_視埠,W_圖框,W_圖說 _c 7 W_圖說 _c 9 W_視埠 _m W_C3 _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count() + 1)
        ' W_D1, W_D2 and W_D3 for the three material-marking sheets.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "天花材料標示圖 &D1", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _off * N _on W_圖紙,W_視埠,W_圖框,W_圖說 _c 7 W_圖說 _c 9 W_視埠 _m W_D1 _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "牆面材料標示圖 &D2", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _off * N _on W_圖紙,W_視埠,W_圖框,W_圖說 _c 7 W_圖說 _c 9 W_視埠 _m W_D2 _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "地坪材料標示圖 &D3", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _off * N _on W_圖紙,W_視埠,W_圖框,W_圖說 _c 7 W_圖說 _c 9 W_視埠 _m W_D3 _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count() + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "衛浴設備配置圖 &E", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _off * N _on W_圖紙,W_視埠,W_圖框,W_圖說 _c 7 W_圖說 _c 9 W_視埠 _m W_E _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "廚具設備配置圖 &F", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _off * N _on W_圖紙,W_視埠,W_圖框,W_圖說 _c 7 W_圖說 _c 9 W_視埠 _m W_F _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "燈具設備配置圖 &G", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _off * N _on W_圖紙,W_視埠,W_圖框,W_圖說 _c 7 W_圖說 _c 9 W_視埠 _m W_G _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "電力設備配置圖 &H", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _off * N _on W_圖紙,W_視埠,W_圖框,W_圖說 _c 7 W_圖說 _c 9 W_視埠 _m W_H _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "給水設備配置圖 &I", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _off * N _on W_圖紙,W_視埠,W_圖框,W_圖說 _c 7 W_圖說 _c 9 W_視埠 _m W_I _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count() + 1)
        ' W_J to W_N continue the same letter-to-layer pattern.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "空調設備配置圖 &J", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _off * N _on W_圖紙,W_視埠,W_圖框,W_圖說 _c 7 W_圖說 _c 9 W_視埠 _m W_J _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "消防設備配置圖 &K", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _off * N _on W_圖紙,W_視埠,W_圖框,W_圖說 _c 7 W_圖說 _c 9 W_視埠 _m W_K _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "資訊設備配置圖 &L", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _off * N _on W_圖紙,W_視埠,W_圖框,W_圖說 _c 7 W_圖說 _c 9 W_視埠 _m W_L _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "保全設備配置圖 &M", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _off * N _on W_圖紙,W_視埠,W_圖框,W_圖說 _c 7 W_圖說 _c 9 W_視埠 _m W_M _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "視聽設備配置圖 &N", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _off * N _on W_圖紙,W_視埠,W_圖框,W_圖說 _c 7 W_圖說 _c 9 W_視埠 _m W_N _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count() + 1)
        ' W_O and W_P.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "指標設備配置圖 &O", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _off * N _on W_圖紙,W_視埠,W_圖框,W_圖說 _c 7 W_圖說 _c 9 W_視埠 _m W_O _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "招牌設備配置圖 &P", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _off * N _on W_圖紙,W_視埠,W_圖框,W_圖說 _c 7 W_圖說 _c 9 W_視埠 _m W_P _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count() + 1)
        ' W_Q, on its own between separators.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "傢俱式樣索引圖 &Q", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _off * N _on W_圖紙,W_視埠,W_圖框,W_圖說 _c 7 W_圖說 _c 9 W_視埠 _m W_Q _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count() + 1)
        ' W_R for the landscape sheet.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "景觀設施配置圖 &R", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _off * N _on W_圖紙,W_視埠,W_圖框,W_圖說 _c 7 W_圖說 _c 9 W_視埠 _m W_R _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count() + 1)
        ' Layer names may start with a digit after the prefix, as in W_0A and W_0B.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "原有平面配置圖 &0A", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _off * N _on W_圖紙,W_視埠,W_圖框,W_圖說 _c 7 W_圖說 _c 9 W_視埠 _m W_0A _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "原有天花配置圖 &0B", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _off * N _on W_圖紙,W_視埠,W_圖框,W_圖說 _c 7 W_圖說 _c 9 W_視埠 _m W_0B _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count() + 1)
        ' W_XA and W_XB are different layers from W_X, which the 封面 item below uses.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "原有平面拆除圖 &XA", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _off * N _on W_圖紙,W_視埠,W_圖框,W_圖說 _c 7 W_圖說 _c 9 W_視埠 _m W_XA _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "原有天花拆除圖 &XB", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _off * N _on W_圖紙,W_視埠,W_圖框,W_圖說 _c 7 W_圖說 _c 9 W_視埠 _m W_XB _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count() + 1)
        ' This label has no access key; its layer is W_S, which can only be found from the macro.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "自  定  平  面  圖", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _off * N _on W_圖紙,W_視埠,W_圖框,W_圖說 _c 7 W_圖說 _c 9 W_視埠 _m W_S _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count() + 1)
        ' W_Y and W_Z match the access keys in the labels.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "立面圖 &Y", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _off * N _on W_圖紙,W_視埠,W_圖框,W_圖說 _c 7 W_圖說 _c 9 W_視埠 _m W_Y _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "大樣圖 &Z", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _off * N _on W_圖紙,W_視埠,W_圖框,W_圖說 _c 7 W_圖說 _c 9 W_視埠 _m W_Z _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' 傢俱圖 uses W_V, 索引表 W_W and 封面 W_X. These letters do not appear in the labels, so check
        ' here before reusing a letter.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "傢俱圖", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _off * N _on W_圖紙,W_視埠,W_圖框,W_圖說 _c 7 W_圖說 _c 9 W_視埠 _m W_V _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "索引表", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _off * N _on W_圖紙,W_視埠,W_圖框,W_圖說 _c 7 W_圖說 _c 9 W_視埠 _m W_W _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count() + 1, "封面", Chr(3) & Chr(3) & "_tilemode 1 _-layer _m 0 _c 7 * _c 8 W_* _off * N _on W_圖紙,W_視埠,W_圖框,W_圖說 _c 7 W_圖說 _c 9 W_視埠 _m W_X _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer " & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

    End Sub
    '/////////////////////////////////////////////////////////////////////////////////////
    '// 建立A0圖紙
    '/////////////////////////////////////////////////////////////////////////////////////
    Sub idPaperA0()

        ' Errors are ignored, so if one step fails the rectangle, the limits or the message may
        ' still be produced from the steps that did succeed.
        On Error Resume Next

        ' The rectangle goes to ModelSpace, so model space is made active first to show it.
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim idLayers As AcadLayers
        Dim idLayer As AcadLayer
        idLayers = ThisDrawing.Layers
        ' Turns every layer on so that the zoom to extents below includes existing content. Only
        ' LayerOn is changed, so a frozen layer stays frozen.
        For Each idLayer In idLayers
            idLayer.LayerOn = True
        Next

        ' W_圖紙 is then set to color 8, CONTINUOUS, on, thawed and not plottable, so the sheet
        ' outline shows on screen but is left out of plots.
        idLayer = ThisDrawing.Layers.Add("W_圖紙")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idLayer.Plottable = False
        ThisDrawing.ActiveLayer = idLayer

        ' Both arrays are Double: eight values for four 2D vertices, and four values for the two
        ' corners of the limits.
        Dim idPtUL(7), idPtLR(3) As Double

        idPtUL(0) = 0 : idPtUL(1) = 0 : idPtUL(2) = 0
        ' Vertex pairs (0,0), (0,841), (1189,841), (1189,0) give a rectangle 1189 wide along X and
        ' 841 tall along Y, the A0 size in millimetres, lying on its long side.
        idPtUL(3) = 841 : idPtUL(4) = 1189 : idPtUL(5) = 841 : idPtUL(6) = 1189 : idPtUL(7) = 0

        Dim idLWPolyline As AcadLWPolyline
        ' The lightweight polyline takes flat x,y pairs; setting Closed adds the fourth side back
        ' to the origin.
        idLWPolyline = ThisDrawing.ModelSpace.AddLightWeightPolyline(idPtUL)
        idLWPolyline.Closed = True

        ' The limits run from the first vertex (idPtUL(0), idPtUL(1)) = (0,0) to the third vertex
        ' (idPtUL(4), idPtUL(5)) = (1189,841), the opposite corner of the rectangle.
        idPtLR(0) = idPtUL(0)
        idPtLR(1) = idPtUL(1)
        idPtLR(2) = idPtUL(4)
        idPtLR(3) = idPtUL(5)
        ThisDrawing.Limits = idPtLR
        ' ZoomExtents fits all visible content, not only the new rectangle; the relative 0.95 zoom
        ' then leaves a margin of about 5% around it.
        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative) '1)比例,2)縮放
        ' Regenerates only the active viewport so the new geometry and zoom are drawn.
        ThisDrawing.Regen(AcRegenType.acActiveViewport)

        ' The figures are read back from ThisDrawing.Limits: index 3 is shown as the height and
        ' index 2 as the width, so for A0 the box reports 841 and 1189 millimetres.
        MsgBox("    圖紙尺寸：" & "A0" & vbNewLine & _
            "    繪圖比例：" & "1/1" & vbNewLine & _
            "    繪圖單位：" & "公釐 mm" & vbNewLine & vbNewLine & _
            "    圖面原點：" & ThisDrawing.Limits(0) & ", " & ThisDrawing.Limits(1) & vbNewLine & _
            "    圖面高度：" & ThisDrawing.Limits(3) & " 公釐" & vbNewLine & _
            "    圖面寬度：" & ThisDrawing.Limits(2) & " 公釐", MsgBoxStyle.OkOnly, "draleLia室內設計師")

    End Sub
    '/////////////////////////////////////////////////////////////////////////////////////
    '// 建立A1圖紙
    '/////////////////////////////////////////////////////////////////////////////////////
    Sub idPaperA1()

        On Error Resume Next

        ' Same sequence as idPaperA0; only the two sheet dimensions and the size label differ.
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim idLayers As AcadLayers
        Dim idLayer As AcadLayer
        idLayers = ThisDrawing.Layers
        ' All layers on before drawing, so the zoom to extents covers existing content as well.
        For Each idLayer In idLayers
            idLayer.LayerOn = True
        Next

        ' Same W_圖紙 settings as in idPaperA0, including not plottable.
        idLayer = ThisDrawing.Layers.Add("W_圖紙")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idLayer.Plottable = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idPtUL(7), idPtLR(3) As Double

        idPtUL(0) = 0 : idPtUL(1) = 0 : idPtUL(2) = 0
        ' Vertices (0,0), (0,594), (841,594), (841,0): 841 wide and 594 tall, the A1 size on its
        ' long side.
        idPtUL(3) = 594 : idPtUL(4) = 841 : idPtUL(5) = 594 : idPtUL(6) = 841 : idPtUL(7) = 0

        Dim idLWPolyline As AcadLWPolyline
        idLWPolyline = ThisDrawing.ModelSpace.AddLightWeightPolyline(idPtUL)
        idLWPolyline.Closed = True

        ' The limits become (0,0) to (841,594), so the message reports height 594 and width 841.
        idPtLR(0) = idPtUL(0)
        idPtLR(1) = idPtUL(1)
        idPtLR(2) = idPtUL(4)
        idPtLR(3) = idPtUL(5)
        ThisDrawing.Limits = idPtLR
        ' Zooms to extents and then out to 0.95 of that view.
        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative) '1)比例,2)縮放
        ThisDrawing.Regen(AcRegenType.acActiveViewport)

        MsgBox("    圖紙尺寸：" & "A1" & vbNewLine & _
            "    繪圖比例：" & "1/1" & vbNewLine & _
            "    繪圖單位：" & "公釐 mm" & vbNewLine & vbNewLine & _
            "    圖面原點：" & ThisDrawing.Limits(0) & ", " & ThisDrawing.Limits(1) & vbNewLine & _
            "    圖面高度：" & ThisDrawing.Limits(3) & " 公釐" & vbNewLine & _
            "    圖面寬度：" & ThisDrawing.Limits(2) & " 公釐", MsgBoxStyle.OkOnly, "draleLia室內設計師")

    End Sub
    '/////////////////////////////////////////////////////////////////////////////////////
    '// 建立A2圖紙
    '/////////////////////////////////////////////////////////////////////////////////////
    Sub idPaperA2()

        On Error Resume Next

        ' Same sequence as idPaperA0 with A2 dimensions.
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim idLayers As AcadLayers
        Dim idLayer As AcadLayer
        idLayers = ThisDrawing.Layers
        For Each idLayer In idLayers
            idLayer.LayerOn = True
        Next

        ' W_圖紙 again gets color 8 and is not plottable.
        idLayer = ThisDrawing.Layers.Add("W_圖紙")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idLayer.Plottable = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idPtUL(7), idPtLR(3) As Double

        idPtUL(0) = 0 : idPtUL(1) = 0 : idPtUL(2) = 0
        ' Vertices (0,0), (0,420), (594,420), (594,0): 594 wide and 420 tall.
        idPtUL(3) = 420 : idPtUL(4) = 594 : idPtUL(5) = 420 : idPtUL(6) = 594 : idPtUL(7) = 0

        Dim idLWPolyline As AcadLWPolyline
        idLWPolyline = ThisDrawing.ModelSpace.AddLightWeightPolyline(idPtUL)
        idLWPolyline.Closed = True

        ' The limits become (0,0) to (594,420), reported as height 420 and width 594.
        idPtLR(0) = idPtUL(0)
        idPtLR(1) = idPtUL(1)
        idPtLR(2) = idPtUL(4)
        idPtLR(3) = idPtUL(5)
        ThisDrawing.Limits = idPtLR
        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative) '1)比例,2)縮放
        ThisDrawing.Regen(AcRegenType.acActiveViewport)

        MsgBox("    圖紙尺寸：" & "A2" & vbNewLine & _
            "    繪圖比例：" & "1/1" & vbNewLine & _
            "    繪圖單位：" & "公釐 mm" & vbNewLine & vbNewLine & _
            "    圖面原點：" & ThisDrawing.Limits(0) & ", " & ThisDrawing.Limits(1) & vbNewLine & _
            "    圖面高度：" & ThisDrawing.Limits(3) & " 公釐" & vbNewLine & _
            "    圖面寬度：" & ThisDrawing.Limits(2) & " 公釐", MsgBoxStyle.OkOnly, "draleLia室內設計師")

    End Sub
    '/////////////////////////////////////////////////////////////////////////////////////
    '// 建立A3圖紙
    '/////////////////////////////////////////////////////////////////////////////////////
    Sub idPaperA3()

        On Error Resume Next

        ' Same sequence as idPaperA0 with A3 dimensions.
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim idLayers As AcadLayers
        Dim idLayer As AcadLayer
        idLayers = ThisDrawing.Layers
        For Each idLayer In idLayers
            idLayer.LayerOn = True
        Next

        ' W_圖紙 again gets color 8 and is not plottable.
        idLayer = ThisDrawing.Layers.Add("W_圖紙")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idLayer.Plottable = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idPtUL(7), idPtLR(3) As Double

        idPtUL(0) = 0 : idPtUL(1) = 0 : idPtUL(2) = 0
        ' Vertices (0,0), (0,297), (420,297), (420,0): 420 wide and 297 tall.
        idPtUL(3) = 297 : idPtUL(4) = 420 : idPtUL(5) = 297 : idPtUL(6) = 420 : idPtUL(7) = 0

        Dim idLWPolyline As AcadLWPolyline
        idLWPolyline = ThisDrawing.ModelSpace.AddLightWeightPolyline(idPtUL)
        idLWPolyline.Closed = True

        ' The limits become (0,0) to (420,297), reported as height 297 and width 420.
        idPtLR(0) = idPtUL(0)
        idPtLR(1) = idPtUL(1)
        idPtLR(2) = idPtUL(4)
        idPtLR(3) = idPtUL(5)
        ThisDrawing.Limits = idPtLR
        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative) '1)比例,2)縮放
        ThisDrawing.Regen(AcRegenType.acActiveViewport)

        MsgBox("    圖紙尺寸：" & "A3" & vbNewLine & _
            "    繪圖比例：" & "1/1" & vbNewLine & _
            "    繪圖單位：" & "公釐 mm" & vbNewLine & vbNewLine & _
            "    圖面原點：" & ThisDrawing.Limits(0) & ", " & ThisDrawing.Limits(1) & vbNewLine & _
            "    圖面高度：" & ThisDrawing.Limits(3) & " 公釐" & vbNewLine & _
            "    圖面寬度：" & ThisDrawing.Limits(2) & " 公釐", MsgBoxStyle.OkOnly, "draleLia室內設計師")

    End Sub
    '/////////////////////////////////////////////////////////////////////////////////////
    '// 建立A4圖紙
    '/////////////////////////////////////////////////////////////////////////////////////
    Sub idPaperA4()

        On Error Resume Next

        ' Same sequence as idPaperA0 with A4 dimensions, long side along X.
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim idLayers As AcadLayers
        Dim idLayer As AcadLayer
        idLayers = ThisDrawing.Layers
        For Each idLayer In idLayers
            idLayer.LayerOn = True
        Next

        ' W_圖紙 again gets color 8 and is not plottable.
        idLayer = ThisDrawing.Layers.Add("W_圖紙")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idLayer.Plottable = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idPtUL(7), idPtLR(3) As Double

        idPtUL(0) = 0 : idPtUL(1) = 0 : idPtUL(2) = 0
        ' Vertices (0,0), (0,210), (297,210), (297,0): 297 wide and 210 tall.
        idPtUL(3) = 210 : idPtUL(4) = 297 : idPtUL(5) = 210 : idPtUL(6) = 297 : idPtUL(7) = 0

        Dim idLWPolyline As AcadLWPolyline
        idLWPolyline = ThisDrawing.ModelSpace.AddLightWeightPolyline(idPtUL)
        idLWPolyline.Closed = True

        ' The limits become (0,0) to (297,210), reported as height 210 and width 297.
        idPtLR(0) = idPtUL(0)
        idPtLR(1) = idPtUL(1)
        idPtLR(2) = idPtUL(4)
        idPtLR(3) = idPtUL(5)
        ThisDrawing.Limits = idPtLR
        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative) '1)比例,2)縮放
        ThisDrawing.Regen(AcRegenType.acActiveViewport)

        MsgBox("    圖紙尺寸：" & "A4" & vbNewLine & _
            "    繪圖比例：" & "1/1" & vbNewLine & _
            "    繪圖單位：" & "公釐 mm" & vbNewLine & vbNewLine & _
            "    圖面原點：" & ThisDrawing.Limits(0) & ", " & ThisDrawing.Limits(1) & vbNewLine & _
            "    圖面高度：" & ThisDrawing.Limits(3) & " 公釐" & vbNewLine & _
            "    圖面寬度：" & ThisDrawing.Limits(2) & " 公釐", MsgBoxStyle.OkOnly, "draleLia室內設計師")

    End Sub
    '/////////////////////////////////////////////////////////////////////////////////////
    '// 建立A4圖紙
    '/////////////////////////////////////////////////////////////////////////////////////
    Sub idPaperA4S()

        On Error Resume Next

        ' Same sequence as idPaperA4, but with the two dimensions swapped.
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim idLayers As AcadLayers
        Dim idLayer As AcadLayer
        idLayers = ThisDrawing.Layers
        For Each idLayer In idLayers
            idLayer.LayerOn = True
        Next

        ' W_圖紙 again gets color 8 and is not plottable.
        idLayer = ThisDrawing.Layers.Add("W_圖紙")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idLayer.Plottable = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idPtUL(7), idPtLR(3) As Double

        idPtUL(0) = 0 : idPtUL(1) = 0 : idPtUL(2) = 0
        ' The values at indices 3 and 4 are swapped compared with idPaperA4: vertices (0,0),
        ' (0,297), (210,297), (210,0) give a sheet 210 wide and 297 tall, the only upright sheet
        ' among these Subs.
        idPtUL(3) = 297 : idPtUL(4) = 210 : idPtUL(5) = 297 : idPtUL(6) = 210 : idPtUL(7) = 0

        Dim idLWPolyline As AcadLWPolyline
        idLWPolyline = ThisDrawing.ModelSpace.AddLightWeightPolyline(idPtUL)
        idLWPolyline.Closed = True

        ' The limits become (0,0) to (210,297), so here the reported height, 297, is greater than
        ' the width, 210.
        idPtLR(0) = idPtUL(0)
        idPtLR(1) = idPtUL(1)
        idPtLR(2) = idPtUL(4)
        idPtLR(3) = idPtUL(5)
        ThisDrawing.Limits = idPtLR
        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative) '1)比例,2)縮放
        ThisDrawing.Regen(AcRegenType.acActiveViewport)

        ' The size label names the upright A4 so the message can be told apart from the plain A4
        ' one.
        MsgBox("    圖紙尺寸：" & "A4（直式）" & vbNewLine & _
            "    繪圖比例：" & "1/1" & vbNewLine & _
            "    繪圖單位：" & "公釐 mm" & vbNewLine & vbNewLine & _
            "    圖面原點：" & ThisDrawing.Limits(0) & ", " & ThisDrawing.Limits(1) & vbNewLine & _
            "    圖面高度：" & ThisDrawing.Limits(3) & " 公釐" & vbNewLine & _
            "    圖面寬度：" & ThisDrawing.Limits(2) & " 公釐", MsgBoxStyle.OkOnly, "draleLia室內設計師")

    End Sub
    '/////////////////////////////////////////////////////////////////////////////////////
    '// 指定視埠大小
    '/////////////////////////////////////////////////////////////////////////////////////
    Sub idEditVMview()

        On Error Resume Next

        ' A new form instance is created on each call, so no form state carries over from an
        ' earlier call.
        Dim idfrm As New idEditVMviewDia

        idfrm.Show()

    End Sub
    '/////////////////////////////////////////////////////////////////////////////////////
    '// 指定視埠大小
    '/////////////////////////////////////////////////////////////////////////////////////
    Sub idEditHMview()

        On Error Resume Next

        ' A new instance of the horizontal-frame viewport form on each call.
        Dim idfrm As New idEditHMviewDia

        idfrm.Show()

    End Sub
    '/////////////////////////////////////////////////////////////////////////////////////
    '// 指定視埠大小
    '/////////////////////////////////////////////////////////////////////////////////////
    Sub idEditXMview()

        On Error Resume Next

        ' A new instance of the frameless viewport form on each call.
        Dim idfrm As New idEditXMviewDia

        idfrm.Show()

    End Sub
    '/////////////////////////////////////////////////////////////////////////////////////
    '// 直A0圖紙樣本
    '/////////////////////////////////////////////////////////////////////////////////////
    Sub idEditPaperVA0()

        ' The group name read from the settings file picks the subfolder under 我的圖紙 where the
        ' templates live.
        Dim idMyPaperGroup As String = ""

        ' This Sub has no On Error Resume Next, so an exception from the file reads or from
        ' Documents.Open reaches the caller. If the settings file is missing, the group keeps its
        ' initial value and the path is still built with it.
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\我的圖紙組.txt") = True Then
            ' File number 1 is fixed here; Input reads the first comma- or line-delimited field,
            ' so a group name containing a comma is cut off at the comma.
            FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", Microsoft.VisualBasic.OpenMode.Input)
            Try
                Input(1, idMyPaperGroup)
            Finally
                ' Finally releases file number 1 even when Input throws, so the next call can open
                ' that number again.
                FileClose(1)
            End Try
        End If

        ' For a group 標準 the path is C:\室內設計中心\我的圖紙\標準\A0_直框圖紙.dwg; the file name matches the menu
        ' label.
        Dim idMyPaperPath As String = "C:\室內設計中心\我的圖紙\" & idMyPaperGroup & "\" & "A0_直框圖紙" & ".dwg"

        If My.Computer.FileSystem.FileExists(idMyPaperPath) = True Then
            ' Opens the template drawing file itself as a new document in the application.
            ThisDrawing.Application.Documents.Open(idMyPaperPath)
        Else
            ' The message goes to the editor of the drawing active at that moment.
            idEditor.WriteMessage(idMyPaperGroup & " 無【A0_直框圖紙】圖檔！")
            ' The group name is put in front so the user can see which folder lacks the file; the
            ' same text also goes to the command line above.
            MsgBox(idMyPaperGroup & " 無【A0_直框圖紙】圖檔！", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

    End Sub
    '/////////////////////////////////////////////////////////////////////////////////////
    '// 直A1圖紙樣本
    '/////////////////////////////////////////////////////////////////////////////////////
    Sub idEditPaperVA1()

        ' Same steps as idEditPaperVA0, for the vertical A1 template.
        Dim idMyPaperGroup As String = ""

        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\我的圖紙組.txt") = True Then
            FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", Microsoft.VisualBasic.OpenMode.Input)
            Try
                Input(1, idMyPaperGroup)
            Finally
                FileClose(1)
            End Try
        End If

        ' Resolves to the A1_直框圖紙.dwg file in the group folder.
        Dim idMyPaperPath As String = "C:\室內設計中心\我的圖紙\" & idMyPaperGroup & "\" & "A1_直框圖紙" & ".dwg"

        If My.Computer.FileSystem.FileExists(idMyPaperPath) = True Then
            ThisDrawing.Application.Documents.Open(idMyPaperPath)
        Else
            ' Written to the editor of the drawing that is active when this line runs.
            idEditor.WriteMessage(idMyPaperGroup & " 無【A1_直框圖紙】圖檔！")
            MsgBox(idMyPaperGroup & " 無【A1_直框圖紙】圖檔！", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

    End Sub
    '/////////////////////////////////////////////////////////////////////////////////////
    '// 直A2圖紙樣本
    '/////////////////////////////////////////////////////////////////////////////////////
    Sub idEditPaperVA2()

        ' Same steps as idEditPaperVA0, for the vertical A2 template.
        Dim idMyPaperGroup As String = ""

        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\我的圖紙組.txt") = True Then
            FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", Microsoft.VisualBasic.OpenMode.Input)
            Try
                Input(1, idMyPaperGroup)
            Finally
                FileClose(1)
            End Try
        End If

        ' Resolves to the A2_直框圖紙.dwg file in the group folder.
        Dim idMyPaperPath As String = "C:\室內設計中心\我的圖紙\" & idMyPaperGroup & "\" & "A2_直框圖紙" & ".dwg"

        If My.Computer.FileSystem.FileExists(idMyPaperPath) = True Then
            ThisDrawing.Application.Documents.Open(idMyPaperPath)
        Else
            idEditor.WriteMessage(idMyPaperGroup & " 無【A2_直框圖紙】圖檔！")
            MsgBox(idMyPaperGroup & " 無【A2_直框圖紙】圖檔！", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

    End Sub
    '/////////////////////////////////////////////////////////////////////////////////////
    '// 直A3圖紙樣本
    '/////////////////////////////////////////////////////////////////////////////////////
    Sub idEditPaperVA3()

        ' Same steps as idEditPaperVA0, for the vertical A3 template.
        Dim idMyPaperGroup As String = ""

        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\我的圖紙組.txt") = True Then
            FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", Microsoft.VisualBasic.OpenMode.Input)
            Try
                Input(1, idMyPaperGroup)
            Finally
                FileClose(1)
            End Try
        End If

        ' Resolves to the A3_直框圖紙.dwg file in the group folder.
        Dim idMyPaperPath As String = "C:\室內設計中心\我的圖紙\" & idMyPaperGroup & "\" & "A3_直框圖紙" & ".dwg"

        If My.Computer.FileSystem.FileExists(idMyPaperPath) = True Then
            ThisDrawing.Application.Documents.Open(idMyPaperPath)
        Else
            idEditor.WriteMessage(idMyPaperGroup & " 無【A3_直框圖紙】圖檔！")
            MsgBox(idMyPaperGroup & " 無【A3_直框圖紙】圖檔！", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

    End Sub
    '/////////////////////////////////////////////////////////////////////////////////////
    '// 直A4圖紙樣本
    '/////////////////////////////////////////////////////////////////////////////////////
    Sub idEditPaperVA4()

        ' Same steps as idEditPaperVA0, for the vertical A4 template.
        Dim idMyPaperGroup As String = ""

        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\我的圖紙組.txt") = True Then
            FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", Microsoft.VisualBasic.OpenMode.Input)
            Try
                Input(1, idMyPaperGroup)
            Finally
                FileClose(1)
            End Try
        End If

        ' Resolves to the A4_直框圖紙.dwg file in the group folder.
        Dim idMyPaperPath As String = "C:\室內設計中心\我的圖紙\" & idMyPaperGroup & "\" & "A4_直框圖紙" & ".dwg"

        If My.Computer.FileSystem.FileExists(idMyPaperPath) = True Then
            ThisDrawing.Application.Documents.Open(idMyPaperPath)
        Else
            idEditor.WriteMessage(idMyPaperGroup & " 無【A4_直框圖紙】圖檔！")
            MsgBox(idMyPaperGroup & " 無【A4_直框圖紙】圖檔！", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

    End Sub
    '/////////////////////////////////////////////////////////////////////////////////////
    '// 直A4圖紙樣本
    '/////////////////////////////////////////////////////////////////////////////////////
    Sub idEditPaperVA4S()

        ' Same steps as idEditPaperVA0, for the upright vertical A4 template.
        Dim idMyPaperGroup As String = ""

        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\我的圖紙組.txt") = True Then
            FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", Microsoft.VisualBasic.OpenMode.Input)
            Try
                Input(1, idMyPaperGroup)
            Finally
                FileClose(1)
            End Try
        End If

        ' The file name is A4_直框圖紙直式, without the full-width parentheses used in the menu label
        ' and in the messages below.
        Dim idMyPaperPath As String = "C:\室內設計中心\我的圖紙\" & idMyPaperGroup & "\" & "A4_直框圖紙直式" & ".dwg"

        If My.Computer.FileSystem.FileExists(idMyPaperPath) = True Then
            ThisDrawing.Application.Documents.Open(idMyPaperPath)
        Else
            ' The message uses the label form with parentheses, not the file name actually looked
            ' for.
            idEditor.WriteMessage(idMyPaperGroup & " 無【A4_直框圖紙（直式）】圖檔！")
            MsgBox(idMyPaperGroup & " 無【A4_直框圖紙（直式）】圖檔！", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

    End Sub
    '/////////////////////////////////////////////////////////////////////////////////////
    '// 橫圖紙樣本
    '/////////////////////////////////////////////////////////////////////////////////////
    Sub idEditPaperHA0()

        ' Same steps as idEditPaperVA0, reading the same settings file, but for the
        ' horizontal-frame templates.
        Dim idMyPaperGroup As String = ""

        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\我的圖紙組.txt") = True Then
            FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", Microsoft.VisualBasic.OpenMode.Input)
            Try
                Input(1, idMyPaperGroup)
            Finally
                FileClose(1)
            End Try
        End If

        ' Resolves to the A0_橫框圖紙.dwg file in the group folder.
        Dim idMyPaperPath As String = "C:\室內設計中心\我的圖紙\" & idMyPaperGroup & "\" & "A0_橫框圖紙" & ".dwg"

        If My.Computer.FileSystem.FileExists(idMyPaperPath) = True Then
            ThisDrawing.Application.Documents.Open(idMyPaperPath)
        Else
            idEditor.WriteMessage(idMyPaperGroup & " 無【A0_橫框圖紙】圖檔！")
            MsgBox(idMyPaperGroup & " 無【A0_橫框圖紙】圖檔！", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

    End Sub
    '/////////////////////////////////////////////////////////////////////////////////////
    '// 橫圖紙樣本
    '/////////////////////////////////////////////////////////////////////////////////////
    Sub idEditPaperHA1()

        ' Same steps as idEditPaperHA0, for the horizontal A1 template.
        Dim idMyPaperGroup As String = ""

        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\我的圖紙組.txt") = True Then
            FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", Microsoft.VisualBasic.OpenMode.Input)
            Try
                Input(1, idMyPaperGroup)
            Finally
                FileClose(1)
            End Try
        End If

        ' Resolves to the A1_橫框圖紙.dwg file in the group folder.
        Dim idMyPaperPath As String = "C:\室內設計中心\我的圖紙\" & idMyPaperGroup & "\" & "A1_橫框圖紙" & ".dwg"

        If My.Computer.FileSystem.FileExists(idMyPaperPath) = True Then
            ThisDrawing.Application.Documents.Open(idMyPaperPath)
        Else
            idEditor.WriteMessage(idMyPaperGroup & " 無【A1_橫框圖紙】圖檔！")
            MsgBox(idMyPaperGroup & " 無【A1_橫框圖紙】圖檔！", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

    End Sub
    '/////////////////////////////////////////////////////////////////////////////////////
    '// 橫圖紙樣本
    '/////////////////////////////////////////////////////////////////////////////////////
    Sub idEditPaperHA2()

        ' Same steps as idEditPaperHA0, for the horizontal A2 template.
        Dim idMyPaperGroup As String = ""

        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\我的圖紙組.txt") = True Then
            FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", Microsoft.VisualBasic.OpenMode.Input)
            Try
                Input(1, idMyPaperGroup)
            Finally
                FileClose(1)
            End Try
        End If

        ' Resolves to the A2_橫框圖紙.dwg file in the group folder.
        Dim idMyPaperPath As String = "C:\室內設計中心\我的圖紙\" & idMyPaperGroup & "\" & "A2_橫框圖紙" & ".dwg"

        If My.Computer.FileSystem.FileExists(idMyPaperPath) = True Then
            ThisDrawing.Application.Documents.Open(idMyPaperPath)
        Else
            idEditor.WriteMessage(idMyPaperGroup & " 無【A2_橫框圖紙】圖檔！")
            MsgBox(idMyPaperGroup & " 無【A2_橫框圖紙】圖檔！", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

    End Sub
    '/////////////////////////////////////////////////////////////////////////////////////
    '// 橫圖紙樣本
    '/////////////////////////////////////////////////////////////////////////////////////
    Sub idEditPaperHA3()


        ' Same steps as idEditPaperHA0, for the horizontal A3 template.
        Dim idMyPaperGroup As String = ""

        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\我的圖紙組.txt") = True Then
            FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", Microsoft.VisualBasic.OpenMode.Input)
            Try
                Input(1, idMyPaperGroup)
            Finally
                FileClose(1)
            End Try
        End If

        ' Resolves to the A3_橫框圖紙.dwg file in the group folder.
        Dim idMyPaperPath As String = "C:\室內設計中心\我的圖紙\" & idMyPaperGroup & "\" & "A3_橫框圖紙" & ".dwg"

        If My.Computer.FileSystem.FileExists(idMyPaperPath) = True Then
            ThisDrawing.Application.Documents.Open(idMyPaperPath)
        Else
            idEditor.WriteMessage(idMyPaperGroup & " 無【A3_橫框圖紙】圖檔！")
            MsgBox(idMyPaperGroup & " 無【A3_橫框圖紙】圖檔！", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

    End Sub
    '/////////////////////////////////////////////////////////////////////////////////////
    '// 橫圖紙樣本
    '/////////////////////////////////////////////////////////////////////////////////////
    Sub idEditPaperHA4()

        ' Same steps as idEditPaperHA0, for the horizontal A4 template.
        Dim idMyPaperGroup As String = ""

        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\我的圖紙組.txt") = True Then
            FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", Microsoft.VisualBasic.OpenMode.Input)
            Try
                Input(1, idMyPaperGroup)
            Finally
                FileClose(1)
            End Try
        End If

        ' Resolves to the A4_橫框圖紙.dwg file in the group folder.
        Dim idMyPaperPath As String = "C:\室內設計中心\我的圖紙\" & idMyPaperGroup & "\" & "A4_橫框圖紙" & ".dwg"

        If My.Computer.FileSystem.FileExists(idMyPaperPath) = True Then
            ThisDrawing.Application.Documents.Open(idMyPaperPath)
        Else
            idEditor.WriteMessage(idMyPaperGroup & " 無【A4_橫框圖紙】圖檔！")
            MsgBox(idMyPaperGroup & " 無【A4_橫框圖紙】圖檔！", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

    End Sub
    '/////////////////////////////////////////////////////////////////////////////////////
    '// 橫圖紙樣本
    '/////////////////////////////////////////////////////////////////////////////////////
    Sub idEditPaperHA4S()

        ' Same steps as idEditPaperHA0, for the upright horizontal A4 template.
        Dim idMyPaperGroup As String = ""

        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\我的圖紙組.txt") = True Then
            FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", Microsoft.VisualBasic.OpenMode.Input)
            Try
                Input(1, idMyPaperGroup)
            Finally
                FileClose(1)
            End Try
        End If

        ' As with idEditPaperVA4S, the file name A4_橫框圖紙直式 has no parentheses, unlike the label
        ' and the messages.
        Dim idMyPaperPath As String = "C:\室內設計中心\我的圖紙\" & idMyPaperGroup & "\" & "A4_橫框圖紙直式" & ".dwg"

        If My.Computer.FileSystem.FileExists(idMyPaperPath) = True Then
            ThisDrawing.Application.Documents.Open(idMyPaperPath)
        Else
            ' Both messages use the label form, so a missing file shows a name that differs from
            ' the one actually looked for.
            idEditor.WriteMessage(idMyPaperGroup & " 無【A4_橫框圖紙（直式）】圖檔！")
            MsgBox(idMyPaperGroup & " 無【A4_橫框圖紙（直式）】圖檔！", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

    End Sub

End Module
