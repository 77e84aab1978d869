' Creates or reuses one named layer per public Sub in the active AutoCAD drawing, sets it to
' colour index 12 with a linetype, turns it on and thaws it, then makes it the current layer so
' new objects land on it. Each Sub first switches the drawing to model space, so calling one also
' leaves the user in model space. Only idXLayer0A65 uses the HIDDEN linetype, and it loads that
' linetype from a .lin file when the drawing lacks it; every other Sub uses CONTINUOUS. The Subs
' share no state except the drawing itself, so calling them in sequence leaves the last one's
' layer current.
Imports System.Runtime.InteropServices.Marshal
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainExchangeLayers

    ''' <summary>
    ''' Must make sure HIDDEN is loaded before assigning it, because a layer can only take a
    ''' linetype that already exists in the drawing's Linetypes collection.
    ''' </summary>
    Public Sub idXLayer0A65()
        ' Any failing step is skipped silently and the next line still runs, so a missing drawing
        ' or a failed load never reaches the caller; it only shows up as a layer with missing or
        ' default settings.
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim idCounter As Integer
        Dim HIDDENact As String = ""
        ' Scans the whole collection by index; HIDDENact stays empty unless an entry named exactly
        ' HIDDEN is found, e.g. a drawing holding only ByBlock, ByLayer and CONTINUOUS leaves it
        ' empty and triggers the load below.
        For idCounter = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idCounter).Name = "HIDDEN" Then
                HIDDENact = ThisDrawing.Linetypes.Item(idCounter).Name
            End If
        Next
        ' Loading a linetype that is already present raises an error, so the load runs only when
        ' the scan found nothing.
        If HIDDENact = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        Dim tLayer1 As AcadLayer
        ' When a layer with this name already exists, Add hands back that layer, so repeated calls
        ' reapply the settings below instead of creating duplicates.
        tLayer1 = ThisDrawing.Layers.Add("0_原系統櫃門示意")
        ' The integer is cast straight to the colour enum, so index 12 is stored even though the
        ' enum has no named member for it; any colour a user gave the layer earlier is
        ' overwritten.
        tLayer1.color = CType(12, AcColor)
        ' If the load above failed, this assignment errors under Resume Next and the layer keeps
        ' its previous linetype, or the default for a new layer.
        tLayer1.Linetype = "HIDDEN"
        tLayer1.LayerOn = True
        ' Thawing has to happen before the layer becomes current, because a frozen layer cannot be
        ' made the active layer; reversing these two lines would leave the old layer current for a
        ' pre-existing frozen layer.
        tLayer1.Freeze = False
        ' New entities drawn after this call go onto this layer until another layer is made
        ' current.
        ThisDrawing.ActiveLayer = tLayer1
    End Sub

    ''' <summary>
    ''' CONTINUOUS is always present in a drawing, so unlike idXLayer0A65 this Sub and all that
    ''' follow skip the linetype scan and load.
    ''' </summary>
    Public Sub idXLayer0A66()
        On Error Resume Next
        ' Forcing model space means a call made while a layout is active also switches the user's
        ' view away from paper space.
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim tLayer1 As AcadLayer
        tLayer1 = ThisDrawing.Layers.Add("Q_原方桌几")
        tLayer1.color = CType(12, AcColor)
        ' Assigning the linetype by name also resets any other linetype a user set on an existing
        ' layer of this name.
        tLayer1.Linetype = "CONTINUOUS"
        ' A layer that was switched off is switched back on, so objects already on it become
        ' visible again.
        tLayer1.LayerOn = True
        tLayer1.Freeze = False
        ThisDrawing.ActiveLayer = tLayer1
    End Sub

    Public Sub idXLayer0A67()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim tLayer1 As AcadLayer
        tLayer1 = ThisDrawing.Layers.Add("Q_原圓桌几")
        tLayer1.color = CType(12, AcColor)
        tLayer1.Linetype = "CONTINUOUS"
        tLayer1.LayerOn = True
        tLayer1.Freeze = False
        ThisDrawing.ActiveLayer = tLayer1
    End Sub

    Public Sub idXLayer0A68()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim tLayer1 As AcadLayer
        ' Each Sub from here on repeats the same five steps and differs only in the layer name
        ' string, so a change to colour or state has to be made in every copy to keep them
        ' consistent.
        tLayer1 = ThisDrawing.Layers.Add("Q_原單椅")
        tLayer1.color = CType(12, AcColor)
        tLayer1.Linetype = "CONTINUOUS"
        tLayer1.LayerOn = True
        tLayer1.Freeze = False
        ThisDrawing.ActiveLayer = tLayer1
    End Sub



    Public Sub idXLayer0A69()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim tLayer1 As AcadLayer
        tLayer1 = ThisDrawing.Layers.Add("Q_原椅凳")
        tLayer1.color = CType(12, AcColor)
        tLayer1.Linetype = "CONTINUOUS"
        tLayer1.LayerOn = True
        tLayer1.Freeze = False
        ThisDrawing.ActiveLayer = tLayer1
    End Sub
    Public Sub idXLayer0A70()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim tLayer1 As AcadLayer
        ' Calling two of these Subs back to back leaves only the second layer current; the first
        ' keeps its settings but is no longer active.
        tLayer1 = ThisDrawing.Layers.Add("Q_原沙發")
        tLayer1.color = CType(12, AcColor)
        tLayer1.Linetype = "CONTINUOUS"
        tLayer1.LayerOn = True
        tLayer1.Freeze = False
        ThisDrawing.ActiveLayer = tLayer1
    End Sub
    Public Sub idXLayer0A71()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim tLayer1 As AcadLayer
        tLayer1 = ThisDrawing.Layers.Add("Q_原桌椅組")
        tLayer1.color = CType(12, AcColor)
        tLayer1.Linetype = "CONTINUOUS"
        tLayer1.LayerOn = True
        tLayer1.Freeze = False
        ThisDrawing.ActiveLayer = tLayer1
    End Sub
    Public Sub idXLayer0A72()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim tLayer1 As AcadLayer
        tLayer1 = ThisDrawing.Layers.Add("Q_原床組")
        tLayer1.color = CType(12, AcColor)
        tLayer1.Linetype = "CONTINUOUS"
        tLayer1.LayerOn = True
        tLayer1.Freeze = False
        ThisDrawing.ActiveLayer = tLayer1
    End Sub
    Public Sub idXLayer0A73()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim tLayer1 As AcadLayer
        ' The name is the only key: two Subs given the same string would act on a single shared
        ' layer.
        tLayer1 = ThisDrawing.Layers.Add("Q_原櫥櫃")
        tLayer1.color = CType(12, AcColor)
        tLayer1.Linetype = "CONTINUOUS"
        tLayer1.LayerOn = True
        tLayer1.Freeze = False
        ThisDrawing.ActiveLayer = tLayer1
    End Sub
    Public Sub idXLayer0A74()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim tLayer1 As AcadLayer
        tLayer1 = ThisDrawing.Layers.Add("Q_原屏風")
        tLayer1.color = CType(12, AcColor)
        tLayer1.Linetype = "CONTINUOUS"
        tLayer1.LayerOn = True
        tLayer1.Freeze = False
        ThisDrawing.ActiveLayer = tLayer1
    End Sub
    Public Sub idXLayer0A75()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim tLayer1 As AcadLayer
        tLayer1 = ThisDrawing.Layers.Add("Q_原鏡子")
        tLayer1.color = CType(12, AcColor)
        tLayer1.Linetype = "CONTINUOUS"
        tLayer1.LayerOn = True
        tLayer1.Freeze = False
        ThisDrawing.ActiveLayer = tLayer1
    End Sub
    Public Sub idXLayer0A76()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim tLayer1 As AcadLayer
        ' Because errors are swallowed, a layer name that AutoCAD rejects leaves tLayer1 unset,
        ' the property lines fail in turn, and the previous current layer stays active.
        tLayer1 = ThisDrawing.Layers.Add("Q_原活動層板")
        tLayer1.color = CType(12, AcColor)
        tLayer1.Linetype = "CONTINUOUS"
        tLayer1.LayerOn = True
        tLayer1.Freeze = False
        ThisDrawing.ActiveLayer = tLayer1
    End Sub
    Public Sub idXLayer0A77()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim tLayer1 As AcadLayer
        tLayer1 = ThisDrawing.Layers.Add("Q_原戶外傢俱")
        tLayer1.color = CType(12, AcColor)
        tLayer1.Linetype = "CONTINUOUS"
        tLayer1.LayerOn = True
        tLayer1.Freeze = False
        ThisDrawing.ActiveLayer = tLayer1
    End Sub
    Public Sub idXLayer0A78()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim tLayer1 As AcadLayer
        tLayer1 = ThisDrawing.Layers.Add("Q_原活動傢俱")
        tLayer1.color = CType(12, AcColor)
        tLayer1.Linetype = "CONTINUOUS"
        tLayer1.LayerOn = True
        tLayer1.Freeze = False
        ThisDrawing.ActiveLayer = tLayer1
    End Sub
    Public Sub idXLayer0A79()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim tLayer1 As AcadLayer
        ' Running this on a drawing that already has the layer is harmless apart from resetting
        ' its colour, linetype, on and thaw state.
        tLayer1 = ThisDrawing.Layers.Add("Q_原會議桌")
        tLayer1.color = CType(12, AcColor)
        tLayer1.Linetype = "CONTINUOUS"
        tLayer1.LayerOn = True
        tLayer1.Freeze = False
        ThisDrawing.ActiveLayer = tLayer1
    End Sub
    Public Sub idXLayer0A80()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim tLayer1 As AcadLayer
        tLayer1 = ThisDrawing.Layers.Add("Q_原辦公桌")
        tLayer1.color = CType(12, AcColor)
        tLayer1.Linetype = "CONTINUOUS"
        tLayer1.LayerOn = True
        tLayer1.Freeze = False
        ThisDrawing.ActiveLayer = tLayer1
    End Sub
    Public Sub idXLayer0A81()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim tLayer1 As AcadLayer
        tLayer1 = ThisDrawing.Layers.Add("Q_原辦公椅")
        tLayer1.color = CType(12, AcColor)
        tLayer1.Linetype = "CONTINUOUS"
        tLayer1.LayerOn = True
        tLayer1.Freeze = False
        ThisDrawing.ActiveLayer = tLayer1
    End Sub
    Public Sub idXLayer0A82()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim tLayer1 As AcadLayer
        ' No value is returned, so callers cannot tell whether the layer was actually created or
        ' made current.
        tLayer1 = ThisDrawing.Layers.Add("Q_原資料櫃")
        tLayer1.color = CType(12, AcColor)
        tLayer1.Linetype = "CONTINUOUS"
        tLayer1.LayerOn = True
        tLayer1.Freeze = False
        ThisDrawing.ActiveLayer = tLayer1
    End Sub
    Public Sub idXLayer0A83()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim tLayer1 As AcadLayer
        tLayer1 = ThisDrawing.Layers.Add("Q_原辦公設備")
        tLayer1.color = CType(12, AcColor)
        tLayer1.Linetype = "CONTINUOUS"
        tLayer1.LayerOn = True
        tLayer1.Freeze = False
        ThisDrawing.ActiveLayer = tLayer1
    End Sub
    Public Sub idXLayer0A84()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim tLayer1 As AcadLayer
        tLayer1 = ThisDrawing.Layers.Add("Q_原電腦設備")
        tLayer1.color = CType(12, AcColor)
        tLayer1.Linetype = "CONTINUOUS"
        tLayer1.LayerOn = True
        tLayer1.Freeze = False
        ThisDrawing.ActiveLayer = tLayer1
    End Sub
    Public Sub idXLayer0A85()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim tLayer1 As AcadLayer
        ' Layer state is restored only for on and thaw; lock state is not touched, so a locked
        ' existing layer stays locked while becoming current.
        tLayer1 = ThisDrawing.Layers.Add("Q_原活動隔屏")
        tLayer1.color = CType(12, AcColor)
        tLayer1.Linetype = "CONTINUOUS"
        tLayer1.LayerOn = True
        tLayer1.Freeze = False
        ThisDrawing.ActiveLayer = tLayer1
    End Sub
    Public Sub idXLayer0A86()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim tLayer1 As AcadLayer
        tLayer1 = ThisDrawing.Layers.Add("Q_原辦公傢俱")
        tLayer1.color = CType(12, AcColor)
        tLayer1.Linetype = "CONTINUOUS"
        tLayer1.LayerOn = True
        tLayer1.Freeze = False
        ThisDrawing.ActiveLayer = tLayer1
    End Sub
    Public Sub idXLayer0A87()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim tLayer1 As AcadLayer
        tLayer1 = ThisDrawing.Layers.Add("Q_原飾品")
        tLayer1.color = CType(12, AcColor)
        tLayer1.Linetype = "CONTINUOUS"
        tLayer1.LayerOn = True
        tLayer1.Freeze = False
        ThisDrawing.ActiveLayer = tLayer1
    End Sub
    Public Sub idXLayer0A88()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim tLayer1 As AcadLayer
        ' Model space is set even when it is already active, which keeps each Sub independent of
        ' the order in which they are called.
        tLayer1 = ThisDrawing.Layers.Add("Q_原藝品")
        tLayer1.color = CType(12, AcColor)
        tLayer1.Linetype = "CONTINUOUS"
        tLayer1.LayerOn = True
        tLayer1.Freeze = False
        ThisDrawing.ActiveLayer = tLayer1
    End Sub
    Public Sub idXLayer0A89()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim tLayer1 As AcadLayer
        tLayer1 = ThisDrawing.Layers.Add("Q_原字畫")
        tLayer1.color = CType(12, AcColor)
        tLayer1.Linetype = "CONTINUOUS"
        tLayer1.LayerOn = True
        tLayer1.Freeze = False
        ThisDrawing.ActiveLayer = tLayer1
    End Sub
    Public Sub idXLayer0A90()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim tLayer1 As AcadLayer
        tLayer1 = ThisDrawing.Layers.Add("Q_原器材")
        tLayer1.color = CType(12, AcColor)
        tLayer1.Linetype = "CONTINUOUS"
        tLayer1.LayerOn = True
        tLayer1.Freeze = False
        ThisDrawing.ActiveLayer = tLayer1
    End Sub
    Public Sub idXLayer0A91()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim tLayer1 As AcadLayer
        ' Only color, Linetype, LayerOn and Freeze are written; lineweight, plot style and
        ' plottable flags keep whatever the layer already had.
        tLayer1 = ThisDrawing.Layers.Add("Q_原電器")
        tLayer1.color = CType(12, AcColor)
        tLayer1.Linetype = "CONTINUOUS"
        tLayer1.LayerOn = True
        tLayer1.Freeze = False
        ThisDrawing.ActiveLayer = tLayer1
    End Sub
    Public Sub idXLayer0A92()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim tLayer1 As AcadLayer
        ' This is the last of the Q_ prefixed layers; the two Subs below use an A_ prefix but
        ' follow exactly the same steps.
        tLayer1 = ThisDrawing.Layers.Add("Q_原雜項")
        tLayer1.color = CType(12, AcColor)
        tLayer1.Linetype = "CONTINUOUS"
        tLayer1.LayerOn = True
        tLayer1.Freeze = False
        ThisDrawing.ActiveLayer = tLayer1
    End Sub
    Public Sub idXLayer0A93()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim tLayer1 As AcadLayer
        ' The A_ prefix groups this layer apart from the Q_ layers in name-sorted layer lists,
        ' while colour 12 and CONTINUOUS stay the same as theirs.
        tLayer1 = ThisDrawing.Layers.Add("A_原花卉")
        tLayer1.color = CType(12, AcColor)
        tLayer1.Linetype = "CONTINUOUS"
        tLayer1.LayerOn = True
        tLayer1.Freeze = False
        ThisDrawing.ActiveLayer = tLayer1
    End Sub
    Public Sub idXLayer0A94()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim tLayer1 As AcadLayer
        ' Like every Sub in this module, this one ends with its layer current, so whichever Sub
        ' runs last decides where later drawing commands place new objects.
        tLayer1 = ThisDrawing.Layers.Add("A_原樹木")
        tLayer1.color = CType(12, AcColor)
        tLayer1.Linetype = "CONTINUOUS"
        tLayer1.LayerOn = True
        tLayer1.Freeze = False
        ThisDrawing.ActiveLayer = tLayer1
    End Sub

End Module
