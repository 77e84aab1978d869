' Sets up and drives a ceiling-plan drawing library inside AutoCAD through its COM interop
' objects. idDraw0B builds a pull-down menu once, places it and three other named menus on the
' menu bar, resets the drawing's display and zooms to the extents. Each menu entry runs a routine
' that first calls idDraw0BShow, which turns every layer off and then restores chosen layers from
' two text settings files. The routine then creates and configures one layer, makes it current
' and, while the library flag is on, opens DesignCenter on a matching block drawing or
' hatch-pattern file. Three shared flags control this: the menu is built only once, the reference
' routines run on alternate idDraw0B calls, and DesignCenter navigation stays on until
' idDraw0BDCoff clears it.
Option Explicit On
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput


Module idMain0B

  ''' <summary>
  ''' Used as the status-bar help text of every menu entry built in idMain0BMenu, so changing it
  ''' changes all of them at once.
  ''' </summary>
  Private Const idLicenseOrganization As String = "draleLia室內設計師  www.interior-studio.example"

  ''' <summary>
  ''' Set by idMain0BMenu and read again by idDraw0B to put menus on the menu bar, so idMain0BMenu
  ''' must have run before those inserts can work.
  ''' </summary>
  Private idMenuGroup As Autodesk.AutoCAD.Interop.AcadMenuGroup
  ''' <summary>
  ''' The ceiling-library pull-down. Every top-level entry and submenu is appended to it in source
  ''' order.
  ''' </summary>
  Private idMenu As Autodesk.AutoCAD.Interop.AcadPopupMenu
  Private idSubMenu As Autodesk.AutoCAD.Interop.AcadPopupMenu
  Private idSubSubMenu As Autodesk.AutoCAD.Interop.AcadPopupMenu
  ''' <summary>
  ''' Holds the item or separator just added, so the next line can set its help string.
  ''' </summary>
  Private idMenuItem As Autodesk.AutoCAD.Interop.AcadPopupMenuItem

  ''' <summary>
  ''' Set after the first idDraw0B call so the pull-down is built only once. Later calls reuse the
  ''' objects held in the fields above.
  ''' </summary>
  Private idMain0BMenuOK As Boolean
  ''' <summary>
  ''' Flipped on each idDraw0B call and read by idDraw0BShow, which runs the reference routines only
  ''' while this is False. Starting from False, the first call sets it True (no reference routines),
  ''' the second sets it False (they run), and the third sets it True again.
  ''' </summary>
  Private idDraw0BRef As Boolean
  ''' <summary>
  ''' True from the end of idDraw0B until idDraw0BDCoff runs. While it is True, each library routine
  ''' opens DesignCenter on its file; otherwise the routine only prepares the layer.
  ''' </summary>
  Private idDraw0BDC As Boolean

  ''' <summary>
  ''' These three are captured once, when the module is first used, so they keep referring to the
  ''' drawing that was active at that moment. ThisDrawing below looks up the active document again
  ''' on every access.
  ''' </summary>
  Private idDocument As Document = Core.Application.DocumentManager.MdiActiveDocument
  Private idEditor As Editor = Core.Application.DocumentManager.MdiActiveDocument.Editor
  Private idDatabase As Database = HostApplicationServices.WorkingDatabase

  '功能：取得ThisDrawing
  '傳回：ThisDrawing
  Public ReadOnly Property ThisDrawing() As Autodesk.AutoCAD.Interop.AcadDocument
    Get
      ' Converts the managed active Document to its COM AcadDocument, through which all layer,
      ' linetype, zoom and command-line calls in this module pass. Because it is evaluated on
      ' every use, it follows the user when they switch drawings.
      Return CType(DocumentExtension.GetAcadDocument(Core.Application.DocumentManager.MdiActiveDocument), Autodesk.AutoCAD.Interop.AcadDocument)
    End Get
  End Property

  '功能：圖庫初使
  Public Sub idDraw0B()
    ' Each failing COM call is skipped rather than stopping the routine, so a failed menu insert
    ' does not prevent the display reset and zoom that follow.
    On Error Resume Next
    ' The menu must exist before the menu-bar inserts below use idMenuGroup.
    If idMain0BMenuOK = False Then
      Call idMain0BMenu()
      idMain0BMenuOK = True
    End If

    ' The flag is flipped before idDraw0BShow is called below, so idDraw0BShow sees the new value.
    If idDraw0BRef = False Then
      idDraw0BRef = True
    Else
      idDraw0BRef = False
    End If

    ' Puts the named menus of the first menu group onto the menu bar, with an empty position
    ' argument. The first name is the pull-down built in idMain0BMenu; the other three are looked
    ' up by name in the same group.
    Call idMenuGroup.Menus.InsertMenuInMenuBar("原有天花圖", "")
    Call idMenuGroup.Menus.InsertMenuInMenuBar("圖紙比列", "")
    Call idMenuGroup.Menus.InsertMenuInMenuBar("列印出圖", "")
    Call idMenuGroup.Menus.InsertMenuInMenuBar("計算圖面", "")

    ' Resets layer visibility from the settings files and, depending on idDraw0BRef, runs the
    ' reference routines. After that, any open DesignCenter window is closed.
    Call idDraw0BShow()
    Call ThisDrawing.SendCommand("_adcclose" & Chr(13))

    ' Zooming to extents and then applying a relative scale of 0.95 zooms out slightly to leave a
    ' margin. For example, a view 1000 units wide at extents becomes about 1052.6 units wide (1000
    ' / 0.95). The regen then redraws the active viewport with the new layer settings.
    Call Application.AcadApplication.ZoomExtents()
    Call Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)
    Call ThisDrawing.Regen(Autodesk.AutoCAD.Interop.Common.AcRegenType.acActiveViewport)

    ' Set last, so DesignCenter navigation by the library routines starts only once this setup has
    ' finished.
    idDraw0BDC = True
  End Sub

  '功能：圖庫功能表
  Private Sub idMain0BMenu()
    ' Adds the pull-down to the first loaded menu group (index 0). Each macro is a command name
    ' followed by Chr(13), which acts as Enter, so picking the entry runs that command. Passing
    ' Count + 1 as the index places each entry after those already added, so the menu reads in
    ' source order.
    On Error Resume Next
    idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)

    idMenu = idMenuGroup.Menus.Add("原有天花圖")

    ' Each macro text matches the name of the routine of the same number below, so renaming a
    ' routine also means changing its macro string here.
    idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "可  見  樑", "idDraw0B1" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "隱  藏  樑", "idDraw0B2" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    ' Separators returned by AddSeparator are given no help string.
    idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

    idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花屋簷", "idDraw0B3" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "遮  雨  棚", "idDraw0B4" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

    idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "造型天花", "idDraw0B5" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "暗架天花", "idDraw0B6" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "明架天花", "idDraw0B7" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "光溝天花", "idDraw0B8" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "包樑天花", "idDraw0B9" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

    idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花線板", "idDraw0B10" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

    idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天  井  窗", "idDraw0B11" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "窗  帘  盒", "idDraw0B12" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "維  修  孔", "idDraw0B13" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

    idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "門扇上框", "idDraw0B14" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

    idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "衛浴設備", "idDraw0B15" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "廚具設備", "idDraw0B16" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    ' The lighting submenu: entries 17 to 24 go into it, and the top-level list resumes at entry
    ' 25 on idMenu.
    idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "燈具設備")

    idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "吊式燈", "idDraw0B17" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

    idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "嵌入燈", "idDraw0B18" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "吸頂燈", "idDraw0B19" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "軌道燈", "idDraw0B20" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

    idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "ＯＡ燈", "idDraw0B21" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

    idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "吊扇燈", "idDraw0B22" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

    idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "隱藏天燈", "idDraw0B23" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)

    idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "天花燈具", "idDraw0B24" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization

    ' These entries go back on idMenu and follow the lighting submenu at the top level.
    idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "電力設備", "idDraw0B25" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "給水設備", "idDraw0B26" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

    idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "空調設備", "idDraw0B27" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "消防設備", "idDraw0B28" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "資訊設備", "idDraw0B29" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "保全設備", "idDraw0B30" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "視聽設備", "idDraw0B31" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

    idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "指標設備", "idDraw0B32" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "招牌設備", "idDraw0B33" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)

    ' idSubMenu is reused for every submenu and reassigned for each one below. Items added
    ' through it go to whichever submenu was created last.
    idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "標示說明")

    idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "中  心  線", "idDraw0B34" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註尺寸", "idDraw0B35" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "文字說明", "idDraw0B36" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization

    idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "詳大樣框", "idDraw0B37" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "圖例說明", "idDraw0B38" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization

    idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "建立圖例", "idDraw0B39" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization

    ' Seven shading entries, numbered 40 to 46. Each one sets up a differently named layer, and
    ' all of them open the same hatch-pattern file.
    idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "天花塗示")

    idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "1. 純黑色", "idDraw0B40" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "2. 暗灰階", "idDraw0B41" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "3. 深灰階", "idDraw0B42" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "4. 中灰階", "idDraw0B43" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "5. 淺灰階", "idDraw0B44" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "6. 淡灰階", "idDraw0B45" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
    idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "7. 純白色", "idDraw0B46" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization

    idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "參考設備")

    ' Reference entries call idDrawRef routines instead of the numbered idDraw0B ones. The
    ' character after & becomes the entry's keyboard accelerator, shown underlined in the menu.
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

    ' The last top-level entry runs idDraw0BDCoff, which turns DesignCenter navigation off until
    ' idDraw0B runs again.
    idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "關閉圖庫", "idDraw0BDCoff" & Chr(13))
    idMenuItem.HelpString = idLicenseOrganization
  End Sub

  '功能：配置圖面
  Private Sub idDraw0BShow()
    ' Brings the drawing to a known display state before every library action. It switches to
    ' model space, turns every layer off, and makes layer 0 white, continuous, on, thawed and
    ' current; the two settings files then switch chosen layers back on. Because each idDraw0B
    ' routine calls this first, any visibility the user changed by hand is reset on every menu
    ' pick.
    On Error Resume Next
    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    Dim ItemName As String
    Dim ItemColor As Integer
    Dim ItemLinetype As String
    Dim ItemOn As Boolean
    Dim idFile As String

    ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acModelSpace

    ' All layers are turned off first, so a layer that matches no line of the settings files stays
    ' hidden.
    For Each ItemLayers In ThisDrawing.Layers
      ItemLayers.LayerOn = False
    Next

    ItemLayers = ThisDrawing.Layers.Item("0")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acWhite
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ' Layer 0 is thawed before it becomes current, because AutoCAD does not allow a frozen layer
    ' to be the current layer.
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers

    ItemName = ""
    ItemLinetype = ""

    ' Each record holds four comma-separated fields read with Input: layer-name text, colour
    ' number, linetype name and a True/False on flag, for example 天花, 1, CONTINUOUS, True.
    idFile = "C:\室內設計中心\我的圖面\繪圖圖面\0B_原有天花配置圖.txt"

    If My.Computer.FileSystem.FileExists(idFile) Then
      ' Uses file number 1. The handle is closed before the second file opens with the same
      ' number, and also on the error path before leaving.
      FileOpen(1, idFile, Microsoft.VisualBasic.OpenMode.Input)

      Dim aii As Integer = 0

      Do Until EOF(1)
        ' Clearing the error before the four reads means Err.Number below reflects only this
        ' record. Otherwise a non-numeric colour, for instance, could be confused with an error
        ' left over from earlier, since On Error Resume Next hides all errors.
        Err.Clear()
        Input(1, ItemName)
        Input(1, ItemColor)
        Input(1, ItemLinetype)
        Input(1, ItemOn)
        ' aii counts the records read, so the message reports the record number. That equals the
        ' line number when each record sits on its own line.
        aii = aii + 1

        ' A record is rejected when a read failed or when the name, colour or linetype is blank;
        ' colour 0 counts as blank. After the message, the file is closed and opened in Notepad
        ' for correction, and Exit Sub then skips the second file and the reference routines as
        ' well.
        If Err.Number <> 0 Or ItemName = "" Or ItemColor = 0 Or ItemLinetype = "" Then
          MsgBox(idFile & " 檔案不正確。" & vbCrLf & _
            "第 " & aii & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", vbOKOnly + vbCritical, "draleLia室內設計師")
          FileClose(1)
          Process.Start("notepad.exe", idFile)
          Exit Sub
        End If
        ' The leading * turns the name into a Like pattern that matches any layer name ending with
        ' it. For example, 燈 becomes *燈, which matches G_原吊式燈 and G_原嵌入燈 but not G_原天花燈具. Every
        ' matching layer receives the record's colour, linetype and on/off value.
        ItemName = "*" & ItemName
        For Each ItemLayers In ThisDrawing.Layers
          If ItemLayers.Name Like ItemName Then
            ItemLayers.color = ItemColor
            ItemLayers.Linetype = ItemLinetype
            ItemLayers.LayerOn = ItemOn
          End If
        Next
      Loop
      FileClose(1)
    Else
      ' A missing file is only reported; processing continues with the next file.
      MsgBox(idFile & " 檔案不存在。", vbOKOnly + vbCritical, "draleLia室內設計師")
    End If

    ' The second settings file is applied after the first, so a layer matched by both ends up with
    ' this file's values. For example, if the first file turns *天花 layers on and this one turns
    ' them off, they end up off.
    idFile = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"

    If My.Computer.FileSystem.FileExists(idFile) Then
      FileOpen(1, idFile, Microsoft.VisualBasic.OpenMode.Input)

      ' This separate counter, scoped to its own block, restarts at 0, so error messages refer to
      ' this file's records.
      Dim aii As Integer = 0

      Do Until EOF(1)
        Err.Clear()
        Input(1, ItemName)
        Input(1, ItemColor)
        Input(1, ItemLinetype)
        Input(1, ItemOn)
        aii = aii + 1
        If Err.Number <> 0 Or ItemName = "" Or ItemColor = 0 Or ItemLinetype = "" Then
          MsgBox(idFile & " 檔案不正確。" & vbCrLf & _
            "第 " & aii & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", vbOKOnly + vbCritical, "draleLia室內設計師")
          FileClose(1)
          Process.Start("notepad.exe", idFile)
          Exit Sub
        End If
        ItemName = "*" & ItemName
        For Each ItemLayers In ThisDrawing.Layers
          If ItemLayers.Name Like ItemName Then
            ItemLayers.color = ItemColor
            ItemLayers.Linetype = ItemLinetype
            ItemLayers.LayerOn = ItemOn
          End If
        Next
      Loop
      FileClose(1)
    Else
      MsgBox(idFile & " 檔案不存在。", vbOKOnly + vbCritical, "draleLia室內設計師")
    End If

    ' Runs only while idDraw0BRef is False. Because the flag is read on every call, each library
    ' pick made after such an idDraw0B call also runs these routines.
    If idDraw0BRef = False Then
      Call idDrawRefQ()
      Call idDrawRefDoor()
      Call idDrawRefAB()
      Call idDrawRefEB()
      Call idDrawRefFB()
      Call idDrawRefGB()
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B1；翻譯名：可見樑；類別：B；縮寫：001。
  Public Sub idDraw0B1()
    ' Each library routine follows the same order: reset the display with idDraw0BShow, add the
    ' layer, set its colour, linetype, on state and thaw, make it current, then open DesignCenter
    ' only while idDraw0BDC is True. The layer is set up before it becomes current so that new
    ' objects land on a visible, thawed layer.
    On Error Resume Next
    Call idDraw0BShow() '顯示圖庫圖面設定值

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("0_原可見樑") '建立0_原可見樑圖層
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers '選取0_原可見樑為作用圖層
    ' The three commands are sent as one string, each ended by Chr(13) as Enter. _adcnavigate
    ' takes the library drawing's path, plus a folder inside that drawing, as its answer. The
    ' leading underscores select the English command names, so the string also works in localized
    ' AutoCAD.
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
          "_adcnavigate" & Chr(13) & _
          "C:\室內設計中心\平面圖庫\0_可見樑.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B2；翻譯名：隱藏樑；類別：B；縮寫：002。
  Public Sub idDraw0B2()
    On Error Resume Next
    Call idDraw0BShow() '顯示圖庫圖面設定值
    '設定隱藏線型的型式
    Dim idName As String = ""
    Dim ii As Integer
    ' HIDDEN must exist in the drawing before it is assigned to the layer below, so the linetype
    ' table is searched by name first.
    For ii = 0 To ThisDrawing.Linetypes.Count - 1
      If ThisDrawing.Linetypes.Item(ii).Name = "HIDDEN" Then
        idName = ThisDrawing.Linetypes.Item(ii).Name
      End If
    Next
    If idName = "" Then '如果隱藏線型找不到，就載入線型
      ' Loading a linetype name that already exists raises an error in AutoCAD, which is why the
      ' search comes first. The .lin file is read from the fixed library folder.
      Call ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
    End If

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("0_原隱藏樑") '建立0_原隱藏樑圖層
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ' If the load above failed, this assignment is skipped under On Error Resume Next, and the
    ' layer keeps its earlier linetype.
    ItemLayers.Linetype = "HIDDEN"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers '選取0_原隱藏樑為作用圖層
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
        "_adcnavigate" & Chr(13) & _
        "C:\室內設計中心\平面圖庫\0_隱藏樑.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B3；翻譯名：天花屋簷；類別：B；縮寫：003。
  Public Sub idDraw0B3()
    ' Makes sure HIDDEN is present in the drawing, as idDraw0B2 does, while the eave layer itself
    ' is given CONTINUOUS.
    On Error Resume Next
    Call idDraw0BShow()

    Dim idName As String = ""
    Dim ii As Integer
    For ii = 0 To ThisDrawing.Linetypes.Count - 1
      If ThisDrawing.Linetypes.Item(ii).Name = "HIDDEN" Then
        idName = ThisDrawing.Linetypes.Item(ii).Name
      End If
    Next
    If idName = "" Then
      Call ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
    End If

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("0_原天花屋簷")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
        "_adcnavigate" & Chr(13) & _
        "C:\室內設計中心\平面圖庫\0_天花屋簷.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B4；翻譯名：遮雨棚；類別：B；縮寫：004。
  Public Sub idDraw0B4()
    ' Same steps as idDraw0B3, with its own layer and drawing: HIDDEN is loaded if absent, but the
    ' layer is continuous.
    On Error Resume Next
    Call idDraw0BShow()

    Dim idName As String = ""
    Dim ii As Integer
    For ii = 0 To ThisDrawing.Linetypes.Count - 1
      If ThisDrawing.Linetypes.Item(ii).Name = "HIDDEN" Then
        idName = ThisDrawing.Linetypes.Item(ii).Name
      End If
    Next
    If idName = "" Then
      Call ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
    End If

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("0_原遮雨棚")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
        "_adcnavigate" & Chr(13) & _
        "C:\室內設計中心\平面圖庫\0_遮雨棚.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B5；翻譯名：造型天花；類別：B；縮寫：005。
  Public Sub idDraw0B5()
    ' Ceiling-type entries 5 to 13 share a plain pattern: no linetype load, a red continuous layer
    ' named 0_原 plus the entry label, and a library drawing with the matching 0_ name.
    On Error Resume Next
    Call idDraw0BShow()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("0_原造型天花")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
        "_adcnavigate" & Chr(13) & _
        "C:\室內設計中心\平面圖庫\0_造型天花.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B6；翻譯名：暗架天花；類別：B；縮寫：006。
  Public Sub idDraw0B6()
    ' The layer name and the drawing path are hard-coded separately, so renaming one does not
    ' rename the other.
    On Error Resume Next
    Call idDraw0BShow()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("0_原暗架天花")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
        "_adcnavigate" & Chr(13) & _
        "C:\室內設計中心\平面圖庫\0_暗架天花.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B7；翻譯名：明架天花；類別：B；縮寫：007。
  Public Sub idDraw0B7()
    ' Running this again re-applies the layer settings after idDraw0BShow, so the layer ends up
    ' red, continuous, on and thawed even if the user or a settings file changed it.
    On Error Resume Next
    Call idDraw0BShow()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("0_原明架天花")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
        "_adcnavigate" & Chr(13) & _
        "C:\室內設計中心\平面圖庫\0_明架天花.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B8；翻譯名：光溝天花；類別：B；縮寫：008。
  Public Sub idDraw0B8()
    ' Before idDraw0B has run, or after idDraw0BDCoff, the DesignCenter step is skipped entirely;
    ' the layer is still created and made current.
    On Error Resume Next
    Call idDraw0BShow()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("0_原光溝天花")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
        "_adcnavigate" & Chr(13) & _
        "C:\室內設計中心\平面圖庫\0_光溝天花.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B9；翻譯名：包樑天花；類別：B；縮寫：009。
  Public Sub idDraw0B9()
    ' A menu pick reaches this routine through the macro text idDraw0B9 set in idMain0BMenu.
    On Error Resume Next
    Call idDraw0BShow()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("0_原包樑天花")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
        "_adcnavigate" & Chr(13) & _
        "C:\室內設計中心\平面圖庫\0_包樑天花.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B10；翻譯名：天花線板；類別：B；縮寫：010。
  Public Sub idDraw0B10()
    ' After this call the active layer is 0_原天花線板, replacing the layer 0 that idDraw0BShow made
    ' current.
    On Error Resume Next
    Call idDraw0BShow()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("0_原天花線板")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
        "_adcnavigate" & Chr(13) & _
        "C:\室內設計中心\平面圖庫\0_天花線板.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B11；翻譯名：天井窗；類別：B；縮寫：011。
  Public Sub idDraw0B11()
    ' idDraw0BShow must run first because it makes layer 0 current; setting the new layer current
    ' afterwards is what leaves it active.
    On Error Resume Next
    Call idDraw0BShow()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("0_原天井窗")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
        "_adcnavigate" & Chr(13) & _
        "C:\室內設計中心\平面圖庫\0_天井窗.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B12；翻譯名：窗帘盒；類別：B；縮寫：012。
  Public Sub idDraw0B12()
    ' The library path is passed to the command line unchanged, and nothing here checks that the
    ' drawing exists.
    On Error Resume Next
    Call idDraw0BShow()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("0_原窗帘盒")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
        "_adcnavigate" & Chr(13) & _
        "C:\室內設計中心\平面圖庫\0_窗帘盒.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B13；翻譯名：維修孔；類別：B；縮寫：013。
  Public Sub idDraw0B13()
    ' Only the layer name, its settings and the library path differ from the neighbouring
    ' routines.
    On Error Resume Next
    Call idDraw0BShow()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("0_原維修孔")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
        "_adcnavigate" & Chr(13) & _
        "C:\室內設計中心\平面圖庫\0_維修孔.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B14；翻譯名：門扇上框；類別：B；縮寫：014。
  Public Sub idDraw0B14()
    ' idDrawGroupDoor runs after the display reset and before the door-header layer is set up, so
    ' this layer is still the current one when the routine ends.
    On Error Resume Next
    Call idDraw0BShow()

    Call idDrawGroupDoor()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("0_原門扇上框")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
        "_adcnavigate" & Chr(13) & _
        "C:\室內設計中心\平面圖庫\0_門扇上框.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B15；翻譯名：衛浴設備；類別：B；縮寫：015。
  Public Sub idDraw0B15()
    ' From here, the equipment layers are prefixed B_原天花, while their library drawings carry a
    ' letter prefix: E here, F for kitchens and H to P later. The same letters appear as
    ' accelerators in the reference submenu.
    On Error Resume Next
    Call idDraw0BShow()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("B_原天花衛浴設備")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
        "_adcnavigate" & Chr(13) & _
        "C:\室內設計中心\平面圖庫\E_天花衛浴設備.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B16；翻譯名：廚具設備；類別：B；縮寫：016。
  Public Sub idDraw0B16()
    ' Apart from the layer and drawing names, this matches idDraw0B15.
    On Error Resume Next
    Call idDraw0BShow()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("B_原天花廚具設備")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
        "_adcnavigate" & Chr(13) & _
        "C:\室內設計中心\平面圖庫\F_天花廚具設備.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B17；翻譯名：吊式燈；類別：G；縮寫：017。
  Public Sub idDraw0B17()
    ' Lighting entries 17 to 24 call idDrawGroupGB after the display reset, and they use layers
    ' prefixed G_原 with drawings prefixed G_.
    On Error Resume Next
    Call idDraw0BShow()
    Call idDrawGroupGB()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("G_原吊式燈")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
        "_adcnavigate" & Chr(13) & _
        "C:\室內設計中心\平面圖庫\G_吊式燈.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B18；翻譯名：嵌入燈；類別：G；縮寫：018。
  Public Sub idDraw0B18()
    ' idDrawGroupGB runs on every pick, not only the first, because it is called unconditionally
    ' after the display reset.
    On Error Resume Next
    Call idDraw0BShow()
    Call idDrawGroupGB()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("G_原嵌入燈")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
        "_adcnavigate" & Chr(13) & _
        "C:\室內設計中心\平面圖庫\G_嵌入燈.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B19；翻譯名：吸頂燈；類別：G；縮寫：019。
  Public Sub idDraw0B19()
    ' A settings-file line containing 吸頂燈 becomes the pattern *吸頂燈 and matches this layer, so on
    ' later picks that line controls its visibility until this routine sets it again.
    On Error Resume Next
    Call idDraw0BShow()
    Call idDrawGroupGB()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("G_原吸頂燈")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
        "_adcnavigate" & Chr(13) & _
        "C:\室內設計中心\平面圖庫\G_吸頂燈.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B20；翻譯名：軌道燈；類別：G；縮寫：020。
  Public Sub idDraw0B20()
    ' The settings files are applied before this layer is configured, so within this call the
    ' values set here win even if a settings line turned the layer off.
    On Error Resume Next
    Call idDraw0BShow()
    Call idDrawGroupGB()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("G_原軌道燈")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
        "_adcnavigate" & Chr(13) & _
        "C:\室內設計中心\平面圖庫\G_軌道燈.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B21；翻譯名：ＯＡ燈；類別：G；縮寫：021。
  Public Sub idDraw0B21()
    ' The menu label uses full-width ＯＡ, while the layer and drawing names use ASCII OA, so a
    ' settings line must use the ASCII form to match this layer.
    On Error Resume Next
    Call idDraw0BShow()
    Call idDrawGroupGB()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("G_原OA燈")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
        "_adcnavigate" & Chr(13) & _
        "C:\室內設計中心\平面圖庫\G_OA燈.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B22；翻譯名：吊扇燈；類別：G；縮寫：022。
  Public Sub idDraw0B22()
    ' Nothing is drawn here: the routine only prepares the layer and, while idDraw0BDC is True,
    ' the DesignCenter view of the library drawing.
    On Error Resume Next
    Call idDraw0BShow()
    Call idDrawGroupGB()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("G_原吊扇燈")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
        "_adcnavigate" & Chr(13) & _
        "C:\室內設計中心\平面圖庫\G_吊扇燈.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B23；翻譯名：隱藏天燈；類別：G；縮寫：023。
  Public Sub idDraw0B23()
    ' The only lighting entry that uses a dashed linetype: HIDDEN is loaded if absent and then
    ' assigned to the layer.
    On Error Resume Next
    Call idDraw0BShow()
    Call idDrawGroupGB()

    Dim idName As String = ""
    Dim ii As Integer
    For ii = 0 To ThisDrawing.Linetypes.Count - 1
      If ThisDrawing.Linetypes.Item(ii).Name = "HIDDEN" Then
        idName = ThisDrawing.Linetypes.Item(ii).Name
      End If
    Next
    If idName = "" Then
      Call ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
    End If

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("G_原隱藏天燈")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "HIDDEN"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
        "_adcnavigate" & Chr(13) & _
        "C:\室內設計中心\平面圖庫\G_隱藏天燈.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B24；翻譯名：天花燈具；類別：G；縮寫：024。
  Public Sub idDraw0B24()
    ' The last lighting submenu entry; it follows the same pattern as idDraw0B17.
    On Error Resume Next
    Call idDraw0BShow()
    Call idDrawGroupGB()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("G_原天花燈具")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
        "_adcnavigate" & Chr(13) & _
        "C:\室內設計中心\平面圖庫\G_天花燈具.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B25；翻譯名：電氣設備；類別：B；縮寫：025。
  Public Sub idDraw0B25()
    ' Equipment entries 25 to 33 share one pattern: no group routine, a B_原天花 layer, and a library
    ' drawing lettered H to P.
    On Error Resume Next
    Call idDraw0BShow()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("B_原天花電力設備")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
        "_adcnavigate" & Chr(13) & _
        "C:\室內設計中心\平面圖庫\H_天花電力設備.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B26；翻譯名：給水設備；類別：B；縮寫：026。
  Public Sub idDraw0B26()
    On Error Resume Next
    Call idDraw0BShow()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("B_原天花給水設備")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
        "_adcnavigate" & Chr(13) & _
        "C:\室內設計中心\平面圖庫\I_天花給水設備.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B27；翻譯名：空調設備；類別：B；縮寫：027。
  Public Sub idDraw0B27()
    ' The layer ends up red and continuous whatever the settings files set for it earlier in the
    ' same call.
    On Error Resume Next
    Call idDraw0BShow()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("B_原天花空調設備")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
        "_adcnavigate" & Chr(13) & _
        "C:\室內設計中心\平面圖庫\J_天花空調設備.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B28；翻譯名：消防設備；類別：B；縮寫：028。
  Public Sub idDraw0B28()
    ' A menu pick reaches this routine through the macro text idDraw0B28 set in idMain0BMenu.
    On Error Resume Next
    Call idDraw0BShow()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("B_原天花消防設備")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
        "_adcnavigate" & Chr(13) & _
        "C:\室內設計中心\平面圖庫\K_天花消防設備.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B29；翻譯名：資訊設備；類別：B；縮寫：029。
  Public Sub idDraw0B29()
    ' Only layer properties and the DesignCenter view change; no entities are added or edited.
    On Error Resume Next
    Call idDraw0BShow()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("B_原天花資訊設備")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
        "_adcnavigate" & Chr(13) & _
        "C:\室內設計中心\平面圖庫\L_天花資訊設備.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B30；翻譯名：保全設備；類別：B；縮寫：030。
  Public Sub idDraw0B30()
    ' Library letter M is paired here with the B_原天花保全設備 layer.
    On Error Resume Next
    Call idDraw0BShow()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("B_原天花保全設備")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
        "_adcnavigate" & Chr(13) & _
        "C:\室內設計中心\平面圖庫\M_天花保全設備.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B31；翻譯名：視聽設備；類別：B；縮寫：031。
  Public Sub idDraw0B31()
    ' Library letter N is paired here with the B_原天花視聽設備 layer.
    On Error Resume Next
    Call idDraw0BShow()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("B_原天花視聽設備")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
        "_adcnavigate" & Chr(13) & _
        "C:\室內設計中心\平面圖庫\N_天花視聽設備.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B32；翻譯名：指標設備；類別：B；縮寫：032。
  Public Sub idDraw0B32()
    ' Library letter O is paired here with the B_原天花指標設備 layer.
    On Error Resume Next
    Call idDraw0BShow()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("B_原天花指標設備")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
        "_adcnavigate" & Chr(13) & _
        "C:\室內設計中心\平面圖庫\O_天花指標設備.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B33；翻譯名：招牌設備；類別：B；縮寫：033。
  Public Sub idDraw0B33()
    ' The last lettered equipment entry, using library letter P.
    On Error Resume Next
    Call idDraw0BShow()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("B_原天花招牌設備")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
        "_adcnavigate" & Chr(13) & _
        "C:\室內設計中心\平面圖庫\P_天花招牌設備.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B34；翻譯名：中心線；類別：B；縮寫：，。
  Public Sub idDraw0B34()
    ' CENTER is checked and loaded the same way as HIDDEN in idDraw0B2, then assigned to the
    ' centre-line layer. This library drawing has no letter prefix.
    On Error Resume Next
    Call idDraw0BShow()

    Dim idName As String = ""
    Dim ii As Integer
    For ii = 0 To ThisDrawing.Linetypes.Count - 1
      If ThisDrawing.Linetypes.Item(ii).Name = "CENTER" Then
        idName = ThisDrawing.Linetypes.Item(ii).Name
      End If
    Next
    If idName = "" Then
      Call ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
    End If

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("B_原中心線")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CENTER"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
          "_adcnavigate" & Chr(13) & _
          "C:\室內設計中心\平面圖庫\中心線.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B35；翻譯名：標註尺寸；類別：B；縮寫：，。
  Public Sub idDraw0B35()
    On Error Resume Next
    Call idDraw0BShow()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("B_原標註尺寸")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    ' -TOOLBAR with the show option displays the named dimension toolbar. This runs whether or not
    ' idDraw0BDC is set.
    Call ThisDrawing.SendCommand("_-toolbar 標註 _s" & Chr(13))
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
        "_adcnavigate" & Chr(13) & _
        "C:\室內設計中心\平面圖庫\標註尺寸.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B36；翻譯名：文字說明；類別：B；縮寫：，。
  Public Sub idDraw0B36()
    ' The text-notes layer, following the same pattern as the other drawings without a prefix.
    On Error Resume Next
    Call idDraw0BShow()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("B_原文字說明")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
          "_adcnavigate" & Chr(13) & _
          "C:\室內設計中心\平面圖庫\文字說明.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B37；翻譯名：詳大樣框；類別：B；縮寫：，。
  Public Sub idDraw0B37()
    ' DIVIDE2 is loaded from the library .lin file when missing and assigned to the detail-frame
    ' layer.
    On Error Resume Next
    Call idDraw0BShow()

    Dim idName As String = ""
    Dim ii As Integer
    For ii = 0 To ThisDrawing.Linetypes.Count - 1
      If ThisDrawing.Linetypes.Item(ii).Name = "DIVIDE2" Then
        idName = ThisDrawing.Linetypes.Item(ii).Name
      End If
    Next
    If idName = "" Then
      Call ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
    End If

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("B_原詳大樣框")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "DIVIDE2"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
          "_adcnavigate" & Chr(13) & _
          "C:\室內設計中心\平面圖庫\詳大樣框.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B38；翻譯名：圖例說明；類別：B；縮寫：，。
  Public Sub idDraw0B38()
    ' The legend layer B_原圖例說明 is also used by idDraw0B39.
    On Error Resume Next
    Call idDraw0BShow()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("B_原圖例說明")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
          "_adcnavigate" & Chr(13) & _
          "C:\室內設計中心\平面圖庫\B_圖例說明.dwg\圖塊" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B39；翻譯名：建立圖例；類別：B；縮寫：，。
  Public Sub idDraw0B39()
    ' Uses the same layer as idDraw0B38, but instead of navigating DesignCenter it closes it,
    ' zooms to extents with the same 0.95 margin as idDraw0B and regenerates. The close runs
    ' regardless of idDraw0BDC.
    On Error Resume Next
    Call idDraw0BShow()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("B_原圖例說明")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers

    Call ThisDrawing.SendCommand("_adcclose" & Chr(13))
    Call Application.AcadApplication.ZoomExtents()
    Call Application.AcadApplication.ZoomScaled(0.95, Autodesk.AutoCAD.Interop.Common.AcZoomScaleType.acZoomScaledRelative)
    Call ThisDrawing.Regen(Autodesk.AutoCAD.Interop.Common.AcRegenType.acActiveViewport) '重新計算螢幕
    ' idBlocksManage runs last, after the zoom and regen have finished.
    Call idMainCount.idBlocksManage()

  End Sub

  '功能：圖庫名稱：idDraw0B40；翻譯名：純黑色；類別：B；縮寫：，。
  Public Sub idDraw0B40()
    ' Shading entries 40 to 46 each prepare a differently named red layer and point DesignCenter
    ' at the acadiso.pat hatch-pattern file instead of a block drawing. The shade appears only in
    ' the layer name.
    On Error Resume Next
    Call idDraw0BShow()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("B_原天花塗示黑色")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
          "_adcnavigate" & Chr(13) & _
          "C:\室內設計中心\圖面型式\acadiso.pat" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B41；翻譯名：暗灰階；類別：B；縮寫：，。
  Public Sub idDraw0B41()
    ' The same as idDraw0B40 except for the layer name.
    On Error Resume Next
    Call idDraw0BShow()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("B_原天花塗示暗灰")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
          "_adcnavigate" & Chr(13) & _
          "C:\室內設計中心\圖面型式\acadiso.pat" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B42；翻譯名：深灰階；類別：B；縮寫：，。
  Public Sub idDraw0B42()
    ' The same as idDraw0B40 except for the layer name.
    On Error Resume Next
    Call idDraw0BShow()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("B_原天花塗示深灰")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
          "_adcnavigate" & Chr(13) & _
          "C:\室內設計中心\圖面型式\acadiso.pat" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B43；翻譯名：中灰階；類別：B；縮寫：，。
  Public Sub idDraw0B43()
    ' The same as idDraw0B40 except for the layer name.
    On Error Resume Next
    Call idDraw0BShow()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("B_原天花塗示中灰")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
          "_adcnavigate" & Chr(13) & _
          "C:\室內設計中心\圖面型式\acadiso.pat" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B44；翻譯名：淺灰階；類別：B；縮寫：，。
  Public Sub idDraw0B44()
    ' The same as idDraw0B40 except for the layer name.
    On Error Resume Next
    Call idDraw0BShow()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("B_原天花塗示淺灰")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
          "_adcnavigate" & Chr(13) & _
          "C:\室內設計中心\圖面型式\acadiso.pat" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B45；翻譯名：淡灰階；類別：B；縮寫：，。
  Public Sub idDraw0B45()
    ' The same as idDraw0B40 except for the layer name.
    On Error Resume Next
    Call idDraw0BShow()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("B_原天花塗示淡灰")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
          "_adcnavigate" & Chr(13) & _
          "C:\室內設計中心\圖面型式\acadiso.pat" & Chr(13))
    End If
  End Sub

  '功能：圖庫名稱：idDraw0B46；翻譯名：白色；類別：B；縮寫：，。
  Public Sub idDraw0B46()
    ' The last shading entry; like the others, its layer is red even though the name refers to
    ' white.
    On Error Resume Next
    Call idDraw0BShow()

    Dim ItemLayers As Autodesk.AutoCAD.Interop.Common.AcadLayer
    ItemLayers = ThisDrawing.Layers.Add("B_原天花塗示白色")
    ItemLayers.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
    ItemLayers.Linetype = "CONTINUOUS"
    ItemLayers.LayerOn = True
    ItemLayers.Freeze = False
    ThisDrawing.ActiveLayer = ItemLayers
    If idDraw0BDC = True Then
      Call ThisDrawing.SendCommand("_adcenter" & Chr(13) & _
          "_adcnavigate" & Chr(13) & _
          "C:\室內設計中心\圖面型式\acadiso.pat" & Chr(13))
    End If
  End Sub

  '功能：關閉idDraw0B圖庫
  Public Sub idDraw0BDCoff()
    ' Clears idDraw0BDC so that later picks only prepare layers, and closes DesignCenter now. The
    ' next idDraw0B call sets the flag again.
    On Error Resume Next
    idDraw0BDC = False
    Call ThisDrawing.SendCommand("_adcclose" & Chr(13))
  End Sub
End Module
