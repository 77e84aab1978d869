Imports System.Windows.Forms

''' <summary>Helpers that drive the plug-in's dialogs as a user would.</summary>
Public Module Dialogs
    ''' <summary>The newest open form of that kind (the modeless dialog a command opened).</summary>
    Public Function Opened(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    ''' <summary>Runs the action while each modal window is answered with the given result (OK
    ''' answers a question with yes); gives the texts of the message boxes shown.</summary>
    Public Function Answering(answer As DialogResult, action As Action) As List(Of String)
        Dim seen As New HashSet(Of Form)
        Dim messages As New List(Of String)
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                        If f.Visible AndAlso f.Modal AndAlso seen.Add(f) Then
                            Dim text = HostFixture.MessageText(f)
                            If text IsNot Nothing Then messages.Add(text)
                            f.DialogResult = answer
                        End If
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Return messages
    End Function

    Public Sub Click(form As Form, button As String)
        CType(form.Controls.Find(button, True)(0), Button).PerformClick()
    End Sub

    Public Sub SetText(form As Form, box As String, text As String)
        form.Controls.Find(box, True)(0).Text = text
    End Sub
End Module
