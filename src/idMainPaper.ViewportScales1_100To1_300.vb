' Seven commands set up a layout for plotting at one fixed scale each, from 1/100 to 1/300. Every
' command takes the same path: switch to paper space, close DesignCenter and hide the W_視埠 layer,
' then activate model space inside the viewport. It then zooms to extents, asks the user for a
' centre point, centres the view there and applies a zoom factor relative to paper space. Finally
' it assigns the matching acadNNN.ctb plot style table, makes W_圖說 the visible current layer and
' shows the scale in a message box. No state is kept between calls; each command acts only on the
' active drawing.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports ThisApplication = Autodesk.AutoCAD.ApplicationServices.Application

Partial Module idMainPaper

    ''' <summary>
    ''' Produces the 1/100 setup. The six commands below repeat these steps exactly and differ only
    ''' in the ZoomScaled factor, the .ctb name and the message text, so any change to the shared
    ''' steps has to be made in all seven.
    ''' </summary>
    Public Sub idDrawScaleVP1_100()
        ' Every error is skipped, so a missing layer or an absent plot style does not stop the
        ' remaining steps. A cancelled pick ends the command.
        On Error Resume Next
        '-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*
        Dim vpPoint(2) As Double, VpHeight As Double, VpCenterX As Double, VpCentery As Double, s As Object
        '-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ' SendCommand passes the DesignCenter close command through the command line, with a
        ' carriage return to submit it.
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ' If the layer is missing, Item raises an error that is skipped, the variable stays
        ' Nothing, and the three property sets below fail silently as well.
        Dim idLayerName01 As AcadLayer = ThisDrawing.Layers.Item("W_視埠")
        idLayerName01.Color = 9
        idLayerName01.Linetype = "CONTINUOUS"
        idLayerName01.LayerOn = False
        '-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*
        ThisDrawing.MSpace = True
        ' Because model space is active inside the viewport, this zoom and the later ones change
        ' the viewport's view, not the layout sheet. Zooming to extents first puts the whole
        ' drawing on screen so the centre can be picked anywhere.
        ThisApplication.AcadApplication.ZoomExtents()
        s = ThisDrawing.Utility.GetPoint(, "請選擇【圖形中心點】： ")
        ' With errors skipped, a cancelled or failed GetPoint leaves s at its initial Nothing, and
        ' this check stops the command before any zoom or layer change happens.
        If s Is Nothing Then Exit Sub
        VpCenterX = s(0)
        VpCentery = s(1)
        vpPoint(0) = VpCenterX
        vpPoint(1) = VpCentery
        vpPoint(2) = 0
        VpHeight = 1
        ' Only the picked X and Y are used, and Z is forced to 0. The height of 1 is temporary:
        ' the scaled zoom on the next line sets the final magnification and keeps this centre.
        ThisDrawing.Application.ZoomCenter(vpPoint, VpHeight)
        ' The factor is 10 divided by the scale denominator: 10 / 100 = 0.1. With the
        ' relative-to-paper-space type, each drawing unit is shown at 0.1 paper units.
        ThisApplication.AcadApplication.ZoomScaled(0.1, AcZoomScaleType.acZoomScaledRelativePSpace)
        '-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*
        ThisDrawing.ActiveLayout.StyleSheet = "acad100.ctb"
        ' This layer is made current below, so its colour, linetype and visibility are reset here
        ' on every run.
        Dim idLayerName02 As AcadLayer = ThisDrawing.Layers.Item("W_圖說")
        idLayerName02.Color = AcColor.acRed
        idLayerName02.Linetype = "CONTINUOUS"
        idLayerName02.LayerOn = True
        ' The layer is thawed before it is made current, because the active layer cannot be
        ' frozen.
        idLayerName02.Freeze = False
        ' New objects drawn after the command land on this layer.
        ThisDrawing.ActiveLayer = idLayerName02
        MsgBox("    出圖比例：1 / 100    ", vbOKOnly, "draleLia室內設計師")
    End Sub
    ''' <summary>
    ''' Same steps as the 1/100 command; the scale-specific values are the factor, the .ctb name and
    ''' the message.
    ''' </summary>
    Public Sub idDrawScaleVP1_120()
        On Error Resume Next
        '-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*
        Dim vpPoint(2) As Double, VpHeight As Double, VpCenterX As Double, VpCentery As Double, s As Object
        '-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Dim idLayerName01 As AcadLayer = ThisDrawing.Layers.Item("W_視埠")
        ' 9 is an AutoCAD Color Index number, unlike the named acRed used for the other layer.
        idLayerName01.Color = 9
        idLayerName01.Linetype = "CONTINUOUS"
        idLayerName01.LayerOn = False
        '-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*
        ThisDrawing.MSpace = True
        ThisApplication.AcadApplication.ZoomExtents()
        s = ThisDrawing.Utility.GetPoint(, "請選擇【圖形中心點】： ")
        ' Same cancel handling as in the 1/100 command: s stays Nothing when no point is returned.
        If s Is Nothing Then Exit Sub
        VpCenterX = s(0)
        VpCentery = s(1)
        vpPoint(0) = VpCenterX
        vpPoint(1) = VpCentery
        vpPoint(2) = 0
        VpHeight = 1
        ThisDrawing.Application.ZoomCenter(vpPoint, VpHeight)
        ' 10 / 120 = 0.08333…, written with more digits than a Double keeps, so it rounds to the
        ' nearest Double.
        ThisApplication.AcadApplication.ZoomScaled(0.08333333333333333333333333333333, AcZoomScaleType.acZoomScaledRelativePSpace)
        '-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*
        ThisDrawing.ActiveLayout.StyleSheet = "acad120.ctb"
        ' The plot style table is assigned first and the annotation layer prepared after it; a
        ' missing acad120.ctb does not block this step.
        Dim idLayerName02 As AcadLayer = ThisDrawing.Layers.Item("W_圖說")
        idLayerName02.Color = AcColor.acRed
        idLayerName02.Linetype = "CONTINUOUS"
        idLayerName02.LayerOn = True
        idLayerName02.Freeze = False
        ThisDrawing.ActiveLayer = idLayerName02
        MsgBox("    出圖比例：1 / 120    ", vbOKOnly, "draleLia室內設計師")

    End Sub
    Public Sub idDrawScaleVP1_150()
        On Error Resume Next
        '-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*
        Dim vpPoint(2) As Double, VpHeight As Double, VpCenterX As Double, VpCentery As Double, s As Object
        '-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Dim idLayerName01 As AcadLayer = ThisDrawing.Layers.Item("W_視埠")
        idLayerName01.Color = 9
        idLayerName01.Linetype = "CONTINUOUS"
        idLayerName01.LayerOn = False
        '-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*
        ThisDrawing.MSpace = True
        ThisApplication.AcadApplication.ZoomExtents()
        s = ThisDrawing.Utility.GetPoint(, "請選擇【圖形中心點】： ")
        If s Is Nothing Then Exit Sub
        VpCenterX = s(0)
        VpCentery = s(1)
        vpPoint(0) = VpCenterX
        vpPoint(1) = VpCentery
        vpPoint(2) = 0
        VpHeight = 1
        ThisDrawing.Application.ZoomCenter(vpPoint, VpHeight)
        ' 10 / 150 = 0.06666…
        ThisApplication.AcadApplication.ZoomScaled(0.06666666666666666666666666666667, AcZoomScaleType.acZoomScaledRelativePSpace)
        '-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*
        ThisDrawing.ActiveLayout.StyleSheet = "acad150.ctb"
        Dim idLayerName02 As AcadLayer = ThisDrawing.Layers.Item("W_圖說")
        idLayerName02.Color = AcColor.acRed
        idLayerName02.Linetype = "CONTINUOUS"
        idLayerName02.LayerOn = True
        idLayerName02.Freeze = False
        ThisDrawing.ActiveLayer = idLayerName02
        ' The message is shown last, so it appears even if an earlier step failed silently.
        MsgBox("    出圖比例：1 / 150    ", vbOKOnly, "draleLia室內設計師")

    End Sub
    ''' <summary>
    ''' Same steps as the 1/100 command, with its own factor, .ctb name and message.
    ''' </summary>
    Public Sub idDrawScaleVP1_180()
        On Error Resume Next
        '-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*
        Dim vpPoint(2) As Double, VpHeight As Double, VpCenterX As Double, VpCentery As Double, s As Object
        '-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Dim idLayerName01 As AcadLayer = ThisDrawing.Layers.Item("W_視埠")
        idLayerName01.Color = 9
        idLayerName01.Linetype = "CONTINUOUS"
        idLayerName01.LayerOn = False
        '-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*
        ThisDrawing.MSpace = True
        ThisApplication.AcadApplication.ZoomExtents()
        s = ThisDrawing.Utility.GetPoint(, "請選擇【圖形中心點】： ")
        If s Is Nothing Then Exit Sub
        VpCenterX = s(0)
        VpCentery = s(1)
        vpPoint(0) = VpCenterX
        vpPoint(1) = VpCentery
        vpPoint(2) = 0
        VpHeight = 1
        ThisDrawing.Application.ZoomCenter(vpPoint, VpHeight)
        ' 10 / 180 = 0.05555…
        ThisApplication.AcadApplication.ZoomScaled(0.05555555555555555555555555555555, AcZoomScaleType.acZoomScaledRelativePSpace)
        '-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*
        ThisDrawing.ActiveLayout.StyleSheet = "acad180.ctb"
        Dim idLayerName02 As AcadLayer = ThisDrawing.Layers.Item("W_圖說")
        idLayerName02.Color = AcColor.acRed
        idLayerName02.Linetype = "CONTINUOUS"
        idLayerName02.LayerOn = True
        idLayerName02.Freeze = False
        ThisDrawing.ActiveLayer = idLayerName02
        MsgBox("    出圖比例：1 / 180    ", vbOKOnly, "draleLia室內設計師")

    End Sub
    Public Sub idDrawScaleVP1_200()
        On Error Resume Next
        '-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*
        Dim vpPoint(2) As Double, VpHeight As Double, VpCenterX As Double, VpCentery As Double, s As Object
        '-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Dim idLayerName01 As AcadLayer = ThisDrawing.Layers.Item("W_視埠")
        idLayerName01.Color = 9
        idLayerName01.Linetype = "CONTINUOUS"
        idLayerName01.LayerOn = False
        '-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*
        ThisDrawing.MSpace = True
        ThisApplication.AcadApplication.ZoomExtents()
        s = ThisDrawing.Utility.GetPoint(, "請選擇【圖形中心點】： ")
        If s Is Nothing Then Exit Sub
        VpCenterX = s(0)
        VpCentery = s(1)
        vpPoint(0) = VpCenterX
        vpPoint(1) = VpCentery
        vpPoint(2) = 0
        VpHeight = 1
        ThisDrawing.Application.ZoomCenter(vpPoint, VpHeight)
        ' 10 / 200 = 0.05 exactly.
        ThisApplication.AcadApplication.ZoomScaled(0.05, AcZoomScaleType.acZoomScaledRelativePSpace)
        '-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*
        ThisDrawing.ActiveLayout.StyleSheet = "acad200.ctb"
        Dim idLayerName02 As AcadLayer = ThisDrawing.Layers.Item("W_圖說")
        idLayerName02.Color = AcColor.acRed
        idLayerName02.Linetype = "CONTINUOUS"
        idLayerName02.LayerOn = True
        idLayerName02.Freeze = False
        ThisDrawing.ActiveLayer = idLayerName02
        MsgBox("    出圖比例：1 / 200    ", vbOKOnly, "draleLia室內設計師")

    End Sub
    ''' <summary>
    ''' Same steps as the 1/100 command, with its own factor, .ctb name and message.
    ''' </summary>
    Public Sub idDrawScaleVP1_250()
        On Error Resume Next
        '-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*
        Dim vpPoint(2) As Double, VpHeight As Double, VpCenterX As Double, VpCentery As Double, s As Object
        '-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Dim idLayerName01 As AcadLayer = ThisDrawing.Layers.Item("W_視埠")
        idLayerName01.Color = 9
        idLayerName01.Linetype = "CONTINUOUS"
        idLayerName01.LayerOn = False
        '-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*
        ThisDrawing.MSpace = True
        ThisApplication.AcadApplication.ZoomExtents()
        s = ThisDrawing.Utility.GetPoint(, "請選擇【圖形中心點】： ")
        If s Is Nothing Then Exit Sub
        VpCenterX = s(0)
        VpCentery = s(1)
        vpPoint(0) = VpCenterX
        vpPoint(1) = VpCentery
        vpPoint(2) = 0
        VpHeight = 1
        ThisDrawing.Application.ZoomCenter(vpPoint, VpHeight)
        ' 10 / 250 = 0.04.
        ThisApplication.AcadApplication.ZoomScaled(0.04, AcZoomScaleType.acZoomScaledRelativePSpace)
        '-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*
        ThisDrawing.ActiveLayout.StyleSheet = "acad250.ctb"
        Dim idLayerName02 As AcadLayer = ThisDrawing.Layers.Item("W_圖說")
        idLayerName02.Color = AcColor.acRed
        idLayerName02.Linetype = "CONTINUOUS"
        idLayerName02.LayerOn = True
        idLayerName02.Freeze = False
        ThisDrawing.ActiveLayer = idLayerName02
        MsgBox("    出圖比例：1 / 250    ", vbOKOnly, "draleLia室內設計師")

    End Sub
    ''' <summary>
    ''' Same steps as the 1/100 command, with its own factor, .ctb name and message.
    ''' </summary>
    Public Sub idDrawScaleVP1_300()
        On Error Resume Next
        '-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*
        Dim vpPoint(2) As Double, VpHeight As Double, VpCenterX As Double, VpCentery As Double, s As Object
        '-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Dim idLayerName01 As AcadLayer = ThisDrawing.Layers.Item("W_視埠")
        idLayerName01.Color = 9
        idLayerName01.Linetype = "CONTINUOUS"
        idLayerName01.LayerOn = False
        '-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*
        ThisDrawing.MSpace = True
        ' The model space view is reset to extents on every run, so the outcome does not depend on
        ' the view left by an earlier scale command.
        ThisApplication.AcadApplication.ZoomExtents()
        s = ThisDrawing.Utility.GetPoint(, "請選擇【圖形中心點】： ")
        If s Is Nothing Then Exit Sub
        VpCenterX = s(0)
        VpCentery = s(1)
        vpPoint(0) = VpCenterX
        vpPoint(1) = VpCentery
        vpPoint(2) = 0
        VpHeight = 1
        ThisDrawing.Application.ZoomCenter(vpPoint, VpHeight)
        ' 10 / 300 = 0.03333…, written with fewer digits than the 1/120 and 1/150 factors.
        ThisApplication.AcadApplication.ZoomScaled(0.0333333333333333333333333333, AcZoomScaleType.acZoomScaledRelativePSpace)
        '-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*
        ThisDrawing.ActiveLayout.StyleSheet = "acad300.ctb"
        Dim idLayerName02 As AcadLayer = ThisDrawing.Layers.Item("W_圖說")
        idLayerName02.Color = AcColor.acRed
        idLayerName02.Linetype = "CONTINUOUS"
        ' The layer is turned on and thawed, so annotation placed on it is visible.
        idLayerName02.LayerOn = True
        idLayerName02.Freeze = False
        ThisDrawing.ActiveLayer = idLayerName02
        MsgBox("    出圖比例：1 / 300    ", vbOKOnly, "draleLia室內設計師")

    End Sub

End Module
