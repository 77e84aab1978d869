' Stand-in for Microsoft Excel, reached by CreateObject("Excel.Application"): workbooks of cells with
' only the members that the plug-in calls. Cells are kept; a workbook made visible shows its sheets'
' cells as text on standard output; files are written and read back in a plain text form of its own
' (one "SHEET name" line a sheet, then "row<TAB>column<TAB>value" a cell).
Imports System.Runtime.InteropServices

Namespace Excel

    <ProgId("Excel.Application")>
    Public Class Application
        Private _visible As Boolean
        Public Property SheetsInNewWorkbook As Integer = 1
        Public Property DisplayAlerts As Boolean = True
        Public Property ScreenUpdating As Boolean = True
        Public ReadOnly Property Workbooks As Workbooks

        Public Sub New()
            Workbooks = New Workbooks(Me)
        End Sub

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        ''' <summary>Made visible, Excel shows its workbooks: each sheet's cells are printed.</summary>
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If value Then
                    For Each b As Workbook In Workbooks
                        Console.Out.Write(b.ToText())
                    Next
                End If
            End Set
        End Property

        Public ReadOnly Property ActiveWorkbook As Workbook
            Get
                ' The last workbook in the list, since Activate does nothing here; in Excel the
                ' active workbook follows Activate.
                Return Workbooks.Last
            End Get
        End Property

        Public Sub Quit()
            Workbooks.CloseAll()
        End Sub
    End Class

    Public Class Workbooks
        Implements IEnumerable
        Private ReadOnly list As New List(Of Workbook)
        Private ReadOnly app As Application

        ''' <summary>Every workbook opened or added in this process, newest last; tests read them.</summary>
        Public Shared ReadOnly Property All As New List(Of Workbook)

        Friend Sub New(app As Application)
            Me.app = app
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property

        Friend ReadOnly Property Last As Workbook
            Get
                Return If(list.Count = 0, Nothing, list(list.Count - 1))
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As Workbook
            Get
                Return list(index - 1)
            End Get
        End Property

        ''' <summary>
        ''' The template argument is ignored, so every new workbook is blank; Excel builds the
        ''' workbook from the given template.
        ''' </summary>
        Public Function Add(Optional template As Object = Nothing) As Workbook
            Dim b As New Workbook(Me, "Book" & (All.Count + 1))
            For i = 1 To Math.Max(1, app.SheetsInNewWorkbook)
                b.Worksheets.Add("Sheet" & i)
            Next
            list.Add(b)
            All.Add(b)
            If app.Visible Then ShowAtExit(b)
            Return b
        End Function

        ''' <summary>A workbook added while Excel is visible stays on screen: its cells as they are
        ''' when the process ends are printed then.</summary>
        Private Shared Sub ShowAtExit(b As Workbook)
            AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() Console.Out.Write(b.ToText())
        End Sub

        ''' <summary>Reads a workbook that this stand-in wrote; a missing file raises, as Excel does.</summary>
        Public Function Open(fileName As String, ParamArray rest As Object()) As Workbook
            If Not IO.File.Exists(fileName) Then Throw New COMException("'" & fileName & "' could not be found.")
            Dim b As New Workbook(Me, IO.Path.GetFileName(fileName)) With {.FullName = fileName}
            Dim sheet As Worksheet = Nothing
            For Each line In IO.File.ReadAllLines(fileName)
                If line.StartsWith("SHEET ") Then
                    sheet = b.Worksheets.Add(line.Substring(6))
                ElseIf sheet IsNot Nothing AndAlso line <> "" Then
                    Dim f = line.Split({vbTab}, 3, StringSplitOptions.None)
                    sheet.SetValue(CInt(f(0)), CInt(f(1)), If(f.Length > 2, f(2), ""))
                End If
            Next
            list.Add(b)
            All.Add(b)
            Return b
        End Function

        Friend Sub Remove(b As Workbook)
            list.Remove(b)
        End Sub

        Friend Sub CloseAll()
            list.Clear()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return list.ToArray().GetEnumerator()
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly owner As Workbooks
        Public Property Name As String
        Public Property FullName As String = ""
        Public Property Title As String = ""
        Public Property Subject As String = ""
        Public ReadOnly Property Worksheets As New Sheets()

        Friend Sub New(owner As Workbooks, name As String)
            Me.owner = owner
            Me.Name = name
        End Sub

        Public ReadOnly Property Sheets As Sheets
            Get
                Return Worksheets
            End Get
        End Property

        Public Sub SaveAs(fileName As Object, ParamArray rest As Object())
            FullName = CStr(fileName)
            Name = IO.Path.GetFileName(FullName)
            Save()
        End Sub

        Public Sub Save()
            Dim sb As New Text.StringBuilder()
            For Each s As Worksheet In Worksheets
                sb.Append("SHEET ").Append(s.Name).Append(vbLf)
                For Each c In s.Cells.Filled()
                    sb.Append(c.Key.Item1).Append(vbTab).Append(c.Key.Item2).Append(vbTab).Append(c.Value).Append(vbLf)
                Next
            Next
            IO.File.WriteAllText(FullName, sb.ToString())
        End Sub

        ''' <summary>
        ''' fileName is ignored here; Excel uses it as the name to save under when saveChanges is
        ''' True.
        ''' </summary>
        Public Sub Close(Optional saveChanges As Object = Nothing, Optional fileName As Object = Nothing)
            If saveChanges IsNot Nothing AndAlso CBool(saveChanges) AndAlso FullName <> "" Then Save()
            owner.Remove(Me)
        End Sub

        Public Sub Activate()
        End Sub

        ''' <summary>The workbook as Excel would show it: each sheet, then its cells row by row.</summary>
        Public Function ToText() As String
            Dim sb As New Text.StringBuilder()
            sb.AppendLine("== Excel " & Name & If(Title <> "", " (" & Title & ")", ""))
            For Each s As Worksheet In Worksheets
                sb.AppendLine("-- " & s.Name)
                Dim rows = s.Cells.Filled().GroupBy(Function(c) c.Key.Item1).OrderBy(Function(g) g.Key)
                For Each r In rows
                    sb.AppendLine(r.Key & ": " & String.Join(" | ", r.OrderBy(Function(c) c.Key.Item2).Select(Function(c) s.Computed(c.Value))))
                Next
            Next
            Return sb.ToString()
        End Function
    End Class

    Public Class Sheets
        Implements IEnumerable
        Private ReadOnly list As New List(Of Worksheet)

        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property

        ''' <summary>By one-based number or by name.</summary>
        Default Public ReadOnly Property Item(index As Object) As Worksheet
            Get
                ' A name with no sheet gives Nothing here, unlike Excel, which raises an error.
                If TypeOf index Is String Then Return list.Find(Function(s) s.Name = CStr(index))
                Return list(CInt(index) - 1)
            End Get
        End Property

        ''' <summary>
        ''' Takes a name where Excel's first argument is the sheet to insert before, and always
        ''' appends, where Excel inserts before the active sheet by default.
        ''' </summary>
        Public Function Add(Optional name As String = Nothing) As Worksheet
            Dim s As New Worksheet With {.Name = If(name, "Sheet" & (list.Count + 1))}
            list.Add(s)
            Return s
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return list.ToArray().GetEnumerator()
        End Function
    End Class

End Namespace
