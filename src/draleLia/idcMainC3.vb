' Registers eight AutoCAD commands, idDrawC31 to idDrawC38, plus idDrawC3DCoff. Each forwards with
' no arguments to the method of the same name on idMainC3, and this class holds no state.
Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD
Imports draleLia.draleLia.idCommand
Namespace draleLia
Public Class idcMainC3
    ''' <summary>
    ''' Read this as C3 plus 1. The C3 tag keeps these names apart from the other series even when
    ''' the numbers are equal, so idDrawC31 differs from idDrawC21 and idDrawC11.
    ''' </summary>
    <CommandMethod("idDrawC31", CommandFlags.Session)>
    Public Sub idDrawC31()
        idMainC3.idDrawC31()
    End Sub
    <CommandMethod("idDrawC32", CommandFlags.Session)>
    Public Sub idDrawC32()
        idMainC3.idDrawC32()
    End Sub
    <CommandMethod("idDrawC33", CommandFlags.Session)>
    Public Sub idDrawC33()
        idMainC3.idDrawC33()
    End Sub
    <CommandMethod("idDrawC34", CommandFlags.Session)>
    Public Sub idDrawC34()
        idMainC3.idDrawC34()
    End Sub
    <CommandMethod("idDrawC35", CommandFlags.Session)>
    Public Sub idDrawC35()
        idMainC3.idDrawC35()
    End Sub
    <CommandMethod("idDrawC36", CommandFlags.Session)>
    Public Sub idDrawC36()
        idMainC3.idDrawC36()
    End Sub
    <CommandMethod("idDrawC37", CommandFlags.Session)>
    Public Sub idDrawC37()
        idMainC3.idDrawC37()
    End Sub
    <CommandMethod("idDrawC38", CommandFlags.Session)>
    Public Sub idDrawC38()
        idMainC3.idDrawC38()
    End Sub
    ''' <summary>
    ''' This is the unnumbered command of the C3 series, and it forwards to idMainC3.idDrawC3DCoff.
    ''' </summary>
    <CommandMethod("idDrawC3DCoff", CommandFlags.Session)>
    Public Sub idDrawC3DCoff()
        idMainC3.idDrawC3DCoff()
    End Sub
End Class
End Namespace
