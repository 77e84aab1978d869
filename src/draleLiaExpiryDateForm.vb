''' <summary>
''' Shows the license expiry date on load, read from one of two registry values depending on network
''' availability.
''' </summary>
Public Class draleLiaExpiryDateForm
    Private Sub draleLiaExpiryDateForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next

        ' Read once so exactly one of the two branches below runs.
        Dim NetworkAvailable As Boolean = My.Computer.Network.IsAvailable

        If NetworkAvailable = True Then
            Dim draleLia As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\fennoBex\draleLia", "ExpiryDate", Nothing)
            ' A missing or unparsable value raises an error that On Error Resume Next skips,
            ' leaving the label unchanged.
            idExpiryDateLabel.Text = "使用授權到期日：" & FormatDateTime(draleLia, vbLongDate)
        End If

        If NetworkAvailable = False Then
            Dim RegKeyValue As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\JALLEREL\Host", "shell", Nothing)
            ' This value is stored as Base64 of UTF-16 text, so it is decoded before formatting;
            ' bad Base64 likewise skips the label update.
            Dim RegKeyNew As String = System.Text.Encoding.Unicode.GetString(Convert.FromBase64String(RegKeyValue))
            idExpiryDateLabel.Text = "使用授權到期日：" & FormatDateTime(RegKeyNew, vbLongDate)
        End If
    End Sub


    Private Sub idLinkLabel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles idLinkLabel.LinkClicked
        On Error Resume Next

        System.Diagnostics.Process.Start("https://www.fennobex.com.tw")
    End Sub

    Private Sub idQuit_Click(sender As Object, e As EventArgs) Handles idQuit.Click
        On Error Resume Next

        Me.Close()
    End Sub
End Class
