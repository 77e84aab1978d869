' Builds a portrait A4 paper-space layout from a title-block drawing in the folder of the paper
' set currently selected. It first checks the frame drawing exists and the viewport layer is
' unlocked, then replaces any layout of the same name after the user confirms. It then sets PDF
' plot settings, inserts the frame at the origin, reads four margins from a 24-value settings file
' and adds one viewport filling the sheet inside those margins. Because errors are suppressed,
' most failing calls are skipped silently; only the settings-file open checks Err.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.EditorInput

Partial Module idMainPaper

    Sub idDrawPaperVA4S()
        On Error Resume Next
        Dim newLayer As AcadLayer
        Dim newLayout As AcadLayout
        Dim newBlock As AcadBlockReference
        Dim newBname As String
        Dim newViewport As AcadPViewport
        Dim px As AcadPreferencesFiles
        Dim yInsertionPoint(2) As Double
        Dim zInsertionPoint(2) As Double
        ' If this file is missing, idMyPaperName keeps whatever value it already had.
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\我的圖紙組.txt") Then
            FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", OpenMode.Input)
            Input(1, idMyPaperName)
            FileClose(1)
        End If
        ' Returns before any change to the drawing when the selected set has no frame drawing.
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\" & idMyPaperName & "\A4_直框圖紙直式.dwg") = False Then
            idEditor.WriteMessage(idMyPaperName & " 無【A4_直框圖紙（直式）】！")
            MsgBox(idMyPaperName & " 無【A4_直框圖紙（直式）】！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If
        Dim NewCreateViewportWidth As Double
        Dim NewCreateViewportHeight As Double
        Dim i As Integer
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ' Stops AutoCAD from creating its own viewport in the new layout, so the viewport added
        ' below is the only one.
        ThisDrawing.SetVariable("LAYOUTCREATEVIEWPORT", 0)
        ' Layers.Add returns the existing layer when there is one, so this only detects a lock
        ' already set.
        If ThisDrawing.Layers.Add("W_視埠").Lock = True Then
            MsgBox("圖紙已鎖護！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If
        ' A matching layout is activated first so that PaperSpace.Layout refers to it when
        ' deleting; GoTo leaves the loop, and if nothing matches the loop simply falls through to
        ' the label.
        For i = 0 To ThisDrawing.Layouts.Count - 1
            If ThisDrawing.Layouts.Item(i).Name = "A4_直框圖紙（直式）" Then
                newLayout = ThisDrawing.Layouts.Item("A4_直框圖紙（直式）")
                ThisDrawing.ActiveLayout = newLayout
                If MsgBox("已有 A4_直框圖紙（直式）！ 確定更換 A4_直框圖紙（直式）？", MsgBoxStyle.Question + MsgBoxStyle.OkCancel, "draleLia室內設計師") = MsgBoxResult.Ok Then
                    ThisDrawing.PaperSpace.Layout.Delete()
                    GoTo Draw_A4layout
                Else
                    Exit Sub
                End If
            End If
        Next i
Draw_A4layout:
        newLayer = ThisDrawing.Layers.Add("W_視埠")
        newLayer.color = CType(9, AcColor)
        newLayer.Linetype = "CONTINUOUS"
        ' Turning the layer off hides the borders of viewports created on it.
        newLayer.LayerOn = False
        ThisDrawing.ActiveLayer = newLayer
        newLayout = ThisDrawing.Layouts.Add("A4_直框圖紙（直式）")
        ThisDrawing.ActiveLayout = newLayout
        ' Runs backwards so deletions do not shift the items still to be visited, and stops at
        ' index 1 so item 0 stays.
        For i = ThisDrawing.PaperSpace.Count - 1 To 1 Step -1
            ThisDrawing.PaperSpace.Item(i).Delete()
        Next i
        ' The plot style path is set before StyleSheet is assigned, so the named table is looked
        ' up in that folder.
        px = ThisDrawing.Application.Preferences.Files
        px.PrinterStyleSheetPath = "C:\室內設計中心\圖面型式"
        ThisDrawing.ActiveLayout.StyleSheet = "acad.ctb"
        ThisDrawing.ActiveLayout.ConfigName = "DWG To PDF.pc3"
        ' This media, with 0° rotation and millimetre units, sets the size GetPaperSize returns
        ' further down.
        ThisDrawing.ActiveLayout.CanonicalMediaName = "ISO_full_bleed_A4_(210.00_x_297.00_MM)"
        ThisDrawing.ActiveLayout.PlotRotation = AcPlotRotation.ac0degrees
        ThisDrawing.ActiveLayout.PaperUnits = AcPlotPaperUnits.acMillimeters
        ThisDrawing.ActiveLayout.StandardScale = AcPlotScale.ac1_1
        ThisDrawing.ActiveLayout.PlotType = AcPlotType.acLayout
        ThisDrawing.SetVariable("PSLTSCALE", 0)
        Dim newO(1) As Double
        newO(0) = idPlotOriginX
        newO(1) = idPlotOriginY
        ThisDrawing.ActiveLayout.PlotOrigin = newO
        ' 插入方式1﹕ 以插入實體 !! 
        ' 插入點
        yInsertionPoint(0) = 0#
        yInsertionPoint(1) = 0#
        yInsertionPoint(2) = 0#
        newBname = "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\A4_直框圖紙直式.dwg"  '指定圖塊名稱
        ' Inserts the whole frame drawing as a block at 0,0,0 with unit scale and no rotation.
        newBlock = ThisDrawing.PaperSpace.InsertBlock(yInsertionPoint, newBname, 1, 1, 1, 0, Type.Missing) '插入圖塊
        ' 設定視埠的位置及大小
        '*** 視埠寬度
        Dim viewData(23) As String
        ' Clears earlier suppressed errors so the check below reflects only this open.
        Err.Clear()
        FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idVMview.txt", OpenMode.Input)
        If Err.Number <> 0 Then
            ' A missing file is created with 24 zero entries and reopened, so every margin is 0
            ' and the viewport covers the whole paper.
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
        ' All 24 values are read, but this routine uses only entries 20 to 23, as the left, right,
        ' top and bottom margins.
        Input(1, viewData(0))
        Input(1, viewData(1))
        Input(1, viewData(2))
        Input(1, viewData(3))
        Input(1, viewData(4))
        Input(1, viewData(5))
        Input(1, viewData(6))
        Input(1, viewData(7))
        Input(1, viewData(8))
        Input(1, viewData(9))
        Input(1, viewData(10))
        Input(1, viewData(11))
        Input(1, viewData(12))
        Input(1, viewData(13))
        Input(1, viewData(14))
        Input(1, viewData(15))
        Input(1, viewData(16))
        Input(1, viewData(17))
        Input(1, viewData(18))
        Input(1, viewData(19))
        Input(1, viewData(20))
        Input(1, viewData(21))
        Input(1, viewData(22))
        Input(1, viewData(23))
        FileClose(1)

        ThisDrawing.ActiveLayout.GetPaperSize(NewCreateViewportWidth, NewCreateViewportHeight)
        ' These are untyped and hold strings, and the arithmetic below turns them into numbers.
        Dim marginLeft, marginRight, marginTop, marginBottom
        marginLeft = viewData(20)
        marginRight = viewData(21)
        marginTop = viewData(22)
        marginBottom = viewData(23)
        ' 插入點
        zInsertionPoint(0) = (NewCreateViewportWidth + marginLeft - marginRight) / 2
        zInsertionPoint(1) = (NewCreateViewportHeight + marginBottom - marginTop) / 2
        zInsertionPoint(2) = 0#

        Dim m_PaperViewportX As Double
        Dim m_PaperViewportY As Double
        m_PaperViewportX = NewCreateViewportWidth - marginLeft - marginRight
        m_PaperViewportY = NewCreateViewportHeight - marginBottom - marginTop
        ' AddPViewport takes the centre point, then the width and height.
        newViewport = ThisDrawing.PaperSpace.AddPViewport(zInsertionPoint, m_PaperViewportX, m_PaperViewportY)
        newViewport.Display(True)
        ' Model space must be active in this viewport for the zooms to act on its contents; the
        ' view returns to paper space afterwards.
        ThisDrawing.MSpace = True
        ThisDrawing.ActivePViewport = newViewport
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.2, AcZoomScaleType.acZoomScaledRelativePSpace)
        ThisDrawing.MSpace = False
        ' The annotation layer is left current, so later objects drawn by the user go on it.
        newLayer = ThisDrawing.Layers.Add("W_圖說")
        newLayer.color = AcColor.acWhite
        newLayer.Linetype = "CONTINUOUS"
        newLayer.LayerOn = True
        newLayer.Freeze = False
        ThisDrawing.ActiveLayer = newLayer
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomAll()
        ' The 0.95 relative zoom leaves a small margin around the whole sheet.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
    End Sub

End Module
