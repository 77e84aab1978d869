' Builds a portrait A4 paper-space layout in the active AutoCAD drawing from a title-block drawing
' and a margins file kept in the chosen paper-set folder. It reads the folder name and checks that
' the title block exists. If a layout of the same name is already present, it asks before
' replacing it. It then creates the layout, applies plot settings and inserts the title block at
' the origin. Margins read from a 24-value text file size one viewport, which is zoomed to
' extents, and the routine ends with the "W_圖說" layer current.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports acadApp = Autodesk.AutoCAD.ApplicationServices.Core.Application
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports System.Reflection
Imports System.Data.OleDb


Partial Module idMainPaper

    Public Sub idDrawPaperVA4()
        ' A failing call is skipped and the next line runs; the Err.Number test after opening the
        ' margins file depends on this.
        On Error Resume Next
        Dim idP As Double()
        Dim idV As Double()
        Dim idW As Double
        Dim idH As Double

        ReDim idP(2)
        ReDim idV(2)

        ' When the group file is absent, idMyPaperName keeps the value the module already holds,
        ' and that value selects the folder in every path below.
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\我的圖紙組.txt") = True Then
            FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", Microsoft.VisualBasic.OpenMode.Input)
            Input(1, idMyPaperName)
            FileClose(1)
        End If

        ' Stopping here means no layout is created without its title block.
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\" & idMyPaperName & "\A4_直框圖紙.dwg") = False Then
            idEditor.WriteMessage(idMyPaperName & " 無【A4_直框圖紙】！")
            MsgBox(idMyPaperName & " 無【A4_直框圖紙】！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If

        Dim idNewLayout As AcadLayout
        Dim idData(1) As Double

        '建置新圖紙,清空W_視埠 LAYER
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ThisDrawing.SetVariable("LAYOUTCREATEVIEWPORT", 0)

        ' Layers.Add returns the existing layer when the name is present, so this reads the lock
        ' state of the viewport layer; a locked layer aborts before any layout changes.
        If ThisDrawing.Layers.Add("W_視埠").Lock = True Then
            MsgBox("圖紙已鎖護！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If

        Dim idNewLayer As AcadLayer
        Dim idViewPort As AcadPViewport
        Dim idFilesPreferences As AcadPreferencesFiles

        Dim idBlock As AcadBlockReference

        ' On confirmation the same-named layout is activated and deleted so the Add below can
        ' reuse the name; on cancel only the active layout has changed.
        For i As Integer = 0 To ThisDrawing.Layouts.Count() - 1
            If ThisDrawing.Layouts.Item(i).Name = "A4_直框圖紙" Then
                idNewLayout = ThisDrawing.Layouts.Item("A4_直框圖紙")
                ThisDrawing.ActiveLayout = idNewLayout
                If MsgBox("已有 A4_直框圖紙！ 確定更換 A4_直框圖紙？", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "draleLia室內設計師") = MsgBoxResult.Ok Then
                    ThisDrawing.PaperSpace.Layout.Delete()
                    Exit For
                Else
                    Exit Sub
                End If
            End If
        Next

        '設定 W_視埠 LAYER,關閉圖層
        idNewLayer = ThisDrawing.Layers.Add("W_視埠")
        idNewLayer.color = 9
        idNewLayer.Linetype = "CONTINUOUS"
        ' The viewport layer is turned off yet made current, so the viewport created later lands
        ' on a hidden layer.
        idNewLayer.LayerOn = False
        ThisDrawing.ActiveLayer = idNewLayer

        '新增佈局
        idNewLayout = ThisDrawing.Layouts.Add("A4_直框圖紙")
        ThisDrawing.ActiveLayout = idNewLayout

        '刪除原有物件
        For i As Integer = ThisDrawing.PaperSpace.Count - 1 To 1 Step -1
            ThisDrawing.PaperSpace.Item(i).Delete()
        Next

        '設定印表機名稱
        idFilesPreferences = ThisDrawing.Application.Preferences.Files
        ' The style sheet path is set before StyleSheet so the named .ctb is looked up in that
        ' folder.
        idFilesPreferences.PrinterStyleSheetPath = "C:\室內設計中心\圖面型式"
        ThisDrawing.ActiveLayout.StyleSheet = "acad.ctb"
        ThisDrawing.ActiveLayout.ConfigName = "DWG To PDF.pc3"
        ThisDrawing.ActiveLayout.CanonicalMediaName = "ISO_full_bleed_A4_(210.00_x_297.00_MM)"
        ThisDrawing.ActiveLayout.PlotRotation = 1
        ThisDrawing.ActiveLayout.PaperUnits = 1

        '設定出圖比例
        ThisDrawing.ActiveLayout.StandardScale() = 16
        ThisDrawing.ActiveLayout.PlotType = AcPlotType.acLayout
        ThisDrawing.SetVariable("PSLTSCALE", 0)

        idData(0) = idPlotOriginX
        idData(1) = idPlotOriginY
        ThisDrawing.ActiveLayout.PlotOrigin = idData

        '插入圖紙
        idP(0) = 0
        idP(1) = 0
        idP(2) = 0
        Dim idPNGrandomName As String
        idPNGrandomName = "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\A4_直框圖紙.dwg"
        ' Inserted at unit scale and zero rotation at the origin, so the title block's own
        ' coordinates place it on the sheet.
        idBlock = ThisDrawing.PaperSpace.InsertBlock(idP, idPNGrandomName, 1, 1, 1, 0)

        Dim idVMviews(23) As String
        ' Cleared so the test below reflects only this FileOpen.
        Err.Clear()
        FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idVMview.txt", Microsoft.VisualBasic.OpenMode.Input)
        If Err.Number <> 0 Then
            ' Writes six groups of four zeros, matching the 24 values read below, then reopens the
            ' file for input so one reading path serves both cases.
            FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idVMview.txt", Microsoft.VisualBasic.OpenMode.Output)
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
            FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idVMview.txt", Microsoft.VisualBasic.OpenMode.Input)
        End If
        Input(1, idVMviews(0)) ''第1層.眼睛
        Input(1, idVMviews(1))
        Input(1, idVMviews(2))
        Input(1, idVMviews(3))
        Input(1, idVMviews(4)) ''第2層.眼睛
        Input(1, idVMviews(5))
        Input(1, idVMviews(6))
        Input(1, idVMviews(7))
        Input(1, idVMviews(8)) ''第3層.眼睛
        Input(1, idVMviews(9))
        Input(1, idVMviews(10))
        Input(1, idVMviews(11))
        Input(1, idVMviews(12)) ''第4層.眼睛
        Input(1, idVMviews(13))
        Input(1, idVMviews(14))
        Input(1, idVMviews(15))
        Input(1, idVMviews(16)) ''第5層.眼睛
        Input(1, idVMviews(17))
        Input(1, idVMviews(18))
        Input(1, idVMviews(19))
        Input(1, idVMviews(20)) ''第6層.眼睛
        Input(1, idVMviews(21))
        Input(1, idVMviews(22))
        Input(1, idVMviews(23))
        FileClose(1)

        Dim idPaperHeight As Double = 0
        Dim idPaperWidth As Double = 0
        ' Below, the reported height is used as the horizontal span and the width as the vertical
        ' span.
        ThisDrawing.ActiveLayout.GetPaperSize(idPaperWidth, idPaperHeight)
        ' Only the fifth group of four is used. As Object, the strings read from file become
        ' numbers at run time in the arithmetic below.
        Dim vviewxl As Object = idVMviews(16)
        Dim vviewxr As Object = idVMviews(17)
        Dim vviewyu As Object = idVMviews(18)
        Dim vviewyd As Object = idVMviews(19)
        ' vviewxl and vviewxr are the left and right gaps, vviewyd and vviewyu the bottom and top.
        ' With height 297, xl 10 and xr 5, the centre is 151 and the width 282, spanning 10 to 292.
        idV(0) = (idPaperHeight + vviewxl - vviewxr) / 2
        idV(1) = (idPaperWidth + vviewyd - vviewyu) / 2
        idV(2) = 0

        '插入視埠
        idW = idPaperHeight - vviewxl - vviewxr
        ' Vertical example: width 210, yd 8, yu 12 gives centre (210+8-12)/2 = 103 and height 190,
        ' spanning 8 to 198; margins summing past the paper size give a non-positive size.
        idH = idPaperWidth - vviewyd - vviewyu
        idViewPort = ThisDrawing.PaperSpace.AddPViewport(idV, idW, idH)
        idViewPort.Display(True)

        '將視埠設定為現用視埠
        ThisDrawing.MSpace = True
        ThisDrawing.ActivePViewport = idViewPort

        '選取"範圍"時,請輸入 =所選物件(S) 才能正常
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        ' Runs after ZoomExtents, so the view stays on the extents and is then scaled by 0.2
        ' relative to paper-space units.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.2, AcZoomScaleType.acZoomScaledRelativePSpace)
        ThisDrawing.MSpace = False

        'W_圖說 LAYER 開啟圖層,設為現用圖層
        idNewLayer = ThisDrawing.Layers.Add("W_圖說")
        idNewLayer.color = 7
        idNewLayer.Linetype = "CONTINUOUS"
        idNewLayer.LayerOn = True
        idNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = idNewLayer

        'Range 尺寸
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomAll()
        ' Back in paper space, ZoomAll followed by 0.95 relative leaves a small border around the
        ' sheet.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)

    End Sub

End Module
