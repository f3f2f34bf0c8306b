' Stand-in for the exchange-rate sources the budget reads (AppConfig keys 310-312 and the ETH
' fallback in BudgetForm.Rates.vb; My.Settings.rates_url points them here): the ECB daily XML, the
' two plain-number answers (/tobtc, /toeth) and the JSON widget, served in the same formats from
' a data file the run provides (read again at each request; see rates.txt beside this file).
' Usage: mono Rates.exe [data file] [port]   (defaults rates.txt beside the exe, 18092; 127.0.0.1 only)
Module Rates
    Sub Main(args As String())
        Dim dataFile As String = If(args.Length > 0, args(0), IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rates.txt"))
        Dim port As Integer = If(args.Length > 1, CInt(args(1)), 18092)
        Dim listener As New Net.HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("Rates stand-in listening on http://127.0.0.1:" & port & "/ with " & dataFile)
        Do
            Dim context As Net.HttpListenerContext = listener.GetContext()
            Dim reply As String = Nothing
            Try
                reply = Answer(context.Request.Url.AbsolutePath, ReadData(dataFile))
            Catch ex As Exception
                Console.Error.WriteLine(ex.Message)
            End Try
            Try
                If reply Is Nothing Then
                    context.Response.StatusCode = 404
                Else
                    Dim body As Byte() = Text.Encoding.UTF8.GetBytes(reply)
                    context.Response.ContentType = "text/plain; charset=utf-8"
                    context.Response.OutputStream.Write(body, 0, body.Length)
                End If
                context.Response.Close()
            Catch ex As Exception
                Console.Error.WriteLine(ex.Message)
            End Try
        Loop
    End Sub

    ''' <summary>"KEY=value" lines in file order; "#" starts a comment.</summary>
    Function ReadData(dataFile As String) As List(Of KeyValuePair(Of String, String))
        Dim data As New List(Of KeyValuePair(Of String, String))
        For Each line As String In IO.File.ReadAllLines(dataFile)
            Dim parts As String() = line.Split("#"c)(0).Split("="c)
            If parts.Length = 2 Then data.Add(New KeyValuePair(Of String, String)(parts(0).Trim(), parts(1).Trim()))
        Next
        Return data
    End Function

    ''' <summary>The reply for a path, Nothing (404) when it is unknown or its value is not in the data.</summary>
    Function Answer(path As String, data As List(Of KeyValuePair(Of String, String))) As String
        Dim value = Function(key As String) data.FirstOrDefault(Function(p) p.Key = key).Value
        Select Case path
            Case "/tobtc" : Return value("BTC")
            Case "/toeth" : Return value("ETH")
            Case "/v1/widget/EUR"
                If value("ETH") Is Nothing Then Return Nothing
                Return "{""pair"":""ETH-EUR"",""close"":" & value("ETH") & ",""percentChange"":0}"
            Case "/stats/eurofxref/eurofxref-daily.xml"
                Dim day As String = If(value("date"), "today")
                If day = "today" Then day = Date.Today.ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
                Dim xml As New Text.StringBuilder("<?xml version=""1.0"" encoding=""UTF-8""?>" & vbLf &
                    "<gesmes:Envelope xmlns:gesmes=""http://www.gesmes.org/xml/2002-08-01"" xmlns=""http://www.ecb.int/vocabulary/2002-08-01/eurofxref"">" & vbLf &
                    vbTab & "<gesmes:subject>Reference rates</gesmes:subject>" & vbLf &
                    vbTab & "<gesmes:Sender>" & vbLf & vbTab & vbTab & "<gesmes:name>European Central Bank</gesmes:name>" & vbLf & vbTab & "</gesmes:Sender>" & vbLf &
                    vbTab & "<Cube>" & vbLf & vbTab & vbTab & "<Cube time='" & day & "'>" & vbLf)
                For Each p In data.Where(Function(d) d.Key <> "date" AndAlso d.Key <> "BTC" AndAlso d.Key <> "ETH")
                    xml.Append(vbTab & vbTab & vbTab & "<Cube currency='" & p.Key & "' rate='" & p.Value & "'/>" & vbLf)
                Next
                Return xml.Append(vbTab & vbTab & "</Cube>" & vbLf & vbTab & "</Cube>" & vbLf & "</gesmes:Envelope>" & vbLf).ToString()
            Case Else : Return Nothing
        End Select
    End Function
End Module
