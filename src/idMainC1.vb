' Builds an AutoCAD pull-down menu for floor-plan layout work and supplies the commands its items
' run. j is the entry point: it builds the menu once, inserts it and three other named menus from
' the first menu group into the menu bar, resets layer display, frames the drawing and turns on
' DesignCenter browsing. Each idDrawC1 command first calls idDrawC1Show to reset layer visibility
' from two settings files, then adjusts or creates its own layers and makes one current, so the
' layer it activates is not switched off by that reset. The module-level flag idDrawC1DC is set by
' j and cleared by idDrawC1DCoff, and it decides whether a command also opens DesignCenter at a
' hatch-pattern file or a library drawing. Every procedure uses On Error Resume Next, so a missing
' layer, file or linetype is skipped silently and the command continues.
Option Explicit On
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Module idMainC1
    ''' <summary>
    ''' Menu group taken from MenuGroups.Item(0) in idMainC1Menu; j inserts menus by name from its
    ''' Menus collection, so it has to be set before those InsertMenuInMenuBar calls.
    ''' </summary>
    Private idMenuGroup As AcadMenuGroup
    ''' <summary>
    ''' Top-level pull-down built by idMainC1Menu; each entry is added at position Count + 1, so
    ''' entries appear in the order the code adds them.
    ''' </summary>
    Private idMenu As AcadPopupMenu
    ''' <summary>
    ''' Reused for each submenu in turn; after idMainC1Menu returns it refers to the last submenu
    ''' built.
    ''' </summary>
    Private idSubMenu As AcadPopupMenu
    Private idSubSubMenu As AcadPopupMenu
    ''' <summary>
    ''' Holds whichever item or separator was added last, so the next line can set its HelpString.
    ''' </summary>
    Private idMenuItem As AcadPopupMenuItem
    ''' <summary>
    ''' Guard that makes j build the menu only on its first call in a session; it is set to True
    ''' after idMainC1Menu returns, even if some additions failed and were skipped.
    ''' </summary>
    Private idMainC1MenuOK As Boolean
    ''' <summary>
    ''' When True, the drawing commands end by opening DesignCenter at their resource. It is False
    ''' at load, becomes True at the end of j, and is cleared again by idDrawC1DCoff.
    ''' </summary>
    Private idDrawC1DC As Boolean
    ''' <summary>
    ''' Text assigned as the HelpString of every menu item built in idMainC1Menu.
    ''' </summary>
    Private Const idLicenseOrganization As String = "draleLia室內設計師  www.interior-studio.example"

    Private idDocument As Document = Core.Application.DocumentManager.MdiActiveDocument
    Private idEditor As Editor = Core.Application.DocumentManager.MdiActiveDocument.Editor
    Private idDatabase As Database = HostApplicationServices.WorkingDatabase

    ''' <summary>
    ''' Converts the active managed Document to its COM AcadDocument on every read, so each use
    ''' follows whichever drawing is active at that moment rather than the one that was active when
    ''' the module loaded.
    ''' </summary>
    Public ReadOnly Property ThisDrawing As AcadDocument
        Get
            Return DocumentExtension.GetAcadDocument(Core.Application.DocumentManager.MdiActiveDocument)
        End Get
    End Property

    ''' <summary>
    ''' Sets up the menu bar and the working view. After the layer reset it closes DesignCenter,
    ''' zooms to extents and then scales the view to 0.95 of that size. For example, if the extents
    ''' span 1000 units across the screen, the relative 0.95 zoom shows about 1000 / 0.95 ≈ 1053
    ''' units, which leaves a margin around the drawing.
    ''' </summary>
    Public Sub j()
        On Error Resume Next
        ' The menu is built only once; later calls only re-insert the menus and reapply the layer
        ' and view settings.
        If idMainC1MenuOK = False Then
            idMainC1Menu()
            idMainC1MenuOK = True
        End If

        ' Inserts four menus from the group into the menu bar by name. Only the first is built in
        ' this module; a name the group does not contain makes that call fail, and the failure is
        ' skipped.
        idMenuGroup.Menus.InsertMenuInMenuBar("平面放樣圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("圖紙比列", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("列印出圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("計算圖面", "")
        ' Layer visibility is reset before the view is framed and regenerated.
        idDrawC1Show()
        ' Closes the DesignCenter palette. The browsing flag is switched on only afterwards, so
        ' the palette reopens only when a later command runs.
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Application.AcadApplication.ZoomExtents()                                    'ZOOM E
        ' A relative scale below 1 zooms out slightly from the extents view set on the previous
        ' line.
        Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)
        ' Regenerates only the active viewport, so the colour and visibility changes made by
        ' idDrawC1Show appear on screen.
        ThisDrawing.Regen(Autodesk.AutoCAD.Interop.Common.AcRegenType.acActiveViewport)
        ' From here on, each drawing command opens DesignCenter at its resource until
        ' idDrawC1DCoff clears this flag.
        idDrawC1DC = True
    End Sub

    ''' <summary>
    ''' Creates the pull-down in the first menu group and fills it. Each item's macro is a command
    ''' name followed by a carriage return, so picking the item types that command and presses
    ''' Enter. In the four seven-item submenus, the macro is idDrawC1 followed by 7 × (submenu
    ''' number − 1) + item number. For example, the fourth item of the third submenu gives 7 × 2 + 4
    ''' = 18, which is the macro idDrawC118.
    ''' </summary>
    Private Sub idMainC1Menu()
        On Error Resume Next
        ' Item(0) is the first loaded menu group. The new menu is stored there, and j later
        ' inserts it from there into the menu bar.
        idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)
        idMenu = idMenuGroup.Menus.Add("平面放樣圖")


        ' First submenu: items 1 to 7 run idDrawC11 to idDrawC17. These commands share the same
        ' layer steps and differ only in the name of the layer they make current.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "原有牆柱塗示")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "1. 純黑色", "idDrawC11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "2. 暗灰階", "idDrawC12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "3. 深灰階", "idDrawC13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "4. 中灰階", "idDrawC14" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "5. 淺灰階", "idDrawC15" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "6. 淡灰階", "idDrawC16" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "7. 純白色", "idDrawC17" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' Separators are added at Count + 1 like items, so they take up positions in the menu's
        ' numbering too.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' Second submenu: macros idDrawC18 to idDrawC114. These set the two original-wall layers
        ' to colour 14 and the structure and partition layers to red.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "新隔間牆塗示")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "1. 純黑色", "idDrawC18" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "2. 暗灰階", "idDrawC19" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "3. 深灰階", "idDrawC110" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "4. 中灰階", "idDrawC111" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "5. 淺灰階", "idDrawC112" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "6. 淡灰階", "idDrawC113" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "7. 純白色", "idDrawC114" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' Third submenu: macros idDrawC115 to idDrawC121. They use the same layer steps as the
        ' second submenu but create layers with the C1_ prefix.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "新隔間牆材料塗示")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "1. 純黑色", "idDrawC115" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "2. 暗灰階", "idDrawC116" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "3. 深灰階", "idDrawC117" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "4. 中灰階", "idDrawC118" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "5. 淺灰階", "idDrawC119" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "6. 淡灰階", "idDrawC120" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "7. 純白色", "idDrawC121" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' Fourth submenu: macros idDrawC122 to idDrawC128. These also call idDrawGroupQF before
        ' creating their layer.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "現場施作櫃塗示")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "1. 純黑色", "idDrawC122" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "2. 暗灰階", "idDrawC123" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "3. 深灰階", "idDrawC124" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "4. 中灰階", "idDrawC125" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "5. 淺灰階", "idDrawC126" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "6. 淡灰階", "idDrawC127" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "7. 純白色", "idDrawC128" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' Top-level items follow, with macros idDrawC129 to idDrawC139 in menu order.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "立面索引標示", "idDrawC129" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "大樣索引標示", "idDrawC130" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "門扇索引標示", "idDrawC131" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "窗戶索引標示", "idDrawC132" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "地坪高差標示", "idDrawC133" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The spaces inside the label affect only the displayed text; the macro string decides
        ' which command runs.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idDrawC134" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idDrawC135" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idDrawC136" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idDrawC137" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idDrawC138" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "建立圖例", "idDrawC139" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization


        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' Reference submenu. Its macros name commands outside the idDrawC1 series, and the letter
        ' after & in each label is the keyboard access key in the Windows menu.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "參考設備")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "傢俱配置 &A", "idDrawRefQ" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "天花配置 &B", "idDrawRefB" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴設備 &E", "idDrawRefE" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具設備 &F", "idDrawRefF" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "燈具設備 &G", "idDrawRefG" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電力設備 &H", "idDrawRefH" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "給水設備 &I", "idDrawRefI" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "空調設備 &J", "idDrawRefJ" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "消防設備 &K", "idDrawRefK" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "資訊設備 &L", "idDrawRefL" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "保全設備 &M", "idDrawRefM" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "視聽設備 &N", "idDrawRefN" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "指標設備 &O", "idDrawRefO" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "招牌設備 &P", "idDrawRefP" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "景觀設施 &R", "idDrawRefR" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' These entries have no & in their labels, so they get no access letter.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "區域編號", "idDrawRefShowNo" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材圖案", "idDrawRefD3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "牆柱塗示", "idDrawRefHatch" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "關閉塗示", "idDrawRefHatchOff" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The last entry runs idDrawC1DCoff, which stops every command above from opening
        ' DesignCenter.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "關閉圖庫", "idDrawC1DCoff" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
    End Sub

    ''' <summary>
    ''' Resets layer display for plan drafting. It switches every layer off and restores layer 0 as
    ''' white, continuous, on, thawed and current. It then applies two settings files in order.
    ''' Because every layer starts switched off, only layer 0 and the layers a matching record turns
    ''' on end up visible. When both files match the same layer, the second file's values win.
    ''' </summary>
    Private Sub idDrawC1Show()
        On Error Resume Next
        ' Switches to model space, so the layer changes and the drawing that follows apply to the
        ' model rather than a paper layout.
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acModelSpace
        Dim idLayer As AcadLayer
        '顯示所有圖層 + 只顯示目前圖層
        Dim idC1LayerName As String = ""
        Dim idC1LayerC As Integer
        Dim idC1LayerL As String = ""
        Dim idC1LayerOn As Boolean
        Dim idC1LayerStr As String

        ' Layer 0 is switched off here too and is turned back on just below.
        For Each idLayer In ThisDrawing.Layers
            idLayer.LayerOn = False
        Next

        ' Layer 0 is made current before the files are read; the calling command replaces it with
        ' its own layer afterwards.
        idLayer = ThisDrawing.Layers.Item("0")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acWhite
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        ' First settings file; its records are applied to the drawing's layers before those of the
        ' second file.
        idC1LayerStr = "C:\室內設計中心\我的圖面\繪圖圖面\C1_平面尺寸放樣圖.txt"
        If My.Computer.FileSystem.FileExists(idC1LayerStr) Then
            ' File number 1 is used for both files; each block closes it before the next one opens
            ' it.
            FileOpen(1, idC1LayerStr, Microsoft.VisualBasic.OpenMode.Input)
            Dim idXStr As Integer
            idXStr = 0
            ' Each pass reads one record of four delimited fields: a name, a colour number, a
            ' linetype and an on/off flag.
            Do While Not EOF(1)
                '從圖面設定檔案中, 讀取新增圖層名稱/顏色/線型
                Err.Clear()
                ' Err was cleared just before these reads, so the test below sees only their
                ' failures. If a read fails, the variable keeps the value from the previous
                ' record.
                Input(1, idC1LayerName)
                Input(1, idC1LayerC)
                Input(1, idC1LayerL)
                Input(1, idC1LayerOn)
                ' Counts the records read. The message reports this count as a line number, which
                ' matches the file only while each record sits on its own line.
                idXStr = idXStr + 1
                ' A failed read, a blank name or linetype, or colour 0 rejects the file. The
                ' message is shown, the file is closed and opened in Notepad for editing, and the
                ' method returns, so any later records and the whole second file are not applied.
                If Err.Number <> 0 Or idC1LayerName = "" Or idC1LayerC = 0 Or idC1LayerL = "" Then
                    MsgBox(idC1LayerStr & " 檔案不正確。" & vbCrLf & "第 " & idXStr & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "draleLia室內設計師")
                    FileClose(1)
                    System.Diagnostics.Process.Start("notepad.exe", idC1LayerStr)
                    Return
                End If
                ' The leading * makes Like match any layer whose name ends with the entry. For
                ' example, the entry 隔間牆 becomes *隔間牆 and matches both 0_隔間牆 and 0_原隔間牆.
                ' Characters such as ?, # or [ inside an entry also act as Like wildcards.
                idC1LayerName = "*" & idC1LayerName
                For Each idLayer In ThisDrawing.Layers
                    ' Every matching layer gets the record's colour, linetype and on/off state; a
                    ' later record matching the same layer overrides an earlier one. Freeze state
                    ' is not touched here.
                    If idLayer.Name Like idC1LayerName Then
                        idLayer.color = idC1LayerC
                        idLayer.Linetype = idC1LayerL
                        idLayer.LayerOn = idC1LayerOn
                    End If
                Next
            Loop
            FileClose(1)
        Else
            ' A missing first file is reported but does not stop the method; the second file is
            ' still read.
            MsgBox(idC1LayerStr & " 檔案不存在。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "draleLia室內設計師")
        End If


        ' Second settings file. It is read and validated the same way as the first and applied on
        ' top of it.
        idC1LayerStr = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"
        If My.Computer.FileSystem.FileExists(idC1LayerStr) Then
            FileOpen(1, idC1LayerStr, Microsoft.VisualBasic.OpenMode.Input)
            Dim idXStr As Integer
            idXStr = 0
            Do While Not EOF(1)
                '從圖面設定檔案中, 讀取新增圖層名稱/顏色/線型
                Err.Clear()
                Input(1, idC1LayerName)
                Input(1, idC1LayerC)
                Input(1, idC1LayerL)
                Input(1, idC1LayerOn)
                idXStr = idXStr + 1
                ' If this file is rejected, the settings already applied from the first file stay
                ' in place.
                If Err.Number <> 0 Or idC1LayerName = "" Or idC1LayerC = 0 Or idC1LayerL = "" Then
                    MsgBox(idC1LayerStr & " 檔案不正確。" & vbCrLf & "第 " & idXStr & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "draleLia室內設計師")
                    FileClose(1)
                    System.Diagnostics.Process.Start("notepad.exe", idC1LayerStr)
                    Return
                End If
                idC1LayerName = "*" & idC1LayerName
                For Each idLayer In ThisDrawing.Layers
                    If idLayer.Name Like idC1LayerName Then
                        idLayer.color = idC1LayerC
                        idLayer.Linetype = idC1LayerL
                        idLayer.LayerOn = idC1LayerOn
                    End If
                Next
            Loop
            FileClose(1)
        Else
            MsgBox(idC1LayerStr & " 檔案不存在。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "draleLia室內設計師")
        End If

    End Sub

    ''' <summary>
    ''' Resets layers, sets the structure and partition layers of the original walls to red, then
    ''' creates its own red continuous layer and makes it current so new hatching lands there. If
    ''' 0_原結構牆柱 is absent, Item fails, idLayer stays Nothing, and the colour change on the next line
    ''' also fails and is skipped.
    ''' </summary>
    Public Sub idDrawC11()
        On Error Resume Next
        idDrawC1Show()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Item("0_原結構牆柱")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原隔間牆")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        ' The new layer is switched on, thawed and made current, so the switch-off done by
        ' idDrawC1Show does not hide what is drawn next.
        idLayer = ThisDrawing.Layers.Add("S_原有牆柱塗示黑色")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        ' With browsing on, opens DesignCenter and navigates to the hatch-pattern file so a
        ' pattern can be dragged in. The underscore prefixes select the English command names on
        ' localised AutoCAD.
        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as idDrawC11, with a different name for the created layer.
    ''' </summary>
    Public Sub idDrawC12()
        On Error Resume Next
        idDrawC1Show()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Item("0_原結構牆柱")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原隔間牆")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Add("S_原有牆柱塗示暗灰")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        ' Opens the same pattern file as the other wall-hatch commands, so each shade choice
        ' starts from the same pattern list.
        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as idDrawC11; only the layer made current is different.
    ''' </summary>
    Public Sub idDrawC13()
        On Error Resume Next
        idDrawC1Show()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Item("0_原結構牆柱")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原隔間牆")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Add("S_原有牆柱塗示深灰")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as idDrawC11. idDrawC1Show runs first so that its layer switch-off happens before
    ''' this layer is turned on.
    ''' </summary>
    Public Sub idDrawC14()
        On Error Resume Next
        idDrawC1Show()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Item("0_原結構牆柱")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原隔間牆")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Add("S_原有牆柱塗示中灰")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as idDrawC11, with its own current-layer name.
    ''' </summary>
    Public Sub idDrawC15()
        On Error Resume Next
        idDrawC1Show()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Item("0_原結構牆柱")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原隔間牆")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Add("S_原有牆柱塗示淺灰")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as idDrawC11, with its own current-layer name.
    ''' </summary>
    Public Sub idDrawC16()
        On Error Resume Next
        idDrawC1Show()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Item("0_原結構牆柱")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原隔間牆")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Add("S_原有牆柱塗示淡灰")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Last of the seven variants in the first submenu; same steps, different layer name.
    ''' </summary>
    Public Sub idDrawC17()
        On Error Resume Next
        idDrawC1Show()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Item("0_原結構牆柱")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_原隔間牆")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Add("S_原有牆柱塗示白色")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Sets 0_原結構牆柱 and 0_原隔間牆 to colour 14, shows 0_結構牆柱 and 0_隔間牆 in red, then makes a partition
    ''' hatch layer current.
    ''' </summary>
    Public Sub idDrawC18()
        On Error Resume Next
        idDrawC1Show()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Item("0_原結構牆柱")
        idLayer.color = 14

        idLayer = ThisDrawing.Layers.Item("0_原隔間牆")
        idLayer.color = 14

        ' Clearing the reference matters under On Error Resume Next. If 0_結構牆柱 is missing, the
        ' failed Item leaves idLayer as Nothing, and the red assignment errors and is skipped
        ' instead of turning 0_原隔間牆 red again.
        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("0_結構牆柱")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed

        idLayer = ThisDrawing.Layers.Item("0_隔間牆")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed

        ' The layer is made current last, after the recolouring, so the active layer is this one
        ' and not any of the four layers set above.
        idLayer = ThisDrawing.Layers.Add("SN_新隔間牆塗示黑色")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as idDrawC18, including the reset to Nothing before the second pair of lookups.
    ''' </summary>
    Public Sub idDrawC19()
        On Error Resume Next
        idDrawC1Show()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Item("0_原結構牆柱")
        idLayer.color = 14
        idLayer = ThisDrawing.Layers.Item("0_原隔間牆")
        idLayer.color = 14
        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("0_結構牆柱")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_隔間牆")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Add("SN_新隔間牆塗示暗灰")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as idDrawC18, with its own layer name.
    ''' </summary>
    Public Sub idDrawC110()
        On Error Resume Next
        idDrawC1Show()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Item("0_原結構牆柱")
        idLayer.color = 14
        idLayer = ThisDrawing.Layers.Item("0_原隔間牆")
        idLayer.color = 14
        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("0_結構牆柱")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_隔間牆")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Add("SN_新隔間牆塗示深灰")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as idDrawC18, with its own layer name.
    ''' </summary>
    Public Sub idDrawC111()
        On Error Resume Next
        idDrawC1Show()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Item("0_原結構牆柱")
        idLayer.color = 14
        idLayer = ThisDrawing.Layers.Item("0_原隔間牆")
        idLayer.color = 14
        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("0_結構牆柱")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_隔間牆")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Add("SN_新隔間牆塗示中灰")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as idDrawC18, with its own layer name.
    ''' </summary>
    Public Sub idDrawC112()
        On Error Resume Next
        idDrawC1Show()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Item("0_原結構牆柱")
        idLayer.color = 14
        idLayer = ThisDrawing.Layers.Item("0_原隔間牆")
        idLayer.color = 14
        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("0_結構牆柱")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_隔間牆")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Add("SN_新隔間牆塗示淺灰")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as idDrawC18, with its own layer name.
    ''' </summary>
    Public Sub idDrawC113()
        On Error Resume Next
        idDrawC1Show()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Item("0_原結構牆柱")
        idLayer.color = 14
        idLayer = ThisDrawing.Layers.Item("0_原隔間牆")
        idLayer.color = 14
        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("0_結構牆柱")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_隔間牆")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Add("SN_新隔間牆塗示淡灰")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Last of the seven variants in the second submenu; same steps as idDrawC18.
    ''' </summary>
    Public Sub idDrawC114()
        On Error Resume Next
        idDrawC1Show()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Item("0_原結構牆柱")
        idLayer.color = 14
        idLayer = ThisDrawing.Layers.Item("0_原隔間牆")
        idLayer.color = 14
        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("0_結構牆柱")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_隔間牆")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Add("SN_新隔間牆塗示白色")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same recolouring as idDrawC18, but the layer made current has the C1_ prefix.
    ''' </summary>
    Public Sub idDrawC115()
        On Error Resume Next
        idDrawC1Show()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Item("0_原結構牆柱")
        idLayer.color = 14
        idLayer = ThisDrawing.Layers.Item("0_原隔間牆")
        idLayer.color = 14
        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("0_結構牆柱")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_隔間牆")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Add("C1_新隔間牆材料塗示黑色")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub

    Public Sub idDrawC116()
        On Error Resume Next
        idDrawC1Show()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Item("0_原結構牆柱")
        idLayer.color = 14

        idLayer = ThisDrawing.Layers.Item("0_原隔間牆")
        idLayer.color = 14

        ' As in idDrawC18, this reset stops a failed lookup from applying red to 0_原隔間牆.
        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("0_結構牆柱")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed

        idLayer = ThisDrawing.Layers.Item("0_隔間牆")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed

        idLayer = ThisDrawing.Layers.Add("C1_新隔間牆材料塗示暗灰")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as idDrawC115, with its own layer name.
    ''' </summary>
    Public Sub idDrawC117()
        On Error Resume Next
        idDrawC1Show()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Item("0_原結構牆柱")
        idLayer.color = 14
        idLayer = ThisDrawing.Layers.Item("0_原隔間牆")
        idLayer.color = 14
        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("0_結構牆柱")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_隔間牆")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Add("C1_新隔間牆材料塗示深灰")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as idDrawC115, with its own layer name.
    ''' </summary>
    Public Sub idDrawC118()
        On Error Resume Next
        idDrawC1Show()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Item("0_原結構牆柱")
        idLayer.color = 14
        idLayer = ThisDrawing.Layers.Item("0_原隔間牆")
        idLayer.color = 14
        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("0_結構牆柱")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_隔間牆")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Add("C1_新隔間牆材料塗示中灰")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as idDrawC115, with its own layer name.
    ''' </summary>
    Public Sub idDrawC119()
        On Error Resume Next
        idDrawC1Show()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Item("0_原結構牆柱")
        idLayer.color = 14
        idLayer = ThisDrawing.Layers.Item("0_原隔間牆")
        idLayer.color = 14
        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("0_結構牆柱")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_隔間牆")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Add("C1_新隔間牆材料塗示淺灰")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as idDrawC115, with its own layer name.
    ''' </summary>
    Public Sub idDrawC120()
        On Error Resume Next
        idDrawC1Show()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Item("0_原結構牆柱")
        idLayer.color = 14
        idLayer = ThisDrawing.Layers.Item("0_原隔間牆")
        idLayer.color = 14
        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("0_結構牆柱")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_隔間牆")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Add("C1_新隔間牆材料塗示淡灰")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Last of the seven variants in the third submenu; same steps as idDrawC115.
    ''' </summary>
    Public Sub idDrawC121()
        On Error Resume Next
        idDrawC1Show()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Item("0_原結構牆柱")
        idLayer.color = 14
        idLayer = ThisDrawing.Layers.Item("0_原隔間牆")
        idLayer.color = 14
        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("0_結構牆柱")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Item("0_隔間牆")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer = ThisDrawing.Layers.Add("C1_新隔間牆材料塗示白色")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Resets layers, then calls idDrawGroupQF. Calling it after idDrawC1Show means the layer reset
    ''' cannot undo whatever it changes. The hatch layer is made current last, so it is the active
    ''' layer when the command ends.
    ''' </summary>
    Public Sub idDrawC122()
        On Error Resume Next
        idDrawC1Show()
        idDrawGroupQF()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Add("C1_現場施作櫃塗示黑色")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same order as idDrawC122: reset, idDrawGroupQF, then the current layer.
    ''' </summary>
    Public Sub idDrawC123()
        On Error Resume Next
        idDrawC1Show()
        idDrawGroupQF()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Add("C1_現場施作櫃塗示暗灰")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same order as idDrawC122, with its own layer name.
    ''' </summary>
    Public Sub idDrawC124()
        On Error Resume Next
        idDrawC1Show()
        idDrawGroupQF()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Add("C1_現場施作櫃塗示深灰")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same order as idDrawC122, with its own layer name.
    ''' </summary>
    Public Sub idDrawC125()
        On Error Resume Next
        idDrawC1Show()
        idDrawGroupQF()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Add("C1_現場施作櫃塗示中灰")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same order as idDrawC122, with its own layer name.
    ''' </summary>
    Public Sub idDrawC126()
        On Error Resume Next
        idDrawC1Show()
        idDrawGroupQF()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Add("C1_現場施作櫃塗示淺灰")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same order as idDrawC122, with its own layer name.
    ''' </summary>
    Public Sub idDrawC127()
        On Error Resume Next
        idDrawC1Show()
        idDrawGroupQF()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Add("C1_現場施作櫃塗示淡灰")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Last of the seven variants in the fourth submenu; same order as idDrawC122.
    ''' </summary>
    Public Sub idDrawC128()
        On Error Resume Next
        idDrawC1Show()
        idDrawGroupQF()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Add("C1_現場施作櫃塗示白色")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Makes an index-mark layer current. With browsing on, it navigates DesignCenter to the block
    ''' collection inside a library drawing rather than the pattern file, so the mark can be
    ''' inserted as a block.
    ''' </summary>
    Public Sub idDrawC129()
        On Error Resume Next
        idDrawC1Show()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Add("C1_立面索引標示")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\C1_立面索引標示.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as idDrawC129, pointing at its own layer and library drawing.
    ''' </summary>
    Public Sub idDrawC130()
        On Error Resume Next
        idDrawC1Show()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Add("C1_大樣索引標示")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\C1_大樣索引標示.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as idDrawC129, pointing at its own layer and library drawing.
    ''' </summary>
    Public Sub idDrawC131()
        On Error Resume Next
        idDrawC1Show()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Add("C1_門扇索引標示")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\C1_門扇索引標示.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as idDrawC129, pointing at its own layer and library drawing.
    ''' </summary>
    Public Sub idDrawC132()
        On Error Resume Next
        idDrawC1Show()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Add("C1_窗戶索引標示")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\C1_窗戶索引標示.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Sets C1_原地坪高差標示 to colour 14 before making C1_地坪高差標示 current. If the first layer is missing,
    ''' idLayer is Nothing, that colour change fails and is skipped, and the rest still runs.
    ''' </summary>
    Public Sub idDrawC133()
        On Error Resume Next
        idDrawC1Show()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Item("C1_原地坪高差標示")
        idLayer.color = 14
        idLayer = ThisDrawing.Layers.Add("C1_地坪高差標示")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\C1_地坪高差標示.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Makes a centre-line layer current with the CENTER linetype, loading that linetype from
    ''' acadiso.lin only when the drawing does not already have it.
    ''' </summary>
    Public Sub idDrawC134()
        On Error Resume Next
        idDrawC1Show()
        Dim idXStr As Integer
        Dim idCenterExist As String = ""
        Dim idLayer2 As AcadLayer
        ' Scans the linetype table by index for one named exactly CENTER. Loading a linetype the
        ' drawing already has raises an error, so Load runs only when none was found.
        For idXStr = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idXStr).Name = "CENTER" Then idCenterExist = ThisDrawing.Linetypes.Item(idXStr).Name
        Next
        If idCenterExist = "" Then
            ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        ' Assigning CENTER below needs it to be loaded. If Load failed, the assignment fails
        ' silently and the layer keeps its previous linetype.
        idLayer2 = ThisDrawing.Layers.Add("C1_中心線")
        idLayer2.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer2.Linetype = "CENTER"
        idLayer2.LayerOn = True
        idLayer2.Freeze = False
        ThisDrawing.ActiveLayer = idLayer2

        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\中心線.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Makes the dimension layer current and shows a toolbar before the usual DesignCenter step.
    ''' </summary>
    Public Sub idDrawC135()
        On Error Resume Next
        idDrawC1Show()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Add("C1_標註尺寸")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        ' Shows the toolbar named 標註 on every run, whether or not DesignCenter browsing is on.
        ThisDrawing.SendCommand("_-toolbar 標註 _s" & vbCr)
        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\標註尺寸.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Makes the text layer current and, with browsing on, points DesignCenter at its library
    ''' drawing.
    ''' </summary>
    Public Sub idDrawC136()
        On Error Resume Next
        idDrawC1Show()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Add("C1_文字說明")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\文字說明.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same load-if-absent check as idDrawC134, but for the DIVIDE2 linetype, which the new frame
    ''' layer uses.
    ''' </summary>
    Public Sub idDrawC137()
        On Error Resume Next
        idDrawC1Show()
        Dim idXStr As Integer
        Dim idCenterExist As String = ""
        Dim idLayer2 As AcadLayer
        For idXStr = 0 To ThisDrawing.Linetypes.Count - 1
            ' The variable reused from idDrawC134 holds the DIVIDE2 name here when it is found.
            If ThisDrawing.Linetypes.Item(idXStr).Name = "DIVIDE2" Then idCenterExist = ThisDrawing.Linetypes.Item(idXStr).Name
        Next
        If idCenterExist = "" Then
            ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        idLayer2 = ThisDrawing.Layers.Add("C1_詳大樣框")
        idLayer2.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer2.Linetype = "DIVIDE2"
        idLayer2.LayerOn = True
        idLayer2.Freeze = False
        ThisDrawing.ActiveLayer = idLayer2

        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\詳大樣框.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Makes the legend layer current and, with browsing on, points DesignCenter at the legend
    ''' library drawing.
    ''' </summary>
    Public Sub idDrawC138()
        On Error Resume Next
        idDrawC1Show()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Add("C1_圖例說明")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawC1DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\C1_圖例說明.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same legend layer as idDrawC138, then closes DesignCenter and frames the drawing
    ''' before handing over to idBlocksManage. idDrawC1DC is left unchanged, so later commands still
    ''' reopen DesignCenter.
    ''' </summary>
    Public Sub idDrawC139()
        On Error Resume Next
        idDrawC1Show()
        Dim idLayer As AcadLayer = ThisDrawing.Layers.Add("C1_圖例說明")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Application.AcadApplication.ZoomExtents()                                    'ZOOM E
        ' Same 0.95 relative zoom-out as j, which leaves a margin around the extents.
        Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(Autodesk.AutoCAD.Interop.Common.AcRegenType.acActiveViewport)
        idBlocksManage()
    End Sub

    ''' <summary>
    ''' Turns off DesignCenter browsing for every command in this module until j runs again, and
    ''' closes the palette straight away.
    ''' </summary>
    Public Sub idDrawC1DCoff()
        On Error Resume Next
        idDrawC1DC = False
        ThisDrawing.SendCommand("_adcclose" & vbCr)
    End Sub

End Module
