' Prepares the drawing for one drafting task by recoloring existing wall or boundary layers,
' creating the layer that new work goes on and making it current. Each idDrawA routine first calls
' idDrawAShow. It then sets the named existing layers to color 14 or 1 and adds the target layer
' with color 1, a set linetype, on and thawed, before making it ActiveLayer. The shared idDrawADC
' flag decides whether DesignCenter is opened and pointed at a library path. idDrawADCoff clears
' that flag and closes the palette, so later calls skip navigation while the flag stays False.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Partial Module idMainA

    Public Sub idDrawA166()
        ' If a layer name is missing from the drawing, Item raises an error; it is ignored and
        ' execution continues at the next statement rather than leaving the routine.
        On Error Resume Next

        idDrawAShow()

        Dim layer As AcadLayer

        ' Layers whose names carry the 原 prefix get color 14, while the matching unprefixed layers
        ' below get color 1, so the two groups draw in different colors.
        layer = ThisDrawing.Layers.Item("0_原結構牆柱")
        layer.color = 14
        layer = ThisDrawing.Layers.Item("0_原隔間牆")
        layer.color = 14
        layer = ThisDrawing.Layers.Item("0_原輕隔間牆")
        layer.color = 14
        layer = ThisDrawing.Layers.Item("0_原磚隔間牆")
        layer.color = 14
        layer = ThisDrawing.Layers.Item("0_原RC隔間牆")
        layer.color = 14
        layer = ThisDrawing.Layers.Item("0_原玻璃隔間牆")
        layer.color = 14
        layer = ThisDrawing.Layers.Item("0_原木板隔間牆")
        layer.color = 14

        layer = Nothing
        layer = ThisDrawing.Layers.Item("0_結構牆柱")
        layer.color = 1
        layer = ThisDrawing.Layers.Item("0_隔間牆")
        layer.color = 1
        layer = ThisDrawing.Layers.Item("0_輕隔間牆")
        layer.color = 1
        layer = ThisDrawing.Layers.Item("0_磚隔間牆")
        layer.color = 1
        layer = ThisDrawing.Layers.Item("0_RC隔間牆")
        layer.color = 1
        layer = ThisDrawing.Layers.Item("0_玻璃隔間牆")
        layer.color = 1
        layer = ThisDrawing.Layers.Item("0_木板隔間牆")
        layer.color = 1

        ' Freeze is cleared before the ActiveLayer assignment because AutoCAD does not allow a
        ' frozen layer to become the current layer; afterwards new entities are placed on this
        ' layer.
        layer = ThisDrawing.Layers.Add("SN_新隔間牆塗示淺灰")
        layer.color = 1
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer

        ' SendCommand text is processed as if typed at the command line, with each vbCr acting as
        ' Enter, so this opens DesignCenter, runs its navigate command and supplies the path as
        ' the answer.
        If idDrawADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr &
                                "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If

    End Sub

    ''' <summary>
    ''' Same sequence as idDrawA166; only the name of the layer that is created and made current
    ''' differs.
    ''' </summary>
    Public Sub idDrawA167()
        On Error Resume Next

        idDrawAShow()

        Dim layer As AcadLayer

        layer = ThisDrawing.Layers.Item("0_原結構牆柱")
        layer.color = 14
        layer = ThisDrawing.Layers.Item("0_原隔間牆")
        layer.color = 14
        layer = ThisDrawing.Layers.Item("0_原輕隔間牆")
        layer.color = 14
        layer = ThisDrawing.Layers.Item("0_原磚隔間牆")
        layer.color = 14
        layer = ThisDrawing.Layers.Item("0_原RC隔間牆")
        layer.color = 14
        layer = ThisDrawing.Layers.Item("0_原玻璃隔間牆")
        layer.color = 14
        layer = ThisDrawing.Layers.Item("0_原木板隔間牆")
        layer.color = 14

        layer = Nothing
        layer = ThisDrawing.Layers.Item("0_結構牆柱")
        layer.color = 1
        layer = ThisDrawing.Layers.Item("0_隔間牆")
        layer.color = 1
        layer = ThisDrawing.Layers.Item("0_輕隔間牆")
        layer.color = 1
        layer = ThisDrawing.Layers.Item("0_磚隔間牆")
        layer.color = 1
        layer = ThisDrawing.Layers.Item("0_RC隔間牆")
        layer.color = 1
        layer = ThisDrawing.Layers.Item("0_玻璃隔間牆")
        layer.color = 1
        layer = ThisDrawing.Layers.Item("0_木板隔間牆")
        layer.color = 1

        layer = ThisDrawing.Layers.Add("SN_新隔間牆塗示淡灰")
        layer.color = 1
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer

        If idDrawADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr &
                                "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If

    End Sub

    ''' <summary>
    ''' Same sequence as idDrawA166; only the name of the created and current layer differs.
    ''' </summary>
    Public Sub idDrawA168()
        On Error Resume Next

        idDrawAShow()

        Dim layer As AcadLayer

        layer = ThisDrawing.Layers.Item("0_原結構牆柱")
        layer.color = 14
        layer = ThisDrawing.Layers.Item("0_原隔間牆")
        layer.color = 14
        layer = ThisDrawing.Layers.Item("0_原輕隔間牆")
        layer.color = 14
        layer = ThisDrawing.Layers.Item("0_原磚隔間牆")
        layer.color = 14
        layer = ThisDrawing.Layers.Item("0_原RC隔間牆")
        layer.color = 14
        layer = ThisDrawing.Layers.Item("0_原玻璃隔間牆")
        layer.color = 14
        layer = ThisDrawing.Layers.Item("0_原木板隔間牆")
        layer.color = 14

        layer = Nothing
        layer = ThisDrawing.Layers.Item("0_結構牆柱")
        layer.color = 1
        layer = ThisDrawing.Layers.Item("0_隔間牆")
        layer.color = 1
        layer = ThisDrawing.Layers.Item("0_輕隔間牆")
        layer.color = 1
        layer = ThisDrawing.Layers.Item("0_磚隔間牆")
        layer.color = 1
        layer = ThisDrawing.Layers.Item("0_RC隔間牆")
        layer.color = 1
        layer = ThisDrawing.Layers.Item("0_玻璃隔間牆")
        layer.color = 1
        layer = ThisDrawing.Layers.Item("0_木板隔間牆")
        layer.color = 1

        layer = ThisDrawing.Layers.Add("SN_新隔間牆塗示白色")
        layer.color = 1
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer

        If idDrawADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr &
                                "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If

    End Sub

    ''' <summary>
    ''' Handles a single layer pair, and DesignCenter is sent to the blocks of a library drawing
    ''' rather than to the pattern file.
    ''' </summary>
    Public Sub idDrawA169()
        On Error Resume Next

        idDrawAShow()

        Dim layer As AcadLayer

        layer = ThisDrawing.Layers.Item("0_原地材分界線")
        layer.color = 14

        layer = ThisDrawing.Layers.Add("0_地材分界線")
        layer.color = 1
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer

        If idDrawADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\0_地材分界線.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDrawA170()
        On Error Resume Next

        idDrawAShow()

        Dim i As Integer
        Dim L As String = ""

        ' Scans the Linetypes collection by index; L stays empty unless some entry's Name equals
        ' DIVIDE2.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "DIVIDE2" Then
                L = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        ' The linetype is loaded only when the scan found no match. Loading has to happen before
        ' the layer's Linetype is set, because a layer can only take a linetype already defined in
        ' the drawing.
        If L = "" Then ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")

        Dim layer As AcadLayer

        layer = ThisDrawing.Layers.Item("0_原空間分界線")
        layer.color = 14

        ' Unlike the wall routines, the new layer uses DIVIDE2 instead of CONTINUOUS.
        layer = ThisDrawing.Layers.Add("0_空間分界線")
        layer.color = 1
        layer.Linetype = "DIVIDE2"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer

        If idDrawADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\0_空間分界線.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Sets the shared flag to False so that the idDrawA166 to idDrawA170 calls send no
    ''' DesignCenter navigation, then sends the command that closes the palette.
    ''' </summary>
    Public Sub idDrawADCoff()
        On Error Resume Next

        idDrawADC = False
        ThisDrawing.SendCommand("_adcclose" & vbCr)

    End Sub


End Module
