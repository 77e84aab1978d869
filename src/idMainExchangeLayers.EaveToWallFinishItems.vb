' Each routine switches the drawing held in ThisDrawing to model space, gets one fixed-name layer
' through Layers.Add, sets it to red, on and thawed with a linetype, and then makes it the current
' layer so that the user's next entities land on it. The routines share no state beyond
' ThisDrawing and need no call order, but each call replaces the current layer set by the one
' before it. Every routine runs under On Error Resume Next, so a failing step is skipped silently
' and the remaining steps still run. Only idXLayerA40 uses a dashed linetype, and it loads that
' linetype from a file when the drawing lacks it.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.Interop.Common.AcActiveSpace
Imports Autodesk.AutoCAD.Interop.Common.AcColor

Partial Module idMainExchangeLayers
    ''' <summary>
    ''' The routines below follow this same pattern and differ only in the layer name passed to
    ''' Layers.Add.
    ''' </summary>
    Sub idXLayerA12()
        ' With errors suppressed, a failed Add leaves layer as Nothing. Each property set then
        ' fails and is skipped, and the current layer stays as it was, with no message to the
        ' user.
        On Error Resume Next
        ' Model space is set first so that entities drawn after the layer change go into model
        ' space rather than a paper space layout.
        ThisDrawing.ActiveSpace = acModelSpace
        ' Layers.Add returns the existing layer when the name is already in the table. Repeated
        ' calls therefore never duplicate it, but they do reapply the settings below, overwriting
        ' any colour or linetype the user changed on that layer.
        Dim layer As AcadLayer = ThisDrawing.Layers.Add("0_高牆")
        ' acRed is colour index 1. It is set on the layer, so entities drawn with colour ByLayer
        ' show red.
        layer.color = acRed
        ' CONTINUOUS is always present in a drawing's linetype table, so this assignment needs no
        ' load step, unlike in idXLayerA40.
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        ' Thawing must come before making the layer current, because AutoCAD refuses to make a
        ' frozen layer current. With errors suppressed, that refusal would leave the old layer
        ' active without any notice.
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
    End Sub
    Sub idXLayerA13()
        On Error Resume Next
        ThisDrawing.ActiveSpace = acModelSpace
        Dim layer As AcadLayer = ThisDrawing.Layers.Add("0_矮牆")
        layer.color = acRed
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
    End Sub
    Sub idXLayerA18()
        On Error Resume Next
        ThisDrawing.ActiveSpace = acModelSpace
        Dim layer As AcadLayer = ThisDrawing.Layers.Add("0_女兒牆")
        layer.color = acRed
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
    End Sub
    ''' <summary>
    ''' The layer name is the only difference from idXLayerA12. A mistyped name here creates a
    ''' second, separate layer instead of failing.
    ''' </summary>
    Sub idXLayerA14()
        On Error Resume Next
        ThisDrawing.ActiveSpace = acModelSpace
        Dim layer As AcadLayer = ThisDrawing.Layers.Add("0_花台")
        layer.color = acRed
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
    End Sub
    Sub idXLayerA15()
        On Error Resume Next
        ThisDrawing.ActiveSpace = acModelSpace
        Dim layer As AcadLayer = ThisDrawing.Layers.Add("0_陽台")
        layer.color = acRed
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
    End Sub
    Sub idXLayerA16()
        On Error Resume Next
        ThisDrawing.ActiveSpace = acModelSpace
        Dim layer As AcadLayer = ThisDrawing.Layers.Add("0_露台")
        layer.color = acRed
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
    End Sub
    Sub idXLayerA19()
        On Error Resume Next
        ThisDrawing.ActiveSpace = acModelSpace
        Dim layer As AcadLayer = ThisDrawing.Layers.Add("0_階梯")
        layer.color = acRed
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
    End Sub
    Sub idXLayerA17()
        On Error Resume Next
        ThisDrawing.ActiveSpace = acModelSpace
        Dim layer As AcadLayer = ThisDrawing.Layers.Add("0_欄杆")
        layer.color = acRed
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
    End Sub
    ''' <summary>
    ''' Same steps as idXLayerA12, applied to another layer name.
    ''' </summary>
    Sub idXLayerA22()
        On Error Resume Next
        ThisDrawing.ActiveSpace = acModelSpace
        Dim layer As AcadLayer = ThisDrawing.Layers.Add("0_單扇門")
        layer.color = acRed
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
    End Sub
    Sub idXLayerA23()
        On Error Resume Next
        ThisDrawing.ActiveSpace = acModelSpace
        Dim layer As AcadLayer = ThisDrawing.Layers.Add("0_雙扇門")
        layer.color = acRed
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
    End Sub
    Sub idXLayerA24()
        On Error Resume Next
        ThisDrawing.ActiveSpace = acModelSpace
        Dim layer As AcadLayer = ThisDrawing.Layers.Add("0_子母門")
        layer.color = acRed
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
    End Sub
    Sub idXLayerA25()
        On Error Resume Next
        ThisDrawing.ActiveSpace = acModelSpace
        Dim layer As AcadLayer = ThisDrawing.Layers.Add("0_隱藏門")
        layer.color = acRed
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
    End Sub
    Sub idXLayerA26()
        On Error Resume Next
        ThisDrawing.ActiveSpace = acModelSpace
        Dim layer As AcadLayer = ThisDrawing.Layers.Add("0_縮拉門")
        layer.color = acRed
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
    End Sub
    Sub idXLayerA27()
        On Error Resume Next
        ThisDrawing.ActiveSpace = acModelSpace
        Dim layer As AcadLayer = ThisDrawing.Layers.Add("0_落地門")
        layer.color = acRed
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
    End Sub
    Sub idXLayerA28()
        On Error Resume Next
        ThisDrawing.ActiveSpace = acModelSpace
        Dim layer As AcadLayer = ThisDrawing.Layers.Add("0_鐵捲門")
        layer.color = acRed
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
    End Sub
    Sub idXLayerA29()
        On Error Resume Next
        ThisDrawing.ActiveSpace = acModelSpace
        Dim layer As AcadLayer = ThisDrawing.Layers.Add("0_橫開門")
        layer.color = acRed
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
    End Sub
    Sub idXLayerA30()
        On Error Resume Next
        ThisDrawing.ActiveSpace = acModelSpace
        Dim layer As AcadLayer = ThisDrawing.Layers.Add("0_旋轉門")
        layer.color = acRed
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
    End Sub
    Sub idXLayerA31()
        On Error Resume Next
        ThisDrawing.ActiveSpace = acModelSpace
        Dim layer As AcadLayer = ThisDrawing.Layers.Add("0_折疊門")
        layer.color = acRed
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
    End Sub
    Sub idXLayerA32()
        On Error Resume Next
        ThisDrawing.ActiveSpace = acModelSpace
        Dim layer As AcadLayer = ThisDrawing.Layers.Add("0_門扇")
        layer.color = acRed
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
    End Sub
    ''' <summary>
    ''' Same steps as idXLayerA12. Running it again on an existing layer resets that layer to red
    ''' and continuous.
    ''' </summary>
    Sub idXLayerA33()
        On Error Resume Next
        ThisDrawing.ActiveSpace = acModelSpace
        Dim layer As AcadLayer = ThisDrawing.Layers.Add("0_外推窗")
        layer.color = acRed
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
    End Sub
    Sub idXLayerA34()
        On Error Resume Next
        ThisDrawing.ActiveSpace = acModelSpace
        Dim layer As AcadLayer = ThisDrawing.Layers.Add("0_雙扇窗")
        layer.color = acRed
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
    End Sub
    Sub idXLayerA35()
        On Error Resume Next
        ThisDrawing.ActiveSpace = acModelSpace
        Dim layer As AcadLayer = ThisDrawing.Layers.Add("0_三扇窗")
        layer.color = acRed
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
    End Sub
    Sub idXLayerA36()
        On Error Resume Next
        ThisDrawing.ActiveSpace = acModelSpace
        Dim layer As AcadLayer = ThisDrawing.Layers.Add("0_四扇窗")
        layer.color = acRed
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
    End Sub
    Sub idXLayerA37()
        On Error Resume Next
        ThisDrawing.ActiveSpace = acModelSpace
        Dim layer As AcadLayer = ThisDrawing.Layers.Add("0_落地窗")
        layer.color = acRed
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
    End Sub
    Sub idXLayerA38()
        On Error Resume Next
        ThisDrawing.ActiveSpace = acModelSpace
        Dim layer As AcadLayer = ThisDrawing.Layers.Add("0_鐵鋁窗")
        layer.color = acRed
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
    End Sub
    Sub idXLayerA39()
        On Error Resume Next
        ThisDrawing.ActiveSpace = acModelSpace
        Dim layer As AcadLayer = ThisDrawing.Layers.Add("0_窗戶")
        layer.color = acRed
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
    End Sub
    ''' <summary>
    ''' The only routine that uses a dashed linetype, so it has to make sure that linetype exists
    ''' before assigning it to the layer.
    ''' </summary>
    Sub idXLayerA40()
        On Error Resume Next
        ThisDrawing.ActiveSpace = acModelSpace
        Dim i As Integer
        Dim s As String = ""
        Dim layer As AcadLayer
        ' Linear scan of the linetype table by index from 0 to Count - 1. It does not stop at the
        ' first match, and s ends holding the matched name or stays empty. For example, a table of
        ' ByBlock, ByLayer, Continuous and HIDDEN leaves s = "HIDDEN" after four passes.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then s = ThisDrawing.Linetypes.Item(i).Name
        Next i
        ' Loading only when the scan found nothing avoids the error that Load raises for a
        ' linetype already in the drawing. The .lin path is fixed and absolute. If the file or the
        ' linetype entry is missing, Load fails silently and the assignment to Linetype fails too,
        ' so a new layer keeps its default Continuous linetype.
        If s = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        ' The layer is added only after the linetype check, because assigning a linetype name that
        ' is not in the table fails.
        layer = ThisDrawing.Layers.Add("0_拱樑")
        layer.color = acRed
        ' If this layer already existed with another linetype, this line switches it to HIDDEN
        ' whenever the load above succeeded.
        layer.Linetype = "HIDDEN"
        layer.LayerOn = True
        layer.Freeze = False
        ' As in the other routines, the current layer changes only if every earlier step that
        ' could fail has left the layer valid and thawed.
        ThisDrawing.ActiveLayer = layer
    End Sub
    ''' <summary>
    ''' The pattern returns to CONTINUOUS here, so no linetype check is needed.
    ''' </summary>
    Sub idXLayerA41()
        On Error Resume Next
        ThisDrawing.ActiveSpace = acModelSpace
        Dim layer As AcadLayer = ThisDrawing.Layers.Add("0_拱柱")
        layer.color = acRed
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
    End Sub
    ''' <summary>
    ''' Same steps as idXLayerA12, applied to another layer name.
    ''' </summary>
    Sub idXLayerA42()
        On Error Resume Next
        ThisDrawing.ActiveSpace = acModelSpace
        Dim layer As AcadLayer = ThisDrawing.Layers.Add("0_包柱")
        layer.color = acRed
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
    End Sub

    ''' <summary>
    ''' Same steps as idXLayerA12. Nothing in this module calls any of these routines, so each one
    ''' works as a separate entry point.
    ''' </summary>
    Sub idXLayerA177()
        On Error Resume Next
        ThisDrawing.ActiveSpace = acModelSpace
        Dim layer As AcadLayer = ThisDrawing.Layers.Add("0_玻璃磚")
        layer.color = acRed
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ' Like every routine here, this one leaves the new layer current. Anything drawn next goes
        ' on this layer until another routine or the user changes it.
        ThisDrawing.ActiveLayer = layer
    End Sub
End Module
