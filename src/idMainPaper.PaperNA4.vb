' Builds an A4 paper-space layout for the current drawing that holds a single floating viewport
' sized by stored margins. It reads the current paper set name from a text file and stops if the
' viewport layer is locked. If a layout with the same name exists, it is replaced only after the
' user confirms. It then sets the plot configuration and reads 24 values from a per-set file,
' creating that file with zeros if it is absent. Four of those values set the viewport margins,
' and the routine ends on a notes layer with the view zoomed.
Imports AcadApplication = Autodesk.AutoCAD.ApplicationServices.Application
Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainPaper

    Public Sub idDrawPaperNA4()
        ' Any failing call is skipped silently. The fallback at the viewport-file open relies on
        ' this by testing Err.Number instead of catching an exception.
        On Error Resume Next

        Dim idSpaceCount As Integer
        Dim idMyViewPort As AcadPViewport

        Dim idPaperHeight As Double
        Dim idPaperWidth As Double
        Dim idLeftin As Object
        Dim idRightin As Object
        Dim idTopin As Object
        Dim idBottonin As Object

        Dim idVPoint(2) As Double
        Dim idV(2) As Double
        Dim idVDir As Double
        Dim idVTwist As Double
        Dim idLayName As AcadLayer
        Dim idLayOut As AcadLayout
        Dim idpViewLayer As AcadLayer
        Dim idWidth As Double
        Dim idHeight As Double

        ' 圖紙大小設定
        Dim idPlotOrigin() As Double
        Dim idPagColor As AcadPreferencesFiles

        Dim idXMarray() As String
        '取得目前之圖紙
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\我的圖紙組.txt") Then
            ' The first field becomes idMyPaperName, which names the folder for idXMview.txt
            ' below. If this file is absent, the previous value of idMyPaperName is kept.
            FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", Microsoft.VisualBasic.OpenMode.Input)
            Input(1, idMyPaperName)
            FileClose(1)
        End If

        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ThisDrawing.SetVariable("LAYOUTCREATEVIEWPORT", 0)
        '建立 A4_無框圖紙
        idLayName = ThisDrawing.Layers.Add("W_視埠")
        ' Layers.Add returns the existing layer when the name is already present, so this checks
        ' the real lock state before anything is changed.
        If idLayName.Lock = True Then
            MsgBox("圖紙已鎖護！", vbCritical, "draleLia室內設計師")
            Exit Sub
        End If

        For idSpaceCount = 0 To ThisDrawing.Layouts.Count - 1
            If ThisDrawing.Layouts.Item(idSpaceCount).Name = "A4_無框圖紙" Then
                idLayOut = ThisDrawing.Layouts.Item("A4_無框圖紙")
                ThisDrawing.ActiveLayout = idLayOut
                ' The matching layout was just made active, so OK deletes that layout. Cancel
                ' exits with nothing changed.
                If MsgBox("已有 A4_無框圖紙！ 確定更換 A4_無框圖紙？", vbQuestion + vbOKCancel, "draleLia室內設計師") = vbOK Then
                    ThisDrawing.PaperSpace.Layout.Delete
                Else
                    Exit Sub
                End If
                Exit For
            End If
        Next

        idLayName = ThisDrawing.Layers.Add("W_視埠")
        idLayName.color = 9
        idLayName.Linetype = "CONTINUOUS"
        ' The viewport layer is turned off, so the viewport border created on it is not displayed.
        idLayName.LayerOn = False
        ThisDrawing.ActiveLayer = idLayName

        idLayOut = ThisDrawing.Layouts.Add("A4_無框圖紙")
        ThisDrawing.ActiveLayout = idLayOut

        ' Removes every paper-space item except the first. Counting down keeps the remaining
        ' indices valid while items are deleted.
        For idSpaceCount = ThisDrawing.PaperSpace.Count - 1 To 1 Step -1
            ThisDrawing.PaperSpace.Item(idSpaceCount).Delete
        Next
        idPagColor = ThisDrawing.Application.Preferences.Files
        idPagColor.PrinterStyleSheetPath = "C:\室內設計中心\圖面型式"
        ThisDrawing.ActiveLayout.StyleSheet = "acad.ctb"
        ThisDrawing.ActiveLayout.ConfigName = "DWG To PDF.pc3"
        ThisDrawing.ActiveLayout.CanonicalMediaName = "ISO_full_bleed_A4_(210.00_x_297.00_MM)"
        ' Because the plot is rotated 90 degrees, the paper height from GetPaperSize is used as
        ' the horizontal extent and the width as the vertical extent.
        ThisDrawing.ActiveLayout.PlotRotation = AcPlotRotation.ac90degrees
        ThisDrawing.ActiveLayout.PaperUnits = AcPlotPaperUnits.acMillimeters
        ThisDrawing.ActiveLayout.StandardScale = AcPlotScale.ac1_1
        ThisDrawing.ActiveLayout.PlotType = AcPlotType.acLayout
        ThisDrawing.SetVariable("PSLTSCALE", 0)

        ReDim idPlotOrigin(1)
        idPlotOrigin(0) = idPlotOriginX
        idPlotOrigin(1) = idPlotOriginY
        ThisDrawing.ActiveLayout.PlotOrigin = idPlotOrigin

        ReDim idXMarray(23)
        Err.Clear()
        FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idXMview.txt", Microsoft.VisualBasic.OpenMode.Input)
        ' A nonzero error means the file could not be opened for reading. It is then created with
        ' 24 zero fields and reopened, so the reads below get values rather than failing on a
        ' missing file.
        If Err.Number Then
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
        Input(1, idXMarray(0))
        Input(1, idXMarray(1))
        Input(1, idXMarray(2))
        Input(1, idXMarray(3))
        Input(1, idXMarray(4))
        Input(1, idXMarray(5))
        Input(1, idXMarray(6))
        Input(1, idXMarray(7))
        Input(1, idXMarray(8))
        Input(1, idXMarray(9))
        Input(1, idXMarray(10))
        Input(1, idXMarray(11))
        Input(1, idXMarray(12))
        Input(1, idXMarray(13))
        Input(1, idXMarray(14))
        Input(1, idXMarray(15))
        Input(1, idXMarray(16))
        Input(1, idXMarray(17))
        Input(1, idXMarray(18))
        Input(1, idXMarray(19))
        Input(1, idXMarray(20))
        Input(1, idXMarray(21))
        Input(1, idXMarray(22))
        Input(1, idXMarray(23))
        FileClose(1)

        ThisDrawing.ActiveLayout.GetPaperSize(idPaperWidth, idPaperHeight)
        ' Of the 24 stored values, only indices 16 to 19 are used here, as the left, right, top
        ' and bottom margins.
        idLeftin = idXMarray(16)
        idRightin = idXMarray(17)
        idTopin = idXMarray(18)
        idBottonin = idXMarray(19)

        ' AddPViewport takes a centre point, so each margin shifts the centre by half its size.
        ' For example, with a horizontal extent of 297 and left/right margins of 10 and 5, the
        ' centre x is (297+10-5)/2 = 151 and the width is 282. That puts the edges at 10 and 292.
        ' The margins are strings held in Object variables, and the arithmetic converts them to
        ' numbers.
        idVPoint(0) = ((idPaperHeight + idLeftin) - idRightin) / 2
        idVPoint(1) = ((idPaperWidth + idBottonin) - idTopin) / 2
        idVPoint(2) = 0
        idWidth = idPaperHeight - idLeftin - idRightin
        idHeight = idPaperWidth - idBottonin - idTopin
        idMyViewPort = ThisDrawing.PaperSpace.AddPViewport(idVPoint, idWidth, idHeight)
        idMyViewPort.Display(True)
        ' Model space inside the new viewport is activated so the zooms act on its contents. It
        ' zooms to extents and then scales to 0.2 relative to paper space, before returning to
        ' paper space.
        ThisDrawing.MSpace = True
        ThisDrawing.ActivePViewport = idMyViewPort
        AcadApplication.AcadApplication.ZoomExtents()
        AcadApplication.AcadApplication.ZoomScaled(0.2, AcZoomScaleType.acZoomScaledRelativePSpace)
        ThisDrawing.MSpace = False

        ' The notes layer is made current, visible and thawed, so anything drawn afterwards lands
        ' there rather than on the hidden viewport layer.
        idpViewLayer = ThisDrawing.Layers.Add("W_圖說")
        idpViewLayer.color = AcColor.acWhite
        idpViewLayer.Linetype = "CONTINUOUS"
        idpViewLayer.LayerOn = True
        idpViewLayer.Freeze = False
        ThisDrawing.ActiveLayer = idpViewLayer

        ' This zoom acts on the layout itself, showing the whole sheet at 95% to leave a small
        ' margin around it.
        AcadApplication.AcadApplication.ZoomAll()
        AcadApplication.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)

    End Sub
End Module
