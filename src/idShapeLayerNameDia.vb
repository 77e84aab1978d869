' Dialog that builds a layer name from the active layer's prefix plus a chosen region and object,
' renames the active layer to it, then places a text label in model space that shows the layer's
' name. Load picks the object list from the layer's 4-character group prefix and fills both combo
' boxes from text files. The OK click depends on the values Load stored in idActiveLayerName and
' idActiveLayerGroupName. Every handler runs under On Error Resume Next, so failures are detected
' by checking Err.Number after each risky call.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput

Public Class idShapeLayerNameDia

    ''' <summary>
    ''' These are captured once, when the form is constructed, from the document active at that
    ''' moment.
    ''' </summary>
    Dim idDocument As Document = Core.Application.DocumentManager.MdiActiveDocument
    Dim idEditor As Editor = Core.Application.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Database = HostApplicationServices.WorkingDatabase

    ''' <summary>
    ''' Both hold prefixes of the active layer name. For a layer "S_牆柱-AB-X", the group is "S_牆柱" (4
    ''' characters) and the name is "S_牆柱-AB" (7 characters). Left returns the whole string when it
    ''' is shorter.
    ''' </summary>
    Dim idActiveLayerGroupName, idActiveLayerName As Object
    Dim idShapeFileName As String

    Public ReadOnly Property ThisDrawing As Autodesk.AutoCAD.Interop.AcadDocument
        Get
            Return Core.Application.DocumentManager.MdiActiveDocument.GetAcadDocument
        End Get
    End Property

    Private Sub idShapeLayerNameDia_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        On Error Resume Next

        Dim idLayerName As Object = ThisDrawing.ActiveLayer.Name
        idActiveLayerGroupName = Strings.Left(idLayerName, 4)
        idActiveLayerName = Strings.Left(idLayerName, 7)
        idActiveLayerNameLabel.Text = idActiveLayerName

        ' The group prefix chooses which object list file is loaded and sets the form title. Any
        ' other prefix closes the dialog before anything is read.
        Select Case idActiveLayerGroupName

            Case "S_牆柱"
                idShapeFileName = "Shape_空間牆柱"
                Me.Text = "draleLia室內設計師 專業版 - 建立【空間牆柱】的外形名稱"
            Case "S_門窗"
                idShapeFileName = "Shape_門窗樓梯"
                Me.Text = "draleLia室內設計師 專業版 - 建立【門窗樓梯】的外形名稱"
            Case "S_固定"
                idShapeFileName = "Shape_固定造型"
                Me.Text = "draleLia室內設計師 專業版 - 建立【固定造型】的外形名稱"
            Case "S_天花"
                idShapeFileName = "Shape_天花造型"
                Me.Text = "draleLia室內設計師 專業版 - 建立【天花造型】的外形名稱"
            Case "S_燈具"
                idShapeFileName = "Shape_燈具照明"
                Me.Text = "draleLia室內設計師 專業版 - 建立【燈具照明】的外形名稱"
            Case "S_傢俱"
                idShapeFileName = "Shape_傢俱配置"
                Me.Text = "draleLia室內設計師 專業版 - 建立【傢俱配置】的外形名稱"
            Case "S_地坪"
                idShapeFileName = "Shape_地坪圖案"
                Me.Text = "draleLia室內設計師 專業版 - 建立【地坪圖案】的外形名稱"
            Case "S_設備"
                idShapeFileName = "Shape_設備配置"
                Me.Text = "draleLia室內設計師 專業版 - 建立【設備配置】的外形名稱"
            Case "S_景觀"
                idShapeFileName = "Shape_景觀設施"
                Me.Text = "draleLia室內設計師 專業版 - 建立【景觀設施】的外形名稱"
            Case "S_造型"
                idShapeFileName = "Shape_立面造型"
                Me.Text = "draleLia室內設計師 專業版 - 建立【立面造型】的外形名稱"

            Case Else
                MsgBox("請選擇【外形項目】。", MsgBoxStyle.Critical, "draleLia室內設計師")
                Me.Close()
                Exit Sub

        End Select

        Dim idTempText1 As String

        idTempText1 = ""

        ' Err is cleared first so the check after FileOpen reflects only that call.
        Err.Clear()

        FileOpen(1, "C:\室內設計中心\估算名稱\空間類別.txt", Microsoft.VisualBasic.OpenMode.Input)

        If Err.Number <> 0 Then
            idRegionNameLabel.Text = ""
        Else
            ' Only the first entry is read. The raw value, including any "Z_", names the region
            ' list file opened next. The label shows it with "Z_" removed.
            Input(1, idTempText1)
            idRegionNameLabel.Text = Replace(idTempText1, "Z_", "")
        End If

        FileClose(1)

        Dim idTempText As String

        idTempText = ""
        Err.Clear()

        FileOpen(1, "C:\室內設計中心\估算名稱\" & idTempText1 & ".txt", Microsoft.VisualBasic.OpenMode.Input)

        If Err.Number <> 0 Then
            ' A missing list still gives the combo box one empty choice.
            idRegionComboBox.Items.Add("")
        Else
            Do Until EOF(1)
                Input(1, idTempText)
                idRegionComboBox.Items.Add(idTempText)
            Loop
        End If

        FileClose(1)
        Err.Clear()

        FileOpen(1, "C:\室內設計中心\估算名稱\" & idShapeFileName & ".txt", Microsoft.VisualBasic.OpenMode.Input)

        If Err.Number <> 0 Then
            idObjectComboBox.Items.Add("")
        Else
            Do Until EOF(1)
                Input(1, idTempText)
                idObjectComboBox.Items.Add(idTempText)
            Loop
        End If

        FileClose(1)

    End Sub

    Private Sub idRegionComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles idRegionComboBox.SelectedIndexChanged
        On Error Resume Next
    End Sub

    Private Sub idObjectComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles idObjectComboBox.SelectedIndexChanged
        On Error Resume Next
    End Sub

    Private Sub idLayerNameOK_Click(sender As Object, e As EventArgs) Handles idLayerNameOK.Click
        On Error Resume Next
        Err.Clear()

        ' The new name joins the 7-character prefix, the region text and the object text with
        ' hyphens. The rename raising an error is treated as a duplicate name, and the dialog
        ' stays open so the user can change a selection.
        ThisDrawing.ActiveLayer.Name = idActiveLayerName & "-" & idRegionComboBox.Text & "-" & idObjectComboBox.Text

        If Err.Number <> 0 Then

            MsgBox("建立外形名稱【" & idActiveLayerName & "-" & idRegionComboBox.Text & "-" & idObjectComboBox.Text & "】已經存在！" & vbNewLine & " " & vbNewLine & "圖面無法建立相同的【建立外形名稱】。", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub

        End If

        Me.Hide()

        Dim idFontNumber As Integer
        Dim idFontWidth As Integer

        Err.Clear()

        FileOpen(1, "C:\室內設計中心\估算名稱\物件字型.txt", Microsoft.VisualBasic.OpenMode.Input)

        If Err.Number <> 0 Then
            ' These defaults apply when the font settings file cannot be opened. idFontNumber
            ' becomes the text height.
            idFontNumber = 18
            idFontWidth = 8
        Else
            Input(1, idFontNumber)
            Input(1, idFontWidth)
        End If

        FileClose(1)

        Dim idLayerName As Object
        Dim idLayerID As Object

        idLayerName = ThisDrawing.ActiveLayer.Name
        idLayerID = ThisDrawing.ActiveLayer.ObjectID

        Dim idPoint As Object = ThisDrawing.Utility.GetPoint(, vbNewLine & "建立外形名稱【" & idLayerName & "】" & vbNewLine & "指定建立【建立外形名稱】位置：")
        ' This builds an AutoCAD field expression that refers to the layer's object ID. Because of
        ' that, the placed text keeps showing the layer's current name after later renames, and
        ' the regen refreshes its display.
        Dim idContents As Object = "%<\AcObjProp Object(%<\_ObjId " & idLayerID & ">%).Name>%"

        Dim idShapeName As Autodesk.AutoCAD.Interop.Common.AcadText = Nothing

        idShapeName = ThisDrawing.ModelSpace.AddText(idContents, idPoint, idFontNumber)

        Me.Close()
        ThisDrawing.Regen(False)

    End Sub

    Private Sub idQuit_Click(sender As Object, e As EventArgs) Handles idQuit.Click
        On Error Resume Next
        ' This switches the active layer to the one named by the 4-character group prefix. If no
        ' such layer exists, the error is suppressed and the active layer stays unchanged.
        ThisDrawing.ActiveLayer = ThisDrawing.Layers.Item(idActiveLayerGroupName)
        Me.Close()
    End Sub

End Class
