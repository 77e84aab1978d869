Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.GraphicsInterface


Partial Module idMain0A

    '*******************************************************************************************************************************
    Private Sub idMain0AMenu()
        ' Builds the pull-down of drawing commands for existing plans. It holds top-level items
        ' and cascades, and each item runs one command and shows the licensed organisation in the
        ' status bar. Every call below runs under On Error Resume Next, so a failing Add or
        ' property set is skipped without notice and building goes on with the next line. A failed
        ' assignment leaves the variable holding its previous object, so later items would go to
        ' whatever menu or item that variable held before.
        On Error Resume Next

        ' Item(0) is the first group in the application's MenuGroups collection. The new menu
        ' belongs to whichever group is first at the time of the call.
        idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)
        ' Menus.Add only creates the pop-up with this caption. Placing it on the menu bar is a
        ' separate step that this method does not take.
        idMenu = idMenuGroup.Menus.Add("原有平面圖")
        ' Count + 1 is past the last existing position, so each item is appended and the menu
        ' shows items in exactly the order of the calls. The trailing vbCr acts as Enter in the
        ' macro, so picking the item runs the command instead of leaving its name typed at the
        ' command line. The macro text is sent as written, so it must match a defined command name
        ' exactly.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "結構牆柱", "idDraw0A2" & vbCr)
        ' idMenuItem is reused for every entry, so HelpString must be set right after the
        ' AddMenuItem it belongs to. Moving it below the next Add call would label the wrong item.
        ' The status bar shows this text while the item is highlighted.
        idMenuItem.HelpString = idLicenseOrganization

        ' Separators are also returned into idMenuItem but get no HelpString. The next AddMenuItem
        ' replaces the reference.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' idSubMenu is reused for each cascade. All items of one cascade must be added before the
        ' next AddSubMenu call reassigns it, or they land in the following cascade.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "隔  間  牆")
        ' Inside a cascade the index counts idSubMenu's own items, not those of the top menu, so
        ' appending here never shifts the top-level entries.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "隔間牆", "idDraw0A3" & vbCr)
        ' idLicenseOrganization is read each time one of these assignments runs, so it has to hold
        ' its final text before idMain0AMenu is called. Every item, top-level or in a cascade,
        ' gets that same value. Because the value never differs, an assignment that lands on a
        ' stale idMenuItem after a failed Add only rewrites the previous item with identical text.
        ' The visible result is then just the missing item.
        idMenuItem.HelpString = idLicenseOrganization
        ' The cascade was created empty by AddSubMenu, so after its first item Count is 1, this
        ' separator takes position 2 and the next item goes to 3. Separators count as entries. The
        ' six wall items here therefore alternate with five separators, and the last item lands at
        ' position 11.
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' Everything before vbCr is entered as one command name, so idDraw0A3_1 is a command
        ' distinct from idDraw0A3, not that command with an option. Each of the _1 to _5 names in
        ' this cascade must exist on its own for its item to do anything.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "輕隔間牆", "idDraw0A3_1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "磚隔間牆", "idDraw0A3_2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "RC隔間牆", "idDraw0A3_3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "玻璃隔間牆", "idDraw0A3_4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' This is the final entry of the partition-wall cascade. Once idSubMenu is reassigned
        ' below, nothing in this method refers to this cascade again. An extra item for it has to
        ' be inserted above the next AddSubMenu call, because it cannot be appended later.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "木板隔間牆", "idDraw0A3_5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '----------------------------------
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' Some cascades are preceded by a separator on the top menu and some are not. A cascade
        ' without one sits in the same visual group as the one above it.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "結構設施")
        ' With no Add failing, the top menu now holds the first command at 1, a separator at 2,
        ' the partition-wall cascade at 3 and a separator at 4, so this cascade sits at 5. The
        ' next two cascades follow at 6 and 7 with no separator between them, so these three read
        ' as one block.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "管道間", "idDraw0A4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' The captions 電力箱 and 電氣箱 differ by a single character but run different commands,
        ' idDraw0A5 and idDraw0A6. When editing either entry, match items by the macro string
        ' rather than by the caption.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電力箱", "idDraw0A5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電氣箱", "idDraw0A6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' Four items, each followed by a separator except the last, give this cascade seven
        ' entries, with 消防箱 as the final one at position 7.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "消防箱", "idDraw0A7" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '----------------------------------
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "電梯樓梯")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電梯", "idDraw0A8" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "上下雙向樓梯", "idDraw0A9" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' The entries form three groups split by separators: the elevator at 1, a separator at 2,
        ' 0A9 and 0A11 at 3 and 4, a separator at 5, then 0A10 and 0A11_1 at 6 and 7. Each
        ' staircase item is followed directly by a handrail item, and only the order of the calls
        ' sets up this pairing.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "上下樓梯扶手", "idDraw0A11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "向下單向樓梯", "idDraw0A10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "向下樓梯扶手", "idDraw0A11_1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '---------------------------------- 
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "屋簷牆台")
        ' The numeric suffixes of the command names do not follow menu order; for example, 0A172
        ' comes before 0A12 here. Only the order of the calls decides where an item appears.
        ' Renumbering commands does not move items, and moving lines does not change which command
        ' an item runs.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "天花屋簷", "idDraw0A172" & vbCr)
        ' No separator comes between 0A172 and 0A173, so these two share the first group of the
        ' eaves cascade. Counting every entry, this cascade ends with fifteen: positions 1 and 2
        ' here, a separator at 3, the two walls at 4 and 5, and so on down to 0A17 at 15.
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "遮雨棚", "idDraw0A173" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "高牆", "idDraw0A12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "矮牆", "idDraw0A13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' 女兒牆 stands alone between two separators, at position 7 of this cascade.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "女兒牆", "idDraw0A18" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' 花台, 陽台 and 露台 are three consecutive items at positions 9 to 11 with no separator between
        ' them. They form the largest group in this cascade.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "花台", "idDraw0A14" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "陽台", "idDraw0A15" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "露台", "idDraw0A16" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "階梯", "idDraw0A19" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' 欄杆 is the last entry and no separator follows it, so the cascade ends on an item. The
        ' top menu then gets a separator before the door cascade.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "欄杆", "idDraw0A17" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '----------------------------------
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The runs of spaces inside this caption are part of the displayed text. The top menu
        ' reaches this point with the eaves cascade at 7 and a separator at 8, so this cascade is
        ' at 9. The window cascade joins it at 10 in the same group.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "門        扇")
        ' The three door types 0A22, 0A23 and 0A24 come first with no separator, at positions 1 to
        ' 3 of this cascade. A separator at 4 follows them, then 0A25 and 0A26 at 5 and 6.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "單扇門", "idDraw0A22" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "雙扇門", "idDraw0A23" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "子母門", "idDraw0A24" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "隱藏門", "idDraw0A25" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "縮拉門", "idDraw0A26" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' The five consecutive items from 0A27 to 0A31 form one group, at positions 8 through 12
        ' of this cascade, with a separator at 13 after them.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "落地門", "idDraw0A27" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "鐵捲門", "idDraw0A28" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "橫開門", "idDraw0A29" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "旋轉門", "idDraw0A30" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "折疊門", "idDraw0A31" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' This caption repeats the cascade caption with fewer spaces, but the entry is an ordinary
        ' item that runs idDraw0A32, not a nested cascade. It is entry 14, the last one.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "門    扇", "idDraw0A32" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '----------------------------------
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "窗        戶")
        ' The window cascade follows the door cascade's shape: a leading item, grouped variants,
        ' and a closing item whose caption repeats the cascade caption with narrower spacing. It
        ' has eleven entries, with 0A39 last at 11.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "外推窗", "idDraw0A33" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' The two-, three- and four-leaf windows, 0A34 to 0A36, sit together at positions 3 to 5
        ' with no separator between them.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "雙扇窗", "idDraw0A34" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "三扇窗", "idDraw0A35" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "四扇窗", "idDraw0A36" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "落地窗", "idDraw0A37" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "鐵鋁窗", "idDraw0A38" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "窗    戶", "idDraw0A39" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '----------------------------------
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "樑柱造型")
        ' A separator comes before the beam-and-column cascade, so it sits at top-level position
        ' 12, with the wall-finish cascade at 13. It holds only four entries: two arch items, a
        ' separator, then 0A42.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "拱樑", "idDraw0A40" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "拱柱", "idDraw0A41" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "包柱", "idDraw0A42" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '----------------------------------
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "壁面造型")
        ' After 0A177 at the top, this cascade has three groups of three items, each ordered high,
        ' middle, low: glass 0A174 to 0A176, wall face 0A43 to 0A45, and moulding 0A46 to 0A48.
        ' Separators bound each triple, so an added height variant would have to go inside its
        ' triple to stay grouped with it.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "玻璃磚", "idDraw0A177" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "高玻璃", "idDraw0A174" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "中玻璃", "idDraw0A175" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "矮玻璃", "idDraw0A176" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "高壁面", "idDraw0A43" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "中壁面", "idDraw0A44" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "矮壁面", "idDraw0A45" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "高線板", "idDraw0A46" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "中線板", "idDraw0A47" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "矮線板", "idDraw0A48" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' 踢腳板, 窗檯板 and 窗    帘 each stand alone between separators, so the cascade ends with three
        ' single-item groups. Counting every entry gives 玻璃磚 1, a separator 2, glass 3 to 5, a
        ' separator 6, wall face 7 to 9, a separator 10, moulding 11 to 13, and then 15, 17 and 19
        ' for the three closing items.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "踢腳板", "idDraw0A49" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "窗檯板", "idDraw0A50" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "窗    帘", "idDraw0A51" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '----------------------------------
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "固定傢俱")
        ' The fixed-furniture and system-furniture cascades have the same layout. Each has a tall
        ' cabinet and its schematic variant, a separator, three hanging heights, a separator, a
        ' low cabinet, a separator, a shelf, a separator and a door schematic. Their commands run
        ' 0A52 to 0A58 and 0A59 to 0A65. Nothing links the two, so a change to one leaves the
        ' other as it was.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "高櫃", "idDraw0A52" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "高櫃示意", "idDraw0A52_1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "高吊櫃", "idDraw0A53" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "中吊櫃", "idDraw0A54" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "低吊櫃", "idDraw0A55" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "矮櫃", "idDraw0A56" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "層板", "idDraw0A57" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' 櫃門示意 is entry 12, the last. The cascade ends with eight items and four separators.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "櫃門示意", "idDraw0A58" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '----------------------------------
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "系統傢俱")
        ' The top menu places this cascade at 16, directly after fixed furniture at 15 with no
        ' separator, so the two parallel cascades appear next to each other.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "系統高櫃", "idDraw0A59" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' idDraw0A59_1 is its own command name, separate from idDraw0A59, in the same way as
        ' 0A52_1 in the fixed-furniture cascade.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "系統高櫃示意", "idDraw0A59_1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "系統高吊櫃", "idDraw0A60" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "系統中吊櫃", "idDraw0A61" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "系統低吊櫃", "idDraw0A62" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "系統矮櫃", "idDraw0A63" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "系統層板", "idDraw0A64" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "系統櫃門示意", "idDraw0A65" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '----------------------------------
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "活動傢俱")
        ' Loose furniture opens a new top-level group at 18, after a separator at 17. Within it,
        ' the tables 0A66 and 0A67 come first at 1 and 2, then a separator and the three seats
        ' 0A68 to 0A70 at 4 to 6.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "方桌几", "idDraw0A66" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "圓桌几", "idDraw0A67" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "單椅", "idDraw0A68" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "椅凳", "idDraw0A69" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "沙發", "idDraw0A70" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "桌椅組", "idDraw0A71" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' 床組 and 櫥櫃 form a pair at positions 10 and 11, between separators at 9 and 12.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "床組", "idDraw0A72" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "櫥櫃", "idDraw0A73" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "屏風", "idDraw0A74" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "鏡子", "idDraw0A75" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "活動層板", "idDraw0A76" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "戶外傢俱", "idDraw0A77" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' This item has exactly the same caption as the cascade that holds it, 活動傢俱. It is an
        ' ordinary command item for idDraw0A78, and with it the cascade reaches twenty entries.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "活動傢俱", "idDraw0A78" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '----------------------------------
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "辦公傢俱")
        ' Office furniture follows at 19 with no separator, and the accessories cascade follows at
        ' 20, so the three cascades from 18 to 20 share one group. Inside, the first three items
        ' 0A79 to 0A81 are grouped together.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "會議桌", "idDraw0A79" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "辦公桌", "idDraw0A80" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "辦公椅", "idDraw0A81" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "資料櫃", "idDraw0A82" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "辦公設備", "idDraw0A83" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電腦設備", "idDraw0A84" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "活動隔屏", "idDraw0A85" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' The closing item again repeats its cascade's caption, here 辦公傢俱, and runs idDraw0A86. It
        ' is entry 12, so the cascade has twelve entries.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "辦公傢俱", "idDraw0A86" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '----------------------------------
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "飾品器材")
        ' The items here fall into three groups: 0A87 to 0A89 at 1 to 3, then 0A90 and 0A91 at 5
        ' and 6, then 0A92 alone at 8. That makes eight entries in all.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "飾品", "idDraw0A87" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "藝品", "idDraw0A88" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "字畫", "idDraw0A89" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "器材", "idDraw0A90" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電器", "idDraw0A91" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "雜項", "idDraw0A92" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '----------------------------------
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "裝飾圖案")
        ' A separator at 21 sets this cascade apart at 22, and another separator at 23 comes
        ' before the floor cascade at 24. Its items come in two pairs and a final triple: 0A93 and
        ' 0A94, 0A95 and 0A96, then 0A97 to 0A99.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "花卉", "idDraw0A93" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "樹木", "idDraw0A94" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "人物", "idDraw0A95" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "動物", "idDraw0A96" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "汽車", "idDraw0A97" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標誌", "idDraw0A98" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "圖案", "idDraw0A99" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '----------------------------------
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "地        坪")
        ' 門檻 opens the floor cascade on its own, followed by a separator. Counting every entry,
        ' this cascade ends at 22 with the last shade item.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "門檻", "idDraw0A100" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' 0A20 and 0A21 are listed in this cascade even though their numbers sit between the wall
        ' and door commands. The command name alone decides what runs, not the cascade it is
        ' placed in.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "平台", "idDraw0A20" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "台階", "idDraw0A21" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' 0A171 stands alone between separators at position 6. The two boundary-line items 0A169
        ' and 0A170 follow as a pair at 8 and 9.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "屋頂", "idDraw0A171" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材分界線", "idDraw0A169" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "空間分界線", "idDraw0A170" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地坪高差標示", "idDraw0A101" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材外框圖案", "idDraw0A102" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材細部圖案", "idDraw0A103" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' There are seven fill items, one per shade from black to white, and each shade has its
        ' own command. Adding a shade therefore needs both a new item here and a matching command.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材塗示 1. 純黑色", "idDraw0A104" & vbCr)
        ' The seven shade items are added with no separator between them, so they fill positions
        ' 16 to 22 as one unbroken run at the bottom of the cascade. Their commands run in order
        ' from 0A104 to 0A110, one higher per shade.
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材塗示 2. 暗灰階", "idDraw0A105" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材塗示 3. 深灰階", "idDraw0A106" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材塗示 4. 中灰階", "idDraw0A107" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材塗示 5. 淺灰階", "idDraw0A108" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材塗示 6. 淡灰階", "idDraw0A109" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材塗示 7. 純白色", "idDraw0A110" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '----------------------------------
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "衛浴設備")
        ' The bathroom and kitchen cascades share a layout of nine items in the same order: tall
        ' cabinet, three hanging heights, low cabinet, shelf, then equipment, appliances and
        ' hardware. Bathroom uses 0A116 to 0A124 for these and kitchen uses 0A125 to 0A133. Only
        ' the bathroom cascade has an extra leading group of three fixtures, followed by the
        ' shower partitions.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "馬桶", "idDraw0A111" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "臉盆", "idDraw0A112" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "浴缸", "idDraw0A113" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' The two shower partitions 0A114 and 0A115 form their own group, between the fixture
        ' triple and the tall cabinet.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "淋浴全高隔間", "idDraw0A114" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "淋浴中高隔間", "idDraw0A115" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴高櫃", "idDraw0A116" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴高吊櫃", "idDraw0A117" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴中吊櫃", "idDraw0A118" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴低吊櫃", "idDraw0A119" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴矮櫃", "idDraw0A120" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴層板", "idDraw0A121" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' Equipment, appliances and hardware close the cascade as one group of three with no
        ' separator. This matches the last three kitchen items.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴設備", "idDraw0A122" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴電器", "idDraw0A123" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴五金", "idDraw0A124" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '----------------------------------
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "廚具設備")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具高櫃", "idDraw0A125" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具高吊櫃", "idDraw0A126" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具中吊櫃", "idDraw0A127" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具低吊櫃", "idDraw0A128" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具矮櫃", "idDraw0A129" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具層板", "idDraw0A130" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具設備", "idDraw0A131" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具電器", "idDraw0A132" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具五金", "idDraw0A133" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '----------------------------------
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "燈具設備")
        ' The lighting items run 0A134 to 0A142 in call order. The wall lamp stands alone at 1,
        ' three lamps are grouped at 3 to 5, the garden and underwater lamps stand alone at 7 and
        ' 9, the two concealed lamps sit at 11 and 12, and the plan-symbol item closes the cascade
        ' at 14.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "壁燈", "idDraw0A134" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "檯燈", "idDraw0A135" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "落地燈", "idDraw0A136" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地板燈", "idDraw0A137" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "庭園燈", "idDraw0A138" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "水底燈", "idDraw0A139" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' The lighting cascade is still the target of idSubMenu at this point, so these items
        ' continue it. That holds until the top-level items below switch back to idMenu.
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "隱藏牆燈", "idDraw0A140" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "隱藏地燈", "idDraw0A141" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "平面燈具", "idDraw0A142" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '----------------------------------
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "電力設備", "idDraw0A143" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "給水設備", "idDraw0A144" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '----------------------------------
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' After a separator at 31, five top-level items follow at 32 to 36, running 0A145 to 0A149
        ' in order.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "空調設備", "idDraw0A145" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "消防設備", "idDraw0A146" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "資訊設備", "idDraw0A147" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "保全設備", "idDraw0A148" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "視聽設備", "idDraw0A149" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '----------------------------------
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' A separator at 37 opens a two-item group at 38 and 39. Each top-level equipment item
        ' from 電力設備 to 招牌設備 also appears, with a letter key, in the reference cascade further
        ' down. There it runs an idDrawRef command instead of an idDraw0A one.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "指標設備", "idDraw0A150" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "招牌設備", "idDraw0A151" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '----------------------------------
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' A separator at 40 puts the annotation cascade at 41. The wall-fill cascade at 42 and the
        ' reference cascade at 43 follow with no separator, so these three close the menu as one
        ' group before the final item.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "標示說明")
        ' The index restarts at 1 for this new cascade, so its items are numbered from the top of
        ' the cascade regardless of how many entries the top menu holds.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "建築地界", "idDraw0A1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' 區域編號 here runs idDraw0A154, while an item with the same caption in the reference cascade
        ' runs idDrawRefShowNo. The four area items 0A152 to 0A155 are grouped at positions 3 to
        ' 6.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "區域分界", "idDraw0A152" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "區域座標", "idDraw0A153" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "區域編號", "idDraw0A154" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "區域編號 (A)", "idDraw0A155" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' The remaining seven items run with no separator from position 8 to 14, the end of the
        ' cascade. They are 0A156 to 0A160, then 0A178 and 0A179.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "中  心  線", "idDraw0A156" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註尺寸", "idDraw0A157" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "文字說明", "idDraw0A158" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "詳大樣框", "idDraw0A159" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "圖例說明", "idDraw0A160" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "建立圖例", "idDraw0A178" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "建立面積", "idDraw0A179" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '----------------------------------
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "牆柱塗示")
        ' These macros begin with idDrawA0 rather than the idDraw0A used elsewhere in this menu,
        ' so they name commands idDrawA0161 through idDrawA0168. The macro text is sent exactly as
        ' written, so commands by these exact names must exist for the items to act.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原有牆柱塗示 檢視", "idDrawA0161" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' After the view item at 1 and a separator at 2, the seven shades fill positions 3 to 9
        ' with no separator. They run from black to white, and the command number rises by one per
        ' shade, the same scheme as the floor fills.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原有牆柱塗示 1. 純黑色", "idDrawA0162" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原有牆柱塗示 2. 暗灰階", "idDrawA0163" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原有牆柱塗示 3. 深灰階", "idDrawA0164" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原有牆柱塗示 4. 中灰階", "idDrawA0165" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原有牆柱塗示 5. 淺灰階", "idDrawA0166" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原有牆柱塗示 6. 淡灰階", "idDrawA0167" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原有牆柱塗示 7. 純白色", "idDrawA0168" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '----------------------------------
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "參考設備")
        ' The & in each caption marks the following letter as the item's keyboard access key and
        ' is not displayed. The letters in this cascade are all different, so each key reaches one
        ' item directly. A new captioned item should take an unused letter, because a repeated
        ' letter makes the key cycle between items instead of choosing one.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "傢俱配置 &A", "idDrawRefQ" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "天花配置 &B", "idDrawRefB" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' The equipment items from E to P keep the order and grouping of the top-level items,
        ' except that this first group also holds bathroom, kitchen and lighting, which are
        ' cascades on the top menu.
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
        '-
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
        '-
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "指標設備 &O", "idDrawRefO" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "招牌設備 &P", "idDrawRefP" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' 景觀設施 stands alone between separators with key R, and no other entry in this menu has
        ' this caption.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "景觀設施 &R", "idDrawRefR" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' This caption has no & key, unlike the entries above it, so it is reached only by pointer
        ' or arrow keys.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "區域編號", "idDrawRefShowNo" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材圖案", "idDrawRefD3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' These two items are added together and share no separator, so they read as a pair at the
        ' bottom of the cascade.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "牆柱塗示", "idDrawRefHatch" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "關閉塗示", "idDrawRefHatchOff" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '----------------------------------
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' This is the last item. Because every item is appended, anything added after this line
        ' would appear below it.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "關閉圖庫", "idDraw0ADCoff" & vbCr)
        ' This last HelpString assignment ends the build. With every Add succeeding, the top menu
        ' finishes with 45 entries: the separator before this item is 44 and this item is 45.
        idMenuItem.HelpString = idLicenseOrganization

    End Sub


End Module
