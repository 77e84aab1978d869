' Builds the interior-design (室內設計) pull-down menu at run time inside the first menu group AutoCAD
' has loaded, using the ActiveX menu objects. The single routine idLoadMenu walks down the menu
' tree in order. It keeps the level it is currently filling in the module fields idMenu, idSubMenu
' and idSubSubMenu, and overwrites idMenuItem with each new entry. Every clickable entry sends a
' command name followed by a carriage return to the command line, so the named commands must
' already be registered in the program. Each item's status-bar text is set to
' idLicenseOrganization. Errors are suppressed, so a failed step leaves the fields holding
' whatever they last held and building continues.
Imports acApp = Autodesk.AutoCAD.ApplicationServices.Core.Application
Imports System.Text.Encoding
Imports System.Convert
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.DatabaseServices.OpenMode
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.GraphicsInterface
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Windows


Partial Module idMain
    '--------------------------------
    '[M]建立draleLia選單
    '--------------------------------
    Private Sub idLoadMenu()
        ' From here on a failing call is skipped instead of raising. A missing menu group or a
        ' rejected Add leaves its target field unchanged. For example, if an AddMenuItem call
        ' fails, the HelpString assignment after it acts on whatever idMenuItem held before,
        ' because nothing stops the routine.
        On Error Resume Next
        '{建立draleLia選單群組}
        idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)
        '{建立draleLia選單}
        idMenu = idMenuGroup.Menus.Add("室內設計")
        '{平面配置圖}
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "平  面  配  置  圖 &A", "idDrawA" & vbCr)
        ' In the label, &A makes A the keyboard access key. The macro "idDrawA" plus vbCr types
        ' the command name and presses Enter, just as if the user had typed it. HelpString is the
        ' text AutoCAD shows in the status bar while the item is highlighted, and each item built
        ' in this routine gets the same idLicenseOrganization value.
        idMenuItem.HelpString = idLicenseOrganization
        '{天花配置圖}
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天  花  配  置  圖 &B", "idDrawB" & vbCr)
        ' idMenu.Count + 1 is read just before each insert. With N entries already present, the
        ' new entry asks for position N + 1, so entries appear in the order this code adds them.
        ' Moving a block of lines therefore moves those entries in the finished menu.
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '{平面尺寸放樣圖}
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "平面尺寸放樣圖 &C1", "idDrawC1" & vbCr)
        ' Only the character right after the ampersand becomes the access key. In "&C1" that is C,
        ' so the C1, C2 and C3 items all share the key C. The digits are plain label text.
        idMenuItem.HelpString = idLicenseOrganization
        '{天花尺寸放樣圖}
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花尺寸放樣圖 &C2", "idDrawC2" & vbCr)
        ' Separators are also assigned to idMenuItem, but no HelpString is set on them. idMenuItem
        ' is only a scratch reference to the entry created most recently.
        idMenuItem.HelpString = idLicenseOrganization
        '{天花設備放樣圖}
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花設備放樣圖 &C3", "idDrawC3" & vbCr)
        ' The label and the macro are independent strings. Renaming the command behind this item
        ' means changing only the text before vbCr, and the label can change freely without
        ' affecting what runs.
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '{天花材料標示圖}
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花材料標示圖 &D1", "idDrawD1" & vbCr)
        ' Nothing in this routine checks that the command named in a macro exists. If it isn't
        ' defined when the item is clicked, AutoCAD reports an unknown command at the prompt.
        idMenuItem.HelpString = idLicenseOrganization
        '{牆面材料標示圖}
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "牆面材料標示圖 &D2", "idDrawD2" & vbCr)
        ' The three material plans (ceiling, wall and floor) sit next to each other with no
        ' separator between them, so they read as one block. The separator after the floor plan
        ' starts the equipment group.
        idMenuItem.HelpString = idLicenseOrganization
        '{地坪材料標示圖}
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "地坪材料標示圖 &D3", "idDrawD3" & vbCr)
        ' Line order here sets only the menu order. The command that runs is fixed by the macro
        ' text, so reordering lines can't make an item run a different command.
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '{衛浴設備配置圖}
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "衛浴設備配置圖 &E", "idDrawE" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{廚具設備配置圖}
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "廚具設備配置圖 &F", "idDrawF" & vbCr)
        ' The macro is plain text ending in vbCr. If the item is clicked while another command is
        ' waiting for input, "idDrawF" is fed to that prompt instead of starting a new command.
        ' Only the two items built with Chr(3) prefixes cancel first.
        idMenuItem.HelpString = idLicenseOrganization
        '{燈具設備配置圖}
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "燈具設備配置圖 &G", "idDrawG" & vbCr)
        ' HelpString is set right after each AddMenuItem because the next Add call overwrites
        ' idMenuItem. Moving this line below the next Add would put the text on the wrong entry.
        idMenuItem.HelpString = idLicenseOrganization
        '{電力設備配置圖}
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "電力設備配置圖 &H", "idDrawH" & vbCr)
        ' The letter H is both the access key in the label and the suffix of the command name. The
        ' two are written separately, so changing one leaves the other as it is.
        idMenuItem.HelpString = idLicenseOrganization
        '{給水設備配置圖}
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "給水設備配置圖 &I", "idDrawI" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '{空調設備配置圖}
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "空調設備配置圖 &J", "idDrawJ" & vbCr)
        ' J through N (air conditioning, fire protection, information, security and audio-visual)
        ' form the second equipment block. Their letters continue the sequence begun by A.
        idMenuItem.HelpString = idLicenseOrganization
        '{消防設備配置圖}
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "消防設備配置圖 &K", "idDrawK" & vbCr)
        ' Items are added one by one, with no loop or table, so each drawing type is a
        ' self-contained pair of statements. Adding a type means writing a new AddMenuItem and
        ' HelpString pair at the place it should appear.
        idMenuItem.HelpString = idLicenseOrganization
        '{資訊設備配置圖}
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "資訊設備配置圖 &L", "idDrawL" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{保全設備配置圖}
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "保全設備配置圖 &M", "idDrawM" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{視聽設備配置圖}
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "視聽設備配置圖 &N", "idDrawN" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '{指標設備配置圖}
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "指標設備配置圖 &O", "idDrawO" & vbCr)
        ' O and P (signage and shop signs) share a block between separators. Q (furniture style
        ' index) and R (landscape facilities) follow, each set apart by separators of its own.
        idMenuItem.HelpString = idLicenseOrganization
        '{招牌設備配置圖}
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "招牌設備配置圖 &P", "idDrawP" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '{傢俱式樣索引圖}
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "傢俱式樣索引圖 &Q", "idDrawQ" & vbCr)
        ' Q is the only entry between its two separators, so it shows as a single-item group.
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '{景觀設施配置圖}
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "景觀設施配置圖 &R", "idDrawR" & vbCr)
        ' R ends the list of direct drawing commands. Everything added to idMenu after the next
        ' separator is a submenu, apart from the drawing-zone item at the very end of the routine.
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '建立子選單【原有圖與拆除圖】
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "原有圖與拆除圖")
        '{原有平面配置圖}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原有平面配置圖 &0A", "idDraw0A" & vbCr)
        ' AddSubMenu returns the new popup menu, which is stored in idSubMenu. From here the
        ' position argument is idSubMenu.Count + 1, so these items land inside the
        ' existing-and-demolition submenu rather than on idMenu.
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        '{原有天花配置圖}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原有天花配置圖 &0B", "idDraw0B" & vbCr)
        ' 0A and 0B are the existing-condition floor and ceiling layouts. In the label "&0A" the
        ' digit 0 is the access key, and the A after it is plain text.
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        '{原有平面拆除圖}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原有平面拆除圖 &XA", "idDrawXA" & vbCr)
        ' XA and XB are the demolition plans for floor and ceiling. Separators sit between each
        ' pair of entries in this submenu, so each of the four shows as its own group.
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        '{原有天花拆除圖}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原有天花拆除圖 &XB", "idDrawXB" & vbCr)
        ' The separator after this item is added to idMenu, not idSubMenu. That returns building
        ' to the top-level menu before the next submenu is created.
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '建立子選單【立面圖與大樣圖】
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "立面圖與大樣圖")
        '{繪製立面圖}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "繪製立面圖 &Y", "idDrawY" & vbCr)
        ' This submenu mixes the access-key items Y and Z with items that have no access key.
        ' Those items still run idDrawV, idDrawW and idDrawX, so their letters appear only in the
        ' command names.
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        '{繪製大樣圖}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "繪製大樣圖 &Z", "idDrawZ" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        '{繪製傢俱圖}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "繪製傢俱圖", "idDrawV" & vbCr)
        ' 繪製傢俱圖 has no ampersand in its label. It can be chosen with the mouse or the arrow keys,
        ' but not with a letter key.
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        '{繪製索引表}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "繪製索引表", "idDrawW" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        '{繪製封面}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "繪製封面", "idDrawX" & vbCr)
        ' The cover item runs idDrawX, which is a separate command name from idDrawXA and idDrawXB
        ' in the previous submenu.
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        '{建立外形}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "建立外形 &Shape", "idShape" & vbCr)
        ' idShape is the only command in this submenu without the idDraw prefix. Its label uses
        ' &S, so S is its access key.
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '建立子選單【編輯圖紙與圖庫】
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "編輯圖紙與圖庫")
        '{編輯我的圖紙}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "編輯我的圖紙 &P ...", "idEditDCMyPapers" & vbCr)
        ' idSubMenu now points to the library-editing submenu. Every entry down to the next
        ' separator on idMenu goes inside it, so lines inserted here change this submenu only.
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        '{編輯平面圖庫}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "編輯平面圖庫 &P", "idEditDCP" & vbCr)
        ' Each library entry runs an idEditDC command whose suffix names the library (MyPapers, P,
        ' E, D, F, I, T, MyBlocks). For the cover library the label key is C but the command ends
        ' in T, so the key and the suffix don't have to match.
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        '{編輯立面圖庫}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "編輯立面圖庫 &E ...", "idEditDCE" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        '{編輯大樣圖庫}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "編輯大樣圖庫 &D ...", "idEditDCD" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        '{編輯傢俱圖庫}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "編輯傢俱圖庫 &F ...", "idEditDCF" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        '{編輯索引圖庫}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "編輯索引圖庫 &I ...", "idEditDCI" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        '{編輯封面圖庫}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "編輯封面圖庫 &C ...", "idEditDCT" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        '{編輯我的圖庫}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "編輯我的圖庫 &B ...", "idEditDCMyBlocks" & vbCr)
        ' This item ends the library submenu. The separator that follows goes on idMenu again.
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '建立子選單【編輯我的圖面檔】
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "編輯我的圖面檔")
        ' This creates the first third-level menu. idSubSubMenu is made inside idSubMenu, and the
        ' items that follow use idSubSubMenu.Count for their own positions. Each later AddSubMenu
        ' call on idSubMenu reassigns idSubSubMenu, and nothing more is added to the earlier
        ' third-level menu after that.
        idSubSubMenu = idSubMenu.AddSubMenu(idMenu.Count + 1, "編輯繪圖圖面檔")
        '{平面配置圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "平  面  配  置  圖 &A ..", "idDrawScrA" & vbCr)
        ' These items reuse the labels and access keys of the top-level drawing items but run
        ' commands with the idDrawScr prefix, so drawing types A to R each have a matching entry
        ' here. The two dots are label text only.
        idMenuItem.HelpString = idLicenseOrganization
        '{天花配置圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "天  花  配  置  圖 &B ..", "idDrawScrB" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{平面尺寸放樣圖} 
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "平面尺寸放樣圖 &C1 ..", "idDrawScrC1" & vbCr)
        ' The C1 to C3 items follow a separator, matching the grouping of the top-level list. The
        ' two menus line up entry for entry when compared.
        idMenuItem.HelpString = idLicenseOrganization
        '{天花尺寸放樣圖} 
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "天花尺寸放樣圖 &C2 ..", "idDrawScrC2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{天花設備放樣圖} 
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "天花設備放樣圖 &C3 ..", "idDrawScrC3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{天花材料標示圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "天花材料標示圖 &D1 ..", "idDrawScrD1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{牆面材料標示圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "牆面材料標示圖 &D2 ..", "idDrawScrD2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{地坪材料標示圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "地坪材料標示圖 &D3 ..", "idDrawScrD3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{衛浴設備配置圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "衛浴設備配置圖 &E ..", "idDrawScrE" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{廚具設備配置圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "廚具設備配置圖 &F ..", "idDrawScrF" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{燈具設備配置圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "燈具設備配置圖 &G ..", "idDrawScrG" & vbCr)
        ' G (lighting) is also the suffix of idDrawRefScrG, idPlotScrG and idCountScrG below.
        ' Searching for the suffix finds every variant of one drawing type together.
        idMenuItem.HelpString = idLicenseOrganization
        '{電力設備配置圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "電力設備配置圖 &H ..", "idDrawScrH" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{給水設備配置圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "給水設備配置圖 &I ..", "idDrawScrI" & vbCr)
        ' Adding a drawing type means inserting a matching item here, in the plot list that starts
        ' with idPlotScrA, and in the count list if the type has quantities. Only matching labels
        ' and name suffixes tie these lists together.
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{空調設備配置圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "空調設備配置圖 &J ..", "idDrawScrJ" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{消防設備配置圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "消防設備配置圖 &K ..", "idDrawScrK" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{資訊設備配置圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "資訊設備配置圖 &L ..", "idDrawScrL" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{保全設備配置圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "保全設備配置圖 &M ..", "idDrawScrM" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{視聽設備配置圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "視聽設備配置圖 &N ..", "idDrawScrN" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{指標設備配置圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "指標設備配置圖 &O ..", "idDrawScrO" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{招牌設備配置圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "招牌設備配置圖 &P ..", "idDrawScrP" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{傢俱式樣索引圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "傢俱式樣索引圖 &Q ..", "idDrawScrQ" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{景觀設施配置圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "景觀設施配置圖 &R ..", "idDrawScrR" & vbCr)
        ' After R this list continues with the existing-condition and demolition codes. The top
        ' level keeps those in a submenu of their own, but here they share the same third-level
        ' menu.
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{原有平面配置圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "原有平面配置圖 &0A ..", "idDrawScr0A" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{原有天花配置圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "原有天花配置圖 &0B ..", "idDrawScr0B" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{原有平面拆除圖}
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        ' The separator just above splits the existing layouts 0A and 0B from the demolition plans
        ' XA and XB. The comment naming 原有平面拆除圖 sits above that separator rather than above this
        ' item.
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "原有平面拆除圖 &XA ..", "idDrawScrXA" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{原有天花拆除圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "原有天花拆除圖 &XB", "idDrawScrXB" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{立面圖與大樣圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "立面圖與大樣圖 &YZ ..", "idDrawScrYZ" & vbCr)
        ' YZ joins elevation and detail drawings into one entry, whereas the top level has
        ' separate Y and Z items.
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idSubSubMenu = idSubMenu.AddSubMenu(idMenu.Count + 1, "編輯繪圖參考圖面檔")
        '{天花配置圖參考門扇}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "繪圖天花配置圖參考門扇 ..", "idDrawRefScr_CeilingWindows" & vbCr)
        ' idSubSubMenu was just reassigned to a new third-level menu for reference scripts. These
        ' first entries use command names with an underscore and a descriptive English suffix, and
        ' they have no access keys.
        idMenuItem.HelpString = idLicenseOrganization
        '{天花配置圖參考樓梯牆面}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "繪圖天花配置圖參考樓梯牆面 ..", "idDrawRefScr_CeilingStairsWalls" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{天花配置圖參考給水設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "繪圖天花配置圖參考給水設備 ..", "idDrawRefScr_CeilingWaterSupply" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{天花配置圖參考電力設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "繪圖天花配置圖參考電力設備 ..", "idDrawRefScr_CeilingElectricPower" & vbCr)
        ' These five ceiling-reference items tie the ceiling drawing to other layouts (water,
        ' power, kitchen, bathroom and lighting). They are listed in an order different from the
        ' E-to-I order used elsewhere.
        idMenuItem.HelpString = idLicenseOrganization
        '{天花配置圖參考廚具設備} 
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "繪圖天花配置圖參考廚具設備 ..", "idDrawRefScr_CeilingKitchenEquipments" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{天花配置圖參考衛浴設備} 
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "繪圖天花配置圖參考衛浴設備 ..", "idDrawRefScr_CeilingBathroomEquipments" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{天花配置圖參考燈具設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "繪圖天花配置圖參考燈具設備 ..", "idDrawRefScr_CeilingLightEquipments" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{繪圖參考區域編號}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "繪圖參考區域編號 ..", "idDrawRefScrShowNo" & vbCr)
        ' ShowNo, Hatch and HatchOff form one block. Turning the hatch off is its own command,
        ' idDrawRefScrHatchOff, rather than a second call to idDrawRefScrHatch.
        idMenuItem.HelpString = idLicenseOrganization
        '{繪圖參考牆柱塗示}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "繪圖參考牆柱塗示 ..", "idDrawRefScrHatch" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{繪圖關閉牆柱塗示}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "繪圖關閉牆柱塗示 ..", "idDrawRefScrHatchOff" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{繪圖參考天花配置}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "繪圖參考天花配置 &B ..", "idDrawRefScrB" & vbCr)
        ' From B onward the reference entries reuse the drawing-type letters with the idDrawRefScr
        ' prefix. Only B, D3, E through R and YZ appear, not every letter of the top-level list.
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{繪圖參考地材圖案}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "繪圖參考地材圖案 &D3 ..", "idDrawRefScrD3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{繪圖參考衛浴設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "繪圖參考衛浴設備 &E ..", "idDrawRefScrE" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{繪圖參考廚具設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "繪圖參考廚具設備 &F ..", "idDrawRefScrF" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{繪圖參考燈具設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "繪圖參考燈具設備 &G ..", "idDrawRefScrG" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{繪圖參考電力設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "繪圖參考電力設備 &H ..", "idDrawRefScrH" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{繪圖參考給水設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "繪圖參考給水設備 &I ..", "idDrawRefScrI" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{繪圖參考空調設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "繪圖參考空調設備 &J ..", "idDrawRefScrJ" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{繪圖參考消防設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "繪圖參考消防設備 &K ..", "idDrawRefScrK" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{繪圖參考資訊設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "繪圖參考資訊設備 &L ..", "idDrawRefScrL" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{繪圖參考保全設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "繪圖參考保全設備 &M ..", "idDrawRefScrM" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{繪圖參考視聽設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "繪圖參考視聽設備 &N ..", "idDrawRefScrN" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{繪圖參考指標設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "繪圖參考指標設備 &O ..", "idDrawRefScrO" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{繪圖參考招牌設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "繪圖參考招牌設備 &P ..", "idDrawRefScrP" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{繪圖參考傢俱配置}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "繪圖參考傢俱配置 &Q ..", "idDrawRefScrQ" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{繪圖參考景觀設施}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "繪圖參考景觀設施 &R ..", "idDrawRefScrR" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{繪圖參考平面結構圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "繪圖參考平面結構圖 &YZ ..", "idDrawRefScrYZ" & vbCr)
        ' YZ is labelled here as the plan-structure reference, while in other lists YZ means
        ' elevations and details. The label text and the command suffix are chosen independently.
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idSubSubMenu = idSubMenu.AddSubMenu(idMenu.Count + 1, "編輯繪圖群組圖面檔")
        '{隔間牆群組}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "隔間牆群組 ..", "idGroupScrWalls" & vbCr)
        ' The group-script menu starts here. Its items run idGroupScr commands named by element
        ' category in English rather than by letter code, and none of them has an access key.
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{門扇群組}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "門扇群組 ..", "idGroupScrDoors" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{窗戶群組}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "窗戶群組 ..", "idGroupScrWindows" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{固定傢俱群組}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "固定傢俱群組 ..", "idGroupScrFixedFurnitures" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{系統傢俱群組}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "系統傢俱群組 ..", "idGroupScrSystemFurnitures" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{活動傢俱群組}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "活動傢俱群組 ..", "idGroupScrActivityFurnitures" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{辦公傢俱群組}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "辦公傢俱群組 ..", "idGroupScrOfficeFurnitures" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{飾品器材群組}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "飾品器材群組 ..", "idGroupScrAccessoriesEquipments" & vbCr)
        ' Movable, office, accessory and decorative groups share one block with no separators
        ' between them.
        idMenuItem.HelpString = idLicenseOrganization
        '{裝飾圖案群組}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "裝飾圖案群組 ..", "idGroupScrDecorativeArts" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{衛浴設備群組}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "衛浴設備群組 ..", "idGroupScrBathroomEquipments" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{廚具設備群組}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "廚具設備群組 ..", "idGroupScrKitchenEquipments" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{天花燈具群組}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "天花燈具群組 ..", "idGroupScrCeilingLights" & vbCr)
        ' Ceiling lights and plan lights are separate group commands, so the lighting category
        ' appears twice in this list.
        idMenuItem.HelpString = idLicenseOrganization
        '{平面燈具群組}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "平面燈具群組 ..", "idGroupScrPlaneLights" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        '建立子選單【編輯出圖圖面檔】
        idSubSubMenu = idSubMenu.AddSubMenu(idMenu.Count + 1, "編輯出圖圖面檔")
        '{平面配置圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "平  面  配  置  圖 &A ..", "idPlotScrA" & vbCr)
        ' The separator just before this submenu went on idSubMenu. It visually separates the
        ' drawing-related third-level menus from the plot-related ones inside 編輯我的圖面檔.
        idMenuItem.HelpString = idLicenseOrganization
        '{天花配置圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "天  花  配  置  圖 &B ..", "idPlotScrB" & vbCr)
        ' The idPlotScr items mirror the idDrawScr list letter for letter, including the trailing
        ' 0A, 0B, XA, XB and YZ entries.
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{平面尺寸放樣圖} 
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "平面尺寸放樣圖 &C1 ..", "idPlotScrC1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{天花尺寸放樣圖} 
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "天花尺寸放樣圖 &C2 ..", "idPlotScrC2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{天花設備放樣圖} 
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "天花設備放樣圖 &C3 ..", "idPlotScrC3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{天花材料標示圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "天花材料標示圖 &D1 ..", "idPlotScrD1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{牆面材料標示圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "牆面材料標示圖 &D2 ..", "idPlotScrD2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{地坪材料標示圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "地坪材料標示圖 &D3 ..", "idPlotScrD3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{衛浴設備配置圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "衛浴設備配置圖 &E ..", "idPlotScrE" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{廚具設備配置圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "廚具設備配置圖 &F ..", "idPlotScrF" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{燈具設備配置圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "燈具設備配置圖 &G ..", "idPlotScrG" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{電力設備配置圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "電力設備配置圖 &H ..", "idPlotScrH" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{給水設備配置圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "給水設備配置圖 &I ..", "idPlotScrI" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{空調設備配置圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "空調設備配置圖 &J ..", "idPlotScrJ" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{消防設備配置圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "消防設備配置圖 &K ..", "idPlotScrK" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{資訊設備配置圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "資訊設備配置圖 &L ..", "idPlotScrL" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{保全設備配置圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "保全設備配置圖 &M ..", "idPlotScrM" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{視聽設備配置圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "視聽設備配置圖 &N ..", "idPlotScrN" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{指標設備配置圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "指標設備配置圖 &O ..", "idPlotScrO" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{招牌設備配置圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "招牌設備配置圖 &P ..", "idPlotScrP" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{傢俱式樣索引圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "傢俱式樣索引圖 &Q ..", "idPlotScrQ" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{景觀設施配置圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "景觀設施配置圖 &R ..", "idPlotScrR" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{原有平面配置圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "原有平面配置圖 &0A ..", "idPlotScr0A" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{原有天花配置圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "原有天花配置圖 &0B ..", "idPlotScr0B" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{原有平面拆除圖}
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        ' As in the drawing list, the separator inserted just before this item splits the
        ' demolition plans from the existing layouts.
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "原有平面拆除圖 &XA ..", "idPlotScrXA" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{原有天花拆除圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "原有天花拆除圖 &XB ..", "idPlotScrXB" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{立面圖與大樣圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "立面圖與大樣圖 &YZ ..", "idPlotScrYZ" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idSubSubMenu = idSubMenu.AddSubMenu(idMenu.Count + 1, "編輯出圖參考圖面檔")
        '{出圖參考區域編號}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "出圖參考區域編號 ..", "idPlotRefScrShowNo" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{出圖參考牆柱塗示}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "出圖參考牆柱塗示 ..", "idPlotRefScrHatch" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{出圖參考天花配置}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "出圖參考天花配置 &B ..", "idPlotRefScrB" & vbCr)
        ' Plot-reference entries use the idPlotRefScr prefix with the same letter codes as the
        ' drawing-reference menu for B, D3 and E through R.
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{出圖參考地材圖案}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "出圖參考地材圖案 &D3 ..", "idPlotRefScrD3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{出圖參考衛浴設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "出圖參考衛浴設備 &E ..", "idPlotRefScrE" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{出圖參考廚具設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "出圖參考廚具設備 &F ..", "idPlotRefScrF" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{出圖參考燈具設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "出圖參考燈具設備 &G ..", "idPlotRefScrG" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{出圖參考電力設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "出圖參考電力設備 &H ..", "idPlotRefScrH" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{出圖參考給水設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "出圖參考給水設備 &I ..", "idPlotRefScrI" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{出圖參考空調設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "出圖參考空調設備 &J ..", "idPlotRefScrJ" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{出圖參考消防設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "出圖參考消防設備 &K ..", "idPlotRefScrK" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{出圖參考資訊設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "出圖參考資訊設備 &L ..", "idPlotRefScrL" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{出圖參考保全設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "出圖參考保全設備 &M ..", "idPlotRefScrM" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{出圖參考視聽設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "出圖參考視聽設備 &N ..", "idPlotRefScrN" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{出圖參考指標設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "出圖參考指標設備 &O ..", "idPlotRefScrO" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{出圖參考招牌設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "出圖參考招牌設備 &P ..", "idPlotRefScrP" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{出圖參考傢俱配置}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "出圖參考傢俱配置 &Q ..", "idPlotRefScrQ" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{出圖參考景觀設施}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "出圖參考景觀設施 &R ..", "idPlotRefScrR" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        '建立子選單【編輯計算圖面檔】
        idSubSubMenu = idSubMenu.AddSubMenu(idMenu.Count + 1, "編輯計算圖面檔")
        '{結構面積}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "結構面積 &AS ..", "idCountScrAreaS" & vbCr)
        ' The count menu opens with three area commands whose suffixes AS, AW and AD repeat the
        ' code text in the labels (structural, working and custom area). Only the A right after
        ' the ampersand is the access key, so all three share it.
        idMenuItem.HelpString = idLicenseOrganization
        '{施作面積}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "施作面積 &AW ..", "idCountScrAreaW" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{自定面積}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "自定面積 &AD ..", "idCountScrAreaD" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{結構牆柱}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "結構牆柱 &A01 ..", "idCountScrA01" & vbCr)
        ' A01 to A16 number the element categories that the quantity commands count. Each label's
        ' code is repeated exactly in the command name, so 窗戶 &A07 runs idCountScrA07.
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{隔間牆}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "隔  間  牆 &A02 ..", "idCountScrA02" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{結構設施}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "結構設施 &A03 ..", "idCountScrA03" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{電梯樓梯}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "電梯樓梯 &A04 ..", "idCountScrA04" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{屋簷牆台}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "屋簷牆台 &A05 ..", "idCountScrA05" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{門扇}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "門        扇 &A06 ..", "idCountScrA06" & vbCr)
        ' Spaces pad the two-character labels 門扇 and 窗戶 so their codes line up with the
        ' four-character labels. The padding is not part of any command name.
        idMenuItem.HelpString = idLicenseOrganization
        '{窗戶}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "窗        戶 &A07 ..", "idCountScrA07" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{樑柱造型}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "樑柱造型 &A08 ..", "idCountScrA08" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{壁面造型}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "壁面造型 &A09 ..", "idCountScrA09" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{固定傢俱}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "固定傢俱 &A10 ..", "idCountScrA10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{系統傢俱}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "系統傢俱 &A11 ..", "idCountScrA11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{活動傢俱}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "活動傢俱 &A12 ..", "idCountScrA12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{辦公傢俱}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "辦公傢俱 &A13 ..", "idCountScrA13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{飾品器材}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "飾品器材 &A14 ..", "idCountScrA14" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{裝飾圖案}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "裝飾圖案 &A15 ..", "idCountScrA15" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{地坪}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "地        坪 &A16 ..", "idCountScrA16" & vbCr)
        ' A16 is the floor category. After it the list switches from A-codes to the drawing-type
        ' letters B, BO and E through R, then ends with YZ.
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{天花配置圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "天花配置 &B ..", "idCountScrB" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{天花物件}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "天花物件 &BO ..", "idCountScrBO" & vbCr)
        ' BO is a separate count command for ceiling objects, distinct from the ceiling-layout
        ' count idCountScrB just above it.
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{衛浴設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "衛浴設備 &E ..", "idCountScrE" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{廚具設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "廚具設備 &F ..", "idCountScrF" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{燈具設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "燈具設備 &G ..", "idCountScrG" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{電力設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "電力設備 &H ..", "idCountScrH" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{給水設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "給水設備 &I ..", "idCountScrI" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{空調設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "空調設備 &J ..", "idCountScrJ" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{消防設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "消防設備 &K ..", "idCountScrK" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{資訊設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "資訊設備 &L ..", "idCountScrL" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{保全設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "保全設備 &M ..", "idCountScrM" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{視聽設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "視聽設備 &N ..", "idCountScrN" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{指標設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "指標設備 &O ..", "idCountScrO" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{招牌設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "招牌設備 &P ..", "idCountScrP" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{景觀設施}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "景觀設施 &R ..", "idCountScrR" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{立面大樣}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "立面大樣 &YZ ..", "idCountScrYZ" & vbCr)
        ' YZ counts elevations and details. It is the last entry before idSubSubMenu is reassigned
        ' to the count-reference menu.
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idSubSubMenu = idSubMenu.AddSubMenu(idMenu.Count + 1, "編輯計算參考圖面檔")
        '{計算參考樑柱造型}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "計算參考樑柱造型 &A08 ..", "idCountRefScrA08" & vbCr)
        ' Count references begin at A08. Every A-code that appears here also appears in the count
        ' menu with the same number.
        idMenuItem.HelpString = idLicenseOrganization
        '{計算參考壁面造型}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "計算參考壁面造型 &A09 ..", "idCountRefScrA09" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{計算參考固定傢俱}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "計算參考固定傢俱 &A10 ..", "idCountRefScrA10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{計算參考系統傢俱}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "計算參考系統傢俱 &A11 ..", "idCountRefScrA11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{計算參考活動傢俱}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "計算參考活動傢俱 &A12 ..", "idCountRefScrA12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{計算參考辦公傢俱}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "計算參考辦公傢俱 &A13 ..", "idCountRefScrA13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{計算參考飾品器材}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "計算參考飾品器材 &A14 ..", "idCountRefScrA14" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{計算參考天花配置圖}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "計算參考天花配置 &B ..", "idCountRefScrB" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{計算參考衛浴設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "計算參考衛浴設備 &E ..", "idCountRefScrE" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{計算參考廚具設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "計算參考廚具設備 &F ..", "idCountRefScrF" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{計算參考燈具設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "計算參考燈具設備 &G ..", "idCountRefScrG" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{計算參考電力設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "計算參考電力設備 &H ..", "idCountRefScrH" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{計算參考給水設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "計算參考給水設備 &I ..", "idCountRefScrI" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{計算參考空調設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "計算參考空調設備 &J ..", "idCountRefScrJ" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{計算參考消防設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "計算參考消防設備 &K ..", "idCountRefScrK" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{計算參考資訊設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "計算參考資訊設備 &L ..", "idCountRefScrL" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{計算參考保全設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "計算參考保全設備 &M ..", "idCountRefScrM" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{計算參考視聽設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "計算參考視聽設備 &N ..", "idCountRefScrN" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{計算參考指標設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "計算參考指標設備 &O ..", "idCountRefScrO" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{計算參考招牌設備}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "計算參考招牌設備 &P ..", "idCountRefScrP" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{計算參考景觀設施}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "計算參考景觀設施 &R ..", "idCountRefScrR" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{計算參考區域編號}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "計算參考區域編號 ..", "idCountRefScrShowNo" & vbCr)
        ' ShowNo, D3 and the hatch pair close the count-reference menu, each in a
        ' separator-bounded group. HatchOff sits right beside Hatch.
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{計算參考地材圖案}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "計算參考地材圖案 ..", "idCountRefScrD3" & vbCr)
        ' This label has no access key, but the command name still ends in D3, like the
        ' drawing-reference and plot-reference items.
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{計算參考牆柱塗示}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "計算參考牆柱塗示 ..", "idCountRefScrHatch" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{計算關閉牆柱塗示}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "計算關閉牆柱塗示 ..", "idCountRefScrHatchOff" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        '建立子選單【編輯建立外形檔】
        idSubSubMenu = idSubMenu.AddSubMenu(idMenu.Count + 1, "編輯建立外形檔")
        '{基本平面配置}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "基本平面配置 ..", "idShapeScrPlane" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{基本天花配置}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "基本天花配置 ..", "idShapeScrCeiling" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{空間牆柱}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "空間牆柱 &A ..", "idShapeScrA" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{門窗樓梯}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "門窗樓梯 &B ..", "idShapeScrB" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{固定造型}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "固定造型 &C ..", "idShapeScrC" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{天花造型}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "天花造型 &D ..", "idShapeScrD" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{燈具照明}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "燈具照明 &E ..", "idShapeScrE" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{傢俱配置}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "傢俱配置 &F ..", "idShapeScrF" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{地坪圖案}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "地坪圖案 &G ..", "idShapeScrG" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{設備配置}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "設備配置 &H ..", "idShapeScrH" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{景觀設施}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "景觀設施 &I ..", "idShapeScrI" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubSubMenu.AddSeparator(idSubSubMenu.Count + 1)
        '{立面造型}
        idMenuItem = idSubSubMenu.AddMenuItem(idSubSubMenu.Count + 1, "立面造型 &Y ..", "idShapeScrY" & vbCr)
        ' The separator after this item goes on idMenu, which ends the 編輯我的圖面檔 submenu and all of
        ' its third-level menus.
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '建立子選單【轉換外來的圖檔】
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "轉換外來的圖檔")
        '{手選轉換圖層}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "手選轉換圖層 &H", "idLayersSelectRename" & vbCr)
        ' idSubMenu is reassigned to the layer-conversion submenu. Manual and automatic renaming
        ' run commands of this program, while the third entry starts AutoCAD's own LAYTRANS layer
        ' translator.
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        '{自動轉換圖層}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "自動轉換圖層 &A ...", "idLayersAutoRename" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        '開啟AutoCAD圖層對映工具
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "對映轉換圖層 &M ...", Chr(3) & Chr(3) & "_laytrans" & vbCr)
        ' The item just added starts with Chr(3) twice, the ^C^C cancel sequence of AutoCAD menu
        ' macros, so any command in progress is cancelled before the translator runs. The
        ' underscore makes AutoCAD read "laytrans" as the global English command name whatever
        ' language the product uses.
        idMenuItem.HelpString = idLicenseOrganization
        '-----------
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '建立子選單【選擇圖面標註比例】
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "選擇圖面標註比例")
        '{標註比例：1/? CM}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註尺寸：公分 cm", "idDimScaleCM" & vbCr)
        ' The scale submenu first offers two unit commands, centimetres and millimetres, then
        ' fixed ratios. Nothing here forces a unit to be picked before a ratio.
        idMenuItem.HelpString = idLicenseOrganization
        '{標註比例：1/? MM}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註尺寸：公釐 mm", "idDimScaleMM" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        '{標註比例：1/1}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/1", "idDimScaleAll1_1" & vbCr)
        ' Each ratio item sends idDimScaleAll1_ followed by the denominator from its label. So 1/1
        ' runs idDimScaleAll1_1 and 1/250 runs idDimScaleAll1_250.
        idMenuItem.HelpString = idLicenseOrganization
        '{標註比例：1/2}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/2", "idDimScaleAll1_2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{標註比例：1/3}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/3", "idDimScaleAll1_3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{標註比例：1/4}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/4", "idDimScaleAll1_4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{標註比例：1/5}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/5", "idDimScaleAll1_5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{標註比例：1/6}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/6", "idDimScaleAll1_6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{標註比例：1/8}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/8", "idDimScaleAll1_8" & vbCr)
        ' Separators group the ratios by size: 1/1 to 1/8, 1/10 to 1/80, 1/100 to 1/300, 1/400 to
        ' 1/800, and then 1/1000 alone.
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        '{標註比例：1/10}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/10", "idDimScaleAll1_10" & vbCr)
        ' None of the ratio entries has an access key, so within this submenu they can be reached
        ' only with the mouse or the arrow keys.
        idMenuItem.HelpString = idLicenseOrganization
        '{標註比例：1/20}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/20", "idDimScaleAll1_20" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{標註比例：1/30}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/30", "idDimScaleAll1_30" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{標註比例：1/40}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/40", "idDimScaleAll1_40" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{標註比例：1/50}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/50", "idDimScaleAll1_50" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{標註比例：1/60}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/60", "idDimScaleAll1_60" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{標註比例：1/80}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/80", "idDimScaleAll1_80" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        '{標註比例：1/100}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/100", "idDimScaleAll1_100" & vbCr)
        ' 1/100 begins the third ratio group. The denominators here grow by uneven steps (120,
        ' 150, 180, 200, 250, 300), so each entry is written out by hand.
        idMenuItem.HelpString = idLicenseOrganization
        '{標註比例：1/120}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/120", "idDimScaleAll1_120" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{標註比例：1/150}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/150", "idDimScaleAll1_150" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{標註比例：1/180}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/180", "idDimScaleAll1_180" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{標註比例：1/200}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/200", "idDimScaleAll1_200" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{標註比例：1/250}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/250", "idDimScaleAll1_250" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{標註比例：1/300}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/300", "idDimScaleAll1_300" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        '{標註比例：1/400}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/400", "idDimScaleAll1_400" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{標註比例：1/500}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/500", "idDimScaleAll1_500" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{標註比例：1/600}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/600", "idDimScaleAll1_600" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '{標註比例：1/800}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/800", "idDimScaleAll1_800" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '------
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        '{標註比例：1/1000}
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/1000", "idDimScaleAll1_1000" & vbCr)
        ' 1/1000 is the last entry of the scale submenu. The next AddMenuItem targets idMenu
        ' again, so the drawing-zone item lands on the top-level menu directly after this submenu,
        ' with no separator between them.
        idMenuItem.HelpString = idLicenseOrganization
        '{建立圖面繪圍範圍}
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "建立圖面繪圍範圍 ...", Chr(3) & Chr(3) & "idDrawZoneDiaShow" & vbCr)
        ' Like the layer translator entry, the drawing-zone item just added begins its macro with
        ' the ^C^C cancel sequence. Any pending command is cancelled before idDrawZoneDiaShow
        ' runs, unlike the other items built here, which send their command name straight to the
        ' prompt.
        idMenuItem.HelpString = idLicenseOrganization
    End Sub

End Module
