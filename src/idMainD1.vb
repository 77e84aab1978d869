' Sets up a ceiling-material drawing mode in AutoCAD through COM automation. It adds a pull-down
' menu whose items call this module's public commands by name, and it resets layer visibility from
' two text settings files. Entry point m builds the menu once, applies the layer settings, frames
' the drawing and turns on the DesignCenter flag. Each idDrawD1x command reapplies the same layer
' settings, makes its own layer current and, while the flag is set, opens the block library for
' that layer. idDrawD1DCoff clears the flag so later commands stop opening the library.
Imports System.Math
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry

Module idMainD1

    Private idDocument As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
    Private idEditor As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
    Private idDatabase As Database = HostApplicationServices.WorkingDatabase
    ''' <summary>
    ''' The menu objects are shared module state: idMainD1Menu fills them in, and m then reuses
    ''' idMenuGroup to insert menus into the menu bar.
    ''' </summary>
    Private idMenuGroup As AcadMenuGroup, idMenu As AcadPopupMenu, idSubMenu As AcadPopupMenu, idSubSubMenu As AcadPopupMenu, idMenuItem As AcadPopupMenuItem
    ''' <summary>
    ''' Set to True after the first call to m, so the menu is built only once per session; without
    ''' it, each call would add another copy of every item.
    ''' </summary>
    Private idMainD1MenuOK As Boolean
    Private Const idLicenseOrganization As String = "draleLia室內設計師  www.interior-app.example"
    ''' <summary>
    ''' Shared by all the idDrawD1x commands: set to True by m and to False by idDrawD1DCoff. While
    ''' it is False, the commands set up layers but do not open DesignCenter.
    ''' </summary>
    Private idDrawD1DC As Boolean '圖庫啟動
    Public ReadOnly Property ThisDrawing As AcadDocument
        Get
            ' Read again from the active document on each access, so commands act on whichever
            ' drawing is current when they run.
            ThisDrawing = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.GetAcadDocument
        End Get
    End Property

    Public Sub m()
        On Error Resume Next
        ' Builds the menu only on the first call, then inserts four menus by name into the menu
        ' bar. Under On Error Resume Next, a name that can't be inserted is skipped without a
        ' message.
        If idMainD1MenuOK = False Then Call idMainD1Menu() : idMainD1MenuOK = True
        '新增下拉式功能表 
        idMenuGroup.Menus.InsertMenuInMenuBar("天花材料圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("圖紙比列", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("列印出圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("計算圖面", "")

        ' Resets layer visibility before the view is framed, so the zoom below is based on the
        ' layers left on.
        Call idDrawD1Show()

        ' Closes DesignCenter if it is open, so m starts from a known palette state.
        ThisDrawing.SendCommand("_adcclose" & vbCr)

        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        ' A relative scale of 0.95 after zoom extents leaves about a five percent margin around
        ' the drawing.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(AcRegenType.acActiveViewport)
        ' Only from this point do the idDrawD1x commands open the block library.
        idDrawD1DC = True
    End Sub

    Private Sub idMainD1Menu()
        On Error Resume Next
        ' Uses the first loaded menu group; every menu and item below is added to it.
        idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)
        idMenu = idMenuGroup.Menus.Add("天花材料圖")
        ' An index of Count + 1 places each entry at the end of the menu. The macro is a command
        ' name plus a carriage return, so clicking the item runs the public Sub with that name.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花材料標示", "idDrawD11" & vbCr)
        ' The same help string is used for every item and shows in the status bar when the item is
        ' highlighted.
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idDrawD12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idDrawD13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idDrawD14" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idDrawD15" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idDrawD16" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "建立圖例", "idDrawD17" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' Reference-equipment submenu. The &-marked letters are menu accelerators, and the
        ' separators split the items into groups.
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
        ' Last item: runs idDrawD1DCoff, which stops the other commands from opening DesignCenter.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "關閉圖庫", "idDrawD1DCoff" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
    End Sub

    Private Sub idDrawD1Show()
        On Error Resume Next
        ' Layer changes below apply while model space is active.
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim idLayer As AcadLayer
        ' Turns every layer off first, so only layer 0 and the layers the settings files switch on
        ' stay visible.
        For Each idLayer In ThisDrawing.Layers
            idLayer.LayerOn = False '關閉全部圖層
        Next

        ' Layer 0 is made white, continuous, on, thawed and current. That way the active layer is
        ' always visible, even though the loop above just turned it off.
        idLayer = ThisDrawing.Layers.Item("0")  ' 設定 0 為當前工作層
        idLayer.color = AcColor.acWhite
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        Dim idTempLayer As String, idTempColor As Integer, idTempLinetype As String, idTempLayerOn As Boolean
        idTempLayer = "" : idTempLinetype = ""
        Dim idFileName As String

        idFileName = "C:\室內設計中心\我的圖面\繪圖圖面\D1_天花材料標示圖.txt"
        ' If this file is missing, a message is shown and processing goes on to the second file. A
        ' bad row, however, ends the whole Sub.
        If My.Computer.FileSystem.FileExists(idFileName) Then
            FileOpen(1, idFileName, Microsoft.VisualBasic.OpenMode.Input) '檔案為讀取 開啟檔案
            Dim idLineCurrentRow As Integer = 0
            ' Each record holds four comma-separated fields: layer name, color number, linetype
            ' name and an on/off flag. The row counter counts records, which is what the error
            ' message reports.
            Do Until EOF(1) '如果不是檔案結束
                ' Err is cleared before reading so that Err.Number below reflects only this
                ' record. Under Resume Next, a failed Input leaves the previous value in place.
                Err.Clear() : Input(1, idTempLayer) : Input(1, idTempColor) : Input(1, idTempLinetype) : Input(1, idTempLayerOn)
                idLineCurrentRow += 1 '目前列數
                ' An Integer compared with Nothing is compared with 0, so a color of 0 is rejected
                ' just like a blank one. On a bad row the file is closed and opened in Notepad for
                ' correction, and the second file is not read.
                If Err.Number <> 0 Or idTempLayer = "" Or idTempColor = Nothing Or idTempLinetype = "" Then
                    MsgBox(idFileName & " 檔案不正確。" & vbCrLf & "第 " & idLineCurrentRow & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1) : Process.Start("notepad.exe", idFileName) : Exit Sub '關閉檔案
                End If
                ' The leading * turns the name into a suffix match for Like. For example, a row
                ' for WALL becomes "*WALL", which matches both WALL and A_WALL but not WALL_1. Any
                ' ?, # or [ in the name also acts as a wildcard.
                idTempLayer = "*" & idTempLayer
                ' Every matching layer takes the row's settings. When several rows match the same
                ' layer, the later row wins.
                For Each idLayer In ThisDrawing.Layers
                    If idLayer.Name Like idTempLayer Then '是否有符合的名稱
                        idLayer.color = idTempColor : idLayer.Linetype = idTempLinetype : idLayer.LayerOn = idTempLayerOn
                    End If
                Next
            Loop
            FileClose(1) '關閉檔案
        Else
            MsgBox(idFileName & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

        ' Applied after the first file with the same rules, so on layers matched by both files,
        ' this file's settings win.
        idFileName = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"
        If My.Computer.FileSystem.FileExists(idFileName) Then
            FileOpen(1, idFileName, Microsoft.VisualBasic.OpenMode.Input) '檔案為讀取 開啟檔案
            Dim idLineCurrentRow As Integer = 0
            Do Until EOF(1) '如果不是檔案結束
                Err.Clear() : Input(1, idTempLayer) : Input(1, idTempColor) : Input(1, idTempLinetype) : Input(1, idTempLayerOn)
                idLineCurrentRow += 1 '目前列數
                If Err.Number <> 0 Or idTempLayer = "" Or idTempColor = Nothing Or idTempLinetype = "" Then
                    MsgBox(idFileName & " 檔案不正確。" & vbCrLf & "第 " & idLineCurrentRow & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1) : Process.Start("notepad.exe", idFileName) : Exit Sub '關閉檔案
                End If
                idTempLayer = "*" & idTempLayer
                For Each idLayer In ThisDrawing.Layers
                    If idLayer.Name Like idTempLayer Then '是否有符合的名稱
                        idLayer.color = idTempColor : idLayer.Linetype = idTempLinetype : idLayer.LayerOn = idTempLayerOn
                    End If
                Next
            Loop
            FileClose(1) '關閉檔案
        Else
            MsgBox(idFileName & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If
    End Sub

    Public Sub idDrawD11()
        On Error Resume Next
        ' Layer visibility is reset before each command, so switching commands hides the layers
        ' that the previous command turned on.
        idDrawD1Show()

        Dim idLayer1 As AcadLayer
        ' The layer is then given red color and a continuous linetype, turned on, thawed and made
        ' current, so new objects go on it.
        idLayer1 = ThisDrawing.Layers.Add("D1_天花材料標示")
        idLayer1.color = AcColor.acRed
        idLayer1.Linetype = "CONTINUOUS"
        idLayer1.LayerOn = True
        idLayer1.Freeze = False
        ThisDrawing.ActiveLayer = idLayer1

        '顯示圖庫
        If idDrawD1DC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\D1_天花材料標示.dwg\圖塊" & vbCr)
    End Sub

    Public Sub idDrawD12()
        On Error Resume Next
        idDrawD1Show()
        '線型設定 依設定檔案載入線型
        Dim idField As Integer
        Dim ltName As String : ltName = ""
        ' Looks for the CENTER linetype in the drawing. It is loaded from the .lin file only if
        ' absent, because the layer's Linetype assignment below needs it to exist.
        For idField = 0 To ThisDrawing.Linetypes.Count - 1 '共有幾筆資料
            If ThisDrawing.Linetypes.Item(idField).Name = "CENTER" Then ltName = ThisDrawing.Linetypes.Item(idField).Name
        Next
        ' The name check uses case-sensitive equality.
        If ltName = "" Then ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")

        '圖層設定
        Dim idLayer1 As AcadLayer
        idLayer1 = ThisDrawing.Layers.Add("D1_中心線")
        idLayer1.color = AcColor.acRed
        idLayer1.Linetype = "CENTER"
        idLayer1.LayerOn = True
        idLayer1.Freeze = False
        ThisDrawing.ActiveLayer = idLayer1
        '顯示圖庫
        If idDrawD1DC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\中心線.dwg\圖塊" & vbCr)
    End Sub

    Public Sub idDrawD13()
        On Error Resume Next
        idDrawD1Show()
        Dim idLayer1 As AcadLayer
        idLayer1 = ThisDrawing.Layers.Add("D1_標註尺寸")
        idLayer1.color = AcColor.acRed
        idLayer1.Linetype = "CONTINUOUS"
        idLayer1.LayerOn = True
        idLayer1.Freeze = False
        ThisDrawing.ActiveLayer = idLayer1
        '顯示標註工具列
        ThisDrawing.SendCommand("_-toolbar 標註 _s" & vbCr)
        '顯示圖庫
        If idDrawD1DC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\標註尺寸.dwg\圖塊" & vbCr)
    End Sub

    Public Sub idDrawD14()
        On Error Resume Next
        idDrawD1Show()
        Dim idLayer1 As AcadLayer
        idLayer1 = ThisDrawing.Layers.Add("D1_文字說明")
        idLayer1.color = AcColor.acRed
        idLayer1.Linetype = "CONTINUOUS"
        idLayer1.LayerOn = True
        idLayer1.Freeze = False
        ThisDrawing.ActiveLayer = idLayer1
        '顯示圖庫
        If idDrawD1DC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\文字說明.dwg\圖塊" & vbCr)
    End Sub

    Public Sub idDrawD15()
        On Error Resume Next
        idDrawD1Show()
        '線型設定 依設定檔案載入線型
        Dim idField As Integer
        Dim ltName As String : ltName = ""
        ' Same check-then-load step as idDrawD12, here for DIVIDE2, which the layer below uses.
        For idField = 0 To ThisDrawing.Linetypes.Count - 1 '共有幾筆資料
            If ThisDrawing.Linetypes.Item(idField).Name = "DIVIDE2" Then ltName = ThisDrawing.Linetypes.Item(idField).Name
        Next
        If ltName = "" Then ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")

        Dim idLayer1 As AcadLayer
        idLayer1 = ThisDrawing.Layers.Add("D1_詳大樣框")
        idLayer1.color = AcColor.acRed
        idLayer1.Linetype = "DIVIDE2"
        idLayer1.LayerOn = True
        idLayer1.Freeze = False
        ThisDrawing.ActiveLayer = idLayer1
        '顯示圖庫
        If idDrawD1DC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\詳大樣框.dwg\圖塊" & vbCr)
    End Sub

    Public Sub idDrawD16()
        On Error Resume Next
        idDrawD1Show()
        Dim idLayer1 As AcadLayer
        idLayer1 = ThisDrawing.Layers.Add("D1_圖例說明")
        idLayer1.color = AcColor.acRed
        idLayer1.Linetype = "CONTINUOUS"
        idLayer1.LayerOn = True
        idLayer1.Freeze = False
        ThisDrawing.ActiveLayer = idLayer1
        '顯示圖庫
        If idDrawD1DC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\D1_圖例說明.dwg\圖塊" & vbCr)
    End Sub

    Public Sub idDrawD17()
        On Error Resume Next
        idDrawD1Show()
        Dim idLayer1 As AcadLayer
        idLayer1 = ThisDrawing.Layers.Add("D1_圖例說明")
        idLayer1.color = AcColor.acRed
        idLayer1.Linetype = "CONTINUOUS"
        idLayer1.LayerOn = True
        idLayer1.Freeze = False
        ThisDrawing.ActiveLayer = idLayer1
        '排列圖塊
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(AcRegenType.acActiveViewport)
        ' Called last, after the zoom and regen, so it sees the freshly framed view.
        Global.draleLia.idMainCount.idBlocksManage()
    End Sub

    Public Sub idDrawD1DCoff()
        On Error Resume Next
        ' Only m sets this back to True, so the library stays closed for later commands until m
        ' runs again.
        idDrawD1DC = False
        ThisDrawing.SendCommand("_adcclose" & vbCr)
    End Sub
End Module
