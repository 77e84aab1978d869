' Builds three equipment drawing-library pull-down menus (fire protection, information and
' security) inside the menu group held in idMenuGroup. Each Sub adds one named menu, then appends
' items that run AutoCAD commands, with separators between groups. The Subs share the module-level
' idMenu and idMenuItem variables, so they reuse the same slots one after another and keep no
' reference to earlier menus. idMenuGroup must already refer to a menu group before any of them
' runs; otherwise no menu is added and the Sub returns early.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainEditDCPlan

    '消防設備
    Private Sub idEditDCPlanMenuK()
        ' Under this handler a failing interop call is skipped and the next line runs, so one bad
        ' item does not stop the rest of the menu from being built.
        On Error Resume Next
        ' Clearing idMenu first matters because a failed Add leaves the assignment undone. Without
        ' this line, idMenu would still hold the menu from an earlier call, and every item below
        ' would be appended to that wrong menu.
        idMenu = Nothing
        idMenu = idMenuGroup.Menus.Add("消防設備圖庫")
        ' Reached when Add raised an error, for example when idMenuGroup is Nothing, so no items
        ' are built.
        If idMenu Is Nothing Then Exit Sub
        ' Index Count + 1 always appends at the end. The first item goes in at 1, which makes
        ' Count 1, so the separator lands at 2 and the next item at 3. The macro text is the
        ' command name followed by a carriage return, which acts like pressing Enter at the
        ' command line so the command runs.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花消防設備", "idEditDCPK1" & vbCr)
        ' Each item gets the same help string, which AutoCAD shows in the status bar while the
        ' item is highlighted.
        idMenuItem.HelpString = idLicenseOrganization
        ' Separators are menu items too, so the returned object is stored in idMenuItem and each
        ' separator raises Count like any other entry.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "平面消防設備", "idEditDCPK2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "消防開關面板", "idEditDCPK3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "消防箱", "idEditDCPK4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' This item and the next have no separator between them, so the two pipe types appear as
        ' one group. The pipe-line items further down are grouped the same way.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "消防給水管", "idEditDCPK5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "自動灑水管", "idEditDCPK6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "火警系統管線", "idEditDCPK7" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "廣播系統管線", "idEditDCPK8" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "緊急照明管線", "idEditDCPK9" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "排煙吸氣管", "idEditDCPK10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "空氣供給管", "idEditDCPK11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "其它消防管線", "idEditDCPK12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "樑柱穿孔", "idEditDCPK13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "設備索引", "idEditDCPK14" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The last five items, from centre line to legend, form one group with no separators
        ' between them. They are numbered 15 to 19 to continue the K command sequence.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idEditDCPK15" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idEditDCPK16" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idEditDCPK17" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idEditDCPK18" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idEditDCPK19" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
    End Sub

    '資訊設備
    Private Sub idEditDCPlanMenuL()
        ' The information-equipment menu uses the same error handling, reset and early-exit
        ' pattern as the fire menu, with 13 items whose commands are numbered L1 to L13.
        On Error Resume Next
        ' This reset is again needed so a failed Add below is detected instead of reusing the fire
        ' menu left in idMenu.
        idMenu = Nothing
        idMenu = idMenuGroup.Menus.Add("資訊設備圖庫")
        If idMenu Is Nothing Then Exit Sub
        ' Each item label maps to the command with the same position number. Inserting or removing
        ' an item means renumbering the later command names so labels and commands stay matched.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花資訊設備", "idEditDCPL1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "平面資訊設備", "idEditDCPL2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "資訊插座面板", "idEditDCPL3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "資訊設備箱", "idEditDCPL4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "資訊線管", "idEditDCPL5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "其它資訊管線", "idEditDCPL6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "樑柱穿孔", "idEditDCPL7" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "設備索引", "idEditDCPL8" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The shared drafting items (centre line, dimension, text, detail frame, legend) here are
        ' L9 to L13, rather than K15 to K19 as in the fire menu.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idEditDCPL9" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idEditDCPL10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idEditDCPL11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idEditDCPL12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idEditDCPL13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
    End Sub

    '保全設備
    Private Sub idEditDCPlanMenuM()
        ' The security menu mirrors the information menu item for item. Only the labels and the M
        ' command prefix differ.
        On Error Resume Next
        idMenu = Nothing
        idMenu = idMenuGroup.Menus.Add("保全設備圖庫")
        ' An early return here leaves the security menu out while the other two menus built by
        ' this module are unaffected.
        If idMenu Is Nothing Then Exit Sub
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花保全設備", "idEditDCPM1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "平面保全設備", "idEditDCPM2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "保全開關面板", "idEditDCPM3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "保全設備箱", "idEditDCPM4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "保全線管", "idEditDCPM5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "其它保全管線", "idEditDCPM6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "樑柱穿孔", "idEditDCPM7" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "設備索引", "idEditDCPM8" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The closing drafting group runs M9 to M13 and, as in the other two menus, has no
        ' separators.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idEditDCPM9" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idEditDCPM10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idEditDCPM11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idEditDCPM12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' If this last call fails, the error is ignored and idMenuItem still points at the
        ' previous item, so the next line sets that item's help string again.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idEditDCPM13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
    End Sub


End Module
