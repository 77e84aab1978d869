' Builds an AutoCAD pull-down menu of plan-drawing libraries, shows it with two other menus in the
' menu bar, and resets layer "0" as the current layer. The public entry t switches to model space,
' closes DesignCenter, builds the menus once per session behind a module flag, inserts them by
' name, then calls the toolbar routine. Menu building goes through idMainEditDCPlanMenu, which
' runs idEditDCPlanMenu first. Each menu item sends a command name followed by a carriage return.
' Errors are suppressed with On Error Resume Next in every routine.
Option Explicit On
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput

Partial Module idMainEditDCPlan
    '----------------------------------------------------------------[共用變數宣告]首---
    Private idDocument As Document = Core.Application.DocumentManager.MdiActiveDocument
    ''' <summary>
    ''' These fields are set once, when the module first initializes, so they keep pointing at the
    ''' document and database active then, even if the user later switches drawings.
    ''' </summary>
    Private idEditor As Editor = Core.Application.DocumentManager.MdiActiveDocument.Editor
    Private idDatabase As Database = HostApplicationServices.WorkingDatabase

    ''' <summary>
    ''' Set in idEditDCPlanMenu to the first loaded menu group; t uses it to place menus in the menu
    ''' bar.
    ''' </summary>
    Private idMenuGroup As AcadMenuGroup
    Private idMenu, idSubMenu, idSubSubMenu As AcadPopupMenu
    Private idMenuItem As AcadPopupMenuItem
    ''' <summary>
    ''' Starts False, so the first call to t builds the menus and later calls skip building.
    ''' </summary>
    Private idEditDCPlanMenuOK As Boolean
    ''' <summary>
    ''' Records which library menu t last made active.
    ''' </summary>
    Private idEditDCPlanActiveMenu As String
    Const idLicenseOrganization As String = "draleLia室內設計師  www.interior-studio.example"
    '----------------------------------------------------------------[共用變數宣告]尾---

    Public ReadOnly Property ThisDrawing As AcadDocument
        Get
            ' Read fresh on every access, unlike the cached fields, so it always follows the
            ' current active document.
            ThisDrawing = Core.Application.DocumentManager.MdiActiveDocument.GetAcadDocument
        End Get
    End Property
    '----------------------------------------------------------------------------------
    Public Sub t()
        ' Any failing step, such as a menu already in the bar, is skipped silently and the routine
        ' goes on.
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        ' The trailing vbCr acts as Enter, so the command runs instead of waiting on the command
        ' line.
        ThisDrawing.SendCommand("_adcclose" & vbCr)

        If Not idEditDCPlanMenuOK Then
            idMainEditDCPlanMenu()
            ' The flag is set even if some builder failed, because errors are swallowed inside
            ' idMainEditDCPlanMenu.
            idEditDCPlanMenuOK = True
        End If
        ' Menus are found by name, so these strings must match exactly the names given to
        ' Menus.Add.
        idMenuGroup.Menus.InsertMenuInMenuBar("選擇平面圖庫", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("平面配置圖庫", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("繪製平面圖庫", "")
        idEditDCPlanActiveMenu = "平面配置圖庫"

        Call idToolBarEditDCPlan()

        Dim tmpLayer As AcadLayer
        tmpLayer = ThisDrawing.Layers.Item("0")
        With tmpLayer
            ' Color 7 is the AutoCAD index for white/black, with a continuous linetype.
            .color = 7
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            ' The layer is thawed and turned on first, because a frozen layer cannot be made
            ' current.
            .Freeze = False
        End With

        ThisDrawing.ActiveLayer = tmpLayer
    End Sub
    '----------------------------------------------------------------------------------
    Private Sub idMainEditDCPlanMenu()
        ' With errors resumed, a failing builder does not stop the builders after it.
        On Error Resume Next
        ' Runs first, because this is the call that sets idMenuGroup and creates the top menu.
        Call idEditDCPlanMenu()
        Call idEditDCPlanMenuA()
        Call idEditDCPlanMenuB()
        Call idEditDCPlanMenuC1()
        Call idEditDCPlanMenuC2()
        Call idEditDCPlanMenuC3()
        Call idEditDCPlanMenuD1()
        Call idEditDCPlanMenuD2()
        Call idEditDCPlanMenuD3()
        Call idEditDCPlanMenuE()
        Call idEditDCPlanMenuF()
        Call idEditDCPlanMenuG()
        Call idEditDCPlanMenuH()
        Call idEditDCPlanMenuI()

        Call idEditDCPlanMenuJ()
        Call idEditDCPlanMenuK()
        Call idEditDCPlanMenuL()
        Call idEditDCPlanMenuM()
        Call idEditDCPlanMenuN()

        Call idEditDCPlanMenuO()
        Call idEditDCPlanMenuP()

        Call idEditDCPlanMenuQ()
        Call idEditDCPlanMenuR()

        Call idEditDCPlanMenuXA()
        Call idEditDCPlanMenuXB()

        Call idEditDCPlanMenuDraw()
    End Sub
    '----------------------------------------------------------------------------------
    Private Sub idEditDCPlanMenu()
        On Error Resume Next
        ' Item(0) is the first menu group loaded in the application.
        idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)
        idMenu = idMenuGroup.Menus.Add("選擇平面圖庫")

        ' Passing Count + 1 puts each item after every existing one; for example, an empty menu
        ' gives index 1. "&A" marks the accelerator key.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "平  面  配  置  圖 &A", "idEditDCPA" & vbCr)
        ' Sets the status-bar help text shown while the item is highlighted, using the module's
        ' constant.
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天  花  配  置  圖 &B", "idEditDCPB" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' Separators also count as entries, so Count grows and later items still go to the end.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "平面尺寸放樣圖 &C1", "idEditDCPC1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花尺寸放樣圖 &C2", "idEditDCPC2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花設備放樣圖 &C3", "idEditDCPC3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花材料標示圖 &D1", "idEditDCPD1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "牆面材料標示圖 &D2", "idEditDCPD2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "地坪材料標示圖 &D3", "idEditDCPD3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "衛浴設備配置圖 &E", "idEditDCPE" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "廚具設備配置圖 &F", "idEditDCPF" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "燈具設備配置圖 &G", "idEditDCPG" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "電力設備配置圖 &H", "idEditDCPH" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "給水設備配置圖 &I", "idEditDCPI" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' Groups the building-service plans (air, fire, data, security, audio-visual) apart from
        ' the plumbing and power group above.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "空調設備配置圖 &J", "idEditDCPJ" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "消防設備配置圖 &K", "idEditDCPK" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "資訊設備配置圖 &L", "idEditDCPL" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "保全設備配置圖 &M", "idEditDCPM" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "視聽設備配置圖 &N", "idEditDCPN" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "指標設備配置圖 &O", "idEditDCPO" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "招牌設備配置圖 &P", "idEditDCPP" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "傢俱式樣索引圖 &Q", "idEditDCPQ" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "景觀設施配置圖 &R", "idEditDCPR" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' The last two items send the demolition-plan commands; no separator follows because they
        ' end the menu.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原有平面拆除圖 &XA", "idEditDCPXA" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "原有天花拆除圖 &XB", "idEditDCPXB" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
    End Sub

End Module
