' Builds and shows an AutoCAD pull-down menu for editing drawing-library content, and prepares the
' drawing for it. One of the idActiveEditDC* subs first stores a mode name in idActiveEditDC.
' idMainEditDC then switches to model space, closes DesignCenter and builds the menu through
' idEditDCDrawMenu, once per mode. It then adds that menu and two existing menus to the menu bar,
' sets up toolbars and makes layer 0 current. The menu objects, mode name and per-mode flags are
' module-level state shared across calls, and every routine runs under On Error Resume Next, so
' failures are skipped rather than raised.
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.ApplicationServices.Application
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.DatabaseServices.TransactionManager
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput

Imports ACAD = Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports System.Runtime.InteropServices
Imports Autodesk.AutoCAD.Colors
Imports AcadApplication = Autodesk.AutoCAD.Interop.AcadApplication
Imports AcAp = Autodesk.AutoCAD.ApplicationServices.Application

Module idMainEditDC

    ''' <summary>
    ''' These three are captured once, when the module is first used, so they keep pointing at the
    ''' document and database that were active then, even if the user later switches drawings.
    ''' </summary>
    Private idDocument As Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument

    Private idEditor As Editor = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Editor
    Private idDatabase As Database = HostApplicationServices.WorkingDatabase
    Public ReadOnly Property ThisDrawing() As ACAD.AcadDocument
        Get
            ' Re-read on every access, so unlike the fields above it returns the COM document of
            ' whichever drawing is active at the time of the call.
            Return DocumentExtension.GetAcadDocument(Application.DocumentManager.MdiActiveDocument)
        End Get
    End Property

    ''' <summary>
    ''' Shared by idMainEditDC and idEditDCDrawMenu: idMenuGroup is the first loaded menu group,
    ''' idMenu the menu built most recently, idSubMenu the hatch submenu and idMenuItem the entry
    ''' added last.
    ''' </summary>
    Private idMenuGroup As ACAD.AcadMenuGroup
    Private idMenu As ACAD.AcadPopupMenu
    Private idSubMenu As ACAD.AcadPopupMenu
    Private idSubSubMenu As ACAD.AcadPopupMenu
    Private idMenuItem As ACAD.AcadPopupMenuItem

    ''' <summary>
    ''' One flag per mode, set True once that mode's menu has been built, so later calls for the
    ''' same mode skip rebuilding it.
    ''' </summary>
    Private idEditDCEMenuOK As Boolean
    Private idEditDCDMenuOK As Boolean
    Private idEditDCFMenuOK As Boolean
    Private idEditDCIMenuOK As Boolean
    Private idEditDCTMenuOK As Boolean
    Private idEditDCMMenuOK As Boolean
    ''' <summary>
    ''' Mode name written by the idActiveEditDC* subs; it picks the flag in idMainEditDC and is also
    ''' the menu's title, so the Case labels and these strings must match exactly.
    ''' </summary>
    Private idActiveEditDC As String

    ''' <summary>
    ''' Used as the status-bar help string of every item the menu adds.
    ''' </summary>
    Private Const idLicenseOrganization As String = "draleLia室內設計師  www.interiorsoft.example"

    ''' <summary>
    ''' 主程式 - 11.C - 繪製圖庫系統
    ''' </summary>
    Public Sub idMainEditDC()

        ' With errors resumed, a failing step, such as a menu name that cannot be found below, is
        ' skipped and the rest of the setup still runs.
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        ' Closes the DesignCenter palette before the menu and toolbars are set up.
        ThisDrawing.SendCommand("_adcclose" & vbCr)

        ' For example, after idActiveEditDCF the furniture case runs: if idEditDCFMenuOK is False
        ' the menu is built, and the flag becomes True only if idMenu was actually created.
        Select Case idActiveEditDC
            Case "繪製立面圖庫"
                If idEditDCEMenuOK = False Then
                    idEditDCDrawMenu()
                    idEditDCEMenuOK = (idMenu IsNot Nothing)
                End If
            Case "繪製大樣圖庫"
                If idEditDCDMenuOK = False Then
                    idEditDCDrawMenu()
                    idEditDCDMenuOK = (idMenu IsNot Nothing)
                End If
            Case "繪製傢俱圖庫"
                If idEditDCFMenuOK = False Then
                    idEditDCDrawMenu()
                    idEditDCFMenuOK = (idMenu IsNot Nothing)
                End If
            Case "繪製索引圖庫"
                If idEditDCIMenuOK = False Then
                    idEditDCDrawMenu()
                    idEditDCIMenuOK = (idMenu IsNot Nothing)
                End If
            Case "繪製封面圖庫"
                If idEditDCTMenuOK = False Then
                    idEditDCDrawMenu()
                    idEditDCTMenuOK = (idMenu IsNot Nothing)
                End If
            Case "繪製我的圖庫"
                If idEditDCMMenuOK = False Then
                    idEditDCDrawMenu()
                    idEditDCMMenuOK = (idMenu IsNot Nothing)
                End If
            ' Any other value, including a name that was never set, shares idEditDCMMenuOK with
            ' the my-library case, so building in either case stops both from rebuilding.
            Case Else
                If idEditDCMMenuOK = False Then
                    idEditDCDrawMenu()
                    idEditDCMMenuOK = (idMenu IsNot Nothing)
                End If
        End Select

        'insert menu to menu bar
        idMenuGroup.Menus.InsertMenuInMenuBar(idActiveEditDC, "")
        ' These two menus are looked up by name in the same group and are not created here; if
        ' either is absent, the insert fails and is skipped.
        idMenuGroup.Menus.InsertMenuInMenuBar("圖紙比列", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("列印出圖", "")
        'insert menu to menu bar


        '  設定 ToolBars
        '-----------------------------------
        idDrawToolBars.idToolBarEditDC()
        '-----------------------------------
        '  設定 ToolBars 


        Dim EditDCRLayer As AcadLayer
        ' Resets layer 0 to white, continuous, on and thawed, then makes it current, the same base
        ' state that the menu's layer-0 macros and save item rely on.
        EditDCRLayer = ThisDrawing.Layers.Item("0")
        EditDCRLayer.color = AcColor.acWhite
        EditDCRLayer.Linetype = "CONTINUOUS"
        EditDCRLayer.LayerOn = True
        EditDCRLayer.Freeze = False
        ThisDrawing.ActiveLayer = EditDCRLayer

    End Sub

    ''' <summary>
    ''' Adds a menu named idActiveEditDC to the first menu group and fills it in order. Each entry
    ''' is placed at Count + 1, which appends it after the last one, so the order of these calls is
    ''' the order shown in the menu.
    ''' </summary>
    Private Sub idEditDCDrawMenu()

        On Error Resume Next

        'install toolbar menu system
        idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)
        ' Cleared before Add so that, if Add fails, idMenu stays Nothing and idMainEditDC leaves
        ' the mode's flag False, retrying on the next call.
        idMenu = Nothing
        idMenu = idMenuGroup.Menus.Add(idActiveEditDC)
        ' Chr(3) twice cancels any running command, like ^C^C in menu macros. The macro then
        ' forces model space, turns all layers on, makes layer 0 current in red and continuous,
        ' sets color and linetype to by-layer and starts LINE.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.50 實線（紅色）0", Chr(3) & Chr(3) & "_tilemode 1 _-layer _on * _m 0 _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer  _line" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' Same setup, but the object color is overridden to 8 while the layer stays red; the next
        ' item also sets the HIDDEN linetype.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.10 實線（深灰）0", Chr(3) & Chr(3) & "_tilemode 1 _-layer _on * _m 0 _c 1  _l CONTINUOUS   _-color 8 _-linetype _s _bylayer  _line" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.10 虛線（深灰）0", Chr(3) & Chr(3) & "_tilemode 1 _-layer _on * _m 0 _c 1  _l CONTINUOUS   _-color 8 _-linetype _s HIDDEN  _line" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' From here, entries run commands by name, each ending in vbCr so the command executes at
        ' once.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.70 實線（暗紅）", "idDrawPen10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.50 實線（紅色）", "idDrawPen1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.50 實線（黃色）", "idDrawPen2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.35 實線（綠色）", "idDrawPen3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.35 實線（青藍）", "idDrawPen4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.25 實線（藍色）", "idDrawPen5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.25 實線（紫紅）", "idDrawPen6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.18 實線（白色）", "idDrawPen7" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.10 實線（深灰）", "idDrawPen8" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.10 實線（淺灰）", "idDrawPen9" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.35 虛線（綠色）", "idDrawPen11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "0.10 虛線（深灰）", "idDrawPen14" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線 （淺灰）", "idDrawPen12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸 （淺灰）", "idDrawPen13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框 （紅色）", "idDrawPen15" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "多行文字 （深灰）", "idDrawPen16" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "單行文字 （深灰）", "idDrawPen17" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '  剖面線 - subMenu
        '--------------------------------------------------------
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "剖  面  線 （灰階）")
        ' These entries go into the submenu created just above and are indexed by its own Count,
        ' with a separator between each pair.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "1. 純黑色", "idDrawPen18" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "2. 暗灰階", "idDrawPen19" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "3. 深灰階", "idDrawPen20" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "4. 中灰階", "idDrawPen21" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "5. 淺灰階", "idDrawPen22" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "6. 淡灰階", "idDrawPen23" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "7. 純白色", "idDrawPen24" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' Back on the main menu: this separator closes off the hatch submenu group.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '--------------------------------------------------------
        '  剖面線 - subMenu
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "剖面線基準點", Chr(3) & Chr(3) & "_snapbase" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "定義屬性", Chr(3) & Chr(3) & "_attdef" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "編輯屬性定義", Chr(3) & Chr(3) & "_eattedit" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "建立圖塊", Chr(3) & Chr(3) & "_block" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖塊屬性管理員", Chr(3) & Chr(3) & "_battman" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' No vbCr here: the backslash pauses for the user to select objects, _i answers the
        ' Individually option, and the trailing spaces act as Enter to accept the remaining
        ' prompts.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "分解成「繪製圖層」", Chr(3) & Chr(3) & "_xplode \ _i  ")
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "變更為目前圖層", Chr(3) & Chr(3) & "_laycur" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' Runs the idBlocksManage command by name.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖塊計算器", "idBlocksManage" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' Before QSAVE, this resets layer 0 to white (7) and color and linetype to by-layer,
        ' leaving the drawing in the state idMainEditDC sets up.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "儲存圖面(&S)", Chr(3) & Chr(3) & "_tilemode 1 _-layer _on * _m 0 _c 7  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer  _qsave" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        'install toolbar menu system

    End Sub

    ''' <summary>
    ''' Call before idMainEditDC to choose the elevation-library mode; the string must stay
    ''' identical to its Case label and becomes the menu title.
    ''' </summary>
    Public Sub idActiveEditDCE()
        On Error Resume Next
        idActiveEditDC = "繪製立面圖庫"
    End Sub

    ''' <summary>
    ''' Same as above, for the detail-library mode.
    ''' </summary>
    Public Sub idActiveEditDCD()
        On Error Resume Next
        idActiveEditDC = "繪製大樣圖庫"
    End Sub

    ''' <summary>
    ''' Same as above, for the furniture-library mode.
    ''' </summary>
    Public Sub idActiveEditDCF()
        On Error Resume Next
        idActiveEditDC = "繪製傢俱圖庫"
    End Sub

    ''' <summary>
    ''' Same as above, for the index-library mode.
    ''' </summary>
    Public Sub idActiveEditDCI()
        On Error Resume Next
        idActiveEditDC = "繪製索引圖庫"
    End Sub

    ''' <summary>
    ''' Same as above, for the cover-library mode.
    ''' </summary>
    Public Sub idActiveEditDCT()
        On Error Resume Next
        idActiveEditDC = "繪製封面圖庫"
    End Sub

    ''' <summary>
    ''' Same as above, for the my-library mode, whose flag is shared with the Case Else branch.
    ''' </summary>
    Public Sub idActiveEditDCM()
        On Error Resume Next
        idActiveEditDC = "繪製我的圖庫"
    End Sub


End Module
