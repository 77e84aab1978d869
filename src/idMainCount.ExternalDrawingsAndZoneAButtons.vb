' Sets up three families of estimate layers in the current drawing (Z_面積, Z_數量 and Z_長度) and adds
' numbered sublayers inside whichever family was chosen last. idCountXA, idCountXC and idCountXL
' each add a base layer and store its name in the module-level idCountActiveLayer. Each then hides
' every Z_* layer and calls idCountShow, which turns back on only the layers whose names start
' with that base name. idZA01 through idZA23 depend on idCountActiveLayer having been set first,
' because they append a two-digit suffix to it, give the sublayer its own color and open
' idRegionLayerNameDia. idCountShowAll makes Z_00 current and turns every Z_* layer on without
' changing idCountActiveLayer.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.ApplicationServices
Partial Module idMainCount

    Public Sub idCountXA()
        ' With On Error Resume Next, any failing call below is skipped and the next line still
        ' runs. For example, if Layers.Add fails, NewLayer stays Nothing, and every property set
        ' on it is silently skipped as well.
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        idCountToolBarOff()
        idToolBarZoneA()

        ' The base layer gets color index 8, continuous linetype, on and thawed before it is made
        ' current; idCountXC, idCountXL and idCountShowAll use the same settings.
        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add("Z_面積")
        NewLayer.color = 8
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        ' idCountActiveLayer is read back from the layer that actually became current rather than
        ' copied from the literal. idCountShow and every idZA routine build their names and match
        ' patterns on it.
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name
        Dim obL As AcadLayer
        ' Every Z_* layer is turned off here, including the one just made current, so that
        ' idCountShow can re-enable only the chosen family. Reversing these two steps would leave
        ' the other families visible.
        For Each obL In ThisDrawing.Layers
            If obL.Name Like "Z_*" Then obL.LayerOn = False
        Next
        ' Worked example: after this routine idCountActiveLayer is "Z_面積". idCountShow then turns
        ' on Z_面積 and Z_面積01 to Z_面積23, while Z_數量* and Z_長度* stay off.
        idCountShow()
    End Sub

    ''' <summary>
    ''' Follows the same steps as idCountXA, but calls idToolBarObjectA and uses the base layer
    ''' Z_數量.
    ''' </summary>
    Public Sub idCountXC()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        idCountToolBarOff()
        idToolBarObjectA()

        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add("Z_數量")
        NewLayer.color = 8
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name
        Dim obL As AcadLayer
        For Each obL In ThisDrawing.Layers
            If obL.Name Like "Z_*" Then obL.LayerOn = False
        Next
        idCountShow()
    End Sub

    ''' <summary>
    ''' Shares the toolbar call of idCountXC and differs only in the base layer name, Z_長度.
    ''' </summary>
    Public Sub idCountXL()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        idCountToolBarOff()
        idToolBarObjectA()

        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add("Z_長度")
        NewLayer.color = 8
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name
        Dim obL As AcadLayer
        For Each obL In ThisDrawing.Layers
            If obL.Name Like "Z_*" Then obL.LayerOn = False
        Next
        idCountShow()
    End Sub

    ''' <summary>
    ''' Turns on the current family's base layer and all of its numbered sublayers. It never turns
    ''' anything off, so callers that want only one family visible must first hide the others.
    ''' </summary>
    Private Sub idCountShow()
        On Error Resume Next
        ' The guard matters because an empty name plus "*" gives the pattern "*", which Like
        ' matches against every name. Without this exit, every layer in the drawing would be
        ' switched on.
        If idCountActiveLayer = "" Then Exit Sub
        Dim obL As AcadLayer
        For Each obL In ThisDrawing.Layers
            ' This is a prefix match through Like, so characters such as [, ? or # in the base
            ' name would act as pattern syntax rather than literal text.
            If obL.Name Like idCountActiveLayer & "*" Then obL.LayerOn = True
        Next

    End Sub

    ''' <summary>
    ''' Calls idCountLayerOff and idCountToolBarOff first, then makes Z_00 current, reveals all
    ''' estimate layers, frames the drawing and reports to the user.
    ''' </summary>
    Public Sub idCountShowAll()
        On Error Resume Next
        idCountLayerOff()
        idCountToolBarOff()
        Dim NewLayer As AcadLayer
        ' Z_00 becomes the active layer, but idCountActiveLayer is left as it was. A later idZA
        ' routine therefore still appends its suffix to the family last picked by idCountXA,
        ' idCountXC or idCountXL.
        NewLayer = ThisDrawing.Layers.Add("Z_00")
        NewLayer.color = 8
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        Dim obL As AcadLayer
        For Each obL In ThisDrawing.Layers
            ' Unlike idCountShow, this turns on every Z_* layer regardless of family.
            If obL.Name Like "Z_*" Then obL.LayerOn = True
        Next
        Application.AcadApplication.ZoomExtents()
        ' Zooming to 0.9 relative after ZoomExtents shrinks the view to 90% of the extents, which
        ' leaves a margin around the drawing.
        Application.AcadApplication.ZoomScaled(0.9, AcZoomScaleType.acZoomScaledRelative)
        ' The regen redraws the active viewport so that the layer visibility changes made above
        ' are shown.
        ThisDrawing.Regen(AcRegenType.acActiveViewport)
        MsgBox("顯示圖面所有【估算資料】。", MsgBoxStyle.Information, "draleLia室內設計師")
    End Sub

    ''' <summary>
    ''' idZA01 through idZA23 share one pattern and differ only in the two-digit suffix and the
    ''' color index.
    ''' </summary>
    Public Sub idZA01()
        On Error Resume Next
        ' idCountShow runs first so that the current family is visible before its new sublayer is
        ' drawn on. If idCountActiveLayer is still empty, idCountShow does nothing and the new
        ' layer is named just "01".
        idCountShow()
        Dim NewLayer As AcadLayer
        ' Worked example: after idCountXL, this creates or targets "Z_長度01", which idCountShow
        ' will later match through the pattern "Z_長度*".
        NewLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "01")
        ' Each suffix has a fixed color index, so objects on different sublayers of the same
        ' family can be told apart.
        NewLayer.color = 10
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ' The sublayer is made current before the dialog opens, so whatever the dialog leads to
        ' starts on this layer.
        ThisDrawing.ActiveLayer = NewLayer

        Dim LayerNameDia As New idRegionLayerNameDia
        LayerNameDia.Show()
    End Sub

    ''' <summary>
    ''' Same steps as idZA01, with suffix 02 and color index 20.
    ''' </summary>
    Public Sub idZA02()
        On Error Resume Next
        idCountShow()
        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "02")
        NewLayer.color = 20
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        Dim LayerNameDia As New idRegionLayerNameDia
        LayerNameDia.Show()
    End Sub

    Public Sub idZA03()
        On Error Resume Next
        idCountShow()
        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "03")
        NewLayer.color = 30
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        Dim LayerNameDia As New idRegionLayerNameDia
        LayerNameDia.Show()
    End Sub

    ''' <summary>
    ''' Same steps as idZA01, with suffix 04 and color index 40.
    ''' </summary>
    Public Sub idZA04()
        On Error Resume Next
        idCountShow()
        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "04")
        NewLayer.color = 40
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        Dim LayerNameDia As New idRegionLayerNameDia
        LayerNameDia.Show()
    End Sub

    Public Sub idZA05()
        On Error Resume Next
        idCountShow()
        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "05")
        NewLayer.color = 50
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        Dim LayerNameDia As New idRegionLayerNameDia
        LayerNameDia.Show()
    End Sub

    Public Sub idZA06()
        On Error Resume Next
        idCountShow()
        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "06")
        NewLayer.color = 60
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        Dim LayerNameDia As New idRegionLayerNameDia
        LayerNameDia.Show()
    End Sub

    Public Sub idZA07()
        On Error Resume Next
        idCountShow()
        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "07")
        NewLayer.color = 70
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        Dim LayerNameDia As New idRegionLayerNameDia
        LayerNameDia.Show()
    End Sub

    ''' <summary>
    ''' Up to 07 the color index is ten times the suffix. Suffix 08 uses 90, and 09 and 10 use 66
    ''' and 86, so the index cannot be derived from the suffix.
    ''' </summary>
    Public Sub idZA08()
        On Error Resume Next
        idCountShow()
        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "08")
        NewLayer.color = 90
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        Dim LayerNameDia As New idRegionLayerNameDia
        LayerNameDia.Show()
    End Sub

    ''' <summary>
    ''' Same steps as idZA01, with suffix 09 and color index 66.
    ''' </summary>
    Public Sub idZA09()
        On Error Resume Next
        idCountShow()
        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "09")
        NewLayer.color = 66
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        Dim LayerNameDia As New idRegionLayerNameDia
        LayerNameDia.Show()
    End Sub

    ''' <summary>
    ''' Same steps as idZA01, with suffix 10 and color index 86.
    ''' </summary>
    Public Sub idZA10()
        On Error Resume Next
        idCountShow()
        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "10")
        NewLayer.color = 86
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        Dim LayerNameDia As New idRegionLayerNameDia
        LayerNameDia.Show()
    End Sub

    ''' <summary>
    ''' From 11 onward, the color index returns to ten times the suffix, for example 11 gives 110
    ''' and 23 gives 230.
    ''' </summary>
    Public Sub idZA11()
        On Error Resume Next
        idCountShow()
        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "11")
        NewLayer.color = 110
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        Dim LayerNameDia As New idRegionLayerNameDia
        LayerNameDia.Show()
    End Sub

    Public Sub idZA12()
        On Error Resume Next
        idCountShow()
        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "12")
        NewLayer.color = 120
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        Dim LayerNameDia As New idRegionLayerNameDia
        LayerNameDia.Show()
    End Sub

    Public Sub idZA13()
        On Error Resume Next
        idCountShow()
        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "13")
        NewLayer.color = 130
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        Dim LayerNameDia As New idRegionLayerNameDia
        LayerNameDia.Show()
    End Sub

    Public Sub idZA14()
        On Error Resume Next
        idCountShow()
        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "14")
        NewLayer.color = 140
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        Dim LayerNameDia As New idRegionLayerNameDia
        LayerNameDia.Show()
    End Sub

    Public Sub idZA15()
        On Error Resume Next
        idCountShow()
        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "15")
        NewLayer.color = 150
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        Dim LayerNameDia As New idRegionLayerNameDia
        LayerNameDia.Show()
    End Sub

    Public Sub idZA16()
        On Error Resume Next
        idCountShow()
        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "16")
        NewLayer.color = 160
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        Dim LayerNameDia As New idRegionLayerNameDia
        LayerNameDia.Show()
    End Sub

    Public Sub idZA17()
        On Error Resume Next
        idCountShow()
        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "17")
        NewLayer.color = 170
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        Dim LayerNameDia As New idRegionLayerNameDia
        LayerNameDia.Show()
    End Sub

    Public Sub idZA18()
        On Error Resume Next
        idCountShow()
        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "18")
        NewLayer.color = 180
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        Dim LayerNameDia As New idRegionLayerNameDia
        LayerNameDia.Show()
    End Sub

    Public Sub idZA19()
        On Error Resume Next
        idCountShow()
        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "19")
        NewLayer.color = 190
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        Dim LayerNameDia As New idRegionLayerNameDia
        LayerNameDia.Show()
    End Sub

    Public Sub idZA20()
        On Error Resume Next
        idCountShow()
        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "20")
        NewLayer.color = 200
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        Dim LayerNameDia As New idRegionLayerNameDia
        LayerNameDia.Show()
    End Sub

    ''' <summary>
    ''' Same steps as idZA01, with suffix 21 and color index 210.
    ''' </summary>
    Public Sub idZA21()
        On Error Resume Next
        idCountShow()
        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "21")
        NewLayer.color = 210
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        Dim LayerNameDia As New idRegionLayerNameDia
        LayerNameDia.Show()
    End Sub

    Public Sub idZA22()
        On Error Resume Next
        idCountShow()
        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "22")
        NewLayer.color = 220
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        Dim LayerNameDia As New idRegionLayerNameDia
        LayerNameDia.Show()
    End Sub

    ''' <summary>
    ''' Suffix 23 is the last in the series. The layer name is idCountActiveLayer &amp; "23" with
    ''' color index 230.
    ''' </summary>
    Public Sub idZA23()
        On Error Resume Next
        idCountShow()
        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "23")
        NewLayer.color = 230
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        Dim LayerNameDia As New idRegionLayerNameDia
        LayerNameDia.Show()
    End Sub

End Module
