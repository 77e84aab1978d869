' Builds a new toolbar in the first loaded AutoCAD menu group through the COM interop API and
' fills it with buttons that run commands by typing their names at the command line. It then shows
' both the new toolbar and an existing one and places them one above the other. The single routine
' appends items strictly in order, so each button's position depends on how many items were added
' before it. Button icons come from bitmap files in a relative idIcons folder.
Imports Autodesk.AutoCAD.Interop

Partial Module idMainCount

    Private Sub idToolBarObjectA()

        ' Errors are ignored for the rest of the routine: a statement that raises one is skipped
        ' and the next line still runs. A failed step, such as adding a toolbar name that already
        ' exists, therefore gives no message.
        On Error Resume Next
        Dim MyToolbars As AcadToolbars
        Dim MyToolbar As AcadToolbar
        Dim MyToolbarItem As AcadToolbarItem
        ' Item(0) is the first menu group AutoCAD has loaded, so the toolbar is created there. The
        ' lookups of existing toolbars at the end search this same collection.
        MyToolbars = ThisDrawing.Application.MenuGroups.Item(0).Toolbars
        '增加工具欄
        MyToolbar = MyToolbars.Add("建立物件名稱圖層一")
        ' The macro is the command name followed by vbCr, which acts as pressing Enter so the
        ' command runs as soon as the button is clicked. The position argument is one more than
        ' the current item count, so each new item goes after the ones already added. For example,
        ' the first button is added when Count is 0 and the second when Count is 1.
        MyToolbarItem = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "建立物件名稱圖層 01", "建立物件名稱圖層 01", "idZC01" & vbCr)
        ' The same file is passed for the small and the large bitmap, so one image serves both
        ' toolbar button sizes.
        MyToolbarItem.SetBitmaps(".\idIcons\idZA01.bmp", ".\idIcons\idZA01.bmp")
        MyToolbarItem = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "建立物件名稱圖層 02", "建立物件名稱圖層 02", "idZC02" & vbCr)
        MyToolbarItem.SetBitmaps(".\idIcons\idZA02.bmp", ".\idIcons\idZA02.bmp")
        MyToolbarItem = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "建立物件名稱圖層 03", "建立物件名稱圖層 03", "idZC03" & vbCr)
        MyToolbarItem.SetBitmaps(".\idIcons\idZA03.bmp", ".\idIcons\idZA03.bmp")
        MyToolbarItem = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "建立物件名稱圖層 04", "建立物件名稱圖層 04", "idZC04" & vbCr)
        MyToolbarItem.SetBitmaps(".\idIcons\idZA04.bmp", ".\idIcons\idZA04.bmp")
        MyToolbarItem = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "建立物件名稱圖層 05", "建立物件名稱圖層 05", "idZC05" & vbCr)
        MyToolbarItem.SetBitmaps(".\idIcons\idZA05.bmp", ".\idIcons\idZA05.bmp")
        MyToolbarItem = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "建立物件名稱圖層 06", "建立物件名稱圖層 06", "idZC06" & vbCr)
        MyToolbarItem.SetBitmaps(".\idIcons\idZA06.bmp", ".\idIcons\idZA06.bmp")
        ' Separators are items too and raise Count. After the six buttons above, Count is 6, so
        ' this separator gets position 7 and button 07 then gets position 8.
        MyToolbarItem = MyToolbar.AddSeparator(MyToolbar.Count + 1)
        MyToolbarItem = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "建立物件名稱圖層 07", "建立物件名稱圖層 07", "idZC07" & vbCr)
        MyToolbarItem.SetBitmaps(".\idIcons\idZA07.bmp", ".\idIcons\idZA07.bmp")
        MyToolbarItem = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "建立物件名稱圖層 08", "建立物件名稱圖層 08", "idZC08" & vbCr)
        MyToolbarItem.SetBitmaps(".\idIcons\idZA08.bmp", ".\idIcons\idZA08.bmp")
        MyToolbarItem = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "建立物件名稱圖層 09", "建立物件名稱圖層 09", "idZC09" & vbCr)
        MyToolbarItem.SetBitmaps(".\idIcons\idZA09.bmp", ".\idIcons\idZA09.bmp")
        MyToolbarItem = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "建立物件名稱圖層 10", "建立物件名稱圖層 10", "idZC10" & vbCr)
        MyToolbarItem.SetBitmaps(".\idIcons\idZA10.bmp", ".\idIcons\idZA10.bmp")
        MyToolbarItem = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "建立物件名稱圖層 11", "建立物件名稱圖層 11", "idZC11" & vbCr)
        MyToolbarItem.SetBitmaps(".\idIcons\idZA11.bmp", ".\idIcons\idZA11.bmp")
        MyToolbarItem = MyToolbar.AddSeparator(MyToolbar.Count + 1)
        MyToolbarItem = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "建立物件名稱圖層 12", "建立物件名稱圖層 12", "idZC12" & vbCr)
        MyToolbarItem.SetBitmaps(".\idIcons\idZA12.bmp", ".\idIcons\idZA12.bmp")
        MyToolbarItem = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "建立物件名稱圖層 13", "建立物件名稱圖層 13", "idZC13" & vbCr)
        MyToolbarItem.SetBitmaps(".\idIcons\idZA13.bmp", ".\idIcons\idZA13.bmp")
        MyToolbarItem = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "建立物件名稱圖層 14", "建立物件名稱圖層 14", "idZC14" & vbCr)
        MyToolbarItem.SetBitmaps(".\idIcons\idZA14.bmp", ".\idIcons\idZA14.bmp")
        MyToolbarItem = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "建立物件名稱圖層 15", "建立物件名稱圖層 15", "idZC15" & vbCr)
        MyToolbarItem.SetBitmaps(".\idIcons\idZA15.bmp", ".\idIcons\idZA15.bmp")
        MyToolbarItem = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "建立物件名稱圖層 16", "建立物件名稱圖層 16", "idZC16" & vbCr)
        MyToolbarItem.SetBitmaps(".\idIcons\idZA16.bmp", ".\idIcons\idZA16.bmp")
        MyToolbarItem = MyToolbar.AddSeparator(MyToolbar.Count + 1)
        MyToolbarItem = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "建立物件名稱圖層 17", "建立物件名稱圖層 17", "idZC17" & vbCr)
        MyToolbarItem.SetBitmaps(".\idIcons\idZA17.bmp", ".\idIcons\idZA17.bmp")
        MyToolbarItem = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "建立物件名稱圖層 18", "建立物件名稱圖層 18", "idZC18" & vbCr)
        MyToolbarItem.SetBitmaps(".\idIcons\idZA18.bmp", ".\idIcons\idZA18.bmp")
        MyToolbarItem = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "建立物件名稱圖層 19", "建立物件名稱圖層 19", "idZC19" & vbCr)
        MyToolbarItem.SetBitmaps(".\idIcons\idZA19.bmp", ".\idIcons\idZA19.bmp")
        MyToolbarItem = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "建立物件名稱圖層 20", "建立物件名稱圖層 20", "idZC20" & vbCr)
        MyToolbarItem.SetBitmaps(".\idIcons\idZA20.bmp", ".\idIcons\idZA20.bmp")
        MyToolbarItem = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "建立物件名稱圖層 21", "建立物件名稱圖層 21", "idZC21" & vbCr)
        MyToolbarItem.SetBitmaps(".\idIcons\idZA21.bmp", ".\idIcons\idZA21.bmp")
        MyToolbarItem = MyToolbar.AddSeparator(MyToolbar.Count + 1)
        MyToolbarItem = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "建立物件名稱圖層 22", "建立物件名稱圖層 22", "idZC22" & vbCr)
        MyToolbarItem.SetBitmaps(".\idIcons\idZA22.bmp", ".\idIcons\idZA22.bmp")
        MyToolbarItem = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "建立物件名稱圖層 23", "建立物件名稱圖層 23", "idZC23" & vbCr)
        MyToolbarItem.SetBitmaps(".\idIcons\idZA23.bmp", ".\idIcons\idZA23.bmp")
        MyToolbarItem = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "建立物件名稱圖層 24", "建立物件名稱圖層 24", "idZC24" & vbCr)
        MyToolbarItem.SetBitmaps(".\idIcons\idZA24.bmp", ".\idIcons\idZA24.bmp")
        MyToolbarItem = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "建立物件名稱圖層 25", "建立物件名稱圖層 25", "idZC25" & vbCr)
        MyToolbarItem.SetBitmaps(".\idIcons\idZA25.bmp", ".\idIcons\idZA25.bmp")
        MyToolbarItem = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "建立物件名稱圖層 26", "建立物件名稱圖層 26", "idZC26" & vbCr)
        MyToolbarItem.SetBitmaps(".\idIcons\idZA26.bmp", ".\idIcons\idZA26.bmp")
        MyToolbarItem = MyToolbar.AddSeparator(MyToolbar.Count + 1)
        MyToolbarItem = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "建立物件名稱圖層 27", "建立物件名稱圖層 27", "idZC27" & vbCr)
        MyToolbarItem.SetBitmaps(".\idIcons\idZA27.bmp", ".\idIcons\idZA27.bmp")
        MyToolbarItem = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "建立物件名稱圖層 28", "建立物件名稱圖層 28", "idZC28" & vbCr)
        MyToolbarItem.SetBitmaps(".\idIcons\idZA28.bmp", ".\idIcons\idZA28.bmp")
        MyToolbarItem = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "建立物件名稱圖層 29", "建立物件名稱圖層 29", "idZC29" & vbCr)
        MyToolbarItem.SetBitmaps(".\idIcons\idZA29.bmp", ".\idIcons\idZA29.bmp")
        MyToolbarItem = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "建立物件名稱圖層 30", "建立物件名稱圖層 30", "idZC30" & vbCr)
        MyToolbarItem.SetBitmaps(".\idIcons\idZA30.bmp", ".\idIcons\idZA30.bmp")
        ' This button sits in the same group as buttons 27 to 30, before the separator. It sends
        ' idZCNext2 instead of a numbered idZC command.
        MyToolbarItem = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "展示建立物件名稱圖層工具列二", "展示建立物件名稱圖層工具列二", "idZCNext2" & vbCr)
        MyToolbarItem.SetBitmaps(".\idIcons\idZNext.bmp", ".\idIcons\idZNext.bmp")
        MyToolbarItem = MyToolbar.AddSeparator(MyToolbar.Count + 1)

        ' The next four buttons send named commands instead of numbered ones. This one is kept in
        ' a group of its own between two separators.
        MyToolbarItem = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "編輯【區域名稱】選單", "編輯【區域名稱】選單", "idRegionEditName" & vbCr)
        MyToolbarItem.SetBitmaps(".\idIcons\idField.bmp", ".\idIcons\idField.bmp")

        MyToolbarItem = MyToolbar.AddSeparator(MyToolbar.Count + 1)
        ' These two buttons share one group. Only this one reuses the idField icon from the button
        ' above.
        MyToolbarItem = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "編輯【物件名稱】選單", "編輯【物件名稱】選單", "idObjectEditName" & vbCr)
        MyToolbarItem.SetBitmaps(".\idIcons\idField.bmp", ".\idIcons\idField.bmp")

        MyToolbarItem = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "編輯【物件名稱圖層】", "編輯【物件名稱圖層】", "idObjectLayerRename" & vbCr)
        MyToolbarItem.SetBitmaps(".\idIcons\idCountRename.bmp", ".\idIcons\idCountRename.bmp")

        MyToolbarItem = MyToolbar.AddSeparator(MyToolbar.Count + 1)
        ' A single button between separators, which ends the toolbar with a trailing separator.
        MyToolbarItem = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "標示【圖層名稱】", "標示【圖層名稱】", "idCountLayerName" & vbCr)
        MyToolbarItem.SetBitmaps(".\idIcons\idCountData.bmp", ".\idIcons\idCountData.bmp")

        MyToolbarItem = MyToolbar.AddSeparator(MyToolbar.Count + 1)

        '設置當前工具欄
        MyToolbar = MyToolbars.Item("計算圖面")
        ' An existing toolbar is fetched by name from the same menu group, shown and placed. A
        ' toolbar with exactly this name must already exist there.
        MyToolbar.Visible = True
        MyToolbar.Left = 120
        ' Both toolbars use Left 120, and their Top values are 150 and 180. The 30 unit gap puts
        ' the new toolbar directly below this one.
        MyToolbar.Top = 150

        '設置當前工具欄
        MyToolbar = MyToolbars.Item("建立物件名稱圖層一")
        ' The new toolbar is looked up again by the name it was given in Add, so this name must
        ' match that string exactly.
        MyToolbar.Visible = True
        MyToolbar.Left = 120
        ' Top 180 places it one row (30 units) under the toolbar positioned above, with the same
        ' left edge.
        MyToolbar.Top = 180

    End Sub

End Module
