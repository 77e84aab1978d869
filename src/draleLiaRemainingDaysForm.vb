' Fills two labels with the remaining license days and the expiry date when the form loads. The
' date comes from one of two registry values, chosen by whether a network connection is reported.
' The online branch reads a plain date string, and the offline branch reads a Base64 value decoded
' as UTF-16 text.
Imports System.Text

Public Class draleLiaRemainingDaysForm

    Private Sub draleLiaRemainingDaysForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '**************************************************************
        On Error Resume Next
        '**************************************************************
        '宣告區域變數。
        Dim idIsNetworkAvailable As Boolean

        '偵測是否有網路連接。
        idIsNetworkAvailable = My.Computer.Network.IsAvailable

        '網路連接正常，執行線上授權程序。
        If idIsNetworkAvailable = True Then

            '宣告區域變數。
            Dim idDateString As String
            ' DateDiff counts days from today, so an expiry of tomorrow gives 1, today gives 0,
            ' and a past date gives a negative count.
            Dim idDateDiff As Double

            ' Under On Error Resume Next, a missing or unparsable value skips each failing
            ' statement, so the days label can show 0 and the date label keeps its previous text.
            idDateString = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\fennoBex\draleLia", "ExpiryDate", Nothing)

            '計算剩餘授權天數。
            idDateDiff = DateDiff(DateInterval.Day, Today, CDate(idDateString))

            '顯示剩餘授權天數。
            idRemainingDaysLabel.Text = "使用授權還有 " & idDateDiff & " 天到期"

            '顯示到期日期。
            idExpiryDateLabel.Text = "使用授權到期日：" & FormatDateTime(idDateString, DateFormat.LongDate)

        End If

        '網路連接中斷，執行離線授權程序。
        If idIsNetworkAvailable = False Then

            '宣告區域變數。
            Dim idNewString As String
            Dim idByteArray As Byte()
            Dim idDateString As String
            Dim idDateDiff As Double

            idNewString = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\JALLEREL\Host", "shell", Nothing)
            ' The Base64 bytes are decoded with Encoding.Unicode, so the stored text must be
            ' UTF-16 little-endian, with two bytes per character.
            idByteArray = Convert.FromBase64String(idNewString)
            idDateString = Encoding.Unicode.GetString(idByteArray)

            '計算剩餘授權天數。
            idDateDiff = DateDiff(DateInterval.Day, Today, CDate(idDateString))

            '顯示剩餘授權天數。
            idRemainingDaysLabel.Text = "使用授權還有 " & idDateDiff & " 天到期"

            '顯示到期日期。
            idExpiryDateLabel.Text = "使用授權到期日：" & FormatDateTime(idDateString, DateFormat.LongDate)

        End If

    End Sub

    Private Sub idLinkLabel_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles idLinkLabel.LinkClicked

        '**************************************************************
        On Error Resume Next
        '**************************************************************
        Process.Start("https://www.vendor.example")

    End Sub

    Private Sub idQuit_Click(sender As Object, e As EventArgs) Handles idQuit.Click

        '**************************************************************
        On Error Resume Next
        '**************************************************************
        Me.Close()

    End Sub

End Class
