' Exposes dimension-scale commands in two families, idDimScaleAll and idDimScaleOne, and forwards
' every one to the matching routine on idDrawScale. Each command is a fixed scale encoded in its
' name. Two more commands, idDimScaleCM and idDimScaleMM, are forwarded the same way. No scale
' value is passed as an argument, because the called routine is chosen by name. Adding a scale
' therefore means adding a command here and a routine on idDrawScale.
Imports Autodesk.AutoCAD.Runtime

Namespace draleLia
''' <summary>
''' Every method here is an instance method carrying a CommandMethod attribute with
''' CommandFlags.Session. AutoCAD instantiates the class to call them, and since the class has no
''' fields nothing is kept between commands.
''' </summary>
Public Class idcDrawScale

    '====================================================
    ' Draw Dimension Block in Selection Set
    '====================================================
    <CommandMethod("idDimScaleCM", CommandFlags.Session)> _
    Public Sub idDimScaleCM()
        ' Nothing is selected or read here and no arguments are passed, so any objects this
        ' command acts on are obtained by idDrawScale.
        Call idDrawScale.idDimScaleCM()
    End Sub

    ''' <summary>
    ''' Unlike several of its neighbours, this attribute has no trailing underscore. VB allows an
    ''' implicit line continuation after an attribute, so both forms attach the attribute to the
    ''' following Sub in the same way.
    ''' </summary>
    <CommandMethod("idDimScaleMM", CommandFlags.Session)>
    Public Sub idDimScaleMM()
        ' idDimScaleCM and idDimScaleMM are otherwise identical wrappers and differ only in the
        ' name of the routine they call.
        Call idDrawScale.idDimScaleMM()
    End Sub

    '--- Dimension Scale  --------------------------------------------------------
    <CommandMethod("idDimScaleAll1_1", CommandFlags.Session)>
    Public Sub idDimScaleAll1_1()
        ' The scale suffix, such as 1_20, is written with an underscore because a VB method name
        ' cannot contain a colon. The same suffix is repeated in the target routine's name, so the
        ' command string and the call must be changed together.
        Call idDrawScale.idDimScaleAll1_1()
    End Sub
    '--- Dimension Scale  --------------------------------------------------------
    <CommandMethod("idDimScaleAll1_2", CommandFlags.Session)>
    Public Sub idDimScaleAll1_2()
        Call idDrawScale.idDimScaleAll1_2()
    End Sub
    '--- Dimension Scale  --------------------------------------------------------
    <CommandMethod("idDimScaleAll1_3", CommandFlags.Session)>
    Public Sub idDimScaleAll1_3()
        Call idDrawScale.idDimScaleAll1_3()
    End Sub

    '--- Dimension Scale  --------------------------------------------------------
    <CommandMethod("idDimScaleAll1_4", CommandFlags.Session)> _
    Public Sub idDimScaleAll1_4()
        ' The All series covers 1_1 to 1_6, then 1_8 and 1_10, then 1_20 through 1_1000 in the
        ' listed steps. Each command is reached only by its exact name, so no command exists for
        ' an unlisted scale such as 1_7 or 1_25.
        Call idDrawScale.idDimScaleAll1_4()
    End Sub

    '--- Dimension Scale  --------------------------------------------------------
    <CommandMethod("idDimScaleAll1_5", CommandFlags.Session)>
    Public Sub idDimScaleAll1_5()
        Call idDrawScale.idDimScaleAll1_5()
    End Sub


    '--- Dimension Scale  --------------------------------------------------------
    <CommandMethod("idDimScaleAll1_6", CommandFlags.Session)>
    Public Sub idDimScaleAll1_6()
        Call idDrawScale.idDimScaleAll1_6()
    End Sub
    '--- Dimension Scale  --------------------------------------------------------
    <CommandMethod("idDimScaleAll1_8", CommandFlags.Session)>
    Public Sub idDimScaleAll1_8()
        Call idDrawScale.idDimScaleAll1_8()
    End Sub

    '--- Dimension Scale  --------------------------------------------------------
    <CommandMethod("idDimScaleAll1_10", CommandFlags.Session)>
    Public Sub idDimScaleAll1_10()
        Call idDrawScale.idDimScaleAll1_10()
    End Sub

    '--- Dimension Scale  --------------------------------------------------------
    <CommandMethod("idDimScaleAll1_20", CommandFlags.Session)>
    Public Sub idDimScaleAll1_20()
        ' Each wrapper runs in session context, and AutoCAD does not lock the document for Session
        ' commands. If idDrawScale changes dimension objects, it must take the document lock
        ' itself.
        Call idDrawScale.idDimScaleAll1_20()
    End Sub
    '--- Dimension Scale  --------------------------------------------------------
    <CommandMethod("idDimScaleAll1_30", CommandFlags.Session)>
    Public Sub idDimScaleAll1_30()
        Call idDrawScale.idDimScaleAll1_30()
    End Sub
    '--- Dimension Scale  --------------------------------------------------------
    <CommandMethod("idDimScaleAll1_40", CommandFlags.Session)> _
    Public Sub idDimScaleAll1_40()
        Call idDrawScale.idDimScaleAll1_40()
    End Sub
    '--- Dimension Scale  --------------------------------------------------------
    <CommandMethod("idDimScaleAll1_50", CommandFlags.Session)> _
    Public Sub idDimScaleAll1_50()
        Call idDrawScale.idDimScaleAll1_50()
    End Sub
    '--- Dimension Scale  --------------------------------------------------------
    <CommandMethod("idDimScaleAll1_60", CommandFlags.Session)> _
    Public Sub idDimScaleAll1_60()
        Call idDrawScale.idDimScaleAll1_60()
    End Sub
    '--- Dimension Scale  --------------------------------------------------------
    <CommandMethod("idDimScaleAll1_80", CommandFlags.Session)> _
    Public Sub idDimScaleAll1_80()
        Call idDrawScale.idDimScaleAll1_80()
    End Sub
    '--- Dimension Scale  --------------------------------------------------------
    <CommandMethod("idDimScaleAll1_100", CommandFlags.Session)> _
    Public Sub idDimScaleAll1_100()
        ' Because each scale is its own method, dispatch is by name only: typing
        ' idDimScaleAll1_100 runs idDrawScale.idDimScaleAll1_100 and nothing else. No code here is
        ' shared between scales, so a change to one wrapper cannot affect another.
        Call idDrawScale.idDimScaleAll1_100()
    End Sub
    '--- Dimension Scale  --------------------------------------------------------
    <CommandMethod("idDimScaleAll1_120", CommandFlags.Session)> _
    Public Sub idDimScaleAll1_120()
        Call idDrawScale.idDimScaleAll1_120()
    End Sub

    '--- Dimension Scale  --------------------------------------------------------
    <CommandMethod("idDimScaleAll1_150", CommandFlags.Session)>
    Public Sub idDimScaleAll1_150()
        Call idDrawScale.idDimScaleAll1_150()
    End Sub
    '--- Dimension Scale  --------------------------------------------------------
    <CommandMethod("idDimScaleAll1_180", CommandFlags.Session)> _
    Public Sub idDimScaleAll1_180()
        Call idDrawScale.idDimScaleAll1_180()
    End Sub
    '--- Dimension Scale  --------------------------------------------------------
    <CommandMethod("idDimScaleAll1_200", CommandFlags.Session)>
    Public Sub idDimScaleAll1_200()
        Call idDrawScale.idDimScaleAll1_200()
    End Sub
    '--- Dimension Scale  --------------------------------------------------------
    <CommandMethod("idDimScaleAll1_250", CommandFlags.Session)>
    Public Sub idDimScaleAll1_250()
        ' 1_250 exists only in the All series; the One series goes straight from 1_200 to 1_300.
        Call idDrawScale.idDimScaleAll1_250()
    End Sub
    '--- Dimension Scale  --------------------------------------------------------
    <CommandMethod("idDimScaleAll1_300", CommandFlags.Session)>
    Public Sub idDimScaleAll1_300()
        Call idDrawScale.idDimScaleAll1_300()
    End Sub
    '--- Dimension Scale  --------------------------------------------------------
    <CommandMethod("idDimScaleAll1_400", CommandFlags.Session)>
    Public Sub idDimScaleAll1_400()
        Call idDrawScale.idDimScaleAll1_400()
    End Sub
    '--- Dimension Scale  --------------------------------------------------------
    <CommandMethod("idDimScaleAll1_500", CommandFlags.Session)>
    Public Sub idDimScaleAll1_500()
        Call idDrawScale.idDimScaleAll1_500()
    End Sub
    '--- Dimension Scale  --------------------------------------------------------
    <CommandMethod("idDimScaleAll1_600", CommandFlags.Session)>
    Public Sub idDimScaleAll1_600()
        Call idDrawScale.idDimScaleAll1_600()
    End Sub
    '--- Dimension Scale  --------------------------------------------------------
    <CommandMethod("idDimScaleAll1_800", CommandFlags.Session)>
    Public Sub idDimScaleAll1_800()
        Call idDrawScale.idDimScaleAll1_800()
    End Sub
    '--- Dimension Scale  --------------------------------------------------------
    <CommandMethod("idDimScaleAll1_1000", CommandFlags.Session)> _
	Public Sub idDimScaleAll1_1000()
		Call idDrawScale.idDimScaleAll1_1000()
	End Sub
	'--- Dimension Scale  -----------------------------------------------------------
	<CommandMethod("idDimScaleOne1_1", CommandFlags.Session)> _
	Public Sub idDimScaleOne1_1()
		' The One series mirrors the All series but calls the idDimScaleOne routines instead of
		' the idDimScaleAll ones. The two names differ only in that word, so a mistyped family
		' name runs the other family's routine at the same scale.
		Call idDrawScale.idDimScaleOne1_1()
	End Sub
	'--- Dimension Scale  -----------------------------------------------------------
	<CommandMethod("idDimScaleOne1_2", CommandFlags.Session)> _
	Public Sub idDimScaleOne1_2()
		Call idDrawScale.idDimScaleOne1_2()
	End Sub
	'--- Dimension Scale  -----------------------------------------------------------
	<CommandMethod("idDimScaleOne1_3", CommandFlags.Session)> _
	Public Sub idDimScaleOne1_3()
		Call idDrawScale.idDimScaleOne1_3()
	End Sub
	'--- Dimension Scale  -----------------------------------------------------------
	<CommandMethod("idDimScaleOne1_4", CommandFlags.Session)> _
	Public Sub idDimScaleOne1_4()
		Call idDrawScale.idDimScaleOne1_4()
	End Sub
	'--- Dimension Scale  -----------------------------------------------------------
	<CommandMethod("idDimScaleOne1_5", CommandFlags.Session)> _
	Public Sub idDimScaleOne1_5()
		Call idDrawScale.idDimScaleOne1_5()
	End Sub
	'--- Dimension Scale  -----------------------------------------------------------
	<CommandMethod("idDimScaleOne1_6", CommandFlags.Session)> _
	Public Sub idDimScaleOne1_6()
		Call idDrawScale.idDimScaleOne1_6()
	End Sub
	'--- Dimension Scale  -----------------------------------------------------------
	<CommandMethod("idDimScaleOne1_8", CommandFlags.Session)> _
	Public Sub idDimScaleOne1_8()
		Call idDrawScale.idDimScaleOne1_8()
	End Sub
	'--- Dimension Scale  -----------------------------------------------------------
	<CommandMethod("idDimScaleOne1_10", CommandFlags.Session)> _
	Public Sub idDimScaleOne1_10()
		Call idDrawScale.idDimScaleOne1_10()
	End Sub
	'--- Dimension Scale  -----------------------------------------------------------
	<CommandMethod("idDimScaleOne1_20", CommandFlags.Session)> _
	Public Sub idDimScaleOne1_20()
		Call idDrawScale.idDimScaleOne1_20()
	End Sub
	'--- Dimension Scale  -----------------------------------------------------------
	<CommandMethod("idDimScaleOne1_30", CommandFlags.Session)>
	Public Sub idDimScaleOne1_30()
		' Each of these commands takes no arguments and returns nothing, so any prompt or result
		' the user sees comes from the called routine.
		Call idDrawScale.idDimScaleOne1_30()
	End Sub
	'--- Dimension Scale  -----------------------------------------------------------
	<CommandMethod("idDimScaleOne1_40", CommandFlags.Session)> _
	Public Sub idDimScaleOne1_40()
		Call idDrawScale.idDimScaleOne1_40()
	End Sub
	'--- Dimension Scale  -----------------------------------------------------------
	<CommandMethod("idDimScaleOne1_50", CommandFlags.Session)>
	Public Sub idDimScaleOne1_50()
		Call idDrawScale.idDimScaleOne1_50()
	End Sub
    '--- Dimension Scale  -----------------------------------------------------------
    <CommandMethod("idDimScaleOne1_60", CommandFlags.Session)> _
    Public Sub idDimScaleOne1_60()
        Call idDrawScale.idDimScaleOne1_60()
    End Sub
    '--- Dimension Scale  -----------------------------------------------------------
    <CommandMethod("idDimScaleOne1_80", CommandFlags.Session)> _
    Public Sub idDimScaleOne1_80()
        Call idDrawScale.idDimScaleOne1_80()
    End Sub
    '--- Dimension Scale  -----------------------------------------------------------
    <CommandMethod("idDimScaleOne1_100", CommandFlags.Session)> _
    Public Sub idDimScaleOne1_100()
        Call idDrawScale.idDimScaleOne1_100()
    End Sub
    '--- Dimension Scale  -----------------------------------------------------------
    <CommandMethod("idDimScaleOne1_120", CommandFlags.Session)>
    Public Sub idDimScaleOne1_120()
        ' Command names are registered when the assembly loads, so each of these strings must stay
        ' distinct from every other loaded command name.
        Call idDrawScale.idDimScaleOne1_120()
    End Sub
    '--- Dimension Scale  -----------------------------------------------------------
    <CommandMethod("idDimScaleOne1_150", CommandFlags.Session)>
    Public Sub idDimScaleOne1_150()
        ' The One series has 25 commands and the All series 26; the difference is the 1_250 entry.
        Call idDrawScale.idDimScaleOne1_150()
    End Sub
    '--- Dimension Scale  -----------------------------------------------------------
    <CommandMethod("idDimScaleOne1_180", CommandFlags.Session)>
    Public Sub idDimScaleOne1_180()
        Call idDrawScale.idDimScaleOne1_180()
    End Sub
    '--- Dimension Scale  -----------------------------------------------------------
    <CommandMethod("idDimScaleOne1_200", CommandFlags.Session)>
    Public Sub idDimScaleOne1_200()
        Call idDrawScale.idDimScaleOne1_200()
    End Sub
    '--- Dimension Scale  -----------------------------------------------------------
    <CommandMethod("idDimScaleOne1_300", CommandFlags.Session)>
    Public Sub idDimScaleOne1_300()
        Call idDrawScale.idDimScaleOne1_300()
    End Sub
    '--- Dimension Scale  -----------------------------------------------------------
    <CommandMethod("idDimScaleOne1_400", CommandFlags.Session)>
    Public Sub idDimScaleOne1_400()
        Call idDrawScale.idDimScaleOne1_400()
    End Sub
    '--- Dimension Scale  -----------------------------------------------------------
    <CommandMethod("idDimScaleOne1_500", CommandFlags.Session)>
    Public Sub idDimScaleOne1_500()
        Call idDrawScale.idDimScaleOne1_500()
    End Sub
    '--- Dimension Scale  -----------------------------------------------------------
    <CommandMethod("idDimScaleOne1_600", CommandFlags.Session)>
    Public Sub idDimScaleOne1_600()
        Call idDrawScale.idDimScaleOne1_600()
    End Sub
    '--- Dimension Scale  -----------------------------------------------------------
    <CommandMethod("idDimScaleOne1_800", CommandFlags.Session)>
    Public Sub idDimScaleOne1_800()
        Call idDrawScale.idDimScaleOne1_800()
    End Sub
    '--- Dimension Scale  -----------------------------------------------------------
    <CommandMethod("idDimScaleOne1_1000", CommandFlags.Session)> _
    Public Sub idDimScaleOne1_1000()
        ' 1_1000 is the largest scale in both series. A larger one needs a new wrapper here and a
        ' matching routine on idDrawScale.
        Call idDrawScale.idDimScaleOne1_1000()
    End Sub
End Class
End Namespace
