' A form of buttons that each hand one command to the active AutoCAD drawing, so the actual
' counting, area and dimension work runs in those commands and not here. Each click handler
' appends a carriage return to a command name and passes it to SendCommand on the COM document
' that ThisDrawing returns. The carriage return acts as the Enter key that submits the command.
' Because ThisDrawing looks up the active document on every call, a command goes to whichever
' drawing is active at the moment of the click.
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Interop

Imports Autodesk.AutoCAD.ApplicationServices


Public Class idMainCountDia
    ''' <summary>
    ''' These three are read once, when the form instance is created, so they keep pointing at that
    ''' drawing even if the user later switches to another one.
    ''' </summary>
    Dim idDocument As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
    Dim idEditor As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Database = HostApplicationServices.WorkingDatabase
    ''' <summary>
    ''' Nothing in this form assigns these two strings, so they stay Nothing unless other code sets
    ''' them.
    ''' </summary>
    Public idDesignCenterBlocksDirectory As String
    Public idDesignCenterBlocksFile As String
    ''' <summary>
    ''' Returns the COM-side AcadDocument, because SendCommand belongs to the COM document rather
    ''' than the managed Document.
    ''' </summary>
    Public ReadOnly Property ThisDrawing() As AcadDocument
        Get
            Return Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.GetAcadDocument

        End Get

    End Property
    Private Sub idMainCountDia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '----0
        On Error Resume Next

    End Sub
    Private Sub idCountAreaS_Click(sender As Object, e As EventArgs) Handles idCountAreaS.Click

        '----0
        On Error Resume Next
        '----1
        ThisDrawing.SendCommand("idCountAreaS" & vbCr)

    End Sub

    Private Sub idCountAreaW_Click(sender As Object, e As EventArgs) Handles idCountAreaW.Click
        '----0
        On Error Resume Next
        '----1
        ThisDrawing.SendCommand("idCountAreaW" & vbCr)

    End Sub
    Private Sub idCountAreaD_Click(sender As Object, e As EventArgs) Handles idCountAreaD.Click

        '----0
        On Error Resume Next
        '----1
        ThisDrawing.SendCommand("idCountAreaD" & vbCr)

    End Sub
    Private Sub idCalcAreaRegion_Click(sender As Object, e As EventArgs) Handles idCalcAreaRegion.Click

        '----0
        On Error Resume Next
        '----1
        ThisDrawing.SendCommand("idCalcAreaRegion" & vbCr)

    End Sub
    Private Sub idDimAligned_Click(sender As Object, e As EventArgs) Handles idDimAligned.Click

        '----0
        On Error Resume Next
        '----1
        ThisDrawing.SendCommand("_dimaligned" & vbCr)

    End Sub
    Private Sub idCountDimA_Click(sender As Object, e As EventArgs) Handles idCountDimA.Click

        '----0
        On Error Resume Next
        '----1
        ThisDrawing.SendCommand("idCountDimA" & vbCr)

    End Sub
    Private Sub idCountDimAC_Click(sender As Object, e As EventArgs) Handles idCountDimAC.Click

        '----0
        On Error Resume Next
        '----1
        ThisDrawing.SendCommand("idCountDimAC" & vbCr)

    End Sub
    Private Sub idCalcLDimCM_Click(sender As Object, e As EventArgs) Handles idCalcLDimCM.Click

        '----0
        On Error Resume Next
        '----1
        ThisDrawing.SendCommand("idCalcLDimCM" & vbCr)

    End Sub
    Private Sub idCalcLDimMM_Click(sender As Object, e As EventArgs) Handles idCalcLDimMM.Click

        '----0
        On Error Resume Next
        '----1
        ThisDrawing.SendCommand("idCalcLDimMM" & vbCr)

    End Sub
    Private Sub idBlocksManage_Click(sender As Object, e As EventArgs) Handles idBlocksManage.Click

        '----0
        On Error Resume Next
        '----1
        ThisDrawing.SendCommand("idBlocksManage" & vbCr)

    End Sub

    Private Sub idCountDrawB_Click(sender As Object, e As EventArgs) Handles idCountDrawB.Click

        '----0
        On Error Resume Next
        '----1
        ThisDrawing.SendCommand("idCountDrawB" & vbCr)

    End Sub
    Private Sub idCountDrawA_Click(sender As Object, e As EventArgs) Handles idCountDrawA.Click

        '----0
        On Error Resume Next
        '----1
        ThisDrawing.SendCommand("idCountDrawA" & vbCr)

    End Sub
    ''' <summary>
    ''' The On and Off buttons here and below send two separate commands, and the form keeps no
    ''' toggle state of its own, so pressing the same button twice sends the same command twice.
    ''' </summary>
    Private Sub idCalcAreaOn_Click(sender As Object, e As EventArgs) Handles idCalcAreaOn.Click

        '----0
        On Error Resume Next
        '----1
        ThisDrawing.SendCommand("idCalcAreaOn" & vbCr)

    End Sub
    Private Sub idCalcAreaOff_Click(sender As Object, e As EventArgs) Handles idCalcAreaOff.Click

        '----0
        On Error Resume Next
        '----1
        ThisDrawing.SendCommand("idCalcAreaOff" & vbCr)

    End Sub
    Private Sub idCountInfoShow_Click(sender As Object, e As EventArgs) Handles idCountInfoShow.Click

        '----0
        On Error Resume Next
        '----1
        ThisDrawing.SendCommand("idCountInfoShow" & vbCr)

    End Sub
    Private Sub idCalcAreaRegionSOn_Click(sender As Object, e As EventArgs) Handles idCalcAreaRegionSOn.Click

        '----0
        On Error Resume Next
        '----1
        ThisDrawing.SendCommand("idCalcAreaRegionSOn" & vbCr)

    End Sub

    Private Sub idAreaNoOn_Click(sender As Object, e As EventArgs) Handles idAreaNoOn.Click

        '----0
        On Error Resume Next
        '----1
        ThisDrawing.SendCommand("idAreaNoOn" & vbCr)

    End Sub

    ''' <summary>
    ''' Like every other handler, this one only queues the command text and does not check whether
    ''' the command exists or succeeds.
    ''' </summary>
    Private Sub idAreaNoOff_Click(sender As Object, e As EventArgs) Handles idAreaNoOff.Click

        '----0
        On Error Resume Next
        '----1
        ThisDrawing.SendCommand("idAreaNoOff" & vbCr)

    End Sub

End Class
