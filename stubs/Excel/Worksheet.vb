' Stand-in for Microsoft Excel: a worksheet's cells and ranges. Formatting is kept but not shown.
Namespace Excel

    Public Class Worksheet
        Private ReadOnly values As New Dictionary(Of Tuple(Of Integer, Integer), Object)
        Public Property Name As String

        ''' <summary>The whole sheet: Cells(row, column) is one cell.</summary>
        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, 1048576, 16384)
            End Get
        End Property

        Public Function Range(cell1 As Object, Optional cell2 As Object = Nothing) As Range
            Dim a = ParseAddress(CStr(If(TypeOf cell1 Is Range, CType(cell1, Range).Address, cell1)))
            Dim b = If(cell2 Is Nothing, a, ParseAddress(CStr(If(TypeOf cell2 Is Range, CType(cell2, Range).Address, cell2))))
            Return New Range(Me, Math.Min(a.Item1, b.Item1), Math.Min(a.Item2, b.Item2), Math.Max(a.Item3, b.Item3), Math.Max(a.Item4, b.Item4))
        End Function

        ''' <summary>A row by number, or rows "1:1000".</summary>
        Public Function Rows(index As Object) As Range
            Dim parts = CStr(index).Split(":"c)
            Return New Range(Me, CInt(parts(0)), 1, CInt(parts(parts.Length - 1)), 16384)
        End Function

        ''' <summary>A column by number or letters ("B", "A:C").</summary>
        Public Function Columns(index As Object) As Range
            If TypeOf index Is String Then
                Dim parts = CStr(index).Split(":"c)
                Return New Range(Me, 1, ColumnNumber(parts(0)), 1048576, ColumnNumber(parts(parts.Length - 1)))
            End If
            Return New Range(Me, 1, CInt(index), 1048576, CInt(index))
        End Function

        Public ReadOnly Property UsedRange As Range
            Get
                If values.Count = 0 Then Return New Range(Me, 1, 1, 1, 1)
                Return New Range(Me, values.Keys.Min(Function(k) k.Item1), values.Keys.Min(Function(k) k.Item2),
                                 values.Keys.Max(Function(k) k.Item1), values.Keys.Max(Function(k) k.Item2))
            End Get
        End Property

        Public Sub Activate()
        End Sub

        Public Sub [Select]()
        End Sub

        Friend Function GetValue(row As Integer, column As Integer) As Object
            Dim v As Object = Nothing
            Return Computed(If(values.TryGetValue(Tuple.Create(row, column), v), v, Nothing))
        End Function

        ''' <summary>A formula's result: "=I2*F2/3.24" multiplies and divides cells and numbers from
        ''' left to right; any other value is itself.</summary>
        Friend Function Computed(v As Object) As Object
            ' Addition, subtraction, parentheses and functions are not evaluated here, unlike in
            ' Excel.
            Dim f = TryCast(v, String)
            If f Is Nothing OrElse Not f.StartsWith("=") Then Return v
            Dim parts = Text.RegularExpressions.Regex.Split(f.Substring(1), "([*/])")
            Dim factor = Function(t As String) As Double
                             Dim d As Double
                             If Double.TryParse(t, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, d) Then Return d
                             Dim a = ParseAddress(t.Trim())
                             Return Convert.ToDouble(If(GetValue(a.Item1, a.Item2), 0), Globalization.CultureInfo.InvariantCulture)
                         End Function
            Dim result = factor(parts(0))
            For i = 1 To parts.Length - 2 Step 2
                result = If(parts(i) = "*", result * factor(parts(i + 1)), result / factor(parts(i + 1)))
            Next
            Return result
        End Function

        Friend Sub SetValue(row As Integer, column As Integer, value As Object)
            Dim key = Tuple.Create(row, column)
            If value Is Nothing OrElse (TypeOf value Is String AndAlso CStr(value) = "") Then
                values.Remove(key)
            Else
                values(key) = value
            End If
        End Sub

        Friend Function FilledIn(r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer) As IEnumerable(Of KeyValuePair(Of Tuple(Of Integer, Integer), Object))
            Return values.Where(Function(kv) kv.Key.Item1 >= r1 AndAlso kv.Key.Item1 <= r2 AndAlso kv.Key.Item2 >= c1 AndAlso kv.Key.Item2 <= c2).
                OrderBy(Function(kv) kv.Key.Item1).ThenBy(Function(kv) kv.Key.Item2).ToList()
        End Function

        Friend Shared Function ColumnNumber(letters As String) As Integer
            Dim n = 0
            For Each ch In letters.ToUpperInvariant()
                If ch < "A"c OrElse ch > "Z"c Then Exit For
                n = n * 26 + (AscW(ch) - AscW("A"c) + 1)
            Next
            Return n
        End Function

        Friend Shared Function ColumnLetters(n As Integer) As String
            Dim s = ""
            While n > 0
                Dim m = (n - 1) Mod 26
                s = ChrW(AscW("A"c) + m) & s
                n = (n - 1) \ 26
            End While
            Return s
        End Function

        ''' <summary>"B3" or "A1:C4" as first row, first column, last row, last column.</summary>
        Private Shared Function ParseAddress(address As String) As Tuple(Of Integer, Integer, Integer, Integer)
            Dim parts = address.Replace("$", "").Split(":"c)
            Dim one = Function(p As String)
                          Dim letters = New String(p.TakeWhile(Function(c) Char.IsLetter(c)).ToArray())
                          Dim digits = p.Substring(letters.Length)
                          Return Tuple.Create(If(digits = "", 1, CInt(digits)), ColumnNumber(letters))
                      End Function
            Dim a = one(parts(0)), b = one(parts(parts.Length - 1))
            Return Tuple.Create(a.Item1, a.Item2, b.Item1, b.Item2)
        End Function
    End Class

    Public Class Range
        Private ReadOnly sheet As Worksheet
        Private ReadOnly r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer

        Friend Sub New(sheet As Worksheet, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer)
            Me.sheet = sheet : Me.r1 = r1 : Me.c1 = c1 : Me.r2 = r2 : Me.c2 = c2
        End Sub

        ''' <summary>Cells(row, column) counted from this range's top left cell; assigning to it sets
        ''' that cell's value, as Excel's default member does.</summary>
        Default Public Property Item(row As Integer, Optional column As Integer = 1) As Object
            Get
                Return New Range(sheet, r1 + row - 1, c1 + column - 1, r1 + row - 1, c1 + column - 1)
            End Get
            Set(value As Object)
                sheet.SetValue(r1 + row - 1, c1 + column - 1, If(TypeOf value Is Range, CType(value, Range).Value, value))
            End Set
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return Me
            End Get
        End Property

        ''' <summary>
        ''' Reading gives only the top left cell, where Excel returns a two-dimensional array for
        ''' several cells; writing stops after 10001 rows and 1001 columns, where Excel fills the
        ''' whole range.
        ''' </summary>
        Public Property Value As Object
            Get
                Return sheet.GetValue(r1, c1)
            End Get
            Set(v As Object)
                For r = r1 To Math.Min(r2, r1 + 10000)
                    For c = c1 To Math.Min(c2, c1 + 1000)
                        sheet.SetValue(r, c, v)
                    Next
                Next
            End Set
        End Property

        Public Property Value2 As Object
            Get
                Return Value
            End Get
            Set(v As Object)
                Value = v
            End Set
        End Property

        ''' <summary>
        ''' Plain ToString of the value, ignoring NumberFormat; Excel's Text is the cell's formatted
        ''' display text.
        ''' </summary>
        Public ReadOnly Property Text As String
            Get
                Return If(Value Is Nothing, "", Value.ToString())
            End Get
        End Property

        ''' <summary>
        ''' Gives a relative address such as "B3" or "A1:C4"; Excel's Address gives "$B$3" by
        ''' default.
        ''' </summary>
        Public ReadOnly Property Address As String
            Get
                Dim a = Worksheet.ColumnLetters(c1) & r1
                Return If(r1 = r2 AndAlso c1 = c2, a, a & ":" & Worksheet.ColumnLetters(c2) & r2)
            End Get
        End Property

        Public ReadOnly Property Row As Integer
            Get
                Return r1
            End Get
        End Property

        Public ReadOnly Property Column As Integer
            Get
                Return c1
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return (r2 - r1 + 1) * (c2 - c1 + 1)
            End Get
        End Property

        ''' <summary>
        ''' Only the range's first column, though its Count equals the number of rows; Excel's Rows
        ''' covers the whole range, and Columns below is likewise only the first row here.
        ''' </summary>
        Public ReadOnly Property Rows As Range
            Get
                Return New Range(sheet, r1, c1, r2, c1)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(sheet, r1, c1, r1, c2)
            End Get
        End Property

        Friend Function Filled() As IEnumerable(Of KeyValuePair(Of Tuple(Of Integer, Integer), Object))
            Return sheet.FilledIn(r1, c1, r2, c2)
        End Function

        ' Formatting: kept, not shown.
        Public Property NumberFormatLocal As Object
        Public Property NumberFormat As Object
        Public Property ColumnWidth As Object
        Public Property RowHeight As Object
        Public Property HorizontalAlignment As Object
        Public Property VerticalAlignment As Object
        Public Property WrapText As Object
        ''' <summary>
        ''' Formatting is stored on this Range object, and Worksheet builds a new Range on each
        ''' call, so a setting is not seen through another Range for the same cells, unlike in
        ''' Excel.
        ''' </summary>
        Public ReadOnly Property Font As New Font()
        Public ReadOnly Property Interior As New Interior()

        Public Sub Merge()
        End Sub

        Public Sub AutoFit()
        End Sub

        Public Sub [Select]()
        End Sub
    End Class

    Public Class Font
        Public Property Name As Object
        Public Property Size As Object
        Public Property Bold As Object
        Public Property ColorIndex As Object
    End Class

    Public Class Interior
        Public Property ColorIndex As Object
        Public Property Color As Object
    End Class

End Namespace
