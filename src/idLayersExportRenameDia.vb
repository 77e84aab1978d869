' Renames an exported layer text file in a fixed export folder, taking the old name from one text
' box and the new name from another. Cancel and a successful rename each open a new exchange
' dialog and then close this one.
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry

Public Class idLayersExportRenameDia

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' A failed rename shows its error message, and this dialog stays open.
        On Error Resume Next
        ' Only the new name is checked for being blank; the old name is used as given.
        If idExportNewNameTextBox.Text = "" Then
            MsgBox("新檔案名稱不能空白！", MsgBoxStyle.Critical, "draleLia室內設計師")
        Else
            ' Refusing an existing target stops RenameFile from failing on a name clash; both
            ' names get the .txt extension appended.
            If My.Computer.FileSystem.FileExists("C:\室內設計中心\匯出檔案\" & idExportNewNameTextBox.Text & ".txt") Then
                MsgBox("C:\室內設計中心\匯出檔案\" & idExportNewNameTextBox.Text & ".txt" & " 已經有同名的匯出圖層檔案名稱！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Else
                ' Under Resume Next, clearing Err first means any error number seen below comes
                ' from RenameFile alone.
                Err.Clear()
                ' RenameFile takes the full old path but only a bare new file name, so the renamed
                ' file stays in the same folder.
                My.Computer.FileSystem.RenameFile("C:\室內設計中心\匯出檔案\" & idExportNameTextBox.Text & ".txt", idExportNewNameTextBox.Text & ".txt")
                If Err.Number <> 0 Then
                    MsgBox(Err.Description, MsgBoxStyle.Critical, "draleLia室內設計師")
                    Exit Sub
                End If
                Dim idLayersExport As New idLayersExportExchangeDia
                idLayersExport.Show()
                Me.Close()
            End If
        End If
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        On Error Resume Next
        Dim idLayersExport As New idLayersExportExchangeDia
        idLayersExport.Show()
        Me.Close()
    End Sub

End Class
