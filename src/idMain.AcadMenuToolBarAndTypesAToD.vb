' Builds the add-in's AutoCAD menu and toolbar entries and the entry points for its drawing types.
' idMenuAcad appends items to the Draw, Dimension and Modify pull-down menus, then compares
' license values read from the registry with a disk serial read through WMI to choose the label of
' the startup item it adds to the Help menu. idMainToolBar creates one toolbar of buttons that
' send command strings, then shows it and docks it on the right. Each idDraw routine runs
' idMenuMove, calls one drawing module, then records the active drawing type in idActiveMain.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry

Partial Module idMain


    ''' <summary>
    ''' Adds items to existing pull-down menus. Nothing checks whether the items are already there,
    ''' so each extra call appends another copy of every item.
    ''' </summary>
    Private Sub idMenuAcad()

        ' Any failing step is skipped silently: a menu tag that is not found adds nothing, and a
        ' failed registry or WMI read leaves its variable Nothing.
        On Error Resume Next

        '//************************************************************
        '增加「功能表」項目
        '//************************************************************
        Dim acadApp As AcadApplication = ThisDrawing.Application
        ' Menus are found by TagString, not by caption, so the text shown on the menu bar has no
        ' effect on matching.
        Dim acadMenuBar As AcadMenuBar = acadApp.MenuBar
        Dim acadPopupMenu As AcadPopupMenu

        ' Passing Count + 1 as the index appends after the last entry; Count grows after every
        ' add, so the next item lands after the one just added. Exit For stops at the first menu
        ' with a matching tag.
        For Each acadPopupMenu In acadMenuBar
            If acadPopupMenu.TagString = "ID_MnDraw" Then '「繪圖」功能表
                idMenuItem = acadPopupMenu.AddSeparator(acadPopupMenu.Count + 1)
                ' The two Chr(3) characters cancel any running command before the macro runs. The
                ' underscore selects the English command name. vbCr acts as Enter to submit the
                ' command.
                idMenuItem = acadPopupMenu.AddMenuItem(acadPopupMenu.Count + 1, "文字無鏡射(&0)", Chr(3) & Chr(3) & "_mirrtext 0" & vbCr)
                idMenuItem.HelpString = idLicenseOrganization
                idMenuItem = acadPopupMenu.AddMenuItem(acadPopupMenu.Count + 1, "文字有鏡射(&1)", Chr(3) & Chr(3) & "_mirrtext 1" & vbCr)
                idMenuItem.HelpString = idLicenseOrganization
                idMenuItem = acadPopupMenu.AddSeparator(acadPopupMenu.Count + 1)
                idMenuItem = acadPopupMenu.AddMenuItem(acadPopupMenu.Count + 1, "剖面線基準點(&B)", Chr(3) & Chr(3) & "_snapbase" & vbCr)
                idMenuItem.HelpString = idLicenseOrganization
                idMenuItem = acadPopupMenu.AddSeparator(acadPopupMenu.Count + 1)
                ' Custom commands such as idLinetypeAll are sent without the cancel prefix, so
                ' they start inside whatever command is already running.
                idMenuItem = acadPopupMenu.AddMenuItem(acadPopupMenu.Count + 1, "載入全部線型(&L)", "idLinetypeAll" & vbCr)
                idMenuItem.HelpString = idLicenseOrganization
                Exit For
            End If
        Next

        For Each acadPopupMenu In acadMenuBar
            If acadPopupMenu.TagString = "ID_MnDimensi" Then '「標註」功能表
                idMenuItem = acadPopupMenu.AddSeparator(acadPopupMenu.Count + 1)
                idMenuItem = acadPopupMenu.AddMenuItem(acadPopupMenu.Count + 1, "標註尺寸：公分 cm(&C)", "idDimScaleCM" & vbCr)
                idMenuItem.HelpString = idLicenseOrganization
                idMenuItem = acadPopupMenu.AddMenuItem(acadPopupMenu.Count + 1, "標註尺寸：公釐 mm(&M)", "idDimScaleMM" & vbCr)
                idMenuItem.HelpString = idLicenseOrganization
                Exit For
            End If
        Next

        For Each acadPopupMenu In acadMenuBar
            If acadPopupMenu.TagString = "ID_MnModify" Then '「修改」功能表
                idMenuItem = acadPopupMenu.AddSeparator(acadPopupMenu.Count + 1)
                ' The backslash pauses the macro for the user's object selection. The trailing
                ' space acts as Enter before "_i" is answered.
                idMenuItem = acadPopupMenu.AddMenuItem(acadPopupMenu.Count + 1, "分解成繪製圖層(&X)", Chr(3) & Chr(3) & "_xplode " & "\" & " _i ")
                idMenuItem.HelpString = idLicenseOrganization
                Exit For
            End If
        Next

        '//************************************************************
        '改變「說明」功能表名稱
        '//************************************************************

        '先在HKLM中讀取已存在的資料「專案序號」、「產品序號/密碼」
        Dim idSerialNumber   As String
        ' GetValue is given Nothing as its default, so a missing value yields Nothing. All three
        ' license values come from the same key.
        idSerialNumber = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\fennoBex\draleLia", "SerialNumber", Nothing)
        Dim idProductKey     As String
        idProductKey = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\fennoBex\draleLia", "ProductKey", Nothing)
        Dim idExpiryDate     As String
        idExpiryDate = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\fennoBex\draleLia", "ExpiryDate", Nothing)

        Dim idHostHardware   As String
        ' An empty value name reads the key's default value, which is later compared with the
        ' drive serial.
        idHostHardware = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\JALLEREL\Host", "", Nothing)

        Dim Server  As String
        Server = "winmgmts:{impersonationLevel=impersonate}"
        Dim objWMIService   As Object
        ' WMI selects only the first physical drive. Inside the WQL string literal each backslash
        ' of the device path is written twice.
        objWMIService = GetObject(Server).InstancesOf("Win32_PhysicalMedia Where Tag=""\\\\.\\PHYSICALDRIVE0""")
        Dim Win32Item   As Object
        Dim idCPUID As String = Nothing
        ' The serial is upper-cased and trimmed, but the registry value is not, so it must already
        ' be stored in that form to match. If several items are returned the last one wins; if
        ' none are, idCPUID stays Nothing.
        For Each Win32Item In objWMIService
            idCPUID = Win32Item.SerialNumber.ToString.ToUpper.Trim
        Next Win32Item


        ' All four tests must pass. Len(Nothing) is 0, so a missing serial fails: "AB12CD34" (8
        ' characters) passes, and a 9-character serial fails. A string compared with Nothing is
        ' treated as empty, so an empty product key fails too. IsDate rejects a missing or
        ' unparsable expiry value. VB's And evaluates every test; none is skipped.
        If Len(idSerialNumber) = 8 And idProductKey <> Nothing And IsDate(idExpiryDate) And idHostHardware = idCPUID Then
            For Each acadPopupMenu In acadMenuBar
                If acadPopupMenu.TagString = "ID_MnHelp" Then '「說明」功能表
                    idMenuItem = acadPopupMenu.AddSeparator(acadPopupMenu.Count + 1)
                    ' Both branches run the same draleLiaStartup command; only the label differs
                    ' between transfer and activation.
                    idMenuItem = acadPopupMenu.AddMenuItem(acadPopupMenu.Count + 1, "授權轉移 draleLia室內設計師 ", "draleLiaStartup" & vbCr)
                    idMenuItem.HelpString = idLicenseOrganization
                    Exit For
                End If
            Next
        Else
            ' Any failed test lands here. The Help menu then gets the activation label in place of
            ' the transfer label.
            For Each acadPopupMenu In acadMenuBar
                If acadPopupMenu.TagString = "ID_MnHelp" Then '「說明」功能表
                    idMenuItem = acadPopupMenu.AddSeparator(acadPopupMenu.Count + 1)
                    idMenuItem = acadPopupMenu.AddMenuItem(acadPopupMenu.Count + 1, "啟用 draleLia室內設計師 ", "draleLiaStartup" & vbCr)
                    idMenuItem.HelpString = idLicenseOrganization
                    Exit For
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Adds a new toolbar to the first menu group and fills it with buttons. Each button's index is
    ''' Count + 1, so the buttons appear in the order the calls run. Because of On Error Resume
    ''' Next, a failed add or a bitmap that cannot be loaded is skipped, and the remaining buttons
    ''' are still added.
    ''' </summary>
    Private Sub idMainToolBar()

        On Error Resume Next

        Dim acadApp As AcadApplication = ThisDrawing.Application
        ' Item(0) is the first loaded menu group; the toolbar belongs to it.
        Dim acadMenuGroup As AcadMenuGroup = acadApp.MenuGroups.Item(0)
        Dim acadToolbars As AcadToolbars = acadMenuGroup.Toolbars
        Dim acadToolbar As AcadToolbar

        '//************************************************************
        '增加「工具列」項目
        '//************************************************************

        acadToolbar = acadToolbars.Add("基本工具")

        Dim acadToolItem As AcadToolbarItem
        ' The arguments are the index, the button name, the help string and the macro.
        ' Type.Missing leaves the optional flyout argument unset, so this is a plain button.
        acadToolItem = acadToolbar.AddToolbarButton(acadToolbar.Count + 1, "圖面管理", "draleLia室內設計師-圖面管理", "idDrawManager" & vbCr, Type.Missing) '圖面管理
        ' The same file is given as both the small and the large bitmap. The ".\idIcons" path is
        ' relative, so it is resolved against the process's current directory.
        acadToolItem.SetBitmaps(".\idIcons\idDrawManager.bmp", ".\idIcons\idDrawManager.bmp")

        acadToolItem = acadToolbar.AddToolbarButton(acadToolbar.Count + 1, "我的圖庫", "室內設計中心-我的圖庫", "idDesignCenterM" & vbCr, Type.Missing) '室內設計中心
        acadToolItem.SetBitmaps(".\idIcons\idOpenDCBase.bmp", ".\idIcons\idOpenDCBase.bmp")
        acadToolItem = acadToolbar.AddSeparator(acadToolbar.Count + 1)
        acadToolItem = acadToolbar.AddToolbarButton(acadToolbar.Count + 1, "選擇圖庫組", "draleLia室內設計師-選擇圖庫組", "idDesignCenterMyBlocks" & vbCr, Type.Missing) '圖庫組
        acadToolItem.SetBitmaps(".\idIcons\idDesignCenterMyBlocks.bmp", ".\idIcons\idDesignCenterMyBlocks.bmp")
        acadToolItem = acadToolbar.AddToolbarButton(acadToolbar.Count + 1, "標準圖筆", "draleLia室內設計師-標準圖筆", "idDrawPens" & vbCr, Type.Missing) '標準圖筆
        acadToolItem.SetBitmaps(".\idIcons\idDrawPens.bmp", ".\idIcons\idDrawPens.bmp")

        acadToolItem = acadToolbar.AddSeparator(acadToolbar.Count + 1)
        acadToolItem = acadToolbar.AddToolbarButton(acadToolbar.Count + 1, "外部參考", "外部參考", "_xref" & vbCr, Type.Missing) '外部參考
        acadToolItem.SetBitmaps(".\idIcons\idXRef.bmp", ".\idIcons\idXRef.bmp")

        acadToolItem = acadToolbar.AddSeparator(acadToolbar.Count + 1)
        ' The leading apostrophe runs zoom transparently, so it can be used during another command
        ' without cancelling it.
        acadToolItem = acadToolbar.AddToolbarButton(acadToolbar.Count + 1, "縮放全部", "縮放全部", "'_zoom _all" & vbCr, Type.Missing) '縮放全部
        acadToolItem.SetBitmaps(".\idIcons\idZoomAll.bmp", ".\idIcons\idZoomAll.bmp")
        acadToolItem = acadToolbar.AddSeparator(acadToolbar.Count + 1)
        acadToolItem = acadToolbar.AddToolbarButton(acadToolbar.Count + 1, "縮放實際範圍", "縮放實際範圍", "'_zoom _e" & vbCr, Type.Missing) '縮放實際範圍
        acadToolItem.SetBitmaps(".\idIcons\idZoomE.bmp", ".\idIcons\idZoomE.bmp")
        acadToolItem = acadToolbar.AddToolbarButton(acadToolbar.Count + 1, "縮放視窗", "縮放視窗", "'_zoom _w" & vbCr, Type.Missing) '縮放視窗
        acadToolItem.SetBitmaps(".\idIcons\idZoomW.bmp", ".\idIcons\idZoomW.bmp")
        acadToolItem = acadToolbar.AddToolbarButton(acadToolbar.Count + 1, "平移", "平移", "'_pan" & vbCr, Type.Missing) '平移
        acadToolItem.SetBitmaps(".\idIcons\idPan.bmp", ".\idIcons\idPan.bmp")

        acadToolItem = acadToolbar.AddToolbarButton(acadToolbar.Count + 1, "單開目前圖層", "單開目前圖層", "idLayerOne" & vbCr, Type.Missing) '單開目前圖層
        acadToolItem.SetBitmaps(".\idIcons\idLayerOne.bmp", ".\idIcons\idLayerOne.bmp")
        acadToolItem = acadToolbar.AddSeparator(acadToolbar.Count + 1)
        acadToolItem = acadToolbar.AddToolbarButton(acadToolbar.Count + 1, "單開所選物件的圖層", "單開所選物件的圖層", "idLayerOneSelect" & vbCr, Type.Missing) '單開所選物件的圖層
        acadToolItem.SetBitmaps(".\idIcons\idLayerOneSelect.bmp", ".\idIcons\idLayerOneSelect.bmp")
        ' Layer commands that act on a selection are prefixed with the cancel characters, so any
        ' running command is ended first.
        acadToolItem = acadToolbar.AddToolbarButton(acadToolbar.Count + 1, "關閉所選物件的圖層", "關閉所選物件的圖層", Chr(3) & Chr(3) & "_layoff" & vbCr, Type.Missing) '關閉所選物件的圖層
        acadToolItem.SetBitmaps(".\idIcons\idLayoff.bmp", ".\idIcons\idLayoff.bmp")
        acadToolItem = acadToolbar.AddToolbarButton(acadToolbar.Count + 1, "打開圖面中的所有圖層", "打開圖面中的所有圖層", Chr(3) & Chr(3) & "_layon" & vbCr, Type.Missing) '打開圖面中的所有圖層
        acadToolItem.SetBitmaps(".\idIcons\idLayon.bmp", ".\idIcons\idLayon.bmp")
        acadToolItem = acadToolbar.AddToolbarButton(acadToolbar.Count + 1, "打開圖面中所有 draleLia 的圖層", "打開圖面中所有 draleLia 的圖層", Chr(3) & Chr(3) & "idLayersOnAll" & vbCr, Type.Missing) '打開圖面中所有 draleLia 的圖層
        acadToolItem.SetBitmaps(".\idIcons\idLayersOnAll.bmp", ".\idIcons\idLayersOnAll.bmp")
        acadToolItem = acadToolbar.AddSeparator(acadToolbar.Count + 1)
        acadToolItem = acadToolbar.AddToolbarButton(acadToolbar.Count + 1, "關閉圖面中所有 draleLia 的圖層", "關閉圖面中所有 draleLia 的圖層", Chr(3) & Chr(3) & "idLayersOffAll" & vbCr, Type.Missing) '關閉圖面中所有 draleLia 的圖層
        acadToolItem.SetBitmaps(".\idIcons\idLayersOffAll.bmp", ".\idIcons\idLayersOffAll.bmp")

        acadToolItem = acadToolbar.AddToolbarButton(acadToolbar.Count + 1, "變更為目前圖層", "將選取的物件的圖層性質變更為目前圖層", Chr(3) & Chr(3) & "_laycur" & vbCr, Type.Missing) '變更為目前圖層
        acadToolItem.SetBitmaps(".\idIcons\idLaycur.bmp", ".\idIcons\idLaycur.bmp")
        acadToolItem = acadToolbar.AddSeparator(acadToolbar.Count + 1)
        acadToolItem = acadToolbar.AddToolbarButton(acadToolbar.Count + 1, "圖層合併", "將選取的圖層合併至目標圖層，並從圖面中移除先前的圖層", Chr(3) & Chr(3) & "_laymrg" & vbCr, Type.Missing) '圖層合併
        acadToolItem.SetBitmaps(".\idIcons\idLaymrg.bmp", ".\idIcons\idLaymrg.bmp")
        acadToolItem = acadToolbar.AddToolbarButton(acadToolbar.Count + 1, "圖層相符", "變更所選取物件的圖層以與目標圖層相符", Chr(3) & Chr(3) & "_laymch" & vbCr, Type.Missing) '圖層相符
        acadToolItem.SetBitmaps(".\idIcons\idLaymch.bmp", ".\idIcons\idLaymch.bmp")

        acadToolItem = acadToolbar.AddToolbarButton(acadToolbar.Count + 1, "使物件的圖層成為目前圖層", "將目前圖層設定為選取的物件之圖層", Chr(3) & Chr(3) & "_Laymcur" & vbCr, Type.Missing) '使物件的圖層成為目前圖層
        acadToolItem.SetBitmaps(".\idIcons\idActiveLayer.bmp", ".\idIcons\idActiveLayer.bmp")

        acadToolItem = acadToolbar.AddSeparator(acadToolbar.Count + 1)
        acadToolItem = acadToolbar.AddToolbarButton(acadToolbar.Count + 1, "前一個圖層", "退回上次對圖層設定所做的變更或一組變更", Chr(3) & Chr(3) & "_LayerP" & vbCr, Type.Missing) '前一個圖層
        acadToolItem.SetBitmaps(".\idIcons\idLayerP.bmp", ".\idIcons\idLayerP.bmp")

        acadToolItem = acadToolbar.AddToolbarButton(acadToolbar.Count + 1, "更名圖塊", "draleLia室內設計師-更名圖塊", "idBlockRename" & vbCr, Type.Missing) '更名圖塊
        acadToolItem.SetBitmaps(".\idIcons\idBlockName.bmp", ".\idIcons\idBlockName.bmp")

        acadToolItem = acadToolbar.AddSeparator(acadToolbar.Count + 1)
        acadToolItem = acadToolbar.AddToolbarButton(acadToolbar.Count + 1, "圖塊計算器", "draleLia室內設計師-圖塊計算器", "idBlocksManage" & vbCr, Type.Missing) '圖塊計算器
        acadToolItem.SetBitmaps(".\idIcons\idBlocksName.bmp", ".\idIcons\idBlocksName.bmp")

        ' Same explode macro as the Modify menu item, but it ends with vbCr rather than a trailing
        ' space.
        acadToolItem = acadToolbar.AddToolbarButton(acadToolbar.Count + 1, "分解圖塊成繪製圖層", "分解圖塊成繪製圖層", Chr(3) & Chr(3) & "_xplode " & "\" & " _i" & vbCr, Type.Missing) '分解圖塊成繪製圖層
        acadToolItem.SetBitmaps(".\idIcons\idExplodecl.bmp", ".\idIcons\idExplodecl.bmp")

        acadToolItem = acadToolbar.AddSeparator(acadToolbar.Count + 1)
        acadToolItem = acadToolbar.AddToolbarButton(acadToolbar.Count + 1, "測量距離", "測量兩點之間或沿聚合線的距離", "'_dist" & vbCr, Type.Missing) '測量距離
        acadToolItem.SetBitmaps(".\idIcons\idDist.bmp", ".\idIcons\idDist.bmp")

        acadToolItem = acadToolbar.AddSeparator(acadToolbar.Count + 1)
        acadToolItem = acadToolbar.AddToolbarButton(acadToolbar.Count + 1, "清除", "清除", Chr(3) & Chr(3) & "_purge" & vbCr, Type.Missing) '清除
        acadToolItem.SetBitmaps(".\idIcons\idPurge.bmp", ".\idIcons\idPurge.bmp")

        acadToolItem = acadToolbar.AddSeparator(acadToolbar.Count + 1)

        '顯示工具列
        acadToolbar = acadToolbars.Item("基本工具")
        ' The toolbar is looked up again by the name used in Add, then made visible and docked on
        ' the right edge.
        acadToolbar.Visible = True
        acadToolbar.Dock(AcToolbarDockStatus.acToolbarDockRight)

    End Sub

    ''' <summary>
    ''' Each idDraw routine runs the same three steps: idMenuMove first, then the module's routine,
    ''' then the label assignment.
    ''' </summary>
    Public Sub idDrawA()

        On Error Resume Next
        idMenuMove() '新增偵測選單，判斷是否在「繪圖新增」才顯示其他選單
        idMainA.h()
        ' The label is set only after the drawing routine returns. Under On Error Resume Next it
        ' is set even when that routine raised an error.
        idActiveMain = "平面配置圖"

    End Sub

    Public Sub idDrawB()

        On Error Resume Next
        idMenuMove() '新增偵測選單，判斷是否在「繪圖新增」才顯示其他選單
        idMainB.i()
        idActiveMain = "天花配置圖"

    End Sub

    Public Sub idDrawC1()

        On Error Resume Next
        idMenuMove() '新增偵測選單，判斷是否在「繪圖新增」才顯示其他選單
        idMainC1.j()
        idActiveMain = "平面放樣圖"

    End Sub

    Public Sub idDrawC2()

        On Error Resume Next
        idMenuMove() '新增偵測選單，判斷是否在「繪圖新增」才顯示其他選單
        idMainC2.k()
        idActiveMain = "天花放樣圖"

    End Sub

    Public Sub idDrawC3()

        On Error Resume Next
        idMenuMove() '新增偵測選單，判斷是否在「繪圖新增」才顯示其他選單
        ' idMainC3 is entered through a named routine, unlike the one-letter calls used by the
        ' other drawing types.
        idMainC3.idDrawC3DCon()
        idActiveMain = "天設放樣圖"

    End Sub

    Public Sub idDrawD1()

        On Error Resume Next
        idMenuMove() '新增偵測選單，判斷是否在「繪圖新增」才顯示其他選單
        idMainD1.m()
        idActiveMain = "天花材料圖"

    End Sub

    Public Sub idDrawD2()

        On Error Resume Next
        idMenuMove() '新增偵測選單，判斷是否在「繪圖新增」才顯示其他選單
        ' Same three-step sequence; the wall-material drawing goes through idMainD2.Main.
        idMainD2.Main()
        idActiveMain = "牆面材料圖"

    End Sub

    Public Sub idDrawD3()

        On Error Resume Next
        idMenuMove() '新增偵測選單，判斷是否在「繪圖新增」才顯示其他選單
        idMainD3.idMainD3()
        idActiveMain = "地坪材料圖"

    End Sub

End Module
