' Stand-in for the CAD host: its LINE command, done plainly so that a pen's drawing command draws on
' the pen's layer. Points are read from the command line until Enter; each two points make a line.
Imports Autodesk.AutoCAD.Interop

Namespace Autodesk.AutoCAD.Host

    Public Module LineCommand
        Public Sub Run(doc As AcadDocument)
            Dim last = CommandLine.ParsePoint(CommandLine.Ask("Specify first point:"))
            Do While last IsNot Nothing
                Dim p = CommandLine.ParsePoint(CommandLine.Ask("Specify next point:"))
                If p Is Nothing Then Exit Do
                doc.ModelSpace.AddLine(last, p)
                last = p
            Loop
        End Sub
    End Module

End Namespace
