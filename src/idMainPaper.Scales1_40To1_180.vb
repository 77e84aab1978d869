' Each routine sets up the active drawing's paper space layout for one fixed plot scale, from 1/40
' to 1/180, and they differ only in three scale-dependent values. Each routine first turns off
' layer W_視埠 and goes into model space through a viewport. There it zooms to the drawing extents
' and then applies a zoom factor relative to paper space. It assigns a matching plot style table,
' returns to paper space, and makes layer W_圖說 visible and current. It ends with a zoom-all, a
' slight zoom-out and a message box naming the scale.
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainPaper

    ''' <summary>
    ''' Reference version of the sequence; the seven routines below repeat it step for step, so a
    ''' change to one step usually has to be copied into all eight.
    ''' </summary>
    Public Sub idDrawScale1_40()
        ' Every failing call is skipped and execution continues, so a missing layer, viewport or
        ' style file gives no error and the routine still reaches its closing message.
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ' The command is queued on the command line with a carriage return to execute it; it runs
        ' alongside the COM calls that follow.
        ThisDrawing.SendCommand("_adcclose" & vbCr)

        Dim lyr As Autodesk.AutoCAD.Interop.Common.AcadLayer
        ' If the layer does not exist, Item raises an error, lyr stays Nothing and the property
        ' assignments below fail silently.
        lyr = ThisDrawing.Layers.Item("W_視埠")
        lyr.color = CType(9, AcColor)
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = False
        ' Switching to model space makes the following zooms act inside a viewport rather than on
        ' the paper sheet.
        ThisDrawing.MSpace = True
        ' Zooming to extents first centres the view on all model geometry, so the scaled zoom that
        ' follows keeps that centre and only fixes the magnification.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        ' The factor is 10 divided by the scale denominator: 10/40 = 0.25 here, and likewise 0.2
        ' for 1/50 and 0.1 for 1/100.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.25, AcZoomScaleType.acZoomScaledRelativePSpace)
        ' The style table is set on the layout, not the viewport, so setting it while still in
        ' model space has the same effect.
        ThisDrawing.ActiveLayout.StyleSheet = "acad40.ctb"

        ' Returns to paper space so the rest of the routine acts on the sheet itself.
        ThisDrawing.MSpace = False
        ' Clearing lyr matters because, under Resume Next, a failed lookup of W_圖說 would otherwise
        ' leave lyr pointing at W_視埠, which would then be turned back on and made current.
        lyr = Nothing
        lyr = ThisDrawing.Layers.Item("W_圖說")
        lyr.color = AcColor.acWhite
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ' Making the layer current means anything drawn after the routine lands on it.
        ThisDrawing.ActiveLayer = lyr

        ' ZoomAll here acts on the paper space view, because MSpace is False again at this point.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomAll()
        ' A relative factor of 0.95 zooms out by 5 percent, leaving a small margin around the
        ' whole sheet.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        ' The message box blocks the caller until it is dismissed.
        MsgBox("    出圖比例：1 / 40     ", MsgBoxStyle.OkOnly, "draleLia室內設計師")
    End Sub

    ''' <summary>
    ''' Same sequence as the 1/40 routine; only the zoom factor, the style table and the message
    ''' differ.
    ''' </summary>
    Public Sub idDrawScale1_50()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)

        Dim lyr As Autodesk.AutoCAD.Interop.Common.AcadLayer
        lyr = ThisDrawing.Layers.Item("W_視埠")
        lyr.color = CType(9, AcColor)
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = False
        ThisDrawing.MSpace = True
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        ' 10/50 = 0.2.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.2, AcZoomScaleType.acZoomScaledRelativePSpace)
        ' The table name follows the pattern "acad" plus the scale denominator.
        ThisDrawing.ActiveLayout.StyleSheet = "acad50.ctb"

        ThisDrawing.MSpace = False
        lyr = Nothing
        lyr = ThisDrawing.Layers.Item("W_圖說")
        lyr.color = AcColor.acWhite
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr

        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomAll()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        MsgBox("    出圖比例：1 / 50     ", MsgBoxStyle.OkOnly, "draleLia室內設計師")
    End Sub

    ''' <summary>
    ''' Same sequence, for 1/60.
    ''' </summary>
    Public Sub idDrawScale1_60()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)

        Dim lyr As Autodesk.AutoCAD.Interop.Common.AcadLayer
        lyr = ThisDrawing.Layers.Item("W_視埠")
        lyr.color = CType(9, AcColor)
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = False
        ThisDrawing.MSpace = True
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        ' Written as a fraction because 10/60 has no exact decimal form; VB's / operator yields a
        ' Double here, not an integer 0.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(1 / 6, AcZoomScaleType.acZoomScaledRelativePSpace)
        ThisDrawing.ActiveLayout.StyleSheet = "acad60.ctb"

        ThisDrawing.MSpace = False
        lyr = Nothing
        lyr = ThisDrawing.Layers.Item("W_圖說")
        lyr.color = AcColor.acWhite
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr

        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomAll()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        MsgBox("    出圖比例：1 / 60     ", MsgBoxStyle.OkOnly, "draleLia室內設計師")
    End Sub

    ''' <summary>
    ''' Same sequence, for 1/80.
    ''' </summary>
    Public Sub idDrawScale1_80()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)

        Dim lyr As Autodesk.AutoCAD.Interop.Common.AcadLayer
        lyr = ThisDrawing.Layers.Item("W_視埠")
        lyr.color = CType(9, AcColor)
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = False
        ThisDrawing.MSpace = True
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        ' 10/80 = 0.125.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.125, AcZoomScaleType.acZoomScaledRelativePSpace)
        ThisDrawing.ActiveLayout.StyleSheet = "acad80.ctb"

        ThisDrawing.MSpace = False
        lyr = Nothing
        lyr = ThisDrawing.Layers.Item("W_圖說")
        lyr.color = AcColor.acWhite
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr

        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomAll()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        MsgBox("    出圖比例：1 / 80     ", MsgBoxStyle.OkOnly, "draleLia室內設計師")
    End Sub

    ''' <summary>
    ''' Same sequence, for 1/100.
    ''' </summary>
    Public Sub idDrawScale1_100()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)

        Dim lyr As Autodesk.AutoCAD.Interop.Common.AcadLayer
        lyr = ThisDrawing.Layers.Item("W_視埠")
        lyr.color = CType(9, AcColor)
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = False
        ThisDrawing.MSpace = True
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        ' 10/100 = 0.1.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.1, AcZoomScaleType.acZoomScaledRelativePSpace)
        ThisDrawing.ActiveLayout.StyleSheet = "acad100.ctb"

        ThisDrawing.MSpace = False
        lyr = Nothing
        lyr = ThisDrawing.Layers.Item("W_圖說")
        lyr.color = AcColor.acWhite
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr

        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomAll()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        ' This message has one less trailing space than the two-digit scales, so the text keeps
        ' the same length.
        MsgBox("    出圖比例：1 / 100    ", MsgBoxStyle.OkOnly, "draleLia室內設計師")
    End Sub

    ''' <summary>
    ''' Same sequence, for 1/120.
    ''' </summary>
    Public Sub idDrawScale1_120()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)

        Dim lyr As Autodesk.AutoCAD.Interop.Common.AcadLayer
        lyr = ThisDrawing.Layers.Item("W_視埠")
        lyr.color = CType(9, AcColor)
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = False
        ThisDrawing.MSpace = True
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        ' 10/120 = 1/12, about 0.0833.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(1 / 12, AcZoomScaleType.acZoomScaledRelativePSpace)
        ThisDrawing.ActiveLayout.StyleSheet = "acad120.ctb"

        ThisDrawing.MSpace = False
        lyr = Nothing
        lyr = ThisDrawing.Layers.Item("W_圖說")
        lyr.color = AcColor.acWhite
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr

        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomAll()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        MsgBox("    出圖比例：1 / 120    ", MsgBoxStyle.OkOnly, "draleLia室內設計師")
    End Sub

    ''' <summary>
    ''' Same sequence, for 1/150.
    ''' </summary>
    Public Sub idDrawScale1_150()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)

        Dim lyr As Autodesk.AutoCAD.Interop.Common.AcadLayer
        lyr = ThisDrawing.Layers.Item("W_視埠")
        lyr.color = CType(9, AcColor)
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = False
        ThisDrawing.MSpace = True
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        ' 10/150 = 1/15, about 0.0667.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(1 / 15, AcZoomScaleType.acZoomScaledRelativePSpace)
        ThisDrawing.ActiveLayout.StyleSheet = "acad150.ctb"

        ThisDrawing.MSpace = False
        lyr = Nothing
        lyr = ThisDrawing.Layers.Item("W_圖說")
        lyr.color = AcColor.acWhite
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr

        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomAll()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        MsgBox("    出圖比例：1 / 150    ", MsgBoxStyle.OkOnly, "draleLia室內設計師")
    End Sub

    ''' <summary>
    ''' Same sequence, for 1/180, the smallest scale in this module.
    ''' </summary>
    Public Sub idDrawScale1_180()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)

        Dim lyr As Autodesk.AutoCAD.Interop.Common.AcadLayer
        lyr = ThisDrawing.Layers.Item("W_視埠")
        lyr.color = CType(9, AcColor)
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = False
        ThisDrawing.MSpace = True
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        ' 10/180 = 1/18, about 0.0556; a larger denominator gives a smaller factor, so more of the
        ' model fits in the viewport.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(1 / 18, AcZoomScaleType.acZoomScaledRelativePSpace)
        ThisDrawing.ActiveLayout.StyleSheet = "acad180.ctb"

        ThisDrawing.MSpace = False
        ' Same reset as in the other routines, so a failed lookup cannot leave the W_視埠 layer
        ' switched on and made current.
        lyr = Nothing
        lyr = ThisDrawing.Layers.Item("W_圖說")
        lyr.color = AcColor.acWhite
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr

        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomAll()
        ' Same 5 percent zoom-out on the paper sheet as in every other routine.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        MsgBox("    出圖比例：1 / 180    ", MsgBoxStyle.OkOnly, "draleLia室內設計師")
    End Sub

End Module
