' Each public routine here sets up one named drawing layer and makes it current. It switches the
' drawing to model space, adds the layer, colors it red, gives it a linetype, turns it on, thaws
' it, and finally makes it the active layer so that later drawing lands on it. The routines share
' no state beyond the drawing they all act on, and none calls another, so each can be run alone
' and in any order. Three of them first check that a non-continuous linetype is present and load
' it from a fixed linetype file when it is absent, since a layer can only take a linetype the
' drawing already holds. Every routine runs under On Error Resume Next, so a failing step is
' passed over and the remaining steps still run.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainExchangeLayers

    Public Sub idXLayerA157()
        ' Because errors are passed over, a failed Add leaves Mylayer as Nothing; each property
        ' set below then fails and is skipped, and the active layer stays as it was.
        On Error Resume Next
        ' Model space is set before any layer work, so the routine leaves the user in model space
        ' even if a layout was active when it was called.
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Mylayer As AcadLayer
        ' The layer object that Add returns is held in Mylayer, and every later setting and the
        ' final ActiveLayer assignment go through that one reference.
        Mylayer = ThisDrawing.Layers.Add("A_標註尺寸")
        ' Every routine in this module uses the same red color, so these layers differ only by
        ' name and, for three of them, by linetype.
        Mylayer.color = AcColor.acRed
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        ' The layer is thawed before it is made current because AutoCAD will not make a frozen
        ' layer the current one; if it stayed frozen, the ActiveLayer assignment would fail and be
        ' skipped without notice.
        Mylayer.Freeze = False
        ' The layer is made current last, after its color, linetype and visibility are already
        ' set.
        ThisDrawing.ActiveLayer = Mylayer
    End Sub
    Public Sub idXLayerA158()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Mylayer As AcadLayer
        ' The steps are the same as in idXLayerA157; among the routines that use CONTINUOUS, the
        ' string passed to Add is the only difference.
        Mylayer = ThisDrawing.Layers.Add("A_文字說明")
        Mylayer.color = AcColor.acRed
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
    End Sub
    Public Sub idXLayerA159()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim intI As Integer
        Dim strL As String = ""
        ' This scans the drawing's linetypes by index from 0 to Count - 1. If the collection is
        ' empty, the body never runs and strL stays empty, which triggers the load below. The loop
        ' keeps scanning after a match, but a match only ever writes the same name again.
        For intI = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(intI).Name = "DIVIDE2" Then
                strL = ThisDrawing.Linetypes.Item(intI).Name
            End If
        Next
        ' The load runs only when the scan found nothing, because loading a linetype the drawing
        ' already has raises an error. If the fixed file or its DIVIDE2 entry cannot be read, that
        ' error is passed over, the linetype assignment below also fails, and the layer keeps
        ' whatever linetype it had.
        If strL = "" Then ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim MyNewLayer As AcadLayer
        MyNewLayer = ThisDrawing.Layers.Add("A_詳大樣框")
        MyNewLayer.color = AcColor.acRed
        ' This name must match the one ensured above, since a layer cannot take a linetype the
        ' drawing does not hold.
        MyNewLayer.Linetype = "DIVIDE2"
        MyNewLayer.LayerOn = True
        MyNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = MyNewLayer
    End Sub
    Public Sub idXLayerA160()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Mylayer As AcadLayer
        Mylayer = ThisDrawing.Layers.Add("A_圖例說明")
        Mylayer.color = AcColor.acRed
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
    End Sub
    Public Sub idXLayerA169()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Mylayer As AcadLayer
        ' The prefix before the underscore is part of the literal layer name, so any code that
        ' targets this layer must pass the full string, prefix included.
        Mylayer = ThisDrawing.Layers.Add("0_地材分界線")
        Mylayer.color = AcColor.acRed
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
    End Sub
    Public Sub idXLayerA170()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim intI As Integer
        Dim strL As String = ""
        For intI = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(intI).Name = "DIVIDE2" Then
                strL = ThisDrawing.Linetypes.Item(intI).Name
            End If
        Next
        ' This repeats the load-if-absent check from idXLayerA159. Whichever of the two runs first
        ' loads DIVIDE2; the other then finds it in the scan and skips the load.
        If strL = "" Then ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim MyNewLayer As AcadLayer
        MyNewLayer = ThisDrawing.Layers.Add("0_空間分界線")
        MyNewLayer.color = AcColor.acRed
        MyNewLayer.Linetype = "DIVIDE2"
        MyNewLayer.LayerOn = True
        MyNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = MyNewLayer
    End Sub
    Public Sub idXLayerB1()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Mylayer As AcadLayer
        Mylayer = ThisDrawing.Layers.Add("0_可見樑")
        Mylayer.color = AcColor.acRed
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
    End Sub
    Public Sub idXLayerB2()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim intI As Integer
        Dim strL As String = ""
        For intI = 0 To ThisDrawing.Linetypes.Count - 1
            ' The single-line If behaves the same as the block form in the DIVIDE2 routines; here
            ' the scan looks for HIDDEN instead.
            If ThisDrawing.Linetypes.Item(intI).Name = "HIDDEN" Then strL = ThisDrawing.Linetypes.Item(intI).Name
        Next
        ' HIDDEN comes from the same fixed linetype file as DIVIDE2, so all three linetype-loading
        ' routines depend on that one file being present.
        If strL = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim MyNewLayer As AcadLayer
        MyNewLayer = ThisDrawing.Layers.Add("0_隱藏樑")
        MyNewLayer.color = AcColor.acRed
        ' If HIDDEN could neither be found nor loaded, this assignment fails silently, and the
        ' layer is still turned on, thawed and made current.
        MyNewLayer.Linetype = "HIDDEN"
        MyNewLayer.LayerOn = True
        MyNewLayer.Freeze = False
        ThisDrawing.ActiveLayer = MyNewLayer
    End Sub
    Public Sub idXLayerB3()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Mylayer As AcadLayer
        Mylayer = ThisDrawing.Layers.Add("0_天花屋簷")
        Mylayer.color = AcColor.acRed
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
    End Sub
    Public Sub idXLayerB4()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Mylayer As AcadLayer
        Mylayer = ThisDrawing.Layers.Add("0_遮雨棚")
        Mylayer.color = AcColor.acRed
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
    End Sub
    Public Sub idXLayerB5()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Mylayer As AcadLayer
        ' Like the other continuous-line routines, this one never checks whether CONTINUOUS is
        ' present; it relies on the drawing already holding that linetype.
        Mylayer = ThisDrawing.Layers.Add("0_造型天花")
        Mylayer.color = AcColor.acRed
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
    End Sub
    Public Sub idXLayerB6()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Mylayer As AcadLayer
        Mylayer = ThisDrawing.Layers.Add("0_暗架天花")
        Mylayer.color = AcColor.acRed
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
    End Sub
    Public Sub idXLayerB7()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Mylayer As AcadLayer
        Mylayer = ThisDrawing.Layers.Add("0_明架天花")
        Mylayer.color = AcColor.acRed
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
    End Sub
    Public Sub idXLayerB8()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Mylayer As AcadLayer
        Mylayer = ThisDrawing.Layers.Add("0_光溝天花")
        Mylayer.color = AcColor.acRed
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
    End Sub
    Public Sub idXLayerB9()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Mylayer As AcadLayer
        Mylayer = ThisDrawing.Layers.Add("0_包樑天花")
        Mylayer.color = AcColor.acRed
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
    End Sub
    Public Sub idXLayerB10()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Mylayer As AcadLayer
        ' After this routine runs, the active layer is this one until another routine or the user
        ' changes it, so new entities go on this layer.
        Mylayer = ThisDrawing.Layers.Add("0_天花線板")
        Mylayer.color = AcColor.acRed
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
    End Sub
    Public Sub idXLayerB11()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Mylayer As AcadLayer
        Mylayer = ThisDrawing.Layers.Add("0_天井窗")
        Mylayer.color = AcColor.acRed
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
    End Sub
    Public Sub idXLayerB12()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Mylayer As AcadLayer
        Mylayer = ThisDrawing.Layers.Add("0_窗帘盒")
        Mylayer.color = AcColor.acRed
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
    End Sub
    Public Sub idXLayerB13()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Mylayer As AcadLayer
        ' The layer is made current even if it held no objects before, so calling this routine is
        ' enough to start drawing on the layer.
        Mylayer = ThisDrawing.Layers.Add("0_維修孔")
        Mylayer.color = AcColor.acRed
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
    End Sub
    Public Sub idXLayerB14()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Mylayer As AcadLayer
        Mylayer = ThisDrawing.Layers.Add("0_門扇上框")
        Mylayer.color = AcColor.acRed
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
    End Sub
    Public Sub idXLayerB15()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Mylayer As AcadLayer
        ' This is the first of two routines whose layer names begin with B_; apart from that name
        ' string, they match the continuous-line routines above.
        Mylayer = ThisDrawing.Layers.Add("B_天花衛浴設備")
        Mylayer.color = AcColor.acRed
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
    End Sub
    Public Sub idXLayerB16()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Mylayer As AcadLayer
        Mylayer = ThisDrawing.Layers.Add("B_天花廚具設備")
        Mylayer.color = AcColor.acRed
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
    End Sub
    Public Sub idXLayerB17()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Mylayer As AcadLayer
        ' From here to the end of the module, five routines target layers whose names begin with
        ' G_, and these five differ from each other only in that name.
        Mylayer = ThisDrawing.Layers.Add("G_吊式燈")
        Mylayer.color = AcColor.acRed
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
    End Sub
    Public Sub idXLayerB18()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Mylayer As AcadLayer
        Mylayer = ThisDrawing.Layers.Add("G_嵌入燈")
        Mylayer.color = AcColor.acRed
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
    End Sub
    Public Sub idXLayerB19()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Mylayer As AcadLayer
        Mylayer = ThisDrawing.Layers.Add("G_吸頂燈")
        Mylayer.color = AcColor.acRed
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
    End Sub
    Public Sub idXLayerB20()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Mylayer As AcadLayer
        Mylayer = ThisDrawing.Layers.Add("G_軌道燈")
        Mylayer.color = AcColor.acRed
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
    End Sub
    Public Sub idXLayerB21()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim Mylayer As AcadLayer
        ' Like every routine here, this one ends with its layer current, so running several
        ' routines in a row leaves only the last one's layer active.
        Mylayer = ThisDrawing.Layers.Add("G_OA燈")
        Mylayer.color = AcColor.acRed
        Mylayer.Linetype = "CONTINUOUS"
        Mylayer.LayerOn = True
        Mylayer.Freeze = False
        ThisDrawing.ActiveLayer = Mylayer
    End Sub
End Module
