' Each routine makes a layer for one group of existing landscape equipment current, and can open
' that group's block library in DesignCenter. Every routine first calls idDrawRShow, then gets or
' creates its layer, sets its colour and linetype, turns it on and thaws it, and makes it active.
' The shared flag idDrawRDC decides whether DesignCenter is opened at the matching library
' drawing. idDrawRDCoff clears that flag and closes the palette. After that, later calls only
' switch layers.
Option Explicit On

Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainR

    Public Sub idDraw0R45()
        'Description : 原景觀空調設備
        On Error Resume Next
        idDrawRShow()
        Dim lname As AcadLayer
        ' Layers.Add returns the existing layer when the name is already there, so calling this
        ' again reuses the layer and adds no duplicate.
        lname = ThisDrawing.Layers.Add("R_原景觀空調設備")
        lname.color = AcColor.acRed
        lname.Linetype = "CONTINUOUS"
        lname.LayerOn = True
        ' The layer is turned on and thawed before it is made active, because AutoCAD will not
        ' make a frozen layer current.
        lname.Freeze = False
        ThisDrawing.ActiveLayer = lname
        ' Each vbCr acts as Enter, so this runs three steps in order: open DesignCenter, start
        ' navigation, then give the block folder inside the library drawing.
        If idDrawRDC = True Then Call ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_景觀空調設備.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' This uses the same steps as idDraw0R45 with a different layer and library file. Only those
    ''' two names differ.
    ''' </summary>
    Public Sub idDraw0R46()
        'Description : 原景觀消防設備
        On Error Resume Next
        idDrawRShow()
        Dim lname As AcadLayer
        lname = ThisDrawing.Layers.Add("R_原景觀消防設備")
        lname.color = AcColor.acRed
        lname.Linetype = "CONTINUOUS"
        lname.LayerOn = True
        lname.Freeze = False
        ThisDrawing.ActiveLayer = lname
        If idDrawRDC = True Then Call ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_景觀消防設備.dwg\圖塊" & vbCr)
    End Sub
    Public Sub idDraw0R47()
        'Description : 原景觀資訊設備
        On Error Resume Next
        idDrawRShow()
        Dim lname As AcadLayer
        lname = ThisDrawing.Layers.Add("R_原景觀資訊設備")
        lname.color = AcColor.acRed
        lname.Linetype = "CONTINUOUS"
        lname.LayerOn = True
        lname.Freeze = False
        ThisDrawing.ActiveLayer = lname
        If idDrawRDC = True Then Call ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_景觀資訊設備.dwg\圖塊" & vbCr)
    End Sub
    Public Sub idDraw0R48()
        'Description : 原景觀保全設備
        On Error Resume Next
        idDrawRShow()
        Dim lname As AcadLayer
        lname = ThisDrawing.Layers.Add("R_原景觀保全設備")
        lname.color = AcColor.acRed
        lname.Linetype = "CONTINUOUS"
        lname.LayerOn = True
        lname.Freeze = False
        ThisDrawing.ActiveLayer = lname
        If idDrawRDC = True Then Call ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_景觀保全設備.dwg\圖塊" & vbCr)
    End Sub
    Public Sub idDraw0R49()
        'Description : 原景觀視聽設備
        On Error Resume Next
        idDrawRShow()
        Dim lname As AcadLayer
        lname = ThisDrawing.Layers.Add("R_原景觀視聽設備")
        lname.color = AcColor.acRed
        lname.Linetype = "CONTINUOUS"
        lname.LayerOn = True
        lname.Freeze = False
        ThisDrawing.ActiveLayer = lname
        If idDrawRDC = True Then Call ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_景觀視聽設備.dwg\圖塊" & vbCr)
    End Sub
    Public Sub idDraw0R50()
        'Description : 原景觀指標設備
        On Error Resume Next
        idDrawRShow()
        Dim lname As AcadLayer
        lname = ThisDrawing.Layers.Add("R_原景觀指標設備")
        lname.color = AcColor.acRed
        lname.Linetype = "CONTINUOUS"
        lname.LayerOn = True
        lname.Freeze = False
        ThisDrawing.ActiveLayer = lname
        If idDrawRDC = True Then Call ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_景觀指標設備.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' This is the last routine of the same pattern. Its layer name and library file must stay
    ''' paired like the others.
    ''' </summary>
    Public Sub idDraw0R51()
        'Description : 原景觀招牌設備
        On Error Resume Next
        idDrawRShow()
        Dim lname As AcadLayer
        lname = ThisDrawing.Layers.Add("R_原景觀招牌設備")
        lname.color = AcColor.acRed
        lname.Linetype = "CONTINUOUS"
        lname.LayerOn = True
        lname.Freeze = False
        ThisDrawing.ActiveLayer = lname
        If idDrawRDC = True Then Call ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_景觀招牌設備.dwg\圖塊" & vbCr)
    End Sub

    Public Sub idDrawRDCoff()
        On Error Resume Next
        ' Only this routine clears the module-wide flag here. Until another routine sets it again,
        ' the idDraw0R routines skip DesignCenter.
        idDrawRDC = False
        Call ThisDrawing.SendCommand("_adcclose" & vbCr)
    End Sub

End Module
