Option Compare Text

Namespace c3498
    ''' <summary>
    ''' Posts a form to the vendor server and returns the reply text (LicenseClient, LicenseForm).
    ''' </summary>
    Public Class HttpClientHelper

        ''' <summary>
        ''' POSTs the body with the given content type to url and returns the reply text. A server
        ''' that cannot be reached or answers with an error status gives "", which the callers read
        ''' as no answer. extraHeader, when given, is one more "Name: value" request header.
        ''' </summary>
        Public Shared Function PostData(url As String, body As String, contentType As String, extraHeader As String) As String
            Try
                Using client As New Net.WebClient
                    client.Encoding = Text.Encoding.UTF8
                    client.Headers(Net.HttpRequestHeader.ContentType) = contentType
                    If extraHeader <> "" Then client.Headers.Add(extraHeader)
                    Return client.UploadString(url, "POST", body)
                End Using
            Catch ex As Net.WebException
                Return ""
            End Try
        End Function

        Public Shared Function c1954(url As String, body As String, contentType As String, extraHeader As String) As String
            Return PostData(url, body, contentType, extraHeader)
        End Function

    End Class
End Namespace
