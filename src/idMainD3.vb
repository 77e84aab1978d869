''' <summary>
''' Adds a floor-material drawing menu to AutoCAD and supplies the commands its items call, each of
''' which prepares layers before the user draws. idMainD3 is the entry point: it builds the menu
''' once, puts it and three more named menus on the menu bar, applies the layer scheme, zooms, and
''' turns on DesignCenter browsing. idDrawD3Show is the shared step that idDrawD31 through
''' idDrawD317 all run first: it turns every layer off, then reads two text files of name, colour,
''' linetype and on-flag records and applies them to matching layers. After that, each command
''' recolours some reference layers, forces its own red layer to be current and, in most cases while
''' idDrawD3DC is True, points DesignCenter at a matching library. Every Sub runs under On Error
''' Resume Next, so a failed lookup or command is skipped silently and the next statement still
''' runs.
''' </summary>
Module idMainD3

    ''' <summary>
    ''' Looked up again on every access, so it always returns the COM document of whichever drawing
    ''' is active at that moment, unlike the three fields below.
    ''' </summary>
    Public ReadOnly Property ThisDrawing() As Autodesk.AutoCAD.Interop.AcadDocument
        Get
            Return Autodesk.AutoCAD.ApplicationServices.DocumentExtension.GetAcadDocument(Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument)
        End Get
    End Property


    ''' <summary>
    ''' Set once when the module is first initialised and never refreshed, so after the user
    ''' switches drawings these fields still refer to the drawing that was active then; the methods
    ''' below work through ThisDrawing instead.
    ''' </summary>
    Private idDocument As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
    Private idEditor As Autodesk.AutoCAD.EditorInput.Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
    Private idDatabase As Autodesk.AutoCAD.DatabaseServices.Database = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase
    ''' <summary>
    ''' Shared between idMainD3Menu, which fills them while building the menu, and idMainD3, which
    ''' uses idMenuGroup to put menus on the bar. idMenuItem only holds the entry added last, so its
    ''' help string can be set.
    ''' </summary>
    Private idMenuGroup As Autodesk.AutoCAD.Interop.AcadMenuGroup
    Private idMenu As Autodesk.AutoCAD.Interop.AcadPopupMenu
    Private idSubMenu As Autodesk.AutoCAD.Interop.AcadPopupMenu
    Private idSubSubMenu As Autodesk.AutoCAD.Interop.AcadPopupMenu
    Private idMenuItem As Autodesk.AutoCAD.Interop.AcadPopupMenuItem

    ''' <summary>
    ''' Starts False. idMainD3 sets it True after the first menu build, so later calls skip the
    ''' rebuild. It is set whether or not the build worked, because idMainD3Menu swallows its own
    ''' errors.
    ''' </summary>
    Private idMainD3MenuOK As Boolean
    ''' <summary>
    ''' Starts False, becomes True at the end of idMainD3 and goes back to False in idDrawD3DCoff.
    ''' While it is True, the drawing commands open DesignCenter on their library.
    ''' </summary>
    Private idDrawD3DC As Boolean
    ''' <summary>
    ''' Used as the help string of every menu item built in idMainD3Menu.
    ''' </summary>
    Private Const idLicenseOrganization As String = "draleLia室內設計師  www.design-studio.example"

    ''' <summary>
    ''' Can be run repeatedly: each run after the first skips the menu build but still re-inserts
    ''' the menus, reapplies the layer files, resets the view and re-enables browsing.
    ''' </summary>
    Public Sub idMainD3()

        On Error Resume Next

        If idMainD3MenuOK = False Then
            idMainD3Menu()
            idMainD3MenuOK = True
        End If
        ' Each call looks a menu up by name in the first menu group and places it on the menu bar.
        ' Only the first name is created in idMainD3Menu; a name the group does not hold raises an
        ' error that is skipped, so that menu simply does not appear.
        idMenuGroup.Menus.InsertMenuInMenuBar("地坪材料圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("圖紙比列", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("列印出圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("計算圖面", "")

        ' idDrawD3Show may leave early on a bad file record, but control returns here and the
        ' closing, zooming and flag steps below still run.
        idDrawD3Show()
        ' Closes any open DesignCenter palette; the vbCr acts as Enter so the typed command runs.
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ' Zoom extents fills the view with the drawing, then a relative scale of 0.95 shrinks it
        ' slightly. A drawing that filled a view 100 units wide now spans 95, which leaves a
        ' margin at the edges.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(Autodesk.AutoCAD.Interop.Common.AcRegenType.acActiveViewport)
        ' Set last, so DesignCenter browsing is enabled only after the menu and view are ready; it
        ' stays on until idDrawD3DCoff runs.
        idDrawD3DC = True

    End Sub


    ''' <summary>
    ''' Builds the 地坪材料圖 popup menu, its two submenus and their items; idMainD3 calls it only while
    ''' idMainD3MenuOK is False.
    ''' </summary>
    Private Sub idMainD3Menu()

        On Error Resume Next

        ' Item(0) is the first loaded menu group. The new menu is added to it, and idMainD3 later
        ' finds it there by the same name.
        idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)

        idMenu = idMenuGroup.Menus.Add("地坪材料圖")

        ' Each macro is a command name followed by vbCr, which acts as Enter, so picking the item
        ' runs that command; the idDrawD3 names match Subs in this module. Positions use Count + 1
        ' so each entry follows those already added, and the build order becomes the on-screen
        ' order.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "地坪材料標示", "idDrawD31" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        ' Separators are entries too, so Count rises with them and later positions still follow
        ' on.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "地坪高差標示", "idDrawD32" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "地材外框圖案", "idDrawD33" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "地材細部圖案", "idDrawD34" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' idSubMenu is reused: it holds this tone submenu until the equipment submenu below
        ' replaces it. The seven tones map to idDrawD35 through idDrawD311 in the same order.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "地材材料塗示")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "1. 純黑色", "idDrawD35" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "2. 暗灰階", "idDrawD36" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "3. 深灰階", "idDrawD37" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "4. 中灰階", "idDrawD38" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "5. 淺灰階", "idDrawD39" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "6. 淡灰階", "idDrawD310" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "7. 純白色", "idDrawD311" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idDrawD312" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idDrawD313" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idDrawD314" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idDrawD315" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idDrawD316" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "建立圖例", "idDrawD317" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

        ' The & before a letter marks that letter as the item's keyboard access key while the
        ' submenu is open.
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

        ' Placed last on the main menu. It runs idDrawD3DCoff, which turns DesignCenter browsing
        ' off for the other items.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "關閉圖庫", "idDrawD3DCoff" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization

    End Sub


    ''' <summary>
    ''' Resets layer visibility for the whole drawing. Every layer is turned off, layer 0 is
    ''' restored, and records from two text files then switch matching layers back on with their
    ''' colour and linetype. The D3 file is applied first and the YZ file second, so where records
    ''' from both match a layer the YZ record wins; within one file, a later record overrides an
    ''' earlier one.
    ''' </summary>
    Private Sub idDrawD3Show()
        'IDDRAW 使用的圖層名稱、顏色、使用與否一次建立

        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        Dim idTextBox As String
        Dim idLayerColor As Integer
        Dim idLayerLinetype As String
        Dim idLayerOn As Boolean
        Dim idPathFile As String
        Dim intRowCount As Integer

        On Error Resume Next
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acModelSpace

        ' Every layer starts off. Only layers matched by a file record whose on flag is True come
        ' back on, so a layer named in neither file stays hidden.
        For Each idLayer In ThisDrawing.Layers
            idLayer.LayerOn = False
        Next
        ' Layer 0 is forced on, thawed, white, continuous and current before the files are read,
        ' so a visible current layer exists even when both files are missing. A record whose
        ' pattern matches 0 can still change it afterwards.
        idLayer = ThisDrawing.Layers.Item("0")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acWhite
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        idTextBox = ""
        idLayerLinetype = ""
        ' Each record holds four fields read in order with Input: layer-name ending, colour index,
        ' linetype name and on flag. For example, a record of 地坪, 8, CONTINUOUS and True gives
        ' every layer whose name ends in 地坪 colour 8 and CONTINUOUS, and turns it on.
        idPathFile = "C:\室內設計中心\我的圖面\繪圖圖面\D3_地坪材料標示圖.txt"
        If My.Computer.FileSystem.FileExists(idPathFile) = True Then
            ' File number 1 is fixed and reused for the YZ file below, so it must be closed before
            ' that file opens; both the normal path and the error path close it.
            FileOpen(1, idPathFile, OpenMode.Input)
            intRowCount = 0
            While EOF(1) <> True
                ' Cleared for each record, so an error left by an earlier record or by code above
                ' does not make this record look bad.
                Err.Clear()
                Input(1, idTextBox)
                Input(1, idLayerColor)
                Input(1, idLayerLinetype)
                Input(1, idLayerOn)
                ' Counts records from 1 and is the number the message reports; it restarts at 0
                ' for the second file.
                intRowCount = intRowCount + 1
                ' For an Integer, Nothing is 0, so a colour of 0 is rejected just like a missing
                ' one. A colour or on flag that cannot be read is rejected too. On a bad row the
                ' file is closed and opened in Notepad. Exit Sub then leaves the whole method, so the YZ file is skipped for
                ' this call, and layers not yet matched stay off.
                If idTextBox = "" Or idLayerColor = Nothing Or idLayerLinetype = "" Or Err.Number <> 0 Then
                    MsgBox(idPathFile & " 檔案不正確。" & vbCrLf &
                                "第 " & intRowCount & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。",
                                vbCritical, "draleLia室內設計師")
                    FileClose(1)
                    ' Notepad is started without waiting, so the user can correct the file and run
                    ' a command again; nothing here rereads the file.
                    Process.Start("notepad.exe", idPathFile)
                    Exit Sub
                End If
                ' The leading * makes Like match any layer name that ends with the file's text.
                ' For example, 中心線 becomes *中心線 and matches both D3_中心線 and 中心線 itself. Like also
                ' treats ?, # and [ in the text as wildcards, so names containing them match
                ' differently from how they are written.
                idTextBox = "*" & idTextBox
                For Each idLayer In ThisDrawing.Layers
                    If idLayer.Name Like idTextBox Then
                        ' A linetype the drawing has not loaded cannot be assigned. That error is
                        ' skipped and the layer keeps its old linetype, while its colour and on
                        ' state still change.
                        idLayer.color = idLayerColor
                        idLayer.Linetype = idLayerLinetype
                        idLayer.LayerOn = idLayerOn
                    End If
                Next
            End While
            FileClose(1)
        Else
            ' A missing D3 file is only reported. The YZ file is still processed, and every layer
            ' except 0 and any YZ matches stays off.
            MsgBox(idPathFile & " 檔案不存在。", vbCritical, "draleLia室內設計師")
        End If

        ' Same loop as for the D3 file. Its records are applied after the D3 records, so they
        ' override them for any layer both match.
        idPathFile = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"
        If My.Computer.FileSystem.FileExists(idPathFile) = True Then
            FileOpen(1, idPathFile, OpenMode.Input)
            intRowCount = 0
            While EOF(1) <> True
                Err.Clear()
                Input(1, idTextBox)
                Input(1, idLayerColor)
                Input(1, idLayerLinetype)
                Input(1, idLayerOn)
                intRowCount = intRowCount + 1
                If idTextBox = "" Or idLayerColor = Nothing Or idLayerLinetype = "" Or Err.Number <> 0 Then
                    MsgBox(idPathFile & " 檔案不正確。" & vbCrLf &
                                "第 " & intRowCount & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。",
                                vbCritical, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", idPathFile)
                    ' Leaves after the D3 records have been applied, so their settings stay in
                    ' effect.
                    Exit Sub
                End If
                idTextBox = "*" & idTextBox
                For Each idLayer In ThisDrawing.Layers
                    If idLayer.Name Like idTextBox Then
                        idLayer.color = idLayerColor
                        idLayer.Linetype = idLayerLinetype
                        idLayer.LayerOn = idLayerOn
                    End If
                Next
            End While
            FileClose(1)
        Else
            ' With both files missing, only layer 0 is left on.
            MsgBox(idPathFile & " 檔案不存在。", vbCritical, "draleLia室內設計師")
        End If

    End Sub

    ''' <summary>
    ''' Makes D3_地坪材料標示 the current red layer on top of the file-defined layer state and, while
    ''' browsing is on, opens the matching block library.
    ''' </summary>
    Public Sub idDrawD31()
        'IDDRAW 地坪材料標示圖

        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer

        On Error Resume Next

        ' Each idDrawD3 command reapplies the layer files first, so changes one command made to
        ' other layers are undone when the next command runs.
        idDrawD3Show()

        ' The settings that follow Add fix the layer as red, continuous, on, thawed and current,
        ' overriding whatever a file record gave it.
        idLayer = ThisDrawing.Layers.Add("D3_地坪材料標示")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawD3DC = True Then
            ' _adcenter opens DesignCenter, and _adcnavigate takes the path typed after it, here
            ' the 圖塊 (blocks) node inside the library drawing; each vbCr ends one input. The
            ' leading underscores select the English command names.
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\D3_地坪材料標示.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as idDrawD31 for C1_地坪高差標示, except that after the files run it first sets the
    ''' existing C1_原地坪高差標示 layer to colour index 14.
    ''' </summary>
    Public Sub idDrawD32()
        'IDDRAW 地坪高差標示

        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer

        On Error Resume Next

        idDrawD3Show()

        ' Item raises an error if the layer is absent. idLayer then stays Nothing, the colour
        ' assignment fails as well, and both errors are skipped.
        idLayer = ThisDrawing.Layers.Item("C1_原地坪高差標示")
        idLayer.color = 14

        idLayer = ThisDrawing.Layers.Add("C1_地坪高差標示")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawD3DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\C1_地坪高差標示.dwg\圖塊" & vbCr)
        End If
    End Sub


    ''' <summary>
    ''' Sets the two outline reference layers to colour indexes 14 and 11, then makes D3_地材外框圖案 the
    ''' current red layer.
    ''' </summary>
    Public Sub idDrawD33()
        'IDDRAW 地坪外框圖案

        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer

        On Error Resume Next

        idDrawD3Show()

        idLayer = ThisDrawing.Layers.Item("A_原地材外框圖案")
        idLayer.color = 14

        ' Cleared so that, if the next lookup fails, idLayer does not still point at A_原地材外框圖案 and
        ' give it 11 instead of the 14 just set.
        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("A_地材外框圖案")
        idLayer.color = 11

        idLayer = ThisDrawing.Layers.Add("D3_地材外框圖案")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawD3DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\D3_地材外框圖案.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Extends idDrawD33: the outline and detail layers in each A_ pair share a colour, D3_地材外框圖案
    ''' is forced red if it exists, and D3_地材細部圖案 becomes the current layer.
    ''' </summary>
    Public Sub idDrawD34()
        'IDDRAW 地坪細部圖案

        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer

        On Error Resume Next

        idDrawD3Show()

        idLayer = ThisDrawing.Layers.Item("A_原地材外框圖案")
        idLayer.color = 14

        ' There is no reset before this lookup. If it fails, idLayer still holds the outline layer
        ' just set to 14, and setting 14 again changes nothing; resets appear only where the
        ' colour changes.
        idLayer = ThisDrawing.Layers.Item("A_原地材細部圖案")
        idLayer.color = 14

        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("A_地材外框圖案")
        idLayer.color = 11

        idLayer = ThisDrawing.Layers.Item("A_地材細部圖案")
        idLayer.color = 11

        idLayer = Nothing
        ' Uses Item rather than Add, so the outline layer is recoloured only if it already exists
        ' and is never created here.
        idLayer = ThisDrawing.Layers.Item("D3_地材外框圖案")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed

        idLayer = ThisDrawing.Layers.Add("D3_地材細部圖案")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawD3DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\D3_地材細部圖案.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' The seven tone commands, idDrawD35 to idDrawD311, follow the same steps and differ only in
    ''' the suffix of the three fill layers: 黑色, 暗灰, 深灰, 中灰, 淺灰, 淡灰, 白色.
    ''' </summary>
    Public Sub idDrawD35()
        'IDDRAW 地坪材料塗示1_純黑色

        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer

        On Error Resume Next

        idDrawD3Show()

        idLayer = ThisDrawing.Layers.Item("A_原地材外框圖案")
        idLayer.color = 14

        idLayer = ThisDrawing.Layers.Item("A_原地材材料塗示黑色")
        idLayer.color = 14

        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("A_地材外框圖案")
        idLayer.color = 11

        idLayer = ThisDrawing.Layers.Item("A_地材材料塗示黑色")
        idLayer.color = 11

        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("D3_地材外框圖案")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed


        ' The current layer becomes the D3_ fill layer for this tone; the D3_ outline layer above
        ' is only recoloured.
        idLayer = ThisDrawing.Layers.Add("D3_地材材料塗示黑色")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawD3DC = True Then
            ' Unlike the block commands, this points DesignCenter at a hatch pattern file rather
            ' than at a drawing's 圖塊 node.
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Tone 2 of the submenu: same steps as idDrawD35, using the 暗灰 layers.
    ''' </summary>
    Public Sub idDrawD36()
        'IDDRAW 地坪材料塗示2_暗灰階

        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer

        On Error Resume Next

        idDrawD3Show()

        idLayer = ThisDrawing.Layers.Item("A_原地材外框圖案")
        idLayer.color = 14

        idLayer = ThisDrawing.Layers.Item("A_原地材材料塗示暗灰")
        idLayer.color = 14

        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("A_地材外框圖案")
        idLayer.color = 11

        idLayer = ThisDrawing.Layers.Item("A_地材材料塗示暗灰")
        idLayer.color = 11

        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("D3_地材外框圖案")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed


        idLayer = ThisDrawing.Layers.Add("D3_地材材料塗示暗灰")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawD3DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Tone 3: same steps as idDrawD35, using the 深灰 layers.
    ''' </summary>
    Public Sub idDrawD37()
        'IDDRAW 地坪材料塗示3_深灰階

        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer

        On Error Resume Next

        idDrawD3Show()

        idLayer = ThisDrawing.Layers.Item("A_原地材外框圖案")
        idLayer.color = 14

        idLayer = ThisDrawing.Layers.Item("A_原地材材料塗示深灰")
        idLayer.color = 14

        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("A_地材外框圖案")
        idLayer.color = 11

        idLayer = ThisDrawing.Layers.Item("A_地材材料塗示深灰")
        idLayer.color = 11

        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("D3_地材外框圖案")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed

        idLayer = ThisDrawing.Layers.Add("D3_地材材料塗示深灰")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawD3DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Tone 4: same steps as idDrawD35, using the 中灰 layers.
    ''' </summary>
    Public Sub idDrawD38()
        'IDDRAW 地坪材料塗示4_中灰階

        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer

        On Error Resume Next

        idDrawD3Show()

        idLayer = ThisDrawing.Layers.Item("A_原地材外框圖案")
        idLayer.color = 14

        idLayer = ThisDrawing.Layers.Item("A_原地材材料塗示中灰")
        idLayer.color = 14

        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("A_地材外框圖案")
        idLayer.color = 11

        idLayer = ThisDrawing.Layers.Item("A_地材材料塗示中灰")
        idLayer.color = 11

        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("D3_地材外框圖案")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed

        idLayer = ThisDrawing.Layers.Add("D3_地材材料塗示中灰")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawD3DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Tone 5: same steps as idDrawD35, using the 淺灰 layers.
    ''' </summary>
    Public Sub idDrawD39()
        'IDDRAW 地坪材料塗示5_淺灰階

        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer

        On Error Resume Next

        idDrawD3Show()

        idLayer = ThisDrawing.Layers.Item("A_原地材外框圖案")
        idLayer.color = 14

        idLayer = ThisDrawing.Layers.Item("A_原地材材料塗示淺灰")
        idLayer.color = 14

        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("A_地材外框圖案")
        idLayer.color = 11

        idLayer = ThisDrawing.Layers.Item("A_地材材料塗示淺灰")
        idLayer.color = 11

        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("D3_地材外框圖案")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed

        idLayer = ThisDrawing.Layers.Add("D3_地材材料塗示淺灰")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawD3DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Tone 6: same steps as idDrawD35, using the 淡灰 layers.
    ''' </summary>
    Public Sub idDrawD310()
        'IDDRAW 地坪材料塗示6_淡灰階

        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer

        On Error Resume Next

        idDrawD3Show()

        idLayer = ThisDrawing.Layers.Item("A_原地材外框圖案")
        idLayer.color = 14

        idLayer = ThisDrawing.Layers.Item("A_原地材材料塗示淡灰")
        idLayer.color = 14

        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("A_地材外框圖案")
        idLayer.color = 11

        idLayer = ThisDrawing.Layers.Item("A_地材材料塗示淡灰")
        idLayer.color = 11

        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("D3_地材外框圖案")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed

        idLayer = ThisDrawing.Layers.Add("D3_地材材料塗示淡灰")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawD3DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Tone 7: same steps as idDrawD35, using the 白色 layers.
    ''' </summary>
    Public Sub idDrawD311()
        'IDDRAW 地坪材料塗示7_純白色
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer

        On Error Resume Next

        idDrawD3Show()

        idLayer = ThisDrawing.Layers.Item("A_原地材外框圖案")
        idLayer.color = 14

        idLayer = ThisDrawing.Layers.Item("A_原地材材料塗示白色")
        idLayer.color = 14

        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("A_地材外框圖案")
        idLayer.color = 11

        idLayer = ThisDrawing.Layers.Item("A_地材材料塗示白色")
        idLayer.color = 11

        idLayer = Nothing
        idLayer = ThisDrawing.Layers.Item("D3_地材外框圖案")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed


        idLayer = ThisDrawing.Layers.Add("D3_地材材料塗示白色")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawD3DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Makes D3_中心線 the current red layer with the CENTER linetype, and first loads that linetype
    ''' if the drawing lacks it.
    ''' </summary>
    Public Sub idDrawD312()
        'DRAW中心線
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        Dim intCount As Integer
        Dim idName As String = ""

        On Error Resume Next

        idDrawD3Show()

        ' Scans every loaded linetype without stopping early. idName ends as CENTER if one matches
        ' exactly and stays empty otherwise.
        For intCount = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(intCount).Name = "CENTER" Then
                idName = ThisDrawing.Linetypes.Item(intCount).Name
            End If
        Next

        If idName = "" Then
            ' Must come before the layer takes CENTER, because assigning an unloaded linetype
            ' fails and the skipped error would leave the layer with its old linetype.
            ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        idLayer = ThisDrawing.Layers.Add("D3_中心線")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CENTER"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawD3DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\中心線.dwg\圖塊" & vbCr)
        End If
    End Sub

    Public Sub idDrawD313()
        'idDimension 標註尺寸 

        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer

        On Error Resume Next

        idDrawD3Show()

        idLayer = ThisDrawing.Layers.Add("D3_標註尺寸")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        ' -toolbar with a toolbar name and the _s option shows the 標註 toolbar. It runs whether or
        ' not browsing is on.
        ThisDrawing.SendCommand("_-toolbar 標註 _s" & vbCr)
        If idDrawD3DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\標註尺寸.dwg\圖塊" & vbCr)
        End If
    End Sub


    Public Sub idDrawD314()
        'idDrawD314 文字說明

        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer

        On Error Resume Next

        idDrawD3Show()

        idLayer = ThisDrawing.Layers.Add("D3_文字說明")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawD3DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\文字說明.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as idDrawD312, using the DIVIDE2 linetype for the D3_詳大樣框 layer.
    ''' </summary>
    Public Sub idDrawD315()
        'idDrawD315 詳大樣框

        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        Dim intCount As Integer
        Dim idName As String = ""

        On Error Resume Next

        idDrawD3Show()

        For intCount = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(intCount).Name = "DIVIDE2" Then
                idName = ThisDrawing.Linetypes.Item(intCount).Name
            End If
        Next

        If idName = "" Then
            ' Loaded from the same fixed .lin file as CENTER. If the load fails, the error is
            ' skipped and the layer keeps its previous linetype.
            ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        idLayer = ThisDrawing.Layers.Add("D3_詳大樣框")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "DIVIDE2"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawD3DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\詳大樣框.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Sets up the D3_圖例說明 layer, which idDrawD317 also uses.
    ''' </summary>
    Public Sub idDrawD316()
        'idDrawD316 圖例說明

        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer

        On Error Resume Next

        idDrawD3Show()

        idLayer = ThisDrawing.Layers.Add("D3_圖例說明")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        If idDrawD3DC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\D3_圖例說明.dwg\圖塊" & vbCr)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same D3_圖例說明 layer as idDrawD316. Instead of opening DesignCenter, it closes it,
    ''' zooms the way idMainD3 does and then calls idMainCount.idBlocksManage; it never checks
    ''' idDrawD3DC.
    ''' </summary>
    Public Sub idDrawD317()
        'idDrawD317 建立圖例

        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer

        On Error Resume Next

        idDrawD3Show()

        idLayer = ThisDrawing.Layers.Add("D3_圖例說明")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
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

    ''' <summary>
    ''' Turns DesignCenter browsing off for later commands and closes the palette now. It leaves
    ''' layers alone and does not run idDrawD3Show; only idMainD3 sets the flag back to True.
    ''' </summary>
    Public Sub idDrawD3DCoff()
        'IDDRAW 關閉圖庫
        On Error Resume Next
        idDrawD3DC = False
        ThisDrawing.SendCommand("_adcclose" & vbCr)
    End Sub
End Module
