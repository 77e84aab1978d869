' Adds a custom pull-down menu to the running AutoCAD session through the COM interop layer, then
' prepares the active drawing for work. The public ap routine is the entry point: on its first
' call it has idMainXMenu build the menu tree in the first loaded menu group, and on every call it
' puts four named menus into the menu bar, runs three helper routines, and resets linetype scaling
' and the view. The menu objects and the built-once flag are module-level state shared by the two
' routines, so idMainXMenu must run before the menu-bar insertion can find its menu. Menu items
' hold only macro text, so picking one types a command at the command line rather than calling
' code here directly.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry

Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Imports Acad = Autodesk.AutoCAD.Interop

Module idMainX

    '\\ 設定取用文件物件、編輯輸入、資料庫
    Dim idDocument As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
    ''' <summary>
    ''' Like idDocument, the editor and the working database are read once, when the module's fields
    ''' are first initialized, so they keep pointing at the document that was active then even after
    ''' the user switches drawings.
    ''' </summary>
    Dim idEditor As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Database = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase
    ''' <summary>
    ''' Unlike the fields above, this looks up the active document on every access and casts its COM
    ''' object to the interop AcadDocument type, so each caller gets the drawing that is current at
    ''' the moment of the call.
    ''' </summary>
    Public ReadOnly Property ThisDrawing As Acad.AcadDocument
        Get
            Return CType(Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.GetAcadDocument, Acad.AcadDocument)
        End Get
    End Property

    ''' <summary>
    ''' Builds the menu tree only on the first call, then on every call shows the menus, runs the
    ''' drawing helpers and resets linetype scale and the view, so it can be run again to restore
    ''' the menu bar and view settings.
    ''' </summary>
    Public Sub ap()

        ' Errors in any step are skipped and execution resumes at the next statement, so a failing
        ' step, such as a menu name the group does not contain, does not stop the steps after it.
        On Error Resume Next

        ' idMainXMenuOK starts as False, the Boolean default, so the first call builds the menu;
        ' idMainXMenu swallows its own errors, so the flag becomes True as soon as that call
        ' returns, and later calls never rebuild the tree.
        If idMainXMenuOK = False Then
            Call idMainXMenu()
            idMainXMenuOK = True
        Else

        End If

        '\\ 設定menubar顯示
        idMenuGroup.Menus.InsertMenuInMenuBar("繪製封面", "")
        ' Like the line before it, these look menus up by name in idMenuGroup, so each name must
        ' equal the label a menu was given when it was created with Menus.Add.
        idMenuGroup.Menus.InsertMenuInMenuBar("圖紙比列", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("列印出圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("計算圖面", "")

        '繪圖比例與繪圖顏色
        Call idDrawYZShow()
        '顯示參考設備
        Call idDrawToolBarPens()

        ' A With block evaluates ThisDrawing once, so every setting below goes to the document
        ' that was active when the block began.
        With ThisDrawing
            ' Runs before the system variables below are changed, so it still sees the drawing's
            ' previous LTSCALE and PSLTSCALE values.
            Call idActiveDrawNameT()

            ' LTSCALE scales every non-continuous linetype globally; at 0.1 each dash and gap is
            ' drawn at one tenth of its defined length, so a 10-unit dash becomes 1 unit.
            .SetVariable("LTSCALE", 0.1)
            ' PSLTSCALE 0 turns off paper-space linetype scaling, so dash lengths depend only on
            ' LTSCALE and not on each viewport's zoom factor.
            .SetVariable("PSLTSCALE", 0)
            ' The leading underscore requests the English command name so the command works in a
            ' localized AutoCAD, and vbCr acts as Enter to run it; the command closes the
            ' DesignCenter palette.
            .SendCommand("_adcclose" & vbCr)
            ' These zooms go through the application object, so they act on the active viewport of
            ' the current document.
            Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
            ' After ZoomExtents fits all objects to the view, a relative scaled zoom of 0.95
            ' shrinks the view slightly to leave a margin: extents that filled the whole window
            ' now fill 95% of it.
            Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Acad.Common.AcZoomScaleType.acZoomScaledRelative)
            ' Regenerates only the active viewport, so the new linetype scale settings are redrawn
            ' there.
            .Regen(Acad.Common.AcRegenType.acActiveViewport)
        End With

    End Sub

    ''' <summary>
    ''' Menu group that holds the custom menus; idMainXMenu sets it and ap reads it again for the
    ''' menu-bar insertion, so it must be assigned before that insertion.
    ''' </summary>
    Private idMenuGroup As Acad.AcadMenuGroup
    ''' <summary>
    ''' Top-level popup that receives the items added in idMainXMenu.
    ''' </summary>
    Private idMenu As Acad.AcadPopupMenu
    ''' <summary>
    ''' Current submenu; it is reassigned for each new submenu, so items added through it go to
    ''' whichever submenu was created last.
    ''' </summary>
    Private idSubMenu As Acad.AcadPopupMenu
    Private idSubSubMenu As Acad.AcadPopupMenu
    ''' <summary>
    ''' Receives each newly added item so its HelpString can be set; separators are stored here too
    ''' but get no help string.
    ''' </summary>
    Private idMenuItem As Acad.AcadPopupMenuItem
    ''' <summary>
    ''' Set by ap once the menu tree has been built; it lives only as long as the loaded module, so
    ''' a fresh load builds the menu again.
    ''' </summary>
    Private idMainXMenuOK As Boolean

    ''' <summary>
    ''' Status-bar help text attached to every non-separator item in idMainXMenu.
    ''' </summary>
    Private Const idLicenseOrganization As String = "draleLia室內設計師  www.interior-cad.example"

    ''' <summary>
    ''' Builds the whole menu tree by adding items; nothing in it removes or replaces existing
    ''' menus.
    ''' </summary>
    Private Sub idMainXMenu()

        ' With errors resumed, a failed Add leaves the previous object in idMenu, idSubMenu or
        ' idMenuItem, so later lines go on working with that earlier object.
        On Error Resume Next

        '載入選單
        idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)

        '在選單中加入動態列
        With ThisDrawing
            ' Menus.Add creates a new top-level popup in the group; the name given here is the one
            ' ap later passes to InsertMenuInMenuBar.
            idMenu = idMenuGroup.Menus.Add("繪製封面")
            ' Index Count + 1 is one past the last position, so every item in this routine is
            ' appended at the end and the menu reads in source order; a submenu that already holds
            ' 3 entries gets the next one at index 4, past its last entry.
            idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "圖形標註比例")
            ' The macro is the command name followed by vbCr, which the command line takes as
            ' Enter, so picking the item runs that command at once.
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註尺寸：公分 cm", "idDimScaleCM" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註尺寸：公釐 mm", "idDimScaleMM" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            ' Separators are assigned to idMenuItem only so the variable is reused; no HelpString
            ' is set on them.
            idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/1", "idDimScaleOne1_1" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/2", "idDimScaleOne1_2" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/3", "idDimScaleOne1_3" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/4", "idDimScaleOne1_4" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/5", "idDimScaleOne1_5" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/6", "idDimScaleOne1_6" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/8", "idDimScaleOne1_8" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/10", "idDimScaleOne1_10" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/20", "idDimScaleOne1_20" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/30", "idDimScaleOne1_30" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/40", "idDimScaleOne1_40" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/50", "idDimScaleOne1_50" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/60", "idDimScaleOne1_60" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/80", "idDimScaleOne1_80" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註比例：1/100", "idDimScaleOne1_100" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            ' From here on items go to idMenu again, so they follow the dimension-scale submenu at
            ' the top level.
            idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "封面圖庫", "idDesignCenterT" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "點選繪製投影線", "idDrawProjection" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "框選繪製投影線", "idDrawProjectionSelection" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "建立聚合線邊界", "idNewPolyline" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.70 實線（暗紅）", "idDrawPen10" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.50 實線（紅色）", "idDrawPen1" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.50 實線（黃色）", "idDrawPen2" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.35 實線（綠色）", "idDrawPen3" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.35 實線（青藍）", "idDrawPen4" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.25 實線（藍色）", "idDrawPen5" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.25 實線（紫紅）", "idDrawPen6" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.18 實線（白色）", "idDrawPen7" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.10 實線（深灰）", "idDrawPen8" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.10 實線（淺灰）", "idDrawPen9" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.35 虛線（綠色）", "idDrawPen11" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.10 虛線（深灰）", "idDrawPen14" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線 （淺灰）", "idDrawPen12" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸 （淺灰）", "idDrawPen13" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框 （紅色）", "idDrawPen15" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "多行文字 （深灰）", "idDrawPen16" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "單行文字 （深灰）", "idDrawPen17" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
            ' Reassigning idSubMenu starts a second submenu; the gray-scale entries below go into
            ' it, while the first submenu keeps its items.
            idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "剖  面  線 （灰階）")
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "1. 純黑色", "idDrawPen18" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "2. 暗灰階", "idDrawPen19" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "3. 深灰階", "idDrawPen20" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "4. 中灰階", "idDrawPen21" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "5. 淺灰階", "idDrawPen22" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "6. 淡灰階", "idDrawPen23" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "7. 純白色", "idDrawPen24" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            ' Back on the top-level menu, after the gray-scale submenu.
            idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
            ' Two ChrW(3) characters act as Ctrl+C, cancelling any command in progress before
            ' _snapbase starts; the underscore requests the English command name.
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "剖面線基準點", ChrW(3) & ChrW(3) & "_snapbase" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
            ' Cancels any running command the same way before starting the external reference
            ' command.
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "選擇設計平面圖...", ChrW(3) & ChrW(3) & "_xref" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
            ' Ends with a space instead of vbCr; at the command line a space also acts as Enter.
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "繪製平面圖顯示區", ChrW(3) & ChrW(3) & "_xclip ")
            idMenuItem.HelpString = idLicenseOrganization
            ' A DIESEL toggle. If XCLIPFRAME is 0 it sends _xclipframe 1, otherwise _xclipframe 0.
            ' Commas separate DIESEL arguments, so the command text inside cannot contain commas.
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "開關平面圖顯示框", "$M=$(if,$(eq,$(getvar,xclipframe),0)," & ChrW(3) & ChrW(3) & "_xclipframe 1," & ChrW(3) & ChrW(3) & "_xclipframe 0) ")
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
            ' These view items and the reference submenu below only type command names such as
            ' idDrawViewB, so each name must exist as a command for its item to do anything.
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "顯示天花配置圖", "idDrawViewB" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "顯示平面配置圖", "idDrawViewA" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "顯示結構配置圖", "idDrawViewC" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "顯示標準線構圖", "idDrawViewD" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
            ' Third submenu; idSubMenu is reassigned again, and every item from here to the end of
            ' the routine goes into it.
            idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "參考設備")
            ' An ampersand in a label marks the next letter as the item's keyboard access key, so
            ' pressing A picks this item while the submenu is open.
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
            idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "區域編號", "idDrawRefShowNo" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材圖案", "idDrawRefD3" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
            ' Turning the wall and column fill on and off uses two separate commands, unlike the
            ' single DIESEL toggle used for the clip frame.
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "牆柱塗示", "idDrawRefHatch" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "關閉塗示", "idDrawRefHatchOff" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
        End With

    End Sub

End Module
