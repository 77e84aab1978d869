' Registers 23 AutoCAD commands: idDrawJ1 through idDrawJ22, plus idDrawJDCoff. Each one is
' forwarded unchanged to the member of the same name on idMainJ. Every method here only makes that
' one call, so what a command actually does is decided in idMainJ. The class has no fields, so
' nothing is carried from one command to the next through this code.
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Namespace draleLia
''' <summary>
''' AutoCAD finds these commands by reflection when the assembly loads. The methods are instance
''' methods, so AutoCAD creates an instance of this class per document on first use. That is
''' harmless here because the class keeps no state.
''' </summary>
Public Class idcMainJ
    ''' <summary>
    ''' CommandFlags.Session runs the command in the application context instead of the document
    ''' context. AutoCAD therefore does not lock the active drawing, and anything reached from here
    ''' must lock a document itself before writing to it.
    ''' </summary>
    <CommandMethod("idDrawJ1", CommandFlags.Session)>
    Public Sub idDrawJ1()
        ' Global. makes name lookup start at the outermost namespace, so draleLia.idMainJ is
        ' resolved from the top level rather than relative to the enclosing draleLia namespace.
        Global.draleLia.idMainJ.idDrawJ1()
    End Sub
    <CommandMethod("idDrawJ2", CommandFlags.Session)>
    Public Sub idDrawJ2()
        Global.draleLia.idMainJ.idDrawJ2()
    End Sub
    <CommandMethod("idDrawJ3", CommandFlags.Session)>
    Public Sub idDrawJ3()
        Global.draleLia.idMainJ.idDrawJ3()
    End Sub
    <CommandMethod("idDrawJ4", CommandFlags.Session)>
    Public Sub idDrawJ4()
        Global.draleLia.idMainJ.idDrawJ4()
    End Sub
    <CommandMethod("idDrawJ5", CommandFlags.Session)>
    Public Sub idDrawJ5()
        Global.draleLia.idMainJ.idDrawJ5()
    End Sub
    <CommandMethod("idDrawJ6", CommandFlags.Session)>
    Public Sub idDrawJ6()
        Global.draleLia.idMainJ.idDrawJ6()
    End Sub
    <CommandMethod("idDrawJ7", CommandFlags.Session)>
    Public Sub idDrawJ7()
        Global.draleLia.idMainJ.idDrawJ7()
    End Sub
    <CommandMethod("idDrawJ8", CommandFlags.Session)>
    Public Sub idDrawJ8()
        Global.draleLia.idMainJ.idDrawJ8()
    End Sub
    <CommandMethod("idDrawJ9", CommandFlags.Session)>
    Public Sub idDrawJ9()
        Global.draleLia.idMainJ.idDrawJ9()
    End Sub
    <CommandMethod("idDrawJ10", CommandFlags.Session)>
    Public Sub idDrawJ10()
        Global.draleLia.idMainJ.idDrawJ10()
    End Sub
    <CommandMethod("idDrawJ11", CommandFlags.Session)>
    Public Sub idDrawJ11()
        Global.draleLia.idMainJ.idDrawJ11()
    End Sub
    <CommandMethod("idDrawJ12", CommandFlags.Session)>
    Public Sub idDrawJ12()
        Global.draleLia.idMainJ.idDrawJ12()
    End Sub
    <CommandMethod("idDrawJ13", CommandFlags.Session)>
    Public Sub idDrawJ13()
        Global.draleLia.idMainJ.idDrawJ13()
    End Sub
    <CommandMethod("idDrawJ14", CommandFlags.Session)>
    Public Sub idDrawJ14()
        Global.draleLia.idMainJ.idDrawJ14()
    End Sub
    <CommandMethod("idDrawJ15", CommandFlags.Session)>
    Public Sub idDrawJ15()
        Global.draleLia.idMainJ.idDrawJ15()
    End Sub
    <CommandMethod("idDrawJ16", CommandFlags.Session)>
    Public Sub idDrawJ16()
        Global.draleLia.idMainJ.idDrawJ16()
    End Sub
    <CommandMethod("idDrawJ17", CommandFlags.Session)>
    Public Sub idDrawJ17()
        Global.draleLia.idMainJ.idDrawJ17()
    End Sub
    <CommandMethod("idDrawJ18", CommandFlags.Session)>
    Public Sub idDrawJ18()
        Global.draleLia.idMainJ.idDrawJ18()
    End Sub
    <CommandMethod("idDrawJ19", CommandFlags.Session)>
    Public Sub idDrawJ19()
        Global.draleLia.idMainJ.idDrawJ19()
    End Sub
    <CommandMethod("idDrawJ20", CommandFlags.Session)>
    Public Sub idDrawJ20()
        Global.draleLia.idMainJ.idDrawJ20()
    End Sub
    <CommandMethod("idDrawJ21", CommandFlags.Session)>
    Public Sub idDrawJ21()
        Global.draleLia.idMainJ.idDrawJ21()
    End Sub
    <CommandMethod("idDrawJ22", CommandFlags.Session)>
    Public Sub idDrawJ22()
        Global.draleLia.idMainJ.idDrawJ22()
    End Sub
    ''' <summary>
    ''' The attribute string is the name AutoCAD matches at the prompt, not the method name.
    ''' Changing it changes what users must type, and it has to stay distinct from every other
    ''' loaded command name.
    ''' </summary>
    <CommandMethod("idDrawJDCoff", CommandFlags.Session)>
    Public Sub idDrawJDCoff()
        Global.draleLia.idMainJ.idDrawJDCoff()
    End Sub
End Class
End Namespace
