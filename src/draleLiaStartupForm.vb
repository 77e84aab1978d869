Imports System.Threading
Imports System.Net
Imports System.Text
Imports System.Environment
Imports System.Net.Mail
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Object

Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry

''' <summary>
''' Runs the license screen of an AutoCAD plug-in, which activates a license on this machine, shows
''' the stored one, or moves it off this machine. On load it reads the license values saved in the
''' registry. If they are complete and the local date matches a web server's date, it shows the
''' expiry; otherwise it shows entry fields. Activation checks the serial format, then compares the
''' serial and key with three files downloaded for that serial and with this machine's disk serial.
''' One of several timers then fills a 100-step progress bar and does the registry, upload and mail
''' work on its first tick. The helpers only fill shared fields, so idRegistryGetValue,
''' idAuthorizeFileSystem and idMyComputer must run before any comparison or mail that reads those
''' fields.
''' </summary>
Public Class draleLiaStartupForm

    ''' <summary>
    ''' idSerialNumber and idAuthorizedKey follow the two text boxes through their TextChanged
    ''' handlers. idSerialNumberGroup is the serial's first four characters and is the folder part
    ''' of every server path built from the serial.
    ''' </summary>
    Dim idSerialNumber, idAuthorizedKey, idSerialNumberGroup As String
    ''' <summary>
    ''' These hold what idRegistryGetValue last read from the registry, which is the license stored
    ''' on this machine. A field stays Nothing when its registry value is absent.
    ''' </summary>
    Dim idSerialNumberValue, idProductKeyValue, idExpiryDateValue, idExpiryDateEncodeValue, idStartDateValue, idHareDiskSNValue As String
    Dim AutoCADVersion, draleLiaVersion As String
    ''' <summary>
    ''' Filled by idMyComputer from WMI. idHareDiskSN is the value that binds a license to this
    ''' machine: it is compared with the first server file and written to the registry and server on
    ''' activation.
    ''' </summary>
    Dim idManufacturer, idBaseBoardSN, idBIOSSerialNumber, idProcessorId, idHareDiskSN, idMACAddress As String
    ''' <summary>
    ''' Set by idAuthorizeFileSystem to whether each of the three downloaded files existed. Callers
    ''' reset them to False first, so a result from an earlier attempt cannot pass a later check.
    ''' </summary>
    Dim idStartupKeyFileExist, idProductKeyFileExist, idExpiryDateFileExist As Boolean
    ''' <summary>
    ''' The first three hold the text of the three server files. idTodayDate and idTodayTime come
    ''' from a web server's Date header, and idTodayNow is the local clock; all three are reported
    ''' in the mail.
    ''' </summary>
    Dim idStartupKey, idProductKey, idExpiryDate, idTodayDate, idTodayTime, idTodayNow As String
    ''' <summary>
    ''' Heading and subject prefix of the notification mail. It must be set before the mail thread
    ''' starts, because idAutoSendMail reads it when it runs.
    ''' </summary>
    Dim idMailName As String
    ''' <summary>
    ''' Names the registry key under SOFTWARE from which idRegistryGetValue reads the AutoCAD and
    ''' plug-in versions.
    ''' </summary>
    Dim draleLiaName As String = "draleLia2022"

    ''' <summary>
    ''' Picks one of four outcomes on open: the licensed layout, the entry layout, a false-date
    ''' form, or a network-error form. The server-side fields are cleared first, so only registry
    ''' values decide the layout here.
    ''' </summary>
    Private Sub draleLiaRegisterForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' With On Error Resume Next, any statement that throws (a missing registry key, a failed
        ' web request) is skipped and the next one runs, so fields keep whatever value they had
        ' before.
        On Error Resume Next
        idShowTextBox.Clear()
        idShowTextBox.Visible = False

        idStartupKeyFileExist = False
        idProductKeyFileExist = False
        idExpiryDateFileExist = False
        idStartupKey = Nothing
        idProductKey = Nothing
        idExpiryDate = Nothing
        ' Must run before the completeness test below, which reads only the registry-backed
        ' fields.
        idRegistryGetValue()

        ' When there is no network the form closes at once, and the error form shown depends on
        ' whether a complete license is stored.
        If My.Computer.Network.IsAvailable = True Then

            ' A stored license counts as complete only when the serial is exactly 8 characters,
            ' the product key and host value are non-empty, and the expiry parses as a date. VB's
            ' And evaluates every operand.
            If Len(idSerialNumberValue) = 8 And idProductKeyValue <> Nothing And IsDate(idExpiryDateValue) = True And idHareDiskSNValue <> Nothing Then
                ' Today's date comes from the Date header of an HTTP response rather than from the
                ' local clock, so it can be compared with the local clock below.
                Dim idWebTime As DateTime = Convert.ToDateTime(WebRequest.Create("https://www.google.com.tw/").GetResponse.Headers("Date"))
                ' Formatting with only year, month and day drops the time, so the CDate comparison
                ' below compares calendar days.
                idTodayDate = idWebTime.ToString("yyyy/MM/dd")
                idTodayTime = idWebTime.ToString()
                idTodayNow = Now().ToString()


                ' The license is shown only when the web date equals the local Today. Any
                ' difference, such as a clock moved by a day, replaces this form with the
                ' false-date form.
                If CDate(idTodayDate) = Today() Then
                    idSerialNumberTextBox.Text = idSerialNumberValue
                    idAuthorizedKeyTextBox.Text = idProductKeyValue

                    ' Whole days from the web date to the stored expiry. An expiry ten days later
                    ' gives 10 and shows "( 10 )". An expiry on the same day gives 0, which still
                    ' counts as valid; a past expiry gives a negative number and the expired note.
                    Dim idDateDiff As Double = DateDiff(DateInterval.Day, CDate(idTodayDate), CDate(idExpiryDateValue), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                    If idDateDiff >= 0 Then
                        idExpiryDateTextBox.Text = FormatDateTime(CDate(idExpiryDateValue), DateFormat.LongDate) & " ( " & idDateDiff & " )"
                    ElseIf idDateDiff < 0 Then
                        idExpiryDateTextBox.Text = FormatDateTime(CDate(idExpiryDateValue), DateFormat.LongDate) & "〔授權已到期〕"
                    End If

                    ' Licensed layout: the fields are locked, activation is hidden and the
                    ' transfer button is offered. Setting the text boxes above fires their
                    ' TextChanged handlers, which fill idSerialNumber, idSerialNumberGroup and
                    ' idAuthorizedKey for the transfer path.
                    idSerialNumberTextBox.Enabled = False
                    idAuthorizedKeyTextBox.Enabled = False
                    idStartup.Visible = False
                    idAuthorizeReset.Visible = True
                    idManual.Visible = True
                    idVersion.Visible = True
                    idQuit.Visible = True
                    idExpiryDateLabel.Visible = True
                    idExpiryDateTextBox.Visible = True
                    idShowTextBox.Visible = False
                    idProgressBar.Visible = False
                Else
                    ' The false-date form replaces this one when the two dates differ.
                    Me.Close()
                    Dim idStartupFalseDateForm As New draleLiaFalseDateForm
                    idStartupFalseDateForm.Show()
                End If
            Else
                ' Entry layout, used when no complete license is stored, so the user can type a
                ' serial and key.
                idSerialNumberTextBox.Enabled = True
                idAuthorizedKeyTextBox.Enabled = True
                idStartup.Visible = True
                idAuthorizeReset.Visible = False
                idManual.Visible = True
                idVersion.Visible = True
                idQuit.Visible = True
                idExpiryDateLabel.Visible = False
                idExpiryDateTextBox.Visible = False
                idShowTextBox.Visible = False
                idProgressBar.Visible = False
            End If
        Else
            Me.Close()
            ' Uses the same completeness test as above to choose between the two network-error
            ' forms.
            If Len(idSerialNumberValue) = 8 And idProductKeyValue <> Nothing And IsDate(idExpiryDateValue) = True And idHareDiskSNValue <> Nothing Then
                Dim idNetworkErrARForm As New draleLiaNetworkErrARForm
                idNetworkErrARForm.Show()
            Else
                Dim idNetworkErrASForm As New draleLiaNetworkErrASForm
                idNetworkErrASForm.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the serial field and its four-character group in step with the box; for example
    ''' "A1234567" gives the group "A123". Any edit hides the previous status message.
    ''' </summary>
    Private Sub idSerialNumberTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idSerialNumberTextBox.TextChanged

        On Error Resume Next

        idSerialNumber = idSerialNumberTextBox.Text
        idSerialNumberGroup = Strings.Left(idSerialNumber, 4)
        idShowTextBox.Clear()
        idShowTextBox.Visible = False

    End Sub

    ''' <summary>
    ''' Keeps idAuthorizedKey in step with the box and hides any earlier status message.
    ''' </summary>
    Private Sub idAuthorizedKeyTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idAuthorizedKeyTextBox.TextChanged

        On Error Resume Next

        idAuthorizedKey = idAuthorizedKeyTextBox.Text
        idShowTextBox.Clear()
        idShowTextBox.Visible = False

    End Sub

    ''' <summary>
    ''' Runs a chain of nested checks. Only a fully valid license or a valid but expired one reaches
    ''' its own timer and leaves through Exit Sub. Every other failure, once the network is
    ''' available, falls through to the error timer started at the end, so the user always sees the
    ''' same verifying animation first.
    ''' </summary>
    Private Sub idStartup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idStartup.Click

        On Error Resume Next

        idShowTextBox.Clear()
        idShowTextBox.Visible = False

        ' Clears the results of a previous attempt so that stale server values cannot satisfy the
        ' comparisons below.
        idStartupKeyFileExist = False
        idProductKeyFileExist = False
        idExpiryDateFileExist = False
        idStartupKey = Nothing
        idProductKey = Nothing
        idExpiryDate = Nothing

        ' VB compares an empty string as equal to Nothing, so a blank box shows this prompt.
        If idSerialNumberTextBox.Text = Nothing Then
            MsgBox("請輸入您的【產品序號】啟用產品。", MsgBoxStyle.Critical, "draleLia室內設計師")
        Else
            If idAuthorizedKeyTextBox.Text = Nothing Then
                MsgBox("請輸入您的【產品金鑰】啟用產品。", MsgBoxStyle.Critical, "draleLia室內設計師")
            Else
                If My.Computer.Network.IsAvailable = True Then

                    ' Format rule: exactly 8 characters, the first "A" and the last seven numeric.
                    If Len(idSerialNumberTextBox.Text) = 8 Then
                        If Strings.Left(idSerialNumberTextBox.Text, 1) = "A" And IsNumeric(Strings.Right(idSerialNumberTextBox.Text, 7)) Then


                            ' Characters 2 to 6 are the five digits the check characters are
                            ' derived from.
                            Dim idSerialNumberMid As String = Mid(idSerialNumberTextBox.Text, 2, 5)

                            ' The five-digit string is converted to a number implicitly,
                            ' multiplied by 5168, square-rooted, and the Double is stored back as
                            ' a string.
                            Dim idSerialNumberEncode As String = Math.Sqrt(Math.Abs(idSerialNumberMid * 5168))
                            ' Takes the two characters after the decimal point. If the root is
                            ' whole, InStr returns 0 and Mid starts at character 1, so the first
                            ' two digits are taken. If only one decimal digit exists, one
                            ' character is returned and the 8-character comparison fails.
                            Dim idSerialNumberLastIndexOf As String = Mid(idSerialNumberEncode, InStr(idSerialNumberEncode, ".") + 1, 2)
                            Dim idSerialNumberEncrypt As String = "A" & idSerialNumberMid & idSerialNumberLastIndexOf

                            ' The typed serial passes only if its last two characters equal the
                            ' derived ones.
                            If idSerialNumberTextBox.Text = idSerialNumberEncrypt Then

                                ' Fills the three server values and this machine's hardware
                                ' identifiers, which the next checks compare.
                                Call idAuthorizeFileSystem()
                                Call idMyComputer()

                                ' All three server files must have been downloaded.
                                If idStartupKeyFileExist And idProductKeyFileExist And idExpiryDateFileExist Then
                                    ' The first server file may hold the serial itself, which this
                                    ' form treats as not yet bound, or this machine's disk serial,
                                    ' which means the license is bound here. Any other content
                                    ' fails.
                                    If idSerialNumber = idStartupKey Or idHareDiskSN = idStartupKey Then
                                        If idAuthorizedKey = idProductKey Then
                                            ' The expiry text must parse as a date and be exactly
                                            ' 10 characters, the length of the yyyy/MM/dd form
                                            ' written elsewhere in this class.
                                            If IsDate(idExpiryDate) And Len(idExpiryDate) = 10 Then
                                                ' Fetches the web date again and applies the same
                                                ' same-day rule as the load handler.
                                                Dim idWebTime As DateTime = Convert.ToDateTime(WebRequest.Create("https://www.google.com.tw/").GetResponse.Headers("Date"))
                                                idTodayDate = idWebTime.ToString("yyyy/MM/dd")
                                                idTodayTime = idWebTime.ToString()
                                                idTodayNow = Now().ToString()

                                                If CDate(idTodayDate) = Today() Then

                                                    ' A result of zero or more starts the activation
                                                    ' timer, and a negative result starts the expired
                                                    ' timer. Both branches show the same verifying
                                                    ' layout, so the outcome is revealed only when the
                                                    ' bar fills.
                                                    Dim idDateDiff As Double = DateDiff(DateInterval.Day, CDate(idTodayDate), CDate(idExpiryDate), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                                                    If idDateDiff >= 0 Then

                                                        idSerialNumberTextBox.Enabled = False
                                                        idAuthorizedKeyTextBox.Enabled = False
                                                        idStartup.Visible = False
                                                        idAuthorizeReset.Visible = False
                                                        idManual.Visible = False
                                                        idVersion.Visible = False
                                                        idQuit.Visible = False
                                                        idExpiryDateLabel.Visible = False
                                                        idExpiryDateTextBox.Visible = False
                                                        idShowTextBox.Visible = True
                                                        idShowTextBox.Text = "產品序號金鑰驗證中"
                                                        idShowTextBox.ForeColor = System.Drawing.Color.Green
                                                        idProgressBar.Visible = True
                                                        idProgressBar.Value = 0
                                                        idProgressBar.Maximum = 100
                                                        ' Exit Sub skips the fall-through error block below.
                                                        idStartupTimer.Start()
                                                        Exit Sub

                                                    ElseIf idDateDiff < 0 Then
                                                        idSerialNumberTextBox.Enabled = False
                                                        idAuthorizedKeyTextBox.Enabled = False
                                                        idStartup.Visible = False
                                                        idAuthorizeReset.Visible = False
                                                        idManual.Visible = False
                                                        idVersion.Visible = False
                                                        idQuit.Visible = False
                                                        idExpiryDateLabel.Visible = False
                                                        idExpiryDateTextBox.Visible = False
                                                        idShowTextBox.Visible = True
                                                        idShowTextBox.Text = "產品序號金鑰驗證中"
                                                        idShowTextBox.ForeColor = System.Drawing.Color.Green
                                                        idProgressBar.Visible = True
                                                        idProgressBar.Value = 0
                                                        idProgressBar.Maximum = 100
                                                        idStartupExpiredTimer.Start()
                                                        Exit Sub
                                                    End If
                                                Else
                                                    ' The web date and local date differ, so the
                                                    ' false-date form replaces this one.
                                                    Me.Close()
                                                    Dim idStartupFalseDateForm As New draleLiaFalseDateForm
                                                    idStartupFalseDateForm.Show()
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If

                    ' Reached by every failed check above, and it shows the same verifying layout
                    ' before the error timer reports the failure.
                    idSerialNumberTextBox.Enabled = False
                    idAuthorizedKeyTextBox.Enabled = False
                    idStartup.Visible = False
                    idAuthorizeReset.Visible = False
                    idManual.Visible = False
                    idVersion.Visible = False
                    idQuit.Visible = False
                    idExpiryDateLabel.Visible = False
                    idExpiryDateTextBox.Visible = False
                    idShowTextBox.Visible = True
                    idShowTextBox.Text = "產品序號金鑰驗證中"
                    idShowTextBox.ForeColor = System.Drawing.Color.Green
                    idProgressBar.Visible = True
                    idProgressBar.Value = 0
                    idProgressBar.Maximum = 100
                    idStartupErrTimer.Start()
                Else
                    ' No network: this form is replaced by the network-error form for the
                    ' unlicensed case.
                    Me.Close()
                    Dim idNetworkErrASForm As New draleLiaNetworkErrASForm
                    idNetworkErrASForm.Show()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each tick advances the bar by one step. All the work runs on the tick where the value first
    ''' becomes 1; later ticks only animate. At the maximum of 100 the timer stops and the activated
    ''' form opens.
    ''' </summary>
    Private Sub idStartupTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idStartupTimer.Tick

        On Error Resume Next

        idProgressBar.Increment(1)

        If idProgressBar.Value = 1 Then


            ' Downloads a file whose text becomes the password for the FTP upload below. The
            ' temporary file is reused for the upload.
            My.Computer.Network.DownloadFile("https://register2.licensing.example/ROOTS/idSecurity.data", "C:\ProgramData\Autodesk\ApplicationPlugins\appIndexp.data", "", "", False, 1000, True)
            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(1000)
            Dim idSecurityPass As String = My.Computer.FileSystem.ReadAllText("C:\ProgramData\Autodesk\ApplicationPlugins\appIndexp.data")

            ' Overwrites the temporary file with this machine's disk serial and uploads it under
            ' the same group and serial path that the downloads read. The first-file check in the
            ' activation handler then matches only this machine.
            My.Computer.FileSystem.WriteAllText("C:\ProgramData\Autodesk\ApplicationPlugins\appIndexp.data", idHareDiskSN, False)
            My.Computer.Network.UploadFile("C:\ProgramData\Autodesk\ApplicationPlugins\appIndexp.data", "ftp://licensing.example/" & idSerialNumberGroup & "/" & idSerialNumber & ".data", "register@licensing.example", idSecurityPass, False, 1000)
            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(1000)

            ' Removes the temporary file that held the password and then the disk serial.
            My.Computer.FileSystem.DeleteFile("C:\ProgramData\Autodesk\ApplicationPlugins\appIndexp.data")

            ' Stores the license the load handler reads back. A fresh GUID is written as the
            ' default value of a CLSID subkey, and the product key and expiry come from the server
            ' files rather than from the text boxes. The start date is the web date.
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\fennoBex\CLSID", "", "{" & System.Guid.NewGuid.ToString.ToUpper & "}")
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\fennoBex\draleLia", "SerialNumber", idSerialNumber)
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\fennoBex\draleLia", "ProductKey", idProductKey)
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\fennoBex\draleLia", "ExpiryDate", idExpiryDate)
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\fennoBex\draleLia", "StartDate", idTodayDate)

            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\JALLEREL\CLSID", "", "{" & System.Guid.NewGuid.ToString.ToUpper & "}")
            ' The host key's default value is the disk serial. Its "shell" value is Base64 of the
            ' expiry's UTF-16 bytes; for example "AB" becomes bytes 41 00 42 00 and then
            ' "QQBCAA==".
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\JALLEREL\Host", "", idHareDiskSN)
            idExpiryDateEncodeValue = Convert.ToBase64String(ASCIIEncoding.Unicode.GetBytes(idExpiryDate))
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\JALLEREL\Host", "shell", idExpiryDateEncodeValue)


            ' Re-reads the registry so the mail reports the values exactly as they were stored.
            idRegistryGetValue()
            idMailName = "draleLia 啟用產品完成"

            ' Sends the mail on a separate thread so SMTP does not stall the tick. The thread
            ' reads the shared fields as they are when it runs.
            Dim idSystemThread As New System.Threading.Thread(AddressOf idAutoSendMail)
            idSystemThread.Start()
        End If

        ' Fires once, when the bar reaches 100.
        If idProgressBar.Value = idProgressBar.Maximum Then
            idStartupTimer.Stop()
            Me.Close()
            Call idMain.draleLiaShowMove()
            Dim idActiveForm As New draleLiaActiveForm
            idActiveForm.Show()
        End If


    End Sub

    ''' <summary>
    ''' Only animates the bar. At 100 it restores the entry layout with the expired message; nothing
    ''' is written to the registry or the server.
    ''' </summary>
    Private Sub idStartupExpiredTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idStartupExpiredTimer.Tick

        On Error Resume Next

        idProgressBar.Increment(1)

        If idProgressBar.Value = idProgressBar.Maximum Then
            idStartupExpiredTimer.Stop()
            idSerialNumberTextBox.Enabled = True
            idAuthorizedKeyTextBox.Enabled = True
            idStartup.Visible = True
            idAuthorizeReset.Visible = False
            idManual.Visible = True
            idVersion.Visible = True
            idQuit.Visible = True
            idExpiryDateLabel.Visible = False
            idExpiryDateTextBox.Visible = False
            idShowTextBox.Visible = True
            idShowTextBox.Text = "產品序號金鑰授權已到期"
            idShowTextBox.ForeColor = System.Drawing.Color.Red
            Beep()
            idProgressBar.Visible = False
        End If


    End Sub

    ''' <summary>
    ''' At 100 it restores the entry layout with the incorrect-key message. If all three server
    ''' files were found, it then replaces that message with a more specific one. Because "=" binds
    ''' tighter than And, the condition is the two flags And (the third flag = True).
    ''' </summary>
    Private Sub idStartupErrTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idStartupErrTimer.Tick

        On Error Resume Next

        idProgressBar.Increment(1)

        If idProgressBar.Value = idProgressBar.Maximum Then
            idStartupErrTimer.Stop()
            idSerialNumberTextBox.Enabled = True
            idAuthorizedKeyTextBox.Enabled = True
            idStartup.Visible = True
            idAuthorizeReset.Visible = False
            idManual.Visible = True
            idVersion.Visible = True
            idQuit.Visible = True
            idExpiryDateLabel.Visible = False
            idExpiryDateTextBox.Visible = False
            idProgressBar.Visible = False
            idShowTextBox.Visible = True
            idShowTextBox.Text = "產品序號金鑰不正確"
            idShowTextBox.ForeColor = System.Drawing.Color.Red
            Beep()

            If idStartupKeyFileExist And idProductKeyFileExist And idExpiryDateFileExist = True Then
                ' The serial matched the first file but the key did not, so the incorrect-key
                ' message is kept.
                If idSerialNumber = idStartupKey And Not idAuthorizedKey = idProductKey Then
                    idShowTextBox.Visible = True
                    idShowTextBox.Text = "產品序號金鑰不正確"
                    idShowTextBox.ForeColor = System.Drawing.Color.Red
                    Beep()
                ElseIf Not idSerialNumber = idStartupKey And idAuthorizedKey = idProductKey Then
                    idShowTextBox.Visible = True
                    idShowTextBox.Text = "產品序號已經被註冊使用"
                    idShowTextBox.ForeColor = System.Drawing.Color.Red
                    Beep()
                ElseIf Not IsDate(idExpiryDate) Or Not Len(idExpiryDate) = 10 Then
                    idShowTextBox.Visible = True
                    idShowTextBox.Text = "授權期限日期驗證失敗請聯繫管理員"
                    idShowTextBox.ForeColor = System.Drawing.Color.Red
                    Beep()
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Asks for confirmation, showing the serial, key and stored expiry, before moving the license
    ''' off this machine. With the network up it refreshes all three sources and then picks the
    ''' success or failure timer.
    ''' </summary>
    Private Sub idAuthorizeReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idAuthorizeReset.Click

        On Error Resume Next

        idShowTextBox.Clear()
        idShowTextBox.Visible = False

        idStartupKeyFileExist = False
        idProductKeyFileExist = False
        idExpiryDateFileExist = False
        idStartupKey = Nothing
        idProductKey = Nothing
        idExpiryDate = Nothing

        If MsgBox("將本電腦上的 draleLia 授權轉移至 fennoBex 授權主機？" & vbCrLf & " " & vbCrLf & "產品序號：" & idSerialNumber & vbCrLf & "產品金鑰：" & idAuthorizedKey & vbCrLf & "授權期限：" & FormatDateTime(CDate(idExpiryDateValue), DateFormat.LongDate) & vbCrLf & " " & vbCrLf & "www.licensing.example", vbOKCancel + vbQuestion, "draleLia室內設計師") = vbOK Then
            If My.Computer.Network.IsAvailable = True Then

                ' All three refreshes are needed, because the comparison below mixes registry,
                ' server and hardware values.
                Call idRegistryGetValue()
                Call idAuthorizeFileSystem()
                Call idMyComputer()

                ' A transfer proceeds only when the stored serial matches, the server's first file
                ' holds this machine's disk serial, and the stored key equals the server key.
                ' Otherwise the failure timer runs, which still clears the local registry keys.
                If idSerialNumberValue = idSerialNumber And idHareDiskSN = idStartupKey And idProductKeyValue = idProductKey Then
                    idSerialNumberTextBox.Enabled = False
                    idAuthorizedKeyTextBox.Enabled = False
                    idStartup.Visible = False
                    idAuthorizeReset.Visible = False
                    idManual.Visible = False
                    idVersion.Visible = False
                    idQuit.Visible = False
                    idExpiryDateLabel.Visible = False
                    idExpiryDateTextBox.Visible = False
                    idShowTextBox.Visible = True
                    idShowTextBox.Text = "產品授權轉移中"
                    idShowTextBox.ForeColor = System.Drawing.Color.Green
                    idProgressBar.Visible = True
                    idProgressBar.Value = 0
                    idProgressBar.Maximum = 100
                    idAuthorizeResetTimer.Start()
                Else
                    idSerialNumberTextBox.Enabled = False
                    idAuthorizedKeyTextBox.Enabled = False
                    idStartup.Visible = False
                    idAuthorizeReset.Visible = False
                    idManual.Visible = False
                    idVersion.Visible = False
                    idQuit.Visible = False
                    idExpiryDateLabel.Visible = False
                    idExpiryDateTextBox.Visible = False
                    idShowTextBox.Visible = True
                    idShowTextBox.Text = "產品授權轉移中"
                    idShowTextBox.ForeColor = System.Drawing.Color.Green
                    idProgressBar.Visible = True
                    idProgressBar.Value = 0
                    idProgressBar.Maximum = 100
                    idAuthorizeResetErrTimer.Start()
                End If
            Else
                ' Without network, nothing is changed and the network-error form for a stored
                ' license is shown.
                Me.Close()
                Dim idNetworkErrARForm As New draleLiaNetworkErrARForm
                idNetworkErrARForm.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' On the first tick it uploads the plain serial as the server file, which the activation check
    ''' accepts again on any machine. It then mails the result and deletes the local registry keys.
    ''' At 100 it opens the transfer-done form.
    ''' </summary>
    Private Sub idAuthorizeResetTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idAuthorizeResetTimer.Tick

        On Error Resume Next

        idProgressBar.Increment(1)
        If idProgressBar.Value = 1 Then
            ' The downloaded text is the FTP password, as in the activation timer.
            My.Computer.Network.DownloadFile("https://register2.licensing.example/ROOTS/idSecurity.data", "C:\ProgramData\Autodesk\ApplicationPlugins\appIndexp.data", "", "", False, 1000, True)
            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(1000)
            Dim idSecurityPass As String = My.Computer.FileSystem.ReadAllText("C:\ProgramData\Autodesk\ApplicationPlugins\appIndexp.data")

            My.Computer.FileSystem.WriteAllText("C:\ProgramData\Autodesk\ApplicationPlugins\appIndexp.data", idSerialNumber, False)
            My.Computer.Network.UploadFile("C:\ProgramData\Autodesk\ApplicationPlugins\appIndexp.data", "ftp://licensing.example/" & idSerialNumberGroup & "/" & idSerialNumber & ".data", "register@licensing.example", idSecurityPass, False, 1000)
            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(1000)

            My.Computer.FileSystem.DeleteFile("C:\ProgramData\Autodesk\ApplicationPlugins\appIndexp.data")

            idMailName = "draleLia 授權轉移完成"

            Dim idSystemThread As New System.Threading.Thread(AddressOf idAutoSendMail)
            idSystemThread.Start()

            ' Runs after the mail thread has started. The mail reads fields already in memory, so
            ' deleting the registry keys does not change its contents.
            Call idRegistryReset()
        End If

        If idProgressBar.Value = idProgressBar.Maximum Then
            idAuthorizeResetTimer.Stop()
            Me.Close()
            Call idMain.draleLiaShowMove()
            Dim idAResetForm As New draleLiaAResetForm
            idAResetForm.Show()
        End If


    End Sub

    ''' <summary>
    ''' On the first tick it mails a failure notice and deletes the local registry keys without
    ''' touching the server file. At 100 it opens the transfer-failed form.
    ''' </summary>
    Private Sub idAuthorizeResetErrTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idAuthorizeResetErrTimer.Tick

        On Error Resume Next

        idProgressBar.Increment(1)
        If idProgressBar.Value = 1 Then
            idMailName = "draleLia 授權轉移失敗"

            Dim idSystemThread As New System.Threading.Thread(AddressOf idAutoSendMail)
            idSystemThread.Start()

            Call idRegistryReset()
        End If

        If idProgressBar.Value = idProgressBar.Maximum Then
            idAuthorizeResetErrTimer.Stop()
            Me.Close()
            Call idMain.draleLiaShowMove()
            Dim idAResetErrForm As New draleLiaAResetErrForm
            idAResetErrForm.Show()
        End If


    End Sub

    ''' <summary>
    ''' Public entry point that reports an expired license and removes it from this machine. With no
    ''' text box input, it takes the serial from the registry, then gathers server values, hardware
    ''' identifiers and web time for the mail.
    ''' </summary>
    Public Sub draleLiaExpiryDateMail()

        On Error Resume Next

        Call idRegistryGetValue()
        ' idAuthorizeFileSystem builds its download paths from these two fields, so they must be
        ' set first.
        idSerialNumber = idSerialNumberValue
        idSerialNumberGroup = Strings.Left(idSerialNumber, 4)

        Call idAuthorizeFileSystem()
        Call idMyComputer()
        Dim idWebTime As DateTime = Convert.ToDateTime(WebRequest.Create("https://www.google.com.tw/").GetResponse.Headers("Date"))
        idTodayDate = idWebTime.ToString("yyyy/MM/dd")
        idTodayTime = idWebTime.ToString()
        idTodayNow = Now().ToString()

        idMailName = "draleLia 使用授權到期"

        Dim idSystemThread As New System.Threading.Thread(AddressOf idAutoSendMail)
        idSystemThread.Start()

        ' Only the local registry keys are deleted; the server file is left as it is.
        Call idRegistryReset()


    End Sub

    ''' <summary>
    ''' Runs on a worker thread. It fetches the SMTP password from a downloaded file, then mails a
    ''' report that compares the server's license values, this machine's stored values and its
    ''' hardware identifiers. Any failure is skipped by On Error Resume Next, in which case no mail
    ''' is sent and nothing is reported.
    ''' </summary>
    Private Sub idAutoSendMail()

        On Error Resume Next

        My.Computer.Network.DownloadFile("https://register2.licensing.example/ROOTS/idPrivate@.data", "C:\ProgramData\Autodesk\ApplicationPlugins\appIndexm.data", "", "", False, 1000, True)
        System.Windows.Forms.Application.DoEvents()
        System.Threading.Thread.Sleep(1000)
        Dim idMailPass As String = My.Computer.FileSystem.ReadAllText("C:\ProgramData\Autodesk\ApplicationPlugins\appIndexm.data")
        ' The password file is deleted right after it is read.
        My.Computer.FileSystem.DeleteFile("C:\ProgramData\Autodesk\ApplicationPlugins\appIndexm.data")

        Dim idSmtpClient As New SmtpClient()
        idSmtpClient.Credentials = New NetworkCredential("notify@licensing.example", idMailPass)
        idSmtpClient.Host = "licensing.example"
        idSmtpClient.Port = 25
        ' With EnableSsl, SmtpClient upgrades the port-25 connection using STARTTLS.
        idSmtpClient.EnableSsl = True

        Dim idMailMessage As New MailMessage()


        'Server 設定完成後，設定 Mail 的資訊

        idMailMessage.From = New MailAddress("notify@licensing.example", "draleLia")
        idMailMessage.To.Add("notify@licensing.example")
        idMailMessage.SubjectEncoding = Encoding.UTF8
        ' The subject is the mail heading followed by " - " and the serial.
        idMailMessage.Subject = idMailName & " - " & idSerialNumber
        idMailMessage.Priority = Net.Mail.MailPriority.High
        idMailMessage.BodyEncoding = Encoding.UTF8
        idMailMessage.IsBodyHtml = True
        ' The body is HTML with <br> line breaks. The server section and the local section sit
        ' side by side so that any mismatch between them is visible.
        idMailMessage.Body = "<br>"

        idMailMessage.Body &= idMailName & "<br>"
        idMailMessage.Body &= "<br>"
        idMailMessage.Body &= "***【授權主機登錄資料】***<br>"
        idMailMessage.Body &= "產品序號：" & idSerialNumber & "<br>"
        idMailMessage.Body &= "產品金鑰：" & idProductKey & "<br>"
        idMailMessage.Body &= "授權期限：" & idExpiryDate & "<br>"
        idMailMessage.Body &= "產品啟用：" & idHareDiskSN & "<br>"
        idMailMessage.Body &= "***【授權主機登錄資料】***<br>"
        idMailMessage.Body &= "<br>"

        idMailMessage.Body &= "***【繪圖電腦登錄資料】***<br>"
        idMailMessage.Body &= "產品序號：" & idSerialNumberValue & "<br>"
        idMailMessage.Body &= "產品金鑰：" & idProductKeyValue & "<br>"
        idMailMessage.Body &= "授權期限：" & idExpiryDateValue & "<br>"
        ' The Base64-encoded expiry read from the host key, shown next to the plain one.
        idMailMessage.Body &= "授權期限：" & idExpiryDateEncodeValue & "<br>"
        idMailMessage.Body &= "產品啟用：" & idHareDiskSNValue & "<br>"
        idMailMessage.Body &= "啟用日期：" & idStartDateValue & "<br>"
        idMailMessage.Body &= "***【繪圖電腦登錄資料】***<br>"
        idMailMessage.Body &= "<br>"

        idMailMessage.Body &= "***【繪圖電腦規格資料】***<br>"
        idMailMessage.Body &= "電腦名稱：" & Environment.MachineName.ToString() & "<br>"
        idMailMessage.Body &= "作業系統：" & Environment.OSVersion.ToString() & "<br>"
        idMailMessage.Body &= "繪圖版本：" & AutoCADVersion & "<br>"
        idMailMessage.Body &= "繪圖版本：" & "draleLia " & draleLiaVersion & "<br>"
        idMailMessage.Body &= "主機板製造商：" & idManufacturer & "<br>"
        idMailMessage.Body &= "主機板機器序號：" & idBaseBoardSN & "<br>"
        idMailMessage.Body &= "BIOS 機器序號：" & idBIOSSerialNumber & "<br>"
        idMailMessage.Body &= "CPU 序號：" & idProcessorId & "<br>"
        idMailMessage.Body &= "硬碟序號：" & idHareDiskSN & "<br>"
        idMailMessage.Body &= "網卡位址：" & idMACAddress & "<br>"
        idMailMessage.Body &= "***【繪圖電腦規格資料】***<br>"
        idMailMessage.Body &= "<br>"

        ' Web time and local time are both reported so that clock differences can be seen.
        idMailMessage.Body &= "授權主機時間：" & idTodayTime & "<br>"
        idMailMessage.Body &= "啟用主機時間：" & idTodayNow & "<br>"
        idMailMessage.Body &= "<br>"


        idSmtpClient.Send(idMailMessage)

    End Sub

    ''' <summary>
    ''' Deletes the two subkeys that hold the license and host values. The False argument means a
    ''' missing subkey raises no error. Afterwards the load handler sees no serial and shows the
    ''' entry layout.
    ''' </summary>
    Public Sub idRegistryReset()

        On Error Resume Next

        My.Computer.Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\Classes\fennoBex\draleLia", False)
        My.Computer.Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\Classes\JALLEREL\Host", False)


    End Sub

    ''' <summary>
    ''' Registry.GetValue returns Nothing when the key or value is absent. The result is converted
    ''' to String implicitly.
    ''' </summary>
    Private Sub idRegistryGetValue()

        On Error Resume Next


        idSerialNumberValue = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\fennoBex\draleLia", "SerialNumber", Nothing)
        idProductKeyValue = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\fennoBex\draleLia", "ProductKey", Nothing)
        idExpiryDateValue = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\fennoBex\draleLia", "ExpiryDate", Nothing)
        idStartDateValue = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\fennoBex\draleLia", "StartDate", Nothing)

        ' The host key's default value ("") holds the disk serial written at activation.
        idHareDiskSNValue = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\JALLEREL\Host", "", Nothing)
        idExpiryDateEncodeValue = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\JALLEREL\Host", "shell", Nothing)

        ' The version values come from a separate key named by draleLiaName and are used only in
        ' the mail.
        AutoCADVersion = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\fennoBex\" & draleLiaName, "ProductCAD", Nothing)
        draleLiaVersion = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\fennoBex\" & draleLiaName, "Version", Nothing)

    End Sub

    ''' <summary>
    ''' Downloads the file at the group and serial path from three servers into three temporary
    ''' files. The first supplies the binding value, the second the product key and the third the
    ''' expiry. A failed download leaves no file, so its flag is False and the ReadAllText for it
    ''' throws and is skipped.
    ''' </summary>
    Private Sub idAuthorizeFileSystem()

        On Error Resume Next

        My.Computer.Network.DownloadFile("https://register1.licensing.example/" & idSerialNumberGroup & "/" & idSerialNumber & ".data", "C:\ProgramData\Autodesk\ApplicationPlugins\appIndex1.data", "", "", False, 1000, True)
        My.Computer.Network.DownloadFile("https://register2.licensing.example/" & idSerialNumberGroup & "/" & idSerialNumber & ".data", "C:\ProgramData\Autodesk\ApplicationPlugins\appIndex2.data", "", "", False, 1000, True)
        My.Computer.Network.DownloadFile("https://register3.licensing.example/" & idSerialNumberGroup & "/" & idSerialNumber & ".data", "C:\ProgramData\Autodesk\ApplicationPlugins\appIndex3.data", "", "", False, 1000, True)

        System.Windows.Forms.Application.DoEvents()
        ' Pauses after the downloads before the existence checks and reads.
        System.Threading.Thread.Sleep(1000)

        idStartupKeyFileExist = My.Computer.FileSystem.FileExists("C:\ProgramData\Autodesk\ApplicationPlugins\appIndex1.data")
        idProductKeyFileExist = My.Computer.FileSystem.FileExists("C:\ProgramData\Autodesk\ApplicationPlugins\appIndex2.data")
        idExpiryDateFileExist = My.Computer.FileSystem.FileExists("C:\ProgramData\Autodesk\ApplicationPlugins\appIndex3.data")

        idStartupKey = My.Computer.FileSystem.ReadAllText("C:\ProgramData\Autodesk\ApplicationPlugins\appIndex1.data")
        idProductKey = My.Computer.FileSystem.ReadAllText("C:\ProgramData\Autodesk\ApplicationPlugins\appIndex2.data")
        idExpiryDate = My.Computer.FileSystem.ReadAllText("C:\ProgramData\Autodesk\ApplicationPlugins\appIndex3.data")

        System.Windows.Forms.Application.DoEvents()
        System.Threading.Thread.Sleep(1000)

        ' Deleting the files means the next call's existence checks reflect only that call's
        ' downloads.
        My.Computer.FileSystem.DeleteFile("C:\ProgramData\Autodesk\ApplicationPlugins\appIndex1.data")
        My.Computer.FileSystem.DeleteFile("C:\ProgramData\Autodesk\ApplicationPlugins\appIndex2.data")
        My.Computer.FileSystem.DeleteFile("C:\ProgramData\Autodesk\ApplicationPlugins\appIndex3.data")


    End Sub

    ''' <summary>
    ''' Queries WMI through the winmgmts moniker with late binding. Where several instances exist,
    ''' each loop keeps the last instance's value.
    ''' </summary>
    Private Sub idMyComputer()

        On Error Resume Next

        Dim idObjectCollection As Object = Nothing
        Dim idObjectStr As String = "winmgmts:{impersonationLevel=impersonate}"

        'Win32_BaseBoard
        idObjectCollection = GetObject(idObjectStr).InstancesOf("Win32_BaseBoard")
        For Each obj In idObjectCollection
            idManufacturer = obj.Manufacturer.ToString()
        Next

        For Each obj In idObjectCollection
            idBaseBoardSN = obj.SerialNumber.ToString()
        Next

        'Win32_BIOS
        idObjectCollection = GetObject(idObjectStr).InstancesOf("Win32_BIOS")
        For Each obj In idObjectCollection
            idBIOSSerialNumber = obj.SerialNumber.ToString()
        Next

        'Win32_Processor
        idObjectCollection = GetObject(idObjectStr).InstancesOf("Win32_Processor")
        For Each obj In idObjectCollection
            idProcessorId = obj.ProcessorId.ToString()
        Next

        'Win32_PhysicalMedia
        idObjectCollection = GetObject(idObjectStr).InstancesOf("Win32_PhysicalMedia Where Tag=""\\\\.\\PHYSICALDRIVE0""")
        For Each obj In idObjectCollection
            idHareDiskSN = obj.SerialNumber.ToString.ToUpper.Trim()
        Next

        'Win32_NetworkAdapterConfiguration
        idObjectCollection = GetObject(idObjectStr).InstancesOf("Win32_NetworkAdapterConfiguration Where IPEnabled=True")
        For Each obj In idObjectCollection
            idMACAddress = obj.MACAddress.ToString()
        Next


    End Sub

    ''' <summary>
    ''' Opens the manual page in the default browser.
    ''' </summary>
    Private Sub idManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idManual.Click

        On Error Resume Next

        Process.Start("https://www.licensing.example/idbook/")

    End Sub

    ''' <summary>
    ''' The version form replaces this one.
    ''' </summary>
    Private Sub idVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idVersion.Click

        On Error Resume Next

        Dim draleLiaVersionForm As New draleLiaVersionForm
        draleLiaVersionForm.Show()
        Me.Close()

    End Sub

    Private Sub idQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idQuit.Click

        On Error Resume Next

        Me.Close()

    End Sub

    ''' <summary>
    ''' Ends by telling the user that the calculator feature requires the product to be activated
    ''' first.
    ''' </summary>
    Private Sub idTools()

        Randomize()

        Dim idNumberMax As Integer = 9999999
        Dim idNumberMin As Integer = 1000000
        Dim idNumberRandom As Integer = Int((idNumberMax - idNumberMin + 1) * Rnd() + idNumberMin)

        Dim idSerialNumberIntCode As String = Convert.ToString(CInt(CLng(StrReverse(idSerialNumber.TrimStart("A") & 8)) Xor 1618L), 16).ToUpper
        Dim idSerialNumberDouCode As String = Convert.ToString(CInt(CLng(StrReverse(idSerialNumber.TrimStart("A") & 8)) Xor 1618L), 2).ToUpper
        Dim idExpiryDateEPCode As String = Convert.ToString(CInt(CLng(StrReverse(idExpiryDate.Replace("/", "") & 8)) Xor 1618L), 8).ToUpper
        Dim idHareDiskSNGUCode As String = System.Guid.NewGuid.ToString.ToUpper
        Dim idHareDiskSNRVCode As String = StrReverse(idHareDiskSNGUCode).Replace("-", "").Insert(8, "-").Insert(13, "-").Insert(18, "-").Insert(23, "-")

        MsgBox("使用〔計算器〕功能，需完成〔啟用產品〕。", MsgBoxStyle.Information, "draleLia室內設計師")

    End Sub
End Class
