' Registers 15 AutoCAD commands, idDrawN1 through idDrawN14 plus idDrawNDCoff. Each is marked to
' run in session context and immediately calls the same-named member of idMainN. No values flow in
' or out, and nothing is stored between calls, so any behaviour or state lives in idMainN.
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Namespace draleLia
Public Class idcMainN
    ''' <summary>
    ''' Session context means AutoCAD does not lock the active drawing for this command. Writes made
    ''' further down the call must lock the document first.
    ''' </summary>
    <CommandMethod("idDrawN1", CommandFlags.Session)>
    Public Sub idDrawN1()
        ' Global. resolves draleLia.idMainN from the top-level namespace rather than relative to
        ' the enclosing draleLia namespace.
        Global.draleLia.idMainN.idDrawN1()
    End Sub
    <CommandMethod("idDrawN2", CommandFlags.Session)>
    Public Sub idDrawN2()
        Global.draleLia.idMainN.idDrawN2()
    End Sub
    <CommandMethod("idDrawN3", CommandFlags.Session)>
    Public Sub idDrawN3()
        Global.draleLia.idMainN.idDrawN3()
    End Sub
    <CommandMethod("idDrawN4", CommandFlags.Session)>
    Public Sub idDrawN4()
        Global.draleLia.idMainN.idDrawN4()
    End Sub
    <CommandMethod("idDrawN5", CommandFlags.Session)>
    Public Sub idDrawN5()
        Global.draleLia.idMainN.idDrawN5()
    End Sub
    <CommandMethod("idDrawN6", CommandFlags.Session)>
    Public Sub idDrawN6()
        Global.draleLia.idMainN.idDrawN6()
    End Sub
    <CommandMethod("idDrawN7", CommandFlags.Session)>
    Public Sub idDrawN7()
        Global.draleLia.idMainN.idDrawN7()
    End Sub
    <CommandMethod("idDrawN8", CommandFlags.Session)>
    Public Sub idDrawN8()
        Global.draleLia.idMainN.idDrawN8()
    End Sub
    <CommandMethod("idDrawN9", CommandFlags.Session)>
    Public Sub idDrawN9()
        Global.draleLia.idMainN.idDrawN9()
    End Sub
    <CommandMethod("idDrawN10", CommandFlags.Session)>
    Public Sub idDrawN10()
        Global.draleLia.idMainN.idDrawN10()
    End Sub
    <CommandMethod("idDrawN11", CommandFlags.Session)>
    Public Sub idDrawN11()
        Global.draleLia.idMainN.idDrawN11()
    End Sub
    <CommandMethod("idDrawN12", CommandFlags.Session)>
    Public Sub idDrawN12()
        Global.draleLia.idMainN.idDrawN12()
    End Sub
    <CommandMethod("idDrawN13", CommandFlags.Session)>
    Public Sub idDrawN13()
        Global.draleLia.idMainN.idDrawN13()
    End Sub
    <CommandMethod("idDrawN14", CommandFlags.Session)>
    Public Sub idDrawN14()
        Global.draleLia.idMainN.idDrawN14()
    End Sub
    ''' <summary>
    ''' AutoCAD matches commands by this attribute string, ignoring case. Renaming the method alone
    ''' would not change what users type.
    ''' </summary>
    <CommandMethod("idDrawNDCoff", CommandFlags.Session)>
    Public Sub idDrawNDCoff()
        Global.draleLia.idMainN.idDrawNDCoff()
    End Sub
End Class
End Namespace
