' Stand-in for the CAD host: a layer of the in-memory drawing.
Namespace Autodesk.AutoCAD.Interop.Common

    Public Class AcadLayer
        Inherits AcadObject
        Private _name As String
        ''' <summary>Renaming refuses layer 0, an empty name and a name already in use, as the host does;
        ''' the objects on the layer go with it.</summary>
        Public Property Name As String
            Get
                Return _name
            End Get
            Set(value As String)
                If Document IsNot Nothing AndAlso _name IsNot Nothing Then
                    If Not String.Equals(_name, value, StringComparison.OrdinalIgnoreCase) AndAlso
                        (_name = "0" OrElse String.IsNullOrEmpty(value) OrElse Document.Layers.Find(value) IsNot Nothing) Then Throw New ArgumentException("Invalid or duplicate layer name: " & value)
                    For Each e In Objects()
                        e.Layer = value
                    Next
                End If
                _name = value
            End Set
        End Property
        Public Property color As AcColor = AcColor.acWhite
        Public Property Linetype As String = "Continuous"
        Public Property LayerOn As Boolean = True
        Public Property Freeze As Boolean
        Public Property Lock As Boolean
        Public Property Plottable As Boolean = True
        Public Property Description As String = ""
        Public Property Lineweight As Integer = -3
        ''' <summary>
        ''' Starts as Nothing and is not tied to color in this stub; the host always returns a color
        ''' object, and setting either changes the other.
        ''' </summary>
        Public Property TrueColor As AcadAcCmColor

        Public Overrides ReadOnly Property ObjectName As String
            Get
                Return "AcDbLayerTableRecord"
            End Get
        End Property

        Public Overrides Sub Delete()
            If Document IsNot Nothing Then
                If Document.ActiveLayer Is Me Then Throw New InvalidOperationException("Object is referenced: current layer")
                If String.Equals(Name, "0", StringComparison.OrdinalIgnoreCase) Then Throw New InvalidOperationException("Layer 0 can't be deleted")
                If Objects().Any() Then Throw New InvalidOperationException("Object is referenced: objects on the layer")
                Document.Layers.Remove(Me)
            End If
            MyBase.Delete()
        End Sub

        ''' <summary>The objects on this layer, in model space, paper space and block definitions.</summary>
        Private Function Objects() As List(Of AcadEntity)
            Return Document.Blocks.Cast(Of AcadBlock)().SelectMany(Function(b) b.Cast(Of AcadEntity)()).
                Where(Function(e) String.Equals(e.Layer, _name, StringComparison.OrdinalIgnoreCase)).ToList()
        End Function
    End Class

    Public Class AcadAcCmColor
        Public Property ColorIndex As AcColor
        Public Property ColorMethod As Integer
        Public Property Red As Integer
        Public Property Green As Integer
        Public Property Blue As Integer
        ''' <summary>
        ''' Only the three components are stored; the host's SetRGB also switches the color method
        ''' to RGB.
        ''' </summary>
        Public Sub SetRGB(r As Integer, g As Integer, b As Integer)
            Red = r : Green = g : Blue = b
        End Sub
    End Class

End Namespace
