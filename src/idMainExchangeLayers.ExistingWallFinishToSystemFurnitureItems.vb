' Each public sub here makes one named layer current in model space: it adds the layer, sets a
' fixed color and linetype, turns it on, thaws it and makes it the active layer, so that later
' drawing commands land on it. Subs that use HIDDEN or CENTER first look for that linetype in the
' drawing and load it from a fixed .lin path if it is absent. The two "_1" subs set up a pair of
' layers, a CONTINUOUS one plus a CENTER-linetype companion, and leave the companion active. The
' subs share only ThisDrawing, so they can be called in any order.
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainExchangeLayers
    '建立圖層
    Public Sub idXLayer0A50()
        ' With errors resumed, any failing step, such as a locked layer or a rejected property, is
        ' skipped silently and the remaining steps still run.
        On Error Resume Next
        ' Switching to model space first means the layer becomes current for model-space drawing
        ' rather than a paper-space layout.
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim L As AcadLayer
        L = ThisDrawing.Layers.Add("0_原窗檯板")
        L.color = 12  'Red
        ' CONTINUOUS is built into every AutoCAD drawing, so unlike the HIDDEN and CENTER subs
        ' this one needs no linetype load first.
        L.Linetype = "CONTINUOUS"
        L.LayerOn = True
        ' The thaw must come before the next line because AutoCAD refuses to make a frozen layer
        ' current, and that error would be swallowed silently.
        L.Freeze = False
        ' Becoming the active layer is the visible result of the call: new entities drawn after it
        ' go onto this layer.
        ThisDrawing.ActiveLayer = L
    End Sub
    '建立圖層
    Public Sub idXLayer0A51()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim L As AcadLayer
        ' Same pattern as idXLayer0A50; only the layer name differs.
        L = ThisDrawing.Layers.Add("0_原窗帘")
        L.color = 12  'Red
        L.Linetype = "CONTINUOUS"
        L.LayerOn = True
        L.Freeze = False
        ThisDrawing.ActiveLayer = L
    End Sub
    '建立圖層
    Public Sub idXLayer0A52()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim L As AcadLayer
        ' idXLayer0A52_1 also sets up this layer and adds a companion layer for it.
        L = ThisDrawing.Layers.Add("0_原高櫃")
        L.color = 12  'Red
        L.Linetype = "CONTINUOUS"
        L.LayerOn = True
        L.Freeze = False
        ThisDrawing.ActiveLayer = L
    End Sub
    '建立圖層
    Public Sub idXLayer0A52_1()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim i As Integer
        Dim sTp As String = ""
        Dim L As AcadLayer
        ' The scan walks the whole collection without exiting early, so sTp ends up non-empty only
        ' when a linetype named exactly CENTER exists.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "CENTER" Then
                sTp = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        If sTp = "" Then
            ' Loading a linetype that is already in the drawing raises an error, which is why the
            ' scan above guards this call; if the file at this absolute path is missing, the load
            ' fails silently and the later assignment of CENTER also fails, so the layer keeps its
            ' previous linetype.
            Call ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        L = ThisDrawing.Layers.Add("0_原高櫃")
        L.color = 12  'Red
        ' This first layer is only turned on: it is not thawed and not made current, so if it was
        ' frozen it stays frozen.
        L.Linetype = "CONTINUOUS"
        L.LayerOn = True
        ' L is reused, so from here on every setting, including the final ActiveLayer, applies to
        ' the companion layer only.
        L = ThisDrawing.Layers.Add("0_原高櫃示意")
        L.color = 8
        ' This assignment depends on the CENTER load above having succeeded.
        L.Linetype = "CENTER"
        L.LayerOn = True
        L.Freeze = False
        ' The companion, not the CONTINUOUS layer, is left current.
        ThisDrawing.ActiveLayer = L
    End Sub
    '建立圖層
    Public Sub idXLayer0A53()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim i As Integer
        Dim sTp As String = ""
        Dim L As AcadLayer
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            ' This is the same existence check as in idXLayer0A52_1, applied to HIDDEN.
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                sTp = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        If sTp = "" Then
            Call ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        L = ThisDrawing.Layers.Add("0_原高吊櫃")
        L.color = 12  'Red
        ' This relies on HIDDEN being present, either found by the scan or loaded just above.
        L.Linetype = "HIDDEN"
        L.LayerOn = True
        L.Freeze = False
        ThisDrawing.ActiveLayer = L
    End Sub
    '建立圖層
    Public Sub idXLayer0A54()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim i As Integer
        Dim sTp As String = ""
        Dim L As AcadLayer
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                sTp = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        If sTp = "" Then
            Call ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        ' Apart from the layer name, this sub is identical to idXLayer0A53.
        L = ThisDrawing.Layers.Add("0_原中吊櫃")
        L.color = 12  'Red
        L.Linetype = "HIDDEN"
        L.LayerOn = True
        L.Freeze = False
        ThisDrawing.ActiveLayer = L
    End Sub
    '建立圖層
    Public Sub idXLayer0A55()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim L As AcadLayer
        ' Unlike the neighboring cabinet layers, which use HIDDEN, this one is drawn CONTINUOUS,
        ' so it skips the linetype check.
        L = ThisDrawing.Layers.Add("0_原低吊櫃")
        L.color = 12  'Red
        L.Linetype = "CONTINUOUS"
        L.LayerOn = True
        L.Freeze = False
        ThisDrawing.ActiveLayer = L
    End Sub
    '建立圖層
    Public Sub idXLayer0A56()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim L As AcadLayer
        L = ThisDrawing.Layers.Add("0_原矮櫃")
        L.color = 12  'Red
        L.Linetype = "CONTINUOUS"
        L.LayerOn = True
        L.Freeze = False
        ThisDrawing.ActiveLayer = L
    End Sub
    '建立圖層
    Public Sub idXLayer0A57()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim i As Integer
        Dim sTp As String = ""
        Dim L As AcadLayer
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                sTp = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        If sTp = "" Then
            Call ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        ' The linetype check above is repeated in each sub rather than shared, so every sub works
        ' on its own even in a fresh drawing.
        L = ThisDrawing.Layers.Add("0_原層板")
        L.color = 12  'Red
        L.Linetype = "HIDDEN"
        L.LayerOn = True
        L.Freeze = False
        ThisDrawing.ActiveLayer = L
    End Sub
    '建立圖層
    Public Sub idXLayer0A58()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim i As Integer
        Dim sTp As String = ""
        Dim L As AcadLayer
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                sTp = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        If sTp = "" Then
            Call ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        ' Same HIDDEN setup, for this layer name.
        L = ThisDrawing.Layers.Add("0_原櫃門示意")
        L.color = 12  'Red
        L.Linetype = "HIDDEN"
        L.LayerOn = True
        L.Freeze = False
        ThisDrawing.ActiveLayer = L
    End Sub
    '建立圖層
    Public Sub idXLayer0A59()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim L As AcadLayer
        ' idXLayer0A59_1 also creates this layer and adds a companion layer for it.
        L = ThisDrawing.Layers.Add("0_原系統高櫃")
        L.color = 12  'Red
        L.Linetype = "CONTINUOUS"
        L.LayerOn = True
        L.Freeze = False
        ThisDrawing.ActiveLayer = L
    End Sub
    '建立圖層
    Public Sub idXLayer0A59_1()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim i As Integer
        Dim sTp As String = ""
        Dim L As AcadLayer
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "CENTER" Then
                sTp = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        If sTp = "" Then
            Call ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        ' This mirrors idXLayer0A52_1: the first layer is turned on but not thawed and not made
        ' current.
        L = ThisDrawing.Layers.Add("0_原系統高櫃")
        L.color = 12  'Red
        L.Linetype = "CONTINUOUS"
        L.LayerOn = True
        ' Reassigning L moves the remaining settings and the final activation onto the companion
        ' layer.
        L = ThisDrawing.Layers.Add("0_原系統高櫃示意")
        L.color = 8
        L.Linetype = "CENTER"
        L.LayerOn = True
        L.Freeze = False
        ThisDrawing.ActiveLayer = L
    End Sub
    '建立圖層
    Public Sub idXLayer0A60()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim i As Integer
        Dim sTp As String = ""
        Dim L As AcadLayer
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                sTp = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        If sTp = "" Then
            Call ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        ' Same HIDDEN setup as idXLayer0A53, for this layer name.
        L = ThisDrawing.Layers.Add("0_原系統高吊櫃")
        L.color = 12  'Red
        L.Linetype = "HIDDEN"
        L.LayerOn = True
        L.Freeze = False
        ThisDrawing.ActiveLayer = L
    End Sub
    '建立圖層
    Public Sub idXLayer0A61()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim i As Integer
        Dim sTp As String = ""
        Dim L As AcadLayer
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                sTp = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        If sTp = "" Then
            Call ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        ' Same HIDDEN setup, for this layer name.
        L = ThisDrawing.Layers.Add("0_原系統中吊櫃")
        L.color = 12  'Red
        L.Linetype = "HIDDEN"
        L.LayerOn = True
        L.Freeze = False
        ThisDrawing.ActiveLayer = L
    End Sub
    '建立圖層
    Public Sub idXLayer0A62()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim L As AcadLayer
        ' This layer is drawn CONTINUOUS, so no linetype load is needed.
        L = ThisDrawing.Layers.Add("0_原系統低吊櫃")
        L.color = 12  'Red
        L.Linetype = "CONTINUOUS"
        L.LayerOn = True
        L.Freeze = False
        ThisDrawing.ActiveLayer = L
    End Sub
    '建立圖層
    Public Sub idXLayer0A63()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim L As AcadLayer
        ' This layer is drawn CONTINUOUS, so no linetype load is needed.
        L = ThisDrawing.Layers.Add("0_原系統矮櫃")
        L.color = 12  'Red
        L.Linetype = "CONTINUOUS"
        L.LayerOn = True
        L.Freeze = False
        ThisDrawing.ActiveLayer = L
    End Sub
    '建立圖層
    Public Sub idXLayer0A64()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim i As Integer
        Dim sTp As String = ""
        Dim L As AcadLayer
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                sTp = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        If sTp = "" Then
            Call ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        ' The last HIDDEN layer in the module follows the same check, load, set and activate order
        ' as the others.
        L = ThisDrawing.Layers.Add("0_原系統層板")
        L.color = 12  'Red
        L.Linetype = "HIDDEN"
        L.LayerOn = True
        L.Freeze = False
        ThisDrawing.ActiveLayer = L
    End Sub
End Module
