' Dialog with two handlers: the link label opens a fixed web page in the default browser, and the
' quit button closes the form.
Imports System.Windows.Forms

Public Class draleLiaFalseDateForm

    Private Sub idLinkLabel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles idLinkLabel.LinkClicked
        On Error Resume Next

        ' On Error Resume Next ignores any failure to start the browser, so the user gets no
        ' message.
        System.Diagnostics.Process.Start("https://www.vendor.example")

    End Sub

    Private Sub idQuit_Click(sender As Object, e As EventArgs) Handles idQuit.Click

        On Error Resume Next

        Me.Close()

    End Sub

End Class
