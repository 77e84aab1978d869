' Builds one pull-down menu of drawing commands inside the host CAD application's first loaded
' menu group, adding entries one at a time in the order they appear on screen. Each entry's macro
' is a command name followed by a carriage return, so picking the entry runs that command as if it
' were typed and confirmed with Enter. Every entry shows idLicenseOrganization as its help text.
' The procedure reassigns the module-level variables idMenuGroup, idMenu, idSubMenu and idMenuItem
' as it goes, so the order of statements decides which menu or submenu each entry lands in. Errors
' are ignored throughout, so a failed step never stops the build.
Partial Module idMainR
    ''' <summary>
    ''' Private, so only code inside idMainR can call it. It takes no arguments and returns nothing;
    ''' its results are the host application's menu objects and the values left in the module-level
    ''' menu variables.
    ''' </summary>
    Private Sub idMainRMenu()
        ' Any call below that fails is skipped, execution moves to the next line, and no message
        ' appears. A failed assignment leaves its variable holding its previous value, which
        ' matters because the variables are reused. If a later AddSubMenu fails, the items meant
        ' for the new submenu are appended to the previous submenu instead. If Menus.Add fails,
        ' every following Add call fails too and no menu appears.
        On Error Resume Next
        ' ThisDrawing is the active document, so its Application is the running host. Item(0)
        ' picks the first group in its MenuGroups collection, and the new menu belongs to that
        ' group.
        idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)
        ' Menus.Add creates the pull-down with the given caption and returns it. Every top-level
        ' entry below is added to this object through idMenu.
        idMenu = idMenuGroup.Menus.Add("景觀設施圖")
        ' The position idMenu.Count + 1 is one past the current entry count, so each entry goes
        ' after everything added so far. Count rises after every add, separators and submenus
        ' included. Here Count is 0, so this item is requested at position 1, the following
        ' separator at 2 and the submenu at 3. Every add in this procedure uses the same pattern.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "建築地界", "idDrawA1" & vbCr)
        ' HelpString is the text the host shows on the status line while the entry is highlighted.
        ' Every command entry gets idLicenseOrganization, taken from that variable at the moment
        ' each line runs.
        idMenuItem.HelpString = idLicenseOrganization

        ' The separator returned here is stored in idMenuItem, but the next AddMenuItem overwrites
        ' it before anything uses it. As a result, no HelpString is ever set on a separator.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' AddSubMenu adds a cascading entry to the parent and returns the new child menu. Until
        ' the next AddSubMenu, every idSubMenu call targets this child. idSubMenu.Count counts
        ' only the child's own entries, so positions start again from 1.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "景觀設施")
        ' This submenu runs idDrawR1 through idDrawR18 in order, with 18 commands and 8
        ' separators, so its Count ends at 26. Its captions and separator layout are repeated in
        ' the 原有景觀設施 submenu further down, with idDraw0R in place of idDrawR.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "高牆", "idDrawR1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "矮牆", "idDrawR2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' Separators here split the commands into pairs: R1 with R2, R3 with R4, and so on up to
        ' R17 with R18.
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "花園", "idDrawR3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "步道", "idDrawR4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "花台", "idDrawR5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "平台", "idDrawR6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "樓梯", "idDrawR7" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "階梯", "idDrawR8" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "欄杆", "idDrawR9" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "扶手", "idDrawR10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "門扇", "idDrawR11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "窗戶", "idDrawR12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "桌子", "idDrawR13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "椅子", "idDrawR14" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "車場", "idDrawR15" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "車道", "idDrawR16" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "設施", "idDrawR17" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "建物", "idDrawR18" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' Reassigning idSubMenu sends all following idSubMenu calls into this new child, and the
        ' previous submenu is not touched again. Because the parent is idMenu, this submenu is a
        ' sibling of the previous one, not nested inside it.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "景觀造景")
        ' This submenu holds idDrawR19 to idDrawR30: 12 commands in groups of 2, 5 and 5, split by
        ' two separators, so its Count ends at 14.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "花卉", "idDrawR19" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "樹木", "idDrawR20" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "涼亭", "idDrawR21" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "石頭", "idDrawR22" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "假山", "idDrawR23" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "球場", "idDrawR24" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "泳池", "idDrawR25" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "橋樑", "idDrawR26" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "水池", "idDrawR27" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "湖泊", "idDrawR28" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "河流", "idDrawR29" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "瀑布", "idDrawR30" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' The third sibling submenu holds idDrawR31 to idDrawR39: 9 commands in groups of 2, 3, 3
        ' and 1 with three separators, so its Count ends at 12.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "景觀裝飾")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "人物", "idDrawR31" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "動物", "idDrawR32" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "汽車", "idDrawR33" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標誌", "idDrawR34" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "圖案", "idDrawR35" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "飾品", "idDrawR36" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "器材", "idDrawR37" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電器", "idDrawR38" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "雜項", "idDrawR39" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' The fourth sibling submenu holds idDrawR40 to idDrawR51: 12 commands in groups of 5, 5
        ' and 2, for 14 entries in all.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "景觀設備")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴設備", "idDrawR40" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具設備", "idDrawR41" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "燈具設備", "idDrawR42" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電力設備", "idDrawR43" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "給水設備", "idDrawR44" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "空調設備", "idDrawR45" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "消防設備", "idDrawR46" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "資訊設備", "idDrawR47" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "保全設備", "idDrawR48" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "視聽設備", "idDrawR49" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "指標設備", "idDrawR50" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "招牌設備", "idDrawR51" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' The fifth sibling submenu holds idDrawR52 to idDrawR63. It uses the same 5, 5, 2
        ' grouping and the same caption prefixes as the previous submenu, with each caption ending
        ' in 管線 instead of 設備. Unlike the other four, it has no idDraw0R counterpart below,
        ' because the 0R series stops at 51.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "景觀管線")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴管線", "idDrawR52" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具管線", "idDrawR53" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "燈具管線", "idDrawR54" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電力管線", "idDrawR55" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "給水管線", "idDrawR56" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "空調管線", "idDrawR57" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "消防管線", "idDrawR58" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "資訊管線", "idDrawR59" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "保全管線", "idDrawR60" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "視聽管線", "idDrawR61" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "指標管線", "idDrawR62" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "招牌管線", "idDrawR63" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' From here, entries go back to the top level through idMenu. idSubMenu still refers to
        ' the 景觀管線 submenu, but nothing uses it until the 區域塗示 submenu reassigns it.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The top-level commands continue the numbering: idDrawR64 here, idDrawR65 after the next
        ' separator, then idDrawR66 to idDrawR68 as a group of three.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "高差標示", "idDrawR64" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "設施索引", "idDrawR65" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "區域分界", "idDrawR66" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "區域座標", "idDrawR67" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "區域編號", "idDrawR68" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' This submenu has seven entries, idDrawR69 to idDrawR75, with no separators. The digits 1
        ' to 7 in the captions are plain displayed text, not accelerators, since no & comes before
        ' them.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "區域塗示")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "1. 純黑色", "idDrawR69" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "2. 暗灰階", "idDrawR70" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "3. 深灰階", "idDrawR71" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "4. 中灰階", "idDrawR72" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "5. 淺灰階", "idDrawR73" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "6. 淡灰階", "idDrawR74" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "7. 純白色", "idDrawR75" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' A separator, then six plain top-level commands, idDrawR76 to idDrawR81, which end the
        ' idDrawR series.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The spaces inside this caption are part of the displayed text only. The macro is just
        ' idDrawR76 and a carriage return.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idDrawR76" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idDrawR77" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idDrawR78" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idDrawR79" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idDrawR80" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "建立圖例", "idDrawR81" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' The existing-items submenus that follow repeat the first four idDrawR submenus entry for
        ' entry. They use the same captions under 原有-prefixed submenu titles, the same separators
        ' and the same order, and each macro idDraw0Rn matches idDrawRn. Changing an entry in one
        ' block without the other breaks this pairing.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' This submenu has 26 entries: idDraw0R1 to idDraw0R18 in pairs, with 8 separators,
        ' mirroring the submenu for idDrawR1 to idDrawR18.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "原有景觀設施")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "高牆", "idDraw0R1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "矮牆", "idDraw0R2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "花園", "idDraw0R3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "步道", "idDraw0R4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "花台", "idDraw0R5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "平台", "idDraw0R6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "樓梯", "idDraw0R7" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "階梯", "idDraw0R8" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "欄杆", "idDraw0R9" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "扶手", "idDraw0R10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "門扇", "idDraw0R11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "窗戶", "idDraw0R12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "桌子", "idDraw0R13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "椅子", "idDraw0R14" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "車場", "idDraw0R15" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "車道", "idDraw0R16" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "設施", "idDraw0R17" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "建物", "idDraw0R18" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' This submenu mirrors the idDrawR19 to idDrawR30 submenu: 12 commands in groups of 2, 5
        ' and 5, with the same captions.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "原有景觀造景")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "花卉", "idDraw0R19" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "樹木", "idDraw0R20" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "涼亭", "idDraw0R21" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "石頭", "idDraw0R22" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "假山", "idDraw0R23" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "球場", "idDraw0R24" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "泳池", "idDraw0R25" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "橋樑", "idDraw0R26" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "水池", "idDraw0R27" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "湖泊", "idDraw0R28" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "河流", "idDraw0R29" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "瀑布", "idDraw0R30" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' This submenu mirrors the idDrawR31 to idDrawR39 submenu: 9 commands in groups of 2, 3, 3
        ' and 1.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "原有景觀裝飾")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "人物", "idDraw0R31" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "動物", "idDraw0R32" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "汽車", "idDraw0R33" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標誌", "idDraw0R34" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "圖案", "idDraw0R35" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "飾品", "idDraw0R36" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "器材", "idDraw0R37" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電器", "idDraw0R38" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "雜項", "idDraw0R39" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' This submenu mirrors the idDrawR40 to idDrawR51 submenu: 12 commands in groups of 5, 5
        ' and 2. It is the last 原有 submenu, so idDraw0R51 is the highest number in that series.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "原有景觀設備")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴設備", "idDraw0R40" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具設備", "idDraw0R41" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "燈具設備", "idDraw0R42" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電力設備", "idDraw0R43" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "給水設備", "idDraw0R44" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "空調設備", "idDraw0R45" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "消防設備", "idDraw0R46" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "資訊設備", "idDraw0R47" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "保全設備", "idDraw0R48" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "視聽設備", "idDraw0R49" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "指標設備", "idDraw0R50" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "招牌設備", "idDraw0R51" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' A top-level separator before the reference submenu. The next AddSubMenu reassigns
        ' idSubMenu again, so the entries up to the final top-level separator go into this
        ' submenu.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "參考設備")
        ' In a menu caption, "&" before a letter marks that letter as the keyboard accelerator,
        ' and the "&" itself is not shown. The idDrawRef macro names are written out separately in
        ' each call and are not built from the caption letter.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "傢俱配置 &A", "idDrawRefQ" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "天花配置 &B", "idDrawRefB" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴設備 &E", "idDrawRefE" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具設備 &F", "idDrawRefF" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "燈具設備 &G", "idDrawRefG" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電力設備 &H", "idDrawRefH" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "給水設備 &I", "idDrawRefI" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "空調設備 &J", "idDrawRefJ" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "消防設備 &K", "idDrawRefK" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "資訊設備 &L", "idDrawRefL" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "保全設備 &M", "idDrawRefM" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "視聽設備 &N", "idDrawRefN" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "指標設備 &O", "idDrawRefO" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "招牌設備 &P", "idDrawRefP" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "景觀設施 &R", "idDrawRefR" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' The last four entries in this submenu have no accelerator letter and use descriptive
        ' idDrawRef suffixes rather than single letters. idDrawRefHatch and idDrawRefHatchOff sit
        ' together with no separator between them.
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "區域編號", "idDrawRefShowNo" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材圖案", "idDrawRefD3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "牆柱塗示", "idDrawRefHatch" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "關閉塗示", "idDrawRefHatchOff" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' Back on the top level for the final entry. When the procedure returns, idSubMenu is left
        ' holding the reference submenu and idMenuItem the last item added.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' idDrawRDCoff is the last entry added, so its Count + 1 position places it at the bottom
        ' of the menu.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "關閉圖庫", "idDrawRDCoff" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
    End Sub
End Module
