' Exports the geometry of selected drawing entities to a new Excel workbook, with one worksheet
' for each entity kind. The single routine filters the user's selection to lightweight polylines,
' lines, arcs, circles, ellipses and points and asks for confirmation. It then attaches to a
' running Excel, or starts one, through late-bound COM. It fills six worksheets in a fixed order,
' and each sheet walks the whole selection set again, opening every object in its own read
' transaction and writing rows only for objects of its own class. Each sheet name ends with the
' number of data rows written to it.
Imports System.Math
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Runtime


Imports acadApp = Autodesk.AutoCAD.ApplicationServices.Core.Application


Partial Module idMainCount

    '選取圖面上的聚合線、線、弧、圓、橢圓、點計算其座標
    Public Sub idCalcEntityCoordinates()

        ' Errors do not stop this routine until Excel is obtained; the Excel checks below read Err.Number, which only
        ' reports failures while this handler is active.
        On Error Resume Next

        ' Only the working database below is used to open objects; the editor supplies the
        ' selection prompt.
        Dim acDoc As Document = acadApp.DocumentManager.MdiActiveDocument
        Dim acCurDb As Database = acadApp.DocumentManager.MdiActiveDocument.Database
        Dim acCurEd As Editor = acadApp.DocumentManager.MdiActiveDocument.Editor
        Dim acWorkingDatabase As Database = HostApplicationServices.WorkingDatabase

        ' The "<or" and "or>" operator entries bracket the six type names, so an entity passes the
        ' filter if it matches any one of them; the array needs all eight slots, indices 0 to 7.
        Dim TypeList(7) As TypedValue
        TypeList.SetValue(New TypedValue(DxfCode.Operator, "<or"), 0)
        ' DxfCode.Start filters on the entity's DXF type name, so only lightweight polylines match
        ' here, not other polyline types.
        TypeList.SetValue(New TypedValue(DxfCode.Start, "LWPolyLine"), 1)
        TypeList.SetValue(New TypedValue(DxfCode.Start, "Line"), 2)
        TypeList.SetValue(New TypedValue(DxfCode.Start, "Arc"), 3)
        TypeList.SetValue(New TypedValue(DxfCode.Start, "Circle"), 4)
        TypeList.SetValue(New TypedValue(DxfCode.Start, "Ellipse"), 5)
        TypeList.SetValue(New TypedValue(DxfCode.Start, "Point"), 6)
        TypeList.SetValue(New TypedValue(DxfCode.Operator, "or>"), 7)
        Dim acFilter As New SelectionFilter(TypeList)
        Dim acPrompt As New PromptSelectionOptions
        acPrompt.MessageForAdding = "請選取圖面上要計算座標的聚合線、線、弧、圓、橢圓、點"
        Dim acPrompt_Result As PromptSelectionResult = acCurEd.GetSelection(acPrompt, acFilter)

        ' Value is read before the status check but is used only in the OK branch below.
        Dim acSSet As SelectionSet = acPrompt_Result.Value
        If acPrompt_Result.Status = PromptStatus.OK Then
            ' The count covers all six kinds together; choosing Cancel leaves before Excel is
            ' touched.
            If MsgBox("選取到可計算座標的【聚合線、線、弧、圓、橢圓、點】共 " & acSSet.Count.ToString & " 個。" & vbCrLf & "輸出至【Microsoft Excel】試算表。", vbOKCancel + vbInformation, "draleLia室內設計師") = vbCancel Then
                Exit Sub
            End If

            ' Clearing here keeps any error left from the selection step from being taken as a
            ' GetObject failure.
            Err.Clear()

            ' With the path omitted, GetObject attaches to a running Excel and raises an error
            ' when none exists, which Resume Next turns into a nonzero Err.Number.
            Dim xlApp = GetObject(, "Excel.Application") '如果Excel已經開啟，則直接取得Excel應用程式
            If Err.Number Then 'Excel尚未開啟，因此需要自行開啟Excel
                Err.Clear()
                xlApp = CreateObject("Excel.Application")
                If Err.Number Then 'Excel尚未安裝
                    MsgBox("您的電腦內沒有【Microsoft Excel】試算表！", vbCritical, "draleLia室內設計師")
                    Exit Sub
                End If
            End If

            ' From here on any error stops the export and is reported.
            On Error GoTo ExportFailed

            With xlApp
                .Application.Visible = True '設定Excel為可見
                ' Six sheets are needed because Worksheets(1) to Worksheets(6) are addressed
                ' below; the setting stays on the Excel application for workbooks created later.
                .SheetsInNewWorkbook = 6
            End With

            '新增活頁簿
            Dim xlBook = xlApp.Workbooks.Add
            With xlBook
                .Title = "draleLia室內設計師"
                .Subject = "聚合線、線、弧、圓、橢圓、點的座標"
            End With

            '設定工作表
            Dim xlSheet = xlBook.Worksheets(1)
            With xlSheet
                .Name = "聚合線" '設定工作表標目列
                ' -4108 is Excel's xlCenter value, passed as a number because Excel is late-bound
                ' and its enums are not referenced.
                .Range("A1:Z1").HorizontalAlignment = -4108
                .Range("A1:Z1").VerticalAlignment = -4108
                ' Only the header cells that carry titles get the fill colour, so the span differs
                ' per sheet with its column count.
                .Range("A1:F1").Interior.ColorIndex = 44
                .Rows("1:1000").RowHeight = 22  '行高
                .Columns("A:A").ColumnWidth = 22  '欄寬
                .Columns("B:Z").ColumnWidth = 18
                .Columns("A:Z").NumberFormatLocal = "0.00_ " '數字右對齊
                ' This must follow the A:Z format, which also covers column A, so that column A
                ' ends with the whole-number format.
                .Columns("A").NumberFormatLocal = "0_ "
                .Columns("A:Z").Font.Name = "Arial Unicode MS"
                .Columns("A:Z").Font.Size = 12
                .Cells(1, 1).Value = "圖層"
                .Cells(1, 2).Value = "頂點"
                .Cells(1, 3).Value = "頂點X"
                .Cells(1, 4).Value = "頂點Y"
                .Cells(1, 5).Value = "長度（公分）"
                .Cells(1, 6).Value = "面積（公分）"

                ' Row 1 holds the headers; i is raised before each write, so data starts at row 2
                ' and i - 1 is always the number of data rows.
                Dim i As Integer = 1
                ' Every sheet repeats this walk over the full selection, so each object is opened
                ' once per sheet and skipped by the five sheets whose class test it fails.
                For Each acObjId As ObjectId In acSSet.GetObjectIds() ' 讀取所有選取物件的 ObjectId屬性值
                    Using acTrans As Transaction = acWorkingDatabase.TransactionManager.StartTransaction() ' 以一個新交易成組方式開啟 Transaction
                        ' The runtime class name is compared, and AcDbPolyline is the class of the
                        ' LWPolyline entities admitted by the filter.
                        If acObjId.ObjectClass.Name = "AcDbPolyline" Then '如果是聚合線
                            Dim acPoly As Polyline = acTrans.GetObject(acObjId, OpenMode.ForRead)  ' 以讀取 (OpenMode.ForRead) 方式開啟聚合線物件
                            ' Through the COM object, Coordinates returns a flat array of 2D
                            ' vertices laid out as X0, Y0, X1, Y1 and so on.
                            Dim Vertice As Object = acPoly.AcadObject.Coordinates()
                            Dim X As Double
                            Dim Y As Double
                            Dim n As Double
                            Dim V1 As Double = LBound(Vertice)
                            ' V2 is the last vertex index; for a three-vertex polyline the array
                            ' runs 0 to 5, so V2 = (5 - 1) / 2 = 2 and n takes 0, 1, 2, reading X
                            ' from 0, 2, 4 and Y from 1, 3, 5.
                            Dim V2 As Double = (UBound(Vertice) - 1) / 2
                            For n = V1 To V2
                                X = Vertice(n * 2)
                                Y = Vertice((n * 2) + 1)
                                ' Each vertex gets its own row, so a polyline spans as many rows
                                ' as it has vertices.
                                i = i + 1
                                .Cells(i, 1) = acPoly.Layer
                                ' The + operator converts the string from CStr back to a number,
                                ' giving 1-based vertex numbers: n = 0 writes 1.
                                .Cells(i, 2) = CStr(n) + 1
                                .Cells(i, 3) = CStr(X)
                                .Cells(i, 4) = CStr(Y)
                            Next n
                            ' After the loop, i points at the polyline's last vertex row, so
                            ' length and area appear once per polyline; a polyline filling rows 2
                            ' to 4 gets them in row 4.
                            .Cells(i, 5) = acPoly.Length
                            .Cells(i, 6) = acPoly.Area
                        End If
                        ' The name is reset on every object, matching or not, and ends as the
                        ' count of vertex rows rather than polylines: polylines of 3 and 4
                        ' vertices give "聚合線 7".
                        .Name = "聚合線 " & i - 1
                        ' Objects were only read; committing ends the transaction and closes them
                        ' before the next object's transaction starts.
                        acTrans.Commit() ' 提交執行交易
                    End Using
                Next
            End With
            ' Dropping the reference lets the COM wrapper for the sheet be released once the
            ' collection at the end runs.
            xlSheet = Nothing

            Dim xlSheet2 = xlBook.Worksheets(2)
            With xlSheet2
                .Name = "線" '設定工作表標目列
                .Range("A1:Z1").HorizontalAlignment = -4108
                .Range("A1:Z1").VerticalAlignment = -4108
                .Range("A1:G1").Interior.ColorIndex = 44
                .Rows("1:1000").RowHeight = 22  '行高
                .Columns("A:A").ColumnWidth = 22  '欄寬
                .Columns("B:Z").ColumnWidth = 18
                .Columns("A:Z").NumberFormatLocal = "0.00_ " '數字右對齊
                .Columns("A").NumberFormatLocal = "0_ "
                .Columns("A:Z").Font.Name = "Arial Unicode MS"
                .Columns("A:Z").Font.Size = 12
                .Cells(1, 1).Value = "圖層"
                .Cells(1, 2).Value = "起始X"
                .Cells(1, 3).Value = "起始Y"
                .Cells(1, 4).Value = "終點X"
                .Cells(1, 5).Value = "終點Y"
                .Cells(1, 6).Value = "長度（公分）"
                .Cells(1, 7).Value = "角度"

                ' Each sheet declares its own counter inside its With block, so the row count
                ' starts over at the header row.
                Dim i As Integer = 1
                For Each acObjId As ObjectId In acSSet.GetObjectIds() ' 讀取所有選取物件的 ObjectId屬性值
                    Using acTrans As Transaction = acWorkingDatabase.TransactionManager.StartTransaction() ' 以一個新交易成組方式開啟 Transaction
                        If acObjId.ObjectClass.Name = "AcDbLine" Then '如果是線
                            Dim acLine As Line = acTrans.GetObject(acObjId, OpenMode.ForRead)  ' 以讀取 (OpenMode.ForRead) 方式開啟線物件
                            Dim p1 = acLine.StartPoint
                            Dim p2 = acLine.EndPoint
                            i = i + 1
                            .Cells(i, 1) = acLine.Layer
                            ' Indexing a Point3d gives X at 0 and Y at 1; Z is not exported.
                            .Cells(i, 2) = p1(0)
                            .Cells(i, 3) = p1(1)
                            .Cells(i, 4) = p2(0)
                            .Cells(i, 5) = p2(1)
                            .Cells(i, 6) = acLine.Length
                            ' The value written is Line.Angle in radians, measured from the X
                            ' axis.
                            .Cells(i, 7) = acLine.Angle
                        End If
                        ' As on the first sheet, the final name carries the number of rows
                        ' written, here one row per line.
                        .Name = "線 " & i - 1
                        acTrans.Commit() ' 提交執行交易
                    End Using
                Next
            End With
            xlSheet2 = Nothing

            Dim xlSheet3 = xlBook.Worksheets(3)
            With xlSheet3
                .Name = "弧" '設定工作表標目列
                .Range("A1:Z1").HorizontalAlignment = -4108
                .Range("A1:Z1").VerticalAlignment = -4108
                .Range("A1:J1").Interior.ColorIndex = 44
                .Rows("1:1000").RowHeight = 22  '行高
                .Columns("A:A").ColumnWidth = 22  '欄寬
                .Columns("B:Z").ColumnWidth = 18
                .Columns("A:Z").NumberFormatLocal = "0.00_ " '數字右對齊
                .Columns("A").NumberFormatLocal = "0_ "
                .Columns("A:Z").Font.Name = "Arial Unicode MS"
                .Columns("A:Z").Font.Size = 12
                .Cells(1, 1).Value = "圖層"
                .Cells(1, 2).Value = "起始X"
                .Cells(1, 3).Value = "起始Y"
                .Cells(1, 4).Value = "終點X"
                .Cells(1, 5).Value = "終點Y"
                .Cells(1, 6).Value = "中心點 X"
                .Cells(1, 7).Value = "中心點 Y"
                .Cells(1, 8).Value = "半徑（公分）"
                .Cells(1, 9).Value = "弧長（公分）"
                .Cells(1, 10).Value = "面積（公分）"

                Dim i As Integer = 1
                For Each acObjId As ObjectId In acSSet.GetObjectIds() ' 讀取所有選取物件的 ObjectId屬性值
                    Using acTrans As Transaction = acWorkingDatabase.TransactionManager.StartTransaction() ' 以一個新交易成組方式開啟 Transaction
                        ' Each arc fills exactly one row, so the count in the sheet name equals
                        ' the number of arcs.
                        If acObjId.ObjectClass.Name = "AcDbArc" Then '如果是弧
                            Dim acArc As Arc = acTrans.GetObject(acObjId, OpenMode.ForRead)  ' 以讀取 (OpenMode.ForRead) 方式開啟弧物件
                            Dim p1 = acArc.StartPoint
                            Dim p2 = acArc.EndPoint
                            Dim p3 = acArc.Center
                            i = i + 1
                            .Cells(i, 1) = acArc.Layer
                            .Cells(i, 2) = p1(0)
                            .Cells(i, 3) = p1(1)
                            .Cells(i, 4) = p2(0)
                            .Cells(i, 5) = p2(1)
                            .Cells(i, 6) = p3(0)
                            .Cells(i, 7) = p3(1)
                            .Cells(i, 8) = acArc.Radius
                            ' For an arc, Length is the length along the curve, not the chord
                            ' between its start and end points.
                            .Cells(i, 9) = acArc.Length
                            .Cells(i, 10) = acArc.Area
                        End If
                        .Name = "弧 " & i - 1
                        acTrans.Commit() ' 提交執行交易
                    End Using
                Next
            End With
            xlSheet3 = Nothing

            Dim xlSheet4 = xlBook.Worksheets(4)
            With xlSheet4
                .Name = "圓" '設定工作表標目列
                .Range("A1:Z1").HorizontalAlignment = -4108
                .Range("A1:Z1").VerticalAlignment = -4108
                .Range("A1:G1").Interior.ColorIndex = 44
                .Rows("1:1000").RowHeight = 22  '行高
                .Columns("A:A").ColumnWidth = 22  '欄寬
                .Columns("B:Z").ColumnWidth = 18
                .Columns("A:Z").NumberFormatLocal = "0.00_ " '數字右對齊
                .Columns("A").NumberFormatLocal = "0_ "
                .Columns("A:Z").Font.Name = "Arial Unicode MS"
                .Columns("A:Z").Font.Size = 12
                .Cells(1, 1).Value = "圖層"
                .Cells(1, 2).Value = "中心點 X"
                .Cells(1, 3).Value = "中心點 Y"
                .Cells(1, 4).Value = "半徑（公分）"
                .Cells(1, 5).Value = "直徑（公分）"
                .Cells(1, 6).Value = "圓周（公分）"
                .Cells(1, 7).Value = "面積（公分）"

                Dim i As Integer = 1
                For Each acObjId As ObjectId In acSSet.GetObjectIds() ' 讀取所有選取物件的 ObjectId屬性值
                    Using acTrans As Transaction = acWorkingDatabase.TransactionManager.StartTransaction() ' 以一個新交易成組方式開啟 Transaction
                        ' Diameter and circumference are written as AutoCAD reports them next to
                        ' the radius they derive from: radius 50 gives 100 and about 314.16.
                        If acObjId.ObjectClass.Name = "AcDbCircle" Then '如果是圓
                            Dim acCircle As Circle = acTrans.GetObject(acObjId, OpenMode.ForRead)  ' 以讀取 (OpenMode.ForRead) 方式開啟圓物件
                            Dim p1 = acCircle.Center
                            i = i + 1
                            .Cells(i, 1) = acCircle.Layer
                            .Cells(i, 2) = p1(0)
                            .Cells(i, 3) = p1(1)
                            .Cells(i, 4) = acCircle.Radius
                            .Cells(i, 5) = acCircle.Diameter
                            .Cells(i, 6) = acCircle.Circumference
                            .Cells(i, 7) = acCircle.Area
                        End If
                        .Name = "圓 " & i - 1
                        acTrans.Commit() ' 提交執行交易
                    End Using
                Next
            End With
            xlSheet4 = Nothing

            Dim xlSheet5 = xlBook.Worksheets(5)
            With xlSheet5
                .Name = "橢圓" '設定工作表標目列
                .Range("A1:Z1").HorizontalAlignment = -4108
                .Range("A1:Z1").VerticalAlignment = -4108
                .Range("A1:K1").Interior.ColorIndex = 44
                .Rows("1:1000").RowHeight = 22  '行高
                .Columns("A:A").ColumnWidth = 22  '欄寬
                .Columns("B:Z").ColumnWidth = 18
                .Columns("A:Z").NumberFormatLocal = "0.00_ " '數字右對齊
                .Columns("A").NumberFormatLocal = "0_ "
                .Columns("A:Z").Font.Name = "Arial Unicode MS"
                .Columns("A:Z").Font.Size = 12
                .Cells(1, 1).Value = "圖層"
                .Cells(1, 2).Value = "起始X"
                .Cells(1, 3).Value = "起始Y"
                .Cells(1, 4).Value = "終點X"
                .Cells(1, 5).Value = "終點Y"
                .Cells(1, 6).Value = "中心點 X"
                .Cells(1, 7).Value = "中心點 Y"
                .Cells(1, 8).Value = "主半徑（公分）"
                .Cells(1, 9).Value = "次半徑（公分）"
                .Cells(1, 10).Value = "半徑比（公分）"
                .Cells(1, 11).Value = "面積（公分）"

                Dim i As Integer = 1
                For Each acObjId As ObjectId In acSSet.GetObjectIds() ' 讀取所有選取物件的 ObjectId屬性值
                    Using acTrans As Transaction = acWorkingDatabase.TransactionManager.StartTransaction() ' 以一個新交易成組方式開啟 Transaction
                        If acObjId.ObjectClass.Name = "AcDbEllipse" Then '如果是橢圓
                            ' The variable shares the type's name, so the type is written in full
                            ' to keep the declaration unambiguous.
                            Dim Ellipse As Autodesk.AutoCAD.DatabaseServices.Ellipse = acTrans.GetObject(acObjId, OpenMode.ForRead)  ' 以讀取 (OpenMode.ForRead) 方式開啟橢圓物件
                            ' For a closed ellipse the start and end points coincide, so both
                            ' column pairs show the same coordinates.
                            Dim p1 = Ellipse.StartPoint
                            Dim p2 = Ellipse.EndPoint
                            Dim p3 = Ellipse.Center
                            i = i + 1
                            .Cells(i, 1) = Ellipse.Layer
                            .Cells(i, 2) = p1(0)
                            .Cells(i, 3) = p1(1)
                            .Cells(i, 4) = p2(0)
                            .Cells(i, 5) = p2(1)
                            .Cells(i, 6) = p3(0)
                            .Cells(i, 7) = p3(1)
                            .Cells(i, 8) = Ellipse.MajorRadius
                            .Cells(i, 9) = Ellipse.MinorRadius
                            ' RadiusRatio is the minor radius over the major radius, so major 100
                            ' and minor 50 write 0.5, a plain ratio.
                            .Cells(i, 10) = Ellipse.RadiusRatio
                            .Cells(i, 11) = Ellipse.Area
                        End If
                        .Name = "橢圓 " & i - 1
                        acTrans.Commit() ' 提交執行交易
                    End Using
                Next
            End With
            xlSheet5 = Nothing

            Dim xlSheet6 = xlBook.Worksheets(6)
            With xlSheet6
                .Name = "點" '設定工作表標目列
                .Range("A1:Z1").HorizontalAlignment = -4108
                .Range("A1:Z1").VerticalAlignment = -4108
                .Range("A1:C1").Interior.ColorIndex = 44
                .Rows("1:1000").RowHeight = 22  '行高
                .Columns("A:A").ColumnWidth = 22  '欄寬
                .Columns("B:Z").ColumnWidth = 18
                .Columns("A:Z").NumberFormatLocal = "0.00_ " '數字右對齊
                .Columns("A").NumberFormatLocal = "0_ "
                .Columns("A:Z").Font.Name = "Arial Unicode MS"
                .Columns("A:Z").Font.Size = 12
                .Cells(1, 1).Value = "圖層"
                .Cells(1, 2).Value = "座標X"
                .Cells(1, 3).Value = "座標Y"

                Dim i As Integer = 1
                For Each acObjId As ObjectId In acSSet.GetObjectIds() ' 讀取所有選取物件的 ObjectId屬性值
                    Using acTrans As Transaction = acWorkingDatabase.TransactionManager.StartTransaction() ' 以一個新交易成組方式開啟 Transaction
                        If acObjId.ObjectClass.Name = "AcDbPoint" Then '如果是點
                            Dim acDBPoint As DBPoint = acTrans.GetObject(acObjId, OpenMode.ForRead)  ' 以讀取 (OpenMode.ForRead) 方式開啟點物件
                            ' For a point, the COM Coordinates array holds X, Y and Z; only the
                            ' first two are written.
                            Dim Vertice As Object = acDBPoint.AcadObject.Coordinates()
                            i = i + 1
                            .Cells(i, 1) = acDBPoint.Layer
                            .Cells(i, 2) = Vertice(0)
                            .Cells(i, 3) = Vertice(1)
                        End If
                        .Name = "點 " & i - 1
                        acTrans.Commit() ' 提交執行交易
                    End Using
                Next
            End With
            xlSheet6 = Nothing

            ' Excel is left open and visible with the filled workbook; only this program's
            ' references are dropped.
            xlApp = Nothing
            ' Forcing a collection lets the runtime release COM wrappers that still reference
            ' Excel objects, rather than waiting for a later collection.
            GC.Collect()
        Else
            ' Reached for any prompt status other than OK, such as a cancelled selection.
            MsgBox("沒有選取到任何可計算座標的【聚合線、線、弧、圓、橢圓、點】。", vbInformation, "draleLia室內設計師")
        End If
        ' Keeps the normal path from falling through into the error handler.
        Exit Sub

ExportFailed:
        ' Excel stays open with whatever sheets were filled before the failure; the message shows
        ' the error text from Err.
        MsgBox("輸出至【Microsoft Excel】時發生錯誤：" & Err.Description, vbCritical, "draleLia室內設計師")

    End Sub

End Module
