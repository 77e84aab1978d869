' Stand-in for the CAD host: the layer table of the in-memory drawing.
Imports Autodesk.AutoCAD.Host
Namespace Autodesk.AutoCAD.Interop.Common

    Public Class AcadLayers
        Inherits AcadObject
        Implements IEnumerable

        Private ReadOnly list As New List(Of AcadLayer)

        Public Sub New(doc As Autodesk.AutoCAD.Interop.AcadDocument)
            Document = doc
        End Sub

        ''' <summary>Gives the layer of that name, making it when it is missing.</summary>
        Public Function Add(name As String) As AcadLayer
            If String.IsNullOrEmpty(name) Then Throw New ArgumentException("Invalid layer name")
            Dim found = Find(name)
            If found IsNot Nothing Then Return found
            Dim layer As New AcadLayer With {.Name = name, .Document = Document}
            list.Add(layer)
            Return layer
        End Function

        Public Function Find(name As String) As AcadLayer
            Return FindIn(list, name, Function(l) l.Name)
        End Function

        ''' <summary>By name or by zero-based index; a missing one raises, as the host does.</summary>
        Public Function Item(index As Object) As AcadLayer
            Return ItemIn(list, index, Function(x) x.Name)
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property

        Friend Sub Remove(layer As AcadLayer)
            list.Remove(layer)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return list.ToArray().GetEnumerator()
        End Function
    End Class

End Namespace
