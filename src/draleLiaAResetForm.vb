''' <summary>
''' Small window whose link label opens a fixed web page in the default browser and whose quit
''' button closes it, ignoring any errors.
''' </summary>
Public Class draleLiaAResetForm
    Private Sub idLinkLabel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles idLinkLabel.LinkClicked
        On Error Resume Next

        System.Diagnostics.Process.Start("https://www.fennobex.com.tw")
    End Sub

    Private Sub idQuit_Click(sender As Object, e As EventArgs) Handles idQuit.Click
        On Error Resume Next
        Me.Close()
    End Sub
End Class
