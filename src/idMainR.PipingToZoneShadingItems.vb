' Each public routine prepares one red drafting layer in the active drawing, makes it the current
' layer, and can optionally open DesignCenter on a matching library location. Every routine first
' calls idDrawRShow. Where a custom linetype is needed, it loads that linetype from the shared
' acadiso.lin file if the drawing lacks it. It then creates or reuses the layer, sets its
' properties and activates it. The routines share no state beyond the active drawing and the
' idDrawRDC flag, which decides whether DesignCenter opens.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainR
    ''' <summary>
    ''' The pattern here repeats in every routine up to idDrawR63: confirm the linetype exists,
    ''' configure the layer, then make it current. Only the linetype name, layer name and library
    ''' path change.
    ''' </summary>
    Public Sub idDrawR56()
        ' Errors are swallowed and execution continues. If acadiso.lin cannot be read, Load fails
        ' silently and the later Linetype assignment also fails, so the layer keeps its previous
        ' linetype (Continuous for a newly created layer).
        On Error Resume Next
        Dim i As Integer
        Dim LS As String, L As AcadLayer
        Call idDrawRShow()
        ' LS works as a found flag: it stays empty unless the loop below meets a linetype whose
        ' name matches exactly.
        LS = ""
        ' The loop scans every loaded linetype rather than calling Item by name, because Item
        ' raises an error when the name is absent.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "景觀給水管線" Then LS = ThisDrawing.Linetypes.Item(i).Name
        Next i
        ' Load is attempted only when the scan found nothing, because loading a linetype already
        ' in the drawing raises an error.
        If LS = "" Then ThisDrawing.Linetypes.Load("景觀給水管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        ' When the layer already exists, Layers.Add returns it, so running the routine again
        ' re-applies these properties to that layer instead of creating a duplicate.
        L = ThisDrawing.Layers.Add("R_景觀給水管線")
        L.color = AcColor.acRed
        L.Linetype = "景觀給水管線"
        L.LayerOn = True
        ' Thawing must happen before the ActiveLayer assignment, because AutoCAD refuses to make a
        ' frozen layer current.
        L.Freeze = False
        ThisDrawing.ActiveLayer = L
        ' Each vbCr acts as Enter on the command line: the first ends _adcenter, the second ends
        ' _adcnavigate, and the third submits the path. The leading underscores select the global
        ' command names, so localized AutoCAD builds accept them.
        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_景觀給水管線.dwg\圖塊" & vbCr)

    End Sub
    ''' <summary>
    ''' Same steps as idDrawR56, with a different linetype, layer and library drawing.
    ''' </summary>
    Public Sub idDrawR57()
        On Error Resume Next
        Dim i As Integer
        Dim LS As String, L As AcadLayer
        Call idDrawRShow()
        LS = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "景觀空調管線" Then LS = ThisDrawing.Linetypes.Item(i).Name
        Next i
        If LS = "" Then ThisDrawing.Linetypes.Load("景觀空調管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        L = ThisDrawing.Layers.Add("R_景觀空調管線")
        L.color = AcColor.acRed
        L.Linetype = "景觀空調管線"
        L.LayerOn = True
        L.Freeze = False
        ThisDrawing.ActiveLayer = L
        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_景觀空調管線.dwg\圖塊" & vbCr)

    End Sub
    ''' <summary>
    ''' Same steps as idDrawR56. The linetype name and the layer name differ only by the R_ prefix.
    ''' </summary>
    Public Sub idDrawR58()
        On Error Resume Next
        Dim i As Integer
        Dim LS As String, L As AcadLayer
        Call idDrawRShow()
        LS = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "景觀消防管線" Then LS = ThisDrawing.Linetypes.Item(i).Name
        Next i
        If LS = "" Then ThisDrawing.Linetypes.Load("景觀消防管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        L = ThisDrawing.Layers.Add("R_景觀消防管線")
        L.color = AcColor.acRed
        L.Linetype = "景觀消防管線"
        L.LayerOn = True
        L.Freeze = False
        ThisDrawing.ActiveLayer = L
        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_景觀消防管線.dwg\圖塊" & vbCr)

    End Sub
    ''' <summary>
    ''' Same steps as idDrawR56, with its own linetype, layer and library drawing.
    ''' </summary>
    Public Sub idDrawR59()
        On Error Resume Next
        Dim i As Integer
        Dim LS As String, L As AcadLayer
        Call idDrawRShow()
        LS = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "景觀資訊管線" Then LS = ThisDrawing.Linetypes.Item(i).Name
        Next i
        If LS = "" Then ThisDrawing.Linetypes.Load("景觀資訊管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        L = ThisDrawing.Layers.Add("R_景觀資訊管線")
        L.color = AcColor.acRed
        L.Linetype = "景觀資訊管線"
        L.LayerOn = True
        L.Freeze = False
        ThisDrawing.ActiveLayer = L
        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_景觀資訊管線.dwg\圖塊" & vbCr)

    End Sub
    Public Sub idDrawR60()
        On Error Resume Next
        Dim i As Integer
        Dim LS As String, L As AcadLayer
        Call idDrawRShow()
        LS = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "景觀保全管線" Then LS = ThisDrawing.Linetypes.Item(i).Name
        Next i
        If LS = "" Then ThisDrawing.Linetypes.Load("景觀保全管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        L = ThisDrawing.Layers.Add("R_景觀保全管線")
        L.color = AcColor.acRed
        L.Linetype = "景觀保全管線"
        L.LayerOn = True
        L.Freeze = False
        ThisDrawing.ActiveLayer = L
        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_景觀保全管線.dwg\圖塊" & vbCr)

    End Sub
    ''' <summary>
    ''' Same steps as idDrawR56. The linetype must exist in acadiso.lin under exactly this name, or
    ''' the layer stays Continuous.
    ''' </summary>
    Public Sub idDrawR61()
        On Error Resume Next
        Dim i As Integer
        Dim LS As String, L As AcadLayer
        Call idDrawRShow()
        LS = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "景觀視聽管線" Then LS = ThisDrawing.Linetypes.Item(i).Name
        Next i
        If LS = "" Then ThisDrawing.Linetypes.Load("景觀視聽管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        L = ThisDrawing.Layers.Add("R_景觀視聽管線")
        L.color = AcColor.acRed
        L.Linetype = "景觀視聽管線"
        L.LayerOn = True
        L.Freeze = False
        ThisDrawing.ActiveLayer = L
        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_景觀視聽管線.dwg\圖塊" & vbCr)

    End Sub
    Public Sub idDrawR62()
        On Error Resume Next
        Dim i As Integer
        Dim LS As String, L As AcadLayer
        Call idDrawRShow()
        LS = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "景觀指標管線" Then LS = ThisDrawing.Linetypes.Item(i).Name
        Next i
        If LS = "" Then ThisDrawing.Linetypes.Load("景觀指標管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        L = ThisDrawing.Layers.Add("R_景觀指標管線")
        L.color = AcColor.acRed
        L.Linetype = "景觀指標管線"
        L.LayerOn = True
        L.Freeze = False
        ThisDrawing.ActiveLayer = L
        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_景觀指標管線.dwg\圖塊" & vbCr)

    End Sub
    ''' <summary>
    ''' Same steps as idDrawR56, and the last routine in the file that loads a custom linetype named
    ''' after its layer.
    ''' </summary>
    Public Sub idDrawR63()
        On Error Resume Next
        Dim i As Integer
        Dim LS As String, L As AcadLayer
        Call idDrawRShow()
        LS = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "景觀招牌管線" Then LS = ThisDrawing.Linetypes.Item(i).Name
        Next i
        If LS = "" Then ThisDrawing.Linetypes.Load("景觀招牌管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        L = ThisDrawing.Layers.Add("R_景觀招牌管線")
        L.color = AcColor.acRed
        L.Linetype = "景觀招牌管線"
        L.LayerOn = True
        L.Freeze = False
        ThisDrawing.ActiveLayer = L
        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_景觀招牌管線.dwg\圖塊" & vbCr)

    End Sub
    ''' <summary>
    ''' No linetype scan is needed, because CONTINUOUS exists in every drawing. The other steps
    ''' match the piping routines.
    ''' </summary>
    Public Sub idDrawR64()
        On Error Resume Next
        Dim L As AcadLayer
        Call idDrawRShow()
        L = ThisDrawing.Layers.Add("R_景觀地坪高差標示")
        L.color = AcColor.acRed
        L.Linetype = "CONTINUOUS"
        L.LayerOn = True
        L.Freeze = False
        ThisDrawing.ActiveLayer = L
        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_景觀地坪高差標示.dwg\圖塊" & vbCr)

    End Sub
    ''' <summary>
    ''' Same reduced pattern as idDrawR64: a CONTINUOUS layer with no linetype loading.
    ''' </summary>
    Public Sub idDrawR65()
        On Error Resume Next
        Dim L As AcadLayer
        Call idDrawRShow()
        L = ThisDrawing.Layers.Add("R_景觀設施索引")
        L.color = AcColor.acRed
        L.Linetype = "CONTINUOUS"
        L.LayerOn = True
        L.Freeze = False
        ThisDrawing.ActiveLayer = L
        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_景觀設施索引.dwg\圖塊" & vbCr)

    End Sub
    ''' <summary>
    ''' Unlike the piping routines, the linetype DIVIDE2 has a different name from the layer. The
    ''' scan and Load must therefore look for DIVIDE2, not for the layer name.
    ''' </summary>
    Public Sub idDrawR66()
        On Error Resume Next
        Dim i As Integer
        Dim LS As String, L As AcadLayer
        Call idDrawRShow()
        LS = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "DIVIDE2" Then LS = ThisDrawing.Linetypes.Item(i).Name
        Next i
        If LS = "" Then ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        L = ThisDrawing.Layers.Add("R_景觀區域分界")
        L.color = AcColor.acRed
        L.Linetype = "DIVIDE2"
        L.LayerOn = True
        L.Freeze = False
        ThisDrawing.ActiveLayer = L
        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_景觀區域分界.dwg\圖塊" & vbCr)

    End Sub
    ''' <summary>
    ''' Reduced CONTINUOUS pattern, the same as idDrawR64.
    ''' </summary>
    Public Sub idDrawR67()
        On Error Resume Next
        Dim L As AcadLayer
        Call idDrawRShow()
        L = ThisDrawing.Layers.Add("R_景觀區域座標")
        L.color = AcColor.acRed
        L.Linetype = "CONTINUOUS"
        L.LayerOn = True
        L.Freeze = False
        ThisDrawing.ActiveLayer = L
        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_景觀區域座標.dwg\圖塊" & vbCr)

    End Sub
    ''' <summary>
    ''' Reduced CONTINUOUS pattern, the same as idDrawR64, pointing DesignCenter at its own library
    ''' drawing.
    ''' </summary>
    Public Sub idDrawR68()
        On Error Resume Next
        Dim L As AcadLayer
        Call idDrawRShow()
        L = ThisDrawing.Layers.Add("R_景觀區域編號")
        L.color = AcColor.acRed
        L.Linetype = "CONTINUOUS"
        L.LayerOn = True
        L.Freeze = False
        ThisDrawing.ActiveLayer = L
        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_景觀區域編號.dwg\圖塊" & vbCr)

    End Sub
    ''' <summary>
    ''' From here to the end, DesignCenter is pointed at the acadiso.pat pattern file, not at a
    ''' library drawing. The four shading routines differ only in the layer they create.
    ''' </summary>
    Public Sub idDrawR69()
        On Error Resume Next
        Dim L As AcadLayer
        Call idDrawRShow()
        L = ThisDrawing.Layers.Add("R_景觀區域塗示黑色")
        L.color = AcColor.acRed
        L.Linetype = "CONTINUOUS"
        L.LayerOn = True
        L.Freeze = False
        ThisDrawing.ActiveLayer = L
        ' The target is a pattern file, so the command string ends after the file path, with no
        ' inner node appended.
        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)

    End Sub
    ''' <summary>
    ''' Same as idDrawR69. Only the layer name changes, and DesignCenter opens the same acadiso.pat.
    ''' </summary>
    Public Sub idDrawR70()
        On Error Resume Next
        Dim L As AcadLayer
        Call idDrawRShow()
        L = ThisDrawing.Layers.Add("R_景觀區域塗示暗灰")
        L.color = AcColor.acRed
        L.Linetype = "CONTINUOUS"
        L.LayerOn = True
        L.Freeze = False
        ThisDrawing.ActiveLayer = L
        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)

    End Sub
    ''' <summary>
    ''' Same as idDrawR69. The layer is still red: the colour is fixed by the code and does not
    ''' follow the shade in the layer name.
    ''' </summary>
    Public Sub idDrawR71()
        On Error Resume Next
        Dim L As AcadLayer
        Call idDrawRShow()
        L = ThisDrawing.Layers.Add("R_景觀區域塗示深灰")
        L.color = AcColor.acRed
        L.Linetype = "CONTINUOUS"
        L.LayerOn = True
        L.Freeze = False
        ThisDrawing.ActiveLayer = L
        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)

    End Sub
    ''' <summary>
    ''' Same as idDrawR69. It is the last of the four shading routines that share the acadiso.pat
    ''' target.
    ''' </summary>
    Public Sub idDrawR72()
        On Error Resume Next
        Dim L As AcadLayer
        Call idDrawRShow()
        L = ThisDrawing.Layers.Add("R_景觀區域塗示中灰")
        L.color = AcColor.acRed
        L.Linetype = "CONTINUOUS"
        L.LayerOn = True
        L.Freeze = False
        ThisDrawing.ActiveLayer = L
        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)

    End Sub
End Module
