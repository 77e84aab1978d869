''' <summary>
''' Builds a popup menu of drawing commands in AutoCAD's first menu group and restyles the drawing's
''' layers from two text files. Main builds the menu once, using idMainD2MenuOK as a guard, and puts
''' four menus on the menu bar. It then applies the layer files through idDrawD2Show and zooms to
''' the drawing. Each menu item sends the name of one of the idDrawD2x/idDrawRef subs as its macro.
''' Each idDrawD2x sub shown reapplies the layer files, makes its own layer current, and, while
''' idDrawD2DC is True, opens DesignCenter at a block library. idDrawD2DCoff clears that flag.
''' </summary>
Module idMainD2
    ''' <summary>
    ''' Evaluated on every access, so it always returns the document that is active at call time.
    ''' </summary>
    Public ReadOnly Property ThisDrawing As Autodesk.AutoCAD.Interop.AcadDocument
        Get
            Return Autodesk.AutoCAD.ApplicationServices.DocumentExtension.GetAcadDocument(Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument)
        End Get
    End Property
    ''' <summary>
    ''' Shared menu objects: idMainD2Menu fills them, and Main later relies on idMenuGroup being
    ''' set.
    ''' </summary>
    Dim idMenuGroup As Autodesk.AutoCAD.Interop.AcadMenuGroup
    Dim idMenu As Autodesk.AutoCAD.Interop.AcadPopupMenu
    Dim idSubMenu As Autodesk.AutoCAD.Interop.AcadPopupMenu
    Dim idSubSubMenu As Autodesk.AutoCAD.Interop.AcadPopupMenu
    Dim idMenuItem As Autodesk.AutoCAD.Interop.AcadPopupMenuItem
    ''' <summary>
    ''' These three are captured once when the module is first initialized, so they keep referring
    ''' to that document even if the user later switches documents.
    ''' </summary>
    Dim idDocument As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
    Dim idEditor As Autodesk.AutoCAD.EditorInput.Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Autodesk.AutoCAD.DatabaseServices.Database = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase
    ''' <summary>
    ''' idMainD2MenuOK stops repeated Main calls from adding the popup menu again; it is set True
    ''' even if building failed. idDrawD2DC starts False, is set True at the end of Main, and is
    ''' cleared by idDrawD2DCoff.
    ''' </summary>
    Dim idMainD2MenuOK As Boolean
    Dim idDrawD2DC As Boolean
    ''' <summary>
    ''' Used as the help string of every menu item added below.
    ''' </summary>
    Private Const idLicenseOrganization As String = "draleLia室內設計師  www.designstudio.example"

    Sub Main()
        ' Any failing step is skipped and execution continues, e.g. if a named menu is not in the
        ' group its insert fails silently and the zoom still runs.
        On Error Resume Next
        If idMainD2MenuOK = False Then
            Call idMainD2Menu()
            idMainD2MenuOK = True
        End If
        ' The menus are looked up by name in idMenuGroup; only the first of these names is created
        ' in this module.
        idMenuGroup.Menus.InsertMenuInMenuBar("牆面材料圖", "")            '在 Menu Bar 上顯示
        idMenuGroup.Menus.InsertMenuInMenuBar("圖紙比列", "")            '在 Menu Bar 上顯示
        idMenuGroup.Menus.InsertMenuInMenuBar("列印出圖", "")            '在 Menu Bar 上顯示
        idMenuGroup.Menus.InsertMenuInMenuBar("計算圖面", "")            '在 Menu Bar 上顯示

        Call idDrawD2Show()
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ' Zooming to extents and then to 0.95 relative leaves a 5% margin around the drawing.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(Autodesk.AutoCAD.Interop.Common.AcRegenType.acActiveViewport)
        ' From here on, layer commands also open DesignCenter until idDrawD2DCoff runs.
        idDrawD2DC = True

    End Sub

    Private Sub idMainD2Menu()
        On Error Resume Next
        ' Always uses the first menu group of the application.
        idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)                '取得此 Autocad 的 Menu Group
        '新增 Popup Menu 於 Menu Group
        idMenu = idMenuGroup.Menus.Add("牆面材料圖")

        ' Index Count+1 appends at the end: on an empty menu this is 1, then 2 for the separator
        ' below, 3 for the next item, and so on. The macro is a sub name followed by Enter.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "牆面材料標示", "idDrawD21" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' Separators are entries too, so they raise Count for the next append.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idDrawD22" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idDrawD23" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idDrawD24" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idDrawD25" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idDrawD26" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "建立圖例", "idDrawD27" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' The submenu keeps its own Count, so its items are numbered from 1 independently of
        ' idMenu.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "參考設備")

        ' The & before a letter marks that letter as the menu item's keyboard accelerator.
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

        ' Back on the top-level menu after the submenu is complete.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' Runs idDrawD2DCoff, which turns off DesignCenter navigation for the layer commands.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "關閉圖庫", "idDrawD2DCoff" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

    End Sub

    Private Sub idDrawD2Show()
        On Error Resume Next
        ' Layers are restyled in model space; every layer is first turned off, so only layers
        ' switched on by the files (plus layer 0) end up visible.
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acModelSpace
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        Dim strLayerName As String, intLayerColor As Integer, strLayerLinetype As String, blnLayerOff As Boolean, idLayers As String
        Dim intCount As Integer

        For Each idLayer In ThisDrawing.Layers
            idLayer.LayerOn = False
        Next

        ' Layer 0 is forced on, thawed, white and continuous, then made current, so a visible
        ' current layer exists even if the files turn everything else off.
        idLayer = ThisDrawing.Layers.Item("0")
        idLayer.Color = 7
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        strLayerName = ""
        strLayerLinetype = ""
        ' Each record holds four Input fields: name, color, linetype and an on flag. For example,
        ' the record ABC,3,DASHED,True turns on every layer whose name ends in ABC, such as
        ' D2_ABC, in color 3 with linetype DASHED.
        idLayers = "C:\室內設計中心\我的圖面\繪圖圖面\D2_牆面材料標示圖.txt"
        If My.Computer.FileSystem.FileExists(idLayers) Then
            ' File number 1 is hard-coded, so every path out of the loop must close it before the
            ' second file reopens the same number.
            FileOpen(1, idLayers, OpenMode.Input)   ' 開啟檔案。
            intCount = 0
            Do While Not EOF(1)
                ' Clearing first makes Err.Number reflect only this record's four Input calls.
                Err.Clear()
                Input(1, strLayerName)
                Input(1, intLayerColor)
                Input(1, strLayerLinetype)
                Input(1, blnLayerOff)
                ' intCount counts records, not text lines, so the third four-field record is
                ' reported as 3.
                intCount = intCount + 1
                ' A read error, an empty name or linetype, or color 0 rejects the file. The file
                ' is then opened in Notepad and the whole sub exits, so the second file is not
                ' applied.
                If Err.Number <> 0 Or strLayerName = "" Or intLayerColor = 0 Or strLayerLinetype = "" Then
                    MsgBox(idLayers & " 檔案不正確。" & vbCrLf & "第 " & intCount & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", vbCritical, "draleLia室內設計師")
                    FileClose(1) ' 關閉檔案。
                    Process.Start("notepad.exe", idLayers)  '使用 記事本 開啟檔案
                    Exit Sub
                End If
                ' The leading * makes the Like match any layer name that ends with the given text.
                strLayerName = "*" & strLayerName

                For Each idLayer In ThisDrawing.Layers
                    If idLayer.Name Like strLayerName Then
                        idLayer.Color = intLayerColor
                        idLayer.Linetype = strLayerLinetype
                        ' The fourth field is assigned to LayerOn as is: True shows matching
                        ' layers, False leaves them off. A later record matching the same layer
                        ' overrides an earlier one.
                        idLayer.LayerOn = blnLayerOff
                    End If
                Next
            Loop
            FileClose(1) ' 關閉檔案。
        Else
            ' A missing first file is reported but does not stop the second file from being
            ' applied.
            MsgBox(idLayers & " 檔案不存在。", vbCritical, "draleLia室內設計師")
        End If

        ' Same format, applied after the first file, so its settings win for any layer that both
        ' files match.
        idLayers = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"
        If My.Computer.FileSystem.FileExists(idLayers) Then
            FileOpen(1, idLayers, OpenMode.Input)   ' 開啟檔案。
            intCount = 0
            Do While Not EOF(1)
                Err.Clear()
                Input(1, strLayerName)
                Input(1, intLayerColor)
                Input(1, strLayerLinetype)
                Input(1, blnLayerOff)
                intCount = intCount + 1
                If Err.Number <> 0 Or strLayerName = "" Or intLayerColor = 0 Or strLayerLinetype = "" Then
                    MsgBox(idLayers & " 檔案不正確。" & vbCrLf & "第 " & intCount & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", vbCritical, "draleLia室內設計師")
                    FileClose(1) ' 關閉檔案。
                    Process.Start("notepad.exe", idLayers)  '使用 記事本 開啟檔案
                    Exit Sub
                End If
                strLayerName = "*" & strLayerName

                For Each idLayer In ThisDrawing.Layers
                    If idLayer.Name Like strLayerName Then
                        idLayer.Color = intLayerColor
                        idLayer.Linetype = strLayerLinetype
                        idLayer.LayerOn = blnLayerOff
                    End If
                Next
            Loop
            FileClose(1) ' 關閉檔案。
        Else
            MsgBox(idLayers & " 檔案不存在。", vbCritical, "draleLia室內設計師")
        End If

    End Sub

    Sub idDrawD21()
        On Error Resume Next
        ' Restyling first turns this command's layer off again if the files leave it off; the
        ' steps below turn it back on.
        Call idDrawD2Show()
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer = ThisDrawing.Layers.Add("D2_牆面材料標示")
        ' Color 1 is set, then the layer is turned on and thawed before it becomes current,
        ' because AutoCAD refuses to make a frozen layer current.
        idLayer.Color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawD2DC = True Then
            ' Opens DesignCenter and navigates it into the block folder of a library drawing, only
            ' while idDrawD2DC is True.
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\D2_牆面材料標示.dwg\圖塊" & vbCr)
        End If
    End Sub
    Sub idDrawD22()
        On Error Resume Next
        Call idDrawD2Show()
        Dim lt As Integer, ltm As String = "", idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        ' Scans loaded linetypes by exact name so that CENTER is loaded from the .lin file only
        ' when absent; assigning an unloaded linetype to the layer fails.
        For lt = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(lt).Name = "CENTER" Then ltm = ThisDrawing.Linetypes.Item(lt).Name
        Next
        If ltm = "" Then ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        idLayer = ThisDrawing.Layers.Add("D2_中心線")
        idLayer.Color = 1
        idLayer.Linetype = "CENTER"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawD2DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\中心線.dwg\圖塊" & vbCr)
        End If
    End Sub
    Sub idDrawD23()
        On Error Resume Next
        Call idDrawD2Show()
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer = ThisDrawing.Layers.Add("D2_標註尺寸")
        idLayer.Color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        ' Shows the toolbar named 標註 through the command-line form of the toolbar command.
        ThisDrawing.SendCommand("_-toolbar 標註 _s" & vbCr)
        If idDrawD2DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\標註尺寸.dwg\圖塊" & vbCr)
        End If
    End Sub
    Sub idDrawD24()
        On Error Resume Next
        Call idDrawD2Show()
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer = ThisDrawing.Layers.Add("D2_文字說明")
        idLayer.Color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawD2DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\文字說明.dwg\圖塊" & vbCr)
        End If
    End Sub
    Sub idDrawD25()
        On Error Resume Next
        Call idDrawD2Show()
        Dim lt As Integer, ltm As String = "", idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        ' Same check-then-load step as idDrawD22, for the DIVIDE2 linetype.
        For lt = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(lt).Name = "DIVIDE2" Then ltm = ThisDrawing.Linetypes.Item(lt).Name
        Next
        If ltm = "" Then ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        idLayer = ThisDrawing.Layers.Add("D2_詳大樣框")
        idLayer.Color = 1
        idLayer.Linetype = "DIVIDE2"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawD2DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\詳大樣框.dwg\圖塊" & vbCr)
        End If
    End Sub
    Sub idDrawD26()
        On Error Resume Next
        Call idDrawD2Show()
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer = ThisDrawing.Layers.Add("D2_圖例說明")
        idLayer.Color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawD2DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\D2_圖例說明.dwg\圖塊" & vbCr)
        End If
    End Sub
    Sub idDrawD27()
        On Error Resume Next
        Call idDrawD2Show()
        ' After making the layer current, this command closes DesignCenter and zooms and
        ' regenerates exactly as Main does, then hands control to idMainCount.idBlocksManage.
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer = ThisDrawing.Layers.Add("D2_圖例說明")
        idLayer.Color = 1
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(Autodesk.AutoCAD.Interop.Common.AcRegenType.acActiveViewport)
        idMainCount.idBlocksManage()
    End Sub
    Sub idDrawD2DCoff()
        On Error Resume Next
        ' Clearing the flag stops layer commands from reopening DesignCenter until Main runs
        ' again; the command below closes any open DesignCenter now.
        idDrawD2DC = False
        ThisDrawing.SendCommand("_adcclose" & vbCr)
    End Sub
End Module
