Imports System
Imports System.Net

Public Class TimedWebClient
    Inherits WebClient

    ''' <summary>
    ''' Milliseconds, copied onto each request this client creates; the default is one second.
    ''' </summary>
    Public Property Timeout As Integer = 1000

    Protected Overrides Function GetWebRequest(ByVal address As Uri) As WebRequest
        Dim Result As WebRequest = Nothing
        Result = MyBase.GetWebRequest(address)
        ' WebRequest.Timeout applies to synchronous response calls.
        Result.Timeout = Timeout
        Return Result
    End Function

End Class
