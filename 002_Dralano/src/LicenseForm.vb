Option Compare Text

''' <summary>
''' Form that loads an order page from the server into an embedded browser, reads the level the user
''' picks and the prices shown on that page, and opens an encrypted order URL in the external
''' browser. Load must run before NextButton_Click, because it sets partner, paidUntil and
''' complimentaryDays from the account card and the price config.
''' </summary>
Public Class LicenseForm
    Dim partnerChanged As Integer = 0 ' 1=partner level changed
    Dim savedPartnerLevel As Integer = 12 ' saved partner level
    Dim paidUntil As Date ' date subscription paid until, UTC
    Dim durationChanged As Integer = 0 ' 1=duration changed
    Dim yearPrice As Integer = 0 'year price
    Dim durationMonths As Integer = 12 'duration in months
    Dim complimentaryDays As Integer = 0 'complimentary days
    Dim partner As Integer = 0 'partner
    Dim infoText As String = ""
    Dim statusText As String = ""
    Dim lines() As String

    ''' <summary>Language just during process</summary>
    Dim language As String = "en"
    ''' <summary>
    ''' Read once per form instance; it is the base for the /complg, /ott and /exec requests.
    ''' </summary>
    Dim serverUrl As String = AppConfig.GetConstantText(308)


    Private Sub SetToolTips()

        ButtonToolTips.SetToolTip(NextButton, Localization.GetText("w2876", ""))
        ButtonToolTips.SetToolTip(CancelButton, Localization.GetText("w0020", ""))

    End Sub

    Private Sub LicenseForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        SetToolTips()
        Cursor = Cursors.WaitCursor
        ' If the clock check fails, loading stops here with the cursor restored and no page
        ' navigated.
        If DateHelper.CheckClock(True) = False Then
            Cursor = Cursors.Default
            Exit Sub
        End If

        ' set to partner language or global parter setting
        language = AppSettings.Language.Substring(0, 2)

        ' get old subs date
        Dim header As Header2
        header = CipherHelper.ReadAccountCard()
        partner = header.Offset 'partner
        ' Flags holds a day number; a date in the past is raised to now, so an expired
        ' subscription renews from today.
        paidUntil = ValueConverter.DayNumberToDate(header.Flags)
        If paidUntil < Date.Now Then paidUntil = Date.Now
        ' Codes 1 and 3 become 5, codes 2 and 4 become 6, and any other code is kept unchanged.
        Select Case partner
            Case 1, 3
                partner = 5
            Case 2, 4
                partner = 6
        End Select

        'set prices
        Dim prices As New Config
        ' The Mode, Size and Step fields of the returned Config carry the year price, duration in
        ' months and complimentary days.
        prices = CipherHelper.GetPrices(partner)
        yearPrice = prices.Mode
        durationMonths = prices.Size
        complimentaryDays = prices.Step


        PageBrowser.Navigate(serverUrl & "/complg?x=" & language)
        ' Polls every 100 ms while DoEvents keeps the UI responsive. At n = 50, about five
        ' seconds, it gives up, shows a message and returns to the overview, so the loop never
        ' reaches 100.
        For n = 0 To 100
            If PageBrowser.ReadyState = WebBrowserReadyState.Complete Then Exit For
            Threading.Thread.Sleep(100)
            Application.DoEvents()
            If n = 50 Then
                MessageBox.Show(Localization.GetText("w4071", ""))
                Cursor = Cursors.Default
                MainForm.ShowOverview(Nothing, Nothing)
                Cursor = Cursors.Default
                Exit Sub
            End If
        Next

        ' set partner
        Try
            ' Radio ids are "rdo0" plus the code, so partner 5 gives "rdo05". If no such element
            ' exists, the exception is swallowed and nothing is preselected.
            Dim e5 As HtmlBrowser.Element = PageBrowser.Document.GetElementById("rdo0" & partner.ToString)
            e5.SetAttribute("Checked", "True")

        Catch ex As Exception

        End Try
        Cursor = Cursors.Default


    End Sub

    ''' <summary>
    ''' Closes and disposes the form before returning to the overview; the Next button reuses this
    ''' path.
    ''' </summary>
    Private Sub CancelButton_Click(sender As Object, e As EventArgs) Handles CancelButton.Click

        Close()
        Dispose()
        MainForm.ShowOverview(Nothing, Nothing)

    End Sub

    ''' <summary>DateTime in STD format</summary>
    Private Function ToUtcString(value As Date) As String

        ' The "s" pattern gives yyyy-MM-ddTHH:mm:ss with "Z" appended, but nothing is converted
        ' here, so the caller must pass a UTC value.
        Return Format(value, "s") & "Z"

    End Function


    Private Sub NextButton_Click(sender As Object, e As EventArgs) Handles NextButton.Click

        ' If no page was loaded, this leaves the same way Cancel does.
        If PageBrowser.Document Is Nothing Then
            Close()
            Dispose()
            MainForm.ShowOverview(Nothing, Nothing)
            Exit Sub
        End If

        ' get partner
        Dim selectedPartner As Integer = 0
        Dim rad As HtmlBrowser.Element = Nothing

        ' Checks rdo00 to rdo04 and takes the value attribute of the first checked one. If none is
        ' checked, selectedPartner stays 0.
        For n = 0 To 4
            rad = PageBrowser.Document.GetElementById("rdo0" & n.ToString)
            Debug.Print(n.ToString & "; " & CInt(rad.GetAttribute("value")))
            If CBool(rad.GetAttribute("Checked")) = True Then
                selectedPartner = CInt(rad.GetAttribute("value"))
                Exit For
            End If
        Next

        ' If same partner level, then subs active OR complimemntary
        If selectedPartner = partner And complimentaryDays = 0 Then
            MessageBox.Show(Localization.GetText("w4099", ""))
            CancelButton_Click(Nothing, Nothing)
            Exit Sub
        End If


        '1. Verify partner or period changed
        Dim levelChanged As Boolean = False
        Select Case partner
            Case 1 To 4
                levelChanged = Not (partner = selectedPartner)
        End Select

        '1. Check security against timereset counting down
        If DateHelper.CheckClock(True) = False Then
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor

        ' get secret pass code
        Dim random As New EncryptionHelper
        ' The random bytes become a lowercase hex string. It is sent with the device id to /ott
        ' and again inside the order payload, which links the two requests.
        Dim PassCode() As Byte = random.GenerateRandomBytes(32, 16)
        Dim pw As String = CryptoSysPKI.Cnv.ToHex(PassCode).ToLower

        ' security: is server up? get TimeOK use called by A1=
        Dim client As New LicenseClient
        Dim x1 As String = "x=" & client.Encrypt(pw & AppSettings.DeviceId, False) & "&v=" & My.Application.Info.Version.ToString
        Dim url As String = "/ott"
        Dim cz As String = ""
        Try
            ' Any exception leaves cz empty. Only the reply "1" continues; any other reply, even
            ' an empty one, is shown and the order stops.
            cz = c3498.HttpClientHelper.PostData(serverUrl & url, x1, "application/x-www-form-urlencoded", "")
        Catch ex As Exception
        End Try
        If Not cz = "1" Then
            Cursor = Cursors.Default
            MessageBox.Show(cz)
            Exit Sub
        End If

        ' Prices come from the innerHTML of page elements. CDec parses with the current culture
        ' and throws on non-numeric text.
        Dim d103 As Decimal = CDec(PageBrowser.Document.GetElementById("p103").InnerHtml)
        Dim d203 As Decimal = CDec(PageBrowser.Document.GetElementById("p203").InnerHtml)
        Dim d012 As Decimal = CDec(PageBrowser.Document.GetElementById("p012").InnerHtml)
        Dim d112 As Decimal = CDec(PageBrowser.Document.GetElementById("p112").InnerHtml)
        Dim d212 As Decimal = CDec(PageBrowser.Document.GetElementById("p212").InnerHtml)

        Dim p0 As Single = Convert.ToSingle(d112 / d212)
        Dim p1 As Single = Convert.ToSingle(d212 / d112)

        'reset time on next order by 5 min
        If paidUntil < DateAdd(DateInterval.Minute, 5, Date.UtcNow) Then paidUntil = DateAdd(DateInterval.Minute, 5, Date.UtcNow)

        ' reset time
        Dim u0 As Date = paidUntil ' start date of next sub
        ' If order extension of same period type, then add ext period from end of last sub
        If selectedPartner = 5 Or selectedPartner = 6 Or selectedPartner = 0 Then
            u0 = DateAdd(DateInterval.Month, 12, u0)
        ElseIf selectedPartner = 8 Or selectedPartner = 9 Then
            u0 = DateAdd(DateInterval.Month, 3, u0)
        End If

        ' Counts whole days from today's local date, so 1 March to 10 June gives 101.
        Dim days As Integer = CInt(DateAndTime.DateDiff(DateInterval.Day, Date.Now.Date, u0))

        'call 1 = price
        Dim price As Decimal = 0
        ' Each code takes its matching page price; unlisted codes leave the price at 0.
        Select Case selectedPartner
            Case 5 : price = d112
            Case 6 : price = d212
            Case 8 : price = d103
            Case 9 : price = d203
            Case 7, 0 : price = d012
        End Select

        'Call EXEC to write the new period
        Try
            ' The payload is "code@days@pw@price", with Int dropping the fraction (49.90 becomes
            ' 49). It is encrypted and opened in the default browser, and any failure is
            ' swallowed.
            Dim pk As String = selectedPartner.ToString & "@" & days.ToString & "@" & pw & "@" & Int(price).ToString
            Dim pk64 As String = client.Encrypt(pk, False)
            Dim u As String = serverUrl & "/exec?x=" & pk64 & "&l=" & language
            Process.Start(u)
        Catch ex As Exception

        End Try

        ' update log
        Database.Execute(AppConfig.UpdateStatementPrefix & " e=" & Database.GetTimestamp(0) & ",y=1 where d=0 and p=3;", False, "")

        Cursor = Cursors.Default
        MessageBox.Show(Localization.GetText("w4070", ""))

        ' close form
        MainForm.ShowOverview(Nothing, Nothing)
        Close()
        Dispose()


    End Sub

End Class
