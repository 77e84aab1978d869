Imports acadApp = Autodesk.AutoCAD.ApplicationServices.Core.Application
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Runtime

Imports System.Math
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common


Partial Module idMain0A
#Region " Declarations "
    ' *****************
    ' * Local Objects *
    ' *****************
    Public ReadOnly Property ThisDrawing() As AcadDocument
        Get
            ' This reads the active document on every call, unlike the fields below, which are set
            ' once.
            Return CType(acadApp.DocumentManager.MdiActiveDocument.GetAcadDocument(), AcadDocument)
        End Get
    End Property

    ' Document and Database
    Private idDocument As Document = acadApp.DocumentManager.MdiActiveDocument

    ' acdb and acad objects/data are matched to active document
    ' This insures that database we work with is one that is displayed,
    ' and that we undo just the data related to this one when needed.
    Private idEditor As Editor = acadApp.DocumentManager.MdiActiveDocument.Editor
    Private idDatabase As Database = HostApplicationServices.WorkingDatabase


    Private idMenuGroup As AcadMenuGroup
    Private idMenu As AcadPopupMenu
    Private idSubMenu As AcadPopupMenu
    Private idSubSubMenu As AcadPopupMenu
    Private idMenuItem As AcadPopupMenuItem

    Private idMain0AMenuOK As Boolean

    Private idDraw0ADC As Boolean

    Private Const idLicenseOrganization = "draleLia室內設計師  www.interiorstudio.example"
#End Region

    Sub Main0A()
        ' Any failing step is skipped and the rest still run, so a menu that cannot be inserted
        ' does not stop the panel, zoom or regen.
        On Error Resume Next

        ' The menus are built until one call builds them without error; later calls reuse them and
        ' only insert them into the menu bar again.
        If idMain0AMenuOK <> True Then
            Err.Clear()
            idMain0AMenu()
            idMain0AMenuOK = (Err.Number = 0)
        End If

        idMenuGroup.Menus.InsertMenuInMenuBar("原有平面圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("圖紙比列", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("列印出圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("計算圖面", "")


        idDraw0AShow()

        Call ThisDrawing.SendCommand("_adcclose" & vbCr)
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        ' After fitting the extents, scaling by 0.95 relative leaves a 5% margin around the
        ' drawing.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        Call ThisDrawing.Regen(AcRegenType.acActiveViewport)

        idDraw0ADC = True
    End Sub

End Module
