' Each of the first four routines prepares a layer (red, continuous or loaded linetype, on and
' thawed), makes it current and, while the module flag idDraw0ADC is True, opens DesignCenter at a
' library file. The first two also recolour seven existing layers red before adding their own
' layer. idDraw0ADCoff clears that flag and closes DesignCenter. Every routine runs under On Error
' Resume Next, so any failing step is passed over and the rest still runs.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Partial Module idMain0A

    Public Sub idDraw0A167()
        ' If a named layer is absent, Item raises an error that is skipped, layerObj keeps its
        ' previous reference, and the next color line acts on that earlier object.
        On Error Resume Next
        Dim layerObj As AcadLayer
        Call idDraw0AShow()
        layerObj = ThisDrawing.Layers.Item("0_原結構牆柱")
        layerObj.color = AcColor.acRed
        layerObj = ThisDrawing.Layers.Item("0_原隔間牆")
        layerObj.color = AcColor.acRed
        layerObj = ThisDrawing.Layers.Item("0_原輕隔間牆")
        layerObj.color = AcColor.acRed
        layerObj = ThisDrawing.Layers.Item("0_原磚隔間牆")
        layerObj.color = AcColor.acRed
        layerObj = ThisDrawing.Layers.Item("0_原RC隔間牆")
        layerObj.color = AcColor.acRed
        layerObj = ThisDrawing.Layers.Item("0_原玻璃隔間牆")
        layerObj.color = AcColor.acRed
        layerObj = ThisDrawing.Layers.Item("0_原木板隔間牆")
        layerObj.color = AcColor.acRed
        ' Layers.Add returns the existing layer when the name is already present, so calling this
        ' again reapplies the settings instead of failing.
        layerObj = ThisDrawing.Layers.Add("S_原有牆柱塗示淡灰")
        layerObj.color = AcColor.acRed
        layerObj.Linetype = "CONTINUOUS"
        layerObj.LayerOn = True
        layerObj.Freeze = False
        ' Objects drawn next are placed on this layer until the active layer changes.
        ThisDrawing.ActiveLayer = layerObj
        ' Each vbCr acts as Enter, so the string opens DesignCenter, starts its navigate command
        ' and supplies the path as that command's input.
        If idDraw0ADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
    End Sub

    Public Sub idDraw0A168()
        On Error Resume Next
        Dim layerObj As AcadLayer
        Call idDraw0AShow()
        layerObj = ThisDrawing.Layers.Item("0_原結構牆柱")
        layerObj.color = AcColor.acRed
        layerObj = ThisDrawing.Layers.Item("0_原隔間牆")
        layerObj.color = AcColor.acRed
        layerObj = ThisDrawing.Layers.Item("0_原輕隔間牆")
        layerObj.color = AcColor.acRed
        layerObj = ThisDrawing.Layers.Item("0_原磚隔間牆")
        layerObj.color = AcColor.acRed
        layerObj = ThisDrawing.Layers.Item("0_原RC隔間牆")
        layerObj.color = AcColor.acRed
        layerObj = ThisDrawing.Layers.Item("0_原玻璃隔間牆")
        layerObj.color = AcColor.acRed
        layerObj = ThisDrawing.Layers.Item("0_原木板隔間牆")
        layerObj.color = AcColor.acRed
        ' Same steps as idDraw0A167; only the added layer's name differs.
        layerObj = ThisDrawing.Layers.Add("S_原有牆柱塗示白色")
        layerObj.color = AcColor.acRed
        layerObj.Linetype = "CONTINUOUS"
        layerObj.LayerOn = True
        layerObj.Freeze = False
        ThisDrawing.ActiveLayer = layerObj
        If idDraw0ADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
    End Sub

    Public Sub idDraw0A169()
        On Error Resume Next
        Dim layerObj As AcadLayer
        Call idDraw0AShow()
        layerObj = ThisDrawing.Layers.Add("0_原地材分界線")
        layerObj.color = AcColor.acRed
        layerObj.Linetype = "CONTINUOUS"
        layerObj.LayerOn = True
        layerObj.Freeze = False
        ThisDrawing.ActiveLayer = layerObj
        If idDraw0ADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_地材分界線.dwg\圖塊" & vbCr)
    End Sub

    Public Sub idDraw0A170()
        On Error Resume Next
        Dim layerObj As AcadLayer
        Dim selectedLT As String
        Dim i As Integer
        Call idDraw0AShow()
        selectedLT = ""
        ' selectedLT stays empty unless a loaded linetype's name equals "DIVIDE2", which decides
        ' whether it must be loaded.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "DIVIDE2" Then
                selectedLT = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        If selectedLT = "" Then
            ' Loading an already loaded linetype raises an error, which the scan above avoids.
            ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        layerObj = ThisDrawing.Layers.Add("0_原空間分界線")
        layerObj.color = AcColor.acRed
        layerObj.Linetype = "DIVIDE2"
        layerObj.LayerOn = True
        layerObj.Freeze = False
        ThisDrawing.ActiveLayer = layerObj
        If idDraw0ADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_空間分界線.dwg\圖塊" & vbCr)
    End Sub

    Public Sub idDraw0ADCoff()
        On Error Resume Next
        ' With the flag False, the DesignCenter step in the routines above is skipped until the
        ' flag is set again.
        idDraw0ADC = False
        ThisDrawing.SendCommand("_adcclose" & vbCr)
    End Sub
End Module
