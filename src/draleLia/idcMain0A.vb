Imports Autodesk.AutoCAD.Runtime
Namespace draleLia
''' <summary>
''' Each public method here is a command entry point that AutoCAD finds through its CommandMethod
''' attribute when the assembly is loaded. The methods are not Shared, so AutoCAD creates an
''' instance of this class for each document before calling them. The class has no fields, so that
''' instance holds no state and no command here can affect another.
''' </summary>
Public Class idcMain0A
    ''' <summary>
    ''' The string in the attribute is the name the user types, and AutoCAD matches it without
    ''' regard to case. The method name has no part in that match. Changing the string breaks any
    ''' menu, script or macro that calls the old name. Every name must stay unique among the loaded
    ''' commands, including names that differ only in case.
    ''' </summary>
    <CommandMethod("idDraw0A1", CommandFlags.Session)>
    Public Sub idDraw0A1()
        ' The body is a single call with no arguments, so this class acts only as a table of
        ' names. Prompts, selection and drawing all happen inside the matching idMain0A member.
        ' Any exception it throws passes straight through this method to AutoCAD, because nothing
        ' here catches it.
        idMain0A.idDraw0A1()
    End Sub
    ''' <summary>
    ''' CommandFlags.Session makes AutoCAD run this command in the application context instead of
    ''' the active document's context. The drawing is therefore not locked for it, and a called
    ''' member that writes to a drawing database needs its own document lock. Dropping the flag from
    ''' one entry changes that for that command alone.
    ''' </summary>
    <CommandMethod("idDraw0A2", CommandFlags.Session)>
    Public Sub idDraw0A2()
        ' The call names idMain0A directly and builds no object, so each target has to be
        ' reachable without an instance, as a Shared member or a module member. Using the same
        ' name on both sides is what lets a maintainer find the target from the command.
        idMain0A.idDraw0A2()
    End Sub
    ''' <summary>
    ''' Session is the only flag given. Modal is the zero value of CommandFlags, so every command
    ''' here is modal and cannot start transparently while another command is waiting for input.
    ''' Adding Transparent would change that only for the entry that carries it.
    ''' </summary>
    <CommandMethod("idDraw0A3", CommandFlags.Session)>
    Public Sub idDraw0A3()
        ' AutoCAD invokes a command method with no arguments, so each entry stays a parameterless
        ' Sub. Giving one a parameter would leave AutoCAD unable to call it, so the target has to
        ' gather any input itself through prompts.
        idMain0A.idDraw0A3()
    End Sub
    ''' <summary>
    ''' Names with a suffix, such as idDraw0A3_1, are separate commands, each with its own idMain0A
    ''' member. They are not options of idDraw0A3, and typing idDraw0A3 never reaches them.
    ''' </summary>
    <CommandMethod("idDraw0A3_1", CommandFlags.Session)>
    Public Sub idDraw0A3_1()
        ' Tracing a call: typing IDDRAW0A3_1 matches the attribute string idDraw0A3_1 without
        ' regard to case. AutoCAD then calls this instance method, and the single statement hands
        ' control to idMain0A.idDraw0A3_1, whose return ends the command.
        idMain0A.idDraw0A3_1()
    End Sub
    <CommandMethod("idDraw0A3_2", CommandFlags.Session)>
    Public Sub idDraw0A3_2()
        ' UsePickSet is not among the flags, so objects picked before the command starts are not
        ' passed in as an implied selection. Any selection the target needs has to come from its
        ' own prompts.
        idMain0A.idDraw0A3_2()
    End Sub
    <CommandMethod("idDraw0A3_3", CommandFlags.Session)>
    Public Sub idDraw0A3_3()
        ' No check comes before the call, not even for an open drawing. Every condition the
        ' command needs, and what happens when one is missing, is decided inside the target.
        idMain0A.idDraw0A3_3()
    End Sub
    <CommandMethod("idDraw0A3_4", CommandFlags.Session)>
    Public Sub idDraw0A3_4()
        ' Renaming this VB method leaves the command unchanged, since AutoCAD reads only the
        ' attribute string. Renaming the target means changing this one call, and the typed name
        ' still follows the attribute.
        idMain0A.idDraw0A3_4()
    End Sub
    <CommandMethod("idDraw0A3_5", CommandFlags.Session)>
    Public Sub idDraw0A3_5()
        ' The suffixed entries sit next to idDraw0A3 only by placement and share no code or data
        ' with it here. Removing idDraw0A3 would leave idDraw0A3_1 through idDraw0A3_5 working as
        ' long as their own targets exist.
        idMain0A.idDraw0A3_5()
    End Sub
    <CommandMethod("idDraw0A4", CommandFlags.Session)>
    Public Sub idDraw0A4()
        ' Numbered entries resume here after the suffixed ones. A gap or jump in the numbers would
        ' have no effect at run time, because each name is registered on its own and nothing here
        ' iterates over them.
        idMain0A.idDraw0A4()
    End Sub
    <CommandMethod("idDraw0A5", CommandFlags.Session)>
    Public Sub idDraw0A5()
        ' This method holds no local state, so running idDraw0A5 twice in a row, or in two
        ' drawings, starts from the same point each time. Anything remembered between runs has to
        ' be kept by the target.
        idMain0A.idDraw0A5()
    End Sub
    <CommandMethod("idDraw0A6", CommandFlags.Session)>
    Public Sub idDraw0A6()
        ' The attribute argument has to be a constant string known at compile time, so command
        ' names cannot be built or changed at run time through this class. A different name means
        ' editing the attribute and rebuilding.
        idMain0A.idDraw0A6()
    End Sub
    <CommandMethod("idDraw0A7", CommandFlags.Session)>
    Public Sub idDraw0A7()
        idMain0A.idDraw0A7()
    End Sub
    <CommandMethod("idDraw0A8", CommandFlags.Session)>
    Public Sub idDraw0A8()
        ' With the Session flag the active document can change while the command runs. A target
        ' that reads the active document more than once may therefore see different drawings; this
        ' wrapper reads none.
        idMain0A.idDraw0A8()
    End Sub
    <CommandMethod("idDraw0A9", CommandFlags.Session)>
    Public Sub idDraw0A9()
        idMain0A.idDraw0A9()
    End Sub
    ''' <summary>
    ''' idDraw0A11 is declared before idDraw0A10. The order of declaration has no effect, because
    ''' commands are found by their attribute and not by position. Entries can be moved or sorted
    ''' without changing which command runs what.
    ''' </summary>
    <CommandMethod("idDraw0A11", CommandFlags.Session)>
    Public Sub idDraw0A11()
        ' idDraw0A11, idDraw0A11_1 and idDraw0A1 share leading characters, but AutoCAD matches the
        ' whole typed name. Typing idDraw0A1 runs only the first entry in the class, never this
        ' one.
        idMain0A.idDraw0A11()
    End Sub
    <CommandMethod("idDraw0A10", CommandFlags.Session)>
    Public Sub idDraw0A10()
        ' This entry and idDraw0A11 above each forward to the member with the same name. Swapping
        ' the two calls by mistake would make each typed name run the other's code, and nothing in
        ' the attributes would reveal it.
        idMain0A.idDraw0A10()
    End Sub
    ''' <summary>
    ''' idDraw0A11_1 is a separate command from idDraw0A11 and calls its own idMain0A member.
    ''' </summary>
    <CommandMethod("idDraw0A11_1", CommandFlags.Session)>
    Public Sub idDraw0A11_1()
        ' A search for idDraw0A11 also finds this line because of the shared prefix. Each of the
        ' two must be changed on its own terms, since they call different members.
        idMain0A.idDraw0A11_1()
    End Sub
    <CommandMethod("idDraw0A12", CommandFlags.Session)>
    Public Sub idDraw0A12()
        ' From here on the entries follow one pattern. A new numbered command can go anywhere in
        ' the class, but placing it in sequence keeps the attribute string, method name and target
        ' easy to compare by eye.
        idMain0A.idDraw0A12()
    End Sub
    <CommandMethod("idDraw0A13", CommandFlags.Session)>
    Public Sub idDraw0A13()
        idMain0A.idDraw0A13()
    End Sub
    <CommandMethod("idDraw0A14", CommandFlags.Session)>
    Public Sub idDraw0A14()
        idMain0A.idDraw0A14()
    End Sub
    <CommandMethod("idDraw0A15", CommandFlags.Session)>
    Public Sub idDraw0A15()
        ' The instance AutoCAD creates for the document is the one whose method runs here. Because
        ' the call goes to idMain0A by name, that instance is used for nothing beyond dispatch.
        idMain0A.idDraw0A15()
    End Sub
    <CommandMethod("idDraw0A16", CommandFlags.Session)>
    Public Sub idDraw0A16()
        idMain0A.idDraw0A16()
    End Sub
    <CommandMethod("idDraw0A17", CommandFlags.Session)>
    Public Sub idDraw0A17()
        idMain0A.idDraw0A17()
    End Sub
    <CommandMethod("idDraw0A18", CommandFlags.Session)>
    Public Sub idDraw0A18()
        idMain0A.idDraw0A18()
    End Sub
    <CommandMethod("idDraw0A19", CommandFlags.Session)>
    Public Sub idDraw0A19()
        ' An exception from the target ends the command at this point with nothing further done
        ' here. Changes the target made before failing are not undone by this method.
        idMain0A.idDraw0A19()
    End Sub
    <CommandMethod("idDraw0A20", CommandFlags.Session)>
    Public Sub idDraw0A20()
        idMain0A.idDraw0A20()
    End Sub
    <CommandMethod("idDraw0A21", CommandFlags.Session)>
    Public Sub idDraw0A21()
        idMain0A.idDraw0A21()
    End Sub
    <CommandMethod("idDraw0A22", CommandFlags.Session)>
    Public Sub idDraw0A22()
        idMain0A.idDraw0A22()
    End Sub
    <CommandMethod("idDraw0A23", CommandFlags.Session)>
    Public Sub idDraw0A23()
        idMain0A.idDraw0A23()
    End Sub
    <CommandMethod("idDraw0A24", CommandFlags.Session)>
    Public Sub idDraw0A24()
        ' AutoCAD creates the command instance through the class's implicit public parameterless
        ' constructor. Adding a constructor that takes parameters without keeping one that takes
        ' none would leave AutoCAD unable to create the instance, and every command here would
        ' fail.
        idMain0A.idDraw0A24()
    End Sub
    <CommandMethod("idDraw0A25", CommandFlags.Session)>
    Public Sub idDraw0A25()
        idMain0A.idDraw0A25()
    End Sub
    <CommandMethod("idDraw0A26", CommandFlags.Session)>
    Public Sub idDraw0A26()
        idMain0A.idDraw0A26()
    End Sub
    <CommandMethod("idDraw0A27", CommandFlags.Session)>
    Public Sub idDraw0A27()
        idMain0A.idDraw0A27()
    End Sub
    <CommandMethod("idDraw0A28", CommandFlags.Session)>
    Public Sub idDraw0A28()
        idMain0A.idDraw0A28()
    End Sub
    <CommandMethod("idDraw0A29", CommandFlags.Session)>
    Public Sub idDraw0A29()
        idMain0A.idDraw0A29()
    End Sub
    <CommandMethod("idDraw0A30", CommandFlags.Session)>
    Public Sub idDraw0A30()
        ' idDraw0A30 and idDraw0A3 differ only by the trailing zero, but matching covers the full
        ' name, so the two never collide. The same holds for pairs such as idDraw0A4 and
        ' idDraw0A40.
        idMain0A.idDraw0A30()
    End Sub
    <CommandMethod("idDraw0A31", CommandFlags.Session)>
    Public Sub idDraw0A31()
        idMain0A.idDraw0A31()
    End Sub
    <CommandMethod("idDraw0A32", CommandFlags.Session)>
    Public Sub idDraw0A32()
        idMain0A.idDraw0A32()
    End Sub
    <CommandMethod("idDraw0A33", CommandFlags.Session)>
    Public Sub idDraw0A33()
        idMain0A.idDraw0A33()
    End Sub
    <CommandMethod("idDraw0A34", CommandFlags.Session)>
    Public Sub idDraw0A34()
        idMain0A.idDraw0A34()
    End Sub
    <CommandMethod("idDraw0A35", CommandFlags.Session)>
    Public Sub idDraw0A35()
        idMain0A.idDraw0A35()
    End Sub
    <CommandMethod("idDraw0A36", CommandFlags.Session)>
    Public Sub idDraw0A36()
        ' Deleting an entry removes its command name from AutoCAD once the changed assembly is
        ' loaded. Its idMain0A member stays in place and goes unused unless something else calls
        ' it.
        idMain0A.idDraw0A36()
    End Sub
    <CommandMethod("idDraw0A37", CommandFlags.Session)>
    Public Sub idDraw0A37()
        idMain0A.idDraw0A37()
    End Sub
    <CommandMethod("idDraw0A38", CommandFlags.Session)>
    Public Sub idDraw0A38()
        idMain0A.idDraw0A38()
    End Sub
    <CommandMethod("idDraw0A39", CommandFlags.Session)>
    Public Sub idDraw0A39()
        idMain0A.idDraw0A39()
    End Sub
    <CommandMethod("idDraw0A40", CommandFlags.Session)>
    Public Sub idDraw0A40()
        idMain0A.idDraw0A40()
    End Sub
    <CommandMethod("idDraw0A41", CommandFlags.Session)>
    Public Sub idDraw0A41()
        idMain0A.idDraw0A41()
    End Sub
    <CommandMethod("idDraw0A42", CommandFlags.Session)>
    Public Sub idDraw0A42()
        ' A typed name that no entry declares, such as one with a misspelt number, never reaches
        ' this class. AutoCAD reports an unknown command before any code here runs.
        idMain0A.idDraw0A42()
    End Sub
    <CommandMethod("idDraw0A43", CommandFlags.Session)>
    Public Sub idDraw0A43()
        idMain0A.idDraw0A43()
    End Sub
    <CommandMethod("idDraw0A44", CommandFlags.Session)>
    Public Sub idDraw0A44()
        idMain0A.idDraw0A44()
    End Sub
    <CommandMethod("idDraw0A45", CommandFlags.Session)>
    Public Sub idDraw0A45()
        idMain0A.idDraw0A45()
    End Sub
    <CommandMethod("idDraw0A46", CommandFlags.Session)>
    Public Sub idDraw0A46()
        idMain0A.idDraw0A46()
    End Sub
    <CommandMethod("idDraw0A47", CommandFlags.Session)>
    Public Sub idDraw0A47()
        idMain0A.idDraw0A47()
    End Sub
    <CommandMethod("idDraw0A48", CommandFlags.Session)>
    Public Sub idDraw0A48()
        idMain0A.idDraw0A48()
    End Sub
    <CommandMethod("idDraw0A49", CommandFlags.Session)>
    Public Sub idDraw0A49()
        ' Each entry is independent. Adding or removing a flag, for example UsePickSet, on one
        ' attribute affects only that command and leaves its neighbours as they are.
        idMain0A.idDraw0A49()
    End Sub
    <CommandMethod("idDraw0A50", CommandFlags.Session)>
    Public Sub idDraw0A50()
        idMain0A.idDraw0A50()
    End Sub
    <CommandMethod("idDraw0A51", CommandFlags.Session)>
    Public Sub idDraw0A51()
        idMain0A.idDraw0A51()
    End Sub
    <CommandMethod("idDraw0A52", CommandFlags.Session)>
    Public Sub idDraw0A52()
        idMain0A.idDraw0A52()
    End Sub
    ''' <summary>
    ''' idDraw0A52_1 is registered in addition to idDraw0A52, and each one forwards to its own
    ''' member.
    ''' </summary>
    <CommandMethod("idDraw0A52_1", CommandFlags.Session)>
    Public Sub idDraw0A52_1()
        ' This class routes idDraw0A52 and idDraw0A52_1 apart, so a change meant for both has to
        ' be made in both idMain0A members.
        idMain0A.idDraw0A52_1()
    End Sub
    <CommandMethod("idDraw0A53", CommandFlags.Session)>
    Public Sub idDraw0A53()
        idMain0A.idDraw0A53()
    End Sub
    <CommandMethod("idDraw0A54", CommandFlags.Session)>
    Public Sub idDraw0A54()
        idMain0A.idDraw0A54()
    End Sub
    <CommandMethod("idDraw0A55", CommandFlags.Session)>
    Public Sub idDraw0A55()
        ' The wrapper adds one call frame between AutoCAD and the target. A stack trace for a
        ' failure in any command shows this method directly above the idMain0A member.
        idMain0A.idDraw0A55()
    End Sub
    <CommandMethod("idDraw0A56", CommandFlags.Session)>
    Public Sub idDraw0A56()
        idMain0A.idDraw0A56()
    End Sub
    <CommandMethod("idDraw0A57", CommandFlags.Session)>
    Public Sub idDraw0A57()
        idMain0A.idDraw0A57()
    End Sub
    <CommandMethod("idDraw0A58", CommandFlags.Session)>
    Public Sub idDraw0A58()
        idMain0A.idDraw0A58()
    End Sub
    <CommandMethod("idDraw0A59", CommandFlags.Session)>
    Public Sub idDraw0A59()
        idMain0A.idDraw0A59()
    End Sub
    ''' <summary>
    ''' idDraw0A59_1 is its own command and shares nothing with idDraw0A59 here. Any common
    ''' behaviour would have to come from inside idMain0A.
    ''' </summary>
    <CommandMethod("idDraw0A59_1", CommandFlags.Session)>
    Public Sub idDraw0A59_1()
        idMain0A.idDraw0A59_1()
    End Sub
    <CommandMethod("idDraw0A60", CommandFlags.Session)>
    Public Sub idDraw0A60()
        idMain0A.idDraw0A60()
    End Sub
    <CommandMethod("idDraw0A61", CommandFlags.Session)>
    Public Sub idDraw0A61()
        idMain0A.idDraw0A61()
    End Sub
    <CommandMethod("idDraw0A62", CommandFlags.Session)>
    Public Sub idDraw0A62()
        idMain0A.idDraw0A62()
    End Sub
    <CommandMethod("idDraw0A63", CommandFlags.Session)>
    Public Sub idDraw0A63()
        idMain0A.idDraw0A63()
    End Sub
    <CommandMethod("idDraw0A64", CommandFlags.Session)>
    Public Sub idDraw0A64()
        idMain0A.idDraw0A64()
    End Sub
    <CommandMethod("idDraw0A65", CommandFlags.Session)>
    Public Sub idDraw0A65()
        ' Command names are matched without case at the prompt, and VB identifiers are also
        ' case-insensitive. A difference in case between this method name and the called member
        ' therefore still compiles and binds to the same member.
        idMain0A.idDraw0A65()
    End Sub
    <CommandMethod("idDraw0A66", CommandFlags.Session)>
    Public Sub idDraw0A66()
        idMain0A.idDraw0A66()
    End Sub
    <CommandMethod("idDraw0A67", CommandFlags.Session)>
    Public Sub idDraw0A67()
        idMain0A.idDraw0A67()
    End Sub
    <CommandMethod("idDraw0A68", CommandFlags.Session)>
    Public Sub idDraw0A68()
        idMain0A.idDraw0A68()
    End Sub
    <CommandMethod("idDraw0A69", CommandFlags.Session)>
    Public Sub idDraw0A69()
        idMain0A.idDraw0A69()
    End Sub
    <CommandMethod("idDraw0A70", CommandFlags.Session)>
    Public Sub idDraw0A70()
        idMain0A.idDraw0A70()
    End Sub
    <CommandMethod("idDraw0A71", CommandFlags.Session)>
    Public Sub idDraw0A71()
        idMain0A.idDraw0A71()
    End Sub
    <CommandMethod("idDraw0A72", CommandFlags.Session)>
    Public Sub idDraw0A72()
        idMain0A.idDraw0A72()
    End Sub
    <CommandMethod("idDraw0A73", CommandFlags.Session)>
    Public Sub idDraw0A73()
        ' The user sees only the attribute string, and nothing on this line tells the user what
        ' the command does. Any prompt or help text comes from the target.
        idMain0A.idDraw0A73()
    End Sub
    <CommandMethod("idDraw0A74", CommandFlags.Session)>
    Public Sub idDraw0A74()
        idMain0A.idDraw0A74()
    End Sub
    <CommandMethod("idDraw0A75", CommandFlags.Session)>
    Public Sub idDraw0A75()
        idMain0A.idDraw0A75()
    End Sub
    <CommandMethod("idDraw0A76", CommandFlags.Session)>
    Public Sub idDraw0A76()
        idMain0A.idDraw0A76()
    End Sub
    <CommandMethod("idDraw0A77", CommandFlags.Session)>
    Public Sub idDraw0A77()
        idMain0A.idDraw0A77()
    End Sub
    <CommandMethod("idDraw0A78", CommandFlags.Session)>
    Public Sub idDraw0A78()
        idMain0A.idDraw0A78()
    End Sub
    <CommandMethod("idDraw0A79", CommandFlags.Session)>
    Public Sub idDraw0A79()
        idMain0A.idDraw0A79()
    End Sub
    <CommandMethod("idDraw0A80", CommandFlags.Session)>
    Public Sub idDraw0A80()
        idMain0A.idDraw0A80()
    End Sub
    <CommandMethod("idDraw0A81", CommandFlags.Session)>
    Public Sub idDraw0A81()
        idMain0A.idDraw0A81()
    End Sub
    <CommandMethod("idDraw0A82", CommandFlags.Session)>
    Public Sub idDraw0A82()
        ' Running this command from a script or macro takes the same path as typing it: AutoCAD
        ' matches the name, calls this method, and the method forwards at once.
        idMain0A.idDraw0A82()
    End Sub
    <CommandMethod("idDraw0A83", CommandFlags.Session)>
    Public Sub idDraw0A83()
        idMain0A.idDraw0A83()
    End Sub
    <CommandMethod("idDraw0A84", CommandFlags.Session)>
    Public Sub idDraw0A84()
        idMain0A.idDraw0A84()
    End Sub
    <CommandMethod("idDraw0A85", CommandFlags.Session)>
    Public Sub idDraw0A85()
        idMain0A.idDraw0A85()
    End Sub
    <CommandMethod("idDraw0A86", CommandFlags.Session)>
    Public Sub idDraw0A86()
        idMain0A.idDraw0A86()
    End Sub
    <CommandMethod("idDraw0A87", CommandFlags.Session)>
    Public Sub idDraw0A87()
        idMain0A.idDraw0A87()
    End Sub
    <CommandMethod("idDraw0A88", CommandFlags.Session)>
    Public Sub idDraw0A88()
        idMain0A.idDraw0A88()
    End Sub
    <CommandMethod("idDraw0A89", CommandFlags.Session)>
    Public Sub idDraw0A89()
        idMain0A.idDraw0A89()
    End Sub
    <CommandMethod("idDraw0A90", CommandFlags.Session)>
    Public Sub idDraw0A90()
        ' This entry and its neighbours differ only in the number, which is the only way to tell
        ' them apart in this class. The number implies no order of execution.
        idMain0A.idDraw0A90()
    End Sub
    <CommandMethod("idDraw0A91", CommandFlags.Session)>
    Public Sub idDraw0A91()
        idMain0A.idDraw0A91()
    End Sub
    <CommandMethod("idDraw0A92", CommandFlags.Session)>
    Public Sub idDraw0A92()
        idMain0A.idDraw0A92()
    End Sub
    <CommandMethod("idDraw0A93", CommandFlags.Session)>
    Public Sub idDraw0A93()
        idMain0A.idDraw0A93()
    End Sub
    <CommandMethod("idDraw0A94", CommandFlags.Session)>
    Public Sub idDraw0A94()
        idMain0A.idDraw0A94()
    End Sub
    <CommandMethod("idDraw0A95", CommandFlags.Session)>
    Public Sub idDraw0A95()
        idMain0A.idDraw0A95()
    End Sub
    <CommandMethod("idDraw0A96", CommandFlags.Session)>
    Public Sub idDraw0A96()
        idMain0A.idDraw0A96()
    End Sub
    <CommandMethod("idDraw0A97", CommandFlags.Session)>
    Public Sub idDraw0A97()
        idMain0A.idDraw0A97()
    End Sub
    <CommandMethod("idDraw0A98", CommandFlags.Session)>
    Public Sub idDraw0A98()
        idMain0A.idDraw0A98()
    End Sub
    <CommandMethod("idDraw0A99", CommandFlags.Session)>
    Public Sub idDraw0A99()
        idMain0A.idDraw0A99()
    End Sub
    <CommandMethod("idDraw0A100", CommandFlags.Session)>
    Public Sub idDraw0A100()
        ' idDraw0A100 is the first three-digit name. Typing idDraw0A10 or idDraw0A1 never runs it,
        ' because the match is on the full name.
        idMain0A.idDraw0A100()
    End Sub
    <CommandMethod("idDraw0A101", CommandFlags.Session)>
    Public Sub idDraw0A101()
        idMain0A.idDraw0A101()
    End Sub
    <CommandMethod("idDraw0A102", CommandFlags.Session)>
    Public Sub idDraw0A102()
        idMain0A.idDraw0A102()
    End Sub
    <CommandMethod("idDraw0A103", CommandFlags.Session)>
    Public Sub idDraw0A103()
        idMain0A.idDraw0A103()
    End Sub
    <CommandMethod("idDraw0A104", CommandFlags.Session)>
    Public Sub idDraw0A104()
        idMain0A.idDraw0A104()
    End Sub
    <CommandMethod("idDraw0A105", CommandFlags.Session)>
    Public Sub idDraw0A105()
        idMain0A.idDraw0A105()
    End Sub
    <CommandMethod("idDraw0A106", CommandFlags.Session)>
    Public Sub idDraw0A106()
        idMain0A.idDraw0A106()
    End Sub
    <CommandMethod("idDraw0A107", CommandFlags.Session)>
    Public Sub idDraw0A107()
        idMain0A.idDraw0A107()
    End Sub
    <CommandMethod("idDraw0A108", CommandFlags.Session)>
    Public Sub idDraw0A108()
        idMain0A.idDraw0A108()
    End Sub
    <CommandMethod("idDraw0A109", CommandFlags.Session)>
    Public Sub idDraw0A109()
        idMain0A.idDraw0A109()
    End Sub
    <CommandMethod("idDraw0A110", CommandFlags.Session)>
    Public Sub idDraw0A110()
        idMain0A.idDraw0A110()
    End Sub
    <CommandMethod("idDraw0A111", CommandFlags.Session)>
    Public Sub idDraw0A111()
        idMain0A.idDraw0A111()
    End Sub
    <CommandMethod("idDraw0A112", CommandFlags.Session)>
    Public Sub idDraw0A112()
        idMain0A.idDraw0A112()
    End Sub
    <CommandMethod("idDraw0A113", CommandFlags.Session)>
    Public Sub idDraw0A113()
        idMain0A.idDraw0A113()
    End Sub
    <CommandMethod("idDraw0A114", CommandFlags.Session)>
    Public Sub idDraw0A114()
        idMain0A.idDraw0A114()
    End Sub
    <CommandMethod("idDraw0A115", CommandFlags.Session)>
    Public Sub idDraw0A115()
        idMain0A.idDraw0A115()
    End Sub
    <CommandMethod("idDraw0A116", CommandFlags.Session)>
    Public Sub idDraw0A116()
        idMain0A.idDraw0A116()
    End Sub
    <CommandMethod("idDraw0A117", CommandFlags.Session)>
    Public Sub idDraw0A117()
        idMain0A.idDraw0A117()
    End Sub
    <CommandMethod("idDraw0A118", CommandFlags.Session)>
    Public Sub idDraw0A118()
        idMain0A.idDraw0A118()
    End Sub
    <CommandMethod("idDraw0A119", CommandFlags.Session)>
    Public Sub idDraw0A119()
        idMain0A.idDraw0A119()
    End Sub
    <CommandMethod("idDraw0A120", CommandFlags.Session)>
    Public Sub idDraw0A120()
        ' Nothing in this class ties one command to another, so a target that fails at run time
        ' leaves every other command here usable.
        idMain0A.idDraw0A120()
    End Sub
    <CommandMethod("idDraw0A121", CommandFlags.Session)>
    Public Sub idDraw0A121()
        idMain0A.idDraw0A121()
    End Sub
    <CommandMethod("idDraw0A122", CommandFlags.Session)>
    Public Sub idDraw0A122()
        idMain0A.idDraw0A122()
    End Sub
    <CommandMethod("idDraw0A123", CommandFlags.Session)>
    Public Sub idDraw0A123()
        idMain0A.idDraw0A123()
    End Sub
    <CommandMethod("idDraw0A124", CommandFlags.Session)>
    Public Sub idDraw0A124()
        idMain0A.idDraw0A124()
    End Sub
    <CommandMethod("idDraw0A125", CommandFlags.Session)>
    Public Sub idDraw0A125()
        idMain0A.idDraw0A125()
    End Sub
    <CommandMethod("idDraw0A126", CommandFlags.Session)>
    Public Sub idDraw0A126()
        idMain0A.idDraw0A126()
    End Sub
    <CommandMethod("idDraw0A127", CommandFlags.Session)>
    Public Sub idDraw0A127()
        idMain0A.idDraw0A127()
    End Sub
    <CommandMethod("idDraw0A128", CommandFlags.Session)>
    Public Sub idDraw0A128()
        idMain0A.idDraw0A128()
    End Sub
    <CommandMethod("idDraw0A129", CommandFlags.Session)>
    Public Sub idDraw0A129()
        idMain0A.idDraw0A129()
    End Sub
    <CommandMethod("idDraw0A130", CommandFlags.Session)>
    Public Sub idDraw0A130()
        idMain0A.idDraw0A130()
    End Sub
    <CommandMethod("idDraw0A131", CommandFlags.Session)>
    Public Sub idDraw0A131()
        idMain0A.idDraw0A131()
    End Sub
    <CommandMethod("idDraw0A132", CommandFlags.Session)>
    Public Sub idDraw0A132()
        idMain0A.idDraw0A132()
    End Sub
    <CommandMethod("idDraw0A133", CommandFlags.Session)>
    Public Sub idDraw0A133()
        idMain0A.idDraw0A133()
    End Sub
    <CommandMethod("idDraw0A134", CommandFlags.Session)>
    Public Sub idDraw0A134()
        idMain0A.idDraw0A134()
    End Sub
    <CommandMethod("idDraw0A135", CommandFlags.Session)>
    Public Sub idDraw0A135()
        idMain0A.idDraw0A135()
    End Sub
    <CommandMethod("idDraw0A136", CommandFlags.Session)>
    Public Sub idDraw0A136()
        idMain0A.idDraw0A136()
    End Sub
    <CommandMethod("idDraw0A137", CommandFlags.Session)>
    Public Sub idDraw0A137()
        idMain0A.idDraw0A137()
    End Sub
    <CommandMethod("idDraw0A138", CommandFlags.Session)>
    Public Sub idDraw0A138()
        idMain0A.idDraw0A138()
    End Sub
    <CommandMethod("idDraw0A139", CommandFlags.Session)>
    Public Sub idDraw0A139()
        idMain0A.idDraw0A139()
    End Sub
    <CommandMethod("idDraw0A140", CommandFlags.Session)>
    Public Sub idDraw0A140()
        ' Nothing here limits how often the command runs or under what conditions. Any such limit,
        ' if one exists, belongs to the target.
        idMain0A.idDraw0A140()
    End Sub
    <CommandMethod("idDraw0A141", CommandFlags.Session)>
    Public Sub idDraw0A141()
        idMain0A.idDraw0A141()
    End Sub
    <CommandMethod("idDraw0A142", CommandFlags.Session)>
    Public Sub idDraw0A142()
        idMain0A.idDraw0A142()
    End Sub
    <CommandMethod("idDraw0A143", CommandFlags.Session)>
    Public Sub idDraw0A143()
        idMain0A.idDraw0A143()
    End Sub
    <CommandMethod("idDraw0A144", CommandFlags.Session)>
    Public Sub idDraw0A144()
        idMain0A.idDraw0A144()
    End Sub
    <CommandMethod("idDraw0A145", CommandFlags.Session)>
    Public Sub idDraw0A145()
        idMain0A.idDraw0A145()
    End Sub
    <CommandMethod("idDraw0A146", CommandFlags.Session)>
    Public Sub idDraw0A146()
        idMain0A.idDraw0A146()
    End Sub
    <CommandMethod("idDraw0A147", CommandFlags.Session)>
    Public Sub idDraw0A147()
        idMain0A.idDraw0A147()
    End Sub
    <CommandMethod("idDraw0A148", CommandFlags.Session)>
    Public Sub idDraw0A148()
        idMain0A.idDraw0A148()
    End Sub
    <CommandMethod("idDraw0A149", CommandFlags.Session)>
    Public Sub idDraw0A149()
        idMain0A.idDraw0A149()
    End Sub
    <CommandMethod("idDraw0A150", CommandFlags.Session)>
    Public Sub idDraw0A150()
        idMain0A.idDraw0A150()
    End Sub
    <CommandMethod("idDraw0A151", CommandFlags.Session)>
    Public Sub idDraw0A151()
        idMain0A.idDraw0A151()
    End Sub
    <CommandMethod("idDraw0A152", CommandFlags.Session)>
    Public Sub idDraw0A152()
        idMain0A.idDraw0A152()
    End Sub
    <CommandMethod("idDraw0A153", CommandFlags.Session)>
    Public Sub idDraw0A153()
        idMain0A.idDraw0A153()
    End Sub
    <CommandMethod("idDraw0A154", CommandFlags.Session)>
    Public Sub idDraw0A154()
        idMain0A.idDraw0A154()
    End Sub
    <CommandMethod("idDraw0A155", CommandFlags.Session)>
    Public Sub idDraw0A155()
        idMain0A.idDraw0A155()
    End Sub
    <CommandMethod("idDraw0A156", CommandFlags.Session)>
    Public Sub idDraw0A156()
        idMain0A.idDraw0A156()
    End Sub
    <CommandMethod("idDraw0A157", CommandFlags.Session)>
    Public Sub idDraw0A157()
        idMain0A.idDraw0A157()
    End Sub
    <CommandMethod("idDraw0A158", CommandFlags.Session)>
    Public Sub idDraw0A158()
        idMain0A.idDraw0A158()
    End Sub
    <CommandMethod("idDraw0A159", CommandFlags.Session)>
    Public Sub idDraw0A159()
        idMain0A.idDraw0A159()
    End Sub
    <CommandMethod("idDraw0A160", CommandFlags.Session)>
    Public Sub idDraw0A160()
        ' Counting from idDraw0A1, the numbers continue without a gap up to idDraw0A179 below, so
        ' the next free number for a new numbered command is 180.
        idMain0A.idDraw0A160()
    End Sub
    <CommandMethod("idDraw0A161", CommandFlags.Session)>
    Public Sub idDraw0A161()
        idMain0A.idDraw0A161()
    End Sub
    <CommandMethod("idDraw0A162", CommandFlags.Session)>
    Public Sub idDraw0A162()
        idMain0A.idDraw0A162()
    End Sub
    <CommandMethod("idDraw0A163", CommandFlags.Session)>
    Public Sub idDraw0A163()
        idMain0A.idDraw0A163()
    End Sub
    <CommandMethod("idDraw0A164", CommandFlags.Session)>
    Public Sub idDraw0A164()
        idMain0A.idDraw0A164()
    End Sub
    <CommandMethod("idDraw0A165", CommandFlags.Session)>
    Public Sub idDraw0A165()
        idMain0A.idDraw0A165()
    End Sub
    <CommandMethod("idDraw0A166", CommandFlags.Session)>
    Public Sub idDraw0A166()
        idMain0A.idDraw0A166()
    End Sub
    <CommandMethod("idDraw0A167", CommandFlags.Session)>
    Public Sub idDraw0A167()
        idMain0A.idDraw0A167()
    End Sub
    <CommandMethod("idDraw0A168", CommandFlags.Session)>
    Public Sub idDraw0A168()
        idMain0A.idDraw0A168()
    End Sub
    <CommandMethod("idDraw0A169", CommandFlags.Session)>
    Public Sub idDraw0A169()
        idMain0A.idDraw0A169()
    End Sub
    <CommandMethod("idDraw0A170", CommandFlags.Session)>
    Public Sub idDraw0A170()
        idMain0A.idDraw0A170()
    End Sub
    <CommandMethod("idDraw0A171", CommandFlags.Session)>
    Public Sub idDraw0A171()
        idMain0A.idDraw0A171()
    End Sub
    <CommandMethod("idDraw0A172", CommandFlags.Session)>
    Public Sub idDraw0A172()
        idMain0A.idDraw0A172()
    End Sub
    <CommandMethod("idDraw0A173", CommandFlags.Session)>
    Public Sub idDraw0A173()
        idMain0A.idDraw0A173()
    End Sub
    <CommandMethod("idDraw0A174", CommandFlags.Session)>
    Public Sub idDraw0A174()
        idMain0A.idDraw0A174()
    End Sub
    <CommandMethod("idDraw0A175", CommandFlags.Session)>
    Public Sub idDraw0A175()
        idMain0A.idDraw0A175()
    End Sub
    <CommandMethod("idDraw0A176", CommandFlags.Session)>
    Public Sub idDraw0A176()
        idMain0A.idDraw0A176()
    End Sub
    <CommandMethod("idDraw0A177", CommandFlags.Session)>
    Public Sub idDraw0A177()
        idMain0A.idDraw0A177()
    End Sub
    <CommandMethod("idDraw0A178", CommandFlags.Session)>
    Public Sub idDraw0A178()
        idMain0A.idDraw0A178()
    End Sub
    ''' <summary>
    ''' idDraw0A179 is the highest numbered entry. The named command after it breaks the numbering
    ''' but keeps the same Session flag and single-call shape.
    ''' </summary>
    <CommandMethod("idDraw0A179", CommandFlags.Session)>
    Public Sub idDraw0A179()
        idMain0A.idDraw0A179()
    End Sub
    ''' <summary>
    ''' idDraw0ADCoff follows the same pattern as the numbered entries and is reached only by its
    ''' own typed name. A new command needs its own attributed method in this class and a matching
    ''' idMain0A member. The call here does not compile until that member exists.
    ''' </summary>
    <CommandMethod("idDraw0ADCoff", CommandFlags.Session)>
    Public Sub idDraw0ADCoff()
        ' As with every entry above, this one call is all the command does in this class. What
        ' idDraw0ADCoff changes is defined wholly by its target.
        idMain0A.idDraw0ADCoff()
    End Sub
End Class
End Namespace
