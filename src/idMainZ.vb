' Builds a custom pull-down menu for detail drawing through the AutoCAD COM interop API, then sets
' up the display of the current drawing whenever ao is run. ao is the entry point. On its first
' call it runs idMainZMenu, which fills a popup menu in the first loaded menu group with items
' whose macros type command names into the command line. ao then places menus on the menu bar by
' name, calls three routines in idDrawToolBars, sets linetype scaling, closes DesignCenter, zooms
' and regenerates. The menu objects and a once-only flag live in module fields, so the menu is
' built once per module lifetime while the rest of ao runs again on each call. Both methods run
' with errors suppressed, so a failing step is skipped and the steps after it still run.
Option Explicit On
Module idMainZ

    ''' <summary>
    ''' Module-level COM menu objects that must keep their values between the two methods:
    ''' idMainZMenu fills them, and ao later uses idMenuGroup to put menus on the menu bar. idMenu
    ''' and idSubMenu are reused as cursors, each holding only the menu or submenu currently being
    ''' filled.
    ''' </summary>
    Dim idMenuGroup As Autodesk.AutoCAD.Interop.AcadMenuGroup
    Dim idMenu As Autodesk.AutoCAD.Interop.AcadPopupMenu
    Dim idSubMenu As Autodesk.AutoCAD.Interop.AcadPopupMenu
    Dim idSubSubMenu As Autodesk.AutoCAD.Interop.AcadPopupMenu
    Dim idMenuItem As Autodesk.AutoCAD.Interop.AcadPopupMenuItem
    ''' <summary>
    ''' Starts as False when the module loads, so the first call to ao builds the menu; ao sets it
    ''' afterwards so later calls skip the build.
    ''' </summary>
    Dim idMainZMenuOK As Boolean

    ''' <summary>
    ''' Text given as HelpString to each command item built below, which AutoCAD shows on the status
    ''' line while that item is highlighted; separators get none.
    ''' </summary>
    Const idLicenseOrganization = "Example Design Studio  www.design-studio.example"

    'AutoCAD
    Dim idDocument As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument  '目前 CAD
    ''' <summary>
    ''' idDocument above and these two fields are evaluated once, when the module is first used, so
    ''' they keep referring to the document, editor and database that were current then, even after
    ''' the user switches drawings.
    ''' </summary>
    Dim idEditor As Autodesk.AutoCAD.EditorInput.Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor     'idMainZ CAD Editor
    Dim idDatabase As Autodesk.AutoCAD.DatabaseServices.Database = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase     'idMainZ CAD Database

    'AutoCAD
    Public ReadOnly Property ThisDrawing As Autodesk.AutoCAD.Interop.AcadDocument
        Get

            ' Re-read on every access and wrapped as a COM AcadDocument, so unlike the fields
            ' above it follows the drawing active at call time; each use in ao therefore targets
            ' the current drawing.
            Return Autodesk.AutoCAD.ApplicationServices.DocumentExtension.GetAcadDocument(Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument)

        End Get
    End Property

    '  顯示  圖型比例  圖層選單
    Public Sub ao()

        ' Errors are suppressed for the whole routine: if a step raises one, execution continues
        ' with the next line, so later steps such as the zoom still run.
        On Error Resume Next

        ' Keeps the menu build to one run per module lifetime; idMainZMenu appends every item with
        ' Count + 1, so the build is not repeated on later calls.
        If Not (idMainZMenuOK = True) Then
            idMainZMenu()
            idMainZMenuOK = True    ' 載入、執行過  選單程式  不再執行
        End If

        ' Menus are placed on the menu bar by their labels. Only 繪製大樣圖 is created in this module,
        ' by idMainZMenu inside idMenuGroup, and the other three names are looked up in that same
        ' group. Because ao may run many times, these four calls repeat on every run.
        idMenuGroup.Menus.InsertMenuInMenuBar("繪製大樣圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("圖紙比列", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("列印出圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("計算圖面", "")

        ' Three routines in idDrawToolBars are called in this order, after the menus are on the
        ' bar and before the system variables change.
        idDrawToolBars.idDrawYZShow()   'idDrawYZ CAD 
        idDrawToolBars.idDrawToolBarPens()  'idDrawYZ CAD 
        idDrawToolBars.idActiveDrawNameD()

        ' LTSCALE scales every linetype pattern globally: at 0.1 a dash defined as 10 units long
        ' is drawn 1 unit long.
        ThisDrawing.SetVariable("LTSCALE", 0.1) '設定 線形比例 大小 
        ' With PSLTSCALE at 0, linetypes seen through layout viewports are not rescaled by the
        ' viewport zoom, so LTSCALE alone sets the dash length.
        ThisDrawing.SetVariable("PSLTSCALE", 0)  '設定 線形比例 跟著 符號大小 變更 

        ' The leading underscore makes AutoCAD take the English command name whatever the
        ' interface language; vbCr acts as Enter to submit it.
        ThisDrawing.SendCommand("_adcclose" & vbCr)  ' 關閉 設計中心

        ' Zooms to the drawing extents first, then zooms by 0.95 relative to that view, so the
        ' extents fill 95 percent of the window. For example, extents 200 units wide end up in a
        ' view about 210.5 units wide (200 / 0.95), leaving a small margin at the edges.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()  '視圖 全顯
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)  ' 縮小 95%

        ' Regenerates only the active viewport so that the new linetype scale and zoom are
        ' redrawn.
        ThisDrawing.Regen(Autodesk.AutoCAD.Interop.Common.AcRegenType.acActiveViewport)   ' 強制更新 螢幕

    End Sub

    '  選單
    Private Sub idMainZMenu()

        ' With errors suppressed, an item that fails to add is passed over and the build carries
        ' on with the next line.
        On Error Resume Next

        ' Item(0) is the first loaded menu group. The menu created next lives in this group, and
        ' ao later inserts it onto the menu bar from this same group by its label.
        idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)
        ' CAD 選單
        idMenu = idMenuGroup.Menus.Add("繪製大樣圖")

        ' Every Add call passes Count + 1 as the index, which appends at the end: the first
        ' submenu in the empty menu gets index 1. Separators count too, so in this submenu cm is
        ' 1, mm 2, the separator 3 and the 1/1 item 4.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "圖形標註比例")
        ' When the item is picked, its macro is typed into the command line: the command name
        ' followed by vbCr, which runs it like pressing Enter.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註尺寸：公分 cm", "idDimScaleCM" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註尺寸：公釐 mm", "idDimScaleMM" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' The separator returned here is overwritten by the next item and gets no help string.
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        ' Each scale item calls its own command, idDimScaleOne1_ followed by the denominator.
        ' Separators group the scales as 1 to 8, 10 to 80, and 100 alone.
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

        '分隔線   

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' Items go straight into the top-level menu again from here: idMenu still holds 繪製大樣圖,
        ' while idSubMenu held only the scale submenu.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "大樣圖庫", "idDesignCenterD" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '分隔線   
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "點選繪製投影線", "idDrawProjection" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "框選繪製投影線", "idDrawProjectionSelection" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '分隔線   
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "建立聚合線邊界", "idNewPolyline" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '分隔線   
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' The pen items map labels of line weight and colour to commands idDrawPen1 to
        ' idDrawPen24. The numbers do not follow menu order: the 0.70 item calls idDrawPen10, and
        ' the two dashed items use 11 and 14.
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

        '分隔線   
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.35 虛線（綠色）", "idDrawPen11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.10 虛線（深灰）", "idDrawPen14" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '分隔線   
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線 （淺灰）", "idDrawPen12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸 （淺灰）", "idDrawPen13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框 （紅色）", "idDrawPen15" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '分隔線   
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "多行文字 （深灰）", "idDrawPen16" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "單行文字 （深灰）", "idDrawPen17" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '分隔線   
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' idSubMenu is reassigned to the new hatch submenu. The scale submenu stays in the menu
        ' tree; only this reference to it is dropped.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "剖  面  線 （灰階）")

        ' Items 1 to 7 call idDrawPen18 to idDrawPen24 in order, and each one except the last is
        ' followed by a separator.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "1. 純黑色", "idDrawPen18" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '分隔線
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "2. 暗灰階", "idDrawPen19" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '分隔線
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "3. 深灰階", "idDrawPen20" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '分隔線
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "4. 中灰階", "idDrawPen21" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '分隔線
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "5. 淺灰階", "idDrawPen22" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '分隔線
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "6. 淡灰階", "idDrawPen23" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '分隔線
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "7. 純白色", "idDrawPen24" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '分隔線   
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        '  查詢  投影線點 / 剖面線起始點
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "剖面線基準點", Chr(3) & Chr(3) & "_snapbase" & vbCr)
        ' The macro above starts with two Chr(3) characters, each acting as Ctrl+C, which cancel a
        ' running command, including one nested inside another, before _snapbase starts; the _xref
        ' and _xclip items below use the same prefix.
        idMenuItem.HelpString = idLicenseOrganization
        '分隔線   
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        '  XREF DWG  設備電器平面 參考 線圖
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "選擇設計平面圖...", Chr(3) & Chr(3) & "_xref" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '分隔線   
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        '  XREF DWG  設備電器平面 / 剖面切開出圖
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "繪製平面圖顯示區", Chr(3) & Chr(3) & "_xclip" & " ")
        ' The xclip macro ends with a space instead of vbCr. In a menu macro a space also submits
        ' the command, and the user then answers its prompts.
        idMenuItem.HelpString = idLicenseOrganization

        ' DIESEL toggle: when XCLIPFRAME is 0 it sends "_xclipframe 1"; any other value sends
        ' "_xclipframe 0". For example, 0 becomes 1, and 1 or 2 becomes 0. The trailing space
        ' submits the value.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "開關平面圖顯示框", "$M=$(if,$(eq,$(getvar,xclipframe),0)," & Chr(3) & Chr(3) & "_xclipframe" & " 1," & Chr(3) & Chr(3) & "_xclipframe" & " 0) ")
        idMenuItem.HelpString = idLicenseOrganization

        ' 分隔線
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' 顯示參考平面圖
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "顯示天花配置圖", "idDrawViewB" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "顯示平面配置圖", "idDrawViewA" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "顯示結構配置圖", "idDrawViewC" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "顯示標準線構圖", "idDrawViewD" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' 分隔線
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' Second reuse of idSubMenu, now for the reference submenu. The & in each label marks the
        ' letter after it as that item's keyboard accelerator.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "參考設備")

        ' 參考設備

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "傢俱配置 &A", "idDrawRefQ" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' 分隔線
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "天花配置 &B", "idDrawRefB" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' 分隔線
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

        ' 分隔線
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

        ' 分隔線
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "指標設備 &O", "idDrawRefO" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "招牌設備 &P", "idDrawRefP" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' 分隔線
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "景觀設施 &R", "idDrawRefR" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '分隔線   
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "區域編號", "idDrawRefShowNo" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '分隔線   
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材圖案", "idDrawRefD3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '分隔線   
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "牆柱塗示", "idDrawRefHatch" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "關閉塗示", "idDrawRefHatchOff" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

    End Sub

End Module
