' Builds a pull-down menu of drafting commands in AutoCAD through its COM interop layer, and
' resets the drawing's layers before each of those commands runs. The entry routine y builds the
' menu once and toggles whether reference layers are loaded. It then inserts menus into the menu
' bar, resets layer display through idDrawIShow and zooms to the drawing's extents. Each idDrawI
' command called from a menu item first runs idDrawIShow, loads any linetype it needs, then makes
' its own I_ layer current and, while idDrawIDC is set, opens DesignCenter on a matching block
' library drawing. Module-level flags carry state between calls, so DesignCenter browsing only
' happens after y has run. Every routine runs under On Error Resume Next, so a failing COM call is
' skipped and the routine continues.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Module idMainI
    ''' <summary>
    ''' Captured once, when the module is first initialized, from whatever document is active at
    ''' that moment; ThisDrawing, by contrast, is read again on every access.
    ''' </summary>
    Private idDocument As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
    Private idEditor As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
    Private idDatabase As Database = HostApplicationServices.WorkingDatabase
    ''' <summary>
    ''' Returns the COM AcadDocument wrapper for the document active at the moment of each read, so
    ''' the routines below act on the drawing the user is in now, even after switching documents.
    ''' </summary>
    Public ReadOnly Property ThisDrawing() As AcadDocument
        Get
            Return Autodesk.AutoCAD.ApplicationServices.
            DocumentExtension.GetAcadDocument(Autodesk.AutoCAD.ApplicationServices.Core.Application.
            DocumentManager.MdiActiveDocument)
        End Get
    End Property
    ''' <summary>
    ''' idMenuGroup is assigned in idMainIMenu and read again by y on every call to insert menus, so
    ''' idMainIMenu must have run first; the other menu fields are reused while building items.
    ''' </summary>
    Private idMenuGroup As AcadMenuGroup
    Private idMenu As AcadPopupMenu
    Private idSubMenu As AcadPopupMenu
    Private idSubSubMenu As AcadPopupMenu
    Private idMenuItem As AcadPopupMenuItem
    ''' <summary>
    ''' Set after the first call of y, so the pull-down menu is added to the menu group only on that
    ''' first call; later calls reuse idMenuGroup as left by it.
    ''' </summary>
    Private idMainIMenuOK As Boolean
    ''' <summary>
    ''' Flipped on each call of y; idDrawIShow calls into idDrawRef only while this is False.
    ''' Example: the first y call turns it False to True, so that run skips them; the second y call
    ''' turns it back to False, and from then on every idDrawI command runs them until y is called
    ''' again.
    ''' </summary>
    Private idDrawIRef As Boolean
    ''' <summary>
    ''' While True, each idDrawI command opens DesignCenter at its block library. y sets it and
    ''' idDrawIDCoff clears it; it starts False, so commands run before y do not open DesignCenter.
    ''' </summary>
    Private idDrawIDC As Boolean
    ''' <summary>
    ''' Used as the status-line help text of each command item added in idMainIMenu.
    ''' </summary>
    Private Const idLicenseOrganization As String = "draleLia室內設計師  www.interior-design.example"
    '
    Public Sub y()
        ' main entrance.
        On Error Resume Next
        '
        If Not (idMainIMenuOK) Then
            idMainIMenu()
            idMainIMenuOK = True
        End If
        '
        If Not (idDrawIRef) Then
            ' The toggle comes before idDrawIShow below, so the call in this same run already sees
            ' the new value.
            idDrawIRef = True
        Else
            idDrawIRef = False
        End If
        '
        idMenuGroup.Menus.InsertMenuInMenuBar("給水設備圖", "")
        ' Each call of y inserts these four menus, looked up by name in idMenuGroup, into the menu
        ' bar; only the first of them is built by idMainIMenu.
        idMenuGroup.Menus.InsertMenuInMenuBar("圖紙比列", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("列印出圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("計算圖面", "")
        'This Sub is to show all the layers to make the layers and colors and properties better.
        idDrawIShow()
        '
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ' Zoom to extents, then scale by 0.95 relative to that view to leave a border: a drawing
        ' 100 units wide that just fills the view ends up with about 105 units visible.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        ' Regenerates only the active viewport so the new layer states and colors are displayed.
        ThisDrawing.Regen(AcRegenType.acActiveViewport)
        ' From here on, idDrawI commands also open DesignCenter at their block libraries.
        idDrawIDC = True
        '
    End Sub
    ''' <summary>
    ''' Builds one pull-down menu in the first menu group: top-level drawing commands, a submenu of
    ''' reference commands, and a last item that runs idDrawIDCoff. Each item's macro is a command
    ''' name followed by a carriage return, so picking the item runs that command on the command
    ''' line.
    ''' </summary>
    Private Sub idMainIMenu()
        On Error Resume Next
        ' Item(0) is the first menu group loaded in the application; the menu is added there
        ' rather than to a group of its own.
        idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)
        '
        idMenu = idMenuGroup.Menus.Add("給水設備圖")
        ' Passing Count + 1 as the index appends each item or separator after the last one, so the
        ' order of these calls is the order shown in the menu.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花給水設備", "idDrawI1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "平面給水設備", "idDrawI2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "給水排水口", "idDrawI3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "冷水管", "idDrawI4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "熱水管", "idDrawI5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "排水管", "idDrawI6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "污水管", "idDrawI7" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "通氣管", "idDrawI8" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "瓦斯管", "idDrawI9" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "其它給水管線", "idDrawI10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "樑柱穿孔", "idDrawI11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "設備索引", "idDrawI12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idDrawI13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idDrawI14" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idDrawI15" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idDrawI16" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idDrawI17" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "建立圖例", "idDrawI18" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        '2018-03-04修改
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "參考設備")
        ' The "&" before a letter marks that letter as the item's keyboard accelerator in the
        ' menu.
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
        ' Picking this item clears idDrawIDC and closes DesignCenter.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "關閉圖庫", "idDrawIDCoff" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
    End Sub
    ''' <summary>
    ''' Resets layer display before each command: every layer is turned off, layer 0 is restored and
    ''' made current, two text files of layer settings are applied in order, and the reference
    ''' layers may then be loaded. Layers that neither file matches stay off.
    ''' </summary>
    Private Sub idDrawIShow()
        On Error Resume Next
        ' Switches to model space so the layer changes and the drawing command that follows work
        ' on the model, not a layout.
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace

        Dim AcadLayerItem As AcadLayer


        For Each AcadLayerItem In ThisDrawing.Layers
            ' Starts from every layer off; the settings files below decide which layers come back
            ' on.
            AcadLayerItem.LayerOn = False
        Next AcadLayerItem


        ' Layer 0 exists in every drawing, so it can always be made current; it is reset to color
        ' 7 and a continuous linetype.
        AcadLayerItem = ThisDrawing.Layers.Item("0")
        AcadLayerItem.color = 7
        AcadLayerItem.Linetype = "CONTINUOUS"
        AcadLayerItem.LayerOn = True
        AcadLayerItem.Freeze = False
        ThisDrawing.ActiveLayer = AcadLayerItem


        Dim idLayerName As String
        ' idLayer1 and idLayerCS count the records read from the first and the second settings
        ' file, for the error message.
        Dim idLayerCS, idLayer1 As Integer
        Dim idLayerColor As Integer
        Dim idLayerLinetype As String
        Dim idLayerOnOff As Boolean

        idLayerName = ""
        idLayerLinetype = ""


        ' The first settings file is applied before the second, so where both files match the same
        ' layer, the second file's values win.
        Dim strName As String = "C:\室內設計中心\我的圖面\繪圖圖面\I_給水設備配置圖.txt"



        If My.Computer.FileSystem.FileExists(strName) = True Then
            ' File number 1 is used for both files; it is closed after the first loop, or on its
            ' error exit, before being reopened.
            FileOpen(1, strName, Microsoft.VisualBasic.OpenMode.Input)

            idLayer1 = 0
            ' Each record is four comma-delimited fields read with Input: layer name, color
            ' number, linetype name and a True/False on state. Example: the record
            ' 天花給水設備,1,HIDDEN,True gives name 天花給水設備, color 1, linetype HIDDEN and on True.
            Do Until EOF(1)
                ' Err is cleared for each record so that an error left by an earlier record, or by
                ' the layer loop, is not taken as a read error of this one.
                Err.Clear()
                Input(1, idLayerName)
                Input(1, idLayerColor)
                Input(1, idLayerLinetype)
                Input(1, idLayerOnOff)
                ' The counter is raised before the check, so the message reports the failing
                ' record's number counting from 1.
                idLayer1 = idLayer1 + 1
                ' A read error, a blank name, color 0 or a blank linetype rejects the file. The
                ' user is told which record failed, the file is closed and opened in Notepad for
                ' editing, and the routine stops, so the second file and the reference layers are
                ' not processed.
                If Err.Number <> 0 Or idLayerName = "" Or idLayerColor = 0 Or idLayerLinetype = "" Then
                    Call MsgBox(strName & " 檔案不正確。" & vbCrLf _
                      & "第 " & idLayer1 & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", strName)
                    Exit Sub
                End If
                ' The "*" prefix makes the Like test match every layer whose name ends with the
                ' given text. Example: 天花給水設備 matches B_天花給水設備, B_原天花給水設備 and I_天花給水設備 alike. Any
                ' ?, # or [ in the file's name also acts as a Like pattern character.
                idLayerName = "*" & idLayerName
                For Each AcadLayerItem In ThisDrawing.Layers
                    If AcadLayerItem.Name Like idLayerName Then
                        ' Every matching layer takes the record's color, linetype and on state,
                        ' overwriting whatever an earlier record set.
                        AcadLayerItem.color = idLayerColor
                        AcadLayerItem.Linetype = idLayerLinetype
                        AcadLayerItem.LayerOn = idLayerOnOff
                    End If
                Next AcadLayerItem
            Loop
            FileClose(1)
        Else
            ' A missing first file is only reported; the routine goes on to the second file.
            Call MsgBox(strName & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If


        ' The second file is read with the same record format, checks and name matching as the
        ' first.
        strName = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"

        If My.Computer.FileSystem.FileExists(strName) = True Then
            FileOpen(1, strName, Microsoft.VisualBasic.OpenMode.Input)

            idLayerCS = 0
            Do Until EOF(1)
                Err.Clear()
                Input(1, idLayerName)
                Input(1, idLayerColor)
                Input(1, idLayerLinetype)
                Input(1, idLayerOnOff)
                idLayerCS = idLayerCS + 1
                If Err.Number <> 0 Or idLayerName = "" Or idLayerColor = 0 Or idLayerLinetype = "" Then
                    Call MsgBox(strName & " 檔案不正確。" & vbCrLf _
                      & "第 " & idLayerCS & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", strName)
                    Exit Sub
                End If
                idLayerName = "*" & idLayerName
                For Each AcadLayerItem In ThisDrawing.Layers
                    If AcadLayerItem.Name Like idLayerName Then
                        AcadLayerItem.color = idLayerColor
                        AcadLayerItem.Linetype = idLayerLinetype
                        AcadLayerItem.LayerOn = idLayerOnOff
                    End If
                Next AcadLayerItem
            Loop
            FileClose(1)
        Else
            Call MsgBox(strName & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If
        '
        ' This idDrawIRef need to appear once because it is the reference of idDrawI.
        '
        If Not (idDrawIRef) Then

            ' Runs only while idDrawIRef is False; see the toggle in y for when that holds.
            Call idDrawRef.idDrawRefQ()
            Call idDrawRef.idDrawRefE()
            Call idDrawRef.idDrawRefF()
            Call idDrawRef.idDrawRefG()
            Call idDrawRef.idDrawRefH()


        End If
        '
    End Sub
    ''' <summary>
    ''' Resets layers, makes sure the HIDDEN linetype is loaded, recolors two existing B_ layers,
    ''' and then makes I_天花給水設備 current with color 1 and the HIDDEN linetype.
    ''' </summary>
    Public Sub idDrawI1()
        On Error Resume Next

        ' idDrawIShow runs first because it turns layers off and reapplies the file settings; the
        ' layer set up afterwards is then forced on and thawed, so it stays visible whatever the
        ' files said.
        Call idDrawIShow()

        Dim idLinetypeName As String
        Dim idIndex As Integer
        idLinetypeName = ""
        ' Scans the loaded linetypes by name so that Load is only called when HIDDEN is not yet in
        ' the drawing.
        For idIndex = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idIndex).Name = "HIDDEN" Then
                idLinetypeName = ThisDrawing.Linetypes.Item(idIndex).Name
            End If
        Next
        If idLinetypeName = "" Then
            ' Loaded from acadiso.lin in the fixed library folder; if the file or the definition
            ' is missing, the failure is skipped under On Error Resume Next.
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        Dim idLayerItem As AcadLayer

        ' Existing layers are recolored to set them apart from the new I_ layer: color 14 for the
        ' one whose name contains 原, 11 for the other.
        idLayerItem = ThisDrawing.Layers.Item("B_原天花給水設備")
        idLayerItem.color = 14

        ' Clearing the variable matters: if the lookup on the next line fails, the color
        ' assignment after it acts on Nothing and is skipped, instead of recoloring the layer
        ' fetched above with 11.
        idLayerItem = Nothing
        idLayerItem = ThisDrawing.Layers.Item("B_天花給水設備")
        idLayerItem.color = 11

        ' The I_ layer is given its color and linetype, switched on, thawed and made current, so
        ' what the user draws next lands on it.
        idLayerItem = ThisDrawing.Layers.Add("I_天花給水設備")
        idLayerItem.color = 1
        idLayerItem.Linetype = "HIDDEN"
        idLayerItem.LayerOn = True
        idLayerItem.Freeze = False
        ThisDrawing.ActiveLayer = idLayerItem

        ' Only while idDrawIDC is True: opens DesignCenter and navigates to the blocks of a
        ' library drawing named after this layer.
        If idDrawIDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\I_天花給水設備.dwg\圖塊" & vbCr)

    End Sub
    ''' <summary>
    ''' Same steps as idDrawI1 for a pair of A_ layers and I_平面給水設備, with a continuous linetype, so
    ''' no linetype has to be loaded.
    ''' </summary>
    Public Sub idDrawI2()
        On Error Resume Next


        Call idDrawIShow()

        Dim idLayerItem As AcadLayer

        idLayerItem = ThisDrawing.Layers.Item("A_原平面給水設備")
        idLayerItem.color = 14
        ' As in idDrawI1, cleared so that a failed lookup on the next line does not recolor
        ' A_原平面給水設備 with 11.
        idLayerItem = Nothing
        idLayerItem = ThisDrawing.Layers.Item("A_平面給水設備")
        idLayerItem.color = 11
        idLayerItem = ThisDrawing.Layers.Add("I_平面給水設備")
        idLayerItem.color = 1
        idLayerItem.Linetype = "CONTINUOUS"
        idLayerItem.LayerOn = True
        idLayerItem.Freeze = False
        ThisDrawing.ActiveLayer = idLayerItem

        If idDrawIDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\I_平面給水設備.dwg\圖塊" & vbCr)

    End Sub
    ''' <summary>
    ''' Only creates and activates I_給水排水口 with a continuous linetype; no existing layers are
    ''' recolored.
    ''' </summary>
    Public Sub idDrawI3()
        On Error Resume Next


        Call idDrawIShow()

        Dim idLayerItem As AcadLayer

        idLayerItem = ThisDrawing.Layers.Add("I_給水排水口")
        idLayerItem.color = 1
        idLayerItem.Linetype = "CONTINUOUS"
        idLayerItem.LayerOn = True
        idLayerItem.Freeze = False
        ThisDrawing.ActiveLayer = idLayerItem

        If idDrawIDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\I_給水排水口.dwg\圖塊" & vbCr)

    End Sub
    ''' <summary>
    ''' idDrawI4 to idDrawI10 share one shape: ensure a linetype named in the code is in the
    ''' drawing, then make an I_ layer using it current and browse its library.
    ''' </summary>
    Public Sub idDrawI4()
        On Error Resume Next


        Call idDrawIShow()

        Dim idLinetypeName As String
        Dim idIndex As Integer
        idLinetypeName = ""
        For idIndex = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idIndex).Name = "冷水管" Then
                idLinetypeName = ThisDrawing.Linetypes.Item(idIndex).Name
            End If
        Next
        If idLinetypeName = "" Then
            ' This load only succeeds if acadiso.lin in that folder defines a linetype with
            ' exactly this name.
            ThisDrawing.Linetypes.Load("冷水管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        Dim idLayerItem As AcadLayer

        idLayerItem = ThisDrawing.Layers.Add("I_冷水管")
        idLayerItem.color = 1
        idLayerItem.Linetype = "冷水管"
        idLayerItem.LayerOn = True
        idLayerItem.Freeze = False
        ThisDrawing.ActiveLayer = idLayerItem

        If idDrawIDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\I_冷水管.dwg\圖塊" & vbCr)

    End Sub
    Public Sub idDrawI5()
        On Error Resume Next


        Call idDrawIShow()

        Dim idLinetypeName As String
        Dim idIndex As Integer
        idLinetypeName = ""
        For idIndex = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idIndex).Name = "熱水管" Then
                idLinetypeName = ThisDrawing.Linetypes.Item(idIndex).Name
            End If
        Next
        If idLinetypeName = "" Then
            ThisDrawing.Linetypes.Load("熱水管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        Dim idLayerItem As AcadLayer

        idLayerItem = ThisDrawing.Layers.Add("I_熱水管")
        idLayerItem.color = 1
        idLayerItem.Linetype = "熱水管"
        idLayerItem.LayerOn = True
        idLayerItem.Freeze = False
        ThisDrawing.ActiveLayer = idLayerItem

        If idDrawIDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\I_熱水管.dwg\圖塊" & vbCr)

    End Sub
    ''' <summary>
    ''' Same shape as idDrawI4, with the 排水管 linetype and layer.
    ''' </summary>
    Public Sub idDrawI6()
        On Error Resume Next


        Call idDrawIShow()

        Dim idLinetypeName As String
        Dim idIndex As Integer
        idLinetypeName = ""
        For idIndex = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idIndex).Name = "排水管" Then
                idLinetypeName = ThisDrawing.Linetypes.Item(idIndex).Name
            End If
        Next
        If idLinetypeName = "" Then
            ThisDrawing.Linetypes.Load("排水管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        Dim idLayerItem As AcadLayer

        idLayerItem = ThisDrawing.Layers.Add("I_排水管")
        idLayerItem.color = 1
        idLayerItem.Linetype = "排水管"
        idLayerItem.LayerOn = True
        idLayerItem.Freeze = False
        ThisDrawing.ActiveLayer = idLayerItem

        If idDrawIDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\I_排水管.dwg\圖塊" & vbCr)

    End Sub
    Public Sub idDrawI7()
        On Error Resume Next


        Call idDrawIShow()

        Dim idLinetypeName As String
        Dim idIndex As Integer
        idLinetypeName = ""
        For idIndex = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idIndex).Name = "污水管" Then
                idLinetypeName = ThisDrawing.Linetypes.Item(idIndex).Name
            End If
        Next
        If idLinetypeName = "" Then
            ThisDrawing.Linetypes.Load("污水管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        Dim idLayerItem As AcadLayer

        idLayerItem = ThisDrawing.Layers.Add("I_污水管")
        idLayerItem.color = 1
        idLayerItem.Linetype = "污水管"
        idLayerItem.LayerOn = True
        idLayerItem.Freeze = False
        ThisDrawing.ActiveLayer = idLayerItem
        If idDrawIDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\I_污水管.dwg\圖塊" & vbCr)

    End Sub
    Public Sub idDrawI8()
        On Error Resume Next


        Call idDrawIShow()

        Dim idLinetypeName As String
        Dim idIndex As Integer
        idLinetypeName = ""
        For idIndex = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idIndex).Name = "通氣管" Then
                idLinetypeName = ThisDrawing.Linetypes.Item(idIndex).Name
            End If
        Next
        If idLinetypeName = "" Then
            ThisDrawing.Linetypes.Load("通氣管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        Dim idLayerItem As AcadLayer

        idLayerItem = ThisDrawing.Layers.Add("I_通氣管")
        idLayerItem.color = 1
        idLayerItem.Linetype = "通氣管"
        idLayerItem.LayerOn = True
        idLayerItem.Freeze = False
        ThisDrawing.ActiveLayer = idLayerItem

        If idDrawIDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\I_通氣管.dwg\圖塊" & vbCr)

    End Sub
    ''' <summary>
    ''' Same shape as idDrawI4, with the 瓦斯管 linetype and layer.
    ''' </summary>
    Public Sub idDrawI9()
        On Error Resume Next


        Call idDrawIShow()

        Dim idLinetypeName As String
        Dim idIndex As Integer
        idLinetypeName = ""
        For idIndex = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idIndex).Name = "瓦斯管" Then
                idLinetypeName = ThisDrawing.Linetypes.Item(idIndex).Name
            End If
        Next
        If idLinetypeName = "" Then
            ThisDrawing.Linetypes.Load("瓦斯管", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        Dim idLayerItem As AcadLayer

        idLayerItem = ThisDrawing.Layers.Add("I_瓦斯管")
        idLayerItem.color = 1
        idLayerItem.Linetype = "瓦斯管"
        idLayerItem.LayerOn = True
        idLayerItem.Freeze = False
        ThisDrawing.ActiveLayer = idLayerItem
        If idDrawIDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\I_瓦斯管.dwg\圖塊" & vbCr)

    End Sub
    ''' <summary>
    ''' The layer name I_其它給水管線 differs from the linetype 其它管線 it uses; the library drawing follows
    ''' the layer name.
    ''' </summary>
    Public Sub idDrawI10()
        On Error Resume Next


        Call idDrawIShow()

        Dim idLinetypeName As String
        Dim idIndex As Integer
        idLinetypeName = ""
        For idIndex = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idIndex).Name = "其它管線" Then
                idLinetypeName = ThisDrawing.Linetypes.Item(idIndex).Name
            End If
        Next
        If idLinetypeName = "" Then
            ThisDrawing.Linetypes.Load("其它管線", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        Dim idLayerItem As AcadLayer

        idLayerItem = ThisDrawing.Layers.Add("I_其它給水管線")
        idLayerItem.color = 1
        idLayerItem.Linetype = "其它管線"
        idLayerItem.LayerOn = True
        idLayerItem.Freeze = False
        ThisDrawing.ActiveLayer = idLayerItem

        If idDrawIDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\I_其它給水管線.dwg\圖塊" & vbCr)

    End Sub
    ''' <summary>
    ''' Uses the HIDDEN linetype like idDrawI1, but its library drawing name has no I_ prefix, as in
    ''' idDrawI12 and idDrawI13.
    ''' </summary>
    Public Sub idDrawI11()
        On Error Resume Next


        Call idDrawIShow()

        Dim idLinetypeName As String
        Dim idIndex As Integer
        idLinetypeName = ""
        For idIndex = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idIndex).Name = "HIDDEN" Then
                idLinetypeName = ThisDrawing.Linetypes.Item(idIndex).Name
            End If
        Next
        If idLinetypeName = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        Dim idLayerItem As AcadLayer

        idLayerItem = ThisDrawing.Layers.Add("I_樑柱穿孔")
        idLayerItem.color = 1
        idLayerItem.Linetype = "HIDDEN"
        idLayerItem.LayerOn = True
        idLayerItem.Freeze = False
        ThisDrawing.ActiveLayer = idLayerItem
        If idDrawIDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\樑柱穿孔.dwg\圖塊" & vbCr)

    End Sub
    Public Sub idDrawI12()
        On Error Resume Next

        Call idDrawIShow()

        Dim idLayerItem As AcadLayer

        idLayerItem = ThisDrawing.Layers.Add("I_設備索引")
        idLayerItem.color = 1
        idLayerItem.Linetype = "CONTINUOUS"
        idLayerItem.LayerOn = True
        idLayerItem.Freeze = False
        ThisDrawing.ActiveLayer = idLayerItem

        If idDrawIDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\設備索引.dwg\圖塊" & vbCr)

    End Sub
    ''' <summary>
    ''' Loads the CENTER linetype on demand, the same way the pipe commands load theirs.
    ''' </summary>
    Public Sub idDrawI13()
        On Error Resume Next


        Call idDrawIShow()

        Dim idLinetypeName As String
        Dim idIndex As Integer
        idLinetypeName = ""
        For idIndex = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idIndex).Name = "CENTER" Then
                idLinetypeName = ThisDrawing.Linetypes.Item(idIndex).Name
            End If
        Next
        If idLinetypeName = "" Then
            ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        Dim idLayerItem As AcadLayer

        idLayerItem = ThisDrawing.Layers.Add("I_中心線")
        idLayerItem.color = 1
        idLayerItem.Linetype = "CENTER"
        idLayerItem.LayerOn = True
        idLayerItem.Freeze = False
        ThisDrawing.ActiveLayer = idLayerItem

        If idDrawIDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\中心線.dwg\圖塊" & vbCr)

    End Sub
    Public Sub idDrawI14()
        On Error Resume Next


        Call idDrawIShow()

        Dim idLayerItem As AcadLayer

        idLayerItem = ThisDrawing.Layers.Add("I_標註尺寸")
        idLayerItem.color = 1
        idLayerItem.Linetype = "CONTINUOUS"
        idLayerItem.LayerOn = True
        idLayerItem.Freeze = False
        ThisDrawing.ActiveLayer = idLayerItem

        ' Shows the toolbar named 標註 through the -TOOLBAR command's Show option, whether or not
        ' DesignCenter browsing is on.
        ThisDrawing.SendCommand("_-toolbar 標註 _s" & vbCr)

        If idDrawIDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\標註尺寸.dwg\圖塊" & vbCr)
    End Sub
    Public Sub idDrawI15()
        On Error Resume Next


        Call idDrawIShow()

        Dim idLayerItem As AcadLayer

        idLayerItem = ThisDrawing.Layers.Add("I_文字說明")
        idLayerItem.color = 1
        idLayerItem.Linetype = "CONTINUOUS"
        idLayerItem.LayerOn = True
        idLayerItem.Freeze = False
        ThisDrawing.ActiveLayer = idLayerItem

        If idDrawIDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\文字說明.dwg\圖塊" & vbCr)

    End Sub
    ''' <summary>
    ''' Loads the DIVIDE2 linetype on demand like the others and uses it for the I_詳大樣框 layer.
    ''' </summary>
    Public Sub idDrawI16()
        On Error Resume Next


        Call idDrawIShow()

        Dim idLinetypeName As String
        Dim idIndex As Integer
        idLinetypeName = ""
        For idIndex = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(idIndex).Name = "DIVIDE2" Then
                idLinetypeName = ThisDrawing.Linetypes.Item(idIndex).Name
            End If
        Next
        If idLinetypeName = "" Then
            ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        Dim idLayerItem As AcadLayer

        idLayerItem = ThisDrawing.Layers.Add("I_詳大樣框")
        idLayerItem.color = 1
        idLayerItem.Linetype = "DIVIDE2"
        idLayerItem.LayerOn = True
        idLayerItem.Freeze = False
        ThisDrawing.ActiveLayer = idLayerItem

        If idDrawIDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\詳大樣框.dwg\圖塊" & vbCr)
    End Sub
    ''' <summary>
    ''' idDrawI17 and idDrawI18 both work on layer I_圖例說明. idDrawI17 browses its block library,
    ''' while idDrawI18 closes DesignCenter and zooms out before calling idMainCount.idBlocksManage.
    ''' </summary>
    Public Sub idDrawI17()
        On Error Resume Next


        Call idDrawIShow()

        Dim idLayerItem As AcadLayer

        idLayerItem = ThisDrawing.Layers.Add("I_圖例說明")
        idLayerItem.color = 1
        idLayerItem.Linetype = "CONTINUOUS"
        idLayerItem.LayerOn = True
        idLayerItem.Freeze = False
        ThisDrawing.ActiveLayer = idLayerItem

        If idDrawIDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\I_圖例說明.dwg\圖塊" & vbCr)
    End Sub
    Public Sub idDrawI18()
        On Error Resume Next


        Call idDrawIShow()

        Dim idLayerItem As AcadLayer

        idLayerItem = ThisDrawing.Layers.Add("I_圖例說明")
        idLayerItem.color = 1
        idLayerItem.Linetype = "CONTINUOUS"
        idLayerItem.LayerOn = True
        idLayerItem.Freeze = False
        ThisDrawing.ActiveLayer = idLayerItem

        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ' Same zoom sequence as in y: extents first, then a 0.95 relative zoom to leave a border
        ' around the drawing.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(AcRegenType.acActiveViewport)

        Call idMainCount.idBlocksManage()

    End Sub
    ''' <summary>
    ''' Turns DesignCenter browsing off: later idDrawI commands skip the DesignCenter step until y
    ''' runs again, and any open DesignCenter window is closed now.
    ''' </summary>
    Public Sub idDrawIDCoff()
        On Error Resume Next
        '
        idDrawIDC = False
        Call ThisDrawing.SendCommand("_adcclose" & vbCr)
        '
    End Sub
End Module
