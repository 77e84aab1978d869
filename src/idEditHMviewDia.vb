''' <summary>
''' Lets the user edit the left, right, up and down margins of the viewport for six horizontal-frame
''' papers (A0, A1, A2, A3, A4 and an A4S set that its messages label as portrait) and stores them
''' in a text file for the current paper set. On load, a paper-set name is read from a fixed text
''' file. That name picks the folder holding idHMview.txt, whose 24 stored values fill the text
''' boxes, or zeros fill them when the file is absent. OK checks each group against its range in a
''' fixed order and rewrites the file, in the same 24-value order the load step reads, only when
''' every group passes. The completion button and OK form a small state: a successful save shows the
''' former and disables the latter, and any later edit to a margin box reverses both.
''' </summary>
Public Class idEditHMviewDia

    Dim idDocument As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
    Dim idEditor As Autodesk.AutoCAD.EditorInput.Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Autodesk.AutoCAD.DatabaseServices.Database = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase
    ''' <summary>
    ''' Paper-set name read once during Load; both Load and the OK handler splice it into the folder
    ''' path of idHMview.txt, so the save always targets the set that was loaded.
    ''' </summary>
    Dim idMyPaperName As String

    ''' <summary>
    ''' Wraps the active .NET document as its COM interop AcadDocument; the lookup is redone on
    ''' every read, so it follows whichever drawing is active at that moment.
    ''' </summary>
    Public ReadOnly Property ThisDrawing() As Autodesk.AutoCAD.Interop.AcadDocument
        Get
            Return CType(Autodesk.AutoCAD.ApplicationServices.DocumentExtension.GetAcadDocument(Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument), Autodesk.AutoCAD.Interop.AcadDocument)
        End Get
    End Property

    Private Sub idEditHMviewDia_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' With Resume Next, any failing statement below is skipped rather than raised, so a
        ' missing, short or malformed file leaves some variables or boxes unfilled instead of
        ' stopping the dialog from opening.
        On Error Resume Next
        '讀取：C:\室內設計中心\我的圖紙\我的圖紙組.txt
        '將資料存放在 idMyPaperName
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\我的圖紙組.txt") Then
            ' Input reads only the first comma- or newline-delimited field, so the paper-set name
            ' must be the first item in that file; anything after it is ignored.
            FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", OpenMode.Input)
            Input(1, idMyPaperName)
            FileClose(1)
        End If

        ' The paper-set name is shown in the title, so the user can see which set's folder the
        ' margins come from and will be saved to.
        Me.Text = "draleLia室內設計師 專業版 - 編輯 " & idMyPaperName & "【橫框圖紙】視埠"

        ' Starts in the "nothing to save yet" state; the TextChanged handlers and a successful OK
        ' are the only other places that move these two buttons.
        idMviewCompleteButton.Visible = False
        idMviewOK.Enabled = False

        ' Holds 24 values: six paper groups times four margins, laid out as group index × 4 plus
        ' side, with sides in the order Left, Right, Up, Down (A2 Up is 2 × 4 + 2 = 10).
        Dim aa(23) As String

        Err.Clear()

        ' The open is attempted before the existence test; when the file is missing, the open's
        ' error is swallowed and the FileExists test below sends control to the zero-filling
        ' branch.
        FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idHMview.txt", OpenMode.Input)
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idHMview.txt") Then
            ' These reads must stay in exactly the order of the Write calls in idMviewOK_Click,
            ' because the file has no labels and position alone identifies each margin.
            Input(1, aa(0))
            Input(1, aa(1))
            Input(1, aa(2))
            Input(1, aa(3))
            Input(1, aa(4))
            Input(1, aa(5))
            Input(1, aa(6))
            Input(1, aa(7))
            Input(1, aa(8))
            Input(1, aa(9))
            Input(1, aa(10))
            Input(1, aa(11))
            Input(1, aa(12))
            Input(1, aa(13))
            Input(1, aa(14))
            Input(1, aa(15))
            Input(1, aa(16))
            Input(1, aa(17))
            Input(1, aa(18))
            Input(1, aa(19))
            Input(1, aa(20))
            Input(1, aa(21))
            Input(1, aa(22))
            Input(1, aa(23))

            ' Assigning Text raises the matching TextChanged handler whenever the new text differs
            ' from the current one, and those handlers hide the completion button and enable OK,
            ' overriding the state set just above.
            Me.A0_LeftTextBox.Text = aa(0)
            Me.A0_RightTextBox.Text = aa(1)
            Me.A0_UpTextBox.Text = aa(2)
            Me.A0_DownTextBox.Text = aa(3)
            Me.A1_LeftTextBox.Text = aa(4)
            Me.A1_RightTextBox.Text = aa(5)
            Me.A1_UpTextBox.Text = aa(6)
            Me.A1_DownTextBox.Text = aa(7)
            Me.A2_LeftTextBox.Text = aa(8)
            Me.A2_RightTextBox.Text = aa(9)
            Me.A2_UpTextBox.Text = aa(10)
            Me.A2_DownTextBox.Text = aa(11)
            Me.A3_LeftTextBox.Text = aa(12)
            Me.A3_RightTextBox.Text = aa(13)
            Me.A3_UpTextBox.Text = aa(14)
            Me.A3_DownTextBox.Text = aa(15)
            Me.A4_LeftTextBox.Text = aa(16)
            Me.A4_RightTextBox.Text = aa(17)
            Me.A4_UpTextBox.Text = aa(18)
            Me.A4_DownTextBox.Text = aa(19)
            Me.A4S_LeftTextBox.Text = aa(20)
            Me.A4S_RightTextBox.Text = aa(21)
            Me.A4S_UpTextBox.Text = aa(22)
            Me.A4S_DownTextBox.Text = aa(23)
        Else
            ' With no saved file, every margin defaults to 0; the integer is implicitly converted
            ' to the string "0", which the OK checks accept because 0 is inside every range.
            Me.A0_LeftTextBox.Text = 0
            Me.A0_RightTextBox.Text = 0
            Me.A0_UpTextBox.Text = 0
            Me.A0_DownTextBox.Text = 0
            Me.A1_LeftTextBox.Text = 0
            Me.A1_RightTextBox.Text = 0
            Me.A1_UpTextBox.Text = 0
            Me.A1_DownTextBox.Text = 0
            Me.A2_LeftTextBox.Text = 0
            Me.A2_RightTextBox.Text = 0
            Me.A2_UpTextBox.Text = 0
            Me.A2_DownTextBox.Text = 0
            Me.A3_LeftTextBox.Text = 0
            Me.A3_RightTextBox.Text = 0
            Me.A3_UpTextBox.Text = 0
            Me.A3_DownTextBox.Text = 0
            Me.A4_LeftTextBox.Text = 0
            Me.A4_RightTextBox.Text = 0
            Me.A4_UpTextBox.Text = 0
            Me.A4_DownTextBox.Text = 0
            Me.A4S_LeftTextBox.Text = 0
            Me.A4S_RightTextBox.Text = 0
            Me.A4S_UpTextBox.Text = 0
            Me.A4S_DownTextBox.Text = 0
        End If
        ' A single close serves both branches, so file number 1 is released whether the data was
        ' read or the open had failed.
        FileClose(1)
    End Sub

    ''' <summary>
    ''' Validates all six groups before writing anything. The first group that fails shows its
    ''' message and ends the handler, so a partial save never happens.
    ''' </summary>
    Private Sub idMviewOK_Click(sender As Object, e As EventArgs) Handles idMviewOK.Click

        On Error Resume Next

        ' Each Text is converted to a number for these comparisons, so "12.5" is compared as 12.5;
        ' the lower check runs before the upper one, so a negative value reports the same range
        ' message as an oversized one.
        If Me.A0_LeftTextBox.Text < 0 _
            Or Me.A0_RightTextBox.Text < 0 _
            Or Me.A0_UpTextBox.Text < 0 _
            Or Me.A0_DownTextBox.Text < 0 Then
            MsgBox("A0 圖框圖紙" & vbCrLf &
                    "請輸入適當邊距大小：0 ~ 840", vbOKOnly + vbInformation, "draleLia室內設計師")
        Else

            ' Bounds are inclusive: 840 passes and 840.1 fails. For example, A2 Left = 500 clears
            ' the A0 and A1 checks (it is tested only against A2's own fields) and then stops at
            ' the A2 upper check with the 0 ~ 420 message.
            If Me.A0_LeftTextBox.Text > 840 _
            Or Me.A0_RightTextBox.Text > 840 _
            Or Me.A0_UpTextBox.Text > 840 _
            Or Me.A0_DownTextBox.Text > 840 Then
                MsgBox("A0 圖框圖紙" & vbCrLf &
                    "請輸入適當邊距大小：0 ~ 840", vbOKOnly + vbInformation, "draleLia室內設計師")
            Else

                If Me.A1_LeftTextBox.Text < 0 _
                    Or Me.A1_RightTextBox.Text < 0 _
                    Or Me.A1_UpTextBox.Text < 0 _
                    Or Me.A1_DownTextBox.Text < 0 Then
                    MsgBox("A1 圖框圖紙" & vbCrLf &
                           "請輸入適當邊距大小：0 ~ 594", vbOKOnly + vbInformation, "draleLia室內設計師")
                Else

                    ' A1's upper limit is 594; each group is tested only against its own four
                    ' boxes, so a value that is fine for A0 can still fail here.
                    If Me.A1_LeftTextBox.Text > 594 _
                Or Me.A1_RightTextBox.Text > 594 _
                Or Me.A1_UpTextBox.Text > 594 _
                Or Me.A1_DownTextBox.Text > 594 Then
                        MsgBox("A1 圖框圖紙" & vbCrLf &
                           "請輸入適當邊距大小：0 ~ 594", vbOKOnly + vbInformation, "draleLia室內設計師")
                    Else

                        If Me.A2_LeftTextBox.Text < 0 _
                Or Me.A2_RightTextBox.Text < 0 _
                Or Me.A2_UpTextBox.Text < 0 _
                Or Me.A2_DownTextBox.Text < 0 Then
                            MsgBox("A2 圖框圖紙" & vbCrLf &
                           "請輸入適當邊距大小：0 ~ 420", vbOKOnly + vbInformation, "draleLia室內設計師")
                        Else

                            ' A2 accepts 0 to 420 inclusive; reaching this check means both A0 and
                            ' A1 have already passed.
                            If Me.A2_LeftTextBox.Text > 420 _
                    Or Me.A2_RightTextBox.Text > 420 _
                    Or Me.A2_UpTextBox.Text > 420 _
                    Or Me.A2_DownTextBox.Text > 420 Then
                                MsgBox("A2 圖框圖紙" & vbCrLf &
                           "請輸入適當邊距大小：0 ~ 420", vbOKOnly + vbInformation, "draleLia室內設計師")
                            Else

                                If Me.A3_LeftTextBox.Text < 0 _
                    Or Me.A3_RightTextBox.Text < 0 _
                    Or Me.A3_UpTextBox.Text < 0 _
                    Or Me.A3_DownTextBox.Text < 0 Then
                                    MsgBox("A3 圖框圖紙" & vbCrLf &
                           "請輸入適當邊距大小：0 ~ 297", vbOKOnly + vbInformation, "draleLia室內設計師")
                                Else

                                    ' A3 accepts 0 to 297 inclusive; the nested If/Else keeps the
                                    ' message specific to the first group that fails.
                                    If Me.A3_LeftTextBox.Text > 297 _
                        Or Me.A3_RightTextBox.Text > 297 _
                        Or Me.A3_UpTextBox.Text > 297 _
                        Or Me.A3_DownTextBox.Text > 297 Then
                                        MsgBox("A3 圖框圖紙" & vbCrLf &
                           "請輸入適當邊距大小：0 ~ 297", vbOKOnly + vbInformation, "draleLia室內設計師")
                                    Else

                                        If Me.A4_LeftTextBox.Text < 0 _
                        Or Me.A4_RightTextBox.Text < 0 _
                        Or Me.A4_UpTextBox.Text < 0 _
                        Or Me.A4_DownTextBox.Text < 0 Then
                                            MsgBox("A4 圖框圖紙" & vbCrLf &
                           "請輸入適當邊距大小：0 ~ 210", vbOKOnly + vbInformation, "draleLia室內設計師")
                                        Else

                                            ' A4 and the portrait A4S group below share the same 0
                                            ' to 210 range but are validated and stored
                                            ' separately.
                                            If Me.A4_LeftTextBox.Text > 210 _
                        Or Me.A4_RightTextBox.Text > 210 _
                        Or Me.A4_UpTextBox.Text > 210 _
                        Or Me.A4_DownTextBox.Text > 210 Then
                                                MsgBox("A4 圖框圖紙" & vbCrLf &
                           "請輸入適當邊距大小：0 ~ 210", vbOKOnly + vbInformation, "draleLia室內設計師")
                                            Else

                                                ' A4S is the last group checked; only when it also
                                                ' passes does control reach the file write.
                                                If Me.A4S_LeftTextBox.Text < 0 _
                            Or Me.A4S_RightTextBox.Text < 0 _
                            Or Me.A4S_UpTextBox.Text < 0 _
                            Or Me.A4S_DownTextBox.Text < 0 Then
                                                    MsgBox("A4 圖框圖紙（直式）" & vbCrLf &
                           "請輸入適當邊距大小：0 ~ 210", vbOKOnly + vbInformation, "draleLia室內設計師")
                                                Else

                                                    If Me.A4S_LeftTextBox.Text > 210 _
                                Or Me.A4S_RightTextBox.Text > 210 _
                                Or Me.A4S_UpTextBox.Text > 210 _
                                Or Me.A4S_DownTextBox.Text > 210 Then
                                                        MsgBox("A4 圖框圖紙（直式）" & vbCrLf &
                           "請輸入適當邊距大小：0 ~ 210", vbOKOnly + vbInformation, "draleLia室內設計師")
                                                    Else
                                                        ' Err is cleared here so that the test after the
                                                        ' write reflects only errors raised while opening,
                                                        ' writing or closing the file, not earlier
                                                        ' conversions.
                                                        Err.Clear()
                                                        ' Output mode truncates or creates the file, so the
                                                        ' 24 values below fully replace its previous
                                                        ' contents; if the paper-set folder does not exist,
                                                        ' the open fails and Err.Number stays non-zero.
                                                        FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idHMview.txt", OpenMode.Output)
                                                        ' Write puts each text in quotes with comma
                                                        ' separators, which is the format Input in the Load
                                                        ' handler parses back into aa in the same order.
                                                        Write(1, Me.A0_LeftTextBox.Text)
                                                        Write(1, Me.A0_RightTextBox.Text)
                                                        Write(1, Me.A0_UpTextBox.Text)
                                                        Write(1, Me.A0_DownTextBox.Text)
                                                        Write(1, Me.A1_LeftTextBox.Text)
                                                        Write(1, Me.A1_RightTextBox.Text)
                                                        Write(1, Me.A1_UpTextBox.Text)
                                                        Write(1, Me.A1_DownTextBox.Text)
                                                        Write(1, Me.A2_LeftTextBox.Text)
                                                        Write(1, Me.A2_RightTextBox.Text)
                                                        Write(1, Me.A2_UpTextBox.Text)
                                                        Write(1, Me.A2_DownTextBox.Text)
                                                        Write(1, Me.A3_LeftTextBox.Text)
                                                        Write(1, Me.A3_RightTextBox.Text)
                                                        Write(1, Me.A3_UpTextBox.Text)
                                                        Write(1, Me.A3_DownTextBox.Text)
                                                        Write(1, Me.A4_LeftTextBox.Text)
                                                        Write(1, Me.A4_RightTextBox.Text)
                                                        Write(1, Me.A4_UpTextBox.Text)
                                                        Write(1, Me.A4_DownTextBox.Text)
                                                        Write(1, Me.A4S_LeftTextBox.Text)
                                                        Write(1, Me.A4S_RightTextBox.Text)
                                                        Write(1, Me.A4S_UpTextBox.Text)
                                                        Write(1, Me.A4S_DownTextBox.Text)
                                                        FileClose(1)
                                                        ' The success state is shown only after the whole
                                                        ' sequence ran without a recorded error; on failure,
                                                        ' OK stays enabled so the user can try again.
                                                        If Err.Number = 0 Then
                                                            Me.idMviewCompleteButton.Visible = True
                                                            Me.idMviewOK.Enabled = False
                                                        End If
                                                    End If

                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If

                    End If

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Closes without saving; edits not yet confirmed with OK are lost because only the OK handler
    ''' writes the file.
    ''' </summary>
    Private Sub idQuit_Click(sender As Object, e As EventArgs) Handles idQuit.Click

        On Error Resume Next

        Me.Close()

    End Sub

    ''' <summary>
    ''' Each of the 24 margin boxes has a handler like this one. Any edit hides the completion
    ''' button and re-enables OK, so a value changed after a save must be confirmed again before it
    ''' is stored.
    ''' </summary>
    Private Sub A0_RightTextBox_TextChanged(sender As Object, e As EventArgs) Handles A0_RightTextBox.TextChanged

        On Error Resume Next

        Me.idMviewCompleteButton.Visible = False
        Me.idMviewOK.Enabled = True

    End Sub

    Private Sub A0_DownTextBox_TextChanged(sender As Object, e As EventArgs) Handles A0_DownTextBox.TextChanged

        On Error Resume Next

        Me.idMviewCompleteButton.Visible = False
        Me.idMviewOK.Enabled = True

    End Sub

    Private Sub A0_LeftTextBox_TextChanged(sender As Object, e As EventArgs) Handles A0_LeftTextBox.TextChanged

        On Error Resume Next

        Me.idMviewCompleteButton.Visible = False
        Me.idMviewOK.Enabled = True

    End Sub

    Private Sub A0_UpTextBox_TextChanged(sender As Object, e As EventArgs) Handles A0_UpTextBox.TextChanged

        On Error Resume Next

        Me.idMviewCompleteButton.Visible = False
        Me.idMviewOK.Enabled = True

    End Sub

    ''' <summary>
    ''' Same reset as the A0 handlers, applied to the A1 boxes; typing even an invalid value enables
    ''' OK, and the range checks happen only on click.
    ''' </summary>
    Private Sub A1_RightTextBox_TextChanged(sender As Object, e As EventArgs) Handles A1_RightTextBox.TextChanged

        On Error Resume Next

        Me.idMviewCompleteButton.Visible = False
        Me.idMviewOK.Enabled = True

    End Sub

    Private Sub A1_DownTextBox_TextChanged(sender As Object, e As EventArgs) Handles A1_DownTextBox.TextChanged

        On Error Resume Next

        Me.idMviewCompleteButton.Visible = False
        Me.idMviewOK.Enabled = True

    End Sub

    Private Sub A1_LeftTextBox_TextChanged(sender As Object, e As EventArgs) Handles A1_LeftTextBox.TextChanged

        On Error Resume Next

        Me.idMviewCompleteButton.Visible = False
        Me.idMviewOK.Enabled = True

    End Sub

    Private Sub A1_UpTextBox_TextChanged(sender As Object, e As EventArgs) Handles A1_UpTextBox.TextChanged

        On Error Resume Next

        Me.idMviewCompleteButton.Visible = False
        Me.idMviewOK.Enabled = True

    End Sub

    ''' <summary>
    ''' A2 edits reset the save state in the same way, so the completion button only ever reflects
    ''' the text that was last written.
    ''' </summary>
    Private Sub A2_RightTextBox_TextChanged(sender As Object, e As EventArgs) Handles A2_RightTextBox.TextChanged

        On Error Resume Next

        Me.idMviewCompleteButton.Visible = False
        Me.idMviewOK.Enabled = True

    End Sub

    Private Sub A2_DownTextBox_TextChanged(sender As Object, e As EventArgs) Handles A2_DownTextBox.TextChanged

        On Error Resume Next

        Me.idMviewCompleteButton.Visible = False
        Me.idMviewOK.Enabled = True

    End Sub

    Private Sub A2_LeftTextBox_TextChanged(sender As Object, e As EventArgs) Handles A2_LeftTextBox.TextChanged

        On Error Resume Next

        Me.idMviewCompleteButton.Visible = False
        Me.idMviewOK.Enabled = True

    End Sub

    Private Sub A2_UpTextBox_TextChanged(sender As Object, e As EventArgs) Handles A2_UpTextBox.TextChanged

        On Error Resume Next

        Me.idMviewCompleteButton.Visible = False
        Me.idMviewOK.Enabled = True

    End Sub

    ''' <summary>
    ''' The A3 boxes follow the same rule; the handlers change no margin values, only the two
    ''' buttons.
    ''' </summary>
    Private Sub A3_RightTextBox_TextChanged(sender As Object, e As EventArgs) Handles A3_RightTextBox.TextChanged

        On Error Resume Next

        Me.idMviewCompleteButton.Visible = False
        Me.idMviewOK.Enabled = True

    End Sub

    Private Sub A3_DownTextBox_TextChanged(sender As Object, e As EventArgs) Handles A3_DownTextBox.TextChanged

        On Error Resume Next

        Me.idMviewCompleteButton.Visible = False
        Me.idMviewOK.Enabled = True

    End Sub

    Private Sub A3_LeftTextBox_TextChanged(sender As Object, e As EventArgs) Handles A3_LeftTextBox.TextChanged

        On Error Resume Next

        Me.idMviewCompleteButton.Visible = False
        Me.idMviewOK.Enabled = True

    End Sub

    Private Sub A3_UpTextBox_TextChanged(sender As Object, e As EventArgs) Handles A3_UpTextBox.TextChanged

        On Error Resume Next

        Me.idMviewCompleteButton.Visible = False
        Me.idMviewOK.Enabled = True

    End Sub

    ''' <summary>
    ''' A4 edits likewise mark the dialog as changed since the last successful save.
    ''' </summary>
    Private Sub A4_RightTextBox_TextChanged(sender As Object, e As EventArgs) Handles A4_RightTextBox.TextChanged

        On Error Resume Next

        Me.idMviewCompleteButton.Visible = False
        Me.idMviewOK.Enabled = True

    End Sub

    Private Sub A4_DownTextBox_TextChanged(sender As Object, e As EventArgs) Handles A4_DownTextBox.TextChanged

        On Error Resume Next

        Me.idMviewCompleteButton.Visible = False
        Me.idMviewOK.Enabled = True

    End Sub

    Private Sub A4_LeftTextBox_TextChanged(sender As Object, e As EventArgs) Handles A4_LeftTextBox.TextChanged

        On Error Resume Next

        Me.idMviewCompleteButton.Visible = False
        Me.idMviewOK.Enabled = True

    End Sub

    Private Sub A4_UpTextBox_TextChanged(sender As Object, e As EventArgs) Handles A4_UpTextBox.TextChanged

        On Error Resume Next

        Me.idMviewCompleteButton.Visible = False
        Me.idMviewOK.Enabled = True

    End Sub

    ''' <summary>
    ''' The A4S boxes also invalidate a completed save; adding a new margin box needs its own
    ''' handler of this form, as well as matching Input and Write positions in the file.
    ''' </summary>
    Private Sub A4S_RightTextBox_TextChanged(sender As Object, e As EventArgs) Handles A4S_RightTextBox.TextChanged

        On Error Resume Next

        Me.idMviewCompleteButton.Visible = False
        Me.idMviewOK.Enabled = True

    End Sub

    Private Sub A4S_DownTextBox_TextChanged(sender As Object, e As EventArgs) Handles A4S_DownTextBox.TextChanged

        On Error Resume Next

        Me.idMviewCompleteButton.Visible = False
        Me.idMviewOK.Enabled = True

    End Sub

    Private Sub A4S_LeftTextBox_TextChanged(sender As Object, e As EventArgs) Handles A4S_LeftTextBox.TextChanged

        On Error Resume Next

        Me.idMviewCompleteButton.Visible = False
        Me.idMviewOK.Enabled = True

    End Sub

    ''' <summary>
    ''' This is the last of the 24 handlers; together they keep OK disabled only from a successful
    ''' save, or from Load when no box's text changes, until the next edit.
    ''' </summary>
    Private Sub A4S_UpTextBox_TextChanged(sender As Object, e As EventArgs) Handles A4S_UpTextBox.TextChanged

        On Error Resume Next

        Me.idMviewCompleteButton.Visible = False
        Me.idMviewOK.Enabled = True

    End Sub

End Class
