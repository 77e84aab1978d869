' A dialog that shows one Excel workbook from the design-centre folder as a set of buttons, where
' each button opens or creates the drawing of the same name. The caller must set
' idDesignCenterBlocksDirectory and idDesignCenterBlocksFile before the form loads, because load,
' the edit button and the buttons all build paths from them. Load reads the first worksheet, makes
' one tab per used column and fills it with buttons from rows 2 to 31. The update button passes
' the directory name to a routine on idDesignCenter and then closes the form.
Imports Microsoft.VisualBasic
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Public Class idDesignCenterEditExcelDia
    ''' <summary>
    ''' These three are read once, when the form is created, so they belong to the document that was
    ''' active at that time.
    ''' </summary>
    Dim idDocument As Document = Application.DocumentManager.MdiActiveDocument
    Dim idEditor As Editor = Application.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Database = HostApplicationServices.WorkingDatabase

    ''' <summary>
    ''' Slot 0 is never filled. Tabs use slots 1 upward, which match the letter positions in
    ''' idRangeNumber.
    ''' </summary>
    Dim idTabPage(26) As TabPage
    ''' <summary>
    ''' The same 30 slots are refilled for each tab. After loading, they hold only the last tab's
    ''' buttons, although every button stays on its tab with its click handler.
    ''' </summary>
    Dim idButton(29) As Button
    ''' <summary>
    ''' Index 0 is a placeholder, so column number n maps straight to its letter; column 3 gives
    ''' "C".
    ''' </summary>
    Dim idRangeNumber = New String() {"0", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"}
    Dim idExcelWorksheetsName As String
    Public idDesignCenterBlocksDirectory As String
    Public idDesignCenterBlocksFile As String

    Public ReadOnly Property ThisDrawing() As Autodesk.AutoCAD.Interop.AcadDocument
        Get
            Return Autodesk.AutoCAD.ApplicationServices.DocumentExtension.GetAcadDocument(Application.DocumentManager.MdiActiveDocument)
        End Get
    End Property

    Private Sub idDesignCenterEditDia_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error Resume Next
        Dim idFileName As String
        idFileName = "C:\室內設計中心\" & idDesignCenterBlocksDirectory & "\" & idDesignCenterBlocksFile & ".xlsx"
        If My.Computer.FileSystem.FileExists(idFileName) = False Then
            idEditor.WriteMessage("【我的圖庫】開啟錯誤！請重新建置【我的圖庫】。")
            MsgBox("【我的圖庫】開啟錯誤！" & vbCrLf & "請重新建置【我的圖庫】。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "draleLia室內設計師")
            Me.Close()
            Exit Sub
        End If

        Err.Clear()
        Dim idExcel As Object
        ' Uses an Excel that is already running. Only if that fails does it start a new one.
        idExcel = GetObject(, "Excel.Application")
        If Err.Number <> 0 Then
            Err.Clear()
            idExcel = CreateObject("Excel.Application", "")
            If Err.Number <> 0 Then
                MsgBox("您的電腦內沒有【Microsoft Excel】試算表！", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "draleLia室內設計師")
                Exit Sub
            End If
        End If

        '----更改Excel視窗顯示-----------------------------------------------
        idExcel.Application.Visible = False

        Dim idWorkbook As Object
        Dim idWorksheet As Object
        ' On Error Resume Next is still active, so a failed Open or Worksheets call falls through
        ' to the Err.Number check below.
        idWorkbook = idExcel.Workbooks.Open(idFileName)
        idWorksheet = idWorkbook.Worksheets(1)
        If Err.Number <> 0 Then
            MsgBox("【我的圖庫】開啟錯誤！" & vbCrLf & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "draleLia室內設計師")
            Me.Close()
            Exit Sub
        End If

        idExcelWorksheetsName = idWorksheet.Name
        idBlocksExcelEdit.Text = idExcelWorksheetsName

        Dim idCountColumn As Integer
        Dim idCountColumnRange As Integer

        idCountColumn = idWorksheet.UsedRange.Columns.Count

        For idCountColumnRange = 1 To idCountColumn
            idTabPage(idCountColumnRange) = New TabPage
            Me.idTabControl.Controls.Add(idTabPage(idCountColumnRange))
            ' Row 1 of each column gives the tab caption.
            idTabPage(idCountColumnRange).Text = idWorksheet.Range(idRangeNumber(idCountColumnRange) & "1").value

            '內含索引篩選之所有圖庫代號
            Dim idCount As Integer
            Dim idCountTop As Integer
            idCountTop = 0
            For idCount = 0 To 29
                idButton(idCount) = New Button()
                idButton(idCount).Width = 120
                idButton(idCount).Height = 30
                ' The & operator binds more loosely than +, so column 3 with idCount 0 reads cell
                ' "C" & 2, that is C2. Rows 2 to 31 become the 30 buttons.
                idButton(idCount).Text = idWorksheet.Range(idRangeNumber(idCountColumnRange) & idCount + 2).value
                ' An empty cell leaves the button disabled, so no click can build a path that ends
                ' in just ".dwg".
                If idButton(idCount).Text = "" Then
                    idButton(idCount).Enabled = False
                End If
                ' Buttons 0 to 14 form the left column. Buttons 15 to 29 restart the row count at
                ' 142 pixels. For example, button 17 has idCountTop 2, so Top is 10 + 2*36 = 82.
                If idCount < 15 Then
                    idButton(idCount).Left = 10
                    idButton(idCount).Top = 10 + (idCount * 36)
                Else
                    idButton(idCount).Left = 10 + 132
                    idButton(idCount).Top = 10 + (idCountTop * 36)
                    idCountTop += 1
                End If
                idTabPage(idCountColumnRange).Controls.Add(idButton(idCount))
                AddHandler idButton(idCount).Click, AddressOf idButton_Click
            Next

        Next

        ' The workbook closes without saving, because False is passed as the save-changes
        ' argument.
        idWorkbook.Close(False)
        idWorksheet = Nothing
        idWorkbook = Nothing
        idExcel = Nothing
        Me.Text = "室內設計中心 - " & idExcelWorksheetsName
    End Sub

    Private Sub idButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim idFileName As String
        ' The button's caption is the drawing name, and it is read late-bound from sender.
        idFileName = "C:\室內設計中心\" & idDesignCenterBlocksDirectory & "\" & sender.Text & ".dwg"
        If My.Computer.FileSystem.FileExists(idFileName) = True Then
            ThisDrawing.Application.Documents.Open(idFileName)
        Else
            ' ThisDrawing is looked up again from the active document on every access. SaveAs
            ' therefore acts on whichever document is active after Add.
            ThisDrawing.Application.Documents.Add()
            ThisDrawing.SaveAs(idFileName)
            MsgBox(idExcelWorksheetsName & " 新建【" & sender.Text & "】圖庫", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "draleLia室內設計師")
        End If

    End Sub


    Private Sub idBlocksExcelEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idBlocksExcelEdit.Click
        On Error Resume Next
        Dim idFileName As String
        idFileName = "C:\室內設計中心\" & idDesignCenterBlocksDirectory & "\" & idDesignCenterBlocksFile & ".xlsx"
        If My.Computer.FileSystem.FileExists(idFileName) = False Then
            idEditor.WriteMessage("【我的圖庫】開啟錯誤！請重新建置【我的圖庫】。")
            MsgBox("【我的圖庫】開啟錯誤！" & vbCrLf & "請重新建置【我的圖庫】。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "draleLia室內設計師")
            Me.Close()
            Exit Sub
        End If

        Err.Clear()
        Dim idExcel As Object
        idExcel = GetObject(, "Excel.Application")
        If Err.Number <> 0 Then
            Err.Clear()
            idExcel = CreateObject("Excel.Application", "")
            If Err.Number <> 0 Then
                MsgBox("您的電腦內沒有【Microsoft Excel】試算表！", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "draleLia室內設計師")
                Exit Sub
            End If
        End If

        '----更改Excel視窗顯示-----------------------------------------------
        idExcel.Application.Visible = True

        Dim idWorkbook As Object
        Dim idWorksheet As Object
        idWorkbook = idExcel.Workbooks.Open(idFileName)
        idWorksheet = idWorkbook.Worksheets(1)

        idWorksheet = Nothing
        idWorkbook = Nothing
        idExcel = Nothing

    End Sub


    Private Sub idUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idUpdate.Click
        On Error Resume Next
        ' Any directory name not listed here goes to idDesignCenterEditM.
        Select Case idDesignCenterBlocksDirectory
            Case Is = "立面圖庫"
                idDesignCenter.idDesignCenterEditE()
            Case Is = "大樣圖庫"
                idDesignCenter.idDesignCenterEditD()
            Case Is = "傢俱圖庫"
                idDesignCenter.idDesignCenterEditF()
            Case Is = "索引圖庫"
                idDesignCenter.idDesignCenterEditI()
            Case Else
                idDesignCenter.idDesignCenterEditM()
        End Select
        ' Because of On Error Resume Next, the form still closes even if the chosen routine raises
        ' an error.
        Me.Close()

    End Sub

    Private Sub idQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idQuit.Click
        Me.Close()

    End Sub

End Class
