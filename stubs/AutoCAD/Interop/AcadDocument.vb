' Stand-in for the CAD host: a drawing (COM view). Its managed view is ApplicationServices.Document;
' both read and write the same data.
Imports Autodesk.AutoCAD.Interop.Common

Namespace Autodesk.AutoCAD.Interop

    Public Class AcadDocument
        Inherits AcadObject

        ''' <summary>
        ''' Only these system variables exist, so GetVariable raises for any other, while the real
        ''' drawing has many more.
        ''' </summary>
        Private ReadOnly vars As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase) From {
            {"LTSCALE", 1.0}, {"PSLTSCALE", 1}, {"DIMSCALE", 1.0}, {"TILEMODE", 1}, {"MENUBAR", 0},
            {"CLAYER", "0"}, {"FILEDIA", 1}, {"CMDECHO", 1}, {"LUNITS", 2}, {"INSUNITS", 4},
            {"DIMLFAC", 1.0}, {"MEASUREMENT", 1}, {"OSMODE", 0}, {"ORTHOMODE", 0}}

        Public Property Name As String
        Public Property Path As String = ""
        Public ReadOnly Property Layers As AcadLayers
        Public ReadOnly Property Linetypes As AcadLineTypes
        Public ReadOnly Property Blocks As AcadBlocks
        Public ReadOnly Property Layouts As AcadLayouts
        Public ReadOnly Property Utility As AcadUtility
        Public ReadOnly Property Plot As AcadPlot
        Public Property ActivePViewport As AcadPViewport
        Public Property MSpace As Boolean
        Public Property ReadOnlyDocument As Boolean
        Private _activeLayer As AcadLayer
        Private _activeLayout As AcadLayout
        Private _lastPaperLayout As AcadLayout
        Private _limits As Double() = {0, 0, 420, 297}

        Public Sub New(name As String)
            Me.Name = name
            Document = Me
            Layers = New AcadLayers(Me)
            Linetypes = New AcadLineTypes(Me)
            Blocks = New AcadBlocks(Me)
            Layouts = New AcadLayouts(Me)
            Utility = New AcadUtility(Me)
            Plot = New AcadPlot(Me)
            _activeLayer = Layers.Add("0")
            Layouts.Add("Model")
            Layouts.Add("Layout1")
            _activeLayout = Layouts.Item("Model")
        End Sub

        Public ReadOnly Property Application As AcadApplication
            Get
                Return AcadApplication.Instance
            End Get
        End Property

        Public ReadOnly Property FullName As String
            Get
                Return If(Path = "", Name, IO.Path.Combine(Path, Name))
            End Get
        End Property

        Public Property ActiveLayer As AcadLayer
            Get
                Return _activeLayer
            End Get
            Set(value As AcadLayer)
                If value Is Nothing Then Throw New ArgumentNullException(NameOf(value))
                If value.Freeze Then Throw New InvalidOperationException("A frozen layer can't be made current")
                _activeLayer = value
                vars("CLAYER") = value.Name
            End Set
        End Property

        Public Property ActiveLayout As AcadLayout
            Get
                Return _activeLayout
            End Get
            Set(value As AcadLayout)
                _activeLayout = value
                If Not value.ModelType Then _lastPaperLayout = value
                vars("TILEMODE") = If(value.ModelType, 1, 0)
            End Set
        End Property

        Public Property ActiveSpace As AcActiveSpace
            Get
                Return If(_activeLayout.ModelType, AcActiveSpace.acModelSpace, AcActiveSpace.acPaperSpace)
            End Get
            Set(value As AcActiveSpace)
                If value = AcActiveSpace.acModelSpace Then
                    ActiveLayout = Layouts.Item("Model")
                ElseIf _activeLayout.ModelType Then
                    ActiveLayout = LastPaperLayout()
                End If
            End Set
        End Property

        Public ReadOnly Property ModelSpace As AcadModelSpace
            Get
                Return CType(Layouts.Item("Model").Block, AcadModelSpace)
            End Get
        End Property

        Public ReadOnly Property PaperSpace As AcadPaperSpace
            Get
                Dim l = If(_activeLayout.ModelType, LastPaperLayout(), _activeLayout)
                Return CType(l.Block, AcadPaperSpace)
            End Get
        End Property

        ''' <summary>Paper space is the layout that was last active, as the host returns to it.</summary>
        Private Function LastPaperLayout() As AcadLayout
            If _lastPaperLayout IsNot Nothing AndAlso Layouts.Cast(Of AcadLayout)().Contains(_lastPaperLayout) Then Return _lastPaperLayout
            Return Layouts.Item(1)
        End Function

        Public Property Limits As Object
            Get
                Return _limits.Clone()
            End Get
            Set(value As Object)
                Dim a = CType(value, Array)
                For i = 0 To 3
                    _limits(i) = CDbl(a.GetValue(i))
                Next
            End Set
        End Property

        Public Function GetVariable(name As String) As Object
            Dim v As Object = Nothing
            If vars.TryGetValue(name, v) Then Return v
            Throw New ArgumentException("Unknown system variable " & name)
        End Function

        Public Sub SetVariable(name As String, value As Object)
            ' Any name and value is stored without checks, whereas the real SetVariable rejects
            ' unknown or read-only variables and bad values.
            vars(name) = value
            If String.Equals(name, "CLAYER", StringComparison.OrdinalIgnoreCase) Then _activeLayer = Layers.Item(CStr(value))
        End Sub

        ''' <summary>Text for the host's command line: the stand-in's command line takes it.</summary>
        Public Sub SendCommand(command As String)
            Autodesk.AutoCAD.Host.CommandLine.Send(command)
        End Sub

        ''' <summary>
        ''' Does nothing here; the real Regen regenerates the drawing.
        ''' </summary>
        Public Sub Regen(whichViewports As AcRegenType)
        End Sub

        Public Sub Activate()
            AcadApplication.Instance.Documents.ActiveDocument = Me
        End Sub

        Public Sub Save()
            SaveAs(FullName)
        End Sub

        Public Sub SaveAs(fullFileName As String, Optional saveAsType As Object = Nothing, Optional securityParams As Object = Nothing)
            ' The save type and security settings are ignored, and the plain text form is written
            ' instead of a real drawing file.
            Autodesk.AutoCAD.Host.DrawingFile.Write(Me, fullFileName)
            Name = IO.Path.GetFileName(fullFileName)
            Path = IO.Path.GetDirectoryName(fullFileName)
        End Sub

        Public Sub Close(Optional saveChanges As Object = Nothing, Optional fileName As Object = Nothing)
            ' Both arguments are ignored, so nothing is saved on close, unlike the real Close with
            ' saveChanges set to true.
            AcadApplication.Instance.Documents.Remove(Me)
        End Sub
    End Class

End Namespace
