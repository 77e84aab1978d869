' Builds a fresh A3 portrait layout from a template drawing in the user's chosen paper library,
' replacing any layout of the same name after the user confirms. idDrawPaperVA3 runs in a fixed
' order: it reads the library name, sets up the viewport layer, recreates the layout and applies
' its plot settings, then inserts the title-block drawing. Next it reads margin values from the
' library's idVMview.txt, which it creates with zeros if it cannot be opened, and sizes a
' paper-space viewport from them. It ends on the annotation layer with the view zoomed to the
' sheet.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainPaper

    ' ======================================================
    ' 增加A3直框图纸
    ' ======================================================
    Public Sub idDrawPaperVA3()

        Dim idLayer As AcadLayer
        Dim idLayoutM As AcadLayout

        Dim idBlkRef As AcadBlockReference
        Dim idInsPoint(2) As Double
        Dim idBlkName As String
        Dim idVPort As AcadPViewport
        Dim idPreferencesFiles As AcadPreferencesFiles
        Dim idPaperSizeX As Double
        Dim idPaperSizeY As Double
        Dim idPaperPVPortCenter(2) As Double
        Dim idVPortH As Double
        Dim idVPortW As Double
        Dim idMinX As Object
        Dim idMaxY As Object
        Dim idMaxX As Object
        Dim idMinY As Object
        Dim LL As Integer
        Dim i As Integer
        Dim idOriginXY() As Double

        ' All errors are ignored from here on, so a failing statement does not stop the procedure;
        ' the only explicit error check is the Err.Number test after the margin file is opened.
        On Error Resume Next
        '--從檔案中讀取圖库名稱-- 
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\我的圖紙組.txt") Then
            FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", OpenMode.Input)
            Input(1, idMyPaperName)
            FileClose(1)
        End If

        ' Stops early when the selected library has no A3 template, before the drawing is changed
        ' in any way.
        If Not My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\" & idMyPaperName & "\A3_直框圖紙.dwg") Then
            idEditor.WriteMessage(idMyPaperName & " 無【A3_直框圖紙】！")
            MsgBox(idMyPaperName & " 無【A3_直框圖紙】！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ' Stops AutoCAD from adding its own viewport to the new layout; the viewport is created
        ' later from the margin file instead.
        ThisDrawing.SetVariable("LAYOUTCREATEVIEWPORT", 0) ' 設定為不自動生成視框

        '增加視埠層
        idLayer = ThisDrawing.Layers.Add("W_視埠")
        ' A locked viewport layer makes the procedure quit before any layout is deleted or
        ' created.
        If idLayer.Lock = True Then
            MsgBox("圖紙已鎖護！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If


        '查找有沒有同名的圖紙佈局名，無則創建新的圖紙導板

        For i = 0 To ThisDrawing.Layouts.Count - 1
            If ThisDrawing.Layouts.Item(i).Name = "A3_直框圖紙" Then
                idLayoutM = ThisDrawing.Layouts.Item("A3_直框圖紙")
                ThisDrawing.ActiveLayout = idLayoutM
                If MsgBox("已有 A3_直框圖紙！ 確定更換 A3_直框圖紙？", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "draleLia室內設計師") = MsgBoxResult.Ok Then

                    ' The layout found above was just made active, so deleting the active paper
                    ' space's layout removes that same layout. Exit For stops after the first
                    ' match.
                    ThisDrawing.PaperSpace.Layout.Delete()
                Else
                    Exit Sub
                End If
                Exit For
            End If
        Next

        ' 設置視埠層特性: 顔色、綫型、可见性等
        idLayer = ThisDrawing.Layers.Add("W_視埠")
        idLayer.color = 9
        idLayer.Linetype = "CONTINUOUS"
        ' The viewport layer is switched off, so viewport borders drawn on it are hidden on the
        ' sheet.
        idLayer.LayerOn = False
        ThisDrawing.ActiveLayer = idLayer

        idLayoutM = ThisDrawing.Layouts.Add("A3_直框圖紙")
        ThisDrawing.ActiveLayout = idLayoutM

        ' Paper-space entities are deleted from the last index down so removals do not shift the
        ' indices still to be visited; index 0 is left in place.
        For LL = ThisDrawing.PaperSpace.Count - 1 To 1 Step -1
            ThisDrawing.PaperSpace.Item(LL).Delete()
        Next LL

        idPreferencesFiles = ThisDrawing.Application.Preferences.Files
        idPreferencesFiles.PrinterStyleSheetPath = "C:\室內設計中心\圖面型式"

        ThisDrawing.ActiveLayout.StyleSheet = "acad.ctb"
        ThisDrawing.ActiveLayout.ConfigName = "DWG To PDF.pc3"
        ThisDrawing.ActiveLayout.CanonicalMediaName = "ISO_full_bleed_A3_(297.00_x_420.00_MM)"
        ThisDrawing.ActiveLayout.PlotRotation = AcPlotRotation.ac90degrees
        ThisDrawing.ActiveLayout.PaperUnits = AcPlotPaperUnits.acMillimeters
        ThisDrawing.ActiveLayout.StandardScale = AcPlotScale.ac1_1

        ThisDrawing.ActiveLayout.PlotType = AcPlotType.acLayout '打印範圍類型設置
        ThisDrawing.SetVariable("PSLTSCALE", 0)

        ReDim idOriginXY(1)
        idOriginXY(0) = idPlotOriginX
        idOriginXY(1) = idPlotOriginY
        ' idPlotOriginX and idPlotOriginY are module-level values that must be set before this
        ' runs.
        ThisDrawing.ActiveLayout.PlotOrigin = idOriginXY

        idInsPoint(0) = 0.0#
        idInsPoint(1) = 0.0#
        idInsPoint(2) = 0.0#
        idBlkName = "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\A3_直框圖紙.dwg"
        ' The template drawing is inserted as a block at the paper-space origin at full scale with
        ' no rotation.
        idBlkRef = ThisDrawing.PaperSpace.InsertBlock(idInsPoint, idBlkName, 1, 1, 1, 0)

        Dim idVmview(23) As String


        ' Err is cleared so the Err.Number test below reflects only this FileOpen.
        Err.Clear()

        FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idVMview.txt", OpenMode.Input)
        If Err.Number <> 0 Then
            ' A missing margin file is created with 24 zeros and reopened, so the 24 reads below
            ' always have values.
            FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idVMview.txt", OpenMode.Output)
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
            FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idVMview.txt", OpenMode.Input)
        End If

        Input(1, idVmview(0))
        Input(1, idVmview(1))
        Input(1, idVmview(2))
        Input(1, idVmview(3))
        Input(1, idVmview(4))
        Input(1, idVmview(5))
        Input(1, idVmview(6))
        Input(1, idVmview(7))
        Input(1, idVmview(8))
        Input(1, idVmview(9))
        Input(1, idVmview(10))
        Input(1, idVmview(11))
        Input(1, idVmview(12))
        Input(1, idVmview(13))
        Input(1, idVmview(14))
        Input(1, idVmview(15))
        Input(1, idVmview(16))
        Input(1, idVmview(17))
        Input(1, idVmview(18))
        Input(1, idVmview(19))
        Input(1, idVmview(20))
        Input(1, idVmview(21))
        Input(1, idVmview(22))
        Input(1, idVmview(23))

        FileClose(1)

        ' The width comes back in the first argument, here idPaperSizeY, and the height in
        ' idPaperSizeX; the margin math below uses them under those names.
        ThisDrawing.ActiveLayout.GetPaperSize(idPaperSizeY, idPaperSizeX)
        idMinX = idVmview(12)
        idMaxX = idVmview(13)
        idMaxY = idVmview(14)
        idMinY = idVmview(15)
        ' Items 12 to 15 act as margins. Each center equals its low margin plus half the viewport
        ' size. Example: with a size of 420 and margins of 25 and 5, the width is 420-25-5=390 and
        ' the center is (420+25-5)/2=220, which equals 25+195. All-zero margins make the viewport
        ' cover the whole sheet.
        idPaperPVPortCenter(0) = (idPaperSizeX + idMinX - idMaxX) / 2
        idPaperPVPortCenter(1) = (idPaperSizeY + idMinY - idMaxY) / 2
        idPaperPVPortCenter(2) = 0
        idVPortW = idPaperSizeX - idMinX - idMaxX
        idVPortH = idPaperSizeY - idMinY - idMaxY

        idVPort = ThisDrawing.PaperSpace.AddPViewport(idPaperPVPortCenter, idVPortW, idVPortH)
        idVPort.Display(True)
        ' Model space is entered inside the new viewport so the zooms apply to its view. The view
        ' is zoomed to extents, then scaled by 0.2 relative to paper space.
        ThisDrawing.MSpace = True
        ThisDrawing.ActivePViewport = idVPort

        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.2, AcZoomScaleType.acZoomScaledRelativePSpace)
        ThisDrawing.MSpace = False

        ' The annotation layer is left active, unfrozen and on, so later drawing lands on it
        ' instead of the hidden viewport layer.
        idLayer = ThisDrawing.Layers.Add("W_圖說")
        idLayer.color = AcColor.acWhite
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Application.AcadApplication.ZoomAll()
        ' The whole sheet is zoomed to, then shrunk by 5% to leave a small border around it on
        ' screen.
        Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)

    End Sub


End Module
