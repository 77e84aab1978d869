' Builds and drives an AutoCAD drawing mode for electrical equipment, with a pull-down menu, a
' layer setup routine and one command per equipment type. The entry routine x creates the menu
' once, flips a reference flag, puts the menus on the menu bar, runs idDrawHShow and then closes
' DesignCenter and zooms. idDrawHShow turns every layer off and then turns back on and styles the
' layers listed in two text files. When the reference flag is False it also calls the idDrawRef
' routines. Each idDrawH command reruns that setup and makes its own H_ layer current. While
' idDrawHDC is True, it also opens DesignCenter on the matching block library; idDrawHDCoff clears
' that flag.
Imports Autodesk.AutoCAD.ApplicationServices.Core.Application
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.EditorInput
Imports acadApp = Autodesk.AutoCAD.ApplicationServices.Application
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Module idMainH

    Private idDocument As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
    Private idEditor As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
    Private idDatabase As Database = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase


    ''' <summary>
    ''' Looks up the COM AcadDocument of the active document on every read instead of caching it, so
    ''' callers always work on whichever drawing is active at the moment.
    ''' </summary>
    Public ReadOnly Property ThisDrawing() As AcadDocument
        Get
            Return Autodesk.AutoCAD.ApplicationServices.DocumentExtension.GetAcadDocument(Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument)
        End Get
    End Property

    ''' <summary>
    ''' Menu objects are shared fields because idMainHMenu fills them and x later uses idMenuGroup
    ''' to place the menus on the menu bar.
    ''' </summary>
    Dim idMenuGroup As AcadMenuGroup
    Dim idMenu As AcadPopupMenu
    Dim idSubMenu As AcadPopupMenu
    Dim idSubSubMenu As AcadPopupMenu
    Dim idMenuItem As AcadPopupMenuItem
    ''' <summary>
    ''' Set only after idMainHMenu has run, so the menu is added to the menu group at most once per
    ''' session.
    ''' </summary>
    Dim idMainHMenuOK As Boolean
    ''' <summary>
    ''' idDrawHRef is flipped on each call to x and decides whether idDrawHShow loads the reference
    ''' drawings. idDrawHDC decides whether the item commands open DesignCenter; x sets it and
    ''' idDrawHDCoff clears it.
    ''' </summary>
    Dim idDrawHRef, idDrawHDC As Boolean
    ''' <summary>
    ''' Assigned as the HelpString of each menu item (separators get none), so it shows on the
    ''' status line when the user points at an item.
    ''' </summary>
    Const idLicenseOrganization As String = "draleLia室內設計師  www.interior-studio.example"

    Public Sub x()
        '[說明] H電力設備
        On Error Resume Next
        '[主　程式]
        If idMainHMenuOK = False Then
            idMainHMenu()
            idMainHMenuOK = True
        End If
        ' Toggle: starting from False, the first call makes it True, so idDrawHShow skips the
        ' idDrawRef calls. The second call makes it False again, and they run. Running x
        ' repeatedly alternates between with and without reference drawings.
        If idDrawHRef = False Then
            idDrawHRef = True
        Else
            idDrawHRef = False
        End If
        ' Looks up the menus of idMenuGroup by name and places them on the menu bar. Because of On
        ' Error Resume Next, a name that cannot be inserted does not stop the routine.
        idMenuGroup.Menus.InsertMenuInMenuBar("電力設備圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("圖紙比列", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("列印出圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("計算圖面", "")
        idDrawHShow()

        ' Closes any open DesignCenter palette before the view is reset.
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        acadApp.AcadApplication.ZoomExtents()
        ' After zoom extents, a relative scale of 0.95 shrinks the view by 5 percent, which leaves
        ' a margin around the drawing.
        acadApp.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(AcRegenType.acActiveViewport)
        ' Set last, so the item commands open DesignCenter from now on, until idDrawHDCoff clears
        ' the flag.
        idDrawHDC = True
    End Sub

    Private Sub idMainHMenu()
        On Error Resume Next
        '[說明] 通用目錄
        idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)
        idMenu = idMenuGroup.Menus.Add("電力設備圖")

        '天花電力設備
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花電力設備", "idDrawH1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' Separators are added through the same index scheme and need no HelpString.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '平面電力設備
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "平面電力設備", "idDrawH2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '電力插座面板
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "電力插座面板", "idDrawH3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '弱電插座面板
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "弱電插座面板", "idDrawH4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '電力箱
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "電力箱", "idDrawH5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '電氣箱
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "電氣箱", "idDrawH6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '接線箱
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "接線箱", "idDrawH7" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '接線盒
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "接線盒", "idDrawH8" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '電線管
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "電線管", "idDrawH9" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '其它電力管線
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "其它電力管線", "idDrawH10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '樑柱穿孔
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "樑柱穿孔", "idDrawH11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '設備索引
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "設備索引", "idDrawH12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '中  心  線
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idDrawH13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '標註尺寸
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idDrawH14" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '文字說明
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idDrawH15" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '詳大樣框
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idDrawH16" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '圖例說明
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idDrawH17" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '建立圖例
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "建立圖例", "idDrawH18" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' The submenu collects reference commands; the &letter in each label makes that letter its
        ' keyboard accelerator.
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
        '關閉圖庫
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "關閉圖庫", "idDrawHDCoff" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
    End Sub

    ''' <summary>
    ''' Resets the display for this mode: model space, all layers off, layer 0 restored, then layers
    ''' styled from two text files. Every idDrawH command calls it first, so any layer changes the
    ''' user made by hand are overwritten each time.
    ''' </summary>
    Private Sub idDrawHShow()
        '開啟作業系統，調整作業環境，包括線色及圖層
        On Error Resume Next
        ' Forces model space so the layer work and inserted blocks apply to the model, not a
        ' layout.
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        '關閉所有圖層顯示
        Dim idLayer As AcadLayer
        ' Turns every layer off first. Only layers named in the files below with the on flag set,
        ' plus layer 0, end up visible.
        For Each idLayer In ThisDrawing.Layers
            idLayer.LayerOn = False
        Next
        '有需要時重設開啟圖層
        idLayer = ThisDrawing.Layers.Item("0")
        ' Layer 0 is reset and thawed before it becomes current, because a frozen layer cannot be
        ' the active layer.
        idLayer.color = 7
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        '建立所需圖層
        Dim idLayName As String = ""
        Dim idColor As Integer
        Dim idLinetype As String = ""
        Dim idOnOff As Boolean
        ' Each record holds four comma-separated fields read in order: layer name, color index,
        ' linetype name and on/off flag.
        Dim FilName As String = "C:\室內設計中心\我的圖面\繪圖圖面\H_電力設備配置圖.txt"
        If My.Computer.FileSystem.FileExists(FilName) Then
            ' Uses file number 1; it is closed before the second file reuses the same number.
            FileOpen(1, FilName, Microsoft.VisualBasic.OpenMode.Input)
            Dim iCount As Integer = 0
            Do Until EOF(1)
                Err.Clear()
                Input(1, idLayName)
                Input(1, idColor)
                Input(1, idLinetype)
                Input(1, idOnOff)
                ' iCount counts records, so with one record per line it matches the line number
                ' given in the message.
                iCount = iCount + 1
                ' A read error, an empty name or linetype, or color 0 rejects the file. The
                ' routine closes the file, opens it in Notepad for correction and exits, which
                ' also skips the second file and the reference loading.
                If Err.Number <> 0 Or idLayName = "" Or idColor = 0 Or idLinetype = "" Then
                    MsgBox(FilName & " 檔案不正確。" & vbCrLf & _
                    "第 " & iCount & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", FilName)
                    Exit Sub
                End If
                ' The leading wildcard makes Like match any layer ending in the given name. For
                ' example, "電線管" becomes "*電線管", which matches both "H_電線管" and "電線管" itself, so
                ' one record styles that layer across all prefixes.
                idLayName = "*" & idLayName
                For Each idLayer In ThisDrawing.Layers
                    If idLayer.Name Like idLayName Then
                        idLayer.color = idColor
                        idLayer.Linetype = idLinetype
                        ' Layers the file matches take the file's on/off flag. Every other layer
                        ' stays off from the loop above.
                        idLayer.LayerOn = idOnOff
                    End If
                Next
            Loop
            FileClose(1)
        Else
            MsgBox(FilName & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If
        '平立面圖層比對
        FilName = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"
        If My.Computer.FileSystem.FileExists(FilName) Then
            FileOpen(1, FilName, Microsoft.VisualBasic.OpenMode.Input)
            Dim iCount As Integer = 0
            Do Until EOF(1)
                Err.Clear()
                Input(1, idLayName)
                Input(1, idColor)
                Input(1, idLinetype)
                Input(1, idOnOff)
                iCount = iCount + 1
                If Err.Number <> 0 Or idLayName = "" Or idColor = 0 Or idLinetype = "" Then
                    MsgBox(FilName & " 檔案不正確。" & vbCrLf & _
                    "第 " & iCount & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", FilName)
                    Exit Sub
                End If
                idLayName = "*" & idLayName
                For Each idLayer In ThisDrawing.Layers
                    If idLayer.Name Like idLayName Then
                        idLayer.color = idColor
                        idLayer.Linetype = idLinetype
                        idLayer.LayerOn = idOnOff
                    End If
                Next
            Loop
            FileClose(1)
        Else
            MsgBox(FilName & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If
        ' Reference drawings are loaded only while the flag toggled in x is False.
        If idDrawHRef = False Then
            idDrawRefQ()
            idDrawRefE()
            idDrawRefF()
            idDrawRefG()
            idDrawRefI()
        End If

    End Sub

    '匯入圖庫
    Sub idDrawH1()
        '天花電力設備
        On Error Resume Next
        ' Rebuilds the layer display before creating this command's layer, so the setup always
        ' starts from the file-driven state.
        idDrawHShow()
        Dim idCount As Integer
        Dim idLinetype As String = ""
        ' Scans the loaded linetypes by name, because assigning a linetype to a layer needs it to
        ' be present in the drawing.
        For idCount = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idCount).Name = "HIDDEN" Then idLinetype = ThisDrawing.Linetypes.Item(idCount).Name
        Next
        ' Loaded from the .lin file only when the scan found nothing, which avoids loading the
        ' same linetype twice.
        If idLinetype = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim idLayer As AcadLayer
        ' The two existing reference layers get color indexes 14 and 11 so they differ from the
        ' new H_ layer at index 1. On Error Resume Next lets the routine go on when either layer
        ' is absent.
        idLayer = ThisDrawing.Layers.Item("B_原天花電力設備")
        idLayer.color = 14
        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("B_天花電力設備")
        idLayer.color = 11
        ' Adds the working layer for this equipment type; every object drawn next goes on it once
        ' it is made current.
        idLayer = ThisDrawing.Layers.Add("H_天花電力設備")
        idLayer.color = 1
        idLayer.Linetype = "HIDDEN"
        idLayer.LayerOn = True
        ' The layer is thawed before it becomes current, since a frozen layer cannot be the active
        ' layer.
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        ' Opens DesignCenter and navigates to the block node of the matching library drawing, so
        ' the user can drag symbols in. This happens only while x has enabled it and idDrawHDCoff
        ' has not disabled it.
        If idDrawHDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\H_天花電力設備.dwg\圖塊" & vbCr)
    End Sub
    Sub idDrawH2()
        '平面電力設備
        On Error Resume Next
        idDrawHShow()
        Dim idLayer As AcadLayer
        ' Same recoloring pattern as idDrawH1, applied to the plan layers instead of the ceiling
        ' layers.
        idLayer = ThisDrawing.Layers.Item("A_原平面電力設備")
        idLayer.color = 14
        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("A_平面電力設備")
        idLayer.color = 11
        idLayer = ThisDrawing.Layers.Add("H_平面電力設備")
        idLayer.color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawHDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\H_平面電力設備.dwg\圖塊" & vbCr)
    End Sub
    Sub idDrawH3()
        '電力插座面板
        On Error Resume Next
        idDrawHShow()
        Dim idLayer As AcadLayer
        ' No reference layers are recolored here; only the working layer is created, with a
        ' continuous linetype.
        idLayer = ThisDrawing.Layers.Add("H_電力插座面板")
        idLayer.color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawHDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\H_電力插座面板.dwg\圖塊" & vbCr)
    End Sub
    Sub idDrawH4()
        '弱電插座面板
        On Error Resume Next
        idDrawHShow()
        Dim idLayer As AcadLayer
        idLayer = ThisDrawing.Layers.Add("H_弱電插座面板")
        idLayer.color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawHDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\H_弱電插座面板.dwg\圖塊" & vbCr)
    End Sub
    Sub idDrawH5()
        '電力箱
        On Error Resume Next
        idDrawHShow()
        Dim idLayer As AcadLayer
        ' Recolors the pair of reference layers that use the 0_ prefix before the H_電力箱 layer is
        ' created.
        idLayer = ThisDrawing.Layers.Item("0_原電力箱")
        idLayer.color = 14
        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("0_電力箱")
        idLayer.color = 11
        idLayer = ThisDrawing.Layers.Add("H_電力箱")
        idLayer.color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawHDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\H_電力箱.dwg\圖塊" & vbCr)
    End Sub
    Sub idDrawH6()
        '電氣箱
        On Error Resume Next
        idDrawHShow()
        Dim idLayer As AcadLayer
        ' Same pairing as idDrawH5, applied to the 0_電氣箱 layers.
        idLayer = ThisDrawing.Layers.Item("0_原電氣箱")
        idLayer.color = 14
        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("0_電氣箱")
        idLayer.color = 11
        idLayer = ThisDrawing.Layers.Add("H_電氣箱")
        idLayer.color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawHDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\H_電氣箱.dwg\圖塊" & vbCr)
    End Sub
    Sub idDrawH7()
        '接線箱
        On Error Resume Next
        idDrawHShow()
        Dim idLayer As AcadLayer
        idLayer = ThisDrawing.Layers.Add("H_接線箱")
        idLayer.color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawHDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\H_接線箱.dwg\圖塊" & vbCr)
    End Sub
    Sub idDrawH8()
        '接線盒
        On Error Resume Next
        idDrawHShow()
        Dim idLayer As AcadLayer
        idLayer = ThisDrawing.Layers.Add("H_接線盒")
        idLayer.color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawHDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\H_接線盒.dwg\圖塊" & vbCr)
    End Sub
    Sub idDrawH9()
        '電線管
        On Error Resume Next
        idDrawHShow()
        Dim idCount As Integer
        Dim idLinetype As String = ""
        ' Checks for a linetype named 電線管, which must exist in the .lin file given below for the
        ' load and the later assignment to succeed.
        For idCount = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idCount).Name = "電線管" Then idLinetype = ThisDrawing.Linetypes.Item(idCount).Name
        Next
        If idLinetype = "" Then ThisDrawing.Linetypes.Load("電線管", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim idLayer As AcadLayer
        idLayer = ThisDrawing.Layers.Add("H_電線管")
        idLayer.color = 1
        idLayer.Linetype = "電線管"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawHDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\H_電線管.dwg\圖塊" & vbCr)
    End Sub
    Sub idDrawH10()
        '其它電力管線
        On Error Resume Next
        idDrawHShow()
        Dim idCount As Integer
        Dim idLinetype As String = ""
        ' Linetype 其它管線 goes through the same check-then-load step before the layer uses it.
        For idCount = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idCount).Name = "其它管線" Then idLinetype = ThisDrawing.Linetypes.Item(idCount).Name
        Next
        If idLinetype = "" Then ThisDrawing.Linetypes.Load("其它管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim idLayer As AcadLayer
        idLayer = ThisDrawing.Layers.Add("H_其它電力管線")
        idLayer.color = 1
        idLayer.Linetype = "其它管線"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawHDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\H_其它電力管線.dwg\圖塊" & vbCr)
    End Sub
    Sub idDrawH11()
        '樑柱穿孔
        On Error Resume Next
        idDrawHShow()
        Dim idCount As Integer
        Dim idLinetype As String = ""
        ' Reuses the HIDDEN linetype check from idDrawH1. The library path below has no H_ prefix,
        ' unlike most of the other commands.
        For idCount = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idCount).Name = "HIDDEN" Then idLinetype = ThisDrawing.Linetypes.Item(idCount).Name
        Next
        If idLinetype = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim idLayer As AcadLayer
        idLayer = ThisDrawing.Layers.Add("H_樑柱穿孔")
        idLayer.color = 1
        idLayer.Linetype = "HIDDEN"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawHDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\樑柱穿孔.dwg\圖塊" & vbCr)
    End Sub
    Sub idDrawH12()
        '設備索引
        On Error Resume Next
        idDrawHShow()
        Dim idLayer As AcadLayer
        idLayer = ThisDrawing.Layers.Add("H_設備索引")
        idLayer.color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawHDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\設備索引.dwg\圖塊" & vbCr)
    End Sub
    Sub idDrawH13()
        '中心線
        On Error Resume Next
        idDrawHShow()
        Dim idCount As Integer
        Dim idLinetype As String = ""
        For idCount = 0 To ThisDrawing.Linetypes.Count - 1
            ' CENTER is checked and loaded in the same way before it is assigned to H_中心線.
            If ThisDrawing.Linetypes.Item(idCount).Name = "CENTER" Then idLinetype = ThisDrawing.Linetypes.Item(idCount).Name
        Next
        If idLinetype = "" Then ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim idLayer As AcadLayer
        idLayer = ThisDrawing.Layers.Add("H_中心線")
        idLayer.color = 1
        idLayer.Linetype = "CENTER"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawHDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\中心線.dwg\圖塊" & vbCr)
    End Sub
    Sub idDrawH14()
        '標註尺寸
        On Error Resume Next
        idDrawHShow()
        Dim idLayer As AcadLayer
        idLayer = ThisDrawing.Layers.Add("H_標註尺寸")
        idLayer.color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        ' Shows the toolbar named 標註 through the command-line form of TOOLBAR, before DesignCenter
        ' is opened.
        ThisDrawing.SendCommand("_-toolbar 標註 _s" & vbCr)
        If idDrawHDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\標註尺寸.dwg\圖塊" & vbCr)
    End Sub
    Sub idDrawH15()
        '文字說明
        On Error Resume Next
        idDrawHShow()
        Dim idLayer As AcadLayer
        idLayer = ThisDrawing.Layers.Add("H_文字說明")
        idLayer.color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawHDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\文字說明.dwg\圖塊" & vbCr)
    End Sub
    Sub idDrawH16()
        '詳大樣框
        On Error Resume Next
        idDrawHShow()
        Dim idCount As Integer
        Dim idLinetype As String = ""
        For idCount = 0 To ThisDrawing.Linetypes.Count - 1
            ' DIVIDE2 is checked and loaded in the same way before it is assigned to the
            ' detail-frame layer.
            If ThisDrawing.Linetypes.Item(idCount).Name = "DIVIDE2" Then idLinetype = ThisDrawing.Linetypes.Item(idCount).Name
        Next
        If idLinetype = "" Then ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim idLayer As AcadLayer
        '詳大樣框
        idLayer = ThisDrawing.Layers.Add("H_詳大樣框")
        idLayer.color = 1
        idLayer.Linetype = "DIVIDE2"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawHDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\詳大樣框.dwg\圖塊" & vbCr)
    End Sub
    Sub idDrawH17()
        '圖例說明
        On Error Resume Next
        idDrawHShow()
        Dim idLayer As AcadLayer
        idLayer = ThisDrawing.Layers.Add("H_圖例說明")
        idLayer.color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawHDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\H_圖例說明.dwg\圖塊" & vbCr)
    End Sub
    Sub idDrawH18()
        '建立圖例
        On Error Resume Next
        idDrawHShow()
        Dim idLayer As AcadLayer
        ' Uses the same layer as idDrawH17, so legend entries and the built legend share one
        ' layer.
        idLayer = ThisDrawing.Layers.Add("H_圖例說明")
        idLayer.color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        ' Closes DesignCenter instead of opening it, and refits the view like x before handing off
        ' to idMainCount.idBlocksManage.
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        acadApp.AcadApplication.ZoomExtents()
        acadApp.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(AcRegenType.acActiveViewport)
        idMainCount.idBlocksManage()
    End Sub
    '關閉圖庫
    Sub idDrawHDCoff()
        On Error Resume Next
        ' Cleared before closing, so the following idDrawH commands set up layers without
        ' reopening DesignCenter until x runs again.
        idDrawHDC = False
        ThisDrawing.SendCommand("_adcclose" & vbCr)
    End Sub

End Module
