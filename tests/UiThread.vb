''' <summary>
''' Runs test bodies on the one UI thread that all tests of a run share (Mono's Windows Forms keeps
''' to one); a failure on it fails the test. Compiled into both test projects.
''' </summary>
Friend Module UiThread
    Private ReadOnly Work As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private Worker As Threading.Thread

    Public Sub Run(ByVal body As Action)
        SyncLock Work
            If Worker Is Nothing Then
                Worker = New Threading.Thread(Sub()
                                                  For Each item In Work.GetConsumingEnumerable()
                                                      item()
                                                  Next
                                              End Sub) With {.IsBackground = True}
                Worker.SetApartmentState(Threading.ApartmentState.STA)
                Worker.Start()
            End If
        End SyncLock
        Dim failure As Exception = Nothing
        Using done As New Threading.ManualResetEventSlim()
            Work.Add(Sub()
                         Try
                             body()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.ToString())
    End Sub
End Module
