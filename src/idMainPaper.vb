' Builds and protects an A0 portrait paper-space sheet in the active AutoCAD drawing through the
' COM automation objects. idDrawPaperVA0 reads the chosen set name from a text file, rebuilds the
' A0_直框圖紙 layout, inserts that set's frame drawing and sizes one floating viewport from margins in
' idVMview.txt. The lock flag of the W_視埠 layer is the shared sheet state: idDrawPaperLock sets
' it, idDrawPaperUnLock clears it after confirmation, and idDrawPaperVA0 refuses to rebuild while
' it is set. Each routine ends in paper space with W_圖說 current.
Imports System.Reflection
Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.GraphicsInterface


Partial Module idMainPaper
    ''' <summary>
    ''' Captured once, when the module is first used; idEditor and ThisDrawing instead look up the
    ''' active document on every access.
    ''' </summary>
    Dim idDocument As Document = Core.Application.DocumentManager.MdiActiveDocument
    Private ReadOnly Property idEditor As Editor
        Get
            Return Core.Application.DocumentManager.MdiActiveDocument.Editor
        End Get
    End Property
    Dim idDatabase As Database = HostApplicationServices.WorkingDatabase
    Public ReadOnly Property ThisDrawing As AcadDocument
        Get
            Return Core.Application.DocumentManager.MdiActiveDocument.GetAcadDocument
        End Get
    End Property
    ''' <summary>
    ''' Plot origin offset given to the new layout in idDrawPaperVA0; the note lists the same X
    ''' value for every sheet size.
    ''' </summary>
    Private Const idPlotOriginX As Double = -0.79375 '--A0=-0.79375  --A1=-0.79375  --A2=-0.79375  --A3=-0.79375  --A4=-0.79375
    Private Const idPlotOriginY As Double = -0.793762 '--A1= -0.793762  --A2=-0.793762 
    ''' <summary>
    ''' Names the subfolder holding the frame drawing and idVMview.txt. It is kept between calls, so
    ''' if the list file is missing the last name read stays in use.
    ''' </summary>
    Private idMyPaperName As String


 
    ''' <summary>
    ''' Hides and locks W_視埠, then leaves the drawing in paper space with W_圖說 current. Under On
    ''' Error Resume Next a failing step, such as a missing layer, is skipped and the later steps
    ''' still run.
    ''' </summary>
    Sub idDrawPaperLock()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ' A value of 0 stops AutoCAD from adding a default viewport to layouts created later.
        ThisDrawing.SetVariable("LAYOUTCREATEVIEWPORT", 0)
        '-----
        Dim idLayerObject As AcadLayer
        '---關閉視埠
        idLayerObject = ThisDrawing.Layers.Item("W_視埠")
        idLayerObject.color = CType(9, AcColor)
        idLayerObject.Linetype = "CONTINUOUS"
        idLayerObject.LayerOn = False
        '--------------
        ThisDrawing.Layers.Item("W_視埠").Lock = True
        ThisDrawing.MSpace = False
        '--設定比例
        idLayerObject = Nothing
        idLayerObject = ThisDrawing.Layers.Item("W_圖說")
        idLayerObject.color = AcColor.acWhite
        idLayerObject.Linetype = "CONTINUOUS"
        idLayerObject.LayerOn = True
        idLayerObject.Freeze = False
        ThisDrawing.ActiveLayer = idLayerObject
        ' Zoom All followed by a 0.95 relative zoom leaves a small border around the sheet on
        ' screen.
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomAll()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)

        MsgBox("圖紙已鎖護！", MsgBoxStyle.Critical, "draleLia室內設計師")
    End Sub
    ''' <summary>
    ''' Reports when W_視埠 is already unlocked; otherwise unlocks it only on OK, and Cancel keeps the
    ''' lock. The layer is hidden again either way, and the closing setup matches idDrawPaperLock.
    ''' </summary>
    Sub idDrawPaperUnLock()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ThisDrawing.SetVariable("LAYOUTCREATEVIEWPORT", 0)
        '-----
        Dim idLayerObject As AcadLayer
        '---關閉視埠
        idLayerObject = ThisDrawing.Layers.Item("W_視埠")
        idLayerObject.color = CType(9, AcColor)
        idLayerObject.Linetype = "CONTINUOUS"
        idLayerObject.LayerOn = False
        '--------------
        If ThisDrawing.Layers.Item("W_視埠").Lock = False Then
            MsgBox("圖紙無鎖護！", MsgBoxStyle.Information, "draleLia室內設計師")
            '--不動作
        Else
            Select Case MsgBox("確定 解除圖紙鎖護？", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "draleLia室內設計師")
                Case MsgBoxResult.Ok
                    ThisDrawing.Layers.Item("W_視埠").Lock = False
                Case MsgBoxResult.Cancel
                    '--不動作
            End Select
        End If
        '--------------
        ThisDrawing.MSpace = False
        '--設定比例
        idLayerObject = Nothing
        idLayerObject = ThisDrawing.Layers.Item("W_圖說")
        idLayerObject.color = AcColor.acWhite
        idLayerObject.Linetype = "CONTINUOUS"
        idLayerObject.LayerOn = True
        idLayerObject.Freeze = False
        ThisDrawing.ActiveLayer = idLayerObject
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomAll()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
    End Sub
'------======================================================================
    Sub idDrawPaperVA0()
        On Error Resume Next
        '----讀取檔案-----------------------------
        Dim idMleftT, idMrightT As Object
        Dim idInsertPoint(2) As Double
        Dim idInsertViewport(2) As Double
        ' File number 1 is reused for every file opened here, so each one is closed before the
        ' next open.
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\我的圖紙組.txt") Then
            FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", Microsoft.VisualBasic.OpenMode.Input)
            '--讀取資料
            Input(1, idMyPaperName)
            '--關閉檔案()
            FileClose(1)
        End If
        '--------------------------------------------
        '---讀取座標位置檔案-----------
        Dim idPaperH As Double
        Dim idPaperW As Double
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\" & idMyPaperName & "\A0_直框圖紙.dwg") = False Then
            idEditor.WriteMessage(idMyPaperName & " 無【A0_直框圖紙】！")
            MsgBox(idMyPaperName & " 無【A0_直框圖紙】！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If
        ThisDrawing.ActiveSpace = AcActiveSpace.acPaperSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ThisDrawing.SetVariable("LAYOUTCREATEVIEWPORT", 0)
        '--設定圖層鎖護
        Dim idLayerObject As AcadLayer
        idLayerObject = ThisDrawing.Layers.Add("W_視埠")
        ' While W_視埠 is locked by idDrawPaperLock, the layout is not rebuilt.
        If idLayerObject.Lock = True Then
            MsgBox("圖紙已鎖護！", MsgBoxStyle.Critical, "draleLia室內設計師")
            Exit Sub
        End If
        '---刪除舊分頁
        Dim idcnt As Integer
        ' The matching layout is made active first because the delete call acts on the layout
        ' behind PaperSpace, which is the active one. OK deletes it and leaves the loop; any other
        ' answer aborts.
        For idcnt = 0 To ThisDrawing.Layouts.Count - 1
            If ThisDrawing.Layouts.Item(idcnt).Name = "A0_直框圖紙" Then
                Dim id001 As AcadLayout
                id001 = ThisDrawing.Layouts.Item("A0_直框圖紙")
                ThisDrawing.ActiveLayout = id001
                Select Case MsgBox("已有 A0_直框圖紙！ 確定更換 A0_直框圖紙？", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "draleLia室內設計師")
                    Case MsgBoxResult.Ok
                        ThisDrawing.PaperSpace.Layout.Delete()
                        Exit For
                    Case Else
                        Exit Sub
                End Select
            End If
        Next
        '--設定圖層鎖護
        idLayerObject = ThisDrawing.Layers.Add("W_視埠")
        idLayerObject.color = CType(9, AcColor)
        idLayerObject.Linetype = "CONTINUOUS"
        idLayerObject.LayerOn = False
        '------------------
        ThisDrawing.ActiveLayer = idLayerObject
        Dim idPaperLayout As AcadLayout
        idPaperLayout = ThisDrawing.Layouts.Add("A0_直框圖紙")
        ThisDrawing.ActiveLayout = idPaperLayout
        '----刪除名稱
        For myCount = ThisDrawing.PaperSpace.Count - 1 To 1 Step -1
            ThisDrawing.PaperSpace.Item(myCount).Delete()
        Next

        Dim iAcadPreferencesFilesObj As IAcadPreferencesFiles
        iAcadPreferencesFilesObj = ThisDrawing.Application.Preferences.Files
        '---
        iAcadPreferencesFilesObj.PrinterStyleSheetPath = "C:\室內設計中心\圖面型式"
        '-設定列印名稱
        ThisDrawing.ActiveLayout.StyleSheet = "acad.ctb"
        ThisDrawing.ActiveLayout.ConfigName = "DWG To PDF.pc3"
        ThisDrawing.ActiveLayout.CanonicalMediaName = "ISO_full_bleed_A0_(841.00_x_1189.00_MM)"
        ThisDrawing.ActiveLayout.PlotRotation = AcPlotRotation.ac90degrees
        ThisDrawing.ActiveLayout.PaperUnits = AcPlotPaperUnits.acMillimeters
        ThisDrawing.ActiveLayout.StandardScale = AcPlotScale.ac1_1
        ThisDrawing.ActiveLayout.PlotType = AcPlotType.acLayout
        ThisDrawing.SetVariable("PSLTSCALE", 0)
        '---新橙景點----------
        Dim idPlotOrigin(1) As Double
        idPlotOrigin(0) = idPlotOriginX
        idPlotOrigin(1) = idPlotOriginY
        ThisDrawing.ActiveLayout.PlotOrigin = idPlotOrigin
        '---插入圖框----------------------
        idInsertPoint(0) = 0
        idInsertPoint(1) = 0
        idInsertPoint(2) = 0
        Dim fName As String
        Dim idA0ArchitectureBlockRef As AcadBlockReference
        fName = "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\A0_直框圖紙.dwg"
        idA0ArchitectureBlockRef = ThisDrawing.PaperSpace.InsertBlock(idInsertPoint, fName, 1, 1, 1, 0)
        '-----------------------------------------------
        '--產生視埠位置
        Dim idVMview(23) As String
        ' Clearing Err first means only a failure of the next FileOpen, such as a missing
        ' idVMview.txt, triggers creating the default file.
        Err.Clear()
        FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idVMview.txt", Microsoft.VisualBasic.OpenMode.Input)
        If Err.Number <> 0 Then
            ' A missing margin file is written with 24 "0" entries and reopened for reading, so a
            ' new set starts with zero margins.
            FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idVMview.txt", Microsoft.VisualBasic.OpenMode.Output)
            '--定義為0000
            Write(1, "0")
            Write(1, "0")
            Write(1, "0")
            Write(1, "0")
            Write(1, "0")
            Write(1, "0")
            Write(1, "0")
            Write(1, "0")
            Write(1, "0")
            Write(1, "0")
            Write(1, "0")
            Write(1, "0")
            Write(1, "0")
            Write(1, "0")
            Write(1, "0")
            Write(1, "0")
            Write(1, "0")
            Write(1, "0")
            Write(1, "0")
            Write(1, "0")
            Write(1, "0")
            Write(1, "0")
            Write(1, "0")
            Write(1, "0")
            '--關閉檔案()
            FileClose(1)
            FileOpen(1, "C:\室內設計中心\我的圖紙\" & idMyPaperName & "\idVMview.txt", Microsoft.VisualBasic.OpenMode.Input)
        End If
        '--讀取資料
        Input(1, idVMview(0))
        Input(1, idVMview(1))
        Input(1, idVMview(2))
        Input(1, idVMview(3))
        Input(1, idVMview(4))
        Input(1, idVMview(5))
        Input(1, idVMview(6))
        Input(1, idVMview(7))
        Input(1, idVMview(8))
        Input(1, idVMview(9))
        Input(1, idVMview(10))
        Input(1, idVMview(11))
        Input(1, idVMview(12))
        Input(1, idVMview(13))
        Input(1, idVMview(14))
        Input(1, idVMview(15))
        Input(1, idVMview(16))
        Input(1, idVMview(17))
        Input(1, idVMview(18))
        Input(1, idVMview(19))
        Input(1, idVMview(20))
        Input(1, idVMview(21))
        Input(1, idVMview(22))
        Input(1, idVMview(23))
        '--關閉檔案()
        FileClose(1)
        '-----------------------------------------------
        ThisDrawing.ActiveLayout.GetPaperSize(idPaperW, idPaperH)
        ' Entries 0 to 3 are the left, right, top and bottom margins. They stay strings inside
        ' Object variables, and the late-bound arithmetic below converts them to numbers.
        idMleftT = idVMview(0)
        idMrightT = idVMview(1)
        Dim idMupT As Object = idVMview(2)
        Dim idMdownT As Object = idVMview(3)
        ' AddPViewport takes the centre, so each axis is shifted by half the margin difference.
        ' The reported height is used as the horizontal size. Example: with height 1189, left 10
        ' and right 20, centre X is (1189 + 10 - 20) / 2 = 589.5 and the width is 1189 - 30 =
        ' 1159. The viewport then spans 10 to 1169.
        idInsertViewport(0) = ((idPaperH + idMleftT) - idMrightT) / 2
        idInsertViewport(1) = ((idPaperW + idMdownT) - idMupT) / 2
        idInsertViewport(2) = 0
        Dim iWid As Double
        Dim iHig As Double
        iWid = idPaperH - idMleftT - idMrightT
        iHig = idPaperW - idMdownT - idMupT
        Dim idViewport As AcadPViewport
        idViewport = ThisDrawing.PaperSpace.AddPViewport(idInsertViewport, iWid, iHig)
        idViewport.Display(True)
        '--設定工作模式
        ThisDrawing.MSpace = True
        '-----------------
        ThisDrawing.ActivePViewport = idViewport
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomExtents()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.2, AcZoomScaleType.acZoomScaledRelativePSpace)
        '--設定工作模式
        ThisDrawing.MSpace = False
        '設定比例--------
        idLayerObject = ThisDrawing.Layers.Add("W_圖說")
        idLayerObject.color = AcColor.acWhite
        idLayerObject.Linetype = "CONTINUOUS"
        idLayerObject.LayerOn = True
        idLayerObject.Freeze = False
        ThisDrawing.ActiveLayer = idLayerObject
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomAll()
        Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication.ZoomScaled(0.95, AcZoomScaleType.acZoomScaledRelative)
    End Sub

End Module
