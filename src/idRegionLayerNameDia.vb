' Builds a layer for a named region under the current estimate category, creates a region at a
' picked point and labels it with area, perimeter and wall figures. Load reads the active layer's
' name prefix to pick the category. It then fills the labels, the region-name list and the wall
' height from text files. The wall-height box writes each valid value back to its file. OK renames
' the active layer, hides the form for a point pick, runs BOUNDARY and stacks seven text lines
' under the point. Quit switches to the group layer and deletes the layer name that OK stored.
Imports System
Imports System.Windows.Forms
Imports System.Math
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.EditorInput
Imports Acad = Autodesk.AutoCAD.Interop
Imports AcadApp = Autodesk.AutoCAD.ApplicationServices.Core.Application
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry

Public Class idRegionLayerNameDia
    Dim idDocument As Document = AcadApp.DocumentManager.MdiActiveDocument
    Dim idEditor As Editor = AcadApp.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Database = HostApplicationServices.WorkingDatabase

    ''' <summary>
    ''' Set on load from the active layer name. OK builds the work layer name from
    ''' idActiveLayerName, and Quit switches back to the layer named by idActiveLayerGroupName.
    ''' </summary>
    Dim idActiveLayerGroupName
    Dim idActiveLayerName
    Dim idRegionName As String
    Dim idWorkLayerName
    Dim idWallHeightValue As Single

    Public ReadOnly Property ThisDrawing() As Acad.AcadDocument
        Get
            Return AcadApp.DocumentManager.MdiActiveDocument.GetAcadDocument()
        End Get
    End Property

    Private Sub idRegionLayerNameDia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        Dim idAname
        idAname = ThisDrawing.ActiveLayer.Name
        ' Left counts characters, so an active layer named "Z_結構-01-A" gives group "Z_結構" and
        ' layer name "Z_結構-01".
        idActiveLayerGroupName = Strings.Left(idAname, 4)
        idActiveLayerName = Strings.Left(idAname, 7)
        idActiveLayerNameLabel.Text = idActiveLayerName
        Select Case idActiveLayerGroupName
            Case "Z_結構"
                Me.Text = "draleLia室內設計師 專業版 - 建立【結構面積】 的區域名稱圖層"
            Case "Z_施作"
                Me.Text = "draleLia室內設計師 專業版 - 建立【施作面積】 的區域名稱圖層"
            Case "Z_自定"
                Me.Text = "draleLia室內設計師 專業版 - 建立【自定面積】 的區域名稱圖層"
            Case "Z_面積"
                Me.Text = "draleLia室內設計師 專業版 - 建立【外部圖面面積】的區域名稱圖層"
            ' Any other prefix means no estimate category layer is active, so the dialog closes
            ' before reading any file.
            Case Else
                MsgBox("請選擇【估算項目】。", vbCritical, "draleLia室內設計師")
                Me.Close()
                Exit Sub
        End Select
        Err.Clear()
        ' The first value in this file is the region name. That name selects the list file read
        ' next, and its "Z_" is removed only for the label.
        FileOpen(1, "C:\室內設計中心\估算名稱\空間類別.txt", Microsoft.VisualBasic.OpenMode.Input)
        If Err.Number <> 0 Then
            idRegionNameLabel.Text = ""
        Else
            Input(1, idRegionName)
            idRegionNameLabel.Text = Replace(idRegionName, "Z_", "")
        End If
        FileClose(1)
        Dim idRegionNameData As String
        idRegionNameData = ""
        Err.Clear()
        FileOpen(1, "C:\室內設計中心\估算名稱\" & idRegionName & ".txt", Microsoft.VisualBasic.OpenMode.Input)
        If Err.Number <> 0 Then
            idRegionComboBox.Items.Add("")
        Else
            ' Each value read becomes one list entry. A missing list file leaves a single blank
            ' entry instead.
            Do While Not EOF(1)
                Input(1, idRegionNameData)
                idRegionComboBox.Items.Add(idRegionNameData)
            Loop
        End If
        FileClose(1)

        Err.Clear()
        FileOpen(1, "C:\室內設計中心\估算名稱\空間牆高.txt", Microsoft.VisualBasic.OpenMode.Input)
        If Err.Number <> 0 Then
            idWallHeightTextBox.Text = ""
        Else
            Input(1, idWallHeightValue)
            idWallHeightTextBox.Text = idWallHeightValue
        End If
        FileClose(1)
    End Sub

    Private Sub idRegionComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles idRegionComboBox.SelectedIndexChanged
        On Error Resume Next
    End Sub

    Private Sub idWallHeightTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles idWallHeightTextBox.KeyPress
        On Error Resume Next
        ' Only digits, the decimal point and control keys such as Backspace reach the box.
        If InStr("1234567890.", Chr(AscW(e.KeyChar))) = 0 And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub idWallHeightTextBox_TextChanged(sender As Object, e As EventArgs) Handles idWallHeightTextBox.TextChanged
        On Error Resume Next
        If Not IsNumeric(idWallHeightTextBox.Text) Then Exit Sub
        ' The text is converted to a number for this comparison, so zero or a negative value
        ' clears the box with a warning.
        If idWallHeightTextBox.Text <= 0 Then
            idWallHeightTextBox.Text = ""
            MsgBox("牆高不可小於 0。", vbCritical, "draleLia室內設計師")
        Else
            idWallHeightValue = idWallHeightTextBox.Text
            ' The height is saved on every valid change, so the next load preloads it.
            FileOpen(1, "C:\室內設計中心\估算名稱\空間牆高.txt", Microsoft.VisualBasic.OpenMode.Output)
            Print(1, idWallHeightValue)
            FileClose(1)
        End If
    End Sub

    Private Sub idRegionNameOK_Click(sender As Object, e As EventArgs) Handles idRegionNameOK.Click
        On Error Resume Next
        Err.Clear()
        ' Renaming fails when a layer with that name already exists. The error is caught by the
        ' check below and leaves the layer unchanged.
        ThisDrawing.ActiveLayer.Name = idActiveLayerName & "-" & idRegionComboBox.Text
        If Err.Number <> 0 Then
            MsgBox("區域名稱圖層【" & idActiveLayerName & "-" & idRegionComboBox.Text & "】已經存在！" & vbNewLine & " " & vbNewLine & "圖面無法建立相同的【區域名稱圖層】。", vbCritical, "draleLia室內設計師")
        Else
            idWorkLayerName = idActiveLayerName & "-" & idRegionComboBox.Text
            Me.Hide()
'指定區域名稱圖層號碼
            Dim idPoint As Object
            Dim idCurrentLayer As String
            idCurrentLayer = ThisDrawing.ActiveLayer.Name
            idPoint = ThisDrawing.Utility.GetPoint(, vbNewLine & "區域名稱圖層【" & idCurrentLayer & "】" & vbNewLine & "指定建立【面域】區域與標示「面積」的位置：")
'確實這個指定位置是位在【封閉區域】
            Dim idPoint2 As Object
            Dim idEnt As Acad.Common.AcadEntity
            Dim idEntObj As Object
            idPoint2 = idPoint(0) & "," & idPoint(1)
            idEnt = Nothing
            idEntObj = Nothing
            ' Keeps the id of the last model-space entity before BOUNDARY runs, so that a newly
            ' appended object can be detected afterwards.
            For Each idEnt In ThisDrawing.ModelSpace
                idEntObj = idEnt.ObjectID
            Next
            ' With HPBOUND at 0, BOUNDARY creates a region rather than a polyline.
            ThisDrawing.SetVariable("HPBOUND", CShort(0))
            ThisDrawing.SendCommand("_-boundary" & vbCr & idPoint2 & vbCr & vbCr)
            Dim idEntObj2 As Object
            idEntObj2 = Nothing
            For Each idEnt In ThisDrawing.ModelSpace
                idEntObj2 = idEnt.ObjectID
            Next

            ' After the loop, idEnt still holds the last entity. The pick is rejected unless a new
            ' last entity exists and it is a region.
            If idEntObj2 = idEntObj Or idEnt.ObjectName <> "AcDbRegion" Then
                MsgBox("指定的空間不是〔封閉區域〕，無法建立【面域】區域。", vbCritical, "draleLia室內設計師")
                Me.Show()
                Exit Sub
            End If
'指定文字大小

            Dim idFontHigh As Integer
            Dim idFontWide As Integer
            Err.Clear()
            FileOpen(1, "C:\室內設計中心\估算名稱\空間字型.txt", Microsoft.VisualBasic.OpenMode.Input)
            ' Without the font file, the text height is 18 and the extra line gap is 8.
            If Err.Number <> 0 Then
                idFontHigh = 18
                idFontWide = 8
            Else
                Input(1, idFontHigh)
                Input(1, idFontWide)
            End If
            FileClose(1)
'標示文字

            Dim idEdit1 As Object
            Dim idArea As Object
            Dim idPerimeter As Object
            ' An AutoCAD field that shows the new region's layer name, so the label follows the
            ' region if its layer changes.
            idEdit1 = "%<\AcObjProp Object(%<\_ObjId " & idEntObj2 & ">%).Layer>%"
            idArea = CObj(idEnt).Area
            idPerimeter = CObj(idEnt).Perimeter
            Dim idAreaPing As Object
            Dim idAreaSqMeter As Object
            Dim idPeriMeterText As Object
            Dim idWallHeight As Object
            Dim idWallArea As Object
            Dim idWallAreaPing As Object
            ' The same area feeds both lines. An area of 250000 shows 25.00 ㎡ and 7.72 坪.
            idAreaPing = "面積：" & FormatNumber(idArea / 32400, 2) & " 坪"
            idAreaSqMeter = "面積：" & FormatNumber(idArea / 10000, 2) & " ㎡"
            idPeriMeterText = "周長：" & FormatNumber(idPerimeter / 100, 2) & " 公尺"
            idWallHeight = "牆高：" & idWallHeightValue & " 公尺"
            ' The wall-height value multiplies the perimeter. A height of 3 and a perimeter of
            ' 2000 give 60.00 ㎡ here and 18.52 坪 on the next line.
            idWallArea = "牆面：" & FormatNumber((idWallHeightValue * idPerimeter) / 100, 2) & " ㎡"
            idWallAreaPing = "牆面：" & FormatNumber((idWallHeightValue * idPerimeter) / 324, 2) & " 坪"
            Dim idText As Acad.Common.AcadText
            idText = Nothing
            idText = ThisDrawing.ModelSpace.AddText(idEdit1, idPoint, idFontHigh)
            ' Each line moves down by the height plus width plus 4. With the default values that
            ' is 30 drawing units per line.
            idPoint(1) = idPoint(1) - idFontHigh - idFontWide - 4
            idText = ThisDrawing.ModelSpace.AddText(idAreaPing, idPoint, idFontHigh)
            idPoint(1) = idPoint(1) - idFontHigh - idFontWide - 4
            idText = ThisDrawing.ModelSpace.AddText(idAreaSqMeter, idPoint, idFontHigh)
            idPoint(1) = idPoint(1) - idFontHigh - idFontWide - 4
            idText = ThisDrawing.ModelSpace.AddText(idPeriMeterText, idPoint, idFontHigh)
            idPoint(1) = idPoint(1) - idFontHigh - idFontWide - 4
            idText = ThisDrawing.ModelSpace.AddText(idWallHeight, idPoint, idFontHigh)
            idPoint(1) = idPoint(1) - idFontHigh - idFontWide - 4
            idText = ThisDrawing.ModelSpace.AddText(idWallArea, idPoint, idFontHigh)
            idPoint(1) = idPoint(1) - idFontHigh - idFontWide - 4
            idText = ThisDrawing.ModelSpace.AddText(idWallAreaPing, idPoint, idFontHigh)
            Me.Close()
        End If
    End Sub
    Private Sub idQuit_Click(sender As Object, e As EventArgs) Handles idQuit.Click
        On Error Resume Next
        ' Switches back to the group layer first, because the work layer cannot be deleted while
        ' it is the active one.
        ThisDrawing.ActiveLayer = ThisDrawing.Layers.Item(idActiveLayerGroupName)
        ThisDrawing.Layers.Item(idWorkLayerName).Delete()
        Me.Close()
    End Sub
End Class
