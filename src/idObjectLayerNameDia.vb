' Dialog for naming a layer after a drawing object. On load it takes the active layer's name and
' maps its first four characters to an object list file and a window title. It then fills a region
' combo box and an object combo box from text files in a fixed folder. Confirming renames the
' active layer to its seven-character prefix joined by hyphens with the chosen region and object,
' then places model-space text showing that layer's name at a picked point. Quitting makes the
' layer named by the four-character prefix active. All handlers run under On Error Resume Next, so
' a failure is caught only where Err.Number is tested.
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices

Public Class idObjectLayerNameDia
    ''' <summary>
    ''' Fetches the COM document of whichever drawing is active at each access, so each use sees
    ''' that drawing's current active layer.
    ''' </summary>
    Public ReadOnly Property ThisDrawing() As AcadDocument
        Get
            Return Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.GetAcadDocument()
        End Get
    End Property
    Dim idDocument As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
    Dim idEditor As Autodesk.AutoCAD.EditorInput.Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Autodesk.AutoCAD.DatabaseServices.Database = HostApplicationServices.WorkingDatabase
    ''' <summary>
    ''' Object-typed because they hold the layer name and the results of Left; set in Load and read
    ''' by both button handlers.
    ''' </summary>
    Dim idActiveLayerGroupName, idActiveLayerName As Object
    Dim idCountFileName, idRegionName As String
    Private Sub idObjectLayerNameDia_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next

        idActiveLayerName = ThisDrawing.ActiveLayer.Name
        ' For a layer named Z_牆柱ABC-D, Left 4 gives Z_牆柱 for the category lookup and Left 7 gives
        ' Z_牆柱ABC as the prefix; a name shorter than seven characters is returned whole.
        idActiveLayerGroupName = Microsoft.VisualBasic.Left(idActiveLayerName, 4)
        idActiveLayerName = Microsoft.VisualBasic.Left(idActiveLayerName, 7)
        idActiveLayerNameLabel.Text = idActiveLayerName

        ' Each recognised group sets the object list file and the window title; any other group
        ' closes the dialog before any file is read.
        Select Case idActiveLayerGroupName
            Case "Z_牆柱" : idCountFileName = "A01_結構牆柱" : Me.Text = "draleLia室內設計師 專業版 - 建立【結構牆柱】的物件名稱圖層"
            Case "Z_隔間" : idCountFileName = "A02_隔間牆" : Me.Text = "draleLia室內設計師 專業版 - 建立【 隔間牆】的物件名稱圖層"
            Case "Z_設施" : idCountFileName = "A03_結構設施" : Me.Text = "draleLia室內設計師 專業版 - 建立【 結構設施】的物件名稱圖層"
            Case "Z_樓梯" : idCountFileName = "A04_電梯樓梯" : Me.Text = "draleLia室內設計師 專業版 - 建立【 電梯樓梯】的物件名稱圖層"
            Case "Z_牆台" : idCountFileName = "A05_屋簷牆面" : Me.Text = "draleLia室內設計師 專業版 - 建立【 屋簷牆面】的物件名稱圖層"
            Case "Z_門扇" : idCountFileName = "A06_門扇" : Me.Text = "draleLia室內設計師 專業版 - 建立【 門扇】的物件名稱圖層"
            Case "Z_窗戶" : idCountFileName = "A07_窗戶" : Me.Text = "draleLia室內設計師 專業版 - 建立【 窗戶】的物件名稱圖層"
            Case "Z_樑柱" : idCountFileName = "A08_樑柱造型" : Me.Text = "draleLia室內設計師 專業版 - 建立【 樑柱造型】的物件名稱圖層"
            Case "Z_壁面" : idCountFileName = "A09_壁面造型" : Me.Text = "draleLia室內設計師 專業版 - 建立【 壁面造型】的物件名稱圖層"
            Case "Z_固定" : idCountFileName = "A10_固定傢俱" : Me.Text = "draleLia室內設計師 專業版 - 建立【 固定傢俱】的物件名稱圖層"
            Case "Z_系統" : idCountFileName = "A11_系統傢俱" : Me.Text = "draleLia室內設計師 專業版 - 建立【 系統傢俱】的物件名稱圖層"
            Case "Z_活動" : idCountFileName = "A12_活動傢俱" : Me.Text = "draleLia室內設計師 專業版 - 建立【 活動傢俱】的物件名稱圖層"
            Case "Z_辦公" : idCountFileName = "A13_辦公傢俱" : Me.Text = "draleLia室內設計師 專業版 - 建立【 辦公傢俱】的物件名稱圖層"
            Case "Z_飾品" : idCountFileName = "A14_飾品器材" : Me.Text = "draleLia室內設計師 專業版 - 建立【 飾品器材】的物件名稱圖層"
            Case "Z_裝飾" : idCountFileName = "A15_裝飾圖案" : Me.Text = "draleLia室內設計師 專業版 - 建立【 裝飾圖案】的物件名稱圖層"
            Case "Z_地坪" : idCountFileName = "A16_地坪" : Me.Text = "draleLia室內設計師 專業版 - 建立【 地坪】的物件名稱圖層"
            Case "Z_天花" : idCountFileName = "B_天花配置" : Me.Text = "draleLia室內設計師 專業版 - 建立【 天花配置】的物件名稱圖層"
            Case "Z_衛浴" : idCountFileName = "E_衛浴設備" : Me.Text = "draleLia室內設計師 專業版 - 建立【 衛浴設備】的物件名稱圖層"
            Case "Z_廚具" : idCountFileName = "F_廚具設備" : Me.Text = "draleLia室內設計師 專業版 - 建立【 廚具設備】的物件名稱圖層"
            Case "Z_燈具" : idCountFileName = "G_燈具設備" : Me.Text = "draleLia室內設計師 專業版 - 建立【 燈具設備】的物件名稱圖層"
            Case "Z_電力" : idCountFileName = "H_電力設備" : Me.Text = "draleLia室內設計師 專業版 - 建立【 電力設備】的物件名稱圖層"
            Case "Z_給水" : idCountFileName = "I_給水設備" : Me.Text = "draleLia室內設計師 專業版 - 建立【 給水設備】的物件名稱圖層"
            Case "Z_空調" : idCountFileName = "J_空調設備" : Me.Text = "draleLia室內設計師 專業版 - 建立【 空調設備】的物件名稱圖層"
            Case "Z_消防" : idCountFileName = "K_消防設備" : Me.Text = "draleLia室內設計師 專業版 - 建立【 消防設備】的物件名稱圖層"
            Case "Z_資訊" : idCountFileName = "L_資訊設備" : Me.Text = "draleLia室內設計師 專業版 - 建立【 資訊設備】的物件名稱圖層"
            Case "Z_保全" : idCountFileName = "M_保全設備" : Me.Text = "draleLia室內設計師 專業版 - 建立【 保全設備】的物件名稱圖層"
            Case "Z_視聽" : idCountFileName = "N_視聽設備" : Me.Text = "draleLia室內設計師 專業版 - 建立【 視聽設備】的物件名稱圖層"
            Case "Z_指標" : idCountFileName = "O_指標設備" : Me.Text = "draleLia室內設計師 專業版 - 建立【 指標設備】的物件名稱圖層"
            Case "Z_招牌" : idCountFileName = "P_招牌設備" : Me.Text = "draleLia室內設計師 專業版 - 建立【 招牌設備】的物件名稱圖層"
            Case "Z_景觀" : idCountFileName = "R_景觀設施" : Me.Text = "draleLia室內設計師 專業版 - 建立【 景觀設施】的物件名稱圖層"
            Case "Z_細部" : idCountFileName = "YZ_立面大樣" : Me.Text = "draleLia室內設計師 專業版 - 建立【 立面大樣】的物件名稱圖層"
            Case "Z_數量" : idCountFileName = "XC_估算數量" : Me.Text = "draleLia室內設計師 專業版 - 建立【 外部圖面數量】的物件名稱圖層"
            Case "Z_長度" : idCountFileName = "XL_估算長度" : Me.Text = "draleLia室內設計師 專業版 - 建立【 外部圖面長度】的物件名稱圖層"
            Case Else : MsgBox("請選擇【估算項目】。", MsgBoxStyle.Critical, "draleLia室內設計師") : Me.Close() : Exit Sub
        End Select

        ' Err.Clear before each FileOpen is needed because Resume Next leaves earlier errors in
        ' Err, which would trip the following test. The first field of this file names the region
        ' list file opened next.
        Dim eng1 As String = "" : Err.Clear() : FileOpen(1, "C:\室內設計中心\估算名稱\空間類別.txt", Microsoft.VisualBasic.OpenMode.Input)
        ' On a missing file the label is blanked and reading is skipped, but FileClose still runs
        ' at the label, so file number 1 is free for the next open.
        If Err.Number <> 0 Then idRegionNameLabel.Text = "" : GoTo start
        Input(1, eng1) : idRegionNameLabel.Text = Replace(eng1, "Z_", "")
start:  FileClose(1) : Dim cht2 As String = "" : Err.Clear()
        FileOpen(1, "C:\室內設計中心\估算名稱\" & eng1 & ".txt", Microsoft.VisualBasic.OpenMode.Input)
        ' When a list file cannot be opened, one blank item is added and the loop is skipped.
        If Err.Number <> 0 Then idRegionComboBox.Items.Add("") : GoTo start2
        ' Input reads one comma- or line-delimited field at a time, so each field becomes its own
        ' combo entry.
        Do While Not EOF(1) : Input(1, cht2) : idRegionComboBox.Items.Add(cht2) : Loop
start2: FileClose(1) : Err.Clear()
        FileOpen(1, "C:\室內設計中心\估算名稱\" & idCountFileName & ".txt", Microsoft.VisualBasic.OpenMode.Input)
        If Err.Number <> 0 Then idObjectComboBox.Items.Add("") : GoTo start3
        Do While Not EOF(1) : Input(1, cht2) : idObjectComboBox.Items.Add(cht2) : Loop
start3: FileClose(1)
    End Sub
    Private Sub idRegionComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idRegionComboBox.SelectedIndexChanged
        On Error Resume Next

    End Sub
    Private Sub idObjectComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idObjectComboBox.SelectedIndexChanged
        On Error Resume Next

    End Sub
    Private Sub idLayerNameOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idLayerNameOK.Click
        On Error Resume Next
        Err.Clear()
        ' Renaming fails when a layer with the resulting name already exists; under Resume Next
        ' that shows only as a nonzero Err, hence the clear just before. On failure the dialog
        ' stays open so other values can be picked.
        ThisDrawing.ActiveLayer.Name = idActiveLayerName & "-" & idRegionComboBox.Text & "-" & idObjectComboBox.Text
        If Err.Number <> 0 Then MsgBox("物件名稱圖層【" & idActiveLayerName & "-" & idRegionComboBox.Text & "-" & idObjectComboBox.Text & "】已經存在！" & vbCrLf & " " & vbCrLf & "圖面無法建立相同的【物件名稱圖層】。", MsgBoxStyle.Critical, "draleLia室內設計師") : Exit Sub
        Me.Hide()

        ' Reads two integers from the font file; when it cannot be opened, br is 18 and bu is 8.
        ' br becomes the text height below.
        Dim br, bu As Integer : Err.Clear() : FileOpen(1, "C:\室內設計中心\估算名稱\物件字型.txt", Microsoft.VisualBasic.OpenMode.Input)
        If Err.Number <> 0 Then br = 18 : bu = 8 : GoTo start
        Input(1, br) : Input(1, bu)
start:  FileClose(1)

        Dim layername As Object = ThisDrawing.ActiveLayer.Name
        Dim layerID As Object = ThisDrawing.ActiveLayer.ObjectID
        Dim thepoint As Object = ThisDrawing.Utility.GetPoint(, (vbCrLf & "物件名稱圖層【" & layername & "】" & vbCrLf & "指定建立【物件名稱圖層】位置："))
        ' Builds an AutoCAD field expression that refers to the layer by object id and shows its
        ' Name property, so the text follows the layer's name instead of holding a fixed copy.
        Dim objectText As Object = "%<\AcObjProp Object(%<\_ObjId " & layerID & ">%).Name>%"
        Dim Text As AcadText : Text = Nothing
        Text = ThisDrawing.ModelSpace.AddText(objectText, thepoint, br)
        ' The dialog is closed first, then the active viewport is regenerated to redraw the
        ' drawing with the new text.
        Me.Close() : ThisDrawing.Regen(AcRegenType.acActiveViewport)
    End Sub
    Private Sub idQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idQuit.Click
        On Error Resume Next
        ' Looks up the layer named by the four-character prefix; if none exists, Item raises an
        ' error that Resume Next skips, so the assignment does not run and the active layer stays
        ' as it was.
        ThisDrawing.ActiveLayer = ThisDrawing.Layers.Item(idActiveLayerGroupName)
        Me.Close()
    End Sub
End Class
