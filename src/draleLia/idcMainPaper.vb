' Registers 82 AutoCAD commands and passes each one straight to the method of the same name on
' idMainPaper, with no arguments and no return value. The class keeps no fields and does no work
' of its own. AutoCAD calls a method through its CommandMethod attribute, that method makes
' exactly one call, and control goes back to the command line when the call ends. Every command
' carries CommandFlags.Session, so none of them is bound to a single document's command context.
' The real behaviour of each command therefore lives behind idMainPaper, and this class only fixes
' the command names users type.
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.ApplicationServices
Imports System.Security.AccessControl

Namespace draleLia
''' <summary>
''' All methods here are instance methods, so AutoCAD creates an instance of this class for a
''' document the first time one of its commands runs there. The class holds no state, so that
''' instance carries nothing from one command to the next. Because the calls go through the name
''' idMainPaper without an instance, the methods behind them must be reachable as shared or module
''' members.
''' </summary>
Public Class idcMainPaper

    ''' <summary>
    ''' CommandFlags.Session makes AutoCAD run the command in the application context instead of a
    ''' document context. In that context a write to a drawing database needs an explicit document
    ''' lock, and here that lock can only come from the callee, since this method takes none. The
    ''' string argument, not the VB method name, is the global name typed at the command line.
    ''' Renaming the method has no effect on users, but changing the string changes the command.
    ''' </summary>
    <CommandMethod("idDrawPaperLock", CommandFlags.Session)>
    Public Sub idDrawPaperLock()
        ' No Try block is used. An exception thrown by the callee passes straight back into
        ' AutoCAD's command dispatch, so any error reporting has to happen behind idMainPaper.
        idMainPaper.idDrawPaperLock()
    End Sub

    <CommandMethod("idDrawPaperUnLock", CommandFlags.Session)>
    Public Sub idDrawPaperUnLock()
        ' Lock and unlock are two independent commands. Nothing in this class records whether one
        ' ran before the other, so any pairing or state between them is kept by idMainPaper.
        idMainPaper.idDrawPaperUnLock()
    End Sub

    ''' <summary>
    ''' The VA, HA and NA series each hold six commands, 0 through 4 plus 4S, eighteen in all, and
    ''' all of them use the same one-line pattern. To add a size, write a new attributed method here
    ''' and also the matching method on idMainPaper. Without that method the call below fails to
    ''' compile.
    ''' </summary>
    <CommandMethod("idDrawPaperVA0", CommandFlags.Session)>
    Public Sub idDrawPaperVA0()
        idMainPaper.idDrawPaperVA0()
    End Sub

    <CommandMethod("idDrawPaperVA1", CommandFlags.Session)>
    Public Sub idDrawPaperVA1()
        idMainPaper.idDrawPaperVA1()
    End Sub

    <CommandMethod("idDrawPaperVA2", CommandFlags.Session)>
    Public Sub idDrawPaperVA2()
        idMainPaper.idDrawPaperVA2()
    End Sub

    <CommandMethod("idDrawPaperVA3", CommandFlags.Session)>
    Public Sub idDrawPaperVA3()
        idMainPaper.idDrawPaperVA3()
    End Sub

    <CommandMethod("idDrawPaperVA4", CommandFlags.Session)>
    Public Sub idDrawPaperVA4()
        idMainPaper.idDrawPaperVA4()
    End Sub

    <CommandMethod("idDrawPaperVA4S", CommandFlags.Session)>
    Public Sub idDrawPaperVA4S()
        ' The 4S entry keeps the suffix as part of both the command string and the forwarded
        ' method name, so the two names must change together.
        idMainPaper.idDrawPaperVA4S()
    End Sub

    <CommandMethod("idDrawPaperHA0", CommandFlags.Session)>
    Public Sub idDrawPaperHA0()
        idMainPaper.idDrawPaperHA0()
    End Sub

    <CommandMethod("idDrawPaperHA1", CommandFlags.Session)>
    Public Sub idDrawPaperHA1()
        idMainPaper.idDrawPaperHA1()
    End Sub

    <CommandMethod("idDrawPaperHA2", CommandFlags.Session)>
    Public Sub idDrawPaperHA2()
        idMainPaper.idDrawPaperHA2()
    End Sub

    <CommandMethod("idDrawPaperHA3", CommandFlags.Session)>
    Public Sub idDrawPaperHA3()
        idMainPaper.idDrawPaperHA3()
    End Sub

    <CommandMethod("idDrawPaperHA4", CommandFlags.Session)>
    Public Sub idDrawPaperHA4()
        idMainPaper.idDrawPaperHA4()
    End Sub

    <CommandMethod("idDrawPaperHA4S", CommandFlags.Session)>
    Public Sub idDrawPaperHA4S()
        idMainPaper.idDrawPaperHA4S()
    End Sub

    <CommandMethod("idDrawPaperNA0", CommandFlags.Session)>
    Public Sub idDrawPaperNA0()
        idMainPaper.idDrawPaperNA0()
    End Sub

    <CommandMethod("idDrawPaperNA1", CommandFlags.Session)>
    Public Sub idDrawPaperNA1()
        idMainPaper.idDrawPaperNA1()
    End Sub

    <CommandMethod("idDrawPaperNA2", CommandFlags.Session)>
    Public Sub idDrawPaperNA2()
        idMainPaper.idDrawPaperNA2()
    End Sub

    <CommandMethod("idDrawPaperNA3", CommandFlags.Session)>
    Public Sub idDrawPaperNA3()
        idMainPaper.idDrawPaperNA3()
    End Sub

    <CommandMethod("idDrawPaperNA4", CommandFlags.Session)>
    Public Sub idDrawPaperNA4()
        idMainPaper.idDrawPaperNA4()
    End Sub

    <CommandMethod("idDrawPaperNA4S", CommandFlags.Session)>
    Public Sub idDrawPaperNA4S()
        idMainPaper.idDrawPaperNA4S()
    End Sub

    ''' <summary>
    ''' The plain scale series opens with idDrawScaleFull and then lists 26 commands from 1_1 up to
    ''' 1_1000, in rising order of the second number. Each method name copies its command string
    ''' exactly, and the callee on idMainPaper has the same name, so a typo in any one of the three
    ''' names breaks only that command.
    ''' </summary>
    <CommandMethod("idDrawScaleFull", CommandFlags.Session)>
    Public Sub idDrawScaleFull()
        idMainPaper.idDrawScaleFull()
    End Sub

    <CommandMethod("idDrawScale1_1", CommandFlags.Session)>
    Public Sub idDrawScale1_1()
        idMainPaper.idDrawScale1_1()
    End Sub

    <CommandMethod("idDrawScale1_2", CommandFlags.Session)>
    Public Sub idDrawScale1_2()
        idMainPaper.idDrawScale1_2()
    End Sub

    <CommandMethod("idDrawScale1_3", CommandFlags.Session)>
    Public Sub idDrawScale1_3()
        idMainPaper.idDrawScale1_3()
    End Sub

    <CommandMethod("idDrawScale1_4", CommandFlags.Session)>
    Public Sub idDrawScale1_4()
        idMainPaper.idDrawScale1_4()
    End Sub

    <CommandMethod("idDrawScale1_5", CommandFlags.Session)>
    Public Sub idDrawScale1_5()
        idMainPaper.idDrawScale1_5()
    End Sub

    <CommandMethod("idDrawScale1_6", CommandFlags.Session)>
    Public Sub idDrawScale1_6()
        idMainPaper.idDrawScale1_6()
    End Sub

    ''' <summary>
    ''' The series has no 1_7 or 1_9 entry. Typing a scale that has no attribute here gives
    ''' AutoCAD's unknown-command response, not a fallback.
    ''' </summary>
    <CommandMethod("idDrawScale1_8", CommandFlags.Session)>
    Public Sub idDrawScale1_8()
        idMainPaper.idDrawScale1_8()
    End Sub

    <CommandMethod("idDrawScale1_10", CommandFlags.Session)>
    Public Sub idDrawScale1_10()
        idMainPaper.idDrawScale1_10()
    End Sub

    <CommandMethod("idDrawScale1_20", CommandFlags.Session)>
    Public Sub idDrawScale1_20()
        idMainPaper.idDrawScale1_20()
    End Sub

    <CommandMethod("idDrawScale1_30", CommandFlags.Session)>
    Public Sub idDrawScale1_30()
        idMainPaper.idDrawScale1_30()
    End Sub

    <CommandMethod("idDrawScale1_40", CommandFlags.Session)>
    Public Sub idDrawScale1_40()
        idMainPaper.idDrawScale1_40()
    End Sub

    <CommandMethod("idDrawScale1_50", CommandFlags.Session)>
    Public Sub idDrawScale1_50()
        idMainPaper.idDrawScale1_50()
    End Sub

    <CommandMethod("idDrawScale1_60", CommandFlags.Session)>
    Public Sub idDrawScale1_60()
        idMainPaper.idDrawScale1_60()
    End Sub

    <CommandMethod("idDrawScale1_80", CommandFlags.Session)>
    Public Sub idDrawScale1_80()
        idMainPaper.idDrawScale1_80()
    End Sub

    <CommandMethod("idDrawScale1_100", CommandFlags.Session)>
    Public Sub idDrawScale1_100()
        idMainPaper.idDrawScale1_100()
    End Sub

    <CommandMethod("idDrawScale1_120", CommandFlags.Session)>
    Public Sub idDrawScale1_120()
        idMainPaper.idDrawScale1_120()
    End Sub

    <CommandMethod("idDrawScale1_150", CommandFlags.Session)>
    Public Sub idDrawScale1_150()
        idMainPaper.idDrawScale1_150()
    End Sub

    <CommandMethod("idDrawScale1_180", CommandFlags.Session)>
    Public Sub idDrawScale1_180()
        idMainPaper.idDrawScale1_180()
    End Sub

    <CommandMethod("idDrawScale1_200", CommandFlags.Session)>
    Public Sub idDrawScale1_200()
        idMainPaper.idDrawScale1_200()
    End Sub

    <CommandMethod("idDrawScale1_250", CommandFlags.Session)>
    Public Sub idDrawScale1_250()
        idMainPaper.idDrawScale1_250()
    End Sub

    <CommandMethod("idDrawScale1_300", CommandFlags.Session)>
    Public Sub idDrawScale1_300()
        idMainPaper.idDrawScale1_300()
    End Sub

    <CommandMethod("idDrawScale1_400", CommandFlags.Session)>
    Public Sub idDrawScale1_400()
        idMainPaper.idDrawScale1_400()
    End Sub

    <CommandMethod("idDrawScale1_500", CommandFlags.Session)>
    Public Sub idDrawScale1_500()
        idMainPaper.idDrawScale1_500()
    End Sub

    <CommandMethod("idDrawScale1_600", CommandFlags.Session)>
    Public Sub idDrawScale1_600()
        idMainPaper.idDrawScale1_600()
    End Sub

    <CommandMethod("idDrawScale1_800", CommandFlags.Session)>
    Public Sub idDrawScale1_800()
        idMainPaper.idDrawScale1_800()
    End Sub

    <CommandMethod("idDrawScale1_1000", CommandFlags.Session)>
    Public Sub idDrawScale1_1000()
        idMainPaper.idDrawScale1_1000()
    End Sub

    ''' <summary>
    ''' The VP series repeats the same 26 numbers as the plain scale series, from 1_1 to 1_1000, but
    ''' forwards to separate VP-named methods. A value added to one list has no counterpart in the
    ''' other until it is added there as well.
    ''' </summary>
    <CommandMethod("idDrawScaleVP1_1", CommandFlags.Session)>
    Public Sub idDrawScaleVP1_1()
        idMainPaper.idDrawScaleVP1_1()
    End Sub

    <CommandMethod("idDrawScaleVP1_2", CommandFlags.Session)>
    Public Sub idDrawScaleVP1_2()
        idMainPaper.idDrawScaleVP1_2()
    End Sub

    <CommandMethod("idDrawScaleVP1_3", CommandFlags.Session)>
    Public Sub idDrawScaleVP1_3()
        idMainPaper.idDrawScaleVP1_3()
    End Sub

    <CommandMethod("idDrawScaleVP1_4", CommandFlags.Session)>
    Public Sub idDrawScaleVP1_4()
        idMainPaper.idDrawScaleVP1_4()
    End Sub

    <CommandMethod("idDrawScaleVP1_5", CommandFlags.Session)>
    Public Sub idDrawScaleVP1_5()
        idMainPaper.idDrawScaleVP1_5()
    End Sub

    <CommandMethod("idDrawScaleVP1_6", CommandFlags.Session)>
    Public Sub idDrawScaleVP1_6()
        idMainPaper.idDrawScaleVP1_6()
    End Sub

    <CommandMethod("idDrawScaleVP1_8", CommandFlags.Session)>
    Public Sub idDrawScaleVP1_8()
        idMainPaper.idDrawScaleVP1_8()
    End Sub

    <CommandMethod("idDrawScaleVP1_10", CommandFlags.Session)>
    Public Sub idDrawScaleVP1_10()
        idMainPaper.idDrawScaleVP1_10()
    End Sub

    <CommandMethod("idDrawScaleVP1_20", CommandFlags.Session)>
    Public Sub idDrawScaleVP1_20()
        idMainPaper.idDrawScaleVP1_20()
    End Sub

    <CommandMethod("idDrawScaleVP1_30", CommandFlags.Session)>
    Public Sub idDrawScaleVP1_30()
        idMainPaper.idDrawScaleVP1_30()
    End Sub

    <CommandMethod("idDrawScaleVP1_40", CommandFlags.Session)>
    Public Sub idDrawScaleVP1_40()
        idMainPaper.idDrawScaleVP1_40()
    End Sub

    ''' <summary>
    ''' Like every entry here, this method passes nothing to the callee. Any choice of target, such
    ''' as which viewport or object is affected, has to be made by the idMainPaper method itself,
    ''' for example through its own prompts.
    ''' </summary>
    <CommandMethod("idDrawScaleVP1_50", CommandFlags.Session)>
    Public Sub idDrawScaleVP1_50()
        idMainPaper.idDrawScaleVP1_50()
    End Sub

    <CommandMethod("idDrawScaleVP1_60", CommandFlags.Session)>
    Public Sub idDrawScaleVP1_60()
        idMainPaper.idDrawScaleVP1_60()
    End Sub

    <CommandMethod("idDrawScaleVP1_80", CommandFlags.Session)>
    Public Sub idDrawScaleVP1_80()
        idMainPaper.idDrawScaleVP1_80()
    End Sub

    <CommandMethod("idDrawScaleVP1_100", CommandFlags.Session)>
    Public Sub idDrawScaleVP1_100()
        idMainPaper.idDrawScaleVP1_100()
    End Sub

    <CommandMethod("idDrawScaleVP1_120", CommandFlags.Session)>
    Public Sub idDrawScaleVP1_120()
        idMainPaper.idDrawScaleVP1_120()
    End Sub

    <CommandMethod("idDrawScaleVP1_150", CommandFlags.Session)>
    Public Sub idDrawScaleVP1_150()
        idMainPaper.idDrawScaleVP1_150()
    End Sub

    <CommandMethod("idDrawScaleVP1_180", CommandFlags.Session)>
    Public Sub idDrawScaleVP1_180()
        idMainPaper.idDrawScaleVP1_180()
    End Sub

    <CommandMethod("idDrawScaleVP1_200", CommandFlags.Session)>
    Public Sub idDrawScaleVP1_200()
        idMainPaper.idDrawScaleVP1_200()
    End Sub

    <CommandMethod("idDrawScaleVP1_250", CommandFlags.Session)>
    Public Sub idDrawScaleVP1_250()
        idMainPaper.idDrawScaleVP1_250()
    End Sub

    <CommandMethod("idDrawScaleVP1_300", CommandFlags.Session)>
    Public Sub idDrawScaleVP1_300()
        idMainPaper.idDrawScaleVP1_300()
    End Sub

    <CommandMethod("idDrawScaleVP1_400", CommandFlags.Session)>
    Public Sub idDrawScaleVP1_400()
        idMainPaper.idDrawScaleVP1_400()
    End Sub

    <CommandMethod("idDrawScaleVP1_500", CommandFlags.Session)>
    Public Sub idDrawScaleVP1_500()
        idMainPaper.idDrawScaleVP1_500()
    End Sub

    <CommandMethod("idDrawScaleVP1_600", CommandFlags.Session)>
    Public Sub idDrawScaleVP1_600()
        idMainPaper.idDrawScaleVP1_600()
    End Sub

    <CommandMethod("idDrawScaleVP1_800", CommandFlags.Session)>
    Public Sub idDrawScaleVP1_800()
        idMainPaper.idDrawScaleVP1_800()
    End Sub

    <CommandMethod("idDrawScaleVP1_1000", CommandFlags.Session)>
    Public Sub idDrawScaleVP1_1000()
        idMainPaper.idDrawScaleVP1_1000()
    End Sub

    ''' <summary>
    ''' The last nine commands, Color through Edit, fall outside the numbered series but follow the
    ''' same pattern: a Session flag, no arguments, and one forwarded call.
    ''' </summary>
    <CommandMethod("idDrawPaperColor", CommandFlags.Session)>
    Public Sub idDrawPaperColor()
        idMainPaper.idDrawPaperColor()
    End Sub

    <CommandMethod("idDrawPaperCustom", CommandFlags.Session)>
    Public Sub idDrawPaperCustom()
        idMainPaper.idDrawPaperCustom()
    End Sub

    <CommandMethod("idDrawPaperDim", CommandFlags.Session)>
    Public Sub idDrawPaperDim()
        idMainPaper.idDrawPaperDim()
    End Sub

    <CommandMethod("idDrawPaperVport", CommandFlags.Session)>
    Public Sub idDrawPaperVport()
        idMainPaper.idDrawPaperVport()
    End Sub

    <CommandMethod("idDrawPaperNewVport", CommandFlags.Session)>
    Public Sub idDrawPaperNewVport()
        ' NewVport, ObjectVport and Vport are three separate command names with three separate
        ' callees. Nothing here routes one to another.
        idMainPaper.idDrawPaperNewVport()
    End Sub

    <CommandMethod("idDrawPaperObjectVport", CommandFlags.Session)>
    Public Sub idDrawPaperObjectVport()
        idMainPaper.idDrawPaperObjectVport()
    End Sub

    <CommandMethod("idDrawPaperView", CommandFlags.Session)>
    Public Sub idDrawPaperView()
        idMainPaper.idDrawPaperView()
    End Sub

    <CommandMethod("idDrawPaperViewName", CommandFlags.Session)>
    Public Sub idDrawPaperViewName()
        idMainPaper.idDrawPaperViewName()
    End Sub

    <CommandMethod("idDrawPaperEdit", CommandFlags.Session)>
    Public Sub idDrawPaperEdit()
        ' This is the last registration in the class. AutoCAD finds commands by scanning
        ' attributed methods when the assembly loads, so a new command only needs a new attributed
        ' method in this class, with no list to update.
        idMainPaper.idDrawPaperEdit()
    End Sub


End Class
End Namespace
