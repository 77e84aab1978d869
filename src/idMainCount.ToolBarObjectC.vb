' Builds an AutoCAD toolbar named 建立物件名稱圖層三 through the COM interop API and fills it with buttons
' that run the commands idZC61 to idZC90, then idZCNext4. It then shows four toolbars and stacks
' them in one column. The work happens in a single procedure that runs top to bottom: create the
' toolbar, append buttons and separators in display order, then place the four toolbars. One
' toolbar variable and one item variable are reused throughout, and the resume-next handler lets
' every later line run after any failure.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Partial Module idMainCount
    ''' <summary>
    ''' The buttons come in groups of five, with a separator after each group. The first group is an
    ''' exception with six buttons (61 to 66), and the last group holds 87 to 90 plus the idZCNext4
    ''' button.
    ''' </summary>
    Private Sub idToolBarObjectC()
        ' Any failure is skipped silently and the next line still runs. Such failures include an
        ' existing toolbar with the same name, a missing bitmap or a name that isn't found. If a
        ' call fails, its target variable keeps its previous value.
        On Error Resume Next
        Dim acadtoolbars1 As AcadToolbars
        Dim acadtoolbar1 As AcadToolbar
        Dim cmd1 As AcadToolbarItem
        ' Every toolbar here is created in, and looked up from, the first loaded menu group only.
        acadtoolbars1 = ThisDrawing.Application.MenuGroups.Item(0).Toolbars

        acadtoolbar1 = acadtoolbars1.Add("建立物件名稱圖層三")
        ' Count + 1 places each new item after all existing ones, so the order of these calls is
        ' the order on screen. The trailing Chr(13) acts as Enter, so the command runs as soon as
        ' the button is clicked.
        cmd1 = acadtoolbar1.AddToolbarButton(acadtoolbar1.Count + 1, "建立物件名稱圖層 61", "建立物件名稱圖層 61", "idZC61" & Chr(13))
        ' The same bitmap serves as both the small and the large image. The relative .\idIcons
        ' path is resolved against the process's current directory, not against this assembly.
        cmd1.SetBitmaps(".\idIcons\idZA61.bmp", ".\idIcons\idZA61.bmp")
        cmd1 = acadtoolbar1.AddToolbarButton(acadtoolbar1.Count + 1, "建立物件名稱圖層 62", "建立物件名稱圖層 62", "idZC62" & Chr(13))
        cmd1.SetBitmaps(".\idIcons\idZA62.bmp", ".\idIcons\idZA62.bmp")
        cmd1 = acadtoolbar1.AddToolbarButton(acadtoolbar1.Count + 1, "建立物件名稱圖層 63", "建立物件名稱圖層 63", "idZC63" & Chr(13))
        cmd1.SetBitmaps(".\idIcons\idZA63.bmp", ".\idIcons\idZA63.bmp")
        cmd1 = acadtoolbar1.AddToolbarButton(acadtoolbar1.Count + 1, "建立物件名稱圖層 64", "建立物件名稱圖層 64", "idZC64" & Chr(13))
        cmd1.SetBitmaps(".\idIcons\idZA64.bmp", ".\idIcons\idZA64.bmp")
        cmd1 = acadtoolbar1.AddToolbarButton(acadtoolbar1.Count + 1, "建立物件名稱圖層 65", "建立物件名稱圖層 65", "idZC65" & Chr(13))
        cmd1.SetBitmaps(".\idIcons\idZA65.bmp", ".\idIcons\idZA65.bmp")
        cmd1 = acadtoolbar1.AddToolbarButton(acadtoolbar1.Count + 1, "建立物件名稱圖層 66", "建立物件名稱圖層 66", "idZC66" & Chr(13))
        cmd1.SetBitmaps(".\idIcons\idZA66.bmp", ".\idIcons\idZA66.bmp")
        ' Separators count as toolbar items. For example, after buttons 61 to 66 Count is 6, so
        ' this separator goes to 7 and button 67 goes to 9.
        cmd1 = acadtoolbar1.AddSeparator(acadtoolbar1.Count + 1)

        cmd1 = acadtoolbar1.AddToolbarButton(acadtoolbar1.Count + 1, "建立物件名稱圖層 67", "建立物件名稱圖層 67", "idZC67" & Chr(13))
        cmd1.SetBitmaps(".\idIcons\idZA67.bmp", ".\idIcons\idZA67.bmp")
        cmd1 = acadtoolbar1.AddToolbarButton(acadtoolbar1.Count + 1, "建立物件名稱圖層 68", "建立物件名稱圖層 68", "idZC68" & Chr(13))
        cmd1.SetBitmaps(".\idIcons\idZA68.bmp", ".\idIcons\idZA68.bmp")
        cmd1 = acadtoolbar1.AddToolbarButton(acadtoolbar1.Count + 1, "建立物件名稱圖層 69", "建立物件名稱圖層 69", "idZC69" & Chr(13))
        cmd1.SetBitmaps(".\idIcons\idZA69.bmp", ".\idIcons\idZA69.bmp")
        cmd1 = acadtoolbar1.AddToolbarButton(acadtoolbar1.Count + 1, "建立物件名稱圖層 70", "建立物件名稱圖層 70", "idZC70" & Chr(13))
        cmd1.SetBitmaps(".\idIcons\idZA70.bmp", ".\idIcons\idZA70.bmp")
        cmd1 = acadtoolbar1.AddToolbarButton(acadtoolbar1.Count + 1, "建立物件名稱圖層 71", "建立物件名稱圖層 71", "idZC71" & Chr(13))
        cmd1.SetBitmaps(".\idIcons\idZA71.bmp", ".\idIcons\idZA71.bmp")
        cmd1 = acadtoolbar1.AddSeparator(acadtoolbar1.Count + 1)

        cmd1 = acadtoolbar1.AddToolbarButton(acadtoolbar1.Count + 1, "建立物件名稱圖層 72", "建立物件名稱圖層 72", "idZC72" & Chr(13))
        cmd1.SetBitmaps(".\idIcons\idZA72.bmp", ".\idIcons\idZA72.bmp")
        cmd1 = acadtoolbar1.AddToolbarButton(acadtoolbar1.Count + 1, "建立物件名稱圖層 73", "建立物件名稱圖層 73", "idZC73" & Chr(13))
        cmd1.SetBitmaps(".\idIcons\idZA73.bmp", ".\idIcons\idZA73.bmp")
        cmd1 = acadtoolbar1.AddToolbarButton(acadtoolbar1.Count + 1, "建立物件名稱圖層 74", "建立物件名稱圖層 74", "idZC74" & Chr(13))
        cmd1.SetBitmaps(".\idIcons\idZA74.bmp", ".\idIcons\idZA74.bmp")
        cmd1 = acadtoolbar1.AddToolbarButton(acadtoolbar1.Count + 1, "建立物件名稱圖層 75", "建立物件名稱圖層 75", "idZC75" & Chr(13))
        cmd1.SetBitmaps(".\idIcons\idZA75.bmp", ".\idIcons\idZA75.bmp")
        cmd1 = acadtoolbar1.AddToolbarButton(acadtoolbar1.Count + 1, "建立物件名稱圖層 76", "建立物件名稱圖層 76", "idZC76" & Chr(13))
        cmd1.SetBitmaps(".\idIcons\idZA76.bmp", ".\idIcons\idZA76.bmp")
        cmd1 = acadtoolbar1.AddSeparator(acadtoolbar1.Count + 1)

        cmd1 = acadtoolbar1.AddToolbarButton(acadtoolbar1.Count + 1, "建立物件名稱圖層 77", "建立物件名稱圖層 77", "idZC77" & Chr(13))
        cmd1.SetBitmaps(".\idIcons\idZA77.bmp", ".\idIcons\idZA77.bmp")
        cmd1 = acadtoolbar1.AddToolbarButton(acadtoolbar1.Count + 1, "建立物件名稱圖層 78", "建立物件名稱圖層 78", "idZC78" & Chr(13))
        cmd1.SetBitmaps(".\idIcons\idZA78.bmp", ".\idIcons\idZA78.bmp")
        cmd1 = acadtoolbar1.AddToolbarButton(acadtoolbar1.Count + 1, "建立物件名稱圖層 79", "建立物件名稱圖層 79", "idZC79" & Chr(13))
        cmd1.SetBitmaps(".\idIcons\idZA79.bmp", ".\idIcons\idZA79.bmp")
        cmd1 = acadtoolbar1.AddToolbarButton(acadtoolbar1.Count + 1, "建立物件名稱圖層 80", "建立物件名稱圖層 80", "idZC80" & Chr(13))
        cmd1.SetBitmaps(".\idIcons\idZA80.bmp", ".\idIcons\idZA80.bmp")
        cmd1 = acadtoolbar1.AddToolbarButton(acadtoolbar1.Count + 1, "建立物件名稱圖層 81", "建立物件名稱圖層 81", "idZC81" & Chr(13))
        cmd1.SetBitmaps(".\idIcons\idZA81.bmp", ".\idIcons\idZA81.bmp")
        cmd1 = acadtoolbar1.AddSeparator(acadtoolbar1.Count + 1)

        cmd1 = acadtoolbar1.AddToolbarButton(acadtoolbar1.Count + 1, "建立物件名稱圖層 82", "建立物件名稱圖層 82", "idZC82" & Chr(13))
        cmd1.SetBitmaps(".\idIcons\idZA82.bmp", ".\idIcons\idZA82.bmp")
        cmd1 = acadtoolbar1.AddToolbarButton(acadtoolbar1.Count + 1, "建立物件名稱圖層 83", "建立物件名稱圖層 83", "idZC83" & Chr(13))
        cmd1.SetBitmaps(".\idIcons\idZA83.bmp", ".\idIcons\idZA83.bmp")
        cmd1 = acadtoolbar1.AddToolbarButton(acadtoolbar1.Count + 1, "建立物件名稱圖層 84", "建立物件名稱圖層 84", "idZC84" & Chr(13))
        cmd1.SetBitmaps(".\idIcons\idZA84.bmp", ".\idIcons\idZA84.bmp")
        cmd1 = acadtoolbar1.AddToolbarButton(acadtoolbar1.Count + 1, "建立物件名稱圖層 85", "建立物件名稱圖層 85", "idZC85" & Chr(13))
        cmd1.SetBitmaps(".\idIcons\idZA85.bmp", ".\idIcons\idZA85.bmp")
        cmd1 = acadtoolbar1.AddToolbarButton(acadtoolbar1.Count + 1, "建立物件名稱圖層 86", "建立物件名稱圖層 86", "idZC86" & Chr(13))
        cmd1.SetBitmaps(".\idIcons\idZA86.bmp", ".\idIcons\idZA86.bmp")
        cmd1 = acadtoolbar1.AddSeparator(acadtoolbar1.Count + 1)

        cmd1 = acadtoolbar1.AddToolbarButton(acadtoolbar1.Count + 1, "建立物件名稱圖層 87", "建立物件名稱圖層 87", "idZC87" & Chr(13))
        cmd1.SetBitmaps(".\idIcons\idZA87.bmp", ".\idIcons\idZA87.bmp")
        cmd1 = acadtoolbar1.AddToolbarButton(acadtoolbar1.Count + 1, "建立物件名稱圖層 88", "建立物件名稱圖層 88", "idZC88" & Chr(13))
        cmd1.SetBitmaps(".\idIcons\idZA88.bmp", ".\idIcons\idZA88.bmp")
        cmd1 = acadtoolbar1.AddToolbarButton(acadtoolbar1.Count + 1, "建立物件名稱圖層 89", "建立物件名稱圖層 89", "idZC89" & Chr(13))
        cmd1.SetBitmaps(".\idIcons\idZA89.bmp", ".\idIcons\idZA89.bmp")
        cmd1 = acadtoolbar1.AddToolbarButton(acadtoolbar1.Count + 1, "建立物件名稱圖層 90", "建立物件名稱圖層 90", "idZC90" & Chr(13))
        cmd1.SetBitmaps(".\idIcons\idZA90.bmp", ".\idIcons\idZA90.bmp")
        ' This button closes the run of numbered buttons and issues idZCNext4 instead of another
        ' idZC command.
        cmd1 = acadtoolbar1.AddToolbarButton(acadtoolbar1.Count + 1, "展示建立物件名稱圖層工具列四", "展示建立物件名稱圖層工具列四", "idZCNext4" & Chr(13))
        cmd1.SetBitmaps(".\idIcons\idZNext.bmp", ".\idIcons\idZNext.bmp")
        cmd1 = acadtoolbar1.AddSeparator(acadtoolbar1.Count + 1)

        ' Each toolbar is fetched by name, made visible and placed at left 120, with tops 150,
        ' 180, 210 and 240 stacking them 30 units apart. If a name isn't found, acadtoolbar1 keeps
        ' the toolbar from the previous step, so that toolbar is moved to this position instead.
        acadtoolbar1 = acadtoolbars1.Item("計算圖面")
        acadtoolbar1.Visible = True
        acadtoolbar1.left = 120
        acadtoolbar1.top = 150

        acadtoolbar1 = acadtoolbars1.Item("建立物件名稱圖層一")
        acadtoolbar1.Visible = True
        acadtoolbar1.left = 120
        acadtoolbar1.top = 180

        acadtoolbar1 = acadtoolbars1.Item("建立物件名稱圖層二")
        acadtoolbar1.Visible = True
        acadtoolbar1.left = 120
        acadtoolbar1.top = 210

        ' The new toolbar is fetched again by its name, so it is placed last, at the bottom of the
        ' stack.
        acadtoolbar1 = acadtoolbars1.Item("建立物件名稱圖層三")
        acadtoolbar1.Visible = True
        acadtoolbar1.left = 120
        acadtoolbar1.top = 240
    End Sub
End Module
