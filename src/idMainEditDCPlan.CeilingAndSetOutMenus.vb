Imports System.Data.OleDb
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.GraphicsInterface
Imports Autodesk.AutoCAD.ApplicationServices.Application
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainEditDCPlan
    '----------------------[天花配置圖庫]---------------------
    Private Sub idEditDCPlanMenuB()
        ' A failing call does not stop the sub. Execution moves to the next line, so later items
        ' still get added, to whatever menu or item the shared fields last held.
        On Error Resume Next
        ' The field is cleared first so the check two lines down tests this call's result. Under
        ' On Error Resume Next, a failed Menus.Add skips the assignment and would otherwise leave
        ' the menu from an earlier builder in idMenu.
        idMenu = Nothing
        idMenu = idMenuGroup.Menus.Add("天花配置圖庫")
        ' Leaving here on a failed Add keeps the items below from being appended to no menu. Each
        ' of them would fail silently anyway.
        If idMenu Is Nothing Then Exit Sub
        ' Count + 1 always appends. Separators and the sub-menu entry count toward Count too. For
        ' example, after two items and one separator Count is 3, so the next item goes at index 4.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "可  見  樑", "idEditDCPB1" & vbCr)
        ' Every real entry in these menus gets the same help text, read from idLicenseOrganization
        ' while the menu is built. Setting that field after the build does not change items
        ' already made.
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "隱  藏  樑", "idEditDCPB2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' The separator is stored in idMenuItem only to be discarded. No help text is set on
        ' separators.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花屋簷", "idEditDCPB3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "遮  雨  棚", "idEditDCPB4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' Worked index: the entries so far are B1, B2, a separator, B3, B4 and another separator,
        ' so Count is 6 and this item goes at 7.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "造型天花", "idEditDCPB5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "暗架天花", "idEditDCPB6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "明架天花", "idEditDCPB7" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "光溝天花", "idEditDCPB8" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "包樑天花", "idEditDCPB9" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' This entry sits alone between two separators. The same holds for the door-frame entry
        ' further down.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花線板", "idEditDCPB10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天  井  窗", "idEditDCPB11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "窗  帘  盒", "idEditDCPB12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "維  修  孔", "idEditDCPB13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "門扇上框", "idEditDCPB14" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' No separator follows these two items. They share one group with the lighting sub-menu
        ' and the two items added after it, up to the separator before the air-conditioning entry.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "衛浴設備", "idEditDCPB15" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "廚具設備", "idEditDCPB16" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' The sub-menu is itself an entry in idMenu, placed after the two equipment items above
        ' it. Items for it are indexed by idSubMenu.Count, not idMenu.Count.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "燈具設備")
        ' The sub-menu starts empty, so its first item goes at index 1. After this item and the
        ' separator, the next one goes at 3. Command numbers run on from the parent, B17 to B24,
        ' and the parent resumes at B25.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "吊式燈", "idEditDCPB17" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "嵌入燈", "idEditDCPB18" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "吸頂燈", "idEditDCPB19" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "軌道燈", "idEditDCPB20" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "ＯＡ燈", "idEditDCPB21" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "吊扇燈", "idEditDCPB22" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "隱藏天燈", "idEditDCPB23" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "天花燈具", "idEditDCPB24" & vbCr)
        ' This is the last sub-menu entry. The sub-menu ends with eight items and five separators,
        ' 13 entries in all.
        idMenuItem.HelpString = idLicenseOrganization


        ' Adding resumes on idMenu, so these items come after the lighting sub-menu in the parent
        ' menu.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "電力設備", "idEditDCPB25" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "給水設備", "idEditDCPB26" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "空調設備", "idEditDCPB27" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "消防設備", "idEditDCPB28" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "資訊設備", "idEditDCPB29" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "保全設備", "idEditDCPB30" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "視聽設備", "idEditDCPB31" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "指標設備", "idEditDCPB32" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "招牌設備", "idEditDCPB33" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' This separator closes the library entries and opens the shared drafting block. Its five
        ' labels match those closing the other menus, but here they run the B34 to B38 commands.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idEditDCPB34" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idEditDCPB35" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idEditDCPB36" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idEditDCPB37" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idEditDCPB38" & vbCr)
        ' This is the last entry of the parent menu, with no trailing separator. The parent ends
        ' with 40 entries: 35 items, counting the sub-menu, and 5 separators.
        idMenuItem.HelpString = idLicenseOrganization
    End Sub

    '----------------------[平面放樣圖庫]----------------------
    Private Sub idEditDCPlanMenuC1()
        ' The macro names in this menu and in the ceiling setting-out menu follow separate
        ' numbering. Each macro must stay unique so that items do not run each other's commands.
        On Error Resume Next
        idMenu = Nothing
        idMenu = idMenuGroup.Menus.Add("平面放樣圖庫")
        If idMenu Is Nothing Then Exit Sub
        ' Until the shared block, a separator follows each entry, so indices step by two. C129
        ' goes at 1, C130 at 3, C131 at 5, C132 at 7 and C133 at 9.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "立面索引標示", "idEditDCPC129" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "大樣索引標示", "idEditDCPC130" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "門扇索引標示", "idEditDCPC131" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "窗戶索引標示", "idEditDCPC132" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "地坪高差標示", "idEditDCPC133" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The separator before this line took index 10, so the shared block fills indices 11 to
        ' 15. The five entries have no separators between them.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idEditDCPC134" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idEditDCPC135" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idEditDCPC136" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idEditDCPC137" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idEditDCPC138" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
    End Sub
    '----------------------[天花放樣圖庫]----------------------
    Private Sub idEditDCPlanMenuC2()
        ' The ceiling setting-out menu repeats the labels of the floor menu's annotation group but
        ' runs its own DCPC2x commands.
        On Error Resume Next
        idMenu = Nothing
        idMenu = idMenuGroup.Menus.Add("天花放樣圖庫")
        If idMenu Is Nothing Then Exit Sub
        ' This menu has only two library entries before the shared block. The shared tools
        ' therefore take C23 to C27 here.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花高度標示", "idEditDCPC21" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "大樣索引標示", "idEditDCPC22" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' With two items and two separators already added, Count is 4, so the shared block starts
        ' at index 5.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idEditDCPC23" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idEditDCPC24" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idEditDCPC25" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idEditDCPC26" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' This is the final entry, at index 9. Like the other builders, the menu ends without a
        ' trailing separator.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idEditDCPC27" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
    End Sub
End Module
