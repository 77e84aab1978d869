' Exposes 46 numbered AutoCAD commands, idDrawB1 through idDrawB46, plus idDrawBDCoff. Each is a
' wrapper that calls the method of the same name on idMainB and does nothing else. Control goes
' from the typed command name, through the attribute registration and the wrapper, straight on to
' idMainB. No value is passed in or returned, and the class keeps no state of its own, so all
' drawing work happens inside idMainB.
Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD
Imports draleLia.draleLia.idCommand
Namespace draleLia
''' <summary>
''' These are instance command methods, so AutoCAD creates one object of this class per document the
''' first time one of its commands runs there. The class has no fields, so those objects carry
''' nothing between calls, and any state the commands depend on lives on the idMainB side.
''' </summary>
Public Class idcMainB
    ''' <summary>
    ''' The string in the attribute is the command the user types; the method name is not. Keep the
    ''' two equal when adding a command, and keep each string distinct from every other registered
    ''' command name. CommandFlags.Session runs the command in application context, where AutoCAD
    ''' does not lock the document, so idMainB has to lock it before writing to the drawing.
    ''' </summary>
    <CommandMethod("idDrawB1", CommandFlags.Session)>
    Public Sub idDrawB1()
        ' There is no error handling here, so anything idMainB.idDrawB1 throws reaches AutoCAD's
        ' command handling unchanged.
        idMainB.idDrawB1()
    End Sub
    <CommandMethod("idDrawB2", CommandFlags.Session)>
    Public Sub idDrawB2()
        idMainB.idDrawB2()
    End Sub
    <CommandMethod("idDrawB3", CommandFlags.Session)>
    Public Sub idDrawB3()
        idMainB.idDrawB3()
    End Sub
    <CommandMethod("idDrawB4", CommandFlags.Session)>
    Public Sub idDrawB4()
        idMainB.idDrawB4()
    End Sub
    <CommandMethod("idDrawB5", CommandFlags.Session)>
    Public Sub idDrawB5()
        idMainB.idDrawB5()
    End Sub
    <CommandMethod("idDrawB6", CommandFlags.Session)>
    Public Sub idDrawB6()
        idMainB.idDrawB6()
    End Sub
    <CommandMethod("idDrawB7", CommandFlags.Session)>
    Public Sub idDrawB7()
        idMainB.idDrawB7()
    End Sub
    <CommandMethod("idDrawB8", CommandFlags.Session)>
    Public Sub idDrawB8()
        idMainB.idDrawB8()
    End Sub
    <CommandMethod("idDrawB9", CommandFlags.Session)>
    Public Sub idDrawB9()
        idMainB.idDrawB9()
    End Sub
    <CommandMethod("idDrawB10", CommandFlags.Session)>
    Public Sub idDrawB10()
        idMainB.idDrawB10()
    End Sub
    <CommandMethod("idDrawB11", CommandFlags.Session)>
    Public Sub idDrawB11()
        idMainB.idDrawB11()
    End Sub
    ''' <summary>
    ''' Each command number matches an idMainB method number: idDrawB12 calls idMainB.idDrawB12. A
    ''' new command added here needs a matching method there with the same suffix.
    ''' </summary>
    <CommandMethod("idDrawB12", CommandFlags.Session)>
    Public Sub idDrawB12()
        idMainB.idDrawB12()
    End Sub
    <CommandMethod("idDrawB13", CommandFlags.Session)>
    Public Sub idDrawB13()
        idMainB.idDrawB13()
    End Sub
    <CommandMethod("idDrawB14", CommandFlags.Session)>
    Public Sub idDrawB14()
        idMainB.idDrawB14()
    End Sub
    <CommandMethod("idDrawB15", CommandFlags.Session)>
    Public Sub idDrawB15()
        idMainB.idDrawB15()
    End Sub
    <CommandMethod("idDrawB16", CommandFlags.Session)>
    Public Sub idDrawB16()
        idMainB.idDrawB16()
    End Sub
    <CommandMethod("idDrawB17", CommandFlags.Session)>
    Public Sub idDrawB17()
        idMainB.idDrawB17()
    End Sub
    <CommandMethod("idDrawB18", CommandFlags.Session)>
    Public Sub idDrawB18()
        idMainB.idDrawB18()
    End Sub
    <CommandMethod("idDrawB19", CommandFlags.Session)>
    Public Sub idDrawB19()
        idMainB.idDrawB19()
    End Sub
    <CommandMethod("idDrawB20", CommandFlags.Session)>
    Public Sub idDrawB20()
        idMainB.idDrawB20()
    End Sub
    <CommandMethod("idDrawB21", CommandFlags.Session)>
    Public Sub idDrawB21()
        idMainB.idDrawB21()
    End Sub
    <CommandMethod("idDrawB22", CommandFlags.Session)>
    Public Sub idDrawB22()
        idMainB.idDrawB22()
    End Sub
    ''' <summary>
    ''' The Session flag on every entry means the same locking rule holds for each target,
    ''' idMainB.idDrawB23 included.
    ''' </summary>
    <CommandMethod("idDrawB23", CommandFlags.Session)>
    Public Sub idDrawB23()
        idMainB.idDrawB23()
    End Sub
    <CommandMethod("idDrawB24", CommandFlags.Session)>
    Public Sub idDrawB24()
        idMainB.idDrawB24()
    End Sub
    <CommandMethod("idDrawB25", CommandFlags.Session)>
    Public Sub idDrawB25()
        idMainB.idDrawB25()
    End Sub
    <CommandMethod("idDrawB26", CommandFlags.Session)>
    Public Sub idDrawB26()
        idMainB.idDrawB26()
    End Sub
    <CommandMethod("idDrawB27", CommandFlags.Session)>
    Public Sub idDrawB27()
        idMainB.idDrawB27()
    End Sub
    <CommandMethod("idDrawB28", CommandFlags.Session)>
    Public Sub idDrawB28()
        idMainB.idDrawB28()
    End Sub
    <CommandMethod("idDrawB29", CommandFlags.Session)>
    Public Sub idDrawB29()
        idMainB.idDrawB29()
    End Sub
    <CommandMethod("idDrawB30", CommandFlags.Session)>
    Public Sub idDrawB30()
        idMainB.idDrawB30()
    End Sub
    <CommandMethod("idDrawB31", CommandFlags.Session)>
    Public Sub idDrawB31()
        idMainB.idDrawB31()
    End Sub
    <CommandMethod("idDrawB32", CommandFlags.Session)>
    Public Sub idDrawB32()
        idMainB.idDrawB32()
    End Sub
    <CommandMethod("idDrawB33", CommandFlags.Session)>
    Public Sub idDrawB33()
        idMainB.idDrawB33()
    End Sub
    <CommandMethod("idDrawB34", CommandFlags.Session)>
    Public Sub idDrawB34()
        idMainB.idDrawB34()
    End Sub
    <CommandMethod("idDrawB35", CommandFlags.Session)>
    Public Sub idDrawB35()
        idMainB.idDrawB35()
    End Sub
    <CommandMethod("idDrawB36", CommandFlags.Session)>
    Public Sub idDrawB36()
        idMainB.idDrawB36()
    End Sub
    <CommandMethod("idDrawB37", CommandFlags.Session)>
    Public Sub idDrawB37()
        idMainB.idDrawB37()
    End Sub
    <CommandMethod("idDrawB38", CommandFlags.Session)>
    Public Sub idDrawB38()
        idMainB.idDrawB38()
    End Sub
    <CommandMethod("idDrawB39", CommandFlags.Session)>
    Public Sub idDrawB39()
        idMainB.idDrawB39()
    End Sub
    <CommandMethod("idDrawB40", CommandFlags.Session)>
    Public Sub idDrawB40()
        idMainB.idDrawB40()
    End Sub
    <CommandMethod("idDrawB41", CommandFlags.Session)>
    Public Sub idDrawB41()
        idMainB.idDrawB41()
    End Sub
    <CommandMethod("idDrawB42", CommandFlags.Session)>
    Public Sub idDrawB42()
        idMainB.idDrawB42()
    End Sub
    <CommandMethod("idDrawB43", CommandFlags.Session)>
    Public Sub idDrawB43()
        idMainB.idDrawB43()
    End Sub
    <CommandMethod("idDrawB44", CommandFlags.Session)>
    Public Sub idDrawB44()
        idMainB.idDrawB44()
    End Sub
    <CommandMethod("idDrawB45", CommandFlags.Session)>
    Public Sub idDrawB45()
        idMainB.idDrawB45()
    End Sub
    <CommandMethod("idDrawB46", CommandFlags.Session)>
    Public Sub idDrawB46()
        ' idDrawB46 is the highest number in this series, and numbers run from 1 to 46 with no
        ' gaps, so the next one would be idDrawB47.
        idMainB.idDrawB46()
    End Sub
    ''' <summary>
    ''' idDrawBDCoff is the only command here outside the numbered run. Like the others, it only
    ''' forwards, in this case to idMainB.idDrawBDCoff.
    ''' </summary>
    <CommandMethod("idDrawBDCoff", CommandFlags.Session)>
    Public Sub idDrawBDCoff()
        idMainB.idDrawBDCoff()
    End Sub
End Class
End Namespace
