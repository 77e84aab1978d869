Imports System.Data.OleDb
Imports _iDatas = draleLia.draleLia.idDatas
Imports draleLia.draleLia.idm

Imports AcadSmartMan = draleLia.draleLia.idSmartMan
Imports Autodesk.AutoCAD.Runtime
Imports draleLia.draleLia
Imports Autodesk.AutoCAD.DatabaseServices

Namespace draleLia
''' <summary>
''' Registers the AutoCAD command names for the layer conversion commands and the two utility
''' commands. Every method only forwards to the member of idMainExchangeLayers with the same name,
''' so all behaviour, checks and error handling live there. The class keeps no fields. For instance
''' command methods AutoCAD creates one object per document, and that object carries no state from
''' one call to the next.
''' </summary>
Public Class idcMainExchangeLayers

    ''' <summary>
    ''' CommandFlags.Session runs the command in the application context rather than the document
    ''' context, so AutoCAD does not lock the active document for it. Any code reached from here
    ''' that writes to a drawing database has to take its own document lock first. This applies to
    ''' every command in this class, since they all use the same flag.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A1", CommandFlags.Session)>
    Public Sub idXLayer0A1()
        ' No exception is caught at this level. Anything the callee throws leaves the command
        ' unhandled, and this holds for every wrapper in the class.
        idMainExchangeLayers.idXLayer0A1()
    End Sub

    ''' <summary>
    ''' The commands come in pairs. Each has a name with "0" after "idXLayer" and a name without it.
    ''' The pairs are separate commands that call separate targets, so a change meant for both
    ''' variants must be made in both callee members.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA1", CommandFlags.Session)>
    Public Sub idXLayerA1()
        ' No argument is passed, so the callee has to find the active document, the drawing and
        ' any user input by itself. Nothing typed after the command name reaches it through this
        ' wrapper.
        idMainExchangeLayers.idXLayerA1()
    End Sub

    ''' <summary>
    ''' The attribute string is the name typed at the AutoCAD prompt, and AutoCAD matches command
    ''' names without regard to case. Entering IDXLAYER0A2 runs this method just as idXLayer0A2
    ''' does.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A2", CommandFlags.Session)>
    Public Sub idXLayer0A2()
        ' The character after "idXLayer" is the digit zero, not the letter O. A user or script
        ' that types idXLayerOA2 does not reach this call.
        idMainExchangeLayers.idXLayer0A2()
    End Sub

    ''' <summary>
    ''' AutoCAD ties the command to this method through the attribute string alone. Renaming the Sub
    ''' leaves the command name as it is. Changing the string renames the command, and any script or
    ''' menu that still uses the old name no longer finds it.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA2", CommandFlags.Session)>
    Public Sub idXLayerA2()
        ' The plain A2 name calls idXLayerA2 and never idXLayer0A2. The two variants of number 2
        ' can only differ through their callee members.
        idMainExchangeLayers.idXLayerA2()
    End Sub

    ''' <summary>
    ''' Each wrapper is a Public Sub with no parameters and no return value, which is the shape
    ''' AutoCAD expects of a command method. New wrappers should keep that shape.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A3", CommandFlags.Session)>
    Public Sub idXLayer0A3()
        ' This call is separate from the A3_1 to A3_5 calls further down. Running idXLayer0A3 does
        ' not run any of the suffixed commands.
        idMainExchangeLayers.idXLayer0A3()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA3", CommandFlags.Session)>
    Public Sub idXLayerA3()
        idMainExchangeLayers.idXLayerA3()
    End Sub

    ''' <summary>
    ''' Suffixed names such as A3_1 to A3_5 are separate commands with their own targets, not
    ''' options of A3. Adding another suffix needs a new attribute and method pair here, plus a
    ''' matching member in idMainExchangeLayers.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A3_1", CommandFlags.Session)>
    Public Sub idXLayer0A3_1()
        ' The underscore and the digit after it are part of the command name, so idXLayer0A3_1 has
        ' to be typed in full. Typing only idXLayer0A3 runs the plain A3 wrapper above.
        idMainExchangeLayers.idXLayer0A3_1()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA3_1", CommandFlags.Session)>
    Public Sub idXLayerA3_1()
        idMainExchangeLayers.idXLayerA3_1()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A3_2", CommandFlags.Session)>
    Public Sub idXLayer0A3_2()
        idMainExchangeLayers.idXLayer0A3_2()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA3_2", CommandFlags.Session)>
    Public Sub idXLayerA3_2()
        idMainExchangeLayers.idXLayerA3_2()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A3_3", CommandFlags.Session)>
    Public Sub idXLayer0A3_3()
        idMainExchangeLayers.idXLayer0A3_3()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA3_3", CommandFlags.Session)>
    Public Sub idXLayerA3_3()
        idMainExchangeLayers.idXLayerA3_3()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A3_4", CommandFlags.Session)>
    Public Sub idXLayer0A3_4()
        idMainExchangeLayers.idXLayer0A3_4()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA3_4", CommandFlags.Session)>
    Public Sub idXLayerA3_4()
        idMainExchangeLayers.idXLayerA3_4()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A3_5", CommandFlags.Session)>
    Public Sub idXLayer0A3_5()
        idMainExchangeLayers.idXLayer0A3_5()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA3_5", CommandFlags.Session)>
    Public Sub idXLayerA3_5()
        idMainExchangeLayers.idXLayerA3_5()
    End Sub

    ''' <summary>
    ''' Number 4 follows the A3 suffixes and has no suffixed variants of its own in this class.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A4", CommandFlags.Session)>
    Public Sub idXLayer0A4()
        idMainExchangeLayers.idXLayer0A4()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA4", CommandFlags.Session)>
    Public Sub idXLayerA4()
        idMainExchangeLayers.idXLayerA4()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A5", CommandFlags.Session)>
    Public Sub idXLayer0A5()
        idMainExchangeLayers.idXLayer0A5()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA5", CommandFlags.Session)>
    Public Sub idXLayerA5()
        idMainExchangeLayers.idXLayerA5()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A6", CommandFlags.Session)>
    Public Sub idXLayer0A6()
        idMainExchangeLayers.idXLayer0A6()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA6", CommandFlags.Session)>
    Public Sub idXLayerA6()
        idMainExchangeLayers.idXLayerA6()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A7", CommandFlags.Session)>
    Public Sub idXLayer0A7()
        idMainExchangeLayers.idXLayer0A7()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA7", CommandFlags.Session)>
    Public Sub idXLayerA7()
        idMainExchangeLayers.idXLayerA7()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A8", CommandFlags.Session)>
    Public Sub idXLayer0A8()
        idMainExchangeLayers.idXLayer0A8()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA8", CommandFlags.Session)>
    Public Sub idXLayerA8()
        idMainExchangeLayers.idXLayerA8()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A9", CommandFlags.Session)>
    Public Sub idXLayer0A9()
        idMainExchangeLayers.idXLayer0A9()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA9", CommandFlags.Session)>
    Public Sub idXLayerA9()
        idMainExchangeLayers.idXLayerA9()
    End Sub

    ''' <summary>
    ''' A11 is declared before A10. Declaration order has no effect on registration or behaviour,
    ''' because each command is found by its own attribute string.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A11", CommandFlags.Session)>
    Public Sub idXLayer0A11()
        idMainExchangeLayers.idXLayer0A11()
    End Sub

    ''' <summary>
    ''' idXLayerA11 and idXLayerA1 differ only by a trailing digit. AutoCAD runs the command whose
    ''' whole name matches the input, so one never stands in for the other.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA11", CommandFlags.Session)>
    Public Sub idXLayerA11()
        idMainExchangeLayers.idXLayerA11()
    End Sub

    ''' <summary>
    ''' The wrappers are not in numeric order around this point: A11, then A10, then A11_1. When
    ''' looking for a number in this class, search by its name rather than by position.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A10", CommandFlags.Session)>
    Public Sub idXLayer0A10()
        idMainExchangeLayers.idXLayer0A10()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA10", CommandFlags.Session)>
    Public Sub idXLayerA10()
        idMainExchangeLayers.idXLayerA10()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A11_1", CommandFlags.Session)>
    Public Sub idXLayer0A11_1()
        ' The _1 suffix here extends A11, as its name shows, even though the wrapper sits directly
        ' after the A10 pair.
        idMainExchangeLayers.idXLayer0A11_1()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA11_1", CommandFlags.Session)>
    Public Sub idXLayerA11_1()
        idMainExchangeLayers.idXLayerA11_1()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A12", CommandFlags.Session)>
    Public Sub idXLayer0A12()
        ' From A12 onward the pairs follow in numeric order, with no suffixed commands until
        ' A52_1.
        idMainExchangeLayers.idXLayer0A12()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA12", CommandFlags.Session)>
    Public Sub idXLayerA12()
        idMainExchangeLayers.idXLayerA12()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A13", CommandFlags.Session)>
    Public Sub idXLayer0A13()
        idMainExchangeLayers.idXLayer0A13()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA13", CommandFlags.Session)>
    Public Sub idXLayerA13()
        idMainExchangeLayers.idXLayerA13()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A14", CommandFlags.Session)>
    Public Sub idXLayer0A14()
        idMainExchangeLayers.idXLayer0A14()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA14", CommandFlags.Session)>
    Public Sub idXLayerA14()
        idMainExchangeLayers.idXLayerA14()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A15", CommandFlags.Session)>
    Public Sub idXLayer0A15()
        idMainExchangeLayers.idXLayer0A15()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA15", CommandFlags.Session)>
    Public Sub idXLayerA15()
        idMainExchangeLayers.idXLayerA15()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A16", CommandFlags.Session)>
    Public Sub idXLayer0A16()
        idMainExchangeLayers.idXLayer0A16()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA16", CommandFlags.Session)>
    Public Sub idXLayerA16()
        idMainExchangeLayers.idXLayerA16()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A17", CommandFlags.Session)>
    Public Sub idXLayer0A17()
        idMainExchangeLayers.idXLayer0A17()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA17", CommandFlags.Session)>
    Public Sub idXLayerA17()
        idMainExchangeLayers.idXLayerA17()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A18", CommandFlags.Session)>
    Public Sub idXLayer0A18()
        idMainExchangeLayers.idXLayer0A18()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA18", CommandFlags.Session)>
    Public Sub idXLayerA18()
        idMainExchangeLayers.idXLayerA18()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A19", CommandFlags.Session)>
    Public Sub idXLayer0A19()
        idMainExchangeLayers.idXLayer0A19()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA19", CommandFlags.Session)>
    Public Sub idXLayerA19()
        idMainExchangeLayers.idXLayerA19()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A20", CommandFlags.Session)>
    Public Sub idXLayer0A20()
        idMainExchangeLayers.idXLayer0A20()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA20", CommandFlags.Session)>
    Public Sub idXLayerA20()
        ' No transaction is started or committed here. Any read or write of the drawing database
        ' that A20 performs has to be opened and committed inside the callee.
        idMainExchangeLayers.idXLayerA20()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A21", CommandFlags.Session)>
    Public Sub idXLayer0A21()
        idMainExchangeLayers.idXLayer0A21()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA21", CommandFlags.Session)>
    Public Sub idXLayerA21()
        idMainExchangeLayers.idXLayerA21()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A22", CommandFlags.Session)>
    Public Sub idXLayer0A22()
        idMainExchangeLayers.idXLayer0A22()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA22", CommandFlags.Session)>
    Public Sub idXLayerA22()
        idMainExchangeLayers.idXLayerA22()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A23", CommandFlags.Session)>
    Public Sub idXLayer0A23()
        idMainExchangeLayers.idXLayer0A23()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA23", CommandFlags.Session)>
    Public Sub idXLayerA23()
        idMainExchangeLayers.idXLayerA23()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A24", CommandFlags.Session)>
    Public Sub idXLayer0A24()
        idMainExchangeLayers.idXLayer0A24()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA24", CommandFlags.Session)>
    Public Sub idXLayerA24()
        idMainExchangeLayers.idXLayerA24()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A25", CommandFlags.Session)>
    Public Sub idXLayer0A25()
        idMainExchangeLayers.idXLayer0A25()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA25", CommandFlags.Session)>
    Public Sub idXLayerA25()
        idMainExchangeLayers.idXLayerA25()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A26", CommandFlags.Session)>
    Public Sub idXLayer0A26()
        idMainExchangeLayers.idXLayer0A26()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA26", CommandFlags.Session)>
    Public Sub idXLayerA26()
        idMainExchangeLayers.idXLayerA26()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A27", CommandFlags.Session)>
    Public Sub idXLayer0A27()
        idMainExchangeLayers.idXLayer0A27()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA27", CommandFlags.Session)>
    Public Sub idXLayerA27()
        idMainExchangeLayers.idXLayerA27()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A28", CommandFlags.Session)>
    Public Sub idXLayer0A28()
        idMainExchangeLayers.idXLayer0A28()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA28", CommandFlags.Session)>
    Public Sub idXLayerA28()
        idMainExchangeLayers.idXLayerA28()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A29", CommandFlags.Session)>
    Public Sub idXLayer0A29()
        idMainExchangeLayers.idXLayer0A29()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA29", CommandFlags.Session)>
    Public Sub idXLayerA29()
        idMainExchangeLayers.idXLayerA29()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A30", CommandFlags.Session)>
    Public Sub idXLayer0A30()
        idMainExchangeLayers.idXLayer0A30()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA30", CommandFlags.Session)>
    Public Sub idXLayerA30()
        idMainExchangeLayers.idXLayerA30()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A31", CommandFlags.Session)>
    Public Sub idXLayer0A31()
        idMainExchangeLayers.idXLayer0A31()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA31", CommandFlags.Session)>
    Public Sub idXLayerA31()
        idMainExchangeLayers.idXLayerA31()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A32", CommandFlags.Session)>
    Public Sub idXLayer0A32()
        idMainExchangeLayers.idXLayer0A32()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA32", CommandFlags.Session)>
    Public Sub idXLayerA32()
        idMainExchangeLayers.idXLayerA32()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A33", CommandFlags.Session)>
    Public Sub idXLayer0A33()
        idMainExchangeLayers.idXLayer0A33()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA33", CommandFlags.Session)>
    Public Sub idXLayerA33()
        idMainExchangeLayers.idXLayerA33()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A34", CommandFlags.Session)>
    Public Sub idXLayer0A34()
        idMainExchangeLayers.idXLayer0A34()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA34", CommandFlags.Session)>
    Public Sub idXLayerA34()
        idMainExchangeLayers.idXLayerA34()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A35", CommandFlags.Session)>
    Public Sub idXLayer0A35()
        idMainExchangeLayers.idXLayer0A35()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA35", CommandFlags.Session)>
    Public Sub idXLayerA35()
        idMainExchangeLayers.idXLayerA35()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A36", CommandFlags.Session)>
    Public Sub idXLayer0A36()
        idMainExchangeLayers.idXLayer0A36()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA36", CommandFlags.Session)>
    Public Sub idXLayerA36()
        idMainExchangeLayers.idXLayerA36()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A37", CommandFlags.Session)>
    Public Sub idXLayer0A37()
        idMainExchangeLayers.idXLayer0A37()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA37", CommandFlags.Session)>
    Public Sub idXLayerA37()
        idMainExchangeLayers.idXLayerA37()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A38", CommandFlags.Session)>
    Public Sub idXLayer0A38()
        idMainExchangeLayers.idXLayer0A38()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA38", CommandFlags.Session)>
    Public Sub idXLayerA38()
        idMainExchangeLayers.idXLayerA38()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A39", CommandFlags.Session)>
    Public Sub idXLayer0A39()
        idMainExchangeLayers.idXLayer0A39()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA39", CommandFlags.Session)>
    Public Sub idXLayerA39()
        idMainExchangeLayers.idXLayerA39()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A40", CommandFlags.Session)>
    Public Sub idXLayer0A40()
        idMainExchangeLayers.idXLayer0A40()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA40", CommandFlags.Session)>
    Public Sub idXLayerA40()
        idMainExchangeLayers.idXLayerA40()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A41", CommandFlags.Session)>
    Public Sub idXLayer0A41()
        idMainExchangeLayers.idXLayer0A41()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA41", CommandFlags.Session)>
    Public Sub idXLayerA41()
        idMainExchangeLayers.idXLayerA41()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A42", CommandFlags.Session)>
    Public Sub idXLayer0A42()
        idMainExchangeLayers.idXLayer0A42()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA42", CommandFlags.Session)>
    Public Sub idXLayerA42()
        idMainExchangeLayers.idXLayerA42()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A43", CommandFlags.Session)>
    Public Sub idXLayer0A43()
        idMainExchangeLayers.idXLayer0A43()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA43", CommandFlags.Session)>
    Public Sub idXLayerA43()
        idMainExchangeLayers.idXLayerA43()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A44", CommandFlags.Session)>
    Public Sub idXLayer0A44()
        idMainExchangeLayers.idXLayer0A44()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA44", CommandFlags.Session)>
    Public Sub idXLayerA44()
        idMainExchangeLayers.idXLayerA44()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A45", CommandFlags.Session)>
    Public Sub idXLayer0A45()
        idMainExchangeLayers.idXLayer0A45()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA45", CommandFlags.Session)>
    Public Sub idXLayerA45()
        idMainExchangeLayers.idXLayerA45()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A46", CommandFlags.Session)>
    Public Sub idXLayer0A46()
        idMainExchangeLayers.idXLayer0A46()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA46", CommandFlags.Session)>
    Public Sub idXLayerA46()
        idMainExchangeLayers.idXLayerA46()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A47", CommandFlags.Session)>
    Public Sub idXLayer0A47()
        idMainExchangeLayers.idXLayer0A47()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA47", CommandFlags.Session)>
    Public Sub idXLayerA47()
        idMainExchangeLayers.idXLayerA47()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A48", CommandFlags.Session)>
    Public Sub idXLayer0A48()
        idMainExchangeLayers.idXLayer0A48()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA48", CommandFlags.Session)>
    Public Sub idXLayerA48()
        idMainExchangeLayers.idXLayerA48()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A49", CommandFlags.Session)>
    Public Sub idXLayer0A49()
        idMainExchangeLayers.idXLayer0A49()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA49", CommandFlags.Session)>
    Public Sub idXLayerA49()
        idMainExchangeLayers.idXLayerA49()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A50", CommandFlags.Session)>
    Public Sub idXLayer0A50()
        idMainExchangeLayers.idXLayer0A50()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA50", CommandFlags.Session)>
    Public Sub idXLayerA50()
        idMainExchangeLayers.idXLayerA50()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A51", CommandFlags.Session)>
    Public Sub idXLayer0A51()
        idMainExchangeLayers.idXLayer0A51()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA51", CommandFlags.Session)>
    Public Sub idXLayerA51()
        idMainExchangeLayers.idXLayerA51()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A52", CommandFlags.Session)>
    Public Sub idXLayer0A52()
        idMainExchangeLayers.idXLayer0A52()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA52", CommandFlags.Session)>
    Public Sub idXLayerA52()
        idMainExchangeLayers.idXLayerA52()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A52_1", CommandFlags.Session)>
    Public Sub idXLayer0A52_1()
        ' A52_1 is a command of its own next to A52, like the A3 suffixes. It forwards to
        ' idXLayer0A52_1, not to idXLayer0A52.
        idMainExchangeLayers.idXLayer0A52_1()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA52_1", CommandFlags.Session)>
    Public Sub idXLayerA52_1()
        idMainExchangeLayers.idXLayerA52_1()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A53", CommandFlags.Session)>
    Public Sub idXLayer0A53()
        idMainExchangeLayers.idXLayer0A53()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA53", CommandFlags.Session)>
    Public Sub idXLayerA53()
        idMainExchangeLayers.idXLayerA53()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A54", CommandFlags.Session)>
    Public Sub idXLayer0A54()
        idMainExchangeLayers.idXLayer0A54()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA54", CommandFlags.Session)>
    Public Sub idXLayerA54()
        idMainExchangeLayers.idXLayerA54()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A55", CommandFlags.Session)>
    Public Sub idXLayer0A55()
        idMainExchangeLayers.idXLayer0A55()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA55", CommandFlags.Session)>
    Public Sub idXLayerA55()
        idMainExchangeLayers.idXLayerA55()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A56", CommandFlags.Session)>
    Public Sub idXLayer0A56()
        idMainExchangeLayers.idXLayer0A56()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA56", CommandFlags.Session)>
    Public Sub idXLayerA56()
        idMainExchangeLayers.idXLayerA56()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A57", CommandFlags.Session)>
    Public Sub idXLayer0A57()
        idMainExchangeLayers.idXLayer0A57()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA57", CommandFlags.Session)>
    Public Sub idXLayerA57()
        idMainExchangeLayers.idXLayerA57()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A58", CommandFlags.Session)>
    Public Sub idXLayer0A58()
        idMainExchangeLayers.idXLayer0A58()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA58", CommandFlags.Session)>
    Public Sub idXLayerA58()
        idMainExchangeLayers.idXLayerA58()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A59", CommandFlags.Session)>
    Public Sub idXLayer0A59()
        idMainExchangeLayers.idXLayer0A59()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA59", CommandFlags.Session)>
    Public Sub idXLayerA59()
        idMainExchangeLayers.idXLayerA59()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A59_1", CommandFlags.Session)>
    Public Sub idXLayer0A59_1()
        ' A59_1 follows the same rule as the other suffixed names and reaches only its own callee
        ' member.
        idMainExchangeLayers.idXLayer0A59_1()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA59_1", CommandFlags.Session)>
    Public Sub idXLayerA59_1()
        idMainExchangeLayers.idXLayerA59_1()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A60", CommandFlags.Session)>
    Public Sub idXLayer0A60()
        ' After A59_1 the numbering goes on at A60 and runs without suffixes up to A160.
        idMainExchangeLayers.idXLayer0A60()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA60", CommandFlags.Session)>
    Public Sub idXLayerA60()
        idMainExchangeLayers.idXLayerA60()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A61", CommandFlags.Session)>
    Public Sub idXLayer0A61()
        idMainExchangeLayers.idXLayer0A61()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA61", CommandFlags.Session)>
    Public Sub idXLayerA61()
        idMainExchangeLayers.idXLayerA61()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A62", CommandFlags.Session)>
    Public Sub idXLayer0A62()
        idMainExchangeLayers.idXLayer0A62()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA62", CommandFlags.Session)>
    Public Sub idXLayerA62()
        idMainExchangeLayers.idXLayerA62()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A63", CommandFlags.Session)>
    Public Sub idXLayer0A63()
        idMainExchangeLayers.idXLayer0A63()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA63", CommandFlags.Session)>
    Public Sub idXLayerA63()
        idMainExchangeLayers.idXLayerA63()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A64", CommandFlags.Session)>
    Public Sub idXLayer0A64()
        idMainExchangeLayers.idXLayer0A64()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA64", CommandFlags.Session)>
    Public Sub idXLayerA64()
        idMainExchangeLayers.idXLayerA64()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A65", CommandFlags.Session)>
    Public Sub idXLayer0A65()
        idMainExchangeLayers.idXLayer0A65()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA65", CommandFlags.Session)>
    Public Sub idXLayerA65()
        idMainExchangeLayers.idXLayerA65()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A66", CommandFlags.Session)>
    Public Sub idXLayer0A66()
        idMainExchangeLayers.idXLayer0A66()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA66", CommandFlags.Session)>
    Public Sub idXLayerA66()
        idMainExchangeLayers.idXLayerA66()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A67", CommandFlags.Session)>
    Public Sub idXLayer0A67()
        idMainExchangeLayers.idXLayer0A67()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA67", CommandFlags.Session)>
    Public Sub idXLayerA67()
        idMainExchangeLayers.idXLayerA67()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A68", CommandFlags.Session)>
    Public Sub idXLayer0A68()
        idMainExchangeLayers.idXLayer0A68()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA68", CommandFlags.Session)>
    Public Sub idXLayerA68()
        idMainExchangeLayers.idXLayerA68()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A69", CommandFlags.Session)>
    Public Sub idXLayer0A69()
        idMainExchangeLayers.idXLayer0A69()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA69", CommandFlags.Session)>
    Public Sub idXLayerA69()
        idMainExchangeLayers.idXLayerA69()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A70", CommandFlags.Session)>
    Public Sub idXLayer0A70()
        idMainExchangeLayers.idXLayer0A70()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA70", CommandFlags.Session)>
    Public Sub idXLayerA70()
        idMainExchangeLayers.idXLayerA70()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A71", CommandFlags.Session)>
    Public Sub idXLayer0A71()
        idMainExchangeLayers.idXLayer0A71()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA71", CommandFlags.Session)>
    Public Sub idXLayerA71()
        idMainExchangeLayers.idXLayerA71()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A72", CommandFlags.Session)>
    Public Sub idXLayer0A72()
        idMainExchangeLayers.idXLayer0A72()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA72", CommandFlags.Session)>
    Public Sub idXLayerA72()
        idMainExchangeLayers.idXLayerA72()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A73", CommandFlags.Session)>
    Public Sub idXLayer0A73()
        idMainExchangeLayers.idXLayer0A73()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA73", CommandFlags.Session)>
    Public Sub idXLayerA73()
        idMainExchangeLayers.idXLayerA73()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A74", CommandFlags.Session)>
    Public Sub idXLayer0A74()
        idMainExchangeLayers.idXLayer0A74()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA74", CommandFlags.Session)>
    Public Sub idXLayerA74()
        idMainExchangeLayers.idXLayerA74()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A75", CommandFlags.Session)>
    Public Sub idXLayer0A75()
        idMainExchangeLayers.idXLayer0A75()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA75", CommandFlags.Session)>
    Public Sub idXLayerA75()
        idMainExchangeLayers.idXLayerA75()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A76", CommandFlags.Session)>
    Public Sub idXLayer0A76()
        idMainExchangeLayers.idXLayer0A76()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA76", CommandFlags.Session)>
    Public Sub idXLayerA76()
        idMainExchangeLayers.idXLayerA76()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A77", CommandFlags.Session)>
    Public Sub idXLayer0A77()
        idMainExchangeLayers.idXLayer0A77()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA77", CommandFlags.Session)>
    Public Sub idXLayerA77()
        idMainExchangeLayers.idXLayerA77()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A78", CommandFlags.Session)>
    Public Sub idXLayer0A78()
        idMainExchangeLayers.idXLayer0A78()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA78", CommandFlags.Session)>
    Public Sub idXLayerA78()
        idMainExchangeLayers.idXLayerA78()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A79", CommandFlags.Session)>
    Public Sub idXLayer0A79()
        idMainExchangeLayers.idXLayer0A79()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA79", CommandFlags.Session)>
    Public Sub idXLayerA79()
        idMainExchangeLayers.idXLayerA79()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A80", CommandFlags.Session)>
    Public Sub idXLayer0A80()
        idMainExchangeLayers.idXLayer0A80()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA80", CommandFlags.Session)>
    Public Sub idXLayerA80()
        idMainExchangeLayers.idXLayerA80()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A81", CommandFlags.Session)>
    Public Sub idXLayer0A81()
        idMainExchangeLayers.idXLayer0A81()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA81", CommandFlags.Session)>
    Public Sub idXLayerA81()
        idMainExchangeLayers.idXLayerA81()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A82", CommandFlags.Session)>
    Public Sub idXLayer0A82()
        idMainExchangeLayers.idXLayer0A82()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA82", CommandFlags.Session)>
    Public Sub idXLayerA82()
        idMainExchangeLayers.idXLayerA82()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A83", CommandFlags.Session)>
    Public Sub idXLayer0A83()
        idMainExchangeLayers.idXLayer0A83()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA83", CommandFlags.Session)>
    Public Sub idXLayerA83()
        idMainExchangeLayers.idXLayerA83()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A84", CommandFlags.Session)>
    Public Sub idXLayer0A84()
        idMainExchangeLayers.idXLayer0A84()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA84", CommandFlags.Session)>
    Public Sub idXLayerA84()
        idMainExchangeLayers.idXLayerA84()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A85", CommandFlags.Session)>
    Public Sub idXLayer0A85()
        idMainExchangeLayers.idXLayer0A85()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA85", CommandFlags.Session)>
    Public Sub idXLayerA85()
        idMainExchangeLayers.idXLayerA85()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A86", CommandFlags.Session)>
    Public Sub idXLayer0A86()
        idMainExchangeLayers.idXLayer0A86()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA86", CommandFlags.Session)>
    Public Sub idXLayerA86()
        idMainExchangeLayers.idXLayerA86()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A87", CommandFlags.Session)>
    Public Sub idXLayer0A87()
        idMainExchangeLayers.idXLayer0A87()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA87", CommandFlags.Session)>
    Public Sub idXLayerA87()
        idMainExchangeLayers.idXLayerA87()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A88", CommandFlags.Session)>
    Public Sub idXLayer0A88()
        idMainExchangeLayers.idXLayer0A88()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA88", CommandFlags.Session)>
    Public Sub idXLayerA88()
        idMainExchangeLayers.idXLayerA88()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A89", CommandFlags.Session)>
    Public Sub idXLayer0A89()
        idMainExchangeLayers.idXLayer0A89()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA89", CommandFlags.Session)>
    Public Sub idXLayerA89()
        idMainExchangeLayers.idXLayerA89()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A90", CommandFlags.Session)>
    Public Sub idXLayer0A90()
        idMainExchangeLayers.idXLayer0A90()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA90", CommandFlags.Session)>
    Public Sub idXLayerA90()
        idMainExchangeLayers.idXLayerA90()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A91", CommandFlags.Session)>
    Public Sub idXLayer0A91()
        idMainExchangeLayers.idXLayer0A91()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA91", CommandFlags.Session)>
    Public Sub idXLayerA91()
        idMainExchangeLayers.idXLayerA91()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A92", CommandFlags.Session)>
    Public Sub idXLayer0A92()
        idMainExchangeLayers.idXLayer0A92()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA92", CommandFlags.Session)>
    Public Sub idXLayerA92()
        idMainExchangeLayers.idXLayerA92()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A93", CommandFlags.Session)>
    Public Sub idXLayer0A93()
        idMainExchangeLayers.idXLayer0A93()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA93", CommandFlags.Session)>
    Public Sub idXLayerA93()
        idMainExchangeLayers.idXLayerA93()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A94", CommandFlags.Session)>
    Public Sub idXLayer0A94()
        idMainExchangeLayers.idXLayer0A94()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA94", CommandFlags.Session)>
    Public Sub idXLayerA94()
        idMainExchangeLayers.idXLayerA94()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A95", CommandFlags.Session)>
    Public Sub idXLayer0A95()
        idMainExchangeLayers.idXLayer0A95()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA95", CommandFlags.Session)>
    Public Sub idXLayerA95()
        idMainExchangeLayers.idXLayerA95()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A96", CommandFlags.Session)>
    Public Sub idXLayer0A96()
        idMainExchangeLayers.idXLayer0A96()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA96", CommandFlags.Session)>
    Public Sub idXLayerA96()
        idMainExchangeLayers.idXLayerA96()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A97", CommandFlags.Session)>
    Public Sub idXLayer0A97()
        idMainExchangeLayers.idXLayer0A97()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA97", CommandFlags.Session)>
    Public Sub idXLayerA97()
        idMainExchangeLayers.idXLayerA97()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A98", CommandFlags.Session)>
    Public Sub idXLayer0A98()
        idMainExchangeLayers.idXLayer0A98()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA98", CommandFlags.Session)>
    Public Sub idXLayerA98()
        idMainExchangeLayers.idXLayerA98()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A99", CommandFlags.Session)>
    Public Sub idXLayer0A99()
        idMainExchangeLayers.idXLayer0A99()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA99", CommandFlags.Session)>
    Public Sub idXLayerA99()
        idMainExchangeLayers.idXLayerA99()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A100", CommandFlags.Session)>
    Public Sub idXLayer0A100()
        idMainExchangeLayers.idXLayer0A100()
    End Sub

    ''' <summary>
    ''' This is the first three-digit name. Typing idXLayerA10 runs the A10 wrapper, not this one,
    ''' because AutoCAD needs the whole name to match.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA100", CommandFlags.Session)>
    Public Sub idXLayerA100()
        idMainExchangeLayers.idXLayerA100()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A101", CommandFlags.Session)>
    Public Sub idXLayer0A101()
        idMainExchangeLayers.idXLayer0A101()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA101", CommandFlags.Session)>
    Public Sub idXLayerA101()
        idMainExchangeLayers.idXLayerA101()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A102", CommandFlags.Session)>
    Public Sub idXLayer0A102()
        idMainExchangeLayers.idXLayer0A102()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA102", CommandFlags.Session)>
    Public Sub idXLayerA102()
        idMainExchangeLayers.idXLayerA102()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A103", CommandFlags.Session)>
    Public Sub idXLayer0A103()
        idMainExchangeLayers.idXLayer0A103()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA103", CommandFlags.Session)>
    Public Sub idXLayerA103()
        idMainExchangeLayers.idXLayerA103()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A104", CommandFlags.Session)>
    Public Sub idXLayer0A104()
        idMainExchangeLayers.idXLayer0A104()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA104", CommandFlags.Session)>
    Public Sub idXLayerA104()
        idMainExchangeLayers.idXLayerA104()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A105", CommandFlags.Session)>
    Public Sub idXLayer0A105()
        idMainExchangeLayers.idXLayer0A105()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA105", CommandFlags.Session)>
    Public Sub idXLayerA105()
        idMainExchangeLayers.idXLayerA105()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A106", CommandFlags.Session)>
    Public Sub idXLayer0A106()
        idMainExchangeLayers.idXLayer0A106()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA106", CommandFlags.Session)>
    Public Sub idXLayerA106()
        idMainExchangeLayers.idXLayerA106()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A107", CommandFlags.Session)>
    Public Sub idXLayer0A107()
        idMainExchangeLayers.idXLayer0A107()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA107", CommandFlags.Session)>
    Public Sub idXLayerA107()
        idMainExchangeLayers.idXLayerA107()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A108", CommandFlags.Session)>
    Public Sub idXLayer0A108()
        idMainExchangeLayers.idXLayer0A108()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA108", CommandFlags.Session)>
    Public Sub idXLayerA108()
        idMainExchangeLayers.idXLayerA108()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A109", CommandFlags.Session)>
    Public Sub idXLayer0A109()
        idMainExchangeLayers.idXLayer0A109()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA109", CommandFlags.Session)>
    Public Sub idXLayerA109()
        idMainExchangeLayers.idXLayerA109()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A110", CommandFlags.Session)>
    Public Sub idXLayer0A110()
        idMainExchangeLayers.idXLayer0A110()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA110", CommandFlags.Session)>
    Public Sub idXLayerA110()
        idMainExchangeLayers.idXLayerA110()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A111", CommandFlags.Session)>
    Public Sub idXLayer0A111()
        idMainExchangeLayers.idXLayer0A111()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA111", CommandFlags.Session)>
    Public Sub idXLayerA111()
        idMainExchangeLayers.idXLayerA111()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A112", CommandFlags.Session)>
    Public Sub idXLayer0A112()
        idMainExchangeLayers.idXLayer0A112()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA112", CommandFlags.Session)>
    Public Sub idXLayerA112()
        idMainExchangeLayers.idXLayerA112()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A113", CommandFlags.Session)>
    Public Sub idXLayer0A113()
        idMainExchangeLayers.idXLayer0A113()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA113", CommandFlags.Session)>
    Public Sub idXLayerA113()
        idMainExchangeLayers.idXLayerA113()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A114", CommandFlags.Session)>
    Public Sub idXLayer0A114()
        idMainExchangeLayers.idXLayer0A114()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA114", CommandFlags.Session)>
    Public Sub idXLayerA114()
        idMainExchangeLayers.idXLayerA114()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A115", CommandFlags.Session)>
    Public Sub idXLayer0A115()
        idMainExchangeLayers.idXLayer0A115()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA115", CommandFlags.Session)>
    Public Sub idXLayerA115()
        idMainExchangeLayers.idXLayerA115()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A116", CommandFlags.Session)>
    Public Sub idXLayer0A116()
        idMainExchangeLayers.idXLayer0A116()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA116", CommandFlags.Session)>
    Public Sub idXLayerA116()
        idMainExchangeLayers.idXLayerA116()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A117", CommandFlags.Session)>
    Public Sub idXLayer0A117()
        idMainExchangeLayers.idXLayer0A117()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA117", CommandFlags.Session)>
    Public Sub idXLayerA117()
        idMainExchangeLayers.idXLayerA117()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A118", CommandFlags.Session)>
    Public Sub idXLayer0A118()
        idMainExchangeLayers.idXLayer0A118()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA118", CommandFlags.Session)>
    Public Sub idXLayerA118()
        idMainExchangeLayers.idXLayerA118()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A119", CommandFlags.Session)>
    Public Sub idXLayer0A119()
        idMainExchangeLayers.idXLayer0A119()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA119", CommandFlags.Session)>
    Public Sub idXLayerA119()
        idMainExchangeLayers.idXLayerA119()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A120", CommandFlags.Session)>
    Public Sub idXLayer0A120()
        idMainExchangeLayers.idXLayer0A120()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA120", CommandFlags.Session)>
    Public Sub idXLayerA120()
        idMainExchangeLayers.idXLayerA120()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A121", CommandFlags.Session)>
    Public Sub idXLayer0A121()
        idMainExchangeLayers.idXLayer0A121()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA121", CommandFlags.Session)>
    Public Sub idXLayerA121()
        idMainExchangeLayers.idXLayerA121()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A122", CommandFlags.Session)>
    Public Sub idXLayer0A122()
        idMainExchangeLayers.idXLayer0A122()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA122", CommandFlags.Session)>
    Public Sub idXLayerA122()
        idMainExchangeLayers.idXLayerA122()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A123", CommandFlags.Session)>
    Public Sub idXLayer0A123()
        idMainExchangeLayers.idXLayer0A123()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA123", CommandFlags.Session)>
    Public Sub idXLayerA123()
        idMainExchangeLayers.idXLayerA123()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A124", CommandFlags.Session)>
    Public Sub idXLayer0A124()
        idMainExchangeLayers.idXLayer0A124()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA124", CommandFlags.Session)>
    Public Sub idXLayerA124()
        idMainExchangeLayers.idXLayerA124()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A125", CommandFlags.Session)>
    Public Sub idXLayer0A125()
        idMainExchangeLayers.idXLayer0A125()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA125", CommandFlags.Session)>
    Public Sub idXLayerA125()
        idMainExchangeLayers.idXLayerA125()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A126", CommandFlags.Session)>
    Public Sub idXLayer0A126()
        idMainExchangeLayers.idXLayer0A126()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA126", CommandFlags.Session)>
    Public Sub idXLayerA126()
        idMainExchangeLayers.idXLayerA126()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A127", CommandFlags.Session)>
    Public Sub idXLayer0A127()
        idMainExchangeLayers.idXLayer0A127()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA127", CommandFlags.Session)>
    Public Sub idXLayerA127()
        idMainExchangeLayers.idXLayerA127()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A128", CommandFlags.Session)>
    Public Sub idXLayer0A128()
        idMainExchangeLayers.idXLayer0A128()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA128", CommandFlags.Session)>
    Public Sub idXLayerA128()
        idMainExchangeLayers.idXLayerA128()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A129", CommandFlags.Session)>
    Public Sub idXLayer0A129()
        idMainExchangeLayers.idXLayer0A129()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA129", CommandFlags.Session)>
    Public Sub idXLayerA129()
        idMainExchangeLayers.idXLayerA129()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A130", CommandFlags.Session)>
    Public Sub idXLayer0A130()
        idMainExchangeLayers.idXLayer0A130()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA130", CommandFlags.Session)>
    Public Sub idXLayerA130()
        idMainExchangeLayers.idXLayerA130()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A131", CommandFlags.Session)>
    Public Sub idXLayer0A131()
        idMainExchangeLayers.idXLayer0A131()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA131", CommandFlags.Session)>
    Public Sub idXLayerA131()
        idMainExchangeLayers.idXLayerA131()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A132", CommandFlags.Session)>
    Public Sub idXLayer0A132()
        idMainExchangeLayers.idXLayer0A132()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA132", CommandFlags.Session)>
    Public Sub idXLayerA132()
        idMainExchangeLayers.idXLayerA132()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A133", CommandFlags.Session)>
    Public Sub idXLayer0A133()
        idMainExchangeLayers.idXLayer0A133()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA133", CommandFlags.Session)>
    Public Sub idXLayerA133()
        idMainExchangeLayers.idXLayerA133()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A134", CommandFlags.Session)>
    Public Sub idXLayer0A134()
        idMainExchangeLayers.idXLayer0A134()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA134", CommandFlags.Session)>
    Public Sub idXLayerA134()
        idMainExchangeLayers.idXLayerA134()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A135", CommandFlags.Session)>
    Public Sub idXLayer0A135()
        idMainExchangeLayers.idXLayer0A135()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA135", CommandFlags.Session)>
    Public Sub idXLayerA135()
        idMainExchangeLayers.idXLayerA135()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A136", CommandFlags.Session)>
    Public Sub idXLayer0A136()
        idMainExchangeLayers.idXLayer0A136()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA136", CommandFlags.Session)>
    Public Sub idXLayerA136()
        idMainExchangeLayers.idXLayerA136()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A137", CommandFlags.Session)>
    Public Sub idXLayer0A137()
        idMainExchangeLayers.idXLayer0A137()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA137", CommandFlags.Session)>
    Public Sub idXLayerA137()
        idMainExchangeLayers.idXLayerA137()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A138", CommandFlags.Session)>
    Public Sub idXLayer0A138()
        idMainExchangeLayers.idXLayer0A138()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA138", CommandFlags.Session)>
    Public Sub idXLayerA138()
        idMainExchangeLayers.idXLayerA138()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A139", CommandFlags.Session)>
    Public Sub idXLayer0A139()
        idMainExchangeLayers.idXLayer0A139()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA139", CommandFlags.Session)>
    Public Sub idXLayerA139()
        idMainExchangeLayers.idXLayerA139()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A140", CommandFlags.Session)>
    Public Sub idXLayer0A140()
        idMainExchangeLayers.idXLayer0A140()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA140", CommandFlags.Session)>
    Public Sub idXLayerA140()
        idMainExchangeLayers.idXLayerA140()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A141", CommandFlags.Session)>
    Public Sub idXLayer0A141()
        idMainExchangeLayers.idXLayer0A141()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA141", CommandFlags.Session)>
    Public Sub idXLayerA141()
        idMainExchangeLayers.idXLayerA141()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A142", CommandFlags.Session)>
    Public Sub idXLayer0A142()
        idMainExchangeLayers.idXLayer0A142()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA142", CommandFlags.Session)>
    Public Sub idXLayerA142()
        idMainExchangeLayers.idXLayerA142()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A143", CommandFlags.Session)>
    Public Sub idXLayer0A143()
        idMainExchangeLayers.idXLayer0A143()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA143", CommandFlags.Session)>
    Public Sub idXLayerA143()
        idMainExchangeLayers.idXLayerA143()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A144", CommandFlags.Session)>
    Public Sub idXLayer0A144()
        idMainExchangeLayers.idXLayer0A144()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA144", CommandFlags.Session)>
    Public Sub idXLayerA144()
        idMainExchangeLayers.idXLayerA144()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A145", CommandFlags.Session)>
    Public Sub idXLayer0A145()
        idMainExchangeLayers.idXLayer0A145()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA145", CommandFlags.Session)>
    Public Sub idXLayerA145()
        idMainExchangeLayers.idXLayerA145()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A146", CommandFlags.Session)>
    Public Sub idXLayer0A146()
        idMainExchangeLayers.idXLayer0A146()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA146", CommandFlags.Session)>
    Public Sub idXLayerA146()
        idMainExchangeLayers.idXLayerA146()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A147", CommandFlags.Session)>
    Public Sub idXLayer0A147()
        idMainExchangeLayers.idXLayer0A147()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA147", CommandFlags.Session)>
    Public Sub idXLayerA147()
        idMainExchangeLayers.idXLayerA147()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A148", CommandFlags.Session)>
    Public Sub idXLayer0A148()
        idMainExchangeLayers.idXLayer0A148()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA148", CommandFlags.Session)>
    Public Sub idXLayerA148()
        idMainExchangeLayers.idXLayerA148()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A149", CommandFlags.Session)>
    Public Sub idXLayer0A149()
        idMainExchangeLayers.idXLayer0A149()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA149", CommandFlags.Session)>
    Public Sub idXLayerA149()
        idMainExchangeLayers.idXLayerA149()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A150", CommandFlags.Session)>
    Public Sub idXLayer0A150()
        idMainExchangeLayers.idXLayer0A150()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA150", CommandFlags.Session)>
    Public Sub idXLayerA150()
        idMainExchangeLayers.idXLayerA150()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A151", CommandFlags.Session)>
    Public Sub idXLayer0A151()
        idMainExchangeLayers.idXLayer0A151()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA151", CommandFlags.Session)>
    Public Sub idXLayerA151()
        idMainExchangeLayers.idXLayerA151()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A152", CommandFlags.Session)>
    Public Sub idXLayer0A152()
        idMainExchangeLayers.idXLayer0A152()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA152", CommandFlags.Session)>
    Public Sub idXLayerA152()
        idMainExchangeLayers.idXLayerA152()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A153", CommandFlags.Session)>
    Public Sub idXLayer0A153()
        idMainExchangeLayers.idXLayer0A153()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA153", CommandFlags.Session)>
    Public Sub idXLayerA153()
        idMainExchangeLayers.idXLayerA153()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A154", CommandFlags.Session)>
    Public Sub idXLayer0A154()
        idMainExchangeLayers.idXLayer0A154()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA154", CommandFlags.Session)>
    Public Sub idXLayerA154()
        idMainExchangeLayers.idXLayerA154()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A155", CommandFlags.Session)>
    Public Sub idXLayer0A155()
        idMainExchangeLayers.idXLayer0A155()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA155", CommandFlags.Session)>
    Public Sub idXLayerA155()
        idMainExchangeLayers.idXLayerA155()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A156", CommandFlags.Session)>
    Public Sub idXLayer0A156()
        idMainExchangeLayers.idXLayer0A156()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA156", CommandFlags.Session)>
    Public Sub idXLayerA156()
        idMainExchangeLayers.idXLayerA156()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A157", CommandFlags.Session)>
    Public Sub idXLayer0A157()
        idMainExchangeLayers.idXLayer0A157()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA157", CommandFlags.Session)>
    Public Sub idXLayerA157()
        idMainExchangeLayers.idXLayerA157()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A158", CommandFlags.Session)>
    Public Sub idXLayer0A158()
        idMainExchangeLayers.idXLayer0A158()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA158", CommandFlags.Session)>
    Public Sub idXLayerA158()
        idMainExchangeLayers.idXLayerA158()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A159", CommandFlags.Session)>
    Public Sub idXLayer0A159()
        idMainExchangeLayers.idXLayer0A159()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA159", CommandFlags.Session)>
    Public Sub idXLayerA159()
        idMainExchangeLayers.idXLayerA159()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A160", CommandFlags.Session)>
    Public Sub idXLayer0A160()
        idMainExchangeLayers.idXLayer0A160()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA160", CommandFlags.Session)>
    Public Sub idXLayerA160()
        ' A160 is the last pair before the numbering moves to 169.
        idMainExchangeLayers.idXLayerA160()
    End Sub

    ''' <summary>
    ''' Numbering goes from 160 to 169 at this point. Names are plain strings with no numeric range
    ''' behind them, so the jump has no effect on any registered command.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A169", CommandFlags.Session)>
    Public Sub idXLayer0A169()
        idMainExchangeLayers.idXLayer0A169()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA169", CommandFlags.Session)>
    Public Sub idXLayerA169()
        idMainExchangeLayers.idXLayerA169()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A170", CommandFlags.Session)>
    Public Sub idXLayer0A170()
        ' From A169 the pairs again run in unbroken numeric order, up to A177.
        idMainExchangeLayers.idXLayer0A170()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA170", CommandFlags.Session)>
    Public Sub idXLayerA170()
        idMainExchangeLayers.idXLayerA170()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A171", CommandFlags.Session)>
    Public Sub idXLayer0A171()
        idMainExchangeLayers.idXLayer0A171()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA171", CommandFlags.Session)>
    Public Sub idXLayerA171()
        idMainExchangeLayers.idXLayerA171()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A172", CommandFlags.Session)>
    Public Sub idXLayer0A172()
        idMainExchangeLayers.idXLayer0A172()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA172", CommandFlags.Session)>
    Public Sub idXLayerA172()
        idMainExchangeLayers.idXLayerA172()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A173", CommandFlags.Session)>
    Public Sub idXLayer0A173()
        idMainExchangeLayers.idXLayer0A173()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA173", CommandFlags.Session)>
    Public Sub idXLayerA173()
        idMainExchangeLayers.idXLayerA173()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A174", CommandFlags.Session)>
    Public Sub idXLayer0A174()
        idMainExchangeLayers.idXLayer0A174()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA174", CommandFlags.Session)>
    Public Sub idXLayerA174()
        idMainExchangeLayers.idXLayerA174()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A175", CommandFlags.Session)>
    Public Sub idXLayer0A175()
        idMainExchangeLayers.idXLayer0A175()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA175", CommandFlags.Session)>
    Public Sub idXLayerA175()
        idMainExchangeLayers.idXLayerA175()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A176", CommandFlags.Session)>
    Public Sub idXLayer0A176()
        idMainExchangeLayers.idXLayer0A176()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA176", CommandFlags.Session)>
    Public Sub idXLayerA176()
        idMainExchangeLayers.idXLayerA176()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0A177", CommandFlags.Session)>
    Public Sub idXLayer0A177()
        idMainExchangeLayers.idXLayer0A177()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerA177", CommandFlags.Session)>
    Public Sub idXLayerA177()
        ' A177 is the last command in the A set. The next wrapper starts the B set.
        idMainExchangeLayers.idXLayerA177()
    End Sub

    ''' <summary>
    ''' The B variant uses the same pattern as A, one "0" name and one plain name per number. Its
    ''' numbering starts again at 1, so names such as idXLayerB1 and idXLayerA1 differ only in the
    ''' letter. A typo in that letter registers the command against the other set's target.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B1", CommandFlags.Session)>
    Public Sub idXLayer0B1()
        ' B1 forwards to idXLayer0B1. The B commands therefore reach their own callee members, and
        ' none of them calls an A member.
        idMainExchangeLayers.idXLayer0B1()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB1", CommandFlags.Session)>
    Public Sub idXLayerB1()
        idMainExchangeLayers.idXLayerB1()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B2", CommandFlags.Session)>
    Public Sub idXLayer0B2()
        idMainExchangeLayers.idXLayer0B2()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB2", CommandFlags.Session)>
    Public Sub idXLayerB2()
        idMainExchangeLayers.idXLayerB2()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B3", CommandFlags.Session)>
    Public Sub idXLayer0B3()
        idMainExchangeLayers.idXLayer0B3()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB3", CommandFlags.Session)>
    Public Sub idXLayerB3()
        idMainExchangeLayers.idXLayerB3()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B4", CommandFlags.Session)>
    Public Sub idXLayer0B4()
        idMainExchangeLayers.idXLayer0B4()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB4", CommandFlags.Session)>
    Public Sub idXLayerB4()
        idMainExchangeLayers.idXLayerB4()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B5", CommandFlags.Session)>
    Public Sub idXLayer0B5()
        idMainExchangeLayers.idXLayer0B5()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB5", CommandFlags.Session)>
    Public Sub idXLayerB5()
        idMainExchangeLayers.idXLayerB5()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B6", CommandFlags.Session)>
    Public Sub idXLayer0B6()
        idMainExchangeLayers.idXLayer0B6()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB6", CommandFlags.Session)>
    Public Sub idXLayerB6()
        idMainExchangeLayers.idXLayerB6()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B7", CommandFlags.Session)>
    Public Sub idXLayer0B7()
        idMainExchangeLayers.idXLayer0B7()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB7", CommandFlags.Session)>
    Public Sub idXLayerB7()
        idMainExchangeLayers.idXLayerB7()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B8", CommandFlags.Session)>
    Public Sub idXLayer0B8()
        idMainExchangeLayers.idXLayer0B8()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB8", CommandFlags.Session)>
    Public Sub idXLayerB8()
        idMainExchangeLayers.idXLayerB8()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B9", CommandFlags.Session)>
    Public Sub idXLayer0B9()
        idMainExchangeLayers.idXLayer0B9()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB9", CommandFlags.Session)>
    Public Sub idXLayerB9()
        idMainExchangeLayers.idXLayerB9()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B10", CommandFlags.Session)>
    Public Sub idXLayer0B10()
        ' This is the first two-digit B name. As with the A set, the whole name has to match, so
        ' idXLayerB1 does not run B10.
        idMainExchangeLayers.idXLayer0B10()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB10", CommandFlags.Session)>
    Public Sub idXLayerB10()
        idMainExchangeLayers.idXLayerB10()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B11", CommandFlags.Session)>
    Public Sub idXLayer0B11()
        idMainExchangeLayers.idXLayer0B11()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB11", CommandFlags.Session)>
    Public Sub idXLayerB11()
        idMainExchangeLayers.idXLayerB11()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B12", CommandFlags.Session)>
    Public Sub idXLayer0B12()
        idMainExchangeLayers.idXLayer0B12()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB12", CommandFlags.Session)>
    Public Sub idXLayerB12()
        idMainExchangeLayers.idXLayerB12()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B13", CommandFlags.Session)>
    Public Sub idXLayer0B13()
        idMainExchangeLayers.idXLayer0B13()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB13", CommandFlags.Session)>
    Public Sub idXLayerB13()
        idMainExchangeLayers.idXLayerB13()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B14", CommandFlags.Session)>
    Public Sub idXLayer0B14()
        idMainExchangeLayers.idXLayer0B14()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB14", CommandFlags.Session)>
    Public Sub idXLayerB14()
        idMainExchangeLayers.idXLayerB14()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B15", CommandFlags.Session)>
    Public Sub idXLayer0B15()
        idMainExchangeLayers.idXLayer0B15()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB15", CommandFlags.Session)>
    Public Sub idXLayerB15()
        idMainExchangeLayers.idXLayerB15()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B16", CommandFlags.Session)>
    Public Sub idXLayer0B16()
        idMainExchangeLayers.idXLayer0B16()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB16", CommandFlags.Session)>
    Public Sub idXLayerB16()
        idMainExchangeLayers.idXLayerB16()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B17", CommandFlags.Session)>
    Public Sub idXLayer0B17()
        idMainExchangeLayers.idXLayer0B17()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB17", CommandFlags.Session)>
    Public Sub idXLayerB17()
        idMainExchangeLayers.idXLayerB17()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B18", CommandFlags.Session)>
    Public Sub idXLayer0B18()
        idMainExchangeLayers.idXLayer0B18()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB18", CommandFlags.Session)>
    Public Sub idXLayerB18()
        idMainExchangeLayers.idXLayerB18()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B19", CommandFlags.Session)>
    Public Sub idXLayer0B19()
        idMainExchangeLayers.idXLayer0B19()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB19", CommandFlags.Session)>
    Public Sub idXLayerB19()
        idMainExchangeLayers.idXLayerB19()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B20", CommandFlags.Session)>
    Public Sub idXLayer0B20()
        idMainExchangeLayers.idXLayer0B20()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB20", CommandFlags.Session)>
    Public Sub idXLayerB20()
        idMainExchangeLayers.idXLayerB20()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B21", CommandFlags.Session)>
    Public Sub idXLayer0B21()
        idMainExchangeLayers.idXLayer0B21()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB21", CommandFlags.Session)>
    Public Sub idXLayerB21()
        idMainExchangeLayers.idXLayerB21()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B22", CommandFlags.Session)>
    Public Sub idXLayer0B22()
        idMainExchangeLayers.idXLayer0B22()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB22", CommandFlags.Session)>
    Public Sub idXLayerB22()
        idMainExchangeLayers.idXLayerB22()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B23", CommandFlags.Session)>
    Public Sub idXLayer0B23()
        idMainExchangeLayers.idXLayer0B23()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB23", CommandFlags.Session)>
    Public Sub idXLayerB23()
        idMainExchangeLayers.idXLayerB23()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B24", CommandFlags.Session)>
    Public Sub idXLayer0B24()
        idMainExchangeLayers.idXLayer0B24()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB24", CommandFlags.Session)>
    Public Sub idXLayerB24()
        idMainExchangeLayers.idXLayerB24()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B25", CommandFlags.Session)>
    Public Sub idXLayer0B25()
        idMainExchangeLayers.idXLayer0B25()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB25", CommandFlags.Session)>
    Public Sub idXLayerB25()
        idMainExchangeLayers.idXLayerB25()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B26", CommandFlags.Session)>
    Public Sub idXLayer0B26()
        idMainExchangeLayers.idXLayer0B26()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB26", CommandFlags.Session)>
    Public Sub idXLayerB26()
        idMainExchangeLayers.idXLayerB26()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B27", CommandFlags.Session)>
    Public Sub idXLayer0B27()
        idMainExchangeLayers.idXLayer0B27()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB27", CommandFlags.Session)>
    Public Sub idXLayerB27()
        idMainExchangeLayers.idXLayerB27()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B28", CommandFlags.Session)>
    Public Sub idXLayer0B28()
        idMainExchangeLayers.idXLayer0B28()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB28", CommandFlags.Session)>
    Public Sub idXLayerB28()
        idMainExchangeLayers.idXLayerB28()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B29", CommandFlags.Session)>
    Public Sub idXLayer0B29()
        idMainExchangeLayers.idXLayer0B29()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB29", CommandFlags.Session)>
    Public Sub idXLayerB29()
        idMainExchangeLayers.idXLayerB29()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B30", CommandFlags.Session)>
    Public Sub idXLayer0B30()
        idMainExchangeLayers.idXLayer0B30()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB30", CommandFlags.Session)>
    Public Sub idXLayerB30()
        idMainExchangeLayers.idXLayerB30()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B31", CommandFlags.Session)>
    Public Sub idXLayer0B31()
        idMainExchangeLayers.idXLayer0B31()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB31", CommandFlags.Session)>
    Public Sub idXLayerB31()
        idMainExchangeLayers.idXLayerB31()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B32", CommandFlags.Session)>
    Public Sub idXLayer0B32()
        idMainExchangeLayers.idXLayer0B32()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB32", CommandFlags.Session)>
    Public Sub idXLayerB32()
        idMainExchangeLayers.idXLayerB32()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B33", CommandFlags.Session)>
    Public Sub idXLayer0B33()
        idMainExchangeLayers.idXLayer0B33()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB33", CommandFlags.Session)>
    Public Sub idXLayerB33()
        idMainExchangeLayers.idXLayerB33()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B34", CommandFlags.Session)>
    Public Sub idXLayer0B34()
        idMainExchangeLayers.idXLayer0B34()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB34", CommandFlags.Session)>
    Public Sub idXLayerB34()
        idMainExchangeLayers.idXLayerB34()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B35", CommandFlags.Session)>
    Public Sub idXLayer0B35()
        idMainExchangeLayers.idXLayer0B35()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB35", CommandFlags.Session)>
    Public Sub idXLayerB35()
        idMainExchangeLayers.idXLayerB35()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B36", CommandFlags.Session)>
    Public Sub idXLayer0B36()
        idMainExchangeLayers.idXLayer0B36()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB36", CommandFlags.Session)>
    Public Sub idXLayerB36()
        idMainExchangeLayers.idXLayerB36()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B37", CommandFlags.Session)>
    Public Sub idXLayer0B37()
        idMainExchangeLayers.idXLayer0B37()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB37", CommandFlags.Session)>
    Public Sub idXLayerB37()
        idMainExchangeLayers.idXLayerB37()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayer0B38", CommandFlags.Session)>
    Public Sub idXLayer0B38()
        idMainExchangeLayers.idXLayer0B38()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idXLayerB38", CommandFlags.Session)>
    Public Sub idXLayerB38()
        ' B38 is the last pair in the B set. Only the two utility commands follow.
        idMainExchangeLayers.idXLayerB38()
    End Sub

    ''' <summary>
    ''' A utility command that follows the same forwarding rule as the conversion commands. It has
    ''' the same Session flag, so any change it makes to layers must run under a document lock that
    ''' the callee takes.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idLayersAutoRename", CommandFlags.Session)>
    Public Sub idLayersAutoRename()
        ' The wrapper does no work after the call and starts no transaction. If the rename stops
        ' partway, nothing here undoes the layer names already changed.
        idMainExchangeLayers.idLayersAutoRename()
    End Sub

    ''' <summary>
    ''' A utility command that forwards to the callee like the others. In the session context a
    ''' command can switch, open or close documents, which a document-context command cannot do
    ''' safely.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idDrawManager", CommandFlags.Session)>
    Public Sub idDrawManager()
        ' Control goes back to AutoCAD as soon as the callee returns. Whatever document state the
        ' callee leaves is the state AutoCAD has when the command ends.
        idMainExchangeLayers.idDrawManager()
    End Sub

End Class
End Namespace
