' Builds one AutoCAD toolbar through the COM interop API and then shows and positions it together
' with another toolbar that is looked up by name. The toolbar is created in the first menu group
' and filled in call order: thirty numbered command buttons in groups separated by separators, a
' button that runs idZANext2, and three more command buttons, each followed by a separator. Each
' button gets a macro and bitmap, so clicking it types a command into AutoCAD. Errors are
' suppressed throughout, so the routine always runs to its end even if individual steps fail.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainCount

    Private Sub idToolBarZoneA()

        On Error Resume Next

        Dim oToolbars As AcadToolbars, otoolbar As AcadToolbar
        Dim oToolbarItem As AcadToolbarItem

        ' Only the menu group at index 0 is used, so the new toolbar belongs to whichever group
        ' comes first in MenuGroups.
        oToolbars = CType(ThisDrawing.Application.MenuGroups.Item(0), AcadMenuGroup).Toolbars

        ' Every later button and separator depends on this reference, so all of them are added to
        ' this toolbar.
        otoolbar = oToolbars.Add("建立面域名稱圖層一")
        ' Count + 1 is read again on each call, so each new item goes after the items already
        ' added and the toolbar matches the order of these calls. The trailing vbCr acts as Enter,
        ' so the idZA01 command runs as soon as the button is clicked.
        oToolbarItem = otoolbar.AddToolbarButton(otoolbar.Count + 1, "建立面域名稱圖層 01", "建立面域名稱圖層 01", "idZA01" & vbCr)
        ' The same file is passed for the small and the large bitmap. The paths are relative
        ' (.\idIcons\), so the icons only load if that folder resolves from the current location,
        ' and a missing file is skipped silently.
        oToolbarItem.SetBitmaps(".\idIcons\idZA01.bmp", ".\idIcons\idZA01.bmp")
        oToolbarItem = otoolbar.AddToolbarButton(otoolbar.Count + 1, "建立面域名稱圖層 02", "建立面域名稱圖層 02", "idZA02" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA02.bmp", ".\idIcons\idZA02.bmp")
        oToolbarItem = otoolbar.AddToolbarButton(otoolbar.Count + 1, "建立面域名稱圖層 03", "建立面域名稱圖層 03", "idZA03" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA03.bmp", ".\idIcons\idZA03.bmp")
        oToolbarItem = otoolbar.AddToolbarButton(otoolbar.Count + 1, "建立面域名稱圖層 04", "建立面域名稱圖層 04", "idZA04" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA04.bmp", ".\idIcons\idZA04.bmp")
        oToolbarItem = otoolbar.AddToolbarButton(otoolbar.Count + 1, "建立面域名稱圖層 05", "建立面域名稱圖層 05", "idZA05" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA05.bmp", ".\idIcons\idZA05.bmp")
        oToolbarItem = otoolbar.AddToolbarButton(otoolbar.Count + 1, "建立面域名稱圖層 06", "建立面域名稱圖層 06", "idZA06" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA06.bmp", ".\idIcons\idZA06.bmp")
        ' Separators come after buttons 06, 11, 16, 21 and 26, giving groups of 6, 5, 5, 5 and 5
        ' numbered buttons.
        oToolbarItem = otoolbar.AddSeparator(otoolbar.Count + 1)
        oToolbarItem = otoolbar.AddToolbarButton(otoolbar.Count + 1, "建立面域名稱圖層 07", "建立面域名稱圖層 07", "idZA07" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA07.bmp", ".\idIcons\idZA07.bmp")
        oToolbarItem = otoolbar.AddToolbarButton(otoolbar.Count + 1, "建立面域名稱圖層 08", "建立面域名稱圖層 08", "idZA08" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA08.bmp", ".\idIcons\idZA08.bmp")
        oToolbarItem = otoolbar.AddToolbarButton(otoolbar.Count + 1, "建立面域名稱圖層 09", "建立面域名稱圖層 09", "idZA09" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA09.bmp", ".\idIcons\idZA09.bmp")
        oToolbarItem = otoolbar.AddToolbarButton(otoolbar.Count + 1, "建立面域名稱圖層 10", "建立面域名稱圖層 10", "idZA10" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA10.bmp", ".\idIcons\idZA10.bmp")
        oToolbarItem = otoolbar.AddToolbarButton(otoolbar.Count + 1, "建立面域名稱圖層 11", "建立面域名稱圖層 11", "idZA11" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA11.bmp", ".\idIcons\idZA11.bmp")
        oToolbarItem = otoolbar.AddSeparator(otoolbar.Count + 1)
        oToolbarItem = otoolbar.AddToolbarButton(otoolbar.Count + 1, "建立面域名稱圖層 12", "建立面域名稱圖層 12", "idZA12" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA12.bmp", ".\idIcons\idZA12.bmp")
        oToolbarItem = otoolbar.AddToolbarButton(otoolbar.Count + 1, "建立面域名稱圖層 13", "建立面域名稱圖層 13", "idZA13" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA13.bmp", ".\idIcons\idZA13.bmp")
        oToolbarItem = otoolbar.AddToolbarButton(otoolbar.Count + 1, "建立面域名稱圖層 14", "建立面域名稱圖層 14", "idZA14" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA14.bmp", ".\idIcons\idZA14.bmp")
        oToolbarItem = otoolbar.AddToolbarButton(otoolbar.Count + 1, "建立面域名稱圖層 15", "建立面域名稱圖層 15", "idZA15" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA15.bmp", ".\idIcons\idZA15.bmp")
        oToolbarItem = otoolbar.AddToolbarButton(otoolbar.Count + 1, "建立面域名稱圖層 16", "建立面域名稱圖層 16", "idZA16" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA16.bmp", ".\idIcons\idZA16.bmp")
        oToolbarItem = otoolbar.AddSeparator(otoolbar.Count + 1)
        oToolbarItem = otoolbar.AddToolbarButton(otoolbar.Count + 1, "建立面域名稱圖層 17", "建立面域名稱圖層 17", "idZA17" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA17.bmp", ".\idIcons\idZA17.bmp")
        oToolbarItem = otoolbar.AddToolbarButton(otoolbar.Count + 1, "建立面域名稱圖層 18", "建立面域名稱圖層 18", "idZA18" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA18.bmp", ".\idIcons\idZA18.bmp")
        oToolbarItem = otoolbar.AddToolbarButton(otoolbar.Count + 1, "建立面域名稱圖層 19", "建立面域名稱圖層 19", "idZA19" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA19.bmp", ".\idIcons\idZA19.bmp")
        oToolbarItem = otoolbar.AddToolbarButton(otoolbar.Count + 1, "建立面域名稱圖層 20", "建立面域名稱圖層 20", "idZA20" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA20.bmp", ".\idIcons\idZA20.bmp")
        oToolbarItem = otoolbar.AddToolbarButton(otoolbar.Count + 1, "建立面域名稱圖層 21", "建立面域名稱圖層 21", "idZA21" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA21.bmp", ".\idIcons\idZA21.bmp")
        oToolbarItem = otoolbar.AddSeparator(otoolbar.Count + 1)
        oToolbarItem = otoolbar.AddToolbarButton(otoolbar.Count + 1, "建立面域名稱圖層 22", "建立面域名稱圖層 22", "idZA22" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA22.bmp", ".\idIcons\idZA22.bmp")
        oToolbarItem = otoolbar.AddToolbarButton(otoolbar.Count + 1, "建立面域名稱圖層 23", "建立面域名稱圖層 23", "idZA23" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA23.bmp", ".\idIcons\idZA23.bmp")
        oToolbarItem = otoolbar.AddToolbarButton(otoolbar.Count + 1, "建立面域名稱圖層 24", "建立面域名稱圖層 24", "idZA24" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA24.bmp", ".\idIcons\idZA24.bmp")
        oToolbarItem = otoolbar.AddToolbarButton(otoolbar.Count + 1, "建立面域名稱圖層 25", "建立面域名稱圖層 25", "idZA25" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA25.bmp", ".\idIcons\idZA25.bmp")
        oToolbarItem = otoolbar.AddToolbarButton(otoolbar.Count + 1, "建立面域名稱圖層 26", "建立面域名稱圖層 26", "idZA26" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA26.bmp", ".\idIcons\idZA26.bmp")
        oToolbarItem = otoolbar.AddSeparator(otoolbar.Count + 1)
        oToolbarItem = otoolbar.AddToolbarButton(otoolbar.Count + 1, "建立面域名稱圖層 27", "建立面域名稱圖層 27", "idZA27" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA27.bmp", ".\idIcons\idZA27.bmp")
        oToolbarItem = otoolbar.AddToolbarButton(otoolbar.Count + 1, "建立面域名稱圖層 28", "建立面域名稱圖層 28", "idZA28" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA28.bmp", ".\idIcons\idZA28.bmp")
        oToolbarItem = otoolbar.AddToolbarButton(otoolbar.Count + 1, "建立面域名稱圖層 29", "建立面域名稱圖層 29", "idZA29" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA29.bmp", ".\idIcons\idZA29.bmp")
        oToolbarItem = otoolbar.AddToolbarButton(otoolbar.Count + 1, "建立面域名稱圖層 30", "建立面域名稱圖層 30", "idZA30" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA30.bmp", ".\idIcons\idZA30.bmp")
        ' This button stays in the last numbered group and runs idZANext2. Its bitmap,
        ' idZNext.bmp, follows a different naming pattern from the numbered buttons.
        oToolbarItem = otoolbar.AddToolbarButton(otoolbar.Count + 1, "展示建立面域名稱圖層工具列二", "展示建立面域名稱圖層工具列二", "idZANext2" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZNext.bmp", ".\idIcons\idZNext.bmp")
        oToolbarItem = otoolbar.AddSeparator(otoolbar.Count + 1)
        ' Three more command buttons follow, each followed by its own separator, so the toolbar
        ' ends with a separator.
        oToolbarItem = otoolbar.AddToolbarButton(otoolbar.Count + 1, "編輯【區域名稱】選單", "編輯【區域名稱】選單", "idRegionEditName" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idField.bmp", ".\idIcons\idField.bmp")
        oToolbarItem = otoolbar.AddSeparator(otoolbar.Count + 1)
        oToolbarItem = otoolbar.AddToolbarButton(otoolbar.Count + 1, "編輯【區域名稱圖層】", "編輯【區域名稱圖層】", "idRegionLayerRename" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idCountRename.bmp", ".\idIcons\idCountRename.bmp")
        oToolbarItem = otoolbar.AddSeparator(otoolbar.Count + 1)
        oToolbarItem = otoolbar.AddToolbarButton(otoolbar.Count + 1, "標示【面域】的【區域編號、面積與周長】", "標示【面域】的【區域編號、面積與周長】", "idCountRegionName" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idCountData.bmp", ".\idIcons\idCountData.bmp")
        oToolbarItem = otoolbar.AddSeparator(otoolbar.Count + 1)

        ' This finds an existing toolbar by name. If none has this name, the lookup fails
        ' silently, otoolbar still refers to the new toolbar, and the next three lines apply to
        ' the new toolbar instead.
        otoolbar = oToolbars.Item("計算圖面")
        otoolbar.Visible = True
        ' The left and top values are in screen units. Both toolbars use left 120, so they line up
        ' vertically.
        otoolbar.left = 120
        otoolbar.top = 150

        otoolbar = oToolbars.Item("建立面域名稱圖層一")
        otoolbar.Visible = True
        otoolbar.left = 120
        otoolbar.top = 180

    End Sub

End Module
