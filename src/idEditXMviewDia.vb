' Lets the user edit four margins (left, right, up, down) for each of six paper entries, A0, A1,
' A2, A3, A4 and A4S, of the currently selected paper group, storing them in that group's
' idXMview.txt. Load reads the group name from a fixed text file, then fills the 24 text boxes
' from idXMview.txt, or with zeros when that file is absent. The OK handler checks every margin
' against its size's range and writes all 24 values back in the same order Load reads them. The
' TextChanged handlers hide the completion button and re-enable OK after any edit, so the
' completion button shows only after a successful save with no later edit.
Imports System.Math
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Colors
Imports acadApp = Autodesk.AutoCAD.ApplicationServices.Core.Application

Public Class idEditXMviewDia

    ''' <summary>
    ''' Captured once, when the form instance is created, not when the form is shown.
    ''' </summary>
    Dim idDocument As Document = acadApp.DocumentManager.MdiActiveDocument

    Dim idEditor As Editor = acadApp.DocumentManager.MdiActiveDocument.Editor

    Dim idDatabase As Database = HostApplicationServices.WorkingDatabase

    ''' <summary>
    ''' Unlike the fields above, this is evaluated on every access, so it follows whichever drawing
    ''' is active at that moment.
    ''' </summary>
    Public ReadOnly Property ThisDrawing As AcadDocument
        Get
            Return CType(DocumentExtension.GetAcadDocument(acadApp.DocumentManager.MdiActiveDocument), AcadDocument)
        End Get
    End Property

    ''' <summary>
    ''' Set in Load and reused by the OK handler to build the same folder path, so both read and
    ''' write the same group's file.
    ''' </summary>
    Dim idMyPaperName As String

    Private Sub idEditXMviewDia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any failing statement is skipped, so a missing or short file leaves the remaining boxes
        ' as they were instead of raising an error.
        On Error Resume Next
        '取得目前使用的【我的圖紙】組名稱...
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\我的圖紙組.txt") Then
            ' File number 1 is reused later in this method, so it must be closed before the second
            ' FileOpen(1, ...).
            FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", Microsoft.VisualBasic.OpenMode.Input)
            Input(1, idMyPaperName)
            FileClose(1)
        End If
        ' The group name read above is shown in the window title.
        Me.Text = "draleLia室內設計師 專業版 - 編輯 " & idMyPaperName & "【無框圖紙】視埠"
        ' Starting state is completion hidden and OK disabled, but assigning the text boxes below
        ' raises their TextChanged handlers, which re-enable OK whenever a box's text actually
        ' changes.
        idMviewCompleteButton.Visible = False
        idMviewOK.Enabled = False
        ' Indices 0 to 23 hold six sizes times four margins.
        Dim inputString(23) As String
        Err.Clear()
        ' The open runs before the existence check; when the file is missing, the open fails
        ' silently under Resume Next and the Else branch supplies zeros.
        FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idXMview.txt", Microsoft.VisualBasic.OpenMode.Input)
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idXMview.txt") Then
            ' Read order per size is left, right, up, down, and sizes go A0, A1, A2, A3, A4, A4S;
            ' this must match the Write order in idMviewOK_Click exactly or values land in the
            ' wrong boxes.
            Input(1, inputString(0))
            Input(1, inputString(1))
            Input(1, inputString(2))
            Input(1, inputString(3))
            Input(1, inputString(4))
            Input(1, inputString(5))
            Input(1, inputString(6))
            Input(1, inputString(7))
            Input(1, inputString(8))
            Input(1, inputString(9))
            Input(1, inputString(10))
            Input(1, inputString(11))
            Input(1, inputString(12))
            Input(1, inputString(13))
            Input(1, inputString(14))
            Input(1, inputString(15))
            Input(1, inputString(16))
            Input(1, inputString(17))
            Input(1, inputString(18))
            Input(1, inputString(19))
            Input(1, inputString(20))
            Input(1, inputString(21))
            Input(1, inputString(22))
            Input(1, inputString(23))

            ' Index is 4 times the size position plus the side, e.g. A2 up is 4 * 2 + 2 = 10.
            A0_LeftTextBox.Text = inputString(0)
            A0_RightTextBox.Text = inputString(1)
            A0_UpTextBox.Text = inputString(2)
            A0_DownTextBox.Text = inputString(3)

            A1_LeftTextBox.Text = inputString(4)
            A1_RightTextBox.Text = inputString(5)
            A1_UpTextBox.Text = inputString(6)
            A1_DownTextBox.Text = inputString(7)

            A2_LeftTextBox.Text = inputString(8)
            A2_RightTextBox.Text = inputString(9)
            A2_UpTextBox.Text = inputString(10)
            A2_DownTextBox.Text = inputString(11)

            A3_LeftTextBox.Text = inputString(12)
            A3_RightTextBox.Text = inputString(13)
            A3_UpTextBox.Text = inputString(14)
            A3_DownTextBox.Text = inputString(15)

            A4_LeftTextBox.Text = inputString(16)
            A4_RightTextBox.Text = inputString(17)
            A4_UpTextBox.Text = inputString(18)
            A4_DownTextBox.Text = inputString(19)

            A4S_LeftTextBox.Text = inputString(20)
            A4S_RightTextBox.Text = inputString(21)
            A4S_UpTextBox.Text = inputString(22)
            A4S_DownTextBox.Text = inputString(23)
        Else
            ' The Integer 0 is converted implicitly to the text "0".
            A0_LeftTextBox.Text = 0
            A0_RightTextBox.Text = 0
            A0_UpTextBox.Text = 0
            A0_DownTextBox.Text = 0

            A1_LeftTextBox.Text = 0
            A1_RightTextBox.Text = 0
            A1_UpTextBox.Text = 0
            A1_DownTextBox.Text = 0

            A2_LeftTextBox.Text = 0
            A2_RightTextBox.Text = 0
            A2_UpTextBox.Text = 0
            A2_DownTextBox.Text = 0

            A3_LeftTextBox.Text = 0
            A3_RightTextBox.Text = 0
            A3_UpTextBox.Text = 0
            A3_DownTextBox.Text = 0

            A4_LeftTextBox.Text = 0
            A4_RightTextBox.Text = 0
            A4_UpTextBox.Text = 0
            A4_DownTextBox.Text = 0

            A4S_LeftTextBox.Text = 0
            A4S_RightTextBox.Text = 0
            A4S_UpTextBox.Text = 0
            A4S_DownTextBox.Text = 0
        End If
        ' Runs on both branches; when the open above failed, its error is skipped like the rest.
        FileClose(1)

    End Sub

    ''' <summary>
    ''' The text boxes are compared with numbers through implicit string-to-number conversion, and
    ''' the checks run size by size, so only the first failing size's message is shown and nothing
    ''' is written. For example, A1 left = 600 passes both A0 checks, then fails the A1 upper bound
    ''' of 594 and shows the A1 message.
    ''' </summary>
    Private Sub idMviewOK_Click(sender As Object, e As EventArgs) Handles idMviewOK.Click
        On Error Resume Next
        If A0_LeftTextBox.Text < 0 Or A0_RightTextBox.Text < 0 Or A0_UpTextBox.Text < 0 Or A0_DownTextBox.Text < 0 Then
            MsgBox("A0 圖框圖紙" & vbCrLf & "請輸入適當邊距大小：0 ~ 840", MsgBoxStyle.Information, "draleLia室內設計師")
        ElseIf A0_LeftTextBox.Text > 840 Or A0_RightTextBox.Text > 840 Or A0_UpTextBox.Text > 840 Or A0_DownTextBox.Text > 840 Then
            MsgBox("A0 圖框圖紙" & vbCrLf & "請輸入適當邊距大小：0 ~ 840", MsgBoxStyle.Information, "draleLia室內設計師")

        ElseIf A1_LeftTextBox.Text < 0 Or A1_RightTextBox.Text < 0 Or A1_UpTextBox.Text < 0 Or A1_DownTextBox.Text < 0 Then
            MsgBox("A1 圖框圖紙" & vbCrLf & "請輸入適當邊距大小：0 ~ 594", MsgBoxStyle.Information, "draleLia室內設計師")
        ElseIf A1_LeftTextBox.Text > 594 Or A1_RightTextBox.Text > 594 Or A1_UpTextBox.Text > 594 Or A1_DownTextBox.Text > 594 Then
            MsgBox("A1 圖框圖紙" & vbCrLf & "請輸入適當邊距大小：0 ~ 594", MsgBoxStyle.Information, "draleLia室內設計師")

        ElseIf A2_LeftTextBox.Text < 0 Or A2_RightTextBox.Text < 0 Or A2_UpTextBox.Text < 0 Or A2_DownTextBox.Text < 0 Then
            MsgBox("A2 圖框圖紙" & vbCrLf & "請輸入適當邊距大小：0 ~ 420", MsgBoxStyle.Information, "draleLia室內設計師")
        ElseIf A2_LeftTextBox.Text > 420 Or A2_RightTextBox.Text > 420 Or A2_UpTextBox.Text > 420 Or A2_DownTextBox.Text > 420 Then
            MsgBox("A2 圖框圖紙" & vbCrLf & "請輸入適當邊距大小：0 ~ 420", MsgBoxStyle.Information, "draleLia室內設計師")

        ElseIf A3_LeftTextBox.Text < 0 Or A3_RightTextBox.Text < 0 Or A3_UpTextBox.Text < 0 Or A3_DownTextBox.Text < 0 Then
            MsgBox("A3 圖框圖紙" & vbCrLf & "請輸入適當邊距大小：0 ~ 297", MsgBoxStyle.Information, "draleLia室內設計師")
        ElseIf A3_LeftTextBox.Text > 297 Or A3_RightTextBox.Text > 297 Or A3_UpTextBox.Text > 297 Or A3_DownTextBox.Text > 297 Then
            MsgBox("A3 圖框圖紙" & vbCrLf & "請輸入適當邊距大小：0 ~ 297", MsgBoxStyle.Information, "draleLia室內設計師")

        ElseIf A4_LeftTextBox.Text < 0 Or A4_RightTextBox.Text < 0 Or A4_UpTextBox.Text < 0 Or A4_DownTextBox.Text < 0 Then
            MsgBox("A4 圖框圖紙" & vbCrLf & "請輸入適當邊距大小：0 ~ 210", MsgBoxStyle.Information, "draleLia室內設計師")
        ElseIf A4_LeftTextBox.Text > 210 Or A4_RightTextBox.Text > 210 Or A4_UpTextBox.Text > 210 Or A4_DownTextBox.Text > 210 Then
            MsgBox("A4 圖框圖紙" & vbCrLf & "請輸入適當邊距大小：0 ~ 210", MsgBoxStyle.Information, "draleLia室內設計師")

        ElseIf A4S_LeftTextBox.Text < 0 Or A4S_RightTextBox.Text < 0 Or A4S_UpTextBox.Text < 0 Or A4S_DownTextBox.Text < 0 Then
            MsgBox("A4 圖框圖紙（直式）" & vbCrLf & "請輸入適當邊距大小：0 ~ 210", MsgBoxStyle.Information, "draleLia室內設計師")
        ElseIf A4S_LeftTextBox.Text > 210 Or A4S_RightTextBox.Text > 210 Or A4S_UpTextBox.Text > 210 Or A4S_DownTextBox.Text > 210 Then
            MsgBox("A4 圖框圖紙（直式）" & vbCrLf & "請輸入適當邊距大小：0 ~ 210", MsgBoxStyle.Information, "draleLia室內設計師")

        Else
            ' Clearing here makes the check after FileClose reflect only the open and writes
            ' below.
            Err.Clear()
            ' Output mode creates or overwrites the file, so all 24 values must be written every
            ' time; the group folder has to exist already.
            FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idXMview.txt", Microsoft.VisualBasic.OpenMode.Output)

            ' Write stores each value as a quoted, comma-separated field, which Input in Load
            ' reads back without the quotes; the order mirrors Load's read order.
            Write(1, A0_LeftTextBox.Text)
            Write(1, A0_RightTextBox.Text)
            Write(1, A0_UpTextBox.Text)
            Write(1, A0_DownTextBox.Text)

            Write(1, A1_LeftTextBox.Text)
            Write(1, A1_RightTextBox.Text)
            Write(1, A1_UpTextBox.Text)
            Write(1, A1_DownTextBox.Text)

            Write(1, A2_LeftTextBox.Text)
            Write(1, A2_RightTextBox.Text)
            Write(1, A2_UpTextBox.Text)
            Write(1, A2_DownTextBox.Text)

            Write(1, A3_LeftTextBox.Text)
            Write(1, A3_RightTextBox.Text)
            Write(1, A3_UpTextBox.Text)
            Write(1, A3_DownTextBox.Text)

            Write(1, A4_LeftTextBox.Text)
            Write(1, A4_RightTextBox.Text)
            Write(1, A4_UpTextBox.Text)
            Write(1, A4_DownTextBox.Text)

            Write(1, A4S_LeftTextBox.Text)
            Write(1, A4S_RightTextBox.Text)
            Write(1, A4S_UpTextBox.Text)
            Write(1, A4S_DownTextBox.Text)

            FileClose(1)
            ' On any save error, OK stays enabled and the completion button stays hidden, so the
            ' user can retry.
            If Err.Number <> 0 Then Exit Sub

            ' A successful save shows the completion button and disables OK until the next edit.
            idMviewCompleteButton.Visible = True
            idMviewOK.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Closes the form without saving; unsaved edits are lost.
    ''' </summary>
    Private Sub idQuit_Click(sender As Object, e As EventArgs) Handles idQuit.Click
        On Error Resume Next
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each of the 24 margin boxes has a handler identical to this one: any edit means the shown
    ''' values no longer match the saved file, so completion is hidden and OK is offered again.
    ''' </summary>
    Private Sub A0_RightTextBox_TextChanged(sender As Object, e As EventArgs) Handles A0_RightTextBox.TextChanged
        On Error Resume Next
        idMviewCompleteButton.Visible = False
        idMviewOK.Enabled = True
    End Sub

    Private Sub A0_DownTextBox_TextChanged(sender As Object, e As EventArgs) Handles A0_DownTextBox.TextChanged
        On Error Resume Next
        idMviewCompleteButton.Visible = False
        idMviewOK.Enabled = True
    End Sub

    Private Sub A0_LeftTextBox_TextChanged(sender As Object, e As EventArgs) Handles A0_LeftTextBox.TextChanged
        On Error Resume Next
        idMviewCompleteButton.Visible = False
        idMviewOK.Enabled = True
    End Sub

    Private Sub A0_UpTextBox_TextChanged(sender As Object, e As EventArgs) Handles A0_UpTextBox.TextChanged
        On Error Resume Next
        idMviewCompleteButton.Visible = False
        idMviewOK.Enabled = True
    End Sub

    ''' <summary>
    ''' Same invalidation as the A0 handlers, for the A1 margins.
    ''' </summary>
    Private Sub A1_RightTextBox_TextChanged(sender As Object, e As EventArgs) Handles A1_RightTextBox.TextChanged
        On Error Resume Next
        idMviewCompleteButton.Visible = False
        idMviewOK.Enabled = True
    End Sub

    Private Sub A1_DownTextBox_TextChanged(sender As Object, e As EventArgs) Handles A1_DownTextBox.TextChanged
        On Error Resume Next
        idMviewCompleteButton.Visible = False
        idMviewOK.Enabled = True
    End Sub

    Private Sub A1_LeftTextBox_TextChanged(sender As Object, e As EventArgs) Handles A1_LeftTextBox.TextChanged
        On Error Resume Next
        idMviewCompleteButton.Visible = False
        idMviewOK.Enabled = True
    End Sub

    Private Sub A1_UpTextBox_TextChanged(sender As Object, e As EventArgs) Handles A1_UpTextBox.TextChanged
        On Error Resume Next
        idMviewCompleteButton.Visible = False
        idMviewOK.Enabled = True
    End Sub

    ''' <summary>
    ''' Same invalidation for the A2 margins.
    ''' </summary>
    Private Sub A2_RightTextBox_TextChanged(sender As Object, e As EventArgs) Handles A2_RightTextBox.TextChanged
        On Error Resume Next
        idMviewCompleteButton.Visible = False
        idMviewOK.Enabled = True
    End Sub

    Private Sub A2_DownTextBox_TextChanged(sender As Object, e As EventArgs) Handles A2_DownTextBox.TextChanged
        On Error Resume Next
        idMviewCompleteButton.Visible = False
        idMviewOK.Enabled = True
    End Sub

    Private Sub A2_LeftTextBox_TextChanged(sender As Object, e As EventArgs) Handles A2_LeftTextBox.TextChanged
        On Error Resume Next
        idMviewCompleteButton.Visible = False
        idMviewOK.Enabled = True
    End Sub

    Private Sub A2_UpTextBox_TextChanged(sender As Object, e As EventArgs) Handles A2_UpTextBox.TextChanged
        On Error Resume Next
        idMviewCompleteButton.Visible = False
        idMviewOK.Enabled = True
    End Sub

    ''' <summary>
    ''' Same invalidation for the A3 margins.
    ''' </summary>
    Private Sub A3_RightTextBox_TextChanged(sender As Object, e As EventArgs) Handles A3_RightTextBox.TextChanged
        On Error Resume Next
        idMviewCompleteButton.Visible = False
        idMviewOK.Enabled = True
    End Sub

    Private Sub A3_DownTextBox_TextChanged(sender As Object, e As EventArgs) Handles A3_DownTextBox.TextChanged
        On Error Resume Next
        idMviewCompleteButton.Visible = False
        idMviewOK.Enabled = True
    End Sub

    Private Sub A3_LeftTextBox_TextChanged(sender As Object, e As EventArgs) Handles A3_LeftTextBox.TextChanged
        On Error Resume Next
        idMviewCompleteButton.Visible = False
        idMviewOK.Enabled = True
    End Sub

    Private Sub A3_UpTextBox_TextChanged(sender As Object, e As EventArgs) Handles A3_UpTextBox.TextChanged
        On Error Resume Next
        idMviewCompleteButton.Visible = False
        idMviewOK.Enabled = True
    End Sub

    ''' <summary>
    ''' Same invalidation for the A4 margins.
    ''' </summary>
    Private Sub A4_RightTextBox_TextChanged(sender As Object, e As EventArgs) Handles A4_RightTextBox.TextChanged
        On Error Resume Next
        idMviewCompleteButton.Visible = False
        idMviewOK.Enabled = True
    End Sub

    Private Sub A4_DownTextBox_TextChanged(sender As Object, e As EventArgs) Handles A4_DownTextBox.TextChanged
        On Error Resume Next
        idMviewCompleteButton.Visible = False
        idMviewOK.Enabled = True
    End Sub

    Private Sub A4_LeftTextBox_TextChanged(sender As Object, e As EventArgs) Handles A4_LeftTextBox.TextChanged
        On Error Resume Next
        idMviewCompleteButton.Visible = False
        idMviewOK.Enabled = True
    End Sub

    Private Sub A4_UpTextBox_TextChanged(sender As Object, e As EventArgs) Handles A4_UpTextBox.TextChanged
        On Error Resume Next
        idMviewCompleteButton.Visible = False
        idMviewOK.Enabled = True
    End Sub

    ''' <summary>
    ''' Same invalidation for the A4S margins.
    ''' </summary>
    Private Sub A4S_RightTextBox_TextChanged(sender As Object, e As EventArgs) Handles A4S_RightTextBox.TextChanged
        On Error Resume Next
        idMviewCompleteButton.Visible = False
        idMviewOK.Enabled = True
    End Sub

    Private Sub A4S_DownTextBox_TextChanged(sender As Object, e As EventArgs) Handles A4S_DownTextBox.TextChanged
        On Error Resume Next
        idMviewCompleteButton.Visible = False
        idMviewOK.Enabled = True
    End Sub

    Private Sub A4S_LeftTextBox_TextChanged(sender As Object, e As EventArgs) Handles A4S_LeftTextBox.TextChanged
        On Error Resume Next
        idMviewCompleteButton.Visible = False
        idMviewOK.Enabled = True
    End Sub

    ''' <summary>
    ''' Last of the 24 handlers; a new margin box would need its own handler like these, plus
    ''' matching read, range-check and write steps in Load and idMviewOK_Click at the same position
    ''' in the order.
    ''' </summary>
    Private Sub A4S_UpTextBox_TextChanged(sender As Object, e As EventArgs) Handles A4S_UpTextBox.TextChanged
        On Error Resume Next
        idMviewCompleteButton.Visible = False
        idMviewOK.Enabled = True
    End Sub

End Class
