' Each public procedure prepares one named layer for placing a category of blocks. It first runs
' idDrawAShow and one of the idDrawGroupQ procedures. It then gets the layer from Layers.Add, sets
' it to red with a linetype, turns it on, thaws it and makes it the active layer so new entities
' go onto it. Two of the procedures use the HIDDEN linetype and load it from a fixed .lin file
' when a scan of the drawing does not find it. When the shared flag idDrawADC is True, the
' procedure also sends DesignCenter commands that browse the blocks of a library drawing with the
' same name as the layer.
Option Explicit On
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Partial Module idMainA
    ''' <summary>
    ''' Of the three procedures that call idDrawGroupQS, this is the only one that uses CONTINUOUS,
    ''' so it has no linetype scan.
    ''' </summary>
    Public Sub idDrawA63()
        'On 0_系統矮櫃
        On Error Resume Next
        ' In every procedure here, these two calls run before any layer work. The group call is
        ' one of the few lines that differ between otherwise identical procedures.
        idDrawAShow()
        idDrawGroupQS()
        Dim idNewLayer As AcadLayer
        idNewLayer = ThisDrawing.Layers.Add("0_系統矮櫃")
        ' These settings are applied on every run to whatever layer Add returns. A layer of this
        ' name that a user had recoloured, turned off or frozen therefore comes back red, on and
        ' thawed.
        idNewLayer.color = AcColor.acRed
        idNewLayer.Linetype = "CONTINUOUS"
        idNewLayer.LayerOn = True
        ' Thawing comes before the ActiveLayer assignment because a frozen layer cannot be made
        ' current. In the other order the assignment would fail without a message and the previous
        ' layer would stay active.
        idNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = idNewLayer
        ' idDrawADC is module-level state that is read here and not set. When it is not True, the
        ' procedure only prepares the layer.
        If idDrawADC = True Then
            ' Each vbCr acts as an Enter keypress. _adcenter opens DesignCenter, and _adcnavigate
            ' takes the path that follows. The underscore prefix selects the English command names
            ' whatever language AutoCAD is running in.
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\0_系統矮櫃.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' This procedure differs from idDrawA63 by using the HIDDEN linetype instead of CONTINUOUS, so
    ''' it must make sure HIDDEN is in the drawing first.
    ''' </summary>
    Public Sub idDrawA64()
        'On 0_系統層板
        On Error Resume Next
        idDrawAShow()
        idDrawGroupQS()
        Dim i As Integer
        Dim idStr As String = ""
        ' The loop checks every linetype and never exits early, so idStr stays empty unless some
        ' entry is named exactly HIDDEN. For example, with ByBlock, ByLayer, Continuous and HIDDEN
        ' loaded, idStr ends as "HIDDEN" and the Load is skipped. With only the first three, idStr
        ' stays empty and HIDDEN is loaded.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then idStr = ThisDrawing.Linetypes.Item(i).Name
        Next
        ' Load runs only when the scan found nothing, because loading a linetype the drawing
        ' already has raises an error. If the .lin file or its HIDDEN entry is missing, the Load
        ' fails without a message.
        If idStr = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim aA1 As AcadLayer
        aA1 = ThisDrawing.Layers.Add("0_系統層板")
        aA1.color = AcColor.acRed
        ' This assignment works only if HIDDEN is already in the drawing, which is why the scan
        ' and Load come first. If they failed, the assignment fails without a message and the
        ' layer keeps its existing linetype.
        aA1.Linetype = "HIDDEN"
        aA1.LayerOn = True
        aA1.Freeze = False
        ThisDrawing.ActiveLayer = aA1
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\0_系統層板.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' The body is the same as idDrawA64 except for the layer name and library path. The HIDDEN
    ''' scan and Load are repeated here, so any change to that handling has to be made in both
    ''' procedures.
    ''' </summary>
    Public Sub idDrawA65()
        ' On 0_系統櫃門示意
        On Error Resume Next
        idDrawAShow()
        idDrawGroupQS()
        Dim i As Integer
        Dim idStr As String = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then idStr = ThisDrawing.Linetypes.Item(i).Name
        Next
        ' The Load guard works as in idDrawA64, so the HIDDEN linetype is loaded at most once per
        ' drawing.
        If idStr = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim aA1 As AcadLayer
        aA1 = ThisDrawing.Layers.Add("0_系統櫃門示意")
        aA1.color = AcColor.acRed
        ' Layers named 0_系統層板 and 0_系統櫃門示意 share the HIDDEN linetype. Both depend on the scan
        ' above having found or loaded it.
        aA1.Linetype = "HIDDEN"
        aA1.LayerOn = True
        aA1.Freeze = False
        ThisDrawing.ActiveLayer = aA1
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\0_系統櫃門示意.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' The idDrawGroupQA set starts here and runs through idDrawA78. Within it, only the layer name
    ''' and the library drawing path change, and the two always match.
    ''' </summary>
    Public Sub idDrawA66()
        ' Q_方桌几
        On Error Resume Next
        idDrawAShow()
        ' The idDrawGroupQA call is what separates this set from idDrawA63, which has the same
        ' layer steps but calls idDrawGroupQS.
        idDrawGroupQA()
        Dim idNewLayer As AcadLayer
        idNewLayer = ThisDrawing.Layers.Add("Q_方桌几")
        idNewLayer.color = AcColor.acRed
        idNewLayer.Linetype = "CONTINUOUS"
        idNewLayer.LayerOn = True
        idNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = idNewLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\Q_方桌几.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawA67()
        ' Q_圓桌几
        On Error Resume Next
        idDrawAShow()
        idDrawGroupQA()
        Dim idNewLayer As AcadLayer
        ' The layer name given to Add is also the file name in the DesignCenter path below.
        ' Renaming one without the other would make DesignCenter browse a different drawing from
        ' the layer the blocks are placed on.
        idNewLayer = ThisDrawing.Layers.Add("Q_圓桌几")
        idNewLayer.color = AcColor.acRed
        idNewLayer.Linetype = "CONTINUOUS"
        idNewLayer.LayerOn = True
        idNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = idNewLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\Q_圓桌几.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawA68()
        ' Q_單椅
        On Error Resume Next
        idDrawAShow()
        ' The steps are the same as idDrawA66, so the red CONTINUOUS settings are forced onto Q_單椅
        ' each time this runs.
        idDrawGroupQA()
        Dim idNewLayer As AcadLayer
        idNewLayer = ThisDrawing.Layers.Add("Q_單椅")
        idNewLayer.color = AcColor.acRed
        idNewLayer.Linetype = "CONTINUOUS"
        idNewLayer.LayerOn = True
        idNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = idNewLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\Q_單椅.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawA69()
        ' Q_椅凳
        On Error Resume Next
        idDrawAShow()
        idDrawGroupQA()
        Dim idNewLayer As AcadLayer
        idNewLayer = ThisDrawing.Layers.Add("Q_椅凳")
        idNewLayer.color = AcColor.acRed
        idNewLayer.Linetype = "CONTINUOUS"
        idNewLayer.LayerOn = True
        idNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = idNewLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\Q_椅凳.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawA70()
        'Q_沙發
        On Error Resume Next
        idDrawAShow()
        idDrawGroupQA()
        Dim idNewLayer As AcadLayer
        ' Calling this again when Q_沙發 is not the current layer makes it current once more.
        ' Repeated calls leave the drawing in the same state.
        idNewLayer = ThisDrawing.Layers.Add("Q_沙發")
        idNewLayer.color = AcColor.acRed
        idNewLayer.Linetype = "CONTINUOUS"
        idNewLayer.LayerOn = True
        idNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = idNewLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\Q_沙發.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawA71()
        ' Q_桌椅組
        On Error Resume Next
        idDrawAShow()
        idDrawGroupQA()
        Dim idNewLayer As AcadLayer
        idNewLayer = ThisDrawing.Layers.Add("Q_桌椅組")
        idNewLayer.color = AcColor.acRed
        idNewLayer.Linetype = "CONTINUOUS"
        idNewLayer.LayerOn = True
        idNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = idNewLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\Q_桌椅組.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawA72()
        ' Q_床組
        On Error Resume Next
        idDrawAShow()
        idDrawGroupQA()
        Dim idNewLayer As AcadLayer
        ' The layer is made current before the DesignCenter commands are sent, so blocks inserted
        ' from the browsed library go onto Q_床組.
        idNewLayer = ThisDrawing.Layers.Add("Q_床組")
        idNewLayer.color = AcColor.acRed
        idNewLayer.Linetype = "CONTINUOUS"
        idNewLayer.LayerOn = True
        idNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = idNewLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\Q_床組.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawA73()
        ' Q_櫥櫃
        On Error Resume Next
        idDrawAShow()
        idDrawGroupQA()
        Dim idNewLayer As AcadLayer
        idNewLayer = ThisDrawing.Layers.Add("Q_櫥櫃")
        idNewLayer.color = AcColor.acRed
        idNewLayer.Linetype = "CONTINUOUS"
        idNewLayer.LayerOn = True
        idNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = idNewLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\Q_櫥櫃.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawA74()
        'Q_屏風
        On Error Resume Next
        idDrawAShow()
        idDrawGroupQA()
        Dim idNewLayer As AcadLayer
        idNewLayer = ThisDrawing.Layers.Add("Q_屏風")
        idNewLayer.color = AcColor.acRed
        idNewLayer.Linetype = "CONTINUOUS"
        idNewLayer.LayerOn = True
        idNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = idNewLayer
        ' If idDrawADC is False, nothing is sent and the user stays in the drawing with Q_屏風
        ' current.
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\Q_屏風.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawA75()
        ' Q_鏡子
        On Error Resume Next
        idDrawAShow()
        idDrawGroupQA()
        Dim idNewLayer As AcadLayer
        idNewLayer = ThisDrawing.Layers.Add("Q_鏡子")
        idNewLayer.color = AcColor.acRed
        idNewLayer.Linetype = "CONTINUOUS"
        idNewLayer.LayerOn = True
        idNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = idNewLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\Q_鏡子.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawA76()
        ' Q_活動層板
        On Error Resume Next
        idDrawAShow()
        idDrawGroupQA()
        Dim idNewLayer As AcadLayer
        ' This is the CONTINUOUS layer Q_活動層板. It is separate from 0_系統層板, which idDrawA64 draws
        ' with HIDDEN.
        idNewLayer = ThisDrawing.Layers.Add("Q_活動層板")
        idNewLayer.color = AcColor.acRed
        idNewLayer.Linetype = "CONTINUOUS"
        idNewLayer.LayerOn = True
        idNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = idNewLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\Q_活動層板.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawA77()
        ' Q_戶外傢俱
        On Error Resume Next
        idDrawAShow()
        idDrawGroupQA()
        Dim idNewLayer As AcadLayer
        ' This layer belongs to the same idDrawGroupQA set as the indoor items before it and
        ' follows the same steps.
        idNewLayer = ThisDrawing.Layers.Add("Q_戶外傢俱")
        idNewLayer.color = AcColor.acRed
        idNewLayer.Linetype = "CONTINUOUS"
        idNewLayer.LayerOn = True
        idNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = idNewLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\Q_戶外傢俱.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawA78()
        ' Q_活動傢俱
        On Error Resume Next
        idDrawAShow()
        idDrawGroupQA()
        Dim idNewLayer As AcadLayer
        idNewLayer = ThisDrawing.Layers.Add("Q_活動傢俱")
        idNewLayer.color = AcColor.acRed
        idNewLayer.Linetype = "CONTINUOUS"
        idNewLayer.LayerOn = True
        idNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = idNewLayer
        ' This is the last procedure in the idDrawGroupQA set. The next procedure calls
        ' idDrawGroupQO instead.
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\Q_活動傢俱.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' The idDrawGroupQO set starts here and runs through idDrawA86. Its layer steps and library
    ''' path pattern are the same as in the idDrawGroupQA set.
    ''' </summary>
    Public Sub idDrawA79()
        ' Q_會議桌
        On Error Resume Next
        idDrawAShow()
        idDrawGroupQO()
        Dim idNewLayer As AcadLayer
        idNewLayer = ThisDrawing.Layers.Add("Q_會議桌")
        idNewLayer.color = AcColor.acRed
        idNewLayer.Linetype = "CONTINUOUS"
        idNewLayer.LayerOn = True
        idNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = idNewLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\Q_會議桌.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawA80()
        ' Q_辦公桌
        On Error Resume Next
        idDrawAShow()
        idDrawGroupQO()
        Dim idNewLayer As AcadLayer
        ' Layer colour is fixed to AcColor.acRed for every layer in this file, whatever the group.
        idNewLayer = ThisDrawing.Layers.Add("Q_辦公桌")
        idNewLayer.color = AcColor.acRed
        idNewLayer.Linetype = "CONTINUOUS"
        idNewLayer.LayerOn = True
        idNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = idNewLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\Q_辦公桌.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawA81()
        ' Q_辦公椅
        On Error Resume Next
        idDrawAShow()
        idDrawGroupQO()
        Dim idNewLayer As AcadLayer
        idNewLayer = ThisDrawing.Layers.Add("Q_辦公椅")
        idNewLayer.color = AcColor.acRed
        idNewLayer.Linetype = "CONTINUOUS"
        idNewLayer.LayerOn = True
        idNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = idNewLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\Q_辦公椅.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawA82()
        ' Q_資料櫃
        On Error Resume Next
        idDrawAShow()
        idDrawGroupQO()
        Dim idNewLayer As AcadLayer
        ' The same fixed root folder is used for every library path, so moving the library means
        ' changing every procedure.
        idNewLayer = ThisDrawing.Layers.Add("Q_資料櫃")
        idNewLayer.color = AcColor.acRed
        idNewLayer.Linetype = "CONTINUOUS"
        idNewLayer.LayerOn = True
        idNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = idNewLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\Q_資料櫃.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawA83()
        ' Q_辦公設備
        On Error Resume Next
        idDrawAShow()
        idDrawGroupQO()
        Dim idNewLayer As AcadLayer
        idNewLayer = ThisDrawing.Layers.Add("Q_辦公設備")
        idNewLayer.color = AcColor.acRed
        idNewLayer.Linetype = "CONTINUOUS"
        idNewLayer.LayerOn = True
        idNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = idNewLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\Q_辦公設備.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawA84()
        ' Q_電腦設備
        On Error Resume Next
        idDrawAShow()
        idDrawGroupQO()
        Dim idNewLayer As AcadLayer
        ' Red, CONTINUOUS, on and thawed are forced here as in the rest of the idDrawGroupQO set.
        idNewLayer = ThisDrawing.Layers.Add("Q_電腦設備")
        idNewLayer.color = AcColor.acRed
        idNewLayer.Linetype = "CONTINUOUS"
        idNewLayer.LayerOn = True
        idNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = idNewLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\Q_電腦設備.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawA85()
        ' Q_活動隔屏
        On Error Resume Next
        idDrawAShow()
        idDrawGroupQO()
        Dim idNewLayer As AcadLayer
        idNewLayer = ThisDrawing.Layers.Add("Q_活動隔屏")
        idNewLayer.color = AcColor.acRed
        idNewLayer.Linetype = "CONTINUOUS"
        idNewLayer.LayerOn = True
        idNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = idNewLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\Q_活動隔屏.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawA86()
        ' Q_辦公傢俱
        On Error Resume Next
        idDrawAShow()
        idDrawGroupQO()
        Dim idNewLayer As AcadLayer
        ' This is the last procedure in the idDrawGroupQO set.
        idNewLayer = ThisDrawing.Layers.Add("Q_辦公傢俱")
        idNewLayer.color = AcColor.acRed
        idNewLayer.Linetype = "CONTINUOUS"
        idNewLayer.LayerOn = True
        idNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = idNewLayer
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\Q_辦公傢俱.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' This is the only procedure here that calls idDrawGroupQM. Otherwise it follows the same
    ''' CONTINUOUS layer pattern as idDrawA66.
    ''' </summary>
    Public Sub idDrawA87()
        ' Q_飾品
        On Error Resume Next
        idDrawAShow()
        idDrawGroupQM()
        Dim idNewLayer As AcadLayer
        idNewLayer = ThisDrawing.Layers.Add("Q_飾品")
        idNewLayer.color = AcColor.acRed
        idNewLayer.Linetype = "CONTINUOUS"
        idNewLayer.LayerOn = True
        idNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = idNewLayer
        ' As in every procedure here, DesignCenter is opened only after the layer is active, and
        ' only when idDrawADC is True.
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\Q_飾品.dwg\圖塊" & vbCr)
        End If
    End Sub
End Module
