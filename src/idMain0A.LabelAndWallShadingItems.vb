' Each public sub gets the drawing ready for one drafting step: it calls idDraw0AShow, then either
' creates or reuses a red layer with a given linetype and makes it current, or recolors the
' existing original-wall layers red, or both. When idDraw0ADC is True, several subs then send a
' command string that opens DesignCenter at a fixed block library drawing or hatch pattern file.
' idDraw0A178 and idDraw0A179 instead close DesignCenter, reset the view and hand off to
' idMainCount.idBlocksManage or idDrawTools.idTableRegionArea. Every sub runs under On Error
' Resume Next, so a failing step is skipped and the remaining steps still run.
Imports Autodesk.AutoCAD.ApplicationServices.Application

Partial Module idMain0A

  ''' <summary>
  ''' Makes sure the DIVIDE2 linetype exists before a layer is set to use it, then makes A_原詳大樣框 the
  ''' current layer for placing detail frames.
  ''' </summary>
  Public Sub idDraw0A159()
    'function: 詳大樣框
    On Error Resume Next


    idDraw0AShow()


    Dim idCounter1 As Integer
    Dim idSType As String
    idSType = ""
    ' Scans the linetype table by index, and idSType stays empty unless a linetype named exactly
    ' DIVIDE2 is found.
    For idCounter1 = 0 To ThisDrawing.Linetypes.Count - 1
      If ThisDrawing.Linetypes.Item(idCounter1).Name = "DIVIDE2" Then
        idSType = ThisDrawing.Linetypes.Item(idCounter1).Name
      End If
    Next
    ' Loading only when the name is absent avoids the error that Load raises for a linetype
    ' already in the drawing; if the load itself fails, the linetype assignment below also fails
    ' and is skipped, and the layer keeps its previous linetype.
    If idSType = "" Then
      ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
    End If

    Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ' Layers.Add returns the existing layer when the name is already taken, so calling this sub
    ' again reuses the layer and reapplies its color, linetype and visibility.
    idLayer = ThisDrawing.Layers.Add("A_原詳大樣框")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer.Linetype = "DIVIDE2"
    ' The layer is turned on and thawed before it becomes current, because AutoCAD will not make a
    ' frozen layer current.
    idLayer.LayerOn = True
    idLayer.Freeze = False
    ThisDrawing.ActiveLayer = idLayer

    '執行檔palette
    If idDraw0ADC = True Then
      Dim idstrFile As String
      ' Each part ends with vbCr, which acts as Enter: the first part opens DesignCenter, the
      ' second starts navigation, and the third answers the navigation prompt with the library
      ' path.
      idstrFile = "_adcenter" & vbCr
      idstrFile = idstrFile & "_adcnavigate" & vbCr
      idstrFile = idstrFile & "C:\室內設計中心\平面圖庫\詳大樣框.dwg\圖塊" & vbCr
      ThisDrawing.SendCommand(idstrFile)
    End If
  End Sub
  ''' <summary>
  ''' Same layer pattern as idDraw0A159, but with the CONTINUOUS linetype, so no linetype load is
  ''' needed before the layer is assigned.
  ''' </summary>
  Public Sub idDraw0A160()
    'function: 圖例說明
    On Error Resume Next


    idDraw0AShow()


    Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
    idLayer = ThisDrawing.Layers.Add("A_原圖例說明")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer.Linetype = "CONTINUOUS"
    idLayer.LayerOn = True
    idLayer.Freeze = False
    ThisDrawing.ActiveLayer = idLayer

    '執行檔palette
    If idDraw0ADC = True Then
      ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\A_圖例說明.dwg\圖塊" & vbCr)
    End If
  End Sub
  ''' <summary>
  ''' Uses the same legend layer as idDraw0A160 but ends the palette step: it always closes
  ''' DesignCenter, whatever idDraw0ADC holds, then refits the view before calling
  ''' idMainCount.idBlocksManage.
  ''' </summary>
  Public Sub idDraw0A178()
    'function: 圖例說明
    On Error Resume Next


    idDraw0AShow()


    Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
    idLayer = ThisDrawing.Layers.Add("A_原圖例說明")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer.Linetype = "CONTINUOUS"
    idLayer.LayerOn = True
    idLayer.Freeze = False
    ThisDrawing.ActiveLayer = idLayer

    '執行檔palette
    ThisDrawing.SendCommand("_adcclose" & vbCr)

    ' ZoomExtents fits all drawn objects, then the relative 0.95 scale zooms out slightly to leave
    ' a margin; for example, extents 100 units wide end up in a view about 105.3 units wide (100 /
    ' 0.95).
    AcadApplication.ZoomExtents()
    AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)
    ' Only the active viewport is regenerated, so other viewports keep their current display.
    ThisDrawing.Regen(Autodesk.AutoCAD.Interop.Common.AcRegenType.acActiveViewport)

    idMainCount.idBlocksManage()
  End Sub
  ''' <summary>
  ''' Follows the same close-and-refit steps as idDraw0A178, but first turns on the structural Z_
  ''' layers so they are visible before idDrawTools.idTableRegionArea runs.
  ''' </summary>
  Public Sub idDraw0A179()
    On Error Resume Next


    idDraw0AShow()


    Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
    idLayer = ThisDrawing.Layers.Add("A_原圖例說明")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer.Linetype = "CONTINUOUS"
    idLayer.LayerOn = True
    idLayer.Freeze = False
    ThisDrawing.ActiveLayer = idLayer

    '執行檔palette
    For Each idLayer In ThisDrawing.Layers
      ' Like matches any layer whose name starts with Z_結構; matching layers are only turned on,
      ' and a frozen one stays frozen.
      If idLayer.Name Like "Z_結構*" Then
        idLayer.LayerOn = True
      End If
    Next
    ThisDrawing.SendCommand("_adcclose" & vbCr)

    AcadApplication.ZoomExtents()
    AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)
    ThisDrawing.Regen(Autodesk.AutoCAD.Interop.Common.AcRegenType.acActiveViewport)

    idDrawTools.idTableRegionArea()
  End Sub
  ''' <summary>
  ''' Only recolors the seven existing original-wall layers red and creates no layer; Item raises an
  ''' error for a missing name, and execution then continues with idLayer still holding the previous
  ''' layer, so that layer is simply set to red again.
  ''' </summary>
  Public Sub idDraw0A161()
    On Error Resume Next


    idDraw0AShow()


    Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
    idLayer = ThisDrawing.Layers.Item("0_原結構牆柱")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer = ThisDrawing.Layers.Item("0_原隔間牆")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer = ThisDrawing.Layers.Item("0_原輕隔間牆")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer = ThisDrawing.Layers.Item("0_原磚隔間牆")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer = ThisDrawing.Layers.Item("0_原RC隔間牆")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer = ThisDrawing.Layers.Item("0_原玻璃隔間牆")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer = ThisDrawing.Layers.Item("0_原木板隔間牆")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
  End Sub

  ''' <summary>
  ''' Recolors the original-wall layers as idDraw0A161 does, then makes S_原有牆柱塗示黑色 current and
  ''' optionally opens DesignCenter on the acadiso.pat hatch pattern file, so a fill can be drawn on
  ''' that layer.
  ''' </summary>
  Public Sub idDraw0A162()
    On Error Resume Next


    idDraw0AShow()


    Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
    idLayer = ThisDrawing.Layers.Item("0_原結構牆柱")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer = ThisDrawing.Layers.Item("0_原隔間牆")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer = ThisDrawing.Layers.Item("0_原輕隔間牆")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer = ThisDrawing.Layers.Item("0_原磚隔間牆")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer = ThisDrawing.Layers.Item("0_原RC隔間牆")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer = ThisDrawing.Layers.Item("0_原玻璃隔間牆")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer = ThisDrawing.Layers.Item("0_原木板隔間牆")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed

    ' Add is used here rather than Item, so this fill layer is created when missing, while the
    ' wall layers above must already exist.
    idLayer = ThisDrawing.Layers.Add("S_原有牆柱塗示黑色")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer.Linetype = "CONTINUOUS"
    idLayer.LayerOn = True
    idLayer.Freeze = False
    ThisDrawing.ActiveLayer = idLayer

    '執行檔palette
    If idDraw0ADC = True Then
      Dim idstrFile As String
      idstrFile = "_adcenter" & vbCr
      idstrFile = idstrFile & "_adcnavigate" & vbCr
      idstrFile = idstrFile & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr
      ThisDrawing.SendCommand(idstrFile)
    End If
  End Sub

  ''' <summary>
  ''' Same sequence as idDraw0A162, with S_原有牆柱塗示暗灰 as the current fill layer.
  ''' </summary>
  Public Sub idDraw0A163()
    On Error Resume Next


    idDraw0AShow()


    Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
    idLayer = ThisDrawing.Layers.Item("0_原結構牆柱")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer = ThisDrawing.Layers.Item("0_原隔間牆")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer = ThisDrawing.Layers.Item("0_原輕隔間牆")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer = ThisDrawing.Layers.Item("0_原磚隔間牆")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer = ThisDrawing.Layers.Item("0_原RC隔間牆")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer = ThisDrawing.Layers.Item("0_原玻璃隔間牆")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer = ThisDrawing.Layers.Item("0_原木板隔間牆")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed

    idLayer = ThisDrawing.Layers.Add("S_原有牆柱塗示暗灰")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer.Linetype = "CONTINUOUS"
    idLayer.LayerOn = True
    idLayer.Freeze = False
    ThisDrawing.ActiveLayer = idLayer

    '執行檔palette
    If idDraw0ADC = True Then
      Dim idstrFile As String
      idstrFile = "_adcenter" & vbCr
      idstrFile = idstrFile & "_adcnavigate" & vbCr
      idstrFile = idstrFile & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr
      ThisDrawing.SendCommand(idstrFile)
    End If
  End Sub

  ''' <summary>
  ''' Same sequence as idDraw0A162, with S_原有牆柱塗示深灰 as the current fill layer.
  ''' </summary>
  Public Sub idDraw0A164()
    On Error Resume Next


    idDraw0AShow()


    Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
    idLayer = ThisDrawing.Layers.Item("0_原結構牆柱")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer = ThisDrawing.Layers.Item("0_原隔間牆")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer = ThisDrawing.Layers.Item("0_原輕隔間牆")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer = ThisDrawing.Layers.Item("0_原磚隔間牆")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer = ThisDrawing.Layers.Item("0_原RC隔間牆")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer = ThisDrawing.Layers.Item("0_原玻璃隔間牆")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer = ThisDrawing.Layers.Item("0_原木板隔間牆")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed

    idLayer = ThisDrawing.Layers.Add("S_原有牆柱塗示深灰")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer.Linetype = "CONTINUOUS"
    idLayer.LayerOn = True
    idLayer.Freeze = False
    ThisDrawing.ActiveLayer = idLayer

    '執行檔palette
    If idDraw0ADC = True Then
      Dim idstrFile As String
      idstrFile = "_adcenter" & vbCr
      idstrFile = idstrFile & "_adcnavigate" & vbCr
      idstrFile = idstrFile & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr
      ThisDrawing.SendCommand(idstrFile)
    End If
  End Sub

  ''' <summary>
  ''' Same sequence as idDraw0A162, with S_原有牆柱塗示中灰 as the current fill layer.
  ''' </summary>
  Public Sub idDraw0A165()
    On Error Resume Next


    idDraw0AShow()


    Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
    idLayer = ThisDrawing.Layers.Item("0_原結構牆柱")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer = ThisDrawing.Layers.Item("0_原隔間牆")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer = ThisDrawing.Layers.Item("0_原輕隔間牆")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer = ThisDrawing.Layers.Item("0_原磚隔間牆")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer = ThisDrawing.Layers.Item("0_原RC隔間牆")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer = ThisDrawing.Layers.Item("0_原玻璃隔間牆")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer = ThisDrawing.Layers.Item("0_原木板隔間牆")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed

    idLayer = ThisDrawing.Layers.Add("S_原有牆柱塗示中灰")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer.Linetype = "CONTINUOUS"
    idLayer.LayerOn = True
    idLayer.Freeze = False
    ThisDrawing.ActiveLayer = idLayer

    '執行檔palette
    If idDraw0ADC = True Then
      Dim idstrFile As String
      idstrFile = "_adcenter" & vbCr
      idstrFile = idstrFile & "_adcnavigate" & vbCr
      idstrFile = idstrFile & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr
      ThisDrawing.SendCommand(idstrFile)
    End If
  End Sub

  ''' <summary>
  ''' Same sequence as idDraw0A162, with S_原有牆柱塗示淺灰 as the current fill layer.
  ''' </summary>
  Public Sub idDraw0A166()
    On Error Resume Next


    idDraw0AShow()


    Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
    idLayer = ThisDrawing.Layers.Item("0_原結構牆柱")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer = ThisDrawing.Layers.Item("0_原隔間牆")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer = ThisDrawing.Layers.Item("0_原輕隔間牆")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer = ThisDrawing.Layers.Item("0_原磚隔間牆")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer = ThisDrawing.Layers.Item("0_原RC隔間牆")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer = ThisDrawing.Layers.Item("0_原玻璃隔間牆")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer = ThisDrawing.Layers.Item("0_原木板隔間牆")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed

    idLayer = ThisDrawing.Layers.Add("S_原有牆柱塗示淺灰")
    idLayer.color = 1 'AutoCAD.Interop.Common.AcColor.acRed
    idLayer.Linetype = "CONTINUOUS"
    idLayer.LayerOn = True
    idLayer.Freeze = False
    ThisDrawing.ActiveLayer = idLayer

    '執行檔palette
    If idDraw0ADC = True Then
      Dim idstrFile As String
      idstrFile = "_adcenter" & vbCr
      idstrFile = idstrFile & "_adcnavigate" & vbCr
      idstrFile = idstrFile & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr
      ThisDrawing.SendCommand(idstrFile)
    End If
  End Sub

End Module
