' Resets the drawing's layer display from two text files and then makes one landscape-facility
' layer current for drawing. idDrawRShow switches all layers off and restores layer 0. It then
' reads records from the first file and then the second, and applies each record's colour,
' linetype and on flag to every layer whose name ends with the record's name. Each public idDrawR
' routine calls idDrawRShow first, then greys out an "R_原" layer and makes the matching "R_" layer
' red, visible and current. When idDrawRDC is set, it also sends commands that open DesignCenter
' on a block library.
Option Strict Off
Option Explicit On

Imports Autodesk.AutoCAD
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Partial Module idMainR
    ''' <summary>
    ''' Leaves only the layers named in the two files visible, with their listed colours and
    ''' linetypes, plus layer 0 as the current layer. A bad record ends the routine at once, so any
    ''' later record and the whole second file are not applied.
    ''' </summary>
    Private Sub idDrawRShow()
        ' Errors are suppressed from here on, so failures surface only through Err.Number in the
        ' read loops or as settings that silently stay unchanged.
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim oLayer As AcadLayer
        ' A layer that fails to switch off stays on, because the error is ignored.
        For Each oLayer In ThisDrawing.Layers
            oLayer.LayerOn = False
        Next
        ' This runs after the loop so that layer 0 ends up on, thawed and current even though the
        ' loop just switched it off.
        oLayer = ThisDrawing.Layers.Item("0")
        oLayer.color = AcColor.acWhite
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer

        Dim LayerName As String
        Dim LayerColor As Integer
        Dim LayerLinetype As String
        Dim LayerLayerOn As Boolean

        ' Starting from empty strings lets the validation below catch a first record whose fields
        ' could not be read.
        LayerName = "" : LayerLinetype = ""
        Dim FullName As String = "C:\室內設計中心\我的圖面\繪圖圖面\R_景觀設施配置圖.txt"
        If My.Computer.FileSystem.FileExists(FullName) Then
            ' File number 1 is reused by the second block, so this handle must be closed on every
            ' path before that block opens it again.
            FileOpen(1, FullName, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)
            Dim idj As Integer = 0
            Do While Not EOF(1)
                ' Each record holds four comma-separated fields: name, colour index, linetype and
                ' on flag. The variables keep their values from one record to the next, so a record
                ' that cannot be read is rejected below.
                Err.Clear()
                ' The Input calls read one comma-separated field each, so four fields make one
                ' record, even when a record spans a text line boundary.
                Input(1, LayerName) : Input(1, LayerColor) : Input(1, LayerLinetype) : Input(1, LayerLayerOn)
                idj = idj + 1
                ' idj counts records, not physical lines. A colour of 0 is rejected along with
                ' empty fields, so an unreadable numeric field is caught even when no error was
                ' raised.
                If Err.Number <> 0 Or LayerName = "" Or LayerColor = 0 Or LayerLinetype = "" Then
                    MsgBox(FullName & " 檔案不正確。" & vbNewLine & "第 " & idj & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    ' The file is opened in Notepad for correction before the routine returns.
                    ' Changes from earlier valid records stay applied.
                    Process.Start("notepad.exe", FullName)
                    Exit Sub
                End If
                ' Prefixing "*" turns the name into a suffix match. A record "高牆" becomes "*高牆",
                ' which matches both "R_高牆" and "R_原高牆". Any Like wildcards inside the record name
                ' still apply.
                LayerName = "*" & LayerName
                ' Every record scans the whole layer table, so when two records match the same
                ' layer, the later record's settings win.
                For Each oLayer In ThisDrawing.Layers
                    If oLayer.Name Like LayerName Then
                        oLayer.color = LayerColor
                        oLayer.Linetype = LayerLinetype
                        ' This is the only place besides layer 0 where a layer is switched back
                        ' on, so a layer must be listed with a true flag to be visible afterwards.
                        oLayer.LayerOn = LayerLayerOn
                    End If
                Next
            Loop
            ' Closing here frees file number 1 for the second file below.
            FileClose(1)
        Else
            MsgBox(FullName & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

        ' The second file is processed after the first, so where its patterns overlap the first
        ' file's, its colour, linetype and on flag take effect.
        FullName = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"
        If My.Computer.FileSystem.FileExists(FullName) Then
            FileOpen(1, FullName, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)
            Dim idj As Integer = 0
            Do While Not EOF(1)
                Err.Clear()
                Input(1, LayerName) : Input(1, LayerColor) : Input(1, LayerLinetype) : Input(1, LayerLayerOn)
                idj = idj + 1
                ' The same validation applies as for the first file, and a failure here also
                ' leaves earlier changes in place.
                If Err.Number <> 0 Or LayerName = "" Or LayerColor = 0 Or LayerLinetype = "" Then
                    MsgBox(FullName & " 檔案不正確。" & vbNewLine & "第 " & idj & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", FullName)
                    Exit Sub
                End If
                ' The same suffix match as above: "樓梯" becomes "*樓梯".
                LayerName = "*" & LayerName
                For Each oLayer In ThisDrawing.Layers
                    If oLayer.Name Like LayerName Then
                        oLayer.color = LayerColor
                        oLayer.Linetype = LayerLinetype
                        oLayer.LayerOn = LayerLayerOn
                    End If
                Next
            Loop
            FileClose(1)
        Else
            MsgBox(FullName & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If
    End Sub
    ''' <summary>
    ''' The first of sixteen routines that share one sequence. Each calls idDrawRShow, marks the
    ''' "R_原" layer with colour index 14, then forces the plain "R_" layer to red, continuous, on
    ''' and thawed, and makes it current.
    ''' </summary>
    Public Sub idDrawR1()
        On Error Resume Next
        ' This must run first, because idDrawRShow switches layers off and applies file settings
        ' that would otherwise overwrite the red, visible state set below.
        Call idDrawRShow()
        Dim oLayer As AcadLayer
        ' If "R_原高牆" does not exist, Item fails and oLayer stays Nothing. The colour assignment
        ' then errors too and both are skipped.
        oLayer = ThisDrawing.Layers.Item("R_原高牆") : oLayer.color = CType(14, AcColor)
        ' Add is used so that "R_高牆" exists before it is made current, and its properties are then
        ' set explicitly whatever the files said.
        oLayer = ThisDrawing.Layers.Add("R_高牆") : oLayer.color = AcColor.acRed : oLayer.Linetype = "CONTINUOUS" : oLayer.LayerOn = True
        oLayer.Freeze = False
        ' New entities go to this layer from now on.
        ThisDrawing.ActiveLayer = oLayer
        ' When idDrawRDC is true, DesignCenter opens and navigates to the blocks of the library
        ' drawing named after the layer. vbCr acts as Enter between the command words.
        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_高牆.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' The same sequence as idDrawR1, for "R_原矮牆" and "R_矮牆".
    ''' </summary>
    Public Sub idDrawR2()
        On Error Resume Next
        Call idDrawRShow()
        Dim oLayer As AcadLayer
        ' Colour index 14 marks the existing-work layer as distinct from the red layer being
        ' drawn.
        oLayer = ThisDrawing.Layers.Item("R_原矮牆") : oLayer.color = CType(14, AcColor)
        oLayer = ThisDrawing.Layers.Add("R_矮牆") : oLayer.color = AcColor.acRed : oLayer.Linetype = "CONTINUOUS" : oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_矮牆.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' The same sequence, for "R_原花園" and "R_花園".
    ''' </summary>
    Public Sub idDrawR3()
        On Error Resume Next
        Call idDrawRShow()
        Dim oLayer As AcadLayer
        oLayer = ThisDrawing.Layers.Item("R_原花園") : oLayer.color = CType(14, AcColor)
        oLayer = ThisDrawing.Layers.Add("R_花園") : oLayer.color = AcColor.acRed : oLayer.Linetype = "CONTINUOUS" : oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_花園.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' The same sequence, for "R_原步道" and "R_步道".
    ''' </summary>
    Public Sub idDrawR4()
        On Error Resume Next
        Call idDrawRShow()
        Dim oLayer As AcadLayer
        oLayer = ThisDrawing.Layers.Item("R_原步道") : oLayer.color = CType(14, AcColor)
        oLayer = ThisDrawing.Layers.Add("R_步道") : oLayer.color = AcColor.acRed : oLayer.Linetype = "CONTINUOUS" : oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_步道.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' The same sequence, for "R_原花台" and "R_花台".
    ''' </summary>
    Public Sub idDrawR5()
        On Error Resume Next
        Call idDrawRShow()
        Dim oLayer As AcadLayer
        oLayer = ThisDrawing.Layers.Item("R_原花台") : oLayer.color = CType(14, AcColor)
        oLayer = ThisDrawing.Layers.Add("R_花台") : oLayer.color = AcColor.acRed : oLayer.Linetype = "CONTINUOUS" : oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_花台.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' The same sequence, for "R_原平台" and "R_平台".
    ''' </summary>
    Public Sub idDrawR6()
        On Error Resume Next
        Call idDrawRShow()
        Dim oLayer As AcadLayer
        oLayer = ThisDrawing.Layers.Item("R_原平台") : oLayer.color = CType(14, AcColor)
        oLayer = ThisDrawing.Layers.Add("R_平台") : oLayer.color = AcColor.acRed : oLayer.Linetype = "CONTINUOUS" : oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_平台.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' The same sequence, for "R_原樓梯" and "R_樓梯".
    ''' </summary>
    Public Sub idDrawR7()
        On Error Resume Next
        Call idDrawRShow()
        Dim oLayer As AcadLayer
        oLayer = ThisDrawing.Layers.Item("R_原樓梯") : oLayer.color = CType(14, AcColor)
        oLayer = ThisDrawing.Layers.Add("R_樓梯") : oLayer.color = AcColor.acRed : oLayer.Linetype = "CONTINUOUS" : oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_樓梯.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' The same sequence, for "R_原階梯" and "R_階梯".
    ''' </summary>
    Public Sub idDrawR8()
        On Error Resume Next
        Call idDrawRShow()
        Dim oLayer As AcadLayer
        oLayer = ThisDrawing.Layers.Item("R_原階梯") : oLayer.color = CType(14, AcColor)
        oLayer = ThisDrawing.Layers.Add("R_階梯") : oLayer.color = AcColor.acRed : oLayer.Linetype = "CONTINUOUS" : oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_階梯.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' The same sequence, for "R_原欄杆" and "R_欄杆".
    ''' </summary>
    Public Sub idDrawR9()
        On Error Resume Next
        Call idDrawRShow()
        Dim oLayer As AcadLayer
        oLayer = ThisDrawing.Layers.Item("R_原欄杆") : oLayer.color = CType(14, AcColor)
        oLayer = ThisDrawing.Layers.Add("R_欄杆") : oLayer.color = AcColor.acRed : oLayer.Linetype = "CONTINUOUS" : oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_欄杆.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' The same sequence, for "R_原扶手" and "R_扶手".
    ''' </summary>
    Public Sub idDrawR10()
        On Error Resume Next
        Call idDrawRShow()
        Dim oLayer As AcadLayer
        oLayer = ThisDrawing.Layers.Item("R_原扶手") : oLayer.color = CType(14, AcColor)
        oLayer = ThisDrawing.Layers.Add("R_扶手") : oLayer.color = AcColor.acRed : oLayer.Linetype = "CONTINUOUS" : oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_扶手.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' The same sequence, for "R_原門扇" and "R_門扇".
    ''' </summary>
    Public Sub idDrawR11()
        On Error Resume Next
        Call idDrawRShow()
        Dim oLayer As AcadLayer
        oLayer = ThisDrawing.Layers.Item("R_原門扇") : oLayer.color = CType(14, AcColor)
        oLayer = ThisDrawing.Layers.Add("R_門扇") : oLayer.color = AcColor.acRed : oLayer.Linetype = "CONTINUOUS" : oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_門扇.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' The same sequence, for "R_原窗戶" and "R_窗戶".
    ''' </summary>
    Public Sub idDrawR12()
        On Error Resume Next
        Call idDrawRShow()
        Dim oLayer As AcadLayer
        oLayer = ThisDrawing.Layers.Item("R_原窗戶") : oLayer.color = CType(14, AcColor)
        oLayer = ThisDrawing.Layers.Add("R_窗戶") : oLayer.color = AcColor.acRed : oLayer.Linetype = "CONTINUOUS" : oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_窗戶.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' The same sequence, for "R_原桌子" and "R_桌子".
    ''' </summary>
    Public Sub idDrawR13()
        On Error Resume Next
        Call idDrawRShow()
        Dim oLayer As AcadLayer
        oLayer = ThisDrawing.Layers.Item("R_原桌子") : oLayer.color = CType(14, AcColor)
        oLayer = ThisDrawing.Layers.Add("R_桌子") : oLayer.color = AcColor.acRed : oLayer.Linetype = "CONTINUOUS" : oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_桌子.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' The same sequence, for "R_原椅子" and "R_椅子".
    ''' </summary>
    Public Sub idDrawR14()
        On Error Resume Next
        Call idDrawRShow()
        Dim oLayer As AcadLayer
        oLayer = ThisDrawing.Layers.Item("R_原椅子") : oLayer.color = CType(14, AcColor)
        oLayer = ThisDrawing.Layers.Add("R_椅子") : oLayer.color = AcColor.acRed : oLayer.Linetype = "CONTINUOUS" : oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_椅子.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' The same sequence, for "R_原車場" and "R_車場".
    ''' </summary>
    Public Sub idDrawR15()
        On Error Resume Next
        Call idDrawRShow()
        Dim oLayer As AcadLayer
        oLayer = ThisDrawing.Layers.Item("R_原車場") : oLayer.color = CType(14, AcColor)
        oLayer = ThisDrawing.Layers.Add("R_車場") : oLayer.color = AcColor.acRed : oLayer.Linetype = "CONTINUOUS" : oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_車場.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' The same sequence, for "R_原車道" and "R_車道". The DesignCenter path follows the same library
    ''' folder pattern as the other routines.
    ''' </summary>
    Public Sub idDrawR16()
        On Error Resume Next
        Call idDrawRShow()
        Dim oLayer As AcadLayer
        oLayer = ThisDrawing.Layers.Item("R_原車道") : oLayer.color = CType(14, AcColor)
        oLayer = ThisDrawing.Layers.Add("R_車道") : oLayer.color = AcColor.acRed : oLayer.Linetype = "CONTINUOUS" : oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_車道.dwg\圖塊" & vbCr)
        End If
    End Sub
End Module
