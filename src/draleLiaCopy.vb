''' <summary>
''' Lets the user pick the current drawing set from the subfolders of C:\室內設計中心\我的圖紙 and saves the
''' choice as the only line of 我的圖紙組.txt, which this form reads back on its next load. The
''' idDesignCenter module holds the menu entry points: each pairs a library folder with the list
''' file of the same name and opens either idDesignCenterDia or idDesignCenterEditDia.
''' idDesignCenterDia reads that list file and builds one tab per "$" heading and one button per
''' entry. A button sends AutoCAD to the matching .dwg in DesignCenter. If the list file is missing,
''' the form creates it with one heading, opens the editor dialog instead and closes itself.
''' </summary>
Public Class idDesignCenterPaperDia
    Private idDocument As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
    ''' <summary>
    ''' Editor of the document that is active when the form is created; the load handler writes its
    ''' missing-folder message there.
    ''' </summary>
    Private idEditor As Autodesk.AutoCAD.EditorInput.Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
    Private idDatabase As Autodesk.AutoCAD.DatabaseServices.Database = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase

    Private idMyPaperName As String
    ''' <summary>
    ''' Resolved again on every read, so it follows whichever document is active at that moment, not
    ''' the one captured in the fields above.
    ''' </summary>
    Public ReadOnly Property ThisDrawing() As Autodesk.AutoCAD.Interop.AcadDocument
        Get
            ThisDrawing = Autodesk.AutoCAD.ApplicationServices.DocumentExtension.GetAcadDocument(Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument)
        End Get
    End Property
    Private Sub idDesignCenterPaperDia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Any failing statement is skipped and the next one runs, so an unreadable settings file
        ' leaves idMyPaperName as Nothing instead of stopping the form.
        On Error Resume Next
        ' The list shows and matches each folder by its name, which is not ToString on every runtime.
        idPaperListBox.DisplayMember = "Name"

        '圖紙一覽：目前已存在哪些圖紙組
        If My.Computer.FileSystem.DirectoryExists("C:\室內設計中心\我的圖紙") = True Then
            Dim idDirInfo As System.IO.DirectoryInfo
            Dim idDirectory As New System.IO.DirectoryInfo("C:\室內設計中心\我的圖紙")
            ' Each immediate subfolder becomes one item, and files are ignored. An empty folder
            ' leaves the list empty, but loading carries on.
            For Each idDirInfo In idDirectory.GetDirectories()
                idPaperListBox.Items.Add(idDirInfo)
            Next
        Else
            idEditor.WriteMessage("【我的圖紙】系統錯誤！請重新安裝【draleLia室內設計師】系統。")
            MsgBox("【我的圖紙】系統錯誤！" & _
            vbCrLf & _
            "請重新安裝【draleLia室內設計師】系統。" & _
            "", MsgBoxStyle.Critical, "draleLia室內設計師")
            Me.Close()
            ' Exit Sub stops the rest of loading after Close, because Close alone would not end
            ' this handler.
            Exit Sub
        End If

        '現行的圖紙組名：紀錄於「我的圖紙組.txt」
        If My.Computer.FileSystem.FileExists("C:\室內設計中心\我的圖紙\我的圖紙組.txt") = True Then
            ' File number 1 is used by every FileOpen in these forms and the module. Each handler
            ' opens and closes it before returning, so only one such file is open at a time.
            FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", OpenMode.Input)
            ' Input reads only the first delimited field of the file, so a saved name containing a
            ' comma comes back cut at the comma.
            Input(1, idMyPaperName)
            FileClose(1)
        End If
        ' Assigning Text selects the item whose Name matches. If no item matches, or nothing was
        ' saved, nothing is selected, and the next line copies an empty string into the text box.
        idPaperListBox.Text = idMyPaperName
        idDCPaperName.Text = idPaperListBox.Text
    End Sub
    ''' <summary>
    ''' Keeps the text box in step with the selection, but the user may still type a name that is
    ''' not in the list.
    ''' </summary>
    Private Sub idPaperListBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idPaperListBox.SelectedIndexChanged
        On Error Resume Next
        idDCPaperName.Text = idPaperListBox.Text
    End Sub

    Private Sub idPaperListBox_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idPaperListBox.DoubleClick
        On Error Resume Next
        '開啟圖紙目錄
        System.Diagnostics.Process.Start("C:\室內設計中心\我的圖紙\")
    End Sub

    Private Sub idOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idOK.Click
        '確定所選的圖紙組名得到：選取或直接輸入
        On Error Resume Next
        ' Only an empty name is rejected. A typed name is accepted even if no folder of that name
        ' exists.
        If idDCPaperName.Text = "" Then
            MsgBox("圖紙組名稱不能空白！", MsgBoxStyle.Critical, "draleLia室內設計師")
        Else
            '現行的圖紙組名：紀錄於「我的圖紙組.txt」
            FileOpen(1, "C:\室內設計中心\我的圖紙\我的圖紙組.txt", OpenMode.Output)
            PrintLine(1, idDCPaperName.Text)
            FileClose(1)

            MsgBox(" 設定使用【" & idDCPaperName.Text & "】圖紙組。", MsgBoxStyle.Information, "draleLia室內設計師")
            Me.Close()
        End If
    End Sub
End Class

''' <summary>
''' Each routine builds a fresh dialog, sets its two public fields and shows it modelessly, so
''' calling a routine again opens another window.
''' </summary>
Module idDesignCenter
    Private idDocument As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
    Private idEditor As Autodesk.AutoCAD.EditorInput.Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
    Private idDatabase As Autodesk.AutoCAD.DatabaseServices.Database = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase

    Public ReadOnly Property ThisDrawing() As Autodesk.AutoCAD.Interop.AcadDocument
        Get
            ThisDrawing = Autodesk.AutoCAD.ApplicationServices.DocumentExtension.GetAcadDocument(Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument)
        End Get
    End Property

    Public Sub idDesignCenterE()
        On Error Resume Next
        Dim idDesignCenter = New Global.draleLia.idDesignCenterDia()
        ' With equal directory and file names, the viewer reads C:\室內設計中心\立面圖庫\立面圖庫.txt and looks
        ' for the drawings in the same folder.
        idDesignCenter.idDesignCenterBlocksDirectory = "立面圖庫"    '目錄名稱
        idDesignCenter.idDesignCenterBlocksFile = "立面圖庫"    '檔案名稱
        idDesignCenter.Show()
    End Sub
    Public Sub idDesignCenterD()
        On Error Resume Next
        Dim idDesignCenter = New Global.draleLia.idDesignCenterDia()
        idDesignCenter.idDesignCenterBlocksDirectory = "大樣圖庫"    '目錄名稱
        idDesignCenter.idDesignCenterBlocksFile = "大樣圖庫"    '檔案名稱
        idDesignCenter.Show()
    End Sub
    Public Sub idDesignCenterF()
        On Error Resume Next
        Dim idDesignCenter = New Global.draleLia.idDesignCenterDia()
        idDesignCenter.idDesignCenterBlocksDirectory = "傢俱圖庫"    '目錄名稱
        idDesignCenter.idDesignCenterBlocksFile = "傢俱圖庫"    '檔案名稱
        idDesignCenter.Show()
    End Sub
    Public Sub idDesignCenterI()
        On Error Resume Next
        Dim idDesignCenter = New Global.draleLia.idDesignCenterDia()
        idDesignCenter.idDesignCenterBlocksDirectory = "索引圖庫"    '目錄名稱
        idDesignCenter.idDesignCenterBlocksFile = "索引圖庫"    '檔案名稱
        idDesignCenter.Show()
    End Sub
    Public Sub idDesignCenterT()
        On Error Resume Next
        Dim idDesignCenter = New Global.draleLia.idDesignCenterDia()
        idDesignCenter.idDesignCenterBlocksDirectory = "封面圖庫"    '目錄名稱
        idDesignCenter.idDesignCenterBlocksFile = "封面圖庫"    '檔案名稱
        idDesignCenter.Show()
    End Sub
    ''' <summary>
    ''' The personal library name comes from 我的圖庫組.txt. For a saved name X, the list file becomes
    ''' C:\室內設計中心\我的圖庫\X\X.txt.
    ''' </summary>
    Public Sub idDesignCenterM()
        On Error Resume Next

        '現行的圖庫組名：紀錄於「我的圖庫組.txt」
        Dim idMyBlocksName As String = ""
        FileOpen(1, "C:\室內設計中心\我的圖庫\我的圖庫組.txt", OpenMode.Input)
        Input(1, idMyBlocksName)
        FileClose(1)
        Dim idDesignCenter = New Global.draleLia.idDesignCenterDia()
        idDesignCenter.idDesignCenterBlocksDirectory = "我的圖庫\" & idMyBlocksName    '目錄名稱
        idDesignCenter.idDesignCenterBlocksFile = idMyBlocksName    '檔案名稱
        idDesignCenter.Show()
    End Sub

    ''' <summary>
    ''' The same folder and file pairs as the viewer routines above, handed to the editing dialog
    ''' instead.
    ''' </summary>
    Public Sub idDesignCenterEditE()
        On Error Resume Next
        Dim idDesignCenter = New Global.draleLia.idDesignCenterEditDia()
        idDesignCenter.idDesignCenterBlocksDirectory = "立面圖庫"    '目錄名稱
        idDesignCenter.idDesignCenterBlocksFile = "立面圖庫"    '檔案名稱
        idDesignCenter.Show()
    End Sub
    Public Sub idDesignCenterEditD()
        On Error Resume Next
        Dim idDesignCenter = New Global.draleLia.idDesignCenterEditDia()
        idDesignCenter.idDesignCenterBlocksDirectory = "大樣圖庫"    '目錄名稱
        idDesignCenter.idDesignCenterBlocksFile = "大樣圖庫"    '檔案名稱
        idDesignCenter.Show()
    End Sub
    Public Sub idDesignCenterEditF()
        On Error Resume Next
        Dim idDesignCenter = New Global.draleLia.idDesignCenterEditDia()
        idDesignCenter.idDesignCenterBlocksDirectory = "傢俱圖庫"    '目錄名稱
        idDesignCenter.idDesignCenterBlocksFile = "傢俱圖庫"    '檔案名稱
        idDesignCenter.Show()
    End Sub
    Public Sub idDesignCenterEditI()
        On Error Resume Next
        Dim idDesignCenter = New Global.draleLia.idDesignCenterEditDia()
        idDesignCenter.idDesignCenterBlocksDirectory = "索引圖庫"    '目錄名稱
        idDesignCenter.idDesignCenterBlocksFile = "索引圖庫"    '檔案名稱
        idDesignCenter.Show()
    End Sub
    Public Sub idDesignCenterEditT()
        On Error Resume Next
        Dim idDesignCenter = New Global.draleLia.idDesignCenterEditDia()
        idDesignCenter.idDesignCenterBlocksDirectory = "封面圖庫"    '目錄名稱
        idDesignCenter.idDesignCenterBlocksFile = "封面圖庫"    '檔案名稱
        idDesignCenter.Show()
    End Sub
    ''' <summary>
    ''' Reads the personal library name the same way as idDesignCenterM, then passes it to the
    ''' editing dialog.
    ''' </summary>
    Public Sub idDesignCenterEditM()
        On Error Resume Next

        '現行的圖庫組名：紀錄於「我的圖庫組.txt」
        Dim idMyBlocksName As String = ""
        FileOpen(1, "C:\室內設計中心\我的圖庫\我的圖庫組.txt", OpenMode.Input)
        Input(1, idMyBlocksName)
        FileClose(1)
        Dim idDesignCenter = New Global.draleLia.idDesignCenterEditDia()
        idDesignCenter.idDesignCenterBlocksDirectory = "我的圖庫\" & idMyBlocksName    '目錄名稱
        idDesignCenter.idDesignCenterBlocksFile = idMyBlocksName    '檔案名稱
        idDesignCenter.Show()
    End Sub
End Module

''' <summary>
''' A list file in which a line beginning with "$" opens a new tab and every other line adds a
''' button to the latest tab. A button click navigates DesignCenter to the drawing of that name.
''' </summary>
Public Class idDesignCenterDia
    Private idDocument As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
    Private idEditor As Autodesk.AutoCAD.EditorInput.Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
    Private idDatabase As Autodesk.AutoCAD.DatabaseServices.Database = Autodesk.AutoCAD.DatabaseServices.HostApplicationServices.WorkingDatabase

    ''' <summary>
    ''' Thirty slots, indexes 0 to 29. Slot 0 of idTabPage is never filled, because the tab counter
    ''' is incremented before its first use.
    ''' </summary>
    Private idTabPage(29) As TabPage
    Private idButton(29) As Button

    ''' <summary>
    ''' Both fields must be set before Show, because the load handler builds every path from them.
    ''' </summary>
    Public idDesignCenterBlocksDirectory As String  '目錄名稱
    Public idDesignCenterBlocksFile As String   '檔案名稱
    Public ReadOnly Property ThisDrawing() As Autodesk.AutoCAD.Interop.AcadDocument
        Get
            ThisDrawing = Autodesk.AutoCAD.ApplicationServices.DocumentExtension.GetAcadDocument(Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument)
        End Get
    End Property

    Private Sub idDesignCenterDia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error Resume Next
        Dim idTextLeft As String = ""
        Dim idText As String = ""
        Dim idTabN As Integer = 0
        Dim idButN As Integer = -1
        Dim idButX As Integer = -1
        ' For example, directory 傢俱圖庫 and file 傢俱圖庫 give C:\室內設計中心\傢俱圖庫\傢俱圖庫.txt.
        Dim idFileName As String = "C:\室內設計中心\" & idDesignCenterBlocksDirectory & "\" & idDesignCenterBlocksFile & ".txt"
        If My.Computer.FileSystem.FileExists(idFileName) = True Then
            '轉換為索引陣列
            Err.Clear()
            FileOpen(1, idFileName, OpenMode.Input)
            Do Until EOF(1)
                ' On the first pass this sees a FileOpen failure. Errors raised inside the body
                ' are cleared at the end of each pass, so a failing line is skipped and reading
                ' continues.
                If Err.Number <> 0 Then Exit Do
                Input(1, idText)
                idTextLeft = Microsoft.VisualBasic.Left(idText, 1)
                ' A heading starts a new tab titled by the rest of the line and resets both
                ' counters, so that tab's buttons restart at the top of the first column.
                If idTextLeft = "$" Then '標題
                    idText = Mid(idText, 2)
                    idTabN = idTabN + 1
                    idButN = -1
                    idButX = -1
                    idTabPage(idTabN) = New TabPage()
                    idTabControl.Controls.Add(idTabPage(idTabN))
                    idTabPage(idTabN).Text = idText
                Else '圖庫名稱
                    idButN = idButN + 1
                    idButton(idButN) = New Button()
                    idButton(idButN).Width = 120
                    idButton(idButN).Height = 30
                    idButton(idButN).Text = idText
                    ' The first fifteen buttons sit in a column at Left 10 with Top 10+n*36, so
                    ' n=3 gives 118. Later buttons move to Left 142 and use their own counter: the
                    ' 17th button, n=16, has idButX=1 and Top 46.
                    If idButN < 15 Then
                        idButton(idButN).Left = 10
                        idButton(idButN).Top = 10 + idButN * 36
                    Else
                        idButX = idButX + 1
                        idButton(idButN).Left = 142
                        idButton(idButN).Top = 10 + idButX * 36
                    End If
                    ' An entry that comes before any heading targets the empty slot 0. The Add
                    ' fails, is skipped, and that button is never shown.
                    idTabPage(idTabN).Controls.Add(idButton(idButN))
                    ' All buttons share one handler, which tells them apart only by their Text.
                    AddHandler idButton(idButN).Click, AddressOf idButton_Click  '按鈕功能
                End If
                Err.Clear()
            Loop
            FileClose(1)
        Else
            ' A missing list file is created with a single tab ("$我的圖庫" for a personal library,
            ' else the library name), then the editor for this library opens and this form closes.
            FileOpen(1, idFileName, OpenMode.Output)
            If idDesignCenterBlocksDirectory.StartsWith("我的圖庫\") Then
                PrintLine(1, "$我的圖庫")
            Else
                PrintLine(1, "$" & idDesignCenterBlocksFile)
            End If
            FileClose(1)
            Dim idDesignCenterEdit = New Global.draleLia.idDesignCenterEditDia()
            idDesignCenterEdit.idDesignCenterBlocksDirectory = idDesignCenterBlocksDirectory    '目錄名稱
            idDesignCenterEdit.idDesignCenterBlocksFile = idDesignCenterBlocksFile    '檔案名稱
            idDesignCenterEdit.Show()
            Me.Close()
        End If

        ' The title shows the library folder, such as 我的圖庫\X for a personal library.
        Me.Text = "室內設計中心" & " - " & idDesignCenterBlocksDirectory    '目錄名稱
    End Sub

    Private Sub idButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The button text is taken as a drawing name in the library folder: text X in 傢俱圖庫 gives
        ' C:\室內設計中心\傢俱圖庫\X.dwg.
        Dim idFileName As String = "C:\室內設計中心\" & idDesignCenterBlocksDirectory & "\" & sender.Text & ".dwg"

        If My.Computer.FileSystem.FileExists(idFileName) = True Then
            ' The queued keystrokes open DesignCenter, run _adcnavigate and enter the drawing path
            ' followed by \圖塊, with vbCr acting as Enter after each part. This handler has no On
            ' Error, so a failing call raises.
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & idFileName & "\圖塊" & vbCr)
            idEditor.WriteMessage("開啟室內設計中心 - 我的圖庫：" & sender.Text)
        Else
            MsgBox("【" & sender.Text & "】圖庫尚未建置！", MsgBoxStyle.Critical, "draleLia室內設計師")
        End If

    End Sub

End Class
