' Each public routine here switches the program into one drawing, library-editing or layer mode.
' It first calls idMenuMove to remove the previous mode's menus and hide its toolbars, then hands
' control to that mode's own module, and last stores the new mode's menu title in idActiveMain.
' idActiveMain is the shared state that ties these calls together: idMenuMove and draleLiaShowMove
' use it as the name of the menu to take off the menu bar. Every routine uses On Error Resume
' Next, so a missing menu, toolbar or failing call is skipped and the next line still runs.
Imports Autodesk.AutoCAD.Interop

Partial Module idMain

    Public Sub idDrawE()
        ' Because errors resume at the next line, idActiveMain is still updated even if idMainE.q
        ' fails, so the next idMenuMove will try to remove this mode's menu either way.
        On Error Resume Next
        ' idMenuMove must run before idActiveMain is reassigned, because it reads idActiveMain to
        ' remove the previous mode's menu; swapping the order would remove the new title instead
        ' and leave the old menu on the bar.
        Call idMenuMove()
        Call idMainE.q()
        ' The string is passed as-is to RemoveMenuFromMenuBar on the next mode switch, so it has
        ' to match the title of this mode's menu exactly.
        idActiveMain = "衛浴設備圖"
    End Sub

    Public Sub idDrawF()
        On Error Resume Next
        Call idMenuMove()
        Call idMainF.v()
        idActiveMain = "廚具設備圖"
    End Sub

    Public Sub idDrawG()
        On Error Resume Next
        Call idMenuMove()
        Call idMainG.w()
        idActiveMain = "燈具設備圖"
    End Sub
    Public Sub idDrawH()
        On Error Resume Next
        Call idMenuMove()
        Call idMainH.x()
        idActiveMain = "電力設備圖"
    End Sub


    Public Sub idDrawI()
        On Error Resume Next
        Call idMenuMove()
        Call idMainI.y()
        idActiveMain = "給水設備圖"
    End Sub

    Public Sub idDrawJ()
        On Error Resume Next
        Call idMenuMove()
        Call idMainJ.z()
        idActiveMain = "空調設備圖"
    End Sub
    Public Sub idDrawK()
        On Error Resume Next
        Call idMenuMove()
        Call idMainK.aa()
        idActiveMain = "消防設備圖"
    End Sub
    Public Sub idDrawL()
        On Error Resume Next
        Call idMenuMove()
        ' This is a call into the idMainL module, not a recursive call to this routine.
        Call idMainL.idDrawL()
        idActiveMain = "資訊設備圖"
    End Sub
    Public Sub idDrawM()
        On Error Resume Next
        Call idMenuMove()
        Call idMainM.ac()
        idActiveMain = "保全設備圖"
    End Sub

    Public Sub idDrawN()
        On Error Resume Next
        Call idMenuMove()
        ' Module-qualified call into idMainN, not recursion.
        Call idMainN.idDrawN()
        idActiveMain = "視聽設備圖"
    End Sub

    Public Sub idDrawO()
        On Error Resume Next
        Call idMenuMove()
        Call idMainO.ae()
        idActiveMain = "指標設備圖"
    End Sub

    Public Sub idDrawP()
        On Error Resume Next
        Call idMenuMove()
        Call idMainP.af()
        idActiveMain = "招牌設備圖"
    End Sub
    Public Sub idDrawQ()
        On Error Resume Next
        Call idMenuMove()
        Call idMainQ.ag()
        idActiveMain = "傢俱索引圖"
    End Sub

    Public Sub idDrawR()
        On Error Resume Next
        Call idMenuMove()
        Call idMainR.ah()
        idActiveMain = "景觀設施圖"
    End Sub

    Public Sub idDraw0A()
        On Error Resume Next
        Call idMenuMove()
        Call idMain0A.Main0A()
        idActiveMain = "原有平面圖"
    End Sub
    Public Sub idDraw0B()
        On Error Resume Next
        Call idMenuMove()
        ' Module-qualified call into idMain0B, not recursion.
        Call idMain0B.idDraw0B()
        idActiveMain = "原有天花圖"
    End Sub
    Public Sub idDrawXA()
        On Error Resume Next
        Call idMenuMove()
        Call idMainXA.al()
        idActiveMain = "平面拆除圖"
    End Sub
    Public Sub idDrawXB()
        On Error Resume Next
        Call idMenuMove()
        Call idMainXB.am()
        idActiveMain = "天花拆除圖"
    End Sub

    Public Sub idDrawY()  '繪製立面圖
        On Error Resume Next
        Call idMenuMove()
        Call idMainY.an()
        idActiveMain = "繪製立面圖"
    End Sub

    Public Sub idDrawZ()  '繪製大樣圖
        On Error Resume Next
        Call idMenuMove()
        Call idMainZ.ao()
        idActiveMain = "繪製大樣圖"
    End Sub

    Public Sub idDrawV() '繪製傢俱圖
        On Error Resume Next
        Call idMenuMove()
        Call idMainV.CallMe()
        idActiveMain = "繪製傢俱圖"
    End Sub

    Public Sub idDrawW() '繪製索引表
        On Error Resume Next
        Call idMenuMove()
        Call idMainW.idOpenMainMenu()
        idActiveMain = "繪製索引表"
    End Sub
    Public Sub idDrawX() '繪製封面
        On Error Resume Next
        Call idMenuMove()
        Call idMainX.ap()
        idActiveMain = "繪製封面"
    End Sub

    Public Sub idShape()  '創建外形
        On Error Resume Next
        Call idMenuMove()
        Call idMainShape.ai()
        idActiveMain = "建立外形"
    End Sub

    Public Sub idEditDCMyPapers()
        On Error Resume Next

        ' The dialog routines do not call idMenuMove or change idActiveMain, so the current mode's
        ' menus stay and the next mode switch still removes them.
        Dim dlg As New idDesignCenterPaperEditDia()
        dlg.Show()
    End Sub

    Public Sub idDesignCenterPaper()
        On Error Resume Next

        Dim dlg As New idDesignCenterPaperDia()
        dlg.Show()
    End Sub

    Public Sub idEditPaper() '編輯我的圖紙
        On Error Resume Next
        Call idMenuMove()
        Call idMainEditPaper.idEditPaperSetting()
        idActiveMain = "編輯我的圖紙"
    End Sub
    Public Sub idEditDCP() '選擇平面圖庫
        On Error Resume Next
        Call idMenuMove()
        Call idMainEditDCPlan.t()
        idActiveMain = "編輯平面圖庫"
    End Sub

    Public Sub idEditDCE() '編輯E圖庫
        On Error Resume Next
        Call idMenuMove()
        ' The library is chosen before idMainEditDC runs, and the matching design-center call comes last.
        Call idMainEditDC.idActiveEditDCE()
        Call idMainEditDC.idMainEditDC()
        idActiveMain = "編輯立面圖庫"

        Call idDesignCenterEditE()

    End Sub

    Public Sub idEditDCD() '編輯D圖庫
        On Error Resume Next
        Call idMenuMove()
        ' Same order as idEditDCE: pick the D library, run the shared editor, then open the
        ' matching design-center editor.
        Call idMainEditDC.idActiveEditDCD()
        Call idMainEditDC.idMainEditDC()
        idActiveMain = "編輯大樣圖庫"

        Call idDesignCenterEditD()

    End Sub

    Public Sub idEditDCF() '編輯F圖庫
        On Error Resume Next
        Call idMenuMove()
        Call idMainEditDC.idActiveEditDCF()
        Call idMainEditDC.idMainEditDC()
        idActiveMain = "編輯傢俱圖庫"

        Call idDesignCenterEditF()

    End Sub
    Public Sub idEditDCI() '編輯I圖庫
        On Error Resume Next
        Call idMenuMove()
        ' Each library routine differs only in which idActiveEdit routine picks the library, the
        ' title stored and the design-center editor called last.
        Call idMainEditDC.idActiveEditDCI()
        Call idMainEditDC.idMainEditDC()
        idActiveMain = "編輯索引圖庫"

        Call idDesignCenterEditI()

    End Sub
    Public Sub idEditDCT() '編輯T圖庫
        On Error Resume Next
        Call idMenuMove()
        Call idMainEditDC.idActiveEditDCT()
        Call idMainEditDC.idMainEditDC()
        idActiveMain = "編輯封面圖庫"

        Call idDesignCenterEditT()

    End Sub

    Public Sub idEditDCM() '編輯M圖庫
        On Error Resume Next
        Call idMenuMove()
        Call idMainEditDC.idActiveEditDCM()
        Call idMainEditDC.idMainEditDC()
        idActiveMain = "編輯我的圖庫"

        Call idDesignCenterEditM()

    End Sub
    Public Sub idEditDCMyBlocks() '編輯Mblocks
        On Error Resume Next
        Dim dlg As New idDesignCenterMyBlocksEditDia()
        dlg.Show()
    End Sub

    Public Sub idDesignCenterMyBlocks()
        On Error Resume Next
        ' Like idDesignCenterPaper, this only shows a dialog and leaves the menu bar and
        ' idActiveMain untouched.
        Dim dlg As New idDesignCenterMyBlocksDia()
        dlg.Show()
    End Sub
    Public Sub idLayersSelectRename()
        On Error Resume Next
        Call idMenuMove()
        ' Layer conversion follows the same clear-then-start pattern as the drawing modes, so its
        ' menu is removed on the next switch.
        Call idMainExchangeLayers.idMainXLayers()
        idActiveMain = "手選轉換圖層"
    End Sub
    Public Sub draleLiaShowMove()

        On Error Resume Next


        ' Unlike idMenuMove, this routine also removes the "室內設計" menu, and it deletes toolbars
        ' instead of hiding them. It does not reset any system variables.
        idMenuGroup.Menus.RemoveMenuFromMenuBar("室內設計")
        ' The current mode's menu is removed through idActiveMain, but idActiveMain is not cleared
        ' here, so a later idMenuMove will try to remove the same title again and the error is
        ' skipped.
        idMenuGroup.Menus.RemoveMenuFromMenuBar(idActiveMain)

        idMenuGroup.Menus.RemoveMenuFromMenuBar("圖紙比列")
        idMenuGroup.Menus.RemoveMenuFromMenuBar("列印出圖")
        idMenuGroup.Menus.RemoveMenuFromMenuBar("計算圖面")
        idMenuGroup.Menus.RemoveMenuFromMenuBar("計算工具")
        idMenuGroup.Menus.RemoveMenuFromMenuBar("原有平面")
        idMenuGroup.Menus.RemoveMenuFromMenuBar("原有天花")
        idMenuGroup.Menus.RemoveMenuFromMenuBar("設計平面")
        idMenuGroup.Menus.RemoveMenuFromMenuBar("設計天花")
        idMenuGroup.Menus.RemoveMenuFromMenuBar("開啟圖紙")
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製圖紙")
        idMenuGroup.Menus.RemoveMenuFromMenuBar("編輯圖名")
        idMenuGroup.Menus.RemoveMenuFromMenuBar("選擇平面圖庫")

        Call idEditDCPlanMenuMove()

        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製平面圖庫")
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製立面圖庫")
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製大樣圖庫")
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製傢俱圖庫")
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製索引圖庫")
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製封面圖庫")
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製我的圖庫")


        ' Toolbars are looked up in the first menu group only; each Delete is independent, so a
        ' toolbar that is not found there is skipped and the rest are still deleted.
        With ThisDrawing.Application.MenuGroups.Item(0).Toolbars
            ' "基本工具" is deleted here but never hidden by idToolBarOff, so only this routine
            ' removes it.
            .Item("基本工具").Delete()
            .Item("標準圖筆").Delete()

            .Item("繪製圖紙").Delete()
            ' After these deletions a later idToolBarOff call cannot find the toolbars, and its
            ' Visible lines are skipped by the error handler.
            .Item("繪製平面圖庫").Delete()
            .Item("繪製圖庫").Delete()
            .Item("計算圖面").Delete()
            .Item("建立外形").Delete()
            .Item("圖層轉換").Delete()

            .Item("建立面域名稱圖層一").Delete()
            .Item("建立面域名稱圖層二").Delete()
            .Item("建立面域名稱圖層三").Delete()
            .Item("建立面域名稱圖層四").Delete()

            .Item("建立物件名稱圖層一").Delete()
            .Item("建立物件名稱圖層二").Delete()
            .Item("建立物件名稱圖層三").Delete()
            .Item("建立物件名稱圖層四").Delete()
        End With

    End Sub

    Private Sub idMenuMove()
        '刪除在選單上的工具列

        On Error Resume Next


        ' This removes the menu of the mode set last. The routine then removes every fixed menu
        ' title that any mode may have added.
        idMenuGroup.Menus.RemoveMenuFromMenuBar(idActiveMain)

        idMenuGroup.Menus.RemoveMenuFromMenuBar("圖紙比列")
        idMenuGroup.Menus.RemoveMenuFromMenuBar("列印出圖")
        idMenuGroup.Menus.RemoveMenuFromMenuBar("計算圖面")
        idMenuGroup.Menus.RemoveMenuFromMenuBar("計算工具")
        idMenuGroup.Menus.RemoveMenuFromMenuBar("原有平面")
        idMenuGroup.Menus.RemoveMenuFromMenuBar("原有天花")
        idMenuGroup.Menus.RemoveMenuFromMenuBar("設計平面")
        idMenuGroup.Menus.RemoveMenuFromMenuBar("設計天花")
        idMenuGroup.Menus.RemoveMenuFromMenuBar("開啟圖紙")
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製圖紙")
        idMenuGroup.Menus.RemoveMenuFromMenuBar("編輯圖名")

        idMenuGroup.Menus.RemoveMenuFromMenuBar("選擇平面圖庫")
        ' The plan-library menu cleanup is called between the select and draw library removals, so
        ' the same order is kept in draleLiaShowMove.
        Call idEditDCPlanMenuMove()
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製平面圖庫")
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製立面圖庫")
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製大樣圖庫")
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製傢俱圖庫")
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製索引圖庫")
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製封面圖庫")
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製我的圖庫")

        ' The toolbars are only hidden, so they can still be found by name later. The system
        ' variables are then set to known values: MENUBAR 1 shows the menu bar, FILEDIA 1 turns on
        ' file dialogs, FIELDDISPLAY 0 turns off field background shading, and
        ' LAYOUTCREATEVIEWPORT 0 stops new layouts from getting a viewport automatically.
        idToolBarOff()
        ThisDrawing.SetVariable("MENUBAR", 1)
        ThisDrawing.SetVariable("FILEDIA", 1)
        ThisDrawing.SetVariable("FIELDDISPLAY", 0)
        ThisDrawing.SetVariable("LAYOUTCREATEVIEWPORT", 0)

    End Sub

    ''' <summary>
    ''' Hides the toolbars without deleting them, so later code can still find them by name. Unlike
    ''' draleLiaShowMove, this does not touch "基本工具".
    ''' </summary>
    Private Sub idToolBarOff()
        On Error Resume Next
        ' One variable is reused for every toolbar. If a lookup fails, the assignment is skipped
        ' and the variable still holds the previous toolbar, so the next line only hides that
        ' toolbar again. If the first lookup fails, the variable is Nothing and setting Visible
        ' raises an error that is skipped.
        Dim idToolBar As AcadToolbars = ThisDrawing.Application.MenuGroups.Item(0).Toolbars
        Dim idToolBarSub As AcadToolbar = idToolBar.Item("標準圖筆")
        idToolBarSub.Visible = False


        idToolBarSub = idToolBar.Item("繪製圖紙")
        idToolBarSub.Visible = False

        idToolBarSub = idToolBar.Item("繪製平面圖庫")
        idToolBarSub.Visible = False

        idToolBarSub = idToolBar.Item("繪製圖庫")
        idToolBarSub.Visible = False

        idToolBarSub = idToolBar.Item("計算圖面")
        idToolBarSub.Visible = False

        idToolBarSub = idToolBar.Item("建立外形")
        idToolBarSub.Visible = False

        idToolBarSub = idToolBar.Item("圖層轉換")
        idToolBarSub.Visible = False

        ' The four region-name toolbars and the four object-name toolbars are hidden one by one,
        ' in the same order that draleLiaShowMove deletes them.
        idToolBarSub = idToolBar.Item("建立面域名稱圖層一")
        idToolBarSub.Visible = False

        idToolBarSub = idToolBar.Item("建立面域名稱圖層二")
        idToolBarSub.Visible = False

        idToolBarSub = idToolBar.Item("建立面域名稱圖層三")
        idToolBarSub.Visible = False

        idToolBarSub = idToolBar.Item("建立面域名稱圖層四")
        idToolBarSub.Visible = False

        idToolBarSub = idToolBar.Item("建立物件名稱圖層一")
        idToolBarSub.Visible = False

        idToolBarSub = idToolBar.Item("建立物件名稱圖層二")
        idToolBarSub.Visible = False

        idToolBarSub = idToolBar.Item("建立物件名稱圖層三")
        idToolBarSub.Visible = False

        ' This is the last toolbar hidden; every toolbar name here also appears in
        ' draleLiaShowMove's delete list.
        idToolBarSub = idToolBar.Item("建立物件名稱圖層四")
        idToolBarSub.Visible = False


    End Sub

End Module
