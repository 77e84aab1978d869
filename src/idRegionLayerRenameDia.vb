' Dialog for renaming the region-name layer of an AutoCAD drawing: the current layer's name is
' split at its first "-" into a prefix and a suffix, and only the suffix is replaced. Load takes
' the prefix from the active layer and fills the combo box with suffix choices read from text
' files. Picking an entity makes that entity's layer current if its first four characters match
' the group taken at load. Choosing a list item enables the rename button, which sets the active
' layer's name to prefix, "-" and the combo text.
#Region "命名空間匯入"
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.Runtime

Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports Autodesk.AutoCAD.ApplicationServices.DocumentExtension
Imports Autodesk.AutoCAD.DatabaseServices.DatabaseExtension
#End Region

Public Class idRegionLayerRenameDia
#Region "FIELD"
    ''' <summary>
    ''' Resolved from the active document on every access, so it follows whichever drawing is
    ''' current rather than the one open when the form was built.
    ''' </summary>
    Public ReadOnly Property ThisDrawing As AcadDocument
        Get
            Return GetAcadDocument(Core.Application.DocumentManager.MdiActiveDocument)
        End Get
    End Property
    Dim idDocument As Document = Core.Application.DocumentManager.MdiActiveDocument
    Dim idEditor As Editor = Core.Application.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Database = HostApplicationServices.WorkingDatabase

    ''' <summary>
    ''' Shared state set by Load and by the entity pick: the first four characters of the layer
    ''' name, the part before the first "-", and the part after it; rename reads the middle one.
    ''' </summary>
    Dim idActiveLayerGroupName
    Dim idActiveLayerName
    Dim idActiveLayerNameAdd
#End Region

    Private Sub idRegionLayerRenameDia_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '設定錯誤管理
        On Error Resume Next

        idCompleteButton.Visible = False
        idRenameOK.Enabled = False

        Dim OldLayerName = ThisDrawing.ActiveLayer.Name


        '----------------檢察區域名稱圖層----------
        idActiveLayerGroupName = Strings.Left(OldLayerName, 4)

        ' InStr returns 0 when the name has no "-", so Left gets length -1 and fails; Resume Next
        ' skips it and the whole name is taken. For "Z_名稱00-客廳" this gives "Z_名稱00", and the
        ' line after gives "客廳".
        idActiveLayerName = Strings.Left(OldLayerName, InStr(OldLayerName, "-") - 1)
        If InStr(OldLayerName, "-") = 0 Then idActiveLayerName = OldLayerName

        ' With no "-", InStr gives 0 and Mid starts at position 1, so the suffix becomes the whole
        ' name.
        idActiveLayerNameAdd = Mid(OldLayerName, InStr(OldLayerName, "-") + 1)


        idActiveLayerNameShowLabel.Text = OldLayerName
        idActiveLayerNameLabel.Text = idActiveLayerName

        '在тxt檔顯示後方區域名稱圖層的設定名稱
        If Not Len(OldLayerName) = 4 Then
            ' A four-character name is treated as a bare group name with no suffix, so the combo
            ' box text is left empty.
            idRegionComboBox.Text = idActiveLayerNameAdd
        End If

        '------------------啟始顯示-------------
        Dim TXTid01 As String

        TXTid01 = "" ' 設定 TXTid01 為 "" 。
        Err.Clear()

        ' 開啟空間類別檔。
        FileOpen(1, "C:\室內設計中心\估算名稱\空間類別.txt", Microsoft.VisualBasic.OpenMode.Input)
        ' 如果有錯誤發生才要繼續執行。
        If Err.Number <> 0 Then
            idRegionNameLabel.Text = ""

        Else
            ' Input reads one comma- or line-delimited field, so only the first field of the
            ' category file is used; that value also names the file opened below.
            Input(1, TXTid01) ' 讀入第一行資料至 TXTid01。
            idRegionNameLabel.Text = Replace(TXTid01, "Z_", "")
        End If
        FileClose(1) ' 關閉檔案。


        Dim TXTid02 As String

        TXTid02 = "" ' 設定 TXTid02 為 "" 。
        Err.Clear()

        ' 開啟空間類別名稱檔。
        FileOpen(1, "C:\室內設計中心\估算名稱\" & TXTid01 & ".txt", Microsoft.VisualBasic.OpenMode.Input)
        ' 如果有錯誤發生才要繼續執行。 
        If Err.Number <> 0 Then
            idRegionComboBox.Items.Add("")
        Else
            Do While Not EOF(1) ' 執行回圈直到檔案結尾為止。        
                Input(1, TXTid02) ' 讀入一行資料至 TXTid02。
                idRegionComboBox.Items.Add(TXTid02)
            Loop
        End If
        FileClose(1) ' 關閉檔案。

    End Sub

    Private Sub idGetEntity_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles idGetEntity.Click
        '設定錯誤管理
        On Error Resume Next

        idCompleteButton.Visible = False
        idRenameOK.Enabled = False

        ' The form is hidden so the user can reach the drawing during the pick; every exit path
        ' below shows it again.
        Me.Hide()


        Dim acLayer As AcadLayer = Nothing
        Dim acText As AcadText = Nothing

        Dim rotateOLAY As String = ""
        Dim OLAYname As String = ""


        Do
            Dim Name As AcadEntity = Nothing
            Dim ent As Object = Nothing
            ThisDrawing.Utility.GetEntity(Name, ent, vbCrLf & "選取要編輯「區域名稱圖層」的【面域】物件：")

            If Name.ObjectName = "" Then
                If MsgBox("請選取要編輯【區域名稱圖層】的物件？", vbQuestion + vbRetryCancel, "draleLia室內設計師") = vbCancel Then
                    Me.Show()
                    Return
                End If
            Else
                rotateOLAY = Name.Layer

                OLAYname = Strings.Left(rotateOLAY, 4)

                ' Only entities whose layer shares the four-character group captured at load are
                ' accepted; idActiveLayerGroupName is not updated here, so later picks stay tied
                ' to that group.
                If idActiveLayerGroupName <> OLAYname Then
                    If MsgBox("請選取要編輯【區域名稱圖層】的物件？", vbQuestion + vbRetryCancel, "draleLia室內設計師") = vbCancel Then
                        Me.Show()
                        Return
                    End If
                Else
                    Exit Do
                End If
            End If
        Loop

        '---------以下處理區域名稱圖層-----------------------------    

        '檢查目前區域名稱圖層狀態 
        acLayer = ThisDrawing.Layers.Add(rotateOLAY)
        ' The rename acts on ActiveLayer, so the picked entity's layer must be made current first.
        ThisDrawing.ActiveLayer = acLayer
        rotateOLAY = ThisDrawing.ActiveLayer.Name

        idActiveLayerName = Strings.Left(rotateOLAY, InStr(rotateOLAY, "-") - 1)
        If InStr(rotateOLAY, "-") = 0 Then idActiveLayerName = rotateOLAY
        idActiveLayerNameAdd = Mid(rotateOLAY, InStr(rotateOLAY, "-") + 1)

        idActiveLayerNameShowLabel.Text = rotateOLAY
        idActiveLayerNameLabel.Text = idActiveLayerName

        idRegionComboBox.Text = idActiveLayerNameAdd


        Me.Show()
    End Sub

    Private Sub idRegionComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles idRegionComboBox.SelectedIndexChanged
        '設定錯誤管理
        On Error Resume Next

        idCompleteButton.Visible = False
        ' Only a list selection raises this event, so text typed into the box alone does not
        ' enable the rename.
        idRenameOK.Enabled = True
    End Sub

    Private Sub idRenameOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles idRenameOK.Click
        '設定錯誤管理
        On Error Resume Next

        ' Clearing first means Err.Number below reflects only the rename; any failure there shows
        ' the duplicate-name message and leaves the labels and buttons unchanged.
        Err.Clear()
        ' For prefix "Z_名稱00" and choice "臥室" the layer becomes "Z_名稱00-臥室".
        ThisDrawing.ActiveLayer.Name = idActiveLayerName & "-" & idRegionComboBox.Text

        If Err.Number <> 0 Then
            MsgBox("區域名稱圖層【" & idActiveLayerName & "-" & idRegionComboBox.Text & "】已經存在！" & vbCrLf & " " & vbCrLf & "圖面無法建立相同的【區域名稱圖層】。", vbCritical + vbOKOnly, "draleLia室內設計師")
            Exit Sub
        End If

        idActiveLayerNameShowLabel.Text = ThisDrawing.ActiveLayer.Name

        idCompleteButton.Visible = True
        ' Disabled again until another list item is chosen, so the same rename is not repeated.
        idRenameOK.Enabled = False

        ThisDrawing.Regen(AcRegenType.acActiveViewport)
    End Sub

    Private Sub idQuit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles idQuit.Click
        '設定錯誤管理
        On Error Resume Next

        Me.Close()
    End Sub
End Class
