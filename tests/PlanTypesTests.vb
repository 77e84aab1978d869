Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports Autodesk.AutoCAD.Host
Imports Autodesk.AutoCAD.Interop
Imports Xunit

''' <summary>
''' The drawing types A–D, 0A and 0B (floor, ceiling, layout and material plans, existing plans),
''' typed on the command line as users do.
''' </summary>
<Collection("host")>
Public Class PlanTypesTests
    ''' <summary>
    ''' Shared fixture from the xUnit "host" collection. Every test here drives one host and one
    ''' drawing, so layers, menus and log entries left by one test are still there for the next, and
    ''' tests in the collection do not run in parallel.
    ''' </summary>
    Private ReadOnly host As HostFixture

    ''' <summary>Each type's command suffix, its menu, its settings file, its legend item and layer
    ''' and an item that only sets a layer.</summary>
    Private Shared ReadOnly Types As (Key As String, Menu As String, File As String, Legend As String, LegendLayer As String, Item As String)() = {
        ("A", "平面配置圖", "A_平面配置圖", "A178", "A_圖例說明", "A2"),
        ("B", "天花配置圖", "B_天花配置圖", "B39", "B_圖例說明", "B1"),
        ("C1", "平面放樣圖", "C1_平面尺寸放樣圖", "C139", "C1_圖例說明", "C11"),
        ("C2", "天花放樣圖", "C2_天花尺寸放樣圖", "C28", "C2_圖例說明", "C21"),
        ("C3", "天設放樣圖", "C3_天花設備放樣圖", "C38", "C3_圖例說明", "C31"),
        ("D1", "天花材料圖", "D1_天花材料標示圖", "D17", "D1_圖例說明", "D11"),
        ("D2", "牆面材料圖", "D2_牆面材料標示圖", "D27", "D2_圖例說明", "D21"),
        ("D3", "地坪材料圖", "D3_地坪材料標示圖", "D317", "D3_圖例說明", "D31"),
        ("0A", "原有平面圖", "0A_原有平面配置圖", "0A178", "A_原圖例說明", "0A2"),
        ("0B", "原有天花圖", "0B_原有天花配置圖", "0B39", "B_原圖例說明", "0B1")}

    ''' <summary>
    ''' The exact log entry expected when a fill layer becomes current. The item and fill tests
    ''' compare LastNavigation against it for equality, so its separators and path must match what
    ''' the commands write.
    ''' </summary>
    Private Const Pattern As String = "_adcenter | _adcnavigate | C:\室內設計中心\圖面型式\acadiso.pat"

    Public Sub New(host As HostFixture)
        Me.host = host
    End Sub

    ''' <summary>
    ''' Names recur across loop passes and tests (立面T20 on every pass of the first test, for
    ''' example). Each call therefore relies on Layers.Add handing back the layer already in the
    ''' drawing rather than failing.
    ''' </summary>
    Private Function Layer(name As String) As Common.AcadLayer
        Return host.Drawing.Layers.Add(name)
    End Function

    ''' <summary>The commands that the items of a menu and its submenus type.</summary>
    Private Shared Function Macros(menu As AcadPopupMenu) As List(Of String)
        ' Walks the menu depth first. Type 2 items are submenus and are searched in turn, Type 0
        ' items give their macro, and items of any other type add nothing.
        Dim found As New List(Of String)
        For Each item As AcadPopupMenuItem In menu
            If item.Type = 2 Then found.AddRange(Macros(item.SubMenu))
            ' The carriage returns that end a macro are removed first, then surrounding spaces, so
            ' idDrawA2 followed by a CR comes back as idDrawA2 and can be matched to a command
            ' name.
            If item.Type = 0 Then found.Add(item.Macro.TrimEnd(ChrW(13)).Trim())
        Next
        Return found
    End Function

    ' ---- 1. Switch drawing type ----

    <Fact>
    Public Sub SwitchingTypePutsItsMenuOnTheBarAndResetsLayersFromItsSettingsAndThePens()
        ' Each pass starts from the layers the pass before left behind, so every layer is put back
        ' into a wrong state before the switch.
        For Each t In Types
            ' The last record: the ceiling types' overlays, added on every second switch, shade doors.
            Dim last = Regex.Match(File.ReadAllText(host.SettingsPath(t.File)), "^""([^""]+)"",(\d+),""([^""]+)"",[^\n]*$", RegexOptions.Multiline Or RegexOptions.RightToLeft)
            ' The listed layer starts in colour 5 and turned off, so the switch has to be seen
            ' restoring both from the record.
            Dim listed = Layer(last.Groups(1).Value)
            listed.color = 5 : listed.LayerOn = False
            ' YZ_立面大樣圖 lists the standard pens; its names match any layer that ends in them.
            Dim pen = Layer("立面T20")
            pen.color = 5 : pen.LayerOn = False
            ' A layer named in neither the settings nor the pens is left on, and the switch is
            ' expected to turn it off.
            Dim other = Layer("測試_其它圖層")
            other.LayerOn = True
            ' Layer 0 is recoloured and turned off so the switch must make it current, colour 7
            ' and on again.
            Dim zero = host.Drawing.Layers.Item("0")
            zero.color = 3 : zero.LayerOn = False
            host.TypeQuietly("idDraw" & t.Key)
            Dim bar = host.MenuBarNames()
            Assert.Contains(t.Menu, bar)
            Assert.Contains("圖紙比列", bar)
            Assert.Contains("列印出圖", bar)
            ' Exactly one of the ten type menus may be on the bar, so the previous pass's menu
            ' must have been taken off.
            Assert.Single(bar.Where(Function(n) Types.Any(Function(o) o.Menu = n)))
            Assert.Equal(CInt(last.Groups(2).Value), CInt(listed.color))
            Assert.Equal(last.Groups(3).Value, listed.Linetype)
            Assert.True(listed.LayerOn, t.Key)
            ' Colour 251 and the on state come from the pens list, not from the type's own
            ' settings.
            Assert.Equal(251, CInt(pen.color))
            Assert.True(pen.LayerOn, t.Key)
            Assert.False(other.LayerOn, t.Key)
            Assert.Equal("0", host.Drawing.ActiveLayer.Name)
            Assert.Equal(7, CInt(zero.color))
            Assert.True(zero.LayerOn, t.Key)
            ' The menu is built once; switching again puts the same menu back.
            Dim menu = AcadApplication.Instance.MenuGroups.Item(0).Menus.Item(t.Menu)
            ' The item count is taken before a second switch to the same type and must match
            ' afterwards. A menu built twice would hold more items.
            Dim count = menu.Count
            host.TypeQuietly("idDraw" & t.Key)
            Assert.Equal(count, AcadApplication.Instance.MenuGroups.Item(0).Menus.Item(t.Menu).Count)
        Next
    End Sub

    ' ---- 2. Item → layer current and library opened ----

    <Fact>
    Public Sub EveryItemOfTheTypeMenusMakesItsLayerCurrentAndOpensItsLibrary()
        For Each t In Types
            host.TypeQuietly("idDraw" & t.Key)
            ' After the switch puts the type's menu in place, this gathers every command that menu
            ' reaches, including those in submenus.
            Dim items = Macros(AcadApplication.Instance.MenuGroups.Item(0).Menus.Item(t.Menu))
            Assert.NotEmpty(items)
            For Each c In items
                ' The macro must name a registered command. The failure message pairs the menu
                ' with the command.
                Assert.True(CommandLine.IsCommand(c), t.Menu & " → " & c)
                ' The overlays, the legend and area helpers and the stop item have tests of their
                ' own; the 檢視 items recolour the walls and make no layer current.
                If c.StartsWith("idDrawRef") OrElse c.EndsWith("DCoff") OrElse c.EndsWith("178") OrElse
                   c.EndsWith("179") OrElse c = "idDraw" & t.Legend OrElse c = "idDrawA161" OrElse c = "idDrawA0161" Then Continue For
                ' The log length is taken before each item, so LastNavigation only sees entries
                ' that item wrote.
                Dim since = CommandLine.HostLog.Count
                host.TypeQuietly(c)
                Dim current = host.Drawing.ActiveLayer
                ' An item must leave a layer other than 0 current and turned on.
                Assert.True(current.Name <> "0" AndAlso current.LayerOn, c & " → " & current.Name)
                Dim library = LastNavigation(since)
                Assert.True(library IsNot Nothing, c & " opened no library")
                ' Fill layers open the hatch patterns; the others their block library.
                Assert.True(If(current.Name.Contains("塗示"), library = Pattern, library.EndsWith(".dwg\圖塊")), c & " → " & library)
            Next
        Next
        ' Colour 3 here lets the A2 item below be seen shading this layer to 14.
        Layer("0_原結構牆柱").color = 3
        Dim before = CommandLine.HostLog.Count
        ' Switches to type A and runs its item in one call, so the item acts under the A settings.
        host.TypeQuietly("idDrawA", "idDrawA3")
        Assert.Equal("0_隔間牆", host.Drawing.ActiveLayer.Name)
        Assert.Equal(1, CInt(host.Drawing.ActiveLayer.color))
        ' The whole navigation line is checked. The library file carries the same name as the
        ' layer made current.
        Assert.Equal("_adcenter | _adcnavigate | C:\室內設計中心\平面圖庫\0_隔間牆.dwg\圖塊", LastNavigation(before))
        ' An existing element's layer is shaded; the boundary's linetype comes from acadiso.lin.
        host.TypeQuietly("idDrawA2")
        ' 14 is the colour an existing element's layer is shaded to.
        Assert.Equal(14, CInt(host.Drawing.Layers.Item("0_原結構牆柱").color))
        host.TypeQuietly("idDrawA1")
        Assert.Equal("建築地界", host.Drawing.ActiveLayer.Linetype)
        Assert.NotNull(host.Drawing.Linetypes.Find("建築地界"))
    End Sub

    ' ---- 3. Fill layers in greys ----

    <Fact>
    Public Sub FillItemsMakeTheirGreyLayerCurrentAndOpenThePatterns()
        ' Index n picks the grey for both fill runs below, so this order must follow the command
        ' numbers.
        Dim greys = {"黑色", "暗灰", "深灰", "中灰", "淺灰", "淡灰", "白色"}
        ' Both wall layers start in colour 3 so each fill item has to be seen resetting them.
        Layer("0_原隔間牆").color = 3
        Layer("0_隔間牆").color = 3
        host.TypeQuietly("idDrawA")
        For n = 0 To 6
            Dim since = CommandLine.HostLog.Count
            ' The wall fills are idDrawA162 to idDrawA168. For example, n = 0 gives idDrawA162 and
            ' the layer SN_新隔間牆塗示黑色.
            host.TypeQuietly("idDrawA" & (162 + n))
            Assert.Equal("SN_新隔間牆塗示" & greys(n), host.Drawing.ActiveLayer.Name)
            Assert.Equal(Pattern, LastNavigation(since))
            ' Every wall fill shades 0_原隔間牆 to 14 and gives 0_隔間牆 colour 1.
            Assert.Equal(14, CInt(host.Drawing.Layers.Item("0_原隔間牆").color))
            Assert.Equal(1, CInt(host.Drawing.Layers.Item("0_隔間牆").color))
        Next
        ' The floor fills, in a drawing without the frame layer: the existing fill layer stays shaded.
        host.Drawing.Layers.Find("A_地材外框圖案")?.Delete()
        For n = 0 To 6
            Dim existing = Layer("A_原地材材料塗示" & greys(n))
            existing.color = 3
            ' The floor fills are idDrawA104 to idDrawA110. For example, n = 6 gives idDrawA110
            ' and A_地材材料塗示白色.
            host.TypeQuietly("idDrawA" & (104 + n))
            Assert.Equal("A_地材材料塗示" & greys(n), host.Drawing.ActiveLayer.Name)
            Assert.Equal(14, CInt(existing.color))
        Next
    End Sub

    ' ---- 4. Legend and area helpers ----

    <Fact>
    Public Sub LegendMakesTheLegendLayerCurrentAndOpensTheBlocksManager()
        ' A block is added before the loop so the drawing holds a user block whenever the manager
        ' opens.
        host.Drawing.Blocks.Add(New Double() {0, 0, 0}, "測試圖塊")
        For Each t In Types
            ' Switch first, then the legend item, so the legend layer checked belongs to the type
            ' just chosen.
            host.TypeQuietly("idDraw" & t.Key, "idDraw" & t.Legend)
            Assert.Equal(t.LegendLayer, host.Drawing.ActiveLayer.Name)
            Dim dialogs = Application.OpenForms.OfType(Of Global.draleLia.idBlocksManageDia)().ToList()
            ' Checking that exactly one manager is open, then closing it, keeps each pass from
            ' counting the window left by the pass before.
            Assert.True(dialogs.Count = 1, t.Legend)
            dialogs(0).Close()
        Next
    End Sub

    <Fact>
    Public Sub AreaHelpersShowTheAreaLayersAndOpenTheAreaTable()
        ' The area layer starts off, and the helper must turn it on.
        Dim area = Layer("Z_結構01-客廳")
        area.LayerOn = False
        host.TypeQuietly("idDrawA", "idDrawA179")
        Assert.Equal("A_圖例說明", host.Drawing.ActiveLayer.Name)
        Assert.True(area.LayerOn)
        ' Single fails when no area table window is open or when more than one is.
        Dim dialog = Application.OpenForms.OfType(Of Global.draleLia.idAreaTableDia)().Single()
        dialog.Close()
        ' The existing plan's helper asks for the regions and places their table at once.
        Dim region = host.Drawing.ModelSpace.AddEntity(New Common.AcadRegion With {.Area = 324000})
        region.Layer = area.Name
        Dim before = host.Drawing.ModelSpace.Count
        ' The answers after the two commands are the region's handle to select it, an empty line
        ' to end selection, and 0,-500 as the table's point.
        host.TypeQuietly("idDraw0A", "idDraw0A179", region.Handle, "", "0,-500")
        Assert.Equal("A_原圖例說明", host.Drawing.ActiveLayer.Name)
        Assert.True(area.LayerOn)
        ' Skip(before) keeps only entities added by the helper, and exactly one of those must be a
        ' table.
        Dim table = host.Drawing.ModelSpace.Cast(Of Common.AcadEntity)().Skip(before).OfType(Of Common.AcadTable)().Single()
        ' Row 2 must hold 01 and 客廳, the parts of the layer name on either side of its dash,
        ' followed by 10.00 and 32.40.
        Assert.Equal({"01", "客廳", "10.00", "32.40"}, Enumerable.Range(0, 4).Select(Function(c) table.GetText(2, c)))
    End Sub

    ' ---- 5. Stop opening the library ----

    <Fact>
    Public Sub StoppingTheLibraryLastsUntilTheTypeIsChosenAgain()
        ' Each pass chooses the type first, which ends any stop left over from the pass before.
        For Each t In Types
            host.TypeQuietly("idDraw" & t.Key)
            Dim since = CommandLine.HostLog.Count
            host.TypeQuietly("idDraw" & t.Key & "DCoff")
            ' The stop item's last log entry must be _adcclose.
            Assert.Equal("_adcclose", CommandLine.HostLog.Skip(since).Last())
            host.TypeQuietly("idDraw" & t.Item)
            ' After the stop, the item still makes a layer current but writes no navigation.
            Assert.NotEqual("0", host.Drawing.ActiveLayer.Name)
            Assert.True(LastNavigation(since) Is Nothing, t.Key)
            ' Choosing the type again must bring navigation back for the same item.
            host.TypeQuietly("idDraw" & t.Key)
            since = CommandLine.HostLog.Count
            host.TypeQuietly("idDraw" & t.Item)
            Assert.True(LastNavigation(since) IsNot Nothing, t.Key)
        Next
    End Sub

    ' ---- the settings files and overlays that the switches rest on ----

    <Fact>
    Public Sub BadRecordStopsTheResetNamesItsRecordAndOpensTheFile()
        ' Each settings file is replaced for one pass and written back in Finally, even when an
        ' assertion fails.
        For Each t In Types
            Dim path = host.SettingsPath(t.File)
            Dim kept = File.ReadAllText(path)
            ' Three records are written. The second has colour 0, which the expected message
            ' treats as a blank item, the first is valid, and the third comes after the error.
            File.WriteAllText(path, """測試_甲"",3,""CONTINUOUS"",#TRUE#" & vbCrLf & """測試_乙"",0,""CONTINUOUS"",#TRUE#" & vbCrLf & """測試_丙"",4,""CONTINUOUS"",#TRUE#")
            Try
                Dim first = Layer("測試_甲") : first.color = 7
                Dim third = Layer("測試_丙") : third.color = 7
                Dim pen = Layer("T20") : pen.LayerOn = False
                Dim shown As List(Of String) = Nothing
                ' CloseIt answers each window shown. shown collects the message texts, and
                ' EditorOpens returns the files handed to the editor.
                Dim opened = EditorOpens(Sub() shown = host.TypeAnswering(AddressOf HostFixture.CloseIt, "idDraw" & t.Key))
                Assert.Equal({"C:\室內設計中心\我的圖面\繪圖圖面\" & t.File & ".txt 檔案不正確。" & vbCrLf &
                              "第 2 行錯誤，名稱、顏色、線型項目不可以空白或空行。"}, shown)
                ' The opened file is expected as the settings path with its backslashes removed.
                Assert.Equal({("C:\室內設計中心\我的圖面\繪圖圖面\" & t.File & ".txt").Replace("\", "")}, opened)
                ' The first record is applied before the error and the third is not, so these
                ' colours show where the reset stopped.
                Assert.Equal(3, CInt(first.color))
                Assert.Equal(7, CInt(third.color))
                ' The pens' file is not reached either.
                Assert.False(pen.LayerOn, t.Key)
            Finally
                File.WriteAllText(path, kept)
            End Try
        Next
    End Sub

    <Fact>
    Public Sub MissingSettingsFileIsReportedAndThePensStillApply()
        For Each t In Types
            Dim path = host.SettingsPath(t.File)
            ' The settings file is moved aside rather than deleted, and moved back in Finally.
            File.Move(path, path & ".away")
            Try
                Dim pen = Layer("T20") : pen.LayerOn = False
                Dim shown = host.TypeAnswering(AddressOf HostFixture.CloseIt, "idDraw" & t.Key, "idDraw" & t.Item)
                ' Both the switch and the item report the missing file, which gives two identical
                ' messages.
                Assert.Equal(2, shown.Count)
                Assert.All(shown, Sub(m) Assert.Equal("C:\室內設計中心\我的圖面\繪圖圖面\" & t.File & ".txt 檔案不存在。", m))
                ' Without settings, the pens still turn T20 on and the item still makes a layer
                ' current.
                Assert.True(pen.LayerOn, t.Key)
                Assert.NotEqual("0", host.Drawing.ActiveLayer.Name)
            Finally
                File.Move(path & ".away", path)
            End Try
        Next
    End Sub

    <Fact>
    Public Sub EverySecondCeilingSwitchAddsTheReferenceOverlays()
        ' Q_沙發 is the overlay layer watched for both ceiling types.
        For Each key In {"B", "0B"}
            Dim sofa = Layer("Q_沙發")
            host.TypeQuietly("idDraw" & key)
            Dim first = sofa.LayerOn
            host.TypeQuietly("idDraw" & key)
            ' Two switches in a row must leave the overlay in opposite states.
            Assert.NotEqual(first, sofa.LayerOn)
            ' When the overlay ended off, a third switch brings it on, so the colour below is
            ' checked on a shown overlay.
            If Not sofa.LayerOn Then host.TypeQuietly("idDraw" & key)
            Assert.Equal(8, CInt(sofa.color))
        Next
    End Sub
End Class
