' Lets the user manage two folders of layer text files and apply them to the active drawing
' through the COM interop layer objects. Export files hold one line per layer (name, colour index,
' linetype, on flag) written from the drawing; "顯示圖面" reads one back, switches every layer off and
' restyles the layers that match. Exchange files hold name pairs that rename layers one way
' ("轉成標準圖層") or back ("轉成 … 圖層"), and new ones are copied from a template. The list boxes are
' filled from the folder contents, and selecting an item copies its name into the matching text
' box, which the file buttons then read. Every handler runs under On Error Resume Next, so a
' failing statement is skipped and the handler carries on.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.EditorInput

Public Class idLayersExportExchangeDia
    ''' <summary>
    ''' Looks up the COM document of whichever drawing is active each time it is read, so every
    ''' layer change below goes to the drawing the user is in when the button is pressed.
    ''' </summary>
    Public ReadOnly Property ThisDrawing() As Autodesk.AutoCAD.Interop.AcadDocument
        Get
            Return Autodesk.AutoCAD.ApplicationServices.DocumentExtension.GetAcadDocument(Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument)
        End Get
    End Property

    ''' <summary>
    ''' These three are captured once, when the form is constructed, so they keep pointing at the
    ''' drawing that was active then, unlike ThisDrawing.
    ''' </summary>
    Dim idDocument As Document = Core.Application.DocumentManager.MdiActiveDocument
    Dim idEditor As Editor = Core.Application.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Database = HostApplicationServices.WorkingDatabase

    ''' <summary>
    ''' Fills both list boxes, or creates a folder that is missing so the later handlers can list
    ''' and write into it; a newly created folder leaves its list as it was.
    ''' </summary>
    Private Sub idLayersExportExchangeDia_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any failure, such as a folder that cannot be created, is skipped silently and loading
        ' goes on.
        On Error Resume Next

        '確定 C:\室內設計中心\匯出檔案 是否存在？
        If My.Computer.FileSystem.DirectoryExists("C:\室內設計中心\匯出檔案") = True Then
            idExportNameTextBox.Text = ""
            idExportFileNameListBox.Items.Clear()

            Dim sFileName As String
            ' GetFiles returns every file in the folder, not only .txt ones, so any other file is
            ' listed too, under its full name.
            Dim di As New IO.DirectoryInfo("C:\室內設計中心\匯出檔案")
            Dim aryFi As IO.FileInfo() = di.GetFiles()
            Dim fi As IO.FileInfo

            For Each fi In aryFi
                sFileName = fi.Name
                ' Replace removes every ".txt" in the name, not only the extension: "a.txt.txt" is
                ' listed as "a".
                sFileName = Replace(sFileName, ".txt", "")
                idExportFileNameListBox.Items.Add(sFileName)
            Next
        Else
            ' The export list is not filled in this branch; an empty folder has no entries anyway.
            My.Computer.FileSystem.CreateDirectory("C:\室內設計中心\匯出檔案")
        End If
        '檢查 ok
        '----------------------------------------------------------------------------------------------

        '確定 C:\室內設計中心\轉換檔案 是否存在？
        If My.Computer.FileSystem.DirectoryExists("C:\室內設計中心\轉換檔案") = True Then
            idExchangeNameTextBox.Text = ""
            idExchangeFileNameListBox.Items.Clear()

            Dim sFileName As String
            Dim di As New IO.DirectoryInfo("C:\室內設計中心\轉換檔案")
            Dim aryFi As IO.FileInfo() = di.GetFiles()
            Dim fi As IO.FileInfo

            For Each fi In aryFi
                sFileName = fi.Name
                sFileName = Replace(sFileName, ".txt", "")
                idExchangeFileNameListBox.Items.Add(sFileName)
            Next
        Else
            ' Same handling for the exchange folder, which backs the rename buttons.
            My.Computer.FileSystem.CreateDirectory("C:\室內設計中心\轉換檔案")
        End If
        '檢查 ok
    End Sub

    '-------------------------- 開始 --------------------------

    '處理轉換圖層管理
    '新建 C:\室內設計中心\轉換檔案
    Private Sub idExchangeNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idExchangeNew.Click
        On Error Resume Next

        ' The text box is the only source of the file name, either typed or copied from the list
        ' by the selection handler.
        If idExchangeNameTextBox.Text = "" Then
            MsgBox("轉換圖層檔案名稱不能空白！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If

        ' A new exchange file must not replace an existing one; Edit is used to change an existing
        ' file.
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\轉換檔案\" & idExchangeNameTextBox.Text & ".txt") = True Then
            MsgBox("【" & idExchangeNameTextBox.Text & "】已經有同名的轉換圖層檔案名稱！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If
        '輸入錯誤
        '----------------------------------------------------------------------------------------------

        '檔案是否存在？
        '來源 "C:\室內設計中心\我的圖面\draleLia-標準圖層名稱\draleLia-轉換圖層樣版.txt"
        '目標 "C:\室內設計中心\轉換檔案"
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖面\draleLia-標準圖層名稱\draleLia-轉換圖層樣版.txt") = False Then
            ' The template is the only content a new exchange file gets, so without it nothing is
            ' created.
            MsgBox("【draleLia-轉換圖層樣版】錯誤，請重新安裝【室內設計中心】圖庫系統！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If

        ' The overwrite flag is True, but the check above has already stopped the copy when the
        ' target exists.
        My.Computer.FileSystem.CopyFile("C:\室內設計中心\我的圖面\draleLia-標準圖層名稱\draleLia-轉換圖層樣版.txt", "C:\室內設計中心\轉換檔案\" & idExchangeNameTextBox.Text & ".txt", True)
        '檢查 ok
        '----------------------------------------------------------------------------------------------

        If My.Computer.FileSystem.FileExists("C:\室內設計中心\轉換檔案\" & idExchangeNameTextBox.Text & ".txt") = True Then
            ' Success is judged by the file existing after the copy, because a failed CopyFile
            ' raises no visible error under On Error Resume Next.
            If MsgBox("C:\室內設計中心\轉換檔案\" & idExchangeNameTextBox.Text & ".txt 檔案新建完成！" & vbCrLf & "現在開始編輯？", MsgBoxStyle.Question + vbOKCancel, "draleLia室內設計師") = vbOK Then
                Process.Start("notepad.exe", "C:\室內設計中心\轉換檔案\" & idExchangeNameTextBox.Text & ".txt")
            End If
        Else
            MsgBox("C:\室內設計中心\轉換檔案\" & idExchangeNameTextBox.Text & ".txt 檔案新建失敗，請重新建立！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If
        '檢查 ok
        '----------------------------------------------------------------------------------------------

        '重新列 C:\室內設計中心\轉換檔案
        idExchangeNameTextBox.Text = ""
        ' Clearing and reading the folder again makes the new file show up in the list; the text
        ' box is emptied so the next action needs a fresh choice.
        idExchangeFileNameListBox.Items.Clear()
        Dim sFileName As String
        Dim di As New IO.DirectoryInfo("C:\室內設計中心\轉換檔案")
        Dim aryFi As IO.FileInfo() = di.GetFiles()
        Dim fi As IO.FileInfo

        For Each fi In aryFi
            sFileName = fi.Name
            sFileName = Replace(sFileName, ".txt", "")
            idExchangeFileNameListBox.Items.Add(sFileName)
        Next
    End Sub

    '編輯 C:\室內設計中心\轉換檔案
    Private Sub idExchangeEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idExchangeEdit.Click
        On Error Resume Next

        If idExchangeNameTextBox.Text = "" Then
            MsgBox("轉換圖層檔案名稱不能空白！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If

        ' Notepad is started as a separate process; this form does not wait for it or reload the
        ' file afterwards.
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\轉換檔案\" & idExchangeNameTextBox.Text & ".txt") = True Then
            Process.Start("notepad.exe", "C:\室內設計中心\轉換檔案\" & idExchangeNameTextBox.Text & ".txt")
            '檢查 ok
        Else
            MsgBox("C:\室內設計中心\轉換檔案\" & idExchangeNameTextBox.Text & ".txt 轉換圖層檔案不存在！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If
    End Sub

    '更名 C:\室內設計中心\轉換檔案
    Private Sub idExchangeRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idExchangeRename.Click
        On Error Resume Next

        If idExchangeNameTextBox.Text = "" Then
            MsgBox("轉換圖層檔案名稱不能空白！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If

        If My.Computer.FileSystem.FileExists("C:\室內設計中心\轉換檔案\" & idExchangeNameTextBox.Text & ".txt") = True Then
            '開始 idLayersExchangeRenameDia
            Dim dlgidLayersExchangeRenameDia As New idLayersExchangeRenameDia()

            ' The rename dialog gets the current name through its own text box before it is shown.
            dlgidLayersExchangeRenameDia.idExchangeNameTextBox.Text = idExchangeNameTextBox.Text
            ' Show is modeless, and this form closes right after, so the rename dialog carries on
            ' alone and has to refresh the lists itself if it reopens this form.
            dlgidLayersExchangeRenameDia.Show()
            '結束
            Me.Close()
            '檢查 ok
        Else
            MsgBox("C:\室內設計中心\轉換檔案\" & idExchangeNameTextBox.Text & ".txt 轉換圖層檔案不存在！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If
    End Sub

    '刪除 C:\室內設計中心\轉換檔案
    Private Sub idExchangeDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idExchangeDelete.Click
        On Error Resume Next

        If idExchangeNameTextBox.Text = "" Then
            MsgBox("轉換圖層檔案名稱不能空白！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If
        '輸入錯誤
        '----------------------------------------------------------------------------------------------

        '按鈕開始
        Me.Hide()

        '檔案是否存在？
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\轉換檔案\" & idExchangeNameTextBox.Text & ".txt") = False Then
            ' The form was hidden just before this check, so it is shown again before returning.
            MsgBox("C:\室內設計中心\轉換檔案\" & idExchangeNameTextBox.Text & ".txt 轉換圖層檔案不存在！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Me.Show()
            Exit Sub
        End If

        ' With AllDialogs the shell asks for confirmation; if the user cancels, DeleteFile raises
        ' OperationCanceledException, which On Error Resume Next skips, and the list is still
        ' rebuilt below.
        My.Computer.FileSystem.DeleteFile("C:\室內設計中心\轉換檔案\" & idExchangeNameTextBox.Text & ".txt", FileIO.UIOption.AllDialogs, FileIO.RecycleOption.SendToRecycleBin)

        '檢查 ok
        '----------------------------------------------------------------------------------------------

        '重新列 C:\室內設計中心\轉換檔案
        idRevert.Text = "轉成圖層"
        ' The revert button label named the deleted file, so it goes back to its generic caption.
        idExchangeNameTextBox.Text = ""
        idExchangeFileNameListBox.Items.Clear()

        Dim sFileName As String
        Dim di As New IO.DirectoryInfo("C:\室內設計中心\轉換檔案")
        Dim aryFi As IO.FileInfo() = di.GetFiles()
        Dim fi As IO.FileInfo

        For Each fi In aryFi
            sFileName = fi.Name
            sFileName = Replace(sFileName, ".txt", "")
            idExchangeFileNameListBox.Items.Add(sFileName)
        Next

        ' Shows the form again after the Recycle Bin dialog, which ran while it was hidden.
        Me.Show()
    End Sub

    '處理轉換圖層管理
    '轉成 draleLia 標準圖層
    Private Sub idExchange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idExchange.Click
        On Error Resume Next

        ' The check uses the list selection, but the file name is read from the text box, which
        ' the selection handler keeps in step with the list.
        If idExchangeFileNameListBox.SelectedItem = "" Then
            MsgBox("請選擇轉換圖層檔案名稱！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If


        ' Renames cannot be undone from this form except by the revert button, so the user
        ' confirms first.
        If MsgBox("確定執行 轉成 draleLia 標準圖層？", MsgBoxStyle.Question + vbOKCancel, "draleLia室內設計師") = vbCancel Then
            Exit Sub
        End If
        '輸入錯誤
        '----------------------------------------------------------------------------------------------

        '把 0 圖層開成白色
        Dim objADLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer = CType((ThisDrawing.Layers.Item("0")), Autodesk.AutoCAD.Interop.Common.AcadLayer)
        ' Layer 0 is made white, continuous, on, thawed and current, so the current layer is not
        ' one of the layers the loop renames and switches off.
        objADLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acWhite
        objADLayer.Linetype = "CONTINUOUS"
        objADLayer.LayerOn = True
        objADLayer.Freeze = False
        '成為目前層
        ThisDrawing.ActiveLayer = objADLayer
        '----------------------------------------------------------------------------------------------

        Dim idNewLayer As String = ""
        Dim idOldLayer As String = ""

        ' The file name comes from the text box, not from the selected list item.
        Dim idFileName As String = "C:\室內設計中心\轉換檔案\" & idExchangeNameTextBox.Text & ".txt"
        Dim idRenameError As String = ""

        If My.Computer.FileSystem.FileExists(idFileName) = True Then
            ' File number 1 is shared by every reader and writer in this class; each closes it
            ' before exiting.
            FileOpen(1, idFileName, Microsoft.VisualBasic.OpenMode.Input)
            Dim i As Integer = 0
            ' Each record is a pair: the draleLia name first, then the drawing's own name. The
            ' same file is read in reverse by the revert button.
            Do While Not EOF(1)
                ' Input reads comma- or line-delimited fields, so a record may be one line
                ' "NEW,OLD" or split over lines; each Input pair makes one record.
                Input(1, idNewLayer)
                Input(1, idOldLayer)
                i = i + 1

                '檢查輸入資料
                If idNewLayer = "" Or idOldLayer = "" Then
                    ' The count i is of records read, which equals the line number only when each
                    ' record sits on its own line.
                    MsgBox(idFileName & " 檔案不正確。" & vbCrLf & "第 " & i & " 行錯誤，名稱不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    '打開檔案
                    Process.Start("notepad.exe", idFileName)
                    Exit Sub
                End If
                '----------------------------------------------------------------------------------------------
                For Each objADLayer In ThisDrawing.Layers
                    ' Only an exact, case-sensitive match renames a layer; no wildcards are used
                    ' here.
                    If objADLayer.Name = idOldLayer Then
                        Err.Clear()
                        ' The rename can fail, for example when a layer with the new name already
                        ' exists; the Err check catches it because errors resume on the next line.
                        objADLayer.Name = idNewLayer
                        If Err.Number <> 0 Then
                            ' Failed pairs are collected as "OLD -> NEW" lines for the summary
                            ' message instead of stopping the run.
                            idRenameError = idRenameError & vbCrLf & idOldLayer & " -> " & idNewLayer
                            Err.Clear()
                        Else
                            ' A renamed layer is switched off: record "STD-WALL,WALL" turns layer
                            ' WALL into STD-WALL and hides it.
                            objADLayer.LayerOn = False
                        End If
                    End If

                Next
                '----------------------------------------------------------------------------------------------

            Loop
            ' After the file is closed and the result shown, the method sends two Ctrl+C
            ' characters to cancel any active command and then runs LAYERP in the drawing, whether
            ' or not the file existed.
            FileClose(1)

            ' An empty error list means every matching rename succeeded; pairs whose old name
            ' matched no layer are not reported.
            If idRenameError = "" Then
                MsgBox("轉成 draleLia 標準圖層 完成。", MsgBoxStyle.OkOnly, "draleLia室內設計師")
            Else
                MsgBox("轉成 draleLia 標準圖層 未完成。" & vbCrLf & "下列圖層無法更名：" & idRenameError, MsgBoxStyle.Critical, "draleLia室內設計師")
            End If
        Else
            MsgBox(idFileName & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If
        '存檔完成

        '檢查 ok
        ThisDrawing.SendCommand(Chr(3) & Chr(3) & "_LayerP" & vbCr)
        '----------------------------------------------------------------------------------------------

    End Sub

    '處理轉換圖層管理
    Private Sub idRevert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idRevert.Click
        On Error Resume Next

        ' Same selection check as the forward conversion; the name again comes from the text box.
        If idExchangeFileNameListBox.SelectedItem = "" Then
            MsgBox("請選擇轉換圖層檔案名稱！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If

        ' The prompt names the exchange file, whose second column holds the names the layers go
        ' back to.
        If MsgBox("確定執行 轉成 " & idExchangeNameTextBox.Text & " 圖層？", MsgBoxStyle.Question + vbOKCancel, "draleLia室內設計師") = vbCancel Then
            Exit Sub
        End If
        '輸入錯誤
        '----------------------------------------------------------------------------------------------

        '把 0 圖層開成白色
        Dim objADLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer = CType((ThisDrawing.Layers.Item("0")), Autodesk.AutoCAD.Interop.Common.AcadLayer)
        objADLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acWhite
        objADLayer.Linetype = "CONTINUOUS"
        objADLayer.LayerOn = True
        objADLayer.Freeze = False
        '成為目前層
        ThisDrawing.ActiveLayer = objADLayer
        '----------------------------------------------------------------------------------------------

        Dim idNewLayer As String = ""
        Dim idOldLayer As String = ""

        ' Reads the same exchange file as the forward conversion, with each pair's roles swapped.
        Dim idFileName As String = "C:\室內設計中心\轉換檔案\" & idExchangeNameTextBox.Text & ".txt"
        Dim idRenameError As String = ""

        If My.Computer.FileSystem.FileExists(idFileName) = True Then
            FileOpen(1, idFileName, Microsoft.VisualBasic.OpenMode.Input)
            Dim i As Integer = 0
            Do While Not EOF(1)
                ' Fields are read in the same order as the forward conversion, first name then
                ' second name, and the comparison below is what reverses them.
                Input(1, idNewLayer)
                Input(1, idOldLayer)
                i = i + 1

                '檢查輸入資料
                If idNewLayer = "" Or idOldLayer = "" Then
                    MsgBox(idFileName & " 檔案不正確。" & vbCrLf & "第 " & i & " 行錯誤，名稱不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    '打開檔案
                    Process.Start("notepad.exe", idFileName)
                    Exit Sub
                End If
                '----------------------------------------------------------------------------------------------
                For Each objADLayer In ThisDrawing.Layers
                    ' The layer is now found by the first name of the pair and given back the
                    ' second: "STD-WALL,WALL" turns STD-WALL into WALL.
                    If objADLayer.Name = idNewLayer Then
                        Err.Clear()
                        ' As in the forward pass, a clash with an existing layer name raises an
                        ' error that is recorded instead of stopping the loop.
                        objADLayer.Name = idOldLayer
                        If Err.Number <> 0 Then
                            idRenameError = idRenameError & vbCrLf & idNewLayer & " -> " & idOldLayer
                            Err.Clear()
                        Else
                            ' Reverted layers are also switched off, just as converted ones are.
                            objADLayer.LayerOn = False
                        End If
                    End If

                Next
                '----------------------------------------------------------------------------------------------

            Loop
            ' Closing file number 1 here frees it for the other handlers before the summary and
            ' the LAYERP command.
            FileClose(1)

            If idRenameError = "" Then
                MsgBox("轉成 " & idExchangeNameTextBox.Text & " 圖層 完成。", MsgBoxStyle.OkOnly, "draleLia室內設計師")
            Else
                MsgBox("轉成 " & idExchangeNameTextBox.Text & " 圖層 未完成。" & vbCrLf & "下列圖層無法更名：" & idRenameError, MsgBoxStyle.Critical, "draleLia室內設計師")
            End If
        Else
            MsgBox(idFileName & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If
        '存檔完成

        '檢查 ok
        ThisDrawing.SendCommand(Chr(3) & Chr(3) & "_LayerP" & vbCr)
        '----------------------------------------------------------------------------------------------

    End Sub
    ' 開啟/關閉
    ' 按鈕 Text
    ' 轉換檔案名稱

    Private Sub idExchangeFileNameListBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idExchangeFileNameListBox.SelectedIndexChanged
        On Error Resume Next

        ' This text box is what every exchange button reads, so selecting a list item is the usual
        ' way to choose a file.
        idExchangeNameTextBox.Text = Replace(idExchangeFileNameListBox.Text, ".txt", "")
        ' The revert button caption names the selected file so the user sees which names the
        ' layers return to.
        idRevert.Text = "轉成 " & idExchangeNameTextBox.Text & " 圖層"
    End Sub

    '開啟 C:\室內設計中心\轉換檔案 目錄
    Private Sub idExchangeFileNameListBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles idExchangeFileNameListBox.DoubleClick
        On Error Resume Next

        ' Passing a folder path to Process.Start opens it in the shell's file browser.
        Process.Start("C:\室內設計中心\轉換檔案\")
    End Sub

    '--------------------------- 結束 ---------------------------

    Private Sub idExportFileNameListBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idExportFileNameListBox.SelectedIndexChanged
        On Error Resume Next

        ' Export buttons read this text box, so the selection sets the file used by Edit, Rename,
        ' Delete and "顯示圖面".
        idExportNameTextBox.Text = Replace(idExportFileNameListBox.Text, ".txt", "")
        ' The display button caption is updated to name the chosen export file.
        idDrawingShow.Text = "顯示 " & idExportNameTextBox.Text & " 圖面"
    End Sub

    '開啟 C:\室內設計中心\匯出檔案 目錄
    Private Sub idExportFileNameListBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles idExportFileNameListBox.DoubleClick
        On Error Resume Next

        ' Opens the export folder in the shell's file browser, where the user can work on the
        ' files directly.
        Process.Start("C:\室內設計中心\匯出檔案\")
    End Sub

    '處理匯出圖層管理
    '匯出
    Private Sub idExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idExport.Click
        On Error Resume Next

        ' The name typed here becomes the file name; it is not checked for characters a file name
        ' cannot hold.
        If idExportNameTextBox.Text = "" Then
            MsgBox("匯出圖層檔案名稱不能空白！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If

        ' An existing file is overwritten only after the user agrees; cancel leaves both the file
        ' and the drawing untouched.
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\匯出檔案\" & idExportNameTextBox.Text & ".txt") = True Then
            If MsgBox("匯出圖層檔案名稱已經有同名的檔案！" & vbCrLf & "取代同名的檔案？", MsgBoxStyle.Question + vbOKCancel, "draleLia室內設計師") = vbCancel Then
                Exit Sub
            End If
        End If
        '輸入錯誤
        '----------------------------------------------------------------------------------------------

        '把 0 圖層開成白色
        Dim objADLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer = CType((ThisDrawing.Layers.Item("0")), Autodesk.AutoCAD.Interop.Common.AcadLayer)
        ' Layer 0 is reset and made current before export, so its line in the file records white,
        ' CONTINUOUS and on.
        objADLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acWhite
        objADLayer.Linetype = "CONTINUOUS"
        objADLayer.LayerOn = True
        objADLayer.Freeze = False
        '成為目前層
        ThisDrawing.ActiveLayer = objADLayer
        '----------------------------------------------------------------------------------------------

        '產生標準圖層設定檔

        FileOpen(1, "C:\室內設計中心\匯出檔案\" & idExportNameTextBox.Text & ".txt", Microsoft.VisualBasic.OpenMode.Output)

        ' Output mode truncates the file, so the export holds only the layers in the drawing now,
        ' one line each.
        For Each objADLayer In ThisDrawing.Layers
            ' Fields are joined with ", " so "顯示圖面" can read them back with Input: layer 0 after
            ' the reset is written as "0, 7, CONTINUOUS, 1".
            Print(1, objADLayer.Name & ", ")
            ' The colour is stored as its integer index; the reader rejects an entry whose colour
            ' is 0.
            Print(1, CInt(objADLayer.color) & ", ")
            Print(1, objADLayer.Linetype & ", ")
            ' The on flag is written as 1 or 0 and ends the line with PrintLine.
            If objADLayer.LayerOn = True Then
                PrintLine(1, "1")
            Else
                PrintLine(1, "0")
            End If
        Next

        ' The file must be closed before Notepad opens it and before the folder listing below sees
        ' its final size.
        FileClose(1)
        '檢查 ok
        '----------------------------------------------------------------------------------------------

        '打開檔案
        Process.Start("notepad.exe", "C:\室內設計中心\匯出檔案\" & idExportNameTextBox.Text & ".txt")
        '----------------------------------------------------------------------------------------------
        '重新列 C:\室內設計中心\匯出檔案

        idExportNameTextBox.Text = ""
        ' The list is rebuilt so a newly created export file appears; the text box is emptied
        ' first.
        idExportFileNameListBox.Items.Clear()

        Dim sFileName As String
        Dim di As New IO.DirectoryInfo("C:\室內設計中心\匯出檔案")
        Dim aryFi As IO.FileInfo() = di.GetFiles()
        Dim fi As IO.FileInfo

        For Each fi In aryFi
            sFileName = fi.Name
            sFileName = Replace(sFileName, ".txt", "")
            idExportFileNameListBox.Items.Add(sFileName)
        Next
    End Sub

    '編輯 C:\室內設計中心\匯出檔案
    Private Sub idExportEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idExportEdit.Click
        On Error Resume Next

        If idExportNameTextBox.Text = "" Then
            MsgBox("匯出圖層檔案名稱不能空白！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If

        ' Edit only opens an existing file; a new one is created by the export button.
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\匯出檔案\" & idExportNameTextBox.Text & ".txt") = True Then
            Process.Start("notepad.exe", "C:\室內設計中心\匯出檔案\" & idExportNameTextBox.Text & ".txt")
            '檢查 ok
        Else
            MsgBox("C:\室內設計中心\匯出檔案\" & idExportNameTextBox.Text & ".txt 匯出圖層檔案不存在！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If
    End Sub

    '更名 C:\室內設計中心\匯出檔案
    Private Sub idExportRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idExportRename.Click
        On Error Resume Next

        If idExportNameTextBox.Text = "" Then
            MsgBox("匯出圖層檔案名稱不能空白！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If

        If My.Computer.FileSystem.FileExists("C:\室內設計中心\匯出檔案\" & idExportNameTextBox.Text & ".txt") = True Then
            '開始 idLayersExportRenameDia
            Dim dlgidLayersExportRenameDia As New idLayersExportRenameDia()

            ' The rename dialog receives the current name before it is shown modelessly, and this
            ' form closes after it.
            dlgidLayersExportRenameDia.idExportNameTextBox.Text = idExportNameTextBox.Text
            dlgidLayersExportRenameDia.Show()
            '結束
            Me.Close()
            '檢查 ok
        Else
            MsgBox("C:\室內設計中心\匯出檔案\" & idExportNameTextBox.Text & ".txt 匯出圖層檔案不存在！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If
    End Sub

    '刪除 C:\室內設計中心\匯出檔案
    Private Sub idExportDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idExportDelete.Click
        On Error Resume Next

        ' Deletion needs a name in the text box, either typed or chosen from the list.
        If idExportNameTextBox.Text = "" Then
            MsgBox("匯出圖層檔案名稱不能空白！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If
        '輸入錯誤
        '----------------------------------------------------------------------------------------------

        '按鈕開始
        Me.Hide()
        '----------------------------------------------------------------------------------------------

        '檔案是否存在？
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\匯出檔案\" & idExportNameTextBox.Text & ".txt") = False Then
            ' The form is hidden at this point, so it is shown again before leaving.
            MsgBox("C:\室內設計中心\匯出檔案\" & idExportNameTextBox.Text & ".txt 匯出圖層檔案不存在！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Me.Show()
            Exit Sub
        End If

        ' The file goes to the Recycle Bin after the shell confirmation; a cancel raises an error
        ' that is skipped, and the list is still rebuilt.
        My.Computer.FileSystem.DeleteFile("C:\室內設計中心\匯出檔案\" & idExportNameTextBox.Text & ".txt", FileIO.UIOption.AllDialogs, FileIO.RecycleOption.SendToRecycleBin)

        '檢查 ok
        '----------------------------------------------------------------------------------------------

        '重新列 C:\室內設計中心\匯出檔案
        idDrawingShow.Text = "顯示圖面"
        ' The display button caption named the deleted file, so it returns to its generic text.
        idExportNameTextBox.Text = ""
        idExportFileNameListBox.Items.Clear()

        Dim sFileName As String
        Dim di As New IO.DirectoryInfo("C:\室內設計中心\匯出檔案")
        Dim aryFi As IO.FileInfo() = di.GetFiles()
        Dim fi As IO.FileInfo

        For Each fi In aryFi
            sFileName = fi.Name
            sFileName = Replace(sFileName, ".txt", "")
            idExportFileNameListBox.Items.Add(sFileName)
        Next

        '按鈕開始
        Me.Show()
    End Sub

    '顯示圖面
    Private Sub idDrawingShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idDrawingShow.Click
        On Error Resume Next
        '打開檔案 C:\室內設計中心\匯出檔案\匯出圖層檔案名稱.txt 成為新的圖面
        '----------------------------------------------------------------------------------------------
        If idExportFileNameListBox.SelectedItem = "" Then
            ' Display needs a list selection; the file itself is found by the text box, which the
            ' selection filled in.
            MsgBox("請選擇匯出圖層檔案名稱！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If

        ' The file is checked before anything in the drawing changes, so a missing file leaves the
        ' layers as they were.
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\匯出檔案\" & idExportNameTextBox.Text & ".txt") = False Then
            MsgBox("C:\室內設計中心\匯出檔案\" & idExportNameTextBox.Text & ".txt 無同名的匯出圖層檔案名稱！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If

        '檢查 ok
        '----------------------------------------------------------------------------------------------

        '把圖面變成目前圖面
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acModelSpace
        '成為目前圖面
        '----------------------------------------------------------------------------------------------

        '關閉所有圖層
        Dim objADLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        ' Every layer is switched off first, so after the file is applied only layers it marks as
        ' on stay visible, along with layer 0, which is switched back on below unless an entry
        ' matches it.
        For Each objADLayer In ThisDrawing.Layers
            objADLayer.LayerOn = False
        Next
        '檢查 ok
        '----------------------------------------------------------------------------------------------

        '把 0 圖層開成白色
        objADLayer = CType((ThisDrawing.Layers.Item("0")), Autodesk.AutoCAD.Interop.Common.AcadLayer)
        ' Layer 0 is made white, continuous, on, thawed and current, so it stays usable while the
        ' other layers are hidden.
        objADLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acWhite
        objADLayer.Linetype = "CONTINUOUS"
        objADLayer.LayerOn = True
        objADLayer.Freeze = False
        '成為目前層
        ThisDrawing.ActiveLayer = objADLayer
        '----------------------------------------------------------------------------------------------

        Dim idLayer As String = ""
        ' These hold one export line: name, colour index, linetype and on flag, in the order the
        ' export button writes them.
        Dim idColor As Integer
        Dim idLinetype As String = ""
        Dim idLayerOn As Boolean

        Dim idFileName As String = "C:\室內設計中心\匯出檔案\" & idExportNameTextBox.Text & ".txt"

        If My.Computer.FileSystem.FileExists(idFileName) = True Then
            ' Each pass of the loop reads one four-field line of the export file.
            FileOpen(1, idFileName, Microsoft.VisualBasic.OpenMode.Input)
            Dim i As Integer = 0
            Do While Not EOF(1)

                ' Err is cleared before each line so a conversion error from a bad field is seen
                ' by the check below and not confused with an earlier one.
                Err.Clear()
                Input(1, idLayer)
                ' A colour field that is not a number raises an error here, which is then caught
                ' by the Err check.
                Input(1, idColor)
                Input(1, idLinetype)
                Input(1, idLayerOn)
                '輸入

                i = i + 1

                '檢查輸入資料
                If Err.Number <> 0 Or idLayer = "" Or idColor = 0 Or idLinetype = "" Then
                    ' A bad line stops the run with some layers already restyled by earlier lines,
                    ' and opens the file in Notepad for correction.
                    MsgBox(idFileName & " 檔案不正確。" & vbCrLf & "第 " & i & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    '打開檔案
                    Process.Start("notepad.exe", idFileName)
                    Exit Sub
                End If
                '檢查 ok
                '----------------------------------------------------------------------------------------------

                For Each objADLayer In ThisDrawing.Layers
                    ' Like with "*" in front matches every layer whose name ends with the entry, as
                    ' in the other layer files: "WALL" matches both "WALL" and "A-WALL". The plain
                    ' comparison keeps a name holding ?, # or [ ] matching its own layer. When
                    ' several entries match one layer, the last one read wins.
                    If objADLayer.Name = idLayer Or objADLayer.Name Like "*" & idLayer Then
                        ' Each matching layer gets the colour, linetype and on flag from the file;
                        ' a linetype not loaded in the drawing fails silently and leaves the old
                        ' linetype.
                        objADLayer.color = idColor
                        objADLayer.Linetype = idLinetype
                        objADLayer.LayerOn = idLayerOn
                    End If
                    '開成什麼顏色、線型
                    '開啟/關閉
                    '----------------------------------------------------------------------------------------------

                Next
            Loop
            ' The file is closed after the last line; all layers not matched by any line stay
            ' switched off.
            FileClose(1)
            '打開檔案顯示圖面 ok
            '----------------------------------------------------------------------------------------------
        Else
            MsgBox(idFileName & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If
        ' The form closes whether the file was applied or found missing.
        Me.Close()
    End Sub

    '產生標準圖層設定 C:\室內設計中心\我的圖面\draleLia-標準圖層名稱\draleLia-標準圖層名稱.txt
    '處理是匯出圖層管理
    '把圖庫中標準圖庫中的標準圖層全部新建到目前圖面中，並轉成標準圖層顏色
    Private Sub draleLiaLayers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles draleLiaLayers.Click
        On Error Resume Next

        ' Adds the layer names from the standard list to the drawing after confirmation; layers
        ' already there are not changed in colour here.
        If MsgBox("確定執行 建立 draleLia 標準圖層？", MsgBoxStyle.Question + vbOKCancel, "draleLia室內設計師") = vbCancel Then
            Exit Sub
        End If

        '把 0 圖層開成白色
        Dim objADLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer = CType((ThisDrawing.Layers.Item("0")), Autodesk.AutoCAD.Interop.Common.AcadLayer)
        objADLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acWhite
        objADLayer.Linetype = "CONTINUOUS"
        objADLayer.LayerOn = True
        objADLayer.Freeze = False
        '成為目前層
        ThisDrawing.ActiveLayer = objADLayer
        '----------------------------------------------------------------------------------------------
        Dim idLayer As String = ""
        ' The standard list is a fixed file installed with the library, one layer name per field.
        Dim idFileName As String = "C:\室內設計中心\我的圖面\draleLia-標準圖層名稱\draleLia-標準圖層名稱.txt"

        If My.Computer.FileSystem.FileExists(idFileName) = True Then
            FileOpen(1, idFileName, Microsoft.VisualBasic.OpenMode.Input)
            Dim i As Integer = 0
            Do While Not EOF(1)
                ' Each Input reads one name, split at commas or line ends.
                Input(1, idLayer)
                i = i + 1

                '檢查輸入資料
                If idLayer = "" Then
                    ' An empty entry stops the run with the earlier names already added, and opens
                    ' the file in Notepad.
                    MsgBox(idFileName & " 檔案不正確。" & vbCrLf & "第 " & i & " 行錯誤，名稱不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    '打開檔案
                    Process.Start("notepad.exe", idFileName)
                    Exit Sub
                End If
                '----------------------------------------------------------------------------------------------
                For Each objADLayer In ThisDrawing.Layers
                    ' Layers.Add is called with the entry's name while the drawing's layers are
                    ' enumerated, so the layer exists in the drawing once this loop has run.
                    objADLayer = CType(ThisDrawing.Layers.Add(idLayer), Autodesk.AutoCAD.Interop.Common.AcadLayer)

                Next
                '----------------------------------------------------------------------------------------------

            Loop

            ' Reaching this line means every entry was read without an empty name; the completion
            ' message does not report failed additions.
            FileClose(1)
            MsgBox("建立 draleLia 標準圖層 完成。", MsgBoxStyle.OkOnly, "draleLia室內設計師")
        Else
            MsgBox(idFileName & " 檔案不存在，請重新安裝室內設計中心。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

    End Sub

End Class
