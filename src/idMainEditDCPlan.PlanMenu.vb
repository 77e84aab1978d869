Partial Module idMainEditDCPlan

#Region "插入圖塊"

    '圖庫 選單 中文 A
    Private Sub idEditDCPlanMenuA()
        ' With On Error Resume Next, a failing call is skipped and the next line runs. A failed
        ' assignment leaves its variable holding the earlier object, so the entries after it go
        ' into whatever menu or submenu that variable last held. No error ever reaches the caller.
        On Error Resume Next
        ' Adding to the group's Menus creates the popup but does not by itself place it on the
        ' menu bar.
        idMenu = Nothing
        ' Because idMenu was set to Nothing just before, a failed Add, for example when
        ' idMenuGroup itself is Nothing, leaves idMenu as Nothing. It cannot still point at a
        ' popup that another builder sub in the module, such as idEditDCPlanMenuF or
        ' idEditDCPlanMenuR, left in the shared variable. The label differs from the kitchen,
        ' lighting and landscape labels, so each builder adds a popup of its own to the same
        ' group.
        idMenu = idMenuGroup.Menus.Add("平面配置圖庫")
        ' This is the sub's only guard. Without it, every idMenu call below would fail and be
        ' skipped, but each HelpString line would still run against whatever idMenuItem last held,
        ' possibly an entry of another menu built earlier in the module. Later failures, such as a
        ' failed AddSubMenu, are not checked at all.
        If idMenu Is Nothing Then Exit Sub
        ' Count + 1 lies beyond the last position, so every entry is appended at the end and the
        ' order of these calls is the order shown. To move or insert an entry, place its call
        ' where it should appear; the index expression stays the same.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "結構牆柱", "idEditDCPA2" & vbCr)
        ' If the AddMenuItem call above fails, idMenuItem still holds the previous item or
        ' separator, and this help text is set on that object instead.
        idMenuItem.HelpString = idLicenseOrganization
        ' A separator is an item too and raises Count, so the next Count + 1 still lands after it.
        ' The returned separator goes into idMenuItem only to be replaced on the next line.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' From here on idSubMenu is this submenu, so every idSubMenu call until the next
        ' AddSubMenu fills it. The previous submenu is no longer reachable through this variable.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "隔  間  牆")
        ' A newly created submenu has Count 0, so its first entry goes to index 1. With every call
        ' succeeding, the six partition entries and the five separators between them take indexes
        ' 1 to 11, so 木板隔間牆 ends at index 11 and nothing more is added to 隔  間  牆 afterwards.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "隔間牆", "idEditDCPA3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' The command strings 3_1 to 3_5 extend idEditDCPA3 with an underscore suffix. Each string
        ' is entered as typed text, so it has to match the defined command name exactly. A
        ' mismatch is not caught here, because the menu item is created whatever text it carries.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "輕隔間牆", "idEditDCPA3_1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "磚隔間牆", "idEditDCPA3_2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "RC隔間牆", "idEditDCPA3_3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "玻璃隔間牆", "idEditDCPA3_4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' Each partition type sits in a group of its own between separators, and the last one is
        ' followed by nothing inside the submenu.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "木板隔間牆", "idEditDCPA3_5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' This separator is added to idMenu, not idSubMenu, so it divides top-level groups and
        ' falls after the last entry of the submenu above.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' A new AddSubMenu replaces idSubMenu, which ends the 隔  間  牆 submenu. Any idSubMenu call
        ' placed above this line stays in that earlier submenu.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "結構設施")
        ' idSubMenu.Count now reads the new 結構設施 submenu, not 隔  間  牆, so numbering restarts at 1.
        ' Counts are kept per menu object, which is why the same Count + 1 expression works in
        ' every submenu without a shared counter.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "管道間", "idEditDCPA4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電力箱", "idEditDCPA5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電氣箱", "idEditDCPA6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "消防箱", "idEditDCPA7" & vbCr)
        ' 結構設施 closes with four items and three separators, seven entries in all, with 消防箱 at
        ' index 7. No separator follows it, because the next line starts a new submenu rather than
        ' adding to this one.
        idMenuItem.HelpString = idLicenseOrganization
        ' No separator precedes this submenu, so it sits directly under 結構設施 in the same top-level
        ' group.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "電梯樓梯")
        ' 電梯 is the first entry of 電梯樓梯 and sits alone above a separator. The stair and handrail
        ' entries after it form two pairs, each stair followed directly by its handrail with no
        ' separator between them.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電梯", "idEditDCPA8" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "上下雙向樓梯", "idEditDCPA9" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' The handrail entries run idEditDCPA11 and idEditDCPA11_1 and sit beside the stairs they
        ' follow. Command numbers do not track menu order, so an entry's command cannot be worked
        ' out from its position.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "上下樓梯扶手", "idEditDCPA11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' idEditDCPA10 is shown below idEditDCPA11, so sorting these lines by command number would
        ' swap entries and break the stair-then-handrail pairing seen on screen.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "向下單向樓梯", "idEditDCPA10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "向下樓梯扶手", "idEditDCPA11_1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' No top-level separator comes before 屋簷牆台, so 結構設施, 電梯樓梯 and 屋簷牆台 appear as one block. If
        ' this AddSubMenu fails, idSubMenu still refers to 電梯樓梯, and all the eaves, wall and
        ' balcony entries below are appended there after 向下樓梯扶手.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "屋簷牆台")
        ' idEditDCPA172 and idEditDCPA173 lead this submenu ahead of idEditDCPA12. Menu order here
        ' is by label grouping, not by command number.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "天花屋簷", "idEditDCPA172" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "遮雨棚", "idEditDCPA173" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' The command numbers in this submenu run 12 and 13, then 18, then 14 to 16, then 19, then
        ' 17. The layout follows categories, so a new command can be placed anywhere here without
        ' renumbering the others.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "高牆", "idEditDCPA12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "矮牆", "idEditDCPA13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' 女兒牆 gets a group of its own between two separators, although its command number, 18, is
        ' higher than those of the balcony entries that follow.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "女兒牆", "idEditDCPA18" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "花台", "idEditDCPA14" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "陽台", "idEditDCPA15" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "露台", "idEditDCPA16" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "階梯", "idEditDCPA19" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' 欄杆 is the last entry of 屋簷牆台 and runs idEditDCPA17. The landscape menu binds the same
        ' label to idEditDCPR9, so the same caption leads to different commands depending on which
        ' menu it is picked from.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "欄杆", "idEditDCPA17" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' This separator is added to idMenu and closes the block of three submenus above. With
        ' every call succeeding it is the eighth top-level entry: 結構牆柱 is 1, a separator 2, 隔  間
        ' 牆 3, a separator 4, and the three submenus 5 to 7, because each AddSubMenu adds one
        ' entry to idMenu.Count.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The padding spaces in this label are shown as they stand, and the entry label 門    扇
        ' below uses a different number of spaces.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "門        扇")
        ' The door entries run idEditDCPA22 to idEditDCPA32 in display order, the first long
        ' stretch in this sub where menu order and command number agree. Inserting a door type in
        ' the middle takes a new command name, not a shift of the others.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "單扇門", "idEditDCPA22" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "雙扇門", "idEditDCPA23" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "子母門", "idEditDCPA24" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "隱藏門", "idEditDCPA25" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "縮拉門", "idEditDCPA26" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' 落地門 through 折疊門 form a single group of five entries with no separator between them.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "落地門", "idEditDCPA27" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "鐵捲門", "idEditDCPA28" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "橫開門", "idEditDCPA29" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "旋轉門", "idEditDCPA30" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "折疊門", "idEditDCPA31" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "門    扇", "idEditDCPA32" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' 窗        戶 follows 門        扇 with no top-level separator, so doors and windows share a
        ' block, and both submenu labels use the same wide padding. The window commands continue
        ' the door run, from 33 to 39.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "窗        戶")
        ' 外推窗 stands alone above a separator. The two-, three- and four-pane windows form the next
        ' group.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "外推窗", "idEditDCPA33" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "雙扇窗", "idEditDCPA34" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "三扇窗", "idEditDCPA35" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "四扇窗", "idEditDCPA36" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "落地窗", "idEditDCPA37" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "鐵鋁窗", "idEditDCPA38" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' The padding in this entry label differs from the padding in the submenu label 窗
        ' 戶. Each string is displayed exactly as written.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "窗    戶", "idEditDCPA39" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' The separator goes on idMenu, not idSubMenu, so it ends the door-and-window block.
        ' Continuing the tally from 結構牆柱, it is the eleventh top-level entry.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "樑柱造型")
        ' 樑柱造型 holds only three entries: the two arches, then 包柱 after a separator. Their
        ' commands, idEditDCPA40 to 42, continue straight on from the window commands.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "拱樑", "idEditDCPA40" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "拱柱", "idEditDCPA41" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "包柱", "idEditDCPA42" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "壁面造型")
        ' 玻璃磚 runs idEditDCPA177, the highest A number in this sub, yet it is the first entry of
        ' 壁面造型. The three glass heights that follow run 174, 175 and 176, so the glass commands
        ' sit together here, apart from the wall commands 43 to 51 by number.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "玻璃磚", "idEditDCPA177" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "高玻璃", "idEditDCPA174" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "中玻璃", "idEditDCPA175" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "矮玻璃", "idEditDCPA176" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' Heights repeat as 高, 中, 矮 triplets three times in this submenu, for glass, wall face and
        ' moulding. Each triplet is a group of its own, bound to three consecutive commands: 174
        ' to 176, 43 to 45, and 46 to 48.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "高壁面", "idEditDCPA43" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "中壁面", "idEditDCPA44" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "矮壁面", "idEditDCPA45" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "高線板", "idEditDCPA46" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "中線板", "idEditDCPA47" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "矮線板", "idEditDCPA48" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "踢腳板", "idEditDCPA49" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "窗檯板", "idEditDCPA50" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' 窗    帘 keeps the narrower padding also used by the 門    扇 and 窗    戶 entries, not the
        ' wider spacing of the submenu labels.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "窗    帘", "idEditDCPA51" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' With every call succeeding, this top-level separator is entry 14, after 樑柱造型 at 12 and
        ' 壁面造型 at 13.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "固定傢俱")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "高櫃", "idEditDCPA52" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' The 高, 中 and 低 hanging-cabinet trio is grouped between separators. The same trio appears
        ' under 系統傢俱, 衛浴設備 and 廚具設備 here, and as top-level items of the kitchen menu, each time
        ' bound to its own command names.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "高吊櫃", "idEditDCPA53" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "中吊櫃", "idEditDCPA54" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "低吊櫃", "idEditDCPA55" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "矮櫃", "idEditDCPA56" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "層板", "idEditDCPA57" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "櫃門示意", "idEditDCPA58" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' 系統傢俱 copies the layout of 固定傢俱 exactly: seven items, separated at the same places, each
        ' with a command number seven higher. So 高櫃 idEditDCPA52 pairs with 系統高櫃 idEditDCPA59, and
        ' 櫃門示意 idEditDCPA58 pairs with 系統櫃門示意 idEditDCPA65.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "系統傢俱")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "系統高櫃", "idEditDCPA59" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "系統高吊櫃", "idEditDCPA60" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "系統中吊櫃", "idEditDCPA61" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "系統低吊櫃", "idEditDCPA62" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "系統矮櫃", "idEditDCPA63" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "系統層板", "idEditDCPA64" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "系統櫃門示意", "idEditDCPA65" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' This top-level separator closes the fixed and system furniture block and is entry 17
        ' when every call succeeds.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "活動傢俱")
        ' With every call succeeding, 活動傢俱 ends with 13 items and 7 separators, 20 entries in all,
        ' so its closing 活動傢俱 entry lands at index 20.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "方桌几", "idEditDCPA66" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "圓桌几", "idEditDCPA67" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "單椅", "idEditDCPA68" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "椅凳", "idEditDCPA69" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "沙發", "idEditDCPA70" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "桌椅組", "idEditDCPA71" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "床組", "idEditDCPA72" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "櫥櫃", "idEditDCPA73" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "屏風", "idEditDCPA74" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "鏡子", "idEditDCPA75" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "活動層板", "idEditDCPA76" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "戶外傢俱", "idEditDCPA77" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' This entry has the same label as its submenu but runs its own command, idEditDCPA78. The
        ' same pattern appears in 辦公傢俱, 衛浴設備 and 廚具設備.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "活動傢俱", "idEditDCPA78" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' 辦公傢俱 and 飾品器材 follow 活動傢俱 without top-level separators. All three submenus therefore
        ' share one block, which ends at the separator after 飾品器材.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "辦公傢俱")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "會議桌", "idEditDCPA79" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "辦公桌", "idEditDCPA80" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "辦公椅", "idEditDCPA81" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "資料櫃", "idEditDCPA82" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "辦公設備", "idEditDCPA83" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電腦設備", "idEditDCPA84" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "活動隔屏", "idEditDCPA85" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' The label repeats the submenu name but runs idEditDCPA86, separate from the other office
        ' entries.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "辦公傢俱", "idEditDCPA86" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' The labels 飾品, 器材, 電器 and 雜項 also appear in the landscape menu's 景觀裝飾 submenu, bound
        ' there to idEditDCPR36 to idEditDCPR39. Here 飾品 is followed by 藝品 and 字畫 before the
        ' separator.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "飾品器材")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "飾品", "idEditDCPA87" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "藝品", "idEditDCPA88" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "字畫", "idEditDCPA89" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "器材", "idEditDCPA90" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電器", "idEditDCPA91" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "雜項", "idEditDCPA92" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' 裝飾圖案 reuses the labels 花卉, 樹木, 人物, 動物, 汽車, 標誌 and 圖案, which the landscape menu spreads
        ' over its 景觀造景 and 景觀裝飾 submenus with R-numbered commands. Picking the same label in the
        ' two menus runs different commands.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "裝飾圖案")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "花卉", "idEditDCPA93" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "樹木", "idEditDCPA94" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "人物", "idEditDCPA95" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "動物", "idEditDCPA96" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "汽車", "idEditDCPA97" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標誌", "idEditDCPA98" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "圖案", "idEditDCPA99" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' 地        坪 sits alone between the top-level separators at indexes 23 and 25 when every
        ' call succeeds.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "地        坪")
        ' 門檻 runs idEditDCPA100, while the next two entries run idEditDCPA20 and idEditDCPA21. The
        ' entries are ordered by the menu layout, not by command number.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "門檻", "idEditDCPA100" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "平台", "idEditDCPA20" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "台階", "idEditDCPA21" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' 屋頂 runs idEditDCPA171, next to 172 and 173, which the eaves entries under 屋簷牆台 use. The
        ' two boundary-line entries below run 169 and 170.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "屋頂", "idEditDCPA171" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材分界線", "idEditDCPA169" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "空間分界線", "idEditDCPA170" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' 地坪高差標示 goes back to the low numbers with 101, and the two floor-pattern entries after it
        ' take 102 and 103.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地坪高差標示", "idEditDCPA101" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材外框圖案", "idEditDCPA102" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材細部圖案", "idEditDCPA103" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' With every call succeeding, 衛浴設備 holds 14 items and 6 separators, 20 entries in all. Its
        ' commands run from 111 to 124 in display order.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "衛浴設備")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "馬桶", "idEditDCPA111" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "臉盆", "idEditDCPA112" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "浴缸", "idEditDCPA113" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "淋浴全高隔間", "idEditDCPA114" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "淋浴中高隔間", "idEditDCPA115" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴高櫃", "idEditDCPA116" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴高吊櫃", "idEditDCPA117" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴中吊櫃", "idEditDCPA118" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴低吊櫃", "idEditDCPA119" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴矮櫃", "idEditDCPA120" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴層板", "idEditDCPA121" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴設備", "idEditDCPA122" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴電器", "idEditDCPA123" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴五金", "idEditDCPA124" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' 廚具設備 mirrors the menu built by idEditDCPlanMenuF position for position. Its labels,
        ' apart from the (A) suffix on the cabinet entries there, and its separators match that
        ' menu's second to tenth items. Here they run idEditDCPA125 to 133, there idEditDCPF2 to
        ' F10, so changing the grouping in one place leaves the other as it is.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "廚具設備")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具高櫃", "idEditDCPA125" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具高吊櫃", "idEditDCPA126" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具中吊櫃", "idEditDCPA127" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具低吊櫃", "idEditDCPA128" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具矮櫃", "idEditDCPA129" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具層板", "idEditDCPA130" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具設備", "idEditDCPA131" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具電器", "idEditDCPA132" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具五金", "idEditDCPA133" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' 燈具設備 lists the same nine lamp types as the lighting menu's second group, which runs
        ' idEditDCPG9 to G17 with an (A) suffix and no separators. Here five separators split them
        ' into six groups, bound to idEditDCPA134 to 142.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "燈具設備")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "壁燈", "idEditDCPA134" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "檯燈", "idEditDCPA135" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "落地燈", "idEditDCPA136" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地板燈", "idEditDCPA137" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "庭園燈", "idEditDCPA138" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "水底燈", "idEditDCPA139" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "隱藏牆燈", "idEditDCPA140" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "隱藏地燈", "idEditDCPA141" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "平面燈具", "idEditDCPA142" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' These entries are added to idMenu, not idSubMenu, so they sit on the top-level menu
        ' after the 燈具設備 submenu rather than inside it. idSubMenu still refers to 燈具設備 but is not
        ' used again until the next AddSubMenu.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "電力設備", "idEditDCPA143" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "給水設備", "idEditDCPA144" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' 空調設備 to 視聽設備, like 電力設備 and 給水設備 above, are plain top-level items here. The landscape
        ' menu puts the same labels inside its 景觀設備 submenu with idEditDCPR43 to R49.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "空調設備", "idEditDCPA145" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "消防設備", "idEditDCPA146" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "資訊設備", "idEditDCPA147" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "保全設備", "idEditDCPA148" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "視聽設備", "idEditDCPA149" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' 指標設備 and 招牌設備 close the run of top-level equipment items, whose commands 143 to 151
        ' follow display order without gaps.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "指標設備", "idEditDCPA150" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "招牌設備", "idEditDCPA151" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' This is the separator before the last submenu. When every call succeeds, the tally from
        ' 結構牆柱 puts it at index 40 and 標示說明 at 41.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' This is the last submenu, so its entries end the menu. idSubMenu keeps pointing at it
        ' after the method returns.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "標示說明")
        ' The first entry of the last submenu runs idEditDCPA1, the lowest command number on the
        ' menu.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "建築地界", "idEditDCPA1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' 區域分界, 區域座標 and 區域編號 also appear as top-level items of the landscape menu, bound there to
        ' idEditDCPR66 to R68. Here they run 152 to 154.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "區域分界", "idEditDCPA152" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "區域座標", "idEditDCPA153" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "區域編號", "idEditDCPA154" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' Two separate commands, idEditDCPA154 and idEditDCPA155, sit behind labels that differ
        ' only by " (A)".
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "區域編號 (A)", "idEditDCPA155" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' The five closing annotation labels, 中  心  線 through 圖例說明, also end the kitchen menu (F15
        ' to F19), the lighting menu (G26 to G30) and the landscape menu (R76 to R80). Here they
        ' run idEditDCPA156 to 160, so the same labels lead to separate commands.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "中  心  線", "idEditDCPA156" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註尺寸", "idEditDCPA157" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "文字說明", "idEditDCPA158" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "詳大樣框", "idEditDCPA159" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' With every call succeeding, 標示說明 holds 10 items and 2 separators, so 圖例說明 lands at index
        ' 12.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "圖例說明", "idEditDCPA160" & vbCr)
        ' After this last assignment, idMenuItem still refers to the 圖例說明 item once the sub
        ' returns, and idMenu still refers to the 平面配置圖庫 popup.
        idMenuItem.HelpString = idLicenseOrganization

    End Sub

#End Region

End Module
