' Builds one more toolbar of command buttons in the first AutoCAD menu group through the COM
' interop toolbar objects, then shows and stacks it with four other toolbars of the same group.
' The buttons are appended one after another, so their order on screen follows the order of the
' calls. Each button runs a command macro and gets an icon from the idIcons folder. The layout
' step runs after creation, so the new toolbar is positioned in the same pass as the others.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.EditorInput
Imports System.Data.OleDb
Imports Acad = Autodesk.AutoCAD.Interop.AcadDocument

Partial Module idMainCount
    ''' <summary>
    ''' Adds the fourth named toolbar with the idZA91 to idZA120 buttons plus a closing idZEnd
    ''' button, then positions five toolbars in a vertical column.
    ''' </summary>
    Private Sub idToolBarZoneD()
        ' Any failing call is skipped and execution moves to the next line, so a missing icon
        ' file, an existing toolbar name or a missing toolbar does not stop the rest of the setup
        ' and raises no message.
        On Error Resume Next
        Dim _Toolbars As AcadToolbars
        Dim _Toolbar As AcadToolbar
        ' Index 0 takes the first menu group in the application's MenuGroups collection; every
        ' toolbar below is added to or looked up in that group's Toolbars collection.
        _Toolbars = ThisDrawing.Application.MenuGroups.Item(0).Toolbars
        ' The name given here is the one looked up again at the end of the method to place this
        ' toolbar.
        _Toolbar = _Toolbars.Add("建立面域名稱圖層四")
        Dim _ToolbarItem As AcadToolbarItem
        ' Passing Count + 1 as the index appends the button after every item already present,
        ' separators included. The two text arguments fill the button name and help string, and
        ' the trailing vbCr in the macro acts as Enter, so idZA91 runs on click without further
        ' input.
        _ToolbarItem = _Toolbar.AddToolbarButton(_Toolbar.Count + 1, "建立面域名稱圖層 91", "建立面域名稱圖層 91", "idZA91" + vbCr)
        ' The same bitmap path is given for both the small and the large icon, so both button
        ' sizes show one image.
        _ToolbarItem.SetBitmaps(".\idIcons\idZA91.bmp", ".\idIcons\idZA91.bmp")
        _ToolbarItem = _Toolbar.AddToolbarButton(_Toolbar.Count + 1, "建立面域名稱圖層 92", "建立面域名稱圖層 92", "idZA92" + vbCr)
        _ToolbarItem.SetBitmaps(".\idIcons\idZA92.bmp", ".\idIcons\idZA92.bmp")
        _ToolbarItem = _Toolbar.AddToolbarButton(_Toolbar.Count + 1, "建立面域名稱圖層 93", "建立面域名稱圖層 93", "idZA93" + vbCr)
        _ToolbarItem.SetBitmaps(".\idIcons\idZA93.bmp", ".\idIcons\idZA93.bmp")
        _ToolbarItem = _Toolbar.AddToolbarButton(_Toolbar.Count + 1, "建立面域名稱圖層 94", "建立面域名稱圖層 94", "idZA94" + vbCr)
        _ToolbarItem.SetBitmaps(".\idIcons\idZA94.bmp", ".\idIcons\idZA94.bmp")
        _ToolbarItem = _Toolbar.AddToolbarButton(_Toolbar.Count + 1, "建立面域名稱圖層 95", "建立面域名稱圖層 95", "idZA95" + vbCr)
        _ToolbarItem.SetBitmaps(".\idIcons\idZA95.bmp", ".\idIcons\idZA95.bmp")
        _ToolbarItem = _Toolbar.AddToolbarButton(_Toolbar.Count + 1, "建立面域名稱圖層 96", "建立面域名稱圖層 96", "idZA96" + vbCr)
        _ToolbarItem.SetBitmaps(".\idIcons\idZA96.bmp", ".\idIcons\idZA96.bmp")
        ' Separators split the buttons into groups: 91 to 96 make six buttons, and each later
        ' separator closes a group of five, for example 97 to 101.
        _ToolbarItem = _Toolbar.AddSeparator(_Toolbar.Count + 1)
        _ToolbarItem = _Toolbar.AddToolbarButton(_Toolbar.Count + 1, "建立面域名稱圖層 97", "建立面域名稱圖層 97", "idZA97" + vbCr)
        _ToolbarItem.SetBitmaps(".\idIcons\idZA97.bmp", ".\idIcons\idZA97.bmp")
        _ToolbarItem = _Toolbar.AddToolbarButton(_Toolbar.Count + 1, "建立面域名稱圖層 98", "建立面域名稱圖層 98", "idZA98" + vbCr)
        _ToolbarItem.SetBitmaps(".\idIcons\idZA98.bmp", ".\idIcons\idZA98.bmp")
        _ToolbarItem = _Toolbar.AddToolbarButton(_Toolbar.Count + 1, "建立面域名稱圖層 99", "建立面域名稱圖層 99", "idZA99" + vbCr)
        _ToolbarItem.SetBitmaps(".\idIcons\idZA99.bmp", ".\idIcons\idZA99.bmp")
        _ToolbarItem = _Toolbar.AddToolbarButton(_Toolbar.Count + 1, "建立面域名稱圖層 100", "建立面域名稱圖層 100", "idZA100" + vbCr)
        _ToolbarItem.SetBitmaps(".\idIcons\idZA100.bmp", ".\idIcons\idZA100.bmp")
        _ToolbarItem = _Toolbar.AddToolbarButton(_Toolbar.Count + 1, "建立面域名稱圖層 101", "建立面域名稱圖層 101", "idZA101" + vbCr)
        _ToolbarItem.SetBitmaps(".\idIcons\idZA101.bmp", ".\idIcons\idZA101.bmp")
        _ToolbarItem = _Toolbar.AddSeparator(_Toolbar.Count + 1)
        _ToolbarItem = _Toolbar.AddToolbarButton(_Toolbar.Count + 1, "建立面域名稱圖層 102", "建立面域名稱圖層 102", "idZA102" + vbCr)
        _ToolbarItem.SetBitmaps(".\idIcons\idZA102.bmp", ".\idIcons\idZA102.bmp")
        _ToolbarItem = _Toolbar.AddToolbarButton(_Toolbar.Count + 1, "建立面域名稱圖層 103", "建立面域名稱圖層 103", "idZA103" + vbCr)
        _ToolbarItem.SetBitmaps(".\idIcons\idZA103.bmp", ".\idIcons\idZA103.bmp")
        _ToolbarItem = _Toolbar.AddToolbarButton(_Toolbar.Count + 1, "建立面域名稱圖層 104", "建立面域名稱圖層 104", "idZA104" + vbCr)
        _ToolbarItem.SetBitmaps(".\idIcons\idZA104.bmp", ".\idIcons\idZA104.bmp")
        _ToolbarItem = _Toolbar.AddToolbarButton(_Toolbar.Count + 1, "建立面域名稱圖層 105", "建立面域名稱圖層 105", "idZA105" + vbCr)
        _ToolbarItem.SetBitmaps(".\idIcons\idZA105.bmp", ".\idIcons\idZA105.bmp")
        _ToolbarItem = _Toolbar.AddToolbarButton(_Toolbar.Count + 1, "建立面域名稱圖層 106", "建立面域名稱圖層 106", "idZA106" + vbCr)
        _ToolbarItem.SetBitmaps(".\idIcons\idZA106.bmp", ".\idIcons\idZA106.bmp")
        _ToolbarItem = _Toolbar.AddSeparator(_Toolbar.Count + 1)
        _ToolbarItem = _Toolbar.AddToolbarButton(_Toolbar.Count + 1, "建立面域名稱圖層 107", "建立面域名稱圖層 107", "idZA107" + vbCr)
        _ToolbarItem.SetBitmaps(".\idIcons\idZA107.bmp", ".\idIcons\idZA107.bmp")
        _ToolbarItem = _Toolbar.AddToolbarButton(_Toolbar.Count + 1, "建立面域名稱圖層 108", "建立面域名稱圖層 108", "idZA108" + vbCr)
        _ToolbarItem.SetBitmaps(".\idIcons\idZA108.bmp", ".\idIcons\idZA108.bmp")
        _ToolbarItem = _Toolbar.AddToolbarButton(_Toolbar.Count + 1, "建立面域名稱圖層 109", "建立面域名稱圖層 109", "idZA109" + vbCr)
        _ToolbarItem.SetBitmaps(".\idIcons\idZA109.bmp", ".\idIcons\idZA109.bmp")
        _ToolbarItem = _Toolbar.AddToolbarButton(_Toolbar.Count + 1, "建立面域名稱圖層 110", "建立面域名稱圖層 110", "idZA110" + vbCr)
        _ToolbarItem.SetBitmaps(".\idIcons\idZA110.bmp", ".\idIcons\idZA110.bmp")
        _ToolbarItem = _Toolbar.AddToolbarButton(_Toolbar.Count + 1, "建立面域名稱圖層 111", "建立面域名稱圖層 111", "idZA111" + vbCr)
        _ToolbarItem.SetBitmaps(".\idIcons\idZA111.bmp", ".\idIcons\idZA111.bmp")
        _ToolbarItem = _Toolbar.AddSeparator(_Toolbar.Count + 1)
        _ToolbarItem = _Toolbar.AddToolbarButton(_Toolbar.Count + 1, "建立面域名稱圖層 112", "建立面域名稱圖層 112", "idZA112" + vbCr)
        _ToolbarItem.SetBitmaps(".\idIcons\idZA112.bmp", ".\idIcons\idZA112.bmp")
        _ToolbarItem = _Toolbar.AddToolbarButton(_Toolbar.Count + 1, "建立面域名稱圖層 113", "建立面域名稱圖層 113", "idZA113" + vbCr)
        _ToolbarItem.SetBitmaps(".\idIcons\idZA113.bmp", ".\idIcons\idZA113.bmp")
        _ToolbarItem = _Toolbar.AddToolbarButton(_Toolbar.Count + 1, "建立面域名稱圖層 114", "建立面域名稱圖層 114", "idZA114" + vbCr)
        _ToolbarItem.SetBitmaps(".\idIcons\idZA114.bmp", ".\idIcons\idZA114.bmp")
        _ToolbarItem = _Toolbar.AddToolbarButton(_Toolbar.Count + 1, "建立面域名稱圖層 115", "建立面域名稱圖層 115", "idZA115" + vbCr)
        _ToolbarItem.SetBitmaps(".\idIcons\idZA115.bmp", ".\idIcons\idZA115.bmp")
        _ToolbarItem = _Toolbar.AddToolbarButton(_Toolbar.Count + 1, "建立面域名稱圖層 116", "建立面域名稱圖層 116", "idZA116" + vbCr)
        _ToolbarItem.SetBitmaps(".\idIcons\idZA116.bmp", ".\idIcons\idZA116.bmp")
        _ToolbarItem = _Toolbar.AddSeparator(_Toolbar.Count + 1)
        _ToolbarItem = _Toolbar.AddToolbarButton(_Toolbar.Count + 1, "建立面域名稱圖層 117", "建立面域名稱圖層 117", "idZA117" + vbCr)
        _ToolbarItem.SetBitmaps(".\idIcons\idZA117.bmp", ".\idIcons\idZA117.bmp")
        _ToolbarItem = _Toolbar.AddToolbarButton(_Toolbar.Count + 1, "建立面域名稱圖層 118", "建立面域名稱圖層 118", "idZA118" + vbCr)
        _ToolbarItem.SetBitmaps(".\idIcons\idZA118.bmp", ".\idIcons\idZA118.bmp")
        _ToolbarItem = _Toolbar.AddToolbarButton(_Toolbar.Count + 1, "建立面域名稱圖層 119", "建立面域名稱圖層 119", "idZA119" + vbCr)
        _ToolbarItem.SetBitmaps(".\idIcons\idZA119.bmp", ".\idIcons\idZA119.bmp")
        _ToolbarItem = _Toolbar.AddToolbarButton(_Toolbar.Count + 1, "建立面域名稱圖層 120", "建立面域名稱圖層 120", "idZA120" + vbCr)
        _ToolbarItem.SetBitmaps(".\idIcons\idZA120.bmp", ".\idIcons\idZA120.bmp")
        ' idZEnd follows 117 to 120, so the last group also holds five buttons before the closing
        ' separator.
        _ToolbarItem = _Toolbar.AddToolbarButton(_Toolbar.Count + 1, "最後一組工具列", "最後一組工具列", "idZEnd" + vbCr)
        _ToolbarItem.SetBitmaps(".\idIcons\idZEnd.bmp", ".\idIcons\idZEnd.bmp")
        _ToolbarItem = _Toolbar.AddSeparator(_Toolbar.Count + 1)
        ' Item looks the toolbar up by its name in the same group; this one and the next three
        ' come from elsewhere in the program, so they must exist before this method runs.
        _Toolbar = _Toolbars.Item("計算圖面")
        _Toolbar.Visible = True
        ' Every toolbar gets left = 120, so the five toolbars line up in a single column at the
        ' same horizontal position.
        _Toolbar.left = 120
        ' Top values step by 30 for each toolbar: 150, 180, 210, 240 and 270, which stacks the
        ' bars one below another in that order.
        _Toolbar.top = 150
        _Toolbar = _Toolbars.Item("建立面域名稱圖層一")
        _Toolbar.Visible = True
        _Toolbar.left = 120
        _Toolbar.top = 180
        _Toolbar = _Toolbars.Item("建立面域名稱圖層二")
        _Toolbar.Visible = True
        _Toolbar.left = 120
        _Toolbar.top = 210
        _Toolbar = _Toolbars.Item("建立面域名稱圖層三")
        _Toolbar.Visible = True
        _Toolbar.left = 120
        _Toolbar.top = 240
        ' The toolbar created at the start of this method is looked up again by name and placed
        ' last, at top 270, below the other four.
        _Toolbar = _Toolbars.Item("建立面域名稱圖層四")
        _Toolbar.Visible = True
        _Toolbar.left = 120
        _Toolbar.top = 270
    End Sub
End Module
