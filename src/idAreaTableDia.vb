' Drives a WinForms dialog that launches area commands and builds a region area table in model
' space. Four buttons close the dialog and queue a command through the COM document's SendCommand.
' The table button instead hides the dialog, asks for regions and an insertion point, and writes
' one row per region. Each row comes from the region's layer name without its first four
' characters plus its area, packed into one sortable string and split apart again when the cells
' are filled.
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports AcadApp = Autodesk.AutoCAD.ApplicationServices.Core.Application

Imports Autodesk.AutoCAD.Windows

Imports System.Windows.Forms
Imports Autodesk.AutoCAD.Runtime

Public Class idAreaTableDia
    ''' <summary>
    ''' These initializers run when the form object is constructed, so they keep referring to the
    ''' drawing that was active then, even if the user later switches documents.
    ''' </summary>
    Dim idDocument As Document = AcadApp.DocumentManager.MdiActiveDocument
    Dim idEditor As Editor = AcadApp.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Database = HostApplicationServices.WorkingDatabase

    Dim idSelectionSet As SelectionSet
    Dim idBlockNameSet As SelectionSet
    Dim idAcadEntity As Autodesk.AutoCAD.Interop.Common.AcadEntity
    Dim idBlocksNameList As String()
    Dim idBlockReference As BlockReference

    Public Sub New()
        ' 此為設計工具所需的呼叫。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Resolves the COM AcadDocument of whichever document is active at each call, unlike the
    ''' captured fields above.
    ''' </summary>
    Public ReadOnly Property ThisDrawing As Autodesk.AutoCAD.Interop.AcadDocument
        Get
            Return DocumentExtension.GetAcadDocument(AcadApp.DocumentManager.MdiActiveDocument)
        End Get
    End Property

    Private Sub idAreaTableDia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next

    End Sub


    Private Sub idCountAreaS_Click(sender As Object, e As EventArgs) Handles idCountAreaS.Click
        On Error Resume Next

        Me.Close()
        ' ChrW(13) acts as Enter to submit the command. The dialog is closed first so it is not
        ' left open while the command runs, and On Error Resume Next drops any failure silently;
        ' the other launch buttons follow the same pattern.
        ThisDrawing.SendCommand("idCountAreaS" & ChrW(13))

    End Sub

    Private Sub idCountAreaW_Click(sender As Object, e As EventArgs) Handles idCountAreaW.Click
        On Error Resume Next

        Me.Close()
        ThisDrawing.SendCommand("idCountAreaW" & ChrW(13))

    End Sub

    Private Sub idCountAreaD_Click(sender As Object, e As EventArgs) Handles idCountAreaD.Click
        On Error Resume Next

        Me.Close()
        ThisDrawing.SendCommand("idCountAreaD" & ChrW(13))

    End Sub

    Private Sub idCalcAreaRegion_Click(sender As Object, e As EventArgs) Handles idCalcAreaRegion.Click
        On Error Resume Next

        Me.Close()
        ThisDrawing.SendCommand("idCalcAreaRegion" & ChrW(13))

    End Sub

    Private Sub idTableRegionArea_Click(sender As Object, e As EventArgs) Handles idTableRegionArea.Click
        On Error GoTo TableErr

        ' Hiding rather than closing lets the user pick in the drawing, and the same dialog
        ' reappears through Me.Show at the end or in TableErr.
        Me.Hide()

        '<起始字串> '
        Dim Retfilter(0) As TypedValue
        Retfilter.SetValue(New TypedValue(DxfCode.Start, "ReGion"), 0)

        Dim selBlockres As New SelectionFilter(Retfilter)
        Dim Optx As New PromptSelectionOptions

        Optx.MessageForAdding = "請選取圖面上要建立面積表格的【面域】"
        Dim Ress As PromptSelectionResult = idEditor.GetSelection(Optx, selBlockres)

        Dim SeGSet As SelectionSet = Ress.Value

        If Ress.Status = PromptStatus.OK Then
            Dim ObjectAreaVal As Integer = 0
            Dim tblObjName As String()
            ' ReDim to -1 gives an empty array, so Length and Array.Sort still work when nothing
            ' is collected. ObjectAreaVal is both the count and the next free index for ReDim
            ' Preserve.
            ReDim tblObjName(-1)
            Dim objId As ObjectId()
            objId = SeGSet.GetObjectIds
            Using tr1 As Transaction = idDatabase.TransactionManager.StartTransaction()
                For Each tmpObjId As ObjectId In objId
                    If tmpObjId.ObjectClass.Name = "AcDbRegion" Then
                        Dim tmpRegion As Autodesk.AutoCAD.DatabaseServices.Region = tr1.GetObject(tmpObjId, OpenMode.ForRead)
                        ReDim Preserve tblObjName(ObjectAreaVal)
                        ' Example: a region on layer ABCD01-Lobby with area 648000 gives
                        ' "01-Lobby@648000", because Mid from position 5 drops the first four
                        ' characters.
                        tblObjName(ObjectAreaVal) = Mid(tmpRegion.Layer, 5) & "@" & CStr(tmpRegion.Area)
                        ObjectAreaVal = ObjectAreaVal + 1
                    End If
                Next

                ' Sorts as text, so rows follow the layer-derived prefix and "10-..." comes before
                ' "2-...".
                Array.Sort(tblObjName)

                '開始建立表格!!
                Dim RegionNumbers As Integer = tblObjName.Length

                '選表格的建立點
                Dim TbleStPnt As PromptPointResult = idEditor.GetPoint(vbLf & "請點選表格插入點")
                ' If the point prompt is cancelled, no table is made and no message is written,
                ' but tr1 is still committed below.
                If TbleStPnt.Status = PromptStatus.OK Then
                    Using TransAction2 As Transaction = idDatabase.TransactionManager.StartTransaction
                        '取得圖面
                        Dim reCtTable As BlockTable = TryCast(TransAction2.GetObject(idDatabase.BlockTableId, OpenMode.ForRead), BlockTable)
                        '取得圖形空間
                        Dim rectitpsoace As BlockTableRecord = TryCast(TransAction2.GetObject(reCtTable(BlockTableRecord.ModelSpace), OpenMode.ForWrite), BlockTableRecord)
                        '取得文字樣式
                        Dim objTexTStyle As TextStyleTable = TryCast(TransAction2.GetObject(idDatabase.TextStyleTableId, OpenMode.ForRead), TextStyleTable)

                        Using obj As New Table
                            obj.TableStyle = idDatabase.Tablestyle
                            obj.Position = TbleStPnt.Value

                            ' There is one title row, one header row and one row per region, so 3
                            ' regions give 5 rows.
                            obj.SetSize(RegionNumbers + 2, 5)
                            obj.SetRowHeight(50)
                            obj.SetColumnWidth(120)

                            obj.Cells(0, 0).TextString = "平 面 區 域 面 積 說 明"
                            obj.Cells(0, 0).TextHeight = 15
                            ' A lookup of a text style that does not exist would throw and jump to
                            ' TableErr; Standard is present in every drawing.
                            obj.Cells(0, 0).TextStyleId = objTexTStyle("Standard")
                            obj.Cells(0, 0).Alignment = CellAlignment.MiddleCenter
                            'Cell(RowIndex, ColumnIndex)
                            obj.Cells(1, 0).TextString = "區域編號"
                            obj.Cells(1, 1).TextString = "區域名稱"
                            obj.Cells(1, 2).TextString = "面積（坪）"
                            obj.Cells(1, 3).TextString = "面積（公尺）"
                            obj.Cells(1, 4).TextString = "備註"

                            '先設定式樣
                            For x As Integer = 0 To 4
                                obj.Cells(1, x).TextHeight = 12
                                obj.Cells(1, x).TextStyleId = objTexTStyle("Standard")
                                obj.Cells(1, x).Alignment = CellAlignment.MiddleCenter
                            Next

                            Dim objName As String
                            Dim CellAreaName As String
                            Dim StarRowIndex As Integer = 0
                            Dim ARowIndex As Integer = 2
                            Dim anotheridx As Integer = 0
                            ' Data rows start at index 2, below the header. With an empty array
                            ' UBound is -1, so the loop is skipped and only the title and header
                            ' remain.
                            For StarRowIndex = LBound(tblObjName) To UBound(tblObjName)
                                objName = tblObjName(StarRowIndex)
                                CellAreaName = Microsoft.VisualBasic.Left(objName, InStr(objName, "@") - 1)

                                ' Expects "number-name"; without "-" this cell stays empty and the
                                ' whole suffix lands in the name column.
                                If InStr(CellAreaName, "-") > 0 Then obj.Cells(ARowIndex, 0).TextString = Microsoft.VisualBasic.Left(CellAreaName, InStr(CellAreaName, "-") - 1)
                                ' Splits at the first "-": "01-Lobby-North" gives number 01 and
                                ' name Lobby-North.
                                obj.Cells(ARowIndex, 1).TextString = Mid(CellAreaName, InStr(CellAreaName, "-") + 1)
                                ' For area 648000: 648000 / 32400 = 20.00 here and 648000 / 10000
                                ' = 64.80 in the next column, both rounded to two decimals with a
                                ' leading zero kept for values under one.
                                obj.Cells(ARowIndex, 2).TextString = FormatNumber(CDbl(Mid(objName, InStr(objName, "@") + 1)) / 32400, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)  '坪面積
                                obj.Cells(ARowIndex, 3).TextString = FormatNumber(CDbl(Mid(objName, InStr(objName, "@") + 1)) / 10000, 2, TriState.True, TriState.UseDefault, TriState.UseDefault)  '公尺面積
                                obj.Cells(ARowIndex, 4).TextString = ""


                                '再設定式樣
                                For anotheridx = 0 To 4
                                    obj.Cells(ARowIndex, anotheridx).TextHeight = 12
                                    obj.Cells(ARowIndex, anotheridx).TextStyleId = objTexTStyle("Standard")
                                    obj.Cells(ARowIndex, anotheridx).Alignment = CellAlignment.MiddleCenter
                                Next

                                ARowIndex = ARowIndex + 1
                            Next

                            ' Layout is generated once after all cells are set. The table is then
                            ' added to model space and registered with TransAction2 so the commit
                            ' below saves it.
                            obj.GenerateLayout()
                            rectitpsoace.AppendEntity(obj)
                            TransAction2.AddNewlyCreatedDBObject(obj, True)
                        End Using
                        TransAction2.Commit()
                    End Using
                    idEditor.WriteMessage("表格建立完成。")
                End If

                tr1.Commit()
            End Using
        Else
            MsgBox("沒有選取到任何【面域】。", vbInformation, "draleLia室內設計師")
            idEditor.WriteMessage("無建立表格。")
        End If

        ' Reached after a success, a cancelled point prompt or an empty selection, and the dialog
        ' is shown again in each case.
        GC.Collect()
        Me.Show()

        '<結束字串> '
        Exit Sub
TableErr:
        ' Any runtime error after Me.Hide lands here, including a failed lookup or number
        ' conversion. It reports Err.Description and restores the dialog.
        MsgBox(Err.Description, vbExclamation, "draleLia室內設計師")
        idEditor.WriteMessage("無建立表格。")
        Me.Show()
    End Sub

    Private Sub idQuit_Click(sender As Object, e As EventArgs) Handles idQuit.Click
        On Error Resume Next

        GC.Collect()
        Me.Close()
        ' Regen acts through the captured editor, so it redraws the drawing that was active when
        ' the form was created.
        idEditor.Regen()

    End Sub

End Class
