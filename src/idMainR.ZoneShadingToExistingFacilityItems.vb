' Sets up drawing layers for a landscape overlay of existing site items and makes each one the
' current layer, so that whatever is drawn next lands on it. Every public sub is a self-contained
' command: it calls idDrawRShow, prepares one layer, and then may steer DesignCenter or the
' screen. The only state they share is ThisDrawing and the idDrawRDC flag, which decides whether
' DesignCenter is opened at a library path. idDrawR76 and idDrawR79 first make sure a non-default
' linetype exists in the drawing. idDrawR81 closes DesignCenter, reframes the view and hands off
' to idBlocksManage.
Imports System.Runtime.InteropServices.Marshal
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common.AcSelect
Imports Autodesk.AutoCAD.ApplicationServices
Partial Module idMainR
    ' 景觀套繪
    ''' <summary>
    ''' Each command below follows the same steps. It creates or reuses one named layer, gives it
    ''' color 1 and a linetype, turns it on and makes it current. When idDrawRDC is set, it then
    ''' points DesignCenter at a content path.
    ''' </summary>
    Public Sub idDrawR73()
        ' With On Error Resume Next, any statement that raises is skipped silently and the sub
        ' carries on, so a failed step can leave the layer only partly set up and nothing is
        ' reported.
        On Error Resume Next
        idDrawRShow()

        Dim aLayer As AcadLayer
        aLayer = ThisDrawing.Layers.Add("R_景觀區域塗示淺灰")
        ' Color 1 is red in the AutoCAD Color Index, and every layer in this file gets the same
        ' value, so the layers are told apart by name rather than by color.
        aLayer.color = 1
        ' CONTINUOUS exists in every drawing, so unlike CENTER and DIVIDE2 it can be assigned
        ' without being loaded first.
        aLayer.Linetype = "CONTINUOUS"
        ' A layer that is off can still be current, but new objects on it would not show, so it is
        ' switched on before it is used.
        aLayer.LayerOn = True
        ' A frozen layer cannot be made current, so thawing has to come before the ActiveLayer
        ' assignment; otherwise that assignment raises, Resume Next skips it, and the previous
        ' layer stays current.
        aLayer.Freeze = False
        ThisDrawing.ActiveLayer = aLayer

        If idDrawRDC Then
            ' Each vbCr acts as Enter, so the string runs ADCENTER, then ADCNAVIGATE with the path
            ' as its answer; the leading underscores pick the English command names whatever the
            ' language of the AutoCAD install.
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                        "_adcnavigate" & vbCr &
                        "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same steps as idDrawR73 with a different shading layer; the DesignCenter path sent here is
    ''' identical.
    ''' </summary>
    Public Sub idDrawR74()
        On Error Resume Next
        idDrawRShow()

        Dim aLayer As AcadLayer
        aLayer = ThisDrawing.Layers.Add("R_景觀區域塗示淡灰")
        aLayer.color = 1
        aLayer.Linetype = "CONTINUOUS"
        aLayer.LayerOn = True
        aLayer.Freeze = False
        ThisDrawing.ActiveLayer = aLayer

        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                        "_adcnavigate" & vbCr &
                        "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub
    Public Sub idDrawR75()
        On Error Resume Next
        idDrawRShow()

        Dim aLayer As AcadLayer
        aLayer = ThisDrawing.Layers.Add("R_景觀區域塗示白色")
        aLayer.color = 1
        aLayer.Linetype = "CONTINUOUS"
        aLayer.LayerOn = True
        aLayer.Freeze = False
        ThisDrawing.ActiveLayer = aLayer

        ' idDrawR73 to idDrawR75 send the same navigation string, so only the layer name tells
        ' these three commands apart.
        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                        "_adcnavigate" & vbCr &
                        "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub
    Public Sub idDrawR76()
        On Error Resume Next
        idDrawRShow()

        Dim aLayer As AcadLayer
        Dim i As Integer, str As String = ""
        ' Walks the whole linetype table by index and keeps the name on an exact match with
        ' CENTER; the loop never exits early, and str stays empty when nothing matches.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "CENTER" Then
                str = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        ' Linetypes.Load raises if the linetype is already in the drawing, so it runs only when
        ' the scan found nothing. Example: a drawing without CENTER leaves str empty and CENTER is
        ' read from acadiso.lin; a second run finds it and skips the load.
        If str = "" Then
            ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        ' The layer is created only after the linetype has been ensured, so the CENTER assignment
        ' below can succeed.
        aLayer = ThisDrawing.Layers.Add("R_中心線")
        aLayer.color = 1
        ' If the load failed, this assignment raises and is skipped, and the layer keeps the
        ' linetype it already had, which is Continuous for a newly added layer.
        aLayer.Linetype = "CENTER"
        aLayer.LayerOn = True
        aLayer.Freeze = False
        ThisDrawing.ActiveLayer = aLayer

        If idDrawRDC Then
            ' The path ends at the block collection inside the library drawing, so DesignCenter
            ' lists that file's blocks ready to be inserted.
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                        "_adcnavigate" & vbCr &
                        "C:\室內設計中心\平面圖庫\中心線.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawR77()
        On Error Resume Next
        idDrawRShow()

        Dim aLayer As AcadLayer
        aLayer = ThisDrawing.Layers.Add("R_標註尺寸")
        aLayer.color = 1
        aLayer.Linetype = "CONTINUOUS"
        aLayer.LayerOn = True
        aLayer.Freeze = False
        ThisDrawing.ActiveLayer = aLayer

        ' The dash prefix runs the command-line form of TOOLBAR with no dialog, and _s is its Show
        ' option, so the toolbar named 標註 is displayed; this runs whether or not idDrawRDC is set.
        ThisDrawing.SendCommand("_-toolbar 標註 _s" & vbCr)

        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                        "_adcnavigate" & vbCr &
                        "C:\室內設計中心\平面圖庫\標註尺寸.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Differs from idDrawR77 only in layer name and library path; no toolbar is shown here.
    ''' </summary>
    Public Sub idDrawR78()
        On Error Resume Next
        idDrawRShow()

        Dim aLayer As AcadLayer
        aLayer = ThisDrawing.Layers.Add("R_文字說明")
        aLayer.color = 1
        aLayer.Linetype = "CONTINUOUS"
        aLayer.LayerOn = True
        aLayer.Freeze = False
        ThisDrawing.ActiveLayer = aLayer

        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                        "_adcnavigate" & vbCr &
                        "C:\室內設計中心\平面圖庫\文字說明.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawR79()
        On Error Resume Next
        idDrawRShow()

        Dim aLayer As AcadLayer
        Dim i As Integer, str As String = ""
        ' Same scan-then-load pattern as idDrawR76, here for DIVIDE2, loaded from the same
        ' acadiso.lin file.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "DIVIDE2" Then
                str = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next i
        If str = "" Then
            ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        aLayer = ThisDrawing.Layers.Add("R_詳大樣框")
        aLayer.color = 1
        ' Assigned only after the load above; if DIVIDE2 is still missing, this line is skipped
        ' and the layer keeps its current linetype.
        aLayer.Linetype = "DIVIDE2"
        aLayer.LayerOn = True
        aLayer.Freeze = False
        ThisDrawing.ActiveLayer = aLayer

        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                        "_adcnavigate" & vbCr &
                        "C:\室內設計中心\平面圖庫\詳大樣框.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' R_圖例說明 is also the layer idDrawR81 makes current, so running either command leaves the same
    ''' layer active.
    ''' </summary>
    Public Sub idDrawR80()
        On Error Resume Next
        idDrawRShow()

        Dim aLayer As AcadLayer
        aLayer = ThisDrawing.Layers.Add("R_圖例說明")
        aLayer.color = 1
        aLayer.Linetype = "CONTINUOUS"
        aLayer.LayerOn = True
        aLayer.Freeze = False
        ThisDrawing.ActiveLayer = aLayer

        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                        "_adcnavigate" & vbCr &
                        "C:\室內設計中心\平面圖庫\R_圖例說明.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawR81()
        On Error Resume Next
        idDrawRShow()
        Dim aLayer As AcadLayer
        ' Layer names are unique in a drawing, so using the name from idDrawR80 here yields that
        ' same layer rather than a second one.
        aLayer = ThisDrawing.Layers.Add("R_圖例說明")
        aLayer.color = 1
        aLayer.Linetype = "CONTINUOUS"
        aLayer.LayerOn = True
        aLayer.Freeze = False
        ThisDrawing.ActiveLayer = aLayer

        ' Sent without checking idDrawRDC, so DesignCenter is asked to close even if this session
        ' never opened it.
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ' Fits all geometry to the view first, so that the relative zoom on the next line scales
        ' from a known framing.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        ' A relative factor of 0.95 zooms out slightly to leave a border. Example: if the extents
        ' span 100 units across the view, afterwards the view spans about 100 / 0.95 ≈ 105.3
        ' units, roughly 2.6 units of margin on each side.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        ' Regenerates only the active viewport, so the new zoom and layer settings are redrawn
        ' without regenerating every viewport.
        ThisDrawing.Regen(AcRegenType.acActiveViewport)
        ' idBlocksManage runs last, after the layer, DesignCenter and view changes are done.
        idBlocksManage()
    End Sub
    ''' <summary>
    ''' The idDraw0R commands pair a layer named R_原 plus an item with a library file named R_ plus
    ''' the same item, so the layer name has the extra 原 character that the path lacks; keep both in
    ''' step when adding an item.
    ''' </summary>
    Public Sub idDraw0R1()
        On Error Resume Next

        idDrawRShow()

        Dim aLayer As AcadLayer
        aLayer = ThisDrawing.Layers.Add("R_原高牆")
        aLayer.color = 1
        aLayer.Linetype = "CONTINUOUS"
        aLayer.LayerOn = True
        aLayer.Freeze = False
        ThisDrawing.ActiveLayer = aLayer

        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                        "_adcnavigate" & vbCr &
                        "C:\室內設計中心\平面圖庫\R_高牆.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' None of the idDraw0R commands calls another, so each can run alone, and running one again
    ''' only reapplies the same layer settings.
    ''' </summary>
    Public Sub idDraw0R2()
        On Error Resume Next

        idDrawRShow()

        Dim aLayer As AcadLayer
        aLayer = ThisDrawing.Layers.Add("R_原矮牆")
        aLayer.color = 1
        aLayer.Linetype = "CONTINUOUS"
        aLayer.LayerOn = True
        aLayer.Freeze = False
        ThisDrawing.ActiveLayer = aLayer

        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                        "_adcnavigate" & vbCr &
                        "C:\室內設計中心\平面圖庫\R_矮牆.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDraw0R3()
        On Error Resume Next

        idDrawRShow()

        Dim aLayer As AcadLayer
        aLayer = ThisDrawing.Layers.Add("R_原花園")
        aLayer.color = 1
        aLayer.Linetype = "CONTINUOUS"
        aLayer.LayerOn = True
        aLayer.Freeze = False
        ThisDrawing.ActiveLayer = aLayer

        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                        "_adcnavigate" & vbCr &
                        "C:\室內設計中心\平面圖庫\R_花園.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDraw0R4()
        On Error Resume Next

        idDrawRShow()

        Dim aLayer As AcadLayer
        aLayer = ThisDrawing.Layers.Add("R_原步道")
        aLayer.color = 1
        aLayer.Linetype = "CONTINUOUS"
        aLayer.LayerOn = True
        aLayer.Freeze = False
        ThisDrawing.ActiveLayer = aLayer

        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                        "_adcnavigate" & vbCr &
                        "C:\室內設計中心\平面圖庫\R_步道.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDraw0R5()
        On Error Resume Next

        idDrawRShow()

        Dim aLayer As AcadLayer
        aLayer = ThisDrawing.Layers.Add("R_原花台")
        aLayer.color = 1
        aLayer.Linetype = "CONTINUOUS"
        aLayer.LayerOn = True
        aLayer.Freeze = False
        ThisDrawing.ActiveLayer = aLayer

        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                        "_adcnavigate" & vbCr &
                        "C:\室內設計中心\平面圖庫\R_花台.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' This sub has no blank line between On Error and idDrawRShow, but the error handling still
    ''' covers every statement that follows, exactly as in its neighbours.
    ''' </summary>
    Public Sub idDraw0R6()
        On Error Resume Next
        idDrawRShow()

        Dim aLayer As AcadLayer
        aLayer = ThisDrawing.Layers.Add("R_原平台")
        aLayer.color = 1
        aLayer.Linetype = "CONTINUOUS"
        aLayer.LayerOn = True
        aLayer.Freeze = False
        ThisDrawing.ActiveLayer = aLayer

        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                        "_adcnavigate" & vbCr &
                        "C:\室內設計中心\平面圖庫\R_平台.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDraw0R7()
        On Error Resume Next

        idDrawRShow()

        Dim aLayer As AcadLayer
        aLayer = ThisDrawing.Layers.Add("R_原樓梯")
        aLayer.color = 1
        aLayer.Linetype = "CONTINUOUS"
        aLayer.LayerOn = True
        aLayer.Freeze = False
        ThisDrawing.ActiveLayer = aLayer

        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                        "_adcnavigate" & vbCr &
                        "C:\室內設計中心\平面圖庫\R_樓梯.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDraw0R8()
        On Error Resume Next

        idDrawRShow()

        Dim aLayer As AcadLayer
        aLayer = ThisDrawing.Layers.Add("R_原階梯")
        aLayer.color = 1
        aLayer.Linetype = "CONTINUOUS"
        aLayer.LayerOn = True
        aLayer.Freeze = False
        ThisDrawing.ActiveLayer = aLayer

        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                        "_adcnavigate" & vbCr &
                        "C:\室內設計中心\平面圖庫\R_階梯.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDraw0R9()
        On Error Resume Next

        idDrawRShow()

        Dim aLayer As AcadLayer
        aLayer = ThisDrawing.Layers.Add("R_原欄杆")
        aLayer.color = 1
        aLayer.Linetype = "CONTINUOUS"
        aLayer.LayerOn = True
        aLayer.Freeze = False
        ThisDrawing.ActiveLayer = aLayer

        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                        "_adcnavigate" & vbCr &
                        "C:\室內設計中心\平面圖庫\R_欄杆.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDraw0R10()
        On Error Resume Next

        idDrawRShow()

        Dim aLayer As AcadLayer
        aLayer = ThisDrawing.Layers.Add("R_原扶手")
        aLayer.color = 1
        aLayer.Linetype = "CONTINUOUS"
        aLayer.LayerOn = True
        aLayer.Freeze = False
        ThisDrawing.ActiveLayer = aLayer

        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                        "_adcnavigate" & vbCr &
                        "C:\室內設計中心\平面圖庫\R_扶手.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDraw0R11()
        On Error Resume Next

        idDrawRShow()

        Dim aLayer As AcadLayer
        aLayer = ThisDrawing.Layers.Add("R_原門扇")
        aLayer.color = 1
        aLayer.Linetype = "CONTINUOUS"
        aLayer.LayerOn = True
        aLayer.Freeze = False
        ThisDrawing.ActiveLayer = aLayer

        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                        "_adcnavigate" & vbCr &
                        "C:\室內設計中心\平面圖庫\R_門扇.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Like the other idDraw0R commands, it changes only the current layer and, when idDrawRDC is
    ''' true, the DesignCenter location; existing objects are not touched.
    ''' </summary>
    Public Sub idDraw0R12()
        On Error Resume Next

        idDrawRShow()

        Dim aLayer As AcadLayer
        aLayer = ThisDrawing.Layers.Add("R_原窗戶")
        aLayer.color = 1
        aLayer.Linetype = "CONTINUOUS"
        aLayer.LayerOn = True
        aLayer.Freeze = False
        ThisDrawing.ActiveLayer = aLayer

        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                        "_adcnavigate" & vbCr &
                        "C:\室內設計中心\平面圖庫\R_窗戶.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDraw0R13()
        On Error Resume Next

        idDrawRShow()

        Dim aLayer As AcadLayer
        aLayer = ThisDrawing.Layers.Add("R_原桌子")
        aLayer.color = 1
        aLayer.Linetype = "CONTINUOUS"
        aLayer.LayerOn = True
        aLayer.Freeze = False
        ThisDrawing.ActiveLayer = aLayer

        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                        "_adcnavigate" & vbCr &
                        "C:\室內設計中心\平面圖庫\R_桌子.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDraw0R14()
        On Error Resume Next

        idDrawRShow()

        Dim aLayer As AcadLayer
        aLayer = ThisDrawing.Layers.Add("R_原椅子")
        aLayer.color = 1
        aLayer.Linetype = "CONTINUOUS"
        aLayer.LayerOn = True
        aLayer.Freeze = False
        ThisDrawing.ActiveLayer = aLayer

        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                        "_adcnavigate" & vbCr &
                        "C:\室內設計中心\平面圖庫\R_椅子.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDraw0R15()
        On Error Resume Next

        idDrawRShow()

        Dim aLayer As AcadLayer
        aLayer = ThisDrawing.Layers.Add("R_原車場")
        aLayer.color = 1
        aLayer.Linetype = "CONTINUOUS"
        aLayer.LayerOn = True
        aLayer.Freeze = False
        ThisDrawing.ActiveLayer = aLayer

        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                        "_adcnavigate" & vbCr &
                        "C:\室內設計中心\平面圖庫\R_車場.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Last of the sixteen idDraw0R commands; a new item added after it needs its own layer name
    ''' and a matching library path under the same folder.
    ''' </summary>
    Public Sub idDraw0R16()
        On Error Resume Next

        idDrawRShow()

        Dim aLayer As AcadLayer
        aLayer = ThisDrawing.Layers.Add("R_原車道")
        aLayer.color = 1
        aLayer.Linetype = "CONTINUOUS"
        aLayer.LayerOn = True
        aLayer.Freeze = False
        ThisDrawing.ActiveLayer = aLayer

        If idDrawRDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                        "_adcnavigate" & vbCr &
                        "C:\室內設計中心\平面圖庫\R_車道.dwg\圖塊" & vbCr)
        End If
    End Sub
End Module
