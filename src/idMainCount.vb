' Sets up the active AutoCAD drawing for area and quantity work. It hides layers, reapplies layer
' colour, linetype and visibility from text rule files, and builds a floating toolbar whose
' buttons send command names to the command line. Layer and toolbar work goes through the COM
' ThisDrawing property. idCount reads a rule file the user names, then a fixed second file, then
' calls idCountShow; idMainCountToolBar shows a modeless dialog before building the toolbar. Each
' Sub runs under On Error Resume Next, so a failed step is skipped silently unless Err is checked
' afterwards.
Imports System.Math
Imports System.Drawing
Imports System.Diagnostics
Imports System.Windows.Forms
Imports System.Diagnostics.FileVersionInfo
Imports Autodesk
Imports Autodesk.AutoCAD
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.Colors

Partial Module idMainCount
    ''' <summary>
    ''' These are captured once, when the module is first initialised, so they keep pointing at the
    ''' drawing that was active then; ThisDrawing, by contrast, reads the active document on every
    ''' access.
    ''' </summary>
    Private idDocument As Document = Core.Application.DocumentManager.MdiActiveDocument
    Private idEditor As Editor = Core.Application.DocumentManager.MdiActiveDocument.Editor
    Private idDatabase As Database = HostApplicationServices.WorkingDatabase
    ''' <summary>
    ''' idCountName lasts between idCount calls and is offered as the InputBox default, so the last
    ''' name typed reappears.
    ''' </summary>
    Private idCountName, idCountActiveLayer As String
    Private idCountDrawBRef As Boolean
    Private idAreaRegionSOff, idAreaRegionWOff, idAreaRegionDOff As Boolean
    '指定 視窗造型
    Private idRegionLayerNameDiaWF As New idRegionLayerNameDia
    Private idObjectLayerNameDiaWF As New idObjectLayerNameDia

    ''' <summary>
    ''' Converts the managed active document to its COM AcadDocument on each access, so calls made
    ''' through it target whichever drawing is active at that moment.
    ''' </summary>
    Public ReadOnly Property ThisDrawing() As AcadDocument
        Get
            Return Core.Application.DocumentManager.MdiActiveDocument.GetAcadDocument
        End Get
    End Property

    ''' <summary>
    ''' Turns every layer off, including layer 0, then turns 0 back on as green, continuous, thawed
    ''' and current; 0 is thawed before being made current because a frozen layer cannot be current.
    ''' </summary>
    Private Sub idCountLayerOff()
        On Error Resume Next
        Dim idLayer As AcadLayer
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        For Each idLayer In ThisDrawing.Layers
            idLayer.LayerOn = False
        Next
        idLayer = ThisDrawing.Layers.Item("0")
        idLayer.color = AcColor.acGreen
        idLayer.Linetype = "CONTINUOUS"
        idLayer.LayerOn = True
        idLayer.Freeze = False
        ThisDrawing.ActiveLayer = idLayer
        ' Sends the DesignCenter close command to the command line, so it runs after this Sub
        ' returns rather than immediately.
        ThisDrawing.SendCommand("_adcclose" & vbCr)
    End Sub
    ''' <summary>
    ''' Each record in a rule file holds four comma-separated fields read by Input: a layer-name
    ''' pattern, a colour index, a linetype name and an on/off flag. Each record applies to every
    ''' layer whose name matches the pattern, so when several records match one layer, the last
    ''' matching record wins.
    ''' </summary>
    Private Sub idCount()
        On Error Resume Next
        Dim idCountTxt, idCountTxtA, idCountTxtL As String
        Dim idFn, idCountC As Integer
        Dim idCountStrLt As Boolean
        idFn = 1
        idCountTxt = ""
        idCountC = 0
        idCountTxtA = ""
        ' Assigning 0 to a Boolean stores False.
        idCountStrLt = 0
        ' Cancelling the InputBox returns an empty string, so the path ends in just ".txt".
        idCountName = InputBox("請打入擴充名稱", "draleLia室內設計師", idCountName)
        idCountTxtL = "C:\室內設計中心\我的圖面\計算圖面\" & idCountName & ".txt"
        If My.Computer.FileSystem.FileExists(idCountTxtL) Then
            FileOpen(idFn, idCountTxtL, Microsoft.VisualBasic.OpenMode.Input)
            Dim idCountLn As Integer = 0
            Do Until EOF(idFn)
                ' Clearing here keeps an error from the previous record's layer assignments from
                ' being mistaken for a read error in the check below.
                Err.Clear()
                Input(idFn, idCountTxt) ' 利用變數在 txt 檔上 讀取一行值
                Input(idFn, idCountC)
                Input(idFn, idCountTxtA)
                Input(idFn, idCountStrLt)
                ' This counts records, not physical lines, so the reported line number matches the
                ' file only when each record sits on its own line.
                idCountLn += 1
                ' A record is rejected if any Input failed, the name or linetype is empty, or the
                ' colour is 0; for example "A*,0,CONTINUOUS,True" fails on record 1. Rejection
                ' closes the file, opens it in Notepad and exits, so the second file and
                ' idCountShow are skipped. The on/off field is checked only through Err.
                If Err.Number <> 0 Or idCountTxt = "" Or _
                    idCountC = 0 Or idCountTxtA = "" Then
                    MsgBox(idCountTxtL & " 檔案不正確。" & vbCr & "第 " & idCountLn & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", vbCritical, "draleLia室內設計師")
                    FileClose(idFn)
                    Process.Start("notepad.exe", idCountTxtL) '開啟記事本 
                    Exit Sub
                Else
                    For Each idObject As Object In ThisDrawing.Layers
                        ' Like treats * and ? in the first field as wildcards, so "A*" matches
                        ' every layer whose name starts with A.
                        If idObject.Name Like idCountTxt Then
                            ' Late binding on Object sets the layer's colour index straight from
                            ' the number read.
                            idObject.color = idCountC
                            ' If this assignment fails, the error is reported and LayerOn is
                            ' still applied.
                            Err.Clear()
                            idObject.Linetype = idCountTxtA
                            If Err.Number <> 0 Then
                                MsgBox(idCountTxtL & vbCr & "第 " & idCountLn & " 行，線型 " & idCountTxtA & " 無法指定給圖層 " & idObject.Name & "。", vbExclamation, "draleLia室內設計師")
                                Err.Clear()
                            End If
                            ' A True fourth field turns the matching layer on, and False turns it
                            ' off.
                            idObject.LayerOn = idCountStrLt
                        End If
                    Next
                End If
            Loop
            FileClose(idFn)
        Else
            ' A missing file is only reported, and processing goes on to the second file.
            MsgBox(idCountTxtL & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

        '讀取後指定索引名稱圖面
        idCountTxtL = "C:\室內設計中心\我的圖面\計算圖面\Count_立面大樣.txt"

        ' The fixed second file uses the same format and checks, and is applied after the user's
        ' set, so its matching records override earlier ones.
        If My.Computer.FileSystem.FileExists(idCountTxtL) Then
            ' The same file number can be reused because the first file was closed above.
            FileOpen(idFn, idCountTxtL, Microsoft.VisualBasic.OpenMode.Input)
            Dim idCountLn As Integer = 0
            Do Until EOF(idFn)
                Err.Clear()
                Input(idFn, idCountTxt) ' 利用變數在 txt 檔上 讀取一行值
                Input(idFn, idCountC)
                Input(idFn, idCountTxtA)
                Input(idFn, idCountStrLt)
                idCountLn += 1
                If Err.Number <> 0 Or idCountTxt = "" Or _
                    idCountC = 0 Or idCountTxtA = "" Then
                    MsgBox(idCountTxtL & " 檔案不正確。" & vbCr & "第 " & idCountLn & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", vbCritical, "draleLia室內設計師")
                    FileClose(idFn)
                    Process.Start("notepad.exe", idCountTxtL) '開啟記事本 
                    Exit Sub
                Else
                    For Each idObject As Object In ThisDrawing.Layers
                        If idObject.Name Like idCountTxt Then
                            idObject.color = idCountC
                            Err.Clear()
                            idObject.Linetype = idCountTxtA
                            If Err.Number <> 0 Then
                                MsgBox(idCountTxtL & vbCr & "第 " & idCountLn & " 行，線型 " & idCountTxtA & " 無法指定給圖層 " & idObject.Name & "。", vbExclamation, "draleLia室內設計師")
                                Err.Clear()
                            End If
                            idObject.LayerOn = idCountStrLt
                        End If
                    Next
                End If
            Loop
            FileClose(idFn)
        Else
            MsgBox(idCountTxtL & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If
        ' This is reached only when neither file held a rejected record.
        Call idCountShow()
    End Sub

    ''' <summary>
    ''' The form is shown modeless so the drawing stays usable while it is open; the toolbar is then
    ''' built and DesignCenter is closed.
    ''' </summary>
    Public Sub idMainCountToolBar()
        On Error Resume Next
        ' 叫用表單
        Dim myMainCountDia As New idMainCountDia
        myMainCountDia.Show() 'Modeless
        Call idCountToolBar()
        ThisDrawing.SendCommand("_adcclose" & vbCr)
    End Sub

    ''' <summary>
    ''' Builds the toolbar in the first menu group. Each button's macro is a command name followed
    ''' by a carriage return, which the command line receives as Enter.
    ''' </summary>
    Public Sub idCountToolBar()
        On Error Resume Next
        Dim Bar As AcadToolbar, ToolBarItm As AcadToolbarItem

        Dim Toolbars As AcadToolbars
        Toolbars = ThisDrawing.Application.MenuGroups.Item(0).Toolbars
        Bar = Toolbars.Add("計算圖面")

        ' Passing Bar.Count + 1 as the index places each new item after the last one added.
        ToolBarItm = Bar.AddToolbarButton(Bar.Count + 1, "建立面域邊界", "建立面域邊界", "idNewRegion" & vbCr)
        ToolBarItm.SetBitmaps(".\idIcons\idNewRegion.bmp", ".\idIcons\idNewRegion.bmp")
        ToolBarItm = Bar.AddToolbarButton(Bar.Count + 1, "計算 區域面積：面域", "計算 區域面積：面域", "idCalcAreaRegion" & vbCr)
        ToolBarItm.SetBitmaps(".\idIcons\idAreaRegion.bmp", ".\idIcons\idAreaRegion.bmp")
        ToolBarItm = Bar.AddToolbarButton(Bar.Count + 1, "編輯【區域名稱】選單", "編輯【區域名稱】選單", "idRegionEditName" & vbCr)
        ToolBarItm.SetBitmaps(".\idIcons\idField.bmp", ".\idIcons\idField.bmp")
        ' This button runs the built-in aligned dimension command rather than a module command;
        ' the underscore requests the English command name in any language version, and the two
        ' leading carriage returns are sent before it.
        ToolBarItm = Bar.AddToolbarButton(Bar.Count + 1, "對齊式標註（單次標註在目前的圖層）", "對齊式標註（單次標註在目前的圖層）", vbCr & vbCr & "_dimaligned" & vbCr)
        ToolBarItm.SetBitmaps(".\idIcons\idCountDimALayer.bmp", ".\idIcons\idCountDimALayer.bmp")
        ToolBarItm = Bar.AddSeparator(Bar.Count + 1)
        ToolBarItm = Bar.AddToolbarButton(Bar.Count + 1, "單次標註（單次標註在物件的圖層）", "單次標註（單次標註在物件的圖層）", "idCountDimA" & vbCr)
        ToolBarItm.SetBitmaps(".\idIcons\idCountDimA.bmp", ".\idIcons\idCountDimA.bmp")
        ToolBarItm = Bar.AddToolbarButton(Bar.Count + 1, "連續標註（連續標註在物件的圖層）", "連續標註（連續標註在物件的圖層）", "idCountDimAC" & vbCr)
        ToolBarItm.SetBitmaps(".\idIcons\idCountDimAC.bmp", ".\idIcons\idCountDimAC.bmp")
        ToolBarItm = Bar.AddToolbarButton(Bar.Count + 1, "計算 標註長度：公分 cm", "計算 標註長度：公分 cm", "idCalcLDimCM" & vbCr)
        ToolBarItm.SetBitmaps(".\idIcons\idDCM.bmp", ".\idIcons\idDCM.bmp")
        ToolBarItm = Bar.AddToolbarButton(Bar.Count + 1, "計算 標註長度：公釐 mm", "計算 標註長度：公釐 mm", "idCalcLDimMM" & vbCr)
        ToolBarItm.SetBitmaps(".\idIcons\idDMM.bmp", ".\idIcons\idDMM.bmp")
        ToolBarItm = Bar.AddToolbarButton(Bar.Count + 1, "圖塊計算器", "圖塊計算器", "idBlocksManage" & vbCr)
        ToolBarItm.SetBitmaps(".\idIcons\idBlocksName.bmp", ".\idIcons\idBlocksName.bmp")
        ToolBarItm = Bar.AddSeparator(Bar.Count + 1)
        ToolBarItm = Bar.AddToolbarButton(Bar.Count + 1, "計算 圖塊數量：選擇圖塊", "計算 圖塊數量：選擇圖塊", "idCalcBlocksSelect" & vbCr)
        ToolBarItm.SetBitmaps(".\idIcons\idCalcBlocksSelect.bmp", ".\idIcons\idCalcBlocksSelect.bmp")
        ToolBarItm = Bar.AddToolbarButton(Bar.Count + 1, "計算 圖塊數量：全部圖塊", "計算 圖塊數量：全部圖塊", "idCalcBlocksAll" & vbCr)
        ToolBarItm.SetBitmaps(".\idIcons\idCalcBlocksAll.bmp", ".\idIcons\idCalcBlocksAll.bmp")
        ToolBarItm = Bar.AddToolbarButton(Bar.Count + 1, "計算 區域面積：聚合線", "計算 區域面積：聚合線", "idCalcAreaPolyline" & vbCr)
        ToolBarItm.SetBitmaps(".\idIcons\idAreaPolyline.bmp", ".\idIcons\idAreaPolyline.bmp")
        ToolBarItm = Bar.AddSeparator(Bar.Count + 1)
        ToolBarItm = Bar.AddToolbarButton(Bar.Count + 1, "計算 長度面積：聚合線、線、弧、圓、橢圓", "計算 長度面積：聚合線、線、弧、圓、橢圓", "idCalcEntity" & vbCr)
        ToolBarItm.SetBitmaps(".\idIcons\idCalcEntity.bmp", ".\idIcons\idCalcEntity.bmp")
        ToolBarItm = Bar.AddToolbarButton(Bar.Count + 1, "計算 圖面座標：聚合線、線、弧、圓、橢圓、點", "計算 圖面座標：聚合線、線、弧、圓、橢圓、點", "idCalcEntityCoordinates" & vbCr)
        ToolBarItm.SetBitmaps(".\idIcons\idCalcEntityCoordinates.bmp", ".\idIcons\idCalcEntityCoordinates.bmp")
        ToolBarItm = Bar.AddToolbarButton(Bar.Count + 1, "顯示 天花配置圖", "顯示 天花配置圖", "idCountDrawB" & vbCr)
        ToolBarItm.SetBitmaps(".\idIcons\idDrawViewB.bmp", ".\idIcons\idDrawViewB.bmp")
        ToolBarItm = Bar.AddSeparator(Bar.Count + 1)
        ToolBarItm = Bar.AddToolbarButton(Bar.Count + 1, "顯示 平面配置圖", "顯示 平面配置圖", "idCountDrawA" & vbCr)
        ToolBarItm.SetBitmaps(".\idIcons\idDrawViewA.bmp", ".\idIcons\idDrawViewA.bmp")
        ToolBarItm = Bar.AddToolbarButton(Bar.Count + 1, "顯示 圖面結構區域", "顯示 圖面結構區域", "idCalcAreaOn" & vbCr)
        ToolBarItm.SetBitmaps(".\idIcons\idAreaOn.bmp", ".\idIcons\idAreaOn.bmp")
        ToolBarItm = Bar.AddSeparator(Bar.Count + 1)
        ToolBarItm = Bar.AddToolbarButton(Bar.Count + 1, "關閉 圖面結構區域", "關閉 圖面結構區域", "idCalcAreaOff" & vbCr)
        ToolBarItm.SetBitmaps(".\idIcons\idAreaOff.bmp", ".\idIcons\idAreaOff.bmp")
        ToolBarItm = Bar.AddToolbarButton(Bar.Count + 1, "顯示 計算資訊圖面", "顯示 計算資訊圖面", "idCountInfoShow" & vbCr)
        ToolBarItm.SetBitmaps(".\idIcons\idCountInfoShow.bmp", ".\idIcons\idCountInfoShow.bmp")
        ToolBarItm = Bar.AddSeparator(Bar.Count + 1)
        ToolBarItm = Bar.AddToolbarButton(Bar.Count + 1, "顯示與關閉 圖面結構面積區域", "顯示與關閉 圖面結構面積區域", "idCalcAreaRegionSOn" & vbCr)
        ToolBarItm.SetBitmaps(".\idIcons\idAreaRegionOn.bmp", ".\idIcons\idAreaRegionOn.bmp")
        ToolBarItm = Bar.AddSeparator(Bar.Count + 1)

        ToolBarItm = Bar.AddToolbarButton(Bar.Count + 1, "顯示 區域編號", "顯示 區域編號", "idAreaNoOn" & vbCr)
        ToolBarItm.SetBitmaps(".\idIcons\idAreaNoOn.bmp", ".\idIcons\idAreaNoOn.bmp")
        ToolBarItm = Bar.AddSeparator(Bar.Count + 1)

        ' Like the aligned dimension and OVERKILL buttons, this macro sends two carriage returns
        ' ahead of the command name.
        ToolBarItm = Bar.AddToolbarButton(Bar.Count + 1, "關閉 區域編號", "關閉 區域編號", vbCr & vbCr & "idAreaNoOff" & vbCr)
        ToolBarItm.SetBitmaps(".\idIcons\idAreaNoOff.bmp", ".\idIcons\idAreaNoOff.bmp")

        ' This runs AutoCAD's built-in OVERKILL command rather than code from this module.
        ToolBarItm = Bar.AddToolbarButton(Bar.Count + 1, "刪除重複的物件和重疊的圖塊", "刪除重複的物件和重疊的圖塊", vbCr & vbCr & "_OVERKILL" & vbCr)
        ToolBarItm.SetBitmaps(".\idIcons\idOverKill.bmp", ".\idIcons\idOverKill.bmp")

        ToolBarItm = Bar.AddSeparator(Bar.Count + 1)
        ' The toolbar is fetched again by name, so the visibility and position below still apply
        ' to an existing toolbar of that name even if Add failed under On Error Resume Next.
        Bar = Toolbars.Item("計算圖面")
        Bar.Visible = True
        ' Left and top place the floating toolbar at fixed screen coordinates.
        Bar.left = 120
        Bar.top = 150
    End Sub

End Module
