' Sets up a paper-space viewport to show the model at a fixed plot scale, with one public routine
' each for 1/1 to 1/6 and 1/8. Every routine runs the same steps in the same order. It hides the
' W_視埠 layer and steps into the viewport. It lets the user pick a center, zooms there and scales
' the view against paper space. It then assigns the matching plot style table, makes W_圖說 current
' and reports the scale. The routines keep no state of their own and act only on the active
' drawing, so the last one run decides the view, the layout's plot style table and the current
' layer.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry

Partial Module idMainPaper

#Region "出圖設定"
    ''' <summary>
    ''' Shows the model at 1/1: after centering on the picked point, the view is zoomed by 10
    ''' relative to paper space and acad1.ctb is assigned.
    ''' </summary>
    Public Sub idDrawScaleVP1_1()
        ' Any failure, such as a missing layer, is skipped silently, and the remaining steps still
        ' run. A cancelled pick ends the command.
        On Error Resume Next
        '-------------------------------------------------------
        Dim oLayer As AcadLayer
        ' Left untyped so it can hold the point array returned by GetPoint and still be compared
        ' with Nothing.
        Dim aPt
        '-------------------------------------------------------
        Dim IPr(2), IScP As Double

        ' Paper space must be active before MSpace is set, since MSpace switches into a viewport
        ' of the paper-space layout.
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ' Closes the DesignCenter palette through the command line, with vbCr acting as Enter.
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ' The layer gets color index 9 and a continuous linetype, and it is turned off, so objects
        ' on W_視埠 stay hidden while the view is set and afterwards.
        oLayer = ThisDrawing.Layers.Item("W_視埠")
        oLayer.color = CType(9, AcColor)
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = False
        ' Moves into the viewport so the zoom calls below change the viewport's view rather than
        ' the sheet.
        ThisDrawing.MSpace = True
        ' Zooms to extents so the whole model is visible when the user picks the center.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        aPt = ThisDrawing.Utility.GetPoint(Type.Missing, "請選擇【圖形中心點】： ")
        If aPt Is Nothing Then Exit Sub
        ' Only X and Y of the picked point are used; Z is set to 0.
        IPr(0) = aPt(0)
        IPr(1) = aPt(1)
        IPr(2) = 0.0
        ' Magnification 1 only centers the view; the ZoomScaled call after it sets the final size.
        IScP = 1.0
        ThisDrawing.Application.ZoomCenter(IPr, IScP)

        ' The factor is 10 divided by the scale denominator. Here 10 / 1 = 10, so one model unit
        ' spans 10 paper-space units.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(10.0, AcZoomScaleType.acZoomScaledRelativePSpace)
        '設定國家圖說表格
        ThisDrawing.ActiveLayout.StyleSheet = "acad1.ctb"
        oLayer = Nothing
        ' The layer is made red, continuous, on and thawed before it becomes current; thawing
        ' matters because a frozen layer cannot be made current. Objects drawn after the command
        ' go onto this layer.
        oLayer = ThisDrawing.Layers.Item("W_圖說")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        ' Reports the applied scale; the text must stay in step with the zoom factor and style
        ' table above.
        MsgBox("    出圖比例：1 / 1      ", , "draleLia室內設計師")
    End Sub

    ''' <summary>
    ''' Same steps as the 1/1 routine, for scale 1/2.
    ''' </summary>
    Public Sub idDrawScaleVP1_2()
        On Error Resume Next
        '-------------------------------------------------------
        Dim oLayer As AcadLayer
        Dim aPt
        '-------------------------------------------------------
        Dim IPr(2), IScP As Double

        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        oLayer = ThisDrawing.Layers.Item("W_視埠")
        oLayer.color = CType(9, AcColor)
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = False
        ThisDrawing.MSpace = True
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        aPt = ThisDrawing.Utility.GetPoint(Type.Missing, "請選擇【圖形中心點】： ")
        If aPt Is Nothing Then Exit Sub
        IPr(0) = aPt(0)
        IPr(1) = aPt(1)
        IPr(2) = 0.0
        IScP = 1.0
        ThisDrawing.Application.ZoomCenter(IPr, IScP)

        ' 10 / 2 = 5, so one model unit spans 5 paper-space units.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(5.0, AcZoomScaleType.acZoomScaledRelativePSpace)
        '設定國家圖說表格
        ThisDrawing.ActiveLayout.StyleSheet = "acad2.ctb"
        oLayer = Nothing
        oLayer = ThisDrawing.Layers.Item("W_圖說")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        MsgBox("    出圖比例：1 / 2      ", , "draleLia室內設計師")
    End Sub

    ''' <summary>
    ''' Same steps as the 1/1 routine, for scale 1/3.
    ''' </summary>
    Public Sub idDrawScaleVP1_3()
        On Error Resume Next
        '-------------------------------------------------------
        Dim oLayer As AcadLayer
        Dim aPt
        '-------------------------------------------------------
        Dim IPr(2), IScP As Double

        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        oLayer = ThisDrawing.Layers.Item("W_視埠")
        oLayer.color = CType(9, AcColor)
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = False
        ThisDrawing.MSpace = True
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        aPt = ThisDrawing.Utility.GetPoint(Type.Missing, "請選擇【圖形中心點】： ")
        If aPt Is Nothing Then Exit Sub
        IPr(0) = aPt(0)
        IPr(1) = aPt(1)
        IPr(2) = 0.0
        IScP = 1.0
        ThisDrawing.Application.ZoomCenter(IPr, IScP)

        ' 10 / 3 becomes 3.3333333333333335, the nearest Double to that quotient, so the view is
        ' as close to 1/3 as a Double allows.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(3.3333333333333335, AcZoomScaleType.acZoomScaledRelativePSpace)
        '設定國家圖說表格
        ThisDrawing.ActiveLayout.StyleSheet = "acad3.ctb"
        oLayer = Nothing
        oLayer = ThisDrawing.Layers.Item("W_圖說")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        MsgBox("    出圖比例：1 / 3      ", , "draleLia室內設計師")
    End Sub

    ''' <summary>
    ''' Same steps as the 1/1 routine, for scale 1/4.
    ''' </summary>
    Public Sub idDrawScaleVP1_4()
        On Error Resume Next
        '-------------------------------------------------------
        Dim oLayer As AcadLayer
        Dim aPt
        '-------------------------------------------------------
        Dim IPr(2), IScP As Double

        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        oLayer = ThisDrawing.Layers.Item("W_視埠")
        oLayer.color = CType(9, AcColor)
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = False
        ThisDrawing.MSpace = True
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        aPt = ThisDrawing.Utility.GetPoint(Type.Missing, "請選擇【圖形中心點】： ")
        If aPt Is Nothing Then Exit Sub
        IPr(0) = aPt(0)
        IPr(1) = aPt(1)
        IPr(2) = 0.0
        IScP = 1.0
        ThisDrawing.Application.ZoomCenter(IPr, IScP)

        ' 10 / 4 = 2.5, so one model unit spans 2.5 paper-space units.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(2.5, AcZoomScaleType.acZoomScaledRelativePSpace)
        '設定國家圖說表格
        ThisDrawing.ActiveLayout.StyleSheet = "acad4.ctb"
        oLayer = Nothing
        oLayer = ThisDrawing.Layers.Item("W_圖說")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        MsgBox("    出圖比例：1 / 4      ", , "draleLia室內設計師")
    End Sub

    ''' <summary>
    ''' Same steps as the 1/1 routine, for scale 1/5.
    ''' </summary>
    Public Sub idDrawScaleVP1_5()
        On Error Resume Next
        '-------------------------------------------------------
        Dim oLayer As AcadLayer
        Dim aPt
        '-------------------------------------------------------
        Dim IPr(2), IScP As Double

        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        oLayer = ThisDrawing.Layers.Item("W_視埠")
        oLayer.color = CType(9, AcColor)
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = False
        ThisDrawing.MSpace = True
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        aPt = ThisDrawing.Utility.GetPoint(Type.Missing, "請選擇【圖形中心點】： ")
        If aPt Is Nothing Then Exit Sub
        IPr(0) = aPt(0)
        IPr(1) = aPt(1)
        IPr(2) = 0.0
        IScP = 1.0
        ThisDrawing.Application.ZoomCenter(IPr, IScP)

        ' 10 / 5 = 2, so one model unit spans 2 paper-space units.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(2.0, AcZoomScaleType.acZoomScaledRelativePSpace)
        '設定國家圖說表格
        ThisDrawing.ActiveLayout.StyleSheet = "acad5.ctb"
        oLayer = Nothing
        oLayer = ThisDrawing.Layers.Item("W_圖說")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        MsgBox("    出圖比例：1 / 5      ", , "draleLia室內設計師")
    End Sub

    ''' <summary>
    ''' Same steps as the 1/1 routine, for scale 1/6.
    ''' </summary>
    Public Sub idDrawScaleVP1_6()
        On Error Resume Next
        '-------------------------------------------------------
        Dim oLayer As AcadLayer
        Dim aPt
        '-------------------------------------------------------
        Dim IPr(2), IScP As Double

        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        oLayer = ThisDrawing.Layers.Item("W_視埠")
        oLayer.color = CType(9, AcColor)
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = False
        ThisDrawing.MSpace = True
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        aPt = ThisDrawing.Utility.GetPoint(Type.Missing, "請選擇【圖形中心點】： ")
        If aPt Is Nothing Then Exit Sub
        IPr(0) = aPt(0)
        IPr(1) = aPt(1)
        IPr(2) = 0.0
        IScP = 1.0
        ThisDrawing.Application.ZoomCenter(IPr, IScP)

        ' 10 / 6 becomes 1.6666666666666667, the nearest Double to that quotient.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(1.6666666666666667, AcZoomScaleType.acZoomScaledRelativePSpace)
        '設定國家圖說表格
        ThisDrawing.ActiveLayout.StyleSheet = "acad6.ctb"
        oLayer = Nothing
        oLayer = ThisDrawing.Layers.Item("W_圖說")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        MsgBox("    出圖比例：1 / 6      ", , "draleLia室內設計師")
    End Sub

    ''' <summary>
    ''' Same steps as the 1/1 routine, for scale 1/8; this module has no 1/7 routine.
    ''' </summary>
    Public Sub idDrawScaleVP1_8()
        On Error Resume Next
        '-------------------------------------------------------
        Dim oLayer As AcadLayer
        Dim aPt
        '-------------------------------------------------------
        Dim IPr(2), IScP As Double

        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        oLayer = ThisDrawing.Layers.Item("W_視埠")
        oLayer.color = CType(9, AcColor)
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = False
        ThisDrawing.MSpace = True
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        aPt = ThisDrawing.Utility.GetPoint(Type.Missing, "請選擇【圖形中心點】： ")
        If aPt Is Nothing Then Exit Sub
        IPr(0) = aPt(0)
        IPr(1) = aPt(1)
        IPr(2) = 0.0
        IScP = 1.0
        ThisDrawing.Application.ZoomCenter(IPr, IScP)

        ' 10 / 8 = 1.25, so one model unit spans 1.25 paper-space units.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(1.25, AcZoomScaleType.acZoomScaledRelativePSpace)
        '設定國家圖說表格
        ThisDrawing.ActiveLayout.StyleSheet = "acad8.ctb"
        oLayer = Nothing
        oLayer = ThisDrawing.Layers.Item("W_圖說")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        ' As in every routine, the message closes the command once the layer and style table are
        ' set.
        MsgBox("    出圖比例：1 / 8      ", , "draleLia室內設計師")
    End Sub
#End Region


End Module
