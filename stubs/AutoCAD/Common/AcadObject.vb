' Stand-in for the CAD host: the base of every object kept in the stand-in's in-memory drawing.
Imports Autodesk.AutoCAD.DatabaseServices

Namespace Autodesk.AutoCAD.Interop.Common

    Public Class AcadObject
        Private Shared nextHandle As Long = &H100
        ''' <summary>
        ''' Handles count up from 101 hex across every drawing in the process; the host numbers
        ''' handles per drawing.
        ''' </summary>
        Private ReadOnly _handle As String = Hex(Threading.Interlocked.Increment(nextHandle))
        Private _id As ObjectId

        ''' <summary>The drawing that owns this object; Nothing until it is added to one.</summary>
        Public Property Document As Autodesk.AutoCAD.Interop.AcadDocument
        Public Property Erased As Boolean

        Public ReadOnly Property Handle As String
            Get
                Return _handle
            End Get
        End Property

        Public Overridable ReadOnly Property ObjectName As String
            Get
                Select Case Me.GetType().Name
                    Case "AcadLWPolyline" : Return "AcDbPolyline"
                    Case "AcadText" : Return "AcDbText"
                    Case "AcadPViewport" : Return "AcDbViewport"
                    Case "AcadDimAligned" : Return "AcDbAlignedDimension"
                    Case "AcadDimRotated" : Return "AcDbRotatedDimension"
                    Case "AcadBlock", "AcadModelSpace", "AcadPaperSpace" : Return "AcDbBlockTableRecord"
                End Select
                ' Names built this way can differ from the host's, e.g. AcadLineType gives
                ' AcDbLineType where the host reports AcDbLinetypeTableRecord.
                Return "AcDb" & Me.GetType().Name.Replace("Acad", "")
            End Get
        End Property

        ''' <summary>The COM object id: a number, as the host gives it.</summary>
        Public ReadOnly Property ObjectID As Long
            Get
                Return Convert.ToInt64(_handle, 16)
            End Get
        End Property

        ''' <summary>The managed ObjectId of the same object.</summary>
        Public ReadOnly Property ManagedId As ObjectId
            Get
                If _id.IsNull Then _id = New ObjectId(Me)
                Return _id
            End Get
        End Property

        Public ReadOnly Property Database As AcadDatabaseView
            Get
                Return New AcadDatabaseView(Document)
            End Get
        End Property

        Public Overridable Sub Delete()
            Erased = True
        End Sub
    End Class

    ''' <summary>What AcadObject.Database gives: the owning drawing's tables.</summary>
    Public Class AcadDatabaseView
        Private ReadOnly doc As Autodesk.AutoCAD.Interop.AcadDocument
        Public Sub New(doc As Autodesk.AutoCAD.Interop.AcadDocument)
            Me.doc = doc
        End Sub
        Public ReadOnly Property Layers As AcadLayers
            Get
                Return doc.Layers
            End Get
        End Property
        Public ReadOnly Property Blocks As AcadBlocks
            Get
                Return doc.Blocks
            End Get
        End Property
        Public ReadOnly Property ModelSpace As AcadModelSpace
            Get
                Return doc.ModelSpace
            End Get
        End Property
    End Class

End Namespace
