' Adds one pull-down menu of existing-ceiling entries to the AutoCAD menu group held in
' idMenuGroup, through the AutoCAD COM interop objects. Each entry's macro is a command name from
' idXLayer0B1 to idXLayer0B38 with a carriage return appended, so picking the entry runs that
' command. Entries 17 to 24 sit in a nested lighting submenu. The procedure keeps no state of its
' own: it reuses the module-level idMenu, idSubMenu and idMenuItem variables, so idMenuGroup must
' be set before the call, and afterwards those variables point at this menu's last objects.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainExchangeLayers
    '=======================================================

    '-------------------------------------------------------
    '=======================================================
    Private Sub idMainXLayers0B()
        ' Any failing interop call below is skipped and the next line still runs, so a partly
        ' built menu can result with no error raised to the caller.
        On Error Resume Next
        '=======================================================
        idMenu = idMenuGroup.Menus.Add("原有天花")
        ' Each position is Count + 1, read just before the call, and Count grows with every item,
        ' separator and submenu, so entries land in the order written; after this first item Count
        ' is 1, so the next item gets 2. The vbCr ends the command name as if Enter were pressed.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原可  見  樑", "idXLayer0B1" & vbCr)
        ' Every entry gets the same help text from idLicenseOrganization, which AutoCAD shows in
        ' the status bar while the entry is highlighted.
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原隱  藏  樑", "idXLayer0B2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' A separator takes a position like any item, so it also raises Count; the returned object
        ' only overwrites idMenuItem and is not used.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原天花屋簷", "idXLayer0B3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原遮  雨  棚", "idXLayer0B4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原造型天花", "idXLayer0B5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原暗架天花", "idXLayer0B6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原明架天花", "idXLayer0B7" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原光溝天花", "idXLayer0B8" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原包樑天花", "idXLayer0B9" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原天花線板", "idXLayer0B10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原天  井  窗", "idXLayer0B11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原窗  帘  盒", "idXLayer0B12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原維  修  孔", "idXLayer0B13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原門扇上框", "idXLayer0B14" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原衛浴設備", "idXLayer0B15" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原廚具設備", "idXLayer0B16" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' The submenu takes the next top-level slot after the idXLayer0B16 entry, and the items
        ' below use idSubMenu.Count, so their positions start over inside the submenu.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "原燈具設備")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原吊式燈", "idXLayer0B17" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原嵌入燈", "idXLayer0B18" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原吸頂燈", "idXLayer0B19" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原軌道燈", "idXLayer0B20" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原ＯＡ燈", "idXLayer0B21" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原吊扇燈", "idXLayer0B22" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原隱藏天燈", "idXLayer0B23" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原天花燈具", "idXLayer0B24" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' From here entries go back on idMenu, so idXLayer0B25 follows the submenu in the
        ' top-level list instead of being nested in it.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原電力設備", "idXLayer0B25" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原給水設備", "idXLayer0B26" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原空調設備", "idXLayer0B27" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原消防設備", "idXLayer0B28" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原資訊設備", "idXLayer0B29" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原保全設備", "idXLayer0B30" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原視聽設備", "idXLayer0B31" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原指標設備", "idXLayer0B32" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原招牌設備", "idXLayer0B33" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '=======================================================
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' This last block, after a separator, holds drafting entries such as centre lines,
        ' dimensions, text notes, detail frames and legends rather than ceiling elements or
        ' equipment.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原中  心  線", "idXLayer0B34" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原標註尺寸", "idXLayer0B35" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原文字說明", "idXLayer0B36" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原詳大樣框", "idXLayer0B37" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' The 0B command numbers follow the order in which entries are added across the menu and
        ' its submenu, with no gaps: 1 to 16 at the top level, 17 to 24 in the submenu, then 25 to
        ' this final 38.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原圖例說明", "idXLayer0B38" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '=======================================================
    End Sub

End Module
