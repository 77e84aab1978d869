' Each routine prepares the drawing for placing one kind of bathroom, kitchen or lighting item. It
' runs idDraw0AShow and then one group routine: idDrawGroupE for bathroom items, idDrawGroupF for
' kitchen items and idDrawGroupGA for lamps. It then creates or reuses a named layer, sets it to
' red with a fixed linetype, makes sure it is on and thawed, and makes it the active layer. When
' idDraw0ADC is True, it also opens DesignCenter on the Blocks node of the matching library
' drawing. The routines share ThisDrawing and the idDraw0ADC flag and keep no state between calls,
' so each one can be called on its own.
Imports System.Drawing.Color
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Microsoft.VisualBasic.FileIO.FileSystem

Partial Module idMain0A

    ''' <summary>
    ''' Mid wall cabinet in the bathroom; drawn with HIDDEN lines, so the HIDDEN linetype must be
    ''' loaded before the layer can use it.
    ''' </summary>
    Sub idDraw0A118() '衛浴中吊櫃
        ' Every failing step is skipped rather than stopping the routine, so a missing .lin file
        ' or a refused property leaves the layer partly set up with no message.
        On Error Resume Next
        idDraw0AShow()
        idDrawGroupE()
        Dim ix As Integer
        Dim strNameT As String = ""
        Dim idLayer0 As AcadLayer
        ' Scans the whole linetype table for an exact, case-sensitive match. For example, a table
        ' holding only ByBlock, ByLayer and Continuous leaves strNameT empty, and that triggers
        ' the load below.
        For ix = 0 To ThisDrawing.Linetypes.Count - 1 '取得線型名稱
            If ThisDrawing.Linetypes.Item(ix).Name = "HIDDEN" Then strNameT = ThisDrawing.Linetypes.Item(ix).Name
        Next
        ' Loads HIDDEN from the fixed library file only when the scan found nothing; loading a
        ' linetype that already exists would raise an error.
        If strNameT = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        ' Layers.Add returns the existing layer if the name is already in use, so running this
        ' again reconfigures that layer instead of creating a duplicate.
        idLayer0 = ThisDrawing.Layers.Add("E_原衛浴中吊櫃")
        idLayer0.color = AcColor.acRed
        ' Must come after the load; if HIDDEN is still absent, this assignment fails silently and
        ' the layer keeps whatever linetype it had.
        idLayer0.Linetype = "HIDDEN"
        idLayer0.LayerOn = True
        ' The layer is turned on and thawed before it is made current, because AutoCAD will not
        ' make a frozen layer current; without this step the active layer would silently stay
        ' unchanged.
        idLayer0.Freeze = False
        ThisDrawing.ActiveLayer = idLayer0
        ' The command string opens DesignCenter, starts adcnavigate and supplies the path to the
        ' library drawing's Blocks node, each part ended by a carriage return as if typed. This
        ' happens only when idDraw0ADC is True.
        If idDraw0ADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_衛浴中吊櫃.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Low wall cabinet in the bathroom; it uses CONTINUOUS, so no linetype check is needed.
    ''' </summary>
    Sub idDraw0A119() '衛浴低吊櫃
        On Error Resume Next
        idDraw0AShow()
        idDrawGroupE()
        Dim idLayer0 As AcadLayer
        idLayer0 = ThisDrawing.Layers.Add("E_原衛浴低吊櫃")
        idLayer0.color = AcColor.acRed
        idLayer0.Linetype = "CONTINUOUS"
        idLayer0.LayerOn = True
        idLayer0.Freeze = False
        ThisDrawing.ActiveLayer = idLayer0
        If idDraw0ADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_衛浴低吊櫃.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Bathroom base cabinet; same setup as the routine above, on its own E_ layer.
    ''' </summary>
    Sub idDraw0A120() '衛浴矮櫃
        On Error Resume Next
        idDraw0AShow()
        idDrawGroupE()
        Dim idLayer0 As AcadLayer
        idLayer0 = ThisDrawing.Layers.Add("E_原衛浴矮櫃")
        idLayer0.color = AcColor.acRed
        idLayer0.Linetype = "CONTINUOUS"
        idLayer0.LayerOn = True
        idLayer0.Freeze = False
        ThisDrawing.ActiveLayer = idLayer0
        If idDraw0ADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_衛浴矮櫃.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Bathroom shelf; like the mid cabinet, it needs HIDDEN, so it repeats the same scan and load
    ''' before the layer is configured.
    ''' </summary>
    Sub idDraw0A121() '衛浴層板
        On Error Resume Next
        idDraw0AShow()
        idDrawGroupE()
        Dim ix As Integer
        Dim strNameT As String = ""
        Dim idLayer0 As AcadLayer
        ' Same exact-name scan as in idDraw0A118; a match leaves strNameT set and skips the load.
        For ix = 0 To ThisDrawing.Linetypes.Count - 1 '取得線型名稱
            If ThisDrawing.Linetypes.Item(ix).Name = "HIDDEN" Then strNameT = ThisDrawing.Linetypes.Item(ix).Name
        Next
        If strNameT = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        idLayer0 = ThisDrawing.Layers.Add("E_原衛浴層板")
        idLayer0.color = AcColor.acRed
        idLayer0.Linetype = "HIDDEN"
        idLayer0.LayerOn = True
        idLayer0.Freeze = False
        ThisDrawing.ActiveLayer = idLayer0
        If idDraw0ADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_衛浴層板.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Bathroom fixtures. Entities go on an A_ layer, while DesignCenter opens the E_ library
    ''' drawing.
    ''' </summary>
    Sub idDraw0A122() '衛浴設備
        On Error Resume Next
        idDraw0AShow()
        idDrawGroupE()
        Dim idLayer0 As AcadLayer
        idLayer0 = ThisDrawing.Layers.Add("A_原衛浴設備")
        idLayer0.color = AcColor.acRed
        idLayer0.Linetype = "CONTINUOUS"
        idLayer0.LayerOn = True
        idLayer0.Freeze = False
        ThisDrawing.ActiveLayer = idLayer0
        If idDraw0ADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_衛浴設備.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Bathroom appliances; A_ layer with the E_ block library, as in the fixtures routine.
    ''' </summary>
    Sub idDraw0A123() '衛浴電器
        On Error Resume Next
        idDraw0AShow()
        idDrawGroupE()
        Dim idLayer0 As AcadLayer
        idLayer0 = ThisDrawing.Layers.Add("A_原衛浴電器")
        idLayer0.color = AcColor.acRed
        idLayer0.Linetype = "CONTINUOUS"
        idLayer0.LayerOn = True
        idLayer0.Freeze = False
        ThisDrawing.ActiveLayer = idLayer0
        If idDraw0ADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_衛浴電器.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Bathroom hardware; A_ layer with the E_ block library.
    ''' </summary>
    Sub idDraw0A124() '衛浴五金
        On Error Resume Next
        idDraw0AShow()
        idDrawGroupE()
        Dim idLayer0 As AcadLayer
        idLayer0 = ThisDrawing.Layers.Add("A_原衛浴五金")
        idLayer0.color = AcColor.acRed
        idLayer0.Linetype = "CONTINUOUS"
        idLayer0.LayerOn = True
        idLayer0.Freeze = False
        ThisDrawing.ActiveLayer = idLayer0
        If idDraw0ADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_衛浴五金.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Kitchen tall cabinet; the first of the kitchen routines, which call idDrawGroupF instead of
    ''' idDrawGroupE.
    ''' </summary>
    Sub idDraw0A125() '廚具高櫃
        On Error Resume Next
        idDraw0AShow()
        ' The group routine runs before the layer is created or activated, so the active layer is
        ' changed only after it returns.
        idDrawGroupF()
        Dim idLayer0 As AcadLayer
        idLayer0 = ThisDrawing.Layers.Add("F_原廚具高櫃")
        idLayer0.color = AcColor.acRed
        idLayer0.Linetype = "CONTINUOUS"
        idLayer0.LayerOn = True
        idLayer0.Freeze = False
        ThisDrawing.ActiveLayer = idLayer0
        If idDraw0ADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\F_廚具高櫃.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Kitchen high wall cabinet; needs HIDDEN, so it checks for and loads the linetype first.
    ''' </summary>
    Sub idDraw0A126() '廚具高吊櫃
        On Error Resume Next
        idDraw0AShow()
        idDrawGroupF()
        Dim ix As Integer
        Dim strNameT As String = ""
        Dim idLayer0 As AcadLayer
        For ix = 0 To ThisDrawing.Linetypes.Count - 1 '取得線型名稱
            If ThisDrawing.Linetypes.Item(ix).Name = "HIDDEN" Then strNameT = ThisDrawing.Linetypes.Item(ix).Name
        Next
        ' The same conditional load as in the bathroom routines, from the same .lin file.
        If strNameT = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        idLayer0 = ThisDrawing.Layers.Add("F_原廚具高吊櫃")
        idLayer0.color = AcColor.acRed
        idLayer0.Linetype = "HIDDEN"
        idLayer0.LayerOn = True
        idLayer0.Freeze = False
        ThisDrawing.ActiveLayer = idLayer0
        If idDraw0ADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\F_廚具高吊櫃.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Kitchen mid wall cabinet; HIDDEN linetype, with the same check and load.
    ''' </summary>
    Sub idDraw0A127() '廚具中吊櫃
        On Error Resume Next
        idDraw0AShow()
        idDrawGroupF()
        Dim ix As Integer
        Dim strNameT As String = ""
        Dim idLayer0 As AcadLayer
        For ix = 0 To ThisDrawing.Linetypes.Count - 1 '取得線型名稱
            If ThisDrawing.Linetypes.Item(ix).Name = "HIDDEN" Then strNameT = ThisDrawing.Linetypes.Item(ix).Name
        Next
        If strNameT = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        idLayer0 = ThisDrawing.Layers.Add("F_原廚具中吊櫃")
        idLayer0.color = AcColor.acRed
        idLayer0.Linetype = "HIDDEN"
        idLayer0.LayerOn = True
        idLayer0.Freeze = False
        ThisDrawing.ActiveLayer = idLayer0
        If idDraw0ADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\F_廚具中吊櫃.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Kitchen low wall cabinet; CONTINUOUS, so there is no linetype check.
    ''' </summary>
    Sub idDraw0A128() '廚具低吊櫃
        On Error Resume Next
        idDraw0AShow()
        idDrawGroupF()
        Dim idLayer0 As AcadLayer
        idLayer0 = ThisDrawing.Layers.Add("F_原廚具低吊櫃")
        idLayer0.color = AcColor.acRed
        idLayer0.Linetype = "CONTINUOUS"
        idLayer0.LayerOn = True
        idLayer0.Freeze = False
        ThisDrawing.ActiveLayer = idLayer0
        If idDraw0ADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\F_廚具低吊櫃.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Kitchen base cabinet; CONTINUOUS linetype on an F_ layer.
    ''' </summary>
    Sub idDraw0A129() '廚具矮櫃
        On Error Resume Next
        idDraw0AShow()
        idDrawGroupF()
        Dim idLayer0 As AcadLayer
        idLayer0 = ThisDrawing.Layers.Add("F_原廚具矮櫃")
        idLayer0.color = AcColor.acRed
        idLayer0.Linetype = "CONTINUOUS"
        idLayer0.LayerOn = True
        idLayer0.Freeze = False
        ThisDrawing.ActiveLayer = idLayer0
        If idDraw0ADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\F_廚具矮櫃.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Kitchen shelf; HIDDEN linetype, loaded first if it is absent.
    ''' </summary>
    Sub idDraw0A130() '廚具層板
        On Error Resume Next
        idDraw0AShow()
        idDrawGroupF()
        Dim ix As Integer
        Dim strNameT As String = ""
        Dim idLayer0 As AcadLayer
        For ix = 0 To ThisDrawing.Linetypes.Count - 1 '取得線型名稱
            If ThisDrawing.Linetypes.Item(ix).Name = "HIDDEN" Then strNameT = ThisDrawing.Linetypes.Item(ix).Name
        Next
        If strNameT = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        idLayer0 = ThisDrawing.Layers.Add("F_原廚具層板")
        idLayer0.color = AcColor.acRed
        idLayer0.Linetype = "HIDDEN"
        idLayer0.LayerOn = True
        idLayer0.Freeze = False
        ThisDrawing.ActiveLayer = idLayer0
        If idDraw0ADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\F_廚具層板.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Kitchen fixtures; the layer takes the A_ prefix while the block library stays under F_.
    ''' </summary>
    Sub idDraw0A131() '廚具設備
        On Error Resume Next
        idDraw0AShow()
        idDrawGroupF()
        Dim idLayer0 As AcadLayer
        idLayer0 = ThisDrawing.Layers.Add("A_原廚具設備")
        idLayer0.color = AcColor.acRed
        idLayer0.Linetype = "CONTINUOUS"
        idLayer0.LayerOn = True
        idLayer0.Freeze = False
        ThisDrawing.ActiveLayer = idLayer0
        If idDraw0ADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\F_廚具設備.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Kitchen appliances; A_ layer with the F_ block library.
    ''' </summary>
    Sub idDraw0A132() '廚具電器
        On Error Resume Next
        idDraw0AShow()
        idDrawGroupF()
        Dim idLayer0 As AcadLayer
        idLayer0 = ThisDrawing.Layers.Add("A_原廚具電器")
        idLayer0.color = AcColor.acRed
        idLayer0.Linetype = "CONTINUOUS"
        idLayer0.LayerOn = True
        idLayer0.Freeze = False
        ThisDrawing.ActiveLayer = idLayer0
        If idDraw0ADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\F_廚具電器.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Kitchen hardware; A_ layer with the F_ block library.
    ''' </summary>
    Sub idDraw0A133() '廚具五金
        On Error Resume Next
        idDraw0AShow()
        idDrawGroupF()
        Dim idLayer0 As AcadLayer
        idLayer0 = ThisDrawing.Layers.Add("A_原廚具五金")
        idLayer0.color = AcColor.acRed
        idLayer0.Linetype = "CONTINUOUS"
        idLayer0.LayerOn = True
        idLayer0.Freeze = False
        ThisDrawing.ActiveLayer = idLayer0
        If idDraw0ADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\F_廚具五金.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Wall lamp; the first of the lighting routines, which call idDrawGroupGA and use G_ layers.
    ''' </summary>
    Sub idDraw0A134() '壁燈
        On Error Resume Next
        idDraw0AShow()
        ' As with the other groups, this call comes before the layer is set, so the layer made
        ' current below is the last one set.
        idDrawGroupGA()
        Dim idLayer0 As AcadLayer
        idLayer0 = ThisDrawing.Layers.Add("G_原壁燈")
        idLayer0.color = AcColor.acRed
        idLayer0.Linetype = "CONTINUOUS"
        idLayer0.LayerOn = True
        idLayer0.Freeze = False
        ThisDrawing.ActiveLayer = idLayer0
        If idDraw0ADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\G_壁燈.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Table lamp; CONTINUOUS linetype on a G_ layer.
    ''' </summary>
    Sub idDraw0A135() '檯燈
        On Error Resume Next
        idDraw0AShow()
        idDrawGroupGA()
        Dim idLayer0 As AcadLayer
        idLayer0 = ThisDrawing.Layers.Add("G_原檯燈")
        idLayer0.color = AcColor.acRed
        idLayer0.Linetype = "CONTINUOUS"
        idLayer0.LayerOn = True
        idLayer0.Freeze = False
        ThisDrawing.ActiveLayer = idLayer0
        If idDraw0ADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\G_檯燈.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Floor-standing lamp; same setup as the other lamp routines.
    ''' </summary>
    Sub idDraw0A136() '落地燈
        On Error Resume Next
        idDraw0AShow()
        idDrawGroupGA()
        Dim idLayer0 As AcadLayer
        idLayer0 = ThisDrawing.Layers.Add("G_原落地燈")
        idLayer0.color = AcColor.acRed
        idLayer0.Linetype = "CONTINUOUS"
        idLayer0.LayerOn = True
        idLayer0.Freeze = False
        ThisDrawing.ActiveLayer = idLayer0
        If idDraw0ADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\G_落地燈.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Floor-mounted light; same setup as the other lamp routines.
    ''' </summary>
    Sub idDraw0A137() '地板燈
        On Error Resume Next
        idDraw0AShow()
        idDrawGroupGA()
        Dim idLayer0 As AcadLayer
        idLayer0 = ThisDrawing.Layers.Add("G_原地板燈")
        idLayer0.color = AcColor.acRed
        idLayer0.Linetype = "CONTINUOUS"
        idLayer0.LayerOn = True
        idLayer0.Freeze = False
        ThisDrawing.ActiveLayer = idLayer0
        If idDraw0ADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\G_地板燈.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Garden light; same setup as the other lamp routines.
    ''' </summary>
    Sub idDraw0A138() '庭園燈
        On Error Resume Next
        idDraw0AShow()
        idDrawGroupGA()
        Dim idLayer0 As AcadLayer
        idLayer0 = ThisDrawing.Layers.Add("G_原庭園燈")
        idLayer0.color = AcColor.acRed
        idLayer0.Linetype = "CONTINUOUS"
        idLayer0.LayerOn = True
        idLayer0.Freeze = False
        ThisDrawing.ActiveLayer = idLayer0
        ' This is the last step; with idDraw0ADC False, the routine ends with the new layer
        ' current and DesignCenter untouched.
        If idDraw0ADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\G_庭園燈.dwg\圖塊" & vbCr)
    End Sub

End Module
