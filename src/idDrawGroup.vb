' Applies layer settings from a per-group text file to matching layers in the active drawing. Each
' public Sub stores a group name in the shared module field idDrawGroupName and then calls
' idDrawGroupLayer, so the field must be set before that call. idDrawGroupLayer builds a .txt path
' from the name and reads records of four fields: name suffix, color index, linetype and on/off
' flag. For each record it updates every layer whose name ends with that suffix. Runtime errors
' are suppressed with On Error Resume Next, and bad or missing files are reported in a message
' box.
Imports System
Imports System.Math
Imports ACADX = Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.ApplicationServices.Application
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry

Module idDrawGroup
    ''' <summary>
    ''' Untyped Object shared with idDrawGroupLayer. Each entry point overwrites it right before
    ''' calling that routine.
    ''' </summary>
    Dim idDrawGroupName
    Dim idDocument As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
    Dim idEditor As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Database = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase
    ''' <summary>
    ''' Re-queries the active document on each access, returning the COM AcadDocument whose Layers
    ''' collection is edited.
    ''' </summary>
    Public ReadOnly Property ThisDrawing As AcadDocument
        Get
            Return Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.GetAcadDocument()
        End Get
    End Property

    Private Sub idDrawGroupLayer()
        On Error Resume Next
        Dim chkLayer As AcadLayer
        Dim idReadFig As String = ""
        Dim idReadIcolor As Integer
        Dim idReadLtype As String = ""
        Dim idReadLon As Boolean
        Dim idFilepath As String = "C:\室內設計中心\我的圖面\繪圖群組圖面\" & idDrawGroupName & ".txt"
        If My.Computer.FileSystem.FileExists(idFilepath) = True Then
            FileOpen(1, idFilepath, Microsoft.VisualBasic.OpenMode.Input)
            Dim idCountLine As Integer = 0
            ' Each pass reads one record of four fields with Input, until end of file.
            Do Until EOF(1)
                ' Under On Error Resume Next a failed Input does not stop the loop, so Err is
                ' cleared here so that the check below reflects only this record's reads.
                Err.Clear()
                Input(1, idReadFig)
                Input(1, idReadIcolor)
                Input(1, idReadLtype)
                Input(1, idReadLon)
                idCountLine = idCountLine + 1
                ' Rejects a record if any read failed, the name or linetype is empty, or the color
                ' is 0. Layers changed by earlier records keep their changes, and later records
                ' are not applied. The file is closed before Notepad opens it.
                If Err.Number <> 0 Or idReadFig = "" Or idReadIcolor = 0 Or idReadLtype = "" Then
                    MsgBox(idFilepath & " 檔案不正確。" + vbCrLf + "第 " & idCountLine & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", vbCritical, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", idFilepath)
                    Exit Sub
                End If
                ' The leading "*" makes Like match any name ending with the text. For example,
                ' "WALL" becomes "*WALL", which matches "A-WALL" and "WALL" but not "WALL-1".
                ' Characters such as ?, # and [ ] in the text also act as wildcards.
                idReadFig = "*" & idReadFig
                ' Every layer is scanned for each record, so a layer matched by several records
                ' ends with the last one's settings.
                For Each chkLayer In ThisDrawing.Layers
                    If chkLayer.Name Like idReadFig Then
                        chkLayer.Color = idReadIcolor
                        ' If this assignment raises, execution continues, so a layer can get the
                        ' new color but keep its old linetype.
                        chkLayer.Linetype = idReadLtype
                        chkLayer.LayerOn = idReadLon
                    End If
                Next
            Loop
            FileClose(1)
        Else
            ' With no file, nothing in the drawing is changed.
            MsgBox(idFilepath & " 檔案不存在。", vbCritical, "draleLia室內設計師")
        End If
    End Sub
    ''' <summary>
    ''' Every entry point differs only in the group name, which selects the settings file to read.
    ''' </summary>
    Public Sub idDrawGroupWall()
        On Error Resume Next
        idDrawGroupName = "Group_隔間牆群組"
        Call idDrawGroupLayer()
    End Sub
    Public Sub idDrawGroupDoor()
        On Error Resume Next
        idDrawGroupName = "Group_門扇群組"
        Call idDrawGroupLayer()
    End Sub
    Public Sub idDrawGroupWindow()
        On Error Resume Next
        idDrawGroupName = "Group_窗戶群組"
        Call idDrawGroupLayer()
    End Sub
    Public Sub idDrawGroupQF()
        On Error Resume Next
        idDrawGroupName = "Group_固定傢俱群組"
        Call idDrawGroupLayer()
    End Sub
    Public Sub idDrawGroupQS()
        On Error Resume Next
        idDrawGroupName = "Group_系統傢俱群組"
        Call idDrawGroupLayer()
    End Sub
    Public Sub idDrawGroupQA()
        On Error Resume Next
        idDrawGroupName = "Group_活動傢俱群組"
        Call idDrawGroupLayer()
    End Sub
    Public Sub idDrawGroupQO()
        On Error Resume Next
        idDrawGroupName = "Group_辦公傢俱群組"
        Call idDrawGroupLayer()
    End Sub
    Public Sub idDrawGroupQM()
        On Error Resume Next
        idDrawGroupName = "Group_飾品器材群組"
        Call idDrawGroupLayer()
    End Sub
    Public Sub idDrawGroupArt()
        On Error Resume Next
        idDrawGroupName = "Group_裝飾圖案群組"
        Call idDrawGroupLayer()
    End Sub
    Public Sub idDrawGroupE()
        On Error Resume Next
        idDrawGroupName = "Group_衛浴設備群組"
        Call idDrawGroupLayer()
    End Sub
    Public Sub idDrawGroupF()
        On Error Resume Next
        idDrawGroupName = "Group_廚具設備群組"
        Call idDrawGroupLayer()
    End Sub
    Public Sub idDrawGroupGA()
        On Error Resume Next
        idDrawGroupName = "Group_平面燈具群組"
        Call idDrawGroupLayer()
    End Sub
    Public Sub idDrawGroupGB()
        On Error Resume Next
        idDrawGroupName = "Group_天花燈具群組"
        Call idDrawGroupLayer()
    End Sub
End Module
