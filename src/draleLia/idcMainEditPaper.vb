' Registers a set of AutoCAD commands that hold no logic of their own: each one forwards at once,
' with no arguments and no return value, to the method of the same name on idMainEditPaper.
' AutoCAD finds them through the CommandMethod attribute when the assembly loads. The string in
' each attribute is the name the user types, so renaming a Sub alone does not change the command.
' All of them pass CommandFlags.Session, so they run in the application context rather than inside
' one document's command. Any drawing edits made by the target methods must therefore lock the
' document themselves.
Imports Autodesk.AutoCAD.Runtime

Namespace draleLia
Public Class idcMainEditPaper

#Region "idEditPaperV"

    ''' <summary>
    ''' These are instance methods, so AutoCAD creates an idcMainEditPaper object for each document
    ''' the first time one of them runs. The class has no fields, so that object carries nothing
    ''' from one call to the next.
    ''' </summary>
    <CommandMethod("idEditPaperVA0", CommandFlags.Session)> Public Sub idEditPaperVA0()
        idMainEditPaper.idEditPaperVA0()
    End Sub

    <CommandMethod("idEditPaperVA1", CommandFlags.Session)> Public Sub idEditPaperVA1()
        idMainEditPaper.idEditPaperVA1()
    End Sub

    <CommandMethod("idEditPaperVA2", CommandFlags.Session)> Public Sub idEditPaperVA2()
        idMainEditPaper.idEditPaperVA2()
    End Sub

    <CommandMethod("idEditPaperVA3", CommandFlags.Session)> Public Sub idEditPaperVA3()
        idMainEditPaper.idEditPaperVA3()
    End Sub

    <CommandMethod("idEditPaperVA4", CommandFlags.Session)> Public Sub idEditPaperVA4()
        idMainEditPaper.idEditPaperVA4()
    End Sub

    <CommandMethod("idEditPaperVA4S", CommandFlags.Session)> Public Sub idEditPaperVA4S()
        idMainEditPaper.idEditPaperVA4S()
    End Sub

#End Region

#Region "idEditPaperH"

    ''' <summary>
    ''' This group mirrors the one above suffix for suffix (A0 to A4, then A4S), with H in place of
    ''' V in both the command string and the target method. A new suffix added to one group does not
    ''' appear in the other unless it is added there too.
    ''' </summary>
    <CommandMethod("idEditPaperHA0", CommandFlags.Session)> Public Sub idEditPaperHA0()
        idMainEditPaper.idEditPaperHA0()
    End Sub

    <CommandMethod("idEditPaperHA1", CommandFlags.Session)> Public Sub idEditPaperHA1()
        idMainEditPaper.idEditPaperHA1()
    End Sub

    <CommandMethod("idEditPaperHA2", CommandFlags.Session)> Public Sub idEditPaperHA2()
        idMainEditPaper.idEditPaperHA2()
    End Sub

    <CommandMethod("idEditPaperHA3", CommandFlags.Session)> Public Sub idEditPaperHA3()
        idMainEditPaper.idEditPaperHA3()
    End Sub

    <CommandMethod("idEditPaperHA4", CommandFlags.Session)> Public Sub idEditPaperHA4()
        idMainEditPaper.idEditPaperHA4()
    End Sub

    <CommandMethod("idEditPaperHA4S", CommandFlags.Session)> Public Sub idEditPaperHA4S()
        idMainEditPaper.idEditPaperHA4S()
    End Sub

#End Region

#Region "idPaper"

    ''' <summary>
    ''' The same six suffixes again, here without Edit and without V or H. Each command still maps
    ''' one to one onto an idMainEditPaper method of identical name.
    ''' </summary>
    <CommandMethod("idPaperA0", CommandFlags.Session)> Public Sub idPaperA0()
        idMainEditPaper.idPaperA0()
    End Sub

    <CommandMethod("idPaperA1", CommandFlags.Session)> Public Sub idPaperA1()
        idMainEditPaper.idPaperA1()
    End Sub

    <CommandMethod("idPaperA2", CommandFlags.Session)> Public Sub idPaperA2()
        idMainEditPaper.idPaperA2()
    End Sub

    <CommandMethod("idPaperA3", CommandFlags.Session)> Public Sub idPaperA3()
        idMainEditPaper.idPaperA3()
    End Sub

    <CommandMethod("idPaperA4", CommandFlags.Session)> Public Sub idPaperA4()
        idMainEditPaper.idPaperA4()
    End Sub

    <CommandMethod("idPaperA4S", CommandFlags.Session)> Public Sub idPaperA4S()
        idMainEditPaper.idPaperA4S()
    End Sub

#End Region

#Region "Rename"

    ''' <summary>
    ''' These three carry no A suffix and differ only in the V, H or X letter. As with the rest, the
    ''' command string and the target name must match by hand, since nothing checks that they do.
    ''' </summary>
    <CommandMethod("idEditVMview", CommandFlags.Session)> Public Sub idEditVMview()
        idMainEditPaper.idEditVMview()
    End Sub
    <CommandMethod("idEditHMview", CommandFlags.Session)> Public Sub idEditHMview()
        idMainEditPaper.idEditHMview()
    End Sub
    <CommandMethod("idEditXMview", CommandFlags.Session)> Public Sub idEditXMview()
        idMainEditPaper.idEditXMview()
    End Sub

#End Region

End Class
End Namespace
