' Builds a landscape A2 paper-space layout for the currently chosen paper set: reads the set name
' from a text file, checks that the set's A2 frame drawing exists, and replaces any layout that
' has the same name once the user confirms. It then configures plotting for PDF output, inserts
' the frame drawing as a block at the origin, and reads margins from a per-set text file, creating
' a default file first if none exists. One viewport is fitted inside those margins and zoomed, and
' the drawing is left on the annotation layer.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Runtime
Partial Module idMainPaper
    Sub idDrawPaperHA2()
        ' Every later failure is skipped silently, and the Err.Number check after the first
        ' FileOpen depends on this setting.
        On Error Resume Next
        Dim sout As Autodesk.AutoCAD.Interop.Common.AcadBlockReference
        Dim inpoint() As Double = New Double(2) {}
        Dim inpointpv() As Double = New Double(2) {}
        Dim i As Integer
        Dim layouT As Autodesk.AutoCAD.Interop.Common.AcadLayout
        Dim pvport As Autodesk.AutoCAD.Interop.Common.AcadPViewport
        Dim idlayer As Autodesk.AutoCAD.Interop.Common.AcadLayer

        ' idMyPaperName keeps its earlier value when the file is missing, so the frame path below
        ' falls back to the last chosen set.
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\我的圖紙組.txt") Then
            FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", Microsoft.VisualBasic.OpenMode.Input)
            Input(1, idMyPaperName)
            FileClose(1)
        End If

        Dim inwidth, inheight As Double
        Dim idMViewLine() As String
        Dim idPaperOriginName As String

        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\" & idMyPaperName & "\A2_橫框圖紙.dwg") = False Then
            idEditor.WriteMessage(idMyPaperName & " 無【A2_橫框圖紙】！")
            MsgBox(idMyPaperName & " 無【A2_橫框圖紙】！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If

        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ThisDrawing.SetVariable("LAYOUTCREATEVIEWPORT", 0)
        ' Layers.Add returns the existing layer if one is already there, so a locked viewport
        ' layer means the drawing was locked earlier and nothing is changed.
        If ThisDrawing.Layers.Add("W_視埠").Lock = True Then
            MsgBox("圖紙已鎖護！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If

        For i = 0 To (ThisDrawing.Layouts.Count - 1)
            If ThisDrawing.Layouts.Item(i).Name = "A2_橫框圖紙" Then
                Dim existlayout As Autodesk.AutoCAD.Interop.Common.AcadLayout
                existlayout = ThisDrawing.Layouts.Item("A2_橫框圖紙")
                ThisDrawing.ActiveLayout = existlayout
                If MsgBox("已有 A2_橫框圖紙！ 確定更換 A2_橫框圖紙？", MsgBoxStyle.OkCancel + vbQuestion, "draleLia室內設計師") = vbOK Then
                    ' The matching layout was made active just above, so this deletes that layout,
                    ' and the loop stops so the index is not used on a changed collection.
                    ThisDrawing.PaperSpace.Layout.Delete()
                    Exit For
                Else : Exit Sub
                End If
            End If
        Next i

        idlayer = ThisDrawing.Layers.Add("W_視埠")
        idlayer.color = 9
        idlayer.Linetype = "CONTINUOUS"
        ' The viewport layer is turned off so the border of the viewport created below does not
        ' show on the sheet.
        idlayer.LayerOn = False
        ThisDrawing.ActiveLayer = idlayer

        layouT = ThisDrawing.Layouts.Add("A2_橫框圖紙")
        ThisDrawing.ActiveLayout = layouT
        ' Walks backwards so deleting items does not shift the ones still to be visited, and it
        ' stops above index 0, which is kept.
        For i = (ThisDrawing.PaperSpace.Count - 1) To 1 Step -1
            ThisDrawing.PaperSpace.Item(i).Delete()
        Next i
        Dim ifp As Autodesk.AutoCAD.Interop.AcadPreferencesFiles
        ifp = ThisDrawing.Application.Preferences.Files
        ifp.PrinterStyleSheetPath = "C:\室內設計中心\圖面型式"
        ThisDrawing.ActiveLayout.StyleSheet = "acad.ctb"
        ThisDrawing.ActiveLayout.ConfigName = "DWG To PDF.pc3"
        ThisDrawing.ActiveLayout.CanonicalMediaName = "ISO_full_bleed_A2_(420.00_x_594.00_MM)"
        ThisDrawing.ActiveLayout.PlotRotation = Autodesk.AutoCAD.Interop.Common.AcPlotRotation.ac90degrees
        ThisDrawing.ActiveLayout.PaperUnits = Autodesk.AutoCAD.Interop.Common.AcPlotPaperUnits.acMillimeters
        ThisDrawing.ActiveLayout.StandardScale = Autodesk.AutoCAD.Interop.Common.AcPlotScale.ac1_1
        ThisDrawing.ActiveLayout.PlotType = Autodesk.AutoCAD.Interop.Common.AcPlotType.acLayout
        ThisDrawing.SetVariable("PSLTSCALE", 0)
        Dim idOrigin(1) As Double
        idOrigin(0) = idPlotOriginX
        idOrigin(1) = idPlotOriginY
        ThisDrawing.ActiveLayout.PlotOrigin = idOrigin

        inpoint(0) = 0
        inpoint(1) = 0
        inpoint(2) = 0
        idPaperOriginName = "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\A2_橫框圖紙.dwg"
        sout = ThisDrawing.PaperSpace.InsertBlock(inpoint, idPaperOriginName, 1.0, 1.0, 1.0, 0.0)

        ReDim idMViewLine(23)
        Err.Clear()
        FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idHMview.txt", Microsoft.VisualBasic.OpenMode.Input)
        ' When the margin file cannot be opened, a file of 24 zeros is written and then reopened,
        ' so the reads below always find 24 values.
        If Err.Number Then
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
        Input(1, idMViewLine(0))
        Input(1, idMViewLine(1))
        Input(1, idMViewLine(2))
        Input(1, idMViewLine(3))
        Input(1, idMViewLine(4))
        Input(1, idMViewLine(5))
        Input(1, idMViewLine(6))
        Input(1, idMViewLine(7))
        Input(1, idMViewLine(8))
        Input(1, idMViewLine(9))
        Input(1, idMViewLine(10))
        Input(1, idMViewLine(11))
        Input(1, idMViewLine(12))
        Input(1, idMViewLine(13))
        Input(1, idMViewLine(14))
        Input(1, idMViewLine(15))
        Input(1, idMViewLine(16))
        Input(1, idMViewLine(17))
        Input(1, idMViewLine(18))
        Input(1, idMViewLine(19))
        Input(1, idMViewLine(20))
        Input(1, idMViewLine(21))
        Input(1, idMViewLine(22))
        Input(1, idMViewLine(23))
        FileClose(1)
        Dim paw, pah As Double
        ' The first output goes into pah and the second into paw, so the names match the sheet
        ' after the 90-degree plot rotation.
        ThisDrawing.ActiveLayout.GetPaperSize(pah, paw)
        Dim xnx1, xnx2, xny1, xny2
        ' Only entries 8 to 11 are used here, as the margins from the left, right, bottom and top
        ' edges; they are read as strings and converted by the arithmetic.
        xnx1 = idMViewLine(8)
        xnx2 = idMViewLine(9)
        xny1 = idMViewLine(10)
        xny2 = idMViewLine(11)
        ' The viewport is centred between the margins. For example, with paw 594, a left margin of
        ' 25 and a right margin of 10, the centre x is (594+25-10)/2 = 304.5 and the width is
        ' 594-25-10 = 559. With all zeros it covers the whole sheet.
        inpointpv(0) = ((paw + xnx1 - xnx2) / 2)
        inpointpv(1) = ((pah + xny2 - xny1) / 2)
        inpointpv(2) = 0.0#
        inwidth = (paw - xnx1 - xnx2)
        inheight = (pah - xny2 - xny1)

        pvport = ThisDrawing.PaperSpace.AddPViewport(inpointpv, inwidth, inheight)
        pvport.Display(True)
        ' Model space must be active inside the viewport so the zooms act on its view; switching
        ' back afterwards returns editing to paper space.
        ThisDrawing.MSpace = True
        ThisDrawing.ActivePViewport = pvport
        Application.AcadApplication.ZoomExtents()
        ' A 0.2 factor relative to paper space gives the viewport a 1:5 model-to-paper scale,
        ' centred on the drawing's extents.
        Application.AcadApplication.ZoomScaled(0.2, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelativePSpace)
        ThisDrawing.MSpace = False

        idlayer = ThisDrawing.Layers.Add("W_圖說")
        idlayer.color = 7
        idlayer.Linetype = "CONTINUOUS"
        idlayer.LayerOn = True
        idlayer.Freeze = False
        ThisDrawing.ActiveLayer = idlayer

        ' Frames the whole sheet in paper space and then zooms out slightly so the frame has a
        ' small margin on screen.
        Application.AcadApplication.ZoomAll()
        Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

    End Sub
End Module
