' Builds a borderless A3 paper-space layout that holds one viewport. It reads the current
' paper-set name from a text file, replaces any layout of the same name once the user confirms,
' and creates a hidden viewport layer. It then sets up PDF plotting on A3 full-bleed paper,
' rotated 90 degrees. Four margins come from a per-set settings file, which is created filled with
' zeros if it is missing, and they size and centre the viewport. Model space is zoomed inside the
' viewport before work returns to an annotation layer in paper space.
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports acadApp = Autodesk.AutoCAD.ApplicationServices.Application
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.EditorInput
Partial Friend Module idMainPaper


    Public Sub idDrawPaperNA3()
        ' Failing statements are skipped, and the Err check after the settings file is opened
        ' depends on this to detect a missing file.
        On Error Resume Next

        ' Only the first field is read into idMyPaperName, which names the settings folder used
        ' below; if the file is absent, the earlier value stays.
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\我的圖紙組.txt") = True Then
            FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", Microsoft.VisualBasic.OpenMode.Input)
            Input(1, idMyPaperName)
            FileClose(1)
        End If
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ' Zero stops new layouts from receiving a default viewport, so only the one added below is
        ' created.
        ThisDrawing.SetVariable("LAYOUTCREATEVIEWPORT", 0)
        Dim sptPoint(2) As Double, Width, Height As Double

        ' Layers.Add returns the existing layer when there is one, so a locked viewport layer
        ' stops the command before anything changes.
        If Not ThisDrawing.Layers.Add("W_視埠").Lock = False Then
            MsgBox("圖紙已鎖護！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If
        Dim NewLayer, LoadLayer As AcadLayer
        For i As Integer = 0 To ThisDrawing.Layouts.Count - 1
            If ThisDrawing.Layouts.Item(i).Name = "A3_無框圖紙" Then
                Dim tLayout As AcadLayout = ThisDrawing.Layouts.Item("A3_無框圖紙")
                ' The found layout is activated first so that PaperSpace.Layout refers to it when
                ' it is deleted.
                ThisDrawing.ActiveLayout = tLayout
                If (MsgBox("已有 A3_無框圖紙！ 確定更換 A3_無框圖紙？", MsgBoxStyle.Question + MsgBoxStyle.OkCancel, "draleLia室內設計師") = MsgBoxResult.Ok) Then
                    ThisDrawing.PaperSpace.Layout.Delete()
                Else
                    Exit Sub
                End If
                Exit For
            End If
        Next
        NewLayer = ThisDrawing.Layers.Add("W_視埠")
        NewLayer.color = 9
        NewLayer.Linetype = "CONTINUOUS"
        ' The layer is off and made current before the viewport is added, so the viewport frame
        ' lands on it and stays hidden.
        NewLayer.LayerOn = False
        ThisDrawing.ActiveLayer = NewLayer
        '新增 A3_無框圖紙
        Dim LayoutsA3d As AcadLayout = ThisDrawing.Layouts.Add("A3_無框圖紙")
        '載入新開的 A3_無框圖紙
        ThisDrawing.ActiveLayout = LayoutsA3d
        '刪除預設圖框
        For i As Integer = ThisDrawing.PaperSpace.Count - 1 To 1 Step -1
            ' Deleting from the highest index down keeps the remaining indexes valid and leaves
            ' the first entity in place.
            ThisDrawing.PaperSpace.Item(i).Delete()
        Next
        '紙張型式
        Dim Pref As AcadPreferencesFiles = ThisDrawing.Application.Preferences.Files
        ' The search path is set before StyleSheet so that acad.ctb is resolved from this folder.
        Pref.PrinterStyleSheetPath = "C:\室內設計中心\圖面型式"

        ThisDrawing.ActiveLayout.StyleSheet = "acad.ctb"
        ThisDrawing.ActiveLayout.ConfigName = "DWG To PDF.pc3"
        ThisDrawing.ActiveLayout.CanonicalMediaName = "ISO_full_bleed_A3_(297.00_x_420.00_MM)" '列印尺寸
        ThisDrawing.ActiveLayout.PlotRotation = AcPlotRotation.ac90degrees '列印旋轉
        ThisDrawing.ActiveLayout.PaperUnits = AcPlotPaperUnits.acMillimeters '單位
        ThisDrawing.ActiveLayout.StandardScale = AcPlotScale.ac1_1 '列印比例
        ThisDrawing.ActiveLayout.PlotType = AcPlotType.acLayout '配置
        ThisDrawing.SetVariable("PSLTSCALE", 0)
        Dim PaperOrigin(1) As Double
        PaperOrigin(0) = idPlotOriginX
        PaperOrigin(1) = idPlotOriginY

        ThisDrawing.ActiveLayout.PlotOrigin = PaperOrigin
        Dim varItem(23) As String
        Err.Clear()
        FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idXMview.txt", Microsoft.VisualBasic.OpenMode.Input)
        ' If the file failed to open, it is written with 24 zero fields and reopened, so the 24
        ' Input calls below always have data.
        If Err.Number <> 0 Then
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

        Input(1, varItem(0))
        Input(1, varItem(1))
        Input(1, varItem(2))
        Input(1, varItem(3))
        Input(1, varItem(4))
        Input(1, varItem(5))
        Input(1, varItem(6))
        Input(1, varItem(7))
        Input(1, varItem(8))
        Input(1, varItem(9))
        Input(1, varItem(10))
        Input(1, varItem(11))
        Input(1, varItem(12))
        Input(1, varItem(13))
        Input(1, varItem(14))
        Input(1, varItem(15))
        Input(1, varItem(16))
        Input(1, varItem(17))
        Input(1, varItem(18))
        Input(1, varItem(19))
        Input(1, varItem(20))
        Input(1, varItem(21))
        Input(1, varItem(22))
        Input(1, varItem(23))
        FileClose(1)
        ' Because the plot is rotated 90 degrees, Height is used as the horizontal extent and
        ' Width as the vertical one.
        ThisDrawing.ActiveLayout.GetPaperSize(Width, Height)

        ' These are untyped, so the arithmetic below converts the strings read from the file to
        ' numbers.
        Dim strLeft, strRight, strTop, strBottom
        strLeft = varItem(12)
        strRight = varItem(13)
        strTop = varItem(14)
        strBottom = varItem(15)
        '視埠中心點座標
        sptPoint(0) = (Height + strLeft - strRight) / 2
        sptPoint(1) = (Width + strBottom - strTop) / 2
        sptPoint(2) = 0
        Dim vpWidth As Double = Height - strLeft - strRight
        Dim vpHeight As Double = Width - strBottom - strTop
        Dim aViewPort As AcadPViewport = ThisDrawing.PaperSpace.AddPViewport(sptPoint, vpWidth, vpHeight)
        aViewPort.Display(True)
        ' Model space is entered inside the new viewport to zoom its contents to extents and then
        ' to 0.2 relative to paper space, before returning to paper space.
        ThisDrawing.MSpace = True
        ThisDrawing.ActivePViewport = aViewPort
        acadApp.AcadApplication.ZoomExtents()
        acadApp.AcadApplication.ZoomScaled(0.2, AcZoomScaleType.acZoomScaledRelativePSpace)
        ThisDrawing.MSpace = False
        ' The white annotation layer is created or reused, switched on, thawed and made current
        ' for later drawing.
        LoadLayer = ThisDrawing.Layers.Add("W_圖說")
        LoadLayer.color = AcColor.acWhite '黑色
        LoadLayer.Linetype = "CONTINUOUS"
        LoadLayer.LayerOn = True
        LoadLayer.Freeze = False
        ThisDrawing.ActiveLayer = LoadLayer
        ' This zooms the paper-space view of the layout itself, leaving a small margin around the
        ' sheet.
        acadApp.AcadApplication.ZoomAll()
        acadApp.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)

    End Sub


End Module
