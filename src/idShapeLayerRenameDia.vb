' Implements a dialog that renames the active AutoCAD layer, whose name has the form
' prefix-region-object, by letting the user choose a new region and object from word lists read
' from text files. Load reads the active layer, splits its name, and picks the object list file
' from the layer's first four characters. It then fills both combo boxes. Picking an entity
' switches the active layer to that entity's layer, but only within the same four-character group.
' Choosing from either combo enables the rename button, which joins the stored prefix with both
' combo texts. The fields below carry the group, prefix and list file name between these handlers.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.ApplicationServices.Core.Application
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.Runtime

Public Class idShapeLayerRenameDia

    '定義變數
    Dim idDocument As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
    Dim idEditor As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Autodesk.AutoCAD.DatabaseServices.Database = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase
    ''' <summary>
    ''' Set once in Load. The entity pick then accepts only layers whose first four characters match
    ''' this value.
    ''' </summary>
    Dim idActiveLayerGroupName As Object
    ''' <summary>
    ''' Holds the part before the first "-". It is the fixed prefix that the rename joins to the new
    ''' region and object.
    ''' </summary>
    Dim idActiveLayerName As Object
    ''' <summary>
    ''' Holds everything after the first "-", which is split again into region and object.
    ''' </summary>
    Dim idActiveLayerNameAdd As Object
    ''' <summary>
    ''' Set in Load from the group, and names the list file that fills the object combo.
    ''' </summary>
    Dim idShapeFileName As String     '更名的檔案名稱

    ''' <summary>
    ''' Each read fetches the current active document again and wraps it as a COM AcadDocument, so
    ''' it always follows whichever drawing is active.
    ''' </summary>
    Public ReadOnly Property ThisDrawing() As Autodesk.AutoCAD.Interop.AcadDocument
        Get
            Return Autodesk.AutoCAD.ApplicationServices.DocumentExtension.GetAcadDocument(Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument)
        End Get
    End Property

    Private Sub idShapeLayerRenameDia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error Resume Next
        ' Rename stays disabled until a combo selection changes.
        idCompleteButton.Visible = False    '更名完成鈕為隱藏
        idRenameOK.Enabled = False    '更名選項不可選

        Dim idActiveLayerFullName As Object = ThisDrawing.ActiveLayer.Name    '顯示目前圖面圖層名稱
        idActiveLayerGroupName = Microsoft.VisualBasic.Left(idActiveLayerFullName, 4)    '取得【外形名稱】群組
        ' Layer names have the form prefix-region-object. For "S_傢俱-客廳-沙發" the group is "S_傢俱",
        ' the name "S_傢俱", the region "客廳" and the object "沙發". With no "-", InStr gives 0 and
        ' Left(..., -1) raises an error, which On Error Resume Next skips, so the variable keeps
        ' the whole name set just before.
        idActiveLayerName = idActiveLayerFullName
        idActiveLayerName = Microsoft.VisualBasic.Left(idActiveLayerFullName, (Microsoft.VisualBasic.InStr(idActiveLayerFullName, "-") - 1))    '取得【外形名稱】圖層
        ' For "S_傢俱-客廳-沙發", InStr gives 5, so Mid from 6 yields "客廳-沙發". In that remainder InStr
        ' gives 3, so the object is Mid from 4, "沙發", and the region is Left 2, "客廳".
        idActiveLayerNameAdd = Microsoft.VisualBasic.Mid(idActiveLayerFullName, (Microsoft.VisualBasic.InStr(idActiveLayerFullName, "-") + 1))
        Dim idActiveLayerObject As Object = Microsoft.VisualBasic.Mid(idActiveLayerNameAdd, (Microsoft.VisualBasic.InStr(idActiveLayerNameAdd, "-") + 1))   '取得【外形名稱】項目
        Dim idActiveLayerRegion As Object = Microsoft.VisualBasic.Left(idActiveLayerNameAdd, (Microsoft.VisualBasic.InStr(idActiveLayerNameAdd, "-") - 1))   '取得【外形名稱】空間
        idActiveLayerNameShowLabel.Text = idActiveLayerFullName   '顯示目前【外形名稱】
        idActiveLayerNameLabel.Text = idActiveLayerName   '顯示目前【外形名稱】

        '判斷【外形名稱】項目
        If Microsoft.VisualBasic.Len(idActiveLayerFullName) = 4 Then
        Else
            idObjectComboBox.Text = idActiveLayerObject    '圖面【空間類別名】
        End If
        idRegionComboBox.Text = idActiveLayerRegion     '圖面【空間類別名】

        ' Any layer outside these ten groups makes the dialog close before any list file is read.
        Select Case idActiveLayerGroupName
            Case "S_牆柱"
                idShapeFileName = "Shape_空間牆柱"
                Me.Text = "draleLia室內設計師 專業版 - 編輯【空間牆柱】的外形名稱"
            Case "S_門窗"
                idShapeFileName = "Shape_門窗樓梯"
                Me.Text = "draleLia室內設計師 專業版 - 編輯【門窗樓梯】的外形名稱"
            Case "S_固定"
                idShapeFileName = "Shape_固定造型"
                Me.Text = "draleLia室內設計師 專業版 - 編輯【固定造型】的外形名稱"
            Case "S_天花"
                idShapeFileName = "Shape_天花造型"
                Me.Text = "draleLia室內設計師 專業版 - 編輯【天花造型】的外形名稱"
            Case "S_燈具"
                idShapeFileName = "Shape_燈具照明"
                Me.Text = "draleLia室內設計師 專業版 - 編輯【燈具照明】的外形名稱"
            Case "S_傢俱"
                idShapeFileName = "Shape_傢俱配置"
                Me.Text = "draleLia室內設計師 專業版 - 編輯【傢俱配置】的外形名稱"
            Case "S_地坪"
                idShapeFileName = "Shape_地坪圖案"
                Me.Text = "draleLia室內設計師 專業版 - 編輯【地坪圖案】的外形名稱"
            Case "S_設備"
                idShapeFileName = "Shape_設備配置"
                Me.Text = "draleLia室內設計師 專業版 - 編輯【設備配置】的外形名稱"
            Case "S_景觀"
                idShapeFileName = "Shape_景觀設施"
                Me.Text = "draleLia室內設計師 專業版 - 編輯【景觀設施】的外形名稱"
            Case "S_造型"
                idShapeFileName = "Shape_立面造型"
                Me.Text = "draleLia室內設計師 專業版 - 編輯【立面造型】的外形名稱"
            Case Else
                MsgBox("請選擇【外形項目】。", vbCritical, "draleLia室內設計師")
                Me.Close()
                Exit Sub
        End Select

        '顯示【空間類別名】
        Dim idRegionName As String = ""
        ' Clearing first makes the check below see only an error raised by FileOpen.
        Microsoft.VisualBasic.Err.Clear()
        FileOpen(1, "C:\室內設計中心\估算名稱\空間類別.txt", Microsoft.VisualBasic.OpenMode.Input)
        If Microsoft.VisualBasic.Err.Number <> 0 Then
            idRegionNameLabel.Text = ""
        Else
            ' Only the first field is read. It names the region list file opened next, while the
            ' label shows it without the "Z_" prefix.
            Input(1, idRegionName)
            idRegionNameLabel.Text = Microsoft.VisualBasic.Replace(idRegionName, "Z_", "")
        End If
        ' File number 1 is closed after each use so the next FileOpen can reuse it.
        FileClose(1)

        '顯示【在地用語】空間選項
        Dim idRegionNameList As String = ""
        Microsoft.VisualBasic.Err.Clear()
        ' The raw name, still with "Z_", builds this path. If the previous file failed, the name
        ' is empty and this open fails too, leaving one blank item.
        FileOpen(1, "C:\室內設計中心\估算名稱\" & idRegionName & ".txt", Microsoft.VisualBasic.OpenMode.Input)
        If Microsoft.VisualBasic.Err.Number <> 0 Then
            idRegionComboBox.Items.Add("")
        Else
            Do Until EOF(1)
                Input(1, idRegionNameList)
                idRegionComboBox.Items.Add(idRegionNameList)
            Loop
        End If
        FileClose(1)

        '顯示【在地用語】外形選項
        Microsoft.VisualBasic.Err.Clear()
        ' The object list comes from the group's file chosen in the Select Case above.
        FileOpen(1, "C:\室內設計中心\估算名稱\" & idShapeFileName & ".txt", Microsoft.VisualBasic.OpenMode.Input)
        If Microsoft.VisualBasic.Err.Number <> 0 Then
            idObjectComboBox.Items.Add("")
        Else
            Do Until EOF(1)
                Input(1, idRegionNameList)
                idObjectComboBox.Items.Add(idRegionNameList)
            Loop
        End If
        FileClose(1)

    End Sub

    Private Sub idGetEntity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idGetEntity.Click

        On Error Resume Next

        idCompleteButton.Visible = False    '更名完成鈕為隱藏
        idRenameOK.Enabled = False    '更名選項不可選
        ' The form is hidden so the user can pick in the drawing, and it is shown again on every
        ' exit path below.
        Me.Hide()

        Dim idNewLayer As AcadLayer = Nothing
        Dim idLayerName As AcadText = Nothing
        Dim idActiveLayer As String = ""
        Dim idActiveLayerGroup As String = ""

' Retry target: a blank pick or an entity from another group returns here unless the user cancels.
idObjectReadAgin:
        Dim idGetLayerObject As AcadEntity = Nothing
        Dim idGetPoint As Object = Nothing
        ThisDrawing.Utility.GetEntity(idGetLayerObject, idGetPoint, vbCrLf & "選取要附加估算圖層名稱的物件：")
        If idGetLayerObject.ObjectName = "" Then
            If MsgBox("請選取要編輯【建立外形名稱】的物件？", vbQuestion + vbYesNo + vbOKCancel, "draleLia室內設計師") = vbCancel Then
                Me.Show()
                Exit Sub
            Else
                GoTo idObjectReadAgin
            End If
        Else
            idActiveLayer = idGetLayerObject.Layer   '圖層名稱
            idActiveLayerGroup = Microsoft.VisualBasic.Left(idActiveLayer, 4)   '圖層名稱
            ' Only entities in the group chosen at Load are accepted, which keeps the object list
            ' from Load valid.
            If idActiveLayerGroupName = idActiveLayerGroup Then
            Else
                If MsgBox("請選取要編輯【建立外形名稱】的物件？", vbQuestion + vbYesNo + vbOKCancel, "draleLia室內設計師") = vbCancel Then
                    Me.Show()
                    Exit Sub
                Else
                    GoTo idObjectReadAgin
                End If
            End If
        End If

        idActiveLayerName = idActiveLayer
        ' The picked entity's layer becomes the active layer, which is the layer the rename button
        ' changes.
        idNewLayer = ThisDrawing.Layers.Add(idActiveLayerName)
        ThisDrawing.ActiveLayer = idNewLayer  '建立圖層
        idActiveLayer = ThisDrawing.ActiveLayer.Name    '顯示目前圖面圖層名稱
        ' The prefix is recomputed from the new active layer, so a later rename keeps this layer's
        ' prefix.
        idActiveLayerName = Microsoft.VisualBasic.Left(idActiveLayer, (Microsoft.VisualBasic.InStr(idActiveLayer, "-") - 1))
        idActiveLayerNameAdd = Microsoft.VisualBasic.Mid(idActiveLayer, (Microsoft.VisualBasic.InStr(idActiveLayer, "-") + 1))
        Dim idActiveLayerObject As Object = Microsoft.VisualBasic.Mid(idActiveLayerNameAdd, (Microsoft.VisualBasic.InStr(idActiveLayerNameAdd, "-") + 1))   '圖層名稱
        Dim idActiveLayerRegion As Object = Microsoft.VisualBasic.Left(idActiveLayerNameAdd, (Microsoft.VisualBasic.InStr(idActiveLayerNameAdd, "-") - 1))   '圖層名稱

        idActiveLayerNameShowLabel.Text = idActiveLayer   '顯示目前【建立外形名稱】
        idActiveLayerNameLabel.Text = idActiveLayerName   '顯示目前【建立外形名稱】
        idObjectComboBox.Text = idActiveLayerObject      '圖面【空間類別名】
        idRegionComboBox.Text = idActiveLayerRegion      '圖面【空間類別名】
        Me.Show()

    End Sub

    Private Sub idRegionComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idRegionComboBox.SelectedIndexChanged
        On Error Resume Next
        idCompleteButton.Visible = False    '更名完成鈕為隱藏
        ' Any change of selection allows a fresh rename and hides the completion button from an
        ' earlier one.
        idRenameOK.Enabled = True
    End Sub

    Private Sub idObjectComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idObjectComboBox.SelectedIndexChanged
        On Error Resume Next
        idCompleteButton.Visible = False    '更名完成鈕為隱藏
        idRenameOK.Enabled = True
    End Sub

    Private Sub idRenameOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idRenameOK.Click

        On Error Resume Next
        Microsoft.VisualBasic.Err.Clear()
        ' For the prefix "S_傢俱" with region "臥室" and object "床", the layer becomes "S_傢俱-臥室-床".
        ' Any error raised by this assignment is reported as a duplicate name.
        ThisDrawing.ActiveLayer.Name = idActiveLayerName & "-" & idRegionComboBox.Text & "-" & idObjectComboBox.Text     '更改圖層名稱
        If Err.Number <> 0 Then
            MsgBox("建立外形名稱【" & idActiveLayerName & "-" & idRegionComboBox.Text & "-" & idObjectComboBox.Text & "】已經存在！" & vbCrLf & " " & vbCrLf & "圖面無法建立相同的【建立外形名稱】。", vbCritical, "draleLia室內設計師")
            Exit Sub
        End If

        idActiveLayerNameShowLabel.Text = ThisDrawing.ActiveLayer.Name    '顯示目前圖面圖層名稱
        ' After success the button is disabled again until another combo selection.
        idCompleteButton.Visible = True    '更名完成鈕為可視
        idRenameOK.Enabled = False    '更名選項不可選

        ' The active viewport is regenerated so the drawing reflects the renamed layer.
        ThisDrawing.Regen(AcRegenType.acActiveViewport) '刷新畫面

    End Sub

    Private Sub idQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idQuit.Click
        On Error Resume Next
        ' Closing does not undo a rename that already succeeded.
        Me.Close()
    End Sub

End Class
