' Lets the user select regions in the active drawing and writes each one's layer, area, perimeter
' and wall area into a new worksheet in Excel, which is driven through late-bound COM. The steps
' run in order: select and confirm, read the wall height, attach to Excel or start it, format the
' header row, then write one row per region inside a transaction. Until Excel is obtained, errors
' are skipped and checked by hand. After that, any error jumps to one message handler.
Imports System
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Partial Module idMainCount

    Public Sub idCalcAreaRegion()
        ' Until Excel is obtained, errors are skipped rather than thrown, so the Err.Number checks
        ' below are the only way failures are detected.
        On Error Resume Next
        '選取圖元
        Dim objDocument As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        Dim objEditor As Autodesk.AutoCAD.EditorInput.Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
        Dim objDatabase As Database = HostApplicationServices.WorkingDatabase

        Dim acTypValAr(0 To 0) As TypedValue
        ' The filter limits the picks to regions. The class-name check in the loop still guards
        ' each row.
        acTypValAr.SetValue(New TypedValue(DxfCode.Start, "ReGion"), 0) ' 所有可計算面積封閉圖元
        Dim acSelFtr As Autodesk.AutoCAD.EditorInput.SelectionFilter = New Autodesk.AutoCAD.EditorInput.SelectionFilter(acTypValAr)
        Dim acSSPrompt As Autodesk.AutoCAD.EditorInput.PromptSelectionOptions = New Autodesk.AutoCAD.EditorInput.PromptSelectionOptions
        acSSPrompt.MessageForAdding = "請選取圖面上要計算的圖元"
        Dim acSSPromptStatus As Autodesk.AutoCAD.EditorInput.PromptSelectionResult = objEditor.GetSelection(acSSPrompt, acSelFtr)
        Dim objSelectionSet As Autodesk.AutoCAD.EditorInput.SelectionSet = acSSPromptStatus.Value

        '選取圖元完成
        If acSSPromptStatus.Status <> Autodesk.AutoCAD.EditorInput.PromptStatus.OK Then
            MsgBox("沒有選取到任何可計算的【面域面積】。", MsgBoxStyle.Information, "draleLia室內設計師")
            Exit Sub
        End If

        If MsgBox("選取到可計算的【面域面積】共 " & objSelectionSet.Count.ToString & " 個。" & vbCrLf _
        & "輸出至【Microsoft Excel】試算表。", MsgBoxStyle.OkCancel + MsgBoxStyle.Information, "draleLia室內設計師") = MsgBoxResult.Cancel Then
            Exit Sub
        End If

        Dim h As Single
        Err.Clear()
        ' If the settings file cannot be opened or read, the wall height falls back to 2.8 m. Only its
        ' first value is read.
        FileOpen(1, "C:\室內設計中心\估算名稱\空間牆高.txt", Microsoft.VisualBasic.OpenMode.Input)
        If Err.Number <> 0 Then
            h = 2.8
        Else
            Input(1, h)
            If Err.Number <> 0 Then h = 2.8
        End If
        ' This runs even when the open failed, and any error it raises is skipped under Resume
        ' Next.
        FileClose(1)

        ' 開啟【Microsoft Excel】試算表
        Err.Clear()
        ' GetObject attaches to an Excel that is already running. CreateObject is only tried when
        ' that fails, so an open Excel session is reused.
        Dim objExcel As Object = GetObject(, "Excel.Application")
        If Err.Number <> 0 Then
            Err.Clear()
            objExcel = CreateObject("Excel.Application")
            If Err.Number <> 0 Then
                MsgBox("您的電腦內沒有【Microsoft Excel】試算表！", MsgBoxStyle.Critical, "draleLia室內設計師")
                Exit Sub
            End If
        End If
        ' From here on, any failure in Excel or the drawing skips the remaining rows and shows the
        ' error text.
        On Error GoTo ExportFailed
        ' Excel is left visible and the workbook is left open for the user, since nothing closes
        ' them.
        objExcel.Application.Visible = True
        objExcel.SheetsInNewWorkbook = 1
        Dim objWorkBook As Object
        objWorkBook = objExcel.Workbooks.Add
        With objWorkBook
            .Title = "draleLia室內設計師"
            .Subject = "面域面積"
        End With
        Dim objWorkSheet As Object
        objWorkSheet = objWorkBook.Worksheets(1)
        objWorkSheet.Name = "面域面積"
        objWorkSheet.Range("A1:Z1").HorizontalAlignment = -4108
        objWorkSheet.Range("A1:Z1").VerticalAlignment = -4108
        objWorkSheet.Range("A1:K1").Interior.ColorIndex = 44
        objWorkSheet.Rows("1:1000").RowHeight = 22
        objWorkSheet.Columns("A:A").ColumnWidth = 22
        objWorkSheet.Columns("B:Z").ColumnWidth = 18
        objWorkSheet.Columns("A:Z").NumberFormatLocal = "0.00_ "
        ' This must follow the A:Z format, because it overrides the number format for column A
        ' only.
        objWorkSheet.Columns("A").NumberFormatLocal = "0_ "
        objWorkSheet.Columns("A:Z").Font.Name = "Arial Unicode MS"
        objWorkSheet.Columns("A:Z").Font.Size = 12
        objWorkSheet.Cells(1, 1).Value = "圖層"
        objWorkSheet.Cells(1, 2).Value = "面積（坪）"
        objWorkSheet.Cells(1, 3).Value = "面積（才）"
        objWorkSheet.Cells(1, 4).Value = "面積（公尺）"
        objWorkSheet.Cells(1, 5).Value = "面積（公分）"
        objWorkSheet.Cells(1, 6).Value = "周長（公尺）"
        objWorkSheet.Cells(1, 7).Value = "周長（公分）"
        objWorkSheet.Cells(1, 8).Value = "周長（台尺）"
        objWorkSheet.Cells(1, 9).Value = "牆高（公尺）"
        objWorkSheet.Cells(1, 10).Value = "牆面積（公尺）"
        objWorkSheet.Cells(1, 11).Value = "牆面積（坪）"

        ' Row 1 holds the headers, so the first region lands on row 2, and i minus 1 is the number
        ' of rows written.
        Dim i As Integer = 1
        '選取圖元之面積、指出其面積值
        Dim objIDs As ObjectId()
        objIDs = objSelectionSet.GetObjectIds
        Using objTransaction As Transaction = objDatabase.TransactionManager.StartTransaction()
            For Each objId As ObjectId In objIDs
                If objId.ObjectClass.Name = "AcDbRegion" Then
                    Dim objEntityRegion As Region = objTransaction.GetObject(objId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)
                    i += 1
                    objWorkSheet.Cells(i, 1) = objEntityRegion.Layer
                    ' Drawing units are treated as centimetres: dividing by 32400 (180 cm squared)
                    ' gives 坪, by 900 (30 cm squared) gives 才, and by 10000 gives square metres.
                    ' For example, 3,240,000 gives 100 坪, 3,600 才 and 324 m².
                    objWorkSheet.Cells(i, 2) = objEntityRegion.Area / 32400
                    objWorkSheet.Cells(i, 3) = objEntityRegion.Area / 900
                    objWorkSheet.Cells(i, 4) = objEntityRegion.Area / 10000
                    objWorkSheet.Cells(i, 5) = objEntityRegion.Area
                    ' The perimeter is divided by 100 for metres and by 30 for 台尺. A perimeter of
                    ' 2,000 gives 20 m and about 66.67 台尺.
                    objWorkSheet.Cells(i, 6) = objEntityRegion.Perimeter / 100
                    objWorkSheet.Cells(i, 7) = objEntityRegion.Perimeter
                    objWorkSheet.Cells(i, 8) = objEntityRegion.Perimeter / 30
                    objWorkSheet.Cells(i, 9) = h
                    ' Wall area is stored as a formula of height times perimeter in metres, so it
                    ' updates if the user edits column I. At a height of 2.8 and a perimeter of
                    ' 20, it gives 56 m². Column K divides this by 3.24 m² per 坪, giving about
                    ' 17.28.
                    objWorkSheet.Cells(i, 10) = "=I" & i & "*F" & i
                    objWorkSheet.Cells(i, 11) = "=I" & i & "*F" & i & "/3.24"
                End If
            Next
            ' The sheet name carries the row count, and ends in 0 when no region was written.
            objWorkSheet.Name = "面域面積 " & i - 1
            objTransaction.Commit()
        End Using

        ' The COM references are released and a collection is forced, so the wrappers can let go
        ' of Excel while it stays open.
        objWorkSheet = Nothing
        objExcel = Nothing
        GC.Collect()
        Exit Sub
ExportFailed:
        MsgBox("輸出至【Microsoft Excel】試算表時發生錯誤：" & Err.Description, MsgBoxStyle.Critical, "draleLia室內設計師")
    End Sub

End Module
