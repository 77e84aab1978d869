''' <summary>
''' Renames a layer-conversion text file in a fixed folder to the name typed in
''' idExchangeNewNameTextBox, then returns to a new idLayersExportExchangeDia. Cancel returns the
''' same way without renaming. An empty name, a name already taken, or a rename error keeps this
''' dialog open with a message.
''' </summary>
Public Class idLayersExchangeRenameDia
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        On Error Resume Next
        If (idExchangeNewNameTextBox.Text = "") Then
            MsgBox("新檔案名稱不能空白！", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "draleLia室內設計師")
        Else
            If My.Computer.FileSystem.FileExists("C:\室內設計中心\轉換檔案\" + idExchangeNewNameTextBox.Text + ".txt") Then
                MsgBox("C:\室內設計中心\轉換檔案\" + idExchangeNewNameTextBox.Text + ".txt" + " 已經有同名的轉換圖層檔案名稱！", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "draleLia室內設計師")
            Else
                ' Clearing first makes Err.Number reflect only the rename. RenameFile takes a bare
                ' file name, so the file stays in the same folder.
                Err.Clear()
                My.Computer.FileSystem.RenameFile("C:\室內設計中心\轉換檔案\" + idExchangeNameTextBox.Text + ".txt", idExchangeNewNameTextBox.Text + ".txt")
                If Err.Number <> 0 Then
                    MsgBox(Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "draleLia室內設計師")
                    Err.Clear()
                    Exit Sub
                End If
                Dim ExportForm As New idLayersExportExchangeDia
                ExportForm.Show()
                Me.Close()
            End If
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        On Error Resume Next
        Dim ExportForm As New idLayersExportExchangeDia
        ExportForm.Show()
        Me.Close()
    End Sub
End Class
