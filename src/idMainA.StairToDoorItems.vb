' Each public routine gets the drawing ready for one kind of plan element, and all of them follow
' the same order. It calls idDrawAShow, then for the non-door routines sets the matching "0_原…"
' layer to color 14. It then gets the target layer through Layers.Add and forces it to color 1,
' continuous or hidden linetype, on and thawed, before making it the active layer. When the shared
' flag idDrawADC is True, it sends DesignCenter commands that browse the 圖塊 (block) entry of the
' library drawing with the same layer name. Door routines call idDrawGroupDoor in place of the "原"
' recolor step, and two routines first make sure the HIDDEN linetype is loaded.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Partial Module idMainA

    ''' <summary>
    ''' Recolors the source layer 0_原向下樓梯扶手 and makes 0_向下樓梯扶手 current. idDrawA12 through idDrawA19
    ''' repeat this shape exactly, with only the two layer names and the library file changed.
    ''' </summary>
    Public Sub idDrawA11_1()
        ' Every failure in the routine is skipped. If 0_原向下樓梯扶手 does not exist, Item raises,
        ' idDocLayer stays Nothing and the color assignment also fails silently, so execution
        ' still reaches Add and the target layer is still prepared.
        On Error Resume Next
        Dim idDocLayer As AcadLayer
        Call idDrawAShow()
        ' The layer is looked up by exact name. Only the source layer's color changes here; its
        ' on, freeze and linetype state are left as they were.
        idDocLayer = ThisDrawing.Layers.Item("0_原向下樓梯扶手")
        idDocLayer.color = 14
        ' The variable is reused for the target layer. Color, linetype, visibility and freeze are
        ' assigned on every call, not only when the layer is first created, so earlier manual
        ' changes to this layer are overwritten each time the routine runs.
        idDocLayer = ThisDrawing.Layers.Add("0_向下樓梯扶手")
        idDocLayer.color = 1
        idDocLayer.Linetype = "CONTINUOUS"
        idDocLayer.LayerOn = True
        ' Thawing has to happen before the layer is made current, because AutoCAD refuses to make
        ' a frozen layer the active layer; under Resume Next that refusal would pass silently and
        ' leave the previous layer current.
        idDocLayer.Freeze = False

        ThisDrawing.ActiveLayer = idDocLayer
        ' idDrawADC is a module-wide switch that is not set in this file. When it is False, the
        ' routine ends after the layer setup and no DesignCenter palette is opened.
        If idDrawADC = True Then
            ' The three pieces are sent as one command-line stream separated by carriage returns.
            ' _adcenter opens DesignCenter, _adcnavigate then takes the path, and the path points
            ' at the block table of the library drawing with the same name as the new layer. The
            ' leading underscore selects the English command names regardless of the AutoCAD
            ' language.
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_樓梯扶手.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same pattern for 0_天花屋簷, except this layer is given the HIDDEN linetype, which must exist in
    ''' the drawing before it can be assigned.
    ''' </summary>
    Public Sub idDrawA172()
        On Error Resume Next
        Dim idDocLineT As IAcadLineType, i As Integer, s As String
        Dim idDocLayer As AcadLayer
        Call idDrawAShow()
        s = ""
        ' The loop scans every loaded linetype by index and compares names with a case-sensitive
        ' match. s ends as "HIDDEN" when a match is found and stays empty otherwise. For example,
        ' with only ByBlock, ByLayer and Continuous loaded, s remains "".
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            idDocLineT = ThisDrawing.Linetypes.Item(i)
            If idDocLineT.Name = "HIDDEN" Then
                s = idDocLineT.Name
            End If
        Next i
        ' The linetype is loaded from the fixed acadiso.lin path only when the scan found nothing,
        ' so a drawing that already has HIDDEN is not asked to load it a second time.
        If s = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        idDocLayer = ThisDrawing.Layers.Item("0_原天花屋簷")
        idDocLayer.color = 14
        idDocLayer = ThisDrawing.Layers.Add("0_天花屋簷")
        idDocLayer.color = 1
        ' If the load above failed, for instance because the .lin file is absent, this assignment
        ' also fails silently and the layer keeps its previous linetype.
        idDocLayer.Linetype = "HIDDEN"
        idDocLayer.LayerOn = True
        idDocLayer.Freeze = False
        ThisDrawing.ActiveLayer = idDocLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_天花屋簷.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Repeats idDrawA172 step for step for the 0_遮雨棚 layer, including its own HIDDEN scan, so
    ''' either routine works when it is the first one run in a drawing.
    ''' </summary>
    Public Sub idDrawA173()
        On Error Resume Next
        Dim idDocLineT As IAcadLineType, i As Integer, s As String
        Dim idDocLayer As AcadLayer
        Call idDrawAShow()
        s = ""
        ' The scan is duplicated rather than shared. Any change to how HIDDEN is detected or
        ' loaded has to be made here and in idDrawA172.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            idDocLineT = ThisDrawing.Linetypes.Item(i)
            If idDocLineT.Name = "HIDDEN" Then
                s = idDocLineT.Name
            End If
        Next i
        If s = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        idDocLayer = ThisDrawing.Layers.Item("0_原遮雨棚")
        idDocLayer.color = 14
        idDocLayer = ThisDrawing.Layers.Add("0_遮雨棚")
        idDocLayer.color = 1
        idDocLayer.Linetype = "HIDDEN"
        idDocLayer.LayerOn = True
        idDocLayer.Freeze = False
        ThisDrawing.ActiveLayer = idDocLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_遮雨棚.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Continuous-linetype routine for the 0_高牆 pair. The source layer is recolored before the
    ''' target layer is created, so both lookups run against the same Layers collection.
    ''' </summary>
    Public Sub idDrawA12()
        On Error Resume Next
        Dim idDocLayer As AcadLayer
        Call idDrawAShow()
        idDocLayer = ThisDrawing.Layers.Item("0_原高牆")
        idDocLayer.color = 14
        idDocLayer = ThisDrawing.Layers.Add("0_高牆")
        idDocLayer.color = 1
        idDocLayer.Linetype = "CONTINUOUS"
        idDocLayer.LayerOn = True
        idDocLayer.Freeze = False

        ThisDrawing.ActiveLayer = idDocLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_高牆.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same steps for the 0_矮牆 pair. Only the two layer names and the DesignCenter path differ from
    ''' idDrawA12.
    ''' </summary>
    Public Sub idDrawA13()
        On Error Resume Next
        Dim idDocLayer As AcadLayer
        Call idDrawAShow()
        idDocLayer = ThisDrawing.Layers.Item("0_原矮牆")
        idDocLayer.color = 14
        idDocLayer = ThisDrawing.Layers.Add("0_矮牆")
        idDocLayer.color = 1
        idDocLayer.Linetype = "CONTINUOUS"
        idDocLayer.LayerOn = True
        idDocLayer.Freeze = False

        ThisDrawing.ActiveLayer = idDocLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_矮牆.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same steps for the 0_女兒牆 pair, with the library drawing 0_女兒牆.dwg.
    ''' </summary>
    Public Sub idDrawA18()
        On Error Resume Next
        Dim idDocLayer As AcadLayer
        Call idDrawAShow()
        idDocLayer = ThisDrawing.Layers.Item("0_原女兒牆")
        idDocLayer.color = 14
        idDocLayer = ThisDrawing.Layers.Add("0_女兒牆")
        idDocLayer.color = 1
        idDocLayer.Linetype = "CONTINUOUS"
        idDocLayer.LayerOn = True
        idDocLayer.Freeze = False

        ThisDrawing.ActiveLayer = idDocLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_女兒牆.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same steps for the 0_花台 pair.
    ''' </summary>
    Public Sub idDrawA14()
        On Error Resume Next
        Dim idDocLayer As AcadLayer
        Call idDrawAShow()
        idDocLayer = ThisDrawing.Layers.Item("0_原花台")
        idDocLayer.color = 14
        idDocLayer = ThisDrawing.Layers.Add("0_花台")
        idDocLayer.color = 1
        idDocLayer.Linetype = "CONTINUOUS"
        idDocLayer.LayerOn = True
        idDocLayer.Freeze = False

        ThisDrawing.ActiveLayer = idDocLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_花台.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same steps for the 0_陽台 pair.
    ''' </summary>
    Public Sub idDrawA15()
        On Error Resume Next
        Dim idDocLayer As AcadLayer
        Call idDrawAShow()
        idDocLayer = ThisDrawing.Layers.Item("0_原陽台")
        idDocLayer.color = 14
        idDocLayer = ThisDrawing.Layers.Add("0_陽台")
        idDocLayer.color = 1
        idDocLayer.Linetype = "CONTINUOUS"
        idDocLayer.LayerOn = True
        idDocLayer.Freeze = False

        ThisDrawing.ActiveLayer = idDocLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_陽台.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same steps for the 0_露台 pair.
    ''' </summary>
    Public Sub idDrawA16()
        On Error Resume Next
        Dim idDocLayer As AcadLayer
        Call idDrawAShow()
        idDocLayer = ThisDrawing.Layers.Item("0_原露台")
        idDocLayer.color = 14
        idDocLayer = ThisDrawing.Layers.Add("0_露台")
        idDocLayer.color = 1
        idDocLayer.Linetype = "CONTINUOUS"
        idDocLayer.LayerOn = True
        idDocLayer.Freeze = False

        ThisDrawing.ActiveLayer = idDocLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_露台.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same steps for the 0_階梯 pair.
    ''' </summary>
    Public Sub idDrawA19()
        On Error Resume Next
        Dim idDocLayer As AcadLayer
        Call idDrawAShow()
        idDocLayer = ThisDrawing.Layers.Item("0_原階梯")
        idDocLayer.color = 14
        idDocLayer = ThisDrawing.Layers.Add("0_階梯")
        idDocLayer.color = 1
        idDocLayer.Linetype = "CONTINUOUS"
        idDocLayer.LayerOn = True
        idDocLayer.Freeze = False

        ThisDrawing.ActiveLayer = idDocLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_階梯.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same steps for the 0_欄杆 pair. This is the last routine that recolors a "0_原" source layer;
    ''' the door routines below do not.
    ''' </summary>
    Public Sub idDrawA17()
        On Error Resume Next
        Dim idDocLayer As AcadLayer
        Call idDrawAShow()
        idDocLayer = ThisDrawing.Layers.Item("0_原欄杆")
        idDocLayer.color = 14
        idDocLayer = ThisDrawing.Layers.Add("0_欄杆")
        idDocLayer.color = 1
        idDocLayer.Linetype = "CONTINUOUS"
        idDocLayer.LayerOn = True
        idDocLayer.Freeze = False

        ThisDrawing.ActiveLayer = idDocLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_欄杆.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' The first of the door routines, which runs through idDrawA32. Each calls idDrawGroupDoor
    ''' between idDrawAShow and the layer setup, and none of them touches a "原" layer.
    ''' </summary>
    Public Sub idDrawA22()
        On Error Resume Next
        Dim idDocLayer As AcadLayer
        Call idDrawAShow()
        ' Because idDrawGroupDoor runs before the door layer becomes active, whatever it changes
        ' in the drawing happens while the previously active layer is still current.
        Call idDrawGroupDoor()
        idDocLayer = ThisDrawing.Layers.Add("0_單扇門")
        idDocLayer.color = 1
        idDocLayer.Linetype = "CONTINUOUS"
        idDocLayer.LayerOn = True
        idDocLayer.Freeze = False

        ThisDrawing.ActiveLayer = idDocLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_單扇門.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Door routine for 0_雙扇門, identical to idDrawA22 apart from the names.
    ''' </summary>
    Public Sub idDrawA23()
        On Error Resume Next
        Dim idDocLayer As AcadLayer
        Call idDrawAShow()
        Call idDrawGroupDoor()
        idDocLayer = ThisDrawing.Layers.Add("0_雙扇門")
        idDocLayer.color = 1
        idDocLayer.Linetype = "CONTINUOUS"
        idDocLayer.LayerOn = True
        idDocLayer.Freeze = False

        ThisDrawing.ActiveLayer = idDocLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_雙扇門.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Door routine for 0_子母門.
    ''' </summary>
    Public Sub idDrawA24()
        On Error Resume Next
        Dim idDocLayer As AcadLayer
        Call idDrawAShow()
        Call idDrawGroupDoor()
        idDocLayer = ThisDrawing.Layers.Add("0_子母門")
        idDocLayer.color = 1
        idDocLayer.Linetype = "CONTINUOUS"
        idDocLayer.LayerOn = True
        idDocLayer.Freeze = False

        ThisDrawing.ActiveLayer = idDocLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_子母門.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Door routine for 0_隱藏門. Despite the name, its layer gets the CONTINUOUS linetype like the
    ''' other doors, not HIDDEN.
    ''' </summary>
    Public Sub idDrawA25()
        On Error Resume Next
        Dim idDocLayer As AcadLayer
        Call idDrawAShow()
        Call idDrawGroupDoor()
        idDocLayer = ThisDrawing.Layers.Add("0_隱藏門")
        idDocLayer.color = 1
        idDocLayer.Linetype = "CONTINUOUS"
        idDocLayer.LayerOn = True
        idDocLayer.Freeze = False

        ThisDrawing.ActiveLayer = idDocLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_隱藏門.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Door routine for 0_縮拉門.
    ''' </summary>
    Public Sub idDrawA26()
        On Error Resume Next
        Dim idDocLayer As AcadLayer
        Call idDrawAShow()
        Call idDrawGroupDoor()
        idDocLayer = ThisDrawing.Layers.Add("0_縮拉門")
        idDocLayer.color = 1
        idDocLayer.Linetype = "CONTINUOUS"
        idDocLayer.LayerOn = True
        idDocLayer.Freeze = False

        ThisDrawing.ActiveLayer = idDocLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_縮拉門.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Door routine for 0_落地門.
    ''' </summary>
    Public Sub idDrawA27()
        On Error Resume Next
        Dim idDocLayer As AcadLayer
        Call idDrawAShow()
        Call idDrawGroupDoor()
        idDocLayer = ThisDrawing.Layers.Add("0_落地門")
        idDocLayer.color = 1
        idDocLayer.Linetype = "CONTINUOUS"
        idDocLayer.LayerOn = True
        idDocLayer.Freeze = False

        ThisDrawing.ActiveLayer = idDocLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_落地門.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Door routine for 0_鐵捲門.
    ''' </summary>
    Public Sub idDrawA28()
        On Error Resume Next
        Dim idDocLayer As AcadLayer
        Call idDrawAShow()
        Call idDrawGroupDoor()
        idDocLayer = ThisDrawing.Layers.Add("0_鐵捲門")
        idDocLayer.color = 1
        idDocLayer.Linetype = "CONTINUOUS"
        idDocLayer.LayerOn = True
        idDocLayer.Freeze = False

        ThisDrawing.ActiveLayer = idDocLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_鐵捲門.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Door routine for 0_橫開門.
    ''' </summary>
    Public Sub idDrawA29()
        On Error Resume Next
        Dim idDocLayer As AcadLayer
        Call idDrawAShow()
        Call idDrawGroupDoor()
        idDocLayer = ThisDrawing.Layers.Add("0_橫開門")
        idDocLayer.color = 1
        idDocLayer.Linetype = "CONTINUOUS"
        idDocLayer.LayerOn = True
        idDocLayer.Freeze = False

        ThisDrawing.ActiveLayer = idDocLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_橫開門.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Door routine for 0_旋轉門.
    ''' </summary>
    Public Sub idDrawA30()
        On Error Resume Next
        Dim idDocLayer As AcadLayer
        Call idDrawAShow()
        Call idDrawGroupDoor()
        idDocLayer = ThisDrawing.Layers.Add("0_旋轉門")
        idDocLayer.color = 1
        idDocLayer.Linetype = "CONTINUOUS"
        idDocLayer.LayerOn = True
        idDocLayer.Freeze = False

        ThisDrawing.ActiveLayer = idDocLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_旋轉門.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Door routine for 0_折疊門.
    ''' </summary>
    Public Sub idDrawA31()
        On Error Resume Next
        Dim idDocLayer As AcadLayer
        Call idDrawAShow()
        Call idDrawGroupDoor()
        idDocLayer = ThisDrawing.Layers.Add("0_折疊門")
        idDocLayer.color = 1
        idDocLayer.Linetype = "CONTINUOUS"
        idDocLayer.LayerOn = True
        idDocLayer.Freeze = False

        ThisDrawing.ActiveLayer = idDocLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_折疊門.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Door routine for 0_門扇. As with the others, the DesignCenter path is built from the same text
    ''' as the layer name, so renaming the layer also requires a library drawing with the new name.
    ''' </summary>
    Public Sub idDrawA32()
        On Error Resume Next
        Dim idDocLayer As AcadLayer
        Call idDrawAShow()
        Call idDrawGroupDoor()
        idDocLayer = ThisDrawing.Layers.Add("0_門扇")
        idDocLayer.color = 1
        idDocLayer.Linetype = "CONTINUOUS"
        idDocLayer.LayerOn = True
        idDocLayer.Freeze = False

        ThisDrawing.ActiveLayer = idDocLayer
        ' When idDrawADC is True, the palette opens after the layer is already current, so blocks
        ' inserted from DesignCenter land on 0_門扇 unless they carry their own layers.
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_門扇.dwg\圖塊" & vbCr)
        End If
    End Sub
End Module
