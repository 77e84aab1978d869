' Registers 15 AutoCAD commands, idDrawL1 through idDrawL14 plus idDrawLDCoff. Each is flagged to
' run in session context, and each forwards unchanged to the same-named member of idMainL. Nothing
' is passed in or returned, and the class keeps no state, so all behaviour sits in idMainL.
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Namespace draleLia
Public Class idcMainL
    ''' <summary>
    ''' The Session flag runs the command in the application context, so any drawing changes made by
    ''' the callee need an explicit document lock.
    ''' </summary>
    <CommandMethod("idDrawL1", CommandFlags.Session)>
    Public Sub idDrawL1()
        ' Global. anchors the lookup of draleLia.idMainL at the outermost namespace instead of
        ' resolving it relative to this one.
        Global.draleLia.idMainL.idDrawL1()
    End Sub
    <CommandMethod("idDrawL2", CommandFlags.Session)>
    Public Sub idDrawL2()
        Global.draleLia.idMainL.idDrawL2()
    End Sub
    <CommandMethod("idDrawL3", CommandFlags.Session)>
    Public Sub idDrawL3()
        Global.draleLia.idMainL.idDrawL3()
    End Sub
    <CommandMethod("idDrawL4", CommandFlags.Session)>
    Public Sub idDrawL4()
        Global.draleLia.idMainL.idDrawL4()
    End Sub
    <CommandMethod("idDrawL5", CommandFlags.Session)>
    Public Sub idDrawL5()
        Global.draleLia.idMainL.idDrawL5()
    End Sub
    <CommandMethod("idDrawL6", CommandFlags.Session)>
    Public Sub idDrawL6()
        Global.draleLia.idMainL.idDrawL6()
    End Sub
    <CommandMethod("idDrawL7", CommandFlags.Session)>
    Public Sub idDrawL7()
        Global.draleLia.idMainL.idDrawL7()
    End Sub
    <CommandMethod("idDrawL8", CommandFlags.Session)>
    Public Sub idDrawL8()
        Global.draleLia.idMainL.idDrawL8()
    End Sub
    <CommandMethod("idDrawL9", CommandFlags.Session)>
    Public Sub idDrawL9()
        Global.draleLia.idMainL.idDrawL9()
    End Sub
    <CommandMethod("idDrawL10", CommandFlags.Session)>
    Public Sub idDrawL10()
        Global.draleLia.idMainL.idDrawL10()
    End Sub
    <CommandMethod("idDrawL11", CommandFlags.Session)>
    Public Sub idDrawL11()
        Global.draleLia.idMainL.idDrawL11()
    End Sub
    <CommandMethod("idDrawL12", CommandFlags.Session)>
    Public Sub idDrawL12()
        Global.draleLia.idMainL.idDrawL12()
    End Sub
    <CommandMethod("idDrawL13", CommandFlags.Session)>
    Public Sub idDrawL13()
        Global.draleLia.idMainL.idDrawL13()
    End Sub
    <CommandMethod("idDrawL14", CommandFlags.Session)>
    Public Sub idDrawL14()
        Global.draleLia.idMainL.idDrawL14()
    End Sub
    <CommandMethod("idDrawLDCoff", CommandFlags.Session)>
    Public Sub idDrawLDCoff()
        ' The attribute string is what AutoCAD matches when the user types a command; the method
        ' name plays no part in that match.
        Global.draleLia.idMainL.idDrawLDCoff()
    End Sub
End Class
End Namespace
