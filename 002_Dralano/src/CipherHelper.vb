''' <summary>
''' Field records and titles encrypted under the session key table (EncryptionHelper's
''' EncryptWithMetadata: the record id as stamp, the owner tag as tag), the access rules for them,
''' the users' master records and the account card (the paid-until day in the p=3 row).
''' </summary>
Public Class CipherHelper

    ''' <summary>Separates the fields of a packed record; the fields themselves use Chr(17) and Chr(31).</summary>
    Private Const FieldSeparator As Char = ChrW(30)

#Region "Records"
    ' Each record is a field array sized to the slots its forms read, "" each, with the owner tag
    ' (slot 0) and the level (slot 1) "0", plus its key table (Nothing = the session table).

    Public Class ContactRecord
        Public c3767() As String = NewFields(33)
        Public c2018() As Byte
    End Class

    Public Class ContactMessage
        Public Fields() As String = NewFields(3)
        Public Nonce() As Byte
    End Class

    Public Class ServiceMessage
        Public Fields() As String = NewFields(9)
        Public Nonce() As Byte
    End Class

    Public Class NoteRecord
        Public Fields() As String = NewFields(6)
        Public KeyBytes() As Byte
    End Class

    Public Class SessionOptions
        Public Fields() As String = NewFields(14)
        Public KeyData() As Byte
    End Class

    Public Class EncryptedPayload
        Public c1448() As String = NewFields(3)
        Public c2342() As Byte
    End Class

    Public Class PacketData
        Public Fields() As String = NewFields(4)
        Public KeyBytes() As Byte

        ''' <summary>TaskEditForm's name for Fields.</summary>
        Public Property c0815 As String()
            Get
                Return Fields
            End Get
            Set(value As String())
                Fields = value
            End Set
        End Property

        ''' <summary>TaskEditForm's name for KeyBytes.</summary>
        Public Property c1502 As Byte()
            Get
                Return KeyBytes
            End Get
            Set(value As Byte())
                KeyBytes = value
            End Set
        End Property
    End Class

    Public Class RecordBuffer
        Public Fields() As String = NewFields(12)
        Public Bytes() As Byte

        ''' <summary>BudgetForm's name for Fields.</summary>
        Public Property c1385 As String()
            Get
                Return Fields
            End Get
            Set(value As String())
                Fields = value
            End Set
        End Property

        ''' <summary>BudgetForm's name for Bytes.</summary>
        Public Property c2977 As Byte()
            Get
                Return Bytes
            End Get
            Set(value As Byte())
                Bytes = value
            End Set
        End Property
    End Class

    ''' <summary>A user's master record (p=2 row, column b) and the number of fields it packs.</summary>
    Public Class BackupOptions
        Public Fields() As String = NewFields(10)
        Public FieldIds As Integer = 10
    End Class

    Friend Shared Function NewFields(count As Integer) As String()
        Dim fields() As String = Enumerable.Repeat("", count).ToArray()
        fields(0) = "0"
        fields(1) = "0"
        Return fields
    End Function

    ''' <summary>
    ''' Decrypts a record written by EncryptRecord with the session table into fields (grown when
    ''' the record has more); key becomes Nothing (the session table). Returns the number of
    ''' fields; 0 when the record does not decrypt, belongs to another id or its owner may not be
    ''' read in this module.
    ''' </summary>
    Public Shared Function DecryptRecord(cipherText As String, moduleId As Integer, ByRef fields() As String, ByRef key() As Byte, id As ULong) As Integer
        Dim parts() As String = Unpack(New EncryptionHelper().DecryptWithMetadataToBytes(cipherText, moduleId, id))
        If parts Is Nothing Then Return 0
        If fields Is Nothing OrElse fields.Length < parts.Length Then ReDim Preserve fields(parts.Length - 1)
        parts.CopyTo(fields, 0)
        key = Nothing
        Return parts.Length
    End Function

    ''' <summary>
    ''' Encrypts all fields as one record of the given id, owned by the tag in slot 0, under keyTable,
    ''' else the record's key, else the session table; a keyTable given becomes the record's key.
    ''' </summary>
    Public Shared Function EncryptRecord(fields() As String, ByRef key() As Byte, id As ULong, Optional ByRef keyTable() As Byte = Nothing) As String
        Dim table() As Byte = If(keyTable, key)
        If keyTable IsNot Nothing Then key = keyTable
        Return New EncryptionHelper().EncryptWithMetadata(Pack(fields, fields.Length), id, SmallNumber(fields(0)), table)
    End Function

    ''' <summary>Field index of a record decrypted to bytes (FindDialog); "" when there is none.</summary>
    Public Shared Function c3747(data() As Byte, index As Integer, id As ULong) As String
        Dim parts() As String = Unpack(data)
        If parts Is Nothing OrElse index >= parts.Length Then Return ""
        Return parts(index)
    End Function

    ''' <summary>True when the decrypted record text (FindDialog) has a level other than 0, i.e. is private.</summary>
    Public Shared Function c3948(recordText As String, moduleId As Integer) As Boolean
        Return recordText.Length > 2 AndAlso AscW(recordText(1)) <> 0
    End Function

    ''' <summary>The row of a record (not deleted), Nothing when there is none.</summary>
    Public Shared Function c3579(id As ULong) As DataRow
        Return Database.QueryRow("a=" & id.ToString)
    End Function

    ''' <summary>
    ''' Packs the first count fields as UTF-8 text: a header of three characters (ChrW(128 + count),
    ''' the level of slot 1, the owner tag of slot 0; the first takes two UTF-8 bytes, so the level
    ''' is byte 2 and the tag byte 3, where FindDialog reads them) and the fields joined by Chr(30).
    ''' </summary>
    Private Shared Function Pack(fields() As String, count As Integer) As Byte()
        Dim level As Integer = If(count > 1, SmallNumber(fields(1)), 0)
        Dim packed As String = ChrW(&H80 + count) & ChrW(level) & ChrW(SmallNumber(fields(0))) & String.Join(FieldSeparator, fields, 0, count)
        Return Text.Encoding.UTF8.GetBytes(packed)
    End Function

    ''' <summary>The fields of packed bytes; Nothing when they are no packed record.</summary>
    Private Shared Function Unpack(data() As Byte) As String()
        If data Is Nothing Then Return Nothing
        Dim packed As String = Text.Encoding.UTF8.GetString(data)
        If packed.Length < 3 OrElse AscW(packed(0)) <= &H80 Then Return Nothing
        Dim parts() As String = packed.Substring(3).Split(FieldSeparator)
        If parts.Length <> AscW(packed(0)) - &H80 Then Return Nothing
        Return parts
    End Function

    ''' <summary>A tag or level 0 to 127 from its text; anything else counts as 0.</summary>
    Private Shared Function SmallNumber(text As String) As Integer
        Dim value As Integer
        If Integer.TryParse(text, value) AndAlso value >= 0 AndAlso value < 128 Then Return value
        Return 0
    End Function
#End Region

#Region "Titles and single fields"
    ''' <summary>
    ''' Encrypts a text (a title Chr(tag) &amp; Chr(level) &amp; text, a summary, a setting) for the
    ''' record id; tag -1 means AppSettings.DefaultTag. Base64, so it holds no quote.
    ''' </summary>
    Public Shared Function EncryptField(text As String, id As ULong, tag As Integer, Optional ByRef keyTable() As Byte = Nothing) As String
        Return New EncryptionHelper().EncryptWithMetadata(text, id, tag, keyTable)
    End Function

    ''' <summary>
    ''' Decrypts a title written by EncryptField as Chr(tag) &amp; Chr(level) &amp; text. Returns the
    ''' text, led by Chr(tag) when keepTag, cut to maxLength unless it is -1, and sets level; ""
    ''' when it does not decrypt or its owner may not be read in this module. The callers pass
    ''' False for unused.
    ''' </summary>
    Public Shared Function DecryptTitle(id As ULong, moduleId As Integer, cipherText As String, ByRef level As Byte, Optional maxLength As Long = -1, Optional unused As Boolean = False, Optional keepTag As Boolean = True) As String
        Dim text As String = New EncryptionHelper().DecryptWithMetadata(cipherText, moduleId, id)
        If text.Length < 2 Then Return ""
        level = CByte(AscW(text(1)) And &HFF)
        text = If(keepTag, text(0) & text.Substring(2), text.Substring(2))
        If maxLength >= 0 AndAlso text.Length > maxLength Then text = text.Substring(0, CInt(maxLength))
        Return text
    End Function
#End Region

#Region "Access"
    ''' <summary>
    ''' May the user read records of this owner tag in this module: "read all" (4), or "read own"
    ''' (1) for his own tag or tag 0. A module below 0 is not checked.
    ''' </summary>
    Public Shared Function CanView(moduleId As Integer, tag As Integer) As Boolean
        If moduleId < 0 Then Return True
        Dim mask As Integer = Rights(moduleId)
        Return (mask And 4) <> 0 OrElse ((mask And 1) <> 0 AndAlso IsOwnTag(tag))
    End Function

    ''' <summary>
    ''' May the user change records of this owner tag in this module: not in read-only mode (also
    ''' the unlicensed mode), with the write flag of his group, and "write all" (8), or "write own"
    ''' (2) for his own tag or tag 0. The callers pass False for unused.
    ''' </summary>
    Public Shared Function CanWrite(moduleId As Integer, tag As Integer, Optional unused As Boolean = False) As Boolean
        If AppSettings.IsReadOnly OrElse Not AppSettings.CanWrite Then Return False
        Dim mask As Integer = Rights(moduleId)
        Return (mask And 8) <> 0 OrElse ((mask And 2) <> 0 AndAlso IsOwnTag(tag))
    End Function

    ''' <summary>True when the user may not read (level 1) or not write (level 2 and above) his own records of the module.</summary>
    Public Shared Function IsRestricted(moduleId As Integer, level As Integer) As Boolean
        If level >= 2 Then Return Not CanWrite(moduleId, AppSettings.DefaultTag)
        Return Not CanView(moduleId, AppSettings.DefaultTag)
    End Function

    Private Shared Function IsOwnTag(tag As Integer) As Boolean
        Return tag = 0 OrElse tag = AppSettings.DefaultTag
    End Function

    ''' <summary>The rights mask of the user's group for a function (set at login); kinds of record that are no function of the rights (AppSettings.FunctionMap) are not limited.</summary>
    Private Shared Function Rights(moduleId As Integer) As Integer
        If AppSettings.FunctionMap.ContainsKey(moduleId) Then Return AppSettings.FeatureRights(moduleId)
        Return 15
    End Function
#End Region

#Region "Master records and keys"
    ''' <summary>Packs the first count fields of a master record.</summary>
    Public Shared Function JoinFields(fields() As String, count As Integer) As Byte()
        Return Pack(fields, count)
    End Function

    ''' <summary>Unpacks a master record into fields and count; 1 on success, 0 when the bytes are no packed record.</summary>
    Public Shared Function ParseFields(data() As Byte, ByRef fields() As String, ByRef count As Integer) As Integer
        Dim parts() As String = Unpack(data)
        If parts Is Nothing Then Return 0
        If fields Is Nothing OrElse fields.Length < parts.Length Then ReDim Preserve fields(parts.Length - 1)
        parts.CopyTo(fields, 0)
        count = parts.Length
        Return 1
    End Function

    ''' <summary>The database key wrapped with a password, as stored in master record field 4.</summary>
    Public Shared Function WrapKey(key() As Byte, password() As Byte) As String
        Return CryptoSysPKI.Cnv.ToBase64(New EncryptionHelper().EncryptWithPassword(key, WrapHash(password), 32, 7437))
    End Function

    ''' <summary>The database key from master record field 4 and the password; empty when the password is wrong.</summary>
    Public Shared Function DeriveDatabaseKey(wrappedKey As String, password() As Byte) As Byte()
        Return New EncryptionHelper().DecryptWithPassword(wrappedKey, WrapHash(password), 32, 7437)
    End Function

    ''' <summary>The password hash that wraps the database key (the same derivation as BackupSettingsForm's password change).</summary>
    Private Shared Function WrapHash(password() As Byte) As Byte()
        Dim length As Integer = Math.Min(12, Text.Encoding.UTF8.GetString(password).Length)
        Return New EncryptionHelper().ComputeHash(password, 7813 + (12 - length) * 6547 + password(3), CryptoSysPKI.HashAlgorithm.Sha256)
    End Function

    ''' <summary>
    ''' The database key, from the logged-in user's passphrase (asked for) and his master record;
    ''' Nothing when cancelled or wrong.
    ''' </summary>
    Public Shared Function GetMasterKey() As Byte()
        Dim password() As Byte
        Using dialog As New PassphraseDialog
            If dialog.ShowDialog() <> DialogResult.OK Then Return Nothing
            password = dialog.PassphraseBytes
        End Using
        Dim row As DataRow = c3579(AppSettings.CurrentUserId)
        If password Is Nothing OrElse password.Length < 8 OrElse row Is Nothing Then Return Nothing
        Dim crypto As New EncryptionHelper
        Dim record As New BackupOptions
        Dim data() As Byte = crypto.DecryptWithPassword(row("b").ToString, crypto.ComputeHash(password, 6771, CryptoSysPKI.HashAlgorithm.Sha256), 32, 7437)
        If ParseFields(data, record.Fields, record.FieldIds) = 0 Then Return Nothing
        Dim key() As Byte = DeriveDatabaseKey(record.Fields(4), password)
        If key.Length = 0 Then Return Nothing
        Return key
    End Function

    ''' <summary>
    ''' 0 when the database (dataSource, "" = the open one) has no header row, or with verify none
    ''' with its keys; 1 for the old style whose lock data (column o) is still to be made; else 2.
    ''' showMessage tells of a 0.
    ''' </summary>
    Public Shared Function GetKeyStyle(verify As Boolean, dataSource As String, showMessage As Boolean) As Integer
        Dim table As DataTable = Database.QueryTable(AppConfig.GetQueryByKey("c4504"), dataSource)
        If table.Rows.Count = 0 OrElse (verify AndAlso (table.Rows(0)("b").ToString = "" OrElse table.Rows(0)("f").ToString = "")) Then
            If showMessage Then MessageBox.Show(Localization.GetText("w2159", ""))
            Return 0
        End If
        Return If(table.Rows(0)("o").ToString = "", 1, 2)
    End Function

    ''' <summary>True when the database is linked to a cloud account (it has a sync record, p=6), so the offline-login limit of the users applies.</summary>
    Public Shared Function KeyOverrideAllowed() As Boolean
        Return Database.QueryId(AppConfig.ParamSixFilter, "", False) <> 0
    End Function

    ''' <summary>The user_version of a database file; -1 when it cannot be read.</summary>
    Public Shared Function GetDatabaseVersion(fileName As String) As Integer
        Try
            Return CInt(Database.QueryTable("PRAGMA user_version;", fileName).Rows(0)(0))
        Catch ex As Exception
            Return -1
        End Try
    End Function

    ''' <summary>Marks the open database as upgraded to the version (the columns follow in OpenDatabase).</summary>
    Public Shared Sub UpgradeDatabase(version As Integer)
        Database.Execute("PRAGMA main.user_version = " & version.ToString & ";", False, AppSettings.DatabasePath)
    End Sub
#End Region

#Region "Account card"
    ''' <summary>
    ''' The account card of the p=3 row, "day@offset": Flags = paid-until day number, Offset = plan,
    ''' Length = number of parts (1 when the offset is missing). Day 0 (long expired) when there is
    ''' no readable card.
    ''' </summary>
    Public Shared Function ReadAccountCard() As Header2
        Dim card As New Header2
        Dim row As DataRow = Database.QueryRow(AppConfig.ParamThreeFilter)
        If row Is Nothing Then Return card
        Dim parts() As String = New EncryptionHelper().DecryptWithMetadata(row("b").ToString, -1, CULng(row("a"))).Split("@"c)
        If Not UShort.TryParse(parts(0), card.Flags) Then Return card
        card.Length = parts.Length
        If parts.Length > 1 Then Integer.TryParse(parts(1), card.Offset)
        Return card
    End Function

    ''' <summary>Writes the account card (paid-until day number and plan) and the check counter into the p=3 row id.</summary>
    Public Shared Sub SaveAccountCard(id As ULong, day As UShort, offset As Integer, counter As Integer)
        If id = 0 Then Return
        Dim card As String = EncryptField(day.ToString & "@" & offset.ToString, id, -1)
        Dim stamp As Long = Database.GetTimestamp(0)
        Database.ExecuteWithValues("update tt set b=@p0,i=@p1,t=@p2,e=@p3 where a=@p4;", card, counter, Database.GetRecordHash(id, stamp, card), stamp, CLng(id))
    End Sub

    ''' <summary>Logins left before the licence is checked with the server again (p=3 row, column i).</summary>
    Public Shared Function GetCheckCounter() As Integer
        Dim row As DataRow = Database.QueryRow(AppConfig.ParamThreeFilter)
        If row Is Nothing Then Return 0
        Return CInt(row("i"))
    End Function

    Public Shared Sub SetCheckCounter(value As Integer)
        Dim id As ULong = Database.QueryId(AppConfig.ParamThreeFilter, "", False)
        If id = 0 Then Return
        Dim stamp As Long = Database.GetTimestamp(0)
        Database.ExecuteWithValues("update tt set i=@p0,t=@p1,e=@p2 where a=@p3;", value, Database.GetRecordHash(id, stamp), stamp, CLng(id))
    End Sub

    ''' <summary>Prices of a plan: Mode = year price, Size = months, Step = complimentary days. No price list is kept locally; the licence page shows the prices.</summary>
    Public Shared Function GetPrices(partner As Integer) As Config
        Return New Config
    End Function

    ''' <summary>A short id of the licence key for display, "" without a key.</summary>
    Public Shared Function GetLicenseId(licenseKey As String) As String
        If licenseKey = "" Then Return ""
        Dim hex As String = CryptoSysPKI.Hash.HexFromString(licenseKey, CryptoSysPKI.HashAlgorithm.Md5).ToUpperInvariant()
        Return hex.Substring(0, 4) & "-" & hex.Substring(4, 4) & "-" & hex.Substring(8, 4) & "-" & hex.Substring(12, 4)
    End Function
#End Region

End Class

''' <summary>A calendar event record (CalendarForm, EventEditForm2): slots 0 tag, 1 level, 2-10 the event.</summary>
Public Class EventRecord
    Public Fields() As String = CipherHelper.NewFields(11)
    Public Key() As Byte
End Class
