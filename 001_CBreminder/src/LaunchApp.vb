''' <summary>
''' Entry point that starts the application's message loop with the main form.
''' </summary>
Public Module LaunchApp

    Public Sub Main()
        Application.Run(New MainForm())
    End Sub

End Module
