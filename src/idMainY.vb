' Builds a custom AutoCAD pull-down menu for drawing elevations and shows it in the menu bar, with
' each item's macro running a command by name. The public entry `an` builds the menu once through
' `idMainYMenu`, guarded by a module flag. It then inserts menus into the bar, calls toolbar
' helpers in `idDrawToolBars`, sets linetype scaling and zooms the view. The menu objects are
' module fields shared between the two routines, so `idMainYMenu` must run before the bar inserts
' can find the menu it adds.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.Runtime

Module idMainY

''' <summary>
''' Shared between `idMainYMenu`, which fills them, and `an`, which uses `idMenuGroup` to place
''' menus in the bar; they stay Nothing until the first build runs.
''' </summary>
Dim idMenuGroup As AcadMenuGroup, idMenu As AcadPopupMenu
''' <summary>
''' `idSubMenu` is reassigned for each submenu; earlier submenus are already attached to `idMenu`,
''' so reassignment only changes which one later calls fill.
''' </summary>
Dim idSubMenu As AcadPopupMenu, idSubSubMenu As AcadPopupMenu
''' <summary>
''' Receives every item and separator in turn; only its `HelpString` is set right after, so it never
''' needs to outlive the next call.
''' </summary>
Dim idMenuItem As AcadPopupMenuItem
''' <summary>
''' Starts False, so the first call to `an` builds the menu; later calls skip the build and only
''' re-insert into the bar.
''' </summary>
Dim idMainYMenuOK As Boolean

''' <summary>
''' Assigned as the `HelpString` of every menu item, so this text shows in the status bar when an
''' item is highlighted.
''' </summary>
Private Const idLicenseOrganization As String = "draleLia室內設計師  www.design-studio.example"
''' <summary>
''' These three are read once, when the module's fields are first initialized, so they keep the
''' document, editor and database active at that moment and do not follow later document switches.
''' </summary>
Private idDocument As Document = Core.Application.DocumentManager.MdiActiveDocument
Private idEditor As Autodesk.AutoCAD.EditorInput.Editor = Core.Application.DocumentManager.MdiActiveDocument.Editor
Private idDatabase As Autodesk.AutoCAD.DatabaseServices.Database = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase
''' <summary>
''' Unlike the fields above, the active document is looked up on every access, so calls through
''' `ThisDrawing` always act on whichever drawing is current.
''' </summary>
Public ReadOnly Property ThisDrawing() As AcadDocument
    Get
        ' `GetAcadDocument` returns the COM document object, which is what the Interop menu,
        ' variable and command calls below need.
        ThisDrawing = Core.Application.DocumentManager.MdiActiveDocument.GetAcadDocument()
    End Get
End Property

''' <summary>
''' Entry routine: builds the menu on first use, puts menus into the bar, refreshes toolbars, sets
''' linetype scaling and frames the drawing.
''' </summary>
Public Sub an()
    '立面繪製程式
    On Error Resume Next
    ' The flag is set even if the build hit errors, because `On Error Resume Next` lets
    ' `idMainYMenu` return normally, so a failed build is not retried in the same session.
    If idMainYMenuOK = False Then idMainYMenu() : idMainYMenuOK = True

    '主功能表列
    idMenuGroup.Menus.InsertMenuInMenuBar("繪製立面圖", "")
    ' Each insert looks the menu up by name in `idMenuGroup.Menus`; if a name is not found or the
    ' menu is already in the bar, the error is passed over and the next line runs.
    idMenuGroup.Menus.InsertMenuInMenuBar("圖紙比列", "")
    idMenuGroup.Menus.InsertMenuInMenuBar("列印出圖", "")
    idMenuGroup.Menus.InsertMenuInMenuBar("計算圖面", "")

    '重設圖檔名稱列
    idDrawToolBars.idDrawYZShow()
    ' Toolbar setup comes after the menus so a toolbar failure cannot stop the menu bar from being
    ' filled, though errors are passed over in either case.
    idDrawToolBars.idDrawToolBarPens()

    '初始化
    idDrawToolBars.idActiveDrawNameE()
    ' An `LTSCALE` of 1 draws dashed and centre linetypes at their defined pattern length in model
    ' units.
    ThisDrawing.SetVariable("LTSCALE", 1)
    ' With `PSLTSCALE` at 0, paper-space viewports do not rescale linetypes by viewport zoom, so
    ' dashes keep the model-space length set by `LTSCALE`.
    ThisDrawing.SetVariable("PSLTSCALE", 0)

    ' Macro-style string: the leading underscore uses the English command name, and `vbCr` acts as
    ' Enter to run it.
    ThisDrawing.SendCommand("_adcclose" & vbCr)
    ' Zoom to extents first so the relative scale below is taken from a view that just fits the
    ' whole drawing.
    Application.AcadApplication.ZoomExtents()
    ' A relative factor of 0.95 shrinks that view. For example, a drawing that filled a
    ' 100-unit-wide window now spans about 95 units, leaving a small margin.
    Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
    ' The regen redraws the active viewport, so the linetype scale set above shows up on existing
    ' geometry.
    ThisDrawing.Regen(AcRegenType.acActiveViewport)
End Sub

''' <summary>
''' Builds the whole popup menu and its submenus in the order the calls appear; the position of each
''' item in the menu equals the order of these lines.
''' </summary>
Private Sub idMainYMenu()
    ' Any failing call, such as one on a Nothing menu object, is skipped and the build continues
    ' with the next line.
    On Error Resume Next

    ' Takes the first loaded menu group; every menu created here belongs to it, and `an` later
    ' inserts by name from the same group.
    idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)
    ' `Add` creates the popup under this name; `an` relies on this exact string when it inserts
    ' the menu into the bar.
    idMenu = idMenuGroup.Menus.Add("繪製立面圖")

    '標註比例縮放---------------------------------------------------------------
    idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "圖形標註比例")
    ' `Count + 1` is past the last index, so each new entry is appended after those already
    ' present. The macro is a command name followed by `vbCr` as Enter.
    idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註尺寸：公分 cm", "idDimScaleCM" & vbCr)
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註尺寸：公釐 mm", "idDimScaleMM" & vbCr)
    idMenuItem.HelpString = idLicenseOrganization
    ' The separator object is stored in `idMenuItem` but only real items get a `HelpString`.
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
    '---------------------------------------------------------------------------
    idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
    ' Back on the top-level menu: with `idSubMenu` done, `idMenu.Count + 1` appends after the
    ' submenu entry.
    idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "立面圖庫", "idDesignCenterE" & vbCr)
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
    ' Each pen item only runs the command named in its macro; line weight and colour in the label
    ' come from that command, not from this menu.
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
    ' Reassigning `idSubMenu` starts a new submenu; the scale submenu above keeps its items.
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
    idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
    ' The two `Chr(3)` characters act as Ctrl+C presses that cancel any command in progress, so
    ' `_snapbase` starts from a clean prompt.
    idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "剖面線基準點", Chr(3) & Chr(3) & "_snapbase" & vbCr)
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
    idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "選擇設計平面圖...", Chr(3) & Chr(3) & "_xref" & vbCr)
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
    ' The trailing space acts as Enter to start `_xclip`, which then waits for the user to pick
    ' objects.
    idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "繪製平面圖顯示區", Chr(3) & Chr(3) & "_xclip ")
    idMenuItem.HelpString = idLicenseOrganization
    ' DIESEL toggle: $M= evaluates the expression when the item is picked. If XCLIPFRAME is 0 the
    ' macro sends "_xclipframe 1"; for any other value, such as 1 or 2, it sends "_xclipframe 0".
    ' The trailing space acts as Enter for the value.
    idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "開關平面圖顯示框", "$M=$(if,$(eq,$(getvar,xclipframe),0)," & Chr(3) & Chr(3) & "_xclipframe 1," & Chr(3) & Chr(3) & "_xclipframe 0) ")
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
    ' These four items each run a separate command; the order here is only their order in the
    ' menu.
    idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "顯示天花配置圖", "idDrawViewB" & vbCr)
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "顯示平面配置圖", "idDrawViewA" & vbCr)
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "顯示結構配置圖", "idDrawViewC" & vbCr)
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "顯示標準線構圖", "idDrawViewD" & vbCr)
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
    ' Third use of `idSubMenu`; the items through the end of the routine go into this submenu.
    idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "參考設備")
    ' The `&` before the letter marks that letter as the keyboard access key in the label.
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
    ' Separators group the items visually only; they have no effect on which command runs.
    idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "區域編號", "idDrawRefShowNo" & vbCr)
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
    idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材圖案", "idDrawRefD3" & vbCr)
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
    idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "牆柱塗示", "idDrawRefHatch" & vbCr)
    idMenuItem.HelpString = idLicenseOrganization
    ' Paired with the item above; each runs its own command, and no state is kept here.
    idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "關閉塗示", "idDrawRefHatchOff" & vbCr)
    idMenuItem.HelpString = idLicenseOrganization
End Sub

End Module
