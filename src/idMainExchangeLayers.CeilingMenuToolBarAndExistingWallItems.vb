' Builds part of an AutoCAD interface for layer work and provides commands that prepare and
' activate specific drawing layers. idMainXLayersB fills a new pull-down menu in idMenuGroup with
' ceiling-design entries, each sending a numbered idXLayerB command. idToolBarXLayers builds a
' layer toolbar in the application's first menu group and shows it at a fixed screen position. The
' idXLayer0A routines each switch to model space, get a named red layer, set its linetype, turn it
' on, thaw it and make it current. Every routine uses On Error Resume Next, so a failing step is
' skipped and the remaining steps still run.
Imports System.Reflection

Partial Module idMainExchangeLayers


    ''' <summary>
    ''' Writes into the module-level idMenuGroup, idMenu, idMenuItem and idSubMenu, so idMenuGroup
    ''' must already refer to a loaded menu group when this runs.
    ''' </summary>
    Private Sub idMainXLayersB()
        On Error Resume Next

        ' Every later top-level entry goes into the pull-down created here, so it must be the
        ' first step.
        idMenu = idMenuGroup.Menus.Add("設計天花")

        ' Passing idMenu.Count + 1 as the index appends to the end: on an empty menu this item
        ' lands at 1, the next at 2 and the separator at 3. The macro is the command name plus
        ' vbCr, which acts as Enter so the command runs as soon as it is picked. HelpString sets
        ' the status-bar text for the item.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "可  見  樑", "idXLayerB1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "隱  藏  樑", "idXLayerB2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' A separator takes a slot and raises Count, so the following item's index still points
        ' past it.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花屋簷", "idXLayerB3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "遮  雨  棚", "idXLayerB4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "造型天花", "idXLayerB5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "暗架天花", "idXLayerB6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "明架天花", "idXLayerB7" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "光溝天花", "idXLayerB8" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "包樑天花", "idXLayerB9" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花線板", "idXLayerB10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天  井  窗", "idXLayerB11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "窗  帘  盒", "idXLayerB12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "維  修  孔", "idXLayerB13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "門扇上框", "idXLayerB14" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "衛浴設備", "idXLayerB15" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "廚具設備", "idXLayerB16" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' The submenu is one slot in idMenu; entries 17 to 24 are appended to idSubMenu using its
        ' own Count, not the parent's.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "燈具設備")

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "吊式燈", "idXLayerB17" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "嵌入燈", "idXLayerB18" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "吸頂燈", "idXLayerB19" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "軌道燈", "idXLayerB20" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "ＯＡ燈", "idXLayerB21" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "吊扇燈", "idXLayerB22" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "隱藏天燈", "idXLayerB23" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "天花燈具", "idXLayerB24" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' Adding to idMenu again resumes the main menu after the lighting submenu, so the order of
        ' these calls sets the on-screen order.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "電力設備", "idXLayerB25" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "給水設備", "idXLayerB26" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "空調設備", "idXLayerB27" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "消防設備", "idXLayerB28" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "資訊設備", "idXLayerB29" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "保全設備", "idXLayerB30" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "視聽設備", "idXLayerB31" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "指標設備", "idXLayerB32" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "招牌設備", "idXLayerB33" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' The command numbers run from idXLayerB1 to idXLayerB38 across both the main menu and the
        ' submenu, with no gaps.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idXLayerB34" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idXLayerB35" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idXLayerB36" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idXLayerB37" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idXLayerB38" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization


    End Sub


    ''' <summary>
    ''' The toolbar goes into MenuGroups.Item(0), which need not be the idMenuGroup used by the menu
    ''' routines.
    ''' </summary>
    Private Sub idToolBarXLayers()
        On Error Resume Next

        Dim aToolBars As Autodesk.AutoCAD.Interop.AcadToolbars
        Dim aToolBar As Autodesk.AutoCAD.Interop.AcadToolbar

        aToolBars = ThisDrawing.Application.MenuGroups.Item(0).Toolbars
        aToolBar = aToolBars.Add("圖層轉換")
        Dim toolbarbutton As Autodesk.AutoCAD.Interop.AcadToolbarItem

        ' A leading underscore makes AutoCAD read the command by its English name, so the macro
        ' works in a localized program. Missing.Value fills the optional flyout argument, which
        ' gives a plain button.
        toolbarbutton = aToolBar.AddToolbarButton(aToolBar.Count + 1, "變更為目前圖層",
                                "將選取的物件的圖層性質變更為目前圖層",
                                Chr(3) & Chr(3) & "_laycur" & vbCr, Missing.Value)
        ' The same bitmap is used for both the small and large icon. The path is relative, so it
        ' resolves against the process's current directory; if the file is not found there, the
        ' button keeps no custom image.
        toolbarbutton.SetBitmaps(".\idIcons\idLaycur.bmp", ".\idIcons\idLaycur.bmp")

        toolbarbutton = aToolBar.AddToolbarButton(aToolBar.Count + 1, "圖層合併",
                                "將選取的圖層合併至目標圖層，並從圖面中移除先前的圖層",
                                Chr(3) & Chr(3) & "_laymrg" & vbCr, Missing.Value)
        toolbarbutton.SetBitmaps(".\idIcons\idLaymrg.bmp", ".\idIcons\idLaymrg.bmp")

        toolbarbutton = aToolBar.AddToolbarButton(aToolBar.Count + 1, "圖層相符",
                                "變更所選取物件的圖層以與目標圖層相符",
                                Chr(3) & Chr(3) & "_laymch" & vbCr, Missing.Value)
        toolbarbutton.SetBitmaps(".\idIcons\idLaymch.bmp", ".\idIcons\idLaymch.bmp")

        ' This macro also starts with Chr(3) twice, so any active command is cancelled before it
        ' runs.
        toolbarbutton = aToolBar.AddToolbarButton(aToolBar.Count + 1, "關閉圖面中所有 draleLia 的圖層",
                       "關閉圖面中所有 draleLia 的圖層",
                       Chr(3) & Chr(3) & "idLayersOffAll" & vbCr, Missing.Value)
        toolbarbutton.SetBitmaps(".\idIcons\idLayersOffAll.bmp", ".\idIcons\idLayersOffAll.bmp")
        ' The returned separator is stored in toolbarbutton only to keep the pattern; nothing
        ' reads it before it is overwritten.
        toolbarbutton = aToolBar.AddSeparator(aToolBar.Count + 1)


        ' Unlike the built-in layer commands, idLayersOnAll and idLayersOffAll have no underscore,
        ' since they are names defined by this program.
        toolbarbutton = aToolBar.AddToolbarButton(aToolBar.Count + 1, "打開圖面中所有 draleLia 的圖層",
                       "打開圖面中所有 draleLia 的圖層",
                       Chr(3) & Chr(3) & "idLayersOnAll" & vbCr, Missing.Value)
        toolbarbutton.SetBitmaps(".\idIcons\idLayersOnAll.bmp", ".\idIcons\idLayersOnAll.bmp")

        toolbarbutton = aToolBar.AddToolbarButton(aToolBar.Count + 1, "打開圖面中的所有圖層",
                       "打開圖面中的所有圖層",
                       Chr(3) & Chr(3) & "_layon" & vbCr, Missing.Value)
        toolbarbutton.SetBitmaps(".\idIcons\idLayon.bmp", ".\idIcons\idLayon.bmp")
        toolbarbutton = aToolBar.AddSeparator(aToolBar.Count + 1)

        toolbarbutton = aToolBar.AddToolbarButton(aToolBar.Count + 1, "關閉所選物件的圖層",
                       "關閉所選物件的圖層",
                       Chr(3) & Chr(3) & "_layoff" & vbCr, Missing.Value)
        toolbarbutton.SetBitmaps(".\idIcons\idLayoff.bmp", ".\idIcons\idLayoff.bmp")

        ' The toolbar is fetched again by name, so visibility and position apply to whichever
        ' toolbar holds that name. Left 120 and top 180 are screen pixels.
        aToolBar = aToolBars.Item("圖層轉換")
        aToolBar.Visible = True
        aToolBar.left = 120
        aToolBar.top = 180

    End Sub


    ''' <summary>
    ''' Makes the site-boundary layer current, first loading its custom linetype if the drawing
    ''' lacks it.
    ''' </summary>
    Sub idXLayer0A1()
        On Error Resume Next

        ' Model space becomes active so that drawing after this command lands on the new current
        ' layer in model space.
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acModelSpace

        Dim i As Integer
        Dim idLayerCount As String = ""
        ' idLayerCount stays empty unless a loaded linetype's name matches exactly. For example,
        ' if only three standard linetypes are loaded, none match and the Load below runs.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "建築地界" Then
                idLayerCount = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        If idLayerCount = "" Then
            ThisDrawing.Linetypes.Load("建築地界", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        Dim myLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        ' If the layer already exists, Layers.Add returns that layer, so running the command again
        ' resets its properties instead of failing.
        myLayer = ThisDrawing.Layers.Add("0_原建築地界")
        myLayer.color = 12              '紅色
        myLayer.Linetype = "建築地界"      'LayerLinetype不可為連續線
        myLayer.LayerOn = True
        myLayer.Freeze = False
        ' This is the last step because AutoCAD will not make a frozen layer current; thawing
        ' first lets the assignment succeed.
        ThisDrawing.ActiveLayer = myLayer

    End Sub

    ''' <summary>
    ''' Follows the pattern of idXLayer0A1 without a linetype check, since CONTINUOUS exists in
    ''' every drawing.
    ''' </summary>
    Sub idXLayer0A2()
        On Error Resume Next

        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acModelSpace

        Dim myLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        myLayer = ThisDrawing.Layers.Add("0_原結構牆柱")
        myLayer.color = 12                      '紅色
        myLayer.Linetype = "CONTINUOUS"
        myLayer.LayerOn = True
        myLayer.Freeze = False
        ThisDrawing.ActiveLayer = myLayer

    End Sub

    ''' <summary>
    ''' Same sequence as idXLayer0A2; only the layer name differs.
    ''' </summary>
    Sub idXLayer0A3()
        On Error Resume Next

        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acModelSpace

        Dim myLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        myLayer = ThisDrawing.Layers.Add("0_原隔間牆")
        myLayer.color = 12                      '紅色
        myLayer.Linetype = "CONTINUOUS"
        myLayer.LayerOn = True
        myLayer.Freeze = False
        ThisDrawing.ActiveLayer = myLayer

    End Sub

    ''' <summary>
    ''' Same sequence again for a fourth layer name; the color and linetype match the two routines
    ''' above.
    ''' </summary>
    Sub idXLayer0A3_1()
        On Error Resume Next

        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acModelSpace

        Dim myLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        myLayer = ThisDrawing.Layers.Add("0_原輕隔間牆")
        myLayer.color = 12                      '紅色
        myLayer.Linetype = "CONTINUOUS"
        myLayer.LayerOn = True
        myLayer.Freeze = False
        ThisDrawing.ActiveLayer = myLayer

    End Sub

End Module
