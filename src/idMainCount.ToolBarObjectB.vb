' Builds a second AutoCAD toolbar of command buttons in the first menu group, then shows three
' toolbars and stacks them at fixed screen positions. Each button sends a command name followed by
' Chr(13), so a click runs the command as if it were typed and Enter pressed. Buttons are grouped
' by separators. A last button sends a command whose label says it shows the third toolbar. All
' steps run under one error handler that skips failures, so a partly built toolbar gives no
' message.
Option Strict Off
Option Explicit On
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Partial Module idMainCount
    Private Sub idToolBarObjectB()
        '建立物件名稱圖層工具列二
        On Error Resume Next
        ' Toolbars are always taken from the menu group at index 0, so the new toolbar is placed
        ' in that group.
        Dim aCar As AcadToolbars = ThisDrawing.Application.MenuGroups.Item(0).Toolbars
        ' This name must match the lookup near the end, where the toolbar is fetched again by name
        ' to show and place it.
        Dim aTB As AcadToolbar = aCar.Add("建立物件名稱圖層二")

        ' An index of aTB.Count + 1 is always past the current last item, so each button or
        ' separator lands after the ones before it and the toolbar keeps code order. Name and help
        ' text are the same string. The macro ends in Chr(13), which acts as Enter.
        Dim aTBI As AcadToolbarItem = aTB.AddToolbarButton(aTB.Count + 1, "建立物件名稱圖層 31", "建立物件名稱圖層 31", "idZC31" & Chr(13))
        ' The small and large images use the same file, so one bitmap serves both button sizes.
        ' The path is relative.
        aTBI.SetBitmaps(".\idIcons\idZA31.bmp", ".\idIcons\idZA31.bmp")

        aTBI = aTB.AddToolbarButton(aTB.Count + 1, "建立物件名稱圖層 32", "建立物件名稱圖層 32", "idZC32" & Chr(13))
        aTBI.SetBitmaps(".\idIcons\idZA32.bmp", ".\idIcons\idZA32.bmp")

        aTBI = aTB.AddToolbarButton(aTB.Count + 1, "建立物件名稱圖層 33", "建立物件名稱圖層 33", "idZC33" & Chr(13))
        aTBI.SetBitmaps(".\idIcons\idZA33.bmp", ".\idIcons\idZA33.bmp")

        aTBI = aTB.AddToolbarButton(aTB.Count + 1, "建立物件名稱圖層 34", "建立物件名稱圖層 34", "idZC34" & Chr(13))
        aTBI.SetBitmaps(".\idIcons\idZA34.bmp", ".\idIcons\idZA34.bmp")

        aTBI = aTB.AddToolbarButton(aTB.Count + 1, "建立物件名稱圖層 35", "建立物件名稱圖層 35", "idZC35" & Chr(13))
        aTBI.SetBitmaps(".\idIcons\idZA35.bmp", ".\idIcons\idZA35.bmp")

        aTBI = aTB.AddToolbarButton(aTB.Count + 1, "建立物件名稱圖層 36", "建立物件名稱圖層 36", "idZC36" & Chr(13))
        aTBI.SetBitmaps(".\idIcons\idZA36.bmp", ".\idIcons\idZA36.bmp")

        ' Separators split the buttons into runs: 31 to 36, 37 to 41, 42 to 46, 47 to 51, 52 to
        ' 56, then 57 to 60 with the navigation button.
        aTBI = aTB.AddSeparator(aTB.Count + 1)

        aTBI = aTB.AddToolbarButton(aTB.Count + 1, "建立物件名稱圖層 37", "建立物件名稱圖層 37", "idZC37" & Chr(13))
        aTBI.SetBitmaps(".\idIcons\idZA37.bmp", ".\idIcons\idZA37.bmp")

        aTBI = aTB.AddToolbarButton(aTB.Count + 1, "建立物件名稱圖層 38", "建立物件名稱圖層 38", "idZC38" & Chr(13))
        aTBI.SetBitmaps(".\idIcons\idZA38.bmp", ".\idIcons\idZA38.bmp")

        aTBI = aTB.AddToolbarButton(aTB.Count + 1, "建立物件名稱圖層 39", "建立物件名稱圖層 39", "idZC39" & Chr(13))
        aTBI.SetBitmaps(".\idIcons\idZA39.bmp", ".\idIcons\idZA39.bmp")

        aTBI = aTB.AddToolbarButton(aTB.Count + 1, "建立物件名稱圖層 40", "建立物件名稱圖層 40", "idZC40" & Chr(13))
        aTBI.SetBitmaps(".\idIcons\idZA40.bmp", ".\idIcons\idZA40.bmp")

        aTBI = aTB.AddToolbarButton(aTB.Count + 1, "建立物件名稱圖層 41", "建立物件名稱圖層 41", "idZC41" & Chr(13))
        aTBI.SetBitmaps(".\idIcons\idZA41.bmp", ".\idIcons\idZA41.bmp")

        aTBI = aTB.AddSeparator(aTB.Count + 1)

        aTBI = aTB.AddToolbarButton(aTB.Count + 1, "建立物件名稱圖層 42", "建立物件名稱圖層 42", "idZC42" & Chr(13))
        aTBI.SetBitmaps(".\idIcons\idZA42.bmp", ".\idIcons\idZA42.bmp")

        aTBI = aTB.AddToolbarButton(aTB.Count + 1, "建立物件名稱圖層 43", "建立物件名稱圖層 43", "idZC43" & Chr(13))
        aTBI.SetBitmaps(".\idIcons\idZA43.bmp", ".\idIcons\idZA43.bmp")

        aTBI = aTB.AddToolbarButton(aTB.Count + 1, "建立物件名稱圖層 44", "建立物件名稱圖層 44", "idZC44" & Chr(13))
        aTBI.SetBitmaps(".\idIcons\idZA44.bmp", ".\idIcons\idZA44.bmp")

        aTBI = aTB.AddToolbarButton(aTB.Count + 1, "建立物件名稱圖層 45", "建立物件名稱圖層 45", "idZC45" & Chr(13))
        aTBI.SetBitmaps(".\idIcons\idZA45.bmp", ".\idIcons\idZA45.bmp")

        aTBI = aTB.AddToolbarButton(aTB.Count + 1, "建立物件名稱圖層 46", "建立物件名稱圖層 46", "idZC46" & Chr(13))
        aTBI.SetBitmaps(".\idIcons\idZA46.bmp", ".\idIcons\idZA46.bmp")

        aTBI = aTB.AddSeparator(aTB.Count + 1)

        aTBI = aTB.AddToolbarButton(aTB.Count + 1, "建立物件名稱圖層 47", "建立物件名稱圖層 47", "idZC47" & Chr(13))
        aTBI.SetBitmaps(".\idIcons\idZA47.bmp", ".\idIcons\idZA47.bmp")

        aTBI = aTB.AddToolbarButton(aTB.Count + 1, "建立物件名稱圖層 48", "建立物件名稱圖層 48", "idZC48" & Chr(13))
        aTBI.SetBitmaps(".\idIcons\idZA48.bmp", ".\idIcons\idZA48.bmp")

        aTBI = aTB.AddToolbarButton(aTB.Count + 1, "建立物件名稱圖層 49", "建立物件名稱圖層 49", "idZC49" & Chr(13))
        aTBI.SetBitmaps(".\idIcons\idZA49.bmp", ".\idIcons\idZA49.bmp")

        aTBI = aTB.AddToolbarButton(aTB.Count + 1, "建立物件名稱圖層 50", "建立物件名稱圖層 50", "idZC50" & Chr(13))
        aTBI.SetBitmaps(".\idIcons\idZA50.bmp", ".\idIcons\idZA50.bmp")

        aTBI = aTB.AddToolbarButton(aTB.Count + 1, "建立物件名稱圖層 51", "建立物件名稱圖層 51", "idZC51" & Chr(13))
        aTBI.SetBitmaps(".\idIcons\idZA51.bmp", ".\idIcons\idZA51.bmp")

        aTBI = aTB.AddSeparator(aTB.Count + 1)

        aTBI = aTB.AddToolbarButton(aTB.Count + 1, "建立物件名稱圖層 52", "建立物件名稱圖層 52", "idZC52" & Chr(13))
        aTBI.SetBitmaps(".\idIcons\idZA52.bmp", ".\idIcons\idZA52.bmp")

        aTBI = aTB.AddToolbarButton(aTB.Count + 1, "建立物件名稱圖層 53", "建立物件名稱圖層 53", "idZC53" & Chr(13))
        aTBI.SetBitmaps(".\idIcons\idZA53.bmp", ".\idIcons\idZA53.bmp")

        aTBI = aTB.AddToolbarButton(aTB.Count + 1, "建立物件名稱圖層 54", "建立物件名稱圖層 54", "idZC54" & Chr(13))
        aTBI.SetBitmaps(".\idIcons\idZA54.bmp", ".\idIcons\idZA54.bmp")

        aTBI = aTB.AddToolbarButton(aTB.Count + 1, "建立物件名稱圖層 55", "建立物件名稱圖層 55", "idZC55" & Chr(13))
        aTBI.SetBitmaps(".\idIcons\idZA55.bmp", ".\idIcons\idZA55.bmp")

        aTBI = aTB.AddToolbarButton(aTB.Count + 1, "建立物件名稱圖層 56", "建立物件名稱圖層 56", "idZC56" & Chr(13))
        aTBI.SetBitmaps(".\idIcons\idZA56.bmp", ".\idIcons\idZA56.bmp")

        aTBI = aTB.AddSeparator(aTB.Count + 1)

        aTBI = aTB.AddToolbarButton(aTB.Count + 1, "建立物件名稱圖層 57", "建立物件名稱圖層 57", "idZC57" & Chr(13))
        aTBI.SetBitmaps(".\idIcons\idZA57.bmp", ".\idIcons\idZA57.bmp")

        aTBI = aTB.AddToolbarButton(aTB.Count + 1, "建立物件名稱圖層 58", "建立物件名稱圖層 58", "idZC58" & Chr(13))
        aTBI.SetBitmaps(".\idIcons\idZA58.bmp", ".\idIcons\idZA58.bmp")

        aTBI = aTB.AddToolbarButton(aTB.Count + 1, "建立物件名稱圖層 59", "建立物件名稱圖層 59", "idZC59" & Chr(13))
        aTBI.SetBitmaps(".\idIcons\idZA59.bmp", ".\idIcons\idZA59.bmp")

        aTBI = aTB.AddToolbarButton(aTB.Count + 1, "建立物件名稱圖層 60", "建立物件名稱圖層 60", "idZC60" & Chr(13))
        aTBI.SetBitmaps(".\idIcons\idZA60.bmp", ".\idIcons\idZA60.bmp")

        ' This button is not numbered like the others. Its label and command point to the next
        ' toolbar in the series.
        aTBI = aTB.AddToolbarButton(aTB.Count + 1, "展示建立物件名稱圖層工具列三", "展示建立物件名稱圖層工具列三", "idZCNext3" & Chr(13))
        aTBI.SetBitmaps(".\idIcons\idZNext.bmp", ".\idIcons\idZNext.bmp")

        ' The separator is the last item, so nothing follows it on the toolbar.
        aTBI = aTB.AddSeparator(aTB.Count + 1)

        ' Each toolbar keeps left at 120 while top steps by 30, from 150 to 180 to 210. This
        ' stacks the three toolbars in one column. The toolbar here and the one in the next lookup
        ' are not created in this procedure, so they must already exist in the menu group.
        aTB = aCar.Item("計算圖面")
        aTB.Visible = True
        aTB.left = 120
        aTB.top = 150
        aTB = aCar.Item("建立物件名稱圖層一")
        aTB.Visible = True
        aTB.left = 120
        aTB.top = 180
        ' aTB was reassigned by the earlier lookups, so the new toolbar is fetched again by the
        ' name it was created with before it is shown.
        aTB = aCar.Item("建立物件名稱圖層二")
        aTB.Visible = True
        aTB.left = 120
        aTB.top = 210
    End Sub
End Module
