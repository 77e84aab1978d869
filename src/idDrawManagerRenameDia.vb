' Renames a saved drawing text file in a fixed drawings folder, from the name in one box to the
' name in another, and then returns to the drawing manager. OK rejects an empty new name and a new
' name whose file already exists. It clears Err before the rename, so the check that follows sees
' only that call's error. Cancel and a successful rename both open a fresh manager dialog before
' closing this form.
Partial Public Class idDrawManagerRenameDia

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' A failed rename shows its error and keeps this form open; the manager reopens only
        ' after a successful rename.
        On Error Resume Next
        If idDrawNewNameTextBox.Text = "" Then
            MsgBox("新檔案名稱不能空白！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        Else
            '檢查是否已有檔案存在
            If My.Computer.FileSystem.FileExists("C:\室內設計中心\圖面檔案\" & idDrawNewNameTextBox.Text & ".txt") Then
                MsgBox("C:\室內設計中心\圖面檔案\" & idDrawNewNameTextBox.Text & ".txt 已經有同名的匯出圖層檔案名稱！", MsgBoxStyle.Critical, "draleLia室內設計師")
                Exit Sub
            Else
                Err.Clear()
                My.Computer.FileSystem.RenameFile("C:\室內設計中心\圖面檔案\" & idDrawNameTextBox.Text & ".txt", idDrawNewNameTextBox.Text & ".txt")
                If Err.Number <> 0 Then
                    MsgBox("檔案更名失敗：" & Err.Description, MsgBoxStyle.Critical, "draleLia室內設計師")
                    Err.Clear()
                    Exit Sub
                End If
                Dim dialog As idDrawManagerDia = New idDrawManagerDia()
                dialog.Show()
                Me.Close()
            End If
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        On Error Resume Next
        Dim dialog As idDrawManagerDia = New idDrawManagerDia()
        dialog.Show()
        Me.Close()
    End Sub

End Class
