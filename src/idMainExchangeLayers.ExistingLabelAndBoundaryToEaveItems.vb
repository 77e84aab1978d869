' Each public Sub makes sure one named layer exists in the active drawing, gives it a fixed color
' and linetype, turns it on and thaws it, then makes it the current layer so the next drawn
' objects go onto it. The "B_" layers use color index 12 and the "0_" layers use red. Routines
' that need a linetype other than CONTINUOUS first search the drawing's linetype table and load
' the linetype from a fixed .lin file only when it is absent. No routine depends on another, so
' they can be called in any order; each call leaves model space active and its own layer current.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainExchangeLayers

    ''' <summary>
    ''' Sets up "B_原中心線" with the CENTER linetype, loading that linetype first when the drawing
    ''' lacks it.
    ''' </summary>
    Public Sub idXLayer0B34()
        ' Errors anywhere below are skipped rather than raised, so a failed load or property
        ' assignment leaves the layer partly configured with no message to the caller.
        On Error Resume Next
        'AutoCAD 原設計資料層 地界線 & 圖 & 表 
        Dim i As Integer
        ' Stays empty unless the scan below finds the linetype, so the empty value is the signal
        ' to load it.
        Dim strLinetype As String = ""

        ' Switches to model space so that anything drawn after this call lands in model space on
        ' the new current layer.
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        ' Checks every entry rather than stopping at the first hit. The result is the same either
        ' way, because the match only ever stores the same constant name.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            ' The VB "=" comparison is exact, so a linetype stored as "center" would not match and
            ' a load would be attempted.
            If ThisDrawing.Linetypes.Item(i).Name = "CENTER" Then
                strLinetype = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i

        ' Loading only when the linetype is missing avoids asking AutoCAD to load a linetype the
        ' drawing already defines.
        If strLinetype = "" Then
            ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        ' Layers.Add returns the existing layer when the name is already present, so repeated
        ' calls reconfigure that layer instead of creating duplicates.
        Dim objLayer = ThisDrawing.Layers.Add("B_原中心線")
        ' The integer 12 is cast to the AcColor enum so it can be assigned as an AutoCAD Color
        ' Index value.
        objLayer.Color = CType(12, AcColor)
        ' This assignment only succeeds once CENTER is defined in the drawing, which is why the
        ' load step must come first; if the load failed, the error is skipped and the layer keeps
        ' its previous linetype.
        objLayer.Linetype = "CENTER"
        objLayer.LayerOn = True
        ' Thawing must come before the layer is made current, because AutoCAD will not make a
        ' frozen layer the active one.
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer
    End Sub

    ''' <summary>
    ''' Same sequence as the other B_ routines, but CONTINUOUS needs no lookup or load.
    ''' </summary>
    Public Sub idXLayer0B35()
        On Error Resume Next
        'AutoCAD 原設計資料層 地界線 & 圖 & 表 

        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        ' The layer name is used exactly as written, so callers that look this layer up must spell
        ' it the same way.
        Dim objLayer = ThisDrawing.Layers.Add("B_原標註尺寸")
        objLayer.Color = CType(12, AcColor)
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

    End Sub

    ''' <summary>
    ''' Configures "B_原文字說明" the same way as the dimension layer above: color 12 and a continuous
    ''' linetype.
    ''' </summary>
    Public Sub idXLayer0B36()
        On Error Resume Next
        'AutoCAD 原設計資料層 地界線 & 圖 & 表

        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim objLayer = ThisDrawing.Layers.Add("B_原文字說明")
        objLayer.Color = CType(12, AcColor)
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

    End Sub

    ''' <summary>
    ''' Uses the DIVIDE2 linetype, so it runs the same search-then-load step as idXLayer0B34 before
    ''' creating the layer.
    ''' </summary>
    Public Sub idXLayer0B37()
        On Error Resume Next
        'AutoCAD 原設計資料層 地界線 & 圖 & 表

        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim i As Integer
        Dim strLinetype As String = ""

        ' Example: if the table holds CONTINUOUS and DIVIDE2, the second entry matches,
        ' strLinetype becomes "DIVIDE2", and the load below is skipped.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "DIVIDE2" Then
                strLinetype = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i

        If strLinetype = "" Then
            ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        Dim objLayer = ThisDrawing.Layers.Add("B_原詳大樣框")
        objLayer.Color = CType(12, AcColor)
        ' Depends on the load step above; without DIVIDE2 defined, this line errors and the error
        ' is suppressed.
        objLayer.Linetype = "DIVIDE2"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

    End Sub

    ''' <summary>
    ''' Last of the B_ routines; it uses a plain continuous linetype.
    ''' </summary>
    Public Sub idXLayer0B38()
        On Error Resume Next
        'AutoCAD 原設計資料層 地界線 & 圖 & 表 

        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim objLayer = ThisDrawing.Layers.Add("B_原圖例說明")
        objLayer.Color = CType(12, AcColor)
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

    End Sub

    ''' <summary>
    ''' The only routine whose linetype name is custom rather than a standard one. That name must
    ''' exist in the fixed .lin file for the load to succeed.
    ''' </summary>
    Public Sub idXLayerA1()
        On Error Resume Next
        'AutoCAD 新增圖層
        Dim i As Integer
        Dim strLinetype As String = ""

        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        For i = 0 To ThisDrawing.Linetypes.Count - 1
            ' The name is compared exactly, so the linetype must be defined in the drawing under
            ' this same name.
            If ThisDrawing.Linetypes.Item(i).Name = "建築地界" Then
                strLinetype = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i

        If strLinetype = "" Then
            ' Both the linetype name and the file path are fixed; on a machine without this file,
            ' the load fails silently and the linetype is not set.
            ThisDrawing.Linetypes.Load("建築地界", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        Dim objLayer = ThisDrawing.Layers.Add("0_建築地界")
        ' The "0_" layers use the named enum value acRed, unlike the B_ layers, which use index
        ' 12.
        objLayer.Color = AcColor.acRed
        objLayer.Linetype = "建築地界"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

    End Sub

    ''' <summary>
    ''' From here on, each A-routine differs from the others only in the layer name; all of them use
    ''' red, CONTINUOUS, on, thawed and current.
    ''' </summary>
    Public Sub idXLayerA2()
        On Error Resume Next
        'AutoCAD 新增圖層

        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        ' Calling this twice is harmless: the second call finds the layer and reapplies the same
        ' settings.
        Dim objLayer = ThisDrawing.Layers.Add("0_結構牆柱")
        objLayer.Color = AcColor.acRed
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

    End Sub

    Public Sub idXLayerA3()
        On Error Resume Next
        'AutoCAD 新增圖層

        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        ' The A3 family (A3 and A3_1 to A3_5) creates separate sibling layers, one per entry.
        Dim objLayer = ThisDrawing.Layers.Add("0_隔間牆")
        objLayer.Color = AcColor.acRed
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

    End Sub

    Public Sub idXLayerA3_1()
        On Error Resume Next
        'AutoCAD 新增圖層

        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        ' A separate layer from "0_隔間牆", so objects placed here can be hidden independently.
        Dim objLayer = ThisDrawing.Layers.Add("0_輕隔間牆")
        objLayer.Color = AcColor.acRed
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

    End Sub

    Public Sub idXLayerA3_2()
        On Error Resume Next
        'AutoCAD 新增圖層

        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        ' Same settings as its siblings; only the name differs.
        Dim objLayer = ThisDrawing.Layers.Add("0_磚隔間牆")
        objLayer.Color = AcColor.acRed
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

    End Sub

    Public Sub idXLayerA3_3()
        On Error Resume Next
        'AutoCAD 新增圖層

        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        ' The name mixes Latin and Chinese characters and must match exactly wherever the layer is
        ' referenced.
        Dim objLayer = ThisDrawing.Layers.Add("0_RC隔間牆")
        objLayer.Color = AcColor.acRed
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

    End Sub

    Public Sub idXLayerA3_4()
        On Error Resume Next
        'AutoCAD 新增圖層

        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        ' Another member of the A3 family, with identical settings apart from the name.
        Dim objLayer = ThisDrawing.Layers.Add("0_玻璃隔間牆")
        objLayer.Color = AcColor.acRed
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

    End Sub

    Public Sub idXLayerA3_5()
        On Error Resume Next
        'AutoCAD 新增圖層

        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        ' Last member of the A3 family.
        Dim objLayer = ThisDrawing.Layers.Add("0_木板隔間牆")
        objLayer.Color = AcColor.acRed
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

    End Sub

    Public Sub idXLayerA4()
        On Error Resume Next
        'AutoCAD 新增圖層

        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        ' Like every routine here, it replaces whatever layer was current before the call.
        Dim objLayer = ThisDrawing.Layers.Add("0_管道間")
        objLayer.Color = AcColor.acRed
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

    End Sub

    Public Sub idXLayerA5()
        On Error Resume Next
        'AutoCAD 新增圖層

        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        ' Creates "0_電力箱"; "0_電氣箱" in idXLayerA6 is a different name and therefore a different
        ' layer.
        Dim objLayer = ThisDrawing.Layers.Add("0_電力箱")
        objLayer.Color = AcColor.acRed
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

    End Sub

    Public Sub idXLayerA6()
        On Error Resume Next
        'AutoCAD 新增圖層

        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        ' A distinct layer from "0_電力箱" because the names differ.
        Dim objLayer = ThisDrawing.Layers.Add("0_電氣箱")
        objLayer.Color = AcColor.acRed
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

    End Sub

    Public Sub idXLayerA7()
        On Error Resume Next
        'AutoCAD 新增圖層

        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        ' Same fixed settings as the other A routines.
        Dim objLayer = ThisDrawing.Layers.Add("0_消防箱")
        objLayer.Color = AcColor.acRed
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

    End Sub

    Public Sub idXLayerA8()
        On Error Resume Next
        'AutoCAD 新增圖層

        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        ' Same fixed settings as the other A routines.
        Dim objLayer = ThisDrawing.Layers.Add("0_電梯")
        objLayer.Color = AcColor.acRed
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

    End Sub

    Public Sub idXLayerA9()
        On Error Resume Next
        'AutoCAD 新增圖層

        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        ' Creates the layer used by idXLayerA9; idXLayerA11 below creates a different layer.
        Dim objLayer = ThisDrawing.Layers.Add("0_上下雙向樓梯")
        objLayer.Color = AcColor.acRed
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

    End Sub

    Public Sub idXLayerA11()
        On Error Resume Next
        'AutoCAD 新增圖層

        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        ' idXLayerA11 is placed before idXLayerA10 in the module; the order in the source has no
        ' effect on behavior.
        Dim objLayer = ThisDrawing.Layers.Add("0_上下樓梯扶手")
        objLayer.Color = AcColor.acRed
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

    End Sub

    Public Sub idXLayerA10()
        On Error Resume Next
        'AutoCAD 新增圖層

        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        ' A separate layer from "0_上下雙向樓梯".
        Dim objLayer = ThisDrawing.Layers.Add("0_向下單向樓梯")
        objLayer.Color = AcColor.acRed
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

    End Sub

    Public Sub idXLayerA11_1()
        On Error Resume Next
        'AutoCAD 新增圖層

        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        ' Paired by name with the layer from idXLayerA10 but otherwise independent of it.
        Dim objLayer = ThisDrawing.Layers.Add("0_向下樓梯扶手")
        objLayer.Color = AcColor.acRed
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

    End Sub

    ''' <summary>
    ''' Uses the HIDDEN linetype, so it repeats the search-then-load step before creating the layer.
    ''' </summary>
    Public Sub idXLayerA172()
        On Error Resume Next
        'AutoCAD 新增圖層
        Dim i As Integer
        Dim strLinetype As String = ""

        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                strLinetype = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i

        If strLinetype = "" Then
            ' Loads HIDDEN only when it is missing, so a later idXLayerA173 call finds it and
            ' skips its own load.
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        Dim objLayer = ThisDrawing.Layers.Add("0_天花屋簷")
        objLayer.Color = AcColor.acRed
        ' Relies on HIDDEN being defined at this point; otherwise the suppressed error leaves the
        ' layer's linetype unchanged.
        objLayer.Linetype = "HIDDEN"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

    End Sub

    ''' <summary>
    ''' Runs the same HIDDEN check as idXLayerA172 because either routine may be called first.
    ''' </summary>
    Public Sub idXLayerA173()
        On Error Resume Next
        'AutoCAD 新增圖層
        Dim i As Integer
        Dim strLinetype As String = ""

        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                strLinetype = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i

        If strLinetype = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        ' Gets the same red color and HIDDEN linetype as "0_天花屋簷", but it is a separate layer.
        Dim objLayer = ThisDrawing.Layers.Add("0_遮雨棚")
        objLayer.Color = AcColor.acRed
        objLayer.Linetype = "HIDDEN"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

    End Sub

End Module
