Option Compare Text
Imports CryptoSysPKI
Imports System.IO
Imports System.Text
Imports System.Net
Imports System.Net.Http
Imports System.Runtime.CompilerServices

Public Class LicenseClient
    ''' <summary>
    ''' Base address that every endpoint path such as "/startsync" or "/sync" is appended to. It is
    ''' read once from AppConfig's constant table when the instance is created, so changing the
    ''' setting later does not affect an existing LicenseClient.
    ''' </summary>
    Dim serverUrl As String = AppConfig.GetConstantText(308)
    Const PayPalSandboxUrl As String = "https://www.sandbox.paypal.com/cgi-bin/webscr"
    Const PayPalUrl As String = "https://www.paypal.com/cgi-bin/webscr"
    ''' <summary>
    ''' RSA public key in .NET XML form. Both Encrypt overloads rebuild the key from this text on
    ''' every call and cache nothing, so each request pays the parsing cost again.
    ''' </summary>
    Const RsaPublicKeyXml As String = "<RSAKeyValue><Modulus>r3bJ61dekFPWgen1O2J9p9oduSCusDxgAEsUX9WGJ0MhdDtQ98Vn/kHtBnk5bYzqeJJWLVwkvcOQcrCANh7avaOPeRsUhwEf01LWmbzhek4yrXxGfsDKwblpbHd77+HIoNJyiXzL6uFJlCKjYyyeYmgzjedDHzXiz03jqIJhtlklOz9675ytmqAzP6mN2ytlSB9wUQz4L53SqHvNyrN7PAVww4YD0XEktCUfkkyhxu4PXErzw2Zs0Ubbr0+Sjcxf8IosOvhVis7rE+rxL2SOBim5jstFIof2izlZjKJE6fUAmDlj7T2lB49iCq5EA4MUnx/cjjEMyXeCsVdVcx0aPw==</Modulus><Exponent>AQAB</Exponent></RSAKeyValue>"
    ''' <summary>
    ''' Version tag sent as the v= field by the start, expiry, object and channel requests. It is
    ''' "w" followed by the four-part assembly version.
    ''' </summary>
    Dim clientVersion As String = "w" & My.Application.Info.Version.ToString
    Dim languageCode As String = AppSettings.Language

    ''' <summary>
    ''' Per-session value that the server returns from /startsync. StartSync clears it and then
    ''' refills it. SendBlock, the import requests in ExportImportDatabase and the /acc request send
    ''' it back as s=, so StartSync must succeed before any of those requests.
    ''' </summary>
    Dim sessionSalt As String = ""
    ''' <summary>
    ''' Filled by StartSync from the first half of a normal /startsync reply. sessionSalt takes the
    ''' second half.
    ''' </summary>
    Dim sessionId As String = ""
    ''' <summary>
    ''' Lower-case hex of the random bytes that GetExpiryDate or FetchObject generates. The hex goes
    ''' to the server inside the RSA-encrypted request, and the raw bytes then act as the AES key
    ''' for that request's reply.
    ''' </summary>
    Dim randomKey As String = "" 'rnd kulcs
    Dim idCounter As Integer = 0
    Dim queueCounter As Integer = 0
    ''' <summary>
    ''' Controls whether StartSync and RequestSalt show message boxes. SetExpiryDate and
    ''' ExportImportDatabase set it, and the value stays in force for every later call on the same
    ''' instance.
    ''' </summary>
    Dim showMessages As Boolean = False


    ''' <summary>
    ''' RSA-OAEP encrypts text under the embedded public key and returns upper- or lower-case hex as
    ''' CryptoSysPKI produces it. With isHex the input is first decoded from hex. Otherwise its
    ''' bytes come from the system default ANSI code page, not UTF-8. The OAEP encoding limits the
    ''' message to somewhat less than the key's byte length, so the plaintext must stay short.
    ''' </summary>
    Public Function Encrypt(plainText As String, Optional isHex As Boolean = False) As String
        Dim data() As Byte = Nothing
        Dim publicKey As String = CryptoSysPKI.Rsa.FromXMLString(RsaPublicKeyXml, True)
        ' The modulus length in bytes. EncodeMsgForEncryption pads the message to exactly this
        ' size, which is the block length RawPublic requires.
        Dim nLen As Integer = CryptoSysPKI.Rsa.KeyBytes(publicKey)
        If isHex Then
            data = CryptoSysPKI.Cnv.FromHex(plainText)
        Else
            data = System.Text.Encoding.Default.GetBytes(plainText)
        End If
        ' Padding must come before RawPublic, because RawPublic applies bare RSA and expects an
        ' input block exactly as long as the modulus.
        Dim encoded As Byte() = CryptoSysPKI.Rsa.EncodeMsgForEncryption(nLen, data, CryptoSysPKI.Rsa.EME.OAEP)
        Dim encrypted As Byte() = CryptoSysPKI.Rsa.RawPublic(encoded, publicKey)
        ' The hex output is always twice the modulus length, whatever the message length. For
        ' example, a 256-byte modulus gives 512 hex characters.
        Return CryptoSysPKI.Cnv.ToHex(encrypted)
    End Function
    ''' <summary>
    ''' Byte overload of the same OAEP-then-raw-RSA pipeline, used where the input is already
    ''' binary, such as RequestSalt's random nonce.
    ''' </summary>
    Public Function Encrypt(data As Byte()) As String
        Dim publicKey As String = CryptoSysPKI.Rsa.FromXMLString(RsaPublicKeyXml, True)
        Dim nLen As Integer = CryptoSysPKI.Rsa.KeyBytes(publicKey)
        Dim encoded As Byte() = CryptoSysPKI.Rsa.EncodeMsgForEncryption(nLen, data, CryptoSysPKI.Rsa.EME.OAEP)
        Dim encrypted As Byte() = CryptoSysPKI.Rsa.RawPublic(encoded, publicKey)
        Return CryptoSysPKI.Cnv.ToHex(encrypted)
    End Function

    ''' <summary>
    ''' Sends the payload RSA-encrypted as field o= to /zzget and returns the raw reply. Any
    ''' exception is swallowed, so a network failure and an empty reply both come back as "".
    ''' </summary>
    Public Function PostZzGet(payload As String) As String
        Dim endpoint As String = "/zzget"
        Dim encrypted As String = Encrypt(payload)
        Dim postData As String = "o=" & encrypted
        Dim response As String = ""
        Try
            response = c3498.HttpClientHelper.c1954(serverUrl & endpoint, postData, "application/x-www-form-urlencoded", "")
        Catch ex As Exception
        End Try
        Return response
    End Function
    ''' <summary>
    ''' Same as PostZzGet, but posts to /zzset.
    ''' </summary>
    Public Function PostZzSet(payload As String) As String
        Dim endpoint As String = "/zzset"
        Dim encrypted As String = Encrypt(payload)
        Dim postData As String = "o=" & encrypted
        Dim response As String = ""
        Try
            response = c3498.HttpClientHelper.c1954(serverUrl & endpoint, postData, "application/x-www-form-urlencoded", "")
        Catch ex As Exception
        End Try
        Return response
    End Function

    ''' <summary>
    ''' Opens a sync session and returns a status code. 10 is the default and means "stop"; 0 means
    ''' a normal session, with sessionId and sessionSalt set; 1 means the account key was verified.
    ''' Other digits come from the first character of the /acc reply. Replies prefixed "88@" or
    ''' "99@" branch into a database reset or into an interactive account-key exchange.
    ''' </summary>
    Public Function StartSync(Optional isFirstRun As Boolean = False) As Integer
        Dim result As Integer = 10
        sessionSalt = ""
        sessionId = ""
        Dim postData As String = ""
        Dim extraText As String = ""
        Dim keyBytes() As Byte
        Dim updateSql As String = ""
        Dim response As String = ""
        Dim replyBody As String = ""
        Dim userKey As String = ""
        Dim cloudInput As String = ""

        Dim endpoint As String = "/startsync"
        ' AppSettings.c3440 is treated as hex elsewhere in this class. Here it is RSA-encrypted as
        ' text with the default code page.
        Dim encryptedId As String = Encrypt(AppSettings.c3440)
        Dim firstRunFlag As String = IIf(isFirstRun, AppConfig.DigitOneText, AppConfig.DigitZeroText).ToString()
        Dim cWH As String = ""
        ' And (not AndAlso) evaluates both lengths. The prefix is used only when both values are
        ' non-empty, and it is placed directly before the RSA hex inside o= with no separator.
        If AppSettings.c3012.Length > 0 And AppSettings.c2925.Length > 0 Then
            cWH = AppSettings.c3012 & AppSettings.c2925
        End If

        postData = "o=" & cWH & encryptedId & "&v=" & clientVersion & "&f=" & firstRunFlag
        ' Any exception leaves response as "", which the "" branch below catches.
        Try
            response = c3498.HttpClientHelper.c1954(serverUrl & endpoint, postData, "application/x-www-form-urlencoded", "")
        Catch ex As Exception
        End Try

        ' Option Compare Text makes every = and <> string test in this file case-insensitive, so
        ' "XXX" and "xxx" both match here, and InStr with CompareMethod.Text ignores case in the
        ' same way.
        If response = "xxx" Then
            Return result
        ElseIf response = "" Or InStr(response, "None", CompareMethod.Text) > 0 Then
            If showMessages Then MsgBox(Localization.GetText("w2507", ""))
            Return result
        ElseIf InStr(1, response, "Error", CompareMethod.Text) > 0 Then
            If showMessages Then MsgBox(response)
            Return result
        End If
        ' Substring(0, 3) needs a reply of at least three characters. A shorter reply that passed
        ' the checks above raises an exception out of StartSync.
        If response.Substring(0, 3) = "88@" Then
            ' A reply starting "88@" makes Database.RandomizeRowFields run on the current database
            ' file, and StartSync then returns 10.
            Database.RandomizeRowFields(AppSettings.DatabasePath)
            Return result
        End If
        ' A reply starting "99@" starts the account-key exchange. A cached key row (p=111, q=1, f
        ' = idHash) is tried first. Only when no usable row exists does the code ask the user and
        ' call /acc.
        If response.Substring(0, 3) = "99@" Then
            ' HexFromString hashes the string's bytes, so idHash is the MD5 hex of the c3440 text.
            ' It marks the cached key row in column f.
            Dim idHash As String = CryptoSysPKI.Hash.HexFromString(AppSettings.c3440, CryptoSysPKI.HashAlgorithm.Md5)
            Dim recordId As ULong = Database.QueryId("p=111 and q=1 and f='" & idHash & "'", "", False)
            Dim storedKey As String = ""
            Dim masterKey As String = ""
            Dim masterSalt() As Byte = Nothing
            ' One timestamp is shared by every record hash and save statement in this branch, so
            ' all writes made during one StartSync call carry the same stamp.
            Dim nReqID As Long = Database.GetTimestamp(0)
            If recordId <> 0 Then
                Dim expiry As ULong = CULng(Database.QueryScalar("i", "a=" & recordId.ToString(), ""))
                If Database.GetTimestamp(0) > expiry Then
                    Dim cUpdate As String = Database.ComputeRecordHash(recordId, nReqID, "", "", "", "", "", "")
                    updateSql = Database.BuildSaveSql("b='',f='',t='" & cUpdate & "', i=0", recordId, 0, 0, nReqID)
                    Database.Execute(updateSql, False, "")
                    recordId = 0
                End If
                If recordId <> 0 Then
                    ' The MD5 of the hex-decoded c3440 yields 16 bytes, which is exactly an
                    ' AES-128 key. The cached key is stored encrypted under this value.
                    masterSalt = CryptoSysPKI.Hash.BytesFromBytes(ValueConverter.HexStringToBytes(AppSettings.c3440, 0), CryptoSysPKI.HashAlgorithm.Md5)

                    storedKey = Database.QueryScalar("b", "a=" & recordId.ToString(), "")
                    ' A non-empty result means the user typed the right key and /accchk accepted
                    ' it. The cached row is then wiped and 1 is returned. On any failure the code
                    ' returns 10 without contacting /acc.
                    If VerifyMasterKey(storedKey, masterSalt) <> "" Then
                        Dim cUpd As String = Database.ComputeRecordHash(recordId, nReqID, "", "", "", "", "", "")
                        updateSql = Database.BuildSaveSql("b='',f='',t='" & cUpd & "', i=0", recordId, 0, 0, nReqID)
                        Database.Execute(updateSql, False, "")
                        result = 1
                        Return result
                    End If
                    Return result
                End If

            End If
            ' Only on a run that is not the first, and only when c4319 is set, does the code ask
            ' for confirmation. "No" zeroes settings 30–32, clears c4319 and IsBusy, and aborts.
            ' "Yes" sets all three settings to one.
            If isFirstRun = False Then
                If AppSettings.c4319 Then
                    If MessageBox.Show(Localization.GetText("w2509", ""), AppConfig.AppTitle,
                                MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                                MessageBoxDefaultButton.Button1,
                                MessageBoxOptions.DefaultDesktopOnly) = Windows.Forms.DialogResult.No Then
                        AppSettings.Values(31) = AppConfig.DigitZeroText
                        AppSettings.Values(32) = AppConfig.DigitZeroText
                        AppSettings.Values(30) = AppConfig.DigitZeroText
                        AppSettings.c4319 = False
                        AppConfig.IsBusy = False
                        Return result
                    End If
                    AppSettings.Values(31) = AppConfig.DigitOneText
                    AppSettings.Values(32) = AppConfig.DigitOneText
                    AppSettings.Values(30) = AppConfig.DigitOneText
                    AppSettings.c4319 = True
                End If
            End If
            ' Mid is 1-based, so index 4 drops the "99@" prefix. The remainder is split in half. A
            ' 64-character body gives userKey = characters 1–32 and sessionSalt = 33–64. A
            ' 65-character body gives 32 and 33, because the integer division rounds down.
            replyBody = Mid(response, 4)
            userKey = Left(replyBody, replyBody.Length \ 2)
            sessionSalt = Mid(replyBody, replyBody.Length \ 2 + 1)

            cloudInput = ShowCloudDialog(2)
            If cloudInput = "" Then Return result

            ' The dialog text uses Chr(31) as a field separator and must contain at least three
            ' fields, or the indexing below throws.
            Dim cSplit() As String = cloudInput.Split(Chr(31))
            Dim cMDBSalt As String = cSplit(0)
            Dim cMDBLid As String = cSplit(1)
            Dim cMDBexpreq As String = cSplit(2)

            Dim header As New Header2
            header = CipherHelper.ReadAccountCard()
            Dim cDBexp As Date = ValueConverter.DayNumberToDate(header.Flags)
            ' Keeps only the text after the last backslash. With no backslash, InStrRev returns 0
            ' and Mid starts at 1, so the whole path is kept.
            Dim cMDBPath As String = Mid(AppSettings.DatabasePath, InStrRev(AppSettings.DatabasePath, "\", , vbTextCompare) + 1)
            ' The dialog fields, the database file name and the card's expiry as "yyyy-MM-dd
            ' 00:00:00" are joined with Chr(31) to form the /acc plaintext.
            cloudInput = cloudInput & Chr(31) & cMDBPath & Chr(31) & Format(cDBexp, "yyyy-MM-dd") & " 00:00:00"

            endpoint = "/acc"

            ' Both userKey and c3440 must be hex, because they are concatenated before hex
            ' decoding. Their MD5 is the 16-byte AES key that encrypts this request and decrypts
            ' the key returned in the "2" reply.
            keyBytes = CryptoSysPKI.Hash.BytesFromBytes(ValueConverter.HexStringToBytes(userKey & AppSettings.c3440, 0), CryptoSysPKI.HashAlgorithm.Md5)
            ' s= returns the sessionSalt taken from the "99@" reply, so /acc can be tied to that
            ' reply.
            postData = "a=" & EncryptPayload(keyBytes, cloudInput) & "&s=" & sessionSalt & "&lang=" & languageCode

            ' This call has no Try block, unlike the /startsync call, so a transport exception
            ' leaves StartSync.
            response = c3498.HttpClientHelper.c1954(serverUrl & endpoint, postData, "application/x-www-form-urlencoded", "")
            ' The tests run in order: contains "Error"; contains "xxx"; empty; exactly
            ' DigitTwoText; then a numeric first character. A bare "2" is caught before it can
            ' reach Case 2 below.
            If InStr(1, response, "Error", CompareMethod.Text) > 0 Then
                MessageBox.Show(response, AppConfig.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf InStr(1, response, "xxx", CompareMethod.Text) > 0 Then
                MessageBox.Show(response, AppConfig.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf response = "" Then
                MessageBox.Show(Localization.GetText("w2507", ""), AppConfig.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf response = AppConfig.DigitTwoText Then
                MessageBox.Show(Localization.GetText("w2534", ""), AppConfig.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf IsNumeric(response.Substring(0, 1)) Then
                ' Case 3 returns 10. Case 0 sets settings 30–32 to one and falls through to return
                ' 0. Case 2 stores the key. Cases 4–6 show messages and return their own digit.
                ' Any other digit returns itself without a message.
                Select Case CInt(response.Substring(0, 1))
                    Case 3
                        MessageBox.Show(Localization.GetText("w2527", ""), AppConfig.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return result
                    Case 0
                        MessageBox.Show(Localization.GetText("w2532", ""), AppConfig.AppTitle, MessageBoxButtons.OK,
                            MessageBoxIcon.None)

                        AppSettings.Values(32) = AppConfig.DigitOneText
                        AppSettings.Values(30) = AppConfig.DigitOneText
                        AppSettings.Values(31) = AppConfig.DigitOneText
                    Case 2 'OK
                        ' The key reply is laid out as "2" + hex(IV + ciphertext) + sessionSalt.
                        ' The length of the salt is cut from the end, but only after InStr finds
                        ' the salt somewhere in the reply.
                        If InStr(response, sessionSalt, CompareMethod.Text) > 0 Then
                            response = Left(response, response.Length - sessionSalt.Length)
                        Else
                            MessageBox.Show(Localization.GetText("w2531", ""), AppConfig.AppTitle, MessageBoxButtons.OK,
                            MessageBoxIcon.Exclamation)
                            Return result
                        End If
                        ' Substring(1) removes the leading "2". What remains is the hex form
                        ' produced by the server's equivalent of EncryptPayload.
                        storedKey = response.Substring(1)
                        masterKey = System.Text.Encoding.UTF8.GetString(DecryptPayload(keyBytes, storedKey, "Hex"))

                        masterSalt = CryptoSysPKI.Hash.BytesFromBytes(ValueConverter.HexStringToBytes(AppSettings.c3440, 0), CryptoSysPKI.HashAlgorithm.Md5)
                        Dim encryptedMaster As String = EncryptPayload(masterSalt, masterKey)
                        recordId = Database.QueryId("d=0 and p=111 and q=1", "", True)
                        Dim recordHash As String = Database.ComputeRecordHash(recordId, nReqID, encryptedMaster, idHash, "", "", "", "")
                        updateSql = Database.BuildSaveSql("b='" & encryptedMaster & "',f='" & idHash & "',t='" & recordHash & "',i=" & CStr(Database.GetTimestamp(5)), recordId, 0, 0, nReqID)
                        Database.Execute(updateSql, False, "")
                        ' The key is verified immediately. On success the just-written row is
                        ' found again by idHash and emptied, so a cached key remains only after a
                        ' failed or cancelled verification.
                        If VerifyMasterKey(encryptedMaster, masterSalt) <> "" Then
                            recordId = Database.QueryId("p=111 and q=1 and f='" & idHash & "'", "", False)
                            If recordId <> 0 Then
                                recordHash = Database.ComputeRecordHash(recordId, nReqID, "", "", "", "", "", "")
                                updateSql = Database.BuildSaveSql("b='',f='',t='" & recordHash & "', i=0", recordId, 0, 0, nReqID)
                                Database.Execute(updateSql, False, "")
                            End If
                            result = 1
                            Return result
                        End If
                        Return result
                    Case 4
                        MessageBox.Show(Localization.GetText("w2513", ""), AppConfig.AppTitle, MessageBoxButtons.OK,
                            MessageBoxIcon.Exclamation)
                    Case 5
                        MessageBox.Show(Localization.GetText("w2148", ""), AppConfig.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Case 6
                        MessageBox.Show(Localization.GetText("w2676", ""), AppConfig.AppTitle, MessageBoxButtons.OK,
                                       MessageBoxIcon.Exclamation)
                End Select
                ' Reached by Cases 0, 4, 5, 6 and unlisted digits. The caller receives the first
                ' digit as the result.
                result = CInt(response.Substring(0, 1))
            End If
        Else
            ' A normal reply is split in half. For a 40-character reply, the first 20 characters
            ' become sessionId and the last 20 become sessionSalt.
            sessionId = response.Substring(0, response.Length \ 2)
            sessionSalt = response.Substring(response.Length \ 2)
            result = 0
        End If
        Return result
    End Function

    ''' <summary>
    ''' Returns the decrypted key only after two checks pass: the user types a hex string whose MD5
    ''' equals the stored value, and /accchk then answers with a leading DigitZeroText. Every other
    ''' path returns "". Up to four wrong entries are allowed, because the counter is checked before
    ''' it is incremented: mismatches at counts 0, 1 and 2 offer Retry, and the fourth mismatch ends
    ''' the function.
    ''' </summary>
    Private Function VerifyMasterKey(encryptedKey As String, saltKey() As Byte) As String
        VerifyMasterKey = ""
        Dim lLoopCnt As Integer = 0
        ' saltKey must be the same 16-byte key that encrypted the value. The plaintext is expected
        ' to be an MD5 hex string.
        Dim decryptedKey As String = System.Text.Encoding.UTF8.GetString(DecryptPayload(saltKey, encryptedKey, "Hex"))
        Do
            Dim keyInput As String = InputBox(Localization.GetText("w2512", ""))
            If keyInput = "" Then Exit Function
            ' The typed text is decoded from hex and then hashed. The comparison below ignores
            ' case because of Option Compare Text.
            Dim inputHash As String = CryptoSysPKI.Hash.HexFromString(CryptoSysPKI.Cnv.StringFromHex(keyInput), CryptoSysPKI.HashAlgorithm.Md5)

            If inputHash <> decryptedKey Then
                If lLoopCnt > 2 Then
                    Exit Function
                ElseIf MessageBox.Show(Localization.GetText("w2675", ""), "", MessageBoxButtons.RetryCancel) = Windows.Forms.DialogResult.Cancel Then
                    Exit Function
                End If
                lLoopCnt += 1
            Else
                Exit Do
            End If
        Loop
        ' The request carries the key and c3440, separated by a space and RSA-encrypted, in one
        ' form field.
        Dim x As String = "a=" & Encrypt(decryptedKey & " " & AppSettings.c3440) & "&lang=" & languageCode

        Dim endpoint As String = "/accchk"
        ' If the call raises an error, response stays Nothing. In Visual Basic, Nothing = "" is
        ' True, so the empty-reply branch handles it.
        On Error Resume Next
        Dim response As String = c3498.HttpClientHelper.c1954(serverUrl & endpoint, x, "application/x-www-form-urlencoded", "")
        On Error GoTo 0
        If InStr(1, response, "Error", CompareMethod.Text) > 0 Then
            MessageBox.Show(response, AppConfig.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function
        ElseIf response = "xxx" Then
            MessageBox.Show(response, AppConfig.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Function
        ElseIf response = "" Then
            MessageBox.Show(Localization.GetText("w2507", ""), AppConfig.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function
        End If
        Select Case Left(response, 1)
            Case AppConfig.DigitZeroText 'OK

                MessageBox.Show(Localization.GetText("w2533", ""), AppConfig.AppTitle, MessageBoxButtons.OK,
                                 MessageBoxIcon.None)
                VerifyMasterKey = decryptedKey
            Case Else
                MsgBox(Localization.GetText("w0023", ""))
        End Select

    End Function
    ''' <summary>
    ''' Shows the shared default CloudBackupDialog instance at the requested page and returns its
    ''' Result. On Cancel it returns "" and leaves the form undisposed. Otherwise the form is
    ''' disposed, so My.Forms creates a fresh instance on next use.
    ''' </summary>
    Private Function ShowCloudDialog(page As Integer) As String
        Dim dialogText As String = ""
        Dim cForm As CloudBackupDialog = My.Forms.CloudBackupDialog
        cForm.ShowPage(page)
        cForm.BringToFront()
        If cForm.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            dialogText = cForm.Result
            cForm.Dispose()
            cForm = Nothing
        End If
        Return dialogText
    End Function

    ''' <summary>
    ''' Always returns "" and reports its outcome only through message boxes. The dialog text must
    ''' start with DigitThreeText. The whole text, including that leading character, is encrypted
    ''' under the salt key.
    ''' </summary>
    Public Function ChangePassword() As String
        ChangePassword = ""
        'ask for pw
        Dim cPW As String = ShowCloudDialog(4)
        If cPW = "" Then
            Exit Function
        End If
        If Left(cPW, 1) <> AppConfig.DigitThreeText Then Exit Function

        'get salt
        Dim salt As PageInfo = RequestSalt(2)
        ' A Level of 1 means the /reqsalt request failed. A Level of 2 means its reply decrypted
        ' to nothing.
        If salt.Level > 0 Then
            MessageBox.Show("Error " & salt.Level.ToString)
            Exit Function
        End If
        Dim encrypted As String = EncryptPayload(salt.Payload, cPW)
        Dim x As String = "a=" & encrypted & "&s=" & salt.Title & "&lang=" & languageCode

        Dim endpoint As String = "/chgpw"
        On Error Resume Next
        Dim response As String = c3498.HttpClientHelper.c1954(serverUrl & endpoint, x, "application/x-www-form-urlencoded", "")
        On Error GoTo 0
        ' Any "Error" text, an empty reply or "xxx" is shown to the user as it stands. A Nothing
        ' reply also counts as "" here.
        If InStr(1, response, "Error", CompareMethod.Text) > 0 Or response = "" Or response = "xxx" Then
            MsgBox(response)
            Exit Function
        End If
        ' A leading 1 shows w2513 and a leading 2 shows w2515. Any other non-zero first character
        ' exits silently, and only 0 reaches the success message.
        If Left(response, 1) = AppConfig.DigitOneText Then
            MsgBox(Localization.GetText("w2513", ""))
            Exit Function
        ElseIf Left(response, 1) = AppConfig.DigitTwoText Then
            MsgBox(Localization.GetText("w2515", ""))
            Exit Function
        ElseIf Left(response, 1) <> AppConfig.DigitZeroText Then
            Exit Function
        End If
        MsgBox(Localization.GetText("w2516", ""))
    End Function

    ''' <summary>
    ''' Runs in two steps against /pwforg. Step "a=1" sends "userId newId" under the salt key and
    ''' receives an encrypted key hash. After the user types a matching key, step "a=2" sends that
    ''' hash RSA-encrypted. The function returns newId only when the second reply starts with
    ''' DigitZeroText; every other path returns "".
    ''' </summary>
    Public Function ResetForgottenPassword(userId As String, newId As String) As String
        Dim cRet As String = ""
        Dim cKey As String = "", keyInput As String = "", cPost As String = "", response As String = ""
        Dim unusedBytes() As Byte = Nothing
        Dim keyHash As String = ""
        Dim requestStamp As Long = Database.GetTimestamp(0)
        Dim cNewPW As String = ""

        If userId = "" Then Return cRet
        Dim idHash As String = CryptoSysPKI.Hash.HexFromString(userId, CryptoSysPKI.HashAlgorithm.Md5)

        'get salt
        Dim salt As PageInfo = RequestSalt(5)
        If salt.Level > 0 Then
            MessageBox.Show("Error " & salt.Level.ToString)
            Return cRet
        End If
        Dim endpoint As String = "/pwforg"
        Dim encrypted As String = EncryptPayload(salt.Payload, userId & " " & newId)
        ' The step digit is written directly in front of the hex ciphertext, with no separator.
        cPost = "a=1" _
            & encrypted _
            & "&s=" & salt.Title & "&lang=" & languageCode
        Try
            response = c3498.HttpClientHelper.c1954(serverUrl & endpoint, cPost, "application/x-www-form-urlencoded", "")
        Catch ex As Exception
        End Try
        If InStr(1, response, "Error", CompareMethod.Text) > 0 Then
            MsgBox(response)
            Return cRet
        ElseIf response = "" Or response = "xxx" Then
            MsgBox(Localization.GetText("w2507", ""))
            Return cRet
        End If
        Dim statusCode As String = Left(response, 1)
        If statusCode = AppConfig.DigitOneText Then
            MessageBox.Show(Localization.GetText("w2513", ""))
            Return cRet
        ElseIf statusCode = AppConfig.DigitThreeText Then
            MessageBox.Show(Localization.GetText("session_timeout", ""))
            Return cRet
        ElseIf statusCode <> AppConfig.DigitZeroText Then
            MessageBox.Show(Localization.GetText("w2529", ""))
            Return cRet
        End If
        ' The reply is laid out as status digit + hex(IV + ciphertext) + salt.Title. The length of
        ' the Title is cut from the end once InStr finds it.
        If InStr(response, salt.Title, CompareMethod.Text) > 0 Then
            response = Left(response, response.Length - salt.Title.Length)
        Else
            MessageBox.Show(Localization.GetText("w2531", ""))
            Return cRet
        End If
        ' statusCode is reused to hold the hex payload after the leading status digit.
        statusCode = response.Substring(1)
        cKey = System.Text.Encoding.UTF8.GetString(DecryptPayload(salt.Payload, statusCode, "Hex"))

        Dim lLoopCnt As Integer = 0
' The topmost dialog is lowered so that the InputBox appears above it, then raised again once
' input returns. A wrong entry jumps back here, and the same four-attempt limit as in
' VerifyMasterKey applies.
TRYAGAIN:
        My.Forms.CloudBackupDialog.TopMost = False
        My.Forms.CloudBackupDialog.SendToBack()
        keyInput = InputBox(Localization.GetText("w2512", ""))
        My.Forms.CloudBackupDialog.TopMost = True
        If keyInput = "" Then
            My.Forms.CloudBackupDialog.Close()
            Return cRet
        End If
        keyHash = CryptoSysPKI.Hash.HexFromString(CryptoSysPKI.Cnv.StringFromHex(keyInput), CryptoSysPKI.HashAlgorithm.Md5)

        If keyHash <> cKey Then
            If lLoopCnt > 2 Then
                My.Forms.CloudBackupDialog.Close()
                Return cRet
            ElseIf MessageBox.Show(Localization.GetText("w2675", ""), "", MessageBoxButtons.RetryCancel) = Windows.Forms.DialogResult.Cancel Then
                My.Forms.CloudBackupDialog.Close()
                Return cRet
            End If
            lLoopCnt += 1
            GoTo TRYAGAIN
        End If

        ' Step 2 sends the verified key hash, RSA-encrypted, behind the literal step digit "2".
        cPost = "a=" & "2" & Encrypt(cKey) & "&lang=" & languageCode
        Try
            response = c3498.HttpClientHelper.c1954(serverUrl & endpoint, cPost, "application/x-www-form-urlencoded", "")
        Catch ex As Exception
        End Try
        ' The dialog is lowered after the reply. Success raises it to topmost again. The empty,
        ' "xxx" and non-zero outcomes close it, but an "Error" reply returns with the dialog still
        ' open.
        My.Forms.CloudBackupDialog.TopMost = False
        My.Forms.CloudBackupDialog.SendToBack()

        If InStr(1, response, "Error", CompareMethod.Text) > 0 Then
            MsgBox(response)
            Return cRet
        ElseIf response = "" Or response = "xxx" Then
            MsgBox(Localization.GetText("w2507", ""))
            My.Forms.CloudBackupDialog.Close()
            Return cRet
        End If
        Select Case Left(response, 1)
            Case AppConfig.DigitZeroText 'OK
                MsgBox(Localization.GetText("w2530", ""))
                cRet = newId
                My.Forms.CloudBackupDialog.TopMost = True
            Case Else
                MsgBox(Localization.GetText("w0023", ""))
                My.Forms.CloudBackupDialog.Close()
                Return cRet
        End Select
        Return cRet

    End Function
    ''' <summary>
    ''' Returns MD5(MD5(utf8) followed by utf8), which is always 16 bytes. For "ab", the 16-byte
    ''' inner hash and the 2 text bytes make an 18-element buffer, and that buffer is hashed again.
    ''' </summary>
    Public Function ComputeDoubleHash(text As String) As Byte()
        Dim bHash() As Byte = CryptoSysPKI.Hash.BytesFromBytes(System.Text.Encoding.UTF8.GetBytes(text), CryptoSysPKI.HashAlgorithm.Md5)
        Dim textBytes() As Byte = System.Text.Encoding.UTF8.GetBytes(text)
        Dim rv(bHash.Length + textBytes.Length - 1) As Byte
        bHash.CopyTo(rv, 0)
        textBytes.CopyTo(rv, bHash.Length)
        Dim doubleHash() As Byte = CryptoSysPKI.Hash.BytesFromBytes(rv, CryptoSysPKI.HashAlgorithm.Md5)
        Return doubleHash
    End Function


    ''' <summary>
    ''' Obtains a per-request key. A random nonce goes to the server RSA-encrypted. The reply is
    ''' hex(IV + ciphertext) under MD5(nonce). Its plaintext, as lower-case hex, is split into Title
    ''' (the first 32 characters, sent back as s=) and Comment (the rest). Payload = MD5(Title +
    ''' nonce hex + Comment bytes) is the AES key for the next request. Level is non-zero on
    ''' failure.
    ''' </summary>
    Public Function RequestSalt(Optional requestMode As Integer = 2) As PageInfo
        Dim salt As New PageInfo
        Dim helper As New EncryptionHelper()
        Dim nonce() As Byte = helper.GenerateRandomBytes(16, 16)
        Dim decrypted() As Byte 'decrypted id
        Dim nonceHash() As Byte
        Dim hexText As String = ""
        Dim endpoint As String = "/reqsalt"
        Dim x As String = "a=" & Encrypt(nonce) & "&m=" & requestMode.ToString

        Dim response As String = ""

        ' The cursor reset below still runs when the request fails, because On Error Resume Next
        ' continues after the failing call.
        Cursor.Current = Cursors.WaitCursor

        On Error Resume Next
        response = c3498.HttpClientHelper.c1954(serverUrl & endpoint, x, "application/x-www-form-urlencoded", "")
        On Error GoTo 0
        Cursor.Current = Cursors.Default

        If InStr(1, response, "Error", CompareMethod.Text) > 0 Or response = "" Or response = "xxx" Or response Is Nothing Then
            If showMessages Then
                MsgBox(response)
            End If
            salt.Level = 1
            Return salt
        End If
        nonceHash = CryptoSysPKI.Hash.BytesFromBytes(nonce, CryptoSysPKI.HashAlgorithm.Md5)
        decrypted = DecryptPayload(nonceHash, response, "Hex")
        ' An empty decryption result is reported as Level 2, separately from transport failures,
        ' which are reported as Level 1.
        If decrypted.Length = 0 Then
            salt.Level = 2
            Return salt
        End If
        hexText = CryptoSysPKI.Cnv.ToHex(decrypted).ToLower

        salt.Url = CryptoSysPKI.Cnv.ToHex(nonce).ToLower
        ' At least 16 decrypted bytes (32 hex characters) are required. For 48 bytes, Title gets
        ' 32 characters and Comment gets the remaining 64.
        salt.Title = hexText.Substring(0, 32)
        salt.Comment = hexText.Substring(32)
        ' The server sees Title, Comment and the nonce, so both sides can derive the same value.
        ' MD5 yields the 16 bytes that AES-128 needs.
        salt.Payload = CryptoSysPKI.Hash.BytesFromBytes(ValueConverter.HexStringToBytes(salt.Title & salt.Url & salt.Comment, 0), CryptoSysPKI.HashAlgorithm.Md5)

        Return salt


    End Function

    ''' <summary>
    ''' Returns 1 when /setexpdt answers with anything other than an error, an empty reply, "xxx" or
    ''' a leading DigitOneText. The function also changes showMessages for the whole instance. The
    ''' leading-1 message appears even when showErrors is False.
    ''' </summary>
    Public Function SetExpiryDate(expiry As Date, offset As Integer, Optional showErrors As Boolean = False) As Integer
        SetExpiryDate = 0
        showMessages = showErrors
        Dim expiryText As String = expiry.ToString("yyyy-MM-dd")

        'get salt
        Dim salt As PageInfo = RequestSalt(2)
        If salt.Level > 0 Then
            If showErrors Then MessageBox.Show("Error " & salt.Level.ToString)
            Exit Function
        End If
        ' The plaintext is "c3440|yyyy-MM-dd|offset", with the literal dashes from the format
        ' string.
        Dim cSetExp As String = EncryptPayload(salt.Payload, AppSettings.c3440 & "|" & expiryText & "|" & offset.ToString)
        Dim x As String = "a=" & cSetExp & "&s=" & salt.Title


        Dim endpoint As String = "/setexpdt"
        On Error Resume Next
        Dim response As String = c3498.HttpClientHelper.c1954(serverUrl & endpoint, x, "application/x-www-form-urlencoded", "")
        On Error GoTo 0
        If InStr(1, response, "Error", CompareMethod.Text) > 0 Then
            If showErrors Then MsgBox(response)
        ElseIf response = "" Or response = "xxx" Or response Is Nothing Then
            If showErrors Then MsgBox(Localization.GetText("w2522", ""))
        ElseIf Left(response, 1) = AppConfig.DigitOneText Then
            MsgBox(Localization.GetText("w2513", ""))
        Else
            SetExpiryDate = 1
        End If

    End Function


    ''' <summary>
    ''' The server returns hex(IV + ciphertext) encrypted with the raw random bytes as the AES key,
    ''' so only this call can read the reply. The function returns "" on any failure marker.
    ''' SyncExpiryDate parses the text as a date, an "@", and an offset.
    ''' </summary>
    Public Function GetExpiryDate(currentExpiry As Date, offset As Integer) As String
        GetExpiryDate = ""
        'get random raw id
        Dim helper As New EncryptionHelper
        Dim nonce() As Byte = helper.GenerateRandomBytes(16, 16)
        randomKey = CryptoSysPKI.Cnv.ToHex(nonce).ToLower
        Dim postData As String = ""

        Dim endpoint As String = "/getexpdt"
        Dim expiryText As String = currentExpiry.ToString("yyyy-MM-dd")
        Dim offsetText As String = offset.ToString
        ' Layout: hex random key, then c3440, a space, the date, "@", and the offset, all
        ' RSA-encrypted together. Everything must fit within the OAEP length limit.
        postData = "o=" & Encrypt(randomKey & AppSettings.c3440 & " " & expiryText & "@" & offsetText) & "&v=" & clientVersion
        On Error Resume Next
        Dim response As String = c3498.HttpClientHelper.c1954(serverUrl & endpoint, postData, "application/x-www-form-urlencoded", "")
        On Error GoTo 0
        If response = "" Or response = "xxx" Or response = "None" Then
            Return ""
        ElseIf response Is Nothing Then
            Return ""
        ElseIf InStr(1, response, "Error", CompareMethod.Text) > 0 Then
            Return ""
        End If

        'now decrypt response
        Dim plainText As String = System.Text.Encoding.UTF8.GetString(DecryptPayload(nonce, response, "Hex"))
        If plainText Is Nothing Then plainText = ""
        Return plainText
    End Function

    ''' <summary>
    ''' Reports a size value under a fresh salt key and returns 1 whenever /sfsz answers without an
    ''' error or empty marker. The reply text is not inspected further. Salt failures are shown
    ''' regardless of showErrors.
    ''' </summary>
    Public Function SendSizeRecord(size As Long, Optional showErrors As Boolean = False) As Integer
        SendSizeRecord = 0
        'get device salt
        Dim salt As PageInfo = RequestSalt(2)
        If salt.Level > 0 Then
            MessageBox.Show("Error " & salt.Level.ToString)
            Exit Function
        End If
        Dim encrypted As String = EncryptPayload(salt.Payload, AppSettings.c3440 & "|" & size.ToString)
        Dim x As String = "a=" & encrypted & "&s=" & salt.Title

        Dim endpoint As String = "/sfsz"
        On Error Resume Next
        Dim response As String = c3498.HttpClientHelper.c1954(serverUrl & endpoint, x, "application/x-www-form-urlencoded", "")
        On Error GoTo 0
        If InStr(1, response, "Error", CompareMethod.Text) > 0 Then
            If showErrors Then MsgBox(response)
            Exit Function
        ElseIf response = "" Or response = "xxx" Or response Is Nothing Then
            If showErrors Then MsgBox(Localization.GetText("w2522", ""))
            Exit Function
        End If
        SendSizeRecord = 1


    End Function

    ''' <summary>
    ''' Restores a server copy into a new local database. The user's request goes to /listdb, and
    ''' the user picks a database and a folder. Any existing file with the same name is renamed
    ''' aside. The schema is created, chunks are pulled from /downdb until the server's flag ends,
    ''' and each record is decrypted with a key derived from the chosen server file name. On success
    ''' it returns a status message; otherwise it returns "" or a server/error text.
    ''' </summary>
    Public Function DownloadDatabase() As String
        Dim cBackupName As String = "", cTmpStr As String = ""
        Dim startStamp As Long = Database.GetTimestamp(0)

        DownloadDatabase = ""
        Dim cloudInput As String = ShowCloudDialog(1)
        If cloudInput = "" Then Exit Function
        If Left(cloudInput, 1) <> AppConfig.DigitOneText Then Exit Function
        Dim salt As PageInfo = RequestSalt(2)
        If salt.Level > 0 Then
            MessageBox.Show("Error " & salt.Level.ToString)
            Exit Function
        End If
        Dim encrypted As String = EncryptPayload(salt.Payload, cloudInput)

        Dim x As String = "a=" & encrypted & "&s=" & salt.Title

        Dim cSQL As String = ""
        Dim response As String = ""
        Cursor.Current = Cursors.WaitCursor

        Dim endpoint As String = "/listdb"
        Try
            response = c3498.HttpClientHelper.c1954(serverUrl & endpoint, x, "application/x-www-form-urlencoded", "")
        Catch ex As Exception
        End Try

        Cursor.Current = Cursors.Default
        ' On these outcomes the reply text itself becomes the result, so the caller shows it as
        ' the message.
        If InStr(1, response, "Error", CompareMethod.Text) > 0 Or response = "" Or response = "None" Or response = "xxx" Then
            DownloadDatabase = response
            Exit Function

        ElseIf response = AppConfig.DigitOneText Then
            DownloadDatabase = Localization.GetText("w2513", "")
            Exit Function

        ElseIf response = AppConfig.DigitTwoText Then
            DownloadDatabase = Localization.GetText("w2514", "")
            Exit Function
        ElseIf response = AppConfig.DigitThreeText Then
            DownloadDatabase = "Timeout."
            Exit Function
        End If

        cTmpStr = System.Text.Encoding.UTF8.GetString(DecryptPayload(salt.Payload, response, "Hex"))
        If cTmpStr = "" Then Exit Function
        ' The list is laid out as "header|id|name|date|id|name|date…". Element 0 is skipped and
        ' each triple fills one row. For example, seven elements give rows at i = 1 and i = 4. A
        ' trailing partial triple makes the i + 1 or i + 2 index throw.
        Dim dbList() As String = cTmpStr.Split("|"c)
        If dbList.Length < 2 Then
            DownloadDatabase = Localization.GetText("w2523", "")
            Exit Function
        End If

        With My.Forms.CloudBackupDialog
            .DatabaseList.Columns(0).Width = CInt(.DatabaseList.Width * 0.4)
            .DatabaseList.Columns(1).Width = CInt(.DatabaseList.Width * 0.5)
            Dim cLI As ListViewItem = Nothing
            For i As Integer = 1 To dbList.Length - 1 Step 3
                cLI = .DatabaseList.Items.Add(dbList(i + 1))
                cLI.SubItems.Add("")
                Try
                    ' Unparsable dates leave the date column blank instead of stopping the list.
                    cLI.SubItems(1).Text = CStr(Date.Parse(dbList(i + 2)))
                Catch ex As Exception

                End Try
                ' The Tag keeps the server-side identifier for the chosen row, separate from the
                ' displayed name.
                cLI.Tag = dbList(i)
            Next
        End With

        'ask for server db file name
        cTmpStr = ShowCloudDialog(3)
        If cTmpStr = "" Then Exit Function
        ' The page-3 dialog returns the server file name and the local file name, separated by
        ' Chr(31).
        Dim cNams() As String = cTmpStr.Split(Chr(31))

        Dim cServerFileName As String = cNams(0)
        Dim mLocalFileName As String = cNams(1)


        Dim cPath As New System.Windows.Forms.FolderBrowserDialog
        Dim cLogPath As String = ""
' If renaming an existing file fails, the folder picker is shown again so another location can be
' chosen.
OPENCLIENT:
        If cPath.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Function
        cLogPath = cPath.SelectedPath
        Dim cDBName As String = cLogPath & "\" & mLocalFileName
        If File.Exists(cDBName) Then
            ' RenameFile takes a new name only, not a path, so the backup stays in the same folder
            ' under the name plus a timestamp suffix.
            cBackupName = mLocalFileName & "_" & Database.GetTimestamp(0).ToString
            Try
                My.Computer.FileSystem.RenameFile(cDBName, cBackupName)
            Catch ex As Exception
                MsgBox("Error: " & ex.Message & ". " & Localization.GetText("w0912", ""))
                GoTo OPENCLIENT
            End Try
        End If
        ' File.Create returns an open FileStream. Closing it at once leaves an empty file for the
        ' database layer to open.
        Dim newFile = System.IO.File.Create(cDBName)
        newFile.Close()
        ' The application's database path is switched to the new file before the schema and record
        ' writes.
        AppSettings.DatabasePath = cDBName

        cSQL = Database.GetSchemaSql()
        Database.Execute(cSQL, False, "")

        Cursor.Current = Cursors.WaitCursor
        Dim nOffset As Integer = 0
        Dim cTotal As Integer = 0
        Dim unusedParts() As String = {}
        Dim lParts As Integer = 0
        Dim moreFlag As String = AppConfig.DigitOneText
        Dim partFlag As String = AppConfig.DigitZeroText
        Dim errMsg As String = ""
        Dim fields() As String = Nothing
        ' The server file name must be hex. Its MD5 is the 16-byte AES key for every record in the
        ' download.
        Dim fileKey() As Byte = CryptoSysPKI.Hash.BytesFromBytes(ValueConverter.HexStringToBytes(cServerFileName, 0), CryptoSysPKI.HashAlgorithm.Md5)
        WaitMessageForm.labMsg.Text = Localization.GetText("w0913", "") & "..."
        WaitMessageForm.Show()
        ' A ".nc" side file exists while the download runs. It is deleted only on the success
        ' path, so it remains after an EXITTRY exit.
        newFile = System.IO.File.Create(cDBName & ".nc")
        newFile.Close()

        ' Each /downdb reply is laid out as "more|part|base64(md5 hex)@rec@rec…". The loop repeats
        ' while the first header field equals DigitOneText, and it leaves through EXITTRY on a
        ' reply without "|" or "@" or on a hash mismatch.
        While moreFlag = AppConfig.DigitOneText
            encrypted = EncryptPayload(salt.Payload, cServerFileName)

            x = "a=" & encrypted & "&s=" & salt.Title


            endpoint = "/downdb"
            response = c3498.HttpClientHelper.c1954(serverUrl & endpoint, x, "application/x-www-form-urlencoded", "")
            nOffset = InStrRev(response, "|", , vbTextCompare)
            If nOffset = 0 Then
                MsgBox(response)
                GoTo EXITTRY
            End If
            ' There must be text after the last "|", meaning the hash and the records. The base64
            ' and its URL-safe form contain no "|", so that last bar belongs to the header.
            If Len(response) > nOffset Then
                lParts = InStr(1, response, "@", vbTextCompare)
                If lParts = 0 Then GoTo EXITTRY
                Dim header As String = Left(response, lParts - 1)
                Dim headerParts() As String = header.Split("|"c)
                moreFlag = headerParts(0)
                partFlag = headerParts(1)
                errMsg = headerParts(2)
                Dim uDec As String = System.Text.Encoding.UTF8.GetString(System.Convert.FromBase64String(errMsg))
                ' cSht starts at the first "@", so the MD5 covers that "@" and everything after
                ' it. That is the same span SendBlock hashes on the sending side.
                Dim cSht As String = Mid(response, lParts)
                If CryptoSysPKI.Hash.HexFromBytes(System.Text.Encoding.UTF8.GetBytes(cSht), CryptoSysPKI.HashAlgorithm.Md5) <> uDec Then
                    GoTo EXITTRY
                End If
                ' Undoes the URL-safe substitutions the sender made so that the base64 decodes.
                ' Splitting then leaves an empty element 0, which is why the loop starts at 1.
                cSht = cSht.Replace("-", "+").Replace("_", "/")
                Dim ss() As String = cSht.Split("@"c)
                Dim myString As New StringBuilder
                Dim nsql As New StringBuilder
                Dim cCommand As String = ""
                For i As Integer = 1 To ss.Length - 1
                    WaitMessageForm.labMsg.Text = Localization.GetText("w2911", "Saving record ") & (i + cTotal).ToString
                    Application.DoEvents()

                    cCommand = System.Text.Encoding.UTF8.GetString(DecryptPayload(fileKey, ss(i), "Base64"))

                    fields = cCommand.Split("|"c)

                    ' Records with 15 or fewer fields are skipped. BuildRecordSql also rejects
                    ' malformed ones by returning "".
                    If fields.Length > 15 Then
                        myString.Append(BuildRecordSql(fields))
                    End If
                Next

                cTotal = cTotal + ss.Length
                ' The record statements of one chunk are wrapped between AppConfig constants 320
                ' and 321 and run in a single Execute call.
                cSQL = AppConfig.GetConstantText(320) & myString.ToString & AppConfig.GetConstantText(321)
                Database.Execute(cSQL, False, "")
            Else
                GoTo EXITTRY
            End If
        End While
        Database.Vacuum("")

        ' Writes the download start stamp to the import column (i) of the sync marker row.
        UpdateSyncMarker(startStamp, True)
        File.Delete(cDBName & ".nc")
        Cursor.Current = Cursors.Default
        WaitMessageForm.Text = ""
        WaitMessageForm.Close()

        DownloadDatabase = Localization.GetText("w2524", "") & vbCrLf & "   " & AppSettings.DatabasePath & IIf(cBackupName = "", "", vbCrLf & "(" & Localization.GetText("w2525", "") & cBackupName & ")").ToString
        Exit Function
EXITTRY:
        Cursor.Current = Cursors.Default
        WaitMessageForm.Text = ""
        WaitMessageForm.Close()

    End Function
    ''' <summary>
    ''' Returns column i of the sync marker row (p=6, d=0). If several rows match, the last one read
    ''' wins; if none match, the result is 0.
    ''' </summary>
    Private Function GetSyncIndex() As Integer
        Dim cRet As Integer = 0
        Dim sql As String = "select i from tt where d=0 and p=6;"
        Dim cDT As DataTable = Database.QueryTable(sql, "")
        If cDT.Rows.Count > 0 Then
            For Each row As DataRow In cDT.Rows
                cRet = CInt(row("i"))
            Next
        End If
        cDT = Nothing
        Return cRet
    End Function
    ''' <summary>
    ''' Same lookup as GetSyncIndex, but returns the row key a. UpdateSyncMarker uses it to decide
    ''' between insert and update.
    ''' </summary>
    Private Function GetSyncRecordId() As ULong
        Dim cRet As ULong = 0
        Dim sql As String = "select a from tt where d=0 and p=6;"
        Dim cDT As DataTable = Database.QueryTable(sql, "")
        If cDT.Rows.Count > 0 Then
            For Each row As DataRow In cDT.Rows
                cRet = CULng(row("a"))
            Next
        End If
        cDT = Nothing
        Return cRet
    End Function
    ''' <summary>
    ''' Stores a stamp in the marker row: column i for imports, or column j when isImport is False.
    ''' If no marker row exists, one is inserted with a new key, c = stamp, e = 0 and p = 6. Type 6
    ''' is the type that the export query excludes and that BuildRecordSql refuses to import.
    ''' </summary>
    Private Sub UpdateSyncMarker(stamp As Long, Optional isImport As Boolean = True)
        Dim recordId As ULong = GetSyncRecordId()
        Dim cFld As String = "i"
        If isImport = False Then cFld = "j"

        If recordId = 0 Then
            recordId = Database.GetNowStamp()
            Database.Execute("insert into tt (a,c,e,p," & cFld & ") values (" & CStr(recordId) & "," & CStr(stamp) & ",0,6," & CStr(stamp) & ");", False, "")
        Else
            Database.Execute(AppConfig.UpdateStatementPrefix & " " & cFld & "=" & CStr(stamp) & " where a=" & CStr(recordId), False, "")

        End If
    End Sub
    ''' <summary>
    ''' Plain form POST through HttpWebRequest without following redirects. ContentLength is set to
    ''' the UTF-8 byte count so that it matches the bytes written. GetResponse raises WebException
    ''' for error statuses, and this function lets that exception propagate. The reply is echoed to
    ''' the console before being returned.
    ''' </summary>
    Public Function PostForm(url As String, postData As String) As String
        Dim myReq As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
        myReq.AllowAutoRedirect = False
        myReq.ContentType = "application/x-www-form-urlencoded"
        myReq.ContentLength = System.Text.Encoding.UTF8.GetByteCount(postData)
        myReq.Method = "POST"
        myReq.KeepAlive = True
        Dim myResp As HttpWebResponse
        Dim myWriter As IO.Stream = myReq.GetRequestStream
        Dim encodedbytes As Byte() = System.Text.Encoding.UTF8.GetBytes(postData)
        myWriter.Write(encodedbytes, 0, encodedbytes.Length)
        myWriter.Close()

        myResp = CType(myReq.GetResponse, HttpWebResponse)
        Dim myDataStream As IO.Stream = myResp.GetResponseStream
        Dim myStreamReader As New IO.StreamReader(myDataStream)
        Dim responseString As String = myStreamReader.ReadToEnd()
        myStreamReader.Close()
        myResp.Close()
        Console.WriteLine(responseString)
        Return responseString

    End Function

    ''' <summary>
    ''' Convenience overload: encrypts the UTF-8 bytes and always returns hex.
    ''' </summary>
    Public Function EncryptPayload(key() As Byte, plainText As String) As String
        Dim plainBytes() As Byte = System.Text.Encoding.UTF8.GetBytes(plainText)
        EncryptPayload = EncryptPayload(key, plainBytes, "Hex")

    End Function
    ''' <summary>
    ''' AES-128-CBC with PKCS5 padding and a fresh random IV, returned as IV followed by ciphertext.
    ''' The key must be 16 bytes; every caller here passes an MD5 digest or a 16-byte nonce. A
    ''' 5-byte plaintext pads to 16 bytes, giving 32 bytes in total: 64 hex characters or 44 base64
    ''' characters. Any format other than "Hex" or "Base64" yields "".
    ''' </summary>
    Public Function EncryptPayload(key() As Byte, plainBytes() As Byte, Optional outputFormat As String = "Hex") As String
        Dim helper As New EncryptionHelper()

        Dim iv() As Byte = helper.GenerateRandomBytes(16, 16)
        Dim cipherBytes() As Byte = CryptoSysPKI.Cipher.Encrypt(plainBytes, key, iv,
                                                CryptoSysPKI.CipherAlgorithm.Aes128,
                                                CryptoSysPKI.Mode.CBC, CryptoSysPKI.Padding.Pkcs5)
        Dim combined(cipherBytes.Length + iv.Length - 1) As Byte
        iv.CopyTo(combined, 0)
        cipherBytes.CopyTo(combined, iv.Length)
        If outputFormat = "Hex" Then
            Return CryptoSysPKI.Cnv.ToHex(combined).ToLower
        ElseIf outputFormat = "Base64" Then
            Return Convert.ToBase64String(combined)
        End If

        Return ""
    End Function
    ''' <summary>
    ''' Any inputFormat other than "Hex" is decoded as Base64.
    ''' </summary>
    Public Function DecryptPayload(key() As Byte, encoded As String, Optional inputFormat As String = "Hex") As Byte()
        Dim data() As Byte = {}
        If inputFormat = "Hex" Then
            data = ValueConverter.HexStringToBytes(encoded, 0)
        Else
            data = System.Convert.FromBase64String(encoded)
        End If

        Return DecryptPayload(key, data)
    End Function
    ''' <summary>
    ''' Reverses EncryptPayload. The first 16 bytes are the IV and the rest is ciphertext, so 32
    ''' input bytes give a 16-byte ciphertext. The input must be at least 16 bytes long.
    ''' </summary>
    Public Function DecryptPayload(key() As Byte, data() As Byte) As Byte()
        Dim iv(15) As Byte '16 byte
        Dim cipherLen As Integer = data.Length - 16
        Dim cipherBytes(cipherLen - 1) As Byte
        Array.Copy(data, 0, iv, 0, iv.Length)
        Array.Copy(data, iv.Length, cipherBytes, 0, cipherBytes.Length)
        Dim plainBytes() As Byte = CryptoSysPKI.Cipher.Decrypt(cipherBytes, key, iv,
                                                CryptoSysPKI.CipherAlgorithm.Aes128,
                                                CryptoSysPKI.Mode.CBC, CryptoSysPKI.Padding.Pkcs5)
        Return plainBytes
    End Function
    ''' <summary>
    ''' Returns the /csub reply, or "" when it is empty or contains AppConfig constant 322. On an
    ''' exception the result is "99_" plus whatever response held. A failing request leaves response
    ''' empty, so the result is just "99_".
    ''' </summary>
    Public Function CheckSubscription(subscriptionData As String) As String
        Dim postData As String = "x=" & subscriptionData
        Dim endpoint As String = "/csub"
        Dim response As String = ""
        Try
            response = c3498.HttpClientHelper.c1954(serverUrl & endpoint, postData, "application/x-www-form-urlencoded", "")
            If response = "" Then
                Return ""
            End If
            If InStr(response, AppConfig.GetConstantText(322), CompareMethod.Text) > 0 Then

                Return ""
            End If
            Return response

        Catch ex As Exception
            Return "99_" & response

        End Try

    End Function
    ''' <summary>
    ''' Asks the server for the current expiry up to retries + 1 times. A reply "YYYY-MM-DD@3"
    ''' yields a 10-character date and an offset of 3. When the date is later than the card's, or
    ''' the offset differs, the card is saved and the loop ends. Otherwise it waits 2 s and tries
    ''' again. An empty reply skips the wait. The function returns the possibly updated header.
    ''' </summary>
    Public Function SyncExpiryDate(Optional retries As Integer = 0) As Header2
        Dim header As New Header2
        header = CipherHelper.ReadAccountCard()
        Dim cExp As Date = ValueConverter.DayNumberToDate(header.Flags)
        AppSettings.c0378 = header.Offset
        Dim newExpiry As Date = DateAdd(DateInterval.Day, -1, Now.Date)
        For i As Integer = 0 To retries

            Dim zResp As String = GetExpiryDate(cExp, header.Offset)
            ' Splitting "" or a reply with no "@" leaves no element 1. The Try block below ignores
            ' that, so c0378 keeps its earlier value.
            Dim cCode As String = zResp.Split("@"c)(0)
            Try
                AppSettings.c0378 = CInt(zResp.Split("@"c)(1))
            Catch ex As Exception

            End Try
            If cCode.Length > 9 Then
                ' Mid is 1-based, so characters 1–4, 6–7 and 9–10 are the year, month and day of a
                ' "yyyy-MM-dd" prefix.
                newExpiry = DateSerial(CInt(Mid(cCode, 1, 4)), CInt(Mid(cCode, 6, 2)), CInt(Mid(cCode, 9, 2))) ' new expdt
                If newExpiry > cExp Or AppSettings.c0378 <> header.Offset Then
                    Dim recordId As ULong = Database.QueryId("p=3", "", False)
                    header.Flags = ValueConverter.DateToDayNumber(newExpiry)
                    header.Offset = AppSettings.c0378
                    CipherHelper.SaveAccountCard(recordId, header.Flags, AppSettings.c0378, 15)
                    Exit For
                End If
                Threading.Thread.Sleep(2000)
            End If
        Next
        Return header

    End Function

    ''' <summary>
    ''' Writes an expiry day number into field b of the type-3 row. The value is encrypted with
    ''' CipherHelper.EncryptField for that record, and the record hash t is recomputed over it.
    ''' Column y is added only when yValue is not -1.
    ''' </summary>
    Private Sub SaveExpiryDate(expiry As Date, Optional yValue As Integer = -1)

        Dim recordId As ULong = Database.FindId("d=0 and p=3", "")
        Dim b As String = ValueConverter.DateToDayNumber(expiry).ToString
        Dim bID() As Byte = Nothing
        Dim y As String = CipherHelper.EncryptField(b, recordId, -1, bID)
        Dim n As Long = Database.GetTimestamp(0)
        Dim t As String = Database.GetRecordHash(recordId, n, y, "", "", "", "")
        Dim x As String = "b='" & y & "',t='" & t & "'"
        If yValue <> -1 Then x = x & ",y=" & yValue.ToString

        Dim i As String = Database.BuildSaveSql(x, recordId, 0, 0, n)
        Database.Execute(i, True, "")
    End Sub

    ''' <summary>
    ''' Two-way sync. StartSync must first open a session. Local rows changed since their last send
    ''' (or all rows on a full sync) are encrypted per record and sent in blocks through SendBlock.
    ''' The last server reply, or an explicit x=3 request, then supplies chunks to import. Returns
    ''' "exported|imported", or "" on early exits. The refresh timer is stopped for the duration and
    ''' restarted on most exits.
    ''' </summary>
    Public Function ExportImportDatabase(currentId As Long, fullSync As Boolean, showUi As Boolean) As String
        Dim i As Integer
        Dim statusText As String = ""
        Dim partPos As Integer = 0
        Dim importedCount As Integer = 0
        Dim exportedCount As Integer = 0
        My.Forms.MainForm.RefreshTimer.Stop()

        ExportImportDatabase = ""
        AppConfig.IsClosing = False
        If AppSettings.c3440 = "" Then Exit Function
        If My.Computer.Network.IsAvailable = False Then My.Forms.MainForm.RefreshTimer.Start() : Exit Function

        showMessages = showUi

loopagain:
        ' 9 and 10 abort. 1 forces a full sync. 2 repeats StartSync after a message, with no retry
        ' limit. 3 shows a message only when showUi is set. 5 and 6 offer Retry with a 300 ms
        ' pause. 0 and any other code continue.
        Select Case StartSync()
            Case 9, 10
                My.Forms.MainForm.RefreshTimer.Start() : Exit Function
            Case 0
            Case 1
                fullSync = True
            Case 2
                MessageBox.Show(Localization.GetText("w2513", ""))
                GoTo loopagain

            Case 3
                If showUi Then MessageBox.Show(Localization.GetText("w2521", ""))
                My.Forms.MainForm.RefreshTimer.Start() : Exit Function
            Case 5
                If MessageBox.Show(Localization.GetText("w2148", ""), "", MessageBoxButtons.RetryCancel) = Windows.Forms.DialogResult.Cancel Then My.Forms.MainForm.RefreshTimer.Start() : Exit Function
                Threading.Thread.Sleep(300)
                GoTo loopagain
            Case 6
                If MessageBox.Show(Localization.GetText("w2528", ""), "", MessageBoxButtons.RetryCancel) = Windows.Forms.DialogResult.Cancel Then My.Forms.MainForm.RefreshTimer.Start() : Exit Function
                Threading.Thread.Sleep(300)
                GoTo loopagain
            Case Else
        End Select

        Dim databaseId As Long = 0
        Dim cKex As String = AppConfig.DigitZeroText
        queueCounter = 1
        idCounter = 1

        Dim cThisDevice As String = ""
        Dim sql As String = ""
        If AppSettings.c3440 = "" Then Exit Function
        Dim sk() As Byte = CryptoSysPKI.Hash.BytesFromBytes(ValueConverter.HexStringToBytes(AppSettings.c3440, 0), CryptoSysPKI.HashAlgorithm.Md5)

        Dim cDT As DataTable = Nothing
        Dim nPart As Integer = 0
        Dim cPayloads() As String = Nothing
        Dim cRecArray() As String = Nothing
        Dim cIds() As String = Nothing
        Dim nRec As Integer = 0
        Dim fileNew As Integer = -1
        Dim rowCount As Integer = 0
        Dim cReq As String = ""
        Dim cLastBatch As String = ""
        Dim nSL As Integer = 0
        Dim cFields As String() = Nothing
        Dim ID1 As Long = 0
        Dim stepnum As Integer = 100
        Dim syncStamp As Long = Database.GetTimestamp(0)

        Dim cSecID As String = CStr(syncStamp)
        Dim cMid As String = "D" & Database.FormatTimestamp(syncStamp)
        Dim gs As Long = -1 'last exported device id
        Dim nxt As Long = -1
        sql = AppConfig.GetQueryByKey("c4565")
        cDT = Database.QueryTable(sql, "")
        ' Only the first row of query c4565 is read. Column i is the last export stamp and column
        ' j is the next stamp.
        For Each row As DataRow In cDT.Rows
            ID1 = CLng(row("a"))
            gs = CLng(row("i"))
            nxt = CLng(row("j"))
            Exit For ' only 1
        Next
        cDT = Nothing

        ' Zero stamps become -1, and nxt is never allowed below gs. When both are -1, nothing has
        ' been synced yet, and the next statement forces a full sync.
        If gs = 0 Then gs = -1
        If nxt = 0 Then nxt = -1
        If nxt < gs Then nxt = gs

        fullSync = fullSync Or (gs = -1 And nxt = -1)

        If fullSync And nxt > gs Then syncStamp = nxt

        ' The next-stamp column (j) is written before anything is sent.
        UpdateSyncMarker(syncStamp, False)


        ' cKex tells the server the last export point. It is sent as m= with every block and
        ' import request.
        cKex = "D" & Database.FormatTimestamp(gs)

        Dim nTotalRec As Integer = 0

        If fullSync = True Then
            nTotalRec = CountRows("tt")
            If nTotalRec > 1000 Then
                ' The time estimate assumes 900 rows per second. For 120000 rows: 120000 \ 900 =
                ' 133 s, so nMin = 2 and nSec = 133 − 120 = 13.
                Dim nMin As Integer = nTotalRec \ 900 \ 60
                Dim nSec As Integer = (nTotalRec \ 900) - (nMin * 60)

                If MsgBox(Localization.GetText("w2874", "") & ": " & nTotalRec.ToString & vbCrLf & Localization.GetText("w2875", "") &
                          ": " & IIf(nMin > 0, nMin.ToString & " " & Localization.GetText("w2799", ""), "").ToString &
                          nSec.ToString & " " & Localization.GetText("w0227", "") & ". " &
                          Localization.GetText("w2876", "") & "?",
                          MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then My.Forms.MainForm.RefreshTimer.Start() : Exit Function

            End If
        End If

        If fullSync = True Then
            ' Rows with b of 950000 characters or more are never exported. An incremental run
            ' takes only rows whose e is above n, the stamp set after a successful send, and skips
            ' the p=6 marker rows.
            sql = "select * from [tt] where length(b)<950000;"
        Else
            sql = "select * from [tt] where e>n and p<>6 and length(b)<950000;"
        End If

        cDT = Database.QueryTable(sql, "")

        nRec = cDT.Rows.Count
        DateHelper.Logg.Log(" export rows: " & nRec.ToString & " rows")

        rowCount = 0
        Dim sbData As New StringBuilder
        Dim nLastID As Integer = 1
        Dim lkey As String = My.Forms.MainForm.StatusMessageLabel.Text
        If fullSync Then
            My.Forms.MainForm.Enabled = False
            WaitMessageForm.Show()
        End If
        For Each rec As DataRow In cDT.Rows
            rowCount = rowCount + 1
            If fullSync Then
                WaitMessageForm.labMsg.Text = "Preparing record " & rowCount.ToString & "/" & nRec.ToString
                WaitMessageForm.Refresh()
            End If
            Try


                ' Only rows whose stored hash t still matches a recomputed hash over a, e, b, f,
                ' s, u and o are exported. Failing rows are logged and removed from nRec.
                If Database.ComputeRecordHash(CULng(rec("a")), CLng(rec("e")), CStr(rec("b")), CStr(rec("f")), CStr(rec("s")), CStr(rec("u")), CStr(rec("o")), "") = CStr(rec("t")) Then
                    i += 1

                    ' The serialized layout is a|e|p, then each column as its letter plus its
                    ' value, with n + cSecID last. BuildRecordSql on the receiving side depends on
                    ' exactly this: three numbers, then letter-prefixed fields.
                    With sbData
                        .Clear()
                        .Append(CStr(rec("a")) & "|")
                        .Append(CStr(rec("e")) & "|")
                        .Append(CStr(rec("p")) & "|")

                        .Append("q" & CStr(rec("q")) & "|")
                        .Append("c" & CStr(rec("c")) & "|")
                        .Append("d" & CStr(rec("d")) & "|")
                        .Append("i" & CStr(rec("i")) & "|")
                        .Append("j" & CStr(rec("j")) & "|")
                        .Append("k" & CStr(rec("k")) & "|")
                        .Append("l" & CStr(rec("l")) & "|")
                        .Append("x" & CStr(rec("x")) & "|")
                        .Append("y" & CStr(rec("y")) & "|")

                        .Append("g" & CStr(rec("g")) & "|")
                        .Append("h" & CStr(rec("h")) & "|")

                        .Append("b" & CStr(rec("b")) & "|")
                        .Append("f" & CStr(rec("f")) & "|")

                        .Append("s" & CStr(rec("s")) & "|")
                        .Append("u" & CStr(rec("u")) & "|")

                        .Append("w" & CStr(rec("w")) & "|")
                        .Append("m" & CStr(rec("m")) & "|")
                        .Append("z" & CStr(rec("z")) & "|")

                        .Append("o" & CStr(rec("o")) & "|")
                        .Append("v" & CStr(rec("v")) & "|")

                        .Append("t" & CStr(rec("t")) & "|")

                        .Append("n" & cSecID)
                    End With

                    fileNew = fileNew + 1
                    ' Three parallel buffers grow by one slot per row, and fileNew is their last
                    ' index (-1 when empty). SendBlock resets all of them after a successful send.
                    ReDim Preserve cPayloads(fileNew), cRecArray(fileNew), cIds(fileNew)

                    cRecArray(fileNew) = CStr(rec("a")) & "|" & CStr(rec("e"))
                    cIds(fileNew) = CStr(rec("a"))

                    ' Each record is encrypted separately under sk with its own IV, so records can
                    ' be decrypted one by one after splitting on "@".
                    cPayloads(fileNew) = EncryptPayload(sk, System.Text.Encoding.UTF8.GetBytes(sbData.ToString), "Base64")
                    nPart = nPart + Len(cPayloads(fileNew))
                    ' A block is sent once the buffered encoded size exceeds 6,000,000 characters,
                    ' once 100 rows are buffered (fileNew reaching 99), or at the last row. If a
                    ' send fails, the rows stay buffered and go out with the next block.
                    If nPart > 6000000 Or fileNew + 1 >= stepnum Or rowCount = cDT.Rows.Count Then
                        cLastBatch = SendBlock(i, rowCount, cDT.Rows.Count, nPart, fullSync, cKex, fileNew, nLastID, syncStamp, cMid, exportedCount, cPayloads, cIds, cRecArray)
                    End If
                Else
                    DateHelper.Logg.Log("    integrity check failed " & rec("a").ToString)
                    ' If the final row fails the check, rows already buffered are still flushed.
                    If rowCount = cDT.Rows.Count Then
                        If cPayloads IsNot Nothing Then
                            If cPayloads.Length > 0 Then
                                cLastBatch = SendBlock(i, rowCount, cDT.Rows.Count, nPart, fullSync, cKex, fileNew, nLastID, syncStamp, cMid, exportedCount, cPayloads, cIds, cRecArray)
                            End If
                        End If
                    End If
                    ' nRec ends at 0 only when no row was exported. In that case there is no
                    ' SendBlock reply to import from, and an explicit request is made below.
                    nRec -= 1
                End If
            Catch ex As Exception
                ' Any per-row exception, such as a DBNull column in CStr or a non-numeric count in
                ' SendBlock, is logged and the loop moves on.
                DateHelper.Logg.Log(ex.Message)
            End Try
        Next
        cDT = Nothing
        WaitMessageForm.Close()
        My.Forms.MainForm.Cursor = Cursors.Default
        My.Forms.MainForm.Enabled = True
        DateHelper.Logg.Log(" finished export, start import")

        ' x=3 asks the server only for data to import.
        If nRec = 0 Then
            cReq = "s=" & sessionSalt & "&x=3&m=" & cKex & "&n=" & cMid
            cLastBatch = SendRequest(cReq)
            nSL = InStrRev(cLastBatch, "|", , vbTextCompare)
            If nSL = 0 Then
                MsgBox(cLastBatch)
                Exit Function
            End If
        End If

        ' cLastBatch is the last SendBlock reply or the x=3 reply. It has the same
        ' "more|count|hash@records" layout as a download chunk. An empty string enters the loop
        ' but finds no "@" and jumps to FINISHSYNC, which skips the marker update below.
        If Len(cLastBatch) > nSL Or cLastBatch = "" Then
            ReDim cPayloads(-1)
            partPos = 0

            Dim moreFlag As String = AppConfig.DigitOneText
            While moreFlag = AppConfig.DigitOneText
                partPos = InStr(1, cLastBatch, "@", vbTextCompare)
                If partPos = 0 Then GoTo FINISHSYNC
                Dim header As String = Left(cLastBatch, partPos - 1)
                Dim headerParts() As String = header.Split("|"c)
                moreFlag = headerParts(0)
                Dim countText As String = headerParts(1)
                Try
                    importedCount += CInt(countText)
                Catch ex As Exception

                End Try
                Dim hashText As String = headerParts(2)

                Dim uDec As String = System.Text.Encoding.UTF8.GetString(System.Convert.FromBase64String(hashText))
                Dim cBody As String = Mid(cLastBatch, partPos)
                ' A hash mismatch abandons the sync. The function returns "" and IsClosing stays
                ' False.
                If CryptoSysPKI.Hash.HexFromBytes(System.Text.Encoding.UTF8.GetBytes(cBody), CryptoSysPKI.HashAlgorithm.Md5) <> uDec Then
                    My.Forms.MainForm.RefreshTimer.Start() : Exit Function
                End If
                cBody = cBody.Replace("-", "+").Replace("_", "/")
                Dim records() As String = cBody.Split("@"c)
                Dim myString As New StringBuilder
                Dim nsql As New StringBuilder
                DateHelper.Logg.Log(" import into database - number of records: " & records.Length.ToString)
                For i = 1 To records.Length - 1
                    records(i) = System.Text.Encoding.UTF8.GetString(DecryptPayload(sk, records(i), "Base64"))
                    cFields = records(i).Split("|"c)

                    If cFields.Length > 15 Then
                        myString.Append(BuildRecordSql(cFields))
                    End If

                Next
                ' Each imported chunk is applied inside one explicit transaction.
                sql = "Begin Transaction;" & vbCrLf & myString.ToString & "Commit;"
                Database.Execute(sql, False, "")
                ' While the flag is not DigitZeroText, the next chunk is requested. The loop also
                ' ends when a reply has nothing after its last "|".
                If moreFlag <> AppConfig.DigitZeroText Then
                    cReq = "s=" & sessionSalt & "&x=3&m=" & cKex & "&n=" & cMid
                    cLastBatch = SendRequest(cReq)
                    nSL = InStrRev(cLastBatch, "|", , vbTextCompare)
                    If nSL = 0 Then
                        MsgBox(cLastBatch)
                        Exit Function
                    End If
                    If Not (Len(cLastBatch) > nSL) Then Exit While
                Else
                    Exit While
                End If

            End While
        End If

        ' Both marker columns of row ID1 are set 600 below syncStamp, so the next run's cKex
        ' starts a little before this run's stamp.
        Database.Execute(AppConfig.UpdateStatementPrefix & " i=" & (syncStamp - 600).ToString & ",j=" & (syncStamp - 600).ToString & " where a=" & CStr(ID1) & ";", False, "")
        DateHelper.Logg.Log("c0285 completed: exported-" & exportedCount.ToString)
        DateHelper.Logg.Log("c0285 completed: imported-" & importedCount.ToString)
FINISHSYNC:
        If fullSync = True Then MsgBox(Localization.GetText("w2645", ""))

        ' Also reached from FINISHSYNC. Records the stamp in the import column of the p=6 marker
        ' row.
        UpdateSyncMarker(syncStamp)

        AppConfig.IsClosing = True
        My.Forms.MainForm.RefreshTimer.Start()
        ExportImportDatabase = exportedCount.ToString & "|" & importedCount.ToString
    End Function
    ''' <summary>
    ''' Posts one block to /sync. x is 2 for an intermediate block, 1 for the last block of an
    ''' incremental run, and 11 for the last block of a full run. The request is retried up to 21
    ''' times at 500 ms intervals, stopping early on a DigitThreeText timeout reply. On success it
    ''' adds the server's count to exportedCount, stamps n on the sent rows and clears the caller's
    ''' buffers through ByRef. The last reply is returned for the import phase.
    ''' </summary>
    Private Function SendBlock(ByVal i As Integer, ByVal rowCount As Integer, ByVal totalRows As Integer, ByRef partSize As Integer, ByVal fullSync As Boolean, ByVal jobDir As String, ByRef fileNew As Integer, ByRef nextRow As Integer, ByVal syncStamp As Long, ByVal midText As String, ByRef exportedCount As Integer, ByRef payloads() As String, ByVal ids() As String, ByRef recKeys() As String) As String
        Dim b As String = ""
        Dim hashText As String = ""
        Dim t As Integer = 0
        If rowCount = totalRows Then
            If fullSync = True Then
                t = 11
            Else
                t = 1
            End If
        Else
            t = 2
        End If


        ' Form encoding would turn "+" into a space, so the base64 is made URL-safe. The receiver
        ' reverses this only after checking the hash, which is taken over this URL-safe text.
        b = Join(payloads, "@").Replace("+", "-").Replace("/", "_")
        hashText = CryptoSysPKI.Hash.HexFromBytes(System.Text.Encoding.UTF8.GetBytes(b), CryptoSysPKI.HashAlgorithm.Md5)
        Dim postData As String = "s=" & sessionSalt & "&x=" & t.ToString & "&m=" & jobDir & "&n=" & midText _
            & "&r=" & Join(recKeys, " ") & "&z=" & hashText & "@" & b
        If fullSync = True Then
            WaitMessageForm.labMsg.Text = "Sending records " & (nextRow).ToString & "-" & rowCount.ToString & " (total " & totalRows.ToString & ")"
            WaitMessageForm.Refresh()
        End If
        ' Set before sending, so the progress label's next range starts after this block even if
        ' the send fails.
        nextRow = (rowCount) + 1 'last ok sentRow+1

        Dim response As String = ""
        Dim lLoopCount As Integer = 0
        Do
            Dim startTime As Date = Now
            response = SendRequest(postData)
            If response = AppConfig.DigitThreeText Then Exit Do 'timeout
            Dim endTime As Date = Now
            Dim sresp As TimeSpan = endTime.Subtract(startTime)
            DateHelper.Logg.Log(" -  sent to server: " & rowCount.ToString & " of " & totalRows.ToString & ":  " & sresp.TotalSeconds.ToString)

            Dim nBatchLen As Integer = InStrRev(response, "|", , vbTextCompare)
            If nBatchLen > 0 Then
                Dim nTry As Integer = 0
                ' This is the text before the last "|", split on "|", taking the second field. For
                ' "1|25|hash@…" the text is "1|25", so the count is 25.
                exportedCount = exportedCount + CInt(Split(response.Substring(0, nBatchLen - 1), "|", , vbTextCompare)(1))
                While True
                    Try
                        ' Setting n to syncStamp keeps these rows out of later incremental runs
                        ' until their e rises above it.
                        Database.Execute(AppConfig.UpdateStatementPrefix & " n=" & CStr(syncStamp) & " where a in (" & Join(ids, ",") & ");", False, "")
                        DateHelper.Logg.Log(" -  sqlite - updated n: " & payloads.Length.ToString)

                        ReDim payloads(-1), recKeys(-1)
                        fileNew = -1
                        partSize = 0
                    Catch ex As Exception
                        System.Threading.Thread.Sleep(200)
                        DateHelper.Logg.Log(" -  sqlite db blocked, update 'n' attempt n. " & nTry.ToString)
                        nTry = nTry + 1
                        ' A locked database is retried up to 21 times with 200 ms pauses. If every
                        ' attempt fails, the buffers are kept.
                        If nTry > 20 Then Exit While
                        Continue While

                    End Try
                    Exit While
                End While
                Exit Do
            End If
            DateHelper.Logg.Log(" -  sqlite send error: " & response & vbCrLf &
"        attempt: " & lLoopCount.ToString & vbCrLf & "Record: " & i.ToString)
            Threading.Thread.Sleep(500)

            lLoopCount = lLoopCount + 1
            If lLoopCount > 20 Then
                Exit Do
            End If
        Loop


        Return response
    End Function

    ''' <summary>
    ''' Converts one decrypted record into an insert-if-missing followed by an update. The update
    ''' applies only when the local e is 0 or older. For example, "5|200|3|bXY|q1" gives INSERT OR
    ''' IGNORE INTO tt(a) VALUES(5), then e=200,p=3,b='XY',q='1' WHERE a=5 and (e=0 or e&lt;200).
    ''' The function returns "" for non-numeric leading fields, for type 6, or for any empty field
    ''' or one not starting with an ASCII letter.
    ''' </summary>
    Private Function BuildRecordSql(fields() As String) As String
        Dim inv As System.Globalization.CultureInfo = System.Globalization.CultureInfo.InvariantCulture
        Dim recordId As ULong
        Dim stamp As Long
        Dim recordType As ULong
        If Not ULong.TryParse(fields(0).Trim(), System.Globalization.NumberStyles.Integer, inv, recordId) OrElse
           Not Long.TryParse(fields(1).Trim(), System.Globalization.NumberStyles.Integer, inv, stamp) OrElse
           Not ULong.TryParse(fields(2).Trim(), System.Globalization.NumberStyles.Integer, inv, recordType) Then Return ""
        ' Type 6 is the local sync marker, and imports never overwrite it.
        If recordType = 6 Then Return ""
        Dim nsql As New StringBuilder
        nsql.Append("INSERT OR IGNORE INTO tt(a) VALUES(" & recordId.ToString(inv) & ");")
        nsql.Append(AppConfig.UpdateStatementPrefix & " e=" & stamp.ToString(inv) & ",p=" & recordType.ToString(inv))
        For k As Integer = 3 To fields.Length - 1
            If fields(k).Length = 0 Then Return ""
            Dim code As Integer = AscW(fields(k)(0))
            If Not ((code >= 97 AndAlso code <= 122) OrElse (code >= 65 AndAlso code <= 90)) Then Return ""
            ' The first character names the column and the rest becomes a string literal with
            ' single quotes doubled. Numeric columns therefore receive text values.
            nsql.Append("," & Left(fields(k), 1) & "='" & Mid(fields(k), 2).Replace("'", "''") & "'")
        Next
        nsql.Append(" WHERE a=" & recordId.ToString(inv) & " and (e=0 or e<" & stamp.ToString(inv) & ");" & vbCrLf)
        Return nsql.ToString()
    End Function

    ''' <summary>
    ''' Returns the number of rows in the named table. count(*) always yields one row, read through
    ''' the c2945 alias.
    ''' </summary>
    Private Function CountRows(tableName As String) As Integer
        Dim count As Integer = 0
        Dim sql As String = "select count(*) c2945 from " & tableName
        Dim row As DataRow = Database.QueryTable(sql, "").AsEnumerable().ElementAtOrDefault(0)
        Return CInt(row("c2945"))

    End Function

    ''' <summary>
    ''' Every sync block and import request goes through here. Without a Try block, transport
    ''' exceptions reach the caller.
    ''' </summary>
    Private Function SendRequest(postData As String) As String
        Dim url As String = serverUrl & "/sync"
        Dim body As String = postData
        Return c3498.HttpClientHelper.c1954(url, body, "application/x-www-form-urlencoded", "")
    End Function
    ''' <summary>
    ''' Works like GetExpiryDate. The random key plus c4030 goes to /getsu RSA-encrypted, and o= is
    ''' the get/put digit directly followed by the object id. The reply is decrypted with the raw
    ''' random bytes as a hex payload, and "" is returned on any failure marker.
    ''' </summary>
    Public Function FetchObject(sObjectID As String, Optional iGetPut As Integer = 0) As String

        Dim cW As New EncryptionHelper()
        Dim bRndW() As Byte = cW.GenerateRandomBytes(16, 16)
        randomKey = CryptoSysPKI.Cnv.ToHex(bRndW).ToLower
        Dim endpoint As String = "/getsu"
        Dim x As String = "x=" & Encrypt(randomKey & AppSettings.c4030) & "&o=" & iGetPut.ToString & sObjectID & "&v=" & clientVersion
        Dim response As String = ""
        Try
            response = c3498.HttpClientHelper.c1954(serverUrl & endpoint, x, "application/x-www-form-urlencoded", "")
        Catch ex As Exception

        End Try

        If response = "" Or response = "xxx" Or response = "None" Then
            Return ""
        ElseIf response Is Nothing Then
            Return ""
        ElseIf InStr(1, response, "Error", CompareMethod.Text) > 0 Then
            Return ""
        End If

        'now decrypt response
        Dim cid As String = System.Text.Encoding.UTF8.GetString(DecryptPayload(bRndW, response))
        If cid Is Nothing Then cid = ""
        Return cid
    End Function

    ''' <summary>
    ''' Returns DigitOneText for any reply without a failure marker, otherwise DigitZeroText. The
    ''' device id is RSA-encrypted, while the y= value is sent exactly as the caller passed it.
    ''' </summary>
    Public Function UpdateChannelUri(sEnc_Expiry_ChannelURI As String, deviceId As String) As String
        Dim endpoint As String = "/churi"

        Dim x As String = "x=" & Encrypt(deviceId) & "&y=" & sEnc_Expiry_ChannelURI & "&v=" & clientVersion
        Dim response As String = ""
        Try
            response = c3498.HttpClientHelper.c1954(serverUrl & endpoint, x, "application/x-www-form-urlencoded", "")
        Catch ex As Exception

        End Try

        If response = "" Or response = "xxx" Or response = "None" Then
            Return AppConfig.DigitZeroText
        ElseIf response Is Nothing Then
            Return AppConfig.DigitZeroText
        ElseIf InStr(1, response, "Error", CompareMethod.Text) > 0 Then
            Return AppConfig.DigitZeroText
        End If

        Return AppConfig.DigitOneText

    End Function

    ''' <summary>
    ''' Posts an empty x= to /testsendnot and returns the raw reply, or "" if the request raised an
    ''' exception.
    ''' </summary>
    Public Function TestSendNotification() As String
        Dim endpoint As String = "/testsendnot"
        Dim x As String = "x="
        Dim response As String = ""
        Try
            response = c3498.HttpClientHelper.c1954(serverUrl & endpoint, x, "application/x-www-form-urlencoded", "")
        Catch ex As Exception

        End Try
        Return response

    End Function
    ''' <summary>
    ''' Sends EncryptionHelper's hash of c3440 as x= to /sendnot and returns the raw reply, or "" on
    ''' an exception.
    ''' </summary>
    Public Function SendNotification() As String
        Dim endpoint As String = "/sendnot"
        Dim helper As New EncryptionHelper()
        Dim x2 As String = helper.HashStringWithAlgorithmOne(AppSettings.c3440, 1)
        Dim x As String = "x=" & x2
        Dim response As String = ""
        Try
            response = c3498.HttpClientHelper.c1954(serverUrl & endpoint, x, "application/x-www-form-urlencoded", "")
        Catch ex As Exception

        End Try

        Return response

    End Function

End Class
