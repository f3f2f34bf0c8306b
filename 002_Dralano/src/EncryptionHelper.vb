Option Compare Text
Imports System.Drawing.Text
Imports System.Text
Imports CryptoSysPKI

Public Class EncryptionHelper
    Const BufferSize% = 1024 ' = 2 ^ 10
    Const IvLength% = 16
    Const KeyLength% = 32
    Const SaltLength% = 32
    Const DefaultIterations% = 10437 ' Iterations

    Private Property KeyBuffer As Byte()

    ''' <summary>
    ''' Encrypts with AES-256-CBC, PKCS5 padding and a fresh random 16-byte IV, and returns the IV
    ''' followed by the ciphertext, so the key must be 32 bytes. A format of "base64" (in any case,
    ''' because of Option Compare Text) gives Base64, and any other value gives hex. For example, 5
    ''' plaintext bytes pad to 16, so the output is 32 bytes, which is 44 Base64 or 64 hex
    ''' characters.
    ''' </summary>
    Public Function Encrypt(ByVal plainBytes() As Byte, key() As Byte, Optional ByVal format As String = "base64") As String  ' Encrypt
        Dim iv() As Byte = GenerateRandomBytes(IvLength, IvLength)
        Dim algorithm As CipherAlgorithm = CipherAlgorithm.Aes128
        Dim cipherBytes() As Byte, result() As Byte
        ' The Aes128 initial value is replaced here, so every AES call in this block uses AES-256.
        algorithm = CipherAlgorithm.Aes256
        cipherBytes = Cipher.Encrypt(plainBytes, key, iv, algorithm, Mode.CBC, CryptoSysPKI.Padding.Pkcs5)
        ' Concatenate IV and ciphertext
        ReDim result(IvLength + UBound(cipherBytes))
        ' The ReDim upper bound of IvLength + UBound(cipherBytes) gives a length of 16 plus the
        ' ciphertext length, so the IV fills 0..15 and the ciphertext starts at 16.
        iv.CopyTo(result, 0)
        cipherBytes.CopyTo(result, IvLength)
        If format = "base64" Then Return Cnv.ToBase64(result)
        Return Cnv.ToHex(result)  ' Default to hex encoding
    End Function
    ''' <summary>
    ''' Plaintext is encoded as UTF-8 here, and Decrypt decodes with UTF-8 to match.
    ''' </summary>
    Public Function Encrypt(ByVal text$, key() As Byte, Optional ByVal format As String = "base64") As String  ' Encrypt
        Dim plainBytes() As Byte = Encoding.UTF8.GetBytes(text)
        Return Encrypt(plainBytes, key, format)
    End Function

    ''' <summary>
    ''' Reverses Encrypt by taking the first 16 decoded bytes as the IV and the rest as ciphertext.
    ''' The format must match the one used when encrypting. Any exception inside the Try, such as a
    ''' wrong key or bad padding, makes the function return Nothing.
    ''' </summary>
    Public Function DecryptToBytes(ByVal cipherText$, key() As Byte, Optional ByVal format As String = "base64") As Byte()
        Dim cipherBytes() As Byte
        ' With string comparison, Nothing also equals "", so a null input returns Nothing too.
        If cipherText = "" Then Return Nothing
        If format = "base64" Then
            cipherBytes = Cnv.FromBase64(cipherText)
        Else
            cipherBytes = Cnv.FromHex(cipherText)
        End If
        ' The upper bound of total-1-16 gives total-16 elements; for example, 48 decoded bytes
        ' give 32 bytes of ciphertext. This runs outside the Try, so bad sizes throw instead of
        ' returning Nothing.
        Dim data(UBound(cipherBytes) - IvLength) As Byte
        Dim iv(IvLength - 1) As Byte
        Try
            System.Array.Copy(cipherBytes, iv, IvLength)
            System.Array.Copy(cipherBytes, IvLength, data, 0, data.Length)
            Dim algorithm As CipherAlgorithm = CipherAlgorithm.Aes128
            Dim plainBytes() As Byte
            algorithm = CipherAlgorithm.Aes256
            plainBytes = Cipher.Decrypt(data, key, iv, algorithm, Mode.CBC, CryptoSysPKI.Padding.Pkcs5)
            Return plainBytes
        Catch ex As System.Exception

        End Try
        Return Nothing
    End Function
    ''' <summary>
    ''' Failure and an empty plaintext both come back as "".
    ''' </summary>
    Public Function Decrypt(ByVal cipherText$, ByVal key As Byte(), Optional ByVal format$ = "base64") As String
        Dim plainBytes() As Byte
        plainBytes = DecryptToBytes(cipherText, key, format)
        If plainBytes Is Nothing Then Return ""
        Return Encoding.UTF8.GetString(plainBytes)
    End Function

    ''' <summary>
    ''' A seed length of 0 makes GenerateRandomBytes pick a random seed length. The 32-byte result
    ''' fits the AES-256 methods.
    ''' </summary>
    Public Function GenerateKey() As Byte()  ' Return a 32-byte random symmetric key
        Return GenerateRandomBytes(32, 0)
    End Function

    ''' <summary>
    ''' ivHex must be the hex string that EncryptFile returned for this file, because the IV is not
    ''' stored in the file. The library status code is returned unchanged.
    ''' </summary>
    Public Function DecryptFile(fileOut$, fileIn$, key() As Byte, ivHex As String) As Integer
        Dim algorithm As CipherAlgorithm = CipherAlgorithm.Aes128
        algorithm = CipherAlgorithm.Aes256
        Return Cipher.FileDecrypt(fileOut, fileIn, key, Cnv.FromHex(ivHex), algorithm, Mode.CBC)
    End Function

    ''' <summary>
    ''' The caller must keep the returned hex IV in order to decrypt later; "" means the library
    ''' status was not 0.
    ''' </summary>
    Public Function EncryptFile(fileOut$, fileIn$, key() As Byte, Optional iv() As Byte = Nothing) As String
        Dim status As Integer
        If iv Is Nothing Then iv = GenerateRandomBytes(IvLength, IvLength)
        Dim algorithm As CipherAlgorithm = CipherAlgorithm.Aes128
        algorithm = CipherAlgorithm.Aes256
        status = Cipher.FileEncrypt(fileOut, fileIn, key, iv, algorithm, Mode.CBC)
        If status = 0 Then
            Return Cnv.ToHex(iv)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Uses the same cipher settings as Encrypt but appends the IV after the ciphertext instead of
    ''' putting it first.
    ''' </summary>
    Public Function EncryptSuffixIv(plainBytes() As Byte, ByVal key() As Byte, _
            Optional ByVal format As String = "base64") As String
        Dim iv() As Byte = GenerateRandomBytes(IvLength, IvLength)
        Dim algorithm As CipherAlgorithm = CipherAlgorithm.Aes128
        Dim cipherBytes() As Byte
        algorithm = CipherAlgorithm.Aes256
        cipherBytes = CryptoSysPKI.Cipher.Encrypt(plainBytes, key, iv, algorithm, Mode.CBC, CryptoSysPKI.Padding.Pkcs5)
        ' Concatenate ciphertext and IV
        ReDim Preserve cipherBytes(UBound(cipherBytes) + IvLength)
        ' After the ReDim the upper bound has grown by 16, so UBound-15 is the first of the last
        ' 16 slots. For example, a 32-byte ciphertext grows to 48 bytes, and the IV goes in
        ' 32..47.
        iv.CopyTo(cipherBytes, UBound(cipherBytes) - 15)
        If format = "base64" Then Return Cnv.ToBase64(cipherBytes)
        Return Cnv.ToHex(cipherBytes)  ' Default to hex encoding
    End Function
    Public Function EncryptSuffixIv(ByVal text$, key() As Byte, _
        Optional ByVal format As String = "base64") As String
        Dim plainBytes() As Byte = Encoding.UTF8.GetBytes(text)
        Return EncryptSuffixIv(plainBytes, key, format)
    End Function
    Public Function DecryptSuffixIv(ByVal cipherText$, ByVal key As Byte(), _
        Optional ByVal format$ = "base64") As String
        Dim plainBytes() As Byte
        plainBytes = DecryptSuffixIvToBytes(cipherText, key, format)
        If plainBytes Is Nothing Then Return ""
        Return Encoding.UTF8.GetString(plainBytes)
    End Function
    ''' <summary>
    ''' Counterpart of EncryptSuffixIv: the last 16 decoded bytes are the IV. Decoding errors happen
    ''' before the Try and throw; decryption errors return Nothing.
    ''' </summary>
    Public Function DecryptSuffixIvToBytes(ByVal cipherText$, key() As Byte, _
        Optional ByVal format As String = "base64") As Byte()  ' Decrypt
        Dim data() As Byte, plainBytes() As Byte
        If cipherText = "" Then Return Nothing
        If format = "base64" Then
            data = CryptoSysPKI.Cnv.FromBase64(cipherText)
        Else
            data = CryptoSysPKI.Cnv.FromHex(cipherText)
        End If
        Dim iv(IvLength - 1) As Byte
        Try
            ' Extract IV from ciphertext
            System.Array.Copy(data, UBound(data) - iv.Length + 1, iv, 0, iv.Length)
            ' Cuts off the trailing IV and leaves only the ciphertext.
            ReDim Preserve data(UBound(data) - IvLength)
            Dim algorithm As CipherAlgorithm = CryptoSysPKI.CipherAlgorithm.Aes128
            algorithm = CryptoSysPKI.CipherAlgorithm.Aes256
            plainBytes = CryptoSysPKI.Cipher.Decrypt(data, key, iv, algorithm, CryptoSysPKI.Mode.CBC, CryptoSysPKI.Padding.Pkcs5)
            Return plainBytes
        Catch ex As System.Exception

        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Derives the key with PBKDF2 (Pbe.Kdf2) from the password and a fresh 32-byte salt, then
    ''' encrypts with AES-256-CBC. It returns raw bytes laid out as ciphertext, then IV (16), then
    ''' salt (32). DecryptWithPassword reads Base64, so the bytes must be Base64-encoded in between,
    ''' and keySize and iterations must match on both sides.
    ''' </summary>
    Public Function EncryptWithPassword(ByVal plainBytes As Byte(), ByVal password As Byte(), _
        Optional ByVal keySize% = 32, _
        Optional ByVal iterations% = 7437) As Byte()
        Dim salt() As Byte, iv() As Byte, derivedKey() As Byte, cipherBytes As Byte()
        salt = GenerateRandomBytes(32, 32)
        iv = GenerateRandomBytes(IvLength, IvLength)
        derivedKey = Pbe.Kdf2(keySize, password, salt, iterations)
        cipherBytes = Cipher.Encrypt(plainBytes, derivedKey, iv, CipherAlgorithm.Aes256, CryptoSysPKI.Mode.CBC, CryptoSysPKI.Padding.Pkcs5)
        ' Each ReDim to Length+n-1 grows the array by n. For example, a 32-byte ciphertext becomes
        ' 48 bytes with the IV and 80 with the salt.
        ReDim Preserve cipherBytes(cipherBytes.Length + iv.Length - 1)
        iv.CopyTo(cipherBytes, UBound(cipherBytes) - iv.Length + 1)
        ReDim Preserve cipherBytes(cipherBytes.Length + salt.Length - 1)
        salt.CopyTo(cipherBytes, UBound(cipherBytes) - salt.Length + 1)
        Return cipherBytes

    End Function

    ''' <summary>
    ''' Strips in the reverse order of appending: first the 32-byte salt from the end, then the IV.
    ''' There is no Try here, so bad input or a wrong password throws.
    ''' </summary>
    Public Function DecryptWithPassword(ByVal cipherText$, password() As Byte, _
        Optional ByVal keySize% = 32, Optional ByVal iterations% = 7437) As Byte()
        Dim data() As Byte
        data = CryptoSysPKI.Cnv.FromBase64(cipherText)
        Dim salt(31) As Byte ' Salt
        System.Array.Copy(data, UBound(data) - salt.Length + 1, salt, 0, salt.Length)
        ReDim Preserve data(UBound(data) - salt.Length)
        Dim iv(IvLength - 1) As Byte ' IV
        System.Array.Copy(data, UBound(data) - iv.Length + 1, iv, 0, iv.Length)
        ReDim Preserve data(UBound(data) - iv.Length)
        Dim derivedKey() As Byte
        derivedKey = CryptoSysPKI.Pbe.Kdf2(keySize, password, salt, iterations)
        Return CryptoSysPKI.Cipher.Decrypt(data, derivedKey, iv, CryptoSysPKI.CipherAlgorithm.Aes256, CryptoSysPKI.Mode.CBC, CryptoSysPKI.Padding.Pkcs5)
    End Function

    ''' <summary>
    ''' Draws seedLength random bytes and passes them as extra seed for the output bytes. A
    ''' seedLength of 0 is replaced by a random length from Rng.Number(43, 255).
    ''' </summary>
    Public Function GenerateRandomBytes(count%, seedLength%) As Byte()
        If seedLength = 0 Then seedLength = Rng.Number(43, 255)
        Dim seed() As Byte = CryptoSysPKI.Rng.Bytes(seedLength)
        Dim result() As Byte = CryptoSysPKI.Rng.Bytes(count, seed)
        Return result
    End Function
    ''' <summary>
    ''' Builds count characters picked from a configured character set; a count below 1 returns "".
    ''' </summary>
    Function RandomString$(ByVal count%)
        Dim charSet$ = AppConfig.GetConstantText(324)
        Dim icLen% = charSet.Length - 1
        Dim sbRotor As New StringBuilder

        ' Get random characters
        For i = 1 To count
            Dim r As Integer = 0
            ' When the set has one character, icLen is 0 and r stays 0.
            If icLen > 0 Then r = Rng.Number(0, icLen - 1)
            sbRotor.Append(charSet.Substring(r, 1))
        Next
        Return sbRotor.ToString()
    End Function
    '''<summary>
    ''' Returns the iterated hash value of the given byte array
    ''' </summary>
    Public Function ComputeHash(data() As Byte, iterations%, _
        Optional ByVal algorithm As HashAlgorithm = HashAlgorithm.Sha256) As Byte()
        ' Hashes once, then rehashes the digest iterations-1 more times, so any iterations value
        ' of 1 or less gives a single hash. For example, 3 gives H(H(H(data))).
        Dim hashBytes() As Byte = Hash.BytesFromBytes(data, algorithm)
        Dim iii% = iterations
        For i% = 2 To iii
            hashBytes = Hash.BytesFromBytes(hashBytes, algorithm)
        Next
        Return hashBytes
    End Function
    Public Function HashToBase64(data() As Byte, Optional iterations% = DefaultIterations, Optional algorithm As HashAlgorithm = HashAlgorithm.Sha256) As String
        Return Cnv.ToBase64(ComputeHash(data, iterations, algorithm))
    End Function
    ''' <summary>
    ''' Hash.HexFromBytes hashes its input again, so the result takes iterations+1 SHA-256 rounds
    ''' (10014 by default). That count differs from HashToBase64, so the two outputs are not
    ''' interchangeable.
    ''' </summary>
    Public Function HashToHex(ByRef data() As Byte, Optional iterations% = 10013) As String
        Return Hash.HexFromBytes(ComputeHash(data, iterations, HashAlgorithm.Sha256), HashAlgorithm.Sha256).ToLower
    End Function

    ''' <summary>
    ''' Returns a single-pass hex digest of the string; the same holds for the two functions below,
    ''' with SHA-1 and SHA-256.
    ''' </summary>
    Public Function HashStringWithAlgorithmOne(sIn$, Optional ByVal iterations% = 1) As String
        Return Hash.HexFromString(sIn, HashAlgorithm.Md5)
    End Function
    Public Function HashStringWithAlgorithmZero(sIn$, Optional ByVal iterations% = 1) As String
        Return Hash.HexFromString(sIn, HashAlgorithm.Sha1)
    End Function
    Public Function HashStringWithAlgorithmThree$(sIn$, Optional ByVal iterations% = 1)
        Return Hash.HexFromString(sIn, HashAlgorithm.Sha256)
    End Function
    ''' <summary>
    ''' Appends a tag byte and an 8-byte stamp to the plaintext, then encrypts with AES-128-CBC
    ''' under a key regenerated from a random two-byte key index. The output is Base64 of the
    ''' ciphertext, then the index high byte, the index low byte, and the IV (16 bytes).
    ''' </summary>
    Public Function EncryptWithMetadata(ByVal plainBytes() As Byte, Optional ByVal stamp As ULong = 0, Optional ByVal tag% = -1, _
        Optional ByRef keyTable() As Byte = Nothing) As String
        ' Outputs base64 string with encrypted data
        Dim iv() As Byte = GenerateRandomBytes(IvLength, IvLength)
        ' Index values 1..65535 fit in the two bytes stored after the ciphertext.
        Dim keyIndex As Integer = Rng.Number(1, 65535)
        ' Asks for 16 bytes, which matches an AES-128 key. When keyTable is Nothing, the ByRef
        ' argument is set to the primary table and the caller sees that.
        Dim key() As Byte = DeriveKey(keyIndex, keyTable, IvLength)
        Dim mStamp() As Byte = BitConverter.GetBytes(stamp)
        ' The upper bound plain+8 gives plain+9 bytes. For example, 5 plaintext bytes become 14:
        ' the tag at 5 and the stamp at 6..13.
        Dim data(plainBytes.Length + mStamp.Length) As Byte
        plainBytes.CopyTo(data, 0)
        If tag = -1 Then tag = AppSettings.DefaultTag
        ' CByte throws for a tag outside 0..255.
        data(plainBytes.Length) = CByte(tag)
        mStamp.CopyTo(data, plainBytes.Length + 1)
        Dim cipherBytes() As Byte = Cipher.Encrypt(data, key, iv, CipherAlgorithm.Aes128, Mode.CBC, CryptoSysPKI.Padding.Pkcs5)
        ' The upper bound of Length+17 adds 18 slots. For example, 16 ciphertext bytes grow to 34:
        ' the high byte at 16, the low byte at 17, and the IV at 18..33.
        ReDim Preserve cipherBytes(cipherBytes.Length + 16 + 1)
        ' For example, a keyIndex of 1000 stores 3 (1000\256) and 232 (1000 Mod 256).
        cipherBytes(UBound(cipherBytes) - 17) = System.Convert.ToByte((keyIndex) \ 256)
        cipherBytes(UBound(cipherBytes) - IvLength) = System.Convert.ToByte((keyIndex) Mod 256)
        iv.CopyTo(cipherBytes, UBound(cipherBytes) - 15)
        Return Cnv.ToBase64(cipherBytes)
    End Function
    Public Function EncryptWithMetadata(ByVal text$, Optional ByVal stamp As ULong = 0, Optional ByVal tag% = -1, _
        Optional ByRef keyTable() As Byte = Nothing) As String
        Dim plainBytes() As Byte = Encoding.UTF8.GetBytes(text)
        Return EncryptWithMetadata(plainBytes, stamp, tag, keyTable)
    End Function
    ''' <summary>
    ''' Reverses EncryptWithMetadata, but always rebuilds the key from the primary table. Output
    ''' made with a different keyTable therefore won't decrypt here. It returns Nothing when the
    ''' stamp doesn't match or the access check on the tag fails.
    ''' </summary>
    Public Function DecryptWithMetadataToBytes(ByVal cipherText$, ByVal accessLevel As Integer, _
            Optional ByVal stamp As ULong = 0) As Byte()
        If cipherText = "" Then Return Nothing
        ' Get byte array of encrypted message
        Dim cipherBytes() As Byte = CryptoSysPKI.Cnv.FromBase64(cipherText)
        ' Extract IV from ciphertext
        Dim iv(IvLength - 1) As Byte
        System.Array.Copy(cipherBytes, UBound(cipherBytes) - iv.Length + 1, iv, 0, iv.Length)
        ' Extract key index (2 bytes before IV)
        Dim keyIndex% = cipherBytes(UBound(cipherBytes) - 17) * 256 + cipherBytes(UBound(cipherBytes) - IvLength)
        ' Regenerate the encryption key
        Dim key() As Byte = DeriveKey(keyIndex, IvLength)
        ' Drops the 18 trailing bytes (key index and IV). The Decrypt call below is outside the
        ' Try, so a bad key or bad padding throws.
        ReDim Preserve cipherBytes(UBound(cipherBytes) - 18)
        ' Now decrypt message
        Dim data() As Byte = Cipher.Decrypt(cipherBytes, key, iv, CryptoSysPKI.CipherAlgorithm.Aes128, _
                                             CryptoSysPKI.Mode.CBC, CryptoSysPKI.Padding.Pkcs5)
        ' Extract stamp (last 8 bytes)
        Try
            ' BitConverter reads back the same byte order that GetBytes wrote. Data shorter than 8
            ' bytes throws here, and the Catch turns that into Nothing.
            Dim m1 As Long = BitConverter.ToInt64(data, data.Length - 8)
            If m1 = stamp Then
                ' The tag sits 9th from the end, just before the stamp.
                If CipherHelper.CanView(accessLevel, data(UBound(data) - 8)) Then
                    ' Remove tag and stamp (last 9 bytes)
                    ReDim Preserve data(data.Length - 10)
                    ' A ReDim to Length-10 leaves Length-9 elements, removing the tag and the
                    ' stamp.
                    Return data
                Else
                    Return Nothing
                End If
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    Public Function DecryptWithMetadata(ByVal cipherText$, accessLevel As Integer, Optional ByVal stamp As ULong = 0) As String
        Dim plainBytes() As Byte
        plainBytes = DecryptWithMetadataToBytes(cipherText, accessLevel, stamp)
        If plainBytes Is Nothing Then Return ""
        Return Encoding.UTF8.GetString(plainBytes)
    End Function
    ''' <summary>
    ''' Generate key from key index
    ''' </summary>
    Private Function DeriveKey(ByVal keyIndex%, Optional byteCount% = IvLength) As Byte()
        ' keyIndex = value of the two key index bytes of encrypted text.
        Dim Result(0 To byteCount - 1) As Byte

        ' Without a primary table, this shows a localized message and returns a new IvLength-sized
        ' array whatever byteCount is.
        If AppSettings.PrimaryTable Is Nothing Then
            MessageBox.Show(Localization.GetText("w0123", ""))
            ReDim Result(IvLength - 1)
            Return Result
        Else
            ' The same keyIndex and tables always give the same bytes, which is how decryption
            ' rebuilds the key from the two stored bytes. For example, with a table of 100 and
            ' keyIndex 1234: the start is 34, the step is 13, and the offset is 1..3. The first
            ' position is 47; two masked table bytes at 47 and 47+offset form a number reduced mod
            ' 100, which picks the masked output byte.
            Dim tableLength% = AppSettings.PrimaryTable.Length
            Dim startIndex%, position%, offset%    ' Key indexes
            Dim stepSize%  ' Step index
            Dim highByte%, lowByte%  ' Bytes
            Dim tableIndex% ' Hi and low byte
            ' Get start index
            startIndex = keyIndex Mod tableLength
            ' Get offset
            offset = ((AppSettings.PrimaryTable(startIndex) Xor AppSettings.SecondaryTable(startIndex Mod AppSettings.SecondaryTable.Length)) Mod 3) + 1
            ' Get step
            stepSize = (keyIndex \ tableLength) + 1
            ' Extract rest of random bytes
            For i% = 1 To byteCount
                ' Get two random bytes
                position = startIndex + (i * stepSize)
                highByte = AppSettings.PrimaryTable(position Mod tableLength) Xor AppSettings.SecondaryTable((position Mod tableLength) Mod AppSettings.SecondaryTable.Length)
                lowByte = AppSettings.PrimaryTable((position + offset) Mod tableLength) Xor AppSettings.SecondaryTable(((position + offset) Mod tableLength) Mod AppSettings.SecondaryTable.Length)
                ' The high and low bytes combine into a value up to 65535 before wrapping to a
                ' table position.
                tableIndex = (highByte * 256 + lowByte) Mod tableLength
                ' Bung in next byte
                Result(i - 1) = CByte(AppSettings.PrimaryTable(tableIndex) Xor AppSettings.SecondaryTable(tableIndex Mod AppSettings.SecondaryTable.Length))
            Next
            Return Result
        End If
    End Function

    ''' <summary>
    ''' Same derivation as the overload above, but it walks the given table instead of the primary
    ''' one; the secondary table still comes from AppSettings.
    ''' </summary>
    Private Function DeriveKey(ByVal keyIndex%, ByRef keyTable() As Byte, Optional byteCount% = IvLength) As Byte()
        ' keyIndex = value of the two key index bytes of encrypted text.
        Dim Result(0 To byteCount - 1) As Byte

        ' Because keyTable is ByRef, this fallback is also written back to the caller's variable.
        If keyTable Is Nothing Then keyTable = AppSettings.PrimaryTable
        Dim tableLength% = keyTable.Length
        Dim startIndex%, position%, offset%    ' Key indexes
        Dim stepSize%  ' Step index
        Dim highByte%, lowByte%  ' Bytes
        Dim tableIndex% ' Hi and low byte
        ' Get start index
        startIndex = keyIndex Mod tableLength
        ' Get offset
        offset = ((keyTable(startIndex) Xor AppSettings.SecondaryTable(startIndex Mod AppSettings.SecondaryTable.Length)) Mod 3) + 1
        ' Get step
        stepSize = (keyIndex \ tableLength) + 1
        ' Extract rest of random bytes
        For i% = 1 To byteCount
            ' Get two random bytes
            position = startIndex + (i * stepSize)
            highByte = keyTable(position Mod tableLength) Xor AppSettings.SecondaryTable((position Mod tableLength) Mod AppSettings.SecondaryTable.Length)
            lowByte = keyTable((position + offset) Mod tableLength) Xor AppSettings.SecondaryTable(((position + offset) Mod tableLength) Mod AppSettings.SecondaryTable.Length)
            tableIndex = (highByte * 256 + lowByte) Mod tableLength
            ' Bung in next byte
            Result(i - 1) = CByte(keyTable(tableIndex) Xor AppSettings.SecondaryTable(tableIndex Mod AppSettings.SecondaryTable.Length))
        Next
        Return Result
    End Function

End Class
