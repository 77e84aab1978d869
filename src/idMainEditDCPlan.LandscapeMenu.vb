' Builds a pull-down menu of landscape drawing-library commands inside the menu group held in
' idMenuGroup. One routine adds a top-level menu, fills it with five submenus (facilities,
' landscaping, decoration, equipment, piping), then appends a run of items directly on the top
' menu. Each entry carries a command string that runs when the user picks it, and each item's help
' text comes from idLicenseOrganization. The routine works through the variables idMenu, idSubMenu
' and idMenuItem, reassigning them as it goes, so they end holding the last menu, submenu and item
' it created.
Partial Module idMainEditDCPlan

    ''' <summary>
    ''' Builds the whole menu in display order. The final layout is the order of the Add calls
    ''' below, because every call appends at position Count + 1 of the menu it targets.
    ''' </summary>
    Private Sub idEditDCPlanMenuR()
        ' Every failing call below is skipped and the next line runs. A menu that cannot be fully
        ' built is left partly filled instead of raising an error to the caller.
        On Error Resume Next
        ' Cleared first because under Resume Next a failed assignment leaves the variable
        ' untouched. Without this reset, idMenu could still hold a menu from an earlier run, and
        ' the Nothing check below would not stop the routine.
        idMenu = Nothing
        ' If Menus.Add raises an error, the assignment is skipped and idMenu stays Nothing from
        ' the line above.
        idMenu = idMenuGroup.Menus.Add("景觀設施圖庫")
        ' This is the only exit point. Once the top-level menu exists, every later failure is
        ' passed over rather than ending the routine.
        If idMenu Is Nothing Then Exit Sub
        ' Indexes are one-based and read from the live count, so each call appends. The first
        ' submenu goes in at 1 while the new menu is empty, the second at 2, and so on. Separators
        ' also raise Count, so they take positions just as items do.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "景觀設施")
        ' The third argument is the command text run when the item is picked, and appending vbCr
        ' ends it like pressing Enter, so the command starts at once. Captions and command names
        ' are paired only by sitting on the same line, so moving or copying an entry must keep
        ' both together.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "高牆", "idEditDCPR1" & vbCr)
        ' The help text is copied from idLicenseOrganization when the menu is built. Changing that
        ' variable afterwards does not reach items already added.
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "矮牆", "idEditDCPR2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' Separators are stored in idMenuItem too but get no help text; the next AddMenuItem
        ' replaces the reference. If an AddMenuItem call fails, its assignment is skipped, and the
        ' HelpString line after it applies to whatever idMenuItem last held.
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "花園", "idEditDCPR3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "步道", "idEditDCPR4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "花台", "idEditDCPR5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "平台", "idEditDCPR6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "樓梯", "idEditDCPR7" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "階梯", "idEditDCPR8" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "欄杆", "idEditDCPR9" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "扶手", "idEditDCPR10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "門扇", "idEditDCPR11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "窗戶", "idEditDCPR12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "桌子", "idEditDCPR13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "椅子", "idEditDCPR14" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "車場", "idEditDCPR15" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "車道", "idEditDCPR16" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "設施", "idEditDCPR17" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "建物", "idEditDCPR18" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' Reassigning idSubMenu does not remove the previous submenu; its items stay in the menu.
        ' From here Count is read from this new, empty submenu, so its first item goes in at index
        ' 1 again.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "景觀造景")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "花卉", "idEditDCPR19" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "樹木", "idEditDCPR20" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "涼亭", "idEditDCPR21" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "石頭", "idEditDCPR22" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "假山", "idEditDCPR23" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "球場", "idEditDCPR24" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "泳池", "idEditDCPR25" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "橋樑", "idEditDCPR26" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "水池", "idEditDCPR27" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "湖泊", "idEditDCPR28" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "河流", "idEditDCPR29" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "瀑布", "idEditDCPR30" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' Command numbers carry on from 31, where the previous submenu ended at 30, so each item
        ' across the whole menu keeps its own command name.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "景觀裝飾")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "人物", "idEditDCPR31" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "動物", "idEditDCPR32" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "汽車", "idEditDCPR33" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標誌", "idEditDCPR34" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "圖案", "idEditDCPR35" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "飾品", "idEditDCPR36" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "器材", "idEditDCPR37" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電器", "idEditDCPR38" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "雜項", "idEditDCPR39" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' Holds five items, a separator, five items, a separator and two items. The piping submenu
        ' below mirrors it entry for entry, with every command number 12 higher, for example 40
        ' here and 52 there.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "景觀設備")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴設備", "idEditDCPR40" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具設備", "idEditDCPR41" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "燈具設備", "idEditDCPR42" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電力設備", "idEditDCPR43" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "給水設備", "idEditDCPR44" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "空調設備", "idEditDCPR45" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "消防設備", "idEditDCPR46" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "資訊設備", "idEditDCPR47" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "保全設備", "idEditDCPR48" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "視聽設備", "idEditDCPR49" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "指標設備", "idEditDCPR50" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "招牌設備", "idEditDCPR51" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' Keeps the equipment submenu's grouping, so a change to one list's grouping needs the
        ' same change in the other if the two are to stay aligned.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "景觀管線")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴管線", "idEditDCPR52" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具管線", "idEditDCPR53" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "燈具管線", "idEditDCPR54" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電力管線", "idEditDCPR55" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "給水管線", "idEditDCPR56" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "空調管線", "idEditDCPR57" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "消防管線", "idEditDCPR58" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "資訊管線", "idEditDCPR59" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "保全管線", "idEditDCPR60" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "視聽管線", "idEditDCPR61" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "指標管線", "idEditDCPR62" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "招牌管線", "idEditDCPR63" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' From here, entries go on idMenu itself, so indexes come from idMenu.Count, which by now
        ' counts the five submenus. This separator therefore takes index 6.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' Worked index: after the separator above, idMenu.Count is 6, so this item goes in at 7,
        ' and the next separator at 8.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "高差標示", "idEditDCPR64" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "設施索引", "idEditDCPR65" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The three region entries sit together with no separator between them, so they show as
        ' one group after the separator above.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "區域分界", "idEditDCPR66" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "區域座標", "idEditDCPR67" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "區域編號", "idEditDCPR68" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The command names here continue at 76 rather than after 68. Each caption still runs
        ' exactly the command written beside it, whatever the number.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idEditDCPR76" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idEditDCPR77" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idEditDCPR78" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idEditDCPR79" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' This is the last entry. The routine ends with no final check, so the caller gets no sign
        ' of which Add calls, if any, failed after the top-level menu was created.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idEditDCPR80" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

    End Sub
End Module
