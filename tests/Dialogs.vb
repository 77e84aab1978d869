Imports System.Windows.Forms

''' <summary>Helpers that drive the plug-in's dialogs as a user would.</summary>
Public Module Dialogs
    ''' <summary>The newest open form of that kind (the modeless dialog a command opened).</summary>
    Public Function Opened(Of T As Form)() As T
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    ''' <summary>The control of that name in a dialog.</summary>
    Public Function Find(Of T As Control)(f As Control, name As String) As T
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>Runs the action while each modal window is answered with the given result (OK
    ''' answers a question with yes); gives the texts of the message boxes shown.</summary>
    Public Function Answering(answer As DialogResult, action As Action) As List(Of String)
        Return HostFixture.Answering(Sub(f) f.DialogResult = answer, action)
    End Function

    ''' <summary>Runs the action while the handler answers each modal window.</summary>
    Public Function Answering(handler As Action(Of Form), action As Action) As List(Of String)
        Return HostFixture.Answering(handler, action)
    End Function

    Public Sub Click(form As Form, button As String)
        CType(form.Controls.Find(button, True)(0), Button).PerformClick()
    End Sub

    Public Sub SetText(form As Form, box As String, text As String)
        form.Controls.Find(box, True)(0).Text = text
    End Sub
End Module
