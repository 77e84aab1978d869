' Prepares the drawing for placing one cabinet, table or seating block per command: each public
' Sub runs idDraw0AShow, then one idDrawGroup routine, makes sure any linetype it needs is loaded,
' creates or reuses a named layer, styles it red, and makes it current. When the flag idDraw0ADC
' is True, it then steers DesignCenter to the matching library drawing, so the user can insert
' from it onto the now-current layer. The linetype must be loaded before it is assigned, and the
' layer must be thawed before it is made current. idDraw0A54 to idDraw0A58 call idDrawGroupQF,
' idDraw0A59 to idDraw0A65 call idDrawGroupQS, and idDraw0A66 to idDraw0A69 call idDrawGroupQA.
Imports Autodesk.AutoCAD.Interop

Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMain0A

    ''' <summary>
    ''' Readies layer 0_原中吊櫃 with a red HIDDEN style and can open its block library; every Sub below
    ''' repeats this pattern with a different layer, linetype and library file.
    ''' </summary>
    Public Sub idDraw0A54()

        ' With Resume Next, any failing call is skipped without a message; for instance, if
        ' acadiso.lin cannot be found, Load fails, the Linetype assignment then also fails, and
        ' the layer keeps whatever linetype it had while the rest of the Sub still runs.
        On Error Resume Next
        Call idDraw0AShow()
        Call idDrawGroup.idDrawGroupQF
        Dim ib As Integer
        Dim ic As String = ""
        ' Scans every loaded linetype without stopping early; ic ends non-empty only when a name
        ' equals "HIDDEN", and only that emptiness is used afterwards.
        For ib = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(ib).Name = "HIDDEN" Then
                ic = ThisDrawing.Linetypes.Item(ib).Name
            End If
        Next
        ' A layer can only reference a linetype already in the drawing, so HIDDEN is loaded from
        ' the shared .lin file only when the scan found nothing; loading one that already exists
        ' would raise an error.
        If ic = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        Dim Layerobj As AcadLayer


        ' Layers.Add returns the existing layer when the name is already present, so running the
        ' command again re-applies the colour, linetype and visibility instead of duplicating the
        ' layer.
        Layerobj = ThisDrawing.Layers.Add("0_原中吊櫃")
        Layerobj.color = AcColor.acRed
        Layerobj.Linetype = "HIDDEN"
        Layerobj.LayerOn = True
        ' The layer is thawed and switched on before it is made current, since AutoCAD will not
        ' make a frozen layer the active one.
        Layerobj.Freeze = False

        ThisDrawing.ActiveLayer = Layerobj

        ' Each vbCr acts like pressing Enter: the first opens DesignCenter, the second starts its
        ' navigate command, and the third submits the path, whose trailing \圖塊 segment points
        ' inside the library drawing rather than at the file itself.
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_中吊櫃.dwg" & "\圖塊" & vbCr)
        End If

    End Sub
    ''' <summary>
    ''' Same flow as idDraw0A54 but for 0_原低吊櫃 with CONTINUOUS; that linetype is built into every
    ''' drawing, so no load step is needed.
    ''' </summary>
    Public Sub idDraw0A55()

        On Error Resume Next
        Call idDraw0AShow()
        Call idDrawGroup.idDrawGroupQF

        Dim Layerobj As AcadLayer

        Layerobj = ThisDrawing.Layers.Add("0_原低吊櫃")
        Layerobj.color = AcColor.acRed
        Layerobj.Linetype = "CONTINUOUS"
        Layerobj.LayerOn = True
        Layerobj.Freeze = False

        ThisDrawing.ActiveLayer = Layerobj
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_低吊櫃.dwg" & "\圖塊" & vbCr)
        End If

    End Sub
    ''' <summary>
    ''' Same shape as idDraw0A55 for 0_原矮櫃: solid red layer, no linetype loading.
    ''' </summary>
    Public Sub idDraw0A56()

        On Error Resume Next
        Call idDraw0AShow()
        Call idDrawGroup.idDrawGroupQF

        Dim Layerobj As AcadLayer

        Layerobj = ThisDrawing.Layers.Add("0_原矮櫃")
        Layerobj.color = AcColor.acRed
        Layerobj.Linetype = "CONTINUOUS"
        Layerobj.LayerOn = True
        Layerobj.Freeze = False

        ThisDrawing.ActiveLayer = Layerobj
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_矮櫃.dwg" & "\圖塊" & vbCr)
        End If

    End Sub
    ''' <summary>
    ''' Hidden-line layer 0_原層板; the HIDDEN check is repeated so this Sub also works when it is the
    ''' first one run in a fresh drawing.
    ''' </summary>
    Public Sub idDraw0A57()

        On Error Resume Next
        Call idDraw0AShow()
        Call idDrawGroup.idDrawGroupQF
        Dim ib As Integer
        Dim ic As String = ""
        For ib = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(ib).Name = "HIDDEN" Then
                ic = ThisDrawing.Linetypes.Item(ib).Name
            End If
        Next
        If ic = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        Dim Layerobj As AcadLayer
        Layerobj = ThisDrawing.Layers.Add("0_原層板")
        Layerobj.color = AcColor.acRed
        Layerobj.Linetype = "HIDDEN"
        Layerobj.LayerOn = True
        Layerobj.Freeze = False

        ThisDrawing.ActiveLayer = Layerobj
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_層板.dwg" & "\圖塊" & vbCr)
        End If

    End Sub
    ''' <summary>
    ''' Same as idDraw0A57 for 0_原櫃門示意, again red with HIDDEN.
    ''' </summary>
    Public Sub idDraw0A58()

        On Error Resume Next
        Call idDraw0AShow()
        Call idDrawGroup.idDrawGroupQF
        Dim ib As Integer
        Dim ic As String = ""
        For ib = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(ib).Name = "HIDDEN" Then
                ic = ThisDrawing.Linetypes.Item(ib).Name
            End If
        Next
        If ic = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        Dim Layerobj As AcadLayer
        Layerobj = ThisDrawing.Layers.Add("0_原櫃門示意")
        Layerobj.color = AcColor.acRed
        Layerobj.Linetype = "HIDDEN"
        Layerobj.LayerOn = True
        Layerobj.Freeze = False

        ThisDrawing.ActiveLayer = Layerobj
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_櫃門示意.dwg" & "\圖塊" & vbCr)
        End If

    End Sub
    ''' <summary>
    ''' First of the Subs that call idDrawGroupQS instead of idDrawGroupQF; otherwise identical to
    ''' idDraw0A55, for layer 0_原系統高櫃.
    ''' </summary>
    Public Sub idDraw0A59()


        On Error Resume Next
        Call idDraw0AShow()
        Call idDrawGroup.idDrawGroupQS


        Dim Layerobj As AcadLayer

        Layerobj = ThisDrawing.Layers.Add("0_原系統高櫃")
        Layerobj.color = AcColor.acRed
        Layerobj.Linetype = "CONTINUOUS"
        Layerobj.LayerOn = True
        Layerobj.Freeze = False

        ThisDrawing.ActiveLayer = Layerobj
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_系統高櫃.dwg" & "\圖塊" & vbCr)
        End If

    End Sub
    ''' <summary>
    ''' Variant of idDraw0A59 that also creates a companion layer drawn with CENTER; both layers are
    ''' created, but only the second ends up current, because Layer_Obj is reassigned before
    ''' ActiveLayer is set.
    ''' </summary>
    Public Sub idDraw0A59_1()
        On Error Resume Next

        idDraw0AShow()
        idDrawGroup.idDrawGroupQS()

        Dim idIdx As Integer
        Dim idThis As String = ""
        For idIdx = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idIdx).Name = "CENTER" Then
                idThis = ThisDrawing.Linetypes.Item(idIdx).Name
            End If
        Next

        ' CENTER is loaded on demand for the same reason HIDDEN is loaded in the other Subs.
        If idThis = "" Then
            ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        Dim Layer_Obj As AcadLayer


        ' This first layer is switched on, but its Freeze state is left untouched, so a frozen
        ' 0_原系統高櫃 stays frozen; only the second layer is thawed.
        Layer_Obj = ThisDrawing.Layers.Add("0_原系統高櫃")
        Layer_Obj.color = AcColor.acRed
        Layer_Obj.Linetype = "CONTINUOUS"
        Layer_Obj.LayerOn = True

        Layer_Obj = ThisDrawing.Layers.Add("0_原系統高櫃示意")
        ' Colour 8 has no named AcColor member (the named colours stop at acWhite, which is 7), so
        ' the raw index is cast to the enum.
        Layer_Obj.color = CType(8, AcColor)
        Layer_Obj.Linetype = "CENTER"
        Layer_Obj.LayerOn = True
        Layer_Obj.Freeze = False

        ' Makes 0_原系統高櫃示意 current, while the DesignCenter path still targets the same 0_系統高櫃
        ' library as idDraw0A59.
        ThisDrawing.ActiveLayer = Layer_Obj
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_系統高櫃.dwg" & "\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' HIDDEN layer 0_原系統高吊櫃, following the idDraw0A57 pattern but with the QS group call.
    ''' </summary>
    Public Sub idDraw0A60()

        On Error Resume Next

        Call idDraw0AShow()
        Call idDrawGroup.idDrawGroupQS()
        Dim idIdx As Integer
        Dim idThis As String = ""
        For idIdx = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idIdx).Name = "HIDDEN" Then
                idThis = ThisDrawing.Linetypes.Item(idIdx).Name
            End If
        Next

        If idThis = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        Dim Layer_Obj As AcadLayer

        Layer_Obj = ThisDrawing.Layers.Add("0_原系統高吊櫃")
        Layer_Obj.color = AcColor.acRed
        Layer_Obj.Linetype = "HIDDEN"
        Layer_Obj.LayerOn = True
        Layer_Obj.Freeze = False

        ThisDrawing.ActiveLayer = Layer_Obj
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_系統高吊櫃.dwg" & "\圖塊" & vbCr)
        End If

    End Sub
    ''' <summary>
    ''' Same as idDraw0A60, for 0_原系統中吊櫃.
    ''' </summary>
    Public Sub idDraw0A61()

        On Error Resume Next

        Call idDraw0AShow()
        Call idDrawGroup.idDrawGroupQS()
        Dim idIdx As Integer
        Dim idThis As String = ""
        For idIdx = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idIdx).Name = "HIDDEN" Then
                idThis = ThisDrawing.Linetypes.Item(idIdx).Name
            End If
        Next

        If idThis = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        Dim Layer_Obj As AcadLayer

        Layer_Obj = ThisDrawing.Layers.Add("0_原系統中吊櫃")
        Layer_Obj.color = AcColor.acRed
        Layer_Obj.Linetype = "HIDDEN"
        Layer_Obj.LayerOn = True
        Layer_Obj.Freeze = False

        ThisDrawing.ActiveLayer = Layer_Obj
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_系統中吊櫃.dwg" & "\圖塊" & vbCr)
        End If

    End Sub

    ''' <summary>
    ''' Solid layer 0_原系統低吊櫃; no linetype loading because CONTINUOUS is built in.
    ''' </summary>
    Public Sub idDraw0A62()
        On Error Resume Next

        Call idDraw0AShow()
        Call idDrawGroup.idDrawGroupQS()

        Dim Layer_Obj As AcadLayer

        Layer_Obj = ThisDrawing.Layers.Add("0_原系統低吊櫃")
        Layer_Obj.color = AcColor.acRed
        Layer_Obj.Linetype = "CONTINUOUS"
        Layer_Obj.LayerOn = True
        Layer_Obj.Freeze = False

        ThisDrawing.ActiveLayer = Layer_Obj
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_系統低吊櫃.dwg" & "\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Solid layer 0_原系統矮櫃 with the QS group call.
    ''' </summary>
    Public Sub idDraw0A63()

        On Error Resume Next
        Call idDraw0AShow()
        Call idDrawGroup.idDrawGroupQS
        Dim Layerobj As AcadLayer

        Layerobj = ThisDrawing.Layers.Add("0_原系統矮櫃")
        Layerobj.color = AcColor.acRed
        Layerobj.Linetype = "CONTINUOUS"
        Layerobj.LayerOn = True
        Layerobj.Freeze = False
        ThisDrawing.ActiveLayer = Layerobj
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_系統矮櫃.dwg" & "\圖塊" & vbCr)
        End If

    End Sub
    ''' <summary>
    ''' HIDDEN layer 0_原系統層板; the load check runs on every call, costing one pass over the linetype
    ''' table each time.
    ''' </summary>
    Public Sub idDraw0A64()

        On Error Resume Next
        Call idDraw0AShow()
        Call idDrawGroup.idDrawGroupQS
        Dim ib As Integer
        Dim ic As String = ""
        For ib = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(ib).Name = "HIDDEN" Then
                ic = ThisDrawing.Linetypes.Item(ib).Name
            End If
        Next
        If ic = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If


        Dim Layerobj As AcadLayer
        Layerobj = ThisDrawing.Layers.Add("0_原系統層板")
        Layerobj.color = AcColor.acRed
        Layerobj.Linetype = "HIDDEN"
        Layerobj.LayerOn = True
        Layerobj.Freeze = False

        ThisDrawing.ActiveLayer = Layerobj
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_系統層板.dwg" & "\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' HIDDEN layer 0_原系統櫃門示意, the last Sub that calls idDrawGroupQS.
    ''' </summary>
    Public Sub idDraw0A65()

        On Error Resume Next
        Call idDraw0AShow()
        Call idDrawGroup.idDrawGroupQS
        Dim ib As Integer
        Dim ic As String = ""
        For ib = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(ib).Name = "HIDDEN" Then
                ic = ThisDrawing.Linetypes.Item(ib).Name
            End If
        Next
        If ic = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If


        Dim Layerobj As AcadLayer
        Layerobj = ThisDrawing.Layers.Add("0_原系統櫃門示意")
        Layerobj.color = AcColor.acRed
        Layerobj.Linetype = "HIDDEN"
        Layerobj.LayerOn = True
        Layerobj.Freeze = False

        ThisDrawing.ActiveLayer = Layerobj
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_系統櫃門示意.dwg" & "\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' First of the Subs that call idDrawGroupQA and use the Q_ layer prefix; their library files
    ''' also start with Q_, so each layer name and its DesignCenter target stay paired by name.
    ''' </summary>
    Public Sub idDraw0A66()

        On Error Resume Next
        Call idDraw0AShow()
        Call idDrawGroup.idDrawGroupQA
        Dim Layerobj As AcadLayer
        Layerobj = ThisDrawing.Layers.Add("Q_原方桌几")
        Layerobj.color = AcColor.acRed
        Layerobj.Linetype = "CONTINUOUS"
        Layerobj.LayerOn = True
        Layerobj.Freeze = False
        ThisDrawing.ActiveLayer = Layerobj
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_方桌几.dwg" & "\圖塊" & vbCr)
        End If

    End Sub
    ''' <summary>
    ''' Solid red layer Q_原圓桌几 and its Q_圓桌几 library.
    ''' </summary>
    Public Sub idDraw0A67()

        On Error Resume Next
        Call idDraw0AShow()
        Call idDrawGroup.idDrawGroupQA
        Dim Layerobj As AcadLayer
        Layerobj = ThisDrawing.Layers.Add("Q_原圓桌几")
        Layerobj.color = AcColor.acRed
        Layerobj.Linetype = "CONTINUOUS"
        Layerobj.LayerOn = True
        Layerobj.Freeze = False
        ThisDrawing.ActiveLayer = Layerobj
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_圓桌几.dwg" & "\圖塊" & vbCr)
        End If

    End Sub
    ''' <summary>
    ''' Solid red layer Q_原單椅 and its Q_單椅 library.
    ''' </summary>
    Public Sub idDraw0A68()

        On Error Resume Next
        Call idDraw0AShow()
        Call idDrawGroup.idDrawGroupQA
        Dim Layerobj As AcadLayer
        Layerobj = ThisDrawing.Layers.Add("Q_原單椅")
        Layerobj.color = AcColor.acRed
        Layerobj.Linetype = "CONTINUOUS"
        Layerobj.LayerOn = True
        Layerobj.Freeze = False
        ThisDrawing.ActiveLayer = Layerobj
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_單椅.dwg" & "\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Solid red layer Q_原椅凳 and its Q_椅凳 library; like every Sub here, it leaves that layer
    ''' current when it returns, so later drawing lands on it.
    ''' </summary>
    Public Sub idDraw0A69()
        On Error Resume Next
        Call idDraw0AShow()
        Call idDrawGroup.idDrawGroupQA
        Dim Layerobj As AcadLayer

        Layerobj = ThisDrawing.Layers.Add("Q_原椅凳")
        Layerobj.color = AcColor.acRed
        Layerobj.Linetype = "CONTINUOUS"
        Layerobj.LayerOn = True
        Layerobj.Freeze = False
        ThisDrawing.ActiveLayer = Layerobj
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_椅凳.dwg" & "\圖塊" & vbCr)
        End If


    End Sub
End Module
