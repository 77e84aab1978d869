Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports System.Windows.Forms
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common


Namespace draleLia
''' <summary>
''' Each method only registers a typed command and forwards to the idMain member of the same name.
''' The string in CommandMethod is what the user types, so editing it renames the command, while
''' renaming the Sub alone does not. The methods are instance members, so AutoCAD creates an
''' instance of this class per document that runs one of them. The class holds no fields, so that
''' instance carries no state between commands.
''' </summary>
Public Class idcMain
    ' DRAW APPLICATIONS
    <CommandMethod("idDrawA", CommandFlags.Session)> Public Sub idDrawA()
        ' CommandFlags.Session makes AutoCAD run this command in the application context instead
        ' of inside the active document's command context, so the active document is not locked
        ' for it. Every command in this class sets the same flag, so whatever idMain.idDrawA and
        ' the other forwarded members do runs under those conditions.
        idMain.idDrawA()
    End Sub
    <CommandMethod("idDrawB", CommandFlags.Session)> Public Sub idDrawB()
        ' No Try block surrounds the forwarded call, so any exception thrown inside idMain.idDrawB
        ' passes out of this Sub unchanged and reaches AutoCAD as an error of the typed command.
        idMain.idDrawB()
    End Sub
    <CommandMethod("idDrawC1", CommandFlags.Session)> Public Sub idDrawC1()
        ' idDrawC1, idDrawC2 and idDrawC3 are three separate command names because the digit is
        ' part of each string, so each one needs its own attribute and forwarder.
        idMain.idDrawC1()
    End Sub
    <CommandMethod("idDrawC2", CommandFlags.Session)> Public Sub idDrawC2()
        idMain.idDrawC2()
    End Sub
    <CommandMethod("idDrawC3", CommandFlags.Session)> Public Sub idDrawC3()
        idMain.idDrawC3()
    End Sub
    <CommandMethod("idDrawD1", CommandFlags.Session)> Public Sub idDrawD1()
        idMain.idDrawD1()
    End Sub
    <CommandMethod("idDrawD2", CommandFlags.Session)> Public Sub idDrawD2()
        idMain.idDrawD2()
    End Sub
    <CommandMethod("idDrawD3", CommandFlags.Session)> Public Sub idDrawD3()
        idMain.idDrawD3()
    End Sub
    <CommandMethod("idDrawE", CommandFlags.Session)> Public Sub idDrawE()
        idMain.idDrawE()
    End Sub
    <CommandMethod("idDrawF", CommandFlags.Session)> Public Sub idDrawF()
        idMain.idDrawF()
    End Sub
    <CommandMethod("idDrawG", CommandFlags.Session)> Public Sub idDrawG()
        idMain.idDrawG()
    End Sub
    <CommandMethod("idDrawH", CommandFlags.Session)> Public Sub idDrawH()
        idMain.idDrawH()
    End Sub
    <CommandMethod("idDrawI", CommandFlags.Session)> Public Sub idDrawI()
        idMain.idDrawI()
    End Sub
    <CommandMethod("idDrawJ", CommandFlags.Session)> Public Sub idDrawJ()
        idMain.idDrawJ()
    End Sub
    <CommandMethod("idDrawK", CommandFlags.Session)> Public Sub idDrawK()
        idMain.idDrawK()
    End Sub
    <CommandMethod("idDrawL", CommandFlags.Session)> Public Sub idDrawL()
        idMain.idDrawL()
    End Sub
    <CommandMethod("idDrawM", CommandFlags.Session)> Public Sub idDrawM()
        idMain.idDrawM()
    End Sub
    <CommandMethod("idDrawN", CommandFlags.Session)> Public Sub idDrawN()
        idMain.idDrawN()
    End Sub
    <CommandMethod("idDrawO", CommandFlags.Session)> Public Sub idDrawO()
        idMain.idDrawO()
    End Sub
    <CommandMethod("idDrawP", CommandFlags.Session)> Public Sub idDrawP()
        idMain.idDrawP()
    End Sub
    <CommandMethod("idDrawQ", CommandFlags.Session)> Public Sub idDrawQ()
        idMain.idDrawQ()
    End Sub
    <CommandMethod("idDrawR", CommandFlags.Session)> Public Sub idDrawR()
        idMain.idDrawR()
    End Sub
    ''' <summary>
    ''' The digit is part of the command string, so idDraw0A and idDraw0B are separate from idDrawA
    ''' and idDrawB even though the letters after it match.
    ''' </summary>
    <CommandMethod("idDraw0A", CommandFlags.Session)> Public Sub idDraw0A()
        idMain.idDraw0A()
    End Sub
    <CommandMethod("idDraw0B", CommandFlags.Session)> Public Sub idDraw0B()
        idMain.idDraw0B()
    End Sub
    ''' <summary>
    ''' idDrawXA, idDrawXB and idDrawX are separate commands because each string is a whole command
    ''' name. Every string here must stay distinct from the others.
    ''' </summary>
    <CommandMethod("idDrawXA", CommandFlags.Session)> Public Sub idDrawXA()
        ' AutoCAD matches command names without regard to case, so "distinct" here also means
        ' distinct ignoring case. A new name that differs from an existing one only in letter case
        ' would clash with it.
        idMain.idDrawXA()
    End Sub
    <CommandMethod("idDrawXB", CommandFlags.Session)> Public Sub idDrawXB()
        idMain.idDrawXB()
    End Sub
    ''' <summary>
    ''' The methods are not in alphabetical order (Y, Z, V, W, then X). Each command is registered
    ''' from its own attribute, not from where it sits in the class, so reordering or inserting
    ''' methods changes no command.
    ''' </summary>
    <CommandMethod("idDrawY", CommandFlags.Session)> Public Sub idDrawY()
        idMain.idDrawY()
    End Sub
    <CommandMethod("idDrawZ", CommandFlags.Session)> Public Sub idDrawZ()
        idMain.idDrawZ()
    End Sub
    <CommandMethod("idDrawV", CommandFlags.Session)> Public Sub idDrawV()
        idMain.idDrawV()
    End Sub
    <CommandMethod("idDrawW", CommandFlags.Session)> Public Sub idDrawW()
        idMain.idDrawW()
    End Sub
    <CommandMethod("idDrawX", CommandFlags.Session)> Public Sub idDrawX()
        idMain.idDrawX()
    End Sub
    <CommandMethod("idShape", CommandFlags.Session)> Public Sub idShape()
        idMain.idShape()
    End Sub
    ''' <summary>
    ''' Without the Session flag, a command stays bound to the document it started in. The flag
    ''' matters most for any command that switches the active document or works across several open
    ''' drawings.
    ''' </summary>
    <CommandMethod("idEditDCMyPapers", CommandFlags.Session)> Public Sub idEditDCMyPapers()
        idMain.idEditDCMyPapers()
    End Sub
    <CommandMethod("idDesignCenterPaper", CommandFlags.Session)> Public Sub idDesignCenterPaper()
        idMain.idDesignCenterPaper()
    End Sub
    <CommandMethod("idEditPaper", CommandFlags.Session)> Public Sub idEditPaper()
        idMain.idEditPaper()
    End Sub
    <CommandMethod("idEditDCP", CommandFlags.Session)> Public Sub idEditDCP()
        idMain.idEditDCP()
    End Sub
    <CommandMethod("idEditDCE", CommandFlags.Session)> Public Sub idEditDCE()
        idMain.idEditDCE()
    End Sub
    <CommandMethod("idEditDCD", CommandFlags.Session)> Public Sub idEditDCD()
        idMain.idEditDCD()
    End Sub
    <CommandMethod("idEditDCF", CommandFlags.Session)> Public Sub idEditDCF()
        idMain.idEditDCF()
    End Sub
    <CommandMethod("idEditDCI", CommandFlags.Session)> Public Sub idEditDCI()
        idMain.idEditDCI()
    End Sub
    <CommandMethod("idEditDCT", CommandFlags.Session)> Public Sub idEditDCT()
        idMain.idEditDCT()
    End Sub
    <CommandMethod("idEditDCM", CommandFlags.Session)> Public Sub idEditDCM()
        idMain.idEditDCM()
    End Sub

    <CommandMethod("idEditDCMyBlocks", CommandFlags.Session)> Public Sub idEditDCMyBlocks()
        idMain.idEditDCMyBlocks()
    End Sub
    <CommandMethod("idDesignCenterMyBlocks", CommandFlags.Session)> Public Sub idDesignCenterMyBlocks()
        idMain.idDesignCenterMyBlocks()
    End Sub
    <CommandMethod("idLayersSelectRename", CommandFlags.Session)> Public Sub idLayersSelectRename()
        idMain.idLayersSelectRename()
    End Sub

    <CommandMethod("idLinetypeAll", CommandFlags.Session)> Public Sub idLinetypeAll()
        idMain.idLinetypeAll()
    End Sub

    <CommandMethod("idDrawPens", CommandFlags.Session)> Public Sub idDrawPens()
        idMain.idDrawPens()
    End Sub
    <CommandMethod("idBlockRename", CommandFlags.Session)> Public Sub idBlockRename()
        idMain.idBlockRename()
    End Sub
    ''' <summary>
    ''' The forwarder passes no arguments, so any input such as a selection or a typed name has to
    ''' be prompted for inside the idMain member itself.
    ''' </summary>
    <CommandMethod("idLayerOne", CommandFlags.Session)> Public Sub idLayerOne()
        idMain.idLayerOne()
    End Sub
    <CommandMethod("idLayerOneSelect", CommandFlags.Session)> Public Sub idLayerOneSelect()
        idMain.idLayerOneSelect()
    End Sub
    <CommandMethod("idLayersOnAll", CommandFlags.Session)> Public Sub idLayersOnAll()
        idMain.idLayersOnAll()
    End Sub
    <CommandMethod("idLayersOffAll", CommandFlags.Session)> Public Sub idLayersOffAll()
        idMain.idLayersOffAll()
    End Sub
    ''' <summary>
    ''' This is registered like every other command, so it runs only when invoked by name.
    ''' Registering it here does not make it run when the plug-in loads.
    ''' </summary>
    <CommandMethod("draleLiaStartup", CommandFlags.Session)> Public Sub draleLiaStartup()
        ' draleLiaStartup carries the same Session flag, so when it is typed it runs in
        ' application context like the rest. Nothing here records that it already ran, so typing
        ' it again calls idMain.draleLiaStartup again.
        idMain.draleLiaStartup()
    End Sub


End Class
End Namespace
