' Each public Sub prepares the drawing for placing one kind of wall finish or furniture item in
' plan view. It calls idDrawAShow, and the cabinet items also call idDrawGroupQF or idDrawGroupQS.
' Where a dashed or center linetype is needed, it loads that linetype if missing, then creates or
' reuses a named layer, sets its color and linetype, and makes it the active layer. When the
' module-level flag idDrawADC is True, it sends command-line input that opens DesignCenter at the
' matching block library drawing. Every Sub runs under On Error Resume Next, so any failing step
' is skipped and later steps still run.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Partial Module idMainA

#Region "繪製平面圖"

    Public Sub idDrawA49()
        ' If layer 0_原踢腳板 does not exist, the indexer lookup below fails and idLayer stays
        ' Nothing. The color assignment then fails too, and both errors are swallowed. Layers.Add
        ' then assigns a real layer, so the rest still works.
        On Error Resume Next
        '  有設計中心才使用 
        '踢腳板--圖檔
        idDrawAShow()
        Dim idLayer As AcadLayer
        ' The indexer only looks up an existing layer and never creates it. The 原 layer is
        ' recolored with ACI index 14, cast from an integer because there is no named AcColor
        ' member for it.
        idLayer = ThisDrawing.Layers("0_原踢腳板")
        idLayer.color = CType(14, AcColor)
        ' Layers.Add returns the existing layer when the name is already present, so repeated
        ' calls reuse the layer and reset its color, linetype and visibility each time.
        idLayer = ThisDrawing.Layers.Add("0_踢腳板")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        ' AutoCAD will not make a frozen layer current, so Freeze is cleared first. Without this,
        ' the ActiveLayer assignment would fail silently and the previous layer would stay active.
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawADC = True Then
            ' Each vbCr acts as Enter. _adcenter opens DesignCenter, and _adcnavigate receives the
            ' path to the 圖塊 (blocks) folder inside the library DWG, so the user can drag blocks
            ' onto the now-active layer.
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_踢腳板.dwg\圖塊" & vbCr)
        End If
    End Sub

    Public Sub idDrawA50()
        On Error Resume Next
        '  有設計中心才使用 
        '窗檯板--圖檔
        idDrawAShow()
        Dim idLayer As AcadLayer
        ' Same sequence as idDrawA49, applied to the 窗檯板 layers and library drawing.
        idLayer = ThisDrawing.Layers("0_原窗檯板")
        idLayer.color = CType(14, AcColor)
        idLayer = ThisDrawing.Layers.Add("0_窗檯板")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_窗檯板.dwg\圖塊" & vbCr)
        End If
    End Sub

    Public Sub idDrawA51()
        On Error Resume Next
        '  有設計中心才使用 
        '窗帘--圖檔
        idDrawAShow()
        Dim idLayer As AcadLayer
        ' Same sequence as idDrawA49, applied to the 窗帘 layers and library drawing.
        idLayer = ThisDrawing.Layers("0_原窗帘")
        idLayer.color = CType(14, AcColor)
        idLayer = ThisDrawing.Layers.Add("0_窗帘")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_窗帘.dwg\圖塊" & vbCr)
        End If
    End Sub

    Public Sub idDrawA52()
        On Error Resume Next
        '  有設計中心才使用 
        '高櫃--圖檔
        idDrawAShow()
        ' Cabinet items idDrawA52 through idDrawA58 call idDrawGroupQF before touching layers,
        ' while the system-cabinet Subs call idDrawGroupQS instead. Unlike idDrawA49 to idDrawA51,
        ' no 原 layer is recolored here.
        Call idDrawGroupQF()

        Dim idLayer As AcadLayer
        ' CONTINUOUS is always present in a drawing, so this Sub needs no linetype load before
        ' assigning it.
        idLayer = ThisDrawing.Layers.Add("0_高櫃")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_高櫃.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDrawA52_1()
        On Error Resume Next
        '  有設計中心才使用 
        '高櫃
        idDrawAShow()
        Call idDrawGroupQF()

        Dim i As Integer, idLineType As String = ""
        ' This linear scan does not stop at the first match. It only records whether CENTER is
        ' already loaded, because loading an existing linetype raises an error. For example, if
        ' the drawing holds only ByBlock, ByLayer and CONTINUOUS, idLineType stays empty and Load
        ' runs.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "CENTER" Then
                idLineType = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If idLineType = "" Then
            ' The linetype comes from a fixed acadiso.lin path. If that file is absent, the error
            ' is swallowed and the later Linetype = "CENTER" assignment also fails, leaving the
            ' layer's linetype unchanged.
            ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        '設定圖層
        Dim idLayerY As AcadLayer
        ' Two layers are prepared: a red solid layer for the cabinet outline and a center-line
        ' layer for its indication marks. Only the second becomes current, so Freeze is not
        ' cleared on this one.
        idLayerY = ThisDrawing.Layers.Add("0_高櫃")
        idLayerY.color = AcColor.acRed
        idLayerY.Linetype = "CONTINUOUS"
        idLayerY.LayerOn = True
        '高櫃示意
        idLayerY = ThisDrawing.Layers.Add("0_高櫃示意")
        ' ACI index 8 is cast from an integer, like index 14 above.
        idLayerY.color = CType(8, AcColor)
        idLayerY.Linetype = "CENTER"
        idLayerY.LayerOn = True
        idLayerY.Freeze = False
        ThisDrawing.ActiveLayer = idLayerY
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_高櫃.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDrawA53()
        On Error Resume Next
        '  有設計中心才使用 
        '高吊櫃
        idDrawAShow()
        Call idDrawGroupQF()

        Dim i As Integer, idLineType As String = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            ' HIDDEN must be loaded before it is assigned to the layer, otherwise the Linetype
            ' assignment fails silently and the layer keeps CONTINUOUS or its earlier linetype.
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                idLineType = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If idLineType = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        '設定圖層
        Dim idLayerZ As AcadLayer
        ' Upper cabinets are drawn dashed in plan, using the HIDDEN linetype loaded just above.
        idLayerZ = ThisDrawing.Layers.Add("0_高吊櫃")
        idLayerZ.color = AcColor.acRed
        idLayerZ.Linetype = "HIDDEN"
        idLayerZ.LayerOn = True
        idLayerZ.Freeze = False
        ThisDrawing.ActiveLayer = idLayerZ
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_高吊櫃.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDrawA54()
        On Error Resume Next
        '  有設計中心才使用 
        '中吊櫃
        idDrawAShow()
        Call idDrawGroupQF()

        Dim i As Integer, idLineType As String = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            ' Same load-if-missing check as idDrawA53, needed for the HIDDEN assignment on 0_中吊櫃.
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                idLineType = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If idLineType = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        '設定圖層
        Dim idLayerZ As AcadLayer
        idLayerZ = ThisDrawing.Layers.Add("0_中吊櫃")
        idLayerZ.color = AcColor.acRed
        idLayerZ.Linetype = "HIDDEN"
        idLayerZ.LayerOn = True
        idLayerZ.Freeze = False
        ThisDrawing.ActiveLayer = idLayerZ
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_中吊櫃.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDrawA55()
        On Error Resume Next
        '  有設計中心才使用 
        '低吊櫃
        idDrawAShow()
        Call idDrawGroupQF()

        Dim idLayer As AcadLayer
        ' This Sub sets the layer to CONTINUOUS, so it has no linetype scan, unlike the mid and
        ' high hanging cabinets.
        idLayer = ThisDrawing.Layers.Add("0_低吊櫃")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_低吊櫃.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDrawA56()
        On Error Resume Next
        '  有設計中心才使用 
        '矮櫃
        idDrawAShow()
        Call idDrawGroupQF()

        Dim idLayer As AcadLayer
        ' Same pattern as idDrawA55, applied to the 矮櫃 layer and library drawing.
        idLayer = ThisDrawing.Layers.Add("0_矮櫃")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_矮櫃.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDrawA57()
        On Error Resume Next
        '  有設計中心才使用 
        '層板
        idDrawAShow()
        Call idDrawGroupQF()
        Dim i As Integer, idLineType As String = ""
        ' Shelves use the HIDDEN linetype, so it is loaded if missing before the layer is
        ' configured.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                idLineType = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If idLineType = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        '設定圖層
        Dim idLayerY As AcadLayer
        idLayerY = ThisDrawing.Layers.Add("0_層板")
        idLayerY.color = AcColor.acRed
        idLayerY.Linetype = "HIDDEN"
        idLayerY.LayerOn = True
        idLayerY.Freeze = False
        ThisDrawing.ActiveLayer = idLayerY
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_層板.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDrawA58()
        On Error Resume Next
        '  有設計中心才使用 
        '櫃門示意
        idDrawAShow()
        Call idDrawGroupQF()
        Dim i As Integer, idLineType As String = ""
        ' Door-swing indication uses HIDDEN as well, loaded under the same check.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                idLineType = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If idLineType = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        '設定圖層
        Dim idLayerY As AcadLayer
        idLayerY = ThisDrawing.Layers.Add("0_櫃門示意")
        idLayerY.color = AcColor.acRed
        idLayerY.Linetype = "HIDDEN"
        idLayerY.LayerOn = True
        idLayerY.Freeze = False
        ThisDrawing.ActiveLayer = idLayerY
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_櫃門示意.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDrawA59()
        On Error Resume Next
        '  有設計中心才使用 
        '系統高櫃
        idDrawAShow()
        ' System cabinets call idDrawGroupQS rather than idDrawGroupQF; the layer setup that
        ' follows matches idDrawA52.
        Call idDrawGroupQS()

        Dim idLayer As AcadLayer
        idLayer = ThisDrawing.Layers.Add("0_系統高櫃")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_系統高櫃.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDrawA59_1()
        On Error Resume Next
        '  有設計中心才使用 
        '系統高櫃
        idDrawAShow()
        Call idDrawGroupQS()

        ' Mirrors idDrawA52_1 for system cabinets. It ensures CENTER is loaded for the 示意 layer,
        ' while the outline layer reuses the same 0_系統高櫃 library drawing as idDrawA59.
        Dim i As Integer, idLineType As String = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "CENTER" Then
                idLineType = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If idLineType = "" Then
            ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        '設定圖層
        Dim idLayerY As AcadLayer
        ' The outline layer is configured but not frozen-checked, because it does not become
        ' current here.
        idLayerY = ThisDrawing.Layers.Add("0_系統高櫃")
        idLayerY.color = AcColor.acRed
        idLayerY.Linetype = "CONTINUOUS"
        idLayerY.LayerOn = True
        '系統高櫃示意
        idLayerY = ThisDrawing.Layers.Add("0_系統高櫃示意")
        ' The indication layer is gray (ACI 8) with CENTER lines, and it is the one made active.
        idLayerY.color = CType(8, AcColor)
        idLayerY.Linetype = "CENTER"
        idLayerY.LayerOn = True
        idLayerY.Freeze = False
        ThisDrawing.ActiveLayer = idLayerY
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_系統高櫃.dwg\圖塊" & vbCr)
        End If
    End Sub

    Public Sub idDrawA60()
        On Error Resume Next
        '  有設計中心才使用 
        '系統高吊櫃
        idDrawAShow()
        Call idDrawGroupQS()

        ' Same HIDDEN load-if-missing check as idDrawA53, for the system high hanging cabinet
        ' layer.
        Dim i As Integer, idLineType As String = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                idLineType = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If idLineType = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        '設定圖層
        Dim idLayerZ As AcadLayer
        idLayerZ = ThisDrawing.Layers.Add("0_系統高吊櫃")
        idLayerZ.color = AcColor.acRed
        idLayerZ.Linetype = "HIDDEN"
        idLayerZ.LayerOn = True
        idLayerZ.Freeze = False
        ThisDrawing.ActiveLayer = idLayerZ
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_系統高吊櫃.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDrawA61()
        On Error Resume Next
        '  有設計中心才使用 
        '系統中吊櫃
        idDrawAShow()
        Call idDrawGroupQS()

        ' Same check again, for the system mid hanging cabinet layer.
        Dim i As Integer, idLineType As String = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                idLineType = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If idLineType = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        '設定圖層
        Dim idLayerZ As AcadLayer
        idLayerZ = ThisDrawing.Layers.Add("0_系統中吊櫃")
        idLayerZ.color = AcColor.acRed
        idLayerZ.Linetype = "HIDDEN"
        idLayerZ.LayerOn = True
        idLayerZ.Freeze = False
        ThisDrawing.ActiveLayer = idLayerZ
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_系統中吊櫃.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDrawA62()
        On Error Resume Next
        '  有設計中心才使用 
        '系統低吊櫃
        idDrawAShow()
        Call idDrawGroupQS()

        Dim idLayer As AcadLayer
        ' This Sub is CONTINUOUS and needs no linetype load, matching the non-system low hanging
        ' cabinet in idDrawA55.
        idLayer = ThisDrawing.Layers.Add("0_系統低吊櫃")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_系統低吊櫃.dwg\圖塊" & vbCr)
        End If

    End Sub

#End Region

End Module
