' Manages named paper sets, each a subfolder of one fixed root folder, from a form that lists
' those subfolders and lets the user pick a set, rename it, copy it into a new set or delete it.
' The chosen set's name is kept as one line in a text file in the root folder: Load reads that
' line to select a list entry, and the OK, rename, new, delete and edit handlers overwrite it.
' After any folder change the list is rebuilt from disk, and the name, rename, delete and edit
' fields are reset from the list's text. The default set name is protected from rename and delete,
' and deletion falls back to it. Every handler runs under On Error Resume Next, so a failing step
' moves on to the next line.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports System.Math
Imports System.IO

Public Class idDesignCenterPaperEditDia
    ''' <summary>
    ''' These are captured once when the form is created, so they refer to the document and database
    ''' that were active at that moment, not whichever is active later.
    ''' </summary>
    Dim idDocument As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
    Dim idEditor As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Database = HostApplicationServices.WorkingDatabase
    ''' <summary>
    ''' Only Load sets this, from the text file; if the file is missing it keeps its default value
    ''' of Nothing.
    ''' </summary>
    Dim idMyPaperName As String
    ''' <summary>
    ''' Each read wraps the currently active document as its COM AcadDocument.
    ''' </summary>
    ReadOnly Property ThisDrawing() As AcadDocument
        Get
            Return DocumentExtension.GetAcadDocument(Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument)
        End Get
    End Property
    Private Sub idDesignCenterPaperEditDia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' The list shows and matches each folder by its name, which is not ToString on every runtime.
        idPaperListBox.DisplayMember = "Name"
        ' If the root folder is missing, the form closes at once, and Return keeps the rest of
        ' Load from working on the closed form.
        If My.Computer.FileSystem.DirectoryExists("C:\室內設計中心\我的圖紙") Then
            idPaperListBox.Items.Clear()
            Dim idDir As New DirectoryInfo("C:\室內設計中心\我的圖紙")    '取得資料夾資訊
            For Each idSubDir In idDir.GetDirectories()   'idSubDir為個別項目的物件變數
                idPaperListBox.Items.Add(idSubDir)
            Next
        Else
            idEditor.WriteMessage("【我的圖紙】系統錯誤！請重新安裝【draleLia室內設計師】系統。")
            MsgBox("【我的圖紙】系統錯誤！" & vbCrLf & "請重新安裝【draleLia室內設計師】系統。", vbCritical, "draleLia室內設計師")
            Close()
            Return
        End If
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\我的圖紙組.txt") Then
            ' Every handler reuses file number 1, opening and closing it within the same call.
            ' Input reads up to the first comma or line end, which matches the single line that
            ' PrintLine writes.
            FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", Microsoft.VisualBasic.OpenMode.Input)
            Input(1, idMyPaperName)
            FileClose(1)
        End If
        ' Assigning Text selects the entry whose shown name matches, and the other fields then
        ' copy what the list reports.
        idPaperListBox.Text = idMyPaperName
        idDCPaperName.Text = idPaperListBox.Text
        idRenameTextBox.Text = idPaperListBox.Text
        idNewTextBox.Text = ""
        idDeleteName.Text = idPaperListBox.Text
        idEditPaper.Text = "編輯 " & idPaperListBox.Text
    End Sub

    ''' <summary>
    ''' Keeps the four fields in step with the selection; the same assignments also end Load and
    ''' each handler that changes folders.
    ''' </summary>
    Private Sub idPaperListBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles idPaperListBox.SelectedIndexChanged
        On Error Resume Next
        idDCPaperName.Text = idPaperListBox.Text
        idRenameTextBox.Text = idPaperListBox.Text
        idNewTextBox.Text = ""
        idDeleteName.Text = idPaperListBox.Text
        idEditPaper.Text = "編輯 " & idPaperListBox.Text
    End Sub

    Private Sub idPaperListBox_DoubleClick(sender As Object, e As EventArgs) Handles idPaperListBox.DoubleClick
        On Error Resume Next
        ' Opens the root folder in the shell, not the folder of the clicked set.
        Process.Start("C:\室內設計中心\我的圖紙\")
    End Sub

    Private Sub idOK_Click(sender As Object, e As EventArgs) Handles idOK.Click
        On Error Resume Next
        If idDCPaperName.Text = "" Then
            MsgBox("圖紙組名稱不能空白！", vbCritical, "draleLia室內設計師")
            Return
        End If
        ' OK only records the choice and touches no folder. Output mode truncates the file, so it
        ' holds just the latest name.
        FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", Microsoft.VisualBasic.OpenMode.Output)
        PrintLine(1, idDCPaperName.Text)
        FileClose(1)
        MsgBox(" 設定使用【" & idDCPaperName.Text & "】圖紙組。", vbInformation, "draleLia室內設計師")
    End Sub

    Private Sub idRename_Click(sender As Object, e As EventArgs) Handles idRename.Click
        On Error Resume Next
        ' Checks the selected name, so the default set cannot be renamed away.
        If idDCPaperName.Text = "我的圖紙" Then
            MsgBox("不能更名系統圖紙組：" & "我的圖紙！", vbCritical, "draleLia室內設計師")
            Return
        End If
        If idDCPaperName.Text = "" Then
            MsgBox("圖紙組名稱不能空白！", vbCritical, "draleLia室內設計師")
            Return
        End If
        If idRenameTextBox.Text = "" Then
            MsgBox("更名圖紙組名稱不能空白！", vbCritical, "draleLia室內設計師")
            Return
        End If
        ' Refuses a target that already exists, so a rename never merges into another set.
        If My.Computer.FileSystem.DirectoryExists("C:\室內設計中心\我的圖紙\" & idRenameTextBox.Text) Then
            MsgBox("【" & idRenameTextBox.Text & "】已經有同名的圖紙組！", vbCritical, "draleLia室內設計師")
            Return
        End If
        ' RenameDirectory takes the bare new name, so the folder stays under the root. Because
        ' errors are skipped, the existence check below decides success.
        My.Computer.FileSystem.RenameDirectory("C:\室內設計中心\我的圖紙\" & idDCPaperName.Text, idRenameTextBox.Text)
        If Not My.Computer.FileSystem.DirectoryExists("C:\室內設計中心\我的圖紙\" & idRenameTextBox.Text) Then
            MsgBox("更名圖紙組失敗！", vbCritical, "draleLia室內設計師")
            Return
        End If
        FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", Microsoft.VisualBasic.OpenMode.Output)
        PrintLine(1, idRenameTextBox.Text)
        FileClose(1)
        idPaperListBox.Items.Clear()
        Dim idDir As New DirectoryInfo("C:\室內設計中心\我的圖紙")    '取得資料夾資訊
        For Each idSubDir In idDir.GetDirectories()   'idSubDir為個別項目的物件變數
            idPaperListBox.Items.Add(idSubDir)
        Next
        idPaperListBox.Text = idRenameTextBox.Text
        idDCPaperName.Text = idPaperListBox.Text
        idRenameTextBox.Text = idPaperListBox.Text
        idNewTextBox.Text = ""
        idDeleteName.Text = idPaperListBox.Text
        idEditPaper.Text = "編輯 " & idPaperListBox.Text
    End Sub

    Private Sub idNew_Click(sender As Object, e As EventArgs) Handles idNew.Click
        On Error Resume Next
        If idDCPaperName.Text = "" Then
            MsgBox("圖紙組名稱不能空白！", vbCritical, "draleLia室內設計師")
            Return
        End If
        If idNewTextBox.Text = "" Then
            MsgBox("新建圖紙組名稱不能空白！", vbCritical, "draleLia室內設計師")
            Return
        End If
        If My.Computer.FileSystem.DirectoryExists("C:\室內設計中心\我的圖紙\" & idNewTextBox.Text) Then
            MsgBox("【" & idNewTextBox.Text & "】已經有同名的圖紙組！", vbCritical, "draleLia室內設計師")
            Return
        End If
        ' Clearing first means the Err.Number check reflects only this copy, not an earlier error.
        Err.Clear()
        ' Copies the selected set and its contents. For example, with A selected and B entered,
        ' the root gets a B folder that copies A. The target is new because of the check above.
        My.Computer.FileSystem.CopyDirectory("C:\室內設計中心\我的圖紙\" & idDCPaperName.Text, "C:\室內設計中心\我的圖紙\" & idNewTextBox.Text, True)
        If Err.Number <> 0 Then
            MsgBox("新建圖紙組失敗！", vbCritical, "draleLia室內設計師")
            Return
        End If
        ' The new copy becomes the saved choice.
        FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", Microsoft.VisualBasic.OpenMode.Output)
        PrintLine(1, idNewTextBox.Text)
        FileClose(1)
        idPaperListBox.Items.Clear()
        Dim idDir As New DirectoryInfo("C:\室內設計中心\我的圖紙")    '取得資料夾資訊
        For Each idSubDir In idDir.GetDirectories()   'idSubDir為個別項目的物件變數
            idPaperListBox.Items.Add(idSubDir)
        Next
        idPaperListBox.Text = idNewTextBox.Text
        idDCPaperName.Text = idPaperListBox.Text
        idRenameTextBox.Text = idPaperListBox.Text
        idNewTextBox.Text = ""
        idDeleteName.Text = idPaperListBox.Text
        idEditPaper.Text = "編輯 " & idPaperListBox.Text
    End Sub

    Private Sub idDelete_Click(sender As Object, e As EventArgs) Handles idDelete.Click
        On Error Resume Next
        If idDeleteName.Text = "我的圖紙" Then
            MsgBox("不能刪除系統圖紙組：" & "我的圖紙！", vbCritical, "draleLia室內設計師")
            Return
        End If
        If idDCPaperName.Text = "" Then
            MsgBox("圖紙組名稱不能空白！", vbCritical, "draleLia室內設計師")
            Return
        End If
        If idDeleteName.Text = "" Then
            MsgBox("無刪除圖紙組名稱！", vbCritical, "draleLia室內設計師")
            Return
        End If
        ' Cancel returns before anything is removed.
        If MsgBox("您確定要刪除【" & idDeleteName.Text & "】圖紙組？", vbQuestion + vbOKCancel, "draleLia室內設計師") = vbCancel Then
            Return
        End If
        ' AllDialogs lets the shell show its own confirmation and progress, and the folder goes to
        ' the Recycle Bin. If the user cancels there or the deletion fails, the folder remains and
        ' the check below returns with the file and list unchanged.
        My.Computer.FileSystem.DeleteDirectory("C:\室內設計中心\我的圖紙\" & idDeleteName.Text, FileIO.UIOption.AllDialogs, FileIO.RecycleOption.SendToRecycleBin)
        If My.Computer.FileSystem.DirectoryExists("C:\室內設計中心\我的圖紙\" & idDeleteName.Text) Then
            Return
        End If
        ' The saved choice falls back to the default set, so the file no longer names the removed
        ' folder.
        FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", Microsoft.VisualBasic.OpenMode.Output)
        PrintLine(1, "我的圖紙")
        FileClose(1)
        idPaperListBox.Items.Clear()
        Dim idDir As New DirectoryInfo("C:\室內設計中心\我的圖紙")    '取得資料夾資訊
        For Each idSubDir In idDir.GetDirectories()   'idSubDir為個別項目的物件變數
            idPaperListBox.Items.Add(idSubDir)
        Next
        idPaperListBox.Text = "我的圖紙"
        idDCPaperName.Text = idPaperListBox.Text
        idRenameTextBox.Text = idPaperListBox.Text
        idNewTextBox.Text = ""
        idDeleteName.Text = idPaperListBox.Text
        idEditPaper.Text = "編輯 " & idPaperListBox.Text
    End Sub

    Private Sub idEditPaper_Click(sender As Object, e As EventArgs) Handles idEditPaper.Click
        On Error Resume Next
        ' The choice is written before the form closes and control passes to idMain.idEditPaper.
        FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", Microsoft.VisualBasic.OpenMode.Output)
        PrintLine(1, idDCPaperName.Text)
        FileClose(1)
        MsgBox(" 設定使用【" & idDCPaperName.Text & "】圖紙組。", vbInformation, "draleLia室內設計師")
        Close()
        idMain.idEditPaper()
    End Sub

    Private Sub idQuit_Click(sender As Object, e As EventArgs) Handles idQuit.Click
        ' Closes without writing, so the file keeps whatever name was last saved.
        Close()
    End Sub
End Class
