' Lets the user pick dimension entities in the active drawing and exports the length of each
' rotated or aligned dimension to a new Excel worksheet in metres, centimetres, millimetres and
' 台尺. The routine runs in a fixed order: filter and prompt the selection, confirm the count,
' attach to or start Excel through late binding, format the sheet, then read every entity in one
' transaction and write one row per selected object. Errors never stop the routine; Err is checked
' only after Excel startup and once after writing.
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.ApplicationServices
Partial Module idMainCount
    '=======================================================
    '計算【標註長度-公釐 mm】動態標註
    '=======================================================
    Public Sub idCalcLDimMM()


        ' Every later failing statement is skipped silently, so the explicit Err checks below are
        ' the only places failures are noticed.
        On Error Resume Next

        Dim objDoc As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument   '取得目前的工作圖面
        Dim objEd As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
        Dim objDB As Database = HostApplicationServices.WorkingDatabase    '取得資料庫實體
        '=========設定【標註】圖元選擇的類型==============
        'DIMENSION 標註, 
        'DIMENSION 對齊標註 DIMALIGNED, 
        'DIMANGULAR 角度標註, 
        'DIMBASELINE 基線標註, 
        'DIMCONTINUE 連續標註, 
        'DIMDIAMETER 直徑標註, 
        'DIMLINEAR 線性標註, 
        'DIMORDINATE 坐標標註, 
        'DIMRADIUS 半徑標註
        '一：設定選擇集過濾器參數
        Dim AcResBuffer(0) As TypedValue
        ' The DIMENSION start name lets every dimension subtype through the filter, including
        ' angular, radial and ordinate ones that the loop does not export.
        AcResBuffer.SetValue(New TypedValue(DxfCode.Start, "DIMENSION"), 0)
        '二：利用選擇集過濾器參數建立Filter物件 
        Dim AcSelFilter As New SelectionFilter(AcResBuffer)
        '三：設定選擇圖元的詢問選項，設定詢問的字串為『請選取圖面上要計算的圖元』
        Dim AcSelOpts As New PromptSelectionOptions()
        AcSelOpts.MessageForAdding = "請選取圖面上要計算的圖元"
        '四：呼叫GetSelection()，傳入圖元選取設定值
        Dim objGetPsr As PromptSelectionResult = objEd.GetSelection(AcSelOpts, AcSelFilter)
        Dim objGetSSet As SelectionSet = objGetPsr.Value
        If objGetPsr.Status = PromptStatus.OK Then
            If MsgBox("選取到可計算的【標註長度-公釐 mm】共 " & objGetSSet.Count.ToString & " 個。" & vbCrLf & "輸出至【Microsoft Excel】試算表。", vbOKCancel + vbInformation, "draleLia室內設計師") = vbCancel Then
                Exit Sub
            End If

            ' Clears any error left from the selection steps so the Excel startup checks only
            ' react to their own failures.
            Err.Clear()
            Dim objExcel As Object
            ' Attaches to a running Excel first; only if that raises an error is a new instance
            ' created.
            objExcel = GetObject(, "Excel.Application")
            If Err.Number <> 0 Then
                Err.Clear()
                objExcel = CreateObject("Excel.Application", "")
                If Err.Number <> 0 Then
                    MsgBox("您的電腦內沒有【Microsoft Excel】試算表！", vbCritical, "draleLia室內設計師")
                    Exit Sub
                End If
            End If

            objExcel.Application.Visible = True
            objExcel.SheetsInNewWorkbook = 1
            Dim objBook As Object
            objBook = objExcel.Workbooks.Add
            With objBook
                .Title = "draleLia室內設計師"
                .Subject = "標註長度-公釐 mm"
            End With
            Dim objSheet As Object
            objSheet = objBook.Worksheets(1)   '工作表
            With objSheet
                .Name = "標註長度-公釐 mm"
                .Range("A1:Z1").HorizontalAlignment = -4108 '水平方向位置
                .Range("A1:Z1").VerticalAlignment = -4108   '垂直方向位置
                .Range("A1:E1").Interior.ColorIndex = 44
                .Rows("1:1000").RowHeight = 22
                .Columns("A:A").ColumnWidth = 22
                .Columns("B:Z").ColumnWidth = 18
                ' Two-decimal format is applied to all columns first, then column A is overridden,
                ' so these two lines must stay in this order.
                .Columns("A:Z").NumberFormatLocal = "0.00_ "
                .Columns("A").NumberFormatLocal = "0_ "
                .Columns("A:Z").Font.Name = "Arial Unicode MS"
                .Columns("A:Z").Font.Size = 12
                '標題列
                .Cells(1, 1).Value = "圖層"
                .Cells(1, 2).Value = "長度（公尺）"
                .Cells(1, 3).Value = "長度（公分）"
                .Cells(1, 4).Value = "長度（公釐）"
                .Cells(1, 5).Value = "長度（台尺）"

                ' The row counter starts at the header row and is incremented before each write,
                ' so the first entity lands on row 2.
                Dim intI As Integer = 1
                Dim objIds() As ObjectId = objGetSSet.GetObjectIds

                ' 開啟一個新交易
                Using objTrans As Transaction = objDB.TransactionManager.StartTransaction
                    For Each objId As ObjectId In objIds
                        ' The counter advances for every selected object, so unsupported dimension
                        ' types leave blank rows and still count toward the sheet-name total.
                        intI = intI + 1
                        ' The class name is tested as a string before opening, so only rotated and
                        ' aligned dimensions are read.
                        If objId.ObjectClass.Name = "AcDbRotatedDimension" Then
                            Dim objItem As RotatedDimension = objTrans.GetObject(objId, OpenMode.ForRead)
                            .Cells(intI, 1) = objItem.Layer
                            .Cells(intI, 2) = objItem.Measurement / 1000 '公尺
                            .Cells(intI, 3) = objItem.Measurement / 10     '公分
                            .Cells(intI, 4) = objItem.Measurement '公釐
                            ' Worked example: a Measurement of 2400 gives 2.4, 240, 2400 and 8 in
                            ' columns B to E.
                            .Cells(intI, 5) = objItem.Measurement / 300   '台尺
                        End If

                        '對齊標註
                        If objId.ObjectClass.Name = "AcDbAlignedDimension" Then
                            Dim objItem As AlignedDimension = objTrans.GetObject(objId, OpenMode.ForRead)
                            .Cells(intI, 1) = objItem.Layer
                            .Cells(intI, 2) = objItem.Measurement / 1000 '公尺
                            .Cells(intI, 3) = objItem.Measurement / 10     '公分
                            .Cells(intI, 4) = objItem.Measurement '公釐
                            .Cells(intI, 5) = objItem.Measurement / 300   '台尺
                        End If


                    Next
                    ' The sheet name gets the number of selected objects appended, e.g. five picks
                    ' give "標註長度-公釐 mm 5".
                    .Name = "標註長度-公釐 mm " & CStr(intI - 1)
                    ' Entities were only opened for reading; Commit just ends the transaction.
                    objTrans.Commit()
                End Using

            End With
            ' Any error raised while writing is reported here once, after all rows were attempted.
            If Err.Number <> 0 Then
                MsgBox("寫入【Microsoft Excel】試算表時發生錯誤，資料可能不完整。", vbExclamation, "draleLia室內設計師")
            End If
            objSheet = Nothing
            '釋放物件
            objExcel = Nothing
            ' Forces collection so the released late-bound Excel references are let go.
            GC.Collect()
        Else
            ' Reached when the prompt did not return OK, such as on cancel or an empty selection.
            MsgBox("沒有選取到任何可計算的【標註長度-公釐 mm】。", vbInformation, "draleLia室內設計師")
        End If

    End Sub
End Module
