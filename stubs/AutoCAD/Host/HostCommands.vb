' Stand-in for the CAD host: the few of its own commands that are done here rather than echoed.
' _-boundary makes the closed boundary round a point from the closed outlines already drawn (the
' region-naming jobs read it back); _line, which a pen's drawing command starts on the pen's layer;
' _pline and _-insert let a user make a drawing to work on.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Namespace Autodesk.AutoCAD.Host

    Public Module HostCommands

        Public Function Runs(name As String) As Boolean
            Select Case name.Trim().ToLowerInvariant()
                Case "_-boundary", "-boundary", "_line", "line", "_pline", "pline", "_-insert", "-insert" : Return True
            End Select
            Return False
        End Function

        ''' <summary>Runs the command; its inputs are the next lines of the command line.</summary>
        Public Sub Run(name As String)
            Dim doc = AcadApplication.Instance.ActiveDocument
            Select Case name.Trim().ToLowerInvariant().TrimStart("_"c)
                Case "-boundary" : Boundary(doc)
                Case "line" : Line(doc)
                Case "pline" : Pline(doc)
                Case "-insert"
                    Dim block = CommandLine.Ask("Enter block name:")
                    Dim p = CommandLine.ParsePoint(CommandLine.Ask("Specify insertion point:"))
                    If Not String.IsNullOrWhiteSpace(block) AndAlso p IsNot Nothing Then doc.ModelSpace.InsertBlock(p, block, 1, 1, 1, 0)
            End Select
        End Sub

        ''' <summary>Points until Enter; each two points make a line.</summary>
        Private Sub Line(doc As AcadDocument)
            Dim last = CommandLine.ParsePoint(CommandLine.Ask("Specify first point:"))
            Do While last IsNot Nothing
                Dim p = CommandLine.ParsePoint(CommandLine.Ask("Specify next point:"))
                If p Is Nothing Then Exit Do
                doc.ModelSpace.AddLine(last, p)
                last = p
            Loop
        End Sub

        ''' <summary>Points until Enter; C closes the outline.</summary>
        Private Sub Pline(doc As AcadDocument)
            Dim coords As New List(Of Double)
            Dim closed = False
            Do
                Dim answer = CommandLine.Ask("Specify next point or [Close]:")
                If String.Equals(answer?.Trim(), "c", StringComparison.OrdinalIgnoreCase) Then closed = True : Exit Do
                Dim p = CommandLine.ParsePoint(answer)
                If p Is Nothing Then Exit Do
                coords.Add(p(0)) : coords.Add(p(1))
            Loop
            If coords.Count >= 4 Then doc.ModelSpace.AddLightWeightPolyline(coords.ToArray()).Closed = closed
        End Sub

        ''' <summary>For each internal point until Enter: the smallest closed outline on a layer that
        ''' is on and holding the point gives a region (HPBOUND 0) or a closed polyline, on the
        ''' current layer; with none, nothing is made.</summary>
        Private Sub Boundary(doc As AcadDocument)
            Do
                Dim p = CommandLine.ParsePoint(CommandLine.Ask("Pick internal point:"))
                If p Is Nothing Then Exit Do
                Dim best As AcadLWPolyline = Nothing
                For Each e As AcadEntity In doc.ModelSpace
                    Dim pl = TryCast(e, AcadLWPolyline)
                    Dim layer = doc.Layers.Find(e.Layer)
                    If pl Is Nothing OrElse Not pl.Closed OrElse (layer IsNot Nothing AndAlso Not layer.LayerOn) Then Continue For
                    If Contains(CType(pl.Coordinates, Double()), p) AndAlso (best Is Nothing OrElse pl.Area < best.Area) Then best = pl
                Next
                If best Is Nothing Then
                    CommandLine.Write(vbLf & "Valid hatch boundary not found.")
                ElseIf HpBound(doc) = 0 Then
                    doc.ModelSpace.AddEntity(New AcadRegion With {.Area = best.Area, .Perimeter = best.Length, .Outline = CType(best.Coordinates, Double())})
                Else
                    doc.ModelSpace.AddLightWeightPolyline(best.Coordinates).Closed = True
                End If
            Loop
        End Sub

        Private Function HpBound(doc As AcadDocument) As Integer
            Try
                Return CInt(doc.GetVariable("HPBOUND"))
            Catch ex As ArgumentException
                Return 1
            End Try
        End Function

        ''' <summary>Even-odd ray test of the point against the outline x1,y1,x2,y2,…</summary>
        Private Function Contains(c As Double(), p As Double()) As Boolean
            Dim n = c.Length \ 2, inside = False
            For i = 0 To n - 1
                Dim j = (i + n - 1) Mod n
                Dim xi = c(2 * i), yi = c(2 * i + 1), xj = c(2 * j), yj = c(2 * j + 1)
                If (yi > p(1)) <> (yj > p(1)) AndAlso p(0) < (xj - xi) * (p(1) - yi) / (yj - yi) + xi Then inside = Not inside
            Next
            Return inside
        End Function
    End Module

End Namespace
