' Provides a dialog for editing a per-category list of names and two shared settings, font size
' and row spacing, all stored as text files in a fixed folder. On load, the first four characters
' of the active AutoCAD layer name choose the list file and the window title, and an unmatched
' layer closes the dialog. The list and the settings are read into text boxes. Every edit
' re-enables saving, and saving checks both numbers before overwriting both files. The save and
' complete buttons mark the state: complete shows only after a save with no edits since.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Microsoft.VisualBasic.FileIO
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports AcApp = Autodesk.AutoCAD.ApplicationServices.Core

Public Class idShapeNameEditDia

    Dim idDocument As Document = AcApp.Application.DocumentManager.MdiActiveDocument
    Dim idEditor As Editor = AcApp.Application.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Database = HostApplicationServices.WorkingDatabase
    ''' <summary>
    ''' Name of the list file without its extension. Load sets it and Save reuses it, so both read
    ''' and write the same file.
    ''' </summary>
    Dim idShapeFileName As String

    Public ReadOnly Property ThisDrawing() As Autodesk.AutoCAD.Interop.AcadDocument
        Get
            ThisDrawing = AcApp.Application.DocumentManager.MdiActiveDocument.GetAcadDocument
        End Get
    End Property

    Private Sub idShapeNameEditDia_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        On Error Resume Next

        Dim idLayer As Object = ThisDrawing.ActiveLayer.Name
        ' Only the first four characters decide the category: a layer named S_燈具A gives the prefix
        ' S_燈具, which selects that case.
        Dim idType As Object = Strings.Left(idLayer, 4)

        Select Case idType

            Case "S_牆柱"
                idShapeFileName = "Shape_空間牆柱"
                Me.Text = "建立【空間牆柱】選單"
            Case "S_門窗"
                idShapeFileName = "Shape_門窗樓梯"
                Me.Text = "建立【門窗樓梯】選單"
            Case "S_固定"
                idShapeFileName = "Shape_固定造型"
                Me.Text = "建立【固定造型】選單"
            Case "S_天花"
                idShapeFileName = "Shape_天花造型"
                Me.Text = "建立【天花造型】選單"
            Case "S_燈具"
                idShapeFileName = "Shape_燈具照明"
                Me.Text = "建立【燈具照明】選單"
            Case "S_傢俱"
                idShapeFileName = "Shape_傢俱配置"
                Me.Text = "建立【傢俱配置】選單"
            Case "S_地坪"
                idShapeFileName = "Shape_地坪圖案"
                Me.Text = "建立【地坪圖案】選單"
            Case "S_設備"
                idShapeFileName = "Shape_設備配置"
                Me.Text = "建立【設備配置】選單"
            Case "S_景觀"
                idShapeFileName = "Shape_景觀設施"
                Me.Text = "建立【景觀設施】選單"
            Case "S_造型"
                idShapeFileName = "Shape_立面造型"
                Me.Text = "建立【立面造型】選單"

            ' Any other prefix shows a warning, closes the form and stops, so no file is read.
            Case Else
                MsgBox("請選擇【外形項目】。", MsgBoxStyle.Critical, "draleLia室內設計師")
                Me.Close()
                Exit Sub

        End Select

        idEditLayerName.Text = ""
        idFontSizeTextBox.Text = ""
        idRowSpaceTextBox.Text = ""

        Dim idReadFileDataA As String = ""

        ' Errors are ignored throughout this handler, so Err is cleared right before each open and
        ' checked right after it. A missing or unreadable file leaves the list empty.
        Err.Clear()
        FileOpen(1, "C:\室內設計中心\估算名稱\" & idShapeFileName & ".txt", Microsoft.VisualBasic.OpenMode.Input)

        If Err.Number <> 0 Then
            idEditLayerName.Text = ""
        Else
            ' LineInput reads each whole line, so a name containing a comma stays on one line.
            Do Until EOF(1)
                idReadFileDataA = LineInput(1)
                idEditLayerName.Text = idEditLayerName.Text & idReadFileDataA & vbCrLf
            Loop
        End If
        ' File number 1 is closed here so the next open can reuse it.
        FileClose(1)

        Err.Clear()
        Dim idD1 As Integer, idD2 As Integer
        FileOpen(1, "C:\室內設計中心\估算名稱\物件字型.txt", Microsoft.VisualBasic.OpenMode.Input)

        If Err.Number <> 0 Then
            ' Defaults of 18 and 8 apply when the settings file can't be opened. Otherwise its
            ' first two values are read as font size, then row spacing, matching the two lines
            ' Save writes.
            idFontSizeTextBox.Text = 18
            idRowSpaceTextBox.Text = 8
        Else
            Input(1, idD1)
            Input(1, idD2)
            idFontSizeTextBox.Text = idD1
            idRowSpaceTextBox.Text = idD2
        End If
        FileClose(1)

        ' Filling the text boxes above fires their TextChanged handlers, which enable saving, so
        ' the buttons are reset last to show nothing unsaved.
        idCompleteButton.Visible = False
        idSaveOK.Enabled = False

    End Sub

    Private Sub idEditLayerName_TextChanged(sender As Object, e As EventArgs) Handles idEditLayerName.TextChanged

        On Error Resume Next

        idCompleteButton.Visible = False
        idSaveOK.Enabled = True

    End Sub

    Private Sub idFontSizeTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles idFontSizeTextBox.KeyPress

        On Error Resume Next

        ' Only digits and control keys such as Backspace reach the box; setting Handled swallows
        ' every other keystroke.
        If InStr("1234567890", Chr(AscW(e.KeyChar))) = 0 And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    Private Sub idRowSpaceTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles idRowSpaceTextBox.KeyPress

        On Error Resume Next

        If InStr("1234567890", Chr(AscW(e.KeyChar))) = 0 And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    Private Sub idFontSizeTextBox_TextChanged(sender As Object, e As EventArgs) Handles idFontSizeTextBox.TextChanged

        On Error Resume Next

        ' The text is compared as a number, and a value below zero clears the box.
        If idFontSizeTextBox.Text < 0 Then
            idFontSizeTextBox.Text = ""
        End If

        idCompleteButton.Visible = False
        idSaveOK.Enabled = True

    End Sub

    Private Sub idRowSpaceTextBox_TextChanged(sender As Object, e As EventArgs) Handles idRowSpaceTextBox.TextChanged

        On Error Resume Next

        If idRowSpaceTextBox.Text < 0 Then
            idRowSpaceTextBox.Text = ""
        End If

        idCompleteButton.Visible = False
        idSaveOK.Enabled = True

    End Sub

    Private Sub idSaveOK_Click(sender As Object, e As EventArgs) Handles idSaveOK.Click

        On Error Resume Next

        ' Both values must lie between 1 and 99 before anything is written. For example, a font
        ' size of 120 shows the message and leaves both files unchanged.
        If idFontSizeTextBox.Text < 1 Or idFontSizeTextBox.Text > 99 Then
            MsgBox("請輸入適當字型大小：1 ~ 99。", MsgBoxStyle.Information, "draleLia室內設計師")
            Exit Sub
        End If

        If idRowSpaceTextBox.Text < 1 Or idRowSpaceTextBox.Text > 99 Then
            MsgBox("請輸入適當行距大小：1 ~ 99。", MsgBoxStyle.Information, "draleLia室內設計師")
            Exit Sub
        End If

        ' Output mode replaces each file's contents. The list is written as one block, and Load
        ' splits it back into lines.
        FileOpen(1, "C:\室內設計中心\估算名稱\" & idShapeFileName & ".txt", Microsoft.VisualBasic.OpenMode.Output)
        PrintLine(1, idEditLayerName.Text)
        FileClose(1)

        FileOpen(1, "C:\室內設計中心\估算名稱\物件字型.txt", Microsoft.VisualBasic.OpenMode.Output)
        PrintLine(1, idFontSizeTextBox.Text)
        PrintLine(1, idRowSpaceTextBox.Text)
        FileClose(1)

        ' Complete stays visible until the next edit in any box hides it and re-enables saving.
        idCompleteButton.Visible = True
        idSaveOK.Enabled = False

    End Sub

    Private Sub idQuit_Click(sender As Object, e As EventArgs) Handles idQuit.Click

        On Error Resume Next

        Me.Close()

    End Sub

End Class
