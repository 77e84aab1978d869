' Sets up the current layout for plotting at one fixed drawing scale per public sub, from 1/200 to
' 1/1000. Each of the eight subs runs the same sequence. It switches to paper space, closes
' DesignCenter and turns off layer "W_視埠". It then zooms the model inside the floating viewport to
' the scale and assigns a matching plot style table. Last, it makes layer "W_圖說" visible and
' current and fits the sheet to the window. The subs differ only in the ZoomScaled factor, the
' .ctb name and the message text, so a change to the shared sequence must be repeated in all
' eight.
Option Explicit On
Imports Microsoft.VisualBasic
Imports System.Security
Imports System.Drawing
Imports System.Windows.Forms
Imports Microsoft.Win32

Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.LayerManager
Imports Autodesk.AutoCAD.EditorInput
Imports AcadApplication = Autodesk.AutoCAD.Interop.AcadApplication
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainPaper

	'出圖設定,視圖比例設定-------------------------------------------------------------
	Public Sub idDrawScale1_200()
		' Every step below runs under On Error Resume Next, so any failure is skipped silently and
		' the message box at the end still appears. If layer "W_視埠" is absent, oLayer stays
		' Nothing and its property sets do nothing. If "W_圖說" is absent, oLayer is Nothing, so no
		' layer is turned on or made current.
		On Error Resume Next

        ' Paper space has to be active first, because the MSpace toggle below only works from a
        ' layout that has a floating viewport.
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ' ADCCLOSE closes the DesignCenter palette, and the trailing vbCr ends the command line as
        ' if Enter were pressed.
        ThisDrawing.SendCommand("_adcclose" & vbCr)
		dim oLayer as Autodesk.AutoCAD.Interop.Common.AcadLayer
        oLayer = ThisDrawing.Layers.Item("W_視埠")
        ' Colour index 9 has no named AcColor member, so the integer is cast to the enum type.
        oLayer.color = CType(9, Autodesk.AutoCAD.Interop.Common.AcColor)
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = False
        ' Entering model space through the floating viewport makes the next two zooms change the
        ' viewport's view, not the sheet.
        ThisDrawing.MSpace = True
        ' ZoomExtents first centres the view on all model geometry, and the scaled zoom that
        ' follows zooms about that centre.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        ' With acZoomScaledRelativePSpace the factor is relative to paper-space units, and across
        ' these subs it always equals 10 divided by the scale denominator: 10/200 = 0.05 here,
        ' 10/1000 = 0.01 at the other end. When adding a scale, keep the factor, the .ctb name and
        ' the message in step.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.05, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelativePSpace)
        ' The plot style table name carries the same denominator as the sub, so 1/200 pairs with
        ' acad200.ctb.
        ThisDrawing.ActiveLayout.StyleSheet = "acad200.ctb"
        ' Returning to paper space here makes the later ZoomAll act on the whole layout, not on
        ' the viewport.
        ThisDrawing.MSpace = False
        ' Under On Error Resume Next a failed Layers.Item leaves the variable unchanged. Without
        ' this reset, the next lines would turn "W_視埠" back on and make it the current layer.
        oLayer = Nothing
        oLayer = ThisDrawing.Layers.Item("W_圖說")
        oLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acWhite
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        ' The layer is thawed before it becomes current, since AutoCAD refuses to make a frozen
        ' layer current.
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        ' ZoomAll fits the layout, then the relative 0.95 zoom shrinks the view by 5% to leave a
        ' margin around the sheet.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomAll()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)
        ' Reports the scale just applied, using the same denominator as the zoom factor and .ctb
        ' name above.
        MsgBox("    出圖比例：1 / 200    ", vbOKOnly, "draleLia室內設計師")
    End Sub
	''' <summary>
	''' Same sequence as idDrawScale1_200, with every step again run under On Error Resume Next.
	''' </summary>
	Public Sub idDrawScale1_250()
		On Error Resume Next

        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
		dim oLayer as Autodesk.AutoCAD.Interop.Common.AcadLayer
        oLayer = ThisDrawing.Layers.Item("W_視埠")
        oLayer.color = CType(9, Autodesk.AutoCAD.Interop.Common.AcColor)
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = False
        ThisDrawing.MSpace = True
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        ' 10/250 = 0.04, relative to paper-space units.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.04, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelativePSpace)
        ' Paired with the 0.04 factor above, as the 1/250 style table.
        ThisDrawing.ActiveLayout.StyleSheet = "acad250.ctb"
        ThisDrawing.MSpace = False
        oLayer = Nothing
        oLayer = ThisDrawing.Layers.Item("W_圖說")
        oLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acWhite
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomAll()
        ' Same 5% margin on the layout as in the other subs.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)
        MsgBox("    出圖比例：1 / 250    ", vbOKOnly, "draleLia室內設計師")
    End Sub
	''' <summary>
	''' Same sequence as idDrawScale1_200, for the 1/300 scale.
	''' </summary>
	Public Sub idDrawScale1_300()
		On Error Resume Next

        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
		dim oLayer as Autodesk.AutoCAD.Interop.Common.AcadLayer
        oLayer = ThisDrawing.Layers.Item("W_視埠")
        oLayer.color = CType(9, Autodesk.AutoCAD.Interop.Common.AcColor)
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = False
        ThisDrawing.MSpace = True
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        ' 10/300 = 1/30, written as the double nearest that value.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.033333333333333332, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelativePSpace)
        ' Must change together with the 1/30 factor above if the scale changes.
        ThisDrawing.ActiveLayout.StyleSheet = "acad300.ctb"
        ThisDrawing.MSpace = False
        oLayer = Nothing
        oLayer = ThisDrawing.Layers.Item("W_圖說")
        oLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acWhite
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomAll()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)
        MsgBox("    出圖比例：1 / 300    ", vbOKOnly, "draleLia室內設計師")
    End Sub
	''' <summary>
	''' Same sequence as idDrawScale1_200, for the 1/400 scale.
	''' </summary>
	Public Sub idDrawScale1_400()
		On Error Resume Next

        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
		dim oLayer as Autodesk.AutoCAD.Interop.Common.AcadLayer
        oLayer = ThisDrawing.Layers.Item("W_視埠")
        oLayer.color = CType(9, Autodesk.AutoCAD.Interop.Common.AcColor)
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = False
        ThisDrawing.MSpace = True
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        ' 10/400 = 0.025.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.025, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelativePSpace)
        ' Table for 1/400, matching the 0.025 factor.
        ThisDrawing.ActiveLayout.StyleSheet = "acad400.ctb"
        ThisDrawing.MSpace = False
        oLayer = Nothing
        oLayer = ThisDrawing.Layers.Item("W_圖說")
        oLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acWhite
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomAll()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)
        MsgBox("    出圖比例：1 / 400    ", vbOKOnly, "draleLia室內設計師")
    End Sub
	''' <summary>
	''' Same sequence as idDrawScale1_200, for the 1/500 scale.
	''' </summary>
	Public Sub idDrawScale1_500()
		On Error Resume Next

        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
		dim oLayer as Autodesk.AutoCAD.Interop.Common.AcadLayer
        oLayer = ThisDrawing.Layers.Item("W_視埠")
        oLayer.color = CType(9, Autodesk.AutoCAD.Interop.Common.AcColor)
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = False
        ThisDrawing.MSpace = True
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        ' 10/500 = 0.02.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.02, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelativePSpace)
        ' Table for 1/500, matching the 0.02 factor.
        ThisDrawing.ActiveLayout.StyleSheet = "acad500.ctb"
        ThisDrawing.MSpace = False
        oLayer = Nothing
        oLayer = ThisDrawing.Layers.Item("W_圖說")
        oLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acWhite
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomAll()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)
        MsgBox("    出圖比例：1 / 500    ", vbOKOnly, "draleLia室內設計師")
    End Sub
	''' <summary>
	''' Same sequence as idDrawScale1_200, for the 1/600 scale.
	''' </summary>
	Public Sub idDrawScale1_600()
		On Error Resume Next

        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
		dim oLayer as Autodesk.AutoCAD.Interop.Common.AcadLayer
        oLayer = ThisDrawing.Layers.Item("W_視埠")
        oLayer.color = CType(9, Autodesk.AutoCAD.Interop.Common.AcColor)
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = False
        ThisDrawing.MSpace = True
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        ' 10/600 = 1/60, written as the double nearest that value.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.016666666666666666, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelativePSpace)
        ' Table for 1/600, matching the 1/60 factor.
        ThisDrawing.ActiveLayout.StyleSheet = "acad600.ctb"
        ThisDrawing.MSpace = False
        oLayer = Nothing
        oLayer = ThisDrawing.Layers.Item("W_圖說")
        oLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acWhite
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomAll()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)
        MsgBox("    出圖比例：1 / 600    ", vbOKOnly, "draleLia室內設計師")
    End Sub
	''' <summary>
	''' Same sequence as idDrawScale1_200, for the 1/800 scale.
	''' </summary>
	Public Sub idDrawScale1_800()
		On Error Resume Next

        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
		dim oLayer as Autodesk.AutoCAD.Interop.Common.AcadLayer
        oLayer = ThisDrawing.Layers.Item("W_視埠")
        oLayer.color = CType(9, Autodesk.AutoCAD.Interop.Common.AcColor)
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = False
        ThisDrawing.MSpace = True
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        ' 10/800 = 0.0125.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.0125, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelativePSpace)
        ' Table for 1/800, matching the 0.0125 factor.
        ThisDrawing.ActiveLayout.StyleSheet = "acad800.ctb"
        ThisDrawing.MSpace = False
        oLayer = Nothing
        oLayer = ThisDrawing.Layers.Item("W_圖說")
        oLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acWhite
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomAll()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)
        MsgBox("    出圖比例：1 / 800    ", vbOKOnly, "draleLia室內設計師")
    End Sub
	''' <summary>
	''' Same sequence as idDrawScale1_200, for the largest denominator here, 1/1000.
	''' </summary>
	Public Sub idDrawScale1_1000()
		On Error Resume Next

        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
		dim oLayer as Autodesk.AutoCAD.Interop.Common.AcadLayer
        oLayer = ThisDrawing.Layers.Item("W_視埠")
        oLayer.color = CType(9, Autodesk.AutoCAD.Interop.Common.AcColor)
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = False
        ThisDrawing.MSpace = True
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        ' 10/1000 = 0.01, the smallest factor in this file, so the model appears smallest in the
        ' viewport at this scale.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.01, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelativePSpace)
        ' Table for 1/1000, matching the 0.01 factor.
        ThisDrawing.ActiveLayout.StyleSheet = "acad1000.ctb"
        ThisDrawing.MSpace = False
        oLayer = Nothing
        oLayer = ThisDrawing.Layers.Item("W_圖說")
        oLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acWhite
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomAll()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)
        ' The text carries three trailing spaces instead of four, offsetting the extra digit in
        ' the four-digit denominator.
        MsgBox("    出圖比例：1 / 1000   ", vbOKOnly, "draleLia室內設計師")
    End Sub
End Module
