' Creates or reuses named layers in the active drawing, one public routine per layer: system
' cabinet layers prefixed 0_ and furniture block layers prefixed Q_. Every routine follows the
' same path. It switches to model space, sometimes makes sure a dashed linetype is loaded from a
' fixed .lin file, adds the layer, sets its color, linetype, on and thaw states, and makes it
' current. All routines run under On Error Resume Next, so a failing step is skipped silently and
' the remaining steps still execute. The routines share no state except the drawing itself and can
' be called in any order.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Partial Module idMainExchangeLayers
    Public Sub idXLayerA59_1()
        ' 系統高櫃
        On Error Resume Next
        ' Model space is selected first so that whatever the caller draws on the layer made
        ' current below lands in model space rather than on a layout.
        ThisDrawing.ActiveSpace = Common.AcActiveSpace.acModelSpace
        Dim K As Integer, lintype As String
        lintype = ""
        ' Scans every loaded linetype without stopping at the first match; lintype stays empty
        ' unless CENTER is found. With an empty collection the bound is -1 and the loop body never
        ' runs.
        For K = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(K).Name = "CENTER" Then
                lintype = ThisDrawing.Linetypes.Item(K).Name
            End If
        Next
        ' Load is called only when the scan found nothing, because loading a linetype that already
        ' exists in the drawing raises an error.
        If lintype = "" Then
            ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        Dim newLayer As AcadLayer
        ' Layers.Add returns the existing layer when the name is already present, so rerunning the
        ' routine resets that layer's properties instead of creating a duplicate.
        newLayer = ThisDrawing.Layers.Add("0_系統高櫃")
        newLayer.color = Common.AcColor.acRed
        ' This solid layer does not depend on the CENTER load above; only the second layer uses
        ' that linetype.
        newLayer.Linetype = "CONTINUOUS"
        newLayer.LayerOn = True
        '存入高櫃示意
        newLayer = ThisDrawing.Layers.Add("0_系統高櫃示意")
        ' Color is given as a plain AutoCAD color index here rather than an AcColor constant,
        ' unlike every other layer in this module.
        newLayer.color = 8
        newLayer.Linetype = "CENTER"
        newLayer.LayerOn = True
        ' Thawing must come before ActiveLayer, because AutoCAD will not make a frozen layer
        ' current; if that assignment failed, it would be skipped and the previous layer would
        ' stay active.
        newLayer.Freeze = False
        ThisDrawing.ActiveLayer = newLayer
    End Sub
    Public Sub idXLayerA60()
        ' 系統高吊櫃
        On Error Resume Next
        ThisDrawing.ActiveSpace = Common.AcActiveSpace.acModelSpace
        Dim K As Integer, lintype As String
        lintype = ""
        ' This is the same scan-then-load guard as in idXLayerA59_1, here for HIDDEN, which the
        ' layer below requires.
        For K = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(K).Name = "HIDDEN" Then
                lintype = ThisDrawing.Linetypes.Item(K).Name
            End If
        Next
        If lintype = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        Dim newLayer As AcadLayer
        newLayer = ThisDrawing.Layers.Add("0_系統高吊櫃")
        newLayer.color = Common.AcColor.acRed
        ' If HIDDEN is still not loaded at this point, the assignment errors, is skipped, and the
        ' layer keeps its previous linetype.
        newLayer.Linetype = "HIDDEN"
        newLayer.LayerOn = True
        newLayer.Freeze = False
        ThisDrawing.ActiveLayer = newLayer
    End Sub
    Public Sub idXLayerA61()
        ' 系統中吊櫃
        On Error Resume Next
        ThisDrawing.ActiveSpace = Common.AcActiveSpace.acModelSpace
        Dim K As Integer, lintype As String
        lintype = ""
        ' This repeats the HIDDEN guard, since each routine must work even when it is the first
        ' one called on a drawing.
        For K = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(K).Name = "HIDDEN" Then
                lintype = ThisDrawing.Linetypes.Item(K).Name
            End If
        Next
        If lintype = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        Dim newLayer As AcadLayer
        newLayer = ThisDrawing.Layers.Add("0_系統中吊櫃")
        newLayer.color = Common.AcColor.acRed
        newLayer.Linetype = "HIDDEN"
        newLayer.LayerOn = True
        newLayer.Freeze = False
        ThisDrawing.ActiveLayer = newLayer
    End Sub
    Public Sub idXLayerA62()
        ' 系統低吊櫃
        On Error Resume Next
        ThisDrawing.ActiveSpace = Common.AcActiveSpace.acModelSpace
        Dim nLayer As AcadLayer
        ' No linetype guard is needed here, because CONTINUOUS is always present in an AutoCAD
        ' drawing.
        nLayer = ThisDrawing.Layers.Add("0_系統低吊櫃")
        nLayer.color = Common.AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        ' Freeze is cleared before activation for the same reason as in the other routines: a
        ' frozen layer cannot become current.
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
    End Sub
    Public Sub idXLayerA63()
        ' 系統矮櫃
        On Error Resume Next
        ThisDrawing.ActiveSpace = Common.AcActiveSpace.acModelSpace
        Dim nLayer As AcadLayer
        ' Like idXLayerA62, this is a red solid layer, so no linetype is loaded.
        nLayer = ThisDrawing.Layers.Add("0_系統矮櫃")
        nLayer.color = Common.AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
    End Sub
    Public Sub idXLayerA64()
        ' 系統層板
        On Error Resume Next
        ThisDrawing.ActiveSpace = Common.AcActiveSpace.acModelSpace
        Dim K As Integer, lintype As String
        lintype = ""
        ' This is the HIDDEN guard again; if HIDDEN is already loaded, the loop only confirms it
        ' and Load is not attempted.
        For K = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(K).Name = "HIDDEN" Then
                lintype = ThisDrawing.Linetypes.Item(K).Name
            End If
        Next
        If lintype = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        Dim newLayer As AcadLayer
        newLayer = ThisDrawing.Layers.Add("0_系統層板")
        newLayer.color = Common.AcColor.acRed
        newLayer.Linetype = "HIDDEN"
        newLayer.LayerOn = True
        newLayer.Freeze = False
        ThisDrawing.ActiveLayer = newLayer
    End Sub
    Public Sub idXLayerA65()
        ' 系統櫃門示意
        On Error Resume Next
        ThisDrawing.ActiveSpace = Common.AcActiveSpace.acModelSpace
        Dim K As Integer, lintype As String
        lintype = ""
        ' This is the HIDDEN guard once more; without it, a drawing lacking HIDDEN would leave
        ' this door layer with a solid linetype.
        For K = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(K).Name = "HIDDEN" Then
                lintype = ThisDrawing.Linetypes.Item(K).Name
            End If
        Next
        If lintype = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        Dim newLayer As AcadLayer
        newLayer = ThisDrawing.Layers.Add("0_系統櫃門示意")
        newLayer.color = Common.AcColor.acRed
        newLayer.Linetype = "HIDDEN"
        newLayer.LayerOn = True
        newLayer.Freeze = False
        ThisDrawing.ActiveLayer = newLayer
    End Sub
    Public Sub idXLayerA66()
        ' 家具 設備 恐用圖塊
        ' Q_方桌几
        On Error Resume Next
        ThisDrawing.ActiveSpace = Common.AcActiveSpace.acModelSpace
        Dim nLayer As AcadLayer
        ' Q_ layers hold furniture and equipment blocks, and every one of them is red with a solid
        ' linetype, so none of them needs a linetype load.
        nLayer = ThisDrawing.Layers.Add("Q_方桌几")
        nLayer.color = Common.AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
    End Sub
    Public Sub idXLayerA67()
        'Q_圓桌几
        On Error Resume Next
        ThisDrawing.ActiveSpace = Common.AcActiveSpace.acModelSpace
        Dim nLayer As AcadLayer
        ' When Q_圓桌几 already exists, calling this routine overwrites any manual color or linetype
        ' change with red and CONTINUOUS.
        nLayer = ThisDrawing.Layers.Add("Q_圓桌几")
        nLayer.color = Common.AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
    End Sub
    Public Sub idXLayerA68()
        ' Q_單椅
        On Error Resume Next
        ThisDrawing.ActiveSpace = Common.AcActiveSpace.acModelSpace
        Dim nLayer As AcadLayer
        nLayer = ThisDrawing.Layers.Add("Q_單椅")
        nLayer.color = Common.AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        ' Turning the layer on and thawing it are separate states; both are reset so that objects
        ' drawn next are visible.
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
    End Sub
    Public Sub idXLayerA69()
        ' Q_椅凳
        On Error Resume Next
        ThisDrawing.ActiveSpace = Common.AcActiveSpace.acModelSpace
        Dim nLayer As AcadLayer
        ' The name string is the only difference between this routine and the other Q_ routines; a
        ' change to the shared property values has to be repeated in each one.
        nLayer = ThisDrawing.Layers.Add("Q_椅凳")
        nLayer.color = Common.AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
    End Sub
    Public Sub idXLayerA70()
        ' Q_沙發
        On Error Resume Next
        ThisDrawing.ActiveSpace = Common.AcActiveSpace.acModelSpace
        Dim nLayer As AcadLayer
        nLayer = ThisDrawing.Layers.Add("Q_沙發")
        nLayer.color = Common.AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
    End Sub
    Public Sub idXLayerA71()
        ' Q_桌椅組
        On Error Resume Next
        ThisDrawing.ActiveSpace = Common.AcActiveSpace.acModelSpace
        Dim nLayer As AcadLayer
        ' After this call, Q_桌椅組 is the current layer, replacing whatever the previous routine
        ' made current.
        nLayer = ThisDrawing.Layers.Add("Q_桌椅組")
        nLayer.color = Common.AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
    End Sub
    Public Sub idXLayerA72()
        ' Q_床組
        On Error Resume Next
        ThisDrawing.ActiveSpace = Common.AcActiveSpace.acModelSpace
        Dim nLayer As AcadLayer
        nLayer = ThisDrawing.Layers.Add("Q_床組")
        nLayer.color = Common.AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
    End Sub
    Public Sub idXLayerA73()
        ' Q_櫥櫃
        On Error Resume Next
        ThisDrawing.ActiveSpace = Common.AcActiveSpace.acModelSpace
        Dim nLayer As AcadLayer
        ' If Add fails, for example because the document is read-only, nLayer stays Nothing. Each
        ' following property set then errors and is skipped, and the active layer does not change.
        nLayer = ThisDrawing.Layers.Add("Q_櫥櫃")
        nLayer.color = Common.AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
    End Sub
    Public Sub idXLayerA74()
        ' Q_屏風
        On Error Resume Next
        ThisDrawing.ActiveSpace = Common.AcActiveSpace.acModelSpace
        Dim nLayer As AcadLayer
        nLayer = ThisDrawing.Layers.Add("Q_屏風")
        nLayer.color = Common.AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
    End Sub
    Public Sub idXLayerA75()
        ' Q_鏡子
        On Error Resume Next
        ThisDrawing.ActiveSpace = Common.AcActiveSpace.acModelSpace
        Dim nLayer As AcadLayer
        nLayer = ThisDrawing.Layers.Add("Q_鏡子")
        nLayer.color = Common.AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
    End Sub
    Public Sub idXLayerA76()
        ' Q_活動層板
        On Error Resume Next
        ThisDrawing.ActiveSpace = Common.AcActiveSpace.acModelSpace
        Dim nLayer As AcadLayer
        ' This is the same add, style and activate sequence, applied to the movable-shelf block
        ' layer.
        nLayer = ThisDrawing.Layers.Add("Q_活動層板")
        nLayer.color = Common.AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
    End Sub
    Public Sub idXLayerA77()
        ' Q_戶外傢俱
        On Error Resume Next
        ThisDrawing.ActiveSpace = Common.AcActiveSpace.acModelSpace
        Dim nLayer As AcadLayer
        nLayer = ThisDrawing.Layers.Add("Q_戶外傢俱")
        nLayer.color = Common.AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
    End Sub
    Public Sub idXLayerA78()
        ' Q_活動傢俱
        On Error Resume Next
        ThisDrawing.ActiveSpace = Common.AcActiveSpace.acModelSpace
        Dim nLayer As AcadLayer
        nLayer = ThisDrawing.Layers.Add("Q_活動傢俱")
        nLayer.color = Common.AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
    End Sub
    Public Sub idXLayerA79()
        ' Q_會議桌
        On Error Resume Next
        ThisDrawing.ActiveSpace = Common.AcActiveSpace.acModelSpace
        Dim nLayer As AcadLayer
        ' As with every routine here, the layer is made current as the last step, so drawing
        ' continues on it.
        nLayer = ThisDrawing.Layers.Add("Q_會議桌")
        nLayer.color = Common.AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
    End Sub
    Public Sub idXLayerA80()
        ' Q_辦公桌
        On Error Resume Next
        ThisDrawing.ActiveSpace = Common.AcActiveSpace.acModelSpace
        Dim nLayer As AcadLayer
        nLayer = ThisDrawing.Layers.Add("Q_辦公桌")
        nLayer.color = Common.AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
    End Sub
    Public Sub idXLayerA81()
        ' Q_辦公椅
        On Error Resume Next
        ThisDrawing.ActiveSpace = Common.AcActiveSpace.acModelSpace
        Dim nLayer As AcadLayer
        nLayer = ThisDrawing.Layers.Add("Q_辦公椅")
        nLayer.color = Common.AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
    End Sub
    Public Sub idXLayerA82()
        ' Q_資料櫃
        On Error Resume Next
        ThisDrawing.ActiveSpace = Common.AcActiveSpace.acModelSpace
        Dim nLayer As AcadLayer
        ' Q_資料櫃 is the last layer in this group; like the others, it ends up red, solid, on,
        ' thawed and current.
        nLayer = ThisDrawing.Layers.Add("Q_資料櫃")
        nLayer.color = Common.AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
    End Sub
End Module
