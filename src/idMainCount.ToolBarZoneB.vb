' Builds a new toolbar named 建立面域名稱圖層二 in the first loaded menu group and fills it with 30 command
' buttons, numbered 31 to 60, plus a final button that runs idZANext3. Separators split the
' buttons into groups of six, five, five, five, five, and four plus the final button. It then
' shows three named toolbars, this new one included, stacked in a column. Each button runs its
' command through a macro string, and the icons are loaded from bitmap files under a relative
' idIcons folder.
Option Strict Off
Option Explicit On
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput

Imports Autodesk.AutoCAD.Runtime

Partial Module idMainCount
    ''' <summary>
    ''' Takes no input and returns nothing. Its whole effect is on the toolbar collection of the
    ''' AutoCAD application behind ThisDrawing.
    ''' </summary>
    Private Sub idToolBarZoneB()
        ' Every error is skipped and the next statement still runs. A missing bitmap, a failed add
        ' or a toolbar name that is not found does not stop the routine, and no error is reported
        ' to the caller.
        On Error Resume Next
        ' Item(0) picks the first menu group in the application's MenuGroups collection. All
        ' toolbar lookups and additions below go through this one collection, so the three
        ' toolbars shown at the end must live in that same group.
        Dim toolbars1 As Autodesk.AutoCAD.Interop.AcadToolbars = ThisDrawing.Application.MenuGroups.Item(0).Toolbars
        Dim toolbar1 As Autodesk.AutoCAD.Interop.AcadToolbar
        Dim toolbarctl1 As Autodesk.AutoCAD.Interop.AcadToolbarItem
        ' The toolbar returned here is used by every button and separator call until the variable
        ' is reused at the end.
        toolbar1 = toolbars1.Add("建立面域名稱圖層二")
        ' The arguments are the position, the button name, the help string and the macro. Passing
        ' Count + 1 places each item after the ones already added, so items appear in call order.
        ' The trailing vbCr ends the macro the way pressing Enter would, so clicking runs idZA31
        ' at once.
        toolbarctl1 = toolbar1.AddToolbarButton(toolbar1.Count + 1, "建立面域名稱圖層 31", "建立面域名稱圖層 31", "idZA31" & vbCr)
        ' The same file is passed for both the small and the large image, so the icon looks the
        ' same at either toolbar size. The path is relative, so where the file is found depends on
        ' the process's current folder.
        toolbarctl1.SetBitmaps(".\idIcons\idZA31.bmp", ".\idIcons\idZA31.bmp")
        toolbarctl1 = toolbar1.AddToolbarButton(toolbar1.Count + 1, "建立面域名稱圖層 32", "建立面域名稱圖層 32", "idZA32" & vbCr)
        toolbarctl1.SetBitmaps(".\idIcons\idZA32.bmp", ".\idIcons\idZA32.bmp")
        toolbarctl1 = toolbar1.AddToolbarButton(toolbar1.Count + 1, "建立面域名稱圖層 33", "建立面域名稱圖層 33", "idZA33" & vbCr)
        toolbarctl1.SetBitmaps(".\idIcons\idZA33.bmp", ".\idIcons\idZA33.bmp")
        toolbarctl1 = toolbar1.AddToolbarButton(toolbar1.Count + 1, "建立面域名稱圖層 34", "建立面域名稱圖層 34", "idZA34" & vbCr)
        toolbarctl1.SetBitmaps(".\idIcons\idZA34.bmp", ".\idIcons\idZA34.bmp")
        toolbarctl1 = toolbar1.AddToolbarButton(toolbar1.Count + 1, "建立面域名稱圖層 35", "建立面域名稱圖層 35", "idZA35" & vbCr)
        toolbarctl1.SetBitmaps(".\idIcons\idZA35.bmp", ".\idIcons\idZA35.bmp")
        toolbarctl1 = toolbar1.AddToolbarButton(toolbar1.Count + 1, "建立面域名稱圖層 36", "建立面域名稱圖層 36", "idZA36" & vbCr)
        toolbarctl1.SetBitmaps(".\idIcons\idZA36.bmp", ".\idIcons\idZA36.bmp")
        ' Separators are appended the same way as buttons, so they take up a position and raise
        ' Count. The first group therefore ends after button 36.
        toolbarctl1 = toolbar1.AddSeparator(toolbar1.Count + 1)
        toolbarctl1 = toolbar1.AddToolbarButton(toolbar1.Count + 1, "建立面域名稱圖層 37", "建立面域名稱圖層 37", "idZA37" & vbCr)
        toolbarctl1.SetBitmaps(".\idIcons\idZA37.bmp", ".\idIcons\idZA37.bmp")
        toolbarctl1 = toolbar1.AddToolbarButton(toolbar1.Count + 1, "建立面域名稱圖層 38", "建立面域名稱圖層 38", "idZA38" & vbCr)
        toolbarctl1.SetBitmaps(".\idIcons\idZA38.bmp", ".\idIcons\idZA38.bmp")
        toolbarctl1 = toolbar1.AddToolbarButton(toolbar1.Count + 1, "建立面域名稱圖層 39", "建立面域名稱圖層 39", "idZA39" & vbCr)
        toolbarctl1.SetBitmaps(".\idIcons\idZA39.bmp", ".\idIcons\idZA39.bmp")
        toolbarctl1 = toolbar1.AddToolbarButton(toolbar1.Count + 1, "建立面域名稱圖層 40", "建立面域名稱圖層 40", "idZA40" & vbCr)
        toolbarctl1.SetBitmaps(".\idIcons\idZA40.bmp", ".\idIcons\idZA40.bmp")
        toolbarctl1 = toolbar1.AddToolbarButton(toolbar1.Count + 1, "建立面域名稱圖層 41", "建立面域名稱圖層 41", "idZA41" & vbCr)
        toolbarctl1.SetBitmaps(".\idIcons\idZA41.bmp", ".\idIcons\idZA41.bmp")
        toolbarctl1 = toolbar1.AddSeparator(toolbar1.Count + 1)
        toolbarctl1 = toolbar1.AddToolbarButton(toolbar1.Count + 1, "建立面域名稱圖層 42", "建立面域名稱圖層 42", "idZA42" & vbCr)
        toolbarctl1.SetBitmaps(".\idIcons\idZA42.bmp", ".\idIcons\idZA42.bmp")
        toolbarctl1 = toolbar1.AddToolbarButton(toolbar1.Count + 1, "建立面域名稱圖層 43", "建立面域名稱圖層 43", "idZA43" & vbCr)
        toolbarctl1.SetBitmaps(".\idIcons\idZA43.bmp", ".\idIcons\idZA43.bmp")
        toolbarctl1 = toolbar1.AddToolbarButton(toolbar1.Count + 1, "建立面域名稱圖層 44", "建立面域名稱圖層 44", "idZA44" & vbCr)
        toolbarctl1.SetBitmaps(".\idIcons\idZA44.bmp", ".\idIcons\idZA44.bmp")
        toolbarctl1 = toolbar1.AddToolbarButton(toolbar1.Count + 1, "建立面域名稱圖層 45", "建立面域名稱圖層 45", "idZA45" & vbCr)
        toolbarctl1.SetBitmaps(".\idIcons\idZA45.bmp", ".\idIcons\idZA45.bmp")
        toolbarctl1 = toolbar1.AddToolbarButton(toolbar1.Count + 1, "建立面域名稱圖層 46", "建立面域名稱圖層 46", "idZA46" & vbCr)
        toolbarctl1.SetBitmaps(".\idIcons\idZA46.bmp", ".\idIcons\idZA46.bmp")
        toolbarctl1 = toolbar1.AddSeparator(toolbar1.Count + 1)
        toolbarctl1 = toolbar1.AddToolbarButton(toolbar1.Count + 1, "建立面域名稱圖層 47", "建立面域名稱圖層 47", "idZA47" & vbCr)
        toolbarctl1.SetBitmaps(".\idIcons\idZA47.bmp", ".\idIcons\idZA47.bmp")
        toolbarctl1 = toolbar1.AddToolbarButton(toolbar1.Count + 1, "建立面域名稱圖層 48", "建立面域名稱圖層 48", "idZA48" & vbCr)
        toolbarctl1.SetBitmaps(".\idIcons\idZA48.bmp", ".\idIcons\idZA48.bmp")
        toolbarctl1 = toolbar1.AddToolbarButton(toolbar1.Count + 1, "建立面域名稱圖層 49", "建立面域名稱圖層 49", "idZA49" & vbCr)
        toolbarctl1.SetBitmaps(".\idIcons\idZA49.bmp", ".\idIcons\idZA49.bmp")
        toolbarctl1 = toolbar1.AddToolbarButton(toolbar1.Count + 1, "建立面域名稱圖層 50", "建立面域名稱圖層 50", "idZA50" & vbCr)
        toolbarctl1.SetBitmaps(".\idIcons\idZA50.bmp", ".\idIcons\idZA50.bmp")
        toolbarctl1 = toolbar1.AddToolbarButton(toolbar1.Count + 1, "建立面域名稱圖層 51", "建立面域名稱圖層 51", "idZA51" & vbCr)
        toolbarctl1.SetBitmaps(".\idIcons\idZA51.bmp", ".\idIcons\idZA51.bmp")
        toolbarctl1 = toolbar1.AddSeparator(toolbar1.Count + 1)
        toolbarctl1 = toolbar1.AddToolbarButton(toolbar1.Count + 1, "建立面域名稱圖層 52", "建立面域名稱圖層 52", "idZA52" & vbCr)
        toolbarctl1.SetBitmaps(".\idIcons\idZA52.bmp", ".\idIcons\idZA52.bmp")
        toolbarctl1 = toolbar1.AddToolbarButton(toolbar1.Count + 1, "建立面域名稱圖層 53", "建立面域名稱圖層 53", "idZA53" & vbCr)
        toolbarctl1.SetBitmaps(".\idIcons\idZA53.bmp", ".\idIcons\idZA53.bmp")
        toolbarctl1 = toolbar1.AddToolbarButton(toolbar1.Count + 1, "建立面域名稱圖層 54", "建立面域名稱圖層 54", "idZA54" & vbCr)
        toolbarctl1.SetBitmaps(".\idIcons\idZA54.bmp", ".\idIcons\idZA54.bmp")
        toolbarctl1 = toolbar1.AddToolbarButton(toolbar1.Count + 1, "建立面域名稱圖層 55", "建立面域名稱圖層 55", "idZA55" & vbCr)
        toolbarctl1.SetBitmaps(".\idIcons\idZA55.bmp", ".\idIcons\idZA55.bmp")
        toolbarctl1 = toolbar1.AddToolbarButton(toolbar1.Count + 1, "建立面域名稱圖層 56", "建立面域名稱圖層 56", "idZA56" & vbCr)
        toolbarctl1.SetBitmaps(".\idIcons\idZA56.bmp", ".\idIcons\idZA56.bmp")
        toolbarctl1 = toolbar1.AddSeparator(toolbar1.Count + 1)
        toolbarctl1 = toolbar1.AddToolbarButton(toolbar1.Count + 1, "建立面域名稱圖層 57", "建立面域名稱圖層 57", "idZA57" & vbCr)
        toolbarctl1.SetBitmaps(".\idIcons\idZA57.bmp", ".\idIcons\idZA57.bmp")
        toolbarctl1 = toolbar1.AddToolbarButton(toolbar1.Count + 1, "建立面域名稱圖層 58", "建立面域名稱圖層 58", "idZA58" & vbCr)
        toolbarctl1.SetBitmaps(".\idIcons\idZA58.bmp", ".\idIcons\idZA58.bmp")
        toolbarctl1 = toolbar1.AddToolbarButton(toolbar1.Count + 1, "建立面域名稱圖層 59", "建立面域名稱圖層 59", "idZA59" & vbCr)
        toolbarctl1.SetBitmaps(".\idIcons\idZA59.bmp", ".\idIcons\idZA59.bmp")
        toolbarctl1 = toolbar1.AddToolbarButton(toolbar1.Count + 1, "建立面域名稱圖層 60", "建立面域名稱圖層 60", "idZA60" & vbCr)
        toolbarctl1.SetBitmaps(".\idIcons\idZA60.bmp", ".\idIcons\idZA60.bmp")
        ' The last button does not use the numbered scheme. It runs idZANext3 and uses the shared
        ' idZNext.bmp icon instead of a numbered bitmap.
        toolbarctl1 = toolbar1.AddToolbarButton(toolbar1.Count + 1, "展示建立面域名稱圖層工具列三", "展示建立面域名稱圖層工具列三", "idZANext3" & vbCr)
        toolbarctl1.SetBitmaps(".\idIcons\idZNext.bmp", ".\idIcons\idZNext.bmp")
        toolbarctl1 = toolbar1.AddSeparator(toolbar1.Count + 1)
        ' From here on the variable toolbar1 is reused to look up existing toolbars by name. The
        ' first one shown is 計算圖面, placed at left 120, top 150.
        toolbar1 = toolbars1.Item("計算圖面")
        toolbar1.Visible = True
        toolbar1.left = 120
        toolbar1.top = 150
        ' Each toolbar sits 30 units below the previous one at the same left edge: 150, then 180,
        ' then 210. This keeps the three toolbars in one column without overlapping.
        toolbar1 = toolbars1.Item("建立面域名稱圖層一")
        toolbar1.Visible = True
        toolbar1.left = 120
        toolbar1.top = 180
        ' The toolbar built above is fetched again by name rather than through the earlier
        ' reference, because toolbar1 was overwritten by the two lookups before it. It takes the
        ' lowest slot at top 210.
        toolbar1 = toolbars1.Item("建立面域名稱圖層二")
        toolbar1.Visible = True
        toolbar1.left = 120
        toolbar1.top = 210
    End Sub

End Module
