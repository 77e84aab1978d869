Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Constants
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Math
Imports System.IO.File
Imports System.Convert
Imports System.Text.Encoding
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Color
Imports System.Drawing.Rectangle
Imports System.Windows.Forms
Imports System.Windows.Forms.Form
Imports System.Runtime.InteropServices.Marshal
Imports Acd = Autodesk.AutoCAD.DatabaseServices
Imports Aco = Autodesk.AutoCAD.Colors
Imports Acg = Autodesk.AutoCAD.Geometry
Imports Acgi = Autodesk.AutoCAD.GraphicsInterface
Imports Acwf = Autodesk.AutoCAD.Windows
Imports AcWinInterop
Imports acApp = Autodesk.AutoCAD.ApplicationServices.Application
Imports Autodesk.AutoCAD.ApplicationServices

Partial Module idMainA

#Region "註冊AutoCAD指令表(Menu)"
    ''' <summary>
    ''' Builds the whole floor-plan pop-up menu, one statement per entry. Every entry, at the top
    ''' level or in a submenu, is appended at the end. The order of the statements below is
    ''' therefore exactly the order on screen, and moving a block moves its entries. Each clickable
    ''' entry only sends a command name to the command line; the menu holds no drawing logic. A name
    ''' that matches no registered command produces only an unknown-command message when clicked.
    ''' The module-level idMenuGroup, idMenu, idSubMenu and idMenuItem are overwritten step by step
    ''' as the menu is built.
    ''' </summary>
    Private Sub idMainAMenu()
        '===================================================================
        'Menu Define 註冊AutoCAD指令表(Menu)
        '===================================================================

        On Error Resume Next

        ' Item(0) is whichever menu group is first in the host at this moment, not a group looked
        ' up by name. If no group is loaded, the error is skipped and nothing below takes effect.
        idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)

        ' Menus.Add creates the pop-up in that group, with this text as its caption. Creating it
        ' does not by itself place it on the menu bar.
        idMenu = idMenuGroup.Menus.Add("平面配置圖")
        ' Count + 1 is always one past the last existing entry, so the item is appended at the
        ' end. The trailing vbCr acts as Enter in the macro. Without it the command name would be
        ' typed at the command line but not run.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "結構牆柱", "idDrawA2" & vbCr)
        ' HelpString is the text shown in the status bar while the entry is highlighted. Every
        ' clickable entry below receives the same idLicenseOrganization value.
        idMenuItem.HelpString = idLicenseOrganization
        ' A separator also comes back as a menu item and overwrites idMenuItem. It carries no
        ' macro and is given no help text.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' From here on, idSubMenu is the target of every AddMenuItem and AddSeparator until the
        ' next AddSubMenu replaces it. An entry meant for a new group must come after that group's
        ' AddSubMenu line. Placed before it, the entry lands at the end of the previous submenu.
        ' The runs of spaces inside captions like this one are part of the displayed text.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "隔  間  牆")
        ' Inside a submenu the index counts that submenu's own entries. That is why Count + 1 here
        ' uses idSubMenu.Count and not idMenu.Count.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "隔間牆", "idDrawA3" & vbCr)
        ' HelpString writes through idMenuItem, so it must stay below the AddMenuItem line it
        ' belongs to. If it were moved above, it would label the object assigned before, here the
        ' separator. Under On Error Resume Next, a failed AddMenuItem leaves idMenuItem unchanged,
        ' and this line then writes to that earlier object instead.
        idMenuItem.HelpString = idLicenseOrganization
        ' Each AddMenuItem or AddSeparator raises idSubMenu.Count by one. Count is 1 before this
        ' call and 2 after it, and the submenu ends at 11 entries: six wall items and five
        ' separators.
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' The macro text is matched as one whole command name, so idDrawA3_1 is a name of its own.
        ' Clicking it never runs idDrawA3, and the _2 to _5 entries below work the same way.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "輕隔間牆", "idDrawA3_1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "磚隔間牆", "idDrawA3_2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' No ampersand appears in this caption, so the Latin letters in it are plain text and give
        ' the entry no keyboard access key.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "RC隔間牆", "idDrawA3_3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "玻璃隔間牆", "idDrawA3_4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "木板隔間牆", "idDrawA3_5" & vbCr)
        ' This is the last entry in 隔間牆. idSubMenu keeps pointing at this submenu until the
        ' AddSubMenu for 結構設施 replaces it, so the separator that follows must name idMenu to sit
        ' between the two submenus.
        idMenuItem.HelpString = idLicenseOrganization

        ' Top-level separators go to idMenu, not idSubMenu. Only some neighbouring submenus are
        ' divided by one. 結構設施, 電梯樓梯 and 屋簷牆台 follow each other with none between them.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' Counting only the entries this routine adds, this submenu is the fifth top-level entry,
        ' after 結構牆柱, a separator, 隔間牆 and a separator. It ends with seven entries: four items,
        ' each followed by a separator except the last.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "結構設施")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "管道間", "idDrawA4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電力箱", "idDrawA5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電氣箱", "idDrawA6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "消防箱", "idDrawA7" & vbCr)
        ' 消防箱 closes 結構設施 with no trailing separator. The next line switches idSubMenu to a new
        ' submenu, so nothing more can land here.
        idMenuItem.HelpString = idLicenseOrganization

        ' No separator is added before this submenu, so it sits directly under 結構設施.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "電梯樓梯")
        ' 電梯 stands alone above the first separator. The two separators in this submenu divide its
        ' five commands into three groups: 電梯, the 上下 pair, and the 向下 pair.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電梯", "idDrawA8" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "上下雙向樓梯", "idDrawA9" & vbCr)
        ' No separator divides the stair from its handrail entry. Each 樓梯 entry and its 扶手 entry
        ' form one visual pair.
        idMenuItem.HelpString = idLicenseOrganization
        ' Position follows the statements, not the command numbers. idDrawA11 is shown after
        ' idDrawA9 and before idDrawA10, and idDrawA11_1 comes after idDrawA10.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "上下樓梯扶手", "idDrawA11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' This separator-free pair mirrors the 上下 pair above. With it the submenu ends at seven
        ' entries, five items and two separators.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "向下單向樓梯", "idDrawA10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "向下樓梯扶手", "idDrawA11_1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' 屋簷牆台 is the seventh top-level entry. It ends with fifteen entries: ten items and five
        ' separators.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "屋簷牆台")
        ' idDrawA172 and idDrawA173 open this submenu ahead of idDrawA12. Grouping is by caption,
        ' and the numbers carry no ordering here.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "天花屋簷", "idDrawA172" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "遮雨棚", "idDrawA173" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' 高牆 and 矮牆 share one group between separators. 女兒牆 below is set apart by its own
        ' separators even though it is also a wall entry.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "高牆", "idDrawA12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "矮牆", "idDrawA13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "女兒牆", "idDrawA18" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "花台", "idDrawA14" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' 花台, 陽台 and 露台 run idDrawA14, A15 and A16 in order. Here, unlike most of this submenu,
        ' the command numbers and the screen order agree.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "陽台", "idDrawA15" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "露台", "idDrawA16" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "階梯", "idDrawA19" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' 欄杆 is the last entry in 屋簷牆台. Its command idDrawA17 sits between the numbers of 露台 and
        ' 女兒牆 but appears after both, which again shows that only statement order decides
        ' placement.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "欄杆", "idDrawA17" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization


        ' This is the eighth top-level entry, a separator. It ends the block of wall and structure
        ' submenus and starts the door-and-window block.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' The eight spaces in this submenu caption and the four spaces in the 門    扇 entry inside
        ' it make them different strings. Editing one does not change the other.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "門        扇")
        ' The three hinged-door entries share the first group. Separators then split off 隱藏門 and
        ' 縮拉門, and after them the five door types from 落地門 to 折疊門.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "單扇門", "idDrawA22" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "雙扇門", "idDrawA23" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "子母門", "idDrawA24" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "隱藏門", "idDrawA25" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "縮拉門", "idDrawA26" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "落地門", "idDrawA27" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "鐵捲門", "idDrawA28" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "橫開門", "idDrawA29" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "旋轉門", "idDrawA30" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "折疊門", "idDrawA31" & vbCr)
        ' 折疊門 closes the group of five door types from idDrawA27 to idDrawA31. A separator then
        ' isolates the general entry at the bottom of the submenu.
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' The final entry repeats the submenu's own caption, with different spacing, and runs
        ' idDrawA32. Several later submenus end the same way, with a general entry named after the
        ' submenu.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "門    扇", "idDrawA32" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' No top-level separator comes before 窗戶, so it follows 門扇 directly. It ends with eleven
        ' entries, seven items and four separators.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "窗        戶")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "外推窗", "idDrawA33" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "雙扇窗", "idDrawA34" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' The 雙扇, 三扇 and 四扇 window entries form one group with commands idDrawA34 to idDrawA36 in
        ' order.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "三扇窗", "idDrawA35" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "四扇窗", "idDrawA36" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "落地窗", "idDrawA37" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "鐵鋁窗", "idDrawA38" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' As in 門扇, the last entry repeats the submenu caption with narrower spacing and runs
        ' idDrawA39. The separator above keeps it apart from the specific window types.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "窗    戶", "idDrawA39" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' 樑柱造型 and 壁面造型 form one block after a single separator. The next top-level separator
        ' comes only before 固定傢俱.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "樑柱造型")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "拱樑", "idDrawA40" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "拱柱", "idDrawA41" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "包柱", "idDrawA42" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' 壁面造型 ends with nineteen entries: thirteen items and six separators. The glass-block,
        ' glass, wall-face and moulding groups of three are divided from each other by separators.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "壁面造型")
        ' idDrawA177 opens the submenu, ahead of idDrawA174 to idDrawA176. The glass entries use
        ' the highest command numbers here but are placed first.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "玻璃磚", "idDrawA177" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "高玻璃", "idDrawA174" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "中玻璃", "idDrawA175" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "矮玻璃", "idDrawA176" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' Each of the 高/中/矮 triples in this submenu runs three consecutive commands in that order:
        ' A43 to A45 here and A46 to A48 below.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "高壁面", "idDrawA43" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "中壁面", "idDrawA44" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "矮壁面", "idDrawA45" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "高線板", "idDrawA46" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "中線板", "idDrawA47" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "矮線板", "idDrawA48" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "踢腳板", "idDrawA49" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "窗檯板", "idDrawA50" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' The spaces in 窗    帘 are part of its caption, as in 門    扇 and 窗    戶.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "窗    帘", "idDrawA51" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' 固定傢俱 ends with twelve entries, eight items and four separators, split into groups of 2,
        ' 3, 1, 1 and 1.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "固定傢俱")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "高櫃", "idDrawA52" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' 高櫃示意 runs idDrawA52_1, and 系統高櫃示意 below runs idDrawA59_1. Each 示意 entry is paired
        ' without a separator with the plain cabinet entry above it.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "高櫃示意", "idDrawA52_1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "高吊櫃", "idDrawA53" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "中吊櫃", "idDrawA54" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "低吊櫃", "idDrawA55" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "矮櫃", "idDrawA56" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "層板", "idDrawA57" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "櫃門示意", "idDrawA58" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' 系統傢俱 follows 固定傢俱 without a separator. Its entries mirror the same captions with the 系統
        ' prefix but run their own commands, idDrawA59 to idDrawA65.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "系統傢俱")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "系統高櫃", "idDrawA59" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "系統高櫃示意", "idDrawA59_1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "系統高吊櫃", "idDrawA60" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "系統中吊櫃", "idDrawA61" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "系統低吊櫃", "idDrawA62" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "系統矮櫃", "idDrawA63" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "系統層板", "idDrawA64" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "系統櫃門示意", "idDrawA65" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' 活動傢俱 is the eighteenth top-level entry. It ends with twenty entries, thirteen items and
        ' seven separators, the most separators of any submenu here.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "活動傢俱")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "方桌几", "idDrawA66" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "圓桌几", "idDrawA67" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "單椅", "idDrawA68" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "椅凳", "idDrawA69" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "沙發", "idDrawA70" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "桌椅組", "idDrawA71" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "床組", "idDrawA72" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "櫥櫃", "idDrawA73" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "屏風", "idDrawA74" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "鏡子", "idDrawA75" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "活動層板", "idDrawA76" & vbCr)

        ' The blank line above does not separate this statement from its item. idMenuItem still
        ' holds 活動層板 because nothing has been assigned to it since.
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "戶外傢俱", "idDrawA77" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' The last entry repeats the submenu caption 活動傢俱 but runs idDrawA78, a single command,
        ' not the submenu. The same caption thus appears twice on screen, once as the submenu and
        ' once as this entry.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "活動傢俱", "idDrawA78" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' 辦公傢俱 and 飾品器材 follow 活動傢俱 without separators, so the three appear as one block.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "辦公傢俱")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "會議桌", "idDrawA79" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "辦公桌", "idDrawA80" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "辦公椅", "idDrawA81" & vbCr)

        ' As with 活動層板, this HelpString applies to 辦公椅 despite the blank line, since idMenuItem
        ' was last set by the 辦公椅 call.
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "資料櫃", "idDrawA82" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "辦公設備", "idDrawA83" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電腦設備", "idDrawA84" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "活動隔屏", "idDrawA85" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' This entry repeats the submenu caption and runs idDrawA86. It closes the submenu after a
        ' separator, like the general entries of 門扇 and 窗戶.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "辦公傢俱", "idDrawA86" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' 飾品器材 closes the three-submenu block. It holds eight entries: three decorative items, two
        ' equipment items and 雜項, divided by two separators.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "飾品器材")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "飾品", "idDrawA87" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "藝品", "idDrawA88" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "字畫", "idDrawA89" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "器材", "idDrawA90" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電器", "idDrawA91" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "雜項", "idDrawA92" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' 裝飾圖案 is the only submenu set between two top-level separators with no neighbour. It
        ' holds nine entries, seven items and two separators.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "裝飾圖案")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "花卉", "idDrawA93" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "樹木", "idDrawA94" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "人物", "idDrawA95" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "動物", "idDrawA96" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "汽車", "idDrawA97" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標誌", "idDrawA98" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "圖案", "idDrawA99" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' 地坪 is the twenty-fourth top-level entry and holds twenty-two entries: sixteen items and
        ' six separators.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "地        坪")
        ' Commands in this submenu come from several number ranges (A100, A20, A21, A171, A169,
        ' A170, A101 to A110). Renumbering commands elsewhere does not reorder anything here.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "門檻", "idDrawA100" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' idDrawA20 and idDrawA21 appear here, far from idDrawA19 in 屋簷牆台. Each command's submenu
        ' is fixed only by which AddSubMenu line precedes it.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "平台", "idDrawA20" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "台階", "idDrawA21" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' 屋頂 sits alone between two separators, so removing it without removing one separator
        ' would leave two separators next to each other.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "屋頂", "idDrawA171" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材分界線", "idDrawA169" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "空間分界線", "idDrawA170" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地坪高差標示", "idDrawA101" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材外框圖案", "idDrawA102" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' The two 地材 pattern entries share a group. The separator after them starts the
        ' seven-shade run that ends the submenu.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材細部圖案", "idDrawA103" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' The seven fill entries map captions 1 to 7 to commands idDrawA104 to idDrawA110 in
        ' order. Each macro is fixed text, so inserting an entry in the middle shifts no other
        ' entry's command.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材塗示 1. 純黑色", "idDrawA104" & vbCr)
        ' The numbers 1 to 7 in these captions are displayed text, not positions. Each entry's
        ' place still comes from its statement order alone.
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材塗示 2. 暗灰階", "idDrawA105" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材塗示 3. 深灰階", "idDrawA106" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材塗示 4. 中灰階", "idDrawA107" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材塗示 5. 淺灰階", "idDrawA108" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材塗示 6. 淡灰階", "idDrawA109" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材塗示 7. 純白色", "idDrawA110" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' 衛浴設備 holds twenty entries, fourteen items and six separators. Its first two groups, the
        ' fixtures and the shower partitions, have no counterpart in 廚具設備.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "衛浴設備")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "馬桶", "idDrawA111" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "臉盆", "idDrawA112" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "浴缸", "idDrawA113" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "淋浴全高隔間", "idDrawA114" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "淋浴中高隔間", "idDrawA115" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' 衛浴高櫃 stands alone between separators. From here to the end, the grouping matches 廚具設備:
        ' tall cabinet, three hanging cabinets, low cabinet, shelf, then three equipment entries.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴高櫃", "idDrawA116" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴高吊櫃", "idDrawA117" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴中吊櫃", "idDrawA118" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴低吊櫃", "idDrawA119" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴矮櫃", "idDrawA120" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴層板", "idDrawA121" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' The caption 衛浴設備 appears three times in the menu: as this submenu, as this entry running
        ' idDrawA122, and as 衛浴設備 &E running idDrawRefE in 參考設備.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴設備", "idDrawA122" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴電器", "idDrawA123" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴五金", "idDrawA124" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' 廚具設備 follows 衛浴設備 with no separator. Its cabinet entries repeat the bathroom layout with
        ' commands idDrawA125 to idDrawA133.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "廚具設備")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具高櫃", "idDrawA125" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具高吊櫃", "idDrawA126" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具中吊櫃", "idDrawA127" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具低吊櫃", "idDrawA128" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具矮櫃", "idDrawA129" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具層板", "idDrawA130" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' As in the bathroom submenu, the 設備, 電器 and 五金 entries close the submenu with three
        ' consecutive commands, here idDrawA131 to idDrawA133.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具設備", "idDrawA131" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具電器", "idDrawA132" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具五金", "idDrawA133" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' 燈具設備 follows 廚具設備 without a separator. It is the last submenu before the plain top-level
        ' entries that follow.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "燈具設備")
        ' 壁燈 stands alone at the top. The 檯燈, 落地燈 and 地板燈 trio follows, then single entries and a
        ' pair of hidden lights, each group divided by a separator.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "壁燈", "idDrawA134" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "檯燈", "idDrawA135" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "落地燈", "idDrawA136" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地板燈", "idDrawA137" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "庭園燈", "idDrawA138" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "水底燈", "idDrawA139" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "隱藏牆燈", "idDrawA140" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "隱藏地燈", "idDrawA141" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "平面燈具", "idDrawA142" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' These entries go straight onto idMenu, back at the top level. idSubMenu still points at
        ' 燈具設備, so writing idSubMenu here would append them to that submenu instead.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "電力設備", "idDrawA143" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' Plain top-level entries run their command directly and open no submenu. 給水設備 is also a
        ' caption in 參考設備, as 給水設備 &I, which runs idDrawRefI instead of idDrawA144.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "給水設備", "idDrawA144" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The nine plain top-level entries are split 2, 5 and 2 by separators. 參考設備 reuses all
        ' nine captions but groups them differently, putting 電力 and 給水 with 衛浴, 廚具 and 燈具.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "空調設備", "idDrawA145" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "消防設備", "idDrawA146" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "資訊設備", "idDrawA147" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "保全設備", "idDrawA148" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' 視聽設備 closes the five-entry group from idDrawA145 to idDrawA149. The separator below
        ' starts the 指標 and 招牌 pair.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "視聽設備", "idDrawA149" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "指標設備", "idDrawA150" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' 招牌設備 is the last plain top-level entry before the final three submenus. It runs
        ' idDrawA151, and 標示說明 resumes with idDrawA152 after idDrawA1.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "招牌設備", "idDrawA151" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' This submenu starts a run of three, 標示說明, 牆柱塗示 and 參考設備, placed after one separator.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "標示說明")
        ' idDrawA1 is placed in this late group even though it is the lowest command number.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "建築地界", "idDrawA1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' 區域分界 to 區域編號 (A) run idDrawA152 to idDrawA155 in order, in one group between separators.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "區域分界", "idDrawA152" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "區域座標", "idDrawA153" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "區域編號", "idDrawA154" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' The (A) here is plain caption text. Without an ampersand, it sets no access key, unlike
        ' the &A entry in 參考設備.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "區域編號 (A)", "idDrawA155" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "中  心  線", "idDrawA156" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註尺寸", "idDrawA157" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "文字說明", "idDrawA158" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "詳大樣框", "idDrawA159" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "圖例說明", "idDrawA160" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' 建立圖例 and 建立面積 run idDrawA178 and idDrawA179, the highest command numbers in this
        ' submenu. They sit in the last group with no separator before them.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "建立圖例", "idDrawA178" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "建立面積", "idDrawA179" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' 牆柱塗示 follows 標示說明 with no separator. It holds nineteen entries: sixteen items and three
        ' separators.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "牆柱塗示")
        ' The original-wall series uses command names with a leading zero (idDrawA0161 to
        ' idDrawA0168). The new-partition series below uses idDrawA161 to idDrawA168. These are
        ' different command names, so adding or dropping the zero makes the click run the matching
        ' entry of the other series.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原有牆柱塗示 檢視", "idDrawA0161" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' The seven shade captions repeat the 地坪 fill captions word for word, with only the prefix
        ' changed. The three series differ only in prefix and command names.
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
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' Inside this submenu, a separator splits the original-wall series from the new-partition
        ' series. Each series starts with its view entry, then another separator, then the seven
        ' fills.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "新隔間牆塗示 檢視", "idDrawA161" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' The new-partition shades run idDrawA162 to idDrawA168. These names differ from the 地坪
        ' fills, idDrawA104 to idDrawA110, and from the leading-zero series above.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "新隔間牆塗示 1. 純黑色", "idDrawA162" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "新隔間牆塗示 2. 暗灰階", "idDrawA163" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "新隔間牆塗示 3. 深灰階", "idDrawA164" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "新隔間牆塗示 4. 中灰階", "idDrawA165" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "新隔間牆塗示 5. 淺灰階", "idDrawA166" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "新隔間牆塗示 6. 淡灰階", "idDrawA167" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "新隔間牆塗示 7. 純白色", "idDrawA168" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' 參考設備 is the forty-third top-level entry. Its twenty-seven entries, nineteen items and
        ' eight separators, make it the largest submenu here.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "參考設備")
        ' An ampersand in a caption is not displayed; it marks the following letter as the
        ' keyboard access key, which is drawn underlined. The letter in the caption and any letter
        ' in the command name are independent strings.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "傢俱配置 &A", "idDrawRefQ" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' Across this submenu, the access letters A, B and E to P and R are each used once. C, D
        ' and Q appear in no caption, and the later entries here carry no ampersand.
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
        ' 景觀設施 &R has no plain top-level counterpart. Separators set it apart from the 指標 and 招牌
        ' pair above and from 區域編號 below.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "景觀設施 &R", "idDrawRefR" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' This caption repeats 區域編號 from the 標示說明 submenu but runs a different command,
        ' idDrawRefShowNo. Identical captions are allowed, and the two entries are told apart only
        ' by their position.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "區域編號", "idDrawRefShowNo" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' The caption 地材圖案 runs idDrawRefD3. This is the only Ref command name here whose suffix
        ' is a letter and digit, not a single letter or word.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材圖案", "idDrawRefD3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' This caption repeats the top-level submenu name 牆柱塗示 but runs the single command
        ' idDrawRefHatch; it opens no submenu.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "牆柱塗示", "idDrawRefHatch" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' This entry and 牆柱塗示 above it are adjacent with no separator between them.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "關閉塗示", "idDrawRefHatchOff" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' This is the forty-fourth top-level entry and the last separator. idSubMenu still refers
        ' to 參考設備 here, so the separator and the entry below must name idMenu to land on the top
        ' level.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' Last statement, appended after a separator at the very bottom of the top-level menu,
        ' below 參考設備. Any top-level entry added after this line appears beneath it.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "關閉圖庫", "idDrawADCoff" & vbCr)
        ' After this line the routine ends. idMenuItem then holds 關閉圖庫, idSubMenu holds 參考設備, and
        ' idMenu holds the forty-five entries counted from this routine.
        idMenuItem.HelpString = idLicenseOrganization

    End Sub
#End Region

End Module
