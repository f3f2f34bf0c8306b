Imports System.ComponentModel
Public NotInheritable Class AboutBox

    Private Sub AboutBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Set the title of the form.
        Dim CUC = "Dralano ®"
        Me.Text = String.Format("About {0}", CUC)

        ' Initialize all of the text displayed on the About Box.
        Me.ProductNameLabel.Text = My.Application.Info.ProductName
        Me.VersionLabel.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
        Me.CopyrightLabel.Text = My.Application.Info.Copyright
        Me.CompanyLabel.Text = My.Application.Info.CompanyName
        Dim s1 = ""
        ' With c3440 empty, the description holds only the three localized lines, after a leading
        ' blank line.
        If AppSettings.c3440.Length > 0 Then
            ' Only the first 40 characters are shown, so a non-empty c3440 must hold at least 40.
            s1 = vbNewLine & "DB-ID:   " & AppSettings.c3440.Substring(0, 40)
            s1 &= vbNewLine & Localization.GetText _
                ("w4030", "License") & ": " & CipherHelper.GetLicenseId(AppSettings.GetLicenseKey)
            s1 &= vbNewLine & Localization.GetText("w4873", "Valid until") & ": " & CStr(AppSettings.ExpiryDate.Date)
        End If
        Dim s2 = vbNewLine & vbNewLine & Localization.GetText _
    ("w4870", "Encrypted vault and organizer for your personal data.")
        s2 &= vbNewLine & Localization.GetText _
    ("w4871", "All your personal data is kept inaccessible to unauthorized persons.")
        s2 &= vbNewLine & Localization.GetText _
    ("w4872", "Absolute privacy guaranteed.")
        Me.DescriptionBox.Text = s1 & s2

        DateHelper _
   .RoundCorners(Me, 15)

    End Sub

    Private Sub CloseButton_Click(sender As Object, e As EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

End Class
