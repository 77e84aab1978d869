' Sets up the current drawing so the user can place library items on a chosen layer. Each public
' sub runs the same fixed steps in order. All errors are skipped. idDraw0AShow runs first, then
' sometimes an idDrawGroup routine. Next a layer is set to red, on, thawed and current. When
' idDraw0ADC is True, DesignCenter is opened at a matching library drawing or pattern file. No sub
' returns a value; all state lives in ThisDrawing, and the only other shared value the code reads
' is idDraw0ADC.
Imports System.Math

Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports idDesigner
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Partial Module idMain0A

    ''' <summary>
    ''' Runs idDraw0AShow and idDrawGroup.idDrawGroupArt, makes layer A_原汽車 current, and, when
    ''' idDraw0ADC is True, points DesignCenter at A_汽車.dwg. Every other sub in this module follows
    ''' the same step order and differs only in the calls, names and paths shown in each.
    ''' </summary>
    Public Sub idDraw0A97()
        ' With errors resumed, any failing call below is skipped and the next line still runs, so
        ' this sub never raises an error to its caller.
        On Error Resume Next

        Call idDraw0AShow()

        Call idDrawGroup.idDrawGroupArt()

        Dim p0 As AcadLayer
        p0 = ThisDrawing.Layers.Add("A_原汽車")
        ' Colour index 1 is the ACI value the existing comment calls acRed. Every layer in this
        ' module gets this same index.
        p0.color = 1 'acRed
        p0.Linetype = "CONTINUOUS"
        p0.LayerOn = True
        ' The layer is thawed before it is made current because AutoCAD will not make a frozen
        ' layer the active layer. If these steps were reversed, the earlier layer would stay
        ' current.
        p0.Freeze = False
        ' Making the layer current means objects the user inserts next land on it.
        ThisDrawing.ActiveLayer = p0

        If idDraw0ADC = True Then
            ' Each vbCr acts as Enter at the command line. The first part opens DesignCenter, the
            ' second starts its navigate command, and the third answers it with a path to a folder
            ' inside the library drawing.
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                "_adcnavigate" & vbCr & _
                "C:\室內設計中心\平面圖庫\A_汽車.dwg\圖塊" & vbCr)
        End If

    End Sub

    ''' <summary>
    ''' Same steps as idDraw0A97, with layer A_原標誌 and library drawing A_標誌.dwg.
    ''' </summary>
    Public Sub idDraw0A98()
        On Error Resume Next

        Call idDraw0AShow()

        Call idDrawGroup.idDrawGroupArt()

        Dim p0 As AcadLayer
        p0 = ThisDrawing.Layers.Add("A_原標誌")
        p0.color = 1 'acRed
        p0.Linetype = "CONTINUOUS"
        p0.LayerOn = True
        p0.Freeze = False
        ThisDrawing.ActiveLayer = p0

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                "_adcnavigate" & vbCr & _
                "C:\室內設計中心\平面圖庫\A_標誌.dwg\圖塊" & vbCr)
        End If

    End Sub

    ''' <summary>
    ''' Same steps as idDraw0A97, with layer A_原圖案 and library drawing A_圖案.dwg.
    ''' </summary>
    Public Sub idDraw0A99()
        On Error Resume Next

        Call idDraw0AShow()

        Call idDrawGroup.idDrawGroupArt()

        Dim p0 As AcadLayer
        p0 = ThisDrawing.Layers.Add("A_原圖案")
        p0.color = 1 'acRed
        p0.Linetype = "CONTINUOUS"
        p0.LayerOn = True
        p0.Freeze = False
        ThisDrawing.ActiveLayer = p0

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                "_adcnavigate" & vbCr & _
                "C:\室內設計中心\平面圖庫\A_圖案.dwg\圖塊" & vbCr)
        End If

    End Sub

    ''' <summary>
    ''' Unlike idDraw0A97 to idDraw0A99, this calls no idDrawGroup routine, so only idDraw0AShow
    ''' runs before the layer setup for 0_原門檻.
    ''' </summary>
    Public Sub idDraw0A100()
        On Error Resume Next

        Call idDraw0AShow()

        Dim p0 As AcadLayer
        p0 = ThisDrawing.Layers.Add("0_原門檻")
        p0.color = 1 'acRed
        p0.Linetype = "CONTINUOUS"
        p0.LayerOn = True
        p0.Freeze = False
        ThisDrawing.ActiveLayer = p0

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                "_adcnavigate" & vbCr & _
                "C:\室內設計中心\平面圖庫\0_門檻.dwg\圖塊" & vbCr)
        End If

    End Sub

    ''' <summary>
    ''' Same steps as idDraw0A100, for layer 0_原平台 and library drawing 0_平台.dwg.
    ''' </summary>
    Public Sub idDraw0A20()
        On Error Resume Next

        Call idDraw0AShow()

        Dim p0 As AcadLayer
        p0 = ThisDrawing.Layers.Add("0_原平台")
        p0.color = 1 'acRed
        p0.Linetype = "CONTINUOUS"
        p0.LayerOn = True
        p0.Freeze = False
        ThisDrawing.ActiveLayer = p0

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                "_adcnavigate" & vbCr & _
                "C:\室內設計中心\平面圖庫\0_平台.dwg\圖塊" & vbCr)
        End If

    End Sub

    ''' <summary>
    ''' Same steps as idDraw0A100, for layer 0_原台階 and library drawing 0_台階.dwg.
    ''' </summary>
    Public Sub idDraw0A21()
        On Error Resume Next

        Call idDraw0AShow()

        Dim p0 As AcadLayer
        p0 = ThisDrawing.Layers.Add("0_原台階")
        p0.color = 1 'acRed
        p0.Linetype = "CONTINUOUS"
        p0.LayerOn = True
        p0.Freeze = False
        ThisDrawing.ActiveLayer = p0

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                "_adcnavigate" & vbCr & _
                "C:\室內設計中心\平面圖庫\0_台階.dwg\圖塊" & vbCr)
        End If

    End Sub

    ''' <summary>
    ''' Same steps as idDraw0A100, for layer 0_原屋頂 and library drawing 0_屋頂.dwg.
    ''' </summary>
    Public Sub idDraw0A171()
        On Error Resume Next

        Call idDraw0AShow()

        Dim p0 As AcadLayer
        p0 = ThisDrawing.Layers.Add("0_原屋頂")
        p0.color = 1 'acRed
        p0.Linetype = "CONTINUOUS"
        p0.LayerOn = True
        p0.Freeze = False
        ThisDrawing.ActiveLayer = p0

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                "_adcnavigate" & vbCr & _
                "C:\室內設計中心\平面圖庫\0_屋頂.dwg\圖塊" & vbCr)
        End If

    End Sub

    ''' <summary>
    ''' Same steps as idDraw0A100. The layer C1_原地坪高差標示 and the library drawing C1_地坪高差標示.dwg share
    ''' the C1_ prefix.
    ''' </summary>
    Public Sub idDraw0A101()
        On Error Resume Next

        Call idDraw0AShow()

        Dim p0 As AcadLayer
        p0 = ThisDrawing.Layers.Add("C1_原地坪高差標示")
        p0.color = 1 ' acRed
        p0.Linetype = "CONTINUOUS"
        p0.LayerOn = True
        p0.Freeze = False
        ThisDrawing.ActiveLayer = p0

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                "_adcnavigate" & vbCr & _
                "C:\室內設計中心\平面圖庫\C1_地坪高差標示.dwg\圖塊" & vbCr)
        End If

    End Sub

    ''' <summary>
    ''' Creates the layer A_原地材外框圖案. idDraw0A103 to idDraw0A110 look this layer up by name. Its
    ''' prefix is A_, while the library drawing it opens is D3_地材外框圖案.dwg.
    ''' </summary>
    Public Sub idDraw0A102()
        On Error Resume Next

        Call idDraw0AShow()

        Dim p0 As AcadLayer
        p0 = ThisDrawing.Layers.Add("A_原地材外框圖案")
        p0.color = 1 ' acRed
        p0.Linetype = "CONTINUOUS"
        p0.LayerOn = True
        p0.Freeze = False
        ThisDrawing.ActiveLayer = p0

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                "_adcnavigate" & vbCr & _
                "C:\室內設計中心\平面圖庫\D3_地材外框圖案.dwg\圖塊" & vbCr)
        End If

    End Sub

    ''' <summary>
    ''' Works on two layers. It first recolours the existing A_原地材外框圖案, then creates A_原地材細部圖案 and
    ''' makes only that second layer current.
    ''' </summary>
    Public Sub idDraw0A103()
        On Error Resume Next

        Call idDraw0AShow()

        Dim p0 As AcadLayer

        ' Layers.Item raises an error when no layer has this name. The error is skipped, so p0
        ' stays Nothing and the colour line after it fails the same way. p0 is then assigned again
        ' by Add below, so the rest of the sub still runs.
        p0 = ThisDrawing.Layers.Item("A_原地材外框圖案")
        ' When the layer exists, its colour is set back to 1, whatever it was changed to after
        ' idDraw0A102 ran.
        p0.color = 1 'acRed

        p0 = ThisDrawing.Layers.Add("A_原地材細部圖案")
        p0.color = 1 'acRed
        p0.Linetype = "CONTINUOUS"
        p0.LayerOn = True
        p0.Freeze = False
        ThisDrawing.ActiveLayer = p0

        ' The library drawing here is D3_地材細部圖案.dwg, which matches the D3_ prefix used by
        ' idDraw0A102 rather than the layer's A_ prefix.
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                "_adcnavigate" & vbCr & _
                "C:\室內設計中心\平面圖庫\D3_地材細部圖案.dwg\圖塊" & vbCr)
        End If

    End Sub

    ''' <summary>
    ''' Uses the same two-layer sequence as idDraw0A103 but activates A_原地材材料塗示黑色. DesignCenter is
    ''' sent to the pattern file acadiso.pat instead of a block library drawing.
    ''' </summary>
    Public Sub idDraw0A104()
        On Error Resume Next

        Call idDraw0AShow()

        Dim p0 As AcadLayer

        p0 = ThisDrawing.Layers.Item("A_原地材外框圖案")
        p0.color = 1 'acRed

        p0 = ThisDrawing.Layers.Add("A_原地材材料塗示黑色")
        p0.color = 1 'acRed
        p0.Linetype = "CONTINUOUS"
        p0.LayerOn = True
        p0.Freeze = False
        ThisDrawing.ActiveLayer = p0

        ' The target is a .pat file, so the path ends at the file and names no folder inside it.
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                "_adcnavigate" & vbCr & _
                "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If

    End Sub

    ''' <summary>
    ''' Same as idDraw0A104; only the activated layer differs, here A_原地材材料塗示暗灰.
    ''' </summary>
    Public Sub idDraw0A105()
        On Error Resume Next

        Call idDraw0AShow()

        Dim p0 As AcadLayer

        p0 = ThisDrawing.Layers.Item("A_原地材外框圖案")
        p0.color = 1 'acRed

        p0 = ThisDrawing.Layers.Add("A_原地材材料塗示暗灰")
        p0.color = 1 'acRed
        p0.Linetype = "CONTINUOUS"
        p0.LayerOn = True
        p0.Freeze = False
        ThisDrawing.ActiveLayer = p0

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                "_adcnavigate" & vbCr & _
                "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If

    End Sub

    ''' <summary>
    ''' Same as idDraw0A104; only the activated layer differs, here A_原地材材料塗示深灰.
    ''' </summary>
    Public Sub idDraw0A106()
        On Error Resume Next

        Call idDraw0AShow()

        Dim p0 As AcadLayer

        p0 = ThisDrawing.Layers.Item("A_原地材外框圖案")
        p0.color = 1 'acRed

        p0 = ThisDrawing.Layers.Add("A_原地材材料塗示深灰")
        p0.color = 1 'acRed
        p0.Linetype = "CONTINUOUS"
        p0.LayerOn = True
        p0.Freeze = False
        ThisDrawing.ActiveLayer = p0

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                "_adcnavigate" & vbCr & _
                "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If

    End Sub

    ''' <summary>
    ''' Same as idDraw0A104; only the activated layer differs, here A_原地材材料塗示中灰.
    ''' </summary>
    Public Sub idDraw0A107()
        On Error Resume Next

        Call idDraw0AShow()

        Dim p0 As AcadLayer

        p0 = ThisDrawing.Layers.Item("A_原地材外框圖案")
        p0.color = 1 'acRed

        p0 = ThisDrawing.Layers.Add("A_原地材材料塗示中灰")
        p0.color = 1 'acRed
        p0.Linetype = "CONTINUOUS"
        p0.LayerOn = True
        p0.Freeze = False
        ThisDrawing.ActiveLayer = p0

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                "_adcnavigate" & vbCr & _
                "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If

    End Sub

    ''' <summary>
    ''' Same as idDraw0A104; only the activated layer differs, here A_原地材材料塗示淺灰.
    ''' </summary>
    Public Sub idDraw0A108()
        On Error Resume Next

        Call idDraw0AShow()

        Dim p0 As AcadLayer

        p0 = ThisDrawing.Layers.Item("A_原地材外框圖案")
        p0.color = 1 'acRed

        p0 = ThisDrawing.Layers.Add("A_原地材材料塗示淺灰")
        p0.color = 1 'acRed
        p0.Linetype = "CONTINUOUS"
        p0.LayerOn = True
        p0.Freeze = False
        ThisDrawing.ActiveLayer = p0

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                "_adcnavigate" & vbCr & _
                "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If

    End Sub

    ''' <summary>
    ''' Same as idDraw0A104; only the activated layer differs, here A_原地材材料塗示淡灰.
    ''' </summary>
    Public Sub idDraw0A109()
        On Error Resume Next

        Call idDraw0AShow()

        Dim p0 As AcadLayer

        p0 = ThisDrawing.Layers.Item("A_原地材外框圖案")
        p0.color = 1 'acRed

        p0 = ThisDrawing.Layers.Add("A_原地材材料塗示淡灰")
        p0.color = 1 'acRed
        p0.Linetype = "CONTINUOUS"
        p0.LayerOn = True
        p0.Freeze = False
        ThisDrawing.ActiveLayer = p0

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                "_adcnavigate" & vbCr & _
                "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If

    End Sub

    ''' <summary>
    ''' Same as idDraw0A104; only the activated layer differs, here A_原地材材料塗示白色.
    ''' </summary>
    Public Sub idDraw0A110()
        On Error Resume Next

        Call idDraw0AShow()

        Dim p0 As AcadLayer

        p0 = ThisDrawing.Layers.Item("A_原地材外框圖案")
        p0.color = 1 'acRed

        p0 = ThisDrawing.Layers.Add("A_原地材材料塗示白色")
        p0.color = 1 'acRed
        p0.Linetype = "CONTINUOUS"
        p0.LayerOn = True
        p0.Freeze = False
        ThisDrawing.ActiveLayer = p0

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                "_adcnavigate" & vbCr & _
                "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If

    End Sub

    ''' <summary>
    ''' Calls idDrawGroup.idDrawGroupE rather than idDrawGroupArt before setting up layer E_原馬桶.
    ''' idDraw0A111 to idDraw0A117 all make this call.
    ''' </summary>
    Public Sub idDraw0A111()
        On Error Resume Next

        Call idDraw0AShow()

        Call idDrawGroup.idDrawGroupE()

        Dim p0 As AcadLayer
        p0 = ThisDrawing.Layers.Add("E_原馬桶")
        p0.color = 1 'acRed
        p0.Linetype = "CONTINUOUS"
        p0.LayerOn = True
        p0.Freeze = False
        ThisDrawing.ActiveLayer = p0

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                "_adcnavigate" & vbCr & _
                "C:\室內設計中心\平面圖庫\E_馬桶.dwg\圖塊" & vbCr)
        End If

    End Sub

    ''' <summary>
    ''' Same steps as idDraw0A111, for layer E_原臉盆 and library drawing E_臉盆.dwg.
    ''' </summary>
    Public Sub idDraw0A112()
        On Error Resume Next

        Call idDraw0AShow()

        Call idDrawGroup.idDrawGroupE()

        Dim p0 As AcadLayer
        p0 = ThisDrawing.Layers.Add("E_原臉盆")
        p0.color = 1 'acRed
        p0.Linetype = "CONTINUOUS"
        p0.LayerOn = True
        p0.Freeze = False
        ThisDrawing.ActiveLayer = p0

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                "_adcnavigate" & vbCr & _
                "C:\室內設計中心\平面圖庫\E_臉盆.dwg\圖塊" & vbCr)
        End If

    End Sub

    ''' <summary>
    ''' Same steps as idDraw0A111, for layer E_原浴缸 and library drawing E_浴缸.dwg.
    ''' </summary>
    Public Sub idDraw0A113()
        On Error Resume Next

        Call idDraw0AShow()

        Call idDrawGroup.idDrawGroupE()

        Dim p0 As AcadLayer
        p0 = ThisDrawing.Layers.Add("E_原浴缸")
        p0.color = 1 'acRed
        p0.Linetype = "CONTINUOUS"
        p0.LayerOn = True
        p0.Freeze = False
        ThisDrawing.ActiveLayer = p0

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                "_adcnavigate" & vbCr & _
                "C:\室內設計中心\平面圖庫\E_浴缸.dwg\圖塊" & vbCr)
        End If

    End Sub

    ''' <summary>
    ''' Same steps as idDraw0A111, for layer E_原淋浴全高隔間 and its matching library drawing.
    ''' </summary>
    Public Sub idDraw0A114()
        On Error Resume Next

        Call idDraw0AShow()

        Call idDrawGroup.idDrawGroupE()

        Dim p0 As AcadLayer
        p0 = ThisDrawing.Layers.Add("E_原淋浴全高隔間")
        p0.color = 1 'acRed
        p0.Linetype = "CONTINUOUS"
        p0.LayerOn = True
        p0.Freeze = False
        ThisDrawing.ActiveLayer = p0

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                "_adcnavigate" & vbCr & _
                "C:\室內設計中心\平面圖庫\E_淋浴全高隔間.dwg\圖塊" & vbCr)
        End If

    End Sub

    ''' <summary>
    ''' Same steps as idDraw0A111, for layer E_原淋浴中高隔間 and its matching library drawing.
    ''' </summary>
    Public Sub idDraw0A115()
        On Error Resume Next

        Call idDraw0AShow()

        Call idDrawGroup.idDrawGroupE()

        Dim p0 As AcadLayer
        p0 = ThisDrawing.Layers.Add("E_原淋浴中高隔間")
        p0.color = 1 'acRed
        p0.Linetype = "CONTINUOUS"
        p0.LayerOn = True
        p0.Freeze = False
        ThisDrawing.ActiveLayer = p0

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                "_adcnavigate" & vbCr & _
                "C:\室內設計中心\平面圖庫\E_淋浴中高隔間.dwg\圖塊" & vbCr)
        End If

    End Sub

    ''' <summary>
    ''' Same steps as idDraw0A111, for layer E_原衛浴高櫃 and library drawing E_衛浴高櫃.dwg.
    ''' </summary>
    Public Sub idDraw0A116()
        On Error Resume Next

        Call idDraw0AShow()

        Call idDrawGroup.idDrawGroupE()

        Dim p0 As AcadLayer
        p0 = ThisDrawing.Layers.Add("E_原衛浴高櫃")
        p0.color = 1 'acRed
        p0.Linetype = "CONTINUOUS"
        p0.LayerOn = True
        p0.Freeze = False
        ThisDrawing.ActiveLayer = p0

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                "_adcnavigate" & vbCr & _
                "C:\室內設計中心\平面圖庫\E_衛浴高櫃.dwg\圖塊" & vbCr)
        End If

    End Sub

    ''' <summary>
    ''' This is the only sub here that gives its layer a linetype other than CONTINUOUS. So before
    ''' creating E_原衛浴高吊櫃, it makes sure the HIDDEN linetype is loaded in the drawing.
    ''' </summary>
    Public Sub idDraw0A117()
        On Error Resume Next

        Call idDraw0AShow()

        Call idDrawGroup.idDrawGroupE()

        Dim i As Integer
        Dim st As String
        ' st stays unset unless the scan below finds a match, and the Load step depends on that.
        st = ""
        ' The scan walks indexes 0 to Count - 1. For example, with 4 loaded linetypes it checks
        ' items 0, 1, 2 and 3. st takes the name only on an exact string match with HIDDEN.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                st = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        ' The linetype is loaded from acadiso.lin only when the scan found no match, because
        ' loading a linetype that is already in the drawing raises a duplicate-name error.
        If st = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        Dim p0 As AcadLayer
        p0 = ThisDrawing.Layers.Add("E_原衛浴高吊櫃")
        p0.color = 1 'acRed
        ' A layer can only take a linetype that is loaded in the drawing. If the Load above
        ' failed, this assignment's error is skipped and the layer keeps the linetype it already
        ' had.
        p0.Linetype = "HIDDEN"
        p0.LayerOn = True
        p0.Freeze = False
        ThisDrawing.ActiveLayer = p0

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                "_adcnavigate" & vbCr & _
                "C:\室內設計中心\平面圖庫\E_衛浴高吊櫃.dwg\圖塊" & vbCr)
        End If

    End Sub


End Module
