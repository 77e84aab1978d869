' Stand-in for the CAD host: the base of the drawing's entities (COM view).
Namespace Autodesk.AutoCAD.Interop.Common

    Public Class AcadEntity
        Inherits AcadObject
        Public Property Layer As String = "0"
        Public Property color As AcColor = AcColor.acByLayer
        Public Property Linetype As String = "ByLayer"
        Public Property LinetypeScale As Double = 1
        Public Property Visible As Boolean = True
        ''' <summary>The block (model space, paper space, a block definition) that holds it.</summary>
        Public Property Owner As AcadBlock

        Public Overrides Sub Delete()
            If Owner IsNot Nothing Then Owner.Remove(Me)
            MyBase.Delete()
        End Sub

        ''' <summary>
        ''' The host redraws the entity; this stub does nothing.
        ''' </summary>
        Public Sub Update()
        End Sub

        Public Sub Highlight(highlightFlag As Boolean)
        End Sub

        ''' <summary>The entity's main values, as the closing listing prints them.</summary>
        Public Overridable Function Describe() As String
            Return ""
        End Function

        ''' <summary>
        ''' Does nothing here, so entities without an override, such as circles, arcs, viewports and
        ''' regions, stay put; the host moves every entity by the displacement between the points.
        ''' </summary>
        Public Overridable Sub Move(fromPoint As Object, toPoint As Object)
        End Sub

        Protected Shared Function Fmt(p As Double()) As String
            Return String.Join(",", Array.ConvertAll(p, Function(d) Math.Round(d, 4).ToString(Globalization.CultureInfo.InvariantCulture)))
        End Function

        Protected Shared Function ToPoint(p As Object) As Double()
            Dim a = CType(p, Array)
            Dim r(2) As Double
            For i = 0 To Math.Min(2, a.Length - 1)
                r(i) = CDbl(a.GetValue(i))
            Next
            Return r
        End Function
    End Class

    Public Class AcadLine
        Inherits AcadEntity
        Private _start(2) As Double, _end(2) As Double
        Public Property StartPoint As Object
            Get
                Return _start.Clone()
            End Get
            Set(value As Object)
                _start = ToPoint(value)
            End Set
        End Property
        Public Property EndPoint As Object
            Get
                Return _end.Clone()
            End Get
            Set(value As Object)
                _end = ToPoint(value)
            End Set
        End Property
        Public ReadOnly Property Length As Double
            Get
                Return Math.Sqrt((_end(0) - _start(0)) ^ 2 + (_end(1) - _start(1)) ^ 2 + (_end(2) - _start(2)) ^ 2)
            End Get
        End Property
        Public ReadOnly Property Angle As Double
            Get
                Dim a = Math.Atan2(_end(1) - _start(1), _end(0) - _start(0))
                Return If(a < 0, a + 2 * Math.PI, a)
            End Get
        End Property
        Public Overrides Function Describe() As String
            Return "from " & Fmt(_start) & " to " & Fmt(_end)
        End Function
        ''' <summary>Where this line meets another line (in the plane), both taken as extended when
        ''' the option says so; no point gives an empty array, as the host does.</summary>
        Public Function IntersectWith(intersectObject As Object, option1 As AcExtendOption) As Object
            Dim o = TryCast(intersectObject, AcadLine)
            ' Only another line is handled: any other entity gives an empty array here, while the
            ' host also intersects arcs, circles, polylines and more; the point is found in the XY
            ' plane with Z set to 0.
            If o Is Nothing Then Return New Double() {}
            Dim p = _start, r = {_end(0) - _start(0), _end(1) - _start(1)}
            Dim q = o._start, s = {o._end(0) - o._start(0), o._end(1) - o._start(1)}
            Dim den = r(0) * s(1) - r(1) * s(0)
            If Math.Abs(den) < 0.000000001 Then Return New Double() {}
            Dim t = ((q(0) - p(0)) * s(1) - (q(1) - p(1)) * s(0)) / den
            Dim u = ((q(0) - p(0)) * r(1) - (q(1) - p(1)) * r(0)) / den
            Dim thisExt = option1 = AcExtendOption.acExtendBoth OrElse option1 = AcExtendOption.acExtendThisEntity
            Dim otherExt = option1 = AcExtendOption.acExtendBoth OrElse option1 = AcExtendOption.acExtendOtherEntity
            If (Not thisExt AndAlso (t < 0 OrElse t > 1)) OrElse (Not otherExt AndAlso (u < 0 OrElse u > 1)) Then Return New Double() {}
            Return New Double() {p(0) + t * r(0), p(1) + t * r(1), 0}
        End Function
        Public Overrides Sub Move(fromPoint As Object, toPoint As Object)
            Dim f = AcadEntity.ToPoint(fromPoint), t = AcadEntity.ToPoint(toPoint)
            For i = 0 To 2
                _start(i) += t(i) - f(i) : _end(i) += t(i) - f(i)
            Next
        End Sub
    End Class

    Public Class AcadLWPolyline
        Inherits AcadEntity
        Private _coords As Double() = {}
        ''' <summary>x1,y1,x2,y2,… of its vertices.</summary>
        Public Property Coordinates As Object
            Get
                Return _coords.Clone()
            End Get
            Set(value As Object)
                Dim a = CType(value, Array)
                ReDim _coords(a.Length - 1)
                For i = 0 To a.Length - 1
                    _coords(i) = CDbl(a.GetValue(i))
                Next
            End Set
        End Property
        Public Property Closed As Boolean
        Public Property ConstantWidth As Double
        Public Property Elevation As Double
        Public ReadOnly Property NumberOfVertices As Integer
            Get
                Return _coords.Length \ 2
            End Get
        End Property
        Public Property Coordinate(index As Integer) As Object
            Get
                Return New Double() {_coords(2 * index), _coords(2 * index + 1)}
            End Get
            Set(value As Object)
                Dim p = ToPoint(value)
                _coords(2 * index) = p(0) : _coords(2 * index + 1) = p(1)
            End Set
        End Property
        ''' <summary>Shoelace area of the outline (closed or not, as the host gives it).</summary>
        Public ReadOnly Property Area As Double
            Get
                Dim n = NumberOfVertices, s As Double = 0
                For i = 0 To n - 1
                    Dim j = (i + 1) Mod n
                    s += _coords(2 * i) * _coords(2 * j + 1) - _coords(2 * j) * _coords(2 * i + 1)
                Next
                Return Math.Abs(s) / 2
            End Get
        End Property
        Public ReadOnly Property Length As Double
            Get
                Dim n = NumberOfVertices, s As Double = 0
                Dim last = If(Closed, n, n - 1)
                For i = 0 To last - 1
                    Dim j = (i + 1) Mod n
                    s += Math.Sqrt((_coords(2 * j) - _coords(2 * i)) ^ 2 + (_coords(2 * j + 1) - _coords(2 * i + 1)) ^ 2)
                Next
                Return s
            End Get
        End Property
        Public Sub AddVertex(index As Integer, point As Object)
            Dim p = ToPoint(point), l = New List(Of Double)(_coords)
            l.InsertRange(Math.Min(2 * index, l.Count), {p(0), p(1)})
            _coords = l.ToArray()
        End Sub
        Public Overrides Function Describe() As String
            Return If(Closed, "closed ", "") & "vertices " & Fmt(_coords)
        End Function
        ''' <summary>Copies of this outline in rows and columns; the copies are returned.</summary>
        Public Function ArrayRectangular(numberOfRows As Integer, numberOfColumns As Integer, numberOfLevels As Integer, distBetweenRows As Double, distBetweenCols As Double, distBetweenLevels As Double) As Object
            Dim copies As New List(Of AcadEntity)
            For r = 0 To numberOfRows - 1
                For c = 0 To numberOfColumns - 1
                    If r = 0 AndAlso c = 0 Then Continue For
                    ' The copy keeps only coordinates, closed flag, color, linetype and layer; the
                    ' host's copies carry every property, such as width and elevation.
                    Dim copy As New AcadLWPolyline With {.Coordinates = _coords, .Closed = Closed, .color = color, .Linetype = Linetype}
                    copy.Move(New Double() {0, 0, 0}, New Double() {c * distBetweenCols, r * distBetweenRows, 0})
                    Owner.AddEntity(copy).Layer = Layer
                    copies.Add(copy)
                Next
            Next
            Return copies.ToArray()
        End Function
        Public Overrides Sub Move(fromPoint As Object, toPoint As Object)
            Dim f = AcadEntity.ToPoint(fromPoint), t = AcadEntity.ToPoint(toPoint)
            For i = 0 To _coords.Length - 1
                _coords(i) += t(i Mod 2) - f(i Mod 2)
            Next
        End Sub
    End Class

    Public Class AcadText
        Inherits AcadEntity
        Private _ins(2) As Double
        Public Property TextString As String = ""
        Public Property Height As Double = 2.5
        Public Property Rotation As Double
        Public Property StyleName As String = "Standard"
        Public Property Alignment As Integer
        Public Property ScaleFactor As Double = 1
        Public Property InsertionPoint As Object
            Get
                Return _ins.Clone()
            End Get
            Set(value As Object)
                _ins = ToPoint(value)
            End Set
        End Property
        ''' <summary>
        ''' Stored in the insertion point here, so setting either moves both; the host keeps the
        ''' alignment point apart and uses it when the alignment is not left.
        ''' </summary>
        Public Property TextAlignmentPoint As Object
            Get
                Return _ins.Clone()
            End Get
            Set(value As Object)
                _ins = ToPoint(value)
            End Set
        End Property
        Public Overrides Function Describe() As String
            Return """" & TextString & """ at " & Fmt(_ins) & " height " & Height
        End Function
        Public Overrides Sub Move(fromPoint As Object, toPoint As Object)
            Dim f = AcadEntity.ToPoint(fromPoint), t = AcadEntity.ToPoint(toPoint)
            For i = 0 To 2
                _ins(i) += t(i) - f(i)
            Next
        End Sub
    End Class

    Public Class AcadBlockReference
        Inherits AcadEntity
        Private _ins(2) As Double
        Public Property Name As String
        ''' <summary>
        ''' Always Name here; in the host an anonymous dynamic block reference gives the name of its
        ''' original definition.
        ''' </summary>
        Public ReadOnly Property EffectiveName As String
            Get
                Return Name
            End Get
        End Property
        Public Property XScaleFactor As Double = 1
        Public Property YScaleFactor As Double = 1
        Public Property ZScaleFactor As Double = 1
        Public Property Rotation As Double
        Public Property InsertionPoint As Object
            Get
                Return _ins.Clone()
            End Get
            Set(value As Object)
                _ins = ToPoint(value)
            End Set
        End Property
        Public Overrides Function Describe() As String
            Return Name & " at " & Fmt(_ins) & " scale " & XScaleFactor
        End Function
        Public Overrides Sub Move(fromPoint As Object, toPoint As Object)
            Dim f = AcadEntity.ToPoint(fromPoint), t = AcadEntity.ToPoint(toPoint)
            For i = 0 To 2
                _ins(i) += t(i) - f(i)
            Next
        End Sub
    End Class

    Public Class AcadPViewport
        Inherits AcadEntity
        Private _center(2) As Double
        Public Property Width As Double
        Public Property Height As Double
        Public Property CustomScale As Double = 1
        Public Property StandardScale As Integer
        Public Property DisplayLocked As Boolean
        Public Property ViewportOn As Boolean
        Public Property Center As Object
            Get
                Return _center.Clone()
            End Get
            Set(value As Object)
                _center = ToPoint(value)
            End Set
        End Property
        Public Sub Display(status As Boolean)
            ViewportOn = status
        End Sub
        Public Overrides Function Describe() As String
            Return "center " & Fmt(_center) & " size " & Width & "x" & Height & " scale " & CustomScale & If(DisplayLocked, " locked", "")
        End Function
    End Class

    Public Class AcadRegion
        Inherits AcadEntity
        ''' <summary>
        ''' Settable and never computed here; in the host both are read-only and come from the
        ''' region's geometry.
        ''' </summary>
        Public Property Area As Double
        Public Property Perimeter As Double
        ''' <summary>The outline it was made from, x1,y1,x2,y2,…</summary>
        Public Property Outline As Double() = {}
        Public Overrides Function Describe() As String
            Return "area " & Math.Round(Area, 4) & " perimeter " & Math.Round(Perimeter, 4)
        End Function
    End Class

End Namespace
