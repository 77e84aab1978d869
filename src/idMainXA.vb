' Builds a custom AutoCAD pull-down menu for demolition floor plans and provides the commands its
' items run. The shared layer-visibility routines read comma-separated layer records from fixed
' text files and apply each record's colour, linetype and on/off state to every layer whose name
' matches the record's wildcard pattern. Each drawing command first resets visibility, then
' creates or reuses its own layer, makes it current, and opens DesignCenter on a matching block or
' pattern library when the idDrawXADC flag is set. al must run first: it builds the menu once,
' sets that flag, and tidies the view.
Imports Autodesk.AutoCAD.ApplicationServices.Core.Application
Imports Autodesk.AutoCAD.Interop.Common
Imports AcadApp = Autodesk.AutoCAD.ApplicationServices.Core.Application
Module idMainXA
    ''' <summary>
    ''' Returns the COM document wrapper of whichever document is active at the moment of each
    ''' access, so every call below acts on the drawing the user is in now.
    ''' </summary>
    Public ReadOnly Property ThisDrawing As Autodesk.AutoCAD.Interop.AcadDocument
        Get
            Return Autodesk.AutoCAD.ApplicationServices.DocumentExtension.GetAcadDocument(Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument)
        End Get
    End Property
    ''' <summary>
    ''' These three are set once, when the module first initialises, so they keep pointing at the
    ''' document, editor and database that were active then, unlike ThisDrawing, which is looked up
    ''' again on every access.
    ''' </summary>
    Dim idDocument As Autodesk.AutoCAD.ApplicationServices.Document = DocumentManager.MdiActiveDocument  'Determine active document
    Dim idEditor As Autodesk.AutoCAD.EditorInput.Editor = DocumentManager.MdiActiveDocument.Editor  'Import and access AutoCAD Editor. All functions to control the editor, such as Point selection, Entity Selection is made available through the Editor object.
    Dim idDatabase As Autodesk.AutoCAD.DatabaseServices.Database = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase ' Get the current database

    ''' <summary>
    ''' Entry command. It builds the menu (guarded to one run), places four menus by name on the
    ''' menu bar, applies the layer lists, closes DesignCenter, frames the drawing and switches
    ''' DesignCenter navigation on for the later drawing commands.
    ''' </summary>
    Public Sub al()
        ' With errors resumed, a menu name that the group does not hold is skipped silently, as is
        ' any other failing step below.
        On Error Resume Next
        '選單
        '-----------------------------------------------------------Start
        If idMainXAMenuOK = False Then
            idMainXAMenu()
            idMainXAMenuOK = True
        End If
        ' The empty second argument places each menu at the end of the bar, so the four appear in
        ' the order written here.
        idMenuGroup.Menus.InsertMenuInMenuBar("平面拆除圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("圖紙比列", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("列印出圖", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("計算圖面", "")

        ' Layer visibility is applied before the view is reframed, so the zoom below works on the
        ' layers this leaves visible.
        idDrawXAShow()
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        ' After zooming to the drawing extents, a relative scale of 0.95 shrinks the view to 95
        ' percent of that, which leaves a small margin around the geometry.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(AcRegenType.acActiveViewport)

        '設定圖庫
        idDrawXADC = True
    End Sub
    ''' <summary>
    ''' Shared menu-building state. idMenu and idSubMenu are reassigned as each level is filled, and
    ''' idMenuItem holds the latest item only so that its help string can be set.
    ''' </summary>
    Dim idMenuGroup As Autodesk.AutoCAD.Interop.AcadMenuGroup
    Dim idMenu, idSubMenu, idSubSubMenu As Autodesk.AutoCAD.Interop.AcadPopupMenu
    Dim idMenuItem As Autodesk.AutoCAD.Interop.AcadPopupMenuItem
    ''' <summary>
    ''' Starts False and is set by al after the first build, which keeps idMainXAMenu to a single
    ''' run while the module stays loaded.
    ''' </summary>
    Dim idMainXAMenuOK As Boolean
    ''' <summary>
    ''' Fills one pull-down menu in the first loaded menu group. Every item is appended at position
    ''' Count + 1, so the display order is exactly the order of the calls. Each macro ends in vbCr,
    ''' which enters the command just as pressing Enter would.
    ''' </summary>
    Private Sub idMainXAMenu()
        On Error Resume Next
        '選單
        '-----------------------------------------------------------Start
        idMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)
            '填索引選單
            '-----------------------------------------------------------Start
            idMenu = idMenuGroup.Menus.Add("平面拆除圖")
            ' The two Chr(3) characters work like Ctrl+C pressed twice and cancel any command in
            ' progress before the external reference command starts.
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "選擇設計平面圖...", Chr(3) & Chr(3) & "_xref" & vbCr)
            ' Each non-separator item, including those in the submenus, gets the same status-bar
            ' help text from the constant below.
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "拆除區域框示", "idDrawXA1" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
            ' The submenu's seven entries differ only in caption and in which idDrawXA2 to
            ' idDrawXA8 command they send.
            idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "拆除區域塗示")
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "1. 純黑色", "idDrawXA2" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "2. 暗灰階", "idDrawXA3" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "3. 深灰階", "idDrawXA4" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "4. 中灰階", "idDrawXA5" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "5. 淺灰階", "idDrawXA6" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "6. 淡灰階", "idDrawXA7" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idSubMenu.AddMenuItem(idSubMenu.Count + 1, "7. 純白色", "idDrawXA8" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "中  心  線", "idDrawXA9" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "標註尺寸", "idDrawXA10" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "文字說明", "idDrawXA11" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "詳大樣框", "idDrawXA12" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "圖例說明", "idDrawXA13" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "建立圖例", "idDrawXA14" & vbCr)
            idMenuItem.HelpString = idLicenseOrganization
            idMenuItem = idMenu.AddSeparator(idMenu.Count + 1)
            ' Items in this submenu call commands that are not part of this module. Their captions
            ' carry & accelerator letters, while the other items have none.
            idSubMenu = idMenu.AddSubMenu(idMenu.Count + 1, "參考設備")      'Add Submenu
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
        ' This item runs idDrawXADCoff, which stops later commands from reopening DesignCenter
        ' until al is run again.
        idMenuItem = idMenu.AddMenuItem(idMenu.Count + 1, "關閉圖庫", "idDrawXADCoff" & vbCr)
        idMenuItem.HelpString = idLicenseOrganization
        '-----------------------------------------------------------End
        '-----------------------------------------------------------End
    End Sub
    ''' <summary>
    ''' Left at its default of False until al sets it. Every drawing command checks it before
    ''' sending any DesignCenter navigation.
    ''' </summary>
    Dim idDrawXADC As Boolean
    Private Const idLicenseOrganization As String = "draleLia室內設計師  www.interior-studio.example"
    ''' <summary>
    ''' Resets layer visibility for the plan. All layers are turned off, layer 0 is restored and
    ''' made current, and then two layer-list files are applied in order. If a record is bad, the
    ''' routine shows a message, opens that file in Notepad and returns early, so any later file is
    ''' not applied.
    ''' </summary>
    Private Sub idDrawXAShow()
        On Error Resume Next
        ' Layers are changed in model space so the edits act on the model-space drawing rather
        ' than on a layout.
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acModelSpace
        '關閉所有圖層
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer

        ' Everything is switched off first, so that after the loop the only visible layers are
        ' layer 0 and those a file record turns on.
        For Each idLayer In ThisDrawing.Layers
            idLayer.LayerOn = False
        Next
        ' Layer 0 is forced to white, continuous, on, thawed and current. The current layer has to
        ' stay usable while other layers are switched off, and the drawing commands rely on this
        ' baseline.
        idLayer = ThisDrawing.Layers.Item("0")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acWhite
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer


        Dim idLayerName As String = ""
        Dim idLayerColor As Integer
        Dim idLayerLinetype As String = ""
        Dim idLayerOnOff As Boolean

        Dim idReadFileName As String

        '-----------------------------------------------------------Start
        '原有平面拆除圖
        idReadFileName = "C:\室內設計中心\我的圖面\繪圖圖面\XA_原有平面拆除圖.txt"
        ' A missing file is reported and skipped, and processing moves on to the next file.
        If My.Computer.FileSystem.FileExists(idReadFileName) Then
            ' File number 1 is reused for every list. This works only because each block closes it
            ' before the next one opens it.
            FileOpen(1, idReadFileName, OpenMode.Input)
            Dim idErrorRow As Integer = 0
            ' Each pass reads one record of four comma-separated fields: name pattern, colour
            ' number, linetype name and on/off flag. EOF is tested only between records.
            Do While Not EOF(1)
                ' Err persists under On Error Resume Next, so it is cleared here so that the test
                ' below sees only failures from this record's four reads.
                Err.Clear()
                Input(1, idLayerName)
                Input(1, idLayerColor)
                Input(1, idLayerLinetype)
                Input(1, idLayerOnOff)
                ' Counts records, not physical lines, so the number shown in the message is the
                ' position of the bad record.
                idErrorRow = idErrorRow + 1
                ' A read failure such as text in the colour field, a blank name, a blank linetype,
                ' or a colour left at 0 (which is what a blank numeric field yields) rejects the
                ' whole file from this record on. Records before it have already been applied.
                If Err.Number <> 0 Or idLayerName = "" Or idLayerColor = 0 Or idLayerLinetype = "" Then
                    MsgBox(idReadFileName & " 檔案不正確。" & vbCrLf & "第 " & idErrorRow & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    ' The user is handed the file to correct. Returning here skips the remaining
                    ' file, but the caller carries on with its own steps.
                    System.Diagnostics.Process.Start("notepad.exe", idReadFileName)
                    Exit Sub
                End If
                For Each idLayer In ThisDrawing.Layers
                    ' The record name is a Like pattern, so one record can cover many layers. For
                    ' example, XA_* matches both XA_中心線 and XA_標註尺寸, and both get that record's
                    ' colour, linetype and on/off state.
                    If idLayer.Name Like idLayerName Then
                        idLayer.color = idLayerColor
                        idLayer.Linetype = idLayerLinetype
                        ' Only on/off is taken from the file. A layer's frozen state is left as it
                        ' is, except for layer 0 above.
                        idLayer.LayerOn = idLayerOnOff
                    End If
                Next
            Loop
            FileClose(1)
        Else
            MsgBox(idReadFileName & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If
        '立面大樣圖
        idReadFileName = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"
        ' This second list is applied after the first, so a layer matched by records in both ends
        ' up with this file's values.
        If My.Computer.FileSystem.FileExists(idReadFileName) Then
            FileOpen(1, idReadFileName, OpenMode.Input)
            Dim idErrorRow As Integer = 0
            Do While Not EOF(1)
                Err.Clear()
                Input(1, idLayerName)
                Input(1, idLayerColor)
                Input(1, idLayerLinetype)
                Input(1, idLayerOnOff)
                idErrorRow = idErrorRow + 1
                If Err.Number <> 0 Or idLayerName = "" Or idLayerColor = 0 Or idLayerLinetype = "" Then
                    MsgBox(idReadFileName & " 檔案不正確。" & vbCrLf & "第 " & idErrorRow & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    System.Diagnostics.Process.Start("notepad.exe", idReadFileName)
                    Exit Sub
                End If
                For Each idLayer In ThisDrawing.Layers
                    If idLayer.Name Like idLayerName Then
                        idLayer.color = idLayerColor
                        idLayer.Linetype = idLayerLinetype
                        idLayer.LayerOn = idLayerOnOff
                    End If
                Next
            Loop
            FileClose(1)
        Else
            MsgBox(idReadFileName & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If
        '-----------------------------------------------------------End
    End Sub
    ''' <summary>
    ''' Same reset as idDrawXAShow, with an extra frame-marking list applied first, and a
    ''' regeneration at the end. The regeneration is reached only when all three files are processed
    ''' without a rejected record.
    ''' </summary>
    Private Sub idDrawXAShowRef()
        On Error Resume Next
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acModelSpace
        '關閉所有圖層
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer

        For Each idLayer In ThisDrawing.Layers
            idLayer.LayerOn = False
        Next
        idLayer = ThisDrawing.Layers.Item("0")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acWhite
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer


        Dim idLayerName As String = ""
        Dim idLayerColor As Integer
        Dim idLayerLinetype As String = ""
        Dim idLayerOnOff As Boolean

        Dim idReadFileName As String
        '-----------------------------------------------------------Start
        '原有平面拆除圖區域標線
        idReadFileName = "C:\室內設計中心\我的圖面\繪圖圖面\XA_原有平面拆除圖-拆除區域框示.txt"
        ' Frame-marking list, read with the same record format and checks as the others.
        If My.Computer.FileSystem.FileExists(idReadFileName) Then
            FileOpen(1, idReadFileName, OpenMode.Input)
            Dim idErrorRow As Integer = 0
            Do While Not EOF(1)
                Err.Clear()
                Input(1, idLayerName)
                Input(1, idLayerColor)
                Input(1, idLayerLinetype)
                Input(1, idLayerOnOff)
                idErrorRow = idErrorRow + 1
                If Err.Number <> 0 Or idLayerName = "" Or idLayerColor = 0 Or idLayerLinetype = "" Then
                    MsgBox(idReadFileName & " 檔案不正確。" & vbCrLf & "第 " & idErrorRow & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    System.Diagnostics.Process.Start("notepad.exe", idReadFileName)
                    Exit Sub
                End If
                ' A leading * makes the pattern match any layer whose name ends with the record's
                ' text. Layers brought in by an attached reference carry the reference name and a
                ' | in front of their own name, for example SITE|XA_A, and "*XA_A" still matches
                ' them.
                idLayerName = "*" & idLayerName
                For Each idLayer In ThisDrawing.Layers
                    If idLayer.Name Like idLayerName Then
                        idLayer.color = idLayerColor
                        idLayer.Linetype = idLayerLinetype
                        idLayer.LayerOn = idLayerOnOff
                    End If
                Next
            Loop
            FileClose(1)
        Else
            MsgBox(idReadFileName & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If
        '原有平面拆除圖
        idReadFileName = "C:\室內設計中心\我的圖面\繪圖圖面\XA_原有平面拆除圖.txt"
        If My.Computer.FileSystem.FileExists(idReadFileName) Then
            FileOpen(1, idReadFileName, OpenMode.Input)
            Dim idErrorRow As Integer = 0
            Do While Not EOF(1)
                Err.Clear()
                Input(1, idLayerName)
                Input(1, idLayerColor)
                Input(1, idLayerLinetype)
                Input(1, idLayerOnOff)
                idErrorRow = idErrorRow + 1
                If Err.Number <> 0 Or idLayerName = "" Or idLayerColor = 0 Or idLayerLinetype = "" Then
                    MsgBox(idReadFileName & " 檔案不正確。" & vbCrLf & "第 " & idErrorRow & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    System.Diagnostics.Process.Start("notepad.exe", idReadFileName)
                    Exit Sub
                End If
                For Each idLayer In ThisDrawing.Layers
                    If idLayer.Name Like idLayerName Then
                        idLayer.color = idLayerColor
                        idLayer.Linetype = idLayerLinetype
                        idLayer.LayerOn = idLayerOnOff
                    End If
                Next
            Loop
            FileClose(1)
        Else
            MsgBox(idReadFileName & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If
        '立面大樣圖
        idReadFileName = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"
        If My.Computer.FileSystem.FileExists(idReadFileName) Then
            FileOpen(1, idReadFileName, OpenMode.Input)
            Dim idErrorRow As Integer = 0
            Do While Not EOF(1)
                Err.Clear()
                Input(1, idLayerName)
                Input(1, idLayerColor)
                Input(1, idLayerLinetype)
                Input(1, idLayerOnOff)
                idErrorRow = idErrorRow + 1
                If Err.Number <> 0 Or idLayerName = "" Or idLayerColor = 0 Or idLayerLinetype = "" Then
                    MsgBox(idReadFileName & " 檔案不正確。" & vbCrLf & "第 " & idErrorRow & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    System.Diagnostics.Process.Start("notepad.exe", idReadFileName)
                    Exit Sub
                End If
                For Each idLayer In ThisDrawing.Layers
                    If idLayer.Name Like idLayerName Then
                        idLayer.color = idLayerColor
                        idLayer.Linetype = idLayerLinetype
                        idLayer.LayerOn = idLayerOnOff
                    End If
                Next
            Loop
            FileClose(1)
        Else
            MsgBox(idReadFileName & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If
        '-----------------------------------------------------------End
        ThisDrawing.Regen(AcRegenType.acActiveViewport)
    End Sub
    ''' <summary>
    ''' Sets up drawing of demolition-area frames. It uses the frame-aware visibility routine, makes
    ''' sure the DIVIDE2 linetype is loaded, and makes a red DIVIDE2 layer current.
    ''' </summary>
    Public Sub idDrawXA1()
        On Error Resume Next
        idDrawXAShowRef()
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        '檢查圖層是否有此一線型
        Dim i As Integer
        Dim idLinetype As String = ""
        ' The scan does not stop at the first hit, but the result is the same: idLinetype is
        ' non-empty only if some loaded linetype is named DIVIDE2.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "DIVIDE2" Then
                idLinetype = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        If idLinetype = "" Then
            ' Loading a linetype that already exists raises an error, so the load runs only when
            ' the scan found nothing.
            ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        '改變圖層為區域線
        idLayer = ThisDrawing.Layers.Add("XA_平面拆除區域框示")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "DIVIDE2"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        ThisDrawing.Regen(AcRegenType.acActiveViewport)
        '設定圖庫
        If True = idDrawXADC Then
            ' SendCommand queues these commands. They run after this method returns, which opens
            ' DesignCenter and navigates to the block section of the named library drawing.
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\X_拆除區域框示.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' First of seven near-identical fill commands (idDrawXA2 to idDrawXA8). Each resets
    ''' visibility, recolours the frame layer red, creates its own red continuous fill layer and
    ''' makes it current.
    ''' </summary>
    Public Sub idDrawXA2()
        On Error Resume Next
        idDrawXAShow()
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        '改變圖層為區域線
        idLayer = ThisDrawing.Layers.Item("XA_平面拆除區域框示")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        '新增圖層
        idLayer = ThisDrawing.Layers.Add("XA_平面拆除區域塗示黑色")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        '設定圖庫
        If True = idDrawXADC Then
            ' The fill commands point DesignCenter at a hatch-pattern file rather than at a block
            ' library.
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Differs from idDrawXA2 only in the name of the fill layer it creates.
    ''' </summary>
    Public Sub idDrawXA3()
        On Error Resume Next
        idDrawXAShow()
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        '改變圖層為區域線
        idLayer = ThisDrawing.Layers.Item("XA_平面拆除區域框示")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        '新增圖層
        idLayer = ThisDrawing.Layers.Add("XA_平面拆除區域塗示暗灰")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        '設定圖庫
        If True = idDrawXADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same steps as idDrawXA2, with its own fill-layer name.
    ''' </summary>
    Public Sub idDrawXA4()
        On Error Resume Next
        idDrawXAShow()
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        '改變圖層為區域線
        idLayer = ThisDrawing.Layers.Item("XA_平面拆除區域框示")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        '新增圖層
        idLayer = ThisDrawing.Layers.Add("XA_平面拆除區域塗示深灰")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        '設定圖庫
        If True = idDrawXADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same steps as idDrawXA2, with its own fill-layer name.
    ''' </summary>
    Public Sub idDrawXA5()
        On Error Resume Next
        idDrawXAShow()
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        '改變圖層為區域線
        idLayer = ThisDrawing.Layers.Item("XA_平面拆除區域框示")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        '新增圖層
        idLayer = ThisDrawing.Layers.Add("XA_平面拆除區域塗示中灰")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        '設定圖庫
        If True = idDrawXADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same steps as idDrawXA2, with its own fill-layer name.
    ''' </summary>
    Public Sub idDrawXA6()
        On Error Resume Next
        idDrawXAShow()
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        '改變圖層為區域線
        idLayer = ThisDrawing.Layers.Item("XA_平面拆除區域框示")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        '新增圖層
        idLayer = ThisDrawing.Layers.Add("XA_平面拆除區域塗示淺灰")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        '設定圖庫
        If True = idDrawXADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Same steps as idDrawXA2, with its own fill-layer name.
    ''' </summary>
    Public Sub idDrawXA7()
        On Error Resume Next
        idDrawXAShow()
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        '改變圖層為區域線
        idLayer = ThisDrawing.Layers.Item("XA_平面拆除區域框示")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        '新增圖層
        idLayer = ThisDrawing.Layers.Add("XA_平面拆除區域塗示淡灰")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        '設定圖庫
        If True = idDrawXADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Last of the fill variants. Apart from the layer name it matches the others, so the fill
    ''' layers differ from one another only by name.
    ''' </summary>
    Public Sub idDrawXA8()
        On Error Resume Next
        idDrawXAShow()
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        '改變圖層為區域線
        idLayer = ThisDrawing.Layers.Item("XA_平面拆除區域框示")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        '新增圖層
        idLayer = ThisDrawing.Layers.Add("XA_平面拆除區域塗示白色")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        '設定圖庫
        If True = idDrawXADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Centre-line command. It follows the same load-if-absent linetype check as idDrawXA1, but for
    ''' CENTER, and uses the plain visibility reset without the frame list.
    ''' </summary>
    Public Sub idDrawXA9()
        On Error Resume Next
        idDrawXAShow()
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        '檢查圖層是否有此一線型
        Dim i As Integer
        Dim idLinetype As String = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "CENTER" Then
                idLinetype = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        If idLinetype = "" Then
            ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        '新增圖層
        idLayer = ThisDrawing.Layers.Add("XA_中心線")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CENTER"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        '設定圖庫
        If True = idDrawXADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\中心線.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Dimension command. Besides making its layer current, it shows a toolbar by name through the
    ''' command-line form of the toolbar command.
    ''' </summary>
    Public Sub idDrawXA10()
        On Error Resume Next
        idDrawXAShow()
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        '新增圖層
        idLayer = ThisDrawing.Layers.Add("XA_標註尺寸")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        ' The _s option after the toolbar name shows that toolbar. The command is queued and runs
        ' after this method returns, together with the DesignCenter commands below.
        ThisDrawing.SendCommand("_-toolbar" & " 標註" & " _s" & vbCr)
        '設定圖庫
        If True = idDrawXADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\標註尺寸.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Text-notes command. It creates and activates a red continuous layer and, when the flag
    ''' allows, opens the text block library.
    ''' </summary>
    Public Sub idDrawXA11()
        On Error Resume Next
        idDrawXAShow()
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        '新增圖層
        idLayer = ThisDrawing.Layers.Add("XA_文字說明")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        '設定圖庫
        If True = idDrawXADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\文字說明.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Detail-frame command. It uses the same DIVIDE2 loading as idDrawXA1 but the plain visibility
    ''' reset, and it does not regenerate the view.
    ''' </summary>
    Public Sub idDrawXA12()
        On Error Resume Next
        idDrawXAShow()
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        '檢查圖層是否有此一線型
        Dim i As Integer
        Dim idLinetype As String = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "DIVIDE2" Then
                idLinetype = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        If idLinetype = "" Then
            ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        '新增圖層
        idLayer = ThisDrawing.Layers.Add("XA_詳大樣框")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "DIVIDE2"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        '設定圖庫
        If True = idDrawXADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\詳大樣框.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Legend-notes command. It shares its layer with idDrawXA14, so anything placed by either
    ''' lands on the same layer.
    ''' </summary>
    Public Sub idDrawXA13()
        On Error Resume Next
        idDrawXAShow()
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        '新增圖層
        idLayer = ThisDrawing.Layers.Add("XA_圖例說明")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer

        '設定圖庫
        If True = idDrawXADC Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\XA_圖例說明.dwg\圖塊" & vbCr)
        End If
    End Sub
    ''' <summary>
    ''' Instead of opening a library, this reframes the view the same way al does and then hands
    ''' over to the block-management routine.
    ''' </summary>
    Public Sub idDrawXA14()
        On Error Resume Next
        '繪製圖面
        idDrawXAShow()
        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        '新增圖層
        idLayer = ThisDrawing.Layers.Add("XA_圖例說明")
        idLayer.color = Autodesk.AutoCAD.Interop.Common.AcColor.acRed
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        ' DesignCenter is closed whatever the flag's value, and the flag is left unchanged.
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
        ThisDrawing.Regen(AcRegenType.acActiveViewport)
        idMainCount.idBlocksManage()
    End Sub
    ''' <summary>
    ''' Turns DesignCenter navigation off for every drawing command and closes the palette. Only al
    ''' sets the flag back to True.
    ''' </summary>
    Public Sub idDrawXADCoff()
        On Error Resume Next
        idDrawXADC = False
        ThisDrawing.SendCommand("_adcclose" & vbCr)
    End Sub
End Module
