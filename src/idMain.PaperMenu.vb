' Builds one popup menu in the AutoCAD menu group through the COM interop objects, filling it with
' top-level items, separators and nested submenus whose macros type an id command followed by
' Enter. Every entry is appended by asking for a position one past the current count, so the order
' of the calls is the order on screen. The idMenu, idSubMenu and idMenuItem variables are not
' declared in the procedure, so each new menu, submenu or item replaces the previous reference,
' and the last ones created are still held after the call. Errors never stop the build: a failed
' call is skipped, and the next line proceeds with whatever the variables held before.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.PlottingServices
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.Windows

Partial Module idMain
    ''' <summary>
    ''' Every entry hangs off the menu this procedure adds to idMenuGroup.Menus, so idMenuGroup must
    ''' already be set. If it is Nothing, the Add call fails silently and the entries go to whatever
    ''' idMenu held before. The result is the menu tree left in that group; nothing is returned.
    ''' </summary>
    Private Sub idMainPaper()


        ' Resume Next covers the whole procedure, so a failing Add call leaves its target variable
        ' unchanged. For example, if a later AddSubMenu failed, the items meant for it would be
        ' appended to the previous submenu instead. A failed HelpString assignment is simply
        ' ignored.
        On Error Resume Next

        ' The returned popup menu is the parent of every top-level entry below, and all later
        ' calls on idMenu refer to this one object.
        idMenu = idMenuGroup.Menus.Add("圖紙比列")

        ' Submenus are built strictly one at a time. idSubMenu is reassigned at each AddSubMenu,
        ' so all children of a submenu must be added before the next AddSubMenu call, or they
        ' would land in the wrong submenu.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "保護圖紙")
        ' The macro is the command name with a trailing carriage return. The carriage return acts
        ' as pressing Enter on the command line, so the command starts as soon as the item is
        ' picked.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "設定 圖紙保護", "idDrawPaperLock" & vbCr)
        ' HelpString is the status-bar text for the item. Every command item in this menu gets the
        ' same idLicenseOrganization value rather than its own description.
        idMenuItem.HelpString = idLicenseOrganization

        ' Separators are popup menu items too, so the result lands in idMenuItem, but they get no
        ' HelpString. They follow the same append-at-the-end position rule as commands.
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "解除 圖紙保護", "idDrawPaperUnLock" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' This separator goes to idMenu, not idSubMenu, so it sits at top level between the two
        ' submenus.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "編輯圖面")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "調整視埠大小", "idDrawPaperVport" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "建立標準視埠...", "idDrawPaperNewVport" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "建立自定視埠", "idDrawPaperObjectVport" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' Inside the second submenu, this separator splits the first three items from the last
        ' two.
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "調整配置視圖", "idDrawPaperView" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "具名配置視圖...", "idDrawPaperViewName" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' idSubMenu still points at the second submenu, but this item is added to idMenu, so it
        ' appears at top level right after that submenu rather than inside it.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "編輯圖說", "idDrawPaperEdit" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The three blocks starting here each add six sheet commands in the same size order, one
        ' block per label style, with separators between blocks. Label and command name are paired
        ' by hand in every call, so a new size needs a matching label and macro in each block.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "A4_直框圖紙（直式）", "idDrawPaperVA4S" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "A4_直框圖紙", "idDrawPaperVA4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "A3_直框圖紙", "idDrawPaperVA3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "A2_直框圖紙", "idDrawPaperVA2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "A1_直框圖紙", "idDrawPaperVA1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "A0_直框圖紙", "idDrawPaperVA0" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "A4_橫框圖紙（直式）", "idDrawPaperHA4S" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "A4_橫框圖紙", "idDrawPaperHA4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "A3_橫框圖紙", "idDrawPaperHA3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "A2_橫框圖紙", "idDrawPaperHA2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "A1_橫框圖紙", "idDrawPaperHA1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "A0_橫框圖紙", "idDrawPaperHA0" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "A4_無框圖紙（直式）", "idDrawPaperNA4S" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "A4_無框圖紙", "idDrawPaperNA4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "A3_無框圖紙", "idDrawPaperNA3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "A2_無框圖紙", "idDrawPaperNA2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "A1_無框圖紙", "idDrawPaperNA1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "A0_無框圖紙", "idDrawPaperNA0" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' These top-level scale items reuse the exact macros idDrawScale1_1, idDrawScale1_30 and
        ' idDrawScale1_50 that also appear in the next submenu. Two entries therefore run the same
        ' command, and renaming that command means editing both places.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "出圖比例：1/1", "idDrawScale1_1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "出圖比例：1/30", "idDrawScale1_30" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "出圖比例：1/50", "idDrawScale1_50" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "出圖比例：佈滿", "idDrawScaleFull" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' This submenu and the one after it list the same 26 ratios, in bands of seven, seven,
        ' seven, four and one. They differ only in the command prefix, idDrawScale here and
        ' idDrawScaleVP there, so a ratio added to one list has no counterpart in the other unless
        ' it is added twice.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "出圖比例：整體")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/1", "idDrawScale1_1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/2", "idDrawScale1_2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/3", "idDrawScale1_3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/4", "idDrawScale1_4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/5", "idDrawScale1_5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/6", "idDrawScale1_6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/8", "idDrawScale1_8" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' Separators inside the scale lists break the ratios into bands, for example 1/1 to 1/8
        ' before this one and 1/10 to 1/80 after it. The bands and their ratio values are
        ' identical in both scale submenus.
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/10", "idDrawScale1_10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/20", "idDrawScale1_20" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/30", "idDrawScale1_30" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/40", "idDrawScale1_40" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/50", "idDrawScale1_50" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/60", "idDrawScale1_60" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/80", "idDrawScale1_80" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/100", "idDrawScale1_100" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/120", "idDrawScale1_120" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/150", "idDrawScale1_150" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/180", "idDrawScale1_180" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/200", "idDrawScale1_200" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/250", "idDrawScale1_250" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/300", "idDrawScale1_300" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/400", "idDrawScale1_400" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/500", "idDrawScale1_500" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/600", "idDrawScale1_600" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/800", "idDrawScale1_800" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' The 1/1000 item sits alone after its own separator, as the last band of this list.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/1000", "idDrawScale1_1000" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' Reassigning idSubMenu here ends work on the previous scale submenu, which is no longer
        ' reachable through the variable. No later AddSubMenu follows, so this submenu is the one
        ' left in idSubMenu when the procedure returns.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "出圖比例：視埠")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/1", "idDrawScaleVP1_1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/2", "idDrawScaleVP1_2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/3", "idDrawScaleVP1_3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/4", "idDrawScaleVP1_4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/5", "idDrawScaleVP1_5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/6", "idDrawScaleVP1_6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/8", "idDrawScaleVP1_8" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/10", "idDrawScaleVP1_10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/20", "idDrawScaleVP1_20" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/30", "idDrawScaleVP1_30" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/40", "idDrawScaleVP1_40" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/50", "idDrawScaleVP1_50" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/60", "idDrawScaleVP1_60" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/80", "idDrawScaleVP1_80" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/100", "idDrawScaleVP1_100" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/120", "idDrawScaleVP1_120" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/150", "idDrawScaleVP1_150" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/180", "idDrawScaleVP1_180" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/200", "idDrawScaleVP1_200" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/250", "idDrawScaleVP1_250" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/300", "idDrawScaleVP1_300" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/400", "idDrawScaleVP1_400" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/500", "idDrawScaleVP1_500" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/600", "idDrawScaleVP1_600" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/800", "idDrawScaleVP1_800" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "出圖比例：1/1000", "idDrawScaleVP1_1000" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' Back at top level, the remaining entries go to idMenu in three separator-divided groups,
        ' even though idSubMenu still refers to the second scale submenu.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "出圖型式：彩色", "idDrawPaperColor" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "出圖型式：自定", "idDrawPaperCustom" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸：圖紙空間", "idDrawPaperDim" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' This is the last entry appended, so idMenuItem holds this item once the procedure
        ' returns. If its AddMenuItem call fails, idMenuItem still holds the separator above, and
        ' the HelpString line is then attempted on that separator.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "選擇圖紙組 ...", "idDesignCenterPaper" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

    End Sub

End Module
