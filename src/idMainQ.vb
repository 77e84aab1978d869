' Builds an AutoCAD pull-down menu of drawing-index tools and handles the routines its items run,
' each of which prepares a layer and can open the design center on a block library. Entry starts
' with ag, which builds the menu once, puts it and other named menus on the menu bar, resets layer
' visibility from two text settings files through idDrawQShow, and sets the idDrawQDC flag. Each
' idDrawQ routine reruns idDrawQShow before making its own layer current. idDrawQDCoff clears the
' flag, so later routines skip the library navigation. Every routine uses On Error Resume Next, so
' a failing call is skipped rather than reported.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

''' <summary>
''' Module-level state is shared by all routines: the menu objects built once, the flag recording
''' that the menu exists, and the design-center flag.
''' </summary>
Module idMainQ

    '---------------------------------------------------------------------------------------------------------
    '取物件執行環境
    '---------------------------------------------------------------------------------------------------------
    Dim idDocument As Document = Core.Application.DocumentManager.MdiActiveDocument
    Dim idEditor As Editor = Core.Application.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Database = HostApplicationServices.WorkingDatabase

    '----------------------------------------------------------------------------------------------
    '繪圖視窗選單
    '----------------------------------------------------------------------------------------------
    Private idMenuGroup As AcadMenuGroup
    ''' <summary>
    ''' Kept at module level because ag reuses idMenuGroup on later calls after idMainQMenu filled
    ''' it on the first call.
    ''' </summary>
    Private idMenu, idSubMenu, idSubSubMenu As AcadPopupMenu
    Private idMenuItem As AcadPopupMenuItem

    '---------------------------------------------------------------------------------------------------------
    '軟體版權代理商
    '---------------------------------------------------------------------------------------------------------
    Private Const idLicenseOrganization As String = "draleLia室內設計師  www.designsuite.example"

    '---------------------------------------------------------------------------------------------------------
    '取繪圖文件之 ThisDrawing
    '---------------------------------------------------------------------------------------------------------
    Public ReadOnly Property ThisDrawing() As AcadDocument
        Get
            ' Looked up fresh on every access, so after the user switches drawings each call acts
            ' on whichever drawing is active at that moment.
            ThisDrawing = Core.Application.DocumentManager.MdiActiveDocument.GetAcadDocument
        End Get
    End Property

    '---------------------------------------------------------------------------------------------------------
    '布置選單介面
    '---------------------------------------------------------------------------------------------------------
    Private idMainQMenuOK As Boolean
    ''' <summary>
    ''' Set by ag and cleared by idDrawQDCoff. While True, idDrawQ1 to idDrawQ9 also open the design
    ''' center on their block library; while False they only prepare the layer.
    ''' </summary>
    Private idDrawQDC As Boolean
    '繪圖元件設定選單執行
    Public Sub ag()
        ' Errors are suppressed, so a menu insert that fails is skipped and the remaining steps
        ' still run.
        On Error Resume Next

        '設定內部選單
        If idMainQMenuOK = False Then
            ' The flag keeps repeated calls of ag from adding a second copy of the menu and its
            ' items. It is set after the build even if a step inside failed, because idMainQMenu
            ' swallows its own errors.
            idMainQMenu()
            idMainQMenuOK = True
        End If

        '將選單插入到繪圖選單之間
        idMenuGroup.Menus.InsertMenuInMenuBar("傢俱索引圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("圖紙比列", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("列印出圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("計算圖面", "")
        '繪圖設施-開放圖層顯疑
        idDrawQShow()
        '關閉設計中心
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ' Zooms to the drawing extents, then to 0.95 of that view, so the drawing sits with a
        ' small margin instead of touching the window edges.
        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        ' Regenerates the active viewport so the layer changes made by idDrawQShow are displayed.
        ThisDrawing.Regen(AcRegenType.acActiveViewport)
        ' The library-navigation step in the idDrawQ routines is enabled only from here on.
        idDrawQDC = True
    End Sub

    ''' <summary>
    ''' Appends one pull-down menu to the first menu group of the application. Every AddMenuItem and
    ''' AddSeparator passes Count + 1, so items are appended in the order written. Each macro is a
    ''' command name ending in a carriage return, so choosing the item enters that name and runs it.
    ''' The macro names match the public routine names of this module.
    ''' </summary>
    Private Sub idMainQMenu()
        On Error Resume Next

        '執行內建選單設定(第1號選單)

        '連接內建選單
        idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)
        '加入選單
        idMenu = idMenuGroup.Menus.Add("傢俱索引圖")
        '加入選項:傢俱式樣索引圖
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "傢俱式樣索引", "idDrawQ1" & vbCr)
        ' HelpString is the status-bar prompt shown while the item is highlighted. Every item gets
        ' the same module constant.
        idMenuItem.HelpString = idLicenseOrganization
        '選單分隔
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '加入選項:窗帘式樣索引圖
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "窗帘式樣索引", "idDrawQ2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '選單分隔
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '加入選項:飾品式樣索引圖
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "飾品式樣索引", "idDrawQ3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '選單分隔
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '加入選項:器材式樣索引圖
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "器材式樣索引", "idDrawQ4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '選單分隔
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '加入選項:中心標註畫法
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idDrawQ5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '加入選項:標註畫法
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idDrawQ6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '加入選項:文字說明
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idDrawQ7" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '加入選項:詳大樣框
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idDrawQ8" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '加入選項:圖例說明
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idDrawQ9" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '加入選項:建立圖例
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "建立圖例", "idDrawQ10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '選單分隔
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '加入子選單
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "參考設備")
        '加入選項:傢俱配置
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "傢俱配置 &A", "idDrawRefQ" & vbCr)
        ' Submenu labels put an ampersand before a letter, which marks that letter as the item's
        ' keyboard accelerator.
        idMenuItem.HelpString = idLicenseOrganization
        '選單分隔
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        '加入選項:天花配置
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "天花配置 &B", "idDrawRefB" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '選單分隔
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        '加入選項:衛浴設備
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴設備 &E", "idDrawRefE" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '加入選項:廚具設備
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具設備 &F", "idDrawRefF" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '加入選項:燈具設備
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "燈具設備 &G", "idDrawRefG" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '加入選項:電力設備
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電力設備 &H", "idDrawRefH" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '加入選項:給水設備
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "給水設備 &I", "idDrawRefI" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '選單分隔
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        '加入選項:空調設備
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "空調設備 &J", "idDrawRefJ" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '加入選項:消防設備
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "消防設備 &K", "idDrawRefK" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '加入選項:資訊設備
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "資訊設備 &L", "idDrawRefL" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '加入選項:保全設備
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "保全設備 &M", "idDrawRefM" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '加入選項:視聽設備
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "視聽設備 &N", "idDrawRefN" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '選單分隔
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        '加入選項:指標設備
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "指標設備 &O", "idDrawRefO" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '加入選項:招牌設備
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "招牌設備 &P", "idDrawRefP" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '選單分隔
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        '加入選項:景觀設施
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "景觀設施 &R", "idDrawRefR" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '選單分隔
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        '加入選項:房間號碼
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "區域編號", "idDrawRefShowNo" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '選單分隔
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        '加入選項:地材圖案
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材圖案", "idDrawRefD3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '選單分隔
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        '加入選項:塗示牆柱
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "牆柱塗示", "idDrawRefHatch" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '加入選項:關閉塗示
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "關閉塗示", "idDrawRefHatchOff" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '選單分隔
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '加入螢幕選單選項:關閉設計中心
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "關閉圖庫", "idDrawQDCoff" & vbCr)
        ' The last item of the top menu comes after the submenu and runs the idDrawQDCoff command.
        idMenuItem.HelpString = idLicenseOrganization

    End Sub
    '----------------------------------------------------------------------------------------------
    '打開所有圖層
    '----------------------------------------------------------------------------------------------
    Private Sub idDrawQShow()
        ' Errors are suppressed for the whole routine. This is also why the record check below can
        ' read Err.Number after each Input instead of the read throwing.
        On Error Resume Next

        '切換到模型空間
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        '關閉其他所有圖層
        Dim ilAy As AcadLayer
        ' Every layer is turned off first. After the files are applied, the only layers visible
        ' are layer 0 and layers matched by a record whose on flag is True.
        For Each ilAy In ThisDrawing.Layers
            ilAy.LayerOn = False
        Next
        '0層
        ilAy = ThisDrawing.Layers.Item("0")
        ' Layer 0 is reset to white, continuous, on and thawed, and is made current, so the
        ' current layer stays visible whatever the files switch off.
        ilAy.color = AcColor.acWhite
        ilAy.Linetype = "CONTINUOUS"
        ilAy.LayerOn = True
        ilAy.Freeze = False
        ThisDrawing.ActiveLayer = ilAy

        '依照檔案資料顯示/關閉整理
        Dim idLayerName As String = ""
        Dim idLayerColor As Integer
        Dim idLayerLineType As String = ""
        Dim idLayerOn As Boolean
        Dim idShowLayerDoc As String

        '先處理傢俱索引圖整理
        idShowLayerDoc = "C:\室內設計中心\我的圖面\繪圖圖面\Q_傢俱式樣索引圖.txt"
        '檢查檔案是否存在
        If My.Computer.FileSystem.FileExists(idShowLayerDoc) Then
            ' File number 1 is fixed. It is closed before the second file opens, including on the
            ' error exit, so the two blocks never hold it at the same time.
            FileOpen(1, idShowLayerDoc, Microsoft.VisualBasic.OpenMode.Input)
            Dim idLineIndex As Integer = 0
            ' Each pass reads one record of four comma-separated fields in order: layer name,
            ' color index, linetype name and on flag. The counter counts records, not text lines,
            ' so the reported number matches a line only when each record sits on its own line.
            Do Until EOF(1)
                ' Cleared first so that Err.Number below reflects only a failure while reading
                ' this record.
                Err.Clear()
                Input(1, idLayerName)
                Input(1, idLayerColor)
                Input(1, idLayerLineType)
                Input(1, idLayerOn)
                ' A record is rejected when any read failed, when the name or linetype is empty,
                ' or when the color is 0. For example, a record with color field 0 stops
                ' processing at that record's number.
                idLineIndex = idLineIndex + 1
                '檢查資料正確性
                If Err.Number <> 0 Or idLayerName = "" Or idLayerColor = 0 Or idLayerLineType = "" Then
                    '資料顯示不正確會提示，停止顯示圖層設定工作
                    MsgBox(idShowLayerDoc & " 檔案不正確。" & vbCr & vbLf & "第 " & idLineIndex & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    ' On a bad record the file is closed and opened in Notepad for editing, and
                    ' the whole routine exits. The second settings file is then not applied, and
                    ' layers not yet handled stay off.
                    FileClose(1)
                    System.Diagnostics.Process.Start("notepad.exe", idShowLayerDoc)
                    Exit Sub
                Else
                    ' The leading asterisk turns the name into a Like pattern that matches any
                    ' layer whose name ends with it. For example, the name DIM becomes *DIM, which
                    ' matches DIM and A-DIM but not DIM-2. Characters such as ? # [ inside a name
                    ' act as pattern characters too.
                    idLayerName = "*" & idLayerName
                    For Each ilAy In ThisDrawing.Layers
                        If ilAy.Name Like idLayerName Then
                            ' Every matching layer gets the record's color, linetype and on state.
                            ' When several records match the same layer, the later record's values
                            ' stay. An assignment that fails is skipped and the loop continues.
                            ilAy.color = idLayerColor
                            ilAy.Linetype = idLayerLineType
                            ilAy.LayerOn = idLayerOn
                        End If
                    Next
                End If
            Loop
            FileClose(1)
        Else
            ' A missing file is reported but does not stop the routine; processing continues with
            ' the second file.
            MsgBox(idShowLayerDoc & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

        '再處理大樣立面圖整理
        idShowLayerDoc = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"
        '檢查檔案是否存在
        If My.Computer.FileSystem.FileExists(idShowLayerDoc) Then
            ' The second settings file is handled the same way and applied after the first, so for
            ' a layer matched in both files its values are the ones that remain.
            FileOpen(1, idShowLayerDoc, Microsoft.VisualBasic.OpenMode.Input)
            Dim idLineIndex As Integer = 0
            Do Until EOF(1)
                Err.Clear()
                Input(1, idLayerName)
                Input(1, idLayerColor)
                Input(1, idLayerLineType)
                Input(1, idLayerOn)
                idLineIndex = idLineIndex + 1
                '檢查資料正確性
                If Err.Number <> 0 Or idLayerName = "" Or idLayerColor = 0 Or idLayerLineType = "" Then
                    '資料顯示不正確會提示，停止顯示圖層設定工作
                    MsgBox(idShowLayerDoc & " 檔案不正確。" & vbCr & vbLf & "第 " & idLineIndex & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    System.Diagnostics.Process.Start("notepad.exe", idShowLayerDoc)
                    Exit Sub
                Else
                    idLayerName = "*" & idLayerName
                    For Each ilAy In ThisDrawing.Layers
                        If ilAy.Name Like idLayerName Then
                            ilAy.color = idLayerColor
                            ilAy.Linetype = idLayerLineType
                            ilAy.LayerOn = idLayerOn
                        End If
                    Next
                End If
            Loop
            FileClose(1)
        Else
            MsgBox(idShowLayerDoc & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

    End Sub

    '----------------------------------------------------------------------------------------------
    '插入繪圖工具
    '----------------------------------------------------------------------------------------------
    Public Sub idDrawQ1()
        ' idDrawQ1 to idDrawQ4, idDrawQ6, idDrawQ7 and idDrawQ9 share one pattern. Each resets
        ' visibility with idDrawQShow, adds its own layer, forces it red, continuous, on and
        ' thawed, and makes it current. While idDrawQDC is True, it then opens the design center
        ' on the blocks of a library drawing.
        On Error Resume Next

        '打開所有圖層
        idDrawQShow()
        '建立/設定 Q_傢俱式樣索引圖 圖層
        Dim ilLayer As AcadLayer = ThisDrawing.Layers.Add("Q_傢俱式樣索引")
        ' These settings come after idDrawQShow because that routine turns every layer off and
        ' makes layer 0 current. In the other order, the layer would end up hidden and not
        ' current.
        ilLayer.color = AcColor.acRed
        ilLayer.Linetype = "CONTINUOUS"
        ilLayer.LayerOn = True
        ilLayer.Freeze = False
        ThisDrawing.ActiveLayer = ilLayer

        '插入圖塊
        If idDrawQDC = True Then
            ' SendCommand passes the text as if typed. ADCENTER opens the design center, then
            ' ADCNAVIGATE receives the path of the library drawing followed by its block folder.
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_傢俱式樣索引.dwg\圖塊" & vbCr)
        End If
    End Sub

    Public Sub idDrawQ2()
        On Error Resume Next

        '打開所有圖層
        idDrawQShow()
        '建立/設定 Q_窗帘式樣索引 圖層
        Dim ilLayer As AcadLayer = ThisDrawing.Layers.Add("Q_窗帘式樣索引")
        ilLayer.color = AcColor.acRed
        ilLayer.Linetype = "CONTINUOUS"
        ilLayer.LayerOn = True
        ilLayer.Freeze = False
        ThisDrawing.ActiveLayer = ilLayer

        '插入圖塊
        If idDrawQDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_窗帘式樣索引.dwg\圖塊" & vbCr)
        End If
    End Sub

    Public Sub idDrawQ3()
        On Error Resume Next

        '打開所有圖層
        idDrawQShow()
        '建立/設定 Q_飾品式樣索引 圖層
        Dim ilLayer As AcadLayer = ThisDrawing.Layers.Add("Q_飾品式樣索引")
        ilLayer.color = AcColor.acRed
        ilLayer.Linetype = "CONTINUOUS"
        ilLayer.LayerOn = True
        ilLayer.Freeze = False
        ThisDrawing.ActiveLayer = ilLayer
        '插入圖塊
        If idDrawQDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_飾品式樣索引.dwg\圖塊" & vbCr)
        End If
    End Sub

    Public Sub idDrawQ4()
        On Error Resume Next

        '打開所有圖層
        idDrawQShow()
        '建立/設定 Q_器材式樣索引 圖層
        Dim ilLayer As AcadLayer = ThisDrawing.Layers.Add("Q_器材式樣索引")
        ilLayer.color = AcColor.acRed
        ilLayer.Linetype = "CONTINUOUS"
        ilLayer.LayerOn = True
        ilLayer.Freeze = False
        ThisDrawing.ActiveLayer = ilLayer
        '插入圖塊
        If idDrawQDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_器材式樣索引.dwg\圖塊" & vbCr)
        End If
    End Sub

    Public Sub idDrawQ5()
        On Error Resume Next

        '打開所有圖層
        idDrawQShow()
        '建立/設定 Q_中心線 圖層
        Dim loopCounter As Integer
        Dim ilLineTypeName As String = ""
        ' Scans the loaded linetypes for the name CENTER and loads it from the linetype file only
        ' when it is absent, so the layer's Linetype assignment below can find it.
        For loopCounter = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes(loopCounter).Name = "CENTER" Then
                ilLineTypeName = ThisDrawing.Linetypes(loopCounter).Name
            End If
        Next
        If ilLineTypeName = "" Then ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim ilLayer As AcadLayer = ThisDrawing.Layers.Add("Q_中心線")
        ilLayer.color = AcColor.acRed
        ilLayer.Linetype = "CENTER"
        ilLayer.LayerOn = True
        ilLayer.Freeze = False
        ThisDrawing.ActiveLayer = ilLayer
        '插入圖塊
        If idDrawQDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\中心線.dwg\圖塊" & vbCr)
        End If
    End Sub

    Public Sub idDrawQ6()
        On Error Resume Next

        '打開所有圖層
        idDrawQShow()
        '建立/設定 Q_標註尺寸 圖層
        Dim ilLayer As AcadLayer = ThisDrawing.Layers.Add("Q_標註尺寸")
        ' Besides the usual layer setup, this routine shows the dimension toolbar through the
        ' command-line form of TOOLBAR with the show option, before the library step.
        ilLayer.color = AcColor.acRed
        ilLayer.Linetype = "CONTINUOUS"
        ilLayer.LayerOn = True
        ilLayer.Freeze = False
        ThisDrawing.ActiveLayer = ilLayer
        '打開標註工具列
        ThisDrawing.SendCommand("_-toolbar 標註" & " _s" & vbCr)
        '插入圖塊
        If idDrawQDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\標註尺寸.dwg\圖塊" & vbCr)
        End If
    End Sub

    Public Sub idDrawQ7()
        On Error Resume Next

        '打開所有圖層
        idDrawQShow()
        '建立/設定 Q_文字說明 圖層
        Dim ilLayer As AcadLayer = ThisDrawing.Layers.Add("Q_文字說明")
        ilLayer.color = AcColor.acRed
        ilLayer.Linetype = "CONTINUOUS"
        ilLayer.LayerOn = True
        ilLayer.Freeze = False
        ThisDrawing.ActiveLayer = ilLayer
        '插入圖塊
        If idDrawQDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\文字說明.dwg\圖塊" & vbCr)
        End If
    End Sub

    Public Sub idDrawQ8()
        On Error Resume Next

        '打開所有圖層
        idDrawQShow()
        '建立/設定 Q_詳大樣框 圖層
        Dim loopCounter As Integer
        Dim ilLineTypeName As String = ""
        For loopCounter = 0 To ThisDrawing.Linetypes.Count - 1
            ' Same check-then-load sequence as idDrawQ5, here for the DIVIDE2 linetype used by
            ' this layer.
            If ThisDrawing.Linetypes(loopCounter).Name = "DIVIDE2" Then
                ilLineTypeName = ThisDrawing.Linetypes(loopCounter).Name
            End If
        Next
        If ilLineTypeName = "" Then ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim ilLayer As AcadLayer = ThisDrawing.Layers.Add("Q_詳大樣框")
        ilLayer.color = AcColor.acRed
        ilLayer.Linetype = "DIVIDE2"
        ilLayer.LayerOn = True
        ilLayer.Freeze = False
        ThisDrawing.ActiveLayer = ilLayer
        '插入圖塊
        If idDrawQDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\詳大樣框.dwg\圖塊" & vbCr)
        End If
    End Sub

    Public Sub idDrawQ9()
        On Error Resume Next

        '打開所有圖層
        idDrawQShow()
        '建立/設定 Q_圖例說明 圖層
        Dim ilLayer As AcadLayer = ThisDrawing.Layers.Add("Q_圖例說明")
        ilLayer.color = AcColor.acRed
        ilLayer.Linetype = "CONTINUOUS"
        ilLayer.LayerOn = True
        ilLayer.Freeze = False
        ThisDrawing.ActiveLayer = ilLayer

        '插入圖塊
        If idDrawQDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_圖例說明.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawQ10()
        ' Prepares the same layer as idDrawQ9. Instead of opening the library, it closes the
        ' design center, zooms and regenerates as ag does, and then calls
        ' idMainCount.idBlocksManage. idDrawQDC is not changed here, so later idDrawQ calls still
        ' navigate the library.
        On Error Resume Next

        '打開所有圖層
        idDrawQShow()
        '建立/設定 Q_圖例說明 圖層
        Dim ilLayer As AcadLayer = ThisDrawing.Layers.Add("Q_圖例說明")
        ilLayer.color = AcColor.acRed
        ilLayer.Linetype = "CONTINUOUS"
        ilLayer.LayerOn = True
        ilLayer.Freeze = False
        ThisDrawing.ActiveLayer = ilLayer
        '關閉設計中心
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(AcRegenType.acActiveViewport)
        idMainCount.idBlocksManage()
    End Sub

    Public Sub idDrawQDCoff()
        ' Clearing the flag stops idDrawQ1 to idDrawQ9 from opening the design center again until
        ' ag runs and sets it back to True.
        On Error Resume Next
        '關閉設計中心
        idDrawQDC = False
        ThisDrawing.SendCommand("_adcclose" & vbCr)
    End Sub

End Module
