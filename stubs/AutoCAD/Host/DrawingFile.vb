' Stand-in for the CAD host: drawing and block files (.dwg, .dwt) in the stand-in's own plain text form.
' One record a line: LAYER name|colour|linetype|on, LINE layer|x,y,z|x,y,z, LWPOLYLINE layer|closed|x,y,…,
' TEXT layer|x,y,z|height|text, INSERT layer|name|x,y,z|scale. A line starting with ; is a comment.
Imports Autodesk.AutoCAD.Interop.Common

Namespace Autodesk.AutoCAD.Host

    Public Module DrawingFile
        Private ReadOnly inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture

        Private Function Nums(text As String) As Double()
            Return Array.ConvertAll(text.Split(","c), Function(s) Double.Parse(s, inv))
        End Function

        Private Function Txt(p As Object) As String
            Return String.Join(",", CType(p, Double()).Select(Function(d) d.ToString(inv)))
        End Function

        ''' <summary>Adds the file's layers to the block's drawing and its entities to the block.</summary>
        Public Sub ReadInto(path As String, block As AcadBlock)
            Dim doc = block.Document
            For Each raw In IO.File.ReadAllLines(path)
                Dim line = raw.Trim()
                If line = "" OrElse line.StartsWith(";") Then Continue For
                Dim sp = line.IndexOf(" "c)
                If sp < 0 Then Continue For
                Dim kind = line.Substring(0, sp).ToUpperInvariant()
                Dim f = line.Substring(sp + 1).Split("|"c)
                Dim e As AcadEntity = Nothing
                Select Case kind
                    Case "LAYER"
                        If doc IsNot Nothing Then
                            Dim l = doc.Layers.Add(f(0))
                            If f.Length > 1 Then l.color = CType(CInt(f(1)), AcColor)
                            If f.Length > 2 Then l.Linetype = f(2)
                            If f.Length > 3 Then l.LayerOn = f(3) <> "0"
                        End If
                    Case "LINE"
                        e = block.AddLine(Nums(f(1)), Nums(f(2)))
                    Case "LWPOLYLINE"
                        Dim p = block.AddLightWeightPolyline(Nums(f(2)))
                        p.Closed = f(1) = "1"
                        e = p
                    Case "TEXT"
                        e = block.AddText(f(3), Nums(f(1)), Double.Parse(f(2), inv))
                    Case "INSERT"
                        Dim s = If(f.Length > 3, Double.Parse(f(3), inv), 1)
                        If doc IsNot Nothing AndAlso doc.Blocks.Find(f(1)) Is Nothing Then doc.Blocks.Add(New Double() {0, 0, 0}, f(1))
                        e = block.AddEntity(New AcadBlockReference With {.Name = f(1), .InsertionPoint = Nums(f(2)), .XScaleFactor = s, .YScaleFactor = s, .ZScaleFactor = s})
                End Select
                If e IsNot Nothing Then e.Layer = f(0)
            Next
        End Sub

        ''' <summary>Writes the drawing's layers and model space entities.</summary>
        Public Sub Write(doc As Autodesk.AutoCAD.Interop.AcadDocument, path As String)
            Dim lines As New List(Of String)
            For Each l As AcadLayer In doc.Layers
                lines.Add("LAYER " & l.Name & "|" & CInt(l.color) & "|" & l.Linetype & "|" & If(l.LayerOn, "1", "0"))
            Next
            ' Only lines, lightweight polylines, text and block references from model space are
            ' written, and paper space is left out, unlike a real save, which keeps the whole
            ' drawing.
            For Each e As AcadEntity In doc.ModelSpace
                Select Case True
                    Case TypeOf e Is AcadLine
                        Dim x = CType(e, AcadLine)
                        lines.Add("LINE " & e.Layer & "|" & Txt(x.StartPoint) & "|" & Txt(x.EndPoint))
                    Case TypeOf e Is AcadLWPolyline
                        Dim x = CType(e, AcadLWPolyline)
                        lines.Add("LWPOLYLINE " & e.Layer & "|" & If(x.Closed, "1", "0") & "|" & Txt(x.Coordinates))
                    Case TypeOf e Is AcadText
                        Dim x = CType(e, AcadText)
                        lines.Add("TEXT " & e.Layer & "|" & Txt(x.InsertionPoint) & "|" & x.Height.ToString(inv) & "|" & x.TextString)
                    Case TypeOf e Is AcadBlockReference
                        Dim x = CType(e, AcadBlockReference)
                        ' Only the X scale is kept, so a reference with unequal scales reads back
                        ' with all three scales equal to X.
                        lines.Add("INSERT " & e.Layer & "|" & x.Name & "|" & Txt(x.InsertionPoint) & "|" & x.XScaleFactor.ToString(inv))
                End Select
            Next
            IO.File.WriteAllLines(path, lines)
        End Sub
    End Module

End Namespace
