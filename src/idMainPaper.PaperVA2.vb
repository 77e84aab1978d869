' Builds a new A2 layout in the active drawing from a paper-set template folder. The set name
' comes from a text file, and that folder must hold the frame drawing. Any layout with the same
' name is replaced after the user confirms. The page is set up for PDF output, the frame is
' inserted at the origin, and a single viewport is added inside it. The viewport's margins are
' read from a per-set text file of 24 values. Afterwards the annotation layer is made current for
' further drawing.
Imports Autodesk.AutoCAD.ApplicationServices.Application
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Partial Module idMainPaper
    '__________________________________________________________________________________________________
    Sub idDrawPaperVA2()
        ' Every later error is skipped silently; the missing-file check on idVMview.txt depends on
        ' this to reach Err.Number instead of aborting.
        On Error Resume Next
        Dim idLayer As AcadLayer
        Dim idLayout As AcadLayout
        Dim idBlockReference As AcadBlockReference
        Dim idBlockfile As String
        Dim idViewports As AcadPViewport
        Dim idFiles As AcadPreferencesFiles
        Dim idInsertionPoint(2) As Double
        Dim idViewportCenter(2) As Double
        Dim idViewportWidth As Double
        Dim idViewportHeight As Double
        Dim idVlmax#, idVwmax#
        Dim idp0 As Object, idp1 As Object, idp2 As Object, idp3 As Object
        Dim idcount As Integer
        '=========================================== 讀文字檔 
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\我的圖紙組.txt") = True Then
            ' Stores the set name in module-level idMyPaperName; if the file is absent, whatever
            ' value it already held is used for every path below.
            FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", OpenMode.Input)
            Input(1, idMyPaperName)
            FileClose(1)
        End If
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\" + idMyPaperName + "\A2_直框圖紙.dwg") = False Then
            idEditor.WriteMessage(idMyPaperName + " 無【A2_直框圖紙】！")
            MsgBox(idMyPaperName + " 無【A2_直框圖紙】！", vbCritical, "draleLia室內設計師")
            Exit Sub
        End If

        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace

        '=====================  把Block關閉  ==============
        ThisDrawing.SendCommand("_adcclose" + vbCr)

        ThisDrawing.SetVariable("LAYOUTCREATEVIEWPORT", 0)
        ' Layers.Add returns the existing layer when the name is taken, so this reads the lock
        ' state of a layer that may already exist.
        If ThisDrawing.Layers.Add("W_視埠").Lock = True Then
            MsgBox("圖紙已鎖護！", vbCritical, "draleLia室內設計師")
            Exit Sub
        End If
        For idcount = 0 To ThisDrawing.Layouts.Count - 1
            If ThisDrawing.Layouts.Item(idcount).Name = "A2_直框圖紙" Then
                idLayout = ThisDrawing.Layouts.Item("A2_直框圖紙")
                ThisDrawing.ActiveLayout = idLayout
                If MsgBox("已有 A2_直框圖紙！ 確定更換 A2_直框圖紙？", vbOKCancel + MsgBoxStyle.Question, "draleLia室內設計師") = MsgBoxResult.Ok Then
                    ' Deleting through PaperSpace.Layout removes the layout just made active; Exit
                    ' For stops the scan, since the collection has changed underneath the index.
                    ThisDrawing.PaperSpace.Layout.Delete()
                    Exit For
                Else
                    Exit Sub
                End If
            End If
        Next

        '=========== 將待砌圖之物件設為應用層
        idLayer = ThisDrawing.Layers.Add("W_視埠")
        idLayer.color = 9
        idLayer.Linetype = "CONTINUOUS"
        ' Turning the layer off keeps the viewport border created on it from showing or plotting.
        idLayer.LayerOn = False
        ThisDrawing.ActiveLayer = idLayer

        '=========== 設定版面
        idLayout = ThisDrawing.Layouts.Add("A2_直框圖紙")
        ThisDrawing.ActiveLayout = idLayout
        ' Walks downward so deletions do not shift the indices still to visit; index 0 is left in
        ' place.
        For idcount = ThisDrawing.PaperSpace.Count - 1 To 1 Step -1
            ThisDrawing.PaperSpace.Item(idcount).Delete()
        Next
        '=========== 設定列印圖面型式
        idFiles = ThisDrawing.Application.Preferences.Files
        idFiles.PrinterStyleSheetPath = "C:\室內設計中心\圖面型式"
        ThisDrawing.ActiveLayout.StyleSheet = "acad.ctb"
        '=========== 設定圖紙大小
        ThisDrawing.ActiveLayout.ConfigName = "DWG To PDF.pc3"
        ThisDrawing.ActiveLayout.CanonicalMediaName = "ISO_full_bleed_A2_(420.00_x_594.00_MM)"
        '=========== 設定圖紙座向
        ThisDrawing.ActiveLayout.PlotRotation = AcPlotRotation.ac90degrees
        '=========== 設定圖紙尺度之單位
        ThisDrawing.ActiveLayout.PaperUnits = AcPlotPaperUnits.acMillimeters
        '=========== 設定比例
        ThisDrawing.ActiveLayout.StandardScale = AcPlotScale.ac1_1
        '=========== 設定出圖範圍
        ThisDrawing.ActiveLayout.PlotType = AcPlotType.acLayout
        ThisDrawing.SetVariable("PSLTSCALE", 0)
        '=========== 設定图中心
        Dim myArray(1) As Double
        myArray(0) = idPlotOriginX
        myArray(1) = idPlotOriginY
        ' The origin comes from module-level idPlotOriginX and idPlotOriginY, set outside this
        ' routine.
        ThisDrawing.ActiveLayout.PlotOrigin = myArray

        '====================================================================================
        '             放置A2 A 層圖紙
        '====================================================================================
        idInsertionPoint(0) = 0.0#
        idInsertionPoint(1) = 0.0#
        idInsertionPoint(2) = 0.0#
        idBlockfile = "C:\室內設計中心\我的圖紙\" + idMyPaperName + "\A2_直框圖紙.dwg"
        ' The frame drawing is inserted as a block at paper origin, unscaled and unrotated, so its
        ' corner lines up with the paper size used below.
        idBlockReference = ThisDrawing.PaperSpace.InsertBlock(idInsertionPoint, idBlockfile, 1, 1, 1, 0)

        '====================================================================================
        '   開始砌一頁設計圖紙上的一個視埠
        '====================================================================================
        '--------------- 設定起讀寫便讀取文字檔的變數
        Dim idall(23) As String
        '----------------檢查是否有文字檔
        Err.Clear()
        FileOpen(1, "C:\室內設計中心\我的圖紙\" + idMyPaperName + "\idVMview.txt", OpenMode.Input)
        ' A non-zero error here means the input open failed, so a file of 24 "0" entries is
        ' created and reopened, giving zero margins by default.
        If Err.Number Then
            FileOpen(1, "C:\室內設計中心\我的圖紙\" + idMyPaperName + "\idVMview.txt", OpenMode.Output)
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
            FileOpen(1, "C:\室內設計中心\我的圖紙\" + idMyPaperName + "\idVMview.txt", OpenMode.Input)
        End If
        ' All 24 entries are read to keep the file format intact, but only indices 8 to 11 are
        ' used here.
        Input(1, idall(0))
        Input(1, idall(1))
        Input(1, idall(2))
        Input(1, idall(3))
        Input(1, idall(4))
        Input(1, idall(5))
        Input(1, idall(6))
        Input(1, idall(7))
        Input(1, idall(8))
        Input(1, idall(9))
        Input(1, idall(10))
        Input(1, idall(11))
        Input(1, idall(12))
        Input(1, idall(13))
        Input(1, idall(14))
        Input(1, idall(15))
        Input(1, idall(16))
        Input(1, idall(17))
        Input(1, idall(18))
        Input(1, idall(19))
        Input(1, idall(20))
        Input(1, idall(21))
        Input(1, idall(22))
        Input(1, idall(23))
        FileClose(1)

        '-------------------------
        '  找出視埠的左下角座標
        '-------------------------
        '=========================================================
        '  打開文字檔案讀取文字檔案中的檔案   視埠左下角的畫面
        '                                    及視埠在圖紙上的大小
        '=========================================================
        ThisDrawing.ActiveLayout.GetPaperSize(idVwmax, idVlmax)
        ' These hold strings; late-bound arithmetic below converts them to numbers.
        idp0 = idall(8)
        idp1 = idall(9)
        idp2 = idall(10)
        idp3 = idall(11)
        ' Margins are subtracted from the paper to centre the viewport. Take idVlmax 594 and
        ' idVwmax 420, with idp0 20, idp1 10, idp2 5 and idp3 15. The centre is (302, 215) and the
        ' size 564 by 400, giving edges at x 20 and 584 and at y 15 and 415. So idp0 and idp1 are
        ' the left and right margins, and idp3 and idp2 the bottom and top.
        idViewportCenter(0) = ((idVlmax + idp0) - idp1) / 2
        idViewportCenter(1) = ((idVwmax + idp3) - idp2) / 2
        idViewportCenter(2) = 0.0#
        '--------------   視埠的大小
        idViewportWidth = idVlmax - idp0 - idp1
        idViewportHeight = idVwmax - idp3 - idp2
        '=============================================   新增視埠
        idViewports = ThisDrawing.PaperSpace.AddPViewport(idViewportCenter, idViewportWidth, idViewportHeight)
        idViewports.Display(True)
        '=============================================   在視埠中顯示FIXEDMODEL
        ThisDrawing.MSpace = True
        ThisDrawing.ActivePViewport = idViewports
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        ' After fitting the model extents, the view is rescaled to 0.2 relative to paper space
        ' units.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.2, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelativePSpace)
        ThisDrawing.MSpace = False
        '=========== 將圖說物件設為應用層
        idLayer = ThisDrawing.Layers.Add("W_圖說")
        idLayer.color = 7
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        ' Back in paper space, the layout view is zoomed to everything and then pulled out
        ' slightly so the frame sits inside the window.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomAll()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

    End Sub

End Module
