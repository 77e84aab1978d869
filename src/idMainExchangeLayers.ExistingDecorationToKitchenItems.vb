' Each public routine prepares one drawing layer and makes it current, so that whatever is drawn
' next lands on it. The routines are independent and can be called in any order. Each one switches
' the document to model space, calls Layers.Add with a fixed name, applies color index 12 and a
' linetype, turns the layer on and thaws it, then sets ActiveLayer. They share no state beyond the
' document itself; the routines that use the HIDDEN linetype first make sure it is loaded, and the
' rest use CONTINUOUS.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainExchangeLayers

    ''' <summary>
    ''' Model space is selected first so that entities drawn after this routine returns go into
    ''' model space on the new current layer rather than into a paper space layout.
    ''' </summary>
    Public Sub idXLayer0A95()
        ' With errors suppressed, a failure in any step, such as Layers.Add raising, leaves lay as
        ' Nothing; each later property set then fails silently, the previously current layer stays
        ' current, and the caller is never told.
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim lay As AcadLayer

        ' Every layer in this module gets the same color index 12; the routines differ only in the
        ' layer name and, for a few, the linetype, so a new sibling routine should keep that
        ' pairing.
        lay = ThisDrawing.Layers.Add("A_原人物")
        lay.color = 12
        lay.Linetype = "CONTINUOUS"
        lay.LayerOn = True
        ' Thawing must happen before the ActiveLayer assignment, because AutoCAD refuses to make a
        ' frozen layer current; reversing the order would leave the old layer current whenever
        ' this layer had been frozen.
        lay.Freeze = False

        ThisDrawing.ActiveLayer = lay
    End Sub

    Public Sub idXLayer0A96()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim lay As AcadLayer

        lay = ThisDrawing.Layers.Add("A_原動物")
        lay.color = 12
        lay.Linetype = "CONTINUOUS"
        lay.LayerOn = True
        lay.Freeze = False

        ThisDrawing.ActiveLayer = lay
    End Sub

    Public Sub idXLayer0A97()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim lay As AcadLayer

        lay = ThisDrawing.Layers.Add("A_原汽車")
        lay.color = 12
        lay.Linetype = "CONTINUOUS"
        lay.LayerOn = True
        lay.Freeze = False

        ThisDrawing.ActiveLayer = lay
    End Sub

    Public Sub idXLayer0A98()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim lay As AcadLayer

        lay = ThisDrawing.Layers.Add("A_原標誌")
        lay.color = 12
        lay.Linetype = "CONTINUOUS"
        lay.LayerOn = True
        lay.Freeze = False

        ThisDrawing.ActiveLayer = lay
    End Sub

    Public Sub idXLayer0A99()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim lay As AcadLayer

        lay = ThisDrawing.Layers.Add("A_原圖案")
        lay.color = 12
        lay.Linetype = "CONTINUOUS"
        lay.LayerOn = True
        lay.Freeze = False

        ThisDrawing.ActiveLayer = lay
    End Sub


    ''' <summary>
    ''' From here the names switch from the A_ prefix to E_, but the body is the same as above, so
    ''' only the string passed to Layers.Add distinguishes these routines.
    ''' </summary>
    Public Sub idXLayer0A100()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim lay As AcadLayer

        lay = ThisDrawing.Layers.Add("E_原馬桶")
        lay.color = 12
        lay.Linetype = "CONTINUOUS"
        lay.LayerOn = True
        lay.Freeze = False

        ThisDrawing.ActiveLayer = lay
    End Sub


    Public Sub idXLayer0A101()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim lay As AcadLayer

        lay = ThisDrawing.Layers.Add("E_原臉盆")
        lay.color = 12
        lay.Linetype = "CONTINUOUS"
        lay.LayerOn = True
        lay.Freeze = False

        ThisDrawing.ActiveLayer = lay
    End Sub

    Public Sub idXLayer0A102()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim lay As AcadLayer

        lay = ThisDrawing.Layers.Add("E_原浴缸")
        lay.color = 12
        lay.Linetype = "CONTINUOUS"
        lay.LayerOn = True
        lay.Freeze = False

        ThisDrawing.ActiveLayer = lay
    End Sub


    Public Sub idXLayer0A103()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim lay As AcadLayer

        lay = ThisDrawing.Layers.Add("E_原淋浴全高隔間")
        lay.color = 12
        lay.Linetype = "CONTINUOUS"
        lay.LayerOn = True
        lay.Freeze = False

        ThisDrawing.ActiveLayer = lay
    End Sub

    Public Sub idXLayer0A104()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim lay As AcadLayer

        lay = ThisDrawing.Layers.Add("E_原淋浴中高隔間")
        lay.color = 12
        lay.Linetype = "CONTINUOUS"
        lay.LayerOn = True
        lay.Freeze = False

        ThisDrawing.ActiveLayer = lay
    End Sub


    Public Sub idXLayer0A105()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim lay As AcadLayer

        lay = ThisDrawing.Layers.Add("E_原衛浴高櫃")
        lay.color = 12
        lay.Linetype = "CONTINUOUS"
        lay.LayerOn = True
        lay.Freeze = False

        ThisDrawing.ActiveLayer = lay
    End Sub

    ''' <summary>
    ''' Unlike the plain routines, this one needs the HIDDEN linetype, so it checks the document's
    ''' linetype table before assigning that linetype to the layer.
    ''' </summary>
    Public Sub idXLayer0A106()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim I As Integer, HIDDEN As String, lay As AcadLayer

        ' An empty string marks "not found"; only an exact match in the loop below overwrites it.
        HIDDEN = ""

        ' The linetype collection is zero-based, hence Count - 1; with an empty table the loop
        ' body never runs and HIDDEN stays empty. The comparison uses VB's default binary compare,
        ' so a loaded name in different casing is not treated as a match.
        For I = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(I).Name = "HIDDEN" Then
                HIDDEN = ThisDrawing.Linetypes.Item(I).Name
            End If
        Next

        ' Loading is needed because assigning a linetype name that is not in the drawing raises an
        ' error, which would be swallowed and leave the layer on its earlier linetype. If the file
        ' cannot be read, or the name is already present, Load fails silently too.
        If HIDDEN = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")

        lay = ThisDrawing.Layers.Add("E_原衛浴高吊櫃")
        lay.color = 12
        ' Example: on a fresh drawing with only CONTINUOUS loaded, the scan finds nothing, Load
        ' brings HIDDEN in from the file, and this assignment succeeds; on a second call the scan
        ' matches and Load is skipped.
        lay.Linetype = "HIDDEN"
        lay.LayerOn = True
        lay.Freeze = False

        ThisDrawing.ActiveLayer = lay
    End Sub

    Public Sub idXLayer0A107()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim I As Integer, HIDDEN As String, lay As AcadLayer

        HIDDEN = ""

        For I = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(I).Name = "HIDDEN" Then
                HIDDEN = ThisDrawing.Linetypes.Item(I).Name
            End If
        Next

        If HIDDEN = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")

        lay = ThisDrawing.Layers.Add("E_原衛浴中吊櫃")
        lay.color = 12
        lay.Linetype = "HIDDEN"
        lay.LayerOn = True
        lay.Freeze = False

        ThisDrawing.ActiveLayer = lay
    End Sub


    ''' <summary>
    ''' The linetype is fixed per routine rather than derived from the name: in this E_ series,
    ''' 0A106, 0A107 and 0A110 use HIDDEN, while this routine and the others use CONTINUOUS.
    ''' </summary>
    Public Sub idXLayer0A108()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim lay As AcadLayer

        lay = ThisDrawing.Layers.Add("E_原衛浴低吊櫃")
        lay.color = 12
        lay.Linetype = "CONTINUOUS"
        lay.LayerOn = True
        lay.Freeze = False

        ThisDrawing.ActiveLayer = lay
    End Sub


    Public Sub idXLayer0A109()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim lay As AcadLayer

        lay = ThisDrawing.Layers.Add("E_原衛浴矮櫃")
        lay.color = 12
        lay.Linetype = "CONTINUOUS"
        lay.LayerOn = True
        lay.Freeze = False

        ThisDrawing.ActiveLayer = lay
    End Sub


    ''' <summary>
    ''' This repeats the same check-then-load sequence as idXLayer0A106 instead of sharing it. The
    ''' first HIDDEN routine called on a drawing performs the load, and later ones find the linetype
    ''' already present.
    ''' </summary>
    Public Sub idXLayer0A110()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim I As Integer, HIDDEN As String, lay As AcadLayer

        HIDDEN = ""

        For I = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(I).Name = "HIDDEN" Then
                HIDDEN = ThisDrawing.Linetypes.Item(I).Name
            End If
        Next

        If HIDDEN = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")

        lay = ThisDrawing.Layers.Add("E_原衛浴層板")
        lay.color = 12
        lay.Linetype = "HIDDEN"
        lay.LayerOn = True
        lay.Freeze = False

        ThisDrawing.ActiveLayer = lay
    End Sub


    Public Sub idXLayer0A111()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim lay As AcadLayer

        lay = ThisDrawing.Layers.Add("A_原衛浴設備")
        lay.color = 12
        lay.Linetype = "CONTINUOUS"
        lay.LayerOn = True
        lay.Freeze = False

        ThisDrawing.ActiveLayer = lay
    End Sub


    Public Sub idXLayer0A112()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim lay As AcadLayer

        lay = ThisDrawing.Layers.Add("A_原衛浴電器")
        lay.color = 12
        lay.Linetype = "CONTINUOUS"
        lay.LayerOn = True
        lay.Freeze = False

        ThisDrawing.ActiveLayer = lay
    End Sub


    Public Sub idXLayer0A113()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim lay As AcadLayer

        lay = ThisDrawing.Layers.Add("A_原衛浴五金")
        lay.color = 12
        lay.Linetype = "CONTINUOUS"
        lay.LayerOn = True
        lay.Freeze = False

        ThisDrawing.ActiveLayer = lay
    End Sub


    ''' <summary>
    ''' The F_ series starts here and mirrors the E_ cabinet routines: 0A115 and 0A116 load and use
    ''' HIDDEN, while 0A114, 0A117 and 0A118 use CONTINUOUS.
    ''' </summary>
    Public Sub idXLayer0A114()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim lay As AcadLayer

        lay = ThisDrawing.Layers.Add("F_原廚具高櫃")
        lay.color = 12
        lay.Linetype = "CONTINUOUS"
        lay.LayerOn = True
        lay.Freeze = False

        ThisDrawing.ActiveLayer = lay
    End Sub


    Public Sub idXLayer0A115()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim I As Integer, HIDDEN As String, lay As AcadLayer

        HIDDEN = ""

        For I = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(I).Name = "HIDDEN" Then
                HIDDEN = ThisDrawing.Linetypes.Item(I).Name
            End If
        Next

        If HIDDEN = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")

        lay = ThisDrawing.Layers.Add("F_原廚具高吊櫃")
        lay.color = 12
        lay.Linetype = "HIDDEN"
        lay.LayerOn = True
        lay.Freeze = False

        ThisDrawing.ActiveLayer = lay
    End Sub


    Public Sub idXLayer0A116()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim I As Integer, HIDDEN As String, lay As AcadLayer

        HIDDEN = ""

        For I = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(I).Name = "HIDDEN" Then
                HIDDEN = ThisDrawing.Linetypes.Item(I).Name
            End If
        Next

        If HIDDEN = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")

        lay = ThisDrawing.Layers.Add("F_原廚具中吊櫃")
        lay.color = 12
        lay.Linetype = "HIDDEN"
        lay.LayerOn = True
        lay.Freeze = False

        ThisDrawing.ActiveLayer = lay
    End Sub


    ''' <summary>
    ''' No linetype check is needed here, because CONTINUOUS is present in every AutoCAD drawing and
    ''' cannot be purged.
    ''' </summary>
    Public Sub idXLayer0A117()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim lay As AcadLayer

        lay = ThisDrawing.Layers.Add("F_原廚具低吊櫃")
        lay.color = 12
        lay.Linetype = "CONTINUOUS"
        lay.LayerOn = True
        lay.Freeze = False

        ThisDrawing.ActiveLayer = lay
    End Sub


    ''' <summary>
    ''' Like the others, this routine leaves its layer current on return, so a caller that needs its
    ''' previous layer back must save and restore ThisDrawing.ActiveLayer itself.
    ''' </summary>
    Public Sub idXLayer0A118()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim lay As AcadLayer

        lay = ThisDrawing.Layers.Add("F_原廚具矮櫃")
        lay.color = 12
        lay.Linetype = "CONTINUOUS"
        lay.LayerOn = True
        lay.Freeze = False

        ThisDrawing.ActiveLayer = lay
    End Sub

End Module
