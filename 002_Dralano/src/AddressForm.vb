' Edits a postal address in a dialog, converting between the form's text boxes and one string
' whose fields are separated by Chr(31). Load splits the incoming string into the boxes and starts
' a one-shot timer. The timer's tick fills the country combo box, from a per-language file or a
' built-in list. It also fills a parallel list of layout strings and picks a default layout from
' the current culture's region. Every field edit rewrites the formatted box with a generic layout,
' and choosing a country rewrites it with that country's layout through FormatAddress. The OK
' handler packs the boxes back into the separated string for the caller to read.
Option Compare Text

Imports System.Globalization
Imports System.IO

''' <summary>
''' Set mg_sContent before the form loads and read it after OK; the layout list and the country
''' items exist only once LoadTimer has ticked.
''' </summary>
Public Class AddressForm

    ''' <summary>
    ''' The address record, read in Load, replaced by BuildContent on OK and left untouched on
    ''' Cancel. Fields are split on Chr(31); an empty or Nothing value means a blank address.
    ''' </summary>
    Public mg_sContent As String

    ''' <summary>
    ''' Layout string per country, index-aligned with CountryBox.Items; an empty entry means the
    ''' country has no layout of its own.
    ''' </summary>
    Private m_lCountry As New List(Of String)

    ''' <summary>
    ''' Region part of the current culture name, e.g. "AT" from "de-AT", used only to choose the
    ''' default layout while the list loads.
    ''' </summary>
    Private m_sLastCountrySet As String = ""
    ''' <summary>
    ''' Holds a layout string, not a country name: the third field of the last list line whose
    ''' region code matches m_sLastCountrySet, or "c p z" when none matches or the match is empty.
    ''' FormatAddress uses it for countries without a layout.
    ''' </summary>
    Private m_sEnglishCountryName As String = ""

    ''' <summary>
    ''' Sets each label caption to the text Localization returns for its key, passing the label's
    ''' current caption along with the key.
    ''' </summary>
    Private Sub ApplyTranslations()

        StreetLabel.Text = Localization.GetText("w0332", StreetLabel.Text)
        CityLabel.Text = Localization.GetText("w0333", CityLabel.Text)
        ZipLabel.Text = Localization.GetText("w0334", ZipLabel.Text)
        StateLabel.Text = Localization.GetText("w0335", StateLabel.Text)
        CountryLabel.Text = Localization.GetText("w0336", CountryLabel.Text)
        FormattedLabel.Text = Localization.GetText("w4241", FormattedLabel.Text)


    End Sub
    Private Sub frmDialogAddress_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        DateHelper.RoundCorners(Me, 20)
        ApplyTranslations()

        ' In Visual Basic, Nothing compares equal to "", so an unset mg_sContent also takes this
        ' branch.
        If mg_sContent = "" Then

            StreetBox.Text = "" ' street
            CityBox.Text = "" ' city
            ZipBox.Text = "" ' zip
            StateBox.Text = "" ' state/province
            CountryBox.Text = "" ' country
            ' Cleared last for the same reason as in the other branch: the earlier box assignments
            ' can fire AddressField_TextChanged, which overwrites FormattedBox.
            FormattedBox.Text = "" ' formatted

        Else

            ' Split replaces this eight-slot array with one sized by the content, so the reads
            ' below need at least eight fields (index 7) or they throw. Positions read: 1
            ' formatted, 2 street, 3 city, 5 state, 6 zip, 7 country; 0 and 4 are not read.
            Dim adress(8) As String
            adress = mg_sContent.Split(Chr(31))

            StreetBox.Text = adress(2) ' street
            CityBox.Text = adress(3) ' city
            ZipBox.Text = adress(6) ' zip
            StateBox.Text = adress(5) ' state/province
            CountryBox.Text = adress(7) ' country
            ' Assigned after the other boxes because each of their assignments fires
            ' AddressField_TextChanged, which overwrites FormattedBox; setting it earlier would
            ' lose the stored formatted text.
            FormattedBox.Text = adress(1) ' formatted

        End If

        ' The country list and initial focus are handled in LoadTimer_Tick, which runs after Load
        ' has returned.
        LoadTimer.Start()

    End Sub

    ''' <summary>
    ''' Runs once per Start because the timer is stopped first. Fills CountryBox and m_lCountry from
    ''' int\&lt;two-letter language&gt;.txt beside the executable, falling back to int\en.txt. It
    ''' falls back to the built-in list on any exception while reading or parsing.
    ''' </summary>
    Private Sub LoadTimer_Tick(sender As Object, e As EventArgs) Handles LoadTimer.Tick

        LoadTimer.Stop()

        ' Only an empty combo box is filled, so entries are never appended onto existing items.
        If CountryBox.Items.Count = 0 Then

            m_sLastCountrySet = GetCultureRegion()
            Dim asParts() As String = Nothing

            ' Keeps the executable path up to and including its last backslash: for
            ' C:\App\prog.exe, InStrRev gives 7 and Substring(0, 7) is C:\App\.
            Dim sAppDir As String = System.Windows.Forms.Application.ExecutablePath.Substring(0, InStrRev(System.Windows.Forms.Application.ExecutablePath, "\"))
            ' The file is chosen by the first two characters of AppSettings.Language; this Substring
            ' runs outside the Try and throws if it is shorter than two.
            Dim sFormatFile As String = sAppDir & "int\" & AppSettings.Language.Substring(0, 2) & ".txt"

            ' A missing language file falls back to English; if en.txt is missing too,
            ' ReadAllLines throws inside the Try and the built-in list is used.
            If Not File.Exists(sFormatFile) Then
                sFormatFile = sAppDir & "int\en.txt"
            End If

            Try

                ' Each line is name|region code|layout; a line ending in "|" yields an empty
                ' layout as its third field.
                For Each sLine As String In File.ReadAllLines(sFormatFile)

                    asParts = sLine.Split("|")

                    ' m_lCountry and CountryBox.Items are appended in the same step, so
                    ' m_lCountry(i) is the layout of item i, which FormatAddress reads by
                    ' SelectedIndex. A line with fewer than three "|" fields throws here before
                    ' either add, so they stay aligned; the catch then discards the entries already
                    ' read and loads the built-in list.
                    m_lCountry.Add(asParts(2))
                    CountryBox.Items.Add(asParts(0))

                    ' Option Compare Text makes this comparison case-insensitive. Each match
                    ' overwrites the previous one, so with region PT the built-in list gives
                    ' Azores "", then Madeira "", then Portugal "z c", and "z c" is kept.
                    If asParts(1) = m_sLastCountrySet Then
                        m_sEnglishCountryName = asParts(2)
                    End If

                Next

            Catch ex As Exception

                m_lCountry.Clear()
                CountryBox.Items.Clear()
                ' The default layout is reset as well, so one found in the partly read file does
                ' not outlive its discarded entries; only the built-in list decides it.
                m_sEnglishCountryName = ""

                ' Same name|region|layout format as the file. An empty third field stores "" in
                ' m_lCountry, so FormatAddress uses m_sEnglishCountryName for that country. Layout
                ' characters other than the tokens, such as spaces, commas, hyphens and
                ' parentheses, are copied into the address unchanged.
                Dim asDefaultCountries() As String = {"Albania|AL|",
                                                      "Algeria|DZ|",
                                                      "Andorra|AD|",
                                                      "Angola|AO|",
                                                      "Argentina|AR|z, c",
                                                      "Armenia|AM|",
                                                      "Aruba|AW|",
                                                      "Australia|AU|c p z",
                                                      "Austria|AT|z c",
                                                      "Azerbaijan|AZ|",
                                                      "Azores|PT|",
                                                      "Bahamas|BS|",
                                                      "Bahrain|BH|",
                                                      "Bangladesh|BD|c-z",
                                                      "Barbados|BB|",
                                                      "Belarus|BY|z, c$p",
                                                      "Belgium|BE|z c",
                                                      "Belize|BZ|",
                                                      "Benin|BJ|",
                                                      "Bermuda|BM|",
                                                      "Bhutan|BT|",
                                                      "Bolivia|BO|",
                                                      "Bosna-Herzegovina|BA|",
                                                      "Botswana|BW|",
                                                      "Brazil|BR|c p$z",
                                                      "Brunei Darussalam|BN|",
                                                      "Bulgaria|BG|",
                                                      "Burkina FASO|BF|",
                                                      "Burundi|BI|",
                                                      "Cambodia|KH|",
                                                      "Cameroon|CM|",
                                                      "Canada|CA|c(p) z",
                                                      "Cape Verde|CV|",
                                                      "Cayman Islands|KY|",
                                                      "Cntl African Republic|CF|",
                                                      "Chad|TS|",
                                                      "Chile|CL|z$c",
                                                      "China|CN|C z$p c",
                                                      "Columbia|CO|",
                                                      "Democratic Republic of Congo|ZR|",
                                                      "Republic of the Congo (Brazaville)|CG|",
                                                      "Corsica|FR|",
                                                      "Costa Rica|CR|",
                                                      "Cote d'Ivoire (Ivory Coast)|CI|",
                                                      "Croatia|HR|z c",
                                                      "Cyprus|CY|",
                                                      "Czech Republic|CZ|z c",
                                                      "Denmark|DK|z c",
                                                      "Djibouti|DJ|",
                                                      "Dominican Republic|DO|",
                                                      "Ecuador|EC|",
                                                      "Egypt|EG|",
                                                      "El Salvador|SV|",
                                                      "Equatorial Guinea|GQ|",
                                                      "Eritrea|ER|",
                                                      "Estonia|EE|z c",
                                                      "Ethiopia|ET|",
                                                      "Faroe Islands|DK|",
                                                      "Fiji|FJ|",
                                                      "Finland|FI|z c",
                                                      "France|FR|z c",
                                                      "French Guiana|GF|",
                                                      "French Polynesia (Tahitti)|PF|",
                                                      "Gabon|GA|",
                                                      "Georgia, Republic of|GE|",
                                                      "Germany|DE|z c",
                                                      "Ghana|GH|",
                                                      "Great Britain|GB|c$z",
                                                      "Greece|GR|z c",
                                                      "Grenada|GD|",
                                                      "Guadeloupe|GP|",
                                                      "Guatemala|GT|",
                                                      "Guinea|GN|",
                                                      "Guinea-Bissau|GW|",
                                                      "Guyana|GY|",
                                                      "Haiti|HT|",
                                                      "Honduras|HN|",
                                                      "Hong Kong|HK|",
                                                      "Hungary|HU|c$z",
                                                      "Iceland|IS|z c",
                                                      "India|IN|c-z$p",
                                                      "Indonesia|ID|c z$p",
                                                      "Iran|IR|c$s$p$z",
                                                      "Iraq|IQ|c$p$p$C",
                                                      "Ireland (Eire)|IE|s$c$z",
                                                      "Israel|IL|s$c z",
                                                      "Italy|IT|z c p",
                                                      "Jamaica|JM|",
                                                      "Japan|JP|c$z",
                                                      "Jordan|JO|",
                                                      "Kazakhstan|KG|",
                                                      "Kenya|KE|",
                                                      "South Korea, Republic of|KR|",
                                                      "Kuwait|KW|",
                                                      "Kyrgyzstan|KG|",
                                                      "Laos|LA|",
                                                      "Latvia|c1294|c$p$z",
                                                      "Lesotho|LS|",
                                                      "Liberia|LR|",
                                                      "Liechtenstein|LI|z c",
                                                      "Lithuania|LT|",
                                                      "Luxembourg|LU|z c",
                                                      "Macao|MO|",
                                                      "Macedonia, Republic of|MK|",
                                                      "Madagascar|MG|",
                                                      "Madeira Islands|PT|",
                                                      "Malawi|MW|",
                                                      "Malaysia|MY|z c$p",
                                                      "Maldives|MV|",
                                                      "Mali|ML|",
                                                      "Malta|MT|",
                                                      "Martinique|MQ|",
                                                      "Mauritania|MR|",
                                                      "Mauritius|MU|",
                                                      "Mexico|MX|z c, p",
                                                      "Moldova|MD|",
                                                      "Mongolia|MN|",
                                                      "Morocco|MA|",
                                                      "Mozambique|MZ|",
                                                      "Namibia|NA|",
                                                      "Nauru|NR|",
                                                      "Nepal|NP|",
                                                      "Netherlands (Holland)|NL|",
                                                      "Netherlands Antilles|AN|z c",
                                                      "New Caledonia|NC|",
                                                      "New Zealand|NZ|c z",
                                                      "Nicaragua|NI|",
                                                      "Niger|NE|",
                                                      "Nigeria|NG|",
                                                      "Norway|NO|z c",
                                                      "Oman|OM|c",
                                                      "Pakistan|PK|c$z$p",
                                                      "Panama|PA|",
                                                      "Papua New Guinea|PG|",
                                                      "Paraguay|PY|",
                                                      "Peru|PE|cz",
                                                      "Phillipines|PH|",
                                                      "Poland|PL|z c",
                                                      "Portugal|PT|z c",
                                                      "Qatar|QA|c",
                                                      "Romania|RO|c z",
                                                      "Russia (Russia Federation)|RU|c$p$z",
                                                      "Rwanda|RW|",
                                                      "St. Christopher (St. Kitts) and Nevis|KN|",
                                                      "St. Lucia|LC|",
                                                      "St. Vincent and the Grenadines|VC|",
                                                      "Saudi Arabia|SA|",
                                                      "Senegal|SN|",
                                                      "Serbia Montenegro (Yugoslavia)|YU|z c",
                                                      "Seychelles|SC|",
                                                      "Sierra Leone|SL|",
                                                      "Singapore|SG|cz",
                                                      "Slovak Republic (Slovakia)|SK|z c",
                                                      "Slovenia|SI|z c",
                                                      "Solomon Islands|SB|",
                                                      "Somalia|SO|",
                                                      "South Africa|ZA|",
                                                      "Spain|ES|z c",
                                                      "Sri Lanka|LK|c$z",
                                                      "Sudan|SD|",
                                                      "Swaziland|SZ|",
                                                      "Sweden|SE|z c",
                                                      "Switzerland|CH|z c",
                                                      "Syrian Arab Republic|SY|",
                                                      "Taiwan|TW|c z",
                                                      "Tajikistan|TJ|",
                                                      "Tanzania|TZ|",
                                                      "Thailand|TH|c$z",
                                                      "Togo|TG|",
                                                      "Trinidad & Tobago|TT|",
                                                      "Tunisia|TN|",
                                                      "Turkey|TR|z c p",
                                                      "Turkmenistan|TM|",
                                                      "Uganda|UG|",
                                                      "Ukraine|UA|c$p$z",
                                                      "United Arab Emirates|AE|",
                                                      "United Kingdom|UK|c$z",
                                                      "United States of America|US|c p z",
                                                      "Uruguay|UY|",
                                                      "Vanuatu|VU|",
                                                      "Venezuela|VE|",
                                                      "Vietnam|VN|",
                                                      "Western Samoa|WS|",
                                                      "Yemen|YE|"}

                ' Parsed exactly like the file lines, with the same index alignment and the same
                ' last-match rule for the default layout.
                For Each sLine As String In asDefaultCountries

                    asParts = sLine.Split("|")

                    m_lCountry.Add(asParts(2))
                    CountryBox.Items.Add(asParts(0))

                    If asParts(1) = m_sLastCountrySet Then
                        m_sEnglishCountryName = asParts(2)
                    End If

                Next

            End Try

            ' No matching region, or a match with an empty layout, leaves the default as city,
            ' state and zip on one line.
            If m_sEnglishCountryName = "" Then
                m_sEnglishCountryName = "c p z"
            End If

        End If

        ' Focus is set after Load has returned. A zero selection length leaves any loaded street
        ' text unselected.
        StreetBox.Focus()
        StreetBox.SelectionLength = 0


    End Sub

    ''' <summary>
    ''' Any edit to the five fields rewrites FormattedBox in a fixed layout: street; zip, city and
    ''' state; country, one per line, as typed. E.g. "Main St 1", "1010", "Wien", no state and
    ''' "Austria" give "Main St 1" / "1010 Wien " / "Austria". A country layout from FormatAddress
    ''' lasts only until the next field edit, as do edits typed into FormattedBox. FormattedBox is
    ''' not among the handled controls, so its own changes do not loop back here.
    ''' </summary>
    Private Sub AddressField_TextChanged(sender As Object, e As EventArgs) Handles StreetBox.TextChanged, CityBox.TextChanged, ZipBox.TextChanged, StateBox.TextChanged, CountryBox.TextChanged

        ' always generating default fields

        FormattedBox.Text = StreetBox.Text & vbNewLine & ZipBox.Text & " " & CityBox.Text & " " & StateBox.Text & vbNewLine & CountryBox.Text

    End Sub

    ''' <summary>
    ''' Recomputes the address for the selected country. Under Option Compare Text the &lt;&gt;
    ''' check ignores case, so a result differing from the box only in letter case is not written.
    ''' </summary>
    Private Sub CountryBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CountryBox.SelectedIndexChanged

        Dim sFormattedAddress As String = FormatAddress()

        If sFormattedAddress <> FormattedBox.Text Then
            FormattedBox.Text = sFormattedAddress
        End If

    End Sub

    ''' <summary>
    ''' Returns the culture name from its fourth character on, e.g. "AT" for "de-AT"; a name shorter
    ''' than three characters makes Substring throw.
    ''' </summary>
    Private Function GetCultureRegion() As String
        ' AT
        Dim sCulture As String = CultureInfo.CurrentCulture.ToString

        Return sCulture.Substring(3)

    End Function

    ''' <summary>
    ''' Returns the first two characters of the culture name, e.g. "de" for "de-AT"; a name shorter
    ''' than two characters throws.
    ''' </summary>
    Private Function GetCultureLanguage() As String
        ' de
        Dim sCulture As String = CultureInfo.CurrentCulture.ToString

        Return sCulture.Substring(0, 2)


    End Function

    ''' <summary>
    ''' Builds the address text: street on the first line, then the selected country's layout with
    ''' the values filled in, or one city/state/zip line when nothing is selected. The layout is
    ''' read from m_lCountry at SelectedIndex, relying on the two lists staying aligned, and falls
    ''' back to m_sEnglishCountryName when the stored layout is empty.
    ''' </summary>
    Private Function FormatAddress() As String

        ' generating formatted adresses

        Dim sResult As String = StreetBox.Text & vbNewLine


        Dim sFormat As String = ""
        If CountryBox.SelectedIndex > -1 Then
            sFormat = m_lCountry(CountryBox.SelectedIndex)
        End If
        If sFormat = "" Then
            sFormat = m_sEnglishCountryName
        End If

        If CountryBox.SelectedIndex > -1 AndAlso sFormat <> "" Then

            '' Using private character representation
            ' c = city
            ' z = zip
            ' p = state / province
            ' $ = insert line feed
            ' extend list for other characters, if necessary

            sFormat = sFormat.Replace("c", "[c]")
            ' Every marker is bracketed before any value is inserted; a bracketed marker contains
            ' only its own letter, so later wrapping steps cannot hit earlier ones. String.Replace
            ' is case-sensitive regardless of Option Compare Text, so "c" and "C" stay distinct.
            sFormat = sFormat.Replace("z", "[z]")
            sFormat = sFormat.Replace("p", "[p]")
            ' "C" stands for the selected country's name, inserted below only when the layout uses
            ' it.
            sFormat = sFormat.Replace("C", "[C]")

            ' Values are uppercased, so a lowercase marker such as "[z]" cannot appear inside an
            ' inserted value and be replaced by a later step. Example, "c p z": "[c] [p] [z]"
            ' becomes "DENVER CO 80202".
            sFormat = sFormat.Replace("[c]", CityBox.Text.ToUpper)
            sFormat = sFormat.Replace("[z]", ZipBox.Text.ToUpper)
            sFormat = sFormat.Replace("[p]", StateBox.Text.ToUpper)

            ' Example, China "C z$p c" with zip 100000 and city and province Beijing: "[C]
            ' 100000$BEIJING BEIJING" becomes "CHINA 100000" and, after the $ step, a second line
            ' "BEIJING BEIJING"; the final country line is then skipped.
            If sFormat.Contains("[C]") Then
                sFormat = sFormat.Replace("[C]", CountryBox.SelectedItem.ToString.ToUpper)
            End If

            ' Line breaks are placed last, e.g. Great Britain "c$z" puts "LONDON" and "SW1A 1AA"
            ' on separate lines. Other layout characters stay literal: Canada "c(p) z" gives
            ' "OTTAWA(ON) K1A 0B1".
            sFormat = sFormat.Replace("$", vbNewLine)

            ' de-reference tokens from language independent string
            sResult = sResult & sFormat

        Else


            ' With no country selected, city, state and zip go on one line in that order,
            ' separated by single spaces even when a field is empty, e.g. "PARIS  75001" with no
            ' state.
            sResult = sResult & CityBox.Text.ToUpper & " " & StateBox.Text.ToUpper & " " & ZipBox.Text.ToUpper


        End If

        ' The uppercased country goes on its own last line unless the selected entry's stored
        ' layout contains "C"; with no selection no country line is added.
        If CountryBox.SelectedIndex > -1 AndAlso Not m_lCountry(CountryBox.SelectedIndex).Contains("C") Then
            sResult = sResult & vbNewLine & CountryBox.SelectedItem.ToString.ToUpper
        Else
            ' do not double
        End If

        Return sResult


    End Function

    ''' <summary>
    ''' Leaves mg_sContent as it was loaded, so the caller reads back the original record.
    ''' </summary>
    Private Sub CancelButton_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
    End Sub

    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click

        ' Overwrites the caller-visible record with the current box contents.
        mg_sContent = BuildContent()

    End Sub

    ''' <summary>
    ''' Packs the boxes as seven fields, each followed by Chr(31): formatted, street, city, an empty
    ''' field, state, zip and country. Because of the trailing separator, splitting the result on
    ''' Chr(31) yields eight elements, the last one empty.
    ''' </summary>
    Private Function BuildContent() As String

        Dim s As String = ""

        s = FormattedBox.Text & Chr(31) ' formatted
        s = s & StreetBox.Text & Chr(31) ' street
        s = s & CityBox.Text & Chr(31) ' city
        ' Empty field at position 3, so state, zip and country land at positions 4, 5 and 6.
        s = s & Chr(31)
        s = s & StateBox.Text & Chr(31)   'state/province
        s = s & ZipBox.Text & Chr(31)  ' zip
        s = s & CountryBox.Text & Chr(31)

        ' When every box is empty the string is seven separators, equal to StrDup(7, Chr(31)), and
        ' becomes "" so Load later takes its blank-address branch; any non-empty box keeps the
        ' full string.
        If s = StrDup(s.Length, Chr(31)) Then s = ""

        Return s

    End Function

End Class
