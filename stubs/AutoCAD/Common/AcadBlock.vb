' Stand-in for the CAD host: a block of the in-memory drawing (model space, a layout's paper space,
' or a block definition) holding entities.
Imports Autodesk.AutoCAD.Host
Namespace Autodesk.AutoCAD.Interop.Common

    Public Class AcadBlock
        Inherits AcadObject
        Implements IEnumerable

        Private ReadOnly items As New List(Of AcadEntity)
        Private _name As String

        ''' <summary>Renaming a definition renames every reference to it; a name that another block
        ''' holds raises, as the host does.</summary>
        Public Property Name As String
            Get
                Return _name
            End Get
            Set(value As String)
                If Document IsNot Nothing AndAlso _name IsNot Nothing Then
                    Dim other = Document.Blocks.Find(value)
                    If other IsNot Nothing AndAlso other IsNot Me Then Throw New ArgumentException("Duplicate record name: " & value)
                    For Each b As AcadBlock In Document.Blocks
                        For Each r In b.items.OfType(Of AcadBlockReference)()
                            If String.Equals(r.Name, _name, StringComparison.OrdinalIgnoreCase) Then r.Name = value
                        Next
                    Next
                End If
                _name = value
            End Set
        End Property
        Public Property Layout As AcadLayout
        Public Property Origin As Object = New Double() {0, 0, 0}

        Public ReadOnly Property Count As Integer
            Get
                Return items.Count
            End Get
        End Property

        Public Function Item(index As Object) As AcadEntity
            Return items(CInt(index))
        End Function

        ''' <summary>Puts an entity into this block, on the drawing's current layer.</summary>
        Public Function AddEntity(Of T As AcadEntity)(e As T) As T
            e.Document = Document
            e.Owner = Me
            If Document IsNot Nothing AndAlso Document.ActiveLayer IsNot Nothing Then e.Layer = Document.ActiveLayer.Name
            items.Add(e)
            Return e
        End Function

        Friend Sub Remove(e As AcadEntity)
            items.Remove(e)
        End Sub

        Public Function AddLine(startPoint As Object, endPoint As Object) As AcadLine
            Return AddEntity(New AcadLine With {.StartPoint = startPoint, .EndPoint = endPoint})
        End Function

        Public Function AddLightWeightPolyline(verticesList As Object) As AcadLWPolyline
            Return AddEntity(New AcadLWPolyline With {.Coordinates = verticesList})
        End Function

        Public Function AddText(textString As String, insertionPoint As Object, height As Double) As AcadText
            Return AddEntity(New AcadText With {.TextString = textString, .InsertionPoint = insertionPoint, .Height = height})
        End Function

        ''' <summary>
        ''' The password argument is ignored in this stub.
        ''' </summary>
        Public Function InsertBlock(insertionPoint As Object, name As String, xScale As Double, yScale As Double, zScale As Double, rotation As Double, Optional password As Object = Nothing) As AcadBlockReference
            Dim blockName = IO.Path.GetFileNameWithoutExtension(name)
            If Document IsNot Nothing Then Document.Blocks.Define(blockName, name)
            Return AddEntity(New AcadBlockReference With {.Name = blockName, .InsertionPoint = insertionPoint,
                             .XScaleFactor = xScale, .YScaleFactor = yScale, .ZScaleFactor = zScale, .Rotation = rotation})
        End Function

        ''' <summary>
        ''' Always False in this stub, unlike AutoCAD, which reports True for a block attached as an
        ''' external reference.
        ''' </summary>
        Public ReadOnly Property IsXRef As Boolean
            Get
                Return False
            End Get
        End Property
        Public ReadOnly Property IsLayout As Boolean
            Get
                Return Layout IsNot Nothing
            End Get
        End Property

        Public Function AddDimAligned(extLine1Point As Object, extLine2Point As Object, textPosition As Object) As AcadDimAligned
            Return AddEntity(New AcadDimAligned With {.ExtLine1Point = extLine1Point, .ExtLine2Point = extLine2Point, .TextPosition = textPosition})
        End Function

        Public Function AddPViewport(center As Object, width As Double, height As Double) As AcadPViewport
            Return AddEntity(New AcadPViewport With {.Center = center, .Width = width, .Height = height})
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return items.ToArray().GetEnumerator()
        End Function
    End Class

    Public Class AcadModelSpace
        Inherits AcadBlock
    End Class

    Public Class AcadPaperSpace
        Inherits AcadBlock
    End Class

    Public Class AcadBlocks
        Inherits AcadObject
        Implements IEnumerable

        Private ReadOnly list As New List(Of AcadBlock)

        Public Sub New(doc As Autodesk.AutoCAD.Interop.AcadDocument)
            Document = doc
        End Sub

        Public Function Find(name As String) As AcadBlock
            Return FindIn(list, name, Function(b) b.Name)
        End Function

        Public Function Item(index As Object) As AcadBlock
            Return ItemIn(list, index, Function(x) x.Name)
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property

        Public Function Add(insertionPoint As Object, name As String) As AcadBlock
            Dim found = Find(name)
            If found IsNot Nothing Then Return found
            Dim b As New AcadBlock With {.Name = name, .Document = Document, .Origin = insertionPoint}
            list.Add(b)
            Return b
        End Function

        Friend Sub AddBlock(b As AcadBlock)
            b.Document = Document
            list.Add(b)
        End Sub

        Friend Sub RemoveBlock(b As AcadBlock)
            list.Remove(b)
        End Sub

        ''' <summary>Defines a block from a drawing file when the name is new (INSERT of a .dwg).</summary>
        Friend Sub Define(name As String, fileName As String)
            ' When the file cannot be resolved, an empty block is still defined and the insert
            ' goes ahead, unlike AutoCAD, whose InsertBlock raises an error for a drawing it
            ' cannot find.
            If Find(name) IsNot Nothing Then Return
            Dim b = Add(New Double() {0, 0, 0}, name)
            Dim path = Autodesk.AutoCAD.Host.HostFiles.Resolve(If(IO.Path.HasExtension(fileName), fileName, fileName & ".dwg"), Document)
            If path IsNot Nothing Then Autodesk.AutoCAD.Host.DrawingFile.ReadInto(path, b)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return list.ToArray().GetEnumerator()
        End Function
    End Class

End Namespace
