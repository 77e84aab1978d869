' Builds a third AutoCAD toolbar through the COM interop API, then shows it in a column with three
' other toolbars. The procedure appends thirty command buttons numbered 61 to 90, plus a final
' button that sends idZANext4. Separators split the buttons into groups of six, five, five, five,
' five and four. Each button's macro and icon file are named after its number. It then looks up
' four toolbars by name in the same first menu group, makes them visible and places them in one
' column at left 120, each 30 units below the last.
Partial Module idMainCount
    Private Sub idToolBarZoneC()
        ' Any failing call, such as a missing icon file or a toolbar name that is not found, skips
        ' to the next statement. The remaining buttons and toolbars are still processed, and no
        ' error reaches the caller.
        On Error Resume Next
        Dim oToolbars As Autodesk.AutoCAD.Interop.AcadToolbars
        Dim oToolbar As Autodesk.AutoCAD.Interop.AcadToolbar
        Dim oToolbarItem As Autodesk.AutoCAD.Interop.AcadToolbarItem

        ' All toolbars here are added to, and later looked up in, the first loaded menu group
        ' (index 0). The named toolbars below must exist in that same group.
        oToolbars = ThisDrawing.Application.MenuGroups.Item(0).Toolbars
        
        ' Add returns the new, empty toolbar, and every item below is appended to it in order.
        oToolbar = oToolbars.Add("建立面域名稱圖層三")
        ' Passing Count + 1 places each item after everything already added, separators included.
        ' For example, after buttons 61 to 66 Count is 6, so the first separator takes position 7
        ' and button 67 takes 8. The macro is the command name followed by vbCr, which acts as
        ' Enter so the command runs on a single click.
        oToolbarItem = oToolbar.AddToolbarButton((oToolbar.Count + 1), "建立面域名稱圖層 61", "建立面域名稱圖層 61", "idZA61" & vbCr)
        ' The small and large bitmaps use the same file. The path is relative, so it depends on
        ' the working directory at the time of the call.
        oToolbarItem.SetBitmaps(".\idIcons\idZA61.bmp", ".\idIcons\idZA61.bmp")
        oToolbarItem = oToolbar.AddToolbarButton((oToolbar.Count + 1), "建立面域名稱圖層 62", "建立面域名稱圖層 62", "idZA62" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA62.bmp", ".\idIcons\idZA62.bmp")
        oToolbarItem = oToolbar.AddToolbarButton((oToolbar.Count + 1), "建立面域名稱圖層 63", "建立面域名稱圖層 63", "idZA63" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA63.bmp", ".\idIcons\idZA63.bmp")
        oToolbarItem = oToolbar.AddToolbarButton((oToolbar.Count + 1), "建立面域名稱圖層 64", "建立面域名稱圖層 64", "idZA64" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA64.bmp", ".\idIcons\idZA64.bmp")
        oToolbarItem = oToolbar.AddToolbarButton((oToolbar.Count + 1), "建立面域名稱圖層 65", "建立面域名稱圖層 65", "idZA65" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA65.bmp", ".\idIcons\idZA65.bmp")
        oToolbarItem = oToolbar.AddToolbarButton((oToolbar.Count + 1), "建立面域名稱圖層 66", "建立面域名稱圖層 66", "idZA66" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA66.bmp", ".\idIcons\idZA66.bmp")
        ' A separator occupies a position and raises Count, so the next button's index already
        ' accounts for it.
        oToolbarItem = oToolbar.AddSeparator((oToolbar.Count + 1))
        oToolbarItem = oToolbar.AddToolbarButton((oToolbar.Count + 1), "建立面域名稱圖層 67", "建立面域名稱圖層 67", "idZA67" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA67.bmp", ".\idIcons\idZA67.bmp")
        oToolbarItem = oToolbar.AddToolbarButton((oToolbar.Count + 1), "建立面域名稱圖層 68", "建立面域名稱圖層 68", "idZA68" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA68.bmp", ".\idIcons\idZA68.bmp")
        oToolbarItem = oToolbar.AddToolbarButton((oToolbar.Count + 1), "建立面域名稱圖層 69", "建立面域名稱圖層 69", "idZA69" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA69.bmp", ".\idIcons\idZA69.bmp")
        oToolbarItem = oToolbar.AddToolbarButton((oToolbar.Count + 1), "建立面域名稱圖層 70", "建立面域名稱圖層 70", "idZA70" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA70.bmp", ".\idIcons\idZA70.bmp")
        oToolbarItem = oToolbar.AddToolbarButton((oToolbar.Count + 1), "建立面域名稱圖層 71", "建立面域名稱圖層 71", "idZA71" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA71.bmp", ".\idIcons\idZA71.bmp")
        oToolbarItem = oToolbar.AddSeparator((oToolbar.Count + 1))
        oToolbarItem = oToolbar.AddToolbarButton((oToolbar.Count + 1), "建立面域名稱圖層 72", "建立面域名稱圖層 72", "idZA72" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA72.bmp", ".\idIcons\idZA72.bmp")
        oToolbarItem = oToolbar.AddToolbarButton((oToolbar.Count + 1), "建立面域名稱圖層 73", "建立面域名稱圖層 73", "idZA73" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA73.bmp", ".\idIcons\idZA73.bmp")
        oToolbarItem = oToolbar.AddToolbarButton((oToolbar.Count + 1), "建立面域名稱圖層 74", "建立面域名稱圖層 74", "idZA74" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA74.bmp", ".\idIcons\idZA74.bmp")
        oToolbarItem = oToolbar.AddToolbarButton((oToolbar.Count + 1), "建立面域名稱圖層 75", "建立面域名稱圖層 75", "idZA75" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA75.bmp", ".\idIcons\idZA75.bmp")
        oToolbarItem = oToolbar.AddToolbarButton((oToolbar.Count + 1), "建立面域名稱圖層 76", "建立面域名稱圖層 76", "idZA76" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA76.bmp", ".\idIcons\idZA76.bmp")
        oToolbarItem = oToolbar.AddSeparator((oToolbar.Count + 1))
        oToolbarItem = oToolbar.AddToolbarButton((oToolbar.Count + 1), "建立面域名稱圖層 77", "建立面域名稱圖層 77", "idZA77" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA77.bmp", ".\idIcons\idZA77.bmp")
        oToolbarItem = oToolbar.AddToolbarButton((oToolbar.Count + 1), "建立面域名稱圖層 78", "建立面域名稱圖層 78", "idZA78" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA78.bmp", ".\idIcons\idZA78.bmp")
        oToolbarItem = oToolbar.AddToolbarButton((oToolbar.Count + 1), "建立面域名稱圖層 79", "建立面域名稱圖層 79", "idZA79" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA79.bmp", ".\idIcons\idZA79.bmp")
        oToolbarItem = oToolbar.AddToolbarButton((oToolbar.Count + 1), "建立面域名稱圖層 80", "建立面域名稱圖層 80", "idZA80" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA80.bmp", ".\idIcons\idZA80.bmp")
        oToolbarItem = oToolbar.AddToolbarButton((oToolbar.Count + 1), "建立面域名稱圖層 81", "建立面域名稱圖層 81", "idZA81" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA81.bmp", ".\idIcons\idZA81.bmp")
        ' SEPARATOR .. 20181111	
        oToolbarItem = oToolbar.AddSeparator((oToolbar.Count + 1))
        ' From here, each button repeats the same pattern: the position comes from the current
        ' Count and the macro and icon follow the button number.
        oToolbarItem = oToolbar.AddToolbarButton((oToolbar.Count + 1), "建立面域名稱圖層 82", "建立面域名稱圖層 82", "idZA82" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA82.bmp", ".\idIcons\idZA82.bmp")
        oToolbarItem = oToolbar.AddToolbarButton((oToolbar.Count + 1), "建立面域名稱圖層 83", "建立面域名稱圖層 83", "idZA83" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA83.bmp", ".\idIcons\idZA83.bmp")
        oToolbarItem = oToolbar.AddToolbarButton((oToolbar.Count + 1), "建立面域名稱圖層 84", "建立面域名稱圖層 84", "idZA84" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA84.bmp", ".\idIcons\idZA84.bmp")
        oToolbarItem = oToolbar.AddToolbarButton((oToolbar.Count + 1), "建立面域名稱圖層 85", "建立面域名稱圖層 85", "idZA85" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA85.bmp", ".\idIcons\idZA85.bmp")
        oToolbarItem = oToolbar.AddToolbarButton((oToolbar.Count + 1), "建立面域名稱圖層 86", "建立面域名稱圖層 86", "idZA86" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA86.bmp", ".\idIcons\idZA86.bmp")
        ' SEPARATOR .. 20181111	
        oToolbarItem = oToolbar.AddSeparator((oToolbar.Count + 1))
        oToolbarItem = oToolbar.AddToolbarButton((oToolbar.Count + 1), "建立面域名稱圖層 87", "建立面域名稱圖層 87", "idZA87" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA87.bmp", ".\idIcons\idZA87.bmp")
        oToolbarItem = oToolbar.AddToolbarButton((oToolbar.Count + 1), "建立面域名稱圖層 88", "建立面域名稱圖層 88", "idZA88" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA88.bmp", ".\idIcons\idZA88.bmp")
        oToolbarItem = oToolbar.AddToolbarButton((oToolbar.Count + 1), "建立面域名稱圖層 89", "建立面域名稱圖層 89", "idZA89" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA89.bmp", ".\idIcons\idZA89.bmp")
        oToolbarItem = oToolbar.AddToolbarButton((oToolbar.Count + 1), "建立面域名稱圖層 90", "建立面域名稱圖層 90", "idZA90" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZA90.bmp", ".\idIcons\idZA90.bmp")
        ' The last button breaks the numbering pattern: it sends idZANext4 and uses the shared
        ' idZNext.bmp icon.
        oToolbarItem = oToolbar.AddToolbarButton((oToolbar.Count + 1), "展示建立面域名稱圖層工具列四", "展示建立面域名稱圖層工具列四", "idZANext4" & vbCr)
        oToolbarItem.SetBitmaps(".\idIcons\idZNext.bmp", ".\idIcons\idZNext.bmp")
        ' SEPARATOR .. 
        oToolbarItem = oToolbar.AddSeparator((oToolbar.Count + 1))

        ' The oToolbar variable is reused to hold each existing toolbar in turn. These are fetched
        ' by their exact names.
        oToolbar = oToolbars.Item("計算圖面")
        oToolbar.Visible = True
        ' All four toolbars share left 120. Their tops step by 30 (150, 180, 210, 240), so they
        ' stack vertically in this order.
        oToolbar.left = 120
        oToolbar.top = 150
        ' =========================================
        oToolbar = oToolbars.Item("建立面域名稱圖層一")
        oToolbar.Visible = True
        oToolbar.left = 120
        oToolbar.top = 180
        ' =========================================
        oToolbar = oToolbars.Item("建立面域名稱圖層二")
        oToolbar.Visible = True
        oToolbar.left = 120
        oToolbar.top = 210
        ' =========================================
        oToolbar = oToolbars.Item("建立面域名稱圖層三")
        oToolbar.Visible = True
        oToolbar.left = 120
        oToolbar.top = 240
        ' =========================================
    End Sub
End Module
