Imports System.IO
Imports System.Windows.Forms
Imports Autodesk.AutoCAD.Host
Imports Autodesk.AutoCAD.Interop
Imports Xunit

''' <summary>The design center, my blocks, my papers and library editing, run as users do.</summary>
<Collection("host")>
Public Class DesignCenterTests
    Private ReadOnly host As HostFixture

    Public Sub New(host As HostFixture)
        Me.host = host
    End Sub

    Private Shared Function TextOf(form As Form, control As String) As String
        ' Searches every nested control and takes the first one of that name; it throws if there
        ' is none.
        Return form.Controls.Find(control, True)(0).Text
    End Function

    Private Shared Sub Pick(form As Form, list As String, item As String)
        Dim l = CType(form.Controls.Find(list, True)(0), ListBox)
        ' Setting a ListBox's Text selects the item whose text matches, as a user's click would.
        l.Text = item
    End Sub

    ''' <summary>The library buttons of a design-center dialog, by tab title.</summary>
    Private Shared Function Tabs(form As Form) As Dictionary(Of String, List(Of Button))
        Dim control = CType(form.Controls.Find("idTabControl", True)(0), TabControl)
        ' Keys are tab titles, so two tabs with the same title would make ToDictionary throw; only
        ' buttons placed directly on a page count.
        Return control.TabPages.Cast(Of TabPage)().ToDictionary(Function(p) p.Text, Function(p) p.Controls.OfType(Of Button)().ToList())
    End Function

    ''' <summary>A library button, on its tab brought to the front as a click needs.</summary>
    Private Shared Function Button(form As Form, text As String) As Button
        Dim b = Tabs(form).Values.SelectMany(Function(t) t).First(Function(t) t.Text = text)
        ' This assumes the button sits directly on a TabPage inside a TabControl.
        CType(b.Parent.Parent, TabControl).SelectedTab = CType(b.Parent, TabPage)
        Return b
    End Function

    Private Function ActiveGroup() As String
        ' The trimmed content of this file is the name of the active block group.
        Return File.ReadAllText(host.DataPath("我的圖庫\我的圖庫組.txt")).Trim()
    End Function

    Private Function ActiveSet() As String
        Return File.ReadAllText(host.DataPath("我的圖紙\我的圖紙組.txt")).Trim()
    End Function

    Private Shared Function Flat(path As String) As String
        ' Both separators are removed, so editor paths compare equal whether written with \ or /;
        ' "C:\a/b" becomes "C:ab".
        Return path.Replace("\", "").Replace("/", "")
    End Function

    ' ---- 1. Browse a block library ----

    <Fact>
    Public Sub BrowsingALibraryShowsItsTabsAndNavigatesTheDesignCenter()
        host.Type("idDesignCenterE")
        Dim dia = Opened(Of Global.draleLia.idDesignCenterDia)()
        Assert.Equal("室內設計中心 - 立面圖庫", dia.Text)
        Assert.Equal({"立面門片"}, Tabs(dia)("立面").Select(Function(b) b.Text))
        Button(dia, "立面門片").PerformClick()
        dia.Close()
        ' The last host log entry holds the design-center commands and the block path inside the
        ' chosen drawing.
        Assert.Equal("_adcenter | _adcnavigate | C:\室內設計中心\立面圖庫\立面門片.dwg\圖塊", CommandLine.HostLog.Last())
    End Sub

    <Fact>
    Public Sub ALibraryEntryWithoutItsDrawingIsReportedNotNavigated()
        Dim list = host.DataPath("大樣圖庫\大樣圖庫.txt")
        Dim shipped = File.ReadAllText(list)
        ' In a library list a $ line starts a tab and the lines below it give comma-separated
        ' entries; 門窗大樣 has no drawing in the library folder.
        File.WriteAllText(list, "$大樣" & vbLf & "天花大樣,牆面大樣" & vbLf & "$其它" & vbLf & "門窗大樣")
        Try
            host.Type("idDesignCenterD")
            Dim dia = Opened(Of Global.draleLia.idDesignCenterDia)()
            Dim tab = Tabs(dia)
            Assert.Equal({"天花大樣", "牆面大樣"}, tab("大樣").Select(Function(b) b.Text))
            Assert.Equal({"門窗大樣"}, tab("其它").Select(Function(b) b.Text))
            Dim sent = CommandLine.HostLog.Count
            Dim shown = Answering(DialogResult.OK, Sub() Button(dia, "門窗大樣").PerformClick())
            dia.Close()
            Assert.Equal({"【門窗大樣】圖庫尚未建置！"}, shown)
            ' Nothing was sent to the host, so the missing drawing was only reported.
            Assert.Equal(sent, CommandLine.HostLog.Count)
        Finally
            File.WriteAllText(list, shipped)
        End Try
    End Sub

    <Fact>
    Public Sub ABuiltInLibraryWithoutItsListStartsItsOwnListAndEditor()
        Dim list = host.DataPath("索引圖庫\索引圖庫.txt")
        Dim shipped = File.ReadAllText(list)
        ' Without its list the library command opens the editor instead of browsing, and recreates
        ' the list with only its $ heading.
        File.Delete(list)
        Try
            host.Type("idDesignCenterI")
            Dim editor = Opened(Of Global.draleLia.idDesignCenterEditDia)()
            editor.Close()
            Assert.Equal("室內設計中心 - 索引圖庫", editor.Text)
            Assert.Equal("$索引圖庫", File.ReadAllText(list).Trim())
        Finally
            File.WriteAllText(list, shipped)
        End Try
    End Sub

    <Fact>
    Public Sub MyBlocksBrowsesTheActiveGroup()
        Dim group = host.DataPath("我的圖庫\客廳")
        Directory.CreateDirectory(group)
        ' A group is a folder holding a list named after itself; the active group file points to
        ' it.
        File.WriteAllText(Path.Combine(group, "客廳.txt"), "$客廳" & vbLf & "茶几")
        File.WriteAllText(host.DataPath("我的圖庫\我的圖庫組.txt"), "客廳")
        Try
            host.Type("idDesignCenterM")
            Dim dia = Opened(Of Global.draleLia.idDesignCenterDia)()
            Assert.Equal("室內設計中心 - 我的圖庫\客廳", dia.Text)
            Assert.Equal({"茶几"}, Tabs(dia)("客廳").Select(Function(b) b.Text))
            dia.Close()
        Finally
            File.WriteAllText(host.DataPath("我的圖庫\我的圖庫組.txt"), "我的圖庫")
            Directory.Delete(group, True)
        End Try
    End Sub
    ' ---- 2. Edit library drawings ----

    <Fact>
    Public Sub EditingALibraryShowsItsMenuAndToolbarAndOpensItsDrawings()
        ' Opening a library drawing switches the active document, so the previous one is kept and
        ' made active again in Finally.
        Dim before = AcadApplication.Instance.ActiveDocument
        host.Type("idEditDCE")
        Dim bar = host.MenuBarNames()
        Assert.Contains("繪製立面圖庫", bar)
        Assert.Contains("圖紙比列", bar)
        Assert.Contains("列印出圖", bar)
        Assert.True(host.Toolbar("繪製圖庫").Visible)
        Dim dia = Opened(Of Global.draleLia.idDesignCenterEditDia)()
        Assert.Equal("編輯立面圖庫架構", TextOf(dia, "idBlocksFileEdit"))
        Try
            Button(dia, "立面門片").PerformClick()
            Assert.Equal("open C:\室內設計中心\立面圖庫\立面門片.dwg", CommandLine.HostLog.Last())
            ' The opened drawing has one entity in model space.
            Assert.Equal(1, AcadApplication.Instance.ActiveDocument.ModelSpace.Count)
        Finally
            dia.Close()
            AcadApplication.Instance.Documents.ActiveDocument = before
        End Try
    End Sub

    <Fact>
    Public Sub EditingAMissingLibraryDrawingCreatesIt()
        Dim list = host.DataPath("傢俱圖庫\傢俱圖庫.txt")
        Dim shipped = File.ReadAllText(list)
        ' The appended entry has no drawing, so clicking it in the editor creates one.
        File.AppendAllText(list, vbLf & "餐桌")
        Dim before = AcadApplication.Instance.ActiveDocument
        Try
            host.Type("idDesignCenterEditF")
            Dim dia = Opened(Of Global.draleLia.idDesignCenterEditDia)()
            Dim shown = Answering(DialogResult.OK, Sub() Button(dia, "餐桌").PerformClick())
            dia.Close()
            Assert.Equal({" 新建傢俱圖庫【餐桌】"}, shown)
            Assert.True(File.Exists(host.DataPath("傢俱圖庫\餐桌.dwg")))
        Finally
            File.WriteAllText(list, shipped)
            ' Deletes the drawing the test created, since the shipped list no longer names it.
            File.Delete(host.DataPath("傢俱圖庫\餐桌.dwg"))
            AcadApplication.Instance.Documents.ActiveDocument = before
        End Try
    End Sub

    <Fact>
    Public Sub TheLibraryListOpensInTheTextEditor()
        host.Type("idDesignCenterEditI")
        Dim dia = Opened(Of Global.draleLia.idDesignCenterEditDia)()
        ' EditorOpens returns the files the text editor was asked to open.
        Dim files = EditorOpens(Sub() Click(dia, "idBlocksFileEdit"))
        dia.Close()
        Assert.Equal({Flat("C:\室內設計中心\索引圖庫\索引圖庫.txt")}, files)
    End Sub

    <Fact>
    Public Sub EditingAGroupWhoseListIsGoneSendsTheUserToChooseAGroup()
        ' The active group file names a folder that does not exist.
        File.WriteAllText(host.DataPath("我的圖庫\我的圖庫組.txt"), "不存在")
        Try
            Dim shown = Answering(DialogResult.OK, Sub() host.Type("idDesignCenterEditM"))
            Assert.Equal({"正在編輯的圖庫組不存在，請重新選擇圖庫組。"}, shown)
            Dim groups = Opened(Of Global.draleLia.idDesignCenterMyBlocksEditDia)()
            groups.Close()
        Finally
            File.WriteAllText(host.DataPath("我的圖庫\我的圖庫組.txt"), "我的圖庫")
        End Try
    End Sub

    ' ---- 3. My blocks groups ----

    <Fact>
    Public Sub ChoosingAGroupMakesItTheActiveOne()
        ' The folder alone is enough for the group to be offered in the list.
        Directory.CreateDirectory(host.DataPath("我的圖庫\書房"))
        Try
            host.Type("idDesignCenterMyBlocks")
            Dim dia = Opened(Of Global.draleLia.idDesignCenterMyBlocksDia)()
            Assert.Equal("我的圖庫", TextOf(dia, "idDCMyBlocksName"))
            Pick(dia, "idMyBlocksListBox", "書房")
            Dim shown = Answering(DialogResult.OK, Sub() Click(dia, "idOK"))
            Assert.Equal({" 設定使用【書房】圖庫組。"}, shown)
            Assert.Equal("書房", ActiveGroup())
            ' OK hides the dialog after the group is saved.
            Assert.False(dia.Visible)
        Finally
            File.WriteAllText(host.DataPath("我的圖庫\我的圖庫組.txt"), "我的圖庫")
            Directory.Delete(host.DataPath("我的圖庫\書房"), True)
        End Try
    End Sub

    <Fact>
    Public Sub AGroupIsNotChosenWithoutAName()
        host.Type("idDesignCenterMyBlocks")
        Dim dia = Opened(Of Global.draleLia.idDesignCenterMyBlocksDia)()
        ' With the name box cleared, OK is refused and the active group stays as it was.
        SetText(dia, "idDCMyBlocksName", "")
        Dim shown = Answering(DialogResult.OK, Sub() Click(dia, "idOK"))
        dia.Close()
        Assert.Equal({"我的圖庫組名稱不能空白！"}, shown)
        Assert.Equal("我的圖庫", ActiveGroup())
    End Sub

    <Fact>
    Public Sub GroupsAreCreatedRenamedAndDeleted()
        host.Type("idEditDCMyBlocks")
        Dim dia = Opened(Of Global.draleLia.idDesignCenterMyBlocksEditDia)()
        Try
            SetText(dia, "idNewTextBox", "臥室")
            Click(dia, "idNew")
            ' A new group gets its folder and a list holding only its $ heading, and it becomes
            ' the name shown.
            Assert.Equal("$臥室", File.ReadAllText(host.DataPath("我的圖庫\臥室\臥室.txt")).Trim())
            Assert.Equal("臥室", TextOf(dia, "idDCMyBlocksName"))

            SetText(dia, "idRenameTextBox", "主臥室")
            Click(dia, "idRename")
            Assert.True(File.Exists(host.DataPath("我的圖庫\主臥室\主臥室.txt")))
            ' The rename moves both the folder and its list, and the active group follows.
            Assert.False(Directory.Exists(host.DataPath("我的圖庫\臥室")))
            Assert.Equal("主臥室", ActiveGroup())

            Dim shown = Answering(DialogResult.OK, Sub() Click(dia, "idDelete"))
            Assert.Equal({"您確定要刪除【主臥室】圖庫組？"}, shown)
            Assert.False(Directory.Exists(host.DataPath("我的圖庫\主臥室")))
            ' After the delete the active group file is left empty.
            Assert.Equal("", ActiveGroup())
        Finally
            dia.Close()
            File.WriteAllText(host.DataPath("我的圖庫\我的圖庫組.txt"), "我的圖庫")
        End Try
    End Sub

    <Fact>
    Public Sub GroupNamesMustBeGivenAndNew()
        host.Type("idEditDCMyBlocks")
        Dim dia = Opened(Of Global.draleLia.idDesignCenterMyBlocksEditDia)()
        ' The three refusals arrive in order: a blank new name, a name already used, and a blank
        ' rename.
        Dim shown = Answering(DialogResult.OK,
            Sub()
                SetText(dia, "idNewTextBox", "")
                Click(dia, "idNew")
                SetText(dia, "idNewTextBox", "我的圖庫")
                Click(dia, "idNew")
                SetText(dia, "idRenameTextBox", "")
                Click(dia, "idRename")
            End Sub)
        dia.Close()
        Assert.Equal({"新建圖庫組名稱不能空白！", "【我的圖庫】已經有同名的圖庫組！", "更名圖庫組名稱不能空白！"}, shown)
        Assert.True(File.Exists(host.DataPath("我的圖庫\我的圖庫\我的圖庫.txt")))
    End Sub

    <Fact>
    Public Sub EditingAGroupOpensItsLibraryEditor()
        host.Type("idEditDCMyBlocks")
        Dim dia = Opened(Of Global.draleLia.idDesignCenterMyBlocksEditDia)()
        Assert.Equal("編輯 我的圖庫", TextOf(dia, "idEditBlocks"))
        Answering(DialogResult.OK, Sub() Click(dia, "idEditBlocks"))
        Assert.Contains("繪製我的圖庫", host.MenuBarNames())
        Dim editor = Opened(Of Global.draleLia.idDesignCenterEditDia)()
        Assert.Equal("室內設計中心 - 我的圖庫", editor.Text)
        Assert.Equal({"我的圖塊"}, Tabs(editor)("我的圖庫").Select(Function(b) b.Text))
        editor.Close()
    End Sub

    ' ---- 4. Paper sets ----

    Private Sub PaperSets(ParamArray names As String())
        For Each n In names
            Directory.CreateDirectory(host.DataPath("我的圖紙\" & n))
            ' Every set folder gets the same small drawing file, so a copy can be checked by that
            ' file.
            File.WriteAllText(host.DataPath("我的圖紙\" & n & "\A4_直框圖紙.dwg"), "LINE 0|0,0,0|1,0,0")
        Next
    End Sub

    <Fact>
    Public Sub ChoosingAPaperSetMakesItTheActiveOne()
        PaperSets("我的圖紙", "公司圖紙")
        Try
            host.Type("idDesignCenterPaper")
            Dim dia = Opened(Of Global.draleLia.idDesignCenterPaperDia)()
            Assert.Equal("我的圖紙", TextOf(dia, "idDCPaperName"))
            Pick(dia, "idPaperListBox", "公司圖紙")
            Dim shown = Answering(DialogResult.OK, Sub() Click(dia, "idOK"))
            Assert.Equal({" 設定使用【公司圖紙】圖紙組。"}, shown)
            Assert.Equal("公司圖紙", ActiveSet())
        Finally
            File.WriteAllText(host.DataPath("我的圖紙\我的圖紙組.txt"), "我的圖紙")
            Directory.Delete(host.DataPath("我的圖紙\公司圖紙"), True)
        End Try
    End Sub

    <Fact>
    Public Sub PaperSetsAreCopiedRenamedAndDeleted()
        PaperSets("我的圖紙")
        host.Type("idEditDCMyPapers")
        Dim dia = Opened(Of Global.draleLia.idDesignCenterPaperEditDia)()
        Try
            SetText(dia, "idNewTextBox", "甲案")
            Click(dia, "idNew")
            ' A new set is copied from the selected one: the A4 drawing appears in 甲案, and 甲案
            ' becomes active.
            Assert.True(File.Exists(host.DataPath("我的圖紙\甲案\A4_直框圖紙.dwg")))
            Assert.Equal("甲案", ActiveSet())

            SetText(dia, "idRenameTextBox", "乙案")
            Click(dia, "idRename")
            Assert.True(Directory.Exists(host.DataPath("我的圖紙\乙案")))
            Assert.False(Directory.Exists(host.DataPath("我的圖紙\甲案")))
            Assert.Equal("乙案", ActiveSet())

            Dim shown = Answering(DialogResult.OK, Sub() Click(dia, "idDelete"))
            Assert.Equal({"您確定要刪除【乙案】圖紙組？"}, shown)
            Assert.False(Directory.Exists(host.DataPath("我的圖紙\乙案")))
            ' After 乙案 is deleted, the active set falls back to 我的圖紙.
            Assert.Equal("我的圖紙", ActiveSet())
        Finally
            dia.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TheSystemPaperSetIsNeitherRenamedNorDeleted()
        PaperSets("我的圖紙")
        host.Type("idEditDCMyPapers")
        Dim dia = Opened(Of Global.draleLia.idDesignCenterPaperEditDia)()
        ' The system set is selected, so the rename and delete below are both refused.
        Pick(dia, "idPaperListBox", "我的圖紙")
        Dim shown = Answering(DialogResult.OK,
            Sub()
                SetText(dia, "idRenameTextBox", "改名")
                Click(dia, "idRename")
                Click(dia, "idDelete")
                SetText(dia, "idNewTextBox", "")
                Click(dia, "idNew")
            End Sub)
        dia.Close()
        Assert.Equal({"不能更名系統圖紙組：我的圖紙！", "不能刪除系統圖紙組：我的圖紙！", "新建圖紙組名稱不能空白！"}, shown)
        Assert.True(Directory.Exists(host.DataPath("我的圖紙\我的圖紙")))
        Assert.False(Directory.Exists(host.DataPath("我的圖紙\改名")))
    End Sub

    <Fact>
    Public Sub EditingAPaperSetMakesItActiveAndOpensThePaperMenus()
        PaperSets("我的圖紙")
        host.Type("idEditDCMyPapers")
        Dim dia = Opened(Of Global.draleLia.idDesignCenterPaperEditDia)()
        Assert.Equal("編輯 我的圖紙", TextOf(dia, "idEditPaper"))
        Dim shown = Answering(DialogResult.OK, Sub() Click(dia, "idEditPaper"))
        Assert.Equal({" 設定使用【我的圖紙】圖紙組。"}, shown)
        Assert.Contains("開啟圖紙", host.MenuBarNames())
        ' Editing a set makes it active, shows the paper menus and hides the dialog.
        Assert.False(dia.Visible)
    End Sub

    ' ---- 5. Plan and equipment library editor ----

    Private Shared ReadOnly PlanLibraries As String() = {"平面配置圖庫", "天花配置圖庫", "平面放樣圖庫", "天花放樣圖庫", "天設放樣圖庫",
        "天花材料圖庫", "牆面材料圖庫", "地坪材料圖庫", "衛浴設備圖庫", "廚具設備圖庫", "燈具設備圖庫", "電力設備圖庫", "給水設備圖庫",
        "空調設備圖庫", "消防設備圖庫", "資訊設備圖庫", "保全設備圖庫", "視聽設備圖庫", "指標設備圖庫", "招牌設備圖庫", "傢俱索引圖庫",
        "景觀設施圖庫", "平面拆除圖庫", "天花拆除圖庫"}

    <Fact>
    Public Sub ThePlanLibraryEditorShowsItsMenusAndSwitchesLibraries()
        host.Type("idEditDCP")
        Dim bar = host.MenuBarNames()
        Assert.Contains("選擇平面圖庫", bar)
        Assert.Contains("平面配置圖庫", bar)
        Assert.Contains("繪製平面圖庫", bar)
        Assert.True(host.Toolbar("繪製平面圖庫").Visible)
        ' idEditDCPE replaces the library menu with the equipment one, and the drawing menu stays
        ' last.
        host.Type("idEditDCPE")
        bar = host.MenuBarNames()
        Assert.Contains("衛浴設備圖庫", bar)
        Assert.DoesNotContain("平面配置圖庫", bar)
        Assert.Equal("繪製平面圖庫", bar.Last())
    End Sub

    <Fact>
    Public Sub EveryPlanLibraryMenuTypesRegisteredCommands()
        host.Type("idEditDCP")
        Dim menus = AcadApplication.Instance.MenuGroups.Item(0).Menus
        Dim unknown As New List(Of String)
        ' Each of the 24 plan libraries and the chooser menu must exist and hold items.
        For Each name In PlanLibraries.Concat({"選擇平面圖庫"})
            Dim menu = menus.Find(name)
            Assert.True(menu IsNot Nothing AndAlso menu.Count > 0, name)
            For Each item In Items(menu)
                ' The trailing carriage return is removed; only macros that start with id are
                ' checked against registered commands.
                Dim command = item.Macro.TrimEnd(ChrW(13))
                ' Unknown commands are collected rather than asserted one by one, so a single
                ' failure lists them all.
                If command.StartsWith("id") AndAlso Not CommandLine.IsCommand(command) Then unknown.Add(name & ": " & command)
            Next
        Next
        Assert.Empty(unknown)
    End Sub

    Private Shared Iterator Function Items(menu As AcadPopupMenu) As IEnumerable(Of AcadPopupMenuItem)
        For Each i As AcadPopupMenuItem In menu
            ' Type 0 marks a command item; separators and submenu headers are not yielded.
            If i.Type = 0 Then Yield i
            If i.SubMenu IsNot Nothing Then
                ' Submenus are walked recursively, so nested items are checked too.
                For Each s In Items(i.SubMenu)
                    Yield s
                Next
            End If
        Next
    End Function

    <Fact>
    Public Sub APlanLibraryItemOpensItsDrawing()
        Dim before = AcadApplication.Instance.ActiveDocument
        Try
            ' A plan-library item opens its drawing, which has an empty model space, and the
            ' previous document is restored in Finally.
            host.Type("idEditDCPE3")
            Assert.Equal("open C:\室內設計中心\平面圖庫\E_臉盆.dwg", CommandLine.HostLog.Last())
            Assert.Equal(0, AcadApplication.Instance.ActiveDocument.ModelSpace.Count)
        Finally
            AcadApplication.Instance.Documents.ActiveDocument = before
        End Try
    End Sub

    ' ---- 6. Edit the settings files ----

    <Fact>
    Public Sub ASettingsFileOpensInTheTextEditor()
        Dim files = EditorOpens(Sub() host.Type("idDrawScrA"))
        Assert.Equal({Flat("C:\室內設計中心\我的圖面\繪圖圖面\A_平面配置圖.txt")}, files)
        ' The file was already there and has content, so it is opened as it is.
        Assert.NotEqual(0, New FileInfo(host.DataPath("我的圖面\繪圖圖面\A_平面配置圖.txt")).Length)
    End Sub

    <Fact>
    Public Sub AMissingSettingsFileIsCreatedEmptyAndOpened()
        Dim file = host.DataPath("我的圖面\計算圖面\Count_消防設備.txt")
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        ' The file's bytes are kept only if it exists; a missing file is left absent afterwards.
        Dim shipped = If(IO.File.Exists(file), IO.File.ReadAllBytes(file), Nothing)
        IO.File.Delete(file)
        Try
            Dim files = EditorOpens(Sub() host.Type("idCountScrK"))
            Assert.Equal({Flat("C:\室內設計中心\我的圖面\計算圖面\Count_消防設備.txt")}, files)
            ' The missing file is created empty before it is opened.
            Assert.Equal(0, New FileInfo(file).Length)
        Finally
            If shipped IsNot Nothing Then IO.File.WriteAllBytes(file, shipped)
        End Try
    End Sub
End Class
