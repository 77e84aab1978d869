' A dialog that reads the first worksheet of an Excel workbook and builds one tab per used column,
' each tab holding 30 buttons labelled from rows 2 to 31 of that column. The public directory and
' file fields must be set before the form loads, because Load builds the workbook path from them.
' A button click sends the active drawing a command that opens the matching drawing file in the
' Design Center. If that file is missing, the dialog closes and a routine on idMain, chosen by the
' directory name, is called.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Interop

Public Class idDesignCenterExcelDia

    Dim idDocument As Document = Core.Application.DocumentManager.MdiActiveDocument
    Dim idEditor As Editor = Core.Application.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Database = HostApplicationServices.WorkingDatabase
    ''' <summary>
    ''' Tabs use indices 1 to the column count, so index 0 stays empty.
    ''' </summary>
    Dim idTabPage(26) As TabPage
    ''' <summary>
    ''' This array is reused for every tab, so after loading it holds only the last tab's buttons;
    ''' earlier buttons stay reachable through their tab's controls.
    ''' </summary>
    Dim idButton(29) As Button
    ''' <summary>
    ''' Maps a tab index to its column letter, with index 1 giving "A", so the placeholder at index
    ''' 0 keeps the two aligned.
    ''' </summary>
    Dim idRangeNumber = {"0", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"}
    Dim idExcelWorksheetsName As String
    Public idDesignCenterBlocksDirectory As String
    Public idDesignCenterBlocksFile As String

    ' 返回當前文檔的AcadDocument對象

    Public ReadOnly Property ThisDrawing() As AcadDocument
        Get
            Return Core.Application.DocumentManager.MdiActiveDocument.GetAcadDocument()
        End Get
    End Property

    Private Sub idDesignCenterDia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Until Excel is obtained any failing line is skipped and execution continues; the Err.Number checks
        ' after GetObject and CreateObject depend on this.
        On Error Resume Next
        ' For directory D and file F this gives C:\室內設計中心\D\F.xlsx.
        Dim idExcelWorkbookFullName As String = "C:\室內設計中心\" + idDesignCenterBlocksDirectory + "\" + idDesignCenterBlocksFile + ".xlsx"

        If My.Computer.FileSystem.FileExists(idExcelWorkbookFullName) = False Then
            idEditor.WriteMessage("【我的圖庫】開啟錯誤！請重新建置【我的圖庫】。")
            MsgBox("【我的圖庫】開啟錯誤！" + vbCrLf + "請重新建置【我的圖庫】。", MsgBoxStyle.Critical, "draleLia室內設計師")
            Close()
        Else
            Err.Clear()
            ' 讀取Excel試算表
            Dim idExcel As Object = GetObject(, "Excel.Application")
            If Err.Number <> 0 Then
                Err.Clear()
                idExcel = CreateObject("Excel.Application")
                If Err.Number <> 0 Then
                    MsgBox("您的電腦內沒有【Microsoft Excel】試算表！", MsgBoxStyle.Critical, "draleLia室內設計師")
                    ' Leaving here keeps the dialog open with no tabs.
                    Exit Sub
                End If
            End If

            ' From here any error, including a tab index past 26, jumps to idExcelError, which
            ' reports it and closes the dialog.
            On Error GoTo idExcelError
            idExcel.Application.Visible = False
            Dim idWorkbook = idExcel.Workbooks.Open(idExcelWorkbookFullName)
            Dim idWorksheet = idWorkbook.Worksheets(1)
            ' 設定試算表名稱
            idExcelWorksheetsName = idWorksheet.Name

            ' 設定Alitinote頁籍數量
            Dim idAlitinote As Integer = idWorksheet.UsedRange.Columns.Count
            For i As Integer = 1 To idAlitinote
                idTabPage(i) = New TabPage
                idTabControl.Controls.Add(idTabPage(i))
                ' 設定頁籍名稱
                idTabPage(i).Text = idWorksheet.Range(idRangeNumber(i) & "1").value

                Dim ii As Integer = 0
                Dim ii2 As Integer = 0
                For ii = 0 To 29
                    idButton(ii) = New Button
                    idButton(ii).Width = 120
                    idButton(ii).Height = 30

                    ' For tab 2 and button 0 this reads cell B2.
                    idButton(ii).Text = idWorksheet.Range(idRangeNumber(i) & (ii + 2)).value
                    ' An empty cell gives a blank, disabled button.
                    If idButton(ii).Text = "" Then
                        idButton(ii).Enabled = False
                    End If

                    ' Buttons 0 to 14 fill the left column with tops 10 to 514; button 15 restarts
                    ' at top 10 in the right column at left 142.
                    If ii < 15 Then
                        idButton(ii).Left = 10
                        idButton(ii).Top = 10 + (ii * 36)
                    Else
                        idButton(ii).Left = 142
                        idButton(ii).Top = 10 + (ii2 * 36)
                        ii2 = ii2 + 1
                    End If

                    idTabPage(i).Controls.Add(idButton(ii))
                    AddHandler idButton(ii).Click, AddressOf idButton_Click
                Next
            Next

            ' Closes without saving.
            idWorkbook.Close(False)
            idWorksheet = Nothing
            idWorkbook = Nothing
            idExcel = Nothing
            Me.Text = "室內設計中心 - " + idExcelWorksheetsName

        End If
        Exit Sub
idExcelError:
        idEditor.WriteMessage("【我的圖庫】開啟錯誤！" + Err.Description)
        MsgBox("【我的圖庫】開啟錯誤！" + vbCrLf + Err.Description, MsgBoxStyle.Critical, "draleLia室內設計師")
        Close()
    End Sub


    Private Sub idButton_Click(sender As Object, e As EventArgs)
        ' The drawing file must be named exactly as the button's cell text.
        Dim idDesignCenterBlocksFileName As String = "C:\室內設計中心\" + idDesignCenterBlocksDirectory + "\" & sender.Text & ".dwg"
        If My.Computer.FileSystem.FileExists(idDesignCenterBlocksFileName) = True Then
            ' Opens the Design Center, then navigates to the 圖塊 entry inside that drawing file.
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & idDesignCenterBlocksFileName & "\圖塊" + vbCr)
            idEditor.WriteMessage("開啟室內設計中心 - " + idExcelWorksheetsName + "：" & sender.Text)
        Else
            idEditor.WriteMessage("【" & sender.Text & "】圖庫尚未建置！建置【" & sender.Text & "】圖庫。")
            MsgBox("【" & sender.Text & "】圖庫尚未建置！" & vbCrLf & "建置【" & sender.Text & "】圖庫。", MsgBoxStyle.Critical, "draleLia室內設計師")
            ' The dialog closes before the routine below runs.
            Close()

            ' Any directory name not listed falls through to idEditDCM.
            Select Case idDesignCenterBlocksDirectory
                Case "立面圖庫"
                    idMain.idEditDCE()
                Case "大樣圖庫"
                    idMain.idEditDCD()
                Case "傢俱圖庫"
                    idMain.idEditDCF()
                Case "索引圖庫"
                    idMain.idEditDCI()
                Case "封面圖庫"
                    idMain.idEditDCT()
                Case Else
                    idMain.idEditDCM()
            End Select
        End If

    End Sub

End Class
