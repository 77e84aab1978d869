' Stand-in for the CAD host: the working database is the active drawing's.
Namespace Autodesk.AutoCAD.DatabaseServices

    Public Class HostApplicationServices
        Public Shared ReadOnly Property WorkingDatabase As Database
            Get
                Return ApplicationServices.Application.DocumentManager.MdiActiveDocument.Database
            End Get
        End Property
    End Class

    ''' <summary>The runtime class of an object, named as the host names it (AcDbLine, …).</summary>
    Public Class RXClass
        Public ReadOnly Property Name As String
        Public Sub New(name As String)
            Me.Name = name
        End Sub
        Public ReadOnly Property DxfName As String
            Get
                Return Name.Replace("AcDb", "").ToUpperInvariant()
            End Get
        End Property
    End Class

End Namespace
