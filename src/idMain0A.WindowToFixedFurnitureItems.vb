' Each public routine in this module prepares the drawing for placing one kind of item by getting
' or creating a named layer, styling it and making it the current layer. Every routine first calls
' idDraw0AShow, and a few then call a grouping routine (idDrawGroupWindow or idDrawGroupQF). Where
' a layer needs the HIDDEN or CENTER linetype, the routine loads it from a .lin file if the
' drawing lacks it. When the shared flag idDraw0ADC is set, the routine then opens DesignCenter on
' the library drawing that matches the layer. All routines run under On Error Resume Next, so a
' failed step is skipped rather than stopping the routine.
Imports draleLia.idCusPropertyGrid
Imports System.Reflection
Imports System.Math
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common




Partial Module idMain0A

    ''' <summary>
    ''' Sets up the layer for this item and, uniquely in this module, calls idDrawGroupWindow before
    ''' creating it.
    ''' </summary>
    Public Sub idDraw0A39()

        ' With Resume Next, any failing COM call is skipped and the routine carries on, so the
        ' user always ends up with whatever steps did succeed, and no error reaches the caller.
        On Error Resume Next

        idDraw0AShow()

        idDrawGroupWindow()

        ' Layers.Add returns the existing layer when the name is already present, so calling this
        ' again reapplies the colour, linetype and visibility settings instead of creating a
        ' duplicate.
        Dim oLayer As AcadLayer = ThisDrawing.Layers.Add("0_原窗戶")
        With oLayer
            .color = AcColor.acRed
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            ' Thawing comes before making the layer current, because AutoCAD refuses to make a
            ' frozen layer the current one.
            .Freeze = False
        End With

        ThisDrawing.ActiveLayer = oLayer
        If idDraw0ADC Then
            ' Each vbCr acts as Enter on the command line: the string starts DesignCenter, runs
            ' its navigate command and supplies the path of a drawing in the plan library plus a
            ' node inside it.
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_窗戶.dwg\圖塊" & vbCr)
        End If


    End Sub
    ''' <summary>
    ''' Same pattern as idDraw0A39 but the layer uses the HIDDEN linetype, so that linetype must be
    ''' present in the drawing first.
    ''' </summary>
    Public Sub idDraw0A40()

        On Error Resume Next

        idDraw0AShow()

        Dim i As Integer
        Dim vStr As String = ""
        Dim oLayer As AcadLayer
        ' Scans every loaded linetype; vStr stays empty unless one is named HIDDEN, which marks
        ' that it still has to be loaded.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes(i).Name = "HIDDEN" Then
                vStr = ThisDrawing.Linetypes(i).Name
            End If
        Next
        ' Loads only when missing, since loading a linetype that is already in the drawing raises
        ' an error. If the load itself fails, Resume Next skips it and the later Linetype
        ' assignment also fails silently, leaving the layer with its previous linetype.
        If vStr = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        oLayer = ThisDrawing.Layers.Add("0_原拱樑")
        With oLayer
            .color = AcColor.acRed
            ' Assigning a linetype by name only works once it is loaded, which the check above
            ' ensures.
            .Linetype = "HIDDEN"
            .LayerOn = True
            .Freeze = False
        End With

        ThisDrawing.ActiveLayer = oLayer
        If idDraw0ADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_拱樑.dwg\圖塊" & vbCr)
        End If

    End Sub
    ''' <summary>
    ''' Same steps as idDraw0A39 without the grouping call: red, continuous layer made current, then
    ''' the optional DesignCenter jump.
    ''' </summary>
    Public Sub idDraw0A41()

        On Error Resume Next

        idDraw0AShow()

        Dim oLayer As AcadLayer = ThisDrawing.Layers.Add("0_原拱柱")
        With oLayer
            .color = AcColor.acRed
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With

        ThisDrawing.ActiveLayer = oLayer
        If idDraw0ADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_拱柱.dwg\圖塊" & vbCr)
        End If

    End Sub
    Public Sub idDraw0A42()

        On Error Resume Next

        idDraw0AShow()

        Dim oLayer As AcadLayer = ThisDrawing.Layers.Add("0_原包柱")
        With oLayer
            .color = AcColor.acRed
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With

        ThisDrawing.ActiveLayer = oLayer
        If idDraw0ADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_包柱.dwg\圖塊" & vbCr)
        End If

    End Sub
    ''' <summary>
    ''' idDraw0A177 and the three routines after it follow the same template and differ only in
    ''' layer name and library drawing.
    ''' </summary>
    Public Sub idDraw0A177()

        On Error Resume Next

        idDraw0AShow()

        Dim oLayer As AcadLayer = ThisDrawing.Layers.Add("0_原玻璃磚")
        With oLayer
            .color = AcColor.acRed
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With

        ThisDrawing.ActiveLayer = oLayer
        If idDraw0ADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_玻璃磚.dwg\圖塊" & vbCr)
        End If

    End Sub
    Public Sub idDraw0A174()

        On Error Resume Next

        idDraw0AShow()

        Dim oLayer As AcadLayer = ThisDrawing.Layers.Add("0_原高玻璃")
        With oLayer
            .color = AcColor.acRed
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With

        ThisDrawing.ActiveLayer = oLayer
        If idDraw0ADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_高玻璃.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDraw0A175()

        On Error Resume Next

        idDraw0AShow()

        Dim oLayer As AcadLayer = ThisDrawing.Layers.Add("0_原中玻璃")
        With oLayer
            .color = AcColor.acRed
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With

        ThisDrawing.ActiveLayer = oLayer
        If idDraw0ADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_中玻璃.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDraw0A176()

        On Error Resume Next

        idDraw0AShow()

        Dim oLayer As AcadLayer = ThisDrawing.Layers.Add("0_原矮玻璃")
        With oLayer
            .color = AcColor.acRed
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With

        ThisDrawing.ActiveLayer = oLayer
        If idDraw0ADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_矮玻璃.dwg\圖塊" & vbCr)
        End If

    End Sub
    ''' <summary>
    ''' idDraw0A43 to idDraw0A45 repeat the continuous-linetype template for their own layers.
    ''' </summary>
    Public Sub idDraw0A43()

        On Error Resume Next

        idDraw0AShow()

        Dim oLayer As AcadLayer = ThisDrawing.Layers.Add("0_原高壁面")
        With oLayer
            .color = AcColor.acRed
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With

        ThisDrawing.ActiveLayer = oLayer
        If idDraw0ADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_高壁面.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDraw0A44()

        On Error Resume Next

        idDraw0AShow()

        Dim oLayer As AcadLayer = ThisDrawing.Layers.Add("0_原中壁面")
        With oLayer
            .color = AcColor.acRed
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With

        ThisDrawing.ActiveLayer = oLayer
        If idDraw0ADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_中壁面.dwg\圖塊" & vbCr)
        End If

    End Sub
    Public Sub idDraw0A45()

        On Error Resume Next

        idDraw0AShow()

        Dim oLayer As AcadLayer = ThisDrawing.Layers.Add("0_原矮壁面")
        With oLayer
            .color = AcColor.acRed
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With

        ThisDrawing.ActiveLayer = oLayer
        If idDraw0ADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_矮壁面.dwg\圖塊" & vbCr)
        End If

    End Sub

    ''' <summary>
    ''' Repeats the HIDDEN check inline rather than relying on another routine, so this routine
    ''' works no matter which one the user ran first.
    ''' </summary>
    Public Sub idDraw0A46()

        On Error Resume Next

        idDraw0AShow()
        Dim i As Integer
        Dim vStr As String = ""
        Dim oLayer As AcadLayer
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes(i).Name = "HIDDEN" Then
                vStr = ThisDrawing.Linetypes(i).Name
            End If
        Next
        If vStr = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        oLayer = ThisDrawing.Layers.Add("0_原高線板")
        With oLayer
            .color = AcColor.acRed
            .Linetype = "HIDDEN"
            .LayerOn = True
            .Freeze = False
        End With

        ThisDrawing.ActiveLayer = oLayer
        If idDraw0ADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_高線板.dwg\圖塊" & vbCr)
        End If

    End Sub

    ''' <summary>
    ''' Same as idDraw0A46 apart from the layer name and the library drawing opened.
    ''' </summary>
    Public Sub idDraw0A47()

        On Error Resume Next

        idDraw0AShow()
        Dim i As Integer
        Dim vStr As String = ""
        Dim oLayer As AcadLayer
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes(i).Name = "HIDDEN" Then
                vStr = ThisDrawing.Linetypes(i).Name
            End If
        Next
        If vStr = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        oLayer = ThisDrawing.Layers.Add("0_原中線板")
        With oLayer
            .color = AcColor.acRed
            .Linetype = "HIDDEN"
            .LayerOn = True
            .Freeze = False
        End With

        ThisDrawing.ActiveLayer = oLayer
        If idDraw0ADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_中線板.dwg\圖塊" & vbCr)
        End If

    End Sub

    ''' <summary>
    ''' Unlike idDraw0A46 and idDraw0A47, this layer uses CONTINUOUS, so no linetype has to be
    ''' loaded.
    ''' </summary>
    Public Sub idDraw0A48()

        On Error Resume Next

        idDraw0AShow()

        Dim oLayer As AcadLayer = ThisDrawing.Layers.Add("0_原矮線板")
        With oLayer
            .color = AcColor.acRed
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With

        ThisDrawing.ActiveLayer = oLayer
        If idDraw0ADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_矮線板.dwg\圖塊" & vbCr)
        End If

    End Sub


    ''' <summary>
    ''' idDraw0A49 to idDraw0A51 use the plain continuous template as well.
    ''' </summary>
    Public Sub idDraw0A49()

        On Error Resume Next

        idDraw0AShow()

        Dim oLayer As AcadLayer = ThisDrawing.Layers.Add("0_原踢腳板")
        With oLayer
            .color = AcColor.acRed
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With

        ThisDrawing.ActiveLayer = oLayer
        If idDraw0ADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_踢腳板.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDraw0A50()

        On Error Resume Next

        idDraw0AShow()

        Dim oLayer As AcadLayer = ThisDrawing.Layers.Add("0_原窗檯板")
        With oLayer
            .color = AcColor.acRed
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With

        ThisDrawing.ActiveLayer = oLayer
        If idDraw0ADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_窗檯板.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDraw0A51()

        On Error Resume Next

        idDraw0AShow()

        Dim oLayer As AcadLayer = ThisDrawing.Layers.Add("0_原窗帘")
        With oLayer
            .color = AcColor.acRed
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With

        ThisDrawing.ActiveLayer = oLayer
        If idDraw0ADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_窗帘.dwg\圖塊" & vbCr)
        End If

    End Sub

    ''' <summary>
    ''' Calls idDrawGroupQF after idDraw0AShow and before the layer work, as idDraw0A52_1 and
    ''' idDraw0A53 also do.
    ''' </summary>
    Public Sub idDraw0A52()

        On Error Resume Next
        idDraw0AShow()
        idDrawGroupQF()
        Dim oLayer As AcadLayer = ThisDrawing.Layers.Add("0_原高櫃")
        With oLayer
            .color = AcColor.acRed
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = oLayer
        If idDraw0ADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_高櫃.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Prepares two layers: a red continuous layer and a companion layer in CENTER linetype. Only
    ''' the companion layer is made current.
    ''' </summary>
    Public Sub idDraw0A52_1()

        On Error Resume Next
        idDraw0AShow()
        idDrawGroupQF()

        Dim i As Integer
        Dim vStr As String = ""
        Dim oLayer As AcadLayer
        ' Same presence check as the HIDDEN routines, here for CENTER, which the companion layer
        ' below needs.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes(i).Name = "CENTER" Then
                vStr = ThisDrawing.Linetypes(i).Name
            End If
        Next
        If vStr = "" Then
            ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        ' This layer is only ensured and styled, not made current, so its freeze state is left as
        ' it was.
        oLayer = ThisDrawing.Layers().Add("0_原高櫃")
        With oLayer
            .color = AcColor.acRed
            .Linetype = "CONTINUOUS"
            .LayerOn = True
        End With

        oLayer = ThisDrawing.Layers.Add("0_原高櫃示意")
        With oLayer
            ' AutoCAD colour index 8 has no named member in AcColor, so the integer is cast to the
            ' enum type.
            .color = CType(8, AcColor)
            .Linetype = "CENTER"
            .LayerOn = True
            .Freeze = False
        End With

        ' oLayer was reassigned above, so the companion layer, not the first one, becomes current.
        ThisDrawing.ActiveLayer = oLayer
        If idDraw0ADC Then
            ' Opens the same library drawing as idDraw0A52, because both routines work with the
            ' same item.
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_高櫃.dwg\圖塊" & vbCr)
        End If

    End Sub


    ''' <summary>
    ''' Combines the grouping call of idDraw0A52 with the HIDDEN loading of idDraw0A46 for its own
    ''' layer.
    ''' </summary>
    Public Sub idDraw0A53()

        On Error Resume Next
        idDraw0AShow()
        idDrawGroupQF()
        Dim i As Integer
        Dim vStr As String = ""
        Dim oLayer As AcadLayer
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes(i).Name = "HIDDEN" Then
                vStr = ThisDrawing.Linetypes(i).Name
            End If
        Next
        If vStr = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        oLayer = ThisDrawing.Layers.Add("0_原高吊櫃")
        With oLayer
            .color = AcColor.acRed
            .Linetype = "HIDDEN"
            .LayerOn = True
            .Freeze = False
        End With

        ' As in every routine here, the layer is thawed and styled before it becomes current, then
        ' DesignCenter opens only when idDraw0ADC is set.
        ThisDrawing.ActiveLayer = oLayer
        If idDraw0ADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_高吊櫃.dwg\圖塊" & vbCr)
        End If

    End Sub

End Module
