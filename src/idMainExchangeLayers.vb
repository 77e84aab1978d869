' Prepares the active AutoCAD drawing for the layer menus. The first call runs four setup
' routines, and every call then puts four popup menus into the menu bar through idMenuGroup, shows
' a toolbar, resets layer 0 and makes it current, closes DesignCenter and zooms to extents. The
' idXLayersMenuOK flag keeps the setup step to one run per session.
Imports System.Drawing.Printing
Imports System.Math
Imports System.Windows
Imports System.Xml.Serialization
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.Runtime
Imports Application = Autodesk.AutoCAD.ApplicationServices.Application

Partial Module idMainExchangeLayers
    ''' <summary>
    ''' These fields are set once, when the module is first initialized, so they keep pointing at
    ''' that document even after another becomes active.
    ''' </summary>
    Private idDocument As Document =
            Core.Application.DocumentManager.MdiActiveDocument
    Private idEditor As Editor =
            Core.Application.DocumentManager.MdiActiveDocument.Editor
    Private idDatabase As Database =
            HostApplicationServices.WorkingDatabase

    ''' <summary>
    ''' Unlike the fields above, this reads the active document again on every access.
    ''' </summary>
    Public ReadOnly Property ThisDrawing As AcadDocument
        Get
            Return (Core.Application.DocumentManager.MdiActiveDocument.GetAcadDocument)
        End Get
    End Property
    Dim idMenuGroup As AcadMenuGroup
    Dim idMenu As AcadPopupMenu
    Dim idSubMenu As AcadPopupMenu
    Dim idSubSubMenu As AcadPopupMenu
    Dim idMenuItem As AcadPopupMenuItem
    Dim idXLayersMenuOK As Boolean
    Private Const idLicenseOrganization As String = "draleLia室內設計師  www.interior-studio.example"

    Public Sub idMainXLayers()
        ' Any failing statement is skipped and the next one runs.
        On Error Resume Next

        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        'Load the PopMenu 1st time only.
        If idXLayersMenuOK = False Then
            idMainXLayers0A()
            idMainXLayers0B()
            idMainXLayersA()
            idMainXLayersB()

            idXLayersMenuOK = True
        End If

        '--------------------
        'MenuBar
        idMenuGroup.Menus.InsertMenuInMenuBar("原有平面", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("原有天花", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("設計平面", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("設計天花", "")
        idToolBarXLayers()


        Dim idLayerA As AcadLayer = ThisDrawing.Layers.Item("0")
        idLayerA.color = AcColor.acWhite
        idLayerA.Linetype = "CONTINUOUS"
        idLayerA.LayerOn = True
        idLayerA.Freeze = False
        ThisDrawing.ActiveLayer = idLayerA

        ' Chr(13) acts as Enter to submit the command.
        ThisDrawing.SendCommand("_adcclose" & Chr(13))

        Application.AcadApplication.ZoomExtents()
        ' A relative scale of 0.95 shrinks the extents view to 95%, leaving a margin around the
        ' drawing.
        Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(AcRegenType.acActiveViewport)
    End Sub

End Module
