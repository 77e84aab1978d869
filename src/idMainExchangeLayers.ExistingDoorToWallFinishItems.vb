' Each routine makes sure one named layer beginning with 0_原 exists in the drawing, gives it fixed
' properties and makes it the current layer, so later drawing lands on it. Every routine follows
' the same order: switch to model space, add the layer by its literal name, set color index 12 and
' a linetype, turn it on, thaw it, then assign it as the active layer. Three routines use HIDDEN
' and first check the linetype table, loading HIDDEN from a fixed acadiso.lin path if it is
' absent; all the others use CONTINUOUS. The routines share no variables, so they can be called in
' any order, and the last one called decides the current layer.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainExchangeLayers
    Sub idXLayer0A27()  '定義轉換後的圖層


        ' On Error Resume Next covers the whole routine. If Layers.Add fails, Layer40 stays
        ' Nothing, each later property set is skipped, and the caller gets no error, so the
        ' previous current layer stays active.
        On Error Resume Next
        ' ==================設定  0_原  元件圖層參數================
        '     ==========設定0_原落地門圖層參數=========
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Layer40 As AcadLayer
        Layer40 = ThisDrawing.Layers.Add("0_原落地門")
        ' Color takes an index number; every layer in this module uses 12, so all of them share
        ' one display color.
        Layer40.Color = 12
        ' No load check comes before CONTINUOUS, unlike the HIDDEN routines idXLayer0A40,
        ' idXLayer0A46 and idXLayer0A47.
        Layer40.Linetype = "CONTINUOUS"
        Layer40.LayerOn = True
        ' Thawing must happen before the ActiveLayer assignment, because a frozen layer cannot be
        ' made current. In the other order that assignment would fail and be skipped silently.
        Layer40.Freeze = False
        ' This step comes last, so the routine's visible result is that the drawing's current
        ' layer changes to 0_原落地門.
        ThisDrawing.ActiveLayer = Layer40

    End Sub
    Sub idXLayer0A28()  '定義轉換後的圖層


        On Error Resume Next
        ' ==================設定  0_原  元件圖層參數================
        '     ==========設定0_原鐵捲門圖層參數=========
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Layer40 As AcadLayer
        ' Only the literal name differs from idXLayer0A27; color, linetype, on, thaw and
        ' activation are the same.
        Layer40 = ThisDrawing.Layers.Add("0_原鐵捲門")
        Layer40.Color = 12
        Layer40.Linetype = "CONTINUOUS"
        Layer40.LayerOn = True
        Layer40.Freeze = False
        ThisDrawing.ActiveLayer = Layer40

    End Sub
    Sub idXLayer0A29()  '定義轉換後的圖層


        On Error Resume Next
        ' ==================設定  0_原  元件圖層參數================
        '     ==========設定0_原橫開門圖層參數=========
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Layer40 As AcadLayer
        ' Layer40 is a local reference and nothing is returned, so callers see the effect only
        ' through the layer table and the active layer.
        Layer40 = ThisDrawing.Layers.Add("0_原橫開門")
        Layer40.Color = 12
        Layer40.Linetype = "CONTINUOUS"
        Layer40.LayerOn = True
        Layer40.Freeze = False
        ThisDrawing.ActiveLayer = Layer40

    End Sub
    Sub idXLayer0A30()  '定義轉換後的圖層


        On Error Resume Next
        ' ==================設定  0_原  元件圖層參數================
        '     ==========設定0_原旋轉門圖層參數=========
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Layer40 As AcadLayer
        ' A failure here leaves the current layer unchanged, because the ActiveLayer line below
        ' fails on a Nothing reference and is skipped.
        Layer40 = ThisDrawing.Layers.Add("0_原旋轉門")
        Layer40.Color = 12
        Layer40.Linetype = "CONTINUOUS"
        Layer40.LayerOn = True
        Layer40.Freeze = False
        ThisDrawing.ActiveLayer = Layer40

    End Sub
    Sub idXLayer0A31()  '定義轉換後的圖層


        On Error Resume Next
        ' ==================設定  0_原  元件圖層參數================
        '     ==========設定0_原折疊門圖層參數=========
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Layer40 As AcadLayer
        Layer40 = ThisDrawing.Layers.Add("0_原折疊門")
        Layer40.Color = 12
        Layer40.Linetype = "CONTINUOUS"
        ' LayerOn makes objects on the layer visible. With Freeze = False, the layer is both shown
        ' and thawed before it becomes current.
        Layer40.LayerOn = True
        Layer40.Freeze = False
        ThisDrawing.ActiveLayer = Layer40

    End Sub
    Sub idXLayer0A32()  '定義轉換後的圖層


        On Error Resume Next
        ' ==================設定  0_原  元件圖層參數================
        '     ==========設定0_原門扇圖層參數=========
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Layer40 As AcadLayer
        ' Same sequence as the door routines above, for the 0_原門扇 layer.
        Layer40 = ThisDrawing.Layers.Add("0_原門扇")
        Layer40.Color = 12
        Layer40.Linetype = "CONTINUOUS"
        Layer40.LayerOn = True
        Layer40.Freeze = False
        ThisDrawing.ActiveLayer = Layer40

    End Sub
    Sub idXLayer0A33()  '定義轉換後的圖層


        On Error Resume Next
        ' ==================設定  0_原  元件圖層參數================
        '     ==========設定0_原外推窗圖層參數=========
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Layer40 As AcadLayer
        ' The window routines from idXLayer0A33 to idXLayer0A39 differ only in this name string.
        Layer40 = ThisDrawing.Layers.Add("0_原外推窗")
        Layer40.Color = 12
        Layer40.Linetype = "CONTINUOUS"
        Layer40.LayerOn = True
        Layer40.Freeze = False
        ThisDrawing.ActiveLayer = Layer40

    End Sub
    Sub idXLayer0A34()  '定義轉換後的圖層


        On Error Resume Next
        ' ==================設定  0_原  元件圖層參數================
        '     ==========設定0_原雙扇窗圖層參數=========
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Layer40 As AcadLayer
        Layer40 = ThisDrawing.Layers.Add("0_原雙扇窗")
        Layer40.Color = 12
        Layer40.Linetype = "CONTINUOUS"
        Layer40.LayerOn = True
        Layer40.Freeze = False
        ThisDrawing.ActiveLayer = Layer40

    End Sub
    Sub idXLayer0A35()  '定義轉換後的圖層


        On Error Resume Next
        ' ==================設定  0_原  元件圖層參數================
        '     ==========設定0_原三扇窗圖層參數=========
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Layer40 As AcadLayer
        Layer40 = ThisDrawing.Layers.Add("0_原三扇窗")
        Layer40.Color = 12
        Layer40.Linetype = "CONTINUOUS"
        Layer40.LayerOn = True
        Layer40.Freeze = False
        ThisDrawing.ActiveLayer = Layer40

    End Sub
    Sub idXLayer0A36()  '定義轉換後的圖層


        On Error Resume Next
        ' ==================設定  0_原  元件圖層參數================
        '     ==========設定0_原四扇窗圖層參數=========
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Layer40 As AcadLayer
        Layer40 = ThisDrawing.Layers.Add("0_原四扇窗")
        Layer40.Color = 12
        Layer40.Linetype = "CONTINUOUS"
        Layer40.LayerOn = True
        Layer40.Freeze = False
        ThisDrawing.ActiveLayer = Layer40

    End Sub
    Sub idXLayer0A37()  '定義轉換後的圖層


        On Error Resume Next
        ' ==================設定  0_原  元件圖層參數================
        '     ==========設定0_原落地窗圖層參數=========
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Layer40 As AcadLayer
        Layer40 = ThisDrawing.Layers.Add("0_原落地窗")
        Layer40.Color = 12
        Layer40.Linetype = "CONTINUOUS"
        Layer40.LayerOn = True
        Layer40.Freeze = False
        ThisDrawing.ActiveLayer = Layer40

    End Sub
    Sub idXLayer0A38()  '定義轉換後的圖層


        On Error Resume Next
        ' ==================設定  0_原  元件圖層參數================
        '     ==========設定0_原鐵鋁窗圖層參數=========
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Layer40 As AcadLayer
        Layer40 = ThisDrawing.Layers.Add("0_原鐵鋁窗")
        Layer40.Color = 12
        Layer40.Linetype = "CONTINUOUS"
        Layer40.LayerOn = True
        Layer40.Freeze = False
        ThisDrawing.ActiveLayer = Layer40

    End Sub
    Sub idXLayer0A39()  '定義轉換後的圖層


        On Error Resume Next
        ' ==================設定  0_原  元件圖層參數================
        '     ==========設定0_原窗戶圖層參數=========
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Layer40 As AcadLayer
        ' 0_原窗戶 gets the same CONTINUOUS settings as the numbered window layers before it.
        Layer40 = ThisDrawing.Layers.Add("0_原窗戶")
        Layer40.Color = 12
        Layer40.Linetype = "CONTINUOUS"
        Layer40.LayerOn = True
        Layer40.Freeze = False
        ThisDrawing.ActiveLayer = Layer40

    End Sub

    Sub idXLayer0A40()  '定義轉換後的圖層


        On Error Resume Next
        ' Model space is set before the linetype check, so even when the HIDDEN load fails the
        ' active space has already changed.
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim i As Integer
        Dim strHidden As String
        strHidden = ""

        ' Scans the linetype table by index from 0 to Count - 1 and records the name when it
        ' equals HIDDEN. The loop does not stop at a match. With an empty table it runs zero times
        ' and strHidden stays empty.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                strHidden = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        ' An empty strHidden means HIDDEN was not found, so it is loaded from the fixed
        ' acadiso.lin path. Skipping the load when HIDDEN already exists avoids loading a
        ' duplicate linetype, which Load would reject.
        If strHidden = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If


        '==========設定0_原拱樑圖層參數=========
        Dim Layer40 As AcadLayer
        Layer40 = ThisDrawing.Layers.Add("0_原拱樑")
        Layer40.Color = 12
        ' This relies on the check above. If the .lin file is missing or the load fails, the error
        ' is ignored and the layer keeps its current linetype instead of HIDDEN.
        Layer40.Linetype = "HIDDEN"
        Layer40.LayerOn = True
        Layer40.Freeze = False
        ThisDrawing.ActiveLayer = Layer40

    End Sub
    Sub idXLayer0A41()  '定義轉換後的圖層


        On Error Resume Next
        ' ==================設定  0_原  元件圖層參數================
        '     ==========設定0_原拱柱圖層參數=========
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Layer40 As AcadLayer
        ' 0_原拱柱 uses CONTINUOUS, while the related 0_原拱樑 layer above uses HIDDEN.
        Layer40 = ThisDrawing.Layers.Add("0_原拱柱")
        Layer40.Color = 12
        Layer40.Linetype = "CONTINUOUS"
        Layer40.LayerOn = True
        Layer40.Freeze = False
        ThisDrawing.ActiveLayer = Layer40

    End Sub
    Sub idXLayer0A42()  '定義轉換後的圖層


        On Error Resume Next
        ' ==================設定  0_原  元件圖層參數================
        '     ==========設定0_原包柱圖層參數=========
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Layer40 As AcadLayer
        Layer40 = ThisDrawing.Layers.Add("0_原包柱")
        Layer40.Color = 12
        Layer40.Linetype = "CONTINUOUS"
        Layer40.LayerOn = True
        Layer40.Freeze = False
        ThisDrawing.ActiveLayer = Layer40

    End Sub
    Sub idXLayer0A177()  '定義轉換後的圖層


        On Error Resume Next
        ' ==================設定  0_原  元件圖層參數================
        '     ==========設定0_原玻璃磚圖層參數=========
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Layer40 As AcadLayer
        ' The glass routines are numbered 0A174 to 0A177 but appear here out of order; callers
        ' select them by name, so their position in the file has no effect.
        Layer40 = ThisDrawing.Layers.Add("0_原玻璃磚")
        Layer40.Color = 12
        Layer40.Linetype = "CONTINUOUS"
        Layer40.LayerOn = True
        Layer40.Freeze = False
        ThisDrawing.ActiveLayer = Layer40

    End Sub
    Sub idXLayer0A174()  '定義轉換後的圖層


        On Error Resume Next
        ' ==================設定  0_原  元件圖層參數================
        '     ==========設定0_原高玻璃圖層參數=========
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Layer40 As AcadLayer
        Layer40 = ThisDrawing.Layers.Add("0_原高玻璃")
        Layer40.Color = 12
        Layer40.Linetype = "CONTINUOUS"
        Layer40.LayerOn = True
        Layer40.Freeze = False
        ThisDrawing.ActiveLayer = Layer40

    End Sub
    Sub idXLayer0A175()  '定義轉換後的圖層


        On Error Resume Next
        ' ==================設定  0_原  元件圖層參數================
        '     ==========設定0_原中玻璃圖層參數=========
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Layer40 As AcadLayer
        Layer40 = ThisDrawing.Layers.Add("0_原中玻璃")
        Layer40.Color = 12
        Layer40.Linetype = "CONTINUOUS"
        Layer40.LayerOn = True
        Layer40.Freeze = False
        ThisDrawing.ActiveLayer = Layer40

    End Sub
    Sub idXLayer0A176()  '定義轉換後的圖層


        On Error Resume Next
        ' ==================設定  0_原  元件圖層參數================
        '     ==========設定0_原矮玻璃圖層參數=========
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Layer40 As AcadLayer
        Layer40 = ThisDrawing.Layers.Add("0_原矮玻璃")
        Layer40.Color = 12
        Layer40.Linetype = "CONTINUOUS"
        Layer40.LayerOn = True
        Layer40.Freeze = False
        ThisDrawing.ActiveLayer = Layer40

    End Sub
    Sub idXLayer0A43()  '定義轉換後的圖層


        On Error Resume Next
        ' ==================設定  0_原  元件圖層參數================
        '     ==========設定0_原高壁面圖層參數=========
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Layer40 As AcadLayer
        ' The wall routines idXLayer0A43 to idXLayer0A45 repeat the CONTINUOUS pattern for 0_原高壁面,
        ' 0_原中壁面 and 0_原矮壁面.
        Layer40 = ThisDrawing.Layers.Add("0_原高壁面")
        Layer40.Color = 12
        Layer40.Linetype = "CONTINUOUS"
        Layer40.LayerOn = True
        Layer40.Freeze = False
        ThisDrawing.ActiveLayer = Layer40

    End Sub
    Sub idXLayer0A44()  '定義轉換後的圖層


        On Error Resume Next
        ' ==================設定  0_原  元件圖層參數================
        '     ==========設定0_原中壁面圖層參數=========
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Layer40 As AcadLayer
        Layer40 = ThisDrawing.Layers.Add("0_原中壁面")
        Layer40.Color = 12
        Layer40.Linetype = "CONTINUOUS"
        Layer40.LayerOn = True
        Layer40.Freeze = False
        ThisDrawing.ActiveLayer = Layer40

    End Sub
    Sub idXLayer0A45()  '定義轉換後的圖層


        On Error Resume Next
        ' ==================設定  0_原  元件圖層參數================
        '     ==========設定0_原矮壁面圖層參數=========
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Layer40 As AcadLayer
        Layer40 = ThisDrawing.Layers.Add("0_原矮壁面")
        Layer40.Color = 12
        Layer40.Linetype = "CONTINUOUS"
        Layer40.LayerOn = True
        Layer40.Freeze = False
        ThisDrawing.ActiveLayer = Layer40

    End Sub

    Sub idXLayer0A46()  '定義轉換後的圖層


        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim i As Integer
        Dim strHidden As String
        strHidden = ""

        ' Same HIDDEN lookup as idXLayer0A40; each routine repeats the scan, so it works whichever
        ' one is called first.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                strHidden = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        If strHidden = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If


        '==========設定0_原高線板圖層參數=========
        Dim Layer40 As AcadLayer
        Layer40 = ThisDrawing.Layers.Add("0_原高線板")
        Layer40.Color = 12
        ' The assignment needs the HIDDEN linetype already loaded by the check above; otherwise it
        ' is skipped silently.
        Layer40.Linetype = "HIDDEN"
        Layer40.LayerOn = True
        Layer40.Freeze = False
        ThisDrawing.ActiveLayer = Layer40

    End Sub

    Sub idXLayer0A47()  '定義轉換後的圖層


        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim i As Integer
        Dim strHidden As String
        strHidden = ""

        ' Repeats the lookup for 0_原中線板. After idXLayer0A46 has loaded HIDDEN, this scan finds it
        ' and no second load is tried.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                strHidden = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        If strHidden = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If


        '==========設定0_原中線板圖層參數=========
        Dim Layer40 As AcadLayer
        Layer40 = ThisDrawing.Layers.Add("0_原中線板")
        Layer40.Color = 12
        Layer40.Linetype = "HIDDEN"
        Layer40.LayerOn = True
        Layer40.Freeze = False
        ThisDrawing.ActiveLayer = Layer40

    End Sub
    Sub idXLayer0A48()  '定義轉換後的圖層


        On Error Resume Next
        ' ==================設定  0_原  元件圖層參數================
        '     ==========設定0_原矮線板圖層參數=========
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Layer40 As AcadLayer
        Layer40 = ThisDrawing.Layers.Add("0_原矮線板")
        Layer40.Color = 12
        ' 0_原矮線板 uses CONTINUOUS and has no linetype check, unlike 0_原高線板 and 0_原中線板 above.
        Layer40.Linetype = "CONTINUOUS"
        Layer40.LayerOn = True
        Layer40.Freeze = False
        ThisDrawing.ActiveLayer = Layer40

    End Sub
    Sub idXLayer0A49()  '定義轉換後的圖層


        On Error Resume Next
        ' ==================設定  0_原  元件圖層參數================
        '     ==========設定0_原踢腳板圖層參數=========
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Layer40 As AcadLayer
        ' The last routine follows the plain CONTINUOUS pattern and leaves 0_原踢腳板 as the current
        ' layer.
        Layer40 = ThisDrawing.Layers.Add("0_原踢腳板")
        Layer40.Color = 12
        Layer40.Linetype = "CONTINUOUS"
        Layer40.LayerOn = True
        Layer40.Freeze = False
        ThisDrawing.ActiveLayer = Layer40

    End Sub

End Module
