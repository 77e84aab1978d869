' A form hosted in AutoCAD that reads the first worksheet of a fixed library workbook through
' Excel automation and builds one tab per used column, each holding thirty buttons filled from
' rows 2 to 31 of that column. Clicking a button makes sure a folder and workbook named after its
' caption exist, creating and formatting the workbook in Excel when it is missing, and then
' records that caption in a text file. The worksheet name read during Load is kept in a field and
' reused in every click message; the buttons are only created by Load, so it always runs before
' any click. Another button opens the library workbook in a visible Excel window for editing.
Imports System
Imports System.Math
Imports System.Runtime.InteropServices.Marshal
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.ApplicationServices.Application
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.GraphicsInterface
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Public Class idDesignCenterMainExcelDia
    ''' <summary>
    ''' These fields are captured once, when the form is constructed, whereas ThisDrawing looks up
    ''' the active document again on every read.
    ''' </summary>
    Dim idDocument As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
    Public ReadOnly Property ThisDrawing() As Autodesk.AutoCAD.Interop.AcadDocument
        Get
            Return CType(DocumentExtension.GetAcadDocument(Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument), Autodesk.AutoCAD.Interop.AcadDocument)
        End Get
    End Property
    Dim idEditor As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Database = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase
    ''' <summary>
    ''' Only indices 1 to 26 are filled, one per worksheet column, matching the letters in
    ''' idRangeNumber.
    ''' </summary>
    Dim idTabPage(26) As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The array is refilled for every tab, so after Load it holds only the last tab's buttons; the
    ''' click handler works from sender and does not need the array.
    ''' </summary>
    Dim idButton(29) As System.Windows.Forms.Button
    ''' <summary>
    ''' Index 0 is a placeholder so that a column number maps directly to its letter, e.g. column 3
    ''' gives "C" and cell "C1".
    ''' </summary>
    Dim idRangeNumber = {"0", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"}
    ''' <summary>
    ''' Set during Load and used later in the click messages.
    ''' </summary>
    Dim idExcelWorksheetsName As String
    Dim idDCExcelName As String = "C:\室內設計中心\我的圖庫\我的圖庫.xlsx"
    Private Sub idDesignCenterMainDia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Errors do not stop the method; they are only noticed where Err.Number is tested, and any
        ' others are silently skipped.
        On Error Resume Next
        If My.Computer.FileSystem.FileExists(idDCExcelName) = False Then
            idEditor.WriteMessage("【我的圖庫】系統錯誤！請重新安裝【我的圖庫】系統。")
            MsgBox("【我的圖庫】系統錯誤！" & vbCrLf & "請重新安裝【我的圖庫】系統。", MsgBoxStyle.Critical, "draleLia室內設計師")
            Me.Close()
            Exit Sub
        End If
        Err.Clear()
        ' GetObject attaches to an Excel that is already running, and CreateObject starts one only
        ' if that fails; if both fail Load ends early and the form stays open without tabs.
        Dim idExcel = GetObject(, "Excel.Application")
        If Err.Number <> 0 Then
            Err.Clear()
            idExcel = CreateObject("Excel.Application")
            If Err.Number <> 0 Then
                MsgBox("您的電腦內沒有【Microsoft Excel】試算表！", MsgBoxStyle.Critical, "draleLia室內設計師")
                Exit Sub
            End If
        End If
        ' This also hides an Excel instance the user already had open.
        idExcel.Application.Visible = False
        Dim idExcelWorkbooks = idExcel.Workbooks.Open(idDCExcelName)
        Dim idExcelWorksheets = idExcelWorkbooks.Worksheets(1)
        ' A single test covers both the Open call and the Worksheets(1) lookup.
        If Err.Number <> 0 Then
            idExcelWorkbooks.Close(False)
            MsgBox("【我的圖庫】系統錯誤！" & vbCrLf & "請重新安裝【我的圖庫】系統。", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If

        idExcelWorksheetsName = idExcelWorksheets.Name
        idBlocksExcelEdit.Text = idExcelWorksheetsName
        Dim idColumnCount As Integer
        ' The used column count sets the number of tabs, e.g. three used columns give tabs read
        ' from A1, B1 and C1.
        idColumnCount = idExcelWorksheets.UsedRange.Columns.Count
        For y As Integer = 1 To idColumnCount
            idTabPage(y) = New System.Windows.Forms.TabPage
            idTabControl.Controls.Add(idTabPage(y))
            ' Row 1 of each column supplies the tab caption.
            idTabPage(y).Text = idExcelWorksheets.Range(idRangeNumber(y) & "1").value
            Dim idControlNumber As Integer
            Dim idControlNumber1 As Integer = 0
            For idControlNumber = 0 To 29
                idButton(idControlNumber) = New System.Windows.Forms.Button
                idButton(idControlNumber).Width = 120
                idButton(idControlNumber).Height = 30
                ' Button k reads row k + 2, so the thirty buttons cover rows 2 to 31.
                idButton(idControlNumber).Text = idExcelWorksheets.Range(idRangeNumber(y) & (idControlNumber + 2)).value
                ' Empty cells still produce a button, only disabled, so the grid positions stay
                ' fixed.
                If idButton(idControlNumber).Text = "" Then
                    idButton(idControlNumber).Enabled = False
                End If
                ' Buttons 0 to 14 fill the left column; from 15 on a second counter restarts the
                ' rows, e.g. button 20 gets Left 142 and Top 10 + 5 * 36 = 190.
                If idControlNumber < 15 Then
                    idButton(idControlNumber).Left = 10
                    idButton(idControlNumber).Top = 10 + idControlNumber * 36
                Else
                    idButton(idControlNumber).Left = 142
                    idButton(idControlNumber).Top = 10 + idControlNumber1 * 36
                    idControlNumber1 = idControlNumber1 + 1
                End If
                idTabPage(y).Controls.Add(idButton(idControlNumber))
                ' Every button shares one handler, which tells them apart only by caption.
                AddHandler idButton(idControlNumber).Click, AddressOf idButton_Click
            Next
        Next
        ' The library workbook is closed without saving and the references dropped, leaving Excel
        ' hidden.
        idExcelWorkbooks.Close(False)
        idExcelWorksheets = Nothing
        idExcelWorkbooks = Nothing
        idExcel = Nothing
        Me.Text = "室內設計中心 - " & idExcelWorksheetsName
    End Sub
    Private Sub idButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        ' The button caption names both the folder and the workbook inside it.
        Dim idFolder As String = "C:\室內設計中心\我的圖庫\" & sender.Text
        Dim idFile As String = "C:\室內設計中心\我的圖庫\" & sender.Text & "\" & sender.Text & ".xlsx"
        ' The workbook is built only when its file is missing; an existing file is taken as
        ' already set up.
        If My.Computer.FileSystem.FileExists(idFile) = False Then
            My.Computer.FileSystem.CreateDirectory(idFolder)
            Err.Clear()
            Dim idBillofMaterialsExcel = GetObject(, "Excel.Application")
            If Err.Number <> 0 Then
                Err.Clear()
                idBillofMaterialsExcel = CreateObject("Excel.Application")
                If Err.Number <> 0 Then
                    MsgBox("您的電腦內沒有【Microsoft Excel】試算表！", MsgBoxStyle.Critical, "draleLia室內設計師")
                    Exit Sub
                End If
            End If
            ' Set on the Excel application, so the workbook added next starts with one sheet.
            idBillofMaterialsExcel.SheetsInNewWorkbook = 1
            Dim idBillofMaterialsExcelBook = idBillofMaterialsExcel.Workbooks.Add
            With idBillofMaterialsExcelBook
                .Title = "draleLia室內設計師"
                .Subject = "我的圖庫"
            End With
            Dim idBillofMaterialsExcelSheet = idBillofMaterialsExcelBook.Worksheets(1)
            With idBillofMaterialsExcelSheet
                .Name = sender.Text
                .Range("A1").Interior.ColorIndex = 44
                .Columns("A").HorizontalAlignment = -4108
                .Columns("A").VerticalAlignment = -4108
                .Columns("A").RowHeight = 24
                .Columns("A").ColumnWidth = 20
                .Columns("A").NumberFormatLocal = "0_ "
                .Columns("A").Font.Name = "微軟正黑體"
                .Columns("A").Font.Size = 12
                .Range("A1:A1").Font.Bold = True
            End With
            ' SaveAs runs only when the setup above raised no error; the test after it then
            ' catches a failure from either the setup or the save.
            If Err.Number = 0 Then idBillofMaterialsExcelBook.SaveAs(Filename:=idFile)
            If Err.Number <> 0 Then
                idBillofMaterialsExcelBook.Close(False)
                MsgBox(idExcelWorksheetsName & " 建置【" & sender.Text & "】圖庫失敗！", MsgBoxStyle.Critical, "draleLia室內設計師")
                Exit Sub
            End If
            ' After saving, the workbook is closed and reopened in a now visible Excel, and left
            ' open for the user.
            idBillofMaterialsExcelBook.Close
            idBillofMaterialsExcel.Application.Visible = True
            idBillofMaterialsExcelBook = idBillofMaterialsExcel.Workbooks.Open(idFile)
            idBillofMaterialsExcelSheet = idBillofMaterialsExcelBook.Worksheets(1)
            idBillofMaterialsExcelSheet = Nothing
            idBillofMaterialsExcelBook = Nothing
            idBillofMaterialsExcel = Nothing
            MsgBox(idExcelWorksheetsName & " 建置【" & sender.Text & "】圖庫完成。", MsgBoxStyle.Information, "draleLia室內設計師")
        End If
        ' Output mode overwrites the file, so it holds only the latest chosen caption; this runs
        ' both for new and for existing workbooks, always on file number 1.
        FileOpen(1, "C:\室內設計中心\我的圖庫\我的圖庫組.txt", Microsoft.VisualBasic.OpenMode.Output)
        PrintLine(1, sender.Text)
        FileClose(1)
        MsgBox(idExcelWorksheetsName & " 設定使用【" & sender.Text & "】圖庫。", MsgBoxStyle.Information, "draleLia室內設計師")
    End Sub
    Private Sub idBlocksExcelEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idBlocksExcelEdit.Click
        On Error Resume Next
        Err.Clear()
        Dim idExcel = GetObject(, "Excel.Application")
        If Err.Number <> 0 Then
            Err.Clear()
            idExcel = CreateObject("Excel.Application")
            If Err.Number <> 0 Then
                MsgBox("您的電腦內沒有【Microsoft Excel】試算表！", MsgBoxStyle.Critical, "draleLia室內設計師")
                Exit Sub
            End If
        End If
        idExcel.Application.Visible = True
        ' The library workbook is left open and visible; the tabs come only from Load, so edits
        ' show only when the form is loaded again.
        Dim idExcelWorkbooks = idExcel.Workbooks.Open(idDCExcelName)
        Dim idExcelWorksheets = idExcelWorkbooks.Worksheets(1)
        idExcelWorksheets = Nothing
        idExcelWorkbooks = Nothing
        idExcel = Nothing
    End Sub
    Private Sub idUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idUpdate.Click
        ' Only closes the form; nothing here re-reads the workbook.
        On Error Resume Next
        Me.Close()
    End Sub
    Private Sub idQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idQuit.Click
        Me.Close()
    End Sub
End Class
