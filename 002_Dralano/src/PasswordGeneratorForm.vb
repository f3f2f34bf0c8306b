''' <summary>
''' Builds a random password from a fixed set of letters, digits and symbols and offers it to the
''' caller through the clipboard and the dialog result. For each character, a fresh cryptographic
''' seed from SecureRandomSource seeds a System.Random that picks one character, and the pick is
''' redrawn until it falls in a category whose checkbox is ticked. The borderless form can be
''' dragged with the left mouse button. CharacterCounter tallies how often each character of one
''' string occurs in another.
''' </summary>
Public Class PasswordGeneratorForm
    Private buffer() As Byte
    Private counter As Integer
    Private allowedChars As String
    Dim randomSource As New SecureRandomSource
    Dim charCounter As New CharacterCounter
    Private lastMousePosition As Point

    Private Sub Form_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Moves the form by the cursor's travel since the previous move event, e.g. last
            ' (100,100) and now (105,98) shifts the form by (5,-2).
            Me.Location += CType(Control.MousePosition - CType(lastMousePosition, Size), Size)
        End If
        lastMousePosition = Control.MousePosition
    End Sub

    Sub New()

        InitializeComponent()

        ' The set has 73 characters (26+26+10+7+4), and each symbol's code lies in one of the
        ' special ranges tested below, so every character belongs to exactly one category.
        allowedChars = "ABCDEFGHIJKLMNOPQRSTUVWXYZ" &
            "abcdefghijklmnopqrstuvwxyz" &
            "0123456789" &
            "!@#$%&*" & "()[]"


    End Sub

    Private Sub CreateButton_Click(sender As Object, e As EventArgs) Handles CreateButton.Click
        Dim strSign As Char
        Dim lLength As Integer
        lLength = Convert.ToInt32(nudLen.Value)

        Try
            ' conversion string in char array
            Dim delims() As Char = allowedChars.ToCharArray()

            If delims.Length < 1 Then
                MessageBox.Show(Localization.GetText("w4091", ""))
                Exit Sub
            End If

            ' Without at least one ticked category no character could set bAbort, and the While
            ' loop below would never end.
            If Not (UpperCaseCheck.Checked Or LowerCaseCheck.Checked Or NumericCheck.Checked Or SpecialCharsCheck.Checked) Then
                MessageBox.Show(Localization.GetText("w4091", ""))
                Exit Sub
            End If

            ' The message gets 8 and Integer.MaxValue as its lower and upper bounds.
            If lLength < 8 Then
                MessageBox.Show(String.Format(Localization.GetText("w4090", ""), 8, Integer.MaxValue))
                Exit Sub
            End If

            Dim strPW As New Text.StringBuilder()
            Dim bAbort As Boolean = False
            Dim k As Integer
            ' The For bounds are inclusive, so a length of 10 becomes 0 To 9, which yields 10
            ' characters.
            lLength = lLength - 1

            For i As Integer = 0 To lLength
                ' Picks are redrawn until a character's category is ticked; with only digits
                ' ticked, 10 of 73 picks pass, about 7.3 draws per character.
                While bAbort = False
                    ' Each draw seeds a new Random with four cryptographic bytes, then takes an
                    ' index in 0 to delims.Length - 1.
                    Dim seedVal As Integer = randomSource.NextRandomInt()
                    Dim rnd As Random = New Random(seedVal)
                    k = rnd.Next(delims.Length)
                    strSign = delims(k)


                    If Asc(strSign) >= 48 And Asc(strSign) <= 57 Then
                        'Numeric
                        If NumericCheck.Checked = True Then
                            bAbort = True
                        End If
                    ElseIf Asc(strSign) >= 65 And Asc(strSign) <= 90 Then
                        'Upper
                        If UpperCaseCheck.Checked = True Then
                            bAbort = True
                        End If
                    ElseIf Asc(strSign) >= 97 And Asc(strSign) <= 122 Then
                        'Lower
                        If LowerCaseCheck.Checked = True Then
                            bAbort = True
                        End If


                    ElseIf (Asc(strSign) >= 33 And Asc(strSign) <= 47) Or
                        (Asc(strSign) >= 58 And Asc(strSign) <= 64) Or
                        (Asc(strSign) >= 91 And Asc(strSign) <= 95) Or
                        (Asc(strSign) >= 123 And Asc(strSign) <= 126) Then
                        'Special
                        If SpecialCharsCheck.Checked = True Then
                            bAbort = True
                        End If
                    End If
                End While
                ' bAbort is always True once the While loop exits; resetting it starts the next
                ' character's search.
                If bAbort = True Then strPW.Append(strSign)
                bAbort = False
            Next
            PasswordBox.Text = strPW.ToString

        Catch ex As Exception
            MessageBox.Show(String.Format(Localization.GetText("w4092", ""), ex.Message.ToString))
        End Try

    End Sub

    Private Sub ApplyTexts()
        Me.Text = Localization.GetText("w4058", "")
        ' The window title and the create button share key w4058.
        CreateButton.Text = Localization.GetText("w4058", "")
        labLength.Text = Localization.GetText("w4059", "")
        UpperCaseCheck.Text = Localization.GetText("w4060", "")
        LowerCaseCheck.Text = Localization.GetText("w4061", "")
        NumericCheck.Text = Localization.GetText("w4062", "")
        SpecialCharsCheck.Text = Localization.GetText("w4063", "")
    End Sub

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.PasswordBox.Text = ""
        DateHelper.RoundCorners(Me, 20)

        ApplyTexts()
    End Sub

    Private Sub ConfirmButton_Click(sender As Object, e As EventArgs) Handles ConfirmButton.Click
        ' An empty box clears the clipboard and returns Cancel; otherwise the password is copied
        ' and OK is returned.
        If PasswordBox.Text.Length = 0 Then
            Clipboard.Clear()
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Else
            Clipboard.SetText(PasswordBox.Text)
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
        Me.Close()
    End Sub

    Private Sub CancelButton_Click(sender As Object, e As EventArgs) Handles CancelButton.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class

Public Class CharacterCounter
    ''' <summary>
    ''' Keys are the distinct characters of source, starting at 0, and only those are counted in
    ''' text; e.g. source "ab" and text "abca" gives a=2, b=1.
    ''' </summary>
    Public Shared Function CountCharacters(ByVal source As String, ByVal text As String) As Dictionary(Of Char, Integer)
        Dim counts As New Dictionary(Of Char, Integer)

        For Each ch As Char In source
            If Not counts.ContainsKey(ch) Then
                counts.Add(ch, 0)
            End If
        Next

        Dim i As Integer = 0

        For Each ch As Char In text
            If counts.TryGetValue(ch, i) Then
                ' i holds the current count from TryGetValue, so this stores that count plus one.
                counts(ch) = System.Threading.Interlocked.Increment(i)
            End If
        Next

        Return counts
    End Function
End Class
Public Class SecureRandomSource
    Function NextRandomInt() As Integer
        Dim bytes(3) As Byte

        Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider
            rng.GetBytes(bytes)
        End Using

        ' All four random bytes form the Integer, so the seed covers the full signed range,
        ' negatives included.
        Dim value As Integer = BitConverter.ToInt32(bytes, 0)
        Return value
    End Function
End Class
