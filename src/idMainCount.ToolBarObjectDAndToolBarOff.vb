Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.GraphicsInterface
Imports Autodesk.AutoCAD.Windows
Imports System
Imports ACAD = Autodesk.AutoCAD.ApplicationServices.Application

Partial Module idMainCount

    '建立物件名稱圖層四工具列，並顯示計算圖面及建立物件名稱圖層工具列
    Private Sub idToolBarObjectD()
        ' With errors resumed, any failing call is skipped silently. A failed Item lookup leaves
        ' oToolBar pointing at the previous toolbar, so the lines after it act on that one.
        On Error Resume Next
        Dim oToolBars As Autodesk.AutoCAD.Interop.AcadToolbars
        Dim oToolBar As Autodesk.AutoCAD.Interop.AcadToolbar
        ' oToolBarItem only ever holds the most recent button or separator, because each add
        ' overwrites it; the SetBitmaps call after each add therefore styles the button just
        ' created.
        Dim oToolBarItem As Autodesk.AutoCAD.Interop.AcadToolbarItem
        ' All toolbars here are created in, and looked up by name from, the first loaded menu
        ' group only.
        oToolBars = ThisDrawing.Application.MenuGroups.Item(0).Toolbars

        '建立物件名稱圖層四
        oToolBar = oToolBars.Add("建立物件名稱圖層四")

        ' Count + 1 is read again after every add, so each button or separator is appended at the
        ' end and order follows call order. The trailing vbCr ends the macro as if Enter were
        ' pressed. Command idZCn pairs with icon idZAn, and the same file serves as both small and
        ' large bitmap.
        oToolBarItem = oToolBar.AddToolbarButton(oToolBar.Count + 1, "建立物件名稱圖層 91", "建立物件名稱圖層 91", "idZC91" & vbCr)
        ' Command and icon names carry the same number, so button 91 runs idZC91 and shows
        ' idZA91.bmp. The icon path is relative, and this code does not fix which folder it is
        ' resolved against.
        oToolBarItem.SetBitmaps(".\idIcons\idZA91.bmp", ".\idIcons\idZA91.bmp")
        oToolBarItem = oToolBar.AddToolbarButton(oToolBar.Count + 1, "建立物件名稱圖層 92", "建立物件名稱圖層 92", "idZC92" & vbCr)
        oToolBarItem.SetBitmaps(".\idIcons\idZA92.bmp", ".\idIcons\idZA92.bmp")
        oToolBarItem = oToolBar.AddToolbarButton(oToolBar.Count + 1, "建立物件名稱圖層 93", "建立物件名稱圖層 93", "idZC93" & vbCr)
        oToolBarItem.SetBitmaps(".\idIcons\idZA93.bmp", ".\idIcons\idZA93.bmp")
        oToolBarItem = oToolBar.AddToolbarButton(oToolBar.Count + 1, "建立物件名稱圖層 94", "建立物件名稱圖層 94", "idZC94" & vbCr)
        oToolBarItem.SetBitmaps(".\idIcons\idZA94.bmp", ".\idIcons\idZA94.bmp")
        oToolBarItem = oToolBar.AddToolbarButton(oToolBar.Count + 1, "建立物件名稱圖層 95", "建立物件名稱圖層 95", "idZC95" & vbCr)
        oToolBarItem.SetBitmaps(".\idIcons\idZA95.bmp", ".\idIcons\idZA95.bmp")
        oToolBarItem = oToolBar.AddToolbarButton(oToolBar.Count + 1, "建立物件名稱圖層 96", "建立物件名稱圖層 96", "idZC96" & vbCr)
        ' A failed add leaves oToolBarItem on the button before it, so the next SetBitmaps would
        ' give that earlier button this icon.
        oToolBarItem.SetBitmaps(".\idIcons\idZA96.bmp", ".\idIcons\idZA96.bmp")
        ' Separators split the buttons into groups: 91 to 96, then five each from 97 to 116, then
        ' 117 to 120 with the end button.
        oToolBarItem = oToolBar.AddSeparator(oToolBar.Count + 1)

        ' Tracing Count + 1: the toolbar starts empty, so button 91 is asked for at 1 and button
        ' 96 at 6. The separator goes at 7, and this button 97 at 8.
        oToolBarItem = oToolBar.AddToolbarButton(oToolBar.Count + 1, "建立物件名稱圖層 97", "建立物件名稱圖層 97", "idZC97" & vbCr)
        oToolBarItem.SetBitmaps(".\idIcons\idZA97.bmp", ".\idIcons\idZA97.bmp")
        oToolBarItem = oToolBar.AddToolbarButton(oToolBar.Count + 1, "建立物件名稱圖層 98", "建立物件名稱圖層 98", "idZC98" & vbCr)
        oToolBarItem.SetBitmaps(".\idIcons\idZA98.bmp", ".\idIcons\idZA98.bmp")
        oToolBarItem = oToolBar.AddToolbarButton(oToolBar.Count + 1, "建立物件名稱圖層 99", "建立物件名稱圖層 99", "idZC99" & vbCr)
        oToolBarItem.SetBitmaps(".\idIcons\idZA99.bmp", ".\idIcons\idZA99.bmp")
        oToolBarItem = oToolBar.AddToolbarButton(oToolBar.Count + 1, "建立物件名稱圖層 100", "建立物件名稱圖層 100", "idZC100" & vbCr)
        oToolBarItem.SetBitmaps(".\idIcons\idZA100.bmp", ".\idIcons\idZA100.bmp")
        oToolBarItem = oToolBar.AddToolbarButton(oToolBar.Count + 1, "建立物件名稱圖層 101", "建立物件名稱圖層 101", "idZC101" & vbCr)
        oToolBarItem.SetBitmaps(".\idIcons\idZA101.bmp", ".\idIcons\idZA101.bmp")
        ' Each block of five buttons plus its separator adds six items, so this separator is item
        ' 13.
        oToolBarItem = oToolBar.AddSeparator(oToolBar.Count + 1)

        ' Button 102 is asked for at 14; the three middle blocks repeat the same
        ' five-plus-separator pattern.
        oToolBarItem = oToolBar.AddToolbarButton(oToolBar.Count + 1, "建立物件名稱圖層 102", "建立物件名稱圖層 102", "idZC102" & vbCr)
        oToolBarItem.SetBitmaps(".\idIcons\idZA102.bmp", ".\idIcons\idZA102.bmp")
        oToolBarItem = oToolBar.AddToolbarButton(oToolBar.Count + 1, "建立物件名稱圖層 103", "建立物件名稱圖層 103", "idZC103" & vbCr)
        oToolBarItem.SetBitmaps(".\idIcons\idZA103.bmp", ".\idIcons\idZA103.bmp")
        oToolBarItem = oToolBar.AddToolbarButton(oToolBar.Count + 1, "建立物件名稱圖層 104", "建立物件名稱圖層 104", "idZC104" & vbCr)
        oToolBarItem.SetBitmaps(".\idIcons\idZA104.bmp", ".\idIcons\idZA104.bmp")
        oToolBarItem = oToolBar.AddToolbarButton(oToolBar.Count + 1, "建立物件名稱圖層 105", "建立物件名稱圖層 105", "idZC105" & vbCr)
        oToolBarItem.SetBitmaps(".\idIcons\idZA105.bmp", ".\idIcons\idZA105.bmp")
        oToolBarItem = oToolBar.AddToolbarButton(oToolBar.Count + 1, "建立物件名稱圖層 106", "建立物件名稱圖層 106", "idZC106" & vbCr)
        oToolBarItem.SetBitmaps(".\idIcons\idZA106.bmp", ".\idIcons\idZA106.bmp")
        ' Item 19.
        oToolBarItem = oToolBar.AddSeparator(oToolBar.Count + 1)

        oToolBarItem = oToolBar.AddToolbarButton(oToolBar.Count + 1, "建立物件名稱圖層 107", "建立物件名稱圖層 107", "idZC107" & vbCr)
        oToolBarItem.SetBitmaps(".\idIcons\idZA107.bmp", ".\idIcons\idZA107.bmp")
        oToolBarItem = oToolBar.AddToolbarButton(oToolBar.Count + 1, "建立物件名稱圖層 108", "建立物件名稱圖層 108", "idZC108" & vbCr)
        oToolBarItem.SetBitmaps(".\idIcons\idZA108.bmp", ".\idIcons\idZA108.bmp")
        oToolBarItem = oToolBar.AddToolbarButton(oToolBar.Count + 1, "建立物件名稱圖層 109", "建立物件名稱圖層 109", "idZC109" & vbCr)
        oToolBarItem.SetBitmaps(".\idIcons\idZA109.bmp", ".\idIcons\idZA109.bmp")
        oToolBarItem = oToolBar.AddToolbarButton(oToolBar.Count + 1, "建立物件名稱圖層 110", "建立物件名稱圖層 110", "idZC110" & vbCr)
        oToolBarItem.SetBitmaps(".\idIcons\idZA110.bmp", ".\idIcons\idZA110.bmp")
        oToolBarItem = oToolBar.AddToolbarButton(oToolBar.Count + 1, "建立物件名稱圖層 111", "建立物件名稱圖層 111", "idZC111" & vbCr)
        oToolBarItem.SetBitmaps(".\idIcons\idZA111.bmp", ".\idIcons\idZA111.bmp")
        ' Item 25.
        oToolBarItem = oToolBar.AddSeparator(oToolBar.Count + 1)

        oToolBarItem = oToolBar.AddToolbarButton(oToolBar.Count + 1, "建立物件名稱圖層 112", "建立物件名稱圖層 112", "idZC112" & vbCr)
        oToolBarItem.SetBitmaps(".\idIcons\idZA112.bmp", ".\idIcons\idZA112.bmp")
        oToolBarItem = oToolBar.AddToolbarButton(oToolBar.Count + 1, "建立物件名稱圖層 113", "建立物件名稱圖層 113", "idZC113" & vbCr)
        oToolBarItem.SetBitmaps(".\idIcons\idZA113.bmp", ".\idIcons\idZA113.bmp")
        oToolBarItem = oToolBar.AddToolbarButton(oToolBar.Count + 1, "建立物件名稱圖層 114", "建立物件名稱圖層 114", "idZC114" & vbCr)
        oToolBarItem.SetBitmaps(".\idIcons\idZA114.bmp", ".\idIcons\idZA114.bmp")
        oToolBarItem = oToolBar.AddToolbarButton(oToolBar.Count + 1, "建立物件名稱圖層 115", "建立物件名稱圖層 115", "idZC115" & vbCr)
        oToolBarItem.SetBitmaps(".\idIcons\idZA115.bmp", ".\idIcons\idZA115.bmp")
        oToolBarItem = oToolBar.AddToolbarButton(oToolBar.Count + 1, "建立物件名稱圖層 116", "建立物件名稱圖層 116", "idZC116" & vbCr)
        oToolBarItem.SetBitmaps(".\idIcons\idZA116.bmp", ".\idIcons\idZA116.bmp")
        ' Item 31. Only four numbered buttons, 117 to 120, follow it.
        oToolBarItem = oToolBar.AddSeparator(oToolBar.Count + 1)

        ' Button 117 is asked for at 32, and button 120 ends up as item 35.
        oToolBarItem = oToolBar.AddToolbarButton(oToolBar.Count + 1, "建立物件名稱圖層 117", "建立物件名稱圖層 117", "idZC117" & vbCr)
        oToolBarItem.SetBitmaps(".\idIcons\idZA117.bmp", ".\idIcons\idZA117.bmp")
        oToolBarItem = oToolBar.AddToolbarButton(oToolBar.Count + 1, "建立物件名稱圖層 118", "建立物件名稱圖層 118", "idZC118" & vbCr)
        oToolBarItem.SetBitmaps(".\idIcons\idZA118.bmp", ".\idIcons\idZA118.bmp")
        oToolBarItem = oToolBar.AddToolbarButton(oToolBar.Count + 1, "建立物件名稱圖層 119", "建立物件名稱圖層 119", "idZC119" & vbCr)
        oToolBarItem.SetBitmaps(".\idIcons\idZA119.bmp", ".\idIcons\idZA119.bmp")
        oToolBarItem = oToolBar.AddToolbarButton(oToolBar.Count + 1, "建立物件名稱圖層 120", "建立物件名稱圖層 120", "idZC120" & vbCr)
        oToolBarItem.SetBitmaps(".\idIcons\idZA120.bmp", ".\idIcons\idZA120.bmp")

        '最後一組工具列
        oToolBarItem = oToolBar.AddToolbarButton(oToolBar.Count + 1, "最後一組工具列", "最後一組工具列", "idZEnd" & vbCr)
        ' This button breaks the idZC/idZA numbering and uses idZEnd for both command and icon.
        oToolBarItem.SetBitmaps(".\idIcons\idZEnd.bmp", ".\idIcons\idZEnd.bmp")
        ' The trailing separator is item 37. The toolbar ends with 30 numbered buttons, one end
        ' button and six separators.
        oToolBarItem = oToolBar.AddSeparator(oToolBar.Count + 1)

        '計算圖面
        oToolBar = oToolBars.Item("計算圖面")
        ' Every toolbar shown here gets Left 120, and Top steps by 30, from 150 to 270. This
        ' stacks five toolbars in one column, with 計算圖面 at the top and the new toolbar at the
        ' bottom. Positions are reapplied on every call, so a toolbar the user has moved is put
        ' back.
        oToolBar.Visible = True
        oToolBar.Left = 120
        oToolBar.Top = 150

        '建立物件名稱圖層一
        oToolBar = oToolBars.Item("建立物件名稱圖層一")
        ' The object-naming toolbars one to three are found by name in the same first menu group,
        ' so they must already exist there to be shown.
        oToolBar.Visible = True
        oToolBar.Left = 120
        oToolBar.Top = 180

        '建立物件名稱圖層二
        oToolBar = oToolBars.Item("建立物件名稱圖層二")
        ' Top 210, the third slot in the column.
        oToolBar.Visible = True
        oToolBar.Left = 120
        oToolBar.Top = 210

        '建立物件名稱圖層三
        oToolBar = oToolBars.Item("建立物件名稱圖層三")
        ' Top 240, the fourth slot, directly above the toolbar created at the start of this sub.
        oToolBar.Visible = True
        oToolBar.Left = 120
        oToolBar.Top = 240

        '建立物件名稱圖層四
        oToolBar = oToolBars.Item("建立物件名稱圖層四")
        ' The new toolbar is fetched back by name instead of reusing the object from Add. If Add
        ' did not return a new toolbar, this still reaches a toolbar of that name, rather than the
        ' stale one left in oToolBar.
        oToolBar.Visible = True
        oToolBar.Left = 120
        oToolBar.Top = 270

    End Sub

    ''' <summary>
    ''' Hides the four region-naming and four object-naming toolbars, but leaves the
    ''' drawing-calculation toolbar as it is. Position is not touched, so showing them again keeps
    ''' where they were.
    ''' </summary>
    Private Sub idCountToolBarOff()
        ' A toolbar that is missing is skipped. Its failed lookup leaves the previous toolbar in
        ' oToolBar, which is only hidden again.
        On Error Resume Next
        Dim oToolBars As Autodesk.AutoCAD.Interop.AcadToolbars
        Dim oToolBar As Autodesk.AutoCAD.Interop.AcadToolbar
        ' This uses the same first menu group as idToolBarObjectD, so it hides the object-naming
        ' toolbars that sub shows and stacks.
        oToolBars = ThisDrawing.Application.MenuGroups.Item(0).Toolbars

        '建立面域名稱圖層一
        oToolBar = oToolBars.Item("建立面域名稱圖層一")
        ' The four region-naming toolbars are hidden here even though idToolBarObjectD neither
        ' creates nor shows them, so one call clears both families.
        oToolBar.Visible = False

        '建立面域名稱圖層二
        oToolBar = oToolBars.Item("建立面域名稱圖層二")
        oToolBar.Visible = False

        '建立面域名稱圖層三
        oToolBar = oToolBars.Item("建立面域名稱圖層三")
        oToolBar.Visible = False

        '建立面域名稱圖層四
        oToolBar = oToolBars.Item("建立面域名稱圖層四")
        ' Hiding is idempotent: a toolbar that is already hidden is simply set to False again.
        oToolBar.Visible = False

        '建立物件名稱圖層一
        oToolBar = oToolBars.Item("建立物件名稱圖層一")
        ' From here on, these are the toolbars idToolBarObjectD places at Top 180 to 270. After
        ' this runs, 計算圖面 is the only toolbar from that column still visible.
        oToolBar.Visible = False

        '建立物件名稱圖層二
        oToolBar = oToolBars.Item("建立物件名稱圖層二")
        oToolBar.Visible = False

        '建立物件名稱圖層三
        oToolBar = oToolBars.Item("建立物件名稱圖層三")
        oToolBar.Visible = False

        '建立物件名稱圖層四
        oToolBar = oToolBars.Item("建立物件名稱圖層四")
        ' The toolbar built by idToolBarObjectD stays defined with all its items and is only
        ' hidden. Running idToolBarObjectD again still calls Add with the same name before showing
        ' it.
        oToolBar.Visible = False

    End Sub


End Module
