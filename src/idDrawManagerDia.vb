' Keeps the layer settings of the active drawing as text files in one fixed folder, one line per
' layer giving the name, color number, linetype and an on flag written as 1 or 0. The name in the
' text box, typed or taken from the list, is the shared state every button reads to build the file
' path, and the list is refilled from the folder after each change. Saving reads the layers
' through the COM document. Showing reads a file back, turns every layer off, then pushes each
' line's values onto the layers that match it. Files are written and read through VB file number
' 1.
Imports SearchOption = System.IO.SearchOption
Imports System.IO
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports Autodesk.AutoCAD.ApplicationServices.DocumentExtension
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.DatabaseServices.TransactionExtensions
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Colors
Imports acApp = Autodesk.AutoCAD.ApplicationServices.Core.Application
Imports AcCoreAp = Autodesk.AutoCAD.ApplicationServices

Public Class idDrawManagerDia
    ' AutoCAD
    Dim idDocument As Autodesk.AutoCAD.ApplicationServices.Document = acApp.DocumentManager.MdiActiveDocument
    ''' <summary>
    ''' These fields are set once, when the form instance is built, from the document active at that
    ''' moment; ThisDrawing below instead looks up the active document on every access.
    ''' </summary>
    Dim idEditor As Autodesk.AutoCAD.EditorInput.Editor = acApp.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Autodesk.AutoCAD.DatabaseServices.Database = HostApplicationServices.WorkingDatabase


    Public ReadOnly Property ThisDrawing() As Autodesk.AutoCAD.Interop.AcadDocument
        Get
            ' GetAcadDocument returns the COM document object whose Layers and ActiveLayer the
            ' handlers use, and it is fetched anew each time, so a change of active drawing
            ' between clicks is followed.
            ThisDrawing = CType(DocumentExtension.GetAcadDocument(acApp.DocumentManager.MdiActiveDocument), Autodesk.AutoCAD.Interop.AcadDocument)
        End Get
    End Property

    Private Sub idDrawManagerDia_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Any runtime error in this handler is passed over and the next statement runs.
        On Error Resume Next

        ' When the folder is missing it is created and the list stays empty; otherwise every file
        ' in it is listed with ".txt" removed, so an entry matches the form of name the text box
        ' expects.
        If My.Computer.FileSystem.DirectoryExists("C:\室內設計中心\圖面檔案") Then
            idDrawNameTextBox.Text = ""
            idDrawNameListBox.Items.Clear()

            Dim idSpliterS As String

            Dim idDir2 As New System.IO.DirectoryInfo("C:\室內設計中心\圖面檔案")

            For Each idFile As System.IO.FileInfo In idDir2.GetFiles
                idSpliterS = idFile.Name
                idSpliterS = Replace(idSpliterS, ".txt", "")
                idDrawNameListBox.Items.Add(idSpliterS)
            Next
        Else
            My.Computer.FileSystem.CreateDirectory("C:\室內設計中心\圖面檔案")
        End If
    End Sub

    Private Sub idDrawNew_Click(sender As Object, e As EventArgs) Handles idDrawNew.Click

        ' 開始新建

        On Error Resume Next

        If idDrawNameTextBox.Text = "" Then
            MsgBox("圖面檔案名稱不能空白！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Return
        End If

        ' Confirmation is needed because FileOpen in Output mode below replaces the existing
        ' file's contents.
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\圖面檔案\" & idDrawNameTextBox.Text & ".txt") Then
            If MsgBox("圖面檔案名稱已經有同名的檔案！" & vbCrLf & "取代同名的檔案？", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "draleLia室內設計師") = MsgBoxResult.Cancel Then Exit Sub
        End If

        Dim idAcadLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        ' Layer 0 is reset to color 7, continuous, on and thawed and made current before saving,
        ' so the file records it in that state.
        idAcadLayer = ThisDrawing.Layers.Item("0")
        idAcadLayer.color = 7
        idAcadLayer.Linetype = "CONTINUOUS"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False

        ThisDrawing.ActiveLayer = idAcadLayer

        FileOpen(1, "C:\室內設計中心\圖面檔案\" & idDrawNameTextBox.Text & ".txt", Microsoft.VisualBasic.OpenMode.Output)

        ' Each layer becomes one line; for example, layer 0 after the reset above is written as
        ' "0, 7, CONTINUOUS, 1".
        For Each idAcadLayer In ThisDrawing.Layers
            Print(1, idAcadLayer.Name & ", ")
            Print(1, CStr(idAcadLayer.color) & ", ")
            Print(1, idAcadLayer.Linetype & ", ")
            If idAcadLayer.LayerOn Then
                PrintLine(1, "1")
            Else
                PrintLine(1, "0")
            End If
        Next
        FileClose(1)

        ' The name is cleared and the list is reloaded the same way as at load, so the new file
        ' appears.
        idDrawNameTextBox.Text = ""
        idDrawNameListBox.Items.Clear()

        Dim idSpliterS As String

        Dim idDir2 As New System.IO.DirectoryInfo("C:\室內設計中心\圖面檔案")

        For Each idFile As System.IO.FileInfo In idDir2.GetFiles
            idSpliterS = idFile.Name
            idSpliterS = Replace(idSpliterS, ".txt", "")
            idDrawNameListBox.Items.Add(idSpliterS)
        Next
    End Sub


    Private Sub idDrawNameListBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles idDrawNameListBox.SelectedIndexChanged
        On Error Resume Next

        ' The chosen name goes into the text box that the other buttons read, and it is shown in
        ' the Show button's caption.
        idDrawNameTextBox.Text = Replace(idDrawNameListBox.Text, ".txt", "")
        idDrawingShow.Text = "顯示 " & idDrawNameTextBox.Text & " 圖面"
    End Sub

    Private Sub idDrawNameListBox_DoubleClick(sender As Object, e As EventArgs) Handles idDrawNameListBox.DoubleClick
        On Error Resume Next

        ' Passing the folder path to Process.Start opens it in the shell's file browser.
        System.Diagnostics.Process.Start("C:\室內設計中心\圖面檔案\")

    End Sub

    Private Sub idDrawEdit_Click(sender As Object, e As EventArgs) Handles idDrawEdit.Click
        On Error Resume Next

        If idDrawNameTextBox.Text = "" Then
            MsgBox("圖面檔案名稱不能空白！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Return
        End If

        If My.Computer.FileSystem.FileExists("C:\室內設計中心\圖面檔案\" & idDrawNameTextBox.Text & ".txt") Then
            System.Diagnostics.Process.Start("notepad.exe", "C:\室內設計中心\圖面檔案\" & idDrawNameTextBox.Text & ".txt")

        Else
            MsgBox("C:\室內設計中心\圖面檔案\" & idDrawNameTextBox.Text & ".txt 圖面檔案不存在！", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If
    End Sub

    Private Sub idDrawRename_Click(sender As Object, e As EventArgs) Handles idDrawRename.Click

        On Error Resume Next

        If idDrawNameTextBox.Text = "" Then
            MsgBox("圖面檔案名稱不能空白！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Return
        End If

        If My.Computer.FileSystem.FileExists("C:\室內設計中心\圖面檔案\" & idDrawNameTextBox.Text & ".txt") = False Then
            MsgBox("C:\室內設計中心\圖面檔案\" & idDrawNameTextBox.Text & ".txt 圖面檔案不存在！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Return
        End If

        ' The rename dialog receives the current name through its own text box; this form then
        ' closes, so its list is not refreshed here.
        Dim DrawManagerRenameDia As New idDrawManagerRenameDia

        DrawManagerRenameDia.idDrawNameTextBox.Text = idDrawNameTextBox.Text

        DrawManagerRenameDia.Show()
        Me.Close()
    End Sub

    Private Sub idDrawDelete_Click(sender As Object, e As EventArgs) Handles idDrawDelete.Click

        On Error Resume Next

        If idDrawNameTextBox.Text = "" Then
            MsgBox("圖面檔案名稱不能空白！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Return
        End If

        ' The form is hidden while the system delete dialogs are up and is shown again on both
        ' ways out. With AllDialogs, a cancelled confirmation raises an error that On Error Resume
        ' Next passes over, so the list is still rebuilt.
        Me.Hide()

        If My.Computer.FileSystem.FileExists("C:\室內設計中心\圖面檔案\" & idDrawNameTextBox.Text & ".txt") = False Then
            MsgBox("C:\室內設計中心\圖面檔案\" & idDrawNameTextBox.Text & ".txt 圖面檔案不存在！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Me.Show()
            Return
        End If

        My.Computer.FileSystem.DeleteFile("C:\室內設計中心\圖面檔案\" & idDrawNameTextBox.Text & ".txt", Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)

        idDrawingShow.Text = "顯示圖面"

        idDrawNameTextBox.Text = ""
        idDrawNameListBox.Items.Clear()

        Dim idSpliterS As String

        Dim idDir2 As New System.IO.DirectoryInfo("C:\室內設計中心\圖面檔案")

        For Each idFile As System.IO.FileInfo In idDir2.GetFiles
            idSpliterS = idFile.Name
            idSpliterS = Replace(idSpliterS, ".txt", "")
            idDrawNameListBox.Items.Add(idSpliterS)
        Next
        Me.Show()
    End Sub

    Private Sub idDrawingShow_Click(sender As Object, e As EventArgs) Handles idDrawingShow.Click

        ' 顯示圖面

        On Error Resume Next

        ' When nothing is selected, SelectedItem is Nothing, which VB compares as equal to "", so
        ' an empty selection is caught here; the file name itself still comes from the text box.
        If idDrawNameListBox.SelectedItem = "" Then
            MsgBox("請選擇圖面檔案名稱！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Return
        End If
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\圖面檔案\" & idDrawNameTextBox.Text & ".txt") = False Then
            MsgBox("C:\室內設計中心\圖面檔案\" & idDrawNameTextBox.Text & ".txt 無同名的圖面檔案名稱！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Return
        End If

        ' Model space is made active so the restyled layers are seen there.
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acModelSpace

        Dim idAcadLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer

        ' Every layer, layer 0 included, is turned off first, so any layer that no line of the
        ' file matches stays hidden; layer 0 is then restored and made current below.
        For Each idAcadLayer In ThisDrawing.Layers
            idAcadLayer.LayerOn = False
        Next


        idAcadLayer = ThisDrawing.Layers.Item("0")
        idAcadLayer.color = 7
        idAcadLayer.Linetype = "CONTINUOUS"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False

        ThisDrawing.ActiveLayer = idAcadLayer

        Dim idLayerName As String = ""
        Dim idLayerColor As Integer, idLinetypeName As String = ""
        Dim idLayerOn As Boolean
        Dim intLine As Integer

        Dim idFilenameS As String
        idFilenameS = "C:\室內設計中心\圖面檔案\" & idDrawNameTextBox.Text & ".txt"

        If My.Computer.FileSystem.FileExists(idFilenameS) Then
            ' Each pass reads one record of four fields in the order the save handler writes them,
            ' and intLine counts records so the message can name the line that failed.
            FileOpen(1, idFilenameS, Microsoft.VisualBasic.OpenMode.Input)
            intLine = 0
            Do Until EOF(1)
                ' Err keeps its value until cleared under On Error Resume Next, so clearing it
                ' first makes Err.Number below reflect only this record's four reads.
                Err.Clear()
                Input(1, idLayerName)
                Input(1, idLayerColor)
                Input(1, idLinetypeName)
                Input(1, idLayerOn)
                intLine = intLine + 1
                ' A record is rejected when a read failed, the name or linetype is empty, or the
                ' color is 0. The file is closed before Notepad opens it, and layers changed by
                ' earlier records keep their new settings.
                If Err.Number <> 0 Or idLayerName = "" Or idLayerColor = 0 Or idLinetypeName = "" Then
                    MsgBox(idFilenameS & " 檔案不正確。" & vbCrLf & "第 " & CStr(intLine) & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    System.Diagnostics.Process.Start("notepad.exe", idFilenameS)
                    Exit Sub
                End If

                ' The leading "*" makes Like match every layer whose name ends with the saved
                ' name, so one line can restyle several layers; for example, "*WALL" matches
                ' "WALL" and "A-WALL". The plain comparison keeps a name holding ?, # or [ ]
                ' matching its own layer.
                For Each idAcadLayer In ThisDrawing.Layers
                    If idAcadLayer.Name = idLayerName Or idAcadLayer.Name Like "*" & idLayerName Then
                        ' Every record scans all layers, so when two lines match the same layer,
                        ' the later line's values are the ones that remain.
                        idAcadLayer.color = idLayerColor
                        idAcadLayer.Linetype = idLinetypeName
                        idAcadLayer.LayerOn = idLayerOn
                    End If
                Next
            Loop
            FileClose(1)

        Else
            MsgBox(idFilenameS & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

        ' The form closes only after the whole file has been read; on a bad record the handler
        ' returns above and the form stays open.
        Me.Close()
    End Sub
End Class
