' Registers a set of AutoCAD commands and forwards each one, unchanged, to the shared method of
' the same name on idMain0B. There are forty-seven commands: forty-six numbered idDraw0B1 to
' idDraw0B46 with no gaps, plus idDraw0BDCoff. Each wrapper passes no arguments and takes no
' result, so all prompting, drawing and error handling happen in idMain0B. All of them use
' CommandFlags.Session, so they run in the application context rather than inside one document's
' command context.
Imports Autodesk.AutoCAD.Runtime
Namespace draleLia
''' <summary>
''' The command methods are instance methods, so AutoCAD creates this class itself when a command is
''' first run. It therefore needs the implicit public parameterless constructor, and it should hold
''' no state that a caller expects to share across instances.
''' </summary>
Public Class idcMain0B
    ''' <summary>
    ''' The attribute string is the name users type at the command line, not the method name.
    ''' Renaming the string changes the command, and a name that clashes with another loaded command
    ''' will conflict. The Session flag applies to every command here, so any drawing changes made
    ''' by the callee need their own document lock.
    ''' </summary>
    <CommandMethod("idDraw0B1", CommandFlags.Session)>
    Public Sub idDraw0B1()
        ' This is a pure pass-through. An exception thrown in idMain0B is not caught here and
        ' reaches AutoCAD's command dispatcher directly.
        idMain0B.idDraw0B1()
    End Sub

    <CommandMethod("idDraw0B2", CommandFlags.Session)>
    Public Sub idDraw0B2()
        idMain0B.idDraw0B2()
    End Sub

    <CommandMethod("idDraw0B3", CommandFlags.Session)>
    Public Sub idDraw0B3()
        idMain0B.idDraw0B3()
    End Sub

    <CommandMethod("idDraw0B4", CommandFlags.Session)>
    Public Sub idDraw0B4()
        idMain0B.idDraw0B4()
    End Sub

    <CommandMethod("idDraw0B5", CommandFlags.Session)>
    Public Sub idDraw0B5()
        idMain0B.idDraw0B5()
    End Sub

    <CommandMethod("idDraw0B6", CommandFlags.Session)>
    Public Sub idDraw0B6()
        idMain0B.idDraw0B6()
    End Sub

    <CommandMethod("idDraw0B7", CommandFlags.Session)>
    Public Sub idDraw0B7()
        idMain0B.idDraw0B7()
    End Sub

    <CommandMethod("idDraw0B8", CommandFlags.Session)>
    Public Sub idDraw0B8()
        idMain0B.idDraw0B8()
    End Sub

    <CommandMethod("idDraw0B9", CommandFlags.Session)>
    Public Sub idDraw0B9()
        idMain0B.idDraw0B9()
    End Sub

    <CommandMethod("idDraw0B10", CommandFlags.Session)>
    Public Sub idDraw0B10()
        idMain0B.idDraw0B10()
    End Sub

    <CommandMethod("idDraw0B11", CommandFlags.Session)>
    Public Sub idDraw0B11()
        idMain0B.idDraw0B11()
    End Sub

    <CommandMethod("idDraw0B12", CommandFlags.Session)>
    Public Sub idDraw0B12()
        idMain0B.idDraw0B12()
    End Sub

    <CommandMethod("idDraw0B13", CommandFlags.Session)>
    Public Sub idDraw0B13()
        idMain0B.idDraw0B13()
    End Sub

    <CommandMethod("idDraw0B14", CommandFlags.Session)>
    Public Sub idDraw0B14()
        idMain0B.idDraw0B14()
    End Sub

    <CommandMethod("idDraw0B15", CommandFlags.Session)>
    Public Sub idDraw0B15()
        idMain0B.idDraw0B15()
    End Sub

    <CommandMethod("idDraw0B16", CommandFlags.Session)>
    Public Sub idDraw0B16()
        idMain0B.idDraw0B16()
    End Sub

    <CommandMethod("idDraw0B17", CommandFlags.Session)>
    Public Sub idDraw0B17()
        idMain0B.idDraw0B17()
    End Sub

    <CommandMethod("idDraw0B18", CommandFlags.Session)>
    Public Sub idDraw0B18()
        idMain0B.idDraw0B18()
    End Sub

    <CommandMethod("idDraw0B19", CommandFlags.Session)>
    Public Sub idDraw0B19()
        idMain0B.idDraw0B19()
    End Sub

    <CommandMethod("idDraw0B20", CommandFlags.Session)>
    Public Sub idDraw0B20()
        idMain0B.idDraw0B20()
    End Sub

    <CommandMethod("idDraw0B21", CommandFlags.Session)>
    Public Sub idDraw0B21()
        idMain0B.idDraw0B21()
    End Sub

    <CommandMethod("idDraw0B22", CommandFlags.Session)>
    Public Sub idDraw0B22()
        idMain0B.idDraw0B22()
    End Sub

    <CommandMethod("idDraw0B23", CommandFlags.Session)>
    Public Sub idDraw0B23()
        idMain0B.idDraw0B23()
    End Sub

    <CommandMethod("idDraw0B24", CommandFlags.Session)>
    Public Sub idDraw0B24()
        idMain0B.idDraw0B24()
    End Sub
    ''' <summary>
    ''' The pattern continues through 46: each attribute name, wrapper name and target name are
    ''' identical. A new command should copy all three together so the command, the wrapper and the
    ''' target stay aligned.
    ''' </summary>
    <CommandMethod("idDraw0B25", CommandFlags.Session)>
    Public Sub idDraw0B25()
        idMain0B.idDraw0B25()
    End Sub

    <CommandMethod("idDraw0B26", CommandFlags.Session)>
    Public Sub idDraw0B26()
        idMain0B.idDraw0B26()
    End Sub

    <CommandMethod("idDraw0B27", CommandFlags.Session)>
    Public Sub idDraw0B27()
        idMain0B.idDraw0B27()
    End Sub

    <CommandMethod("idDraw0B28", CommandFlags.Session)>
    Public Sub idDraw0B28()
        idMain0B.idDraw0B28()
    End Sub

    <CommandMethod("idDraw0B29", CommandFlags.Session)>
    Public Sub idDraw0B29()
        idMain0B.idDraw0B29()
    End Sub

    <CommandMethod("idDraw0B30", CommandFlags.Session)>
    Public Sub idDraw0B30()
        idMain0B.idDraw0B30()
    End Sub

    <CommandMethod("idDraw0B31", CommandFlags.Session)>
    Public Sub idDraw0B31()
        idMain0B.idDraw0B31()
    End Sub

    <CommandMethod("idDraw0B32", CommandFlags.Session)>
    Public Sub idDraw0B32()
        idMain0B.idDraw0B32()
    End Sub

    <CommandMethod("idDraw0B33", CommandFlags.Session)>
    Public Sub idDraw0B33()
        idMain0B.idDraw0B33()
    End Sub

    <CommandMethod("idDraw0B34", CommandFlags.Session)>
    Public Sub idDraw0B34()
        idMain0B.idDraw0B34()
    End Sub

    <CommandMethod("idDraw0B35", CommandFlags.Session)>
    Public Sub idDraw0B35()
        idMain0B.idDraw0B35()
    End Sub

    <CommandMethod("idDraw0B36", CommandFlags.Session)>
    Public Sub idDraw0B36()
        idMain0B.idDraw0B36()
    End Sub

    <CommandMethod("idDraw0B37", CommandFlags.Session)>
    Public Sub idDraw0B37()
        idMain0B.idDraw0B37()
    End Sub

    <CommandMethod("idDraw0B38", CommandFlags.Session)>
    Public Sub idDraw0B38()
        idMain0B.idDraw0B38()
    End Sub

    <CommandMethod("idDraw0B39", CommandFlags.Session)>
    Public Sub idDraw0B39()
        idMain0B.idDraw0B39()
    End Sub

    <CommandMethod("idDraw0B40", CommandFlags.Session)>
    Public Sub idDraw0B40()
        idMain0B.idDraw0B40()
    End Sub

    <CommandMethod("idDraw0B41", CommandFlags.Session)>
    Public Sub idDraw0B41()
        idMain0B.idDraw0B41()
    End Sub

    <CommandMethod("idDraw0B42", CommandFlags.Session)>
    Public Sub idDraw0B42()
        idMain0B.idDraw0B42()
    End Sub

    <CommandMethod("idDraw0B43", CommandFlags.Session)>
    Public Sub idDraw0B43()
        idMain0B.idDraw0B43()
    End Sub

    <CommandMethod("idDraw0B44", CommandFlags.Session)>
    Public Sub idDraw0B44()
        idMain0B.idDraw0B44()
    End Sub

    <CommandMethod("idDraw0B45", CommandFlags.Session)>
    Public Sub idDraw0B45()
        idMain0B.idDraw0B45()
    End Sub

    <CommandMethod("idDraw0B46", CommandFlags.Session)>
    Public Sub idDraw0B46()
        idMain0B.idDraw0B46()
    End Sub

    ''' <summary>
    ''' This is the only command that breaks the numeric sequence, but it keeps the same session
    ''' flag and the same one-line delegation to an equally named method.
    ''' </summary>
    <CommandMethod("idDraw0BDCoff", CommandFlags.Session)>
    Public Sub idDraw0BDCoff()
        ' As with the numbered commands, nothing runs before or after this call, so any setup or
        ' cleanup the command needs must live in idMain0B.
        idMain0B.idDraw0BDCoff()
    End Sub

End Class
End Namespace
