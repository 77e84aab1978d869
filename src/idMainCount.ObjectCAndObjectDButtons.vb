' Each of these parameterless handlers switches the drawing onto a numbered counting layer and
' then opens the layer-naming dialog. Every handler has the same body. It calls idCountShow, adds
' a layer named from the shared prefix idCountActiveLayer plus the handler's own number, and gives
' that layer a fixed color index and the continuous linetype. It then switches the layer on, thaws
' it, makes it the drawing's active layer, and creates and shows a new idObjectLayerNameDia. Only
' the number suffix and the color differ, so adding a handler means copying one and changing those
' two values. State lives only in the drawing and in the shared idMainCount members ThisDrawing
' and idCountActiveLayer.
Option Explicit On
Imports System
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports System.Drawing
Imports System.Security
Imports System.Environment
Imports System.Math
Imports Autodesk.AutoCAD
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Colors

Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainCount

    ''' <summary>
    ''' Handler for suffix 69 with color index 66; it takes no arguments and returns nothing, so its
    ''' only effects are on the drawing and the dialog it opens.
    ''' </summary>
    Sub idZC69()
        ' Under Resume Next a failing statement is skipped and the next one runs, including an
        ' error raised inside idCountShow or the dialog constructor; nothing reports it, so a
        ' broken step shows only as a missing effect.
        On Error Resume Next

        ' Runs before the layer is touched, so whatever it sets up is in place before the active
        ' layer changes.
        idCountShow()

        ' The name is plain concatenation: with a prefix of "Cnt" this gives "Cnt69". If Add
        ' raises, idLayer stays Nothing, each assignment below fails and is skipped, the active
        ' layer is left as it was, and the dialog still opens.
        Dim idLayer As AcadLayer = idMainCount.ThisDrawing.Layers.Add(idMainCount.idCountActiveLayer & "69")
        ' The integer is cast straight to the AcColor enumeration, so any color index can be
        ' passed even where the enumeration has no named member for it.
        idLayer.color = CType(66, AcColor)
        ' CONTINUOUS is present in every AutoCAD drawing, so this assignment needs no linetype to
        ' be loaded first.
        idLayer.Linetype = "CONTINUOUS"
        ' An off layer can still be current, but objects drawn on it would not be visible, so the
        ' layer is switched on explicitly.
        idLayer.LayerOn = True
        ' AutoCAD refuses to make a frozen layer current, so thawing must come before the
        ' ActiveLayer assignment; otherwise that assignment would raise and be skipped silently.
        idLayer.Freeze = False
        ' From here on, new objects go onto this layer until something else changes the active
        ' layer.
        idMainCount.ThisDrawing.ActiveLayer = idLayer

        ' A new instance is created on each call, so no state carries over from a dialog opened by
        ' an earlier call.
        Dim idNewDia As New idObjectLayerNameDia
        idNewDia.Show()

    End Sub
    ''' <summary>
    ''' Same steps as idZC69, for suffix 70 with color index 86.
    ''' </summary>
    Sub idZC70()
        On Error Resume Next

        idCountShow()

        Dim idLayer As AcadLayer = idMainCount.ThisDrawing.Layers.Add(idMainCount.idCountActiveLayer & "70")
        idLayer.color = CType(86, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idMainCount.ThisDrawing.ActiveLayer = idLayer

        Dim idNewDia As New idObjectLayerNameDia
        idNewDia.Show()

    End Sub
    ''' <summary>
    ''' Suffix 71, color index 110; from here to idZC84 the color rises by ten per suffix.
    ''' </summary>
    Sub idZC71()
        On Error Resume Next

        idCountShow()

        Dim idLayer As AcadLayer = idMainCount.ThisDrawing.Layers.Add(idMainCount.idCountActiveLayer & "71")
        idLayer.color = CType(110, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idMainCount.ThisDrawing.ActiveLayer = idLayer

        Dim idNewDia As New idObjectLayerNameDia
        idNewDia.Show()

    End Sub
    ''' <summary>
    ''' Suffix 72, color index 120.
    ''' </summary>
    Sub idZC72()
        On Error Resume Next

        idCountShow()

        Dim idLayer As AcadLayer = idMainCount.ThisDrawing.Layers.Add(idMainCount.idCountActiveLayer & "72")
        idLayer.color = CType(120, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idMainCount.ThisDrawing.ActiveLayer = idLayer

        Dim idNewDia As New idObjectLayerNameDia
        idNewDia.Show()

    End Sub
    ''' <summary>
    ''' Suffix 73, color index 130.
    ''' </summary>
    Sub idZC73()
        On Error Resume Next

        idCountShow()

        Dim idLayer As AcadLayer = idMainCount.ThisDrawing.Layers.Add(idMainCount.idCountActiveLayer & "73")
        idLayer.color = CType(130, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idMainCount.ThisDrawing.ActiveLayer = idLayer

        Dim idNewDia As New idObjectLayerNameDia
        idNewDia.Show()

    End Sub
    ''' <summary>
    ''' Suffix 74, color index 140.
    ''' </summary>
    Sub idZC74()
        On Error Resume Next

        idCountShow()

        Dim idLayer As AcadLayer = idMainCount.ThisDrawing.Layers.Add(idMainCount.idCountActiveLayer & "74")
        idLayer.color = CType(140, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idMainCount.ThisDrawing.ActiveLayer = idLayer

        Dim idNewDia As New idObjectLayerNameDia
        idNewDia.Show()

    End Sub
    ''' <summary>
    ''' Suffix 75, color index 150; the trailing comments below match the steps of every other
    ''' handler.
    ''' </summary>
    Sub idZC75()
        On Error Resume Next

        idCountShow()

        Dim idLayer As AcadLayer = idMainCount.ThisDrawing.Layers.Add(idMainCount.idCountActiveLayer & "75")
        idLayer.color = CType(150, AcColor)   ' Give Color To Layer
        idLayer.Linetype = "CONTINUOUS"  ' Define Line Type For Layer
        idLayer.LayerOn = True           ' Make Layer Visiable On Screen
        idLayer.Freeze = False
        idMainCount.ThisDrawing.ActiveLayer = idLayer ' Make New Layer The Active Layer

        Dim idNewDia As New idObjectLayerNameDia
        idNewDia.Show()

    End Sub

    ''' <summary>
    ''' Suffix 76, color index 160.
    ''' </summary>
    Sub idZC76()
        On Error Resume Next

        idCountShow()

        Dim idLayer As AcadLayer = idMainCount.ThisDrawing.Layers.Add(idMainCount.idCountActiveLayer & "76")
        idLayer.color = CType(160, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idMainCount.ThisDrawing.ActiveLayer = idLayer

        Dim idNewDia As New idObjectLayerNameDia
        idNewDia.Show()

    End Sub
    ''' <summary>
    ''' Suffix 77, color index 170.
    ''' </summary>
    Sub idZC77()
        On Error Resume Next

        idCountShow()

        Dim idLayer As AcadLayer = idMainCount.ThisDrawing.Layers.Add(idMainCount.idCountActiveLayer & "77")
        idLayer.color = CType(170, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idMainCount.ThisDrawing.ActiveLayer = idLayer

        Dim idNewDia As New idObjectLayerNameDia
        idNewDia.Show()

    End Sub
    ''' <summary>
    ''' Suffix 78, color index 180.
    ''' </summary>
    Sub idZC78()
        On Error Resume Next

        idCountShow()

        Dim idLayer As AcadLayer = idMainCount.ThisDrawing.Layers.Add(idMainCount.idCountActiveLayer & "78")
        idLayer.color = CType(180, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idMainCount.ThisDrawing.ActiveLayer = idLayer

        Dim idNewDia As New idObjectLayerNameDia
        idNewDia.Show()

    End Sub
    ''' <summary>
    ''' Suffix 79, color index 190.
    ''' </summary>
    Sub idZC79()
        On Error Resume Next

        idCountShow()

        Dim idLayer As AcadLayer = idMainCount.ThisDrawing.Layers.Add(idMainCount.idCountActiveLayer & "79")
        idLayer.color = CType(190, AcColor)   ' Give Color To Layer
        idLayer.Linetype = "CONTINUOUS"  ' Define Line Type For Layer
        idLayer.LayerOn = True           ' Make Layer Visiable On Screen
        idLayer.Freeze = False
        idMainCount.ThisDrawing.ActiveLayer = idLayer ' Make New Layer The Active Layer

        Dim idNewDia As New idObjectLayerNameDia
        idNewDia.Show()

    End Sub

    ''' <summary>
    ''' Suffix 80, color index 200.
    ''' </summary>
    Sub idZC80()
        On Error Resume Next

        idCountShow()

        Dim idLayer As AcadLayer = idMainCount.ThisDrawing.Layers.Add(idMainCount.idCountActiveLayer & "80")
        idLayer.color = CType(200, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idMainCount.ThisDrawing.ActiveLayer = idLayer

        Dim idNewDia As New idObjectLayerNameDia
        idNewDia.Show()

    End Sub
    ''' <summary>
    ''' Suffix 81, color index 210.
    ''' </summary>
    Sub idZC81()
        On Error Resume Next

        idCountShow()

        Dim idLayer As AcadLayer = idMainCount.ThisDrawing.Layers.Add(idMainCount.idCountActiveLayer & "81")
        idLayer.color = CType(210, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idMainCount.ThisDrawing.ActiveLayer = idLayer

        Dim idNewDia As New idObjectLayerNameDia
        idNewDia.Show()

    End Sub
    ''' <summary>
    ''' Suffix 82, color index 220.
    ''' </summary>
    Sub idZC82()
        On Error Resume Next

        idCountShow()

        Dim idLayer As AcadLayer = idMainCount.ThisDrawing.Layers.Add(idMainCount.idCountActiveLayer & "82")
        idLayer.color = CType(220, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idMainCount.ThisDrawing.ActiveLayer = idLayer

        Dim idNewDia As New idObjectLayerNameDia
        idNewDia.Show()

    End Sub
    ''' <summary>
    ''' Suffix 83, color index 230.
    ''' </summary>
    Sub idZC83()
        On Error Resume Next

        idCountShow()

        Dim idLayer As AcadLayer = idMainCount.ThisDrawing.Layers.Add(idMainCount.idCountActiveLayer & "83")
        idLayer.color = CType(230, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idMainCount.ThisDrawing.ActiveLayer = idLayer

        Dim idNewDia As New idObjectLayerNameDia
        idNewDia.Show()

    End Sub
    ''' <summary>
    ''' Suffix 84, color index 240, the highest index used in this module.
    ''' </summary>
    Sub idZC84()
        On Error Resume Next

        idCountShow()

        Dim idLayer As AcadLayer = idMainCount.ThisDrawing.Layers.Add(idMainCount.idCountActiveLayer & "84")
        idLayer.color = CType(240, AcColor)   ' Give Color To Layer
        idLayer.Linetype = "CONTINUOUS"  ' Define Line Type For Layer
        idLayer.LayerOn = True           ' Make Layer Visiable On Screen
        idLayer.Freeze = False
        idMainCount.ThisDrawing.ActiveLayer = idLayer ' Make New Layer The Active Layer

        Dim idNewDia As New idObjectLayerNameDia
        idNewDia.Show()

    End Sub
    ''' <summary>
    ''' Suffix 85 breaks the rising run and drops to color index 14; up to idZC88 the index grows by
    ''' twenty per suffix.
    ''' </summary>
    Sub idZC85()
        On Error Resume Next

        idCountShow()

        Dim idLayer As AcadLayer = idMainCount.ThisDrawing.Layers.Add(idMainCount.idCountActiveLayer & "85")
        idLayer.color = CType(14, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idMainCount.ThisDrawing.ActiveLayer = idLayer

        Dim idNewDia As New idObjectLayerNameDia
        idNewDia.Show()

    End Sub
    ''' <summary>
    ''' Suffix 86, color index 34.
    ''' </summary>
    Sub idZC86()
        On Error Resume Next

        idCountShow()

        Dim idLayer As AcadLayer = idMainCount.ThisDrawing.Layers.Add(idMainCount.idCountActiveLayer & "86")
        idLayer.color = CType(34, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idMainCount.ThisDrawing.ActiveLayer = idLayer

        Dim idNewDia As New idObjectLayerNameDia
        idNewDia.Show()

    End Sub
    ''' <summary>
    ''' Suffix 87, color index 54.
    ''' </summary>
    Sub idZC87()
        On Error Resume Next

        idCountShow()

        Dim idLayer As AcadLayer = idMainCount.ThisDrawing.Layers.Add(idMainCount.idCountActiveLayer & "87")
        idLayer.color = CType(54, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idMainCount.ThisDrawing.ActiveLayer = idLayer

        Dim idNewDia As New idObjectLayerNameDia
        idNewDia.Show()

    End Sub
    ''' <summary>
    ''' Suffix 88, color index 74.
    ''' </summary>
    Sub idZC88()
        On Error Resume Next

        idCountShow()

        Dim idLayer As AcadLayer = idMainCount.ThisDrawing.Layers.Add(idMainCount.idCountActiveLayer & "88")
        idLayer.color = CType(74, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idMainCount.ThisDrawing.ActiveLayer = idLayer

        Dim idNewDia As New idObjectLayerNameDia
        idNewDia.Show()

    End Sub
    ''' <summary>
    ''' Suffix 89 jumps to color index 194.
    ''' </summary>
    Sub idZC89()
        On Error Resume Next

        idCountShow()

        Dim idLayer As AcadLayer = idMainCount.ThisDrawing.Layers.Add(idMainCount.idCountActiveLayer & "89")
        idLayer.color = CType(194, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idMainCount.ThisDrawing.ActiveLayer = idLayer

        Dim idNewDia As New idObjectLayerNameDia
        idNewDia.Show()

    End Sub
    ''' <summary>
    ''' Suffix 90, color index 214.
    ''' </summary>
    Sub idZC90()
        On Error Resume Next

        idCountShow()

        Dim idLayer As AcadLayer = idMainCount.ThisDrawing.Layers.Add(idMainCount.idCountActiveLayer & "90")
        idLayer.color = CType(214, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idMainCount.ThisDrawing.ActiveLayer = idLayer

        Dim idNewDia As New idObjectLayerNameDia
        idNewDia.Show()

    End Sub
    ''' <summary>
    ''' Suffix 91 starts a run of multiples of ten from color index 10.
    ''' </summary>
    Sub idZC91()
        On Error Resume Next

        idCountShow()

        Dim idLayer As AcadLayer = idMainCount.ThisDrawing.Layers.Add(idMainCount.idCountActiveLayer & "91")
        idLayer.color = CType(10, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idMainCount.ThisDrawing.ActiveLayer = idLayer

        Dim idNewDia As New idObjectLayerNameDia
        idNewDia.Show()

    End Sub
    ''' <summary>
    ''' Suffix 92, color index 20.
    ''' </summary>
    Sub idZC92()
        On Error Resume Next

        idCountShow()

        Dim idLayer As AcadLayer = idMainCount.ThisDrawing.Layers.Add(idMainCount.idCountActiveLayer & "92")
        idLayer.color = CType(20, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idMainCount.ThisDrawing.ActiveLayer = idLayer

        Dim idNewDia As New idObjectLayerNameDia
        idNewDia.Show()

    End Sub
    ''' <summary>
    ''' Suffix 93, color index 30.
    ''' </summary>
    Sub idZC93()
        On Error Resume Next

        idCountShow()

        Dim idLayer As AcadLayer = idMainCount.ThisDrawing.Layers.Add(idMainCount.idCountActiveLayer & "93")
        idLayer.color = CType(30, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idMainCount.ThisDrawing.ActiveLayer = idLayer

        Dim idNewDia As New idObjectLayerNameDia
        idNewDia.Show()

    End Sub
    ''' <summary>
    ''' Suffix 94, color index 40.
    ''' </summary>
    Sub idZC94()
        On Error Resume Next

        idCountShow()

        Dim idLayer As AcadLayer = idMainCount.ThisDrawing.Layers.Add(idMainCount.idCountActiveLayer & "94")
        idLayer.color = CType(40, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idMainCount.ThisDrawing.ActiveLayer = idLayer

        Dim idNewDia As New idObjectLayerNameDia
        idNewDia.Show()

    End Sub
    ''' <summary>
    ''' Suffix 95, color index 50.
    ''' </summary>
    Sub idZC95()
        On Error Resume Next

        idCountShow()

        Dim idLayer As AcadLayer = idMainCount.ThisDrawing.Layers.Add(idMainCount.idCountActiveLayer & "95")
        idLayer.color = CType(50, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idMainCount.ThisDrawing.ActiveLayer = idLayer

        Dim idNewDia As New idObjectLayerNameDia
        idNewDia.Show()

    End Sub
    ''' <summary>
    ''' Suffix 96, color index 60.
    ''' </summary>
    Sub idZC96()
        On Error Resume Next

        idCountShow()

        Dim idLayer As AcadLayer = idMainCount.ThisDrawing.Layers.Add(idMainCount.idCountActiveLayer & "96")
        idLayer.color = CType(60, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idMainCount.ThisDrawing.ActiveLayer = idLayer

        Dim idNewDia As New idObjectLayerNameDia
        idNewDia.Show()

    End Sub
    ''' <summary>
    ''' Suffix 97, color index 70.
    ''' </summary>
    Sub idZC97()
        On Error Resume Next

        idCountShow()

        Dim idLayer As AcadLayer = idMainCount.ThisDrawing.Layers.Add(idMainCount.idCountActiveLayer & "97")
        idLayer.color = CType(70, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idMainCount.ThisDrawing.ActiveLayer = idLayer

        Dim idNewDia As New idObjectLayerNameDia
        idNewDia.Show()

    End Sub
    ''' <summary>
    ''' Suffix 98 skips 80 and uses color index 90.
    ''' </summary>
    Sub idZC98()
        On Error Resume Next

        idCountShow()

        Dim idLayer As AcadLayer = idMainCount.ThisDrawing.Layers.Add(idMainCount.idCountActiveLayer & "98")
        idLayer.color = CType(90, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idMainCount.ThisDrawing.ActiveLayer = idLayer

        Dim idNewDia As New idObjectLayerNameDia
        idNewDia.Show()

    End Sub
    ''' <summary>
    ''' Suffix 99 reuses color index 66 from idZC69, so layers ending in 69 and 99 display in the
    ''' same color and differ only by name.
    ''' </summary>
    Sub idZC99()
        On Error Resume Next

        idCountShow()

        Dim idLayer As AcadLayer = idMainCount.ThisDrawing.Layers.Add(idMainCount.idCountActiveLayer & "99")
        idLayer.color = CType(66, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idMainCount.ThisDrawing.ActiveLayer = idLayer

        Dim idNewDia As New idObjectLayerNameDia
        idNewDia.Show()

    End Sub
    ''' <summary>
    ''' Suffix 100 reuses color index 86 from idZC70; the three-digit suffix is appended the same
    ''' way, for example "Cnt100".
    ''' </summary>
    Sub idZC100()
        On Error Resume Next

        idCountShow()

        Dim idLayer As AcadLayer = idMainCount.ThisDrawing.Layers.Add(idMainCount.idCountActiveLayer & "100")
        idLayer.color = CType(86, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idMainCount.ThisDrawing.ActiveLayer = idLayer

        Dim idNewDia As New idObjectLayerNameDia
        idNewDia.Show()

    End Sub
    ''' <summary>
    ''' Suffix 101 reuses color index 110 from idZC71; it is the last handler in this module, and a
    ''' further one would follow the same copy-and-change pattern.
    ''' </summary>
    Sub idZC101()
        On Error Resume Next

        idCountShow()

        Dim idLayer As AcadLayer = idMainCount.ThisDrawing.Layers.Add(idMainCount.idCountActiveLayer & "101")
        idLayer.color = CType(110, AcColor)
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        idMainCount.ThisDrawing.ActiveLayer = idLayer

        Dim idNewDia As New idObjectLayerNameDia
        idNewDia.Show()

    End Sub

End Module
