' Builds and manages editable rows inside a FlowLayoutPanel, plus a list item type and a ListView
' column comparer. Each row is a Panel holding a combo box, then either a text box or a date
' picker with a check box, then small edit, move-up and delete buttons. AddRow numbers a new row
' one above the highest existing suffix, builds it through CreateRowPanel, fills the combo and
' restores any saved value. SerializeRows walks the rows in display order and joins them back into
' a ChrW(17)-separated string of ChrW(31)-separated fields. Child controls are found by name
' prefix plus the row's shared number, so creation, the click handlers and serialization all
' depend on that naming scheme. Option Compare Text makes every "=" and "<>" string test here
' case-insensitive, including the panel-name checks.
Option Compare Text

Public Class RowLayout
    Public Class RowBuilder
        Private Property IsCompact As Boolean
        ''' <summary>
        ''' Set by AddRow on every call and read by CreateRowPanel, so rows must be built through
        ''' AddRow for these flags to match the target panel.
        ''' </summary>
        Private Property IsAddressList As Boolean
        Private Property IsServiceList As Boolean

        ''' <summary>
        ''' Returns the new row number, or -1 when a row is refused. Options are ChrW(31)-separated:
        ''' an entry starting with "*" is added without the star, and any other entry is recased, so
        ''' "fOO BAR" becomes "Foo bar". Empty entries are skipped.
        ''' </summary>
        Public Function AddRow(ByRef flowPanel As FlowLayoutPanel, options As String, Optional value As String = "",
                              Optional imageList As ImageList = Nothing) As Integer

            ' These flags must be set before CreateRowPanel runs, because it reads them to choose
            ' the row's height, controls and widths.
            IsAddressList = flowPanel.Name = "A01_0"
            IsServiceList = flowPanel.Name = "A01_1" ''denumirea lucrarilor(servicii)

            Dim index As Integer = 0
            Dim newIndex As Integer = -1
            ' With rows named A10_0 and A10_3 the maximum is 3, so the new row is 4. An empty
            ' panel gives -1 + 1 = 0.
            newIndex = GetMaxIndex(flowPanel) + 1

            ' A new row is refused while any row on this panel has an empty text box. Service rows
            ' have no text box, so they never block.
            For Each Ctl As Control In flowPanel.Controls
                If TypeOf Ctl Is Panel Then
                    For Each ctl2 As Control In Ctl.Controls
                        If TypeOf ctl2 Is TextBox Then
                            If ctl2.Text = "" Then
                                Return -1
                            End If
                        End If
                    Next
                End If
            Next

            Dim rowPanel As Panel = CreateRowPanel(newIndex, "", imageList)
            ' CreateRowPanel left Tag as "", so the raw saved value is stored here for later use.
            rowPanel.Tag = value
            Dim sOperatori() As String = Split(options, ChrW(31), , vbTextCompare)
            Dim combo As ComboBox = DirectCast(rowPanel.Controls("A13_" & newIndex), ComboBox)
            For i As Integer = 0 To sOperatori.Length - 1
                If sOperatori(i).Length > 0 Then
                    If sOperatori(i).Substring(0, 1) = "*" Then
                        combo.Items.Add(sOperatori(i).Substring(1))
                    Else
                        combo.Items.Add(sOperatori(i).Substring(0, 1).ToUpper & sOperatori(i).Substring(1).ToLower)
                    End If
                End If
            Next
            ' Field layout depends on the panel. For A01_4, field 0 is the empty leading field
            ' that SerializeRows writes, so the combo and text come from fields 1 and 2. For A01_5
            ' and other non-service panels they come from fields 0 and 1. Service rows hold the
            ' combo, a date, a check flag and a tag.
            If value <> "" Then
                ' Any failure, such as too few fields or an unparsable date, is swallowed. The row
                ' is then still added with whatever was filled in before the error.
                Try
                    Dim parts() As String
                    parts = Split(value, ChrW(31), , vbTextCompare)
                    If flowPanel.Name = "A01_4" Then 'Text liber
                        combo.Text = parts(1)
                        DirectCast(rowPanel.Controls("A12_" & newIndex), TextBox).Text = parts(2)
                    ElseIf flowPanel.Name = "A01_5" Then 'paragraf
                        combo.Text = parts(0)
                        DirectCast(rowPanel.Controls("A12_" & newIndex), TextBox).Text = parts(1)
                    Else
                        combo.Text = parts(0)
                        If IsServiceList Then ''denumirea lucrarilor(servicii)
                            Dim mTMP As DateTimePicker = DirectCast(rowPanel.Controls("A11_" & newIndex), DateTimePicker)
                            ' CDate parses using the current culture. SerializeRows writes this
                            ' field as year-month-day.
                            mTMP.Value = CDate(parts(1))
                            mTMP.Tag = AppConfig.DigitZeroText
                            Dim cb1 As CheckBox = DirectCast(rowPanel.Controls("A15_" & newIndex), CheckBox)
                            cb1.Checked = False
                            cb1.Tag = AppConfig.DigitZeroText
                            ' A value with only the combo and the date keeps the unchecked box and
                            ' DigitZeroText tags set just above.
                            If parts.Length > 2 Then
                                If parts(2) = "" Then
                                    parts(2) = AppConfig.DigitZeroText
                                End If
                                ' An empty flag counts as DigitZeroText. Any other text checks the
                                ' box.
                                cb1.Checked = parts(2) <> AppConfig.DigitZeroText
                                ' The fourth field is stored on both tags. SerializeRows writes
                                ' back only the date picker's tag.
                                cb1.Tag = parts(3)
                                mTMP.Tag = parts(3)
                            End If
                        Else
                            DirectCast(rowPanel.Controls("A12_" & newIndex), TextBox).Text = parts(1)
                        End If
                    End If
                Catch ex As Exception

                End Try
            Else
                Try
                    ' Selects the first option. If the combo is empty this throws, and the error
                    ' is ignored.
                    combo.SelectedIndex = 0
                Catch ex As Exception

                End Try
            End If
            ' Setting the flow break makes each row start on its own line in the flow panel.
            flowPanel.SetFlowBreak(rowPanel, True)
            flowPanel.Controls.Add(rowPanel)
            flowPanel.ScrollControlIntoView(rowPanel)

            ' A new address row opens the dialog at once. On OK the text box (the row's second
            ' child) shows the content up to its first ChrW(31), so "X"&ChrW(31)&"Y" shows "X".
            ' The Tag becomes the combo text, ChrW(31), then the full content. On cancel the text
            ' stays empty, so the check above refuses further rows until this one is filled.
            If IsAddressList And value = "" Then
                Dim dialog As AddressForm = My.Forms.AddressForm
                dialog.mg_sContent = ""
                dialog.ShowDialog()
                If dialog.DialogResult = Windows.Forms.DialogResult.OK Then
                    rowPanel.Controls(1).Text = dialog.mg_sContent.Substring(0, InStr(dialog.mg_sContent, ChrW(31), vbTextCompare) - 1)
                    rowPanel.Tag = rowPanel.Controls(0).Text & ChrW(31) & dialog.mg_sContent
                End If

                dialog.Close()
                dialog = Nothing
            End If

            Return newIndex
        End Function


        ''' <summary>
        ''' Lays controls out left to right, with leftPos as the running x position; the panel width
        ''' is the final leftPos. The combo is always child 0 and the text box or date picker is
        ''' child 1, which the address code relies on.
        ''' </summary>
        Private Function CreateRowPanel(
         index As Integer,
         Optional value As String = "",
         Optional imageList As ImageList = Nothing) As Panel
            Dim leftPos As Integer = 1
            Dim rowHeight As Integer = 20
            Dim toolTip As New ToolTip

            If IsAddressList Then
                ' Address rows are 60 pixels high so their multiline read-only text box shows
                ' several lines. The panel is always rowHeight + 2 high.
                rowHeight = CInt(rowHeight * 3.0F)
            End If
            Dim rowPanel As New Panel, combo As New ComboBox
            ' Each row owns one ToolTip, released when the row panel is disposed, as
            ' DeleteButton_Click does.
            AddHandler rowPanel.Disposed, Sub() toolTip.Dispose()
            With rowPanel
                .Margin = New Padding(0)
                .Name = "A10_" & index
                .Tag = ""

            End With

            With combo
                .Name = "A13_" & index
                .ItemHeight = 18
                .DrawMode = DrawMode.OwnerDrawFixed
                .Margin = New Padding(1)
                .FlatStyle = FlatStyle.Popup
                .Font = New Font(.Font.Name, 8.0F)
                If IsServiceList Then ''denumirea lucrarilor(servicii)
                    .Width = 92
                Else
                    .Width = 110
                End If
                .Left = leftPos
                ' Starting at 1 with a 110-wide combo, leftPos becomes 112.
                leftPos += .Width + 1
            End With

            rowPanel.Controls.Add(combo)
            combo.DrawMode = DrawMode.Normal

            If IsServiceList Then ''denumirea lucrarilor(servicii)
                Dim datePicker As New DateTimePicker
                With datePicker
                    .Name = "A11_" & index
                    .Font = New System.Drawing.Font("Verdana", 7)
                    .Format = DateTimePickerFormat.[Short]
                    .Width = 90
                    .Left = leftPos
                    leftPos += .Width + 1
                End With
                rowPanel.Controls.Add(datePicker)
            Else
                Dim textBox As New TextBox
                With textBox
                    .Name = "A12_" & index
                    ' Worked width for an address row: 112 + 195 + 3 = 310, edit button to 329, up
                    ' to 346, delete to 363. That makes rowPanel.Width 363.
                    If IsCompact Or IsAddressList Then
                        .Width = 195
                    Else
                        .Width = 210
                    End If

                    If IsAddressList Then
                        .ReadOnly = True
                        .Multiline = True
                    Else
                        .Multiline = False
                    End If

                    .Font = New System.Drawing.Font("Arial", 8)
                    .Height = rowHeight
                    .Left = leftPos
                    leftPos += .Width + 3
                    .Dock = DockStyle.None
                End With
                rowPanel.Controls.Add(textBox)
            End If


            ' Only address rows get an edit button, since their text box is read-only and can only
            ' be changed through the dialog.
            If IsAddressList Then
                Dim editButton As New Button
                With editButton
                    .Name = "A17_" & index
                    AddHandler .Click, AddressOf EditButton_Click
                    .Width = 16
                    .Height = combo.Height - 1
                    .Top = combo.Top
                    .BackColor = Color.Transparent
                    .FlatStyle = FlatStyle.Flat
                    .FlatAppearance.BorderSize = 0
                    .Image = My.Resources.edit16
                    .Text = ""
                    .Left = leftPos
                    leftPos += .Width + 3
                End With
                rowPanel.Controls.Add(editButton)
                With toolTip
                    .ToolTipTitle = ""
                    .UseFading = True
                    .UseAnimation = False
                    .IsBalloon = True
                    .ShowAlways = True
                    .AutoPopDelay = 5000
                    .InitialDelay = 100
                    .ReshowDelay = 500
                    .IsBalloon = False
                    .SetToolTip(editButton, Localization.GetText("w0005", ""))
                End With
            End If


            If IsServiceList Then ''denumirea lucrarilor(servicii)
                Dim cb1 As New CheckBox
                With cb1
                    .Name = "A15_" & index
                    .Top = combo.Top
                    .BackColor = Color.Transparent
                    .Text = ""
                    .Width = 16
                    ' The check box is drawn 3 pixels right of leftPos, but leftPos advances only
                    ' by its width plus 1.
                    .Left = leftPos + 3
                    leftPos += .Width + 1
                End With
                rowPanel.Controls.Add(cb1)
                With toolTip
                    .ToolTipTitle = ""
                    .UseFading = True
                    .UseAnimation = False
                    .IsBalloon = True
                    .ShowAlways = True
                    .AutoPopDelay = 5000
                    .InitialDelay = 100
                    .ReshowDelay = 500
                    .IsBalloon = False
                    .SetToolTip(cb1, Localization.GetText("w0689", ""))
                End With
            End If
            ' Every row gets move-up and delete buttons. Their handlers find the row through the
            ' button's Parent.
            Dim upButton As New Button
            With upButton
                .Name = "A18_" & index
                AddHandler .Click, AddressOf MoveUpButton_Click
                .Width = 16
                .Height = combo.Height - 1
                .BackColor = Color.GhostWhite
                .FlatStyle = FlatStyle.Flat
                .Top = combo.Top
                .Image = My.Resources.up_icon
                .BackColor = Color.Transparent
                .FlatStyle = FlatStyle.Flat
                .FlatAppearance.BorderSize = 0
                .Left = leftPos
                leftPos += .Width + 1
            End With
            rowPanel.Controls.Add(upButton)
            With toolTip
                .ToolTipTitle = ""
                .UseFading = True
                .UseAnimation = False
                .IsBalloon = True
                .ShowAlways = True
                .AutoPopDelay = 5000
                .InitialDelay = 100
                .ReshowDelay = 500
                .IsBalloon = False
                .SetToolTip(upButton, Localization.GetText("w0682", ""))
            End With

            Dim deleteButton As New Button
            With deleteButton
                .Name = "A16_" & index
                AddHandler .Click, AddressOf DeleteButton_Click
                .Width = 16
                .Height = combo.Height - 1
                .Top = combo.Top
                .BackColor = Color.Transparent
                .FlatStyle = FlatStyle.Flat
                .FlatAppearance.BorderSize = 0
                .Image = My.Resources.garbage16
                .Text = ""
                .Left = leftPos
                leftPos += .Width + 1
            End With
            rowPanel.Controls.Add(deleteButton)

            With toolTip
                .ToolTipTitle = ""
                .UseFading = True
                .UseAnimation = False
                .IsBalloon = True
                .ShowAlways = True
                .AutoPopDelay = 5000
                .InitialDelay = 100
                .ReshowDelay = 500
                .IsBalloon = False
                .SetToolTip(deleteButton, Localization.GetText("w0022", ""))
            End With


            rowPanel.Height = rowHeight + 2
            rowPanel.BorderStyle = BorderStyle.None
            rowPanel.Width = leftPos
            rowPanel.Tag = value
            Return rowPanel
        End Function

        ''' <summary>
        ''' Reopens the address dialog with the row's whole Tag. On OK, the text box gets the new
        ''' content up to its first ChrW(31). The Tag is rebuilt as the old prefix followed by the
        ''' new content.
        ''' </summary>
        Private Sub EditButton_Click(ByVal sender As Object, ByVal e As EventArgs)
            Dim button As Button = DirectCast(sender, Button)

            Dim rowPanel As Panel = DirectCast(button.Parent, Panel)
            Dim flowPanel As FlowLayoutPanel

            flowPanel = DirectCast(rowPanel.Parent, FlowLayoutPanel)

            Dim dialog As AddressForm = My.Forms.AddressForm
            dialog.mg_sContent = rowPanel.Tag.ToString
            ' InStr is 1-based, so Substring(0, position) keeps everything up to and including the
            ' first ChrW(31). For "K"&ChrW(31)&"X" that is "K"&ChrW(31). With no separator, InStr
            ' gives 0 and the prefix is empty.
            Dim sValTMP As String = dialog.mg_sContent.Substring(0, InStr(dialog.mg_sContent, ChrW(31), vbTextCompare))
            dialog.ShowDialog()
            If dialog.DialogResult = Windows.Forms.DialogResult.OK Then
                rowPanel.Controls(1).Text = dialog.mg_sContent.Substring(0, InStr(dialog.mg_sContent, ChrW(31), vbTextCompare) - 1)
                rowPanel.Tag = sValTMP & dialog.mg_sContent
            End If
            dialog.Close()
            dialog = Nothing


        End Sub

        ''' <summary>
        ''' Swaps this row with the nearest earlier Panel in the flow panel's child order; the first
        ''' row has none, so nothing happens. With rows at indexes 0, 1 and 2, clicking row 2 moves
        ''' row 1 to index 2 and this row to index 1. Names keep their numbers, so order and numbers
        ''' diverge. SerializeRows follows the new order.
        ''' </summary>
        Private Sub MoveUpButton_Click(ByVal sender As Object, ByVal e As EventArgs)
            Dim button As Button = DirectCast(sender, Button)

            Dim rowPanel As Panel = DirectCast(button.Parent, Panel)
            Dim flowPanel As FlowLayoutPanel

            flowPanel = DirectCast(rowPanel.Parent, FlowLayoutPanel)

            'scoaterea
            Dim i1 As Integer = flowPanel.Controls.GetChildIndex(rowPanel)
            'urcarea
            For j As Integer = i1 - 1 To 0 Step -1

                If TypeOf flowPanel.Controls(j) Is Panel Then
                    flowPanel.Controls.SetChildIndex(flowPanel.Controls(j), i1)
                    flowPanel.Controls.SetChildIndex(rowPanel, j)
                    flowPanel.ScrollControlIntoView(rowPanel)
                    Exit For
                End If
            Next

        End Sub


        ''' <summary>
        ''' Deletes the row after confirmation. A service row asks only if its date is not today or
        ''' its combo text differs from the first option. Other rows ask only when their text box is
        ''' not empty. Choosing Cancel keeps the row.
        ''' </summary>
        Private Sub DeleteButton_Click(ByVal sender As Object, ByVal e As EventArgs)
            Dim button As Button = DirectCast(sender, Button)
            Dim rowPanel As Panel = DirectCast(button.Parent, Panel)
            ' InStrRev is 1-based, so Substring starts just after the last underscore: "A16_12"
            ' gives "12".
            Dim indexText As String = button.Name.Substring(InStrRev(button.Name, "_"))
            If rowPanel.Parent.Name = "A01_1" Then ''denumirea lucrarilor(servicii)
                Dim datePicker As DateTimePicker = DirectCast(rowPanel.Controls("A11_" & indexText), DateTimePicker)
                Dim combo As ComboBox = DirectCast(rowPanel.Controls("A13_" & indexText), ComboBox)
                If datePicker.Value.Date <> Date.Now.Date Or combo.Text <> If(combo.Items.Count > 0, combo.Items(0).ToString, "") Then
                    If MsgBox(Localization.GetText("w0006", ""), MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then Exit Sub
                End If
            Else
                Dim textBox As TextBox = DirectCast(rowPanel.Controls("A12_" & indexText), TextBox)
                If textBox.Text <> "" Then
                    If MsgBox(Localization.GetText("w0006", ""), MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then Exit Sub
                End If
            End If

            Dim flowPanel As FlowLayoutPanel
            flowPanel = DirectCast(rowPanel.Parent, FlowLayoutPanel)
            ' The flow break is cleared before removal. Disposing the row then also disposes its
            ' ToolTip through the handler added in CreateRowPanel.
            flowPanel.SetFlowBreak(rowPanel, False)
            flowPanel.Controls.Remove(rowPanel)
            rowPanel.Dispose()

        End Sub

        ''' <summary>
        ''' Reads the number after the last underscore of each Panel's name, converted implicitly to
        ''' Integer, and returns the largest, or -1 when there are no panels.
        ''' </summary>
        Private Function GetMaxIndex(flowPanel As FlowLayoutPanel) As Integer
            Dim maxIndex As Integer = -1
            Dim currentIndex As Integer = -1
            Dim panelName As String = ""
            For i = 0 To flowPanel.Controls.Count - 1
                If TypeOf flowPanel.Controls(i) Is Panel Then
                    panelName = flowPanel.Controls(i).Name
                    currentIndex = panelName.Substring(InStrRev(panelName, "_"))
                    If maxIndex < currentIndex Then
                        maxIndex = currentIndex
                    End If
                End If
            Next
            Return maxIndex
        End Function

        ''' <summary>
        ''' Each row is prefixed with ChrW(17), and the leading one is dropped at the end.
        ''' Non-service rows "Foo"/"a" and "Bar"/"b" give
        ''' "Foo"&amp;ChrW(31)&amp;"a"&amp;ChrW(17)&amp;"Bar"&amp;ChrW(31)&amp;"b". A non-service
        ''' row with empty text still adds a bare ChrW(17), producing an empty record.
        ''' </summary>
        Public Function SerializeRows(ByRef flowPanel As FlowLayoutPanel) As String
            Dim indexText As String = ""
            Dim panelName As String = "", result As String = ""
            Dim text As String = ""
            For Each Ctl As Control In flowPanel.Controls
                If TypeOf Ctl Is Panel Then
                    panelName = Ctl.Name
                    indexText = panelName.Substring(InStrRev(panelName, "_"))
                    result &= ChrW(17)
                    ' The extra leading ChrW(31) is why AddRow reads A01_4 fields from index 1.
                    If flowPanel.Name = "A01_4" Then ''text liber
                        result &= ChrW(31)
                    End If
                    If flowPanel.Name = "A01_1" Then ''denumirea lucrarilor(servicii)
                        result &= DirectCast(Ctl.Controls("A13_" & indexText), ComboBox).Text
                        Dim datePicker As DateTimePicker = DirectCast(Ctl.Controls("A11_" & indexText), DateTimePicker)
                        Dim selectedDate As Date = datePicker.Value.Date
                        Dim cb1 As CheckBox = DirectCast(Ctl.Controls("A15_" & indexText), CheckBox)
                        Dim v0 As String = IIf(cb1.Checked, AppConfig.DigitOneText, AppConfig.DigitZeroText)
                        ' The date is written as unpadded year, month and day numbers joined by
                        ' hyphens. Then come the check flag and the date picker's tag, which is
                        ' the field order AddRow reads back.
                        result &= ChrW(31) & selectedDate.Year & "-" & selectedDate.Month & "-" & selectedDate.Day & ChrW(31) & v0 & ChrW(31) & CStr(datePicker.Tag)
                    Else
                        text = DirectCast(Ctl.Controls("A12_" & indexText), TextBox).Text
                        If text <> "" Then
                            result &= DirectCast(Ctl.Controls("A13_" & indexText), ComboBox).Text
                            result &= ChrW(31) & text
                        End If
                    End If
                End If

            Next

            ' An empty panel returns "". Otherwise only the first ChrW(17) is removed.
            If result <> "" Then
                result = result.Substring(1)
            End If
            Return result
        End Function

    End Class

End Class

''' <summary>
''' ToString returns DisplayMember, so list controls display that text while ValueMember carries an
''' integer alongside it.
''' </summary>
Public Class CheckBoxCustomerItem
    Public Property DisplayMember() As String
    Public Property ValueMember() As Integer

    Public Overrides Function ToString() As String
        Return DisplayMember
    End Function
End Class

Class ListViewItemComparer
    Implements IComparer

    ''' <summary>
    ''' col is the sub-item index compared. colsort 1 sorts ascending and any other value sorts
    ''' descending.
    ''' </summary>
    Private col As Integer = 0
    Private colsort As Integer = 0
    ' Constructors.
    Public Sub New()
        col = 0
        colsort = 0
    End Sub
    Public Sub New(column As Integer, sort As Integer)
        col = column
        colsort = sort
    End Sub

    ''' <summary>
    ''' Compares a column as dates when both texts are dates, otherwise as decimals when both are
    ''' numeric, otherwise as strings with String.Compare. Descending order swaps the arguments
    ''' rather than negating the result. A mixed pair, such as a date and plain text, falls through
    ''' to the later checks.
    ''' </summary>
    Public Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare
        Try
            ' And evaluates both sides, so both texts are always checked.
            If IsDate(DirectCast(x, ListViewItem).SubItems(col).Text) And IsDate(DirectCast(y, ListViewItem).SubItems(col).Text) Then
                If colsort = 1 Then
                    Return Date.Compare(Date.Parse(DirectCast(x, ListViewItem).SubItems(col).Text), Date.Parse((DirectCast(y, ListViewItem).SubItems(col).Text)))
                Else
                    Return Date.Compare(Date.Parse(DirectCast(y, ListViewItem).SubItems(col).Text), Date.Parse((DirectCast(x, ListViewItem).SubItems(col).Text)))
                End If
            End If
            If IsNumeric(DirectCast(x, ListViewItem).SubItems(col).Text) And IsNumeric(DirectCast(y, ListViewItem).SubItems(col).Text) Then
                If colsort = 1 Then
                    Return CDec(DirectCast(x, ListViewItem).SubItems(col).Text).CompareTo(CDec(DirectCast(y, ListViewItem).SubItems(col).Text))
                Else
                    Return CDec(DirectCast(y, ListViewItem).SubItems(col).Text).CompareTo(CDec(DirectCast(x, ListViewItem).SubItems(col).Text))
                End If
            Else
                If colsort = 1 Then
                    Return [String].Compare(DirectCast(x, ListViewItem).SubItems(col).Text, DirectCast(y, ListViewItem).SubItems(col).Text)
                Else
                    Return [String].Compare(DirectCast(y, ListViewItem).SubItems(col).Text, DirectCast(x, ListViewItem).SubItems(col).Text)
                End If

            End If
        Catch ex As Exception
            ' Any error, such as a column index beyond an item's sub-items, makes x sort before y.
            Return -1
        End Try
    End Function

End Class
