' Counts the block inserts in the active drawing by block name and layer, and writes the totals to
' a new Excel worksheet. The single sub selects all INSERT entities and reads each reference
' inside a transaction to build "name@layer" keys. It collapses repeated keys into counts, sorts
' the resulting strings, then splits each one back into layer, name and count cells. Excel is
' reached through late binding, and a running instance is reused when there is one.
Imports System.IO.StreamReader
Imports System.IO.StreamWriter
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.PlottingServices
Imports Autodesk.AutoCAD.Colors

Partial Module idMainCount
    Public Sub idCalcBlocksAll()
        ' Until Excel is obtained, every error is swallowed, and the Err.Number checks below
        ' depend on this.
        On Error Resume Next

        Dim oblockR As BlockReference
        Dim strBlockName As String
        Dim strLayer As String
        Dim strColor As String
        Dim strPlotStyle As String
        Dim dataArray() As String
        Dim i As Integer

        ' Exits early when the drawing's Blocks collection holds exactly two entries, which this
        ' code treats as having no blocks to count.
        If ThisDrawing.Blocks.Count = 2 Then
            MsgBox("圖面中沒有任何【圖塊】。", vbInformation, "draleLia室內設計師")
            Exit Sub
        End If

        Dim acadDoc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument

        Dim ed As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
        Dim db As Database = HostApplicationServices.WorkingDatabase

        ' A filter with a single DXF start value of "INSERT" lets SelectAll return only insert
        ' entities from the whole drawing, without asking the user to pick anything.
        Dim strDxfName(0) As TypedValue
        strDxfName.SetValue(New TypedValue(DxfCode.Start, "INSERT"), 0)
        Dim IDsFilter As SelectionFilter = New SelectionFilter(strDxfName)

        Dim PromptSelResult As PromptSelectionResult = ed.SelectAll(IDsFilter)

        Dim selectSet As SelectionSet = PromptSelResult.Value

        ' Any status other than OK, for example when nothing matches the filter, falls through to
        ' the "nothing selected" message.
        If PromptSelResult.Status = PromptStatus.OK Then
            If MsgBox("選取到可計算的【圖塊】共 " + selectSet.Count.ToString + " 個。" + vbCrLf + _
                "輸出至【Microsoft Excel】試算表。", vbOKCancel + vbInformation, "draleLia室內設計師") = vbCancel Then
                Exit Sub
            End If

            ' Clearing here makes the Err.Number test below reflect only the GetObject call.
            ' GetObject attaches to a running Excel, and CreateObject is tried only when that
            ' fails.
            Err.Clear()

            Dim xlApp As Object = GetObject(, "Excel.Application")

            If Err.Number Then
                Err.Clear()
                xlApp = CreateObject("Excel.Application")

                If Err.Number Then
                    MsgBox("您的電腦內沒有【Microsoft Excel】試算表！", vbCritical + vbOKOnly, "draleLia室內設計師")
                    Exit Sub
                End If
            End If

            ' From here on, any failure jumps to ExportFailed and shows its description instead of
            ' being ignored.
            On Error GoTo ExportFailed
            'First, activate the application and make it visible.
            xlApp.Application.Visible = True

            ' This leaves the new workbook with a single sheet, so Worksheets(1) below refers to
            ' that sheet.
            xlApp.SheetsInNewWorkbook = 1

            'Create a workbook.
            Dim workBl As Object = xlApp.Workbooks.Add

            With workBl
                .Title = "draleLia室內設計師"
                .Subject = "圖塊數量"
            End With

            With workBl.Worksheets(1)
                .name = "圖塊數量"

                .Range("A1:Z1").HorizontalAlignment = -4108
                .Range("A1:Z1").VerticalAlignment = -4108

                .Range("A1:C1").Interior.ColorIndex = 44

                .Rows("1:1000").RowHeight = 22

                .Columns("A:A").ColumnWidth = 22
                .Columns("B:B").ColumnWidth = 30
                .Columns("C:Z").ColumnWidth = 18
                .Columns("A:Z").NumberFormatLocal = "0_ "

                .Columns("A:Z").Font.Name = "Arial Unicode MS"
                .Columns("A:Z").Font.Size = 12

                .Cells(1, 1).Value = "圖層"
                .Cells(1, 2).Value = "圖塊名稱"
                .Cells(1, 3).Value = "數量"
            End With

            ' o_idBSC holds one "name@layer" key per reference. o_idBSKR is a copy whose entries
            ' get overwritten as they are counted. o_idBSND holds each distinct key once, and
            ' o_idBS holds its count as a string.
            Dim o_idBSC() As String = {}
            Dim o_idBSKR() As String = {}
            Dim o_idBSCL() As String = {}
            Dim o_idBSND() As String = {}
            Dim o_idBS() As String = {}

            Dim Idx As Integer = 0

            Dim objectIds() As ObjectId = selectSet.GetObjectIds

            Using trans As Transaction = db.TransactionManager.StartTransaction
                For Each objId As ObjectId In objectIds
                    If objId.ObjectClass.Name = "AcDbBlockReference" Then
                        oblockR = trans.GetObject(objId, OpenMode.ForRead)

                        strBlockName = oblockR.Name
                        ' References to a dynamic block are counted under the name of their
                        ' dynamic block definition, so their variations are grouped under one
                        ' name.
                        If oblockR.IsDynamicBlock Then
                            strBlockName = CType(trans.GetObject(oblockR.DynamicBlockTableRecord, OpenMode.ForRead), BlockTableRecord).Name
                        End If

                        ReDim Preserve o_idBSC(Idx)
                        o_idBSC(Idx) = strBlockName + "@" + oblockR.Layer

                        ReDim Preserve o_idBSKR(Idx)
                        o_idBSKR(Idx) = strBlockName + "@" + oblockR.Layer

                        ReDim Preserve o_idBSCL(Idx)
                        o_idBSCL(Idx) = oblockR.Layer

                        Idx += 1
                    End If
                Next

                Dim i1 As Integer = 0
                Dim i2 As Integer = 0
                Dim i3 As Integer

                ReDim Preserve o_idBSND(i2)
                ReDim Preserve o_idBS(i2)
                o_idBS(0) = 0

                Dim bsName As Object

                ' For each key, the inner loop counts every matching entry in o_idBSKR and
                ' overwrites it with 0, so later copies of the same key find no matches. Example:
                ' keys A@L, B@L, A@L give counts 2 and 1, and the third slot of o_idBSND stays
                ' empty. The arrays grow by one slot on each pass, so they end with an extra empty
                ' slot.
                For i0 As Integer = LBound(o_idBSC) To UBound(o_idBSC)
                    i3 = 0
                    bsName = o_idBSC(i1)
                    For k As Integer = LBound(o_idBSKR) To UBound(o_idBSKR)
                        If bsName = o_idBSKR(i3) Then
                            o_idBSND(i2) = bsName
                            o_idBS(i2) += 1
                            o_idBSKR(i3) = 0
                        End If
                        i3 += 1
                    Next

                    i2 += 1
                    i1 += 1

                    ReDim Preserve o_idBSND(i2)
                    ReDim Preserve o_idBS(i2)
                    o_idBS(i2) = 0
                Next

                Dim dataArray1() As String

                Idx = 1

                Dim iData As Integer = -1

                'sort by 圖塊名稱
                Dim n As Integer = 0

                For i = LBound(o_idBSND) To UBound(o_idBSND)
                    iData += 1

                    ' Empty slots, meaning repeated keys and the trailing slot, are skipped. Each
                    ' remaining key becomes "name@layer〔count〕".
                    If o_idBSND(iData) <> "" Then
                        ReDim Preserve dataArray1(n)

                        dataArray1(n) = o_idBSND(iData) + "〔" + o_idBS(iData) + "〕"

                        n += 1

                        Idx = Idx + 1
                    End If
                Next i

                ' The whole string is sorted, so rows are ordered by block name first and then by
                ' layer.
                Array.Sort(dataArray1)

                Idx = 1

                Dim iData1 As Integer = -1

                Dim strlayer1 As String

                For i = LBound(dataArray1) To UBound(dataArray1)
                    iData1 += 1

                    With workBl.Worksheets(1)
                        Idx = Idx + 1
                        ' The text after the first "@" is "layer〔count〕". The layer is taken up to
                        ' "〔", the name is everything before "@", and the count is the bracketed
                        ' part with the brackets trimmed off.
                        strlayer1 = Mid(dataArray1(iData1), InStr(dataArray1(iData1), "@") + 1)

                        .Cells(Idx, 1) = Left(strlayer1, InStr(strlayer1, "〔") - 1)
                        .Cells(Idx, 2) = Left(dataArray1(iData1), InStr(dataArray1(iData1), "@") - 1)
                        .Cells(Idx, 3) = Mid(dataArray1(iData1), InStr(dataArray1(iData1), "〔")).Trim("〔", "〕")
                    End With
                Next i

                ' After the loop, Idx is one more than the number of rows written. The sheet name
                ' therefore shows the distinct row count followed by the total number of selected
                ' inserts, for example "圖塊數量 3 - 10".
                workBl.Worksheets(1).Name = "圖塊數量 " + (Idx - 1).ToString + " - " + selectSet.Count.ToString

                trans.Commit()
            End Using

            ' Dropping the reference and forcing a collection lets the COM wrapper around Excel be
            ' released, while the visible workbook stays open for the user.
            xlApp = Nothing
            GC.Collect()
        Else
            MsgBox("沒有選取到任何【圖塊】。", vbInformation, "draleLia室內設計師")
        End If
        Exit Sub
ExportFailed:
        MsgBox("輸出至【Microsoft Excel】試算表時發生錯誤：" & Err.Description, vbCritical, "draleLia室內設計師")
    End Sub

End Module
