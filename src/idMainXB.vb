' Sets up a ceiling-demolition drawing mode inside AutoCAD through the COM interop API. The entry
' routine `am` builds a popup menu once and puts it on the menu bar. Each menu command first
' resets layer visibility from plain-text layer tables, then creates or reuses a target layer,
' makes it current and, when enabled, points DesignCenter at a matching library. The shared flag
' `idDrawXBDC` decides whether those commands open DesignCenter. `am` sets it and `idDrawXBDCoff`
' clears it. The menu objects are module-level, so the menu is built only on the first `am` call
' in a session.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Module idMainXB
    ''' <summary>
    ''' These three fields are set once, when the module is first initialized. They are not
    ''' refreshed when the user switches documents.
    ''' </summary>
    Dim idDocument As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
    Dim idEditor As Autodesk.AutoCAD.EditorInput.Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Autodesk.AutoCAD.DatabaseServices.Database = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase
    ''' <summary>
    ''' Every menu item gets this text as its HelpString, so it is what shows while the item is
    ''' highlighted.
    ''' </summary>
    Private Const idLicenseOrganization As String = "draleLia室內設計師  www.interior-cad.example"

    Dim idMenuGroup As AcadMenuGroup
    Dim idMenu As AcadPopupMenu
    Dim idSubMenu As AcadPopupMenu
    Dim idSubSubMenu As AcadPopupMenu
    Dim idMenuItem As AcadPopupMenuItem
    ''' <summary>
    ''' True once `idMainXBMenu` has run. This stops `am` from adding a second copy of the popup to
    ''' the same menu group.
    ''' </summary>
    Dim idMainXBMenuOK As Boolean
    ''' <summary>
    ''' Gates the DesignCenter navigation at the end of each drawing command. `am` sets it True and
    ''' `idDrawXBDCoff` sets it False.
    ''' </summary>
    Dim idDrawXBDC As Boolean

    Public ReadOnly Property ThisDrawing As AcadDocument
        Get
            ' Reads the active document again on every access. A call made after the user switches
            ' drawings therefore acts on the new drawing, unlike the cached fields above.
            Return CType(Autodesk.AutoCAD.ApplicationServices.DocumentExtension.GetAcadDocument(Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument), AcadDocument)
        End Get
    End Property

    Public Sub am()
        ' Under Resume Next any failing step, such as a menu name missing from the group, is
        ' skipped silently and the rest still runs.
        On Error Resume Next
        If idMainXBMenuOK = False Then
            idMainXBMenu()
            idMainXBMenuOK = True
        End If
        ' Each call finds a popup by name in `idMenuGroup` and places it on the menu bar. Only the
        ' first of the four is created in this module.
        idMenuGroup.menus.InsertMenuInMenuBar("天花拆除圖", "")
        idMenuGroup.menus.InsertMenuInMenuBar("圖紙比列", "")
        idMenuGroup.menus.InsertMenuInMenuBar("列印出圖", "")
        idMenuGroup.menus.InsertMenuInMenuBar("計算圖面", "")
        ' Layers are reset before zooming, so the extents zoom below only frames the layers left
        ' on.
        idDrawXBShow()
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ' Zooming to extents and then to 0.95 relative leaves about a 5% margin around the visible
        ' geometry.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(AcRegenType.acActiveViewport)
        ' Set at the end, so every drawing command run after this opens DesignCenter on its
        ' library.
        idDrawXBDC = True
    End Sub

    Private Sub idMainXBMenu()
        On Error Resume Next
        ' Uses the first loaded menu group as the owner of the new popup. `am` relies on this same
        ' object when inserting menus into the menu bar.
        idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)
        idMenu = idMenuGroup.menus.Add("天花拆除圖")

        ' Passing `Count + 1` as the index appends each entry after those already present. The two
        ' `Chr(3)` characters act as Ctrl+C twice, cancelling any running command before `_xref`
        ' starts.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "選擇設計平面圖...", Chr(3) & Chr(3) & "_xref" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' Each macro is the command name plus a carriage return, so choosing the item runs that
        ' command at the command line.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "拆除區域框示", "idDrawXB1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' The seven fill choices below share one layer setup routine pattern. Only the fill layer
        ' name differs between them.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "拆除區域塗示")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "1. 純黑色", "idDrawXB2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "2. 暗灰階", "idDrawXB3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "3. 深灰階", "idDrawXB4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "4. 中灰階", "idDrawXB5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "5. 淺灰階", "idDrawXB6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "6. 淡灰階", "idDrawXB7" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "7. 純白色", "idDrawXB8" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idDrawXB9" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idDrawXB10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idDrawXB11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idDrawXB12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idDrawXB13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "建立圖例", "idDrawXB14" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "參考設備")
        ' The `&` before the letter makes that letter the item's keyboard mnemonic in the submenu.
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
        ' Leads to `idDrawXBDCoff`, which stops later commands from reopening DesignCenter.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "關閉圖庫", "idDrawXBDCoff" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
    End Sub

    Private Sub idDrawXBShow()
        On Error Resume Next
        ' Layer changes and the current layer apply to model space.
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim tLayerObj As AcadLayer
        ' Turns every layer off first. Only layer 0 and the layers the tables switch back on stay
        ' visible.
        For Each tLayerObj In ThisDrawing.Layers
            tLayerObj.LayerOn = False
        Next
        ' Layer 0 is forced on, thawed, white and continuous and made current. A layer that is off
        ' or frozen cannot usefully be current, so this gives the user a valid layer even if both
        ' tables are missing.
        tLayerObj = ThisDrawing.Layers.Item("0")
        tLayerObj.color = AcColor.acWhite
        tLayerObj.Linetype = "CONTINUOUS"
        tLayerObj.LayerOn = True
        tLayerObj.Freeze = False
        ThisDrawing.ActiveLayer = tLayerObj

        Dim tLayerName As String = "", tColor As Integer, tLineType As String = "", tLayerOn As Boolean
        Dim tFileName As String, i As Integer

        ' The record format is four fields, read with `Input`: layer-name pattern, color number,
        ' linetype name and on flag. For example, the record `XB_*,1,CONTINUOUS,True` turns on
        ' every layer whose name starts with `XB_` and makes it red and continuous.
        tFileName = "C:\室內設計中心\我的圖面\繪圖圖面\XB_原有天花拆除圖.txt"
        If My.Computer.FileSystem.FileExists(tFileName) Then
            FileOpen(1, tFileName, OpenMode.Input)
            i = 0
            Do While Not EOF(1)
                ' The error is cleared before each record, so `Err.Number` afterwards reflects
                ' only this record's four reads.
                Err.Clear()
                Input(1, tLayerName)
                Input(1, tColor)
                Input(1, tLineType)
                Input(1, tLayerOn)
                i = i + 1
                ' `tColor = Nothing` is true for an Integer of 0, so a color of 0 is rejected
                ' along with empty names and linetypes. `i` counts records, not physical lines.
                If Err.Number <> 0 Or tLayerName = "" Or tColor = Nothing Or tLineType = "" Then
                    MsgBox(tFileName & " 檔案不正確。" & vbCrLf & "第 " & i & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "draleLia室內設計師")
                    FileClose(1)
                    ' Opens the bad table in Notepad for correction. `Exit Sub` skips the second
                    ' table entirely, so its layers stay off.
                    Process.Start("notepad.exe", tFileName)
                    Exit Sub
                Else
                    For Each tLayerObj In ThisDrawing.Layers
                        ' The name field is a `Like` pattern. Every matching layer takes the
                        ' record's settings, and a later record overrides an earlier one for
                        ' layers that match both.
                        If tLayerObj.Name Like tLayerName Then     'take office layer data
                            tLayerObj.color = tColor
                            tLayerObj.Linetype = tLineType
                            tLayerObj.LayerOn = tLayerOn
                        End If
                    Next
                End If
            Loop
            FileClose(1)
        Else
            MsgBox(tFileName & " 檔案不存在。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "draleLia室內設計師")
        End If

        ' Applied after the demolition table, so for layers matched by both files this table's
        ' settings win.
        tFileName = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"
        If My.Computer.FileSystem.FileExists(tFileName) Then
            FileOpen(1, tFileName, OpenMode.Input)
            i = 0
            Do While Not EOF(1)
                Err.Clear()
                Input(1, tLayerName)
                Input(1, tColor)
                Input(1, tLineType)
                Input(1, tLayerOn)
                i = i + 1
                If Err.Number <> 0 Or tLayerName = "" Or tColor = Nothing Or tLineType = "" Then
                    MsgBox(tFileName & " 檔案不正確。" & vbCrLf & "第 " & i & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", tFileName)
                    Exit Sub
                Else
                    For Each tLayerObj In ThisDrawing.Layers
                        If tLayerObj.Name Like tLayerName Then     'take office layer data
                            tLayerObj.color = tColor
                            tLayerObj.Linetype = tLineType
                            tLayerObj.LayerOn = tLayerOn
                        End If
                    Next
                End If
            Loop
            FileClose(1)
        Else
            MsgBox(tFileName & " 檔案不存在。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "draleLia室內設計師")
        End If
    End Sub

    ''' <summary>
    ''' Does the same reset as `idDrawXBShow`, but first applies a frame-specific table whose
    ''' patterns are also matched at the end of names. This lets layers prefixed by an external
    ''' reference take those settings.
    ''' </summary>
    Private Sub idDrawXBShowRef()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim tLayerObj As AcadLayer
        For Each tLayerObj In ThisDrawing.Layers
            tLayerObj.LayerOn = False
        Next
        tLayerObj = ThisDrawing.Layers.Item("0")
        tLayerObj.color = AcColor.acWhite
        tLayerObj.Linetype = "CONTINUOUS"
        tLayerObj.LayerOn = True
        tLayerObj.Freeze = False
        ThisDrawing.ActiveLayer = tLayerObj

        Dim tLayerName As String = "", tColor As Integer, tLineType As String = "", tLayerOn As Boolean
        Dim tFileName As String, i As Integer

        ' This table is read first, so the two general tables that follow override it for any
        ' layer they also match.
        tFileName = "C:\室內設計中心\我的圖面\繪圖圖面\XB_原有天花拆除圖-拆除區域框示.txt"
        If My.Computer.FileSystem.FileExists(tFileName) Then
            FileOpen(1, tFileName, OpenMode.Input)
            i = 0
            Do While Not EOF(1)
                Err.Clear()
                Input(1, tLayerName)
                Input(1, tColor)
                Input(1, tLineType)
                Input(1, tLayerOn)
                i = i + 1
                If Err.Number <> 0 Or tLayerName = "" Or tColor = Nothing Or tLineType = "" Then
                    MsgBox(tFileName & " 檔案不正確。" & vbCrLf & "第 " & i & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", tFileName)
                    ' An error here exits before the final `Regen`, so the display is not
                    ' refreshed.
                    Exit Sub
                Else
                    ' Prepending `*` matches the pattern anywhere at the end of a name. For
                    ' example, the pattern `WALL` becomes `*WALL` and matches both `WALL` and
                    ' `PLAN|WALL`.
                    tLayerName = "*" & tLayerName
                    For Each tLayerObj In ThisDrawing.Layers
                        If tLayerObj.Name Like tLayerName Then     'take office layer data
                            tLayerObj.color = tColor
                            tLayerObj.Linetype = tLineType
                            tLayerObj.LayerOn = tLayerOn
                        End If
                    Next
                End If
            Loop
            FileClose(1)
        Else
            MsgBox(tFileName & " 檔案不存在。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "draleLia室內設計師")
        End If

        tFileName = "C:\室內設計中心\我的圖面\繪圖圖面\XB_原有天花拆除圖.txt"
        If My.Computer.FileSystem.FileExists(tFileName) Then
            FileOpen(1, tFileName, OpenMode.Input)
            i = 0
            Do While Not EOF(1)
                Err.Clear()
                Input(1, tLayerName)
                Input(1, tColor)
                Input(1, tLineType)
                Input(1, tLayerOn)
                i = i + 1
                If Err.Number <> 0 Or tLayerName = "" Or tColor = Nothing Or tLineType = "" Then
                    MsgBox(tFileName & " 檔案不正確。" & vbCrLf & "第 " & i & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", tFileName)
                    Exit Sub
                Else
                    For Each tLayerObj In ThisDrawing.Layers
                        If tLayerObj.Name Like tLayerName Then     'take office layer data
                            tLayerObj.color = tColor
                            tLayerObj.Linetype = tLineType
                            tLayerObj.LayerOn = tLayerOn
                        End If
                    Next
                End If
            Loop
            FileClose(1)
        Else
            MsgBox(tFileName & " 檔案不存在。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "draleLia室內設計師")
        End If

        tFileName = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"
        If My.Computer.FileSystem.FileExists(tFileName) Then
            FileOpen(1, tFileName, OpenMode.Input)
            i = 0
            Do While Not EOF(1)
                Err.Clear()
                Input(1, tLayerName)
                Input(1, tColor)
                Input(1, tLineType)
                Input(1, tLayerOn)
                i = i + 1
                If Err.Number <> 0 Or tLayerName = "" Or tColor = Nothing Or tLineType = "" Then
                    MsgBox(tFileName & " 檔案不正確。" & vbCrLf & "第 " & i & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", tFileName)
                    Exit Sub
                Else
                    For Each tLayerObj In ThisDrawing.Layers
                        If tLayerObj.Name Like tLayerName Then     'take office layer data
                            tLayerObj.color = tColor
                            tLayerObj.Linetype = tLineType
                            tLayerObj.LayerOn = tLayerOn
                        End If
                    Next
                End If
            Loop
            FileClose(1)
        Else
            MsgBox(tFileName & " 檔案不存在。", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "draleLia室內設計師")
        End If

        ' Regenerates so the layer visibility changes just made are shown.
        ThisDrawing.Regen(AcRegenType.acActiveViewport)
    End Sub

    Sub idDrawXB1() 'idDrawXB1
        On Error Resume Next
        ' Uses the reference-aware reset, so the attached plan's layers are visible while the
        ' demolition frame is drawn.
        idDrawXBShowRef()
        Dim i As Integer, tStr As String = ""
        ' Scans all loaded linetypes without stopping early. `tStr` stays empty only if DIVIDE2 is
        ' absent.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "DIVIDE2" Then
                tStr = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        If tStr = "" Then
            ' The linetype must be loaded before the layer's `Linetype` is set. Otherwise that
            ' assignment fails silently under Resume Next and the layer keeps its previous
            ' linetype.
            ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        Dim tLayerObj As AcadLayer
        ' The properties are set on every run, so the layer ends in this state whether it was just
        ' created or already existed.
        tLayerObj = ThisDrawing.Layers.Add("XB_天花拆除區域框示")
        tLayerObj.color = AcColor.acRed
        tLayerObj.Linetype = "DIVIDE2"
        tLayerObj.LayerOn = True
        tLayerObj.Freeze = False
        ThisDrawing.ActiveLayer = tLayerObj
        ' The DesignCenter commands are sent as one string. `_adcenter` opens the palette and
        ' `_adcnavigate` takes the path that follows.
        If idDrawXBDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\X_拆除區域框示.dwg\圖塊" & vbCr)
    End Sub

    Sub idDrawXB2() 'idDrawXB2 
        On Error Resume Next
        idDrawXBShow()
        Dim tLayerObj As AcadLayer
        ' Recolors the frame layer before the fill layer is made current. If the frame layer does
        ' not exist, `Item` fails and Resume Next skips to the next line, which reassigns
        ' `tLayerObj`.
        tLayerObj = ThisDrawing.Layers.Item("XB_天花拆除區域框示")
        tLayerObj.color = AcColor.acRed
        tLayerObj = ThisDrawing.Layers.Add("XB_天花拆除區域塗示黑色")
        tLayerObj.color = AcColor.acRed
        tLayerObj.Linetype = "CONTINUOUS"
        tLayerObj.LayerOn = True
        tLayerObj.Freeze = False
        ThisDrawing.ActiveLayer = tLayerObj
        ' Fill commands point DesignCenter at the hatch pattern file rather than a block library.
        If idDrawXBDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
    End Sub

    Sub idDrawXB3() 'idDrawXB3 
        On Error Resume Next
        idDrawXBShow()
        Dim tLayerObj As AcadLayer
        ' Same flow as `idDrawXB2`, but with the dark-gray fill layer.
        tLayerObj = ThisDrawing.Layers.Item("XB_天花拆除區域框示")
        tLayerObj.color = AcColor.acRed
        tLayerObj = ThisDrawing.Layers.Add("XB_天花拆除區域塗示暗灰")
        tLayerObj.color = AcColor.acRed
        tLayerObj.Linetype = "CONTINUOUS"
        tLayerObj.LayerOn = True
        tLayerObj.Freeze = False
        ThisDrawing.ActiveLayer = tLayerObj
        If idDrawXBDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
    End Sub

    Sub idDrawXB4() 'idDrawXB4
        On Error Resume Next
        idDrawXBShow()
        Dim tLayerObj As AcadLayer
        ' Same flow as `idDrawXB2`, but with the deep-gray fill layer.
        tLayerObj = ThisDrawing.Layers.Item("XB_天花拆除區域框示")
        tLayerObj.color = AcColor.acRed
        tLayerObj = ThisDrawing.Layers.Add("XB_天花拆除區域塗示深灰")
        tLayerObj.color = AcColor.acRed
        tLayerObj.Linetype = "CONTINUOUS"
        tLayerObj.LayerOn = True
        tLayerObj.Freeze = False
        ThisDrawing.ActiveLayer = tLayerObj
        If idDrawXBDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
    End Sub

    Sub idDrawXB5() 'idDrawXB5
        On Error Resume Next
        idDrawXBShow()
        Dim tLayerObj As AcadLayer
        ' Same flow as `idDrawXB2`, but with the medium-gray fill layer.
        tLayerObj = ThisDrawing.Layers.Item("XB_天花拆除區域框示")
        tLayerObj.color = AcColor.acRed
        tLayerObj = ThisDrawing.Layers.Add("XB_天花拆除區域塗示中灰")
        tLayerObj.color = AcColor.acRed
        tLayerObj.Linetype = "CONTINUOUS"
        tLayerObj.LayerOn = True
        tLayerObj.Freeze = False
        ThisDrawing.ActiveLayer = tLayerObj
        If idDrawXBDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
    End Sub

    Sub idDrawXB6() 'idDrawXB6
        On Error Resume Next
        idDrawXBShow()
        Dim tLayerObj As AcadLayer
        ' Same flow as `idDrawXB2`, but with the light-gray fill layer.
        tLayerObj = ThisDrawing.Layers.Item("XB_天花拆除區域框示")
        tLayerObj.color = AcColor.acRed
        tLayerObj = ThisDrawing.Layers.Add("XB_天花拆除區域塗示淺灰")
        tLayerObj.color = AcColor.acRed
        tLayerObj.Linetype = "CONTINUOUS"
        tLayerObj.LayerOn = True
        tLayerObj.Freeze = False
        ThisDrawing.ActiveLayer = tLayerObj
        If idDrawXBDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
    End Sub

    Sub idDrawXB7() 'idDrawXB7
        On Error Resume Next
        idDrawXBShow()
        Dim tLayerObj As AcadLayer
        ' Same flow as `idDrawXB2`, but with the pale-gray fill layer.
        tLayerObj = ThisDrawing.Layers.Item("XB_天花拆除區域框示")
        tLayerObj.color = AcColor.acRed
        tLayerObj = ThisDrawing.Layers.Add("XB_天花拆除區域塗示淡灰")
        tLayerObj.color = AcColor.acRed
        tLayerObj.Linetype = "CONTINUOUS"
        tLayerObj.LayerOn = True
        tLayerObj.Freeze = False
        ThisDrawing.ActiveLayer = tLayerObj
        If idDrawXBDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
    End Sub

    Sub idDrawXB8() 'idDrawXB8
        On Error Resume Next
        idDrawXBShow()
        Dim tLayerObj As AcadLayer
        ' Same flow as `idDrawXB2`, but with the white fill layer.
        tLayerObj = ThisDrawing.Layers.Item("XB_天花拆除區域框示")
        tLayerObj.color = AcColor.acRed
        tLayerObj = ThisDrawing.Layers.Add("XB_天花拆除區域塗示白色")
        tLayerObj.color = AcColor.acRed
        tLayerObj.Linetype = "CONTINUOUS"
        tLayerObj.LayerOn = True
        tLayerObj.Freeze = False
        ThisDrawing.ActiveLayer = tLayerObj
        If idDrawXBDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
    End Sub

    Sub idDrawXB9() 'idDrawXB9 
        On Error Resume Next
        idDrawXBShow()
        Dim i As Integer, tStr As String = ""
        ' Same load-if-missing check as in `idDrawXB1`, here for CENTER, so the layer's linetype
        ' assignment below can succeed.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "CENTER" Then
                tStr = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        If tStr = "" Then ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim tLayerObj As AcadLayer
        tLayerObj = ThisDrawing.Layers.Add("XB_中心線")
        tLayerObj.color = AcColor.acRed
        tLayerObj.Linetype = "CENTER"
        tLayerObj.LayerOn = True
        tLayerObj.Freeze = False
        ThisDrawing.ActiveLayer = tLayerObj
        If idDrawXBDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\中心線.dwg\圖塊" & vbCr)
    End Sub

    Sub idDrawXB10() 'idDrawXB10 
        On Error Resume Next
        idDrawXBShow()
        Dim tLayerObj As AcadLayer
        tLayerObj = ThisDrawing.Layers.Add("XB_標註尺寸")
        tLayerObj.color = AcColor.acRed
        tLayerObj.Linetype = "CONTINUOUS"
        tLayerObj.LayerOn = True
        tLayerObj.Freeze = False
        ThisDrawing.ActiveLayer = tLayerObj
        ' Shows the dimension toolbar every time, whether or not DesignCenter is enabled.
        ThisDrawing.SendCommand("_-toolbar 標註 _s" & vbCr)
        If idDrawXBDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\標註尺寸.dwg\圖塊" & vbCr)
    End Sub

    Sub idDrawXB11() 'idDrawXB11 
        On Error Resume Next
        idDrawXBShow()
        Dim tLayerObj As AcadLayer
        tLayerObj = ThisDrawing.Layers.Add("XB_文字說明")
        tLayerObj.color = AcColor.acRed
        tLayerObj.Linetype = "CONTINUOUS"
        tLayerObj.LayerOn = True
        tLayerObj.Freeze = False
        ThisDrawing.ActiveLayer = tLayerObj
        If idDrawXBDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\文字說明.dwg\圖塊" & vbCr)
    End Sub

    Sub idDrawXB12() 'idDrawXB12 
        On Error Resume Next
        idDrawXBShow()
        Dim i As Integer, tStr As String = ""
        ' Checks for DIVIDE2 the same way as `idDrawXB1`. The detail frame uses the same dashed
        ' linetype as the demolition frame, but on its own layer.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "DIVIDE2" Then
                tStr = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        If tStr = "" Then ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        Dim tLayerObj As AcadLayer
        tLayerObj = ThisDrawing.Layers.Add("XB_詳大樣框")
        tLayerObj.color = AcColor.acRed
        tLayerObj.Linetype = "DIVIDE2"
        tLayerObj.LayerOn = True
        tLayerObj.Freeze = False
        ThisDrawing.ActiveLayer = tLayerObj
        If idDrawXBDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\詳大樣框.dwg\圖塊" & vbCr)
    End Sub

    Sub idDrawXB13() 'idDrawXB13 
        On Error Resume Next
        idDrawXBShow()
        Dim tLayerObj As AcadLayer
        tLayerObj = ThisDrawing.Layers.Add("XB_圖例說明")
        tLayerObj.color = AcColor.acRed
        tLayerObj.Linetype = "CONTINUOUS"
        tLayerObj.LayerOn = True
        tLayerObj.Freeze = False
        ThisDrawing.ActiveLayer = tLayerObj
        If idDrawXBDC = True Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\XB_圖例說明.dwg\圖塊" & vbCr)
    End Sub

    Sub idDrawXB14() 'idDrawXB14 
        On Error Resume Next
        idDrawXBShow()
        Dim tLayerObj As AcadLayer
        ' Uses the same legend layer as `idDrawXB13`. After that it skips DesignCenter and instead
        ' closes it and reframes the view.
        tLayerObj = ThisDrawing.Layers.Add("XB_圖例說明")
        tLayerObj.color = AcColor.acRed
        tLayerObj.Linetype = "CONTINUOUS"
        tLayerObj.LayerOn = True
        tLayerObj.Freeze = False
        ThisDrawing.ActiveLayer = tLayerObj

        ' Closing DesignCenter and zooming before the call below leaves the drawing fully in view.
        ' This repeats the closing steps of `am`.
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(AcRegenType.acActiveViewport)
        idMainCount.idBlocksManage()
    End Sub

    Sub idDrawXBDCoff()
        On Error Resume Next
        ' Clears the flag first, so the drawing commands that follow do not reopen DesignCenter
        ' until `am` runs again.
        idDrawXBDC = False
        ThisDrawing.SendCommand("_adcclose" & vbCr)
    End Sub

End Module
