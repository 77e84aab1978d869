' Builds a cascading AutoCAD popup menu labelled 原有平面 inside the first menu group of the running
' application, using the COM interop object model. A single procedure adds command items,
' separators and submenus one after another. It keeps the current parent in idMenu or idSubMenu
' and the entry just created in idMenuItem. Each command item's macro is an idXLayer0A command
' name followed by a carriage return, so picking the item runs that command. Nearly every item
' gets idLicenseOrganization as its help text. Errors are suppressed for the whole procedure, so a
' failing call does not stop the remaining entries from being added.
Imports System.Drawing.Drawing2D
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common


Partial Module idMainExchangeLayers
    ''' <summary>
    ''' Statement order is the menu layout. Each AddMenuItem, AddSeparator or AddSubMenu call passes
    ''' Count + 1 of its parent as the index, which places the entry after everything added so far,
    ''' so moving a pair of lines moves that entry in the menu. The variables idMenuGroup, idMenu,
    ''' idSubMenu and idMenuItem are not declared in this procedure, so after it returns they still
    ''' hold the last objects it created.
    ''' </summary>
    Private Sub idMainXLayers0A()
        ' Any call that raises an error is skipped and execution goes on with the next statement.
        ' If an assignment such as idSubMenu = ... fails, the variable keeps the object it held
        ' before. The statements after it then keep adding entries to that earlier parent.
        On Error Resume Next
        ' Item(0) takes the first menu group in the application's MenuGroups collection by
        ' zero-based position rather than by group name. The new menu therefore belongs to
        ' whichever group sits at position zero.
        idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)
        ' Menus.Add creates a popup menu with this label and returns it. Every entry added below
        ' hangs off this object, either directly or through one of the submenus it receives.
        idMenu = idMenuGroup.Menus.Add("原有平面")
        ' The macro is the command name plus Chr(13), a carriage return that acts like pressing
        ' Enter, so the command runs as soon as the item is picked. The menu is still empty here:
        ' Count is 0 and this item takes index 1.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原結構牆柱", "idXLayer0A2" & Chr(13))
        ' HelpString is the text AutoCAD shows on the status line while the item is highlighted.
        ' The command items in this menu all reuse the same idLicenseOrganization value instead of
        ' describing their command.
        idMenuItem.HelpString = idLicenseOrganization
        ' Separators count as entries, so this one raises idMenu.Count to 2 and the submenu
        ' created next lands at index 3. The separator is stored in idMenuItem only until the next
        ' add replaces it.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' AddSubMenu returns a new popup nested under idMenu. idSubMenu points at it, and the
        ' following entries attach to it until idSubMenu is reassigned or the code adds to idMenu
        ' again.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "原隔  間  牆")
        ' Worked count for this submenu: six command items alternate with five separators, so the
        ' indexes run from 1 to 11. The last item, 原木板隔間牆, takes index 11, because Count is 10
        ' when it is added.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原隔間牆", "idXLayer0A3" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原輕隔間牆", "idXLayer0A3_1" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原磚隔間牆", "idXLayer0A3_2" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原RC隔間牆", "idXLayer0A3_3" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原玻璃隔間牆", "idXLayer0A3_4" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原木板隔間牆", "idXLayer0A3_5" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        ' This separator is added to idMenu, not idSubMenu. It closes the wall group on the
        ' top-level menu before the next submenu is created there.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' Four command items here are split by separators into indexes 1, 3, 5 and 7. Commands 0A4
        ' to 0A7 follow the same order as their menu positions.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "原結構設施")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原管道間", "idXLayer0A4" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原電力箱", "idXLayer0A5" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原電氣箱", "idXLayer0A6" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原消防箱", "idXLayer0A7" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        ' No top-level separator is added before this submenu. 原結構設施 and 原電梯樓梯 therefore sit next
        ' to each other as one group, and a separator only follows later, after 原屋簷牆台.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "原電梯樓梯")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原電梯", "idXLayer0A8" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' The stair item and the handrail item below it have no separator between them, so they
        ' read as a pair. The command numbers follow this pairing, not numeric order: 0A11 comes
        ' right after 0A9, and 0A10 comes after that.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原上下雙向樓梯", "idXLayer0A9" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原上下樓梯扶手", "idXLayer0A11" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' The second pair repeats the pattern with the one-way stair and its handrail, 0A10 and
        ' 0A11_1. One separator stands between the two pairs, and the submenu ends with five
        ' entries plus one separator.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原向下單向樓梯", "idXLayer0A10" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原向下樓梯扶手", "idXLayer0A11_1" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        ' Commands 0A172 and 0A173 come before 0A12 here. Menu position comes only from statement
        ' order, so the number in a command name says nothing about where its entry appears, and
        ' new entries must be placed by moving lines.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "原屋簷牆台")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原天花屋簷", "idXLayer0A172" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原遮雨棚", "idXLayer0A173" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' The wall items 原高牆 and 原矮牆 form one group. The parapet item 原女兒牆 is set apart by
        ' separators on both sides.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原高牆", "idXLayer0A12" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原矮牆", "idXLayer0A13" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原女兒牆", "idXLayer0A18" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' Three adjacent items, 0A14 to 0A16, form one group between separators. After them come
        ' the step item 0A19 and the railing item 0A17, each followed by its own separator.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原花台", "idXLayer0A14" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原陽台", "idXLayer0A15" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原露台", "idXLayer0A16" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原階梯", "idXLayer0A19" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原欄杆", "idXLayer0A17" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        ' This separator on idMenu closes the structure group: walls, structural facilities, lifts
        ' and stairs, and eaves and balconies. It comes before the door and window submenus.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The door submenu holds ten items in three groups of three, two and five. A final
        ' catch-all item, 原門    扇, follows the last separator. Its label differs from the submenu
        ' label 原門        扇 only in the number of inner spaces, so the two strings are separate
        ' values.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "原門        扇")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原單扇門", "idXLayer0A22" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原雙扇門", "idXLayer0A23" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原子母門", "idXLayer0A24" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原隱藏門", "idXLayer0A25" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原縮拉門", "idXLayer0A26" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' This is the largest door group: five items, commands 0A27 to 0A31, in numeric order with
        ' no separator between them. They take indexes 11 to 15, counting the ten entries and
        ' separators added before them.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原落地門", "idXLayer0A27" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原鐵捲門", "idXLayer0A28" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原橫開門", "idXLayer0A29" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原旋轉門", "idXLayer0A30" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原折疊門", "idXLayer0A31" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' The catch-all door item comes after a separator as the last entry, index 17. Any new
        ' door type added above it keeps the catch-all at the bottom.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原門    扇", "idXLayer0A32" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        ' No separator is added on idMenu before this submenu, so doors and windows form one
        ' group. The window submenu has seven items and four separators, indexes 1 to 11, ending
        ' with the catch-all 原窗    戶.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "原窗        戶")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原外推窗", "idXLayer0A33" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' The two-, three- and four-pane window items sit together between separators. Their
        ' commands 0A34 to 0A36 match this order.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原雙扇窗", "idXLayer0A34" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原三扇窗", "idXLayer0A35" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原四扇窗", "idXLayer0A36" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原落地窗", "idXLayer0A37" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原鐵鋁窗", "idXLayer0A38" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原窗    戶", "idXLayer0A39" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        ' This separator on idMenu closes the door and window group before the beam, column and
        ' wall-finish submenus.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' Three items: the arch beam and arch column together, then a separator, then the column
        ' cladding item. Commands 0A40 to 0A42 are in order.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "原樑柱造型")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原拱樑", "idXLayer0A40" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原拱柱", "idXLayer0A41" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原包柱", "idXLayer0A42" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        ' The four glass items at the top use commands 0A174 to 0A177, and 0A177 comes before
        ' 0A174. The wall, moulding, skirting, sill and curtain items below run in order from 0A43
        ' to 0A51.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "原壁面造型")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原玻璃磚", "idXLayer0A177" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' High, middle and low variants are always added in that order, here and in the wall and
        ' moulding groups below, with a separator between groups of three.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原高玻璃", "idXLayer0A174" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原中玻璃", "idXLayer0A175" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原矮玻璃", "idXLayer0A176" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原高壁面", "idXLayer0A43" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原中壁面", "idXLayer0A44" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原矮壁面", "idXLayer0A45" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原高線板", "idXLayer0A46" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原中線板", "idXLayer0A47" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原矮線板", "idXLayer0A48" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原踢腳板", "idXLayer0A49" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原窗檯板", "idXLayer0A50" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原窗    帘", "idXLayer0A51" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        ' This separator on idMenu closes the finishes group. It opens the furniture section,
        ' which holds the fixed and system furniture submenus.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' Fixed furniture holds eight items: tall cabinet and its indicative variant, three
        ' hanging heights, low cabinet, shelf, and the cabinet-door indicative item. Commands run
        ' 0A52 to 0A58, with 0A52_1 placed right after 0A52.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "原固定傢俱")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原高櫃", "idXLayer0A52" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原高櫃示意", "idXLayer0A52_1" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原高吊櫃", "idXLayer0A53" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原中吊櫃", "idXLayer0A54" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原低吊櫃", "idXLayer0A55" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原矮櫃", "idXLayer0A56" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原層板", "idXLayer0A57" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原櫃門示意", "idXLayer0A58" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        ' This submenu has the same layout as 原固定傢俱, entry for entry, using 原系統 labels and
        ' commands 0A59 to 0A65 with 0A59_1. A layout change in one of the two submenus does not
        ' change the other.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "原系統傢俱")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原系統高櫃", "idXLayer0A59" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原系統高櫃示意", "idXLayer0A59_1" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原系統高吊櫃", "idXLayer0A60" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原系統中吊櫃", "idXLayer0A61" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原系統低吊櫃", "idXLayer0A62" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原系統矮櫃", "idXLayer0A63" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原系統層板", "idXLayer0A64" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原系統櫃門示意", "idXLayer0A65" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        ' This separator on idMenu separates built-in furniture from the movable, office and
        ' decoration submenus that follow.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The last item in this submenu, 原活動傢俱 with command 0A78, has the same label as the
        ' submenu itself. It follows a separator as the catch-all for the group, after items 0A66
        ' to 0A77.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "原活動傢俱")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原方桌几", "idXLayer0A66" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原圓桌几", "idXLayer0A67" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原單椅", "idXLayer0A68" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原椅凳", "idXLayer0A69" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原沙發", "idXLayer0A70" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原桌椅組", "idXLayer0A71" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原床組", "idXLayer0A72" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原櫥櫃", "idXLayer0A73" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原屏風", "idXLayer0A74" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原鏡子", "idXLayer0A75" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原活動層板", "idXLayer0A76" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原戶外傢俱", "idXLayer0A77" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原活動傢俱", "idXLayer0A78" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        ' The office furniture submenu uses commands 0A79 to 0A86 in order. Its last entry, 原辦公傢俱,
        ' repeats the submenu label in the same way as the movable furniture group.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "原辦公傢俱")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原會議桌", "idXLayer0A79" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原辦公桌", "idXLayer0A80" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原辦公椅", "idXLayer0A81" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原資料櫃", "idXLayer0A82" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原辦公設備", "idXLayer0A83" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原電腦設備", "idXLayer0A84" & Chr(13))
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原活動隔屏", "idXLayer0A85" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原辦公傢俱", "idXLayer0A86" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        ' The decoration and equipment submenu is added with no separator before it, so it stays
        ' in the same top-level group as the movable and office furniture submenus. Its commands
        ' are 0A87 to 0A92.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "原飾品器材")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原飾品", "idXLayer0A87" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原藝品", "idXLayer0A88" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原字畫", "idXLayer0A89" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原器材", "idXLayer0A90" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原電器", "idXLayer0A91" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原雜項", "idXLayer0A92" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The decorative pattern submenu stands alone between two top-level separators. It holds
        ' seven items, commands 0A93 to 0A99, in three groups.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "原裝飾圖案")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原花卉", "idXLayer0A93" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原樹木", "idXLayer0A94" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原人物", "idXLayer0A95" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原動物", "idXLayer0A96" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原汽車", "idXLayer0A97" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原標誌", "idXLayer0A98" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原圖案", "idXLayer0A99" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The floor submenu mixes command numbers from different ranges: 0A141, 0A20, 0A21, 0A171,
        ' 0A169 and 0A170, and only then 0A142 onward. Which layer each entry runs depends only on
        ' the macro string, not on where the entry sits.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "原地        坪")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原門檻", "idXLayer0A141" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原平台", "idXLayer0A20" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原台階", "idXLayer0A21" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原屋頂", "idXLayer0A171" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原地材分界線", "idXLayer0A169" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原空間分界線", "idXLayer0A170" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' The level-difference item is separated on both sides. It is followed by the outline and
        ' detail pattern pair, 0A143 and 0A144.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原地坪高差標示", "idXLayer0A142" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原地材外框圖案", "idXLayer0A143" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原地材細部圖案", "idXLayer0A144" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' Seven fill items, numbered 1. to 7. in their labels, run from 純黑色 to 純白色 and use the
        ' consecutive commands 0A145 to 0A151. No separator splits them, so they appear as one
        ' continuous list at the bottom of the submenu.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原地材塗示 1. 純黑色", "idXLayer0A145" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原地材塗示 2. 暗灰階", "idXLayer0A146" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原地材塗示 3. 深灰階", "idXLayer0A147" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原地材塗示 4. 中灰階", "idXLayer0A148" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原地材塗示 5. 淺灰階", "idXLayer0A149" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原地材塗示 6. 淡灰階", "idXLayer0A150" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原地材塗示 7. 純白色", "idXLayer0A151" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The bathroom submenu holds thirteen items, commands 0A100 to 0A113. Its cabinet part
        ' (tall, three hanging heights, low, shelf) follows the same order as the furniture
        ' submenus, and the equipment, appliance and hardware items come last.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "原衛浴設備")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原馬桶", "idXLayer0A100" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原臉盆", "idXLayer0A101" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原浴缸", "idXLayer0A102" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原淋浴全高隔間", "idXLayer0A103" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原淋浴中高隔間", "idXLayer0A104" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原衛浴高櫃", "idXLayer0A105" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原衛浴高吊櫃", "idXLayer0A106" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原衛浴中吊櫃", "idXLayer0A107" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原衛浴低吊櫃", "idXLayer0A108" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原衛浴矮櫃", "idXLayer0A109" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原衛浴層板", "idXLayer0A110" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原衛浴設備", "idXLayer0A111" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原衛浴電器", "idXLayer0A112" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原衛浴五金", "idXLayer0A113" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        ' The kitchen submenu repeats the bathroom cabinet order using commands 0A114 to 0A122. It
        ' has no shower items, so it starts directly with the tall cabinet, and no top-level
        ' separator sits between it and the bathroom submenu.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "原廚具設備")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原廚具高櫃", "idXLayer0A114" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原廚具高吊櫃", "idXLayer0A115" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原廚具中吊櫃", "idXLayer0A116" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原廚具低吊櫃", "idXLayer0A117" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原廚具矮櫃", "idXLayer0A118" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原廚具層板", "idXLayer0A119" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原廚具設備", "idXLayer0A120" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原廚具電器", "idXLayer0A121" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原廚具五金", "idXLayer0A122" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        ' The lighting submenu runs commands 0A123 to 0A131 in order. It ends with the plan-symbol
        ' item 原平面燈具 after a separator.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "原燈具設備")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原壁燈", "idXLayer0A123" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原檯燈", "idXLayer0A124" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原落地燈", "idXLayer0A125" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原地板燈", "idXLayer0A126" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原庭園燈", "idXLayer0A127" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原水底燈", "idXLayer0A128" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原隱藏牆燈", "idXLayer0A129" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原隱藏地燈", "idXLayer0A130" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原平面燈具", "idXLayer0A131" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        ' From here entries go straight onto idMenu. The building-services commands 0A132 to 0A140
        ' appear as plain top-level items right after the lighting submenu, not inside it.
        ' idSubMenu still refers to 原燈具設備 until the last submenu below replaces it.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原電力設備", "idXLayer0A132" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原給水設備", "idXLayer0A133" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' Five top-level service items, 0A134 to 0A138, follow in order with no separator between
        ' them. They take consecutive indexes on idMenu.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原空調設備", "idXLayer0A134" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原消防設備", "idXLayer0A135" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原資訊設備", "idXLayer0A136" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原保全設備", "idXLayer0A137" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原視聽設備", "idXLayer0A138" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem.HelpString = idLicenseOrganization
        ' The sign and signboard items form the last plain group on the top-level menu, 0A139 and
        ' 0A140. A separator on idMenu follows them.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原指標設備", "idXLayer0A139" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原招牌設備", "idXLayer0A140" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The annotation submenu is the last top-level entry. It starts with 0A1, the lowest
        ' command number, even though that entry appears at the very bottom of the menu.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "原標示說明")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原建築地界", "idXLayer0A1" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' The zone items use consecutive commands 0A152 to 0A155. 原區域編號 and 原區域編號 (A) are separate
        ' entries with separate commands, told apart only by the (A) suffix in the label.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原區域分界", "idXLayer0A152" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原區域座標", "idXLayer0A153" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原區域編號", "idXLayer0A154" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原區域編號 (A)", "idXLayer0A155" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' After the last separator, five annotation items run in order from 0A156 to 0A160. 原中  心
        ' 線 keeps its inner double spaces as part of the label.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原中  心  線", "idXLayer0A156" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原標註尺寸", "idXLayer0A157" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原文字說明", "idXLayer0A158" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原詳大樣框", "idXLayer0A159" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        ' When this final entry has been added, idMenuItem holds 原圖例說明 and idSubMenu holds 原標示說明.
        ' Both stay that way after the procedure ends, until other code assigns them again.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原圖例說明", "idXLayer0A160" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
    End Sub
End Module
