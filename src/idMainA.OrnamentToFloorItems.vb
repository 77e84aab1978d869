' Prepares the active drawing for placing one category of library items. Each public Sub picks a
' category and makes sure its layer exists. It styles that layer red, continuous, on and thawed,
' then makes it current. When idDrawADC is true, it also opens DesignCenter at the matching
' library drawing or pattern file. The Q_ Subs call idDrawGroupQM and the A_ picture Subs call
' idDrawGroupArt before the layer work, while the others first give a matching 原 layer colour
' index 14. Every Sub runs under On Error Resume Next, so a missing layer or a failed call is
' skipped instead of stopping the routine.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainA

    Public Sub idDrawA88()
        ' A failed statement is skipped and the next one runs; if Layers.Add fails, nlayer stays
        ' Nothing, and every following property set and the ActiveLayer assignment also fail
        ' silently.
        On Error Resume Next '忽略所有其他的錯誤 (?)
        Dim nlayer As AcadLayer
        idDrawAShow()
        idDrawGroupQM()
        ' Layers.Add returns the existing layer when the name is already in the table, so running
        ' this Sub again never duplicates the layer; it only resets its colour, linetype and
        ' visibility to the values below.
        nlayer = ThisDrawing.Layers.Add("Q_藝品")
        nlayer.color = AcColor.acRed
        nlayer.Linetype = "CONTINUOUS"
        nlayer.LayerOn = True
        ' Thawing has to come before ActiveLayer is set, because AutoCAD will not make a frozen
        ' layer current; without it the assignment would fail and be skipped without notice.
        nlayer.Freeze = False
        ThisDrawing.ActiveLayer = nlayer
        ' The string types three entries at the command line, each ended by vbCr as Enter: open
        ' DesignCenter, start its navigate command, then give the path. The underscore prefix
        ' selects the English command names whatever the AutoCAD language.
        If idDrawADC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_藝品.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' Same steps as idDrawA88, differing only in the layer name and library path, so a new
    ''' category is added by copying one Sub and changing both strings together.
    ''' </summary>
    Public Sub idDrawA89()
        On Error Resume Next '忽略所有其他的錯誤 (?)
        Dim nlayer As AcadLayer
        idDrawAShow()
        idDrawGroupQM()
        nlayer = ThisDrawing.Layers.Add("Q_字畫")
        nlayer.color = AcColor.acRed
        nlayer.Linetype = "CONTINUOUS"
        nlayer.LayerOn = True
        nlayer.Freeze = False
        ThisDrawing.ActiveLayer = nlayer
        If idDrawADC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_字畫.dwg\圖塊" & vbCr)
    End Sub
    Public Sub idDrawA90()
        On Error Resume Next '忽略所有其他的錯誤 (?)
        Dim nlayer As AcadLayer
        idDrawAShow()
        idDrawGroupQM()
        nlayer = ThisDrawing.Layers.Add("Q_器材")
        nlayer.color = AcColor.acRed
        nlayer.Linetype = "CONTINUOUS"
        nlayer.LayerOn = True
        nlayer.Freeze = False
        ThisDrawing.ActiveLayer = nlayer
        If idDrawADC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_器材.dwg\圖塊" & vbCr)
    End Sub
    Public Sub idDrawA91()
        On Error Resume Next '忽略所有其他的錯誤 (?)
        Dim nlayer As AcadLayer
        idDrawAShow()
        idDrawGroupQM()
        nlayer = ThisDrawing.Layers.Add("Q_電器")
        nlayer.color = AcColor.acRed
        nlayer.Linetype = "CONTINUOUS"
        nlayer.LayerOn = True
        nlayer.Freeze = False
        ThisDrawing.ActiveLayer = nlayer
        If idDrawADC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_電器.dwg\圖塊" & vbCr)
    End Sub
    Public Sub idDrawA92()
        On Error Resume Next '忽略所有其他的錯誤 (?)
        Dim nlayer As AcadLayer
        idDrawAShow()
        idDrawGroupQM()
        nlayer = ThisDrawing.Layers.Add("Q_雜項")
        nlayer.color = AcColor.acRed
        nlayer.Linetype = "CONTINUOUS"
        nlayer.LayerOn = True
        nlayer.Freeze = False
        ThisDrawing.ActiveLayer = nlayer
        If idDrawADC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_雜項.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' First of the Subs that call idDrawGroupArt instead of idDrawGroupQM; the layer setup after
    ''' it is unchanged.
    ''' </summary>
    Public Sub idDrawA93()
        On Error Resume Next '忽略所有其他的錯誤 (?)
        Dim nlayer As AcadLayer
        idDrawAShow()
        idDrawGroupArt()
        nlayer = ThisDrawing.Layers.Add("A_花卉")
        nlayer.color = AcColor.acRed
        nlayer.Linetype = "CONTINUOUS"
        nlayer.LayerOn = True
        nlayer.Freeze = False
        ThisDrawing.ActiveLayer = nlayer
        If idDrawADC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\A_花卉.dwg\圖塊" & vbCr)
    End Sub
    Public Sub idDrawA94()
        On Error Resume Next '忽略所有其他的錯誤 (?)
        Dim nlayer As AcadLayer
        idDrawAShow()
        idDrawGroupArt()
        nlayer = ThisDrawing.Layers.Add("A_樹木")
        nlayer.color = AcColor.acRed
        nlayer.Linetype = "CONTINUOUS"
        nlayer.LayerOn = True
        nlayer.Freeze = False
        ThisDrawing.ActiveLayer = nlayer
        If idDrawADC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\A_樹木.dwg\圖塊" & vbCr)
    End Sub
    Public Sub idDrawA95()
        On Error Resume Next '忽略所有其他的錯誤 (?)
        Dim nlayer As AcadLayer
        idDrawAShow()
        idDrawGroupArt()
        nlayer = ThisDrawing.Layers.Add("A_人物")
        nlayer.color = AcColor.acRed
        nlayer.Linetype = "CONTINUOUS"
        nlayer.LayerOn = True
        nlayer.Freeze = False
        ThisDrawing.ActiveLayer = nlayer
        If idDrawADC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\A_人物.dwg\圖塊" & vbCr)
    End Sub
    Public Sub idDrawA96()
        On Error Resume Next '忽略所有其他的錯誤 (?)
        Dim nlayer As AcadLayer
        idDrawAShow()
        idDrawGroupArt()
        nlayer = ThisDrawing.Layers.Add("A_動物")
        nlayer.color = AcColor.acRed
        nlayer.Linetype = "CONTINUOUS"
        nlayer.LayerOn = True
        nlayer.Freeze = False
        ThisDrawing.ActiveLayer = nlayer
        If idDrawADC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\A_動物.dwg\圖塊" & vbCr)
    End Sub
    Public Sub idDrawA97()
        On Error Resume Next '忽略所有其他的錯誤 (?)
        Dim nlayer As AcadLayer
        idDrawAShow()
        idDrawGroupArt()
        nlayer = ThisDrawing.Layers.Add("A_汽車")
        nlayer.color = AcColor.acRed
        nlayer.Linetype = "CONTINUOUS"
        nlayer.LayerOn = True
        nlayer.Freeze = False
        ThisDrawing.ActiveLayer = nlayer
        If idDrawADC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\A_汽車.dwg\圖塊" & vbCr)
    End Sub
    Public Sub idDrawA98()
        On Error Resume Next '忽略所有其他的錯誤 (?)
        Dim nlayer As AcadLayer
        idDrawAShow()
        idDrawGroupArt()
        nlayer = ThisDrawing.Layers.Add("A_標誌")
        nlayer.color = AcColor.acRed
        nlayer.Linetype = "CONTINUOUS"
        nlayer.LayerOn = True
        nlayer.Freeze = False
        ThisDrawing.ActiveLayer = nlayer
        If idDrawADC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\A_標誌.dwg\圖塊" & vbCr)
    End Sub
    Public Sub idDrawA99()
        On Error Resume Next '忽略所有其他的錯誤 (?)
        Dim nlayer As AcadLayer
        idDrawAShow()
        idDrawGroupArt()
        nlayer = ThisDrawing.Layers.Add("A_圖案")
        nlayer.color = AcColor.acRed
        nlayer.Linetype = "CONTINUOUS"
        nlayer.LayerOn = True
        nlayer.Freeze = False
        ThisDrawing.ActiveLayer = nlayer
        If idDrawADC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\A_圖案.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' From here on no group routine is called; each Sub first looks up the matching 原 layer by
    ''' name and recolours it.
    ''' </summary>
    Public Sub idDrawA100()
        On Error Resume Next '忽略所有其他的錯誤 (?)
        Dim nlayer As AcadLayer
        idDrawAShow()
        ' Layers.Item raises an error when the name is absent. nlayer then stays Nothing, the
        ' colour set on the next line fails too, and the Sub carries on to create the working
        ' layer, so a drawing without the 原 layer still gets its working layer.
        nlayer = ThisDrawing.Layers.Item("0_原門檻")
        ' The 原 layer gets index 14 before the working layer is made red and current, so the two
        ' layers end up with different colours.
        nlayer.color = 14
        nlayer = ThisDrawing.Layers.Add("0_門檻")
        nlayer.color = AcColor.acRed
        nlayer.Linetype = "CONTINUOUS"
        nlayer.LayerOn = True
        nlayer.Freeze = False
        ThisDrawing.ActiveLayer = nlayer
        If idDrawADC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_門檻.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' Same pattern as idDrawA100 for another 原 and working layer pair.
    ''' </summary>
    Public Sub idDrawA20()
        On Error Resume Next '忽略所有其他的錯誤 (?)
        Dim nlayer As AcadLayer
        idDrawAShow()
        nlayer = ThisDrawing.Layers.Item("0_原平台")
        nlayer.color = 14
        nlayer = ThisDrawing.Layers.Add("0_平台")
        nlayer.color = AcColor.acRed
        nlayer.Linetype = "CONTINUOUS"
        nlayer.LayerOn = True
        nlayer.Freeze = False
        ThisDrawing.ActiveLayer = nlayer
        If idDrawADC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_平台.dwg\圖塊" & vbCr)
    End Sub
    Public Sub idDrawA21()
        On Error Resume Next '忽略所有其他的錯誤 (?)
        Dim nlayer As AcadLayer
        idDrawAShow()
        nlayer = ThisDrawing.Layers.Item("0_原台階")
        nlayer.color = 14
        nlayer = ThisDrawing.Layers.Add("0_台階")
        nlayer.color = AcColor.acRed
        nlayer.Linetype = "CONTINUOUS"
        nlayer.LayerOn = True
        nlayer.Freeze = False
        ThisDrawing.ActiveLayer = nlayer
        If idDrawADC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_台階.dwg\圖塊" & vbCr)
    End Sub
    Public Sub idDrawA171()
        On Error Resume Next '忽略所有其他的錯誤 (?)
        Dim nlayer As AcadLayer
        idDrawAShow()
        nlayer = ThisDrawing.Layers.Item("0_原屋頂")
        nlayer.color = 14
        nlayer = ThisDrawing.Layers.Add("0_屋頂")
        nlayer.color = AcColor.acRed
        nlayer.Linetype = "CONTINUOUS"
        nlayer.LayerOn = True
        nlayer.Freeze = False
        ThisDrawing.ActiveLayer = nlayer
        If idDrawADC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_屋頂.dwg\圖塊" & vbCr)
    End Sub
    Public Sub idDrawA101()
        On Error Resume Next '忽略所有其他的錯誤 (?)
        Dim nlayer As AcadLayer
        idDrawAShow()
        nlayer = ThisDrawing.Layers.Item("C1_原地坪高差標示")
        nlayer.color = 14
        nlayer = ThisDrawing.Layers.Add("C1_地坪高差標示")
        nlayer.color = AcColor.acRed
        nlayer.Linetype = "CONTINUOUS"
        nlayer.LayerOn = True
        nlayer.Freeze = False
        ThisDrawing.ActiveLayer = nlayer
        If idDrawADC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\C1_地坪高差標示.dwg\圖塊" & vbCr)
    End Sub
    Public Sub idDrawA102()
        On Error Resume Next '忽略所有其他的錯誤 (?)
        Dim nlayer As AcadLayer
        idDrawAShow()
        nlayer = ThisDrawing.Layers.Item("A_原地材外框圖案")
        nlayer.color = 14
        ' The layer created here is the one idDrawA103 to idDrawA106 later look up and recolour
        ' red without making it current.
        nlayer = ThisDrawing.Layers.Add("A_地材外框圖案")
        nlayer.color = AcColor.acRed
        nlayer.Linetype = "CONTINUOUS"
        nlayer.LayerOn = True
        nlayer.Freeze = False
        ThisDrawing.ActiveLayer = nlayer
        If idDrawADC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\D3_地材外框圖案.dwg\圖塊" & vbCr)
    End Sub
    Public Sub idDrawA103()
        On Error Resume Next '忽略所有其他的錯誤 (?)
        Dim nlayer As AcadLayer
        idDrawAShow()
        nlayer = ThisDrawing.Layers.Item("A_原地材外框圖案")
        nlayer.color = 14
        ' If this 原 layer is missing, nlayer still refers to A_原地材外框圖案 and gets index 14 a second
        ' time, which changes nothing.
        nlayer = ThisDrawing.Layers.Item("A_原地材細部圖案")
        nlayer.color = 14
        ' Clearing nlayer matters because a failed assignment leaves the variable unchanged under
        ' Resume Next. In a drawing lacking A_地材外框圖案, the Item call below fails and nlayer stays
        ' Nothing, so the red colour set is skipped. Without this line it would land on A_原地材細部圖案.
        nlayer = Nothing
        ' Item, not Add, is used, so the outer-frame layer is only recoloured when it already
        ' exists and is never created by this Sub.
        nlayer = ThisDrawing.Layers.Item("A_地材外框圖案")
        nlayer.color = AcColor.acRed
        ' Only the detail layer is created, styled and made current; the outer-frame layer keeps
        ' its on, freeze and linetype state.
        nlayer = ThisDrawing.Layers.Add("A_地材細部圖案")
        nlayer.color = AcColor.acRed
        nlayer.Linetype = "CONTINUOUS"
        nlayer.LayerOn = True
        nlayer.Freeze = False
        ThisDrawing.ActiveLayer = nlayer
        If idDrawADC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\D3_地材細部圖案.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' idDrawA104 to idDrawA106 repeat idDrawA103's steps with a different fill layer each, and all
    ''' three point DesignCenter at the same pattern file.
    ''' </summary>
    Public Sub idDrawA104()
        On Error Resume Next '忽略所有其他的錯誤 (?)
        Dim nlayer As AcadLayer
        idDrawAShow()
        nlayer = ThisDrawing.Layers.Item("A_原地材外框圖案")
        nlayer.color = 14
        nlayer = ThisDrawing.Layers.Item("A_原地材材料塗示黑色")
        nlayer.color = 14
        ' Same reason as in idDrawA103: a failed lookup below must leave nlayer empty rather than
        ' still holding the 原 fill layer.
        nlayer = Nothing
        nlayer = ThisDrawing.Layers.Item("A_地材外框圖案")
        nlayer.color = AcColor.acRed
        nlayer = ThisDrawing.Layers.Add("A_地材材料塗示黑色")
        nlayer.color = AcColor.acRed
        nlayer.Linetype = "CONTINUOUS"
        nlayer.LayerOn = True
        nlayer.Freeze = False
        ThisDrawing.ActiveLayer = nlayer
        ' DesignCenter is pointed at a hatch pattern file instead of a block drawing, so the user
        ' picks a fill pattern for the layer just made current.
        If idDrawADC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
    End Sub
    Public Sub idDrawA105()
        On Error Resume Next '忽略所有其他的錯誤 (?)
        Dim nlayer As AcadLayer
        idDrawAShow()
        nlayer = ThisDrawing.Layers.Item("A_原地材外框圖案")
        nlayer.color = 14
        nlayer = ThisDrawing.Layers.Item("A_原地材材料塗示暗灰")
        nlayer.color = 14
        ' Cleared for the same reason as in idDrawA104, so the red colour below cannot fall on
        ' A_原地材材料塗示暗灰.
        nlayer = Nothing
        nlayer = ThisDrawing.Layers.Item("A_地材外框圖案")
        nlayer.color = AcColor.acRed
        ' The fill layer is the one made current; if it already exists, Add returns it, and its
        ' properties are reset as in the other Subs.
        nlayer = ThisDrawing.Layers.Add("A_地材材料塗示暗灰")
        nlayer.color = AcColor.acRed
        nlayer.Linetype = "CONTINUOUS"
        nlayer.LayerOn = True
        nlayer.Freeze = False
        ThisDrawing.ActiveLayer = nlayer
        If idDrawADC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
    End Sub
    Public Sub idDrawA106()
        On Error Resume Next '忽略所有其他的錯誤 (?)
        Dim nlayer As AcadLayer
        idDrawAShow()
        nlayer = ThisDrawing.Layers.Item("A_原地材外框圖案")
        nlayer.color = 14
        nlayer = ThisDrawing.Layers.Item("A_原地材材料塗示深灰")
        nlayer.color = 14
        ' Cleared so a missing A_地材外框圖案 cannot turn A_原地材材料塗示深灰 red.
        nlayer = Nothing
        nlayer = ThisDrawing.Layers.Item("A_地材外框圖案")
        nlayer.color = AcColor.acRed
        nlayer = ThisDrawing.Layers.Add("A_地材材料塗示深灰")
        nlayer.color = AcColor.acRed
        nlayer.Linetype = "CONTINUOUS"
        nlayer.LayerOn = True
        nlayer.Freeze = False
        ' The red fill layer becomes current last, after thawing, so later drawing goes onto it
        ' while the 原 layers keep index 14.
        ThisDrawing.ActiveLayer = nlayer
        If idDrawADC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
    End Sub

End Module
