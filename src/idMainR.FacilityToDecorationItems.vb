Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainR

    ''' <summary>
    ''' Dims R_原設施 and makes R_設施 the current layer. Every idDrawR command from here to idDrawR37
    ''' repeats these steps with its own pair of names. The old layer name inserts 原 after "R_", and
    ''' the library file repeats the new layer name, so renaming a feature means changing all three
    ''' strings together.
    ''' </summary>
    Public Sub idDrawR17()
        ' With errors resumed, a missing old layer does not stop the command. Item raises, obj
        ' stays Nothing, the recolor fails silently, and the new layer is still added and made
        ' current.
        On Error Resume Next
        ' idDrawRShow is called first, before any layer step, so it still runs when both layer
        ' lookups below fail.
        idDrawRShow()

        Dim obj As AcadLayer
        ' Item only finds a layer and never creates one, so R_原設施 is recolored only if idDraw0R17
        ' or other code has already put it in the drawing.
        obj = ThisDrawing.Layers.Item("R_原設施")
        ' AcColor names only the basic color indexes, so 14 has to be cast. This recolors the
        ' whole old layer, not individual objects, so objects on it that keep their color by layer
        ' change with it.
        obj.color = CType(14, AcColor)

        ' Add returns the existing layer when the name is already taken. Running the command again
        ' therefore resets its color, linetype and visibility instead of failing.
        obj = ThisDrawing.Layers.Add("R_設施")
        ' obj now refers to the new layer, so the old layer keeps index 14 while this one takes
        ' red. idDraw0R17 sets R_原設施 back to red and makes it current, so running it after this
        ' command undoes the dimming.
        obj.color = AcColor.acRed
        ' The linetype is set by name. CONTINUOUS is present in every drawing, so no load step is
        ' needed.
        obj.Linetype = "CONTINUOUS"
        ' Turned on before it becomes current, so objects drawn next are visible at once.
        obj.LayerOn = True
        ' AutoCAD will not make a frozen layer current, so the thaw has to come before the
        ' ActiveLayer assignment below.
        obj.Freeze = False

        ' Must follow Add, because the active layer is the one new objects go on.
        ThisDrawing.ActiveLayer = obj

        ' Each vbCr acts as Enter on the command line, ending one command or answer before the
        ' next. The leading underscores select the English command names on any language version.
        ' The library path is fixed to drive C, and its file name must match the new layer name.
        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_設施.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Same steps for buildings. R_原建物 is recolored to index 14, R_建物 is added in red and made
    ''' current, and R_建物.dwg is browsed only while idDrawRDC is True.
    ''' </summary>
    Public Sub idDrawR18()
        On Error Resume Next
        idDrawRShow()

        Dim obj As AcadLayer
        obj = ThisDrawing.Layers.Item("R_原建物")
        obj.color = CType(14, AcColor)

        ' If Add raised here, obj would still hold R_原建物 from the lookup above, and the lines that
        ' follow would turn that old layer red and make it current.
        obj = ThisDrawing.Layers.Add("R_建物")
        obj.color = AcColor.acRed
        obj.Linetype = "CONTINUOUS"
        obj.LayerOn = True
        obj.Freeze = False

        ThisDrawing.ActiveLayer = obj

        ' Once idDrawRDCoff has cleared idDrawRDC, this line is skipped and the command only
        ' changes layers.
        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_建物.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Flower pair: R_原花卉 is dimmed, R_花卉 becomes current, and the library file is R_花卉.dwg.
    ''' </summary>
    Public Sub idDrawR19()
        On Error Resume Next
        idDrawRShow()

        Dim obj As AcadLayer
        ' The lookup needs the exact full name. If the old layer is spelled differently in the
        ' drawing, it is left as it is and no message appears.
        obj = ThisDrawing.Layers.Item("R_原花卉")
        obj.color = CType(14, AcColor)

        obj = ThisDrawing.Layers.Add("R_花卉")
        obj.color = AcColor.acRed
        obj.Linetype = "CONTINUOUS"
        obj.LayerOn = True
        obj.Freeze = False

        ThisDrawing.ActiveLayer = obj

        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_花卉.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Tree pair: R_原樹木 is dimmed and R_樹木 becomes current.
    ''' </summary>
    Public Sub idDrawR20()
        On Error Resume Next
        idDrawRShow()

        Dim obj As AcadLayer
        obj = ThisDrawing.Layers.Item("R_原樹木")
        obj.color = CType(14, AcColor)

        ' On a second run Add finds R_樹木 already there and only resets it, so the layer table does
        ' not grow.
        obj = ThisDrawing.Layers.Add("R_樹木")
        obj.color = AcColor.acRed
        obj.Linetype = "CONTINUOUS"
        obj.LayerOn = True
        obj.Freeze = False

        ThisDrawing.ActiveLayer = obj

        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_樹木.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Pavilion pair: R_原涼亭 is dimmed and R_涼亭 becomes current.
    ''' </summary>
    Public Sub idDrawR21()
        On Error Resume Next
        idDrawRShow()

        Dim obj As AcadLayer
        obj = ThisDrawing.Layers.Item("R_原涼亭")
        obj.color = CType(14, AcColor)

        obj = ThisDrawing.Layers.Add("R_涼亭")
        obj.color = AcColor.acRed
        obj.Linetype = "CONTINUOUS"
        obj.LayerOn = True
        obj.Freeze = False

        ' R_涼亭 stays current after the command returns, so later drawing commands put their
        ' objects on it until another layer is made current.
        ThisDrawing.ActiveLayer = obj

        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_涼亭.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Stone pair: R_原石頭 is dimmed and R_石頭 becomes current.
    ''' </summary>
    Public Sub idDrawR22()
        On Error Resume Next
        idDrawRShow()

        Dim obj As AcadLayer
        obj = ThisDrawing.Layers.Item("R_原石頭")
        obj.color = CType(14, AcColor)

        obj = ThisDrawing.Layers.Add("R_石頭")
        obj.color = AcColor.acRed
        obj.Linetype = "CONTINUOUS"
        obj.LayerOn = True
        obj.Freeze = False

        ThisDrawing.ActiveLayer = obj

        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_石頭.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Rockery pair: R_原假山 is dimmed and R_假山 becomes current.
    ''' </summary>
    Public Sub idDrawR23()
        On Error Resume Next
        idDrawRShow()

        Dim obj As AcadLayer
        obj = ThisDrawing.Layers.Item("R_原假山")
        obj.color = CType(14, AcColor)

        obj = ThisDrawing.Layers.Add("R_假山")
        obj.color = AcColor.acRed
        obj.Linetype = "CONTINUOUS"
        obj.LayerOn = True
        obj.Freeze = False

        ThisDrawing.ActiveLayer = obj

        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_假山.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Court pair: R_原球場 is dimmed and R_球場 becomes current.
    ''' </summary>
    Public Sub idDrawR24()
        On Error Resume Next
        idDrawRShow()

        Dim obj As AcadLayer
        obj = ThisDrawing.Layers.Item("R_原球場")
        obj.color = CType(14, AcColor)

        obj = ThisDrawing.Layers.Add("R_球場")
        obj.color = AcColor.acRed
        obj.Linetype = "CONTINUOUS"
        obj.LayerOn = True
        obj.Freeze = False

        ThisDrawing.ActiveLayer = obj

        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_球場.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Pool pair: R_原泳池 is dimmed and R_泳池 becomes current. idDraw0R25 works on R_原泳池 alone and
    ''' makes it red and current.
    ''' </summary>
    Public Sub idDrawR25()
        On Error Resume Next
        idDrawRShow()

        Dim obj As AcadLayer
        obj = ThisDrawing.Layers.Item("R_原泳池")
        obj.color = CType(14, AcColor)

        obj = ThisDrawing.Layers.Add("R_泳池")
        obj.color = AcColor.acRed
        obj.Linetype = "CONTINUOUS"
        obj.LayerOn = True
        obj.Freeze = False

        ThisDrawing.ActiveLayer = obj

        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_泳池.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Bridge pair: R_原橋樑 is dimmed and R_橋樑 becomes current.
    ''' </summary>
    Public Sub idDrawR26()
        On Error Resume Next
        idDrawRShow()

        Dim obj As AcadLayer
        obj = ThisDrawing.Layers.Item("R_原橋樑")
        obj.color = CType(14, AcColor)

        obj = ThisDrawing.Layers.Add("R_橋樑")
        obj.color = AcColor.acRed
        obj.Linetype = "CONTINUOUS"
        obj.LayerOn = True
        obj.Freeze = False

        ThisDrawing.ActiveLayer = obj

        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_橋樑.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Pond pair: R_原水池 is dimmed and R_水池 becomes current.
    ''' </summary>
    Public Sub idDrawR27()
        On Error Resume Next
        idDrawRShow()

        Dim obj As AcadLayer
        obj = ThisDrawing.Layers.Item("R_原水池")
        obj.color = CType(14, AcColor)

        obj = ThisDrawing.Layers.Add("R_水池")
        obj.color = AcColor.acRed
        obj.Linetype = "CONTINUOUS"
        obj.LayerOn = True
        obj.Freeze = False

        ThisDrawing.ActiveLayer = obj

        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_水池.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Lake pair: R_原湖泊 is dimmed and R_湖泊 becomes current.
    ''' </summary>
    Public Sub idDrawR28()
        On Error Resume Next
        idDrawRShow()

        Dim obj As AcadLayer
        obj = ThisDrawing.Layers.Item("R_原湖泊")
        obj.color = CType(14, AcColor)

        obj = ThisDrawing.Layers.Add("R_湖泊")
        obj.color = AcColor.acRed
        obj.Linetype = "CONTINUOUS"
        obj.LayerOn = True
        obj.Freeze = False

        ThisDrawing.ActiveLayer = obj

        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_湖泊.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' River pair: R_原河流 is dimmed and R_河流 becomes current.
    ''' </summary>
    Public Sub idDrawR29()
        On Error Resume Next
        idDrawRShow()

        Dim obj As AcadLayer
        obj = ThisDrawing.Layers.Item("R_原河流")
        obj.color = CType(14, AcColor)

        obj = ThisDrawing.Layers.Add("R_河流")
        obj.color = AcColor.acRed
        obj.Linetype = "CONTINUOUS"
        obj.LayerOn = True
        obj.Freeze = False

        ' The active layer is switched before the design center is opened, so a failure in
        ' SendCommand still leaves R_河流 current.
        ThisDrawing.ActiveLayer = obj

        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_河流.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Waterfall pair: R_原瀑布 is dimmed and R_瀑布 becomes current.
    ''' </summary>
    Public Sub idDrawR30()
        On Error Resume Next
        idDrawRShow()

        Dim obj As AcadLayer
        obj = ThisDrawing.Layers.Item("R_原瀑布")
        obj.color = CType(14, AcColor)

        obj = ThisDrawing.Layers.Add("R_瀑布")
        obj.color = AcColor.acRed
        obj.Linetype = "CONTINUOUS"
        obj.LayerOn = True
        obj.Freeze = False

        ThisDrawing.ActiveLayer = obj

        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_瀑布.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' People pair: R_原人物 is dimmed and R_人物 becomes current.
    ''' </summary>
    Public Sub idDrawR31()
        On Error Resume Next
        idDrawRShow()

        Dim obj As AcadLayer
        obj = ThisDrawing.Layers.Item("R_原人物")
        obj.color = CType(14, AcColor)

        obj = ThisDrawing.Layers.Add("R_人物")
        obj.color = AcColor.acRed
        obj.Linetype = "CONTINUOUS"
        obj.LayerOn = True
        obj.Freeze = False

        ThisDrawing.ActiveLayer = obj

        ' The final vbCr enters the path as the answer to the navigate prompt. Without it, the
        ' path would sit on the command line waiting for Enter.
        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_人物.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Animal pair: R_原動物 is dimmed and R_動物 becomes current.
    ''' </summary>
    Public Sub idDrawR32()
        On Error Resume Next
        idDrawRShow()

        Dim obj As AcadLayer
        obj = ThisDrawing.Layers.Item("R_原動物")
        obj.color = CType(14, AcColor)

        obj = ThisDrawing.Layers.Add("R_動物")
        obj.color = AcColor.acRed
        obj.Linetype = "CONTINUOUS"
        obj.LayerOn = True
        obj.Freeze = False

        ThisDrawing.ActiveLayer = obj

        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_動物.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Car pair: R_原汽車 is dimmed and R_汽車 becomes current.
    ''' </summary>
    Public Sub idDrawR33()
        On Error Resume Next
        idDrawRShow()

        Dim obj As AcadLayer
        obj = ThisDrawing.Layers.Item("R_原汽車")
        obj.color = CType(14, AcColor)

        obj = ThisDrawing.Layers.Add("R_汽車")
        obj.color = AcColor.acRed
        obj.Linetype = "CONTINUOUS"
        obj.LayerOn = True
        obj.Freeze = False

        ThisDrawing.ActiveLayer = obj

        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_汽車.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Sign pair: R_原標誌 is dimmed and R_標誌 becomes current.
    ''' </summary>
    Public Sub idDrawR34()
        On Error Resume Next
        idDrawRShow()

        Dim obj As AcadLayer
        obj = ThisDrawing.Layers.Item("R_原標誌")
        obj.color = CType(14, AcColor)

        obj = ThisDrawing.Layers.Add("R_標誌")
        obj.color = AcColor.acRed
        obj.Linetype = "CONTINUOUS"
        obj.LayerOn = True
        obj.Freeze = False

        ThisDrawing.ActiveLayer = obj

        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_標誌.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Pattern pair: R_原圖案 is dimmed and R_圖案 becomes current.
    ''' </summary>
    Public Sub idDrawR35()
        On Error Resume Next
        idDrawRShow()

        Dim obj As AcadLayer
        obj = ThisDrawing.Layers.Item("R_原圖案")
        obj.color = CType(14, AcColor)

        obj = ThisDrawing.Layers.Add("R_圖案")
        obj.color = AcColor.acRed
        obj.Linetype = "CONTINUOUS"
        obj.LayerOn = True
        obj.Freeze = False

        ThisDrawing.ActiveLayer = obj

        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_圖案.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Ornament pair: R_原飾品 is dimmed and R_飾品 becomes current.
    ''' </summary>
    Public Sub idDrawR36()
        On Error Resume Next
        idDrawRShow()

        Dim obj As AcadLayer
        obj = ThisDrawing.Layers.Item("R_原飾品")
        obj.color = CType(14, AcColor)

        obj = ThisDrawing.Layers.Add("R_飾品")
        obj.color = AcColor.acRed
        obj.Linetype = "CONTINUOUS"
        obj.LayerOn = True
        obj.Freeze = False

        ThisDrawing.ActiveLayer = obj

        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_飾品.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Equipment pair: R_原器材 is dimmed to index 14, R_器材 is added in red and made current, and
    ''' R_器材.dwg is the library file.
    ''' </summary>
    Public Sub idDrawR37()
        On Error Resume Next
        idDrawRShow()

        Dim obj As AcadLayer
        obj = ThisDrawing.Layers.Item("R_原器材")
        obj.color = CType(14, AcColor)

        obj = ThisDrawing.Layers.Add("R_器材")
        obj.color = AcColor.acRed
        obj.Linetype = "CONTINUOUS"
        obj.LayerOn = True
        obj.Freeze = False

        ThisDrawing.ActiveLayer = obj

        ' _adcenter opens the design center palette before _adcnavigate aims it at the path.
        ' idDrawRDCoff closes the palette with _adcclose and clears the flag that gates this line.
        If idDrawRDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_器材.dwg\圖塊" & vbCr)
    End Sub

End Module
