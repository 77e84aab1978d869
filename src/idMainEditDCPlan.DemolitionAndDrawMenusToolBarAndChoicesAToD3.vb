' Builds AutoCAD menus and a toolbar through the COM interop objects, and swaps which library menu
' shows on the menu bar. Three private builders each add one popup menu to idMenuGroup through the
' shared idMenu and idMenuItem variables, appending items whose macro text AutoCAD runs as typed
' commands. A fourth private sub builds a toolbar that carries nearly the same macros as the
' drawing menu, each with an icon. The public idEditDCP* subs share idEditDCPlanActiveMenu: each
' takes the named menu and "繪製平面圖庫" off the bar, inserts its own library menu and then "繪製平面圖庫",
' and records its own menu name. Every sub runs under On Error Resume Next, so any failure passes
' silently.
Partial Module idMainEditDCPlan



    Private Sub idEditDCPlanMenuXA()
        ' Errors are ignored, so one failed item does not stop the rest. A failed Menus.Add ends
        ' the sub with no items added.
        On Error Resume Next

        ' Clearing idMenu first lets the Nothing test catch a failed Add; without it the menu left
        ' by an earlier builder would still be set and would receive these items.
        idMenu = Nothing
        idMenu = idMenuGroup.Menus.Add("平面拆除圖庫")
        If idMenu Is Nothing Then Exit Sub

        ' Passing idMenu.Count + 1 as the index appends each item after the last, so call order is
        ' display order. The macro is a command name followed by vbCr, which acts as Enter and
        ' runs it.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "拆除區域框示", "idEditDCPXA1" & vbCr)
        ' Every item gets idLicenseOrganization as its help string rather than a description of
        ' that item.
        idMenuItem.HelpString = idLicenseOrganization

        ' A separator also takes a slot, so Count grows by one and the later indexes stay in
        ' sequence.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idEditDCPXA9" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idEditDCPXA10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idEditDCPXA11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idEditDCPXA12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idEditDCPXA13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization


    End Sub
    ''' <summary>
    ''' Same layout as idEditDCPlanMenuXA under a different menu title, with commands prefixed
    ''' idEditDCPXB instead of idEditDCPXA.
    ''' </summary>
    Private Sub idEditDCPlanMenuXB()
        On Error Resume Next

        idMenu = Nothing
        idMenu = idMenuGroup.Menus.Add("天花拆除圖庫")
        If idMenu Is Nothing Then Exit Sub

        ' Command numbers jump from 1 to 9 exactly as in the XA menu, so each label maps to the
        ' same number in both menus.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "拆除區域框示", "idEditDCPXB1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idEditDCPXB9" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idEditDCPXB10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idEditDCPXB11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idEditDCPXB12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idEditDCPXB13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization


    End Sub
    Private Sub idEditDCPlanMenuDraw()
        On Error Resume Next

        idMenu = Nothing
        idMenu = idMenuGroup.Menus.Add("繪製平面圖庫")
        If idMenu Is Nothing Then Exit Sub

        ' Chr(3) twice is the Ctrl+C character, cancelling any command in progress before the
        ' macro starts. The prefix then switches to model space, turns all layers on, makes layer
        ' 0 current with color 1 and linetype CONTINUOUS, sets the current object color and
        ' linetype to BYLAYER, and starts _line. The extra spaces act as Enter to accept defaults
        ' and close each prompt.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.50 實線（紅色）0", Chr(3) & Chr(3) & "_tilemode 1 _-layer _on * _m 0 _c 1 " _
        & " _l CONTINUOUS  " _
        & " _-color _bylayer _-linetype _s _bylayer " _
        & " _line" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' Same reset as the first item, but the current object color becomes 8 instead of BYLAYER,
        ' so the lines drawn next get color 8 while staying on layer 0.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.10 實線（深灰）0", Chr(3) & Chr(3) & "_tilemode 1 _-layer _on * _m 0 _c 1 " _
        & " _l CONTINUOUS  " _
        & " _-color 8 _-linetype _s _bylayer " _
        & " _line" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' Differs from the previous item only in setting the current linetype to HIDDEN.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.10 虛線（深灰）0", Chr(3) & Chr(3) & "_tilemode 1 _-layer _on * _m 0 _c 1 " _
        & " _l CONTINUOUS  " _
        & " _-color 8 _-linetype _s HIDDEN " _
        & " _line" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' Built-in commands run straight after the double cancel, with no layer reset.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "定義屬性", Chr(3) & Chr(3) & "_attdef" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "編輯屬性定義", Chr(3) & Chr(3) & "_eattedit" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "建立圖塊", Chr(3) & Chr(3) & "_block" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖塊屬性管理員", Chr(3) & Chr(3) & "_battman" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' The backslash pauses the macro for the user's selection, then the _la option puts the
        ' exploded objects on layer 0. With no vbCr, the trailing spaces act as Enter.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "分解成「第 0 層」", Chr(3) & Chr(3) & "_xplode \ _la 0  ")
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "變更為目前圖層", Chr(3) & Chr(3) & "_laycur" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' This macro has no Chr(3) prefix, so it does not cancel a running command first.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖塊計算器", "idBlocksManage" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' Runs the same reset as the first drawing item and then _qsave, so the drawing is saved
        ' with layer 0 current and the current color and linetype set to BYLAYER.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "儲存圖面(&S)", Chr(3) & Chr(3) & "_tilemode 1 _-layer _on * _m 0 _c 1 " _
        & " _l CONTINUOUS  " _
        & " _-color _bylayer _-linetype _s _bylayer " _
        & " _qsave" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

    End Sub
    Private Sub idToolBarEditDCPlan()
        On Error Resume Next

        ' Toolbars come from the first menu group, Item(0), not from idMenuGroup.
        Dim idToolbars As Autodesk.AutoCAD.Interop.AcadToolbars = ThisDrawing.Application.MenuGroups.Item(0).Toolbars
        Dim idToolbar As Autodesk.AutoCAD.Interop.AcadToolbar

        Dim idToolbarItem As Autodesk.AutoCAD.Interop.AcadToolbarItem

        ' If Add fails, idToolbar stays Nothing, and every button call below errors and is
        ' skipped.
        idToolbar = idToolbars.Add("繪製平面圖庫")

        ' Arguments are index, button name, help string and macro; Count + 1 appends the buttons
        ' in call order.
        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "0.50 實線（紅色）", "0.50 實線（紅色）0", Chr(3) & Chr(3) & "_tilemode 1 _-layer _on * _m 0 _c 1 " _
         & " _l CONTINUOUS  " _
         & " _-color _bylayer _-linetype _s _bylayer " _
         & " _line" & vbCr)
        ' The same relative bitmap path is given for both the small and the large image.
        idToolbarItem.SetBitmaps(".\idIcons\idT01.bmp", ".\idIcons\idT01.bmp")
        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "0.10 實線（深灰）", "0.10 實線（深灰）0", Chr(3) & Chr(3) & "_tilemode 1 _-layer _on * _m 0 _c 1 " _
        & " _l CONTINUOUS  " _
        & " _-color 8 _-linetype _s _bylayer " _
        & " _line" & vbCr)
        idToolbarItem.SetBitmaps(".\idIcons\idT08.bmp", ".\idIcons\idT08.bmp")
        idToolbarItem = idToolbar.AddSeparator(idToolbar.Count + 1)
        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "0.10 虛線（深灰）", "0.10 虛線（深灰）0", Chr(3) & Chr(3) & "_tilemode 1 _-layer _on * _m 0 _c 1 " _
        & " _l CONTINUOUS  " _
        & " _-color 8 _-linetype _s HIDDEN " _
        & " _line" & vbCr)
        idToolbarItem.SetBitmaps(".\idIcons\idT14.bmp", ".\idIcons\idT14.bmp")

        ' Ending the macro with a space instead of vbCr still acts as Enter.
        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "定義屬性", "定義屬性", Chr(3) & Chr(3) & "_attdef ")
        idToolbarItem.SetBitmaps(".\idIcons\idEB01.bmp", ".\idIcons\idEB01.bmp")
        idToolbarItem = idToolbar.AddSeparator(idToolbar.Count + 1)
        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "編輯屬性定義", "編輯屬性定義", Chr(3) & Chr(3) & "_eattedit ")
        idToolbarItem.SetBitmaps(".\idIcons\idEB05.bmp", ".\idIcons\idEB05.bmp")

        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "建立圖塊", "建立圖塊", Chr(3) & Chr(3) & "_block ")
        idToolbarItem.SetBitmaps(".\idIcons\idEB02.bmp", ".\idIcons\idEB02.bmp")
        idToolbarItem = idToolbar.AddSeparator(idToolbar.Count + 1)
        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "圖塊屬性管理員", "圖塊屬性管理員", Chr(3) & Chr(3) & "_battman ")
        idToolbarItem.SetBitmaps(".\idIcons\idEB06.bmp", ".\idIcons\idEB06.bmp")

        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "分解成「第 0 層」", "分解成「第 0 層」", Chr(3) & Chr(3) & "_xplode \ _la 0  ")
        idToolbarItem.SetBitmaps(".\idIcons\idEB08.bmp", ".\idIcons\idEB08.bmp")
        idToolbarItem = idToolbar.AddSeparator(idToolbar.Count + 1)
        ' Unlike the other buttons, this help string is a longer description than the button name.
        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "變更為目前圖層", "將選取的物件的圖層性質變更為目前圖層", Chr(3) & Chr(3) & "_laycur" & vbCr)
        idToolbarItem.SetBitmaps(".\idIcons\idLaycur.bmp", ".\idIcons\idLaycur.bmp")
        idToolbarItem = idToolbar.AddSeparator(idToolbar.Count + 1)
        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "圖塊計算器", "圖塊計算器", "idBlocksManage" & vbCr)
        idToolbarItem.SetBitmaps(".\idIcons\idBlocksName.bmp", ".\idIcons\idBlocksName.bmp")
        idToolbarItem = idToolbar.AddSeparator(idToolbar.Count + 1)
        idToolbarItem = idToolbar.AddToolbarButton(idToolbar.Count + 1, "儲存圖面", "儲存圖面", Chr(3) & Chr(3) & "_tilemode 1 _-layer _on * _m 0 _c 1 " _
        & " _l CONTINUOUS  " _
        & " _-color _bylayer _-linetype _s _bylayer " _
        & " _qsave" & vbCr)
        idToolbarItem.SetBitmaps(".\idIcons\idSave.bmp", ".\idIcons\idSave.bmp")
        idToolbarItem = idToolbar.AddSeparator(idToolbar.Count + 1)


        ' Fetching the toolbar again by name lets the show and placement steps work on an existing
        ' toolbar of that name even when Add above failed.
        idToolbar = idToolbars.Item("繪製平面圖庫")
        idToolbar.Visible = True
        ' Left and Top put the toolbar at fixed screen coordinates, 120 and 150.
        idToolbar.Left = 120
        idToolbar.Top = 150

    End Sub
    ''' <summary>
    ''' Shows "平面配置圖庫" in place of whichever library menu idEditDCPlanActiveMenu names.
    ''' </summary>
    Public Sub idEditDCPA()
        On Error Resume Next

        ' If idEditDCPlanActiveMenu names no menu on the bar, this call errors and is skipped.
        idMenuGroup.Menus.RemoveMenuFromMenuBar(idEditDCPlanActiveMenu)
        ' Taking the drawing menu off and inserting it again right after the library menu keeps
        ' the two inserted together in that order.
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製平面圖庫")
        idMenuGroup.Menus.InsertMenuInMenuBar("平面配置圖庫", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("繪製平面圖庫", "")
        ' The name is recorded even if the insert failed, so the next switch tries to remove this
        ' name.
        idEditDCPlanActiveMenu = "平面配置圖庫"
    End Sub
    ''' <summary>
    ''' Same steps as idEditDCPA for "天花配置圖庫"; the switches differ only in the menu name, which the
    ''' insert and the stored name must spell identically.
    ''' </summary>
    Public Sub idEditDCPB()
        On Error Resume Next

        idMenuGroup.Menus.RemoveMenuFromMenuBar(idEditDCPlanActiveMenu)
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製平面圖庫")
        idMenuGroup.Menus.InsertMenuInMenuBar("天花配置圖庫", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("繪製平面圖庫", "")

        idEditDCPlanActiveMenu = "天花配置圖庫"
    End Sub
    Public Sub idEditDCPC1()
        On Error Resume Next

        idMenuGroup.Menus.RemoveMenuFromMenuBar(idEditDCPlanActiveMenu)
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製平面圖庫")
        idMenuGroup.Menus.InsertMenuInMenuBar("平面放樣圖庫", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("繪製平面圖庫", "")

        idEditDCPlanActiveMenu = "平面放樣圖庫"
    End Sub
    Public Sub idEditDCPC2()
        On Error Resume Next

        idMenuGroup.Menus.RemoveMenuFromMenuBar(idEditDCPlanActiveMenu)
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製平面圖庫")
        idMenuGroup.Menus.InsertMenuInMenuBar("天花放樣圖庫", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("繪製平面圖庫", "")

        idEditDCPlanActiveMenu = "天花放樣圖庫"
    End Sub
    Public Sub idEditDCPC3()
        On Error Resume Next

        idMenuGroup.Menus.RemoveMenuFromMenuBar(idEditDCPlanActiveMenu)
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製平面圖庫")
        idMenuGroup.Menus.InsertMenuInMenuBar("天設放樣圖庫", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("繪製平面圖庫", "")

        idEditDCPlanActiveMenu = "天設放樣圖庫"
    End Sub
    Public Sub idEditDCPD1()
        On Error Resume Next

        idMenuGroup.Menus.RemoveMenuFromMenuBar(idEditDCPlanActiveMenu)
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製平面圖庫")
        idMenuGroup.Menus.InsertMenuInMenuBar("天花材料圖庫", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("繪製平面圖庫", "")

        idEditDCPlanActiveMenu = "天花材料圖庫"
    End Sub
    Public Sub idEditDCPD2()
        On Error Resume Next

        idMenuGroup.Menus.RemoveMenuFromMenuBar(idEditDCPlanActiveMenu)
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製平面圖庫")
        idMenuGroup.Menus.InsertMenuInMenuBar("牆面材料圖庫", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("繪製平面圖庫", "")

        idEditDCPlanActiveMenu = "牆面材料圖庫"
    End Sub
    ''' <summary>
    ''' If the inserted name and the stored name ever differ, the next switch's removal misses this
    ''' menu and leaves it on the bar.
    ''' </summary>
    Public Sub idEditDCPD3()
        On Error Resume Next

        idMenuGroup.Menus.RemoveMenuFromMenuBar(idEditDCPlanActiveMenu)
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製平面圖庫")
        idMenuGroup.Menus.InsertMenuInMenuBar("地坪材料圖庫", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("繪製平面圖庫", "")

        idEditDCPlanActiveMenu = "地坪材料圖庫"
    End Sub

End Module
