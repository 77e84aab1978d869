' Registers the commands idDrawG1 to idDrawG31 plus idDrawGDCoff, and each one forwards unchanged
' to the idMainG method of the same name. These wrappers take no input and keep no state, so each
' command is independent of the others. The CommandMethod string is what AutoCAD matches when the
' user types or a menu macro issues the command, and it is separate from the Sub name.
' CommandFlags.Session makes every command run in the application context, so any drawing changes
' made by the target methods need an explicit document lock.
Imports Autodesk.AutoCAD.Runtime

Namespace draleLia
Public Class idcMainG

#Region " Draw Ribbon Panel G "

    ''' <summary>
    ''' Like the other panel classes, these are instance methods, so AutoCAD creates one idcMainG
    ''' per document on first use. The class has no fields, so nothing is shared between those
    ''' instances.
    ''' </summary>
    <CommandMethod("idDrawG1", CommandFlags.Session)> Public Sub idDrawG1()
        idMainG.idDrawG1()
    End Sub

    <CommandMethod("idDrawG2", CommandFlags.Session)> Public Sub idDrawG2()
        idMainG.idDrawG2()
    End Sub

    <CommandMethod("idDrawG3", CommandFlags.Session)> Public Sub idDrawG3()
        idMainG.idDrawG3()
    End Sub

    <CommandMethod("idDrawG4", CommandFlags.Session)> Public Sub idDrawG4()
        idMainG.idDrawG4()
    End Sub

    <CommandMethod("idDrawG5", CommandFlags.Session)> Public Sub idDrawG5()
        idMainG.idDrawG5()
    End Sub

    <CommandMethod("idDrawG6", CommandFlags.Session)> Public Sub idDrawG6()
        idMainG.idDrawG6()
    End Sub

    <CommandMethod("idDrawG7", CommandFlags.Session)> Public Sub idDrawG7()
        idMainG.idDrawG7()
    End Sub

    <CommandMethod("idDrawG8", CommandFlags.Session)> Public Sub idDrawG8()
        idMainG.idDrawG8()
    End Sub

    <CommandMethod("idDrawG9", CommandFlags.Session)> Public Sub idDrawG9()
        idMainG.idDrawG9()
    End Sub

    <CommandMethod("idDrawG10", CommandFlags.Session)> Public Sub idDrawG10()
        idMainG.idDrawG10()
    End Sub

    <CommandMethod("idDrawG11", CommandFlags.Session)> Public Sub idDrawG11()
        idMainG.idDrawG11()
    End Sub

    <CommandMethod("idDrawG12", CommandFlags.Session)> Public Sub idDrawG12()
        idMainG.idDrawG12()
    End Sub

    <CommandMethod("idDrawG13", CommandFlags.Session)> Public Sub idDrawG13()
        idMainG.idDrawG13()
    End Sub

    <CommandMethod("idDrawG14", CommandFlags.Session)> Public Sub idDrawG14()
        idMainG.idDrawG14()
    End Sub

    ''' <summary>
    ''' The middle of the run follows the same one line pattern, so a new number only needs another
    ''' attribute and Sub pair with a matching idMainG method.
    ''' </summary>
    <CommandMethod("idDrawG15", CommandFlags.Session)> Public Sub idDrawG15()
        idMainG.idDrawG15()
    End Sub

    <CommandMethod("idDrawG16", CommandFlags.Session)> Public Sub idDrawG16()
        idMainG.idDrawG16()
    End Sub

    <CommandMethod("idDrawG17", CommandFlags.Session)> Public Sub idDrawG17()
        idMainG.idDrawG17()
    End Sub

    <CommandMethod("idDrawG18", CommandFlags.Session)> Public Sub idDrawG18()
        idMainG.idDrawG18()
    End Sub

    <CommandMethod("idDrawG19", CommandFlags.Session)> Public Sub idDrawG19()
        idMainG.idDrawG19()
    End Sub

    <CommandMethod("idDrawG20", CommandFlags.Session)> Public Sub idDrawG20()
        idMainG.idDrawG20()
    End Sub

    <CommandMethod("idDrawG21", CommandFlags.Session)> Public Sub idDrawG21()
        idMainG.idDrawG21()
    End Sub

    <CommandMethod("idDrawG22", CommandFlags.Session)> Public Sub idDrawG22()
        idMainG.idDrawG22()
    End Sub

    <CommandMethod("idDrawG23", CommandFlags.Session)> Public Sub idDrawG23()
        idMainG.idDrawG23()
    End Sub

    <CommandMethod("idDrawG24", CommandFlags.Session)> Public Sub idDrawG24()
        idMainG.idDrawG24()
    End Sub

    <CommandMethod("idDrawG25", CommandFlags.Session)> Public Sub idDrawG25()
        idMainG.idDrawG25()
    End Sub

    <CommandMethod("idDrawG26", CommandFlags.Session)> Public Sub idDrawG26()
        idMainG.idDrawG26()
    End Sub

    <CommandMethod("idDrawG27", CommandFlags.Session)> Public Sub idDrawG27()
        idMainG.idDrawG27()
    End Sub

    <CommandMethod("idDrawG28", CommandFlags.Session)> Public Sub idDrawG28()
        idMainG.idDrawG28()
    End Sub

    <CommandMethod("idDrawG29", CommandFlags.Session)> Public Sub idDrawG29()
        idMainG.idDrawG29()
    End Sub

    <CommandMethod("idDrawG30", CommandFlags.Session)> Public Sub idDrawG30()
        idMainG.idDrawG30()
    End Sub

    ''' <summary>
    ''' The highest number in this group is 31, against 20 for F and 18 for H, so the panels are not
    ''' the same size.
    ''' </summary>
    <CommandMethod("idDrawG31", CommandFlags.Session)> Public Sub idDrawG31()
        idMainG.idDrawG31()
    End Sub

    ''' <summary>
    ''' This entry closes the G group and follows the same naming pattern as idDrawFDCoff and
    ''' idDrawHDCoff, with only the panel letter changed.
    ''' </summary>
    <CommandMethod("idDrawGDCoff", CommandFlags.Session)> Public Sub idDrawGDCoff()
        idMainG.idDrawGDCoff()
    End Sub

#End Region

End Class
End Namespace
