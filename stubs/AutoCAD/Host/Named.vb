' Stand-in for the CAD host: how its collections find an item by name or by index, and where an
' item added at a position goes.
Namespace Autodesk.AutoCAD.Host

    Public Module Named
        ''' <summary>The item of that name, case ignored, or Nothing.</summary>
        Public Function FindIn(Of T)(items As List(Of T), name As String, nameOfItem As Func(Of T, String)) As T
            Return items.Find(Function(i) String.Equals(nameOfItem(i), name, StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>By name, which raises when it is missing, as the host does, or by zero-based index.</summary>
        Public Function ItemIn(Of T As Class)(items As List(Of T), index As Object, nameOfItem As Func(Of T, String)) As T
            If TypeOf index Is String Then
                Dim found = FindIn(items, CStr(index), nameOfItem)
                If found Is Nothing Then Throw New ArgumentException("Key not found: " & CStr(index))
                Return found
            End If
            Return items(CInt(index))
        End Function

        ''' <summary>Where an item added at that position goes, as the host takes it: a number is
        ''' kept within the list, so one past the end appends; anything else appends.</summary>
        Public Function PositionIn(count As Integer, index As Object) As Integer
            If index IsNot Nothing AndAlso IsNumeric(index) Then Return Math.Max(0, Math.Min(CInt(index), count))
            Return count
        End Function
    End Module

End Namespace
