' Stand-in for the CAD host: managed views of the drawing's tables (blocks, layers, text styles).
Imports Autodesk.AutoCAD.Interop.Common

Namespace Autodesk.AutoCAD.DatabaseServices

    Public Class SymbolTableRecord
        Inherits DBObject
        Protected Sub New(acad As AcadObject)
            MyBase.New(acad)
        End Sub
    End Class

    Public Class BlockTableRecord
        Inherits SymbolTableRecord
        Implements IEnumerable(Of ObjectId)
        Public Shared ReadOnly ModelSpace As String = "*Model_Space"
        Public Shared ReadOnly PaperSpace As String = "*Paper_Space"

        Friend Sub New(acad As AcadBlock)
            MyBase.New(acad)
        End Sub

        Private ReadOnly Property Block As AcadBlock
            Get
                Return CType(AcadObject, AcadBlock)
            End Get
        End Property

        Public ReadOnly Property Name As String
            Get
                Return Block.Name
            End Get
        End Property

        Public ReadOnly Property IsLayout As Boolean
            Get
                Return Block.Layout IsNot Nothing
            End Get
        End Property

        ''' <summary>Puts the entity's COM object into this block.</summary>
        Public Function AppendEntity(entity As Entity) As ObjectId
            ' No open mode is checked here, whereas AutoCAD throws when the block record was
            ' opened only for read.
            Dim e = CType(entity.AcadObject, AcadEntity)
            Dim layer = e.Layer
            Block.AddEntity(e)
            If layer <> "0" Then e.Layer = layer
            Return e.ManagedId
        End Function

        Public Function GetEnumerator() As IEnumerator(Of ObjectId) Implements IEnumerable(Of ObjectId).GetEnumerator
            Return IdsOf(Block)
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class BlockTable
        Inherits DBObject
        Implements IEnumerable(Of ObjectId)

        Friend Sub New(acad As AcadBlocks)
            MyBase.New(acad)
        End Sub

        Private ReadOnly Property Blocks As AcadBlocks
            Get
                Return CType(AcadObject, AcadBlocks)
            End Get
        End Property

        Default Public ReadOnly Property Item(name As String) As ObjectId
            Get
                If name = BlockTableRecord.ModelSpace Then Return Blocks.Document.ModelSpace.ManagedId
                If name = BlockTableRecord.PaperSpace Then Return Blocks.Document.PaperSpace.ManagedId
                Return Blocks.Item(name).ManagedId
            End Get
        End Property

        Public Function Has(name As String) As Boolean
            Return Blocks.Find(name) IsNot Nothing
        End Function

        Public Function GetEnumerator() As IEnumerator(Of ObjectId) Implements IEnumerable(Of ObjectId).GetEnumerator
            Return IdsOf(Blocks)
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class LayerTableRecord
        Inherits SymbolTableRecord
        Friend Sub New(acad As AcadLayer)
            MyBase.New(acad)
        End Sub
        Private ReadOnly Property L As AcadLayer
            Get
                Return CType(AcadObject, AcadLayer)
            End Get
        End Property
        Public ReadOnly Property Name As String
            Get
                Return L.Name
            End Get
        End Property
        Public Property IsOff As Boolean
            Get
                Return Not L.LayerOn
            End Get
            Set(value As Boolean)
                L.LayerOn = Not value
            End Set
        End Property
        Public Property IsLocked As Boolean
            Get
                Return L.Lock
            End Get
            Set(value As Boolean)
                L.Lock = value
            End Set
        End Property
        Public Property IsFrozen As Boolean
            Get
                Return L.Freeze
            End Get
            Set(value As Boolean)
                L.Freeze = value
            End Set
        End Property
    End Class

    Public Class LayerTable
        Inherits DBObject
        Implements IEnumerable(Of ObjectId)
        Friend Sub New(acad As AcadLayers)
            MyBase.New(acad)
        End Sub
        Private ReadOnly Property Layers As AcadLayers
            Get
                Return CType(AcadObject, AcadLayers)
            End Get
        End Property
        Default Public ReadOnly Property Item(name As String) As ObjectId
            Get
                Return Layers.Item(name).ManagedId
            End Get
        End Property
        Public Function Has(name As String) As Boolean
            Return Layers.Find(name) IsNot Nothing
        End Function
        Public Function GetEnumerator() As IEnumerator(Of ObjectId) Implements IEnumerable(Of ObjectId).GetEnumerator
            Return IdsOf(Layers)
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>
    ''' Unlike AutoCAD's symbol tables, this one cannot be walked with For Each.
    ''' </summary>
    Public Class TextStyleTable
        Inherits DBObject
        Friend Sub New(acad As TextStyles)
            MyBase.New(acad)
        End Sub
        ''' <summary>
        ''' The name is ignored, so every name gives the same ObjectId, unlike AutoCAD, where the
        ''' indexer gives the id of that text style's record.
        ''' </summary>
        Default Public ReadOnly Property Item(name As String) As ObjectId
            Get
                Return Acad.ManagedId
            End Get
        End Property
        Public Function Has(name As String) As Boolean
            Return CType(AcadObject, TextStyles).Names.Contains(name)
        End Function
    End Class

End Namespace
