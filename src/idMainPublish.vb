' Batch-previews or batch-plots a fixed set of sheets from the active drawing, where each sheet is
' made by restyling layers rather than by drawing separate layouts. For each checked sheet box, a
' click handler stores the sheet's base name in idPlotName and calls idPlot. idPlot switches every
' layer off, then reapplies colour, linetype and on/off rules from a text file named after the
' sheet and from one shared rules file. The handler then optionally calls the idMainPlotRef hooks,
' turns on the sheet's W_ frame layer, zooms, renames the active layout, and previews or plots it.
' The layout name is saved before the batch and restored after it, and PageCount carries the count
' of sheets whose own rules file was read.
Imports Autodesk.AutoCAD
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.ApplicationServices
Imports System
Imports System.String

''' <summary>
''' Every handler and helper in this form starts with On Error Resume Next, so a failing COM call (a
''' missing layer, a rejected property value) is skipped and the next statement runs. A bad sheet
''' therefore never aborts the rest of the batch.
''' </summary>
Public Class idMainPublish

#Region "AutoCAD物件宣告"
    ''' <summary>
    ''' These three are captured once, when the form instance is created, so they refer to whatever
    ''' document was active at that moment. The code below goes through ThisDrawing instead, which
    ''' looks up the active document again on every access.
    ''' </summary>
    Dim idDocument As Document = Core.Application.DocumentManager.MdiActiveDocument
    Dim idEditor As Editor = Core.Application.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Database = HostApplicationServices.WorkingDatabase
    ''' <summary>
    ''' Untyped (Object) field that each sheet block sets to the sheet's base name immediately
    ''' before calling idPlot. idPlot appends ".txt" to it to find the rules file, so the assignment
    ''' must come first or idPlot would read the previous sheet's file.
    ''' </summary>
    Dim idPlotName
    Dim idPlotRefName
    ''' <summary>
    ''' Reset to 0 at the start of each batch and raised by idPlot only when a sheet's own rules
    ''' file is read to its end without rejection. Example: A and B are checked but B's file is
    ''' missing; two sheets are output, yet the closing message reports 1.
    ''' </summary>
    Dim PageCount As Integer
#End Region

#Region "發佈方法宣告"
    ''' <summary>
    ''' Returns the COM AcadDocument of the document active at the moment of each call, so every
    ''' ThisDrawing.xxx in a batch addresses the current active drawing rather than a stored
    ''' reference.
    ''' </summary>
    Public ReadOnly Property ThisDrawing() As Interop.AcadDocument
        Get
            ThisDrawing = Core.Application.DocumentManager.MdiActiveDocument.GetAcadDocument
        End Get
    End Property

    ''' <summary>
    ''' Builds the layer state for the sheet named by idPlotName in four stages. It turns all layers
    ''' off, resets layer 0, applies the sheet's own rules file, and then applies the shared rules
    ''' file. Each record in a file can restyle every layer whose name ends with the record's name.
    ''' A rejected record stops the method early. The caller always continues with its frame layer
    ''' and output afterwards, since idPlot returns normally in every case.
    ''' </summary>
    Private Sub idPlot()
        On Error Resume Next

        Dim la As Interop.Common.AcadLayer
        ' Switching every layer off first means only layers named in the rules files, plus the
        ' frame layer the caller turns on afterwards, end up visible. It also wipes out whatever
        ' the previous sheet in the same batch switched on.
        For Each la In ThisDrawing.Layers
            la.LayerOn = False
        Next
        ' Layer 0 always exists in a drawing, so it serves as a stable current layer. Freeze is
        ' cleared before ActiveLayer is assigned because a frozen layer cannot be made current.
        la = ThisDrawing.Layers.Item("0")
        la.color = 7
        la.Linetype = "CONTINUOUS"
        la.LayerOn = True
        la.Freeze = False
        ThisDrawing.ActiveLayer = la

        ' These hold the four fields of one record and are reused for every record in both files.
        ' Lname becomes a Like pattern further down, and a Lcolor of 0 is treated as an invalid
        ' record.
        Dim Lname As String = ""
        Dim Lcolor As Integer
        Dim Ltype As String = ""
        Dim Lflag As Boolean
        Dim path As String

        ' The file name is idPlotName plus ".txt" inside the fixed output-drawings folder. For
        ' example, idPlotName "PlotA_平面配置圖" looks for "PlotA_平面配置圖.txt" there.
        path = "C:\室內設計中心\我的圖面\出圖圖面\" & idPlotName & ".txt"
        If My.Computer.FileSystem.FileExists(path) Then

            ' File number 1 is fixed. Every exit path closes it before the second file is opened
            ' with the same number, so the two reads never overlap.
            FileOpen(1, path, Microsoft.VisualBasic.OpenMode.Input)
            Dim _LineCount As Integer = 0
            ' Each pass reads one record of four comma- or line-delimited fields with Input: a
            ' layer name, a colour number, a linetype name and a Boolean on/off flag. An example
            ' record is WALL,1,CONTINUOUS,True.
            While Not EOF(1)

                ' Clearing Err here makes Err.Number reflect only this record's four Input calls.
                ' Under On Error Resume Next, an error left over from earlier layer assignments
                ' would otherwise linger and reject a valid record.
                Err.Clear()
                Input(1, Lname)
                Input(1, Lcolor)
                Input(1, Ltype)
                Input(1, Lflag)

                ' This counts records, not physical lines. It matches the line number in the
                ' message only when each record sits on its own line.
                _LineCount += 1
                ' A read error, an empty name, colour 0 or an empty linetype rejects the file. The
                ' file is closed, opened in Notepad for editing, and idPlot returns. Layers
                ' already restyled by earlier records keep their changes, while PageCount and the
                ' shared rules file are both skipped for this sheet.
                If (Err.Number <> 0) Or (Lname = "") Or (Lcolor = 0) Or (Ltype = "") Then
                    MsgBox(path & " 檔案不正確。" & vbCrLf & "第 " & _LineCount & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    System.Diagnostics.Process.Start("notepad.exe", path)
                    Exit Sub
                End If

                ' The leading "*" makes the entry a Like pattern that matches any layer name
                ' ending with it. Example: "WALL" becomes "*WALL", which matches "WALL" and
                ' "A_WALL" but not "WALL_1". Any ?, # or [ inside an entry also acts as a Like
                ' wildcard.
                Lname = "*" & Lname
                ' Every matching layer is updated, so when several records match the same layer,
                ' the last one read decides its colour, linetype and visibility.
                For Each la In ThisDrawing.Layers
                    If la.Name Like Lname Then
                        la.color = Lcolor
                        la.Linetype = Ltype
                        ' Only visibility is set here. The Freeze state is left as it was, so a
                        ' frozen layer stays hidden even when its flag is True.
                        la.LayerOn = Lflag
                    End If
                Next
            End While

            FileClose(1)
            ' This is reached only after the loop hits the end of the file, which means every
            ' record passed the check.
            PageCount = PageCount + 1
        Else
            ' A missing sheet file is reported but does not stop the sheet. The shared rules file
            ' below still runs, and PageCount stays unchanged.
            MsgBox(path & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If
        '************************************************************************************************************************************************************
        path = "C:\室內設計中心\我的圖面\出圖圖面\PlotYZ_立面大樣圖.txt"
        If My.Computer.FileSystem.FileExists(path) Then

            FileOpen(1, path, Microsoft.VisualBasic.OpenMode.Input)
            Dim _LineCount As Integer = 0
            While Not EOF(1)

                Err.Clear()
                Input(1, Lname)
                Input(1, Lcolor)
                Input(1, Ltype)
                Input(1, Lflag)

                _LineCount += 1
                If (Err.Number <> 0) Or (Lname = "") Or (Lcolor = 0) Or (Ltype = "") Then
                    MsgBox(path & " 檔案不正確。" & vbCrLf & "第 " & _LineCount & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    ' A rejected shared file also returns from idPlot. The sheet file's changes,
                    ' and any shared records applied before the bad one, stay in effect.
                    FileClose(1)
                    System.Diagnostics.Process.Start("notepad.exe", path)
                    Exit Sub
                End If

                Lname = "*" & Lname
                For Each la In ThisDrawing.Layers
                    If la.Name Like Lname Then
                        la.color = Lcolor
                        la.Linetype = Ltype
                        la.LayerOn = Lflag
                    End If
                Next
            End While
            FileClose(1)
        Else
        ' A missing shared file is only reported, and the sheet keeps the state set by its own
        ' file.
        MsgBox(path & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

    End Sub

    ''' <summary>
    ''' Puts the W_視埠 layer into its default state (colour 9, continuous, off, plottable) and makes
    ''' layer 0 current. Unchecking idPlotFrame last raises CheckedChanged only if the box was
    ''' checked, and that handler's unchecked branch sets the same plottable state.
    ''' </summary>
    Private Sub idDrawPublish_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Dim la As Interop.Common.AcadLayer
        la = ThisDrawing.Layers.Item("W_視埠")
        la.color = 9
        la.Linetype = "CONTINUOUS"
        la.LayerOn = False
        la.Plottable = True

        la = ThisDrawing.Layers.Item("0")
        la.color = 7
        la.Linetype = "CONTINUOUS"
        la.LayerOn = True
        la.Freeze = False
        ThisDrawing.ActiveLayer = la
        idPlotFrame.Checked = False
    End Sub

    ''' <summary>
    ''' Applies the same reset as Load before closing, so W_視埠 and layer 0 are left in known states.
    ''' Other layers keep whatever the last processed sheet applied to them.
    ''' </summary>
    Private Sub idAutoPlotQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idAutoPlotQuit.Click
        On Error Resume Next
        Dim la As Interop.Common.AcadLayer
        la = ThisDrawing.Layers.Item("W_視埠")
        la.color = 9
        la.Linetype = "CONTINUOUS"
        la.LayerOn = False
        la.Plottable = True

        la = ThisDrawing.Layers.Item("0")
        la.color = 7
        la.Linetype = "CONTINUOUS"
        la.LayerOn = True
        la.Freeze = False
        ThisDrawing.ActiveLayer = la
        idPlotFrame.Checked = False

        Me.Close()
    End Sub

    ''' <summary>
    ''' Both branches keep W_視埠 off with colour 9 and a continuous linetype; only Plottable differs.
    ''' Checked means not plottable, and unchecked means plottable. idPlot never touches Plottable,
    ''' so this choice lasts through a batch even if a rules file record switches the layer on.
    ''' </summary>
    Private Sub idPlotFrame_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idPlotFrame.CheckedChanged
        On Error Resume Next
        Dim la As Interop.Common.AcadLayer
        If idPlotFrame.Checked = True Then
            la = ThisDrawing.Layers.Item("W_視埠")
            la.color = 9
            la.Linetype = "CONTINUOUS"
            la.LayerOn = False
            la.Plottable = False
        Else
            la = ThisDrawing.Layers.Item("W_視埠")
            la.color = 9
            la.Linetype = "CONTINUOUS"
            la.LayerOn = False
            la.Plottable = True
        End If

    End Sub

    ''' <summary>
    ''' Ticks all 22 design-sheet boxes, A through R including C1–C3 and D1–D3. This only changes
    ''' the selection; nothing is output until Preview or Plot is clicked.
    ''' </summary>
    Private Sub idDesignPlotAll()
        On Error Resume Next
        idPlotA.Checked = True
        idPlotB.Checked = True
        idPlotC1.Checked = True
        idPlotC2.Checked = True
        idPlotC3.Checked = True
        idPlotD1.Checked = True
        idPlotD2.Checked = True
        idPlotD3.Checked = True
        idPlotE.Checked = True
        idPlotF.Checked = True
        idPlotG.Checked = True
        idPlotH.Checked = True
        idPlotI.Checked = True
        idPlotJ.Checked = True
        idPlotK.Checked = True
        idPlotL.Checked = True
        idPlotM.Checked = True
        idPlotN.Checked = True
        idPlotO.Checked = True
        idPlotP.Checked = True
        idPlotQ.Checked = True
        idPlotR.Checked = True
    End Sub

    ''' <summary>
    ''' Ticks the four boxes 0A, 0B, XA and XB, which the output handlers process after all the
    ''' design sheets.
    ''' </summary>
    Private Sub idOriginPlotAll()
        On Error Resume Next
        idPlot0A.Checked = True
        idPlot0B.Checked = True
        idPlotXA.Checked = True
        idPlotXB.Checked = True
    End Sub

    ''' <summary>
    ''' Unticks the same 22 design-sheet boxes that idDesignPlotAll ticks.
    ''' </summary>
    Private Sub idDesignClearAll()
        On Error Resume Next
        idPlotA.Checked = False
        idPlotB.Checked = False
        idPlotC1.Checked = False
        idPlotC2.Checked = False
        idPlotC3.Checked = False
        idPlotD1.Checked = False
        idPlotD2.Checked = False
        idPlotD3.Checked = False
        idPlotE.Checked = False
        idPlotF.Checked = False
        idPlotG.Checked = False
        idPlotH.Checked = False
        idPlotI.Checked = False
        idPlotJ.Checked = False
        idPlotK.Checked = False
        idPlotL.Checked = False
        idPlotM.Checked = False
        idPlotN.Checked = False
        idPlotO.Checked = False
        idPlotP.Checked = False
        idPlotQ.Checked = False
        idPlotR.Checked = False
    End Sub

    ''' <summary>
    ''' Unticks the four 0A, 0B, XA and XB boxes.
    ''' </summary>
    Private Sub idOriginClearAll()
        On Error Resume Next
        idPlot0A.Checked = False
        idPlot0B.Checked = False
        idPlotXA.Checked = False
        idPlotXB.Checked = False
    End Sub

    ''' <summary>
    ''' Selecting all design sheets also clears the other group, so this button never leaves both
    ''' groups selected. Boxes can still be ticked by hand in any mix.
    ''' </summary>
    Private Sub idPlotAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idPlotAll.Click
        On Error Resume Next
        idDesignPlotAll()
        idOriginClearAll()
    End Sub

    ''' <summary>
    ''' This is the reverse of idPlotAll: the design sheets are cleared and the four 0A/0B/XA/XB
    ''' sheets are ticked.
    ''' </summary>
    Private Sub idPlotAllO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idPlotAllO.Click
        On Error Resume Next
        idDesignClearAll()
        idOriginPlotAll()

    End Sub

    ''' <summary>
    ''' Clears both groups, so the next batch outputs nothing unless boxes are ticked again.
    ''' </summary>
    Private Sub idPlotNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idPlotNo.Click
        On Error Resume Next
        idDesignClearAll()
        idOriginClearAll()

    End Sub

    ''' <summary>
    ''' Has the same effect as idPlotNo: both groups are cleared.
    ''' </summary>
    Private Sub idPlotNoO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idPlotNoO.Click
        On Error Resume Next
        idDesignClearAll()
        idOriginClearAll()

    End Sub

    ''' <summary>
    ''' Previews each checked sheet in a fixed order: A to R, then 0A, 0B, XA, XB. The form is
    ''' hidden for the whole batch and shown again at the end, even when no box is checked, in which
    ''' case the message reports 0.
    ''' </summary>
    Private Sub idAutoPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idAutoPreview.Click
        On Error Resume Next
        Dim la As Interop.Common.AcadLayer
        Dim CurLayout As String
        Me.Hide()
        PageCount = 0
        ' BACKGROUNDPLOT 0 makes previews and plots run in the foreground. Each call therefore
        ' finishes before the code restyles layers for the next sheet.
        ThisDrawing.SetVariable("BACKGROUNDPLOT", 0)
        ' Paper space is made active with no model-space viewport active, so the zoom and the
        ' preview act on the layout sheet itself rather than inside a viewport.
        ThisDrawing.ActiveSpace = Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.MSpace = False
        ' The layout name is saved so that every sheet's name is built from this base and the
        ' original name can be restored after the batch.
        CurLayout = ThisDrawing.ActiveLayout.Name

        'C:\室內設計中心\我的圖面\出圖圖面\PlotA_平面配置圖 出圖檔案名稱   

        '************************************************************************************************************************************************************
        If idPlotA.Checked = True Then
            ' The order of steps matters. idPlot switches everything off first, so the frame layer
            ' must be turned on after it, and the zoom and rename must come before the preview.
            idPlotName = "PlotA_平面配置圖"
            idPlot()
            la = ThisDrawing.Layers.Item("W_A")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True

            ' Zooming to extents and then scaling by 0.95 relative shows the drawing at 95% of the
            ' extents view, leaving a small margin around it on the sheet.
            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)

            ' Example: with CurLayout "Layout1" the layout becomes "Layout1-A平面配置圖". Because the
            ' suffix is always added to the saved base, suffixes never pile up from one sheet to
            ' the next.
            ThisDrawing.ActiveLayout.Name = CurLayout & "-A平面配置圖"
            ' Opens the plot preview for the renamed layout. The next sheet is processed only
            ' after this call returns.
            ThisDrawing.Plot.DisplayPlotPreview(1)
        End If

        '************************************************************************************************************************************************************
        If idPlotB.Checked = True Then
            idPlotName = "PlotB_天花配置圖"
            idPlot()
            ' la is cleared before the lookup because, under On Error Resume Next, a failed Item
            ' call leaves la unchanged. Without this step, a missing W_B layer would cause the
            ' previous sheet's frame layer to be recoloured and switched on instead.
            la = Nothing
            la = ThisDrawing.Layers.Item("W_B")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True

            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)

            ThisDrawing.ActiveLayout.Name = CurLayout & "-B天花配置圖"
            ThisDrawing.Plot.DisplayPlotPreview(1)
        End If

        '************************************************************************************************************************************************************
        If idPlotC1.Checked = True Then
            ' C1, C2 and C3, like A and B, go straight from idPlot to their frame layer without
            ' calling any idMainPlotRef hook.
            idPlotName = "PlotC1_平面尺寸放樣圖"
            idPlot()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_C1")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True

            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)

            ThisDrawing.ActiveLayout.Name = CurLayout & "-C1平面尺寸放樣圖"
            ThisDrawing.Plot.DisplayPlotPreview(1)
        End If

        '************************************************************************************************************************************************************
        If idPlotC2.Checked = True Then
            idPlotName = "PlotC2_天花尺寸放樣圖"
            idPlot()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_C2")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True

            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)

            ThisDrawing.ActiveLayout.Name = CurLayout & "-C2天花尺寸放樣圖"
            ThisDrawing.Plot.DisplayPlotPreview(1)
        End If

        '************************************************************************************************************************************************************
        If idPlotC3.Checked = True Then
            idPlotName = "PlotC3_天花設備放樣圖"
            idPlot()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_C3")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True

            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)

            ThisDrawing.ActiveLayout.Name = CurLayout & "-C3天花設備放樣圖"
            ThisDrawing.Plot.DisplayPlotPreview(1)
        End If

        '************************************************************************************************************************************************************
        If idPlotD1.Checked = True Then
            idPlotName = "PlotD1_天花材料標示圖"
            idPlot()
            ' D1, D2 and D3 call only the hatch hook, and only after idPlot has already reset
            ' every layer for this sheet.
            idPlotHatchOption()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_D1")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True

            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)

            ThisDrawing.ActiveLayout.Name = CurLayout & "-D1天花材料標示圖"
            ThisDrawing.Plot.DisplayPlotPreview(1)
        End If

        '************************************************************************************************************************************************************
        If idPlotD2.Checked = True Then
            idPlotName = "PlotD2_牆面材料標示圖"
            idPlot()
            idPlotHatchOption()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_D2")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True

            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)

            ThisDrawing.ActiveLayout.Name = CurLayout & "-D2牆面材料標示圖"
            ThisDrawing.Plot.DisplayPlotPreview(1)
        End If

        '************************************************************************************************************************************************************
        If idPlotD3.Checked = True Then
            idPlotName = "PlotD3_地坪材料標示圖"
            idPlot()
            idPlotHatchOption()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_D3")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True

            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)

            ThisDrawing.ActiveLayout.Name = CurLayout & "-D3地坪材料標示圖"
            ThisDrawing.Plot.DisplayPlotPreview(1)
        End If

        '************************************************************************************************************************************************************
        If idPlotE.Checked = True Then
            idPlotName = "PlotE_衛浴設備配置圖"
            idPlot()
            idPlotHatchOption()
            ' E and F add the Q reference hook after the hatch hook. Both calls return without
            ' doing anything when their option box is unticked.
            idPlotRefQOption()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_E")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True

            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)

            ThisDrawing.ActiveLayout.Name = CurLayout & "-E衛浴設備配置圖"
            ThisDrawing.Plot.DisplayPlotPreview(1)
        End If

        '************************************************************************************************************************************************************
        If idPlotF.Checked = True Then
            idPlotName = "PlotF_廚具設備配置圖"
            idPlot()
            idPlotHatchOption()
            idPlotRefQOption()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_F")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True

            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)

            ThisDrawing.ActiveLayout.Name = CurLayout & "-F廚具設備配置圖"
            ThisDrawing.Plot.DisplayPlotPreview(1)
        End If

        '************************************************************************************************************************************************************
        If idPlotG.Checked = True Then
            idPlotName = "PlotG_燈具設備配置圖"
            idPlot()
            idPlotHatchOption()
            idPlotRefQEFOption()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_G")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True

            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)

            ThisDrawing.ActiveLayout.Name = CurLayout & "-G燈具設備配置圖"
            ThisDrawing.Plot.DisplayPlotPreview(1)
        End If

        '************************************************************************************************************************************************************
        If idPlotH.Checked = True Then
            idPlotName = "PlotH_電力設備配置圖"
            idPlot()
            idPlotHatchOption()
            idPlotRefQEFOption()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_H")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True

            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)

            ThisDrawing.ActiveLayout.Name = CurLayout & "-H電力設備配置圖"
            ThisDrawing.Plot.DisplayPlotPreview(1)
        End If

        '************************************************************************************************************************************************************
        If idPlotI.Checked = True Then
            idPlotName = "PlotI_給水設備配置圖"
            idPlot()
            idPlotHatchOption()
            idPlotRefQEFOption()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_I")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True

            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)

            ThisDrawing.ActiveLayout.Name = CurLayout & "-I給水設備配置圖"
            ThisDrawing.Plot.DisplayPlotPreview(1)
        End If

        '************************************************************************************************************************************************************
        If idPlotJ.Checked = True Then
            idPlotName = "PlotJ_空調設備配置圖"
            idPlot()
            idPlotHatchOption()
            ' J through P return to the Q reference hook, following the same pattern as E and F.
            idPlotRefQOption()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_J")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True

            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)

            ThisDrawing.ActiveLayout.Name = CurLayout & "-J空調設備配置圖"
            ThisDrawing.Plot.DisplayPlotPreview(1)
        End If

        '************************************************************************************************************************************************************
        If idPlotK.Checked = True Then
            idPlotName = "PlotK_消防設備配置圖"
            idPlot()
            idPlotHatchOption()
            idPlotRefQOption()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_K")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True

            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)

            ThisDrawing.ActiveLayout.Name = CurLayout & "-K消防設備配置圖"
            ThisDrawing.Plot.DisplayPlotPreview(1)
        End If

        '************************************************************************************************************************************************************
        If idPlotL.Checked = True Then
            idPlotName = "PlotL_資訊設備配置圖"
            idPlot()
            idPlotHatchOption()
            idPlotRefQOption()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_L")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True

            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)

            ThisDrawing.ActiveLayout.Name = CurLayout & "-L資訊設備配置圖"
            ThisDrawing.Plot.DisplayPlotPreview(1)
        End If

        '************************************************************************************************************************************************************
        If idPlotM.Checked = True Then
            idPlotName = "PlotM_保全設備配置圖"
            idPlot()
            idPlotHatchOption()
            idPlotRefQOption()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_M")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True

            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)

            ThisDrawing.ActiveLayout.Name = CurLayout & "-M保全設備配置圖"
            ThisDrawing.Plot.DisplayPlotPreview(1)
        End If

        '************************************************************************************************************************************************************
        If idPlotN.Checked = True Then
            idPlotName = "PlotN_視聽設備配置圖"
            idPlot()
            idPlotHatchOption()
            idPlotRefQOption()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_N")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True

            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)

            ThisDrawing.ActiveLayout.Name = CurLayout & "-N視聽設備配置圖"
            ThisDrawing.Plot.DisplayPlotPreview(1)
        End If

        '************************************************************************************************************************************************************
        If idPlotO.Checked = True Then
            idPlotName = "PlotO_指標設備配置圖"
            idPlot()
            idPlotHatchOption()
            idPlotRefQOption()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_O")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True

            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)

            ThisDrawing.ActiveLayout.Name = CurLayout & "-O指標設備配置圖"
            ThisDrawing.Plot.DisplayPlotPreview(1)
        End If

        '************************************************************************************************************************************************************
        If idPlotP.Checked = True Then
            idPlotName = "PlotP_招牌設備配置圖"
            idPlot()
            idPlotHatchOption()
            idPlotRefQOption()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_P")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True

            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)

            ThisDrawing.ActiveLayout.Name = CurLayout & "-P招牌設備配置圖"
            ThisDrawing.Plot.DisplayPlotPreview(1)
        End If

        '************************************************************************************************************************************************************
        If idPlotQ.Checked = True Then
            idPlotName = "PlotQ_傢俱式樣索引圖"
            idPlot()
            ' Q calls the hatch hook but no reference hook.
            idPlotHatchOption()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_Q")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True

            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)

            ThisDrawing.ActiveLayout.Name = CurLayout & "-Q傢俱式樣索引圖"
            ThisDrawing.Plot.DisplayPlotPreview(1)
        End If

        '************************************************************************************************************************************************************
        If idPlotR.Checked = True Then
            idPlotName = "PlotR_景觀設施配置圖"
            ' R calls no hook, like A to C3.
            idPlot()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_R")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True

            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)

            ThisDrawing.ActiveLayout.Name = CurLayout & "-R景觀設施配置圖"
            ThisDrawing.Plot.DisplayPlotPreview(1)
        End If

        '************************************************************************************************************************************************************
       
        If idPlot0A.Checked = True Then
            ' The existing-condition sheets come after all design sheets and call no hooks. The +
            ' used here joins two Strings exactly as & does.
            idPlotName = "Plot0A_原有平面配置圖"
            idPlot()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_0A")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True

            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)
            ThisDrawing.ActiveLayout.Name = CurLayout + "-0A原有平面配置圖"
            ThisDrawing.Plot.DisplayPlotPreview(1)
        End If

        '************************************************************************************************************************************************************
        If idPlot0B.Checked = True Then
            ' 0B follows the same steps as 0A, with W_0B as its frame layer.
            idPlotName = "Plot0B_原有天花配置圖"
            idPlot()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_0B")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True

            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)
            ThisDrawing.ActiveLayout.Name = CurLayout & "-0B原有天花配置圖"
            ThisDrawing.Plot.DisplayPlotPreview(1)
        End If

        '************************************************************************************************************************************************************
        If idPlotXA.Checked = True Then

            ' XA follows the same steps as 0A, with W_XA as its frame layer.
            idPlotName = "PlotXA_原有平面拆除圖"
            idPlot()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_XA")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True

            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)
            ThisDrawing.ActiveLayout.Name = CurLayout & "-XA原有平面拆除圖"
            ThisDrawing.Plot.DisplayPlotPreview(1)
        End If

        '************************************************************************************************************************************************************
        If idPlotXB.Checked = True Then
            ' XB is the last sheet in the order; after it the layout name is restored.
            idPlotName = "PlotXB_原有天花拆除圖"
            idPlot()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_XB")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True

            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)
            ThisDrawing.ActiveLayout.Name = CurLayout & "-XB原有天花拆除圖"
            ThisDrawing.Plot.DisplayPlotPreview(1)
        End If

        ' Because the same layout was renamed for every sheet, this single assignment restores its
        ' original name however many sheets were processed.
        ThisDrawing.ActiveLayout.Name = CurLayout
        ' The count shown is PageCount, the number of sheets whose own rules file was read
        ' completely. It can be lower than the number of previews actually shown.
        MsgBox("預覽發佈圖面完成，共預覽 " & CStr(PageCount) & " 張圖面。", MsgBoxStyle.Information, "draleLia室內設計師")
        Me.Show()
    End Sub

    ''' <summary>
    ''' Runs the same sheet sequence and steps as idAutoPreview_Click but sends each sheet to the
    ''' plot device instead of previewing it. The state handling is shared: PageCount is reset, the
    ''' layout name is saved and restored, and the form is hidden during the batch.
    ''' </summary>
    Private Sub idAutoPlotDraw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idAutoPlotDraw.Click
        On Error Resume Next
        Dim la As Interop.Common.AcadLayer
        Dim CurLayout As String

        Me.Hide()
        PageCount = 0
        ThisDrawing.SetVariable("BACKGROUNDPLOT", 0)
        ThisDrawing.ActiveSpace = Interop.Common.AcActiveSpace.acPaperSpace
        ThisDrawing.MSpace = False
        CurLayout = ThisDrawing.ActiveLayout.Name
        'C:\室內設計中心\我的圖面\出圖圖面\PlotA_平面配置圖 出圖檔案名稱   
        '************************************************************************************************************************************************************
        If idPlotA.Checked = True Then
            idPlotName = "PlotA_平面配置圖"
            idPlot()
            la = ThisDrawing.Layers.Item("W_A")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True
            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)
            ThisDrawing.ActiveLayout.Name = CurLayout + "-A平面配置圖"
            ' PlotToDevice is called without a device name, so each sheet goes to the device
            ' configured for the renamed active layout. With background plotting off, the call
            ' returns only after the plot has been processed.
            ThisDrawing.Plot.PlotToDevice()
        End If

        '************************************************************************************************************************************************************
        If idPlotB.Checked = True Then
            idPlotName = "PlotB_天花配置圖"
            idPlot()
            ' As in the preview handler, clearing la stops a missing W_B from redirecting these
            ' settings onto the W_A layer left over from the previous block.
            la = Nothing
            la = ThisDrawing.Layers.Item("W_B")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True
            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)
            ThisDrawing.ActiveLayout.Name = CurLayout & "-B天花配置圖"
            ThisDrawing.Plot.PlotToDevice()
        End If

        '************************************************************************************************************************************************************
        If idPlotC1.Checked = True Then
            ' C1 to C3 plot without any idMainPlotRef hook.
            idPlotName = "PlotC1_平面尺寸放樣圖"
            idPlot()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_C1")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True
            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)
            ThisDrawing.ActiveLayout.Name = CurLayout & "-C1平面尺寸放樣圖"
            ThisDrawing.Plot.PlotToDevice()
        End If

        '************************************************************************************************************************************************************
        If idPlotC2.Checked = True Then
            idPlotName = "PlotC2_天花尺寸放樣圖"
            idPlot()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_C2")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True
            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)
            ThisDrawing.ActiveLayout.Name = CurLayout & "-C2天花尺寸放樣圖"
            ThisDrawing.Plot.PlotToDevice()
        End If

        '************************************************************************************************************************************************************
        If idPlotC3.Checked = True Then
            idPlotName = "PlotC3_天花設備放樣圖"
            idPlot()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_C3")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True
            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)
            ThisDrawing.ActiveLayout.Name = CurLayout & "-C3天花設備放樣圖"
            ThisDrawing.Plot.PlotToDevice()
        End If

        '************************************************************************************************************************************************************
        If idPlotD1.Checked = True Then
            idPlotName = "PlotD1_天花材料標示圖"
            idPlot()
            ' The hatch hook runs here only if idPlotHatchAll is ticked; otherwise D1 plots with
            ' just the layer state from idPlot.
            idPlotHatchOption()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_D1")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True
            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)
            ThisDrawing.ActiveLayout.Name = CurLayout & "-D1天花材料標示圖"
            ThisDrawing.Plot.PlotToDevice()
        End If

        '************************************************************************************************************************************************************
        If idPlotD2.Checked = True Then
            idPlotName = "PlotD2_牆面材料標示圖"
            idPlot()
            idPlotHatchOption()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_D2")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True
            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)
            ThisDrawing.ActiveLayout.Name = CurLayout & "-D2牆面材料標示圖"
            ThisDrawing.Plot.PlotToDevice()
        End If

        '************************************************************************************************************************************************************
        If idPlotD3.Checked = True Then
            idPlotName = "PlotD3_地坪材料標示圖"
            idPlot()
            idPlotHatchOption()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_D3")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True
            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)
            ThisDrawing.ActiveLayout.Name = CurLayout & "-D3地坪材料標示圖"
            ThisDrawing.Plot.PlotToDevice()
        End If

        '************************************************************************************************************************************************************
        If idPlotE.Checked = True Then
            idPlotName = "PlotE_衛浴設備配置圖"
            idPlot()
            idPlotHatchOption()
            ' E, F and J through P call the Q reference hook after the hatch hook, so both hooks
            ' act on the layer state idPlot has just built.
            idPlotRefQOption()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_E")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True
            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)
            ThisDrawing.ActiveLayout.Name = CurLayout & "-E衛浴設備配置圖"
            ThisDrawing.Plot.PlotToDevice()
        End If

        '************************************************************************************************************************************************************
        If idPlotF.Checked = True Then
            idPlotName = "PlotF_廚具設備配置圖"
            idPlot()
            idPlotHatchOption()
            idPlotRefQOption()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_F")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True
            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)
            ThisDrawing.ActiveLayout.Name = CurLayout & "-F廚具設備配置圖"
            ThisDrawing.Plot.PlotToDevice()
        End If

        '************************************************************************************************************************************************************
        If idPlotG.Checked = True Then
            idPlotName = "PlotG_燈具設備配置圖"
            idPlot()
            idPlotHatchOption()
            idPlotRefQEFOption()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_G")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True
            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)
            ThisDrawing.ActiveLayout.Name = CurLayout & "-G燈具設備配置圖"
            ThisDrawing.Plot.PlotToDevice()
        End If

        '************************************************************************************************************************************************************
        If idPlotH.Checked = True Then
            idPlotName = "PlotH_電力設備配置圖"
            idPlot()
            idPlotHatchOption()
            idPlotRefQEFOption()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_H")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True
            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)
            ThisDrawing.ActiveLayout.Name = CurLayout & "-H電力設備配置圖"
            ThisDrawing.Plot.PlotToDevice()
        End If

        '************************************************************************************************************************************************************
        If idPlotI.Checked = True Then
            idPlotName = "PlotI_給水設備配置圖"
            idPlot()
            idPlotHatchOption()
            idPlotRefQEFOption()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_I")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True
            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)
            ThisDrawing.ActiveLayout.Name = CurLayout & "-I給水設備配置圖"
            ThisDrawing.Plot.PlotToDevice()
        End If

        '************************************************************************************************************************************************************
        If idPlotJ.Checked = True Then
            idPlotName = "PlotJ_空調設備配置圖"
            idPlot()
            idPlotHatchOption()
            idPlotRefQOption()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_J")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True
            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)
            ThisDrawing.ActiveLayout.Name = CurLayout & "-J空調設備配置圖"
            ThisDrawing.Plot.PlotToDevice()
        End If

        '************************************************************************************************************************************************************
        If idPlotK.Checked = True Then
            idPlotName = "PlotK_消防設備配置圖"
            idPlot()
            idPlotHatchOption()
            idPlotRefQOption()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_K")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True
            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)
            ThisDrawing.ActiveLayout.Name = CurLayout & "-K消防設備配置圖"
            ThisDrawing.Plot.PlotToDevice()
        End If

        '************************************************************************************************************************************************************
        If idPlotL.Checked = True Then
            idPlotName = "PlotL_資訊設備配置圖"
            idPlot()
            idPlotHatchOption()
            idPlotRefQOption()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_L")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True
            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)
            ThisDrawing.ActiveLayout.Name = CurLayout & "-L資訊設備配置圖"
            ThisDrawing.Plot.PlotToDevice()
        End If

        '************************************************************************************************************************************************************
        If idPlotM.Checked = True Then
            idPlotName = "PlotM_保全設備配置圖"
            idPlot()
            idPlotHatchOption()
            idPlotRefQOption()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_M")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True
            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)
            ThisDrawing.ActiveLayout.Name = CurLayout & "-M保全設備配置圖"
            ThisDrawing.Plot.PlotToDevice()
        End If

        '************************************************************************************************************************************************************
        If idPlotN.Checked = True Then
            idPlotName = "PlotN_視聽設備配置圖"
            idPlot()
            idPlotHatchOption()
            idPlotRefQOption()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_N")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True
            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)
            ThisDrawing.ActiveLayout.Name = CurLayout & "-N視聽設備配置圖"
            ThisDrawing.Plot.PlotToDevice()
        End If

        '************************************************************************************************************************************************************
        If idPlotO.Checked = True Then
            idPlotName = "PlotO_指標設備配置圖"
            idPlot()
            idPlotHatchOption()
            idPlotRefQOption()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_O")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True
            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)
            ThisDrawing.ActiveLayout.Name = CurLayout & "-O指標設備配置圖"
            ThisDrawing.Plot.PlotToDevice()
        End If

        '************************************************************************************************************************************************************
        If idPlotP.Checked = True Then
            idPlotName = "PlotP_招牌設備配置圖"
            idPlot()
            idPlotHatchOption()
            idPlotRefQOption()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_P")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True
            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)
            ThisDrawing.ActiveLayout.Name = CurLayout & "-P招牌設備配置圖"
            ThisDrawing.Plot.PlotToDevice()
        End If

        '************************************************************************************************************************************************************
        If idPlotQ.Checked = True Then
            idPlotName = "PlotQ_傢俱式樣索引圖"
            idPlot()
            ' Q plots with the hatch hook only.
            idPlotHatchOption()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_Q")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True
            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)
            ThisDrawing.ActiveLayout.Name = CurLayout & "-Q傢俱式樣索引圖"
            ThisDrawing.Plot.PlotToDevice()
        End If

        '************************************************************************************************************************************************************
        If idPlotR.Checked = True Then
            idPlotName = "PlotR_景觀設施配置圖"
            ' R plots straight after idPlot with no hooks.
            idPlot()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_R")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True
            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)
            ThisDrawing.ActiveLayout.Name = CurLayout & "-R景觀設施配置圖"
            ThisDrawing.Plot.PlotToDevice()
        End If

        '************************************************************************************************************************************************************
        If idPlot0A.Checked = True Then
            idPlotName = "Plot0A_原有平面配置圖"
            ' The four existing-condition sheets plot after all design sheets, in the order 0A,
            ' 0B, XA, XB.
            idPlot()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_0A")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True
            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)
            ThisDrawing.ActiveLayout.Name = CurLayout & "-0A原有平面配置圖"
            ThisDrawing.Plot.PlotToDevice()
        End If

        '************************************************************************************************************************************************************
        If idPlot0B.Checked = True Then
            idPlotName = "Plot0B_原有天花配置圖"
            idPlot()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_0B")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True
            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)
            ' + joins the two Strings here just as & does in the neighbouring blocks, so the
            ' resulting layout name has the same form.
            ThisDrawing.ActiveLayout.Name = CurLayout + "-0B原有天花配置圖"
            ThisDrawing.Plot.PlotToDevice()
        End If

        '************************************************************************************************************************************************************
        If idPlotXA.Checked = True Then
            idPlotName = "PlotXA_原有平面拆除圖"
            idPlot()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_XA")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True
            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)
            ThisDrawing.ActiveLayout.Name = CurLayout & "-XA原有平面拆除圖"
            ThisDrawing.Plot.PlotToDevice()
        End If

        '************************************************************************************************************************************************************
        If idPlotXB.Checked = True Then
            idPlotName = "PlotXB_原有天花拆除圖"
            ' XB is the final sheet before the layout name is restored.
            idPlot()
            la = Nothing
            la = ThisDrawing.Layers.Item("W_XB")
            la.color = 8
            la.Linetype = "CONTINUOUS"
            la.LayerOn = True
            Application.AcadApplication.ZoomExtents()
            Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)
            ThisDrawing.ActiveLayout.Name = CurLayout + "-XB原有天花拆除圖"
            ThisDrawing.Plot.PlotToDevice()
        End If

        ' Restoring the saved name undoes the last suffix. If no box was checked, the same name is
        ' simply assigned again.
        ThisDrawing.ActiveLayout.Name = CurLayout
        ' As with preview, the reported count is PageCount, not the number of PlotToDevice calls
        ' made.
        MsgBox("發佈圖面完成，共發佈 " & CStr(PageCount) & " 張圖面。", MsgBoxStyle.Information, "draleLia室內設計師")
        Me.Show()
    End Sub

#End Region

#Region "選項選擇方法宣告"
    ''' <summary>
    ''' Calls idMainPlotRef.idPlotHatchOption only when idPlotHatchAll is ticked; otherwise it does
    ''' nothing. The sheet blocks call this after idPlot, so the hook sees the layer state idPlot
    ''' has just set.
    ''' </summary>
    Private Sub idPlotHatchOption()
        On Error Resume Next
        If idPlotHatchAll.Checked = True Then
            idMainPlotRef.idPlotHatchOption()
        End If
    End Sub

    ''' <summary>
    ''' Calls idMainPlotRef.idPlotRefQOption only when idPlotRefQAll is ticked. It is used by sheets
    ''' E, F and J through P.
    ''' </summary>
    Private Sub idPlotRefQOption()
        On Error Resume Next
        If idPlotRefQAll.Checked = True Then
            idMainPlotRef.idPlotRefQOption()
        End If
    End Sub

    ''' <summary>
    ''' Gated by the same idPlotRefQAll box as idPlotRefQOption, but it calls the QEF variant. It is
    ''' used only by sheets G, H and I.
    ''' </summary>
    Private Sub idPlotRefQEFOption()
        On Error Resume Next
        If idPlotRefQAll.Checked = True Then
            idMainPlotRef.idPlotRefQEFOption()
        End If
    End Sub

#End Region


End Class
