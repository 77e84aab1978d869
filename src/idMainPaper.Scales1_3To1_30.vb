' Sets up a paper-space layout for plotting at a fixed scale: 1:3, 1:4, 1:5, 1:6, 1:8, 1:10, 1:20
' or 1:30. Each sub runs the same sequence of steps. It hides the W_視埠 layer, enters the viewport
' to zoom model space to the scale, and sets the layout's plot style table to the matching
' acadN.ctb file. It then returns to paper space, makes the W_圖說 layer visible and current, and
' reframes the sheet. The subs share no state and need no call order, but each expects the active
' layout to contain a viewport it can switch into.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.ApplicationServices

Partial Module idMainPaper
    ''' <summary>
    ''' Handles the 1:3 case; the other subs differ only in the zoom factor, the .ctb name and the
    ''' message text.
    ''' </summary>
    Public Sub idDrawScale1_3()
        ' Any failing step is skipped and the next one runs. If a layer is missing, the property
        ' sets on it also fail and are skipped, while the zoom and style steps still take place.
        On Error Resume Next
        ' Paper space must be active before MSpace can switch into a viewport below.
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ' Sends the command that closes the DesignCenter palette.
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Dim mylay As AcadLayer
        ' W_視埠 gets color 9 and is turned off rather than frozen. AutoCAD then hides the viewport
        ' borders but still shows the model inside the viewport.
        mylay = ThisDrawing.Layers.Item("W_視埠")
        mylay.color = 9
        mylay.Linetype = "CONTINUOUS"
        mylay.LayerOn = False
        ' Activates model space inside the layout's viewport, so both zoom calls below act on that
        ' viewport and not on the sheet.
        ThisDrawing.MSpace = True
        ' ZoomScaled keeps the current view center, so zooming to extents first centers the scaled
        ' view on the drawing.
        Application.AcadApplication.ZoomExtents
        ' The factor relative to paper space is 10 divided by the scale denominator, here 10/3 ≈
        ' 3.3333. One model unit then displays as about 3.33 paper-space units.
        Application.AcadApplication.ZoomScaled(3.3333333333333335, AcZoomScaleType.acZoomScaledRelativePSpace)
        ' Sets the plot style table on the active layout, paired with the scale by name (acad3.ctb
        ' for 1:3).
        ThisDrawing.ActiveLayout.StyleSheet = "acad3.ctb"
        ' Leaves the viewport, so the zooms at the end reframe the paper sheet and not the model.
        ThisDrawing.MSpace = False
        '打開文字層
        mylay = Nothing
        ' mylay was set to Nothing just before this lookup. If W_圖說 does not exist, the failed
        ' lookup then leaves Nothing, and the settings below are not applied to W_視埠 again.
        mylay = ThisDrawing.Layers.Item("W_圖說")
        mylay.color = 7
        mylay.Linetype = "CONTINUOUS"
        mylay.LayerOn = True
        ' The layer is thawed before being made current, because a frozen layer cannot be the
        ' active layer.
        mylay.Freeze = False
        ' Making the layer current sends newly drawn objects to W_圖說.
        ThisDrawing.ActiveLayer = mylay
        Application.AcadApplication.ZoomAll
        ' After ZoomAll shows the whole sheet, shrinking the view to 0.95 leaves a 5% margin
        ' around it.
        Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        ' Tells the user which scale was applied; the sub continues only after OK is pressed.
        MsgBox("    出圖比例：1 / 3      ", MsgBoxStyle.OkOnly, "draleLia室內設計師")
    End Sub
    Public Sub idDrawScale1_4()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Dim mylay As AcadLayer
        mylay = ThisDrawing.Layers.Item("W_視埠")
        mylay.color = 9
        mylay.Linetype = "CONTINUOUS"
        mylay.LayerOn = False
        ThisDrawing.MSpace = True
        Application.AcadApplication.ZoomExtents
        ' 10/4 = 2.5, so one model unit shows as 2.5 paper-space units, paired with acad4.ctb.
        Application.AcadApplication.ZoomScaled(2.5, AcZoomScaleType.acZoomScaledRelativePSpace)
        ThisDrawing.ActiveLayout.StyleSheet = "acad4.ctb"
        ThisDrawing.MSpace = False
        '打開文字層
        mylay = Nothing
        mylay = ThisDrawing.Layers.Item("W_圖說")
        mylay.color = 7
        mylay.Linetype = "CONTINUOUS"
        mylay.LayerOn = True
        mylay.Freeze = False
        ThisDrawing.ActiveLayer = mylay
        Application.AcadApplication.ZoomAll
        Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        MsgBox("    出圖比例：1 / 4      ", MsgBoxStyle.OkOnly, "draleLia室內設計師")
    End Sub
    Public Sub idDrawScale1_5()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Dim mylay As AcadLayer
        mylay = ThisDrawing.Layers.Item("W_視埠")
        mylay.color = 9
        mylay.Linetype = "CONTINUOUS"
        mylay.LayerOn = False
        ThisDrawing.MSpace = True
        Application.AcadApplication.ZoomExtents
        ' 10/5 = 2.0 for the 1:5 scale.
        Application.AcadApplication.ZoomScaled(2.0, AcZoomScaleType.acZoomScaledRelativePSpace)
        ThisDrawing.ActiveLayout.StyleSheet = "acad5.ctb"
        ThisDrawing.MSpace = False
        '打開文字層
        mylay = Nothing
        mylay = ThisDrawing.Layers.Item("W_圖說")
        mylay.color = 7
        mylay.Linetype = "CONTINUOUS"
        mylay.LayerOn = True
        mylay.Freeze = False
        ThisDrawing.ActiveLayer = mylay
        Application.AcadApplication.ZoomAll
        Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        MsgBox("    出圖比例：1 / 5      ", MsgBoxStyle.OkOnly, "draleLia室內設計師")
    End Sub
    Public Sub idDrawScale1_6()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Dim mylay As AcadLayer
        mylay = ThisDrawing.Layers.Item("W_視埠")
        mylay.color = 9
        mylay.Linetype = "CONTINUOUS"
        mylay.LayerOn = False
        ThisDrawing.MSpace = True
        Application.AcadApplication.ZoomExtents
        ' 10/6 ≈ 1.6667 for 1:6.
        Application.AcadApplication.ZoomScaled(1.6666666666666667, AcZoomScaleType.acZoomScaledRelativePSpace)
        ThisDrawing.ActiveLayout.StyleSheet = "acad6.ctb"
        ThisDrawing.MSpace = False
        '打開文字層
        mylay = Nothing
        mylay = ThisDrawing.Layers.Item("W_圖說")
        mylay.color = 7
        mylay.Linetype = "CONTINUOUS"
        mylay.LayerOn = True
        mylay.Freeze = False
        ThisDrawing.ActiveLayer = mylay
        Application.AcadApplication.ZoomAll
        Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        MsgBox("    出圖比例：1 / 6      ", MsgBoxStyle.OkOnly, "draleLia室內設計師")
    End Sub
    Public Sub idDrawScale1_8()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Dim mylay As AcadLayer
        mylay = ThisDrawing.Layers.Item("W_視埠")
        mylay.color = 9
        mylay.Linetype = "CONTINUOUS"
        mylay.LayerOn = False
        ThisDrawing.MSpace = True
        Application.AcadApplication.ZoomExtents
        ' 10/8 = 1.25 for 1:8.
        Application.AcadApplication.ZoomScaled(1.25, AcZoomScaleType.acZoomScaledRelativePSpace)
        ThisDrawing.ActiveLayout.StyleSheet = "acad8.ctb"
        ThisDrawing.MSpace = False
        '打開文字層
        mylay = Nothing
        mylay = ThisDrawing.Layers.Item("W_圖說")
        mylay.color = 7
        mylay.Linetype = "CONTINUOUS"
        mylay.LayerOn = True
        mylay.Freeze = False
        ThisDrawing.ActiveLayer = mylay
        Application.AcadApplication.ZoomAll
        Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        MsgBox("    出圖比例：1 / 8      ", MsgBoxStyle.OkOnly, "draleLia室內設計師")
    End Sub
    Public Sub idDrawScale1_10()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Dim mylay As AcadLayer
        mylay = ThisDrawing.Layers.Item("W_視埠")
        mylay.color = 9
        mylay.Linetype = "CONTINUOUS"
        mylay.LayerOn = False
        ThisDrawing.MSpace = True
        Application.AcadApplication.ZoomExtents
        ' At 1:10 the factor is exactly 1.0, so one model unit displays as one paper-space unit.
        Application.AcadApplication.ZoomScaled(1.0, AcZoomScaleType.acZoomScaledRelativePSpace)
        ThisDrawing.ActiveLayout.StyleSheet = "acad10.ctb"
        ThisDrawing.MSpace = False
        '打開文字層
        mylay = Nothing
        mylay = ThisDrawing.Layers.Item("W_圖說")
        mylay.color = 7
        mylay.Linetype = "CONTINUOUS"
        mylay.LayerOn = True
        mylay.Freeze = False
        ThisDrawing.ActiveLayer = mylay
        Application.AcadApplication.ZoomAll
        Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        MsgBox("    出圖比例：1 / 10     ", MsgBoxStyle.OkOnly, "draleLia室內設計師")
    End Sub
    Public Sub idDrawScale1_20()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Dim mylay As AcadLayer
        mylay = ThisDrawing.Layers.Item("W_視埠")
        mylay.color = 9
        mylay.Linetype = "CONTINUOUS"
        mylay.LayerOn = False
        ThisDrawing.MSpace = True
        Application.AcadApplication.ZoomExtents
        ' 10/20 = 0.5. Below 1:10 the factor drops under 1 and the model appears smaller than
        ' paper units.
        Application.AcadApplication.ZoomScaled(0.5, AcZoomScaleType.acZoomScaledRelativePSpace)
        ThisDrawing.ActiveLayout.StyleSheet = "acad20.ctb"
        ThisDrawing.MSpace = False
        '打開文字層
        mylay = Nothing
        mylay = ThisDrawing.Layers.Item("W_圖說")
        mylay.color = 7
        mylay.Linetype = "CONTINUOUS"
        mylay.LayerOn = True
        mylay.Freeze = False
        ThisDrawing.ActiveLayer = mylay
        Application.AcadApplication.ZoomAll
        Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        MsgBox("    出圖比例：1 / 20     ", MsgBoxStyle.OkOnly, "draleLia室內設計師")
    End Sub
    Public Sub idDrawScale1_30()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Dim mylay As AcadLayer
        mylay = ThisDrawing.Layers.Item("W_視埠")
        mylay.color = 9
        mylay.Linetype = "CONTINUOUS"
        mylay.LayerOn = False
        ThisDrawing.MSpace = True
        Application.AcadApplication.ZoomExtents
        ' 10/30 ≈ 0.3333, the smallest factor here, paired with acad30.ctb.
        Application.AcadApplication.ZoomScaled(0.3333333333333333, AcZoomScaleType.acZoomScaledRelativePSpace)
        ThisDrawing.ActiveLayout.StyleSheet = "acad30.ctb"
        ThisDrawing.MSpace = False
        '打開文字層
        mylay = Nothing
        mylay = ThisDrawing.Layers.Item("W_圖說")
        mylay.color = 7
        mylay.Linetype = "CONTINUOUS"
        mylay.LayerOn = True
        mylay.Freeze = False
        ThisDrawing.ActiveLayer = mylay
        Application.AcadApplication.ZoomAll
        Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        ' Same confirmation as the other subs, showing the 1:30 scale.
        MsgBox("    出圖比例：1 / 30     ", MsgBoxStyle.OkOnly, "draleLia室內設計師")
    End Sub
End Module
