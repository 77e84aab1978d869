' Lets the user pick polylines, lines, arcs, circles and ellipses in the active drawing and writes
' their layer, area and length figures into a new, visible Excel workbook. Excel is reached by
' late binding, reusing a running instance or starting one. The single selection set feeds five
' worksheet blocks in turn; each block rescans every selected ID, keeps only its own entity class,
' and reads those entities in its own read-only transaction. Raw drawing values go in the columns
' headed 公分, and the other columns divide them by fixed factors.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports System.Math
Partial Module idMainCount
    Public Sub idCalcEntity()
        ' Until Excel is obtained, every error is swallowed and execution continues with the next
        ' statement. The Err.Number checks around GetObject and CreateObject depend on this.
        On Error Resume Next
        ' Only the working database below is used to read entities; this document reference is not
        ' used again.
        Dim adoc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        Dim ed As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
        Dim adb As Database = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase

        ' The seven entries form one OR group: DXF code -4 opens and closes the group, and each
        ' code 0 entry allows one entity type, so the prompt accepts only these five kinds.
        Dim aFilter(6) As TypedValue
        aFilter.SetValue(New TypedValue(-4, "<or"), 0)
        aFilter.SetValue(New TypedValue(0, "LWPolyLine"), 1)
        aFilter.SetValue(New TypedValue(0, "Line"), 2)
        aFilter.SetValue(New TypedValue(0, "Arc"), 3)
        aFilter.SetValue(New TypedValue(0, "Circle"), 4)
        aFilter.SetValue(New TypedValue(0, "Ellipse"), 5)
        aFilter.SetValue(New TypedValue(-4, "or>"), 6)
        Dim acSelectFilter As New SelectionFilter(aFilter)
        Dim acSelecyOption As New PromptSelectionOptions()
        acSelecyOption.MessageForAdding = "請選取圖面上要計算的圖元"
        Dim acSSP As PromptSelectionResult = ed.GetSelection(acSelecyOption, acSelectFilter)
        ' The value is taken before the status is checked; it is used only inside the OK branch.
        Dim acSSet As Autodesk.AutoCAD.EditorInput.SelectionSet = acSSP.Value
        If acSSP.Status = PromptStatus.OK Then
            ' Choosing Cancel here returns before Excel is touched, so nothing is opened or
            ' created.
            If MsgBox("選取到可計算的【聚合線、線、弧、圓、橢圓的長度與面積】共 " & acSSet.Count.ToString & " 個。" & vbCrLf & "輸出至【Microsoft Excel】試算表。", MsgBoxStyle.OkCancel Or MsgBoxStyle.Information, "draleLia室內設計師") = MsgBoxResult.Cancel Then
                Return
            End If

            ' Errors were being swallowed up to this point, so any stale error number is cleared
            ' before Err.Number is tested after GetObject.
            Err.Clear()
            Dim xlApp As Object
            ' GetObject with no path attaches to an Excel instance that is already running and
            ' raises an error when none is found. That error is what sends control to
            ' CreateObject.
            xlApp = GetObject(, "Excel.Application")
            If Err.Number <> 0 Then
                Err.Clear()
                xlApp = CreateObject("Excel.Application")
                If Err.Number <> 0 Then
                    Call MsgBox("您的電腦內沒有【Microsoft Excel】試算表！", MsgBoxStyle.Critical, "draleLia室內設計師")
                    Exit Sub
                End If
            End If
            ' From here on, any failure while driving Excel jumps to the handler at the end
            ' instead of being skipped silently.
            On Error GoTo ExportFailed
            xlApp.Application.Visible = True
            ' This must be set before Workbooks.Add so the new workbook opens with five sheets;
            ' Worksheets(1) to Worksheets(5) below depend on it.
            xlApp.SheetsInNewWorkbook = 5

            Dim xlbook = xlApp.Workbooks.Add
            With xlbook
                .Title = "draleLia室內設計師"
                .Subject = "聚合線、線、弧、圓、橢圓的長度與面積"
            End With

            With xlbook.Worksheets(1)
                .Name = "聚合線"
                ' -4108 is Excel's centre constant, written as a number because late binding gives
                ' no access to the named enumeration.
                .Range("A1:Z1").HorizontalAlignment = -4108
                .Range("A1:Z1").VerticalAlignment = -4108
                .Range("A1:H1").Interior.ColorIndex = 44
                ' Only the first 1000 rows get this height; any data rows past that keep Excel's
                ' default.
                .Rows("1:1000").RowHeight = 22
                .Columns("A:A").ColumnWidth = 22
                .Columns("B:Z").ColumnWidth = 18
                .Columns("A:Z").NumberFormatLocal = "0.00_ "
                ' Column A is reformatted after the blanket A:Z format, so the later setting wins
                ' for that column.
                .Columns("A").NumberFormatLocal = "0_ "
                .Columns("A:Z").Font.Name = "Arial Unicode MS"
                .Columns("A:Z").Font.Size = 12
                .Cells(1, 1).Value = "圖層"
                .Cells(1, 2).Value = "面積（坪）"
                .Cells(1, 3).Value = "面積（才）"
                .Cells(1, 4).Value = "面積（公尺）"
                .Cells(1, 5).Value = "面積（公分）"
                .Cells(1, 6).Value = "長度（公尺）"
                .Cells(1, 7).Value = "長度（公分）"
                .Cells(1, 8).Value = "長度（台尺）"
                ' p is the last row written, so the header sits in row 1 and the first entity goes
                ' in row 2.
                Dim p As Integer = 1
                Dim objIds As ObjectId() = acSSet.GetObjectIds
                Using acTrans As Transaction = adb.TransactionManager.StartTransaction
                    For Each ObjName As ObjectId In objIds
                        ' The filter name LWPolyLine maps to the runtime class AcDbPolyline, so
                        ' this test matches the filter's polyline entry.
                        If ObjName.ObjectClass.Name = "AcDbPolyline" Then
                            Dim acPoly As Polyline = acTrans.GetObject(ObjName, OpenMode.ForRead)
                            p += 1
                            ' Assigning to the late-bound cell sets its default Value property.
                            .Cells(p, 1) = acPoly.Layer
                            ' Column E holds the raw area and the other area columns divide it;
                            ' for example, an area of 1,000,000 gives 100 in column D and about
                            ' 30.86 in column B.
                            .Cells(p, 2) = acPoly.Area / 32400
                            .Cells(p, 3) = acPoly.Area / 900
                            .Cells(p, 4) = acPoly.Area / 10000
                            .Cells(p, 5) = acPoly.Area
                            ' Column G holds the raw length; for example, a length of 300 gives 3
                            ' in column F and 10 in column H.
                            .Cells(p, 6) = acPoly.Length / 100
                            .Cells(p, 7) = acPoly.Length
                            .Cells(p, 8) = acPoly.Length / 30
                        End If
                    Next
                    ' Renaming after the loop puts the row count in the tab name; three polylines
                    ' leave p at 4, so the tab shows 3, and none leaves it at 0.
                    .Name = "聚合線 " & p - 1
                    ' The entities were only opened for reading, so committing simply ends the
                    ' transaction without changing the drawing.
                    acTrans.Commit()
                End Using
            End With

            With xlbook.Worksheets(2)
                .Name = "線"
                .Range("A1:Z1").HorizontalAlignment = -4108
                .Range("A1:Z1").VerticalAlignment = -4108
                ' The line sheet has four columns, so only A1:D1 is highlighted, compared with
                ' A1:H1 on the area sheets.
                .Range("A1:D1").Interior.ColorIndex = 44
                .Rows("1:1000").RowHeight = 22
                .Columns("A:A").ColumnWidth = 22
                .Columns("B:Z").ColumnWidth = 18
                .Columns("A:Z").NumberFormatLocal = "0.00_ "
                .Columns("A").NumberFormatLocal = "0_ "
                .Columns("A:Z").Font.Name = "Arial Unicode MS"
                .Columns("A:Z").Font.Size = 12
                .Cells(1, 1).Value = "圖層"
                .Cells(1, 2).Value = "長度（公尺）"
                .Cells(1, 3).Value = "長度（公分）"
                .Cells(1, 4).Value = "長度（台尺）"
                Dim p As Integer = 1
                ' Every block fetches the whole ID array again and filters it, so the selection is
                ' scanned once per sheet.
                Dim objIds As ObjectId() = acSSet.GetObjectIds
                Using acTrans As Transaction = adb.TransactionManager.StartTransaction
                    For Each ObjName As ObjectId In objIds
                        ' Lines have length only, so this sheet writes no area columns.
                        If ObjName.ObjectClass.Name = "AcDbLine" Then
                            Dim acLine As Autodesk.AutoCAD.DatabaseServices.Line = acTrans.GetObject(ObjName, OpenMode.ForRead)
                            p += 1
                            .Cells(p, 1) = acLine.Layer
                            .Cells(p, 2) = acLine.Length / 100
                            .Cells(p, 3) = acLine.Length
                            .Cells(p, 4) = acLine.Length / 30
                        End If
                    Next
                    .Name = "線 " & p - 1
                    acTrans.Commit()
                End Using
            End With

            With xlbook.Worksheets(3)
                .Name = "弧"
                .Range("A1:Z1").HorizontalAlignment = -4108
                .Range("A1:Z1").VerticalAlignment = -4108
                .Range("A1:H1").Interior.ColorIndex = 44
                .Rows("1:1000").RowHeight = 22
                .Columns("A:A").ColumnWidth = 22
                .Columns("B:Z").ColumnWidth = 18
                .Columns("A:Z").NumberFormatLocal = "0.00_ "
                .Columns("A").NumberFormatLocal = "0_ "
                .Columns("A:Z").Font.Name = "Arial Unicode MS"
                .Columns("A:Z").Font.Size = 12
                .Cells(1, 1).Value = "圖層"
                .Cells(1, 2).Value = "面積（坪）"
                .Cells(1, 3).Value = "面積（才）"
                .Cells(1, 4).Value = "面積（公尺）"
                .Cells(1, 5).Value = "面積（公分）"
                .Cells(1, 6).Value = "弧長（公尺）"
                .Cells(1, 7).Value = "弧長（公分）"
                .Cells(1, 8).Value = "弧長（台尺）"
                Dim p As Integer = 1
                Dim objIds As ObjectId() = acSSet.GetObjectIds
                Using acTrans As Transaction = adb.TransactionManager.StartTransaction
                    For Each ObjName As ObjectId In objIds
                        If ObjName.ObjectClass.Name = "AcDbArc" Then
                            ' Arc area and length come straight from the entity; column order and
                            ' unit factors match the polyline sheet.
                            Dim acArc As Arc = acTrans.GetObject(ObjName, OpenMode.ForRead)
                            p += 1
                            .Cells(p, 1) = acArc.Layer
                            .Cells(p, 2) = acArc.Area / 32400
                            .Cells(p, 3) = acArc.Area / 900
                            .Cells(p, 4) = acArc.Area / 10000
                            .Cells(p, 5) = acArc.Area
                            .Cells(p, 6) = acArc.Length / 100
                            .Cells(p, 7) = acArc.Length
                            .Cells(p, 8) = acArc.Length / 30
                        End If
                    Next
                    .Name = "弧 " & p - 1
                    acTrans.Commit()
                End Using
            End With

            With xlbook.Worksheets(4)
                .Name = "圓"
                .Range("A1:Z1").HorizontalAlignment = -4108
                .Range("A1:Z1").VerticalAlignment = -4108
                .Range("A1:H1").Interior.ColorIndex = 44
                .Rows("1:1000").RowHeight = 22
                .Columns("A:A").ColumnWidth = 22
                .Columns("B:Z").ColumnWidth = 18
                .Columns("A:Z").NumberFormatLocal = "0.00_ "
                .Columns("A").NumberFormatLocal = "0_ "
                .Columns("A:Z").Font.Name = "Arial Unicode MS"
                .Columns("A:Z").Font.Size = 12
                .Cells(1, 1).Value = "圖層"
                .Cells(1, 2).Value = "面積（坪）"
                .Cells(1, 3).Value = "面積（才）"
                .Cells(1, 4).Value = "面積（公尺）"
                .Cells(1, 5).Value = "面積（公分）"
                .Cells(1, 6).Value = "圓周（公尺）"
                .Cells(1, 7).Value = "圓周（公分）"
                .Cells(1, 8).Value = "圓周（台尺）"
                Dim p As Integer = 1
                Dim objIds As ObjectId() = acSSet.GetObjectIds
                Using acTrans As Transaction = adb.TransactionManager.StartTransaction
                    For Each ObjName As ObjectId In objIds
                        If ObjName.ObjectClass.Name = "AcDbCircle" Then
                            Dim acCir As Circle = acTrans.GetObject(ObjName, OpenMode.ForRead)
                            p += 1
                            .Cells(p, 1) = acCir.Layer
                            .Cells(p, 2) = acCir.Area / 32400
                            .Cells(p, 3) = acCir.Area / 900
                            .Cells(p, 4) = acCir.Area / 10000
                            .Cells(p, 5) = acCir.Area
                            ' Circles give their perimeter through Circumference, which fills the
                            ' columns that hold Length on the other sheets.
                            .Cells(p, 6) = acCir.Circumference / 100
                            .Cells(p, 7) = acCir.Circumference
                            .Cells(p, 8) = acCir.Circumference / 30
                        End If
                    Next
                    .Name = "圓 " & p - 1
                    acTrans.Commit()
                End Using
            End With

            With xlbook.Worksheets(5)
                .Name = "橢圓"
                .Range("A1:Z1").HorizontalAlignment = -4108
                .Range("A1:Z1").VerticalAlignment = -4108
                ' Ellipses get area columns only, so the highlight stops at column E.
                .Range("A1:E1").Interior.ColorIndex = 44
                .Rows("1:1000").RowHeight = 22
                .Columns("A:A").ColumnWidth = 22
                .Columns("B:Z").ColumnWidth = 18
                .Columns("A:Z").NumberFormatLocal = "0.00_ "
                .Columns("A").NumberFormatLocal = "0_ "
                .Columns("A:Z").Font.Name = "Arial Unicode MS"
                .Columns("A:Z").Font.Size = 12
                .Cells(1, 1).Value = "圖層"
                .Cells(1, 2).Value = "面積（坪）"
                .Cells(1, 3).Value = "面積（才）"
                .Cells(1, 4).Value = "面積（公尺）"
                .Cells(1, 5).Value = "面積（公分）"
                Dim p As Integer = 1
                Dim objIds As ObjectId() = acSSet.GetObjectIds
                Using acTrans As Transaction = adb.TransactionManager.StartTransaction
                    For Each ObjName As ObjectId In objIds
                        If ObjName.ObjectClass.Name = "AcDbEllipse" Then
                            Dim acEle As Ellipse = acTrans.GetObject(ObjName, OpenMode.ForRead)
                            p += 1
                            .Cells(p, 1) = acEle.Layer
                            .Cells(p, 2) = acEle.Area / 32400
                            .Cells(p, 3) = acEle.Area / 900
                            .Cells(p, 4) = acEle.Area / 10000
                            .Cells(p, 5) = acEle.Area
                        End If
                    Next
                    .Name = "橢圓 " & p - 1
                    acTrans.Commit()
                End Using
            End With

            ' Only the reference held here is dropped, and the Excel window stays open for the
            ' user. The forced collection lets the late-bound COM wrappers be released promptly.
            xlApp = Nothing
            GC.Collect()
        Else
            ' Reached when the prompt does not return OK, for example when the user cancels or
            ' selects nothing.
            Call MsgBox("沒有選取到任何可計算的【聚合線、線、弧、圓、橢圓的長度與面積】。", MsgBoxStyle.Information, "draleLia室內設計師")
        End If
        ' Ends the normal path so it does not fall through into the error handler.
        Exit Sub
ExportFailed:
        ' Err.Description still holds the Excel error that caused the jump, so the user sees why
        ' the export stopped partway.
        Call MsgBox("輸出至【Microsoft Excel】試算表時發生錯誤：" & Err.Description, MsgBoxStyle.Critical, "draleLia室內設計師")
    End Sub
End Module
