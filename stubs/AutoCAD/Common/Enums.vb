' Stand-in for the CAD host: enumerations of Autodesk.AutoCAD.Interop.Common.
Namespace Autodesk.AutoCAD.Interop.Common

    Public Enum AcColor
        acByBlock = 0
        acRed = 1
        acYellow = 2
        acGreen = 3
        acCyan = 4
        acBlue = 5
        acMagenta = 6
        acWhite = 7
        acByLayer = 256
    End Enum

    Public Enum AcActiveSpace
        acPaperSpace = 0
        acModelSpace = 1
    End Enum

    Public Enum AcZoomScaleType
        acZoomScaledAbsolute = 0
        acZoomScaledRelative = 1
        acZoomScaledRelativePSpace = 2
    End Enum

    Public Enum AcRegenType
        acActiveViewport = 0
        acAllViewports = 1
    End Enum

    Public Enum AcExtendOption
        acExtendNone = 0
        acExtendThisEntity = 1
        acExtendOtherEntity = 2
        acExtendBoth = 3
    End Enum

    Public Enum AcPlotType
        acDisplay = 0
        acExtents = 1
        acLimits = 2
        acView = 3
        acWindow = 4
        acLayout = 5
    End Enum

    Public Enum AcPlotRotation
        ac0degrees = 0
        ac90degrees = 1
        ac180degrees = 2
        ac270degrees = 3
    End Enum

    Public Enum AcPlotPaperUnits
        acInches = 0
        acMillimeters = 1
        acPixels = 2
    End Enum

    ''' <summary>
    ''' Only some of the library's plot scales are declared here; the values 2 to 15, which the
    ''' library gives to further inch-per-foot scales, have no member in this stub.
    ''' </summary>
    Public Enum AcPlotScale
        acScaleToFit = 0
        ac1_128in_1ft = 1
        ac1_1 = 16
        ac1_2 = 17
        ac1_4 = 18
        ac1_8 = 19
        ac1_10 = 20
        ac1_16 = 21
        ac1_20 = 22
        ac1_30 = 23
        ac1_40 = 24
        ac1_50 = 25
        ac1_100 = 26
    End Enum

    Public Enum AcSelect
        acSelectionSetWindow = 0
        acSelectionSetCrossing = 1
        acSelectionSetFence = 2
        acSelectionSetPrevious = 3
        acSelectionSetLast = 4
        acSelectionSetAll = 5
    End Enum

    Public Enum AcToolbarDockStatus
        acToolbarDockTop = 0
        acToolbarDockBottom = 1
        acToolbarDockLeft = 2
        acToolbarDockRight = 3
        acToolbarFloating = 4
    End Enum

End Namespace
