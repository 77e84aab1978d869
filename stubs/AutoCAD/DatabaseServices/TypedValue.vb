' Stand-in for the CAD host: DXF-coded values used by selection filters.
Namespace Autodesk.AutoCAD.DatabaseServices

    Public Enum DxfCode
        Start = 0
        Text = 1
        BlockName = 2
        LayerName = 8
        [Operator] = -4
        Color = 62
    End Enum

    Public Structure TypedValue
        Public ReadOnly Property TypeCode As Short
        Public ReadOnly Property Value As Object
        Public Sub New(typeCode As Integer, Optional value As Object = Nothing)
            Me.TypeCode = CShort(typeCode)
            Me.Value = value
        End Sub
    End Structure

End Namespace
