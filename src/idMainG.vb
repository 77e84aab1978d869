' Builds a lighting and equipment pull-down menu in AutoCAD through the COM interop objects and
' supplies the routines its items run, each menu macro typing the routine's name as a command. The
' entry routine w builds the menu once, flips the reference flag, asks the first menu group to put
' four named menus on the menu bar, resets layer visibility through idDrawGShow, then zooms and
' regenerates. Each idDrawG routine first calls idDrawGShow and then makes one target layer
' current. While idDrawGDC is True, most of them also open DesignCenter on a matching block
' library drawing. The flags idMainGMenuOK, idDrawGRef and idDrawGDC are the module's shared
' state: w sets them and idDrawGDCoff clears idDrawGDC. Every routine runs under On Error Resume
' Next, so a failing step is skipped without notice and the next line still runs.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.DatabaseServices.Filters
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.Runtime
Imports System.Runtime.InteropServices

Module idMainG

    ''' <summary>
    ''' These three fields are read once, when the module is first touched, so they keep the
    ''' document, editor and database active at that moment even after the user switches drawings.
    ''' </summary>
    Private idDocument As Document = Core.Application.DocumentManager.MdiActiveDocument
    Private idEditor As Editor = Core.Application.DocumentManager.MdiActiveDocument.Editor
    Private idDatabase As Database = HostApplicationServices.WorkingDatabase
    ''' <summary>
    ''' Unlike the fields above, this looks up the active document on every access, so each call
    ''' works on the drawing currently in front.
    ''' </summary>
    Public ReadOnly Property ThisDrawing As AcadDocument
        Get
            Return Core.Application.DocumentManager.MdiActiveDocument.GetAcadDocument()
        End Get
    End Property

    ''' <summary>
    ''' The menu objects live at module level so idMainGMenu can fill them and w can reach
    ''' idMenuGroup later; idMenuItem only holds the most recently added entry.
    ''' </summary>
    Private idMenuGroup As AcadMenuGroup
    Private idMenu As AcadPopupMenu
    Private idSubMenu As AcadPopupMenu
    Private idSubSubMenu As AcadPopupMenu
    Private idMenuItem As AcadPopupMenuItem
    ''' <summary>
    ''' Set to True after the first menu build, so later calls to w do not run idMainGMenu and add a
    ''' second copy of the menu.
    ''' </summary>
    Private idMainGMenuOK As Boolean
    ''' <summary>
    ''' Toggled on every call to w, and idDrawGShow loads the reference blocks only while it is
    ''' False. It starts False, so the first w sets it True and skips them, the second w sets it
    ''' False and loads them, and so on alternately; before w ever runs, every idDrawGShow call
    ''' loads them.
    ''' </summary>
    Private idDrawGRef As Boolean
    ''' <summary>
    ''' Decides whether the drawing routines open DesignCenter; it starts False, becomes True at the
    ''' end of w, and idDrawGDCoff sets it back to False.
    ''' </summary>
    Private idDrawGDC As Boolean
    ''' <summary>
    ''' Used as the help string of every menu item and submenu item built below, so hovering any
    ''' entry shows the same text.
    ''' </summary>
    Private Const idLicenseOrganization = "draleLia室內設計師  www.interior-lib.example"

    ''' <summary>
    ''' Entry routine: prepares the menu, brings the menus onto the menu bar, refreshes layers and
    ''' view, and turns on DesignCenter navigation for later menu picks.
    ''' </summary>
    Public Sub w()
        ' With errors suppressed, a menu name that the group does not contain or a failed zoom is
        ' passed over and the routine still reaches the line that sets idDrawGDC.
        On Error Resume Next
        ' The flag is set right after the build even if some menu calls inside failed, because
        ' those errors are suppressed there too.
        If idMainGMenuOK = False Then
            idMainGMenu()
            idMainGMenuOK = True
        End If

        ' Flips the reference flag; see its declaration for how this makes reference block loading
        ' alternate between calls.
        If idDrawGRef = False Then
            idDrawGRef = True
        Else
            idDrawGRef = False
        End If

        ' The menus are looked up by name in idMenuGroup, which idMainGMenu filled from
        ' MenuGroups.Item(0); only the first name is added in this module.
        idMenuGroup.Menus.InsertMenuInMenuBar("燈具設備圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("圖紙比列", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("列印出圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("計算圖面", "")

        ' Runs after the menus are in place, so the layer reset and the optional reference loading
        ' happen on every call to w.
        idDrawGShow()

        ' Closes the DesignCenter palette that earlier picks may have opened before the view is
        ' reset.
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Application.AcadApplication.ZoomExtents()
        ' After zooming to the drawing extents, a relative scale of 0.95 shows the content at 95
        ' percent of that size, leaving a small border around it.
        Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)

        ' Regenerating the active viewport makes the layer colour, linetype and on/off changes
        ' from idDrawGShow appear on screen.
        ThisDrawing.Regen(AcRegenType.acActiveViewport)

        ' Set last, so menu picks made after this call open DesignCenter on their block library.
        idDrawGDC = True
    End Sub

    ''' <summary>
    ''' Fills one popup menu, and a nested submenu, in the first loaded menu group. Each item's
    ''' macro is a routine name followed by vbCr, which enters it like a typed command. Every Add
    ''' call uses Count + 1 as the index, so entries appear in the order the calls are made.
    ''' </summary>
    Private Sub idMainGMenu()
        '----------------------------
        '燈具設備菜單
        '----------------------------
        On Error Resume Next
        ' Item(0) is the first menu group AutoCAD has loaded; the menu and all its items are added
        ' to that group.
        idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)

        ' Menus.Add creates the popup that w later places on the menu bar by this same name.
        idMenu = idMenuGroup.Menus.Add("燈具設備圖")

        ' Count + 1 appends at the end. Separators count too, so after the separator added at the
        ' end of this first group the next item lands below it.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "吊式燈（天花燈具 B）", "idDrawG1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "嵌入燈 (B)", "idDrawG2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "吸頂燈 (B)", "idDrawG3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "軌道燈 (B)", "idDrawG4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "ＯＡ燈 (B)", "idDrawG5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "吊扇燈 (B)", "idDrawG6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "隱藏天燈 (B)", "idDrawG7" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花燈具 (B)", "idDrawG8" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' AddSeparator also returns a popup menu item, which is why its result is stored in
        ' idMenuItem like the regular entries.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' Second group of fixtures, running idDrawG9 to idDrawG17; each of those routines gives
        ' its layer the HIDDEN linetype.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "壁燈（平面燈具 A）", "idDrawG9" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "檯燈 (A)", "idDrawG10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "落地燈 (A)", "idDrawG11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "地板燈 (A)", "idDrawG12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "庭園燈 (A)", "idDrawG13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "水底燈 (A)", "idDrawG14" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "隱藏牆燈 (A)", "idDrawG15" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "隱藏地燈 (A)", "idDrawG16" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "平面燈具 (A)", "idDrawG17" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' The panel item's routine creates its layer without touching a layer marked with the 原
        ' prefix, unlike the fixture routines above.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "燈具開關面板", "idDrawG18" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' The four switch wiring items each make a layer whose linetype is a custom entry loaded
        ' from the shared .lin file.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "單切開關控制線", "idDrawG19" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "雙切開關控制線", "idDrawG20" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "三切開關控制線", "idDrawG21" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "四切開關控制線", "idDrawG22" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "其它燈具管線", "idDrawG23" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' Its routine uses a block library drawing whose name lacks the G_ prefix used by most
        ' other items.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "樑柱穿孔", "idDrawG24" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "設備索引", "idDrawG25" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idDrawG26" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idDrawG27" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idDrawG28" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idDrawG29" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idDrawG30" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' This last item of the group runs idDrawG31, which shares idDrawG30's layer but closes
        ' DesignCenter and calls idBlocksManage instead of navigating.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "建立圖例", "idDrawG31" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' The submenu becomes the next entry of the main menu, and the items below are appended to
        ' it by using idSubMenu.Count rather than idMenu.Count.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "參考設備")

        'idDrawRefQ 傢俱配置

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

        ' The macros here call routines outside this listing by name; their command names must
        ' match exactly or the pick does nothing useful.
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

        ' Back on the main menu, this separator follows the submenu entry.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' Last entry of the main menu; it runs idDrawGDCoff to stop DesignCenter navigation and
        ' close the palette.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "關閉圖庫", "idDrawGDCoff" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

    End Sub

    ''' <summary>
    ''' Resets layer visibility for this plan: every layer is switched off, layer 0 is restored,
    ''' then each record of two text files colours and switches layers whose names end with the
    ''' record's name. A bad record stops the routine at once, skipping the second file and the
    ''' reference blocks.
    ''' </summary>
    Private Sub idDrawGShow()
        '----------------------------
        '顯示某些相關的圖層
        '----------------------------
        On Error Resume Next
        ' Switches to model space so the layer changes and later block insertions apply there.
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace


        Dim idLayer As AcadLayer

        ' Turning every layer off first means that afterwards only layers switched on by a file
        ' record, plus layer 0, are visible.
        For Each idLayer In ThisDrawing.Layers

            idLayer.LayerOn = False
        Next

        ' Layer 0 always exists, so it is reset to white, continuous, on and thawed and made
        ' current, leaving a visible active layer even when no file can be read.
        idLayer = ThisDrawing.Layers.Item("0")
        idLayer.color = AcColor.acWhite
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer


        Dim idINI As String
        Dim idLayerName As String
        Dim idLayerColor As Integer
        Dim idLayerLinetype As String
        Dim idLayerOn As Boolean
        Dim idLineCounter As Integer

        ' Starting from empty strings keeps the validation below from reusing text from an earlier
        ' routine call.
        idLayerName = ""
        idLayerLinetype = ""

        ' The first settings file is read from a fixed path; a missing file only shows a message
        ' and moves on to the second file.
        idINI = "C:\室內設計中心\我的圖面\繪圖圖面\G_燈具設備配置圖.txt"

        If My.Computer.FileSystem.FileExists(idINI) Then

            ' File number 1 serves both files, so it has to be closed before the second FileOpen
            ' or before leaving early; that is why FileClose precedes both the error exit and the
            ' end of each loop.
            FileOpen(1, idINI, Microsoft.VisualBasic.OpenMode.Input)

            idLineCounter = 0


            ' Each pass reads one record of four fields with Input, in the order name, colour
            ' index, linetype name, on flag, so a record such as a name, 1, CONTINUOUS and True
            ' sets one group of layers.
            Do While Not EOF(1)

                ' Clearing Err first makes Err.Number reflect only the four reads of this record,
                ' since earlier suppressed errors would otherwise still be there.
                Err.Clear()
                Input(1, idLayerName)
                Input(1, idLayerColor)
                Input(1, idLayerLinetype)
                Input(1, idLayerOn)

                ' Counts records, not physical text lines, so the number in the message equals the
                ' text line only when each record sits on one line.
                idLineCounter = idLineCounter + 1


                ' A record is rejected if any read failed, the name or linetype is empty, or the
                ' colour is 0; colour 0 is the ByBlock index and cannot be used as a layer colour.
                If Err.Number <> 0 Or idLayerName = "" Or idLayerColor = 0 Or idLayerLinetype = "" Then

                    MsgBox(idINI & " 檔案不正確。" & vbCrLf & "第 " & idLineCounter & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", vbCritical + vbOKOnly, "draleLia室內設計師")

                    ' The file is closed first so Notepad can open it for editing, and Exit Sub
                    ' then leaves the rest of the reset undone.
                    FileClose(1)
                    Process.Start("notepad.exe", idINI)

                    Exit Sub
                End If

                ' The leading asterisk turns the name into a Like pattern for any layer name
                ' ending with it; for example 吊式燈 matches G_吊式燈, G_原吊式燈 and 吊式燈 itself. Characters
                ' such as ?, # or [ in the name also act as wildcards.
                idLayerName = "*" & idLayerName

                ' Every matching layer gets the same colour, linetype and on state, and a later
                ' record matching the same layer overrides an earlier one. A linetype missing from
                ' the drawing makes that one assignment fail silently while the colour and on
                ' state still change.
                For Each idLayer In ThisDrawing.Layers
                    If idLayer.Name Like idLayerName Then
                        idLayer.color = idLayerColor
                        idLayer.Linetype = idLayerLinetype
                        idLayer.LayerOn = idLayerOn

                    End If
                Next
            Loop

            FileClose(1)
        Else
            ' A missing first file is reported, and the second file is still read.
            MsgBox(idINI & " 檔案不存在。", vbCritical + vbOKOnly, "draleLia室內設計師")
        End If


        ' The second file uses the same record format and is applied after the first, so where
        ' both match a layer this file's values win.
        idINI = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"

        If My.Computer.FileSystem.FileExists(idINI) Then

            FileOpen(1, idINI, Microsoft.VisualBasic.OpenMode.Input)

            idLineCounter = 0


            Do While Not EOF(1)

                Err.Clear()
                Input(1, idLayerName)
                Input(1, idLayerColor)
                Input(1, idLayerLinetype)
                Input(1, idLayerOn)

                idLineCounter = idLineCounter + 1


                If Err.Number <> 0 Or idLayerName = "" Or idLayerColor = 0 Or idLayerLinetype = "" Then

                    MsgBox(idINI & " 檔案不正確。" & vbCrLf & "第 " & idLineCounter & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", vbCritical + vbOKOnly, "draleLia室內設計師")

                    FileClose(1)
                    Process.Start("notepad.exe", idINI)

                    ' Leaving here also skips the reference block loading at the end of the
                    ' routine.
                    Exit Sub
                End If

                idLayerName = "*" & idLayerName

                For Each idLayer In ThisDrawing.Layers
                    If idLayer.Name Like idLayerName Then
                        idLayer.color = idLayerColor
                        idLayer.Linetype = idLayerLinetype
                        idLayer.LayerOn = idLayerOn

                    End If
                Next
            Loop

            FileClose(1)
        Else
            ' A missing second file is reported, and the reference loading below still runs.
            MsgBox(idINI & " 檔案不存在。", vbCritical + vbOKOnly, "draleLia室內設計師")
        End If

        '--------------------------------
        '02.參考圖塊
        If idDrawGRef = False Then
            ' These seven reference routines run only while idDrawGRef is False, which w flips on
            ' each call.
            idDrawRefQ()
            idDrawRefDoor()
            idDrawRefAB()
            idDrawRefE()
            idDrawRefF()
            idDrawRefHB()
            idDrawRefIB()
        End If
        '----------
    End Sub

    ''' <summary>
    ''' Pattern shared by the fixture routines: reset visibility, recolour the layer marked with the
    ''' 原 prefix to index 14, create or reuse the red target layer, make it current, then browse its
    ''' block library in DesignCenter if idDrawGDC is set.
    ''' </summary>
    Public Sub idDrawG1()
        On Error Resume Next
        idDrawGShow()


        Dim idLayer As AcadLayer

        ' If the 原 layer does not exist, Item raises an error and idLayer stays Nothing; the
        ' colour line then fails too, and both errors are skipped.
        idLayer = ThisDrawing.Layers.Item("G_原吊式燈")
        idLayer.color = 14

        ' Layers.Add returns the existing layer when the name is already present, so calling this
        ' routine again reuses the layer and resets its properties.
        idLayer = ThisDrawing.Layers.Add("G_吊式燈")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ' Making the layer current puts the blocks the user inserts next onto it.
        ThisDrawing.ActiveLayer = idLayer

        ' One command string opens DesignCenter and then navigates it, each part ending in vbCr,
        ' to the block list inside the library drawing for this fixture.
        If idDrawGDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                                    "_adcnavigate" & vbCr & _
                                    "C:\室內設計中心\平面圖庫\G_吊式燈.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as idDrawG1 for another fixture layer and its library drawing.
    ''' </summary>
    Public Sub idDrawG2()
        On Error Resume Next
        idDrawGShow()


        Dim idLayer As AcadLayer

        idLayer = ThisDrawing.Layers.Item("G_原嵌入燈")
        idLayer.color = 14

        idLayer = ThisDrawing.Layers.Add("G_嵌入燈")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer

        If idDrawGDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                                    "_adcnavigate" & vbCr & _
                                    "C:\室內設計中心\平面圖庫\G_嵌入燈.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as idDrawG1, with its own 原 layer, target layer and library path.
    ''' </summary>
    Public Sub idDrawG3()
        On Error Resume Next
        idDrawGShow()


        Dim idLayer As AcadLayer

        idLayer = ThisDrawing.Layers.Item("G_原吸頂燈")
        idLayer.color = 14

        idLayer = ThisDrawing.Layers.Add("G_吸頂燈")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer

        If idDrawGDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                                    "_adcnavigate" & vbCr & _
                                    "C:\室內設計中心\平面圖庫\G_吸頂燈.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as idDrawG1 for the track light layers.
    ''' </summary>
    Public Sub idDrawG4()
        On Error Resume Next
        idDrawGShow()


        Dim idLayer As AcadLayer

        idLayer = ThisDrawing.Layers.Item("G_原軌道燈")
        idLayer.color = 14

        idLayer = ThisDrawing.Layers.Add("G_軌道燈")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer

        If idDrawGDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                                    "_adcnavigate" & vbCr & _
                                    "C:\室內設計中心\平面圖庫\G_軌道燈.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as idDrawG1; the layer and library names use half-width OA, while the menu label
    ''' uses full-width characters.
    ''' </summary>
    Public Sub idDrawG5()
        On Error Resume Next
        idDrawGShow()


        Dim idLayer As AcadLayer

        idLayer = ThisDrawing.Layers.Item("G_原OA燈")
        idLayer.color = 14

        idLayer = ThisDrawing.Layers.Add("G_OA燈")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer

        If idDrawGDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                                    "_adcnavigate" & vbCr & _
                                    "C:\室內設計中心\平面圖庫\G_OA燈.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as idDrawG1 for the ceiling fan light layers.
    ''' </summary>
    Public Sub idDrawG6()
        On Error Resume Next
        idDrawGShow()


        Dim idLayer As AcadLayer

        idLayer = ThisDrawing.Layers.Item("G_原吊扇燈")
        idLayer.color = 14

        idLayer = ThisDrawing.Layers.Add("G_吊扇燈")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer

        If idDrawGDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                                    "_adcnavigate" & vbCr & _
                                    "C:\室內設計中心\平面圖庫\G_吊扇燈.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Like idDrawG1, but the new layer uses the HIDDEN linetype, which is loaded first if the
    ''' drawing lacks it.
    ''' </summary>
    Public Sub idDrawG7()
        On Error Resume Next
        idDrawGShow()


        Dim idNum As Integer

        Dim idLayer As AcadLayer
        Dim idLinetype As String = ""

        ' Scans the whole linetype collection without stopping early; the result only tells
        ' whether HIDDEN is already defined.
        For idNum = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes(idNum).Name = "HIDDEN" Then
                idLinetype = ThisDrawing.Linetypes(idNum).Name
            End If
        Next

        If idLinetype = "" Then
            ' Loading a linetype that already exists raises an error, which is why the scan runs
            ' first. If the .lin file or entry is missing, the load fails silently and the
            ' linetype assignment below fails the same way, leaving the layer's previous linetype.
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        idLayer = ThisDrawing.Layers.Item("G_原隱藏天燈")
        idLayer.color = 14

        idLayer = ThisDrawing.Layers.Add("G_隱藏天燈")
        idLayer.color = AcColor.acRed
        ' This works only if HIDDEN is defined by now, through the scan or the load above.
        idLayer.Linetype = "HIDDEN"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer

        If idDrawGDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                                    "_adcnavigate" & vbCr & _
                                    "C:\室內設計中心\平面圖庫\G_隱藏天燈.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as idDrawG1, continuous linetype, for the general ceiling fixture layers.
    ''' </summary>
    Public Sub idDrawG8()
        On Error Resume Next
        idDrawGShow()


        Dim idLayer As AcadLayer

        idLayer = ThisDrawing.Layers.Item("G_原天花燈具")
        idLayer.color = 14

        idLayer = ThisDrawing.Layers.Add("G_天花燈具")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer

        If idDrawGDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                                    "_adcnavigate" & vbCr & _
                                    "C:\室內設計中心\平面圖庫\G_天花燈具.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same as idDrawG7: make sure HIDDEN is loaded, recolour the 原 layer, create the HIDDEN red
    ''' layer and browse its library.
    ''' </summary>
    Public Sub idDrawG9()
        On Error Resume Next
        idDrawGShow()


        Dim idNum As Integer

        Dim idLayer As AcadLayer
        Dim idLinetype As String = ""

        For idNum = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes(idNum).Name = "HIDDEN" Then
                idLinetype = ThisDrawing.Linetypes(idNum).Name
            End If
        Next

        If idLinetype = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        idLayer = ThisDrawing.Layers.Item("G_原壁燈")
        idLayer.color = 14

        idLayer = ThisDrawing.Layers.Add("G_壁燈")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "HIDDEN"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer

        If idDrawGDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                                    "_adcnavigate" & vbCr & _
                                    "C:\室內設計中心\平面圖庫\G_壁燈.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same as idDrawG9 for the desk lamp layers.
    ''' </summary>
    Public Sub idDrawG10()
        On Error Resume Next
        idDrawGShow()


        Dim idNum As Integer

        Dim idLayer As AcadLayer
        Dim idLinetype As String = ""

        For idNum = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes(idNum).Name = "HIDDEN" Then
                idLinetype = ThisDrawing.Linetypes(idNum).Name
            End If
        Next

        If idLinetype = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        idLayer = ThisDrawing.Layers.Item("G_原檯燈")
        idLayer.color = 14

        idLayer = ThisDrawing.Layers.Add("G_檯燈")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "HIDDEN"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer

        If idDrawGDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                                    "_adcnavigate" & vbCr & _
                                    "C:\室內設計中心\平面圖庫\G_檯燈.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same as idDrawG9 for the floor lamp layers.
    ''' </summary>
    Public Sub idDrawG11()
        On Error Resume Next
        idDrawGShow()


        Dim idNum As Integer

        Dim idLayer As AcadLayer
        Dim idLinetype As String = ""

        For idNum = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes(idNum).Name = "HIDDEN" Then
                idLinetype = ThisDrawing.Linetypes(idNum).Name
            End If
        Next

        If idLinetype = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        idLayer = ThisDrawing.Layers.Item("G_原落地燈")
        idLayer.color = 14

        idLayer = ThisDrawing.Layers.Add("G_落地燈")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "HIDDEN"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer

        If idDrawGDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                                    "_adcnavigate" & vbCr & _
                                    "C:\室內設計中心\平面圖庫\G_落地燈.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same as idDrawG9 for another floor fixture layer pair.
    ''' </summary>
    Public Sub idDrawG12()
        On Error Resume Next
        idDrawGShow()


        Dim idNum As Integer

        Dim idLayer As AcadLayer
        Dim idLinetype As String = ""

        For idNum = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes(idNum).Name = "HIDDEN" Then
                idLinetype = ThisDrawing.Linetypes(idNum).Name
            End If
        Next

        If idLinetype = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        idLayer = ThisDrawing.Layers.Item("G_原地板燈")
        idLayer.color = 14

        idLayer = ThisDrawing.Layers.Add("G_地板燈")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "HIDDEN"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer

        If idDrawGDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                                    "_adcnavigate" & vbCr & _
                                    "C:\室內設計中心\平面圖庫\G_地板燈.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same as idDrawG9 for the garden light layers.
    ''' </summary>
    Public Sub idDrawG13()
        On Error Resume Next
        idDrawGShow()


        Dim idNum As Integer

        Dim idLayer As AcadLayer
        Dim idLinetype As String = ""

        For idNum = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes(idNum).Name = "HIDDEN" Then
                idLinetype = ThisDrawing.Linetypes(idNum).Name
            End If
        Next

        If idLinetype = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        idLayer = ThisDrawing.Layers.Item("G_原庭園燈")
        idLayer.color = 14

        idLayer = ThisDrawing.Layers.Add("G_庭園燈")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "HIDDEN"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer

        If idDrawGDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                                    "_adcnavigate" & vbCr & _
                                    "C:\室內設計中心\平面圖庫\G_庭園燈.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same as idDrawG9 for the underwater light layers.
    ''' </summary>
    Public Sub idDrawG14()
        On Error Resume Next
        idDrawGShow()


        Dim idNum As Integer

        Dim idLayer As AcadLayer
        Dim idLinetype As String = ""

        For idNum = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes(idNum).Name = "HIDDEN" Then
                idLinetype = ThisDrawing.Linetypes(idNum).Name
            End If
        Next

        If idLinetype = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        idLayer = ThisDrawing.Layers.Item("G_原水底燈")
        idLayer.color = 14

        idLayer = ThisDrawing.Layers.Add("G_水底燈")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "HIDDEN"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer

        If idDrawGDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                                    "_adcnavigate" & vbCr & _
                                    "C:\室內設計中心\平面圖庫\G_水底燈.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same as idDrawG9 for the concealed wall light layers.
    ''' </summary>
    Public Sub idDrawG15()
        On Error Resume Next
        idDrawGShow()


        Dim idNum As Integer

        Dim idLayer As AcadLayer
        Dim idLinetype As String = ""

        For idNum = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes(idNum).Name = "HIDDEN" Then
                idLinetype = ThisDrawing.Linetypes(idNum).Name
            End If
        Next

        If idLinetype = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        idLayer = ThisDrawing.Layers.Item("G_原隱藏牆燈")
        idLayer.color = 14

        idLayer = ThisDrawing.Layers.Add("G_隱藏牆燈")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "HIDDEN"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer

        If idDrawGDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                                    "_adcnavigate" & vbCr & _
                                    "C:\室內設計中心\平面圖庫\G_隱藏牆燈.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same as idDrawG9 for the concealed floor light layers.
    ''' </summary>
    Public Sub idDrawG16()
        On Error Resume Next
        idDrawGShow()


        Dim idNum As Integer

        Dim idLayer As AcadLayer
        Dim idLinetype As String = ""

        For idNum = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes(idNum).Name = "HIDDEN" Then
                idLinetype = ThisDrawing.Linetypes(idNum).Name
            End If
        Next

        If idLinetype = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        idLayer = ThisDrawing.Layers.Item("G_原隱藏地燈")
        idLayer.color = 14

        idLayer = ThisDrawing.Layers.Add("G_隱藏地燈")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "HIDDEN"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer

        If idDrawGDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                                    "_adcnavigate" & vbCr & _
                                    "C:\室內設計中心\平面圖庫\G_隱藏地燈.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same as idDrawG9 for the general plane fixture layers.
    ''' </summary>
    Public Sub idDrawG17()
        On Error Resume Next
        idDrawGShow()


        Dim idNum As Integer

        Dim idLayer As AcadLayer
        Dim idLinetype As String = ""

        For idNum = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes(idNum).Name = "HIDDEN" Then
                idLinetype = ThisDrawing.Linetypes(idNum).Name
            End If
        Next

        If idLinetype = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        idLayer = ThisDrawing.Layers.Item("G_原平面燈具")
        idLayer.color = 14

        idLayer = ThisDrawing.Layers.Add("G_平面燈具")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "HIDDEN"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer

        If idDrawGDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                                    "_adcnavigate" & vbCr & _
                                    "C:\室內設計中心\平面圖庫\G_平面燈具.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Creates only the red continuous panel layer; there is no 原 layer to recolour here.
    ''' </summary>
    Public Sub idDrawG18()
        On Error Resume Next
        idDrawGShow()


        Dim idLayer As AcadLayer

        idLayer = ThisDrawing.Layers.Add("G_燈具開關面板")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer

        If idDrawGDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                                    "_adcnavigate" & vbCr & _
                                    "C:\室內設計中心\平面圖庫\G_燈具開關面板.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Switch wiring routine: the custom linetype named here must exist in the shared .lin file,
    ''' otherwise the layer is still created but keeps its default linetype.
    ''' </summary>
    Public Sub idDrawG19()
        On Error Resume Next
        idDrawGShow()


        Dim idNum As Integer
        Dim idLayer As AcadLayer
        Dim idLinetype As String = ""

        For idNum = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes(idNum).Name = "單切控制線" Then
                idLinetype = ThisDrawing.Linetypes(idNum).Name
            End If
        Next

        If idLinetype = "" Then
            ThisDrawing.Linetypes.Load("單切控制線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        idLayer = ThisDrawing.Layers.Add("G_單切開關控制線")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "單切控制線"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer

        If idDrawGDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                                    "_adcnavigate" & vbCr & _
                                    "C:\室內設計中心\平面圖庫\G_單切開關控制線.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same as idDrawG19 with the two-way wiring linetype and layer.
    ''' </summary>
    Public Sub idDrawG20()
        On Error Resume Next
        idDrawGShow()


        Dim idNum As Integer
        Dim idLayer As AcadLayer
        Dim idLinetype As String = ""

        For idNum = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes(idNum).Name = "雙切控制線" Then
                idLinetype = ThisDrawing.Linetypes(idNum).Name
            End If
        Next

        If idLinetype = "" Then
            ThisDrawing.Linetypes.Load("雙切控制線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        idLayer = ThisDrawing.Layers.Add("G_雙切開關控制線")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "雙切控制線"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer

        If idDrawGDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                                    "_adcnavigate" & vbCr & _
                                    "C:\室內設計中心\平面圖庫\G_雙切開關控制線.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same as idDrawG19 with the three-way wiring linetype and layer.
    ''' </summary>
    Public Sub idDrawG21()
        On Error Resume Next
        idDrawGShow()


        Dim idNum As Integer
        Dim idLayer As AcadLayer
        Dim idLinetype As String = ""

        For idNum = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes(idNum).Name = "三切控制線" Then
                idLinetype = ThisDrawing.Linetypes(idNum).Name
            End If
        Next

        If idLinetype = "" Then
            ThisDrawing.Linetypes.Load("三切控制線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        idLayer = ThisDrawing.Layers.Add("G_三切開關控制線")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "三切控制線"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer

        If idDrawGDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                                    "_adcnavigate" & vbCr & _
                                    "C:\室內設計中心\平面圖庫\G_三切開關控制線.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same as idDrawG19 with the four-way wiring linetype and layer.
    ''' </summary>
    Public Sub idDrawG22()
        On Error Resume Next
        idDrawGShow()


        Dim idNum As Integer
        Dim idLayer As AcadLayer
        Dim idLinetype As String = ""

        For idNum = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes(idNum).Name = "四切控制線" Then
                idLinetype = ThisDrawing.Linetypes(idNum).Name
            End If
        Next

        If idLinetype = "" Then
            ThisDrawing.Linetypes.Load("四切控制線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        idLayer = ThisDrawing.Layers.Add("G_四切開關控制線")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "四切控制線"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer

        If idDrawGDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                                    "_adcnavigate" & vbCr & _
                                    "C:\室內設計中心\平面圖庫\G_四切開關控制線.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same as idDrawG19, using the linetype for other wiring runs.
    ''' </summary>
    Public Sub idDrawG23()
        On Error Resume Next
        idDrawGShow()


        Dim idNum As Integer
        Dim idLayer As AcadLayer
        Dim idLinetype As String = ""

        For idNum = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes(idNum).Name = "其它管線" Then
                idLinetype = ThisDrawing.Linetypes(idNum).Name
            End If
        Next

        If idLinetype = "" Then
            ThisDrawing.Linetypes.Load("其它管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        idLayer = ThisDrawing.Layers.Add("G_其它燈具管線")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "其它管線"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer

        If idDrawGDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                                    "_adcnavigate" & vbCr & _
                                    "C:\室內設計中心\平面圖庫\G_其它燈具管線.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Uses the HIDDEN check and load, with no 原 layer, and its library drawing name has no G_
    ''' prefix.
    ''' </summary>
    Public Sub idDrawG24()
        On Error Resume Next
        idDrawGShow()


        Dim idNum As Integer
        Dim idLayer As AcadLayer
        Dim idLinetype As String = ""

        For idNum = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes(idNum).Name = "HIDDEN" Then
                idLinetype = ThisDrawing.Linetypes(idNum).Name
            End If
        Next

        If idLinetype = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If


        idLayer = ThisDrawing.Layers.Add("G_樑柱穿孔")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "HIDDEN"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer

        If idDrawGDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                                    "_adcnavigate" & vbCr & _
                                    "C:\室內設計中心\平面圖庫\樑柱穿孔.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Plain red continuous layer for the equipment index, browsing a library drawing without the
    ''' G_ prefix.
    ''' </summary>
    Public Sub idDrawG25()
        On Error Resume Next
        idDrawGShow()


        Dim idLayer As AcadLayer

        idLayer = ThisDrawing.Layers.Add("G_設備索引")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer

        If idDrawGDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                                    "_adcnavigate" & vbCr & _
                                    "C:\室內設計中心\平面圖庫\設備索引.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same check and load as the HIDDEN routines, but for the CENTER linetype.
    ''' </summary>
    Public Sub idDrawG26()
        On Error Resume Next
        idDrawGShow()


        Dim idNum As Integer
        Dim idLayer As AcadLayer
        Dim idLinetype As String = ""

        For idNum = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes(idNum).Name = "CENTER" Then
                idLinetype = ThisDrawing.Linetypes(idNum).Name
            End If
        Next

        If idLinetype = "" Then
            ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        idLayer = ThisDrawing.Layers.Add("G_中心線")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CENTER"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer

        If idDrawGDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                                    "_adcnavigate" & vbCr & _
                                    "C:\室內設計中心\平面圖庫\中心線.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Plain red continuous layer for dimensions, plus a toolbar command.
    ''' </summary>
    Public Sub idDrawG27()
        On Error Resume Next
        idDrawGShow()


        Dim idLayer As AcadLayer

        idLayer = ThisDrawing.Layers.Add("G_標註尺寸")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer
        ' Shows the toolbar named 標註 before any DesignCenter command is sent, so this step happens
        ' whether or not idDrawGDC is set.
        ThisDrawing.SendCommand("_-toolbar 標註 _s" & vbCr)

        If idDrawGDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                                    "_adcnavigate" & vbCr & _
                                    "C:\室內設計中心\平面圖庫\標註尺寸.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Plain red continuous layer for text notes and its library.
    ''' </summary>
    Public Sub idDrawG28()
        On Error Resume Next
        idDrawGShow()


        Dim idLayer As AcadLayer

        idLayer = ThisDrawing.Layers.Add("G_文字說明")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer

        If idDrawGDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                                    "_adcnavigate" & vbCr & _
                                    "C:\室內設計中心\平面圖庫\文字說明.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same check and load pattern, using the DIVIDE2 linetype for the detail frame layer.
    ''' </summary>
    Public Sub idDrawG29()
        On Error Resume Next
        idDrawGShow()

        Dim idNum As Integer
        Dim idLayer As AcadLayer
        Dim idLinetype As String = ""

        For idNum = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes(idNum).Name = "DIVIDE2" Then
                idLinetype = ThisDrawing.Linetypes(idNum).Name
            End If
        Next

        If idLinetype = "" Then
            ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        idLayer = ThisDrawing.Layers.Add("G_詳大樣框")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "DIVIDE2"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer

        If idDrawGDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                                    "_adcnavigate" & vbCr & _
                                    "C:\室內設計中心\平面圖庫\詳大樣框.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Makes the legend layer current and browses the legend library.
    ''' </summary>
    Public Sub idDrawG30()
        On Error Resume Next
        idDrawGShow()

        Dim idLayer As AcadLayer

        idLayer = ThisDrawing.Layers.Add("G_圖例說明")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer

        If idDrawGDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & _
                                    "_adcnavigate" & vbCr & _
                                    "C:\室內設計中心\平面圖庫\G_圖例說明.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same legend layer as idDrawG30 but never navigates DesignCenter, whatever idDrawGDC
    ''' holds.
    ''' </summary>
    Public Sub idDrawG31()
        On Error Resume Next
        idDrawGShow()

        Dim idLayer As AcadLayer

        idLayer = ThisDrawing.Layers.Add("G_圖例說明")
        idLayer.color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False

        ThisDrawing.ActiveLayer = idLayer

        ' Closes DesignCenter and repeats w's zoom-extents, 95 percent relative zoom and
        ' regeneration before block management starts.
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)

        ThisDrawing.Regen(AcRegenType.acActiveViewport)

        ' Called last, after the legend layer is current and the view has been reset.
        idBlocksManage()
    End Sub

    ''' <summary>
    ''' Turns DesignCenter navigation off for all later routine calls until w runs again, and closes
    ''' any open palette.
    ''' </summary>
    Public Sub idDrawGDCoff()
        On Error Resume Next
        idDrawGDC = False
        ThisDrawing.SendCommand("_adcclose" & vbCr)
    End Sub

End Module
