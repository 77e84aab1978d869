' Stand-in for the CAD host: managed views of arcs, circles, ellipses, points, dimensions and tables.
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Interop.Common

Namespace Autodesk.AutoCAD.DatabaseServices

    Public Class Circle
        Inherits Curve
        Friend Sub New(acad As AcadCircle)
            MyBase.New(acad)
        End Sub
        Public ReadOnly Property Center As Point3d
            Get
                Return P3(CType(AcadObject, AcadCircle).Center)
            End Get
        End Property
        Public ReadOnly Property Radius As Double
            Get
                Return CType(AcadObject, AcadCircle).Radius
            End Get
        End Property
        Public ReadOnly Property Diameter As Double
            Get
                Return 2 * Radius
            End Get
        End Property
        Public ReadOnly Property Circumference As Double
            Get
                Return CType(AcadObject, AcadCircle).Circumference
            End Get
        End Property
        Public ReadOnly Property Area As Double
            Get
                Return CType(AcadObject, AcadCircle).Area
            End Get
        End Property
    End Class

    Public Class Arc
        Inherits Curve
        Friend Sub New(acad As AcadArc)
            MyBase.New(acad)
        End Sub
        Public ReadOnly Property StartPoint As Point3d
            Get
                Return P3(CType(AcadObject, AcadArc).StartPoint)
            End Get
        End Property
        Public ReadOnly Property EndPoint As Point3d
            Get
                Return P3(CType(AcadObject, AcadArc).EndPoint)
            End Get
        End Property
        Public ReadOnly Property Center As Point3d
            Get
                Return P3(CType(AcadObject, AcadArc).Center)
            End Get
        End Property
        Public ReadOnly Property Radius As Double
            Get
                Return CType(AcadObject, AcadArc).Radius
            End Get
        End Property
        Public ReadOnly Property Length As Double
            Get
                Return CType(AcadObject, AcadArc).ArcLength
            End Get
        End Property
        Public ReadOnly Property Area As Double
            Get
                Return CType(AcadObject, AcadArc).Area
            End Get
        End Property
    End Class

    Public Class Ellipse
        Inherits Curve
        Friend Sub New(acad As AcadEllipse)
            MyBase.New(acad)
        End Sub
        Public ReadOnly Property Center As Point3d
            Get
                Return P3(CType(AcadObject, AcadEllipse).Center)
            End Get
        End Property
        Public ReadOnly Property MajorRadius As Double
            Get
                Return CType(AcadObject, AcadEllipse).MajorRadius
            End Get
        End Property
        Public ReadOnly Property MinorRadius As Double
            Get
                Return CType(AcadObject, AcadEllipse).MinorRadius
            End Get
        End Property
        Public ReadOnly Property RadiusRatio As Double
            Get
                Return CType(AcadObject, AcadEllipse).RadiusRatio
            End Get
        End Property
        ''' <summary>The stand-in's ellipses lie with their major axis along X.</summary>
        Public ReadOnly Property MajorAxis As Vector3d
            Get
                Return New Vector3d(MajorRadius, 0, 0)
            End Get
        End Property
        Public ReadOnly Property MinorAxis As Vector3d
            Get
                Return New Vector3d(0, MinorRadius, 0)
            End Get
        End Property
        Public ReadOnly Property Area As Double
            Get
                Return CType(AcadObject, AcadEllipse).Area
            End Get
        End Property
        Public ReadOnly Property StartPoint As Point3d
            Get
                Return P3(CType(AcadObject, AcadEllipse).StartPoint)
            End Get
        End Property
        Public ReadOnly Property EndPoint As Point3d
            Get
                Return P3(CType(AcadObject, AcadEllipse).StartPoint)
            End Get
        End Property
    End Class

    Public Class DBPoint
        Inherits Entity
        Friend Sub New(acad As AcadPoint)
            MyBase.New(acad)
        End Sub
        Public ReadOnly Property Position As Point3d
            Get
                Return P3(CType(AcadObject, AcadPoint).Coordinates)
            End Get
        End Property
    End Class

    Public Class Dimension
        Inherits Entity
        Friend Sub New(acad As AcadDimension)
            MyBase.New(acad)
        End Sub
        Public ReadOnly Property Measurement As Double
            Get
                Return CType(AcadObject, AcadDimension).Measurement
            End Get
        End Property
    End Class

    Public Class AlignedDimension
        Inherits Dimension
        Friend Sub New(acad As AcadDimAligned)
            MyBase.New(acad)
        End Sub
    End Class

    Public Class RotatedDimension
        Inherits Dimension
        Friend Sub New(acad As AcadDimRotated)
            MyBase.New(acad)
        End Sub
    End Class

    Public Enum CellAlignment
        TopLeft = 1
        TopCenter = 2
        TopRight = 3
        MiddleLeft = 4
        MiddleCenter = 5
        MiddleRight = 6
        BottomLeft = 7
        BottomCenter = 8
        BottomRight = 9
    End Enum

    Public Class Cell
        Private ReadOnly table As AcadTable
        Private ReadOnly row As Integer, column As Integer
        Friend Sub New(table As AcadTable, row As Integer, column As Integer)
            Me.table = table : Me.row = row : Me.column = column
        End Sub
        Public Property TextString As String
            Get
                Return table.GetText(row, column)
            End Get
            Set(value As String)
                table.SetText(row, column, value)
            End Set
        End Property
        ''' <summary>
        ''' Plain auto-properties in this stub: CellRange makes a new Cell on every access and these
        ''' values are never written to the table, so a setting is lost; the library applies it to
        ''' the cell itself.
        ''' </summary>
        Public Property TextHeight As Double?
        Public Property Alignment As CellAlignment?
        Public Property TextStyleId As ObjectId?
        ''' <summary>A block shown in the cell: the listing shows it as the block's name.</summary>
        Public Property BlockTableRecordId As ObjectId
            Get
                ' Always reads back as a null id in this stub, even after a block was set; the
                ' library returns the cell's block.
                Return Nothing
            End Get
            Set(value As ObjectId)
                If Not value.IsNull Then table.SetText(row, column, "<" & CType(value.Target, AcadBlock).Name & ">")
            End Set
        End Property
    End Class

    Public Class CellRange
        Private ReadOnly table As AcadTable
        Friend Sub New(table As AcadTable)
            Me.table = table
        End Sub
        Default Public ReadOnly Property Item(row As Integer, column As Integer) As Cell
            Get
                Return New Cell(table, row, column)
            End Get
        End Property
    End Class

    Public Class Table
        Inherits Entity
        Public Sub New()
            MyBase.New(New AcadTable())
        End Sub
        Friend Sub New(acad As AcadTable)
            MyBase.New(acad)
        End Sub
        Private ReadOnly Property T As AcadTable
            Get
                Return CType(AcadObject, AcadTable)
            End Get
        End Property
        ''' <summary>
        ''' Stored only on this view in the stub and never passed to the table object, while the
        ''' library applies the style to the table.
        ''' </summary>
        Public Property TableStyle As ObjectId
        Public Property Position As Point3d
            Get
                Return P3(T.InsertionPoint)
            End Get
            Set(value As Point3d)
                T.InsertionPoint = value.ToArray()
            End Set
        End Property
        Public ReadOnly Property Cells As CellRange
            Get
                Return New CellRange(T)
            End Get
        End Property
        Public Sub SetSize(rows As Integer, columns As Integer)
            T.Rows = rows : T.Columns = columns
        End Sub
        Public Sub SetRowHeight(height As Double)
            T.RowHeight = height
        End Sub
        Public Sub SetColumnWidth(width As Double)
            T.ColumnWidth = width
        End Sub
        ''' <summary>
        ''' Empty in this stub; the library recomputes the table's rows and columns here.
        ''' </summary>
        Public Sub GenerateLayout()
        End Sub
    End Class

End Namespace
