' Stand-in for the commercial CryptoSysPKI library, which is not to be had: only the types and
' members the organiser calls, written from those calls. The work is handed on to
' System.Security.Cryptography (AES-CBC with PKCS#5 padding, MD5/SHA-1/SHA-256, PBKDF2 with
' HMAC-SHA-1, RSA-OAEP with SHA-1). Hex text is upper case (Cnv.ToHex) and lower case for hashes.
' A decryption or conversion that fails gives an empty array, which is what the callers test.
Namespace CryptoSysPKI

    Public Enum CipherAlgorithm
        Aes128
        Aes256
    End Enum

    Public Enum Mode
        CBC
    End Enum

    Public Enum Padding
        Pkcs5
    End Enum

    Public Enum HashAlgorithm
        Sha1
        Sha256
        Md5
    End Enum

    Public NotInheritable Class Cipher
        Private Sub New()
        End Sub

        ''' <summary>Encrypts input; throws on a key or IV of the wrong length.</summary>
        Public Shared Function Encrypt(input As Byte(), key As Byte(), iv As Byte(), cipherAlg As CipherAlgorithm, mode As Mode, pad As Padding) As Byte()
            Return Transform(input, key, iv, cipherAlg, True)
        End Function

        ''' <summary>Decrypts input; an empty array when the key, IV or padding is wrong.</summary>
        Public Shared Function Decrypt(input As Byte(), key As Byte(), iv As Byte(), cipherAlg As CipherAlgorithm, mode As Mode, pad As Padding) As Byte()
            Try
                Return Transform(input, key, iv, cipherAlg, False)
            Catch ex As Exception
                Return New Byte() {}
            End Try
        End Function

        ''' <summary>Encrypts a file (PKCS#5 padding, no IV in the file); 0 on success, else a code for General.ErrorLookup.</summary>
        Public Shared Function FileEncrypt(fileOut As String, fileIn As String, key As Byte(), iv As Byte(), cipherAlg As CipherAlgorithm, mode As Mode) As Integer
            Return TransformFile(fileOut, fileIn, key, iv, cipherAlg, True)
        End Function

        Public Shared Function FileDecrypt(fileOut As String, fileIn As String, key As Byte(), iv As Byte(), cipherAlg As CipherAlgorithm, mode As Mode) As Integer
            Return TransformFile(fileOut, fileIn, key, iv, cipherAlg, False)
        End Function

        Private Shared Function TransformFile(fileOut As String, fileIn As String, key As Byte(), iv As Byte(), cipherAlg As CipherAlgorithm, forward As Boolean) As Integer
            Dim data As Byte()
            Try
                data = IO.File.ReadAllBytes(fileIn)
            Catch ex As Exception
                Return 1
            End Try
            Try
                data = Transform(data, key, iv, cipherAlg, forward)
            Catch ex As Exception
                Return 3
            End Try
            Try
                IO.File.WriteAllBytes(fileOut, data)
            Catch ex As Exception
                Return 2
            End Try
            Return 0
        End Function

        Private Shared Function Transform(input As Byte(), key As Byte(), iv As Byte(), cipherAlg As CipherAlgorithm, forward As Boolean) As Byte()
            Dim keyLength As Integer = If(cipherAlg = CipherAlgorithm.Aes256, 32, 16)
            If key Is Nothing OrElse key.Length <> keyLength Then Throw New ArgumentException("key must be " & keyLength & " bytes")
            If iv Is Nothing OrElse iv.Length <> 16 Then Throw New ArgumentException("IV must be 16 bytes")
            Using aes As Security.Cryptography.Aes = Security.Cryptography.Aes.Create()
                aes.Mode = Security.Cryptography.CipherMode.CBC
                aes.Padding = Security.Cryptography.PaddingMode.PKCS7
                Using t As Security.Cryptography.ICryptoTransform = If(forward, aes.CreateEncryptor(key, iv), aes.CreateDecryptor(key, iv))
                    Return t.TransformFinalBlock(input, 0, input.Length)
                End Using
            End Using
        End Function
    End Class

    Public NotInheritable Class General
        Private Sub New()
        End Sub

        ''' <summary>The text of a code returned by Cipher.FileEncrypt/FileDecrypt.</summary>
        Public Shared Function ErrorLookup(errCode As Integer) As String
            Select Case errCode
                Case 0 : Return "OK"
                Case 1 : Return "Cannot read input file"
                Case 2 : Return "Cannot write output file"
                Case 3 : Return "Encryption error: wrong key, IV or data"
                Case Else : Return "Error " & errCode
            End Select
        End Function
    End Class

    Public NotInheritable Class Hash
        Private Sub New()
        End Sub

        Public Shared Function BytesFromBytes(message As Byte(), hashAlg As HashAlgorithm) As Byte()
            Using h As Security.Cryptography.HashAlgorithm = Create(hashAlg)
                Return h.ComputeHash(message)
            End Using
        End Function

        Public Shared Function HexFromBytes(message As Byte(), hashAlg As HashAlgorithm) As String
            Return Cnv.ToHex(BytesFromBytes(message, hashAlg)).ToLowerInvariant()
        End Function

        ''' <summary>Hash of the UTF-8 bytes of the text, as lower-case hex.</summary>
        Public Shared Function HexFromString(message As String, hashAlg As HashAlgorithm) As String
            Return HexFromBytes(Text.Encoding.UTF8.GetBytes(message), hashAlg)
        End Function

        Public Shared Function HexFromFile(fileName As String, hashAlg As HashAlgorithm) As String
            Using h As Security.Cryptography.HashAlgorithm = Create(hashAlg), s As IO.FileStream = IO.File.OpenRead(fileName)
                Return Cnv.ToHex(h.ComputeHash(s)).ToLowerInvariant()
            End Using
        End Function

        Private Shared Function Create(hashAlg As HashAlgorithm) As Security.Cryptography.HashAlgorithm
            Select Case hashAlg
                Case HashAlgorithm.Md5 : Return Security.Cryptography.MD5.Create()
                Case HashAlgorithm.Sha1 : Return Security.Cryptography.SHA1.Create()
                Case Else : Return Security.Cryptography.SHA256.Create()
            End Select
        End Function
    End Class

    Public NotInheritable Class Cnv
        Private Sub New()
        End Sub

        Public Shared Function ToHex(data As Byte()) As String
            If data Is Nothing Then Return ""
            Return BitConverter.ToString(data).Replace("-", "")
        End Function

        ''' <summary>Bytes of the hex text; an empty array when it is not hex.</summary>
        Public Shared Function FromHex(hex As String) As Byte()
            If hex Is Nothing OrElse hex.Length Mod 2 <> 0 Then Return New Byte() {}
            Dim result(hex.Length \ 2 - 1) As Byte
            For i As Integer = 0 To result.Length - 1
                If Not Byte.TryParse(hex.Substring(i * 2, 2), Globalization.NumberStyles.AllowHexSpecifier, Nothing, result(i)) Then Return New Byte() {}
            Next
            Return result
        End Function

        ''' <summary>The UTF-8 text whose bytes the hex gives.</summary>
        Public Shared Function StringFromHex(hex As String) As String
            Return Text.Encoding.UTF8.GetString(FromHex(hex))
        End Function

        Public Shared Function ToBase64(data As Byte()) As String
            If data Is Nothing Then Return ""
            Return Convert.ToBase64String(data)
        End Function

        ''' <summary>Bytes of the base64 text; an empty array when it is not base64.</summary>
        Public Shared Function FromBase64(base64 As String) As Byte()
            Try
                Return Convert.FromBase64String(base64)
            Catch ex As FormatException
                Return New Byte() {}
            End Try
        End Function
    End Class

    Public NotInheritable Class Pbe
        Private Sub New()
        End Sub

        ''' <summary>PBKDF2 (RFC 2898) with HMAC-SHA-1: dkLen bytes from the password and salt.</summary>
        Public Shared Function Kdf2(dkLen As Integer, password As Byte(), salt As Byte(), count As Integer) As Byte()
            Using kdf As New Security.Cryptography.Rfc2898DeriveBytes(password, salt, count)
                Return kdf.GetBytes(dkLen)
            End Using
        End Function
    End Class

    Public NotInheritable Class Rng
        Private Shared ReadOnly Generator As New Security.Cryptography.RNGCryptoServiceProvider()

        Private Sub New()
        End Sub

        Public Shared Function Bytes(numBytes As Integer) As Byte()
            Dim result(numBytes - 1) As Byte
            Generator.GetBytes(result)
            Return result
        End Function

        ''' <summary>The system generator needs no seed; the callers' extra entropy is accepted and not needed.</summary>
        Public Shared Function Bytes(numBytes As Integer, seed As Byte()) As Byte()
            Return Bytes(numBytes)
        End Function

        ''' <summary>A random whole number from lower to upper, both included.</summary>
        Public Shared Function Number(lower As Integer, upper As Integer) As Integer
            Dim range As Long = CLng(upper) - lower + 1
            Return CInt(lower + BitConverter.ToUInt32(Bytes(4), 0) Mod range)
        End Function
    End Class

    Public NotInheritable Class Rsa
        Public Enum EME
            OAEP
        End Enum

        Private Sub New()
        End Sub

        ''' <summary>The key in the form the other members take: the XML of its public part; "" when the XML is no RSA key.</summary>
        Public Shared Function FromXMLString(xml As String, publicOnly As Boolean) As String
            Try
                Dim key As XElement = XElement.Parse(xml)
                Return New XElement("RSAKeyValue", key.Element("Modulus"), key.Element("Exponent")).ToString(SaveOptions.DisableFormatting)
            Catch ex As Exception
                Return ""
            End Try
        End Function

        ''' <summary>Length of the key's modulus in bytes.</summary>
        Public Shared Function KeyBytes(key As String) As Integer
            Return Part(key, "Modulus").Length
        End Function

        ''' <summary>EME-OAEP encoding (RFC 8017, SHA-1, MGF1, empty label) of message into a block of keyBytes bytes; empty when it does not fit.</summary>
        Public Shared Function EncodeMsgForEncryption(keyBytes As Integer, message As Byte(), method As EME) As Byte()
            Const hLen As Integer = 20
            If message.Length > keyBytes - 2 * hLen - 2 Then Return New Byte() {}
            Dim db(keyBytes - hLen - 2) As Byte
            Using sha As Security.Cryptography.SHA1 = Security.Cryptography.SHA1.Create()
                sha.ComputeHash(New Byte() {}).CopyTo(db, 0)
            End Using
            db(db.Length - message.Length - 1) = 1
            message.CopyTo(db, db.Length - message.Length)
            Dim seed As Byte() = Rng.Bytes(hLen)
            Mask(db, Mgf1(seed, db.Length))
            Mask(seed, Mgf1(db, hLen))
            Dim block(keyBytes - 1) As Byte
            seed.CopyTo(block, 1)
            db.CopyTo(block, 1 + hLen)
            Return block
        End Function

        ''' <summary>The RSA public-key operation block^e mod n, as many bytes as the modulus; empty on error.</summary>
        Public Shared Function RawPublic(block As Byte(), key As String) As Byte()
            Try
                Dim modulus As Byte() = Part(key, "Modulus")
                If block.Length <> modulus.Length Then Return New Byte() {}
                Dim c As Numerics.BigInteger = Numerics.BigInteger.ModPow(ToNumber(block), ToNumber(Part(key, "Exponent")), ToNumber(modulus))
                Dim little As Byte() = c.ToByteArray()
                Dim result(modulus.Length - 1) As Byte
                For i As Integer = 0 To Math.Min(little.Length, result.Length) - 1
                    result(result.Length - 1 - i) = little(i)
                Next
                Return result
            Catch ex As Exception
                Return New Byte() {}
            End Try
        End Function

        Private Shared Function Part(key As String, name As String) As Byte()
            Return Convert.FromBase64String(XElement.Parse(key).Element(name).Value)
        End Function

        Private Shared Function ToNumber(bigEndian As Byte()) As Numerics.BigInteger
            Dim little(bigEndian.Length) As Byte ' one more, zero: the number is not negative
            For i As Integer = 0 To bigEndian.Length - 1
                little(i) = bigEndian(bigEndian.Length - 1 - i)
            Next
            Return New Numerics.BigInteger(little)
        End Function

        Private Shared Function Mgf1(seed As Byte(), length As Integer) As Byte()
            Dim mask As New List(Of Byte)
            Using sha As Security.Cryptography.SHA1 = Security.Cryptography.SHA1.Create()
                Dim counter As Integer = 0
                While mask.Count < length
                    Dim c As Byte() = BitConverter.GetBytes(counter)
                    Array.Reverse(c)
                    mask.AddRange(sha.ComputeHash(seed.Concat(c).ToArray()))
                    counter += 1
                End While
            End Using
            Return mask.Take(length).ToArray()
        End Function

        Private Shared Sub Mask(target As Byte(), mask As Byte())
            For i As Integer = 0 To target.Length - 1
                target(i) = target(i) Xor mask(i)
            Next
        End Sub
    End Class

    Public NotInheritable Class Wipe
        Private Sub New()
        End Sub

        Public Shared Sub Data(buffer As Byte())
            If buffer IsNot Nothing Then Array.Clear(buffer, 0, buffer.Length)
        End Sub

        ''' <summary>Overwrites the file with zeros, then deletes it.</summary>
        Public Shared Sub File(fileName As String)
            If Not IO.File.Exists(fileName) Then Return
            IO.File.SetAttributes(fileName, IO.FileAttributes.Normal)
            Using s As IO.FileStream = IO.File.OpenWrite(fileName)
                s.Write(New Byte(CInt(s.Length) - 1) {}, 0, CInt(s.Length))
                s.Flush(True)
            End Using
            IO.File.Delete(fileName)
        End Sub
    End Class
End Namespace
