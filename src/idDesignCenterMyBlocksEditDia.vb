' Manages block library groups, each a subfolder of a fixed root folder on drive C holding a
' marker text file named after the folder, whose line is a dollar sign plus the folder name. A
' separate group-list file in the root stores the chosen group name as its single line. Load reads
' that file, and OK, rename, delete and edit overwrite it. Each handler that changes folders
' rebuilds the list box from the root's subdirectories, then copies the list's text into the name,
' rename, delete and edit controls. Every handler except Quit suppresses errors, so a failing step
' is skipped and the next line runs.
Imports System.IO
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Colors
Imports acadApp = Autodesk.AutoCAD.ApplicationServices.Core.Application
Public Class idDesignCenterMyBlocksEditDia

    ''' <summary>
    ''' Wraps the active document as its COM interop object, looked up again on every read, unlike
    ''' the fields below.
    ''' </summary>
    Public ReadOnly Property ThisDrawing() As Autodesk.AutoCAD.Interop.AcadDocument
        Get
            Return Autodesk.AutoCAD.ApplicationServices.DocumentExtension.GetAcadDocument(acadApp.DocumentManager.MdiActiveDocument)
        End Get
    End Property
    ''' <summary>
    ''' These three are captured once when the form instance is created, so they keep referring to
    ''' whichever document was active then.
    ''' </summary>
    Dim idDocument As Document = acadApp.DocumentManager.MdiActiveDocument
    Dim idEditor As Editor = acadApp.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Database = HostApplicationServices.WorkingDatabase
    ''' <summary>
    ''' Holds the group name read from the group-list file at load. It stays Nothing when the file
    ''' is empty, because Input then fails and the error is skipped.
    ''' </summary>
    Dim idDesignCenterMyBlocksName As String
    Private Sub idDesignCenterMyBlocksEditDia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' The list shows and matches each folder by its name, which is not ToString on every runtime.
        idMyBlocksListBox.DisplayMember = "Name"
        ' When the root exists, its subfolders are listed as they are. Otherwise a default group
        ' folder, its marker file and a group-list file naming it are created first, so a first
        ' run starts with one group.
        If My.Computer.FileSystem.DirectoryExists("C:\室內設計中心\我的圖庫") = True Then
            idMyBlocksListBox.Items.Clear()

            Dim directory = New DirectoryInfo("C:\室內設計中心\我的圖庫")
            Dim directories = directory.GetDirectories
            For Each subDirectory In directories
                idMyBlocksListBox.Items.Add(subDirectory)
            Next subDirectory
        Else

            My.Computer.FileSystem.CreateDirectory("C:\室內設計中心\我的圖庫\我的圖庫")
            FileOpen(1, "C:\室內設計中心\我的圖庫\我的圖庫組.txt", Microsoft.VisualBasic.OpenMode.Output)
            PrintLine(1, "我的圖庫")
            FileClose(1)

            FileOpen(1, "C:\室內設計中心\我的圖庫\我的圖庫\我的圖庫.txt", Microsoft.VisualBasic.OpenMode.Output)
            PrintLine(1, "$我的圖庫")
            FileClose(1)

            idMyBlocksListBox.Items.Clear()
            Dim directory = New DirectoryInfo("C:\室內設計中心\我的圖庫")
            Dim directories = directory.GetDirectories
            For Each subDirectory In directories
                idMyBlocksListBox.Items.Add(subDirectory)
            Next subDirectory
        End If
        ' Input reads only the first comma- or line-delimited field, so a stored name containing a
        ' comma is read only up to the comma. A missing file is recreated empty.
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖庫\我的圖庫組.txt") Then
            FileOpen(1, "C:\室內設計中心\我的圖庫\我的圖庫組.txt", Microsoft.VisualBasic.OpenMode.Input)
            Input(1, idDesignCenterMyBlocksName)
            FileClose(1)
        Else
            FileOpen(1, "C:\室內設計中心\我的圖庫\我的圖庫組.txt", Microsoft.VisualBasic.OpenMode.Output)
            FileClose(1)
        End If


        ' Setting Text selects the item whose folder name matches the stored group. The other
        ' boxes then copy the list's text back, so they all name the same group.
        idMyBlocksListBox.Text = idDesignCenterMyBlocksName
        idDCMyBlocksName.Text = idMyBlocksListBox.Text
        idRenameTextBox.Text = idMyBlocksListBox.Text
        idNewTextBox.Text = ""
        idDeleteName.Text = idMyBlocksListBox.Text

        ' An empty group file leaves the name Nothing, which VB compares equal to an empty string,
        ' so editing stays disabled until a group is picked.
        If idDesignCenterMyBlocksName = "" Then
            idEditBlocks.Enabled = False
        Else
            idEditBlocks.Text = "編輯 " & idDesignCenterMyBlocksName
        End If

    End Sub

    ''' <summary>
    ''' Picking a folder makes it the target of OK, rename and delete, which read these boxes, and
    ''' enables editing for it. The new-name box is cleared so it never starts with an existing
    ''' name.
    ''' </summary>
    Private Sub idMyBlocksListBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idMyBlocksListBox.SelectedIndexChanged
        On Error Resume Next
        idDCMyBlocksName.Text = idMyBlocksListBox.Text
        idRenameTextBox.Text = idMyBlocksListBox.Text
        idNewTextBox.Text = ""
        idDeleteName.Text = idMyBlocksListBox.Text
        idEditBlocks.Text = "編輯 " & idMyBlocksListBox.Text
        idEditBlocks.Enabled = True

    End Sub

    Private Sub idMyBlocksListBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles idMyBlocksListBox.DoubleClick
        On Error Resume Next
        ' Opens the root folder in the shell, not the clicked group's own folder.
        Process.Start("C:\室內設計中心\我的圖庫\")
    End Sub

    Private Sub idOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idOK.Click
        On Error Resume Next
        If idDCMyBlocksName.Text = "" Then
            MsgBox("我的圖庫組名稱不能空白！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If
        ' Output mode truncates the group-list file, so it ends up holding just this name.
        FileOpen(1, "C:\室內設計中心\我的圖庫\我的圖庫組.txt", Microsoft.VisualBasic.OpenMode.Output)
        PrintLine(1, idDCMyBlocksName.Text)
        FileClose(1)
        MsgBox(" 設定使用【" & idDCMyBlocksName.Text & "】圖庫組。", MsgBoxStyle.Information, "draleLia室內設計師")

    End Sub

    Private Sub idRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idRename.Click
        On Error Resume Next
        If idDCMyBlocksName.Text = "" Then
            MsgBox("圖庫組名稱不能空白！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If
        If idRenameTextBox.Text = "" Then
            MsgBox("更名圖庫組名稱不能空白！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If

        ' An existing target folder would make the directory rename fail, so the name is refused
        ' before anything is renamed.
        If My.Computer.FileSystem.DirectoryExists("C:\室內設計中心\我的圖庫\" & idRenameTextBox.Text) Then
            MsgBox("【" & idRenameTextBox.Text & "】已經有同名的圖庫組！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If

        ' The marker file is renamed first, with only a new file name, so it stays in the old
        ' folder. For example, renaming A to B turns A\A.txt into A\B.txt.
        Dim idSOURCE As String = "C:\室內設計中心\我的圖庫\" & idDCMyBlocksName.Text & "\" & idDCMyBlocksName.Text & ".txt"
        Dim idDESTINATION As String = idRenameTextBox.Text & ".txt"

        My.Computer.FileSystem.RenameFile(idSOURCE, idDESTINATION)
        ' If the source still exists, the file rename failed and nothing has changed yet.
        If My.Computer.FileSystem.FileExists(idSOURCE) Then Exit Sub
        ' Err is cleared so the check below sees only a failure of the directory rename.
        Err.Clear()
        My.Computer.FileSystem.RenameDirectory("C:\室內設計中心\我的圖庫\" & idDCMyBlocksName.Text, idRenameTextBox.Text)
        If Err.Number <> 0 Then
            ' If the folder cannot be renamed, the marker is renamed back (A\B.txt to A\A.txt), so
            ' folder and file names stay paired.
            My.Computer.FileSystem.RenameFile("C:\室內設計中心\我的圖庫\" & idDCMyBlocksName.Text & "\" & idDESTINATION, idDCMyBlocksName.Text & ".txt")
            Exit Sub
        End If


        ' The renamed group becomes the chosen one in the group-list file.
        FileOpen(1, "C:\室內設計中心\我的圖庫\我的圖庫組.txt", Microsoft.VisualBasic.OpenMode.Output)
        PrintLine(1, idRenameTextBox.Text)
        FileClose(1)

        idMyBlocksListBox.Items.Clear()
        Dim directory = New DirectoryInfo("C:\室內設計中心\我的圖庫")
        Dim directories = directory.GetDirectories
        For Each subDirectory In directories
            idMyBlocksListBox.Items.Add(subDirectory)
        Next subDirectory

        idMyBlocksListBox.Text = idRenameTextBox.Text
        idDCMyBlocksName.Text = idMyBlocksListBox.Text
        idRenameTextBox.Text = idMyBlocksListBox.Text
        idNewTextBox.Text = ""
        idDeleteName.Text = idMyBlocksListBox.Text

        idEditBlocks.Text = "編輯 " & idMyBlocksListBox.Text
        idEditBlocks.Enabled = True


    End Sub

    Private Sub idNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idNew.Click
        On Error Resume Next
        If idNewTextBox.Text = "" Then
            MsgBox("新建圖庫組名稱不能空白！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If

        ' Creating over an existing folder would mix two groups, so duplicates are refused.
        If My.Computer.FileSystem.DirectoryExists("C:\室內設計中心\我的圖庫\" & idNewTextBox.Text) Then
            MsgBox("【" & idNewTextBox.Text & "】已經有同名的圖庫組！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If

        ' Creates the folder plus its marker file. For example, group B gets B\B.txt containing
        ' $B. The group-list file is not changed here.
        My.Computer.FileSystem.CreateDirectory("C:\室內設計中心\我的圖庫\" & idNewTextBox.Text)
        FileOpen(1, "C:\室內設計中心\我的圖庫\" & idNewTextBox.Text & "\" & idNewTextBox.Text & ".txt", Microsoft.VisualBasic.OpenMode.Output)
        PrintLine(1, "$" & idNewTextBox.Text)
        FileClose(1)
        idMyBlocksListBox.Items.Clear()
        Dim directory = New DirectoryInfo("C:\室內設計中心\我的圖庫")
        Dim directories = directory.GetDirectories
        For Each subDirectory In directories
            idMyBlocksListBox.Items.Add(subDirectory)
        Next subDirectory

        ' Selects the new group so the other boxes and the edit button refer to it.
        idMyBlocksListBox.Text = idNewTextBox.Text
        idDCMyBlocksName.Text = idMyBlocksListBox.Text
        idRenameTextBox.Text = idMyBlocksListBox.Text
        idNewTextBox.Text = ""
        idDeleteName.Text = idMyBlocksListBox.Text

        idEditBlocks.Text = "編輯 " & idMyBlocksListBox.Text
        idEditBlocks.Enabled = True

    End Sub

    Private Sub idDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idDelete.Click
        On Error Resume Next
        If idDCMyBlocksName.Text = "" Then
            MsgBox("圖庫組名稱不能空白！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If
        If idDeleteName.Text = "" Then
            MsgBox("刪除圖庫組名稱不能空白！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If

        If MsgBox("您確定要刪除【" & idDeleteName.Text & "】圖庫組？", MsgBoxStyle.Question + MsgBoxStyle.OkCancel, "draleLia室內設計師") = MsgBoxResult.Cancel Then Exit Sub

        Err.Clear()
        ' AllDialogs shows the shell's confirmation and progress, and the folder goes to the
        ' Recycle Bin. Cancelling there raises an error, so the handler exits before the
        ' group-list file is touched.
        My.Computer.FileSystem.DeleteDirectory("C:\室內設計中心\我的圖庫\" & idDeleteName.Text, FileIO.UIOption.AllDialogs, FileIO.RecycleOption.SendToRecycleBin)
        If Err.Number <> 0 Then Exit Sub
        ' Writes an empty line so no group is chosen. The next Load then reads an empty name and
        ' disables editing.
        FileOpen(1, "C:\室內設計中心\我的圖庫\我的圖庫組.txt", Microsoft.VisualBasic.OpenMode.Output)
        PrintLine(1, "")
        FileClose(1)

        idMyBlocksListBox.Items.Clear()
        Dim directory = New DirectoryInfo("C:\室內設計中心\我的圖庫")
        Dim directories = directory.GetDirectories
        For Each subDirectory In directories
            idMyBlocksListBox.Items.Add(subDirectory)
        Next subDirectory

        ' With nothing selected, every box is emptied and editing stays disabled until another
        ' group is picked.
        idMyBlocksListBox.Text = ""
        idDCMyBlocksName.Text = idMyBlocksListBox.Text
        idRenameTextBox.Text = idMyBlocksListBox.Text
        idNewTextBox.Text = ""
        idDeleteName.Text = idMyBlocksListBox.Text
        idEditBlocks.Text = "編輯 " & idMyBlocksListBox.Text
        idEditBlocks.Enabled = False

    End Sub

    Private Sub idEditBlocks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idEditBlocks.Click
        On Error Resume Next
        ' The choice is saved before the form closes and idMain.idEditDCM runs, so the stored
        ' group matches the one named on the button.
        FileOpen(1, "C:\室內設計中心\我的圖庫\我的圖庫組.txt", Microsoft.VisualBasic.OpenMode.Output)
        PrintLine(1, idDCMyBlocksName.Text)
        FileClose(1)
        MsgBox(" 設定使用【" & idDCMyBlocksName.Text & "】圖庫組。", MsgBoxStyle.Information, "draleLia室內設計師")
        Me.Close()
        idMain.idEditDCM()
    End Sub

    Private Sub idQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idQuit.Click
        ' Closes without saving. The group-list file keeps whatever OK, rename, delete or edit
        ' last wrote.
        Me.Close()
    End Sub
End Class
