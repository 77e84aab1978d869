' Builds two AutoCAD popup menus through the COM interop API and provides the routine that opens a
' startup form. Both menu builders work on module-scope variables: they add a popup to
' idMenuGroup.Menus, keep it in idMenu, put each new entry in idMenuItem, and keep the current
' cascading submenu in idSubMenu. idMenuGroup must already refer to a menu group before either
' builder runs. Each menu item only sends a command name followed by Enter, so a command of that
' name must be defined for the item to do anything.
Option Explicit On

Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.Interop
Imports System.Runtime.InteropServices.Marshal

Partial Module idMain


    ''' <summary>
    ''' Builds the plotting popup from top to bottom. Every index is the current Count plus one,
    ''' which is past the last entry, so items appear in the order they are written here. To move an
    ''' entry, move its statements; changing a number will not reorder it.
    ''' </summary>
    Private Sub idMainPlot()
        ' Errors are skipped rather than raised. If idMenuGroup is Nothing, every Add fails in
        ' turn and no menu appears, with no message. If one AddMenuItem fails, idMenuItem still
        ' holds the previous item, and the HelpString line that follows applies to that item
        ' instead.
        On Error Resume Next
        '-------------------------------------------
        '---建立【列印出圖】快顯功能表---------
        '-------------------------------------------
        idMenu = idMenuGroup.Menus.Add("列印出圖")
        '---發佈---
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "發佈平面設計圖 ...", "idPublish" & vbCr)
        ' Each item gets the same status-line help text, idLicenseOrganization, read when the item
        ' is created. A later change to that value does not reach menus that were already built.
        idMenuItem.HelpString = idLicenseOrganization
        ' The two Chr(3) characters are Ctrl+C, which cancels any active command before the macro
        ' types _publish. The underscore asks AutoCAD for the English command name whatever the
        ' language of the product.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "發佈立面大樣圖 ...", Chr(3) & Chr(3) & "_publish" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' Worked count: the two publish items make Count 2, so this separator goes to index 3 and
        ' the next plot item to index 4.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '---平面---
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "平  面  配  置  圖 &A", "idPlotA" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天  花  配  置  圖 &B", "idPlotB" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '---尺寸---
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The ampersand makes only C the access key. The digit after it is just label text, so C1,
        ' C2 and C3 share the key C.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "平面尺寸放樣圖 &C1", "idPlotC1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花尺寸放樣圖 &C2", "idPlotC2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花設備放樣圖 &C3", "idPlotC3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '---材料---
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花材料標示圖 &D1", "idPlotD1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "牆面材料標示圖 &D2", "idPlotD2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "地坪材料標示圖 &D3", "idPlotD3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '---設備---
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "衛浴設備配置圖 &E", "idPlotE" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "廚具設備配置圖 &F", "idPlotF" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "燈具設備配置圖 &G", "idPlotG" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "電力設備配置圖 &H", "idPlotH" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "給水設備配置圖 &I", "idPlotI" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "空調設備配置圖 &J", "idPlotJ" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "消防設備配置圖 &K", "idPlotK" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "資訊設備配置圖 &L", "idPlotL" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "保全設備配置圖 &M", "idPlotM" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "視聽設備配置圖 &N", "idPlotN" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "指標設備配置圖 &O", "idPlotO" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "招牌設備配置圖 &P", "idPlotP" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '---傢俱---
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "傢俱式樣索引圖 &Q", "idPlotQ" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '---園景---
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "景觀設施配置圖 &R", "idPlotR" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '---原有平面圖與拆除圖---
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' AddSubMenu returns the cascading menu, and idSubMenu is overwritten here. The items that
        ' follow use idSubMenu's own Count, so their numbering starts again inside the submenu.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "原有圖與拆除圖")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原有平面配置圖 &0A", "idPlot0A" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原有天花配置圖 &0B", "idPlot0B" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原有平面拆除圖 &XA", "idPlotXA" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "原有天花拆除圖 &XB", "idPlotXB" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '---立面---
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' Reassigning idSubMenu ends work on the previous cascade. Every idSubMenu line from here
        ' down fills this new submenu until the next reassignment.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "立面圖與大樣圖")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "立面圖 &Y", "idPlotY" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '---大樣---
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "大樣圖 &Z", "idPlotZ" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '---傢俱圖---
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' The command that runs is fixed by the macro text, not by the label or the access key.
        ' This item sends idPlotV, and the index and cover items below send idPlotW and idPlotX.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "傢俱圖", "idPlotV" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '---索引表---
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "索引表", "idPlotW" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '---封面---
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "封面", "idPlotX" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '---自定圖面列印---
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "自  定  平  面  圖", "idPlotS" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '---參考顯示---
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' This cascade collects the reference display commands, named idPlotRef plus a letter. It
        ' is filled the same way as the plot list above.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "顯示參考設備圖")
        ' The access key A and the command suffix Q differ here. Pressing A in this submenu runs
        ' idPlotRefQ.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "傢俱配置 &A", "idPlotRefQ" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "天花配置 &B", "idPlotRefB" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴設備 &E", "idPlotRefE" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具設備 &F", "idPlotRefF" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "燈具設備 &G", "idPlotRefG" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電力設備 &H", "idPlotRefH" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "給水設備 &I", "idPlotRefI" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "空調設備 &J", "idPlotRefJ" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "消防設備 &K", "idPlotRefK" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "資訊設備 &L", "idPlotRefL" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "保全設備 &M", "idPlotRefM" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "視聽設備 &N", "idPlotRefN" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "指標設備 &O", "idPlotRefO" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "招牌設備 &P", "idPlotRefP" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "景觀設施 &R", "idPlotRefR" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '---"區域編號"---
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' This item and the two below it send idPlotShowNo, idPlotRefD3 and idPlotHatch, which do
        ' not follow the idPlotRef letter pattern.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "區域編號", "idPlotShowNo" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '---地材圖案---
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材圖案", "idPlotRefD3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '---隔間牆柱塗示---
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "牆柱塗示", "idPlotHatch" & vbCr)
        ' The last item sets HelpString and the procedure ends. No reference to the menu is
        ' returned: callers reach it only through idMenu, which still points at this popup until
        ' the next builder replaces it.
        idMenuItem.HelpString = idLicenseOrganization
    End Sub

    ''' <summary>
    ''' Uses the same module-scope variables as the plotting menu, so running it after idMainPlot
    ''' leaves idMenu pointing at this popup instead. It adds one item whose label tells the user
    ''' that product activation is needed before the calculation tools can be used.
    ''' </summary>
    Public Sub idMainStartupMenu()
        On Error Resume Next
        '-------------------------------------------
        '---建立【計算工具】快顯功能表---------
        '-------------------------------------------
        idMenu = idMenuGroup.Menus.Add("計算工具")
        ' The item only types draleLiaStartup and Enter, so it depends on a command of that name
        ' being defined.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "使用〔計算圖面工具〕功能，需完成〔啟用產品〕。", "draleLiaStartup" & vbCr)
    End Sub

    ''' <summary>
    ''' Reached when the draleLiaStartup menu command runs, if that command calls it. It creates a
    ''' new draleLiaStartupForm on every call, so running it twice opens two separate windows.
    ''' </summary>
    Public Sub draleLiaStartup()
        On Error Resume Next
        ' If the constructor throws, the error is skipped and myform stays Nothing. The Show call
        ' then fails too and is also skipped, so nothing is displayed.
        Dim myform As New draleLiaStartupForm()
        ' Show opens the form without blocking, so the procedure returns at once. The form stays
        ' open after this method returns and this method keeps no reference to it.
        myform.Show()
    End Sub

End Module
