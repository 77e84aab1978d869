' A dialog that names a room area and labels it in the active AutoCAD drawing. On load it fills
' its controls from text files in a fixed folder: a category name, the area names stored in the
' file named after that category, and a saved wall height. The wall height is rewritten each time
' a positive number is typed. Confirming renames the active layer to "Z_" plus the chosen name,
' asks for a point, runs the boundary command there and, if a new region appears, stacks seven
' text labels with its layer, area, perimeter and wall figures below the point.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Public Class idRegionLayerNameSingleDia
    Dim idDocument As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
    Dim idEditor As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Database = HostApplicationServices.WorkingDatabase

    ''' <summary>
    ''' Both are set on load from the active layer name: this one from its first two characters,
    ''' idActiveLayerName from its first seven. Quit makes the layer with this two-character name
    ''' active again.
    ''' </summary>
    Dim idActiveLayerGroupName
    Dim idActiveLayerName
    ''' <summary>
    ''' Holds the category read from the first file, and also names the file whose fields fill the
    ''' combo box.
    ''' </summary>
    Dim idRegionName As String

    ''' <summary>
    ''' Set only when the rename on OK succeeds, so Quit deletes only a layer this form renamed.
    ''' Otherwise it stays empty and the failing delete is ignored.
    ''' </summary>
    Dim idWorkLayerName
    Dim idWallHeightValue As Single

    ReadOnly Property ThisDrawing() As AcadDocument
        Get
            Return Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.GetAcadDocument()
        End Get
    End Property
    Private Sub idRegionLayerNameSingleDia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Errors are ignored throughout, and each file block tests Err.Number right after FileOpen
        ' to choose a fallback.
        On Error Resume Next

        Dim idCurrentLayerName = ThisDrawing.ActiveLayer.Name
        idActiveLayerGroupName = Strings.Left(idCurrentLayerName, 2)
        idActiveLayerName = Strings.Left(idCurrentLayerName, 7)
        idActiveLayerNameLabel.Text = idActiveLayerName

        '▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓
        'Inputing 在記事本宣告【空間類別】
        '▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓
        Err.Clear()
        ' Every read and write reuses file number 1, so each block closes it before the next one
        ' opens it.
        FileOpen(1, "C:\室內設計中心\估算名稱\空間類別.txt", Microsoft.VisualBasic.OpenMode.Input)
        If Err.Number <> 0 Then
            idRegionNameLabel.Text = ""
        Else
            Input(1, idRegionName)
            ' Any "Z_" is removed for display only; idRegionName keeps it and is used unchanged as
            ' the next file name.
            idRegionNameLabel.Text = Replace(idRegionName, "Z_", "")
        End If
        FileClose(1)
        '▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓
        'Inputing 在記事本宣告【區域名稱】
        '▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓
        Dim idRegionItem As String = ""
        Err.Clear()
        FileOpen(1, "C:\室內設計中心\估算名稱\" & idRegionName & ".txt", Microsoft.VisualBasic.OpenMode.Input)
        If Err.Number <> 0 Then
            ' A failed open leaves a single blank item, for example when the category file was
            ' missing and the name above is empty.
            idRegionComboBox.Items.Add("")
        Else
            ' Input reads one comma- or line-delimited field per call, so each field becomes its
            ' own combo item, in file order.
            Do Until EOF(1)
                Input(1, idRegionItem)
                idRegionComboBox.Items.Add(idRegionItem)
            Loop
        End If
        FileClose(1)

        '▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓
        'Inputing 在記事本宣告【牆高值】
        '▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓
        Err.Clear()
        FileOpen(1, "C:\室內設計中心\估算名稱\空間牆高.txt", Microsoft.VisualBasic.OpenMode.Input)
        If Err.Number <> 0 Then
            idWallHeightTextBox.Text = ""
        Else
            ' Reads back the value written by the TextChanged handler, so the last positive height
            ' entered reappears.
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

        ' Only digits, the period and control keys such as Backspace get through. Several periods
        ' can still be typed; the IsNumeric check in TextChanged then ignores the text.
        If InStr("1234567890.", Chr(AscW(e.KeyChar))) = 0 AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub idWallHeightTextBox_TextChanged(sender As Object, e As EventArgs) Handles idWallHeightTextBox.TextChanged

        On Error Resume Next

        ' Partial input such as "." is left alone until it parses as a number.
        If Not IsNumeric(idWallHeightTextBox.Text) Then Exit Sub
        ' Zero counts as invalid too: "0" clears the box and shows the warning.
        If idWallHeightTextBox.Text <= 0 Then
            idWallHeightTextBox.Text = ""
            MsgBox("牆高不可小於 0。", vbCritical, "draleLia室內設計師")
        Else
            idWallHeightValue = CSng(idWallHeightTextBox.Text)

            '▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓
            'Printing 在記事本宣告【牆高值】
            '▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓

            FileOpen(1, "C:\室內設計中心\估算名稱\空間牆高.txt", Microsoft.VisualBasic.OpenMode.Output)
            ' Output mode replaces the file, so it holds only the latest value.
            Print(1, idWallHeightValue)
            FileClose(1)
        End If
    End Sub

    Private Sub idRegionNameOK_Click(sender As Object, e As EventArgs) Handles idRegionNameOK.Click

        On Error Resume Next

            Err.Clear()
            ' The rename fails when a layer with that name already exists, and that error selects
            ' the warning branch below.
            ThisDrawing.ActiveLayer.Name = "Z_" & idRegionComboBox.Text
            If Err.Number = 0 Then idWorkLayerName = "Z_" & idRegionComboBox.Text

            If Err.Number <> 0 Then
                MsgBox("區域名稱圖層【Z_" & idRegionComboBox.Text & "】已經存在！" & vbNewLine & " " & vbNewLine & "圖面無法建立相同的【區域名稱圖層】。", vbCritical, "draleLia室內設計師")

            Else
                ' Hidden so the point can be picked in the drawing. It is shown again on failure
                ' and closed on success.
                Me.Hide()
            '********************************************************************************
            '《功能說明1》指定【閉合聚合線】取得【面積】與【周長】
            '--------------------------------------------------------------------------------
            '《功能說明2》利用   * Z_"空間類別"圖層轉活    * 選繪圖區
            '********************************************************************************

            Dim idCurrentLayerName As String = ThisDrawing.ActiveLayer.Name         '預換目前【工作圖層】
            Dim idLayerP_ As Object = ThisDrawing.Utility.GetPoint(, vbCrLf & "區域名稱圖層【" & idCurrentLayerName & "】" & vbCrLf & "指定建立【面域】區域與標示「面積」的位置：")
            ' The picked X and Y become an "x,y" string typed into the boundary command.
            Dim idPointName = idLayerP_(0) & "," & idLayerP_(1)
            Dim idPolySel As AcadEntity = Nothing
            Dim idPolyID = Nothing

            '===================================================================================
            '宣告【閉合聚合線】取得【面積】與【周長】
            '===================================================================================
            For Each idPolySel In ThisDrawing.ModelSpace
                ' After the loop idPolyID holds the ID of the last entity in model space, a
                ' snapshot taken before the boundary command adds anything.
                idPolyID = idPolySel.ObjectID
            Next

            '===================================================================================
            '變更系統變數 = "0" 設定【面域】【不顯示邊界陰影】
            '===================================================================================
            ThisDrawing.SetVariable("HPBOUND", CShort(0))

            '===================================================================================
            '使用「_-boundary」轉換【閉合聚合線】為【面域】
            '===================================================================================
            ThisDrawing.SendCommand("_-boundary" & vbCr & idPointName & vbCr & vbCr)        'boundary指令


            '===================================================================================
            '宣告【閉合聚合線】取得【面積】與【周長】
            '===================================================================================
            Dim idRegionName = Nothing
            ' This shadows the class field of the same name and ends holding the last entity's ID
            ' after the command. With HPBOUND at 0, the boundary command creates regions.
            For Each idPolySel In ThisDrawing.ModelSpace
                idRegionName = idPolySel.ObjectID
            Next

            '===================================================================================
            '判斷名稱是否是【面域】                起始--1
            '===================================================================================

            If idRegionName = idPolyID Or idPolySel.ObjectName <> "AcDbRegion" Then
                ' Reached when no new last entity appeared or the last one is not a region;
                ' idPolySel still holds that last entity from the loop.
                MsgBox("指定的空間不是〔封閉區域〕，無法建立【面域】區域。", vbCritical, "draleLia室內設計師")
                Me.Show()

            Else

                '▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓
                'Inputing 在記事本宣告【空間字型】
                '▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓
                Dim idTextSize, idTextDistance As Integer
                Err.Clear()
                FileOpen(1, "C:\室內設計中心\估算名稱\空間字型.txt", Microsoft.VisualBasic.OpenMode.Input)
                If Err.Number <> 0 Then
                    ' Without the font file, text height 18 and line gap 8 are used.
                    idTextSize = 18
                    idTextDistance = 8
                Else
                    Input(1, idTextSize)
                    Input(1, idTextDistance)
                End If
                FileClose(1)
                '**************************************************************************
                '▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓
                '以【坪----計算】
                '▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓▓
                Dim idAreaName = "%<\AcObjProp Object(%<\_ObjId " & idRegionName & ">%).Layer>%"
                ' Area and Perimeter are read late-bound from the region found above.
                Dim idArea1 As Object = CObj(idPolySel).Area
                Dim idLength1 As Object = CObj(idPolySel).Perimeter
                ' The divisors treat drawing units as centimetres: 10000 cm² per ㎡ and 32400 per
                ' 坪. An area of 3,240,000 gives 100.00 坪 and 324.00 ㎡.
                Dim idAreaText1 = "面積：" & FormatNumber(idArea1 / 32400, 2) & " 坪"
                Dim idAreaText2 = "面積：" & FormatNumber(idArea1 / 10000, 2) & " ㎡"

                ' Perimeter / 100 gives metres, e.g. 2000 → 20.00 公尺.
                Dim idLengText1 = "周長：" & FormatNumber(idLength1 / 100, 2) & " 公尺"
                Dim idWallHeightText1 = "牆高：" & idWallHeightValue & " 公尺"
                ' Height in metres times perimeter in centimetres, divided by 100, gives ㎡;
                ' divided by 324, it gives 坪. Height 3 and perimeter 2000 give 60.00 ㎡ and 18.52
                ' 坪.
                Dim idWallArearText2 = "牆面：" & FormatNumber(idWallHeightValue * idLength1 / 100, 2) & " ㎡"
                Dim idWallArearText1 = "牆面：" & FormatNumber(idWallHeightValue * idLength1 / 324, 2) & " 坪"

                Dim iMText As AcadText = Nothing
                ' The first label is a field showing the Layer property of the new region by its
                ' object ID, so it displays that region's layer name.
                iMText = ThisDrawing.ModelSpace.AddText(idAreaName, idLayerP_, idTextSize)
                ' Each later label sits lower by size plus gap plus 4; with the defaults that is
                ' 18 + 8 + 4 = 30 units per line.
                idLayerP_(1) = idLayerP_(1) - idTextSize - idTextDistance - 4
                iMText = ThisDrawing.ModelSpace.AddText(idAreaText1, idLayerP_, idTextSize)
                idLayerP_(1) = idLayerP_(1) - idTextSize - idTextDistance - 4
                iMText = ThisDrawing.ModelSpace.AddText(idAreaText2, idLayerP_, idTextSize)
                idLayerP_(1) = idLayerP_(1) - idTextSize - idTextDistance - 4
                iMText = ThisDrawing.ModelSpace.AddText(idLengText1, idLayerP_, idTextSize)
                idLayerP_(1) = idLayerP_(1) - idTextSize - idTextDistance - 4
                iMText = ThisDrawing.ModelSpace.AddText(idWallHeightText1, idLayerP_, idTextSize)
                idLayerP_(1) = idLayerP_(1) - idTextSize - idTextDistance - 4
                iMText = ThisDrawing.ModelSpace.AddText(idWallArearText2, idLayerP_, idTextSize)
                idLayerP_(1) = idLayerP_(1) - idTextSize - idTextDistance - 4
                iMText = ThisDrawing.ModelSpace.AddText(idWallArearText1, idLayerP_, idTextSize)
                ' Closing only on success ends the command; the failure branch re-shows the dialog
                ' for another try.
                Me.Close()
            End If
            '===================================================================================
            '判斷名稱是否是【面域】                結束----1
            '===================================================================================
        End If
    End Sub

    ''' <summary>
    ''' Activates the layer named by the two-character prefix saved on load, then deletes the layer
    ''' recorded in idWorkLayerName. A failing step, such as a missing layer, is skipped under On
    ''' Error Resume Next.
    ''' </summary>
    Private Sub idQuit_Click(sender As Object, e As EventArgs) Handles idQuit.Click
        On Error Resume Next

        '========================================
        '還原原來編輯之【原始工作】圖層
        '========================================
        ThisDrawing.ActiveLayer = ThisDrawing.Layers.Item(idActiveLayerGroupName)

        '========================================
        '刪除新建【Z_】圖層
        '========================================
        ThisDrawing.Layers.Item(idWorkLayerName).Delete()

        Me.Close()

    End Sub
End Class
