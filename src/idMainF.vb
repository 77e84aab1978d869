' Builds an AutoCAD pull-down menu of drawing commands and, for each command, prepares the
' drawing. A command resets layer visibility from two text configuration files, creates or updates
' the layer it draws on and makes that layer current. It can also open DesignCenter on a block
' library drawing. v is the entry point: it builds the menu once per session, flips the flag that
' decides whether reference layers are shown, puts the menus on the bar and fits the view. Every
' idDrawF routine starts with idDrawFShow, so each command begins from the same layer state before
' adding its own layer. Module-level flags carry state between calls, and every Sub runs under On
' Error Resume Next, so a failing COM call is skipped rather than stopping the routine.
Imports Autodesk.AutoCAD.ApplicationServices

Module idMainF
    ''' <summary>
    ''' These three fields are filled when the module is first used, from whichever document was
    ''' active at that moment, so they do not follow later document switches the way ThisDrawing
    ''' does.
    ''' </summary>
    Private idDocument As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
    Private idEditor As Autodesk.AutoCAD.EditorInput.Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
    Private idDatabase As Autodesk.AutoCAD.DatabaseServices.Database = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase

    ''' <summary>
    ''' Looks up the active document on every access and returns its COM wrapper, so each call works
    ''' on the drawing that is active right then, even after the user switches drawings.
    ''' </summary>
    Public ReadOnly Property ThisDrawing As Autodesk.AutoCAD.Interop.AcadDocument
        Get
            Return Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.GetAcadDocument()
        End Get
    End Property
    ''' <summary>
    ''' Menu objects shared between idMainFMenu, which fills them while building, and v, which reads
    ''' idMenuGroup to place menus on the bar; the submenu and item fields are overwritten for each
    ''' new entry and end up holding only the last one created.
    ''' </summary>
    Private idMenuGroup As Autodesk.AutoCAD.Interop.AcadMenuGroup
    Private idMenu As Autodesk.AutoCAD.Interop.AcadPopupMenu
    Private idSubMenu As Autodesk.AutoCAD.Interop.AcadPopupMenu
    Private idSubSubMenu As Autodesk.AutoCAD.Interop.AcadPopupMenu
    Private idMenuItem As Autodesk.AutoCAD.Interop.AcadPopupMenuItem
    ''' <summary>
    ''' Set to True by v once idMainFMenu has run, so later calls to v skip building the popup menu
    ''' again.
    ''' </summary>
    Private idMainFMenuOK As Boolean
    ''' <summary>
    ''' Flipped on every call to v and read by idDrawFShow, which shows the reference layers only
    ''' while it is False. Starting from False, the first call to v sets it True (no reference
    ''' layers), the second sets it back to False (reference layers shown), and so on; the idDrawF
    ''' commands use whatever value the last call to v left.
    ''' </summary>
    Private idDrawFRef As Boolean
    ''' <summary>
    ''' Decides whether each idDrawF command opens DesignCenter on its block library; v sets it True
    ''' and idDrawFDCoff sets it False.
    ''' </summary>
    Private idDrawFDC As Boolean
    ''' <summary>
    ''' Status-bar help text given to every item that idMainFMenu creates.
    ''' </summary>
    Private Const idLicenseOrganization = "draleLia室內設計師  www.interiorstudio.example"
    ''' <summary>
    ''' Entry point: builds the menu on the first call only, flips the reference toggle, puts the
    ''' menus on the bar, resets layers through idDrawFShow, then closes DesignCenter and fits the
    ''' view. ZoomExtents fits all geometry and the relative 0.95 scale then zooms out slightly, so
    ''' a drawing 100 units wide fills about 95 percent of the window width instead of touching its
    ''' edges.
    ''' </summary>
    Public Sub v()   '//繪圖功能選單
        On Error Resume Next
        If idMainFMenuOK = False Then
            idMainFMenu()   '//建立選單(draleLia Solution)
            idMainFMenuOK = True
        End If
        ' The toggle happens before idDrawFShow runs below, so the new value already decides
        ' whether this call shows the reference layers.
        If idDrawFRef = False Then   '//參考設備
            idDrawFRef = True
        Else
            idDrawFRef = False
        End If
        ' Places four popup menus of idMenuGroup on the menu bar by name; the first is the one
        ' idMainFMenu builds, the others are looked up by name in the same group.
        idMenuGroup.Menus.InsertMenuInMenuBar("廚具設備圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("圖紙比列", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("列印出圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("計算圖面", "")
        '//Insert 廚具設備圖項目
        idDrawFShow()
        ' DesignCenter is closed here; it reopens only when an idDrawF command runs with idDrawFDC
        ' True.
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)
        ' Regenerates only the active viewport so the layer changes made by idDrawFShow are
        ' redrawn.
        ThisDrawing.Regen(Autodesk.AutoCAD.Interop.Common.AcRegenType.acActiveViewport)
        ' Set last, so from now on the idDrawF commands open DesignCenter, until idDrawFDCoff
        ' clears the flag.
        idDrawFDC = True
    End Sub
    ''' <summary>
    ''' Builds the popup menu in the first menu group of the application, with a nested submenu for
    ''' the idDrawRef commands. Each index passed is Count + 1, one past the current number of
    ''' entries, and every call raises Count by one, so items and separators land in the order the
    ''' code lists them. Each macro is a command name followed by a carriage return, so choosing an
    ''' item runs that command as if typed and confirmed with Enter. If a call fails, On Error
    ''' Resume Next skips it, and later calls on an object that was never assigned are skipped as
    ''' well.
    ''' </summary>
    Private Sub idMainFMenu()
        On Error Resume Next
        ' Index 0 takes the first group in the application's MenuGroups collection; the popup is
        ' added to that group, whatever it is.
        idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)
        '  '//廚具設備圖
        idMenu = idMenuGroup.Menus.Add("廚具設備圖")
        ' The menu starts empty, so Count is 0 and this item goes in at index 1; after it and the
        ' separator below, Count is 2 and the next item uses 3.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花廚具設備", "idDrawF1" & vbCr)
        ' Every item gets the same help string, so the status bar shows the same text whichever
        ' item is highlighted.
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "廚具高櫃 (A)", "idDrawF2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "廚具高吊櫃 (A)", "idDrawF3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "廚具中吊櫃 (A)", "idDrawF4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "廚具低吊櫃 (A)", "idDrawF5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "廚具矮櫃 (A)", "idDrawF6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "廚具層板 (A)", "idDrawF7" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "廚具設備", "idDrawF8" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "廚具電器", "idDrawF9" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "廚具五金", "idDrawF10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "廚具排煙管", "idDrawF11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "其它廚具管線", "idDrawF12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "樑柱穿孔", "idDrawF13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "設備索引", "idDrawF14" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idDrawF15" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idDrawF16" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idDrawF17" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idDrawF18" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idDrawF19" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "建立圖例", "idDrawF20" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The submenu occupies one entry of the main popup; its own items use idSubMenu.Count + 1,
        ' so they are numbered independently of the main menu.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "參考設備")
        ' The ampersand marks the following letter as the keyboard mnemonic for this entry while
        ' the submenu is open.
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
        '//新增設備圖
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' Last entry of the main menu: it runs idDrawFDCoff, which stops the drawing commands from
        ' opening DesignCenter.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "關閉圖庫", "idDrawFDCoff" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
    End Sub
    ''' <summary>
    ''' Puts the drawing into a known layer state. It makes model space active, turns every layer
    ''' off, restores layer 0 as the current layer, then applies two configuration files that turn
    ''' chosen layers back on with given colors and linetypes. When idDrawFRef is False it also runs
    ''' five idDrawRef routines. v and every idDrawF command call it first, so each command starts
    ''' from this same state; a bad record in either file stops it before the remaining steps.
    ''' </summary>
    Private Sub idDrawFShow()
        On Error Resume Next
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acModelSpace
        '//顯示廚具設備圖
        Dim idTempLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        ' Turns off every layer; afterwards only layer 0, layers switched on by the files or the
        ' idDrawRef routines, and the layer the calling command creates are visible.
        For Each idTempLayer In ThisDrawing.Layers
            idTempLayer.LayerOn = False
        Next
        ' Layer 0 always exists in a drawing, so this base layer does not depend on the files; it
        ' is thawed before being made current because AutoCAD cannot make a frozen layer current.
        idTempLayer = ThisDrawing.Layers.Item("0")  '//建立標準圖層
        idTempLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acWhite
        idTempLayer.Linetype = "CONTINUOUS"
        idTempLayer.LayerOn = True
        idTempLayer.Freeze = False
        ThisDrawing.ActiveLayer = idTempLayer

        Dim idLayerName As String = ""
        Dim idLayerColorName As Integer
        Dim idLayerLineName As String = ""
        Dim idLayerOnName As Boolean
        Dim idWFileName As String
        ' Each record is four fields read in turn by Input: layer name, color number, linetype
        ' name and an on/off Boolean. A record such as DOOR, 1, CONTINUOUS, True turns on every
        ' layer whose name ends in DOOR with that color and linetype.
        idWFileName = "C:\室內設計中心\我的圖面\繪圖圖面\F_廚具設備配置圖.txt"
        If My.Computer.FileSystem.FileExists(idWFileName) Then
            ' File number 1 is used for both files; each is closed before the next FileOpen,
            ' including on the error path below.
            FileOpen(1, idWFileName, OpenMode.Input, OpenAccess.Default)
            Dim idLineNo As Integer = 0
            While Not EOF(1)
                ' Err is cleared for each record because On Error Resume Next leaves the last
                ' error in place; without this, an error from an earlier record or an earlier call
                ' would reject a valid record.
                Err.Clear()
                Input(1, idLayerName)
                Input(1, idLayerColorName)
                Input(1, idLayerLineName)
                Input(1, idLayerOnName)
                idLineNo = idLineNo + 1
                ' Rejects a record if any read failed, the name or linetype is empty, or the color
                ' is 0. idLineNo counts records rather than text lines, so the number in the
                ' message is the record's position. The file is closed and opened in Notepad for
                ' editing, and Exit Sub also skips the second file and the reference layers.
                If Err.Number <> 0 Or idLayerName = "" Or idLayerColorName = 0 Or idLayerLineName = "" Then
                    MsgBox(idWFileName & " 檔案不正確。" & vbCrLf & "第 " & idLineNo & " 行錯誤，" & "名稱、顏色、線型項目不可以空白或空行。", vbCritical + vbOKOnly, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", idWFileName)
                    Exit Sub
                End If
                ' The leading asterisk makes the name a Like pattern that matches any layer name
                ' ending with it; F_DOOR becomes *F_DOOR, which matches F_DOOR and X_F_DOOR but
                ' not F_DOOR2.
                idLayerName = "*" & idLayerName
                Dim idSaveLayerName As Autodesk.AutoCAD.Interop.Common.AcadLayer
                ' Every matching layer takes the record's values, so where two records match the
                ' same layer, the later one wins.
                For Each idSaveLayerName In ThisDrawing.Layers
                    If idSaveLayerName.Name Like idLayerName Then
                        idSaveLayerName.color = idLayerColorName
                        idSaveLayerName.Linetype = idLayerLineName
                        idSaveLayerName.LayerOn = idLayerOnName
                    End If
                Next
            End While
            FileClose(1)
        Else
            ' A missing file only produces a message; processing goes on to the second file and
            ' the reference layers.
            MsgBox(idWFileName & " 檔案不存在。", vbCritical + vbOKOnly, "draleLia室內設計師")
        End If
        '//顯示圖例圖
        idWFileName = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"
        ' Same record format and checks as the first file; it is applied afterwards, so where both
        ' files match a layer, this file's values win.
        If My.Computer.FileSystem.FileExists(idWFileName) Then
            FileOpen(1, idWFileName, OpenMode.Input, OpenAccess.Default)
            Dim idLineNo As Integer = 0
            While Not EOF(1)
                Err.Clear()
                Input(1, idLayerName)
                Input(1, idLayerColorName)
                Input(1, idLayerLineName)
                Input(1, idLayerOnName)
                idLineNo = idLineNo + 1
                If Err.Number <> 0 Or idLayerName = "" Or idLayerColorName = 0 Or idLayerLineName = "" Then
                    MsgBox(idWFileName & " 檔案不正確。" & vbCrLf & "第 " & idLineNo & " 行錯誤，" & "名稱、顏色、線型項目不可以空白或空行。", vbCritical + vbOKOnly, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", idWFileName)
                    Exit Sub
                End If
                idLayerName = "*" & idLayerName
                Dim idSaveLayerName As Autodesk.AutoCAD.Interop.Common.AcadLayer
                For Each idSaveLayerName In ThisDrawing.Layers
                    If idSaveLayerName.Name Like idLayerName Then
                        idSaveLayerName.color = idLayerColorName
                        idSaveLayerName.Linetype = idLayerLineName
                        idSaveLayerName.LayerOn = idLayerOnName
                    End If
                Next
            End While
            FileClose(1)
        Else
            MsgBox(idWFileName & " 檔案不存在。", vbCritical + vbOKOnly, "draleLia室內設計師")
        End If

        ' Runs only while the toggle flipped by v is False, which happens on every second call to
        ' v.
        If idDrawFRef = False Then
            idDrawRef.idDrawRefQ()
            idDrawRef.idDrawRefE()
            idDrawRef.idDrawRefG()
            idDrawRef.idDrawRefH()
            idDrawRef.idDrawRefI()  '//顯示參考設備圖
        End If

    End Sub
    ''' <summary>
    ''' Sets up drawing on F_天花廚具設備. Like the other idDrawF commands, it resets layers through
    ''' idDrawFShow and makes sure the needed linetype is loaded. It then recolors the matching
    ''' existing layer, creates the working layer as red, on, thawed and current, and, while
    ''' idDrawFDC is True, opens DesignCenter on the matching library drawing. Blocks the user then
    ''' inserts from DesignCenter go onto the new current layer.
    ''' </summary>
    Public Sub idDrawF1()   '//廚具設備圖
        On Error Resume Next
        idDrawFShow()
        '//建立廚具設備圖層
        Dim II As Integer
        Dim idTempVariable As String = ""
        ' Scans every loaded linetype for HIDDEN; idTempVariable stays empty when none matches,
        ' and only then is the linetype loaded, since loading one that already exists raises an
        ' error.
        For II = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(II).Name = "HIDDEN" Then
                idTempVariable = ThisDrawing.Linetypes.Item(II).Name
            End If
        Next II
        If idTempVariable = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        Dim idTempLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        ' The existing layer gets color index 14, different from the red of the working layer. If
        ' the drawing has no such layer, Item fails, idTempLayer stays Nothing and the color
        ' assignment is skipped too.
        idTempLayer = ThisDrawing.Layers.Item("F_原天花廚具設備")
        idTempLayer.color = CType(14, Autodesk.AutoCAD.Interop.Common.AcColor)
        ' The layer's linetype is set only after the check above has loaded HIDDEN; LayerOn and
        ' Freeze come before ActiveLayer because a frozen layer cannot be made current.
        idTempLayer = ThisDrawing.Layers.Add("F_天花廚具設備")
        idTempLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idTempLayer.Linetype = "HIDDEN"
        idTempLayer.LayerOn = True
        idTempLayer.Freeze = False
        ThisDrawing.ActiveLayer = idTempLayer
        ' Each vbCr ends one command-line entry: DesignCenter opens, its navigate command starts,
        ' and the last entry is the path to the block table inside the library drawing.
        If idDrawFDC = True Then
            '//插入fix畫面  
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\F_天花廚具設備.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same steps as idDrawF1 for F_廚具高櫃, with no linetype check because CONTINUOUS is always
    ''' present in a drawing.
    ''' </summary>
    Public Sub idDrawF2()   '//廚具高櫃
        On Error Resume Next
        idDrawFShow()
        '//建立廚具高櫃圖層
        Dim idTempLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idTempLayer = ThisDrawing.Layers.Item("F_原廚具高櫃")
        idTempLayer.color = CType(14, Autodesk.AutoCAD.Interop.Common.AcColor)
        idTempLayer = ThisDrawing.Layers.Add("F_廚具高櫃")
        idTempLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idTempLayer.Linetype = "CONTINUOUS"
        idTempLayer.LayerOn = True
        idTempLayer.Freeze = False
        ThisDrawing.ActiveLayer = idTempLayer
        If idDrawFDC = True Then
            '//插入fix畫面    
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\F_廚具高櫃.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same steps as idDrawF1 for F_廚具高吊櫃, including loading HIDDEN when it is absent.
    ''' </summary>
    Public Sub idDrawF3()    '//廚具高吊櫃
        On Error Resume Next
        idDrawFShow()
        '//建立廚具高吊櫃圖層
        Dim II As Integer
        Dim idTempVariable As String = ""
        For II = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(II).Name = "HIDDEN" Then
                idTempVariable = ThisDrawing.Linetypes.Item(II).Name
            End If
        Next II
        If idTempVariable = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        Dim idTempLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idTempLayer = ThisDrawing.Layers.Item("F_原廚具高吊櫃")
        idTempLayer.color = CType(14, Autodesk.AutoCAD.Interop.Common.AcColor)
        idTempLayer = ThisDrawing.Layers.Add("F_廚具高吊櫃")
        idTempLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idTempLayer.Linetype = "HIDDEN"
        idTempLayer.LayerOn = True
        idTempLayer.Freeze = False
        ThisDrawing.ActiveLayer = idTempLayer
        If idDrawFDC = True Then
            '//插入fix畫面    
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\F_廚具高吊櫃.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same steps as idDrawF1 for F_廚具中吊櫃, with the HIDDEN check before the layer's linetype is
    ''' set.
    ''' </summary>
    Public Sub idDrawF4()    '//廚具中吊櫃
        On Error Resume Next
        idDrawFShow()
        '//建立廚具中吊櫃圖層
        Dim II As Integer
        Dim idTempVariable As String = ""
        For II = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(II).Name = "HIDDEN" Then
                idTempVariable = ThisDrawing.Linetypes.Item(II).Name
            End If
        Next II
        If idTempVariable = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        Dim idTempLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idTempLayer = ThisDrawing.Layers.Item("F_原廚具中吊櫃")
        idTempLayer.color = CType(14, Autodesk.AutoCAD.Interop.Common.AcColor)
        idTempLayer = ThisDrawing.Layers.Add("F_廚具中吊櫃")
        idTempLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idTempLayer.Linetype = "HIDDEN"
        idTempLayer.LayerOn = True
        idTempLayer.Freeze = False
        ThisDrawing.ActiveLayer = idTempLayer
        If idDrawFDC = True Then
            '//插入fix畫面    
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\F_廚具中吊櫃.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same as idDrawF2 for F_廚具低吊櫃: CONTINUOUS linetype, so no linetype is loaded.
    ''' </summary>
    Public Sub idDrawF5()   '//廚具低吊櫃
        On Error Resume Next
        idDrawFShow()
        '//建立廚具低吊櫃圖層
        Dim idTempLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idTempLayer = ThisDrawing.Layers.Item("F_原廚具低吊櫃")
        idTempLayer.color = CType(14, Autodesk.AutoCAD.Interop.Common.AcColor)
        idTempLayer = ThisDrawing.Layers.Add("F_廚具低吊櫃")
        idTempLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idTempLayer.Linetype = "CONTINUOUS"
        idTempLayer.LayerOn = True
        idTempLayer.Freeze = False
        ThisDrawing.ActiveLayer = idTempLayer
        If idDrawFDC = True Then
            '//插入fix畫面   
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\F_廚具低吊櫃.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same as idDrawF2 for F_廚具矮櫃, recoloring F_原廚具矮櫃 to index 14 first.
    ''' </summary>
    Public Sub idDrawF6()    '//廚具矮櫃
        On Error Resume Next
        idDrawFShow()
        '//建立廚具矮櫃圖層
        Dim idTempLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idTempLayer = ThisDrawing.Layers.Item("F_原廚具矮櫃")
        idTempLayer.color = CType(14, Autodesk.AutoCAD.Interop.Common.AcColor)
        idTempLayer = ThisDrawing.Layers.Add("F_廚具矮櫃")
        idTempLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idTempLayer.Linetype = "CONTINUOUS"
        idTempLayer.LayerOn = True
        idTempLayer.Freeze = False
        ThisDrawing.ActiveLayer = idTempLayer
        If idDrawFDC = True Then
            '//插入fix畫面   
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\F_廚具矮櫃.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same as idDrawF1 for F_廚具層板 with the HIDDEN linetype.
    ''' </summary>
    Public Sub idDrawF7()    '//廚具層板
        On Error Resume Next
        idDrawFShow()
        '//建立廚具層板圖層
        Dim II As Integer
        Dim idTempVariable As String = ""
        For II = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(II).Name = "HIDDEN" Then
                idTempVariable = ThisDrawing.Linetypes.Item(II).Name
            End If
        Next II
        If idTempVariable = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        Dim idTempLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idTempLayer = ThisDrawing.Layers.Item("F_原廚具層板")
        idTempLayer.color = CType(14, Autodesk.AutoCAD.Interop.Common.AcColor)
        idTempLayer = ThisDrawing.Layers.Add("F_廚具層板")
        idTempLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idTempLayer.Linetype = "HIDDEN"
        idTempLayer.LayerOn = True
        idTempLayer.Freeze = False
        ThisDrawing.ActiveLayer = idTempLayer
        If idDrawFDC = True Then
            '//插入fix畫面    
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\F_廚具層板.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Recolors two existing A_ layers to index 14 before creating F_廚具設備; each Item lookup assigns
    ''' idTempLayer on its own, so a missing first layer does not stop the second from being
    ''' recolored.
    ''' </summary>
    Public Sub idDrawF8()   '//廚具設備
        On Error Resume Next
        idDrawFShow()
        '//建立廚具配件圖層
        Dim idTempLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idTempLayer = ThisDrawing.Layers.Item("A_原廚具設備")
        idTempLayer.color = CType(14, Autodesk.AutoCAD.Interop.Common.AcColor)
        idTempLayer = ThisDrawing.Layers.Item("A_廚具設備")
        idTempLayer.color = CType(14, Autodesk.AutoCAD.Interop.Common.AcColor)

        idTempLayer = ThisDrawing.Layers.Add("F_廚具設備")
        idTempLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idTempLayer.Linetype = "CONTINUOUS"
        idTempLayer.LayerOn = True
        idTempLayer.Freeze = False
        ThisDrawing.ActiveLayer = idTempLayer
        If idDrawFDC = True Then
            '//插入fix畫面    
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\F_廚具設備.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as idDrawF8: both A_ electrical layers get index 14, then F_廚具電器 becomes the
    ''' red current layer.
    ''' </summary>
    Public Sub idDrawF9()   '//廚具電器
        On Error Resume Next
        idDrawFShow()
        '//建立廚具電器圖層
        Dim idTempLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idTempLayer = ThisDrawing.Layers.Item("A_原廚具電器")
        idTempLayer.color = CType(14, Autodesk.AutoCAD.Interop.Common.AcColor)
        idTempLayer = ThisDrawing.Layers.Item("A_廚具電器")
        idTempLayer.color = CType(14, Autodesk.AutoCAD.Interop.Common.AcColor)
        idTempLayer = ThisDrawing.Layers.Add("F_廚具電器")
        idTempLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idTempLayer.Linetype = "CONTINUOUS"
        idTempLayer.LayerOn = True
        idTempLayer.Freeze = False
        ThisDrawing.ActiveLayer = idTempLayer
        If idDrawFDC = True Then
            '//插入fix畫面    
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\F_廚具電器.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as idDrawF8 for the A_ hardware layers and F_廚具五金.
    ''' </summary>
    Public Sub idDrawF10()  '//廚具五金
        On Error Resume Next
        idDrawFShow()
        '//建立廚具配件圖層
        Dim idTempLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idTempLayer = ThisDrawing.Layers.Item("A_原廚具五金")
        idTempLayer.color = CType(14, Autodesk.AutoCAD.Interop.Common.AcColor)
        idTempLayer = ThisDrawing.Layers.Item("A_廚具五金")
        idTempLayer.color = CType(14, Autodesk.AutoCAD.Interop.Common.AcColor)
        idTempLayer = ThisDrawing.Layers.Add("F_廚具五金")
        idTempLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idTempLayer.Linetype = "CONTINUOUS"
        idTempLayer.LayerOn = True
        idTempLayer.Freeze = False
        ThisDrawing.ActiveLayer = idTempLayer
        If idDrawFDC = True Then
            '//插入fix畫面
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\F_廚具五金.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Uses a custom linetype named 廚具排煙管, loaded from the same .lin file when absent; no existing
    ''' layer is recolored for this command.
    ''' </summary>
    Public Sub idDrawF11()    '//廚具排煙管
        On Error Resume Next
        idDrawFShow()
        '//建立廚具排煙管圖層
        Dim II As Integer
        Dim idTempVariable As String = ""
        For II = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(II).Name = "廚具排煙管" Then
                idTempVariable = ThisDrawing.Linetypes.Item(II).Name
            End If
        Next II
        If idTempVariable = "" Then
            ThisDrawing.Linetypes.Load("廚具排煙管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        Dim idTempLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idTempLayer = ThisDrawing.Layers.Add("F_廚具排煙管")
        idTempLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idTempLayer.Linetype = "廚具排煙管"
        idTempLayer.LayerOn = True
        idTempLayer.Freeze = False
        ThisDrawing.ActiveLayer = idTempLayer
        If idDrawFDC = True Then
            '//插入fix畫面
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\F_廚具排煙管.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' The layer F_其它廚具管線 uses the custom linetype 其它管線, which is checked and loaded under that
    ''' name, not the layer's name.
    ''' </summary>
    Public Sub idDrawF12()  '//其它廚具管線
        On Error Resume Next
        idDrawFShow()
        '//建立廚具管線圖層
        Dim II As Integer
        Dim idTempVariable As String = ""
        For II = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(II).Name = "其它管線" Then
                idTempVariable = ThisDrawing.Linetypes.Item(II).Name
            End If
        Next II
        If idTempVariable = "" Then
            ThisDrawing.Linetypes.Load("其它管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        Dim idTempLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idTempLayer = ThisDrawing.Layers.Add("F_其它廚具管線")
        idTempLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idTempLayer.Linetype = "其它管線"
        idTempLayer.LayerOn = True
        idTempLayer.Freeze = False
        ThisDrawing.ActiveLayer = idTempLayer
        If idDrawFDC = True Then
            '//插入fix畫面
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\F_其它廚具管線.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' HIDDEN linetype as in idDrawF1; the library drawing opened in DesignCenter has no F_ prefix
    ''' in its file name.
    ''' </summary>
    Public Sub idDrawF13()  '//樑柱穿孔
        On Error Resume Next
        idDrawFShow()
        '//建立樑柱穿孔圖層
        Dim II As Integer
        Dim idTempVariable As String = ""
        For II = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(II).Name = "HIDDEN" Then
                idTempVariable = ThisDrawing.Linetypes.Item(II).Name
            End If
        Next II
        If idTempVariable = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        Dim idTempLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idTempLayer = ThisDrawing.Layers.Add("F_樑柱穿孔")
        idTempLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idTempLayer.Linetype = "HIDDEN"
        idTempLayer.LayerOn = True
        idTempLayer.Freeze = False
        ThisDrawing.ActiveLayer = idTempLayer
        If idDrawFDC = True Then
            '//插入fix畫面
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\樑柱穿孔.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Continuous working layer F_設備索引 with no existing layer to recolor and no linetype check.
    ''' </summary>
    Public Sub idDrawF14()    '//設備索引
        On Error Resume Next
        idDrawFShow()
        '//建立設備索引圖層
        Dim idTempLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idTempLayer = ThisDrawing.Layers.Add("F_設備索引")
        idTempLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idTempLayer.Linetype = "CONTINUOUS"
        idTempLayer.LayerOn = True
        idTempLayer.Freeze = False
        ThisDrawing.ActiveLayer = idTempLayer
        If idDrawFDC = True Then
            '//插入fix畫面
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\設備索引.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Loads CENTER when absent and assigns it to F_中心線 before the layer is made current.
    ''' </summary>
    Public Sub idDrawF15()    '//中心線
        On Error Resume Next
        idDrawFShow()
        '//建立中心線圖層
        Dim II As Integer
        Dim idTempVariable As String = ""
        For II = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(II).Name = "CENTER" Then
                idTempVariable = ThisDrawing.Linetypes.Item(II).Name
            End If
        Next II
        If idTempVariable = "" Then
            ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        Dim idTempLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idTempLayer = ThisDrawing.Layers.Add("F_中心線")
        idTempLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idTempLayer.Linetype = "CENTER"
        idTempLayer.LayerOn = True
        idTempLayer.Freeze = False
        ThisDrawing.ActiveLayer = idTempLayer
        If idDrawFDC = True Then
            '//插入fix畫面
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\中心線.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Creates F_標註尺寸 and also shows a toolbar through the command line.
    ''' </summary>
    Public Sub idDrawF16()    '//標註尺寸
        On Error Resume Next
        idDrawFShow()
        '//建立標註尺寸圖層
        Dim idTempLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idTempLayer = ThisDrawing.Layers.Add("F_標註尺寸")
        idTempLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idTempLayer.Linetype = "CONTINUOUS"
        idTempLayer.LayerOn = True
        idTempLayer.Freeze = False
        ThisDrawing.ActiveLayer = idTempLayer
        ' The toolbar command takes a toolbar name and the _s option to show it; it runs every
        ' time, whether or not idDrawFDC is set.
        ThisDrawing.SendCommand("_-toolbar 標註 _s" & vbCr)
        If idDrawFDC = True Then
            '//插入fix畫面
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\標註尺寸.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Continuous working layer F_文字說明; DesignCenter opens on its library only while idDrawFDC is
    ''' True.
    ''' </summary>
    Public Sub idDrawF17()    '//文字說明
        On Error Resume Next
        idDrawFShow()
        '//建立文字說明圖層
        Dim idTempLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idTempLayer = ThisDrawing.Layers.Add("F_文字說明")
        idTempLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idTempLayer.Linetype = "CONTINUOUS"
        idTempLayer.LayerOn = True
        idTempLayer.Freeze = False
        ThisDrawing.ActiveLayer = idTempLayer
        If idDrawFDC = True Then
            '//插入fix畫面
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\文字說明.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Loads DIVIDE2 when absent and uses it for F_詳大樣框.
    ''' </summary>
    Public Sub idDrawF18()    '//詳大樣框
        On Error Resume Next
        idDrawFShow()
        '//建立詳大樣框圖層
        Dim II As Integer
        Dim idTempVariable As String = ""
        For II = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(II).Name = "DIVIDE2" Then
                idTempVariable = ThisDrawing.Linetypes.Item(II).Name
            End If
        Next II
        If idTempVariable = "" Then
            ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        Dim idTempLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idTempLayer = ThisDrawing.Layers.Add("F_詳大樣框")
        idTempLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idTempLayer.Linetype = "DIVIDE2"
        idTempLayer.LayerOn = True
        idTempLayer.Freeze = False
        ThisDrawing.ActiveLayer = idTempLayer
        If idDrawFDC = True Then
            '//插入fix畫面
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\詳大樣框.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Creates F_圖例說明, the same layer idDrawF20 uses, and opens its library in DesignCenter while
    ''' idDrawFDC is True.
    ''' </summary>
    Public Sub idDrawF19()    '//圖例說明
        On Error Resume Next
        idDrawFShow()
        '//建立圖例說明圖層
        Dim idTempLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idTempLayer = ThisDrawing.Layers.Add("F_圖例說明")
        idTempLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idTempLayer.Linetype = "CONTINUOUS"
        idTempLayer.LayerOn = True
        idTempLayer.Freeze = False
        ThisDrawing.ActiveLayer = idTempLayer
        If idDrawFDC = True Then
            '//插入fix畫面
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\F_圖例說明.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Makes F_圖例說明 current like idDrawF19, but instead of opening DesignCenter it closes it, fits
    ''' and regenerates the view as v does, then hands over to idMainCount.idBlocksManage. That
    ''' routine therefore starts with the legend layer current and the whole drawing in view,
    ''' whatever idDrawFDC holds.
    ''' </summary>
    Public Sub idDrawF20()  '//建立圖例
        On Error Resume Next
        On Error Resume Next
        idDrawFShow()
        '//建立圖例說明圖層
        Dim idTempLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        idTempLayer = ThisDrawing.Layers.Add("F_圖例說明")
        idTempLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idTempLayer.Linetype = "CONTINUOUS"
        idTempLayer.LayerOn = True
        idTempLayer.Freeze = False
        ThisDrawing.ActiveLayer = idTempLayer
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(Autodesk.AutoCAD.Interop.Common.AcRegenType.acActiveViewport)
        idMainCount.idBlocksManage()
    End Sub
    ''' <summary>
    ''' Clears idDrawFDC and closes DesignCenter now; idDrawF1 to idDrawF19 then skip DesignCenter
    ''' until v runs again and sets the flag back to True.
    ''' </summary>
    Public Sub idDrawFDCoff()    '//關閉設備圖庫
        On Error Resume Next
        idDrawFDC = False
        ThisDrawing.SendCommand("_adcclose" & vbCr)
    End Sub
End Module
