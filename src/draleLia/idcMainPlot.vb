' Registers 31 AutoCAD commands whose names start with idPlot, plus idPublish, and forwards each
' one without arguments to the method of the same name on idMainPlot. The class has no fields, so
' each command is just one call, and control returns to AutoCAD when that call finishes. Every
' command uses CommandFlags.Session and so runs outside any one document's command context, which
' leaves document locking to the callee.
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.ApplicationServices
Imports System.Security.AccessControl

Namespace draleLia
''' <summary>
''' AutoCAD creates an instance of this class per document on first use because the methods are not
''' shared. The instance holds nothing, so the order in which these commands run does not matter to
''' this class.
''' </summary>
Public Class idcMainPlot

    ''' <summary>
    ''' The string is the name typed at the command line. It matches both this method's name and the
    ''' idMainPlot method called below, and all three must be renamed together.
    ''' </summary>
    <CommandMethod("idPlotA", CommandFlags.Session)>
    Public Sub idPlotA()
        idMainPlot.idPlotA()
    End Sub

    <CommandMethod("idPlotB", CommandFlags.Session)>
    Public Sub idPlotB()
        idMainPlot.idPlotB()
    End Sub

    <CommandMethod("idPlotC1", CommandFlags.Session)>
    Public Sub idPlotC1()
        idMainPlot.idPlotC1()
    End Sub

    <CommandMethod("idPlotC2", CommandFlags.Session)>
    Public Sub idPlotC2()
        idMainPlot.idPlotC2()
    End Sub

    <CommandMethod("idPlotC3", CommandFlags.Session)>
    Public Sub idPlotC3()
        idMainPlot.idPlotC3()
    End Sub

    <CommandMethod("idPlotD1", CommandFlags.Session)>
    Public Sub idPlotD1()
        idMainPlot.idPlotD1()
    End Sub

    <CommandMethod("idPlotD2", CommandFlags.Session)>
    Public Sub idPlotD2()
        idMainPlot.idPlotD2()
    End Sub

    <CommandMethod("idPlotD3", CommandFlags.Session)>
    Public Sub idPlotD3()
        idMainPlot.idPlotD3()
    End Sub

    <CommandMethod("idPlotE", CommandFlags.Session)>
    Public Sub idPlotE()
        idMainPlot.idPlotE()
    End Sub

    <CommandMethod("idPlotF", CommandFlags.Session)>
    Public Sub idPlotF()
        idMainPlot.idPlotF()
    End Sub

    <CommandMethod("idPlotG", CommandFlags.Session)>
    Public Sub idPlotG()
        idMainPlot.idPlotG()
    End Sub

    <CommandMethod("idPlotH", CommandFlags.Session)>
    Public Sub idPlotH()
        idMainPlot.idPlotH()
    End Sub

    <CommandMethod("idPlotI", CommandFlags.Session)>
    Public Sub idPlotI()
        idMainPlot.idPlotI()
    End Sub

    <CommandMethod("idPlotJ", CommandFlags.Session)>
    Public Sub idPlotJ()
        idMainPlot.idPlotJ()
    End Sub

    <CommandMethod("idPlotK", CommandFlags.Session)>
    Public Sub idPlotK()
        idMainPlot.idPlotK()
    End Sub

    <CommandMethod("idPlotL", CommandFlags.Session)>
    Public Sub idPlotL()
        idMainPlot.idPlotL()
    End Sub

    <CommandMethod("idPlotM", CommandFlags.Session)>
    Public Sub idPlotM()
        idMainPlot.idPlotM()
    End Sub

    <CommandMethod("idPlotN", CommandFlags.Session)>
    Public Sub idPlotN()
        idMainPlot.idPlotN()
    End Sub

    <CommandMethod("idPlotO", CommandFlags.Session)>
    Public Sub idPlotO()
        idMainPlot.idPlotO()
    End Sub

    <CommandMethod("idPlotP", CommandFlags.Session)>
    Public Sub idPlotP()
        idMainPlot.idPlotP()
    End Sub

    <CommandMethod("idPlotQ", CommandFlags.Session)>
    Public Sub idPlotQ()
        idMainPlot.idPlotQ()
    End Sub

    <CommandMethod("idPlotR", CommandFlags.Session)>
    Public Sub idPlotR()
        idMainPlot.idPlotR()
    End Sub

    ''' <summary>
    ''' 0A, 0B, XA and XB keep their leading digit or letter as part of the command name. The
    ''' lettered series is not in alphabetical order, since Y, Z, V, W, X and S come last.
    ''' </summary>
    <CommandMethod("idPlot0A", CommandFlags.Session)>
    Public Sub idPlot0A()
        idMainPlot.idPlot0A()
    End Sub

    <CommandMethod("idPlot0B", CommandFlags.Session)>
    Public Sub idPlot0B()
        idMainPlot.idPlot0B()
    End Sub

    <CommandMethod("idPlotXA", CommandFlags.Session)>
    Public Sub idPlotXA()
        idMainPlot.idPlotXA()
    End Sub

    <CommandMethod("idPlotXB", CommandFlags.Session)>
    Public Sub idPlotXB()
        idMainPlot.idPlotXB()
    End Sub

    <CommandMethod("idPlotY", CommandFlags.Session)>
    Public Sub idPlotY()
        idMainPlot.idPlotY()
    End Sub

    <CommandMethod("idPlotZ", CommandFlags.Session)>
    Public Sub idPlotZ()
        idMainPlot.idPlotZ()
    End Sub

    <CommandMethod("idPlotV", CommandFlags.Session)>
    Public Sub idPlotV()
        idMainPlot.idPlotV()
    End Sub

    <CommandMethod("idPlotW", CommandFlags.Session)>
    Public Sub idPlotW()
        idMainPlot.idPlotW()
    End Sub

    <CommandMethod("idPlotX", CommandFlags.Session)>
    Public Sub idPlotX()
        idMainPlot.idPlotX()
    End Sub

    <CommandMethod("idPlotS", CommandFlags.Session)>
    Public Sub idPlotS()
        idMainPlot.idPlotS()
    End Sub

    ''' <summary>
    ''' idPublish is the only command here without the idPlot prefix. It still follows the same
    ''' pattern of one call with no arguments and no Try block, so an exception from
    ''' idMainPlot.idPublish reaches AutoCAD unhandled by this class.
    ''' </summary>
    <CommandMethod("idPublish", CommandFlags.Session)>
    Public Sub idPublish()
        idMainPlot.idPublish()
    End Sub

End Class
End Namespace
