' Registers 21 session-context AutoCAD commands, idDrawK1 through idDrawK20 plus idDrawKDCoff.
' Each one forwards straight to the identically named member of idMainK. The class passes no
' arguments and reads no return values. It holds no fields, so each command is independent of the
' others as far as this code goes, and all work is left to idMainK.
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Namespace draleLia
''' <summary>
''' The command methods are non-shared, so AutoCAD creates a per-document instance of this class.
''' This is safe to ignore while the class holds no fields.
''' </summary>
Public Class idcMainK
    ''' <summary>
    ''' The Session flag means AutoCAD leaves the current drawing unlocked when this runs. Any
    ''' drawing edits made further down the call must take their own document lock.
    ''' </summary>
    <CommandMethod("idDrawK1", CommandFlags.Session)>
    Public Sub idDrawK1()
        ' Example trace: typing IDDRAWK1 at the command line matches this attribute, because
        ' AutoCAD command names ignore case. That runs this method, which calls idMainK.idDrawK1
        ' once with nothing passed in.
        Global.draleLia.idMainK.idDrawK1()
    End Sub
    <CommandMethod("idDrawK2", CommandFlags.Session)>
    Public Sub idDrawK2()
        Global.draleLia.idMainK.idDrawK2()
    End Sub
    <CommandMethod("idDrawK3", CommandFlags.Session)>
    Public Sub idDrawK3()
        Global.draleLia.idMainK.idDrawK3()
    End Sub
    <CommandMethod("idDrawK4", CommandFlags.Session)>
    Public Sub idDrawK4()
        Global.draleLia.idMainK.idDrawK4()
    End Sub
    <CommandMethod("idDrawK5", CommandFlags.Session)>
    Public Sub idDrawK5()
        Global.draleLia.idMainK.idDrawK5()
    End Sub
    <CommandMethod("idDrawK6", CommandFlags.Session)>
    Public Sub idDrawK6()
        Global.draleLia.idMainK.idDrawK6()
    End Sub
    <CommandMethod("idDrawK7", CommandFlags.Session)>
    Public Sub idDrawK7()
        Global.draleLia.idMainK.idDrawK7()
    End Sub
    <CommandMethod("idDrawK8", CommandFlags.Session)>
    Public Sub idDrawK8()
        Global.draleLia.idMainK.idDrawK8()
    End Sub
    <CommandMethod("idDrawK9", CommandFlags.Session)>
    Public Sub idDrawK9()
        Global.draleLia.idMainK.idDrawK9()
    End Sub
    <CommandMethod("idDrawK10", CommandFlags.Session)>
    Public Sub idDrawK10()
        Global.draleLia.idMainK.idDrawK10()
    End Sub
    <CommandMethod("idDrawK11", CommandFlags.Session)>
    Public Sub idDrawK11()
        Global.draleLia.idMainK.idDrawK11()
    End Sub
    <CommandMethod("idDrawK12", CommandFlags.Session)>
    Public Sub idDrawK12()
        Global.draleLia.idMainK.idDrawK12()
    End Sub
    <CommandMethod("idDrawK13", CommandFlags.Session)>
    Public Sub idDrawK13()
        Global.draleLia.idMainK.idDrawK13()
    End Sub
    <CommandMethod("idDrawK14", CommandFlags.Session)>
    Public Sub idDrawK14()
        Global.draleLia.idMainK.idDrawK14()
    End Sub
    <CommandMethod("idDrawK15", CommandFlags.Session)>
    Public Sub idDrawK15()
        Global.draleLia.idMainK.idDrawK15()
    End Sub
    <CommandMethod("idDrawK16", CommandFlags.Session)>
    Public Sub idDrawK16()
        Global.draleLia.idMainK.idDrawK16()
    End Sub
    <CommandMethod("idDrawK17", CommandFlags.Session)>
    Public Sub idDrawK17()
        Global.draleLia.idMainK.idDrawK17()
    End Sub
    <CommandMethod("idDrawK18", CommandFlags.Session)>
    Public Sub idDrawK18()
        Global.draleLia.idMainK.idDrawK18()
    End Sub
    <CommandMethod("idDrawK19", CommandFlags.Session)>
    Public Sub idDrawK19()
        Global.draleLia.idMainK.idDrawK19()
    End Sub
    <CommandMethod("idDrawK20", CommandFlags.Session)>
    Public Sub idDrawK20()
        ' This is the highest numbered command in this set; the numbering runs without gaps from 1
        ' to 20.
        Global.draleLia.idMainK.idDrawK20()
    End Sub
    ''' <summary>
    ''' This follows the same forwarding as the numbered commands. The string in the attribute, not
    ''' the method name, is what users type.
    ''' </summary>
    <CommandMethod("idDrawKDCoff", CommandFlags.Session)>
    Public Sub idDrawKDCoff()
        Global.draleLia.idMainK.idDrawKDCoff()
    End Sub
End Class
End Namespace
