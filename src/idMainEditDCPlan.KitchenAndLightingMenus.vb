' Builds two popup menus in an AutoCAD menu group through the COM interop API: a kitchen equipment
' library and a lighting equipment library. Each menu item sends a command name followed by a
' carriage return to the command line. Both subs share the module-level variables idMenuGroup,
' idMenu and idMenuItem, so idMenuGroup must be set before either runs. Each sub leaves idMenu
' pointing at the menu it just built.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainEditDCPlan

    Private Sub idEditDCPlanMenuF()
        ' Any failing call is skipped and the next line runs, so one bad entry doesn't stop the
        ' rest of the menu being built. A failed step leaves idMenuItem holding whatever object it
        ' held before. idMenuGroup must already be set before this sub is called.
        On Error Resume Next
        ' idMenu is cleared first so that if Menus.Add fails under Resume Next, idMenu stays
        ' Nothing and the check below exits. Without the reset, the items would be appended to
        ' whatever menu an earlier call left in idMenu.
        idMenu = Nothing
        ' The returned popup menu starts empty, so every index computed below starts from a Count
        ' of zero.
        idMenu = idMenuGroup.Menus.Add("廚具設備圖庫")
        If idMenu Is Nothing Then Exit Sub
        ' Count + 1 always appends at the end. The first item gets index 1. After the separator on
        ' the next line, Count is 2, so the next item gets index 3, because separators take
        ' positions too. The trailing vbCr acts as Enter, so choosing the item runs idEditDCPF1 at
        ' once.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花廚具設備", "idEditDCPF1" & vbCr)
        ' HelpString is the status-bar text AutoCAD shows while the item is highlighted. Every
        ' item in both menus gets the same idLicenseOrganization value.
        idMenuItem.HelpString = idLicenseOrganization
        ' Separators are stored in idMenuItem too, but no HelpString is set on them.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' Command names idEditDCPF1 to idEditDCPF19 run in the same order as the menu entries, so
        ' inserting an entry in the middle means renumbering or accepting out-of-order names.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "廚具高櫃 (A)", "idEditDCPF2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "廚具高吊櫃 (A)", "idEditDCPF3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "廚具中吊櫃 (A)", "idEditDCPF4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "廚具低吊櫃 (A)", "idEditDCPF5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "廚具矮櫃 (A)", "idEditDCPF6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "廚具層板 (A)", "idEditDCPF7" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The next three items are grouped with no separator between them, as are the four cabinet
        ' items above.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "廚具設備", "idEditDCPF8" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "廚具電器", "idEditDCPF9" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "廚具五金", "idEditDCPF10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "廚具排煙管", "idEditDCPF11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "其它廚具管線", "idEditDCPF12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "樑柱穿孔", "idEditDCPF13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "設備索引", "idEditDCPF14" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The last five labels match the last five of the lighting menu, but here they call the
        ' idEditDCPF15 to idEditDCPF19 commands, not the G-series ones.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idEditDCPF15" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idEditDCPF16" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idEditDCPF17" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idEditDCPF18" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idEditDCPF19" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
    End Sub

    Private Sub idEditDCPlanMenuG()
        ' Same skip-on-error behaviour as the kitchen menu, so a failed AddMenuItem leaves the
        ' previous item in idMenuItem and its HelpString is rewritten harmlessly.
        On Error Resume Next
        ' Reset for the same reason as in idEditDCPlanMenuF. Otherwise, a failed Add here would
        ' append lighting items to the kitchen menu still held in idMenu.
        idMenu = Nothing
        ' A failure here ends the sub before any item is added, leaving the menu group otherwise
        ' unchanged.
        idMenu = idMenuGroup.Menus.Add("燈具設備圖庫")
        If idMenu Is Nothing Then Exit Sub
        ' The entries labelled (B), idEditDCPG1 to idEditDCPG8, come first, before the first
        ' separator.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "吊式燈（天花燈具 B）", "idEditDCPG1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "嵌入燈 (B)", "idEditDCPG2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "吸頂燈 (B)", "idEditDCPG3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "軌道燈 (B)", "idEditDCPG4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "ＯＡ燈 (B)", "idEditDCPG5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "吊扇燈 (B)", "idEditDCPG6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "隱藏天燈 (B)", "idEditDCPG7" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花燈具 (B)", "idEditDCPG8" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' This separator splits the (B)-labelled entries from the (A)-labelled entries idEditDCPG9
        ' to idEditDCPG17.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "壁燈（平面燈具 A）", "idEditDCPG9" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "檯燈 (A)", "idEditDCPG10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "落地燈 (A)", "idEditDCPG11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "地板燈 (A)", "idEditDCPG12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "庭園燈 (A)", "idEditDCPG13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "水底燈 (A)", "idEditDCPG14" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "隱藏牆燈 (A)", "idEditDCPG15" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "隱藏地燈 (A)", "idEditDCPG16" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "平面燈具 (A)", "idEditDCPG17" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The switch panel item sits alone between two separators, like the single-item groups in
        ' the kitchen menu.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "燈具開關面板", "idEditDCPG18" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' Four switch control line entries, idEditDCPG19 to idEditDCPG22, follow with no
        ' separators between them.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "單切開關控制線", "idEditDCPG19" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "雙切開關控制線", "idEditDCPG20" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "三切開關控制線", "idEditDCPG21" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "四切開關控制線", "idEditDCPG22" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "其它燈具管線", "idEditDCPG23" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The beam and column drilling item and the equipment index item share labels with the
        ' kitchen menu but call idEditDCPG24 and idEditDCPG25.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "樑柱穿孔", "idEditDCPG24" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "設備索引", "idEditDCPG25" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The closing five items have no separators between them and end at idEditDCPG30, so this
        ' menu holds 30 commands against the kitchen menu's 19.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idEditDCPG26" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idEditDCPG27" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idEditDCPG28" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idEditDCPG29" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idEditDCPG30" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
    End Sub

End Module
