' Stand-in for the vendor backend (licence, account, cloud sync and backup) that the organiser
' reaches at AppConfig key 308 (My.Settings.backend_url points it here). The requests are
' encrypted with the vendor's public key, so no stand-in can answer yes: every request gets the
' reply its caller reads as a refusal. No key is made and no check is passed.
' Usage: mono Backend.exe [port]   (default 18091; listens on 127.0.0.1 only)
Module Backend
    ' The plan choices the licence window reads: radio inputs rdo00-rdo04, each with its plan code as value.
    Const Page As String = "<html><body><p>Licences are not sold through this local stand-in of the vendor server.</p><form>" &
        "<p><input type=""radio"" name=""plan"" id=""rdo00"" value=""5""> Plan 5: 12 months</p>" &
        "<p><input type=""radio"" name=""plan"" id=""rdo01"" value=""6""> Plan 6: 12 months</p>" &
        "<p><input type=""radio"" name=""plan"" id=""rdo02"" value=""8""> Plan 8: 3 months</p>" &
        "<p><input type=""radio"" name=""plan"" id=""rdo03"" value=""9""> Plan 9: 3 months</p>" &
        "<p><input type=""radio"" name=""plan"" id=""rdo04"" value=""7""> Plan 7</p></form></body></html>"

    Sub Main(args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 18091)
        Dim listener As New Net.HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("Backend stand-in listening on http://127.0.0.1:" & port & "/")
        Do
            Dim context As Net.HttpListenerContext = listener.GetContext()
            Try
                context.Request.InputStream.CopyTo(IO.Stream.Null)
                Dim path As String = context.Request.Url.AbsolutePath.TrimEnd("/"c).ToLowerInvariant()
                Dim body As Byte() = Text.Encoding.UTF8.GetBytes(Refusal(path))
                context.Response.ContentType = If(path = "/complg", "text/html", "text/plain") & "; charset=utf-8"
                context.Response.OutputStream.Write(body, 0, body.Length)
                context.Response.Close()
            Catch ex As Exception
                Console.Error.WriteLine(ex.Message)
            End Try
        Loop
    End Sub

    ''' <summary>Never "1" to /zzget nor a reply starting "88@": those make the client overwrite its database.</summary>
    Function Refusal(path As String) As String
        Select Case path
            Case "/getexpdt", "/startsync" : Return "None"
            Case "/zzget", "/zzset", "/ott" : Return "0"
            Case "/complg" : Return Page
            Case Else : Return "xxx"
        End Select
    End Function
End Module
