Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainPaper

    Public Sub idDrawPaperHA4S()
        ' Every failing statement below is skipped silently, so the Err check around the settings
        ' file is the only place where a failure changes the flow.
        On Error Resume Next
        Dim idLayers As AcadLayer
        Dim idLayout As AcadLayout
        Dim idMyBlockRef As AcadBlockReference
        Dim idBlockName As String
        Dim idVPort As AcadPViewport
        Dim idPrefs As AcadPreferencesFiles
        Dim idInsertion(0 To 2) As Double
        Dim idTextViewport(0 To 2) As Double
        ' Only the first field of the group file is read. It names the subfolder that holds this
        ' group's title block and margin file.
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\我的圖紙組.txt") Then
            FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", OpenMode.Input)
            Input(1, idMyPaperName)
            FileClose(1)
        End If
        ' Stop here, before the drawing is changed, if the title-block drawing is not in the
        ' group's folder.
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\" & idMyPaperName & "\A4_橫框圖紙直式.dwg") = False Then ' the block to be inserted must exist in the same folder
            idEditor.WriteMessage(idMyPaperName & " 無【A4_橫框圖紙（直式）】！")
            MsgBox(idMyPaperName & " 無【A4_橫框圖紙（直式）】！", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "draleLia室內設計師")
            Exit Sub
        End If
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & Chr(13))
        ' New layouts get no automatic viewport, so the one added further down is the only
        ' viewport on the sheet.
        ThisDrawing.SetVariable("LAYOUTCREATEVIEWPORT", 0)
        ' Add returns the existing layer when there is one. If that layer is locked, nothing else
        ' is changed.
        If ThisDrawing.Layers.Add("W_視埠").Lock = True Then
            MsgBox("圖紙已鎖護！", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "draleLia室內設計師")
            Exit Sub
        End If
        'Add a new layout
        'check whether it exist and then delete
        '
        '''''''''''''''''''
        Dim i As Integer
        Dim idContinue As MsgBoxResult
        For i = 0 To ThisDrawing.Layouts.Count - 1
            If ThisDrawing.Layouts.Item(i).Name = "A4_橫框圖紙（直式）" Then
                idLayout = ThisDrawing.Layouts.Item("A4_橫框圖紙（直式）")
                ' The layout is made active so that PaperSpace.Layout refers to it when it is
                ' deleted.
                ThisDrawing.ActiveLayout = idLayout
                idContinue = MsgBox("已有 A4_橫框圖紙（直式）！ 確定更換 A4_橫框圖紙（直式）？", vbOKCancel + MsgBoxStyle.Question, "draleLia室內設計師")
                If idContinue = vbOK Then
                    ThisDrawing.PaperSpace.Layout.Delete()
                Else
                    Exit Sub
                End If
                ' Leave the loop, because the collection being walked has just lost an item.
                Exit For
            End If
        Next
        '''''''''''''''''
        idLayers = ThisDrawing.Layers.Add("W_視埠")
        idLayers.color = 9
        idLayers.Linetype = "CONTINUOUS"
        idLayers.LayerOn = False
        ' The layer is made current before the viewport is created, so the viewport goes onto this
        ' hidden layer.
        ThisDrawing.ActiveLayer = idLayers 'Sets W_視埠 as the current layer

        'creates new layout
        idLayout = ThisDrawing.Layouts.Add("A4_橫框圖紙（直式）")
        ThisDrawing.ActiveLayout = idLayout
        ''''
        'Check if any existing viewports on new layout and then delete them
        '
        Dim j As Integer
        ' The loop starts at 1, so the first paper-space entity is kept.
        For j = ThisDrawing.PaperSpace.Count - 1 To 1 Step -1
            ThisDrawing.PaperSpace.Item(j).Delete()
        Next j
        ''''
        '設定列印樣式檔及頁面設定
        idPrefs = ThisDrawing.Application.Preferences.Files
        ' The folder is set before the style sheet, so acad.ctb is looked up there.
        idPrefs.PrinterStyleSheetPath = "C:\室內設計中心\圖面型式"
        ThisDrawing.ActiveLayout.StyleSheet = "acad.ctb"
        ThisDrawing.ActiveLayout.ConfigName = "DWG To PDF.pc3"
        ThisDrawing.ActiveLayout.CanonicalMediaName = "ISO_full_bleed_A4_(210.00_x_297.00_MM)"
        ThisDrawing.ActiveLayout.PlotRotation = AcPlotRotation.ac0degrees

        ThisDrawing.ActiveLayout.PaperUnits = AcPlotPaperUnits.acMillimeters

        ThisDrawing.ActiveLayout.StandardScale = 16 ' TRUE/同尺標
        ThisDrawing.ActiveLayout.PlotType = 5 ' INDICATE THE "DISPLAY" SETTING PLOTTING AREA FOR THE LAYOUT.
        ThisDrawing.SetVariable("PSLTSCALE", 0)

        '''''''''''''''''''''''''''
        '圖面與框紙的位置須在設計時給定與"設計藍本.dwt"所訂者有別，對此須特別說明
        'the location of the layout and the paper (A4 landscape) cannot be the same as in the design template.
        'this needs to be explain in the tutorial
        'This is away to dealing with the issues. just make them different. let user know that and explain why in the tutorial.
        '''''''''''''''''''''''''''
        Dim idLayoutOrigin(0 To 1) As Double
        idLayoutOrigin(0) = idPlotOriginX
        idLayoutOrigin(1) = idPlotOriginY
        ThisDrawing.ActiveLayout.PlotOrigin = idLayoutOrigin
        '
        'no need to draw any paper .  just insert the blocks
        '
        'Define the insertion point of your block
        idInsertion(0) = 0
        idInsertion(1) = 0
        idInsertion(2) = 0
        'Insert the block to the drawing
        idBlockName = "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\A4_橫框圖紙直式.dwg"
        idMyBlockRef = ThisDrawing.PaperSpace.InsertBlock(idInsertion, idBlockName, 1, 1, 1, 0)

        '''''''''''''''''''''''''''''''''''''''''''''''''
        'check there is mypaper setting file and set up the parameters
        '''''''''''''''''''''''''''''''''
        Dim idHMview(23) As String
        Dim idHMLeft As Object
        Dim idHMRight As Object
        Dim idHMTop As Object
        Dim idHMBottom As Object
        Dim idViewWidth As Double
        Dim idViewHeight As Double
        Dim idPaperWidth As Double
        Dim idPaperHeight As Double
        Err.Clear()
        ' If the margin file cannot be opened, it is created with 24 zero fields and then opened
        ' again for reading.
        FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idHMview.txt", OpenMode.Input)
        If Err.Number <> 0 Then
            FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idHMview.txt", OpenMode.Output)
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
            FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idHMview.txt", OpenMode.Input)
        End If
        ' The 24 reads must match the 24 fields written above. Only fields 20 to 23 are used.
        Input(1, idHMview(0))
        Input(1, idHMview(1))
        Input(1, idHMview(2))
        Input(1, idHMview(3))
        Input(1, idHMview(4))
        Input(1, idHMview(5))
        Input(1, idHMview(6))
        Input(1, idHMview(7))
        Input(1, idHMview(8))
        Input(1, idHMview(9))
        Input(1, idHMview(10))
        Input(1, idHMview(11))
        Input(1, idHMview(12))
        Input(1, idHMview(13))
        Input(1, idHMview(14))
        Input(1, idHMview(15))
        Input(1, idHMview(16))
        Input(1, idHMview(17))
        Input(1, idHMview(18))
        Input(1, idHMview(19))
        Input(1, idHMview(20))
        Input(1, idHMview(21))
        Input(1, idHMview(22))
        Input(1, idHMview(23))
        FileClose(1)
        'Define new Viewport width and height
        ThisDrawing.ActiveLayout.GetPaperSize(idPaperWidth, idPaperHeight)
        idHMLeft = idHMview(20)
        idHMRight = idHMview(21)
        idHMTop = idHMview(22)
        idHMBottom = idHMview(23)

        ' The centre lies inside the margins. For example, with a width of 210, left 10 and right 5,
        ' the centre X is (210+10-5)/2 = 107.5 and the width is 195.
        idTextViewport(0) = (idPaperWidth + idHMLeft - idHMRight) / 2
        idTextViewport(1) = (idPaperHeight + idHMBottom - idHMTop) / 2
        idTextViewport(2) = 0


        idViewWidth = idPaperWidth - idHMLeft - idHMRight
        idViewHeight = idPaperHeight - idHMBottom - idHMTop
        idVPort = ThisDrawing.PaperSpace.AddPViewport(idTextViewport, idViewWidth, idViewHeight)
        ' The viewport must be turned on before model space can be activated inside it.
        idVPort.Display(True)
        ThisDrawing.MSpace = True
        ThisDrawing.ActivePViewport = idVPort
        Application.AcadApplication.ZoomExtents()
        ' Fit the whole model, then shrink it to 0.2 of that view inside the viewport.
        Application.AcadApplication.ZoomScaled(0.2, AcZoomScaleType.acZoomScaledRelativePSpace)
        ThisDrawing.MSpace = False
        idLayers = ThisDrawing.Layers.Add("W_圖說")
        idLayers.color = 7
        idLayers.Linetype = "CONTINUOUS"
        idLayers.LayerOn = True
        idLayers.Freeze = False
        ThisDrawing.ActiveLayer = idLayers
        Application.AcadApplication.ZoomAll()
        Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
    End Sub

End Module
