' Prepares the drawing for placing floor-material hatches and bathroom or kitchen library blocks.
' Every public Sub calls idDrawAShow first, then picks one target layer, colours it red, switches
' it on, thaws it and makes it current, so that later drawing lands on it. The four material Subs
' first set two A_原地材 layers to colour index 14, then mark the A_地材 frame layer and one hatch
' layer red. The fixture Subs call idDrawGroup.idDrawGroupE, or idDrawGroupF for the kitchen tall
' cabinet, before the layer steps. When idDrawADC is True, each Sub ends by typing commands that
' open DesignCenter at a pattern file or at a library drawing's blocks.
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainA
#Region "材料行向指定"
    ''' <summary>
    ''' Makes A_地材材料塗示中灰 the current red hatch layer. idDrawA108 to idDrawA110 repeat these steps
    ''' and differ only in the hatch-layer suffix they reset and create (淺灰, 淡灰, 白色).
    ''' </summary>
    Public Sub idDrawA107()
        ' Under On Error Resume Next a missing layer or file does not stop the command, and the
        ' remaining steps still run. If an Item lookup fails, idLayerI keeps the layer it held
        ' before, so it is cleared before the red frame layer is looked up.
        On Error Resume Next
        idDrawAShow()
        With ThisDrawing.Layers
            Dim idLayerI As AcadLayer
            ''-- 取消先前圖層設定
            idLayerI = .Item("A_原地材外框圖案")
            ' Index 14 is not a named AcColor member, so it goes through CType. Both A_原地材 layers
            ' get the same index.
            idLayerI.color = CType(14, AcColor)
            idLayerI = .Item("A_原地材材料塗示中灰")
            idLayerI.color = CType(14, AcColor)
            ''-- 設定指定用圖層
            idLayerI = Nothing
            ' The frame layer is looked up with Item and never created, so it must already exist.
            ' If it is missing, only its recolouring is skipped, and the hatch layer below is
            ' still set up.
            idLayerI = .Item("A_地材外框圖案")
            idLayerI.color = AcColor.acRed
            ' Add is used here, so the hatch layer is created when the drawing lacks it. The lines
            ' that follow set its colour, linetype and visibility on every call.
            idLayerI = .Add("A_地材材料塗示中灰")
            idLayerI.color = AcColor.acRed
            idLayerI.Linetype = "CONTINUOUS"
            idLayerI.LayerOn = True
            idLayerI.Freeze = False
            ThisDrawing.ActiveLayer = idLayerI
        End With
        ' Each vbCr acts as Enter: the first runs _adcenter, the second starts _adcnavigate, and
        ' the third submits the path, so DesignCenter opens at the hatch pattern file.
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same sequence as idDrawA107 for the 淺灰 hatch layer. The reset touches only A_原地材外框圖案 and
    ''' A_原地材材料塗示淺灰, so any other A_原地材 layers keep their current colour.
    ''' </summary>
    Public Sub idDrawA108()
        On Error Resume Next
        idDrawAShow()
        With ThisDrawing.Layers
            Dim idLayerI As AcadLayer
            ''-- 取消先前圖層設定
            idLayerI = .Item("A_原地材外框圖案")
            idLayerI.color = CType(14, AcColor)
            idLayerI = .Item("A_原地材材料塗示淺灰")
            idLayerI.color = CType(14, AcColor)
            ''-- 設定指定用圖層
            idLayerI = Nothing
            idLayerI = .Item("A_地材外框圖案")
            idLayerI.color = AcColor.acRed
            idLayerI = .Add("A_地材材料塗示淺灰")
            idLayerI.color = AcColor.acRed
            idLayerI.Linetype = "CONTINUOUS"
            idLayerI.LayerOn = True
            ' Thawing comes before the ActiveLayer assignment because AutoCAD will not make a
            ' frozen layer current.
            idLayerI.Freeze = False
            ThisDrawing.ActiveLayer = idLayerI
        End With
        ' Only the DesignCenter step depends on idDrawADC. The layer changes above happen whether
        ' it is True or False.
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Variant for 淡灰. Calling it after idDrawA107 leaves A_地材材料塗示中灰 red, because this Sub resets
    ''' only A_原地材 layers and never the A_地材 ones it marked earlier.
    ''' </summary>
    Public Sub idDrawA109()
        On Error Resume Next
        idDrawAShow()
        With ThisDrawing.Layers
            Dim idLayerI As AcadLayer
            ''-- 取消先前圖層設定
            idLayerI = .Item("A_原地材外框圖案")
            idLayerI.color = CType(14, AcColor)
            idLayerI = .Item("A_原地材材料塗示淡灰")
            idLayerI.color = CType(14, AcColor)
            ''-- 設定指定用圖層
            idLayerI = Nothing
            idLayerI = .Item("A_地材外框圖案")
            idLayerI.color = AcColor.acRed
            idLayerI = .Add("A_地材材料塗示淡灰")
            idLayerI.color = AcColor.acRed
            idLayerI.Linetype = "CONTINUOUS"
            idLayerI.LayerOn = True
            idLayerI.Freeze = False
            ThisDrawing.ActiveLayer = idLayerI
        End With
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Variant for 白色, with the same steps and the same DesignCenter target as the other three
    ''' material Subs.
    ''' </summary>
    Public Sub idDrawA110()
        On Error Resume Next
        idDrawAShow()
        With ThisDrawing.Layers
            Dim idLayerI As AcadLayer
            ''-- 取消先前圖層設定
            idLayerI = .Item("A_原地材外框圖案")
            idLayerI.color = CType(14, AcColor)
            idLayerI = .Item("A_原地材材料塗示白色")
            idLayerI.color = CType(14, AcColor)
            ''-- 設定指定用圖層
            idLayerI = Nothing
            idLayerI = .Item("A_地材外框圖案")
            idLayerI.color = AcColor.acRed
            idLayerI = .Add("A_地材材料塗示白色")
            idLayerI.color = AcColor.acRed
            idLayerI.Linetype = "CONTINUOUS"
            idLayerI.LayerOn = True
            idLayerI.Freeze = False
            ThisDrawing.ActiveLayer = idLayerI
        End With
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub
#End Region

#Region "衛浴設備"
    ''' <summary>
    ''' Sets up layer E_馬桶 for inserting a fixture block: red, continuous, on, thawed and current.
    ''' Then, when idDrawADC is True, it browses E_馬桶.dwg. Most other fixture Subs below differ only
    ''' in the layer name and the library drawing.
    ''' </summary>
    Public Sub idDrawA111()
        On Error Resume Next
        idDrawAShow()
        ' The group call comes before the layer setup in every fixture Sub, so the layer chosen
        ' below is the one left current when the Sub ends.
        idDrawGroup.idDrawGroupE()
        With ThisDrawing.Layers
            Dim idLayerI As AcadLayer
            idLayerI = .Add("E_馬桶")
            idLayerI.color = AcColor.acRed
            idLayerI.Linetype = "CONTINUOUS"
            idLayerI.LayerOn = True
            idLayerI.Freeze = False
            ThisDrawing.ActiveLayer = idLayerI
        End With
        If idDrawADC = True Then
            ' The path ends in \圖塊, so DesignCenter opens the block list inside the library
            ' drawing rather than the file alone.
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_馬桶.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same as idDrawA111 with layer E_臉盆 and library drawing E_臉盆.dwg.
    ''' </summary>
    Public Sub idDrawA112()
        On Error Resume Next
        idDrawAShow()
        idDrawGroup.idDrawGroupE()
        With ThisDrawing.Layers
            Dim idLayerI As AcadLayer
            idLayerI = .Add("E_臉盆")
            idLayerI.color = AcColor.acRed
            idLayerI.Linetype = "CONTINUOUS"
            idLayerI.LayerOn = True
            idLayerI.Freeze = False
            ThisDrawing.ActiveLayer = idLayerI
        End With
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_臉盆.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same as idDrawA111 with layer E_浴缸 and library drawing E_浴缸.dwg.
    ''' </summary>
    Public Sub idDrawA113()
        On Error Resume Next
        idDrawAShow()
        idDrawGroup.idDrawGroupE()
        With ThisDrawing.Layers
            Dim idLayerI As AcadLayer
            idLayerI = .Add("E_浴缸")
            idLayerI.color = AcColor.acRed
            idLayerI.Linetype = "CONTINUOUS"
            idLayerI.LayerOn = True
            idLayerI.Freeze = False
            ThisDrawing.ActiveLayer = idLayerI
        End With
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_浴缸.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same pattern for E_淋浴全高隔間.
    ''' </summary>
    Public Sub idDrawA114()
        On Error Resume Next
        idDrawAShow()
        idDrawGroup.idDrawGroupE()
        With ThisDrawing.Layers
            Dim idLayerI As AcadLayer
            idLayerI = .Add("E_淋浴全高隔間")
            idLayerI.color = AcColor.acRed
            idLayerI.Linetype = "CONTINUOUS"
            idLayerI.LayerOn = True
            idLayerI.Freeze = False
            ThisDrawing.ActiveLayer = idLayerI
        End With
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_淋浴全高隔間.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same pattern for E_淋浴中高隔間.
    ''' </summary>
    Public Sub idDrawA115()
        On Error Resume Next
        idDrawAShow()
        idDrawGroup.idDrawGroupE()
        With ThisDrawing.Layers
            Dim idLayerI As AcadLayer
            idLayerI = .Add("E_淋浴中高隔間")
            idLayerI.color = AcColor.acRed
            idLayerI.Linetype = "CONTINUOUS"
            idLayerI.LayerOn = True
            idLayerI.Freeze = False
            ThisDrawing.ActiveLayer = idLayerI
        End With
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_淋浴中高隔間.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same pattern for E_衛浴高櫃, with a continuous linetype.
    ''' </summary>
    Public Sub idDrawA116()
        On Error Resume Next
        idDrawAShow()
        idDrawGroup.idDrawGroupE()
        With ThisDrawing.Layers
            Dim idLayerI As AcadLayer
            idLayerI = .Add("E_衛浴高櫃")
            idLayerI.color = AcColor.acRed
            idLayerI.Linetype = "CONTINUOUS"
            idLayerI.LayerOn = True
            idLayerI.Freeze = False
            ThisDrawing.ActiveLayer = idLayerI
        End With
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_衛浴高櫃.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' E_衛浴高吊櫃 is drawn with the HIDDEN linetype, so the Sub first makes sure that linetype exists
    ''' in the drawing before assigning it.
    ''' </summary>
    Public Sub idDrawA117()
        On Error Resume Next
        idDrawAShow()
        idDrawGroup.idDrawGroupE()
        Dim iX As Integer
        Dim iL As String
        Dim idLayerI As AcadLayer
        iL = ""
        ' Checks every loaded linetype by index. iL changes only when a name equals "HIDDEN"
        ' exactly. For example, a drawing holding only ByBlock, ByLayer and Continuous leaves iL
        ' unchanged after all three passes.
        For iX = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(iX).Name = "HIDDEN" Then iL = ThisDrawing.Linetypes.Item(iX).Name
        Next iX
        ' Load runs only when the scan found no match, so a drawing that already holds HIDDEN does
        ' not load it again. The definition is read from acadiso.lin.
        If iL = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        With ThisDrawing.Layers
            idLayerI = .Add("E_衛浴高吊櫃")
            idLayerI.color = AcColor.acRed
            ' A layer's linetype can name only a linetype already in the drawing, which is why the
            ' scan and Load come first. If Load failed, this assignment fails as well and the new
            ' layer keeps its default linetype.
            idLayerI.Linetype = "HIDDEN"
            idLayerI.LayerOn = True
            idLayerI.Freeze = False
            ThisDrawing.ActiveLayer = idLayerI
        End With
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_衛浴高吊櫃.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same as idDrawA117 for E_衛浴中吊櫃, including the HIDDEN check and load.
    ''' </summary>
    Public Sub idDrawA118()
        On Error Resume Next
        idDrawAShow()
        idDrawGroup.idDrawGroupE()
        Dim iX As Integer
        Dim iL As String
        Dim idLayerI As AcadLayer
        iL = ""
        ' The loop does not exit on a match. It walks the whole collection, and only a matching
        ' name changes iL.
        For iX = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(iX).Name = "HIDDEN" Then iL = ThisDrawing.Linetypes.Item(iX).Name
        Next iX
        If iL = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        With ThisDrawing.Layers
            idLayerI = .Add("E_衛浴中吊櫃")
            idLayerI.color = AcColor.acRed
            idLayerI.Linetype = "HIDDEN"
            idLayerI.LayerOn = True
            idLayerI.Freeze = False
            ThisDrawing.ActiveLayer = idLayerI
        End With
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_衛浴中吊櫃.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Unlike the two Subs above, E_衛浴低吊櫃 gets CONTINUOUS, so no linetype check is done here.
    ''' </summary>
    Public Sub idDrawA119()
        On Error Resume Next
        idDrawAShow()
        idDrawGroup.idDrawGroupE()
        With ThisDrawing.Layers
            Dim idLayerI As AcadLayer
            idLayerI = .Add("E_衛浴低吊櫃")
            idLayerI.color = AcColor.acRed
            idLayerI.Linetype = "CONTINUOUS"
            idLayerI.LayerOn = True
            idLayerI.Freeze = False
            ThisDrawing.ActiveLayer = idLayerI
        End With
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_衛浴低吊櫃.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same continuous-line pattern for E_衛浴矮櫃.
    ''' </summary>
    Public Sub idDrawA120()
        On Error Resume Next
        idDrawAShow()
        idDrawGroup.idDrawGroupE()
        With ThisDrawing.Layers
            Dim idLayerI As AcadLayer
            idLayerI = .Add("E_衛浴矮櫃")
            idLayerI.color = AcColor.acRed
            idLayerI.Linetype = "CONTINUOUS"
            idLayerI.LayerOn = True
            idLayerI.Freeze = False
            ThisDrawing.ActiveLayer = idLayerI
        End With
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_衛浴矮櫃.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' E_衛浴層板 also uses HIDDEN, so the same scan-then-load step runs before the layer is
    ''' configured.
    ''' </summary>
    Public Sub idDrawA121()
        On Error Resume Next
        idDrawAShow()
        idDrawGroup.idDrawGroupE()
        Dim iX As Integer
        Dim iL As String
        Dim idLayerI As AcadLayer
        iL = ""
        For iX = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(iX).Name = "HIDDEN" Then iL = ThisDrawing.Linetypes.Item(iX).Name
        Next iX
        If iL = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        With ThisDrawing.Layers
            idLayerI = .Add("E_衛浴層板")
            idLayerI.color = AcColor.acRed
            idLayerI.Linetype = "HIDDEN"
            idLayerI.LayerOn = True
            idLayerI.Freeze = False
            ThisDrawing.ActiveLayer = idLayerI
        End With
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_衛浴層板.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Sets up layer A_衛浴設備 with the A_ prefix, while still calling idDrawGroupE and browsing the
    ''' blocks of E_衛浴設備.dwg.
    ''' </summary>
    Public Sub idDrawA122()
        On Error Resume Next
        idDrawAShow()
        idDrawGroup.idDrawGroupE()
        With ThisDrawing.Layers
            Dim idLayerI As AcadLayer
            idLayerI = .Add("A_衛浴設備")
            idLayerI.color = AcColor.acRed
            idLayerI.Linetype = "CONTINUOUS"
            idLayerI.LayerOn = True
            idLayerI.Freeze = False
            ThisDrawing.ActiveLayer = idLayerI
        End With
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_衛浴設備.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same pattern: layer A_衛浴電器, library drawing E_衛浴電器.dwg.
    ''' </summary>
    Public Sub idDrawA123()
        On Error Resume Next
        idDrawAShow()
        idDrawGroup.idDrawGroupE()
        With ThisDrawing.Layers
            Dim idLayerI As AcadLayer
            idLayerI = .Add("A_衛浴電器")
            idLayerI.color = AcColor.acRed
            idLayerI.Linetype = "CONTINUOUS"
            idLayerI.LayerOn = True
            idLayerI.Freeze = False
            ThisDrawing.ActiveLayer = idLayerI
        End With
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_衛浴電器.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same pattern: layer A_衛浴五金, library drawing E_衛浴五金.dwg.
    ''' </summary>
    Public Sub idDrawA124()
        On Error Resume Next
        idDrawAShow()
        idDrawGroup.idDrawGroupE()
        With ThisDrawing.Layers
            Dim idLayerI As AcadLayer
            idLayerI = .Add("A_衛浴五金")
            idLayerI.color = AcColor.acRed
            idLayerI.Linetype = "CONTINUOUS"
            idLayerI.LayerOn = True
            idLayerI.Freeze = False
            ThisDrawing.ActiveLayer = idLayerI
        End With
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_衛浴五金.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' The one kitchen entry here: it calls idDrawGroupF instead of idDrawGroupE and sets up F_廚具高櫃
    ''' in the same way as the continuous-line fixtures.
    ''' </summary>
    Public Sub idDrawA125()
        On Error Resume Next
        idDrawAShow()
        idDrawGroup.idDrawGroupF()
        With ThisDrawing.Layers
            Dim idLayerI As AcadLayer
            idLayerI = .Add("F_廚具高櫃")
            idLayerI.color = AcColor.acRed
            idLayerI.Linetype = "CONTINUOUS"
            idLayerI.LayerOn = True
            idLayerI.Freeze = False
            ThisDrawing.ActiveLayer = idLayerI
        End With
        ' Browses the 圖塊 node of F_廚具高櫃.dwg, following the same three-Enter command sequence as
        ' the other Subs.
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\F_廚具高櫃.dwg\圖塊" & vbCr)
        End If
    End Sub
#End Region

End Module
