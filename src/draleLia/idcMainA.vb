Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports System.Security.Cryptography
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.Windows

Namespace draleLia
''' <summary>
''' AutoCAD finds these commands by reading the CommandMethod attributes when the assembly loads.
''' AutoCAD creates the class itself when a non-shared command method runs, so the class must keep a
''' public parameterless constructor; here it is the implicit one. The wrappers hold no state. Each
''' one forwards to the routine of the same name on idMainA, so all prompting and drawing happen
''' there.
''' </summary>
Public Class idcMainA

    ''' <summary>
    ''' The string in the attribute is the name typed at the command line; the method name is not.
    ''' Renaming a method changes nothing for users, but changing the string breaks every menu,
    ''' script or button that issues the old name. Command names are matched without regard to case,
    ''' so two strings that differ only in case would register the same command. Every name here
    ''' must stay unique, both in this class and against commands from other loaded assemblies.
    ''' </summary>
    <CommandMethod("idDrawA1", CommandFlags.Session)>
    Public Sub idDrawA1()
        ' CommandFlags.Session runs the command in the application context. There AutoCAD does not
        ' lock the active document for the command, so the called routine has to lock it before
        ' writing to the drawing database. Without the flag the command would run in the document
        ' context and get that lock automatically. Every entry in this class uses the same flag,
        ' so the same rule holds for every routine called here.
        idMainA.idDrawA1()
    End Sub
    ''' <summary>
    ''' Each entry has three parts that are kept in step by hand: the attribute string, the Sub name
    ''' and the member called on idMainA. Only the attribute string decides what the user types, and
    ''' only the call decides which routine runs. The Sub name only has to be unique inside this
    ''' class, as VB requires, so a new entry needs the same text in the attribute and in the call
    ''' for the pairing to hold.
    ''' </summary>
    <CommandMethod("idDrawA2", CommandFlags.Session)>
    Public Sub idDrawA2()
        ' The call is qualified with idMainA for a reason. Inside this class, an unqualified
        ' idDrawA2() would bind to this wrapper's own Sub idDrawA2, which would call itself again
        ' and again until the stack overflows. Keeping the type name in front of every call is
        ' what sends control out of this class to the routine that does the work.
        idMainA.idDrawA2()
    End Sub
    <CommandMethod("idDrawA3", CommandFlags.Session)>
    Public Sub idDrawA3()
        ' Nothing in any wrapper catches exceptions. Anything the routine throws passes straight
        ' through to AutoCAD. Error handling, any message to the user, and the release of any lock
        ' or transaction the routine opens therefore all have to happen inside idMainA, before
        ' control comes back here.
        idMainA.idDrawA3()
    End Sub
    ''' <summary>
    ''' The suffix after the underscore makes this a separate command from idDrawA3. Typing idDrawA3
    ''' never reaches it, and it calls its own routine, not the one behind idDrawA3.
    ''' </summary>
    <CommandMethod("idDrawA3_1", CommandFlags.Session)>
    Public Sub idDrawA3_1()
        idMainA.idDrawA3_1()
    End Sub
    ''' <summary>
    ''' idDrawA3_1 through idDrawA3_5 read like a family, but AutoCAD sees no relation between them
    ''' or with idDrawA3. Adding idDrawA3_6 takes a new attribute, a new Sub and a member
    ''' idMainA.idDrawA3_6. Without the member the file does not build. Without the attribute the
    ''' Sub exists but no command name reaches it.
    ''' </summary>
    <CommandMethod("idDrawA3_2", CommandFlags.Session)>
    Public Sub idDrawA3_2()
        idMainA.idDrawA3_2()
    End Sub
    <CommandMethod("idDrawA3_3", CommandFlags.Session)>
    Public Sub idDrawA3_3()
        idMainA.idDrawA3_3()
    End Sub
    <CommandMethod("idDrawA3_4", CommandFlags.Session)>
    Public Sub idDrawA3_4()
        idMainA.idDrawA3_4()
    End Sub
    <CommandMethod("idDrawA3_5", CommandFlags.Session)>
    Public Sub idDrawA3_5()
        idMainA.idDrawA3_5()
    End Sub
    <CommandMethod("idDrawA4", CommandFlags.Session)>
    Public Sub idDrawA4()
        ' AutoCAD invokes a command method with no arguments, so every Sub here is parameterless.
        ' Values the drawing needs, such as points, distances or choices, cannot be handed in
        ' through the wrapper. The routine has to obtain them itself once it is running.
        idMainA.idDrawA4()
    End Sub
    <CommandMethod("idDrawA5", CommandFlags.Session)>
    Public Sub idDrawA5()
        idMainA.idDrawA5()
    End Sub
    <CommandMethod("idDrawA6", CommandFlags.Session)>
    Public Sub idDrawA6()
        idMainA.idDrawA6()
    End Sub
    <CommandMethod("idDrawA7", CommandFlags.Session)>
    Public Sub idDrawA7()
        ' Digits in these names are ordinary characters. Typing idDrawA1 runs idDrawA1 and nothing
        ' else. It is not treated as a prefix of idDrawA10 to idDrawA19, and "idDrawA17" is
        ' matched as the whole string, never as the number 17.
        idMainA.idDrawA7()
    End Sub
    <CommandMethod("idDrawA8", CommandFlags.Session)>
    Public Sub idDrawA8()
        idMainA.idDrawA8()
    End Sub
    <CommandMethod("idDrawA9", CommandFlags.Session)>
    Public Sub idDrawA9()
        idMainA.idDrawA9()
    End Sub
    ''' <summary>
    ''' idDrawA11 is declared ahead of idDrawA10. Declaration order has no effect on registration or
    ''' on which routine a name reaches, so entries can be reordered freely.
    ''' </summary>
    <CommandMethod("idDrawA11", CommandFlags.Session)>
    Public Sub idDrawA11()
        idMainA.idDrawA11()
    End Sub
    ''' <summary>
    ''' "idDrawA10" has nine characters and "idDrawA100" further down has ten. The whole typed
    ''' string must match, so typing idDrawA10 reaches only this entry and never the one that
    ''' carries an extra trailing zero.
    ''' </summary>
    <CommandMethod("idDrawA10", CommandFlags.Session)>
    Public Sub idDrawA10()
        idMainA.idDrawA10()
    End Sub
    ''' <summary>
    ''' This is a distinct command from idDrawA11 above, kept apart only by the underscore suffix.
    ''' The pairing holds only because each attribute string matches its call.
    ''' </summary>
    <CommandMethod("idDrawA11_1", CommandFlags.Session)>
    Public Sub idDrawA11_1()
        idMainA.idDrawA11_1()
    End Sub

    ''' <summary>
    ''' Every wrapper, and the class itself, is Public. AutoCAD registers commands only from public
    ''' methods that carry the attribute. If one Sub were made Private or Friend, its command name
    ''' would stop being registered, yet the file would still build.
    ''' </summary>
    <CommandMethod("idDrawA12", CommandFlags.Session)>
    Public Sub idDrawA12()
        idMainA.idDrawA12()
    End Sub
    <CommandMethod("idDrawA13", CommandFlags.Session)>
    Public Sub idDrawA13()
        idMainA.idDrawA13()
    End Sub
    <CommandMethod("idDrawA14", CommandFlags.Session)>
    Public Sub idDrawA14()
        idMainA.idDrawA14()
    End Sub
    <CommandMethod("idDrawA15", CommandFlags.Session)>
    Public Sub idDrawA15()
        idMainA.idDrawA15()
    End Sub
    <CommandMethod("idDrawA16", CommandFlags.Session)>
    Public Sub idDrawA16()
        idMainA.idDrawA16()
    End Sub
    <CommandMethod("idDrawA17", CommandFlags.Session)>
    Public Sub idDrawA17()
        idMainA.idDrawA17()
    End Sub
    <CommandMethod("idDrawA18", CommandFlags.Session)>
    Public Sub idDrawA18()
        idMainA.idDrawA18()
    End Sub
    <CommandMethod("idDrawA19", CommandFlags.Session)>
    Public Sub idDrawA19()
        idMainA.idDrawA19()
    End Sub
    <CommandMethod("idDrawA20", CommandFlags.Session)>
    Public Sub idDrawA20()
        ' AutoCAD does not start a transaction for a command in either context. Opening,
        ' committing and disposing any transaction on the drawing database is left to the routine
        ' behind this call, alongside the document lock that the Session flag makes necessary.
        idMainA.idDrawA20()
    End Sub
    <CommandMethod("idDrawA21", CommandFlags.Session)>
    Public Sub idDrawA21()
        idMainA.idDrawA21()
    End Sub
    <CommandMethod("idDrawA22", CommandFlags.Session)>
    Public Sub idDrawA22()
        idMainA.idDrawA22()
    End Sub
    <CommandMethod("idDrawA23", CommandFlags.Session)>
    Public Sub idDrawA23()
        ' With the Session flag, a change to the drawing needs a lock from Document.LockDocument
        ' around it. The lock lasts until the returned DocumentLock is disposed. A Using block
        ' around the writes releases it even when the routine throws part way through.
        idMainA.idDrawA23()
    End Sub
    <CommandMethod("idDrawA24", CommandFlags.Session)>
    Public Sub idDrawA24()
        idMainA.idDrawA24()
    End Sub
    <CommandMethod("idDrawA25", CommandFlags.Session)>
    Public Sub idDrawA25()
        idMainA.idDrawA25()
    End Sub
    <CommandMethod("idDrawA26", CommandFlags.Session)>
    Public Sub idDrawA26()
        idMainA.idDrawA26()
    End Sub
    <CommandMethod("idDrawA27", CommandFlags.Session)>
    Public Sub idDrawA27()
        idMainA.idDrawA27()
    End Sub
    <CommandMethod("idDrawA28", CommandFlags.Session)>
    Public Sub idDrawA28()
        idMainA.idDrawA28()
    End Sub
    <CommandMethod("idDrawA29", CommandFlags.Session)>
    Public Sub idDrawA29()
        idMainA.idDrawA29()
    End Sub
    <CommandMethod("idDrawA30", CommandFlags.Session)>
    Public Sub idDrawA30()
        idMainA.idDrawA30()
    End Sub
    <CommandMethod("idDrawA31", CommandFlags.Session)>
    Public Sub idDrawA31()
        idMainA.idDrawA31()
    End Sub
    <CommandMethod("idDrawA32", CommandFlags.Session)>
    Public Sub idDrawA32()
        idMainA.idDrawA32()
    End Sub
    ''' <summary>
    ''' The compiler checks only the call side of an entry. It fails if idMainA has no idDrawA33,
    ''' but it never reads the attribute string. A slip such as "idDrawA3" here would still build:
    ''' it would register the same name as the entry near the top, and this command's own name would
    ''' then reach nothing.
    ''' </summary>
    <CommandMethod("idDrawA33", CommandFlags.Session)>
    Public Sub idDrawA33()
        idMainA.idDrawA33()
    End Sub
    <CommandMethod("idDrawA34", CommandFlags.Session)>
    Public Sub idDrawA34()
        idMainA.idDrawA34()
    End Sub
    <CommandMethod("idDrawA35", CommandFlags.Session)>
    Public Sub idDrawA35()
        idMainA.idDrawA35()
    End Sub
    <CommandMethod("idDrawA36", CommandFlags.Session)>
    Public Sub idDrawA36()
        idMainA.idDrawA36()
    End Sub
    <CommandMethod("idDrawA37", CommandFlags.Session)>
    Public Sub idDrawA37()
        idMainA.idDrawA37()
    End Sub
    <CommandMethod("idDrawA38", CommandFlags.Session)>
    Public Sub idDrawA38()
        idMainA.idDrawA38()
    End Sub
    <CommandMethod("idDrawA39", CommandFlags.Session)>
    Public Sub idDrawA39()
        idMainA.idDrawA39()
    End Sub
    <CommandMethod("idDrawA40", CommandFlags.Session)>
    Public Sub idDrawA40()
        idMainA.idDrawA40()
    End Sub
    <CommandMethod("idDrawA41", CommandFlags.Session)>
    Public Sub idDrawA41()
        idMainA.idDrawA41()
    End Sub
    <CommandMethod("idDrawA42", CommandFlags.Session)>
    Public Sub idDrawA42()
        idMainA.idDrawA42()
    End Sub
    <CommandMethod("idDrawA43", CommandFlags.Session)>
    Public Sub idDrawA43()
        idMainA.idDrawA43()
    End Sub
    <CommandMethod("idDrawA44", CommandFlags.Session)>
    Public Sub idDrawA44()
        idMainA.idDrawA44()
    End Sub
    <CommandMethod("idDrawA45", CommandFlags.Session)>
    Public Sub idDrawA45()
        idMainA.idDrawA45()
    End Sub
    <CommandMethod("idDrawA46", CommandFlags.Session)>
    Public Sub idDrawA46()
        idMainA.idDrawA46()
    End Sub
    <CommandMethod("idDrawA47", CommandFlags.Session)>
    Public Sub idDrawA47()
        idMainA.idDrawA47()
    End Sub
    <CommandMethod("idDrawA48", CommandFlags.Session)>
    Public Sub idDrawA48()
        idMainA.idDrawA48()
    End Sub
    <CommandMethod("idDrawA49", CommandFlags.Session)>
    Public Sub idDrawA49()
        idMainA.idDrawA49()
    End Sub
    <CommandMethod("idDrawA50", CommandFlags.Session)>
    Public Sub idDrawA50()
        idMainA.idDrawA50()
    End Sub
    <CommandMethod("idDrawA51", CommandFlags.Session)>
    Public Sub idDrawA51()
        idMainA.idDrawA51()
    End Sub
    <CommandMethod("idDrawA52", CommandFlags.Session)>
    Public Sub idDrawA52()
        ' If this call named idMainA.idDrawA52_1 by mistake, typing either idDrawA52 or
        ' idDrawA52_1 would run the same routine, and nothing in this file would reach
        ' idMainA.idDrawA52. The attribute and the call have to be read together whenever an entry
        ' is copied to make a new one.
        idMainA.idDrawA52()
    End Sub
    ''' <summary>
    ''' Like the other underscore names, idDrawA52_1 is its own command alongside idDrawA52.
    ''' </summary>
    <CommandMethod("idDrawA52_1", CommandFlags.Session)>
    Public Sub idDrawA52_1()
        idMainA.idDrawA52_1()
    End Sub
    <CommandMethod("idDrawA53", CommandFlags.Session)>
    Public Sub idDrawA53()
        idMainA.idDrawA53()
    End Sub
    <CommandMethod("idDrawA54", CommandFlags.Session)>
    Public Sub idDrawA54()
        idMainA.idDrawA54()
    End Sub
    <CommandMethod("idDrawA55", CommandFlags.Session)>
    Public Sub idDrawA55()
        idMainA.idDrawA55()
    End Sub
    ''' <summary>
    ''' The command starts when AutoCAD calls this wrapper and ends when the call below returns. Any
    ''' prompting the routine does happens inside that call, so the command stays active through a
    ''' sequence of prompts until the routine finishes or gives up on a cancel.
    ''' </summary>
    <CommandMethod("idDrawA56", CommandFlags.Session)>
    Public Sub idDrawA56()
        idMainA.idDrawA56()
    End Sub
    <CommandMethod("idDrawA57", CommandFlags.Session)>
    Public Sub idDrawA57()
        idMainA.idDrawA57()
    End Sub
    <CommandMethod("idDrawA58", CommandFlags.Session)>
    Public Sub idDrawA58()
        idMainA.idDrawA58()
    End Sub
    <CommandMethod("idDrawA59", CommandFlags.Session)>
    Public Sub idDrawA59()
        idMainA.idDrawA59()
    End Sub
    ''' <summary>
    ''' idDrawA59_1 is registered beside idDrawA59 as a separate command with its own routine.
    ''' </summary>
    <CommandMethod("idDrawA59_1", CommandFlags.Session)>
    Public Sub idDrawA59_1()
        idMainA.idDrawA59_1()
    End Sub
    <CommandMethod("idDrawA60", CommandFlags.Session)>
    Public Sub idDrawA60()
        idMainA.idDrawA60()
    End Sub
    <CommandMethod("idDrawA61", CommandFlags.Session)>
    Public Sub idDrawA61()
        idMainA.idDrawA61()
    End Sub
    <CommandMethod("idDrawA62", CommandFlags.Session)>
    Public Sub idDrawA62()
        idMainA.idDrawA62()
    End Sub
    <CommandMethod("idDrawA63", CommandFlags.Session)>
    Public Sub idDrawA63()
        idMainA.idDrawA63()
    End Sub
    <CommandMethod("idDrawA64", CommandFlags.Session)>
    Public Sub idDrawA64()
        idMainA.idDrawA64()
    End Sub
    <CommandMethod("idDrawA65", CommandFlags.Session)>
    Public Sub idDrawA65()
        idMainA.idDrawA65()
    End Sub
    <CommandMethod("idDrawA66", CommandFlags.Session)>
    Public Sub idDrawA66()
        idMainA.idDrawA66()
    End Sub
    <CommandMethod("idDrawA67", CommandFlags.Session)>
    Public Sub idDrawA67()
        idMainA.idDrawA67()
    End Sub
    <CommandMethod("idDrawA68", CommandFlags.Session)>
    Public Sub idDrawA68()
        idMainA.idDrawA68()
    End Sub
    <CommandMethod("idDrawA69", CommandFlags.Session)>
    Public Sub idDrawA69()
        idMainA.idDrawA69()
    End Sub
    <CommandMethod("idDrawA70", CommandFlags.Session)>
    Public Sub idDrawA70()
        idMainA.idDrawA70()
    End Sub
    <CommandMethod("idDrawA71", CommandFlags.Session)>
    Public Sub idDrawA71()
        idMainA.idDrawA71()
    End Sub
    <CommandMethod("idDrawA72", CommandFlags.Session)>
    Public Sub idDrawA72()
        idMainA.idDrawA72()
    End Sub
    <CommandMethod("idDrawA73", CommandFlags.Session)>
    Public Sub idDrawA73()
        idMainA.idDrawA73()
    End Sub
    <CommandMethod("idDrawA74", CommandFlags.Session)>
    Public Sub idDrawA74()
        idMainA.idDrawA74()
    End Sub
    <CommandMethod("idDrawA75", CommandFlags.Session)>
    Public Sub idDrawA75()
        idMainA.idDrawA75()
    End Sub
    <CommandMethod("idDrawA76", CommandFlags.Session)>
    Public Sub idDrawA76()
        idMainA.idDrawA76()
    End Sub
    <CommandMethod("idDrawA77", CommandFlags.Session)>
    Public Sub idDrawA77()
        idMainA.idDrawA77()
    End Sub
    <CommandMethod("idDrawA78", CommandFlags.Session)>
    Public Sub idDrawA78()
        idMainA.idDrawA78()
    End Sub
    <CommandMethod("idDrawA79", CommandFlags.Session)>
    Public Sub idDrawA79()
        idMainA.idDrawA79()
    End Sub
    ''' <summary>
    ''' CommandFlags is a flags enumeration, so further options are joined with Or, for example
    ''' CommandFlags.Session Or CommandFlags.UsePickSet. Changing the flags on one attribute changes
    ''' the context of that one command only. Every other entry keeps running in the application
    ''' context.
    ''' </summary>
    <CommandMethod("idDrawA80", CommandFlags.Session)>
    Public Sub idDrawA80()
        idMainA.idDrawA80()
    End Sub
    <CommandMethod("idDrawA81", CommandFlags.Session)>
    Public Sub idDrawA81()
        idMainA.idDrawA81()
    End Sub
    <CommandMethod("idDrawA82", CommandFlags.Session)>
    Public Sub idDrawA82()
        idMainA.idDrawA82()
    End Sub
    <CommandMethod("idDrawA83", CommandFlags.Session)>
    Public Sub idDrawA83()
        idMainA.idDrawA83()
    End Sub
    <CommandMethod("idDrawA84", CommandFlags.Session)>
    Public Sub idDrawA84()
        idMainA.idDrawA84()
    End Sub
    <CommandMethod("idDrawA85", CommandFlags.Session)>
    Public Sub idDrawA85()
        idMainA.idDrawA85()
    End Sub
    <CommandMethod("idDrawA86", CommandFlags.Session)>
    Public Sub idDrawA86()
        idMainA.idDrawA86()
    End Sub
    <CommandMethod("idDrawA87", CommandFlags.Session)>
    Public Sub idDrawA87()
        idMainA.idDrawA87()
    End Sub
    <CommandMethod("idDrawA88", CommandFlags.Session)>
    Public Sub idDrawA88()
        idMainA.idDrawA88()
    End Sub
    <CommandMethod("idDrawA89", CommandFlags.Session)>
    Public Sub idDrawA89()
        idMainA.idDrawA89()
    End Sub
    <CommandMethod("idDrawA90", CommandFlags.Session)>
    Public Sub idDrawA90()
        idMainA.idDrawA90()
    End Sub
    <CommandMethod("idDrawA91", CommandFlags.Session)>
    Public Sub idDrawA91()
        idMainA.idDrawA91()
    End Sub
    <CommandMethod("idDrawA92", CommandFlags.Session)>
    Public Sub idDrawA92()
        idMainA.idDrawA92()
    End Sub
    <CommandMethod("idDrawA93", CommandFlags.Session)>
    Public Sub idDrawA93()
        idMainA.idDrawA93()
    End Sub
    <CommandMethod("idDrawA94", CommandFlags.Session)>
    Public Sub idDrawA94()
        idMainA.idDrawA94()
    End Sub
    <CommandMethod("idDrawA95", CommandFlags.Session)>
    Public Sub idDrawA95()
        idMainA.idDrawA95()
    End Sub
    <CommandMethod("idDrawA96", CommandFlags.Session)>
    Public Sub idDrawA96()
        idMainA.idDrawA96()
    End Sub
    <CommandMethod("idDrawA97", CommandFlags.Session)>
    Public Sub idDrawA97()
        idMainA.idDrawA97()
    End Sub
    <CommandMethod("idDrawA98", CommandFlags.Session)>
    Public Sub idDrawA98()
        idMainA.idDrawA98()
    End Sub
    <CommandMethod("idDrawA99", CommandFlags.Session)>
    Public Sub idDrawA99()
        idMainA.idDrawA99()
    End Sub
    <CommandMethod("idDrawA100", CommandFlags.Session)>
    Public Sub idDrawA100()
        idMainA.idDrawA100()
    End Sub
    <CommandMethod("idDrawA101", CommandFlags.Session)>
    Public Sub idDrawA101()
        idMainA.idDrawA101()
    End Sub
    <CommandMethod("idDrawA102", CommandFlags.Session)>
    Public Sub idDrawA102()
        idMainA.idDrawA102()
    End Sub
    <CommandMethod("idDrawA103", CommandFlags.Session)>
    Public Sub idDrawA103()
        idMainA.idDrawA103()
    End Sub
    <CommandMethod("idDrawA104", CommandFlags.Session)>
    Public Sub idDrawA104()
        idMainA.idDrawA104()
    End Sub
    ''' <summary>
    ''' No idMainA instance is created here, because the call goes through the type name itself.
    ''' Anything the routine keeps from one run to the next therefore lives on idMainA, not on the
    ''' idcMainA instance that AutoCAD builds to call this method.
    ''' </summary>
    <CommandMethod("idDrawA105", CommandFlags.Session)>
    Public Sub idDrawA105()
        idMainA.idDrawA105()
    End Sub
    <CommandMethod("idDrawA106", CommandFlags.Session)>
    Public Sub idDrawA106()
        idMainA.idDrawA106()
    End Sub
    <CommandMethod("idDrawA107", CommandFlags.Session)>
    Public Sub idDrawA107()
        idMainA.idDrawA107()
    End Sub
    <CommandMethod("idDrawA108", CommandFlags.Session)>
    Public Sub idDrawA108()
        idMainA.idDrawA108()
    End Sub
    <CommandMethod("idDrawA109", CommandFlags.Session)>
    Public Sub idDrawA109()
        idMainA.idDrawA109()
    End Sub
    <CommandMethod("idDrawA110", CommandFlags.Session)>
    Public Sub idDrawA110()
        idMainA.idDrawA110()
    End Sub
    <CommandMethod("idDrawA111", CommandFlags.Session)>
    Public Sub idDrawA111()
        idMainA.idDrawA111()
    End Sub
    <CommandMethod("idDrawA112", CommandFlags.Session)>
    Public Sub idDrawA112()
        idMainA.idDrawA112()
    End Sub
    <CommandMethod("idDrawA113", CommandFlags.Session)>
    Public Sub idDrawA113()
        idMainA.idDrawA113()
    End Sub
    <CommandMethod("idDrawA114", CommandFlags.Session)>
    Public Sub idDrawA114()
        idMainA.idDrawA114()
    End Sub
    <CommandMethod("idDrawA115", CommandFlags.Session)>
    Public Sub idDrawA115()
        idMainA.idDrawA115()
    End Sub
    <CommandMethod("idDrawA116", CommandFlags.Session)>
    Public Sub idDrawA116()
        idMainA.idDrawA116()
    End Sub
    <CommandMethod("idDrawA117", CommandFlags.Session)>
    Public Sub idDrawA117()
        idMainA.idDrawA117()
    End Sub
    <CommandMethod("idDrawA118", CommandFlags.Session)>
    Public Sub idDrawA118()
        idMainA.idDrawA118()
    End Sub
    <CommandMethod("idDrawA119", CommandFlags.Session)>
    Public Sub idDrawA119()
        idMainA.idDrawA119()
    End Sub
    <CommandMethod("idDrawA120", CommandFlags.Session)>
    Public Sub idDrawA120()
        idMainA.idDrawA120()
    End Sub
    <CommandMethod("idDrawA121", CommandFlags.Session)>
    Public Sub idDrawA121()
        idMainA.idDrawA121()
    End Sub
    <CommandMethod("idDrawA122", CommandFlags.Session)>
    Public Sub idDrawA122()
        idMainA.idDrawA122()
    End Sub
    <CommandMethod("idDrawA123", CommandFlags.Session)>
    Public Sub idDrawA123()
        idMainA.idDrawA123()
    End Sub
    <CommandMethod("idDrawA124", CommandFlags.Session)>
    Public Sub idDrawA124()
        idMainA.idDrawA124()
    End Sub
    <CommandMethod("idDrawA125", CommandFlags.Session)>
    Public Sub idDrawA125()
        idMainA.idDrawA125()
    End Sub
    <CommandMethod("idDrawA126", CommandFlags.Session)>
    Public Sub idDrawA126()
        idMainA.idDrawA126()
    End Sub
    <CommandMethod("idDrawA127", CommandFlags.Session)>
    Public Sub idDrawA127()
        idMainA.idDrawA127()
    End Sub
    <CommandMethod("idDrawA128", CommandFlags.Session)>
    Public Sub idDrawA128()
        idMainA.idDrawA128()
    End Sub
    <CommandMethod("idDrawA129", CommandFlags.Session)>
    Public Sub idDrawA129()
        ' Because command names are compared without regard to case, typing IDDRAWA129 or
        ' iddrawa129 at the command line lands here. A new entry named "IDDRAWA130", for example,
        ' would collide with idDrawA130 above even though the two strings differ in VB.
        idMainA.idDrawA129()
    End Sub
    <CommandMethod("idDrawA130", CommandFlags.Session)>
    Public Sub idDrawA130()
        idMainA.idDrawA130()
    End Sub
    <CommandMethod("idDrawA131", CommandFlags.Session)>
    Public Sub idDrawA131()
        idMainA.idDrawA131()
    End Sub
    <CommandMethod("idDrawA132", CommandFlags.Session)>
    Public Sub idDrawA132()
        idMainA.idDrawA132()
    End Sub
    <CommandMethod("idDrawA133", CommandFlags.Session)>
    Public Sub idDrawA133()
        idMainA.idDrawA133()
    End Sub
    <CommandMethod("idDrawA134", CommandFlags.Session)>
    Public Sub idDrawA134()
        idMainA.idDrawA134()
    End Sub
    <CommandMethod("idDrawA135", CommandFlags.Session)>
    Public Sub idDrawA135()
        idMainA.idDrawA135()
    End Sub
    <CommandMethod("idDrawA136", CommandFlags.Session)>
    Public Sub idDrawA136()
        idMainA.idDrawA136()
    End Sub
    <CommandMethod("idDrawA137", CommandFlags.Session)>
    Public Sub idDrawA137()
        idMainA.idDrawA137()
    End Sub
    <CommandMethod("idDrawA138", CommandFlags.Session)>
    Public Sub idDrawA138()
        idMainA.idDrawA138()
    End Sub
    <CommandMethod("idDrawA139", CommandFlags.Session)>
    Public Sub idDrawA139()
        idMainA.idDrawA139()
    End Sub
    <CommandMethod("idDrawA140", CommandFlags.Session)>
    Public Sub idDrawA140()
        idMainA.idDrawA140()
    End Sub
    <CommandMethod("idDrawA141", CommandFlags.Session)>
    Public Sub idDrawA141()
        idMainA.idDrawA141()
    End Sub
    <CommandMethod("idDrawA142", CommandFlags.Session)>
    Public Sub idDrawA142()
        idMainA.idDrawA142()
    End Sub
    <CommandMethod("idDrawA143", CommandFlags.Session)>
    Public Sub idDrawA143()
        idMainA.idDrawA143()
    End Sub
    <CommandMethod("idDrawA144", CommandFlags.Session)>
    Public Sub idDrawA144()
        idMainA.idDrawA144()
    End Sub
    <CommandMethod("idDrawA145", CommandFlags.Session)>
    Public Sub idDrawA145()
        idMainA.idDrawA145()
    End Sub
    <CommandMethod("idDrawA146", CommandFlags.Session)>
    Public Sub idDrawA146()
        idMainA.idDrawA146()
    End Sub
    <CommandMethod("idDrawA147", CommandFlags.Session)>
    Public Sub idDrawA147()
        idMainA.idDrawA147()
    End Sub
    <CommandMethod("idDrawA148", CommandFlags.Session)>
    Public Sub idDrawA148()
        idMainA.idDrawA148()
    End Sub
    <CommandMethod("idDrawA149", CommandFlags.Session)>
    Public Sub idDrawA149()
        idMainA.idDrawA149()
    End Sub
    <CommandMethod("idDrawA150", CommandFlags.Session)>
    Public Sub idDrawA150()
        idMainA.idDrawA150()
    End Sub
    <CommandMethod("idDrawA151", CommandFlags.Session)>
    Public Sub idDrawA151()
        idMainA.idDrawA151()
    End Sub
    <CommandMethod("idDrawA152", CommandFlags.Session)>
    Public Sub idDrawA152()
        idMainA.idDrawA152()
    End Sub
    <CommandMethod("idDrawA153", CommandFlags.Session)>
    Public Sub idDrawA153()
        idMainA.idDrawA153()
    End Sub
    <CommandMethod("idDrawA154", CommandFlags.Session)>
    Public Sub idDrawA154()
        idMainA.idDrawA154()
    End Sub
    <CommandMethod("idDrawA155", CommandFlags.Session)>
    Public Sub idDrawA155()
        idMainA.idDrawA155()
    End Sub
    <CommandMethod("idDrawA156", CommandFlags.Session)>
    Public Sub idDrawA156()
        idMainA.idDrawA156()
    End Sub
    <CommandMethod("idDrawA157", CommandFlags.Session)>
    Public Sub idDrawA157()
        idMainA.idDrawA157()
    End Sub
    <CommandMethod("idDrawA158", CommandFlags.Session)>
    Public Sub idDrawA158()
        idMainA.idDrawA158()
    End Sub
    <CommandMethod("idDrawA159", CommandFlags.Session)>
    Public Sub idDrawA159()
        idMainA.idDrawA159()
    End Sub
    <CommandMethod("idDrawA160", CommandFlags.Session)>
    Public Sub idDrawA160()
        idMainA.idDrawA160()
    End Sub
    <CommandMethod("idDrawA161", CommandFlags.Session)>
    Public Sub idDrawA161()
        idMainA.idDrawA161()
    End Sub
    <CommandMethod("idDrawA162", CommandFlags.Session)>
    Public Sub idDrawA162()
        idMainA.idDrawA162()
    End Sub
    <CommandMethod("idDrawA163", CommandFlags.Session)>
    Public Sub idDrawA163()
        idMainA.idDrawA163()
    End Sub
    <CommandMethod("idDrawA164", CommandFlags.Session)>
    Public Sub idDrawA164()
        idMainA.idDrawA164()
    End Sub
    <CommandMethod("idDrawA165", CommandFlags.Session)>
    Public Sub idDrawA165()
        idMainA.idDrawA165()
    End Sub
    <CommandMethod("idDrawA166", CommandFlags.Session)>
    Public Sub idDrawA166()
        idMainA.idDrawA166()
    End Sub
    <CommandMethod("idDrawA167", CommandFlags.Session)>
    Public Sub idDrawA167()
        idMainA.idDrawA167()
    End Sub
    <CommandMethod("idDrawA168", CommandFlags.Session)>
    Public Sub idDrawA168()
        idMainA.idDrawA168()
    End Sub
    <CommandMethod("idDrawA169", CommandFlags.Session)>
    Public Sub idDrawA169()
        idMainA.idDrawA169()
    End Sub
    <CommandMethod("idDrawA170", CommandFlags.Session)>
    Public Sub idDrawA170()
        idMainA.idDrawA170()
    End Sub
    <CommandMethod("idDrawA171", CommandFlags.Session)>
    Public Sub idDrawA171()
        idMainA.idDrawA171()
    End Sub
    <CommandMethod("idDrawA172", CommandFlags.Session)>
    Public Sub idDrawA172()
        idMainA.idDrawA172()
    End Sub
    <CommandMethod("idDrawA173", CommandFlags.Session)>
    Public Sub idDrawA173()
        idMainA.idDrawA173()
    End Sub
    <CommandMethod("idDrawA174", CommandFlags.Session)>
    Public Sub idDrawA174()
        idMainA.idDrawA174()
    End Sub
    <CommandMethod("idDrawA175", CommandFlags.Session)>
    Public Sub idDrawA175()
        idMainA.idDrawA175()
    End Sub
    <CommandMethod("idDrawA176", CommandFlags.Session)>
    Public Sub idDrawA176()
        idMainA.idDrawA176()
    End Sub
    <CommandMethod("idDrawA177", CommandFlags.Session)>
    Public Sub idDrawA177()
        idMainA.idDrawA177()
    End Sub
    <CommandMethod("idDrawA178", CommandFlags.Session)>
    Public Sub idDrawA178()
        idMainA.idDrawA178()
    End Sub
    <CommandMethod("idDrawA179", CommandFlags.Session)>
    Public Sub idDrawA179()
        ' The plain numbered run ends here, and the entries that follow reuse 161 to 168 with a
        ' leading zero. Repeating a string already listed would register the same name twice.
        ' Putting a zero in front makes a distinct name, as the next entries show.
        idMainA.idDrawA179()
    End Sub
    ''' <summary>
    ''' The leading zero is part of the name. "idDrawA0161" is a different command from "idDrawA161"
    ''' above, and each calls its own routine. Dropping the zero would register the same name twice.
    ''' </summary>
    <CommandMethod("idDrawA0161", CommandFlags.Session)>
    Public Sub idDrawA0161()
        idMainA.idDrawA0161()
    End Sub
    <CommandMethod("idDrawA0162", CommandFlags.Session)>
    Public Sub idDrawA0162()
        ' "idDrawA0162" has eleven characters and "idDrawA162" has ten, so neither ever matches
        ' the other when typed. This wrapper calls idMainA.idDrawA0162, a separate member from the
        ' idMainA.idDrawA162 called further up.
        idMainA.idDrawA0162()
    End Sub
    <CommandMethod("idDrawA0163", CommandFlags.Session)>
    Public Sub idDrawA0163()
        idMainA.idDrawA0163()
    End Sub
    <CommandMethod("idDrawA0164", CommandFlags.Session)>
    Public Sub idDrawA0164()
        idMainA.idDrawA0164()
    End Sub
    <CommandMethod("idDrawA0165", CommandFlags.Session)>
    Public Sub idDrawA0165()
        idMainA.idDrawA0165()
    End Sub
    <CommandMethod("idDrawA0166", CommandFlags.Session)>
    Public Sub idDrawA0166()
        idMainA.idDrawA0166()
    End Sub
    <CommandMethod("idDrawA0167", CommandFlags.Session)>
    Public Sub idDrawA0167()
        idMainA.idDrawA0167()
    End Sub
    <CommandMethod("idDrawA0168", CommandFlags.Session)>
    Public Sub idDrawA0168()
        idMainA.idDrawA0168()
    End Sub

    ''' <summary>
    ''' This entry is registered the same way as the numbered ones, in the session context. The same
    ''' rule applies: the called routine locks the document itself before changing the drawing.
    ''' </summary>
    <CommandMethod("idDrawADCoff", CommandFlags.Session)>
    Public Sub idDrawADCoff()
        ' Here, as in every entry, the attribute string and the called member carry the same text,
        ' idDrawADCoff. The name breaks the numbering, so no numbered entry can be confused with
        ' it, and it can be moved anywhere in the class without effect.
        idMainA.idDrawADCoff()
    End Sub
End Class
End Namespace
