' Prepares the model-space drawing for drafting one class of plan element at a time. idDrawAShow
' hides every layer, resets layer "0", then reapplies colour, linetype and visibility from two
' comma-delimited text files. Each idDrawA* routine first calls idDrawAShow and then works on its
' own layers. It recolours an existing "0_原…" layer to 14 and makes a matching "0_…" layer current
' with colour 1 and its linetype. When the idDrawADC flag is True, it also sends DesignCenter
' commands that open the block library drawing for that element.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainA
    ''' <summary>
    ''' Rebuilds layer visibility from scratch, so any layer not matched by a record in either file
    ''' stays off after it runs.
    ''' </summary>
    Public Sub idDrawAShow()
        ' With errors resumed, a failed COM call or a bad Input read does not stop the routine;
        ' the record check below reads Err to catch bad records.
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        '關閉全部圖層的顯示
        Dim Mylayer As AcadLayer
        For Each Mylayer In ThisDrawing.Layers
            Mylayer.LayerOn = False
        Next
        ' Layer "0" is forced on, thawed and made current; a layer that is off or frozen cannot
        ' usefully be the current drawing layer.
        Mylayer = ThisDrawing.Layers.Item("0")
        Mylayer.color = 7
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer

        ' These four variables are reused for every record of both files, so each Input overwrites
        ' the previous record's values.
        Dim strTemp As String = ""
        Dim intTemp As Integer = 0
        Dim strTempC As String = ""
        Dim booTemp As Boolean = False
        Dim strPath As String

        strPath = "C:\室內設計中心\我的圖面\繪圖圖面\A_平面配置圖.txt"
        If My.Computer.FileSystem.FileExists(strPath) = True Then
            ' File number 1 is used for both files. It must be closed on every exit path before
            ' the second FileOpen reuses it.
            FileOpen(1, strPath, OpenMode.Input)
            Dim intIndex As Integer = 0
            Do While EOF(1) = False
                Err.Clear()
                ' Each record is four comma-delimited fields in the order name, colour number,
                ' linetype name, on/off flag, read with Input.
                Input(1, strTemp)
                Input(1, intTemp)
                Input(1, strTempC)
                Input(1, booTemp)
                intIndex = intIndex + 1
                ' A record is rejected if any read failed, if the name or linetype is empty, or if
                ' the colour is 0. The routine then stops and opens the file in Notepad for
                ' editing, so the second file is not applied either.
                If Err.Number <> 0 Or strTemp = "" Or intTemp = 0 Or strTempC = "" Then
                    MsgBox(strPath & " 檔案不正確。" & vbCrLf & "第 " & intIndex & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    Call Process.Start("notepad.exe", strPath)
                    Exit Sub
                End If

                ' Prefixing "*" makes the pattern match any layer name ending in the record's
                ' name. For example, a record "隔間牆" matches "0_隔間牆" and "0_輕隔間牆". Like also treats
                ' ?, # and [ in the name as pattern characters.
                strTemp = "*" & strTemp
                ' Every matching layer is updated, and a later record matching the same layer
                ' overrides an earlier one.
                For Each Mylayer In ThisDrawing.Layers
                    If Mylayer.Name Like strTemp Then
                        Mylayer.color = intTemp
                        Mylayer.Linetype = strTempC
                        Mylayer.LayerOn = booTemp
                    End If
                Next
            Loop
            FileClose(1)
        Else
            ' A missing file is only reported; processing continues with the second file.
            MsgBox(strPath & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

        ' The second file is applied after the first. Its records therefore override the first
        ' file's settings for any layer both files match.
        strPath = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"
        If My.Computer.FileSystem.FileExists(strPath) = True Then
            FileOpen(1, strPath, OpenMode.Input)
            Dim intIndex As Integer = 0
            Do While EOF(1) = False
                Err.Clear()
                Input(1, strTemp)
                Input(1, intTemp)
                Input(1, strTempC)
                Input(1, booTemp)
                intIndex = intIndex + 1
                If Err.Number <> 0 Or strTemp = "" Or intTemp = 0 Or strTempC = "" Then
                    MsgBox(strPath & " 檔案不正確。" & vbCrLf & "第 " & intIndex & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    Call Process.Start("notepad.exe", strPath)
                    Exit Sub
                End If

                strTemp = "*" & strTemp
                For Each Mylayer In ThisDrawing.Layers
                    If Mylayer.Name Like strTemp Then
                        Mylayer.color = intTemp
                        Mylayer.Linetype = strTempC
                        Mylayer.LayerOn = booTemp
                    End If
                Next
            Loop
            FileClose(1)
        Else
            MsgBox(strPath & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as the other idDrawA routines, but it needs the custom "建築地界" linetype, which
    ''' must be loaded before a layer can use it.
    ''' </summary>
    Public Sub idDrawA1()
        On Error Resume Next
        idDrawAShow()
        Dim Mylayer As AcadLayer
        Dim lngIndex As Integer
        Dim MyLinetype As String = ""
        ' The loop scans all linetypes and only records whether one with the exact name exists; an
        ' empty MyLinetype afterwards means it is not loaded.
        For lngIndex = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(lngIndex).Name = "建築地界" Then
                MyLinetype = ThisDrawing.Linetypes.Item(lngIndex).Name
            End If
        Next
        ' Loads the linetype from the given .lin file only when it is absent, since loading a
        ' linetype that is already present can raise an error.
        If MyLinetype = "" Then ThisDrawing.Linetypes.Load("建築地界", "C:\室內設計中心\圖面型式\acadiso.lin")
        ' The existing layer is recoloured to 14 after idDrawAShow. This overrides whatever colour
        ' the text files gave it. If the layer does not exist, Item fails and the error is
        ' suppressed.
        Mylayer = ThisDrawing.Layers.Item("0_原建築地界")
        Mylayer.color = 14
        ' The new layer's linetype line only succeeds if "建築地界" was found or loaded above;
        ' otherwise the error is swallowed and the layer keeps its default linetype.
        Mylayer = ThisDrawing.Layers.Add("0_建築地界")
        Mylayer.color = 1
        Mylayer.Linetype = "建築地界"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
        ' The command string is sent as typed input, with vbCr acting as Enter after each command
        ' and after the library path.
        If idDrawADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_建築地界.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' Same sequence as idDrawA1 but with the continuous linetype, so no linetype loading is
    ''' needed.
    ''' </summary>
    Public Sub idDrawA2()
        On Error Resume Next
        idDrawAShow()
        Dim Mylayer As AcadLayer
        Mylayer = ThisDrawing.Layers.Item("0_原結構牆柱")
        Mylayer.color = 14
        Mylayer = ThisDrawing.Layers.Add("0_結構牆柱")
        Mylayer.color = 1
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
        If idDrawADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_結構牆柱.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' The wall routines call idDrawGroupWall after idDrawAShow, so it sees the layer state the
    ''' text files produced. They have no "0_原…" layer to recolour and only create and activate
    ''' their own wall layer.
    ''' </summary>
    Public Sub idDrawA3()
        On Error Resume Next
        idDrawAShow()
        idDrawGroupWall()
        Dim Mylayer As AcadLayer
        Mylayer = ThisDrawing.Layers.Add("0_隔間牆")
        Mylayer.color = 1
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
        If idDrawADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_隔間牆.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' Identical to idDrawA3 except for the layer name and the library drawing navigated to.
    ''' </summary>
    Public Sub idDrawA3_1()
        On Error Resume Next
        idDrawAShow()
        idDrawGroupWall()
        Dim Mylayer As AcadLayer
        Mylayer = ThisDrawing.Layers.Add("0_輕隔間牆")
        Mylayer.color = 1
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
        If idDrawADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_輕隔間牆.dwg\圖塊" & vbCr)
    End Sub
    Public Sub idDrawA3_2()
        On Error Resume Next
        idDrawAShow()
        idDrawGroupWall()
        Dim Mylayer As AcadLayer
        Mylayer = ThisDrawing.Layers.Add("0_磚隔間牆")
        Mylayer.color = 1
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
        If idDrawADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_磚隔間牆.dwg\圖塊" & vbCr)
    End Sub
    Public Sub idDrawA3_3()
        On Error Resume Next
        idDrawAShow()
        idDrawGroupWall()
        Dim Mylayer As AcadLayer
        Mylayer = ThisDrawing.Layers.Add("0_RC隔間牆")
        Mylayer.color = 1
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
        If idDrawADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_RC隔間牆.dwg\圖塊" & vbCr)
    End Sub
    Public Sub idDrawA3_4()
        On Error Resume Next
        idDrawAShow()
        idDrawGroupWall()
        Dim Mylayer As AcadLayer
        Mylayer = ThisDrawing.Layers.Add("0_玻璃隔間牆")
        Mylayer.color = 1
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
        If idDrawADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_玻璃隔間牆.dwg\圖塊" & vbCr)
    End Sub
    Public Sub idDrawA3_5()
        On Error Resume Next
        idDrawAShow()
        idDrawGroupWall()
        Dim Mylayer As AcadLayer
        Mylayer = ThisDrawing.Layers.Add("0_木板隔間牆")
        Mylayer.color = 1
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
        If idDrawADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_木板隔間牆.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' Follows the idDrawA2 sequence for its own pair of layers.
    ''' </summary>
    Public Sub idDrawA4()
        On Error Resume Next
        idDrawAShow()
        Dim Mylayer As AcadLayer
        Mylayer = ThisDrawing.Layers.Item("0_原管道間")
        Mylayer.color = 14
        Mylayer = ThisDrawing.Layers.Add("0_管道間")
        Mylayer.color = 1
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
        If idDrawADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_管道間.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' The library drawing navigated to here has an "H_" prefix rather than the layer's "0_" name,
    ''' so the layer and block-library names do not have to match.
    ''' </summary>
    Public Sub idDrawA5()
        On Error Resume Next
        idDrawAShow()
        Dim Mylayer As AcadLayer
        Mylayer = ThisDrawing.Layers.Item("0_原電力箱")
        Mylayer.color = 14
        Mylayer = ThisDrawing.Layers.Add("0_電力箱")
        Mylayer.color = 1
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
        If idDrawADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\H_電力箱.dwg\圖塊" & vbCr)
    End Sub
    Public Sub idDrawA6()
        On Error Resume Next
        idDrawAShow()
        Dim Mylayer As AcadLayer
        Mylayer = ThisDrawing.Layers.Item("0_原電氣箱")
        Mylayer.color = 14
        Mylayer = ThisDrawing.Layers.Add("0_電氣箱")
        Mylayer.color = 1
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
        If idDrawADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\H_電氣箱.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' As in idDrawA5, the library drawing ("K_消防箱.dwg") is named independently of the layer.
    ''' </summary>
    Public Sub idDrawA7()
        On Error Resume Next
        idDrawAShow()
        Dim Mylayer As AcadLayer
        Mylayer = ThisDrawing.Layers.Item("0_原消防箱")
        Mylayer.color = 14
        Mylayer = ThisDrawing.Layers.Add("0_消防箱")
        Mylayer.color = 1
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
        If idDrawADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\K_消防箱.dwg\圖塊" & vbCr)
    End Sub
    Public Sub idDrawA8()
        On Error Resume Next
        idDrawAShow()
        Dim Mylayer As AcadLayer
        Mylayer = ThisDrawing.Layers.Item("0_原電梯")
        Mylayer.color = 14
        Mylayer = ThisDrawing.Layers.Add("0_電梯")
        Mylayer.color = 1
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
        If idDrawADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_電梯.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' Shares the library drawing "0_樓梯.dwg" with idDrawA10, although each routine activates a
    ''' different layer.
    ''' </summary>
    Public Sub idDrawA9()
        On Error Resume Next
        idDrawAShow()
        Dim Mylayer As AcadLayer
        Mylayer = ThisDrawing.Layers.Item("0_原上下雙向樓梯")
        Mylayer.color = 14
        Mylayer = ThisDrawing.Layers.Add("0_上下雙向樓梯")
        Mylayer.color = 1
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
        If idDrawADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_樓梯.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' Activates the handrail layer and navigates to a separate handrail library drawing.
    ''' </summary>
    Public Sub idDrawA11()
        On Error Resume Next
        idDrawAShow()
        Dim Mylayer As AcadLayer
        Mylayer = ThisDrawing.Layers.Item("0_原上下樓梯扶手")
        Mylayer.color = 14
        Mylayer = ThisDrawing.Layers.Add("0_上下樓梯扶手")
        Mylayer.color = 1
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
        If idDrawADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_樓梯扶手.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' Uses the same library drawing as idDrawA9 but recolours and activates the one-way stair
    ''' layers.
    ''' </summary>
    Public Sub idDrawA10()
        On Error Resume Next
        idDrawAShow()
        Dim Mylayer As AcadLayer
        Mylayer = ThisDrawing.Layers.Item("0_原向下單向樓梯")
        Mylayer.color = 14
        Mylayer = ThisDrawing.Layers.Add("0_向下單向樓梯")
        Mylayer.color = 1
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
        If idDrawADC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_樓梯.dwg\圖塊" & vbCr)
    End Sub
End Module
