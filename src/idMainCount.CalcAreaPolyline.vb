' An AutoCAD command that exports the selected lightweight polylines to a new Excel worksheet, one
' row per polyline, with area and perimeter in several units plus a wall area. The wall height
' comes from a text file, and the same height goes into every row. Errors are swallowed until
' Excel is obtained and are then routed to a single message-box handler.
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports System.Math
Imports Autodesk.AutoCAD.Runtime
Imports OpenApp = Autodesk.AutoCAD.ApplicationServices.Core.Application

Partial Module idMainCount
#Region "估算-聚合線面積"
    ''' <summary>
    ''' Unit conversions assume drawing units in centimetres, as the column headers state.
    ''' </summary>
    Public Sub idCalcAreaPolyline()
        ' Until Excel is obtained, errors are swallowed; the Err.Number checks after the file open
        ' and the Excel lookup depend on this.
        On Error Resume Next
        Dim acDoc As Autodesk.AutoCAD.ApplicationServices.Document = OpenApp.DocumentManager.MdiActiveDocument
        Dim ed As Editor = OpenApp.DocumentManager.MdiActiveDocument.Editor
        Dim db As Database = acDoc.Database
        Dim sfType(0) As TypedValue
        sfType.SetValue(New TypedValue(DxfCode.Start, "LWPolyLine"), 0)
        Dim ssFilter As New SelectionFilter(sfType)
        '選取要計算的對象
        Dim psOpts As New PromptSelectionOptions
        psOpts.MessageForAdding = "請選取圖面上要計算的圖元"
        Dim psr As PromptSelectionResult = ed.GetSelection(psOpts, ssFilter)
        ' Value is read before the status check, but it is only used when the status is OK.
        Dim ss As SelectionSet = psr.Value
        Dim ht As Single
        If psr.Status = PromptStatus.OK Then
            ' Choosing Cancel exits before the height file or Excel is touched.
            If MsgBox("選取到可計算的【聚合線面積】共 " & ss.Count.ToString & " 個。" & vbCrLf & "輸出至【Microsoft Excel】試算表。", _
                      MsgBoxStyle.OkCancel + MsgBoxStyle.Information, "draleLia室內設計師") = MsgBoxResult.Cancel Then Exit Sub
            '讀取牆高資料檔
            Err.Clear()
            ' If the settings file cannot be opened or read, the wall height falls back to 2.8 m.
            FileOpen(1, "C:\室內設計中心\估算名稱\空間牆高.txt", Microsoft.VisualBasic.OpenMode.Input)
            ' Any failure is visible only through Err.Number, because errors are resumed at this
            ' point.
            If Err.Number <> 0 Then
                '空間牆高
                ht = 2.8
            Else
                Input(1, ht)
                If Err.Number <> 0 Then ht = 2.8
            End If
            ' The file is closed even when opening it failed, and that error is swallowed.
            FileClose(1)
            ' Clearing here stops a leftover file error from being mistaken for a failed Excel
            ' lookup.
            Err.Clear()
            '儲存選取對象面積資料
            '開始輸出至Excel
            Dim xlApp As Object
            '使用中的Excel。
            xlApp = GetObject(, "Excel.Application")
            ' A running Excel is reused if there is one; otherwise a new instance is started.
            If Err.Number <> 0 Then Err.Clear() : xlApp = CreateObject("Excel.Application", "") : If Err.Number <> 0 Then MsgBox("您的電腦內沒有【Microsoft Excel】試算表！", MsgBoxStyle.Critical, "draleLia室內設計師") : Exit Sub
            ' From here on, any error jumps to ExportFailed instead of being ignored.
            On Error GoTo ExportFailed
            xlApp.Application.Visible = True
            xlApp.SheetsInNewWorkbook = 1
            Dim xlBook As Object
            xlBook = xlApp.Workbooks.Add '增加新的活頁簿
            With xlBook
                .Title = "draleLia室內設計師"
                .Subject = "聚合線面積"
            End With
            Dim xlSheet As Object
            xlSheet = xlBook.Worksheets(1) 'sheet1
            xlSheet.Name = "聚合線面積"
            xlSheet.Range("A1:Z1").HorizontalAlignment = -4108
            xlSheet.Range("A1:Z1").VerticalAlignment = -4108
            xlSheet.Range("A1:K1").Interior.ColorIndex = 44
            xlSheet.Rows("1:1000").RowHeight = 22
            xlSheet.Columns("A:A").ColumnWidth = 22
            xlSheet.Columns("B:Z").ColumnWidth = 18
            xlSheet.Columns("A:Z").NumberFormatLocal = "0.00_ "
            ' Column A's format is set after the A:Z format so that it overrides it.
            xlSheet.Columns("A").NumberFormatLocal = "0_ "
            xlSheet.Columns("A:Z").Font.Name = "Arial Unicode MS"
            xlSheet.Columns("A:Z").Font.Size = 12
            xlSheet.Cells(1, 1).Value = "圖層"
            xlSheet.Cells(1, 2).Value = "面積（坪）"
            xlSheet.Cells(1, 3).Value = "面積（才）"
            xlSheet.Cells(1, 4).Value = "面積（公尺）"
            xlSheet.Cells(1, 5).Value = "面積（公分）"
            xlSheet.Cells(1, 6).Value = "周長（公尺）"
            xlSheet.Cells(1, 7).Value = "周長（公分）"
            xlSheet.Cells(1, 8).Value = "周長（台尺）"
            xlSheet.Cells(1, 9).Value = "牆高（公尺）"
            xlSheet.Cells(1, 10).Value = "牆面積（公尺）"
            xlSheet.Cells(1, 11).Value = "牆面積（坪）"
            ' Row 1 holds the headers, so the first polyline is written to row 2.
            Dim iX As Integer = 1
            Dim oid() As ObjectId = ss.GetObjectIds

            Using trans As Transaction = db.TransactionManager.StartTransaction
                For Each id As ObjectId In oid
                    ' Only objects whose class is AcDbPolyline get a row, which keeps iX equal to
                    ' the number of rows written plus one.
                    If id.ObjectClass.Name = "AcDbPolyline" Then
                        Dim pl As Polyline = trans.GetObject(id, OpenMode.ForRead)
                        iX += 1
                        xlSheet.Cells(iX, 1) = pl.Layer
                        ' An area of 32400 gives 1 坪, 36 才 and 3.24 square metres.
                        xlSheet.Cells(iX, 2) = pl.Area / 32400
                        xlSheet.Cells(iX, 3) = pl.Area / 900
                        xlSheet.Cells(iX, 4) = pl.Area / 10000
                        xlSheet.Cells(iX, 5) = pl.Area
                        xlSheet.Cells(iX, 6) = pl.Length / 100
                        '公分
                        xlSheet.Cells(iX, 7) = pl.Length
                        '台尺=周長/30公分
                        xlSheet.Cells(iX, 8) = pl.Length / 30
                        xlSheet.Cells(iX, 9) = ht
                        xlSheet.Cells(iX, 10) = "=I" & CStr(iX) & "*F" & CStr(iX)
                        ' Dividing square metres by 3.24 gives 坪, so 33.6 becomes about 10.37.
                        xlSheet.Cells(iX, 11) = "=I" & CStr(iX) & "*F" & CStr(iX) & "/3.24"
                    End If
                Next
                ' The sheet name ends with the count of polylines written.
                xlSheet.Name = "聚合線面積 " & CStr(iX - 1)
                trans.Commit()
            End Using
            ' Dropping these references and forcing a collection lets the COM wrappers go, while
            ' Excel stays open and visible.
            xlSheet = Nothing
            xlApp = Nothing
            GC.Collect()
        Else
            MsgBox("沒有選取到任何可計算的【聚合線面積】。", MsgBoxStyle.Information, "draleLia室內設計師")
        End If
        ' This exit keeps the normal paths from running into the error handler.
        Exit Sub
ExportFailed:
        MsgBox("輸出至【Microsoft Excel】試算表時發生錯誤：" & Err.Description, MsgBoxStyle.Critical, "draleLia室內設計師")
    End Sub
#End Region

End Module
