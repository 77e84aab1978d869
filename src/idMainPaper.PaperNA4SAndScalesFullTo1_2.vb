' Builds a borderless portrait A4 paper-space layout in the active AutoCAD drawing and then sets
' the scale of its viewport, all through the COM interop objects. idDrawPaperNA4S creates the
' layout and sets its plot options. It reads four margins from a per-paper-set text file and
' places one viewport inside them. The three scale routines then work on that layout: each enters
' the viewport to zoom the model, returns to paper space, makes W_圖說 current and zooms the sheet.
' They look up W_視埠 and W_圖說 with Layers.Item, so they expect the layers that idDrawPaperNA4S
' adds.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common


Partial Module idMainPaper

    Public Sub idDrawPaperNA4S()
        ' With On Error Resume Next a failing call is skipped and the next line runs. The
        ' Err.Number test after opening idXMview.txt depends on this mode.
        On Error Resume Next

        Dim idGetNewLayerV1 As AcadLayer
        Dim idDrawNewPaper As AcadLayout

        Dim idAcadApp As AcadApplication = Application.AcadApplication
        Dim idAcadDoc As AcadDocument = idAcadApp.ActiveDocument
        Dim idAcadPreferences As AcadPreferences
        Dim idAcadPreferencesFiles As AcadPreferencesFiles

        Dim idAddPort As AcadPViewport
        Dim idViewHeight As Double, idViewWidth As Double
        Dim idTraWay() As Double = New Double(2) {}
        Dim idadd() As Double = New Double(2) {}

        Dim i As Integer
        Dim idPlotOrigin() As Double
        ' Holds the 24 fields of idXMview.txt at indexes 0 to 23. Only 20 to 23, the left, right,
        ' top and bottom margins, are used here.
        Dim idLayoutPaperXM(23) As String
        Dim idPaperWidth As Double, idPaperHeight As Double
        ' Declared As Object, these take the margin strings from the file, and the arithmetic
        ' below converts them to numbers by late binding.
        Dim idPaperWidthLeft, idPaperWidthRight, idPaperHeightTop, idPaperHeightBottom As Object

        ' Loads the current paper-set name into the module-level idMyPaperName, which picks the
        ' folder of idXMview.txt. If the file is absent, the earlier value of idMyPaperName is
        ' kept.
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\我的圖紙組.txt") = True Then
            FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", OpenMode.Input)
            Input(1, idMyPaperName)
            FileClose(1)
        End If

        idAcadDoc.ActiveSpace = AcActiveSpace.acPaperSpace
        idAcadDoc.SendCommand("_adcclose" & Chr(13))

        ' A value of 0 keeps the new layout from getting an automatic viewport, so the only
        ' viewport is the one placed from the margins.
        idAcadDoc.SetVariable("LAYOUTCREATEVIEWPORT", 0)

        ' Layers.Add returns the layer if it already exists. A locked W_視埠 stops the routine
        ' before any layout is changed.
        If idAcadDoc.Layers.Add("W_視埠").Lock = True Then
            MsgBox("圖紙已鎖護！", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "draleLia室內設計師")
            Exit Sub
        End If

        ' Only the first layout with this name is handled. Ok deletes it so it can be rebuilt, and
        ' Cancel leaves the drawing as it was.
        For i = 0 To idAcadDoc.Layouts.Count - 1
            If idAcadDoc.Layouts.Item(i).Name = "A4_無框圖紙（直式）" Then
                idDrawNewPaper = idAcadDoc.Layouts.Item("A4_無框圖紙（直式）")
                idAcadDoc.ActiveLayout = idDrawNewPaper
                If MsgBox("已有 A4_無框圖紙（直式）！ 確定更換 A4_無框圖紙（直式）？", MsgBoxStyle.Question + MsgBoxStyle.OkCancel, "draleLia室內設計師") = MsgBoxResult.Ok Then
                    ' PaperSpace.Layout is the layout just made active, so only the matching
                    ' layout is deleted.
                    idAcadDoc.PaperSpace.Layout.Delete()
                Else
                    Exit Sub
                End If
                Exit For
            End If
        Next i

        ' The viewport created later lands on this current layer. Because the layer is off, the
        ' viewport frame is hidden and not plotted.
        idGetNewLayerV1 = idAcadDoc.Layers.Add("W_視埠")
        idGetNewLayerV1.Color = 9
        idGetNewLayerV1.Linetype = "CONTINUOUS"
        idGetNewLayerV1.LayerOn = False
        idAcadDoc.ActiveLayer = idGetNewLayerV1

        idDrawNewPaper = idAcadDoc.Layouts.Add("A4_無框圖紙（直式）")
        idAcadDoc.ActiveLayout = idDrawNewPaper

        ' Walks backwards so each deletion does not shift the indexes still to visit. The entity
        ' at index 0 is kept.
        For i = idAcadDoc.PaperSpace.Count - 1 To 1 Step -1
            idAcadDoc.PaperSpace.Item(i).Delete()
        Next i

        idAcadPreferences = idAcadDoc.Application.Preferences   'Folder name :   CTB
        idAcadPreferencesFiles = idAcadPreferences.Files
        ' The style-sheet folder is set on the application preferences, so acad.ctb and the other
        ' .ctb files used later are taken from it.
        idAcadPreferencesFiles.PrinterStyleSheetPath = "C:\室內設計中心\圖面型式"
        idAcadDoc.ActiveLayout.StyleSheet = "acad.ctb"

        idAcadDoc.ActiveLayout.ConfigName = "DWG To PDF.pc3"
        idAcadDoc.ActiveLayout.CanonicalMediaName = "ISO_full_bleed_A4_(210.00_x_297.00_MM)"

        idAcadDoc.ActiveLayout.PlotRotation = AcPlotRotation.ac0degrees
        idAcadDoc.ActiveLayout.PaperUnits = AcPlotPaperUnits.acMillimeters
        ' With millimetre paper units at 1:1, one layout unit is one millimetre of the 210 x 297
        ' sheet. The margins from the file are read in those units.
        idAcadDoc.ActiveLayout.StandardScale = AcPlotScale.ac1_1
        idAcadDoc.ActiveLayout.PlotType = AcPlotType.acLayout

        idAcadDoc.SetVariable("PSLTSCALE", 0)

        idPlotOrigin = New Double(1) {}
        idPlotOrigin(0) = idPlotOriginX
        idPlotOrigin(1) = idPlotOriginY
        idAcadDoc.ActiveLayout.PlotOrigin = idPlotOrigin

        ' Clearing Err first lets the check after the open reflect only that open. If the file
        ' can't be read, a new one with 24 zero fields is written and reopened, so the reads below
        ' find fields.
        Err.Clear()
        FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idXMview.txt", OpenMode.Input)
        If Err.Number <> 0 Then
            FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idXMview.txt", OpenMode.Output)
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
            FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idXMview.txt", OpenMode.Input)
        End If
        Input(1, idLayoutPaperXM(0))
        Input(1, idLayoutPaperXM(1))
        Input(1, idLayoutPaperXM(2))
        Input(1, idLayoutPaperXM(3))
        Input(1, idLayoutPaperXM(4))
        Input(1, idLayoutPaperXM(5))
        Input(1, idLayoutPaperXM(6))
        Input(1, idLayoutPaperXM(7))
        Input(1, idLayoutPaperXM(8))
        Input(1, idLayoutPaperXM(9))
        Input(1, idLayoutPaperXM(10))
        Input(1, idLayoutPaperXM(11))
        Input(1, idLayoutPaperXM(12))
        Input(1, idLayoutPaperXM(13))
        Input(1, idLayoutPaperXM(14))
        Input(1, idLayoutPaperXM(15))
        Input(1, idLayoutPaperXM(16))
        Input(1, idLayoutPaperXM(17))
        Input(1, idLayoutPaperXM(18))
        Input(1, idLayoutPaperXM(19))
        Input(1, idLayoutPaperXM(20))
        Input(1, idLayoutPaperXM(21))
        Input(1, idLayoutPaperXM(22))
        Input(1, idLayoutPaperXM(23))
        FileClose(1)

        idAcadDoc.ActiveLayout.GetPaperSize(idPaperWidth, idPaperHeight)
        idPaperWidthLeft = idLayoutPaperXM(20)   ' 20 X0 邊界左
        idPaperWidthRight = idLayoutPaperXM(21)  ' 21 X1 邊界右
        idPaperHeightTop = idLayoutPaperXM(22)  ' 22 Y1 邊界頂
        idPaperHeightBottom = idLayoutPaperXM(23)  ' 23 Y0 邊界底
        ' Centres the viewport between the margins. With width 210, left 10 and right 5, x = (210
        ' + 10 - 5) / 2 = 107.5, midway between 10 and 205. With all margins 0 the centre is (105,
        ' 148.5).
        idTraWay(0) = (idPaperWidth + idPaperWidthLeft - idPaperWidthRight) / 2  'X0 邊界左   X1 邊界右
        idTraWay(1) = (idPaperHeight + idPaperHeightBottom - idPaperHeightTop) / 2  'Y0 邊界底    Y1 邊界頂
        idTraWay(2) = 0# 'Z
        ' Width and height are what the margins leave. For example, 210 - 10 - 5 = 195, and with
        ' zero margins the viewport covers the full 210 x 297 sheet.
        idViewWidth = idPaperWidth - idPaperWidthLeft - idPaperWidthRight   ' 邊界 
        idViewHeight = idPaperHeight - idPaperHeightBottom - idPaperHeightTop ' 邊界 

        idAddPort = idAcadDoc.PaperSpace.AddPViewport(idTraWay, idViewWidth, idViewHeight)
        idAddPort.Display(True)
        '==== 使圖紙空間出現第一個視埠; 該視埠是當前視埠，以確定後面的縮放尺度操作是在此視埠中進行, 同時顯示視埠
        idAcadDoc.MSpace = True    ' 變換到布局空間中的新創建的視埠中， 操作對象是視埠。
        idAcadDoc.ActivePViewport = idAddPort ' 視埠為新創建的視埠
        '' **** 將该视埠设为当前视埠 ****
        idAcadApp.ZoomExtents()   ' 在布局空間中 對本視埠縮放
        ' Relative to paper space, one model unit shows as 0.2 layout units. This is the initial
        ' scale before a scale routine is run.
        idAcadApp.ZoomScaled(0.2, AcZoomScaleType.acZoomScaledRelativePSpace)
        idAcadDoc.MSpace = False   ' 變換到布局空間中， 操作對象是圖紙空間
        '==== 布局空間出現第一個視埠
        ' 恢復圖層 W_圖說 為當前層
        idGetNewLayerV1 = idAcadDoc.Layers.Add("W_圖說")
        '' get the layer
        idGetNewLayerV1.Color = 7
        '' set our object properties...
        idGetNewLayerV1.Linetype = "CONTINUOUS"
        ' W_圖說 is made visible, thawed and current so later annotation goes to it rather than to
        ' the hidden viewport layer.
        idGetNewLayerV1.LayerOn = True
        idGetNewLayerV1.Freeze = False
        '' and make this layer current
        idAcadDoc.ActiveLayer = idGetNewLayerV1
        ' ZoomAll then a relative 0.95 leaves a small border around the sheet on screen.
        idAcadApp.ZoomAll()   ' 在圖紙空間下 看到整張視埠的圖像
        idAcadApp.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
    End Sub


    ''' <summary>
    ''' Fits the model extents to the viewport at no fixed ratio, keeps the style sheet already set,
    ''' and reports the scale as 佈滿.
    ''' </summary>
    Public Sub idDrawScaleFull()
        '*  視埠充滿整張A4圖紙（不預留邊界）
        On Error Resume Next
        Dim idGetNewLayerV2 As AcadLayer
        Dim idAcadApp As AcadApplication = Application.AcadApplication
        Dim idAcadDoc As AcadDocument = idAcadApp.ActiveDocument

        idAcadDoc.ActiveSpace = AcActiveSpace.acPaperSpace
        idAcadDoc.SendCommand("_adcclose" & Chr(13))

        '' ==== 關閉當前視埠： 關閉圖層W_視埠，關閉視埠的顯示，則只有圖紙空間，出圖時不出現視埠框。
        idGetNewLayerV2 = idAcadDoc.Layers.Item("W_視埠")
        ' Colour, linetype and off state are reapplied so the viewport frame stays hidden and
        ' unplotted, even if the layer was changed since the layout was built.
        idGetNewLayerV2.Color = 9
        idGetNewLayerV2.Linetype = "CONTINUOUS"
        idGetNewLayerV2.LayerOn = False   '  ==== 關閉圖層W_視埠，出圖時未能顯示視埠框

        ''=== 圖面縮放顯示在布局空間，其大小和出圖質量相關
        idAcadDoc.MSpace = True    '' 變換到布局空間中， 操作對象是視埠。
        idAcadApp.ZoomExtents()   ' 在布局空間中， 全部圖屬縮放顯示
        ' This 0.95 is relative to the current view, not to paper space. It shrinks the extents
        ' view to 95% of the viewport, so the drawn scale depends on the model size.
        idAcadApp.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        idAcadDoc.MSpace = False    ''變換到布局空間中， 操作對象是圖紙空間
        idGetNewLayerV2 = Nothing
        idGetNewLayerV2 = idAcadDoc.Layers.Item("W_圖說")
        idGetNewLayerV2.Color = 7
        idGetNewLayerV2.Linetype = "CONTINUOUS"
        idGetNewLayerV2.LayerOn = True
        idGetNewLayerV2.Freeze = False
        idAcadDoc.ActiveLayer = idGetNewLayerV2
        idAcadApp.ZoomAll()   ' 在圖紙空間下，看到整張視埠的圖像
        idAcadApp.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        MsgBox("    出圖比例：佈滿       ", MsgBoxStyle.OkOnly, "draleLia室內設計師")
    End Sub

    ''' <summary>
    ''' Sets a fixed ratio of 10 layout units per model unit, switches the layout to acad1.ctb, and
    ''' reports the scale as 1 / 1.
    ''' </summary>
    Public Sub idDrawScale1_1()
        '*   出圖比例為 1:1，即圖面比實際縮小1:1
        On Error Resume Next
        Dim idGetNewLayerV1 As AcadLayer
        Dim idAcadApp As AcadApplication = Application.AcadApplication
        Dim idAcadDoc As AcadDocument = idAcadApp.ActiveDocument

        idAcadDoc.ActiveSpace = AcActiveSpace.acPaperSpace
        idAcadDoc.SendCommand("_adcclose" & Chr(13))

        ' ==== 關閉當前視埠： 關閉圖層W_視埠，關閉視埠的顯示，則只有圖紙空間，出圖時不出現視埠框。
        idGetNewLayerV1 = idAcadDoc.Layers.Item("W_視埠")
        idGetNewLayerV1.Color = 9
        idGetNewLayerV1.Linetype = "CONTINUOUS"
        idGetNewLayerV1.LayerOn = False    '         ==== 關閉圖層W_視埠，出圖時未能顯示視埠框

        '' === 圖面縮放顯示在布局空間， 其大小和出圖質量相關
        idAcadDoc.MSpace = True    '' 變換到布局空間中， 操作對象是視埠。
        idAcadApp.ZoomExtents()   ' 在布局空間中， 全部圖屬縮放顯示
        ' Ten layout millimetres per model unit is the factor this routine labels 1 / 1. The
        ' ZoomExtents before it only centres the model, because the scaled zoom replaces its
        ' magnification.
        idAcadApp.ZoomScaled(10, AcZoomScaleType.acZoomScaledRelativePSpace)
        ' StyleSheet belongs to the layout, so setting it while still inside the viewport still
        ' applies to the whole sheet's plot.
        idAcadDoc.ActiveLayout.StyleSheet = "acad1.ctb"
        idAcadDoc.MSpace = False    '' 變換到布局空間中， 操作對象是圖紙空間
        '' === 恢復圖層 W_圖說 為當前層
        idGetNewLayerV1 = Nothing
        idGetNewLayerV1 = idAcadDoc.Layers.Item("W_圖說")
        '' get the layer
        idGetNewLayerV1.Color = 7
        '' set our object properties...
        idGetNewLayerV1.Linetype = "CONTINUOUS"
        idGetNewLayerV1.LayerOn = True
        idGetNewLayerV1.Freeze = False
        ''make this layer  current
        idAcadDoc.ActiveLayer = idGetNewLayerV1
        '' ===在圖紙空間下， 看到整張視埠的圖像
        idAcadApp.ZoomAll()
        idAcadApp.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        MsgBox("    出圖比例：1 / 1      ", MsgBoxStyle.OkOnly, "draleLia室內設計師")
    End Sub
    ''' <summary>
    ''' Same steps as idDrawScale1_1, but with half its zoom factor and acad2.ctb, reported as 1 /
    ''' 2.
    ''' </summary>
    Public Sub idDrawScale1_2()
        '*  出圖比例為 1:2，即圖面比實際縮小1:2
        On Error Resume Next
        Dim idGetNewLayerV1 As AcadLayer
        Dim idAcadApp As AcadApplication = Application.AcadApplication
        Dim idAcadDoc As AcadDocument = idAcadApp.ActiveDocument

        idAcadDoc.ActiveSpace = AcActiveSpace.acPaperSpace
        idAcadDoc.SendCommand("_adcclose" & Chr(13))

        ' ====關閉當前視埠：關閉圖層W_視埠，關閉視埠的顯示，則只有圖紙空間，出圖時不出現視埠框。
        idGetNewLayerV1 = idAcadDoc.Layers.Item("W_視埠")
        idGetNewLayerV1.Color = 9
        idGetNewLayerV1.Linetype = "CONTINUOUS"
        idGetNewLayerV1.LayerOn = False    '   ====關閉圖層W_視埠，出圖時未能顯示視埠框

        '' === 圖面縮放顯示在布局空間，其大小和出圖質量相關
        idAcadDoc.MSpace = True    '' 變換到布局空間中， 操作對象是視埠。
        idAcadApp.ZoomExtents()   ' 在布局空間中， 全部圖屬縮放顯示
        ' A factor of 5 layout units per model unit draws everything half the size it has under
        ' idDrawScale1_1's factor of 10.
        idAcadApp.ZoomScaled(5, AcZoomScaleType.acZoomScaledRelativePSpace)
        idAcadDoc.ActiveLayout.StyleSheet = "acad2.ctb"
        idAcadDoc.MSpace = False    '' 變換到布局空間中， 操作對象是圖紙空間
        '' === 恢復圖層 W_圖說 為當前層
        idGetNewLayerV1 = Nothing
        idGetNewLayerV1 = idAcadDoc.Layers.Item("W_圖說")
        '' get the layer
        idGetNewLayerV1.Color = 7
        '' set our object properties...
        idGetNewLayerV1.Linetype = "CONTINUOUS"
        idGetNewLayerV1.LayerOn = True
        idGetNewLayerV1.Freeze = False
        ''make this layer current
        idAcadDoc.ActiveLayer = idGetNewLayerV1
        '' === 在圖紙空間下， 看到整張視埠的圖像
        idAcadApp.ZoomAll()
        idAcadApp.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        MsgBox("    出圖比例：1 / 2      ", MsgBoxStyle.OkOnly, "draleLia室內設計師")
    End Sub

End Module
