' Builds a borderless A2 paper-space layout named A2_無框圖紙 that plots to PDF and holds one viewport
' sized from stored margins. The layout replaces an existing one of the same name only after the
' user confirms. The sub reads a paper-group name from a text file, and that name selects the
' folder of a 24-field record file. Fields 8 to 11 of that record set the viewport's left, right,
' top and bottom margins. Two layers are involved: the viewport goes on W_視埠, and the sub finishes
' on W_圖說.
Imports System.Math
Imports acApp = Autodesk.AutoCAD.ApplicationServices.Application

Imports Autodesk.AutoCAD
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Runtime

Partial Module idMainPaper
    '-------------------------------------------------------------------------
    Public Sub idDrawPaperNA2()
        ' Errors do not stop the sub, so every later call that fails is skipped silently, and
        ' Err.Number must be cleared before it is tested.
        On Error Resume Next

        Dim idLayer As Interop.Common.AcadLayer
        Dim idLayout As Interop.Common.AcadLayout
        Dim idPViewport As Interop.Common.AcadPViewport
        Dim idPreferences As Interop.AcadPreferencesFiles
        Dim idPnt1(0 To 2) As Double
        Dim idOrigin(0 To 2) As Double
        Dim idValueDown As Object
        Dim idPlotOrigin As Double()
        Dim idValueLeft As Object
        Dim idValueRight As Object
        Dim idValueUp As Object
        Dim idPaperWidth As Double
        Dim idPaperHeight As Double

        '---- 2222222222222222222222222222222222222222222222222222222222222222
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\我的圖紙組.txt") = True Then
            ' The first field of the group file becomes idMyPaperName; if the file is absent, the
            ' name keeps whatever value it already had.
            FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", Microsoft.VisualBasic.OpenMode.Input)
            Input(1, idMyPaperName)
            FileClose(1)
        End If


        '# 將 PaperSpace 設為作用中空間。
        ThisDrawing.ActiveSpace = Interop.Common.AcActiveSpace.acPaperSpace

        '# 關閉 Layer Placement's 功能；否則, 每次改變作用中配置相應會志動的生一個Viewport!
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ' Setting this to 0 stops the new layout from getting an automatic viewport, so the only
        ' viewport made is the one sized below.
        ThisDrawing.SetVariable("LAYOUTCREATEVIEWPORT", 0)

        '# 建立一個新圖層: W_視埠
        '##############################################################################
        If ThisDrawing.Layers.Add("W_視埠").Lock = True Then
            MsgBox("圖紙已鎖護！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        Else
            ' A same-named layout is first made active, so that PaperSpace.Layout refers to it
            ' when it is deleted.
            For i As Integer = 0 To (ThisDrawing.Layouts.Count - 1)
                If ThisDrawing.Layouts.Item(i).Name = "A2_無框圖紙" Then
                    idLayout = ThisDrawing.Layouts.Item("A2_無框圖紙")

                    ThisDrawing.ActiveLayout = idLayout
                    If MsgBox("已有 A2_無框圖紙！ 確定更換 A2_無框圖紙？", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "draleLia室內設計師") = MsgBoxResult.Ok Then
                        ' Exit For follows at once because the Layouts collection has just changed
                        ' under the loop.
                        ThisDrawing.PaperSpace.Layout.Delete()
                        Exit For
                    Else
                        Exit Sub
                    End If
                End If
            Next

            ' The viewport layer is grey (color 9) and turned off, so the viewport border does not
            ' show or plot.
            idLayer = ThisDrawing.Layers.Add("W_視埠")
            With idLayer
                .color = 9
                .Linetype = "CONTINUOUS"
                .LayerOn = False
            End With

            '# 將"W_視埠"圖層設為作用中圖層。
            ThisDrawing.ActiveLayer = idLayer

            '--- 叫出配置.-------------------------------------------------------
            '===========================================================================
            idLayout = ThisDrawing.Layouts.Add("A2_無框圖紙")

            '--- Activate m_Layout
            ThisDrawing.ActiveLayout = idLayout

            ' Deleting from the end keeps the lower indices valid, and item 0 is left in place.
            For i As Integer = (ThisDrawing.PaperSpace.Count - 1) To 1 Step -1
                ThisDrawing.PaperSpace.Item(i).Delete()
            Next

            '我將輸出裝置設為PC3名為"DWG To PDF.pc3的表印機設定檔;
            '將繪圖設定中,表印單位設為公釐;將表印比例設為"1:1";印劃範圍設為配置;表印大小設為A2;表印方向設為橫向.
            '--
            idPreferences = ThisDrawing.Application.Preferences.Files
            '---
            idPreferences.PrinterStyleSheetPath = "C:\室內設計中心\圖面型式"
            ThisDrawing.ActiveLayout.StyleSheet = "acad.ctb"

            ' The device and media must be set before rotation, units and scale, because those
            ' apply to the chosen paper.
            ThisDrawing.ActiveLayout.ConfigName = "DWG To PDF.pc3"
            ThisDrawing.ActiveLayout.CanonicalMediaName = "ISO_full_bleed_A2_(420.00_x_594.00_MM)"

            ThisDrawing.ActiveLayout.PlotRotation = Interop.Common.AcPlotRotation.ac90degrees

            ThisDrawing.ActiveLayout.PaperUnits = Interop.Common.AcPlotPaperUnits.acMillimeters
            ThisDrawing.ActiveLayout.StandardScale = Interop.Common.AcPlotScale.ac1_1

            ThisDrawing.ActiveLayout.PlotType = Interop.Common.AcPlotType.acLayout
            '--- 將1MM x 1MM的點對準格線點,避免文字被裁掉 --
            ThisDrawing.SetVariable("PSLTSCALE", 0)
            ' The plot origin comes from idPlotOriginX and idPlotOriginY rather than being fixed
            ' here.
            idPlotOrigin = {idPlotOriginX, idPlotOriginY}
            ThisDrawing.ActiveLayout.PlotOrigin = idPlotOrigin

            '---  開啟紀錄視口大小/位置的檔案
            Dim idPSRecord(0 To 23) As String
            ' A stale error from an earlier skipped call would otherwise look like a failed open.
            Err.Clear()
            FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idXMview.txt", Microsoft.VisualBasic.OpenMode.Input)
            ' If the record file cannot be read, it is created with 24 "0" fields and reopened, so
            ' the reads below always find 24 values.
            If Err.Number <> 0 Then
                FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idXMview.txt", Microsoft.VisualBasic.OpenMode.Output)
                Write(1, "0")
                Write(1, "0")
                Write(1, "0")
                Write(1, "0")
                Write(1, "0")
                Write(1, "0")
                Write(1, "0")
                Write(1, "0")
                Write(1, "0")
                Write(1, "0")
                Write(1, "0")
                Write(1, "0")
                Write(1, "0")
                Write(1, "0")
                Write(1, "0")
                Write(1, "0")
                Write(1, "0")
                Write(1, "0")
                Write(1, "0")
                Write(1, "0")
                Write(1, "0")
                Write(1, "0")
                Write(1, "0")
                Write(1, "0")
                FileClose(1)
                FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idXMview.txt", Microsoft.VisualBasic.OpenMode.Input)
            End If
            Input(1, idPSRecord(0))
            Input(1, idPSRecord(1))
            Input(1, idPSRecord(2))
            Input(1, idPSRecord(3))
            Input(1, idPSRecord(4))
            Input(1, idPSRecord(5))
            Input(1, idPSRecord(6))
            Input(1, idPSRecord(7))
            Input(1, idPSRecord(8))
            Input(1, idPSRecord(9))
            Input(1, idPSRecord(10))
            Input(1, idPSRecord(11))
            Input(1, idPSRecord(12))
            Input(1, idPSRecord(13))
            Input(1, idPSRecord(14))
            Input(1, idPSRecord(15))
            Input(1, idPSRecord(16))
            Input(1, idPSRecord(17))
            Input(1, idPSRecord(18))
            Input(1, idPSRecord(19))
            Input(1, idPSRecord(20))
            Input(1, idPSRecord(21))
            Input(1, idPSRecord(22))
            Input(1, idPSRecord(23))
            FileClose(1)

            ' GetPaperSize fills both sizes by reference; with the 90-degree rotation, the paper
            ' height is used as the horizontal extent below.
            ThisDrawing.ActiveLayout.GetPaperSize(idPaperWidth, idPaperHeight)


            ' Fields 8 to 11 are the left, right, top and bottom margins; the other fields are
            ' read but not used here.
            idValueLeft = idPSRecord(8)
            idValueRight = idPSRecord(9)
            idValueUp = idPSRecord(10)
            ' idValueDown holds record 11, a margin string, like the other three Object values.
            ' They become numbers only in the arithmetic below.
            idValueDown = idPSRecord(11)

            ' The viewport centre is offset by half the margin difference; for example, height
            ' 594, width 420, left 10, right 20, down 15 and up 5 give a centre of (292, 215).
            idOrigin(0) = (idPaperHeight + idValueLeft - idValueRight) / 2
            idOrigin(1) = (idPaperWidth + idValueDown - idValueUp) / 2
            idOrigin(2) = 0

            Dim Width1 As Double
            Dim Height1 As Double
            ' With the same numbers, the size is 564 by 400, so the edges sit 10 from the left and
            ' 20 from the right (292 ± 282).
            Width1 = idPaperHeight - idValueLeft - idValueRight
            Height1 = idPaperWidth - idValueDown - idValueUp
            idPViewport = ThisDrawing.PaperSpace.AddPViewport(idOrigin, Width1, Height1)
            idPViewport.Display(True)
            ' Model space must be entered inside the new viewport before zooming, so the zoom sets
            ' that viewport's view.
            ThisDrawing.MSpace = True
            ThisDrawing.ActivePViewport = idPViewport

            acApp.AcadApplication.ZoomExtents()
            ' After fitting the drawing extents, the view is scaled by 0.2 relative to paper-space
            ' units.
            acApp.AcadApplication.ZoomScaled(0.2, Interop.Common.AcZoomScaleType.acZoomScaledRelativePSpace)
            ThisDrawing.MSpace = False

            ' W_圖說 is white (color 7), on and thawed, and it is left as the active layer for the
            ' annotation that follows.
            idLayer = ThisDrawing.Layers.Add("W_圖說")
            With idLayer
                .color = 7
                .Linetype = "CONTINUOUS"
                .LayerOn = True
                .Freeze = False
            End With
            ThisDrawing.ActiveLayer = idLayer

            '---- 將視圖轉移到標題與邊欄中央
            acApp.AcadApplication.ZoomAll()
            ' ZoomAll shows the whole layout, and zooming by 0.95 leaves a small border around it.
            acApp.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)
        End If
    End Sub
End Module
