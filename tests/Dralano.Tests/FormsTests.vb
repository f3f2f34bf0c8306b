Imports Xunit

''' <summary>
''' Shares the "AppSettings" collection with other classes that change global settings, so these
''' tests never run at the same time as they do.
''' </summary>
<Collection("AppSettings")>
Public Class FormsTests
    ''' <summary>Each form of the organiser is made: its designer and its resources load.</summary>
    <Fact>
    Public Sub EveryFormConstructs()
        Dim failed As New List(Of String)
        ' Reflection gathers every concrete Form subclass in the program's assembly, so a new form
        ' is covered without editing this test; abstract forms are skipped because
        ' Activator.CreateInstance cannot build them.
        Dim formTypes = GetType(MainForm).Assembly.GetTypes().Where(Function(t) t.IsSubclassOf(GetType(Form)) AndAlso Not t.IsAbstract).ToList()
        OnUiThread(Sub()
                       For Each formType In formTypes
                           Try
                               ' Each form is disposed as soon as it is built, so no window
                               ' outlives the loop.
                               CType(Activator.CreateInstance(formType), Form).Dispose()
                           Catch ex As Exception
                               ' Failures are collected rather than thrown, so one run reports
                               ' every broken form; the inner exception comes first because
                               ' Activator wraps constructor errors in a
                               ' TargetInvocationException.
                               failed.Add(formType.Name & ": " & If(ex.InnerException, ex).ToString())
                           End Try
                       Next
                   End Sub)
        Assert.Empty(failed)
        ' Without this check, a filter that found no forms would pass the empty-failures
        ' assertion.
        Assert.Contains(GetType(CalendarForm), formTypes)
    End Sub

    ''' <summary>A stored language the list lacks, with no English listed either: the first listed language is offered and confirmed.</summary>
    <Fact>
    Public Sub LanguageDialogConfirmsTheFirstListedLanguageWhenNeitherTheStoredOneNorEnglishIsListed()
        Dim settings = Global.Dralano.My.MySettings.Default
        ' The original values are kept so the Finally block can restore them for the other tests
        ' in the collection.
        Dim languages As String = settings.available_languages, language As String = AppSettings.Language
        Dim chosen As String = Nothing
        Try
            ' Neither listed entry is the stored fr-FR or an English one, so the dialog can only
            ' fall back to its first entry, de-DE.
            settings("available_languages") = "de-DE,Deutsch;it-IT,Italiano"
            AppSettings.Language = "fr-FR"
            OnUiThread(Sub()
                           Using dialog As New LanguageSelectionForm
                               dialog.Show()
                               dialog.ConfirmButton.PerformClick()
                               chosen = dialog.SelectedLanguage
                           End Using
                       End Sub)
        Finally
            settings("available_languages") = languages
            AppSettings.Language = language
        End Try
        Assert.Equal("de-DE", chosen)
    End Sub
End Class
