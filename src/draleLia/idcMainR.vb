' Registers 133 AutoCAD command-line commands and passes each one straight to the routine of the
' same name on idMainR. The class does no work of its own. When the user types a command name,
' AutoCAD finds the matching CommandMethod attribute and runs the Sub beneath it. That Sub makes
' one call, with no arguments, into idMainR, so all prompting, selection and database work happens
' there. Every command carries CommandFlags.UsePickSet, so objects the user selected before
' starting it remain available to the called routine as the pickfirst selection. The commands form
' an idDrawR series numbered 1 to 81, an idDraw0R series numbered 1 to 51, and one extra command,
' idDrawRDCoff.
Imports Autodesk.AutoCAD.AcadApp
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Internal
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports draleLia.draleLia.idCmnBinding
Imports draleLia.draleLia.idCmnSettings
Imports draleLia.draleLia.idCmnGeneral

Namespace draleLia
''' <summary>
''' The class has no fields and keeps nothing between calls. AutoCAD creates an instance per
''' document for instance command methods like these, but no data lives on that instance, so it
''' makes no difference which instance receives a call. Every member only forwards to a member
''' called on idMainR directly, without an instance of it.
''' </summary>
Public Class idcMainR
    ''' <summary>
    ''' The user types the string in the attribute, not the Sub name, and AutoCAD matches it
    ''' regardless of case. Renaming the Sub leaves the command unchanged. Editing the string
    ''' renames the command, and any menu, script or macro that types the old name would then stop
    ''' finding it.
    ''' </summary>
    <CommandMethod("idDrawR1", CommandFlags.UsePickSet)>
    Public Sub idDrawR1()
        ' This is a single argument-free call with no Try block, so an exception thrown inside
        ' idMainR.idDrawR1 passes straight back up to AutoCAD. Nothing here reads the pickfirst
        ' set; the UsePickSet flag only lets the called routine pick it up, for example through
        ' the editor's implied selection.
        idMainR.idDrawR1()
    End Sub
    ''' <summary>
    ''' This entry follows the same pattern as idDrawR1. The attribute string, the Sub name and the
    ''' forwarded method name all match, and every later entry keeps that match. The call line is
    ''' the only link from a typed name to its routine on idMainR, so a copied block with one edited
    ''' name sends the command to the wrong routine.
    ''' </summary>
    <CommandMethod("idDrawR2", CommandFlags.UsePickSet)>
    Public Sub idDrawR2()
        idMainR.idDrawR2()
    End Sub
    <CommandMethod("idDrawR3", CommandFlags.UsePickSet)>
    Public Sub idDrawR3()
        idMainR.idDrawR3()
    End Sub
    <CommandMethod("idDrawR4", CommandFlags.UsePickSet)>
    Public Sub idDrawR4()
        idMainR.idDrawR4()
    End Sub
    <CommandMethod("idDrawR5", CommandFlags.UsePickSet)>
    Public Sub idDrawR5()
        idMainR.idDrawR5()
    End Sub
    <CommandMethod("idDrawR6", CommandFlags.UsePickSet)>
    Public Sub idDrawR6()
        idMainR.idDrawR6()
    End Sub
    <CommandMethod("idDrawR7", CommandFlags.UsePickSet)>
    Public Sub idDrawR7()
        idMainR.idDrawR7()
    End Sub
    <CommandMethod("idDrawR8", CommandFlags.UsePickSet)>
    Public Sub idDrawR8()
        idMainR.idDrawR8()
    End Sub
    <CommandMethod("idDrawR9", CommandFlags.UsePickSet)>
    Public Sub idDrawR9()
        idMainR.idDrawR9()
    End Sub
    <CommandMethod("idDrawR10", CommandFlags.UsePickSet)>
    Public Sub idDrawR10()
        idMainR.idDrawR10()
    End Sub
    <CommandMethod("idDrawR11", CommandFlags.UsePickSet)>
    Public Sub idDrawR11()
        idMainR.idDrawR11()
    End Sub
    <CommandMethod("idDrawR12", CommandFlags.UsePickSet)>
    Public Sub idDrawR12()
        idMainR.idDrawR12()
    End Sub
    <CommandMethod("idDrawR13", CommandFlags.UsePickSet)>
    Public Sub idDrawR13()
        idMainR.idDrawR13()
    End Sub
    <CommandMethod("idDrawR14", CommandFlags.UsePickSet)>
    Public Sub idDrawR14()
        idMainR.idDrawR14()
    End Sub
    <CommandMethod("idDrawR15", CommandFlags.UsePickSet)>
    Public Sub idDrawR15()
        idMainR.idDrawR15()
    End Sub
    <CommandMethod("idDrawR16", CommandFlags.UsePickSet)>
    Public Sub idDrawR16()
        idMainR.idDrawR16()
    End Sub
    <CommandMethod("idDrawR17", CommandFlags.UsePickSet)>
    Public Sub idDrawR17()
        idMainR.idDrawR17()
    End Sub
    <CommandMethod("idDrawR18", CommandFlags.UsePickSet)>
    Public Sub idDrawR18()
        idMainR.idDrawR18()
    End Sub
    <CommandMethod("idDrawR19", CommandFlags.UsePickSet)>
    Public Sub idDrawR19()
        idMainR.idDrawR19()
    End Sub
    ''' <summary>
    ''' UsePickSet is set on each attribute separately because flags belong to one command, not to
    ''' the class. Leaving it off a single entry would make that one command start without the prior
    ''' selection while all the others still receive it.
    ''' </summary>
    <CommandMethod("idDrawR20", CommandFlags.UsePickSet)>
    Public Sub idDrawR20()
        idMainR.idDrawR20()
    End Sub
    <CommandMethod("idDrawR21", CommandFlags.UsePickSet)>
    Public Sub idDrawR21()
        idMainR.idDrawR21()
    End Sub
    <CommandMethod("idDrawR22", CommandFlags.UsePickSet)>
    Public Sub idDrawR22()
        idMainR.idDrawR22()
    End Sub
    <CommandMethod("idDrawR23", CommandFlags.UsePickSet)>
    Public Sub idDrawR23()
        idMainR.idDrawR23()
    End Sub
    <CommandMethod("idDrawR24", CommandFlags.UsePickSet)>
    Public Sub idDrawR24()
        idMainR.idDrawR24()
    End Sub
    <CommandMethod("idDrawR25", CommandFlags.UsePickSet)>
    Public Sub idDrawR25()
        idMainR.idDrawR25()
    End Sub
    <CommandMethod("idDrawR26", CommandFlags.UsePickSet)>
    Public Sub idDrawR26()
        idMainR.idDrawR26()
    End Sub
    <CommandMethod("idDrawR27", CommandFlags.UsePickSet)>
    Public Sub idDrawR27()
        idMainR.idDrawR27()
    End Sub
    <CommandMethod("idDrawR28", CommandFlags.UsePickSet)>
    Public Sub idDrawR28()
        idMainR.idDrawR28()
    End Sub
    <CommandMethod("idDrawR29", CommandFlags.UsePickSet)>
    Public Sub idDrawR29()
        idMainR.idDrawR29()
    End Sub
    <CommandMethod("idDrawR30", CommandFlags.UsePickSet)>
    Public Sub idDrawR30()
        idMainR.idDrawR30()
    End Sub
    <CommandMethod("idDrawR31", CommandFlags.UsePickSet)>
    Public Sub idDrawR31()
        idMainR.idDrawR31()
    End Sub
    <CommandMethod("idDrawR32", CommandFlags.UsePickSet)>
    Public Sub idDrawR32()
        idMainR.idDrawR32()
    End Sub
    <CommandMethod("idDrawR33", CommandFlags.UsePickSet)>
    Public Sub idDrawR33()
        idMainR.idDrawR33()
    End Sub
    <CommandMethod("idDrawR34", CommandFlags.UsePickSet)>
    Public Sub idDrawR34()
        idMainR.idDrawR34()
    End Sub
    <CommandMethod("idDrawR35", CommandFlags.UsePickSet)>
    Public Sub idDrawR35()
        idMainR.idDrawR35()
    End Sub
    <CommandMethod("idDrawR36", CommandFlags.UsePickSet)>
    Public Sub idDrawR36()
        idMainR.idDrawR36()
    End Sub
    <CommandMethod("idDrawR37", CommandFlags.UsePickSet)>
    Public Sub idDrawR37()
        idMainR.idDrawR37()
    End Sub
    <CommandMethod("idDrawR38", CommandFlags.UsePickSet)>
    Public Sub idDrawR38()
        idMainR.idDrawR38()
    End Sub
    <CommandMethod("idDrawR39", CommandFlags.UsePickSet)>
    Public Sub idDrawR39()
        idMainR.idDrawR39()
    End Sub
    <CommandMethod("idDrawR40", CommandFlags.UsePickSet)>
    Public Sub idDrawR40()
        idMainR.idDrawR40()
    End Sub
    <CommandMethod("idDrawR41", CommandFlags.UsePickSet)>
    Public Sub idDrawR41()
        idMainR.idDrawR41()
    End Sub
    <CommandMethod("idDrawR42", CommandFlags.UsePickSet)>
    Public Sub idDrawR42()
        idMainR.idDrawR42()
    End Sub
    <CommandMethod("idDrawR43", CommandFlags.UsePickSet)>
    Public Sub idDrawR43()
        idMainR.idDrawR43()
    End Sub
    <CommandMethod("idDrawR44", CommandFlags.UsePickSet)>
    Public Sub idDrawR44()
        idMainR.idDrawR44()
    End Sub
    <CommandMethod("idDrawR45", CommandFlags.UsePickSet)>
    Public Sub idDrawR45()
        idMainR.idDrawR45()
    End Sub
    <CommandMethod("idDrawR46", CommandFlags.UsePickSet)>
    Public Sub idDrawR46()
        idMainR.idDrawR46()
    End Sub
    <CommandMethod("idDrawR47", CommandFlags.UsePickSet)>
    Public Sub idDrawR47()
        idMainR.idDrawR47()
    End Sub
    <CommandMethod("idDrawR48", CommandFlags.UsePickSet)>
    Public Sub idDrawR48()
        idMainR.idDrawR48()
    End Sub
    <CommandMethod("idDrawR49", CommandFlags.UsePickSet)>
    Public Sub idDrawR49()
        idMainR.idDrawR49()
    End Sub
    ''' <summary>
    ''' Adding a command needs a member in two places. Here it needs the attribute plus the wrapper;
    ''' on idMainR it needs a routine of the same name that this class can reach. A wrapper whose
    ''' target does not exist on idMainR fails at compile time rather than when the command runs.
    ''' </summary>
    <CommandMethod("idDrawR50", CommandFlags.UsePickSet)>
    Public Sub idDrawR50()
        idMainR.idDrawR50()
    End Sub
    <CommandMethod("idDrawR51", CommandFlags.UsePickSet)>
    Public Sub idDrawR51()
        idMainR.idDrawR51()
    End Sub
    <CommandMethod("idDrawR52", CommandFlags.UsePickSet)>
    Public Sub idDrawR52()
        idMainR.idDrawR52()
    End Sub
    <CommandMethod("idDrawR53", CommandFlags.UsePickSet)>
    Public Sub idDrawR53()
        idMainR.idDrawR53()
    End Sub
    <CommandMethod("idDrawR54", CommandFlags.UsePickSet)>
    Public Sub idDrawR54()
        idMainR.idDrawR54()
    End Sub
    <CommandMethod("idDrawR55", CommandFlags.UsePickSet)>
    Public Sub idDrawR55()
        idMainR.idDrawR55()
    End Sub
    <CommandMethod("idDrawR56", CommandFlags.UsePickSet)>
    Public Sub idDrawR56()
        idMainR.idDrawR56()
    End Sub
    <CommandMethod("idDrawR57", CommandFlags.UsePickSet)>
    Public Sub idDrawR57()
        idMainR.idDrawR57()
    End Sub
    <CommandMethod("idDrawR58", CommandFlags.UsePickSet)>
    Public Sub idDrawR58()
        idMainR.idDrawR58()
    End Sub
    <CommandMethod("idDrawR59", CommandFlags.UsePickSet)>
    Public Sub idDrawR59()
        idMainR.idDrawR59()
    End Sub
    <CommandMethod("idDrawR60", CommandFlags.UsePickSet)>
    Public Sub idDrawR60()
        idMainR.idDrawR60()
    End Sub
    <CommandMethod("idDrawR61", CommandFlags.UsePickSet)>
    Public Sub idDrawR61()
        idMainR.idDrawR61()
    End Sub
    <CommandMethod("idDrawR62", CommandFlags.UsePickSet)>
    Public Sub idDrawR62()
        idMainR.idDrawR62()
    End Sub
    <CommandMethod("idDrawR63", CommandFlags.UsePickSet)>
    Public Sub idDrawR63()
        idMainR.idDrawR63()
    End Sub
    <CommandMethod("idDrawR64", CommandFlags.UsePickSet)>
    Public Sub idDrawR64()
        idMainR.idDrawR64()
    End Sub
    <CommandMethod("idDrawR65", CommandFlags.UsePickSet)>
    Public Sub idDrawR65()
        idMainR.idDrawR65()
    End Sub
    <CommandMethod("idDrawR66", CommandFlags.UsePickSet)>
    Public Sub idDrawR66()
        idMainR.idDrawR66()
    End Sub
    <CommandMethod("idDrawR67", CommandFlags.UsePickSet)>
    Public Sub idDrawR67()
        idMainR.idDrawR67()
    End Sub
    <CommandMethod("idDrawR68", CommandFlags.UsePickSet)>
    Public Sub idDrawR68()
        idMainR.idDrawR68()
    End Sub
    <CommandMethod("idDrawR69", CommandFlags.UsePickSet)>
    Public Sub idDrawR69()
        idMainR.idDrawR69()
    End Sub
    <CommandMethod("idDrawR70", CommandFlags.UsePickSet)>
    Public Sub idDrawR70()
        idMainR.idDrawR70()
    End Sub
    <CommandMethod("idDrawR71", CommandFlags.UsePickSet)>
    Public Sub idDrawR71()
        idMainR.idDrawR71()
    End Sub
    <CommandMethod("idDrawR72", CommandFlags.UsePickSet)>
    Public Sub idDrawR72()
        idMainR.idDrawR72()
    End Sub
    <CommandMethod("idDrawR73", CommandFlags.UsePickSet)>
    Public Sub idDrawR73()
        idMainR.idDrawR73()
    End Sub
    <CommandMethod("idDrawR74", CommandFlags.UsePickSet)>
    Public Sub idDrawR74()
        idMainR.idDrawR74()
    End Sub
    <CommandMethod("idDrawR75", CommandFlags.UsePickSet)>
    Public Sub idDrawR75()
        idMainR.idDrawR75()
    End Sub
    <CommandMethod("idDrawR76", CommandFlags.UsePickSet)>
    Public Sub idDrawR76()
        idMainR.idDrawR76()
    End Sub
    <CommandMethod("idDrawR77", CommandFlags.UsePickSet)>
    Public Sub idDrawR77()
        idMainR.idDrawR77()
    End Sub
    <CommandMethod("idDrawR78", CommandFlags.UsePickSet)>
    Public Sub idDrawR78()
        idMainR.idDrawR78()
    End Sub
    <CommandMethod("idDrawR79", CommandFlags.UsePickSet)>
    Public Sub idDrawR79()
        idMainR.idDrawR79()
    End Sub
    <CommandMethod("idDrawR80", CommandFlags.UsePickSet)>
    Public Sub idDrawR80()
        idMainR.idDrawR80()
    End Sub
    ''' <summary>
    ''' This is the last of the idDrawR series. The numbers run from 1 to 81 with no gaps or
    ''' repeats, so the next entry in this series would be idDrawR82.
    ''' </summary>
    <CommandMethod("idDrawR81", CommandFlags.UsePickSet)>
    Public Sub idDrawR81()
        idMainR.idDrawR81()
    End Sub
    ''' <summary>
    ''' The idDraw0R series begins here. The inserted 0 makes every name distinct from the idDrawR
    ''' names even when the numbers agree, so idDraw0R1 and idDrawR1 are two separate commands
    ''' forwarding to two separate routines on idMainR. Dropping the 0 from an entry would register
    ''' a second command under a name that is already taken.
    ''' </summary>
    <CommandMethod("idDraw0R1", CommandFlags.UsePickSet)>
    Public Sub idDraw0R1()
        ' Like the idDrawR wrappers, this one forwards with no arguments and adds no error
        ' handling. Any difference between idDraw0R1 and idDrawR1 lies entirely inside the two
        ' idMainR routines.
        idMainR.idDraw0R1()
    End Sub
    <CommandMethod("idDraw0R2", CommandFlags.UsePickSet)>
    Public Sub idDraw0R2()
        idMainR.idDraw0R2()
    End Sub
    <CommandMethod("idDraw0R3", CommandFlags.UsePickSet)>
    Public Sub idDraw0R3()
        idMainR.idDraw0R3()
    End Sub
    <CommandMethod("idDraw0R4", CommandFlags.UsePickSet)>
    Public Sub idDraw0R4()
        idMainR.idDraw0R4()
    End Sub
    <CommandMethod("idDraw0R5", CommandFlags.UsePickSet)>
    Public Sub idDraw0R5()
        idMainR.idDraw0R5()
    End Sub
    <CommandMethod("idDraw0R6", CommandFlags.UsePickSet)>
    Public Sub idDraw0R6()
        idMainR.idDraw0R6()
    End Sub
    <CommandMethod("idDraw0R7", CommandFlags.UsePickSet)>
    Public Sub idDraw0R7()
        idMainR.idDraw0R7()
    End Sub
    <CommandMethod("idDraw0R8", CommandFlags.UsePickSet)>
    Public Sub idDraw0R8()
        idMainR.idDraw0R8()
    End Sub
    <CommandMethod("idDraw0R9", CommandFlags.UsePickSet)>
    Public Sub idDraw0R9()
        idMainR.idDraw0R9()
    End Sub
    <CommandMethod("idDraw0R10", CommandFlags.UsePickSet)>
    Public Sub idDraw0R10()
        idMainR.idDraw0R10()
    End Sub
    <CommandMethod("idDraw0R11", CommandFlags.UsePickSet)>
    Public Sub idDraw0R11()
        idMainR.idDraw0R11()
    End Sub
    <CommandMethod("idDraw0R12", CommandFlags.UsePickSet)>
    Public Sub idDraw0R12()
        idMainR.idDraw0R12()
    End Sub
    <CommandMethod("idDraw0R13", CommandFlags.UsePickSet)>
    Public Sub idDraw0R13()
        idMainR.idDraw0R13()
    End Sub
    <CommandMethod("idDraw0R14", CommandFlags.UsePickSet)>
    Public Sub idDraw0R14()
        idMainR.idDraw0R14()
    End Sub
    <CommandMethod("idDraw0R15", CommandFlags.UsePickSet)>
    Public Sub idDraw0R15()
        idMainR.idDraw0R15()
    End Sub
    <CommandMethod("idDraw0R16", CommandFlags.UsePickSet)>
    Public Sub idDraw0R16()
        idMainR.idDraw0R16()
    End Sub
    <CommandMethod("idDraw0R17", CommandFlags.UsePickSet)>
    Public Sub idDraw0R17()
        idMainR.idDraw0R17()
    End Sub
    <CommandMethod("idDraw0R18", CommandFlags.UsePickSet)>
    Public Sub idDraw0R18()
        idMainR.idDraw0R18()
    End Sub
    <CommandMethod("idDraw0R19", CommandFlags.UsePickSet)>
    Public Sub idDraw0R19()
        idMainR.idDraw0R19()
    End Sub
    <CommandMethod("idDraw0R20", CommandFlags.UsePickSet)>
    Public Sub idDraw0R20()
        idMainR.idDraw0R20()
    End Sub
    <CommandMethod("idDraw0R21", CommandFlags.UsePickSet)>
    Public Sub idDraw0R21()
        idMainR.idDraw0R21()
    End Sub
    <CommandMethod("idDraw0R22", CommandFlags.UsePickSet)>
    Public Sub idDraw0R22()
        idMainR.idDraw0R22()
    End Sub
    <CommandMethod("idDraw0R23", CommandFlags.UsePickSet)>
    Public Sub idDraw0R23()
        idMainR.idDraw0R23()
    End Sub
    <CommandMethod("idDraw0R24", CommandFlags.UsePickSet)>
    Public Sub idDraw0R24()
        idMainR.idDraw0R24()
    End Sub
    <CommandMethod("idDraw0R25", CommandFlags.UsePickSet)>
    Public Sub idDraw0R25()
        idMainR.idDraw0R25()
    End Sub
    <CommandMethod("idDraw0R26", CommandFlags.UsePickSet)>
    Public Sub idDraw0R26()
        idMainR.idDraw0R26()
    End Sub
    <CommandMethod("idDraw0R27", CommandFlags.UsePickSet)>
    Public Sub idDraw0R27()
        idMainR.idDraw0R27()
    End Sub
    <CommandMethod("idDraw0R28", CommandFlags.UsePickSet)>
    Public Sub idDraw0R28()
        idMainR.idDraw0R28()
    End Sub
    <CommandMethod("idDraw0R29", CommandFlags.UsePickSet)>
    Public Sub idDraw0R29()
        idMainR.idDraw0R29()
    End Sub
    <CommandMethod("idDraw0R30", CommandFlags.UsePickSet)>
    Public Sub idDraw0R30()
        idMainR.idDraw0R30()
    End Sub
    <CommandMethod("idDraw0R31", CommandFlags.UsePickSet)>
    Public Sub idDraw0R31()
        idMainR.idDraw0R31()
    End Sub
    <CommandMethod("idDraw0R32", CommandFlags.UsePickSet)>
    Public Sub idDraw0R32()
        idMainR.idDraw0R32()
    End Sub
    <CommandMethod("idDraw0R33", CommandFlags.UsePickSet)>
    Public Sub idDraw0R33()
        idMainR.idDraw0R33()
    End Sub
    <CommandMethod("idDraw0R34", CommandFlags.UsePickSet)>
    Public Sub idDraw0R34()
        idMainR.idDraw0R34()
    End Sub
    <CommandMethod("idDraw0R35", CommandFlags.UsePickSet)>
    Public Sub idDraw0R35()
        idMainR.idDraw0R35()
    End Sub
    <CommandMethod("idDraw0R36", CommandFlags.UsePickSet)>
    Public Sub idDraw0R36()
        idMainR.idDraw0R36()
    End Sub
    <CommandMethod("idDraw0R37", CommandFlags.UsePickSet)>
    Public Sub idDraw0R37()
        idMainR.idDraw0R37()
    End Sub
    <CommandMethod("idDraw0R38", CommandFlags.UsePickSet)>
    Public Sub idDraw0R38()
        idMainR.idDraw0R38()
    End Sub
    <CommandMethod("idDraw0R39", CommandFlags.UsePickSet)>
    Public Sub idDraw0R39()
        idMainR.idDraw0R39()
    End Sub
    <CommandMethod("idDraw0R40", CommandFlags.UsePickSet)>
    Public Sub idDraw0R40()
        idMainR.idDraw0R40()
    End Sub
    <CommandMethod("idDraw0R41", CommandFlags.UsePickSet)>
    Public Sub idDraw0R41()
        idMainR.idDraw0R41()
    End Sub
    <CommandMethod("idDraw0R42", CommandFlags.UsePickSet)>
    Public Sub idDraw0R42()
        idMainR.idDraw0R42()
    End Sub
    <CommandMethod("idDraw0R43", CommandFlags.UsePickSet)>
    Public Sub idDraw0R43()
        idMainR.idDraw0R43()
    End Sub
    <CommandMethod("idDraw0R44", CommandFlags.UsePickSet)>
    Public Sub idDraw0R44()
        idMainR.idDraw0R44()
    End Sub
    <CommandMethod("idDraw0R45", CommandFlags.UsePickSet)>
    Public Sub idDraw0R45()
        idMainR.idDraw0R45()
    End Sub
    <CommandMethod("idDraw0R46", CommandFlags.UsePickSet)>
    Public Sub idDraw0R46()
        idMainR.idDraw0R46()
    End Sub
    <CommandMethod("idDraw0R47", CommandFlags.UsePickSet)>
    Public Sub idDraw0R47()
        idMainR.idDraw0R47()
    End Sub
    <CommandMethod("idDraw0R48", CommandFlags.UsePickSet)>
    Public Sub idDraw0R48()
        idMainR.idDraw0R48()
    End Sub
    <CommandMethod("idDraw0R49", CommandFlags.UsePickSet)>
    Public Sub idDraw0R49()
        idMainR.idDraw0R49()
    End Sub
    <CommandMethod("idDraw0R50", CommandFlags.UsePickSet)>
    Public Sub idDraw0R50()
        idMainR.idDraw0R50()
    End Sub
    ''' <summary>
    ''' This is the last of the idDraw0R series. The numbers run from 1 to 51 with no gaps, so this
    ''' series is shorter than the idDrawR series and does not pair with every number there.
    ''' </summary>
    <CommandMethod("idDraw0R51", CommandFlags.UsePickSet)>
    Public Sub idDraw0R51()
        idMainR.idDraw0R51()
    End Sub
    ''' <summary>
    ''' This is the only command outside the two numbered series. Its name carries no number, yet it
    ''' uses the same UsePickSet flag and the same one-line forwarding, so it behaves like the
    ''' others from AutoCAD's side.
    ''' </summary>
    <CommandMethod("idDrawRDCoff", CommandFlags.UsePickSet)>
    Public Sub idDrawRDCoff()
        ' This call, like every other wrapper in the class, returns nothing and receives nothing
        ' back. Whatever idMainR.idDrawRDCoff changes stays with idMainR or the drawing, and none
        ' of it is stored in this class.
        idMainR.idDrawRDCoff()
    End Sub
End Class
End Namespace
