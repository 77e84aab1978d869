' Builds a ceiling-plan drafting menu in AutoCAD through the COM interop layer and runs the
' drawing routines behind it. The entry routine i creates the popup menu once, flips whether
' reference content is shown, resets layer visibility from two text settings files through
' idDrawBShow, and then frames the drawing. Each menu item enters a command name that matches one
' of the idDrawBn routines. Most of these routines reset the layers, dim the matching 原 layer,
' make a red drawing layer current and, when the DesignCenter flag is on, open DesignCenter at a
' block or pattern library. The flags idMainBMenuOK, idDrawBRef and idDrawBDC are module state
' shared by all routines, and idDrawBDC stays False until i has run once.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

''' <summary>
''' The Dim fields below are private to the module and keep their values for as long as the module
''' is loaded, so the flags carry over from one menu command to the next.
''' </summary>
Module idMainB  '-----------------------------
    ''' <summary>
    ''' This is evaluated once, when the module is first used. Unlike ThisDrawing, it does not
    ''' follow a later switch of the active document.
    ''' </summary>
    Dim idDocument As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
    Dim idEditor As Autodesk.AutoCAD.EditorInput.Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
    ''' <summary>
    ''' The working database is captured at the same moment as the document above and does not
    ''' change with later document switches.
    ''' </summary>
    Dim idDatabase As Autodesk.AutoCAD.DatabaseServices.Database = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase
    ''' <summary>
    ''' The menu group is set in idMainBMenu and reused by i each time it puts menus on the menu
    ''' bar.
    ''' </summary>
    Dim idMenuGroup As AcadMenuGroup
    Dim idMenu As AcadPopupMenu
    ''' <summary>
    ''' The same variable is reassigned for each submenu in turn. Items are therefore added to
    ''' whichever submenu was created most recently.
    ''' </summary>
    Dim idSubMenu As AcadPopupMenu
    Dim idSubSubMenu As AcadPopupMenu
    ''' <summary>
    ''' This holds only the most recently added item, so that its HelpString can be set on the next
    ''' line.
    ''' </summary>
    Dim idMenuItem As AcadPopupMenuItem
    ''' <summary>
    ''' This becomes True after the first build, so repeated calls to i do not add a second copy of
    ''' the menu.
    ''' </summary>
    Dim idMainBMenuOK As Boolean
    ''' <summary>
    ''' It starts False and is inverted on every call to i. While it is False, idDrawBShow also runs
    ''' the idDrawRef routines.
    ''' </summary>
    Dim idDrawBRef As Boolean
    ''' <summary>
    ''' This gates DesignCenter navigation in every idDrawBn. It is set True at the end of i and
    ''' cleared by idDrawBDCoff.
    ''' </summary>
    Dim idDrawBDC As Boolean
   ''' <summary>
   ''' The COM document is looked up again on every access, so each routine works on whichever
   ''' drawing is active at the moment it runs.
   ''' </summary>
   Public ReadOnly Property ThisDrawing() As AcadDocument
      Get
            Return Autodesk.AutoCAD.ApplicationServices.DocumentExtension.GetAcadDocument(Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument)
      End Get
   End Property
    ''' <summary>
    ''' This text is assigned as the help string of every menu item built in idMainBMenu.
    ''' </summary>
    Private Const idLicenseOrganization As String = "draleLia室內設計師  www.ceiling-works.example"
    '==============================================
    Public Sub i()
        ' Errors are swallowed and execution continues with the next line. A failed menu insertion
        ' therefore still leads on to the layer reset, zoom and regen below.
        On Error Resume Next
        ' The menu is built only on the first call in a session and is reused after that.
        If (idMainBMenuOK = False) Then
            idMainBMenu()
            idMainBMenuOK = True
        End If
        ' This is a toggle. First call: False becomes True, so idDrawBShow skips the reference
        ' routines. Second call: True becomes False, so the references are drawn. Third call: True
        ' again. Every later idDrawBn calls idDrawBShow, so it follows whichever state the last
        ' call to i left.
        If (idDrawBRef = False) Then
            idDrawBRef = True
        Else
            idDrawBRef = False
        End If
        ' The group's menus are placed on the menu bar by name. This is repeated on every call,
        ' not only when the menu is first built.
        idMenuGroup.Menus.InsertMenuInMenuBar("天花配置圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("圖紙比列", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("列印出圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("計算圖面", "")
        ' Layers are reset before the zoom and regen, so the regenerated view shows the new on/off
        ' states.
        idDrawBShow()
        ' The DesignCenter panel is closed before the view is framed.
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ' ZoomExtents fits the whole drawing. The relative scale of 0.95 then shrinks it slightly:
        ' extents 1000 units wide end up filling about 95% of the view, which leaves a margin.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(AcRegenType.acActiveViewport)
        ' From here on, every idDrawBn opens DesignCenter at its library. This continues until
        ' idDrawBDCoff clears the flag.
        idDrawBDC = True
        '------------------
    End Sub  '-----------------------------
    '==============================================
    Private Sub idMainBMenu()  '-----------------------------
        ' Errors are swallowed here too. If one Add call fails, building continues with the next
        ' entry.
        On Error Resume Next
        '-----------------------------------
        idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)
        ' The new popup menu is created in the first menu group of the application.
        idMenu = idMenuGroup.Menus.Add("天花配置圖")
        ' Passing Count + 1 as the index appends the entry after the current last one, so entries
        ' appear in code order. The macro ends in vbCr, so picking the item types the command name
        ' and presses Enter.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "可  見  樑", "idDrawB1" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "隱  藏  樑", "idDrawB2" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' Separators also take an index and are counted in Count, so later entries still append
        ' after them.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花屋簷", "idDrawB3" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "遮  雨  棚", "idDrawB4" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "造型天花", "idDrawB5" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "暗架天花", "idDrawB6" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "明架天花", "idDrawB7" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "光溝天花", "idDrawB8" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "包樑天花", "idDrawB9" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天花線板", "idDrawB10" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "天  井  窗", "idDrawB11" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "窗  帘  盒", "idDrawB12" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "維  修  孔", "idDrawB13" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "門扇上框", "idDrawB14" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "衛浴設備", "idDrawB15" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "廚具設備", "idDrawB16" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' AddSubMenu returns a new popup, and the lighting items that follow go into it. At the
        ' 電力設備 entry, additions return to idMenu.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "燈具設備")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "吊式燈", "idDrawB17" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "嵌入燈", "idDrawB18" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "吸頂燈", "idDrawB19" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "軌道燈", "idDrawB20" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "ＯＡ燈", "idDrawB21" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "吊扇燈", "idDrawB22" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "隱藏天燈", "idDrawB23" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddSeparator(idSubMenu.Count + 1)
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "天花燈具", "idDrawB24" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' This entry goes back onto the top-level menu, after the lighting submenu.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "電力設備", "idDrawB25" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "給水設備", "idDrawB26" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "空調設備", "idDrawB27" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "消防設備", "idDrawB28" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "資訊設備", "idDrawB29" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "保全設備", "idDrawB30" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "視聽設備", "idDrawB31" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "指標設備", "idDrawB32" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "招牌設備", "idDrawB33" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        ' idSubMenu is reassigned here. The lighting submenu created earlier stays attached to
        ' idMenu.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "標示說明")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "中  心  線", "idDrawB34" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "標註尺寸", "idDrawB35" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "文字說明", "idDrawB36" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "詳大樣框", "idDrawB37" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "圖例說明", "idDrawB38" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "建立圖例", "idDrawB39" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' This third submenu holds seven shading entries, which run idDrawB40 to idDrawB46 in
        ' order.
        idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "天花塗示")
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "1. 純黑色", "idDrawB40" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "2. 暗灰階", "idDrawB41" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "3. 深灰階", "idDrawB42" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "4. 中灰階", "idDrawB43" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "5. 淺灰階", "idDrawB44" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "6. 淡灰階", "idDrawB45" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "7. 純白色", "idDrawB46" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        ' The reference submenu runs the idDrawRef command family rather than idDrawBn. The & in
        ' each label marks the letter after it as the item's access key.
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
        ' This entry and the ones after it have no access-key letter in their labels.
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

        ' The last top-level entry, after this separator, turns DesignCenter navigation off
        ' through idDrawBDCoff.
        idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "關閉圖庫", "idDrawBDCoff" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '--------------------------------------

    End Sub  '-----------------------------
   '=================================================================
   Public Sub idDrawBShow() '-----------------------------
      ' This routine resets the drawing to a known layer state. It turns every layer off, makes
      ' layer 0 current, then reapplies colour, linetype and on/off from two settings files. Every
      ' idDrawBn calls it first. Errors are swallowed, so bad input is detected afterwards through
      ' Err.Number.
      On Error Resume Next
      Dim idLayer As AcadLayer
      Dim id1 As String
      Dim idLayerColor As Integer
      Dim idLayerLinetype As String
      Dim idLayerState As Boolean

      ' Model space is made active before the layers are changed.
      ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
      ' Every layer is switched off first. Afterwards, only layer 0 and layers that a settings
      ' record turns on will be visible.
      For Each idLayer In ThisDrawing.Layers
         idLayer.LayerOn = False
      Next
      ' Layer 0 is set to white and CONTINUOUS, switched on and thawed before it is made current,
      ' because a frozen layer cannot be the current layer.
      idLayer = ThisDrawing.Layers.Item("0")
      idLayer.Color = AcColor.acWhite
      idLayer.Linetype = "CONTINUOUS"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      '-----------------------------------
      id1 = ""
      ' These variables are reused for every record and both files. Err.Number is what tells
      ' whether the latest read actually filled them.
      idLayerColor = 0
      idLayerLinetype = ""
        ' Each record in this file has four comma-separated fields: a layer-name suffix, a colour
        ' number, a linetype name and an on/off state.
        Dim idFileName As String = "C:\室內設計中心\我的圖面\繪圖圖面\B_天花配置圖.txt"
      ' If the file is missing, a message is shown and processing continues with the second file.
      If My.Computer.FileSystem.FileExists(idFileName) Then
         ' Both files use the fixed file number 1. Each block closes it before the next one opens
         ' it.
         FileOpen(1, idFileName, OpenMode.Input)
         Dim idError As Integer = 0
         Do Until EOF(1)
            ' Err is cleared for each record, so Err.Number reflects only the four reads that
            ' follow.
            Err.Clear()
            Input(1, id1)
            Input(1, idLayerColor)
            Input(1, idLayerLinetype)
            Input(1, idLayerState)
            ' This counts records, and the count is reported as the line number. For example, a
            ' failure on the third record reports 3. The count matches the text line only when
            ' each record sits on its own line.
            idError += 1
            ' A record is rejected on any read error, an empty name or linetype, or a colour of 0.
            If Err.Number <> 0 Or id1 = "" Or idLayerColor = 0 Or idLayerLinetype = "" Then
               MsgBox(idFileName & " 檔案不正確。" & vbCrLf & "第 " & idError & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。",
                      MsgBoxStyle.Critical,
                      "draleLia室內設計師")
               ' The file is closed before it is opened in Notepad. Exit Sub then skips the
               ' remaining records, the second file and the reference routines.
               FileClose(1)
               ' 開啟設定檔給使用者更正。
               System.Diagnostics.Process.Start("notepad.exe", idFileName)
               Exit Sub
            End If
            '---------------------
            id1 = "*" & id1
            ' Prefixing * makes Like match any layer whose name ends with the record's name. For
            ' example, 造型天花 becomes *造型天花, which matches both 0_造型天花 and 0_原造型天花. Any ?, # or [ in
            ' a name also acts as a Like wildcard.
            For Each idLayer In ThisDrawing.Layers
               If idLayer.Name Like id1 Then
                  ' Each record rewrites every layer it matches. When patterns overlap, a later
                  ' record wins over an earlier one.
                  idLayer.Color = idLayerColor
                  idLayer.Linetype = idLayerLinetype
                  ' The on/off state comes from the file. Layers that no record matches stay off
                  ' from the first loop.
                  idLayer.LayerOn = idLayerState
               End If
            Next idLayer
         Loop
         FileClose(1)
      Else
         ' Only a message is shown. The second file is still read, and the reference routines
         ' still run.
         MsgBox(idFileName & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
      End If
      '-----------------------------------
      idFileName = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"
      ' The second file has the same format and is applied after the first, so its records
      ' override the first file's settings on any layer both match.
      If My.Computer.FileSystem.FileExists(idFileName) Then
         FileOpen(1, idFileName, OpenMode.Input)
         Dim idError As Integer = 0
         Do Until EOF(1)
            Err.Clear()
            Input(1, id1)
            Input(1, idLayerColor)
            Input(1, idLayerLinetype)
            Input(1, idLayerState)
            idError += 1
            If Err.Number <> 0 Or id1 = "" Or idLayerColor = 0 Or idLayerLinetype = "" Then
               MsgBox(idFileName & " 檔案不正確。" & vbCrLf & "第 " & idError & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。",
                      MsgBoxStyle.Critical,
                      "draleLia室內設計師")
               FileClose(1)
               ' 開啟設定檔給使用者更正。
               System.Diagnostics.Process.Start("notepad.exe", idFileName)
               ' Leaving here keeps whatever the first file already applied but skips the
               ' reference routines below.
               Exit Sub
            End If
            '---------------------
            id1 = "*" & id1
            For Each idLayer In ThisDrawing.Layers
               If idLayer.Name Like id1 Then
                  idLayer.Color = idLayerColor
                  idLayer.Linetype = idLayerLinetype
                  idLayer.LayerOn = idLayerState
               End If
            Next idLayer
         Loop
         FileClose(1)
      Else
         MsgBox(idFileName & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
      End If
      ' These run only when i left idDrawBRef False, which happens on every second call to i.
      If idDrawBRef = False Then
         idDrawRef.idDrawRefQ()
         idDrawRef.idDrawRefDoor()
         idDrawRef.idDrawRefAB()
         idDrawRef.idDrawRefEB()
         idDrawRef.idDrawRefFB()
         idDrawRef.idDrawRefGB()
      End If
      '------------------
   End Sub  '-----------------------------
   '==============================================
   Public Sub idDrawB1() '-----------------------------
      ' This is the pattern most idDrawBn routines share. Reset the layers, dim the 原 layer of the
      ' same name, add the red drawing layer and make it current, then optionally open the
      ' matching library in DesignCenter.
      On Error Resume Next
      Dim idLayer As AcadLayer

      ' The reset must come first. If it ran after the layer setup, it would switch the new layer
      ' off again unless a settings record turned it on.
      idDrawBShow()
      ' Item raises an error when the layer does not exist. Under Resume Next, idLayer then stays
      ' Nothing, the colour assignment fails silently, and the routine carries on to Add.
      idLayer = ThisDrawing.Layers.Item("0_原可見樑")
      ' Colour index 14 sets the 原 layer apart from the red layer that new work goes on.
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("0_可見樑")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "CONTINUOUS"
      idLayer.LayerOn = True
      ' The layer is thawed before being made current, because a frozen layer cannot be the
      ' current layer.
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      ' The DesignCenter path points at the block node (圖塊) inside a library drawing named after
      ' the layer. This happens only while idDrawBDC is True.
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_可見樑.dwg\圖塊" & vbCr)
      '--------------------------
   End Sub  '-----------------------------
   '==============================================
   Public Sub idDrawB2() '-----------------------------
      ' This routine differs from idDrawB1 in that it first makes sure the HIDDEN linetype exists,
      ' because the new layer uses it.
      On Error Resume Next
      idDrawBShow()
      Dim idLinetypeCount As Integer
      Dim id1 As String
      id1 = ""
      ' The loop compares every linetype name in the drawing. The collection is never empty,
      ' because ByLayer, ByBlock and Continuous always exist.
      For idLinetypeCount = 0 To ThisDrawing.Linetypes.Count - 1
         If ThisDrawing.Linetypes.Item(idLinetypeCount).Name = "HIDDEN" Then
            id1 = ThisDrawing.Linetypes.Item(idLinetypeCount).Name
         End If
      Next
      ' HIDDEN is loaded from acadiso.lin only when the scan did not find it, so Load is never
      ' asked for a linetype the drawing already has.
      If id1 = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
      '-----------------------------------
      Dim idLayer As AcadLayer
      '-----------------------------------
      idLayer = ThisDrawing.Layers.Item("0_原隱藏樑")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("0_隱藏樑")
      idLayer.Color = AcColor.acRed
      ' This assignment needs HIDDEN to be loaded, which the check above ensures.
      idLayer.Linetype = "HIDDEN"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_隱藏樑.dwg\圖塊" & vbCr)
      '--------------------------
   End Sub  '-----------------------------
   '==============================================
   Public Sub idDrawB3() '-----------------------------
      ' This routine runs the same HIDDEN check as idDrawB2, then sets up the 天花屋簷 layer pair.
      On Error Resume Next
      idDrawBShow()
       Dim idLinetypeCount As Integer
       Dim id1 As String
       id1 = ""
       For idLinetypeCount = 0 To ThisDrawing.Linetypes.Count - 1
           If ThisDrawing.Linetypes.Item(idLinetypeCount).Name = "HIDDEN" Then
               id1 = ThisDrawing.Linetypes.Item(idLinetypeCount).Name
           End If
       Next
       ' The linetype is loaded only when the scan above found no HIDDEN.
       If id1 = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
       '-----------------------------------
      Dim idLayer As AcadLayer

      idLayer = ThisDrawing.Layers.Item("0_原天花屋簷")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("0_天花屋簷")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "CONTINUOUS"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_天花屋簷.dwg\圖塊" & vbCr)
      '--------------------------
   End Sub  '-----------------------------
   '==============================================
   Public Sub idDrawB4() '-----------------------------
      ' This routine runs the same HIDDEN check as idDrawB2, then sets up the 遮雨棚 layer pair.
      On Error Resume Next
      idDrawBShow()
       Dim idLinetypeCount As Integer
       Dim id1 As String
       id1 = ""
       For idLinetypeCount = 0 To ThisDrawing.Linetypes.Count - 1
           If ThisDrawing.Linetypes.Item(idLinetypeCount).Name = "HIDDEN" Then
               id1 = ThisDrawing.Linetypes.Item(idLinetypeCount).Name
           End If
       Next
       If id1 = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
       '-----------------------------------
       Dim idLayer As AcadLayer

      idLayer = ThisDrawing.Layers.Item("0_原遮雨棚")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("0_遮雨棚")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "CONTINUOUS"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_遮雨棚.dwg\圖塊" & vbCr)
      '--------------------------
   End Sub  '-----------------------------
   '==============================================
   Public Sub idDrawB5() '-----------------------------
      ' This routine follows the idDrawB1 pattern for the 造型天花 layer pair, with no linetype check.
      On Error Resume Next
      Dim idLayer As AcadLayer
      '------------------------
      idDrawBShow()
      idLayer = ThisDrawing.Layers.Item("0_原造型天花")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("0_造型天花")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "CONTINUOUS"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_造型天花.dwg\圖塊" & vbCr)
      '------------------------------------------------
   End Sub  '----------------------------------------------
   ''' <summary>
   ''' This routine follows the idDrawB1 pattern for the 暗架天花 layer pair.
   ''' </summary>
   Public Sub idDrawB6() '-----------------------------
      On Error Resume Next
      Dim idLayer As AcadLayer
      '------------------------
      idDrawBShow()
      idLayer = ThisDrawing.Layers.Item("0_原暗架天花")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("0_暗架天花")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "CONTINUOUS"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_暗架天花.dwg\圖塊" & vbCr)
      '------------------------------------------------
   End Sub  '----------------------------------------------
   ''' <summary>
   ''' This routine follows the idDrawB1 pattern for the 明架天花 layer pair.
   ''' </summary>
   Public Sub idDrawB7() '-----------------------------
      On Error Resume Next
      Dim idLayer As AcadLayer
      '------------------------
      idDrawBShow()
      idLayer = ThisDrawing.Layers.Item("0_原明架天花")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("0_明架天花")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "CONTINUOUS"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_明架天花.dwg\圖塊" & vbCr)
      '------------------------------------------------
   End Sub  '----------------------------------------------
   ''' <summary>
   ''' This routine follows the idDrawB1 pattern for the 光溝天花 layer pair.
   ''' </summary>
   Public Sub idDrawB8() '-----------------------------
      On Error Resume Next
      Dim idLayer As AcadLayer
      '------------------------
      idDrawBShow()
      idLayer = ThisDrawing.Layers.Item("0_原光溝天花")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("0_光溝天花")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "CONTINUOUS"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_光溝天花.dwg\圖塊" & vbCr)
      '------------------------------------------------
   End Sub  '----------------------------------------------
   ''' <summary>
   ''' This routine follows the idDrawB1 pattern for the 包樑天花 layer pair.
   ''' </summary>
   Public Sub idDrawB9() '-----------------------------
      On Error Resume Next
      Dim idLayer As AcadLayer
      '------------------------
      idDrawBShow()
      idLayer = ThisDrawing.Layers.Item("0_原包樑天花")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("0_包樑天花")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "CONTINUOUS"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_包樑天花.dwg\圖塊" & vbCr)
      '------------------------------------------------
   End Sub  '----------------------------------------------
   ''' <summary>
   ''' This routine follows the idDrawB1 pattern for the 天花線板 layer pair.
   ''' </summary>
   Public Sub idDrawB10() '-----------------------------
      On Error Resume Next
      Dim idLayer As AcadLayer
      '------------------------
      idDrawBShow()
      idLayer = ThisDrawing.Layers.Item("0_原天花線板")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("0_天花線板")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "CONTINUOUS"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_天花線板.dwg\圖塊" & vbCr)
      '------------------------------------------------
   End Sub  '----------------------------------------------
   ''' <summary>
   ''' This routine follows the idDrawB1 pattern for the 天井窗 layer pair.
   ''' </summary>
   Public Sub idDrawB11() '-----------------------------
      On Error Resume Next
      Dim idLayer As AcadLayer
      '------------------------
      idDrawBShow()
      idLayer = ThisDrawing.Layers.Item("0_原天井窗")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("0_天井窗")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "CONTINUOUS"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_天井窗.dwg\圖塊" & vbCr)
      '------------------------------------------------
   End Sub  '----------------------------------------------
   ''' <summary>
   ''' This routine follows the idDrawB1 pattern for the 窗帘盒 layer pair.
   ''' </summary>
   Public Sub idDrawB12() '-----------------------------
      On Error Resume Next
      Dim idLayer As AcadLayer
      '------------------------
      idDrawBShow()
      idLayer = ThisDrawing.Layers.Item("0_原窗帘盒")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("0_窗帘盒")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "CONTINUOUS"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_窗帘盒.dwg\圖塊" & vbCr)
      '------------------------------------------------
   End Sub  '----------------------------------------------
   ''' <summary>
   ''' This routine follows the idDrawB1 pattern for the 維修孔 layer pair.
   ''' </summary>
   Public Sub idDrawB13() '-----------------------------
      On Error Resume Next
      Dim idLayer As AcadLayer
      '------------------------
      idDrawBShow()
      idLayer = ThisDrawing.Layers.Item("0_原維修孔")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("0_維修孔")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "CONTINUOUS"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_維修孔.dwg\圖塊" & vbCr)
      '------------------------------------------------
   End Sub  '----------------------------------------------
   '------------------------------------------------
   Public Sub idDrawB14() '-----------------------------
      ' This is the door-frame variant. idDrawGroup.idDrawGroupDoor runs between the reset and the
      ' layer setup.
      On Error Resume Next
      Dim idLayer As AcadLayer

      idDrawBShow()
      ' Running after idDrawBShow means the reset does not undo this call's work. Running before
      ' the ActiveLayer assignment below means 0_門扇上框 ends up current regardless.
      idDrawGroup.idDrawGroupDoor()
      idLayer = ThisDrawing.Layers.Item("0_原門扇上框")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("0_門扇上框")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "CONTINUOUS"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\0_門扇上框.dwg\圖塊" & vbCr)
   End Sub  '-----------------------------
   '------------------------------------------------
   Public Sub idDrawB15() '-----------------------------
      ' Equipment routines from here on use B_ layer names. Their DesignCenter library files carry
      ' a different letter prefix, E_ in this case.
      On Error Resume Next
       Dim idLayer As AcadLayer

      idDrawBShow()
      idLayer = ThisDrawing.Layers.Item("B_原天花衛浴設備")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("B_天花衛浴設備")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "CONTINUOUS"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      ' The layer is B_天花衛浴設備, but the library file opened is E_天花衛浴設備.dwg.
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\E_天花衛浴設備.dwg\圖塊" & vbCr)
   End Sub  '-----------------------------
   '------------------------------------------------
   Public Sub idDrawB16() '-----------------------------
      ' This routine follows the same pattern for the kitchen equipment layers. It opens the F_
      ' library.
      On Error Resume Next
       Dim idLayer As AcadLayer

       idDrawBShow()
      idLayer = ThisDrawing.Layers.Item("B_原天花廚具設備")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("B_天花廚具設備")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "CONTINUOUS"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\F_天花廚具設備.dwg\圖塊" & vbCr)

    End Sub  '-----------------------------
    '------------------------------------------------
    Public Sub idDrawB17() '-----------------------------
        ' Lighting routines skip the 原 layer step. Instead, they call idDrawGroup.idDrawGroupGB
        ' after the reset and then make a G_ layer current.
        On Error Resume Next
        Dim idLayer As AcadLayer

        idDrawBShow()
        ' The call comes after idDrawBShow, so the reset does not undo its work. The G_ layer set
        ' below becomes current after it.
        idDrawGroup.idDrawGroupGB()
        '-----------------------
        idLayer = ThisDrawing.Layers.Add("G_吊式燈")
        idLayer.Color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\G_吊式燈.dwg\圖塊" & vbCr)

    End Sub  '-----------------------------
    '------------------------------------------------
    Public Sub idDrawB18() '-----------------------------
        ' This is the same lighting pattern, for the G_嵌入燈 layer and library.
        On Error Resume Next
        Dim idLayer As AcadLayer

        idDrawBShow()
        idDrawGroup.idDrawGroupGB()
        '------------------
        idLayer = ThisDrawing.Layers.Add("G_嵌入燈")
        idLayer.Color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\G_嵌入燈.dwg\圖塊" & vbCr)

    End Sub  '-----------------------------
    '------------------------------------------------
    Public Sub idDrawB19() '-----------------------------
        ' This is the same lighting pattern, for the G_吸頂燈 layer and library.
        On Error Resume Next
        Dim idLayer As AcadLayer

        idDrawBShow()
        idDrawGroup.idDrawGroupGB()
        '------------------
        idLayer = ThisDrawing.Layers.Add("G_吸頂燈")
        idLayer.Color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\G_吸頂燈.dwg\圖塊" & vbCr)
    End Sub  '-----------------------------
    '------------------------------------------------
    Public Sub idDrawB20() '-----------------------------
        ' This is the same lighting pattern, for the G_軌道燈 layer and library.
        On Error Resume Next
        Dim idLayer As AcadLayer

        idDrawBShow()
        idDrawGroup.idDrawGroupGB()
        '---------------------
        idLayer = ThisDrawing.Layers.Add("G_軌道燈")
        idLayer.Color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\G_軌道燈.dwg\圖塊" & vbCr)
    End Sub  '-----------------------------
    '------------------------------------------------
    Public Sub idDrawB21() '-----------------------------
        ' This is the same lighting pattern, for the G_OA燈 layer and library. The menu label uses
        ' full-width letters, while the layer name uses ASCII ones.
        On Error Resume Next
        Dim idLayer As AcadLayer

        idDrawBShow()
        idDrawGroup.idDrawGroupGB()
        '--------------------------------
        idLayer = ThisDrawing.Layers.Add("G_OA燈")
        idLayer.Color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\G_OA燈.dwg\圖塊" & vbCr)
        '-----------------------------------------------
    End Sub  '-----------------------------
    '------------------------------------------------
    Public Sub idDrawB22() '-----------------------------
        ' This is the same lighting pattern, for the G_吊扇燈 layer and library.
        On Error Resume Next
        Dim idLayer As AcadLayer

        idDrawBShow()
        idDrawGroup.idDrawGroupGB()
        '------------------------------------------
        idLayer = ThisDrawing.Layers.Add("G_吊扇燈")
        idLayer.Color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\G_吊扇燈.dwg\圖塊" & vbCr)

    End Sub  '-----------------------------
    '------------------------------------------------
    Public Sub idDrawB23() '-----------------------------
        ' This is the lighting pattern plus the HIDDEN linetype check, because the G_隱藏天燈 layer is
        ' drawn with HIDDEN.
        On Error Resume Next
        Dim idLayer As AcadLayer
        Dim idCount As Integer
        Dim idName As String = ""

        idDrawBShow()
        idDrawGroup.idDrawGroupGB()
        '------------------
        For idCount = 0 To ThisDrawing.Linetypes.Count - 1
            ' The name comparison is exact, and idName stays empty unless a linetype named HIDDEN
            ' is found.
            If ThisDrawing.Linetypes.Item(idCount).Name = "HIDDEN" Then idName = ThisDrawing.Linetypes.Item(idCount).Name
        Next
        ' HIDDEN is loaded only when it is absent, before the layer below is assigned that
        ' linetype.
        If idName = "" Then ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")

        '------------------------------------
        idLayer = ThisDrawing.Layers.Add("G_隱藏天燈")
        idLayer.Color = AcColor.acRed
        idLayer.Linetype = "HIDDEN"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\G_隱藏天燈.dwg\圖塊" & vbCr)

    End Sub  '-----------------------------
    '------------------------------------------------
    Public Sub idDrawB24() '-----------------------------
        ' This is the same lighting pattern, for the G_天花燈具 layer and library.
        On Error Resume Next
        Dim idLayer As AcadLayer
   
        idDrawBShow()
        idDrawGroup.idDrawGroupGB()
        '---------------------------------------------
        idLayer = ThisDrawing.Layers.Add("G_天花燈具")
        idLayer.Color = AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\G_天花燈具.dwg\圖塊" & vbCr)

    End Sub
   ''' <summary>
   ''' This routine follows the B_ equipment pattern for the power equipment layers. It opens the H_
   ''' library.
   ''' </summary>
   Public Sub idDrawB25() '-----------------------------
      On Error Resume Next
      Dim idLayer As AcadLayer
      '----------------------------
      idDrawBShow()
      idLayer = ThisDrawing.Layers.Item("B_原天花電力設備")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("B_天花電力設備")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "CONTINUOUS"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\H_天花電力設備.dwg\圖塊" & vbCr)

   End Sub  '-----------------------------
   ''' <summary>
   ''' This routine follows the B_ equipment pattern for the water supply layers. It opens the I_
   ''' library.
   ''' </summary>
   Public Sub idDrawB26() '-----------------------------
      On Error Resume Next
      Dim idLayer As AcadLayer
      '----------------------------
      idDrawBShow()
      idLayer = ThisDrawing.Layers.Item("B_原天花給水設備")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("B_天花給水設備")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "CONTINUOUS"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\I_天花給水設備.dwg\圖塊" & vbCr)
   End Sub  '-----------------------------
  '------------------------------------------------
   Public Sub idDrawB27() '-----------------------------
      ' This routine follows the B_ equipment pattern for the air-conditioning layers. It opens
      ' the J_ library.
      On Error Resume Next
      Dim idLayer As AcadLayer
      '----------------------------
      idDrawBShow()
      idLayer = ThisDrawing.Layers.Item("B_原天花空調設備")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("B_天花空調設備")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "CONTINUOUS"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\J_天花空調設備.dwg\圖塊" & vbCr)
   End Sub  '-----------------------------
 '------------------------------------------------
   Public Sub idDrawB28() '-----------------------------
      ' This routine follows the B_ equipment pattern for the fire-protection layers. It opens the
      ' K_ library.
      On Error Resume Next
      Dim idLayer As AcadLayer
      '----------------------------
      idDrawBShow()
      idLayer = ThisDrawing.Layers.Item("B_原天花消防設備")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("B_天花消防設備")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "CONTINUOUS"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\K_天花消防設備.dwg\圖塊" & vbCr)
   End Sub  '-----------------------------
   '------------------------------------------------
   Public Sub idDrawB29() '-----------------------------
      ' This routine follows the B_ equipment pattern for the information equipment layers. It
      ' opens the L_ library.
      On Error Resume Next
      Dim idLayer As AcadLayer
      '----------------------------
      idDrawBShow()
      idLayer = ThisDrawing.Layers.Item("B_原天花資訊設備")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("B_天花資訊設備")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "CONTINUOUS"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\L_天花資訊設備.dwg\圖塊" & vbCr)
   End Sub  '-----------------------------
   '------------------------------------------------
   Public Sub idDrawB30() '-----------------------------
      ' This routine follows the B_ equipment pattern for the security equipment layers. It opens
      ' the M_ library.
      On Error Resume Next
      Dim idLayer As AcadLayer
      '----------------------------
      idDrawBShow()
      idLayer = ThisDrawing.Layers.Item("B_原天花保全設備")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("B_天花保全設備")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "CONTINUOUS"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\M_天花保全設備.dwg\圖塊" & vbCr)
   End Sub  '-----------------------------
   '------------------------------------------------
   Public Sub idDrawB31() '-----------------------------
      ' This routine follows the B_ equipment pattern for the audio-visual layers. It opens the N_
      ' library.
      On Error Resume Next
      Dim idLayer As AcadLayer
      '----------------------------
      idDrawBShow()
      idLayer = ThisDrawing.Layers.Item("B_原天花視聽設備")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("B_天花視聽設備")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "CONTINUOUS"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\N_天花視聽設備.dwg\圖塊" & vbCr)
   End Sub  '-----------------------------
   '------------------------------------------------
   Public Sub idDrawB32() '-----------------------------
      ' This routine follows the B_ equipment pattern for the signage-indicator layers. It opens
      ' the O_ library.
      On Error Resume Next
      Dim idLayer As AcadLayer
      '----------------------------
      idDrawBShow()
      idLayer = ThisDrawing.Layers.Item("B_原天花指標設備")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("B_天花指標設備")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "CONTINUOUS"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\O_天花指標設備.dwg\圖塊" & vbCr)
   End Sub  '-----------------------------
   '------------------------------------------------
   Public Sub idDrawB33() '-----------------------------
      ' This routine follows the B_ equipment pattern for the signboard layers. It opens the P_
      ' library.
      On Error Resume Next
      Dim idLayer As AcadLayer
      '----------------------------
      idDrawBShow()
      idLayer = ThisDrawing.Layers.Item("B_原天花招牌設備")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("B_天花招牌設備")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "CONTINUOUS"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\P_天花招牌設備.dwg\圖塊" & vbCr)
   End Sub  '-----------------------------
   '------------------------------------------------
   Public Sub idDrawB34() '-----------------------------
      ' This is the centre-line variant. The CENTER linetype is ensured before the B_中心線 layer is
      ' set to use it.
      On Error Resume Next
      Dim idCount As Integer
      Dim id1 As String

      idDrawBShow()
      id1 = ""
      For idCount = 0 To ThisDrawing.Linetypes.Count - 1
         If ThisDrawing.Linetypes.Item(idCount).Name = "CENTER" Then
            id1 = ThisDrawing.Linetypes.Item(idCount).Name
         End If
      Next
      ' CENTER is loaded from acadiso.lin only when the scan found no linetype with that exact
      ' name.
      If id1 = "" Then ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
      '-------------------------------------------------------
      Dim idLayer As AcadLayer
      idLayer = ThisDrawing.Layers.Item("B_原中心線")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("B_中心線")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "CENTER"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\中心線.dwg\圖塊" & vbCr)
   End Sub  '-----------------------------
  '------------------------------------------------
   Public Sub idDrawB35() '-----------------------------
      ' This is the dimension variant. It sets up the B_標註尺寸 layer pair and also shows a toolbar.
      On Error Resume Next
      Dim idLayer As AcadLayer
      '---------------------------------------------------------------
      idDrawBShow()
      idLayer = ThisDrawing.Layers.Item("B_原標註尺寸")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("B_標註尺寸")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "CONTINUOUS"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      '------------------------------
      ' 打開標註標準工具列 - 使用工具列方式。
      ThisDrawing.SendCommand("_-toolbar 標註 _s" & vbCr)
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\標註尺寸.dwg\圖塊" & vbCr)
   End Sub  '-----------------------------
   '------------------------------------------------
   Public Sub idDrawB36() '-----------------------------
      ' This is the text-note variant, following the idDrawB1 pattern for the B_文字說明 layer pair.
      On Error Resume Next
      Dim idLayer As AcadLayer

      idDrawBShow()
      idLayer = ThisDrawing.Layers.Item("B_原文字說明")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("B_文字說明")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "CONTINUOUS"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\文字說明.dwg\圖塊" & vbCr)
   End Sub  '-----------------------------
   '------------------------------------------------
   Public Sub idDrawB37() '-----------------------------
      ' This is the detail-frame variant. The DIVIDE2 linetype is ensured before the B_詳大樣框 layer
      ' is set to use it.
      On Error Resume Next
      idDrawBShow()
       Dim idLinetypeCount As Integer
       Dim id1 As String
       id1 = ""
       For idLinetypeCount = 0 To ThisDrawing.Linetypes.Count - 1
           If ThisDrawing.Linetypes.Item(idLinetypeCount).Name = "DIVIDE2" Then
               id1 = ThisDrawing.Linetypes.Item(idLinetypeCount).Name
           End If
       Next
       ' DIVIDE2 is loaded only when absent, before it is assigned to the layer below.
       If id1 = "" Then ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
       '-----------------------------------
      Dim idLayer As AcadLayer

      idLayer = ThisDrawing.Layers.Item("B_原詳大樣框")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("B_詳大樣框")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "DIVIDE2"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\詳大樣框.dwg\圖塊" & vbCr)
   End Sub  '-----------------------------
   '------------------------------------------------
   Public Sub idDrawB38() '-----------------------------
      ' This is the legend variant. It sets up the B_圖例說明 layer pair and opens the B_圖例說明 library.
      On Error Resume Next
      Dim idLayer As AcadLayer

      idDrawBShow()
      idLayer = ThisDrawing.Layers.Item("B_原圖例說明")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("B_圖例說明")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "CONTINUOUS"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\B_圖例說明.dwg\圖塊" & vbCr)
   End Sub  '-----------------------------
   '------------------------------------------------
   Public Sub idDrawB39() '-----------------------------
      ' This routine uses the same layer pair as idDrawB38. Instead of opening DesignCenter, it
      ' closes the panel, frames the drawing the same way i does, and hands over to
      ' idMainCount.idBlocksManage. It does not look at idDrawBDC.
      On Error Resume Next
      Dim idLayer As AcadLayer
      '--------------------------
      idDrawBShow()
      idLayer = ThisDrawing.Layers.Item("B_原圖例說明")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("B_圖例說明")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "CONTINUOUS"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      '----------------------
      ThisDrawing.SendCommand("_adcclose" & vbCr)
      ' The view is zoomed to the extents and then scaled to 0.95, leaving a margin, before
      ' idBlocksManage runs.
      Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
      Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
      ThisDrawing.Regen(AcRegenType.acActiveViewport)
      idMainCount.idBlocksManage()
      '----------------------------------
   End Sub  '-----------------------------
   '------------------------------------------------
   Public Sub idDrawB40() '-----------------------------
      ' Shading variants 40 to 46 each dim and recreate their own B_天花塗示 layer pair. They point
      ' DesignCenter at the acadiso.pat pattern file rather than a block drawing.
      On Error Resume Next
      Dim idLayer As AcadLayer

      idDrawBShow()
      idLayer = ThisDrawing.Layers.Item("B_原天花塗示黑色")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("B_天花塗示黑色")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "CONTINUOUS"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      ' The navigation target here is a hatch pattern file, so no 圖塊 node is appended to the path.
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
   End Sub  '-----------------------------
   '------------------------------------------------
   Public Sub idDrawB41() '-----------------------------
      ' This is shading variant 2, for the 暗灰 layer pair.
      On Error Resume Next
      Dim idLayer As AcadLayer

      idDrawBShow()
      idLayer = ThisDrawing.Layers.Item("B_原天花塗示暗灰")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("B_天花塗示暗灰")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "CONTINUOUS"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
   End Sub  '-----------------------------
   '------------------------------------------------
   Public Sub idDrawB42() '-----------------------------
      ' This is shading variant 3, for the 深灰 layer pair.
      On Error Resume Next
      Dim idLayer As AcadLayer

      idDrawBShow()
      idLayer = ThisDrawing.Layers.Item("B_原天花塗示深灰")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("B_天花塗示深灰")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "CONTINUOUS"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
   End Sub  '-----------------------------
   '------------------------------------------------
   Public Sub idDrawB43() '-----------------------------
      ' This is shading variant 4, for the 中灰 layer pair.
      On Error Resume Next
      Dim idLayer As AcadLayer

      idDrawBShow()
      idLayer = ThisDrawing.Layers.Item("B_原天花塗示中灰")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("B_天花塗示中灰")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "CONTINUOUS"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
   End Sub  '-----------------------------
   '------------------------------------------------
   Public Sub idDrawB44() '-----------------------------
      ' This is shading variant 5, for the 淺灰 layer pair.
      On Error Resume Next
      Dim idLayer As AcadLayer

      idDrawBShow()
      idLayer = ThisDrawing.Layers.Item("B_原天花塗示淺灰")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("B_天花塗示淺灰")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "CONTINUOUS"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
   End Sub  '-----------------------------
   '------------------------------------------------
   Public Sub idDrawB45() '-----------------------------
      ' This is shading variant 6, for the 淡灰 layer pair.
      On Error Resume Next
      Dim idLayer As AcadLayer

      idDrawBShow()
      idLayer = ThisDrawing.Layers.Item("B_原天花塗示淡灰")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("B_天花塗示淡灰")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "CONTINUOUS"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
   End Sub  '-----------------------------
   '------------------------------------------------
   Public Sub idDrawB46() '-----------------------------
      ' This is shading variant 7, for the 白色 layer pair.
      On Error Resume Next
      Dim idLayer As AcadLayer

      idDrawBShow()
      idLayer = ThisDrawing.Layers.Item("B_原天花塗示白色")
      idLayer.Color = 14
      idLayer = ThisDrawing.Layers.Add("B_天花塗示白色")
      idLayer.Color = AcColor.acRed
      idLayer.Linetype = "CONTINUOUS"
      idLayer.LayerOn = True
      idLayer.Freeze = False
      ThisDrawing.ActiveLayer = idLayer
      If idDrawBDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
   End Sub  '-----------------------------
   '==============================================
   Public Sub idDrawBDCoff() '-----------------------------
      On Error Resume Next

      ' After this, every idDrawBn skips DesignCenter until i runs again and sets the flag back to
      ' True.
      idDrawBDC = False
      ' The panel that earlier commands may have opened is closed as well.
      ThisDrawing.SendCommand("_adcclose" & vbCr)

   End Sub  '-----------------------------
   '==============================================
End Module  '-----------------------------
