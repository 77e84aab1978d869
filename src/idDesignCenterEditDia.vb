Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput

Public Class idDesignCenterEditDia
    Dim idDocument As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
    Dim idEditor As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Autodesk.AutoCAD.DatabaseServices.Database = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase

    ''' <summary>
    ''' Each array has indices 0 to 29. idButton is refilled from index 0 for every tab, so it only
    ''' holds the latest tab's buttons; earlier buttons stay alive through their tab page's
    ''' Controls.
    ''' </summary>
    Dim idTabPage(29) As System.Windows.Forms.TabPage
    Dim idButton(29) As System.Windows.Forms.Button

    Public idDesignCenterBlocksDirectory As String
    Public idDesignCenterBlocksFile As String

    Public ReadOnly Property ThisDrawing() As Autodesk.AutoCAD.Interop.AcadDocument
        Get
            Return Autodesk.AutoCAD.ApplicationServices.DocumentExtension.GetAcadDocument(Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument)
        End Get
    End Property

    Private Sub idDesignCenterEditDia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Dim IsTab As String = ""
        Dim Line As String = ""
        Dim PageTotal As Integer = 0
        Dim TextPageTotal As Integer = -1
        Dim RightTextPage As Integer = -1

        Dim BlocksFileToEdit As String = "C:\室內設計中心\" + idDesignCenterBlocksDirectory + "\" + idDesignCenterBlocksFile + ".txt"
        If My.Computer.FileSystem.FileExists(BlocksFileToEdit) Then
            ' Err is cleared before the loop and after each entry, so the check at the top of the
            ' loop only sees a failure from the previous read and stops reading on it.
            Err.Clear()
            Microsoft.VisualBasic.FileSystem.FileOpen(1, BlocksFileToEdit, Microsoft.VisualBasic.OpenMode.Input)
            Do Until EOF(1)
                If Err.Number <> 0 Then Exit Do
                ' Input reads one comma-delimited field, not a whole line, so a line containing a
                ' comma yields more than one entry.
                FileSystem.Input(1, Line)
                IsTab = Strings.Left(Line, 1)
                ' A leading "$" starts a new tab named by the rest of the line. Any other entry
                ' becomes a button on the latest tab, so the file needs a "$" line before its
                ' first entry.
                If IsTab = "$" Then
                    Line = Mid(Line, 2)
                    PageTotal = PageTotal + 1
                    TextPageTotal = -1
                    RightTextPage = -1
                    idTabPage(PageTotal) = New System.Windows.Forms.TabPage
                    idTabControl.Controls.Add(idTabPage(PageTotal))
                    idTabPage(PageTotal).Text = Line
                Else
                    TextPageTotal = TextPageTotal + 1
                    idButton(TextPageTotal) = New System.Windows.Forms.Button
                    With idButton(TextPageTotal)
                        .Width = 120 : .Height = 30
                        .Text = Line
                    End With
                    ' The first 15 buttons of a tab (indices 0–14) stack at x=10, and later ones
                    ' at x=142, 36 units apart (a 30-unit button plus a 6-unit gap). For example,
                    ' index 3 gets top 118, and index 16 (right-column slot 1) gets top 46.
                    If TextPageTotal < 15 Then
                        With idButton(TextPageTotal)
                            .Left = 10 : .Top = 10 + (TextPageTotal * 36)
                        End With
                    Else
                        RightTextPage = RightTextPage + 1
                        With idButton(TextPageTotal)
                            .Left = 142 : .Top = 10 + (RightTextPage * 36)
                        End With
                    End If
                    idTabPage(PageTotal).Controls.Add(idButton(TextPageTotal))
                    AddHandler idButton(TextPageTotal).Click, AddressOf idButton_Click
                End If
                Err.Clear()
            Loop
            Microsoft.VisualBasic.FileSystem.FileClose(1)
        Else
            MsgBox("正在編輯的圖庫組不存在，請重新選擇圖庫組。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "draleLia室內設計師")
            idMain.idEditDCMyBlocks()
            Me.Close()
        End If

        Me.Text = "室內設計中心 - " + idDesignCenterBlocksFile
        Me.idBlocksFileEdit.Text = "編輯" + idDesignCenterBlocksFile + "架構"

    End Sub

    Private Sub idButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim BlockFile As String = "C:\室內設計中心\" + idDesignCenterBlocksDirectory + "\" & sender.Text & ".dwg"
        If My.Computer.FileSystem.FileExists(BlockFile) Then
            ' ThisDrawing re-reads the active document on every access, so in the else branch
            ' SaveAs applies to the document that is active after Add, written to BlockFile.
            ThisDrawing.Application.Documents.Open(BlockFile, , )
        Else
            ThisDrawing.Application.Documents.Add()
            ThisDrawing.SaveAs(BlockFile)
            MsgBox(" 新建" + idDesignCenterBlocksDirectory + "【" & sender.Text & "】", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "draleLia室內設計師")
        End If
    End Sub

    Private Sub idBlocksFileEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idBlocksFileEdit.Click
        On Error Resume Next
        Dim BlocksFileToEdit As String = "C:\室內設計中心\" + idDesignCenterBlocksDirectory + "\" + idDesignCenterBlocksFile + ".txt"
        If My.Computer.FileSystem.FileExists(BlocksFileToEdit) Then
            System.Diagnostics.Process.Start("notepad.exe", BlocksFileToEdit)
        Else
            ' Opening for Output creates an empty file, so Notepad always has a file to open.
            Microsoft.VisualBasic.FileSystem.FileOpen(1, BlocksFileToEdit, Microsoft.VisualBasic.OpenMode.Output)
            Microsoft.VisualBasic.FileSystem.FileClose(1)
            System.Diagnostics.Process.Start("notepad.exe", BlocksFileToEdit)
        End If
    End Sub

    Private Sub idUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idUpdate.Click
        On Error Resume Next
        ' Four specific directory names each call their own idDesignCenter routine. The fifth
        ' name, and any unmatched name, both call idDesignCenterEditM.
        Select Case idDesignCenterBlocksDirectory
            Case "立面圖庫"
                idDesignCenter.idDesignCenterEditE()
            Case "大樣圖庫"
                idDesignCenter.idDesignCenterEditD()
            Case "傢俱圖庫"
                idDesignCenter.idDesignCenterEditF()
            Case "索引圖庫"
                idDesignCenter.idDesignCenterEditI()
            Case "我的圖庫"
                idDesignCenter.idDesignCenterEditM()
            Case Else
                idDesignCenter.idDesignCenterEditM()
        End Select
        Me.Close()
    End Sub

    Private Sub idQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idQuit.Click
        Me.Close()
    End Sub

End Class
