' Applies layer settings from a named text file to the active drawing and, for most entry subs,
' then frames the drawing and opens a plot preview. Each entry sub stores a file name in the
' shared idPlotRefName and calls idPlotRef. idPlotRef reads the file four fields at a time,
' rejects a bad record with a message and Notepad, and updates every layer whose name ends with
' the record's pattern. A linetype that a layer refuses is reported per layer without stopping the
' run. The Option subs apply files only, and idPlotRefQEFOption chains three files in order.
Imports System.Reflection
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry

Module idMainPlotRef

    Dim idDocument As Document = Core.Application.DocumentManager.MdiActiveDocument
    Dim idEditor As Editor = Core.Application.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Database = HostApplicationServices.WorkingDatabase

    ''' <summary>
    ''' Written by each entry sub right before calling idPlotRef, which reads it only to build the
    ''' file path; idPlotRefQEFOption rewrites it between calls.
    ''' </summary>
    Dim idPlotRefName As String

    ''' <summary>
    ''' Fetches the active drawing's COM document on each read, so the layer loops and SendCommand
    ''' act on whichever drawing is active at that moment.
    ''' </summary>
    Public ReadOnly Property ThisDrawing As Autodesk.AutoCAD.Interop.AcadDocument
        Get
            Return Core.Application.DocumentManager.MdiActiveDocument.GetAcadDocument
        End Get
    End Property

    Sub idPlotRef()

        ' Any runtime error skips to the next statement, so the loop goes on; a record that cannot
        ' be read is rejected below, and a linetype that cannot be set is reported.
        On Error Resume Next

        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer

        Dim idTempLayerName As String = ""
        Dim idTempColor As Integer

        Dim idTempLineType As String = ""
        Dim idTempLayerOn As Boolean

        Dim idFilePath As String = "C:\室內設計中心\我的圖面\出圖參考圖面\" & idPlotRefName & ".txt"

        ' A missing file only shows a message and returns, so a caller that chains several files
        ' still goes on to the next one.
        If My.Computer.FileSystem.FileExists(idFilePath) Then

            ' File number 1 is hard-coded; every exit path from the loop closes it, so it is free
            ' again when idPlotRefQEFOption calls this a second time.
            FileOpen(1, idFilePath, Microsoft.VisualBasic.OpenMode.Input)

            Dim LineNumber As Integer = 0

            ' Each pass consumes four fields with Input, which splits on commas and line ends;
            ' LineNumber therefore counts records, not physical lines.
            Do While Not EOF(1)
                Err.Clear()
                Input(1, idTempLayerName)
                Input(1, idTempColor)
                Input(1, idTempLineType)
                Input(1, idTempLayerOn)

                LineNumber = LineNumber + 1

                ' Err was cleared just before the reads, so a nonzero value means one of them
                ' failed. A zero color or a blank name or linetype rejects the record too; records
                ' already applied stay applied.
                If Err.Number <> 0 Or idTempLayerName = "" Or idTempColor = 0 Or idTempLineType = "" Then
                    MsgBox(idFilePath & " 檔案不正確。" & vbCrLf & "第 " & LineNumber & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", idFilePath)
                    Exit Sub
                End If

                ' The leading star makes the pattern match by suffix: a record WALL becomes *WALL
                ' and matches WALL, A-WALL and 01WALL but not WALL-2, while WALL* becomes *WALL*
                ' and matches any name containing WALL.
                idTempLayerName = "*" & idTempLayerName

                For Each idLayer In ThisDrawing.Layers
                    ' Like obeys the project's Option Compare setting; a pattern that matches no
                    ' layer changes nothing and raises no message.
                    If idLayer.Name Like idTempLayerName Then
                        idLayer.color = idTempColor
                        ' Cleared here so the check below sees only a failure of the linetype
                        ' assignment, not one left over from the color line above.
                        Err.Clear()
                        idLayer.Linetype = idTempLineType
                        ' Reports the record number, linetype and layer, then clears Err and goes
                        ' on; the layer keeps its new color and still gets its on/off state below.
                        If Err.Number <> 0 Then
                            MsgBox(idFilePath & vbCr & "第 " & LineNumber & " 行，線型 " & idTempLineType & " 無法指定給圖層 " & idLayer.Name & "。", vbExclamation, "draleLia室內設計師")
                            Err.Clear()
                        End If
                        idLayer.LayerOn = idTempLayerOn
                    End If
                Next
            Loop
            FileClose(1)
        Else
            MsgBox(idFilePath & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If
    End Sub

    ''' <summary>
    ''' Applies the file, zooms to the drawing extents and shrinks the view to 95 percent of that so
    ''' a margin surrounds the geometry. It then sends the preview command. The non-Option subs that
    ''' follow repeat these steps with other files.
    ''' </summary>
    Sub idPlotRefQ()

        On Error Resume Next

        idPlotRefName = "PlotRefQ_出圖參考傢俱配置"
        idPlotRef()

        ' Runs even when idPlotRef stopped on a bad or missing file, since that sub returns
        ' normally; the preview then shows whatever layer state was reached.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ' The carriage return ends the command string as if Enter were pressed at the command
        ' line.
        ThisDrawing.SendCommand("_preview" & vbCr)

    End Sub

    Sub idPlotRefB()

        On Error Resume Next

        idPlotRefName = "PlotRefB_出圖參考天花配置"
        idPlotRef()

        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)

    End Sub

    Sub idPlotRefE()

        On Error Resume Next

        idPlotRefName = "PlotRefE_出圖參考衛浴設備"
        idPlotRef()

        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)

    End Sub

    Sub idPlotRefF()

        On Error Resume Next

        idPlotRefName = "PlotRefF_出圖參考廚具設備"
        idPlotRef()

        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)

    End Sub

    Sub idPlotRefG()

        On Error Resume Next

        idPlotRefName = "PlotRefG_出圖參考燈具設備"
        idPlotRef()

        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)

    End Sub

    Sub idPlotRefH()

        On Error Resume Next

        idPlotRefName = "PlotRefH_出圖參考電力設備"
        idPlotRef()

        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)

    End Sub

    Sub idPlotRefI()

        On Error Resume Next

        idPlotRefName = "PlotRefI_出圖參考給水設備"
        idPlotRef()

        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)

    End Sub

    Sub idPlotRefJ()

        On Error Resume Next

        idPlotRefName = "PlotRefJ_出圖參考空調設備"
        idPlotRef()

        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)

    End Sub

    Sub idPlotRefK()

        On Error Resume Next

        idPlotRefName = "PlotRefK_出圖參考消防設備"
        idPlotRef()

        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)

    End Sub

    Sub idPlotRefL()

        On Error Resume Next

        idPlotRefName = "PlotRefL_出圖參考資訊設備"
        idPlotRef()

        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)

    End Sub

    Sub idPlotRefM()

        On Error Resume Next

        idPlotRefName = "PlotRefM_出圖參考保全設備"
        idPlotRef()

        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)

    End Sub

    Sub idPlotRefN()

        On Error Resume Next

        idPlotRefName = "PlotRefN_出圖參考視聽設備"
        idPlotRef()

        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)

    End Sub

    Sub idPlotRefO()

        On Error Resume Next

        idPlotRefName = "PlotRefO_出圖參考指標設備"
        idPlotRef()

        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)

    End Sub

    Sub idPlotRefP()

        On Error Resume Next

        idPlotRefName = "PlotRefP_出圖參考招牌設備"
        idPlotRef()

        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)

    End Sub

    Sub idPlotRefR()

        On Error Resume Next

        idPlotRefName = "PlotRefR_出圖參考景觀設施"
        idPlotRef()

        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)

    End Sub

    Sub idPlotShowNo()

        On Error Resume Next

        idPlotRefName = "PlotRef_出圖參考區域編號"
        idPlotRef()

        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)

    End Sub

    Sub idPlotRefD3()

        On Error Resume Next

        idPlotRefName = "PlotRefD3_出圖參考地材圖案"
        idPlotRef()

        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)

    End Sub

    ''' <summary>
    ''' Uses the same file as idPlotHatchOption below; this one also zooms and opens the preview.
    ''' </summary>
    Sub idPlotHatch()

        On Error Resume Next

        idPlotRefName = "PlotRef_出圖參考牆柱塗示"
        idPlotRef()

        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.SendCommand("_preview" & vbCr)

    End Sub

    Sub idPlotHatchOption()

        On Error Resume Next

        idPlotRefName = "PlotRef_出圖參考牆柱塗示"
        idPlotRef()

    End Sub


    ''' <summary>
    ''' Applies the same file as idPlotRefQ but leaves the view unchanged and opens no preview.
    ''' </summary>
    Sub idPlotRefQOption()

        On Error Resume Next

        idPlotRefName = "PlotRefQ_出圖參考傢俱配置"
        idPlotRef()

    End Sub

    ''' <summary>
    ''' Applies three files in order; where their patterns hit the same layer, the later file's
    ''' values win, e.g. a layer set by the first file and again by the third ends with the third's
    ''' color.
    ''' </summary>
    Sub idPlotRefQEFOption()

        On Error Resume Next

        idPlotRefName = "PlotRefQ_出圖參考傢俱配置"
        idPlotRef()

        ' Runs even if the call above rejected a record or found no file, because idPlotRef
        ' reports the problem and returns instead of raising an error.
        idPlotRefName = "PlotRefE_出圖參考衛浴設備"
        idPlotRef()

        idPlotRefName = "PlotRefF_出圖參考廚具設備"
        idPlotRef()

    End Sub

End Module
