' Prepares the active AutoCAD session for the add-in's drawing tools. On first call it builds the
' custom menu group, then inserts its five pull-down menus, shows the drawing palette, resets
' linetype scaling and zooms the drawing to fit.
Imports System.Windows.Forms
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports Autodesk.AutoCAD.ApplicationServices.DocumentExtension
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.Geometry

Partial Module idMainA
   ''' <summary>
   ''' These are captured once when the module initializes, so they keep referring to that document
   ''' even after the user switches drawings.
   ''' </summary>
   Private idDocument As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
   Private idEditor As Autodesk.AutoCAD.EditorInput.Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
   Private idDatabase As Autodesk.AutoCAD.DatabaseServices.Database = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase
   ''' <summary>
   ''' This is re-resolved on every access, so unlike the cached fields it follows the currently
   ''' active document.
   ''' </summary>
   Public ReadOnly Property ThisDrawing As Autodesk.AutoCAD.Interop.AcadDocument
      Get
         ThisDrawing = Autodesk.AutoCAD.ApplicationServices.DocumentExtension.GetAcadDocument(Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument)
      End Get
   End Property

   Private idMenuGroup As Autodesk.AutoCAD.Interop.AcadMenuGroup
   Private idMenu, idSubMenu, idSubSubMenu As Autodesk.AutoCAD.Interop.AcadPopupMenu
   Private idMenuItem As Autodesk.AutoCAD.Interop.AcadPopupMenuItem

   ''' <summary>
   ''' This flag makes idMainAMenu run once per session; later calls reuse idMenuGroup.
   ''' </summary>
   Private idMainAMenuOK As Boolean
   Private idDrawADC As Boolean

   Const idLicenseOrganization As String = "draleLia室內設計師  www.sample-design.example"

   Public Sub h()
      ' Any error is skipped and the next statement runs, so one failing step does not stop the
      ' rest.
      On Error Resume Next
      If idMainAMenuOK = False Then
         idMainAMenu()
         idMainAMenuOK = True
      End If

      ' These insertions depend on idMenuGroup having been filled by idMainAMenu.
      idMenuGroup.Menus.InsertMenuInMenuBar("平面配置圖", "")
      idMenuGroup.Menus.InsertMenuInMenuBar("圖紙比列", "")
      idMenuGroup.Menus.InsertMenuInMenuBar("列印出圖", "")
      idMenuGroup.Menus.InsertMenuInMenuBar("計算圖面", "")
      idMenuGroup.Menus.InsertMenuInMenuBar("計算工具", "")

      idDrawAShow()
      ' Linetypes use a global scale of 1, and paper-space viewport scale is not applied to them.
      ThisDrawing.SetVariable("LTSCALE", 1)
      ThisDrawing.SetVariable("PSLTSCALE", 0)
      ThisDrawing.SendCommand("_adcclose" & vbCr)
      Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents() '(新增) 單一視埠全部顯示
      ' Zooming to 0.95 relative after the extents zoom leaves a small margin around the drawing.
      Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)
      ThisDrawing.Regen(Autodesk.AutoCAD.Interop.Common.AcRegenType.acActiveViewport) '(新增)

      idDrawADC = True
   End Sub
End Module
