' Lets the user gather block references from the drawing and groups them by block name and layer,
' with a count for each pair. It can then rename a block definition, export the counts to an Excel
' sheet, or insert them as a table in model space. Each of the three selection handlers fills the
' shared idSelectionSet and calls idShowBlocksName. That method writes entries of the form
' name@layer〔count〕 into both the list box and the idBlocksNameList field. The export, table,
' list-selection and rename code all split those strings apart again, which is why the rename
' handler refuses "@", "〔" and ">" in new names. Every procedure starts with On Error Resume Next,
' so a failing statement is skipped and the next one runs.
#Region "Imports"
Imports CAcApplication = Autodesk.AutoCAD.ApplicationServices.Core.Application
Imports Acad = Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
#End Region

Public Class idBlocksManageDia

#Region "function idGetBlocks"
    ''' <summary>
    ''' Re-reads the active document on each access and returns its COM object; the COM block
    ''' collection used for counting and renaming comes from here.
    ''' </summary>
    Public ReadOnly Property ThisDrawing() As Acad.AcadDocument
        Get
            Return CAcApplication.DocumentManager.MdiActiveDocument.GetAcadDocument
        End Get
    End Property

    ''' <summary>
    ''' Document, editor and database are read once, when the form object is built, so they keep
    ''' pointing at the drawing that was active then, whereas ThisDrawing follows whichever document
    ''' is active when it is read.
    ''' </summary>
    Dim idDocument As Document = CAcApplication.DocumentManager.MdiActiveDocument
    Dim idEditor As Editor = CAcApplication.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Database = HostApplicationServices.WorkingDatabase
    ''' <summary>
    ''' idSelectionSet holds the references behind the current list and is reused for highlighting
    ''' and for the totals in the title and sheet name; idBlockNameSet holds the drawing-wide
    ''' references of the one name chosen in the list.
    ''' </summary>
    Dim idSelectionSet, idBlockNameSet As SelectionSet
    Dim idAcadEntity As Acad.Common.AcadEntity
    ''' <summary>
    ''' Entries of the form name@layer〔count〕, filled by idShowBlocksName and read by the Excel,
    ''' table and rename code.
    ''' </summary>
    Dim idBlocksNameList() As String
    Dim idBlockReference As BlockReference
#End Region

    ''' <summary>
    ''' Definitions are counted through the COM block collection; the message only informs, and the
    ''' form still opens. Rename stays disabled and the completion button hidden until a name is
    ''' edited and a rename succeeds.
    ''' </summary>
    Private Sub idBlocksManageDia_Load(sender As Object, e As EventArgs) Handles Me.Load
        On Error Resume Next

        ' Layout and anonymous definitions are not counted, so a count of 0 means the drawing has
        ' no user block.
        Dim idUserBlockCount As Integer = 0
        For Each idBlock As Acad.Common.AcadBlock In ThisDrawing.Blocks
            If Not idBlock.IsLayout AndAlso Not idBlock.Name.StartsWith("*") Then idUserBlockCount += 1
        Next
        If idUserBlockCount = 0 Then
            MsgBox("圖面中沒有任何【圖塊】。", MsgBoxStyle.Information, "draleLia室內設計師")
        End If

        idCompleteButton.Visible = False
        idRenameOK.Enabled = False

    End Sub

    ''' <summary>
    ''' Picks one reference on screen, then takes every reference in the drawing with that block
    ''' name as the working set, so the list shows that name split by layer.
    ''' </summary>
    Private Sub idGetBlockOne_Click(sender As Object, e As EventArgs) Handles idGetBlockOne.Click
        On Error Resume Next
        idEditor.Regen()

        Dim idEntity As Acad.Common.AcadEntity, NullVar As Object
        idCompleteButton.Visible = False
        ' Hidden so the user can pick in the drawing; each way out shows the form again, either
        ' directly or through idShowBlocksName.
        Me.Hide()

        ' Repeats the pick until a block reference is chosen; anything else asks Retry or Cancel,
        ' and Cancel restores the form and leaves.
        Do
            idEntity = Nothing : NullVar = Nothing
            ThisDrawing.Utility.GetEntity(idEntity, NullVar, vbCrLf & "選取要更名的圖塊：")
            If idEntity.ObjectName <> "AcDbBlockReference" Then
                If MsgBox("沒有選取到任何【圖塊】。", MsgBoxStyle.RetryCancel + MsgBoxStyle.Question, "draleLia室內設計師") = MsgBoxResult.Cancel Then
                    Me.Show()
                    Exit Sub
                End If
            Else
                Exit Do
            End If
        Loop

        Dim filterType(0) As TypedValue
        ' Group code filter on the picked reference's name, read late bound through CObj because
        ' the AcadEntity type itself has no Name member.
        filterType.SetValue(New TypedValue(CInt(DxfCode.BlockName), CObj(idEntity).Name), 0)
        Dim filter As New SelectionFilter(filterType)
        ' SelectAll searches the whole drawing, not just the picked area, so references outside
        ' the view are included.
        Dim idPromptSelectionResult As PromptSelectionResult = idEditor.SelectAll(filter)
        idSelectionSet = idPromptSelectionResult.Value

        ' Fields from the previous choice are cleared before the list is rebuilt, so stale layer,
        ' name and count values are not shown.
        If idPromptSelectionResult.Status = PromptStatus.OK Then
            idBlocksQut.Text = ""
            idBlockLayerNameShow.Text = ""
            idOldBlockNameLabelShow.Text = ""
            idNewBlockNameTextBox.Text = ""
            idBlocksListBox.Items.Clear()
            idShowBlocksName()
        Else
            MsgBox("沒有選取到任何【圖塊】。", MsgBoxStyle.Information, "draleLia室內設計師")
            Me.Show()
        End If

    End Sub

    ''' <summary>
    ''' Works like the single pick but lets the user choose any number of references; the INSERT
    ''' filter keeps only block references in the set.
    ''' </summary>
    Private Sub idGetBlocksMany_Click(sender As Object, e As EventArgs) Handles idGetBlocksMany.Click
        On Error Resume Next
        idEditor.Regen()
        idCompleteButton.Visible = False
        Me.Hide()

        Dim filterType(0) As TypedValue
        filterType.SetValue(New TypedValue(DxfCode.Start, "INSERT"), 0)
        Dim filter As New SelectionFilter(filterType)
        Dim options As New PromptSelectionOptions With {
            .MessageForAdding = "請選取圖面上的圖塊"
        }
        ' A cancelled or empty prompt gives a status other than OK, which leads to the message
        ' branch and shows the form again.
        Dim idPromptSelectionResult As PromptSelectionResult = idEditor.GetSelection(options, filter)
        idSelectionSet = idPromptSelectionResult.Value
        If idPromptSelectionResult.Status = PromptStatus.OK Then
            idBlocksQut.Text = ""
            idBlockLayerNameShow.Text = ""
            idOldBlockNameLabelShow.Text = ""
            idNewBlockNameTextBox.Text = ""
            idBlocksListBox.Items.Clear()
            idShowBlocksName()
        Else
            MsgBox("沒有選取到任何【圖塊】。", MsgBoxStyle.Information, "draleLia室內設計師")
            Me.Show()
        End If

    End Sub

    ''' <summary>
    ''' Takes every block reference in the drawing; the form is not hidden because no on-screen
    ''' picking is needed, so the failure branch has no form to restore.
    ''' </summary>
    Private Sub idGetBlocksAll_Click(sender As Object, e As EventArgs) Handles idGetBlocksAll.Click
        On Error Resume Next
        idEditor.Regen()
        idCompleteButton.Visible = False

        Dim filterType(0) As TypedValue
        filterType.SetValue(New TypedValue(DxfCode.Start, "INSERT"), 0)
        Dim filter As New SelectionFilter(filterType)
        Dim idPromptSelectionResult As PromptSelectionResult = idEditor.SelectAll(filter)
        idSelectionSet = idPromptSelectionResult.Value
        If idPromptSelectionResult.Status = PromptStatus.OK Then
            idBlocksQut.Text = ""
            idBlockLayerNameShow.Text = ""
            idOldBlockNameLabelShow.Text = ""
            idNewBlockNameTextBox.Text = ""
            idBlocksListBox.Items.Clear()
            idShowBlocksName()
        Else
            MsgBox("沒有選取到任何【圖塊】。", MsgBoxStyle.Information, "draleLia室內設計師")
        End If

    End Sub

    ''' <summary>
    ''' Builds the grouped list from idSelectionSet in three passes: collect a name@layer key for
    ''' each live reference, count each distinct key, then copy the non-empty keys with their counts
    ''' into idBlocksNameList and the list box.
    ''' </summary>
    Private Sub idShowBlocksName()
        On Error Resume Next
        idBlocksListBox.Items.Clear()

        Dim idCount1, idCount2, idCount3, idCount4, idCount5, idCount7, idCount8, idCount9 As Integer
        Dim idTempVar1 As Object
        Dim idTempVar2 As Integer
        Dim idLayerNameList As String() = {}, idLayerNameFullList As String() = {}, idBlockNameList As String() = {}, idBlockNewNameList As String() = {}, idBlockNumberList As String() = {}
        ' Number of references kept so far, which is also the next free index in the key arrays.
        Dim idBlocksActualyQut As Integer = 0

        Dim idObjectIDs() As ObjectId = idSelectionSet.GetObjectIds
        Using idTransaction As Transaction = idDatabase.TransactionManager.StartTransaction
            For Each idObjectID As ObjectId In idObjectIDs
                ' The object class is read from the ObjectId without opening the object, and
                ' erased references are skipped, such as ones deleted after the selection was
                ' made.
                If idObjectID.ObjectClass.Name = "AcDbBlockReference" AndAlso Not idObjectID.IsErased Then
                    idBlockReference = idTransaction.GetObject(idObjectID, OpenMode.ForRead)
                    Dim idBlockName As String = idBlockReference.Name
                    ' A dynamic block reference is listed under the name of its dynamic
                    ' definition, so references to different variants of one dynamic block group
                    ' together.
                    If idBlockReference.IsDynamicBlock Then idBlockName = CType(idTransaction.GetObject(idBlockReference.DynamicBlockTableRecord, OpenMode.ForRead), BlockTableRecord).Name
                    ' The same key goes into two arrays: idLayerNameList stays intact as the
                    ' source of keys, while idLayerNameFullList is consumed by the counting pass.
                    ReDim Preserve idLayerNameList(idBlocksActualyQut)
                    idLayerNameList(idBlocksActualyQut) = idBlockName & "@" & idBlockReference.Layer
                    ReDim Preserve idLayerNameFullList(idBlocksActualyQut)
                    idLayerNameFullList(idBlocksActualyQut) = idBlockName & "@" & idBlockReference.Layer
                    ReDim Preserve idBlockNameList(idBlocksActualyQut)
                    idBlockNameList(idBlocksActualyQut) = idBlockReference.Layer
                    idBlocksActualyQut += 1
                End If
            Next

            ' Counting pass: for each key in order, every equal entry in idLayerNameFullList is
            ' counted and overwritten with "0", so a later duplicate key finds no match and leaves
            ' its slot empty. For keys A@L1, B@L1, A@L1 the slots end as A@L1 with 2, B@L1 with 1,
            ' and an empty third slot with 0.
            idCount3 = 0 : idCount4 = 0
            ' The two result arrays always hold one slot more than the keys processed so far; the
            ' last slot stays empty with a count of 0.
            ReDim Preserve idBlockNewNameList(idCount4) : ReDim Preserve idBlockNumberList(idCount4)
            idBlockNumberList(0) = 0
            For idCount1 = LBound(idLayerNameList) To UBound(idLayerNameList)
                idCount5 = 0 : idTempVar1 = idLayerNameList(idCount3)
                For idCount2 = LBound(idLayerNameFullList) To UBound(idLayerNameFullList)
                    If idTempVar1 = idLayerNameFullList(idCount5) Then
                        idBlockNewNameList(idCount4) = idTempVar1
                        idBlockNumberList(idCount4) += 1
                        ' The "0" marker can never equal a real key, since every key contains "@".
                        idLayerNameFullList(idCount5) = 0
                    End If
                    idCount5 += 1
                Next
                idCount4 += 1 : idCount3 += 1
                ReDim Preserve idBlockNewNameList(idCount4) : ReDim Preserve idBlockNumberList(idCount4)
                idBlockNumberList(idCount4) = 0
            Next

            ' Compaction pass: in VB an empty slot compares equal to "" even when it holds
            ' Nothing, so only first occurrences survive, each written as key〔count〕, for example
            ' A@L1〔2〕. idCount7 starts at 1, so idCount7 - 1 is the number of distinct entries.
            idCount7 = 1 : idCount9 = -1 : idCount2 = 0
            For idCount8 = LBound(idBlockNewNameList) To UBound(idBlockNewNameList)
                idCount9 += 1
                If idBlockNewNameList(idCount9) <> "" Then
                    ' Resizing on each entry leaves idBlocksNameList with as many slots as entries
                    ' added in this call.
                    ReDim Preserve idBlocksNameList(idCount2)
                    idBlocksNameList(idCount2) = idBlockNewNameList(idCount9) & "〔" & idBlockNumberList(idCount9) & "〕"
                    idBlocksListBox.Items.Add(idBlocksNameList(idCount2))
                    idCount2 += 1 : idCount7 += 1
                End If
            Next
            idTransaction.Commit()
        End Using

        idRenameOK.Enabled = False
        ' The title compares distinct name and layer pairs with the size of the set; the example
        ' above shows 2 names for 3 references.
        Me.Text = "draleLia室內設計師 專業版 - 名稱總數：" & idCount7 - 1 & "   圖塊總數：" & idSelectionSet.Count.ToString

        ' A single entry is selected at once, which runs the selection handler to fill the name
        ' fields and highlight the references.
        idTempVar2 = idBlocksListBox.Items.Count
        If idTempVar2 = 1 Then
            idBlocksListBox.SetSelected(0, True)
        End If

        ' Brings the form back after the pick handlers hid it; on the select-all path it is
        ' already visible.
        Me.Show()

    End Sub

    ''' <summary>
    ''' Writes one row per list entry into a new workbook, with the layer in column A, the block
    ''' name in B and the count in C, under a header row.
    ''' </summary>
    Private Sub idExcel_Click(sender As Object, e As EventArgs) Handles idExcel.Click
        On Error Resume Next

        '  排序名稱
        Array.Sort(idBlocksNameList)

        ' Err is cleared so the check below sees only a failure of GetObject, which fails when no
        ' Excel instance is running; a new instance is then created, and if that also fails the
        ' export stops.
        Err.Clear()
        Dim idObjExcel As Object
        idObjExcel = GetObject(, "Excel.Application")
        If Err.Number <> 0 Then
            Err.Clear()
            idObjExcel = CreateObject("Excel.Application", "")
            If Err.Number <> 0 Then
                MsgBox("您的電腦內沒有【Microsoft Excel】試算表！", MsgBoxStyle.Critical, "draleLia室內設計師")
                Exit Sub
            End If
        End If
        ' The message appears before any row is written, while the workbook does not exist yet.
        MsgBox("圖塊數量已匯出至【Microsoft Excel】試算表。", MsgBoxStyle.Information, "draleLia室內設計師")

        idObjExcel.Application.Visible = True
        ' Set before Workbooks.Add so the new workbook starts with the single sheet that is filled
        ' below.
        idObjExcel.SheetsInNewWorkbook = 1

        Dim idWorkbook As Object = idObjExcel.Workbooks.Add
        'WorkBook設定
        With idWorkbook
            .Title = "draleLia室內設計師"
            .Subject = "圖塊數量"
        End With

        'Workbook1設定
        With idWorkbook.Worksheets(1)
            .Name = "圖塊數量"
            ' Formatting covers the header row and columns A to Z, though only columns A to C
            ' receive values.
            .Range("A1:Z1").HorizontalAlignment = -4108
            .Range("A1:Z1").VerticalAlignment = -4108
            .Range("A1:C1").Interior.ColorIndex = 44
            .Columns("A:Z").RowHeight = 22
            .Columns("A:A").ColumnWidth = 22
            .Columns("B:B").ColumnWidth = 30
            .Columns("C:Z").ColumnWidth = 18
            .Columns("A:Z").NumberFormatLocal = "0_ "
            .Columns("A:Z").Font.Name = "Arial Unicode MS"
            .Columns("A:Z").Font.Size = 12
            .Range("A1:Z1").Font.Bold = True
            .Cells(1, 1).Value = "圖層"
            .Cells(1, 2).Value = "圖塊名稱"
            .Cells(1, 3).Value = "數量"
        End With

        'Workbook1編輯
        Dim idCount1, idCount2 As Integer : idCount1 = 1 : idCount2 = -1
        ' Row index idCount1 starts at 1 and is raised before writing, so the data starts at row
        ' 2. For Chair@Furn〔12〕 the text after "@" is Furn〔12〕, which gives Furn in A, Chair in B
        ' and 12 in C once the brackets are trimmed.
        For idCount3 = LBound(idBlocksNameList) To UBound(idBlocksNameList)
            idCount2 += 1
            With idWorkbook.Worksheets(1)
                idCount1 += 1
                ' Splitting uses the first "@" and the first "〔", so it relies on the block name
                ' holding neither character.
                Dim idTemp1 As String = Mid(idBlocksNameList(idCount2), InStr(idBlocksNameList(idCount2), "@") + 1)
                .Cells(idCount1, 1) = Strings.Left(idTemp1, InStr(idTemp1, "〔") - 1)
                .Cells(idCount1, 2) = Strings.Left(idBlocksNameList(idCount2), InStr(idBlocksNameList(idCount2), "@") - 1)
                .Cells(idCount1, 3) = Mid(idBlocksNameList(idCount2), InStr(idBlocksNameList(idCount2), "〔")).Trim(New Char() {"〔"c, "〕"c})
            End With
        Next
        ' The sheet name ends with the distinct entry count and the size of the selection set.
        idWorkbook.Worksheets(1).Name = "圖塊數量 " & idCount1 - 1 & " - " & idSelectionSet.Count.ToString

        ' Only this reference is dropped; Excel stays open and visible with the new workbook.
        idObjExcel = Nothing

    End Sub

    ''' <summary>
    ''' Inserts a model space table at a picked point, with a title row, a header row and one row
    ''' per sorted list entry holding serial number, block icon, block name and count.
    ''' </summary>
    Private Sub idTable_Click(sender As Object, e As EventArgs) Handles idTable.Click
        On Error Resume Next

        '   排序名稱
        Array.Sort(idBlocksNameList)

        '  設定圖塊數量
        Dim idCount As Integer : idCount = idBlocksNameList.Length

        Me.Hide()

        Dim idPromptPointResult As PromptPointResult
        idPromptPointResult = idEditor.GetPoint(vbLf & "請點選表格插入點")

        '  插入表格
        If idPromptPointResult.Status = PromptStatus.OK Then
            ' The document is locked because the change comes from a form event rather than a
            ' command; the lock and the transaction are both released when the Using block ends.
            Using idDocumentLock As DocumentLock = idDocument.LockDocument(), idTransaction As Transaction = idDatabase.TransactionManager.StartTransaction

                Dim idBlockTable As BlockTable = TryCast(idTransaction.GetObject(idDatabase.BlockTableId, OpenMode.ForRead), BlockTable)
                Dim idBlockTableRecord As BlockTableRecord = TryCast(idTransaction.GetObject(idBlockTable(BlockTableRecord.ModelSpace), OpenMode.ForWrite), BlockTableRecord)
                Dim idTextStyleTable As TextStyleTable = TryCast(idTransaction.GetObject(idDatabase.TextStyleTableId, OpenMode.ForRead), TextStyleTable)

                Using idTable As Table = New Table()
                    idTable.TableStyle = idDatabase.Tablestyle : idTable.Position = idPromptPointResult.Value
                    ' Rows are the entry count plus the title and header rows, so 3 entries give 5
                    ' rows; the five columns match the five header captions.
                    idTable.SetSize(idCount + 2, 5) : idTable.SetRowHeight(50) : idTable.SetColumnWidth(120)
                    '  編輯文字字型
                    idTable.Cells(0, 0).TextString = "設 備 圖 例 說 明"
                    idTable.Cells(0, 0).TextHeight = 15 : idTable.Cells(0, 0).Alignment = CellAlignment.MiddleCenter : idTable.Cells(0, 0).TextStyleId = idTextStyleTable("Standard")
                    idTable.Cells(1, 0).TextString = "序號" : idTable.Cells(1, 1).TextString = "設備圖示" : idTable.Cells(1, 2).TextString = "設備名稱" : idTable.Cells(1, 3).TextString = "數量" : idTable.Cells(1, 4).TextString = "備註"
                    For idColumns As Integer = 0 To 4
                        idTable.Cells(1, idColumns).TextHeight = 12 : idTable.Cells(1, idColumns).Alignment = CellAlignment.MiddleCenter : idTable.Cells(1, idColumns).TextStyleId = idTextStyleTable("Standard")
                    Next
                    Dim idCount1, idCount2 As Integer : idCount1 = 2 : idCount2 = 0
                    For idCountNow = LBound(idBlocksNameList) To UBound(idBlocksNameList)
                        ' Row index idCount1 starts at 2, so the first data row gets serial number
                        ' 1.
                        idTable.Cells(idCount1, 0).TextString = CStr(idCount1 - 1)
                        ' The name before "@" is looked up in the block table to show that
                        ' definition's icon in the cell; dynamic blocks resolve because the list
                        ' holds the dynamic definition's name.
                        idTable.Cells(idCount1, 1).BlockTableRecordId = idBlockTable(Strings.Left(idBlocksNameList(idCountNow), InStr(idBlocksNameList(idCountNow), "@") - 1))
                        idTable.Cells(idCount1, 2).TextString = Strings.Left(idBlocksNameList(idCountNow), InStr(idBlocksNameList(idCountNow), "@") - 1)
                        idTable.Cells(idCount1, 3).TextString = Mid(idBlocksNameList(idCountNow), InStr(idBlocksNameList(idCountNow), "〔")).Trim(New Char() {"〔"c, "〕"c})
                        idTable.Cells(idCount1, 4).TextString = ""
                        For idColumns As Integer = 0 To 4
                            idTable.Cells(idCount1, idColumns).TextHeight = 12 : idTable.Cells(idCount1, idColumns).Alignment = CellAlignment.MiddleCenter : idTable.Cells(idCount1, idColumns).TextStyleId = idTextStyleTable("Standard")
                        Next
                        idCount1 += 1
                    Next
                    ' The layout is computed before the table is added to model space and
                    ' registered with the transaction.
                    idTable.GenerateLayout()
                    idBlockTableRecord.AppendEntity(idTable) : idTransaction.AddNewlyCreatedDBObject(idTable, True)
                End Using
                idTransaction.Commit()
            End Using
            idEditor.WriteMessage("表格建立完成。")
        Else
            idEditor.WriteMessage("無建立表格。")
        End If

        ' The form is shown again whether or not a point was picked.
        Me.Show()

    End Sub

    ''' <summary>
    ''' Splits the chosen entry back into name and layer and fills the name fields. It then counts
    ''' that name across the drawing and highlights the matching references in the current set.
    ''' </summary>
    Private Sub idBlocksListBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles idBlocksListBox.SelectedIndexChanged
        On Error Resume Next

        '   檢查括號
        Dim idBlocksListBoxText As Object
        Dim idNumInStr1, idNumInStr2, idNumInStr3 As Object
        idBlocksListBoxText = idBlocksListBox.Text
        ' Entries never contain ">", so InStr returns 0 and Mid from position 1 keeps the whole
        ' text. For Chair@Furn〔12〕 this yields Chair as the name and Furn as the layer.
        idNumInStr1 = InStr(idBlocksListBoxText, ">")
        Dim idTempVar1, idBlocksQutList1, idBlocksQutList2, idBlocksQutList3 As Object
        idTempVar1 = Mid(idBlocksListBoxText, idNumInStr1 + 1)
        idNumInStr2 = InStr(idTempVar1, "〔")
        idBlocksQutList1 = Strings.Left(idTempVar1, idNumInStr2 - 1)
        idNumInStr3 = InStr(idBlocksQutList1, "@")
        idBlocksQutList2 = Strings.Left(idBlocksQutList1, idNumInStr3 - 1)
        idBlocksQutList3 = Mid(idBlocksQutList1, idNumInStr3 + 1)
        idOldBlockNameLabelShow.Text = idBlocksQutList2
        ' Setting the text box raises TextChanged when the text differs, which enables rename and
        ' hides the completion button.
        idNewBlockNameTextBox.Text = idBlocksQutList2
        idBlockLayerNameShow.Text = idBlocksQutList3

        Dim filterType(0) As TypedValue
        filterType.SetValue(New TypedValue(CInt(DxfCode.BlockName), idBlocksQutList2), 0)
        Dim filter As New SelectionFilter(filterType)
        ' The count comes from a drawing-wide search by name, so it covers every layer and
        ' references outside the working set.
        Dim idPromptSelectionResult As PromptSelectionResult = idEditor.SelectAll(filter)
        idBlockNameSet = idPromptSelectionResult.Value
        If idPromptSelectionResult.Status = PromptStatus.OK Then
            idEditor.Regen()
            Dim idCount As Integer : idCount = 0
            ' Highlighting walks idSelectionSet, not idBlockNameSet, and compares only the name,
            ' so matching references on every layer of the working set are lit.
            Dim idObjectIDs() As ObjectId = idSelectionSet.GetObjectIds
            Using idTransaction As Transaction = idDatabase.TransactionManager.StartTransaction
                For Each idObjectId As ObjectId In idObjectIDs
                    If idObjectId.ObjectClass.Name = "AcDbBlockReference" Then
                        idBlockReference = idTransaction.GetObject(idObjectId, OpenMode.ForRead)
                        If idBlockReference.Name = idBlocksQutList2 Then
                            idBlockReference.AcadObject.Highlight(True)
                        End If
                        idCount += 1
                    End If
                Next
                idTransaction.Commit()
            End Using
            idBlocksQut.Text = idBlockNameSet.Count
        Else
            MsgBox("沒有選取到任何【圖塊】。", MsgBoxStyle.Information, "draleLia室內設計師")
        End If

    End Sub

    ''' <summary>
    ''' Any edit, typed or set by code, enables rename again and hides the completion button until
    ''' the next successful rename.
    ''' </summary>
    Private Sub idNewBlockNameTextBox_TextChanged(sender As Object, e As EventArgs) Handles idNewBlockNameTextBox.TextChanged
        On Error Resume Next
        idCompleteButton.Visible = False
        idRenameOK.Enabled = True

    End Sub

    ''' <summary>
    ''' Renames the definition shown in the old-name label through the COM block collection, then
    ''' rebuilds the list and selects the renamed entry again.
    ''' </summary>
    Private Sub idRenameOK_Click(sender As Object, e As EventArgs) Handles idRenameOK.Click
        On Error Resume Next

        If idOldBlockNameLabelShow.Text = "" Then
            MsgBox("無【圖塊】可更名。", MsgBoxStyle.Information, "draleLia室內設計師")
            Exit Sub
        End If

        If idNewBlockNameTextBox.Text = "" Then
            MsgBox("請輸入【新的圖塊名稱】。", MsgBoxStyle.Information, "draleLia室內設計師")
            Exit Sub
        End If

        '   檢查括號
        Dim idTempVar1, idTempVar2, idTempVar3 As Object
        ' ">", "@" and "〔" are refused because list entries are split on them. InStr gives a
        ' 1-based position, so "A@B" is reported as character 2.
        idTempVar1 = InStr(idNewBlockNameTextBox.Text, ">")
        If idTempVar1 <> 0 Then
            MsgBox("新的圖塊名稱【" & idNewBlockNameTextBox.Text & "】錯誤！" & vbCrLf & " " & vbCrLf & "第 " & idTempVar1 & " 字不可使用特殊符號：>", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If
        idTempVar2 = InStr(idNewBlockNameTextBox.Text, "@")
        If idTempVar2 <> 0 Then
            MsgBox("新的圖塊名稱【" & idNewBlockNameTextBox.Text & "】錯誤！" & vbCrLf & " " & vbCrLf & "第 " & idTempVar2 & " 字不可使用特殊符號：@", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If
        idTempVar3 = InStr(idNewBlockNameTextBox.Text, "〔")
        If idTempVar3 <> 0 Then
            MsgBox("新的圖塊名稱【" & idNewBlockNameTextBox.Text & "】錯誤！" & vbCrLf & " " & vbCrLf & "第 " & idTempVar3 & " 字不可使用特殊符號：〔", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If

        ' Err is cleared so the check below sees only an error raised by the rename. A clash with
        ' an existing name is reported as such, and any other error shows its description.
        Err.Clear()
        ThisDrawing.Blocks.Item(idOldBlockNameLabelShow.Text).Name = idNewBlockNameTextBox.Text
        If Err.Number <> 0 Then
            Dim idRenameError As String = Err.Description
            Err.Clear()
            Dim idExistingBlock As Object = ThisDrawing.Blocks.Item(idNewBlockNameTextBox.Text)
            If Err.Number <> 0 Then
                MsgBox("新的圖塊名稱【" & idNewBlockNameTextBox.Text & "】錯誤！" & vbCrLf & " " & vbCrLf & idRenameError, MsgBoxStyle.Critical, "draleLia室內設計師")
                Exit Sub
            End If
            MsgBox("圖塊名稱【" & idNewBlockNameTextBox.Text & "】已經存在！" & vbCrLf & " " & vbCrLf & "圖面無法建立相同的【圖塊名稱】。", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If

        '   完成
        idOldBlockNameLabelShow.Text = idNewBlockNameTextBox.Text

        '   顯示完成按鈕
        idCompleteButton.Visible = True

        '   更新清單
        idShowBlocksName()

        '   選取更名後的圖塊
        Dim idCount1 As Integer
        ' The rebuilt list reads the same ObjectIds, which now report the new name. Only the first
        ' entry with that name is selected, though the name can appear once per layer, and
        ' selecting it runs the selection handler again.
        For idCount1 = 0 To idBlocksListBox.Items.Count - 1
            Dim idBlocksListBoxText As Object
            Dim idNumInStr1, idNumInStr2, idNumInStr3 As Object
            idBlocksListBoxText = idBlocksListBox.Items(idCount1)
            idNumInStr1 = InStr(idBlocksListBoxText, ">")
            Dim idTempVar4, idBlocksQutList1, idBlocksQutList2, idBlocksQutList3 As Object
            idTempVar4 = Mid(idBlocksListBoxText, idNumInStr1 + 1)
            idNumInStr2 = InStr(idTempVar4, "〔")
            idBlocksQutList1 = Strings.Left(idTempVar4, idNumInStr2 - 1)
            idNumInStr3 = InStr(idBlocksQutList1, "@")
            idBlocksQutList2 = Strings.Left(idBlocksQutList1, idNumInStr3 - 1)
            idBlocksQutList3 = Mid(idBlocksQutList1, idNumInStr3 + 1)
            If idBlocksQutList2 = idNewBlockNameTextBox.Text Then
                idBlocksListBox.SetSelected(idCount1, True)
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' The regeneration runs after the form closes, on the editor of the document that was active
    ''' when the form was created.
    ''' </summary>
    Private Sub idQuit_Click(sender As Object, e As EventArgs) Handles idQuit.Click
        On Error Resume Next
        System.GC.Collect() : Me.Close() : idEditor.Regen()
    End Sub

End Class
