' Lets the user edit the left, right, up and down viewport margins of each vertical-frame sheet
' size for the current drawing group: the A0 to A4 sets plus the A4S set. On load, the group name
' is read from a text file and used to find that group's settings file, whose 24 values fill the
' text boxes; when that file is absent, the boxes get zeros. The OK handler range-checks every
' set, writes the 24 values back in the same order Load reads them, and then reveals the
' completion button. Any edit to a box hides that button and enables OK again, so each change
' needs a fresh save.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Interop
Imports System.Windows.Forms

Public Class idEditVMviewDia

    ''' <summary>
    ''' Document, editor and database are captured once, when the form instance is created, so they
    ''' refer to whichever drawing was active then rather than when a button is clicked.
    ''' </summary>
    Dim idDocument As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
    Dim idEditor As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Database = HostApplicationServices.WorkingDatabase
    Dim idMyPaperName As String
    ''' <summary>
    ''' Unlike the fields above, this looks up the COM document of the active drawing each time it
    ''' is read.
    ''' </summary>
    Public ReadOnly Property ThisDrawing() As AcadDocument
        Get
            Return Autodesk.AutoCAD.ApplicationServices.DocumentExtension.GetAcadDocument(Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument)
        End Get
    End Property

    ''' <summary>
    ''' Load fills all 24 margin boxes; with On Error Resume Next, a missing or malformed file never
    ''' stops the form from opening, and the failing steps are simply skipped.
    ''' </summary>
    Private Sub idEditVMviewDia_Load(sender As Object, e As EventArgs) Handles Me.Load

        On Error Resume Next

        ' The group file's first field becomes idMyPaperName, the folder name under which this
        ' group's viewport settings are kept; both the window title and the settings path depend
        ' on it.
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\我的圖紙組.txt") Then
            FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", Microsoft.VisualBasic.OpenMode.Input)
            Input(1, idMyPaperName)
            FileClose(1)
        End If

        ' The title names the group being edited, so the user can tell which group's margins will
        ' be saved.
        Text = "draleLia室內設計師 專業版 - 編輯 " & idMyPaperName & "【直框圖紙】視埠"

        ' The completion button is shown only after a successful save, so it starts hidden.
        idMviewCompleteButton.Visible = False

        idMviewOK.Enabled = False

        ' Holds the 24 saved values: six sheet sets, each stored as left, right, up, down in that
        ' order.
        Dim strings(23) As String

        Err.Clear()

        ' Channel 1 is reused here after being closed above; it is closed again at the end of Load
        ' whichever branch runs.
        FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idVMview.txt", Microsoft.VisualBasic.OpenMode.Input)

        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idVMview.txt") Then

            ' Input reads one delimited field per call, so the order of these calls must mirror
            ' the Write order in idMviewOK_Click; swapping two lines would put, for example, a
            ' right margin into a left box.
            Input(1, strings(0))
            Input(1, strings(1))
            Input(1, strings(2))
            Input(1, strings(3))
            Input(1, strings(4))
            Input(1, strings(5))
            Input(1, strings(6))
            Input(1, strings(7))
            Input(1, strings(8))
            Input(1, strings(9))
            Input(1, strings(10))
            Input(1, strings(11))
            Input(1, strings(12))
            Input(1, strings(13))
            Input(1, strings(14))
            Input(1, strings(15))
            Input(1, strings(16))
            Input(1, strings(17))
            Input(1, strings(18))
            Input(1, strings(19))
            Input(1, strings(20))
            Input(1, strings(21))
            Input(1, strings(22))
            Input(1, strings(23))

            ' Each set takes four consecutive indices: 0 to 3 for A0, 4 to 7 for A1 and so on, so
            ' the A2 left value sits at 2 × 4 = 8 and the A4S down value at 5 × 4 + 3 = 23.
            A0_LeftTextBox.Text = strings(0)
            A0_RightTextBox.Text = strings(1)
            A0_UpTextBox.Text = strings(2)
            A0_DownTextBox.Text = strings(3)

            A1_LeftTextBox.Text = strings(4)
            A1_RightTextBox.Text = strings(5)
            A1_UpTextBox.Text = strings(6)
            A1_DownTextBox.Text = strings(7)

            A2_LeftTextBox.Text = strings(8)
            A2_RightTextBox.Text = strings(9)
            A2_UpTextBox.Text = strings(10)
            A2_DownTextBox.Text = strings(11)

            A3_LeftTextBox.Text = strings(12)
            A3_RightTextBox.Text = strings(13)
            A3_UpTextBox.Text = strings(14)
            A3_DownTextBox.Text = strings(15)

            A4_LeftTextBox.Text = strings(16)
            A4_RightTextBox.Text = strings(17)
            A4_UpTextBox.Text = strings(18)
            A4_DownTextBox.Text = strings(19)

            A4S_LeftTextBox.Text = strings(20)
            A4S_RightTextBox.Text = strings(21)
            A4S_UpTextBox.Text = strings(22)
            A4S_DownTextBox.Text = strings(23)

        Else

            ' With no saved file, every margin defaults to 0; the assignment turns the integer
            ' into the text "0".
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

        FileClose(1)

    End Sub

    ''' <summary>
    ''' All six sets are validated before anything is written, so a single bad value means none of
    ''' the 24 values are saved.
    ''' </summary>
    Private Sub idMviewOK_Click(sender As Object, e As EventArgs) Handles idMviewOK.Click

        On Error Resume Next

        ' Each box's text is converted to a number for the comparison. The sets are checked in the
        ' order A0, A1, A2, A3, A4, A4S, and the first out-of-range set shows its message and ends
        ' the handler. For example, an A0 left margin of 900 exceeds 840 and stops here, even if
        ' every other set is fine. Both bounds are inclusive, so 0 and 840 pass.
        If A0_LeftTextBox.Text < 0 Or A0_RightTextBox.Text < 0 Or A0_UpTextBox.Text < 0 Or A0_DownTextBox.Text < 0 Then
            MsgBox("A0 圖框圖紙" & vbNewLine & "請輸入適當邊距大小：0 ~ 840", MsgBoxStyle.Information + MsgBoxStyle.ApplicationModal, "draleLia室內設計師")
            Exit Sub
        ElseIf A0_LeftTextBox.Text > 840 Or A0_RightTextBox.Text > 840 Or A0_UpTextBox.Text > 840 Or A0_DownTextBox.Text > 840 Then
            MsgBox("A0 圖框圖紙" & vbNewLine & "請輸入適當邊距大小：0 ~ 840", MsgBoxStyle.Information + MsgBoxStyle.ApplicationModal, "draleLia室內設計師")
            Exit Sub
        End If

        ' A1 accepts 0 to 594, with both ends inclusive.
        If A1_LeftTextBox.Text < 0 Or A1_RightTextBox.Text < 0 Or A1_UpTextBox.Text < 0 Or A1_DownTextBox.Text < 0 Then
            MsgBox("A1 圖框圖紙" & vbNewLine & "請輸入適當邊距大小：0 ~ 594", MsgBoxStyle.Information + MsgBoxStyle.ApplicationModal, "draleLia室內設計師")
            Exit Sub
        ElseIf A1_LeftTextBox.Text > 594 Or A1_RightTextBox.Text > 594 Or A1_UpTextBox.Text > 594 Or A1_DownTextBox.Text > 594 Then
            MsgBox("A1 圖框圖紙" & vbNewLine & "請輸入適當邊距大小：0 ~ 594", MsgBoxStyle.Information + MsgBoxStyle.ApplicationModal, "draleLia室內設計師")
            Exit Sub
        End If

        ' The upper limit for A2 is 420.
        If A2_LeftTextBox.Text < 0 Or A2_RightTextBox.Text < 0 Or A2_UpTextBox.Text < 0 Or A2_DownTextBox.Text < 0 Then
            MsgBox("A2 圖框圖紙" & vbNewLine & "請輸入適當邊距大小：0 ~ 420", MsgBoxStyle.Information + MsgBoxStyle.ApplicationModal, "draleLia室內設計師")
            Exit Sub
        ElseIf A2_LeftTextBox.Text > 420 Or A2_RightTextBox.Text > 420 Or A2_UpTextBox.Text > 420 Or A2_DownTextBox.Text > 420 Then
            MsgBox("A2 圖框圖紙" & vbNewLine & "請輸入適當邊距大小：0 ~ 420", MsgBoxStyle.Information + MsgBoxStyle.ApplicationModal, "draleLia室內設計師")
            Exit Sub
        End If

        ' The upper limit for A3 is 297.
        If A3_LeftTextBox.Text < 0 Or A3_RightTextBox.Text < 0 Or A3_UpTextBox.Text < 0 Or A3_DownTextBox.Text < 0 Then
            MsgBox("A3 圖框圖紙" & vbNewLine & "請輸入適當邊距大小：0 ~ 297", MsgBoxStyle.Information + MsgBoxStyle.ApplicationModal, "draleLia室內設計師")
            Exit Sub
        ElseIf A3_LeftTextBox.Text > 297 Or A3_RightTextBox.Text > 297 Or A3_UpTextBox.Text > 297 Or A3_DownTextBox.Text > 297 Then
            MsgBox("A3 圖框圖紙" & vbNewLine & "請輸入適當邊距大小：0 ~ 297", MsgBoxStyle.Information + MsgBoxStyle.ApplicationModal, "draleLia室內設計師")
            Exit Sub
        End If

        ' A4 and the A4S set below share the limit of 210; only the message text differs.
        If A4_LeftTextBox.Text < 0 Or A4_RightTextBox.Text < 0 Or A4_UpTextBox.Text < 0 Or A4_DownTextBox.Text < 0 Then
            MsgBox("A4 圖框圖紙" & vbNewLine & "請輸入適當邊距大小：0 ~ 210", MsgBoxStyle.Information + MsgBoxStyle.ApplicationModal, "draleLia室內設計師")
            Exit Sub
        ElseIf A4_LeftTextBox.Text > 210 Or A4_RightTextBox.Text > 210 Or A4_UpTextBox.Text > 210 Or A4_DownTextBox.Text > 210 Then
            MsgBox("A4 圖框圖紙" & vbNewLine & "請輸入適當邊距大小：0 ~ 210", MsgBoxStyle.Information + MsgBoxStyle.ApplicationModal, "draleLia室內設計師")
            Exit Sub
        End If

        If A4S_LeftTextBox.Text < 0 Or A4S_RightTextBox.Text < 0 Or A4S_UpTextBox.Text < 0 Or A4S_DownTextBox.Text < 0 Then
            MsgBox("A4 圖框圖紙（直式）" & vbNewLine & "請輸入適當邊距大小：0 ~ 210", MsgBoxStyle.Information + MsgBoxStyle.ApplicationModal, "draleLia室內設計師")
            Exit Sub
        ElseIf A4S_LeftTextBox.Text > 210 Or A4S_RightTextBox.Text > 210 Or A4S_UpTextBox.Text > 210 Or A4S_DownTextBox.Text > 210 Then
            MsgBox("A4 圖框圖紙（直式）" & vbNewLine & "請輸入適當邊距大小：0 ~ 210", MsgBoxStyle.Information + MsgBoxStyle.ApplicationModal, "draleLia室內設計師")
            Exit Sub
        End If

        ' Clearing here ensures that an error raised during the checks above is not mistaken for a
        ' failed save by the test after FileClose.
        Err.Clear()
        ' Output mode replaces the whole file, so all 24 values are always rewritten together,
        ' never one set alone.
        FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idVMview.txt", Microsoft.VisualBasic.OpenMode.Output)

        ' Write puts each text in quotes and separates the fields, which lets Input in Load read
        ' them back one per call; this sequence must match Load's index order.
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

        ' The file is closed before the error test, so channel 1 is released even when a write has
        ' failed.
        FileClose(1)
        ' Because errors are resumed rather than raised, Err.Number is the only sign that opening
        ' or writing failed; in that case the completion button stays hidden and OK stays enabled.
        If Err.Number <> 0 Then Exit Sub

        ' After a successful save, the completion button appears and OK is disabled until a box is
        ' edited again.
        idMviewCompleteButton.Visible = True

        idMviewOK.Enabled = False

    End Sub

    ''' <summary>
    ''' Closes the form without saving, so edits not confirmed with OK are lost.
    ''' </summary>
    Private Sub idQuit_Click(sender As Object, e As EventArgs) Handles idQuit.Click

        On Error Resume Next

        Me.Close()

    End Sub

    ''' <summary>
    ''' Every margin box has an identical handler: any edit cancels the last save by hiding the
    ''' completion button and allowing OK again.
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
    ''' The A2 boxes follow the same rule; changing any one of the four requires another OK before
    ''' the completion button returns.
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
    ''' The A4 boxes behave the same way; their values are still range-checked against 210 only when
    ''' OK is pressed, not as the text is typed.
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
    ''' This is the last box of the A4S set. A new margin box would need a handler like these, plus
    ''' matching entries in Load's reads and assignments, the OK checks and the write sequence, so
    ''' that the file order stays aligned.
    ''' </summary>
    Private Sub A4S_UpTextBox_TextChanged(sender As Object, e As EventArgs) Handles A4S_UpTextBox.TextChanged

        On Error Resume Next

        idMviewCompleteButton.Visible = False

        idMviewOK.Enabled = True

    End Sub

End Class
