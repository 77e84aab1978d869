' Prepares the active drawing for plotting one sheet type at a time. Each public sheet routine
' switches to paper space, stores the name of a layer-settings text file, and calls idPlot. idPlot
' hides every layer, then reapplies colour, linetype and on/off state from that file and from a
' shared elevation file. The routine then makes its own W_ layer current, zooms to the extents
' with a small margin, and opens the plot preview. The module field idPlotName carries the file
' name from caller to idPlot, so it must be set before each call. idPlotS and idPublish skip the
' settings files entirely.
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.ApplicationServices

Module idMainPlot

    ''' <summary>
    ''' These fields are captured once, when the module is first initialized, so they keep referring
    ''' to the document and database that were active then; ThisDrawing is instead re-read on every
    ''' access.
    ''' </summary>
    Dim idDocument As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
    Dim idEditor As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Database = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase
    ''' <summary>
    ''' Wraps whichever document is active at the moment of each access in its COM AcadDocument, so
    ''' every routine below acts on the drawing the user is in when the command runs.
    ''' </summary>
    Public ReadOnly Property ThisDrawing As Autodesk.AutoCAD.Interop.AcadDocument
        Get
            ThisDrawing = Autodesk.AutoCAD.ApplicationServices.DocumentExtension.GetAcadDocument(Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument)
        End Get
    End Property

    ''' <summary>
    ''' Base name of the layer-settings file, assigned by each sheet routine just before it calls
    ''' idPlot. Example: idPlotB stores PlotB_天花配置圖, so idPlot opens
    ''' C:\室內設計中心\我的圖面\出圖圖面\PlotB_天花配置圖.txt.
    ''' </summary>
    Dim idPlotName As String
    ''' <summary>
    ''' Resets layer visibility in three stages: hide every layer, make layer 0 a visible current
    ''' layer, then apply two settings files in order. The first file is the one named by idPlotName
    ''' and the second is the shared PlotYZ_立面大樣圖.txt. Because the shared file is applied last, its
    ''' entries win for any layer that both files match. With On Error Resume Next in force, runtime
    ''' errors are not raised, so a bad record is detected from Err.Number after its reads.
    ''' </summary>
    Private Sub idPlot()
        On Error Resume Next

        '先關閉所有圖層
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        ' Turning every layer off first means the only layers left visible are those a file entry
        ' switches on, plus layer 0 and the caller's own W_ layer.
        For Each idLayer In ThisDrawing.Layers
            idLayer.LayerOn = False
        Next

        '打開新圖層
        idLayer = ThisDrawing.Layers.Item("0")
        ' Layer 0 is set to colour 7, continuous linetype, on and thawed, and made current, so the
        ' drawing has a known visible current layer while the other layers are changed.
        idLayer.color = 7
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        ' These four hold one record's fields and are reused for every record of both files; each
        ' read overwrites them.
        Dim idScale As String = ""
        Dim idLayerColor As Integer
        Dim idLayerlinetype As String = ""
        Dim idLayerOn As Boolean
        Dim idOpenFileName As String = "C:\室內設計中心\我的圖面\出圖圖面\" & idPlotName & ".txt"

        ' A missing per-sheet file only shows a message, and execution still continues to the
        ' shared file below.
        If My.Computer.FileSystem.FileExists(idOpenFileName) Then
            ' File number 1 is fixed, so it has to be closed before the shared file is opened
            ' under the same number.
            FileOpen(1, idOpenFileName, Microsoft.VisualBasic.OpenMode.Input)

            ' Counts records read. When each record sits on its own line, this is the line number
            ' reported in the error message.
            Dim idCountLine As Integer = 0
            Do Until EOF(1)
                ' Clearing first lets the check below see only errors raised by this record's four
                ' reads.
                Err.Clear()
                ' Each record is four comma-separated fields read in order: layer-name suffix,
                ' colour number, linetype name, and the on/off flag.
                Input(1, idScale)
                Input(1, idLayerColor)
                Input(1, idLayerlinetype)
                Input(1, idLayerOn)
                idCountLine = idCountLine + 1
                ' A read error, an empty suffix or linetype, or colour 0 rejects the record. The
                ' file is then closed, opened in Notepad for correction, and the routine returns.
                ' Later records and the shared file are therefore not applied.
                If Err.Number <> 0 Or idScale = "" Or idLayerColor = 0 Or idLayerlinetype = "" Then
                    MsgBox(idOpenFileName & " 檔案不正確。" & vbCrLf & "第 " & CStr(idCountLine) & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", idOpenFileName)
                    Exit Sub
                End If

                ' The suffix becomes a Like pattern with a leading wildcard, so it matches layer
                ' names ending with it. Example: suffix 門 with colour 3 gives *門, and every layer
                ' whose name ends in 門 gets colour 3 plus that record's linetype and on flag.
                ' Characters such as ?, # or [ in the suffix also act as Like wildcards.
                idScale = "*" & idScale
                ' Every layer is tested against every record, so a layer matched by several
                ' records keeps the values of the last one read.
                For Each idLayer In ThisDrawing.Layers
                    If idLayer.Name Like idScale Then
                        idLayer.color = idLayerColor
                        idLayer.Linetype = idLayerlinetype
                        idLayer.LayerOn = idLayerOn
                    End If
                Next idLayer
            Loop
            ' Closed here so that number 1 is free for the shared file.
            FileClose(1)
        Else
            MsgBox("" & idOpenFileName & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

        ' The shared file is applied for every caller of idPlot, after the per-sheet file, with
        ' the same record format and checks.
        idOpenFileName = "C:\室內設計中心\我的圖面\出圖圖面\PlotYZ_立面大樣圖.txt"

        If My.Computer.FileSystem.FileExists(idOpenFileName) Then
            FileOpen(1, idOpenFileName, Microsoft.VisualBasic.OpenMode.Input)

            Dim idCountLine As Integer = 0
            Do Until EOF(1)
                Err.Clear()
                Input(1, idScale)
                Input(1, idLayerColor)
                Input(1, idLayerlinetype)
                Input(1, idLayerOn)
                idCountLine = idCountLine + 1
                ' The same rejection as above, but here a bad record only stops the rest of the
                ' shared file, because the per-sheet file has already been applied.
                If Err.Number <> 0 Or idScale = "" Or idLayerColor = 0 Or idLayerlinetype = "" Then
                    MsgBox(idOpenFileName & " 檔案不正確。" & vbCrLf & "第 " & CStr(idCountLine) & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", idOpenFileName)
                    Exit Sub
                End If

                ' As with the first file, the leading wildcard turns the suffix into an ends-with
                ' match on layer names.
                idScale = "*" & idScale
                For Each idLayer In ThisDrawing.Layers
                    If idLayer.Name Like idScale Then
                        idLayer.color = idLayerColor
                        idLayer.Linetype = idLayerlinetype
                        idLayer.LayerOn = idLayerOn
                    End If
                Next idLayer
            Loop
            FileClose(1)
        Else
            MsgBox("" & idOpenFileName & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If
    End Sub

    ''' <summary>
    ''' Prepares the PlotA sheet. It is the only sheet routine that also sends _adcclose, which
    ''' closes DesignCenter, before working in paper space.
    ''' </summary>
    Public Sub idPlotA()
        On Error Resume Next
        ' Paper space is made active and MSpace is turned off, so the layout itself, not a
        ' viewport's model space, is current when zooming and previewing.
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ThisDrawing.MSpace = False
        ' Must be set before idPlot runs, because idPlot reads it to choose the layer file.
        idPlotName = "PlotA_平面配置圖"
        idPlot()

        '打開新圖層
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        ' This runs after idPlot, so W_A ends up on, thawed, colour 8, continuous and current,
        ' whatever the settings files did to it.
        idLayer = ThisDrawing.Layers.Item("W_A")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        ' ZoomExtents fits everything, then the relative factor 0.95 shrinks that view to 95
        ' percent, leaving a small margin around the sheet for the preview.
        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ' The command is sent as a string; vbCr acts as the Enter key that submits it.
        ThisDrawing.SendCommand("_preview" & vbCr)
    End Sub

    ''' <summary>
    ''' Same sequence as idPlotA without closing DesignCenter: paper space, PlotB layer file, W_B as
    ''' the current layer, zoom with margin, preview.
    ''' </summary>
    Public Sub idPlotB()
        On Error Resume Next
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.MSpace = False
        idPlotName = "PlotB_天花配置圖"
        idPlot()

        '打開新圖層
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Item("W_B")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)
    End Sub

    ''' <summary>
    ''' Pairs PlotC1_平面尺寸放樣圖.txt with layer W_C1 and otherwise follows idPlotB step for step.
    ''' </summary>
    Public Sub idPlotC1()
        On Error Resume Next
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.MSpace = False
        idPlotName = "PlotC1_平面尺寸放樣圖"
        idPlot()

        '打開新圖層
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Item("W_C1")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)
    End Sub

    ''' <summary>
    ''' Pairs PlotC2_天花尺寸放樣圖.txt with layer W_C2.
    ''' </summary>
    Public Sub idPlotC2()
        On Error Resume Next
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.MSpace = False
        idPlotName = "PlotC2_天花尺寸放樣圖"
        idPlot()

        '打開新圖層
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        ' Even if idPlot returned early on a bad record, this layer is still set up and the
        ' preview still opens, because the caller does not check how idPlot ended.
        idLayer = ThisDrawing.Layers.Item("W_C2")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)
    End Sub

    ''' <summary>
    ''' Pairs PlotC3_天花設備放樣圖.txt with layer W_C3.
    ''' </summary>
    Public Sub idPlotC3()
        On Error Resume Next
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.MSpace = False
        idPlotName = "PlotC3_天花設備放樣圖"
        idPlot()

        '打開新圖層
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        ' Layers.Item needs an existing layer name. If W_C3 is absent, the lookup error is skipped
        ' and idLayer stays Nothing, so the settings below fail silently and layer 0, made current
        ' by idPlot, stays current.
        idLayer = ThisDrawing.Layers.Item("W_C3")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)
    End Sub

    ''' <summary>
    ''' Pairs PlotD1_天花材料標示圖.txt with layer W_D1. D1, D2 and D3 differ only in these two names, and
    ''' all their files come from the fixed folder idPlot builds paths in.
    ''' </summary>
    Public Sub idPlotD1()
        On Error Resume Next
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.MSpace = False
        idPlotName = "PlotD1_天花材料標示圖"
        idPlot()

        '打開新圖層
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Item("W_D1")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)
    End Sub

    ''' <summary>
    ''' Pairs PlotD2_牆面材料標示圖.txt with layer W_D2.
    ''' </summary>
    Public Sub idPlotD2()
        On Error Resume Next
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.MSpace = False
        idPlotName = "PlotD2_牆面材料標示圖"
        idPlot()

        '打開新圖層
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Item("W_D2")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)
    End Sub

    ''' <summary>
    ''' Pairs PlotD3_地坪材料標示圖.txt with layer W_D3.
    ''' </summary>
    Public Sub idPlotD3()
        On Error Resume Next
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.MSpace = False
        idPlotName = "PlotD3_地坪材料標示圖"
        idPlot()

        '打開新圖層
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Item("W_D3")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)
    End Sub

    ''' <summary>
    ''' Pairs PlotE_衛浴設備配置圖.txt with layer W_E.
    ''' </summary>
    Public Sub idPlotE()
        On Error Resume Next
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.MSpace = False
        idPlotName = "PlotE_衛浴設備配置圖"
        idPlot()

        '打開新圖層
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        ' Colour, linetype, on state and freeze are all overwritten here after the files are
        ' applied, so a file entry matching W_E has no lasting effect on this layer.
        idLayer = ThisDrawing.Layers.Item("W_E")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)
    End Sub

    ''' <summary>
    ''' Pairs PlotF_廚具設備配置圖.txt with layer W_F.
    ''' </summary>
    Public Sub idPlotF()
        On Error Resume Next
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.MSpace = False
        idPlotName = "PlotF_廚具設備配置圖"
        idPlot()

        '打開新圖層
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Item("W_F")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        ' Thawing matters because a frozen layer stays hidden even when LayerOn is True.
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)
    End Sub

    ''' <summary>
    ''' Pairs PlotG_燈具設備配置圖.txt with layer W_G.
    ''' </summary>
    Public Sub idPlotG()
        On Error Resume Next
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.MSpace = False
        idPlotName = "PlotG_燈具設備配置圖"
        idPlot()

        '打開新圖層
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Item("W_G")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ' Making the layer current means objects drawn next in the layout land on this sheet's
        ' layer.
        ThisDrawing.ActiveLayer = idLayer

        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)
    End Sub

    ''' <summary>
    ''' Pairs PlotH_電力設備配置圖.txt with layer W_H.
    ''' </summary>
    Public Sub idPlotH()
        On Error Resume Next
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.MSpace = False
        idPlotName = "PlotH_電力設備配置圖"
        idPlot()

        '打開新圖層
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Item("W_H")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Application.AcadApplication.ZoomExtents()
        ' The factor applies to the view just set by ZoomExtents. A factor above 1 would zoom in
        ' and crop the edges instead of leaving a margin.
        Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)
    End Sub

    ''' <summary>
    ''' Pairs PlotI_給水設備配置圖.txt with layer W_I.
    ''' </summary>
    Public Sub idPlotI()
        On Error Resume Next
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.MSpace = False
        idPlotName = "PlotI_給水設備配置圖"
        idPlot()

        '打開新圖層
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Item("W_I")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)
    End Sub

    ''' <summary>
    ''' Pairs PlotJ_空調設備配置圖.txt with layer W_J.
    ''' </summary>
    Public Sub idPlotJ()
        On Error Resume Next
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.MSpace = False
        idPlotName = "PlotJ_空調設備配置圖"
        idPlot()

        '打開新圖層
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Item("W_J")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)
    End Sub

    ''' <summary>
    ''' Pairs PlotK_消防設備配置圖.txt with layer W_K.
    ''' </summary>
    Public Sub idPlotK()
        On Error Resume Next
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.MSpace = False
        idPlotName = "PlotK_消防設備配置圖"
        idPlot()

        '打開新圖層
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Item("W_K")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)
    End Sub

    ''' <summary>
    ''' Pairs PlotL_資訊設備配置圖.txt with layer W_L.
    ''' </summary>
    Public Sub idPlotL()
        On Error Resume Next
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.MSpace = False
        idPlotName = "PlotL_資訊設備配置圖"
        idPlot()

        '打開新圖層
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Item("W_L")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)
    End Sub

    ''' <summary>
    ''' Pairs PlotM_保全設備配置圖.txt with layer W_M.
    ''' </summary>
    Public Sub idPlotM()
        On Error Resume Next
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.MSpace = False
        idPlotName = "PlotM_保全設備配置圖"
        idPlot()

        '打開新圖層
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Item("W_M")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)
    End Sub

    ''' <summary>
    ''' Pairs PlotN_視聽設備配置圖.txt with layer W_N.
    ''' </summary>
    Public Sub idPlotN()
        On Error Resume Next
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.MSpace = False
        idPlotName = "PlotN_視聽設備配置圖"
        idPlot()

        '打開新圖層
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Item("W_N")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)
    End Sub

    ''' <summary>
    ''' Pairs PlotO_指標設備配置圖.txt with layer W_O.
    ''' </summary>
    Public Sub idPlotO()
        On Error Resume Next
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.MSpace = False
        idPlotName = "PlotO_指標設備配置圖"
        idPlot()

        '打開新圖層
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Item("W_O")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)
    End Sub

    ''' <summary>
    ''' Pairs PlotP_招牌設備配置圖.txt with layer W_P.
    ''' </summary>
    Public Sub idPlotP()
        On Error Resume Next
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.MSpace = False
        idPlotName = "PlotP_招牌設備配置圖"
        idPlot()

        '打開新圖層
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Item("W_P")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)
    End Sub

    ''' <summary>
    ''' Pairs PlotQ_傢俱式樣索引圖.txt with layer W_Q.
    ''' </summary>
    Public Sub idPlotQ()
        On Error Resume Next
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.MSpace = False
        idPlotName = "PlotQ_傢俱式樣索引圖"
        idPlot()

        '打開新圖層
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Item("W_Q")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)
    End Sub

    ''' <summary>
    ''' Pairs PlotR_景觀設施配置圖.txt with layer W_R.
    ''' </summary>
    Public Sub idPlotR()
        On Error Resume Next
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.MSpace = False
        idPlotName = "PlotR_景觀設施配置圖"
        idPlot()

        '打開新圖層
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Item("W_R")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)
    End Sub
    ''' <summary>
    ''' Pairs Plot0A_原有平面配置圖.txt with layer W_0A.
    ''' </summary>
    Public Sub idPlot0A()
        On Error Resume Next
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.MSpace = False
        idPlotName = "Plot0A_原有平面配置圖"
        idPlot()

        '打開新圖層
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Item("W_0A")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)
    End Sub

    ''' <summary>
    ''' Pairs Plot0B_原有天花配置圖.txt with layer W_0B.
    ''' </summary>
    Public Sub idPlot0B()
        On Error Resume Next
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.MSpace = False
        idPlotName = "Plot0B_原有天花配置圖"
        idPlot()

        '打開新圖層
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Item("W_0B")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)
    End Sub

    ''' <summary>
    ''' Pairs PlotXA_原有平面拆除圖.txt with layer W_XA.
    ''' </summary>
    Public Sub idPlotXA()
        On Error Resume Next
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.MSpace = False
        idPlotName = "PlotXA_原有平面拆除圖"
        idPlot()

        '打開新圖層
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Item("W_XA")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)
    End Sub

    ''' <summary>
    ''' Pairs PlotXB_原有天花拆除圖.txt with layer W_XB.
    ''' </summary>
    Public Sub idPlotXB()
        On Error Resume Next
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.MSpace = False
        idPlotName = "PlotXB_原有天花拆除圖"
        idPlot()

        '打開新圖層
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Item("W_XB")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)
    End Sub

    ''' <summary>
    ''' Reuses the PlotA_平面配置圖 layer file, as do idPlotZ, idPlotV, idPlotW and idPlotX. These five
    ''' differ from idPlotA only in the W_ layer they make current and in not sending _adcclose.
    ''' </summary>
    Public Sub idPlotY()
        On Error Resume Next
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.MSpace = False
        idPlotName = "PlotA_平面配置圖"
        idPlot()

        '打開新圖層
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Item("W_Y")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)
    End Sub

    ''' <summary>
    ''' Loads the PlotA file, then makes W_Z the current layer.
    ''' </summary>
    Public Sub idPlotZ()
        On Error Resume Next
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.MSpace = False
        idPlotName = "PlotA_平面配置圖"
        idPlot()

        '打開新圖層
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Item("W_Z")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)
    End Sub

    ''' <summary>
    ''' Loads the PlotA file, then makes W_V the current layer.
    ''' </summary>
    Public Sub idPlotV()
        On Error Resume Next
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.MSpace = False
        idPlotName = "PlotA_平面配置圖"
        idPlot()

        '打開新圖層
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Item("W_V")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)
    End Sub
    ''' <summary>
    ''' Loads the PlotA file, then makes W_W the current layer.
    ''' </summary>
    Public Sub idPlotW()
        On Error Resume Next
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.MSpace = False
        idPlotName = "PlotA_平面配置圖"
        idPlot()

        '打開新圖層
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Item("W_W")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)
    End Sub

    ''' <summary>
    ''' Loads the PlotA file, then makes W_X the current layer.
    ''' </summary>
    Public Sub idPlotX()
        On Error Resume Next
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.MSpace = False
        idPlotName = "PlotA_平面配置圖"
        idPlot()

        '打開新圖層
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Item("W_X")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)
    End Sub

    ''' <summary>
    ''' Prepares a sheet without any settings file. Only layers whose names start with W_ are turned
    ''' off, and all other layers keep their current state. Layers W_圖框, W_圖說 and W_標註尺寸 are then
    ''' turned back on before W_S is made current.
    ''' </summary>
    Public Sub idPlotS()
        On Error Resume Next
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.MSpace = False
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        '關閉所有圖層相關圖層
        For Each idLayer In ThisDrawing.Layers
            ' W_S itself matches W_* and is switched off here, then switched back on below.
            If idLayer.Name Like "W_*" Then
                idLayer.LayerOn = False
            End If
        Next idLayer
        '打開圖框圖說標註尺寸
        idLayer = Nothing
        ' If one of these three names is missing, the failed lookup leaves idLayer unchanged.
        ' Setting LayerOn then repeats on the previous layer, or fails silently when idLayer is
        ' still Nothing.
        idLayer = ThisDrawing.Layers.Item("W_圖框")
        idLayer.LayerOn = True
        idLayer = ThisDrawing.Layers.Item("W_圖說")
        idLayer.LayerOn = True
        idLayer = ThisDrawing.Layers.Item("W_標註尺寸")
        idLayer.LayerOn = True
        '打開新圖層
        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("W_S")
        idLayer.color = 8
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)
    End Sub

    ''' <summary>
    ''' Puts the drawing in paper space with DesignCenter closed, as idPlotA does, then creates an
    ''' idMainPublish and calls Show on it. It never calls idPlot, so layer states are left as they
    ''' are.
    ''' </summary>
    Public Sub idPublish()

        On Error Resume Next
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ThisDrawing.MSpace = False

        Dim fppub As New idMainPublish()
        fppub.Show()

    End Sub

End Module
