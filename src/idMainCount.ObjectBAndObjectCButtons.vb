' Each public sub makes one layer current and then opens a new idObjectLayerNameDia dialog. There
' are thirty-three subs, idZC36 through idZC68. Every sub runs the same steps: call idCountShow,
' get or create a layer named idCountActiveLayer plus the sub's own number, set its color,
' linetype and visibility, make it current, then show the dialog. The subs differ only in the name
' suffix and the color index. Because the layer is current before the dialog opens, anything drawn
' next lands on that layer. No state is kept between calls apart from what is stored in the
' drawing's layer table.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common


Partial Module idMainCount

    ''' <summary>
    ''' Uses suffix "36" with color index 60. idZC66 uses the same color, so those two layers differ
    ''' only in name.
    ''' </summary>
    Public Sub idZC36()
        ' Under Resume Next, any failing step is skipped and the rest still run. The dialog
        ' therefore opens even if the layer could not be created or made current.
        On Error Resume Next
        ' idCountShow runs before the layer is touched, so whatever it does happens before the
        ' layer switch and the dialog.
        idCountShow()

        Dim Lyr As AcadLayer
        ' The name is a plain concatenation: the idCountActiveLayer text followed by "36".
        ' Layers.Add returns the existing layer when the name is already in the table. Repeated
        ' runs therefore reuse one layer and re-apply the settings below rather than adding
        ' duplicates.
        Lyr = ThisDrawing.Layers.Add(idCountActiveLayer & "36")
        ' A frozen layer cannot be made current, so thaw it first.
        Lyr.Freeze = False
        ' This is an AutoCAD Color Index number. Assigning it overwrites any color a user gave an
        ' existing layer of this name.
        Lyr.color = 60
        ' CONTINUOUS is always present in a drawing's linetype table, so this needs no linetype to
        ' be loaded first.
        Lyr.Linetype = "CONTINUOUS"
        ' A layer that is off can still be current, but objects placed on it would not display.
        ' Turning it on keeps the next objects visible.
        Lyr.LayerOn = True
        ' This is set after thawing and turning the layer on, and before the dialog opens, so the
        ' dialog starts with this layer already current.
        ThisDrawing.ActiveLayer = Lyr

        Dim CHoose As idObjectLayerNameDia
        CHoose = New idObjectLayerNameDia
        ' A new dialog instance is created on every call. Nothing in this module holds a reference
        ' to it once Show returns.
        CHoose.Show()
    End Sub

    ''' <summary>
    ''' Same steps with suffix "37" and color 70. idZC67 repeats the color.
    ''' </summary>
    Public Sub idZC37()
        On Error Resume Next
        idCountShow()

        Dim Lyr As AcadLayer
        ' If Add raises an error, Lyr stays Nothing. Each assignment after it then fails silently,
        ' and the previously current layer stays current.
        Lyr = ThisDrawing.Layers.Add(idCountActiveLayer & "37")
        Lyr.Freeze = False
        Lyr.color = 70
        Lyr.Linetype = "CONTINUOUS"
        Lyr.LayerOn = True
        ThisDrawing.ActiveLayer = Lyr

        Dim CHoose As idObjectLayerNameDia
        CHoose = New idObjectLayerNameDia
        CHoose.Show()
    End Sub

    ''' <summary>
    ''' Suffix "38", color 90, which idZC68 also uses.
    ''' </summary>
    Public Sub idZC38()
        On Error Resume Next
        idCountShow()

        Dim Lyr As AcadLayer
        Lyr = ThisDrawing.Layers.Add(idCountActiveLayer & "38")
        Lyr.Freeze = False
        Lyr.color = 90
        Lyr.Linetype = "CONTINUOUS"
        Lyr.LayerOn = True
        ThisDrawing.ActiveLayer = Lyr

        Dim CHoose As idObjectLayerNameDia
        CHoose = New idObjectLayerNameDia
        CHoose.Show()
    End Sub

    ''' <summary>
    ''' Color 66 is not a multiple of ten like most colors here, and no other sub in this module
    ''' uses it.
    ''' </summary>
    Public Sub idZC39()
        On Error Resume Next
        idCountShow()

        Dim Lyr As AcadLayer
        Lyr = ThisDrawing.Layers.Add(idCountActiveLayer & "39")
        Lyr.Freeze = False
        Lyr.color = 66
        Lyr.Linetype = "CONTINUOUS"
        Lyr.LayerOn = True
        ThisDrawing.ActiveLayer = Lyr

        Dim CHoose As idObjectLayerNameDia
        CHoose = New idObjectLayerNameDia
        CHoose.Show()
    End Sub

    ''' <summary>
    ''' Color 86 is likewise used by this sub alone.
    ''' </summary>
    Public Sub idZC40()
        On Error Resume Next
        idCountShow()

        Dim Lyr As AcadLayer
        Lyr = ThisDrawing.Layers.Add(idCountActiveLayer & "40")
        Lyr.Freeze = False
        Lyr.color = 86
        Lyr.Linetype = "CONTINUOUS"
        Lyr.LayerOn = True
        ThisDrawing.ActiveLayer = Lyr

        Dim CHoose As idObjectLayerNameDia
        CHoose = New idObjectLayerNameDia
        CHoose.Show()
    End Sub

    ''' <summary>
    ''' Starts a run through idZC54 in which the color rises by 10 per sub: color = 110 + 10 × (n −
    ''' 41). For example, idZC47 gets 110 + 60 = 170.
    ''' </summary>
    Public Sub idZC41()
        On Error Resume Next
        idCountShow()

        Dim Lyr As AcadLayer
        Lyr = ThisDrawing.Layers.Add(idCountActiveLayer & "41")
        Lyr.Freeze = False
        Lyr.color = 110
        Lyr.Linetype = "CONTINUOUS"
        Lyr.LayerOn = True
        ThisDrawing.ActiveLayer = Lyr

        Dim CHoose As idObjectLayerNameDia
        CHoose = New idObjectLayerNameDia
        CHoose.Show()
    End Sub

    ''' <summary>
    ''' Suffix "42", color 120, the second step of that run.
    ''' </summary>
    Public Sub idZC42()
        On Error Resume Next
        idCountShow()

        Dim Lyr As AcadLayer
        Lyr = ThisDrawing.Layers.Add(idCountActiveLayer & "42")
        Lyr.Freeze = False
        Lyr.color = 120
        Lyr.Linetype = "CONTINUOUS"
        Lyr.LayerOn = True
        ThisDrawing.ActiveLayer = Lyr

        Dim CHoose As idObjectLayerNameDia
        CHoose = New idObjectLayerNameDia
        CHoose.Show()
    End Sub

    ''' <summary>
    ''' Suffix "43", color 130. Giving two subs the same suffix would make them edit and activate
    ''' one shared layer.
    ''' </summary>
    Public Sub idZC43()
        On Error Resume Next
        idCountShow()

        Dim Lyr As AcadLayer
        Lyr = ThisDrawing.Layers.Add(idCountActiveLayer & "43")
        Lyr.Freeze = False
        Lyr.color = 130
        Lyr.Linetype = "CONTINUOUS"
        Lyr.LayerOn = True
        ThisDrawing.ActiveLayer = Lyr

        Dim CHoose As idObjectLayerNameDia
        CHoose = New idObjectLayerNameDia
        CHoose.Show()
    End Sub

    ''' <summary>
    ''' Suffix "44", color 140.
    ''' </summary>
    Public Sub idZC44()
        On Error Resume Next
        idCountShow()

        Dim Lyr As AcadLayer
        Lyr = ThisDrawing.Layers.Add(idCountActiveLayer & "44")
        Lyr.Freeze = False
        Lyr.color = 140
        Lyr.Linetype = "CONTINUOUS"
        Lyr.LayerOn = True
        ThisDrawing.ActiveLayer = Lyr

        Dim CHoose As idObjectLayerNameDia
        CHoose = New idObjectLayerNameDia
        CHoose.Show()
    End Sub

    ''' <summary>
    ''' Suffix "45", color 150. The formula gives 110 + 10 × 4 = 150.
    ''' </summary>
    Public Sub idZC45()
        On Error Resume Next
        idCountShow()

        Dim Lyr As AcadLayer
        Lyr = ThisDrawing.Layers.Add(idCountActiveLayer & "45")
        Lyr.Freeze = False
        Lyr.color = 150
        Lyr.Linetype = "CONTINUOUS"
        Lyr.LayerOn = True
        ThisDrawing.ActiveLayer = Lyr

        Dim CHoose As idObjectLayerNameDia
        CHoose = New idObjectLayerNameDia
        CHoose.Show()
    End Sub

    ''' <summary>
    ''' Suffix "46", color 160.
    ''' </summary>
    Public Sub idZC46()
        On Error Resume Next
        idCountShow()

        Dim Lyr As AcadLayer
        Lyr = ThisDrawing.Layers.Add(idCountActiveLayer & "46")
        Lyr.Freeze = False
        Lyr.color = 160
        Lyr.Linetype = "CONTINUOUS"
        Lyr.LayerOn = True
        ThisDrawing.ActiveLayer = Lyr

        Dim CHoose As idObjectLayerNameDia
        CHoose = New idObjectLayerNameDia
        CHoose.Show()
    End Sub

    ''' <summary>
    ''' Suffix "47", color 170.
    ''' </summary>
    Public Sub idZC47()
        On Error Resume Next
        idCountShow()

        Dim Lyr As AcadLayer
        Lyr = ThisDrawing.Layers.Add(idCountActiveLayer & "47")
        Lyr.Freeze = False
        Lyr.color = 170
        Lyr.Linetype = "CONTINUOUS"
        Lyr.LayerOn = True
        ThisDrawing.ActiveLayer = Lyr

        Dim CHoose As idObjectLayerNameDia
        CHoose = New idObjectLayerNameDia
        CHoose.Show()
    End Sub

    ''' <summary>
    ''' Suffix "48", color 180.
    ''' </summary>
    Public Sub idZC48()
        On Error Resume Next
        idCountShow()

        Dim Lyr As AcadLayer
        Lyr = ThisDrawing.Layers.Add(idCountActiveLayer & "48")
        Lyr.Freeze = False
        Lyr.color = 180
        Lyr.Linetype = "CONTINUOUS"
        Lyr.LayerOn = True
        ThisDrawing.ActiveLayer = Lyr

        Dim CHoose As idObjectLayerNameDia
        CHoose = New idObjectLayerNameDia
        CHoose.Show()
    End Sub

    ''' <summary>
    ''' Suffix "49", color 190. This is close to idZC59's 194 but not equal to it.
    ''' </summary>
    Public Sub idZC49()
        On Error Resume Next
        idCountShow()

        Dim Lyr As AcadLayer
        Lyr = ThisDrawing.Layers.Add(idCountActiveLayer & "49")
        Lyr.Freeze = False
        Lyr.color = 190
        Lyr.Linetype = "CONTINUOUS"
        Lyr.LayerOn = True
        ThisDrawing.ActiveLayer = Lyr

        Dim CHoose As idObjectLayerNameDia
        CHoose = New idObjectLayerNameDia
        CHoose.Show()
    End Sub

    ''' <summary>
    ''' Suffix "50", color 200.
    ''' </summary>
    Public Sub idZC50()
        On Error Resume Next
        idCountShow()

        Dim Lyr As AcadLayer
        Lyr = ThisDrawing.Layers.Add(idCountActiveLayer & "50")
        Lyr.Freeze = False
        Lyr.color = 200
        Lyr.Linetype = "CONTINUOUS"
        Lyr.LayerOn = True
        ThisDrawing.ActiveLayer = Lyr

        Dim CHoose As idObjectLayerNameDia
        CHoose = New idObjectLayerNameDia
        CHoose.Show()
    End Sub

    ''' <summary>
    ''' Suffix "51", color 210. Close to idZC60's 214.
    ''' </summary>
    Public Sub idZC51()
        On Error Resume Next
        idCountShow()

        Dim Lyr As AcadLayer
        Lyr = ThisDrawing.Layers.Add(idCountActiveLayer & "51")
        Lyr.Freeze = False
        Lyr.color = 210
        Lyr.Linetype = "CONTINUOUS"
        Lyr.LayerOn = True
        ThisDrawing.ActiveLayer = Lyr

        Dim CHoose As idObjectLayerNameDia
        CHoose = New idObjectLayerNameDia
        CHoose.Show()
    End Sub

    ''' <summary>
    ''' Suffix "52", color 220.
    ''' </summary>
    Public Sub idZC52()
        On Error Resume Next
        idCountShow()

        Dim Lyr As AcadLayer
        Lyr = ThisDrawing.Layers.Add(idCountActiveLayer & "52")
        Lyr.Freeze = False
        Lyr.color = 220
        Lyr.Linetype = "CONTINUOUS"
        Lyr.LayerOn = True
        ThisDrawing.ActiveLayer = Lyr

        Dim CHoose As idObjectLayerNameDia
        CHoose = New idObjectLayerNameDia
        CHoose.Show()
    End Sub

    ''' <summary>
    ''' Suffix "53", color 230.
    ''' </summary>
    Public Sub idZC53()
        On Error Resume Next
        idCountShow()

        Dim Lyr As AcadLayer
        Lyr = ThisDrawing.Layers.Add(idCountActiveLayer & "53")
        Lyr.Freeze = False
        Lyr.color = 230
        Lyr.Linetype = "CONTINUOUS"
        Lyr.LayerOn = True
        ThisDrawing.ActiveLayer = Lyr

        Dim CHoose As idObjectLayerNameDia
        CHoose = New idObjectLayerNameDia
        CHoose.Show()
    End Sub

    ''' <summary>
    ''' Suffix "54", color 240. This ends the +10 run: 110 + 10 × 13 = 240.
    ''' </summary>
    Public Sub idZC54()
        On Error Resume Next
        idCountShow()

        Dim Lyr As AcadLayer
        Lyr = ThisDrawing.Layers.Add(idCountActiveLayer & "54")
        Lyr.Freeze = False
        Lyr.color = 240
        Lyr.Linetype = "CONTINUOUS"
        Lyr.LayerOn = True
        ThisDrawing.ActiveLayer = Lyr

        Dim CHoose As idObjectLayerNameDia
        CHoose = New idObjectLayerNameDia
        CHoose.Show()
    End Sub

    ''' <summary>
    ''' Starts a group whose colors all end in 4. Subs 55 to 58 step by 20 (14, 34, 54, 74).
    ''' </summary>
    Public Sub idZC55()
        On Error Resume Next
        idCountShow()

        Dim Lyr As AcadLayer
        Lyr = ThisDrawing.Layers.Add(idCountActiveLayer & "55")
        Lyr.Freeze = False
        Lyr.color = 14
        Lyr.Linetype = "CONTINUOUS"
        Lyr.LayerOn = True
        ThisDrawing.ActiveLayer = Lyr

        Dim CHoose As idObjectLayerNameDia
        CHoose = New idObjectLayerNameDia
        CHoose.Show()
    End Sub

    ''' <summary>
    ''' Suffix "56", color 34.
    ''' </summary>
    Public Sub idZC56()
        On Error Resume Next
        idCountShow()

        Dim Lyr As AcadLayer
        Lyr = ThisDrawing.Layers.Add(idCountActiveLayer & "56")
        Lyr.Freeze = False
        Lyr.color = 34
        Lyr.Linetype = "CONTINUOUS"
        Lyr.LayerOn = True
        ThisDrawing.ActiveLayer = Lyr

        Dim CHoose As idObjectLayerNameDia
        CHoose = New idObjectLayerNameDia
        CHoose.Show()
    End Sub

    ''' <summary>
    ''' Suffix "57", color 54.
    ''' </summary>
    Public Sub idZC57()
        On Error Resume Next
        idCountShow()

        Dim Lyr As AcadLayer
        Lyr = ThisDrawing.Layers.Add(idCountActiveLayer & "57")
        Lyr.Freeze = False
        Lyr.color = 54
        Lyr.Linetype = "CONTINUOUS"
        Lyr.LayerOn = True
        ThisDrawing.ActiveLayer = Lyr

        Dim CHoose As idObjectLayerNameDia
        CHoose = New idObjectLayerNameDia
        CHoose.Show()
    End Sub

    ''' <summary>
    ''' Suffix "58", color 74. This is the last of the 20-step sequence before the jump.
    ''' </summary>
    Public Sub idZC58()
        On Error Resume Next
        idCountShow()

        Dim Lyr As AcadLayer
        Lyr = ThisDrawing.Layers.Add(idCountActiveLayer & "58")
        Lyr.Freeze = False
        Lyr.color = 74
        Lyr.Linetype = "CONTINUOUS"
        Lyr.LayerOn = True
        ThisDrawing.ActiveLayer = Lyr

        Dim CHoose As idObjectLayerNameDia
        CHoose = New idObjectLayerNameDia
        CHoose.Show()
    End Sub

    ''' <summary>
    ''' The color jumps to 194 here, 120 above idZC58's 74, while keeping the step of 20 into
    ''' idZC60.
    ''' </summary>
    Public Sub idZC59()
        On Error Resume Next
        idCountShow()

        Dim Lyr As AcadLayer
        Lyr = ThisDrawing.Layers.Add(idCountActiveLayer & "59")
        Lyr.Freeze = False
        Lyr.color = 194
        Lyr.Linetype = "CONTINUOUS"
        Lyr.LayerOn = True
        ThisDrawing.ActiveLayer = Lyr

        Dim CHoose As idObjectLayerNameDia
        CHoose = New idObjectLayerNameDia
        CHoose.Show()
    End Sub

    ''' <summary>
    ''' Suffix "60", color 214, which is 194 + 20.
    ''' </summary>
    Public Sub idZC60()
        On Error Resume Next
        idCountShow()

        Dim Lyr As AcadLayer
        Lyr = ThisDrawing.Layers.Add(idCountActiveLayer & "60")
        Lyr.Freeze = False
        Lyr.color = 214
        Lyr.Linetype = "CONTINUOUS"
        Lyr.LayerOn = True
        ThisDrawing.ActiveLayer = Lyr

        Dim CHoose As idObjectLayerNameDia
        CHoose = New idObjectLayerNameDia
        CHoose.Show()
    End Sub

    ''' <summary>
    ''' Starts a run through idZC65 where color = 10 × (n − 60). For example, idZC63 gets 30.
    ''' </summary>
    Public Sub idZC61()
        On Error Resume Next
        idCountShow()

        Dim Lyr As AcadLayer
        Lyr = ThisDrawing.Layers.Add(idCountActiveLayer & "61")
        Lyr.Freeze = False
        Lyr.color = 10
        Lyr.Linetype = "CONTINUOUS"
        Lyr.LayerOn = True
        ThisDrawing.ActiveLayer = Lyr

        Dim CHoose As idObjectLayerNameDia
        CHoose = New idObjectLayerNameDia
        CHoose.Show()
    End Sub

    ''' <summary>
    ''' Suffix "62", color 20.
    ''' </summary>
    Public Sub idZC62()
        On Error Resume Next
        idCountShow()

        Dim Lyr As AcadLayer
        Lyr = ThisDrawing.Layers.Add(idCountActiveLayer & "62")
        Lyr.Freeze = False
        Lyr.color = 20
        Lyr.Linetype = "CONTINUOUS"
        Lyr.LayerOn = True
        ThisDrawing.ActiveLayer = Lyr

        Dim CHoose As idObjectLayerNameDia
        CHoose = New idObjectLayerNameDia
        CHoose.Show()
    End Sub

    ''' <summary>
    ''' Suffix "63", color 30.
    ''' </summary>
    Public Sub idZC63()
        On Error Resume Next
        idCountShow()

        Dim Lyr As AcadLayer
        Lyr = ThisDrawing.Layers.Add(idCountActiveLayer & "63")
        Lyr.Freeze = False
        Lyr.color = 30
        Lyr.Linetype = "CONTINUOUS"
        Lyr.LayerOn = True
        ThisDrawing.ActiveLayer = Lyr

        Dim CHoose As idObjectLayerNameDia
        CHoose = New idObjectLayerNameDia
        CHoose.Show()
    End Sub

    ''' <summary>
    ''' Suffix "64", color 40.
    ''' </summary>
    Public Sub idZC64()
        On Error Resume Next
        idCountShow()

        Dim Lyr As AcadLayer
        Lyr = ThisDrawing.Layers.Add(idCountActiveLayer & "64")
        Lyr.Freeze = False
        Lyr.color = 40
        Lyr.Linetype = "CONTINUOUS"
        Lyr.LayerOn = True
        ThisDrawing.ActiveLayer = Lyr

        Dim CHoose As idObjectLayerNameDia
        CHoose = New idObjectLayerNameDia
        CHoose.Show()
    End Sub

    ''' <summary>
    ''' Suffix "65", color 50. This ends the ten-step run.
    ''' </summary>
    Public Sub idZC65()
        On Error Resume Next
        idCountShow()

        Dim Lyr As AcadLayer
        Lyr = ThisDrawing.Layers.Add(idCountActiveLayer & "65")
        Lyr.Freeze = False
        Lyr.color = 50
        Lyr.Linetype = "CONTINUOUS"
        Lyr.LayerOn = True
        ThisDrawing.ActiveLayer = Lyr

        Dim CHoose As idObjectLayerNameDia
        CHoose = New idObjectLayerNameDia
        CHoose.Show()
    End Sub

    ''' <summary>
    ''' Suffix "66" reuses idZC36's color 60, so the two layers look alike and differ only in name.
    ''' </summary>
    Public Sub idZC66()
        On Error Resume Next
        idCountShow()

        Dim Lyr As AcadLayer
        Lyr = ThisDrawing.Layers.Add(idCountActiveLayer & "66")
        Lyr.Freeze = False
        Lyr.color = 60
        Lyr.Linetype = "CONTINUOUS"
        Lyr.LayerOn = True
        ThisDrawing.ActiveLayer = Lyr

        Dim CHoose As idObjectLayerNameDia
        CHoose = New idObjectLayerNameDia
        CHoose.Show()
    End Sub

    ''' <summary>
    ''' Suffix "67" reuses idZC37's color 70.
    ''' </summary>
    Public Sub idZC67()
        On Error Resume Next
        idCountShow()

        Dim Lyr As AcadLayer
        Lyr = ThisDrawing.Layers.Add(idCountActiveLayer & "67")
        Lyr.Freeze = False
        Lyr.color = 70
        Lyr.Linetype = "CONTINUOUS"
        Lyr.LayerOn = True
        ThisDrawing.ActiveLayer = Lyr

        Dim CHoose As idObjectLayerNameDia
        CHoose = New idObjectLayerNameDia
        CHoose.Show()
    End Sub

    ''' <summary>
    ''' The last sub. Suffix "68" reuses idZC38's color 90.
    ''' </summary>
    Public Sub idZC68()
        On Error Resume Next
        idCountShow()

        Dim Lyr As AcadLayer
        Lyr = ThisDrawing.Layers.Add(idCountActiveLayer & "68")
        Lyr.Freeze = False
        Lyr.color = 90
        Lyr.Linetype = "CONTINUOUS"
        Lyr.LayerOn = True
        ThisDrawing.ActiveLayer = Lyr

        Dim CHoose As idObjectLayerNameDia
        CHoose = New idObjectLayerNameDia
        CHoose.Show()
    End Sub
End Module
