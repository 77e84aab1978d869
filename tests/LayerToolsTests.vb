Imports System.IO
Imports System.Windows.Forms
Imports Autodesk.AutoCAD.Host
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Xunit

''' <summary>Layer conversion, layer export, draw manager and the block tools, run as users do.</summary>
<Collection("host")>
Public Class LayerToolsTests
    Private ReadOnly host As HostFixture

    Public Sub New(host As HostFixture)
        Me.host = host
    End Sub

    ''' <summary>The newest open form of that kind (the modeless dialog a command opened).</summary>
    Private Shared Function Opened(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    ''' <summary>Runs the action while each modal window is answered with the given result (OK
    ''' answers a question with yes); gives the texts of the message boxes shown.</summary>
    Private Shared Function Answering(answer As DialogResult, action As Action) As List(Of String)
        Dim seen As New HashSet(Of Form)
        Dim messages As New List(Of String)
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                        If f.Visible AndAlso f.Modal AndAlso seen.Add(f) Then
                            Dim text = HostFixture.MessageText(f)
                            If text IsNot Nothing Then messages.Add(text)
                            f.DialogResult = answer
                        End If
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Return messages
    End Function

    Private Shared Sub Click(form As Form, button As String)
        CType(form.Controls.Find(button, True)(0), Button).PerformClick()
    End Sub

    Private Shared Sub SetText(form As Form, box As String, text As String)
        form.Controls.Find(box, True)(0).Text = text
    End Sub

    Private Shared Sub Pick(form As Form, list As String, item As String)
        Dim l = CType(form.Controls.Find(list, True)(0), ListBox)
        l.SelectedIndex = l.Items.IndexOf(item)
    End Sub

    Private Function Layer(name As String, Optional colour As Integer = 7, Optional isOn As Boolean = True) As AcadLayer
        Dim l = host.Drawing.Layers.Add(name)
        l.color = CType(colour, AcColor)
        l.Linetype = "Continuous"
        l.LayerOn = isOn
        Return l
    End Function

    <Fact>
    Public Sub ManualConversionMenusMakeTheStandardLayersCurrent()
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
        Assert.NotNull(host.Drawing.Linetypes.Find("HIDDEN"))
    End Sub

    <Fact>
    Public Sub MappingFileConvertsLayersToTheStandardNamesAndBack()
        Dim file = host.DataPath("轉換檔案\客戶甲.txt")
        If IO.File.Exists(file) Then IO.File.Delete(file)
        host.Drawing.ActiveLayer = host.Drawing.Layers.Item("0")
        host.Drawing.Layers.Find("0_窗戶")?.Delete()
        Layer("WINDOW", 3)
        host.Type("idLayersAutoRename")
        Dim dia = Opened(Of idLayersExportExchangeDia)()
        SetText(dia, "idExchangeNameTextBox", "客戶甲")
        Dim shown = Answering(DialogResult.OK, Sub() Click(dia, "idExchangeNew"))
        Assert.Contains(shown, Function(m) m.Contains("檔案新建完成"))
        Assert.Equal(IO.File.ReadAllText(host.DataPath("我的圖面\draleLia-標準圖層名稱\draleLia-轉換圖層樣版.txt")), IO.File.ReadAllText(file))

        Pick(dia, "idExchangeFileNameListBox", "客戶甲")
        Answering(DialogResult.OK, Sub() Click(dia, "idExchange"))
        Assert.Null(host.Drawing.Layers.Find("WINDOW"))
        Assert.False(host.Drawing.Layers.Item("0_窗戶").LayerOn)
        Assert.Contains("_LayerP", CommandLine.HostLog.Last())

        Answering(DialogResult.OK, Sub() Click(dia, "idRevert"))
        Assert.Null(host.Drawing.Layers.Find("0_窗戶"))
        Assert.NotNull(host.Drawing.Layers.Find("WINDOW"))
        dia.Close()
    End Sub

    <Fact>
    Public Sub MappingFilesAreRenamedAndDeleted()
        Dim folder = host.DataPath("轉換檔案")
        Directory.CreateDirectory(folder)
        IO.File.WriteAllText(Path.Combine(folder, "舊名.txt"), "0_窗戶, WINDOW")
        If IO.File.Exists(Path.Combine(folder, "新名.txt")) Then IO.File.Delete(Path.Combine(folder, "新名.txt"))
        host.Type("idLayersAutoRename")
        Dim dia = Opened(Of idLayersExportExchangeDia)()
        Pick(dia, "idExchangeFileNameListBox", "舊名")
        Click(dia, "idExchangeRename")
        Dim rename = Opened(Of idLayersExchangeRenameDia)()
        Assert.Equal("舊名", rename.Controls.Find("idExchangeNameTextBox", True)(0).Text)
        SetText(rename, "idExchangeNewNameTextBox", "新名")
        Click(rename, "OK_Button")
        Assert.True(IO.File.Exists(Path.Combine(folder, "新名.txt")))
        Assert.False(IO.File.Exists(Path.Combine(folder, "舊名.txt")))

        dia = Opened(Of idLayersExportExchangeDia)()
        Pick(dia, "idExchangeFileNameListBox", "新名")
        Answering(DialogResult.OK, Sub() Click(dia, "idExchangeDelete"))
        Assert.False(IO.File.Exists(Path.Combine(folder, "新名.txt")))
        Assert.DoesNotContain("新名", CType(dia.Controls.Find("idExchangeFileNameListBox", True)(0), ListBox).Items.Cast(Of String)())
        dia.Close()
    End Sub

    <Fact>
    Public Sub StandardLayersAreCreatedFromTheNameList()
        host.Type("idLayersAutoRename")
        Dim dia = Opened(Of idLayersExportExchangeDia)()
        Dim shown = Answering(DialogResult.OK, Sub() Click(dia, "draleLiaLayers"))
        Assert.Contains(shown, Function(m) m.Contains("建立 draleLia 標準圖層 完成"))
        Assert.NotNull(host.Drawing.Layers.Find("0_原建築地界"))
        Assert.NotNull(host.Drawing.Layers.Find("B_圖例說明"))
        dia.Close()
    End Sub

    <Fact>
    Public Sub ExportedLayerStatesAreShownAgain()
        Layer("方案牆", 5, True)
        Layer("方案燈", 2, False)
        host.Type("idLayersAutoRename")
        Dim dia = Opened(Of idLayersExportExchangeDia)()
        SetText(dia, "idExportNameTextBox", "方案一")
        Answering(DialogResult.OK, Sub() Click(dia, "idExport"))
        Dim lines = IO.File.ReadAllLines(host.DataPath("匯出檔案\方案一.txt"))
        Assert.Contains("方案牆, 5, Continuous, 1", lines)
        Assert.Contains("方案燈, 2, Continuous, 0", lines)

        Layer("方案牆", 1, False)
        Layer("方案燈", 1, True)
        Pick(dia, "idExportFileNameListBox", "方案一")
        Answering(DialogResult.OK, Sub() Click(dia, "idDrawingShow"))
        Assert.Equal(5, CInt(host.Drawing.Layers.Item("方案牆").color))
        Assert.True(host.Drawing.Layers.Item("方案牆").LayerOn)
        Assert.False(host.Drawing.Layers.Item("方案燈").LayerOn)
    End Sub

    <Fact>
    Public Sub DrawManagerKeepsRenamesDeletesAndShowsLayerStates()
        Layer("管理牆", 4, True)
        host.Type("idDrawManager")
        Dim dia = Opened(Of idDrawManagerDia)()
        SetText(dia, "idDrawNameTextBox", "圖面一")
        Answering(DialogResult.OK, Sub() Click(dia, "idDrawNew"))
        Assert.Contains("管理牆, 4, Continuous, 1", IO.File.ReadAllLines(host.DataPath("圖面檔案\圖面一.txt")))

        Layer("管理牆", 1, False)
        Pick(dia, "idDrawNameListBox", "圖面一")
        Answering(DialogResult.OK, Sub() Click(dia, "idDrawingShow"))
        Assert.Equal(4, CInt(host.Drawing.Layers.Item("管理牆").color))
        Assert.True(host.Drawing.Layers.Item("管理牆").LayerOn)
    End Sub
End Class
