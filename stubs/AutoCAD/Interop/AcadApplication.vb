' Stand-in for the CAD host: the application object (COM view), holding the documents, the menu
' groups with the menu bar, and the preferences.
Imports Autodesk.AutoCAD.Interop.Common

Namespace Autodesk.AutoCAD.Interop

    Public Class AcadApplication
        Public Shared ReadOnly Property Instance As New AcadApplication()

        Public ReadOnly Property Documents As New AcadDocuments()
        Public ReadOnly Property MenuBar As New AcadMenuBar()
        Public ReadOnly Property MenuGroups As AcadMenuGroups
        Public ReadOnly Property Preferences As New AcadPreferences()
        Public Property Visible As Boolean = True

        Public Sub New()
            MenuGroups = New AcadMenuGroups(MenuBar)
        End Sub
        Public Property WindowState As Integer
        Public ReadOnly Property Name As String = "AutoCAD"
        ''' <summary>
        ''' A fixed string here; the real property reports the release that is running.
        ''' </summary>
        Public ReadOnly Property Version As String = "24.0s (LMS Tech)"
        Public ReadOnly Property FullName As String = "acad.exe"

        Public ReadOnly Property ActiveDocument As AcadDocument
            Get
                Return Documents.ActiveDocument
            End Get
        End Property

        ''' <summary>Views are the host's renderer: the stand-in keeps only the last zoom asked.</summary>
        Public Property LastZoom As String = ""

        Public Sub ZoomCenter(center As Object, magnify As Double)
            LastZoom = "center " & String.Join(",", CType(center, Array).Cast(Of Object)()) & " " & magnify
        End Sub

        Public Sub ZoomExtents()
            LastZoom = "extents"
        End Sub

        Public Sub ZoomAll()
            LastZoom = "all"
        End Sub

        ''' <summary>Scaled relative to paper space inside a layout's viewport, the zoom is that viewport's scale.</summary>
        Public Sub ZoomScaled(scale As Double, scaleType As AcZoomScaleType)
            LastZoom = "scaled " & scale & " " & scaleType.ToString()
            Dim doc = ActiveDocument
            If scaleType <> AcZoomScaleType.acZoomScaledRelativePSpace OrElse doc Is Nothing OrElse Not doc.MSpace OrElse doc.ActiveLayout.ModelType Then Return
            Dim vp = doc.ActivePViewport
            If vp Is Nothing OrElse vp.Owner IsNot doc.ActiveLayout.Block Then vp = doc.ActiveLayout.Block.Cast(Of Object)().OfType(Of AcadPViewport)().FirstOrDefault()
            If vp IsNot Nothing Then vp.CustomScale = scale
        End Sub

        ''' <summary>
        ''' The corners are ignored and only the kind of zoom is kept.
        ''' </summary>
        Public Sub ZoomWindow(lowerLeft As Object, upperRight As Object)
            LastZoom = "window"
        End Sub

        ''' <summary>
        ''' Does nothing here, whereas the real Update redraws the object on screen.
        ''' </summary>
        Public Sub Update()
        End Sub

        ''' <summary>
        ''' Does nothing here; the real Quit closes the application.
        ''' </summary>
        Public Sub Quit()
        End Sub
    End Class

    Public Class AcadDocuments
        Implements IEnumerable
        Private ReadOnly list As New List(Of AcadDocument)
        Private _active As AcadDocument

        Public Property ActiveDocument As AcadDocument
            Get
                Return _active
            End Get
            Set(value As AcadDocument)
                If Not list.Contains(value) Then list.Add(value)
                _active = value
            End Set
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property

        Public Function Item(index As Object) As AcadDocument
            ' A name that is not found gives Nothing here, whereas the real collection raises an
            ' error.
            If TypeOf index Is String Then Return list.Find(Function(d) String.Equals(d.Name, CStr(index), StringComparison.OrdinalIgnoreCase))
            Return list(CInt(index))
        End Function

        ''' <summary>A new drawing, from a template file when one is named.</summary>
        Public Function Add(Optional templateName As Object = Nothing) As AcadDocument
            Dim doc As New AcadDocument("Drawing" & (list.Count + 1) & ".dwg")
            If templateName IsNot Nothing AndAlso CStr(templateName) <> "" Then
                Dim path = Autodesk.AutoCAD.Host.HostFiles.Resolve(CStr(templateName), Nothing)
                If path IsNot Nothing Then Autodesk.AutoCAD.Host.DrawingFile.ReadInto(path, doc.ModelSpace)
            End If
            ActiveDocument = doc
            Return doc
        End Function

        ''' <summary>Opens a drawing file (the stand-in's plain form); a missing file raises, as the host does.</summary>
        Public Function Open(name As String, Optional readOnlyMode As Object = Nothing, Optional password As Object = Nothing) As AcadDocument
            ' The read-only flag and password are ignored, and the opened drawing is not marked
            ' read-only as it would be in the real host.
            Dim path = Autodesk.AutoCAD.Host.HostFiles.Resolve(name, Nothing)
            If path Is Nothing Then Throw New IO.FileNotFoundException("Drawing file not found", name)
            Dim doc As New AcadDocument(IO.Path.GetFileName(name)) With {.Path = IO.Path.GetDirectoryName(name)}
            Autodesk.AutoCAD.Host.DrawingFile.ReadInto(path, doc.ModelSpace)
            ActiveDocument = doc
            Autodesk.AutoCAD.Host.CommandLine.Record("open " & name)
            Return doc
        End Function

        Friend Sub Remove(doc As AcadDocument)
            list.Remove(doc)
            If _active Is doc Then _active = If(list.Count > 0, list(list.Count - 1), Nothing)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return list.ToArray().GetEnumerator()
        End Function
    End Class

    Public Class AcadPreferences
        Public ReadOnly Property Files As New AcadPreferencesFiles()
        Public ReadOnly Property Display As New AcadPreferencesDisplay()
    End Class

    Public Class AcadPreferencesFiles
        Inherits IAcadPreferencesFiles
    End Class

    Public Class IAcadPreferencesFiles
        Public Property TemplateDwgPath As String = ""
        Public Property PrinterStyleSheetPath As String = ""
        Public Property PrinterConfigPath As String = ""
        Public Property SupportPath As String = ""
        Public Property QNewTemplateFile As String = ""
        Public Property ToolPalettePath As String = ""
    End Class

    Public Class AcadPreferencesDisplay
        Public Property DisplayLayoutTabs As Boolean = True
        Public Property DisplayScrollBars As Boolean = True
        Public Property GraphicsWinModelBackgrndColor As UInteger
        Public Property LayoutDisplayPaper As Boolean = True
    End Class

End Namespace
