' Registers the commands idDrawF1 to idDrawF20 plus idDrawFDCoff, and each one forwards straight
' to the idMainF method of the same name. No state is kept here, and no order of calls is
' required. All of them run in session context, so the active document is not locked for them
' automatically.
Imports Autodesk.AutoCAD.Runtime

Namespace draleLia
Public Class idcMainF

#Region " Draw Ribbon Panel F "

    ''' <summary>
    ''' Numbering runs without gaps from 1 to 20. A new number needs both a new CommandMethod string
    ''' here and a matching public method on idMainF, or the build fails at this call.
    ''' </summary>
    <CommandMethod("idDrawF1", CommandFlags.Session)> Public Sub idDrawF1()
        idMainF.idDrawF1()
    End Sub

    <CommandMethod("idDrawF2", CommandFlags.Session)> Public Sub idDrawF2()
        idMainF.idDrawF2()
    End Sub

    <CommandMethod("idDrawF3", CommandFlags.Session)> Public Sub idDrawF3()
        idMainF.idDrawF3()
    End Sub

    <CommandMethod("idDrawF4", CommandFlags.Session)> Public Sub idDrawF4()
        idMainF.idDrawF4()
    End Sub

    <CommandMethod("idDrawF5", CommandFlags.Session)> Public Sub idDrawF5()
        idMainF.idDrawF5()
    End Sub

    <CommandMethod("idDrawF6", CommandFlags.Session)> Public Sub idDrawF6()
        idMainF.idDrawF6()
    End Sub

    <CommandMethod("idDrawF7", CommandFlags.Session)> Public Sub idDrawF7()
        idMainF.idDrawF7()
    End Sub

    <CommandMethod("idDrawF8", CommandFlags.Session)> Public Sub idDrawF8()
        idMainF.idDrawF8()
    End Sub

    <CommandMethod("idDrawF9", CommandFlags.Session)> Public Sub idDrawF9()
        idMainF.idDrawF9()
    End Sub

    <CommandMethod("idDrawF10", CommandFlags.Session)> Public Sub idDrawF10()
        idMainF.idDrawF10()
    End Sub

    <CommandMethod("idDrawF11", CommandFlags.Session)> Public Sub idDrawF11()
        idMainF.idDrawF11()
    End Sub

    <CommandMethod("idDrawF12", CommandFlags.Session)> Public Sub idDrawF12()
        idMainF.idDrawF12()
    End Sub

    <CommandMethod("idDrawF13", CommandFlags.Session)> Public Sub idDrawF13()
        idMainF.idDrawF13()
    End Sub

    <CommandMethod("idDrawF14", CommandFlags.Session)> Public Sub idDrawF14()
        idMainF.idDrawF14()
    End Sub

    <CommandMethod("idDrawF15", CommandFlags.Session)> Public Sub idDrawF15()
        idMainF.idDrawF15()
    End Sub

    <CommandMethod("idDrawF16", CommandFlags.Session)> Public Sub idDrawF16()
        idMainF.idDrawF16()
    End Sub

    <CommandMethod("idDrawF17", CommandFlags.Session)> Public Sub idDrawF17()
        idMainF.idDrawF17()
    End Sub

    <CommandMethod("idDrawF18", CommandFlags.Session)> Public Sub idDrawF18()
        idMainF.idDrawF18()
    End Sub

    <CommandMethod("idDrawF19", CommandFlags.Session)> Public Sub idDrawF19()
        idMainF.idDrawF19()
    End Sub

    <CommandMethod("idDrawF20", CommandFlags.Session)> Public Sub idDrawF20()
        idMainF.idDrawF20()
    End Sub

    ''' <summary>
    ''' This is the only entry in the F group that breaks the numeric pattern. It is registered and
    ''' dispatched the same way as the numbered ones.
    ''' </summary>
    <CommandMethod("idDrawFDCoff", CommandFlags.Session)> Public Sub idDrawFDCoff()
        idMainF.idDrawFDCoff()
    End Sub

#End Region

End Class
End Namespace
