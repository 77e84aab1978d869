''' <summary>
''' Error dialog with two actions: the link label opens the web page in the default handler and the
''' quit button closes the form. Each handler uses On Error Resume Next, so any failure is silently
''' ignored.
''' </summary>
Public Class draleLiaAResetErrForm

    Private Sub idLinkLabel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles idLinkLabel.LinkClicked

        '**************************************************************
        On Error Resume Next
        '**************************************************************
        Process.Start("https://www.vendor.example")

    End Sub

    Private Sub idQuit_Click(sender As Object, e As EventArgs) Handles idQuit.Click

        '**************************************************************
        On Error Resume Next
        '**************************************************************
        Me.Close()

    End Sub

End Class
