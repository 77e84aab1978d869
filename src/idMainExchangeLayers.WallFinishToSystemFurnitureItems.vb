' Each public routine sets up one named drawing layer and leaves it as the current layer in the
' active document, with model space made active first. The steps run in a fixed order: switch
' space, make sure any needed non-continuous linetype is in the drawing, add the layer, set its
' colour, linetype, on and thaw state, then make it current. Routines that use HIDDEN or CENTER
' first look through the drawing's linetypes and load the missing one from a fixed .lin file.
' Every routine runs under On Error Resume Next, so any step that fails is skipped silently and
' the routine still returns normally.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.Interop.Common.AcColor
Partial Module idMainExchangeLayers

    Public Sub idXLayerA174()
        ' Errors do not stop the routine. If Layers.Add fails, AcadLayer stays Nothing. Each later
        ' property assignment then fails and is skipped, and the current layer does not change.
        On Error Resume Next

        ' The layer work happens while model space is current.
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim AcadLayer As AcadLayer
        ' Layers.Add is given a fixed name, and the properties below are set on whatever layer
        ' object it returns. Running the routine again is therefore meant to reapply the same
        ' settings to that layer.
        AcadLayer = ThisDrawing.Layers.Add("0_高玻璃")
        ' acRed comes from the imported AcColor enumeration, so the layer gets a colour index, not
        ' a true colour.
        AcadLayer.color = acRed
        AcadLayer.Linetype = "CONTINUOUS"
        AcadLayer.LayerOn = True
        ' The layer is thawed before the ActiveLayer assignment below. AutoCAD will not make a
        ' frozen layer current, and that assignment would otherwise fail silently.
        AcadLayer.Freeze = False
        ' Making the layer current comes last, after its properties are set, so new entities go
        ' onto the configured layer.
        ThisDrawing.ActiveLayer = AcadLayer
    End Sub
    ''' <summary>
    ''' This uses the same sequence as idXLayerA174 with a different layer name. A change to the
    ''' shared steps has to be repeated in every routine here.
    ''' </summary>
    Public Sub idXLayerA175()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim AcadLayer As AcadLayer
        AcadLayer = ThisDrawing.Layers.Add("0_中玻璃")
        AcadLayer.color = acRed
        AcadLayer.Linetype = "CONTINUOUS"
        AcadLayer.LayerOn = True
        AcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = AcadLayer
    End Sub
    Public Sub idXLayerA176()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim AcadLayer As AcadLayer
        AcadLayer = ThisDrawing.Layers.Add("0_矮玻璃")
        AcadLayer.color = acRed
        AcadLayer.Linetype = "CONTINUOUS"
        AcadLayer.LayerOn = True
        AcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = AcadLayer
    End Sub

    Public Sub idXLayerA43()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim AcadLayer As AcadLayer
        AcadLayer = ThisDrawing.Layers.Add("0_高壁面")
        AcadLayer.color = acRed
        AcadLayer.Linetype = "CONTINUOUS"
        AcadLayer.LayerOn = True
        AcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = AcadLayer
    End Sub
    Public Sub idXLayerA44()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim AcadLayer As AcadLayer
        AcadLayer = ThisDrawing.Layers.Add("0_中壁面")
        AcadLayer.color = acRed
        AcadLayer.Linetype = "CONTINUOUS"
        AcadLayer.LayerOn = True
        AcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = AcadLayer
    End Sub
    Public Sub idXLayerA45()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim AcadLayer As AcadLayer
        AcadLayer = ThisDrawing.Layers.Add("0_矮壁面")
        AcadLayer.color = acRed
        AcadLayer.Linetype = "CONTINUOUS"
        AcadLayer.LayerOn = True
        AcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = AcadLayer
    End Sub
    Public Sub idXLayerA46()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        '檢查線形中是否有"HIDDEN"
        Dim i As Integer
        Dim LTName As String
        LTName = ""
        ' A linear scan by index. LTName ends up holding HIDDEN only if some linetype name matches
        ' exactly; otherwise it stays empty. With an empty Linetypes collection the loop body
        ' never runs and the load below takes place.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then LTName = ThisDrawing.Linetypes.Item(i).Name
        Next i
        ' The load runs only when the scan found nothing, so a HIDDEN linetype already in the
        ' drawing is not loaded again. If the file or definition cannot be read, the error is
        ' swallowed and the Linetype assignment below also fails.
        If LTName = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim AcadLayer As AcadLayer
        AcadLayer = ThisDrawing.Layers.Add("0_高線板")
        AcadLayer.color = acRed
        ' This assignment succeeds only if HIDDEN is now in the drawing. If it is not, the layer
        ' keeps whatever linetype it had before.
        AcadLayer.Linetype = "HIDDEN"
        AcadLayer.LayerOn = True
        AcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = AcadLayer
    End Sub
    Public Sub idXLayerA47()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        '檢查線形中是否有"HIDDEN"
        Dim i As Integer
        Dim LTName As String
        LTName = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then LTName = ThisDrawing.Linetypes.Item(i).Name
        Next i
        ' This is the same HIDDEN check-and-load as idXLayerA46, repeated here because the
        ' routines share no helper.
        If LTName = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim AcadLayer As AcadLayer
        AcadLayer = ThisDrawing.Layers.Add("0_中線板")
        AcadLayer.color = acRed
        AcadLayer.Linetype = "HIDDEN"
        AcadLayer.LayerOn = True
        AcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = AcadLayer
    End Sub
    Public Sub idXLayerA48()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim AcadLayer As AcadLayer
        ' CONTINUOUS is always present in an AutoCAD drawing, so routines that use it skip the
        ' linetype scan, unlike the HIDDEN layers above.
        AcadLayer = ThisDrawing.Layers.Add("0_矮線板")
        AcadLayer.color = acRed
        AcadLayer.Linetype = "CONTINUOUS"
        AcadLayer.LayerOn = True
        AcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = AcadLayer
    End Sub

    Public Sub idXLayerA49()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim AcadLayer As AcadLayer
        AcadLayer = ThisDrawing.Layers.Add("0_踢腳板")
        AcadLayer.color = acRed
        AcadLayer.Linetype = "CONTINUOUS"
        AcadLayer.LayerOn = True
        AcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = AcadLayer
    End Sub
    Public Sub idXLayerA50()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim AcadLayer As AcadLayer
        AcadLayer = ThisDrawing.Layers.Add("0_窗檯板")
        AcadLayer.color = acRed
        AcadLayer.Linetype = "CONTINUOUS"
        AcadLayer.LayerOn = True
        AcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = AcadLayer
    End Sub
    Public Sub idXLayerA51()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim AcadLayer As AcadLayer
        AcadLayer = ThisDrawing.Layers.Add("0_窗帘")
        AcadLayer.color = acRed
        AcadLayer.Linetype = "CONTINUOUS"
        AcadLayer.LayerOn = True
        AcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = AcadLayer
    End Sub
    Public Sub idXLayerA52()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim i As Integer
        Dim LTName As String
        LTName = ""
        ' This scan matches CENTER instead of HIDDEN; otherwise it behaves the same as the HIDDEN
        ' scans.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "CENTER" Then LTName = ThisDrawing.Linetypes.Item(i).Name
        Next i
        If LTName = "" Then ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim AcadLayer As AcadLayer
        ' idXLayerA52_1 uses this same layer name. Whichever of the two runs last decides this
        ' layer's linetype: CENTER here, CONTINUOUS there.
        AcadLayer = ThisDrawing.Layers.Add("0_高櫃")
        AcadLayer.color = acRed
        AcadLayer.Linetype = "CENTER"
        AcadLayer.LayerOn = True
        AcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = AcadLayer
    End Sub

    Public Sub idXLayerA52_1()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim i As Integer
        Dim LTName As String
        LTName = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "CENTER" Then LTName = ThisDrawing.Linetypes.Item(i).Name
        Next i
        ' CENTER is loaded here for the second layer added below. The first layer in this routine
        ' uses CONTINUOUS.
        If LTName = "" Then ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim AcadLayer As AcadLayer
        AcadLayer = ThisDrawing.Layers.Add("0_高櫃")
        AcadLayer.color = acRed
        ' This resets the shared layer to CONTINUOUS, overriding the CENTER linetype that
        ' idXLayerA52 gives it.
        AcadLayer.Linetype = "CONTINUOUS"
        ' This first layer is turned on, but it is neither thawed nor made current. If it was
        ' frozen, it stays frozen.
        AcadLayer.LayerOn = True
        ' Reassigning the variable moves the remaining settings and the current-layer step onto
        ' this second layer.
        AcadLayer = ThisDrawing.Layers.Add("0_高櫃示意")
        ' Here the colour is the raw index 8 instead of an AcColor constant. It is the only layer
        ' in this module that is not acRed.
        AcadLayer.color = 8
        AcadLayer.Linetype = "CENTER"
        AcadLayer.LayerOn = True
        AcadLayer.Freeze = False
        ' After this routine, the current layer is the second layer it added, not the first.
        ThisDrawing.ActiveLayer = AcadLayer
    End Sub
    Public Sub idXLayerA53()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        '檢查線形中是否有"HIDDEN"
        Dim i As Integer
        Dim LTName As String
        LTName = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then LTName = ThisDrawing.Linetypes.Item(i).Name
        Next i
        ' This HIDDEN check has the same skip-if-present rule as the one in idXLayerA46.
        If LTName = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim AcadLayer As AcadLayer
        AcadLayer = ThisDrawing.Layers.Add("0_高吊櫃")
        AcadLayer.color = acRed
        AcadLayer.Linetype = "HIDDEN"
        AcadLayer.LayerOn = True
        AcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = AcadLayer
    End Sub
    Public Sub idXLayerA54()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        '檢查線形中是否有"HIDDEN"
        Dim i As Integer
        Dim LTName As String
        LTName = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then LTName = ThisDrawing.Linetypes.Item(i).Name
        Next i
        If LTName = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")

        Dim ACadLayer As AcadLayer
        ' The variable name differs only in case, which Visual Basic ignores, so the steps match
        ' the other HIDDEN routines.
        ACadLayer = ThisDrawing.Layers.Add("0_中吊櫃")
        ACadLayer.color = acRed
        ACadLayer.Linetype = "HIDDEN"
        ACadLayer.LayerOn = True
        ACadLayer.Freeze = False
        ThisDrawing.ActiveLayer = ACadLayer
    End Sub
    Public Sub idXLayerA55()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim AcadLayer As AcadLayer
        ' This layer uses CONTINUOUS, so no linetype load is needed before the Add.
        AcadLayer = ThisDrawing.Layers.Add("0_低吊櫃")
        AcadLayer.color = acRed
        AcadLayer.Linetype = "CONTINUOUS"
        AcadLayer.LayerOn = True
        AcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = AcadLayer
    End Sub
    Public Sub idXLayerA56()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim AcadLayer As AcadLayer
        AcadLayer = ThisDrawing.Layers.Add("0_矮櫃")
        AcadLayer.color = acRed
        AcadLayer.Linetype = "CONTINUOUS"
        AcadLayer.LayerOn = True
        AcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = AcadLayer
    End Sub
    Public Sub idXLayerA57()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim i As Integer
        Dim LTName As String
        LTName = ""
        '檢查線形中是否有"HIDDEN"
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then LTName = ThisDrawing.Linetypes.Item(i).Name
        Next i

        ' The comment above the loop refers to this load. It runs only when the scan left LTName
        ' empty.
        If LTName = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")

        Dim ACadLayer As AcadLayer
        ACadLayer = ThisDrawing.Layers.Add("0_層板")
        ACadLayer.color = acRed
        ACadLayer.Linetype = "HIDDEN"
        ACadLayer.LayerOn = True
        ACadLayer.Freeze = False
        ThisDrawing.ActiveLayer = ACadLayer
    End Sub
    Public Sub idXLayerA58()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim i As Integer
        Dim LTName As String
        LTName = ""
        '檢查線形中是否有"HIDDEN"
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then LTName = ThisDrawing.Linetypes.Item(i).Name
        Next i

        If LTName = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")

        Dim ACadLayer As AcadLayer
        ' This is another HIDDEN layer. Its linetype is set correctly only if the check above
        ' found or loaded HIDDEN.
        ACadLayer = ThisDrawing.Layers.Add("0_櫃門示意")
        ACadLayer.color = acRed
        ACadLayer.Linetype = "HIDDEN"
        ACadLayer.LayerOn = True
        ACadLayer.Freeze = False
        ThisDrawing.ActiveLayer = ACadLayer
    End Sub
    Public Sub idXLayerA59()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim AcadLayer As AcadLayer
        ' This is the final routine in the module and follows the plain CONTINUOUS pattern with
        ' red colour, on, thawed, then current.
        AcadLayer = ThisDrawing.Layers.Add("0_系統高櫃")
        AcadLayer.color = acRed
        AcadLayer.Linetype = "CONTINUOUS"
        AcadLayer.LayerOn = True
        AcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = AcadLayer
    End Sub

End Module
