Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports Autodesk.AutoCAD.Host
Imports Autodesk.AutoCAD.Interop
Imports Xunit

''' <summary>
''' The drawing types E–R, XA, XB and the sheets V–Z, typed on the command line as users do.
''' </summary>
<Collection("host")>
Public Class EquipmentTypesTests
    ''' <summary>
    ''' The one HostFixture shared by the "host" collection, so every test here works on the same
    ''' drawing and data folder; layers and files a test changes stay changed for later tests unless
    ''' it puts them back.
    ''' </summary>
    Private ReadOnly host As HostFixture

    ''' <summary>Each type's command suffix, its menu, its settings file and its item count.</summary>
    Private Shared ReadOnly Types As (Key As String, Menu As String, File As String, Items As Integer)() = {
        ("E", "衛浴設備圖", "E_衛浴設備配置圖", 24), ("F", "廚具設備圖", "F_廚具設備配置圖", 19),
        ("G", "燈具設備圖", "G_燈具設備配置圖", 30), ("H", "電力設備圖", "H_電力設備配置圖", 17),
        ("I", "給水設備圖", "I_給水設備配置圖", 17), ("J", "空調設備圖", "J_空調設備配置圖", 21),
        ("K", "消防設備圖", "K_消防設備配置圖", 19), ("L", "資訊設備圖", "L_資訊設備配置圖", 13),
        ("M", "保全設備圖", "M_保全設備配置圖", 13), ("N", "視聽設備圖", "N_視聽設備配置圖", 13),
        ("O", "指標設備圖", "O_指標設備配置圖", 13), ("P", "招牌設備圖", "P_招牌設備配置圖", 13),
        ("Q", "傢俱索引圖", "Q_傢俱式樣索引圖", 9), ("R", "景觀設施圖", "R_景觀設施配置圖", 80),
        ("XA", "平面拆除圖", "XA_原有平面拆除圖", 13), ("XB", "天花拆除圖", "XB_原有天花拆除圖", 13)}

    ''' <summary>
    ''' xUnit passes in the collection's single fixture instance.
    ''' </summary>
    Public Sub New(host As HostFixture)
        Me.host = host
    End Sub

    ''' <summary>
    ''' Tests call this again with names already in the drawing and then read the result back, so
    ''' they depend on getting that drawing's layer of the given name.
    ''' </summary>
    Private Function Layer(name As String) As Common.AcadLayer
        Return host.Drawing.Layers.Add(name)
    End Function

    <Fact>
    Public Sub SwitchingTypePutsItsMenuOnTheBarAndResetsLayersFromItsSettingsFile()
        ' Each of the sixteen types is checked in turn in the same drawing, so each pass also
        ' shows that switching away from the previous type leaves no trace of it.
        For Each t In Types
            ' The pattern is anchored with ^ and not in multiline mode, so it reads only the
            ' file's first record: a quoted name, a colour number and a quoted linetype. For
            ' example, "E_馬桶",3,"CONTINUOUS",#TRUE# gives E_馬桶, 3 and CONTINUOUS.
            Dim first = Regex.Match(File.ReadAllText(host.SettingsPath(t.File)), "^""([^""]+)"",(\d+),""([^""]+)""")
            Dim listed = Layer(first.Groups(1).Value)
            ' Colour and visibility are set away from the file's values so the asserts below can
            ' see that the switch reapplied them.
            listed.color = 5 : listed.LayerOn = False
            ' A layer the settings file does not list is switched on, so the asserts can check
            ' that switching turns off unlisted layers.
            Dim other = Layer("測試_其它圖層")
            other.LayerOn = True
            host.TypeQuietly("idDraw" & t.Key)
            Dim bar = host.MenuBarNames()
            Assert.Contains(t.Menu, bar)
            Assert.Contains("圖紙比列", bar)
            Assert.Contains("列印出圖", bar)
            ' Exactly one of the sixteen type menus may be on the bar, so a switch must replace
            ' the previous type's menu rather than add to it.
            Assert.Single(bar.Where(Function(n) Types.Any(Function(o) o.Menu = n)))
            Assert.Equal(CInt(first.Groups(2).Value), CInt(listed.color))
            Assert.Equal(first.Groups(3).Value, listed.Linetype)
            Assert.True(listed.LayerOn, t.Key)
            Assert.False(other.LayerOn, t.Key)
            Assert.Equal("0", host.Drawing.ActiveLayer.Name)
        Next
    End Sub

    <Fact>
    Public Sub EveryItemMakesItsLayerCurrentAndOpensItsLibrary()
        For Each t In Types
            host.TypeQuietly("idDraw" & t.Key)
            ' Item commands run from 1 to the item count; E, with 24 items, gives idDrawE1 through
            ' idDrawE24.
            Dim commands = Enumerable.Range(1, t.Items).Select(Function(n) "idDraw" & t.Key & n)
            ' R also has 51 idDraw0R commands, so 131 commands are run for R.
            If t.Key = "R" Then commands = commands.Concat(Enumerable.Range(1, 51).Select(Function(n) "idDraw0R" & n))
            Dim previous As Common.AcadLayer = Nothing
            For Each c In commands
                ' The log length is taken before the command, so LastNavigation looks only at
                ' entries this command added.
                Dim since = CommandLine.HostLog.Count
                host.TypeQuietly(c)
                Dim current = host.Drawing.ActiveLayer
                ' The current layer must belong to the chosen type (prefix Key & "_") and be on;
                ' the message names both the command and the layer it chose.
                Assert.True(current.Name.StartsWith(t.Key & "_") AndAlso current.LayerOn, c & " → " & current.Name)
                Assert.True(LastNavigation(since) IsNot Nothing, c & " opened no library")
                ' The settings file lists every layer of the type, so what the last item drew on stays on.
                If previous IsNot Nothing Then Assert.True(previous.LayerOn, c & " turned off " & previous.Name)
                previous = current
            Next
        Next
        ' The existing fixture's layer is shaded; the new one is red, current, and its library opens.
        Layer("E_原馬桶").color = 3
        ' The log position is taken here so the exact navigation line for idDrawE2 can be compared
        ' below.
        Dim before = CommandLine.HostLog.Count
        host.TypeQuietly("idDrawE2")
        Assert.Equal("E_馬桶", host.Drawing.ActiveLayer.Name)
        Assert.Equal(1, CInt(host.Drawing.ActiveLayer.color))
        Assert.Equal(14, CInt(host.Drawing.Layers.Item("E_原馬桶").color))
        Assert.Equal("_adcenter | _adcnavigate | C:\室內設計中心\平面圖庫\E_馬桶.dwg\圖塊", LastNavigation(before))
        ' The ceiling equipment, in a drawing without the current ceiling layer: the existing one stays shaded.
        For Each e In {"H電力", "I給水", "J空調", "K消防", "L資訊", "M保全", "N視聽", "O指標", "P招牌"}
            host.TypeQuietly("idDraw" & e(0))
            ' Find gives Nothing when the layer is absent, and ?. then skips Delete, so the item
            ' runs without the current ceiling layer either way.
            host.Drawing.Layers.Find("B_天花" & e.Substring(1) & "設備")?.Delete()
            ' Substring(1) drops the type letter: "H電力" yields B_天花電力設備 to delete and B_原天花電力設備 to
            ' create.
            Dim existing = Layer("B_原天花" & e.Substring(1) & "設備")
            existing.color = 3
            host.TypeQuietly("idDraw" & e(0) & "1")
            Assert.Equal(14, CInt(existing.color))
        Next
    End Sub

    <Fact>
    Public Sub LegendMakesTheLegendLayerCurrentAndOpensTheBlocksManager()
        ' Each legend code is the type's item count plus one: E with 24 items gives E25, R with 80
        ' gives R81, XA with 13 gives XA14.
        Dim legends = {"E25", "F20", "G31", "H18", "I18", "J22", "K20", "L14", "M14", "N14", "O14", "P14", "Q10", "R81", "XA14", "XB14"}
        host.Drawing.Blocks.Add(New Double() {0, 0, 0}, "測試圖塊")
        For Each l In legends
            ' Trimming trailing digits recovers the type key, for example "XA14" → "XA" and "R81"
            ' → "R".
            Dim key = l.TrimEnd("0123456789".ToCharArray())
            host.TypeQuietly("idDraw" & key, "idDraw" & l)
            Assert.Equal(key & "_圖例說明", host.Drawing.ActiveLayer.Name)
            Dim dialogs = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "idBlocksManageDia").ToList()
            Assert.True(dialogs.Count = 1, l)
            ' Each dialog is closed so that the next pass again finds exactly one open.
            dialogs(0).Close()
        Next
    End Sub

    <Fact>
    Public Sub StoppingTheLibraryLastsUntilTheTypeIsChosenAgain()
        For Each t In Types
            ' DCoff is typed right after the type is chosen, in the same run.
            host.TypeQuietly("idDraw" & t.Key, "idDraw" & t.Key & "DCoff")
            Dim since = CommandLine.HostLog.Count
            host.TypeQuietly("idDraw" & t.Key & "1")
            Assert.True(LastNavigation(since) Is Nothing, t.Key)
            ' Choosing the type again must undo DCoff, so the same first item opens its library
            ' once more.
            host.TypeQuietly("idDraw" & t.Key)
            since = CommandLine.HostLog.Count
            host.TypeQuietly("idDraw" & t.Key & "1")
            Assert.True(LastNavigation(since) IsNot Nothing, t.Key)
        Next
    End Sub

    <Fact>
    Public Sub SwitchingToASheetBuildsItsMenuShowsThePensAndSetsTheLinetypeScale()
        ' Each tuple holds the sheet letter, the menu it must put on the bar and the LTSCALE it
        ' must set.
        Dim sheets = {("Y", "繪製立面圖", 1.0), ("Z", "繪製大樣圖", 0.1), ("V", "繪製傢俱圖", 1.0),
                      ("W", "繪製索引表", 0.1), ("X", "繪製封面", 0.1)}
        For Each s In sheets
            ' LTSCALE and PSLTSCALE are reset before every switch, so the asserts see values
            ' written by the switch rather than ones left over from the previous sheet.
            host.Drawing.SetVariable("LTSCALE", 5.0)
            host.Drawing.SetVariable("PSLTSCALE", 1)
            Dim pens = host.Toolbar("標準圖筆")
            ' The toolbar can be absent before the first sheet builds it; hiding it when present
            ' lets the next assert prove that the switch showed it.
            If pens IsNot Nothing Then pens.Visible = False
            host.TypeQuietly("idDraw" & s.Item1)
            Assert.Contains(s.Item2, host.MenuBarNames())
            Assert.True(host.Toolbar("標準圖筆").Visible, s.Item1)
            ' The comparison uses 6 decimal places.
            Assert.Equal(s.Item3, CDbl(host.Drawing.GetVariable("LTSCALE")), 6)
            Assert.Equal(0, CInt(host.Drawing.GetVariable("PSLTSCALE")))
        Next
    End Sub

    <Fact>
    Public Sub EveryMacroOfTheTypeMenusNamesARegisteredCommand()
        ' Every type and sheet is chosen first, so all their menus exist before they are looked
        ' up.
        For Each key In Types.Select(Function(t) t.Key).Concat({"Y", "Z", "V", "W", "X"})
            host.TypeQuietly("idDraw" & key)
        Next
        Dim menus = AcadApplication.Instance.MenuGroups.Item(0).Menus
        For Each name In Types.Select(Function(t) t.Menu).Concat({"繪製立面圖", "繪製大樣圖", "繪製傢俱圖", "繪製索引表", "繪製封面"})
            ' The stack gives a depth-first walk, so submenus at any depth get checked.
            Dim pending As New Stack(Of AcadPopupMenu)({menus.Item(name)})
            While pending.Count > 0
                Dim menu = pending.Pop()
                For Each item As AcadPopupMenuItem In menu
                    ' Items of type 2 have their submenu queued; only items of type 0 go on to the
                    ' macro check.
                    If item.Type = 2 Then pending.Push(item.SubMenu)
                    If item.Type <> 0 Then Continue For
                    ' The trailing carriage return, the typed Enter, is stripped, so "idDrawE1" &
                    ' vbCr becomes "idDrawE1".
                    Dim word = item.Macro.TrimEnd(ChrW(13)).Trim()
                    If word.StartsWith("id") Then Assert.True(CommandLine.IsCommand(word), name & ": " & item.Label & " → " & word)
                    ' The existing landscape items all type the 0R commands.
                    If menu.Name = "原有景觀造景" Then Assert.StartsWith("idDraw0R", word)
                Next
            End While
        Next
    End Sub

    <Fact>
    Public Sub EverySecondSwitchAddsTheReferenceOverlays()
        Dim sofa = Layer("Q_沙發")
        host.TypeQuietly("idDrawE")
        ' Each switch to E flips this layer's visibility, so the first result is kept to compare
        ' with the second.
        Dim first = sofa.LayerOn
        host.TypeQuietly("idDrawE")
        Assert.NotEqual(first, sofa.LayerOn)
        ' If the layer ended off, one more switch turns it back on before the colour is checked.
        If Not sofa.LayerOn Then host.TypeQuietly("idDrawE")
        Assert.Equal(8, CInt(sofa.color))
    End Sub

    <Fact>
    Public Sub MissingSettingsFileIsReportedAndTheItemStillRuns()
        Dim path = host.SettingsPath("E_衛浴設備配置圖")
        ' The file is moved away and restored in Finally, so later tests on the shared fixture
        ' still find it.
        File.Move(path, path & ".away")
        Try
            ' CloseIt dismisses each message box; shown collects their texts.
            Dim shown = host.TypeAnswering(AddressOf HostFixture.CloseIt, "idDrawE3")
            Assert.Contains("C:\室內設計中心\我的圖面\繪圖圖面\E_衛浴設備配置圖.txt 檔案不存在。", shown)
            ' Item 3 still makes its layer current even though the settings file is missing.
            Assert.Equal("E_臉盆", host.Drawing.ActiveLayer.Name)
        Finally
            File.Move(path & ".away", path)
        End Try
    End Sub

    <Fact>
    Public Sub BadRecordStopsTheResetAndNamesItsRecord()
        Dim path = host.SettingsPath("E_衛浴設備配置圖")
        Dim kept = File.ReadAllText(path)
        ' There are three records and the second has colour 0, so the reset meets a bad record
        ' between two good ones.
        File.WriteAllText(path, """E_馬桶"",3,""CONTINUOUS"",#TRUE#" & vbCrLf & """E_臉盆"",0,""CONTINUOUS"",#TRUE#" & vbCrLf & """E_浴缸"",4,""CONTINUOUS"",#TRUE#")
        Try
            Layer("E_馬桶").color = 7
            Layer("E_浴缸").color = 7
            Dim shown = host.TypeAnswering(AddressOf HostFixture.CloseIt, "idDrawE")
            ' Exactly one message is shown, the one naming record 2.
            Assert.Single(shown)
            Assert.Contains("第 2 行錯誤", shown(0))
            ' The first record was applied (colour 3), but the third was not (E_浴缸 keeps 7), so
            ' the reset stops at the bad record.
            Assert.Equal(3, CInt(host.Drawing.Layers.Item("E_馬桶").color))
            Assert.Equal(7, CInt(host.Drawing.Layers.Item("E_浴缸").color))
        Finally
            ' The original text is written back so the shared fixture's later tests see the real
            ' file.
            File.WriteAllText(path, kept)
        End Try
    End Sub
End Class
