' Builds a landscape A4 layout named A4_橫框圖紙 and sets it up to plot to PDF. The sheet set name
' comes from a text file, and that set's frame drawing is inserted as a block at the paper origin.
' Margins read from the set's idHMview.txt size and place one floating viewport. If a layout with
' that name already exists, the user is asked before it is replaced. On Error Resume Next covers
' the whole routine, so a failing step is skipped and the routine carries on.
Option Explicit On
Imports System.Math
Imports System.String
Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports acadApp = Autodesk.AutoCAD.ApplicationServices.Application
Imports System.Runtime.InteropServices.Marshal
Partial Module idMainPaper

        Sub idDrawPaperHA4()
            On Error Resume Next
            Dim LayViewPort As AcadLayer
            Dim LayPara As AcadLayout
            Dim idInsertPoint(2) As Double
            Dim idPaperOrigin(2) As Double
            Dim topblock As AcadBlockReference
            Dim TopHome As String
            Dim AcadVP As AcadPViewport
            ''創建出圖專用配置面板
            ''=================
            Dim Pref As IAcadPreferencesFiles
            ' If the set-name file is missing, idMyPaperName keeps whatever value it already held.
            If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\我的圖紙組.txt") Then
                FileSystem.FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", Microsoft.VisualBasic.OpenMode.Input)
                FileSystem.Input(1, idMyPaperName)
                FileSystem.FileClose(1)
            End If
            ' The check stops the routine before any layout is changed when the chosen set has no
            ' A4 frame drawing.
            If Not My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\" & idMyPaperName & "\A4_橫框圖紙.dwg") Then
                idEditor.WriteMessage(idMyPaperName & " 無【A4_橫框圖紙】！")
                MsgBox(idMyPaperName & " 無【A4_橫框圖紙】！", vbCritical + vbOKOnly, "draleLia室內設計師")
                Exit Sub
            End If

            ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
            ThisDrawing.SendCommand("_adcclose" & vbCr)
            ' Turning off automatic viewport creation keeps the new layout free of a default
            ' viewport, so the only one it gets is the viewport built from the margins below.
            ThisDrawing.SetVariable("LAYOUTCREATEVIEWPORT", 0)
            ''圖層确定
            If ThisDrawing.Layers.Add("W_視埠").Lock Then
                MsgBox("圖紙已鎖護！", vbCritical + vbOKOnly, "draleLia室內設計師") : Exit Sub
            End If
            For i As Integer = 0 To ThisDrawing.Layouts.Count - 1
                If ThisDrawing.Layouts.Item(i).Name = "A4_橫框圖紙" Then
                    LayPara = ThisDrawing.Layouts.Item("A4_橫框圖紙")
                    ' The existing layout is made active first because the Delete call below
                    ' removes whichever layout paper space belongs to at that moment.
                    ThisDrawing.ActiveLayout = LayPara
                    If MsgBox("已有 A4_橫框圖紙！ 確定更換 A4_橫框圖紙？", vbQuestion + vbOKCancel, "draleLia室內設計師") = vbOK Then
                        ThisDrawing.PaperSpace.Layout.Delete()
                        Exit For
                    Else
                        Exit Sub
                    End If
                End If
            Next
            '新建  A4_橫框圖紙
            LayViewPort = ThisDrawing.Layers.Add("W_視埠")
            LayViewPort.color = CType(9, AcColor)
            LayViewPort.Linetype = "CONTINUOUS"
            LayViewPort.LayerOn = False
            ' The viewport added later is placed on this active layer, and the layer is switched
            ' only after that, so a hidden viewport border depends on this order.
            ThisDrawing.ActiveLayer = LayViewPort
            LayPara = ThisDrawing.Layouts.Add("A4_橫框圖紙")
            ThisDrawing.ActiveLayout = LayPara
            ''=====================================
            For i As Integer = ThisDrawing.PaperSpace.Count - 1 To 1 Step -1
                ThisDrawing.PaperSpace.Item(i).Delete()
            Next
            ''檢查原點的點O的位置
            ''================
            Pref = ThisDrawing.Application.Preferences.Files
            ' The style sheet folder is set before the layout's plot style, so acad.ctb is looked
            ' up in that folder.
            Pref.PrinterStyleSheetPath = "C:\室內設計中心\圖面型式"
            ThisDrawing.ActiveLayout.StyleSheet = "acad.ctb"
            ThisDrawing.ActiveLayout.ConfigName = "DWG To PDF.pc3"
            ThisDrawing.ActiveLayout.CanonicalMediaName = "ISO_full_bleed_A4_(210.00_x_297.00_MM)"
            ThisDrawing.ActiveLayout.PlotRotation = AcPlotRotation.ac90degrees
            ThisDrawing.ActiveLayout.PaperUnits = AcPlotPaperUnits.acMillimeters
            ThisDrawing.ActiveLayout.StandardScale = AcPlotScale.ac1_1
            ThisDrawing.ActiveLayout.PlotType = AcPlotType.acLayout
            ThisDrawing.SetVariable("PSLTSCALE", 0)
            Dim Ptr(1) As Double
            Ptr(0) = idPlotOriginX : Ptr(1) = idPlotOriginY
            ThisDrawing.ActiveLayout.PlotOrigin = Ptr
            idPaperOrigin(0) = 0.0#
            idPaperOrigin(1) = 0.0#
            idPaperOrigin(2) = 0.0#
            TopHome = "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\A4_橫框圖紙.dwg"
            topblock = ThisDrawing.PaperSpace.InsertBlock(idPaperOrigin, TopHome, 1, 1, 1, 0)
            Dim idview(23) As String
            ' Err is cleared so the test below reflects only this FileOpen.
            Err.Clear()
            FileSystem.FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idHMview.txt", Microsoft.VisualBasic.OpenMode.Input)
            If Err.Number <> 0 Then
                FileSystem.FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idHMview.txt", Microsoft.VisualBasic.OpenMode.Output)
                ' Twenty-four zero fields are written, one for each Input below, so a new file
                ' gives zero margins.
                Write(1, "0") : Write(1, "0") : Write(1, "0") : Write(1, "0") : Write(1, "0") : Write(1, "0")
                Write(1, "0") : Write(1, "0") : Write(1, "0") : Write(1, "0") : Write(1, "0") : Write(1, "0")
                Write(1, "0") : Write(1, "0") : Write(1, "0") : Write(1, "0") : Write(1, "0") : Write(1, "0")
                Write(1, "0") : Write(1, "0") : Write(1, "0") : Write(1, "0") : Write(1, "0") : Write(1, "0")
                FileSystem.FileClose(1)
                FileSystem.FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idHMview.txt", Microsoft.VisualBasic.OpenMode.Input)
            End If
            Input(1, idview(0))
            Input(1, idview(1))
            Input(1, idview(2))
            Input(1, idview(3))
            Input(1, idview(4))
            Input(1, idview(5))
            Input(1, idview(6))
            Input(1, idview(7))
            Input(1, idview(8))
            Input(1, idview(9))
            Input(1, idview(10))
            Input(1, idview(11))
            Input(1, idview(12))
            Input(1, idview(13))
            Input(1, idview(14))
            Input(1, idview(15))
            Input(1, idview(16))
            Input(1, idview(17))
            Input(1, idview(18))
            Input(1, idview(19))
            Input(1, idview(20))
            Input(1, idview(21))
            Input(1, idview(22))
            Input(1, idview(23))
            FileSystem.FileClose(1)
            Dim idheight As Double, idwidth As Double, iHight As Double, iwidth As Double

            ThisDrawing.ActiveLayout.GetPaperSize(idwidth, idheight)
            Dim L, RM, T, BM        '左、右、上、下
            ' Only fields 16 to 19 are used here, as left, right, top and bottom margins in paper
            ' millimetres.
            L = idview(16) : RM = idview(17) : T = idview(18) : BM = idview(19)
            ' With the plot rotated 90 degrees, idheight is the sheet's horizontal size, so the
            ' center lies midway between L and idheight minus RM. For example, a 210 by 297 paper
            ' with all margins 10 gives a center at (148.5, 105).
            idInsertPoint(0) = (idheight + L - RM) / 2
            idInsertPoint(1) = (idwidth + BM - T) / 2
            idInsertPoint(2) = 0.0#
            '視埠框左下方離圖紙左下方位置
            iwidth = idheight - L - RM  '視埠框寬度
            ' With the same example, the viewport is 297 - 20 = 277 wide and 210 - 20 = 190 high.
            iHight = idwidth - BM - T    '視埠框高度
            AcadVP = ThisDrawing.PaperSpace.AddPViewport(idInsertPoint, iwidth, iHight)
            AcadVP.Display(True)
            ' Switching to model space through the new viewport makes the zooms act inside it. The
            ' drawing is then switched back to paper space.
            ThisDrawing.MSpace = True
            ThisDrawing.ActivePViewport = AcadVP
            acadApp.AcadApplication.ZoomExtents()
            ' Zooming to 0.2 times paper-space units after extents sets the viewport's display
            ' scale.
            acadApp.AcadApplication.ZoomScaled(0.2, AcZoomScaleType.acZoomScaledRelativePSpace)
            ThisDrawing.MSpace = False


            LayViewPort = ThisDrawing.Layers.Add("W_圖說")
            LayViewPort.color = AcColor.acWhite
            LayViewPort.Linetype = "CONTINUOUS"
            LayViewPort.LayerOn = True
            LayViewPort.Freeze = False
            ThisDrawing.ActiveLayer = LayViewPort
            acadApp.AcadApplication.ZoomAll()
            ' Zoom All shows the whole sheet, and the 0.95 relative zoom leaves a small border
            ' around it.
            acadApp.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
            ''===================================
        End Sub
    End Module
