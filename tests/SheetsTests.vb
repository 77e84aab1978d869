Imports System.IO
Imports System.Windows.Forms
Imports Autodesk.AutoCAD.Host
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Xunit

''' <summary>Sheets, scales, plotting and publishing, run as users do.</summary>
<Collection("host")>
Public Class SheetsTests
    ''' <summary>
    ''' Shared fixture of the host collection. The drawing, its layouts and the log persist from one
    ''' test to the next.
    ''' </summary>
    Private ReadOnly host As HostFixture

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this runs before every one. The lock test
    ''' leaves W_視埠 locked, which would make later sheet commands refuse.
    ''' </summary>
    Public Sub New(host As HostFixture)
        Me.host = host
        ' Every test starts from an unlocked sheet layer in paper space of the test drawing.
        host.Drawing.Layers.Add("W_視埠").Lock = False
    End Sub

    ' ---- helpers ----

    ''' <summary>Types the lines while each modal window is answered with the given result; gives the
    ''' texts of the message boxes shown.</summary>
    Private Function Typing(answer As DialogResult, ParamArray lines As String()) As List(Of String)
        ' Setting DialogResult on a modal form closes it with that result. OK therefore accepts,
        ' and Cancel declines, every prompt the lines raise.
        Return host.TypeAnswering(Sub(f) f.DialogResult = answer, lines)
    End Function

    ''' <summary>
    ''' Gives Nothing for an absent layout, which the locked-sheet test relies on.
    ''' </summary>
    Private Function Layout(name As String) As AcadLayout
        Return host.Drawing.Layouts.Find(name)
    End Function

    ''' <summary>
    ''' A layout's viewports are the viewport entities found in its block.
    ''' </summary>
    Private Shared Function Viewports(l As AcadLayout) As List(Of AcadPViewport)
        Return l.Block.Cast(Of AcadEntity)().OfType(Of AcadPViewport)().ToList()
    End Function

    ''' <summary>A fresh sheet of that command, made current.</summary>
    Private Function Sheet(command As String) As AcadLayout
        ' OK accepts any replace prompt. The layout returned is the active one, so the command
        ' must make its new sheet current.
        Typing(DialogResult.OK, command)
        Return host.Drawing.ActiveLayout
    End Function

    ''' <summary>
    ''' The layer is added or reused, then forced to the given colour and visibility, so each test
    ''' sets its own starting state.
    ''' </summary>
    Private Function Layer(name As String, Optional colour As Integer = 7, Optional isOn As Boolean = True) As AcadLayer
        Dim l = host.Drawing.Layers.Add(name)
        l.color = CType(colour, AcColor)
        l.LayerOn = isOn
        Return l
    End Function

    ''' <summary>
    ''' Gives the log entries written after the given count, taken earlier from HostLog.Count.
    ''' </summary>
    Private Function Since(count As Integer) As List(Of String)
        Return CommandLine.HostLog.Skip(count).ToList()
    End Function

    Private Function SheetFile(name As String) As String
        Return host.DataPath("我的圖紙\我的圖紙\" & name)
    End Function

    ''' <summary>The fields of a file written with Write (quoted, comma separated).</summary>
    Private Shared Function Fields(path As String) As String()
        ' Splits on commas and line breaks and drops empty pieces. Quotes stay on each field, so a
        ' line "0","0" gives two fields, each a 0 still wrapped in its quotes.
        Return File.ReadAllText(path).Split({","c, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ' ---- 1. create a sheet ----

    <Fact>
    Public Sub CreatingASheetSetsItsPageInsertsTheTitleBlockAndSizesTheViewportFromTheMargins()
        ' Creates a horizontal A2 sheet, then checks its page setup, title block and viewport.
        Dim l = Sheet("idDrawPaperHA2")
        Assert.Equal("A2_橫框圖紙", l.Name)
        Assert.Equal("DWG To PDF.pc3", l.ConfigName)
        Assert.Equal("ISO_full_bleed_A2_(420.00_x_594.00_MM)", l.CanonicalMediaName)
        Assert.Equal(AcPlotRotation.ac90degrees, l.PlotRotation)
        Assert.Equal("acad.ctb", l.StyleSheet)
        Dim block = l.Block.Cast(Of AcadEntity)().OfType(Of AcadBlockReference)().Single()
        Assert.Equal("A2_橫框圖紙", block.Name)
        ' The A2 margins of idHMview.txt: left 10, right 10, up 10, down 90 on a 594 x 420 sheet.
        Dim vp = Viewports(l).Single()
        ' Width is 594 - 10 - 10 = 574 and height is 420 - 10 - 90 = 320. The centre lies 10 + 574
        ' / 2 = 297 across and 90 + 320 / 2 = 250 up.
        Assert.Equal({297.0, 250.0, 0.0}, CType(vp.Center, Double()))
        Assert.Equal(574.0, vp.Width)
        Assert.Equal(320.0, vp.Height)
        ' The new sheet leaves W_圖說 current.
        Assert.Equal("W_圖說", host.Drawing.ActiveLayer.Name)
    End Sub

    <Fact>
    Public Sub AnExistingSheetIsReplacedOnlyWhenTheUserAgrees()
        ' The first sheet's viewport is kept so a replaced sheet can be told from the original by
        ' identity.
        Dim first = Viewports(Sheet("idDrawPaperNA3")).Single()
        ' Declining the replace prompt must leave the same viewport object in place.
        Dim messages = Typing(DialogResult.Cancel, "idDrawPaperNA3")
        Assert.Contains("已有 A3_無框圖紙", messages.Single())
        Assert.Same(first, Viewports(Layout("A3_無框圖紙")).Single())
        Typing(DialogResult.OK, "idDrawPaperNA3")
        Assert.NotSame(first, Viewports(Layout("A3_無框圖紙")).Single())
        ' Replacing must not leave a second layout with the same name.
        Assert.Equal(1, host.Drawing.Layouts.Cast(Of AcadLayout)().Count(Function(x) x.Name = "A3_無框圖紙"))
    End Sub

    <Fact>
    Public Sub ASetWithoutTheTitleBlockLeavesTheDrawingAsItWas()
        ' The set file names the sheet set in use. 空圖紙組 is a set without the title block, and
        ' Finally writes 我的圖紙 back.
        Dim setFile = host.DataPath("我的圖紙\我的圖紙組.txt")
        File.WriteAllText(setFile, "空圖紙組")
        Try
            Dim before = host.Drawing.Layouts.Count
            Dim messages = Typing(DialogResult.OK, "idDrawPaperVA3")
            Assert.Equal("空圖紙組 無【A3_直框圖紙】！", messages.Single())
            ' A refused sheet adds no layout.
            Assert.Equal(before, host.Drawing.Layouts.Count)
        Finally
            File.WriteAllText(setFile, "我的圖紙")
        End Try
    End Sub

    <Fact>
    Public Sub ASheetInADrawingWithoutTheNotesLayerMakesItCurrentAndLeavesTheViewportLayerOff()
        ' Documents.Add makes a fresh drawing active, and host.Drawing follows it. The test
        ' drawing is made active again in Finally so later tests use it.
        Dim drawing = host.Drawing
        Try
            AcadApplication.Instance.Documents.Add()
            Sheet("idDrawPaperNA0")
            Assert.Equal("W_圖說", host.Drawing.ActiveLayer.Name)
            ' In a drawing that had no notes layer, W_視埠 ends up off.
            Assert.False(host.Drawing.Layers.Item("W_視埠").LayerOn)
        Finally
            AcadApplication.Instance.Documents.ActiveDocument = drawing
        End Try
    End Sub

    <Fact>
    Public Sub AMissingMarginFileIsWrittenWithZerosAndTheViewportFillsTheSheet()
        ' The margin file is deleted for this test, and its shipped text is written back in
        ' Finally.
        Dim margins = SheetFile("idXMview.txt")
        Dim shipped = File.ReadAllText(margins)
        File.Delete(margins)
        Try
            Dim vp = Viewports(Sheet("idDrawPaperNA4")).Single()
            ' With zero margins the viewport covers the full A4 sheet, 297 by 210.
            Assert.Equal(297.0, vp.Width)
            Assert.Equal(210.0, vp.Height)
            ' The rewritten file holds 24 fields, each a 0 in quotes.
            Assert.Equal(Enumerable.Repeat("""0""", 24), Fields(margins))
        Finally
            File.WriteAllText(margins, shipped)
        End Try
    End Sub

    ' ---- 2. protect a sheet ----

    <Fact>
    Public Sub ALockedSheetRefusesNewSheetsAndEditingUntilUnlocked()
        ' A frameless A0 sheet gives this test a sheet to lock.
        Sheet("idDrawPaperNA0")
        Assert.Equal("圖紙已鎖護！", Typing(DialogResult.OK, "idDrawPaperLock").Single())
        Assert.True(host.Drawing.Layers.Item("W_視埠").Lock)
        ' The log length is taken here so the check below only sees what the refused commands
        ' sent.
        Dim log = CommandLine.HostLog.Count
        Assert.Equal("圖紙已鎖護！", Typing(DialogResult.OK, "idDrawPaperVA4S").Single())
        ' The refused vertical A4 sheet must not appear as a layout.
        Assert.Null(Layout("A4_直框圖紙（直式）"))
        Assert.StartsWith("圖紙已鎖護！", Typing(DialogResult.OK, "idDrawPaperEdit").Single())
        ' A refused edit must not send _DDATTE to the host.
        Assert.DoesNotContain("_DDATTE", Since(log))
    End Sub

    <Fact>
    Public Sub UnlockingAsksFirstAndSaysWhenThereIsNothingToUnlock()
        Sheet("idDrawPaperNA0")
        host.Drawing.Layers.Item("W_視埠").Lock = True
        ' Cancel at the confirmation keeps the lock.
        Typing(DialogResult.Cancel, "idDrawPaperUnLock")
        Assert.True(host.Drawing.Layers.Item("W_視埠").Lock)
        Assert.Equal("確定 解除圖紙鎖護？", Typing(DialogResult.OK, "idDrawPaperUnLock").Single())
        Assert.False(host.Drawing.Layers.Item("W_視埠").Lock)
        ' Unlocking a sheet that is not locked gives a different message and no confirmation.
        Assert.Equal("圖紙無鎖護！", Typing(DialogResult.OK, "idDrawPaperUnLock").Single())
    End Sub

    ' ---- 3. drawing scale with its plot style ----

    <Fact>
    Public Sub AScaleSetsTheViewportScaleAndItsPlotStyle()
        Dim l = Sheet("idDrawPaperNA1")
        ' The message names the scale chosen.
        Dim messages = Typing(DialogResult.OK, "idDrawScale1_100")
        Assert.Contains("1 / 100", messages.Single())
        ' 0.1 here and 0.5 for 1_20 below each equal 10 divided by the scale's denominator. The
        ' comparison rounds to 6 decimal places.
        Assert.Equal(0.1, Viewports(l).Single().CustomScale, 6)
        ' The plot style is chosen to match the scale.
        Assert.Equal("acad100.ctb", l.StyleSheet)
        ' The command ends in paper space.
        Assert.False(host.Drawing.MSpace)
    End Sub

    <Fact>
    Public Sub AScaleWithoutTheNotesLayerLeavesTheViewportLayerOffAndNotCurrent()
        Dim drawing = host.Drawing
        Try
            ' The new drawing has no W_圖說, and the viewport layer made here starts on.
            AcadApplication.Instance.Documents.Add()
            Dim vports = Layer("W_視埠")
            Typing(DialogResult.OK, "idDrawScale1_100")
            ' The scale turns the viewport layer off and leaves layer 0 current.
            Assert.False(vports.LayerOn)
            Assert.Equal("0", host.Drawing.ActiveLayer.Name)
        Finally
            AcadApplication.Instance.Documents.ActiveDocument = drawing
        End Try
    End Sub

    <Fact>
    Public Sub AViewportScaleAsksForTheCentreFirst()
        Dim l = Sheet("idDrawPaperNA1")
        Layer("W_圖說")
        ' 500,300 answers the centre prompt. The prompt and the echoed answer appear together in
        ' the printed text.
        Typing(DialogResult.OK, "idDrawScaleVP1_20", "500,300")
        Assert.Contains("請選擇【圖形中心點】：  500,300", CommandLine.Printed)
        Assert.Equal(0.5, Viewports(l).Single().CustomScale, 6)
        Assert.Equal("acad20.ctb", l.StyleSheet)
        ' W_圖說 is made current afterwards.
        Assert.Equal("W_圖說", host.Drawing.ActiveLayer.Name)
    End Sub

    <Fact>
    Public Sub ACancelledCentrePickLeavesTheViewportScaleAsItWas()
        Dim l = Sheet("idDrawPaperNA1")
        Dim scale = Viewports(l).Single().CustomScale
        ' An empty answer cancels the pick, and no message box appears.
        Assert.Empty(Typing(DialogResult.OK, "idDrawScaleVP1_20", ""))
        Assert.Equal(scale, Viewports(l).Single().CustomScale)
        ' acad.ctb is the style the new sheet was given, so neither the scale nor the style
        ' changed.
        Assert.Equal("acad.ctb", l.StyleSheet)
    End Sub

    ' ---- 4. plot style and dimension mode ----

    <Fact>
    Public Sub ColourAndCustomPlotStylesGoToTheSheet()
        Dim l = Sheet("idDrawPaperNA2")
        Assert.Contains("彩色出圖", Typing(DialogResult.OK, "idDrawPaperColor").Single())
        Assert.Equal("acadColor.ctb", l.StyleSheet)
        ' The custom style is checked only through the sheet; its message is not.
        Typing(DialogResult.OK, "idDrawPaperCustom")
        Assert.Equal("acadCustom.ctb", l.StyleSheet)
    End Sub

    <Fact>
    Public Sub DimensionModeDimensionsOnTheSheet()
        Sheet("idDrawPaperNA2")
        Dim log = CommandLine.HostLog.Count
        Assert.Contains("圖紙空間", Typing(DialogResult.OK, "idDrawPaperDim").Single())
        Assert.Equal("W_標註尺寸", host.Drawing.ActiveLayer.Name)
        ' Both host commands must be sent in exactly this form.
        Assert.Contains("_tilemode 0 _.PSPACE _dimscale 1", Since(log))
        Assert.Contains("_-toolbar 標註 _s", Since(log))
    End Sub

    ' ---- 5. viewport and view tools ----

    <Fact>
    Public Sub ViewportToolsShowTheViewportLayerAndHandTheHostItsCommand()
        Sheet("idDrawPaperNA2")
        Layer("W_圖說")
        Layer("W_圖框")
        Dim log = CommandLine.HostLog.Count
        host.Type("idDrawPaperVport")
        Dim vports = host.Drawing.Layers.Item("W_視埠")
        ' The viewport tool shows W_視埠, colours it red and makes it current.
        Assert.True(vports.LayerOn)
        Assert.Equal(AcColor.acRed, vports.color)
        Assert.Same(vports, host.Drawing.ActiveLayer)
        ' The two viewport commands leave W_圖框 current.
        host.Type("idDrawPaperNewVport", "idDrawPaperObjectVport")
        Assert.Equal("W_圖框", host.Drawing.ActiveLayer.Name)
        host.Type("idDrawPaperView")
        ' The view tool works in model space inside the viewport. The edit that follows returns to
        ' paper space.
        Assert.True(host.Drawing.MSpace)
        host.Type("idDrawPaperViewName")
        Typing(DialogResult.OK, "idDrawPaperEdit")
        Assert.Equal(AcColor.acRed, host.Drawing.Layers.Item("W_圖說").color)
        Assert.False(host.Drawing.MSpace)
        Dim sent = Since(log)
        ' _adcclose entries are filtered out, so exactly these four host commands must remain, in
        ' this order.
        Assert.Equal({"_VPORTS", "_-VPORTS _O", "_DDVIEW", "_DDATTE"}, sent.Where(Function(s) s <> "_adcclose").ToArray())
    End Sub

    ' ---- 6. viewport margins ----

    <Fact>
    Public Sub EditedMarginsAreSavedAndUsedByTheNextSheet()
        ' The shipped margins are restored in Finally because the edit writes to the file.
        Dim margins = SheetFile("idVMview.txt")
        Dim shipped = File.ReadAllText(margins)
        Try
            host.Type("idEditVMview")
            Dim dialog = Opened(Of Global.draleLia.idEditVMviewDia)()
            ' The vertical dialog shows the shipped A3 right margin, 70.
            Assert.Equal("70", Find(Of TextBox)(dialog, "A3_RightTextBox").Text)
            Find(Of TextBox)(dialog, "A3_LeftTextBox").Text = "30"
            ' The click runs with windows answered OK. The complete button becoming visible
            ' afterwards marks a save.
            Answering(DialogResult.OK, Sub() Find(Of Button)(dialog, "idMviewOK").PerformClick())
            Assert.True(Find(Of Button)(dialog, "idMviewCompleteButton").Visible)
            dialog.Close()
            ' Field 12 holds the A3 left margin. The asserts of the next test put A0 left at field
            ' 0 and A4S down at field 23.
            Assert.Equal("""30""", Fields(margins)(12))
            Dim vp = Viewports(Sheet("idDrawPaperVA3")).Single()
            ' With left 30 and right 70, the viewport is 420 - 30 - 70 = 320 wide, and its centre
            ' sits at 30 + 320 / 2 = 190.
            Assert.Equal(320.0, vp.Width)
            Assert.Equal(190.0, CType(vp.Center, Double())(0))
        Finally
            File.WriteAllText(margins, shipped)
        End Try
    End Sub

    <Fact>
    Public Sub AMarginPastItsRangeIsRefusedAndNothingIsSaved()
        Dim margins = SheetFile("idVMview.txt")
        Dim before = File.ReadAllText(margins)
        host.Type("idEditVMview")
        Dim dialog = Opened(Of Global.draleLia.idEditVMviewDia)()
        ' 600 lies past 594, the top of the A1 range.
        Find(Of TextBox)(dialog, "A1_UpTextBox").Text = "600"
        Dim messages = Answering(DialogResult.OK, Sub() Find(Of Button)(dialog, "idMviewOK").PerformClick())
        ' The dialog is closed before the asserts, so a failing assert does not leave it open.
        dialog.Close()
        Assert.Equal("A1 圖框圖紙" & vbNewLine & "請輸入適當邊距大小：0 ~ 594", messages.Single())
        ' A refused value leaves the file exactly as it was.
        Assert.Equal(before, File.ReadAllText(margins))
    End Sub

    <Fact>
    Public Sub HorizontalAndFramelessMarginDialogsSaveTheirOwnFiles()
        For Each kind In {"H", "X"}
            Dim margins = SheetFile("id" & kind & "Mview.txt")
            Dim shipped = File.ReadAllText(margins)
            Try
                host.Type("idEdit" & kind & "Mview")
                ' The H dialog is cast to Form so both branches of If give one type.
                Dim dialog = If(kind = "H", CType(Opened(Of Global.draleLia.idEditHMviewDia)(), Form), Opened(Of Global.draleLia.idEditXMviewDia)())
                ' A valid A4S bottom margin is entered together with an invalid A0 left margin.
                Find(Of TextBox)(dialog, "A4S_DownTextBox").Text = "25"
                Find(Of TextBox)(dialog, "A0_LeftTextBox").Text = "-1"
                ' -1 lies below the A0 range 0 ~ 840, so the save is refused.
                Assert.Contains("0 ~ 840", Answering(DialogResult.OK, Sub() Find(Of Button)(dialog, "idMviewOK").PerformClick()).Single())
                ' The refusal saves nothing, not even the valid 25.
                Assert.Equal(shipped, File.ReadAllText(margins))
                Find(Of TextBox)(dialog, "A0_LeftTextBox").Text = "12"
                ' With 12 in range, the save goes through without raising a window.
                Find(Of Button)(dialog, "idMviewOK").PerformClick()
                dialog.Close()
                Dim saved = Fields(margins)
                ' Field 0 is the A0 left margin and field 23 is the A4S bottom margin.
                Assert.Equal({"""12""", """25"""}, {saved(0), saved(23)})
            Finally
                File.WriteAllText(margins, shipped)
            End Try
        Next
    End Sub

    ' ---- 7. sheet templates ----

    <Fact>
    Public Sub EditingSheetsPutsItsMenusAndToolbarUp()
        host.Type("idEditPaper")
        Dim bar = host.MenuBarNames()
        Assert.Contains("開啟圖紙", bar)
        Assert.Contains("繪製圖紙", bar)
        Assert.Contains("編輯圖名", bar)
        Assert.True(host.Toolbar("繪製圖紙").Visible)
        Dim items = AcadApplication.Instance.MenuBar.Item("開啟圖紙").Cast(Of AcadPopupMenuItem)()
        ' Macros end with a carriage return, so the exact text compared includes vbCr.
        Assert.Contains(items, Function(i) i.Macro = "idEditPaperHA1" & vbCr)
    End Sub

    <Fact>
    Public Sub ATemplateOpensAsItsOwnDrawing()
        Dim drawing = host.Drawing
        Try
            ' The template must become the active document, checked by its name and by a W_圖框
            ' entity in its model space.
            host.Type("idEditPaperHA1")
            Dim template = AcadApplication.Instance.ActiveDocument
            Assert.Equal("A1_橫框圖紙.dwg", template.Name)
            Assert.Contains(template.ModelSpace.Cast(Of AcadEntity)(), Function(e) e.Layer = "W_圖框")
        Finally
            ' The test drawing is made active again before the set file is changed.
            AcadApplication.Instance.Documents.ActiveDocument = drawing
        End Try
        Dim setFile = host.DataPath("我的圖紙\我的圖紙組.txt")
        File.WriteAllText(setFile, "空圖紙組")
        Try
            ' With a set that lacks the template, the command reports it and the active document
            ' stays the same.
            Assert.Equal("空圖紙組 無【A1_橫框圖紙】圖檔！", Typing(DialogResult.OK, "idEditPaperHA1").Single())
            Assert.Same(drawing, AcadApplication.Instance.ActiveDocument)
        Finally
            File.WriteAllText(setFile, "我的圖紙")
        End Try
    End Sub

    <Fact>
    Public Sub AnEmptySetFileLeavesLaterTemplatesWorking()
        Dim setFile = host.DataPath("我的圖紙\我的圖紙組.txt")
        ' The template command is run against an empty set file, with any message answered OK.
        File.WriteAllText(setFile, "")
        Try
            Typing(DialogResult.OK, "idEditPaperHA1")
        Finally
            File.WriteAllText(setFile, "我的圖紙")
        End Try
        Dim drawing = host.Drawing
        Try
            ' Once the set is restored the same template must open again, so the empty set left
            ' nothing behind.
            host.Type("idEditPaperHA1")
            Assert.Equal("A1_橫框圖紙.dwg", AcadApplication.Instance.ActiveDocument.Name)
        Finally
            AcadApplication.Instance.Documents.ActiveDocument = drawing
        End Try
    End Sub

    <Fact>
    Public Sub MarginsSavedToAMissingSetAreNotShownAsSaved()
        Dim setFile = host.DataPath("我的圖紙\我的圖紙組.txt")
        ' Each dialog's OK runs while the set file names a set that does not exist.
        File.WriteAllText(setFile, "空圖紙組")
        Try
            For Each kind In {"V", "H", "X"}
                host.Type("idEdit" & kind & "Mview")
                ' Last picks the newest open window whose type has that dialog's name.
                Dim dialog = Application.OpenForms.Cast(Of Form)().Last(Function(f) f.GetType().Name = "idEdit" & kind & "MviewDia")
                Find(Of Button)(dialog, "idMviewOK").PerformClick()
                Dim saved = Find(Of Button)(dialog, "idMviewCompleteButton").Visible
                dialog.Close()
                ' The complete button must stay hidden when the save could not reach the set.
                Assert.False(saved, kind)
            Next
        Finally
            File.WriteAllText(setFile, "我的圖紙")
        End Try
    End Sub

    <Fact>
    Public Sub APaperSizeDrawsItsFrameAndSetsTheLimits()
        ' The frame is the first entity added after this count.
        Dim before = host.Drawing.ModelSpace.Count
        Dim messages = Typing(DialogResult.OK, "idPaperA2")
        Dim frame = CType(host.Drawing.ModelSpace.Item(before), AcadLWPolyline)
        Assert.Equal("W_圖紙", frame.Layer)
        Assert.True(frame.Closed)
        ' The frame is a closed polyline from the origin, 594 wide and 420 high, and the limits
        ' cover the same box.
        Assert.Equal({0.0, 0, 0, 420, 594, 420, 594, 0}, CType(frame.Coordinates, Double()))
        Assert.Equal({0.0, 0, 594, 420}, CType(host.Drawing.Limits, Double()))
        ' The sheet layer must not plot.
        Assert.False(host.Drawing.Layers.Item("W_圖紙").Plottable)
        Assert.Contains("圖紙尺寸：A2", messages.Single())
    End Sub

    ' ---- 8. single-sheet plot ----

    <Fact>
    Public Sub APlotShowsOnlyTheLayersItsFilesNameThenPreviews()
        ' Each layer starts in the opposite state from what the B plot is expected to give it.
        Dim lamp = Layer("G_吊式燈", 3, False)
        Dim other = Layer("Q_沙發", 7, True)
        Dim elevation = Layer("Y_立面", 2, False)
        Layer("W_B", 1, False)
        Dim log = CommandLine.HostLog.Count
        host.Type("idPlotB")
        Assert.True(lamp.LayerOn)
        ' The plot makes G_吊式燈 white as well as turning it on.
        Assert.Equal(AcColor.acWhite, lamp.color)
        Assert.False(other.LayerOn)
        Assert.True(elevation.LayerOn)
        ' W_B is left current.
        Assert.Same(host.Drawing.Layers.Item("W_B"), host.Drawing.ActiveLayer)
        ' The plot ends by asking the host for a preview.
        Assert.Equal("_preview", Since(log).Last())
    End Sub

    <Fact>
    Public Sub ABadPlotRecordStopsTheFileAndOpensItForEditing()
        Dim file = host.DataPath("我的圖面\出圖圖面\PlotXB_原有天花拆除圖.txt")
        Dim shipped = IO.File.ReadAllText(file)
        ' The first record uses a wildcard that matches E_浴缸, and the second has an empty name.
        IO.File.WriteAllText(file, """E_*"",2,""CONTINUOUS"",#TRUE#" & vbCrLf & """"",3,""CONTINUOUS"",#TRUE#")
        Try
            Dim bath = Layer("E_浴缸", 7, False)
            Dim elevation = Layer("Y_立面", 2, False)
            Dim messages = Typing(DialogResult.OK, "idPlotXB")
            Assert.Contains("第 2 行錯誤", messages.Single())
            ' E_浴缸 is shown by the first record before the error stops the file.
            Assert.True(bath.LayerOn)
            ' Y_立面, which a completed plot turns on, stays off here.
            Assert.False(elevation.LayerOn)
        Finally
            IO.File.WriteAllText(file, shipped)
        End Try
    End Sub

    <Fact>
    Public Sub ACustomPlanPlotKeepsOnlyTheSheetLayersOfItsOwn()
        ' W_A belongs to another plan. The custom plot turns it off while turning W_圖框 on.
        Dim plan = Layer("W_A", 8, True)
        Dim frame = Layer("W_圖框", 7, False)
        Dim wall = Layer("0_隔間牆", 1, False)
        Layer("W_S", 1, False)
        Dim log = CommandLine.HostLog.Count
        host.Type("idPlotS")
        Assert.False(plan.LayerOn)
        Assert.True(frame.LayerOn)
        Assert.False(wall.LayerOn)
        ' W_S, the plot's own sheet layer, is left current.
        Assert.Equal("W_S", host.Drawing.ActiveLayer.Name)
        Assert.Equal("_preview", Since(log).Last())
    End Sub

    <Fact>
    Public Sub ACustomPlanPlotWithoutItsOwnLayerLeavesTheDimensionLayerAsItWas()
        ' The dimension layer starts off in colour 3, with layer 0 current and W_S removed.
        Dim dimensions = Layer("W_標註尺寸", 3, False)
        host.Drawing.ActiveLayer = host.Drawing.Layers.Item("0")
        host.Drawing.Layers.Find("W_S")?.Delete()
        host.Type("idPlotS")
        ' Without W_S, the plot leaves the dimension layer on in colour 3 and layer 0 current.
        Assert.True(dimensions.LayerOn)
        Assert.Equal(3, CInt(dimensions.color))
        Assert.Equal("0", host.Drawing.ActiveLayer.Name)
    End Sub

    ' ---- 9. reference overlays ----

    <Fact>
    Public Sub AReferenceOverlayShowsItsLayersGreyThenPreviews()
        ' E_馬桶 starts red and turned off.
        Dim bath = Layer("E_馬桶", 1, False)
        Dim log = CommandLine.HostLog.Count
        host.Type("idPlotRefE")
        Assert.True(bath.LayerOn)
        ' The overlay shows the layer in colour 8.
        Assert.Equal(CType(8, AcColor), bath.color)
        Assert.Equal("_preview", Since(log).Last())
    End Sub

    ' ---- 10. batch publish ----

    <Fact>
    Public Sub PublishingPreviewsAndPlotsEachTickedSheetUnderItsOwnName()
        ' A frameless A1 sheet gives the layout whose name the publish changes for each drawing.
        Dim l = Sheet("idDrawPaperNA1")
        host.Type("idPublish")
        Dim dialog = Opened(Of Global.draleLia.idMainPublish)()
        Find(Of CheckBox)(dialog, "idPlotA").Checked = True
        Find(Of CheckBox)(dialog, "idPlot0A").Checked = True
        Find(Of CheckBox)(dialog, "idPlotFrame").Checked = True
        ' While the publish dialog is open, W_視埠 does not plot.
        Assert.False(host.Drawing.Layers.Item("W_視埠").Plottable)
        Dim log = CommandLine.HostLog.Count
        ' Three boxes are ticked but only two previews follow, one for A and one for 0A.
        Dim messages = Answering(DialogResult.OK, Sub() Find(Of Button)(dialog, "idAutoPreview").PerformClick())
        Assert.Contains("共預覽 2 張圖面", messages.Single())
        Dim media = ", device DWG To PDF.pc3, media ISO_full_bleed_A1_(594.00_x_841.00_MM), style acad.ctb"
        ' Each entry names the layout as the sheet name, a dash, the type key and the plan title,
        ' followed by the device, media and style.
        Assert.Equal({"preview: layout A1_無框圖紙-A平面配置圖" & media, "preview: layout A1_無框圖紙-0A原有平面配置圖" & media}, Since(log).ToArray())
        ' After the preview the layout has its own name back.
        Assert.Equal("A1_無框圖紙", l.Name)
        log = CommandLine.HostLog.Count
        Find(Of CheckBox)(dialog, "idPlotA").Checked = False
        ' With A unticked, only the 0A drawing is plotted.
        Answering(DialogResult.OK, Sub() Find(Of Button)(dialog, "idAutoPlotDraw").PerformClick())
        Assert.Equal({"plot: layout A1_無框圖紙-0A原有平面配置圖" & media}, Since(log).ToArray())
        Find(Of Button)(dialog, "idAutoPlotQuit").PerformClick()
        ' Quitting the dialog makes W_視埠 plottable again.
        Assert.True(host.Drawing.Layers.Item("W_視埠").Plottable)
    End Sub
End Class
