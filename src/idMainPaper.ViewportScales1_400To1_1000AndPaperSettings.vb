' Commands that prepare an AutoCAD layout for plotting. The five viewport commands share one
' sequence: switch to paper space, close DesignCenter, hide the W_視埠 layer, activate the floating
' viewport, zoom to extents, ask for a center point, zoom there, apply a paper-space-relative
' scale, set the matching .ctb plot style, and make W_圖說 current in red. Two paper commands stay
' on the sheet, zoom to 95% of all and set a color or custom plot style, while idDrawPaperDim sets
' up dimensioning in paper space. idDrawPaperVport turns W_視埠 back on after the scale commands hid
' it and makes it current. Apart from idDrawPaperVport, each command ends with a confirmation box.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.DatabaseServices
Imports Acad = Autodesk.AutoCAD.Interop.AcadApplication
Imports AcadApp = Autodesk.AutoCAD.ApplicationServices.Application
Imports System.Runtime.InteropServices

Partial Module idMainPaper

#Region "【視埠】設定"

    ''=================================================
    '''<summary>
    ''' (cmd) idDrawScaleVP1_400
    ''' 設定視埠： (出圖)圖面比例 1/400
    '''</summary>
    Public Sub idDrawScaleVP1_400()

        ' On Error Resume Next skips any failing step, such as a missing layer or a missing .ctb.
        ' The command still ends with the confirmation box. A cancelled pick ends the command.
        On Error Resume Next

        ' Paper space must be active first, because MSpace = True below only has meaning on a
        ' layout, where it switches into the floating viewport.
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ' SendCommand queues "_adcclose" on the command line, which closes the DesignCenter
        ' palette if it is open.
        ThisDrawing.SendCommand("_adcclose" & vbCr)

        '繪製視埠外框
        Dim oLayer1 As AcadLayer = ThisDrawing.Layers.Item("W_視埠")
        ' Color 9 has no named AcColor member, so the index is cast into the enumeration.
        oLayer1.color = CType(9, AcColor)
        oLayer1.Linetype = "CONTINUOUS"
        ' The viewport frames are hidden while the view is framed; idDrawPaperVport turns this
        ' layer back on.
        oLayer1.LayerOn = False
        ' With the viewport active, the zoom calls below change the model view inside it rather
        ' than the sheet; if no viewport exists, this line fails and is skipped, and the zooms act
        ' on the sheet instead.
        ThisDrawing.MSpace = True
        ' Zooming to extents first lets the user see the whole model when picking the center.
        AcadApp.AcadApplication.ZoomExtents()
        '
        Dim oResult1 As Object
        ' GetPoint returns a Variant array of three Doubles; on a cancel it raises an error, the
        ' assignment is skipped and oResult1 stays Nothing, which the next line checks.
        oResult1 = ThisDrawing.Utility.GetPoint(, "請選擇【圖形中心點】： ")
        If oResult1 Is Nothing Then Exit Sub
        '
        Dim oPoint1, oPoint2, oPoint3(2) As Double
        oPoint1 = oResult1(0)
        oPoint2 = oResult1(1)
        oPoint3(0) = oPoint1
        oPoint3(1) = oPoint2
        oPoint3(2) = 0
        Dim Junk As Double
        Junk = 1
        ' This recenters on the picked point with a value of 1, so the following relative zoom
        ' scales about that point; 0.025 is 10/400, so one paper-space unit shows 40 model units.
        ThisDrawing.Application.ZoomCenter(oPoint3, Junk)
        '
        AcadApp.AcadApplication.ZoomScaled(0.025, AcZoomScaleType.acZoomScaledRelativePSpace)
        ' The plot style name pairs with the scale; if the .ctb is not found, the assignment fails
        ' and the layout keeps its previous style.
        ThisDrawing.ActiveLayout.StyleSheet = "acad400.ctb"

        ' If W_圖說 is missing, Item raises, oLayer stays Nothing, every line using it is skipped,
        ' and the current layer is left unchanged.
        Dim oLayer As AcadLayer = ThisDrawing.Layers.Item("W_圖說")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        ' A frozen layer cannot be made current, so it is thawed before the next line.
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        '
        MsgBox("    出圖比例：1 / 400    ", MsgBoxStyle.OkOnly, "draleLia室內設計師")
        '
    End Sub


    ''=================================================
    '''<summary>
    ''' (cmd) idDrawScaleVP1_500
    ''' 設定視埠： (出圖)圖面比例 1/500
    '''</summary>
    Public Sub idDrawScaleVP1_500()

        On Error Resume Next

        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)

        '繪製視埠外框
        Dim oLayer1 As AcadLayer = ThisDrawing.Layers.Item("W_視埠")
        oLayer1.color = CType(9, AcColor)
        oLayer1.Linetype = "CONTINUOUS"
        oLayer1.LayerOn = False
        ThisDrawing.MSpace = True
        AcadApp.AcadApplication.ZoomExtents()
        '
        Dim oResult1 As Object
        oResult1 = ThisDrawing.Utility.GetPoint(, "請選擇【圖形中心點】： ")
        If oResult1 Is Nothing Then Exit Sub
        '
        Dim oPoint1, oPoint2, oPoint3(2) As Double
        oPoint1 = oResult1(0)
        oPoint2 = oResult1(1)
        oPoint3(0) = oPoint1
        oPoint3(1) = oPoint2
        oPoint3(2) = 0
        Dim Junk As Double
        Junk = 1
        ' Same sequence as idDrawScaleVP1_400; the factor 0.02 that follows is 10/500, so one
        ' paper-space unit shows 50 model units.
        ThisDrawing.Application.ZoomCenter(oPoint3, Junk)
        '
        AcadApp.AcadApplication.ZoomScaled(0.02, AcZoomScaleType.acZoomScaledRelativePSpace)
        ThisDrawing.ActiveLayout.StyleSheet = "acad500.ctb"

        Dim oLayer As AcadLayer = ThisDrawing.Layers.Item("W_圖說")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        '
        MsgBox("    出圖比例：1 / 500    ", MsgBoxStyle.OkOnly, "draleLia室內設計師")
        '
    End Sub


    ''=================================================
    '''<summary>
    ''' (cmd) idDrawScaleVP1_600
    ''' 設定視埠： (出圖)圖面比例 1/600
    '''</summary>
    Public Sub idDrawScaleVP1_600()

        On Error Resume Next

        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)

        '繪製視埠外框
        Dim oLayer1 As AcadLayer = ThisDrawing.Layers.Item("W_視埠")
        oLayer1.color = CType(9, AcColor)
        oLayer1.Linetype = "CONTINUOUS"
        oLayer1.LayerOn = False
        ThisDrawing.MSpace = True
        AcadApp.AcadApplication.ZoomExtents()
        '
        Dim oResult1 As Object
        oResult1 = ThisDrawing.Utility.GetPoint(, "請選擇【圖形中心點】： ")
        If oResult1 Is Nothing Then Exit Sub
        '
        Dim oPoint1, oPoint2, oPoint3(2) As Double
        oPoint1 = oResult1(0)
        oPoint2 = oResult1(1)
        oPoint3(0) = oPoint1
        oPoint3(1) = oPoint2
        oPoint3(2) = 0
        Dim Junk As Double
        Junk = 1
        ' Same sequence; 1 / 60 is 10/600, and VB's / operator gives a Double, so one paper-space
        ' unit shows 60 model units.
        ThisDrawing.Application.ZoomCenter(oPoint3, Junk)
        '
        AcadApp.AcadApplication.ZoomScaled(1 / 60, AcZoomScaleType.acZoomScaledRelativePSpace)
        ThisDrawing.ActiveLayout.StyleSheet = "acad600.ctb"

        Dim oLayer As AcadLayer = ThisDrawing.Layers.Item("W_圖說")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        '
        MsgBox("    出圖比例：1 / 600    ", MsgBoxStyle.OkOnly, "draleLia室內設計師")
        '
    End Sub


    ''=================================================
    '''<summary>
    ''' (cmd) idDrawScaleVP1_800
    ''' 設定視埠： (出圖)圖面比例 1/800
    '''</summary>
    Public Sub idDrawScaleVP1_800()

        On Error Resume Next

        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)

        '繪製視埠外框
        Dim oLayer1 As AcadLayer = ThisDrawing.Layers.Item("W_視埠")
        oLayer1.color = CType(9, AcColor)
        oLayer1.Linetype = "CONTINUOUS"
        oLayer1.LayerOn = False
        ThisDrawing.MSpace = True
        AcadApp.AcadApplication.ZoomExtents()
        '
        Dim oResult1 As Object
        oResult1 = ThisDrawing.Utility.GetPoint(, "請選擇【圖形中心點】： ")
        If oResult1 Is Nothing Then Exit Sub
        '
        Dim oPoint1, oPoint2, oPoint3(2) As Double
        oPoint1 = oResult1(0)
        oPoint2 = oResult1(1)
        oPoint3(0) = oPoint1
        oPoint3(1) = oPoint2
        oPoint3(2) = 0
        Dim Junk As Double
        Junk = 1
        ' Same sequence; 1 / 80 is 10/800, so one paper-space unit shows 80 model units.
        ThisDrawing.Application.ZoomCenter(oPoint3, Junk)
        '
        AcadApp.AcadApplication.ZoomScaled(1 / 80, AcZoomScaleType.acZoomScaledRelativePSpace)
        ThisDrawing.ActiveLayout.StyleSheet = "acad800.ctb"

        Dim oLayer As AcadLayer = ThisDrawing.Layers.Item("W_圖說")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        '
        MsgBox("    出圖比例：1 / 800    ", MsgBoxStyle.OkOnly, "draleLia室內設計師")
        '
    End Sub


    ''=================================================
    '''<summary>
    ''' (cmd) idDrawScaleVP1_1000
    ''' 設定視埠： (出圖)圖面比例 1/1000
    '''</summary>
    Public Sub idDrawScaleVP1_1000()

        On Error Resume Next

        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)

        '繪製視埠外框
        Dim oLayer1 As AcadLayer = ThisDrawing.Layers.Item("W_視埠")
        oLayer1.color = CType(9, AcColor)
        oLayer1.Linetype = "CONTINUOUS"
        oLayer1.LayerOn = False
        ThisDrawing.MSpace = True
        AcadApp.AcadApplication.ZoomExtents()
        '
        Dim oResult1 As Object
        oResult1 = ThisDrawing.Utility.GetPoint(, "請選擇【圖形中心點】： ")
        If oResult1 Is Nothing Then Exit Sub
        '
        Dim oPoint1, oPoint2, oPoint3(2) As Double
        oPoint1 = oResult1(0)
        oPoint2 = oResult1(1)
        oPoint3(0) = oPoint1
        oPoint3(1) = oPoint2
        oPoint3(2) = 0
        Dim Junk As Double
        Junk = 1
        ' Same sequence; 1 / 100 is 10/1000, so one paper-space unit shows 100 model units.
        ThisDrawing.Application.ZoomCenter(oPoint3, Junk)
        '
        AcadApp.AcadApplication.ZoomScaled(1 / 100, AcZoomScaleType.acZoomScaledRelativePSpace)
        ThisDrawing.ActiveLayout.StyleSheet = "acad1000.ctb"

        Dim oLayer As AcadLayer = ThisDrawing.Layers.Item("W_圖說")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        '
        MsgBox("    出圖比例：1 / 1000   ", MsgBoxStyle.OkOnly, "draleLia室內設計師")
        '
    End Sub

#End Region

#Region "【置入圖紙】設定"

    ''=================================================
    '''<summary>
    ''' (cmd) idDrawPaperColor
    ''' 設定圖紙： 彩色出圖(圖紙空間) acadColor.ctb
    '''</summary>
    Public Sub idDrawPaperColor()

        On Error Resume Next

        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)

        '繪製圖紙外框
        Dim oLayer1 As AcadLayer = ThisDrawing.Layers.Item("W_視埠")
        oLayer1.color = CType(9, AcColor)
        oLayer1.Linetype = "CONTINUOUS"
        oLayer1.LayerOn = False
        ' Leaving the viewport keeps the later zooms on the sheet itself, so the model view framed
        ' by a scale command is not disturbed.
        ThisDrawing.MSpace = False
        '
        Dim oLayer As AcadLayer = ThisDrawing.Layers.Item("W_圖說")
        ' White here, where the scale commands set this layer to red.
        oLayer.color = AcColor.acWhite
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        '
        AcadApp.AcadApplication.ZoomAll()
        ' Zoom All fits the sheet, then the relative factor 0.95 shrinks the view to 95% to leave
        ' a margin around the sheet.
        AcadApp.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)

        ' Only the plot style and the message differ between idDrawPaperColor and
        ' idDrawPaperCustom.
        ThisDrawing.ActiveLayout.StyleSheet = "acadColor.ctb"
        '
        MsgBox("    彩色出圖型式 列印。   ", MsgBoxStyle.OkOnly, "draleLia室內設計師")
        '
    End Sub


    ''=================================================
    '''<summary>
    ''' (cmd) idDrawPaperCustom
    ''' 設定圖紙： 自定出圖(圖紙空間) acadCustom.ctb
    '''</summary>
    Public Sub idDrawPaperCustom()

        On Error Resume Next

        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)

        '繪製圖紙外框
        Dim oLayer1 As AcadLayer = ThisDrawing.Layers.Item("W_視埠")
        oLayer1.color = CType(9, AcColor)
        oLayer1.Linetype = "CONTINUOUS"
        oLayer1.LayerOn = False
        ' Same steps as idDrawPaperColor: the viewport layer is hidden and the sheet, not the
        ' viewport, stays active.
        ThisDrawing.MSpace = False
        '
        ' 切換圖層
        Dim oLayer As AcadLayer = ThisDrawing.Layers.Item("W_圖說")
        oLayer.color = AcColor.acWhite
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        '
        AcadApp.AcadApplication.ZoomAll()
        ' Same 95% framing as idDrawPaperColor, applied before the custom plot style.
        AcadApp.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        '
        ThisDrawing.ActiveLayout.StyleSheet = "acadCustom.ctb"
        '
        MsgBox("    自定出圖型式 列印。   ", MsgBoxStyle.OkOnly, "draleLia室內設計師")
        '
    End Sub


    ''=================================================
    '''<summary>
    ''' (cmd) idDrawPaperDim
    ''' 設定標註： 標註比例(圖紙空間) 
    '''</summary>
    Public Sub idDrawPaperDim()

        On Error Resume Next
        '
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        '
        ' 切換圖層
        Dim oLayer As AcadLayer = ThisDrawing.Layers.Add("W_標註尺寸")
        ' Add rather than Item is used, so the dimension layer is created when the drawing lacks
        ' it, unlike the layers the other commands look up.
        oLayer.color = CType(8, AcColor)
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ' The queued string sets TILEMODE 0 to force a layout, runs PSPACE to leave any active
        ' viewport, and sets DIMSCALE to 1 so paper-space dimensions use their nominal sizes; each
        ' space acts as Enter. The next line shows the toolbar named 標註.
        ThisDrawing.ActiveLayer = oLayer
        '
        ' 設定標註比例
        ThisDrawing.SendCommand("_tilemode 0 _.PSPACE _dimscale 1" & vbCr)
        '
        ThisDrawing.SendCommand("_-toolbar 標註 _s" & vbCr)
        '
        MsgBox("    標註比例：自動調整     " & vbCrLf & "    標註範圍：圖紙空間     ", MsgBoxStyle.OkOnly, "draleLia室內設計師")
        '
    End Sub


    ''=================================================
    '''<summary>
    ''' (cmd) idDrawPaperVport
    ''' 設定視埠： 視埠圖層(圖紙空間) W_視埠
    '''</summary>
    Public Sub idDrawPaperVport()

        On Error Resume Next

        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ' Unlike the other commands, this one ends with no confirmation box.
        ThisDrawing.SendCommand("_adcclose" & vbCr)

        '繪製視埠外框
        ThisDrawing.MSpace = False
        '
        Dim oLayer As AcadLayer = ThisDrawing.Layers.Item("W_圖說")
        ' W_圖說 is turned on but not thawed or made current here.
        oLayer.color = AcColor.acWhite
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        '
        Dim oLayer2 As AcadLayer = ThisDrawing.Layers.Item("W_圖框")
        ' W_圖框 is looked up with Item, so if it is missing these lines are skipped without effect.
        oLayer2.color = AcColor.acRed
        oLayer2.Linetype = "CONTINUOUS"
        oLayer2.LayerOn = True
        '
        Dim oLayer1 As AcadLayer = ThisDrawing.Layers.Item("W_視埠")
        ' The viewport layer goes from hidden to visible red, which reverses what the scale and
        ' paper commands set.
        oLayer1.color = AcColor.acRed
        oLayer1.Linetype = "CONTINUOUS"
        oLayer1.LayerOn = True
        oLayer1.Freeze = False
        ' Making W_視埠 current means new viewports are drawn on it, so the scale commands can hide
        ' their frames later.
        ThisDrawing.ActiveLayer = oLayer1

    End Sub

#End Region

End Module
