' Runs a Windows form inside AutoCAD that draws a grid of non-plotting sheet frames in model
' space, sized in centimetres from a chosen paper size, print scale and sheet count, and manages
' the layer that holds them. Loading the form makes sure the DIVIDE linetype and the 0_圖面範圍 layer
' exist and makes that layer current. The draw button reads the radio buttons into the scale and
' count fields, sends a dimension scale through the command line, then calls one sheet routine.
' That routine wipes earlier frames, draws one closed rectangle, arrays it, sets the drawing
' limits and locks the layer. The lock, unlock and delete buttons restyle or clear that same layer
' and rezoom, all through the COM document returned by ThisDrawing.
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports acadApp = Autodesk.AutoCAD.ApplicationServices.Core.Application

Public Class idDrawZoneDia
    Private idDocument As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
    Private idEditor As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
    Private idDatabase As Database = HostApplicationServices.WorkingDatabase
    ''' <summary>
    ''' Shared handle to the frame layer. idDrawZoneDeletePolyline assigns it, and the sheet
    ''' routines lock it through this field afterwards, so they depend on that call coming first.
    ''' </summary>
    Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
    Dim idEntity As Autodesk.AutoCAD.Interop.Common.AcadEntity
    Dim idPolyline As Autodesk.AutoCAD.Interop.Common.AcadLWPolyline
    ''' <summary>
    ''' idPoints holds four x,y vertex pairs for the lightweight polyline (eight doubles, indices 0
    ''' to 7). idLimits holds the drawing limits as minimum x, minimum y, maximum x, maximum y.
    ''' </summary>
    Dim idPoints(7) As Double, idLimits(3) As Double
    ''' <summary>
    ''' Print scale denominator chosen on the form, e.g. 50 for 1/50. It multiplies every sheet
    ''' dimension and keeps its previous value, starting at 0, if no scale button is checked.
    ''' </summary>
    Dim idPoltScale As Integer
    ''' <summary>
    ''' idArrayNumber is the number of sheets per row and per column, so the sheet routines build an
    ''' idArrayNumber by idArrayNumber grid.
    ''' </summary>
    Dim idArrayObject As Object, idArrayNumber As Integer

    ReadOnly Property ThisDrawing() As Autodesk.AutoCAD.Interop.AcadDocument
        Get
            ' The COM document is looked up again on every access, so each routine acts on
            ' whichever drawing is active at the moment it runs.
            Return acadApp.DocumentManager.MdiActiveDocument.GetAcadDocument()
        End Get
    End Property

    Private Sub idDrawZoneDia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Under On Error Resume Next a failing statement is skipped and the following ones still
        ' run, here and in every routine below that uses it.
        On Error Resume Next
        ' Frames are drawn in model space, so the active space is switched there before anything
        ' else. _adcclose closes the DesignCenter palette.
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acModelSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)

        ' 檢查是否有載入DIVIDE線型
        Dim i As Integer, idLinetype As String = ""
        ' Scans the loaded linetypes by name. idLinetype stays empty unless DIVIDE is found, and
        ' only in that case is the linetype loaded from the .lin file.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "DIVIDE" Then
                idLinetype = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        If idLinetype = "" Then ThisDrawing.Linetypes.Load("DIVIDE", "C:\室內設計中心\圖面型式\acadiso.lin")

        ' ***** 建立 繪圖範圍 圖層
        idLayer = ThisDrawing.Layers.Add("0_圖面範圍")
        ' Colour 9, the DIVIDE linetype, on and thawed keep the frames visible, while Plottable
        ' False keeps them out of printed output. The same settings are reapplied wherever the
        ' layer is fetched again.
        idLayer.color = 9
        idLayer.Linetype = "DIVIDE"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idLayer.Plottable = False

        ' 設定為目前圖層
        ThisDrawing.ActiveLayer = idLayer
    End Sub

    Private Sub idDrawZoneDeletePolyline()
        On Error Resume Next
        ' Clears frames left from an earlier run. The layer is unlocked first so its entities can
        ' be deleted, and made current so the polyline the caller draws next lands on it.
        idLayer = ThisDrawing.Layers.Item("0_圖面範圍")
        idLayer.color = 9
        idLayer.Linetype = "DIVIDE"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idLayer.Lock = False
        idLayer.Plottable = False

        ' 設定為目前圖層
        ThisDrawing.ActiveLayer = idLayer

        ' ***** 檢索所有實體查找 圖面範圍
        ' ***** 設定查詢的圖層

        Dim idCounter As Integer = 0
        Dim idEntityCount As Integer = 0

        ' The outer bound is evaluated once, so the scan repeats once per entity counted at the
        ' start, while the inner bound is reread on each pass. Deleting an entity shifts the ones
        ' after it down by one index, so a single pass can step over a neighbouring frame;
        ' repeating the scan catches those.
        For idCounter = 0 To ThisDrawing.ModelSpace.Count - 1
            For idEntityCount = 0 To ThisDrawing.ModelSpace.Count - 1
                idEntity = ThisDrawing.ModelSpace.Item(idEntityCount)
                ' Only the layer name decides, so any entity on 0_圖面範圍 is deleted, not just the
                ' frame rectangles.
                If idEntity.Layer = "0_圖面範圍" Then
                    idEntity.Delete()
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' The Delete, UnLock and Lock buttons map one-to-one to the routines below. Quit only closes
    ''' the form and leaves the layer and frames as they are.
    ''' </summary>
    Private Sub idDrawZoneDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idDrawZoneDelete.Click
        idDrawZoneSheetDelete()
    End Sub

    Private Sub idDrawZoneUnLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idDrawZoneUnLock.Click
        idDrawZoneSheetUnLock()
    End Sub

    Private Sub idDrawZoneLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idDrawZoneLock.Click
        idDrawZoneSheetLock()
    End Sub

    Private Sub idDrawZoneQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idDrawZoneQuit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies the form state into fields and dispatches to one sheet routine. Each check is
    ''' independent, so if several buttons in a group were checked, the last one tested wins for the
    ''' count and the scale.
    ''' </summary>
    Private Sub idDrawZone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idDrawZone.Click
        On Error Resume Next
        If idPaperSheet1.Checked = True Then idArrayNumber = 1
        If idPaperSheet2.Checked = True Then idArrayNumber = 2
        If idPaperSheet3.Checked = True Then idArrayNumber = 3
        If idPaperSheet4.Checked = True Then idArrayNumber = 4
        If idPaperSheet5.Checked = True Then idArrayNumber = 5
        If idPaperSheet6.Checked = True Then idArrayNumber = 6
        If idPaperSheet7.Checked = True Then idArrayNumber = 7
        ' Each scale button name carries its denominator, e.g. idPoltScale1_50 gives 50.
        If idPoltScale1_1.Checked = True Then idPoltScale = 1
        If idPoltScale1_2.Checked = True Then idPoltScale = 2
        If idPoltScale1_3.Checked = True Then idPoltScale = 3
        If idPoltScale1_4.Checked = True Then idPoltScale = 4
        If idPoltScale1_5.Checked = True Then idPoltScale = 5
        If idPoltScale1_6.Checked = True Then idPoltScale = 6
        If idPoltScale1_8.Checked = True Then idPoltScale = 8
        If idPoltScale1_10.Checked = True Then idPoltScale = 10
        If idPoltScale1_20.Checked = True Then idPoltScale = 20
        If idPoltScale1_30.Checked = True Then idPoltScale = 30
        If idPoltScale1_40.Checked = True Then idPoltScale = 40
        If idPoltScale1_50.Checked = True Then idPoltScale = 50
        If idPoltScale1_60.Checked = True Then idPoltScale = 60
        If idPoltScale1_80.Checked = True Then idPoltScale = 80
        If idPoltScale1_100.Checked = True Then idPoltScale = 100
        If idPoltScale1_120.Checked = True Then idPoltScale = 120
        If idPoltScale1_150.Checked = True Then idPoltScale = 150
        If idPoltScale1_180.Checked = True Then idPoltScale = 180
        If idPoltScale1_200.Checked = True Then idPoltScale = 200
        If idPoltScale1_250.Checked = True Then idPoltScale = 250
        If idPoltScale1_300.Checked = True Then idPoltScale = 300

        ' Each command switches to model space (TILEMODE 1), sets DIMSCALE to the denominator
        ' divided by ten, and reapplies the current dimension style to all dimensions so existing
        ' ones pick up the scale. For example, 1/50 sends 5 and 1/8 sends 8/10. The sheet routine
        ' later sets DIMSCALE to 0.1 times the denominator, the same value.
        If idPoltScale1_1.Checked = True Then ThisDrawing.SendCommand("_tilemode 1 _dimscale 1/10 _-dimstyle _apply _all " & vbCr)
        If idPoltScale1_2.Checked = True Then ThisDrawing.SendCommand("_tilemode 1 _dimscale 2/10 _-dimstyle _apply _all " & vbCr)
        If idPoltScale1_3.Checked = True Then ThisDrawing.SendCommand("_tilemode 1 _dimscale 3/10 _-dimstyle _apply _all " & vbCr)
        If idPoltScale1_4.Checked = True Then ThisDrawing.SendCommand("_tilemode 1 _dimscale 4/10 _-dimstyle _apply _all " & vbCr)
        If idPoltScale1_5.Checked = True Then ThisDrawing.SendCommand("_tilemode 1 _dimscale 5/10 _-dimstyle _apply _all " & vbCr)
        If idPoltScale1_6.Checked = True Then ThisDrawing.SendCommand("_tilemode 1 _dimscale 6/10 _-dimstyle _apply _all " & vbCr)
        If idPoltScale1_8.Checked = True Then ThisDrawing.SendCommand("_tilemode 1 _dimscale 8/10 _-dimstyle _apply _all " & vbCr)
        If idPoltScale1_10.Checked = True Then ThisDrawing.SendCommand("_tilemode 1 _dimscale 1 _-dimstyle _apply _all " & vbCr)
        If idPoltScale1_20.Checked = True Then ThisDrawing.SendCommand("_tilemode 1 _dimscale 2 _-dimstyle _apply _all " & vbCr)
        If idPoltScale1_30.Checked = True Then ThisDrawing.SendCommand("_tilemode 1 _dimscale 3 _-dimstyle _apply _all " & vbCr)
        If idPoltScale1_40.Checked = True Then ThisDrawing.SendCommand("_tilemode 1 _dimscale 4 _-dimstyle _apply _all " & vbCr)
        If idPoltScale1_50.Checked = True Then ThisDrawing.SendCommand("_tilemode 1 _dimscale 5 _-dimstyle _apply _all " & vbCr)
        If idPoltScale1_60.Checked = True Then ThisDrawing.SendCommand("_tilemode 1 _dimscale 6 _-dimstyle _apply _all " & vbCr)
        If idPoltScale1_80.Checked = True Then ThisDrawing.SendCommand("_tilemode 1 _dimscale 8 _-dimstyle _apply _all " & vbCr)
        If idPoltScale1_100.Checked = True Then ThisDrawing.SendCommand("_tilemode 1 _dimscale 10 _-dimstyle _apply _all " & vbCr)
        If idPoltScale1_120.Checked = True Then ThisDrawing.SendCommand("_tilemode 1 _dimscale 12 _-dimstyle _apply _all " & vbCr)
        If idPoltScale1_150.Checked = True Then ThisDrawing.SendCommand("_tilemode 1 _dimscale 15 _-dimstyle _apply _all " & vbCr)
        If idPoltScale1_180.Checked = True Then ThisDrawing.SendCommand("_tilemode 1 _dimscale 18 _-dimstyle _apply _all " & vbCr)
        If idPoltScale1_200.Checked = True Then ThisDrawing.SendCommand("_tilemode 1 _dimscale 20 _-dimstyle _apply _all " & vbCr)
        If idPoltScale1_250.Checked = True Then ThisDrawing.SendCommand("_tilemode 1 _dimscale 25 _-dimstyle _apply _all " & vbCr)
        If idPoltScale1_300.Checked = True Then ThisDrawing.SendCommand("_tilemode 1 _dimscale 30 _-dimstyle _apply _all " & vbCr)

        ' If no paper size is checked, nothing is drawn, but the dimension scale sent above still
        ' applies.
        If idPaperSizeA4S.Checked = True Then idDrawZoneSheetA4S()
        If idPaperSizeA4.Checked = True Then idDrawZoneSheetA4()
        If idPaperSizeA3.Checked = True Then idDrawZoneSheetA3()
        If idPaperSizeA2.Checked = True Then idDrawZoneSheetA2()
        If idPaperSizeA1.Checked = True Then idDrawZoneSheetA1()
        If idPaperSizeA0.Checked = True Then idDrawZoneSheetA0()
    End Sub

    ''' <summary>
    ''' Portrait A4 frame with s = idPoltScale: vertices (0,0), (0,29.7s), (21s,29.7s) and (21s,0),
    ''' so it is 21s wide in x and 29.7s tall in y.
    ''' </summary>
    Private Sub idDrawZoneSheetA4S()
        On Error Resume Next
        ' Must run first, because it removes old frames and assigns idLayer, which is locked at
        ' the end.
        idDrawZoneDeletePolyline()
        ' idPoints(4) ends up as the x extent and idPoints(5) as the y extent. The array spacing,
        ' the limits and the message all read these two entries.
        idPoints(0) = 0 : idPoints(1) = 0 : idPoints(2) = 0
        idPoints(3) = 29.7 * idPoltScale : idPoints(4) = 21 * idPoltScale
        idPoints(5) = 29.7 * idPoltScale : idPoints(6) = 21 * idPoltScale : idPoints(7) = 0
        idPolyline = ThisDrawing.ModelSpace.AddLightWeightPolyline(idPoints)
        idPolyline.Closed = True
        ' Rows are spaced by the y extent and columns by the x extent, so the copies meet edge to
        ' edge and fill a block up and to the right of the origin.
        idArrayObject = idPolyline.ArrayRectangular(idArrayNumber, idArrayNumber, 1, idPoints(5), idPoints(4), 1)
        ' The limits span the whole block: x extent times count by y extent times count. Example
        ' for A4S at 1/50 with 2 sheets: each sheet is 21*50 = 1050 by 29.7*50 = 1485, giving
        ' limits 0,0 to 2100,2970.
        idLimits(0) = 0 : idLimits(1) = 0 : idLimits(2) = idPoints(4) * idArrayNumber : idLimits(3) = idPoints(5) * idArrayNumber
        ThisDrawing.Limits = idLimits
        ' Locking keeps the frames from being changed until UnLock is pressed; the layer stays
        ' current.
        idLayer.Lock = True

        '設定線型比例
        If idPoltScale > 10 Then ThisDrawing.SetVariable("LTSCALE", 1) Else ThisDrawing.SetVariable("LTSCALE", 0.1)
        ' LTSCALE above is 1 for scales coarser than 1/10 and 0.1 otherwise, so 1/10 itself gets
        ' 0.1. PSLTSCALE 0 leaves linetype size to LTSCALE alone in viewports.
        ThisDrawing.SetVariable("PSLTSCALE", 0)

        ' ***** 標註比例設定
        ThisDrawing.SetVariable("DIMSCALE", 0.1 * idPoltScale)
        ' DIMSCALE set just above is 0.1 times the denominator, e.g. 5 for 1/50. Zooming to the
        ' extents and then to 0.95 of that view leaves a margin around the frames, and the regen
        ' redraws the viewport so the new linetype scale shows.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(Autodesk.AutoCAD.Interop.Common.AcRegenType.acActiveViewport)
        ' Sheet height comes from idPoints(5) and width from idPoints(4), while the area height
        ' and width come from the limits, so the reported figures match what was drawn.
        MsgBox("    圖紙尺寸：A4（直式）" & vbCrLf & _
               "    圖紙高度：" & CType(idPoints(5), String) & " 公分" & vbCrLf & _
               "    圖紙寬度：" & CType(idPoints(4), String) & " 公分" & vbCrLf & vbCrLf & _
               "    出圖比例：1/" & CType(idPoltScale, String) & vbCrLf & _
               "    標註比例：1/" & CType(idPoltScale, String) & vbCrLf & _
               "    繪圖單位：公分 cm" & vbCrLf & vbCrLf & _
               "    圖面原點：" & ThisDrawing.Limits(0) & ", " & ThisDrawing.Limits(1) & vbCrLf & _
               "    圖面高度：" & ThisDrawing.Limits(3) & " 公分" & vbCrLf & _
               "    圖面寬度：" & ThisDrawing.Limits(2) & " 公分", MsgBoxStyle.OkOnly, "draleLia室內設計師")
    End Sub

    ''' <summary>
    ''' Landscape A4: vertices (0,0), (0,21s), (29.7s,21s) and (29.7s,0), giving 29.7s in x and 21s
    ''' in y. The other steps match idDrawZoneSheetA4S.
    ''' </summary>
    Private Sub idDrawZoneSheetA4()
        ' 格式：idPaperSheet1 矩形陣列
        On Error Resume Next
        idDrawZoneDeletePolyline()
        idPoints(0) = 0 : idPoints(1) = 0 : idPoints(2) = 0
        ' Swapping the two sizes relative to A4S is what lays the sheet on its side.
        idPoints(3) = 21 * idPoltScale : idPoints(4) = 29.7 * idPoltScale
        idPoints(5) = 21 * idPoltScale : idPoints(6) = 29.7 * idPoltScale : idPoints(7) = 0
        idPolyline = ThisDrawing.ModelSpace.AddLightWeightPolyline(idPoints)
        idPolyline.Closed = True
        idArrayObject = idPolyline.ArrayRectangular(idArrayNumber, idArrayNumber, 1, idPoints(5), idPoints(4), 1)
        ' Example at 1/100 with 3 sheets: x extent 2970 and y extent 2100, giving limits 0,0 to
        ' 8910,6300.
        idLimits(0) = 0 : idLimits(1) = 0 : idLimits(2) = idPoints(4) * idArrayNumber : idLimits(3) = idPoints(5) * idArrayNumber
        ThisDrawing.Limits = idLimits
        idLayer.Lock = True

        '設定線型比例
        If idPoltScale > 10 Then ThisDrawing.SetVariable("LTSCALE", 1) Else ThisDrawing.SetVariable("LTSCALE", 0.1)
        ThisDrawing.SetVariable("PSLTSCALE", 0)

        ' ***** 標註比例設定
        ThisDrawing.SetVariable("DIMSCALE", 0.1 * idPoltScale)
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(Autodesk.AutoCAD.Interop.Common.AcRegenType.acActiveViewport)
        MsgBox("    圖紙尺寸：A4" & vbCrLf & _
               "    圖紙高度：" & CType(idPoints(5), String) & " 公分" & vbCrLf & _
               "    圖紙寬度：" & CType(idPoints(4), String) & " 公分" & vbCrLf & vbCrLf & _
               "    出圖比例：1/" & CType(idPoltScale, String) & vbCrLf & _
               "    標註比例：1/" & CType(idPoltScale, String) & vbCrLf & _
               "    繪圖單位：公分 cm" & vbCrLf & vbCrLf & _
               "    圖面原點：" & ThisDrawing.Limits(0) & ", " & ThisDrawing.Limits(1) & vbCrLf & _
               "    圖面高度：" & ThisDrawing.Limits(3) & " 公分" & vbCrLf & _
               "    圖面寬度：" & ThisDrawing.Limits(2) & " 公分", MsgBoxStyle.OkOnly, "draleLia室內設計師")
    End Sub

    ''' <summary>
    ''' Portrait A3 frame, 29.7s wide in x and 42s tall in y, laid out as in idDrawZoneSheetA4S.
    ''' </summary>
    Private Sub idDrawZoneSheetA3()
        ' 格式：idPaperSheet1 矩形陣列
        On Error Resume Next
        idDrawZoneDeletePolyline()
        idPoints(0) = 0 : idPoints(1) = 0 : idPoints(2) = 0
        idPoints(3) = 29.7 * idPoltScale : idPoints(4) = 42 * idPoltScale
        idPoints(5) = 29.7 * idPoltScale : idPoints(6) = 42 * idPoltScale : idPoints(7) = 0
        idPolyline = ThisDrawing.ModelSpace.AddLightWeightPolyline(idPoints)
        idPolyline.Closed = True
        idArrayObject = idPolyline.ArrayRectangular(idArrayNumber, idArrayNumber, 1, idPoints(5), idPoints(4), 1)
        ' Example at 1/20 with 1 sheet: one 594 by 840 frame and limits 0,0 to 594,840.
        idLimits(0) = 0 : idLimits(1) = 0 : idLimits(2) = idPoints(4) * idArrayNumber : idLimits(3) = idPoints(5) * idArrayNumber
        ThisDrawing.Limits = idLimits
        idLayer.Lock = True

        '設定線型比例
        If idPoltScale > 10 Then ThisDrawing.SetVariable("LTSCALE", 1) Else ThisDrawing.SetVariable("LTSCALE", 0.1)
        ThisDrawing.SetVariable("PSLTSCALE", 0)

        ' ***** 標註比例設定
        ThisDrawing.SetVariable("DIMSCALE", 0.1 * idPoltScale)
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(Autodesk.AutoCAD.Interop.Common.AcRegenType.acActiveViewport)
        MsgBox("    圖紙尺寸：A3" & vbCrLf & _
               "    圖紙高度：" & CType(idPoints(5), String) & " 公分" & vbCrLf & _
               "    圖紙寬度：" & CType(idPoints(4), String) & " 公分" & vbCrLf & vbCrLf & _
               "    出圖比例：1/" & CType(idPoltScale, String) & vbCrLf & _
               "    標註比例：1/" & CType(idPoltScale, String) & vbCrLf & _
               "    繪圖單位：公分 cm" & vbCrLf & vbCrLf & _
               "    圖面原點：" & ThisDrawing.Limits(0) & ", " & ThisDrawing.Limits(1) & vbCrLf & _
               "    圖面高度：" & ThisDrawing.Limits(3) & " 公分" & vbCrLf & _
               "    圖面寬度：" & ThisDrawing.Limits(2) & " 公分", MsgBoxStyle.OkOnly, "draleLia室內設計師")
    End Sub

    ''' <summary>
    ''' Portrait A2 frame, 42s wide in x and 59.4s tall in y, built the same way as the smaller
    ''' sizes.
    ''' </summary>
    Private Sub idDrawZoneSheetA2()
        ' 格式：idPaperSheet1 矩形陣列
        On Error Resume Next
        idDrawZoneDeletePolyline()
        idPoints(0) = 0 : idPoints(1) = 0 : idPoints(2) = 0
        idPoints(3) = 42 * idPoltScale : idPoints(4) = 59.4 * idPoltScale
        idPoints(5) = 42 * idPoltScale : idPoints(6) = 59.4 * idPoltScale : idPoints(7) = 0
        idPolyline = ThisDrawing.ModelSpace.AddLightWeightPolyline(idPoints)
        idPolyline.Closed = True
        idArrayObject = idPolyline.ArrayRectangular(idArrayNumber, idArrayNumber, 1, idPoints(5), idPoints(4), 1)
        ' Example at 1/100 with 2 sheets: 4200 by 5940 per sheet, giving limits 0,0 to 8400,11880.
        idLimits(0) = 0 : idLimits(1) = 0 : idLimits(2) = idPoints(4) * idArrayNumber : idLimits(3) = idPoints(5) * idArrayNumber
        ThisDrawing.Limits = idLimits
        idLayer.Lock = True

        '設定線型比例
        If idPoltScale > 10 Then ThisDrawing.SetVariable("LTSCALE", 1) Else ThisDrawing.SetVariable("LTSCALE", 0.1)
        ThisDrawing.SetVariable("PSLTSCALE", 0)

        ' ***** 標註比例設定
        ThisDrawing.SetVariable("DIMSCALE", 0.1 * idPoltScale)
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(Autodesk.AutoCAD.Interop.Common.AcRegenType.acActiveViewport)
        MsgBox("    圖紙尺寸：A2" & vbCrLf & _
               "    圖紙高度：" & CType(idPoints(5), String) & " 公分" & vbCrLf & _
               "    圖紙寬度：" & CType(idPoints(4), String) & " 公分" & vbCrLf & vbCrLf & _
               "    出圖比例：1/" & CType(idPoltScale, String) & vbCrLf & _
               "    標註比例：1/" & CType(idPoltScale, String) & vbCrLf & _
               "    繪圖單位：公分 cm" & vbCrLf & vbCrLf & _
               "    圖面原點：" & ThisDrawing.Limits(0) & ", " & ThisDrawing.Limits(1) & vbCrLf & _
               "    圖面高度：" & ThisDrawing.Limits(3) & " 公分" & vbCrLf & _
               "    圖面寬度：" & ThisDrawing.Limits(2) & " 公分", MsgBoxStyle.OkOnly, "draleLia室內設計師")
    End Sub

    ''' <summary>
    ''' Portrait A1 frame, 59.4s wide in x and 84.1s tall in y, built the same way as the smaller
    ''' sizes.
    ''' </summary>
    Private Sub idDrawZoneSheetA1()
        ' 格式：idPaperSheet1 矩形陣列
        On Error Resume Next
        idDrawZoneDeletePolyline()
        idPoints(0) = 0 : idPoints(1) = 0 : idPoints(2) = 0
        idPoints(3) = 59.4 * idPoltScale : idPoints(4) = 84.1 * idPoltScale
        idPoints(5) = 59.4 * idPoltScale : idPoints(6) = 84.1 * idPoltScale : idPoints(7) = 0
        idPolyline = ThisDrawing.ModelSpace.AddLightWeightPolyline(idPoints)
        idPolyline.Closed = True
        idArrayObject = idPolyline.ArrayRectangular(idArrayNumber, idArrayNumber, 1, idPoints(5), idPoints(4), 1)
        ' Example at 1/50 with 1 sheet: 2970 by 4205, which is also the limits.
        idLimits(0) = 0 : idLimits(1) = 0 : idLimits(2) = idPoints(4) * idArrayNumber : idLimits(3) = idPoints(5) * idArrayNumber
        ThisDrawing.Limits = idLimits
        idLayer.Lock = True

        '設定線型比例
        If idPoltScale > 10 Then ThisDrawing.SetVariable("LTSCALE", 1) Else ThisDrawing.SetVariable("LTSCALE", 0.1)
        ThisDrawing.SetVariable("PSLTSCALE", 0)

        ' ***** 標註比例設定
        ThisDrawing.SetVariable("DIMSCALE", 0.1 * idPoltScale)
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(Autodesk.AutoCAD.Interop.Common.AcRegenType.acActiveViewport)
        MsgBox("    圖紙尺寸：A1" & vbCrLf & _
               "    圖紙高度：" & CType(idPoints(5), String) & " 公分" & vbCrLf & _
               "    圖紙寬度：" & CType(idPoints(4), String) & " 公分" & vbCrLf & vbCrLf & _
               "    出圖比例：1/" & CType(idPoltScale, String) & vbCrLf & _
               "    標註比例：1/" & CType(idPoltScale, String) & vbCrLf & _
               "    繪圖單位：公分 cm" & vbCrLf & vbCrLf & _
               "    圖面原點：" & ThisDrawing.Limits(0) & ", " & ThisDrawing.Limits(1) & vbCrLf & _
               "    圖面高度：" & ThisDrawing.Limits(3) & " 公分" & vbCrLf & _
               "    圖面寬度：" & ThisDrawing.Limits(2) & " 公分", MsgBoxStyle.OkOnly, "draleLia室內設計師")
    End Sub

    ''' <summary>
    ''' Portrait A0 frame, 84.1s wide in x and 118.9s tall in y, built the same way as the smaller
    ''' sizes.
    ''' </summary>
    Private Sub idDrawZoneSheetA0()
        ' 格式：idPaperSheet1 矩形陣列
        On Error Resume Next
        idDrawZoneDeletePolyline()
        idPoints(0) = 0 : idPoints(1) = 0 : idPoints(2) = 0
        idPoints(3) = 84.1 * idPoltScale : idPoints(4) = 118.9 * idPoltScale
        idPoints(5) = 84.1 * idPoltScale : idPoints(6) = 118.9 * idPoltScale : idPoints(7) = 0
        idPolyline = ThisDrawing.ModelSpace.AddLightWeightPolyline(idPoints)
        idPolyline.Closed = True
        idArrayObject = idPolyline.ArrayRectangular(idArrayNumber, idArrayNumber, 1, idPoints(5), idPoints(4), 1)
        ' Example at 1/100 with 2 sheets: 8410 by 11890 per sheet, giving limits 0,0 to
        ' 16820,23780.
        idLimits(0) = 0 : idLimits(1) = 0 : idLimits(2) = idPoints(4) * idArrayNumber : idLimits(3) = idPoints(5) * idArrayNumber
        ThisDrawing.Limits = idLimits
        idLayer.Lock = True

        '設定線型比例
        If idPoltScale > 10 Then ThisDrawing.SetVariable("LTSCALE", 1) Else ThisDrawing.SetVariable("LTSCALE", 0.1)
        ThisDrawing.SetVariable("PSLTSCALE", 0)

        ' ***** 標註比例設定
        ThisDrawing.SetVariable("DIMSCALE", 0.1 * idPoltScale)
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(Autodesk.AutoCAD.Interop.Common.AcRegenType.acActiveViewport)
        MsgBox("    圖紙尺寸：A0" & vbCrLf & _
               "    圖紙高度：" & CType(idPoints(5), String) & " 公分" & vbCrLf & _
               "    圖紙寬度：" & CType(idPoints(4), String) & " 公分" & vbCrLf & vbCrLf & _
               "    出圖比例：1/" & CType(idPoltScale, String) & vbCrLf & _
               "    標註比例：1/" & CType(idPoltScale, String) & vbCrLf & _
               "    繪圖單位：公分 cm" & vbCrLf & vbCrLf & _
               "    圖面原點：" & ThisDrawing.Limits(0) & ", " & ThisDrawing.Limits(1) & vbCrLf & _
               "    圖面高度：" & ThisDrawing.Limits(3) & " 公分" & vbCrLf & _
               "    圖面寬度：" & ThisDrawing.Limits(2) & " 公分", MsgBoxStyle.OkOnly, "draleLia室內設計師")
    End Sub

    ''' <summary>
    ''' Fetches the layer by name, so it works even if no draw has run in this session. It restores
    ''' colour 9, locks the layer, makes it current and rezooms.
    ''' </summary>
    Private Sub idDrawZoneSheetLock()
        ' ***** 設定查詢的圖層
        On Error Resume Next
        idLayer = ThisDrawing.Layers.Item("0_圖面範圍")
        idLayer.color = 9
        idLayer.Linetype = "DIVIDE"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idLayer.Lock = True
        idLayer.Plottable = False
        ThisDrawing.ActiveLayer = idLayer
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(Autodesk.AutoCAD.Interop.Common.AcRegenType.acActiveViewport)
    End Sub

    ''' <summary>
    ''' Unlocks the layer and gives it colour 1 instead of 9, so unlocked frames look different.
    ''' Load, lock, delete and every draw set colour 9 back.
    ''' </summary>
    Private Sub idDrawZoneSheetUnLock()
        ' ***** 設定查詢的圖層
        On Error Resume Next
        idLayer = ThisDrawing.Layers.Item("0_圖面範圍")
        idLayer.color = 1
        idLayer.Linetype = "DIVIDE"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idLayer.Lock = False
        idLayer.Plottable = False
        ThisDrawing.ActiveLayer = idLayer
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(Autodesk.AutoCAD.Interop.Common.AcRegenType.acActiveViewport)
    End Sub

    ''' <summary>
    ''' Deletes all frames only after OK is pressed, unlocking the layer and running the same
    ''' repeated scan as idDrawZoneDeletePolyline. The drawing limits stay as the last draw set
    ''' them.
    ''' </summary>
    Private Sub idDrawZoneSheetDelete()
        On Error Resume Next
        If MsgBox("確定刪除 設計繪圍區？", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "draleLia室內設計師") = MsgBoxResult.Ok Then

            idLayer = ThisDrawing.Layers.Item("0_圖面範圍")
            idLayer.color = 9
            idLayer.Linetype = "DIVIDE"
            idLayer.LayerOn = True
            idLayer.Freeze = False
            idLayer.Lock = False
            idLayer.Plottable = False

            ' 設定為目前圖層
            ThisDrawing.ActiveLayer = idLayer

            ' ***** 檢索所有實體查找 圖面範圍
            ' ***** 設定查詢的圖層

            Dim idCounter As Integer = 0
            Dim idEntityCount As Integer = 0

            For idCounter = 0 To ThisDrawing.ModelSpace.Count - 1
                For idEntityCount = 0 To ThisDrawing.ModelSpace.Count - 1
                    idEntity = ThisDrawing.ModelSpace.Item(idEntityCount)
                    If idEntity.Layer = "0_圖面範圍" Then
                        idEntity.Delete()
                    End If
                Next
            Next
        End If
        ' The zoom and regen run whichever button was pressed in the confirmation box.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(Autodesk.AutoCAD.Interop.Common.AcRegenType.acActiveViewport)
    End Sub
End Class
