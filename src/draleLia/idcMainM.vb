' Registers 15 AutoCAD commands, idDrawM1 through idDrawM14 plus idDrawMDCoff. Each runs in
' session context and forwards unchanged to the matching member of idMainM. This class adds no
' logic and no fields, so the meaning of each command is defined entirely by idMainM.
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Namespace draleLia
''' <summary>
''' AutoCAD instantiates this class per document because its command methods are instance methods.
''' It holds no state, so this has no effect.
''' </summary>
Public Class idcMainM
    <CommandMethod("idDrawM1", CommandFlags.Session)>
    Public Sub idDrawM1()
        ' Example trace: entering idDrawM1 matches the attribute above, and the only effect here
        ' is the parameterless call to idMainM.idDrawM1.
        Global.draleLia.idMainM.idDrawM1()
    End Sub
    <CommandMethod("idDrawM2", CommandFlags.Session)>
    Public Sub idDrawM2()
        Global.draleLia.idMainM.idDrawM2()
    End Sub
    <CommandMethod("idDrawM3", CommandFlags.Session)>
    Public Sub idDrawM3()
        Global.draleLia.idMainM.idDrawM3()
    End Sub
    <CommandMethod("idDrawM4", CommandFlags.Session)>
    Public Sub idDrawM4()
        Global.draleLia.idMainM.idDrawM4()
    End Sub
    <CommandMethod("idDrawM5", CommandFlags.Session)>
    Public Sub idDrawM5()
        Global.draleLia.idMainM.idDrawM5()
    End Sub
    <CommandMethod("idDrawM6", CommandFlags.Session)>
    Public Sub idDrawM6()
        Global.draleLia.idMainM.idDrawM6()
    End Sub
    <CommandMethod("idDrawM7", CommandFlags.Session)>
    Public Sub idDrawM7()
        Global.draleLia.idMainM.idDrawM7()
    End Sub
    <CommandMethod("idDrawM8", CommandFlags.Session)>
    Public Sub idDrawM8()
        Global.draleLia.idMainM.idDrawM8()
    End Sub
    <CommandMethod("idDrawM9", CommandFlags.Session)>
    Public Sub idDrawM9()
        Global.draleLia.idMainM.idDrawM9()
    End Sub
    <CommandMethod("idDrawM10", CommandFlags.Session)>
    Public Sub idDrawM10()
        Global.draleLia.idMainM.idDrawM10()
    End Sub
    <CommandMethod("idDrawM11", CommandFlags.Session)>
    Public Sub idDrawM11()
        Global.draleLia.idMainM.idDrawM11()
    End Sub
    <CommandMethod("idDrawM12", CommandFlags.Session)>
    Public Sub idDrawM12()
        Global.draleLia.idMainM.idDrawM12()
    End Sub
    <CommandMethod("idDrawM13", CommandFlags.Session)>
    Public Sub idDrawM13()
        Global.draleLia.idMainM.idDrawM13()
    End Sub
    <CommandMethod("idDrawM14", CommandFlags.Session)>
    Public Sub idDrawM14()
        Global.draleLia.idMainM.idDrawM14()
    End Sub
    ''' <summary>
    ''' This uses the same session-context forwarding as the numbered commands, and it must keep a
    ''' name distinct from every other loaded command.
    ''' </summary>
    <CommandMethod("idDrawMDCoff", CommandFlags.Session)>
    Public Sub idDrawMDCoff()
        Global.draleLia.idMainM.idDrawMDCoff()
    End Sub
End Class
End Namespace
