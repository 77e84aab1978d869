Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Interop.Common

Imports acadApp = Autodesk.AutoCAD.ApplicationServices.Application

Partial Module idMainCount


    #Region "ZA layer presets"
    ''' <summary>
    ''' Region preset 90. Colour values are AutoCAD Color Index numbers (1 to 255). This one is 214,
    ''' the same as idZA120, so layers 90 and 120 cannot be told apart by colour. CONTINUOUS is
    ''' always defined in a drawing, so no linetype has to be loaded first.
    ''' </summary>
    Public Sub idZA90()
        ' Every failing step is skipped without a message, so the naming dialog still opens even
        ' when the layer could not be added, styled or made active.
        On Error Resume Next

        ' Runs before the layer is added. Every preset in this module keeps this order.
        idCountShow()

        'Add a new Layer to the Layers collection
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "90")
        'Set the color of the Layer
        objLayer.color = 214
        'Set the Linetype of the Layer to Continuous
        objLayer.Linetype = "CONTINUOUS"
        ' Turned on because it is about to become the active layer, and objects drawn on a layer
        ' that is off would not show.
        objLayer.LayerOn = True
        objLayer.Freeze = False

        'Make the new Layer the active Layer
        ThisDrawing.ActiveLayer = objLayer

        ' A new dialog instance is created on every run, so nothing carries over from an earlier
        ' naming.
        Dim idLayerDia As New idRegionLayerNameDia
        ' Show is modeless. The sub returns at once with the new layer already active, and running
        ' the command again opens a further dialog.
        idLayerDia.Show()
    End Sub
    ''' <summary>
    ''' Colour 10, the same as idZC01, so region layer 91 and object layer 01 share a colour.
    ''' </summary>
    Public Sub idZA91()
        On Error Resume Next

        idCountShow()

        'Add a new Layer to the Layers collection
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "91")
        'Set the color of the Layer
        objLayer.color = 10
        'Set the Linetype of the Layer to Continuous
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False

        'Make the new Layer the active Layer
        ThisDrawing.ActiveLayer = objLayer


        Dim idLayerDia As New idRegionLayerNameDia
        idLayerDia.Show()
    End Sub
    ''' <summary>
    ''' Colour 20, the same as idZC02, so region layer 92 and object layer 02 share a colour.
    ''' </summary>
    Public Sub idZA92()
        On Error Resume Next

        idCountShow()

        'Add a new Layer to the Layers collection
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "92")
        'Set the color of the Layer
        objLayer.color = 20
        'Set the Linetype of the Layer to Continuous
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False

        'Make the new Layer the active Layer
        ThisDrawing.ActiveLayer = objLayer

        Dim idLayerDia As New idRegionLayerNameDia
        idLayerDia.Show()
    End Sub
    ''' <summary>
    ''' From 91 to 114 the colour mostly rises by 10 per step. For example, 93 gets 30 and 94 gets
    ''' 40.
    ''' </summary>
    Public Sub idZA93()
        On Error Resume Next

        idCountShow()

        'Add a new Layer to the Layers collection
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "93")
        'Set the color of the Layer
        objLayer.color = 30
        'Set the Linetype of the Layer to Continuous
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False

        'Make the new Layer the active Layer
        ThisDrawing.ActiveLayer = objLayer

        Dim idLayerDia As New idRegionLayerNameDia
        idLayerDia.Show()
    End Sub
    Public Sub idZA94()
        On Error Resume Next

        idCountShow()

        'Add a new Layer to the Layers collection
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "94")
        'Set the color of the Layer
        objLayer.color = 40
        'Set the Linetype of the Layer to Continuous
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False

        'Make the new Layer the active Layer
        ThisDrawing.ActiveLayer = objLayer

        Dim idLayerDia As New idRegionLayerNameDia
        idLayerDia.Show()
    End Sub
    Public Sub idZA95()
        On Error Resume Next

        idCountShow()

        'Add a new Layer to the Layers collection
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "95")
        'Set the color of the Layer
        objLayer.color = 50
        'Set the Linetype of the Layer to Continuous
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False

        'Make the new Layer the active Layer
        ThisDrawing.ActiveLayer = objLayer

        Dim idLayerDia As New idRegionLayerNameDia
        idLayerDia.Show()
    End Sub
    Public Sub idZA96()
        On Error Resume Next

        idCountShow()

        'Add a new Layer to the Layers collection
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "96")
        'Set the color of the Layer
        objLayer.color = 60
        'Set the Linetype of the Layer to Continuous
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False

        'Make the new Layer the active Layer
        ThisDrawing.ActiveLayer = objLayer

        Dim idLayerDia As New idRegionLayerNameDia
        idLayerDia.Show()
    End Sub
    Public Sub idZA97()
        On Error Resume Next

        idCountShow()

        'Add a new Layer to the Layers collection
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "97")
        'Set the color of the Layer
        objLayer.color = 70
        'Set the Linetype of the Layer to Continuous
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False

        'Make the new Layer the active Layer
        ThisDrawing.ActiveLayer = objLayer

        Dim idLayerDia As New idRegionLayerNameDia
        idLayerDia.Show()
    End Sub
    ''' <summary>
    ''' This breaks the step. 98 takes 90 instead of 80, and 99 and 100 take 66 and 86. The run of
    ''' tens resumes at 101 with 110.
    ''' </summary>
    Public Sub idZA98()
        On Error Resume Next

        idCountShow()

        'Add a new Layer to the Layers collection
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "98")
        'Set the color of the Layer
        objLayer.color = 90
        'Set the Linetype of the Layer to Continuous
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False

        'Make the new Layer the active Layer
        ThisDrawing.ActiveLayer = objLayer

        Dim idLayerDia As New idRegionLayerNameDia
        idLayerDia.Show()
    End Sub
    ''' <summary>
    ''' Colour 66 is off the tens pattern. Check the neighbouring presets before reusing it
    ''' elsewhere.
    ''' </summary>
    Public Sub idZA99()
        On Error Resume Next

        idCountShow()

        'Add a new Layer to the Layers collection
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "99")
        'Set the color of the Layer
        objLayer.color = 66
        'Set the Linetype of the Layer to Continuous
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False

        'Make the new Layer the active Layer
        ThisDrawing.ActiveLayer = objLayer

        Dim idLayerDia As New idRegionLayerNameDia
        idLayerDia.Show()
    End Sub
    ''' <summary>
    ''' The suffix "100" makes the name one character longer than the two-digit ZA and ZC suffixes.
    ''' Any code that matches these layers by name length must allow for it.
    ''' </summary>
    Public Sub idZA100()
        On Error Resume Next

        idCountShow()

        'Add a new Layer to the Layers collection
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "100")
        'Set the color of the Layer
        objLayer.color = 86
        'Set the Linetype of the Layer to Continuous
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False

        'Make the new Layer the active Layer
        ThisDrawing.ActiveLayer = objLayer

        Dim idLayerDia As New idRegionLayerNameDia
        idLayerDia.Show()
    End Sub
    ''' <summary>
    ''' The tens pattern resumes here. 101 gets 110, and each step adds 10 up to 114 at 240.
    ''' </summary>
    Public Sub idZA101()
        On Error Resume Next

        idCountShow()

        'Add a new Layer to the Layers collection
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "101")
        'Set the color of the Layer
        objLayer.color = 110
        'Set the Linetype of the Layer to Continuous
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False

        'Make the new Layer the active Layer
        ThisDrawing.ActiveLayer = objLayer

        Dim idLayerDia As New idRegionLayerNameDia
        idLayerDia.Show()
    End Sub
    Public Sub idZA102()
        On Error Resume Next

        idCountShow()

        'Add a new Layer to the Layers collection
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "102")
        'Set the color of the Layer
        objLayer.color = 120
        'Set the Linetype of the Layer to Continuous
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False

        'Make the new Layer the active Layer
        ThisDrawing.ActiveLayer = objLayer

        Dim idLayerDia As New idRegionLayerNameDia
        idLayerDia.Show()
    End Sub
    Public Sub idZA103()
        On Error Resume Next

        idCountShow()

        'Add a new Layer to the Layers collection
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "103")
        'Set the color of the Layer
        objLayer.color = 130
        'Set the Linetype of the Layer to Continuous
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False

        'Make the new Layer the active Layer
        ThisDrawing.ActiveLayer = objLayer

        Dim idLayerDia As New idRegionLayerNameDia
        idLayerDia.Show()
    End Sub
    Public Sub idZA104()
        On Error Resume Next

        idCountShow()

        'Add a new Layer to the Layers collection
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "104")
        'Set the color of the Layer
        objLayer.color = 140
        'Set the Linetype of the Layer to Continuous
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False

        'Make the new Layer the active Layer
        ThisDrawing.ActiveLayer = objLayer

        Dim idLayerDia As New idRegionLayerNameDia
        idLayerDia.Show()
    End Sub
    Public Sub idZA105()
        On Error Resume Next

        idCountShow()

        'Add a new Layer to the Layers collection
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "105")
        'Set the color of the Layer
        objLayer.color = 150
        'Set the Linetype of the Layer to Continuous
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False

        'Make the new Layer the active Layer
        ThisDrawing.ActiveLayer = objLayer

        Dim idLayerDia As New idRegionLayerNameDia
        idLayerDia.Show()
    End Sub
    Public Sub idZA106()
        On Error Resume Next

        idCountShow()

        'Add a new Layer to the Layers collection
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "106")
        'Set the color of the Layer
        objLayer.color = 160
        'Set the Linetype of the Layer to Continuous
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False

        'Make the new Layer the active Layer
        ThisDrawing.ActiveLayer = objLayer

        Dim idLayerDia As New idRegionLayerNameDia
        idLayerDia.Show()
    End Sub
    Public Sub idZA107()
        On Error Resume Next

        idCountShow()

        'Add a new Layer to the Layers collection
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "107")
        'Set the color of the Layer
        objLayer.color = 170
        'Set the Linetype of the Layer to Continuous
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False

        'Make the new Layer the active Layer
        ThisDrawing.ActiveLayer = objLayer

        Dim idLayerDia As New idRegionLayerNameDia
        idLayerDia.Show()
    End Sub
    Public Sub idZA108()
        On Error Resume Next

        idCountShow()

        'Add a new Layer to the Layers collection
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "108")
        'Set the color of the Layer
        objLayer.color = 180
        'Set the Linetype of the Layer to Continuous
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False

        'Make the new Layer the active Layer
        ThisDrawing.ActiveLayer = objLayer

        Dim idLayerDia As New idRegionLayerNameDia
        idLayerDia.Show()
    End Sub
    Public Sub idZA109()
        On Error Resume Next

        idCountShow()

        'Add a new Layer to the Layers collection
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "109")
        'Set the color of the Layer
        objLayer.color = 190
        'Set the Linetype of the Layer to Continuous
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False

        'Make the new Layer the active Layer
        ThisDrawing.ActiveLayer = objLayer

        Dim idLayerDia As New idRegionLayerNameDia
        idLayerDia.Show()
    End Sub
    ''' <summary>
    ''' 110 gets 200. The colour index still lags the suffix by 10 in this stretch.
    ''' </summary>
    Public Sub idZA110()
        On Error Resume Next

        idCountShow()

        'Add a new Layer to the Layers collection
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "110")
        'Set the color of the Layer
        objLayer.color = 200
        'Set the Linetype of the Layer to Continuous
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False

        'Make the new Layer the active Layer
        ThisDrawing.ActiveLayer = objLayer

        Dim idLayerDia As New idRegionLayerNameDia
        idLayerDia.Show()
    End Sub
    Public Sub idZA111()
        On Error Resume Next

        idCountShow()

        'Add a new Layer to the Layers collection
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "111")
        'Set the color of the Layer
        objLayer.color = 210
        'Set the Linetype of the Layer to Continuous
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False

        'Make the new Layer the active Layer
        ThisDrawing.ActiveLayer = objLayer

        Dim idLayerDia As New idRegionLayerNameDia
        idLayerDia.Show()
    End Sub
    Public Sub idZA112()
        On Error Resume Next

        idCountShow()

        'Add a new Layer to the Layers collection
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "112")
        'Set the color of the Layer
        objLayer.color = 220
        'Set the Linetype of the Layer to Continuous
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False

        'Make the new Layer the active Layer
        ThisDrawing.ActiveLayer = objLayer

        Dim idLayerDia As New idRegionLayerNameDia
        idLayerDia.Show()
    End Sub
    Public Sub idZA113()
        On Error Resume Next

        idCountShow()

        'Add a new Layer to the Layers collection
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "113")
        'Set the color of the Layer
        objLayer.color = 230
        'Set the Linetype of the Layer to Continuous
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False

        'Make the new Layer the active Layer
        ThisDrawing.ActiveLayer = objLayer

        Dim idLayerDia As New idRegionLayerNameDia
        idLayerDia.Show()
    End Sub
    ''' <summary>
    ''' 240 is the last value of the tens run. The next preset switches to a different sequence.
    ''' </summary>
    Public Sub idZA114()
        On Error Resume Next

        idCountShow()

        'Add a new Layer to the Layers collection
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "114")
        'Set the color of the Layer
        objLayer.color = 240
        'Set the Linetype of the Layer to Continuous
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False

        'Make the new Layer the active Layer
        ThisDrawing.ActiveLayer = objLayer

        Dim idLayerDia As New idRegionLayerNameDia
        idLayerDia.Show()
    End Sub
    ''' <summary>
    ''' From 115 the colour steps by 20, starting at 14: 115 gets 14, 116 gets 34, 117 gets 54 and
    ''' 118 gets 74.
    ''' </summary>
    Public Sub idZA115()
        On Error Resume Next

        idCountShow()

        'Add a new Layer to the Layers collection
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "115")
        'Set the color of the Layer
        objLayer.color = 14
        'Set the Linetype of the Layer to Continuous
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False

        'Make the new Layer the active Layer
        ThisDrawing.ActiveLayer = objLayer

        Dim idLayerDia As New idRegionLayerNameDia
        idLayerDia.Show()
    End Sub
    Public Sub idZA116()
        On Error Resume Next

        idCountShow()

        'Add a new Layer to the Layers collection
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "116")
        'Set the color of the Layer
        objLayer.color = 34
        'Set the Linetype of the Layer to Continuous
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False

        'Make the new Layer the active Layer
        ThisDrawing.ActiveLayer = objLayer

        Dim idLayerDia As New idRegionLayerNameDia
        idLayerDia.Show()
    End Sub
    Public Sub idZA117()
        On Error Resume Next

        idCountShow()

        'Add a new Layer to the Layers collection
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "117")
        'Set the color of the Layer
        objLayer.color = 54
        'Set the Linetype of the Layer to Continuous
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False

        'Make the new Layer the active Layer
        ThisDrawing.ActiveLayer = objLayer

        Dim idLayerDia As New idRegionLayerNameDia
        idLayerDia.Show()
    End Sub
    Public Sub idZA118()
        On Error Resume Next

        idCountShow()

        'Add a new Layer to the Layers collection
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "118")
        'Set the color of the Layer
        objLayer.color = 74
        'Set the Linetype of the Layer to Continuous
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False

        'Make the new Layer the active Layer
        ThisDrawing.ActiveLayer = objLayer

        Dim idLayerDia As New idRegionLayerNameDia
        idLayerDia.Show()
    End Sub
    ''' <summary>
    ''' 194 ends the sequence of steps by 20. 120 then repeats the 214 used by preset 90.
    ''' </summary>
    Public Sub idZA119()
        On Error Resume Next

        idCountShow()

        'Add a new Layer to the Layers collection
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "119")
        'Set the color of the Layer
        objLayer.color = 194
        'Set the Linetype of the Layer to Continuous
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False

        'Make the new Layer the active Layer
        ThisDrawing.ActiveLayer = objLayer

        Dim idLayerDia As New idRegionLayerNameDia
        idLayerDia.Show()
    End Sub
    ''' <summary>
    ''' Colour 214 again, the same as idZA90. Changing one of them breaks the match with the other.
    ''' </summary>
    Public Sub idZA120()
        On Error Resume Next

        idCountShow()

        'Add a new Layer to the Layers collection
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "120")
        'Set the color of the Layer
        objLayer.color = 214
        'Set the Linetype of the Layer to Continuous
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False

        'Make the new Layer the active Layer
        ThisDrawing.ActiveLayer = objLayer


        Dim idLayerDia As New idRegionLayerNameDia
        idLayerDia.Show()
    End Sub
    #End Region

    ''' <summary>
    ''' Object preset 01. It follows the same steps as the ZA presets but opens the object naming
    ''' dialog. The suffix is zero-padded as "01", so a layer ending in "1" would be a different
    ''' layer. The ZC suffixes 01 and 02 fall outside the ZA range 90 to 120, so both families can
    ''' share one prefix without a name clash.
    ''' </summary>
    Public Sub idZC01()

        ' Errors are swallowed here as in the ZA presets, so the object dialog opens even if the
        ' layer step fails.
        On Error Resume Next

        idCountShow()

        'Add a new Layer to the Layers collection
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "01")
        'Set the color of the Layer
        objLayer.color = 10
        'Set the Linetype of the Layer to Continuous
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False

        'Make the new Layer the active Layer
        ThisDrawing.ActiveLayer = objLayer

        ' Using the object dialog instead of the region dialog is the only difference between the
        ' ZC presets and the ZA presets, apart from the name and colour.
        Dim idLayerDia As New idObjectLayerNameDia
        ' Modeless like the region dialog. The sub returns while the dialog stays open.
        idLayerDia.Show()


    End Sub
    ''' <summary>
    ''' Object preset 02, colour 20, with the suffix zero-padded as "02".
    ''' </summary>
    Public Sub idZC02()
        On Error Resume Next

        idCountShow()

        'Add a new Layer to the Layers collection
        Dim objLayer As AcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & "02")
        'Set the color of the Layer
        objLayer.color = 20
        'Set the Linetype of the Layer to Continuous
        objLayer.Linetype = "CONTINUOUS"
        objLayer.LayerOn = True
        objLayer.Freeze = False

        'Make the new Layer the active Layer
        ThisDrawing.ActiveLayer = objLayer

        Dim idLayerDia As New idObjectLayerNameDia
        idLayerDia.Show()


    End Sub

End Module
