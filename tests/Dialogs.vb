Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>Helpers that type commands and drive the plug-in's dialogs as a user would.</summary>
Public Module Dialogs

    ''' <summary>Types the lines; a modal window that opens is closed and fails the test.</summary>
    <Runtime.CompilerServices.Extension>
    Public Sub TypeQuietly(host As HostFixture, ParamArray lines As String())
        Dim shown = host.TypeAnswering(AddressOf HostFixture.CloseIt, lines)
        Assert.True(shown.Count = 0, String.Join(" / ", lines) & ": " & String.Join(" / ", shown))
    End Sub

    ''' <summary>A drawing type's settings file under 我的圖面\繪圖圖面.</summary>
    <Runtime.CompilerServices.Extension>
    Public Function SettingsPath(host As HostFixture, file As String) As String
        Return host.DataPath("我的圖面\繪圖圖面\" & file & ".txt")
    End Function

    ''' <summary>The last library navigation sent to the host since that point of its log.</summary>
    Public Function LastNavigation(since As Integer) As String
        Return Autodesk.AutoCAD.Host.CommandLine.HostLog.Skip(since).LastOrDefault(Function(l) l.Contains("_adcnavigate"))
    End Function

    ''' <summary>Runs the action with a text editor on the PATH that writes down each file it is
    ''' given (without separators, as the process receives the path); gives those files.</summary>
    Public Function EditorOpens(action As Action) As List(Of String)
        Dim folder = Path.Combine(Path.GetTempPath(), "notepad-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim log = Path.Combine(folder, "log")
        Dim editor = Path.Combine(folder, "notepad.exe")
        File.WriteAllText(editor, "#!/bin/sh" & vbLf & "printf '%s\n' ""$1"" | tr -d '\\/' >> '" & log & "'" & vbLf)
        Process.Start("chmod", "+x " & editor).WaitForExit()
        Dim oldPath = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", folder & ":" & oldPath)
        Try
            action()
        Finally
            Environment.SetEnvironmentVariable("PATH", oldPath)
        End Try
        Dim waited = 0
        Do Until File.Exists(log) OrElse waited > 5000
            Threading.Thread.Sleep(50) : waited += 50
        Loop
        Threading.Thread.Sleep(200)
        Return If(File.Exists(log), File.ReadAllLines(log).ToList(), New List(Of String))
    End Function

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
