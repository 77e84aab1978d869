' Registers eight AutoCAD commands, idDrawC21 to idDrawC28, plus idDrawC2DCoff. Each forwards with
' no arguments to the matching method on idMainC2, and the names follow the same pattern of C2
' plus a number.
Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD
Imports draleLia.draleLia.idCommand
Namespace draleLia
Public Class idcMainC2
    ''' <summary>
    ''' Because of the Session flag, this runs in application context, so idMainC2.idDrawC21 must
    ''' lock the document itself before editing it.
    ''' </summary>
    <CommandMethod("idDrawC21", CommandFlags.Session)>
    Public Sub idDrawC21()
        idMainC2.idDrawC21()
    End Sub
    <CommandMethod("idDrawC22", CommandFlags.Session)>
    Public Sub idDrawC22()
        idMainC2.idDrawC22()
    End Sub
    <CommandMethod("idDrawC23", CommandFlags.Session)>
    Public Sub idDrawC23()
        idMainC2.idDrawC23()
    End Sub
    <CommandMethod("idDrawC24", CommandFlags.Session)>
    Public Sub idDrawC24()
        idMainC2.idDrawC24()
    End Sub
    <CommandMethod("idDrawC25", CommandFlags.Session)>
    Public Sub idDrawC25()
        idMainC2.idDrawC25()
    End Sub
    <CommandMethod("idDrawC26", CommandFlags.Session)>
    Public Sub idDrawC26()
        idMainC2.idDrawC26()
    End Sub
    <CommandMethod("idDrawC27", CommandFlags.Session)>
    Public Sub idDrawC27()
        idMainC2.idDrawC27()
    End Sub
    <CommandMethod("idDrawC28", CommandFlags.Session)>
    Public Sub idDrawC28()
        idMainC2.idDrawC28()
    End Sub
    ''' <summary>
    ''' This is the unnumbered command of the C2 series, and it forwards to idMainC2.idDrawC2DCoff.
    ''' </summary>
    <CommandMethod("idDrawC2DCoff", CommandFlags.Session)>
    Public Sub idDrawC2DCoff()
        idMainC2.idDrawC2DCoff()
    End Sub
End Class
End Namespace
