' Loads currency exchange rates for the budget form and sets up its texts, layout, keyboard
' shortcuts and default payment categories. FetchRateData runs on LoadWorker. It reuses the day's
' cached ECB.xml, BTC and ETH files when they are fresh and downloads them otherwise, then
' rebuilds _amountsByName and returns the rate date. OnRatesFetched shows that date and refills
' ComboTo from the dictionary. LoadCachedRates fills the same dictionary from the cache files
' alone. OnFormLoad seeds payment categories if they are missing, fills the month and year lists,
' then calls ApplyLocalizedTexts and ResizeLayout; Option Compare Text makes this file's = and
' InStr string tests case-insensitive.
Option Compare Text

Imports System.Xml

Partial Public Class BudgetForm
    Inherits System.Windows.Forms.Form

#Region "Component Designer - Investments"

    ''' <summary>
    ''' DoWork runs FetchRateData off the UI thread, and RunWorkerCompleted returns its date string
    ''' on the UI thread; calling RunWorkerAsync while a run is still in progress throws
    ''' InvalidOperationException.
    ''' </summary>
    Friend WithEvents LoadWorker As System.ComponentModel.BackgroundWorker

#End Region

    ''' <summary>
    ''' Maps a numeric command to the same handlers the keyboard shortcuts use. Commands 0 and 1
    ''' differ only in the button passed as sender, the same pairing as Ctrl+J (BrowseButton) and
    ''' Ctrl+I (CancelButton).
    ''' </summary>
    Public Sub ExecuteCommand(command As Integer)
        Select Case command
            Case 1
                OpenEntryDialog(CancelButton, Nothing)
            Case 0
                OpenEntryDialog(BrowseButton, Nothing)
            Case 2
                EditSelectedEntry(Nothing, Nothing)
            Case 3
            Case 4
                OnDeleteRecordClick(Nothing, Nothing)
        End Select
    End Sub

    Private Sub FetchRatesInBackground(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles LoadWorker.DoWork
        ' The result is the rate date string, which is empty when no rates could be obtained.
        e.Result = FetchRateData()
    End Sub

    Private Sub OnRatesFetched(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LoadWorker.RunWorkerCompleted
        Dim _msg As String

        With ComboTo

            ' The list is rebuilt in the dictionary's insertion order: the three fixed entries
            ' added by FetchRateData come first, then the currency codes read from the XML.
            .Items.Clear()
            For Each kvpCurr As KeyValuePair(Of String, Decimal) In _amountsByName
                .Items.Add(kvpCurr.Key)
            Next

            _isLoading = True
            Try
                ' FindString matches by prefix and returns -1 (no selection) when nothing matches,
                ' so the EUR fallback runs only when reading the setting or selecting throws.
                .SelectedIndex = .FindString(AppSettings.Values(39))
            Catch
                .SelectedIndex = .FindString("EUR")
            End Try
            _isLoading = False

        End With

        _msg = e.Result.ToString
        ' The caption is rebuilt from the date even when it is empty, so it then shows only the
        ' label and colon.
        CurrencyCaption.Text = Localization.GetText("w2923", "") & ": " & _msg
        ' Runs only after ComboTo has been refilled and _isLoading cleared.
        ResetFilters()
    End Sub

    Private Function FetchRateData() As String
        ' ritorna la data di cambio UE
        Dim _today As Date = Date.Now.Date
        Dim _days As Integer = 0
        ' Weekends shift "today" back to Friday, so a file dated Friday still counts as current on
        ' Saturday and Sunday; on Sunday, for example, -2 days gives Friday.
        If _today.DayOfWeek = DayOfWeek.Sunday Then
            _days = -2
        ElseIf _today.DayOfWeek = DayOfWeek.Saturday Then
            _days = -1
        End If
        If _days <> 0 Then _today = DateAdd(DateInterval.Day, _days, _today)

        Dim _f1 As String = IO.Path.GetDirectoryName(AppSettings.DatabasePath)
        Dim _currFiletime As Date = Nothing
        Dim _currDate As String = ""
        Dim _filedate As Boolean = False

        Dim _filecambioue = _f1 & "\ECB.xml"
        Dim _filetext As String = ""
        ' prendo il file se scaricato come cambio 
        If IO.File.Exists(_filecambioue) Then
            _filetext = IO.File.ReadAllText(_filecambioue)
            ' prendo la data 
            Dim _i As Integer = InStr(_filetext, "<Cube time=", CompareMethod.Text)
            If _i > 0 Then
                ' InStr is 1-based and the tag is 11 characters long, so index _i+11 skips the tag
                ' and its opening quote. If the tag starts at position 5, the quote sits at
                ' 0-based 15 and the 10-character date (yyyy-mm-dd) starts at 16.
                _currDate = _filetext.Substring(_i + 11, 10)
                Try
                    _currFiletime = DateHelper.ParseDate(_currDate)
                Catch ex As Exception
                End Try
            End If

            ' verifico se è valida
            If _currFiletime <> Nothing Then
                ' DateDiff below 1 means the file's rate date is on or after the adjusted today; a
                ' parse failure leaves _currFiletime at Nothing, which marks the file as stale.
                _filedate = (DateDiff(DateInterval.Day, _currFiletime, _today) < 1)
            End If
        End If

        Dim _docxml As New XmlDocument()
        ' prendo il file
        If _filedate Then
            ' A fresh cache is parsed directly and no download is attempted.
            _docxml.InnerXml = _filetext
        Else
            ' non è valido, verifico anzitutto se posso scaricare
            If My.Computer.Network.IsAvailable = False Then
                ' Returning early leaves _amountsByName unchanged, so the previously loaded rates
                ' stay in the combo.
                Return ""
            End If
            Try
                ' The downloaded document is written back to ECB.xml, so later calls on the same
                ' day read it from disk.
                _docxml.Load(AppConfig.GetConstantText(310))
                ' lo scarico suo file
                Dim _swx As New IO.StreamWriter(_filecambioue)
                _swx.WriteLine(_docxml.OuterXml)
                _swx.Flush()
                _swx.Dispose()
            Catch ex As Exception
                ' se ho fallito lo scarico, verifico se ne ho già uno precedente
                If _filetext = "" Then
                    ' This method runs on the worker thread, so the caption is updated through
                    ' BeginInvoke on the form's UI thread.
                    Me.BeginInvoke(New MethodInvoker(Sub() CurrencyCaption.Text = Localization.GetText("w2920", "")))
                    Return ""
                End If
                ' A stale cached file is better than nothing: its XML is still parsed, and its
                ' rate date is returned.
                _docxml.InnerXml = _filetext
            End Try
        End If

        ' prendo i bicchierini per BTC e ETH
        Dim _flagUpdateBitsBTC As Boolean = False : Dim _flagUpdateBitsETH As Boolean = False

        Dim _btcedata As String = ""
        ' BTC and ETH freshness is judged by the file's last write time, not by any date inside
        ' the data.
        Dim _btcefile As String = _f1 & "\EUR2BTC.txt"
        _filedate = False
        If IO.File.Exists(_btcefile) Then
            Dim _dataw As Date = IO.File.GetLastWriteTime(_btcefile).Date
            _filedate = (DateDiff(DateInterval.Day, _dataw, _today) < 1)
        End If
        If _filedate Then
            _btcedata = IO.File.ReadAllText(_btcefile)
        Else
            ' non è valido, provo ad aggiornarlo
            Try
                Dim _client As New TimedWebClient
                _btcedata = _client.DownloadString(AppConfig.GetConstantText(311))
                IO.File.WriteAllText(_btcefile, _btcedata)
            Catch ex As Exception
                ' pazienza fallita
            End Try
            ' The flag is set whether or not the download succeeded, so a failed refresh is still
            ' reported as pending.
            _flagUpdateBitsBTC = True
        End If

        Dim _etheurfile As String = _f1 & "\EUR2ETH.txt"
        Dim _etheurdata As String = ""
        _filedate = False
        If IO.File.Exists(_etheurfile) Then
            Dim _dataw As Date = IO.File.GetLastWriteTime(_etheurfile).Date
            _filedate = (DateDiff(DateInterval.Day, _dataw, _today) < 1)
        End If
        If _filedate Then
            _etheurdata = IO.File.ReadAllText(_etheurfile)
        Else
            Dim _currentclient As New TimedWebClient
            Try
                _etheurdata = _currentclient.DownloadString(AppConfig.GetConstantText(312))
                IO.File.WriteAllText(_etheurfile, _etheurdata)
                ' Marks success so that the fallback source below is tried only when the primary
                ' download or write failed.
                _filedate = True
            Catch ex As Exception
            End Try
            If Not _filedate Then
                Try
                    ' The fallback response is not stored whole: only the number between the
                    ' "close" and "percentChange" keys is kept.
                    Dim _data As String = _currentclient.DownloadString(AppConfig.Relocate("https://api.ethereumdb.com/v1/widget/EUR", My.Settings.rates_url))
                    ' _si is the 1-based position just after `,"close":`. If that key starts at
                    ' 10, _si is 19, so Substring(18, _ei-19) takes exactly the characters up to
                    ' the next key. Any exception here is swallowed and leaves _etheurdata as it
                    ' was.
                    Dim _si As Integer = InStr(_data, ",""close"":", CompareMethod.Text) + (",""close"":").Length
                    Dim _ei As Integer = InStr(_si, _data, ",""percentChange"":", CompareMethod.Text)
                    _etheurdata = _data.Substring(_si - 1, _ei - _si)
                    IO.File.WriteAllText(_etheurfile, _etheurdata)
                Catch ex As Exception

                End Try
            End If

            _flagUpdateBitsETH = True
        End If


        ' Collects the paths of the sources that were not refreshed into a LabelSet and tries to
        ' start another background pass with it.
        If (Not _filedate) Or _flagUpdateBitsBTC Or _flagUpdateBitsETH Then
            Dim _p1 As New BudgetForm.LabelSet
            If Not _filedate Then _p1.HeaderText = _filecambioue
            If _flagUpdateBitsBTC Then _p1.SubHeaderText = _btcefile
            If _flagUpdateBitsETH Then _p1.FooterText = _etheurfile
            Try
                ' When this runs inside DoWork the worker is still busy, so RunWorkerAsync throws;
                ' the exception is swallowed.
                LoadWorker.RunWorkerAsync(_p1)
            Catch ex As Exception
                ' rimandato
            End Try
        End If


        ' The dictionary is rebuilt from scratch on each call, so currencies that drop out of the
        ' sources disappear from ComboTo.
        _amountsByName.Clear()
        If Not _btcedata = "" Then _amountsByName.Add(AppConfig.GetConstantText(313), Val(_btcedata))
        ' The ETH value is stored as its reciprocal, while BTC is stored as read: a file holding
        ' 2000 yields 0.0005. A value that Val reads as 0 makes the division throw.
        If Not _etheurdata = "" Then _amountsByName.Add(AppConfig.GetConstantText(314), 1 / CDec(Val(_etheurdata)))
        ' Base entry with a rate of exactly 1, added on every call.
        _amountsByName.Add(AppConfig.GetConstantText(315), 1)

        Dim _root As XmlElement = _docxml.DocumentElement
        Try
            ' Walks three levels of the XML: the root's children, then Cube nodes whose first
            ' attribute is the date, then inner Cube nodes whose first two attributes are the
            ' currency code and its rate.
            For Each _chnode As XmlNode In _root.ChildNodes
                For Each _ccnode As XmlNode In _chnode.ChildNodes
                    If _ccnode.Name = "Cube" Then
                        ' A date found in the XML replaces the one taken from the cached text.
                        _currDate = _ccnode.Attributes(0).Value
                    End If
                    For Each _node As XmlNode In _ccnode.ChildNodes
                        If _node.Name = "Cube" Then
                            With _amountsByName
                                ' Dictionary.Add throws on a duplicate code or a missing
                                ' attribute; the Catch then ends the whole walk but keeps the
                                ' entries added so far.
                                .Add(_node.Attributes(0).Value, Val(_node.Attributes(1).Value))
                            End With
                        End If
                    Next
                Next

            Next
        Catch ex As Exception

        End Try

        ' Returns "" only when no date was found in either the cached text or the XML.
        Return _currDate

    End Function

    ''' <summary>
    ''' Synchronous and network-free version of FetchRateData. It reads only fresh cache files,
    ''' marks each stale source for a background refresh, and returns the rate date of any cached
    ''' ECB.xml, even a stale one.
    ''' </summary>
    Private Function LoadCachedRates() As String
        ' aggiorna i dizionari di conversione e restituisce la data

        Dim _today As Date = Date.Now.Date
        Dim _days As Integer = 0
        If _today.DayOfWeek = DayOfWeek.Sunday Then
            _days = -2
        ElseIf _today.DayOfWeek = DayOfWeek.Saturday Then
            _days = -1
        End If
        If _days <> 0 Then _today = DateAdd(DateInterval.Day, _days, _today)


        Dim _f1 As String = IO.Path.GetDirectoryName(AppSettings.DatabasePath)

        Dim _currFiletime As Date = Nothing
        Dim _currDate As String = ""
        Dim _filedate As Boolean = False

        Dim _enableUpdateECBXML As Boolean = False
        Dim _enableUpdateBTC As Boolean = False
        Dim _enableUpdateETH As Boolean = False

        Dim _filecambioue = _f1 & "\ECB.xml"

        Dim _filetext As String = ""
        ' prendo il file se scaricato come cambio 
        If IO.File.Exists(_filecambioue) Then
            _filetext = IO.File.ReadAllText(_filecambioue)
            ' prendo la data 
            Dim _i As Integer = InStr(_filetext, "<Cube time=", CompareMethod.Text)
            If _i > 0 Then
                _currDate = _filetext.Substring(_i + 11, 10)
                Try
                    _currFiletime = DateHelper.ParseDate(_currDate)
                Catch ex As Exception
                End Try
            End If

            ' verifico se è valida
            If _currFiletime <> Nothing Then
                _filedate = (DateDiff(DateInterval.Day, _currFiletime, _today) < 1)
            End If
        End If

        Dim _docxml As New XmlDocument()
        ' prendo il file
        If _filedate Then
            _docxml.InnerXml = _filetext
        Else
            ' A stale ECB.xml leaves _docxml empty. DocumentElement is then Nothing, the XML walk
            ' below throws inside its Try, and only the fixed entries remain.
            _enableUpdateECBXML = True
        End If


        ' prendo i bicchierini per BTC e ETH
        Dim _btceurfile As String = _f1 & AppConfig.GetConstantText(317)
        ' Here the BTC and ETH cache file names come from configuration constants rather than the
        ' literal names FetchRateData uses.
        Dim _btceurdata As String = ""
        _filedate = False
        If IO.File.Exists(_btceurfile) Then
            Dim _dataw As Date = IO.File.GetLastWriteTime(_btceurfile).Date
            _filedate = (DateDiff(DateInterval.Day, _dataw, _today) < 1)
        End If
        If _filedate Then
            _btceurdata = IO.File.ReadAllText(_btceurfile)
        Else
            _enableUpdateBTC = True
        End If

        Dim _etheurfile As String = _f1 & AppConfig.GetConstantText(316)
        Dim _etheurdata As String = ""
        _filedate = False
        If IO.File.Exists(_etheurfile) Then
            Dim _dataw As Date = IO.File.GetLastWriteTime(_etheurfile).Date
            _filedate = (DateDiff(DateInterval.Day, _dataw, _today) < 1)
        End If
        If _filedate Then
            _etheurdata = IO.File.ReadAllText(_etheurfile)
        Else
            _enableUpdateETH = True
        End If

        ' Uses the same fixed entries and reciprocal ETH rule as FetchRateData, so both methods
        ' produce identically shaped dictionaries.
        _amountsByName.Clear()
        If Not _btceurdata = "" Then _amountsByName.Add(AppConfig.GetConstantText(313), Val(_btceurdata))
        If Not _etheurdata = "" Then _amountsByName.Add(AppConfig.GetConstantText(314), 1 / CDec(Val(_etheurdata)))
        _amountsByName.Add(AppConfig.GetConstantText(315), 1)

        Dim _root As XmlElement = _docxml.DocumentElement
        Try
            For Each _chnode As XmlNode In _root.ChildNodes
                For Each _ccnode As XmlNode In _chnode.ChildNodes
                    If _ccnode.Name = "Cube" Then
                        _currDate = _ccnode.Attributes(0).Value
                    End If
                    For Each _node As XmlNode In _ccnode.ChildNodes
                        If _node.Name = "Cube" Then
                            With _amountsByName
                                .Add(_node.Attributes(0).Value, Val(_node.Attributes(1).Value))
                            End With
                        End If
                    Next
                Next

            Next
        Catch ex As Exception
        End Try

        ' The refresh is started only from here, after the dictionary has been filled from the
        ' cache; an exception thrown while the worker is busy is swallowed.
        If _enableUpdateECBXML Or _enableUpdateBTC Or _enableUpdateETH Then
            Dim _p1 As New BudgetForm.LabelSet
            If _enableUpdateECBXML Then _p1.HeaderText = _filecambioue
            If _enableUpdateBTC Then _p1.SubHeaderText = _btceurfile
            If _enableUpdateETH Then _p1.FooterText = _etheurfile
            Try
                LoadWorker.RunWorkerAsync(_p1)
            Catch ex As Exception
            End Try
        End If


        ' Comes from the cached ECB.xml even when it is stale, so the date shown can be older than
        ' today.
        Return _currDate
    End Function


    Public Sub ApplyLocalizedTexts()

        ' In read-only mode every editing and export button is hidden; the same flag drives all
        ' five buttons.
        CancelButton.Visible = Not AppSettings.IsReadOnly
        BrowseButton.Visible = Not AppSettings.IsReadOnly
        ExportButton.Visible = Not AppSettings.IsReadOnly
        CloseButton.Visible = Not AppSettings.IsReadOnly
        ApplyButton.Visible = Not AppSettings.IsReadOnly

        Dim _quarter As String = ""
        ' Index 0 is never used, so _sp(1) to _sp(12) hold the month names.
        Dim _sp(12) As String

        ' Month names use keys "w0051" to "w0062": 50 + 1 gives "w0051" for the first month.
        For _i = 1 To 12
            ' mese
            _sp(_i) = Localization.GetText("w00" & (50 + _i).ToString, "")
        Next
        If ComboPeriod.Items.Count > 0 Then ComboPeriod.SelectedIndex = 0

        ' aggiorna le tooltip
        HelpToolTip.SetToolTip(CancelButton, Localization.GetText("w0460", ""))
        HelpToolTip.SetToolTip(BrowseButton, Localization.GetText("w0461", ""))
        HelpToolTip.SetToolTip(ExportButton, Localization.GetText("w0005", ""))
        HelpToolTip.SetToolTip(CloseButton, Localization.GetText("w0022", ""))

        ' aggiorna i titoli
        GeneralTabPage.Text = Localization.GetText("w0462", "").ToUpper
        AdvancedTabPage.Text = Localization.GetText("w0463", "").ToUpper
        LabelHint.Text = Localization.GetText("w0024", "")
        LabelSubtitle.Text = Localization.GetText("w2919", "")
        SizeColumnHeader.Text = Localization.GetText("w0018", "").ToUpper
        ColumnName.Text = ""
        TypeColumnHeader.Text = Localization.GetText("w0464", "").ToUpper
        DateColumnHeader.Text = Localization.GetText("w0014", "").ToUpper
        StatusColumnHeader.Text = Localization.GetText("w0013", "").ToUpper
        PathColumnHeader.Text = Localization.GetText("w0465", "").ToUpper
        NotesColumnHeader.Text = Localization.GetText("w0466", "").ToUpper
        OwnerColumnHeader.Text = Localization.GetText("w0467", "").ToUpper
        SourceColumnHeader.Text = Localization.GetText("w0468", "").ToUpper
        TargetColumnHeader.Text = Localization.GetText("w0024", "").ToUpper
        EnableCheckBox.Text = Localization.GetText("w0013", "")
        VerboseCheckBox.Text = Localization.GetText("w0014", "")
        OptionsGroupBox.Text = Localization.GetText("w0143", "")
        CheckIncludeHeader.Text = Localization.GetText("w0012", "")
        CheckAutoClose.Text = Localization.GetText("w0354", "")
        CheckAutoOpen.Text = Localization.GetText("w4243", CheckAutoOpen.Text)
        HelpToolTip.SetToolTip(CheckAutoOpen, Localization.GetText("w4244", ""))
        CheckShowDetails.Text = Localization.GetText(4500, CheckShowDetails.Text).ToUpper
        ValueLabel.Text = Localization.GetText("w0014", "").ToUpper
        DescriptionLabel.Text = Localization.GetText("w0013", "").ToUpper
        StatusLabel.Text = Localization.GetText("w0735", "").ToUpper
        LabelTo.Text = Localization.GetText("w0469", "")
        LabelDescription.Text = Localization.GetText("w0467", "")
        HashColumnHeader.Text = Localization.GetText("w0024", "")

        ChecksumColumnHeader.Text = Localization.GetText("w0016", "")
        LengthColumnHeader.Text = Localization.GetText("w0015", "")
        OffsetColumnHeader.Text = Localization.GetText("w0017", "").ToUpper

        ' These header groups reuse the three texts just set, so they always match the Checksum,
        ' Length and Offset headers.
        ModeColumnHeader.Text = ChecksumColumnHeader.Text
        FlagsColumnHeader.Text = LengthColumnHeader.Text
        CountColumnHeader.Text = OffsetColumnHeader.Text

        ValueColumnHeader.Text = ChecksumColumnHeader.Text
        KeyColumnHeader.Text = LengthColumnHeader.Text
        LabelColumnHeader.Text = OffsetColumnHeader.Text

        ' messe 
        For _i = 1 To 12
            ' Each month label shows its first letter only; an empty localized month name would
            ' make Substring throw.
            ContentPanel.Controls(_labelsById(_i)).Text = _sp(_i).Substring(0, 1).ToUpper
        Next

        ' trimestre
        FirstRadio.Text = Localization.GetText("w0009", "").ToUpper

        _quarter = Localization.GetText("w0470", "")
        For _jj As Integer = 1 To 4
            ' Labels 31 to 34 receive the quarter text with "[1]" replaced by the quarter number 1
            ' to 4.
            ContentPanel.Controls(_labelsById(30 + _jj)).Text = Replace(_quarter, "[1]", _jj.ToString)
        Next

        ' Padding with three spaces lets Mid always take three characters, and Trim then drops any
        ' padding; "January" and "June" give "JAN - JUN".
        OptionP9.Text = (Trim(Mid(_sp(1) & "   ", 1, 3)) & " - " & Trim(Mid(_sp(6) & "   ", 1, 3))).ToUpper
        ' Unlike OptionP9, this text is not trimmed, so a month name shorter than three characters
        ' keeps its trailing spaces.
        MaximalRadioButton.Text = (Mid(_sp(7) & "   ", 1, 3) & " - " & Mid(_sp(12) & "   ", 1, 3)).ToUpper

        OptionDefault.Text = Localization.GetText("w0012", "").ToUpper
        BalancedRadioButton.Text = Localization.GetText("w0010", "").ToUpper
        FastRadioButton.Text = Localization.GetText("w0017", "").ToUpper
        For _jj As Integer = 0 To 11
            ' Overwrites the items OnFormLoad added, so RightListBox must already hold at least 12
            ' items or the indexer throws.
            RightListBox.Items(_jj) = _sp(_jj + 1)
        Next

        ' Builds a range from the first of the first month to today: on 15 March this gives "1 JAN
        ' - 15 MAR".
        MinimalRadioButton.Text = "1 " & Trim(Mid(_sp(1) & "   ", 1, 3)).ToUpper & " - " & Date.Now.Day.ToString & " " & Trim(Mid(_sp(Date.Now.Month) & "   ", 1, 3)).ToUpper

    End Sub

    Private Sub HandleShortcutKeys(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Delete triggers the delete handler with any modifiers held, while D needs Ctrl alone;
        ' each branch passes the button that its toolbar counterpart would send.
        If e.KeyCode = System.Windows.Forms.Keys.U AndAlso e.Modifiers = Keys.Control Then
            ' cerca
            EditSelectedEntry(ExportButton, Nothing)
        ElseIf e.KeyCode = System.Windows.Forms.Keys.I AndAlso e.Modifiers = Keys.Control Then
            ' nuovo
            OpenEntryDialog(CancelButton, Nothing)
        ElseIf e.KeyCode = System.Windows.Forms.Keys.J AndAlso e.Modifiers = Keys.Control Then
            ' modifica
            OpenEntryDialog(BrowseButton, Nothing)
        ElseIf e.KeyCode = System.Windows.Forms.Keys.Delete Or (e.KeyCode = System.Windows.Forms.Keys.D AndAlso e.Modifiers = Keys.Control) Then
            ' cancella
            OnDeleteRecordClick(CloseButton, Nothing)
        End If
    End Sub

    Private Sub OnFormLoad(sender As Object, e As System.EventArgs) Handles MyBase.Load

#If DEBUG Then
        ' Only debug builds change the layout's visibility here.
        OptionsLayout.Visible = _hasMultipleLevels
#End If
        _isEnabled = True

        ' impostazione obbligatoria provvisoria
        If InStr(_headerText, _currentFilter, CompareMethod.Text) = 0 Then _currentFilter = AppSettings.DefaultFilter

        ' si dimensiona
        Me.SuspendLayout()
        ' sistemazione mesi
        Dim _i As Integer = 0
        ' These 12 placeholder items must exist before ApplyLocalizedTexts replaces them with
        ' month names.
        RightListBox.Items.Clear()
        For _i = 1 To 12
            RightListBox.Items.Add(_i.ToString)
        Next
        ' Years run from 1990 to next year, so the list grows by one entry each calendar year.
        For _i = 1990 To CInt(Now.Year) + 1
            LeftListBox.Items.Add(_i)
        Next
        LabelInfo.Text = Now.Year.ToString
        FooterLabel.Text = Now.Year.ToString

        HeaderLabel.Text = Localization.GetText("w00" & (50 + Now.Month).ToString, "")
        ' Tag keeps the month number, while Text shows the localized name from the same "w00" +
        ' (50 + month) key scheme.
        HeaderLabel.Tag = Now.Month.ToString

        ' preliminari
        If AppConfig.CurrencyNames.Count = 0 Then AppConfig.FillCurrencyNames()
        ' Both currency tables are filled on first use only, before the currency combo is built
        ' from them.
        If AppConfig.SelectedCurrencies.Count = 0 Then AppConfig.FillSelectedCurrencies()

        ComboFrom.Items.Clear()
        CategoryBox.Items.Clear()
        AppConfig.FillComboBox(ComboFrom, False, True, False)
        CategoryBox.Items.Add(AppConfig.CurrencySymbols)
        _isLoading = True
        ComboFrom.SelectedIndex = ComboFrom.FindString(AppSettings.Values(39))
        _isLoading = False

        ' Seeds the payment categories when no p=9, q=17 rows exist; this must run before
        ' ComboPeriod is bound, so the new rows appear in it.
        If Database.CountRows("p=" & CByte(9) & " and q=" & CByte(17)) = 0 Then ExportPaymentData()

        ' carica combo tipi categorie
        With ComboPeriod
            ' The combo shows property c1375 and uses c3999 as its value, the same pair
            ' RefreshCategoryBudget binds.
            .DataSource = New CategoryList(9, 17, -1, True, False, True, False, False)
            .DisplayMember = "c1375"
            .ValueMember = "c3999"
        End With

        ' Each balloon tooltip is created once per load and configured identically; only the
        ' target control and text differ.
        Dim _tipApply As New ToolTip()
        With _tipApply
            .ToolTipTitle = ""
            .UseFading = True
            .UseAnimation = True
            .IsBalloon = True
            .ShowAlways = True
            .AutoPopDelay = 5000
            .InitialDelay = 500
            .ReshowDelay = 500
            .IsBalloon = True
            .SetToolTip(ApplyButton, Localization.GetText("w4064", ""))
        End With


        Dim _tipHeader As New ToolTip()
        With _tipHeader
            .ToolTipTitle = ""
            .UseFading = True
            .UseAnimation = True
            .IsBalloon = True
            .ShowAlways = True
            .AutoPopDelay = 5000
            .InitialDelay = 500
            .ReshowDelay = 500
            .IsBalloon = True
            .SetToolTip(CheckIncludeHeader, Localization.GetText("w0909", ""))
        End With

        ' Runs after RightListBox and ComboPeriod have been filled, because it writes into both.
        ApplyLocalizedTexts()

        ' sistemazione tabelle

        ResizeLayout()

        FileListView.Items.Clear()
        HistoryListView.Items.Clear()

        FirstRadio.Checked = True

        FileListView.CheckBoxes = True

        ' The timer starts last, after the lists and layout are ready.
        RefreshTimer.Start()

    End Sub

    Public Sub ResizeLayout()


        ' The tab control is sized to the whole form before the columns are fitted.
        MainTabControl.Width = Me.Width
        MainTabControl.Height = Me.Height

        ' ridimensiona tabelle - FileListView della prima pagina
        DateHelper.AutoSizeColumns(FileListView)
        ' adatto altre colonne
        ButtonTableLayout.Left = FileListView.Columns(1).Width + FileListView.Columns(2).Width + FileListView.Columns(3).Width
        ' Twice the width of column 4 plus one, so the buttons span two column widths.
        ButtonTableLayout.Width = (FileListView.Columns(4).Width + 1) * 2

        ' adatta la tabella grafico
        With HistoryListView
            .CheckBoxes = False
            ' Default width
            Const sysDefWidth As Integer = 621
            Const sysDefMaxWidth = 765

            ' taglia la frazione
            Dim _wthunit As Integer = CInt((Me.Width - 150 - 45) / 9.2) * 9
            ' The width is a multiple of 9 kept within 621 to 765. A 900-pixel form gives (900 -
            ' 195) / 9.2 = 76.6, rounded to 77, times 9 = 693; both limits also divide by 9, so
            ' the nine columns always get whole widths.
            If _wthunit < sysDefWidth Then _wthunit = sysDefWidth
            If _wthunit > sysDefMaxWidth Then _wthunit = sysDefMaxWidth

            HeaderPanel.Width = _wthunit
            Dim _thunit As Single = (_wthunit / 9)

            ' Column 0 fills the space to the left of HeaderPanel, so columns 1 to 9 line up under
            ' the panel.
            .Columns(0).Width = HeaderPanel.Left
            For _i As Integer = 1 To 9
                .Columns(_i).Width = CInt(_thunit)
            Next

            ButtonsLayout.Left = HeaderPanel.Left
            ButtonsLayout.Width = HeaderPanel.Width

        End With

    End Sub

    ''' <summary>
    ''' Loads one record by id, points both category selectors at its q value and its last run time,
    ''' refreshes the header, then selects and scrolls to the matching row in FileListView.
    ''' </summary>
    Public Sub SelectEntryById(entryId As ULong)

        Dim _dt As DataTable
        Dim _dr As DataRow
        ' The id is appended to a stored query prefix, and "limit 1" keeps at most one row.
        _dt = Database.QueryTable(AppConfig.GetQueryByKey("c4541") & entryId & " limit 1;", "")
        If _dt.Rows.Count > 0 Then
            _dr = _dt.Rows(0)
            _budgetId = _dr.Item("q")
            MainForm.CategoryCombo.ComboBox.SelectedValue = _budgetId.ToString
            CurrencySource.SelectedValue = _budgetId.ToString
            ' Field i is converted to a date by DateHelper against a fixed base date.
            _lastRunTime = DateHelper.FromDayNumber(_dr.Item("i"), New Date(627453216000000000))

            _dr = Nothing
        End If

        ' screen
        UpdateHeader()

        ' focus
        With FileListView
            If .Items.Count > 0 Then
                For _i As Integer = 0 To .Items.Count - 1
                    ' Rows are matched by the text of their Tag against the id; the loop stops at
                    ' the first match, and no row is selected if none matches.
                    If .Items(_i).Tag.ToString = entryId.ToString Then
                        .Items(_i).Selected = True
                        .Items(_i).EnsureVisible()
                        Exit For
                    End If
                Next
            End If
        End With

    End Sub

    Public Sub RefreshCategoryBudget()
        ' spostato dalla comboperiodo

        Dim _def As Integer = SettingsStore.ReadValue("CatBudget" & CType(MainForm.CategoryCombo.ComboBox.SelectedItem, CategoryItem).c3999, "9999", AppSettings.UserSection, False)
        ' Debug.Print produces output only in debug builds.
        Debug.Print(CType(MainForm.CategoryCombo.ComboBox.SelectedItem, CategoryItem).c1375)

        ' definisce al più sottocategoria
        With CurrencySource
            ' The selected top-level category is the parent whose subcategories are bound below;
            ' its stored default defaults to "9999" when unset.
            _currentPage = CType(MainForm.CategoryCombo.ComboBox.SelectedItem, CategoryItem).c3999
            ' _isLoading is raised only while the data source and members are rebound, not while
            ' the saved value is selected.
            _isLoading = True
            .DataSource = New CategoryList(10, 17, _currentPage, True, True, True, False, False)
            .DisplayMember = "c1375"
            .ValueMember = "c3999"
            _isLoading = False
            Try
                .SelectedValue = _def.ToString
                ' Assigning a value that is not in the list leaves SelectedIndex at -1, so the
                ' last item is picked instead.
                If .SelectedIndex = -1 Then .SelectedIndex = .Items.Count - 1
            Catch ex As Exception
                ' The last item is the fallback when the stored value cannot be selected.
                .SelectedIndex = .Items.Count - 1
            End Try
        End With

    End Sub

    ''' <summary>
    ''' Writes one encrypted record holding the default payment methods. The user id comes first,
    ''' then for each method a ChrW(17)-separated index, the zero-digit text and its localized name,
    ''' with the English default used when no translation exists.
    ''' </summary>
    Private Sub ExportPaymentData()

        ' Manca inserimento delle categorie conto m(9,17)
        Dim _crypto As New EncryptionHelper

        ' The same timestamp serves as the record id, the encryption metadata and a hash input, so
        ' they stay consistent.
        Dim _id As ULong = Database.GetNowStamp()
        Dim _description As New List(Of String)
        Dim _def As New List(Of String)

        ' _def and _description are parallel lists: index 1 pairs "Cash" with key "w2760".
        _def.AddRange(New String() {"<N.S.>", "Cash", "Bank Transfer", "CC Visa", "CC Mastercard", "CC Amex", "CC Other", "Check", "Prepaid", "Bancomat"})
        _description.AddRange(New String() {"w2759", "w2760", "w2761", "w2762", "w2763", "w2764", "w2765", "w2766", "w2767", "w2768"})

        Dim _sb As New Text.StringBuilder

        _sb.Append(AppSettings.CurrentUserId.ToString)

        ' For entry 1 this appends separator, "1", separator, the zero-digit text, separator and
        ' the localized "Cash".
        For _i As Integer = 0 To _description.Count - 1
            _sb.Append(ChrW(17) & _i.ToString & ChrW(17) & AppConfig.DigitZeroText & ChrW(17) & Localization.GetText(_description(_i), _def(_i)))
        Next
        Dim _zero As Long = Database.GetTimestamp(0)
        Dim _b As String = _crypto.EncryptWithMetadata(_sb.ToString, _id, -1, Nothing)
        Dim _hash As String = Database.ComputeRecordHash(_id, _zero, _b, "", "", "", "", "")
        ' The hash covers the encrypted payload and is stored with it in column t, while 9 and 17
        ' set the record's p and q category values.
        Dim _sql As String = Database.BuildSaveSql("q=" & CByte(17) & ",b='" & _b & "',t='" & _hash & "', g=0", _id, 9, 0, _zero)
        Database.Execute(_sql, True, AppSettings.DatabasePath)

    End Sub

End Class
