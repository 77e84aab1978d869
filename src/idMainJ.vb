' Builds an AutoCAD pull-down menu for an air-conditioning equipment drawing and provides the
' public commands its items run. z builds the menu once, inserts it into the menu bar, resets
' layer visibility through idDrawJShow and fits the view. Each idDrawJ command then calls
' idDrawJShow again, makes sure its linetype and layer exist, makes that layer current, and opens
' DesignCenter on a block library while idDrawJDC is True. Module-level flags carry state between
' commands: idMainJMenuOK guards the menu build, idDrawJRef toggles the reference routines, and
' idDrawJDC is set by z and cleared by idDrawJDCoff. Nearly every routine runs under On Error
' Resume Next, so a failing COM call is skipped and the next statement still runs.
Imports Autodesk.AutoCAD
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry

Module idMainJ
    ''' <summary>
    ''' Kept at module level so that z can reach the menu group chosen by idMainJMenu on an earlier
    ''' call.
    ''' </summary>
    Private idMenuGroup As Interop.AcadMenuGroup
    Private idMenu As Interop.AcadPopupMenu
    Private idSubMenu As Interop.AcadPopupMenu
    Private idSubSubMenu As Interop.AcadPopupMenu
    Private idMenuItem As Interop.AcadPopupMenuItem
    ''' <summary>
    ''' z sets this after the first menu build, so later calls of z only re-insert the menus. It
    ''' becomes True even if parts of the build raised errors, because those errors are skipped.
    ''' </summary>
    Private idMainJMenuOK As Boolean
    ''' <summary>
    ''' z flips this on every call, and idDrawJShow runs the reference routines only while it is
    ''' False. Starting from the default False, the first z skips them, the second runs them and the
    ''' third skips them again.
    ''' </summary>
    Private idDrawJRef As Boolean
    ''' <summary>
    ''' Controls whether the idDrawJ commands open DesignCenter. It stays False until z finishes,
    ''' and only idDrawJDCoff clears it again.
    ''' </summary>
    Private idDrawJDC As Boolean
    ''' <summary>
    ''' Assigned as the HelpString of every menu item that idMainJMenu builds; it is used nowhere
    ''' else in this module.
    ''' </summary>
    Private Const idLicenseOrganization As String = "draleLia室內設計師  www.design-studio.example"

    ''' <summary>
    ''' Looks up the COM document of whichever drawing is active at each access, so commands act on
    ''' the current drawing even after the user switches windows.
    ''' </summary>
    Public ReadOnly Property ThisDrawing() As Interop.AcadDocument
        Get
            Return DocumentExtension.GetAcadDocument(Application.DocumentManager.MdiActiveDocument)
        End Get
    End Property

    ''' <summary>
    ''' These three fields are read once, when the module is first used, and are not refreshed when
    ''' another drawing becomes active, unlike ThisDrawing.
    ''' </summary>
    Private idDocument As Document = Application.DocumentManager.MdiActiveDocument
    Private idEditor As Editor = Application.DocumentManager.MdiActiveDocument.Editor
    Private idDatabase As Database = HostApplicationServices.WorkingDatabase
    ''' <summary>
    ''' Entry command. The menu is built only on the first call. Every call flips idDrawJRef before
    ''' idDrawJShow reads it, then closes DesignCenter, fits the view and enables DesignCenter
    ''' browsing for later commands.
    ''' </summary>
    Public Sub z()
        ' With errors skipped, a missing menu or a failed command does not stop z, and the view
        ' reset and the idDrawJDC assignment at the end still run.
        On Error Resume Next
        'Main Menu
        If idMainJMenuOK = False Then idMainJMenu() : idMainJMenuOK = True

        'reference drawing
        If idDrawJRef = False Then idDrawJRef = True Else idDrawJRef = False

        'Menu Show 
        idMenuGroup.Menus.InsertMenuInMenuBar("空調設備圖", "")
        ' Each insertion looks the menu up by name in idMenuGroup. Only the first of the four
        ' menus is created in this module; a name the group lacks raises an error, which is
        ' skipped.
        idMenuGroup.Menus.InsertMenuInMenuBar("圖紙比列", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("列印出圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("計算圖面", "")

        ' This must come after the idDrawJRef flip above, because idDrawJShow reads that flag to
        ' decide whether to run the reference routines.
        idDrawJShow()
        ' Closes DesignCenter so the reset starts with it shut, even if an earlier command had
        ' opened it.
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Application.AcadApplication.ZoomExtents()
        ' A relative 0.95 scale after zoom extents leaves a margin: a drawing 1000 units wide then
        ' fills 95% of the view, which shows about 1053 units across.
        Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)
        ' Regenerates the active viewport so the layer color, linetype and visibility changes made
        ' by idDrawJShow are redrawn.
        ThisDrawing.Regen(Interop.Common.AcRegenType.acActiveViewport)
        ' From here on, the idDrawJ commands open DesignCenter on their block library until
        ' idDrawJDCoff clears this flag.
        idDrawJDC = True

    End Sub

    ''' <summary>
    ''' Builds the pull-down menu in the first menu group of the application. Each item's macro is a
    ''' command name followed by vbCr, so choosing the item types and enters that command. The
    ''' idDrawJ1 to idDrawJ22 and idDrawJDCoff items name the public Subs of this module.
    ''' </summary>
    Private Sub idMainJMenu()
        On Error Resume Next
        ' The menu is added to the group at index 0, so z must later insert it from this same
        ' group held in idMenuGroup.
        idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)
        idMenu = idMenuGroup.Menus.Add("空調設備圖")
        'draw 
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花空調設備", "idDrawJ1" + vbCr)
        ' Every item gets the same help text, taken from idLicenseOrganization.
        idMenuItem.HelpString = idLicenseOrganization
        ' The index idMenu.Count + 1 points past the current last entry, so items and separators
        ' are appended in the order they are written here.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "平面空調設備", "idDrawJ2" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "空調開關面板", "idDrawJ3" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "隱藏式室內機", "idDrawJ4" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "空調風管", "idDrawJ5" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "空調軟管", "idDrawJ6" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "冷煤送入管", "idDrawJ7" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "冷煤回出管", "idDrawJ8" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "冰水送入管", "idDrawJ9" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "冰水回出管", "idDrawJ10" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "空氣送入管", "idDrawJ11" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "空氣回出管", "idDrawJ12" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "空調排水管", "idDrawJ13" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "其它空調管線", "idDrawJ14" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "樑柱穿孔", "idDrawJ15" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "設備索引", "idDrawJ16" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idDrawJ17" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idDrawJ18" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idDrawJ19" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idDrawJ20" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idDrawJ21" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "建立圖例", "idDrawJ22" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        'reference drawing
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' The submenu holds the reference-drawing commands and appends its items in the same way,
        ' using idSubMenu.Count. The &letter in each label marks that item's access key.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "參考設備")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "傢俱配置 &A", "idDrawRefQ" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "天花配置 &B", "idDrawRefB" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴設備 &E", "idDrawRefE" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具設備 &F", "idDrawRefF" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "燈具設備 &G", "idDrawRefG" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電力設備 &H", "idDrawRefH" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "給水設備 &I", "idDrawRefI" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "空調設備 &J", "idDrawRefJ" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "消防設備 &K", "idDrawRefK" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "資訊設備 &L", "idDrawRefL" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "保全設備 &M", "idDrawRefM" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "視聽設備 &N", "idDrawRefN" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "指標設備 &O", "idDrawRefO" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "招牌設備 &P", "idDrawRefP" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "景觀設施 &R", "idDrawRefR" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "區域編號", "idDrawRefShowNo" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材圖案", "idDrawRefD3" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "牆柱塗示", "idDrawRefHatch" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "關閉塗示", "idDrawRefHatchOff" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        'Unload
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The last item, placed after a separator on the main menu, runs idDrawJDCoff so that
        ' later commands stop opening DesignCenter.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "關閉圖庫", "idDrawJDCoff" + vbCr)
        idMenuItem.HelpString = idLicenseOrganization
    End Sub
    ''' <summary>
    ''' Resets visibility in model space. Every layer is switched off, layer 0 is restored and made
    ''' current, and two text files of records then turn matching layers on or off and restyle them.
    ''' Finally the reference routines may run. Each idDrawJ command calls this first, so every
    ''' command starts from the same layer state.
    ''' </summary>
    Private Sub idDrawJShow()
        On Error Resume Next
        'Layer Show 
        ThisDrawing.ActiveSpace = Interop.Common.AcActiveSpace.acModelSpace
        Dim idLayer As Interop.Common.AcadLayer

        ' Because all layers are switched off first, any layer that no record matches stays
        ' hidden.
        For Each idLayer In ThisDrawing.Layers
            idLayer.LayerOn = False
        Next
        ' Layer 0 is forced to color 7, continuous, on and thawed, and made current, so the
        ' current layer stays visible whatever the files then do to the other layers.
        idLayer = ThisDrawing.Layers.Item("0")
        idLayer.color = 7
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        ' Fields of one record, read in this order: name pattern, color index, linetype name and
        ' on/off flag. idNum counts records for the error message.
        Dim idS As String = ""
        Dim idC As Integer
        Dim idL As String = ""
        Dim idP As Boolean
        Dim idNum As Integer
        ' First settings file. The second file below is applied afterwards, so where both files
        ' match a layer, the second file's values win.
        Dim idFileName As String = "C:\室內設計中心\我的圖面\繪圖圖面\J_空調設備配置圖.txt"

        'edit layer  line type  show or off
        If My.Computer.FileSystem.FileExists(idFileName) Then
            ' Both blocks use file number 1. Each block closes it before the next one opens it,
            ' and the error path closes it before leaving.
            FileOpen(1, idFileName, Microsoft.VisualBasic.OpenMode.Input)
            idNum = 0
            While Not EOF(1)
                ' Clearing Err before each record makes the check below reflect only this record's
                ' reads, not an earlier error that was skipped.
                Err.Clear()
                ' Input reads comma-delimited fields one after another, so each record is four
                ' consecutive fields. A record with a missing field shifts the later reads or
                ' raises an error.
                Input(1, idS)
                Input(1, idC)
                Input(1, idL)
                Input(1, idP)
                idNum = idNum + 1
                If Err.Number <> 0 Or idS = "" Or idC = 0 Or idL = "" Then
                    MsgBox(idFileName + " 檔案不正確。" + vbCrLf + "第 " + CStr(idNum) + " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    ' Notepad opens the same file path so the entry can be corrected; no later
                    ' records are applied.
                    Process.Start("notepad.exe", idFileName)
                    Exit Sub
                End If
                ' With a leading wildcard, the Like test matches any layer whose name ends with
                ' the entry. For example, the entry ABC becomes *ABC, which matches ABC and X_ABC
                ' but not ABC_X.
                idS = "*" & idS ' field data  with wildcards or white spaces  cause  loading problem
                For Each idLayer In ThisDrawing.Layers
                    ' A record applies to every layer it matches, not just the first, and a later
                    ' record may change the same layer again.
                    If idLayer.Name Like idS Then
                        idLayer.color = idC
                        idLayer.Linetype = idL
                        ' The record's flag is assigned directly, so a matching record can also
                        ' keep a layer off.
                        idLayer.LayerOn = idP
                    End If
                Next
            End While
            FileClose(1)
        Else
            ' A missing file is only reported, and processing continues with the second file.
            MsgBox(idFileName + " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

        ' Second file, read with the same rules and error handling as the first; a missing file is
        ' reported and the reference step still follows.
        idFileName = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"
        'edit layer  line type  show or off
        If My.Computer.FileSystem.FileExists(idFileName) Then
            FileOpen(1, idFileName, Microsoft.VisualBasic.OpenMode.Input)
            idNum = 0
            While Not EOF(1)
                Err.Clear()
                Input(1, idS)
                Input(1, idC)
                Input(1, idL)
                Input(1, idP)
                idNum = idNum + 1
                If Err.Number <> 0 Or idS = "" Or idC = 0 Or idL = "" Then
                    MsgBox(idFileName + " 檔案不正確。" + vbCrLf + "第 " + CStr(idNum) + " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", idFileName)
                    Exit Sub
                End If
                idS = "*" & idS ' field data  with wildcards or white spaces  cause  loading problem
                For Each idLayer In ThisDrawing.Layers
                    If idLayer.Name Like idS Then
                        idLayer.color = idC
                        idLayer.Linetype = idL
                        idLayer.LayerOn = idP
                    End If
                Next
            End While
            FileClose(1)
        Else
            MsgBox(idFileName + " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

        'reference drawing
        If idDrawJRef = False Then
            ' Runs only while idDrawJRef is False; these eight calls into idDrawRef run in this
            ' fixed order.
            idDrawRef.idDrawRefQ()
            idDrawRef.idDrawRefDoor()
            idDrawRef.idDrawRefAB()
            idDrawRef.idDrawRefE()
            idDrawRef.idDrawRefF()
            idDrawRef.idDrawRefG()
            idDrawRef.idDrawRefHB()
            idDrawRef.idDrawRefIB()
        End If

    End Sub
    ''' <summary>
    ''' Each idDrawJ command follows the same steps. It resets visibility with idDrawJShow, loads
    ''' its linetype where it needs one, adds its J_ layer with color index 1, that linetype, on and
    ''' thawed, and makes the layer current. When idDrawJDC is True it opens DesignCenter on its
    ''' block library. This command also recolors two related layers before adding its own.
    ''' </summary>
    Public Sub idDrawJ1()
        On Error Resume Next
        idDrawJShow()

        Dim idLayer As Interop.Common.AcadLayer
        ' If this layer is absent, Item raises an error that is skipped and idLayer stays unset,
        ' so the color assignment also fails and is skipped.
        idLayer = ThisDrawing.Layers.Item("B_原天花空調設備")
        idLayer.color = 14
        ' Clearing idLayer here means that if the lookup on the next line fails, idLayer does not
        ' still point at the previous layer, which would otherwise be recolored to 11.
        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("B_天花空調設備")
        idLayer.color = 11

        idLayer = ThisDrawing.Layers.Add("J_天花空調設備")
        idLayer.color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ' The new layer becomes current, so objects drawn or inserted next land on it.
        ThisDrawing.ActiveLayer = idLayer

        ' The command string opens DesignCenter, starts ADCNAVIGATE and supplies the block folder
        ' of the library drawing. Each part ends with vbCr, as if entered at the prompt.
        If idDrawJDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & _
            "C:\室內設計中心\平面圖庫\J_天花空調設備.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as idDrawJ1, applied to the plan-view layers; its own layer uses the HIDDEN
    ''' linetype.
    ''' </summary>
    Public Sub idDrawJ2()
        On Error Resume Next
        idDrawJShow()

        Dim idN As Integer
        Dim idS As String = ""
        ' Scans the loaded linetypes for an exact name match. idS stays empty only when none
        ' matches, and then the linetype is loaded from the .lin file. If the name is still
        ' missing, the linetype assignment below raises an error, which is skipped.
        For idN = 0 To ThisDrawing.Linetypes.Count - 1  'add linetype
            If ThisDrawing.Linetypes.Item(idN).Name = "HIDDEN" Then idS = ThisDrawing.Linetypes.Item(idN).Name
        Next
        If idS = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim idLayer As Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Item("A_原平面空調設備")
        idLayer.color = 14
        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("A_平面空調設備")
        idLayer.color = 11

        idLayer = ThisDrawing.Layers.Add("J_平面空調設備")
        idLayer.color = 1
        ' The linetype must already be loaded when it is assigned here, which is why the scan and
        ' Load come first.
        idLayer.Linetype = "HIDDEN"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawJDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & _
            "C:\室內設計中心\平面圖庫\J_平面空調設備.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same steps without a linetype check, because this layer uses CONTINUOUS.
    ''' </summary>
    Public Sub idDrawJ3()
        On Error Resume Next
        idDrawJShow()
        Dim idLayer As Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Add("J_空調開關面板")
        idLayer.color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawJDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & _
            "C:\室內設計中心\平面圖庫\J_空調開關面板.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same linetype handling as idDrawJ2, but this command only creates its own hidden-line layer.
    ''' </summary>
    Public Sub idDrawJ4()
        On Error Resume Next
        idDrawJShow()

        Dim idN As Integer
        Dim idS As String = ""
        For idN = 0 To ThisDrawing.Linetypes.Count - 1  'add linetype
            If ThisDrawing.Linetypes.Item(idN).Name = "HIDDEN" Then idS = ThisDrawing.Linetypes.Item(idN).Name
        Next
        If idS = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim idLayer As Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Add("J_隱藏式室內機")
        idLayer.color = 1
        idLayer.Linetype = "HIDDEN"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawJDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & _
            "C:\室內設計中心\平面圖庫\J_隱藏式室內機.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawJ5()
        On Error Resume Next
        idDrawJShow()
        Dim idLayer As Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Add("J_空調風管")
        idLayer.color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawJDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & _
            "C:\室內設計中心\平面圖庫\J_空調風管.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' From this command on, the piping commands each load a linetype from the shared .lin file,
    ''' named like the menu label, before assigning it.
    ''' </summary>
    Public Sub idDrawJ6()
        On Error Resume Next
        idDrawJShow()

        Dim idN As Integer
        Dim idS As String = ""
        For idN = 0 To ThisDrawing.Linetypes.Count - 1  'add linetype
            If ThisDrawing.Linetypes.Item(idN).Name = "空調軟管" Then idS = ThisDrawing.Linetypes.Item(idN).Name
        Next
        If idS = "" Then ThisDrawing.Linetypes.Load("空調軟管", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim idLayer As Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Add("J_空調軟管")
        idLayer.color = 1
        idLayer.Linetype = "空調軟管"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawJDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & _
            "C:\室內設計中心\平面圖庫\J_空調軟管.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawJ7()
        On Error Resume Next
        idDrawJShow()

        Dim idN As Integer
        Dim idS As String = ""
        For idN = 0 To ThisDrawing.Linetypes.Count - 1  'add linetype
            If ThisDrawing.Linetypes.Item(idN).Name = "冷煤送入管" Then idS = ThisDrawing.Linetypes.Item(idN).Name
        Next
        If idS = "" Then ThisDrawing.Linetypes.Load("冷煤送入管", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim idLayer As Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Add("J_冷煤送入管")
        idLayer.color = 1
        idLayer.Linetype = "冷煤送入管"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawJDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & _
            "C:\室內設計中心\平面圖庫\J_冷煤送入管.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawJ8()
        On Error Resume Next
        idDrawJShow()

        Dim idN As Integer
        Dim idS As String = ""
        For idN = 0 To ThisDrawing.Linetypes.Count - 1  'add linetype
            If ThisDrawing.Linetypes.Item(idN).Name = "冷煤回出管" Then idS = ThisDrawing.Linetypes.Item(idN).Name
        Next
        If idS = "" Then ThisDrawing.Linetypes.Load("冷煤回出管", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim idLayer As Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Add("J_冷煤回出管")
        idLayer.color = 1
        idLayer.Linetype = "冷煤回出管"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawJDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & _
            "C:\室內設計中心\平面圖庫\J_冷煤回出管.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawJ9()
        On Error Resume Next
        idDrawJShow()

        Dim idN As Integer
        Dim idS As String = ""
        For idN = 0 To ThisDrawing.Linetypes.Count - 1  'add linetype
            If ThisDrawing.Linetypes.Item(idN).Name = "冰水送入管" Then idS = ThisDrawing.Linetypes.Item(idN).Name
        Next
        If idS = "" Then ThisDrawing.Linetypes.Load("冰水送入管", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim idLayer As Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Add("J_冰水送入管")
        idLayer.color = 1
        idLayer.Linetype = "冰水送入管"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawJDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & _
            "C:\室內設計中心\平面圖庫\J_冰水送入管.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawJ10()
        On Error Resume Next
        idDrawJShow()
        Dim idN As Integer
        Dim idS As String = ""
        For idN = 0 To ThisDrawing.Linetypes.Count - 1  'add linetype
            If ThisDrawing.Linetypes.Item(idN).Name = "冰水回出管" Then idS = ThisDrawing.Linetypes.Item(idN).Name
        Next
        If idS = "" Then ThisDrawing.Linetypes.Load("冰水回出管", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim idLayer As Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Add("J_冰水回出管")
        idLayer.color = 1
        idLayer.Linetype = "冰水回出管"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawJDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & _
            "C:\室內設計中心\平面圖庫\J_冰水回出管.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawJ11()
        On Error Resume Next
        idDrawJShow()

        Dim idN As Integer
        Dim idS As String = ""
        For idN = 0 To ThisDrawing.Linetypes.Count - 1  'add linetype
            If ThisDrawing.Linetypes.Item(idN).Name = "空氣送入管" Then idS = ThisDrawing.Linetypes.Item(idN).Name
        Next
        If idS = "" Then ThisDrawing.Linetypes.Load("空氣送入管", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim idLayer As Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Add("J_空氣送入管")
        idLayer.color = 1
        idLayer.Linetype = "空氣送入管"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawJDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & _
            "C:\室內設計中心\平面圖庫\J_空氣送入管.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawJ12()
        On Error Resume Next
        idDrawJShow()

        Dim idN As Integer
        Dim idS As String = ""
        For idN = 0 To ThisDrawing.Linetypes.Count - 1  'add linetype
            If ThisDrawing.Linetypes.Item(idN).Name = "空氣回出管" Then idS = ThisDrawing.Linetypes.Item(idN).Name
        Next
        If idS = "" Then ThisDrawing.Linetypes.Load("空氣回出管", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim idLayer As Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Add("J_空氣回出管")
        idLayer.color = 1
        idLayer.Linetype = "空氣回出管"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawJDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & _
            "C:\室內設計中心\平面圖庫\J_空氣回出管.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawJ13()
        On Error Resume Next
        idDrawJShow()

        Dim idN As Integer
        Dim idS As String = ""
        For idN = 0 To ThisDrawing.Linetypes.Count - 1  'add linetype
            If ThisDrawing.Linetypes.Item(idN).Name = "空調排水管" Then idS = ThisDrawing.Linetypes.Item(idN).Name
        Next
        If idS = "" Then ThisDrawing.Linetypes.Load("空調排水管", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim idLayer As Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Add("J_空調排水管")
        idLayer.color = 1
        idLayer.Linetype = "空調排水管"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawJDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & _
            "C:\室內設計中心\平面圖庫\J_空調排水管.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Here the layer name and the linetype name differ: the layer keeps the J_ prefix while its
    ''' linetype has a name of its own.
    ''' </summary>
    Public Sub idDrawJ14()
        On Error Resume Next
        idDrawJShow()

        Dim idN As Integer
        Dim idS As String = ""
        For idN = 0 To ThisDrawing.Linetypes.Count - 1  'add linetype
            If ThisDrawing.Linetypes.Item(idN).Name = "其它管線" Then idS = ThisDrawing.Linetypes.Item(idN).Name
        Next
        If idS = "" Then ThisDrawing.Linetypes.Load("其它管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim idLayer As Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Add("J_其它空調管線")
        idLayer.color = 1
        idLayer.Linetype = "其它管線"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawJDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & _
            "C:\室內設計中心\平面圖庫\J_其它空調管線.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Its block library path has no J_ prefix, like those of idDrawJ16 to idDrawJ20.
    ''' </summary>
    Public Sub idDrawJ15()
        On Error Resume Next
        idDrawJShow()
        Dim idN As Integer
        Dim idS As String = ""
        For idN = 0 To ThisDrawing.Linetypes.Count - 1  'add linetype
            If ThisDrawing.Linetypes.Item(idN).Name = "HIDDEN" Then idS = ThisDrawing.Linetypes.Item(idN).Name
        Next
        If idS = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim idLayer As Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Add("J_樑柱穿孔")
        idLayer.color = 1
        idLayer.Linetype = "HIDDEN"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawJDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & _
            "C:\室內設計中心\平面圖庫\樑柱穿孔.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawJ16()
        On Error Resume Next
        idDrawJShow()
        Dim idLayer As Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Add("J_設備索引")
        idLayer.color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawJDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & _
            "C:\室內設計中心\平面圖庫\設備索引.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Uses the CENTER linetype, loaded on demand like the others.
    ''' </summary>
    Public Sub idDrawJ17()
        On Error Resume Next
        idDrawJShow()

        Dim idN As Integer
        Dim idS As String = ""
        For idN = 0 To ThisDrawing.Linetypes.Count - 1  'add linetype
            If ThisDrawing.Linetypes.Item(idN).Name = "CENTER" Then idS = ThisDrawing.Linetypes.Item(idN).Name
        Next
        If idS = "" Then ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim idLayer As Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Add("J_中心線")
        idLayer.color = 1
        idLayer.Linetype = "CENTER"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawJDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & _
            "C:\室內設計中心\平面圖庫\中心線.dwg\圖塊" & vbCr)
        End If
    End Sub
    Public Sub idDrawJ18()
        On Error Resume Next
        idDrawJShow()
        Dim idLayer As Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Add("J_標註尺寸")
        idLayer.color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        ' Shows a named toolbar through the -TOOLBAR command with the Show option, before
        ' DesignCenter is opened.
        ThisDrawing.SendCommand("_-toolbar 標註 _s" & vbCr)
        If idDrawJDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & _
            "C:\室內設計中心\平面圖庫\標註尺寸.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Plain layer command using the continuous linetype.
    ''' </summary>
    Public Sub idDrawJ19()
        On Error Resume Next
        idDrawJShow()
        Dim idLayer As Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Add("J_文字說明")
        idLayer.color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawJDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & _
            "C:\室內設計中心\平面圖庫\文字說明.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Uses the DIVIDE2 linetype, loaded on demand.
    ''' </summary>
    Public Sub idDrawJ20()
        On Error Resume Next
        idDrawJShow()

        Dim idN As Integer
        Dim idS As String = ""
        For idN = 0 To ThisDrawing.Linetypes.Count - 1  'add linetype
            If ThisDrawing.Linetypes.Item(idN).Name = "DIVIDE2" Then idS = ThisDrawing.Linetypes.Item(idN).Name
        Next
        If idS = "" Then ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim idLayer As Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Add("J_詳大樣框")
        idLayer.color = 1
        idLayer.Linetype = "DIVIDE2"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawJDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & _
            "C:\室內設計中心\平面圖庫\詳大樣框.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Uses the same layer name as idDrawJ22.
    ''' </summary>
    Public Sub idDrawJ21()
        On Error Resume Next
        idDrawJShow()
        Dim idLayer As Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Add("J_圖例說明")
        idLayer.color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawJDC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & _
            "C:\室內設計中心\平面圖庫\J_圖例說明.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Switches to the same layer as idDrawJ21 but never opens DesignCenter. Instead it closes
    ''' DesignCenter, fits the view the same way z does, regenerates and then hands over to
    ''' idMainCount.idBlocksManage.
    ''' </summary>
    Public Sub idDrawJ22()
        On Error Resume Next
        idDrawJShow()
        Dim idLayer As Interop.Common.AcadLayer
        idLayer = ThisDrawing.Layers.Add("J_圖例說明")
        idLayer.color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Application.AcadApplication.ZoomExtents()
        Application.AcadApplication.ZoomScaled(0.95, Interop.Common.AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(Interop.Common.AcRegenType.acActiveViewport)
        ' Called last, so it runs after the view has been fitted and regenerated.
        idMainCount.idBlocksManage()
    End Sub
    ''' <summary>
    ''' Clears idDrawJDC so later idDrawJ commands skip DesignCenter, and closes DesignCenter now.
    ''' Only z sets the flag back to True.
    ''' </summary>
    Public Sub idDrawJDCoff()
        On Error Resume Next
        idDrawJDC = False
        ThisDrawing.SendCommand("_adcclose" & vbCr)
    End Sub
End Module
