' Creates or reuses a set of drawing layers, one layer name per sub, and makes that layer current
' for later drawing. Every sub follows the same steps: switch to model space, get the layer
' through Layers.Add, set color index 12 and a linetype, turn the layer on and thaw it, then
' assign it to ThisDrawing.ActiveLayer. Subs that give their layer the HIDDEN linetype first scan
' the drawing's linetype table and load HIDDEN from a .lin file when it is absent, because the
' linetype must exist before a layer can use it. All errors are suppressed with On Error Resume
' Next, so no sub reports failure to its caller.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports acApp = Autodesk.AutoCAD.ApplicationServices.Application
Imports acCmColor = Autodesk.AutoCAD.Colors.Color
Imports GeometryX
Imports System.Math
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices.Marshal

Partial Module idMainExchangeLayers

    ''' <summary>
    ''' Makes layer F_原廚具層板 current with the HIDDEN linetype; this sub and 0A128 through 0A130 are
    ''' the only subs here that load a linetype before using it.
    ''' </summary>
    Sub idXLayer0A119()
        ' Any failing statement is skipped and the next one runs, so a missing linetype file or a
        ' rejected property leaves the layer partly configured instead of stopping the sub.
        On Error Resume Next
        ' Switching to model space first means the layer is made current while model space is the
        ' active space, whichever space the user was in.
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim I As Integer
        ' Stays empty unless the scan below finds HIDDEN; the empty value is what triggers the
        ' load.
        Dim LineTypeName As String = ""
        ' Walks the table by index from 0 to Count - 1; with zero entries the loop body never
        ' runs, the name stays empty and the load is attempted.
        For I = 0 To ThisDrawing.Linetypes.Count - 1
            ' The loop keeps scanning after a match, which does not change the result because the
            ' same name would only be written again.
            If ThisDrawing.Linetypes.Item(I).Name = "HIDDEN" Then
                LineTypeName = ThisDrawing.Linetypes.Item(I).Name
            End If
        Next
        ' Loads HIDDEN from the fixed acadiso.lin path only when the scan found nothing; if the
        ' file is unavailable the error is swallowed and the Linetype assignment below fails in
        ' turn.
        If LineTypeName = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")

        Dim iLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        ' Every later statement works on whatever layer object Add returned, so the name passed
        ' here is the only thing that ties the settings to a layer.
        iLayer = ThisDrawing.Layers.Add("F_原廚具層板")
        ' Color 12 is an AutoCAD Color Index value, and every layer in this module uses the same
        ' index.
        iLayer.color = 12
        ' This assignment can only succeed once HIDDEN exists in the drawing, which is why the
        ' scan and load come first; if it fails, the layer keeps the linetype it already had.
        iLayer.Linetype = "HIDDEN"
        iLayer.LayerOn = True
        ' Thawing before assigning ActiveLayer matters because AutoCAD does not allow a frozen
        ' layer to be made current.
        iLayer.Freeze = False
        ' Done last so the layer is fully configured before it becomes the target of new entities.
        ThisDrawing.ActiveLayer = iLayer
    End Sub

    ''' <summary>
    ''' Same sequence as 0A119 but with CONTINUOUS, which every drawing already contains, so no
    ''' linetype scan or load is needed.
    ''' </summary>
    Sub idXLayer0A120()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim iLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        iLayer = ThisDrawing.Layers.Add("A_原廚具設備")
        iLayer.color = 12
        iLayer.Linetype = "CONTINUOUS"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
    End Sub

    Sub idXLayer0A121()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim iLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        iLayer = ThisDrawing.Layers.Add("A_原廚具電器")
        iLayer.color = 12
        iLayer.Linetype = "CONTINUOUS"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
    End Sub

    Sub idXLayer0A122()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim iLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        iLayer = ThisDrawing.Layers.Add("A_原廚具五金")
        iLayer.color = 12
        iLayer.Linetype = "CONTINUOUS"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
    End Sub

    ''' <summary>
    ''' The lighting layers from here through 0A131 share color 12 and differ only in name and, for
    ''' 0A128 to 0A130, in linetype.
    ''' </summary>
    Sub idXLayer0A123()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim iLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        iLayer = ThisDrawing.Layers.Add("G_原壁燈")
        iLayer.color = 12
        iLayer.Linetype = "CONTINUOUS"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
    End Sub

    Sub idXLayer0A124()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim iLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        iLayer = ThisDrawing.Layers.Add("G_原檯燈")
        iLayer.color = 12
        iLayer.Linetype = "CONTINUOUS"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
    End Sub

    Sub idXLayer0A125()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim iLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        iLayer = ThisDrawing.Layers.Add("G_原落地燈")
        iLayer.color = 12
        iLayer.Linetype = "CONTINUOUS"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
    End Sub

    Sub idXLayer0A126()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim iLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        iLayer = ThisDrawing.Layers.Add("G_原地板燈")
        iLayer.color = 12
        iLayer.Linetype = "CONTINUOUS"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
    End Sub

    Sub idXLayer0A127()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim iLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        iLayer = ThisDrawing.Layers.Add("G_原庭園燈")
        iLayer.color = 12
        iLayer.Linetype = "CONTINUOUS"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
    End Sub

    ''' <summary>
    ''' Repeats 0A119's linetype check locally, so it works whether or not another HIDDEN sub ran
    ''' earlier in the same drawing.
    ''' </summary>
    Sub idXLayer0A128()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim I As Integer
        Dim LineTypeName As String = ""
        For I = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(I).Name = "HIDDEN" Then
                LineTypeName = ThisDrawing.Linetypes.Item(I).Name
            End If
        Next
        ' When an earlier sub has already loaded HIDDEN, the scan finds it and this load is
        ' skipped, so the linetype is not loaded a second time.
        If LineTypeName = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")

        Dim iLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        iLayer = ThisDrawing.Layers.Add("G_原水底燈")
        iLayer.color = 12
        iLayer.Linetype = "HIDDEN"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
    End Sub

    ''' <summary>
    ''' Like 0A128 and 0A130, it checks for HIDDEN itself instead of relying on a shared helper, so
    ''' each of these subs can be called alone and in any order.
    ''' </summary>
    Sub idXLayer0A129()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim I As Integer
        Dim LineTypeName As String = ""
        For I = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(I).Name = "HIDDEN" Then
                LineTypeName = ThisDrawing.Linetypes.Item(I).Name
            End If
        Next
        If LineTypeName = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")

        Dim iLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        iLayer = ThisDrawing.Layers.Add("G_原隱藏牆燈")
        iLayer.color = 12
        iLayer.Linetype = "HIDDEN"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
    End Sub

    Sub idXLayer0A130()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim I As Integer
        Dim LineTypeName As String = ""
        For I = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(I).Name = "HIDDEN" Then
                LineTypeName = ThisDrawing.Linetypes.Item(I).Name
            End If
        Next
        If LineTypeName = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")

        Dim iLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        iLayer = ThisDrawing.Layers.Add("G_原隱藏地燈")
        iLayer.color = 12
        iLayer.Linetype = "HIDDEN"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
    End Sub

    ''' <summary>
    ''' Returns to the CONTINUOUS pattern; from here to the end of the module no sub touches the
    ''' linetype table.
    ''' </summary>
    Sub idXLayer0A131()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim iLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        iLayer = ThisDrawing.Layers.Add("G_原平面燈具")
        iLayer.color = 12
        iLayer.Linetype = "CONTINUOUS"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
    End Sub

    Sub idXLayer0A132()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim iLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        ' The equipment layers 0A132 through 0A140 are identical apart from the name passed to
        ' Layers.Add.
        iLayer = ThisDrawing.Layers.Add("A_原平面電力設備")
        iLayer.color = 12
        iLayer.Linetype = "CONTINUOUS"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
    End Sub

    Sub idXLayer0A133()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim iLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        iLayer = ThisDrawing.Layers.Add("A_原平面給水設備")
        iLayer.color = 12
        iLayer.Linetype = "CONTINUOUS"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
    End Sub

    Sub idXLayer0A134()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim iLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        iLayer = ThisDrawing.Layers.Add("A_原平面空調設備")
        iLayer.color = 12
        iLayer.Linetype = "CONTINUOUS"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
    End Sub

    Sub idXLayer0A135()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim iLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        iLayer = ThisDrawing.Layers.Add("A_原平面消防設備")
        iLayer.color = 12
        iLayer.Linetype = "CONTINUOUS"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
    End Sub

    Sub idXLayer0A136()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim iLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        iLayer = ThisDrawing.Layers.Add("A_原平面資訊設備")
        iLayer.color = 12
        iLayer.Linetype = "CONTINUOUS"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
    End Sub

    Sub idXLayer0A137()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim iLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        iLayer = ThisDrawing.Layers.Add("A_原平面保全設備")
        iLayer.color = 12
        iLayer.Linetype = "CONTINUOUS"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
    End Sub

    Sub idXLayer0A138()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim iLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        iLayer = ThisDrawing.Layers.Add("A_原平面視聽設備")
        iLayer.color = 12
        iLayer.Linetype = "CONTINUOUS"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
    End Sub

    Sub idXLayer0A139()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim iLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        iLayer = ThisDrawing.Layers.Add("A_原平面指標設備")
        iLayer.color = 12
        iLayer.Linetype = "CONTINUOUS"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
    End Sub

    Sub idXLayer0A140()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim iLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        iLayer = ThisDrawing.Layers.Add("A_原平面招牌設備")
        iLayer.color = 12
        iLayer.Linetype = "CONTINUOUS"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
    End Sub

    ''' <summary>
    ''' Each call leaves its layer as ThisDrawing.ActiveLayer, so calling several of these subs in a
    ''' row leaves only the last one current.
    ''' </summary>
    Sub idXLayer0A141()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim iLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        iLayer = ThisDrawing.Layers.Add("0_原門檻")
        iLayer.color = 12
        iLayer.Linetype = "CONTINUOUS"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
    End Sub

    ''' <summary>
    ''' Follows the same CONTINUOUS layer steps as the subs above despite its lower number.
    ''' </summary>
    Sub idXLayer0A20()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim iLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        iLayer = ThisDrawing.Layers.Add("0_原平台")
        iLayer.color = 12
        iLayer.Linetype = "CONTINUOUS"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
    End Sub

    Sub idXLayer0A21()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim iLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        iLayer = ThisDrawing.Layers.Add("0_原台階")
        iLayer.color = 12
        iLayer.Linetype = "CONTINUOUS"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
    End Sub

    ''' <summary>
    ''' Like every other sub here it returns nothing, so a caller cannot tell whether the layer was
    ''' created or configured.
    ''' </summary>
    Sub idXLayer0A171()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim iLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        iLayer = ThisDrawing.Layers.Add("0_原屋頂")
        iLayer.color = 12
        iLayer.Linetype = "CONTINUOUS"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ' Making this layer current replaces whatever layer was active before the call, and the
        ' previous layer is not restored.
        ThisDrawing.ActiveLayer = iLayer
    End Sub

End Module
