' Layer visibility commands for the active drawing, driven through the AutoCAD COM objects reached
' via ThisDrawing, plus entry points that open a pen toolbar, show a block-rename dialog and
' rename xrefs. Several commands first reset layer 0 to white, continuous, on and thawed, and make
' it current, so there is always a usable current layer. Two commands read a text file of
' layer-name fragments and switch matching layers on or off. Every routine uses On Error Resume
' Next, so a failing call is skipped silently and the routine goes on.
Imports CadApp = Autodesk.AutoCAD.ApplicationServices.Application
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports AcAp = Autodesk.AutoCAD.ApplicationServices.Application
Imports DbEnt = Autodesk.AutoCAD.DatabaseServices.Entity
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports Autodesk.AutoCAD.EditorInput
Imports System

Partial Public Module idMain
    Public Sub idDrawPens()
        On Error Resume Next
        ' Calls the two toolbar routines in this order.
        idDrawToolBars.idDrawToolBarPens()
        idDrawToolBars.idActiveDrawNameM()
    End Sub

    Public Sub idBlockRename()
        On Error Resume Next
        Dim renameDialog As idBlockRenameDia = New idBlockRenameDia()
        ' Show opens the dialog without waiting for it to close, so this command returns at once.
        renameDialog.Show()
    End Sub

    Public Sub idDrawAllOff()
        On Error Resume Next
        Dim layer As AcadLayer = ThisDrawing.Layers.Item("0")
        layer.color = AcColor.acWhite
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
        ' Layer 0 is turned off here too, even though it has just been made current.
        For Each layer In ThisDrawing.Layers
            layer.LayerOn = False
        Next
    End Sub

    Public Sub idLayerOne()
        On Error Resume Next
        Dim layer As AcadLayer
        For Each layer In ThisDrawing.Layers
            layer.LayerOn = False
        Next
        ' Runs after the loop so that only the current layer ends up on.
        ThisDrawing.ActiveLayer.LayerOn = True
    End Sub

    Public Sub idLayerOneSelect()
        On Error Resume Next
        Dim entity As AcadEntity = Nothing
        Dim pickPoint As Object = Nothing
        Dim utility As AcadUtility = ThisDrawing.Utility
        Dim layerName As String
        Dim layer As AcadLayer
        utility.GetEntity(entity, pickPoint, vbCrLf & "選取其圖層將成為單一目前圖層的物件：")
        ' An empty ObjectName is treated as nothing picked, and the layers are left unchanged.
        If entity.ObjectName = "" Then
        Else
            layerName = entity.Layer
            layer = ThisDrawing.Layers.Item(layerName)
            ThisDrawing.ActiveLayer = layer
            For Each layer In ThisDrawing.Layers
                layer.LayerOn = False
            Next
            ThisDrawing.ActiveLayer.LayerOn = True
        End If
    End Sub

    Public Sub idLayersOnAll()
        On Error Resume Next
        Dim layer As AcadLayer
        Dim lineText, extraText, filePath As String
        ' Turns everything off first so that only layer 0 and the layers listed in the file end up
        ' visible; if the file is missing, only layer 0 is on.
        For Each layer In ThisDrawing.Layers
            layer.LayerOn = False
        Next
        layer = ThisDrawing.Layers.Item("0")
        layer.color = AcColor.acWhite
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
        lineText = ""
        extraText = ""
        filePath = "C:\室內設計中心\我的圖面\draleLia-標準圖層名稱\draleLia-標準圖層名稱.txt"
        If My.Computer.FileSystem.FileExists(filePath) Then
            FileOpen(1, filePath, Microsoft.VisualBasic.OpenMode.Input)
            Dim lineNumber As Integer = 0
            Do While Not EOF(1)
                ' Input reads one comma- or newline-delimited value at a time, so lineNumber
                ' counts values rather than physical lines.
                Input(1, lineText)
                lineNumber += 1
                If lineText = "" Then
                    MsgBox(filePath & " 檔案不正確。" & vbCrLf & "第 " & CStr(lineNumber) & " 行錯誤，名稱不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", filePath)
                    ' Layers already switched by earlier values keep their new state; the file is
                    ' opened in Notepad for editing.
                    Exit Sub
                End If
                ' With a leading "*", Like matches any name that ends with the value: "WALL" gives
                ' "*WALL", which matches "A-WALL" and "WALL" but not "WALL-1". The ?, # and [ ]
                ' characters in a value also act as pattern characters.
                lineText = "*" & lineText
                For Each layer In ThisDrawing.Layers
                    If layer.Name Like lineText Then
                        layer.LayerOn = True
                    End If
                Next
            Loop
            FileClose(1)
        Else
            MsgBox(filePath & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If
    End Sub

    ''' <summary>
    ''' Unlike idLayersOnAll, other layers are not switched off first, so only the layers that match
    ''' are hidden. Layer 0 is also hidden if its name matches.
    ''' </summary>
    Public Sub idLayersOffAll()
        On Error Resume Next
        Dim layer As AcadLayer = ThisDrawing.Layers.Item("0")
        layer.color = AcColor.acWhite
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
        Dim lineText As String = ""
        Dim extraText As String = ""
        Dim filePath As String = "C:\室內設計中心\我的圖面\draleLia-標準圖層名稱\draleLia-標準圖層名稱.txt"
        If My.Computer.FileSystem.FileExists(filePath) Then
            FileOpen(1, filePath, Microsoft.VisualBasic.OpenMode.Input)
            Dim lineNumber As Integer = 0
            Do While Not EOF(1)
                Input(1, lineText)
                lineNumber += 1
                If lineText = "" Then
                    MsgBox(filePath & " 檔案不正確。" & vbCrLf & "第 " & CStr(lineNumber) & " 行錯誤，名稱不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", filePath)
                    Exit Sub
                End If
                lineText = "*" & lineText
                For Each layer In ThisDrawing.Layers
                    If layer.Name Like lineText Then
                        layer.LayerOn = False
                    End If
                Next
            Loop
            FileClose(1)
        Else
            MsgBox(filePath & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If
    End Sub

    Public Sub idRenameXref()
        On Error Resume Next
        Dim block As AcadBlock
        For Each block In ThisDrawing.Blocks
            If block.IsXRef Then
                ' Block names must be unique, so once one xref has this name, any later rename
                ' raises an error that is skipped, and that xref keeps its old name.
                block.Name = "idx"
            End If
        Next
    End Sub
End Module
