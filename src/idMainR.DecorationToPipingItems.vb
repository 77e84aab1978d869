' These routines each prepare one drawing layer for a category of items and make it current, all
' under On Error Resume Next, so a failed step is skipped instead of stopping the routine.
' idDrawR38 to idDrawR51 call idDrawRShow, recolor an existing layer whose name has 原 after the R_
' prefix, then add or fetch the matching layer without 原, set it red, continuous, on and thawed,
' and make it active. idDrawR52 to idDrawR55 skip the 原 layer and instead make sure a named
' linetype is loaded from a .lin file before giving it to the new layer. Every routine ends by
' sending DesignCenter commands when idDrawRDC is true, navigating into the library drawing named
' like the layer.
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainR

    Public Sub idDrawR38()
        ' Every later statement runs even when an earlier one raises an error, so a missing layer
        ' or file never stops the routine before the active layer is set.
        On Error Resume Next
        ' idDrawRShow runs before any layer change, in every routine of this module.
        Call idDrawRShow()
        Dim iLayer As AcadLayer
        iLayer = ThisDrawing.Layers.Item("R_原電器")
        ' Only color 14 is applied to the 原 layer; it is not turned on, thawed or made current
        ' here.
        iLayer.color = 14
        ' iLayer is reassigned here, so all settings below apply to the layer without 原.
        iLayer = ThisDrawing.Layers.Add("R_電器")
        iLayer.color = AcColor.acRed
        iLayer.Linetype = "CONTINUOUS"
        iLayer.LayerOn = True
        ' Thawing comes before the ActiveLayer assignment because AutoCAD does not let a frozen
        ' layer be made current.
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
        ' Each vbCr acts as Enter: _adcenter opens DesignCenter, and _adcnavigate takes the
        ' following string as the location to open.
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                 "_adcnavigate" & vbCr &
                 "C:\室內設計中心\平面圖庫\R_電器.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Mirrors idDrawR38 step for step; only the layer pair and library drawing change, so an edit
    ''' to the sequence has to be repeated in each sibling routine.
    ''' </summary>
    Public Sub idDrawR39()
        On Error Resume Next
        Call idDrawRShow()
        Dim iLayer As AcadLayer
        iLayer = ThisDrawing.Layers.Item("R_原雜項")
        iLayer.color = 14
        iLayer = ThisDrawing.Layers.Add("R_雜項")
        iLayer.color = AcColor.acRed
        iLayer.Linetype = "CONTINUOUS"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                 "_adcnavigate" & vbCr &
                 "C:\室內設計中心\平面圖庫\R_雜項.dwg\圖塊" & vbCr)
    End Sub

    Public Sub idDrawR40()
        On Error Resume Next
        Call idDrawRShow()
        Dim iLayer As AcadLayer
        ' When this 原 layer is missing, iLayer is still Nothing after the failed lookup, so the
        ' color assignment also fails and is skipped.
        iLayer = ThisDrawing.Layers.Item("R_原景觀衛浴設備")
        iLayer.color = 14
        iLayer = ThisDrawing.Layers.Add("R_景觀衛浴設備")
        iLayer.color = AcColor.acRed
        iLayer.Linetype = "CONTINUOUS"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                 "_adcnavigate" & vbCr &
                 "C:\室內設計中心\平面圖庫\R_景觀衛浴設備.dwg\圖塊" & vbCr)
    End Sub

    Public Sub idDrawR41()
        On Error Resume Next
        Call idDrawRShow()
        Dim iLayer As AcadLayer
        iLayer = ThisDrawing.Layers.Item("R_原景觀廚具設備")
        iLayer.color = 14
        ' Both layers remain in the drawing afterwards: the 原 one recolored, this one made
        ' current.
        iLayer = ThisDrawing.Layers.Add("R_景觀廚具設備")
        iLayer.color = AcColor.acRed
        iLayer.Linetype = "CONTINUOUS"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                 "_adcnavigate" & vbCr &
                 "C:\室內設計中心\平面圖庫\R_景觀廚具設備.dwg\圖塊" & vbCr)
    End Sub

    Public Sub idDrawR42()
        On Error Resume Next
        Call idDrawRShow()
        Dim iLayer As AcadLayer
        iLayer = ThisDrawing.Layers.Item("R_原景觀燈具設備")
        iLayer.color = 14
        iLayer = ThisDrawing.Layers.Add("R_景觀燈具設備")
        iLayer.color = AcColor.acRed
        iLayer.Linetype = "CONTINUOUS"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ' ActiveLayer is set last among the layer steps, so entities drawn afterwards land on
        ' R_景觀燈具設備 with its red color and continuous linetype.
        ThisDrawing.ActiveLayer = iLayer
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                 "_adcnavigate" & vbCr &
                 "C:\室內設計中心\平面圖庫\R_景觀燈具設備.dwg\圖塊" & vbCr)
    End Sub

    Public Sub idDrawR43()
        On Error Resume Next
        Call idDrawRShow()
        Dim iLayer As AcadLayer
        iLayer = ThisDrawing.Layers.Item("R_原景觀電力設備")
        iLayer.color = 14
        iLayer = ThisDrawing.Layers.Add("R_景觀電力設備")
        ' acRed overwrites any color the layer already had, so rerunning the routine resets a
        ' color changed by hand.
        iLayer.color = AcColor.acRed
        iLayer.Linetype = "CONTINUOUS"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                 "_adcnavigate" & vbCr &
                 "C:\室內設計中心\平面圖庫\R_景觀電力設備.dwg\圖塊" & vbCr)
    End Sub

    Public Sub idDrawR44()
        On Error Resume Next
        Call idDrawRShow()
        Dim iLayer As AcadLayer
        iLayer = ThisDrawing.Layers.Item("R_原景觀給水設備")
        iLayer.color = 14
        ' If Add raises an error, iLayer keeps pointing at the 原 layer, and the settings and
        ' ActiveLayer below then apply to that layer instead; if the lookup failed as well, iLayer
        ' is Nothing and every step through ActiveLayer fails.
        iLayer = ThisDrawing.Layers.Add("R_景觀給水設備")
        iLayer.color = AcColor.acRed
        iLayer.Linetype = "CONTINUOUS"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                 "_adcnavigate" & vbCr &
                 "C:\室內設計中心\平面圖庫\R_景觀給水設備.dwg\圖塊" & vbCr)
    End Sub

    Public Sub idDrawR45()
        On Error Resume Next
        Call idDrawRShow()
        Dim iLayer As AcadLayer
        iLayer = ThisDrawing.Layers.Item("R_原景觀空調設備")
        iLayer.color = 14
        iLayer = ThisDrawing.Layers.Add("R_景觀空調設備")
        iLayer.color = AcColor.acRed
        iLayer.Linetype = "CONTINUOUS"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
        ' idDrawRDC is only evaluated as a condition; when it is false the routine ends with the
        ' layer already current and no DesignCenter input sent.
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                 "_adcnavigate" & vbCr &
                 "C:\室內設計中心\平面圖庫\R_景觀空調設備.dwg\圖塊" & vbCr)

    End Sub

    Public Sub idDrawR46()
        On Error Resume Next
        Call idDrawRShow()
        Dim iLayer As AcadLayer
        iLayer = ThisDrawing.Layers.Item("R_原景觀消防設備")
        iLayer.color = 14
        iLayer = ThisDrawing.Layers.Add("R_景觀消防設備")
        iLayer.color = AcColor.acRed
        iLayer.Linetype = "CONTINUOUS"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
        ' The navigation target continues past the .dwg file name into a node inside that drawing.
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                "_adcnavigate" & vbCr &
                "C:\室內設計中心\平面圖庫\R_景觀消防設備.dwg\圖塊" & vbCr)

    End Sub

    Public Sub idDrawR47()
        On Error Resume Next
        Call idDrawRShow()
        Dim iLayer As AcadLayer
        iLayer = ThisDrawing.Layers.Item("R_原景觀資訊設備")
        iLayer.color = 14
        ' CONTINUOUS is always present in an AutoCAD drawing, so unlike idDrawR52 to idDrawR55 no
        ' linetype load is needed.
        iLayer = ThisDrawing.Layers.Add("R_景觀資訊設備")
        iLayer.color = AcColor.acRed
        iLayer.Linetype = "CONTINUOUS"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                 "_adcnavigate" & vbCr &
                 "C:\室內設計中心\平面圖庫\R_景觀資訊設備.dwg\圖塊" & vbCr)
    End Sub

    Public Sub idDrawR48()
        On Error Resume Next
        Call idDrawRShow()
        Dim iLayer As AcadLayer
        iLayer = ThisDrawing.Layers.Item("R_原景觀保全設備")
        iLayer.color = 14
        iLayer = ThisDrawing.Layers.Add("R_景觀保全設備")
        iLayer.color = AcColor.acRed
        iLayer.Linetype = "CONTINUOUS"
        ' Turning the layer on matters even after it becomes current, since an off layer can be
        ' current but hides what is drawn on it.
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                 "_adcnavigate" & vbCr &
                 "C:\室內設計中心\平面圖庫\R_景觀保全設備.dwg\圖塊" & vbCr)
    End Sub

    Public Sub idDrawR49()
        On Error Resume Next
        Call idDrawRShow()
        Dim iLayer As AcadLayer
        iLayer = ThisDrawing.Layers.Item("R_原景觀視聽設備")
        iLayer.color = 14
        ' Same add-configure-activate order as the routines above; the 原 layer is recolored first.
        iLayer = ThisDrawing.Layers.Add("R_景觀視聽設備")
        iLayer.color = AcColor.acRed
        iLayer.Linetype = "CONTINUOUS"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                 "_adcnavigate" & vbCr &
                 "C:\室內設計中心\平面圖庫\R_景觀視聽設備.dwg\圖塊" & vbCr)
    End Sub

    Public Sub idDrawR50()
        On Error Resume Next
        Call idDrawRShow()
        Dim iLayer As AcadLayer
        iLayer = ThisDrawing.Layers.Item("R_原景觀指標設備")
        iLayer.color = 14
        ' Rerunning is harmless for the layer settings, since each assignment sets a fixed value.
        iLayer = ThisDrawing.Layers.Add("R_景觀指標設備")
        iLayer.color = AcColor.acRed
        iLayer.Linetype = "CONTINUOUS"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                 "_adcnavigate" & vbCr &
                 "C:\室內設計中心\平面圖庫\R_景觀指標設備.dwg\圖塊" & vbCr)
    End Sub

    Public Sub idDrawR51()
        On Error Resume Next
        Call idDrawRShow()
        Dim iLayer As AcadLayer
        iLayer = ThisDrawing.Layers.Item("R_原景觀招牌設備")
        iLayer.color = 14
        ' Assigning the layer and navigating DesignCenter are independent; a failed navigation
        ' leaves the layer current.
        iLayer = ThisDrawing.Layers.Add("R_景觀招牌設備")
        iLayer.color = AcColor.acRed
        iLayer.Linetype = "CONTINUOUS"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                 "_adcnavigate" & vbCr &
                 "C:\室內設計中心\平面圖庫\R_景觀招牌設備.dwg\圖塊" & vbCr)
    End Sub

    Public Sub idDrawR52()
        On Error Resume Next
        Call idDrawRShow()
        ' With zero linetypes, Count - 1 is -1, so the loop body never runs and foundName stays
        ' empty.
        Dim Loader As Integer
        Dim foundName As String
        foundName = ""
        Dim iLayer As AcadLayer
        ' The scan visits every linetype without exiting early; foundName only ever receives the
        ' searched name, so it acts as a found flag.
        For Loader = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(Loader).Name = "景觀衛浴管線" Then
                foundName = ThisDrawing.Linetypes.Item(Loader).Name
            End If
        Next
        ' Load is only attempted when the scan found no match, since loading a name already in the
        ' drawing raises an error.
        If foundName = "" Then
            ' If the .lin file lacks this name or cannot be read, Load fails silently and the
            ' Linetype assignment below fails too, so the layer keeps its existing or default
            ' linetype.
            ThisDrawing.Linetypes.Load("景觀衛浴管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        iLayer = ThisDrawing.Layers.Add("R_景觀衛浴管線")
        iLayer.color = AcColor.acRed
        ' This assignment depends on the load step above having made the linetype available in the
        ' drawing.
        iLayer.Linetype = "景觀衛浴管線"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                 "_adcnavigate" & vbCr &
                 "C:\室內設計中心\平面圖庫\R_景觀衛浴管線.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Same scan-load-assign sequence as idDrawR52 for its own linetype; no 原 layer is recolored in
    ''' these pipe routines.
    ''' </summary>
    Public Sub idDrawR53()
        On Error Resume Next
        Call idDrawRShow()
        Dim Loader As Integer
        Dim foundName As String
        foundName = ""
        Dim iLayer As AcadLayer
        For Loader = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(Loader).Name = "景觀廚具管線" Then
                foundName = ThisDrawing.Linetypes.Item(Loader).Name
            End If
        Next
        If foundName = "" Then
            ThisDrawing.Linetypes.Load("景觀廚具管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        iLayer = ThisDrawing.Layers.Add("R_景觀廚具管線")
        iLayer.color = AcColor.acRed
        ' The layer and linetype names differ only by the R_ prefix, and both must be changed
        ' together with the library drawing name when renaming.
        iLayer.Linetype = "景觀廚具管線"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                 "_adcnavigate" & vbCr &
                 "C:\室內設計中心\平面圖庫\R_景觀廚具管線.dwg\圖塊" & vbCr)
    End Sub

    Public Sub idDrawR54()
        On Error Resume Next
        Call idDrawRShow()
        Dim Loader As Integer
        Dim foundName As String
        foundName = ""
        Dim iLayer As AcadLayer
        For Loader = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(Loader).Name = "景觀燈具管線" Then
                foundName = ThisDrawing.Linetypes.Item(Loader).Name
            End If
        Next
        If foundName = "" Then
            ' All four pipe routines load from the same acadiso.lin path, so each linetype name
            ' must be defined in that one file.
            ThisDrawing.Linetypes.Load("景觀燈具管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        iLayer = ThisDrawing.Layers.Add("R_景觀燈具管線")
        iLayer.color = AcColor.acRed
        iLayer.Linetype = "景觀燈具管線"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                 "_adcnavigate" & vbCr &
                 "C:\室內設計中心\平面圖庫\R_景觀燈具管線.dwg\圖塊" & vbCr)
    End Sub

    Public Sub idDrawR55()
        On Error Resume Next
        Call idDrawRShow()
        Dim Loader As Integer
        Dim foundName As String
        foundName = ""
        Dim iLayer As AcadLayer
        For Loader = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(Loader).Name = "景觀電力管線" Then
                foundName = ThisDrawing.Linetypes.Item(Loader).Name
            End If
        Next
        If foundName = "" Then
            ThisDrawing.Linetypes.Load("景觀電力管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        iLayer = ThisDrawing.Layers.Add("R_景觀電力管線")
        iLayer.color = AcColor.acRed
        iLayer.Linetype = "景觀電力管線"
        iLayer.LayerOn = True
        iLayer.Freeze = False
        ThisDrawing.ActiveLayer = iLayer
        ' DesignCenter navigation runs after the layer is current, so it is the final step whether
        ' or not the linetype load succeeded.
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr &
                 "_adcnavigate" & vbCr &
                 "C:\室內設計中心\平面圖庫\R_景觀電力管線.dwg\圖塊" & vbCr)
    End Sub

End Module
