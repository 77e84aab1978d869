Imports Autodesk.AutoCAD
Imports Autodesk.AutoCAD.DatabaseServices

Imports Autodesk.AutoCAD.EditorInput

Partial Module idMainEditDCPlan


    ''' <summary>
    ''' Builds the electrical popup. Command suffixes idEditDCPH1 to idEditDCPH17 follow item order
    ''' with no gaps.
    ''' </summary>
    Private Sub idEditDCPlanMenuH()
        ' On Error Resume Next turns every failing COM call into a silent skip, and no error
        ' reaches the caller. If idMenuGroup is Nothing, no menu is built. If Menus.Add fails,
        ' idMenu stays empty and the sub returns without adding any items.
        On Error Resume Next
        ' Each entry below is placed at idMenu.Count + 1, past the current last position, so
        ' entries appear in code order. To insert an item, move code lines rather than edit index
        ' numbers. Each macro is a command name plus vbCr, which acts as Enter, so choosing the
        ' item runs the command at once.
        idMenu = Nothing
        ' idMenu and idMenuItem are module-level fields that all three builders share, not locals.
        ' The builders must therefore run one after another and not interleaved, or items would be
        ' added to whichever popup another builder last stored in idMenu. The string passed here
        ' is the popup's title.
        idMenu = idMenuGroup.Menus.Add("電力設備圖庫")
        If idMenu Is Nothing Then Exit Sub
        '---------------------------------------------------------------------------------------
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花電力設備", "idEditDCPH1" & vbCr)
        ' Each HelpString line must stay directly after its AddMenuItem, because the next Add
        ' overwrites idMenuItem. If that AddMenuItem fails, idMenuItem still holds the previous
        ' entry, and the help string is set on that entry again.
        idMenuItem.HelpString = idLicenseOrganization
        ' A separator also takes a position and raises idMenu.Count by one. After the first item,
        ' Count is 1 and the separator goes to 2. The next item, 平面電力設備, then goes to 3, so the
        ' positions of items and their command suffixes do not match.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '-----------------------------------------------------------------------
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "平面電力設備", "idEditDCPH2" & vbCr)
        ' Every item in all three builders gets the same HelpString, idLicenseOrganization.
        ' AutoCAD shows this on the status line when an item is highlighted, so it tells the user
        ' nothing about the item itself.
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '---------------------------------------------------------------------------------------
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "電力插座面板", "idEditDCPH3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' Two items with no separator between them form one visual group. Only an AddSeparator
        ' call splits groups.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "弱電插座面板", "idEditDCPH4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        '---------------------------------------------------------------------------------------
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "電力箱", "idEditDCPH5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' Items 5 and 6 each sit between their own separators here, while 7, 8 and 9 follow each
        ' other directly.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "電氣箱", "idEditDCPH6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '--------------------------------------------
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "接線箱", "idEditDCPH7" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "接線盒", "idEditDCPH8" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------------------------------------------------------------------------------
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "電線管", "idEditDCPH9" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '------------------------------------------------------------------------------
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "其它電力管線", "idEditDCPH10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '------------------------------------------------------------------------------
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "樑柱穿孔", "idEditDCPH11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '------------------------------------------------------------------------------
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "設備索引", "idEditDCPH12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '------------------------------------------------------------------------------
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idEditDCPH13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idEditDCPH14" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idEditDCPH15" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idEditDCPH16" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' The popup ends on an item, with no trailing separator. When every call succeeds, it
        ' holds 17 items and 9 separators, so idMenu.Count ends at 26. After the sub returns,
        ' idMenu still refers to this popup and idMenuItem to this last item.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idEditDCPH17" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Builds the water supply and drainage popup, with commands idEditDCPI1 to idEditDCPI17 in
    ''' item order.
    ''' </summary>
    Private Sub idEditDCPlanMenuI()
        ' This has the same silent-skip behaviour as idEditDCPlanMenuH. If Menus.Add fails, no
        ' items are added.
        On Error Resume Next
        ' idMenu must be cleared before Add. Under On Error Resume Next, a failed Add leaves the
        ' assignment undone. Without this reset, idMenu would still hold the popup the previous
        ' builder made, the Nothing check would pass, and these items would be appended to that
        ' other popup.
        idMenu = Nothing
        idMenu = idMenuGroup.Menus.Add("給水設備圖庫")
        If idMenu Is Nothing Then Exit Sub
        '-----------------------------------------------------------------------
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花給水設備", "idEditDCPI1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '--------------------------------------------
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "平面給水設備", "idEditDCPI2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '--------------------------------------------
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "給水排水口", "idEditDCPI3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '------------------------------------------------------------------------------
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "冷水管", "idEditDCPI4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' Two items with no separator between them are grouped. This is the same pattern as the
        ' paired socket panels in the electrical popup.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "熱水管", "idEditDCPI5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '------------------------------------------------------------------------------
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "排水管", "idEditDCPI6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "污水管", "idEditDCPI7" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "通氣管", "idEditDCPI8" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' This separator closes a group of three items, 6 to 8, the only three-item group in this
        ' popup.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '------------------------------------------------------------------------------
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "瓦斯管", "idEditDCPI9" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '------------------------------------------------------------------------------
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "其它給水管線", "idEditDCPI10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '------------------------------------------------------------------------------
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "樑柱穿孔", "idEditDCPI11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '------------------------------------------------------------------------------
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "設備索引", "idEditDCPI12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '------------------------------------------------------------------------------
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idEditDCPI13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idEditDCPI14" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idEditDCPI15" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idEditDCPI16" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' The count matches the electrical popup: 17 items plus 9 separators, so Count ends at 26
        ' when all calls succeed. There is no trailing separator.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idEditDCPI17" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Builds the air-conditioning popup. It has four more items of its own than the other two
    ''' menus, so its commands run from idEditDCPJ1 to idEditDCPJ21.
    ''' </summary>
    Private Sub idEditDCPlanMenuJ()
        ' This has the same silent-skip behaviour as the other builders. If Menus.Add fails, no
        ' items are added.
        On Error Resume Next
        ' This reset exists for the same reason as in idEditDCPlanMenuI. If Add fails, idMenu
        ' would otherwise keep the water-supply popup, and these items would be appended to it.
        idMenu = Nothing
        ' The order in which the three builders are called decides which popup is made last. That
        ' popup is the one idMenu holds when the calls finish.
        idMenu = idMenuGroup.Menus.Add("空調設備圖庫")
        If idMenu Is Nothing Then Exit Sub
        '---------------------------------------------------------------------------------------
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花空調設備", "idEditDCPJ1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '-----------------------------------------------------------------------
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "平面空調設備", "idEditDCPJ2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '---------------------------------------------------------------------------------------
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "空調開關面板", "idEditDCPJ3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '---------------------------------------------------------------------------------------
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "隱藏式室內機", "idEditDCPJ4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '-----------------------------------------------------------------------
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "空調風管", "idEditDCPJ5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "空調軟管", "idEditDCPJ6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '-----------------------------------------------------------------------
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "冷煤送入管", "idEditDCPJ7" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "冷煤回出管", "idEditDCPJ8" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '-----------------------------------------------------------------------
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "冰水送入管", "idEditDCPJ9" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "冰水回出管", "idEditDCPJ10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '-----------------------------------------------------------------------
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "空氣送入管", "idEditDCPJ11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "空氣回出管", "idEditDCPJ12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '-----------------------------------------------------------------------
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "空調排水管", "idEditDCPJ13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '-----------------------------------------------------------------------
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "其它空調管線", "idEditDCPJ14" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '------------------------------------------------------------------------------
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "樑柱穿孔", "idEditDCPJ15" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '-----------------------------------------------------------------------
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "設備索引", "idEditDCPJ16" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' This is the last separator. The five items after it form one group, the same closing
        ' block as in the other two popups.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '------------------------------------------------------------------------------
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idEditDCPJ17" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idEditDCPJ18" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idEditDCPJ19" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idEditDCPJ20" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' This is the final item. When every call succeeds, the popup holds 21 items and 12
        ' separators, so idMenu.Count ends at 33, and idMenuItem is left referring to this entry.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idEditDCPJ21" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------------------------------------------------------------------------------
    End Sub


End Module
