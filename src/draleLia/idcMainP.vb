' Registers 15 AutoCAD commands, idDrawP1 through idDrawP14 plus idDrawPDCoff. Each is flagged to
' run in session context and forwards unchanged to the same-named member of idMainP. Nothing is
' passed, returned or stored here, so all behaviour comes from idMainP.
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Namespace draleLia
Public Class idcMainP
    ''' <summary>
    ''' With the Session flag, the command executes in the application context and the current
    ''' drawing stays unlocked. Any edits it makes require the callee to lock the document.
    ''' </summary>
    <CommandMethod("idDrawP1", CommandFlags.Session)>
    Public Sub idDrawP1()
        ' Global. makes draleLia.idMainP resolve from the outermost namespace, not relative to the
        ' enclosing one.
        Global.draleLia.idMainP.idDrawP1()
    End Sub
    <CommandMethod("idDrawP2", CommandFlags.Session)>
    Public Sub idDrawP2()
        Global.draleLia.idMainP.idDrawP2()
    End Sub
    <CommandMethod("idDrawP3", CommandFlags.Session)>
    Public Sub idDrawP3()
        Global.draleLia.idMainP.idDrawP3()
    End Sub
    <CommandMethod("idDrawP4", CommandFlags.Session)>
    Public Sub idDrawP4()
        Global.draleLia.idMainP.idDrawP4()
    End Sub
    <CommandMethod("idDrawP5", CommandFlags.Session)>
    Public Sub idDrawP5()
        Global.draleLia.idMainP.idDrawP5()
    End Sub
    <CommandMethod("idDrawP6", CommandFlags.Session)>
    Public Sub idDrawP6()
        Global.draleLia.idMainP.idDrawP6()
    End Sub
    <CommandMethod("idDrawP7", CommandFlags.Session)>
    Public Sub idDrawP7()
        Global.draleLia.idMainP.idDrawP7()
    End Sub
    <CommandMethod("idDrawP8", CommandFlags.Session)>
    Public Sub idDrawP8()
        Global.draleLia.idMainP.idDrawP8()
    End Sub
    <CommandMethod("idDrawP9", CommandFlags.Session)>
    Public Sub idDrawP9()
        Global.draleLia.idMainP.idDrawP9()
    End Sub
    <CommandMethod("idDrawP10", CommandFlags.Session)>
    Public Sub idDrawP10()
        Global.draleLia.idMainP.idDrawP10()
    End Sub
    <CommandMethod("idDrawP11", CommandFlags.Session)>
    Public Sub idDrawP11()
        Global.draleLia.idMainP.idDrawP11()
    End Sub
    <CommandMethod("idDrawP12", CommandFlags.Session)>
    Public Sub idDrawP12()
        Global.draleLia.idMainP.idDrawP12()
    End Sub
    <CommandMethod("idDrawP13", CommandFlags.Session)>
    Public Sub idDrawP13()
        Global.draleLia.idMainP.idDrawP13()
    End Sub
    <CommandMethod("idDrawP14", CommandFlags.Session)>
    Public Sub idDrawP14()
        Global.draleLia.idMainP.idDrawP14()
    End Sub
    ''' <summary>
    ''' The string in the attribute is the command name AutoCAD matches. It has to differ from every
    ''' other loaded command name.
    ''' </summary>
    <CommandMethod("idDrawPDCoff", CommandFlags.Session)>
    Public Sub idDrawPDCoff()
        Global.draleLia.idMainP.idDrawPDCoff()
    End Sub
End Class
End Namespace
