' Sets up an AutoCAD drafting mode for audio-visual equipment drawings through the COM interop
' layer. idDrawN is the entry point. On its first run it builds a popup menu and a reference
' sub-menu, whose items send commands such as idDrawN1 to idDrawN14 to the command line. It then
' adds four menus to the menu bar, refreshes the layers and zooms. Each idDrawN1 to idDrawN14
' command first calls idDrawNShow, which hides all layers and reapplies visibility, colour and
' linetype from two text files. The command then makes its own N_ layer current, and some commands
' load a linetype from a .lin file first. Three module flags carry state between commands:
' idMainNMenuOK, idDrawNRef and idDrawNDC.
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Windows
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Module idMainN
    ''' <summary>
    ''' These menu objects are kept at module level. idMenuGroup is set by idMainNMenu and reused by
    ''' idDrawN to insert menus into the menu bar.
    ''' </summary>
    Private idMenuGroup As AcadMenuGroup
    Private idMenu As AcadPopupMenu
    Private idSubMenu As AcadPopupMenu
    Private idSubSubMenu As AcadPopupMenu
    Private idMenuItem As AcadPopupMenuItem

    ''' <summary>
    ''' Set to True after the first idDrawN call so the menu is built only once. This holds even if
    ''' building it raised errors that On Error Resume Next swallowed.
    ''' </summary>
    Private idMainNMenuOK As Boolean
    ''' <summary>
    ''' Flipped on every idDrawN call, and idDrawNShow runs the six idDrawRef routines only while it
    ''' is False. Starting from False, the first idDrawN sets it to True so the routines are
    ''' skipped, and the second sets it back to False so they run.
    ''' </summary>
    Private idDrawNRef As Boolean
    ''' <summary>
    ''' True from the first idDrawN call until idDrawNDCoff clears it. While it is True, each layer
    ''' command opens DesignCenter on its block library.
    ''' </summary>
    Private idDrawNDC As Boolean
    ''' <summary>
    ''' Written into the HelpString of every menu item that idMainNMenu adds.
    ''' </summary>
    Private Const idLicenseOrganization As String = "draleLia室內設計師  www.interiorcad.example"

    ''' <summary>
    ''' These fields are initialised once, when the module is first used. They keep referring to the
    ''' document, editor and database that were active at that moment, even after the user switches
    ''' drawings.
    ''' </summary>
    Private idDocument As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
    Private idEditor As Autodesk.AutoCAD.EditorInput.Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
    Private idDatabase As Autodesk.AutoCAD.DatabaseServices.Database = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase
    ''' <summary>
    ''' Unlike the fields above, this property is re-evaluated on each access, so every command acts
    ''' on whichever document is active when it runs.
    ''' </summary>
    Public ReadOnly Property ThisDrawing As AcadDocument
        Get
            Return Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.GetAcadDocument
        End Get
    End Property

    ''' <summary>
    ''' Entry point for the mode. idMainNMenu is only called from here, so the menu does not exist
    ''' until this runs once.
    ''' </summary>
    Public Sub idDrawN()
        '防呆
        On Error Resume Next

        If idMainNMenuOK = False Then
            idMainNMenu()
            idMainNMenuOK = True
        End If

        ' Toggles the flag, so every other idDrawN call runs the idDrawRef routines inside
        ' idDrawNShow.
        If idDrawNRef = False Then
            idDrawNRef = True
        Else
            idDrawNRef = False
        End If

        ' Inserts menus of the same menu group into the menu bar by name. 視聽設備圖 is the popup built
        ' by idMainNMenu, and the other three names are looked up in the same group.
        idMenuGroup.Menus.InsertMenuInMenuBar("視聽設備圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("圖紙比列", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("列印出圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("計算圖面", "")

        idDrawNShow()

        ' Layers are applied first, then DesignCenter is closed and the drawing is framed.
        ' ZoomExtents fits all objects, and a relative 0.95 scale zooms out slightly so they sit
        ' inside the window edge.
        ThisDrawing.SendCommand("_adcclose" & Chr(13))
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(AcRegenType.acActiveViewport)

        ' Enables DesignCenter navigation for later layer commands. It is set last, so it is
        ' turned on even if earlier steps failed.
        idDrawNDC = True
    End Sub


    ''' <summary>
    ''' Each entry is placed at Count + 1, past the last existing entry, so items appear in the
    ''' order they are added. Every macro ends with Chr(13), which acts as Enter on the command
    ''' line, so the command runs as soon as the item is picked.
    ''' </summary>
    Private Sub idMainNMenu()
        '防呆
        On Error Resume Next

        ' Takes the first loaded menu group, and the new popup and all its items are added to that
        ' group.
        idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)
        '增加視聽設備圖
        idMenu = idMenuGroup.Menus.Add("視聽設備圖")
        '增加「天花視聽設備」命令
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花視聽設備", "idDrawN1" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization

        ' The separator returned here lands in idMenuItem only until the next item replaces it.
        ' Separators get no HelpString.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '增加「平面視聽設備」命令
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "平面視聽設備", "idDrawN2" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '增加「視聽開關面板」命令
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "視聽開關面板", "idDrawN3" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '增加「視聽設備箱」命令
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "視聽設備箱", "idDrawN4" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '增加「視聽線管」命令
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "視聽線管", "idDrawN5" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '增加「其它視聽管線」命令
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "其它視聽管線", "idDrawN6" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '增加「樑柱穿孔」命令
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "樑柱穿孔", "idDrawN7" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '增加「設備索引」命令
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "設備索引", "idDrawN8" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '增加「中  心  線」命令
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idDrawN9" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        '增加「標註尺寸」命令
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idDrawN10" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        '增加「文字說明」命令
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idDrawN11" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        '增加「詳大樣框」命令
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idDrawN12" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        '增加「圖例說明」命令
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idDrawN13" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        '增加「建立圖例」命令
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "建立圖例", "idDrawN14" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' Sub-menu of reference items, each sending a command with the idDrawRef prefix. The &
        ' before a letter marks that letter as the item's keyboard access key.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "參考設備")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "傢俱配置 &A", "idDrawRefQ" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "天花配置 &B", "idDrawRefB" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴設備 &E", "idDrawRefE" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具設備 &F", "idDrawRefF" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "燈具設備 &G", "idDrawRefG" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電力設備 &H", "idDrawRefH" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "給水設備 &I", "idDrawRefI" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "空調設備 &J", "idDrawRefJ" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "消防設備 &K", "idDrawRefK" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "資訊設備 &L", "idDrawRefL" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "保全設備 &M", "idDrawRefM" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "視聽設備 &N", "idDrawRefN" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "指標設備 &O", "idDrawRefO" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "招牌設備 &P", "idDrawRefP" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "景觀設施 &R", "idDrawRefR" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "區域編號", "idDrawRefShowNo" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "地材圖案", "idDrawRefD3" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "牆柱塗示", "idDrawRefHatch" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "關閉塗示", "idDrawRefHatchOff" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '增加「關閉圖庫」命令
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "關閉圖庫", "idDrawNDCoff" & Chr(13))
        idMenuItem.HelpString = idLicenseOrganization

    End Sub

    ''' <summary>
    ''' Called at the start of every layer command, so any visibility the user changed by hand is
    ''' reset each time.
    ''' </summary>
    Private Sub idDrawNShow()
        On Error Resume Next

        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim idLayer As AcadLayer
        Dim idLayerName As String
        Dim idLayerColor As Integer
        Dim idLayerLineType As String
        Dim idLayerOn As Boolean

        ' Starts with every layer off. Only layer 0 and the layers the text files switch on end up
        ' visible.
        For Each idLayer In ThisDrawing.Layers
            idLayer.LayerOn = False
        Next

        idLayer = ThisDrawing.Layers.Item("0") '「0」圖層不受控制必須為顯示狀態
        idLayer.color = 7 '預設「0」圖層顏色為7（白色/黑色）
        idLayer.Linetype = "CONTINUOUS" '預設「0」圖層線型為實線
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ' Layer 0 becomes current here. Each layer command later replaces it with its own N_
        ' layer.
        ThisDrawing.ActiveLayer = idLayer

        idLayerName = ""
        idLayerLineType = ""

        ' Each record holds four fields read in turn by Input: layer name, colour number, linetype
        ' name and an on/off Boolean.
        Dim NewFile As String = "C:\室內設計中心\我的圖面\繪圖圖面\N_視聽設備配置圖.txt"      ' 藉以讀取
        Dim idCount As Integer

        ' A missing file is only reported, and the routine goes on to the second file.
        If My.Computer.FileSystem.FileExists(NewFile) Then
            FileOpen(1, NewFile, Microsoft.VisualBasic.OpenMode.Input)            ' 開啟圖層資料檔
            idCount = 0
            Do While Not EOF(1)                         ' 讀取資料
                ' On Error Resume Next leaves Err set by earlier failing statements, such as a
                ' layer property that could not be set. Clearing it here makes the check below
                ' reflect only this record's four reads.
                Err.Clear()
                Input(1, idLayerName)                       '圖層名稱
                Input(1, idLayerColor)                      '圖層顏色
                Input(1, idLayerLineType)                   '圖層線型
                Input(1, idLayerOn)                         '圖層控制
                ' idCount numbers records from 1 and is shown in the error message as the line
                ' number.
                idCount += 1
                ' A record is rejected if any read failed, if the name or linetype is empty, or if
                ' the colour is 0. A blank line or a missing field trips one of these checks.
                If Err.Number <> 0 Or idLayerName = "" Or idLayerColor = 0 Or idLayerLineType = "" Then
                    MsgBox(NewFile & " 檔案不正確。" & Chr(13) & Chr(10) & "第 " & idCount & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", vbCritical, "draleLia室內設計師")
                    FileClose(1)                                '關閉檔案
                    ' After file number 1 is closed, the file opens in Notepad for correction.
                    ' Exiting here skips the second file and the idDrawRef calls.
                    Process.Start("notepad.exe", NewFile)                 ' 開啟記事本編輯
                    Exit Sub
                Else
                    ' The "*" prefix makes Like match any layer whose name ends with the given
                    ' text. For example, 天花視聽設備 becomes *天花視聽設備, which matches B_天花視聽設備, B_原天花視聽設備
                    ' and N_天花視聽設備. A ?, # or [ in a name also acts as a pattern character.
                    idLayerName = "*" & idLayerName
                    ' Every matching layer gets the record's settings. If a later record matches
                    ' the same layer, its settings override the earlier ones.
                    For Each idLayer In ThisDrawing.Layers
                        If idLayer.Name Like idLayerName Then
                            idLayer.color = idLayerColor
                            idLayer.Linetype = idLayerLineType
                            idLayer.LayerOn = idLayerOn
                        End If
                    Next
                End If
            Loop
            ' Closing file number 1 here lets the second file reuse the same number.
            FileClose(1)                                ' 關閉檔案
        Else
            MsgBox(NewFile & " 檔案不存在。", vbCritical, "draleLia室內設計師")
        End If

        ' The second file has the same format and is applied on top of the first, so its records
        ' win wherever both match a layer.
        NewFile = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"      ' 藉以讀取
        If My.Computer.FileSystem.FileExists(NewFile) Then
            FileOpen(1, NewFile, Microsoft.VisualBasic.OpenMode.Input)            ' 開啟圖層資料檔
            idCount = 0
            Do While Not EOF(1)                         ' 讀取資料
                Err.Clear()
                Input(1, idLayerName)                       '圖層名稱
                Input(1, idLayerColor)                      '圖層顏色
                Input(1, idLayerLineType)                   '圖層線型
                Input(1, idLayerOn)                         '圖層控制
                idCount += 1
                ' Same validation as for the first file. A bad record here leaves the first file's
                ' settings already applied.
                If Err.Number <> 0 Or idLayerName = "" Or idLayerColor = 0 Or idLayerLineType = "" Then
                    MsgBox(NewFile & " 檔案不正確。" & Chr(13) & Chr(10) & "第 " & idCount & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", vbCritical, "draleLia室內設計師")
                    FileClose(1)                                '關閉檔案
                    Process.Start("notepad.exe", NewFile)                 ' 開啟記事本編輯
                    Exit Sub
                Else
                    idLayerName = "*" & idLayerName
                    For Each idLayer In ThisDrawing.Layers
                        If idLayer.Name Like idLayerName Then
                            idLayer.color = idLayerColor
                            idLayer.Linetype = idLayerLineType
                            idLayer.LayerOn = idLayerOn
                        End If
                    Next
                End If
            Loop
            FileClose(1)                                ' 關閉檔案
        Else
            MsgBox(NewFile & " 檔案不存在。", vbCritical, "draleLia室內設計師")
        End If

        ' The layer commands do not change idDrawNRef, so they repeat whatever the last idDrawN
        ' call chose.
        If idDrawNRef = False Then
            idDrawRef.idDrawRefQ()
            idDrawRef.idDrawRefE()
            idDrawRef.idDrawRefF()
            idDrawRef.idDrawRefG()
            idDrawRef.idDrawRefH()
            idDrawRef.idDrawRefI()
        End If

    End Sub

    ''' <summary>
    ''' Resets the layers, makes sure HIDDEN is loaded, recolours two B_ layers, then makes N_天花視聽設備
    ''' the current layer.
    ''' </summary>
    Public Sub idDrawN1()
        '防呆
        On Error Resume Next

        idDrawNShow()

        Dim idNumber As Integer
        Dim idHidden As String = ""
        Dim idLayer As AcadLayer

        ' Scans every linetype by name rather than indexing by name, so a missing linetype raises
        ' no error. idHidden stays empty when HIDDEN is absent.
        For idNumber = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idNumber).Name = "HIDDEN" Then
                idHidden = ThisDrawing.Linetypes.Item(idNumber).Name
            End If
        Next
        If idHidden = "" Then
            ' Loads the linetype from a fixed .lin path only when it is absent, because loading a
            ' linetype already in the drawing raises an error.
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        ' If the layer does not exist, Item fails and the colour assignment is skipped. The two B_
        ' layers get colours 14 and 11, while the N_ layer gets 1.
        idLayer = ThisDrawing.Layers.Item("B_原天花視聽設備")
        idLayer.color = 14

        ' Clearing idLayer matters here. If B_天花視聽設備 is missing, idLayer stays Nothing and the
        ' colour 11 assignment fails, instead of overwriting the colour just set on the previous
        ' layer.
        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("B_天花視聽設備")
        idLayer.color = 11

        ' The settings below are applied on every run, so the layer is forced back to red, its
        ' linetype, on and thawed, even if the user changed it.
        idLayer = ThisDrawing.Layers.Add("N_天花視聽設備")
        idLayer.color = 1 '紅色
        idLayer.Linetype = "HIDDEN"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        ' Opens DesignCenter, then navigates to the block list of the library drawing. Each
        ' Chr(13) ends one command or answer on the command line.
        If idDrawNDC = True Then
            ThisDrawing.SendCommand("_adcenter" & Chr(13) & "_adcnavigate" & Chr(13) & "C:\室內設計中心\平面圖庫\N_天花視聽設備.dwg\圖塊" & Chr(13))
        End If
    End Sub

    ''' <summary>
    ''' Follows the same pattern as idDrawN1, but with the A_ layers and a continuous linetype, so
    ''' no linetype is loaded.
    ''' </summary>
    Public Sub idDrawN2()
        '防呆
        On Error Resume Next

        idDrawNShow()

        Dim idLayer As AcadLayer

        idLayer = ThisDrawing.Layers.Item("A_原平面視聽設備")
        idLayer.color = 14

        ' Reset to Nothing for the same reason as in idDrawN1.
        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("A_平面視聽設備")
        idLayer.color = 11

        idLayer = ThisDrawing.Layers.Add("N_平面視聽設備")
        idLayer.color = 1 '紅色
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawNDC = True Then
            ThisDrawing.SendCommand("_adcenter" & Chr(13) & "_adcnavigate" & Chr(13) & "C:\室內設計中心\平面圖庫\N_平面視聽設備.dwg\圖塊" & Chr(13))
        End If

    End Sub

    ''' <summary>
    ''' Creates N_視聽開關面板 with the shared layer settings and recolours no B_ or A_ layers.
    ''' </summary>
    Public Sub idDrawN3()
        '防呆
        On Error Resume Next

        idDrawNShow()

        Dim idLayer As AcadLayer

        idLayer = ThisDrawing.Layers.Add("N_視聽開關面板")
        idLayer.color = 1 '紅色
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawNDC = True Then
            ThisDrawing.SendCommand("_adcenter" & Chr(13) & "_adcnavigate" & Chr(13) & "C:\室內設計中心\平面圖庫\N_視聽開關面板.dwg\圖塊" & Chr(13))
        End If
    End Sub

    ''' <summary>
    ''' Same shape as idDrawN3, for N_視聽設備箱 and its library drawing.
    ''' </summary>
    Public Sub idDrawN4()
        '防呆
        On Error Resume Next

        idDrawNShow()

        Dim idLayer As AcadLayer

        idLayer = ThisDrawing.Layers.Add("N_視聽設備箱")
        idLayer.color = 1 '紅色
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawNDC = True Then
            ThisDrawing.SendCommand("_adcenter" & Chr(13) & "_adcnavigate" & Chr(13) & "C:\室內設計中心\平面圖庫\N_視聽設備箱.dwg\圖塊" & Chr(13))
        End If
    End Sub

    ''' <summary>
    ''' Uses a custom linetype that must exist in the .lin file. If loading fails, that error is
    ''' skipped, and so is the failed linetype assignment, leaving the layer's earlier linetype.
    ''' </summary>
    Public Sub idDrawN5()
        '防呆
        On Error Resume Next

        idDrawNShow()

        Dim idNumber As Integer
        Dim idLinetype As String = ""
        Dim idLayer As AcadLayer

        For idNumber = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idNumber).Name = "視聽線管" Then
                idLinetype = ThisDrawing.Linetypes.Item(idNumber).Name
            End If
        Next
        If idLinetype = "" Then
            ThisDrawing.Linetypes.Load("視聽線管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        idLayer = ThisDrawing.Layers.Add("N_視聽線管")
        idLayer.color = 1 '紅色
        idLayer.Linetype = "視聽線管"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawNDC = True Then
            ThisDrawing.SendCommand("_adcenter" & Chr(13) & "_adcnavigate" & Chr(13) & "C:\室內設計中心\平面圖庫\N_視聽線管.dwg\圖塊" & Chr(13))
        End If
    End Sub

    ''' <summary>
    ''' Same as idDrawN5, with the 其它管線 linetype on the N_其它視聽管線 layer.
    ''' </summary>
    Public Sub idDrawN6()
        '防呆
        On Error Resume Next

        idDrawNShow()

        Dim idNumber As Integer
        Dim idLinetype As String = ""
        Dim idLayer As AcadLayer

        For idNumber = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idNumber).Name = "其它管線" Then
                idLinetype = ThisDrawing.Linetypes.Item(idNumber).Name
            End If
        Next
        If idLinetype = "" Then
            ThisDrawing.Linetypes.Load("其它管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        idLayer = ThisDrawing.Layers.Add("N_其它視聽管線")
        idLayer.color = 1 '紅色
        idLayer.Linetype = "其它管線"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawNDC = True Then
            ThisDrawing.SendCommand("_adcenter" & Chr(13) & "_adcnavigate" & Chr(13) & "C:\室內設計中心\平面圖庫\N_其它視聽管線.dwg\圖塊" & Chr(13))
        End If
    End Sub

    ''' <summary>
    ''' Uses HIDDEN like idDrawN1, but recolours no other layers. Its library drawing name has no N_
    ''' prefix.
    ''' </summary>
    Public Sub idDrawN7()
        '防呆
        On Error Resume Next

        idDrawNShow()

        Dim idNumber As Integer
        Dim idHidden As String = ""
        Dim idLayer As AcadLayer

        For idNumber = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idNumber).Name = "HIDDEN" Then
                idHidden = ThisDrawing.Linetypes.Item(idNumber).Name
            End If
        Next
        If idHidden = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        idLayer = ThisDrawing.Layers.Add("N_樑柱穿孔")
        idLayer.color = 1 '紅色
        idLayer.Linetype = "HIDDEN"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawNDC = True Then
            ThisDrawing.SendCommand("_adcenter" & Chr(13) & "_adcnavigate" & Chr(13) & "C:\室內設計中心\平面圖庫\樑柱穿孔.dwg\圖塊" & Chr(13))
        End If
    End Sub

    ''' <summary>
    ''' Plain continuous layer. Its library drawing name has no N_ prefix.
    ''' </summary>
    Public Sub idDrawN8()
        '防呆
        On Error Resume Next

        idDrawNShow()

        Dim idLayer As AcadLayer

        idLayer = ThisDrawing.Layers.Add("N_設備索引")
        idLayer.color = 1 '紅色
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawNDC = True Then
            ThisDrawing.SendCommand("_adcenter" & Chr(13) & "_adcnavigate" & Chr(13) & "C:\室內設計中心\平面圖庫\設備索引.dwg\圖塊" & Chr(13))
        End If
    End Sub

    ''' <summary>
    ''' Same load-if-absent step as idDrawN1, with the CENTER linetype.
    ''' </summary>
    Public Sub idDrawN9()
        '防呆
        On Error Resume Next

        idDrawNShow()

        Dim idNumber As Integer
        Dim idCenter As String = ""
        Dim idLayer As AcadLayer

        For idNumber = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idNumber).Name = "CENTER" Then
                idCenter = ThisDrawing.Linetypes.Item(idNumber).Name
            End If
        Next
        If idCenter = "" Then
            ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        idLayer = ThisDrawing.Layers.Add("N_中心線")
        idLayer.color = 1 '紅色
        idLayer.Linetype = "CENTER"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawNDC = True Then
            ThisDrawing.SendCommand("_adcenter" & Chr(13) & "_adcnavigate" & Chr(13) & "C:\室內設計中心\平面圖庫\中心線.dwg\圖塊" & Chr(13))
        End If

    End Sub

    ''' <summary>
    ''' Besides setting up the layer, this command shows a toolbar before opening DesignCenter.
    ''' </summary>
    Public Sub idDrawN10()
        '防呆
        On Error Resume Next

        idDrawNShow()

        Dim idLayer As AcadLayer

        idLayer = ThisDrawing.Layers.Add("N_標註尺寸")
        idLayer.color = 1 '紅色
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        ' Sends -TOOLBAR with the Show option to display the toolbar named 標註.
        ThisDrawing.SendCommand("_-toolbar 標註 _s" & Chr(13))

        If idDrawNDC = True Then
            ThisDrawing.SendCommand("_adcenter" & Chr(13) & "_adcnavigate" & Chr(13) & "C:\室內設計中心\平面圖庫\標註尺寸.dwg\圖塊" & Chr(13))
        End If

    End Sub

    Public Sub idDrawN11()
        '防呆
        On Error Resume Next

        idDrawNShow()

        Dim idLayer As AcadLayer

        idLayer = ThisDrawing.Layers.Add("N_文字說明")
        idLayer.color = 1 '紅色
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawNDC = True Then
            ThisDrawing.SendCommand("_adcenter" & Chr(13) & "_adcnavigate" & Chr(13) & "C:\室內設計中心\平面圖庫\文字說明.dwg\圖塊" & Chr(13))
        End If
    End Sub

    ''' <summary>
    ''' Same load-if-absent step, with the DIVIDE2 linetype.
    ''' </summary>
    Public Sub idDrawN12()
        '防呆
        On Error Resume Next

        idDrawNShow()

        Dim idNumber As Integer
        Dim idDivide2 As String = ""
        Dim idLayer As AcadLayer

        For idNumber = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idNumber).Name = "DIVIDE2" Then
                idDivide2 = ThisDrawing.Linetypes.Item(idNumber).Name
            End If
        Next
        If idDivide2 = "" Then
            ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        idLayer = ThisDrawing.Layers.Add("N_詳大樣框")
        idLayer.color = 1
        idLayer.Linetype = "DIVIDE2"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawNDC = True Then
            ThisDrawing.SendCommand("_adcenter" & Chr(13) & "_adcnavigate" & Chr(13) & "C:\室內設計中心\平面圖庫\詳大樣框.dwg\圖塊" & Chr(13))
        End If
    End Sub

    ''' <summary>
    ''' idDrawN13 and idDrawN14 both use the N_圖例說明 layer.
    ''' </summary>
    Public Sub idDrawN13()
        '防呆
        On Error Resume Next

        idDrawNShow()

        Dim idLayer As AcadLayer

        idLayer = ThisDrawing.Layers.Add("N_圖例說明")
        idLayer.color = 1 '紅色
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawNDC = True Then
            ThisDrawing.SendCommand("_adcenter" & Chr(13) & "_adcnavigate" & Chr(13) & "C:\室內設計中心\平面圖庫\N_圖例說明.dwg\圖塊" & Chr(13))
        End If
    End Sub

    ''' <summary>
    ''' Prepares N_圖例說明 like idDrawN13, but closes DesignCenter instead of opening it. It then
    ''' frames the drawing the same way idDrawN does and calls idMainCount.idBlocksManage, whatever
    ''' the value of idDrawNDC.
    ''' </summary>
    Public Sub idDrawN14()
        '防呆
        On Error Resume Next

        idDrawNShow()

        Dim idLayer As AcadLayer

        idLayer = ThisDrawing.Layers.Add("N_圖例說明")
        idLayer.color = 1 '紅色
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        ThisDrawing.SendCommand("_adcclose" & Chr(13))
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(AcRegenType.acActiveViewport)

        idMainCount.idBlocksManage()
    End Sub

    ''' <summary>
    ''' Layer commands still reset the layers and set their own layer, but they no longer open the
    ''' library until idDrawN runs again.
    ''' </summary>
    Public Sub idDrawNDCoff()
        '防呆
        On Error Resume Next

        idDrawNDC = False
        ThisDrawing.SendCommand("_adcclose" & Chr(13))
    End Sub


End Module
