Imports System.Math
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainCount

    ''' <summary>
    ''' Creates or reuses the layer with suffix 57 in colour 54, then makes it current and opens the
    ''' naming dialog. idZA58 to idZA89 repeat these steps and change only the suffix and the
    ''' colour.
    ''' </summary>
    Public Sub idZA57()
        ' With Resume Next, a failed Layers.Add leaves the variable Nothing. Every later property
        ' set and the ActiveLayer assignment then fail silently, and the dialog still opens over
        ' the previous current layer.
        On Error Resume Next
        ' This runs before the name is built, so any value it leaves in idCountActiveLayer is the
        ' one used for the new layer.
        idCountShow()
        ' The name is the base name plus a fixed suffix, so "WALL" gives "WALL57". If
        ' idCountActiveLayer is still Nothing, the & operator yields just "57". When the name
        ' already exists, Add returns that layer, so rerunning the command resets its colour,
        ' linetype and state instead of creating a second one.
        Dim idLayerNameBlue57 As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "57")
        ' This is an AutoCAD Color Index value from 1 to 255, not an RGB value; each command
        ' carries its own preset.
        idLayerNameBlue57.color = 54
        ' CONTINUOUS exists in every drawing, so no linetype load is needed first. A linetype name
        ' not yet loaded would raise an error that Resume Next swallows, leaving the layer's
        ' previous linetype.
        idLayerNameBlue57.Linetype = "CONTINUOUS"
        ' The layer is turned on before it is made current, so anything drawn on it straight away
        ' is visible.
        idLayerNameBlue57.LayerOn = True
        ' Thawing must happen before ThisDrawing.ActiveLayer is set, because AutoCAD refuses to
        ' make a frozen layer current. If this line were moved after that assignment, a layer that
        ' had been frozen earlier would make the assignment fail silently under Resume Next.
        idLayerNameBlue57.Freeze = False
        ' The layer is made current before the dialog opens, so the dialog works with the new
        ' layer already current.
        ThisDrawing.ActiveLayer = idLayerNameBlue57
        ' The number in each dialog variable's name has no effect on what is created. Every
        ' command here instantiates the same idRegionLayerNameDia class, and each variable exists
        ' only inside its own Sub.
        Dim idRegionLayerNameDia1 As New idRegionLayerNameDia
        ' Show is modeless, so the command returns at once with the form still open. Each run
        ' creates a new instance, so repeated commands can leave several dialogs open.
        idRegionLayerNameDia1.Show()
    End Sub

    ''' <summary>
    ''' Same steps as idZA57, with suffix 58 and colour 74.
    ''' </summary>
    Public Sub idZA58()
        ' If idCountShow raises an error it does not trap, Resume Next in this Sub skips the
        ' remainder of that call and carries on with the next line. The suffix is then appended to
        ' whatever idCountActiveLayer held at that point.
        On Error Resume Next
        idCountShow()
        ' With a base of "ROOM" this produces "ROOM58". A rerun under the same base returns that
        ' same layer, while a rerun after the base has changed creates a new layer.
        Dim idLayerNameCyan58 As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "58")
        ' Colour 74 is the index idZA28 and idZA88 also use. For every command from idZA24 to
        ' idZA89, suffix n and suffix n + 30 get the same colour.
        idLayerNameCyan58.color = 74
        idLayerNameCyan58.Linetype = "CONTINUOUS"
        idLayerNameCyan58.LayerOn = True
        idLayerNameCyan58.Freeze = False
        ThisDrawing.ActiveLayer = idLayerNameCyan58
        Dim idRegionLayerNameDia2 As New idRegionLayerNameDia
        idRegionLayerNameDia2.Show()
    End Sub
    ''' <summary>
    ''' Suffix 59 gets colour 194, like idZA29 and idZA89.
    ''' </summary>
    Public Sub idZA59()
        On Error Resume Next
        idCountShow()
        Dim idLayerNameBlueMagenta59 As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "59")
        idLayerNameBlueMagenta59.color = 194
        idLayerNameBlueMagenta59.Linetype = "CONTINUOUS"
        idLayerNameBlueMagenta59.LayerOn = True
        idLayerNameBlueMagenta59.Freeze = False
        ThisDrawing.ActiveLayer = idLayerNameBlueMagenta59
        Dim idRegionLayerNameDia3 As New idRegionLayerNameDia
        idRegionLayerNameDia3.Show()
    End Sub
    ''' <summary>
    ''' Colour 214 for suffix 60. Only idZA30 uses the same index.
    ''' </summary>
    Public Sub idZA60()
        On Error Resume Next
        idCountShow()
        Dim idLayerNameMagentaBlue60 As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "60")
        idLayerNameMagentaBlue60.color = 214
        idLayerNameMagentaBlue60.Linetype = "CONTINUOUS"
        idLayerNameMagentaBlue60.LayerOn = True
        idLayerNameMagentaBlue60.Freeze = False
        ThisDrawing.ActiveLayer = idLayerNameMagentaBlue60
        Dim idRegionLayerNameDia4 As New idRegionLayerNameDia
        idRegionLayerNameDia4.Show()

    End Sub

    ''' <summary>
    ''' Suffix 61 starts the stepped colours, where the index is 10 × (n − 60). Suffix 61 gives 10,
    ''' and the run climbs to 230 at idZA83, except for suffixes 68 to 70, which use 90, 66 and 86.
    ''' </summary>
    Public Sub idZA61()
        On Error Resume Next
        idCountShow()
        Dim idLayerNameRed61 As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "61")
        idLayerNameRed61.color = 10
        idLayerNameRed61.Linetype = "CONTINUOUS"
        idLayerNameRed61.LayerOn = True
        idLayerNameRed61.Freeze = False
        ThisDrawing.ActiveLayer = idLayerNameRed61
        Dim idRegionLayerNameDia5 As New idRegionLayerNameDia
        idRegionLayerNameDia5.Show()
    End Sub
    ''' <summary>
    ''' 10 × (62 − 60) = 20, the same index as idZA32.
    ''' </summary>
    Public Sub idZA62()
        On Error Resume Next
        idCountShow()
        Dim idLayerNameRedYellow62 As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "62")
        idLayerNameRedYellow62.color = 20
        idLayerNameRedYellow62.Linetype = "CONTINUOUS"
        idLayerNameRedYellow62.LayerOn = True
        idLayerNameRedYellow62.Freeze = False
        ThisDrawing.ActiveLayer = idLayerNameRedYellow62
        Dim idRegionLayerNameDia6 As New idRegionLayerNameDia
        idRegionLayerNameDia6.Show()
    End Sub
    ''' <summary>
    ''' Suffix 63 gives 30, matching idZA33.
    ''' </summary>
    Public Sub idZA63()
        On Error Resume Next
        idCountShow()
        Dim idLayerNameYellowRed63 As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "63")
        idLayerNameYellowRed63.color = 30
        idLayerNameYellowRed63.Linetype = "CONTINUOUS"
        idLayerNameYellowRed63.LayerOn = True
        idLayerNameYellowRed63.Freeze = False
        ThisDrawing.ActiveLayer = idLayerNameYellowRed63
        Dim idRegionLayerNameDia7 As New idRegionLayerNameDia
        idRegionLayerNameDia7.Show()
    End Sub
    ''' <summary>
    ''' Suffix 64 gives 40, shared with idZA34.
    ''' </summary>
    Public Sub idZA64()
        On Error Resume Next
        idCountShow()
        Dim idLayerNameYellow64 As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "64")
        idLayerNameYellow64.color = 40
        idLayerNameYellow64.Linetype = "CONTINUOUS"
        idLayerNameYellow64.LayerOn = True
        idLayerNameYellow64.Freeze = False
        ThisDrawing.ActiveLayer = idLayerNameYellow64
        Dim idRegionLayerNameDia8 As New idRegionLayerNameDia
        idRegionLayerNameDia8.Show()
    End Sub
    ''' <summary>
    ''' Suffix 65 gives 50, as idZA35 does.
    ''' </summary>
    Public Sub idZA65()
        On Error Resume Next
        idCountShow()
        Dim idLayerNameGreenYellow65 As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "65")
        idLayerNameGreenYellow65.color = 50
        idLayerNameGreenYellow65.Linetype = "CONTINUOUS"
        idLayerNameGreenYellow65.LayerOn = True
        idLayerNameGreenYellow65.Freeze = False
        ThisDrawing.ActiveLayer = idLayerNameGreenYellow65
        Dim idRegionLayerNameDia9 As New idRegionLayerNameDia
        idRegionLayerNameDia9.Show()
    End Sub
    ''' <summary>
    ''' Suffix 66 gives 60, as in idZA36.
    ''' </summary>
    Public Sub idZA66()
        On Error Resume Next
        idCountShow()
        Dim idLayerNameYellowGreen66 As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "66")
        idLayerNameYellowGreen66.color = 60
        idLayerNameYellowGreen66.Linetype = "CONTINUOUS"
        idLayerNameYellowGreen66.LayerOn = True
        idLayerNameYellowGreen66.Freeze = False
        ThisDrawing.ActiveLayer = idLayerNameYellowGreen66
        Dim idRegionLayerNameDia10 As New idRegionLayerNameDia
        idRegionLayerNameDia10.Show()
    End Sub
    ''' <summary>
    ''' Suffix 67 gives 70, the last value before the step breaks. idZA37 uses it too.
    ''' </summary>
    Public Sub idZA67()
        On Error Resume Next
        idCountShow()
        Dim idLayerNameGreen67 As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "67")
        idLayerNameGreen67.color = 70
        idLayerNameGreen67.Linetype = "CONTINUOUS"
        idLayerNameGreen67.LayerOn = True
        idLayerNameGreen67.Freeze = False
        ThisDrawing.ActiveLayer = idLayerNameGreen67
        Dim idRegionLayerNameDia11 As New idRegionLayerNameDia
        idRegionLayerNameDia11.Show()
    End Sub
    ''' <summary>
    ''' Index 90 rather than the 80 the step would give. idZA38 sets 90 as well.
    ''' </summary>
    Public Sub idZA68()
        On Error Resume Next
        idCountShow()
        Dim idLayerNameCyanGreen68 As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "68")
        idLayerNameCyanGreen68.color = 90
        idLayerNameCyanGreen68.Linetype = "CONTINUOUS"
        idLayerNameCyanGreen68.LayerOn = True
        idLayerNameCyanGreen68.Freeze = False
        ThisDrawing.ActiveLayer = idLayerNameCyanGreen68
        Dim idRegionLayerNameDia12 As New idRegionLayerNameDia
        idRegionLayerNameDia12.Show()
    End Sub
    ''' <summary>
    ''' Suffix 69 takes 66, the off-step value that idZA39 also uses.
    ''' </summary>
    Public Sub idZA69()
        On Error Resume Next
        idCountShow()
        Dim idLayerNameGreenCyan69 As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "69")
        idLayerNameGreenCyan69.color = 66
        idLayerNameGreenCyan69.Linetype = "CONTINUOUS"
        idLayerNameGreenCyan69.LayerOn = True
        idLayerNameGreenCyan69.Freeze = False
        ThisDrawing.ActiveLayer = idLayerNameGreenCyan69
        Dim idRegionLayerNameDia13 As New idRegionLayerNameDia
        idRegionLayerNameDia13.Show()
    End Sub
    ''' <summary>
    ''' Colour 86 for suffix 70, shared with idZA40.
    ''' </summary>
    Public Sub idZA70()
        On Error Resume Next
        idCountShow()
        Dim idLayerNameCyan70 As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "70")
        idLayerNameCyan70.color = 86
        idLayerNameCyan70.Linetype = "CONTINUOUS"
        idLayerNameCyan70.LayerOn = True
        idLayerNameCyan70.Freeze = False
        ThisDrawing.ActiveLayer = idLayerNameCyan70
        Dim idRegionLayerNameDia14 As New idRegionLayerNameDia
        idRegionLayerNameDia14.Show()
    End Sub
    ''' <summary>
    ''' The step resumes here: 10 × (71 − 60) = 110, the same index as idZA41.
    ''' </summary>
    Public Sub idZA71()
        On Error Resume Next
        idCountShow()
        Dim idLayerNameBlueCyan71 As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "71")
        idLayerNameBlueCyan71.color = 110
        idLayerNameBlueCyan71.Linetype = "CONTINUOUS"
        idLayerNameBlueCyan71.LayerOn = True
        idLayerNameBlueCyan71.Freeze = False
        ThisDrawing.ActiveLayer = idLayerNameBlueCyan71
        Dim idRegionLayerNameDia15 As New idRegionLayerNameDia
        idRegionLayerNameDia15.Show()
    End Sub
    ''' <summary>
    ''' Suffix 72 gives 120, matching idZA42.
    ''' </summary>
    Public Sub idZA72()
        On Error Resume Next
        idCountShow()
        Dim idLayerNameCyanBlue72 As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "72")
        idLayerNameCyanBlue72.color = 120
        idLayerNameCyanBlue72.Linetype = "CONTINUOUS"
        idLayerNameCyanBlue72.LayerOn = True
        idLayerNameCyanBlue72.Freeze = False
        ThisDrawing.ActiveLayer = idLayerNameCyanBlue72
        Dim idRegionLayerNameDia16 As New idRegionLayerNameDia
        idRegionLayerNameDia16.Show()
    End Sub
    ''' <summary>
    ''' Suffix 73 gives 130, as in idZA43.
    ''' </summary>
    Public Sub idZA73()
        On Error Resume Next
        idCountShow()
        Dim idLayerNameBlue73 As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "73")
        idLayerNameBlue73.color = 130
        idLayerNameBlue73.Linetype = "CONTINUOUS"
        idLayerNameBlue73.LayerOn = True
        idLayerNameBlue73.Freeze = False
        ThisDrawing.ActiveLayer = idLayerNameBlue73
        Dim idRegionLayerNameDia17 As New idRegionLayerNameDia
        idRegionLayerNameDia17.Show()
    End Sub
    ''' <summary>
    ''' Suffix 74 gives 140, shared with idZA44.
    ''' </summary>
    Public Sub idZA74()
        On Error Resume Next
        idCountShow()
        Dim idLayerNameMagentaBlue74 As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "74")
        idLayerNameMagentaBlue74.color = 140
        idLayerNameMagentaBlue74.Linetype = "CONTINUOUS"
        idLayerNameMagentaBlue74.LayerOn = True
        idLayerNameMagentaBlue74.Freeze = False
        ThisDrawing.ActiveLayer = idLayerNameMagentaBlue74
        Dim idRegionLayerNameDia18 As New idRegionLayerNameDia
        idRegionLayerNameDia18.Show()
    End Sub

    ''' <summary>
    ''' Suffix 75 gives 150, like idZA45.
    ''' </summary>
    Public Sub idZA75()
        On Error Resume Next
        idCountShow()
        Dim idLayerNameBlueMagenta75 As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "75")
        idLayerNameBlueMagenta75.color = 150
        idLayerNameBlueMagenta75.Linetype = "CONTINUOUS"
        idLayerNameBlueMagenta75.LayerOn = True
        idLayerNameBlueMagenta75.Freeze = False
        ThisDrawing.ActiveLayer = idLayerNameBlueMagenta75
        Dim idRegionLayerNameDia19 As New idRegionLayerNameDia
        idRegionLayerNameDia19.Show()
    End Sub
    ''' <summary>
    ''' Suffix 76 gives 160, as idZA46 does.
    ''' </summary>
    Public Sub idZA76()
        On Error Resume Next
        idCountShow()
        Dim idLayerNameMagenta76 As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "76")
        idLayerNameMagenta76.color = 160
        idLayerNameMagenta76.Linetype = "CONTINUOUS"
        idLayerNameMagenta76.LayerOn = True
        idLayerNameMagenta76.Freeze = False
        ThisDrawing.ActiveLayer = idLayerNameMagenta76
        Dim idRegionLayerNameDia20 As New idRegionLayerNameDia
        idRegionLayerNameDia20.Show()
    End Sub
    ''' <summary>
    ''' Suffix 77 gives 170, matching idZA47.
    ''' </summary>
    Public Sub idZA77()
        On Error Resume Next
        idCountShow()
        Dim idLayerNameRedMagenta77 As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "77")
        idLayerNameRedMagenta77.color = 170
        idLayerNameRedMagenta77.Linetype = "CONTINUOUS"
        idLayerNameRedMagenta77.LayerOn = True
        idLayerNameRedMagenta77.Freeze = False
        ThisDrawing.ActiveLayer = idLayerNameRedMagenta77
        Dim idRegionLayerNameDia21 As New idRegionLayerNameDia
        idRegionLayerNameDia21.Show()
    End Sub
    ''' <summary>
    ''' Suffix 78 gives 180, shared with idZA48.
    ''' </summary>
    Public Sub idZA78()
        On Error Resume Next
        idCountShow()
        Dim idLayerNameMagentaRed78 As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "78")
        idLayerNameMagentaRed78.color = 180
        idLayerNameMagentaRed78.Linetype = "CONTINUOUS"
        idLayerNameMagentaRed78.LayerOn = True
        idLayerNameMagentaRed78.Freeze = False
        ThisDrawing.ActiveLayer = idLayerNameMagentaRed78
        Dim idRegionLayerNameDia22 As New idRegionLayerNameDia
        idRegionLayerNameDia22.Show()
    End Sub
    ''' <summary>
    ''' Suffix 79 gives 190, like idZA49.
    ''' </summary>
    Public Sub idZA79()
        On Error Resume Next
        idCountShow()
        Dim idLayerNameMagentaWhite79 As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "79")
        idLayerNameMagentaWhite79.color = 190
        idLayerNameMagentaWhite79.Linetype = "CONTINUOUS"
        idLayerNameMagentaWhite79.LayerOn = True
        idLayerNameMagentaWhite79.Freeze = False
        ThisDrawing.ActiveLayer = idLayerNameMagentaWhite79
        Dim idRegionLayerNameDia23 As New idRegionLayerNameDia
        idRegionLayerNameDia23.Show()
    End Sub
    ''' <summary>
    ''' Suffix 80 gives 200, as in idZA50.
    ''' </summary>
    Public Sub idZA80()
        On Error Resume Next
        idCountShow()
        Dim idLayerNameRedWhite80 As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "80")
        idLayerNameRedWhite80.color = 200
        idLayerNameRedWhite80.Linetype = "CONTINUOUS"
        idLayerNameRedWhite80.LayerOn = True
        idLayerNameRedWhite80.Freeze = False
        ThisDrawing.ActiveLayer = idLayerNameRedWhite80
        Dim idRegionLayerNameDia24 As New idRegionLayerNameDia
        idRegionLayerNameDia24.Show()
    End Sub
    ''' <summary>
    ''' Suffix 81 gives 210, matching idZA51.
    ''' </summary>
    Public Sub idZA81()
        On Error Resume Next
        idCountShow()
        Dim idLayerNameRedGray81 As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "81")
        idLayerNameRedGray81.color = 210
        idLayerNameRedGray81.Linetype = "CONTINUOUS"
        idLayerNameRedGray81.LayerOn = True
        idLayerNameRedGray81.Freeze = False
        ThisDrawing.ActiveLayer = idLayerNameRedGray81
        Dim idRegionLayerNameDia25 As New idRegionLayerNameDia
        idRegionLayerNameDia25.Show()
    End Sub
    ''' <summary>
    ''' Suffix 82 gives 220, shared with idZA52.
    ''' </summary>
    Public Sub idZA82()
        On Error Resume Next
        idCountShow()
        Dim idLayerNameRedWhite82 As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "82")
        idLayerNameRedWhite82.color = 220
        idLayerNameRedWhite82.Linetype = "CONTINUOUS"
        idLayerNameRedWhite82.LayerOn = True
        idLayerNameRedWhite82.Freeze = False
        ThisDrawing.ActiveLayer = idLayerNameRedWhite82
        Dim idRegionLayerNameDia26 As New idRegionLayerNameDia
        idRegionLayerNameDia26.Show()
    End Sub
    ''' <summary>
    ''' Suffix 83 gives 230, the top of the stepped run, as in idZA53.
    ''' </summary>
    Public Sub idZA83()
        On Error Resume Next
        idCountShow()
        Dim idLayerNameRedBlack83 As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "83")
        idLayerNameRedBlack83.color = 230
        idLayerNameRedBlack83.Linetype = "CONTINUOUS"
        idLayerNameRedBlack83.LayerOn = True
        idLayerNameRedBlack83.Freeze = False
        ThisDrawing.ActiveLayer = idLayerNameRedBlack83
        Dim idRegionLayerNameDia27 As New idRegionLayerNameDia
        idRegionLayerNameDia27.Show()
    End Sub
    ''' <summary>
    ''' Index 240 starts the repeat of the opening colours. Suffixes 84, 85 and 86 take 240, 14 and
    ''' 34, exactly as suffixes 24, 25 and 26 do.
    ''' </summary>
    Public Sub idZA84()
        On Error Resume Next
        idCountShow()
        Dim idLayerNameWhite84 As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "84")
        idLayerNameWhite84.color = 240
        idLayerNameWhite84.Linetype = "CONTINUOUS"
        idLayerNameWhite84.LayerOn = True
        idLayerNameWhite84.Freeze = False
        ThisDrawing.ActiveLayer = idLayerNameWhite84
        Dim idRegionLayerNameDia28 As New idRegionLayerNameDia
        idRegionLayerNameDia28.Show()
    End Sub
    ''' <summary>
    ''' Colour 14 for suffix 85, shared with idZA25 and idZA55.
    ''' </summary>
    Public Sub idZA85()
        On Error Resume Next
        idCountShow()
        Dim idLayerNameGray85 As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "85")
        idLayerNameGray85.color = 14
        idLayerNameGray85.Linetype = "CONTINUOUS"
        idLayerNameGray85.LayerOn = True
        idLayerNameGray85.Freeze = False
        ThisDrawing.ActiveLayer = idLayerNameGray85
        Dim idRegionLayerNameDia29 As New idRegionLayerNameDia
        idRegionLayerNameDia29.Show()
    End Sub
    ''' <summary>
    ''' Colour 34 for suffix 86, shared with idZA26 and idZA56.
    ''' </summary>
    Public Sub idZA86()
        On Error Resume Next
        idCountShow()
        Dim idLayerNameGrayWhite86 As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "86")
        idLayerNameGrayWhite86.color = 34
        idLayerNameGrayWhite86.Linetype = "CONTINUOUS"
        idLayerNameGrayWhite86.LayerOn = True
        idLayerNameGrayWhite86.Freeze = False
        ThisDrawing.ActiveLayer = idLayerNameGrayWhite86
        Dim idRegionLayerNameDia30 As New idRegionLayerNameDia
        idRegionLayerNameDia30.Show()
    End Sub
    ''' <summary>
    ''' idZA87 to idZA89 reuse the colours of idZA57 to idZA59 in the same order.
    ''' </summary>
    Public Sub idZA87()
        On Error Resume Next
        idCountShow()
        Dim idLayerNameBrown87 As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "87")
        ' Colour 54 is the index idZA57 also uses, so the layers ending in 57 and 87 differ only
        ' in their suffix.
        idLayerNameBrown87.color = 54
        idLayerNameBrown87.Linetype = "CONTINUOUS"
        idLayerNameBrown87.LayerOn = True
        idLayerNameBrown87.Freeze = False
        ' As in every command here, the thaw on the line above has to come before this assignment
        ' for it to succeed on a layer that was frozen.
        ThisDrawing.ActiveLayer = idLayerNameBrown87
        Dim idRegionLayerNameDia31 As New idRegionLayerNameDia
        idRegionLayerNameDia31.Show()
    End Sub
    Public Sub idZA88()
        On Error Resume Next
        idCountShow()
        Dim idLayerNameBrown88 As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "88")
        ' Colour 74 matches idZA58, so the layers ending in 58 and 88 share a colour.
        idLayerNameBrown88.color = 74
        idLayerNameBrown88.Linetype = "CONTINUOUS"
        idLayerNameBrown88.LayerOn = True
        idLayerNameBrown88.Freeze = False
        ThisDrawing.ActiveLayer = idLayerNameBrown88
        ' The dialog opens regardless of whether the layer work succeeded, because Resume Next
        ' lets execution reach this line after any earlier failure.
        Dim idRegionLayerNameDia32 As New idRegionLayerNameDia
        idRegionLayerNameDia32.Show()
    End Sub
    Public Sub idZA89()
        On Error Resume Next
        idCountShow()
        Dim idLayerNameBrown89 As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "89")
        ' Colour 194 matches idZA59, so the layers ending in 59 and 89 share a colour.
        idLayerNameBrown89.color = 194
        idLayerNameBrown89.Linetype = "CONTINUOUS"
        idLayerNameBrown89.LayerOn = True
        idLayerNameBrown89.Freeze = False
        ThisDrawing.ActiveLayer = idLayerNameBrown89
        Dim idRegionLayerNameDia33 As New idRegionLayerNameDia
        ' Suffix 89 is the highest among these commands. Nothing here wraps back to a lower suffix
        ' or checks which numbered layers already exist in the drawing.
        idRegionLayerNameDia33.Show()
    End Sub

End Module
