' Provides a dialog for renaming a block definition in the active AutoCAD drawing. The pick button
' hides the form, lets the user pick one insert, collects every reference to that block with a
' name filter, shows their count, layer and name, and highlights them. Editing the new name
' enables the rename button, whose handler validates the text and renames the definition through
' the COM Blocks collection. Every handler runs under On Error Resume Next, so failures surface
' only where Err is checked explicitly.
Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput

Public Class idBlockRenameDia

    ''' <summary>
    ''' These three are captured once when the form is constructed, whereas ThisDrawing looks up the
    ''' active document on every access.
    ''' </summary>
    Dim idDocument As Autodesk.AutoCAD.ApplicationServices.Document = Application.DocumentManager.MdiActiveDocument
    Dim idEditor As Editor = Application.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Database = HostApplicationServices.WorkingDatabase

    ''' <summary>
    ''' Filled by the pick handler with all references to the chosen block; idBlockReference holds
    ''' the last one opened in that loop.
    ''' </summary>
    Dim idSelectionSet As SelectionSet
    Dim idBlockReference As BlockReference

    Public ReadOnly Property ThisDrawing As Autodesk.AutoCAD.Interop.AcadDocument
        Get
            Return Autodesk.AutoCAD.ApplicationServices.DocumentExtension.GetAcadDocument(Application.DocumentManager.MdiActiveDocument)
        End Get
    End Property

    Private Sub idBlockRenameDia_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        On Error Resume Next

        ' The Blocks collection also holds the model and paper space records, so a count of two is
        ' taken to mean no user blocks; the dialog still opens.
        If ThisDrawing.Blocks.Count = 2 Then
            MsgBox("圖面中沒有任何【圖塊】。", vbInformation, "draleLia室內設計師")
        End If
        ' Renaming stays disabled until a block is picked and the name box changes.
        idCompleteButton.Visible = False
        idRenameOK.Enabled = False
    End Sub

    Private Sub idGetBlockOne_Click(sender As Object, e As EventArgs) Handles idGetBlockOne.Click

        On Error Resume Next

        idEditor.Regen()
        idCompleteButton.Visible = False
        idRenameOK.Enabled = False

        ' Hidden so the user can pick in the drawing; each path out of the handler below shows the
        ' form again.
        Me.Hide()

SelectBlocks:
        Dim acadAny As Object = Nothing
        Dim acadEnt As Autodesk.AutoCAD.Interop.Common.AcadEntity = Nothing

        ThisDrawing.Utility.GetEntity(acadEnt, acadAny, vbCrLf & "選取要更名的圖塊：")
        If acadEnt.ObjectName <> "AcDbBlockReference" Then
            If MsgBox("沒有選取到任何【圖塊】。", vbOKCancel + vbQuestion + vbYesNo, "draleLia室內設計師") = vbCancel Then
                Me.Show()
                Exit Sub
            Else
                GoTo SelectBlocks
            End If
        End If

        ' 建立選取集合
        Dim FilterType As TypedValue() = New TypedValue(0) {}
        ' Group code 2 filters on block name, so SelectAll returns every insert of the picked
        ' block, e.g. three inserts of one block give a count of 3.
        FilterType.SetValue(New TypedValue(DxfCode.BlockName, CObj(acadEnt).Name), 0)
        Dim Filter As SelectionFilter = New SelectionFilter(FilterType)
        ' 選取所有畫面物件
        Dim Selection As PromptSelectionResult = idEditor.SelectAll(Filter)
        ' 如果使用者相應選取，就顯示資訊
        idSelectionSet = Selection.Value
        If Selection.Status = PromptStatus.OK Then
            idBlocksQut.Text = idSelectionSet.Count
            idBlockLayerNameShow.Text = acadEnt.Layer

            idOldBlockNameLabelShow.Text = CObj(acadEnt).Name
            ' Setting the box fires TextChanged, which enables renaming, so the next two lines
            ' reset that state after the pick.
            idNewBlockNameTextBox.Text = CObj(acadEnt).Name
            idCompleteButton.Visible = False
            idRenameOK.Enabled = False
            Me.Text = "draleLia室內設計師 專業版 - 圖檔圖塊總數：" & idSelectionSet.Count
            idEditor.Regen()
            Dim idBlocks As Integer = 0
            Dim ids() As ObjectId = idSelectionSet.GetObjectIds()
            Using tr As Transaction = idDatabase.TransactionManager.StartTransaction()
                For Each id As ObjectId In ids
                    If id.ObjectClass.Name = "AcDbBlockReference" Then '圖塊
                        idBlockReference = tr.GetObject(id, OpenMode.ForRead)
                        ' 找出所選圖塊並亮顯
                        If idBlockReference.Name = CObj(acadEnt).Name Then
                            ' Highlighting goes through the COM object and marks each insert of
                            ' the picked block in the drawing.
                            idBlockReference.AcadObject.Highlight(True)
                        End If
                        idBlocks = idBlocks + 1
                    End If
                Next
                tr.Commit()
            End Using
            Me.Show()
        Else
            MsgBox("沒有選取到任何【圖塊】。", vbInformation, "draleLia室內設計師")
            Me.Show()
        End If
    End Sub

    Private Sub idNewBlockNameTextBox_TextChanged(sender As Object, e As EventArgs) Handles idNewBlockNameTextBox.TextChanged

        On Error Resume Next

        idCompleteButton.Visible = False
        ' Any edit re-arms renaming and hides the completion marker from an earlier rename.
        idRenameOK.Enabled = True
    End Sub

    Private Sub idRenameOK_Click(sender As Object, e As EventArgs) Handles idRenameOK.Click

        On Error Resume Next

        If idOldBlockNameLabelShow.Text = "" Then
            MsgBox("無【圖塊】可更名。", vbInformation, "draleLia室內設計師")
            Exit Sub
        End If
        If idNewBlockNameTextBox.Text = "" Then
            MsgBox("請輸入【新的圖塊名稱】。", vbInformation, "draleLia室內設計師")
            Exit Sub
        End If
        ' 檢查是否有特殊符號
        Dim idGreaterPos = InStr(idNewBlockNameTextBox.Text, ">")
        If idGreaterPos <> 0 Then
            MsgBox("新的圖塊名稱【" & idNewBlockNameTextBox.Text & "】錯誤！" & vbNewLine & " " & vbNewLine & "第 " & idGreaterPos & " 字不可使用特殊符號：>", vbCritical, "draleLia室內設計師")
            Exit Sub
        End If
        Dim idAtPos = InStr(idNewBlockNameTextBox.Text, "@")
        If idAtPos <> 0 Then
            MsgBox("新的圖塊名稱【" & idNewBlockNameTextBox.Text & "】錯誤！" & vbNewLine & " " & vbNewLine & "第 " & idAtPos & " 字不可使用特殊符號：@", vbCritical, "draleLia室內設計師")
            Exit Sub
        End If
        Dim idBracketPos = InStr(idNewBlockNameTextBox.Text, "〔")
        If idBracketPos <> 0 Then
            MsgBox("新的圖塊名稱【" & idNewBlockNameTextBox.Text & "】錯誤！" & vbNewLine & " " & vbNewLine & "第 " & idBracketPos & " 字不可使用特殊符號：〔", vbCritical, "draleLia室內設計師")
            Exit Sub
        End If

        ' Err is cleared here so the check below sees only a failure from the rename. A clash with
        ' an existing name is reported as such, and any other failure shows its description.
        Err.Clear()

        ' Renames the block definition itself, so every insert shows the new name; under Resume
        ' Next a failure only sets Err.
        ThisDrawing.Blocks.Item(idOldBlockNameLabelShow.Text).Name = idNewBlockNameTextBox.Text

        If Err.Number <> 0 Then
            Dim idRenameError As String = Err.Description
            Err.Clear()
            ' Looks for a block already using the new name: if this lookup also fails, the rename
            ' failed for another reason and its saved description is shown.
            Dim idExistingBlock As Object = ThisDrawing.Blocks.Item(idNewBlockNameTextBox.Text)
            If Err.Number <> 0 Then
                MsgBox("新的圖塊名稱【" & idNewBlockNameTextBox.Text & "】錯誤！" & vbNewLine & " " & vbNewLine & idRenameError, MsgBoxStyle.Critical, "draleLia室內設計師")
                Exit Sub
            End If
            MsgBox("圖塊名稱【" & idNewBlockNameTextBox.Text & "】已經存在！" & vbNewLine & " " & vbNewLine & "圖面無法建立相同的【圖塊名稱】。", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If

        ' The label now holds the renamed definition, so a further rename in the same session
        ' looks the block up by its new name.
        idOldBlockNameLabelShow.Text = idNewBlockNameTextBox.Text
        idCompleteButton.Visible = True
        idRenameOK.Enabled = False
    End Sub

    Private Sub idQuit_Click(sender As Object, e As EventArgs) Handles idQuit.Click

        On Error Resume Next

        GC.Collect()
        Me.Close()
        idEditor.Regen()
    End Sub

End Class
