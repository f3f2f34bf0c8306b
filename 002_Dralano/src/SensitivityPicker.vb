''' <summary>
''' Lets the user pick one of four sensitivity radio buttons and reports the choice as an index from
''' 0 to 3. On load it sets localized tooltips and label text, checks the radio for g_iDefault and
''' then lays out the row. UpdateLayout hides, narrows or moves the radios based on AppSettings
''' values. It measures spacing from the current gap between the first two radios.
''' </summary>
Public Class SensitivityPicker

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()

    End Sub


    ''' <summary>
    ''' Index passed to SelectOption on load, so it must be set before the control loads and must
    ''' lie between 0 and 3.
    ''' </summary>
    Public g_iDefault As Integer = 0
    Private isSelecting As Boolean = False

    Private Sub SensitivityPicker_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        isSelecting = True
        Me.HelpTips.SetToolTip(EyeRadio, Localization.GetText(4845, ""))
        Me.HelpTips.SetToolTip(CrossedEyeRadio, Localization.GetText(4846, ""))
        Me.HelpTips.SetToolTip(CrownRadio, Localization.GetText(4847, ""))
        Me.HelpTips.SetToolTip(UsersRadio, Localization.GetText(4848, ""))
        SensitivityLabel.Text = Localization.GetText(4865, Me.SensitivityLabel.Text)
        Me.HelpTips.SetToolTip(SensitivityLabel, Localization.GetText(4866, ""))
        Me.SelectOption(Me.g_iDefault)
        Me.UpdateLayout()
    End Sub

    ''' <summary>
    ''' Finds the radio by its control name in Me.Controls, so the radios must be direct children of
    ''' this control; an index outside 0 to 3 throws an IndexOutOfRangeException.
    ''' </summary>
    Sub SelectOption(Optional index As Integer = 0)
        isSelecting = True
        Dim a() As String = {"EyeRadio", "CrossedEyeRadio", "CrownRadio", "UsersRadio"}
        CType(Me.Controls.Item(a(index)), RadioButton).Checked = True
        isSelecting = False
    End Sub
    ''' <summary>
    ''' Maps back in the same order as SelectOption; when Eye, CrossedEye and Users are all
    ''' unchecked, including when nothing is checked, it returns 2.
    ''' </summary>
    Function GetSelectedIndex() As Integer
        GetSelectedIndex = 0
        If EyeRadio.Checked Then
            GetSelectedIndex = 0
        ElseIf CrossedEyeRadio.Checked Then
            GetSelectedIndex = 1
        ElseIf UsersRadio.Checked Then
            GetSelectedIndex = 3
        Else
            GetSelectedIndex = 2
        End If
    End Function
    Public Sub UpdateLayout()
        ' Spacing is taken from the radios' current positions before any of them move, e.g. Eye at
        ' 100 and CrossedEye at 130 give 30.
        Dim spacing As Integer = CrossedEyeRadio.Left - EyeRadio.Left
        If AppSettings.c1855 Then
            Me.Visible = False
        ElseIf AppSettings.c0624 = 13 Then
            Me.Visible = False
            Me.Width = 0
        ElseIf AppSettings.IsLoggedIn = True Then
            Select Case AppSettings.c0624
                Case 16
                    ' With that spacing, CrossedEye moves to 100, Crown to 130 and Users to 160,
                    ' and the width becomes 190, filling the slot of the hidden Eye radio.
                    CrossedEyeRadio.Left = EyeRadio.Left
                    CrownRadio.Left = CrossedEyeRadio.Left + spacing
                    UsersRadio.Left = CrossedEyeRadio.Left + (spacing * 2)
                    EyeRadio.Visible = False
                    Me.Width = CrossedEyeRadio.Left + (spacing * 3)
                Case Else
                    EyeRadio.Visible = True
                    CrossedEyeRadio.Visible = True
                    CrownRadio.Visible = AppSettings.c1869
                    UsersRadio.Visible = AppSettings.c1869
                    If AppSettings.c1869 = False Then
                        ' The width is computed from EyeRadio.Left before EyeRadio is moved to the
                        ' label's right edge below.
                        Me.Width = EyeRadio.Left + spacing + CrossedEyeRadio.Width
                    Else
                        Me.Width = EyeRadio.Left + (spacing * 4)
                    End If
                    EyeRadio.Left = SensitivityLabel.Width
                    CrossedEyeRadio.Left = EyeRadio.Left + spacing
                    CrownRadio.Left = EyeRadio.Left + (spacing * 2)
                    UsersRadio.Left = EyeRadio.Left + (spacing * 3)
            End Select
        Else
            Select Case AppSettings.c0624
                Case 16
                    Me.Visible = False
                    Me.Width = 0
                Case 70
                    EyeRadio.Visible = False
                    CrossedEyeRadio.Visible = False
                    ' Only Crown and Users stay visible, so they shift to the left edge with one
                    ' spacing between them.
                    CrownRadio.Left = 0
                    UsersRadio.Left = spacing
                    Me.Width = CrownRadio.Width + spacing
                Case Else
                    CrownRadio.Visible = AppSettings.c1869
                    UsersRadio.Visible = AppSettings.c1869
                    If AppSettings.c1869 = False Then
                        Me.Width = EyeRadio.Left + spacing + CrossedEyeRadio.Width
                    Else
                        Me.Width = EyeRadio.Left + (spacing * 3) + CrossedEyeRadio.Width
                    End If
            End Select
        End If
    End Sub
End Class
