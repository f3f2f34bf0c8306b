Imports Xunit

''' <summary>
''' Records, titles, master records and the account card through CipherHelper, under a session
''' key table made the way CreateDatabase2 and OpenDatabase make it.
''' </summary>
<Collection("AppSettings")>
Public Class CipherTests
    ''' <summary>
    ''' One EncryptionHelper serves every test for random bytes, password encryption and hashing.
    ''' </summary>
    Private Shared ReadOnly Crypto As New EncryptionHelper
    Private Const Password As String = "correct horse 7"

    ''' <summary>Creates a database key and session table, then logs in as user 1 with the given rights.</summary>
    Private Shared Sub LogIn(Optional rights As Integer = 15)
        ' CreateDatabase2: a random database key encrypts the session buffer; master record field 4 wraps it with the password
        Dim dbKey As Byte() = Crypto.GenerateRandomBytes(32, 0)
        ' 1024 random bytes, encrypted with the database key, become the stored session buffer.
        ' The 32 and 7437 given here must be repeated when it is decrypted.
        Dim headerB As String = CryptoSysPKI.Cnv.ToBase64(Crypto.EncryptWithPassword(Crypto.GenerateRandomBytes(1024, 0), dbKey, 32, 7437))
        ' The database key itself is stored only wrapped with the password bytes.
        Dim field4 As String = CipherHelper.WrapKey(dbKey, Text.Encoding.UTF8.GetBytes(Password))
        ' OpenDatabase: unwrap the key, decrypt the session buffer, keep it masked (MainForm.XorWithSessionKey)
        Dim table As Byte() = Crypto.DecryptWithPassword(headerB, CipherHelper.DeriveDatabaseKey(field4, Text.Encoding.UTF8.GetBytes(Password)), 32, 7437)
        ' Each byte is XORed with SecondaryTable, taken round by index: with a 16-byte table, byte
        ' 20 would use entry 4.
        For i As Integer = 0 To table.Length - 1
            table(i) = table(i) Xor AppSettings.SecondaryTable(i Mod AppSettings.SecondaryTable.Length)
        Next
        ' Every record and title call below reads this table, so calling LogIn again with new
        ' random bytes makes what was written before unreadable.
        AppSettings.PrimaryTable = table
        ' Owner tag 1 is the logged-in user: records with field 0 set to "1" are his own, and "2"
        ' marks another user's.
        AppSettings.DefaultTag = 1
        ' rights becomes the per-module levels DefaultAuthLevels builds; 15 is the default, and a
        ' test may pass fewer.
        AppSettings.AuthLevels = DateHelper.DefaultAuthLevels(rights)
        AppSettings.CanWrite = True
        AppSettings.IsReadOnly = False
    End Sub

    Private Shared Function Sample(fields As String(), seed As String) As String()
        For i As Integer = 2 To fields.Length - 1
            ' From field 2 on, each value holds its seed and index, ChrW(17) and ChrW(31) (the
            ' characters the contacts code splits lists on) and an é. A round trip must therefore
            ' keep separators and non-ASCII text inside values.
            fields(i) = seed & i & ChrW(17) & "x" & ChrW(31) & "é"
        Next
        ' Field 0 is the owner tag, "1" for the logged-in user, so DecryptRecord reads the record
        ' back.
        fields(0) = "1"
        Return fields
    End Function

    <Fact>
    Public Sub EveryRecordKindRoundTripsUnderTheSessionKey()
        LogIn()
        Dim contact As New CipherHelper.ContactRecord, message As New CipherHelper.ContactMessage
        Dim service As New CipherHelper.ServiceMessage, note As New CipherHelper.NoteRecord
        Dim page As New CipherHelper.SessionOptions, diary As New CipherHelper.EncryptedPayload
        Dim task As New CipherHelper.PacketData, entry As New CipherHelper.RecordBuffer, calendarEvent As New EventRecord
        Dim written As New List(Of String())
        ' Each written field array is kept in order, so written(i) lines up with the i-th record
        ' read back.
        Dim Write = Function(fields As String()) As String
                        written.Add(Sample(fields, "v" & written.Count))
                        Dim key As Byte() = Nothing
                        ' Every kind is encrypted under record id 42, and each DecryptRecord below
                        ' passes 42 again.
                        Dim cipherText As String = CipherHelper.EncryptRecord(fields, key, 42UL, Nothing)
                        ' The cipher text goes between single quotes in SQL, as in SaveRecord of
                        ' the contacts tests, so it must hold no apostrophe.
                        Assert.DoesNotContain("'", cipherText)
                        Return cipherText
                    End Function
        ' Each DecryptRecord returns the number asserted for its kind, given the module code that
        ' kind is read with; the later tests show 0 when nothing is read.
        Assert.Equal(33, CipherHelper.DecryptRecord(Write(New CipherHelper.ContactRecord().c3767), 11, contact.c3767, contact.c2018, 42UL))
        Assert.Equal(3, CipherHelper.DecryptRecord(Write(New CipherHelper.ContactMessage().Fields), 30, message.Fields, message.Nonce, 42UL))
        Assert.Equal(9, CipherHelper.DecryptRecord(Write(New CipherHelper.ServiceMessage().Fields), 37, service.Fields, service.Nonce, 42UL))
        Assert.Equal(6, CipherHelper.DecryptRecord(Write(New CipherHelper.NoteRecord().Fields), 14, note.Fields, note.KeyBytes, 42UL))
        Assert.Equal(14, CipherHelper.DecryptRecord(Write(New CipherHelper.SessionOptions().Fields), 16, page.Fields, page.KeyData, 42UL))
        Assert.Equal(3, CipherHelper.DecryptRecord(Write(New CipherHelper.EncryptedPayload().c1448), 13, diary.c1448, diary.c2342, 42UL))
        Assert.Equal(4, CipherHelper.DecryptRecord(Write(New CipherHelper.PacketData().Fields), 15, task.c0815, task.c1502, 42UL))
        Assert.Equal(12, CipherHelper.DecryptRecord(Write(New CipherHelper.RecordBuffer().Fields), 17, entry.c1385, entry.c2977, 42UL))
        Assert.Equal(11, CipherHelper.DecryptRecord(Write(New EventRecord().Fields), 12, calendarEvent.Fields, calendarEvent.Key, 42UL))
        ' Same order as the writes above, so each read array meets its own written one.
        Dim read As String()() = {contact.c3767, message.Fields, service.Fields, note.Fields, page.Fields, diary.c1448, task.Fields, entry.Fields, calendarEvent.Fields}
        For i As Integer = 0 To read.Length - 1
            Assert.Equal(written(i), read(i))
        Next
    End Sub

    <Fact>
    Public Sub TitleGivesTagAndTextAndItsLevel()
        LogIn()
        ' Chr(1) is the owner tag and Chr(2) the level, placed in front of the title; record id 7,
        ' tag 1.
        Dim cipherText As String = CipherHelper.EncryptField(Chr(1) & Chr(2) & "Bank" & ChrW(17) & "a@b", 7UL, 1)
        Dim level As Byte
        ' With the last argument True the tag stays in front, while the level is taken out and
        ' returned through level.
        Assert.Equal(Chr(1) & "Bank" & ChrW(17) & "a@b", CipherHelper.DecryptTitle(7UL, 16, cipherText, level, -1, False, True))
        Assert.Equal(CByte(2), level)
        ' With False both tag and level are taken off, leaving only the text.
        Assert.Equal("Bank" & ChrW(17) & "a@b", CipherHelper.DecryptTitle(7UL, 11, cipherText, 1, -1, False, False))
    End Sub

    <Fact>
    Public Sub AnotherKeyOrRecordIdReadsNothing()
        LogIn()
        Dim note As New CipherHelper.NoteRecord
        note.Fields(2) = "secret"
        Dim record As String = CipherHelper.EncryptRecord(note.Fields, note.KeyBytes, 5UL)
        Dim title As String = CipherHelper.EncryptField(Chr(1) & Chr(0) & "title", 5UL, 1)
        Dim other As New CipherHelper.NoteRecord
        ' Same session key, but record id 6 instead of 5, so nothing is read.
        Assert.Equal(0, CipherHelper.DecryptRecord(record, 14, other.Fields, other.KeyBytes, 6UL))
        ' A new LogIn makes a new session table, so even under the right id the record and its
        ' title read as nothing.
        LogIn()
        Assert.Equal(0, CipherHelper.DecryptRecord(record, 14, other.Fields, other.KeyBytes, 5UL))
        Assert.Equal("", other.Fields(2))
        Assert.Equal("", CipherHelper.DecryptTitle(5UL, 14, title, 1, -1, False, True))
        ' A key wrapped with one password and unwrapped with another gives an empty key.
        Assert.Empty(CipherHelper.DeriveDatabaseKey(CipherHelper.WrapKey(Crypto.GenerateKey(), Text.Encoding.UTF8.GetBytes(Password)), Text.Encoding.UTF8.GetBytes("wrong horse 7")))
    End Sub

    <Fact>
    Public Sub SearchFindsOwnerLevelAndFieldsInTheDecryptedRecord()
        LogIn()
        Dim calendarEvent As New EventRecord
        calendarEvent.Fields(0) = "1"
        calendarEvent.Fields(1) = "2"
        calendarEvent.Fields(8) = "Dentist"
        ' DecryptWithMetadataToBytes with 12 and record id 3 gives the plain record bytes that
        ' Find searches.
        Dim decoded As Byte() = Crypto.DecryptWithMetadataToBytes(CipherHelper.EncryptRecord(calendarEvent.Fields, calendarEvent.Key, 3UL), 12, 3UL)
        Dim recordText As String = Text.Encoding.UTF8.GetString(decoded)
        ' FindDialog: owner tag at byte 3 and as the third character, field 8 = subject, level 2 = private
        Assert.Equal(1, CInt(decoded(3)))
        Assert.Equal(1, Asc(Mid(recordText, 3, 1)))
        ' c3747 takes field 8 straight from those bytes.
        Assert.Equal("Dentist", CipherHelper.c3747(decoded, 8, 3UL))
        Assert.True(CipherHelper.c3948(recordText, 12))
    End Sub

    <Fact>
    Public Sub OtherUsersRecordsNeedTheAllDataRights()
        ' Rights 1 Or 2 for every module: enough for the user's own records but not for another
        ' user's.
        LogIn(rights:=1 Or 2)
        Dim theirs As New CipherHelper.NoteRecord
        theirs.Fields(0) = "2"
        Dim record As String = CipherHelper.EncryptRecord(theirs.Fields, theirs.KeyBytes, 9UL)
        Dim fields As String() = New CipherHelper.NoteRecord().Fields
        ' Owner "2" is another user, so with these rights the record reads as nothing. Records
        ' owned by 2 can't be written, while those owned by 1 can.
        Assert.Equal(0, CipherHelper.DecryptRecord(record, 14, fields, Nothing, 9UL))
        Assert.False(CipherHelper.CanWrite(14, 2))
        Assert.True(CipherHelper.CanWrite(14, 1))
        ' Adding the 4 bit for module 14 lets the other user's record be read in full (6). Writing
        ' the user's own records there is then no longer allowed, and records owned by 2 count as
        ' restricted.
        AppSettings.AuthLevels(14) = 1 Or 4
        Assert.Equal(6, CipherHelper.DecryptRecord(record, 14, fields, Nothing, 9UL))
        Assert.False(CipherHelper.CanWrite(14, 1))
        Assert.True(CipherHelper.IsRestricted(14, 2))
    End Sub

    <Fact>
    Public Sub NothingIsWrittenInReadOnlyMode()
        LogIn()
        ' Read-only mode overrides full rights for writing, while viewing stays allowed.
        AppSettings.IsReadOnly = True
        Assert.False(CipherHelper.CanWrite(11, 1))
        Assert.True(CipherHelper.CanView(11, 1))
    End Sub

    <Fact>
    Public Sub MasterRecordOpensWithThePasswordHashOnly()
        ' The master record needs no LogIn: it is sealed with a hash of the password, not with the
        ' session table.
        Dim record As New CipherHelper.BackupOptions
        For i As Integer = 0 To 9
            record.Fields(i) = "f" & i
        Next
        ' The fields, joined with their ids, are encrypted with ComputeHash of the password, using
        ' the same 32 and 7437 as the session buffer.
        Dim sealed As String = CryptoSysPKI.Cnv.ToBase64(Crypto.EncryptWithPassword(CipherHelper.JoinFields(record.Fields, record.FieldIds), Crypto.ComputeHash(Text.Encoding.UTF8.GetBytes(Password), 6771), 32, 7437))
        Dim opened As New CipherHelper.BackupOptions
        ' Under the wrong password's hash ParseFields returns 0, and under the right one 1; the
        ' ten fields then come back unchanged.
        Assert.Equal(0, CipherHelper.ParseFields(Crypto.DecryptWithPassword(sealed, Crypto.ComputeHash(Text.Encoding.UTF8.GetBytes("wrong horse 7"), 6771), 32, 7437), opened.Fields, opened.FieldIds))
        Assert.Equal(1, CipherHelper.ParseFields(Crypto.DecryptWithPassword(sealed, Crypto.ComputeHash(Text.Encoding.UTF8.GetBytes(Password), 6771), 32, 7437), opened.Fields, opened.FieldIds))
        Assert.Equal(record.Fields, opened.Fields)
    End Sub

    <Fact>
    Public Sub AccountCardHoldsThePaidUntilDayAndMissingCardIsExpired()
        LogIn()
        ' A fresh file per run, so the card starts absent.
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "cipher-" & Guid.NewGuid().ToString("N") & ".mydb")
        Dim oldPath As String = AppSettings.DatabasePath
        ' ReadAccountCard and SaveAccountCard take no path, so the current database path is
        ' pointed at the new file and put back in Finally.
        AppSettings.DatabasePath = file
        Try
            Database.Execute(Database.GetSchemaSql(), False, file)
            ' With no card in the new database Flags reads 0, which is how an expired account
            ' reads.
            Assert.Equal(0, CInt(CipherHelper.ReadAccountCard().Flags))
            Dim id As ULong = Database.GetNowStamp()
            ' The card is saved into a row inserted under a fresh stamp, with p=3 and q=0.
            Database.Execute("insert into tt (a,c,p,q) values (" & id & ",0,3,0);", False, file)
            ' The paid-until day is today plus 30 as a day number. It comes back in Flags, while 4
            ' and 15 come back as Offset and the check counter.
            Dim trialEnd As UShort = ValueConverter.DateToDayNumber(Now.Date.AddDays(30))
            CipherHelper.SaveAccountCard(id, trialEnd, 4, 15)
            Dim card As Header2 = CipherHelper.ReadAccountCard()
            Assert.Equal(trialEnd, card.Flags)
            Assert.Equal(4, card.Offset)
            Assert.Equal(2, card.Length)
            Assert.Equal(15, CipherHelper.GetCheckCounter())
            ' A new LogIn changes the session table, and the card written under the old one reads
            ' as 0 again.
            LogIn()
            Assert.Equal(0, CInt(CipherHelper.ReadAccountCard().Flags))
        Finally
            AppSettings.DatabasePath = oldPath
            ' The temporary database is deleted even when an assert fails.
            IO.File.Delete(file)
        End Try
    End Sub
End Class
