Imports Xunit

Public Class FormsTests
    ''' <summary>Each form of the reminder is made (MainForm as the program makes it): its designer and resources load.</summary>
    <Fact>
    Public Sub EveryFormConstructs()
        Dim made As New List(Of String)
        UiThread.Run(Sub()
                       For Each formType In GetType(MainForm).Assembly.GetTypes().Where(Function(t) t.IsSubclassOf(GetType(Form))).OrderBy(Function(t) t.Name)
                           Dim form As Form = If(formType Is GetType(MainForm), StartReminder(NewDatabase()), CType(Activator.CreateInstance(formType), Form))
                           made.Add(formType.Name)
                           form.Dispose()
                       Next
                   End Sub)
        Assert.Equal({"MainForm", "ReminderForm", "SettingsForm"}, made)
    End Sub
End Class
