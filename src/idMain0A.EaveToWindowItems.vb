' Each public Sub readies one drawing layer for a category of existing building element, makes it
' current, and can open a matching block library. Every Sub follows the same order. It calls
' idDraw0AShow, gets or creates a layer whose name starts with "0_原", sets the layer red, sets its
' linetype, switches it on and thaws it, then makes it the active layer. When the module-level
' flag idDraw0ADC is True, it sends DesignCenter commands pointing at a library drawing's block
' folder. Door Subs also call idDrawGroup.idDrawGroupDoor first, and window Subs call
' idDrawGroup.idDrawGroupWindow. Because of On Error Resume Next, any failing step is skipped
' silently and the remaining steps still run.
Imports System.Math
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput

Partial Module idMain0A
    ''' <summary>
    ''' This is the only Sub here that uses the HIDDEN linetype, so it must make sure that linetype
    ''' exists in the drawing before assigning it.
    ''' </summary>
    Public Sub idDraw0A173()
        On Error Resume Next
        Call idDraw0AShow()
        Dim i As Integer
        ' DDName stays "" unless the scan below finds the linetype, so the empty string acts as
        ' the "not loaded" marker.
        Dim DDName As String = ""
        Dim nLayer As AcadLayer
        ' The scan walks the linetype table by index and compares names with "=". Under the
        ' default binary Option Compare this match is case-sensitive, so a linetype stored as
        ' "Hidden" would not count as found.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                DDName = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        ' Loading happens only when the scan found nothing. If Load fails (for example, the .lin
        ' file is missing), the error is skipped and the later Linetype assignment is attempted
        ' anyway.
        If DDName = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        ' Layers.Add returns the existing layer when the name is already present, so running the
        ' Sub again resets that layer's properties instead of creating a duplicate.
        nLayer = ThisDrawing.Layers.Add("0_原遮雨棚")
        nLayer.color = AcColor.acRed
        nLayer.Linetype = "HIDDEN"
        nLayer.LayerOn = True
        ' Thawing must come before setting ActiveLayer, because AutoCAD refuses to make a frozen
        ' layer current. If that failed, the error would be skipped and the previous layer would
        ' stay current.
        nLayer.Freeze = False
        ' New objects go on the current layer, so anything drawn or inserted after this Sub lands
        ' on this layer.
        ThisDrawing.ActiveLayer = nLayer
        If idDraw0ADC = True Then
            ' vbCr acts as Enter between command-line entries. The string first opens
            ' DesignCenter, then tells it to navigate to the block folder inside the library
            ' drawing, leaving the user ready to drag blocks onto the current layer.
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_遮雨棚.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' This Sub follows the same pattern as the previous one, but with the CONTINUOUS linetype and
    ''' its own layer and library drawing.
    ''' </summary>
    Public Sub idDraw0A12()
        On Error Resume Next
        Call idDraw0AShow()
        Dim nLayer As AcadLayer
        nLayer = ThisDrawing.Layers.Add("0_原高牆")
        nLayer.color = AcColor.acRed
        ' CONTINUOUS exists in every AutoCAD drawing, so unlike idDraw0A173 no linetype needs to
        ' be loaded before this assignment.
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
        ' The DesignCenter step is optional and depends only on the shared flag idDraw0ADC, and
        ' the layer setup above runs whether the flag is set or not.
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_高牆.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' This Sub prepares a continuous red layer and library for another element category, following
    ''' the same sequence as idDraw0A12.
    ''' </summary>
    Public Sub idDraw0A13()
        On Error Resume Next
        Call idDraw0AShow()
        Dim nLayer As AcadLayer
        nLayer = ThisDrawing.Layers.Add("0_原矮牆")
        nLayer.color = AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_矮牆.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' This Sub is the same setup with a separate layer name, so these elements can be switched on,
    ''' frozen or coloured independently of the other categories.
    ''' </summary>
    Public Sub idDraw0A18()
        On Error Resume Next
        Call idDraw0AShow()
        Dim nLayer As AcadLayer
        nLayer = ThisDrawing.Layers.Add("0_原女兒牆")
        nLayer.color = AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_女兒牆.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' This Sub has the same structure. Only the layer name and the library path change, and both
    ''' must stay in step if either is renamed.
    ''' </summary>
    Public Sub idDraw0A14()
        On Error Resume Next
        Call idDraw0AShow()
        Dim nLayer As AcadLayer
        nLayer = ThisDrawing.Layers.Add("0_原花台")
        nLayer.color = AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_花台.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' This Sub uses the same sequence for its own layer and block library.
    ''' </summary>
    Public Sub idDraw0A15()
        On Error Resume Next
        Call idDraw0AShow()
        Dim nLayer As AcadLayer
        nLayer = ThisDrawing.Layers.Add("0_原陽台")
        nLayer.color = AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_陽台.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' This Sub uses the same sequence and an independent layer. The colour is set to red on every
    ''' call, even when the layer already existed with another colour.
    ''' </summary>
    Public Sub idDraw0A16()
        On Error Resume Next
        Call idDraw0AShow()
        Dim nLayer As AcadLayer
        nLayer = ThisDrawing.Layers.Add("0_原露台")
        nLayer.color = AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_露台.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' This Sub uses the same sequence. Linetype, on state and freeze state are likewise reapplied
    ''' on each call.
    ''' </summary>
    Public Sub idDraw0A19()
        On Error Resume Next
        Call idDraw0AShow()
        Dim nLayer As AcadLayer
        nLayer = ThisDrawing.Layers.Add("0_原階梯")
        nLayer.color = AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_階梯.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' This is the last of the non-door categories; it still makes no group call before creating
    ''' its layer.
    ''' </summary>
    Public Sub idDraw0A17()
        On Error Resume Next
        Call idDraw0AShow()
        Dim nLayer As AcadLayer
        nLayer = ThisDrawing.Layers.Add("0_原欄杆")
        nLayer.color = AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_欄杆.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Door Subs differ from the ones above only by calling idDrawGroup.idDrawGroupDoor after
    ''' idDraw0AShow and before the layer is created or made current.
    ''' </summary>
    Public Sub idDraw0A22()
        On Error Resume Next
        Call idDraw0AShow()
        ' This group call runs before ActiveLayer changes, so anything it does still sees the
        ' previously current layer.
        Call idDrawGroup.idDrawGroupDoor()
        Dim nLayer As AcadLayer
        nLayer = ThisDrawing.Layers.Add("0_原單扇門")
        nLayer.color = AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_單扇門.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' This door Sub uses the same sequence as idDraw0A22, with its own layer and library drawing.
    ''' </summary>
    Public Sub idDraw0A23()
        On Error Resume Next
        Call idDraw0AShow()
        Call idDrawGroup.idDrawGroupDoor()
        Dim nLayer As AcadLayer
        nLayer = ThisDrawing.Layers.Add("0_原雙扇門")
        nLayer.color = AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_雙扇門.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' This is another door variant that calls the door group first and then activates its own red
    ''' continuous layer.
    ''' </summary>
    Public Sub idDraw0A24()
        On Error Resume Next
        Call idDraw0AShow()
        Call idDrawGroup.idDrawGroupDoor()
        Dim nLayer As AcadLayer
        nLayer = ThisDrawing.Layers.Add("0_原子母門")
        nLayer.color = AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_子母門.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' This door variant has the same order of steps. An error in the group call does not stop the
    ''' layer setup, because of On Error Resume Next.
    ''' </summary>
    Public Sub idDraw0A25()
        On Error Resume Next
        Call idDraw0AShow()
        Call idDrawGroup.idDrawGroupDoor()
        Dim nLayer As AcadLayer
        nLayer = ThisDrawing.Layers.Add("0_原隱藏門")
        nLayer.color = AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_隱藏門.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' This is a door variant whose layer name and library file are paired by the same category
    ''' text.
    ''' </summary>
    Public Sub idDraw0A26()
        On Error Resume Next
        Call idDraw0AShow()
        Call idDrawGroup.idDrawGroupDoor()
        Dim nLayer As AcadLayer
        nLayer = ThisDrawing.Layers.Add("0_原縮拉門")
        nLayer.color = AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_縮拉門.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' This door variant is set up like the other door Subs.
    ''' </summary>
    Public Sub idDraw0A27()
        On Error Resume Next
        Call idDraw0AShow()
        Call idDrawGroup.idDrawGroupDoor()
        Dim nLayer As AcadLayer
        nLayer = ThisDrawing.Layers.Add("0_原落地門")
        nLayer.color = AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_落地門.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' This door variant follows the same sequence.
    ''' </summary>
    Public Sub idDraw0A28()
        On Error Resume Next
        Call idDraw0AShow()
        Call idDrawGroup.idDrawGroupDoor()
        Dim nLayer As AcadLayer
        nLayer = ThisDrawing.Layers.Add("0_原鐵捲門")
        nLayer.color = AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_鐵捲門.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' This door variant follows the same sequence.
    ''' </summary>
    Public Sub idDraw0A29()
        On Error Resume Next
        Call idDraw0AShow()
        Call idDrawGroup.idDrawGroupDoor()
        Dim nLayer As AcadLayer
        nLayer = ThisDrawing.Layers.Add("0_原橫開門")
        nLayer.color = AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_橫開門.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' This door variant follows the same sequence.
    ''' </summary>
    Public Sub idDraw0A30()
        On Error Resume Next
        Call idDraw0AShow()
        Call idDrawGroup.idDrawGroupDoor()
        Dim nLayer As AcadLayer
        nLayer = ThisDrawing.Layers.Add("0_原旋轉門")
        nLayer.color = AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_旋轉門.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' This door variant follows the same sequence.
    ''' </summary>
    Public Sub idDraw0A31()
        On Error Resume Next
        Call idDraw0AShow()
        Call idDrawGroup.idDrawGroupDoor()
        Dim nLayer As AcadLayer
        nLayer = ThisDrawing.Layers.Add("0_原折疊門")
        nLayer.color = AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_折疊門.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' This is the last door Sub, again calling the door group before creating its layer and making
    ''' it current.
    ''' </summary>
    Public Sub idDraw0A32()
        On Error Resume Next
        Call idDraw0AShow()
        Call idDrawGroup.idDrawGroupDoor()
        Dim nLayer As AcadLayer
        nLayer = ThisDrawing.Layers.Add("0_原門扇")
        nLayer.color = AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_門扇.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Window Subs use the same pattern as the door Subs, but call idDrawGroup.idDrawGroupWindow
    ''' instead of the door group.
    ''' </summary>
    Public Sub idDraw0A33()
        On Error Resume Next
        Call idDraw0AShow()
        Call idDrawGroup.idDrawGroupWindow()
        Dim nLayer As AcadLayer
        nLayer = ThisDrawing.Layers.Add("0_原外推窗")
        nLayer.color = AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_外推窗.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' This window variant has its own layer and library drawing, otherwise identical to
    ''' idDraw0A33.
    ''' </summary>
    Public Sub idDraw0A34()
        On Error Resume Next
        Call idDraw0AShow()
        Call idDrawGroup.idDrawGroupWindow()
        Dim nLayer As AcadLayer
        nLayer = ThisDrawing.Layers.Add("0_原雙扇窗")
        nLayer.color = AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_雙扇窗.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' This window variant follows the same sequence.
    ''' </summary>
    Public Sub idDraw0A35()
        On Error Resume Next
        Call idDraw0AShow()
        Call idDrawGroup.idDrawGroupWindow()
        Dim nLayer As AcadLayer
        nLayer = ThisDrawing.Layers.Add("0_原三扇窗")
        nLayer.color = AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_三扇窗.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' This window variant follows the same sequence.
    ''' </summary>
    Public Sub idDraw0A36()
        On Error Resume Next
        Call idDraw0AShow()
        Call idDrawGroup.idDrawGroupWindow()
        Dim nLayer As AcadLayer
        nLayer = ThisDrawing.Layers.Add("0_原四扇窗")
        nLayer.color = AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_四扇窗.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' This window variant follows the same sequence.
    ''' </summary>
    Public Sub idDraw0A37()
        On Error Resume Next
        Call idDraw0AShow()
        Call idDrawGroup.idDrawGroupWindow()
        Dim nLayer As AcadLayer
        nLayer = ThisDrawing.Layers.Add("0_原落地窗")
        nLayer.color = AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_落地窗.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' This is the last window Sub. Like every Sub in this module it leaves its layer current when
    ''' it returns, which later drawing commands rely on.
    ''' </summary>
    Public Sub idDraw0A38()
        On Error Resume Next
        Call idDraw0AShow()
        Call idDrawGroup.idDrawGroupWindow()
        Dim nLayer As AcadLayer
        nLayer = ThisDrawing.Layers.Add("0_原鐵鋁窗")
        nLayer.color = AcColor.acRed
        nLayer.Linetype = "CONTINUOUS"
        nLayer.LayerOn = True
        nLayer.Freeze = False
        ThisDrawing.ActiveLayer = nLayer
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_鐵鋁窗.dwg\圖塊" & vbCr)
        End If
    End Sub
End Module
