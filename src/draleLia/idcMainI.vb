Imports Autodesk.AutoCAD.Runtime

Namespace draleLia
''' <summary>
''' Exposes nineteen AutoCAD commands, idDrawI1 through idDrawI18 plus idDrawIDCoff, each as a
''' one-line wrapper that passes control straight to the routine of the same name on idMainI. The
''' class holds no fields, so the per-document instances AutoCAD creates for non-Shared command
''' methods carry no state, and the commands can run in any order.
''' </summary>
Public Class idcMainI

#Region " Draw Ribbon Panel I "

    ''' <summary>
    ''' The command string is what AutoCAD registers, and its number must match the called routine.
    ''' The Session flag means that routine must lock the document before writing.
    ''' </summary>
    <CommandMethod("idDrawI1", CommandFlags.Session)> Public Sub idDrawI1()
        ' idMainI is named through its type rather than an instance, so each target routine must
        ' be Shared or live in a Module; making it an instance member would stop this line from
        ' compiling.
        idMainI.idDrawI1()
    End Sub

    <CommandMethod("idDrawI2", CommandFlags.Session)> Public Sub idDrawI2()
        idMainI.idDrawI2()
    End Sub

    <CommandMethod("idDrawI3", CommandFlags.Session)> Public Sub idDrawI3()
        idMainI.idDrawI3()
    End Sub

    <CommandMethod("idDrawI4", CommandFlags.Session)> Public Sub idDrawI4()
        idMainI.idDrawI4()
    End Sub

    <CommandMethod("idDrawI5", CommandFlags.Session)> Public Sub idDrawI5()
        idMainI.idDrawI5()
    End Sub

    <CommandMethod("idDrawI6", CommandFlags.Session)> Public Sub idDrawI6()
        idMainI.idDrawI6()
    End Sub

    <CommandMethod("idDrawI7", CommandFlags.Session)> Public Sub idDrawI7()
        idMainI.idDrawI7()
    End Sub

    <CommandMethod("idDrawI8", CommandFlags.Session)> Public Sub idDrawI8()
        idMainI.idDrawI8()
    End Sub

    <CommandMethod("idDrawI9", CommandFlags.Session)> Public Sub idDrawI9()
        idMainI.idDrawI9()
    End Sub

    ''' <summary>
    ''' From 10 onward the command strings have two digits, but each still matches its wrapper name
    ''' and routine name exactly.
    ''' </summary>
    <CommandMethod("idDrawI10", CommandFlags.Session)> Public Sub idDrawI10()
        idMainI.idDrawI10()
    End Sub

    <CommandMethod("idDrawI11", CommandFlags.Session)> Public Sub idDrawI11()
        idMainI.idDrawI11()
    End Sub

    <CommandMethod("idDrawI12", CommandFlags.Session)> Public Sub idDrawI12()
        idMainI.idDrawI12()
    End Sub

    <CommandMethod("idDrawI13", CommandFlags.Session)> Public Sub idDrawI13()
        idMainI.idDrawI13()
    End Sub

    <CommandMethod("idDrawI14", CommandFlags.Session)> Public Sub idDrawI14()
        idMainI.idDrawI14()
    End Sub

    <CommandMethod("idDrawI15", CommandFlags.Session)> Public Sub idDrawI15()
        idMainI.idDrawI15()
    End Sub

    <CommandMethod("idDrawI16", CommandFlags.Session)> Public Sub idDrawI16()
        idMainI.idDrawI16()
    End Sub

    <CommandMethod("idDrawI17", CommandFlags.Session)> Public Sub idDrawI17()
        idMainI.idDrawI17()
    End Sub

    <CommandMethod("idDrawI18", CommandFlags.Session)> Public Sub idDrawI18()
        idMainI.idDrawI18()
    End Sub

    ''' <summary>
    ''' The one command outside the numbered series follows the same pattern: its command string,
    ''' wrapper name and routine name are identical.
    ''' </summary>
    <CommandMethod("idDrawIDCoff", CommandFlags.Session)> Public Sub idDrawIDCoff()
        idMainI.idDrawIDCoff()
    End Sub

#End Region

End Class
End Namespace
