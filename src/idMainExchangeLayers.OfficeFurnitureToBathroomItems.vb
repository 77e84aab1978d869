' Each of the twenty-seven parameterless subs here makes one fixed-name layer the current layer of
' the drawing held by ThisDrawing, creating that layer if needed. Every sub follows one sequence:
' switch to model space, add or fetch the layer, set it to red with a linetype, turn it on and
' thaw it, then make it active. All of them run under On Error Resume Next, so a failing step is
' skipped and the later steps still run. idXLayerA106 and idXLayerA107 first ensure the HIDDEN
' linetype exists, loading it from a fixed .lin file when absent, while the rest use CONTINUOUS.
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainExchangeLayers

    '---------------------------------------------------------------------------------------------------

    Sub idXLayerA83()
        ' Errors are swallowed for the whole sub. If any call below fails, execution continues at
        ' the next line and the caller gets no signal, so the sub can end with the drawing's
        ' active layer unchanged.
        On Error Resume Next
        ' Model space is selected before the layer work. The layer table is shared by model space
        ' and paper space, so this switch does not change which layers exist.
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace  '實體空間 
        Dim oLayer As AcadLayer
        ' Layers.Add returns the existing layer when one with this name is already in the drawing.
        ' Calling the sub again therefore creates no duplicate, but it does reset that layer's
        ' color, linetype and visibility below.
        oLayer = ThisDrawing.Layers.Add("Q_辦公設備")
        ' Red is forced on every call, overwriting any color a user gave an existing layer of this
        ' name.
        oLayer.color = AcColor.acRed
        ' CONTINUOUS is present in every drawing, so unlike HIDDEN it needs no loading first.
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        ' Thawing must come before the ActiveLayer assignment, because a frozen layer cannot be
        ' made current. Without it, that assignment would fail silently under the error
        ' suppression.
        oLayer.Freeze = False
        ' If Layers.Add failed, oLayer is Nothing, every property set above failed, and this
        ' assignment fails too, leaving the previous current layer in place.
        ThisDrawing.ActiveLayer = oLayer
    End Sub
    Sub idXLayerA84()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace  '實體空間 
        Dim oLayer As AcadLayer
        ' Same sequence as idXLayerA83; only the layer name string differs.
        oLayer = ThisDrawing.Layers.Add("Q_電腦設備")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
    End Sub
    Sub idXLayerA85()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace  '實體空間 
        Dim oLayer As AcadLayer
        ' None of these subs calls a shared helper, so changing a common setting such as the color
        ' means editing every copy.
        oLayer = ThisDrawing.Layers.Add("Q_活動隔屏")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
    End Sub
    Sub idXLayerA86()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace  '實體空間 
        Dim oLayer As AcadLayer
        ' The layer name is the only input, and it is fixed in the code, so the sub always targets
        ' the same layer.
        oLayer = ThisDrawing.Layers.Add("Q_辦公傢俱")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
    End Sub
    Sub idXLayerA87()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace  '實體空間 
        Dim oLayer As AcadLayer
        ' Turning the layer on is done separately from thawing, because a layer can be off and
        ' frozen independently, and both must be cleared for its contents to show.
        oLayer = ThisDrawing.Layers.Add("Q_飾品")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
    End Sub
    Sub idXLayerA88()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace  '實體空間 
        Dim oLayer As AcadLayer
        ' Same sequence as idXLayerA83 with this name.
        oLayer = ThisDrawing.Layers.Add("Q_藝品")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
    End Sub
    Sub idXLayerA89()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace  '實體空間 
        Dim oLayer As AcadLayer
        oLayer = ThisDrawing.Layers.Add("Q_字畫")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
    End Sub
    Sub idXLayerA90()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace  '實體空間 
        Dim oLayer As AcadLayer
        ' Same sequence as idXLayerA83 with this name.
        oLayer = ThisDrawing.Layers.Add("Q_器材")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
    End Sub
    Sub idXLayerA91()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace  '實體空間 
        Dim oLayer As AcadLayer
        oLayer = ThisDrawing.Layers.Add("Q_電器")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
    End Sub
    Sub idXLayerA92()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace  '實體空間 
        Dim oLayer As AcadLayer
        ' Last of the Q_ layers; the sequence and settings match the subs above.
        oLayer = ThisDrawing.Layers.Add("Q_雜項")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
    End Sub
    '-----------------------------------------------------------------------------------------------------

    Sub idXLayerA93()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace  '實體空間 
        Dim oLayer As AcadLayer
        ' From here the names carry the A_ prefix, and later the E_ prefix. The property settings
        ' are unchanged, so only the name differs from the Q_ subs.
        oLayer = ThisDrawing.Layers.Add("A_花卉")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
    End Sub
    Sub idXLayerA94()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace  '實體空間 
        Dim oLayer As AcadLayer
        oLayer = ThisDrawing.Layers.Add("A_樹木")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
    End Sub
    Sub idXLayerA95()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace  '實體空間 
        Dim oLayer As AcadLayer
        oLayer = ThisDrawing.Layers.Add("A_人物")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
    End Sub
    Sub idXLayerA96()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace  '實體空間 
        Dim oLayer As AcadLayer
        ' Same sequence as idXLayerA83 with this name.
        oLayer = ThisDrawing.Layers.Add("A_動物")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
    End Sub
    Sub idXLayerA97()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace  '實體空間 
        Dim oLayer As AcadLayer
        oLayer = ThisDrawing.Layers.Add("A_汽車")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
    End Sub
    Sub idXLayerA98()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace  '實體空間 
        Dim oLayer As AcadLayer
        oLayer = ThisDrawing.Layers.Add("A_標誌")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
    End Sub
    Sub idXLayerA99()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace  '實體空間 
        Dim oLayer As AcadLayer
        ' Same sequence as idXLayerA83 with this name.
        oLayer = ThisDrawing.Layers.Add("A_圖案")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
    End Sub
    Sub idXLayerA100()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace  '實體空間 
        Dim oLayer As AcadLayer
        ' First of the E_ layers. Through idXLayerA105 the sequence matches idXLayerA83 exactly.
        oLayer = ThisDrawing.Layers.Add("E_馬桶")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
    End Sub
    Sub idXLayerA101()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace  '實體空間 
        Dim oLayer As AcadLayer
        oLayer = ThisDrawing.Layers.Add("E_臉盆")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
    End Sub
    Sub idXLayerA102()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace  '實體空間 
        Dim oLayer As AcadLayer
        oLayer = ThisDrawing.Layers.Add("E_浴缸")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
    End Sub
    Sub idXLayerA103()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace  '實體空間 
        Dim oLayer As AcadLayer
        ' Same sequence as idXLayerA83 with this name.
        oLayer = ThisDrawing.Layers.Add("E_淋浴全高隔間")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
    End Sub
    Sub idXLayerA104()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace  '實體空間 
        Dim oLayer As AcadLayer
        oLayer = ThisDrawing.Layers.Add("E_淋浴中高隔間")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
    End Sub
    Sub idXLayerA105()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace  '實體空間 
        Dim oLayer As AcadLayer
        ' Same sequence as idXLayerA83 with this name.
        oLayer = ThisDrawing.Layers.Add("E_衛浴高櫃")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
    End Sub
    Sub idXLayerA106()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace  '實體空間 
        Dim i As Integer
        ' chLin stays empty unless the loop below finds a linetype named HIDDEN, and that empty
        ' value is what triggers the load.
        Dim chLin As String = ""
        Dim oLayer As AcadLayer
        ' Scans the drawing's linetype table by index from 0 to Count - 1. If the table were
        ' empty, the body would never run and the load below would be attempted.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                chLin = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        ' The load is attempted only when HIDDEN is absent, since loading a linetype that is
        ' already in the drawing raises an error.
        If chLin = "" Then
            ' The .lin file path is fixed. If the file is missing or lacks HIDDEN, the error is
            ' ignored and the Linetype assignment below fails, so the layer keeps whatever
            ' linetype it already had.
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        oLayer = ThisDrawing.Layers.Add("E_衛浴高吊櫃")
        oLayer.color = AcColor.acRed
        ' This succeeds only once HIDDEN is in the drawing, which is why the check-and-load steps
        ' come before it.
        oLayer.Linetype = "HIDDEN"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
    End Sub
    Sub idXLayerA107()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace  '實體空間 
        Dim i As Integer
        Dim chLin As String = ""
        Dim oLayer As AcadLayer
        ' Same check as in idXLayerA106, against the same file. Whichever of the two runs first in
        ' a drawing performs the load, and later runs find HIDDEN and skip it.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                chLin = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        If chLin = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        ' Created only after the linetype check, so the HIDDEN assignment below can take effect on
        ' first use in a drawing.
        oLayer = ThisDrawing.Layers.Add("E_衛浴中吊櫃")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "HIDDEN"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
    End Sub
    Sub idXLayerA108()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace  '實體空間 
        Dim oLayer As AcadLayer
        ' Unlike idXLayerA106 and idXLayerA107, this layer uses CONTINUOUS, so no linetype check
        ' is needed.
        oLayer = ThisDrawing.Layers.Add("E_衛浴低吊櫃")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
    End Sub
    Sub idXLayerA109()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace  '實體空間 
        Dim oLayer As AcadLayer
        ' Same sequence as idXLayerA83 with this name.
        oLayer = ThisDrawing.Layers.Add("E_衛浴矮櫃")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
    End Sub
End Module
