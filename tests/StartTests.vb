Imports Autodesk.AutoCAD.Interop
Imports Xunit

<Collection("host")>
Public Class StartTests
    Private ReadOnly host As HostFixture

    Public Sub New(host As HostFixture)
        Me.host = host
    End Sub

    <Fact>
    Public Sub LoadingWithoutLicenceTakesTheTrialPath()
        ' The start ran when the fixture loaded the plug-in.
        Dim bar = host.MenuBarNames()
        Assert.Contains("室內設計", bar)
        Assert.Contains("圖紙比列", bar)
        Assert.Contains("列印出圖", bar)
        Assert.NotNull(host.Toolbar("基本工具"))
        Dim layer0 = host.Drawing.Layers.Item("0")
        Assert.Equal(7, CInt(layer0.color))
        Assert.True(layer0.LayerOn)
    End Sub

    <Fact>
    Public Sub WithoutLicenceValuesTheFullModeIsNotReached()
        ' Full mode builds the 計算圖面 menu and offers the licence transfer in 說明; trial mode
        ' offers activation instead.
        Assert.DoesNotContain("計算圖面", host.MenuBarNames())
        Dim help = AcadApplication.Instance.MenuBar.Item("說明(&H)")
        Dim labels = help.Cast(Of AcadPopupMenuItem)().Select(Function(i) i.Label).ToList()
        Assert.Contains(labels, Function(l) l.StartsWith("啟用"))
        Assert.DoesNotContain(labels, Function(l) l.StartsWith("授權轉移"))
    End Sub
End Class
