' Lets the user pick dimension entities in the active AutoCAD drawing and writes each rotated or
' aligned dimension's layer and measurement into a new Excel worksheet. The measurement goes into
' the centimetre column as is, and is also divided by 100 for metres and by 30 for 台尺. Excel is
' driven through late-bound COM, reusing a running instance or starting one. Once Excel is
' obtained, any later error jumps to one message at the end.
Imports Autodesk.Autocad.ApplicationServices.Application
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Colors
Imports System.Windows.Forms.Application
Imports System.Math
Imports Core = Autodesk.AutoCAD.ApplicationServices.Core
Imports Db = Autodesk.AutoCAD.DatabaseServices

Partial Module idMainCount
    Public Sub idCalcLDimCM()
        ' Until Excel is obtained, errors don't stop the routine; the Err.Number checks after
        ' GetObject and CreateObject depend on this.
        On Error Resume Next
        Dim mDoc = Core.Application.DocumentManager.MdiActiveDocument
        Dim mEd = Core.Application.DocumentManager.MdiActiveDocument.Editor
        Dim mDb As Database = HostApplicationServices.WorkingDatabase()

        Dim aTypes(0) As TypedValue
        ' AutoCAD gives every dimension subtype the DXF name DIMENSION, so the selection can also
        ' hold kinds that the loop below does not write.
        aTypes.SetValue(New TypedValue(DxfCode.Start, "DIMENSION"), 0)
        Dim mFilte As SelectionFilter = New SelectionFilter(aTypes)
        Dim mOpts As PromptSelectionOptions = New PromptSelectionOptions()
        mOpts.MessageForAdding = "請選取圖面上要計算的圖元"
        Dim mRes As PromptSelectionResult
        mRes = mEd.GetSelection(mOpts, mFilte)
        Dim mSet As SelectionSet = mRes.Value
        Dim mStatus As PromptStatus = mRes.Status
        ' A cancelled or empty selection takes the Else branch and shows its message.
        If mStatus = PromptStatus.OK Then
            If MsgBox("選選取到可計算的【標註長度-公分 cm】共 " & mSet.Count.ToString & " 個。" & vbCrLf &
                      "輸出至【Microsoft Excel】試算表。", vbOKCancel + vbInformation, "draleLia室內設計師") = vbCancel Then
                Exit Sub
            End If

            'Excel
            Err.Clear()
            Dim oExcel As Object
            Dim oBook As Object
            Dim oSheet As Object
            ' With the path omitted, GetObject attaches to an Excel that is already running. It
            ' fails when none is running, which routes to CreateObject.
            oExcel = GetObject(, "Excel.Application") 'excel物件操作變數
            If Err.Number <> 0 Then
                Err.Clear()
                oExcel = CreateObject("Excel.Application") 'excel物件操作變數
                If Err.Number <> 0 Then
                    MsgBox("您的電腦內沒有【Microsoft Excel】試算表！", vbCritical, "draleLia室內設計師")
                    Exit Sub
                End If
            End If
            ' From here on, an error skips the remaining export and reports Err.Description at
            ' ExportFailed.
            On Error GoTo ExportFailed
            oExcel.Application.Visible = True
            oExcel.SheetsInNewWorkbook = 1
            oBook = oExcel.Workbooks.Add()
            With oBook
                .Title = "draleLia室內設計師"
                .Subject = "標註長度-公分 cm"
            End With
            oSheet = oBook.Worksheets(1) '引用第一張工作表
            oSheet.Name = "標註長度-公分 cm"
            ' -4108 is Excel's xlCenter constant.
            oSheet.Range("A1:Z1").HorizontalAlignment = -4108 '水平置中
            oSheet.Range("A1:Z1").VerticalAlignment = -4108 '對齊中間
            oSheet.Range("A1:D1").Interior.ColorIndex = 44 '標題列淺棕色
            oSheet.Rows("1:1000").RowHeight = 22 '列高
            oSheet.Columns("A:A").ColumnWidth = 22 '欄寬
            oSheet.Columns("B:Z").ColumnWidth = 18
            oSheet.Columns("A:Z").NumberFormatLocal = "0.00_ "
            ' This must follow the A:Z format, so that only column A loses the two decimals.
            oSheet.Columns("A").NumberFormatLocal = "0_ "
            oSheet.Columns("A:Z").Font.Name = "Arial Unicode MS"
            oSheet.Columns("A:Z").Font.Size = 12
            oSheet.Cells(1, 1).Value = "圖層"
            oSheet.Cells(1, 2).Value = "長度（公尺）"
            oSheet.Cells(1, 3).Value = "長度（公分）"
            oSheet.Cells(1, 4).Value = "長度（台尺）"
            ' Starting at 1 makes the first data row 2, under the header. Every selected id
            ' advances i, so a dimension that is neither rotated nor aligned leaves a blank row.
            Dim i As Integer = 1
            Dim idYs() As ObjectId = mSet.GetObjectIds
            Using mT As Transaction = mDb.TransactionManager.StartTransaction
                For Each id As ObjectId In idYs
                    i += 1
                    If id.ObjectClass.Name = "AcDbRotatedDimension" Then
                        Dim vDim As RotatedDimension = mT.GetObject(id, OpenMode.ForRead)
                        oSheet.Cells(i, 1) = vDim.Layer
                        ' A measurement of 250 gives 2.5 here, 250 in column C, and 250/30 = 8.33
                        ' under the 0.00 format.
                        oSheet.Cells(i, 2) = vDim.Measurement / 100
                        oSheet.Cells(i, 3) = vDim.Measurement
                        oSheet.Cells(i, 4) = vDim.Measurement / 30
                    End If
                    If id.ObjectClass.Name = "AcDbAlignedDimension" Then
                        Dim vDim As AlignedDimension = mT.GetObject(id, OpenMode.ForRead)
                        oSheet.Cells(i, 1) = vDim.Layer
                        oSheet.Cells(i, 2) = vDim.Measurement / 100
                        oSheet.Cells(i, 3) = vDim.Measurement
                        oSheet.Cells(i, 4) = vDim.Measurement / 30
                    End If
                Next
                ' i - 1 equals the number of selected ids. Five picks end with i = 6 and the
                ' suffix 5.
                oSheet.Name = "標註長度-公分 cm " & i - 1
                mT.Commit()
            End Using
            ' Dropping the references and forcing a collection lets the COM wrappers be released,
            ' while the visible workbook stays open.
            oSheet = Nothing
            oExcel = Nothing
            GC.Collect()

        Else
            MsgBox("沒有選取到任何可計算的【標註長度-公分 cm】。", vbInformation, "draleLia室內設計師")
        End If
        ' Without this, a successful run would fall through into the error message.
        Exit Sub
ExportFailed:
        MsgBox("輸出至【Microsoft Excel】試算表時發生錯誤：" & Err.Description, vbCritical, "draleLia室內設計師")
    End Sub
End Module
