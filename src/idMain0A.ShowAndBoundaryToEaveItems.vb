' Sets the drawing up for tracing an existing floor plan. Each public routine first calls
' idDraw0AShow, then adds or reuses the layer for one kind of existing element, switches it on,
' thaws it and makes it current, and, when the shared flag idDraw0ADC is set, opens DesignCenter
' on the matching block library. idDraw0AShow goes to model space, switches every layer off and
' restores layer 0. It then restyles layers from two text settings files, row by row. The order
' matters: the routine's own layer is switched on only after this blanket switch-off. The
' partition-wall routines also call idDrawGroupWall between these two steps.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Microsoft.VisualBasic.FileIO.FileSystem
Partial Module idMain0A

#Region "====================================================================1 共用參數宣告區===================================================================="
    'draleLia Prefix
#End Region

#Region "====================================================================2 共用函式副程式===================================================================="

#End Region

    ''' <summary>
    ''' Because of On Error Resume Next, a failing assignment is skipped and the next line still
    ''' runs. For example, a row whose linetype is not loaded in the drawing still changes that
    ''' layer's colour and visibility.
    ''' </summary>
    Private Sub idDraw0AShow()
        On Error Resume Next

        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim lyr As AcadLayer
        '全部圖面圖層先關掉
        For Each lyr In ThisDrawing.Layers
            ' Switches off every layer, including any the settings files never mention. Layers
            ' that match no row stay off.
            lyr.LayerOn = False
        Next lyr

        ' Layer 0 exists in every AutoCAD drawing, so this lookup does not depend on the drawing's
        ' contents.
        lyr = ThisDrawing.Layers.Item("0")
        lyr.color = AcColor.acWhite
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        ' A frozen layer cannot become the current layer, so the thaw must happen before layer 0
        ' is made current below.
        lyr.Freeze = False

        ThisDrawing.ActiveLayer = lyr

        Dim strLayer = "", strLineColor = ""
        Dim iLineColor As Integer
        Dim FileName = "C:\室內設計中心\我的圖面\繪圖圖面\0A_原有平面配置圖.txt", LyVisible As Boolean
        If My.Computer.FileSystem.FileExists(FileName) Then
            ' File number 1 is used for both settings files, so this handle must be closed before
            ' the second file is opened with the same number.
            FileOpen(1, FileName, OpenMode.Input)
            Dim iRow As Integer = 0
            Do While Not (EOF(1))
                Err.Clear()
                ' Input reads comma- or line-delimited fields in sequence, four per record: name
                ' text, colour number, linetype name and a Boolean visibility flag, for example
                ' "原隔間牆",1,"CONTINUOUS",True. iRow therefore counts records, so a row with a
                ' missing or extra field shifts every record after it.
                Input(1, strLayer)
                Input(1, iLineColor)
                Input(1, strLineColor)
                Input(1, LyVisible)
                iRow += 1
                ' A field that cannot be read, such as a blank colour, and colour 0 count as empty.
                ' The first bad row ends the whole routine, which means the second settings file is
                ' not applied either.
                If Err.Number <> 0 Or strLayer = "" Or iLineColor = 0 Or strLineColor = "" Then
                    MsgBox(FileName & " 檔案不正確。" & vbNewLine & "第 " & iRow & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    ' Opens the faulty file in Notepad for correction, after the handle is closed,
                    ' and returns without changing any further layers.
                    Process.Start("notepad.exe", FileName)
                    Return
                End If
                ' The leading "*" makes Like match any layer whose name ends with the given text.
                ' For example, "原隔間牆" matches "0_原隔間牆" and any other layer ending that way.
                ' Characters such as ?, # or [ in the name act as wildcards too.
                strLayer = "*" & strLayer
                ' Every matching layer receives the row's settings. When several rows match the
                ' same layer, the last one read wins, and layer 0 itself can be switched off again
                ' here.
                For Each lyr In ThisDrawing.Layers
                    If lyr.Name Like strLayer Then
                        lyr.color = iLineColor
                        lyr.Linetype = strLineColor
                        lyr.LayerOn = LyVisible
                    End If
                Next lyr
            Loop
            FileClose(1)
        Else
            MsgBox(FileName & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

        ' The second file is applied after the first, so its rows override the first file's
        ' settings for any layer matched by both.
        FileName = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"
        If My.Computer.FileSystem.FileExists(FileName) Then
            ' Reopening number 1 is possible only because the first file was closed, or never
            ' opened because it was missing.
            FileOpen(1, FileName, OpenMode.Input)
            ' Row numbers restart at 1, so the error message refers to a record in this file, not
            ' a running total.
            Dim iRow As Integer = 0
            Do While Not (EOF(1))
                Err.Clear()
                Input(1, strLayer)
                Input(1, iLineColor)
                Input(1, strLineColor)
                Input(1, LyVisible)
                iRow += 1
                If Err.Number <> 0 Or strLayer = "" Or iLineColor = 0 Or strLineColor = "" Then
                    MsgBox(FileName & " 檔案不正確。" & vbNewLine & "第 " & iRow & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", FileName)
                    Return
                End If
                strLayer = "*" & strLayer
                For Each lyr In ThisDrawing.Layers
                    If lyr.Name Like strLayer Then
                        lyr.color = iLineColor
                        lyr.Linetype = strLineColor
                        lyr.LayerOn = LyVisible
                    End If
                Next lyr
            Loop
            FileClose(1)
        Else
            MsgBox(FileName & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

    End Sub

    ''' <summary>
    ''' Sets up the boundary layer, which uses a custom linetype that may not be loaded yet. The
    ''' linetype must exist before it can be assigned to the layer.
    ''' </summary>
    Public Sub idDraw0A1()
        On Error Resume Next

        idDraw0AShow()

        '需要檢查有沒有建築地界線型，如果沒有需要載入
        Dim jj As Integer
        Dim LineName As String = ""
        ' The scan is an exact, case-sensitive name comparison by index. LineName stays empty only
        ' when no linetype has exactly this name.
        For jj = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(jj).Name = "建築地界" Then LineName = ThisDrawing.Linetypes.Item(jj).Name
        Next
        ' The linetype is loaded from the definition file only when the scan found nothing, so an
        ' existing definition is not loaded a second time.
        If LineName = "" Then ThisDrawing.Linetypes.Load("建築地界", "C:\室內設計中心\圖面型式\acadiso.lin")

        Dim lyr As AcadLayer
        ' Layers.Add returns the existing layer when the name is already present. Rerunning the
        ' command therefore reapplies colour, linetype and state to the same layer instead of
        ' creating a new one.
        lyr = ThisDrawing.Layers.Add("0_原建築地界")
        lyr.color = AcColor.acRed
        lyr.Linetype = "建築地界"
        lyr.LayerOn = True
        lyr.Freeze = False
        ' The layer was switched on and thawed just above, which lets it become current even after
        ' idDraw0AShow switched everything off.
        ThisDrawing.ActiveLayer = lyr

        If idDraw0ADC Then
            ' Each vbCr acts as Enter at the command line. The first opens DesignCenter, the
            ' second starts navigation, and the third confirms the path to the block branch of the
            ' library drawing.
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_建築地界.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as the boundary routine, but with the default continuous linetype, so no
    ''' linetype check is needed.
    ''' </summary>
    Public Sub idDraw0A2()
        On Error Resume Next
        idDraw0AShow()

        Dim lyr As AcadLayer
        lyr = ThisDrawing.Layers.Add("0_原結構牆柱")
        lyr.color = AcColor.acRed
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr

        If idDraw0ADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_結構牆柱.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' idDrawGroupWall runs after the layer reset and before the partition layer is created and
    ''' made current. This order is shared by every partition-wall variant below.
    ''' </summary>
    Public Sub idDraw0A3()
        On Error Resume Next
        idDraw0AShow()
        idDrawGroupWall()

        Dim lyr As AcadLayer
        lyr = ThisDrawing.Layers.Add("0_原隔間牆")
        lyr.color = AcColor.acRed
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr

        If idDraw0ADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_隔間牆.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' A partition variant that differs only in its layer name and library drawing.
    ''' </summary>
    Public Sub idDraw0A3_1()
        On Error Resume Next
        idDraw0AShow()
        idDrawGroupWall()

        Dim lyr As AcadLayer
        lyr = ThisDrawing.Layers.Add("0_原輕隔間牆")
        lyr.color = AcColor.acRed
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr

        If idDraw0ADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_輕隔間牆.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' A partition variant that differs only in its layer name and library drawing.
    ''' </summary>
    Public Sub idDraw0A3_2()
        On Error Resume Next
        idDraw0AShow()
        idDrawGroupWall()

        Dim lyr As AcadLayer
        lyr = ThisDrawing.Layers.Add("0_原磚隔間牆")
        lyr.color = AcColor.acRed
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr

        If idDraw0ADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_磚隔間牆.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' A partition variant that differs only in its layer name and library drawing.
    ''' </summary>
    Public Sub idDraw0A3_3()
        On Error Resume Next
        idDraw0AShow()
        idDrawGroupWall()

        Dim lyr As AcadLayer
        lyr = ThisDrawing.Layers.Add("0_原RC隔間牆")
        lyr.color = AcColor.acRed
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr

        If idDraw0ADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_RC隔間牆.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' A partition variant that differs only in its layer name and library drawing.
    ''' </summary>
    Public Sub idDraw0A3_4()
        On Error Resume Next
        idDraw0AShow()
        idDrawGroupWall()

        Dim lyr As AcadLayer
        lyr = ThisDrawing.Layers.Add("0_原玻璃隔間牆")
        lyr.color = AcColor.acRed
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr

        If idDraw0ADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_玻璃隔間牆.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' A partition variant that differs only in its layer name and library drawing.
    ''' </summary>
    Public Sub idDraw0A3_5()
        On Error Resume Next
        idDraw0AShow()
        idDrawGroupWall()

        Dim lyr As AcadLayer
        lyr = ThisDrawing.Layers.Add("0_原木板隔間牆")
        lyr.color = AcColor.acRed
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr

        If idDraw0ADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_木板隔間牆.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDraw0A4()
        On Error Resume Next
        idDraw0AShow()

        Dim lyr As AcadLayer
        lyr = ThisDrawing.Layers.Add("0_原管道間")
        lyr.color = AcColor.acRed
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr

        If idDraw0ADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_管道間.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Its library path lies under an H_ drawing rather than the 0_ drawings used by the structural
    ''' routines.
    ''' </summary>
    Public Sub idDraw0A5()
        On Error Resume Next
        idDraw0AShow()

        Dim lyr As AcadLayer
        lyr = ThisDrawing.Layers.Add("0_原電力箱")
        lyr.color = AcColor.acRed
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr

        If idDraw0ADC Then
            ' Library paths are fixed, so a moved or renamed library drawing leaves DesignCenter
            ' unable to reach it.
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\H_電力箱.dwg\圖塊" & vbCr)
        End If
    End Sub

    Public Sub idDraw0A6()
        On Error Resume Next
        idDraw0AShow()

        Dim lyr As AcadLayer
        lyr = ThisDrawing.Layers.Add("0_原電氣箱")
        lyr.color = AcColor.acRed
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr

        If idDraw0ADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\H_電氣箱.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Like the box routines, but its library drawing carries a K_ prefix.
    ''' </summary>
    Public Sub idDraw0A7()
        On Error Resume Next
        idDraw0AShow()

        Dim lyr As AcadLayer
        lyr = ThisDrawing.Layers.Add("0_原消防箱")
        lyr.color = AcColor.acRed
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr

        If idDraw0ADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\K_消防箱.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDraw0A8()
        On Error Resume Next
        idDraw0AShow()

        Dim lyr As AcadLayer
        lyr = ThisDrawing.Layers.Add("0_原電梯")
        lyr.color = AcColor.acRed
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr

        If idDraw0ADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_電梯.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' This routine and the one-way stair routine open the same stair library but place their
    ''' blocks on different layers.
    ''' </summary>
    Public Sub idDraw0A9()
        On Error Resume Next
        idDraw0AShow()

        Dim lyr As AcadLayer
        lyr = ThisDrawing.Layers.Add("0_原上下雙向樓梯")
        lyr.color = AcColor.acRed
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr

        If idDraw0ADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_樓梯.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Shares its handrail library with the downward-handrail routine. Only the layer name differs.
    ''' </summary>
    Public Sub idDraw0A11()
        On Error Resume Next
        idDraw0AShow()

        Dim lyr As AcadLayer
        lyr = ThisDrawing.Layers.Add("0_原上下樓梯扶手")
        lyr.color = AcColor.acRed
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr

        If idDraw0ADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_樓梯扶手.dwg\圖塊" & vbCr)
        End If
    End Sub

    Public Sub idDraw0A10()
        On Error Resume Next
        idDraw0AShow()

        Dim lyr As AcadLayer
        lyr = ThisDrawing.Layers.Add("0_原向下單向樓梯")
        lyr.color = AcColor.acRed
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr

        If idDraw0ADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_樓梯.dwg\圖塊" & vbCr)
        End If
    End Sub

    Public Sub idDraw0A11_1()
        On Error Resume Next
        idDraw0AShow()

        Dim lyr As AcadLayer
        lyr = ThisDrawing.Layers.Add("0_原向下樓梯扶手")
        lyr.color = AcColor.acRed
        lyr.Linetype = "CONTINUOUS"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr

        If idDraw0ADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_樓梯扶手.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Uses the HIDDEN linetype, which is loaded from the definition file when the drawing lacks
    ''' it, as in the boundary routine.
    ''' </summary>
    Public Sub idDraw0A172()
        On Error Resume Next
        idDraw0AShow()

        '需要檢查有沒有HIDDEN線型，如果沒有需要載入
        Dim jj As Integer
        Dim LineName As String = ""
        For jj = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(jj).Name = "HIDDEN" Then LineName = ThisDrawing.Linetypes.Item(jj).Name
        Next
        If LineName = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")

        Dim lyr As AcadLayer
        lyr = ThisDrawing.Layers.Add("0_原天花屋簷")
        ' Colour 1 is the same AutoCAD index colour that AcColor.acRed names in the other
        ' routines, so this layer is red like the rest.
        lyr.color = 1
        lyr.Linetype = "HIDDEN"
        lyr.LayerOn = True
        lyr.Freeze = False
        ThisDrawing.ActiveLayer = lyr

        ' The flag is read again on every call, so changing it elsewhere changes whether the next
        ' routine opens DesignCenter.
        If idDraw0ADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_天花屋簷.dwg\圖塊" & vbCr)
        End If
    End Sub

End Module
