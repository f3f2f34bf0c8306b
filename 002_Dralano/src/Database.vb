Option Compare Text
Imports System.Data.SQLite

Public Class Database


    Private Shared Function GetDataSource(Optional dataSource As String = "") As String
        ' An empty argument falls back to AppSettings.DatabasePath. When a path is passed but the
        ' configured path is empty, a warning is shown and the passed path is still returned.
        ' Option Compare Text makes these string comparisons case-insensitive.
        If dataSource = "" Then dataSource = AppSettings.DatabasePath Else If AppSettings.DatabasePath = "" Then MsgBox(Localization.GetText("w2160", ""))
        Return dataSource
    End Function
    ''' <summary>
    ''' Returns the affected-row count from ExecuteNonQuery, or 0 without touching the database when
    ''' the SQL or the resolved data source is empty.
    ''' </summary>
    Public Shared Function Execute(sql As String, Optional refresh As Boolean = True, Optional dataSource As String = "") As Integer
        Dim sDataSource As String = GetDataSource(dataSource)
        Execute = 0
        If sDataSource = "" Then Exit Function
        If sql = "" Then Exit Function

        Dim cnt As Integer
        ' Split yields one more piece than there are semicolons, so this counts the ';'
        ' characters. For "update ...;update ...;" the count is 2, so the batch is wrapped; a
        ' single statement with one trailing ';' gives 1 and runs unwrapped.
        Dim colonpos As Integer = sql.Split(";").Length - 1
        ' Multi-statement SQL gets its own begin/commit pair unless the text already contains the
        ' begin-transaction statement, so callers that manage their own transaction are not
        ' wrapped twice.
        If colonpos > 1 And InStr(sql, AppConfig.BeginTransactionSql, vbTextCompare) = 0 Then
            sql = AppConfig.BeginTransactionSql & sql & AppConfig.CommitSql
        End If


        Using conn As New SQLiteConnection
            Try

                conn.ConnectionString = String.Format("Data Source=" & sDataSource)

                conn.Open()

                Using command As New SQLiteCommand(sql, conn)

                    cnt = command.ExecuteNonQuery()

                    ' The refresh runs only when the caller asks for it, refreshing is enabled in
                    ' settings and a refresh target exists. Batch callers pass False so that it
                    ' does not fire once per batch.
                    If refresh And AppSettings.RefreshEnabled And AppSettings.RefreshTarget IsNot Nothing Then
                        Refresher.Refresh(False)
                    End If

                    command.Dispose()

                    Execute = cnt

                End Using

            Catch ex As Exception
                ' Any failure is rethrown as a plain Exception that carries only the message, so
                ' callers cannot catch SQLite-specific exception types.
                Throw New Exception(ex.Message)
            Finally
                conn.Close()

            End Try
        End Using
    End Function
    ''' <summary>
    ''' Compacts the database file. It does nothing when no data source resolves, and failures are
    ''' rethrown with the message only.
    ''' </summary>
    Public Shared Sub Vacuum(Optional dataSource As String = "")
        Using conn As New SQLiteConnection
            Dim sDataSource As String = GetDataSource(dataSource)
            If sDataSource = "" Then Exit Sub

            Try
                conn.ConnectionString = String.Format("Data Source=" & sDataSource)
                conn.Open()
                Dim command As SQLiteCommand
                command = New SQLiteCommand("vacuum", conn)
                command.ExecuteNonQuery()


            Catch ex As Exception
                Throw New Exception(ex.Message)
            Finally
                conn.Close()

            End Try

        End Using
    End Sub


    ''' <summary>
    ''' QueryScalar returns a string, and the count comes back through implicit conversion. The d=0
    ''' filter that QueryScalar adds applies here too.
    ''' </summary>
    Public Shared Function CountRows(sWhereString As String) As Integer
        Return QueryScalar("count(a)", sWhereString)
    End Function

    ''' <summary>
    ''' Loads the full result of any SQL into a new DataTable on a connection opened for this call
    ''' only.
    ''' </summary>
    Public Shared Function QueryTable(sql As String, Optional dataSource As String = "") As DataTable

        Dim oTable As New DataTable

        Dim sDataSource As String
        ' Empty SQL or an unresolved data source yields Nothing rather than an empty table.
        If sql = "" Then Return Nothing
        sDataSource = GetDataSource(dataSource)
        If sDataSource = "" Then Return Nothing

        Dim sConnetionstring As String = "Data Source=" & sDataSource

        Using conn As New SQLiteConnection(sConnetionstring)

            Try
                conn.Open()
                Using command As New SQLiteCommand(sql, conn)

                    Dim reader As SQLiteDataReader = command.ExecuteReader()
                    ' DataTable.Load consumes the whole reader, so the connection can be closed as
                    ' soon as this returns.
                    oTable.Load(reader) 'read data from table
                    reader.Close()
                End Using


            Catch ex As Exception
                Throw New Exception(ex.Message)

            Finally
                conn.Close()

            End Try

        End Using

        Return oTable


    End Function
    ''' <summary>
    ''' The field expression is aliased as fld so it can be read back by name whatever it is. Any
    ''' failure gives "", including no matching row or QueryTable returning Nothing.
    ''' </summary>
    Public Shared Function QueryScalar(sField As String, whereClause As String, Optional dataSource As String = "") As String
        Dim sSQLstring As String = "select " & sField & " as fld from tt where d=0 and " & whereClause & " limit 1;"

        Try
            Dim tbl As DataRow = QueryTable(sSQLstring, dataSource).Rows(0)
            QueryScalar = tbl("fld").ToString
        Catch ex As Exception
            QueryScalar = ""
        End Try

    End Function
    ''' <summary>
    ''' Unlike QueryScalar and QueryId, this accepts any d other than 1, not only d=0. It returns
    ''' the first matching row, or Nothing when none matches.
    ''' </summary>
    Public Shared Function QueryRow(whereClause As String, Optional dataSource As String = "") As DataRow
        QueryRow = Nothing
        Dim tbl As New DataTable
        Dim sSQLstring As String = "select * from tt where d<>1 and " & whereClause & " limit 1;"
        tbl = QueryTable(sSQLstring, dataSource)
        If tbl.Rows.Count > 0 Then
            QueryRow = tbl.Rows(0)
        Else
            tbl = Nothing
        End If
    End Function

    ''' <summary>
    ''' Returns the first matching a, or 0. With createIfMissing a fresh GetNowStamp value is
    ''' returned, but no row is inserted.
    ''' </summary>
    Public Shared Function QueryId(whereClause As String, Optional dataSource As String = "", Optional createIfMissing As Boolean = False) As ULong
        QueryId = 0
        Dim tbl As New DataTable
        Dim sSQLstring As String = "select a from tt where d=0 and " & whereClause & " limit 1;"

        tbl = QueryTable(sSQLstring, dataSource)

        For Each row As DataRow In tbl.Rows

            QueryId = row("a")
            Exit For

        Next

        tbl = Nothing
        ' A new key is generated only when the lookup found nothing, so an existing row's id is
        ' never replaced.
        If createIfMissing And QueryId = 0 Then QueryId = GetNowStamp()
    End Function
    ''' <summary>
    ''' Builds a key-row statement and then an update carrying the real field values. It inserts
    ''' only when a is 0 and p is above 0, and it assigns the new key back to the caller through
    ''' ByRef a.
    ''' </summary>
    Public Shared Function BuildSaveSql(setClause As String, Optional ByRef a As ULong = 0,
          Optional p As Byte = 0,
          Optional q As Byte = 0,
          Optional timestamp As Long = 0) As String
        BuildSaveSql = ""
        Dim bInsert As Boolean = a = 0 And p > 0
        If timestamp = 0 Then timestamp = GetTimestamp()
        ' For example, a=0, p=3, q=1 takes this branch: a gets a new GetNowStamp value, and the
        ' output is the c4568 statement with "a,timestamp,3,1);" followed by the update for that
        ' a. With a=0 and p=0, the c4569 statement is emitted with a=0 and no update follows.
        If bInsert Then
            a = GetNowStamp()
            BuildSaveSql = BuildSaveSql & AppConfig.GetQueryByKey("c4568") & a & "," & timestamp & "," & p & "," & q & ");"
        Else
            BuildSaveSql = BuildSaveSql & AppConfig.GetQueryByKey("c4569") & a & "," & timestamp & "," & p & "," & q & ");"
        End If
        ' The same timestamp goes into e here and into the key-row statement, so both parts agree
        ' on the modification time.
        If a > 0 Then BuildSaveSql = BuildSaveSql & AppConfig.UpdateStatementPrefix & " " & setClause & ",e=" & timestamp & " where a=" & a & ";"
    End Function
    ''' <summary>
    ''' Delegates to the string overload with the where clause "a=&lt;id&gt;".
    ''' </summary>
    Public Shared Function FindId(a As ULong, Optional dataSource As String = "") As ULong
        Return FindId("a=" & a, dataSource)
    End Function
    Public Shared Function FindId(whereClause As String, Optional dataSource As String = "") As ULong
        Dim tbl As New DataTable
        ' The prefix query comes from configuration keyed by c4570, and the caller's clause is
        ' appended to it. The result is the first a found, or 0.
        Dim sSQLstring As String = AppConfig.GetQueryByKey("c4570") & whereClause & " limit 1;"
        FindId = 0
        tbl = QueryTable(sSQLstring, dataSource)
        For Each row As DataRow In tbl.Rows
            FindId = row("a")
            Exit For
        Next
        tbl = Nothing
    End Function

    ''' <summary>
    ''' Writes d, a new e and the record hash t for row a, and returns the affected-row count. It
    ''' returns 0 for a=0 or on any error.
    ''' </summary>
    Public Shared Function SetStatus(a As ULong, d As Integer, Optional dataSource As String = "", Optional refresh As Boolean = True) As Integer
        If a = 0 Then Return 0
        Try
            Dim timestamp As Long = GetTimestamp()
            ' The hash is taken over the row's stored fields together with the new timestamp, so t
            ' stays consistent with the e written in the same statement.
            Dim t As String = GetRecordHash(a, timestamp)
            SetStatus = Execute("update tt set d=" & d & ",t='" & t & "',e=" & timestamp & " where a=" & a & ";", refresh, dataSource)
        Catch ex As Exception
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Tick differences are in 100 ns units, so dividing by 1000 gives 100 µs units. A fixed offset
    ''' is subtracted from that, and the result serves as the key a for new rows.
    ''' </summary>
    Public Shared Function GetNowStamp() As ULong
        Dim epoch As New DateTime(621355968000000000, DateTimeKind.Utc)
        Return ((DateTime.UtcNow.Ticks - epoch.Ticks) \ 1000) - 13671072000000

    End Function


    ''' <summary>
    ''' Milliseconds elapsed since CDate("1970-01-01"), rounded by CULng.
    ''' </summary>
    Public Shared Function GetUnixMilliseconds() As ULong
        Dim span As New TimeSpan(DateTime.UtcNow.Ticks - CDate("1970-01-01").Ticks)
        Return CULng(span.TotalMilliseconds)
    End Function
    ''' <summary>
    ''' Adds the given number of seconds to the fixed DateTime built from the tick constant.
    ''' </summary>
    Public Shared Function FromTimestamp(seconds As Long) As DateTime

        Dim span As New TimeSpan(seconds)
        Return DateAdd(DateInterval.Second, seconds, New DateTime(621355968000000000))

    End Function
    ''' <summary>
    ''' Prints two renderings of the epoch to the debug output and returns the milliseconds from
    ''' that epoch to now.
    ''' </summary>
    Public Shared Function DebugTimeOffset() As Long
        Dim currentTime As DateTime = DateTime.UtcNow
        Dim epoch As New DateTime(621355968000000000, DateTimeKind.Utc)
        Dim refDate1 As New DateTime(626573664000000000, DateTimeKind.Utc)
        Dim refDate2 As New DateTime(627453216000000000, DateTimeKind.Utc)

        Debug.Print(epoch.ToUniversalTime.ToString)
        Dim localEpoch As DateTime = CDate("1970-01-01")
        Debug.Print(localEpoch.ToUniversalTime.ToString)
        Dim ts As New TimeSpan(currentTime.Ticks - epoch.Ticks)
        Dim ts1 As New TimeSpan(CDate("2013-07-15").Ticks - CDate("1970-01-01").Ticks)
        Dim ts2 As New TimeSpan(refDate1.Ticks - epoch.Ticks)
        Dim ts3 As New TimeSpan(refDate2.Ticks - epoch.Ticks)

        Return CLng(ts.TotalMilliseconds)
    End Function
    ''' <summary>
    ''' Returns time in units of 100 ms, counted from a fixed millisecond offset. This unit is used
    ''' for e and is what ToDateTime, FormatTimestamp and ParseTimestamp work in.
    ''' </summary>
    Public Shared Function GetTimestamp(Optional offsetMinutes As Long = 0) As Long
        Dim epoch As New DateTime(621355968000000000, DateTimeKind.Utc)
        Dim currentTime As DateTime = DateTime.UtcNow
        ' A nonzero offset is treated as True and shifts the current time by that many minutes,
        ' which may be negative.
        If offsetMinutes Then currentTime = DateAdd(DateInterval.Minute, offsetMinutes, currentTime)
        Dim span As New TimeSpan(currentTime.Ticks - epoch.Ticks)
        ' Integer division by 100 turns milliseconds into 100 ms steps. Sub-step precision is
        ' dropped, so converting back through ToDateTime can lose up to 99 ms.
        Return (CLng(span.TotalMilliseconds - 1373846400000)) \ 100

    End Function
    ''' <summary>
    ''' The inverse of GetTimestamp: timestamp*100 restores milliseconds, and the offset is added
    ''' back. For example, timestamp 10 lands 1000 ms after the reference point.
    ''' </summary>
    Public Shared Function ToDateTime(timestamp As Long) As DateTime

        Dim epoch As New DateTime(621355968000000000, DateTimeKind.Utc)
        Dim span As New TimeSpan(epoch.Ticks)

        Return epoch.AddMilliseconds((timestamp * 100) + 1373846400000)

    End Function

    Public Shared Function GetDayNumber(timestamp As Long) As Long
        ' In 100 ms units a day is 864000 steps (10 × 86400 s). Int floors the value, so timestamp
        ' 1728000 gives day 2, and 1727999 gives day 1.
        Return Int(timestamp / 864000) ' 100 * 60 * 60 * 24
    End Function

    ''' <summary>
    ''' Parses the 14-character form that FormatTimestamp produces (yyMMddHHmmssff) back into 100 ms
    ''' units, treating the text as UTC. Any other length returns 0.
    ''' </summary>
    Public Shared Function ParseTimestamp(text As String) As ULong
        Dim epoch As New DateTime(621355968000000000, DateTimeKind.Utc)
        If text.Length = 14 Then
            Dim a(6) As String

            For i = 0 To 6
                ' Splits the text into seven two-character pairs: year, month, day, hour, minute,
                ' second and hundredths.
                a(i) = text.Substring(i * 2, 2)
            Next
            ' Rebuilds a parseable "20yy-MM-dd HH:mm:ss.ff" string. This assumes a 21st-century
            ' two-digit year.
            Dim sd = "20" & String.Join("-", a, 0, 3) & " " & String.Join(":", a, 3, 3) & "." & a(6)
            Dim parsed As DateTime = DateTime.SpecifyKind(DateTime.Parse(sd), DateTimeKind.Utc)
            Dim span As New TimeSpan(parsed.Ticks - epoch.Ticks)
            Return CLng((span.TotalMilliseconds) - 1373846400000) \ 100
        Else
            Return 0
        End If

    End Function
    Public Shared Function FormatTimestamp(timestamp As Long) As String

        Dim epoch As New DateTime(621355968000000000, DateTimeKind.Utc)
        ' "ff" keeps hundredths of a second, so a 100 ms step survives the round trip through
        ' ParseTimestamp.
        Return Format(epoch.AddMilliseconds((timestamp * 100) + 1373846400000), "yyMMddHHmmssff")


    End Function
    Public Shared Function IsNetworkAvailable() As Boolean
        Return Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable
    End Function
    ''' <summary>
    ''' Returns a script that creates the single table tt and its indexes. The IF NOT EXISTS guards
    ''' let it run again on an existing database.
    ''' </summary>
    Public Shared Function GetSchemaSql() As String

        Dim b As New Text.StringBuilder
        With b
            .Append("CREATE TABLE IF NOT EXISTS tt (" & vbCrLf)
            .Append("a INTEGER PRIMARY KEY DEFAULT (0)" & vbCrLf)
            .Append(", c INTEGER DEFAULT 0, e INTEGER DEFAULT 0, d INTEGER DEFAULT 0" & vbCrLf)
            .Append(", p INTEGER DEFAULT 0, q INTEGER DEFAULT 0" & vbCrLf)
            .Append(", b TEXT default '', f TEXT default ''" & vbCrLf)
            .Append(", i INTEGER default 0, j INTEGER default 0, k INTEGER default 0, l INTEGER default 0" & vbCrLf)
            .Append(", x INTEGER default 0, y INTEGER default 0" & vbCrLf)
            .Append(", s TEXT default ''" & vbCrLf)
            .Append(", u TEXT default ''" & vbCrLf)
            .Append(", o TEXT default ''" & vbCrLf)
            .Append(", v TEXT default ''" & vbCrLf)
            .Append(", t TEXT default ''" & vbCrLf)
            ' n is the only column whose default is -1; every other integer column defaults to 0,
            ' and every text column to ''.
            .Append(", g INTEGER default 0, h INTEGER default 0, n INTEGER default -1")
            .Append(", m INTEGER default 0, w INTEGER default 0, z INTEGER default 0);")
            .Append("CREATE INDEX IF NOT EXISTS x_e ON tt (e);" & vbCrLf)
            .Append("CREATE INDEX IF NOT EXISTS x_p ON tt (p);" & vbCrLf)
            .Append("CREATE INDEX IF NOT EXISTS x_pq ON tt (p,q);" & vbCrLf)
            .Append("CREATE INDEX IF NOT EXISTS x_q ON tt (q);" & vbCrLf)
            .Append("CREATE INDEX IF NOT EXISTS x_g ON tt (g);" & vbCrLf)
            .Append("CREATE INDEX IF NOT EXISTS x_i ON tt (i);" & vbCrLf)
            .Append("CREATE INDEX IF NOT EXISTS x_j ON tt (j);" & vbCrLf)
            .Append("CREATE INDEX IF NOT EXISTS x_k ON tt (k);" & vbCrLf)
            .Append("CREATE INDEX IF NOT EXISTS x_l ON tt (l);" & vbCrLf)
            .Append("CREATE INDEX IF NOT EXISTS x_n ON tt (n);" & vbCrLf)
            .Append("CREATE INDEX IF NOT EXISTS x_m ON tt (m);" & vbCrLf)

        End With
        Return b.ToString

    End Function

    ''' <summary>
    ''' Overwrites columns b and f of every row in tt with Base64 text of random bytes. The byte
    ''' lengths are 60–169 and 23–79, because Random.Next excludes its upper bound.
    ''' </summary>
    Public Shared Function RandomizeRowFields(dataSource As String) As Integer

        Dim sb As New System.Text.StringBuilder
        Dim sSQLstring As String = ""
        Dim tbl As DataTable = Nothing

        Dim helper As New EncryptionHelper
        Dim interval As Integer = 50 ' interval
        Dim count As Integer = 0

        Try
            sb.Clear()
            sSQLstring = "select a from tt;"
            tbl = QueryTable(sSQLstring, dataSource)
            Dim rnd As New Random
            For Each row As DataRow In tbl.Rows
                count += 1
                ' Each row gets its own update statement. The statements collect in sb until a
                ' batch is flushed.
                sb.Append(AppConfig.UpdateStatementPrefix & " b='" & CryptoSysPKI.Cnv.ToBase64(helper.GenerateRandomBytes(rnd.Next(60, 170), 4)) _
                                          & "', f='" & CryptoSysPKI.Cnv.ToBase64(helper.GenerateRandomBytes(rnd.Next(23, 80), 4)) _
                                          & "' where a=" & CType(row("a"), ULong) & ";")
                ' A batch is flushed every 50 rows and once more at the last row, so a trailing
                ' partial batch is not lost. The label shows progress, and DoEvents keeps the wait
                ' form painting.
                If count Mod interval = 0 Or count = tbl.Rows.Count Then
                    My.Forms.WaitMessageForm.labMsg.Text = Localization.GetText("w4088", "") & " " & count - interval + 1 & " - " & count & " (" & Localization.GetText("w0017", "") & ":" & tbl.Rows.Count & ")"
                    Application.DoEvents()
                    ' refresh is False so that the refresh hook does not fire once per batch.
                    Execute(sb.ToString, False)
                    sb.Clear()
                End If

            Next
            sb.Clear()

        Catch
        End Try
        ' Errors are swallowed by the empty Catch, and the result is whatever Err.Number holds
        ' afterwards.
        Return Err.Number

    End Function

    ''' <summary>
    ''' Returns "&lt;a&gt; &lt;decrypted f&gt;" for the first row that matches the configured
    ''' filter. It returns "" when no row matches or decryption throws.
    ''' </summary>
    Public Shared Function GetRowSummary(dataSource As String) As String

        GetRowSummary = ""
        Dim t0 As String = ""
        Dim helper As New EncryptionHelper

        Dim row As DataRow = QueryRow(AppConfig.ParamThreeFilter, dataSource)

        If row Is Nothing Then Exit Function
        Dim a As ULong = row("a")
        Dim t As String = ""
        Try
            t0 = a & " " & helper.DecryptWithMetadata(row("f"), -1, a)

        Catch
        End Try
        Return t0

    End Function
    ''' <summary>
    ''' The fields are concatenated without separators in a fixed order, salted, hashed with MD5 and
    ''' encoded in Base64. Every caller must pass the fields in the same order to get matching
    ''' hashes.
    ''' </summary>
    Public Shared Function ComputeRecordHash(a As ULong, e As Long,
                           b As String,
                           f As String,
                           s As String,
                          Optional u As String = "",
                          Optional o As String = "",
                           Optional salt As String = "") As String
        ' An empty salt is replaced by the configured salt, so an explicitly empty salt cannot be
        ' used.
        If salt = "" Then salt = AppSettings.HashSalt
        Dim helper As New EncryptionHelper

        Return CryptoSysPKI.Cnv.ToBase64(CryptoSysPKI.Hash.BytesFromBytes(System.Text.Encoding.UTF8.GetBytes(salt & a & e & b & f & s & u & o),
                                    CryptoSysPKI.HashAlgorithm.Md5))
    End Function
    ''' <summary>
    ''' Same salted MD5/Base64 scheme as ComputeRecordHash, applied to a single key string.
    ''' </summary>
    Public Shared Function ComputeKeyHash(key As String, Optional salt As String = "") As String

        If salt = "" Then salt = AppSettings.HashSalt
        Dim helper As New EncryptionHelper
        ComputeKeyHash = CryptoSysPKI.Cnv.ToBase64(CryptoSysPKI.Hash.BytesFromBytes(System.Text.Encoding.UTF8.GetBytes(salt & key),
                                        CryptoSysPKI.HashAlgorithm.Md5))

    End Function

    ''' <summary>
    ''' Fills every argument left empty from the stored row and then hashes. As a result, passing ""
    ''' cannot make a field count as empty when the stored value is not. It returns "" on any error.
    ''' </summary>
    Public Shared Function GetRecordHash(a As ULong, e As Long, Optional b As String = "",
                          Optional f As String = "",
                          Optional s As String = "",
                          Optional u As String = "",
                          Optional o As String = "") As String

        Try
            Dim row As DataRow = QueryRow("a=" & a)
            If row IsNot Nothing Then
                If b = "" Then b = row("b")
                If f = "" Then f = row("f")
                If s = "" Then s = row("s")
                ' u and o each sit in their own Try because the DataRow indexer throws when the
                ' column does not exist. The hash then still works on tables without those
                ' columns.
                Try
                    If u = "" Then u = row("u")
                Catch
                End Try
                Try
                    If o = "" Then o = row("o")
                Catch
                End Try
            End If
            Return ComputeRecordHash(a, e, b, f, s, u, o)
        Catch
            Return ""
        End Try

    End Function
    ''' <summary>
    ''' Like ComputeRecordHash, but the integer fields p, q and g through l follow o in the hashed
    ''' string.
    ''' </summary>
    Public Shared Function ComputeFullHash(a As ULong, e As Long,
                   b As String,
                   f As String,
                   s As String,
                   u As String,
                   o As String,
                   p As Long,
                   q As Long,
                   g As Long,
                   h As Long,
                   i As Long,
                   j As Long,
                   k As Long,
                   l As Long,
                   Optional salt As String = "") As String
        If salt = "" Then salt = AppSettings.HashSalt
        Dim helper As New EncryptionHelper
        Return CryptoSysPKI.Cnv.ToBase64(CryptoSysPKI.Hash.BytesFromBytes(System.Text.Encoding.UTF8.GetBytes(salt & a & e & b & f & s & u & o & p & q & g & h & i & j & k & l),
                                        CryptoSysPKI.HashAlgorithm.Md5))
    End Function
    ''' <summary>
    ''' Same fill-from-row rule as GetRecordHash, applied to the text and integer fields. Zero
    ''' counts as "not supplied", so a real zero cannot override a stored nonzero value.
    ''' </summary>
    Public Shared Function GetRecordFullHash(a As ULong, e As Long,
                          Optional b As String = "",
                          Optional f As String = "",
                          Optional s As String = "",
                          Optional u As String = "",
                          Optional o As String = "",
                          Optional p As Long = 0,
                          Optional q As Long = 0,
                          Optional g As Long = 0,
                          Optional h As Long = 0,
                          Optional i As Long = 0,
                          Optional j As Long = 0,
                          Optional k As Long = 0,
                          Optional l As Long = 0,
                          Optional m As Long = 0) As String
        Try
            Dim row As DataRow = QueryRow("a=" & a)
            If row IsNot Nothing Then
                If b = "" Then b = row("b")
                If f = "" Then f = row("f")
                If s = "" Then s = row("s")
                If u = "" Then u = row("u")
                If o = "" Then o = row("o")
                If p = 0 Then p = row("p")
                If q = 0 Then q = row("q")
                If g = 0 Then g = row("g")
                If h = 0 Then h = row("h")
                If i = 0 Then i = row("i")
                If j = 0 Then j = row("j")
                If k = 0 Then k = row("k")
                If l = 0 Then l = row("l")
                Try
                    If m = 0 Then m = row("m")
                Catch
                End Try
            End If
            Return ComputeFullHash(a, e, b, f, s, u, o, p, q, g, h, i, j, k, l)
        Catch
            Return ""
        End Try

    End Function
    Public Shared Sub EnsureColumn(columnName As String, version As Integer, Optional columnType As String = "TEXT", Optional defaultValue As String = "''")

        Dim b_column_exists = False
        Dim sSQLstring As String = "PRAGMA table_info('tt');"

        Dim columns As DataTable = QueryTable(sSQLstring, AppSettings.DatabasePath)

        For Each row As DataRow In columns.Rows
            ' Under Option Compare Text this comparison ignores case, which matches SQLite's
            ' case-insensitive column names.
            If row("name").ToString = columnName Then
                b_column_exists = True
                Exit For
            End If
        Next

        If Not b_column_exists Then

            Try
                sSQLstring = "ALTER TABLE tt ADD COLUMN " & columnName & " " & columnType & " DEFAULT " & defaultValue & ";"
                ' Two statements mean two semicolons, so Execute wraps the ALTER and the version
                ' update in one transaction.
                sSQLstring = sSQLstring & "PRAGMA main.user_version = " & version.ToString & ";"
                Execute(sSQLstring, True, AppSettings.DatabasePath)
                ' Adding u changes the input to GetRecordHash, so every stored hash is recomputed
                ' right afterwards. Errors in this block are swallowed.
                If columnName = "u" Then BackupAndMigrate()
            Catch
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Copies the database file with a time suffix, then rewrites e and t for every row where d=0
    ''' and p is not 6.
    ''' </summary>
    Public Shared Sub BackupAndMigrate()

        Try
            ' If the backup copy fails, a message is shown and the method returns before any row
            ' is changed.
            FileSystem.FileCopy(AppSettings.DatabasePath, AppSettings.DatabasePath & "." & DateTime.Now.ToString("yyMMddHHmmss"))
        Catch ex As Exception
            MessageBox.Show(Localization.GetText("w4089", ""))
            Exit Sub
        End Try
        Dim sSQLstring = "select * from tt where p<>6 and d=0;"
        Dim b As New Text.StringBuilder
        Dim recordHash As String = ""
        Dim recordId As ULong = 0
        ' One timestamp is shared by all rows, so every rehashed row gets the same e.
        Dim e As Long = GetTimestamp()
        Dim tbl As DataTable = QueryTable(sSQLstring)
        My.Forms.WaitMessageForm.labMsg.Text = ""
        My.Forms.WaitMessageForm.Show()
        Dim counter As Integer = 1
        Dim total As Integer = tbl.Rows.Count
        For Each row As DataRow In tbl.Rows
            My.Forms.WaitMessageForm.labMsg.Text = "Update record: " & counter & " / " & total
            Application.DoEvents()
            counter += 1
            recordId = row("a")
            ' GetRecordHash queries each row again, so it includes the current u and o values.
            recordHash = GetRecordHash(recordId, e)
            b.Append(AppConfig.UpdateStatementPrefix & " e=" & e & ", t='" & recordHash & "' where a= " & recordId & ";" & vbCrLf)
            ' counter starts at 1 and is incremented before this check. The first flush therefore
            ' comes after 299 rows, and each later flush after 300.
            If counter Mod 300 = 0 Then
                Execute(b.ToString, False)
                b.Clear()
            End If
        Next

        My.Forms.WaitMessageForm.labMsg.Text = ""

        Debug.Print(b.ToString)
        ' Flushes the remaining statements. If none remain, Execute returns at once on the empty
        ' string.
        Execute(b.ToString, False)
        Application.DoEvents()
        My.Forms.WaitMessageForm.Close()

    End Sub

    ' SQL with values as parameters (@p0, @p1, ...) on the open database.
    Friend Shared Function QueryWithValues(ByVal sql As String, ParamArray values() As Object) As DataTable
        ' Always uses AppSettings.DatabasePath without the GetDataSource checks, and lets
        ' exceptions propagate unchanged.
        Dim table As New DataTable
        Using conn As New SQLiteConnection("Data Source=" & AppSettings.DatabasePath)
            conn.Open()
            Using command As SQLiteCommand = NewCommand(sql, conn, values)
                Using reader As SQLiteDataReader = command.ExecuteReader()
                    table.Load(reader)
                End Using
            End Using
        End Using
        Return table
    End Function

    ''' <summary>
    ''' Returns the affected-row count. Unlike Execute, it adds no transaction wrapping and triggers
    ''' no refresh.
    ''' </summary>
    Friend Shared Function ExecuteWithValues(ByVal sql As String, ParamArray values() As Object) As Integer
        Using conn As New SQLiteConnection("Data Source=" & AppSettings.DatabasePath)
            conn.Open()
            Using command As SQLiteCommand = NewCommand(sql, conn, values)
                Return command.ExecuteNonQuery()
            End Using
        End Using
    End Function

    Private Shared Function NewCommand(ByVal sql As String, ByVal conn As SQLiteConnection, ByVal values() As Object) As SQLiteCommand
        Dim command As New SQLiteCommand(sql, conn)
        For i As Integer = 0 To values.Length - 1
            ' Values are bound positionally as @p0, @p1, …, so the SQL must use those names in the
            ' same order as the arguments.
            command.Parameters.AddWithValue("@p" & i.ToString, values(i))
        Next
        Return command
    End Function

End Class
