' Sets up named drawing layers for bathroom, kitchen and lighting items in the active AutoCAD
' drawing, one public sub per layer. Each sub switches to model space and gets the named layer
' from ThisDrawing.Layers.Add. It then sets the layer to colour 1, turns it on, unfreezes it and
' makes it the current layer, so whatever is drawn next lands there. Subs whose layer uses the
' HIDDEN linetype first scan the drawing's linetypes and load HIDDEN from a fixed .lin file if it
' is not there. The other subs use CONTINUOUS and skip that check. The subs share no state and can
' be called in any order.
Imports Autodesk

Partial Module idMainExchangeLayers

    ''' <summary>
    ''' Builds the dashed shelf layer for bathroom items; the linetype check has to come before the
    ''' layer's Linetype is set, because a drawing does not hold HIDDEN until it is loaded.
    ''' </summary>
    Public Sub idXLayerA110()
        ' Every failing call below is skipped and the next line still runs, so a failed load or
        ' property set leaves the layer partly configured rather than stopping the sub.
        On Error Resume Next
        ' Model space is made active first, so the new current layer applies where the drawing
        ' work happens even if a layout tab was open.
        ThisDrawing.ActiveSpace = AutoCAD.Interop.Common.AcActiveSpace.acModelSpace
        Dim j As Integer
        ' An empty string means "HIDDEN not found yet"; the loop overwrites it with the linetype's
        ' name on a match, so any non-empty value means the linetype is present.
        Dim checkLayers As String = ""
        Dim newLayers As AutoCAD.Interop.Common.AcadLayer
        '判斷虛線線型是否存在
        For j = 0 To ThisDrawing.Linetypes.Count - 1
            '判斷是否存在
            If ThisDrawing.Linetypes.Item(j).Name = "HIDDEN" Then
                ' The = comparison here is case-sensitive under VB's default binary compare, so a
                ' linetype stored as "Hidden" would not count as a match and the load below would
                ' still be attempted.
                checkLayers = ThisDrawing.Linetypes.Item(j).Name
            End If
        Next j
        ' Example: in a new drawing holding only the default linetypes, checkLayers stays "", so
        ' HIDDEN is loaded here. If the file path is missing, the load fails silently and the
        ' later Linetype = "HIDDEN" assignment fails too, leaving the layer with its default
        ' linetype.
        If checkLayers = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        newLayers = ThisDrawing.Layers.Add("E_衛浴層板")
        ' Colour 1 is red in the AutoCAD Color Index; every layer in this module gets the same
        ' colour.
        newLayers.Color = 1
        ' This only succeeds because the linetype was found or loaded above.
        newLayers.Linetype = "HIDDEN"
        newLayers.LayerOn = True
        ' The layer is thawed before it becomes current, since AutoCAD will not make a frozen
        ' layer the current one; under On Error Resume Next that refusal would pass unnoticed.
        newLayers.Freeze = False
        ' Setting the active layer is the step the user sees: new objects go on this layer until
        ' something else changes it.
        ThisDrawing.ActiveLayer = newLayers
    End Sub
    ''' <summary>
    ''' CONTINUOUS is built into every drawing, so the CONTINUOUS subs need no linetype scan or load
    ''' before assigning it.
    ''' </summary>
    Public Sub idXLayerA111()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AutoCAD.Interop.Common.AcActiveSpace.acModelSpace
        Dim newLayers As AutoCAD.Interop.Common.AcadLayer
        newLayers = ThisDrawing.Layers.Add("A_衛浴設備")
        newLayers.Color = 1
        newLayers.Linetype = "CONTINUOUS"
        newLayers.LayerOn = True
        newLayers.Freeze = False
        ThisDrawing.ActiveLayer = newLayers
    End Sub
    Public Sub idXLayerA112()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AutoCAD.Interop.Common.AcActiveSpace.acModelSpace
        Dim newLayers As AutoCAD.Interop.Common.AcadLayer
        newLayers = ThisDrawing.Layers.Add("A_衛浴電器")
        newLayers.Color = 1
        newLayers.Linetype = "CONTINUOUS"
        newLayers.LayerOn = True
        newLayers.Freeze = False
        ThisDrawing.ActiveLayer = newLayers
    End Sub
    Public Sub idXLayerA113()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AutoCAD.Interop.Common.AcActiveSpace.acModelSpace
        Dim newLayers As AutoCAD.Interop.Common.AcadLayer
        newLayers = ThisDrawing.Layers.Add("A_衛浴五金")
        newLayers.Color = 1
        newLayers.Linetype = "CONTINUOUS"
        newLayers.LayerOn = True
        newLayers.Freeze = False
        ThisDrawing.ActiveLayer = newLayers
    End Sub
    Public Sub idXLayerA114()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AutoCAD.Interop.Common.AcActiveSpace.acModelSpace
        Dim newLayers As AutoCAD.Interop.Common.AcadLayer
        newLayers = ThisDrawing.Layers.Add("F_廚具高櫃")
        newLayers.Color = 1
        newLayers.Linetype = "CONTINUOUS"
        newLayers.LayerOn = True
        newLayers.Freeze = False
        ThisDrawing.ActiveLayer = newLayers
    End Sub
    ''' <summary>
    ''' Same steps as idXLayerA110: scan for HIDDEN, load it if needed, then build the layer with
    ''' that linetype.
    ''' </summary>
    Public Sub idXLayerA115()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AutoCAD.Interop.Common.AcActiveSpace.acModelSpace
        Dim j As Integer
        Dim checkLayers As String = ""
        Dim newLayers As AutoCAD.Interop.Common.AcadLayer
        '判斷虛線線型是否存在
        For j = 0 To ThisDrawing.Linetypes.Count - 1
            '判斷是否存在
            If ThisDrawing.Linetypes.Item(j).Name = "HIDDEN" Then
                checkLayers = ThisDrawing.Linetypes.Item(j).Name
            End If
        Next j
        ' The same fixed .lin path is used by every HIDDEN sub, so moving that file affects all
        ' seven HIDDEN layers.
        If checkLayers = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        newLayers = ThisDrawing.Layers.Add("F_廚具高吊櫃")
        newLayers.Color = 1
        newLayers.Linetype = "HIDDEN"
        newLayers.LayerOn = True
        newLayers.Freeze = False
        ThisDrawing.ActiveLayer = newLayers
    End Sub
    ''' <summary>
    ''' Another HIDDEN layer; a maintainer adding a dashed layer should copy this scan-then-load
    ''' pattern, not a CONTINUOUS sub, or the linetype set will silently fail.
    ''' </summary>
    Public Sub idXLayerA116()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AutoCAD.Interop.Common.AcActiveSpace.acModelSpace
        Dim j As Integer
        Dim checkLayers As String = ""
        Dim newLayers As AutoCAD.Interop.Common.AcadLayer
        '判斷虛線線型是否存在
        For j = 0 To ThisDrawing.Linetypes.Count - 1
            '判斷是否存在
            If ThisDrawing.Linetypes.Item(j).Name = "HIDDEN" Then
                checkLayers = ThisDrawing.Linetypes.Item(j).Name
            End If
        Next j
        If checkLayers = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        newLayers = ThisDrawing.Layers.Add("F_廚具中吊櫃")
        newLayers.Color = 1
        newLayers.Linetype = "HIDDEN"
        newLayers.LayerOn = True
        newLayers.Freeze = False
        ThisDrawing.ActiveLayer = newLayers
    End Sub
    ''' <summary>
    ''' Unlike idXLayerA115 and idXLayerA116, this one uses CONTINUOUS, so it has no linetype scan.
    ''' </summary>
    Public Sub idXLayerA117()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AutoCAD.Interop.Common.AcActiveSpace.acModelSpace
        Dim newLayers As AutoCAD.Interop.Common.AcadLayer
        newLayers = ThisDrawing.Layers.Add("F_廚具低吊櫃")
        newLayers.Color = 1
        newLayers.Linetype = "CONTINUOUS"
        newLayers.LayerOn = True
        newLayers.Freeze = False
        ThisDrawing.ActiveLayer = newLayers
    End Sub
    Public Sub idXLayerA118()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AutoCAD.Interop.Common.AcActiveSpace.acModelSpace
        Dim newLayers As AutoCAD.Interop.Common.AcadLayer
        newLayers = ThisDrawing.Layers.Add("F_廚具矮櫃")
        newLayers.Color = 1
        newLayers.Linetype = "CONTINUOUS"
        newLayers.LayerOn = True
        newLayers.Freeze = False
        ThisDrawing.ActiveLayer = newLayers
    End Sub
    ''' <summary>
    ''' A HIDDEN layer again; the scan loop runs through the whole linetype collection even after a
    ''' match, which is harmless since checkLayers only ever receives "HIDDEN".
    ''' </summary>
    Public Sub idXLayerA119()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AutoCAD.Interop.Common.AcActiveSpace.acModelSpace
        Dim j As Integer
        Dim checkLayers As String = ""
        Dim newLayers As AutoCAD.Interop.Common.AcadLayer
        '判斷虛線線型是否存在
        For j = 0 To ThisDrawing.Linetypes.Count - 1
            '判斷是否存在
            If ThisDrawing.Linetypes.Item(j).Name = "HIDDEN" Then
                checkLayers = ThisDrawing.Linetypes.Item(j).Name
            End If
        Next j
        If checkLayers = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        newLayers = ThisDrawing.Layers.Add("F_廚具層板")
        newLayers.Color = 1
        newLayers.Linetype = "HIDDEN"
        newLayers.LayerOn = True
        newLayers.Freeze = False
        ThisDrawing.ActiveLayer = newLayers
    End Sub
    ''' <summary>
    ''' From here the equipment layers use the A_ prefix and CONTINUOUS, like idXLayerA111 to
    ''' idXLayerA113.
    ''' </summary>
    Public Sub idXLayerA120()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AutoCAD.Interop.Common.AcActiveSpace.acModelSpace
        Dim newLayers As AutoCAD.Interop.Common.AcadLayer
        newLayers = ThisDrawing.Layers.Add("A_廚具設備")
        newLayers.Color = 1
        newLayers.Linetype = "CONTINUOUS"
        newLayers.LayerOn = True
        newLayers.Freeze = False
        ThisDrawing.ActiveLayer = newLayers
    End Sub
    Public Sub idXLayerA121()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AutoCAD.Interop.Common.AcActiveSpace.acModelSpace
        Dim newLayers As AutoCAD.Interop.Common.AcadLayer
        newLayers = ThisDrawing.Layers.Add("A_廚具電器")
        newLayers.Color = 1
        newLayers.Linetype = "CONTINUOUS"
        newLayers.LayerOn = True
        newLayers.Freeze = False
        ThisDrawing.ActiveLayer = newLayers
    End Sub
    Public Sub idXLayerA122()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AutoCAD.Interop.Common.AcActiveSpace.acModelSpace
        Dim newLayers As AutoCAD.Interop.Common.AcadLayer
        newLayers = ThisDrawing.Layers.Add("A_廚具五金")
        newLayers.Color = 1
        newLayers.Linetype = "CONTINUOUS"
        newLayers.LayerOn = True
        newLayers.Freeze = False
        ThisDrawing.ActiveLayer = newLayers
    End Sub
    ''' <summary>
    ''' The G_ lighting layers start here. Every G_ sub still uses colour 1; only the linetype
    ''' differs between them.
    ''' </summary>
    Public Sub idXLayerA123()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AutoCAD.Interop.Common.AcActiveSpace.acModelSpace
        Dim newLayers As AutoCAD.Interop.Common.AcadLayer
        newLayers = ThisDrawing.Layers.Add("G_壁燈")
        newLayers.Color = 1
        newLayers.Linetype = "CONTINUOUS"
        newLayers.LayerOn = True
        newLayers.Freeze = False
        ThisDrawing.ActiveLayer = newLayers
    End Sub
    Public Sub idXLayerA124()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AutoCAD.Interop.Common.AcActiveSpace.acModelSpace
        Dim newLayers As AutoCAD.Interop.Common.AcadLayer
        newLayers = ThisDrawing.Layers.Add("G_檯燈")
        newLayers.Color = 1
        newLayers.Linetype = "CONTINUOUS"
        newLayers.LayerOn = True
        newLayers.Freeze = False
        ThisDrawing.ActiveLayer = newLayers
    End Sub
    Public Sub idXLayerA125()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AutoCAD.Interop.Common.AcActiveSpace.acModelSpace
        Dim newLayers As AutoCAD.Interop.Common.AcadLayer
        newLayers = ThisDrawing.Layers.Add("G_落地燈")
        newLayers.Color = 1
        newLayers.Linetype = "CONTINUOUS"
        newLayers.LayerOn = True
        newLayers.Freeze = False
        ThisDrawing.ActiveLayer = newLayers
    End Sub
    Public Sub idXLayerA126()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AutoCAD.Interop.Common.AcActiveSpace.acModelSpace
        Dim newLayers As AutoCAD.Interop.Common.AcadLayer
        newLayers = ThisDrawing.Layers.Add("G_地板燈")
        newLayers.Color = 1
        newLayers.Linetype = "CONTINUOUS"
        newLayers.LayerOn = True
        newLayers.Freeze = False
        ThisDrawing.ActiveLayer = newLayers
    End Sub
    Public Sub idXLayerA127()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AutoCAD.Interop.Common.AcActiveSpace.acModelSpace
        Dim newLayers As AutoCAD.Interop.Common.AcadLayer
        newLayers = ThisDrawing.Layers.Add("G_庭園燈")
        newLayers.Color = 1
        newLayers.Linetype = "CONTINUOUS"
        newLayers.LayerOn = True
        newLayers.Freeze = False
        ThisDrawing.ActiveLayer = newLayers
    End Sub
    ''' <summary>
    ''' The HIDDEN G_ layers are idXLayerA128, idXLayerA129 and idXLayerA130; each repeats the full
    ''' scan-and-load sequence on its own, so each can be called alone on a fresh drawing.
    ''' </summary>
    Public Sub idXLayerA128()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AutoCAD.Interop.Common.AcActiveSpace.acModelSpace
        Dim j As Integer
        Dim checkLayers As String = ""
        Dim newLayers As AutoCAD.Interop.Common.AcadLayer
        '判斷虛線線型是否存在
        For j = 0 To ThisDrawing.Linetypes.Count - 1
            '判斷是否存在
            If ThisDrawing.Linetypes.Item(j).Name = "HIDDEN" Then
                checkLayers = ThisDrawing.Linetypes.Item(j).Name
            End If
        Next j
        If checkLayers = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        ' If the HIDDEN load failed earlier, this layer is still created and made current, only
        ' without the dashed linetype.
        newLayers = ThisDrawing.Layers.Add("G_水底燈")
        newLayers.Color = 1
        newLayers.Linetype = "HIDDEN"
        newLayers.LayerOn = True
        newLayers.Freeze = False
        ThisDrawing.ActiveLayer = newLayers
    End Sub
    Public Sub idXLayerA129()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AutoCAD.Interop.Common.AcActiveSpace.acModelSpace
        Dim j As Integer
        Dim checkLayers As String = ""
        Dim newLayers As AutoCAD.Interop.Common.AcadLayer
        '判斷虛線線型是否存在
        For j = 0 To ThisDrawing.Linetypes.Count - 1
            '判斷是否存在
            If ThisDrawing.Linetypes.Item(j).Name = "HIDDEN" Then
                checkLayers = ThisDrawing.Linetypes.Item(j).Name
            End If
        Next j
        If checkLayers = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        ' Same order as idXLayerA128: load check, add, colour, linetype, on, thaw, then make
        ' current.
        newLayers = ThisDrawing.Layers.Add("G_隱藏牆燈")
        newLayers.Color = 1
        newLayers.Linetype = "HIDDEN"
        newLayers.LayerOn = True
        newLayers.Freeze = False
        ThisDrawing.ActiveLayer = newLayers
    End Sub
    Public Sub idXLayerA130()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AutoCAD.Interop.Common.AcActiveSpace.acModelSpace
        Dim j As Integer
        Dim checkLayers As String = ""
        Dim newLayers As AutoCAD.Interop.Common.AcadLayer
        '判斷虛線線型是否存在
        For j = 0 To ThisDrawing.Linetypes.Count - 1
            '判斷是否存在
            If ThisDrawing.Linetypes.Item(j).Name = "HIDDEN" Then
                checkLayers = ThisDrawing.Linetypes.Item(j).Name
            End If
        Next j
        If checkLayers = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        newLayers = ThisDrawing.Layers.Add("G_隱藏地燈")
        newLayers.Color = 1
        newLayers.Linetype = "HIDDEN"
        newLayers.LayerOn = True
        newLayers.Freeze = False
        ThisDrawing.ActiveLayer = newLayers
    End Sub
    ''' <summary>
    ''' Last sub; a plain CONTINUOUS layer, with the same switch to model space before the layer is
    ''' added.
    ''' </summary>
    Public Sub idXLayerA131()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AutoCAD.Interop.Common.AcActiveSpace.acModelSpace
        Dim newLayers As AutoCAD.Interop.Common.AcadLayer
        newLayers = ThisDrawing.Layers.Add("G_平面燈具")
        newLayers.Color = 1
        newLayers.Linetype = "CONTINUOUS"
        newLayers.LayerOn = True
        newLayers.Freeze = False
        ' Each sub ends by changing the current layer, so calling several in a row leaves only the
        ' last one current.
        ThisDrawing.ActiveLayer = newLayers
    End Sub
End Module
