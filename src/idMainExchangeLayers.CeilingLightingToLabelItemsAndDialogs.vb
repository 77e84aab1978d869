' Creates and activates named ceiling-plan, annotation and detail-frame layers in the current
' AutoCAD drawing, and opens two dialogs. Each layer routine switches the drawing to paper space,
' adds its layer, sets color index 1, a linetype, on and thawed, then makes it the active layer.
' Three of them first check the drawing's linetype table and load a dashed linetype from a fixed
' .lin file when it is absent. All routines work only on the shared ThisDrawing object and run
' under On Error Resume Next, so a failing step is skipped and the remaining steps still run.
Imports System.Math

Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainExchangeLayers

    '天花圖層G_01吊扇燈
    Public Sub idXLayerB22()
        ' Under On Error Resume Next, if Layers.Add fails then s stays Nothing, every property set
        ' below fails silently too, and the sub returns without any error reaching the caller.
        On Error Resume Next
        ' Paper space is activated before any layer work, so each call leaves the drawing in paper
        ' space whatever space was active before.
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        Dim s As AcadLayer = ThisDrawing.Layers.Add("G_吊扇燈")
        ' Color index 1 and the on/thawed settings are identical in every layer routine here; only
        ' the layer name and the linetype differ between them.
        s.color = 1
        s.Linetype = "CONTINUOUS"
        s.LayerOn = True
        ' The layer is thawed before it is made current because AutoCAD does not accept a frozen
        ' layer as the active layer.
        s.Freeze = False
        ThisDrawing.ActiveLayer = s
    End Sub

    '天花圖層G_天花隱藏天燈
    Public Sub idXLayerB23()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        Dim i As Integer, Haveline As String = "", alayer As AcadLayer, adlt As AcadLineType
        ' Walks every linetype by index and records the name when it equals "HIDDEN"; Haveline
        ' stays empty if no entry matches, including when the table is empty.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes(i).Name = "HIDDEN" Then
                Haveline = ThisDrawing.Linetypes(i).Name
            End If
        Next i
        ' Load is called only when the linetype is absent because loading a linetype that is
        ' already in the drawing raises an error.
        If Haveline = "" Then
            ' The .lin path is fixed; if the file or its HIDDEN entry is unavailable the load
            ' fails silently, and the Linetype assignment below then fails as well.
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        alayer = ThisDrawing.Layers.Add("G_隱藏天燈")
        alayer.color = 1
        ' Assigning a linetype requires it to be present in the drawing already, which is why the
        ' check-and-load step runs before this line.
        alayer.Linetype = "HIDDEN"
        alayer.LayerOn = True
        alayer.Freeze = False
        ThisDrawing.ActiveLayer = alayer
    End Sub

    '圖層G_天花燈具
    Public Sub idXLayerB24()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        Dim s As AcadLayer = ThisDrawing.Layers.Add("G_天花燈具")
        s.color = 1
        s.Linetype = "CONTINUOUS"
        s.LayerOn = True
        s.Freeze = False
        ThisDrawing.ActiveLayer = s
    End Sub
    '圖層B_天花電力設備
    Public Sub idXLayerB25()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        Dim s As AcadLayer = ThisDrawing.Layers.Add("B_天花電力設備")
        s.color = 1
        s.Linetype = "CONTINUOUS"
        s.LayerOn = True
        s.Freeze = False
        ThisDrawing.ActiveLayer = s
    End Sub
    '圖層B_天花給水設備
    Public Sub idXLayerB26()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        Dim s As AcadLayer = ThisDrawing.Layers.Add("B_天花給水設備")
        s.color = 1
        s.Linetype = "CONTINUOUS"
        s.LayerOn = True
        s.Freeze = False
        ThisDrawing.ActiveLayer = s
    End Sub
    '圖層B_天花空調設備
    Public Sub idXLayerB27()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        Dim s As AcadLayer = ThisDrawing.Layers.Add("B_天花空調設備")
        s.color = 1
        s.Linetype = "CONTINUOUS"
        s.LayerOn = True
        s.Freeze = False
        ThisDrawing.ActiveLayer = s
    End Sub
    '圖層B_天花消防設備
    Public Sub idXLayerB28()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        Dim s As AcadLayer = ThisDrawing.Layers.Add("B_天花消防設備")
        s.color = 1
        s.Linetype = "CONTINUOUS"
        s.LayerOn = True
        s.Freeze = False
        ThisDrawing.ActiveLayer = s
    End Sub
    '圖層B_天花資訊設備
    Public Sub idXLayerB29()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        Dim s As AcadLayer = ThisDrawing.Layers.Add("B_天花資訊設備")
        s.color = 1
        s.Linetype = "CONTINUOUS"
        s.LayerOn = True
        s.Freeze = False
        ThisDrawing.ActiveLayer = s
    End Sub
    '圖層B_天花保全設備
    Public Sub idXLayerB30()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        Dim s As AcadLayer = ThisDrawing.Layers.Add("B_天花保全設備")
        s.color = 1
        s.Linetype = "CONTINUOUS"
        s.LayerOn = True
        s.Freeze = False
        ThisDrawing.ActiveLayer = s
    End Sub
    '圖層B_天花視聽設備
    Public Sub idXLayerB31()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        Dim s As AcadLayer = ThisDrawing.Layers.Add("B_天花視聽設備")
        s.color = 1
        s.Linetype = "CONTINUOUS"
        s.LayerOn = True
        s.Freeze = False
        ThisDrawing.ActiveLayer = s
    End Sub
    '圖層B_天花指標設備
    Public Sub idXLayerB32()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        Dim s As AcadLayer = ThisDrawing.Layers.Add("B_天花指標設備")
        s.color = 1
        s.Linetype = "CONTINUOUS"
        s.LayerOn = True
        s.Freeze = False
        ThisDrawing.ActiveLayer = s
    End Sub
    '圖層B_天花招牌設備
    Public Sub idXLayerB33()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        Dim s As AcadLayer = ThisDrawing.Layers.Add("B_天花招牌設備")
        s.color = 1
        s.Linetype = "CONTINUOUS"
        s.LayerOn = True
        s.Freeze = False
        ThisDrawing.ActiveLayer = s
    End Sub
    '圖層B_中心線
    Public Sub idXLayerB34()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        Dim i As Integer, Haveline As String = "", alayer As AcadLayer, adlt As AcadLineType
        ' Same check-and-load pattern as idXLayerB23, here for the CENTER linetype used by the
        ' centerline layer.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes(i).Name = "CENTER" Then
                Haveline = ThisDrawing.Linetypes(i).Name
            End If
        Next i
        If Haveline = "" Then
            ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        alayer = ThisDrawing.Layers.Add("B_中心線")
        alayer.color = 1
        ' If CENTER could not be loaded, this assignment is skipped and the layer keeps its
        ' current linetype.
        alayer.Linetype = "CENTER"
        alayer.LayerOn = True
        alayer.Freeze = False
        ThisDrawing.ActiveLayer = alayer
    End Sub
    '圖層B_標註尺寸
    Public Sub idXLayerB35()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        Dim s As AcadLayer = ThisDrawing.Layers.Add("B_標註尺寸")
        s.color = 1
        s.Linetype = "CONTINUOUS"
        s.LayerOn = True
        s.Freeze = False
        ThisDrawing.ActiveLayer = s
    End Sub
    '圖層B_文字說明
    Public Sub idXLayerB36()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        Dim s As AcadLayer = ThisDrawing.Layers.Add("B_文字說明")
        s.color = 1
        s.Linetype = "CONTINUOUS"
        s.LayerOn = True
        s.Freeze = False
        ThisDrawing.ActiveLayer = s
    End Sub
    '圖層B_詳大樣框
    Public Sub idXLayerB37()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        Dim i As Integer, Haveline As String = "", alayer As AcadLayer, adlt As AcadLineType
        ' Same check-and-load pattern again, this time for DIVIDE2, used by the detail frame
        ' layer.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes(i).Name = "DIVIDE2" Then
                Haveline = ThisDrawing.Linetypes(i).Name
            End If
        Next i
        If Haveline = "" Then
            ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        alayer = ThisDrawing.Layers.Add("B_詳大樣框")
        alayer.color = 1
        ' As with the other dashed layers, this succeeds only if DIVIDE2 is now in the linetype
        ' table.
        alayer.Linetype = "DIVIDE2"
        alayer.LayerOn = True
        alayer.Freeze = False
        ThisDrawing.ActiveLayer = alayer
    End Sub
    '圖層B_圖例說明
    Public Sub idXLayerB38()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        Dim s As AcadLayer = ThisDrawing.Layers.Add("B_圖例說明")
        s.color = 1
        s.Linetype = "CONTINUOUS"
        s.LayerOn = True
        s.Freeze = False
        ThisDrawing.ActiveLayer = s
    End Sub
    ''' <summary>
    ''' Builds a new idLayersExportExchangeDia on every call and calls Show on it; an error while
    ''' constructing or showing it is swallowed, so nothing appears and no error is reported.
    ''' </summary>
    Public Sub idLayersAutoRename()
        On Error Resume Next
        Dim ds As New idLayersExportExchangeDia
        ds.Show()
    End Sub
    ''' <summary>
    ''' Same pattern as idLayersAutoRename: a new idDrawManagerDia is created on each call and
    ''' shown, with any error suppressed.
    ''' </summary>
    Public Sub idDrawManager()
        On Error Resume Next
        Dim ds As New idDrawManagerDia
        ds.Show()
    End Sub

End Module
