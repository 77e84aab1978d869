' Switches the active drawing to paper space, sends _adcclose, then opens an idDrawZoneDia window.
' ThisDrawing is re-read from the active document on each access.
Option Explicit On

Imports Acad = Autodesk.AutoCAD.Interop.AcadApplication
Imports AcadApp = Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.EditorInput


Module idDrawZone

    ''' <summary>
    ''' These are captured once, when the module initializes, so they do not follow later document
    ''' switches.
    ''' </summary>
    Private idDocument As Document = Core.Application.DocumentManager.MdiActiveDocument
    Private idEditor As Editor = Core.Application.DocumentManager.MdiActiveDocument.Editor
    Private idDatabase As Database = HostApplicationServices.WorkingDatabase

    Public ReadOnly Property ThisDrawing() As AcadApp.AcadDocument
        Get
            ThisDrawing = Core.Application.DocumentManager.MdiActiveDocument.GetAcadDocument()
        End Get
    End Property

    Public Sub idDrawZoneDiaShow()

        ' Failing statements are skipped, so the window still opens if the space switch or the
        ' command fails.
        On Error Resume Next

        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)

        Dim DrawZoneDialogo As New idDrawZoneDia
        DrawZoneDialogo.Show()

    End Sub

End Module
