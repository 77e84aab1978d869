' Registers AutoCAD command-line commands and sends each one straight to a same-named method on
' idMainD1, idMainD2, idMainD3 or idMainE. AutoCAD finds the four classes through reflection on
' the CommandMethod attributes when the assembly loads, and nothing here calls them directly. Each
' class forwards one fixed group of commands to one target, and each group ends with a DCoff
' command. None of the wrappers takes arguments, returns a value, holds state or handles errors,
' so an exception from a target goes back to AutoCAD's command dispatcher.
Imports Autodesk.AutoCAD.Runtime
Namespace draleLia

''' <summary>
''' Holds the seven numbered D1 commands plus idDrawD1DCoff. It has no fields, so it does not matter
''' which instance AutoCAD creates for these instance methods; each call forwards unchanged.
''' </summary>
Public Class idcMainD1
    ''' <summary>
    ''' The string in CommandMethod is the name the user types, and it is the only thing AutoCAD
    ''' looks up. Renaming the Sub leaves the command working, but renaming the string changes what
    ''' users type. Every command name must be unique across all loaded assemblies.
    ''' CommandFlags.Session runs the handler in the application context rather than a document's,
    ''' so any code reached from here that writes to a drawing must lock that document itself.
    ''' </summary>
    <CommandMethod("idDrawD11", CommandFlags.Session)>
    Public Sub idDrawD11()
        idMainD1.idDrawD11()
    End Sub
    <CommandMethod("idDrawD12", CommandFlags.Session)>
    Public Sub idDrawD12()
        idMainD1.idDrawD12()
    End Sub
    <CommandMethod("idDrawD13", CommandFlags.Session)>
    Public Sub idDrawD13()
        idMainD1.idDrawD13()
    End Sub
    <CommandMethod("idDrawD14", CommandFlags.Session)>
    Public Sub idDrawD14()
        idMainD1.idDrawD14()
    End Sub
    <CommandMethod("idDrawD15", CommandFlags.Session)>
    Public Sub idDrawD15()
        idMainD1.idDrawD15()
    End Sub
    <CommandMethod("idDrawD16", CommandFlags.Session)>
    Public Sub idDrawD16()
        idMainD1.idDrawD16()
    End Sub
    <CommandMethod("idDrawD17", CommandFlags.Session)>
    Public Sub idDrawD17()
        idMainD1.idDrawD17()
    End Sub
    ''' <summary>
    ''' Same forwarding pattern as the numbered commands. The DCoff variant is registered with the
    ''' same Session flag as the others, so it runs under the same context rules.
    ''' </summary>
    <CommandMethod("idDrawD1DCoff", CommandFlags.Session)>
    Public Sub idDrawD1DCoff()
        idMainD1.idDrawD1DCoff()
    End Sub
End Class
''' <summary>
''' Mirrors idcMainD1 for the D2 group: seven numbered commands plus idDrawD2DCoff, all forwarded to
''' idMainD2 with nothing changed.
''' </summary>
Public Class idcMainD2
    <CommandMethod("idDrawD21", CommandFlags.Session)>
    Public Sub idDrawD21()
        idMainD2.idDrawD21()
    End Sub
    <CommandMethod("idDrawD22", CommandFlags.Session)>
    Public Sub idDrawD22()
        idMainD2.idDrawD22()
    End Sub
    <CommandMethod("idDrawD23", CommandFlags.Session)>
    Public Sub idDrawD23()
        idMainD2.idDrawD23()
    End Sub
    <CommandMethod("idDrawD24", CommandFlags.Session)>
    Public Sub idDrawD24()
        idMainD2.idDrawD24()
    End Sub
    <CommandMethod("idDrawD25", CommandFlags.Session)>
    Public Sub idDrawD25()
        idMainD2.idDrawD25()
    End Sub
    <CommandMethod("idDrawD26", CommandFlags.Session)>
    Public Sub idDrawD26()
        idMainD2.idDrawD26()
    End Sub
    <CommandMethod("idDrawD27", CommandFlags.Session)>
    Public Sub idDrawD27()
        idMainD2.idDrawD27()
    End Sub

    ''' <summary>
    ''' Closes the D2 group. Any new D2 command needs its own attribute and wrapper here, because
    ''' AutoCAD registers only methods that carry CommandMethod.
    ''' </summary>
    <CommandMethod("idDrawD2DCoff", CommandFlags.Session)>
    Public Sub idDrawD2DCoff()
        idMainD2.idDrawD2DCoff()
    End Sub
End Class
''' <summary>
''' The D3 group has seventeen numbered commands plus idDrawD3DCoff, all forwarded to idMainD3.
''' </summary>
Public Class idcMainD3
    <CommandMethod("idDrawD31", CommandFlags.Session)>
    Public Sub idDrawD31()
        idMainD3.idDrawD31()
    End Sub
    <CommandMethod("idDrawD32", CommandFlags.Session)>
    Public Sub idDrawD32()
        idMainD3.idDrawD32()
    End Sub
    <CommandMethod("idDrawD33", CommandFlags.Session)>
    Public Sub idDrawD33()
        idMainD3.idDrawD33()
    End Sub
    <CommandMethod("idDrawD34", CommandFlags.Session)>
    Public Sub idDrawD34()
        idMainD3.idDrawD34()
    End Sub
    <CommandMethod("idDrawD35", CommandFlags.Session)>
    Public Sub idDrawD35()
        idMainD3.idDrawD35()
    End Sub
    <CommandMethod("idDrawD36", CommandFlags.Session)>
    Public Sub idDrawD36()
        idMainD3.idDrawD36()
    End Sub
    <CommandMethod("idDrawD37", CommandFlags.Session)>
    Public Sub idDrawD37()
        idMainD3.idDrawD37()
    End Sub
    <CommandMethod("idDrawD38", CommandFlags.Session)>
    Public Sub idDrawD38()
        idMainD3.idDrawD38()
    End Sub
    <CommandMethod("idDrawD39", CommandFlags.Session)>
    Public Sub idDrawD39()
        idMainD3.idDrawD39()
    End Sub
    ''' <summary>
    ''' Numbers are appended without a separator, so "idDrawD310" is group D3 with number 10, and
    ''' "idDrawD31" is the same group with number 1. A new name must not collide with an existing
    ''' one read this way. For example, adding a "D31" group numbered 0 would also produce
    ''' "idDrawD310".
    ''' </summary>
    <CommandMethod("idDrawD310", CommandFlags.Session)>
    Public Sub idDrawD310()
        idMainD3.idDrawD310()
    End Sub
    <CommandMethod("idDrawD311", CommandFlags.Session)>
    Public Sub idDrawD311()
        idMainD3.idDrawD311()
    End Sub
    <CommandMethod("idDrawD312", CommandFlags.Session)>
    Public Sub idDrawD312()
        idMainD3.idDrawD312()
    End Sub
    <CommandMethod("idDrawD313", CommandFlags.Session)>
    Public Sub idDrawD313()
        idMainD3.idDrawD313()
    End Sub
    <CommandMethod("idDrawD314", CommandFlags.Session)>
    Public Sub idDrawD314()
        idMainD3.idDrawD314()
    End Sub
    <CommandMethod("idDrawD315", CommandFlags.Session)>
    Public Sub idDrawD315()
        idMainD3.idDrawD315()
    End Sub
    <CommandMethod("idDrawD316", CommandFlags.Session)>
    Public Sub idDrawD316()
        idMainD3.idDrawD316()
    End Sub
    <CommandMethod("idDrawD317", CommandFlags.Session)>
    Public Sub idDrawD317()
        idMainD3.idDrawD317()
    End Sub

    ''' <summary>
    ''' Ends the D3 group; as in the other classes, the wrapper passes no state, so everything the
    ''' command does comes from idMainD3.idDrawD3DCoff.
    ''' </summary>
    <CommandMethod("idDrawD3DCoff", CommandFlags.Session)>
    Public Sub idDrawD3DCoff()
        idMainD3.idDrawD3DCoff()
    End Sub
End Class
''' <summary>
''' The E group has no digit after the letter: twenty-five numbered commands, idDrawE1 through
''' idDrawE25, plus idDrawEDCoff, all forwarded to idMainE.
''' </summary>
Public Class idcMainE
    <CommandMethod("idDrawE1", CommandFlags.Session)>
    Public Sub idDrawE1()
        idMainE.idDrawE1()
    End Sub
    <CommandMethod("idDrawE2", CommandFlags.Session)>
    Public Sub idDrawE2()
        idMainE.idDrawE2()
    End Sub
    <CommandMethod("idDrawE3", CommandFlags.Session)>
    Public Sub idDrawE3()
        idMainE.idDrawE3()
    End Sub
    <CommandMethod("idDrawE4", CommandFlags.Session)>
    Public Sub idDrawE4()
        idMainE.idDrawE4()
    End Sub
    <CommandMethod("idDrawE5", CommandFlags.Session)>
    Public Sub idDrawE5()
        idMainE.idDrawE5()
    End Sub
    <CommandMethod("idDrawE6", CommandFlags.Session)>
    Public Sub idDrawE6()
        idMainE.idDrawE6()
    End Sub
    <CommandMethod("idDrawE7", CommandFlags.Session)>
    Public Sub idDrawE7()
        idMainE.idDrawE7()
    End Sub
    <CommandMethod("idDrawE8", CommandFlags.Session)>
    Public Sub idDrawE8()
        idMainE.idDrawE8()
    End Sub
    <CommandMethod("idDrawE9", CommandFlags.Session)>
    Public Sub idDrawE9()
        idMainE.idDrawE9()
    End Sub
    ''' <summary>
    ''' From here the numbers have two digits, so idDrawE10 through idDrawE25 share their leading
    ''' characters with idDrawE1 and idDrawE2. AutoCAD matches whole command names, so these remain
    ''' separate commands.
    ''' </summary>
    <CommandMethod("idDrawE10", CommandFlags.Session)>
    Public Sub idDrawE10()
        idMainE.idDrawE10()
    End Sub
    <CommandMethod("idDrawE11", CommandFlags.Session)>
    Public Sub idDrawE11()
        idMainE.idDrawE11()
    End Sub
    <CommandMethod("idDrawE12", CommandFlags.Session)>
    Public Sub idDrawE12()
        idMainE.idDrawE12()
    End Sub
    <CommandMethod("idDrawE13", CommandFlags.Session)>
    Public Sub idDrawE13()
        idMainE.idDrawE13()
    End Sub
    <CommandMethod("idDrawE14", CommandFlags.Session)>
    Public Sub idDrawE14()
        idMainE.idDrawE14()
    End Sub
    <CommandMethod("idDrawE15", CommandFlags.Session)>
    Public Sub idDrawE15()
        idMainE.idDrawE15()
    End Sub
    <CommandMethod("idDrawE16", CommandFlags.Session)>
    Public Sub idDrawE16()
        idMainE.idDrawE16()
    End Sub
    <CommandMethod("idDrawE17", CommandFlags.Session)>
    Public Sub idDrawE17()
        idMainE.idDrawE17()
    End Sub
    <CommandMethod("idDrawE18", CommandFlags.Session)>
    Public Sub idDrawE18()
        idMainE.idDrawE18()
    End Sub
    <CommandMethod("idDrawE19", CommandFlags.Session)>
    Public Sub idDrawE19()
        idMainE.idDrawE19()
    End Sub
    <CommandMethod("idDrawE20", CommandFlags.Session)>
    Public Sub idDrawE20()
        idMainE.idDrawE20()
    End Sub
    <CommandMethod("idDrawE21", CommandFlags.Session)>
    Public Sub idDrawE21()
        idMainE.idDrawE21()
    End Sub
    <CommandMethod("idDrawE22", CommandFlags.Session)>
    Public Sub idDrawE22()
        idMainE.idDrawE22()
    End Sub
    <CommandMethod("idDrawE23", CommandFlags.Session)>
    Public Sub idDrawE23()
        idMainE.idDrawE23()
    End Sub
    <CommandMethod("idDrawE24", CommandFlags.Session)>
    Public Sub idDrawE24()
        idMainE.idDrawE24()
    End Sub
    <CommandMethod("idDrawE25", CommandFlags.Session)>
    Public Sub idDrawE25()
        idMainE.idDrawE25()
    End Sub

    ''' <summary>
    ''' Last registered command in the namespace. Like every wrapper above, it runs in session
    ''' context and leaves any document locking to the called method.
    ''' </summary>
    <CommandMethod("idDrawEDCoff", CommandFlags.Session)>
    Public Sub idDrawEDCoff()
        idMainE.idDrawEDCoff()
    End Sub
End Class
End Namespace
