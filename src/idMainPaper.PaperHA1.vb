' Builds a landscape A1 paper-space layout named A1_橫框圖紙 from the user's chosen paper set. The set
' name is read from a text file; that set's border drawing is inserted at the origin, plot
' settings are applied, and one viewport is sized from margins stored in the set's idHMview.txt. A
' missing margin file is created filled with zeros, so the viewport then covers the whole sheet.
' The routine returns early if the border file is missing, the viewport layer is locked, or the
' user declines to replace an existing layout.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices

Partial Module idMainPaper

    Public Sub idDrawPaperHA1()
        ' Every failing statement is silently skipped, so the routine carries on after errors;
        ' Err.Number is inspected only when opening the margin file.
        On Error Resume Next

        Dim idLayerVP As AcadLayer
        Dim idLayout As AcadLayout

        Dim idBlock As AcadBlockReference

        Dim idPath As String
        Dim idViewport As AcadPViewport
        Dim idPreferences As AcadPreferences
        Dim idFiles As AcadPreferencesFiles
        Dim idLayerText As AcadLayer
        Dim idObjectArray(2) As Double
        Dim idcount, idLayoutCount As Integer

        '打開我的圖紙組名稱 Open My DotPro Name
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\我的圖紙組.txt") Then
            FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", OpenMode.Input)
            ' idMyPaperName is shared module state; if the text file is missing it keeps whatever
            ' value it already held.
            Input(1, idMyPaperName)
            FileClose(1)
        End If

        Dim idHMw, idHMHTP As Double
        Dim idHMLeft, idHMRight, idHMHT, idHMHB As Object

        Dim idHMview() As String
        Dim idGPageH, idGPageW As Double

        '********A1畫框圖紙************************************************************************************************
        If Not My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\" & idMyPaperName & "\A1_橫框圖紙.dwg") Then
            idEditor.WriteMessage(idMyPaperName & " 無【A1_橫框圖紙】！")
            MsgBox(idMyPaperName & " 無【A1_橫框圖紙】！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If

        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)

        ' With this at 0, the new layout gets no automatic viewport, so the only viewport is the
        ' one added further down.
        ThisDrawing.SetVariable("LAYOUTCREATEVIEWPORT", 0)
        '創建視埠圖層
        idLayerVP = ThisDrawing.Layers.Add("W_視埠")
        ' Layers.Add returns the existing layer when the name is already present, so this tests
        ' the lock state of an existing W_視埠 layer.
        If idLayerVP.Lock Then
            MsgBox("圖紙已鎖護！", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If

        '查找名稱為A1_框線圖紙的圖面，若有則作出提示
        For idLayoutCount = 0 To ThisDrawing.Layouts.Count - 1
            If ThisDrawing.Layouts.Item(idLayoutCount).Name = "A1_橫框圖紙" Then
                idLayout = ThisDrawing.Layouts.Item("A1_橫框圖紙")
                ThisDrawing.ActiveLayout = idLayout
                If MsgBox("已有 A1_橫框圖紙！ 確定更換 A1_橫框圖紙？", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "draleLia室內設計師") = MsgBoxResult.Ok Then
                    ' This deletes the layout just made active; a fresh one with the same name is
                    ' created below.
                    ThisDrawing.PaperSpace.Layout.Delete()
                    Exit For
                Else
                    Exit Sub
                End If
            End If
        Next

        '創建視埠圖層
        idLayerVP = ThisDrawing.Layers.Add("W_視埠")
        idLayerVP.color = 9
        idLayerVP.Linetype = "CONTINUOUS"
        ' The viewport layer is switched off so the viewport frame is hidden.
        idLayerVP.LayerOn = False
        ThisDrawing.ActiveLayer = idLayerVP

        '創建A1_框線圖紙圖面
        idLayout = ThisDrawing.Layouts.Add("A1_橫框圖紙")
        ThisDrawing.ActiveLayout = idLayout

        ' Deleting from the highest index downward keeps the remaining indices valid; item 0 is
        ' left in place.
        For idcount = ThisDrawing.PaperSpace.Count - 1 To 1 Step -1
            ThisDrawing.PaperSpace.Item(idcount).Delete()
        Next

        idPreferences = ThisDrawing.Application.Preferences
        idFiles = idPreferences.Files
        ' The plot style search path is set before acad.ctb is assigned, so the style sheet is
        ' looked up in this folder.
        idFiles.PrinterStyleSheetPath = "C:\室內設計中心\圖面型式"

        ThisDrawing.ActiveLayout.StyleSheet = "acad.ctb"
        ThisDrawing.ActiveLayout.ConfigName = "DWG To PDF.pc3"
        ThisDrawing.ActiveLayout.CanonicalMediaName = "ISO_full_bleed_A1_(594.00_x_841.00_MM)"
        ThisDrawing.ActiveLayout.PlotRotation = 1
        ThisDrawing.ActiveLayout.PaperUnits = 1
        ThisDrawing.ActiveLayout.StandardScale = 16
        ThisDrawing.ActiveLayout.PlotType = 5
        ThisDrawing.SetVariable("PSLTSCALE", 0)

        Dim idaAarray(1) As Double
        ' The plot origin comes from module-level values set elsewhere in the module.
        idaAarray(0) = idPlotOriginX
        idaAarray(1) = idPlotOriginY
        ThisDrawing.ActiveLayout.PlotOrigin = idaAarray

        '插入框線 Insert the border
        idObjectArray(0) = 0
        idObjectArray(1) = 0
        idObjectArray(2) = 0
        idPath = "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\A1_橫框圖紙.dwg"
        idBlock = ThisDrawing.PaperSpace.InsertBlock(idObjectArray, idPath, 1, 1, 1, 0)

        ReDim idHMview(23)
        ' Clearing first ensures the check below reacts only to a failure of this FileOpen.
        Err.Clear()
        '打開idHMview圖紙範圍線檔案
        FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idHMview.txt", OpenMode.Input)
        If Err.Number Then
            ' A default file with 24 zero entries is written so that the 24 reads below always
            ' find data.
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

        '計算視埠範圍
        ThisDrawing.ActiveLayout.GetPaperSize(idGPageW, idGPageH)
        ' Only entries 4 to 7 are used, as left, right, top and bottom margins; they are read as
        ' strings and converted during the arithmetic.
        idHMLeft = idHMview(4)
        idHMRight = idHMview(5)
        idHMHT = idHMview(6)
        idHMHB = idHMview(7)
        '计算视口布局的中心
        Dim idCenter(2) As Double
        ' Because the plot is rotated, the paper height is used as the horizontal extent. For
        ' example, with a size of 594 by 841 and margins of left 20 and right 10, the centre X is
        ' (841+20-10)/2 = 425.5 and the width is 811, so the viewport spans 20 to 831.
        idCenter(0) = (idGPageH + idHMLeft - idHMRight) / 2
        idCenter(1) = (idGPageW + idHMHB - idHMHT) / 2
        idCenter(2) = 0
        '获取视口的宽和高
        idHMw = idGPageH - idHMLeft - idHMRight
        idHMHTP = idGPageW - idHMHB - idHMHT

        '設置視埠範圍限定
        idViewport = ThisDrawing.PaperSpace.AddPViewport(idCenter, idHMw, idHMHTP)
        idViewport.Display(True)
        ' The viewport is entered in model space to zoom it to the drawing extents at 0.2 relative
        ' to paper space, then the routine returns to paper space.
        ThisDrawing.MSpace = True
        ThisDrawing.ActivePViewport = idViewport
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.2, AcZoomScaleType.acZoomScaledRelativePSpace)
        ThisDrawing.MSpace = False

        idLayerText = ThisDrawing.Layers.Add("W_圖說")
        idLayerText.color = 7        '設置圖層顏色(白)
        idLayerText.Linetype = "CONTINUOUS"
        idLayerText.LayerOn = True
        idLayerText.Freeze = False
        ' W_圖說 is left current, so later text goes on this layer; the final zoom shows the whole
        ' sheet with a small border.
        ThisDrawing.ActiveLayer = idLayerText
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomAll()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)

    End Sub
End Module
