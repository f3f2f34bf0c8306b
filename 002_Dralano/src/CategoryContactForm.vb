' Lets the user pick one contact, optionally narrowed to a category, and hands the pick back
' through SelectedContact. Each change of category queries the database, decrypts every row's
' title and rebuilds the contacts dictionary that ContactBox is bound to. Each change of contact
' selection copies the chosen pair into SelectedContact. Both buttons only hide the form, so the
' caller keeps the instance and reads SelectedContact afterwards.
Option Compare Text

Imports System.Windows.Forms

Public Class CategoryContactForm
    ''' <summary>
    ''' Category id as text: "0" means contacts without a category, while "9999" and "9998" add no
    ''' filter at all.
    ''' </summary>
    Private selectedCategory As String = "0"
    ''' <summary>
    ''' Contact id to display name; key 0 with an empty name is always added first to give a blank
    ''' choice.
    ''' </summary>
    Private contacts As New Dictionary(Of ULong, String)
    ''' <summary>
    ''' Результат: Ид, Имя
    ''' </summary>
    Public SelectedContact As New KeyValuePair(Of ULong, String)(0, "")


    Private Sub CategoryContactForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CategoryLabel.Text = Localization.GetText("w0024", "")

        '   Это будет "Все" - 9999
        selectedCategory = SettingsStore.ReadValue("CatContacts", "9999", AppSettings.UserSection, False)

        With CategoryBox
            .DataSource = New CategoryList(10, 11, -1, True, True, True, False, False)
            .DisplayMember = "c1375"
            .ValueMember = "c3999"
        End With
    End Sub

    Private Sub CategoryContactForm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' With no item selected, ContactBox_SelectedIndexChanged sets SelectedContact to the
        ' default pair with key 0.
        ContactBox.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Заполнить список Контактов согласно выбранной Категории
    ''' </summary>
    Private Sub CategoryBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CategoryBox.SelectedIndexChanged
        selectedCategory = CategoryBox.SelectedValue.ToString
        ' Any non-numeric value falls back to "9999", the show-all case.
        If Not IsNumeric(selectedCategory) Then
            selectedCategory = "9999"
        End If

        ContactBox.ValueMember = "Key"
        ContactBox.DisplayMember = "Value"

        contacts.Clear()
        contacts.Add(0, "")

        Dim sqlw As String = ""
        If selectedCategory = "0" Then
            sqlw = " and (s='' or s is null or s='0')"
        ElseIf selectedCategory = "9999" OrElse selectedCategory = "9998" Then
            sqlw = ""
        Else
            ' Spaces around s make instr match only a whole space-separated id: with s = "3 12",
            ' category "1" finds no " 1 " in " 3 12 ", but "12" does.
            sqlw = " and instr(' '||s||' ',' " & selectedCategory & " ')"
        End If
        If selectedCategory = "9999" Then
            selectedCategory = "0"
        End If

        Dim rawi() As String = Nothing
        Dim uli As ULong = 0
        Dim rawd As String = ""
        Dim sz As String = "0"
        ' The stored query text is followed directly by "0", so it must end where a value can be
        ' appended.
        Dim sqlc As String = AppConfig.GetQueryByKey("c4529") & sz & " and p=11" & sqlw & ";"

        Dim dy As DataTable = Database.QueryTable(sqlc, "")

        For Each dw As DataRow In dy.Rows
            uli = dw("a")
            rawd = CipherHelper.DecryptTitle(uli, 11, dw("f"), 1, -1, False, False)

            If Len(rawd) > 0 Then
                ' Fields are separated by Chr(17); only the first becomes the shown name.
                rawi = Split(rawd, Chr(17))
                ' Add throws on a repeated id, including 0, which the blank entry already holds.
                contacts.Add(uli, rawi(0))
            End If
        Next
        dy = Nothing


        If contacts.Count > 0 Then
            ' A BindingSource over the dictionary yields KeyValuePair items, which the Key/Value
            ' members and the CType in ContactBox_SelectedIndexChanged rely on.
            ContactBox.DataSource = New BindingSource(contacts, Nothing)
            ContactBox.ValueMember = "Key"
            ContactBox.DisplayMember = "Value"
        End If
        ' Index 0 is the blank entry, so every category change resets SelectedContact to (0, "").
        ContactBox.SelectedIndex = 0

    End Sub

    Private Sub CloseButton_Click(sender As Object, e As EventArgs) Handles CloseButton.Click
        ' Hiding keeps SelectedContact as it is; cancelling does not clear it.
        Me.Hide()
    End Sub

    Private Sub ConfirmButton_Click(sender As Object, e As EventArgs) Handles ConfirmButton.Click
        Diagnostics.Debug.Print(Me.SelectedContact.Key.ToString & ":" & Me.SelectedContact.Value)
        Me.Hide()
    End Sub

    Private Sub ContactBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ContactBox.SelectedIndexChanged
        Me.SelectedContact = CType(ContactBox.SelectedItem, KeyValuePair(Of ULong, String))
    End Sub

End Class
