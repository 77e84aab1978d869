' Stand-in for the CAD host: Autodesk.AutoCAD.ApplicationServices (managed view of the application).
Imports Autodesk.AutoCAD.Interop

Namespace Autodesk.AutoCAD.ApplicationServices.Core

    Public Class Application
        Private Shared ReadOnly manager As New DocumentCollection()

        Public Shared ReadOnly Property DocumentManager As DocumentCollection
            Get
                Return manager
            End Get
        End Property

        Public Shared ReadOnly Property AcadApplication As Object
            Get
                Return Interop.AcadApplication.Instance
            End Get
        End Property

        Public Shared Function GetSystemVariable(name As String) As Object
            Return manager.MdiActiveDocument.GetAcadDocument().GetVariable(name)
        End Function

        Public Shared Sub SetSystemVariable(name As String, value As Object)
            manager.MdiActiveDocument.GetAcadDocument().SetVariable(name, value)
        End Sub

        Public Shared Sub ShowAlertDialog(message As String)
            Windows.Forms.MessageBox.Show(message, "AutoCAD")
        End Sub

        Public Shared Function ShowModalDialog(formToShow As Windows.Forms.Form) As Windows.Forms.DialogResult
            Return formToShow.ShowDialog()
        End Function

        ''' <summary>
        ''' The owner and persistSizeAndPosition arguments are ignored in this stub, so nothing is
        ''' remembered, unlike AutoCAD, which by default restores the dialog's last size and
        ''' position.
        ''' </summary>
        Public Shared Function ShowModalDialog(owner As Windows.Forms.IWin32Window, formToShow As Windows.Forms.Form, Optional persistSizeAndPosition As Boolean = True) As Windows.Forms.DialogResult
            Return formToShow.ShowDialog()
        End Function

        Public Shared Sub ShowModelessDialog(formToShow As Windows.Forms.Form)
            formToShow.Show()
        End Sub

        Public Shared Sub ShowModelessDialog(owner As Windows.Forms.IWin32Window, formToShow As Windows.Forms.Form, Optional persistSizeAndPosition As Boolean = True)
            formToShow.Show()
        End Sub

        ''' <summary>
        ''' The empty body redraws nothing, unlike AutoCAD, which refreshes the screen.
        ''' </summary>
        Public Shared Sub UpdateScreen()
        End Sub
    End Class

End Namespace

Namespace Autodesk.AutoCAD.ApplicationServices

    ''' <summary>The older name of Core.Application; its shared members are the same.</summary>
    Public Class Application
        Inherits Core.Application
    End Class

    Public Class DocumentCollection
        Implements IEnumerable
        Private ReadOnly views As New Dictionary(Of AcadDocument, Document)

        ''' <summary>The managed view of a drawing; one per drawing, made on first use.</summary>
        Public Function ViewOf(doc As AcadDocument) As Document
            If doc Is Nothing Then Return Nothing
            Dim d As Document = Nothing
            If Not views.TryGetValue(doc, d) Then
                d = New Document(doc)
                views(doc) = d
            End If
            Return d
        End Function

        Public Property MdiActiveDocument As Document
            Get
                Return ViewOf(AcadApplication.Instance.ActiveDocument)
            End Get
            Set(value As Document)
                AcadApplication.Instance.Documents.ActiveDocument = value.GetAcadDocument()
            End Set
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return AcadApplication.Instance.Documents.Count
            End Get
        End Property

        ''' <summary>
        ''' forReadOnly is ignored in this stub, so the drawing opens writable even when it is True.
        ''' </summary>
        Public Function Open(fileName As String, Optional forReadOnly As Boolean = False) As Document
            Return ViewOf(AcadApplication.Instance.Documents.Open(fileName))
        End Function

        Public Function Add(templateFileName As String) As Document
            Return ViewOf(AcadApplication.Instance.Documents.Add(templateFileName))
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Dim l As New List(Of Document)
            For Each d As AcadDocument In AcadApplication.Instance.Documents
                l.Add(ViewOf(d))
            Next
            Return l.GetEnumerator()
        End Function
    End Class

    Public Class Document
        Private ReadOnly acad As AcadDocument
        Public ReadOnly Property Editor As EditorInput.Editor
        Public ReadOnly Property Database As DatabaseServices.Database

        Friend Sub New(acad As AcadDocument)
            Me.acad = acad
            Editor = New EditorInput.Editor(Me)
            Database = New DatabaseServices.Database(acad)
        End Sub

        Public Function GetAcadDocument() As AcadDocument
            Return acad
        End Function

        Public ReadOnly Property AcadDocument As Object
            Get
                Return acad
            End Get
        End Property

        Public ReadOnly Property Name As String
            Get
                Return acad.FullName
            End Get
        End Property

        ''' <summary>
        ''' The returned lock holds nothing and its Dispose does nothing, unlike AutoCAD, where the
        ''' lock guards the document until it is disposed.
        ''' </summary>
        Public Function LockDocument() As DocumentLock
            Return New DocumentLock()
        End Function

        ''' <summary>
        ''' activate, wrapUpInactiveDoc and echoCommand are ignored; the text only goes to
        ''' SendCommand.
        ''' </summary>
        Public Sub SendStringToExecute(command As String, activate As Boolean, wrapUpInactiveDoc As Boolean, echoCommand As Boolean)
            acad.SendCommand(command)
        End Sub

        Public Sub CloseAndDiscard()
            acad.Close(False)
        End Sub
    End Class

    Public Class DocumentLock
        Implements IDisposable
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Module DocumentExtension
        <System.Runtime.CompilerServices.Extension>
        Public Function GetAcadDocument(doc As Document) As AcadDocument
            Return doc.GetAcadDocument()
        End Function
    End Module

End Namespace
