' Builds an AutoCAD pull-down menu for sign-equipment plan drawing and switches the drawing to the
' layer that each menu command draws on. af is the entry point. It builds the menu once, toggles
' whether reference layers are reloaded, puts four menus on the menu bar, resets layer visibility
' through idDrawPShow, zooms, and enables DesignCenter browsing. Each idDrawP command reruns
' idDrawPShow, loads a linetype when needed, then creates and activates its own P_ layer. When
' idDrawPDC is set, it also opens DesignCenter on the matching block library. Module-level flags
' carry state between these commands, and idDrawPDCoff clears the DesignCenter flag.
Option Explicit On
Imports Autodesk.AutoCAD.Runtime  'CommandMethod
Imports Autodesk.AutoCAD.ApplicationServices '宣告 Document
Imports Autodesk.AutoCAD.DatabaseServices '宣告 Database
Imports Autodesk.AutoCAD.EditorInput '宣告 Editor
Imports idObjects
Imports Acad = Autodesk.AutoCAD.Interop
Imports Ac = Autodesk.AutoCAD.Interop.Common
Imports Microsoft.VisualBasic

Module idMainP
    ''' <summary>
    ''' These three are read once, when the module is first initialised, so they keep pointing at
    ''' the document that was active then; ThisDrawing instead looks up the active document on every
    ''' access.
    ''' </summary>
    Dim idDocument As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
    Dim idEditor As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Database = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase
    ''' <summary>
    ''' Menu objects filled by idMainPMenu; idMenuItem is scratch that is reassigned for each item
    ''' and separator added.
    ''' </summary>
    Dim idMenuGroup As Acad.AcadMenuGroup
    Dim idMenu, idSubMenu, idSubSubMenu As Acad.AcadPopupMenu
    Dim idMenuItem As Acad.AcadPopupMenuItem
    ''' <summary>
    ''' Set to True after the first af call so the menu is built at most once; it is set even if
    ''' building failed, because errors are resumed past.
    ''' </summary>
    Dim idMainPMenuOK As Boolean
    ''' <summary>
    ''' Flipped by every af call. While False, idDrawPShow also runs the idDrawRef routines to show
    ''' the reference equipment layers.
    ''' </summary>
    Dim idDrawPRef As Boolean
    ''' <summary>
    ''' False until af runs. Every idDrawP command checks it before opening DesignCenter, and
    ''' idDrawPDCoff resets it.
    ''' </summary>
    Dim idDrawPDC As Boolean
    ''' <summary>
    ''' Text shown as the help string of every menu item added in idMainPMenu.
    ''' </summary>
    Const idLicenseOrganization = "draleLia室內設計師  www.interior-studio.example"
    ''' <summary>
    ''' Wraps the active managed Document as its COM AcadDocument, so every call works on whichever
    ''' drawing is current at that moment.
    ''' </summary>
    ReadOnly Property ThisDrawing() As Acad.AcadDocument
        Get
            Return Autodesk.AutoCAD.ApplicationServices.DocumentExtension.GetAcadDocument _
                    (Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument)
        End Get
    End Property
    ''' <summary>
    ''' Menu-bar entry point: prepares the menus and the layer view, then turns on DesignCenter
    ''' browsing for the later idDrawP commands.
    ''' </summary>
    Public Sub af()
        ' With Resume Next, a failure such as inserting a menu that is already on the bar or
        ' cannot be found is skipped silently and the remaining steps still run.
        On Error Resume Next
        If idMainPMenuOK = False Then
            idMainPMenu()
            idMainPMenuOK = True
        End If
        ' Toggles on each call, e.g. first call True (reference layers skipped), second call False
        ' (reference layers reloaded), third call True again.
        If idDrawPRef = False Then
            idDrawPRef = True
        Else
            idDrawPRef = False
        End If
        ' The empty second argument is the position; four named menus from the first menu group
        ' are placed on the bar, and a name absent from the group just fails silently.
        idMenuGroup.Menus.InsertMenuInMenuBar("招牌設備圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("圖紙比列", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("列印出圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("計算圖面", "")
        ' Resets layer visibility before zooming, so the view is framed after the layer changes.
        idDrawPShow()
        ' The trailing vbCr acts as Enter, so the DesignCenter close command runs as if typed at
        ' the command line.
        ThisDrawing.SendCommand("_adcclose" & vbCr)

        '執行 ZOOM Extents 指令。
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()

        ' After zoom extents, a relative 0.95 scale shows slightly more than the drawing, e.g. an
        ' extent 1000 units wide fills about 1053 units, leaving a margin.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Acad.Common.AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(Acad.Common.AcRegenType.acActiveViewport)
        ' Enabled only at the end, so idDrawP commands run before af never open DesignCenter.
        idDrawPDC = True
    End Sub
    ''' <summary>
    ''' Adds the sign-equipment menu to the first menu group. Each item's macro is a command name
    ''' followed by vbCr, so picking it runs that command. Items are fourteen idDrawP commands, a
    ''' reference submenu of idDrawRef commands, and a close-library item.
    ''' </summary>
    Private Sub idMainPMenu()
        On Error Resume Next
        ' Item(0) is the first loaded menu group, and all menus here are added to it.
        idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)

        '招牌設備圖
        idMenu = idMenuGroup.Menus.Add("招牌設備圖")

        '天花招牌設備
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花招牌設備", "idDrawP1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        '平面招牌設備
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "平面招牌設備", "idDrawP2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        '招牌開關面板
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "招牌開關面板", "idDrawP3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        '招牌設備箱
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "招牌設備箱", "idDrawP4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        '招牌線管
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "招牌線管", "idDrawP5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        '其它招牌管線
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "其它招牌管線", "idDrawP6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        '樑柱穿孔
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "樑柱穿孔", "idDrawP7" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        '設備索引
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "設備索引", "idDrawP8" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        '中心線
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idDrawP9" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '標註尺寸
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idDrawP10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '文字說明
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idDrawP11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '詳大樣框
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idDrawP12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '圖例說明
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idDrawP13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '建立圖例
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "建立圖例", "idDrawP14" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        '參考設備************************************************************************
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "參考設備")

        ' The label's access key is A while the command suffix is Q; the letter and command are
        ' set independently.
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "傢俱配置 &A", "idDrawRefQ" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '天花配置 &B
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "天花配置 &B", "idDrawRefB" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '衛浴設備 &E
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "衛浴設備 &E", "idDrawRefE" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '廚具設備 &F
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "廚具設備 &F", "idDrawRefF" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '燈具設備 &G
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "燈具設備 &G", "idDrawRefG" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '電力設備 &H
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "電力設備 &H", "idDrawRefH" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '給水設備 &I
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "給水設備 &I", "idDrawRefI" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '空調設備 &J
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "空調設備 &J", "idDrawRefJ" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '消防設備 &K
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "消防設備 &K", "idDrawRefK" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '資訊設備 &L
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "資訊設備 &L", "idDrawRefL" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '保全設備 &M
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "保全設備 &M", "idDrawRefM" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '視聽設備 &N
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "視聽設備 &N", "idDrawRefN" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '指標設備 &O
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "指標設備 &O", "idDrawRefO" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '招牌設備 &P
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "招牌設備 &P", "idDrawRefP" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '景觀設施 &R
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "景觀設施 &R", "idDrawRefR" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        '區域設定 
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        ' From here the submenu entries run region-number, floor-pattern and hatch on/off commands
        ' rather than equipment layers.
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

        '關閉圖庫
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "關閉圖庫", "idDrawPDCoff" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

    End Sub
    ''' <summary>
    ''' Resets the view to a known state. It turns every layer off, makes layer 0 current, and
    ''' reapplies layer settings from two text files in order. It then optionally reloads reference
    ''' layers. Every idDrawP command calls it first.
    ''' </summary>
    Private Sub idDrawPShow()
        Dim idLayer As Ac.AcadLayer
        On Error Resume Next
        ' Forces model space so the layer and library steps work on model space.
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acModelSpace
        ' Every layer is switched off first, so only layer 0 and layers the files turn on stay
        ' visible afterwards.
        For Each idLayer In ThisDrawing.Layers
            idLayer.LayerOn = False
        Next
        ' Layer 0 is restored to white, continuous, on and thawed, and made current, so the active
        ' layer is never one that was just hidden.
        idLayer = ThisDrawing.Layers.Item("0")
        idLayer.color = Acad.Common.AcColor.acWhite
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idUpLayerName As String
        Dim idUpColor As Integer
        Dim idUpLinetype As String
        Dim idUpValue As Boolean
        Dim idTmpArray As String
        idUpLayerName = "" : idUpLinetype = ""
        ' Each record in this file holds four comma-delimited fields, read by Input in this order:
        ' layer name, colour number, linetype name and on/off flag.
        idTmpArray = "C:\室內設計中心\我的圖面\繪圖圖面\P_招牌設備配置圖.txt"
        If My.Computer.FileSystem.FileExists(idTmpArray) Then
            ' File number 1 is fixed; the file is closed before the second file reuses the same
            ' number.
            FileOpen(1, idTmpArray, Microsoft.VisualBasic.OpenMode.Input)
            Dim idErr As Integer = 0
            Do Until EOF(1)
                ' Clearing Err before the reads makes Err.Number reflect only this record's four
                ' reads.
                Err.Clear()
                Input(1, idUpLayerName)
                Input(1, idUpColor)
                Input(1, idUpLinetype)
                Input(1, idUpValue)
                ' The counter is the record number given in the error message; it equals the text
                ' line only when each record sits on one line.
                idErr = idErr + 1
                ' A read error, empty name, colour 0 or empty linetype aborts the whole routine.
                ' The second file and the reference layers are then skipped, and the file opens in
                ' Notepad for editing.
                If Err.Number <> 0 Or idUpLayerName = "" Or idUpColor = 0 Or idUpLinetype = "" Then
                    MsgBox(idTmpArray & " 檔案不正確。" & vbCrLf & "第 " & idErr & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", idTmpArray)
                    Exit Sub
                Else
                    ' The leading * makes a Like pattern matching any layer ending in the name,
                    ' e.g. 天花招牌設備 matches B_天花招牌設備, B_原天花招牌設備 and P_天花招牌設備; ?, # and [ in a name
                    ' would also act as wildcards.
                    idUpLayerName = "*" & idUpLayerName
                    For Each idLayer In ThisDrawing.Layers
                        '原圖面中每個圖層名稱與檔案中的名稱相同 => 更新新的線型顏色型式
                        If idLayer.Name Like idUpLayerName Then
                            ' The integer is assigned as an AutoCAD colour index, e.g. 1 is red.
                            idLayer.color = idUpColor
                            idLayer.Linetype = idUpLinetype
                            ' The file's flag decides whether each matching layer is shown after
                            ' the earlier blanket switch-off.
                            idLayer.LayerOn = idUpValue
                        End If
                    Next
                End If
            Loop
            FileClose(1)
        Else
            ' A missing file only shows a message and processing continues with the next file.
            MsgBox(idTmpArray & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

        ' Same format and rules as the first file; it is applied second, so for a layer matched by
        ' both files its settings win.
        idTmpArray = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"
        If My.Computer.FileSystem.FileExists(idTmpArray) Then
            FileOpen(1, idTmpArray, Microsoft.VisualBasic.OpenMode.Input)
            Dim idErr As Integer = 0
            Do Until EOF(1)
                Err.Clear()
                Input(1, idUpLayerName)
                Input(1, idUpColor)
                Input(1, idUpLinetype)
                Input(1, idUpValue)
                idErr = idErr + 1
                If Err.Number <> 0 Or idUpLayerName = "" Or idUpColor = 0 Or idUpLinetype = "" Then
                    MsgBox(idTmpArray & " 檔案不正確。" & vbCrLf & "第 " & idErr & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", idTmpArray)
                    Exit Sub
                Else
                    idUpLayerName = "*" & idUpLayerName
                    For Each idLayer In ThisDrawing.Layers
                        '原圖面中每個圖層名稱與檔案中的名稱相同 => 更新新的線型顏色型式
                        If idLayer.Name Like idUpLayerName Then
                            idLayer.color = idUpColor
                            idLayer.Linetype = idUpLinetype
                            idLayer.LayerOn = idUpValue
                        End If
                    Next
                End If
            Loop
            FileClose(1)
        Else
            MsgBox(idTmpArray & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

        '參考設備圖區
        If idDrawPRef = False Then
            idDrawRef.idDrawRefQ() '傢俱
            idDrawRef.idDrawRefE() '衛浴
            idDrawRef.idDrawRefF() '廚具
            idDrawRef.idDrawRefG() '燈具
            idDrawRef.idDrawRefH() '電力
            idDrawRef.idDrawRefI() '給水
        End If

    End Sub

    ''' <summary>
    ''' Draws ceiling sign equipment. It makes sure the HIDDEN linetype exists and recolours the B_
    ''' ceiling layers as background (14 and 11). It then makes a red dashed P_ layer current and,
    ''' if enabled, browses the matching block library.
    ''' </summary>
    Public Sub idDrawP1() '天花招牌設備
        Dim Count As Integer
        Dim idTmpArray As String
        Dim idLayer As Ac.AcadLayer
        On Error Resume Next
        idDrawPShow()
        idTmpArray = ""
        ' Exact, case-sensitive search by name through the loaded linetypes; idTmpArray stays
        ' empty when HIDDEN is not found.
        For Count = 0 To ThisDrawing.Linetypes.Count - 1 Step 1
            If ThisDrawing.Linetypes.Item(Count).Name = "HIDDEN" Then
                idTmpArray = ThisDrawing.Linetypes.Item(Count).Name
            End If
        Next
        If idTmpArray = "" Then
            ' Loads from the given .lin file only when absent, so a linetype already in the
            ' drawing is not loaded again.
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        ' If a layer name is missing, the Item call fails and is skipped, so the colour line acts
        ' on whatever idLayer held before.
        idLayer = ThisDrawing.Layers.Item("B_原天花招牌設備")
        idLayer.color = 14
        ' Clearing idLayer makes a failed lookup of the next layer leave nothing to recolour,
        ' instead of giving the previous layer colour 11.
        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("B_天花招牌設備")
        idLayer.color = 11

        ' The settings below are applied on every call, so rerunning the command returns the P_
        ' layer to red, on, thawed and current.
        idLayer = ThisDrawing.Layers.Add("P_天花招牌設備")
        idLayer.color = 1
        idLayer.Linetype = "HIDDEN"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        ' The three commands are chained in one SendCommand, each ended by vbCr: open
        ' DesignCenter, navigate, then the path to the block folder inside the library drawing.
        If idDrawPDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\P_天花招牌設備.dwg\圖塊" & vbCr)
        End If

    End Sub
    ''' <summary>
    ''' Same pattern as idDrawP1 for the plan sign layers: A_ layers become background colours and a
    ''' continuous red P_ layer becomes current.
    ''' </summary>
    Public Sub idDrawP2() '平面招牌設備
        Dim idLayer As Ac.AcadLayer
        On Error Resume Next
        idDrawPShow()

        ' The idLayer = Nothing reset below serves the same purpose as in idDrawP1, so a missing
        ' A_ layer does not get the other layer's colour.
        idLayer = ThisDrawing.Layers.Item("A_原平面招牌設備")
        idLayer.color = 14
        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("A_平面招牌設備")
        idLayer.color = 11
        idLayer = ThisDrawing.Layers.Add("P_平面招牌設備")
        idLayer.color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawPDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\P_平面招牌設備.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Continuous linetype is built in, so unlike idDrawP1 no linetype is searched for or loaded.
    ''' </summary>
    Public Sub idDrawP3() '招牌開關面板
        Dim idLayer As Ac.AcadLayer
        On Error Resume Next
        idDrawPShow()
        idLayer = ThisDrawing.Layers.Add("P_招牌開關面板")
        idLayer.color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawPDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\P_招牌開關面板.dwg\圖塊" & vbCr)
        End If

    End Sub
    Public Sub idDrawP4() '招牌設備箱
        Dim idLayer As Ac.AcadLayer
        On Error Resume Next
        idDrawPShow()
        idLayer = ThisDrawing.Layers.Add("P_招牌設備箱")
        idLayer.color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawPDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\P_招牌設備箱.dwg\圖塊" & vbCr)
        End If

    End Sub
    ''' <summary>
    ''' Same as idDrawP1 but with a custom linetype named 招牌線管. It comes from the same .lin file,
    ''' and no B_ or A_ layers are recoloured.
    ''' </summary>
    Public Sub idDrawP5() '招牌線管
        Dim Count As Integer
        Dim idTmpArray As String
        Dim idLayer As Ac.AcadLayer
        On Error Resume Next
        idDrawPShow()
        idTmpArray = ""
        For Count = 0 To ThisDrawing.Linetypes.Count - 1 Step 1
            If ThisDrawing.Linetypes.Item(Count).Name = "招牌線管" Then
                idTmpArray = ThisDrawing.Linetypes.Item(Count).Name
            End If
        Next
        If idTmpArray = "" Then
            ' If the .lin file does not define this name, the load error is skipped and the
            ' Linetype assignment below also fails, leaving the layer's earlier linetype.
            ThisDrawing.Linetypes.Load("招牌線管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        idLayer = ThisDrawing.Layers.Add("P_招牌線管")
        idLayer.color = 1
        idLayer.Linetype = "招牌線管"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawPDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\P_招牌線管.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Like idDrawP5, but loads and uses the 其它管線 linetype for the P_其它招牌管線 layer.
    ''' </summary>
    Public Sub idDrawP6() '其它招牌管線
        Dim Count As Integer
        Dim idTmpArray As String
        Dim idLayer As Ac.AcadLayer
        On Error Resume Next
        idDrawPShow()
        idTmpArray = ""
        For Count = 0 To ThisDrawing.Linetypes.Count - 1 Step 1
            If ThisDrawing.Linetypes.Item(Count).Name = "其它管線" Then
                idTmpArray = ThisDrawing.Linetypes.Item(Count).Name
            End If
        Next
        If idTmpArray = "" Then
            ThisDrawing.Linetypes.Load("其它管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        idLayer = ThisDrawing.Layers.Add("P_其它招牌管線")
        idLayer.color = 1
        idLayer.Linetype = "其它管線"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawPDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\P_其它招牌管線.dwg\圖塊" & vbCr)
        End If

    End Sub
    ''' <summary>
    ''' Uses HIDDEN like idDrawP1. Its library drawing has no P_ prefix.
    ''' </summary>
    Public Sub idDrawP7() '樑柱穿孔
        Dim Count As Integer
        Dim idTmpArray As String
        Dim idLayer As Ac.AcadLayer
        On Error Resume Next
        idDrawPShow()
        idTmpArray = ""
        For Count = 0 To ThisDrawing.Linetypes.Count - 1 Step 1
            If ThisDrawing.Linetypes.Item(Count).Name = "HIDDEN" Then
                idTmpArray = ThisDrawing.Linetypes.Item(Count).Name
            End If
        Next
        If idTmpArray = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        idLayer = ThisDrawing.Layers.Add("P_樑柱穿孔")
        idLayer.color = 1
        idLayer.Linetype = "HIDDEN"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawPDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\樑柱穿孔.dwg\圖塊" & vbCr)
        End If

    End Sub
    ''' <summary>
    ''' Continuous layer with no linetype load; the library drawing has no P_ prefix.
    ''' </summary>
    Public Sub idDrawP8() '設備索引
        Dim idLayer As Ac.AcadLayer
        On Error Resume Next
        idDrawPShow()
        idLayer = ThisDrawing.Layers.Add("P_設備索引")
        idLayer.color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawPDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\設備索引.dwg\圖塊" & vbCr)
        End If

    End Sub
    ''' <summary>
    ''' Loads and uses the CENTER linetype for the P_中心線 layer.
    ''' </summary>
    Public Sub idDrawP9() '中  心  線
        Dim Count As Integer
        Dim idTmpArray As String
        Dim idLayer As Ac.AcadLayer
        On Error Resume Next
        idDrawPShow()
        idTmpArray = ""
        For Count = 0 To ThisDrawing.Linetypes.Count - 1 Step 1
            If ThisDrawing.Linetypes.Item(Count).Name = "CENTER" Then
                idTmpArray = ThisDrawing.Linetypes.Item(Count).Name
            End If
        Next
        If idTmpArray = "" Then
            ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        idLayer = ThisDrawing.Layers.Add("P_中心線")
        idLayer.color = 1
        idLayer.Linetype = "CENTER"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawPDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\中心線.dwg\圖塊" & vbCr)
        End If

    End Sub

    ''' <summary>
    ''' Continuous dimension layer that also shows a toolbar.
    ''' </summary>
    Public Sub idDrawP10() '標註尺寸
        Dim idLayer As Ac.AcadLayer
        On Error Resume Next
        idDrawPShow()
        idLayer = ThisDrawing.Layers.Add("P_標註尺寸")
        idLayer.color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        ' Shows the 標註 toolbar with the _s option on every call, whether or not idDrawPDC is set.
        ThisDrawing.SendCommand("_-toolbar 標註 _s" & vbCr)

        If idDrawPDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\標註尺寸.dwg\圖塊" & vbCr)
        End If

    End Sub
    Public Sub idDrawP11() '文字說明
        Dim idLayer As Ac.AcadLayer
        On Error Resume Next
        idDrawPShow()
        idLayer = ThisDrawing.Layers.Add("P_文字說明")
        idLayer.color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawPDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\文字說明.dwg\圖塊" & vbCr)
        End If

    End Sub
    ''' <summary>
    ''' Loads and uses the DIVIDE2 linetype for the P_詳大樣框 layer.
    ''' </summary>
    Public Sub idDrawP12() '詳大樣框
        Dim Count As Integer
        Dim idTmpArray As String
        Dim idLayer As Ac.AcadLayer
        On Error Resume Next
        idDrawPShow()
        idTmpArray = ""
        For Count = 0 To ThisDrawing.Linetypes.Count - 1 Step 1
            If ThisDrawing.Linetypes.Item(Count).Name = "DIVIDE2" Then
                idTmpArray = ThisDrawing.Linetypes.Item(Count).Name
            End If
        Next
        If idTmpArray = "" Then
            ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        idLayer = ThisDrawing.Layers.Add("P_詳大樣框")
        idLayer.color = 1
        idLayer.Linetype = "DIVIDE2"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawPDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\詳大樣框.dwg\圖塊" & vbCr)
        End If

    End Sub
    ''' <summary>
    ''' idDrawP14 makes the same layer current.
    ''' </summary>
    Public Sub idDrawP13() '圖例說明
        Dim idLayer As Ac.AcadLayer
        On Error Resume Next
        idDrawPShow()
        idLayer = ThisDrawing.Layers.Add("P_圖例說明")
        idLayer.color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawPDC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr &
                                    "_adcnavigate" & vbCr &
                                    "C:\室內設計中心\平面圖庫\P_圖例說明.dwg\圖塊" & vbCr)
        End If

    End Sub
    ''' <summary>
    ''' Uses the same P_圖例說明 layer as idDrawP13, but instead of browsing a library it closes
    ''' DesignCenter. It zooms the same way af does, then hands off to idMainCount.idBlocksManage.
    ''' </summary>
    Public Sub idDrawP14() '建立圖例
        Dim idLayer As Ac.AcadLayer
        On Error Resume Next
        idDrawPShow()
        idLayer = ThisDrawing.Layers.Add("P_圖例說明")
        idLayer.color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        '關閉圖庫
        ThisDrawing.SendCommand("_adcclose" & vbCr)

        '執行 ZOOM Extents 指令。
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()

        ' Same 95 percent relative zoom as in af, framing the extents with a small margin.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Acad.Common.AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(Acad.Common.AcRegenType.acActiveViewport)

        ' This call comes after the layer, DesignCenter and zoom steps, so it starts with P_圖例說明
        ' current and the view framed.
        idMainCount.idBlocksManage()
    End Sub

    ''' <summary>
    ''' Clears idDrawPDC so later idDrawP commands skip DesignCenter until af sets it again, then
    ''' closes the palette now.
    ''' </summary>
    Public Sub idDrawPDCoff() '關閉圖庫
        On Error Resume Next
        idDrawPDC = False
        ThisDrawing.SendCommand("_adcclose" & vbCr)
    End Sub

End Module
