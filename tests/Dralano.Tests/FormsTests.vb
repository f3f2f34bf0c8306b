Imports Xunit

<Collection("AppSettings")>
Public Class FormsTests
    ''' <summary>Each form of the organiser is made: its designer and its resources load.</summary>
    <Fact>
    Public Sub EveryFormConstructs()
        Dim failed As New List(Of String)
        Dim formTypes = GetType(MainForm).Assembly.GetTypes().Where(Function(t) t.IsSubclassOf(GetType(Form)) AndAlso Not t.IsAbstract).ToList()
        OnUiThread(Sub()
                       For Each formType In formTypes
                           Try
                               CType(Activator.CreateInstance(formType), Form).Dispose()
                           Catch ex As Exception
                               failed.Add(formType.Name & ": " & If(ex.InnerException, ex).ToString())
                           End Try
                       Next
                   End Sub)
        Assert.Empty(failed)
        Assert.Contains(GetType(CalendarForm), formTypes)
    End Sub
End Class
