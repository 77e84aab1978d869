' Creates AutoCAD layers by name (or picks them up if present) and makes each the drawing's
' current layer, with one public procedure per layer. Every procedure runs the same steps in the
' same order: switch to model space, call Layers.Add with a fixed name, set color 1, a linetype,
' on and thawed, then assign the layer to ActiveLayer. Two of them, for DIVIDE2 and CENTER, first
' make sure the linetype is loaded from a .lin file, because a layer can only take a linetype the
' drawing already holds. The procedures share no state except the drawing's layer table, linetype
' table and current layer.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Partial Module idMainExchangeLayers

    '-------------------------------------------------------------------------------
    '平面電力設備
    Public Sub idXLayerA132()
        ' From here on, any statement that raises an error is skipped and the next one runs, so
        ' the sub never reports a failure to its caller; for example, if the ActiveLayer
        ' assignment fails, the previously current layer stays current and no message appears.
        On Error Resume Next
        Dim oLayers As AcadLayers, objLayer As AcadLayer
        ' Model space is set before the layer table is touched, so the drawing is left in model
        ' space even when a later layer step fails.
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace      '模型空間
        oLayers = ThisDrawing.Layers
        ' The With block below configures whatever layer object Add returns for this exact name,
        ' so the color, linetype and on/thaw settings are applied again on every call of the sub.
        objLayer = oLayers.Add("A_平面電力設備")
        With objLayer
            ' ACI color 1 is red. Every procedure in this module sets this same value, so these
            ' layers can be told apart only by name, not by color.
            .color = 1
            ' CONTINUOUS is always present in a drawing's linetype table, so unlike DIVIDE2 and
            ' CENTER further down it needs no Load before it is assigned.
            .Linetype = "CONTINUOUS"
            ' This turns the layer on and thaws it, because AutoCAD will not make a frozen layer
            ' current and the ActiveLayer assignment below would then fail silently.
            .LayerOn = True
            .Freeze = False
        End With
        ' This is the step that decides where objects drawn after the call are placed; the layer
        ' settings above persist in the drawing whether or not this assignment succeeds.
        ThisDrawing.ActiveLayer = objLayer
    End Sub

    '-------------------------------------------------------------------------------
    '平面給水設備
    Public Sub idXLayerA133()
        On Error Resume Next
        Dim oLayers As AcadLayers, objLayer As AcadLayer
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace      '模型空間
        oLayers = ThisDrawing.Layers
        ' From this sub through idXLayerA140 the procedures differ only in this name string, and
        ' each has the A_平面…設備 form.
        objLayer = oLayers.Add("A_平面給水設備")
        With objLayer
            .color = 1
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ' When several of these subs are called in sequence, only the last one's layer stays
        ' current; the earlier layers remain created and configured but are no longer active.
        ThisDrawing.ActiveLayer = objLayer
    End Sub

    '-------------------------------------------------------------------------------
    '平面空調設備
    Public Sub idXLayerA134()
        On Error Resume Next
        Dim oLayers As AcadLayers, objLayer As AcadLayer
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace      '模型空間
        oLayers = ThisDrawing.Layers
        objLayer = oLayers.Add("A_平面空調設備")
        With objLayer
            .color = 1
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = objLayer
    End Sub

    '-------------------------------------------------------------------------------
    '平面消防設備
    Public Sub idXLayerA135()
        On Error Resume Next
        Dim oLayers As AcadLayers, objLayer As AcadLayer
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace      '模型空間
        oLayers = ThisDrawing.Layers
        ' Same steps as idXLayerA132; only the layer name passed to Add changes.
        objLayer = oLayers.Add("A_平面消防設備")
        With objLayer
            .color = 1
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = objLayer
    End Sub

    '-------------------------------------------------------------------------------
    '平面資訊設備
    Public Sub idXLayerA136()
        On Error Resume Next
        Dim oLayers As AcadLayers, objLayer As AcadLayer
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace      '模型空間
        oLayers = ThisDrawing.Layers
        objLayer = oLayers.Add("A_平面資訊設備")
        With objLayer
            .color = 1
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = objLayer
    End Sub

    '-------------------------------------------------------------------------------
    '平面保全設備
    Public Sub idXLayerA137()
        On Error Resume Next
        Dim oLayers As AcadLayers, objLayer As AcadLayer
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace      '模型空間
        oLayers = ThisDrawing.Layers
        objLayer = oLayers.Add("A_平面保全設備")
        With objLayer
            .color = 1
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = objLayer
    End Sub

    '-------------------------------------------------------------------------------
    '平面視聽設備
    Public Sub idXLayerA138()
        On Error Resume Next
        Dim oLayers As AcadLayers, objLayer As AcadLayer
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace      '模型空間
        oLayers = ThisDrawing.Layers
        ' The name is the only input; no argument is taken, so the layer a caller gets is fixed by
        ' which sub it calls.
        objLayer = oLayers.Add("A_平面視聽設備")
        With objLayer
            .color = 1
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = objLayer
    End Sub

    '-------------------------------------------------------------------------------
    '平面指標設備
    Public Sub idXLayerA139()
        On Error Resume Next
        Dim oLayers As AcadLayers, objLayer As AcadLayer
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace      '模型空間
        oLayers = ThisDrawing.Layers
        objLayer = oLayers.Add("A_平面指標設備")
        With objLayer
            .color = 1
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = objLayer
    End Sub

    '-------------------------------------------------------------------------------
    '平面招牌設備
    Public Sub idXLayerA140()
        On Error Resume Next
        Dim oLayers As AcadLayers, objLayer As AcadLayer
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace      '模型空間
        oLayers = ThisDrawing.Layers
        ' Last of the A_平面…設備 series; the next three subs switch to names with a 0_ prefix while
        ' keeping the same color and linetype.
        objLayer = oLayers.Add("A_平面招牌設備")
        With objLayer
            .color = 1
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = objLayer
    End Sub

    '-------------------------------------------------------------------------------
    '樓梯門檻平
    Public Sub idXLayerA141()
        On Error Resume Next
        Dim oLayers As AcadLayers, objLayer As AcadLayer
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace      '模型空間
        oLayers = ThisDrawing.Layers
        ' The prefix here is 0_ rather than A_, yet the layer gets exactly the same settings as
        ' the A_ layers above.
        objLayer = oLayers.Add("0_門檻")
        With objLayer
            .color = 1
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = objLayer
    End Sub

    '-------------------------------------------------------------------------------
    '樓梯踏平 (平面)
    Public Sub idXLayerA20()
        On Error Resume Next
        Dim oLayers As AcadLayers, objLayer As AcadLayer
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace      '模型空間
        oLayers = ThisDrawing.Layers
        ' The trailing note gives an older layer name, but only 0_平台 is added, so a drawing that
        ' already has the older layer keeps it alongside this one and no objects are moved between
        ' them.
        objLayer = oLayers.Add("0_平台")  '舊 A_樓梯踏面平
        With objLayer
            .color = 1
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = objLayer
    End Sub

    '-------------------------------------------------------------------------------
    '樓梯台階平
    Public Sub idXLayerA21()
        On Error Resume Next
        Dim oLayers As AcadLayers, objLayer As AcadLayer
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace      '模型空間
        oLayers = ThisDrawing.Layers
        ' As in idXLayerA20, the older layer named in the note is neither renamed nor removed; a
        ' separate 0_台階 layer is created or reused.
        objLayer = oLayers.Add("0_台階")  '舊 A_樓梯台階平
        With objLayer
            .color = 1
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = objLayer
    End Sub

    '-------------------------------------------------------------------------------
    '屋頂材料斜面--新增
    Public Sub idXLayerA171()
        On Error Resume Next
        Dim oLayers As AcadLayers, objLayer As AcadLayer
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace      '模型空間
        oLayers = ThisDrawing.Layers
        ' Same 0_ pattern as the stair layers, with no older name noted.
        objLayer = oLayers.Add("0_屋頂")  '新圖層
        With objLayer
            .color = 1
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = objLayer
    End Sub

    '-------------------------------------------------------------------------------
    '地坪高差 文字
    Public Sub idXLayerA142()
        On Error Resume Next
        Dim oLayers As AcadLayers, objLayer As AcadLayer
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace      '模型空間
        oLayers = ThisDrawing.Layers
        ' The C1_ prefix is unique in this module, yet the layer is configured the same way as the
        ' others.
        objLayer = oLayers.Add("C1_地坪高差標示")
        With objLayer
            .color = 1
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = objLayer
    End Sub

    '-------------------------------------------------------------------------------
    '地材 外框圖案
    Public Sub idXLayerA143()
        On Error Resume Next
        Dim oLayers As AcadLayers, objLayer As AcadLayer
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace     '模型空間
        oLayers = ThisDrawing.Layers
        ' idXLayerA143 and idXLayerA144 both cite the same earlier layer in their notes, but each
        ' adds its own distinct layer, so two layers appear where the note names one.
        objLayer = oLayers.Add("A_地材外框圖案")  '原圖層 A_地材塗示黑色
        With objLayer
            .color = 1
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = objLayer
    End Sub

    '-------------------------------------------------------------------------------
    '地材 細部圖案
    Public Sub idXLayerA144()
        On Error Resume Next
        Dim oLayers As AcadLayers, objLayer As AcadLayer
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace      '模型空間
        oLayers = ThisDrawing.Layers
        ' A drawing that still holds the layer named in the note keeps it untouched; only A_地材細部圖案
        ' is set up and made current.
        objLayer = oLayers.Add("A_地材細部圖案")  '原圖層 A_地材塗示黑色
        With objLayer
            .color = 1
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = objLayer
    End Sub


    '-------------------------------------------------------------------------------
    '地材 材料塗示黑色
    Public Sub idXLayerA145()
        On Error Resume Next
        Dim oLayers As AcadLayers, objLayer As AcadLayer
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace      '模型空間
        oLayers = ThisDrawing.Layers
        ' idXLayerA145 through idXLayerA151 form a series of seven 塗示 layers whose names vary by
        ' shade word (黑色, 暗灰, 深灰, 中灰, 淺灰, 淡灰, 白色).
        objLayer = oLayers.Add("A_地材材料塗示黑色")
        With objLayer
            .color = 1
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = objLayer
    End Sub

    '-------------------------------------------------------------------------------
    '地材 材料塗示暗灰
    Public Sub idXLayerA146()
        On Error Resume Next
        Dim oLayers As AcadLayers, objLayer As AcadLayer
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace      '模型空間
        oLayers = ThisDrawing.Layers
        objLayer = oLayers.Add("A_地材材料塗示暗灰")
        With objLayer
            ' Despite the shade word in its name, this layer gets color 1 like the rest of the
            ' series.
            .color = 1
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = objLayer
    End Sub

    '-------------------------------------------------------------------------------
    '地材 材料塗示深灰
    Public Sub idXLayerA147()
        On Error Resume Next
        Dim oLayers As AcadLayers, objLayer As AcadLayer
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace      '模型空間
        oLayers = ThisDrawing.Layers
        objLayer = oLayers.Add("A_地材材料塗示深灰")
        With objLayer
            .color = 1
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = objLayer
    End Sub

    '-------------------------------------------------------------------------------
    '地材 材料塗示中灰
    Public Sub idXLayerA148()
        On Error Resume Next
        Dim oLayers As AcadLayers, objLayer As AcadLayer
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace      '模型空間
        oLayers = ThisDrawing.Layers
        objLayer = oLayers.Add("A_地材材料塗示中灰")
        With objLayer
            .color = 1
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = objLayer
    End Sub

    '-------------------------------------------------------------------------------
    '地材 材料塗示淺灰
    Public Sub idXLayerA149()
        On Error Resume Next
        Dim oLayers As AcadLayers, objLayer As AcadLayer
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace      '模型空間
        oLayers = ThisDrawing.Layers
        objLayer = oLayers.Add("A_地材材料塗示淺灰")
        With objLayer
            .color = 1
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = objLayer
    End Sub

    '-------------------------------------------------------------------------------
    '地材 材料塗示淡灰
    Public Sub idXLayerA150()
        On Error Resume Next
        Dim oLayers As AcadLayers, objLayer As AcadLayer
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace      '模型空間
        oLayers = ThisDrawing.Layers
        objLayer = oLayers.Add("A_地材材料塗示淡灰")
        With objLayer
            .color = 1
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = objLayer
    End Sub

    '-------------------------------------------------------------------------------
    '地材 材料塗示白色
    Public Sub idXLayerA151()
        On Error Resume Next
        Dim oLayers As AcadLayers, objLayer As AcadLayer
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace     '模型空間
        oLayers = ThisDrawing.Layers
        ' Last of the seven shade layers; even A_地材材料塗示白色 is given color 1, not a white or gray
        ' color number.
        objLayer = oLayers.Add("A_地材材料塗示白色")
        With objLayer
            .color = 1
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = objLayer
    End Sub

    '-------------------------------------------------------------------------------
    '區域分界 新增
    Public Sub idXLayerA152()
        On Error Resume Next
        Dim oLayers As AcadLayers, objLayer As AcadLayer
        ' oltype holds the linetype name if it is found in the drawing and otherwise stays empty;
        ' j indexes the drawing's linetype collection.
        Dim oltype As String, j As Integer
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace      '模型空間
        '線種
        oltype = ""
        ' The loop visits every loaded linetype from index 0 to Count - 1 without leaving early;
        ' at most one entry can carry this name, so one match is enough to fill oltype.
        For j = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(j).Name = "DIVIDE2" Then
                oltype = ThisDrawing.Linetypes.Item(j).Name
            End If
        Next
        ' Load runs only when the scan found nothing, because loading a linetype the drawing
        ' already holds raises an error. Example: in a new drawing without DIVIDE2, oltype stays
        ' empty and the definition is read from the file; on a second call, oltype is "DIVIDE2"
        ' and Load is skipped.
        If oltype = "" Then ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        '載入設定圖層
        oLayers = ThisDrawing.Layers
        ' The trailing note gives an older name; that layer, if present, is left as it is and a
        ' separate 0_區域分界 layer is used.
        objLayer = oLayers.Add("0_區域分界")  '原圖層名稱 A_區域分界
        With objLayer
            .color = 1
            ' This assignment only takes effect if DIVIDE2 was found or loaded above; if the file
            ' or definition is missing, both Load and this line fail silently and a new layer
            ' keeps the default CONTINUOUS linetype.
            .Linetype = "DIVIDE2"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = objLayer
    End Sub


    '-------------------------------------------------------------------------------
    '區域座標--新圖層
    Public Sub idXLayerA153()
        On Error Resume Next
        Dim oLayers As AcadLayers, objLayer As AcadLayer
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace      '模型空間
        oLayers = ThisDrawing.Layers
        ' Same 0_ renaming pattern as the zone-boundary layer, but with a plain CONTINUOUS
        ' linetype, so no linetype lookup is needed first.
        objLayer = oLayers.Add("0_區域座標")  '原圖層名稱 A_區域座標
        With objLayer
            .color = 1
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = objLayer
    End Sub

    '-------------------------------------------------------------------------------
    '區域編號--新圖層
    '-------------------------------------------------------------------------------
    Public Sub idXLayerA154()
        On Error Resume Next
        Dim oLayers As AcadLayers, objLayer As AcadLayer
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace      '模型空間
        oLayers = ThisDrawing.Layers
        ' Only the 0_ form of this name is created here; the A_ name mentioned in the note is not
        ' touched by this sub.
        objLayer = oLayers.Add("0_區域編號")  '原圖層名稱 A_區域編號
        With objLayer
            .color = 1
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = objLayer
    End Sub

    '-------------------------------------------------------------------------------
    '材料文字
    '-------------------------------------------------------------------------------
    Public Sub idXLayerA155()
        On Error Resume Next
        Dim oLayers As AcadLayers, objLayer As AcadLayer
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace      '模型空間
        oLayers = ThisDrawing.Layers
        ' This sub adds the A_ form of the zone-number name, so it creates or reuses a different
        ' layer from the 0_區域編號 layer in idXLayerA154.
        objLayer = oLayers.Add("A_區域編號")
        With objLayer
            .color = 1
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = objLayer
    End Sub

    '-------------------------------------------------------------------------------
    '中心線新增
    Public Sub idXLayerA156()
        On Error Resume Next
        Dim oLayers As AcadLayers, objLayer As AcadLayer
        Dim oltype As String, j As Integer
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace      '模型空間
        '線種
        oltype = ""
        For j = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(j).Name = "CENTER" Then
                oltype = ThisDrawing.Linetypes.Item(j).Name
            End If
        Next
        ' Reads from the same .lin file as the DIVIDE2 load; if CENTER is already in the drawing,
        ' whatever its source, the existing definition is kept and nothing is reloaded.
        If oltype = "" Then ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        '載入設定圖層
        oLayers = ThisDrawing.Layers
        objLayer = oLayers.Add("A_中心線")
        With objLayer
            .color = 1
            ' As with DIVIDE2, this succeeds only if CENTER is now loaded; otherwise the error is
            ' skipped and the layer keeps its previous linetype.
            .Linetype = "CENTER"
            .LayerOn = True
            .Freeze = False
        End With
        ' As in every sub here, this layer becomes current, so lines drawn next use the red CENTER
        ' pattern unless they carry their own color or linetype.
        ThisDrawing.ActiveLayer = objLayer
    End Sub
End Module
