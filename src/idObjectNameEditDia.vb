' Lets the user edit the item-name list for one estimate category, chosen by the active layer's
' name prefix, plus a font size and row spacing shared by all categories. On load, the layer
' prefix picks a category file under C:\室內設計中心\估算名稱, whose lines fill the list box; a second file
' supplies the two numbers. Any edit hides the completion button and enables Save. Save checks
' that both numbers are 1 to 99, then overwrites both files. The file name picked on load is
' shared by Save and the double-click handler, so those depend on load having succeeded.
Imports acApp = Autodesk.AutoCAD.ApplicationServices.Application
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime
Imports AcadApp = Autodesk.AutoCAD.ApplicationServices.Application
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
''' <summary>
''' Form whose handlers all use On Error Resume Next, so a failing statement is skipped rather than
''' raised; the file-open checks read Err.Number instead.
''' </summary>
Public Class idObjectNameEditDia
    ''' <summary>
    ''' These three are read once, when the form is built, while ThisDrawing re-reads the active
    ''' document on each access.
    ''' </summary>
    Dim idDocument As Document = acApp.DocumentManager.MdiActiveDocument
    Dim idEditor As Editor = acApp.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Database = HostApplicationServices.WorkingDatabase
    ''' <summary>
    ''' Category file base name set in Load; empty if Load closed the form.
    ''' </summary>
    Dim idCountFileName As String
    Public ReadOnly Property ThisDrawing() As AcadDocument    '為了要使用自動選出新圖層，必須要一直刷新找出Active Document
        Get
            ThisDrawing = acApp.DocumentManager.MdiActiveDocument.GetAcadDocument
        End Get
    End Property
    Private Sub idObjectNameEditDia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Only the first four characters pick the category, so a layer named "Z_門扇_內" gives "Z_門扇"
        ' and file A06_門扇.txt; names shorter or with another prefix fall to Case Else.
        Dim idLayerName = ThisDrawing.ActiveLayer.Name, idLayerName2 = Strings.Left(idLayerName, 4)
        Select Case idLayerName2
            Case "Z_牆柱"
                idCountFileName = "A01_結構牆柱" : Me.Text = "建立【結構牆柱】選單"
            Case "Z_隔間"
                idCountFileName = "A02_隔間牆" : Me.Text = "建立【隔間牆】選單"
            Case "Z_設施"
                idCountFileName = "A03_結構設施" : Me.Text = "建立【結構設施】選單"
            Case "Z_樓梯"
                idCountFileName = "A04_電梯樓梯" : Me.Text = "建立【電梯樓梯】選單"
            Case "Z_牆台"
                idCountFileName = "A05_屋簷牆面" : Me.Text = "建立【屋簷牆面】選單"
            Case "Z_門扇"
                idCountFileName = "A06_門扇" : Me.Text = "建立【門扇】選單"
            Case "Z_窗戶"
                idCountFileName = "A07_窗戶" : Me.Text = "建立【窗戶】選單"
            Case "Z_樑柱"
                idCountFileName = "A08_樑柱造型" : Me.Text = "建立【樑柱造型】選單"
            Case "Z_壁面"
                idCountFileName = "A09_壁面造型" : Me.Text = "建立【壁面造型】選單"
            Case "Z_固定"
                idCountFileName = "A10_固定傢俱" : Me.Text = "建立【固定傢俱】選單"
            Case "Z_系統"
                idCountFileName = "A11_系統傢俱" : Me.Text = "建立【系統傢俱】選單"
            Case "Z_活動"
                idCountFileName = "A12_活動傢俱" : Me.Text = "建立【活動傢俱】選單"
            Case "Z_辦公"
                idCountFileName = "A13_辦公傢俱" : Me.Text = "建立【辦公傢俱】選單"
            Case "Z_飾品"
                idCountFileName = "A14_飾品器材" : Me.Text = "建立【飾品器材】選單"
            Case "Z_裝飾"
                idCountFileName = "A15_裝飾圖案" : Me.Text = "建立【裝飾圖案】選單"
            Case "Z_地坪"
                idCountFileName = "A16_地坪" : Me.Text = "建立【地坪】選單"
            Case "Z_天花"
                idCountFileName = "B_天花配置" : Me.Text = "建立【天花配置】選單"
            Case "Z_衛浴"
                idCountFileName = "E_衛浴設備" : Me.Text = "建立【衛浴設備】選單"
            Case "Z_廚具"
                idCountFileName = "F_廚具設備" : Me.Text = "建立【廚具設備】選單"
            Case "Z_燈具"
                idCountFileName = "G_燈具設備" : Me.Text = "建立【燈具設備】選單"
            Case "Z_電力"
                idCountFileName = "H_電力設備" : Me.Text = "建立【電力設備】選單"
            Case "Z_給水"
                idCountFileName = "I_給水設備" : Me.Text = "建立【給水設備】選單"
            Case "Z_空調"
                idCountFileName = "J_空調設備" : Me.Text = "建立【空調設備】選單"
            Case "Z_消防"
                idCountFileName = "K_消防設備" : Me.Text = "建立【消防設備】選單"
            Case "Z_資訊"
                idCountFileName = "L_資訊設備" : Me.Text = "建立【資訊設備】選單"
            Case "Z_保全"
                idCountFileName = "M_保全設備" : Me.Text = "建立【保全設備】選單"
            Case "Z_視聽"
                idCountFileName = "N_視聽設備" : Me.Text = "建立【視聽設備】選單"
            Case "Z_指標"
                idCountFileName = "O_指標設備" : Me.Text = "建立【指標設備】選單"
            Case "Z_招牌"
                idCountFileName = "P_招牌設備" : Me.Text = "建立【招牌設備】選單"
            Case "Z_景觀"
                idCountFileName = "R_景觀設施" : Me.Text = "建立【景觀設施】選單"
            Case "Z_細部"
                idCountFileName = "YZ_立面大樣" : Me.Text = "建立【立面大樣】選單"
            Case "Z_數量"
                idCountFileName = "XC_估算數量" : Me.Text = "建立【外部圖面數量】選單"
            Case "Z_長度"
                idCountFileName = "XL_估算長度" : Me.Text = "建立【外部圖面長度】選單"
            Case Else
                ' Exit Sub stops the rest of Load, so no file is read for an unknown layer.
                MsgBox("請選擇【估算項目】。", vbCritical, "draleLia室內設計師") : Me.Close() : Exit Sub
        End Select
        ' Cleared before loading so the list holds only lines from this category's file.
        idEditLayerName.Text = "" : idFontSizeTextBox.Text = "" : idRowSpaceTextBox.Text = ""
        Dim idCountFileText = ""
        ' Err is cleared first so the check below sees only a failure of this open; a missing file
        ' leaves the list empty.
        Err.Clear() : FileOpen(1, "C:\室內設計中心\估算名稱\" & idCountFileName & ".txt", Microsoft.VisualBasic.OpenMode.Input)
        If Err.Number Then
            idEditLayerName.Text = ""
        Else
            Do Until EOF(1)
                ' LineInput reads each whole line, so an item holding a comma stays on one line.
                ' Each append fires TextChanged and enables saving.
                idCountFileText = LineInput(1) : idEditLayerName.Text = idEditLayerName.Text & idCountFileText & vbNewLine
            Loop
        End If
        ' Runs on both branches; file number 1 is reused for the font file next.
        FileClose(1)
        Dim idFontSize As Integer, idFontSpace As Integer
        ' The font file holds the size on its first line and the row spacing on its second, the
        ' order written by Save.
        Err.Clear() : FileOpen(1, "C:\室內設計中心\估算名稱\物件字型.txt", Microsoft.VisualBasic.OpenMode.Input)
        If Err.Number Then
            ' Defaults when the font file can't be opened: size 18, row spacing 8.
            idFontSizeTextBox.Text = 18 : idRowSpaceTextBox.Text = 8
        Else
            Input(1, idFontSize) : Input(1, idFontSpace)
            idFontSizeTextBox.Text = idFontSize : idRowSpaceTextBox.Text = idFontSpace
        End If
        FileClose(1)
        ' Loading the list fired TextChanged, which enabled Save, so it is turned off here to
        ' start with nothing to save.
        idCompleteButton.Visible = False : idSaveOK.Enabled = False
    End Sub

    Private Sub idEditLayerName_DoubleClick(sender As Object, e As EventArgs) Handles idEditLayerName.DoubleClick
        On Error Resume Next
        ' Opens the category file in Notepad for outside editing; the list box isn't reloaded
        ' afterward.
        Process.Start("notepad.exe", "C:\室內設計中心\估算名稱\" & idCountFileName & ".txt")
    End Sub
    Private Sub idEditLayerName_TextChanged(sender As Object, e As EventArgs) Handles idEditLayerName.TextChanged
        On Error Resume Next
        ' Any change marks the data as unsaved.
        idCompleteButton.Visible = False : idSaveOK.Enabled = True
    End Sub

    Private Sub idFontSizeTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles idFontSizeTextBox.KeyPress
        On Error Resume Next
        ' Only the digits 0 to 9 and control keys such as Backspace get through; e.Handled = True
        ' drops other keys, so "-" or "." can't be typed.
        If (InStr("1234567890", Chr(AscW(e.KeyChar)))) = 0 AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub idRowSpaceTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles idRowSpaceTextBox.KeyPress
        On Error Resume Next
        If (InStr("1234567890", Chr(AscW(e.KeyChar)))) = 0 AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub idFontSizeTextBox_TextChanged(sender As Object, e As EventArgs) Handles idFontSizeTextBox.TextChanged
        On Error Resume Next
        ' A negative value is cleared; this clearing also goes through the two lines below.
        If idFontSizeTextBox.Text < 0 Then idFontSizeTextBox.Text = ""
        idCompleteButton.Visible = False : idSaveOK.Enabled = True
    End Sub

    Private Sub idRowSpaceTextBox_TextChanged(sender As Object, e As EventArgs) Handles idRowSpaceTextBox.TextChanged
        On Error Resume Next
        If idRowSpaceTextBox.Text < 0 Then idRowSpaceTextBox.Text = ""
        idCompleteButton.Visible = False : idSaveOK.Enabled = True
    End Sub

    Private Sub idSaveOK_Click(sender As Object, e As EventArgs) Handles idSaveOK.Click
        On Error Resume Next
        ' Both checks run before any file is written, so a size of 0 or 100 shows the message and
        ' leaves both files unchanged.
        If idFontSizeTextBox.Text < 1 Or idFontSizeTextBox.Text > 99 Then
            MsgBox("請輸入適當字型大小：1 ~ 99。", vbInformation, "draleLia室內設計師") : Exit Sub
        End If
        If idRowSpaceTextBox.Text < 1 Or idRowSpaceTextBox.Text > 99 Then
            MsgBox("請輸入適當行距大小：1 ~ 99。", vbInformation, "draleLia室內設計師") : Exit Sub
        End If
        ' Output mode replaces the whole category file with the current list text.
        FileOpen(1, "C:\室內設計中心\估算名稱\" & idCountFileName & ".txt", Microsoft.VisualBasic.OpenMode.Output)
        PrintLine(1, idEditLayerName.Text) : FileClose(1)
        FileOpen(1, "C:\室內設計中心\估算名稱\物件字型.txt", Microsoft.VisualBasic.OpenMode.Output)
        ' Two separate lines, matching the two Input reads in Load.
        PrintLine(1, idFontSizeTextBox.Text) : PrintLine(1, idRowSpaceTextBox.Text) : FileClose(1)
        ' Shows completion and disables Save until the next edit re-enables it.
        idCompleteButton.Visible = True : idSaveOK.Enabled = False
    End Sub
    Private Sub idQuit_Click(sender As Object, e As EventArgs) Handles idQuit.Click
        On Error Resume Next
        ' Closes without saving; unsaved edits are discarded.
        Me.Close()
    End Sub

End Class
