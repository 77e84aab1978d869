' Registers 15 AutoCAD commands, idDrawO1 through idDrawO14 plus idDrawODCoff. Each runs in
' session context and forwards unchanged to the matching member of idMainO. The class has no
' fields and makes no decisions, so each command's effect comes entirely from idMainO.
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Namespace draleLia
''' <summary>
''' Because the command methods are non-shared, AutoCAD creates an instance of this class for each
''' document. The class has no state, so sharing between documents is not a concern.
''' </summary>
Public Class idcMainO
    <CommandMethod("idDrawO1", CommandFlags.Session)>
    Public Sub idDrawO1()
        ' Example trace: typing IDDRAWO1 matches this attribute, since case is ignored, and then
        ' results in a single call to idMainO.idDrawO1 with no arguments.
        Global.draleLia.idMainO.idDrawO1()
    End Sub
    <CommandMethod("idDrawO2", CommandFlags.Session)>
    Public Sub idDrawO2()
        Global.draleLia.idMainO.idDrawO2()
    End Sub
    <CommandMethod("idDrawO3", CommandFlags.Session)>
    Public Sub idDrawO3()
        Global.draleLia.idMainO.idDrawO3()
    End Sub
    <CommandMethod("idDrawO4", CommandFlags.Session)>
    Public Sub idDrawO4()
        Global.draleLia.idMainO.idDrawO4()
    End Sub
    <CommandMethod("idDrawO5", CommandFlags.Session)>
    Public Sub idDrawO5()
        Global.draleLia.idMainO.idDrawO5()
    End Sub
    <CommandMethod("idDrawO6", CommandFlags.Session)>
    Public Sub idDrawO6()
        Global.draleLia.idMainO.idDrawO6()
    End Sub
    <CommandMethod("idDrawO7", CommandFlags.Session)>
    Public Sub idDrawO7()
        Global.draleLia.idMainO.idDrawO7()
    End Sub
    <CommandMethod("idDrawO8", CommandFlags.Session)>
    Public Sub idDrawO8()
        Global.draleLia.idMainO.idDrawO8()
    End Sub
    <CommandMethod("idDrawO9", CommandFlags.Session)>
    Public Sub idDrawO9()
        Global.draleLia.idMainO.idDrawO9()
    End Sub
    <CommandMethod("idDrawO10", CommandFlags.Session)>
    Public Sub idDrawO10()
        Global.draleLia.idMainO.idDrawO10()
    End Sub
    <CommandMethod("idDrawO11", CommandFlags.Session)>
    Public Sub idDrawO11()
        Global.draleLia.idMainO.idDrawO11()
    End Sub
    <CommandMethod("idDrawO12", CommandFlags.Session)>
    Public Sub idDrawO12()
        Global.draleLia.idMainO.idDrawO12()
    End Sub
    <CommandMethod("idDrawO13", CommandFlags.Session)>
    Public Sub idDrawO13()
        Global.draleLia.idMainO.idDrawO13()
    End Sub
    <CommandMethod("idDrawO14", CommandFlags.Session)>
    Public Sub idDrawO14()
        Global.draleLia.idMainO.idDrawO14()
    End Sub
    ''' <summary>
    ''' This forwards the same way as the numbered commands. The attribute string must not repeat
    ''' any other loaded command name.
    ''' </summary>
    <CommandMethod("idDrawODCoff", CommandFlags.Session)>
    Public Sub idDrawODCoff()
        Global.draleLia.idMainO.idDrawODCoff()
    End Sub
End Class
End Namespace
