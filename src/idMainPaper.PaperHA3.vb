' Builds or rebuilds a landscape A3 paper-space layout from the current paper set. The set name is
' read from a text file, and the frame drawing and viewport margins are loaded from that set's
' folder. The frame is inserted at the sheet origin. One paper viewport is then sized to the
' printable area between the margins and zoomed. The layer made current on entry holds the
' viewport, and the layer set current at the end is for notes, so the order of the layer switches
' matters.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime

Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainPaper

    Public Sub idDrawPaperHA3()
        ' Any failing statement is skipped and the routine carries on; the Err.Number test further
        ' down depends on this mode.
        On Error Resume Next
        Dim LyVP As AcadLayer
        Dim LayA3H As AcadLayout

        ' If the set file is absent, idMyPaperName keeps whatever value the module already holds.
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\我的圖紙組.txt") = True Then
            FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", Microsoft.VisualBasic.OpenMode.Input)
            Input(1, idMyPaperName)
            FileClose(1)
        End If

        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\" & idMyPaperName & "\A3_橫框圖紙.dwg") = False Then
            idEditor.WriteMessage(idMyPaperName & " 無【A3_橫框圖紙】！")
            MsgBox(Prompt:=idMyPaperName & " 無【A3_橫框圖紙】！", Buttons:=MsgBoxStyle.Critical, Title:="draleLia室內設計師")
            Exit Sub
        End If

        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)

        ' Zero stops AutoCAD adding an automatic viewport to the new layout, so the only viewport
        ' is the one added below.
        ThisDrawing.SetVariable("LAYOUTCREATEVIEWPORT", 0)
        ' Layers.Add returns the existing layer when the name already exists, so this tests the
        ' lock state of the viewport layer before anything is changed.
        If ThisDrawing.Layers.Add("W_視埠").Lock = True Then
            MsgBox(Prompt:="圖紙已鎖護！", Buttons:=MsgBoxStyle.Critical, Title:="draleLia室內設計師")
            Exit Sub
        End If

        Dim Obj As Integer
        ' If a layout with this name exists, it is made active and, once the user confirms, the
        ' active layout is deleted; Exit For leaves the loop because the collection has just
        ' shrunk.
        For Obj = 0 To ThisDrawing.Layouts.Count - 1
            If ThisDrawing.Layouts.Item(Obj).Name = "A3_橫框圖紙" Then
                LayA3H = ThisDrawing.Layouts.Item("A3_橫框圖紙")
                ThisDrawing.ActiveLayout = LayA3H
                If MsgBox(Prompt:="已有 A3_橫框圖紙！ 確定更換 A3_橫框圖紙？", Buttons:=MsgBoxStyle.OkCancel + MsgBoxStyle.Question, Title:="draleLia室內設計師") = MsgBoxResult.Ok Then
                    ThisDrawing.PaperSpace.Layout.Delete()
                    Exit For
                Else
                    Exit Sub
                End If
            End If
        Next

        LyVP = ThisDrawing.Layers.Add("W_視埠")
        LyVP.color = CType(9, AcColor)
        LyVP.Linetype = "CONTINUOUS"
        ' Turning the viewport layer off hides the viewport border while its contents still show.
        LyVP.LayerOn = False

        ' This layer must remain current until AddPViewport runs, so the viewport is created on
        ' it.
        ThisDrawing.ActiveLayer = LyVP

        LayA3H = ThisDrawing.Layouts.Add("A3_橫框圖紙")
        ThisDrawing.ActiveLayout = LayA3H

        ' Walks backward so deletions don't shift unvisited indices, and keeps item 0.
        For Obj = ThisDrawing.PaperSpace.Count - 1 To 1 Step -1
            ThisDrawing.PaperSpace.Item(Obj).Delete()
        Next

        Dim PrefFiles As AcadPreferencesFiles
        Dim BeginPointH(2) As Double, MoveA3VBlock(2) As Double
        Dim A3HBlock As AcadBlockReference, A3HBlockFile As String
        Dim MyPaperScaleValueArray As Double()

        PrefFiles = ThisDrawing.Application.Preferences.Files

        ' The style-sheet path is set before the layout's style sheet is assigned.
        PrefFiles.PrinterStyleSheetPath = "C:\室內設計中心\圖面型式"

        ThisDrawing.ActiveLayout.StyleSheet = "acad.ctb"

        ThisDrawing.ActiveLayout.ConfigName = "DWG To PDF.pc3"
        ThisDrawing.ActiveLayout.CanonicalMediaName = "ISO_full_bleed_A3_(297.00_x_420.00_MM)"
        ThisDrawing.ActiveLayout.PlotRotation = AcPlotRotation.ac90degrees
        ThisDrawing.ActiveLayout.PaperUnits = AcPlotPaperUnits.acMillimeters
        ThisDrawing.ActiveLayout.StandardScale = AcPlotScale.ac1_1


        ThisDrawing.ActiveLayout.PlotType = AcPlotType.acLayout

        ThisDrawing.SetVariable("PSLTSCALE", 0)

        ReDim MyPaperScaleValueArray(1)

        MyPaperScaleValueArray(0) = idPlotOriginX
        MyPaperScaleValueArray(1) = idPlotOriginY
        ThisDrawing.ActiveLayout.PlotOrigin = MyPaperScaleValueArray
        BeginPointH(0) = 0
        BeginPointH(1) = 0
        BeginPointH(2) = 0

        A3HBlockFile = "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\A3_橫框圖紙.dwg"

        ' Inserts the frame drawing as a block at 0,0,0 with scale 1 and no rotation.
        A3HBlock = ThisDrawing.PaperSpace.InsertBlock(BeginPointH, A3HBlockFile, 1, 1, 1, 0)

        Dim A3VBlockOXY(23) As String
        Dim DBA3Left As Object, DBA3Right As Object, VAcPaperWidth As Double, DBA3Up As Object, VHAcPaperWidth As Double, DBA3Down As Object

        Err.Clear()
        ' If the margin file can't be opened, it is created with 24 "0" entries and reopened, so a
        ' new set starts with zero margins.
        FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idHMview.txt", Microsoft.VisualBasic.OpenMode.Input)
        If Err.Number <> 0 Then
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

        Input(1, A3VBlockOXY(0))
        Input(1, A3VBlockOXY(1))
        Input(1, A3VBlockOXY(2))
        Input(1, A3VBlockOXY(3))
        Input(1, A3VBlockOXY(4))
        Input(1, A3VBlockOXY(5))
        Input(1, A3VBlockOXY(6))
        Input(1, A3VBlockOXY(7))
        Input(1, A3VBlockOXY(8))
        Input(1, A3VBlockOXY(9))
        Input(1, A3VBlockOXY(10))
        Input(1, A3VBlockOXY(11))
        Input(1, A3VBlockOXY(12))
        Input(1, A3VBlockOXY(13))
        Input(1, A3VBlockOXY(14))
        Input(1, A3VBlockOXY(15))
        Input(1, A3VBlockOXY(16))
        Input(1, A3VBlockOXY(17))
        Input(1, A3VBlockOXY(18))
        Input(1, A3VBlockOXY(19))
        Input(1, A3VBlockOXY(20))
        Input(1, A3VBlockOXY(21))
        Input(1, A3VBlockOXY(22))
        Input(1, A3VBlockOXY(23))
        FileClose(1)

        ' The first output goes to VHAcPaperWidth and the second to VAcPaperWidth; with the 90°
        ' rotation, the second value is used for X.
        ThisDrawing.ActiveLayout.GetPaperSize(VHAcPaperWidth, VAcPaperWidth)
        ' Only entries 12 to 15 are used as margins; these strings are converted to numbers when
        ' the arithmetic below runs.
        DBA3Left = A3VBlockOXY(12)
        DBA3Right = A3VBlockOXY(13)
        DBA3Up = A3VBlockOXY(14)
        DBA3Down = A3VBlockOXY(15)

        ' Centre = (paper + near margin − far margin) / 2. For example, if the sizes are 297 then
        ' 420, left 10 and right 5 give X = (420+10−5)/2 = 212.5, which equals 10 + 405/2.
        MoveA3VBlock(0) = (VAcPaperWidth + DBA3Left - DBA3Right) / 2
        MoveA3VBlock(1) = (VHAcPaperWidth + DBA3Down - DBA3Up) / 2
        MoveA3VBlock(2) = 0

        Dim PVWidth As Double, PVHeight As Double

        ' The viewport spans the paper less both margins; with the same numbers, width = 420−10−5
        ' = 405 and height with down 10, up 5 = 297−10−5 = 282.
        PVWidth = VAcPaperWidth - DBA3Left - DBA3Right
        PVHeight = VHAcPaperWidth - DBA3Down - DBA3Up

        Dim PViewPort As AcadPViewport

        PViewPort = ThisDrawing.PaperSpace.AddPViewport(MoveA3VBlock, PVWidth, PVHeight)

        PViewPort.Display(True)
        ' Model space inside the new viewport must be active for the zooms to act on the viewport
        ' rather than the sheet.
        ThisDrawing.MSpace = True
        ThisDrawing.ActivePViewport = PViewPort
        Application.AcadApplication.ZoomExtents()
        ' The zoom is scaled relative to paper-space units, giving a 1:5 view of the model's
        ' extents.
        Application.AcadApplication.ZoomScaled(0.2, AcZoomScaleType.acZoomScaledRelativePSpace)

        ' Returns to paper space and makes the notes layer current, so later drawing doesn't land
        ' on the hidden viewport layer.
        ThisDrawing.MSpace = False
        LyVP = ThisDrawing.Layers.Add("W_圖說")
        LyVP.color = AcColor.acWhite
        LyVP.Linetype = "CONTINUOUS"
        LyVP.LayerOn = True
        LyVP.Freeze = False
        ThisDrawing.ActiveLayer = LyVP
        Application.AcadApplication.ZoomAll()
        ' Zooms out slightly after ZoomAll so the whole sheet sits inside the window.
        Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
    End Sub

End Module
