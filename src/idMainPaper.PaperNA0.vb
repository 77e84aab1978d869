' Builds a borderless A0 paper-space layout in the active drawing through the COM interop API. It
' reads the current paper-set name from a text file and replaces any layout of the same name. It
' then applies PDF plot settings for full-bleed A0 and adds one viewport inset by margins read
' from a per-set settings file. The viewport layer is turned off and an annotation layer is left
' current. idMyPaperName, idPlotOriginX and idPlotOriginY are module-level state, not locals.
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.GraphicsInterface
Imports System.Math
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices.Application
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Colors
Imports Microsoft.Win32
Imports acadApp = Autodesk.AutoCAD.ApplicationServices.Application

Partial Module idMainPaper


    Public Sub idDrawPaperNA0()
        ' Every failing call is skipped silently from here on; the later Err.Number test depends
        ' on this to detect a missing settings file.
        On Error Resume Next

        Dim idLayer As AcadLayer
        Dim idLayout As AcadLayout
        Dim idView As AcadPViewport
        Dim idPrefs As AcadPreferencesFiles

        Dim idCenter(2) As Double
        Dim idVector(2) As Double

        ' Only the first field is read; when the file is absent, idMyPaperName keeps whatever
        ' value it already had.
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\我的圖紙組.txt") = True Then

            FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", Microsoft.VisualBasic.OpenMode.Input)
            Input(1, idMyPaperName)
            FileClose(1)

        End If

        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)

        ThisDrawing.SetVariable("LAYOUTCREATEVIEWPORT", 0)

        Dim idOX, idOY As Double
        Dim idLayouts, idLoop1, idLoop2 As Integer
        Dim idpWidth, idpHeigth As Double

        'Create Layer
        If ThisDrawing.Layers.Add("W_視埠").Lock = True Then

            ' Layers.Add returns the existing layer when the name already exists, so a locked
            ' viewport layer stops the routine before anything is changed.
            MsgBox("圖紙已鎖護！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub

        End If

        idLayouts = ThisDrawing.Layouts.Count - 1

        For idLoop1 = 0 To idLayouts

            If ThisDrawing.Layouts.Item(idLoop1).Name = "A0_無框圖紙" Then

                ' The layout is made active first because the delete below goes through
                ' PaperSpace.Layout, which refers to the active layout; Exit For avoids indexing
                ' the collection after it shrinks.
                idLayout = ThisDrawing.Layouts.Item("A0_無框圖紙")
                ThisDrawing.ActiveLayout = idLayout

                If MsgBox("已有 A0_無框圖紙！ 確定更換 A0_無框圖紙？", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "draleLia室內設計師") = MsgBoxResult.Ok Then
                    ThisDrawing.PaperSpace.Layout.Delete()
                    Exit For
                Else
                    Exit Sub

                End If

            End If

        Next

        idLayer = ThisDrawing.Layers.Add("W_視埠")
        idLayer.color = CType(9, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        ' The layer is turned off so the viewport frame does not show on screen or in the plot.
        idLayer.LayerOn = False
        ThisDrawing.ActiveLayer = idLayer

        'Create Layout
        idLayout = ThisDrawing.Layouts.Add("A0_無框圖紙")
        ThisDrawing.ActiveLayout = idLayout

        ' Counting downward keeps the remaining indexes valid while deleting; stopping at 1 keeps
        ' the first paper-space entity.
        For idLoop2 = ThisDrawing.PaperSpace.Count - 1 To 1 Step -1

            ThisDrawing.PaperSpace.Item(idLoop2).Delete()

        Next

        idPrefs = CType(ThisDrawing.Application.Preferences, AcadPreferences).Files
        ' The search path is set before StyleSheet so that acad.ctb is looked up in this folder.
        idPrefs.PrinterStyleSheetPath = "C:\室內設計中心\圖面型式"

        ThisDrawing.ActiveLayout.StyleSheet = "acad.ctb"

        ThisDrawing.ActiveLayout.ConfigName = "DWG To PDF.pc3"

        ThisDrawing.ActiveLayout.CanonicalMediaName = "ISO_full_bleed_A0_(841.00_x_1189.00_MM)"
        ThisDrawing.ActiveLayout.PlotRotation = AcPlotRotation.ac90degrees
        ThisDrawing.ActiveLayout.PaperUnits = AcPlotPaperUnits.acMillimeters
        ThisDrawing.ActiveLayout.StandardScale = AcPlotScale.ac1_1

        ThisDrawing.ActiveLayout.PlotType = AcPlotType.acLayout
        ThisDrawing.SetVariable("PSLTSCALE", 0)

        ' PlotOrigin takes a two-element X/Y array.
        Dim iPlotOrigin(1) As Double
        iPlotOrigin(0) = idPlotOriginX
        iPlotOrigin(1) = idPlotOriginY
        ThisDrawing.ActiveLayout.PlotOrigin = iPlotOrigin
        '設定 MultiViewport
        Dim idFromPaperS(23) As String
        ' Clearing here makes the following test reflect only this FileOpen.
        Err.Clear()
        FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idXMview.txt", Microsoft.VisualBasic.OpenMode.Input)

        If Err.Number <> 0 Then

            ' The file is created with 24 zero fields, so on first use every margin reads as 0 and
            ' the viewport fills the whole sheet.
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

        ' Only the first four values are used below, as left, right, top and bottom margins.
        Input(1, idFromPaperS(0))
        Input(1, idFromPaperS(1))
        Input(1, idFromPaperS(2))
        Input(1, idFromPaperS(3))
        Input(1, idFromPaperS(4))
        Input(1, idFromPaperS(5))
        Input(1, idFromPaperS(6))
        Input(1, idFromPaperS(7))
        Input(1, idFromPaperS(8))
        Input(1, idFromPaperS(9))
        Input(1, idFromPaperS(10))
        Input(1, idFromPaperS(11))
        Input(1, idFromPaperS(12))
        Input(1, idFromPaperS(13))
        Input(1, idFromPaperS(14))
        Input(1, idFromPaperS(15))
        Input(1, idFromPaperS(16))
        Input(1, idFromPaperS(17))
        Input(1, idFromPaperS(18))
        Input(1, idFromPaperS(19))
        Input(1, idFromPaperS(20))
        Input(1, idFromPaperS(21))
        Input(1, idFromPaperS(22))
        Input(1, idFromPaperS(23))

        FileClose(1)

        ' The width/height outputs are deliberately swapped to suit the 90-degree rotation; for
        ' this media idpHeigth gets 841 and idpWidth gets 1189.
        ThisDrawing.ActiveLayout.GetPaperSize(idpHeigth, idpWidth)
        Dim idVL, idVR, idVT, idVB As Object

        idVL = idFromPaperS(0)
        idVR = idFromPaperS(1)
        idVT = idFromPaperS(2)
        idVB = idFromPaperS(3)

        ' Example with margins L=10, R=20, T=5, B=15: centre x = (1189+10-20)/2 = 589.5, centre y
        ' = (841+15-5)/2 = 425.5, width = 1159, height = 821.
        idCenter(0) = (idpWidth + idVL - idVR) / 2
        idCenter(1) = (idpHeigth + idVB - idVT) / 2
        idCenter(2) = 0

        idOX = idpWidth - idVL - idVR
        idOY = idpHeigth - idVB - idVT

        idView = ThisDrawing.PaperSpace.AddPViewport(idCenter, idOX, idOY)
        idView.Display(True)

        ' Model space is entered through the new viewport so the zooms act on its contents, giving
        ' a 0.2 scale relative to paper-space units.
        ThisDrawing.MSpace = True
        ThisDrawing.ActivePViewport = idView
        acadApp.AcadApplication.ZoomExtents()
        acadApp.AcadApplication.ZoomScaled(0.2, AcZoomScaleType.acZoomScaledRelativePSpace)
        ThisDrawing.MSpace = False

        ' The annotation layer is forced on and thawed so that anything drawn next lands on a
        ' visible layer.
        idLayer = ThisDrawing.Layers.Add("W_圖說")
        idLayer.color = AcColor.acWhite
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer
        ' The zoom factor 0.95 leaves a small gap around the whole sheet in the paper-space view.
        acadApp.AcadApplication.ZoomAll()
        acadApp.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
    End Sub

End Module
