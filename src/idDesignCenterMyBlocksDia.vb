' Lets the user choose which subfolder of a fixed library root is the current block group, and
' saves that choice as one line in a group text file in the root. On load, if the root is missing,
' it creates one default group folder with its own text file and writes the group file. It then
' fills the list with the root's subfolders and reads the saved name back to preselect it.
' Selecting an item copies its name into the name box, and OK writes that box back to the group
' file.
Imports System.IO
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput

Partial Public Class idDesignCenterMyBlocksDia
    Dim idDocument As Document = Application.DocumentManager.MdiActiveDocument
    Dim idEditor As Editor = Application.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Database = HostApplicationServices.WorkingDatabase
    ''' <summary>
    ''' Group name read from the group file on load; it stays empty when that file is empty or was
    ''' just created.
    ''' </summary>
    Dim idDesignCenterMyBlocksName As String

    Public ReadOnly Property ThisDrawing() As Autodesk.AutoCAD.Interop.AcadDocument
        Get
            Return Application.DocumentManager.MdiActiveDocument.GetAcadDocument
        End Get
    End Property


    Private Sub idDesignCenterMyBlocksEditDia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Every step below runs under Resume Next, so a failed folder or file call leaves the list
        ' or name as it was and loading continues.
        On Error Resume Next
        ' The list shows and matches each folder by its name, which is not ToString on every runtime.
        idMyBlocksListBox.DisplayMember = "Name"
        If My.Computer.FileSystem.DirectoryExists("C:\室內設計中心\我的圖庫") Then
            idMyBlocksListBox.Items.Clear()
            Dim drsub As DirectoryInfo = New DirectoryInfo("C:\室內設計中心\我的圖庫")
            Dim drs() As DirectoryInfo = drsub.GetDirectories
            Dim frs As DirectoryInfo
            For Each frs In drs
                idMyBlocksListBox.Items.Add(frs)
            Next
        Else
            ' Creating the nested default folder also creates the root, so the listing below finds
            ' at least this one group.
            My.Computer.FileSystem.CreateDirectory("C:\室內設計中心\我的圖庫\我的圖庫")
            FileOpen(1, "C:\室內設計中心\我的圖庫\我的圖庫組.txt", Microsoft.VisualBasic.OpenMode.Output)
            PrintLine(1, "我的圖庫")
            FileClose(1)
            FileOpen(1, "C:\室內設計中心\我的圖庫\我的圖庫\我的圖庫.txt", Microsoft.VisualBasic.OpenMode.Output)
            PrintLine(1, "$我的圖庫")
            FileClose(1)
            idMyBlocksListBox.Items.Clear()
            Dim drsub As DirectoryInfo = New DirectoryInfo("C:\室內設計中心\我的圖庫")
            Dim drs() As DirectoryInfo = drsub.GetDirectories
            Dim frs As DirectoryInfo
            For Each frs In drs
                idMyBlocksListBox.Items.Add(frs)
            Next
        End If

        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖庫\我的圖庫組.txt") Then
            FileOpen(1, "C:\室內設計中心\我的圖庫\我的圖庫組.txt", Microsoft.VisualBasic.OpenMode.Input)
            ' Input reads only the first comma- or line-delimited field, so only the first saved
            ' name is used.
            Input(1, idDesignCenterMyBlocksName)
            FileClose(1)
        Else
            FileOpen(1, "C:\室內設計中心\我的圖庫\我的圖庫組.txt", Microsoft.VisualBasic.OpenMode.Output)
            FileClose(1)
        End If

        ' Setting Text selects the list item whose Name equals the saved group, and the name box
        ' then copies whatever text the list shows.
        idMyBlocksListBox.Text = idDesignCenterMyBlocksName
        idDCMyBlocksName.Text = idMyBlocksListBox.Text

    End Sub

    Private Sub idMyBlocksListBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idMyBlocksListBox.SelectedIndexChanged
        On Error Resume Next
        idDCMyBlocksName.Text = idMyBlocksListBox.Text
    End Sub

    Private Sub idMyBlocksListBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles idMyBlocksListBox.DoubleClick
        On Error Resume Next
        ' Opens the library root in the shell, not the folder that was double-clicked.
        System.Diagnostics.Process.Start("C:\室內設計中心\我的圖庫\")
    End Sub

    Private Sub idOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idOK.Click
        On Error Resume Next
        If idDCMyBlocksName.Text = "" Then
            MsgBox("我的圖庫組名稱不能空白！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        Else
            ' Output mode truncates the file, so afterwards it holds only the newly chosen group
            ' name.
            FileOpen(1, "C:\室內設計中心\我的圖庫\我的圖庫組.txt", Microsoft.VisualBasic.OpenMode.Output)
            PrintLine(1, idDCMyBlocksName.Text)
            FileClose(1)
            MsgBox(" 設定使用【" & idDCMyBlocksName.Text & "】圖庫組。", MsgBoxStyle.Information, "draleLia室內設計師")
            Me.Close()
            Exit Sub
        End If
    End Sub

End Class
