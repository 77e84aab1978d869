Imports System.IO
Imports System.Windows.Forms
Imports Autodesk.AutoCAD.Host
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Xunit

''' <summary>Layer conversion, layer export, draw manager and the block tools, run as users do.</summary>
<Collection("host")>
Public Class LayerToolsTests
    ''' <summary>
    ''' The shared collection fixture; dialogs, data files and layers created here stay for later
    ''' tests unless a test removes them.
    ''' </summary>
    Private ReadOnly host As HostFixture

    Public Sub New(host As HostFixture)
        Me.host = host
    End Sub

    ''' <summary>
    ''' Controls.Find searches nested controls, and indexing its result fails if none is found.
    ''' IndexOf gives -1 for a missing entry, which clears the selection instead of selecting it.
    ''' </summary>
    Private Shared Sub Pick(form As Form, list As String, item As String)
        Dim l = CType(form.Controls.Find(list, True)(0), ListBox)
        l.SelectedIndex = l.Items.IndexOf(item)
    End Sub

    ''' <summary>
    ''' This always sets colour, linetype and on/off, so calling it again with a name already in the
    ''' drawing rewrites that layer's state. The tests use that to scramble a layer before a saved
    ''' state is reapplied.
    ''' </summary>
    Private Function Layer(name As String, Optional colour As Integer = 7, Optional isOn As Boolean = True) As AcadLayer
        Dim l = host.Drawing.Layers.Add(name)
        l.color = CType(colour, AcColor)
        l.Linetype = "Continuous"
        l.LayerOn = isOn
        Return l
    End Function

    ''' <summary>A block reference in model space, as the host's INSERT leaves it.</summary>
    Private Function Insert(block As String, onLayer As String, x As Double) As AcadBlockReference
        ' The target layer is made first so the reference can be moved onto it.
        Layer(onLayer)
        ' The reference goes at (x, 0, 0) with scale 1 and no rotation; x keeps references apart.
        Dim r = host.Drawing.ModelSpace.InsertBlock(New Double() {x, 0, 0}, block, 1, 1, 1, 0)
        r.Layer = onLayer
        Return r
    End Function

    Private Shared Function Items(form As Form, list As String) As List(Of String)
        Return CType(form.Controls.Find(list, True)(0), ListBox).Items.Cast(Of Object)().Select(Function(i) CStr(i)).ToList()
    End Function

    <Fact>
    Public Sub ManualConversionMenusMakeTheStandardLayersCurrent()
        ' Three commands are typed in one run: the rename menu, then two XLayer item commands, the
        ' last of which decides the current layer.
        host.Type("idLayersSelectRename", "idXLayerA2", "idXLayer0A172")
        Dim bar = host.MenuBarNames()
        For Each m In {"原有平面", "原有天花", "設計平面", "設計天花"}
            Assert.Contains(m, bar)
        Next
        Assert.True(host.Toolbar("圖層轉換").Visible)
        Dim wall = host.Drawing.Layers.Item("0_結構牆柱")
        Assert.Equal(AcColor.acRed, wall.color)
        Dim eaves = host.Drawing.ActiveLayer
        Assert.Equal("0_原天花屋簷", eaves.Name)
        Assert.Equal(12, CInt(eaves.color))
        Assert.Equal("HIDDEN", eaves.Linetype)
        ' The HIDDEN linetype must be loaded, since the current layer uses it.
        Assert.NotNull(host.Drawing.Linetypes.Find("HIDDEN"))
    End Sub

    <Fact>
    Public Sub AFrozenStandardLayerIsThawedAndMadeCurrent()
        ' Layer 0 is made current so the layer frozen below is not the current one.
        host.Drawing.ActiveLayer = host.Drawing.Layers.Item("0")
        host.Drawing.Layers.Add("Q_辦公設備").Freeze = True
        host.Type("idXLayerA83")
        Assert.Equal("Q_辦公設備", host.Drawing.ActiveLayer.Name)
    End Sub

    <Fact>
    Public Sub MappingFileConvertsLayersToTheStandardNamesAndBack()
        Dim file = host.DataPath("轉換檔案\客戶甲.txt")
        host.Drawing.ActiveLayer = host.Drawing.Layers.Item("0")
        ' 0_窗戶 is removed if present, so the conversion has to create it.
        host.Drawing.Layers.Find("0_窗戶")?.Delete()
        Dim window = Insert("窗", "WINDOW", 0)
        ' WINDOW is given colour 3 so it differs from the default the Layer helper sets.
        Layer("WINDOW", 3)
        host.Type("idLayersAutoRename")
        Dim dia = Opened(Of idLayersExportExchangeDia)()
        SetText(dia, "idExchangeNameTextBox", "客戶甲")
        ' A new mapping file is a copy of the template; the next assert compares the two texts in
        ' full.
        Dim shown = Answering(DialogResult.OK, Sub() Click(dia, "idExchangeNew"))
        Assert.Contains(shown, Function(m) m.Contains("檔案新建完成"))
        Assert.Equal(IO.File.ReadAllText(host.DataPath("我的圖面\draleLia-標準圖層名稱\draleLia-轉換圖層樣版.txt")), IO.File.ReadAllText(file))

        Pick(dia, "idExchangeFileNameListBox", "客戶甲")
        ' Converting renames WINDOW to 0_窗戶, moves the block reference with it and leaves the new
        ' layer off.
        Answering(DialogResult.OK, Sub() Click(dia, "idExchange"))
        Assert.Null(host.Drawing.Layers.Find("WINDOW"))
        Assert.False(host.Drawing.Layers.Item("0_窗戶").LayerOn)
        Assert.Equal("0_窗戶", window.Layer)
        Assert.Contains("_LayerP", CommandLine.HostLog.Last())

        ' Revert restores the client name on both the layer and the reference.
        Answering(DialogResult.OK, Sub() Click(dia, "idRevert"))
        Assert.Null(host.Drawing.Layers.Find("0_窗戶"))
        Assert.NotNull(host.Drawing.Layers.Find("WINDOW"))
        Assert.Equal("WINDOW", window.Layer)
        dia.Close()
    End Sub

    <Fact>
    Public Sub ConvertingToATakenNameIsReportedUnfinished()
        Directory.CreateDirectory(host.DataPath("轉換檔案"))
        ' Records read as standard name, then client name: converting 客戶層 onto the existing 已有層 is
        ' reported as "客戶層 -> 已有層".
        IO.File.WriteAllText(host.DataPath("轉換檔案\撞名.txt"), "已有層, 客戶層")
        Layer("客戶層")
        Layer("已有層")
        host.Type("idLayersAutoRename")
        Dim dia = Opened(Of idLayersExportExchangeDia)()
        Pick(dia, "idExchangeFileNameListBox", "撞名")
        Dim shown = Answering(DialogResult.OK, Sub() Click(dia, "idExchange"))
        Assert.Contains(shown, Function(m) m.Contains("未完成") AndAlso m.Contains("客戶層 -> 已有層"))
        ' The refused layer keeps its client name.
        Assert.NotNull(host.Drawing.Layers.Find("客戶層"))
        dia.Close()
    End Sub

    <Fact>
    Public Sub MappingFilesAreRenamedAndDeleted()
        Dim folder = host.DataPath("轉換檔案")
        Directory.CreateDirectory(folder)
        IO.File.WriteAllText(Path.Combine(folder, "舊名.txt"), "0_窗戶, WINDOW")
        host.Type("idLayersAutoRename")
        Dim dia = Opened(Of idLayersExportExchangeDia)()
        Pick(dia, "idExchangeFileNameListBox", "舊名")
        Click(dia, "idExchangeRename")
        Dim rename = Opened(Of idLayersExchangeRenameDia)()
        ' The rename dialog opens with the selected file name already filled in.
        Assert.Equal("舊名", rename.Controls.Find("idExchangeNameTextBox", True)(0).Text)
        SetText(rename, "idExchangeNewNameTextBox", "新名")
        Click(rename, "OK_Button")
        Assert.True(IO.File.Exists(Path.Combine(folder, "新名.txt")))
        Assert.False(IO.File.Exists(Path.Combine(folder, "舊名.txt")))

        dia = Opened(Of idLayersExportExchangeDia)()
        Pick(dia, "idExchangeFileNameListBox", "新名")
        Answering(DialogResult.OK, Sub() Click(dia, "idExchangeDelete"))
        Assert.False(IO.File.Exists(Path.Combine(folder, "新名.txt")))
        ' Delete removes the entry from the list as well as the file.
        Assert.DoesNotContain("新名", CType(dia.Controls.Find("idExchangeFileNameListBox", True)(0), ListBox).Items.Cast(Of String)())
        dia.Close()
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheTypedFileNotTheSelectedOne()
        Dim folder = host.DataPath("轉換檔案")
        Directory.CreateDirectory(folder)
        IO.File.WriteAllText(Path.Combine(folder, "留下.txt"), "0_窗戶, WINDOW")
        IO.File.WriteAllText(Path.Combine(folder, "刪掉.txt"), "0_窗戶, WINDOW")
        host.Type("idLayersAutoRename")
        Dim dia = Opened(Of idLayersExportExchangeDia)()
        Pick(dia, "idExchangeFileNameListBox", "留下")
        ' The text box and the list selection disagree here, and the typed name decides which file
        ' is deleted.
        SetText(dia, "idExchangeNameTextBox", "刪掉")
        Answering(DialogResult.OK, Sub() Click(dia, "idExchangeDelete"))
        Assert.True(IO.File.Exists(Path.Combine(folder, "留下.txt")))
        Assert.False(IO.File.Exists(Path.Combine(folder, "刪掉.txt")))
        dia.Close()
    End Sub

    <Fact>
    Public Sub StandardLayersAreCreatedFromTheNameList()
        host.Type("idLayersAutoRename")
        Dim dia = Opened(Of idLayersExportExchangeDia)()
        ' The standard layers are built from the name list, from 0_ layers through B_ legend
        ' layers.
        Dim shown = Answering(DialogResult.OK, Sub() Click(dia, "draleLiaLayers"))
        Assert.Contains(shown, Function(m) m.Contains("建立 draleLia 標準圖層 完成"))
        Assert.NotNull(host.Drawing.Layers.Find("0_原建築地界"))
        Assert.NotNull(host.Drawing.Layers.Find("B_圖例說明"))
        dia.Close()
    End Sub

    <Fact>
    Public Sub ExportedLayerStatesAreShownAgainRenamedAndDeleted()
        Layer("方案牆", 5, True)
        Layer("方案燈", 2, False)
        host.Type("idLayersAutoRename")
        Dim dia = Opened(Of idLayersExportExchangeDia)()
        SetText(dia, "idExportNameTextBox", "方案一")
        Answering(DialogResult.OK, Sub() Click(dia, "idExport"))
        Dim lines = IO.File.ReadAllLines(host.DataPath("匯出檔案\方案一.txt"))
        ' Each exported record is name, colour, linetype and 1 or 0 for on or off: 方案牆 is on (1)
        ' and 方案燈 is off (0).
        Assert.Contains("方案牆, 5, Continuous, 1", lines)
        Assert.Contains("方案燈, 2, Continuous, 0", lines)

        Pick(dia, "idExportFileNameListBox", "方案一")
        Click(dia, "idExportRename")
        Dim rename = Opened(Of idLayersExportRenameDia)()
        SetText(rename, "idExportNewNameTextBox", "方案二")
        Click(rename, "OK_Button")
        Assert.False(IO.File.Exists(host.DataPath("匯出檔案\方案一.txt")))

        ' Both layers are changed away from the saved state so that showing it visibly restores
        ' colour 5 and each on/off flag.
        Layer("方案牆", 1, False)
        Layer("方案燈", 1, True)
        dia = Opened(Of idLayersExportExchangeDia)()
        Pick(dia, "idExportFileNameListBox", "方案二")
        Answering(DialogResult.OK, Sub() Click(dia, "idDrawingShow"))
        Assert.Equal(5, CInt(host.Drawing.Layers.Item("方案牆").color))
        Assert.True(host.Drawing.Layers.Item("方案牆").LayerOn)
        Assert.False(host.Drawing.Layers.Item("方案燈").LayerOn)

        ' The dialog is opened again through its command before the delete.
        host.Type("idLayersAutoRename")
        dia = Opened(Of idLayersExportExchangeDia)()
        Pick(dia, "idExportFileNameListBox", "方案二")
        Answering(DialogResult.OK, Sub() Click(dia, "idExportDelete"))
        Assert.False(IO.File.Exists(host.DataPath("匯出檔案\方案二.txt")))
        dia.Close()
    End Sub

    <Fact>
    Public Sub DrawManagerKeepsRenamesShowsAndDeletesLayerStates()
        Layer("管理牆", 4, True)
        host.Type("idDrawManager")
        Dim dia = Opened(Of idDrawManagerDia)()
        SetText(dia, "idDrawNameTextBox", "圖面一")
        Answering(DialogResult.OK, Sub() Click(dia, "idDrawNew"))
        ' The draw manager writes the same record format as export, into the 圖面檔案 folder.
        Assert.Contains("管理牆, 4, Continuous, 1", IO.File.ReadAllLines(host.DataPath("圖面檔案\圖面一.txt")))

        Pick(dia, "idDrawNameListBox", "圖面一")
        Click(dia, "idDrawRename")
        Dim rename = Opened(Of idDrawManagerRenameDia)()
        SetText(rename, "idDrawNewNameTextBox", "圖面二")
        Click(rename, "OK_Button")
        Assert.False(IO.File.Exists(host.DataPath("圖面檔案\圖面一.txt")))

        ' The layer is scrambled before the saved drawing state is shown again.
        Layer("管理牆", 1, False)
        dia = Opened(Of idDrawManagerDia)()
        Pick(dia, "idDrawNameListBox", "圖面二")
        Answering(DialogResult.OK, Sub() Click(dia, "idDrawingShow"))
        Assert.Equal(4, CInt(host.Drawing.Layers.Item("管理牆").color))
        Assert.True(host.Drawing.Layers.Item("管理牆").LayerOn)

        host.Type("idDrawManager")
        dia = Opened(Of idDrawManagerDia)()
        Pick(dia, "idDrawNameListBox", "圖面二")
        Answering(DialogResult.OK, Sub() Click(dia, "idDrawDelete"))
        Assert.False(IO.File.Exists(host.DataPath("圖面檔案\圖面二.txt")))
        dia.Close()
    End Sub

    <Fact>
    Public Sub PickedBlockShowsItsLayerAndCountAndIsRenamed()
        Dim first = Insert("餐椅", "Q_單椅", 0)
        Dim second = Insert("餐椅", "Q_單椅", 50)
        host.Type("idBlockRename")
        Dim dia = Opened(Of idBlockRenameDia)()
        ' The handle is queued on the command line before the click, so the pick prompt reads it
        ' as the chosen object.
        CommandLine.Feed(first.Handle)
        Click(dia, "idGetBlockOne")
        ' The count covers every reference of the picked block, so both insertions count: 2.
        Assert.Equal("2", dia.Controls.Find("idBlocksQut", True)(0).Text)
        Assert.Equal("Q_單椅", dia.Controls.Find("idBlockLayerNameShow", True)(0).Text)
        Assert.Equal("餐椅", dia.Controls.Find("idOldBlockNameLabelShow", True)(0).Text)

        SetText(dia, "idNewBlockNameTextBox", "餐椅甲")
        Click(dia, "idRenameOK")
        Assert.NotNull(host.Drawing.Blocks.Find("餐椅甲"))
        Assert.Null(host.Drawing.Blocks.Find("餐椅"))
        ' The other reference is renamed too, because the rename applies to the block definition
        ' and not only to the picked reference.
        Assert.Equal("餐椅甲", second.Name)
        Assert.True(dia.Controls.Find("idCompleteButton", True)(0).Visible)
        dia.Close()
    End Sub

    <Fact>
    Public Sub BlockNamesWithMarkersOrInUseAreRefused()
        Dim table = Insert("茶几", "Q_方桌几", 0)
        Insert("邊几", "Q_方桌几", 50)
        host.Type("idBlockRename")
        Dim dia = Opened(Of idBlockRenameDia)()
        CommandLine.Feed(table.Handle)
        Click(dia, "idGetBlockOne")
        Dim shown As New List(Of String)
        ' Both names are tried in the same dialog; each refusal is collected from its message box.
        For Each name In {"茶@几", "邊几"}
            SetText(dia, "idNewBlockNameTextBox", name)
            shown.AddRange(Answering(DialogResult.OK, Sub() Click(dia, "idRenameOK")))
        Next
        ' The marker's position is counted from 1: in 茶@几, @ is character 2.
        Assert.Contains(shown, Function(m) m.Contains("第 2 字不可使用特殊符號：@"))
        Assert.Contains(shown, Function(m) m.Contains("【邊几】已經存在"))
        ' Neither refusal renamed the picked block.
        Assert.Equal("茶几", table.Name)
        Assert.NotNull(host.Drawing.Blocks.Find("邊几"))
        dia.Close()
    End Sub

    <Fact>
    Public Sub BlockCounterListsSingleSelectedAndAllBlocksAndRenames()
        Dim sofa = Insert("沙發", "Q_沙發", 0)
        Insert("沙發", "Q_沙發", 100)
        Dim lamp = Insert("檯燈", "G_檯燈", 200)
        Insert("沙發", "Q_原沙發", 300)
        host.Type("idBlocksManage")
        Dim dia = Opened(Of idBlocksManageDia)()
        CommandLine.Feed(sofa.Handle)
        Click(dia, "idGetBlockOne")
        ' A single pick lists every reference of that block, grouped by layer as
        ' name@layer〔count〕: 2 on Q_沙發 and 1 on Q_原沙發. The ordinal sort makes the order fixed.
        Assert.Equal({"沙發@Q_原沙發〔1〕", "沙發@Q_沙發〔2〕"}, Items(dia, "idBlocksListBox").OrderBy(Function(i) i, StringComparer.Ordinal))

        ' Two handles separated by a comma, then an empty line to end the selection; only the
        ' picked references count, so 沙發 shows 1.
        CommandLine.Feed(lamp.Handle & "," & sofa.Handle, "")
        Click(dia, "idGetBlocksMany")
        Assert.Equal({"檯燈@G_檯燈〔1〕", "沙發@Q_沙發〔1〕"}, Items(dia, "idBlocksListBox").OrderBy(Function(i) i, StringComparer.Ordinal))

        Click(dia, "idGetBlocksAll")
        Assert.Contains("沙發@Q_沙發〔2〕", Items(dia, "idBlocksListBox"))
        Pick(dia, "idBlocksListBox", "檯燈@G_檯燈〔1〕")
        Assert.Equal("G_檯燈", dia.Controls.Find("idBlockLayerNameShow", True)(0).Text)
        SetText(dia, "idNewBlockNameTextBox", "立燈")
        Click(dia, "idRenameOK")
        Assert.Equal("立燈", lamp.Name)
        ' The list entry is rebuilt under the new name, with the same layer and count.
        Assert.Contains("立燈@G_檯燈〔1〕", Items(dia, "idBlocksListBox"))
        dia.Close()
    End Sub

    <Fact>
    Public Sub BlockCountsGoToExcelAndToALegendTable()
        Insert("洗手台", "E_臉盆", 0)
        Insert("洗手台", "E_臉盆", 60)
        host.Type("idBlocksManage")
        Dim dia = Opened(Of idBlocksManageDia)()
        Click(dia, "idGetBlocksAll")
        Dim shown = Answering(DialogResult.OK, Sub() Click(dia, "idExcel"))
        Assert.Contains(shown, Function(m) m.Contains("圖塊數量已匯出"))
        ' The sheet checked is the first one of the last workbook opened, which is the one the
        ' export just made.
        Dim sheet = Excel.Workbooks.All.Last().Worksheets(1)
        Assert.StartsWith("圖塊數量 ", sheet.Name)
        ' Data rows start at row 2, one per list entry; columns 1 to 3 hold layer, block and
        ' count.
        Dim rows = Enumerable.Range(2, Items(dia, "idBlocksListBox").Count).Select(Function(r) sheet.Cells(r, 1).Text & "|" & sheet.Cells(r, 2).Text & "|" & sheet.Cells(r, 3).Text).ToList()
        Assert.Contains("E_臉盆|洗手台|2", rows)

        ' The insertion point is queued before the click, so the table's point prompt reads it.
        CommandLine.Feed("1000,500")
        Click(dia, "idTable")
        Dim legend = host.Drawing.ModelSpace.Cast(Of AcadEntity)().OfType(Of AcadTable)().Last()
        Assert.Equal("設 備 圖 例 說 明", legend.GetText(0, 0))
        ' Data rows start at row 2; column 1 holds the block name in angle brackets, column 2 the
        ' name and column 3 the count.
        Assert.Contains(Enumerable.Range(2, legend.Rows - 2), Function(r) legend.GetText(r, 1) = "<洗手台>" AndAlso legend.GetText(r, 2) = "洗手台" AndAlso legend.GetText(r, 3) = "2")
        ' The table's X comes from the typed 1000,500.
        Assert.Equal(1000.0, CType(legend.InsertionPoint, Double())(0))
        dia.Close()
    End Sub

    <Fact>
    Public Sub EmptyOrTakenFileNamesAreRefused()
        Dim folder = host.DataPath("轉換檔案")
        Directory.CreateDirectory(folder)
        IO.File.WriteAllText(Path.Combine(folder, "已有.txt"), "0_窗戶, WINDOW")
        host.Type("idLayersAutoRename")
        Dim dia = Opened(Of idLayersExportExchangeDia)()
        Dim before = Directory.GetFiles(folder).Length
        ' The first click runs with the name box still empty.
        Dim shown = Answering(DialogResult.OK, Sub() Click(dia, "idExchangeNew"))
        SetText(dia, "idExchangeNameTextBox", "已有")
        shown.AddRange(Answering(DialogResult.OK, Sub() Click(dia, "idExchangeNew")))
        shown.AddRange(Answering(DialogResult.OK, Sub() Click(dia, "idExport")))
        ' The three messages must come in this order, one per click.
        Assert.Equal({"轉換圖層檔案名稱不能空白！", "【已有】已經有同名的轉換圖層檔案名稱！", "匯出圖層檔案名稱不能空白！"}, shown)
        Assert.Equal(before, Directory.GetFiles(folder).Length)
        ' The refused New leaves the existing file's text unchanged.
        Assert.Equal("0_窗戶, WINDOW", IO.File.ReadAllText(Path.Combine(folder, "已有.txt")))
        dia.Close()

        host.Type("idDrawManager")
        Dim manager = Opened(Of idDrawManagerDia)()
        Assert.Equal({"圖面檔案名稱不能空白！"}, Answering(DialogResult.OK, Sub() Click(manager, "idDrawNew")))
        manager.Close()
    End Sub

    <Fact>
    Public Sub BadRecordsStopTheRunAndOpenTheFile()
        Directory.CreateDirectory(host.DataPath("轉換檔案"))
        Directory.CreateDirectory(host.DataPath("匯出檔案"))
        IO.File.WriteAllText(host.DataPath("轉換檔案\壞對照.txt"), "隔間甲, PART" & vbCrLf & ", DOOR")
        Layer("PART")
        host.Type("idLayersAutoRename")
        Dim dia = Opened(Of idLayersExportExchangeDia)()
        Pick(dia, "idExchangeFileNameListBox", "壞對照")
        Dim shown = Answering(DialogResult.OK, Sub() Click(dia, "idExchange"))
        Assert.Contains(shown, Function(m) m.Contains("壞對照.txt 檔案不正確。") AndAlso m.Contains("第 2 行錯誤"))
        ' The first record, read before the bad one, was still applied: PART became 隔間甲.
        Assert.NotNull(host.Drawing.Layers.Find("隔間甲"))

        IO.File.WriteAllText(host.DataPath("匯出檔案\壞匯出.txt"), "PART, 0, Continuous, 1")
        dia.Close()
        host.Type("idLayersAutoRename")
        dia = Opened(Of idLayersExportExchangeDia)()
        Pick(dia, "idExportFileNameListBox", "壞匯出")
        shown = Answering(DialogResult.OK, Sub() Click(dia, "idDrawingShow"))
        Assert.Contains(shown, Function(m) m.Contains("第 1 行錯誤，名稱、顏色、線型項目不可以空白或空行"))
        dia.Close()
    End Sub
End Class
