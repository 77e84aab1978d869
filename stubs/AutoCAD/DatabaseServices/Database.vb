' Stand-in for the CAD host: Autodesk.AutoCAD.DatabaseServices, the managed view of the drawing.
' The data lives in the COM objects of the in-memory drawing; these classes read and write them.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Namespace Autodesk.AutoCAD.DatabaseServices

    Public Enum OpenMode
        ForRead = 0
        ForWrite = 1
        ForNotify = 2
    End Enum

    Public Class Database
        Implements IDisposable
        Friend ReadOnly Acad As AcadDocument
        Public ReadOnly Property TransactionManager As TransactionManager

        Public Sub New(acad As AcadDocument)
            Me.Acad = acad
            TransactionManager = New TransactionManager(Me)
        End Sub

        Public ReadOnly Property BlockTableId As ObjectId
            Get
                Return New ObjectId(Acad.Blocks)
            End Get
        End Property

        Public ReadOnly Property LayerTableId As ObjectId
            Get
                Return New ObjectId(Acad.Layers)
            End Get
        End Property

        Public ReadOnly Property LinetypeTableId As ObjectId
            Get
                Return New ObjectId(Acad.Linetypes)
            End Get
        End Property

        Public ReadOnly Property TextStyleTableId As ObjectId
            Get
                Return New ObjectId(TextStyles.Of(Acad))
            End Get
        End Property

        ''' <summary>
        ''' Gives the text style collection's id in this stub, while the library returns the id of
        ''' the current table style.
        ''' </summary>
        Public ReadOnly Property Tablestyle As ObjectId
            Get
                Return New ObjectId(TextStyles.Of(Acad))
            End Get
        End Property

        Public Property Clayer As ObjectId
            Get
                Return Acad.ActiveLayer.ManagedId
            End Get
            Set(value As ObjectId)
                Acad.ActiveLayer = CType(value.Target, AcadLayer)
            End Set
        End Property

        Public ReadOnly Property CurrentSpaceId As ObjectId
            Get
                Return New ObjectId(If(Acad.ActiveSpace = AcActiveSpace.acModelSpace, CType(Acad.ModelSpace, AcadBlock), Acad.PaperSpace))
            End Get
        End Property

        Public Property Ltscale As Double
            Get
                Return CDbl(Acad.GetVariable("LTSCALE"))
            End Get
            Set(value As Double)
                Acad.SetVariable("LTSCALE", value)
            End Set
        End Property

        Public Property Dimscale As Double
            Get
                Return CDbl(Acad.GetVariable("DIMSCALE"))
            End Get
            Set(value As Double)
                Acad.SetVariable("DIMSCALE", value)
            End Set
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>Text styles of a drawing; the stand-in keeps Standard only.</summary>
    Public Class TextStyles
        Inherits AcadObject
        Private Shared ReadOnly all As New Dictionary(Of AcadDocument, TextStyles)
        Public ReadOnly Property Names As New List(Of String) From {"Standard"}
        Public Shared Function [Of](doc As AcadDocument) As TextStyles
            Dim t As TextStyles = Nothing
            If Not all.TryGetValue(doc, t) Then
                t = New TextStyles With {.Document = doc}
                all(doc) = t
            End If
            Return t
        End Function
    End Class

    Public Structure ObjectId
        Friend ReadOnly Target As AcadObject

        Public Sub New(target As AcadObject)
            Me.Target = target
        End Sub

        Public Shared ReadOnly Property Null As ObjectId
            Get
                Return New ObjectId()
            End Get
        End Property

        Public ReadOnly Property IsNull As Boolean
            Get
                Return Target Is Nothing
            End Get
        End Property

        Public ReadOnly Property IsValid As Boolean
            Get
                Return Target IsNot Nothing
            End Get
        End Property

        Public ReadOnly Property IsErased As Boolean
            Get
                Return Target IsNot Nothing AndAlso Target.Erased
            End Get
        End Property

        Public ReadOnly Property Handle As Handle
            Get
                Return New Handle(Target.Handle)
            End Get
        End Property

        Public ReadOnly Property Database As Database
            Get
                Return ApplicationServices.Application.DocumentManager.ViewOf(Target.Document).Database
            End Get
        End Property

        ''' <summary>
        ''' The mode is ignored and no transaction is needed here; the library opens the object in
        ''' that mode.
        ''' </summary>
        Public Function GetObject(mode As OpenMode) As DBObject
            Return DBObject.ViewOf(Target)
        End Function

        Public ReadOnly Property ObjectClass As RXClass
            Get
                Return New RXClass(Target.ObjectName)
            End Get
        End Property

        Public Shared Operator =(a As ObjectId, b As ObjectId) As Boolean
            Return a.Target Is b.Target
        End Operator

        Public Shared Operator <>(a As ObjectId, b As ObjectId) As Boolean
            Return a.Target IsNot b.Target
        End Operator

        ''' <summary>
        ''' Prints the hex handle in parentheses; the library prints the object's internal id number
        ''' instead, so such text differs.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return If(Target Is Nothing, "(0)", "(" & Target.Handle & ")")
        End Function
    End Structure

    Public Structure Handle
        Private ReadOnly text As String
        Public Sub New(text As String)
            Me.text = text
        End Sub
        Public ReadOnly Property Value As Long
            Get
                Return Convert.ToInt64(text, 16)
            End Get
        End Property
        Public Overrides Function ToString() As String
            Return text
        End Function
    End Structure

    Public Class ObjectIdCollection
        Inherits List(Of ObjectId)
        Public Sub New()
        End Sub
        Public Sub New(ids As IEnumerable(Of ObjectId))
            MyBase.New(ids)
        End Sub
    End Class

    Public Class TransactionManager
        Private ReadOnly db As Database
        Public Sub New(db As Database)
            Me.db = db
        End Sub
        Public Function StartTransaction() As Transaction
            Return New Transaction()
        End Function
        Public Function StartOpenCloseTransaction() As Transaction
            Return New Transaction()
        End Function
        ''' <summary>
        ''' Works without any open transaction here, unlike the library, which throws when no
        ''' transaction is active.
        ''' </summary>
        Public Function GetObject(id As ObjectId, mode As OpenMode) As DBObject
            Return id.GetObject(mode)
        End Function
    End Class

    ''' <summary>Changes go straight into the drawing; Commit and Abort only end the transaction.</summary>
    Public Class Transaction
        Implements IDisposable
        ''' <summary>
        ''' openErased is ignored, so erased objects are returned as well; the library refuses them
        ''' unless openErased is True.
        ''' </summary>
        Public Function GetObject(id As ObjectId, mode As OpenMode, Optional openErased As Boolean = False) As DBObject
            If id.IsNull Then Throw New Runtime.Exception(Runtime.ErrorStatus.KeyNotFound, "eNullObjectId")
            Return id.GetObject(mode)
        End Function
        Public Sub AddNewlyCreatedDBObject(obj As DBObject, add As Boolean)
        End Sub
        Public Sub Commit()
        End Sub
        Public Sub Abort()
        End Sub
        ''' <summary>
        ''' Disposing does not roll anything back here, unlike the library, where disposing an
        ''' uncommitted transaction aborts it.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
