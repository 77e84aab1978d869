' Counts selected AutoCAD block references by block name and layer and writes the totals to a new
' Excel worksheet. The user's pick is filtered to INSERT entities, and each reference gets a
' "name@layer" key, built inside a read transaction. Duplicate keys are tallied with a nested
' scan. The "key〔count〕" strings are then sorted and split back into layer, name and count
' columns. Excel is reached through late-bound COM, reusing a running instance before starting
' one. Errors are ignored during setup, then sent to a single message box once Excel is open.
Imports Autodesk.AutoCAD.DatabaseServices
Imports acadApp = Autodesk.AutoCAD.ApplicationServices.Core.Application

Partial Module idMainCount

    ''' <summary>
    ''' 計算圖塊：選取物件 
    ''' </summary>
    Public Sub idCalcBlocksSelect()
        ' Errors are ignored from here on, so the Err.Number checks below are how failures to
        ' reach Excel are detected.
        On Error Resume Next
        If ThisDrawing.Blocks.Count = 2 Then
            MsgBox("圖面中沒有任何【圖塊】。", MsgBoxStyle.Information, "draleLia室內設計師")
            Exit Sub
        End If

        Dim mdiAcadDoc = acadApp.DocumentManager.MdiActiveDocument
        Dim acEd As Autodesk.AutoCAD.EditorInput.Editor = acadApp.DocumentManager.MdiActiveDocument.Editor
        Dim acDB As Database = HostApplicationServices.WorkingDatabase
        Dim typValue(0) As Autodesk.AutoCAD.DatabaseServices.TypedValue
        typValue.SetValue(New Autodesk.AutoCAD.DatabaseServices.TypedValue(DxfCode.Start, "INSERT"), 0)
        Dim selFilter As New Autodesk.AutoCAD.EditorInput.SelectionFilter(typValue)
        'ssPmtOpts
        Dim selectionPmtOpts As New Autodesk.AutoCAD.EditorInput.PromptSelectionOptions()
        selectionPmtOpts.MessageForAdding = "請選取圖面上要計算的圖塊"
        'ssPmtRes
        Dim selectionPmtRes As Autodesk.AutoCAD.EditorInput.PromptSelectionResult = acEd.GetSelection(selectionPmtOpts, selFilter)
        'ssSet
        Dim currentSelectionSet As Autodesk.AutoCAD.EditorInput.SelectionSet = selectionPmtRes.Value

        ' Any status other than OK, including a cancelled prompt, ends the command before Excel is
        ' touched.
        If selectionPmtRes.Status <> Autodesk.AutoCAD.EditorInput.PromptStatus.OK Then

            MsgBox("沒有選取到任何【圖塊】。", MsgBoxStyle.Information, "draleLia室內設計師")
            Exit Sub

        Else

            If MsgBox("選取到可計算的【圖塊】共 " & currentSelectionSet.Count.ToString & " 個。" & vbCrLf & _
                      "輸出至【Microsoft Excel】試算表。", MsgBoxStyle.OkCancel + MsgBoxStyle.Information, "draleLia室內設計師") = MsgBoxResult.Cancel Then

                Exit Sub

            Else
                ' Clears errors ignored earlier so that only a failure from GetObject trips the
                ' check below.
                Err.Clear()
                Dim app As Object
                'EXCEL
                app = GetObject(, "Excel.Application")
                If Err.Number <> 0 Then
                    Err.Clear()
                    app = CreateObject("Excel.Application")
                    If Err.Number <> 0 Then
                        MsgBox("您的電腦內沒有【Microsoft Excel】試算表！", vbCritical, "draleLia室內設計師")
                        Exit Sub
                    End If
                End If

                ' From here, any error jumps to the handler at the end instead of being ignored.
                On Error GoTo ExportFailed
                With app.Application
                    .Visible = True                 'excel可見
                End With

                ' Set before Workbooks.Add so the new workbook holds one sheet, which
                ' Worksheets(1) then refers to.
                app.SheetsInNewWorkbook = 1            '新建立的Excel檔案只有1頁

                Dim NewExcelFile = app.Workbooks.Add() 'Excel 新增檔案
                With NewExcelFile
                    .Title = "draleLia室內設計師"
                    .Subject = "圖塊數量"
                End With
                With NewExcelFile.Worksheets(1)
                    .Name = "圖塊數量"    '工作表1更名為【圖塊數量】
                    .Range("A1:Z1").HorizontalAlignment = -4108            'xlConstants、xlCenter 儲存格位置-水平置中
                    .Range("A1:Z1").VerticalAlignment = -4108              'xlConstants、xlCenter 儲存格位置-垂直置中
                    .Range("A1:C1").Interior.ColorIndex = 44         '儲存格顏色
                    .Rows("1:1000").RowHeight = 22                'row的高度
                    .Columns("A:A").ColumnWidth = 22
                    .Columns("B:B").ColumnWidth = 30
                    .Columns("C:Z").ColumnWidth = 18
                    .Columns("A:Z").NumberFormatLocal = "0_ "          '數值儲存為數值格式／文字儲存為文字格式
                    .Columns("A:Z").Font.Name = "Arial Unicode MS"         '字型種類
                    .Columns("A:Z").Font.Size = 12                   '字型大小
                    .Cells(1, 1).Value = "圖層"
                    .Cells(1, 2).Value = "圖塊名稱"
                    .Cells(1, 3).Value = "數量"
                End With

                ' cmp and cmp2 get identical "name@layer" keys; cmp drives the outer loop, while
                ' cmp2 is overwritten as matches are counted.
                Dim cmp() As String = {}   '選取的圖塊可分為件數合圖層群成為一個新的群組，再進行sort群組
                Dim cmp2() As String = {}  '原選取的的圖塊
                Dim cmp3() As String = {}  '選取的圖塊的圖層
                Dim Nm() As String = {}
                Dim Nm2() As String = {}
                Dim ie As Integer = 0

                Dim objID() As ObjectId = currentSelectionSet.GetObjectIds

                Using tr As Transaction = acDB.TransactionManager.StartTransaction
                    For Each blkID As ObjectId In objID
                        ' The exact class name check counts only objects whose runtime class is
                        ' the plain block reference class, even though the filter already limits
                        ' the pick to INSERT entities.
                        If blkID.ObjectClass.Name = "AcDbBlockReference" Then
                            Dim thisBlkref As BlockReference = tr.GetObject(blkID, OpenMode.ForRead)

                            ' Using DynamicBlockTableRecord gives dynamic block variants the name
                            ' of their defining block, so they are grouped together.
                            Dim blkName As String = CType(tr.GetObject(thisBlkref.DynamicBlockTableRecord, OpenMode.ForRead), BlockTableRecord).Name
                            ReDim Preserve cmp(ie)
                            cmp(ie) = blkName & "@" & thisBlkref.Layer
                            ReDim Preserve cmp2(ie)
                            cmp2(ie) = blkName & "@" & thisBlkref.Layer
                            ReDim Preserve cmp3(ie)
                            cmp3(ie) = thisBlkref.Layer
                            ie = ie + 1
                        End If
                    Next

                    Dim y As Integer = 0
                    Dim zz As Integer = 0

                    ReDim Preserve Nm(zz)
                    ReDim Preserve Nm2(zz)
                    Nm2(0) = 0

                    '重新建立新的群組
                    For Each u In cmp  '第一層件數
                        Dim q As Integer = 0
                        Dim uu As Object = u
                        For Each z As String In cmp2 '第二層件數
                            If uu = z Then
                                Nm(zz) = uu
                                Nm2(zz) = Nm2(zz) + 1
                                cmp2(q) = 0
                            End If
                            q = q + 1
                        Next

                        zz = zz + 1
                        y = y + 1
                        ReDim Preserve Nm(zz)
                        ReDim Preserve Nm2(zz)
                        Nm2(zz) = 0
                    Next
                    Dim s() As String = Nothing
                    Dim iy As Integer = 1
                    Dim iyy As Integer = -1
                    Dim num As Integer = 0
                    ' Copies only the filled slots into s as "name@layer〔count〕", skipping the
                    ' empty slots left by repeats and by the trailing slot added after the last
                    ' key.
                    For x As Integer = LBound(Nm) To UBound(Nm)
                        iyy = iyy + 1
                        If Not Nm(iyy) = "" Then
                            ReDim Preserve s(num)
                            s(num) = Nm(iyy) & "〔" & Nm2(iyy) & "〕"
                            num = num + 1
                            iy = iy + 1
                        End If

                    Next
                    ' Sorting the whole string orders rows by block name first, then by layer.
                    Array.Sort(s)
                    iy = 1
                    Dim oy As Integer = -1
                    ' iy is incremented before each write, so data starts on row 2 under the
                    ' headers.
                    For x As Integer = LBound(s) To UBound(s)
                        oy = oy + 1
                        With NewExcelFile.Worksheets(1)
                            iy = iy + 1
                            ' For "Door@A-Wall〔3〕", layerText is "A-Wall〔3〕", which gives A =
                            ' "A-Wall", B = "Door" and C = "3" after the brackets are trimmed.
                            Dim layerText As String = Mid(s(oy), InStr(s(oy), "@") + 1)
                            .Cells(iy, 1) = Left(layerText, InStr(layerText, "〔") - 1)
                            .Cells(iy, 2) = Left(s(oy), InStr(s(oy), "@") - 1)
                            .Cells(iy, 3) = Mid(s(oy), InStr(s(oy), "〔")).Trim("〔"c, "〕"c)
                        End With
                    Next

                    ' The sheet name records the distinct rows written (iy - 1) and the total
                    ' picked, for example "圖塊數量 3 - 5".
                    NewExcelFile.Worksheets(1).Name = "圖塊數量 " & CStr(iy - 1) & " - " & currentSelectionSet.Count.ToString

                    tr.Commit()      '確定交易遞交

                End Using

                app = Nothing      '釋放EXCEL物件占掉的記憶體
                GC.Collect()
            End If
        End If
        ' Keeps the normal path from falling into the error handler below.
        Exit Sub
ExportFailed:
        MsgBox("輸出至【Microsoft Excel】試算表時發生錯誤：" & Err.Description, vbCritical, "draleLia室內設計師")

    End Sub

End Module
