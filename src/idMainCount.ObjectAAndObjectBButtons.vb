' Each public routine here, idZC03 through idZC35, runs the same fixed sequence. It calls
' idCountShow, then adds a layer named idCountActiveLayer plus the routine's two-digit suffix and
' gives that layer a fixed color index, the CONTINUOUS linetype, on and thawed. It then makes the
' layer the drawing's active layer and shows a new idObjectLayerNameDia. The routines share no
' state with each other; all of them read the module-level ThisDrawing and idCountActiveLayer,
' which must be usable before any of them runs. Only the suffix and the color number differ, and
' some colors repeat, so layers 03 and 33 get the same index 30.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Internal
Imports System.Runtime.InteropServices
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports System.Math
Imports System.Reflection

Partial Module idMainCount

#Region "Layer"
#Region "Usual used in calculation of layers"

#End Region
#End Region

#Region "Sub control LayerDynamic"
    ''' <summary>
    ''' Template for every routine below: with a prefix P held in idCountActiveLayer, this one works
    ''' on layer P03 with color index 30. The later routines differ only in those two values.
    ''' </summary>
    Public Sub idZC03()
        ' Resume Next skips any failing statement and continues. If Layers.Add fails,
        ' idActveLayerCreate stays Nothing, each property set below fails silently, ActiveLayer is
        ' left unchanged, and the dialog still opens. No error ever reaches the caller.
        On Error Resume Next
        ' Runs before any layer work, so its effect happens even when the layer steps below fail.
        idCountShow()
        ' The name is plain string concatenation with no separator. A prefix "P" gives "P03", so
        ' the suffix must stay two digits to match the routine number.
        Dim idActveLayerCreate As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "03")
        ' Integer color on the layer, read as an AutoCAD color index. It is set on every call, so
        ' a layer that already carries a different color gets this one again.
        idActveLayerCreate.color = 30
        idActveLayerCreate.Linetype = "CONTINUOUS"
        idActveLayerCreate.LayerOn = True
        ' Thawing comes before the ActiveLayer assignment because AutoCAD will not make a frozen
        ' layer current. If these two steps were swapped, a frozen layer would be left as it was
        ' and the active layer would not change.
        idActveLayerCreate.Freeze = False
        ' From here on, new entities drawn in ThisDrawing go on this layer until something else
        ' changes ActiveLayer.
        ThisDrawing.ActiveLayer = idActveLayerCreate

        ' Each call builds a fresh dialog instance. By the time it is shown, the new layer is
        ' already the active one.
        Dim idLayersV2 As New idObjectLayerNameDia
        idLayersV2.Show()

    End Sub

    ''' <summary>
    ''' Same sequence as idZC03, for suffix 04 with color index 40, so far the color is the suffix
    ''' times ten.
    ''' </summary>
    Public Sub idZC04()
        On Error Resume Next
        idCountShow()
        Dim idActveLayerCreate As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "04")
        idActveLayerCreate.color = 40
        idActveLayerCreate.Linetype = "CONTINUOUS"
        idActveLayerCreate.LayerOn = True
        idActveLayerCreate.Freeze = False
        ThisDrawing.ActiveLayer = idActveLayerCreate

        Dim idLayersV2 As New idObjectLayerNameDia
        idLayersV2.Show()

    End Sub

    ''' <summary>
    ''' Suffix 05 with color 50, still following the suffix-times-ten rule.
    ''' </summary>
    Public Sub idZC05()
        On Error Resume Next
        idCountShow()
        Dim idActveLayerCreate As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "05")
        idActveLayerCreate.color = 50
        idActveLayerCreate.Linetype = "CONTINUOUS"
        idActveLayerCreate.LayerOn = True
        idActveLayerCreate.Freeze = False
        ThisDrawing.ActiveLayer = idActveLayerCreate

        Dim idLayersV2 As New idObjectLayerNameDia
        idLayersV2.Show()

    End Sub

    ''' <summary>
    ''' Suffix 06 with color 60.
    ''' </summary>
    Public Sub idZC06()
        On Error Resume Next
        idCountShow()
        Dim idActveLayerCreate As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "06")
        idActveLayerCreate.color = 60
        idActveLayerCreate.Linetype = "CONTINUOUS"
        idActveLayerCreate.LayerOn = True
        idActveLayerCreate.Freeze = False
        ThisDrawing.ActiveLayer = idActveLayerCreate

        Dim idLayersV2 As New idObjectLayerNameDia
        idLayersV2.Show()

    End Sub

    ''' <summary>
    ''' Suffix 07 with color 70, the last value of the first run where color equals suffix times
    ''' ten.
    ''' </summary>
    Public Sub idZC07()
        On Error Resume Next
        idCountShow()
        Dim idActveLayerCreate As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "07")
        idActveLayerCreate.color = 70
        idActveLayerCreate.Linetype = "CONTINUOUS"
        idActveLayerCreate.LayerOn = True
        idActveLayerCreate.Freeze = False
        ThisDrawing.ActiveLayer = idActveLayerCreate

        Dim idLayersV2 As New idObjectLayerNameDia
        idLayersV2.Show()

    End Sub

    ''' <summary>
    ''' Suffix 08 breaks the pattern: it uses color 90, not 80, so no routine here assigns 80.
    ''' </summary>
    Public Sub idZC08()
        On Error Resume Next
        idCountShow()
        Dim idActveLayerCreate As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "08")
        idActveLayerCreate.color = 90
        idActveLayerCreate.Linetype = "CONTINUOUS"
        idActveLayerCreate.LayerOn = True
        idActveLayerCreate.Freeze = False
        ThisDrawing.ActiveLayer = idActveLayerCreate

        Dim idLayersV2 As New idObjectLayerNameDia
        idLayersV2.Show()

    End Sub

    ''' <summary>
    ''' Suffix 09 uses color 66, outside both the times-ten run and the later values.
    ''' </summary>
    Public Sub idZC09()
        On Error Resume Next
        idCountShow()
        Dim idActveLayerCreate As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "09")
        idActveLayerCreate.color = 66
        idActveLayerCreate.Linetype = "CONTINUOUS"
        idActveLayerCreate.LayerOn = True
        idActveLayerCreate.Freeze = False
        ThisDrawing.ActiveLayer = idActveLayerCreate

        Dim idLayersV2 As New idObjectLayerNameDia
        idLayersV2.Show()

    End Sub

    ''' <summary>
    ''' Suffix 10 uses color 86, also off the times-ten pattern.
    ''' </summary>
    Public Sub idZC10()
        On Error Resume Next
        idCountShow()
        Dim idActveLayerCreate As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "10")
        idActveLayerCreate.color = 86
        idActveLayerCreate.Linetype = "CONTINUOUS"
        idActveLayerCreate.LayerOn = True
        idActveLayerCreate.Freeze = False
        ThisDrawing.ActiveLayer = idActveLayerCreate

        Dim idLayersV2 As New idObjectLayerNameDia
        idLayersV2.Show()

    End Sub

    ''' <summary>
    ''' Suffix 11 uses color 110, and the times-ten rule holds again from here through suffix 24.
    ''' </summary>
    Public Sub idZC11()
        On Error Resume Next
        idCountShow()
        Dim idActveLayerCreate As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "11")
        idActveLayerCreate.color = 110
        idActveLayerCreate.Linetype = "CONTINUOUS"
        idActveLayerCreate.LayerOn = True
        idActveLayerCreate.Freeze = False
        ThisDrawing.ActiveLayer = idActveLayerCreate

        Dim idLayersV2 As New idObjectLayerNameDia
        idLayersV2.Show()

    End Sub

    ''' <summary>
    ''' Suffix 12 with color 120.
    ''' </summary>
    Public Sub idZC12()
        On Error Resume Next
        idCountShow()
        Dim idActveLayerCreate As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "12")
        idActveLayerCreate.color = 120
        idActveLayerCreate.Linetype = "CONTINUOUS"
        idActveLayerCreate.LayerOn = True
        idActveLayerCreate.Freeze = False
        ThisDrawing.ActiveLayer = idActveLayerCreate

        Dim idLayersV2 As New idObjectLayerNameDia
        idLayersV2.Show()

    End Sub

    ''' <summary>
    ''' Suffix 13 with color 130.
    ''' </summary>
    Public Sub idZC13()
        On Error Resume Next
        idCountShow()
        Dim idActveLayerCreate As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "13")
        idActveLayerCreate.color = 130
        idActveLayerCreate.Linetype = "CONTINUOUS"
        idActveLayerCreate.LayerOn = True
        idActveLayerCreate.Freeze = False
        ThisDrawing.ActiveLayer = idActveLayerCreate

        Dim idLayersV2 As New idObjectLayerNameDia
        idLayersV2.Show()

    End Sub

    ''' <summary>
    ''' Suffix 14 with color 140.
    ''' </summary>
    Public Sub idZC14()
        On Error Resume Next
        idCountShow()
        Dim idActveLayerCreate As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "14")
        idActveLayerCreate.color = 140
        idActveLayerCreate.Linetype = "CONTINUOUS"
        idActveLayerCreate.LayerOn = True
        idActveLayerCreate.Freeze = False
        ThisDrawing.ActiveLayer = idActveLayerCreate

        Dim idLayersV2 As New idObjectLayerNameDia
        idLayersV2.Show()

    End Sub

    ''' <summary>
    ''' Suffix 15 with color 150.
    ''' </summary>
    Public Sub idZC15()
        On Error Resume Next
        idCountShow()
        Dim idActveLayerCreate As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "15")
        idActveLayerCreate.color = 150
        idActveLayerCreate.Linetype = "CONTINUOUS"
        idActveLayerCreate.LayerOn = True
        idActveLayerCreate.Freeze = False
        ThisDrawing.ActiveLayer = idActveLayerCreate

        Dim idLayersV2 As New idObjectLayerNameDia
        idLayersV2.Show()

    End Sub

    ''' <summary>
    ''' Suffix 16 with color 160.
    ''' </summary>
    Public Sub idZC16()
        On Error Resume Next
        idCountShow()
        Dim idActveLayerCreate As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "16")
        idActveLayerCreate.color = 160
        idActveLayerCreate.Linetype = "CONTINUOUS"
        idActveLayerCreate.LayerOn = True
        idActveLayerCreate.Freeze = False
        ThisDrawing.ActiveLayer = idActveLayerCreate

        Dim idLayersV2 As New idObjectLayerNameDia
        idLayersV2.Show()

    End Sub

    ''' <summary>
    ''' Suffix 17 with color 170.
    ''' </summary>
    Public Sub idZC17()
        On Error Resume Next
        idCountShow()
        Dim idActveLayerCreate As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "17")
        idActveLayerCreate.color = 170
        idActveLayerCreate.Linetype = "CONTINUOUS"
        idActveLayerCreate.LayerOn = True
        idActveLayerCreate.Freeze = False
        ThisDrawing.ActiveLayer = idActveLayerCreate

        Dim idLayersV2 As New idObjectLayerNameDia
        idLayersV2.Show()

    End Sub

    ''' <summary>
    ''' Suffix 18 with color 180.
    ''' </summary>
    Public Sub idZC18()
        On Error Resume Next
        idCountShow()
        Dim idActveLayerCreate As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "18")
        idActveLayerCreate.color = 180
        idActveLayerCreate.Linetype = "CONTINUOUS"
        idActveLayerCreate.LayerOn = True
        idActveLayerCreate.Freeze = False
        ThisDrawing.ActiveLayer = idActveLayerCreate

        Dim idLayersV2 As New idObjectLayerNameDia
        idLayersV2.Show()

    End Sub

    ''' <summary>
    ''' Suffix 19 with color 190. Suffix 29 later uses 194, a different index.
    ''' </summary>
    Public Sub idZC19()
        On Error Resume Next
        idCountShow()
        Dim idActveLayerCreate As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "19")
        idActveLayerCreate.color = 190
        idActveLayerCreate.Linetype = "CONTINUOUS"
        idActveLayerCreate.LayerOn = True
        idActveLayerCreate.Freeze = False
        ThisDrawing.ActiveLayer = idActveLayerCreate

        Dim idLayersV2 As New idObjectLayerNameDia
        idLayersV2.Show()

    End Sub

    ''' <summary>
    ''' Suffix 20 with color 200.
    ''' </summary>
    Public Sub idZC20()
        On Error Resume Next
        idCountShow()
        Dim idActveLayerCreate As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "20")
        idActveLayerCreate.color = 200
        idActveLayerCreate.Linetype = "CONTINUOUS"
        idActveLayerCreate.LayerOn = True
        idActveLayerCreate.Freeze = False
        ThisDrawing.ActiveLayer = idActveLayerCreate

        Dim idLayersV2 As New idObjectLayerNameDia
        idLayersV2.Show()

    End Sub

    ''' <summary>
    ''' Suffix 21 with color 210. Suffix 30 later uses 214, a different index.
    ''' </summary>
    Public Sub idZC21()
        On Error Resume Next
        idCountShow()
        Dim idActveLayerCreate As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "21")
        idActveLayerCreate.color = 210
        idActveLayerCreate.Linetype = "CONTINUOUS"
        idActveLayerCreate.LayerOn = True
        idActveLayerCreate.Freeze = False
        ThisDrawing.ActiveLayer = idActveLayerCreate

        Dim idLayersV2 As New idObjectLayerNameDia
        idLayersV2.Show()

    End Sub

    ''' <summary>
    ''' Suffix 22 with color 220.
    ''' </summary>
    Public Sub idZC22()
        On Error Resume Next
        idCountShow()
        Dim idActveLayerCreate As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "22")
        idActveLayerCreate.color = 220
        idActveLayerCreate.Linetype = "CONTINUOUS"
        idActveLayerCreate.LayerOn = True
        idActveLayerCreate.Freeze = False
        ThisDrawing.ActiveLayer = idActveLayerCreate

        Dim idLayersV2 As New idObjectLayerNameDia
        idLayersV2.Show()

    End Sub

    ''' <summary>
    ''' Suffix 23 with color 230.
    ''' </summary>
    Public Sub idZC23()
        On Error Resume Next
        idCountShow()
        Dim idActveLayerCreate As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "23")
        idActveLayerCreate.color = 230
        idActveLayerCreate.Linetype = "CONTINUOUS"
        idActveLayerCreate.LayerOn = True
        idActveLayerCreate.Freeze = False
        ThisDrawing.ActiveLayer = idActveLayerCreate

        Dim idLayersV2 As New idObjectLayerNameDia
        idLayersV2.Show()

    End Sub

    ''' <summary>
    ''' Suffix 24 with color 240, the largest color assigned anywhere in this module.
    ''' </summary>
    Public Sub idZC24()
        On Error Resume Next
        idCountShow()
        Dim idActveLayerCreate As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "24")
        idActveLayerCreate.color = 240
        idActveLayerCreate.Linetype = "CONTINUOUS"
        idActveLayerCreate.LayerOn = True
        idActveLayerCreate.Freeze = False
        ThisDrawing.ActiveLayer = idActveLayerCreate

        Dim idLayersV2 As New idObjectLayerNameDia
        idLayersV2.Show()

    End Sub

    ''' <summary>
    ''' Suffix 25 starts a second series whose colors end in 4: here 14, then 34, 54, 74, 194 and
    ''' 214 for suffixes 26 to 30.
    ''' </summary>
    Public Sub idZC25()
        On Error Resume Next
        idCountShow()
        Dim idActveLayerCreate As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "25")
        idActveLayerCreate.color = 14
        idActveLayerCreate.Linetype = "CONTINUOUS"
        idActveLayerCreate.LayerOn = True
        idActveLayerCreate.Freeze = False
        ThisDrawing.ActiveLayer = idActveLayerCreate

        Dim idLayersV2 As New idObjectLayerNameDia
        idLayersV2.Show()

    End Sub

    ''' <summary>
    ''' Suffix 26 with color 34.
    ''' </summary>
    Public Sub idZC26()
        On Error Resume Next
        idCountShow()
        Dim idActveLayerCreate As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "26")
        idActveLayerCreate.color = 34
        idActveLayerCreate.Linetype = "CONTINUOUS"
        idActveLayerCreate.LayerOn = True
        idActveLayerCreate.Freeze = False
        ThisDrawing.ActiveLayer = idActveLayerCreate

        Dim idLayersV2 As New idObjectLayerNameDia
        idLayersV2.Show()

    End Sub

    ''' <summary>
    ''' Suffix 27 with color 54.
    ''' </summary>
    Public Sub idZC27()
        On Error Resume Next
        idCountShow()
        Dim idActveLayerCreate As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "27")
        idActveLayerCreate.color = 54
        idActveLayerCreate.Linetype = "CONTINUOUS"
        idActveLayerCreate.LayerOn = True
        idActveLayerCreate.Freeze = False
        ThisDrawing.ActiveLayer = idActveLayerCreate

        Dim idLayersV2 As New idObjectLayerNameDia
        idLayersV2.Show()

    End Sub

    ''' <summary>
    ''' Suffix 28 with color 74.
    ''' </summary>
    Public Sub idZC28()
        On Error Resume Next
        idCountShow()
        Dim idActveLayerCreate As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "28")
        idActveLayerCreate.color = 74
        idActveLayerCreate.Linetype = "CONTINUOUS"
        idActveLayerCreate.LayerOn = True
        idActveLayerCreate.Freeze = False
        ThisDrawing.ActiveLayer = idActveLayerCreate

        Dim idLayersV2 As New idObjectLayerNameDia
        idLayersV2.Show()

    End Sub

    ''' <summary>
    ''' Suffix 29 with color 194. The series jumps from 74 here, skipping the values between.
    ''' </summary>
    Public Sub idZC29()
        On Error Resume Next
        idCountShow()
        Dim idActveLayerCreate As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "29")
        idActveLayerCreate.color = 194
        idActveLayerCreate.Linetype = "CONTINUOUS"
        idActveLayerCreate.LayerOn = True
        idActveLayerCreate.Freeze = False
        ThisDrawing.ActiveLayer = idActveLayerCreate

        Dim idLayersV2 As New idObjectLayerNameDia
        idLayersV2.Show()

    End Sub

    ''' <summary>
    ''' Suffix 30 with color 214, the last of the series ending in 4.
    ''' </summary>
    Public Sub idZC30()
        On Error Resume Next
        idCountShow()
        Dim idActveLayerCreate As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "30")
        idActveLayerCreate.color = 214
        idActveLayerCreate.Linetype = "CONTINUOUS"
        idActveLayerCreate.LayerOn = True
        idActveLayerCreate.Freeze = False
        ThisDrawing.ActiveLayer = idActveLayerCreate

        Dim idLayersV2 As New idObjectLayerNameDia
        idLayersV2.Show()

    End Sub

    ''' <summary>
    ''' Suffix 31 begins a third series that starts over at the times-ten rule from color 10. The
    ''' suffix minus 30, times ten, gives the color: 31 gives 10.
    ''' </summary>
    Public Sub idZC31()
        On Error Resume Next
        idCountShow()
        Dim idActveLayerCreate As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "31")
        idActveLayerCreate.color = 10
        idActveLayerCreate.Linetype = "CONTINUOUS"
        idActveLayerCreate.LayerOn = True
        idActveLayerCreate.Freeze = False
        ThisDrawing.ActiveLayer = idActveLayerCreate

        Dim idLayersV2 As New idObjectLayerNameDia
        idLayersV2.Show()

    End Sub

    ''' <summary>
    ''' Suffix 32 with color 20, by that rule (32 minus 30, times ten).
    ''' </summary>
    Public Sub idZC32()
        On Error Resume Next
        idCountShow()
        Dim idActveLayerCreate As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "32")
        idActveLayerCreate.color = 20
        idActveLayerCreate.Linetype = "CONTINUOUS"
        idActveLayerCreate.LayerOn = True
        idActveLayerCreate.Freeze = False
        ThisDrawing.ActiveLayer = idActveLayerCreate

        Dim idLayersV2 As New idObjectLayerNameDia
        idLayersV2.Show()

    End Sub

    ''' <summary>
    ''' Suffix 33 with color 30, the same index idZC03 sets, so layers 03 and 33 look alike. Only
    ''' their names tell them apart.
    ''' </summary>
    Public Sub idZC33()
        On Error Resume Next
        idCountShow()
        Dim idActveLayerCreate As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "33")
        idActveLayerCreate.color = 30
        idActveLayerCreate.Linetype = "CONTINUOUS"
        idActveLayerCreate.LayerOn = True
        idActveLayerCreate.Freeze = False
        ThisDrawing.ActiveLayer = idActveLayerCreate

        Dim idLayersV2 As New idObjectLayerNameDia
        idLayersV2.Show()

    End Sub

    ''' <summary>
    ''' Suffix 34 with color 40, which matches layer 04.
    ''' </summary>
    Public Sub idZC34()
        On Error Resume Next
        idCountShow()
        Dim idActveLayerCreate As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "34")
        idActveLayerCreate.color = 40
        idActveLayerCreate.Linetype = "CONTINUOUS"
        idActveLayerCreate.LayerOn = True
        idActveLayerCreate.Freeze = False
        ThisDrawing.ActiveLayer = idActveLayerCreate

        Dim idLayersV2 As New idObjectLayerNameDia
        idLayersV2.Show()

    End Sub

    ''' <summary>
    ''' Suffix 35 with color 50, which matches layer 05. This is the last routine in the module.
    ''' </summary>
    Public Sub idZC35()
        On Error Resume Next
        idCountShow()
        Dim idActveLayerCreate As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "35")
        idActveLayerCreate.color = 50
        idActveLayerCreate.Linetype = "CONTINUOUS"
        idActveLayerCreate.LayerOn = True
        idActveLayerCreate.Freeze = False
        ThisDrawing.ActiveLayer = idActveLayerCreate

        Dim idLayersV2 As New idObjectLayerNameDia
        idLayersV2.Show()

    End Sub

#End Region

End Module
