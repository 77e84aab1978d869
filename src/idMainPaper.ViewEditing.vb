' Each routine readies the layout for one interactive AutoCAD command. It switches to paper space,
' closes DesignCenter, and sets colour, linetype and visibility on the W_圖說, W_圖框 and W_視埠 layers.
' It then makes one layer current and hands control to the user through SendCommand. Because On
' Error Resume Next is active, a failing step does not stop the routine; execution simply
' continues with the next statement.
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainPaper

    Sub idDrawPaperNewVport()
        'pro07.08
        On Error Resume Next
        Dim oLayer As AcadLayer
        '選定圖紙空間
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ' Leaving viewport model space means the viewport command that follows works on the layout
        ' itself rather than inside a viewport.
        ThisDrawing.MSpace = False
        oLayer = ThisDrawing.Layers.Item("W_圖說")
        oLayer.color = AcColor.acWhite
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer = ThisDrawing.Layers.Item("W_圖框")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer = ThisDrawing.Layers.Item("W_視埠")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        '重新指定視埠
        oLayer.LayerOn = True
        ' AutoCAD cannot make a frozen layer current, so the layer is thawed before the
        ' ActiveLayer assignment.
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        'pro07.09
        ThisDrawing.SendCommand("_VPORTS" & vbCr)
    End Sub

    Sub idDrawPaperObjectVport()
        'pro07.09
        On Error Resume Next
        Dim oLayer As AcadLayer
        '選定圖紙空間
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ThisDrawing.MSpace = False
        oLayer = ThisDrawing.Layers.Item("W_圖說")
        oLayer.color = AcColor.acWhite
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer = ThisDrawing.Layers.Item("W_視埠")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        '重新指定視埠
        oLayer = ThisDrawing.Layers.Add("W_圖框")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        'pro07.09
        ThisDrawing.SendCommand("_-VPORTS _O" & vbCr)
    End Sub

    Sub idDrawPaperView()
        On Error Resume Next
        Dim oLayer As AcadLayer
        '選定圖紙空間
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        oLayer = ThisDrawing.Layers.Item("W_圖說")
        oLayer.color = AcColor.acWhite
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer = ThisDrawing.Layers.Item("W_圖框")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer = ThisDrawing.Layers.Item("W_視埠")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        'pro07.13
        ThisDrawing.MSpace = True
    End Sub

    Sub idDrawPaperViewName()
        On Error Resume Next
        Dim oLayer As AcadLayer
        '選定圖紙空間
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        oLayer = ThisDrawing.Layers.Item("W_圖說")
        oLayer.color = AcColor.acWhite
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer = ThisDrawing.Layers.Item("W_圖框")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer = ThisDrawing.Layers.Item("W_視埠")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        ' The view dialog must be opened with a viewport active, so that a named view applies to
        ' that viewport.
        ThisDrawing.MSpace = True
        ThisDrawing.SendCommand("_DDVIEW" & vbCr)
    End Sub

    Sub idDrawPaperEdit()
        On Error Resume Next
        Dim oLayer As AcadLayer

        '選定圖紙空間
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        oLayer = ThisDrawing.Layers.Item("W_視埠")
        ' Colour index 9 has no named AcColor member, so the number is cast.
        oLayer.color = CType(9, AcColor)
        oLayer.Linetype = "CONTINUOUS"
        ' Switching the viewport layer off keeps viewport borders from being picked while editing.
        oLayer.LayerOn = False
        ThisDrawing.MSpace = False
        ' On a locked sheet the routine exits here, leaving the viewport layer off.
        If ThisDrawing.Layers.Add("W_視埠").Lock Then
            MsgBox("圖紙已鎖護！" & vbCrLf & vbCrLf & "如需編輯圖說，請先解除圖紙鎖護。", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If
        oLayer = Nothing
        oLayer = ThisDrawing.Layers.Item("W_圖說")
        oLayer.color = AcColor.acRed
        oLayer.Linetype = "CONTINUOUS"
        oLayer.LayerOn = True
        oLayer.Freeze = False
        ThisDrawing.ActiveLayer = oLayer
        ' The attribute dialog opens for a block the user selects, with W_圖說 current.
        ThisDrawing.SendCommand("_DDATTE" & vbCr)
    End Sub

End Module
