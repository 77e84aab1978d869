' Each public procedure readies the drawing for one outline by making a named layer current with
' fixed properties, and can also point DesignCenter at a block library drawing of the same name.
' Every procedure calls idDrawAShow first and then sets up its layer, so a caller invokes just one
' procedure per choice. They share the module-level ThisDrawing document and the idDrawADC flag,
' which decides whether the DesignCenter command is sent. idDrawA33 to idDrawA39 also call
' idDrawGroup.idDrawGroupWindow. The others instead recolor a companion layer, whose name adds 原
' after the 0_ prefix, to color index 14, and some load the HIDDEN linetype first.
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.Interop
Imports Microsoft.VisualBasic.FileIO
Imports System.Windows.Forms

Partial Module idMainA

    ''' <summary>
    ''' The steps run in a fixed order: idDrawAShow, then idDrawGroup.idDrawGroupWindow, then the
    ''' layer setup, and last the optional DesignCenter command. The six procedures after this one
    ''' repeat the sequence and differ only in the layer and drawing name, so a change to one
    ''' usually belongs in all seven.
    ''' </summary>
    Public Sub idDrawA33()
        '/                  外推窗圖形
        On Error Resume Next

        idDrawAShow()

        idDrawGroup.idDrawGroupWindow()
        '/ 設定作用執
        Dim objLayer As AcadLayer
        ' Color, linetype, visibility and freeze state are written on every call, so the layer
        ' always ends up red, continuous, on and thawed, whatever it was set to before.
        objLayer = ThisDrawing.Layers.Add("0_外推窗")
        objLayer.color = AcColor.acRed
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        ' Thawing has to come before the next line because AutoCAD will not make a frozen layer
        ' current. If the order is swapped, that assignment fails and is silently skipped.
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        ' vbCr acts as Enter after each command name. _adcnavigate then receives the library
        ' drawing path with \圖塊 appended, which opens the block folder inside that drawing.
        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\" & "0_外推窗.dwg" & "\圖塊" & vbCr)
        End If
        '/設定作用執
        '/外推窗圖形
    End Sub

    ''' <summary>
    ''' This follows the same sequence as idDrawA33, only with the layer and library drawing 0_雙扇窗.
    ''' </summary>
    Public Sub idDrawA34()
        '/                  雙扇窗圖形
        On Error Resume Next

        idDrawAShow()

        idDrawGroup.idDrawGroupWindow()
        '/設定作用執
        Dim objLayer As AcadLayer
        objLayer = ThisDrawing.Layers.Add("0_雙扇窗")
        objLayer.color = AcColor.acRed
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\" & "0_雙扇窗.dwg" & "\圖塊" & vbCr)
        End If
        '/設定作用執
    End Sub

    ''' <summary>
    ''' This is the same sequence as idDrawA33 with the layer and drawing 0_三扇窗. The layer name and
    ''' the .dwg file name must stay identical for the DesignCenter path to match.
    ''' </summary>
    Public Sub idDrawA35()
        '/                  三扇窗圖形
        On Error Resume Next

        idDrawAShow()

        idDrawGroup.idDrawGroupWindow()
        '/設定作用執
        Dim objLayer As AcadLayer
        objLayer = ThisDrawing.Layers.Add("0_三扇窗")
        objLayer.color = AcColor.acRed
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\" & "0_三扇窗.dwg" & "\圖塊" & vbCr)
        End If

        '/設定作用執
    End Sub

    ''' <summary>
    ''' This is the same sequence as idDrawA33 with the layer and drawing 0_四扇窗.
    ''' </summary>
    Public Sub idDrawA36()
        '/                  四扇窗圖形
        On Error Resume Next

        idDrawAShow()

        idDrawGroup.idDrawGroupWindow()
        '/設定作用執
        Dim objLayer As AcadLayer
        objLayer = ThisDrawing.Layers.Add("0_四扇窗")
        objLayer.color = AcColor.acRed
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\" & "0_四扇窗.dwg" & "\圖塊" & vbCr)
        End If
        '/設定作用執
    End Sub

    ''' <summary>
    ''' This is the same sequence as idDrawA33 with the layer and drawing 0_落地窗. Here the two setup
    ''' calls come with no blank line between them, but their order is unchanged.
    ''' </summary>
    Public Sub idDrawA37()
        '/                  落地窗圖形
        On Error Resume Next

        idDrawAShow()
        idDrawGroup.idDrawGroupWindow()
        '/設定作用執
        Dim objLayer As AcadLayer
        objLayer = ThisDrawing.Layers.Add("0_落地窗")
        objLayer.color = AcColor.acRed
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\" & "0_落地窗.dwg" & "\圖塊" & vbCr)
        End If
        '/設定作用執

        '/落地窗圖形
    End Sub

    ''' <summary>
    ''' This is the same sequence as idDrawA33 with the layer and drawing 0_鐵鋁窗.
    ''' </summary>
    Public Sub idDrawA38()
        '/                  鐵鋁窗圖形
        On Error Resume Next

        idDrawAShow()
        idDrawGroup.idDrawGroupWindow()
        '/設定作用執
        Dim objLayer As AcadLayer
        objLayer = ThisDrawing.Layers.Add("0_鐵鋁窗")
        objLayer.color = AcColor.acRed
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\" & "0_鐵鋁窗.dwg" & "\圖塊" & vbCr)
        End If
        '/設定作用執

        '/鐵鋁窗圖形
    End Sub

    ''' <summary>
    ''' This is the same sequence as idDrawA33 with the layer and drawing 0_窗戶.
    ''' </summary>
    Public Sub idDrawA39()
        '/                  窗戶圖形
        On Error Resume Next

        idDrawAShow()

        idDrawGroup.idDrawGroupWindow()
        '/設定作用執
        Dim objLayer As AcadLayer
        objLayer = ThisDrawing.Layers.Add("0_窗戶")
        objLayer.color = AcColor.acRed
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\" & "0_窗戶.dwg" & "\圖塊" & vbCr)
        End If
        '/設定作用執

        '/窗戶圖形
    End Sub

    ''' <summary>
    ''' The procedure makes sure the HIDDEN linetype exists and recolors two existing layers: 0_原拱樑
    ''' to index 14 and 0_拱柱 to red. It then makes 0_拱樑 current with the HIDDEN linetype. Unlike the
    ''' window procedures, it does not call idDrawGroup.idDrawGroupWindow.
    ''' </summary>
    Public Sub idDrawA40()
        '/                  拱樑圖形
        On Error Resume Next

        '/變數宣告
        Dim intI As Integer
        Dim strL As String
        Dim objLayer As AcadLayer
        '/變數宣告

        idDrawAShow()

        '/設定預設線型的作用執
        strL = ""
        ' The scan has no early exit, so strL ends as "HIDDEN" if any entry matches and stays
        ' empty otherwise. For example, a drawing holding only ByBlock, ByLayer and Continuous
        ' leaves strL as "", and that triggers the load below.
        For intI = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(intI).Name = "HIDDEN" Then
                strL = ThisDrawing.Linetypes.Item(intI).Name
            End If
        Next intI

        ' HIDDEN must be loaded before it is assigned to the layer further down. Otherwise that
        ' assignment fails under Resume Next and the layer keeps its previous linetype.
        If strL = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        ' Layers.Item raises when the name is missing. objLayer then keeps its earlier value,
        ' Nothing here, and the color assignment is skipped.
        objLayer = ThisDrawing.Layers.Item("0_原拱樑")
        objLayer.color = CType(14, AcColor)
        ' Clearing the reference makes a failed lookup of 0_拱柱 leave objLayer as Nothing. The red
        ' color is then skipped instead of being written onto 0_原拱樑.
        objLayer = Nothing
        objLayer = ThisDrawing.Layers.Item("0_拱柱")
        objLayer.color = AcColor.acRed
        objLayer = ThisDrawing.Layers.Add("0_拱樑")
        objLayer.color = AcColor.acRed
        objLayer.Linetype = "HIDDEN"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\" & "0_拱樑.dwg" & "\圖塊" & vbCr)
        End If
        '/設定作用執

        '拱樑圖形
    End Sub

    ''' <summary>
    ''' The companion 0_原拱柱 is recolored to index 14, and 0_拱柱 becomes the current layer in red.
    ''' idDrawA40 also sets 0_拱柱 to red, so the two procedures agree on that layer's color.
    ''' </summary>
    Public Sub idDrawA41()
        '/                  拱柱圖形
        On Error Resume Next

        '/變數宣告
        Dim objLayer As AcadLayer
        '/變數宣告

        idDrawAShow()

        '/設定作用執
        objLayer = ThisDrawing.Layers.Item("0_原拱柱")
        ' Index 14 has no named member in AcColor, so the integer is cast to the enum. The
        ' companion layer keeps this color while the layer added below becomes current.
        objLayer.color = CType(14, AcColor)

        objLayer = ThisDrawing.Layers.Add("0_拱柱")
        objLayer.color = AcColor.acRed
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\" & "0_拱柱.dwg" & "\圖塊" & vbCr)
        End If
        '/設定作用執

        '/拱柱圖形
    End Sub

    ''' <summary>
    ''' This is the same pattern as idDrawA41 for 0_原包柱 and 0_包柱. If the companion layer is missing,
    ''' only its recolor is skipped and the new layer is still set up.
    ''' </summary>
    Public Sub idDrawA42()
        '/                  包柱圖形
        On Error Resume Next

        '/變數宣告
        Dim objLayer As AcadLayer
        '/變數宣告

        idDrawAShow()

        '/設定作用執
        objLayer = ThisDrawing.Layers.Item("0_原包柱")
        ' This recolor is the only change made to the companion layer. Its on, freeze and linetype
        ' settings are left as they are.
        objLayer.color = CType(14, AcColor)

        objLayer = ThisDrawing.Layers.Add("0_包柱")
        objLayer.color = AcColor.acRed
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\" & "0_包柱.dwg" & "\圖塊" & vbCr)
        End If
        '/設定作用執

        '/包柱圖形

    End Sub

    ''' <summary>
    ''' This is the same pattern as idDrawA41 for 0_原玻璃磚 and 0_玻璃磚.
    ''' </summary>
    Public Sub idDrawA177()
        '/                  玻璃磚圖形
        On Error Resume Next

        '/變數宣告
        Dim objLayer As AcadLayer
        '/變數宣告

        idDrawAShow()

        '/設定作用執
        objLayer = ThisDrawing.Layers.Item("0_原玻璃磚")
        objLayer.color = CType(14, AcColor)

        objLayer = ThisDrawing.Layers.Add("0_玻璃磚")
        objLayer.color = AcColor.acRed
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\" & "0_玻璃磚.dwg" & "\圖塊" & vbCr)
        End If
        '/設定作用執

        '/玻璃磚圖形
    End Sub

    ''' <summary>
    ''' This is the same pattern as idDrawA41 for 0_原高玻璃 and 0_高玻璃. It sits beside idDrawA175 and
    ''' idDrawA176, which differ only in their names.
    ''' </summary>
    Public Sub idDrawA174()
        '/                  高玻璃圖形
        On Error Resume Next

        '/變數宣告
        Dim objLayer As AcadLayer
        '/變數宣告

        idDrawAShow()

        '/設定作用執
        objLayer = ThisDrawing.Layers.Item("0_原高玻璃")
        objLayer.color = CType(14, AcColor)

        objLayer = ThisDrawing.Layers.Add("0_高玻璃")
        objLayer.color = AcColor.acRed
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\" & "0_高玻璃.dwg" & "\圖塊" & vbCr)
        End If
        '/設定作用執

        '/高玻璃圖形
    End Sub

    ''' <summary>
    ''' This is the same pattern as idDrawA41 for 0_原中玻璃 and 0_中玻璃.
    ''' </summary>
    Public Sub idDrawA175()
        '/                  中玻璃圖形
        On Error Resume Next

        '/變數宣告
        Dim objLayer As AcadLayer
        '/變數宣告

        idDrawAShow()

        '/設定作用執
        objLayer = ThisDrawing.Layers.Item("0_原中玻璃")
        objLayer.color = CType(14, AcColor)

        objLayer = ThisDrawing.Layers.Add("0_中玻璃")
        objLayer.color = AcColor.acRed
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\" & "0_中玻璃.dwg" & "\圖塊" & vbCr)
        End If
        '/設定作用執

        '/中玻璃圖形
    End Sub

    ''' <summary>
    ''' This is the same pattern as idDrawA41 for 0_原矮玻璃 and 0_矮玻璃.
    ''' </summary>
    Public Sub idDrawA176()
        '/                  矮玻璃圖形
        On Error Resume Next

        '/變數宣告
        Dim objLayer As AcadLayer
        '/變數宣告

        idDrawAShow()

        '/設定作用執
        objLayer = ThisDrawing.Layers.Item("0_原矮玻璃")
        objLayer.color = CType(14, AcColor)

        objLayer = ThisDrawing.Layers.Add("0_矮玻璃")
        objLayer.color = AcColor.acRed
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\" & "0_矮玻璃.dwg" & "\圖塊" & vbCr)
        End If
        '/設定作用執

        '/矮玻璃圖形
    End Sub

    ''' <summary>
    ''' This is the same pattern as idDrawA41 for 0_原高壁面 and 0_高壁面. The two sibling procedures that
    ''' follow differ only in their names.
    ''' </summary>
    Public Sub idDrawA43()
        '/                  高壁面圖形
        On Error Resume Next

        '/變數宣告
        Dim objLayer As AcadLayer
        '/變數宣告

        idDrawAShow()

        '/設定作用執
        objLayer = ThisDrawing.Layers.Item("0_原高壁面")
        objLayer.color = CType(14, AcColor)

        objLayer = ThisDrawing.Layers.Add("0_高壁面")
        objLayer.color = AcColor.acRed
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\" & "0_高壁面.dwg" & "\圖塊" & vbCr)
        End If
        '/設定作用執

        '/高壁面圖形

    End Sub

    ''' <summary>
    ''' This is the same pattern as idDrawA41 for 0_原中壁面 and 0_中壁面.
    ''' </summary>
    Public Sub idDrawA44()
        '/                  中壁面圖形
        On Error Resume Next

        '/變數宣告
        Dim objLayer As AcadLayer
        '/變數宣告

        idDrawAShow()

        '/設定作用執
        objLayer = ThisDrawing.Layers.Item("0_原中壁面")
        objLayer.color = CType(14, AcColor)

        objLayer = ThisDrawing.Layers.Add("0_中壁面")
        objLayer.color = AcColor.acRed
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\" & "0_中壁面.dwg" & "\圖塊" & vbCr)
        End If
        '/設定作用執

        '/中壁面圖形
    End Sub

    ''' <summary>
    ''' This is the same pattern as idDrawA41 for 0_原矮壁面 and 0_矮壁面.
    ''' </summary>
    Public Sub idDrawA45()
        '/                  矮壁面圖形
        On Error Resume Next

        '/變數宣告
        Dim objLayer As AcadLayer
        '/變數宣告

        idDrawAShow()


        '/設定作用執
        objLayer = ThisDrawing.Layers.Item("0_原矮壁面")
        objLayer.color = CType(14, AcColor)

        objLayer = ThisDrawing.Layers.Add("0_矮壁面")
        objLayer.color = AcColor.acRed
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\" & "0_矮壁面.dwg" & "\圖塊" & vbCr)
        End If
        '/設定作用執

        '/矮壁面圖形
    End Sub

    ''' <summary>
    ''' This is the same sequence as idDrawA40 without its second recolor. It loads HIDDEN if
    ''' needed, recolors 0_原高線板 to index 14, and makes 0_高線板 current with the HIDDEN linetype.
    ''' </summary>
    Public Sub idDrawA46()
        '/                  高線板圖形
        On Error Resume Next

        '/變數宣告
        Dim intI As Integer
        Dim strL As String
        Dim objLayer As AcadLayer
        '/變數宣告

        idDrawAShow()

        '/設定預設線型的作用執
        strL = ""
        ' Names are compared with case-sensitive string equality. A linetype stored as "hidden"
        ' would not match, and Load would then be attempted anyway.
        For intI = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(intI).Name = "HIDDEN" Then
                strL = ThisDrawing.Linetypes.Item(intI).Name
            End If
        Next intI

        If strL = "" Then
            ' Loading reads the definition from this fixed .lin path. If the file cannot be read,
            ' the error is skipped and the HIDDEN assignment below fails the same way.
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        objLayer = ThisDrawing.Layers.Item("0_原高線板")
        objLayer.color = CType(14, AcColor)
        objLayer = ThisDrawing.Layers.Add("0_高線板")
        objLayer.color = AcColor.acRed
        ' The loaded linetype is applied here. This is why the lookup and load above must run
        ' first.
        objLayer.Linetype = "HIDDEN"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\" & "0_高線板.dwg" & "\圖塊" & vbCr)
        End If
        '/設定作用執

        '高線板圖形
    End Sub

    ''' <summary>
    ''' This is the same sequence as idDrawA46 for 0_原中線板 and 0_中線板, also on the HIDDEN linetype.
    ''' </summary>
    Public Sub idDrawA47()
        '/                  中線板圖形
        On Error Resume Next

        '/變數宣告
        Dim intI As Integer
        Dim strL As String
        Dim objLayer As AcadLayer
        '/變數宣告

        idDrawAShow()

        '/設定預設線型的作用執
        strL = ""
        ' The loop is repeated from idDrawA46 rather than shared, so any change to the lookup must
        ' be made in idDrawA40, idDrawA46 and here.
        For intI = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(intI).Name = "HIDDEN" Then
                strL = ThisDrawing.Linetypes.Item(intI).Name
            End If
        Next intI

        If strL = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        objLayer = ThisDrawing.Layers.Item("0_原中線板")
        objLayer.color = CType(14, AcColor)
        objLayer = ThisDrawing.Layers.Add("0_中線板")
        objLayer.color = AcColor.acRed
        objLayer.Linetype = "HIDDEN"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\" & "0_中線板.dwg" & "\圖塊" & vbCr)
        End If
        '/設定作用執

        '/中線板圖形
    End Sub

    ''' <summary>
    ''' This is the same pattern as idDrawA41 for 0_原矮線板 and 0_矮線板. Unlike the other two 線板
    ''' procedures, it uses CONTINUOUS, so no linetype load is needed; AutoCAD always defines
    ''' Continuous in every drawing.
    ''' </summary>
    Public Sub idDrawA48()
        '/                  矮線板圖形
        On Error Resume Next

        '/變數宣告
        Dim objLayer As AcadLayer
        '/變數宣告

        idDrawAShow()

        '/設定作用執
        objLayer = ThisDrawing.Layers.Item("0_原矮線板")
        objLayer.color = CType(14, AcColor)

        objLayer = ThisDrawing.Layers.Add("0_矮線板")
        objLayer.color = AcColor.acRed
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        If idDrawADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\" & "0_矮線板.dwg" & "\圖塊" & vbCr)
        End If
        '/設定作用執

        '/矮線板圖形
    End Sub

End Module
