' Each public sub here prepares the drawing for one kind of existing-condition item. It calls
' idDraw0AShow, and the lighting subs 139 to 142 also call idDrawGroup.idDrawGroupGA. It then
' creates or reuses a named layer, colours it red, gives it a linetype, turns it on, thaws it and
' makes it current. Subs whose linetype is not CONTINUOUS first scan ThisDrawing.Linetypes and
' load HIDDEN, DIVIDE2 or CENTER from a fixed acadiso.lin path when it is absent. When the flag
' idDraw0ADC is True, each sub then sends commands that open DesignCenter on the 圖塊 node of a
' matching library drawing.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMain0A
    ''' <summary>
    ''' On Error Resume Next keeps every later step running after one fails, so a missing .lin file
    ''' or a rejected property still leaves the remaining layer settings and the DesignCenter step
    ''' attempted.
    ''' </summary>
    Public Sub idDraw0A139()
        '原水底燈
        On Error Resume Next

        idDraw0AShow()

        ' Only subs 139 to 142 make this call, and they make it before any linetype or layer work.
        idDrawGroup.idDrawGroupGA()

        '確定線形確實存在
        Dim l As Integer
        Dim NewLineTypeName As String
        NewLineTypeName = ""
        ' The loop checks every linetype and does not exit early, and NewLineTypeName stays empty
        ' unless one is named exactly HIDDEN. With three linetypes ByBlock, ByLayer and
        ' Continuous, l runs 0 to 2, nothing matches, and the Load below runs. With Count 0 the
        ' loop body never runs.
        For l = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(l).Name = "HIDDEN" Then
                NewLineTypeName = ThisDrawing.Linetypes.Item(l).Name
            End If
        Next
        ' The layer's Linetype assignment below needs the linetype to be present in the drawing,
        ' which is why it is loaded first. If the load itself fails, the error is passed over and
        ' the layer keeps the linetype it already had.
        If NewLineTypeName = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        Dim newLayer As AcadLayer
        ' Layers.Add returns the existing layer when the name is already in the table, so running
        ' the sub again reuses one layer and reapplies colour, linetype and visibility.
        newLayer = ThisDrawing.Layers.Add("G_原水底燈")
        newLayer.color = AcColor.acRed
        newLayer.Linetype = "HIDDEN"
        newLayer.LayerOn = True
        ' Thawing has to come before the layer is made current, because AutoCAD rejects a frozen
        ' layer as the current layer. Under On Error Resume Next that rejection would be silent,
        ' and the previous layer would stay active.
        newLayer.Freeze = False
        ThisDrawing.ActiveLayer = newLayer
        ' idDraw0ADC is not assigned in these subs. When it is False, the layer is still prepared
        ' and only the DesignCenter step is skipped.
        If idDraw0ADC = True Then
            ' Each vbCr acts as Enter at the command line. The first opens DesignCenter, the
            ' second starts _adcnavigate, and the third submits the path, whose trailing 圖塊
            ' segment selects the block list inside that library drawing. The leading underscores
            ' pick the English command names.
            ThisDrawing.SendCommand("_adcenter" + vbCr + "_adcnavigate" + vbCr + "C:\室內設計中心\平面圖庫\G_水底燈.dwg\圖塊" + vbCr)
        End If

    End Sub
    ''' <summary>
    ''' This uses the same sequence as idDraw0A139, with layer G_原隱藏牆燈 and library G_隱藏牆燈.dwg. Subs
    ''' 139 to 141 share identical HIDDEN linetype and layer steps.
    ''' </summary>
    Public Sub idDraw0A140()
        '原隱藏牆燈
        On Error Resume Next

        idDraw0AShow()

        idDrawGroup.idDrawGroupGA()

        '確定線形確實存在
        Dim l As Integer
        Dim NewLineTypeName As String
        NewLineTypeName = ""
        For l = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(l).Name = "HIDDEN" Then
                NewLineTypeName = ThisDrawing.Linetypes.Item(l).Name
            End If
        Next
        If NewLineTypeName = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        Dim newLayer As AcadLayer
        newLayer = ThisDrawing.Layers.Add("G_原隱藏牆燈")
        newLayer.color = AcColor.acRed
        newLayer.Linetype = "HIDDEN"
        newLayer.LayerOn = True
        newLayer.Freeze = False
        ThisDrawing.ActiveLayer = newLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" + vbCr + "_adcnavigate" + vbCr + "C:\室內設計中心\平面圖庫\G_隱藏牆燈.dwg\圖塊" + vbCr)
        End If

    End Sub
    ''' <summary>
    ''' This is the third HIDDEN-linetype lighting sub, differing from 139 and 140 only in layer
    ''' G_原隱藏地燈 and library G_隱藏地燈.dwg.
    ''' </summary>
    Public Sub idDraw0A141()
        '原隱藏地燈
        On Error Resume Next

        idDraw0AShow()

        idDrawGroup.idDrawGroupGA()

        '確定線形確實存在
        Dim l As Integer
        Dim NewLineTypeName As String
        NewLineTypeName = ""
        For l = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(l).Name = "HIDDEN" Then
                NewLineTypeName = ThisDrawing.Linetypes.Item(l).Name
            End If
        Next
        If NewLineTypeName = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        Dim newLayer As AcadLayer
        newLayer = ThisDrawing.Layers.Add("G_原隱藏地燈")
        newLayer.color = AcColor.acRed
        newLayer.Linetype = "HIDDEN"
        newLayer.LayerOn = True
        newLayer.Freeze = False
        ThisDrawing.ActiveLayer = newLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" + vbCr + "_adcnavigate" + vbCr + "C:\室內設計中心\平面圖庫\G_隱藏地燈.dwg\圖塊" + vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Unlike 139 to 141 it performs no linetype check, because CONTINUOUS exists in every drawing.
    ''' </summary>
    Public Sub idDraw0A142()
        '原平面燈具
        On Error Resume Next

        idDraw0AShow()
        idDrawGroup.idDrawGroupGA()
        Dim newLayer As AcadLayer
        newLayer = ThisDrawing.Layers.Add("G_原平面燈具")
        newLayer.color = AcColor.acRed
        newLayer.Linetype = "CONTINUOUS"
        newLayer.LayerOn = True
        newLayer.Freeze = False
        ThisDrawing.ActiveLayer = newLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" + vbCr + "_adcnavigate" + vbCr + "C:\室內設計中心\平面圖庫\G_平面燈具.dwg\圖塊" + vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Subs 143 through 151 skip idDrawGroup.idDrawGroupGA. Each creates an A_ layer while its
    ''' library file keeps its own letter prefix, running H_ through P_ in order.
    ''' </summary>
    Public Sub idDraw0A143()
        '原平面電力設備
        On Error Resume Next

        idDraw0AShow()
        Dim newLayer As AcadLayer
        newLayer = ThisDrawing.Layers.Add("A_原平面電力設備")
        newLayer.color = AcColor.acRed
        newLayer.Linetype = "CONTINUOUS"
        newLayer.LayerOn = True
        newLayer.Freeze = False
        ThisDrawing.ActiveLayer = newLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" + vbCr + "_adcnavigate" + vbCr + "C:\室內設計中心\平面圖庫\H_平面電力設備.dwg\圖塊" + vbCr)
        End If
    End Sub
    ''' <summary>
    ''' The layer is A_原平面給水設備 and the library is I_平面給水設備.dwg. The rest matches idDraw0A143.
    ''' </summary>
    Public Sub idDraw0A144()
        '原平面給水設備
        On Error Resume Next

        idDraw0AShow()
        Dim newLayer As AcadLayer
        newLayer = ThisDrawing.Layers.Add("A_原平面給水設備")
        newLayer.color = AcColor.acRed
        newLayer.Linetype = "CONTINUOUS"
        newLayer.LayerOn = True
        newLayer.Freeze = False
        ThisDrawing.ActiveLayer = newLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" + vbCr + "_adcnavigate" + vbCr + "C:\室內設計中心\平面圖庫\I_平面給水設備.dwg\圖塊" + vbCr)
        End If
    End Sub
    ''' <summary>
    ''' The layer is A_原平面空調設備 and the library is J_平面空調設備.dwg, with the same CONTINUOUS steps.
    ''' </summary>
    Public Sub idDraw0A145()
        '原平面空調設備
        On Error Resume Next

        idDraw0AShow()
        Dim newLayer As AcadLayer
        newLayer = ThisDrawing.Layers.Add("A_原平面空調設備")
        newLayer.color = AcColor.acRed
        newLayer.Linetype = "CONTINUOUS"
        newLayer.LayerOn = True
        newLayer.Freeze = False
        ThisDrawing.ActiveLayer = newLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" + vbCr + "_adcnavigate" + vbCr + "C:\室內設計中心\平面圖庫\J_平面空調設備.dwg\圖塊" + vbCr)
        End If
    End Sub
    ''' <summary>
    ''' The layer is A_原平面消防設備 and the library is K_平面消防設備.dwg.
    ''' </summary>
    Public Sub idDraw0A146()
        '原平面消防設備
        On Error Resume Next

        idDraw0AShow()
        Dim newLayer As AcadLayer
        newLayer = ThisDrawing.Layers.Add("A_原平面消防設備")
        newLayer.color = AcColor.acRed
        newLayer.Linetype = "CONTINUOUS"
        newLayer.LayerOn = True
        newLayer.Freeze = False
        ThisDrawing.ActiveLayer = newLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" + vbCr + "_adcnavigate" + vbCr + "C:\室內設計中心\平面圖庫\K_平面消防設備.dwg\圖塊" + vbCr)
        End If
    End Sub
    ''' <summary>
    ''' The layer is A_原平面資訊設備 and the library is L_平面資訊設備.dwg.
    ''' </summary>
    Public Sub idDraw0A147()
        '原平面資訊設備
        On Error Resume Next

        idDraw0AShow()
        Dim newLayer As AcadLayer
        newLayer = ThisDrawing.Layers.Add("A_原平面資訊設備")
        newLayer.color = AcColor.acRed
        newLayer.Linetype = "CONTINUOUS"
        newLayer.LayerOn = True
        newLayer.Freeze = False
        ThisDrawing.ActiveLayer = newLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" + vbCr + "_adcnavigate" + vbCr + "C:\室內設計中心\平面圖庫\L_平面資訊設備.dwg\圖塊" + vbCr)
        End If
    End Sub
    ''' <summary>
    ''' The layer is A_原平面保全設備 and the library is M_平面保全設備.dwg.
    ''' </summary>
    Public Sub idDraw0A148()
        '原平面保全設備
        On Error Resume Next

        idDraw0AShow()
        Dim newLayer As AcadLayer
        newLayer = ThisDrawing.Layers.Add("A_原平面保全設備")
        newLayer.color = AcColor.acRed
        newLayer.Linetype = "CONTINUOUS"
        newLayer.LayerOn = True
        newLayer.Freeze = False
        ThisDrawing.ActiveLayer = newLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" + vbCr + "_adcnavigate" + vbCr + "C:\室內設計中心\平面圖庫\M_平面保全設備.dwg\圖塊" + vbCr)
        End If
    End Sub
    ''' <summary>
    ''' The layer is A_原平面視聽設備 and the library is N_平面視聽設備.dwg.
    ''' </summary>
    Public Sub idDraw0A149()
        '原平面視聽設備
        On Error Resume Next

        idDraw0AShow()
        Dim newLayer As AcadLayer
        newLayer = ThisDrawing.Layers.Add("A_原平面視聽設備")
        newLayer.color = AcColor.acRed
        newLayer.Linetype = "CONTINUOUS"
        newLayer.LayerOn = True
        newLayer.Freeze = False
        ThisDrawing.ActiveLayer = newLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" + vbCr + "_adcnavigate" + vbCr + "C:\室內設計中心\平面圖庫\N_平面視聽設備.dwg\圖塊" + vbCr)
        End If
    End Sub
    ''' <summary>
    ''' The layer is A_原平面指標設備 and the library is O_平面指標設備.dwg.
    ''' </summary>
    Public Sub idDraw0A150()
        '原平面指標設備
        On Error Resume Next

        idDraw0AShow()
        Dim newLayer As AcadLayer
        newLayer = ThisDrawing.Layers.Add("A_原平面指標設備")
        newLayer.color = AcColor.acRed
        newLayer.Linetype = "CONTINUOUS"
        newLayer.LayerOn = True
        newLayer.Freeze = False
        ThisDrawing.ActiveLayer = newLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" + vbCr + "_adcnavigate" + vbCr + "C:\室內設計中心\平面圖庫\O_平面指標設備.dwg\圖塊" + vbCr)
        End If
    End Sub
    ''' <summary>
    ''' This is the last of the H_ to P_ equipment subs, using layer A_原平面招牌設備 and library
    ''' P_平面招牌設備.dwg.
    ''' </summary>
    Public Sub idDraw0A151()
        '原平面招牌設備
        On Error Resume Next

        idDraw0AShow()
        Dim newLayer As AcadLayer
        newLayer = ThisDrawing.Layers.Add("A_原平面招牌設備")
        newLayer.color = AcColor.acRed
        newLayer.Linetype = "CONTINUOUS"
        newLayer.LayerOn = True
        newLayer.Freeze = False
        ThisDrawing.ActiveLayer = newLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" + vbCr + "_adcnavigate" + vbCr + "C:\室內設計中心\平面圖庫\P_平面招牌設備.dwg\圖塊" + vbCr)
        End If
    End Sub
    ''' <summary>
    ''' From here to the end of the module no sub calls idDrawGroup.idDrawGroupGA.
    ''' </summary>
    Public Sub idDraw0A152()
        '原區域分界
        On Error Resume Next

        idDraw0AShow()

        '確定線形確實存在
        Dim l As Integer
        Dim NewLineTypeName As String
        NewLineTypeName = ""
        ' DIVIDE2 is checked with the same full scan and exact-name match as HIDDEN above, and it
        ' is loaded from the same acadiso.lin file when it is missing.
        For l = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(l).Name = "DIVIDE2" Then
                NewLineTypeName = ThisDrawing.Linetypes.Item(l).Name
            End If
        Next
        If NewLineTypeName = "" Then
            ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        Dim newLayer As AcadLayer
        ' Layers in the region group use the 0_ prefix here and in idDraw0A153 and idDraw0A154,
        ' while idDraw0A155 uses A_.
        newLayer = ThisDrawing.Layers.Add("0_原區域分界")
        newLayer.color = AcColor.acRed
        newLayer.Linetype = "DIVIDE2"
        newLayer.LayerOn = True
        newLayer.Freeze = False
        ThisDrawing.ActiveLayer = newLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" + vbCr + "_adcnavigate" + vbCr + "C:\室內設計中心\平面圖庫\0_區域分界.dwg\圖塊" + vbCr)
        End If

    End Sub
    Public Sub idDraw0A153()
        '原區域座標
        On Error Resume Next

        idDraw0AShow()

        Dim newLayer As AcadLayer
        newLayer = ThisDrawing.Layers.Add("0_原區域座標")
        newLayer.color = AcColor.acRed
        newLayer.Linetype = "CONTINUOUS"
        newLayer.LayerOn = True
        newLayer.Freeze = False
        ThisDrawing.ActiveLayer = newLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" + vbCr + "_adcnavigate" + vbCr + "C:\室內設計中心\平面圖庫\0_區域座標.dwg\圖塊" + vbCr)
        End If

    End Sub
    ''' <summary>
    ''' Its layer 0_原區域編號 and its library 0_區域編號.dwg share the 0_ prefix.
    ''' </summary>
    Public Sub idDraw0A154()
        '原區域編號
        On Error Resume Next

        idDraw0AShow()

        Dim newLayer As AcadLayer
        newLayer = ThisDrawing.Layers.Add("0_原區域編號")
        newLayer.color = AcColor.acRed
        newLayer.Linetype = "CONTINUOUS"
        newLayer.LayerOn = True
        newLayer.Freeze = False
        ThisDrawing.ActiveLayer = newLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" + vbCr + "_adcnavigate" + vbCr + "C:\室內設計中心\平面圖庫\0_區域編號.dwg\圖塊" + vbCr)
        End If

    End Sub
    Public Sub idDraw0A155()
        '現區域編號
        On Error Resume Next

        idDraw0AShow()

        Dim newLayer As AcadLayer
        ' This creates A_原區域編號 rather than the 0_ layer of idDraw0A154, yet it navigates to the
        ' same 0_區域編號.dwg library. Both subs therefore offer the same blocks but place them on
        ' different layers.
        newLayer = ThisDrawing.Layers.Add("A_原區域編號")
        newLayer.color = AcColor.acRed
        newLayer.Linetype = "CONTINUOUS"
        newLayer.LayerOn = True
        newLayer.Freeze = False
        ThisDrawing.ActiveLayer = newLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" + vbCr + "_adcnavigate" + vbCr + "C:\室內設計中心\平面圖庫\0_區域編號.dwg\圖塊" + vbCr)
        End If

    End Sub
    Public Sub idDraw0A156()
        '原中心線
        On Error Resume Next

        idDraw0AShow()

        '確定線形確實存在
        Dim l As Integer
        Dim NewLineTypeName As String
        NewLineTypeName = ""
        ' CENTER gets the same scan-then-load treatment as HIDDEN and DIVIDE2, so the assignment
        ' to newLayer.Linetype finds it present.
        For l = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(l).Name = "CENTER" Then
                NewLineTypeName = ThisDrawing.Linetypes.Item(l).Name
            End If
        Next
        If NewLineTypeName = "" Then
            ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        Dim newLayer As AcadLayer
        newLayer = ThisDrawing.Layers.Add("A_原中心線")
        newLayer.color = AcColor.acRed
        newLayer.Linetype = "CENTER"
        newLayer.LayerOn = True
        newLayer.Freeze = False
        ThisDrawing.ActiveLayer = newLayer
        If idDraw0ADC = True Then
            ' Unlike the earlier libraries, 中心線.dwg has no letter or 0_ prefix.
            ThisDrawing.SendCommand("_adcenter" + vbCr + "_adcnavigate" + vbCr + "C:\室內設計中心\平面圖庫\中心線.dwg\圖塊" + vbCr)
        End If

    End Sub
    Public Sub idDraw0A157()
        '原標註尺寸
        On Error Resume Next

        idDraw0AShow()

        Dim newLayer As AcadLayer
        newLayer = ThisDrawing.Layers.Add("A_原標註尺寸")
        newLayer.color = AcColor.acRed
        newLayer.Linetype = "CONTINUOUS"
        newLayer.LayerOn = True
        newLayer.Freeze = False
        ThisDrawing.ActiveLayer = newLayer
        ' -TOOLBAR with the _s option shows the toolbar named 標註. This call sits outside the
        ' idDraw0ADC check, so it is sent whether or not DesignCenter is opened.
        ThisDrawing.SendCommand("_-toolbar 標註 _s" + vbCr)

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" + vbCr + "_adcnavigate" + vbCr + "C:\室內設計中心\平面圖庫\標註尺寸.dwg\圖塊" + vbCr)
        End If

    End Sub
    ''' <summary>
    ''' This is the final sub and follows the CONTINUOUS pattern, with layer A_原文字說明 and library
    ''' 文字說明.dwg, without a toolbar step.
    ''' </summary>
    Public Sub idDraw0A158()
        '原文字說明
        On Error Resume Next

        idDraw0AShow()

        Dim newLayer As AcadLayer
        newLayer = ThisDrawing.Layers.Add("A_原文字說明")
        newLayer.color = AcColor.acRed
        newLayer.Linetype = "CONTINUOUS"
        newLayer.LayerOn = True
        newLayer.Freeze = False
        ThisDrawing.ActiveLayer = newLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" + vbCr + "_adcnavigate" + vbCr + "C:\室內設計中心\平面圖庫\文字說明.dwg\圖塊" + vbCr)
        End If
    End Sub
End Module
