' Sets up a named layer, makes it current and optionally opens a block library for kitchen
' cabinets, kitchen fittings, lamps, and power and water equipment. Each public routine is one
' self-contained command with the same flow. It first calls idDrawAShow and a group helper. If the
' layer will use HIDDEN, it checks that the linetype is loaded. It then adds or reuses the layer,
' sets it to red with a fixed linetype, turns it on and thaws it. Finally it makes the layer
' active and, when idDrawADC is True, sends DesignCenter commands that browse to the matching
' library drawing's block folder.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainA
    ''' <summary>
    ''' Uses the HIDDEN dashed linetype, so it must make sure HIDDEN exists in the drawing before
    ''' assigning it to the layer. idDrawA127, idDrawA130, idDrawA139, idDrawA140 and idDrawA141
    ''' repeat this block and differ only in the layer name, the group helper and the library path.
    ''' </summary>
    Public Sub idDrawA126()
        ' Any failure from here on is skipped silently and execution continues at the next
        ' statement. For example, if the .lin file cannot be read, the Linetype assignment also
        ' fails quietly, and the layer is still created and made current with its previous or
        ' default linetype.
        On Error Resume Next
        Dim i As Integer
        Dim lyr As AcadLayer
        Dim strLineTYPE As String

        ' The F_ and A_ kitchen routines call idDrawAShow and then idDrawGroupF. The G_ lamp
        ' routines call idDrawAShow and then idDrawGroupGA. The two equipment routines at the end
        ' call only idDrawAShow.
        Call idDrawAShow()
        Call idDrawGroupF()
        strLineTYPE = ""

        ' The scan has no Exit For, so it visits every linetype. strLineTYPE ends as "HIDDEN" if
        ' any entry's name equals it exactly, and stays "" otherwise. For example, with
        ' CONTINUOUS, BYLAYER and HIDDEN loaded, the third pass sets it.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                strLineTYPE = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i

        ' Loads only when the scan found nothing, because Linetypes.Load raises an error for a
        ' linetype that is already in the drawing.
        If strLineTYPE = "" Then
            Call ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        ' When a layer with this name already exists, Layers.Add returns that layer. Running the
        ' command again therefore restyles the existing layer instead of creating a duplicate.
        lyr = ThisDrawing.Layers.Add("F_廚具高吊櫃")
        lyr.color = AcColor.acRed
        lyr.Linetype = "HIDDEN"
        lyr.LayerOn = True
        lyr.Freeze = False
        ' The layer is turned on and thawed before being made active, because a frozen layer
        ' cannot be made current.
        ThisDrawing.ActiveLayer = lyr
        ' Each vbCr acts as Enter after each part. The sequence opens DesignCenter, runs its
        ' navigate command and gives it the path of the block folder inside the library drawing.
        ' Nothing is opened when idDrawADC is False.
        If idDrawADC = True Then
            Call ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\F_廚具高吊櫃.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same steps as idDrawA126, including the HIDDEN check, for a different cabinet layer and
    ''' library drawing.
    ''' </summary>
    Public Sub idDrawA127()
        On Error Resume Next
        Dim i As Integer
        Dim lyr As AcadLayer
        Dim strLineTYPE As String

        Call idDrawAShow()
        Call idDrawGroupF()
        strLineTYPE = ""

        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                strLineTYPE = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i

        If strLineTYPE = "" Then
            Call ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        lyr = ThisDrawing.Layers.Add("F_廚具中吊櫃")
        lyr.color = AcColor.acRed
        lyr.Linetype = "HIDDEN"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr
        If idDrawADC = True Then
            Call ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\F_廚具中吊櫃.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Uses CONTINUOUS, which every drawing contains, so no linetype lookup or load is needed
    ''' before the assignment.
    ''' </summary>
    Public Sub idDrawA128()
        On Error Resume Next
        Dim lyr As AcadLayer

        Call idDrawAShow()
        Call idDrawGroupF()

        lyr = ThisDrawing.Layers.Add("F_廚具低吊櫃")
        lyr.color = AcColor.acRed
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr
        If idDrawADC = True Then
            Call ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\F_廚具低吊櫃.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawA129()
        On Error Resume Next
        Dim lyr As AcadLayer

        Call idDrawAShow()
        Call idDrawGroupF()

        lyr = ThisDrawing.Layers.Add("F_廚具矮櫃")
        lyr.color = AcColor.acRed
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr
        If idDrawADC = True Then
            Call ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\F_廚具矮櫃.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same HIDDEN-checking sequence as idDrawA126, for another F_ kitchen layer.
    ''' </summary>
    Public Sub idDrawA130()
        On Error Resume Next
        Dim i As Integer
        Dim lyr As AcadLayer
        Dim strLineTYPE As String

        Call idDrawAShow()
        Call idDrawGroupF()
        strLineTYPE = ""

        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                strLineTYPE = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i

        If strLineTYPE = "" Then
            Call ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        lyr = ThisDrawing.Layers.Add("F_廚具層板")
        lyr.color = AcColor.acRed
        lyr.Linetype = "HIDDEN"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr
        If idDrawADC = True Then
            Call ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\F_廚具層板.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' The layer name starts with A_, but the DesignCenter path points to an F_ library drawing.
    ''' The layer and the block source are therefore named independently.
    ''' </summary>
    Public Sub idDrawA131()
        On Error Resume Next
        Dim lyr As AcadLayer

        Call idDrawAShow()
        Call idDrawGroupF()

        lyr = ThisDrawing.Layers.Add("A_廚具設備")
        lyr.color = AcColor.acRed
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr
        If idDrawADC = True Then
            Call ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\F_廚具設備.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same continuous-line pattern as idDrawA131: an A_ layer paired with an F_ library drawing.
    ''' </summary>
    Public Sub idDrawA132()
        On Error Resume Next
        Dim lyr As AcadLayer

        Call idDrawAShow()
        Call idDrawGroupF()

        lyr = ThisDrawing.Layers.Add("A_廚具電器")
        lyr.color = AcColor.acRed
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr
        If idDrawADC = True Then
            Call ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\F_廚具電器.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same continuous-line pattern as idDrawA131, for the last kitchen layer.
    ''' </summary>
    Public Sub idDrawA133()
        On Error Resume Next
        Dim lyr As AcadLayer

        Call idDrawAShow()
        Call idDrawGroupF()
        lyr = ThisDrawing.Layers.Add("A_廚具五金")
        lyr.color = AcColor.acRed
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr
        If idDrawADC = True Then
            Call ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\F_廚具五金.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Lamp layers use the G_ prefix. After idDrawAShow they call idDrawGroupGA in place of
    ''' idDrawGroupF, and their library drawings share the layer's name.
    ''' </summary>
    Public Sub idDrawA134()
        On Error Resume Next
        Dim lyr As AcadLayer

        Call idDrawAShow()
        Call idDrawGroupGA()
        lyr = ThisDrawing.Layers.Add("G_壁燈")
        lyr.color = AcColor.acRed
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr
        If idDrawADC = True Then
            Call ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\G_壁燈.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Identical to idDrawA134 apart from the layer name and library drawing.
    ''' </summary>
    Public Sub idDrawA135()
        On Error Resume Next
        Dim lyr As AcadLayer

        Call idDrawAShow()
        Call idDrawGroupGA()
        lyr = ThisDrawing.Layers.Add("G_檯燈")
        lyr.color = AcColor.acRed
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr
        If idDrawADC = True Then
            Call ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\G_檯燈.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Identical to idDrawA134 apart from the layer name and library drawing.
    ''' </summary>
    Public Sub idDrawA136()
        On Error Resume Next
        Dim lyr As AcadLayer

        Call idDrawAShow()
        Call idDrawGroupGA()
        lyr = ThisDrawing.Layers.Add("G_落地燈")
        lyr.color = AcColor.acRed
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr
        If idDrawADC = True Then
            Call ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\G_落地燈.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Identical to idDrawA134 apart from the layer name and library drawing.
    ''' </summary>
    Public Sub idDrawA137()
        On Error Resume Next
        Dim lyr As AcadLayer

        Call idDrawAShow()
        Call idDrawGroupGA()
        lyr = ThisDrawing.Layers.Add("G_地板燈")
        lyr.color = AcColor.acRed
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr
        If idDrawADC = True Then
            Call ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\G_地板燈.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Identical to idDrawA134 apart from the layer name and library drawing.
    ''' </summary>
    Public Sub idDrawA138()
        On Error Resume Next
        Dim lyr As AcadLayer

        Call idDrawAShow()
        Call idDrawGroupGA()
        lyr = ThisDrawing.Layers.Add("G_庭園燈")
        lyr.color = AcColor.acRed
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr
        If idDrawADC = True Then
            Call ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\G_庭園燈.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' A G_ lamp layer drawn with HIDDEN, so it repeats the linetype check from idDrawA126 before
    ''' adding the layer.
    ''' </summary>
    Public Sub idDrawA139()
        On Error Resume Next
        Dim i As Integer
        Dim lyr As AcadLayer
        Dim strLineTYPE As String

        Call idDrawAShow()
        Call idDrawGroupGA()
        strLineTYPE = ""

        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                strLineTYPE = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i

        If strLineTYPE = "" Then
            Call ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        lyr = ThisDrawing.Layers.Add("G_水底燈")
        lyr.color = AcColor.acRed
        lyr.Linetype = "HIDDEN"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr
        If idDrawADC = True Then
            Call ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\G_水底燈.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same HIDDEN-checking lamp sequence as idDrawA139, for a different G_ layer.
    ''' </summary>
    Public Sub idDrawA140()
        On Error Resume Next
        Dim i As Integer
        Dim lyr As AcadLayer
        Dim strLineTYPE As String

        Call idDrawAShow()
        Call idDrawGroupGA()
        strLineTYPE = ""

        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                strLineTYPE = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i

        If strLineTYPE = "" Then
            Call ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        lyr = ThisDrawing.Layers.Add("G_隱藏牆燈")
        lyr.color = AcColor.acRed
        lyr.Linetype = "HIDDEN"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr
        If idDrawADC = True Then
            Call ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\G_隱藏牆燈.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same HIDDEN-checking lamp sequence as idDrawA139, for a different G_ layer.
    ''' </summary>
    Public Sub idDrawA141()
        On Error Resume Next
        Dim i As Integer
        Dim lyr As AcadLayer
        Dim strLineTYPE As String

        Call idDrawAShow()
        Call idDrawGroupGA()
        strLineTYPE = ""

        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                strLineTYPE = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i

        If strLineTYPE = "" Then
            Call ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        lyr = ThisDrawing.Layers.Add("G_隱藏地燈")
        lyr.color = AcColor.acRed
        lyr.Linetype = "HIDDEN"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr
        If idDrawADC = True Then
            Call ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\G_隱藏地燈.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Continuous-line lamp layer, following the same steps as idDrawA134.
    ''' </summary>
    Public Sub idDrawA142()
        On Error Resume Next
        Dim lyr As AcadLayer

        Call idDrawAShow()
        Call idDrawGroupGA()
        lyr = ThisDrawing.Layers.Add("G_平面燈具")
        lyr.color = AcColor.acRed
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr
        If idDrawADC = True Then
            Call ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\G_平面燈具.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Touches two layers. It first recolours the existing layer whose name contains 原, then
    ''' creates and activates the red working layer. No group helper is called here.
    ''' </summary>
    Public Sub idDrawA143()
        On Error Resume Next
        Dim lyr As AcadLayer

        Call idDrawAShow()
        ' Layers.Item raises an error when the name is absent. The error is skipped, lyr stays
        ' Nothing, and the colour assignment on the next line fails silently as well. The working
        ' layer below is still created either way.
        lyr = ThisDrawing.Layers.Item("A_原平面電力設備")
        ' Assigns colour index 14 by casting the raw number to AcColor.
        lyr.color = CType(14, AcColor)

        ' Reassigning lyr discards the reference to the first layer. Only this second layer
        ' becomes current.
        lyr = ThisDrawing.Layers.Add("A_平面電力設備")
        lyr.color = AcColor.acRed
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr
        If idDrawADC = True Then
            Call ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\H_平面電力設備.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Mirrors idDrawA143 for the water-supply layer pair: it recolours the existing 原 layer, then
    ''' creates and activates the red working layer.
    ''' </summary>
    Public Sub idDrawA144()
        On Error Resume Next
        Dim lyr As AcadLayer

        Call idDrawAShow()
        ' If this layer is missing, the lookup and the following colour change are both skipped
        ' silently, as in idDrawA143.
        lyr = ThisDrawing.Layers.Item("A_原平面給水設備")
        lyr.color = CType(14, AcColor)

        lyr = ThisDrawing.Layers.Add("A_平面給水設備")
        lyr.color = AcColor.acRed
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr
        If idDrawADC = True Then
            ' The library drawing uses an I_ prefix, while the layer uses A_.
            Call ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\I_平面給水設備.dwg\圖塊" & vbCr)
        End If
    End Sub

End Module
