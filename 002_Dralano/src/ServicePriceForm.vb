' Lets the user browse, add, edit and soft-delete service name/price records held encrypted in
' table tt, using a borderless, draggable window. The load handler fills ServiceListView once, and
' selecting a row copies its name, price and key into the text boxes and recordId. SetMode
' switches the panels between browsing (0), a row selected (1) and editing (2). The
' suppressSelection flag must be set around every programmatic selection clear so the selection
' handler does not reset the mode in the middle of an operation. Option Compare Text makes the
' string comparisons here case-insensitive.
Option Compare Text
Option Explicit On
''' <summary>
''' Services
''' </summary>
Public Class ServicePriceForm

    ''' <summary>
    ''' Key of the row being shown or edited; 0 means the next save inserts a new record, and
    ''' AddButton_Click sets it to 0 for that reason.
    ''' </summary>
    Private recordId As Long = 0     ' id of the record
    ''' <summary>
    ''' Last accepted price text, which PriceTextBox_TextChanged restores when the user types
    ''' something non-numeric.
    ''' </summary>
    Private lastPrice As String = "0"      ' price as string
    Private suppressSelection As Boolean = False  ' suppresses selection handling

    ''' <summary>
    ''' Moves the window by how far the cursor travelled since the previous move event, while the
    ''' left button is held. For example, if the cursor goes from (100,100) to (105,98), the form
    ''' shifts by (+5,-2). The Static position is updated on every move, even without a button held,
    ''' so a drag never starts with a jump.
    ''' </summary>
    Private Sub DragForm(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove, HeaderPanel.MouseMove, ConfirmPanel.MouseMove, DetailsPanel.MouseMove, FooterPanel.MouseMove, TitleLabel.MouseMove, ActionPanel.MouseMove
        Static lastMousePosition As Point

        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Location = Me.Location + Windows.Forms.Control.MousePosition - lastMousePosition
        End If
        lastMousePosition = Windows.Forms.Control.MousePosition
    End Sub

    Private Sub ApplyTranslations()
        HintToolTip.SetToolTip(ConfirmButton, Localization.GetText(19, ""))
        HintToolTip.SetToolTip(CancelButton, Localization.GetText(20, ""))

        HintToolTip.SetToolTip(AddButton, Localization.GetText(4, ""))
        HintToolTip.SetToolTip(EditButton, Localization.GetText(5, ""))
        HintToolTip.SetToolTip(BackButton, Localization.GetText(426, ""))

        ' Labels pass their designer text as the fallback, while tooltips fall back to an empty
        ' string.
        TitleLabel.Text = Localization.GetText(4506, TitleLabel.Text)
        NameLabel.Text = Localization.GetText(4516, NameLabel.Text)
        PriceLabel.Text = Localization.GetText(4515, PriceLabel.Text)
    End Sub

    ''' <summary>
    ''' Receive focus
    ''' </summary>
    Private Sub ServicePriceForm_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' While editing (the confirm panel is visible), focus returning to the form must not
        ' discard the user's input.
        If ConfirmPanel.Visible Then Exit Sub
        ' The flag stops SelectedIndexChanged from reacting to the clear, and the reset to mode 0
        ' is done explicitly below.
        suppressSelection = True
        ServiceListView.SelectedItems.Clear()
        suppressSelection = False
        NameTextBox.Text = ""
        PriceTextBox.Text = Format(0, "0.00")
        SetMode(0)
    End Sub
    ''' <summary>
    ''' Load Form - Load ListView
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub ServicePriceForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DateHelper.RoundCorners(Me, 20)
        ServiceListView.HeaderStyle = Windows.Forms.ColumnHeaderStyle.None
        ServiceListView.Columns(1).TextAlign = HorizontalAlignment.Right
        ServiceListView.FullRowSelect = True
        ApplyTranslations()

        With ServiceListView
            ' The first column takes the remaining width minus a 24-pixel margin. For example, a
            ' width of 300 and a price column of 80 give 196.
            Dim w As Integer = .Width - 24
            .Columns(0).Width = w - .Columns(1).Width
        End With

        ' Records are read only while the list is empty, so reloading the form does not duplicate
        ' rows.
        If ServiceListView.Items.Count = 0 Then
            Dim dt As DataTable = Database.QueryTable(AppConfig.GetQueryByKey("c4571"), AppSettings.DatabasePath)

            Dim itm As ListViewItem
            Dim itms() As String
            Dim c As ULong

            ServiceListView.SuspendLayout()

            itms = Nothing
            c = 0

            For Each dr As DataRow In dt.Rows
                ' Column a is the record key; it is also passed to the decryption and stored in
                ' the item's Tag.
                c = dr("a")
                Dim cl As New EncryptionHelper
                Dim s As String = cl.DecryptWithMetadata(dr("b").ToString, 37, c)
                If s = "" Then Continue For
                ' The decrypted payload is "name" + ChrW(31) + "price", the same layout
                ' ConfirmButton_Click writes. Payloads that are empty or have no separator are
                ' skipped.
                itms = Split(s, ChrW(31))
                If itms.Count <= 1 Then Continue For
                itm = ServiceListView.Items.Add(itms(0))
                Try
                    ' A price that cannot be converted to Decimal still shows the row, with an
                    ' empty price cell.
                    itm.SubItems.Add(Format(CDec(itms(1)), "0.00"))
                Catch ex As Exception
                    itm.SubItems.Add("")
                End Try
                itm.Tag = c.ToString
            Next

            ServiceListView.Sort()
            ServiceListView.ResumeLayout()
        End If
    End Sub
    Private Sub SetMode(mode As Integer)
        ServiceListView.Enabled = Not (mode = 2)

        AddButton.Visible = Not (mode = 2)

        ActionPanel.Visible = (mode = 1)
        DetailsPanel.Visible = (mode = 2) Or (ServiceListView.SelectedIndices.Count > 0)
        NameTextBox.ReadOnly = Not (mode = 2)
        PriceTextBox.ReadOnly = Not (mode = 2)

        ConfirmPanel.Visible = (mode = 2)

        BackButton.Visible = Not (mode = 2)
    End Sub

    ''' <summary>
    ''' Form Close
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub BackButton_Click(sender As Object, e As EventArgs) Handles BackButton.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel editing
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub CancelButton_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
        SetMode(1)
    End Sub

    ''' <summary>
    ''' Save item Button
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub ConfirmButton_Click(sender As Object, e As EventArgs) Handles ConfirmButton.Click
        ' A record is new only when recordId is 0, which is the state AddButton_Click leaves.
        Dim newRec As Boolean = (recordId = 0)
        Dim s As String

        ' Some checks
        If NameTextBox.Text = "" Then
            s = Localization.GetText("w4566", "")
            MessageBox.Show(s)
            Exit Sub
        End If

        If (PriceTextBox.Text = "") OrElse (Not IsNumeric(PriceTextBox.Text)) Then
            s = Localization.GetText("w4567", "")
            MessageBox.Show(s)
            Exit Sub
        End If


        ' Rejects a name already used by another row. Finding the record's own name is allowed, so
        ' renaming nothing or changing only the price passes the check.
        Dim itm As ListViewItem = If(ServiceListView.Items.Count = 0, Nothing, ServiceListView.FindItemWithText(NameTextBox.Text, False, 0, False))
        If Not (itm Is Nothing) Then
            If recordId <> CType(itm.Tag, ULong) Then
                s = Localization.GetText("w4568", "")
                MessageBox.Show(s)
                Exit Sub
            End If
        End If

        Dim ai32 As Long = Database.GetTimestamp(0)
        ' A new record's key comes from GetNowStamp before encryption, because the key is passed
        ' into both the encryption and the hash.
        If newRec Then recordId = Database.GetNowStamp()

        Dim p As String = NameTextBox.Text & ChrW(31) & PriceTextBox.Text
        Dim cl As New EncryptionHelper
        p = cl.EncryptWithMetadata(p, recordId, -1, Nothing)

        Dim t As String = Database.ComputeRecordHash(recordId, ai32, p, "", "", "", "", "")
        Dim sql As String = ""
        ' For a new record, the insert from query c4566 and the update are sent together in one
        ' Execute call, so the row is created and filled in the same call.
        If newRec Then sql = AppConfig.GetQueryByKey("c4566") & recordId.ToString & "," & ai32.ToString & "," & 33 & ");"
        sql &= "update tt set e=" & ai32.ToString & ",b='" & p & "',t='" & t & "' where a=" & recordId.ToString & ";"
        Database.Execute(sql, True, AppSettings.DatabasePath)

        If Not newRec Then
            ' With no selected row, such as after the form was reactivated during editing, the
            ' list item is found by comparing each Tag with recordId. If no item matches, a new
            ' item is added instead.
            If ServiceListView.SelectedIndices.Count = 0 Then
                itm = Nothing
                For n As Integer = 0 To ServiceListView.Items.Count - 1
                    If recordId = CType(ServiceListView.Items(n).Tag, ULong) Then
                        itm = ServiceListView.Items(n)
                        Exit For
                    End If
                Next
                If itm Is Nothing Then
                    newRec = True
                Else
                    itm.Text = NameTextBox.Text
                    itm.SubItems(1).Text = Format(CDec(PriceTextBox.Text), "0.00")
                End If
            Else
                If ServiceListView.SelectedIndices.Count > 0 Then
                    itm = ServiceListView.Items.Item(ServiceListView.SelectedIndices(0))
                    itm.Text = NameTextBox.Text
                    itm.SubItems(1).Text = Format(CDec(PriceTextBox.Text), "0.00")
                End If
            End If
        End If
        If newRec Then
            itm = ServiceListView.Items.Add(NameTextBox.Text)
            itm.SubItems.Add(Format(CDec(PriceTextBox.Text), "0.00"))
            itm.Tag = recordId.ToString
        End If
        itm.EnsureVisible()
        ' Clearing the selection under suppression leaves recordId and the text boxes as they are,
        ' and the form returns to mode 1.
        suppressSelection = True
        ServiceListView.SelectedItems.Clear()
        suppressSelection = False

        SetMode(1)
    End Sub
    Private Sub ServiceListView_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ServiceListView.SelectedIndexChanged

        ' Programmatic clears set this flag so they do not trigger SetMode(0).
        If suppressSelection Then Exit Sub

        If ServiceListView.SelectedIndices.Count = 0 Then
            SetMode(0)
            Exit Sub
        End If
        Debug.Print("SIC2")
        Dim itm As ListViewItem
        itm = ServiceListView.SelectedItems(0)
        ' Tag holds the key as a string, and CType parses it back into a number.
        recordId = CType(itm.Tag, ULong)
        NameTextBox.Text = itm.Text
        PriceTextBox.Text = itm.SubItems(1).Text
        lastPrice = PriceTextBox.Text

        SetMode(1)
    End Sub

    ''' <summary>
    ''' Add Botton new item
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub AddButton_Click(sender As Object, e As EventArgs) Handles AddButton.Click

        suppressSelection = True
        ServiceListView.SelectedItems.Clear()
        suppressSelection = False
        NameTextBox.Text = ""
        PriceTextBox.Text = "0"
        lastPrice = "0"

        recordId = 0

        SetMode(2)

        ' The fields are cleared and recordId is 0, so the save that follows inserts a new row.
        NameTextBox.Focus()

    End Sub

    ''' <summary>
    ''' Change to edit mode
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub EditButton_Click(sender As Object, e As EventArgs) Handles EditButton.Click
        ' recordId and the fields are left as the last selection set them, so saving updates that
        ' record.
        SetMode(2)

        NameTextBox.Focus()
        NameTextBox.SelectionStart = NameTextBox.Text.Length
    End Sub

    ''' <summary>
    ''' remove item
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub DeleteButton_Click(sender As Object, e As EventArgs) Handles DeleteButton.Click

        If ServiceListView.SelectedIndices.Count = 0 Then
            SetMode(0)
            Exit Sub
        End If
        Dim idx As Integer = ServiceListView.SelectedIndices(0)

        Dim itm As ListViewItem = ServiceListView.SelectedItems(0)

        Dim k As ULong = CType(itm.Tag, ULong) ' Primary Key

        ' check if item is used 
        Dim s As String = "select a c2945 from tt where d=0 and p=37 and k=" & k.ToString & " limit 1;"
        Dim dt = Database.QueryTable(s, AppSettings.DatabasePath)
        If dt.Rows.Count > 0 Then
            s = Localization.GetText("w4569", "")
            MessageBox.Show(s)
            Exit Sub
        End If

        s = Localization.GetText("w4562", "")
        If MessageBox.Show(s, Application.ProductName, MessageBoxButtons.OKCancel) = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        ' Soft delete: the row is flagged d=1 and stamped, not removed from the table.
        s = "update tt set d=1,e=" & Database.GetTimestamp(0).ToString & " where a=" & k.ToString & ";"
        Database.Execute(s, True, AppSettings.DatabasePath)
        ServiceListView.Items.Remove(itm)
        NameTextBox.Text = ""
        PriceTextBox.Text = ""
        ' Selects the row that moved into the deleted slot, or the new last row. For example,
        ' deleting index 1 of 5 selects the new index 1, and deleting index 4 of 5 selects index
        ' 3. The selection event then refills the fields and sets mode 1.
        Select Case ServiceListView.Items.Count
            Case 0

            Case Is > idx
                ServiceListView.Items(idx).Selected = True
            Case Else
                ServiceListView.Items(ServiceListView.Items.Count - 1).Selected = True
        End Select
        If ServiceListView.SelectedIndices.Count = 0 Then SetMode(0)
    End Sub


    ''' <summary>
    ''' Empty text is allowed so the user can clear the box before typing a new price.
    ''' </summary>
    Private Sub PriceTextBox_TextChanged(sender As Object, e As EventArgs) Handles PriceTextBox.TextChanged
        '' Price
        If Not IsNumeric(PriceTextBox.Text) And (Not PriceTextBox.Text = "") Then
            PriceTextBox.Text = Format(lastPrice, "0.00")
        End If
    End Sub


    Private Sub ServiceListView_DoubleClick(sender As Object, e As EventArgs) Handles ServiceListView.DoubleClick
        Debug.Print("DC")
        ' The arguments are passed as Nothing because EditButton_Click does not use them.
        Call EditButton_Click(Nothing, Nothing)
    End Sub
End Class
