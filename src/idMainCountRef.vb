' Applies layer settings from a named text file to the active drawing. Each public entry sub
' stores one file name in the shared idCountRefName and then calls idCountRef. idCountRef builds
' the full path and reads the file record by record. For every layer whose name matches a record's
' pattern, it sets color, linetype and on/off state. A record that fails to read, or that has an
' empty name, zero color or empty linetype, stops the run with a message and opens the file in
' Notepad.
Imports System.Reflection
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry

Module idMainCountRef


    Dim idDocument As Document = Core.Application.DocumentManager.MdiActiveDocument
    Dim idEditor As Editor = Core.Application.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Database = HostApplicationServices.WorkingDatabase

    ''' <summary>
    ''' Set by each entry sub just before calling idCountRef, which reads it only to build the file
    ''' path; declared without a type, so it holds an Object.
    ''' </summary>
    Dim idCountRefName

    Public ReadOnly Property ThisDrawing As Autodesk.AutoCAD.Interop.AcadDocument
        Get
            Return Core.Application.DocumentManager.MdiActiveDocument.GetAcadDocument
        End Get
    End Property

    Private Sub idCountRef()

        ' Any runtime error skips to the next statement, so a failed layer assignment does not
        ' stop the loop; a record that cannot be read is rejected below.
        On Error Resume Next

        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer

        Dim idTempLayerName As String = ""
        Dim idTempColor As Integer

        Dim idTempLineType As String = ""
        Dim idTempLayerOn As Boolean

        Dim idFilePath As String = "C:\室內設計中心\我的圖面\計算參考圖面\" & idCountRefName & ".txt"

        If My.Computer.FileSystem.FileExists(idFilePath) Then

            ' File number 1 is fixed; both the error exit and the normal end close it, so it is
            ' free for the next run.
            FileOpen(1, idFilePath, Microsoft.VisualBasic.OpenMode.Input)

            Dim LineNumber As Integer = 0

            Do While Not EOF(1)
                Err.Clear()
                ' Input splits fields on commas and line ends, so each pass reads four fields,
                ' e.g. WALL*,1,Continuous,True; an empty file skips the loop and changes nothing.
                Input(1, idTempLayerName)
                Input(1, idTempColor)
                Input(1, idTempLineType)
                Input(1, idTempLayerOn)

                ' Counts records, not physical lines, so the reported number matches the file line
                ' only when each record sits on one line.
                LineNumber = LineNumber + 1

                ' Err was cleared before the reads, so a nonzero value means one of them failed;
                ' records applied before the bad one are not undone.
                If Err.Number <> 0 Or idTempLayerName = "" Or idTempColor = 0 Or idTempLineType = "" Then
                    MsgBox(idFilePath & " 檔案不正確。" & vbCrLf & "第 " & LineNumber & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", MsgBoxStyle.Critical, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", idFilePath)
                    Exit Sub
                End If

                ' The pattern is used as written, with no prefix added: WALL*,1,Continuous,True
                ' changes only layers whose names start with WALL, setting color 1 and linetype
                ' Continuous and turning them on; a pattern that matches no layer changes nothing.
                For Each idLayer In ThisDrawing.Layers
                    If idLayer.Name Like idTempLayerName Then
                        idLayer.color = idTempColor
                        idLayer.Linetype = idTempLineType
                        idLayer.LayerOn = idTempLayerOn
                    End If
                Next
            Loop
            FileClose(1)
        Else
            MsgBox(idFilePath & " 檔案不存在。", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If
    End Sub

    ''' <summary>
    ''' Each entry sub below only stores a file name and runs idCountRef; the name alone decides
    ''' which settings file is applied.
    ''' </summary>
    Sub idCountRefA08()

        On Error Resume Next

        idCountRefName = "CountRef_計算參考樑柱造型"
        idCountRef()

    End Sub

    Sub idCountRefA09()

        On Error Resume Next

        idCountRefName = "CountRef_計算參考壁面造型"
        idCountRef()

    End Sub

    Sub idCountRefA10()

        On Error Resume Next

        idCountRefName = "CountRef_計算參考固定傢俱"
        idCountRef()

    End Sub

    Sub idCountRefA11()

        On Error Resume Next

        idCountRefName = "CountRef_計算參考系統傢俱"
        idCountRef()

    End Sub

    Sub idCountRefA12()

        On Error Resume Next

        idCountRefName = "CountRef_計算參考活動傢俱"
        idCountRef()

    End Sub

    Sub idCountRefA13()

        On Error Resume Next

        idCountRefName = "CountRef_計算參考辦公傢俱"
        idCountRef()

    End Sub

    Sub idCountRefA14()

        On Error Resume Next

        idCountRefName = "CountRef_計算參考飾品器材"
        idCountRef()

    End Sub

    Sub idCountRefB()

        On Error Resume Next

        idCountRefName = "CountRefB_計算參考天花配置"
        idCountRef()

    End Sub

    Sub idCountRefE()

        On Error Resume Next

        idCountRefName = "CountRefE_計算參考衛浴設備"
        idCountRef()

    End Sub

    Sub idCountRefF()

        On Error Resume Next

        idCountRefName = "CountRefF_計算參考廚具設備"
        idCountRef()

    End Sub

    Sub idCountRefG()

        On Error Resume Next

        idCountRefName = "CountRefG_計算參考燈具設備"
        idCountRef()

    End Sub

    Sub idCountRefH()

        On Error Resume Next

        idCountRefName = "CountRefH_計算參考電力設備"
        idCountRef()

    End Sub

    Sub idCountRefI()

        On Error Resume Next

        idCountRefName = "CountRefI_計算參考給水設備"
        idCountRef()

    End Sub

    Sub idCountRefJ()

        On Error Resume Next

        idCountRefName = "CountRefJ_計算參考空調設備"
        idCountRef()

    End Sub

    Sub idCountRefK()

        On Error Resume Next

        idCountRefName = "CountRefK_計算參考消防設備"
        idCountRef()

    End Sub

    Sub idCountRefL()

        On Error Resume Next

        idCountRefName = "CountRefL_計算參考資訊設備"
        idCountRef()

    End Sub

    Sub idCountRefM()

        On Error Resume Next

        idCountRefName = "CountRefM_計算參考保全設備"
        idCountRef()

    End Sub

    Sub idCountRefN()

        On Error Resume Next

        idCountRefName = "CountRefN_計算參考視聽設備"
        idCountRef()

    End Sub

    Sub idCountRefO()

        On Error Resume Next

        idCountRefName = "CountRefO_計算參考指標設備"
        idCountRef()

    End Sub

    Sub idCountRefP()

        On Error Resume Next

        idCountRefName = "CountRefP_計算參考招牌設備"
        idCountRef()

    End Sub

    Sub idCountRefR()

        On Error Resume Next

        idCountRefName = "CountRefR_計算參考景觀設施"
        idCountRef()

    End Sub

    Sub idCountRefShowNo()

        On Error Resume Next

        idCountRefName = "CountRef_計算參考區域編號"
        idCountRef()

    End Sub

    Sub idCountRefD3()

        On Error Resume Next

        idCountRefName = "CountRefD3_計算參考地材圖案"
        idCountRef()

    End Sub

    ''' <summary>
    ''' Reads a separate file from idCountRefHatchOff below; where both match the same layers,
    ''' whichever runs last sets their state.
    ''' </summary>
    Sub idCountRefHatch()

        On Error Resume Next

        idCountRefName = "CountRef_計算參考牆柱塗示"
        idCountRef()


    End Sub

    Sub idCountRefHatchOff()

        On Error Resume Next

        idCountRefName = "CountRef_計算關閉牆柱塗示"
        idCountRef()


    End Sub

End Module
