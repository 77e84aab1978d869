' Stand-in for the CAD host: more entity kinds of the in-memory drawing (COM view): arcs, circles,
' ellipses, points, dimensions and tables.
Namespace Autodesk.AutoCAD.Interop.Common

    Public Class AcadCircle
        Inherits AcadEntity
        Public Property Center As Object = New Double() {0, 0, 0}
        Public Property Radius As Double
        ''' <summary>
        ''' Read-only here; in the host a circle's Area and Circumference can also be set, which
        ''' changes its radius.
        ''' </summary>
        Public ReadOnly Property Area As Double
            Get
                Return Math.PI * Radius * Radius
            End Get
        End Property
        Public ReadOnly Property Circumference As Double
            Get
                Return 2 * Math.PI * Radius
            End Get
        End Property
        Public Overrides Function Describe() As String
            Return "center " & Fmt(ToPoint(Center)) & " radius " & Radius
        End Function
    End Class

    Public Class AcadArc
        Inherits AcadEntity
        Public Property Center As Object = New Double() {0, 0, 0}
        Public Property Radius As Double
        Public Property StartAngle As Double
        Public Property EndAngle As Double
        Public ReadOnly Property TotalAngle As Double
            Get
                Dim a = EndAngle - StartAngle
                Return If(a < 0, a + 2 * Math.PI, a)
            End Get
        End Property
        Public ReadOnly Property ArcLength As Double
            Get
                Return Radius * TotalAngle
            End Get
        End Property
        ''' <summary>The area between the arc and its chord.</summary>
        Public ReadOnly Property Area As Double
            Get
                Return Radius * Radius * (TotalAngle - Math.Sin(TotalAngle)) / 2
            End Get
        End Property
        Public ReadOnly Property StartPoint As Object
            Get
                Dim c = ToPoint(Center)
                Return New Double() {c(0) + Radius * Math.Cos(StartAngle), c(1) + Radius * Math.Sin(StartAngle), c(2)}
            End Get
        End Property
        Public ReadOnly Property EndPoint As Object
            Get
                Dim c = ToPoint(Center)
                Return New Double() {c(0) + Radius * Math.Cos(EndAngle), c(1) + Radius * Math.Sin(EndAngle), c(2)}
            End Get
        End Property
        Public Overrides Function Describe() As String
            Return "center " & Fmt(ToPoint(Center)) & " radius " & Radius
        End Function
    End Class

    Public Class AcadEllipse
        Inherits AcadEntity
        Public Property Center As Object = New Double() {0, 0, 0}
        Public Property MajorRadius As Double
        Public Property MinorRadius As Double
        Public ReadOnly Property RadiusRatio As Double
            Get
                Return If(MajorRadius = 0, 0, MinorRadius / MajorRadius)
            End Get
        End Property
        Public ReadOnly Property Area As Double
            Get
                Return Math.PI * MajorRadius * MinorRadius
            End Get
        End Property
        ''' <summary>A whole ellipse starts and ends at the end of its major axis.</summary>
        Public ReadOnly Property StartPoint As Object
            Get
                Dim c = ToPoint(Center)
                Return New Double() {c(0) + MajorRadius, c(1), c(2)}
            End Get
        End Property
        Public Overrides Function Describe() As String
            Return "center " & Fmt(ToPoint(Center)) & " radii " & MajorRadius & "," & MinorRadius
        End Function
    End Class

    Public Class AcadPoint
        Inherits AcadEntity
        Public Property Coordinates As Object = New Double() {0, 0, 0}
        Public Overrides Function Describe() As String
            Return "at " & Fmt(ToPoint(Coordinates))
        End Function
    End Class

    Public Class AcadDimension
        Inherits AcadEntity
        Public Property ExtLine1Point As Object = New Double() {0, 0, 0}
        Public Property ExtLine2Point As Object = New Double() {0, 0, 0}
        Public Property TextPosition As Object = New Double() {0, 0, 0}
        Public Property ScaleFactor As Double = 1
        Public Property LinearScaleFactor As Double = 1
        Public Overridable ReadOnly Property Measurement As Double
            Get
                Dim a = ToPoint(ExtLine1Point), b = ToPoint(ExtLine2Point)
                Return Math.Sqrt((b(0) - a(0)) ^ 2 + (b(1) - a(1)) ^ 2 + (b(2) - a(2)) ^ 2)
            End Get
        End Property
        Public Overrides Function Describe() As String
            Return "from " & Fmt(ToPoint(ExtLine1Point)) & " to " & Fmt(ToPoint(ExtLine2Point)) & " measurement " & Math.Round(Measurement, 4)
        End Function
    End Class

    Public Class AcadDimAligned
        Inherits AcadDimension
    End Class

    ''' <summary>A dimension measured along a fixed angle (0 horizontal).</summary>
    Public Class AcadDimRotated
        Inherits AcadDimension
        Public Property Rotation As Double
        Public Overrides ReadOnly Property Measurement As Double
            Get
                Dim a = ToPoint(ExtLine1Point), b = ToPoint(ExtLine2Point)
                Return Math.Abs((b(0) - a(0)) * Math.Cos(Rotation) + (b(1) - a(1)) * Math.Sin(Rotation))
            End Get
        End Property
    End Class

    Public Class AcadTable
        Inherits AcadEntity
        Public Property Rows As Integer
        Public Property Columns As Integer
        Public Property InsertionPoint As Object = New Double() {0, 0, 0}
        Public Property RowHeight As Double
        Public Property ColumnWidth As Double
        ''' <summary>The cells' texts by row and column.</summary>
        Public ReadOnly Property Texts As New Dictionary(Of String, String)
        Public Function GetText(row As Integer, column As Integer) As String
            Dim t As String = Nothing
            Return If(Texts.TryGetValue(row & "," & column, t), t, "")
        End Function
        ''' <summary>
        ''' Any row and column are stored here, even outside Rows and Columns, while the host raises
        ''' for a cell that doesn't exist.
        ''' </summary>
        Public Sub SetText(row As Integer, column As Integer, text As String)
            Texts(row & "," & column) = text
        End Sub
        Public Overrides Function Describe() As String
            Dim sb As New Text.StringBuilder(Rows & "x" & Columns & " at " & Fmt(ToPoint(InsertionPoint)))
            For r = 0 To Rows - 1
                Dim cells As New List(Of String)
                For c = 0 To Columns - 1
                    cells.Add(GetText(r, c))
                Next
                sb.Append(" [" & String.Join(" | ", cells) & "]")
            Next
            Return sb.ToString()
        End Function
    End Class

End Namespace
