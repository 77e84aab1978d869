' Stand-in for the CAD host: linetypes of the in-memory drawing, loaded from .lin files.
Imports Autodesk.AutoCAD.Host
Namespace Autodesk.AutoCAD.Interop.Common

    Public Class IAcadLineType
        Inherits AcadObject
        Public Property Name As String
        Public Property Description As String = ""
    End Class

    Public Class AcadLineType
        Inherits IAcadLineType
    End Class

    Public Class AcadLineTypes
        Inherits AcadObject
        Implements IEnumerable

        Private ReadOnly list As New List(Of AcadLineType)

        Public Sub New(doc As Autodesk.AutoCAD.Interop.AcadDocument)
            Document = doc
            For Each n In {"ByBlock", "ByLayer", "Continuous"}
                list.Add(New AcadLineType With {.Name = n, .Document = doc})
            Next
        End Sub

        Public Function Find(name As String) As AcadLineType
            Return FindIn(list, name, Function(l) l.Name)
        End Function

        Public Function Item(index As Object) As AcadLineType
            Return ItemIn(list, index, Function(x) x.Name)
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property

        Public Function Add(name As String) As AcadLineType
            Dim found = Find(name)
            If found IsNot Nothing Then Return found
            Dim lt As New AcadLineType With {.Name = name, .Document = Document}
            list.Add(lt)
            Return lt
        End Function

        ''' <summary>Loads a linetype from a .lin file: "*NAME,description" starts its definition.
        ''' One already loaded, a missing file or a name that the file lacks raises, as the host does.</summary>
        Public Sub Load(name As String, fileName As String)
            If Find(name) IsNot Nothing Then Throw New InvalidOperationException("Duplicate record name: " & name)
            Dim path = Autodesk.AutoCAD.Host.HostFiles.Resolve(fileName, Document)
            If path Is Nothing Then Throw New IO.FileNotFoundException("File not found", fileName)
            For Each line In IO.File.ReadAllLines(path)
                ' Only the header line is read here; the dash pattern on the line after it, which
                ' the host loads, is not kept.
                If line.StartsWith("*") Then
                    Dim head = line.Substring(1).Split(","c)
                    If String.Equals(head(0).Trim(), name, StringComparison.OrdinalIgnoreCase) Then
                        list.Add(New AcadLineType With {.Name = head(0).Trim(), .Document = Document,
                                 .Description = If(head.Length > 1, head(1).Trim(), "")})
                        Return
                    End If
                End If
            Next
            Throw New ArgumentException("Linetype " & name & " is not in " & fileName)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return list.ToArray().GetEnumerator()
        End Function
    End Class

End Namespace
