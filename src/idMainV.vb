' Builds a drop-down menu in the host CAD program's first loaded menu group, puts it and three
' other named menus on the menu bar, and then prepares the active drawing for work. CallMe is the
' entry point. It calls idMainVMenu only once per session, guarded by idMainVMenuOK, but it
' repeats the menu-bar insertion and the drawing setup on every call. Each menu item carries a
' macro string: a command name followed by Chr(13), which acts as Enter. Some macros begin with
' Chr(3) cancels instead. Both routines run under On Error Resume Next, so a failing step is
' skipped and the next one still runs.
Imports Autodesk.AutoCAD.ApplicationServices.Core.Application
Imports Autodesk.AutoCAD.Runtime.Exception
Imports _dir = System.IO.Directory
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Module idMainV

    ''' <summary>
    ''' These three fields are read once, when the module's fields are first initialised, so they
    ''' keep pointing at whichever document was active then. ThisDrawing, by contrast, looks up the
    ''' active document again on every access.
    ''' </summary>
    Dim idDocument As Document = Core.Application.DocumentManager.MdiActiveDocument
    Dim idEditor As Editor = Core.Application.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Database = HostApplicationServices.WorkingDatabase

    ''' <summary>
    ''' The menu objects below are working cursors while the menu is built. idSubMenu is reassigned
    ''' to each new submenu, and idMenuItem holds the last added item so that its HelpString can be
    ''' set on the next line.
    ''' </summary>
    Private idMenuGroup As AcadMenuGroup
    Private idMenu As AcadPopupMenu
    Private idSubMenu As AcadPopupMenu
    Private idSubSubMenu As AcadPopupMenu
    Private idMenuItem As AcadPopupMenuItem
    ''' <summary>
    ''' This flag stays False until CallMe has run idMainVMenu once. Because errors are suppressed,
    ''' it becomes True after that call returns, even if some steps inside it did not succeed, so
    ''' the build is never retried in the same session.
    ''' </summary>
    Private idMainVMenuOK As Boolean

    ''' <summary>
    ''' Every menu item shows this text as its help string.
    ''' </summary>
    Private Const idLicenseOrganization As String = "Northwind室內設計師  www.northwind-design.example"

    ''' <summary>
    ''' Converts the active managed Document to its COM AcadDocument on each read, so callers always
    ''' work with the current drawing rather than a cached one.
    ''' </summary>
    Public ReadOnly Property ThisDrawing As AcadDocument
        Get
            Return CType(DocumentExtension.GetAcadDocument(Core.Application.DocumentManager.MdiActiveDocument), AcadDocument)
        End Get
    End Property

    ''' <summary>
    ''' Runs the one-time menu build, then inserts menus into the menu bar, calls the toolbar
    ''' routines, resets linetype scaling, closes the DesignCenter palette, and frames the drawing.
    ''' </summary>
    Public Sub CallMe()
        ' With errors suppressed, a menu name that cannot be found, or a command that fails, is
        ' skipped silently and the rest of the setup continues.
        On Error Resume Next
        ' The flag is set only after idMainVMenu has returned, so the menu is added to the menu
        ' group once, not once per call.
        If Not idMainVMenuOK Then
            idMainVMenu()
            idMainVMenuOK = True
        End If

        ' Menus are inserted by name on every call, including the popup created in idMainVMenu.
        ' The four calls run in order, which sets their left-to-right order on the bar.
        idMenuGroup.Menus.InsertMenuInMenuBar("繪製傢俱圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("圖紙比列", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("列印出圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("計算圖面", "")

        idDrawToolBars.idDrawYZShow()
        idDrawToolBars.idDrawToolBarPens()
        idDrawToolBars.idActiveDrawNameF()
        ThisDrawing.SetVariable("LTSCALE", 1) '重設虛線比例
        ThisDrawing.SetVariable("PSLTSCALE", 0) '關閉圖面空間虛線比例
        ' The leading underscore selects the English command name whatever the language of the
        ' program, and Chr(13) submits the command.
        ThisDrawing.SendCommand("_adcclose" & Chr(13))
        ' Zooming to extents fits all objects in the view. The relative 0.95 zoom then shrinks
        ' that view to 95% of the fitted size, leaving a small margin around the drawing.
        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        ' Regenerating the active viewport makes the LTSCALE and PSLTSCALE changes above show on
        ' the existing linework.
        ThisDrawing.Regen(AcRegenType.acActiveViewport)
    End Sub

    ''' <summary>
    ''' Adds one popup to the first menu group and fills it in display order. Each item is added at
    ''' index Count + 1, just past the current last entry, so items and separators appear exactly in
    ''' the order of these calls.
    ''' </summary>
    Private Sub idMainVMenu()

        On Error Resume Next
        ' Item(0) is the first menu group loaded in the application. The menu is always attached
        ' there, whatever that group is.
        idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)
        idMenu = idMenuGroup.Menus.Add("繪製傢俱圖")

        ' This first submenu groups the dimension commands: two unit choices, then scale items
        ' split by separators into ranges 1/1–1/8, 1/10–1/80 and 1/100.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "圖形標註比例")
        ' The macro is the command name followed by Chr(13), so picking the item types the command
        ' and presses Enter.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註尺寸：公分 cm", "idDimScaleCM" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註尺寸：公釐 mm", "idDimScaleMM" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/1", "idDimScaleOne1_1" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/2", "idDimScaleOne1_2" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/3", "idDimScaleOne1_3" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/4", "idDimScaleOne1_4" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/5", "idDimScaleOne1_5" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/6", "idDimScaleOne1_6" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/8", "idDimScaleOne1_8" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/10", "idDimScaleOne1_10" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/20", "idDimScaleOne1_20" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/30", "idDimScaleOne1_30" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/40", "idDimScaleOne1_40" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/50", "idDimScaleOne1_50" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/60", "idDimScaleOne1_60" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/80", "idDimScaleOne1_80" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/100", "idDimScaleOne1_100" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization

        ' From here on, items are added to the top-level popup again, after the dimension submenu.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "傢俱圖庫", "idDesignCenterF" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "點選繪製投影線", "idDrawProjection" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "框選繪製投影線", "idDrawProjectionSelection" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "建立聚合線邊界", "idNewPolyline" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' Each pen item's label pairs a line width with a colour. The command numbers do not
        ' follow the label order; for example, the first item runs idDrawPen10 and the second runs
        ' idDrawPen1.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.70 實線（暗紅）", "idDrawPen10" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.50 實線（紅色）", "idDrawPen1" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.50 實線（黃色）", "idDrawPen2" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.35 實線（綠色）", "idDrawPen3" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.35 實線（青藍）", "idDrawPen4" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.25 實線（藍色）", "idDrawPen5" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.25 實線（紫紅）", "idDrawPen6" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.18 實線（白色）", "idDrawPen7" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.10 實線（深灰）", "idDrawPen8" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.10 實線（淺灰）", "idDrawPen9" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' These two items are the dashed-line pens, kept apart from the solid pens above by the
        ' separator.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.35 虛線（綠色）", "idDrawPen11" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.10 虛線（深灰）", "idDrawPen14" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線 （淺灰）", "idDrawPen12" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸 （淺灰）", "idDrawPen13" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框 （紅色）", "idDrawPen15" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "多行文字 （深灰）", "idDrawPen16" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "單行文字 （深灰）", "idDrawPen17" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' Reassigning idSubMenu starts a second submenu. The dimension submenu is already part of
        ' the popup and remains there.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "剖  面  線 （灰階）")
        ' Each hatch shade runs its own pen command, from idDrawPen18 to idDrawPen24, with a
        ' separator between every pair of shades.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "1. 純黑色", "idDrawPen18" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "2. 暗灰階", "idDrawPen19" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "3. 深灰階", "idDrawPen20" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "4. 中灰階", "idDrawPen21" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "5. 淺灰階", "idDrawPen22" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "6. 淡灰階", "idDrawPen23" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "7. 純白色", "idDrawPen24" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' The two Chr(3) characters each act as Ctrl+C. They cancel any command in progress,
        ' including one nested inside another, before the built-in command starts.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "剖面線基準點", Chr(3) & Chr(3) & "_snapbase" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' As with the hatch base-point item, the macro cancels twice and then starts the
        ' English-named built-in command.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "選擇設計平面圖...", Chr(3) & Chr(3) & "_xref" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' This macro ends with Chr(32) instead of Chr(13). A space also submits a command at the
        ' command line, so the clipping command starts right away.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "繪製平面圖顯示區", Chr(3) & Chr(3) & "_xclip" & Chr(32))
        idMenuItem.HelpString = idLicenseOrganization
        ' DIESEL macro evaluated when the item is picked. If XCLIPFRAME is 0 it sends "_xclipframe
        ' 1", otherwise "_xclipframe 0", so each pick flips the frame. The trailing space ends the
        ' input.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "開關平面圖顯示框", "$M=$(if,$(eq,$(getvar,xclipframe),0)," & Chr(3) & Chr(3) & "_xclipframe 1," & Chr(3) & Chr(3) & "_xclipframe 0) ")
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' These four items each run a separate view command. They are listed with the ceiling
        ' layout first, ahead of the floor layout.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "顯示天花配置圖", "idDrawViewB" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "顯示平面配置圖", "idDrawViewA" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "顯示結構配置圖", "idDrawViewC" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "顯示標準線構圖", "idDrawViewD" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' In these labels, the "&" marks the next letter as the item's keyboard accelerator within
        ' the submenu. The letter does not always match the command suffix; for example, "&A" runs
        ' idDrawRefQ.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "參考設備")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "傢俱配置 &A", "idDrawRefQ" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "天花配置 &B", "idDrawRefB" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴設備 &E", "idDrawRefE" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具設備 &F", "idDrawRefF" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "燈具設備 &G", "idDrawRefG" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電力設備 &H", "idDrawRefH" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "給水設備 &I", "idDrawRefI" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization

        ' Separators split the reference items into groups: layout and fixtures, building
        ' services, signage, landscape, then the numbering, floor-pattern and hatch-display items.
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "空調設備 &J", "idDrawRefJ" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "消防設備 &K", "idDrawRefK" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "資訊設備 &L", "idDrawRefL" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "保全設備 &M", "idDrawRefM" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "視聽設備 &N", "idDrawRefN" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "指標設備 &O", "idDrawRefO" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "招牌設備 &P", "idDrawRefP" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "景觀設施 &R", "idDrawRefR" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        ' Unlike the items above it, this item has no accelerator letter in its label.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "區域編號", "idDrawRefShowNo" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材圖案", "idDrawRefD3" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        ' These last two items form a pair, one running idDrawRefHatch and the other
        ' idDrawRefHatchOff, and they close the reference submenu.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "牆柱塗示", "idDrawRefHatch" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "關閉塗示", "idDrawRefHatchOff" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization

    End Sub

End Module
