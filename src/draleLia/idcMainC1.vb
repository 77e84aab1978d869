' Registers the C1 series of AutoCAD commands, idDrawC11 to idDrawC139 plus idDrawC1DCoff. Each
' one forwards, with no arguments and no result, to the method of the same name on idMainC1. Every
' name joins the series tag C1 to a number from 1 to 39, so the file holds 39 numbered commands
' and one extra. Control passes from the typed command straight into idMainC1, and the class
' stores nothing between calls.
Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD
Imports draleLia.draleLia.idCommand
Namespace draleLia
''' <summary>
''' AutoCAD builds an instance of this class per document on first use of one of its instance
''' command methods. The class has no fields, so all state belongs to idMainC1.
''' </summary>
Public Class idcMainC1
    ''' <summary>
    ''' Read this name as C1 followed by the number 1, not as command 11. Number 11 appears further
    ''' down as idDrawC111.
    ''' </summary>
    <CommandMethod("idDrawC11", CommandFlags.Session)>
    Public Sub idDrawC11()
        idMainC1.idDrawC11()
    End Sub
    <CommandMethod("idDrawC12", CommandFlags.Session)>
    Public Sub idDrawC12()
        idMainC1.idDrawC12()
    End Sub
    <CommandMethod("idDrawC13", CommandFlags.Session)>
    Public Sub idDrawC13()
        idMainC1.idDrawC13()
    End Sub
    <CommandMethod("idDrawC14", CommandFlags.Session)>
    Public Sub idDrawC14()
        idMainC1.idDrawC14()
    End Sub
    <CommandMethod("idDrawC15", CommandFlags.Session)>
    Public Sub idDrawC15()
        idMainC1.idDrawC15()
    End Sub
    <CommandMethod("idDrawC16", CommandFlags.Session)>
    Public Sub idDrawC16()
        idMainC1.idDrawC16()
    End Sub
    <CommandMethod("idDrawC17", CommandFlags.Session)>
    Public Sub idDrawC17()
        idMainC1.idDrawC17()
    End Sub
    <CommandMethod("idDrawC18", CommandFlags.Session)>
    Public Sub idDrawC18()
        idMainC1.idDrawC18()
    End Sub
    <CommandMethod("idDrawC19", CommandFlags.Session)>
    Public Sub idDrawC19()
        idMainC1.idDrawC19()
    End Sub
    ''' <summary>
    ''' Number 10 gives idDrawC110, that is, prefix C1 plus 10. Because the series tag always comes
    ''' before the number, these names cannot collide with the C2 series. The first C2 command is
    ''' idDrawC21 (C2 plus 1), while C1 plus 21 becomes idDrawC121.
    ''' </summary>
    <CommandMethod("idDrawC110", CommandFlags.Session)>
    Public Sub idDrawC110()
        idMainC1.idDrawC110()
    End Sub
    <CommandMethod("idDrawC111", CommandFlags.Session)>
    Public Sub idDrawC111()
        idMainC1.idDrawC111()
    End Sub
    <CommandMethod("idDrawC112", CommandFlags.Session)>
    Public Sub idDrawC112()
        idMainC1.idDrawC112()
    End Sub
    <CommandMethod("idDrawC113", CommandFlags.Session)>
    Public Sub idDrawC113()
        idMainC1.idDrawC113()
    End Sub
    <CommandMethod("idDrawC114", CommandFlags.Session)>
    Public Sub idDrawC114()
        idMainC1.idDrawC114()
    End Sub
    <CommandMethod("idDrawC115", CommandFlags.Session)>
    Public Sub idDrawC115()
        idMainC1.idDrawC115()
    End Sub
    <CommandMethod("idDrawC116", CommandFlags.Session)>
    Public Sub idDrawC116()
        idMainC1.idDrawC116()
    End Sub
    <CommandMethod("idDrawC117", CommandFlags.Session)>
    Public Sub idDrawC117()
        idMainC1.idDrawC117()
    End Sub
    <CommandMethod("idDrawC118", CommandFlags.Session)>
    Public Sub idDrawC118()
        idMainC1.idDrawC118()
    End Sub
    <CommandMethod("idDrawC119", CommandFlags.Session)>
    Public Sub idDrawC119()
        idMainC1.idDrawC119()
    End Sub
    <CommandMethod("idDrawC120", CommandFlags.Session)>
    Public Sub idDrawC120()
        idMainC1.idDrawC120()
    End Sub
    <CommandMethod("idDrawC121", CommandFlags.Session)>
    Public Sub idDrawC121()
        idMainC1.idDrawC121()
    End Sub
    <CommandMethod("idDrawC122", CommandFlags.Session)>
    Public Sub idDrawC122()
        idMainC1.idDrawC122()
    End Sub
    ''' <summary>
    ''' The Session flag holds here too. AutoCAD runs the command in application context and does
    ''' not lock the active document, so idMainC1.idDrawC123 must lock it before any write.
    ''' </summary>
    <CommandMethod("idDrawC123", CommandFlags.Session)>
    Public Sub idDrawC123()
        idMainC1.idDrawC123()
    End Sub
    <CommandMethod("idDrawC124", CommandFlags.Session)>
    Public Sub idDrawC124()
        idMainC1.idDrawC124()
    End Sub
    <CommandMethod("idDrawC125", CommandFlags.Session)>
    Public Sub idDrawC125()
        idMainC1.idDrawC125()
    End Sub
    <CommandMethod("idDrawC126", CommandFlags.Session)>
    Public Sub idDrawC126()
        idMainC1.idDrawC126()
    End Sub
    <CommandMethod("idDrawC127", CommandFlags.Session)>
    Public Sub idDrawC127()
        idMainC1.idDrawC127()
    End Sub
    <CommandMethod("idDrawC128", CommandFlags.Session)>
    Public Sub idDrawC128()
        idMainC1.idDrawC128()
    End Sub
    <CommandMethod("idDrawC129", CommandFlags.Session)>
    Public Sub idDrawC129()
        idMainC1.idDrawC129()
    End Sub
    <CommandMethod("idDrawC130", CommandFlags.Session)>
    Public Sub idDrawC130()
        idMainC1.idDrawC130()
    End Sub
    <CommandMethod("idDrawC131", CommandFlags.Session)>
    Public Sub idDrawC131()
        idMainC1.idDrawC131()
    End Sub
    <CommandMethod("idDrawC132", CommandFlags.Session)>
    Public Sub idDrawC132()
        idMainC1.idDrawC132()
    End Sub
    <CommandMethod("idDrawC133", CommandFlags.Session)>
    Public Sub idDrawC133()
        idMainC1.idDrawC133()
    End Sub
    <CommandMethod("idDrawC134", CommandFlags.Session)>
    Public Sub idDrawC134()
        idMainC1.idDrawC134()
    End Sub
    <CommandMethod("idDrawC135", CommandFlags.Session)>
    Public Sub idDrawC135()
        idMainC1.idDrawC135()
    End Sub
    <CommandMethod("idDrawC136", CommandFlags.Session)>
    Public Sub idDrawC136()
        idMainC1.idDrawC136()
    End Sub
    <CommandMethod("idDrawC137", CommandFlags.Session)>
    Public Sub idDrawC137()
        idMainC1.idDrawC137()
    End Sub
    <CommandMethod("idDrawC138", CommandFlags.Session)>
    Public Sub idDrawC138()
        idMainC1.idDrawC138()
    End Sub
    ''' <summary>
    ''' idDrawC139 ends the numbered run at 39. A 40th command would be named idDrawC140 and would
    ''' forward to idMainC1.idDrawC140.
    ''' </summary>
    <CommandMethod("idDrawC139", CommandFlags.Session)>
    Public Sub idDrawC139()
        idMainC1.idDrawC139()
    End Sub
    ''' <summary>
    ''' This is the one command in the series without a number, and it forwards to
    ''' idMainC1.idDrawC1DCoff.
    ''' </summary>
    <CommandMethod("idDrawC1DCoff", CommandFlags.Session)>
    Public Sub idDrawC1DCoff()
        idMainC1.idDrawC1DCoff()
    End Sub
End Class
End Namespace
