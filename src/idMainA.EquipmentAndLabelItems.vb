' Each public Sub prepares one named drafting layer and can also point DesignCenter at a matching
' block library. Every Sub first runs idDrawAShow. It then recolors a companion layer, whose name
' adds 原 after the prefix, to color 14. Next it creates or reuses the working layer, sets it to
' red, turns it on, thaws it and makes it current. The module-level flag idDrawADC decides whether
' DesignCenter is opened. Three Subs first load a linetype from a .lin file, and idDrawA178 closes
' DesignCenter, frames the drawing and calls idBlocksManage.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainA
    Public Sub idDrawA145()
        ' On Error Resume Next makes every step below best-effort: a failing call is skipped,
        ' execution continues with the next statement, and this Sub raises nothing to its caller.
        On Error Resume Next
        idDrawAShow()
        Dim idAcadLayer As AcadLayer
        ' If the 原 layer is absent, Item raises and idAcadLayer stays Nothing. The color
        ' assignment on the next line then fails and is skipped, so the working layer is still
        ' prepared.
        idAcadLayer = ThisDrawing.Layers.Item("A_原平面空調設備")
        idAcadLayer.color = CType(14, AcColor)

        ' The variable is reused here, which is why the 原 layer must be recolored before this
        ' line; only the working layer is touched after it.
        idAcadLayer = ThisDrawing.Layers.Add("A_平面空調設備")
        idAcadLayer.color = AcColor.acRed
        idAcadLayer.Linetype = "CONTINUOUS"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False
        ' The active layer is set last because AutoCAD will not make a frozen layer current. If
        ' this came before Freeze = False, a previously frozen layer would stay non-current and
        ' the error would be silently skipped.
        ThisDrawing.ActiveLayer = idAcadLayer
        ' When idDrawADC is False the layer is still prepared, but no DesignCenter command is
        ' sent.
        If idDrawADC = True Then
            ' Each vbCr acts as Enter: it ends _adcenter, ends _adcnavigate, and then submits the
            ' path. The path's last segment selects the blocks node inside the library drawing.
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\J_平面空調設備.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same steps as idDrawA145, with its own layer pair and library drawing; the Subs through
    ''' idDrawA151 differ only in these names.
    ''' </summary>
    Public Sub idDrawA146()
        On Error Resume Next
        idDrawAShow()
        Dim idAcadLayer As AcadLayer
        idAcadLayer = ThisDrawing.Layers.Item("A_原平面消防設備")
        idAcadLayer.color = CType(14, AcColor)

        idAcadLayer = ThisDrawing.Layers.Add("A_平面消防設備")
        idAcadLayer.color = AcColor.acRed
        idAcadLayer.Linetype = "CONTINUOUS"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = idAcadLayer

        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\K_平面消防設備.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawA147()
        On Error Resume Next
        idDrawAShow()
        Dim idAcadLayer As AcadLayer
        idAcadLayer = ThisDrawing.Layers.Item("A_原平面資訊設備")
        idAcadLayer.color = CType(14, AcColor)

        idAcadLayer = ThisDrawing.Layers.Add("A_平面資訊設備")
        idAcadLayer.color = AcColor.acRed
        idAcadLayer.Linetype = "CONTINUOUS"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = idAcadLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\L_平面資訊設備.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawA148()
        On Error Resume Next
        idDrawAShow()
        Dim idAcadLayer As AcadLayer
        idAcadLayer = ThisDrawing.Layers.Item("A_原平面保全設備")
        idAcadLayer.color = CType(14, AcColor)

        idAcadLayer = ThisDrawing.Layers.Add("A_平面保全設備")
        idAcadLayer.color = AcColor.acRed
        idAcadLayer.Linetype = "CONTINUOUS"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = idAcadLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\M_平面保全設備.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawA149()
        On Error Resume Next
        idDrawAShow()
        Dim idAcadLayer As AcadLayer
        idAcadLayer = ThisDrawing.Layers.Item("A_原平面視聽設備")
        idAcadLayer.color = CType(14, AcColor)

        idAcadLayer = ThisDrawing.Layers.Add("A_平面視聽設備")
        idAcadLayer.color = AcColor.acRed
        idAcadLayer.Linetype = "CONTINUOUS"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = idAcadLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\N_平面視聽設備.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawA150()
        On Error Resume Next
        idDrawAShow()
        Dim idAcadLayer As AcadLayer
        idAcadLayer = ThisDrawing.Layers.Item("A_原平面指標設備")
        idAcadLayer.color = CType(14, AcColor)

        idAcadLayer = ThisDrawing.Layers.Add("A_平面指標設備")
        idAcadLayer.color = AcColor.acRed
        idAcadLayer.Linetype = "CONTINUOUS"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = idAcadLayer

        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\O_平面指標設備.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawA151()
        On Error Resume Next
        idDrawAShow()
        Dim idAcadLayer As AcadLayer
        idAcadLayer = ThisDrawing.Layers.Item("A_原平面招牌設備")
        idAcadLayer.color = CType(14, AcColor)

        idAcadLayer = ThisDrawing.Layers.Add("A_平面招牌設備")
        idAcadLayer.color = AcColor.acRed
        idAcadLayer.Linetype = "CONTINUOUS"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = idAcadLayer

        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\P_平面招牌設備.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawA152()
        On Error Resume Next
        idDrawAShow()
        ' idLineType stays empty unless the scan below finds DIVIDE2.
        Dim idI As Integer, idLineType As String = ""
        Dim idAcadLayer As AcadLayer
        ' The loop has no early exit, so it always walks the whole linetype collection even after
        ' a match.
        For idI = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idI).Name = "DIVIDE2" Then
                idLineType = ThisDrawing.Linetypes.Item(idI).Name
            End If
        Next
        ' Loading a linetype already in the drawing raises an error, so Load runs only when the
        ' scan found nothing. If the .lin file cannot be read, the Linetype assignment below fails
        ' silently and the layer keeps its current linetype.
        If idLineType = "" Then
            ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        idAcadLayer = ThisDrawing.Layers.Item("0_原區域分界")
        idAcadLayer.color = CType(14, AcColor)

        idAcadLayer = ThisDrawing.Layers.Add("0_區域分界")
        idAcadLayer.color = AcColor.acRed
        ' This works only once DIVIDE2 is present in the drawing, which is why the check-and-load
        ' step must come before it.
        idAcadLayer.Linetype = "DIVIDE2"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = idAcadLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_區域分界.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawA153()
        On Error Resume Next
        idDrawAShow()
        Dim idAcadLayer As AcadLayer
        idAcadLayer = ThisDrawing.Layers.Item("0_原區域座標")
        idAcadLayer.color = CType(14, AcColor)

        idAcadLayer = ThisDrawing.Layers.Add("0_區域座標")
        idAcadLayer.color = AcColor.acRed
        idAcadLayer.Linetype = "CONTINUOUS"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = idAcadLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_區域座標.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawA154()
        On Error Resume Next
        idDrawAShow()
        Dim idAcadLayer As AcadLayer
        idAcadLayer = ThisDrawing.Layers.Item("0_原區域編號")
        idAcadLayer.color = CType(14, AcColor)

        idAcadLayer = ThisDrawing.Layers.Add("0_區域編號")
        idAcadLayer.color = AcColor.acRed
        idAcadLayer.Linetype = "CONTINUOUS"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = idAcadLayer

        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_區域編號.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Uses the same library drawing as idDrawA154, but with a layer pair prefixed A_ instead of
    ''' 0_.
    ''' </summary>
    Public Sub idDrawA155()
        On Error Resume Next
        idDrawAShow()
        Dim idAcadLayer As AcadLayer
        idAcadLayer = ThisDrawing.Layers.Item("A_原區域編號")
        idAcadLayer.color = CType(14, AcColor)

        idAcadLayer = ThisDrawing.Layers.Add("A_區域編號")
        idAcadLayer.color = AcColor.acRed
        idAcadLayer.Linetype = "CONTINUOUS"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = idAcadLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_區域編號.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawA156()
        On Error Resume Next
        idDrawAShow()
        Dim idI As Integer, idLineType As String = ""
        Dim idAcadLayer As AcadLayer
        ' Same scan-then-load pattern as idDrawA152, here for CENTER; the full scan and silent
        ' failure apply as well.
        For idI = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idI).Name = "CENTER" Then
                idLineType = ThisDrawing.Linetypes.Item(idI).Name
            End If
        Next
        If idLineType = "" Then
            ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        idAcadLayer = ThisDrawing.Layers.Item("A_原中心線")
        idAcadLayer.color = CType(14, AcColor)

        idAcadLayer = ThisDrawing.Layers.Add("A_中心線")
        idAcadLayer.color = AcColor.acRed
        ' As with DIVIDE2, this assignment depends on the load above having succeeded or the
        ' linetype already existing.
        idAcadLayer.Linetype = "CENTER"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = idAcadLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\中心線.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawA157()
        On Error Resume Next
        idDrawAShow()
        Dim idAcadLayer As AcadLayer
        idAcadLayer = ThisDrawing.Layers.Item("A_原標註尺寸")
        idAcadLayer.color = CType(14, AcColor)

        idAcadLayer = ThisDrawing.Layers.Add("A_標註尺寸")
        idAcadLayer.color = AcColor.acRed
        idAcadLayer.Linetype = "CONTINUOUS"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = idAcadLayer

        ' -TOOLBAR with a toolbar name and _s shows that toolbar. It is sent outside the idDrawADC
        ' check, so the toolbar appears whether or not DesignCenter is opened.
        ThisDrawing.SendCommand("_-toolbar 標註 _s" & vbCr)

        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\標註尺寸.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawA158()
        On Error Resume Next
        idDrawAShow()
        Dim idAcadLayer As AcadLayer
        idAcadLayer = ThisDrawing.Layers.Item("A_原文字說明")
        idAcadLayer.color = CType(14, AcColor)

        idAcadLayer = ThisDrawing.Layers.Add("A_文字說明")
        idAcadLayer.color = AcColor.acRed
        idAcadLayer.Linetype = "CONTINUOUS"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = idAcadLayer

        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\文字說明.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Repeats the DIVIDE2 check-and-load of idDrawA152 for a different layer pair, so either Sub
    ''' may run first without a duplicate-load error.
    ''' </summary>
    Public Sub idDrawA159()
        On Error Resume Next
        idDrawAShow()
        Dim idI As Integer, idLineType As String = ""
        Dim idAcadLayer As AcadLayer

        For idI = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idI).Name = "DIVIDE2" Then
                idLineType = ThisDrawing.Linetypes.Item(idI).Name
            End If
        Next
        If idLineType = "" Then
            ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        idAcadLayer = ThisDrawing.Layers.Item("A_原詳大樣框")
        idAcadLayer.color = CType(14, AcColor)

        idAcadLayer = ThisDrawing.Layers.Add("A_詳大樣框")
        idAcadLayer.color = AcColor.acRed
        idAcadLayer.Linetype = "DIVIDE2"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = idAcadLayer

        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\詳大樣框.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' idDrawA160 and idDrawA178 prepare the same layer pair; only their follow-up actions differ.
    ''' </summary>
    Public Sub idDrawA160()
        On Error Resume Next
        idDrawAShow()
        Dim idAcadLayer As AcadLayer
        idAcadLayer = ThisDrawing.Layers.Item("A_原圖例說明")
        idAcadLayer.color = CType(14, AcColor)

        idAcadLayer = ThisDrawing.Layers.Add("A_圖例說明")
        idAcadLayer.color = AcColor.acRed
        idAcadLayer.Linetype = "CONTINUOUS"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = idAcadLayer

        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\A_圖例說明.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Prepares the same layer as idDrawA160 but never navigates DesignCenter. Instead it closes
    ''' DesignCenter unconditionally, whatever idDrawADC holds.
    ''' </summary>
    Public Sub idDrawA178()
        On Error Resume Next
        idDrawAShow()
        Dim idAcadLayer As AcadLayer
        idAcadLayer = ThisDrawing.Layers.Item("A_原圖例說明")
        idAcadLayer.color = CType(14, AcColor)

        idAcadLayer = ThisDrawing.Layers.Add("A_圖例說明")
        idAcadLayer.color = AcColor.acRed
        idAcadLayer.Linetype = "CONTINUOUS"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = idAcadLayer

        ' _adcclose is sent even if DesignCenter is not open; any resulting failure is passed over
        ' like every other step here.
        ThisDrawing.SendCommand("_adcclose" & vbCr)

        ' ZoomExtents fits all objects to the view. The relative 0.95 scale then zooms out
        ' slightly: extents that filled a 100-unit-wide view end up about 95 units wide inside a
        ' view of roughly 105.3 units, leaving a margin.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        ' Regenerating only the active viewport refreshes the display after the layer changes and
        ' zooms without regenerating the other viewports.
        ThisDrawing.Regen(AcRegenType.acActiveViewport)

        ' idBlocksManage runs last, after the layer is current and the view is framed.
        Call idBlocksManage()
    End Sub
End Module
