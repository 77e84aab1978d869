' Each public Sub prepares one layer in ThisDrawing: it switches to model space, adds the layer by
' its fixed name, sets its color to the shared value 12 and a linetype, turns it on and thaws it,
' then makes it the current layer. The methods share no variables. Their only shared state is the
' drawing, so whichever one runs last decides the active layer. The DIVIDE2, CENTER and HIDDEN
' layers first scan the drawing's linetypes and load a missing one from a fixed .lin file path,
' because a layer's Linetype can only name a linetype already in the drawing. Errors never stop a
' method, since each runs under On Error Resume Next.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Partial Module idMainExchangeLayers
    ''' <summary>
    ''' This method is the pattern for the CONTINUOUS layers below; each later method differs only
    ''' in the layer name and, for some, the linetype, so a change to the shared settings has to be
    ''' copied into every method.
    ''' </summary>
    Public Sub idXLayer0A142()
        'C1_原地坪高差標示
        On Error Resume Next
        ' The space switch runs before the layer work, so the drawing is left in model space even
        ' when a later step fails.
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim oNewLayer As AcadLayer
        ' The name string is the only thing that picks the layer, so changing it here targets a
        ' different layer.
        oNewLayer = ThisDrawing.Layers.Add("C1_原地坪高差標示")
        ' CType turns the integer 12 into the AcColor enum the property expects; every method in
        ' the module uses this same value, so all these layers share one color.
        oNewLayer.color = CType(12, AcColor)
        ' CONTINUOUS needs no lookup or load, since every AutoCAD drawing contains that linetype.
        oNewLayer.Linetype = "CONTINUOUS"
        ' Turning the layer on and thawing it makes objects on it show even if the layer was
        ' hidden before.
        oNewLayer.LayerOn = True
        ' Thawing has to come before the ActiveLayer assignment, because AutoCAD does not let a
        ' frozen layer become current.
        oNewLayer.Freeze = False
        ' New objects drawn after this call land on this layer until another idXLayer method runs
        ' and replaces it as the current layer.
        ThisDrawing.ActiveLayer = oNewLayer
    End Sub
    Public Sub idXLayer0A143()
        'A_原地材外框圖案
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim oNewLayer As AcadLayer
        oNewLayer = ThisDrawing.Layers.Add("A_原地材外框圖案")
        oNewLayer.color = CType(12, AcColor)
        oNewLayer.Linetype = "CONTINUOUS"
        oNewLayer.LayerOn = True
        oNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = oNewLayer
    End Sub
    Public Sub idXLayer0A144()
        'A_原地材細部圖案
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim oNewLayer As AcadLayer
        oNewLayer = ThisDrawing.Layers.Add("A_原地材細部圖案")
        oNewLayer.color = CType(12, AcColor)
        oNewLayer.Linetype = "CONTINUOUS"
        oNewLayer.LayerOn = True
        oNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = oNewLayer
    End Sub
    Public Sub idXLayer0A145()
        'A_原地材材料塗示黑色
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim oNewLayer As AcadLayer
        oNewLayer = ThisDrawing.Layers.Add("A_原地材材料塗示黑色")
        oNewLayer.color = CType(12, AcColor)
        oNewLayer.Linetype = "CONTINUOUS"
        oNewLayer.LayerOn = True
        oNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = oNewLayer
    End Sub
    Public Sub idXLayer0A146()
        'A_原地材材料塗示暗灰
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim oNewLayer As AcadLayer
        oNewLayer = ThisDrawing.Layers.Add("A_原地材材料塗示暗灰")
        oNewLayer.color = CType(12, AcColor)
        oNewLayer.Linetype = "CONTINUOUS"
        oNewLayer.LayerOn = True
        oNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = oNewLayer
    End Sub
    Public Sub idXLayer0A147()
        'A_原地材材料塗示深灰
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim oNewLayer As AcadLayer
        oNewLayer = ThisDrawing.Layers.Add("A_原地材材料塗示深灰")
        oNewLayer.color = CType(12, AcColor)
        oNewLayer.Linetype = "CONTINUOUS"
        oNewLayer.LayerOn = True
        oNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = oNewLayer
    End Sub
    Public Sub idXLayer0A148()
        'A_原地材材料塗示中灰
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim oNewLayer As AcadLayer
        oNewLayer = ThisDrawing.Layers.Add("A_原地材材料塗示中灰")
        oNewLayer.color = CType(12, AcColor)
        oNewLayer.Linetype = "CONTINUOUS"
        oNewLayer.LayerOn = True
        oNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = oNewLayer
    End Sub
    Public Sub idXLayer0A149()
        'A_原地材材料塗示淺灰
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim oNewLayer As AcadLayer
        oNewLayer = ThisDrawing.Layers.Add("A_原地材材料塗示淺灰")
        oNewLayer.color = CType(12, AcColor)
        oNewLayer.Linetype = "CONTINUOUS"
        oNewLayer.LayerOn = True
        oNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = oNewLayer
    End Sub
    Public Sub idXLayer0A150()
        'A_原地材材料塗示淡灰
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim oNewLayer As AcadLayer
        oNewLayer = ThisDrawing.Layers.Add("A_原地材材料塗示淡灰")
        oNewLayer.color = CType(12, AcColor)
        oNewLayer.Linetype = "CONTINUOUS"
        oNewLayer.LayerOn = True
        oNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = oNewLayer
    End Sub
    Public Sub idXLayer0A151()
        'A_原地材材料塗示白色
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim oNewLayer As AcadLayer
        oNewLayer = ThisDrawing.Layers.Add("A_原地材材料塗示白色")
        oNewLayer.color = CType(12, AcColor)
        oNewLayer.Linetype = "CONTINUOUS"
        oNewLayer.LayerOn = True
        oNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = oNewLayer
    End Sub
    Public Sub idXLayer0A152()
        '0_原區域分界
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim idX As Integer
        Dim sLTC As String = ""
        ' The loop walks the whole Linetypes collection by index from 0 to Count - 1 and never
        ' exits early; with an empty collection the body does not run.
        For idX = 0 To ThisDrawing.Linetypes.Count - 1
            If (ThisDrawing.Linetypes.Item(idX).Name = "DIVIDE2") Then
                sLTC = ThisDrawing.Linetypes.Item(idX).Name
            End If
        Next
        ' sLTC keeps its starting value only when no linetype named DIVIDE2 was found, so Load
        ' runs only for a drawing that lacks it.
        If sLTC = "" Then
            ' Load reads DIVIDE2 from a fixed file path; if the file or the linetype in it is
            ' missing, the error is skipped and the Linetype assignment below fails the same way,
            ' so the layer keeps whatever linetype it had.
            ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        Dim oNewLayer As AcadLayer
        oNewLayer = ThisDrawing.Layers.Add("0_原區域分界")
        oNewLayer.color = CType(12, AcColor)
        ' This assignment depends on the check-and-load block above having put DIVIDE2 into the
        ' drawing first; reversing the order would make it fail.
        oNewLayer.Linetype = "DIVIDE2"
        oNewLayer.LayerOn = True
        oNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = oNewLayer
    End Sub
    Public Sub idXLayer0A153()
        '0_原區域座標
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim oNewLayer As AcadLayer
        oNewLayer = ThisDrawing.Layers.Add("0_原區域座標")
        oNewLayer.color = CType(12, AcColor)
        oNewLayer.Linetype = "CONTINUOUS"
        oNewLayer.LayerOn = True
        oNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = oNewLayer
    End Sub
    Public Sub idXLayer0A154()
        '0_原區域編號
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim oNewLayer As AcadLayer
        oNewLayer = ThisDrawing.Layers.Add("0_原區域編號")
        oNewLayer.color = CType(12, AcColor)
        oNewLayer.Linetype = "CONTINUOUS"
        oNewLayer.LayerOn = True
        oNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = oNewLayer
    End Sub
    Public Sub idXLayer0A155()
        'A_原區域編號
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim oNewLayer As AcadLayer
        oNewLayer = ThisDrawing.Layers.Add("A_原區域編號")
        oNewLayer.color = CType(12, AcColor)
        oNewLayer.Linetype = "CONTINUOUS"
        oNewLayer.LayerOn = True
        oNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = oNewLayer
    End Sub
    Public Sub idXLayer0A156()
        'A_原中心線
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim idX As Integer
        Dim sLTC As String = ""
        ' This repeats the lookup from idXLayer0A152 with CENTER as the target; the name test is
        ' an exact comparison with the VB = operator.
        For idX = 0 To ThisDrawing.Linetypes.Count - 1
            If (ThisDrawing.Linetypes.Item(idX).Name = "CENTER") Then
                sLTC = ThisDrawing.Linetypes.Item(idX).Name
            End If
        Next
        If sLTC = "" Then
            ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        Dim oNewLayer As AcadLayer
        oNewLayer = ThisDrawing.Layers.Add("A_原中心線")
        oNewLayer.color = CType(12, AcColor)
        ' At this point CENTER is in the drawing's linetype table if it was there already or if
        ' the .lin file supplied it.
        oNewLayer.Linetype = "CENTER"
        oNewLayer.LayerOn = True
        oNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = oNewLayer
    End Sub
    Public Sub idXLayer0A157()
        'A_原標註尺寸
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim oNewLayer As AcadLayer
        oNewLayer = ThisDrawing.Layers.Add("A_原標註尺寸")
        oNewLayer.color = CType(12, AcColor)
        oNewLayer.Linetype = "CONTINUOUS"
        oNewLayer.LayerOn = True
        oNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = oNewLayer
    End Sub
    Public Sub idXLayer0A158()
        'A_原文字說明
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim oNewLayer As AcadLayer
        oNewLayer = ThisDrawing.Layers.Add("A_原文字說明")
        oNewLayer.color = CType(12, AcColor)
        oNewLayer.Linetype = "CONTINUOUS"
        oNewLayer.LayerOn = True
        oNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = oNewLayer
    End Sub
    Public Sub idXLayer0A159()
        'A_原詳大樣框
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim idX As Integer
        Dim sLTC As String = ""
        ' The DIVIDE2 check from idXLayer0A152 appears again here; whichever DIVIDE2 method runs
        ' first in a drawing does the load.
        For idX = 0 To ThisDrawing.Linetypes.Count - 1
            If (ThisDrawing.Linetypes.Item(idX).Name = "DIVIDE2") Then
                sLTC = ThisDrawing.Linetypes.Item(idX).Name
            End If
        Next
        If sLTC = "" Then
            ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        Dim oNewLayer As AcadLayer
        oNewLayer = ThisDrawing.Layers.Add("A_原詳大樣框")
        oNewLayer.color = CType(12, AcColor)
        oNewLayer.Linetype = "DIVIDE2"
        oNewLayer.LayerOn = True
        oNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = oNewLayer
    End Sub
    Public Sub idXLayer0A160()
        'A_原圖例說明
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim oNewLayer As AcadLayer
        oNewLayer = ThisDrawing.Layers.Add("A_原圖例說明")
        oNewLayer.color = CType(12, AcColor)
        oNewLayer.Linetype = "CONTINUOUS"
        oNewLayer.LayerOn = True
        oNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = oNewLayer
    End Sub
    Public Sub idXLayer0A169()
        '0_原地材分界線
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim oNewLayer As AcadLayer
        oNewLayer = ThisDrawing.Layers.Add("0_原地材分界線")
        oNewLayer.color = CType(12, AcColor)
        oNewLayer.Linetype = "CONTINUOUS"
        oNewLayer.LayerOn = True
        oNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = oNewLayer
    End Sub
    Public Sub idXLayer0A170()
        '0_原空間分界線
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim idX As Integer
        Dim sLTC As String = ""
        ' After any one of the three DIVIDE2 methods has run in a drawing, this scan finds the
        ' linetype and Load is skipped.
        For idX = 0 To ThisDrawing.Linetypes.Count - 1
            If (ThisDrawing.Linetypes.Item(idX).Name = "DIVIDE2") Then
                sLTC = ThisDrawing.Linetypes.Item(idX).Name
            End If
        Next
        If sLTC = "" Then
            ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        Dim oNewLayer As AcadLayer
        oNewLayer = ThisDrawing.Layers.Add("0_原空間分界線")
        oNewLayer.color = CType(12, AcColor)
        oNewLayer.Linetype = "DIVIDE2"
        oNewLayer.LayerOn = True
        oNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = oNewLayer
    End Sub
    ''' <summary>
    ''' idXLayer0B1 starts a second numbering series but follows the same steps as the 0A methods.
    ''' </summary>
    Public Sub idXLayer0B1()
        '0_原可見樑
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim oNewLayer As AcadLayer
        oNewLayer = ThisDrawing.Layers.Add("0_原可見樑")
        oNewLayer.color = CType(12, AcColor)
        oNewLayer.Linetype = "CONTINUOUS"
        oNewLayer.LayerOn = True
        oNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = oNewLayer
    End Sub
    Public Sub idXLayer0B2()
        '0_原隱藏樑
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim idX As Integer
        Dim sLTC As String = ""
        For idX = 0 To ThisDrawing.Linetypes.Count - 1
            ' HIDDEN is used here only by layer 0_原隱藏樑, while idXLayer0B1's layer 0_原可見樑 stays
            ' CONTINUOUS.
            If (ThisDrawing.Linetypes.Item(idX).Name = "HIDDEN") Then
                sLTC = ThisDrawing.Linetypes.Item(idX).Name
            End If
        Next
        If sLTC = "" Then
            ' Every method that loads a linetype uses this same .lin path, so moving that file
            ' affects all of them at once.
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        Dim oNewLayer As AcadLayer
        oNewLayer = ThisDrawing.Layers.Add("0_原隱藏樑")
        oNewLayer.color = CType(12, AcColor)
        oNewLayer.Linetype = "HIDDEN"
        oNewLayer.LayerOn = True
        oNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = oNewLayer
    End Sub
    Public Sub idXLayer0B3()
        '0_原天花屋簷
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim oNewLayer As AcadLayer
        oNewLayer = ThisDrawing.Layers.Add("0_原天花屋簷")
        oNewLayer.color = CType(12, AcColor)
        oNewLayer.Linetype = "CONTINUOUS"
        oNewLayer.LayerOn = True
        oNewLayer.Freeze = False
        ' When several idXLayer methods run in sequence, the one called last leaves its layer
        ' current.
        ThisDrawing.ActiveLayer = oNewLayer
    End Sub
End Module
