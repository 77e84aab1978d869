' Dialog with two handlers: the link label opens a fixed web page in the default browser, and the
' quit button closes the form.
Imports System.Windows.Forms

Public Class draleLiaNetworkErrARForm

    '轉移
    Private Sub idLinkLabel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles idLinkLabel.LinkClicked
        On Error Resume Next

        System.Diagnostics.Process.Start("https://www.vendor.example")

    End Sub

    Private Sub idQuit_Click(sender As Object, e As EventArgs) Handles idQuit.Click

        On Error Resume Next

        ' Any error raised while closing is skipped by On Error Resume Next, so the handler never
        ' throws.
        Me.Close()

    End Sub

End Class
