' Builds a borderless A1 layout in paper space with one floating viewport whose frame is inset by
' margins read from a text file. The current paper-set name, idMyPaperName, is read first and then
' forms the folder path of that margins file, so the reads must stay in this order. After a lock
' check and an optional replace of any existing layout with the same name, it sets up the layer,
' layout and plot settings. It then reads 24 fields, writing a file of zeros first if the open
' fails, and places the viewport from fields 4 to 7. The view is zoomed inside the viewport, and
' the routine ends in paper space on an annotation layer.
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.ApplicationServices.Application

Partial Module idMainPaper

    '圖紙規格
    Sub idDrawPaperNA1()
        ' Errors never stop this routine; each failing statement is skipped, and the Err.Number
        ' check after the margins file is opened depends on that.
        On Error Resume Next
        Dim idLayer As AcadLayer
        Dim idPaperSpace As AcadLayout
        Dim idVPort As AcadPViewport
        Dim idPref As AcadPreferencesFiles
        Dim idVPPoint(0 To 2) As Double, idCpoint(0 To 2) As Double
        '-------------------------------------
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\我的圖紙組.txt") = True Then
            ' If this file is absent, idMyPaperName keeps whatever value it already held, and that
            ' value still names the folder used below.
            FileSystem.FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", OpenMode.Input)
            FileSystem.Input(1, idMyPaperName)
            FileSystem.FileClose(1)
        End If
        '----------------------------------------
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" + vbCr)
        ' A value of 0 stops the new layout from getting an automatic viewport, so the only
        ' viewport is the one added further down.
        ThisDrawing.SetVariable("LAYOUTCREATEVIEWPORT", 0)
        ' Layers.Add returns the existing layer when the name is already used, so this tests
        ' whether W_視埠 is locked, and a locked layer aborts the whole routine.
        If ThisDrawing.Layers.Add("W_視埠").Lock Then
            MsgBox("圖紙已鎖護！", vbCritical, "draleLia室內設計師")
        Else
            ' On confirm the matching layout is made active and deleted so Layouts.Add can
            ' recreate it; on cancel the routine returns without building anything.
            For I As Integer = 0 To ThisDrawing.Layouts.Count - 1     '圖紙名稱
                If ThisDrawing.Layouts.Item(I).Name = "A1_無框圖紙" Then
                    idPaperSpace = ThisDrawing.Layouts.Item("A1_無框圖紙")
                    ThisDrawing.ActiveLayout = idPaperSpace
                    If MsgBox("已有 A1_無框圖紙！ 確定更換 A1_無框圖紙？",
                                     vbOKCancel + vbQuestion, "draleLia室內設計師") = vbOK Then
                        ' PaperSpace.Layout is the layout made active just above, so the
                        ' activation must come before this delete.
                        ThisDrawing.PaperSpace.Layout.Delete()
                        Exit For
                    Else
                        Exit Sub
                    End If
                End If
            Next
            ' The viewport layer is turned off and made current, so the viewport frame added later
            ' sits on a hidden layer.
            idLayer = ThisDrawing.Layers.Add("W_視埠")         '建立圖層(顏色、線型、顯示('idLayer'變數)
            idLayer.color = 9                              '設定預設圖層值
            idLayer.Linetype = "CONTINUOUS"
            idLayer.LayerOn = False
            ThisDrawing.ActiveLayer = idLayer               '設定使用中圖層
            idPaperSpace = ThisDrawing.Layouts.Add("A1_無框圖紙")        '建立新圖紙("idPaperSpace" 變數)
            ThisDrawing.ActiveLayout = idPaperSpace         '設定使用中配置
            ' Deleting from the top index down keeps the remaining indices valid, and index 0 is
            ' left in place.
            For idBB = ThisDrawing.PaperSpace.Count - 1 To 1 Step -1
                ThisDrawing.PaperSpace.Item(idBB).Delete()
            Next
            ' The style-sheet folder is set for the whole application before acad.ctb is assigned
            ' by name.
            idPref = ThisDrawing.Application.Preferences.Files
            idPref.PrinterStyleSheetPath = "C:\室內設計中心\圖面型式"
            ThisDrawing.ActiveLayout.StyleSheet = "acad.ctb"        ' 樣式設定
            ThisDrawing.ActiveLayout.ConfigName = "DWG To PDF.pc3"  ' 配置印表機
            ' The media name must be one offered by the plotter configuration, which is why
            ' ConfigName is set first.
            ThisDrawing.ActiveLayout.CanonicalMediaName = "ISO_full_bleed_A1_(594.00_x_841.00_MM)"       ' 配置圖紙大小
            ThisDrawing.ActiveLayout.PlotRotation = AcPlotRotation.ac90degrees     ' 配置旋轉
            ThisDrawing.ActiveLayout.PaperUnits = AcPlotPaperUnits.acMillimeters   ' 配置單位
            ThisDrawing.ActiveLayout.StandardScale = AcPlotScale.ac1_1             ' 配置尺寸
            ThisDrawing.ActiveLayout.PlotType = AcPlotType.acLayout                ' 列印區域設定:acLayout
            ThisDrawing.SetVariable("PSLTSCALE", 0)                 ' 配置所有配置

            ' PlotOrigin takes a two-element array built from idPlotOriginX and idPlotOriginY.
            Dim idOrigin(0 To 1) As Double
            idOrigin(0) = idPlotOriginX
            idOrigin(1) = idPlotOriginY
            ThisDrawing.ActiveLayout.PlotOrigin = idOrigin      '原點
            '----------------------------
            Dim idDData(0 To 23) As String
            ' Clearing Err first means Err.Number reflects only this open; on failure a file of 24
            ' zero fields is written and reopened for reading.
            Err.Clear()
            FileSystem.FileOpen(1, "C:\室內設計中心\我的圖紙\" + idMyPaperName + "\idXMview.txt", OpenMode.Input)
            If Err.Number Then
                FileSystem.FileOpen(1, "C:\室內設計中心\我的圖紙\" + idMyPaperName + "\idXMview.txt", OpenMode.Output)
                FileSystem.Write(1, "0")
                FileSystem.Write(1, "0")
                FileSystem.Write(1, "0")
                FileSystem.Write(1, "0")
                FileSystem.Write(1, "0")
                FileSystem.Write(1, "0")
                FileSystem.Write(1, "0")
                FileSystem.Write(1, "0")
                FileSystem.Write(1, "0")
                FileSystem.Write(1, "0")
                FileSystem.Write(1, "0")
                FileSystem.Write(1, "0")
                FileSystem.Write(1, "0")
                FileSystem.Write(1, "0")
                FileSystem.Write(1, "0")
                FileSystem.Write(1, "0")
                FileSystem.Write(1, "0")
                FileSystem.Write(1, "0")
                FileSystem.Write(1, "0")
                FileSystem.Write(1, "0")
                FileSystem.Write(1, "0")
                FileSystem.Write(1, "0")
                FileSystem.Write(1, "0")
                FileSystem.Write(1, "0")
                FileSystem.FileClose(1)
                FileSystem.FileOpen(1, "C:\室內設計中心\我的圖紙\" + idMyPaperName + "\idXMview.txt", OpenMode.Input)
            End If
            ' Fields are read in file order, but only entries 4 to 7 are used below.
            FileSystem.Input(1, idDData(0))
            FileSystem.Input(1, idDData(1))
            FileSystem.Input(1, idDData(2))
            FileSystem.Input(1, idDData(3))
            FileSystem.Input(1, idDData(4))
            FileSystem.Input(1, idDData(5))
            FileSystem.Input(1, idDData(6))
            FileSystem.Input(1, idDData(7))
            FileSystem.Input(1, idDData(8))
            FileSystem.Input(1, idDData(9))
            FileSystem.Input(1, idDData(10))
            FileSystem.Input(1, idDData(11))
            FileSystem.Input(1, idDData(12))
            FileSystem.Input(1, idDData(13))
            FileSystem.Input(1, idDData(14))
            FileSystem.Input(1, idDData(15))
            FileSystem.Input(1, idDData(16))
            FileSystem.Input(1, idDData(17))
            FileSystem.Input(1, idDData(18))
            FileSystem.Input(1, idDData(19))
            FileSystem.Input(1, idDData(20))
            FileSystem.Input(1, idDData(21))
            FileSystem.Input(1, idDData(22))
            FileSystem.Input(1, idDData(23))
            FileSystem.FileClose(1)
            '-------------------------------------------------
            Dim idPaperH As Double, idPaperW As Double '圖紙長、寬
            Dim idVPoint As Double, idVPointW As Double '視埠框長、視埠框寬
            ' The first value goes to idPaperW and the second to idPaperH, and the code then uses
            ' idPaperH along X and idPaperW along Y.
            ThisDrawing.ActiveLayout.GetPaperSize(idPaperW, idPaperH)
            ' These untyped variables hold the strings read from the file, which are converted to
            ' numbers in the arithmetic below.
            Dim idL, idR, idT, idB
            idL = idDData(4) 'Offset left
            idR = idDData(5) 'Offset right
            idT = idDData(6) 'Offset Top 
            idB = idDData(7) 'Offset Bottom 
            ' For example, with idPaperH 841, left 20 and right 10, the centre X is (841+20-10)/2
            ' = 425.5 and the frame width is 811, so the frame spans 20 to 831.
            idCpoint(0) = (idPaperH + idL - idR) / 2 '視埠點X=圖長+offset左-offset右
            idCpoint(1) = (idPaperW + idB - idT) / 2 '視埠點Y=圖寬+offset下-offset上
            idCpoint(2) = 0               '視埠點Z
            ' With the default all-zero margins, the frame covers the whole sheet and is centred
            ' on it.
            idVPoint = idPaperH - idL - idR '視埠框長＝圖長-offset左-offset右
            idVPointW = idPaperW - idB - idT '視埠框寬＝圖寬-offset下-offset上
            idVPort = ThisDrawing.PaperSpace.AddPViewport(idCpoint, idVPoint, idVPointW)  '將視埠顯示范圍增加到配景上
            idVPort.Display(True)                  '顯示視埠范圍
            ' The viewport must be active in model space for the zooms to act inside it; a scale
            ' of 0.2 relative to paper space shows five model units per paper unit.
            ThisDrawing.MSpace = True               '進入視埠
            ThisDrawing.ActivePViewport = idVPort    '激活視埠
            Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()                          '縮放視埠至最適大小
            Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.2, AcZoomScaleType.acZoomScaledRelativePSpace)  '圖形縮放(20％)
            ' Leaving the viewport first makes the later zooms act on the sheet itself rather than
            ' on the model view.
            ThisDrawing.MSpace = False              '跳出視埠
            ' The annotation layer is forced on, thawed and made current, so later drawing lands
            ' on a visible layer.
            idLayer = ThisDrawing.Layers.Add("W_圖說")
            idLayer.color = AcColor.acWhite       '設定預設圖層值
            idLayer.Linetype = "CONTINUOUS"
            idLayer.LayerOn = True
            idLayer.Freeze = False
            ThisDrawing.ActiveLayer = idLayer  '設定使用中圖層
            ' ZoomAll followed by a 0.95 relative zoom leaves a small border around the sheet in
            ' the window.
            Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomAll()                          '縮放視埠至最適大小
            Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)   '圖形縮放(95％)
        End If

    End Sub
End Module
