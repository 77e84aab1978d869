''' <summary>
''' Applies layer settings from text files to the drawing that is active in AutoCAD. Each public Sub
''' stores a file name in the shared idDrawRefName field and then calls idDrawRef. idDrawRef reads
''' records from that file. Each record has a layer name, a colour, a line type and an on/off flag.
''' The record's settings are written to every layer whose name ends with the record's name. The
''' file must be set before the call, because idDrawRef reads only the shared field.
''' </summary>
Module idDrawRef
    ''' <summary>
    ''' The active document is fetched again on every access, so the layers changed belong to
    ''' whichever drawing is active when the command runs.
    ''' </summary>
    ReadOnly Property ThisDrawing() As Autodesk.AutoCAD.Interop.AcadDocument
        Get
            Return Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.GetAcadDocument
        End Get
    End Property

    ''' <summary>
    ''' This field is untyped and shared by every command. It holds the base name of the settings
    ''' file, and it stays set after a run ends.
    ''' </summary>
    Dim idDrawRefName
    ''' <summary>
    ''' These fields are initialised once, when the module is first used, so they keep pointing at
    ''' the document and database that were active at that moment.
    ''' </summary>
    Dim idDocument As Autodesk.AutoCAD.ApplicationServices.Document =
        Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
    Dim idEditor As Autodesk.AutoCAD.EditorInput.Editor =
        Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Autodesk.AutoCAD.DatabaseServices.Database =
        Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase

    ''' <summary>
    ''' Under Resume Next, a failed layer assignment does not stop the loop; for example, a line
    ''' type not loaded in the drawing leaves that layer's line type unchanged while the other
    ''' settings still apply.
    ''' </summary>
    Private Sub idDrawRef()
        On Error Resume Next

        Dim idLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        Dim idXLayerName As String = ""
        Dim idXColor As Integer
        Dim idXLineType As String = ""
        Dim idXOnOff As Boolean
        Dim idRefFile As String
        idRefFile = "C:\室內設計中心\我的圖面\繪圖參考圖面\" & idDrawRefName & ".txt"

        If My.Computer.FileSystem.FileExists(idRefFile) Then
            ' File number 1 is fixed, so every read and both exit paths close that same number.
            FileOpen(1, idRefFile, OpenMode.Input)
            Dim idRefCounter As Integer = 0
            Do While Not EOF(1) 'Check for end of file.
                ' Clearing first makes the check below see only errors from this record's four
                ' reads, not one left over from the previous record's layer updates.
                Err.Clear()
                Input(1, idXLayerName)
                Input(1, idXColor)
                Input(1, idXLineType)
                Input(1, idXOnOff)
                ' The counter counts records read so far, so the first record reports as 1 in the
                ' error message.
                idRefCounter += 1
                ' A field that cannot be read, a colour of 0, or an empty name or line type, stops
                ' the whole run; records already applied stay applied.
                If Err.Number <> 0 Or idXLayerName = "" Or idXColor = 0 Or idXLineType = "" Then
                    MsgBox(idRefFile & " 檔案不正確。" & vbCrLf & "第 " & idRefCounter & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", vbCritical, "draleLia室內設計師")
                    FileClose(1)
                    Call Process.Start("notepad.exe", idRefFile)
                    Exit Sub
                End If

                ' The leading wildcard turns the name into a suffix match; for example "WALL"
                ' becomes "*WALL", which matches both "WALL" and "A-WALL".
                idXLayerName = "*" & idXLayerName

                ' Every layer is checked for each record, so when two records match the same
                ' layer, the later record's settings win.
                For Each idLayer In ThisDrawing.Layers
                    If idLayer.Name Like idXLayerName Then
                        idLayer.color = idXColor
                        idLayer.Linetype = idXLineType
                        idLayer.LayerOn = idXOnOff
                    End If
                Next
            Loop

            FileClose(1)
        Else
            ' When the file is missing, no layer is touched.
            MsgBox(idRefFile & " 檔案不存在。", vbCritical, "draleLia室內設計師")
        End If
    End Sub

    ''' <summary>
    ''' Each command below follows the same pattern: set the file name, then run the shared routine.
    ''' The commands differ only in which settings file they apply.
    ''' </summary>
    Sub idDrawRefDoor()
        On Error Resume Next
        idDrawRefName = "DrawRef_繪圖天花配置圖參考門扇"
        Call idDrawRef()
    End Sub

    Sub idDrawRefAB()
        On Error Resume Next
        idDrawRefName = "DrawRef_繪圖天花配置圖參考樓梯牆面"
        Call idDrawRef()
    End Sub

    Sub idDrawRefEB()
        On Error Resume Next
        idDrawRefName = "DrawRef_繪圖天花配置圖參考衛浴設備"
        Call idDrawRef()
    End Sub

    Sub idDrawRefFB()
        On Error Resume Next
        idDrawRefName = "DrawRef_繪圖天花配置圖參考廚具設備"
        Call idDrawRef()
    End Sub

    Sub idDrawRefGB()
        On Error Resume Next
        idDrawRefName = "DrawRef_繪圖天花配置圖參考燈具設備"
        Call idDrawRef()
    End Sub

    Sub idDrawRefHB()
        On Error Resume Next
        idDrawRefName = "DrawRef_繪圖天花配置圖參考電力設備"
        Call idDrawRef()
    End Sub

    Sub idDrawRefIB()
        On Error Resume Next
        idDrawRefName = "DrawRef_繪圖天花配置圖參考給水設備"
        Call idDrawRef()
    End Sub

    Sub idDrawRefQ()
        On Error Resume Next
        idDrawRefName = "DrawRefQ_繪圖參考傢俱配置"
        Call idDrawRef()
    End Sub

    Sub idDrawRefB()
        On Error Resume Next
        idDrawRefName = "DrawRefB_繪圖參考天花配置"
        Call idDrawRef()
    End Sub

    Sub idDrawRefE()
        On Error Resume Next
        idDrawRefName = "DrawRefE_繪圖參考衛浴設備"
        Call idDrawRef()
    End Sub
    Sub idDrawRefF()
        On Error Resume Next
        idDrawRefName = "DrawRefF_繪圖參考廚具設備"
        Call idDrawRef()
    End Sub

    Sub idDrawRefG()
        On Error Resume Next
        idDrawRefName = "DrawRefG_繪圖參考燈具設備"
        Call idDrawRef()
    End Sub

    Sub idDrawRefH()
        On Error Resume Next
        idDrawRefName = "DrawRefH_繪圖參考電力設備"
        Call idDrawRef()
    End Sub

    Sub idDrawRefI()
        On Error Resume Next
        idDrawRefName = "DrawRefI_繪圖參考給水設備"
        Call idDrawRef()
    End Sub
    Sub idDrawRefJ()
        On Error Resume Next
        idDrawRefName = "DrawRefJ_繪圖參考空調設備"
        Call idDrawRef()
    End Sub

    Sub idDrawRefK()
        On Error Resume Next
        idDrawRefName = "DrawRefK_繪圖參考消防設備"
        Call idDrawRef()
    End Sub

    Sub idDrawRefL()
        On Error Resume Next
        idDrawRefName = "DrawRefL_繪圖參考資訊設備"
        Call idDrawRef()
    End Sub

    Sub idDrawRefM()
        On Error Resume Next
        idDrawRefName = "DrawRefM_繪圖參考保全設備"
        Call idDrawRef()
    End Sub

    Sub idDrawRefN()
        On Error Resume Next
        idDrawRefName = "DrawRefN_繪圖參考視聽設備"
        Call idDrawRef()
    End Sub

    Sub idDrawRefO()
        On Error Resume Next
        idDrawRefName = "DrawRefO_繪圖參考指標設備"
        Call idDrawRef()
    End Sub

    Sub idDrawRefP()
        On Error Resume Next
        idDrawRefName = "DrawRefP_繪圖參考招牌設備"
        Call idDrawRef()
    End Sub

    Sub idDrawRefR()
        On Error Resume Next
        idDrawRefName = "DrawRefR_繪圖參考景觀設施"
        Call idDrawRef()
    End Sub
    Sub idDrawRefShowNo()
        On Error Resume Next
        idDrawRefName = "DrawRef_繪圖參考區域編號"
        Call idDrawRef()
    End Sub
    Sub idDrawRefD3()
        On Error Resume Next
        idDrawRefName = "DrawRefD3_繪圖參考地材圖案"
        Call idDrawRef()
    End Sub

    Sub idDrawRefHatch()
        On Error Resume Next
        idDrawRefName = "DrawRef_繪圖參考牆柱塗示"
        Call idDrawRef()
    End Sub
    ''' <summary>
    ''' Turning layers off here relies entirely on the on/off flags in its file; the routine itself
    ''' has no separate off mode.
    ''' </summary>
    Sub idDrawRefHatchOff()
        On Error Resume Next
        idDrawRefName = "DrawRef_繪圖關閉牆柱塗示"
        Call idDrawRef()
    End Sub

End Module
