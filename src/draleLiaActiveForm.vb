''' <summary>
''' Window with a link label that launches a fixed web page and a quit button that closes it, with
''' errors suppressed in both.
''' </summary>
Public Class draleLiaActiveForm

    Private Sub idLinkLabel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles idLinkLabel.LinkClicked
        On Error Resume Next

        System.Diagnostics.Process.Start("https://www.fennobex.com.tw")
    End Sub

    Private Sub idQuit_Click(sender As Object, e As EventArgs) Handles idQuit.Click
        On Error Resume Next
        Me.Close()
    End Sub
End Class
