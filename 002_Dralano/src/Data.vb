''' <summary>
''' Plain data holders with public fields and no behaviour of their own; field initializers and
''' constructors supply the defaults, such as Config starting with Mode 0, Step 1 and Size 12.
''' </summary>
Public Class PageInfo
    Public Title As String = ""
    Public Url As String = ""
    Public Comment As String = ""
    Public Payload As Byte()
    Public Level As Integer = 0

End Class

Public Class Header2
    Public Offset As Integer
    Public Flags As UInt16
    Public Length As Integer

    Public Sub New()

        Me.Offset = 0


    End Sub
End Class
Public Class Config
    Public Mode As Integer
    Public [Step] As Integer
    Public Size As Integer
    Public Sub New()
        Mode = 0
        [Step] = 1
        Size = 12
    End Sub

End Class
