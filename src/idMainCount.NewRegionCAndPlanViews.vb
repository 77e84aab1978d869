' Creates an area-labelled region from a picked point, and switches which model-space layers are
' shown for two drawing presets. The region routine runs the boundary command at the pick and
' finds the new region by comparing the last model-space entity before and after the command. It
' then stacks four text labels below the pick, using a height and gap read from a settings file.
' The two preset routines hide every layer, reset layer 0, and apply name-pattern rules from two
' text files each. They then restore the layer held in idCountActiveLayer and clear the shared
' region-visibility flags; all three routines use On Error Resume Next and file number 1.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports System.Runtime.InteropServices.Marshal
Imports System.string
Imports VB = Microsoft.VisualBasic

Partial Module idMainCount
    Public Sub idNewRegionC()
        On Error Resume Next
        Dim msg As String = ThisDrawing.ActiveLayer.Name
        ' GetPoint returns an X, Y, Z array; only X and Y are passed to the command, so the pick's
        ' Z is dropped.
        Dim objPoint As Object = ThisDrawing.Utility.GetPoint(, vbCrLf & "區域名稱圖層【" & msg & "】" & vbCrLf & "指定建立【面域】區域與標示「面積」的位置：")
        Dim strXY As String = objPoint(0) & "," & objPoint(1)
        Dim acadEntity As AcadEntity = Nothing
        Dim Obj As Object = Nothing
        Dim oj As Object = Nothing
        ' Only the last entity's ObjectID survives the loop; it marks the newest entity so a later
        ' pass can tell whether the boundary command added anything.
        For Each acadEntity In ThisDrawing.ModelSpace
            Obj = acadEntity.ObjectID
        Next
        ' HPBOUND 0 makes -boundary build a region rather than a polyline, which the AcDbRegion
        ' test below relies on.
        ThisDrawing.SetVariable("HPBOUND", CShort(0))
        ' The point answers the internal-point prompt, and the trailing carriage returns end that
        ' prompt.
        ThisDrawing.SendCommand("_-boundary" + vbCr + strXY + vbCr + vbCr)
        oj = Nothing
        For Each acadEntity In ThisDrawing.ModelSpace
            oj = acadEntity.ObjectID
        Next
        ' After the loop, acadEntity is the last model-space entity. An unchanged ID means nothing
        ' was created, and a non-region means the pick was not inside a closed area.
        If oj = Obj Or acadEntity.ObjectName <> "AcDbRegion" Then
            MsgBox("指定的空間不是〔封閉區域〕，無法建立【面域】區域。", vbCritical, "draleLia室內設計師")
            Exit Sub
        End If
        Dim WTJ As Integer, XJJ As Integer
        Err.Clear()
        ' The file holds text height then line gap; if it cannot be opened, height 18 and gap 8
        ' are used instead.
        FileOpen(1, "C:\室內設計中心\估算名稱\空間字型.txt", OpenMode.Input)
        If Err.Number Then
            WTJ = 18 : XJJ = 8
        Else
            Input(1, WTJ) : Input(1, XJJ)
        End If
        FileClose(1)
        ' Field code showing the region's current layer through its ObjectID, so this label
        ' updates if the region moves to another layer.
        Dim AreaA As Object = "%<\AcObjProp Object(%<\_ObjId " & oj & ">%).Layer>%"
        Dim MJ As Object = CObj(acadEntity).Area, CJ As Object = CObj(acadEntity).Perimeter
        ' Worked case: area 1,000,000 gives 30.86 here and 100.00 on the next label, and perimeter
        ' 4,000 gives 40.00. FormatNumber rounds each value to two decimals.
        Dim AreaB As Object = "面積：" & FormatNumber(MJ / 32400, 2) & " 坪"
        Dim AreaC As Object = "面積：" & FormatNumber(MJ / 10000, 2) & " ㎡"
        Dim AreaD As Object = "周長：" & FormatNumber(CJ / 100, 2) & " 公尺"
        Dim acObj As AcadText = Nothing
        acObj = ThisDrawing.ModelSpace.AddText(AreaA, objPoint, WTJ)
        ' Each label sits height + gap + 4 below the previous one; with the defaults that is 18 +
        ' 8 + 4 = 30 units.
        objPoint(1) = objPoint(1) - WTJ - XJJ - 4
        acObj = ThisDrawing.ModelSpace.AddText(AreaB, objPoint, WTJ)
        objPoint(1) = objPoint(1) - WTJ - XJJ - 4
        acObj = ThisDrawing.ModelSpace.AddText(AreaC, objPoint, WTJ)
        objPoint(1) = objPoint(1) - WTJ - XJJ - 4
        acObj = ThisDrawing.ModelSpace.AddText(AreaD, objPoint, WTJ)
    End Sub
    ''' <summary>
    ''' Plan preset: shows only layers enabled by the plan and elevation rule files, then returns to
    ''' the working layer and clears idCountDrawBRef.
    ''' </summary>
    Public Sub idCountDrawA()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim acadLayer As AcadLayer
        For Each acadLayer In ThisDrawing.Layers
            acadLayer.LayerOn = False
        Next
        ' Layer 0 is forced visible, thawed and current so a valid active layer exists while the
        ' others are hidden.
        acadLayer = ThisDrawing.Layers.Item("0")
        acadLayer.color = 7 : acadLayer.Linetype = "CONTINUOUS" : acadLayer.LayerOn = True : acadLayer.Freeze = False : ThisDrawing.ActiveLayer = acadLayer

        ' For an Integer, Nothing is 0, so a colour of 0 in a rule fails the check below.
        Dim idApName As String = "" : Dim idApColor As Integer = Nothing : Dim idApLine As String = "" : Dim idApPrint As Boolean
        Dim idFileName As String = "C:\室內設計中心\我的圖面\繪圖圖面\A_平面配置圖.txt"
        If My.Computer.FileSystem.FileExists(idFileName) Then
            FileOpen(1, idFileName, OpenMode.Input)
            Dim i As Integer = 0
            Do While Not EOF(1)
                ' Input reads delimited fields, not lines. i counts four-field records, and it
                ' matches a file line only when each record is on its own line.
                Err.Clear() : Input(1, idApName) : Input(1, idApColor) : Input(1, idApLine) : Input(1, idApPrint) : i += 1
                ' A bad record aborts the whole routine after opening the file in Notepad, so
                ' idCountShow and the layer restore below are skipped.
                If Err.Number <> 0 Or idApName = "" Or idApColor = Nothing Or idApLine = "" Then
                    MsgBox(idFileName + " 檔案不正確。" & vbCrLf & "第 " & i & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", vbCritical, "draleLia室內設計師")
                    FileClose(1)
                    System.Diagnostics.Process.Start("notepad.exe", idFileName)
                    Exit Sub
                End If
                For Each acadLayer In ThisDrawing.Layers
                    ' In a single-line If, every statement after Then is conditional. Like applies
                    ' wildcard patterns, so one record can match many layers, and a later matching
                    ' record overrides an earlier one.
                    If acadLayer.Name Like idApName Then acadLayer.color = idApColor : acadLayer.Linetype = idApLine : acadLayer.LayerOn = idApPrint
                Next
            Loop
            FileClose(1)
        Else
            MsgBox(idFileName + " 檔案不存在。", vbCritical, "draleLia室內設計師")
        End If
        ' The elevation file is applied second, so its rules win for layers matched by both files.
        idFileName = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"
        If My.Computer.FileSystem.FileExists(idFileName) Then
            FileOpen(1, idFileName, OpenMode.Input)
            Dim i As Integer = 0
            Do While Not EOF(1)
                Err.Clear() : Input(1, idApName) : Input(1, idApColor) : Input(1, idApLine) : Input(1, idApPrint) : i += 1
                If Err.Number <> 0 Or idApName = "" Or idApColor = Nothing Or idApLine = "" Then
                    MsgBox(idFileName + " 檔案不正確。" & vbCrLf & "第 " & i & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", vbCritical, "draleLia室內設計師")
                    FileClose(1)
                    System.Diagnostics.Process.Start("notepad.exe", idFileName)
                    Exit Sub
                End If
                For Each acadLayer In ThisDrawing.Layers
                    If acadLayer.Name Like idApName Then acadLayer.color = idApColor : acadLayer.Linetype = idApLine : acadLayer.LayerOn = idApPrint
                Next
            Loop
            FileClose(1)
        Else
            MsgBox(idFileName + " 檔案不存在。", vbCritical, "draleLia室內設計師")
        End If
        idCountShow()

        ' The layer is thawed first because a frozen layer cannot be made current.
        ThisDrawing.Layers.Item(idCountActiveLayer).Freeze = False
        ThisDrawing.ActiveLayer = ThisDrawing.Layers.Item(idCountActiveLayer)
        ThisDrawing.ActiveLayer.LayerOn = True : idAreaRegionSOff = False : idAreaRegionWOff = False : idAreaRegionDOff = False : idCountDrawBRef = False
        ThisDrawing.Regen(AcRegenType.acActiveViewport)
    End Sub
    ''' <summary>
    ''' Ceiling preset: same flow as idCountDrawA with the ceiling rule file, plus a toggle that
    ''' runs the idDrawRef routines on alternate calls.
    ''' </summary>
    Public Sub idCountDrawB()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        Dim acadLayer As AcadLayer
        For Each acadLayer In ThisDrawing.Layers
            acadLayer.LayerOn = False
        Next
        acadLayer = ThisDrawing.Layers.Item("0")
        acadLayer.color = 7 : acadLayer.Linetype = "CONTINUOUS" : acadLayer.LayerOn = True : acadLayer.Freeze = False : ThisDrawing.ActiveLayer = acadLayer

        Dim idApName As String = "" : Dim idApColor As Integer = Nothing : Dim idApLine As String = "" : Dim idApPrint As Boolean
        Dim idFileName As String = "C:\室內設計中心\我的圖面\繪圖圖面\B_天花配置圖.txt"
        If My.Computer.FileSystem.FileExists(idFileName) Then
            FileOpen(1, idFileName, OpenMode.Input)
            Dim i As Integer = 0
            Do While Not EOF(1)
                Err.Clear() : Input(1, idApName) : Input(1, idApColor) : Input(1, idApLine) : Input(1, idApPrint) : i += 1
                If Err.Number <> 0 Or idApName = "" Or idApColor = Nothing Or idApLine = "" Then
                    MsgBox(idFileName + " 檔案不正確。" & vbCrLf & "第 " & i & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", vbCritical, "draleLia室內設計師")
                    FileClose(1)
                    System.Diagnostics.Process.Start("notepad.exe", idFileName)
                    Exit Sub
                End If
                For Each acadLayer In ThisDrawing.Layers
                    If acadLayer.Name Like idApName Then acadLayer.color = idApColor : acadLayer.Linetype = idApLine : acadLayer.LayerOn = idApPrint
                Next
            Loop
            FileClose(1)
        Else
            MsgBox(idFileName + " 檔案不存在。", vbCritical, "draleLia室內設計師")
        End If
        idFileName = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"
        If My.Computer.FileSystem.FileExists(idFileName) Then
            FileOpen(1, idFileName, OpenMode.Input)
            Dim i As Integer = 0
            Do While Not EOF(1)
                Err.Clear() : Input(1, idApName) : Input(1, idApColor) : Input(1, idApLine) : Input(1, idApPrint) : i += 1
                If Err.Number <> 0 Or idApName = "" Or idApColor = Nothing Or idApLine = "" Then
                    MsgBox(idFileName + " 檔案不正確。" & vbCrLf & "第 " & i & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", vbCritical, "draleLia室內設計師")
                    FileClose(1)
                    System.Diagnostics.Process.Start("notepad.exe", idFileName)
                    Exit Sub
                End If
                For Each acadLayer In ThisDrawing.Layers
                    If acadLayer.Name Like idApName Then acadLayer.color = idApColor : acadLayer.Linetype = idApLine : acadLayer.LayerOn = idApPrint
                Next
            Loop
            FileClose(1)
        Else
            MsgBox(idFileName + " 檔案不存在。", vbCritical, "draleLia室內設計師")
        End If
        idCountShow()

        ' The flag flips on each call, and the idDrawRef routines run only when it lands on False.
        ' Starting from False, as idCountDrawA leaves it, the first call skips them and the second
        ' runs them.
        If idCountDrawBRef = False Then idCountDrawBRef = True Else idCountDrawBRef = False
        If idCountDrawBRef = False Then
            idDrawRef.idDrawRefQ() : idDrawRef.idDrawRefDoor() : idDrawRef.idDrawRefAB() : idDrawRef.idDrawRefEB() : idDrawRef.idDrawRefFB() : idDrawRef.idDrawRefGB()
        End If

        ' Unlike idCountDrawA, this leaves idCountDrawBRef as toggled so the alternation carries
        ' over to the next call.
        ThisDrawing.Layers.Item(idCountActiveLayer).Freeze = False
        ThisDrawing.ActiveLayer = ThisDrawing.Layers.Item(idCountActiveLayer)
        ThisDrawing.ActiveLayer.LayerOn = True : idAreaRegionSOff = False : idAreaRegionWOff = False : idAreaRegionDOff = False
        ThisDrawing.Regen(AcRegenType.acActiveViewport)
    End Sub
End Module
