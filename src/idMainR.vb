' Sets up an AutoCAD drawing session. ah builds the custom popup menus once, guarded by
' idMainRMenuOK, then adds four of them to the menu bar, runs idDrawRShow, closes DesignCenter and
' zooms to the drawing's extents with a margin. ThisDrawing supplies the COM document object that
' these calls use.
Option Explicit On

Imports System.Math
'---------------------- Acad Base reference ----------------------
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Colors

Partial Module idMainR

	Private idMenuGroup As Autodesk.AutoCAD.Interop.AcadMenuGroup
	Private idMenu As Autodesk.AutoCAD.Interop.AcadPopupMenu
	Private idSubMenu As Autodesk.AutoCAD.Interop.AcadPopupMenu
	Private idSubSubMenu As Autodesk.AutoCAD.Interop.AcadPopupMenu
	Private idMenuItem As Autodesk.AutoCAD.Interop.AcadPopupMenuItem
	Private idMainRMenuOK As Boolean


	Private idDrawRDC As Boolean
	Private Const idLicenseOrganization As String = "draleLia室內設計師  www.studio-site.example"

	''' <summary>
	''' These are set once, when the module is first used, so they keep pointing at that drawing
	''' even after another document becomes active.
	''' </summary>
	Private idDocument As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
	Private idEditor As Autodesk.AutoCAD.EditorInput.Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
	Private idDatabase As Autodesk.AutoCAD.DatabaseServices.Database = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase

	Public ReadOnly Property ThisDrawing As Autodesk.AutoCAD.Interop.AcadDocument
		Get
		ThisDrawing = Autodesk.AutoCAD.ApplicationServices.DocumentExtension.GetAcadDocument(Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument)
		End Get
	End Property

	Public Sub ah()
		' Any failing call below is skipped and the rest still runs, so idDrawRDC still ends up
		' True.
		On Error Resume Next
		If idMainRMenuOK = False Then
			idMainRMenu()
			idMainRMenuOK = True
		End If

		' These inserts run on every call, not only the first.
		Call idMenuGroup.Menus.InsertMenuInMenuBar("景觀設施圖", "")
		Call idMenuGroup.Menus.InsertMenuInMenuBar("圖紙比列", "")
		Call idMenuGroup.Menus.InsertMenuInMenuBar("列印出圖", "")
		Call idMenuGroup.Menus.InsertMenuInMenuBar("計算圖面", "")

		idDrawRShow()
		ThisDrawing.SendCommand("_adcclose" & vbCr)
		Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents

		' Shrinks the extents view to 95% so the drawing has a margin inside the window.
		Call Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)
		Call ThisDrawing.Regen(Autodesk.AutoCAD.Interop.Common.AcRegenType.acAllViewports)

		idDrawRDC = True
	End Sub


End Module
