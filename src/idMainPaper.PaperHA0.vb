' Builds an A0 landscape sheet layout from a selected title-block folder. It reads the folder name
' and, when the title-block drawing exists, recreates the layout with a PDF page setup. It then
' inserts the title block, reads sheet margins from a text file, and fits one hidden viewport
' inside those margins. Module-level values (idMyPaperName, idPlotOriginX/Y, ThisDrawing,
' idEditor) are shared with the rest of the module.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput

Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainPaper

    Public Sub idDrawPaperHA0()

        ' Errors do not stop the routine: each failing statement is skipped, and the margin-file
        ' fallback below relies on Err for this reason.
        On Error Resume Next
        '------------------------
        ' 廠外檔案
        '------------------------
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\我的圖紙組.txt") Then
            ' The first value of the list file becomes idMyPaperName, which names the subfolder
            ' used for every later path. If the file is absent, the previous module value stays.
            FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", Microsoft.VisualBasic.OpenMode.Input)
            Input(1, idMyPaperName)
            FileClose(1)
        End If

        ' Stops before changing the drawing when the chosen folder has no title-block drawing,
        ' reporting both on the command line and in a dialog.
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\" & idMyPaperName & "\A0_橫框圖紙.dwg") = False Then
            ' MsgBox的記錄輸出。
            idEditor.WriteMessage(idMyPaperName & " 無【A0_橫框圖紙】！")
            MsgBox(idMyPaperName & " 無【A0_橫框圖紙】！", MsgBoxStyle.Critical, "draleLia室內設計師")

            Exit Sub

        End If

        ' 設置活動的工作空間
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ' 關閉設計中心
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ' 將LayoutCreateViewport設置為0
        ThisDrawing.SetVariable("LAYOUTCREATEVIEWPORT", 0)
        ' 創建新圖層

        Dim idLayerX As AcadLayer
        idLayerX = ThisDrawing.Layers.Add("W_視埠")
        ' A locked viewport layer ends the routine before any layout is touched.
        If idLayerX.Lock = True Then
            MsgBox("圖紙已鎖護！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If

        ' 刪除已有的布局
        Dim i As Integer
        Dim idLayout As AcadLayout

        ' Looks for an existing layout of the same name and makes it active, so the
        ' PaperSpace.Layout deletion below removes that layout. Cancel leaves the drawing
        ' unchanged.
        For i = 0 To ThisDrawing.Layouts.Count - 1
            If ThisDrawing.Layouts.Item(i).Name = "A0_橫框圖紙" Then
                idLayout = ThisDrawing.Layouts.Item("A0_橫框圖紙")
                ThisDrawing.ActiveLayout = idLayout

                If MsgBox("已有 A0_橫框圖紙！ 確定更換 A0_橫框圖紙？", MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, "draleLia室內設計師") = MsgBoxResult.Ok Then
                    ThisDrawing.PaperSpace.Layout.Delete()
                Else
                    Exit Sub
                End If

                ' Leaves the loop at once, because the layout collection has just shrunk and the
                ' loop bound is stale.
                Exit For

            End If
        Next

        ' 創建新圖層
        idLayerX = ThisDrawing.Layers.Add("W_視埠")
        idLayerX.color = CType(9, AcColor)
        idLayerX.Linetype = "CONTINUOUS"
        ' The viewport frame layer is turned off and made current before the viewport is created,
        ' so the frame ends up on a hidden layer.
        idLayerX.LayerOn = False
        ThisDrawing.ActiveLayer = idLayerX

        idLayout = ThisDrawing.Layouts.Add("A0_橫框圖紙")

        ' 將新布局設置為活動的布局
        ThisDrawing.ActiveLayout = idLayout

        ' Steps backward so that each deletion does not shift items not yet visited. Item 0 is
        ' kept.
        For i = ThisDrawing.PaperSpace.Count - 1 To 1 Step -1
            ThisDrawing.PaperSpace.Item(i).Delete()
        Next

        Dim idPref As AcadPreferences
        Dim idPreferencesFiles As AcadPreferencesFiles
        idPref = ThisDrawing.Application.Preferences

        idPreferencesFiles = idPref.Files
        ' Points the plot style search path at the folder from which acad.ctb is meant to be
        ' found.
        idPreferencesFiles.PrinterStyleSheetPath = "C:\室內設計中心\圖面型式"

        ThisDrawing.ActiveLayout.StyleSheet = "acad.ctb"
        ThisDrawing.ActiveLayout.ConfigName = "DWG To PDF.pc3"
        ThisDrawing.ActiveLayout.CanonicalMediaName = "ISO_full_bleed_A0_(841.00_x_1189.00_MM)"
        ThisDrawing.ActiveLayout.PlotRotation = AcPlotRotation.ac90degrees
        ThisDrawing.ActiveLayout.PaperUnits = AcPlotPaperUnits.acMillimeters
        ThisDrawing.ActiveLayout.StandardScale = AcPlotScale.ac1_1
        ThisDrawing.ActiveLayout.PlotType = AcPlotType.acLayout
        ThisDrawing.SetVariable("PSLTSCALE", 0)

        Dim currentObjPosition2(1) As Double
        currentObjPosition2(0) = idPlotOriginX
        currentObjPosition2(1) = idPlotOriginY
        ' Plot origin comes from module-level values set elsewhere.
        ThisDrawing.ActiveLayout.PlotOrigin = currentObjPosition2

        Dim currentObjPosition(2) As Double
        currentObjPosition(0) = 0
        currentObjPosition(1) = 0
        currentObjPosition(2) = 0

        Dim idDrawName As String
        idDrawName = "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\A0_橫框圖紙.dwg"
        Dim idblockX As AcadBlockReference
        ' The title block goes in at the paper-space origin at scale 1 with no rotation.
        idblockX = ThisDrawing.PaperSpace.InsertBlock(currentObjPosition, idDrawName,
       1, 1, 1, 0)

        Dim dimScaleName(23) As String

        ' 查詢  idHMview.txt  檔案！
        Err.Clear()
        ' Err is cleared first so that only a failure of this open counts as a missing file.
        FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idHMview.txt", Microsoft.VisualBasic.OpenMode.Input)
        If Err.Number <> 0 Then
            ' Creates the margin file with 24 zero entries and reopens it for reading. With
            ' all-zero margins, the viewport covers the whole sheet.
            FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idHMview.txt", Microsoft.VisualBasic.OpenMode.Output)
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
            FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idHMview.txt", Microsoft.VisualBasic.OpenMode.Input)
        End If
        ' All 24 entries are read, but only the first four (left, right, top, bottom margins) are
        ' used below.
        Input(1, dimScaleName(0))
        Input(1, dimScaleName(1))
        Input(1, dimScaleName(2))
        Input(1, dimScaleName(3))
        Input(1, dimScaleName(4))
        Input(1, dimScaleName(5))
        Input(1, dimScaleName(6))
        Input(1, dimScaleName(7))
        Input(1, dimScaleName(8))
        Input(1, dimScaleName(9))
        Input(1, dimScaleName(10))
        Input(1, dimScaleName(11))
        Input(1, dimScaleName(12))
        Input(1, dimScaleName(13))
        Input(1, dimScaleName(14))
        Input(1, dimScaleName(15))
        Input(1, dimScaleName(16))
        Input(1, dimScaleName(17))
        Input(1, dimScaleName(18))
        Input(1, dimScaleName(19))
        Input(1, dimScaleName(20))
        Input(1, dimScaleName(21))
        Input(1, dimScaleName(22))
        Input(1, dimScaleName(23))
        FileClose(1)

        Dim plotWrid As Double
        Dim plotHegh As Double

        ThisDrawing.ActiveLayout.GetPaperSize(plotWrid, plotHegh)

        Dim bundary As Object
        Dim bundaryR As Object
        Dim bundaryT As Object
        Dim bundaryB As Object

        ' The strings are held as Object, and late binding turns them into numbers in the
        ' arithmetic below.
        bundary = dimScaleName(0)
        bundaryR = dimScaleName(1)
        bundaryT = dimScaleName(2)
        bundaryB = dimScaleName(3)

        Dim idCenter(2) As Double
        Dim idWid As Double
        Dim idHei As Double
        ' Plot rotation is 90 degrees, so the sheet's horizontal extent is plotHegh. bundary is
        ' the left margin and bundaryR the right. With 841 x 1189, left 10 and right 20: centre
        ' X = (1189+10-20)/2 = 589.5 and width = 1159, which spans from 10 to 1169.
        idCenter(0) = (plotHegh + bundary - bundaryR) / 2
        ' Vertical works the same way on plotWrid. With 841 and bottom 15, top 5, the centre Y is
        ' (841+15-5)/2 = 425.5 and the height is 821, spanning 15 to 836.
        idCenter(1) = (plotWrid + bundaryB - bundaryT) / 2
        idCenter(2) = 0 ' 不使用

        idWid = plotHegh - bundary - bundaryR
        idHei = plotWrid - bundaryB - bundaryT
        ' 建立視埠
        Dim idVp1 As AcadPViewport
        ' The viewport is sized from the margins and placed on the current, hidden layer.
        idVp1 = ThisDrawing.PaperSpace.AddPViewport(idCenter, idWid, idHei)
        idVp1.Display(True)
        ' Model space inside the new viewport is entered so the zooms apply to its view. Paper
        ' space is restored afterwards.
        ThisDrawing.MSpace = True
        ThisDrawing.ActivePViewport = idVp1
        ' 變更視埠(前置)
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        ' After fitting the extents, the view is scaled by 0.2 relative to paper-space units.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.2, AcZoomScaleType.acZoomScaledRelativePSpace)
        ThisDrawing.MSpace = False
        ' 選擇圖層
        Dim idLayer0 As AcadLayer

        ' W_圖說 is made visible, thawed and current, so later annotation lands on it.
        idLayer0 = ThisDrawing.Layers.Add("W_圖說")
        idLayer0.color = AcColor.acWhite
        idLayer0.Linetype = "CONTINUOUS"
        idLayer0.LayerOn = True
        idLayer0.Freeze = False
        ThisDrawing.ActiveLayer = idLayer0

        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomAll()
        ' Shows the whole sheet slightly zoomed out.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)

    End Sub

End Module
