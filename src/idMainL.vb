' Builds an AutoCAD pull-down menu of drafting tasks and prepares the active drawing's layers
' before each task. idDrawL is the entry point: it creates the menu once, inserts it and three
' other named menus into the menu bar, resets layer visibility through idDrawLShow, and zooms the
' view. Menu items send routine names such as idDrawL1 to idDrawL14 to the command line. Each of
' those routines reruns idDrawLShow, makes its own layer current and, while idDrawLDC is True,
' opens DesignCenter on a matching block library. The module flags idMainLMenuOK, idDrawLRef and
' idDrawLDC carry state between calls, so idDrawL should run before the numbered routines.
Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry


Module idMainL

    Dim idDocument As Autodesk.AutoCAD.ApplicationServices.Document = Application.DocumentManager.MdiActiveDocument
    Dim idEditor As Editor = Application.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Database = HostApplicationServices.WorkingDatabase

    ''' <summary>
    ''' Resolves the active document afresh on each access, so every routine here acts on whichever
    ''' drawing is active when it runs rather than on one captured at module start.
    ''' </summary>
    Public ReadOnly Property ThisDrawing As Autodesk.AutoCAD.Interop.AcadDocument
        Get
            Return Autodesk.AutoCAD.ApplicationServices.DocumentExtension.GetAcadDocument(Application.DocumentManager.MdiActiveDocument)
        End Get
    End Property
    Dim idMenuGroup As Autodesk.AutoCAD.Interop.AcadMenuGroup
    Dim idMenu As Autodesk.AutoCAD.Interop.AcadPopupMenu, idSubMenu As Autodesk.AutoCAD.Interop.AcadPopupMenu, idSubSubMenu As Autodesk.AutoCAD.Interop.AcadPopupMenu
    Dim idMenuItem As Autodesk.AutoCAD.Interop.AcadPopupMenuItem
    ''' <summary>
    ''' All three flags start False. idMainLMenuOK guards one-time menu creation, idDrawLRef decides
    ''' in idDrawLShow whether the idDrawRef layers are also set up, and idDrawLDC decides whether
    ''' the numbered routines open DesignCenter.
    ''' </summary>
    Dim idMainLMenuOK As Boolean, idDrawLRef As Boolean, idDrawLDC As Boolean
    ''' <summary>
    ''' Attached as the help string of every menu item built in idMainLMenu, so it is shown for
    ''' whichever item is highlighted.
    ''' </summary>
    Private Const idLicenseOrganization As String = "draleLia室內設計師  www.interiorcad.example"

    Sub idDrawL()
        ' Under On Error Resume Next a failing step, such as inserting a menu that is not in the
        ' group, is skipped and the rest of the setup still runs.
        On Error Resume Next
        ' The menu is built only on the first call in a session. The flag is set even if some
        ' items failed, so a partial menu is not rebuilt.
        If idMainLMenuOK = False Then idMainLMenu() : idMainLMenuOK = True
        ' Flips idDrawLRef on every call. The first call sets it True, so idDrawLShow skips the
        ' idDrawRef layer routines. A second call sets it False, and they run again on every later
        ' idDrawLShow until the next toggle.
        If idDrawLRef = False Then idDrawLRef = True Else idDrawLRef = False
        ' Each insertion stands on its own line, so one menu that cannot be inserted does not stop
        ' the others.
        idMenuGroup.Menus.InsertMenuInMenuBar("資訊設備圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("圖紙比列", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("列印出圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("計算圖面", "")
        idDrawLShow()
        ' Closes DesignCenter, zooms to the drawing extents, then scales the view to 0.95 of that.
        ' This leaves a 5% margin around the geometry before the active viewport is regenerated.
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(Autodesk.AutoCAD.Interop.Common.AcRegenType.acActiveViewport)
        ' Set last, so the numbered routines open DesignCenter only after idDrawL has run at least
        ' once, and stop doing so once idDrawLDCoff clears the flag.
        idDrawLDC = True
    End Sub

    Private Sub idMainLMenu()
        On Error Resume Next
        ' Uses the first loaded menu group as the owner of the new popup menu.
        idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)
        ' Items are appended at index Count + 1, so their order on screen follows the order of
        ' these calls. Each macro is a routine name followed by a carriage return, which runs it
        ' from the command line when the item is picked.
        idMenu = idMenuGroup.Menus.Add("資訊設備圖")
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花資訊設備", "idDrawL1" & vbCr) : idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "平面資訊設備", "idDrawL2" & vbCr) : idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "資訊插座面板", "idDrawL3" & vbCr) : idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "資訊設備箱", "idDrawL4" & vbCr) : idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "資訊線管", "idDrawL5" & vbCr) : idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "其它資訊管線", "idDrawL6" & vbCr) : idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "樑柱穿孔", "idDrawL7" & vbCr) : idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "設備索引", "idDrawL8" & vbCr) : idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idDrawL9" & vbCr) : idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idDrawL10" & vbCr) : idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idDrawL11" & vbCr) : idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idDrawL12" & vbCr) : idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idDrawL13" & vbCr) : idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "建立圖例", "idDrawL14" & vbCr) : idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The submenu's items call idDrawRef routines. The & before a letter in each caption marks
        ' that letter as the item's keyboard accelerator.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "參考設備")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "傢俱配置 &A", "idDrawRefQ" & vbCr) : idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "天花配置 &B", "idDrawRefB" & vbCr) : idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴設備 &E", "idDrawRefE" & vbCr) : idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具設備 &F", "idDrawRefF" & vbCr) : idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "燈具設備 &G", "idDrawRefG" & vbCr) : idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電力設備 &H", "idDrawRefH" & vbCr) : idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "給水設備 &I", "idDrawRefI" & vbCr) : idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "空調設備 &J", "idDrawRefJ" & vbCr) : idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "消防設備 &K", "idDrawRefK" & vbCr) : idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "資訊設備 &L", "idDrawRefL" & vbCr) : idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "保全設備 &M", "idDrawRefM" & vbCr) : idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "視聽設備 &N", "idDrawRefN" & vbCr) : idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "指標設備 &O", "idDrawRefO" & vbCr) : idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "招牌設備 &P", "idDrawRefP" & vbCr) : idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "景觀設施 &R", "idDrawRefR" & vbCr) : idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "區域編號", "idDrawRefShowNo" & vbCr) : idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材圖案", "idDrawRefD3" & vbCr) : idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "牆柱塗示", "idDrawRefHatch" & vbCr) : idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "關閉塗示", "idDrawRefHatchOff" & vbCr) : idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The last item clears idDrawLDC and closes DesignCenter through idDrawLDCoff.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "關閉圖庫", "idDrawLDCoff" & vbCr) : idMenuItem.HelpString = idLicenseOrganization
    End Sub

    ''' <summary>
    ''' Runs at the start of idDrawL and of every numbered routine, so each task begins from the
    ''' same layer state. All layers go off, layer 0 becomes current, and visibility, color and
    ''' linetype are then restored from two text files.
    ''' </summary>
    Private Sub idDrawLShow() '顯示與設定圖面圖層
        On Error Resume Next
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acModelSpace '轉到模型空間
        Dim ilayerObj As Autodesk.AutoCAD.Interop.Common.AcadLayer
        ' Turning every layer off first means only layers matched by the files, or later switched
        ' on by a routine, end up visible.
        For Each ilayerObj In ThisDrawing.Layers : ilayerObj.LayerOn = False : Next
        ' Layer 0 is forced on, thawed, white and continuous, and made current, giving a valid
        ' current layer while the others are changed.
        ilayerObj = ThisDrawing.Layers.Item("0") : ilayerObj.color = Autodesk.AutoCAD.Interop.Common.AcColor.acWhite : ilayerObj.Linetype = "CONTINUOUS" : ilayerObj.LayerOn = True : ilayerObj.Freeze = False : ThisDrawing.ActiveLayer = ilayerObj
        ' These variables live outside the loops, so a field that fails to read keeps the value
        ' from the previous record; the Err test below catches that case.
        Dim ilayerName As String = "" : Dim ilayerColor As Integer, ilayerLinetype As String = "", ilayerOnOff As Boolean, ilayerFileName As String
        ilayerFileName = "C:\室內設計中心\我的圖面\繪圖圖面\L_資訊設備配置圖.txt"
        If My.Computer.FileSystem.FileExists(ilayerFileName) Then
            ' Each record holds four comma-separated fields read in order: name, color number,
            ' linetype and on/off flag. ilayerCount counts records and is reported as the line
            ' number of a bad one.
            FileOpen(1, ilayerFileName, Microsoft.VisualBasic.OpenMode.Input) : Dim ilayerCount As Integer = 0
            Do Until EOF(1)
                ' Err is cleared before each record, so an error raised by any of the four reads,
                ' such as non-numeric text in the color field, is caught by the test below.
                Err.Clear() : Input(1, ilayerName) : Input(1, ilayerColor) : Input(1, ilayerLinetype) : Input(1, ilayerOnOff)
                ilayerCount = ilayerCount + 1
                ' A zero color is rejected along with an empty name or linetype. On any failure
                ' the file is closed and opened in Notepad for editing, and the sub exits, so the
                ' second file and the idDrawRef calls are skipped.
                If Err.Number <> 0 Or ilayerName = "" Or ilayerColor = 0 Or ilayerLinetype = "" Then
                    MsgBox(ilayerFileName & " 檔案不正確。" & vbCrLf &
                        "第 " & ilayerCount & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", vbCritical, "draleLia室內設計師")
                    FileClose(1) : Process.Start("notepad.exe", ilayerFileName) : Exit Sub
                End If
                ' Prefixing * makes Like match any layer whose name ends with the entry. For
                ' example, the entry 天花資訊設備 matches B_天花資訊設備, B_原天花資訊設備 and L_天花資訊設備 alike, and
                ' every match gets the same color, linetype and on/off value.
                ilayerName = "*" & ilayerName
                For Each ilayerObj In ThisDrawing.Layers
                    If ilayerObj.Name Like ilayerName Then ilayerObj.color = ilayerColor : ilayerObj.Linetype = ilayerLinetype : ilayerObj.LayerOn = ilayerOnOff
                Next ilayerObj
            Loop
            FileClose(1)
        Else
            ' A missing file is only reported; processing continues with the next file.
            MsgBox(ilayerFileName & " 檔案不存在。", vbCritical, "draleLia室內設計師")
        End If
        ' Uses the same format and checks as the first file. Because it is applied second, its
        ' values win for any layer both files match.
        ilayerFileName = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"
        If My.Computer.FileSystem.FileExists(ilayerFileName) Then
            FileOpen(1, ilayerFileName, Microsoft.VisualBasic.OpenMode.Input) : Dim ilayerCount As Integer = 0
            Do Until EOF(1)
                Err.Clear() : Input(1, ilayerName) : Input(1, ilayerColor) : Input(1, ilayerLinetype) : Input(1, ilayerOnOff)
                ilayerCount = ilayerCount + 1
                If Err.Number <> 0 Or ilayerName = "" Or ilayerColor = 0 Or ilayerLinetype = "" Then
                    MsgBox(ilayerFileName & " 檔案不正確。" & vbCrLf &
                    "第 " & ilayerCount & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", vbCritical, "draleLia室內設計師")
                    FileClose(1) : Process.Start("notepad.exe", ilayerFileName) : Exit Sub
                End If
                ilayerName = "*" & ilayerName
                For Each ilayerObj In ThisDrawing.Layers
                    If ilayerObj.Name Like ilayerName Then ilayerObj.color = ilayerColor : ilayerObj.Linetype = ilayerLinetype : ilayerObj.LayerOn = ilayerOnOff
                Next ilayerObj
            Loop
            FileClose(1)
        Else
            MsgBox(ilayerFileName & " 檔案不存在。", vbCritical, "draleLia室內設計師")
        End If
        ' Runs only while idDrawLRef is False, that is, before any idDrawL call or after an even
        ' number of them.
        If idDrawLRef = False Then idDrawRef.idDrawRefQ() : idDrawRef.idDrawRefE() : idDrawRef.idDrawRefF() : idDrawRef.idDrawRefG() : idDrawRef.idDrawRefH() : idDrawRef.idDrawRefI()
    End Sub

    ''' <summary>
    ''' Reloads the layer state, makes sure the HIDDEN linetype is present, recolors two existing
    ''' reference layers, makes its own layer current and, if enabled, opens DesignCenter at the
    ''' matching block library.
    ''' </summary>
    Public Sub idDrawL1()
        On Error Resume Next
        idDrawLShow()
        Dim ilineTypeName As String = "", iLayerObj As Autodesk.AutoCAD.Interop.Common.AcadLayer
        ' The linetype table is scanned by name because loading a linetype that is already present
        ' raises an error. The load from the .lin file runs only when no match was found.
        For iCount As Integer = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(iCount).Name = "HIDDEN" Then ilineTypeName = ThisDrawing.Linetypes.Item(iCount).Name
        Next iCount
        If ilineTypeName = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        ' Item raises an error for a missing layer. On Error Resume Next then skips to the color
        ' line, which also fails on Nothing.
        iLayerObj = ThisDrawing.Layers.Item("B_原天花資訊設備") : iLayerObj.color = 14
        ' Resetting to Nothing first keeps color 11 from landing on the layer fetched on the
        ' previous line when this layer is missing.
        iLayerObj = Nothing : iLayerObj = ThisDrawing.Layers.Item("B_天花資訊設備") : iLayerObj.color = 11
        ' Must come after idDrawLShow, which turns layers off and changes the current layer.
        ' Making this layer current means new objects are drawn on it.
        iLayerObj = ThisDrawing.Layers.Add("L_天花資訊設備") : iLayerObj.color = 1 : iLayerObj.Linetype = "HIDDEN" : iLayerObj.LayerOn = True : iLayerObj.Freeze = False : ThisDrawing.ActiveLayer = iLayerObj
        ' The command string opens DesignCenter and navigates it to the block list inside a
        ' library drawing. It runs only while idDrawLDC is True.
        If idDrawLDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\L_天花資訊設備.dwg\圖塊" & vbCr)
    End Sub


    ''' <summary>
    ''' Follows the same steps as idDrawL1 with its own pair of reference layers. It uses the
    ''' continuous linetype, so no linetype load is needed.
    ''' </summary>
    Public Sub idDrawL2()
        On Error Resume Next
        idDrawLShow()
        Dim iLayerObj As Autodesk.AutoCAD.Interop.Common.AcadLayer
        iLayerObj = ThisDrawing.Layers.Item("A_原平面資訊設備") : iLayerObj.color = 14
        iLayerObj = Nothing : iLayerObj = ThisDrawing.Layers.Item("A_平面資訊設備") : iLayerObj.color = 11
        iLayerObj = ThisDrawing.Layers.Add("L_平面資訊設備") : iLayerObj.color = 1 : iLayerObj.Linetype = "CONTINUOUS" : iLayerObj.LayerOn = True : iLayerObj.Freeze = False : ThisDrawing.ActiveLayer = iLayerObj
        If idDrawLDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\L_平面資訊設備.dwg\圖塊" & vbCr)
    End Sub


    ''' <summary>
    ''' Like idDrawL2 but without reference layers: only its own layer is created and made current.
    ''' </summary>
    Public Sub idDrawL3()
        On Error Resume Next
        idDrawLShow()
        Dim iLayerObj As Autodesk.AutoCAD.Interop.Common.AcadLayer
        iLayerObj = ThisDrawing.Layers.Add("L_資訊插座面板") : iLayerObj.color = 1 : iLayerObj.Linetype = "CONTINUOUS" : iLayerObj.LayerOn = True : iLayerObj.Freeze = False : ThisDrawing.ActiveLayer = iLayerObj
        If idDrawLDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\L_資訊插座面板.dwg\圖塊" & vbCr)
    End Sub


    ''' <summary>
    ''' Follows the same pattern as idDrawL3 with a different layer and block library.
    ''' </summary>
    Public Sub idDrawL4()
        On Error Resume Next
        idDrawLShow()
        Dim iLayerObj As Autodesk.AutoCAD.Interop.Common.AcadLayer
        iLayerObj = ThisDrawing.Layers.Add("L_資訊設備箱") : iLayerObj.color = 1 : iLayerObj.Linetype = "CONTINUOUS" : iLayerObj.LayerOn = True : iLayerObj.Freeze = False : ThisDrawing.ActiveLayer = iLayerObj
        If idDrawLDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\L_資訊設備箱.dwg\圖塊" & vbCr)
    End Sub


    ''' <summary>
    ''' Loads a custom linetype from the same .lin file before assigning it. If the file lacks that
    ''' name, the linetype assignment raises an error that is skipped, and the layer keeps its
    ''' existing linetype.
    ''' </summary>
    Public Sub idDrawL5()
        On Error Resume Next
        idDrawLShow()
        Dim ilineTypeName As String = "", iLayerObj As Autodesk.AutoCAD.Interop.Common.AcadLayer
        For iCount As Integer = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(iCount).Name = "資訊線管" Then ilineTypeName = ThisDrawing.Linetypes.Item(iCount).Name
        Next iCount
        If ilineTypeName = "" Then ThisDrawing.Linetypes.Load("資訊線管", "C:\室內設計中心\圖面型式\acadiso.lin")
        iLayerObj = ThisDrawing.Layers.Add("L_資訊線管") : iLayerObj.color = 1 : iLayerObj.Linetype = "資訊線管" : iLayerObj.LayerOn = True : iLayerObj.Freeze = False : ThisDrawing.ActiveLayer = iLayerObj
        If idDrawLDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\L_資訊線管.dwg\圖塊" & vbCr)
    End Sub


    ''' <summary>
    ''' Follows the same pattern as idDrawL5, using its own custom linetype and library.
    ''' </summary>
    Public Sub idDrawL6()
        On Error Resume Next
        idDrawLShow()
        Dim ilineTypeName As String = "", iLayerObj As Autodesk.AutoCAD.Interop.Common.AcadLayer
        For iCount As Integer = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(iCount).Name = "其它管線" Then ilineTypeName = ThisDrawing.Linetypes.Item(iCount).Name
        Next iCount
        If ilineTypeName = "" Then ThisDrawing.Linetypes.Load("其它管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        iLayerObj = ThisDrawing.Layers.Add("L_其它資訊管線") : iLayerObj.color = 1 : iLayerObj.Linetype = "其它管線" : iLayerObj.LayerOn = True : iLayerObj.Freeze = False : ThisDrawing.ActiveLayer = iLayerObj
        If idDrawLDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\L_其它資訊管線.dwg\圖塊" & vbCr)
    End Sub


    ''' <summary>
    ''' Reuses the HIDDEN linetype check from idDrawL1 for its own layer, without recoloring
    ''' reference layers.
    ''' </summary>
    Public Sub idDrawL7()
        On Error Resume Next
        idDrawLShow()
        Dim ilineTypeName As String = "", iLayerObj As Autodesk.AutoCAD.Interop.Common.AcadLayer
        For iCount As Integer = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(iCount).Name = "HIDDEN" Then ilineTypeName = ThisDrawing.Linetypes.Item(iCount).Name
        Next iCount
        If ilineTypeName = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        iLayerObj = ThisDrawing.Layers.Add("L_樑柱穿孔") : iLayerObj.color = 1 : iLayerObj.Linetype = "HIDDEN" : iLayerObj.LayerOn = True : iLayerObj.Freeze = False : ThisDrawing.ActiveLayer = iLayerObj
        If idDrawLDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\樑柱穿孔.dwg\圖塊" & vbCr)
    End Sub


    ''' <summary>
    ''' Sets up a continuous layer plus a library, following the idDrawL3 pattern.
    ''' </summary>
    Public Sub idDrawL8()
        On Error Resume Next
        idDrawLShow()
        Dim iLayerObj As Autodesk.AutoCAD.Interop.Common.AcadLayer
        iLayerObj = ThisDrawing.Layers.Add("L_設備索引") : iLayerObj.color = 1 : iLayerObj.Linetype = "CONTINUOUS" : iLayerObj.LayerOn = True : iLayerObj.Freeze = False : ThisDrawing.ActiveLayer = iLayerObj
        If idDrawLDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\設備索引.dwg\圖塊" & vbCr)
    End Sub


    ''' <summary>
    ''' Makes sure the CENTER linetype is loaded before the layer is set to it.
    ''' </summary>
    Public Sub idDrawL9()
        On Error Resume Next
        idDrawLShow()
        Dim ilineTypeName As String = "", iLayerObj As Autodesk.AutoCAD.Interop.Common.AcadLayer
        For iCount As Integer = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(iCount).Name = "CENTER" Then ilineTypeName = ThisDrawing.Linetypes.Item(iCount).Name
        Next iCount
        If ilineTypeName = "" Then ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        iLayerObj = ThisDrawing.Layers.Add("L_中心線") : iLayerObj.color = 1 : iLayerObj.Linetype = "CENTER" : iLayerObj.LayerOn = True : iLayerObj.Freeze = False : ThisDrawing.ActiveLayer = iLayerObj
        If idDrawLDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\中心線.dwg\圖塊" & vbCr)
    End Sub


    ''' <summary>
    ''' Sets up the layer like the other continuous-layer routines.
    ''' </summary>
    Public Sub idDrawL10()
        On Error Resume Next
        idDrawLShow()
        Dim iLayerObj As Autodesk.AutoCAD.Interop.Common.AcadLayer
        iLayerObj = ThisDrawing.Layers.Add("L_標註尺寸") : iLayerObj.color = 1 : iLayerObj.Linetype = "CONTINUOUS" : iLayerObj.LayerOn = True : iLayerObj.Freeze = False : ThisDrawing.ActiveLayer = iLayerObj
        ' Also shows a toolbar by name through the command-line form of TOOLBAR, with _s choosing
        ' its Show option.
        ThisDrawing.SendCommand("_-toolbar 標註 _s" & vbCr)
        If idDrawLDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\標註尺寸.dwg\圖塊" & vbCr)
    End Sub


    Public Sub idDrawL11()
        On Error Resume Next
        idDrawLShow()
        Dim iLayerObj As Autodesk.AutoCAD.Interop.Common.AcadLayer
        iLayerObj = ThisDrawing.Layers.Add("L_文字說明") : iLayerObj.color = 1 : iLayerObj.Linetype = "CONTINUOUS" : iLayerObj.LayerOn = True : iLayerObj.Freeze = False : ThisDrawing.ActiveLayer = iLayerObj
        If idDrawLDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\文字說明.dwg\圖塊" & vbCr)
    End Sub


    ''' <summary>
    ''' Makes sure the DIVIDE2 linetype is loaded before the layer is set to it.
    ''' </summary>
    Public Sub idDrawL12()
        On Error Resume Next
        idDrawLShow()
        Dim ilineTypeName As String = "", iLayerObj As Autodesk.AutoCAD.Interop.Common.AcadLayer
        For iCount As Integer = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(iCount).Name = "DIVIDE2" Then ilineTypeName = ThisDrawing.Linetypes.Item(iCount).Name
        Next iCount
        If ilineTypeName = "" Then ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        iLayerObj = ThisDrawing.Layers.Add("L_詳大樣框") : iLayerObj.color = 1 : iLayerObj.Linetype = "DIVIDE2" : iLayerObj.LayerOn = True : iLayerObj.Freeze = False : ThisDrawing.ActiveLayer = iLayerObj
        If idDrawLDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\詳大樣框.dwg\圖塊" & vbCr)
    End Sub


    ''' <summary>
    ''' Sets up a continuous layer plus a library, following the idDrawL3 pattern.
    ''' </summary>
    Public Sub idDrawL13()
        On Error Resume Next
        idDrawLShow()
        Dim iLayerObj As Autodesk.AutoCAD.Interop.Common.AcadLayer
        iLayerObj = ThisDrawing.Layers.Add("L_圖例說明") : iLayerObj.color = 1 : iLayerObj.Linetype = "CONTINUOUS" : iLayerObj.LayerOn = True : iLayerObj.Freeze = False : ThisDrawing.ActiveLayer = iLayerObj
        If idDrawLDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\L_圖例說明.dwg\圖塊" & vbCr)
    End Sub

    ''' <summary>
    ''' Makes current the same layer as idDrawL13. Instead of opening DesignCenter, it closes it,
    ''' zooms to 0.95 of the extents, regenerates, and hands over to idMainCount.idBlocksManage.
    ''' </summary>
    Public Sub idDrawL14()
        On Error Resume Next
        idDrawLShow()
        Dim iLayerObj As Autodesk.AutoCAD.Interop.Common.AcadLayer
        iLayerObj = ThisDrawing.Layers.Add("L_圖例說明") : iLayerObj.color = 1 : iLayerObj.Linetype = "CONTINUOUS" : iLayerObj.LayerOn = True : iLayerObj.Freeze = False : ThisDrawing.ActiveLayer = iLayerObj
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(Autodesk.AutoCAD.Interop.Common.AcRegenType.acActiveViewport)

        idMainCount.idBlocksManage()
    End Sub
    ''' <summary>
    ''' Clears idDrawLDC so later numbered routines leave DesignCenter closed, and closes it now.
    ''' idDrawL sets the flag again.
    ''' </summary>
    Public Sub idDrawLDCoff()
        On Error Resume Next
        idDrawLDC = False : ThisDrawing.SendCommand("_adcclose" & vbCr)
    End Sub

End Module
