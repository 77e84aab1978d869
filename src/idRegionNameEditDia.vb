''' <summary>
''' Dialog for editing per-category lists of names, each kept in a text file named after the
''' category, plus a font size and row spacing shared by all categories. On load it reads the last
''' used category from the category file and checks the matching radio button. That raises the
''' button's CheckedChanged handler, which sets idRegionName and calls idRegionNameEdit to fill the
''' boxes. Any edit enables idSaveOK, and saving writes all three files. Every file access uses file
''' number 1, so each open is closed before the next.
''' </summary>
Public Class idRegionNameEditDia
    ''' <summary>
    ''' These three are read once when the form is constructed, so they refer to whichever drawing
    ''' was active at that moment.
    ''' </summary>
    Private idDocument As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
    Private idEditor As Autodesk.AutoCAD.EditorInput.Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
    Private idDatabase As Autodesk.AutoCAD.DatabaseServices.Database = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase
    Private idRegionName As String
    ''' <summary>
    ''' Unlike the fields above, this is evaluated on each read, so it follows the currently active
    ''' drawing.
    ''' </summary>
    Public ReadOnly Property ThisDrawing As Autodesk.AutoCAD.Interop.AcadDocument
        Get
            ThisDrawing = Autodesk.AutoCAD.ApplicationServices.DocumentExtension.GetAcadDocument(Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument)
        End Get
    End Property
    Private Sub idRegionNameEditDia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Only a successful save shows the complete button; opening the dialog starts with it
        ' hidden and nothing to save.
        idCompleteButton.Visible = False
        idSaveOK.Enabled = False
        Err.Clear()
        FileOpen(1, "C:\室內設計中心\估算名稱\空間類別.txt", OpenMode.Input)
        If Err.Number <> 0 Then
            ' A missing or unreadable category file leaves the name empty, so Case Else shows the
            ' message and leaves the dialog open for a category to be chosen.
            idRegionName = ""
        Else
            Input(1, idRegionName)
        End If
        FileClose(1)
        ' Checking a button here raises its CheckedChanged handler, which loads that category's
        ' list and the font settings.
        Select Case idRegionName
            Case Is = "Z_住宅"
                idRadioButton1.Checked = True
            Case Is = "Z_商店"
                idRadioButton2.Checked = True
            Case Is = "Z_商場"
                idRadioButton3.Checked = True
            Case Is = "Z_飯店"
                idRadioButton4.Checked = True
            Case Is = "Z_餐廳"
                idRadioButton5.Checked = True
            Case Is = "Z_辦公空間"
                idRadioButton6.Checked = True
            Case Is = "Z_商業空間"
                idRadioButton7.Checked = True
            Case Is = "Z_公共空間"
                idRadioButton8.Checked = True
            Case Is = "Z_其它"
                idRadioButton9.Checked = True
            Case Else
                MsgBox("請選擇【空間類別】。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End Select
    End Sub
    ''' <summary>
    ''' Loads the category in idRegionName into the edit box and the two number boxes, then records
    ''' it as the last used category.
    ''' </summary>
    Private Sub idRegionNameEdit()
        On Error Resume Next
        Dim idRegionName_bu As String
        idCompleteButton.Visible = False
        idSaveOK.Enabled = False
        idEditLayerName.Text = ""
        idFontSizeTextBox.Text = ""
        idRowSpaceTextBox.Text = ""
        idRegionName_bu = ""
        Err.Clear()
        FileOpen(1, "C:\室內設計中心\估算名稱\" & idRegionName & ".txt", OpenMode.Input)
        If Err.Number <> 0 Then
            idEditLayerName.Text = ""
        Else
            ' Each line is put back with vbCrLf, so a file with "A" and "B" on two lines shows as
            ' "A", "B" and an empty last line.
            While Not EOF(1)
                ' LineInput reads each whole line, so a name containing a comma stays on one
                ' line.
                idRegionName_bu = LineInput(1)
                idEditLayerName.Text = idEditLayerName.Text & idRegionName_bu & vbCrLf
            End While
        End If
        FileClose(1)
        Dim idFontSize As Integer
        Dim idRowSpace As Integer
        Err.Clear()
        FileOpen(1, "C:\室內設計中心\估算名稱\空間字型.txt", OpenMode.Input)
        If Err.Number <> 0 Then
            ' Without a font file the boxes fall back to size 18 and spacing 8.
            idFontSizeTextBox.Text = 18
            idRowSpaceTextBox.Text = 8
        Else
            ' The font file holds size first and spacing second, the same order idSaveOK_Click
            ' writes them.
            Input(1, idFontSize)
            Input(1, idRowSpace)
            idFontSizeTextBox.Text = idFontSize
            idRowSpaceTextBox.Text = idRowSpace
        End If
        FileClose(1)
        ' The selected category is written even without saving, so the next load reopens it.
        FileOpen(1, "C:\室內設計中心\估算名稱\空間類別.txt", OpenMode.Output)
        PrintLine(1, idRegionName)
        FileClose(1)
        ' Filling the three boxes above raised their TextChanged handlers, which enable idSaveOK,
        ' so both buttons are reset here.
        idCompleteButton.Visible = False
        idSaveOK.Enabled = False
    End Sub
    Private Sub idRadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles idRadioButton1.CheckedChanged
        idRegionName = "Z_住宅"
        idRegionNameEdit()
        Me.Text = "建立【住宅】選單"
    End Sub
    Private Sub idRadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles idRadioButton2.CheckedChanged
        idRegionName = "Z_商店"
        idRegionNameEdit()
        Me.Text = "建立【商店】選單"
    End Sub
    Private Sub idRadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles idRadioButton3.CheckedChanged
        idRegionName = "Z_商場"
        idRegionNameEdit()
        Me.Text = "建立【商場】選單"
    End Sub
    Private Sub idRadioButton4_CheckedChanged(sender As Object, e As EventArgs) Handles idRadioButton4.CheckedChanged
        idRegionName = "Z_飯店"
        idRegionNameEdit()
        Me.Text = "建立【飯店】選單"
    End Sub
    Private Sub idRadioButton5_CheckedChanged(sender As Object, e As EventArgs) Handles idRadioButton5.CheckedChanged
        idRegionName = "Z_餐廳"
        idRegionNameEdit()
        Me.Text = "建立【餐廳】選單"
    End Sub
    Private Sub idRadioButton6_CheckedChanged(sender As Object, e As EventArgs) Handles idRadioButton6.CheckedChanged
        idRegionName = "Z_辦公空間"
        idRegionNameEdit()
        Me.Text = "建立【辦公空間】選單"
    End Sub
    Private Sub idRadioButton7_CheckedChanged(sender As Object, e As EventArgs) Handles idRadioButton7.CheckedChanged
        idRegionName = "Z_商業空間"
        idRegionNameEdit()
        Me.Text = "建立【商業空間】選單"
    End Sub
    Private Sub idRadioButton8_CheckedChanged(sender As Object, e As EventArgs) Handles idRadioButton8.CheckedChanged
        idRegionName = "Z_公共空間"
        idRegionNameEdit()
        Me.Text = "建立【公共空間】選單"
    End Sub
    Private Sub idRadioButton9_CheckedChanged(sender As Object, e As EventArgs) Handles idRadioButton9.CheckedChanged
        idRegionName = "Z_其它"
        idRegionNameEdit()
        Me.Text = "建立【其它】選單"
    End Sub
    Private Sub idEditLayerName_TextChanged(sender As Object, e As EventArgs) Handles idEditLayerName.TextChanged
        On Error Resume Next
        idCompleteButton.Visible = False
        idSaveOK.Enabled = True
    End Sub
    Private Sub idFontSizeTextBox_KeyPress1(sender As Object, e As KeyPressEventArgs) Handles idFontSizeTextBox.KeyPress
        On Error Resume Next
        ' InStr returns 0 when the key is not a digit, so letters and symbols are dropped, while
        ' control keys such as Backspace still pass.
        If InStr("1234567890", Chr(AscW(e.KeyChar))) = 0 And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub idRowSpaceTextBox_KeyPress1(sender As Object, e As KeyPressEventArgs) Handles idRowSpaceTextBox.KeyPress
        On Error Resume Next
        If InStr("1234567890", Chr(AscW(e.KeyChar))) = 0 And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub idFontSizeTextBox_TextChanged(sender As Object, e As EventArgs) Handles idFontSizeTextBox.TextChanged
        On Error Resume Next
        ' Typing is limited to digits, so a negative value can only arrive by other means, such as
        ' pasting; it clears the box.
        If CDbl(idFontSizeTextBox.Text) < 0 Then
            idFontSizeTextBox.Text = ""
        End If
        idCompleteButton.Visible = False
        idSaveOK.Enabled = True
    End Sub
    Private Sub idRowSpaceTextBox_TextChanged(sender As Object, e As EventArgs) Handles idRowSpaceTextBox.TextChanged
        On Error Resume Next
        If CDbl(idRowSpaceTextBox.Text) < 0 Then
            idRowSpaceTextBox.Text = ""
        End If
        idCompleteButton.Visible = False
        idSaveOK.Enabled = True
    End Sub
    Private Sub idSaveOK_Click(sender As Object, e As EventArgs) Handles idSaveOK.Click
        On Error Resume Next
        ' Both numbers must lie in 1 to 99, so "0" or "100" is rejected and "12" passes; the
        ' dialog stays open with nothing written.
        If CDbl(idFontSizeTextBox.Text) < 1 Or CDbl(idFontSizeTextBox.Text) > 99 Then
            MsgBox("請輸入適當字型大小：1 ~ 99。", MsgBoxStyle.Information, "draleLia室內設計師")
            Exit Sub
        End If
        If CDbl(idRowSpaceTextBox.Text) < 1 Or CDbl(idRowSpaceTextBox.Text) > 99 Then
            MsgBox("請輸入適當行距大小：1 ~ 99。", MsgBoxStyle.Information, "draleLia室內設計師")
            Exit Sub
        End If
        ' Output mode replaces the category's file with the box's text, one name per line.
        FileOpen(1, "C:\室內設計中心\估算名稱\" & idRegionName & ".txt", OpenMode.Output)
        PrintLine(1, idEditLayerName.Text)
        FileClose(1)
        ' Font size and row spacing are shared by all categories, so this file is rewritten
        ' whatever category is selected.
        FileOpen(1, "C:\室內設計中心\估算名稱\空間字型.txt", OpenMode.Output)
        PrintLine(1, idFontSizeTextBox.Text)
        PrintLine(1, idRowSpaceTextBox.Text)
        FileClose(1)
        FileOpen(1, "C:\室內設計中心\估算名稱\空間類別.txt", OpenMode.Output)
        PrintLine(1, idRegionName)
        FileClose(1)
        ' The complete button stays visible until the next edit in any of the three boxes hides
        ' it.
        idCompleteButton.Visible = True
        idSaveOK.Enabled = False
    End Sub
    Private Sub idQuit_Click(sender As Object, e As EventArgs) Handles idQuit.Click
        On Error Resume Next
        Me.Close()
    End Sub
End Class
