Imports Autodesk.AutoCAD.Runtime
Namespace draleLia
''' <summary>
''' Registers the plan-editing commands. Every Sub here has the same shape: one CommandMethod
''' attribute and one call with no arguments into idMainEditDCPlan, so all behaviour lives in the
''' target. The class and its methods must stay Public, because AutoCAD only registers public
''' command methods it finds by reflection when the assembly loads.
''' </summary>
Public Class idcMainEditDCPlan
    ''' <summary>
    ''' CommandFlags.Session runs the command in the application context, not the document context.
    ''' AutoCAD does not lock the active document for it, so any database write in the target has to
    ''' lock the document itself. Dropping this flag changes how every one of these commands runs,
    ''' not only this one.
    ''' </summary>
    <CommandMethod("idEditDCPA", CommandFlags.Session)>
    Sub idEditDCPA()
        ' This is a straight forward with no arguments and no return value. The target works out
        ' from its own state what to edit. Anything it throws leaves this handler unhandled.
        idMainEditDCPlan.idEditDCPA()
    End Sub
    ''' <summary>
    ''' Each attribute string and the target member it calls share the same suffix. Keep the pair in
    ''' step when adding or renaming, because a mismatch compiles cleanly and quietly runs the wrong
    ''' edit.
    ''' </summary>
    <CommandMethod("idEditDCPB", CommandFlags.Session)>
    Sub idEditDCPB()
        ' The call is qualified with idMainEditDCPlan because this Sub has the same name as the
        ' member it calls. An unqualified idEditDCPB() here would bind to this Sub itself and call
        ' it again and again until the stack overflows, and the build would not flag it.
        idMainEditDCPlan.idEditDCPB()
    End Sub
    ''' <summary>
    ''' AutoCAD matches the whole typed name, not a prefix. So idEditDCPC, idEditDCPC1, idEditDCPC21
    ''' and idEditDCPC129 are four separate commands that never shadow one another.
    ''' </summary>
    <CommandMethod("idEditDCPC1", CommandFlags.Session)>
    Sub idEditDCPC1()
        ' C1 shares its opening characters with C129 through C138 further down, but no
        ' idEditDCPC12 or idEditDCPC13 is declared in this class. Typing either of those gets an
        ' unknown-command response. It does not reach C1 or any three-digit C entry.
        idMainEditDCPlan.idEditDCPC1()
    End Sub
    ''' <summary>
    ''' CommandFlags.Session has to appear on every attribute, because each CommandMethod carries
    ''' its own flags and nothing sets them for the whole class. An entry copied without it would
    ''' run in document context while all of its neighbours run in application context.
    ''' </summary>
    <CommandMethod("idEditDCPC2", CommandFlags.Session)>
    Sub idEditDCPC2()
        ' The class declares no fields, so this Sub keeps no state between runs. Whatever the edit
        ' needs to remember lives on the idMainEditDCPlan side, which all of these forwarding Subs
        ' reach by the same qualified name.
        idMainEditDCPlan.idEditDCPC2()
    End Sub
    ''' <summary>
    ''' AutoCAD command methods take no parameters, so this layer cannot pass input along. A
    ''' selection, point or value the target needs has to be prompted for or read by the target
    ''' itself.
    ''' </summary>
    <CommandMethod("idEditDCPC3", CommandFlags.Session)>
    Sub idEditDCPC3()
        ' If the target member is a Function, calling it as a statement here throws its result
        ' away. A command method has no way to hand a return value back to AutoCAD.
        idMainEditDCPlan.idEditDCPC3()
    End Sub
    ''' <summary>
    ''' idEditDCPD1 through idEditDCPD3 are separate from the two-digit D commands further down. For
    ''' example, D1 and D11 are distinct names, and typing D1 never reaches D11.
    ''' </summary>
    <CommandMethod("idEditDCPD1", CommandFlags.Session)>
    Sub idEditDCPD1()
        ' AutoCAD matches command names without regard to case, so typing IDEDITDCPD1 or
        ' ideditdcpd1 reaches this same Sub. Two attribute strings that differ only in letter case
        ' would therefore name one command, not two.
        idMainEditDCPlan.idEditDCPD1()
    End Sub
    <CommandMethod("idEditDCPD2", CommandFlags.Session)>
    Sub idEditDCPD2()
        ' D2 is the bare form of D21 through D26 below. A longer typed name never falls back to a
        ' shorter one, so idEditDCPD27, which is not declared, is reported as unknown and does not
        ' run D2.
        idMainEditDCPlan.idEditDCPD2()
    End Sub
    <CommandMethod("idEditDCPD3", CommandFlags.Session)>
    Sub idEditDCPD3()
        ' Three tiers of names start with idEditDCPD3: D3 itself, D31 to D34, and D312 to D316.
        ' Each tier forwards to its own target member, so changing what this call reaches leaves
        ' every longer D3 name untouched.
        idMainEditDCPlan.idEditDCPD3()
    End Sub
    ''' <summary>
    ''' Transparent is not among the flags. None of these commands can be started with a leading
    ''' apostrophe while another command is still waiting for input; each one must be started at an
    ''' idle command prompt.
    ''' </summary>
    <CommandMethod("idEditDCPE", CommandFlags.Session)>
    Sub idEditDCPE()
        ' UsePickSet is not among the flags, so AutoCAD does not pass an existing pickfirst
        ' selection to these commands. Any objects the target works on, it has to select or look
        ' up on its own.
        idMainEditDCPlan.idEditDCPE()
    End Sub
    ''' <summary>
    ''' The VB Sub name and the command string are independent. Renaming only this Sub leaves the
    ''' typed command unchanged. Editing only the string changes what users type while the Sub keeps
    ''' its old name, which breaks the name match the rest of the class relies on.
    ''' </summary>
    <CommandMethod("idEditDCPF", CommandFlags.Session)>
    Sub idEditDCPF()
        ' The command lasts as long as this call does. When the target returns, control goes
        ' straight back to AutoCAD, because nothing else runs in this Sub afterwards.
        idMainEditDCPlan.idEditDCPF()
    End Sub
    ''' <summary>
    ''' These are instance methods, not Shared ones, so AutoCAD creates an object of this class
    ''' before it invokes them. The class declares no constructor, so VB supplies a Public
    ''' parameterless one, which is what AutoCAD needs to create the object.
    ''' </summary>
    <CommandMethod("idEditDCPG", CommandFlags.Session)>
    Sub idEditDCPG()
        idMainEditDCPlan.idEditDCPG()
    End Sub
    ''' <summary>
    ''' Only a global name is given, with no separate local name, so the global name serves as both.
    ''' A leading underscore, as in _idEditDCPH, still reaches this entry, which matters for menu
    ''' macros written with the underscore prefix.
    ''' </summary>
    <CommandMethod("idEditDCPH", CommandFlags.Session)>
    Sub idEditDCPH()
        idMainEditDCPlan.idEditDCPH()
    End Sub
    ''' <summary>
    ''' No option keywords are parsed in this layer. Variants of an edit are separate registered
    ''' names, such as idEditDCPI and idEditDCPI1, rather than choices made at a prompt here.
    ''' </summary>
    <CommandMethod("idEditDCPI", CommandFlags.Session)>
    Sub idEditDCPI()
        idMainEditDCPlan.idEditDCPI()
    End Sub
    ''' <summary>
    ''' Adding a command takes three matching names: the attribute string, the Sub name and a target
    ''' member on idMainEditDCPlan. If the target member does not exist, the build fails at this
    ''' kind of line, so the target has to be written first.
    ''' </summary>
    <CommandMethod("idEditDCPJ", CommandFlags.Session)>
    Sub idEditDCPJ()
        ' Each Sub is independent of the others. Adding logic around this call, such as a try
        ' block or an extra prompt, changes the behaviour of idEditDCPJ alone and of no other
        ' command in the class.
        idMainEditDCPlan.idEditDCPJ()
    End Sub
    <CommandMethod("idEditDCPK", CommandFlags.Session)>
    Sub idEditDCPK()
        ' VB identifiers are case-insensitive. A second Sub named idEditDCPk, or any other case
        ' variant of an existing name, is a duplicate member and stops the build, even though it
        ' looks different on screen.
        idMainEditDCPlan.idEditDCPK()
    End Sub
    ''' <summary>
    ''' The numbered sets for L, M, N, O and P each run from 1 to 13 further down, and Q stops at 9.
    ''' This bare idEditDCPL is separate from every one of them.
    ''' </summary>
    <CommandMethod("idEditDCPL", CommandFlags.Session)>
    Sub idEditDCPL()
        idMainEditDCPlan.idEditDCPL()
    End Sub
    <CommandMethod("idEditDCPM", CommandFlags.Session)>
    Sub idEditDCPM()
        ' The compiler checks that Sub names are unique, but not the attribute strings. Two Subs
        ' with different names could carry the same command string and still compile, so a copied
        ' entry needs its string changed as well as its Sub name.
        idMainEditDCPlan.idEditDCPM()
    End Sub
    ''' <summary>
    ''' The target's name differs from this class's name, idcMainEditDCPlan, by a single letter. If
    ''' the qualifier is mistyped as idcMainEditDCPlan, the call points back at this class's own
    ''' idEditDCPN instead of the edit code.
    ''' </summary>
    <CommandMethod("idEditDCPN", CommandFlags.Session)>
    Sub idEditDCPN()
        idMainEditDCPlan.idEditDCPN()
    End Sub
    ''' <summary>
    ''' Removing a member from idMainEditDCPlan makes its forwarding line here fail to compile.
    ''' Retiring a command therefore means deleting the whole Sub together with its attribute, not
    ''' only the target.
    ''' </summary>
    <CommandMethod("idEditDCPO", CommandFlags.Session)>
    Sub idEditDCPO()
        idMainEditDCPlan.idEditDCPO()
    End Sub
    <CommandMethod("idEditDCPP", CommandFlags.Session)>
    Sub idEditDCPP()
        idMainEditDCPlan.idEditDCPP()
    End Sub
    ''' <summary>
    ''' idEditDCPQ has the numbered set Q1 to Q9 below. Names from Q10 up are not declared, so they
    ''' are unknown commands rather than later Q edits.
    ''' </summary>
    <CommandMethod("idEditDCPQ", CommandFlags.Session)>
    Sub idEditDCPQ()
        idMainEditDCPlan.idEditDCPQ()
    End Sub
    ''' <summary>
    ''' idEditDCPR is the last bare single letter. No command in this class uses S or any later
    ''' letter after DCP, so idEditDCPS is not registered.
    ''' </summary>
    <CommandMethod("idEditDCPR", CommandFlags.Session)>
    Sub idEditDCPR()
        ' After R, the declarations switch to the two-letter XA and XB entries and then to the
        ' numbered sets, starting with A1. That order has no effect on which command a typed
        ' string reaches.
        idMainEditDCPlan.idEditDCPR()
    End Sub
    ''' <summary>
    ''' idEditDCPXA and idEditDCPXB are their own commands, not spellings of idEditDCPA or
    ''' idEditDCPB. Because the whole name is matched, the extra X keeps them apart.
    ''' </summary>
    <CommandMethod("idEditDCPXA", CommandFlags.Session)>
    Sub idEditDCPXA()
        ' XA and XB are the only groups in this class with two letters after DCP. Their numbered
        ' entries come at the very end of the class.
        idMainEditDCPlan.idEditDCPXA()
    End Sub
    <CommandMethod("idEditDCPXB", CommandFlags.Session)>
    Sub idEditDCPXB()
        ' This forwards to idEditDCPXB, not to idEditDCPB. The target names carry the X too, so
        ' the bare B command and this one reach different code.
        idMainEditDCPlan.idEditDCPXB()
    End Sub
    ''' <summary>
    ''' idEditDCPA1 is a different command from idEditDCPA above. A command with a bare letter and
    ''' commands with a numbered suffix of that letter exist side by side for several letters.
    ''' </summary>
    <CommandMethod("idEditDCPA1", CommandFlags.Session)>
    Sub idEditDCPA1()
        ' idEditDCPA1 is also the start of A10 to A19 and A100 to A103, all declared below. Each
        ' of those is looked up by its full string, so this entry runs only when exactly
        ' idEditDCPA1 is typed.
        idMainEditDCPlan.idEditDCPA1()
    End Sub
    <CommandMethod("idEditDCPA2", CommandFlags.Session)>
    Sub idEditDCPA2()
        ' A2 through A9 are single-digit names. For each of them, the two-digit names that begin
        ' with the same digit are separate commands further down; for example, A2 sits apart from
        ' A20 to A29.
        idMainEditDCPlan.idEditDCPA2()
    End Sub
    <CommandMethod("idEditDCPA3", CommandFlags.Session)>
    Sub idEditDCPA3()
        ' A3 is the root of A3_1 to A3_5 just below and of A30 to A39 further down. A3_1 and A31,
        ' for example, are unrelated commands that differ only by the underscore.
        idMainEditDCPlan.idEditDCPA3()
    End Sub
    ''' <summary>
    ''' Underscores are legal in AutoCAD command names, so idEditDCPA3_1 through idEditDCPA3_5
    ''' register as typed. They are separate commands from idEditDCPA3, not options of it.
    ''' </summary>
    <CommandMethod("idEditDCPA3_1", CommandFlags.Session)>
    Sub idEditDCPA3_1()
        ' The underscore sits inside the identifier, so it is not a VB line continuation, which
        ' needs a space before it at the end of a line. That lets the Sub name match the command
        ' string character for character.
        idMainEditDCPlan.idEditDCPA3_1()
    End Sub
    <CommandMethod("idEditDCPA3_2", CommandFlags.Session)>
    Sub idEditDCPA3_2()
        idMainEditDCPlan.idEditDCPA3_2()
    End Sub
    <CommandMethod("idEditDCPA3_3", CommandFlags.Session)>
    Sub idEditDCPA3_3()
        ' Each A3_n entry forwards to the target member with the same underscored name. Renaming
        ' one of them to the plain A3n form would clash with the existing A31 to A35 Subs and stop
        ' the build.
        idMainEditDCPlan.idEditDCPA3_3()
    End Sub
    <CommandMethod("idEditDCPA3_4", CommandFlags.Session)>
    Sub idEditDCPA3_4()
        idMainEditDCPlan.idEditDCPA3_4()
    End Sub
    <CommandMethod("idEditDCPA3_5", CommandFlags.Session)>
    Sub idEditDCPA3_5()
        ' The A3_ series ends at 5. idEditDCPA3_6 is not declared, so it is not registered.
        idMainEditDCPlan.idEditDCPA3_5()
    End Sub
    <CommandMethod("idEditDCPA4", CommandFlags.Session)>
    Sub idEditDCPA4()
        ' The plain A sequence resumes at A4 after the underscored entries. Placing them between
        ' A3 and A4 is only a matter of position in the file.
        idMainEditDCPlan.idEditDCPA4()
    End Sub
    <CommandMethod("idEditDCPA5", CommandFlags.Session)>
    Sub idEditDCPA5()
        idMainEditDCPlan.idEditDCPA5()
    End Sub
    <CommandMethod("idEditDCPA6", CommandFlags.Session)>
    Sub idEditDCPA6()
        idMainEditDCPlan.idEditDCPA6()
    End Sub
    <CommandMethod("idEditDCPA7", CommandFlags.Session)>
    Sub idEditDCPA7()
        idMainEditDCPlan.idEditDCPA7()
    End Sub
    <CommandMethod("idEditDCPA8", CommandFlags.Session)>
    Sub idEditDCPA8()
        idMainEditDCPlan.idEditDCPA8()
    End Sub
    <CommandMethod("idEditDCPA9", CommandFlags.Session)>
    Sub idEditDCPA9()
        ' A9 shares its opening characters with A90 to A99 below. Each of those is a separate
        ' registration with its own target member.
        idMainEditDCPlan.idEditDCPA9()
    End Sub
    ''' <summary>
    ''' idEditDCPA11 is declared before idEditDCPA10. Declaration order has no effect on
    ''' registration or lookup, so the entries can be reordered freely without changing behaviour.
    ''' </summary>
    <CommandMethod("idEditDCPA11", CommandFlags.Session)>
    Sub idEditDCPA11()
        idMainEditDCPlan.idEditDCPA11()
    End Sub
    <CommandMethod("idEditDCPA10", CommandFlags.Session)>
    Sub idEditDCPA10()
        idMainEditDCPlan.idEditDCPA10()
    End Sub
    ''' <summary>
    ''' idEditDCPA11_1 is separate from idEditDCPA11 and idEditDCPA111. The underscore is part of
    ''' the name, so all three coexist.
    ''' </summary>
    <CommandMethod("idEditDCPA11_1", CommandFlags.Session)>
    Sub idEditDCPA11_1()
        ' This is the only underscored A name outside the A3_ series. Rewriting it without the
        ' underscore would produce idEditDCPA111, which already exists, and the duplicate Sub
        ' would stop the build.
        idMainEditDCPlan.idEditDCPA11_1()
    End Sub
    <CommandMethod("idEditDCPA12", CommandFlags.Session)>
    Sub idEditDCPA12()
        ' From A12 through A103 every number is declared with no gap. Any idEditDCPA name in that
        ' range, typed exactly, reaches its own Sub.
        idMainEditDCPlan.idEditDCPA12()
    End Sub
    <CommandMethod("idEditDCPA13", CommandFlags.Session)>
    Sub idEditDCPA13()
        idMainEditDCPlan.idEditDCPA13()
    End Sub
    <CommandMethod("idEditDCPA14", CommandFlags.Session)>
    Sub idEditDCPA14()
        idMainEditDCPlan.idEditDCPA14()
    End Sub
    <CommandMethod("idEditDCPA15", CommandFlags.Session)>
    Sub idEditDCPA15()
        ' No renumbering is needed when an entry in a gap is added or removed. Every name is
        ' matched as a whole string, so inserting or deleting one Sub leaves all the others as
        ' they are.
        idMainEditDCPlan.idEditDCPA15()
    End Sub
    <CommandMethod("idEditDCPA16", CommandFlags.Session)>
    Sub idEditDCPA16()
        idMainEditDCPlan.idEditDCPA16()
    End Sub
    <CommandMethod("idEditDCPA17", CommandFlags.Session)>
    Sub idEditDCPA17()
        idMainEditDCPlan.idEditDCPA17()
    End Sub
    <CommandMethod("idEditDCPA18", CommandFlags.Session)>
    Sub idEditDCPA18()
        idMainEditDCPlan.idEditDCPA18()
    End Sub
    <CommandMethod("idEditDCPA19", CommandFlags.Session)>
    Sub idEditDCPA19()
        idMainEditDCPlan.idEditDCPA19()
    End Sub
    <CommandMethod("idEditDCPA20", CommandFlags.Session)>
    Sub idEditDCPA20()
        ' A breakpoint on this call stops only when idEditDCPA20 is run. That is a direct way to
        ' check that a typed name reaches the expected target member.
        idMainEditDCPlan.idEditDCPA20()
    End Sub
    <CommandMethod("idEditDCPA21", CommandFlags.Session)>
    Sub idEditDCPA21()
        idMainEditDCPlan.idEditDCPA21()
    End Sub
    <CommandMethod("idEditDCPA22", CommandFlags.Session)>
    Sub idEditDCPA22()
        idMainEditDCPlan.idEditDCPA22()
    End Sub
    <CommandMethod("idEditDCPA23", CommandFlags.Session)>
    Sub idEditDCPA23()
        idMainEditDCPlan.idEditDCPA23()
    End Sub
    <CommandMethod("idEditDCPA24", CommandFlags.Session)>
    Sub idEditDCPA24()
        idMainEditDCPlan.idEditDCPA24()
    End Sub
    <CommandMethod("idEditDCPA25", CommandFlags.Session)>
    Sub idEditDCPA25()
        ' The context the command runs in is fixed by the flags on this attribute when the
        ' assembly is registered. The target member cannot switch idEditDCPA25 to document context
        ' from its side.
        idMainEditDCPlan.idEditDCPA25()
    End Sub
    <CommandMethod("idEditDCPA26", CommandFlags.Session)>
    Sub idEditDCPA26()
        idMainEditDCPlan.idEditDCPA26()
    End Sub
    <CommandMethod("idEditDCPA27", CommandFlags.Session)>
    Sub idEditDCPA27()
        idMainEditDCPlan.idEditDCPA27()
    End Sub
    <CommandMethod("idEditDCPA28", CommandFlags.Session)>
    Sub idEditDCPA28()
        idMainEditDCPlan.idEditDCPA28()
    End Sub
    <CommandMethod("idEditDCPA29", CommandFlags.Session)>
    Sub idEditDCPA29()
        idMainEditDCPlan.idEditDCPA29()
    End Sub
    <CommandMethod("idEditDCPA30", CommandFlags.Session)>
    Sub idEditDCPA30()
        ' A30 has nothing to do with A3 or with the A3_ series. idEditDCPA3_0 is not declared, so
        ' these characters lead only to this entry and to the bare A3.
        idMainEditDCPlan.idEditDCPA30()
    End Sub
    <CommandMethod("idEditDCPA31", CommandFlags.Session)>
    Sub idEditDCPA31()
        idMainEditDCPlan.idEditDCPA31()
    End Sub
    <CommandMethod("idEditDCPA32", CommandFlags.Session)>
    Sub idEditDCPA32()
        idMainEditDCPlan.idEditDCPA32()
    End Sub
    <CommandMethod("idEditDCPA33", CommandFlags.Session)>
    Sub idEditDCPA33()
        idMainEditDCPlan.idEditDCPA33()
    End Sub
    <CommandMethod("idEditDCPA34", CommandFlags.Session)>
    Sub idEditDCPA34()
        idMainEditDCPlan.idEditDCPA34()
    End Sub
    <CommandMethod("idEditDCPA35", CommandFlags.Session)>
    Sub idEditDCPA35()
        ' At the AutoCAD prompt, a space acts like Enter. Typing idEditDCPA35 followed by a space
        ' submits exactly this name, so no trailing text can reach a longer command.
        idMainEditDCPlan.idEditDCPA35()
    End Sub
    <CommandMethod("idEditDCPA36", CommandFlags.Session)>
    Sub idEditDCPA36()
        idMainEditDCPlan.idEditDCPA36()
    End Sub
    <CommandMethod("idEditDCPA37", CommandFlags.Session)>
    Sub idEditDCPA37()
        idMainEditDCPlan.idEditDCPA37()
    End Sub
    <CommandMethod("idEditDCPA38", CommandFlags.Session)>
    Sub idEditDCPA38()
        idMainEditDCPlan.idEditDCPA38()
    End Sub
    <CommandMethod("idEditDCPA39", CommandFlags.Session)>
    Sub idEditDCPA39()
        idMainEditDCPlan.idEditDCPA39()
    End Sub
    <CommandMethod("idEditDCPA40", CommandFlags.Session)>
    Sub idEditDCPA40()
        idMainEditDCPlan.idEditDCPA40()
    End Sub
    <CommandMethod("idEditDCPA41", CommandFlags.Session)>
    Sub idEditDCPA41()
        idMainEditDCPlan.idEditDCPA41()
    End Sub
    <CommandMethod("idEditDCPA42", CommandFlags.Session)>
    Sub idEditDCPA42()
        idMainEditDCPlan.idEditDCPA42()
    End Sub
    <CommandMethod("idEditDCPA43", CommandFlags.Session)>
    Sub idEditDCPA43()
        idMainEditDCPlan.idEditDCPA43()
    End Sub
    <CommandMethod("idEditDCPA44", CommandFlags.Session)>
    Sub idEditDCPA44()
        idMainEditDCPlan.idEditDCPA44()
    End Sub
    <CommandMethod("idEditDCPA45", CommandFlags.Session)>
    Sub idEditDCPA45()
        ' Menu macros and script files can start this command by the same string a user types. Any
        ' of them that refer to idEditDCPA45 depend on the attribute text staying exactly as it
        ' is.
        idMainEditDCPlan.idEditDCPA45()
    End Sub
    <CommandMethod("idEditDCPA46", CommandFlags.Session)>
    Sub idEditDCPA46()
        idMainEditDCPlan.idEditDCPA46()
    End Sub
    <CommandMethod("idEditDCPA47", CommandFlags.Session)>
    Sub idEditDCPA47()
        idMainEditDCPlan.idEditDCPA47()
    End Sub
    <CommandMethod("idEditDCPA48", CommandFlags.Session)>
    Sub idEditDCPA48()
        idMainEditDCPlan.idEditDCPA48()
    End Sub
    <CommandMethod("idEditDCPA49", CommandFlags.Session)>
    Sub idEditDCPA49()
        idMainEditDCPlan.idEditDCPA49()
    End Sub
    <CommandMethod("idEditDCPA50", CommandFlags.Session)>
    Sub idEditDCPA50()
        idMainEditDCPlan.idEditDCPA50()
    End Sub
    <CommandMethod("idEditDCPA51", CommandFlags.Session)>
    Sub idEditDCPA51()
        idMainEditDCPlan.idEditDCPA51()
    End Sub
    <CommandMethod("idEditDCPA52", CommandFlags.Session)>
    Sub idEditDCPA52()
        idMainEditDCPlan.idEditDCPA52()
    End Sub
    <CommandMethod("idEditDCPA53", CommandFlags.Session)>
    Sub idEditDCPA53()
        idMainEditDCPlan.idEditDCPA53()
    End Sub
    <CommandMethod("idEditDCPA54", CommandFlags.Session)>
    Sub idEditDCPA54()
        idMainEditDCPlan.idEditDCPA54()
    End Sub
    <CommandMethod("idEditDCPA55", CommandFlags.Session)>
    Sub idEditDCPA55()
        ' Renaming the attribute string builds cleanly, but every macro or script that still types
        ' the old name, idEditDCPA55, stops working. Keep the string stable once it is in use.
        idMainEditDCPlan.idEditDCPA55()
    End Sub
    <CommandMethod("idEditDCPA56", CommandFlags.Session)>
    Sub idEditDCPA56()
        idMainEditDCPlan.idEditDCPA56()
    End Sub
    <CommandMethod("idEditDCPA57", CommandFlags.Session)>
    Sub idEditDCPA57()
        idMainEditDCPlan.idEditDCPA57()
    End Sub
    <CommandMethod("idEditDCPA58", CommandFlags.Session)>
    Sub idEditDCPA58()
        idMainEditDCPlan.idEditDCPA58()
    End Sub
    <CommandMethod("idEditDCPA59", CommandFlags.Session)>
    Sub idEditDCPA59()
        idMainEditDCPlan.idEditDCPA59()
    End Sub
    <CommandMethod("idEditDCPA60", CommandFlags.Session)>
    Sub idEditDCPA60()
        idMainEditDCPlan.idEditDCPA60()
    End Sub
    <CommandMethod("idEditDCPA61", CommandFlags.Session)>
    Sub idEditDCPA61()
        idMainEditDCPlan.idEditDCPA61()
    End Sub
    <CommandMethod("idEditDCPA62", CommandFlags.Session)>
    Sub idEditDCPA62()
        idMainEditDCPlan.idEditDCPA62()
    End Sub
    <CommandMethod("idEditDCPA63", CommandFlags.Session)>
    Sub idEditDCPA63()
        idMainEditDCPlan.idEditDCPA63()
    End Sub
    <CommandMethod("idEditDCPA64", CommandFlags.Session)>
    Sub idEditDCPA64()
        idMainEditDCPlan.idEditDCPA64()
    End Sub
    <CommandMethod("idEditDCPA65", CommandFlags.Session)>
    Sub idEditDCPA65()
        ' Every entry here uses the same single-line body. If one entry ever needs its own
        ' handling, it can be added in this Sub without touching the shared target or any
        ' neighbouring command.
        idMainEditDCPlan.idEditDCPA65()
    End Sub
    <CommandMethod("idEditDCPA66", CommandFlags.Session)>
    Sub idEditDCPA66()
        idMainEditDCPlan.idEditDCPA66()
    End Sub
    <CommandMethod("idEditDCPA67", CommandFlags.Session)>
    Sub idEditDCPA67()
        idMainEditDCPlan.idEditDCPA67()
    End Sub
    <CommandMethod("idEditDCPA68", CommandFlags.Session)>
    Sub idEditDCPA68()
        idMainEditDCPlan.idEditDCPA68()
    End Sub
    <CommandMethod("idEditDCPA69", CommandFlags.Session)>
    Sub idEditDCPA69()
        idMainEditDCPlan.idEditDCPA69()
    End Sub
    <CommandMethod("idEditDCPA70", CommandFlags.Session)>
    Sub idEditDCPA70()
        idMainEditDCPlan.idEditDCPA70()
    End Sub
    <CommandMethod("idEditDCPA71", CommandFlags.Session)>
    Sub idEditDCPA71()
        idMainEditDCPlan.idEditDCPA71()
    End Sub
    <CommandMethod("idEditDCPA72", CommandFlags.Session)>
    Sub idEditDCPA72()
        idMainEditDCPlan.idEditDCPA72()
    End Sub
    <CommandMethod("idEditDCPA73", CommandFlags.Session)>
    Sub idEditDCPA73()
        idMainEditDCPlan.idEditDCPA73()
    End Sub
    <CommandMethod("idEditDCPA74", CommandFlags.Session)>
    Sub idEditDCPA74()
        idMainEditDCPlan.idEditDCPA74()
    End Sub
    <CommandMethod("idEditDCPA75", CommandFlags.Session)>
    Sub idEditDCPA75()
        ' There is nothing to configure between the attribute and the call. The string decides the
        ' name, Session decides the context, and the qualified call decides which edit runs for
        ' idEditDCPA75.
        idMainEditDCPlan.idEditDCPA75()
    End Sub
    <CommandMethod("idEditDCPA76", CommandFlags.Session)>
    Sub idEditDCPA76()
        idMainEditDCPlan.idEditDCPA76()
    End Sub
    <CommandMethod("idEditDCPA77", CommandFlags.Session)>
    Sub idEditDCPA77()
        idMainEditDCPlan.idEditDCPA77()
    End Sub
    <CommandMethod("idEditDCPA78", CommandFlags.Session)>
    Sub idEditDCPA78()
        idMainEditDCPlan.idEditDCPA78()
    End Sub
    <CommandMethod("idEditDCPA79", CommandFlags.Session)>
    Sub idEditDCPA79()
        idMainEditDCPlan.idEditDCPA79()
    End Sub
    <CommandMethod("idEditDCPA80", CommandFlags.Session)>
    Sub idEditDCPA80()
        idMainEditDCPlan.idEditDCPA80()
    End Sub
    <CommandMethod("idEditDCPA81", CommandFlags.Session)>
    Sub idEditDCPA81()
        idMainEditDCPlan.idEditDCPA81()
    End Sub
    <CommandMethod("idEditDCPA82", CommandFlags.Session)>
    Sub idEditDCPA82()
        idMainEditDCPlan.idEditDCPA82()
    End Sub
    <CommandMethod("idEditDCPA83", CommandFlags.Session)>
    Sub idEditDCPA83()
        idMainEditDCPlan.idEditDCPA83()
    End Sub
    <CommandMethod("idEditDCPA84", CommandFlags.Session)>
    Sub idEditDCPA84()
        idMainEditDCPlan.idEditDCPA84()
    End Sub
    <CommandMethod("idEditDCPA85", CommandFlags.Session)>
    Sub idEditDCPA85()
        idMainEditDCPlan.idEditDCPA85()
    End Sub
    <CommandMethod("idEditDCPA86", CommandFlags.Session)>
    Sub idEditDCPA86()
        idMainEditDCPlan.idEditDCPA86()
    End Sub
    <CommandMethod("idEditDCPA87", CommandFlags.Session)>
    Sub idEditDCPA87()
        idMainEditDCPlan.idEditDCPA87()
    End Sub
    <CommandMethod("idEditDCPA88", CommandFlags.Session)>
    Sub idEditDCPA88()
        idMainEditDCPlan.idEditDCPA88()
    End Sub
    <CommandMethod("idEditDCPA89", CommandFlags.Session)>
    Sub idEditDCPA89()
        idMainEditDCPlan.idEditDCPA89()
    End Sub
    <CommandMethod("idEditDCPA90", CommandFlags.Session)>
    Sub idEditDCPA90()
        ' When comparing entries against the target, check three things: the string, the Sub name
        ' and the member called. For this entry all three read idEditDCPA90, and a mismatch in any
        ' one of them is a silent wrong routing or a build error.
        idMainEditDCPlan.idEditDCPA90()
    End Sub
    <CommandMethod("idEditDCPA91", CommandFlags.Session)>
    Sub idEditDCPA91()
        idMainEditDCPlan.idEditDCPA91()
    End Sub
    <CommandMethod("idEditDCPA92", CommandFlags.Session)>
    Sub idEditDCPA92()
        idMainEditDCPlan.idEditDCPA92()
    End Sub
    <CommandMethod("idEditDCPA93", CommandFlags.Session)>
    Sub idEditDCPA93()
        idMainEditDCPlan.idEditDCPA93()
    End Sub
    <CommandMethod("idEditDCPA94", CommandFlags.Session)>
    Sub idEditDCPA94()
        idMainEditDCPlan.idEditDCPA94()
    End Sub
    <CommandMethod("idEditDCPA95", CommandFlags.Session)>
    Sub idEditDCPA95()
        idMainEditDCPlan.idEditDCPA95()
    End Sub
    <CommandMethod("idEditDCPA96", CommandFlags.Session)>
    Sub idEditDCPA96()
        idMainEditDCPlan.idEditDCPA96()
    End Sub
    <CommandMethod("idEditDCPA97", CommandFlags.Session)>
    Sub idEditDCPA97()
        idMainEditDCPlan.idEditDCPA97()
    End Sub
    <CommandMethod("idEditDCPA98", CommandFlags.Session)>
    Sub idEditDCPA98()
        idMainEditDCPlan.idEditDCPA98()
    End Sub
    <CommandMethod("idEditDCPA99", CommandFlags.Session)>
    Sub idEditDCPA99()
        ' A99 is the last two-digit A name and A100 is the first three-digit one. Names are plain
        ' strings, so no zero padding applies: idEditDCPA099 is not registered.
        idMainEditDCPlan.idEditDCPA99()
    End Sub
    <CommandMethod("idEditDCPA100", CommandFlags.Session)>
    Sub idEditDCPA100()
        ' A100 and A10 differ by one trailing character, and both are registered. Dropping the
        ' final 0 at the prompt runs A10's edit instead of this one, with no warning.
        idMainEditDCPlan.idEditDCPA100()
    End Sub
    <CommandMethod("idEditDCPA101", CommandFlags.Session)>
    Sub idEditDCPA101()
        idMainEditDCPlan.idEditDCPA101()
    End Sub
    <CommandMethod("idEditDCPA102", CommandFlags.Session)>
    Sub idEditDCPA102()
        idMainEditDCPlan.idEditDCPA102()
    End Sub
    <CommandMethod("idEditDCPA103", CommandFlags.Session)>
    Sub idEditDCPA103()
        idMainEditDCPlan.idEditDCPA103()
    End Sub
    ''' <summary>
    ''' The A numbers jump from 103 to 111 here. Only the names declared in this class are
    ''' registered, so a number that does not appear is an unknown command, not an alias of a
    ''' neighbour.
    ''' </summary>
    <CommandMethod("idEditDCPA111", CommandFlags.Session)>
    Sub idEditDCPA111()
        idMainEditDCPlan.idEditDCPA111()
    End Sub
    ''' <summary>
    ''' From A111 to A160 the numbers run without a gap. The blank line later in this stretch
    ''' separates nothing.
    ''' </summary>
    <CommandMethod("idEditDCPA112", CommandFlags.Session)>
    Sub idEditDCPA112()
        idMainEditDCPlan.idEditDCPA112()
    End Sub
    <CommandMethod("idEditDCPA113", CommandFlags.Session)>
    Sub idEditDCPA113()
        idMainEditDCPlan.idEditDCPA113()
    End Sub
    <CommandMethod("idEditDCPA114", CommandFlags.Session)>
    Sub idEditDCPA114()
        idMainEditDCPlan.idEditDCPA114()
    End Sub
    <CommandMethod("idEditDCPA115", CommandFlags.Session)>
    Sub idEditDCPA115()
        idMainEditDCPlan.idEditDCPA115()
    End Sub
    <CommandMethod("idEditDCPA116", CommandFlags.Session)>
    Sub idEditDCPA116()
        idMainEditDCPlan.idEditDCPA116()
    End Sub
    <CommandMethod("idEditDCPA117", CommandFlags.Session)>
    Sub idEditDCPA117()
        idMainEditDCPlan.idEditDCPA117()
    End Sub
    <CommandMethod("idEditDCPA118", CommandFlags.Session)>
    Sub idEditDCPA118()
        idMainEditDCPlan.idEditDCPA118()
    End Sub
    <CommandMethod("idEditDCPA119", CommandFlags.Session)>
    Sub idEditDCPA119()
        idMainEditDCPlan.idEditDCPA119()
    End Sub
    <CommandMethod("idEditDCPA120", CommandFlags.Session)>
    Sub idEditDCPA120()
        ' The three-digit A names carry on the same pattern as the shorter ones. The only thing
        ' that sets idEditDCPA120 apart is the characters in its string.
        idMainEditDCPlan.idEditDCPA120()
    End Sub
    <CommandMethod("idEditDCPA121", CommandFlags.Session)>
    Sub idEditDCPA121()
        idMainEditDCPlan.idEditDCPA121()
    End Sub
    <CommandMethod("idEditDCPA122", CommandFlags.Session)>
    Sub idEditDCPA122()
        idMainEditDCPlan.idEditDCPA122()
    End Sub
    <CommandMethod("idEditDCPA123", CommandFlags.Session)>
    Sub idEditDCPA123()
        idMainEditDCPlan.idEditDCPA123()
    End Sub
    <CommandMethod("idEditDCPA124", CommandFlags.Session)>
    Sub idEditDCPA124()
        idMainEditDCPlan.idEditDCPA124()
    End Sub
    <CommandMethod("idEditDCPA125", CommandFlags.Session)>
    Sub idEditDCPA125()
        idMainEditDCPlan.idEditDCPA125()
    End Sub
    <CommandMethod("idEditDCPA126", CommandFlags.Session)>
    Sub idEditDCPA126()
        idMainEditDCPlan.idEditDCPA126()
    End Sub
    <CommandMethod("idEditDCPA127", CommandFlags.Session)>
    Sub idEditDCPA127()
        idMainEditDCPlan.idEditDCPA127()
    End Sub
    <CommandMethod("idEditDCPA128", CommandFlags.Session)>
    Sub idEditDCPA128()
        idMainEditDCPlan.idEditDCPA128()
    End Sub
    <CommandMethod("idEditDCPA129", CommandFlags.Session)>
    Sub idEditDCPA129()
        ' A129 is unrelated to C129 further down. The letter after DCP is part of the name, so
        ' idEditDCPA129 and idEditDCPC129 call different target members.
        idMainEditDCPlan.idEditDCPA129()
    End Sub
    <CommandMethod("idEditDCPA130", CommandFlags.Session)>
    Sub idEditDCPA130()
        idMainEditDCPlan.idEditDCPA130()
    End Sub

    ''' <summary>
    ''' The blank line before this entry has no effect; the A sequence continues unchanged from
    ''' idEditDCPA130.
    ''' </summary>
    <CommandMethod("idEditDCPA131", CommandFlags.Session)>
    Sub idEditDCPA131()
        idMainEditDCPlan.idEditDCPA131()
    End Sub
    <CommandMethod("idEditDCPA132", CommandFlags.Session)>
    Sub idEditDCPA132()
        idMainEditDCPlan.idEditDCPA132()
    End Sub
    <CommandMethod("idEditDCPA133", CommandFlags.Session)>
    Sub idEditDCPA133()
        idMainEditDCPlan.idEditDCPA133()
    End Sub
    <CommandMethod("idEditDCPA134", CommandFlags.Session)>
    Sub idEditDCPA134()
        idMainEditDCPlan.idEditDCPA134()
    End Sub
    <CommandMethod("idEditDCPA135", CommandFlags.Session)>
    Sub idEditDCPA135()
        idMainEditDCPlan.idEditDCPA135()
    End Sub
    <CommandMethod("idEditDCPA136", CommandFlags.Session)>
    Sub idEditDCPA136()
        idMainEditDCPlan.idEditDCPA136()
    End Sub
    <CommandMethod("idEditDCPA137", CommandFlags.Session)>
    Sub idEditDCPA137()
        idMainEditDCPlan.idEditDCPA137()
    End Sub
    <CommandMethod("idEditDCPA138", CommandFlags.Session)>
    Sub idEditDCPA138()
        idMainEditDCPlan.idEditDCPA138()
    End Sub
    <CommandMethod("idEditDCPA139", CommandFlags.Session)>
    Sub idEditDCPA139()
        idMainEditDCPlan.idEditDCPA139()
    End Sub
    <CommandMethod("idEditDCPA140", CommandFlags.Session)>
    Sub idEditDCPA140()
        ' Commands are registered when the assembly loads, and a name added later takes effect
        ' only after the assembly is loaded again. Editing this entry during a session does
        ' nothing until then.
        idMainEditDCPlan.idEditDCPA140()
    End Sub
    <CommandMethod("idEditDCPA141", CommandFlags.Session)>
    Sub idEditDCPA141()
        idMainEditDCPlan.idEditDCPA141()
    End Sub
    <CommandMethod("idEditDCPA142", CommandFlags.Session)>
    Sub idEditDCPA142()
        idMainEditDCPlan.idEditDCPA142()
    End Sub
    <CommandMethod("idEditDCPA143", CommandFlags.Session)>
    Sub idEditDCPA143()
        idMainEditDCPlan.idEditDCPA143()
    End Sub
    <CommandMethod("idEditDCPA144", CommandFlags.Session)>
    Sub idEditDCPA144()
        idMainEditDCPlan.idEditDCPA144()
    End Sub
    <CommandMethod("idEditDCPA145", CommandFlags.Session)>
    Sub idEditDCPA145()
        idMainEditDCPlan.idEditDCPA145()
    End Sub
    <CommandMethod("idEditDCPA146", CommandFlags.Session)>
    Sub idEditDCPA146()
        idMainEditDCPlan.idEditDCPA146()
    End Sub
    <CommandMethod("idEditDCPA147", CommandFlags.Session)>
    Sub idEditDCPA147()
        idMainEditDCPlan.idEditDCPA147()
    End Sub
    <CommandMethod("idEditDCPA148", CommandFlags.Session)>
    Sub idEditDCPA148()
        idMainEditDCPlan.idEditDCPA148()
    End Sub
    <CommandMethod("idEditDCPA149", CommandFlags.Session)>
    Sub idEditDCPA149()
        idMainEditDCPlan.idEditDCPA149()
    End Sub
    <CommandMethod("idEditDCPA150", CommandFlags.Session)>
    Sub idEditDCPA150()
        ' A150 sits in the middle of the unbroken run from 111 to 160. Any name between those
        ' bounds, typed exactly, reaches its own Sub.
        idMainEditDCPlan.idEditDCPA150()
    End Sub
    <CommandMethod("idEditDCPA151", CommandFlags.Session)>
    Sub idEditDCPA151()
        idMainEditDCPlan.idEditDCPA151()
    End Sub
    <CommandMethod("idEditDCPA152", CommandFlags.Session)>
    Sub idEditDCPA152()
        idMainEditDCPlan.idEditDCPA152()
    End Sub
    <CommandMethod("idEditDCPA153", CommandFlags.Session)>
    Sub idEditDCPA153()
        idMainEditDCPlan.idEditDCPA153()
    End Sub
    <CommandMethod("idEditDCPA154", CommandFlags.Session)>
    Sub idEditDCPA154()
        idMainEditDCPlan.idEditDCPA154()
    End Sub
    <CommandMethod("idEditDCPA155", CommandFlags.Session)>
    Sub idEditDCPA155()
        idMainEditDCPlan.idEditDCPA155()
    End Sub
    <CommandMethod("idEditDCPA156", CommandFlags.Session)>
    Sub idEditDCPA156()
        idMainEditDCPlan.idEditDCPA156()
    End Sub
    <CommandMethod("idEditDCPA157", CommandFlags.Session)>
    Sub idEditDCPA157()
        idMainEditDCPlan.idEditDCPA157()
    End Sub
    <CommandMethod("idEditDCPA158", CommandFlags.Session)>
    Sub idEditDCPA158()
        idMainEditDCPlan.idEditDCPA158()
    End Sub
    <CommandMethod("idEditDCPA159", CommandFlags.Session)>
    Sub idEditDCPA159()
        idMainEditDCPlan.idEditDCPA159()
    End Sub
    <CommandMethod("idEditDCPA160", CommandFlags.Session)>
    Sub idEditDCPA160()
        idMainEditDCPlan.idEditDCPA160()
    End Sub
    ''' <summary>
    ''' The A numbers jump from 160 to 169. As elsewhere, a skipped number is simply not registered.
    ''' </summary>
    <CommandMethod("idEditDCPA169", CommandFlags.Session)>
    Sub idEditDCPA169()
        idMainEditDCPlan.idEditDCPA169()
    End Sub
    <CommandMethod("idEditDCPA170", CommandFlags.Session)>
    Sub idEditDCPA170()
        ' A169 and A170 begin the last A run, which goes without a gap to A177. Names from A161
        ' through A168 remain unregistered.
        idMainEditDCPlan.idEditDCPA170()
    End Sub
    <CommandMethod("idEditDCPA171", CommandFlags.Session)>
    Sub idEditDCPA171()
        idMainEditDCPlan.idEditDCPA171()
    End Sub
    <CommandMethod("idEditDCPA172", CommandFlags.Session)>
    Sub idEditDCPA172()
        idMainEditDCPlan.idEditDCPA172()
    End Sub
    <CommandMethod("idEditDCPA173", CommandFlags.Session)>
    Sub idEditDCPA173()
        idMainEditDCPlan.idEditDCPA173()
    End Sub
    <CommandMethod("idEditDCPA174", CommandFlags.Session)>
    Sub idEditDCPA174()
        idMainEditDCPlan.idEditDCPA174()
    End Sub
    <CommandMethod("idEditDCPA175", CommandFlags.Session)>
    Sub idEditDCPA175()
        idMainEditDCPlan.idEditDCPA175()
    End Sub
    <CommandMethod("idEditDCPA176", CommandFlags.Session)>
    Sub idEditDCPA176()
        idMainEditDCPlan.idEditDCPA176()
    End Sub
    <CommandMethod("idEditDCPA177", CommandFlags.Session)>
    Sub idEditDCPA177()
        ' A177 is the highest A number declared. idEditDCPA178 and above are unknown commands, and
        ' a new A entry would work wherever in the class it is placed.
        idMainEditDCPlan.idEditDCPA177()
    End Sub
    ''' <summary>
    ''' idEditDCPB1 through idEditDCPB38 sit beside the bare idEditDCPB registered earlier. Each is
    ''' a distinct command, and each forwards to the target member with the same suffix.
    ''' </summary>
    <CommandMethod("idEditDCPB1", CommandFlags.Session)>
    Sub idEditDCPB1()
        idMainEditDCPlan.idEditDCPB1()
    End Sub
    <CommandMethod("idEditDCPB2", CommandFlags.Session)>
    Sub idEditDCPB2()
        idMainEditDCPlan.idEditDCPB2()
    End Sub
    <CommandMethod("idEditDCPB3", CommandFlags.Session)>
    Sub idEditDCPB3()
        idMainEditDCPlan.idEditDCPB3()
    End Sub
    <CommandMethod("idEditDCPB4", CommandFlags.Session)>
    Sub idEditDCPB4()
        idMainEditDCPlan.idEditDCPB4()
    End Sub
    <CommandMethod("idEditDCPB5", CommandFlags.Session)>
    Sub idEditDCPB5()
        idMainEditDCPlan.idEditDCPB5()
    End Sub
    <CommandMethod("idEditDCPB6", CommandFlags.Session)>
    Sub idEditDCPB6()
        idMainEditDCPlan.idEditDCPB6()
    End Sub
    <CommandMethod("idEditDCPB7", CommandFlags.Session)>
    Sub idEditDCPB7()
        idMainEditDCPlan.idEditDCPB7()
    End Sub
    <CommandMethod("idEditDCPB8", CommandFlags.Session)>
    Sub idEditDCPB8()
        idMainEditDCPlan.idEditDCPB8()
    End Sub
    <CommandMethod("idEditDCPB9", CommandFlags.Session)>
    Sub idEditDCPB9()
        idMainEditDCPlan.idEditDCPB9()
    End Sub
    ''' <summary>
    ''' B10 to B19 are separate from B1 and from the bare idEditDCPB. Typing idEditDCPB1 runs B1's
    ''' target member only.
    ''' </summary>
    <CommandMethod("idEditDCPB10", CommandFlags.Session)>
    Sub idEditDCPB10()
        idMainEditDCPlan.idEditDCPB10()
    End Sub
    <CommandMethod("idEditDCPB11", CommandFlags.Session)>
    Sub idEditDCPB11()
        idMainEditDCPlan.idEditDCPB11()
    End Sub
    <CommandMethod("idEditDCPB12", CommandFlags.Session)>
    Sub idEditDCPB12()
        idMainEditDCPlan.idEditDCPB12()
    End Sub
    <CommandMethod("idEditDCPB13", CommandFlags.Session)>
    Sub idEditDCPB13()
        idMainEditDCPlan.idEditDCPB13()
    End Sub
    <CommandMethod("idEditDCPB14", CommandFlags.Session)>
    Sub idEditDCPB14()
        idMainEditDCPlan.idEditDCPB14()
    End Sub
    <CommandMethod("idEditDCPB15", CommandFlags.Session)>
    Sub idEditDCPB15()
        idMainEditDCPlan.idEditDCPB15()
    End Sub
    <CommandMethod("idEditDCPB16", CommandFlags.Session)>
    Sub idEditDCPB16()
        idMainEditDCPlan.idEditDCPB16()
    End Sub
    <CommandMethod("idEditDCPB17", CommandFlags.Session)>
    Sub idEditDCPB17()
        idMainEditDCPlan.idEditDCPB17()
    End Sub
    <CommandMethod("idEditDCPB18", CommandFlags.Session)>
    Sub idEditDCPB18()
        idMainEditDCPlan.idEditDCPB18()
    End Sub
    <CommandMethod("idEditDCPB19", CommandFlags.Session)>
    Sub idEditDCPB19()
        idMainEditDCPlan.idEditDCPB19()
    End Sub
    ''' <summary>
    ''' B20 is one of the contiguous run B1 to B38. No gap appears anywhere in the B set.
    ''' </summary>
    <CommandMethod("idEditDCPB20", CommandFlags.Session)>
    Sub idEditDCPB20()
        idMainEditDCPlan.idEditDCPB20()
    End Sub
    <CommandMethod("idEditDCPB21", CommandFlags.Session)>
    Sub idEditDCPB21()
        idMainEditDCPlan.idEditDCPB21()
    End Sub
    <CommandMethod("idEditDCPB22", CommandFlags.Session)>
    Sub idEditDCPB22()
        idMainEditDCPlan.idEditDCPB22()
    End Sub
    <CommandMethod("idEditDCPB23", CommandFlags.Session)>
    Sub idEditDCPB23()
        idMainEditDCPlan.idEditDCPB23()
    End Sub
    <CommandMethod("idEditDCPB24", CommandFlags.Session)>
    Sub idEditDCPB24()
        idMainEditDCPlan.idEditDCPB24()
    End Sub
    <CommandMethod("idEditDCPB25", CommandFlags.Session)>
    Sub idEditDCPB25()
        idMainEditDCPlan.idEditDCPB25()
    End Sub
    <CommandMethod("idEditDCPB26", CommandFlags.Session)>
    Sub idEditDCPB26()
        idMainEditDCPlan.idEditDCPB26()
    End Sub
    <CommandMethod("idEditDCPB27", CommandFlags.Session)>
    Sub idEditDCPB27()
        idMainEditDCPlan.idEditDCPB27()
    End Sub
    <CommandMethod("idEditDCPB28", CommandFlags.Session)>
    Sub idEditDCPB28()
        idMainEditDCPlan.idEditDCPB28()
    End Sub
    <CommandMethod("idEditDCPB29", CommandFlags.Session)>
    Sub idEditDCPB29()
        idMainEditDCPlan.idEditDCPB29()
    End Sub
    <CommandMethod("idEditDCPB30", CommandFlags.Session)>
    Sub idEditDCPB30()
        idMainEditDCPlan.idEditDCPB30()
    End Sub
    <CommandMethod("idEditDCPB31", CommandFlags.Session)>
    Sub idEditDCPB31()
        idMainEditDCPlan.idEditDCPB31()
    End Sub
    <CommandMethod("idEditDCPB32", CommandFlags.Session)>
    Sub idEditDCPB32()
        idMainEditDCPlan.idEditDCPB32()
    End Sub
    <CommandMethod("idEditDCPB33", CommandFlags.Session)>
    Sub idEditDCPB33()
        idMainEditDCPlan.idEditDCPB33()
    End Sub
    <CommandMethod("idEditDCPB34", CommandFlags.Session)>
    Sub idEditDCPB34()
        idMainEditDCPlan.idEditDCPB34()
    End Sub
    <CommandMethod("idEditDCPB35", CommandFlags.Session)>
    Sub idEditDCPB35()
        idMainEditDCPlan.idEditDCPB35()
    End Sub
    <CommandMethod("idEditDCPB36", CommandFlags.Session)>
    Sub idEditDCPB36()
        idMainEditDCPlan.idEditDCPB36()
    End Sub
    <CommandMethod("idEditDCPB37", CommandFlags.Session)>
    Sub idEditDCPB37()
        idMainEditDCPlan.idEditDCPB37()
    End Sub
    <CommandMethod("idEditDCPB38", CommandFlags.Session)>
    Sub idEditDCPB38()
        ' B38 is the highest B number. idEditDCPB39 is not registered; the next entries move on to
        ' the C commands.
        idMainEditDCPlan.idEditDCPB38()
    End Sub
    ''' <summary>
    ''' The three-digit C commands are declared before the two-digit ones. Position in the file is
    ''' irrelevant; only the attribute string decides which command is run.
    ''' </summary>
    <CommandMethod("idEditDCPC129", CommandFlags.Session)>
    Sub idEditDCPC129()
        idMainEditDCPlan.idEditDCPC129()
    End Sub
    <CommandMethod("idEditDCPC130", CommandFlags.Session)>
    Sub idEditDCPC130()
        ' No bare idEditDCPC13 exists, so C130 to C138 have no shorter namesake. Each of them is
        ' reached only by its full three-digit string.
        idMainEditDCPlan.idEditDCPC130()
    End Sub
    <CommandMethod("idEditDCPC131", CommandFlags.Session)>
    Sub idEditDCPC131()
        idMainEditDCPlan.idEditDCPC131()
    End Sub
    <CommandMethod("idEditDCPC132", CommandFlags.Session)>
    Sub idEditDCPC132()
        idMainEditDCPlan.idEditDCPC132()
    End Sub
    <CommandMethod("idEditDCPC133", CommandFlags.Session)>
    Sub idEditDCPC133()
        idMainEditDCPlan.idEditDCPC133()
    End Sub
    <CommandMethod("idEditDCPC134", CommandFlags.Session)>
    Sub idEditDCPC134()
        idMainEditDCPlan.idEditDCPC134()
    End Sub
    <CommandMethod("idEditDCPC135", CommandFlags.Session)>
    Sub idEditDCPC135()
        idMainEditDCPlan.idEditDCPC135()
    End Sub
    <CommandMethod("idEditDCPC136", CommandFlags.Session)>
    Sub idEditDCPC136()
        idMainEditDCPlan.idEditDCPC136()
    End Sub
    <CommandMethod("idEditDCPC137", CommandFlags.Session)>
    Sub idEditDCPC137()
        idMainEditDCPlan.idEditDCPC137()
    End Sub
    <CommandMethod("idEditDCPC138", CommandFlags.Session)>
    Sub idEditDCPC138()
        ' C138 closes the three-digit C run, which starts at C129. Names from C139 upward are not
        ' declared.
        idMainEditDCPlan.idEditDCPC138()
    End Sub
    ''' <summary>
    ''' idEditDCPC21 through idEditDCPC27 are distinct from idEditDCPC2. Typing idEditDCPC2 runs
    ''' only idEditDCPC2 and never expands to a longer name.
    ''' </summary>
    <CommandMethod("idEditDCPC21", CommandFlags.Session)>
    Sub idEditDCPC21()
        idMainEditDCPlan.idEditDCPC21()
    End Sub
    <CommandMethod("idEditDCPC22", CommandFlags.Session)>
    Sub idEditDCPC22()
        idMainEditDCPlan.idEditDCPC22()
    End Sub
    <CommandMethod("idEditDCPC23", CommandFlags.Session)>
    Sub idEditDCPC23()
        idMainEditDCPlan.idEditDCPC23()
    End Sub
    <CommandMethod("idEditDCPC24", CommandFlags.Session)>
    Sub idEditDCPC24()
        idMainEditDCPlan.idEditDCPC24()
    End Sub
    <CommandMethod("idEditDCPC25", CommandFlags.Session)>
    Sub idEditDCPC25()
        idMainEditDCPlan.idEditDCPC25()
    End Sub
    <CommandMethod("idEditDCPC26", CommandFlags.Session)>
    Sub idEditDCPC26()
        idMainEditDCPlan.idEditDCPC26()
    End Sub
    <CommandMethod("idEditDCPC27", CommandFlags.Session)>
    Sub idEditDCPC27()
        ' C27 ends the C2 series that begins at C21. idEditDCPC28 is not declared, and it does not
        ' fall back to C2.
        idMainEditDCPlan.idEditDCPC27()
    End Sub
    ''' <summary>
    ''' idEditDCPC31 through idEditDCPC37 follow the same rule: separate from idEditDCPC3 and from
    ''' the C2x set.
    ''' </summary>
    <CommandMethod("idEditDCPC31", CommandFlags.Session)>
    Sub idEditDCPC31()
        idMainEditDCPlan.idEditDCPC31()
    End Sub
    <CommandMethod("idEditDCPC32", CommandFlags.Session)>
    Sub idEditDCPC32()
        idMainEditDCPlan.idEditDCPC32()
    End Sub
    <CommandMethod("idEditDCPC33", CommandFlags.Session)>
    Sub idEditDCPC33()
        idMainEditDCPlan.idEditDCPC33()
    End Sub
    <CommandMethod("idEditDCPC34", CommandFlags.Session)>
    Sub idEditDCPC34()
        idMainEditDCPlan.idEditDCPC34()
    End Sub
    <CommandMethod("idEditDCPC35", CommandFlags.Session)>
    Sub idEditDCPC35()
        idMainEditDCPlan.idEditDCPC35()
    End Sub
    <CommandMethod("idEditDCPC36", CommandFlags.Session)>
    Sub idEditDCPC36()
        idMainEditDCPlan.idEditDCPC36()
    End Sub
    <CommandMethod("idEditDCPC37", CommandFlags.Session)>
    Sub idEditDCPC37()
        ' C37 ends the C3 series. Names such as idEditDCPC38 are unknown, while C3, C31 to C37 and
        ' C129 upward each stay a distinct command.
        idMainEditDCPlan.idEditDCPC37()
    End Sub
    ''' <summary>
    ''' idEditDCPD11 through idEditDCPD16 are distinct from idEditDCPD1 and from the three-digit
    ''' D31x commands below.
    ''' </summary>
    <CommandMethod("idEditDCPD11", CommandFlags.Session)>
    Sub idEditDCPD11()
        idMainEditDCPlan.idEditDCPD11()
    End Sub
    <CommandMethod("idEditDCPD12", CommandFlags.Session)>
    Sub idEditDCPD12()
        idMainEditDCPlan.idEditDCPD12()
    End Sub
    <CommandMethod("idEditDCPD13", CommandFlags.Session)>
    Sub idEditDCPD13()
        idMainEditDCPlan.idEditDCPD13()
    End Sub
    <CommandMethod("idEditDCPD14", CommandFlags.Session)>
    Sub idEditDCPD14()
        idMainEditDCPlan.idEditDCPD14()
    End Sub
    <CommandMethod("idEditDCPD15", CommandFlags.Session)>
    Sub idEditDCPD15()
        idMainEditDCPlan.idEditDCPD15()
    End Sub
    <CommandMethod("idEditDCPD16", CommandFlags.Session)>
    Sub idEditDCPD16()
        ' D16 closes the D1 series that begins at D11. idEditDCPD17 is not declared, and the bare
        ' D1 is unaffected by anything here.
        idMainEditDCPlan.idEditDCPD16()
    End Sub
    ''' <summary>
    ''' idEditDCPD21 through idEditDCPD26 are distinct from idEditDCPD2.
    ''' </summary>
    <CommandMethod("idEditDCPD21", CommandFlags.Session)>
    Sub idEditDCPD21()
        idMainEditDCPlan.idEditDCPD21()
    End Sub
    <CommandMethod("idEditDCPD22", CommandFlags.Session)>
    Sub idEditDCPD22()
        idMainEditDCPlan.idEditDCPD22()
    End Sub
    <CommandMethod("idEditDCPD23", CommandFlags.Session)>
    Sub idEditDCPD23()
        idMainEditDCPlan.idEditDCPD23()
    End Sub
    <CommandMethod("idEditDCPD24", CommandFlags.Session)>
    Sub idEditDCPD24()
        idMainEditDCPlan.idEditDCPD24()
    End Sub
    <CommandMethod("idEditDCPD25", CommandFlags.Session)>
    Sub idEditDCPD25()
        idMainEditDCPlan.idEditDCPD25()
    End Sub
    <CommandMethod("idEditDCPD26", CommandFlags.Session)>
    Sub idEditDCPD26()
        ' D26 closes the D2 series. Each of D21 to D26 forwards to its own target member and none
        ' of them to D2.
        idMainEditDCPlan.idEditDCPD26()
    End Sub
    ''' <summary>
    ''' idEditDCPD31 through idEditDCPD34 are distinct from idEditDCPD3 and from idEditDCPD312
    ''' through idEditDCPD316.
    ''' </summary>
    <CommandMethod("idEditDCPD31", CommandFlags.Session)>
    Sub idEditDCPD31()
        idMainEditDCPlan.idEditDCPD31()
    End Sub
    <CommandMethod("idEditDCPD32", CommandFlags.Session)>
    Sub idEditDCPD32()
        idMainEditDCPlan.idEditDCPD32()
    End Sub
    <CommandMethod("idEditDCPD33", CommandFlags.Session)>
    Sub idEditDCPD33()
        idMainEditDCPlan.idEditDCPD33()
    End Sub
    <CommandMethod("idEditDCPD34", CommandFlags.Session)>
    Sub idEditDCPD34()
        ' D34 ends the two-digit D3 names. The next name, D312, starts with D31 but is a separate
        ' registration with its own target member.
        idMainEditDCPlan.idEditDCPD34()
    End Sub
    ''' <summary>
    ''' idEditDCPD312 through idEditDCPD316 start at 312. There is no idEditDCPD311 in this class,
    ''' so that name is not registered, while idEditDCPD31 above is a separate command.
    ''' </summary>
    <CommandMethod("idEditDCPD312", CommandFlags.Session)>
    Sub idEditDCPD312()
        idMainEditDCPlan.idEditDCPD312()
    End Sub
    <CommandMethod("idEditDCPD313", CommandFlags.Session)>
    Sub idEditDCPD313()
        idMainEditDCPlan.idEditDCPD313()
    End Sub
    <CommandMethod("idEditDCPD314", CommandFlags.Session)>
    Sub idEditDCPD314()
        idMainEditDCPlan.idEditDCPD314()
    End Sub
    <CommandMethod("idEditDCPD315", CommandFlags.Session)>
    Sub idEditDCPD315()
        idMainEditDCPlan.idEditDCPD315()
    End Sub
    <CommandMethod("idEditDCPD316", CommandFlags.Session)>
    Sub idEditDCPD316()
        ' D316 is the last D command. The D set is spread over five tiers, D1 to D3, D11 to D16,
        ' D21 to D26, D31 to D34 and D312 to D316, each matched only by its whole string.
        idMainEditDCPlan.idEditDCPD316()
    End Sub
    ''' <summary>
    ''' idEditDCPE1 through idEditDCPE24 sit beside the bare idEditDCPE. Each suffix maps one-to-one
    ''' onto the target member with the same name.
    ''' </summary>
    <CommandMethod("idEditDCPE1", CommandFlags.Session)>
    Sub idEditDCPE1()
        idMainEditDCPlan.idEditDCPE1()
    End Sub
    <CommandMethod("idEditDCPE2", CommandFlags.Session)>
    Sub idEditDCPE2()
        idMainEditDCPlan.idEditDCPE2()
    End Sub
    <CommandMethod("idEditDCPE3", CommandFlags.Session)>
    Sub idEditDCPE3()
        idMainEditDCPlan.idEditDCPE3()
    End Sub
    <CommandMethod("idEditDCPE4", CommandFlags.Session)>
    Sub idEditDCPE4()
        idMainEditDCPlan.idEditDCPE4()
    End Sub
    <CommandMethod("idEditDCPE5", CommandFlags.Session)>
    Sub idEditDCPE5()
        idMainEditDCPlan.idEditDCPE5()
    End Sub
    <CommandMethod("idEditDCPE6", CommandFlags.Session)>
    Sub idEditDCPE6()
        idMainEditDCPlan.idEditDCPE6()
    End Sub
    <CommandMethod("idEditDCPE7", CommandFlags.Session)>
    Sub idEditDCPE7()
        idMainEditDCPlan.idEditDCPE7()
    End Sub
    <CommandMethod("idEditDCPE8", CommandFlags.Session)>
    Sub idEditDCPE8()
        idMainEditDCPlan.idEditDCPE8()
    End Sub
    <CommandMethod("idEditDCPE9", CommandFlags.Session)>
    Sub idEditDCPE9()
        idMainEditDCPlan.idEditDCPE9()
    End Sub
    <CommandMethod("idEditDCPE10", CommandFlags.Session)>
    Sub idEditDCPE10()
        ' E10 to E19 are separate from E1. Typing idEditDCPE1 never reaches them, however the
        ' prompt is completed.
        idMainEditDCPlan.idEditDCPE10()
    End Sub
    <CommandMethod("idEditDCPE11", CommandFlags.Session)>
    Sub idEditDCPE11()
        idMainEditDCPlan.idEditDCPE11()
    End Sub
    <CommandMethod("idEditDCPE12", CommandFlags.Session)>
    Sub idEditDCPE12()
        idMainEditDCPlan.idEditDCPE12()
    End Sub
    <CommandMethod("idEditDCPE13", CommandFlags.Session)>
    Sub idEditDCPE13()
        idMainEditDCPlan.idEditDCPE13()
    End Sub
    <CommandMethod("idEditDCPE14", CommandFlags.Session)>
    Sub idEditDCPE14()
        idMainEditDCPlan.idEditDCPE14()
    End Sub
    <CommandMethod("idEditDCPE15", CommandFlags.Session)>
    Sub idEditDCPE15()
        idMainEditDCPlan.idEditDCPE15()
    End Sub
    <CommandMethod("idEditDCPE16", CommandFlags.Session)>
    Sub idEditDCPE16()
        idMainEditDCPlan.idEditDCPE16()
    End Sub
    <CommandMethod("idEditDCPE17", CommandFlags.Session)>
    Sub idEditDCPE17()
        idMainEditDCPlan.idEditDCPE17()
    End Sub
    <CommandMethod("idEditDCPE18", CommandFlags.Session)>
    Sub idEditDCPE18()
        idMainEditDCPlan.idEditDCPE18()
    End Sub
    <CommandMethod("idEditDCPE19", CommandFlags.Session)>
    Sub idEditDCPE19()
        idMainEditDCPlan.idEditDCPE19()
    End Sub
    <CommandMethod("idEditDCPE20", CommandFlags.Session)>
    Sub idEditDCPE20()
        idMainEditDCPlan.idEditDCPE20()
    End Sub
    <CommandMethod("idEditDCPE21", CommandFlags.Session)>
    Sub idEditDCPE21()
        idMainEditDCPlan.idEditDCPE21()
    End Sub
    <CommandMethod("idEditDCPE22", CommandFlags.Session)>
    Sub idEditDCPE22()
        idMainEditDCPlan.idEditDCPE22()
    End Sub
    <CommandMethod("idEditDCPE23", CommandFlags.Session)>
    Sub idEditDCPE23()
        idMainEditDCPlan.idEditDCPE23()
    End Sub
    <CommandMethod("idEditDCPE24", CommandFlags.Session)>
    Sub idEditDCPE24()
        ' E24 is the highest E number. idEditDCPE25 is unknown, and the F commands follow.
        idMainEditDCPlan.idEditDCPE24()
    End Sub
    ''' <summary>
    ''' idEditDCPF1 through idEditDCPF19 sit beside the bare idEditDCPF, with the same one-to-one
    ''' mapping.
    ''' </summary>
    <CommandMethod("idEditDCPF1", CommandFlags.Session)>
    Sub idEditDCPF1()
        idMainEditDCPlan.idEditDCPF1()
    End Sub
    <CommandMethod("idEditDCPF2", CommandFlags.Session)>
    Sub idEditDCPF2()
        idMainEditDCPlan.idEditDCPF2()
    End Sub
    <CommandMethod("idEditDCPF3", CommandFlags.Session)>
    Sub idEditDCPF3()
        idMainEditDCPlan.idEditDCPF3()
    End Sub
    <CommandMethod("idEditDCPF4", CommandFlags.Session)>
    Sub idEditDCPF4()
        idMainEditDCPlan.idEditDCPF4()
    End Sub
    <CommandMethod("idEditDCPF5", CommandFlags.Session)>
    Sub idEditDCPF5()
        idMainEditDCPlan.idEditDCPF5()
    End Sub
    <CommandMethod("idEditDCPF6", CommandFlags.Session)>
    Sub idEditDCPF6()
        idMainEditDCPlan.idEditDCPF6()
    End Sub
    <CommandMethod("idEditDCPF7", CommandFlags.Session)>
    Sub idEditDCPF7()
        idMainEditDCPlan.idEditDCPF7()
    End Sub
    <CommandMethod("idEditDCPF8", CommandFlags.Session)>
    Sub idEditDCPF8()
        idMainEditDCPlan.idEditDCPF8()
    End Sub
    <CommandMethod("idEditDCPF9", CommandFlags.Session)>
    Sub idEditDCPF9()
        idMainEditDCPlan.idEditDCPF9()
    End Sub
    ''' <summary>
    ''' F10 to F19 begin with the characters of F1, but each has its own target member. A change to
    ''' F1's edit leaves them untouched.
    ''' </summary>
    <CommandMethod("idEditDCPF10", CommandFlags.Session)>
    Sub idEditDCPF10()
        idMainEditDCPlan.idEditDCPF10()
    End Sub
    <CommandMethod("idEditDCPF11", CommandFlags.Session)>
    Sub idEditDCPF11()
        idMainEditDCPlan.idEditDCPF11()
    End Sub
    <CommandMethod("idEditDCPF12", CommandFlags.Session)>
    Sub idEditDCPF12()
        idMainEditDCPlan.idEditDCPF12()
    End Sub
    <CommandMethod("idEditDCPF13", CommandFlags.Session)>
    Sub idEditDCPF13()
        idMainEditDCPlan.idEditDCPF13()
    End Sub
    <CommandMethod("idEditDCPF14", CommandFlags.Session)>
    Sub idEditDCPF14()
        idMainEditDCPlan.idEditDCPF14()
    End Sub
    <CommandMethod("idEditDCPF15", CommandFlags.Session)>
    Sub idEditDCPF15()
        idMainEditDCPlan.idEditDCPF15()
    End Sub
    <CommandMethod("idEditDCPF16", CommandFlags.Session)>
    Sub idEditDCPF16()
        idMainEditDCPlan.idEditDCPF16()
    End Sub
    <CommandMethod("idEditDCPF17", CommandFlags.Session)>
    Sub idEditDCPF17()
        idMainEditDCPlan.idEditDCPF17()
    End Sub
    <CommandMethod("idEditDCPF18", CommandFlags.Session)>
    Sub idEditDCPF18()
        idMainEditDCPlan.idEditDCPF18()
    End Sub
    <CommandMethod("idEditDCPF19", CommandFlags.Session)>
    Sub idEditDCPF19()
        ' F19 closes the F series. The bare idEditDCPF and F1 to F19 are twenty distinct commands.
        idMainEditDCPlan.idEditDCPF19()
    End Sub
    ''' <summary>
    ''' idEditDCPG1 through idEditDCPG30 sit beside the bare idEditDCPG.
    ''' </summary>
    <CommandMethod("idEditDCPG1", CommandFlags.Session)>
    Sub idEditDCPG1()
        idMainEditDCPlan.idEditDCPG1()
    End Sub
    <CommandMethod("idEditDCPG2", CommandFlags.Session)>
    Sub idEditDCPG2()
        idMainEditDCPlan.idEditDCPG2()
    End Sub
    <CommandMethod("idEditDCPG3", CommandFlags.Session)>
    Sub idEditDCPG3()
        idMainEditDCPlan.idEditDCPG3()
    End Sub
    <CommandMethod("idEditDCPG4", CommandFlags.Session)>
    Sub idEditDCPG4()
        idMainEditDCPlan.idEditDCPG4()
    End Sub
    <CommandMethod("idEditDCPG5", CommandFlags.Session)>
    Sub idEditDCPG5()
        idMainEditDCPlan.idEditDCPG5()
    End Sub
    <CommandMethod("idEditDCPG6", CommandFlags.Session)>
    Sub idEditDCPG6()
        idMainEditDCPlan.idEditDCPG6()
    End Sub
    <CommandMethod("idEditDCPG7", CommandFlags.Session)>
    Sub idEditDCPG7()
        idMainEditDCPlan.idEditDCPG7()
    End Sub
    <CommandMethod("idEditDCPG8", CommandFlags.Session)>
    Sub idEditDCPG8()
        idMainEditDCPlan.idEditDCPG8()
    End Sub
    <CommandMethod("idEditDCPG9", CommandFlags.Session)>
    Sub idEditDCPG9()
        idMainEditDCPlan.idEditDCPG9()
    End Sub
    ''' <summary>
    ''' G10 to G19 and G20 to G29 are separate from G1 and G2. Only the full typed string selects
    ''' one of them.
    ''' </summary>
    <CommandMethod("idEditDCPG10", CommandFlags.Session)>
    Sub idEditDCPG10()
        idMainEditDCPlan.idEditDCPG10()
    End Sub
    <CommandMethod("idEditDCPG11", CommandFlags.Session)>
    Sub idEditDCPG11()
        idMainEditDCPlan.idEditDCPG11()
    End Sub
    <CommandMethod("idEditDCPG12", CommandFlags.Session)>
    Sub idEditDCPG12()
        idMainEditDCPlan.idEditDCPG12()
    End Sub
    <CommandMethod("idEditDCPG13", CommandFlags.Session)>
    Sub idEditDCPG13()
        idMainEditDCPlan.idEditDCPG13()
    End Sub
    <CommandMethod("idEditDCPG14", CommandFlags.Session)>
    Sub idEditDCPG14()
        idMainEditDCPlan.idEditDCPG14()
    End Sub
    <CommandMethod("idEditDCPG15", CommandFlags.Session)>
    Sub idEditDCPG15()
        idMainEditDCPlan.idEditDCPG15()
    End Sub
    <CommandMethod("idEditDCPG16", CommandFlags.Session)>
    Sub idEditDCPG16()
        idMainEditDCPlan.idEditDCPG16()
    End Sub
    <CommandMethod("idEditDCPG17", CommandFlags.Session)>
    Sub idEditDCPG17()
        idMainEditDCPlan.idEditDCPG17()
    End Sub
    <CommandMethod("idEditDCPG18", CommandFlags.Session)>
    Sub idEditDCPG18()
        idMainEditDCPlan.idEditDCPG18()
    End Sub
    <CommandMethod("idEditDCPG19", CommandFlags.Session)>
    Sub idEditDCPG19()
        idMainEditDCPlan.idEditDCPG19()
    End Sub
    <CommandMethod("idEditDCPG20", CommandFlags.Session)>
    Sub idEditDCPG20()
        idMainEditDCPlan.idEditDCPG20()
    End Sub
    <CommandMethod("idEditDCPG21", CommandFlags.Session)>
    Sub idEditDCPG21()
        idMainEditDCPlan.idEditDCPG21()
    End Sub
    <CommandMethod("idEditDCPG22", CommandFlags.Session)>
    Sub idEditDCPG22()
        idMainEditDCPlan.idEditDCPG22()
    End Sub
    <CommandMethod("idEditDCPG23", CommandFlags.Session)>
    Sub idEditDCPG23()
        idMainEditDCPlan.idEditDCPG23()
    End Sub
    <CommandMethod("idEditDCPG24", CommandFlags.Session)>
    Sub idEditDCPG24()
        idMainEditDCPlan.idEditDCPG24()
    End Sub
    <CommandMethod("idEditDCPG25", CommandFlags.Session)>
    Sub idEditDCPG25()
        idMainEditDCPlan.idEditDCPG25()
    End Sub
    <CommandMethod("idEditDCPG26", CommandFlags.Session)>
    Sub idEditDCPG26()
        idMainEditDCPlan.idEditDCPG26()
    End Sub
    <CommandMethod("idEditDCPG27", CommandFlags.Session)>
    Sub idEditDCPG27()
        idMainEditDCPlan.idEditDCPG27()
    End Sub
    <CommandMethod("idEditDCPG28", CommandFlags.Session)>
    Sub idEditDCPG28()
        idMainEditDCPlan.idEditDCPG28()
    End Sub
    <CommandMethod("idEditDCPG29", CommandFlags.Session)>
    Sub idEditDCPG29()
        idMainEditDCPlan.idEditDCPG29()
    End Sub
    <CommandMethod("idEditDCPG30", CommandFlags.Session)>
    Sub idEditDCPG30()
        ' G30 is the highest G number and the last one in the G series. idEditDCPG31 is not
        ' registered.
        idMainEditDCPlan.idEditDCPG30()
    End Sub
    ''' <summary>
    ''' idEditDCPH1 through idEditDCPH17 sit beside the bare idEditDCPH.
    ''' </summary>
    <CommandMethod("idEditDCPH1", CommandFlags.Session)>
    Sub idEditDCPH1()
        idMainEditDCPlan.idEditDCPH1()
    End Sub
    <CommandMethod("idEditDCPH2", CommandFlags.Session)>
    Sub idEditDCPH2()
        idMainEditDCPlan.idEditDCPH2()
    End Sub
    <CommandMethod("idEditDCPH3", CommandFlags.Session)>
    Sub idEditDCPH3()
        idMainEditDCPlan.idEditDCPH3()
    End Sub
    <CommandMethod("idEditDCPH4", CommandFlags.Session)>
    Sub idEditDCPH4()
        idMainEditDCPlan.idEditDCPH4()
    End Sub
    <CommandMethod("idEditDCPH5", CommandFlags.Session)>
    Sub idEditDCPH5()
        idMainEditDCPlan.idEditDCPH5()
    End Sub
    <CommandMethod("idEditDCPH6", CommandFlags.Session)>
    Sub idEditDCPH6()
        idMainEditDCPlan.idEditDCPH6()
    End Sub
    <CommandMethod("idEditDCPH7", CommandFlags.Session)>
    Sub idEditDCPH7()
        idMainEditDCPlan.idEditDCPH7()
    End Sub
    <CommandMethod("idEditDCPH8", CommandFlags.Session)>
    Sub idEditDCPH8()
        idMainEditDCPlan.idEditDCPH8()
    End Sub
    <CommandMethod("idEditDCPH9", CommandFlags.Session)>
    Sub idEditDCPH9()
        idMainEditDCPlan.idEditDCPH9()
    End Sub
    ''' <summary>
    ''' H10 to H17 are separate from H1. Their targets are distinct members on idMainEditDCPlan with
    ''' the same names.
    ''' </summary>
    <CommandMethod("idEditDCPH10", CommandFlags.Session)>
    Sub idEditDCPH10()
        idMainEditDCPlan.idEditDCPH10()
    End Sub
    <CommandMethod("idEditDCPH11", CommandFlags.Session)>
    Sub idEditDCPH11()
        idMainEditDCPlan.idEditDCPH11()
    End Sub
    <CommandMethod("idEditDCPH12", CommandFlags.Session)>
    Sub idEditDCPH12()
        idMainEditDCPlan.idEditDCPH12()
    End Sub
    <CommandMethod("idEditDCPH13", CommandFlags.Session)>
    Sub idEditDCPH13()
        idMainEditDCPlan.idEditDCPH13()
    End Sub
    <CommandMethod("idEditDCPH14", CommandFlags.Session)>
    Sub idEditDCPH14()
        idMainEditDCPlan.idEditDCPH14()
    End Sub
    <CommandMethod("idEditDCPH15", CommandFlags.Session)>
    Sub idEditDCPH15()
        idMainEditDCPlan.idEditDCPH15()
    End Sub
    <CommandMethod("idEditDCPH16", CommandFlags.Session)>
    Sub idEditDCPH16()
        idMainEditDCPlan.idEditDCPH16()
    End Sub
    <CommandMethod("idEditDCPH17", CommandFlags.Session)>
    Sub idEditDCPH17()
        idMainEditDCPlan.idEditDCPH17()
    End Sub
    ''' <summary>
    ''' idEditDCPI1 through idEditDCPI17 sit beside the bare idEditDCPI.
    ''' </summary>
    <CommandMethod("idEditDCPI1", CommandFlags.Session)>
    Sub idEditDCPI1()
        idMainEditDCPlan.idEditDCPI1()
    End Sub
    <CommandMethod("idEditDCPI2", CommandFlags.Session)>
    Sub idEditDCPI2()
        idMainEditDCPlan.idEditDCPI2()
    End Sub
    <CommandMethod("idEditDCPI3", CommandFlags.Session)>
    Sub idEditDCPI3()
        idMainEditDCPlan.idEditDCPI3()
    End Sub
    <CommandMethod("idEditDCPI4", CommandFlags.Session)>
    Sub idEditDCPI4()
        idMainEditDCPlan.idEditDCPI4()
    End Sub
    <CommandMethod("idEditDCPI5", CommandFlags.Session)>
    Sub idEditDCPI5()
        idMainEditDCPlan.idEditDCPI5()
    End Sub
    <CommandMethod("idEditDCPI6", CommandFlags.Session)>
    Sub idEditDCPI6()
        idMainEditDCPlan.idEditDCPI6()
    End Sub
    <CommandMethod("idEditDCPI7", CommandFlags.Session)>
    Sub idEditDCPI7()
        idMainEditDCPlan.idEditDCPI7()
    End Sub
    <CommandMethod("idEditDCPI8", CommandFlags.Session)>
    Sub idEditDCPI8()
        idMainEditDCPlan.idEditDCPI8()
    End Sub
    <CommandMethod("idEditDCPI9", CommandFlags.Session)>
    Sub idEditDCPI9()
        idMainEditDCPlan.idEditDCPI9()
    End Sub
    <CommandMethod("idEditDCPI10", CommandFlags.Session)>
    Sub idEditDCPI10()
        idMainEditDCPlan.idEditDCPI10()
    End Sub
    <CommandMethod("idEditDCPI11", CommandFlags.Session)>
    Sub idEditDCPI11()
        idMainEditDCPlan.idEditDCPI11()
    End Sub
    <CommandMethod("idEditDCPI12", CommandFlags.Session)>
    Sub idEditDCPI12()
        idMainEditDCPlan.idEditDCPI12()
    End Sub
    <CommandMethod("idEditDCPI13", CommandFlags.Session)>
    Sub idEditDCPI13()
        idMainEditDCPlan.idEditDCPI13()
    End Sub
    <CommandMethod("idEditDCPI14", CommandFlags.Session)>
    Sub idEditDCPI14()
        idMainEditDCPlan.idEditDCPI14()
    End Sub
    <CommandMethod("idEditDCPI15", CommandFlags.Session)>
    Sub idEditDCPI15()
        idMainEditDCPlan.idEditDCPI15()
    End Sub
    <CommandMethod("idEditDCPI16", CommandFlags.Session)>
    Sub idEditDCPI16()
        idMainEditDCPlan.idEditDCPI16()
    End Sub
    <CommandMethod("idEditDCPI17", CommandFlags.Session)>
    Sub idEditDCPI17()
        idMainEditDCPlan.idEditDCPI17()
    End Sub
    ''' <summary>
    ''' idEditDCPJ1 through idEditDCPJ21 sit beside the bare idEditDCPJ.
    ''' </summary>
    <CommandMethod("idEditDCPJ1", CommandFlags.Session)>
    Sub idEditDCPJ1()
        idMainEditDCPlan.idEditDCPJ1()
    End Sub
    <CommandMethod("idEditDCPJ2", CommandFlags.Session)>
    Sub idEditDCPJ2()
        idMainEditDCPlan.idEditDCPJ2()
    End Sub
    <CommandMethod("idEditDCPJ3", CommandFlags.Session)>
    Sub idEditDCPJ3()
        idMainEditDCPlan.idEditDCPJ3()
    End Sub
    <CommandMethod("idEditDCPJ4", CommandFlags.Session)>
    Sub idEditDCPJ4()
        idMainEditDCPlan.idEditDCPJ4()
    End Sub
    <CommandMethod("idEditDCPJ5", CommandFlags.Session)>
    Sub idEditDCPJ5()
        idMainEditDCPlan.idEditDCPJ5()
    End Sub
    <CommandMethod("idEditDCPJ6", CommandFlags.Session)>
    Sub idEditDCPJ6()
        idMainEditDCPlan.idEditDCPJ6()
    End Sub
    <CommandMethod("idEditDCPJ7", CommandFlags.Session)>
    Sub idEditDCPJ7()
        idMainEditDCPlan.idEditDCPJ7()
    End Sub
    <CommandMethod("idEditDCPJ8", CommandFlags.Session)>
    Sub idEditDCPJ8()
        idMainEditDCPlan.idEditDCPJ8()
    End Sub
    <CommandMethod("idEditDCPJ9", CommandFlags.Session)>
    Sub idEditDCPJ9()
        idMainEditDCPlan.idEditDCPJ9()
    End Sub
    ''' <summary>
    ''' J10 to J19 are separate from J1, and J20 and J21 are separate from J2. The J set is
    ''' contiguous from 1 to 21.
    ''' </summary>
    <CommandMethod("idEditDCPJ10", CommandFlags.Session)>
    Sub idEditDCPJ10()
        idMainEditDCPlan.idEditDCPJ10()
    End Sub
    <CommandMethod("idEditDCPJ11", CommandFlags.Session)>
    Sub idEditDCPJ11()
        idMainEditDCPlan.idEditDCPJ11()
    End Sub
    <CommandMethod("idEditDCPJ12", CommandFlags.Session)>
    Sub idEditDCPJ12()
        idMainEditDCPlan.idEditDCPJ12()
    End Sub
    <CommandMethod("idEditDCPJ13", CommandFlags.Session)>
    Sub idEditDCPJ13()
        idMainEditDCPlan.idEditDCPJ13()
    End Sub
    <CommandMethod("idEditDCPJ14", CommandFlags.Session)>
    Sub idEditDCPJ14()
        idMainEditDCPlan.idEditDCPJ14()
    End Sub
    <CommandMethod("idEditDCPJ15", CommandFlags.Session)>
    Sub idEditDCPJ15()
        idMainEditDCPlan.idEditDCPJ15()
    End Sub
    <CommandMethod("idEditDCPJ16", CommandFlags.Session)>
    Sub idEditDCPJ16()
        idMainEditDCPlan.idEditDCPJ16()
    End Sub
    <CommandMethod("idEditDCPJ17", CommandFlags.Session)>
    Sub idEditDCPJ17()
        idMainEditDCPlan.idEditDCPJ17()
    End Sub
    <CommandMethod("idEditDCPJ18", CommandFlags.Session)>
    Sub idEditDCPJ18()
        idMainEditDCPlan.idEditDCPJ18()
    End Sub
    <CommandMethod("idEditDCPJ19", CommandFlags.Session)>
    Sub idEditDCPJ19()
        idMainEditDCPlan.idEditDCPJ19()
    End Sub
    <CommandMethod("idEditDCPJ20", CommandFlags.Session)>
    Sub idEditDCPJ20()
        idMainEditDCPlan.idEditDCPJ20()
    End Sub
    <CommandMethod("idEditDCPJ21", CommandFlags.Session)>
    Sub idEditDCPJ21()
        ' J21 is the highest J number. idEditDCPJ22 is unknown, and the K commands follow.
        idMainEditDCPlan.idEditDCPJ21()
    End Sub
    ''' <summary>
    ''' idEditDCPK1 through idEditDCPK19 sit beside the bare idEditDCPK.
    ''' </summary>
    <CommandMethod("idEditDCPK1", CommandFlags.Session)>
    Sub idEditDCPK1()
        idMainEditDCPlan.idEditDCPK1()
    End Sub
    <CommandMethod("idEditDCPK2", CommandFlags.Session)>
    Sub idEditDCPK2()
        idMainEditDCPlan.idEditDCPK2()
    End Sub
    <CommandMethod("idEditDCPK3", CommandFlags.Session)>
    Sub idEditDCPK3()
        idMainEditDCPlan.idEditDCPK3()
    End Sub
    <CommandMethod("idEditDCPK4", CommandFlags.Session)>
    Sub idEditDCPK4()
        idMainEditDCPlan.idEditDCPK4()
    End Sub
    <CommandMethod("idEditDCPK5", CommandFlags.Session)>
    Sub idEditDCPK5()
        idMainEditDCPlan.idEditDCPK5()
    End Sub
    <CommandMethod("idEditDCPK6", CommandFlags.Session)>
    Sub idEditDCPK6()
        idMainEditDCPlan.idEditDCPK6()
    End Sub
    <CommandMethod("idEditDCPK7", CommandFlags.Session)>
    Sub idEditDCPK7()
        idMainEditDCPlan.idEditDCPK7()
    End Sub
    <CommandMethod("idEditDCPK8", CommandFlags.Session)>
    Sub idEditDCPK8()
        idMainEditDCPlan.idEditDCPK8()
    End Sub
    <CommandMethod("idEditDCPK9", CommandFlags.Session)>
    Sub idEditDCPK9()
        idMainEditDCPlan.idEditDCPK9()
    End Sub
    ''' <summary>
    ''' K10 to K19 are separate from K1. Each has its own target member.
    ''' </summary>
    <CommandMethod("idEditDCPK10", CommandFlags.Session)>
    Sub idEditDCPK10()
        idMainEditDCPlan.idEditDCPK10()
    End Sub
    <CommandMethod("idEditDCPK11", CommandFlags.Session)>
    Sub idEditDCPK11()
        idMainEditDCPlan.idEditDCPK11()
    End Sub
    <CommandMethod("idEditDCPK12", CommandFlags.Session)>
    Sub idEditDCPK12()
        idMainEditDCPlan.idEditDCPK12()
    End Sub
    <CommandMethod("idEditDCPK13", CommandFlags.Session)>
    Sub idEditDCPK13()
        idMainEditDCPlan.idEditDCPK13()
    End Sub
    <CommandMethod("idEditDCPK14", CommandFlags.Session)>
    Sub idEditDCPK14()
        idMainEditDCPlan.idEditDCPK14()
    End Sub
    <CommandMethod("idEditDCPK15", CommandFlags.Session)>
    Sub idEditDCPK15()
        idMainEditDCPlan.idEditDCPK15()
    End Sub
    <CommandMethod("idEditDCPK16", CommandFlags.Session)>
    Sub idEditDCPK16()
        idMainEditDCPlan.idEditDCPK16()
    End Sub
    <CommandMethod("idEditDCPK17", CommandFlags.Session)>
    Sub idEditDCPK17()
        idMainEditDCPlan.idEditDCPK17()
    End Sub
    <CommandMethod("idEditDCPK18", CommandFlags.Session)>
    Sub idEditDCPK18()
        idMainEditDCPlan.idEditDCPK18()
    End Sub
    <CommandMethod("idEditDCPK19", CommandFlags.Session)>
    Sub idEditDCPK19()
        ' K19 closes the K series. No K number beyond 19 is registered.
        idMainEditDCPlan.idEditDCPK19()
    End Sub
    ''' <summary>
    ''' idEditDCPL1 through idEditDCPL13 sit beside the bare idEditDCPL.
    ''' </summary>
    <CommandMethod("idEditDCPL1", CommandFlags.Session)>
    Sub idEditDCPL1()
        idMainEditDCPlan.idEditDCPL1()
    End Sub
    <CommandMethod("idEditDCPL2", CommandFlags.Session)>
    Sub idEditDCPL2()
        idMainEditDCPlan.idEditDCPL2()
    End Sub
    <CommandMethod("idEditDCPL3", CommandFlags.Session)>
    Sub idEditDCPL3()
        idMainEditDCPlan.idEditDCPL3()
    End Sub
    <CommandMethod("idEditDCPL4", CommandFlags.Session)>
    Sub idEditDCPL4()
        idMainEditDCPlan.idEditDCPL4()
    End Sub
    <CommandMethod("idEditDCPL5", CommandFlags.Session)>
    Sub idEditDCPL5()
        idMainEditDCPlan.idEditDCPL5()
    End Sub
    <CommandMethod("idEditDCPL6", CommandFlags.Session)>
    Sub idEditDCPL6()
        idMainEditDCPlan.idEditDCPL6()
    End Sub
    <CommandMethod("idEditDCPL7", CommandFlags.Session)>
    Sub idEditDCPL7()
        idMainEditDCPlan.idEditDCPL7()
    End Sub
    <CommandMethod("idEditDCPL8", CommandFlags.Session)>
    Sub idEditDCPL8()
        idMainEditDCPlan.idEditDCPL8()
    End Sub
    <CommandMethod("idEditDCPL9", CommandFlags.Session)>
    Sub idEditDCPL9()
        idMainEditDCPlan.idEditDCPL9()
    End Sub
    <CommandMethod("idEditDCPL10", CommandFlags.Session)>
    Sub idEditDCPL10()
        idMainEditDCPlan.idEditDCPL10()
    End Sub
    <CommandMethod("idEditDCPL11", CommandFlags.Session)>
    Sub idEditDCPL11()
        idMainEditDCPlan.idEditDCPL11()
    End Sub
    <CommandMethod("idEditDCPL12", CommandFlags.Session)>
    Sub idEditDCPL12()
        idMainEditDCPlan.idEditDCPL12()
    End Sub
    <CommandMethod("idEditDCPL13", CommandFlags.Session)>
    Sub idEditDCPL13()
        ' L13 closes the L series, which runs from L1 without a gap. idEditDCPL14 is unknown.
        idMainEditDCPlan.idEditDCPL13()
    End Sub
    ''' <summary>
    ''' idEditDCPM1 through idEditDCPM13 sit beside the bare idEditDCPM.
    ''' </summary>
    <CommandMethod("idEditDCPM1", CommandFlags.Session)>
    Sub idEditDCPM1()
        idMainEditDCPlan.idEditDCPM1()
    End Sub
    <CommandMethod("idEditDCPM2", CommandFlags.Session)>
    Sub idEditDCPM2()
        idMainEditDCPlan.idEditDCPM2()
    End Sub
    <CommandMethod("idEditDCPM3", CommandFlags.Session)>
    Sub idEditDCPM3()
        idMainEditDCPlan.idEditDCPM3()
    End Sub
    <CommandMethod("idEditDCPM4", CommandFlags.Session)>
    Sub idEditDCPM4()
        idMainEditDCPlan.idEditDCPM4()
    End Sub
    <CommandMethod("idEditDCPM5", CommandFlags.Session)>
    Sub idEditDCPM5()
        idMainEditDCPlan.idEditDCPM5()
    End Sub
    <CommandMethod("idEditDCPM6", CommandFlags.Session)>
    Sub idEditDCPM6()
        idMainEditDCPlan.idEditDCPM6()
    End Sub
    <CommandMethod("idEditDCPM7", CommandFlags.Session)>
    Sub idEditDCPM7()
        idMainEditDCPlan.idEditDCPM7()
    End Sub
    <CommandMethod("idEditDCPM8", CommandFlags.Session)>
    Sub idEditDCPM8()
        idMainEditDCPlan.idEditDCPM8()
    End Sub
    <CommandMethod("idEditDCPM9", CommandFlags.Session)>
    Sub idEditDCPM9()
        idMainEditDCPlan.idEditDCPM9()
    End Sub
    <CommandMethod("idEditDCPM10", CommandFlags.Session)>
    Sub idEditDCPM10()
        idMainEditDCPlan.idEditDCPM10()
    End Sub
    <CommandMethod("idEditDCPM11", CommandFlags.Session)>
    Sub idEditDCPM11()
        idMainEditDCPlan.idEditDCPM11()
    End Sub
    <CommandMethod("idEditDCPM12", CommandFlags.Session)>
    Sub idEditDCPM12()
        idMainEditDCPlan.idEditDCPM12()
    End Sub
    <CommandMethod("idEditDCPM13", CommandFlags.Session)>
    Sub idEditDCPM13()
        ' M13 closes the M series. The bare idEditDCPM and M1 to M13 are fourteen distinct
        ' commands.
        idMainEditDCPlan.idEditDCPM13()
    End Sub
    ''' <summary>
    ''' idEditDCPN1 through idEditDCPN13 sit beside the bare idEditDCPN.
    ''' </summary>
    <CommandMethod("idEditDCPN1", CommandFlags.Session)>
    Sub idEditDCPN1()
        idMainEditDCPlan.idEditDCPN1()
    End Sub
    <CommandMethod("idEditDCPN2", CommandFlags.Session)>
    Sub idEditDCPN2()
        idMainEditDCPlan.idEditDCPN2()
    End Sub
    <CommandMethod("idEditDCPN3", CommandFlags.Session)>
    Sub idEditDCPN3()
        idMainEditDCPlan.idEditDCPN3()
    End Sub
    <CommandMethod("idEditDCPN4", CommandFlags.Session)>
    Sub idEditDCPN4()
        idMainEditDCPlan.idEditDCPN4()
    End Sub
    <CommandMethod("idEditDCPN5", CommandFlags.Session)>
    Sub idEditDCPN5()
        idMainEditDCPlan.idEditDCPN5()
    End Sub
    <CommandMethod("idEditDCPN6", CommandFlags.Session)>
    Sub idEditDCPN6()
        idMainEditDCPlan.idEditDCPN6()
    End Sub
    <CommandMethod("idEditDCPN7", CommandFlags.Session)>
    Sub idEditDCPN7()
        idMainEditDCPlan.idEditDCPN7()
    End Sub
    <CommandMethod("idEditDCPN8", CommandFlags.Session)>
    Sub idEditDCPN8()
        idMainEditDCPlan.idEditDCPN8()
    End Sub
    <CommandMethod("idEditDCPN9", CommandFlags.Session)>
    Sub idEditDCPN9()
        idMainEditDCPlan.idEditDCPN9()
    End Sub
    <CommandMethod("idEditDCPN10", CommandFlags.Session)>
    Sub idEditDCPN10()
        idMainEditDCPlan.idEditDCPN10()
    End Sub
    <CommandMethod("idEditDCPN11", CommandFlags.Session)>
    Sub idEditDCPN11()
        idMainEditDCPlan.idEditDCPN11()
    End Sub
    <CommandMethod("idEditDCPN12", CommandFlags.Session)>
    Sub idEditDCPN12()
        idMainEditDCPlan.idEditDCPN12()
    End Sub
    <CommandMethod("idEditDCPN13", CommandFlags.Session)>
    Sub idEditDCPN13()
        ' N13 closes the N series. idEditDCPN14 is not declared.
        idMainEditDCPlan.idEditDCPN13()
    End Sub
    ''' <summary>
    ''' idEditDCPO1 through idEditDCPO13 sit beside the bare idEditDCPO.
    ''' </summary>
    <CommandMethod("idEditDCPO1", CommandFlags.Session)>
    Sub idEditDCPO1()
        idMainEditDCPlan.idEditDCPO1()
    End Sub
    <CommandMethod("idEditDCPO2", CommandFlags.Session)>
    Sub idEditDCPO2()
        idMainEditDCPlan.idEditDCPO2()
    End Sub
    <CommandMethod("idEditDCPO3", CommandFlags.Session)>
    Sub idEditDCPO3()
        idMainEditDCPlan.idEditDCPO3()
    End Sub
    <CommandMethod("idEditDCPO4", CommandFlags.Session)>
    Sub idEditDCPO4()
        idMainEditDCPlan.idEditDCPO4()
    End Sub
    <CommandMethod("idEditDCPO5", CommandFlags.Session)>
    Sub idEditDCPO5()
        idMainEditDCPlan.idEditDCPO5()
    End Sub
    <CommandMethod("idEditDCPO6", CommandFlags.Session)>
    Sub idEditDCPO6()
        idMainEditDCPlan.idEditDCPO6()
    End Sub
    <CommandMethod("idEditDCPO7", CommandFlags.Session)>
    Sub idEditDCPO7()
        idMainEditDCPlan.idEditDCPO7()
    End Sub
    <CommandMethod("idEditDCPO8", CommandFlags.Session)>
    Sub idEditDCPO8()
        idMainEditDCPlan.idEditDCPO8()
    End Sub
    <CommandMethod("idEditDCPO9", CommandFlags.Session)>
    Sub idEditDCPO9()
        idMainEditDCPlan.idEditDCPO9()
    End Sub
    <CommandMethod("idEditDCPO10", CommandFlags.Session)>
    Sub idEditDCPO10()
        idMainEditDCPlan.idEditDCPO10()
    End Sub
    <CommandMethod("idEditDCPO11", CommandFlags.Session)>
    Sub idEditDCPO11()
        idMainEditDCPlan.idEditDCPO11()
    End Sub
    <CommandMethod("idEditDCPO12", CommandFlags.Session)>
    Sub idEditDCPO12()
        idMainEditDCPlan.idEditDCPO12()
    End Sub
    <CommandMethod("idEditDCPO13", CommandFlags.Session)>
    Sub idEditDCPO13()
        ' O13 closes the O series. Typing idEditDCPO1 runs only O1 and never O10 to O13.
        idMainEditDCPlan.idEditDCPO13()
    End Sub
    ''' <summary>
    ''' idEditDCPP1 through idEditDCPP13 sit beside the bare idEditDCPP.
    ''' </summary>
    <CommandMethod("idEditDCPP1", CommandFlags.Session)>
    Sub idEditDCPP1()
        idMainEditDCPlan.idEditDCPP1()
    End Sub
    <CommandMethod("idEditDCPP2", CommandFlags.Session)>
    Sub idEditDCPP2()
        idMainEditDCPlan.idEditDCPP2()
    End Sub
    <CommandMethod("idEditDCPP3", CommandFlags.Session)>
    Sub idEditDCPP3()
        idMainEditDCPlan.idEditDCPP3()
    End Sub
    <CommandMethod("idEditDCPP4", CommandFlags.Session)>
    Sub idEditDCPP4()
        idMainEditDCPlan.idEditDCPP4()
    End Sub
    <CommandMethod("idEditDCPP5", CommandFlags.Session)>
    Sub idEditDCPP5()
        idMainEditDCPlan.idEditDCPP5()
    End Sub
    <CommandMethod("idEditDCPP6", CommandFlags.Session)>
    Sub idEditDCPP6()
        idMainEditDCPlan.idEditDCPP6()
    End Sub
    <CommandMethod("idEditDCPP7", CommandFlags.Session)>
    Sub idEditDCPP7()
        idMainEditDCPlan.idEditDCPP7()
    End Sub
    <CommandMethod("idEditDCPP8", CommandFlags.Session)>
    Sub idEditDCPP8()
        idMainEditDCPlan.idEditDCPP8()
    End Sub
    <CommandMethod("idEditDCPP9", CommandFlags.Session)>
    Sub idEditDCPP9()
        idMainEditDCPlan.idEditDCPP9()
    End Sub
    <CommandMethod("idEditDCPP10", CommandFlags.Session)>
    Sub idEditDCPP10()
        idMainEditDCPlan.idEditDCPP10()
    End Sub
    <CommandMethod("idEditDCPP11", CommandFlags.Session)>
    Sub idEditDCPP11()
        idMainEditDCPlan.idEditDCPP11()
    End Sub
    <CommandMethod("idEditDCPP12", CommandFlags.Session)>
    Sub idEditDCPP12()
        idMainEditDCPlan.idEditDCPP12()
    End Sub
    <CommandMethod("idEditDCPP13", CommandFlags.Session)>
    Sub idEditDCPP13()
        ' P13 closes the P series. idEditDCPP14 is unknown.
        idMainEditDCPlan.idEditDCPP13()
    End Sub
    ''' <summary>
    ''' idEditDCPQ1 through idEditDCPQ9 sit beside the bare idEditDCPQ.
    ''' </summary>
    <CommandMethod("idEditDCPQ1", CommandFlags.Session)>
    Sub idEditDCPQ1()
        idMainEditDCPlan.idEditDCPQ1()
    End Sub
    <CommandMethod("idEditDCPQ2", CommandFlags.Session)>
    Sub idEditDCPQ2()
        idMainEditDCPlan.idEditDCPQ2()
    End Sub
    <CommandMethod("idEditDCPQ3", CommandFlags.Session)>
    Sub idEditDCPQ3()
        idMainEditDCPlan.idEditDCPQ3()
    End Sub
    <CommandMethod("idEditDCPQ4", CommandFlags.Session)>
    Sub idEditDCPQ4()
        idMainEditDCPlan.idEditDCPQ4()
    End Sub
    <CommandMethod("idEditDCPQ5", CommandFlags.Session)>
    Sub idEditDCPQ5()
        idMainEditDCPlan.idEditDCPQ5()
    End Sub
    <CommandMethod("idEditDCPQ6", CommandFlags.Session)>
    Sub idEditDCPQ6()
        idMainEditDCPlan.idEditDCPQ6()
    End Sub
    <CommandMethod("idEditDCPQ7", CommandFlags.Session)>
    Sub idEditDCPQ7()
        idMainEditDCPlan.idEditDCPQ7()
    End Sub
    <CommandMethod("idEditDCPQ8", CommandFlags.Session)>
    Sub idEditDCPQ8()
        idMainEditDCPlan.idEditDCPQ8()
    End Sub
    <CommandMethod("idEditDCPQ9", CommandFlags.Session)>
    Sub idEditDCPQ9()
        ' Q9 closes the Q series, the only numbered letter set here that stays in single digits.
        ' idEditDCPQ10 is not registered.
        idMainEditDCPlan.idEditDCPQ9()
    End Sub
    ''' <summary>
    ''' idEditDCPR1 and upward sit beside the bare idEditDCPR. The numbered R set is the longest in
    ''' this class.
    ''' </summary>
    <CommandMethod("idEditDCPR1", CommandFlags.Session)>
    Sub idEditDCPR1()
        idMainEditDCPlan.idEditDCPR1()
    End Sub
    <CommandMethod("idEditDCPR2", CommandFlags.Session)>
    Sub idEditDCPR2()
        idMainEditDCPlan.idEditDCPR2()
    End Sub
    <CommandMethod("idEditDCPR3", CommandFlags.Session)>
    Sub idEditDCPR3()
        idMainEditDCPlan.idEditDCPR3()
    End Sub
    <CommandMethod("idEditDCPR4", CommandFlags.Session)>
    Sub idEditDCPR4()
        idMainEditDCPlan.idEditDCPR4()
    End Sub
    <CommandMethod("idEditDCPR5", CommandFlags.Session)>
    Sub idEditDCPR5()
        idMainEditDCPlan.idEditDCPR5()
    End Sub
    <CommandMethod("idEditDCPR6", CommandFlags.Session)>
    Sub idEditDCPR6()
        idMainEditDCPlan.idEditDCPR6()
    End Sub
    <CommandMethod("idEditDCPR7", CommandFlags.Session)>
    Sub idEditDCPR7()
        idMainEditDCPlan.idEditDCPR7()
    End Sub
    <CommandMethod("idEditDCPR8", CommandFlags.Session)>
    Sub idEditDCPR8()
        idMainEditDCPlan.idEditDCPR8()
    End Sub
    <CommandMethod("idEditDCPR9", CommandFlags.Session)>
    Sub idEditDCPR9()
        idMainEditDCPlan.idEditDCPR9()
    End Sub
    <CommandMethod("idEditDCPR10", CommandFlags.Session)>
    Sub idEditDCPR10()
        ' R10 to R19 are separate from R1. Each forwards to a member of the same name and never to
        ' its shorter namesake.
        idMainEditDCPlan.idEditDCPR10()
    End Sub
    <CommandMethod("idEditDCPR11", CommandFlags.Session)>
    Sub idEditDCPR11()
        idMainEditDCPlan.idEditDCPR11()
    End Sub
    <CommandMethod("idEditDCPR12", CommandFlags.Session)>
    Sub idEditDCPR12()
        idMainEditDCPlan.idEditDCPR12()
    End Sub
    <CommandMethod("idEditDCPR13", CommandFlags.Session)>
    Sub idEditDCPR13()
        idMainEditDCPlan.idEditDCPR13()
    End Sub
    <CommandMethod("idEditDCPR14", CommandFlags.Session)>
    Sub idEditDCPR14()
        idMainEditDCPlan.idEditDCPR14()
    End Sub
    <CommandMethod("idEditDCPR15", CommandFlags.Session)>
    Sub idEditDCPR15()
        idMainEditDCPlan.idEditDCPR15()
    End Sub
    <CommandMethod("idEditDCPR16", CommandFlags.Session)>
    Sub idEditDCPR16()
        idMainEditDCPlan.idEditDCPR16()
    End Sub
    <CommandMethod("idEditDCPR17", CommandFlags.Session)>
    Sub idEditDCPR17()
        idMainEditDCPlan.idEditDCPR17()
    End Sub
    <CommandMethod("idEditDCPR18", CommandFlags.Session)>
    Sub idEditDCPR18()
        idMainEditDCPlan.idEditDCPR18()
    End Sub
    <CommandMethod("idEditDCPR19", CommandFlags.Session)>
    Sub idEditDCPR19()
        idMainEditDCPlan.idEditDCPR19()
    End Sub
    <CommandMethod("idEditDCPR20", CommandFlags.Session)>
    Sub idEditDCPR20()
        idMainEditDCPlan.idEditDCPR20()
    End Sub
    <CommandMethod("idEditDCPR21", CommandFlags.Session)>
    Sub idEditDCPR21()
        idMainEditDCPlan.idEditDCPR21()
    End Sub
    <CommandMethod("idEditDCPR22", CommandFlags.Session)>
    Sub idEditDCPR22()
        idMainEditDCPlan.idEditDCPR22()
    End Sub
    <CommandMethod("idEditDCPR23", CommandFlags.Session)>
    Sub idEditDCPR23()
        idMainEditDCPlan.idEditDCPR23()
    End Sub
    <CommandMethod("idEditDCPR24", CommandFlags.Session)>
    Sub idEditDCPR24()
        idMainEditDCPlan.idEditDCPR24()
    End Sub
    <CommandMethod("idEditDCPR25", CommandFlags.Session)>
    Sub idEditDCPR25()
        idMainEditDCPlan.idEditDCPR25()
    End Sub
    <CommandMethod("idEditDCPR26", CommandFlags.Session)>
    Sub idEditDCPR26()
        idMainEditDCPlan.idEditDCPR26()
    End Sub
    <CommandMethod("idEditDCPR27", CommandFlags.Session)>
    Sub idEditDCPR27()
        idMainEditDCPlan.idEditDCPR27()
    End Sub
    <CommandMethod("idEditDCPR28", CommandFlags.Session)>
    Sub idEditDCPR28()
        idMainEditDCPlan.idEditDCPR28()
    End Sub
    <CommandMethod("idEditDCPR29", CommandFlags.Session)>
    Sub idEditDCPR29()
        idMainEditDCPlan.idEditDCPR29()
    End Sub
    <CommandMethod("idEditDCPR30", CommandFlags.Session)>
    Sub idEditDCPR30()
        ' R30 lies in the contiguous run R1 to R68. Any R name in that range, typed exactly,
        ' reaches its own Sub.
        idMainEditDCPlan.idEditDCPR30()
    End Sub
    <CommandMethod("idEditDCPR31", CommandFlags.Session)>
    Sub idEditDCPR31()
        idMainEditDCPlan.idEditDCPR31()
    End Sub
    <CommandMethod("idEditDCPR32", CommandFlags.Session)>
    Sub idEditDCPR32()
        idMainEditDCPlan.idEditDCPR32()
    End Sub
    <CommandMethod("idEditDCPR33", CommandFlags.Session)>
    Sub idEditDCPR33()
        idMainEditDCPlan.idEditDCPR33()
    End Sub
    <CommandMethod("idEditDCPR34", CommandFlags.Session)>
    Sub idEditDCPR34()
        idMainEditDCPlan.idEditDCPR34()
    End Sub
    <CommandMethod("idEditDCPR35", CommandFlags.Session)>
    Sub idEditDCPR35()
        idMainEditDCPlan.idEditDCPR35()
    End Sub
    <CommandMethod("idEditDCPR36", CommandFlags.Session)>
    Sub idEditDCPR36()
        idMainEditDCPlan.idEditDCPR36()
    End Sub
    <CommandMethod("idEditDCPR37", CommandFlags.Session)>
    Sub idEditDCPR37()
        idMainEditDCPlan.idEditDCPR37()
    End Sub
    <CommandMethod("idEditDCPR38", CommandFlags.Session)>
    Sub idEditDCPR38()
        idMainEditDCPlan.idEditDCPR38()
    End Sub
    <CommandMethod("idEditDCPR39", CommandFlags.Session)>
    Sub idEditDCPR39()
        idMainEditDCPlan.idEditDCPR39()
    End Sub
    <CommandMethod("idEditDCPR40", CommandFlags.Session)>
    Sub idEditDCPR40()
        idMainEditDCPlan.idEditDCPR40()
    End Sub
    <CommandMethod("idEditDCPR41", CommandFlags.Session)>
    Sub idEditDCPR41()
        idMainEditDCPlan.idEditDCPR41()
    End Sub
    <CommandMethod("idEditDCPR42", CommandFlags.Session)>
    Sub idEditDCPR42()
        idMainEditDCPlan.idEditDCPR42()
    End Sub
    <CommandMethod("idEditDCPR43", CommandFlags.Session)>
    Sub idEditDCPR43()
        idMainEditDCPlan.idEditDCPR43()
    End Sub
    <CommandMethod("idEditDCPR44", CommandFlags.Session)>
    Sub idEditDCPR44()
        idMainEditDCPlan.idEditDCPR44()
    End Sub
    <CommandMethod("idEditDCPR45", CommandFlags.Session)>
    Sub idEditDCPR45()
        idMainEditDCPlan.idEditDCPR45()
    End Sub
    <CommandMethod("idEditDCPR46", CommandFlags.Session)>
    Sub idEditDCPR46()
        idMainEditDCPlan.idEditDCPR46()
    End Sub
    <CommandMethod("idEditDCPR47", CommandFlags.Session)>
    Sub idEditDCPR47()
        idMainEditDCPlan.idEditDCPR47()
    End Sub
    <CommandMethod("idEditDCPR48", CommandFlags.Session)>
    Sub idEditDCPR48()
        idMainEditDCPlan.idEditDCPR48()
    End Sub
    <CommandMethod("idEditDCPR49", CommandFlags.Session)>
    Sub idEditDCPR49()
        idMainEditDCPlan.idEditDCPR49()
    End Sub
    <CommandMethod("idEditDCPR50", CommandFlags.Session)>
    Sub idEditDCPR50()
        idMainEditDCPlan.idEditDCPR50()
    End Sub
    <CommandMethod("idEditDCPR51", CommandFlags.Session)>
    Sub idEditDCPR51()
        idMainEditDCPlan.idEditDCPR51()
    End Sub
    <CommandMethod("idEditDCPR52", CommandFlags.Session)>
    Sub idEditDCPR52()
        idMainEditDCPlan.idEditDCPR52()
    End Sub
    <CommandMethod("idEditDCPR53", CommandFlags.Session)>
    Sub idEditDCPR53()
        idMainEditDCPlan.idEditDCPR53()
    End Sub
    <CommandMethod("idEditDCPR54", CommandFlags.Session)>
    Sub idEditDCPR54()
        idMainEditDCPlan.idEditDCPR54()
    End Sub
    <CommandMethod("idEditDCPR55", CommandFlags.Session)>
    Sub idEditDCPR55()
        idMainEditDCPlan.idEditDCPR55()
    End Sub
    <CommandMethod("idEditDCPR56", CommandFlags.Session)>
    Sub idEditDCPR56()
        idMainEditDCPlan.idEditDCPR56()
    End Sub
    <CommandMethod("idEditDCPR57", CommandFlags.Session)>
    Sub idEditDCPR57()
        idMainEditDCPlan.idEditDCPR57()
    End Sub
    <CommandMethod("idEditDCPR58", CommandFlags.Session)>
    Sub idEditDCPR58()
        idMainEditDCPlan.idEditDCPR58()
    End Sub
    <CommandMethod("idEditDCPR59", CommandFlags.Session)>
    Sub idEditDCPR59()
        idMainEditDCPlan.idEditDCPR59()
    End Sub
    <CommandMethod("idEditDCPR60", CommandFlags.Session)>
    Sub idEditDCPR60()
        idMainEditDCPlan.idEditDCPR60()
    End Sub
    <CommandMethod("idEditDCPR61", CommandFlags.Session)>
    Sub idEditDCPR61()
        idMainEditDCPlan.idEditDCPR61()
    End Sub
    <CommandMethod("idEditDCPR62", CommandFlags.Session)>
    Sub idEditDCPR62()
        idMainEditDCPlan.idEditDCPR62()
    End Sub
    <CommandMethod("idEditDCPR63", CommandFlags.Session)>
    Sub idEditDCPR63()
        idMainEditDCPlan.idEditDCPR63()
    End Sub
    <CommandMethod("idEditDCPR64", CommandFlags.Session)>
    Sub idEditDCPR64()
        idMainEditDCPlan.idEditDCPR64()
    End Sub
    <CommandMethod("idEditDCPR65", CommandFlags.Session)>
    Sub idEditDCPR65()
        idMainEditDCPlan.idEditDCPR65()
    End Sub
    <CommandMethod("idEditDCPR66", CommandFlags.Session)>
    Sub idEditDCPR66()
        idMainEditDCPlan.idEditDCPR66()
    End Sub
    <CommandMethod("idEditDCPR67", CommandFlags.Session)>
    Sub idEditDCPR67()
        idMainEditDCPlan.idEditDCPR67()
    End Sub
    <CommandMethod("idEditDCPR68", CommandFlags.Session)>
    Sub idEditDCPR68()
        ' R68 is the last R before the gap. Names from R69 through R75 are unknown commands.
        idMainEditDCPlan.idEditDCPR68()
    End Sub
    ''' <summary>
    ''' The R numbers jump from 68 to 76. A name in the skipped range is not registered here.
    ''' </summary>
    <CommandMethod("idEditDCPR76", CommandFlags.Session)>
    Sub idEditDCPR76()
        idMainEditDCPlan.idEditDCPR76()
    End Sub
    <CommandMethod("idEditDCPR77", CommandFlags.Session)>
    Sub idEditDCPR77()
        idMainEditDCPlan.idEditDCPR77()
    End Sub
    <CommandMethod("idEditDCPR78", CommandFlags.Session)>
    Sub idEditDCPR78()
        idMainEditDCPlan.idEditDCPR78()
    End Sub
    <CommandMethod("idEditDCPR79", CommandFlags.Session)>
    Sub idEditDCPR79()
        idMainEditDCPlan.idEditDCPR79()
    End Sub
    <CommandMethod("idEditDCPR80", CommandFlags.Session)>
    Sub idEditDCPR80()
        ' R80 is the highest R number, and the R run 76 to 80 ends here. idEditDCPR81 is not
        ' declared.
        idMainEditDCPlan.idEditDCPR80()
    End Sub
    ''' <summary>
    ''' idEditDCPXA1 is distinct from idEditDCPA1 and from the bare idEditDCPXA. The X and the
    ''' trailing number are both part of the matched name.
    ''' </summary>
    <CommandMethod("idEditDCPXA1", CommandFlags.Session)>
    Sub idEditDCPXA1()
        idMainEditDCPlan.idEditDCPXA1()
    End Sub
    ''' <summary>
    ''' The XA numbers jump from 1 to 9. Only the declared names exist as commands.
    ''' </summary>
    <CommandMethod("idEditDCPXA9", CommandFlags.Session)>
    Sub idEditDCPXA9()
        idMainEditDCPlan.idEditDCPXA9()
    End Sub
    <CommandMethod("idEditDCPXA10", CommandFlags.Session)>
    Sub idEditDCPXA10()
        idMainEditDCPlan.idEditDCPXA10()
    End Sub
    <CommandMethod("idEditDCPXA11", CommandFlags.Session)>
    Sub idEditDCPXA11()
        idMainEditDCPlan.idEditDCPXA11()
    End Sub
    <CommandMethod("idEditDCPXA12", CommandFlags.Session)>
    Sub idEditDCPXA12()
        idMainEditDCPlan.idEditDCPXA12()
    End Sub
    <CommandMethod("idEditDCPXA13", CommandFlags.Session)>
    Sub idEditDCPXA13()
        ' XA13 closes the XA set, which holds XA1 and XA9 to XA13. idEditDCPXA14 is unknown.
        idMainEditDCPlan.idEditDCPXA13()
    End Sub
    ''' <summary>
    ''' The XB commands mirror the XA set suffix for suffix: 1, then 9 through 13. Each one still
    ''' forwards to its own target member, not to the XA one with the same number.
    ''' </summary>
    <CommandMethod("idEditDCPXB1", CommandFlags.Session)>
    Sub idEditDCPXB1()
        idMainEditDCPlan.idEditDCPXB1()
    End Sub
    <CommandMethod("idEditDCPXB9", CommandFlags.Session)>
    Sub idEditDCPXB9()
        idMainEditDCPlan.idEditDCPXB9()
    End Sub
    <CommandMethod("idEditDCPXB10", CommandFlags.Session)>
    Sub idEditDCPXB10()
        idMainEditDCPlan.idEditDCPXB10()
    End Sub
    <CommandMethod("idEditDCPXB11", CommandFlags.Session)>
    Sub idEditDCPXB11()
        idMainEditDCPlan.idEditDCPXB11()
    End Sub
    <CommandMethod("idEditDCPXB12", CommandFlags.Session)>
    Sub idEditDCPXB12()
        idMainEditDCPlan.idEditDCPXB12()
    End Sub
    <CommandMethod("idEditDCPXB13", CommandFlags.Session)>
    Sub idEditDCPXB13()
        ' XB13 is the last command declared in the class. A new entry can go anywhere inside the
        ' class, since position plays no part in registration.
        idMainEditDCPlan.idEditDCPXB13()
    End Sub

End Class
End Namespace
