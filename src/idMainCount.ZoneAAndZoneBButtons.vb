Imports Microsoft.Win32
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports System.Runtime.InteropServices.Marshal
Partial Module idMainCount

    ''' <summary>
    ''' Sets up counting layer 24 and opens the region naming dialog. idZA25 to idZA56 repeat these
    ''' steps exactly and differ only in the name suffix and the colour index.
    ''' </summary>
    Public Sub idZA24()
        ' Any failing step is skipped rather than stopping the command. The dialog therefore still
        ' opens even if the layer could not be added, styled or made current.
        On Error Resume Next
        ' This runs before the layer name is built. The name uses idCountActiveLayer as it stands
        ' after this call returns.
        idCountShow()
        ' Layers.Add returns the existing layer when the name is already in the drawing. Running
        ' the command again reuses the layer and reapplies the settings below to it.
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "24")
        ' This is an AutoCAD Color Index value, valid from 1 to 255. Any colour the reused layer
        ' had is overwritten every time.
        objLayer.color = 240
        ' CONTINUOUS is always present in a drawing, so no linetype has to be loaded first. Any
        ' other linetype on a reused layer is replaced.
        objLayer.Linetype = "CONTINUOUS"
        ' A reused layer that was switched off is switched back on, so objects drawn on it are
        ' visible.
        objLayer.LayerOn = True
        ' Thawing comes before the layer is made current because AutoCAD will not make a frozen
        ' layer current. Without this step the ActiveLayer assignment below would raise an error
        ' that Resume Next hides, and the previous layer would stay current while the dialog
        ' opens.
        objLayer.Freeze = False
        ' Making the layer current sends anything drawn next onto it.
        ThisDrawing.ActiveLayer = objLayer

        ' A new dialog instance is created on every call. Running several commands leaves several
        ' dialogs open.
        Dim objForm As New idRegionLayerNameDia
        ' Show is modeless and returns at once. The command ends while the dialog stays open and
        ' the user can keep drawing.
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Suffix 25, colour 14. Across both files, the layer with suffix n gets the same colour as the
    ''' layer with suffix n minus 30, so idZA55 and idZA85 use 14 as well.
    ''' </summary>
    Public Sub idZA25()
        ' Resume Next also covers errors raised inside idCountShow when that routine does not trap
        ' them itself. The rest of that call is abandoned and execution continues at the next line
        ' here, so the name is built from whatever idCountActiveLayer held at that moment.
        On Error Resume Next
        idCountShow()
        ' The suffix is appended as plain text, so a base of "ZONE" yields "ZONE25". A base that
        ' ends in a digit, such as "B1", yields "B125", with nothing separating the base from the
        ' suffix.
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "25")
        objLayer.color = 14
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        ' The form variable is local and goes out of scope at End Sub. None of these commands
        ' keeps a reference to it, so a command cannot reach or close its dialog after showing it.
        Dim objForm As New idRegionLayerNameDia
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Suffix 26 with colour 34. The layers ending in 56 and 86 receive the same index.
    ''' </summary>
    Public Sub idZA26()
        On Error Resume Next
        idCountShow()
        ' With a fixed suffix, running idZA26 under two different bases creates two separate
        ' layers. Running it twice under the same base returns one shared layer.
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "26")
        objLayer.color = 34
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        Dim objForm As New idRegionLayerNameDia
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Suffix 27, colour 54, the same index that idZA57 and idZA87 apply.
    ''' </summary>
    Public Sub idZA27()
        On Error Resume Next
        idCountShow()
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "27")
        objLayer.color = 54
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        Dim objForm As New idRegionLayerNameDia
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Suffix 28 takes colour 74, which idZA58 and idZA88 repeat.
    ''' </summary>
    Public Sub idZA28()
        On Error Resume Next
        idCountShow()
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "28")
        objLayer.color = 74
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        Dim objForm As New idRegionLayerNameDia
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Suffix 29 uses colour 194, shared with idZA59 and idZA89.
    ''' </summary>
    Public Sub idZA29()
        On Error Resume Next
        idCountShow()
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "29")
        objLayer.color = 194
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        Dim objForm As New idRegionLayerNameDia
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Colour 214 for suffix 30. Among all these commands, only idZA60 uses that index as well.
    ''' </summary>
    Public Sub idZA30()
        On Error Resume Next
        idCountShow()
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "30")
        objLayer.color = 214
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        Dim objForm As New idRegionLayerNameDia
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Suffix 31 starts the run of mostly stepped colours. Its index, 10, appears again only in
    ''' idZA61.
    ''' </summary>
    Public Sub idZA31()
        On Error Resume Next
        idCountShow()
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "31")
        ' Suffixes 31 to 38 and 41 to 53 mostly step the colour by 10. Suffixes 39 and 40 break
        ' the step with 66 and 86.
        objLayer.color = 10
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        Dim objForm As New idRegionLayerNameDia
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Colour 20 for suffix 32, shared only with idZA62.
    ''' </summary>
    Public Sub idZA32()
        On Error Resume Next
        idCountShow()
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "32")
        objLayer.color = 20
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        Dim objForm As New idRegionLayerNameDia
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Suffix 33 takes colour 30, the same as idZA63.
    ''' </summary>
    Public Sub idZA33()
        On Error Resume Next
        idCountShow()
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "33")
        objLayer.color = 30
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        Dim objForm As New idRegionLayerNameDia
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Suffix 34 uses colour 40, as idZA64 does.
    ''' </summary>
    Public Sub idZA34()
        On Error Resume Next
        idCountShow()
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "34")
        objLayer.color = 40
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        Dim objForm As New idRegionLayerNameDia
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Colour 50 for suffix 35, matching idZA65.
    ''' </summary>
    Public Sub idZA35()
        On Error Resume Next
        idCountShow()
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "35")
        objLayer.color = 50
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        Dim objForm As New idRegionLayerNameDia
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Suffix 36 uses colour 60, shared with idZA66.
    ''' </summary>
    Public Sub idZA36()
        On Error Resume Next
        idCountShow()
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "36")
        objLayer.color = 60
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        Dim objForm As New idRegionLayerNameDia
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Colour 70 for suffix 37, as in idZA67. Up to here the index equals 10 × (n − 30): 10 × 7 =
    ''' 70.
    ''' </summary>
    Public Sub idZA37()
        On Error Resume Next
        idCountShow()
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "37")
        objLayer.color = 70
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        Dim objForm As New idRegionLayerNameDia
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Suffix 38 takes 90, not the 80 that 10 × (38 − 30) would give. idZA68 uses 90 too.
    ''' </summary>
    Public Sub idZA38()
        On Error Resume Next
        idCountShow()
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "38")
        objLayer.color = 90
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        Dim objForm As New idRegionLayerNameDia
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Suffix 39 drops back to 66, which sits between the indices of idZA36 and idZA37. idZA69 has
    ''' the same value.
    ''' </summary>
    Public Sub idZA39()
        On Error Resume Next
        idCountShow()
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "39")
        objLayer.color = 66
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        Dim objForm As New idRegionLayerNameDia
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Colour 86 for suffix 40, shared with idZA70.
    ''' </summary>
    Public Sub idZA40()
        On Error Resume Next
        idCountShow()
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "40")
        objLayer.color = 86
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        Dim objForm As New idRegionLayerNameDia
        objForm.Show()
    End Sub

    ''' <summary>
    ''' From here to idZA53 the index is exactly 10 × (n − 30), so suffix 41 gives 10 × 11 = 110.
    ''' idZA71 uses 110 as well.
    ''' </summary>
    Public Sub idZA41()
        On Error Resume Next
        idCountShow()
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "41")
        objLayer.color = 110
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        Dim objForm As New idRegionLayerNameDia
        objForm.Show()
    End Sub

    ''' <summary>
    ''' 10 × (42 − 30) = 120, the index idZA72 also sets.
    ''' </summary>
    Public Sub idZA42()
        On Error Resume Next
        idCountShow()
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "42")
        objLayer.color = 120
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        Dim objForm As New idRegionLayerNameDia
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Suffix 43 gives 130, matching idZA73.
    ''' </summary>
    Public Sub idZA43()
        On Error Resume Next
        idCountShow()
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "43")
        objLayer.color = 130
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        Dim objForm As New idRegionLayerNameDia
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Suffix 44 gives 140, as idZA74 does.
    ''' </summary>
    Public Sub idZA44()
        On Error Resume Next
        idCountShow()
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "44")
        objLayer.color = 140
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        Dim objForm As New idRegionLayerNameDia
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Suffix 45 gives 150, repeated by idZA75.
    ''' </summary>
    Public Sub idZA45()
        On Error Resume Next
        idCountShow()
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "45")
        objLayer.color = 150
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        Dim objForm As New idRegionLayerNameDia
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Suffix 46 gives 160, shared with idZA76.
    ''' </summary>
    Public Sub idZA46()
        On Error Resume Next
        idCountShow()
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "46")
        objLayer.color = 160
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        Dim objForm As New idRegionLayerNameDia
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Suffix 47 gives 170, as in idZA77.
    ''' </summary>
    Public Sub idZA47()
        On Error Resume Next
        idCountShow()
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "47")
        objLayer.color = 170
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        Dim objForm As New idRegionLayerNameDia
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Suffix 48 gives 180, matching idZA78.
    ''' </summary>
    Public Sub idZA48()
        On Error Resume Next
        idCountShow()
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "48")
        objLayer.color = 180
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        Dim objForm As New idRegionLayerNameDia
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Suffix 49 gives 190, also used by idZA79.
    ''' </summary>
    Public Sub idZA49()
        On Error Resume Next
        idCountShow()
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "49")
        objLayer.color = 190
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        Dim objForm As New idRegionLayerNameDia
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Suffix 50 gives 200, shared with idZA80.
    ''' </summary>
    Public Sub idZA50()
        On Error Resume Next
        idCountShow()
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "50")
        objLayer.color = 200
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        Dim objForm As New idRegionLayerNameDia
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Suffix 51 gives 210, as idZA81 does.
    ''' </summary>
    Public Sub idZA51()
        On Error Resume Next
        idCountShow()
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "51")
        objLayer.color = 210
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        Dim objForm As New idRegionLayerNameDia
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Suffix 52 gives 220, repeated by idZA82.
    ''' </summary>
    Public Sub idZA52()
        On Error Resume Next
        idCountShow()
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "52")
        objLayer.color = 220
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        Dim objForm As New idRegionLayerNameDia
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Suffix 53 gives 230, the last value of the stepped run. idZA83 carries the same index.
    ''' </summary>
    Public Sub idZA53()
        On Error Resume Next
        idCountShow()
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "53")
        objLayer.color = 230
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        Dim objForm As New idRegionLayerNameDia
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Colour 240 is also used by idZA24, so layers 24 and 54 look the same. The suffix, not the
    ''' colour, tells them apart.
    ''' </summary>
    Public Sub idZA54()
        On Error Resume Next
        idCountShow()
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "54")
        ' idZA84 sets 240 too, so three layers, with suffixes 24, 54 and 84, end up in one colour.
        objLayer.color = 240
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        Dim objForm As New idRegionLayerNameDia
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Colour 14 repeats idZA25.
    ''' </summary>
    Public Sub idZA55()
        On Error Resume Next
        idCountShow()
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "55")
        ' Index 14 is shared by the layers ending in 25, 55 and 85.
        objLayer.color = 14
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        Dim objForm As New idRegionLayerNameDia
        objForm.Show()
    End Sub

    ''' <summary>
    ''' Colour 34 repeats idZA26. From suffix 54 on, the colours restart the 24, 25, 26 sequence.
    ''' </summary>
    Public Sub idZA56()
        On Error Resume Next
        idCountShow()
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "56")
        ' Index 34 appears again in idZA86, so suffixes 26, 56 and 86 share it.
        objLayer.color = 34
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False
        ThisDrawing.ActiveLayer = objLayer

        ' Show is always the last step of these commands, so every layer setting above has been
        ' attempted before the dialog appears.
        Dim objForm As New idRegionLayerNameDia
        objForm.Show()
    End Sub


End Module
