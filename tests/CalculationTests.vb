Imports System.Windows.Forms
Imports Autodesk.AutoCAD.Host
Imports Autodesk.AutoCAD.Interop.Common
Imports Xunit

''' <summary>The calculation tools (計算圖面): typed commands, their dialogs, Excel and the drawing.</summary>
<Collection("host")>
Public Class CalculationTests
    ''' <summary>
    ''' Shared fixture for the "host" collection; xUnit builds it once and passes it to each test
    ''' class in that collection, and tests in one collection do not run in parallel, so every
    ''' drawing change, settings file and open workbook a test leaves behind is seen by the tests
    ''' that follow.
    ''' </summary>
    Private ReadOnly host As HostFixture

    Public Sub New(host As HostFixture)
        Me.host = host
    End Sub

    ''' <summary>A closed outline w × h at x, y on the layer.</summary>
    Private Function Outline(layer As String, x As Double, y As Double, w As Double, h As Double) As AcadLWPolyline
        ' Several tests outline more than once on the same layer, so Add must accept a name that
        ' already exists; the layer has to exist before the polyline is moved onto it.
        host.Drawing.Layers.Add(layer)
        ' The flat array holds x,y pairs for the four corners, counterclockwise from (x, y); with
        ' 300 × 300 at the origin these are 0,0 300,0 300,300 0,300.
        Dim pl = host.Drawing.ModelSpace.AddLightWeightPolyline(New Double() {x, y, x + w, y, x + w, y + h, x, y + h})
        ' Closing adds the fourth edge back to the start, so the outline encloses w × h and its
        ' perimeter is 2(w + h), for example 1200 for a 300 × 300 square.
        pl.Closed = True
        pl.Layer = layer
        Return pl
    End Function

    Private Shared Function Controls(c As Control) As IEnumerable(Of Control)
        ' Flattens the whole control tree depth-first: each child comes first, then all its
        ' descendants, so a button nested in panels or tab pages is still found.
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(Controls(x)))
    End Function

    ''' <summary>Presses the button of that text in a modal window (OK keeps an input box's default).</summary>
    Private Shared Function Press(text As String) As Action(Of Form)
        ' First throws if no button in the window has exactly that text, so a renamed button fails
        ' the test at once rather than leaving the modal window open.
        Return Sub(f) Controls(f).OfType(Of Button)().First(Function(b) b.Text = text).PerformClick()
    End Function

    Private Function Texts() As List(Of String)
        ' Only single-line AcadText entities in model space are read, so every label asserted
        ' below must be created as that type.
        Return host.Drawing.ModelSpace.Cast(Of AcadEntity)().OfType(Of AcadText)().Select(Function(t) t.TextString).ToList()
    End Function

    Private Function Layer(name As String) As AcadLayer
        Return host.Drawing.Layers.Find(name)
    End Function

    Private Shared Function LastSheet() As Excel.Worksheet
        ' Takes the last workbook in the list and its first worksheet, since Excel numbers sheets
        ' from 1; tests call this right after the command that writes the workbook.
        Return Excel.Workbooks.All.Last().Worksheets(1)
    End Function

    ' Job 1 --------------------------------------------------------------------------------------

    <Fact>
    Public Sub ToolPaletteAndToolbarsOpen()
        ' The two commands are typed in order, and any window they open is closed by CloseIt; the
        ' palette form is still reachable through Opened afterwards.
        host.TypeAnswering(AddressOf HostFixture.CloseIt, "idMainCountToolBar", "idZCNext3")
        Dim palette = Opened(Of Global.draleLia.idMainCountDia)()
        Assert.Equal("計算工具", palette.Text)
        Dim bar = host.Toolbar("計算圖面")
        Assert.True(bar.Visible)
        ' A toolbar macro ends with a carriage return, which plays the role of Enter after the
        ' command name.
        Assert.Contains("idNewRegion" & vbCr, bar.Cast(Of Autodesk.AutoCAD.Interop.AcadToolbarItem)().Select(Function(i) i.Macro))
        Assert.True(host.Toolbar("建立物件名稱圖層三").Visible)
        ' A palette button types its command: 顯示區域編號 turns the area-number layers on.
        host.Drawing.Layers.Add("A_區域編號").LayerOn = False
        ' Clicking the palette button must run the same command as typing it, which the layer
        ' state below confirms.
        Find(Of Button)(palette, "idAreaNoOn").PerformClick()
        Assert.True(Layer("A_區域編號").LayerOn)
        palette.Close()
        ' TypeAnswering returns the texts of the message boxes it answered, here the single notice
        ' idZEnd shows.
        Assert.Equal({"這是最後一組工具列。"}, host.TypeAnswering(Press("OK"), "idZEnd"))
    End Sub

    ' Job 2 --------------------------------------------------------------------------------------

    <Fact>
    Public Sub PolylineAreaGoesToAVisibleWorkbook()
        ' A 300 × 300 outline is 90000 square units; the expected cells read these units as
        ' centimetres: 9 ㎡ of area and 12 m of perimeter.
        Dim pl = Outline("A_客廳", 0, 0, 300, 300)
        Dim before = Excel.Workbooks.All.Count
        ' The handle selects the outline, the empty answer ends the selection, and OK accepts the
        ' confirmation, so exactly one new workbook should appear.
        host.TypeAnswering(Press("OK"), "idCalcAreaPolyline", pl.Handle, "")
        Assert.Equal(before + 1, Excel.Workbooks.All.Count)
        Dim sheet = LastSheet()
        Assert.Equal("聚合線面積 1", sheet.Name)
        Assert.Equal("A_客廳", sheet.Cells(2, 1).Value)
        ' Column 2 is the area in 坪. The expected values divide square metres by 3.24, so 9 ÷ 3.24
        ' = 2.78, checked to two decimals.
        Assert.Equal(2.78, CDbl(sheet.Cells(2, 2).Value), 2)
        Assert.Equal(9.0, CDbl(sheet.Cells(2, 4).Value), 6)
        Assert.Equal(12.0, CDbl(sheet.Cells(2, 6).Value), 6)
        ' The wall height comes from 估算名稱\空間牆高.txt (3 m); wall area = height × perimeter.
        Assert.Equal(3.0, CDbl(sheet.Cells(2, 9).Value), 6)
        ' 3 m wall height × 12 m perimeter = 36 ㎡.
        Assert.Equal(36.0, CDbl(sheet.Cells(2, 10).Value), 4)
    End Sub

    <Fact>
    Public Sub CancellingTheConfirmationWritesNoWorkbook()
        Dim pl = Outline("A_客廳", 0, 0, 100, 100)
        Dim before = Excel.Workbooks.All.Count
        ' Cancelling the confirmation must leave the workbook count exactly as it was before.
        host.TypeAnswering(Press("Cancel"), "idCalcAreaPolyline", pl.Handle, "")
        Assert.Equal(before, Excel.Workbooks.All.Count)
        ' The same polyline is not a region, so the region command finds nothing to calculate and
        ' only reports that.
        Dim messages = host.TypeAnswering(Press("OK"), "idCalcAreaRegion", pl.Handle, "")
        Assert.Equal({"沒有選取到任何可計算的【面域面積】。"}, messages)
        Assert.Equal(before, Excel.Workbooks.All.Count)
    End Sub

    <Fact>
    Public Sub RegionAreaFallsBackToTheDefaultWallHeightWhenItsFileIsEmpty()
        Dim file = host.DataPath("估算名稱\空間牆高.txt")
        ' The file's text is kept and written back in Finally, so an assertion failure cannot
        ' leave the empty file for later tests in the collection.
        Dim kept = IO.File.ReadAllText(file)
        ' A region is built with its area and perimeter given directly: 90000 and 1200, that is 9
        ' ㎡ and 12 m.
        Dim region = host.Drawing.ModelSpace.AddEntity(New AcadRegion With {.Area = 90000, .Perimeter = 1200})
        IO.File.WriteAllText(file, "")
        Try
            host.TypeAnswering(Press("OK"), "idCalcAreaRegion", region.Handle, "")
            ' With the height file empty, column 9 must hold the default of 2.8 m rather than the
            ' 3 m the file normally gives.
            Assert.Equal(2.8, CDbl(LastSheet().Cells(2, 9).Value), 4)
        Finally
            IO.File.WriteAllText(file, kept)
        End Try
    End Sub

    <Fact>
    Public Sub BlocksAreCountedByNameAndLayer()
        Dim ms = host.Drawing.ModelSpace
        Dim blocks = {ms.InsertBlock(New Double() {0, 0, 0}, "椅子", 1, 1, 1, 0), ms.InsertBlock(New Double() {50, 0, 0}, "椅子", 1, 1, 1, 0),
                      ms.InsertBlock(New Double() {0, 90, 0}, "桌子", 1, 1, 1, 0)}
        ' Two chairs go on layer 0 and the table on Q_雜項, so the grouping by block name and by
        ' layer can be told apart.
        blocks(0).Layer = "0" : blocks(1).Layer = "0" : blocks(2).Layer = "Q_雜項"
        ' All three handles are joined with commas into one selection answer, and the empty answer
        ' that follows ends the selection.
        host.TypeAnswering(Press("OK"), "idCalcBlocksSelect", String.Join(",", blocks.Select(Function(b) b.Handle)), "")
        Dim sheet = LastSheet()
        ' The sheet name carries 2 and 3, which match the two block names and the three inserts.
        Assert.Equal("圖塊數量 2 - 3", sheet.Name)
        ' The test fixes this row order: the Q_雜項 table comes first, then the two chairs on layer
        ' 0 counted as one row.
        Assert.Equal({"Q_雜項", "桌子", "1"}, {sheet.Cells(2, 1).Value, sheet.Cells(2, 2).Value, sheet.Cells(2, 3).Value})
        Assert.Equal({"0", "椅子", "2"}, {sheet.Cells(3, 1).Value, sheet.Cells(3, 2).Value, sheet.Cells(3, 3).Value})
    End Sub

    ' Job 3 --------------------------------------------------------------------------------------

    <Fact>
    Public Sub StructureAreaCategoryShowsItsLayers()
        ' One outline goes on a structure layer and one on a fixture layer, so the category
        ' command has layers to turn on and layers to turn off.
        Outline("0_結構牆柱", 0, 0, 10, 10)
        Outline("E_馬桶", 0, 0, 10, 10)
        Dim asked As String = Nothing
        host.TypeAnswering(Sub(f)
                               ' A form with no message text is taken to be the input box; its
                               ' single text box (Single throws if there is none or more than one)
                               ' shows the default it offers, and OK is pressed either way.
                               If HostFixture.MessageText(f) Is Nothing Then asked = Controls(f).OfType(Of TextBox)().Single().Text
                               Press("OK")(f)
                           End Sub, "idCountAreaS")
        ' The input box offers the category's own settings file.
        Assert.Equal("Count_結構面積", asked)
        ' After the category is picked, its own layer is current, its listed layers are on with
        ' colour 1, other layers are off, and only the region-naming toolbar is shown.
        Assert.Equal("Z_結構", host.Drawing.ActiveLayer.Name)
        Assert.True(Layer("0_結構牆柱").LayerOn)
        Assert.Equal(1, CInt(Layer("0_結構牆柱").color))
        Assert.False(Layer("E_馬桶").LayerOn)
        Assert.True(host.Toolbar("建立面域名稱圖層一").Visible)
        ' Toolbar may return Nothing when the toolbar does not exist, so a missing toolbar counts
        ' as not visible.
        Assert.False(If(host.Toolbar("建立物件名稱圖層一")?.Visible, False))
    End Sub

    <Fact>
    Public Sub ABadCountRecordIsReportedAndOpened()
        ' The custom-area settings file is replaced for this test and restored in Finally.
        Dim file = host.DataPath("我的圖面\計算圖面\Count_自定面積.txt")
        Dim good = IO.File.ReadAllText(file)
        ' The layer is blue beforehand, so the assertion below can show that the bad record
        ' changed nothing.
        host.Drawing.Layers.Add("0_結構牆柱").color = AcColor.acBlue
        ' The record is written in VB's Write # layout (quoted strings, #TRUE#) with colour 0.
        IO.File.WriteAllText(file, """0_結構牆柱"",0,""CONTINUOUS"",#TRUE#")
        Try
            Dim messages = host.TypeAnswering(Press("OK"), "idCountAreaD")
            ' The record with colour 0 stops the run at its line; the category layer stays current.
            Assert.StartsWith("C:\室內設計中心\我的圖面\計算圖面\Count_自定面積.txt 檔案不正確。" & vbCr & "第 1 行錯誤", messages(0))
            ' No colour was applied, because the run stopped at the bad record.
            Assert.Equal(AcColor.acBlue, Layer("0_結構牆柱").color)
        Finally
            IO.File.WriteAllText(file, good)
        End Try
    End Sub
    ' Job 4 --------------------------------------------------------------------------------------

    ''' <summary>Picks the structure-area category (its input box answered OK).</summary>
    Private Sub StructureArea()
        ' Every Job 4 and Job 6 test starts with this, so the Z_結構 category is active before a
        ' numbered layer or a rename is asked for.
        host.TypeAnswering(Press("OK"), "idCountAreaS")
    End Sub

    Private Function Regions() As List(Of AcadRegion)
        ' Lists the regions currently in model space; tests count them or take the last one to
        ' find what a command added.
        Return host.Drawing.ModelSpace.Cast(Of AcadEntity)().OfType(Of AcadRegion)().ToList()
    End Function

    <Fact>
    Public Sub NamingARegionMakesItsBoundaryAndLabels()
        StructureArea()
        ' Nested outlines: the outer one is 600 × 600 from (5000, 0), the inner one 300 × 300 from
        ' (5100, 100). The point 5250,250 lies inside both, so "smallest" picks the inner one, of
        ' 90000.
        Outline("0_結構牆柱", 5000, 0, 600, 600)
        Outline("0_結構牆柱", 5100, 100, 300, 300)
        ' idZA01 makes the numbered layer Z_結構01 current and opens the naming dialog, which
        ' CloseIt leaves open.
        host.TypeAnswering(AddressOf HostFixture.CloseIt, "idZA01")
        Dim dia = Opened(Of Global.draleLia.idRegionLayerNameDia)()
        Assert.Equal("Z_結構01", host.Drawing.ActiveLayer.Name)
        Assert.Contains("廚房", Find(Of ComboBox)(dia, "idRegionComboBox").Items.Cast(Of String)())
        Find(Of ComboBox)(dia, "idRegionComboBox").Text = "廚房"
        ' The point is queued before the click, so the dialog's pick reads it from the command
        ' line.
        CommandLine.Feed("5250,250")
        Answering(Press("OK"), Sub() Find(Of Button)(dia, "idRegionNameOK").PerformClick())
        ' The smallest closed outline round the point becomes the region, on the renamed layer.
        Dim region = Regions().Last()
        Assert.Equal("Z_結構01-廚房", region.Layer)
        Assert.Equal(90000.0, region.Area, 6)
        Dim labels = Texts()
        ' 9 ㎡ → 2.78 坪, perimeter 1200 → 12.00 m, wall 3 × 12 = 36.00 ㎡, and 36 ÷ 3.24 = 11.11 坪.
        For Each label In {"面積：2.78 坪", "面積：9.00 ㎡", "周長：12.00 公尺", "牆高：3 公尺", "牆面：36.00 ㎡", "牆面：11.11 坪"}
            Assert.Contains(label, labels)
        Next
        ' One label is a field that shows the region's layer name, so renaming the layer later
        ' updates the label.
        Assert.Contains("%<\AcObjProp Object(%<\_ObjId " & region.ObjectID & ">%).Layer>%", labels)
        ' A name already in use is refused; 結束 then leaves that layer and its region as they were.
        host.TypeAnswering(AddressOf HostFixture.CloseIt, "idZA01")
        dia = Opened(Of Global.draleLia.idRegionLayerNameDia)()
        Find(Of ComboBox)(dia, "idRegionComboBox").Text = "廚房"
        Dim messages = Answering(Press("OK"), Sub() Find(Of Button)(dia, "idRegionNameOK").PerformClick())
        Assert.StartsWith("區域名稱圖層【Z_結構01-廚房】已經存在！", messages.Single())
        Find(Of Button)(dia, "idQuit").PerformClick()
        Assert.NotNull(Layer("Z_結構01-廚房"))
        Assert.Equal("Z_結構01-廚房", region.Layer)
    End Sub

    <Fact>
    Public Sub QuittingAfterARefusedNameKeepsTheLayerAlreadyThere()
        StructureArea()
        ' The layer exists before any naming, so after the refusal and 結束 it must still be there.
        host.Drawing.Layers.Add("Z_結構03-客廳")
        host.TypeAnswering(AddressOf HostFixture.CloseIt, "idZA03")
        Dim dia = Opened(Of Global.draleLia.idRegionLayerNameDia)()
        Find(Of ComboBox)(dia, "idRegionComboBox").Text = "客廳"
        ' OK answers the message that refuses the existing name; the dialog stays open for 結束.
        Answering(Press("OK"), Sub() Find(Of Button)(dia, "idRegionNameOK").PerformClick())
        Find(Of Button)(dia, "idQuit").PerformClick()
        Assert.NotNull(Layer("Z_結構03-客廳"))
    End Sub

    <Fact>
    Public Sub APointOutsideEveryOutlineMakesNoRegion()
        StructureArea()
        host.TypeAnswering(AddressOf HostFixture.CloseIt, "idZA02")
        Dim dia = Opened(Of Global.draleLia.idRegionLayerNameDia)()
        Find(Of ComboBox)(dia, "idRegionComboBox").Text = "陽台"
        Dim count = Regions().Count
        ' (-9000, -9000) lies outside every outline, so no closed area contains it.
        CommandLine.Feed("-9000,-9000")
        Dim messages = Answering(Press("OK"), Sub() Find(Of Button)(dia, "idRegionNameOK").PerformClick())
        Assert.Equal({"指定的空間不是〔封閉區域〕，無法建立【面域】區域。"}, messages)
        Assert.Equal(count, Regions().Count)
        ' After the refusal the dialog stays open, so the user can pick again.
        Assert.True(dia.Visible)
        dia.Close()
    End Sub

    <Fact>
    Public Sub NewRegionAndItsLabelsFromAPoint()
        StructureArea()
        Outline("0_結構牆柱", 7000, 0, 200, 500)
        ' The point 7100,100 lies inside the 200 × 500 outline from (7000, 0): area 100000 → 10 ㎡,
        ' perimeter 1400 → 14 m.
        host.TypeAnswering(AddressOf HostFixture.CloseIt, "idNewRegionC", "7100,100")
        Dim region = Regions().Last()
        Assert.Equal(100000.0, region.Area, 6)
        Assert.Contains("周長：14.00 公尺", Texts())
        ' idCountRegionName labels an existing region picked by its handle; Cancel ends it.
        Dim before = Texts().Count
        ' The region's handle, then a label point, then an empty answer; Cancel ends the command
        ' once the labels are placed.
        host.TypeAnswering(Press("Cancel"), "idCountRegionName", region.Handle, "7100,600", "")
        ' Seven texts are added, like the six labels plus the layer-name field in the naming test.
        Assert.Equal(before + 7, Texts().Count)
        ' 3 m wall height × 14 m perimeter = 42 ㎡.
        Assert.Contains("牆面：42.00 ㎡", Texts())
    End Sub

    ' Job 5 --------------------------------------------------------------------------------------

    <Fact>
    Public Sub NamingAnObjectLayerInItsCategory()
        ' idCountA01 picks the object category and makes Z_牆柱 current.
        host.TypeAnswering(Press("OK"), "idCountA01")
        Assert.Equal("Z_牆柱", host.Drawing.ActiveLayer.Name)
        Assert.True(host.Toolbar("建立物件名稱圖層一").Visible)
        ' idZC07 makes the numbered layer Z_牆柱07 and opens the object-naming dialog.
        host.TypeAnswering(AddressOf HostFixture.CloseIt, "idZC07")
        Dim dia = Opened(Of Global.draleLia.idObjectLayerNameDia)()
        Find(Of ComboBox)(dia, "idRegionComboBox").Text = "客廳"
        Find(Of ComboBox)(dia, "idObjectComboBox").Text = "RC柱"
        CommandLine.Feed("10,10")
        Answering(Press("OK"), Sub() Find(Of Button)(dia, "idLayerNameOK").PerformClick())
        ' The new layer name joins the numbered layer, the room and the object with dashes.
        Dim named = Layer("Z_牆柱07-客廳-RC柱")
        Assert.NotNull(named)
        Assert.Contains("%<\AcObjProp Object(%<\_ObjId " & named.ObjectID & ">%).Name>%", Texts())
    End Sub

    <Fact>
    Public Sub FrozenCategoryAndObjectLayersAreThawedAndMadeCurrent()
        ' AutoCAD refuses to freeze the current layer, so layer 0 is made current before the two
        ' category layers are frozen.
        host.Drawing.ActiveLayer = host.Drawing.Layers.Item("0")
        host.Drawing.Layers.Add("Z_門扇").Freeze = True
        host.Drawing.Layers.Add("Z_門扇07").Freeze = True
        host.TypeAnswering(Press("OK"), "idCountA06")
        Assert.Equal("Z_門扇", host.Drawing.ActiveLayer.Name)
        host.TypeAnswering(AddressOf HostFixture.CloseIt, "idZC07")
        ' The numbered object layer is thawed as well, or it could not become current.
        Assert.Equal("Z_門扇07", host.Drawing.ActiveLayer.Name)
        Opened(Of Global.draleLia.idObjectLayerNameDia)().Close()
    End Sub

    <Fact>
    Public Sub EavesCategoryOpensItsObjectList()
        host.TypeAnswering(Press("OK"), "idCountA05")
        host.TypeAnswering(AddressOf HostFixture.CloseIt, "idZC08")
        Dim dia = Opened(Of Global.draleLia.idObjectLayerNameDia)()
        ' The dialog title names the category, and its object list is the eaves list.
        Assert.Contains("屋簷牆面", dia.Text)
        Assert.Contains("屋簷", Find(Of ComboBox)(dia, "idObjectComboBox").Items.Cast(Of String)())
        dia.Close()
    End Sub

    <Fact>
    Public Sub LabellingAnObjectWithItsLayerName()
        ' The block is put on Q_雜項 first, so the label command should make that layer current.
        Dim block = host.Drawing.ModelSpace.InsertBlock(New Double() {0, 0, 0}, "沙發", 1, 1, 1, 0)
        block.Layer = "Q_雜項"
        host.Drawing.Layers.Add("Q_雜項")
        Dim before = Texts().Count
        ' The handle picks the block, the point places the label, and Cancel ends the command
        ' after one label pair.
        host.TypeAnswering(Press("Cancel"), "idCountLayerName", block.Handle, "0,-50", "")
        ' Two texts are added, one of them the field that shows the block's effective name.
        Assert.Equal(before + 2, Texts().Count)
        Assert.Contains("%<\AcObjProp Object(%<\_ObjId " & block.ObjectID & ">%).EffectiveName>%", Texts())
        Assert.Equal("Q_雜項", host.Drawing.ActiveLayer.Name)
    End Sub

    ' Job 6 --------------------------------------------------------------------------------------

    <Fact>
    Public Sub RenamingRefusesALayerOutsideTheCategory()
        StructureArea()
        ' Layer 0 is outside the category, so the rename command must refuse before opening its
        ' dialog.
        host.Drawing.ActiveLayer = host.Drawing.Layers.Item("0")
        Dim messages = host.TypeAnswering(Press("OK"), "idRegionLayerRename")
        Assert.StartsWith("目前圖面無法編輯【附加圖層名稱】！", messages.Single())
        Assert.Empty(Application.OpenForms.OfType(Of Global.draleLia.idRegionLayerRenameDia)())
    End Sub

    <Fact>
    Public Sub RenamingARegionLayer()
        StructureArea()
        ' The room outline sits on a category layer, which is then made current, the state a
        ' rename needs.
        Dim room = Outline("Z_結構05-客廳", 0, 0, 100, 100)
        host.Drawing.ActiveLayer = Layer("Z_結構05-客廳")
        host.TypeAnswering(AddressOf HostFixture.CloseIt, "idRegionLayerRename")
        Dim dia = Opened(Of Global.draleLia.idRegionLayerRenameDia)()
        Find(Of ComboBox)(dia, "idRegionComboBox").SelectedItem = "主臥室"
        Find(Of Button)(dia, "idRenameOK").PerformClick()
        Assert.Equal("Z_結構05-主臥室", host.Drawing.ActiveLayer.Name)
        ' Renaming changes the layer itself, so an entity already on it follows the new name.
        Assert.Equal("Z_結構05-主臥室", room.Layer)
        dia.Close()
    End Sub

    <Fact>
    Public Sub RenamingAfterARefusedPickKeepsThePrefix()
        StructureArea()
        Dim wall = Outline("0_結構牆柱", 300, 0, 10, 10)
        Outline("Z_結構06-客廳", 200, 0, 100, 100)
        host.Drawing.ActiveLayer = Layer("Z_結構06-客廳")
        host.TypeAnswering(AddressOf HostFixture.CloseIt, "idRegionLayerRename")
        Dim dia = Opened(Of Global.draleLia.idRegionLayerRenameDia)()
        ' A wall of another group is refused; Cancel goes back to the dialog.
        CommandLine.Feed(wall.Handle)
        Answering(Press("Cancel"), Sub() Find(Of Button)(dia, "idGetEntity").PerformClick())
        Find(Of ComboBox)(dia, "idRegionComboBox").SelectedItem = "主臥室"
        Find(Of Button)(dia, "idRenameOK").PerformClick()
        ' After the refused pick, the rename still keeps the Z_結構06 prefix of the current layer.
        Assert.Equal("Z_結構06-主臥室", host.Drawing.ActiveLayer.Name)
        dia.Close()
    End Sub

    <Fact>
    Public Sub EditingTheRoomList()
        host.TypeAnswering(AddressOf HostFixture.CloseIt, "idRegionEditName")
        Dim dia = Opened(Of Global.draleLia.idRegionNameEditDia)()
        Assert.Contains("客廳", Find(Of TextBox)(dia, "idEditLayerName").Text)
        ' The second radio button switches to the shop list, which the files below show is saved
        ' to Z_商店.txt.
        Find(Of RadioButton)(dia, "idRadioButton2").Checked = True
        ' The edited list has one room per line.
        Find(Of TextBox)(dia, "idEditLayerName").Text = "賣場" & vbCrLf & "試衣間"
        Find(Of Button)(dia, "idSaveOK").PerformClick()
        dia.Close()
        Assert.Contains("試衣間", IO.File.ReadAllText(host.DataPath("估算名稱\Z_商店.txt")))
        Assert.Equal("Z_商店", IO.File.ReadAllText(host.DataPath("估算名稱\空間類別.txt")).Trim())
        ' The category choice is put back to Z_住宅 so later tests start from the residential list.
        IO.File.WriteAllText(host.DataPath("估算名稱\空間類別.txt"), "Z_住宅")
    End Sub

    <Fact>
    Public Sub EditingAnObjectListRefusesAFontSizeOutOfRange()
        ' Z_門扇 is made current, so the edit command opens that category's object list.
        host.Drawing.ActiveLayer = host.Drawing.Layers.Add("Z_門扇")
        host.TypeAnswering(AddressOf HostFixture.CloseIt, "idObjectEditName")
        Dim dia = Opened(Of Global.draleLia.idObjectNameEditDia)()
        ' 120 lies outside the accepted 1 to 99, so saving is refused with a message.
        Find(Of TextBox)(dia, "idFontSizeTextBox").Text = "120"
        Dim messages = Answering(Press("OK"), Sub() Find(Of Button)(dia, "idSaveOK").PerformClick())
        Assert.Equal({"請輸入適當字型大小：1 ~ 99。"}, messages)
        Find(Of TextBox)(dia, "idFontSizeTextBox").Text = "20"
        Find(Of TextBox)(dia, "idEditLayerName").Text = "推拉門"
        Find(Of Button)(dia, "idSaveOK").PerformClick()
        dia.Close()
        Assert.Equal("推拉門", IO.File.ReadAllText(host.DataPath("估算名稱\A06_門扇.txt")).Trim())
        ' The font size is saved as the first line of its own file, separate from the object list.
        Assert.Equal("20", IO.File.ReadAllLines(host.DataPath("估算名稱\物件字型.txt"))(0).Trim())
    End Sub

    ' Job 7 --------------------------------------------------------------------------------------

    <Fact>
    Public Sub DimensionsGoOnThePickedObjectsLayer()
        Dim pl = Outline("0_隔間牆", 0, 0, 400, 100)
        ' The outline is picked, then the two measured points and the text point; Cancel ends the
        ' command.
        host.TypeAnswering(Press("Cancel"), "idCountDimAC", pl.Handle, "0,0", "400,0", "200,-50", "")
        Dim dimension = host.Drawing.ModelSpace.Cast(Of AcadEntity)().OfType(Of AcadDimAligned)().Last()
        Assert.Equal("0_隔間牆", dimension.Layer)
        ' The dimension's length is 400 drawing units, and the next command reports 400 / 100 =
        ' 4.0 m.
        Assert.Equal(400.0, dimension.Measurement, 6)
        ' Its length in metres goes to Excel.
        host.TypeAnswering(Press("OK"), "idCalcLDimCM", dimension.Handle, "")
        Assert.Equal(4.0, CDbl(LastSheet().Cells(2, 2).Value), 6)
        host.TypeAnswering(AddressOf HostFixture.CloseIt, "idCountDimA", pl.Handle)
        Assert.Equal("0_隔間牆", host.Drawing.ActiveLayer.Name)
        ' idCountDimA only makes the picked object's layer current and hands _dimaligned to the
        ' host, so the user draws the dimension themselves.
        Assert.Equal("_dimaligned", CommandLine.HostLog.Last())
    End Sub

    ' Job 8 --------------------------------------------------------------------------------------

    <Fact>
    Public Sub DisplayStatesSwitchLayers()
        StructureArea()
        host.Drawing.Layers.Add("Z_結構09-書房")
        ' The plan layer starts off so the display state can be seen turning it on.
        host.Drawing.Layers.Add("0_高櫃").LayerOn = False
        host.TypeAnswering(Press("OK"), "idCountDrawA")
        ' 平面配置圖 shows the plan's layers, and the category's own layers stay on.
        Assert.True(Layer("0_高櫃").LayerOn)
        Assert.True(Layer("Z_結構09-書房").LayerOn)
        host.TypeAnswering(AddressOf HostFixture.CloseIt, "idCalcAreaRegionSOn")
        Assert.True(Layer("Z_結構09-書房").LayerOn)
        ' idCalcAreaRegionSOn was run twice: after the first run the layer is still on, after the
        ' second it is off.
        host.TypeAnswering(AddressOf HostFixture.CloseIt, "idCalcAreaRegionSOn")
        Assert.False(Layer("Z_結構09-書房").LayerOn)
        host.Drawing.Layers.Add("E_馬桶").LayerOn = False
        ' The fixture display state turns the E_ layers back on.
        host.TypeAnswering(AddressOf HostFixture.CloseIt, "idCountRefE")
        Assert.True(Layer("E_馬桶").LayerOn)
        host.Drawing.Layers.Add("A_區域編號").LayerOn = True
        host.TypeAnswering(AddressOf HostFixture.CloseIt, "idAreaNoOff")
        Assert.False(Layer("A_區域編號").LayerOn)
    End Sub

    ' Job 9 --------------------------------------------------------------------------------------

    <Fact>
    Public Sub AreaLegendTableListsTheRegions()
        Dim ms = host.Drawing.ModelSpace
        ' Region a: 324000 → 32.40 ㎡ → 32.4 ÷ 3.24 = 10.00 坪. Region b: 90000 → 9.00 ㎡ → 2.78 坪.
        Dim a = ms.AddEntity(New AcadRegion With {.Area = 324000, .Perimeter = 2400})
        ' The region's number and name are read from its layer: 11 and 客廳 from Z_結構11-客廳.
        a.Layer = "Z_結構11-客廳"
        Dim b = ms.AddEntity(New AcadRegion With {.Area = 90000, .Perimeter = 1200})
        b.Layer = "Z_結構12-浴室"
        host.TypeAnswering(AddressOf HostFixture.CloseIt, "idDrawA179")
        Dim dia = Opened(Of Global.draleLia.idAreaTableDia)()
        ' Queued answers: both handles as one selection, an empty answer to end it, then the
        ' table's insertion point.
        CommandLine.Feed(a.Handle & "," & b.Handle, "", "0,-500")
        Find(Of Button)(dia, "idTableRegionArea").PerformClick()
        dia.Close()
        Dim table = ms.Cast(Of AcadEntity)().OfType(Of AcadTable)().Last()
        ' The header is row 1, and the regions follow from row 2 in the order they were selected.
        Assert.Equal({"區域編號", "區域名稱", "面積（坪）", "面積（公尺）"}, Enumerable.Range(0, 4).Select(Function(c) table.GetText(1, c)))
        Assert.Equal({"11", "客廳", "10.00", "32.40"}, Enumerable.Range(0, 4).Select(Function(c) table.GetText(2, c)))
        Assert.Equal({"12", "浴室", "2.78", "9.00"}, Enumerable.Range(0, 4).Select(Function(c) table.GetText(3, c)))
    End Sub
End Class
