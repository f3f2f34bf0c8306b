''' <summary>
''' The start screen, view code 0: shown while no module view is open (MainForm.ShowOverview).
''' </summary>
Public Class OverviewForm

    Private Sub OverviewForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TitleLabel.Text = AppConfig.AppTitle
    End Sub

End Class
