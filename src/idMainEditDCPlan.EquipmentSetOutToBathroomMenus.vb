' Builds five pop-up menus inside idMenuGroup: a ceiling layout library, ceiling, wall and floor
' material libraries, and a bathroom equipment library. Each sub clears the shared idMenu, adds a
' menu under its own title, and then appends command items and separators at idMenu.Count + 1, so
' the on-screen order is the order of the calls. The subs share idMenu and idMenuItem with the
' rest of the module and leave them pointing at the last menu and entry built. idMenuGroup must be
' set before any of them runs; otherwise, under On Error Resume Next, the Add call fails silently
' and the sub exits having added nothing.
#Region " 工具列 "
Partial Module idMainEditDCPlan


    ''' <summary>
    ''' Builds the ceiling layout library as nine entries: the height-marking item at 1, a separator
    ''' at 2, the detail index item at 3, a separator at 4, then the five drawing aids at 5 through
    ''' 9.
    ''' </summary>
    Private Sub idEditDCPlanMenuC3()
        ' Errors are skipped, not raised. If Menus.Add fails, idMenu stays empty and the sub
        ' returns without adding any items.
        On Error Resume Next
        ''''' 3 : 天設放樣圖庫
        idMenu = Nothing
        idMenu = idMenuGroup.Menus.Add("天設放樣圖庫")
        If idMenu Is Nothing Then Exit Sub
        ' Passing idMenu.Count + 1 appends rather than inserts. Count is 0 here, so this item
        ' takes index 1, and each later call sees a count already raised by one, separators
        ' included.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花高度標示", "idEditDCPC31" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' AddSeparator also returns an entry into idMenuItem. The next AddMenuItem replaces it, so
        ' a separator never gets a HelpString.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "大樣索引標示", "idEditDCPC32" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The closing five entries (centre line, dimensions, text, detail frame and legend) recur
        ' in every menu of this file, each time with its own macro name.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idEditDCPC33" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idEditDCPC34" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idEditDCPC35" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idEditDCPC36" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idEditDCPC37" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
    End Sub


    ''' <summary>
    ''' Builds the ceiling material library as seven entries: the marking item, a separator, then
    ''' the five shared drawing aids at indices 3 to 7.
    ''' </summary>
    Private Sub idEditDCPlanMenuD1()
        ' ******************************************
        ' 彈出型功能表 : D 材料計畫
        ' ******************************************
        On Error Resume Next
        ''''' D1 : 天花材料
        idMenu = Nothing
        ' idMenu is cleared just above so that a failed Add cannot leave the previous sub's menu
        ' in place. Without that reset, these items would be appended to the older menu.
        idMenu = idMenuGroup.Menus.Add("天花材料圖庫")
        If idMenu Is Nothing Then Exit Sub
        ' The macro is the command name with vbCr appended, which acts as the Enter key, so the
        ' command runs as soon as the item is chosen. The name must match the command exactly,
        ' because the text is sent as written.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花材料標示", "idEditDCPD11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idEditDCPD12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idEditDCPD13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idEditDCPD14" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idEditDCPD15" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idEditDCPD16" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' ******************************************
        ' 彈出型功能表 : D 材料計畫
        ' ******************************************
    End Sub


    ''' <summary>
    ''' Same seven-entry layout as the ceiling material menu, but under a wall material title and
    ''' with macros numbered D21 to D26.
    ''' </summary>
    Private Sub idEditDCPlanMenuD2()
        ' ******************************************
        ' 彈出型功能表 : D 材料計畫
        ' ******************************************
        On Error Resume Next
        ''''' D2 : 牆面材料
        idMenu = Nothing
        ' Each sub passes its own title, so the five menus sit under distinct names in
        ' idMenuGroup.
        idMenu = idMenuGroup.Menus.Add("牆面材料圖庫")
        If idMenu Is Nothing Then Exit Sub
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "牆面材料標示", "idEditDCPD21" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idEditDCPD22" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idEditDCPD23" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idEditDCPD24" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idEditDCPD25" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idEditDCPD26" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' ******************************************
        ' 彈出型功能表 : D 材料計畫
        ' ******************************************
    End Sub
    ''' <summary>
    ''' Builds the floor material library in four separator-divided groups: marking at 1,
    ''' level-difference marking at 3, the two pattern items at 5 and 6, and the drawing aids at 8
    ''' through 12.
    ''' </summary>
    Private Sub idEditDCPlanMenuD3()
        ' ******************************************
        ' 彈出型功能表 : D 材料計畫
        ' ******************************************
        On Error Resume Next
        ''''' D3 : 地坪材料
        idMenu = Nothing
        idMenu = idMenuGroup.Menus.Add("地坪材料圖庫")
        If idMenu Is Nothing Then Exit Sub
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "地坪材料標示", "idEditDCPD31" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "地坪高差標示", "idEditDCPD32" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "地材外框圖案", "idEditDCPD33" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "地材細部圖案", "idEditDCPD34" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' These macros carry the names idEditDCPD312 to idEditDCPD316 as written, not a
        ' continuation from D34. The menu sends whatever text stands here.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idEditDCPD312" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idEditDCPD313" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idEditDCPD314" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idEditDCPD315" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idEditDCPD316" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' ******************************************
        ' 彈出型功能表 : D 材料計畫
        ' ******************************************
    End Sub

    ''' <summary>
    ''' Builds the bathroom equipment library, the longest menu in the file: 24 command items and 12
    ''' separators, so the final legend item lands at index 36.
    ''' </summary>
    Private Sub idEditDCPlanMenuE()
        ' ******************************************
        ' 彈出型功能表 : E 衛浴計畫
        ' ******************************************
        On Error Resume Next
        ''''' E : 衛浴設備平面
        idMenu = Nothing
        ' If idMenuGroup is not set, this line raises an error that On Error Resume Next swallows.
        ' idMenu then stays Nothing and the check below ends the sub.
        idMenu = idMenuGroup.Menus.Add("衛浴設備圖庫")
        If idMenu Is Nothing Then Exit Sub
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花衛浴設備", "idEditDCPE1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' With the ceiling item at 1 and the separator at 2, the toilet, basin and bathtub items
        ' take indices 3, 4 and 5.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "馬桶 (A)", "idEditDCPE2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "臉盆 (A)", "idEditDCPE3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "浴缸 (A)", "idEditDCPE4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "淋浴全高隔間 (A)", "idEditDCPE5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "淋浴中高隔間 (A)", "idEditDCPE6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' Each cabinet kind sits in its own separator group: the tall cabinet at 10, the three
        ' hanging cabinets at 12 to 14, the low cabinet at 16 and the shelf at 18.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "衛浴高櫃 (A)", "idEditDCPE7" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "衛浴高吊櫃 (A)", "idEditDCPE8" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "衛浴中吊櫃 (A)", "idEditDCPE9" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "衛浴低吊櫃 (A)", "idEditDCPE10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "衛浴矮櫃 (A)", "idEditDCPE11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "衛浴層板 (A)", "idEditDCPE12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' Fixtures, appliances and hardware share one group at indices 20 to 22. Exhaust ducting,
        ' other piping, beam penetrations and the equipment index follow, each alone between
        ' separators.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "衛浴設備", "idEditDCPE13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "衛浴電器", "idEditDCPE14" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "衛浴五金", "idEditDCPE15" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "衛浴排氣管", "idEditDCPE16" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "其它衛浴管線", "idEditDCPE17" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "樑柱穿孔", "idEditDCPE18" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "設備索引", "idEditDCPE19" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The five shared drawing aids occupy indices 32 to 36, after the separator at 31 that
        ' follows the equipment index item.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idEditDCPE20" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idEditDCPE21" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idEditDCPE22" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idEditDCPE23" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' HelpString is set after every command item in this file, always to the same
        ' idLicenseOrganization value, so all entries in all five menus carry identical help text.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idEditDCPE24" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' ******************************************
        ' 彈出型功能表 : E 衛浴計畫
        ' ******************************************
    End Sub


End Module
#End Region
