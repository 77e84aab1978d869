' Prepares a floor plan for wall shading. Each routine first calls idDrawAShow, then sets the
' seven existing-wall layers (named with 原) to colour index 14 and the seven matching unprefixed
' wall layers to red. idDrawA162 to idDrawA165 then add one more layer, whose name differs per
' routine, set it to red with a continuous linetype, turn it on, thaw it and make it the current
' layer. When the idDrawADC flag is True, they also open DesignCenter and navigate it to a hatch
' pattern file. Every routine runs under On Error Resume Next, so an absent layer is passed over
' instead of stopping the run.
Imports System.Windows.Forms
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainA
    '=============================================
    Public Sub idDrawA161() '平面圖(原結構牆柱SN_原結構牆柱)(原隔間牆SN_原隔間牆)(原輕隔間牆SN_原輕隔間牆)(原磚隔間牆SN_原磚隔間牆)(原RC隔間牆SN_原RC隔間牆)(原玻璃隔間牆SN_原玻璃隔間牆)(原木板隔間牆SN_原木板隔間牆)(結構牆柱SN_結構牆柱)(隔間牆SN_隔間牆)(輕隔間牆SN_輕隔間牆)(磚隔間牆SN_磚隔間牆)(RC隔間牆SN_RC隔間牆)(玻璃隔間牆SN_玻璃隔間牆)(木板隔間牆SN_木板隔間牆)(新隔間牆塗示黑色SN_新隔間牆塗示黑色)
        '不是abctemp.dwt檔 '不繪製圖框
        On Error Resume Next
        '畫圖前準備
        idDrawAShow()

        ' Under On Error Resume Next, a missing layer makes Item fail and skips the assignment.
        ' acadObj then still holds the previous layer, and the next colour line gives that layer
        ' the same colour again. acadObj is Nothing before the first lookup of each colour, so
        ' there its colour line fails silently.
        Dim acadObj As AcadLayer

        ' Layers are found by exact name only, so a layer spelled any other way in the drawing
        ' keeps its old colour.
        acadObj = ThisDrawing.Layers.Item("0_原結構牆柱")
        ' CType only relabels the integer as an AcColor. Index 14 has no named member in the enum,
        ' unlike acRed below, so it reaches the layer as a raw colour-table index.
        acadObj.color = CType(14, AcColor)

        acadObj = ThisDrawing.Layers.Item("0_原隔間牆")
        acadObj.color = CType(14, AcColor)

        acadObj = ThisDrawing.Layers.Item("0_原輕隔間牆")
        acadObj.color = CType(14, AcColor)

        acadObj = ThisDrawing.Layers.Item("0_原磚隔間牆")
        acadObj.color = CType(14, AcColor)

        acadObj = ThisDrawing.Layers.Item("0_原RC隔間牆")
        acadObj.color = CType(14, AcColor)

        acadObj = ThisDrawing.Layers.Item("0_原玻璃隔間牆")
        acadObj.color = CType(14, AcColor)

        acadObj = ThisDrawing.Layers.Item("0_原木板隔間牆")
        acadObj.color = CType(14, AcColor)

        acadObj = Nothing
        acadObj = ThisDrawing.Layers.Item("0_結構牆柱")
        ' After this block the two groups of layers stand apart on screen: the 原 layers in index
        ' 14 and their unprefixed counterparts in red.
        acadObj.color = AcColor.acRed

        acadObj = ThisDrawing.Layers.Item("0_隔間牆")
        acadObj.color = AcColor.acRed

        acadObj = ThisDrawing.Layers.Item("0_輕隔間牆")
        acadObj.color = AcColor.acRed

        acadObj = ThisDrawing.Layers.Item("0_磚隔間牆")
        acadObj.color = AcColor.acRed

        acadObj = ThisDrawing.Layers.Item("0_RC隔間牆")
        acadObj.color = AcColor.acRed

        acadObj = ThisDrawing.Layers.Item("0_玻璃隔間牆")
        acadObj.color = AcColor.acRed

        acadObj = ThisDrawing.Layers.Item("0_木板隔間牆")
        acadObj.color = AcColor.acRed

    End Sub
    '=============================================
    Public Sub idDrawA162() '平面圖(原結構牆柱SN_原結構牆柱)(原隔間牆SN_原隔間牆)(原輕隔間牆SN_原輕隔間牆)(原磚隔間牆SN_原磚隔間牆)(原RC隔間牆SN_原RC隔間牆)(原玻璃隔間牆SN_原玻璃隔間牆)(原木板隔間牆SN_原木板隔間牆)(結構牆柱SN_結構牆柱)(隔間牆SN_隔間牆)(輕隔間牆SN_輕隔間牆)(磚隔間牆SN_磚隔間牆)(RC隔間牆SN_RC隔間牆)(玻璃隔間牆SN_玻璃隔間牆)(木板隔間牆SN_木板隔間牆)(新隔間牆塗示黑色SN_新隔間牆塗示黑色)
        '不是abctemp.dwt檔 '不繪製圖框
        On Error Resume Next
        '畫圖前準備
        idDrawAShow()

        ' These fourteen recolourings match idDrawA161 line for line. The routines in this module
        ' differ only in what follows them.
        Dim acadObj As AcadLayer

        acadObj = ThisDrawing.Layers.Item("0_原結構牆柱")
        acadObj.color = CType(14, AcColor)

        acadObj = ThisDrawing.Layers.Item("0_原隔間牆")
        acadObj.color = CType(14, AcColor)

        acadObj = ThisDrawing.Layers.Item("0_原輕隔間牆")
        acadObj.color = CType(14, AcColor)

        acadObj = ThisDrawing.Layers.Item("0_原磚隔間牆")
        acadObj.color = CType(14, AcColor)

        acadObj = ThisDrawing.Layers.Item("0_原RC隔間牆")
        acadObj.color = CType(14, AcColor)

        acadObj = ThisDrawing.Layers.Item("0_原玻璃隔間牆")
        acadObj.color = CType(14, AcColor)

        acadObj = ThisDrawing.Layers.Item("0_原木板隔間牆")
        acadObj.color = CType(14, AcColor)

        ' If 0_結構牆柱 is absent, Item fails and the reference stays Nothing, so the red assignment
        ' fails too. Without this reset it would turn 0_原木板隔間牆 red.
        acadObj = Nothing
        acadObj = ThisDrawing.Layers.Item("0_結構牆柱")
        acadObj.color = AcColor.acRed

        acadObj = ThisDrawing.Layers.Item("0_隔間牆")
        acadObj.color = AcColor.acRed

        acadObj = ThisDrawing.Layers.Item("0_輕隔間牆")
        acadObj.color = AcColor.acRed

        acadObj = ThisDrawing.Layers.Item("0_磚隔間牆")
        acadObj.color = AcColor.acRed

        acadObj = ThisDrawing.Layers.Item("0_RC隔間牆")
        acadObj.color = AcColor.acRed

        acadObj = ThisDrawing.Layers.Item("0_玻璃隔間牆")
        acadObj.color = AcColor.acRed

        acadObj = ThisDrawing.Layers.Item("0_木板隔間牆")
        acadObj.color = AcColor.acRed

        '新的隔間牆
        acadObj = ThisDrawing.Layers.Add("SN_新隔間牆塗示黑色")
        ' If Add fails, acadObj still refers to 0_木板隔間牆 (or an earlier layer in the same way).
        ' These settings and the ActiveLayer switch would then land on that layer.
        acadObj.color = AcColor.acRed
        ' CONTINUOUS is the solid linetype that every drawing already holds, so no linetype has to
        ' be loaded before this assignment.
        acadObj.Linetype = "CONTINUOUS"
        ' Both steps come before the switch to current, because a frozen layer cannot be made
        ' current and anything drawn on a layer that is off is not displayed.
        acadObj.LayerOn = True
        acadObj.Freeze = False
        ' From here on, new objects the user draws go onto the added layer until another layer is
        ' made current.
        ThisDrawing.ActiveLayer = acadObj

        ' When the flag is False, the routine ends here with the new layer current and nothing
        ' sent to the command line.
        If idDrawADC = True Then
            ' Each Chr(13) acts as Enter: it ends _adcenter, ends _adcnavigate and answers its
            ' path prompt. The leading underscores select the English command names whatever the
            ' language of AutoCAD.
            ThisDrawing.SendCommand("_adcenter" & Chr(13) & "_adcnavigate" & Chr(13) & "C:\室內設計中心\圖面型式\acadiso.pat" & Chr(13))
        End If

    End Sub
    '=============================================
    Public Sub idDrawA163() '平面圖(原結構牆柱SN_原結構牆柱)(原隔間牆SN_原隔間牆)(原輕隔間牆SN_原輕隔間牆)(原磚隔間牆SN_原磚隔間牆)(原RC隔間牆SN_原RC隔間牆)(原玻璃隔間牆SN_原玻璃隔間牆)(原木板隔間牆SN_原木板隔間牆)(結構牆柱SN_結構牆柱)(隔間牆SN_隔間牆)(輕隔間牆SN_輕隔間牆)(磚隔間牆SN_磚隔間牆)(RC隔間牆SN_RC隔間牆)(玻璃隔間牆SN_玻璃隔間牆)(木板隔間牆SN_木板隔間牆)(新隔間牆塗示暗灰SN_新隔間牆塗示暗灰)
        '不是abctemp.dwt檔 '不繪製圖框
        On Error Resume Next
        '畫圖前準備
        idDrawAShow()

        ' The same grey and red sequence as idDrawA162 follows. Only the name of the layer added
        ' at the end sets this routine apart.
        Dim acadObj As AcadLayer

        acadObj = ThisDrawing.Layers.Item("0_原結構牆柱")
        acadObj.color = CType(14, AcColor)

        acadObj = ThisDrawing.Layers.Item("0_原隔間牆")
        acadObj.color = CType(14, AcColor)

        acadObj = ThisDrawing.Layers.Item("0_原輕隔間牆")
        acadObj.color = CType(14, AcColor)

        acadObj = ThisDrawing.Layers.Item("0_原磚隔間牆")
        acadObj.color = CType(14, AcColor)

        acadObj = ThisDrawing.Layers.Item("0_原RC隔間牆")
        acadObj.color = CType(14, AcColor)

        acadObj = ThisDrawing.Layers.Item("0_原玻璃隔間牆")
        acadObj.color = CType(14, AcColor)

        acadObj = ThisDrawing.Layers.Item("0_原木板隔間牆")
        acadObj.color = CType(14, AcColor)

        ' As in the routines above, the reset stops the first red assignment from reaching the
        ' last grey layer when 0_結構牆柱 is missing.
        acadObj = Nothing
        acadObj = ThisDrawing.Layers.Item("0_結構牆柱")
        acadObj.color = AcColor.acRed

        acadObj = ThisDrawing.Layers.Item("0_隔間牆")
        acadObj.color = AcColor.acRed

        acadObj = ThisDrawing.Layers.Item("0_輕隔間牆")
        acadObj.color = AcColor.acRed

        acadObj = ThisDrawing.Layers.Item("0_磚隔間牆")
        acadObj.color = AcColor.acRed

        acadObj = ThisDrawing.Layers.Item("0_RC隔間牆")
        acadObj.color = AcColor.acRed

        acadObj = ThisDrawing.Layers.Item("0_玻璃隔間牆")
        acadObj.color = AcColor.acRed

        acadObj = ThisDrawing.Layers.Item("0_木板隔間牆")
        acadObj.color = AcColor.acRed

        '新的隔間牆
        acadObj = ThisDrawing.Layers.Add("SN_新隔間牆塗示暗灰")
        ' The added layer gets the same red, linetype and visibility settings as in idDrawA162,
        ' applied to whatever object Add returned.
        acadObj.color = AcColor.acRed
        acadObj.Linetype = "CONTINUOUS"
        acadObj.LayerOn = True
        acadObj.Freeze = False
        ' Making the layer current must come after it is thawed, or the switch fails and is
        ' silently skipped.
        ThisDrawing.ActiveLayer = acadObj

        If idDrawADC = True Then
            ' The DesignCenter path is fixed, so the same pattern file opens whichever shading
            ' layer this routine added.
            ThisDrawing.SendCommand("_adcenter" & Chr(13) & "_adcnavigate" & Chr(13) & "C:\室內設計中心\圖面型式\acadiso.pat" & Chr(13))
        End If

    End Sub
    '=============================================
    Public Sub idDrawA164() '平面圖(原結構牆柱SN_原結構牆柱)(原隔間牆SN_原隔間牆)(原輕隔間牆SN_原輕隔間牆)(原磚隔間牆SN_原磚隔間牆)(原RC隔間牆SN_原RC隔間牆)(原玻璃隔間牆SN_原玻璃隔間牆)(原木板隔間牆SN_原木板隔間牆)(結構牆柱SN_結構牆柱)(隔間牆SN_隔間牆)(輕隔間牆SN_輕隔間牆)(磚隔間牆SN_磚隔間牆)(RC隔間牆SN_RC隔間牆)(玻璃隔間牆SN_玻璃隔間牆)(木板隔間牆SN_木板隔間牆)(新隔間牆塗示深灰SN_新隔間牆塗示深灰)
        '不是abctemp.dwt檔 '不繪製圖框
        On Error Resume Next
        '畫圖前準備
        idDrawAShow()

        ' This is one more variant of the same sequence. The fourteen recolourings are unchanged
        ' and the layer added at the end carries its own name.
        Dim acadObj As AcadLayer

        acadObj = ThisDrawing.Layers.Item("0_原結構牆柱")
        acadObj.color = CType(14, AcColor)

        acadObj = ThisDrawing.Layers.Item("0_原隔間牆")
        acadObj.color = CType(14, AcColor)

        acadObj = ThisDrawing.Layers.Item("0_原輕隔間牆")
        acadObj.color = CType(14, AcColor)

        acadObj = ThisDrawing.Layers.Item("0_原磚隔間牆")
        acadObj.color = CType(14, AcColor)

        acadObj = ThisDrawing.Layers.Item("0_原RC隔間牆")
        acadObj.color = CType(14, AcColor)

        acadObj = ThisDrawing.Layers.Item("0_原玻璃隔間牆")
        acadObj.color = CType(14, AcColor)

        acadObj = ThisDrawing.Layers.Item("0_原木板隔間牆")
        acadObj.color = CType(14, AcColor)

        acadObj = Nothing
        acadObj = ThisDrawing.Layers.Item("0_結構牆柱")
        acadObj.color = AcColor.acRed

        acadObj = ThisDrawing.Layers.Item("0_隔間牆")
        acadObj.color = AcColor.acRed

        acadObj = ThisDrawing.Layers.Item("0_輕隔間牆")
        acadObj.color = AcColor.acRed

        acadObj = ThisDrawing.Layers.Item("0_磚隔間牆")
        acadObj.color = AcColor.acRed

        acadObj = ThisDrawing.Layers.Item("0_RC隔間牆")
        acadObj.color = AcColor.acRed

        acadObj = ThisDrawing.Layers.Item("0_玻璃隔間牆")
        acadObj.color = AcColor.acRed

        acadObj = ThisDrawing.Layers.Item("0_木板隔間牆")
        acadObj.color = AcColor.acRed

        '新的隔間牆
        acadObj = ThisDrawing.Layers.Add("SN_新隔間牆塗示深灰")
        ' As in the other routines that add a layer, the added layer is set to red regardless of
        ' its name.
        acadObj.color = AcColor.acRed
        acadObj.Linetype = "CONTINUOUS"
        acadObj.LayerOn = True
        acadObj.Freeze = False
        ' Once this layer is current, new drawing goes onto it until the user or another routine
        ' sets a different layer current.
        ThisDrawing.ActiveLayer = acadObj

        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & Chr(13) & "_adcnavigate" & Chr(13) & "C:\室內設計中心\圖面型式\acadiso.pat" & Chr(13))
        End If

    End Sub
    '=============================================
    Public Sub idDrawA165() '平面圖(原結構牆柱SN_原結構牆柱)(原隔間牆SN_原隔間牆)(原輕隔間牆SN_原輕隔間牆)(原磚隔間牆SN_原磚隔間牆)(原RC隔間牆SN_原RC隔間牆)(原玻璃隔間牆SN_原玻璃隔間牆)(原木板隔間牆SN_原木板隔間牆)(結構牆柱SN_結構牆柱)(隔間牆SN_隔間牆)(輕隔間牆SN_輕隔間牆)(磚隔間牆SN_磚隔間牆)(RC隔間牆SN_RC隔間牆)(玻璃隔間牆SN_玻璃隔間牆)(木板隔間牆SN_木板隔間牆)(新隔間牆塗示中灰SN_新隔間牆塗示中灰)
        '不是abctemp.dwt檔 '不繪製圖框
        On Error Resume Next
        '畫圖前準備
        idDrawAShow()

        ' This is the last variant in the module. It keeps the same fourteen recolourings and adds
        ' a layer with its own name, followed by the same optional DesignCenter step.
        Dim acadObj As AcadLayer

        acadObj = ThisDrawing.Layers.Item("0_原結構牆柱")
        acadObj.color = CType(14, AcColor)

        acadObj = ThisDrawing.Layers.Item("0_原隔間牆")
        acadObj.color = CType(14, AcColor)

        acadObj = ThisDrawing.Layers.Item("0_原輕隔間牆")
        acadObj.color = CType(14, AcColor)

        acadObj = ThisDrawing.Layers.Item("0_原磚隔間牆")
        acadObj.color = CType(14, AcColor)

        acadObj = ThisDrawing.Layers.Item("0_原RC隔間牆")
        acadObj.color = CType(14, AcColor)

        acadObj = ThisDrawing.Layers.Item("0_原玻璃隔間牆")
        acadObj.color = CType(14, AcColor)

        acadObj = ThisDrawing.Layers.Item("0_原木板隔間牆")
        acadObj.color = CType(14, AcColor)

        acadObj = Nothing
        acadObj = ThisDrawing.Layers.Item("0_結構牆柱")
        acadObj.color = AcColor.acRed

        acadObj = ThisDrawing.Layers.Item("0_隔間牆")
        acadObj.color = AcColor.acRed

        acadObj = ThisDrawing.Layers.Item("0_輕隔間牆")
        acadObj.color = AcColor.acRed

        acadObj = ThisDrawing.Layers.Item("0_磚隔間牆")
        acadObj.color = AcColor.acRed

        acadObj = ThisDrawing.Layers.Item("0_RC隔間牆")
        acadObj.color = AcColor.acRed

        acadObj = ThisDrawing.Layers.Item("0_玻璃隔間牆")
        acadObj.color = AcColor.acRed

        acadObj = ThisDrawing.Layers.Item("0_木板隔間牆")
        acadObj.color = AcColor.acRed

        '新的隔間牆
        acadObj = ThisDrawing.Layers.Add("SN_新隔間牆塗示中灰")
        ' If the name already exists and Add still returns a layer, its colour, linetype and
        ' visibility are reset to these values.
        acadObj.color = AcColor.acRed
        acadObj.Linetype = "CONTINUOUS"
        acadObj.LayerOn = True
        acadObj.Freeze = False
        ' After this line, the next objects the user draws go onto the added layer.
        ThisDrawing.ActiveLayer = acadObj

        If idDrawADC = True Then
            ' The command string is queued to the command line of the active drawing, so
            ' DesignCenter opens in the document this routine has just changed.
            ThisDrawing.SendCommand("_adcenter" & Chr(13) & "_adcnavigate" & Chr(13) & "C:\室內設計中心\圖面型式\acadiso.pat" & Chr(13))
        End If

    End Sub
    '=============================================
End Module
