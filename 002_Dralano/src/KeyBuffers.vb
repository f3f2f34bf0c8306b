''' <summary>
''' The lock data of a database (p=1 row, column o, encrypted under the database key): new lock
''' data when a database is made, and its first 16 bytes (Iv) and next 48 bytes (Key), which
''' OpenDatabase copies in at login.
''' </summary>
Public NotInheritable Class KeyBuffers
    Public Shared ReadOnly Iv(15) As Byte
    Public Shared ReadOnly Key(47) As Byte

    Private Sub New()
    End Sub

    ''' <summary>New lock data: 48 random bytes as 64 base64 characters.</summary>
    Public Shared Function GenerateKey() As String
        Return CryptoSysPKI.Cnv.ToBase64(New EncryptionHelper().GenerateRandomBytes(48, 0))
    End Function
End Class
