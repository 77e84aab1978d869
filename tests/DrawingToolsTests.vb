Imports System.IO
Imports System.Windows.Forms
Imports Autodesk.AutoCAD.Host
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Xunit

''' <summary>
''' Puts the class in the xUnit "host" collection, so xUnit runs its tests one at a time, never in
''' parallel with each other.
''' </summary>
<Collection("host")>
Public Class DrawingToolsTests
    ''' <summary>
    ''' Every helper and test goes through this fixture to type commands, answer dialogs and reach
    ''' the open drawing.
    ''' </summary>
    Private ReadOnly host As HostFixture

    Public Sub New(host As HostFixture)
        Me.host = host
    End Sub

    ' ---- helpers ----

    Private ReadOnly Property Drawing As AcadDocument
        Get
            ' Reads host.Drawing on each use rather than caching it, so every helper works on
            ' whatever document the fixture currently holds.
            Return host.Drawing
        End Get
    End Property

    ''' <summary>
    ''' Sets colour, on state and lock on the layer Add returns, so the test fixes the layer's
    ''' starting state before a command runs. For example, Layer("Q_沙發", 7, False) gives an off,
    ''' colour-7 layer that the overlay test then expects to find on and colour 8.
    ''' </summary>
    Private Function Layer(name As String, Optional color As Integer = 7, Optional isOn As Boolean = True) As AcadLayer
        Dim l = Drawing.Layers.Add(name)
        l.color = color : l.LayerOn = isOn : l.Lock = False
        Return l
    End Function

    ''' <summary>
    ''' Both ends get z = 0. The layer is assigned by name, so tests create it first with Layer,
    ''' except for layer "0".
    ''' </summary>
    Private Function AddLine(layerName As String, x1 As Double, y1 As Double, x2 As Double, y2 As Double) As AcadLine
        Dim l = Drawing.ModelSpace.AddLine(New Double() {x1, y1, 0}, New Double() {x2, y2, 0})
        l.Layer = layerName
        Return l
    End Function

    ''' <summary>
    ''' Takes the model-space count recorded before a command and skips that many entities. It keeps
    ''' the rest of the wanted type, which assumes the command's new entities enumerate after the
    ''' old ones. In the projection test, the count is taken after the base line, so only the two
    ''' new lines come back.
    ''' </summary>
    Private Function Added(Of T As AcadEntity)(before As Integer) As List(Of T)
        Dim all = Drawing.ModelSpace.Cast(Of AcadEntity)().ToList()
        Return all.Skip(before).OfType(Of T)().ToList()
    End Function

    ''' <summary>Answers a modal window with the given result, by its button where it has one.</summary>
    Private Shared Function Answer(result As DialogResult) As Action(Of Form)
        ' Prefers clicking a direct child button whose DialogResult matches, so the form's own
        ' click handling runs. Only when there is none does it set DialogResult and close the form
        ' itself. Buttons nested in panels are not searched.
        Return Sub(f)
                   Dim button = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.DialogResult = result)
                   If button IsNot Nothing Then button.PerformClick() : Return
                   f.DialogResult = result
                   f.Close()
               End Sub
    End Function

    ''' <summary>
    ''' Find searches nested controls. First throws when no control has that name, and CType throws
    ''' when it is of another type, so a renamed or retyped control fails the test at once.
    ''' </summary>
    Private Shared Function Control(Of T As Control)(f As Form, name As String) As T
        Return CType(f.Controls.Find(name, True).First(), T)
    End Function

    ''' <summary>
    ''' Most recent command string the plug-in sent to the host. Asserts on it must come right after
    ''' the command under test, before anything else is typed.
    ''' </summary>
    Private Function LastHost() As String
        Return CommandLine.HostLog.Last()
    End Function

    ' ---- 1. dimension scale and units ----

    <Fact>
    Public Sub DimScaleAllSetsTheScaleAndAppliesItToEveryDimension()
        ' The single message box is answered OK. messages.Single also checks that exactly one box
        ' appeared. The expected string pairs a 1:50 scale with DIMSCALE 5 and switches to model
        ' space through _tilemode 1.
        Dim messages = host.TypeAnswering(Answer(DialogResult.OK), "idDimScaleAll1_50")
        Assert.Equal("_tilemode 1 _dimscale 5 _-dimstyle _apply _all", LastHost())
        Assert.Contains("1 / 50", messages.Single())
        Assert.Equal(AcActiveSpace.acModelSpace, Drawing.ActiveSpace)
    End Sub

    <Fact>
    Public Sub DimScaleOneOnlySetsTheScaleForNewDimensions()
        ' Unlike the "All" command, only _dimscale is sent, with no _-dimstyle _apply, so existing
        ' dimensions are left alone.
        Dim messages = host.TypeAnswering(Answer(DialogResult.OK), "idDimScaleOne1_50")
        Assert.Equal("_dimscale 5", LastHost())
        Assert.Contains("單一圖形", messages.Single())
    End Sub

    ' ---- 2. reference overlays and layer groups ----

    <Fact>
    Public Sub ReferenceOverlayGreysTheMatchingLayers()
        ' The Q_ layer starts off at colour 7 and the 0_ layer at colour 1. Afterwards only the Q_
        ' layer has changed, turning on and becoming colour 8.
        Layer("Q_沙發", 7, False)
        Layer("0_隔間牆", 1)
        host.Type("idDrawRefQ")
        Dim sofa = Drawing.Layers.Item("Q_沙發")
        Assert.Equal(8, CInt(sofa.color))
        Assert.True(sofa.LayerOn)
        Assert.Equal(1, CInt(Drawing.Layers.Item("0_隔間牆").color))
    End Sub

    <Fact>
    Public Sub HatchOverlayTurnsTheWallHatchOnAndOff()
        ' The hatch layer starts off; the first command turns it on and the second turns it off
        ' again.
        Layer("S_原有牆柱塗示白色", 7, False)
        host.Type("idDrawRefHatch")
        Assert.True(Drawing.Layers.Item("S_原有牆柱塗示白色").LayerOn)
        host.Type("idDrawRefHatchOff")
        Assert.False(Drawing.Layers.Item("S_原有牆柱塗示白色").LayerOn)
    End Sub

    <Fact>
    Public Sub AWrongOverlayRecordStopsAndOpensTheFile()
        ' The test overwrites a shared data file and restores the saved text in Finally, so later
        ' tests and runs read the original records.
        Dim file = host.DataPath("我的圖面\繪圖參考圖面\DrawRefR_繪圖參考景觀設施.txt")
        Dim original = IO.File.ReadAllText(file)
        Layer("R_花台", 3)
        Try
            IO.File.WriteAllText(file, """R_*"",0,""CONTINUOUS"",#TRUE#")
            Dim messages = host.TypeAnswering(Answer(DialogResult.OK), "idDrawRefR")
            Assert.Contains("第 1 行錯誤", messages.Single())
            Assert.Equal(3, CInt(Drawing.Layers.Item("R_花台").color))
        Finally
            IO.File.WriteAllText(file, original)
        End Try
    End Sub

    <Fact>
    Public Sub AnOverlayColourThatCannotBeReadStopsInsteadOfTakingThePreviousRecords()
        Dim file = host.DataPath("我的圖面\繪圖參考圖面\DrawRefR_繪圖參考景觀設施.txt")
        Dim original = IO.File.ReadAllText(file)
        Layer("R_花台", 3)
        Try
            IO.File.WriteAllText(file, """R_水池"",8,""CONTINUOUS"",#TRUE#" & vbCrLf & """R_花台"",綠,""CONTINUOUS"",#TRUE#")
            Dim messages = host.TypeAnswering(Answer(DialogResult.OK), "idDrawRefR")
            Assert.Contains("第 2 行錯誤", messages.Single())
            Assert.Equal(3, CInt(Drawing.Layers.Item("R_花台").color))
        Finally
            IO.File.WriteAllText(file, original)
        End Try
    End Sub

    <Fact>
    Public Sub DrawingAWallAppliesTheWallGroup()
        ' The wall group turns the off, colour-5 layer on and makes it colour 1. It also makes
        ' 0_隔間牆 current, a layer the test never creates.
        Layer("0_原隔間牆", 5, False)
        host.Type("idDrawA3")
        Assert.True(Drawing.Layers.Item("0_原隔間牆").LayerOn)
        Assert.Equal(1, CInt(Drawing.Layers.Item("0_原隔間牆").color))
        Assert.Equal("0_隔間牆", Drawing.ActiveLayer.Name)
    End Sub

    ' ---- 3. pens, views and toolbars ----

    <Fact>
    Public Sub PenMakesItsLayerCurrentAndStartsTheCommand()
        Dim before = Drawing.ModelSpace.Count
        ' The two points draw one segment and the empty answer ends the _line command. The new
        ' line must land on the pen's layer, T11, which becomes current with colour 3 and HIDDEN.
        host.Type("idDrawPen11", "0,0", "40,0", "")
        Assert.Equal("T11", Added(Of AcadLine)(before).Single().Layer)
        Assert.Equal("T11", Drawing.ActiveLayer.Name)
        Assert.Equal(3, CInt(Drawing.ActiveLayer.color))
        Assert.Equal("HIDDEN", Drawing.ActiveLayer.Linetype)
        Assert.Equal("_line", LastHost())
    End Sub

    <Fact>
    Public Sub CeilingViewShowsItsLayersAndTheReferencesEverySecondTime()
        ' X_其它 starts on and must end off, while G_吸頂燈 starts off and must end on. The Q_
        ' furniture layer is only compared between two consecutive runs, so the test does not fix
        ' which run shows it.
        Layer("G_吸頂燈", 2, False)
        Layer("Q_餐桌", 7, False)
        Layer("X_其它", 7, True)
        host.Type("idDrawViewB")
        Assert.True(Drawing.Layers.Item("G_吸頂燈").LayerOn)
        Assert.False(Drawing.Layers.Item("X_其它").LayerOn)
        Dim furnitureShown = Drawing.Layers.Item("Q_餐桌").LayerOn
        host.Type("idDrawViewB")
        Assert.NotEqual(furnitureShown, Drawing.Layers.Item("Q_餐桌").LayerOn)
    End Sub

    <Fact>
    Public Sub PensToolbarIsShownAndOpensTheLibrary()
        host.Type("idDrawPens")
        Dim bar = host.Toolbar("標準圖筆")
        Assert.True(bar.Visible)
        Assert.Contains(bar.Cast(Of AcadToolbarItem)(), Function(i) i.Macro = "idDrawProjection" & vbCr)
        ' Any modal window the library command opens is closed. The library itself is modeless and
        ' is fetched through OpenForms, then closed so it does not linger into later tests.
        host.TypeAnswering(AddressOf HostFixture.CloseIt, "idActiveDrawDC")
        Dim library = Opened(Of Global.draleLia.idDesignCenterDia)()
        Assert.StartsWith("我的圖庫", library.idDesignCenterBlocksDirectory)
        library.Close()
        host.Type("idNewPolyline")
        ' idNewPolyline must leave HPBOUND at 1 and send _-boundary as its last command.
        Assert.Equal(1, CInt(Drawing.GetVariable("HPBOUND")))
        Assert.Equal("_-boundary", LastHost())
    End Sub

    ' ---- 4. projection lines ----

    <Fact>
    Public Sub ProjectionDrawsPerpendicularLinesToTheBase()
        Layer("0")
        Dim baseLine = AddLine("0", 0, 0, 100, 0)
        Dim before = Drawing.ModelSpace.Count
        ' The base runs along x from 0,0 to 100,0. With "50" answered, the point 30,40 gives a
        ' line from 30,50 down to its foot at 30,0, so the start sits 50 from the base, not at the
        ' picked y. The point 70,-20 gives a foot at 70,0. Rounding to six places absorbs floating
        ' error.
        host.Type("idDrawProjection", baseLine.Handle, "50", "30,40", "70,-20", "")
        Dim lines = Added(Of AcadLine)(before)
        Assert.Equal(2, lines.Count)
        Assert.Equal({30.0, 50.0}, CType(lines(0).StartPoint, Double()).Take(2).Select(Function(v) Math.Round(v, 6)))
        Assert.Equal({30.0, 0.0}, CType(lines(0).EndPoint, Double()).Take(2).Select(Function(v) Math.Round(v, 6)))
        Assert.Equal({70.0, 0.0}, CType(lines(1).EndPoint, Double()).Take(2).Select(Function(v) Math.Round(v, 6)))
    End Sub

    <Fact>
    Public Sub ProjectionBaseThatIsNotALineAsksAgain()
        Dim circle = Drawing.ModelSpace.AddEntity(New AcadCircle With {.Center = New Double() {0, 0, 0}, .Radius = 10})
        Dim baseLine = AddLine("0", 0, 0, 0, 100)
        Dim before = Drawing.ModelSpace.Count
        ' Picking the circle as the base raises one message naming 基準線, answered Retry, before the
        ' vertical line is taken. With the empty answer, the line starts at the picked point 40,30
        ' and ends at its foot 0,30.
        Dim messages = host.TypeAnswering(Answer(DialogResult.Retry), "idDrawProjection", circle.Handle, baseLine.Handle, "", "40,30", "")
        Assert.Contains("基準線", messages.Single())
        Dim line = Added(Of AcadLine)(before).Single()
        Assert.Equal({40.0, 30.0}, CType(line.StartPoint, Double()).Take(2).Select(Function(v) Math.Round(v, 6)))
        Assert.Equal({0.0, 30.0}, CType(line.EndPoint, Double()).Take(2).Select(Function(v) Math.Round(v, 6)))
    End Sub

    <Fact>
    Public Sub ProjectionOfASelectionProjectsEachShape()
        Dim baseLine = AddLine("0", 0, 0, 100, 0)
        Dim circle = Drawing.ModelSpace.AddEntity(New AcadCircle With {.Center = New Double() {50, 80, 0}, .Radius = 10})
        Dim edge = AddLine("0", 20, 60, 30, 90)
        Dim outline = Drawing.ModelSpace.AddLightWeightPolyline(New Double() {5, 10, 7, 20, 9, 30})
        Dim mark = Drawing.ModelSpace.AddEntity(New AcadPoint With {.Coordinates = New Double() {11, 40, 0}})
        Dim bow = Drawing.ModelSpace.AddEntity(New AcadArc With {.Center = New Double() {80, 50, 0}, .Radius = 5, .StartAngle = 0, .EndAngle = Math.PI / 2})
        Dim oval = Drawing.ModelSpace.AddEntity(New AcadEllipse With {.Center = New Double() {90, 40, 0}, .MajorRadius = 3, .MinorRadius = 1})
        Dim picked = String.Join(",", {circle.Handle, edge.Handle, outline.Handle, mark.Handle, bow.Handle, oval.Handle})
        Dim before = Drawing.ModelSpace.Count
        host.Type("idDrawProjectionSelection", baseLine.Handle, "", picked, "")
        ' Feet are x values of the new lines' end points, sorted. Worked through, they are: circle
        ' 50±10 gives 40 and 60; the edge gives 20 and 30; the polyline vertices give 5, 7 and 9;
        ' the point gives 11; the arc's ends (85,50) and (80,55) give 85 and 80; the ellipse 90±3
        ' gives 87 and 93. That makes twelve feet in all.
        Dim feet = Added(Of AcadLine)(before).Select(Function(l) Math.Round(CType(l.EndPoint, Double())(0), 6)).OrderBy(Function(x) x).ToList()
        Assert.Equal({5.0, 7.0, 9.0, 11.0, 20.0, 30.0, 40.0, 60.0, 80.0, 85.0, 87.0, 93.0}, feet)
    End Sub

    <Fact>
    Public Sub ProjectionOfAnEllipseAcrossItsMajorAxisStartsAtItsMinorExtremes()
        Dim baseLine = AddLine("0", 0, 0, 0, 100)
        Dim oval = Drawing.ModelSpace.AddEntity(New AcadEllipse With {.Center = New Double() {40, 50, 0}, .MajorRadius = 30, .MinorRadius = 10})
        Dim before = Drawing.ModelSpace.Count
        host.Type("idDrawProjectionSelection", baseLine.Handle, "", oval.Handle, "")
        ' The base is now the y axis, so feet are y values. The expected 40 and 60 are the
        ' centre's 50 ± the minor radius 10, not ± the major radius 30.
        Dim feet = Added(Of AcadLine)(before).Select(Function(l) Math.Round(CType(l.EndPoint, Double())(1), 6)).OrderBy(Function(y) y).ToList()
        Assert.Equal({40.0, 60.0}, feet)
    End Sub

    ' ---- 5. tables ----

    <Fact>
    Public Sub BlockLegendCountsEachBlockOnItsLayer()
        Layer("Q_椅凳")
        Dim a = Drawing.ModelSpace.InsertBlock(New Double() {0, 0, 0}, "椅子", 1, 1, 1, 0)
        Dim b = Drawing.ModelSpace.InsertBlock(New Double() {50, 0, 0}, "椅子", 1, 1, 1, 0)
        Dim c = Drawing.ModelSpace.InsertBlock(New Double() {90, 0, 0}, "桌子", 1, 1, 1, 0)
        For Each r In {a, b, c}
            r.Layer = "Q_椅凳"
        Next
        Dim before = Drawing.ModelSpace.Count
        ' Three inserts, two 椅子 and one 桌子, on one layer. The table has four rows, with data
        ' starting at row 2. Column 0 holds the item number, column 2 the block name and column 3
        ' its count, so 椅子 gets count 2.
        host.Type("idTableBlockIcon", a.Handle & "," & b.Handle & "," & c.Handle, "", "500,500")
        Dim table = Added(Of AcadTable)(before).Single()
        Assert.Equal(4, table.Rows)
        Assert.Equal("設 備 圖 例 說 明", table.GetText(0, 0))
        ' Rows come sorted by the block name's characters.
        Assert.Equal({"1", "桌子", "1"}, {table.GetText(2, 0), table.GetText(2, 2), table.GetText(2, 3)})
        Assert.Equal({"2", "椅子", "2"}, {table.GetText(3, 0), table.GetText(3, 2), table.GetText(3, 3)})
    End Sub

    <Fact>
    Public Sub RegionAreaTableListsEachRegionInPingAndSquareMetres()
        Layer("Z_區域02-客廳")
        Layer("Z_區域01-廚房")
        Dim living = Drawing.ModelSpace.AddEntity(New AcadRegion With {.Area = 1000000})
        living.Layer = "Z_區域02-客廳"
        Dim kitchen = Drawing.ModelSpace.AddEntity(New AcadRegion With {.Area = 16200})
        kitchen.Layer = "Z_區域01-廚房"
        Dim before = Drawing.ModelSpace.Count
        ' Handles are separated by a space here, not a comma. The regions are added 02 first, yet
        ' rows come out 01 then 02.
        host.Type("idTableRegionArea", living.Handle & " " & kitchen.Handle, "", "0,0")
        Dim table = Added(Of AcadTable)(before).Single()
        ' Columns hold the number and room name taken from the layer after the dash, then the two
        ' areas. The last column is the area over 10,000: 16,200 gives 1.62 and 1,000,000 gives
        ' 100.00.
        Assert.Equal({"01", "廚房", "0.50", "1.62"}, Enumerable.Range(0, 4).Select(Function(c) table.GetText(2, c)))
        Assert.Equal({"02", "客廳", "30.86", "100.00"}, Enumerable.Range(0, 4).Select(Function(c) table.GetText(3, c)))
    End Sub

    <Fact>
    Public Sub RegionAreaTableWithNothingSelectedDrawsNoTable()
        Dim before = Drawing.ModelSpace.Count
        ' An empty selection must raise one message mentioning 沒有選取 and add no table.
        Dim messages = host.TypeAnswering(Answer(DialogResult.OK), "idTableRegionArea", "")
        Assert.Contains("沒有選取", messages.Single())
        Assert.Empty(Added(Of AcadTable)(before))
    End Sub

    ' ---- 6. drawing zone ----

    <Fact>
    Public Sub DrawingZoneMakesLocksUnlocksAndDeletesTheFrame()
        host.Type("idDrawZoneDiaShow")
        Dim dialog = Opened(Of Global.draleLia.idDrawZoneDia)()
        Try
            Control(Of RadioButton)(dialog, "idPaperSizeA3").Checked = True
            Control(Of RadioButton)(dialog, "idPoltScale1_50").Checked = True
            Control(Of RadioButton)(dialog, "idPaperSheet2").Checked = True
            ' The click runs inside Answering, so the message box it raises, which must mention
            ' A3, is answered OK. The click's effects are all in place once the call returns.
            Dim messages = Answering(Answer(DialogResult.OK), Sub() Control(Of Button)(dialog, "idDrawZone").PerformClick())
            Assert.Contains("A3", messages.Single())
            Dim frameLayer = Drawing.Layers.Item("0_圖面範圍")
            Assert.True(frameLayer.Lock)
            Assert.False(frameLayer.Plottable)
            Assert.Equal("DIVIDE", frameLayer.Linetype)
            Dim frames = Drawing.ModelSpace.Cast(Of AcadEntity)().Where(Function(e) e.Layer = "0_圖面範圍").ToList()
            Assert.Equal(4, frames.Count)
            ' Limits span 4200 by 2970, and DIMSCALE 5 matches the 1:50 choice. The host log is
            ' searched with a predicate because the zone command sends further commands after the
            ' dimension one.
            Assert.Equal({0.0, 0.0, 4200.0, 2970.0}, CType(Drawing.Limits, Double()).Select(Function(v) Math.Round(v, 6)))
            Assert.Equal(1, CDbl(Drawing.GetVariable("LTSCALE")))
            Assert.Equal(5, CDbl(Drawing.GetVariable("DIMSCALE")))
            Assert.Equal("_tilemode 1 _dimscale 5 _-dimstyle _apply _all", CommandLine.HostLog.Last(Function(h) h.Contains("_dimscale")))

            ' Unlocking also recolours the frame layer to 1.
            Control(Of Button)(dialog, "idDrawZoneUnLock").PerformClick()
            Assert.False(frameLayer.Lock)
            Assert.Equal(1, CInt(frameLayer.color))
            ' Answering Cancel to the delete question must keep all four frame entities; only OK
            ' removes them.
            Answering(Answer(DialogResult.Cancel), Sub() Control(Of Button)(dialog, "idDrawZoneDelete").PerformClick())
            Assert.Equal(4, Drawing.ModelSpace.Cast(Of AcadEntity)().Count(Function(e) e.Layer = "0_圖面範圍"))
            Answering(Answer(DialogResult.OK), Sub() Control(Of Button)(dialog, "idDrawZoneDelete").PerformClick())
            Assert.DoesNotContain(Drawing.ModelSpace.Cast(Of AcadEntity)(), Function(e) e.Layer = "0_圖面範圍")
        Finally
            ' Closing in Finally keeps a failed assertion from leaving the modeless dialog open
            ' for later tests.
            dialog.Close()
        End Try
    End Sub

    ' ---- 7. shapes ----

    <Fact>
    Public Sub ShapeEnvironmentPutsItsMenuAndToolbarUp()
        host.Type("idShape")
        Assert.Contains("建立外形", host.MenuBarNames())
        Assert.True(host.Toolbar("建立外形").Visible)
    End Sub

    <Fact>
    Public Sub ShapeGroupShowsItsReferenceLayersAndNamesAShape()
        Layer("B_天花塗示白色", 7, False)
        Layer("Q_床組", 7, True)
        ' The group makes S_天花 current. It turns the B_ reference layer on and grey (8) and hides
        ' the Q_ furniture layer.
        host.Type("idShapeD")
        Assert.Equal("S_天花", Drawing.ActiveLayer.Name)
        Assert.True(Drawing.Layers.Item("B_天花塗示白色").LayerOn)
        Assert.Equal(8, CInt(Drawing.Layers.Item("B_天花塗示白色").color))
        Assert.False(Drawing.Layers.Item("Q_床組").LayerOn)

        host.Type("idShape05")
        Assert.Equal("S_天花05", Drawing.ActiveLayer.Name)
        Dim dialog = Opened(Of Global.draleLia.idShapeLayerNameDia)()
        Control(Of ComboBox)(dialog, "idRegionComboBox").Text = "客廳"
        Control(Of ComboBox)(dialog, "idObjectComboBox").Text = "平頂天花"
        Dim before = Drawing.ModelSpace.Count
        ' The insertion point is queued before OK is clicked, because the click goes on to place a
        ' label that reads the next point.
        CommandLine.Feed("120,80")
        Control(Of Button)(dialog, "idLayerNameOK").PerformClick()
        Assert.Equal("S_天花05-客廳-平頂天花", Drawing.ActiveLayer.Name)
        Dim label = Added(Of AcadText)(before).Single()
        ' The label holds a field pointing at the new layer's ObjectID, so it keeps showing the
        ' layer name. It is placed on that layer, which is named from group, number, region and
        ' object.
        Assert.Contains("_ObjId " & Drawing.ActiveLayer.ObjectID, label.TextString)
        Assert.Equal("S_天花05-客廳-平頂天花", label.Layer)
    End Sub

    <Fact>
    Public Sub ShapeNameListsOfferTheGroupsNames()
        host.Type("idShapeF")
        host.Type("idShape01")
        Dim dialog = Opened(Of Global.draleLia.idShapeLayerNameDia)()
        Try
            ' The region list must match the file's lines exactly and in order, while the object
            ' list comes from the F group.
            Assert.Equal(IO.File.ReadAllLines(host.DataPath("估算名稱\Z_住宅.txt")), Control(Of ComboBox)(dialog, "idRegionComboBox").Items.Cast(Of String)())
            Assert.Equal({"沙發", "餐桌"}, Control(Of ComboBox)(dialog, "idObjectComboBox").Items.Cast(Of String)())
        Finally
            dialog.Close()
        End Try
        host.Type("idShapeEditName")
        Dim editor = Opened(Of Global.draleLia.idShapeNameEditDia)()
        Dim names = host.DataPath("估算名稱\Shape_傢俱配置.txt")
        ' The original text is captured before saving and written back in Finally, so the edited
        ' list does not carry into other tests.
        Dim original = IO.File.ReadAllText(names)
        Try
            Control(Of TextBox)(editor, "idEditLayerName").Text = "沙發" & vbCrLf & "書桌"
            Control(Of Button)(editor, "idSaveOK").PerformClick()
            Assert.Contains("書桌", IO.File.ReadAllText(names))
        Finally
            editor.Close()
            IO.File.WriteAllText(names, original)
        End Try
    End Sub

    <Fact>
    Public Sub ShapeRenameOutsideAShapeLayerIsRefused()
        host.Type("idShapeA")
        Layer("0")
        Drawing.ActiveLayer = Drawing.Layers.Item("0")
        ' With layer 0 current, rename must refuse with one message and must not open the rename
        ' dialog.
        Dim messages = host.TypeAnswering(Answer(DialogResult.OK), "idShapeRename")
        Assert.Contains("無法編輯", messages.Single())
        Assert.Empty(Application.OpenForms.OfType(Of Global.draleLia.idShapeLayerRenameDia)())
    End Sub

    <Fact>
    Public Sub ShapeRenameGivesTheCurrentShapeANewName()
        host.Type("idShapeC", "idShape02")
        Opened(Of Global.draleLia.idShapeLayerNameDia)().Close()
        ' Renaming the current layer directly stands for a shape that was already named, so the
        ' rename dialog has a region to replace.
        Drawing.ActiveLayer.Name = "S_固定02-客廳-高櫃"
        Dim outline = AddLine("S_固定02-客廳-高櫃", 0, 0, 10, 10)
        host.Type("idShapeRename")
        Dim dialog = Opened(Of Global.draleLia.idShapeLayerRenameDia)()
        Try
            Control(Of ComboBox)(dialog, "idRegionComboBox").Text = "餐廳"
            Control(Of Button)(dialog, "idRenameOK").PerformClick()
            Assert.Equal("S_固定02-餐廳-高櫃", Drawing.ActiveLayer.Name)
            ' The outline follows the renamed layer, since renaming a layer keeps the entities
            ' that are on it.
            Assert.Equal("S_固定02-餐廳-高櫃", outline.Layer)
        Finally
            dialog.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ShapeNameTextLabelsThePickedShape()
        Layer("S_傢俱03-客廳-沙發")
        Dim outline = AddLine("S_傢俱03-客廳-沙發", 0, 0, 10, 10)
        Dim before = Drawing.ModelSpace.Count
        ' Exactly one message appears and is answered Cancel. The label is still placed at 5,5,
        ' with a field reading the picked outline's layer.
        Dim messages = host.TypeAnswering(Answer(DialogResult.Cancel), "idShapeNameTxt", outline.Handle, "5,5", "")
        Assert.Single(messages)
        Dim label = Added(Of AcadText)(before).Single()
        Assert.Equal("%<\AcObjProp Object(%<\_ObjId " & outline.ObjectID & ">%).Layer>%", label.TextString)
        Assert.Equal("S_傢俱03-客廳-沙發", label.Layer)
    End Sub

    <Fact>
    Public Sub ShapeViewsShowAllShapesAndHideExistingWalls()
        Layer("S_景觀01", 10, False)
        Layer("S_原有牆柱01", 10, True)
        Layer("0_區域編號", 9, True)
        host.Type("idShapeRefAll")
        Assert.True(Drawing.Layers.Item("S_景觀01").LayerOn)
        Assert.False(Drawing.Layers.Item("S_原有牆柱01").LayerOn)
        ' The first idShapeAreaOn after idShapeI leaves 0_區域編號 off, the second turns it on, and
        ' idShapeAreaOff turns it off again while S_景觀01 stays on.
        host.Type("idShapeI", "idShapeAreaOn")
        Assert.False(Drawing.Layers.Item("0_區域編號").LayerOn)
        host.Type("idShapeAreaOn")
        Assert.True(Drawing.Layers.Item("0_區域編號").LayerOn)
        host.Type("idShapeAreaOff")
        Assert.True(Drawing.Layers.Item("S_景觀01").LayerOn)
        Assert.False(Drawing.Layers.Item("0_區域編號").LayerOn)
        Layer("Q_書桌", 7, True)
        Layer("B_天花塗示白色", 7, False)
        host.Type("idShapeDrawB")
        Assert.Equal("S_景觀", Drawing.ActiveLayer.Name)
        Assert.True(Drawing.Layers.Item("B_天花塗示白色").LayerOn)
        Assert.False(Drawing.Layers.Item("Q_書桌").LayerOn)
        ' Show-all raises one message answered OK, makes S_00 current and keeps the shape layers
        ' on.
        host.TypeAnswering(Answer(DialogResult.OK), "idShapeShowAll")
        Assert.Equal("S_00", Drawing.ActiveLayer.Name)
        Assert.True(Drawing.Layers.Item("S_景觀01").LayerOn)
    End Sub

    ' ---- 8. layer tools ----

    <Fact>
    Public Sub LayerOneSelectLeavesOnlyThePickedObjectsLayerOn()
        Layer("T05", 5)
        Layer("T06", 6)
        Dim line = AddLine("T06", 0, 0, 5, 5)
        ' Picking a line on T06 makes T06 current and the only layer on. Setting T05 current and
        ' running idLayerOne then isolates T05 the same way.
        host.Type("idLayerOneSelect", line.Handle)
        Assert.Equal("T06", Drawing.ActiveLayer.Name)
        Assert.True(Drawing.Layers.Item("T06").LayerOn)
        Assert.False(Drawing.Layers.Item("T05").LayerOn)
        Drawing.ActiveLayer = Drawing.Layers.Item("T05")
        host.Type("idLayerOne")
        Assert.True(Drawing.Layers.Item("T05").LayerOn)
        Assert.False(Drawing.Layers.Item("T06").LayerOn)
    End Sub

    <Fact>
    Public Sub StandardLayersGoOffAndOnTogether()
        Layer("0_結構牆柱", 1)
        Layer("我的圖層", 3)
        ' Only standard-named layers go off, so 我的圖層 stays on. idLayersOnAll turns them back on
        ' and turns that non-standard layer off.
        host.Type("idLayersOffAll")
        Assert.False(Drawing.Layers.Item("0_結構牆柱").LayerOn)
        Assert.True(Drawing.Layers.Item("我的圖層").LayerOn)
        host.Type("idLayersOnAll")
        Assert.True(Drawing.Layers.Item("0_結構牆柱").LayerOn)
        Assert.False(Drawing.Layers.Item("我的圖層").LayerOn)
    End Sub

    <Fact>
    Public Sub LinetypeAllLoadsEveryLinetypeOfTheFile()
        ' One message mentioning 全部線型 is answered OK. Each listed linetype must then be present,
        ' extra ones being allowed.
        Dim messages = host.TypeAnswering(Answer(DialogResult.OK), "idLinetypeAll")
        Assert.Contains("全部線型", messages.Single())
        Dim names = Drawing.Linetypes.Cast(Of AcadLineType)().Select(Function(t) t.Name).ToList()
        For Each n In {"HIDDEN", "CENTER", "DIVIDE", "DIVIDE2", "冷水管", "電線管", "景觀視聽管線"}
            Assert.Contains(n, names)
        Next
    End Sub
End Class
