' Builds a custom AutoCAD pull-down menu through the COM menu API and puts it on the menu bar
' together with three other named menus, then readies the drawing view. idOpenMainMenu is the
' entry point. On its first call it runs idMainWMenu, which fills the shared idMenuGroup, idMenu,
' idSubMenu and idMenuItem fields, and then sets idMainWMenuOK so the build is not repeated. Each
' menu item carries a command macro that AutoCAD runs when the item is picked. After the menus,
' the method shows toolbars, sets linetype scaling, closes DesignCenter, zooms and regenerates.
Imports Autodesk.AutoCAD
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Internal
Imports Autodesk.AutoCAD.Windows

Module idMainW

    ''' <summary>
    ''' These three fields are read once, when the module is first initialized, so they keep
    ''' pointing at the document and database that were active at that moment.
    ''' </summary>
    Dim idDocument As Document = Core.Application.DocumentManager.MdiActiveDocument
    Dim idEditor As Editor = Core.Application.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Database = HostApplicationServices.WorkingDatabase
    ''' <summary>
    ''' Unlike the fields above, this property asks the DocumentManager on every access, so it
    ''' always returns the COM document of whichever drawing is active right now.
    ''' </summary>
    Public ReadOnly Property ThisDrawing As Interop.AcadDocument
        Get
            Return DocumentExtension.GetAcadDocument(Core.Application.DocumentManager.MdiActiveDocument)
        End Get
    End Property

    ''' <summary>
    ''' These are shared COM references that idMainWMenu reuses while building. idMenu stays on the
    ''' top-level menu, and each later sub-menu or item replaces the earlier one held in idSubMenu
    ''' or idMenuItem.
    ''' </summary>
    Private idMenuGroup As Interop.AcadMenuGroup
    Private idMenu As Interop.AcadPopupMenu
    Private idSubMenu As Interop.AcadPopupMenu
    Private idSubSubMenu As Interop.AcadPopupMenu
    Private idMenuItem As Interop.AcadPopupMenuItem
    ''' <summary>
    ''' Starts as False, the Boolean default, and becomes True after the first build attempt, so
    ''' later calls to idOpenMainMenu only re-insert and refresh.
    ''' </summary>
    Private idMainWMenuOK As Boolean
    ''' <summary>
    ''' Every menu item gets this text as its HelpString, which AutoCAD shows in the status bar
    ''' while the item is highlighted.
    ''' </summary>
    Private Const idLicenseOrganization As String = "draleLia室內設計師  www.interior-tools.example"
    ''' <summary>
    ''' Entry point. The menu build runs at most once per session, but the menu-bar insertion,
    ''' toolbars, variables, zoom and regen run again on every call.
    ''' </summary>
    Public Sub idOpenMainMenu()
        ' Every failing statement in this method is skipped and the next one runs. A menu name
        ' that is missing from the group, or a toolbar call that fails, therefore stops nothing
        ' after it.
        On Error Resume Next

        ' The flag is set even if idMainWMenu hit errors, because those errors are swallowed
        ' inside it, so a partly built menu is never rebuilt in this session.
        If idMainWMenuOK = False Then
            idMainWMenu()
            idMainWMenuOK = True
        End If


        '----------------------     '定義一個跟程式依存的菜單，並撈季插入在主菜單內
        idMenuGroup.Menus.InsertMenuInMenuBar("繪製索引表", "")
        ' Each call looks up a menu by name in the same menu group and places it on the menu bar.
        ' The calls run in order, so the menus appear in this sequence.
        idMenuGroup.Menus.InsertMenuInMenuBar("圖紙比列", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("列印出圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("計算圖面", "")

        '----------------------     畫中心線的工具列
        idDrawToolBars.idDrawYZShow()
        ' These toolbar routines run after the menus are on the bar and before the drawing
        ' variables change.
        idDrawToolBars.idDrawToolBarPens()
        idDrawToolBars.idActiveDrawNameI()

        '----------------------     設定線段名稱和顏色相同
        ThisDrawing.SetVariable("LTSCALE", 0.1)
        ' LTSCALE 0.1 scales every linetype pattern to a tenth. PSLTSCALE 0 stops paper-space
        ' viewports from rescaling linetypes by the viewport scale, so dashes keep the same
        ' model-space size in every viewport.
        ThisDrawing.SetVariable("PSLTSCALE", 0)

        ' The underscore makes AutoCAD take the English command name whatever the interface
        ' language is, and vbCr acts as Enter to run it.
        ThisDrawing.SendCommand("_adcclose" + vbCr)
        ' The drawing is first zoomed to its extents.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        ' Scaling relative by 0.95 then zooms out slightly, leaving a margin. For example, extents
        ' 1000 units wide end up in a view about 1000 / 0.95 ≈ 1053 units wide.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)


        ' Regenerates only the active viewport, so the new linetype scale is drawn there.
        ThisDrawing.Regen(Interop.Common.AcRegenType.acActiveViewport)

    End Sub

    '----------------------     建立菜單
    Private Sub idMainWMenu()
        ' As in idOpenMainMenu, failures are skipped one by one. A failed AddMenuItem leaves
        ' idMenuItem unchanged, so the HelpString line after it sets the text on the previously
        ' added item.
        On Error Resume Next

        ' Takes the first loaded menu group. The new menu and the names inserted later in
        ' idOpenMainMenu are both resolved within this group.
        idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)
        idMenu = idMenuGroup.Menus.Add("繪製索引表")
        ' Passing Count + 1 as the index puts each entry after the current last one, so the order
        ' of the calls is exactly the on-screen order.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "圖形標註比例")

        ' Each macro is a command name plus vbCr, which acts as Enter, so picking the item runs
        ' that command at once.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註尺寸：公分 cm", "idDimScaleCM" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註尺寸：公釐 mm", "idDimScaleMM" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' A separator line splits the units group from the scale groups.
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/1", "idDimScaleOne1_1" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/2", "idDimScaleOne1_2" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/3", "idDimScaleOne1_3" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/4", "idDimScaleOne1_4" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/5", "idDimScaleOne1_5" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/6", "idDimScaleOne1_6" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/8", "idDimScaleOne1_8" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/10", "idDimScaleOne1_10" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/20", "idDimScaleOne1_20" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/30", "idDimScaleOne1_30" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/40", "idDimScaleOne1_40" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/50", "idDimScaleOne1_50" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/60", "idDimScaleOne1_60" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/80", "idDimScaleOne1_80" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/100", "idDimScaleOne1_100" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' The dimension-scale sub-menu is finished. The following entries go back to the top-level
        ' idMenu.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "索引圖庫", "idDesignCenterI" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "點選繪製投影線", "idDrawProjection" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "框選繪製投影線", "idDrawProjectionSelection" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "建立聚合線邊界", "idNewPolyline" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The screen order comes only from the order of these calls, not from the numbers in the
        ' command names. For example, idDrawPen10 is listed before idDrawPen1.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.70 實線（暗紅）", "idDrawPen10" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.50 實線（紅色）", "idDrawPen1" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.50 實線（黃色）", "idDrawPen2" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.35 實線（綠色）", "idDrawPen3" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.35 實線（青藍）", "idDrawPen4" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.25 實線（藍色）", "idDrawPen5" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.25 實線（紫紅）", "idDrawPen6" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.18 實線（白色）", "idDrawPen7" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.10 實線（深灰）", "idDrawPen8" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.10 實線（淺灰）", "idDrawPen9" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The pen numbers are not consecutive here either: 11 is followed by 14, and 12 and 13
        ' come in the next group.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.35 虛線（綠色）", "idDrawPen11" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.10 虛線（深灰）", "idDrawPen14" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線 （淺灰）", "idDrawPen12" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸 （淺灰）", "idDrawPen13" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框 （紅色）", "idDrawPen15" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "多行文字 （深灰）", "idDrawPen16" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "單行文字 （深灰）", "idDrawPen17" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' Reassigning idSubMenu leaves the earlier sub-menu attached to idMenu. The field just
        ' moves on to the new hatch-grey sub-menu, and every sub-menu call after this targets it.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "剖  面  線 （灰階）")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "1. 純黑色", "idDrawPen18" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "2. 暗灰階", "idDrawPen19" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "3. 深灰階", "idDrawPen20" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "4. 中灰階", "idDrawPen21" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "5. 淺灰階", "idDrawPen22" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "6. 淡灰階", "idDrawPen23" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "7. 純白色", "idDrawPen24" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' Back to idMenu, because the separator and items from here are added to the top-level
        ' menu again.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' Chr(3) is Ctrl+C, AutoCAD's cancel, and sending it twice also clears a nested prompt.
        ' After that, _snapbase starts at an empty command line and asks for its new value.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "剖面線基準點", Chr(3) & Chr(3) & "_snapbase" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' Runs the built-in external-reference command after the same double cancel.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "選擇設計平面圖...", Chr(3) & Chr(3) & "_xref" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' This macro ends with a space instead of vbCr. In a menu macro a space also works as
        ' Enter, so XCLIP starts and waits for the user to pick objects.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "繪製平面圖顯示區", Chr(3) & Chr(3) & "_xclip ")
        idMenuItem.HelpString = idLicenseOrganization

        ' This DIESEL macro reads XCLIPFRAME and sends 1 when it is 0, otherwise 0. A value of 2
        ' therefore also turns into 0. The two Chr(3) first cancel any running command.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "開關平面圖顯示框", "$M=$(if,$(eq,$(getvar,xclipframe),0)," & Chr(3) & Chr(3) & "_xclipframe 1," & Chr(3) & Chr(3) & "_xclipframe 0) ")
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' The four view commands are listed B, A, C, D, so the screen order is again set by the
        ' calls and not by the letters.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "顯示天花配置圖", "idDrawViewB" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "顯示平面配置圖", "idDrawViewA" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "顯示結構配置圖", "idDrawViewC" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "顯示標準線構圖", "idDrawViewD" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' A third sub-menu starts and takes over idSubMenu. Every item up to the end of the method
        ' goes into it.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "參考設備")

        ' The & before a letter makes that letter the item's keyboard mnemonic. The mnemonic comes
        ' from the label, not from the command name: this item shows A but runs idDrawRefQ.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "傢俱配置 &A", "idDrawRefQ" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "天花配置 &B", "idDrawRefB" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴設備 &E", "idDrawRefE" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具設備 &F", "idDrawRefF" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "燈具設備 &G", "idDrawRefG" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電力設備 &H", "idDrawRefH" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "給水設備 &I", "idDrawRefI" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "空調設備 &J", "idDrawRefJ" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "消防設備 &K", "idDrawRefK" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "資訊設備 &L", "idDrawRefL" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "保全設備 &M", "idDrawRefM" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "視聽設備 &N", "idDrawRefN" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "指標設備 &O", "idDrawRefO" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "招牌設備 &P", "idDrawRefP" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "景觀設施 &R", "idDrawRefR" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        ' From here the labels have no & mnemonic.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "區域編號", "idDrawRefShowNo" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材圖案", "idDrawRefD3" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        ' These two items send separate on and off commands, unlike the single DIESEL toggle used
        ' for the frame above.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "牆柱塗示", "idDrawRefHatch" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "關閉塗示", "idDrawRefHatchOff" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
    End Sub

End Module
