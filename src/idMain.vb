Imports System.Net
Imports System.Threading
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports AcadApplication = Autodesk.AutoCAD.Interop.AcadApplication
Imports AcadDocument = Autodesk.AutoCAD.Interop.AcadDocument
Imports AcadLayout = Autodesk.AutoCAD.Interop.AcadLayout
Imports AcadPreferences = Autodesk.AutoCAD.Interop.AcadPreferences
Imports System.Text

Partial Module idMain

    ''' <summary>
    ''' These three fields are set once, when the module is first used, so they keep the document,
    ''' editor and database that were active then. ThisDrawing, by contrast, looks up the active
    ''' document on every access.
    ''' </summary>
    Private idDocument As Document = Core.Application.DocumentManager.MdiActiveDocument
    Private idEditor As Editor = Core.Application.DocumentManager.MdiActiveDocument.Editor
    Private idDatabase As Database = HostApplicationServices.WorkingDatabase
    Private idActiveMain As String = "平面配置圖"
    ''' <summary>
    ''' Every setup sequence in this module calls InsertMenuInMenuBar on this field right after
    ''' idLoadMenu and the other setup calls, so it has to be set by then; otherwise that line fails
    ''' and is silently skipped.
    ''' </summary>
    Private idMenuGroup As Autodesk.AutoCAD.Interop.AcadMenuGroup
    Private idMenu As Autodesk.AutoCAD.Interop.AcadPopupMenu
    Private idSubMenu As Autodesk.AutoCAD.Interop.AcadPopupMenu
    Private idSubSubMenu As Autodesk.AutoCAD.Interop.AcadPopupMenu
    Private idSubSubSubMenu As Autodesk.AutoCAD.Interop.AcadPopupMenu
    Private idMenuItem As Autodesk.AutoCAD.Interop.AcadPopupMenuItem
    Public ReadOnly Property ThisDrawing As AcadDocument
        Get
            Return Core.Application.DocumentManager.MdiActiveDocument.GetAcadDocument()
        End Get
    End Property

    Private Const idLicenseOrganization As String = "draleLia室內設計師  www.interiors.example"

    ''' <summary>
    ''' Runs the setup steps in a fixed order (menus, paper, plot, startup menu, menu bar, toolbar,
    ''' drawing), then points template and plot-style paths at a shared folder. Because of On Error
    ''' Resume Next, a failing step is skipped and the later ones still run. The licensed paths in
    ''' draleLiaProfessional repeat this sequence but call idMainCountMenu where this one calls
    ''' idMainStartupMenu.
    ''' </summary>
    Public Sub draleLiaDraw()

        On Error Resume Next

        idLoadMenu()
        idMainPaper()
        idMainPlot()
        idMainStartupMenu()
        idMenuAcad()

        ' This insert comes after idLoadMenu, idMainPaper, idMainPlot, the startup menu and
        ' idMenuAcad, and before the toolbar is built.
        idMenuGroup.Menus.InsertMenuInMenuBar("室內設計", "")
        idMainToolBar()


        idDrawA()
        With ThisDrawing.Application.Preferences.Files
            .TemplateDwgPath = "C:\室內設計中心\圖面型式"
            .PrinterStyleSheetPath = "C:\室內設計中心\圖面型式"
        End With
        ' MENUBAR set to 1 shows the classic menu bar, so the menu inserted above is visible.
        ThisDrawing.SetVariable("MENUBAR", 1)

    End Sub

    ''' <summary>
    ''' Gathers four registry values and the serial of the first physical drive. When the network is
    ''' up and these agree, it validates the serial's format and downloads three data files whose
    ''' contents decide whether to revoke the stored data or to store a new expiry date. If that
    ''' online path does not end the routine, a second check compares the locally stored Base64
    ''' expiry date with today. Every other case falls back to draleLiaShowMove followed by
    ''' draleLiaDraw.
    ''' </summary>
    Public Sub draleLiaProfessional()

        On Error Resume Next

        ' Registry.GetValue returns the given default, Nothing, when the key or value is missing.
        ' Len of Nothing is 0, so a missing serial fails the checks at both the online and the
        ' offline stage.
        Dim idSerial As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\fennoBex\draleLia", "SerialNumber", Nothing)    '序號
        Dim idMark As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\fennoBex\draleLia", "ProductKey", Nothing)    '產品密鑰
        Dim idDate As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\fennoBex\draleLia", "ExpiryDate", Nothing)    '到期日期
        Dim idSign As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\JALLEREL\Host", "", Nothing)    '識別碼
        '硬體序號
        Dim str2 As String = "winmgmts:{impersonationLevel=impersonate}"
        Dim objWMIService As Object = GetObject(str2)
        Dim Item As Object
        Dim Items As Object
        Dim s2 As String = Nothing
        Dim Result As Boolean
        ' The WQL query needs doubled backslashes to match PHYSICALDRIVE0. The loop keeps the last
        ' serial found, uppercased and trimmed; with no match, s2 stays Nothing and cannot equal
        ' idSign.
        Items = objWMIService.InstancesOf("Win32_PhysicalMedia Where Tag=""\\\\.\\PHYSICALDRIVE0""")
        For Each Item In Items
            s2 = Item.SerialNumber.ToString.ToUpper.Trim
        Next
        '聯外網路
        Result = My.Computer.Network.IsAvailable
        ' IsAvailable only reports that a network connection is up. Later download or web errors
        ' are still possible, and On Error Resume Next skips past them.
        If Result = True Then
            '線上核算
            If Len(idSerial) = 8 And idMark <> Nothing And IsDate(idDate) = True And idSign = s2 Then
                '算式
                If Left(idSerial, 1) = "A" And IsNumeric(Right(idSerial, 7)) Then
                    ' The serial must be "A" plus seven digits. S3 is characters 2–6, S4 is the
                    ' square root of S3 times 5168 as text, and S5 is the first two characters
                    ' after its decimal point; if S4 were "123.456", S5 would be "45". The serial
                    ' passes only if it equals "A" & S3 & S5. If the root is whole, InStr returns
                    ' 0 and Mid takes S4's first two characters.
                    Dim S3 As String = Mid(idSerial, 2, 5)
                    Dim S4 As String = CStr(Math.Sqrt(Math.Abs(CDbl(S3) * 5168)))
                    Dim S5 As String = Mid(S4, InStr(S4, ".") + 1, 2)
                    Dim S6 As String = "A" & S3 & S5

                    If idSerial = S6 Then
                        ' The first four characters of the serial form a path segment of each
                        ' download address.
                        Dim idProduct As String = Left(idSerial, 4)
                        '安裝授權
                        My.Computer.Network.DownloadFile("https://register-a.example/" & idProduct & "/" & idSerial & ".data", "C:\ProgramData\Autodesk\ApplicationPlugins\appIndex1.data", "", "", False, 1000, True)
                        My.Computer.Network.DownloadFile("https://register-b.example/" & idProduct & "/" & idSerial & ".data", "C:\ProgramData\Autodesk\ApplicationPlugins\appIndex2.data", "", "", False, 1000, True)
                        My.Computer.Network.DownloadFile("https://register-c.example/" & idProduct & "/" & idSerial & ".data", "C:\ProgramData\Autodesk\ApplicationPlugins\appIndex3.data", "", "", False, 1000, True)

                        ' DoEvents lets pending window messages run, and the pause leaves time
                        ' before the files are checked and read.
                        System.Windows.Forms.Application.DoEvents()
                        Thread.Sleep(1000)

                        Dim idExist1 As Boolean = My.Computer.FileSystem.FileExists("C:\ProgramData\Autodesk\ApplicationPlugins\appIndex1.data")
                        Dim idExist2 As Boolean = My.Computer.FileSystem.FileExists("C:\ProgramData\Autodesk\ApplicationPlugins\appIndex2.data")
                        Dim idExist3 As Boolean = My.Computer.FileSystem.FileExists("C:\ProgramData\Autodesk\ApplicationPlugins\appIndex3.data")

                        ' If a file is missing, ReadAllText fails and the variable keeps Nothing;
                        ' the idExist flags recorded above are what the next check relies on.
                        Dim idAuthorize1 As String = My.Computer.FileSystem.ReadAllText("C:\ProgramData\Autodesk\ApplicationPlugins\appIndex1.data")
                        Dim idAuthorize2 As String = My.Computer.FileSystem.ReadAllText("C:\ProgramData\Autodesk\ApplicationPlugins\appIndex2.data")
                        Dim idAuthorize3 As String = My.Computer.FileSystem.ReadAllText("C:\ProgramData\Autodesk\ApplicationPlugins\appIndex3.data")

                        System.Windows.Forms.Application.DoEvents()
                        Thread.Sleep(1000)

                        ' The three files are deleted whatever the outcome, so none of the
                        ' downloaded data stays on disk.
                        My.Computer.FileSystem.DeleteFile("C:\ProgramData\Autodesk\ApplicationPlugins\appIndex1.data")
                        My.Computer.FileSystem.DeleteFile("C:\ProgramData\Autodesk\ApplicationPlugins\appIndex2.data")
                        My.Computer.FileSystem.DeleteFile("C:\ProgramData\Autodesk\ApplicationPlugins\appIndex3.data")

                        '安裝核算
                        If idExist1 = True And idExist2 = True And idExist3 = True Then

                            ' If the first file holds the serial itself, both registry keys are
                            ' deleted and the unlicensed setup runs; later calls then fail the
                            ' registry checks. Otherwise the first file must hold the drive
                            ' serial, the second the product key, and the third a 10-character
                            ' date.
                            If idSerial = idAuthorize1 Then
                                '刪除到期日期
                                My.Computer.Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\Classes\fennoBex\draleLia", False)
                                My.Computer.Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\Classes\JALLEREL\Host", False)
                                draleLiaShowMove()
                                draleLiaDraw()
                                Exit Sub
                            ElseIf s2 = idAuthorize1 Then
                                '產品密鑰
                                If idMark = idAuthorize2 Then
                                    '到期日期
                                    If IsDate(idAuthorize3) = True And Len(idAuthorize3) = 10 Then
                                        '安裝資料
                                        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\fennoBex\draleLia", "ExpiryDate", idAuthorize3)
                                        ' The expiry date is stored twice: as plain text and as
                                        ' Base64 of its UTF-16 bytes under "shell". The offline
                                        ' check decodes "shell" with the same Unicode encoding, so
                                        ' the two must stay in step.
                                        Dim idHash As String = Convert.ToBase64String(System.Text.Encoding.Unicode.GetBytes(idAuthorize3))
                                        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\JALLEREL\Host", "shell", idHash)

                                        '取得日期
                                        Dim idToday1 As Date = Convert.ToDateTime(WebRequest.Create("https://www.google.com.tw/").GetResponse.Headers!Date)
                                        ' The date comes from a web server's Date header rather
                                        ' than the local clock. If that date, formatted as
                                        ' yyyy/MM/dd, differs from the local Today, nothing is
                                        ' loaded and the Exit Sub below still ends the routine.
                                        Dim idToday2 As String = idToday1.ToString("yyyy/MM/dd")
                                        Dim idToday3 As String = idToday1.ToString
                                        Dim idToday4 As String = Now.ToString
                                        ' idDay counts the days from the server date to the stored
                                        ' expiry date; an expiry three days ahead gives 3, and a
                                        ' past expiry gives a negative number.
                                        If CDate(idToday2) = Today() Then

                                            ' 更新時間經過的時間（連網校正時間） 
                                            Dim idDay As Double = DateDiff(DateInterval.Day, CDate(idToday2), CDate(idAuthorize3))

                                            '正常時段
                                            If idDay >= 0.0 Then
                                                '顯示版面
                                                idLoadMenu()
                                                idMainPaper()
                                                idMainPlot()
                                                idMainCountMenu()
                                                idMenuAcad()
                                                idMenuGroup.Menus.InsertMenuInMenuBar("室內設計", "")
                                                idMainToolBar()
                                                idDrawA()
                                                With ThisDrawing.Application.Preferences.Files
                                                    .TemplateDwgPath = "C:\室內設計中心\圖面型式"
                                                    .PrinterStyleSheetPath = "C:\室內設計中心\圖面型式"
                                                End With
                                                ThisDrawing.SetVariable("MENUBAR", 1)


                                                '到期提醒
                                                If idDay < 10.0 Then
                                                ' With 0 to 9 days left, the reminder form is shown
                                                ' after the full setup has run.
                                                Dim idRemainingDaysForm As New draleLiaRemainingDaysForm
                                                idRemainingDaysForm.Show()
                                                End If

                                                '到期限制
                                            ElseIf idDay < 0 Then
                                                '顯示版面
                                                Dim idExpiryDateForm As New draleLiaExpiryDateForm
                                                ' A past expiry shows the expiry form, sends the
                                                ' expiry mail through a new draleLiaStartupForm,
                                                ' then runs the unlicensed setup.
                                                idExpiryDateForm.Show()

                                                Dim idStartup As New draleLiaStartupForm
                                                idStartup.draleLiaExpiryDateMail()

                                                draleLiaShowMove()
                                                draleLiaDraw()

                                            Else
                                                '日期異常
                                                '顯示版面
                                                Dim idFalseDateForm As New draleLiaFalseDateForm
                                                idFalseDateForm.Show()
                                                draleLiaShowMove()
                                                draleLiaDraw()

                                            End If
                                            Exit Sub
                                        End If


                                    End If
                                End If

                            End If
                        End If

                    End If
                End If
            End If
        End If
        '線上核算-end

        If Len(idSerial) = 8 And idMark <> Nothing And IsDate(idDate) = True And idSign = s2 Then

            ' Offline path: if "shell" is missing, FromBase64String on Nothing fails and is
            ' skipped, so idHashShell stays Nothing with length 0 and takes the failure branch
            ' below.
            Dim idStartupShell As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\JALLEREL\Host", "shell", Nothing)    '識別啟動
            Dim idHashShell As String = System.Text.Encoding.Unicode.GetString(Convert.FromBase64String(idStartupShell))
            '版面檢測
            If idStartupShell = Nothing Or Len(idHashShell) <> 10 Or IsDate(idHashShell) = False Then
                '日期異常
                '顯示版面
                Dim idExpiryDateForm As New draleLiaExpiryDateForm
                ' A missing or malformed stored date shows the expiry form, deletes both registry
                ' keys and falls back to the unlicensed setup.
                idExpiryDateForm.Show()

                My.Computer.Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\Classes\fennoBex\draleLia", False)
                My.Computer.Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\Classes\JALLEREL\Host", False)
                draleLiaShowMove()
                draleLiaDraw()
                Exit Sub
            Else
                ' Unlike the online path, this counts days from the local clock's Today to the
                ' decoded expiry date.
                Dim idDay As Double = DateDiff(DateInterval.Day, Today(), CDate(idHashShell))
                '正常時段
                If idDay >= 0.0 Then
                    '顯示版面
                    idLoadMenu()
                    idMainPaper()
                    idMainPlot()
                    idMainCountMenu()
                    idMenuAcad()
                    idMenuGroup.Menus.InsertMenuInMenuBar("室內設計", "")
                    idMainToolBar()
                    idDrawA()
                    With ThisDrawing.Application.Preferences.Files
                        .TemplateDwgPath = "C:\室內設計中心\圖面型式"
                        .PrinterStyleSheetPath = "C:\室內設計中心\圖面型式"
                    End With
                    ThisDrawing.SetVariable("MENUBAR", 1)

                    '到期提醒
                    If idDay < 10.0 Then
                    Dim idRemainingDaysForm As New draleLiaRemainingDaysForm
                    idRemainingDaysForm.Show()
                    End If


                    Exit Sub

                    '到期限制
                ElseIf idDay < 0 Then
                    '顯示版面
                    Dim idExpiryDateForm As New draleLiaExpiryDateForm
                    ' An expired stored date shows the expiry form and runs the unlicensed setup,
                    ' but leaves the registry data in place.
                    idExpiryDateForm.Show()
                    draleLiaShowMove()
                    draleLiaDraw()

                End If

            End If
        Else
            ' Incomplete registry data or a drive serial that differs from idSign leads straight
            ' to the unlicensed setup, with no form shown.
            draleLiaShowMove()
            draleLiaDraw()
        End If
    End Sub

End Module
