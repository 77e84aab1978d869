' Sets up an A1 portrait-frame paper-space layout in the active drawing. It loads the chosen sheet
' group's name and checks that its A1 template drawing exists. It replaces any layout of the same
' name, applies PDF plot settings and inserts the template as a block at the origin. It then adds
' a viewport whose size comes from the A1 margins in the group's idVMview.txt file. Everything
' runs in one Sub under On Error Resume Next, so any statement that fails is skipped and the steps
' after it still run.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.EditorInput
Imports System.Windows.Forms

Partial Module idMainPaper

    '-----------------------------------------------------------------------------------------------------------------------------------------------
    'idDrawPaperVA1
    '-----------------------------------------------------------------------------------------------------------------------------------------------
    Public Sub idDrawPaperVA1()
        ' Every failing call is skipped silently, and the Err.Number test before reading
        ' idVMview.txt relies on this to detect a missing file.
        On Error Resume Next

        Dim idLayerOBJ As AcadLayer
        Dim idLayoutsOBJ As AcadLayout
        Dim idInsertionPoint(0 To 2) As Double
        Dim idInsertBlkOBJ As AcadBlockReference
        Dim idfilename As String
        Dim idpViewport As AcadPViewport
        Dim idSystemPreference As AcadPreferencesFiles
        Dim idlowerlimit() As Double
        Dim iduserdefinedpaperoffset(0 To 2) As Double

        ' The first field of the group file becomes idMyPaperName; if the file is absent, the name
        ' keeps whatever value it already had.
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\我的圖紙組.txt") = True Then

            FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", OpenMode.Input)
            Input(1, idMyPaperName)
            FileClose(1)

        End If

        ' Without the A1 template for that group the layout cannot be built, so the Sub reports to
        ' both the command line and a dialog and stops before changing the drawing.
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\" & idMyPaperName & "\A1_直框圖紙.dwg") = False Then

            idEditor.WriteMessage(idMyPaperName & " 無【A1_直框圖紙】！")

            MsgBox(idMyPaperName & " 無【A1_直框圖紙】！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub

        End If

        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace

        ThisDrawing.SendCommand("_adcclose" & vbCr)

        ' A value of 0 stops the new layout from getting an automatic viewport, because a sized
        ' viewport is added further down.
        ThisDrawing.SetVariable("LAYOUTCREATEVIEWPORT", 0)

        ' Layers.Add returns the existing layer when there is one, so this checks the lock state
        ' before any layout is touched.
        If CType(ThisDrawing.Layers.Add("W_視埠"), AcadLayer).Lock = True Then

            MsgBox("圖紙已鎖護！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub

        End If

        For Lx As Integer = 0 To ThisDrawing.Layouts.Count - 1

            If ThisDrawing.Layouts.Item(Lx).Name = "A1_直框圖紙" Then

                idLayoutsOBJ = ThisDrawing.Layouts.Item("A1_直框圖紙")
                ThisDrawing.ActiveLayout = idLayoutsOBJ
                ' Choosing OK deletes the layout just made active, which is the old A1 layout;
                ' Cancel leaves the drawing unchanged.
                If MsgBox("已有 A1_直框圖紙！ 確定更換 A1_直框圖紙？", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "draleLia室內設計師") = MsgBoxResult.Ok Then

                    ThisDrawing.PaperSpace.Layout.Delete()
                    Exit For

                Else

                    Exit Sub

                End If

            End If

        Next Lx

        idLayerOBJ = ThisDrawing.Layers.Add("W_視埠")
        idLayerOBJ.color = CType(9, AcColor)
        idLayerOBJ.Linetype = "CONTINUOUS"
        ' The viewport layer is switched off so the viewport frame is not displayed, and it is
        ' made current so the viewport created below lands on it.
        idLayerOBJ.LayerOn = False

        ThisDrawing.ActiveLayer = idLayerOBJ
        idLayoutsOBJ = ThisDrawing.Layouts.Add("A1_直框圖紙")
        ThisDrawing.ActiveLayout = idLayoutsOBJ

        ' The loop runs backwards so each deletion does not shift the items still to be visited,
        ' and it stops at 1 so item 0 is kept.
        For Lx As Integer = ThisDrawing.PaperSpace.Count - 1 To 1 Step -1

            ThisDrawing.PaperSpace.Item(Lx).Delete()

        Next Lx

        idSystemPreference = ThisDrawing.Application.Preferences.Files
        idSystemPreference.PrinterStyleSheetPath = "C:\室內設計中心\圖面型式"
        ThisDrawing.ActiveLayout.StyleSheet = "acad.ctb"
        ThisDrawing.ActiveLayout.ConfigName = "DWG To PDF.pc3"
        ' This paper is A1 full bleed, 594 by 841 mm; the 90 degree rotation and 1:1 millimetre
        ' scale make one paper unit equal one millimetre.
        ThisDrawing.ActiveLayout.CanonicalMediaName = "ISO_full_bleed_A1_(594.00_x_841.00_MM)"
        ThisDrawing.ActiveLayout.PlotRotation = AcPlotRotation.ac90degrees
        ThisDrawing.ActiveLayout.PaperUnits = AcPlotPaperUnits.acMillimeters
        ThisDrawing.ActiveLayout.StandardScale = AcPlotScale.ac1_1
        ThisDrawing.ActiveLayout.PlotType = AcPlotType.acLayout
        ThisDrawing.SetVariable("PSLTSCALE", 0)

        idlowerlimit = {idPlotOriginX, idPlotOriginY}
        ThisDrawing.ActiveLayout.PlotOrigin = idlowerlimit

        '以圖紙座標原點定位圖紙
        '圖紙版面
        idInsertionPoint(0) = 0.0#
        idInsertionPoint(1) = 0.0#
        idInsertionPoint(2) = 0.0#
        idfilename = "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\A1_直框圖紙.dwg"
        ' The template file is inserted as a block at the paper origin with unit scale and no
        ' rotation.
        idInsertBlkOBJ = ThisDrawing.PaperSpace.InsertBlock(idInsertionPoint, idfilename, 1, 1, 1, 0)

        Dim idDocNameStr(0 To 23) As String

        ' Clearing first means only a failure of this open can make Err.Number non-zero.
        Err.Clear()
        FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idVMview.txt", OpenMode.Input)
        If Err.Number <> 0 Then

            ' The file is created with 24 zero margins and reopened for input, so the reads below
            ' always have data.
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

        ' The file holds four margins per sheet size in the order left, right, top, bottom; only
        ' entries 4 to 7, the A1 margins, are used here.
        Input(1, idDocNameStr(0))       'A0左端
        Input(1, idDocNameStr(1))       'A0右端
        Input(1, idDocNameStr(2))       'A0上端
        Input(1, idDocNameStr(3))       'A0下端
        Input(1, idDocNameStr(4))       'A1左端
        Input(1, idDocNameStr(5))       'A1右端
        Input(1, idDocNameStr(6))       'A1上端
        Input(1, idDocNameStr(7))       'A1下端
        Input(1, idDocNameStr(8))       'A2左端
        Input(1, idDocNameStr(9))       'A2右端
        Input(1, idDocNameStr(10))      'A2上端
        Input(1, idDocNameStr(11))      'A2下端
        Input(1, idDocNameStr(12))      'A3左端
        Input(1, idDocNameStr(13))      'A3右端
        Input(1, idDocNameStr(14))      'A3上端
        Input(1, idDocNameStr(15))      'A3下端
        Input(1, idDocNameStr(16))      'A4左端
        Input(1, idDocNameStr(17))      'A4右端
        Input(1, idDocNameStr(18))      'A4上端
        Input(1, idDocNameStr(19))      'A4下端
        Input(1, idDocNameStr(20))      'A4S左端
        Input(1, idDocNameStr(21))      'A4S右端
        Input(1, idDocNameStr(22))      'A4S上端
        Input(1, idDocNameStr(23))      'A4S下端

        FileClose(1)

        Dim idsetobjpaperspacewidth As Double
        Dim idsetobjpaperspaceheigth As Double
        Dim idsetobjmarginleft As Object
        Dim idsetobjmarginright As Object
        Dim idsetobjmargintop As Object
        Dim idsetobjmarginbottom As Object

        ThisDrawing.ActiveLayout.GetPaperSize(idsetobjpaperspaceheigth, idsetobjpaperspacewidth)

        idsetobjmarginleft = idDocNameStr(4)
        idsetobjmarginright = idDocNameStr(5)
        idsetobjmargintop = idDocNameStr(6)
        idsetobjmarginbottom = idDocNameStr(7)

        ' AddPViewport takes the centre. With width 594, left 10 and right 20: centre x = (594 + 10
        ' - 20) / 2 = 292, width = 564, left edge = 10.
        iduserdefinedpaperoffset(0) = (idsetobjpaperspacewidth + idsetobjmarginleft - idsetobjmarginright) / 2
        ' The vertical centre works the same way: with height 841, bottom 10 and top 20, the
        ' centre is (841 + 10 - 20) / 2 = 415.5.
        iduserdefinedpaperoffset(1) = (idsetobjpaperspaceheigth + idsetobjmarginbottom - idsetobjmargintop) / 2
        iduserdefinedpaperoffset(2) = 0.0#

        '畫視埠
        Dim viewportwidth As Double
        Dim viewportheight As Double

        ' With the default zero margins the viewport covers the whole sheet.
        viewportwidth = idsetobjpaperspacewidth - idsetobjmarginleft - idsetobjmarginright
        viewportheight = idsetobjpaperspaceheigth - idsetobjmarginbottom - idsetobjmargintop
        idpViewport = ThisDrawing.PaperSpace.AddPViewport(iduserdefinedpaperoffset, viewportwidth, viewportheight)
        ' The viewport must be displayed before it can be made active for zooming.
        idpViewport.Display(True)

        ' Model space is entered so the zooms act inside the viewport; 0.2 relative to paper space
        ' shows one model unit as 0.2 paper units.
        ThisDrawing.MSpace = True

        ThisDrawing.ActivePViewport = idpViewport
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.2, AcZoomScaleType.acZoomScaledRelativePSpace)
        ThisDrawing.MSpace = False

        ' The annotation layer is created or reused, turned on, thawed and made current, so later
        ' drawing on the sheet goes onto it.
        idLayerOBJ = ThisDrawing.Layers.Add("W_圖說")
        idLayerOBJ.color = AcColor.acWhite '設定圖層顏色
        idLayerOBJ.Linetype = "CONTINUOUS" '設定圖層線型
        idLayerOBJ.LayerOn = True '圖層設成開啟
        idLayerOBJ.Freeze = False

        ThisDrawing.ActiveLayer = idLayerOBJ '設定工作中圖層
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomAll()
        ' The 0.95 relative zoom after Zoom All leaves a small border around the sheet.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)

    End Sub 'idDrawPaperVA1 繪製圖紙A1

End Module
