' Renames the drawing's current layer, whose name is built as a prefix, a region and an object
' joined by "-", by letting the user choose the region and object from lists. Load splits the
' current layer name, maps its four-character group to an object list file and a title, and fills
' both combo boxes from text files. Picking an object of the same group makes that object's layer
' current and splits its name the same way. Choosing a list item enables the rename button, which
' rebuilds the name from the stored prefix and the two combo texts.
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.Interop

Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput

Public Class idObjectLayerRenameDia
#Region "Self Define"
    ''' <summary>
    ''' Looked up on each access, so the COM document follows whichever drawing is active at that
    ''' moment.
    ''' </summary>
    Public ReadOnly Property ThisDrawing As AcadDocument
        Get
            Return Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.GetAcadDocument()
        End Get
    End Property

    ''' <summary>
    ''' Captured once when the form is constructed, not on each use like ThisDrawing.
    ''' </summary>
    Dim idDocument As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
    Dim idEditor As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Database = HostApplicationServices.WorkingDatabase

    ''' <summary>
    ''' Set only by Load from the first four characters of the current layer name; idGetEntity_Click
    ''' checks picked layers against it, so the object list loaded for this group stays valid.
    ''' </summary>
    Dim idActiveLayerGroupName As Object
    ''' <summary>
    ''' Prefix before the first "-", replaced on each pick and used by idRenameOK_Click as the start
    ''' of the new name.
    ''' </summary>
    Dim idActiveLayerName As Object
    Dim idActiveLayerNameAdd As Object
    ''' <summary>
    ''' Base name of the object list file in the estimate-name folder, chosen by group in the Select
    ''' Case below.
    ''' </summary>
    Dim idCountFileName As String
#End Region

    Private Sub idObjectLayerRenameDia_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Each split and file step relies on Resume Next: a failing statement is skipped and its
        ' target keeps its earlier value.
        On Error Resume Next

        ' The completed marker stays hidden and renaming stays disabled until a region or object
        ' is chosen from a list.
        idCompleteButton.Visible = False

        idRenameOK.Enabled = False

        Dim idActiveLayerFullName As Object
        idActiveLayerFullName = ThisDrawing.ActiveLayer.Name
        idActiveLayerGroupName = Strings.Left(idActiveLayerFullName, 4)
        ' The current layer name is split as group-name-region-object: "Z_門扇01-客廳-木門" gives group
        ' "Z_門扇", name "Z_門扇01", region "客廳", object "木門". With no "-", Left gets length -1 and
        ' throws, so under Resume Next the assignment is skipped and the full name set first is kept.
        idActiveLayerName = idActiveLayerFullName
        idActiveLayerName = Strings.Left(idActiveLayerFullName, InStr(idActiveLayerFullName, "-") - 1)
        idActiveLayerNameAdd = Mid(idActiveLayerFullName, InStr(idActiveLayerFullName, "-") + 1)
        Dim idActiveLayerNameAddHead As Object
        Dim idActiveLayerNameAddTail As Object
        ' Head and tail are the parts before and after the second "-". With only one "-", as in
        ' "Z_門扇01-客廳", the tail's InStr is 0, so the tail is the whole remainder "客廳", and the
        ' head's Left throws and is skipped, leaving it Nothing.
        idActiveLayerNameAddTail = Mid(idActiveLayerNameAdd, InStr(idActiveLayerNameAdd, "-") + 1)
        idActiveLayerNameAddHead = Strings.Left(idActiveLayerNameAdd, InStr(idActiveLayerNameAdd, "-") - 1)

        idActiveLayerNameShowLabel.Text = idActiveLayerFullName
        idActiveLayerNameLabel.Text = idActiveLayerName

        ' A four-character name is a bare group such as "Z_門扇". It has no "-", so the tail falls
        ' back to the whole name, and this check keeps it out of the object box.
        If Len(idActiveLayerFullName) <> 4 Then
            idObjectComboBox.Text = idActiveLayerNameAddTail
        End If

        idRegionComboBox.Text = idActiveLayerNameAddHead

        ' An unknown group closes the dialog from inside Load, so no list files are read.
        Select Case idActiveLayerGroupName
            Case "Z_牆柱"
                idCountFileName = "A01_結構牆柱"
                Me.Text = "draleLia室內設計師 專業版 - 編輯 結構牆柱 的【物件名稱圖層】"
            Case "Z_隔間"
                idCountFileName = "A02_隔間牆"
                Me.Text = "draleLia室內設計師 專業版 - 編輯 隔間牆 的【物件名稱圖層】"
            Case "Z_設施"
                idCountFileName = "A03_結構設施"
                Me.Text = "draleLia室內設計師 專業版 - 編輯 結構設施 的【物件名稱圖層】"
            Case "Z_樓梯"
                idCountFileName = "A04_電梯樓梯"
                Me.Text = "draleLia室內設計師 專業版 - 編輯 電梯樓梯 的【物件名稱圖層】"
            Case "Z_牆台"
                idCountFileName = "A05_屋簷牆面"
                Me.Text = "draleLia室內設計師 專業版 - 編輯 屋簷牆面 的【物件名稱圖層】"
            Case "Z_門扇"
                idCountFileName = "A06_門扇"
                Me.Text = "draleLia室內設計師 專業版 - 編輯 門扇 的【物件名稱圖層】"
            Case "Z_窗戶"
                idCountFileName = "A07_窗戶"
                Me.Text = "draleLia室內設計師 專業版 - 編輯 窗戶 的【物件名稱圖層】"
            Case "Z_樑柱"
                idCountFileName = "A08_樑柱造型"
                Me.Text = "draleLia室內設計師 專業版 - 編輯 樑柱造型 的【物件名稱圖層】"
            Case "Z_壁面"
                idCountFileName = "A09_壁面造型"
                Me.Text = "draleLia室內設計師 專業版 - 編輯 壁面造型 的【物件名稱圖層】"
            Case "Z_固定"
                idCountFileName = "A10_固定傢俱"
                Me.Text = "draleLia室內設計師 專業版 - 編輯 固定傢俱 的【物件名稱圖層】"
            Case "Z_系統"
                idCountFileName = "A11_系統傢俱"
                Me.Text = "draleLia室內設計師 專業版 - 編輯 系統傢俱 的【物件名稱圖層】"
            Case "Z_活動"
                idCountFileName = "A12_活動傢俱"
                Me.Text = "draleLia室內設計師 專業版 - 編輯 活動傢俱 的【物件名稱圖層】"
            Case "Z_辦公"
                idCountFileName = "A13_辦公傢俱"
                Me.Text = "draleLia室內設計師 專業版 - 編輯 辦公傢俱 的【物件名稱圖層】"
            Case "Z_飾品"
                idCountFileName = "A14_飾品器材"
                Me.Text = "draleLia室內設計師 專業版 - 編輯 飾品器材 的【物件名稱圖層】"
            Case "Z_裝飾"
                idCountFileName = "A15_裝飾圖案"
                Me.Text = "draleLia室內設計師 專業版 - 編輯 裝飾圖案 的【物件名稱圖層】"
            Case "Z_地坪"
                idCountFileName = "A16_地坪"
                Me.Text = "draleLia室內設計師 專業版 - 編輯 地坪 的【物件名稱圖層】"
            Case "Z_天花"
                idCountFileName = "B_天花配置"
                Me.Text = "draleLia室內設計師 專業版 - 編輯 天花配置 的【物件名稱圖層】"
            Case "Z_衛浴"
                idCountFileName = "E_衛浴設備"
                Me.Text = "draleLia室內設計師 專業版 - 編輯 衛浴設備 的【物件名稱圖層】"
            Case "Z_廚具"
                idCountFileName = "F_廚具設備"
                Me.Text = "draleLia室內設計師 專業版 - 編輯 廚具設備 的【物件名稱圖層】"
            Case "Z_燈具"
                idCountFileName = "G_燈具設備"
                Me.Text = "draleLia室內設計師 專業版 - 編輯 燈具設備 的【物件名稱圖層】"
            Case "Z_電力"
                idCountFileName = "H_電力設備"
                Me.Text = "draleLia室內設計師 專業版 - 編輯 電力設備 的【物件名稱圖層】"
            Case "Z_給水"
                idCountFileName = "I_給水設備"
                Me.Text = "draleLia室內設計師 專業版 - 編輯 給水設備 的【物件名稱圖層】"
            Case "Z_空調"
                idCountFileName = "J_空調設備"
                Me.Text = "draleLia室內設計師 專業版 - 編輯 空調設備 的【物件名稱圖層】"
            Case "Z_消防"
                idCountFileName = "K_消防設備"
                Me.Text = "draleLia室內設計師 專業版 - 編輯 消防設備 的【物件名稱圖層】"
            Case "Z_資訊"
                idCountFileName = "L_資訊設備"
                Me.Text = "draleLia室內設計師 專業版 - 編輯 資訊設備 的【物件名稱圖層】"
            Case "Z_保全"
                idCountFileName = "M_保全設備"
                Me.Text = "draleLia室內設計師 專業版 - 編輯 保全設備 的【物件名稱圖層】"
            Case "Z_視聽"
                idCountFileName = "N_視聽設備"
                Me.Text = "draleLia室內設計師 專業版 - 編輯 視聽設備 的【物件名稱圖層】"
            Case "Z_指標"
                idCountFileName = "O_指標設備"
                Me.Text = "draleLia室內設計師 專業版 - 編輯 指標設備 的【物件名稱圖層】"
            Case "Z_招牌"
                idCountFileName = "P_招牌設備"
                Me.Text = "draleLia室內設計師 專業版 - 編輯 招牌設備 的【物件名稱圖層】"
            Case "Z_景觀"
                idCountFileName = "R_景觀設施"
                Me.Text = "draleLia室內設計師 專業版 - 編輯 景觀設施 的【物件名稱圖層】"
            Case "Z_細部"
                idCountFileName = "YZ_立面大樣"
                Me.Text = "draleLia室內設計師 專業版 - 編輯 立面大樣 的【物件名稱圖層】"
            Case "Z_面積"
                idCountFileName = "XA_估算面積"
                Me.Text = "draleLia室內設計師 專業版 - 編輯 外部圖面面積 的【物件名稱圖層】"
            Case "Z_數量"
                idCountFileName = "XC_估算數量"
                Me.Text = "draleLia室內設計師 專業版 - 編輯 外部圖面數量 的【物件名稱圖層】"
            Case "Z_長度"
                idCountFileName = "XL_估算長度"
                Me.Text = "draleLia室內設計師 專業版 - 編輯 外部圖面長度 的【物件名稱圖層】"
            Case Else
                MsgBox("請選擇【估算項目】。", MsgBoxStyle.Critical, "draleLia室內設計師")
                Me.Close()
                Exit Sub
        End Select

        ' tempList receives the first field of 空間類別.txt, which names the region list file opened
        ' next; it stays empty if that file cannot be opened.
        Dim tempList As String = ""
        Dim tempRead As String
        ' Cleared before each FileOpen so Err.Number reflects only that open, not an error skipped
        ' during the splitting above.
        Err.Clear()
        FileOpen(1, "C:\室內設計中心\估算名稱\空間類別.txt", Microsoft.VisualBasic.OpenMode.Input)
        If Err.Number <> 0 Then
            idRegionNameLabel.Text = ""
        Else
            Input(1, tempList)
            idRegionNameLabel.Text = Replace(tempList, "Z_", "")
        End If
        ' File number 1 is closed after every attempt, even a failed open, so the next FileOpen
        ' can reuse it.
        FileClose(1)

        tempRead = ""
        Err.Clear()
        FileOpen(1, "C:\室內設計中心\估算名稱\" & tempList & ".txt", Microsoft.VisualBasic.OpenMode.Input)
        If Err.Number <> 0 Then
            ' A missing list still gives the combo one blank item.
            idRegionComboBox.Items.Add("")
        Else
            ' Each field read becomes one item, in file order, with duplicates kept.
            Do While Not EOF(1)
                Input(1, tempRead)
                idRegionComboBox.Items.Add(tempRead)
            Loop
        End If
        FileClose(1)

        Err.Clear()
        FileOpen(1, "C:\室內設計中心\估算名稱\" & idCountFileName & ".txt", Microsoft.VisualBasic.OpenMode.Input)
        If Err.Number <> 0 Then
            idObjectComboBox.Items.Add("")
        Else
            Do While Not EOF(1)
                Input(1, tempRead)
                idObjectComboBox.Items.Add(tempRead)
            Loop
        End If
        FileClose(1)
    End Sub

    Private Sub idGetEntity_Click(sender As System.Object, e As System.EventArgs) Handles idGetEntity.Click
        On Error Resume Next

        idCompleteButton.Visible = False

        idRenameOK.Enabled = False

        ' Hidden so the user can pick in the drawing; every exit path below calls Me.Show to bring
        ' the dialog back.
        Me.Hide()

        Dim idPickedLayerName As Object = Nothing
        Do
            Dim acadMText As AcadEntity = Nothing
            Dim acadMTextPoint As Object = Nothing
            ThisDrawing.Utility.GetEntity(acadMText, acadMTextPoint, vbCrLf & "選取要附加估算圖層名稱的物件：")
            ' An empty ObjectName counts as no usable pick: Retry loops for another pick, while
            ' Cancel restores the dialog and leaves the current layer unchanged.
            If acadMText.ObjectName = "" Then
                If MsgBox("請選取要編輯【物件名稱圖層】的物件？", MsgBoxStyle.RetryCancel + MsgBoxStyle.Question, "draleLia室內設計師") = MsgBoxResult.Cancel Then
                    Me.Show()
                    Exit Sub
                End If
            Else
                idPickedLayerName = acadMText.Layer
                Dim idActiveLayerGroup As Object
                idActiveLayerGroup = Strings.Left(idPickedLayerName, 4)

                ' Only an object on a layer of the loaded group is accepted, because the title and
                ' object list belong to that group. For example, with group "Z_門扇", a layer named
                ' "Z_窗戶01-客廳-鋁窗" is refused.
                If idActiveLayerGroupName <> idActiveLayerGroup Then
                    If MsgBox("請選取要編輯【物件名稱圖層】的物件？", MsgBoxStyle.RetryCancel + MsgBoxStyle.Question, "draleLia室內設計師") = MsgBoxResult.Cancel Then
                        Me.Show()
                        Exit Sub
                    End If
                Else
                    Exit Do
                End If
            End If
        Loop

        ' Set to the full picked name first, so if that name has no "-" and the Left below throws,
        ' the full name remains the prefix.
        idActiveLayerName = idPickedLayerName
        ' Making the picked layer current is what directs the later rename to it.
        Dim activeLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer = ThisDrawing.Layers.Add(idActiveLayerName)
        ThisDrawing.ActiveLayer = activeLayer

        Dim idActiveLayerFullName As Object
        idActiveLayerFullName = ThisDrawing.ActiveLayer.Name
        ' Same split as Load but without the four-character check, so a bare group name such as
        ' "Z_門扇" lands in the object box as well.
        idActiveLayerName = Strings.Left(idActiveLayerFullName, InStr(idActiveLayerFullName, "-") - 1)
        idActiveLayerNameAdd = Mid(idActiveLayerFullName, InStr(idActiveLayerFullName, "-") + 1)
        Dim idActiveLayerNameAddHead As Object
        Dim idActiveLayerNameAddTail As Object
        idActiveLayerNameAddTail = Mid(idActiveLayerNameAdd, InStr(idActiveLayerNameAdd, "-") + 1)
        idActiveLayerNameAddHead = Strings.Left(idActiveLayerNameAdd, InStr(idActiveLayerNameAdd, "-") - 1)

        idActiveLayerNameShowLabel.Text = idActiveLayerFullName
        idActiveLayerNameLabel.Text = idActiveLayerName
        idObjectComboBox.Text = idActiveLayerNameAddTail
        idRegionComboBox.Text = idActiveLayerNameAddHead

        Me.Show()
    End Sub

    Private Sub idRegionComboBox_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles idRegionComboBox.SelectedIndexChanged
        On Error Resume Next

        ' A new choice means the shown layer name no longer matches the combos, so the marker is
        ' hidden and renaming is enabled.
        idCompleteButton.Visible = False

        idRenameOK.Enabled = True
    End Sub

    Private Sub idObjectComboBox_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles idObjectComboBox.SelectedIndexChanged
        On Error Resume Next

        idCompleteButton.Visible = False

        idRenameOK.Enabled = True
    End Sub

    Private Sub idRenameOK_Click(sender As System.Object, e As System.EventArgs) Handles idRenameOK.Click
        On Error Resume Next

        ' Cleared so only a failure of the rename itself is caught; any such failure is reported
        ' as a duplicate name.
        Err.Clear()
        ' For example, prefix "Z_門扇01" with region 主臥 and object 木門 gives "Z_門扇01-主臥-木門"; the
        ' prefix itself is never changed here.
        ThisDrawing.ActiveLayer.Name = idActiveLayerName & "-" & idRegionComboBox.Text & "-" & idObjectComboBox.Text

        If Err.Number <> 0 Then
            MsgBox("物件名稱圖層【" & idActiveLayerName & "-" & idRegionComboBox.Text & "-" & idObjectComboBox.Text & "】已經存在！" & vbCrLf & " " & vbCrLf & "圖面無法建立相同的【物件名稱圖層】。", MsgBoxStyle.Critical, "draleLia室內設計師")
        Else
            ' Read back from the layer so the label shows the name actually stored.
            idActiveLayerNameShowLabel.Text = ThisDrawing.ActiveLayer.Name

            idCompleteButton.Visible = True

            ' Stays disabled until another list choice, so the same rename is not submitted twice.
            idRenameOK.Enabled = False

            ' Regenerating the active viewport refreshes the display after the layer rename.
            ThisDrawing.Regen(AcRegenType.acActiveViewport)
        End If
    End Sub

    Private Sub idQuit_Click(sender As System.Object, e As System.EventArgs) Handles idQuit.Click
        On Error Resume Next

        ' Each rename was applied to the drawing when it succeeded, so closing leaves those
        ' renames in place.
        Me.Close()
    End Sub

End Class
