' Stand-in for the CAD host: Autodesk.AutoCAD.EditorInput. Prompts read the user's answers from the
' stand-in's command line; selections filter the drawing's entities.
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Host
Imports Autodesk.AutoCAD.Interop.Common

Namespace Autodesk.AutoCAD.EditorInput

    Public Enum PromptStatus
        None = 5000
        Modeless = 5027
        Other = -5003
        OK = 5100
        Keyword = -5005
        Cancel = -5002
        [Error] = -5001
    End Enum

    Public Class PromptOptions
        Public Property Message As String = ""
        Public Property AllowNone As Boolean
        Public Sub New()
        End Sub
        Public Sub New(message As String)
            Me.Message = message
        End Sub
    End Class

    Public Class PromptPointOptions
        Inherits PromptOptions
        Public Property BasePoint As Point3d
        Public Property UseBasePoint As Boolean
        Public Property UseDashedLine As Boolean
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class PromptStringOptions
        Inherits PromptOptions
        Public Property AllowSpaces As Boolean
        Public Property DefaultValue As String = ""
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class PromptEntityOptions
        Inherits PromptOptions
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
        Public Sub SetRejectMessage(message As String)
        End Sub
        ''' <summary>
        ''' Empty body: GetEntity returns any entity whose handle is typed, unlike AutoCAD, which
        ''' refuses picks of classes that were not allowed.
        ''' </summary>
        Public Sub AddAllowedClass(type As Type, exactMatch As Boolean)
        End Sub
    End Class

    Public Class PromptSelectionOptions
        Public Property MessageForAdding As String = ""
        Public Property MessageForRemoval As String = ""
        Public Property SingleOnly As Boolean
        Public Property AllowDuplicates As Boolean
        Public Property RejectObjectsOnLockedLayers As Boolean
    End Class

    Public Class PromptResult
        Public Property Status As PromptStatus
        Public Property StringResult As String = ""
    End Class

    Public Class PromptPointResult
        Inherits PromptResult
        Public Property Value As Point3d
    End Class

    Public Class PromptEntityResult
        Inherits PromptResult
        Public Property ObjectId As ObjectId
        Public Property PickedPoint As Point3d
    End Class

    Public Class PromptDoubleResult
        Inherits PromptResult
        Public Property Value As Double
    End Class

    Public Class PromptSelectionResult
        Public Property Status As PromptStatus
        Public Property Value As SelectionSet
    End Class

    Public Class SelectedObject
        Public ReadOnly Property ObjectId As ObjectId
        Public Sub New(id As ObjectId)
            ObjectId = id
        End Sub
    End Class

    Public Class SelectionSet
        Implements IEnumerable
        Private ReadOnly ids As List(Of ObjectId)
        Public Sub New(ids As List(Of ObjectId))
            Me.ids = ids
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return ids.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As SelectedObject
            Get
                Return New SelectedObject(ids(index))
            End Get
        End Property
        Public Function GetObjectIds() As ObjectId()
            Return ids.ToArray()
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return ids.ConvertAll(Function(i) New SelectedObject(i)).GetEnumerator()
        End Function
    End Class

    Public Class SelectionFilter
        Public ReadOnly Property Values As TypedValue()
        Public Sub New(values As TypedValue())
            Me.Values = values
        End Sub

        ''' <summary>Entity kinds (DXF 0, with &lt;or … or&gt;), block names (DXF 2) and layers (DXF 8), as the host filters.</summary>
        Friend Function Accepts(e As AcadEntity) As Boolean
            Dim kinds As New List(Of String), layers As New List(Of String), blocks As New List(Of String)
            ' Only DXF codes 0, 2 and 8 are read, and colour (62) and -4 operator groups are
            ' ignored; entity and block names must match exactly. AutoCAD applies every code and
            ' the operators, and takes wildcards in names.
            For Each v In Values
                Select Case v.TypeCode
                    Case DxfCode.Start : kinds.AddRange(CStr(v.Value).Split(","c))
                    Case DxfCode.LayerName : layers.AddRange(CStr(v.Value).Split(","c))
                    Case DxfCode.BlockName : blocks.AddRange(CStr(v.Value).Split(","c))
                End Select
            Next
            If blocks.Count > 0 AndAlso Not (TypeOf e Is AcadBlockReference AndAlso blocks.Exists(Function(b) String.Equals(b.Trim(), CType(e, AcadBlockReference).Name, StringComparison.OrdinalIgnoreCase))) Then Return False
            If kinds.Count > 0 AndAlso Not kinds.Exists(Function(k) String.Equals(k.Trim(), DxfName(e), StringComparison.OrdinalIgnoreCase)) Then Return False
            If layers.Count > 0 AndAlso Not layers.Exists(Function(l) Microsoft.VisualBasic.CompilerServices.LikeOperator.LikeString(e.Layer, l.Trim().Replace("#", "[#]"), CompareMethod.Text)) Then Return False
            Return True
        End Function

        Public Shared Function DxfName(e As AcadEntity) As String
            Select Case True
                Case TypeOf e Is AcadLWPolyline : Return "LWPOLYLINE"
                Case TypeOf e Is AcadBlockReference : Return "INSERT"
                Case TypeOf e Is AcadText : Return "TEXT"
                Case TypeOf e Is AcadPViewport : Return "VIEWPORT"
                Case TypeOf e Is AcadDimension : Return "DIMENSION"
            End Select
            Return e.GetType().Name.Replace("Acad", "").ToUpperInvariant()
        End Function
    End Class

    Public Class Editor
        Private ReadOnly doc As ApplicationServices.Document

        Friend Sub New(doc As ApplicationServices.Document)
            Me.doc = doc
        End Sub

        Public ReadOnly Property Document As ApplicationServices.Document
            Get
                Return doc
            End Get
        End Property

        Public Sub WriteMessage(message As String, ParamArray parameter As Object())
            CommandLine.Write(If(parameter IsNot Nothing AndAlso parameter.Length > 0, String.Format(message, parameter), message))
        End Sub

        ''' <summary>
        ''' Does nothing here; in AutoCAD it regenerates the drawing.
        ''' </summary>
        Public Sub Regen()
        End Sub

        Public Sub UpdateScreen()
        End Sub

        Public Function GetPoint(message As String) As PromptPointResult
            Return GetPoint(New PromptPointOptions(message))
        End Function

        Public Function GetPoint(options As PromptPointOptions) As PromptPointResult
            ' AllowNone and the base point are ignored. An empty line or the end of input gives
            ' None, and any other text that is not a point gives Cancel, where AutoCAD prompts
            ' again.
            Dim answer = CommandLine.Ask(options.Message)
            Dim p = CommandLine.ParsePoint(answer)
            If p Is Nothing Then Return New PromptPointResult With {.Status = If(answer = "", PromptStatus.None, PromptStatus.Cancel)}
            Return New PromptPointResult With {.Status = PromptStatus.OK, .Value = New Point3d(p)}
        End Function

        Public Function GetString(message As String) As PromptResult
            Return GetString(New PromptStringOptions(message))
        End Function

        Public Function GetString(options As PromptStringOptions) As PromptResult
            ' AllowSpaces is ignored, so the whole line comes back; AutoCAD ends the input at a
            ' space unless spaces are allowed.
            Dim answer = CommandLine.Ask(options.Message)
            If answer Is Nothing Then Return New PromptResult With {.Status = PromptStatus.Cancel}
            Return New PromptResult With {.Status = PromptStatus.OK, .StringResult = If(answer = "", options.DefaultValue, answer)}
        End Function

        Public Function GetDouble(message As String) As PromptDoubleResult
            Dim answer = CommandLine.Ask(message)
            ' Text that is not numeric gives Cancel, where AutoCAD asks again.
            If Not IsNumeric(answer) Then Return New PromptDoubleResult With {.Status = PromptStatus.Cancel}
            Return New PromptDoubleResult With {.Status = PromptStatus.OK, .Value = CDbl(answer)}
        End Function

        Public Function GetEntity(message As String) As PromptEntityResult
            Return GetEntity(New PromptEntityOptions(message))
        End Function

        Public Function GetEntity(options As PromptEntityOptions) As PromptEntityResult
            Dim answer = CommandLine.Ask(options.Message)
            Dim e = CommandLine.FindByHandle(doc.GetAcadDocument(), answer)
            If e Is Nothing Then Return New PromptEntityResult With {.Status = PromptStatus.Cancel}
            ' PickedPoint stays at the origin, unlike AutoCAD, which gives the point that was
            ' picked.
            Return New PromptEntityResult With {.Status = PromptStatus.OK, .ObjectId = e.ManagedId}
        End Function

        ''' <summary>Objects picked by handle, one a line, until an empty line; "all" takes every
        ''' object of the current space. Those the filter refuses are left out.</summary>
        Public Function GetSelection(options As PromptSelectionOptions, filter As SelectionFilter) As PromptSelectionResult
            Dim ids As New List(Of ObjectId)
            Do
                ' AllowDuplicates and RejectObjectsOnLockedLayers are not applied, so objects on
                ' locked layers are taken.
                Dim answer = CommandLine.Ask(If(ids.Count = 0, If(options?.MessageForAdding, "Select objects:"), "Select objects:"))
                If String.IsNullOrEmpty(answer) Then Exit Do
                If String.Equals(answer, "all", StringComparison.OrdinalIgnoreCase) Then
                    For Each e As AcadEntity In CurrentSpace()
                        If filter Is Nothing OrElse filter.Accepts(e) Then ids.Add(e.ManagedId)
                    Next
                    Exit Do
                End If
                For Each handle In answer.Split({","c, " "c}, StringSplitOptions.RemoveEmptyEntries)
                    Dim e = CommandLine.FindByHandle(doc.GetAcadDocument(), handle)
                    If e IsNot Nothing AndAlso (filter Is Nothing OrElse filter.Accepts(e)) AndAlso Not ids.Contains(e.ManagedId) Then ids.Add(e.ManagedId)
                Next
                If options IsNot Nothing AndAlso options.SingleOnly Then Exit Do
            Loop
            If ids.Count = 0 Then Return New PromptSelectionResult With {.Status = PromptStatus.Error}
            Return New PromptSelectionResult With {.Status = PromptStatus.OK, .Value = New SelectionSet(ids)}
        End Function

        Public Function GetSelection(options As PromptSelectionOptions) As PromptSelectionResult
            Return GetSelection(options, Nothing)
        End Function

        Public Function GetSelection(filter As SelectionFilter) As PromptSelectionResult
            Return GetSelection(Nothing, filter)
        End Function

        Public Function GetSelection() As PromptSelectionResult
            Return GetSelection(Nothing, Nothing)
        End Function

        ''' <summary>Every entity of the drawing (model and paper space) that the filter takes.</summary>
        Public Function SelectAll(filter As SelectionFilter) As PromptSelectionResult
            Dim ids As New List(Of ObjectId)
            For Each l As AcadLayout In doc.GetAcadDocument().Layouts
                For Each e As AcadEntity In l.Block
                    If filter Is Nothing OrElse filter.Accepts(e) Then ids.Add(e.ManagedId)
                Next
            Next
            If ids.Count = 0 Then Return New PromptSelectionResult With {.Status = PromptStatus.Error}
            Return New PromptSelectionResult With {.Status = PromptStatus.OK, .Value = New SelectionSet(ids)}
        End Function

        Public Function SelectAll() As PromptSelectionResult
            Return SelectAll(Nothing)
        End Function

        Private Function CurrentSpace() As AcadBlock
            Dim d = doc.GetAcadDocument()
            Return d.ActiveLayout.Block
        End Function
    End Class

End Namespace
