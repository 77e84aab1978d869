' Registers drawing-toolbar commands and forwards each to the like-named routine on
' idDrawToolBars. There is idActiveDrawDC, idNewPolyline, 24 numbered pen commands and four view
' commands, A to D. None of them takes or passes arguments, and the class holds no state. Each
' command is therefore independent, and its effect comes entirely from the called routine.
Imports Autodesk.AutoCAD.Runtime

Namespace draleLia
''' <summary>
''' AutoCAD finds these instance methods through their CommandMethod attributes when the assembly
''' loads and creates the class instance itself. No constructor arguments or setup can be supplied
''' here.
''' </summary>
Public Class idcDrawToolBars

    '====================================================
    ' Activate DrawDC Toolbar
    '====================================================
    <CommandMethod("idActiveDrawDC", CommandFlags.Session)>
    Public Sub idActiveDrawDC()
        ' Session context means the command runs outside any one document's command flow, so a
        ' routine that edits the drawing has to lock the active document first.
        Call idDrawToolBars.idActiveDrawDC()
    End Sub

    '====================================================
    ' Define new Polyline
    '---------------------------------------------------------
    <CommandMethod("idNewPolyline", CommandFlags.Session)>
    Public Sub idNewPolyline()
        ' The banner speaks of defining a new polyline, but nothing is drawn or prompted here; all
        ' of that is left to idDrawToolBars.
        Call idDrawToolBars.idNewPolyline()
    End Sub

    '--- Pen1 --------------------------------------------------------
    <CommandMethod("idDrawPen1", CommandFlags.Session)> _
    Public Sub idDrawPen1()
        ' Pen1 to Pen24 are one wrapper each rather than one command with a number argument,
        ' because a CommandMethod handler takes no parameters. The pen number exists only in the
        ' names.
        Call idDrawToolBars.idDrawPen1()
    End Sub
    '--- Pen2 --------------------------------------------------------
    <CommandMethod("idDrawPen2", CommandFlags.Session)> _
    Public Sub idDrawPen2()
        Call idDrawToolBars.idDrawPen2()
    End Sub
    '--- Pen3 --------------------------------------------------------
    <CommandMethod("idDrawPen3", CommandFlags.Session)> _
    Public Sub idDrawPen3()
        Call idDrawToolBars.idDrawPen3()
    End Sub
    '--- Pen4 --------------------------------------------------------
    <CommandMethod("idDrawPen4", CommandFlags.Session)> _
    Public Sub idDrawPen4()
        Call idDrawToolBars.idDrawPen4()
    End Sub
    '--- Pen5 --------------------------------------------------------
    <CommandMethod("idDrawPen5", CommandFlags.Session)> _
    Public Sub idDrawPen5()
        Call idDrawToolBars.idDrawPen5()
    End Sub
    '--- Pen6 --------------------------------------------------------
    <CommandMethod("idDrawPen6", CommandFlags.Session)> _
    Public Sub idDrawPen6()
        Call idDrawToolBars.idDrawPen6()
    End Sub
    '--- Pen7 --------------------------------------------------------
    <CommandMethod("idDrawPen7", CommandFlags.Session)> _
    Public Sub idDrawPen7()
        Call idDrawToolBars.idDrawPen7()
    End Sub
    '--- Pen8 --------------------------------------------------------
    <CommandMethod("idDrawPen8", CommandFlags.Session)> _
    Public Sub idDrawPen8()
        Call idDrawToolBars.idDrawPen8()
    End Sub

    '--- Pen9 --------------------------------------------------------
    <CommandMethod("idDrawPen9", CommandFlags.Session)> _
    Public Sub idDrawPen9()
        Call idDrawToolBars.idDrawPen9()
    End Sub
    '--- Pen10 --------------------------------------------------------
    <CommandMethod("idDrawPen10", CommandFlags.Session)> _
    Public Sub idDrawPen10()
        Call idDrawToolBars.idDrawPen10()
    End Sub
    '--- Pen11 --------------------------------------------------------
    <CommandMethod("idDrawPen11", CommandFlags.Session)> _
    Public Sub idDrawPen11()
        Call idDrawToolBars.idDrawPen11()
    End Sub
    '--- Pen12 --------------------------------------------------------
    <CommandMethod("idDrawPen12", CommandFlags.Session)> _
    Public Sub idDrawPen12()
        Call idDrawToolBars.idDrawPen12()
    End Sub
    '--- Pen13 --------------------------------------------------------
    <CommandMethod("idDrawPen13", CommandFlags.Session)> _
    Public Sub idDrawPen13()
        Call idDrawToolBars.idDrawPen13()
    End Sub
    '--- Pen14 --------------------------------------------------------
    <CommandMethod("idDrawPen14", CommandFlags.Session)> _
    Public Sub idDrawPen14()
        Call idDrawToolBars.idDrawPen14()
    End Sub
    '--- Pen15 --------------------------------------------------------
    <CommandMethod("idDrawPen15", CommandFlags.Session)> _
    Public Sub idDrawPen15()
        Call idDrawToolBars.idDrawPen15()
    End Sub
    '--- Pen16 --------------------------------------------------------
    <CommandMethod("idDrawPen16", CommandFlags.Session)> _
    Public Sub idDrawPen16()
        Call idDrawToolBars.idDrawPen16()
    End Sub

    '--- Pen17 --------------------------------------------------------
    <CommandMethod("idDrawPen17", CommandFlags.Session)>
    Public Sub idDrawPen17()
        ' From Pen17 on, the attribute has no trailing underscore. VB continues the line
        ' implicitly after an attribute, so the attribute still applies to the next Sub.
        Call idDrawToolBars.idDrawPen17()
    End Sub
    '--- Pen18 --------------------------------------------------------
    <CommandMethod("idDrawPen18", CommandFlags.Session)>
    Public Sub idDrawPen18()
        Call idDrawToolBars.idDrawPen18()
    End Sub
    '--- Pen19 --------------------------------------------------------
    <CommandMethod("idDrawPen19", CommandFlags.Session)>
    Public Sub idDrawPen19()
        Call idDrawToolBars.idDrawPen19()
    End Sub
    '--- Pen20 --------------------------------------------------------
    <CommandMethod("idDrawPen20", CommandFlags.Session)>
    Public Sub idDrawPen20()
        Call idDrawToolBars.idDrawPen20()
    End Sub
    '--- Pen21 --------------------------------------------------------
    <CommandMethod("idDrawPen21", CommandFlags.Session)>
    Public Sub idDrawPen21()
        Call idDrawToolBars.idDrawPen21()
    End Sub
    '--- Pen22 --------------------------------------------------------
    <CommandMethod("idDrawPen22", CommandFlags.Session)>
    Public Sub idDrawPen22()
        Call idDrawToolBars.idDrawPen22()
    End Sub
    '--- Pen23 --------------------------------------------------------
    <CommandMethod("idDrawPen23", CommandFlags.Session)>
    Public Sub idDrawPen23()
        Call idDrawToolBars.idDrawPen23()
    End Sub
    '--- Pen24 --------------------------------------------------------
    <CommandMethod("idDrawPen24", CommandFlags.Session)>
    Public Sub idDrawPen24()
        ' Pen24 is the highest pen command. A higher number needs both a wrapper here and a
        ' routine on idDrawToolBars.
        Call idDrawToolBars.idDrawPen24()
    End Sub
    '--- View A --------------------------------------------------------
    <CommandMethod("idDrawViewA", CommandFlags.Session)> _
    Public Sub idDrawViewA()
        ' View A to D follow the same pattern with a letter in place of a number, and nothing in
        ' this class links a view to a pen.
        Call idDrawToolBars.idDrawViewA()
    End Sub
    '--- View B --------------------------------------------------------
    <CommandMethod("idDrawViewB", CommandFlags.Session)> _
    Public Sub idDrawViewB()
        Call idDrawToolBars.idDrawViewB()
    End Sub

    '--- View C --------------------------------------------------------
    <CommandMethod("idDrawViewC", CommandFlags.Session)> _
    Public Sub idDrawViewC()
        Call idDrawToolBars.idDrawViewC()
    End Sub
    '--- View D --------------------------------------------------------
    <CommandMethod("idDrawViewD", CommandFlags.Session)> _
    Public Sub idDrawViewD()
        ' Each command name is the same as the routine it calls, so searching for a typed command
        ' name finds both its registration here and its implementation.
        Call idDrawToolBars.idDrawViewD()
    End Sub
End Class
End Namespace
