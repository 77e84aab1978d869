' Builds four pull-down menus in the shared menu group idMenuGroup, one menu per sub, and each
' entry runs a command by name when picked. Every sub follows the same steps: clear idMenu, add a
' titled popup, exit if none came back, then append items and separators at the end by passing
' Count + 1. Every item's help string is set to idLicenseOrganization$. The shared variables
' idMenu and idMenuItem are overwritten by each sub, so after a sub returns they refer to its menu
' and its last entry. No sub reads what another leaves behind, so the four can run in any order.
Option Strict Off
Option Explicit On

Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Imports System.Math

Partial Module idMainEditDCPlan


    ''' <summary>
    ''' Builds the audio-visual equipment menu with thirteen command items. Each of the first eight
    ''' is followed by a separator, and the last five form one block with no separators, giving 21
    ''' entries on a fresh menu.
    ''' </summary>
    Private Sub idEditDCPlanMenuN()

        ' Any failing COM call is skipped rather than raised, so a failed Add or AddMenuItem does
        ' not stop the sub. The Nothing check below is the only explicit guard.
        On Error Resume Next

        ' Cleared first because, if Menus.Add fails under Resume Next and assigns nothing, idMenu
        ' would otherwise still point at the menu a previous sub built. The next line could then
        ' not detect the failure.
        idMenu = Nothing
        idMenu = idMenuGroup.Menus.Add("視聽設備圖庫")
        ' Without this exit every following call would act on a null reference, and each error
        ' would be silently swallowed.
        If idMenu Is Nothing Then Exit Sub
        ' Count + 1 lies past the last position, so each entry lands at the end. For example,
        ' Count is 0 here, so this item goes to position 1, the separator after it to 2 and the
        ' next item to 3. The macro is the command name plus a carriage return, which submits the
        ' command at the command line as if Enter were pressed.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花視聽設備", "idEditDCPN1" & vbCr)
        ' Every item in these menus gets this same help string, not a per-command description.
        idMenuItem.HelpString = idLicenseOrganization$
        ' AddSeparator's result is stored in idMenuItem only to reuse the variable. The next
        ' AddMenuItem overwrites it before any property is set on it.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "平面視聽設備", "idEditDCPN2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "視聽開關面板", "idEditDCPN3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "視聽設備箱", "idEditDCPN4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "視聽線管", "idEditDCPN5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "其它視聽管線", "idEditDCPN6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "樑柱穿孔", "idEditDCPN7" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "設備索引", "idEditDCPN8" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' From here on, items are appended back to back with no separators between them.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idEditDCPN9" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idEditDCPN10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idEditDCPN11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idEditDCPN12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idEditDCPN13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$

    End Sub

    ''' <summary>
    ''' Same layout and 21-entry count as idEditDCPlanMenuN. It has its own title and calls commands
    ''' idEditDCPO1 to idEditDCPO13 in the same numbered order.
    ''' </summary>
    Private Sub idEditDCPlanMenuO()

        On Error Resume Next

        idMenu = Nothing
        idMenu = idMenuGroup.Menus.Add("指標設備圖庫")
        ' A failed Add leaves idMenu as Nothing because of the reset above, so this sub builds
        ' nothing further.
        If idMenu Is Nothing Then Exit Sub
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花指標設備", "idEditDCPO1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "平面指標設備", "idEditDCPO2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "指標開關面板", "idEditDCPO3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "指標設備箱", "idEditDCPO4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "指標線管", "idEditDCPO5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "其它指標管線", "idEditDCPO6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "樑柱穿孔", "idEditDCPO7" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "設備索引", "idEditDCPO8" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The trailing five items share their titles with those in the other menus, but the suffix
        ' on each command name ties them to this menu.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idEditDCPO9" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idEditDCPO10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idEditDCPO11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idEditDCPO12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idEditDCPO13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$

    End Sub

    ''' <summary>
    ''' Same layout and 21-entry count as idEditDCPlanMenuN. It calls commands idEditDCPP1 to
    ''' idEditDCPP13.
    ''' </summary>
    Private Sub idEditDCPlanMenuP()

        On Error Resume Next

        idMenu = Nothing
        idMenu = idMenuGroup.Menus.Add("招牌設備圖庫")
        ' Same guard as in the other subs; without it, the item calls below would act on a null
        ' menu with their errors skipped.
        If idMenu Is Nothing Then Exit Sub
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花招牌設備", "idEditDCPP1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "平面招牌設備", "idEditDCPP2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "招牌開關面板", "idEditDCPP3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "招牌設備箱", "idEditDCPP4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "招牌線管", "idEditDCPP5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "其它招牌管線", "idEditDCPP6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "樑柱穿孔", "idEditDCPP7" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "設備索引", "idEditDCPP8" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idEditDCPP9" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idEditDCPP10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idEditDCPP11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idEditDCPP12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idEditDCPP13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$

    End Sub

    ''' <summary>
    ''' Shorter variant with nine items. Only the first four are each followed by a separator,
    ''' giving 13 entries on a fresh menu.
    ''' </summary>
    Private Sub idEditDCPlanMenuQ()

        On Error Resume Next

        idMenu = Nothing
        idMenu = idMenuGroup.Menus.Add("傢俱索引圖庫")
        If idMenu Is Nothing Then Exit Sub
        ' Numbering restarts at 1 for this menu's commands, idEditDCPQ1 to idEditDCPQ9.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "傢俱式樣索引", "idEditDCPQ1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "窗帘式樣索引", "idEditDCPQ2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "飾品式樣索引", "idEditDCPQ3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "器材式樣索引", "idEditDCPQ4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The shared trailing block starts here at number 5, whereas in the other three menus the
        ' same titles carry numbers 9 to 13.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idEditDCPQ5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idEditDCPQ6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idEditDCPQ7" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idEditDCPQ8" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$

        ' This is the last entry, so idMenuItem still refers to it when the sub returns.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idEditDCPQ9" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization$

    End Sub

End Module
