Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Namespace draleLia
''' <summary>
''' This is the command table for group P. Each Sub just calls the same-named routine in idMainP.
''' The CommandMethod string is what users, menus and scripts invoke, so it must stay unique and
''' stable.
''' </summary>
Public Class idcMainP
    ''' <summary>
    ''' CommandFlags.Session keeps the call outside document context, with no lock taken on the
    ''' active drawing. idMainP routines that edit a drawing must lock it themselves.
    ''' </summary>
    <CommandMethod("idDrawP1", CommandFlags.Session)>
    Public Sub idDrawP1()
        draleLia.idMainP.idDrawP1()
    End Sub
    <CommandMethod("idDrawP2", CommandFlags.Session)>
    Public Sub idDrawP2()
        draleLia.idMainP.idDrawP2()
    End Sub
    <CommandMethod("idDrawP3", CommandFlags.Session)>
    Public Sub idDrawP3()
        draleLia.idMainP.idDrawP3()
    End Sub
    <CommandMethod("idDrawP4", CommandFlags.Session)>
    Public Sub idDrawP4()
        draleLia.idMainP.idDrawP4()
    End Sub
    <CommandMethod("idDrawP5", CommandFlags.Session)>
    Public Sub idDrawP5()
        draleLia.idMainP.idDrawP5()
    End Sub
    <CommandMethod("idDrawP6", CommandFlags.Session)>
    Public Sub idDrawP6()
        draleLia.idMainP.idDrawP6()
    End Sub
    <CommandMethod("idDrawP7", CommandFlags.Session)>
    Public Sub idDrawP7()
        draleLia.idMainP.idDrawP7()
    End Sub
    <CommandMethod("idDrawP8", CommandFlags.Session)>
    Public Sub idDrawP8()
        draleLia.idMainP.idDrawP8()
    End Sub
    <CommandMethod("idDrawP9", CommandFlags.Session)>
    Public Sub idDrawP9()
        draleLia.idMainP.idDrawP9()
    End Sub
    <CommandMethod("idDrawP10", CommandFlags.Session)>
    Public Sub idDrawP10()
        draleLia.idMainP.idDrawP10()
    End Sub
    <CommandMethod("idDrawP11", CommandFlags.Session)>
    Public Sub idDrawP11()
        draleLia.idMainP.idDrawP11()
    End Sub
    <CommandMethod("idDrawP12", CommandFlags.Session)>
    Public Sub idDrawP12()
        draleLia.idMainP.idDrawP12()
    End Sub
    <CommandMethod("idDrawP13", CommandFlags.Session)>
    Public Sub idDrawP13()
        draleLia.idMainP.idDrawP13()
    End Sub
    <CommandMethod("idDrawP14", CommandFlags.Session)>
    Public Sub idDrawP14()
        draleLia.idMainP.idDrawP14()
    End Sub
    <CommandMethod("idDrawPDCoff", CommandFlags.Session)>
    Public Sub idDrawPDCoff()
        draleLia.idMainP.idDrawPDCoff()
    End Sub
End Class
End Namespace
