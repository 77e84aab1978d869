' Stand-in for the CAD host: managed views (DBObject, Entity and kinds) of the in-memory drawing's
' COM objects. A view made with New keeps its own COM object until it is appended to a block.
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Interop.Common

Namespace Autodesk.AutoCAD.DatabaseServices

    Public Class DBObject
        Implements IDisposable
        Public ReadOnly Property AcadObject As Object

        Protected Sub New(acad As AcadObject)
            AcadObject = acad
        End Sub

        Friend ReadOnly Property Acad As AcadObject
            Get
                Return CType(AcadObject, AcadObject)
            End Get
        End Property

        ''' <summary>The view of a COM object by its kind.</summary>
        Public Shared Function ViewOf(o As AcadObject) As DBObject
            Select Case True
                Case TypeOf o Is AcadLine : Return New Line(CType(o, AcadLine))
                Case TypeOf o Is AcadLWPolyline : Return New Polyline(CType(o, AcadLWPolyline))
                Case TypeOf o Is AcadRegion : Return New Region(CType(o, AcadRegion))
                Case TypeOf o Is AcadBlockReference : Return New BlockReference(CType(o, AcadBlockReference))
                Case TypeOf o Is AcadText : Return New DBText(CType(o, AcadText))
                Case TypeOf o Is AcadBlock : Return New BlockTableRecord(CType(o, AcadBlock))
                Case TypeOf o Is AcadBlocks : Return New BlockTable(CType(o, AcadBlocks))
                Case TypeOf o Is AcadLayer : Return New LayerTableRecord(CType(o, AcadLayer))
                Case TypeOf o Is AcadLayers : Return New LayerTable(CType(o, AcadLayers))
                Case TypeOf o Is TextStyles : Return New TextStyleTable(CType(o, TextStyles))
                Case TypeOf o Is AcadCircle : Return New Circle(CType(o, AcadCircle))
                Case TypeOf o Is AcadArc : Return New Arc(CType(o, AcadArc))
                Case TypeOf o Is AcadEllipse : Return New Ellipse(CType(o, AcadEllipse))
                Case TypeOf o Is AcadPoint : Return New DBPoint(CType(o, AcadPoint))
                Case TypeOf o Is AcadDimAligned : Return New AlignedDimension(CType(o, AcadDimAligned))
                Case TypeOf o Is AcadDimRotated : Return New RotatedDimension(CType(o, AcadDimRotated))
                Case TypeOf o Is AcadTable : Return New Table(CType(o, AcadTable))
                Case TypeOf o Is AcadEntity : Return New Entity(CType(o, AcadEntity))
            End Select
            Return New DBObject(o)
        End Function

        Public ReadOnly Property ObjectId As ObjectId
            Get
                Return Acad.ManagedId
            End Get
        End Property

        Public ReadOnly Property Id As ObjectId
            Get
                Return Acad.ManagedId
            End Get
        End Property

        Public ReadOnly Property Handle As Handle
            Get
                Return New Handle(Acad.Handle)
            End Get
        End Property

        Public ReadOnly Property IsErased As Boolean
            Get
                Return Acad.Erased
            End Get
        End Property

        ''' <summary>The managed ids of a table's or a block's objects, in order.</summary>
        Protected Shared Function IdsOf(objects As IEnumerable) As IEnumerator(Of ObjectId)
            Return objects.Cast(Of AcadObject)().Select(Function(o) o.ManagedId).ToList().GetEnumerator()
        End Function

        ''' <summary>
        ''' Does nothing in this stub, where every property set writes straight to the drawing
        ''' whatever the open mode; the library switches the object from read to write and throws if
        ''' it cannot.
        ''' </summary>
        Public Sub UpgradeOpen()
        End Sub

        ''' <summary>
        ''' Empty here as well; the library switches a write-open object back to read.
        ''' </summary>
        Public Sub DowngradeOpen()
        End Sub

        Public Sub [Erase]()
            Acad.Delete()
        End Sub

        ''' <summary>
        ''' Releases nothing; in the library, disposing an object opened outside a transaction
        ''' closes it.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class Entity
        Inherits DBObject

        Public Sub New(acad As AcadEntity)
            MyBase.New(acad)
        End Sub

        Protected ReadOnly Property Ent As AcadEntity
            Get
                Return CType(AcadObject, AcadEntity)
            End Get
        End Property

        Public Property Layer As String
            Get
                Return Ent.Layer
            End Get
            Set(value As String)
                Ent.Layer = value
            End Set
        End Property

        Public Property ColorIndex As Integer
            Get
                Return Ent.color
            End Get
            Set(value As Integer)
                Ent.color = CType(value, AcColor)
            End Set
        End Property

        Public Property Linetype As String
            Get
                Return Ent.Linetype
            End Get
            Set(value As String)
                Ent.Linetype = value
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return Ent.Visible
            End Get
            Set(value As Boolean)
                Ent.Visible = value
            End Set
        End Property

        ''' <summary>
        ''' Empty in this stub, so a new entity keeps whatever layer, color and linetype its COM
        ''' object starts with; the library copies the database's current settings onto the entity.
        ''' </summary>
        Public Sub SetDatabaseDefaults()
        End Sub

        Protected Shared Function P3(o As Object) As Point3d
            Return New Point3d(CType(o, Double()))
        End Function
    End Class

    Public Class Curve
        Inherits Entity
        Public Sub New(acad As AcadEntity)
            MyBase.New(acad)
        End Sub
    End Class

    Public Class Line
        Inherits Curve
        Public Sub New()
            MyBase.New(New AcadLine())
        End Sub
        Public Sub New(startPoint As Point3d, endPoint As Point3d)
            MyBase.New(New AcadLine With {.StartPoint = startPoint.ToArray(), .EndPoint = endPoint.ToArray()})
        End Sub
        Friend Sub New(acad As AcadLine)
            MyBase.New(acad)
        End Sub
        Private ReadOnly Property L As AcadLine
            Get
                Return CType(AcadObject, AcadLine)
            End Get
        End Property
        Public Property StartPoint As Point3d
            Get
                Return P3(L.StartPoint)
            End Get
            Set(value As Point3d)
                L.StartPoint = value.ToArray()
            End Set
        End Property
        Public Property EndPoint As Point3d
            Get
                Return P3(L.EndPoint)
            End Get
            Set(value As Point3d)
                L.EndPoint = value.ToArray()
            End Set
        End Property
        Public ReadOnly Property Length As Double
            Get
                Return L.Length
            End Get
        End Property
        Public ReadOnly Property Angle As Double
            Get
                Return L.Angle
            End Get
        End Property
    End Class

    Public Class Polyline
        Inherits Curve
        Public Sub New()
            MyBase.New(New AcadLWPolyline())
        End Sub
        Friend Sub New(acad As AcadLWPolyline)
            MyBase.New(acad)
        End Sub
        Private ReadOnly Property P As AcadLWPolyline
            Get
                Return CType(AcadObject, AcadLWPolyline)
            End Get
        End Property
        Public Property Closed As Boolean
            Get
                Return P.Closed
            End Get
            Set(value As Boolean)
                P.Closed = value
            End Set
        End Property
        Public ReadOnly Property NumberOfVertices As Integer
            Get
                Return P.NumberOfVertices
            End Get
        End Property
        Public ReadOnly Property Area As Double
            Get
                Return P.Area
            End Get
        End Property
        Public ReadOnly Property Length As Double
            Get
                Return P.Length
            End Get
        End Property
        Public Function GetPoint2dAt(index As Integer) As Point2d
            Dim c = CType(P.Coordinate(index), Double())
            Return New Point2d(c(0), c(1))
        End Function
        ''' <summary>
        ''' Z is always 0 in this stub, whereas the library places the vertex at the polyline's
        ''' elevation.
        ''' </summary>
        Public Function GetPoint3dAt(index As Integer) As Point3d
            Dim c = CType(P.Coordinate(index), Double())
            Return New Point3d(c(0), c(1), 0)
        End Function
        ''' <summary>
        ''' Only the point reaches the drawing: bulge, startWidth and endWidth are ignored here,
        ''' while the library stores them on the vertex, so arcs and widths are lost.
        ''' </summary>
        Public Sub AddVertexAt(index As Integer, pt As Point2d, bulge As Double, startWidth As Double, endWidth As Double)
            P.AddVertex(index, New Double() {pt.X, pt.Y})
        End Sub
    End Class

    Public Class Region
        Inherits Entity
        Friend Sub New(acad As AcadRegion)
            MyBase.New(acad)
        End Sub
        Public ReadOnly Property Area As Double
            Get
                Return CType(AcadObject, AcadRegion).Area
            End Get
        End Property
        Public ReadOnly Property Perimeter As Double
            Get
                Return CType(AcadObject, AcadRegion).Perimeter
            End Get
        End Property
    End Class

    Public Class DBText
        Inherits Entity
        Public Sub New()
            MyBase.New(New AcadText())
        End Sub
        Friend Sub New(acad As AcadText)
            MyBase.New(acad)
        End Sub
        Public Property TextString As String
            Get
                Return CType(AcadObject, AcadText).TextString
            End Get
            Set(value As String)
                CType(AcadObject, AcadText).TextString = value
            End Set
        End Property
        Public Property Position As Point3d
            Get
                Return P3(CType(AcadObject, AcadText).InsertionPoint)
            End Get
            Set(value As Point3d)
                CType(AcadObject, AcadText).InsertionPoint = value.ToArray()
            End Set
        End Property
        Public Property Height As Double
            Get
                Return CType(AcadObject, AcadText).Height
            End Get
            Set(value As Double)
                CType(AcadObject, AcadText).Height = value
            End Set
        End Property
    End Class

    Public Class BlockReference
        Inherits Entity
        Friend Sub New(acad As AcadBlockReference)
            MyBase.New(acad)
        End Sub
        Public ReadOnly Property Name As String
            Get
                Return CType(AcadObject, AcadBlockReference).Name
            End Get
        End Property
        Public ReadOnly Property Position As Point3d
            Get
                Return P3(CType(AcadObject, AcadBlockReference).InsertionPoint)
            End Get
        End Property
        Public ReadOnly Property BlockTableRecord As ObjectId
            Get
                Dim b = CType(AcadObject, AcadBlockReference)
                Return b.Document.Blocks.Item(b.Name).ManagedId
            End Get
        End Property
        ''' <summary>The stand-in has no dynamic blocks: a reference's dynamic definition is its own.</summary>
        Public ReadOnly Property IsDynamicBlock As Boolean
            Get
                Return False
            End Get
        End Property
        Public ReadOnly Property DynamicBlockTableRecord As ObjectId
            Get
                Return BlockTableRecord
            End Get
        End Property
    End Class

End Namespace
