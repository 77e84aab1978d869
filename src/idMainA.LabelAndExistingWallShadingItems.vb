' Macros that prepare the active AutoCAD drawing through the COM interop layer for two drafting
' steps. The first step switches to a legend layer, reveals the layers matching "Z_結構*", frames
' the view and then hands off to idMainCount.idAreaTable. The second step is a family of routines
' that recolor the seven "0_原…" existing-wall layers red. All but one of them also make an
' "S_原有牆柱塗示…" layer current and can open DesignCenter on a hatch-pattern file. Every routine calls
' idDrawAShow first and ignores runtime errors, so a missing layer never stops the sequence.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainA

    ''' <summary>
    ''' Recolors the old legend layer to color index 14, makes "A_圖例說明" current in red, turns on the
    ''' structure layers, zooms, regenerates and finally builds the area table.
    ''' </summary>
    Public Sub idDrawA179()
        ' From here on any failing call is skipped and execution continues with the next line, so
        ' each step below runs even when an earlier one fails.
        On Error Resume Next
        Call idDrawAShow()
        ' If "A_原圖例說明" does not exist, Item raises an error and idLayer stays Nothing. The color
        ' assignment then also fails silently, and the Add below still runs.
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Item("A_原圖例說明")
        idLayer.color = 14
        ' The layer's color, linetype, visibility and freeze state are assigned after Add, so
        ' every run resets them.
        idLayer = ThisDrawing.Layers.Add("A_圖例說明")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        ' Thawing comes before activation because AutoCAD refuses to make a frozen layer current.
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        For Each acLayer As AcadLayer In ThisDrawing.Layers
            ' Like with a trailing * matches every layer whose name starts with "Z_結構". Matching
            ' layers are only switched on, and no layer is ever turned off here.
            If acLayer.Name Like "Z_結構*" Then acLayer.LayerOn = True
        Next
        ' The trailing vbCr acts as the Enter key that submits the command typed into the command
        ' line.
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        ' The factor of 0.95 relative to the extents view leaves a margin. For example, extents
        ' 100 units wide end up with about 100 / 0.95 ≈ 105.3 units visible.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(AcRegenType.acActiveViewport)
        ' Runs only after the layer and view changes above, so it sees the drawing in that state.
        Call idMainCount.idAreaTable()
    End Sub

    ''' <summary>
    ''' Only recolors the seven existing-wall layers red. Unlike the routines below, it leaves the
    ''' current layer unchanged and does not touch DesignCenter.
    ''' </summary>
    Public Sub idDrawA0161()
        On Error Resume Next
        Call idDrawAShow()
        ' When a later Item lookup fails, idLayer keeps the previous layer, and the skipped error
        ' just repeats the red assignment on that layer.
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Item("0_原結構牆柱") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原輕隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原磚隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原RC隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原玻璃隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原木板隔間牆") : idLayer.color = AcColor.acRed
    End Sub

    ''' <summary>
    ''' Recolors the existing-wall layers, then makes "S_原有牆柱塗示黑色" the current red continuous layer.
    ''' It optionally opens DesignCenter at the pattern file.
    ''' </summary>
    Public Sub idDrawA0162()
        On Error Resume Next
        Call idDrawAShow()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Item("0_原結構牆柱") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原輕隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原磚隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原RC隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原玻璃隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原木板隔間牆") : idLayer.color = AcColor.acRed
        ' New hatches drawn after this routine land on this layer, because it becomes the active
        ' layer below.
        idLayer = ThisDrawing.Layers.Add("S_原有牆柱塗示黑色")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ' The layer is switched on and thawed just above, which lets this assignment succeed.
        ThisDrawing.ActiveLayer = idLayer
        ' Controlled by idDrawADC. The single command string opens DesignCenter, starts its
        ' navigate command and supplies the path, each part ended with vbCr.
        If idDrawADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as idDrawA0162, but the current layer is "S_原有牆柱塗示暗灰".
    ''' </summary>
    Public Sub idDrawA0163()
        On Error Resume Next
        Call idDrawAShow()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Item("0_原結構牆柱") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原輕隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原磚隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原RC隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原玻璃隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原木板隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Add("S_原有牆柱塗示暗灰")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as idDrawA0162, but the current layer is "S_原有牆柱塗示深灰".
    ''' </summary>
    Public Sub idDrawA0164()
        On Error Resume Next
        Call idDrawAShow()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Item("0_原結構牆柱") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原輕隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原磚隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原RC隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原玻璃隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原木板隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Add("S_原有牆柱塗示深灰")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as idDrawA0162, but the current layer is "S_原有牆柱塗示中灰".
    ''' </summary>
    Public Sub idDrawA0165()
        On Error Resume Next
        Call idDrawAShow()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Item("0_原結構牆柱") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原輕隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原磚隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原RC隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原玻璃隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原木板隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Add("S_原有牆柱塗示中灰")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as idDrawA0162, but the current layer is "S_原有牆柱塗示淺灰".
    ''' </summary>
    Public Sub idDrawA0166()
        On Error Resume Next
        Call idDrawAShow()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Item("0_原結構牆柱") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原輕隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原磚隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原RC隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原玻璃隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原木板隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Add("S_原有牆柱塗示淺灰")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as idDrawA0162, but the current layer is "S_原有牆柱塗示淡灰".
    ''' </summary>
    Public Sub idDrawA0167()
        On Error Resume Next
        Call idDrawAShow()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Item("0_原結構牆柱") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原輕隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原磚隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原RC隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原玻璃隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原木板隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Add("S_原有牆柱塗示淡灰")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as idDrawA0162, but the current layer is "S_原有牆柱塗示白色". Like its siblings, it
    ''' still colors that layer red.
    ''' </summary>
    Public Sub idDrawA0168()
        On Error Resume Next
        Call idDrawAShow()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Item("0_原結構牆柱") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原輕隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原磚隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原RC隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原玻璃隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原木板隔間牆") : idLayer.color = AcColor.acRed
        idLayer = ThisDrawing.Layers.Add("S_原有牆柱塗示白色")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub
End Module
