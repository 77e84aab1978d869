''' <summary>
''' Shows the installed version, read from the registry, and compares it with a version file
''' downloaded over the network, offering to download and run a newer installer. Load stores the
''' registry value in draleLiaVersion, and idUpdate_Click later compares it with the downloaded
''' text. The version file is downloaded to a local path, read, and then deleted. Errors are passed
''' over and checked afterwards through Err.Number. Quitting opens a new draleLiaStartupForm.
''' </summary>
Public Class draleLiaVersionForm
    Dim draleLiaName As String = "draleLia2022" ' 軟體
    Dim draleLiaVersion As String ' 版本
    Private Sub draleLiaVersionForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' If the registry key or value is missing, draleLiaVersion is left Nothing, so the label
        ' shows only the prefix.
        On Error Resume Next
        'draleLia 版本
        draleLiaVersion = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\fennoBex\" + draleLiaName, "Version", Nothing)
        idVersionLabel.Text = "使用版本：" & draleLiaVersion
    End Sub

    Private Sub idUpdate_Click(sender As Object, e As EventArgs) Handles idUpdate.Click
        On Error Resume Next
        Dim netAvailable As Boolean = My.Computer.Network.IsAvailable
        If (netAvailable = True) Then
            ' The final True overwrites any file already at the target path, and 1000 is the
            ' connection timeout in milliseconds.
            My.Computer.Network.DownloadFile("https://download.vendor.example/draleLiaVersion.data", "C:\ProgramData\Autodesk\ApplicationPlugins\appVersion.data", "", "", False, 1000, True) '下載版本資料
            Application.DoEvents()
            System.Threading.Thread.Sleep(1000)
            Dim appVersionFile As Boolean = My.Computer.FileSystem.FileExists("C:\ProgramData\Autodesk\ApplicationPlugins\appVersion.data")
            Dim appVersion As String = My.Computer.FileSystem.ReadAllText("C:\ProgramData\Autodesk\ApplicationPlugins\appVersion.data") 'draleLia最新版本
            Application.DoEvents()
            System.Threading.Thread.Sleep(1000)
            My.Computer.FileSystem.DeleteFile("C:\ProgramData\Autodesk\ApplicationPlugins\appVersion.data") '刪除版本資料
            ' Under On Error Resume Next, a failure in the download, read or delete leaves
            ' Err.Number nonzero, which leads to the failure message.
            If (appVersionFile = True AndAlso Err.Number = 0) Then
                ' The two versions are compared as exact strings, so any difference prompts for an
                ' update, not only a higher number. For example, 1.0 against 1.0.1 prompts.
                If (draleLiaVersion = appVersion) Then
                    Return
                Else
                    If MsgBox("有最新版的 draleLia室內設計師。" + vbCrLf + " " + vbCrLf + "最新版本：" & appVersion & vbCrLf + " " + vbCrLf + "現在更新？", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "draleLia室內設計師 - 最新版本更新") = vbYes Then '檢查版本更新
                        My.Computer.Network.DownloadFile("https://download.vendor.example/" + draleLiaName + ".exe", "C:\室內設計中心\安裝軟體\" + draleLiaName + ".exe", "", "", False, 1000, True) '下載最新版本安裝檔
                        Application.DoEvents()
                        System.Threading.Thread.Sleep(3000)
                        Dim pFile As Boolean = My.Computer.FileSystem.FileExists("C:\室內設計中心\安裝軟體\" + draleLiaName + ".exe")
                        ' If the installer is not on disk, the downloads page opens so the user
                        ' can fetch it by hand.
                        If (pFile = True) Then
                            Me.Close()
                            System.Diagnostics.Process.Start("C:\室內設計中心\安裝軟體\" + draleLiaName + ".exe") 'draleLia最新版本 安裝
                        Else
                            Me.Close()
                            System.Diagnostics.Process.Start("https://www.vendor.example/downloads/") 'draleLia最新版本 下載檔案
                        End If
                        Return
                    End If
                End If
            Else
                MsgBox("檢查版本更新失敗，請稍後再試！", MsgBoxStyle.Critical, "draleLia室內設計師")
            End If
        Else
            MsgBox("檢查版本更新需網際網路連線！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Return
        End If
    End Sub

    Private Sub idLinkLabel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles idLinkLabel.LinkClicked
        On Error Resume Next
        System.Diagnostics.Process.Start("https://www.vendor.example/downloads/") 'draleLia最新版本 下載檔案
    End Sub

    Private Sub idQuit_Click(sender As Object, e As EventArgs) Handles idQuit.Click
        On Error Resume Next
        Dim StartupForm As New draleLiaStartupForm
        StartupForm.Show()
        Me.Close()
    End Sub
End Class
