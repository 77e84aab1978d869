' Sets up the current layout's viewport at a fixed plot scale, with one public routine for each
' scale from 1:10 to 1:80. Every routine runs the same steps in the same order. It hides the
' viewport-border layer, works in model space through the viewport, and zooms to extents so the
' user can pick a centre point. It then centres on that point, applies a zoom factor relative to
' paper space, assigns a plot style table, and makes the annotation layer current. The zoom factor
' is always 10 divided by the scale's denominator, and the style table name and the closing
' message carry that same denominator. The routines share no state and work only on the active
' drawing.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainPaper

    Public Sub idDrawScaleVP1_10()
        ' Any failure is skipped silently and the next step still runs. This covers a missing
        ' layer or a missing style file. The user still gets the scale message even if a step
        ' failed. A cancelled point pick ends the command.
        On Error Resume Next
        Dim ly As AcadLayer
        Dim mypnt As Object
        Dim ss1(2) As Double

        ' Paper space comes first, so the MSpace flag below then works in model space through a
        ' viewport of the current layout, and the zooms act on that viewport's view.
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ' The viewport-border layer gets colour index 9 and is turned off, which hides anything
        ' drawn on it while the view is set up.
        ly = ThisDrawing.Layers.Item("W_視埠")
        ly.color = CType(9, AcColor)
        ly.Linetype = "CONTINUOUS"
        ly.LayerOn = False

        ThisDrawing.MSpace = True

        ' Zooming to extents before asking for the point shows the whole model, so the user can
        ' pick the centre anywhere in it.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()

        mypnt = ThisDrawing.Utility.GetPoint(, "請選擇【圖形中心點】： ")
        If mypnt Is Nothing Then Exit Sub
        ' Z is always forced to 0.
        ss1(0) = mypnt(0) : ss1(1) = mypnt(1) : ss1(2) = 0
        ' A magnification of 1.0 only moves the view centre to the picked point without changing
        ' its size. The scaled zoom that follows zooms about the view centre, so the picked point
        ' stays in the middle of the viewport.
        ThisDrawing.Application.ZoomCenter(ss1, 1.0)

        ' A factor of 1.0 relative to paper space (1XP) makes one paper unit show one model unit.
        ' This is the 1:10 case of the rule factor = 10 / denominator.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(1.0, AcZoomScaleType.acZoomScaledRelativePSpace)

        ThisDrawing.ActiveLayout.StyleSheet = "acad10.ctb"
        ' Under On Error Resume Next, a failed Item call leaves the variable unassigned. Clearing
        ' it makes the property sets below fail and get skipped if the annotation layer is
        ' missing. Without it, they would recolour the viewport layer and make it current.
        ly = Nothing
        ly = ThisDrawing.Layers.Item("W_圖說")
        ly.color = AcColor.acRed
        ly.Linetype = "CONTINUOUS"
        ly.LayerOn = True
        ' The layer is thawed before it is made current, because a frozen layer cannot be the
        ' current layer.
        ly.Freeze = False
        ' The annotation layer is made current last, so anything the user draws after the command
        ' goes onto it.
        ThisDrawing.ActiveLayer = ly

        MsgBox("    出圖比例：1 / 10     ", MsgBoxStyle.OkOnly, "draleLia室內設計師")


    End Sub



    Public Sub idDrawScaleVP1_20()
        On Error Resume Next
        Dim ly As AcadLayer
        Dim mypnt As Object
        Dim ss1(2) As Double

        ' Same sequence as the 1:10 routine; only the zoom factor, the style table name and the
        ' message differ.
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ly = ThisDrawing.Layers.Item("W_視埠")
        ly.color = CType(9, AcColor)
        ly.Linetype = "CONTINUOUS"
        ly.LayerOn = False

        ThisDrawing.MSpace = True

        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()

        mypnt = ThisDrawing.Utility.GetPoint(, "請選擇【圖形中心點】： ")
        ' If the pick is cancelled here, the viewport layer is already off and the viewport is in
        ' model space. The style table and the current layer are left as they were.
        If mypnt Is Nothing Then Exit Sub
        ss1(0) = mypnt(0) : ss1(1) = mypnt(1) : ss1(2) = 0
        ThisDrawing.Application.ZoomCenter(ss1, 1.0)

        ' 10 / 20 = 0.5, so each paper unit shows two model units (0.5XP).
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.5, AcZoomScaleType.acZoomScaledRelativePSpace)

        ' The table name carries the same denominator as the zoom factor and the message, so all
        ' three must change together when a scale is edited or added.
        ThisDrawing.ActiveLayout.StyleSheet = "acad20.ctb"
        ly = Nothing
        ly = ThisDrawing.Layers.Item("W_圖說")
        ly.color = AcColor.acRed
        ly.Linetype = "CONTINUOUS"
        ly.LayerOn = True
        ly.Freeze = False
        ThisDrawing.ActiveLayer = ly

        MsgBox("    出圖比例：1 / 20     ", MsgBoxStyle.OkOnly, "draleLia室內設計師")


    End Sub

    Public Sub idDrawScaleVP1_30()
        On Error Resume Next
        Dim ly As AcadLayer
        Dim mypnt As Object
        Dim ss1(2) As Double

        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ly = ThisDrawing.Layers.Item("W_視埠")
        ly.color = CType(9, AcColor)
        ly.Linetype = "CONTINUOUS"
        ly.LayerOn = False

        ThisDrawing.MSpace = True

        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()

        mypnt = ThisDrawing.Utility.GetPoint(, "請選擇【圖形中心點】： ")
        If mypnt Is Nothing Then Exit Sub
        ss1(0) = mypnt(0) : ss1(1) = mypnt(1) : ss1(2) = 0
        ThisDrawing.Application.ZoomCenter(ss1, 1.0)

        ' VB's / operator divides in floating point, so 1 / 3 gives about 0.3333 rather than
        ' integer 0. That matches 10 / 30.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(1 / 3, AcZoomScaleType.acZoomScaledRelativePSpace)

        ThisDrawing.ActiveLayout.StyleSheet = "acad30.ctb"
        ly = Nothing
        ly = ThisDrawing.Layers.Item("W_圖說")
        ly.color = AcColor.acRed
        ly.Linetype = "CONTINUOUS"
        ly.LayerOn = True
        ly.Freeze = False
        ThisDrawing.ActiveLayer = ly

        MsgBox("    出圖比例：1 / 30     ", MsgBoxStyle.OkOnly, "draleLia室內設計師")


    End Sub

    Public Sub idDrawScaleVP1_40()
        On Error Resume Next
        Dim ly As AcadLayer
        Dim mypnt As Object
        Dim ss1(2) As Double

        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ly = ThisDrawing.Layers.Item("W_視埠")
        ly.color = CType(9, AcColor)
        ly.Linetype = "CONTINUOUS"
        ly.LayerOn = False

        ThisDrawing.MSpace = True

        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()

        mypnt = ThisDrawing.Utility.GetPoint(, "請選擇【圖形中心點】： ")
        If mypnt Is Nothing Then Exit Sub
        ss1(0) = mypnt(0) : ss1(1) = mypnt(1) : ss1(2) = 0
        ThisDrawing.Application.ZoomCenter(ss1, 1.0)

        ' 10 / 40 = 0.25, so each paper unit shows four model units.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(1 / 4, AcZoomScaleType.acZoomScaledRelativePSpace)

        ThisDrawing.ActiveLayout.StyleSheet = "acad40.ctb"
        ly = Nothing
        ly = ThisDrawing.Layers.Item("W_圖說")
        ly.color = AcColor.acRed
        ly.Linetype = "CONTINUOUS"
        ly.LayerOn = True
        ly.Freeze = False
        ThisDrawing.ActiveLayer = ly

        MsgBox("    出圖比例：1 / 40     ", MsgBoxStyle.OkOnly, "draleLia室內設計師")


    End Sub

    Public Sub idDrawScaleVP1_50()
        On Error Resume Next
        Dim ly As AcadLayer
        Dim mypnt As Object
        Dim ss1(2) As Double

        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ly = ThisDrawing.Layers.Item("W_視埠")
        ly.color = CType(9, AcColor)
        ly.Linetype = "CONTINUOUS"
        ly.LayerOn = False

        ThisDrawing.MSpace = True

        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()

        mypnt = ThisDrawing.Utility.GetPoint(, "請選擇【圖形中心點】： ")
        If mypnt Is Nothing Then Exit Sub
        ss1(0) = mypnt(0) : ss1(1) = mypnt(1) : ss1(2) = 0
        ThisDrawing.Application.ZoomCenter(ss1, 1.0)

        ' 10 / 50 = 0.2, so each paper unit shows five model units.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(1 / 5, AcZoomScaleType.acZoomScaledRelativePSpace)

        ThisDrawing.ActiveLayout.StyleSheet = "acad50.ctb"
        ly = Nothing
        ly = ThisDrawing.Layers.Item("W_圖說")
        ly.color = AcColor.acRed
        ly.Linetype = "CONTINUOUS"
        ly.LayerOn = True
        ly.Freeze = False
        ThisDrawing.ActiveLayer = ly

        MsgBox("    出圖比例：1 / 50     ", MsgBoxStyle.OkOnly, "draleLia室內設計師")


    End Sub

    Public Sub idDrawScaleVP1_60()
        On Error Resume Next
        Dim ly As AcadLayer
        Dim mypnt As Object
        Dim ss1(2) As Double

        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ly = ThisDrawing.Layers.Item("W_視埠")
        ly.color = CType(9, AcColor)
        ly.Linetype = "CONTINUOUS"
        ly.LayerOn = False

        ThisDrawing.MSpace = True

        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()

        mypnt = ThisDrawing.Utility.GetPoint(, "請選擇【圖形中心點】： ")
        If mypnt Is Nothing Then Exit Sub
        ss1(0) = mypnt(0) : ss1(1) = mypnt(1) : ss1(2) = 0
        ThisDrawing.Application.ZoomCenter(ss1, 1.0)

        ' 10 / 60 is about 0.1667, so each paper unit shows six model units.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(1 / 6, AcZoomScaleType.acZoomScaledRelativePSpace)

        ThisDrawing.ActiveLayout.StyleSheet = "acad60.ctb"
        ly = Nothing
        ly = ThisDrawing.Layers.Item("W_圖說")
        ly.color = AcColor.acRed
        ly.Linetype = "CONTINUOUS"
        ly.LayerOn = True
        ly.Freeze = False
        ' As in the other routines, this only takes effect if the layer lookup above succeeded.
        ' Otherwise the variable is Nothing and the assignment is skipped.
        ThisDrawing.ActiveLayer = ly

        MsgBox("    出圖比例：1 / 60     ", MsgBoxStyle.OkOnly, "draleLia室內設計師")


    End Sub

    Public Sub idDrawScaleVP1_80()
        On Error Resume Next
        Dim ly As AcadLayer
        Dim mypnt As Object
        Dim ss1(2) As Double

        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ly = ThisDrawing.Layers.Item("W_視埠")
        ly.color = CType(9, AcColor)
        ly.Linetype = "CONTINUOUS"
        ly.LayerOn = False

        ThisDrawing.MSpace = True

        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()

        mypnt = ThisDrawing.Utility.GetPoint(, "請選擇【圖形中心點】： ")
        If mypnt Is Nothing Then Exit Sub
        ss1(0) = mypnt(0) : ss1(1) = mypnt(1) : ss1(2) = 0
        ThisDrawing.Application.ZoomCenter(ss1, 1.0)

        ' 10 / 80 = 0.125, so each paper unit shows eight model units.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(1 / 8, AcZoomScaleType.acZoomScaledRelativePSpace)

        ThisDrawing.ActiveLayout.StyleSheet = "acad80.ctb"
        ly = Nothing
        ly = ThisDrawing.Layers.Item("W_圖說")
        ly.color = AcColor.acRed
        ly.Linetype = "CONTINUOUS"
        ly.LayerOn = True
        ly.Freeze = False
        ThisDrawing.ActiveLayer = ly

        ' The message appears even when earlier steps failed and were skipped, so it confirms only
        ' which routine ran, not that the viewport reached this scale.
        MsgBox("    出圖比例：1 / 80     ", MsgBoxStyle.OkOnly, "draleLia室內設計師")


    End Sub

End Module
