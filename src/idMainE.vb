' Builds a bathroom-equipment pull-down menu in AutoCAD and supplies the commands its items run,
' each of which prepares the drawing's layers before the user places blocks. q is the entry point:
' it builds the menu once, puts it and three other named menus on the menu bar, resets layer
' visibility through idDrawEShow and turns on DesignCenter browsing. Each numbered idDrawE command
' first calls idDrawEShow, which switches off all layers and turns back on only those listed in
' two text files. It then creates or reuses a red layer and makes it current, and most of these
' commands point DesignCenter at a block library drawing while idDrawEDC is set. The flags
' idMainEMenuOK, idDrawERef and idDrawEDC are module state shared by q, idDrawEShow, the commands
' and idDrawEDCoff, so the order in which they are called decides what each one does.
Imports Autodesk

Module idMainE
    ''' <summary>
    ''' These three are read once, when the module is first initialised, so they keep the document,
    ''' editor and database that were active at that moment and are not refreshed when the user
    ''' switches drawings.
    ''' </summary>
    Private idDocument As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
    Private idEditor As Autodesk.AutoCAD.EditorInput.Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
    Private idDatabase As Autodesk.AutoCAD.DatabaseServices.Database = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase
    ''' <summary>
    ''' Unlike the fields above, this property looks up the active document on every access, so each
    ''' ThisDrawing call acts on whichever drawing is current at that moment, through its COM
    ''' AcadDocument wrapper.
    ''' </summary>
    Public ReadOnly Property ThisDrawing() As Autodesk.AutoCAD.Interop.AcadDocument
        Get
            Return Autodesk.AutoCAD.ApplicationServices.DocumentExtension.GetAcadDocument(Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument)
        End Get
    End Property
    ''' <summary>
    ''' Set by idMainEMenu; q depends on this being filled before it inserts menus into the menu
    ''' bar, which is why it calls idMainEMenu first.
    ''' </summary>
    Private idMenuGroup As Autodesk.AutoCAD.Interop.AcadMenuGroup
    Private idMenu As Autodesk.AutoCAD.Interop.AcadPopupMenu
    Private idSubMenu As Autodesk.AutoCAD.Interop.AcadPopupMenu
    Private idSubSubMenu As Autodesk.AutoCAD.Interop.AcadPopupMenu
    ''' <summary>
    ''' Holds only the most recently added entry, so that its HelpString can be set on the next
    ''' line; earlier entries are not kept.
    ''' </summary>
    Private idMenuItem As Autodesk.AutoCAD.Interop.AcadPopupMenuItem
    ''' <summary>
    ''' Becomes True after the first call to q, so the pop-up menu is built only once for the life
    ''' of the module.
    ''' </summary>
    Private idMainEMenuOK As Boolean
    ''' <summary>
    ''' Flipped on every call to q; idDrawEShow runs the idDrawRef reference-layer routines only
    ''' while it is False.
    ''' </summary>
    Private idDrawERef As Boolean
    ''' <summary>
    ''' Set True at the end of q and cleared by idDrawEDCoff; while it is True, the commands that
    ''' check it open DesignCenter on their block library drawing each time they run.
    ''' </summary>
    Private idDrawEDC As Boolean
    ''' <summary>
    ''' Used as the help string of every menu item that idMainEMenu adds.
    ''' </summary>
    Private Const idLicenseOrganization As String = "draleLia室內設計師  www.interior-studio.example"
    '
    Public Sub q()
        '顯示已開的選單
        On Error Resume Next
        ' On the first call the menu group and pop-up menu are filled in; later calls reuse them
        ' and only reinsert menus into the menu bar.
        If idMainEMenuOK = False Then
            idMainEMenu()
            idMainEMenuOK = True
        End If
        ' Trace: first call False becomes True, so idDrawEShow below skips the reference routines;
        ' a second call turns it back to False and they run. Commands run between calls see
        ' whatever value q left.
        If idDrawERef = False Then
            'idDrawRef設備圖庫
            idDrawERef = True
        Else
            idDrawERef = False
        End If
        '顯示已開的選單
        idMenuGroup.Menus.InsertMenuInMenuBar("衛浴設備圖", "")
        ' Under On Error Resume Next, a menu name not found in idMenuGroup.Menus makes only that
        ' insertion fail; the remaining insertions and the view reset still run.
        idMenuGroup.Menus.InsertMenuInMenuBar("圖紙比列", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("列印出圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("計算圖面", "")

        ' Runs after idDrawERef has been flipped above, so that flag already decides whether the
        ' reference layers are switched on in this pass.
        Call idDrawEShow()
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        ' ZoomExtents fits the whole drawing, then a relative scale of 0.95 shrinks that view to
        ' 95 percent, leaving a small margin around the drawing.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(Autodesk.AutoCAD.Interop.Common.AcRegenType.acActiveViewport)
        ' Set last, so only the commands run after q open DesignCenter; before q has run they only
        ' set layers.
        idDrawEDC = True
    End Sub
    '
    Private Sub idMainEMenu()
        ' *** 執行動作 ***
        On Error Resume Next
        ' 設定一個存取目前AutoCAD工作階段中所有應用程式層級選單群組集合的位置
        idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)
        ' 建立一個下拉式選單，並存取該選單。
        idMenu = idMenuGroup.Menus.Add("衛浴設備圖")
        ' 在選單名稱設定成我的功能選單
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花衛浴設備", "idDrawE1" & vbCr)
        ' Every macro is the command name followed by a carriage return, so picking an item sends
        ' that name to the command line as if typed. Using Count + 1 as the index places each
        ' entry after the current last one, so items and separators appear in the order written
        ' here.
        idMenuItem.HelpString = idLicenseOrganization
        ' A separator also counts in idMenu.Count, so the next item's Count + 1 index still lands
        ' after it.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "馬桶 (A)", "idDrawE2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "臉盆 (A)", "idDrawE3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "浴缸 (A)", "idDrawE4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "淋浴全高隔間 (A)", "idDrawE5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "淋浴中高隔間 (A)", "idDrawE6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "衛浴高櫃 (A)", "idDrawE7" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "衛浴高吊櫃 (A)", "idDrawE8" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "衛浴中吊櫃 (A)", "idDrawE9" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "衛浴低吊櫃 (A)", "idDrawE10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "衛浴矮櫃 (A)", "idDrawE11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "衛浴層板 (A)", "idDrawE12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "衛浴設備", "idDrawE13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "衛浴電器", "idDrawE14" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "衛浴五金", "idDrawE15" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "衛浴排氣管", "idDrawE16" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "其它衛浴管線", "idDrawE17" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "樑柱穿孔", "idDrawE18" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "設備索引", "idDrawE19" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idDrawE20" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idDrawE21" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idDrawE22" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idDrawE23" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idDrawE24" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "建立圖例", "idDrawE25" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The submenu's own Count is used for its entries, so they are appended inside this
        ' submenu and not to the main menu; its items run idDrawRef commands.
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
        '
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "區域編號", "idDrawRefShowNo" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材圖案", "idDrawRefD3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "牆柱塗示", "idDrawRefHatch" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "關閉塗示", "idDrawRefHatchOff" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' Lets the user clear the DesignCenter flag that q sets, through idDrawEDCoff.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "關閉圖庫", "idDrawEDCoff" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
    End Sub
    '設定 室內設備設計
    Private Sub idDrawEShow()
        ' *** 執行動作 *** 
        On Error Resume Next
        ' 切換至模型空間
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acModelSpace
        ' 宣告一個迴圈變數。
        Dim li As Autodesk.AutoCAD.Interop.Common.AcadLayer
        ' 迴圈發生器。
        For Each li In ThisDrawing.Layers
            ' Every layer is switched off first, so that afterwards only layer 0, layers named in
            ' the list files, layers the reference routines turn on and the calling command's own
            ' layer are visible.
            li.LayerOn = False
        Next
        Dim idTargetE As String
        Dim idTargetC As Integer
        Dim idTargetL As String
        Dim idTargetO As Boolean
        ' Layer 0 exists in every drawing, so it is reset to white, continuous, on and thawed and
        ' made current, giving a visible current layer after the blanket switch-off.
        li = ThisDrawing.Layers.Item("0")
        With li
            .color = AutoCAD.Interop.Common.AcColor.acWhite
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        '切換至該圖層。
        ThisDrawing.ActiveLayer = li
        '區域
        idTargetE = ""  '尋找物件
        idTargetL = ""  '取代物件
        ' Each record in this file holds four fields in order: a layer name pattern, a colour
        ' index, a linetype name and an on/off flag.
        Const idFileE As String = "C:\室內設計中心\我的圖面\繪圖圖面\E_衛浴設備配置圖.txt"
        ' A missing file only shows a message; the second list file and the reference step still
        ' run.
        If My.Computer.FileSystem.FileExists(idFileE) Then
            FileOpen(1, idFileE, OpenMode.Input)
            Dim ii As Integer
            ii = 0
            ' File number 1 is used for both list files, so this file is closed before the second
            ' one is opened with the same number.
            Do While Not EOF(1)
                ' Clearing first makes Err.Number below reflect only the four reads of this
                ' record, not an earlier skipped error.
                Err.Clear()
                Input(1, idTargetE)
                Input(1, idTargetC)
                Input(1, idTargetL)
                Input(1, idTargetO)
                ' ii counts records; it is reported as the line number, which matches when each
                ' record sits on its own line.
                ii = ii + 1
                ' idTargetC is an Integer, so comparing it to Nothing tests for 0; a record such
                ' as E_*,0,CONTINUOUS,True is therefore rejected along with empty names or
                ' linetypes and read errors.
                If Err.Number <> 0 Or idTargetE = "" Or idTargetC = Nothing Or idTargetL = "" Then
                    MsgBox(idFileE & " 檔案不正確。" & vbCrLf & "第 " & ii & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", vbCritical, "draleLia室內設計師")
                    FileClose(1)
                    ' The faulty file is opened in Notepad for editing, and Exit Sub also skips
                    ' the second list file and the reference routines.
                    Process.Start("notepad.exe", idFileE)
                    Exit Sub
                Else
                    ' The leading * turns the name into a Like pattern that matches any layer name
                    ' ending with it; an entry E_* becomes *E_* and matches every name containing
                    ' E_.
                    idTargetE = "*" & idTargetE
                    For Each li In ThisDrawing.Layers
                        If li.Name Like idTargetE Then
                            li.color = idTargetC
                            li.Linetype = idTargetL
                            ' The fourth field decides visibility, so a listed layer can be kept
                            ' off even though it matches.
                            li.LayerOn = idTargetO
                        End If
                    Next
                End If
            Loop
            FileClose(1)
        Else
            MsgBox(idFileE & " 檔案不存在。", vbCritical, "draleLia室內設計師")
        End If
        'YZ 區域
        Const idFileYZ As String = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"
        ' Same record format and checks as the first file; it is applied afterwards, so a layer
        ' matched by both files ends up with this file's colour, linetype and on/off state.
        If My.Computer.FileSystem.FileExists(idFileYZ) Then
            FileOpen(1, idFileYZ, OpenMode.Input)
            Dim ii As Integer
            ii = 0
            Do While Not EOF(1)
                Err.Clear()
                Input(1, idTargetE)
                Input(1, idTargetC)
                Input(1, idTargetL)
                Input(1, idTargetO)
                ii = ii + 1
                If Err.Number <> 0 Or idTargetE = "" Or idTargetC = Nothing Or idTargetL = "" Then
                    MsgBox(idFileYZ & " 檔案不正確。" & vbCrLf & "第 " & ii & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", vbCritical, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", idFileYZ)
                    Exit Sub
                Else
                    idTargetE = "*" & idTargetE
                    For Each li In ThisDrawing.Layers
                        If li.Name Like idTargetE Then
                            li.color = idTargetC
                            li.Linetype = idTargetL
                            li.LayerOn = idTargetO
                        End If
                    Next
                End If
            Loop
            FileClose(1)
        Else
            MsgBox(idFileYZ & " 檔案不存在。", vbCritical, "draleLia室內設計師")
        End If
        ' The reference routines run only when q has left idDrawERef False.
        If idDrawERef = False Then
            idDrawRef.idDrawRefQ()
            idDrawRef.idDrawRefF()
            idDrawRef.idDrawRefG()
            idDrawRef.idDrawRefH()
            idDrawRef.idDrawRefI()
        End If
    End Sub
    '
    Public Sub idDrawE1()
        ' *** 執行動作 *** 
        On Error Resume Next
        idDrawEShow()
        ' 天花衛浴設備
        Dim ii As Integer
        Dim idLineTypeE As String = ""
        ' Scans the loaded linetypes for an exact name match; loading happens only when none is
        ' found, because a layer cannot be given a linetype that is not loaded and Load raises an
        ' error for one already present.
        For ii = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(ii).Name = "HIDDEN" Then idLineTypeE = ThisDrawing.Linetypes.Item(ii).Name
        Next
        ' Loads from the program's own .lin file, not the host's default one.
        If idLineTypeE = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim li As Autodesk.AutoCAD.Interop.Common.AcadLayer
        ' When this layer does not exist the lookup error is skipped, li stays Nothing and the
        ' colour step has no effect.
        li = ThisDrawing.Layers.Item("E_原天花衛浴設備")
        li.color = 14
        ' 建立〝E_天花衛浴設備〞圖層。
        li = ThisDrawing.Layers.Add("E_天花衛浴設備")
        With li
            .color = AutoCAD.Interop.Common.AcColor.acRed
            .Linetype = "HIDDEN"
            .LayerOn = True
            .Freeze = False
        End With
        ' 切換至該圖層。
        ThisDrawing.ActiveLayer = li
        '
        If idDrawEDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_天花衛浴設備.dwg\圖塊" & vbCr)
    End Sub
    '
    Public Sub idDrawE2()
        ' *** 執行動作 *** 
        On Error Resume Next
        idDrawEShow()
        Dim li As Autodesk.AutoCAD.Interop.Common.AcadLayer
        li = ThisDrawing.Layers.Item("E_原馬桶")
        li.color = 14
        li = ThisDrawing.Layers.Add("E_馬桶")
        With li
            .color = AutoCAD.Interop.Common.AcColor.acRed
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = li
        '
        If idDrawEDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_馬桶.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' Same steps as idDrawE2, for the washbasin layers and library drawing.
    ''' </summary>
    Public Sub idDrawE3()
        ' *** 執行動作 *** 
        On Error Resume Next
        idDrawEShow()
        Dim li As Autodesk.AutoCAD.Interop.Common.AcadLayer
        li = ThisDrawing.Layers.Item("E_原臉盆")
        li.color = 14
        li = ThisDrawing.Layers.Add("E_臉盆")
        With li
            .color = AutoCAD.Interop.Common.AcColor.acRed
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = li
        '
        If idDrawEDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_臉盆.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' Same steps as idDrawE2, for the bathtub layers and library drawing.
    ''' </summary>
    Public Sub idDrawE4()
        ' *** 執行動作 *** 
        On Error Resume Next
        idDrawEShow()
        Dim li As Autodesk.AutoCAD.Interop.Common.AcadLayer
        li = ThisDrawing.Layers.Item("E_原浴缸")
        li.color = 14
        li = ThisDrawing.Layers.Add("E_浴缸")
        With li
            .color = AutoCAD.Interop.Common.AcColor.acRed
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = li
        '
        If idDrawEDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_浴缸.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' Same steps as idDrawE2, for the full-height shower partition layers and library drawing.
    ''' </summary>
    Public Sub idDrawE5()
        ' *** 執行動作 *** 
        On Error Resume Next
        idDrawEShow()
        Dim li As Autodesk.AutoCAD.Interop.Common.AcadLayer
        li = ThisDrawing.Layers.Item("E_原淋浴全高隔間")
        li.color = 14
        li = ThisDrawing.Layers.Add("E_淋浴全高隔間")
        With li
            .color = AutoCAD.Interop.Common.AcColor.acRed
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = li
        '
        If idDrawEDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_淋浴全高隔間.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' Same steps as idDrawE2, for the mid-height shower partition layers and library drawing.
    ''' </summary>
    Public Sub idDrawE6()
        ' *** 執行動作 *** 
        On Error Resume Next
        idDrawEShow()
        Dim li As Autodesk.AutoCAD.Interop.Common.AcadLayer
        li = ThisDrawing.Layers.Item("E_原淋浴中高隔間")
        li.color = 14
        li = ThisDrawing.Layers.Add("E_淋浴中高隔間")
        With li
            .color = AutoCAD.Interop.Common.AcColor.acRed
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = li
        '
        If idDrawEDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_淋浴中高隔間.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' Same steps as idDrawE2, for the tall bathroom cabinet layers and library drawing.
    ''' </summary>
    Public Sub idDrawE7()
        ' *** 執行動作 *** 
        On Error Resume Next
        idDrawEShow()
        Dim li As Autodesk.AutoCAD.Interop.Common.AcadLayer
        li = ThisDrawing.Layers.Item("E_原衛浴高櫃")
        li.color = 14
        li = ThisDrawing.Layers.Add("E_衛浴高櫃")
        With li
            .color = AutoCAD.Interop.Common.AcColor.acRed
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = li
        '
        If idDrawEDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_衛浴高櫃.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' Follows idDrawE1's pattern: the hanging cabinet layer uses HIDDEN, so the linetype is
    ''' checked and loaded before it is assigned.
    ''' </summary>
    Public Sub idDrawE8()
        ' *** 執行動作 *** 
        On Error Resume Next
        idDrawEShow()
        Dim ii As Integer
        Dim idLineTypeE As String = ""
        For ii = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(ii).Name = "HIDDEN" Then idLineTypeE = ThisDrawing.Linetypes.Item(ii).Name
        Next
        If idLineTypeE = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        '
        Dim li As Autodesk.AutoCAD.Interop.Common.AcadLayer
        li = ThisDrawing.Layers.Item("E_原衛浴高吊櫃")
        li.color = 14
        li = ThisDrawing.Layers.Add("E_衛浴高吊櫃")
        With li
            .color = AutoCAD.Interop.Common.AcColor.acRed
            .Linetype = "HIDDEN"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = li
        '
        If idDrawEDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_衛浴高吊櫃.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' Same as idDrawE8, for the middle hanging cabinet layers and library drawing, also drawn with
    ''' HIDDEN.
    ''' </summary>
    Public Sub idDrawE9()
        ' *** 執行動作 *** 
        On Error Resume Next
        idDrawEShow()
        Dim ii As Integer
        Dim idLineTypeE As String = ""
        For ii = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(ii).Name = "HIDDEN" Then idLineTypeE = ThisDrawing.Linetypes.Item(ii).Name
        Next
        If idLineTypeE = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        '
        Dim li As Autodesk.AutoCAD.Interop.Common.AcadLayer
        li = ThisDrawing.Layers.Item("E_原衛浴中吊櫃")
        li.color = 14
        li = ThisDrawing.Layers.Add("E_衛浴中吊櫃")
        With li
            .color = AutoCAD.Interop.Common.AcColor.acRed
            .Linetype = "HIDDEN"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = li
        '
        If idDrawEDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_衛浴中吊櫃.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' Unlike the other two hanging cabinet commands, this one uses the continuous linetype, so it
    ''' skips the linetype check.
    ''' </summary>
    Public Sub idDrawE10()
        ' *** 執行動作 *** 
        On Error Resume Next
        idDrawEShow()
        Dim li As Autodesk.AutoCAD.Interop.Common.AcadLayer
        li = ThisDrawing.Layers.Item("E_原衛浴低吊櫃")
        li.color = 14
        li = ThisDrawing.Layers.Add("E_衛浴低吊櫃")
        With li
            .color = AutoCAD.Interop.Common.AcColor.acRed
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = li
        '
        If idDrawEDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_衛浴低吊櫃.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' Same steps as idDrawE2, for the low cabinet layers and library drawing.
    ''' </summary>
    Public Sub idDrawE11()
        ' *** 執行動作 *** 
        On Error Resume Next
        idDrawEShow()
        Dim li As Autodesk.AutoCAD.Interop.Common.AcadLayer
        li = ThisDrawing.Layers.Item("E_原衛浴矮櫃")
        li.color = 14
        li = ThisDrawing.Layers.Add("E_衛浴矮櫃")
        With li
            .color = AutoCAD.Interop.Common.AcColor.acRed
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = li
        '
        If idDrawEDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_衛浴矮櫃.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' Uses HIDDEN like idDrawE1, so the linetype check comes before the shelf layer is set up.
    ''' </summary>
    Public Sub idDrawE12()
        ' *** 執行動作 *** 
        On Error Resume Next
        idDrawEShow()
        Dim ii As Integer
        Dim idLineTypeE As String = ""
        For ii = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(ii).Name = "HIDDEN" Then idLineTypeE = ThisDrawing.Linetypes.Item(ii).Name
        Next
        If idLineTypeE = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim li As Autodesk.AutoCAD.Interop.Common.AcadLayer
        li = ThisDrawing.Layers.Item("E_原衛浴層板")
        li.color = 14
        ' 建立〝E_衛浴層板〞圖層。
        li = ThisDrawing.Layers.Add("E_衛浴層板")
        With li
            .color = AutoCAD.Interop.Common.AcColor.acRed
            .Linetype = "HIDDEN"
            .LayerOn = True
            .Freeze = False
        End With
        ' 切換至該圖層。
        ThisDrawing.ActiveLayer = li
        '
        If idDrawEDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_衛浴層板.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' Colours two A_ layers with index 14 before making its own E_ layer current.
    ''' </summary>
    Public Sub idDrawE13()
        ' *** 執行動作 *** 
        On Error Resume Next
        idDrawEShow()
        Dim li As Autodesk.AutoCAD.Interop.Common.AcadLayer
        li = ThisDrawing.Layers.Item("A_原衛浴設備")
        li.color = 14
        ' Each lookup stands on its own; a missing layer only skips its own recolouring, and the
        ' E_ layer is still created.
        li = ThisDrawing.Layers.Item("A_衛浴設備")
        li.color = 14
        li = ThisDrawing.Layers.Add("E_衛浴設備")
        With li
            .color = AutoCAD.Interop.Common.AcColor.acRed
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = li
        '
        If idDrawEDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_衛浴設備.dwg\圖塊" & vbCr)
    End Sub
    Public Sub idDrawE14()
        ' *** 執行動作 *** 
        On Error Resume Next
        idDrawEShow()
        Dim li As Autodesk.AutoCAD.Interop.Common.AcadLayer
        li = ThisDrawing.Layers.Item("A_原衛浴電器")
        li.color = 14
        li = ThisDrawing.Layers.Item("A_衛浴電器")
        li.color = 14
        li = ThisDrawing.Layers.Add("E_衛浴電器")
        With li
            .color = AutoCAD.Interop.Common.AcColor.acRed
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = li
        '
        If idDrawEDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_衛浴電器.dwg\圖塊" & vbCr)
    End Sub
    Public Sub idDrawE15()
        ' *** 執行動作 *** 
        On Error Resume Next
        idDrawEShow()
        Dim li As Autodesk.AutoCAD.Interop.Common.AcadLayer
        li = ThisDrawing.Layers.Item("A_原衛浴五金")
        li.color = 14
        li = ThisDrawing.Layers.Item("A_衛浴五金")
        li.color = 14
        li = ThisDrawing.Layers.Add("E_衛浴五金")
        With li
            .color = AutoCAD.Interop.Common.AcColor.acRed
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = li
        '
        If idDrawEDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_衛浴五金.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' Uses a custom linetype that must be defined in the program's .lin file; no E_原 layer is
    ''' recoloured here.
    ''' </summary>
    Public Sub idDrawE16()
        ' *** 執行動作 *** 
        On Error Resume Next
        idDrawEShow()
        Dim ii As Integer
        Dim idLineTypeE As String = ""
        For ii = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(ii).Name = "衛浴排氣管" Then idLineTypeE = ThisDrawing.Linetypes.Item(ii).Name
        Next
        ' If the .lin file does not define this linetype the load fails silently, and the layer's
        ' linetype assignment below also has no effect.
        If idLineTypeE = "" Then ThisDrawing.Linetypes.Load("衛浴排氣管", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim li As Autodesk.AutoCAD.Interop.Common.AcadLayer
        li = ThisDrawing.Layers.Add("E_衛浴排氣管")
        With li
            .color = AutoCAD.Interop.Common.AcColor.acRed
            .Linetype = "衛浴排氣管"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = li
        '
        If idDrawEDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_衛浴排氣管.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' Same pattern as idDrawE16 with its own custom linetype name; the layer name and the linetype
    ''' name differ here.
    ''' </summary>
    Public Sub idDrawE17()
        ' *** 執行動作 *** 
        On Error Resume Next
        idDrawEShow()
        Dim ii As Integer
        Dim idLineTypeE As String = ""
        For ii = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(ii).Name = "其它管線" Then idLineTypeE = ThisDrawing.Linetypes.Item(ii).Name
        Next
        If idLineTypeE = "" Then ThisDrawing.Linetypes.Load("其它管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim li As Autodesk.AutoCAD.Interop.Common.AcadLayer
        li = ThisDrawing.Layers.Add("E_其它衛浴管線")
        With li
            .color = AutoCAD.Interop.Common.AcColor.acRed
            .Linetype = "其它管線"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = li
        '
        If idDrawEDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_其它衛浴管線.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' Loads HIDDEN like idDrawE1 but has no E_原 layer to recolour; its library drawing has no E_
    ''' prefix.
    ''' </summary>
    Public Sub idDrawE18()
        ' *** 執行動作 *** 
        On Error Resume Next
        idDrawEShow()
        Dim ii As Integer
        Dim idLineTypeE As String = ""
        For ii = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(ii).Name = "HIDDEN" Then idLineTypeE = ThisDrawing.Linetypes.Item(ii).Name
        Next
        If idLineTypeE = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim li As Autodesk.AutoCAD.Interop.Common.AcadLayer
        li = ThisDrawing.Layers.Add("E_樑柱穿孔")
        With li
            .color = AutoCAD.Interop.Common.AcColor.acRed
            .Linetype = "HIDDEN"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = li
        If idDrawEDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\樑柱穿孔.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' Only creates the continuous index layer and points DesignCenter at the shared index library
    ''' drawing.
    ''' </summary>
    Public Sub idDrawE19()
        ' *** 執行動作 *** 
        On Error Resume Next
        idDrawEShow()
        ' 設定索引
        Dim li As Autodesk.AutoCAD.Interop.Common.AcadLayer
        li = ThisDrawing.Layers.Add("E_設備索引")
        With li
            .color = AutoCAD.Interop.Common.AcColor.acRed
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ' 切換至該圖層。
        ThisDrawing.ActiveLayer = li
        ' 
        If idDrawEDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\設備索引.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' Checks for and loads CENTER the same way the other commands load HIDDEN, before assigning it
    ''' to the centre-line layer.
    ''' </summary>
    Public Sub idDrawE20()
        ' *** 執行動作 *** 
        On Error Resume Next
        idDrawEShow()
        ' 線型
        Dim ii As Integer
        Dim idLineTypeE As String = ""
        For ii = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(ii).Name = "CENTER" Then idLineTypeE = ThisDrawing.Linetypes.Item(ii).Name
        Next
        If idLineTypeE = "" Then ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim li As Autodesk.AutoCAD.Interop.Common.AcadLayer
        li = ThisDrawing.Layers.Add("E_中心線")
        With li
            .color = AutoCAD.Interop.Common.AcColor.acRed
            .Linetype = "CENTER"
            .LayerOn = True
            .Freeze = False
        End With
        ' 切換至該圖層。
        ThisDrawing.ActiveLayer = li
        ' 
        If idDrawEDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\中心線.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' Besides setting up its layer, this command also shows a dimension toolbar.
    ''' </summary>
    Public Sub idDrawE21()
        ' *** 執行動作 *** 
        On Error Resume Next
        idDrawEShow()
        Dim li As Autodesk.AutoCAD.Interop.Common.AcadLayer
        li = ThisDrawing.Layers.Add("E_標註尺寸")
        With li
            .color = AutoCAD.Interop.Common.AcColor.acRed
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ' 切換至該圖層。
        ThisDrawing.ActiveLayer = li
        ' The command-line form of TOOLBAR takes a toolbar name and _s to show it, so it needs no
        ' dialog.
        ThisDrawing.SendCommand("_-toolbar 標註 _s" & vbCr)
        ' 
        If idDrawEDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\標註尺寸.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' Same steps as idDrawE19, for the text note layer and library drawing.
    ''' </summary>
    Public Sub idDrawE22()
        ' *** 執行動作 *** 
        On Error Resume Next
        idDrawEShow()
        Dim li As Autodesk.AutoCAD.Interop.Common.AcadLayer
        li = ThisDrawing.Layers.Add("E_文字說明")
        With li
            .color = AutoCAD.Interop.Common.AcColor.acRed
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = li
        '
        If idDrawEDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\文字說明.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' Loads DIVIDE2 before assigning it, so the detail frame layer never refers to a linetype
    ''' missing from the drawing.
    ''' </summary>
    Public Sub idDrawE23()
        ' *** 執行動作 *** 
        On Error Resume Next
        idDrawEShow()
        Dim ii As Integer
        Dim idLineTypeE As String = ""
        For ii = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(ii).Name = "DIVIDE2" Then idLineTypeE = ThisDrawing.Linetypes.Item(ii).Name
        Next
        If idLineTypeE = "" Then ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim li As Autodesk.AutoCAD.Interop.Common.AcadLayer
        li = ThisDrawing.Layers.Add("E_詳大樣框")
        With li
            .color = AutoCAD.Interop.Common.AcColor.acRed
            .Linetype = "DIVIDE2"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = li
        '
        If idDrawEDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\詳大樣框.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' Uses the E_ legend library drawing; idDrawE25 shares this same layer.
    ''' </summary>
    Public Sub idDrawE24()
        ' *** 執行動作 *** 
        On Error Resume Next
        idDrawEShow()
        Dim li As Autodesk.AutoCAD.Interop.Common.AcadLayer
        li = ThisDrawing.Layers.Add("E_圖例說明")
        With li
            .color = AutoCAD.Interop.Common.AcColor.acRed
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = li
        '
        If idDrawEDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_圖例說明.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' Reuses the legend layer from idDrawE24, but instead of opening DesignCenter it always closes
    ''' it, whatever idDrawEDC holds, then refreshes the view as q does.
    ''' </summary>
    Public Sub idDrawE25()
        ' *** 執行動作 *** 
        On Error Resume Next
        idDrawEShow()
        Dim li As Autodesk.AutoCAD.Interop.Common.AcadLayer
        li = ThisDrawing.Layers.Add("E_圖例說明")
        With li
            .color = AutoCAD.Interop.Common.AcColor.acRed
            .Linetype = "CONTINUOUS"
            .LayerOn = True
            .Freeze = False
        End With
        ThisDrawing.ActiveLayer = li
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(Autodesk.AutoCAD.Interop.Common.AcRegenType.acActiveViewport)
        ' Called only after the zoom and regeneration above have finished.
        Call idMainCount.idBlocksManage()
    End Sub
    ''' <summary>
    ''' Clears the flag so later commands stop opening DesignCenter until q sets it again, and
    ''' closes the palette right away.
    ''' </summary>
    Public Sub idDrawEDCoff()
        ' *** 執行動作 *** 
        On Error Resume Next
        idDrawEDC = False
        ThisDrawing.SendCommand("_adcclose" & vbCr)
    End Sub
End Module
