' Provides interactive AutoCAD drawing commands that label picked entities, draw aligned
' dimensions and prepare a layer for new regions. The labeling and dimensioning routines first
' read the layer of an entity the user picks. They add or reuse that layer and make it current, so
' the text or dimension they create lands on the same layer. The labeling routines read text
' height and line spacing from small settings files, falling back to built-in values, and stack
' their text lines downward from one picked point. The three pick-and-place routines jump back to
' a label after each pass so the user can repeat, and they leave only through Cancel in the
' selection message box.
Imports System.Math
Imports Microsoft.VisualBasic
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Partial Module idMainCount

    ''' <summary>
    ''' Labels a picked region with seven stacked text lines: a layer-name field, area in two units,
    ''' perimeter, wall height, and wall surface in two units.
    ''' </summary>
    Sub idCountRegionName()
        On Error Resume Next
        Err.Clear()
        ' The settings file holds text height and then line spacing; if it cannot be opened,
        ' height 18 and spacing 8 are used.
        FileOpen(1, "C:\室內設計中心\估算名稱\空間字型.txt", OpenMode.Input)
        Dim iTit As Integer
        Dim iLine As Integer
        If Err.Number <> 0 Then
            iTit = 18
            iLine = 8
        Else
            Input(1, iTit)
            Input(1, iLine)
        End If
        FileClose(1)
        Err.Clear()
        ' Wall height in meters; 2.8 is used when this file cannot be opened or its value cannot
        ' be read.
        FileOpen(1, "C:\室內設計中心\估算名稱\空間牆高.txt", OpenMode.Input)
        Dim hL As Single
        If Err.Number <> 0 Then
            hL = 2.8
        Else
            Input(1, hL)
            If Err.Number <> 0 Then hL = 2.8
        End If
        FileClose(1)
Quit:
        ' This Dim runs again on every pass, resetting the entity to Nothing, so the region from
        ' an earlier pass is not carried into the next pick.
        Dim RgnObj As AcadEntity = Nothing
        Dim PickedPoint As Object = Nothing
        Dim RegionArea As Object
        Dim RegionPeri As Object

        Dim hrgnObj As String
        Dim RegionLayer As String
        Dim RegionName As Object
        Dim RegionArea1 As Object
        Dim RegionArea2 As Object
        Dim RegionPeri1 As Object
        Dim WallArea1 As Object
        Dim WallArea2 As Object
        Dim WallArea3 As Object
        ThisDrawing.Utility.GetEntity(RgnObj, PickedPoint, vbCrLf + "文字高度：" & iTit & " 文字行距：" & iLine & vbCrLf + "選取要標示的【面域】物件：")
        ' Anything other than a region brings up the message box; only Cancel ends the command,
        ' and any other answer returns to the pick prompt.
        If RgnObj.ObjectName <> "AcDbRegion" Then
            If MsgBox("請選取要標示【區域編號、面積與周長】的面域？", vbYesNo + vbQuestion + vbApplicationModal + vbOKCancel, "draleLia室內設計師") = vbCancel Then
                Exit Sub
            Else
                GoTo Quit
            End If
        End If
        hrgnObj = RgnObj.ObjectID
        ' An AutoCAD field expression bound to the region's object ID, so the placed text is
        ' evaluated by AutoCAD to the region's layer rather than stored as fixed text.
        RegionLayer = "%<\AcObjProp Object(%<\_ObjId " & hrgnObj & ">%).Layer>%"
        RegionName = RgnObj.Layer
        RegionArea = CObj(RgnObj).Area
        RegionPeri = CObj(RgnObj).Perimeter
        ' Area is divided by 32400 for the first unit and by 10000 for square meters; for example,
        ' an area of 3,240,000 gives 100.00 坪 and 324.00 ㎡, and a perimeter of 2000 gives 20.00
        ' 公尺.
        RegionArea1 = "面積：" & FormatNumber(RegionArea / 32400, 2) & " 坪"
        RegionArea2 = "面積：" & FormatNumber(RegionArea / 10000, 2) & " ㎡"
        RegionPeri1 = "周長：" & FormatNumber(RegionPeri / 100, 2) & " 公尺"
        WallArea1 = "牆高：" & CStr(hL) & " 公尺"
        ' Wall surface is wall height times perimeter/100; with hL 2.8 and perimeter 2000 this
        ' gives 56.00 ㎡, and dividing by 324 instead gives 17.28 坪.
        WallArea2 = "牆面：" & FormatNumber(hL * RegionPeri / 100, 2) & " ㎡"
        WallArea3 = "牆面：" & FormatNumber(hL * RegionPeri / 324, 2) & " 坪"
        Dim LayerNew As AcadLayer = Nothing
        ' Adding a layer that already exists returns that layer, so this makes the region's own
        ' layer current for the new text.
        LayerNew = ThisDrawing.Layers.Add(RegionName)
        ThisDrawing.ActiveLayer = LayerNew
        Dim InsertionPoint As Object = ThisDrawing.Utility.GetPoint(, vbCrLf + "面域區域編號【" & RegionName & "】" & vbCrLf + "指定「區域編號」標示位置：")
        Dim Text1 As AcadText = Nothing
        Text1 = ThisDrawing.ModelSpace.AddText(RegionLayer, InsertionPoint, iTit)
        ' Each later line moves down by height plus spacing plus 4; with the defaults 18 and 8
        ' that is 30 units per line.
        InsertionPoint(1) = InsertionPoint(1) - iTit - iLine - 4
        Text1 = ThisDrawing.ModelSpace.AddText(RegionArea1, InsertionPoint, iTit)
        InsertionPoint(1) = InsertionPoint(1) - iTit - iLine - 4
        Text1 = ThisDrawing.ModelSpace.AddText(RegionArea2, InsertionPoint, iTit)
        InsertionPoint(1) = InsertionPoint(1) - iTit - iLine - 4
        Text1 = ThisDrawing.ModelSpace.AddText(RegionPeri1, InsertionPoint, iTit)
        InsertionPoint(1) = InsertionPoint(1) - iTit - iLine - 4
        Text1 = ThisDrawing.ModelSpace.AddText(WallArea1, InsertionPoint, iTit)
        InsertionPoint(1) = InsertionPoint(1) - iTit - iLine - 4
        Text1 = ThisDrawing.ModelSpace.AddText(WallArea2, InsertionPoint, iTit)
        InsertionPoint(1) = InsertionPoint(1) - iTit - iLine - 4
        Text1 = ThisDrawing.ModelSpace.AddText(WallArea3, InsertionPoint, iTit)
        LayerNew = Nothing
        RgnObj = Nothing
        Text1 = Nothing
        ' Returns to the pick prompt for the next region.
        GoTo Quit
    End Sub


    ''' <summary>
    ''' Labels any picked entity with a layer-name field; a block reference also gets a second line
    ''' with a field for the block's effective name, and the command repeats in the same way as the
    ''' region command.
    ''' </summary>
    Sub idCountLayerName()
        On Error Resume Next
        Err.Clear()
        FileOpen(1, "C:\室內設計中心\估算名稱\物件字型.txt", OpenMode.Input)
        Dim iTit As Integer
        Dim iLine As Integer
        If Err.Number <> 0 Then
            iTit = 18
            iLine = 8
        Else
            Input(1, iTit)
            Input(1, iLine)
        End If
        FileClose(1)
Quit:
        Dim objPoly As AcadEntity = Nothing
        Dim PickedPoint As Object = Nothing
        Dim PolyName As String
        Dim PolyPurge As String
        Dim PolyLayer As String
        Dim PolyLayerO As String
        Dim LayerNew As AcadLayer
        Dim Text1 As AcadText
        ThisDrawing.Utility.GetEntity(objPoly, PickedPoint, vbCrLf + "文字高度：" & iTit & " 文字行距：" & iLine & vbCrLf + "選取要標示的物件：")
        ' An empty object name brings up the message box; Cancel ends the command, and any other
        ' answer re-prompts.
        If objPoly.ObjectName = "" Then
            If MsgBox("請選取要標示【圖層名稱】的圖元？", vbYesNo + vbQuestion + vbApplicationModal + vbOKCancel, "draleLia室內設計師") = vbCancel Then
                Exit Sub
            Else
                GoTo Quit
            End If
        End If
        If objPoly.ObjectName = "AcDbBlockReference" Then
            PolyName = objPoly.ObjectID
            PolyPurge = "%<\AcObjProp Object(%<\_ObjId " & PolyName & ">%).Layer>%"
            PolyLayerO = "%<\AcObjProp Object(%<\_ObjId " & PolyName & ">%).EffectiveName>%"
            PolyLayer = objPoly.Layer
            LayerNew = ThisDrawing.Layers.Add(PolyLayer)
            ThisDrawing.ActiveLayer = LayerNew
            Dim InsertionPoint As Object = ThisDrawing.Utility.GetPoint(, vbCrLf + "標示圖層名稱【" & PolyLayer & "】" & vbCrLf + "指定圖層名稱標示位置：")
            Text1 = ThisDrawing.ModelSpace.AddText(PolyPurge, InsertionPoint, iTit)
            ' The second line sits one step (height + spacing + 4) below the first.
            InsertionPoint(1) = InsertionPoint(1) - iTit - iLine - 4
            Text1 = ThisDrawing.ModelSpace.AddText(PolyLayerO, InsertionPoint, iTit)
        Else
            PolyName = objPoly.ObjectID
            PolyPurge = "%<\AcObjProp Object(%<\_ObjId " & PolyName & ">%).Layer>%"
            PolyLayer = objPoly.Layer
            LayerNew = ThisDrawing.Layers.Add(PolyLayer)
            ThisDrawing.ActiveLayer = LayerNew
            Dim InsertionPoint As Object = ThisDrawing.Utility.GetPoint(, vbCrLf + "標示圖層名稱【" & PolyLayer & "】" & vbCrLf + "指定圖層名稱標示位置：")
            Text1 = ThisDrawing.ModelSpace.AddText(PolyPurge, InsertionPoint, iTit)
        End If
        LayerNew = Nothing
        objPoly = Nothing
        Text1 = Nothing
        GoTo Quit
    End Sub
    ''' <summary>
    ''' Uses the picked entity only to choose the layer, then builds an aligned dimension from two
    ''' extension-line origins and a dimension-line position, looping for further dimensions.
    ''' </summary>
    Sub idCountDimAC()
        On Error Resume Next
Quit:
        Dim objPoly As AcadEntity = Nothing
        Dim PickedPoint As Object = Nothing
        Dim PolyLayer As String
        ThisDrawing.Utility.GetEntity(objPoly, PickedPoint, vbCrLf + "選取要標註的物件：")
        If objPoly.ObjectName = "" Then
            If MsgBox("請選取「標註尺寸」物件？", vbYesNo + vbQuestion + vbApplicationModal + vbOKCancel, "draleLia室內設計師") = vbCancel Then
                Exit Sub
            Else
                GoTo Quit
            End If
        End If
        PolyLayer = objPoly.Layer
        Dim LayerNew As AcadLayer = Nothing
        LayerNew = ThisDrawing.Layers.Add(PolyLayer)
        ThisDrawing.ActiveLayer = LayerNew
        Dim Pos1 As Object = ThisDrawing.Utility.GetPoint(, vbCrLf + "指定第一條延伸線原點：")

        Dim Pos2 As Object = ThisDrawing.Utility.GetPoint(, vbCrLf + "指定第二條延伸線原點：")
        Dim Pos3 As Object = ThisDrawing.Utility.GetPoint(, vbCrLf + "指定標註線位置：")
        Dim dimLR As AcadDimAligned = Nothing
        dimLR = ThisDrawing.ModelSpace.AddDimAligned(Pos1, Pos2, Pos3)
        LayerNew = Nothing
        objPoly = Nothing
        dimLR = Nothing
        GoTo Quit
    End Sub
    ''' <summary>
    ''' Makes the picked entity's layer current, then hands the dimensioning to AutoCAD's own
    ''' DIMALIGNED command instead of collecting points itself; only a rejected pick loops back.
    ''' </summary>
    Sub idCountDimA()
        On Error Resume Next
        Dim objPoly As AcadEntity = Nothing
        Dim PickedPoint As Object = Nothing
        Dim PolyLayer As String
Quit1:
        ' Cleared before each retry, because the label sits below the declarations and they are
        ' not run again.
        objPoly = Nothing
        PickedPoint = Nothing
        ThisDrawing.Utility.GetEntity(objPoly, PickedPoint, vbCrLf + "選取要標註的物件：")
        If objPoly.ObjectName = "" Then
            If MsgBox("請選取「標註尺寸」物件？", vbYesNo + vbQuestion + vbApplicationModal + vbOKCancel, "draleLia室內設計師") = vbCancel Then
                Exit Sub
            Else
                GoTo Quit1
            End If
        End If
        PolyLayer = objPoly.Layer
        Dim LayerNew As AcadLayer = Nothing
        LayerNew = ThisDrawing.Layers.Add(PolyLayer)
        ThisDrawing.ActiveLayer = LayerNew
        ThisDrawing.SendCommand("_dimaligned" & vbCr)
    End Sub
    ''' <summary>
    ''' Turns on every layer whose name begins with Z_, then creates or reuses the Z_ layer, sets it
    ''' to color 40 with a continuous linetype, on and thawed, makes it current and opens the
    ''' idRegionLayerNameSingleDia form.
    ''' </summary>
    Sub idNewRegion()
        On Error Resume Next
        Dim LayerITM As AcadLayer
        For Each LayerITM In ThisDrawing.Layers
            If LayerITM.Name Like "Z_*" Then LayerITM.LayerOn = True
        Next
        Dim LayerNew As AcadLayer = ThisDrawing.Layers.Add("Z_")
        LayerNew.color = 40
        LayerNew.Linetype = "CONTINUOUS"
        LayerNew.LayerOn = True
        LayerNew.Freeze = False
        ThisDrawing.ActiveLayer = LayerNew
        Dim FrmNewRgn As New idRegionLayerNameSingleDia
        FrmNewRgn.Show()
    End Sub
End Module
