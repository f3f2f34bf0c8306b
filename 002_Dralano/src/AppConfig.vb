' Holds the program's shared state and fixed text: integer- and string-keyed lookups that return
' constants and SQLite statements for the single table tt, builders that assemble select
' statements, and three currency dictionaries that are filled lazily. Many query strings stop in
' mid-statement (ending in "=", "(" or "where "), so the caller appends a value and closes the
' statement. The Fill subs each check Count = 0 first. FillCurrencyNames must run before
' FillSelectedCurrencies, which must run before FillComboBox, because each reads the dictionary
' the previous one fills. Option Compare Text makes every string =, <> and Select Case comparison
' in this module case-insensitive, including the key match in GetQueryByKey.
Option Compare Text
Module AppConfig
    ''' <summary>
    ''' Plain data holder with auto-properties and no behaviour. Flags and Kind are Byte, so they
    ''' hold only 0 to 255, and Id is unsigned.
    ''' </summary>
    Public Class TableRecord
        Public Property Id As ULong
        Public Property Name As String
        Public Property Description As String
        Public Property Address As String
        Public Property Category As String
        Public Property Status As String
        Public Property Owner As String
        Public Property Size As Long
        Public Property Version As Integer
        Public Property Path As String
        Public Property Flags As Byte
        Public Property Kind As Byte
    End Class

    ''' <summary>
    ''' Maps a numeric key to a fixed string through one Select Case. Keys 308 and 310 to 312 read
    ''' My.Settings on every call, so a changed setting takes effect on the next lookup without any
    ''' caching. Any key not listed falls through to an empty string rather than raising an error.
    ''' </summary>
    Public Function GetConstantText(key As Integer) As String
        ' Only the Case Else branch uses this, so an unknown key returns "".
        Dim result As String = ""
        Select Case key
            Case 301
                Return "LocalBackupDirectory"
            Case 302
                Return "MainFileDirectory"
            Case 303 ' for regex
                ' The negated class matches each single character that is not an ASCII letter or
                ' digit, so replacing every match with "" turns "a-b c" into "abc".
                Return "[^a-zA-Z0-9]"
            Case 304
                Return "abcdefghijklmnopqrstuvwxyz"
            Case 305
                Return "01234567890"
            Case 306
                Return "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLOMNOPQRSTUVWXYZ0123456789"
            Case 307
                ' Accepts an optional http, https, ftp or ftps scheme followed by at least one
                ' "label." group and a final label. The pattern is not anchored, so "a-b.c"
                ' matches and a bare word with no dot does not.
                Return "((ht|f)tp(s?)://)?([\w-]+\.)+[\w-]+"
            Case 308
                ' The built-in address has no path, so PathAndQuery gives "/" and the trim drops
                ' it; with a backend_url setting the result is just that setting without its
                ' trailing slash.
                Return Relocate("https://backend.vendor.example", My.Settings.backend_url)
            Case 309
                ' Thirty-two comma-separated codes with no spaces, so splitting on "," yields
                ' clean codes. Every value in CurrencyRates other than BTC and ETH is one of these
                ' codes.
                Return "AUD,BGN,BRL,CAD,CHF,CNY,CZK,DKK,EUR,GBP,HKD,HRK,HUF,IDR,ILS,INR,JPY,KRW,MXN,MYR,NOK,NZD,PHP,PLN,RON,RUB,SEK,SGD,THB,TRY,USD,ZAR"
            Case 310
                ' Keys 310, 311 and 312 all relocate through the same rates_url setting, so one
                ' override moves all three feeds while each keeps its own path and query.
                Return Relocate("http://www.ecb.europa.eu/stats/eurofxref/eurofxref-daily.xml", My.Settings.rates_url)
            Case 311
                Return Relocate("https://blockchain.info/tobtc?currency=EUR&value=1", My.Settings.rates_url)
            Case 312
                Return Relocate("https://blockchain.info/toeth?currency=EUR&value=1", My.Settings.rates_url)
            Case 313
                Return "BTC"
            Case 314
                Return "ETH"
            Case 315
                Return "EUR"
            Case 316
                ' The leading backslash lets this be appended straight to a directory path that
                ' has no trailing separator.
                Return "\EUR2ETH.txt"
            Case 317
                Return "\EUR2BTC.txt"
            Case 318
                Return "storage.googleapis.com"
            Case 319
                ' The sixteen hex digits are in ascending order, so a character's index equals its
                ' value, for example "A" at index 10.
                Return "0123456789ABCDEF"
            Case 320
                ' Same text as BeginTransactionSql, and key 321 matches CommitSql, so either
                ' source produces identical statements.
                Return "begin transaction;"
            Case 321
                Return "commit;"
            Case 322
                Return "SUBSCRIPTION_STATUS_INVALID"
            Case 323
                Return "Enter file name: "
            Case 324
                Return "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789abcdefghijklmnopqrstuvxyz"
            Case 325
                Return "/+0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz"
            Case 326
                Return "mydata"
            Case 327
                ' Follows the FileDialog Filter form "display text|pattern". The leading space
                ' lets it be appended to a label so that the label becomes the display part.
                Return " (*.mydb)|*.mydb"
            Case 328
                ' Returns the same text as key 302, so both keys name the same entry.
                Return "MainFileDirectory"
            Case 329
                Return "EncFileFolder"
            Case 330
                Return "https://www.vendor.example"
            Case 331
                Return "/help/en/dralano.html"
            Case 332
                Return "/down/dralano_version.txt"
            Case 333
                Return "ScreenPosition"
            Case 334
                Return "LastOpenDatabase"
            Case 335
                Return "INTEGER"
            Case 336
                ' IF NOT EXISTS makes this statement repeatable on a database that already has the
                ' index on column m.
                Return "CREATE INDEX IF NOT EXISTS x_m ON tt (m);"
            Case 337
                Return "continue main thread at opening of database, async ongoing..."
            Case 338
                Return "User not available. Select another user!"
            Case Else
                Return result
        End Select
    End Function
    ''' <summary>
    ''' The address moved to the scheme, host and port a setting names (My.Settings.backend_url,
    ''' rates_url), keeping its path and query; an empty setting keeps the address.
    ''' </summary>
    Public Function Relocate(url As String, baseUrl As String) As String
        ' Under Option Compare Text, a Nothing setting also equals "", so an unset setting returns
        ' the address unchanged instead of failing.
        If baseUrl = "" Then Return url
        ' For key 311 the path and query are "/tobtc?currency=EUR&value=1", appended after the
        ' setting with its trailing slash removed. Any path inside the setting itself stays in
        ' front, because only the url argument is parsed. New Uri needs an absolute url, and every
        ' caller here passes one.
        Return baseUrl.TrimEnd("/"c) & New Uri(url).PathAndQuery.TrimEnd("/"c)
    End Function
    Public AppTitle As String = "Dralano®"
    ''' <summary>
    ''' Yields "p=3", and the next field yields "p=6", as ready-made filter text.
    ''' </summary>
    Public ParamThreeFilter As String = "p=" & CStr(3)
    Public ParamSixFilter As String = "p=" & CStr(6)
    Public UpdateStatementPrefix As String = "update tt set"
    ''' <summary>
    ''' The key is prefixed with "c" and passed to the String overload; because the argument is a
    ''' String, overload resolution does not recurse here. For example, 4501 becomes "c4501" and
    ''' returns "select * from tt where a=".
    ''' </summary>
    Public Function GetQueryByKey(key As Integer) As String
        Return GetQueryByKey("c" & CStr(key))
    End Function
    ''' <summary>
    ''' Builds a complete select on tt that always filters d=0. A non-zero nColA selects by column a
    ''' and ignores parentType and iLimit, but condition is still appended as given. Otherwise the
    ''' statement filters on p, normalises the condition and adds the limit. For example, ("a,b",
    ''' 12, 0, "q&lt;148", 5) gives "select a,b from tt where d=0  and p=12 and q&lt;148 limit 5;",
    ''' and ("*", 0, 42) gives "select * from tt where d=0 and a=42;".
    ''' </summary>
    Public Function BuildSelectQuery(columns As String, parentType As Integer, Optional nColA As Long = 0, Optional condition As String = "", Optional iLimit As Integer = 0) As String
        Dim limitText As String = "", filterText As String = ""
        If nColA <> 0 Then
            filterText &= " and a=" & CStr(nColA)
        Else
            ' The double space before "and" is harmless in SQL and is kept as is.
            filterText &= "  and p=" & CStr(parentType)
            ' A condition longer than four characters that does not already start with "and "
            ' after trimming gets " and " in front. Conditions of four characters or fewer are
            ' appended unchanged. The <> test is case-insensitive anyway under Option Compare
            ' Text.
            If condition.Length > 4 AndAlso condition.ToLower.Trim.Substring(0, 4) <> "and " Then condition = " and " & condition
            ' Zero or a negative limit adds no limit clause.
            If iLimit > 0 Then limitText = " limit " & CStr(iLimit)
        End If
        ' The condition comes directly after filterText with no added separator, so a condition
        ' that was not normalised must carry its own leading space and connective.
        Return "select " & columns & " from tt where d=0" & filterText & condition & limitText & ";"
    End Function
    ''' <summary>
    ''' Builds statements by composing smaller numbered pieces recursively. The keys are distinct,
    ''' so the order of the cases does not matter. Some results equal the GetQueryByKey text of the
    ''' same number and some do not, so the two lookups are not interchangeable by key.
    ''' </summary>
    Public Function GetQueryFragment(key As Integer) As String
        Select Case key
            Case 101
                Return "a"
            Case 106
                Return "*"
            Case 102
                Return "a,b"
            Case 104
                ' Extends fragment 102, giving "a,b,f".
                Return GetQueryFragment(102) & ",f"
            Case 144
                Return " and "
            Case 177
                Return "a="
            Case 103
                Return "p="
            Case 171
                Return "d=0"
            Case 133
                Return "select "
            Case 142
                Return " from tt where "
            Case 169
                Return " limit 1;"
            Case 155
                ' Gives " from tt where  d=0 " with two spaces before d=0 and a trailing space.
                ' SQL ignores the extra spaces, but string comparisons against other query text
                ' will see the difference.
                Return " from tt where " & " " & GetQueryFragment(171) & " "
            Case 314
                ' Gives "select * from tt where ", the base of the 45xx keys that Replace later
                ' narrows from "*" to a column list.
                Return GetQueryFragment(133) & GetQueryFragment(106) & GetQueryFragment(142)
            Case 315
                Return GetQueryFragment(133) & GetQueryFragment(101) & GetQueryFragment(155)
            Case 4508
                ' Resolves to "select a from tt where  d=0  and p=", which differs from the string
                ' key "c4508".
                Return GetQueryFragment(315) & GetQueryFragment(144) & GetQueryFragment(103)
            Case 4501
                ' Gives "select * from tt where a=", the same text as "c4501"; the caller appends
                ' the id.
                Return GetQueryFragment(314) & GetQueryFragment(177)
            Case 4502
                ' Gives "select * from tt where d=0"; fragment 4503 then adds " and p=".
                Return GetQueryFragment(314) & GetQueryFragment(171)
            Case 4503
                Return GetQueryFragment(4502) & GetQueryFragment(144) & GetQueryFragment(103)
            Case 4504
                ' Gives "select * from tt where d=0 and p=1 limit 1;" only while DigitOneText
                ' still holds "1". That field is public and writable, so changing it changes this
                ' result and the result of key 5501.
                Return GetQueryFragment(4503) & DigitOneText & GetQueryFragment(169)
            Case 4505
                ' Gives "select * from tt where d=0 and p=2;". Unlike "c4505", this text has no
                ' order by clause.
                Return GetQueryFragment(4503) & "2;"
            Case 4506
                ' Replace changes only "p=", leaving d=0, so this yields "select *
                ' from tt where d=0 and p>2;".
                Return GetQueryFragment(4505).Replace("p=", "p>")

            Case 4507
                ' Replace swaps every "*", and the base contains exactly one, so this gives
                ' "select a,b from tt where a=".
                Return GetQueryFragment(4501).Replace("*", "a,b")
            Case 4554
                ' Gives "select a,u from tt where d=0 and p=2;", the same text as "c4554". The
                ' next case gives the column list a,o,u, while "c4555" selects a,o,s.
                Return GetQueryFragment(4505).Replace("*", "a,u")
            Case 4555
                Return GetQueryFragment(4505).Replace("*", "a,o,u")
            Case 4511
                ' Gives "select a,b from tt where d=0 and p=", the same text as "c4511".
                Return GetQueryFragment(4503).Replace("*", GetQueryFragment(102))
            Case 5501
                ' Gives "select c from tt where d=0 and p=1" with no semicolon, so the caller may
                ' still append further clauses.
                Return GetQueryFragment(4503).Replace("*", "c") & DigitOneText
            Case Else
                ' An unknown key returns "". Appending a value to that produces invalid SQL rather
                ' than an exception here.
                Return ""
        End Select
    End Function
    ''' <summary>
    ''' Unlike BuildSelectQuery, this adds no d=0 filter, so it also returns rows whose d was set,
    ''' for example by "c4562". For example, ("a", 19, "q=0", 1) gives "select a from tt where p=19
    ''' and q=0 limit 1;".
    ''' </summary>
    Public Function BuildSelectWithLimit(columns As String, parentType As Integer, Optional condition As String = "", Optional limit As Integer = 0) As String
        Dim query As String
        query = "select " & columns & " from tt where " & "p=" & CStr(parentType)
        ' Any non-empty condition gets " and " in front without checking, so a condition that
        ' already starts with "and" ends up doubled.
        If condition <> "" Then query &= " and " & condition
        ' Any non-zero limit is written, including a negative one.
        If limit <> 0 Then query &= " limit " & CStr(limit)
        query &= ";"
        Return query
    End Function
    ''' <summary>
    ''' Returns SQL text by string key. Most results end in "a=", "p=", "d=" or "where " and expect
    ''' the caller to append a literal and usually the closing ";". Under Option Compare Text the
    ''' key match ignores case, so "C4501" finds the same text as "c4501". An unknown key returns
    ''' "".
    ''' </summary>
    Public Function GetQueryByKey(key As String) As String
        Select Case key
            Case "c4501"
                ' Keys "c4509", "c4532" and "c4572" all return "select b from tt where a=".
                Return "select * from tt where a="
            Case "c4509"
                Return "select b from tt where a="
            Case "c4502"
                Return "select * from tt where d=0"
            Case "c4503"
                Return "select * from tt where d=0 and p="
            Case "c4504"
                Return "select * from tt where d=0" & " and p=1 limit 1;"
            Case "c4505"
                ' Only this variant adds "order by c". Rows come back sorted by c, unlike the
                ' other p=2 selections.
                Return "select * from tt where d=0" & " and p=2 order by c;"
            Case "c4506"
                Return "select * from tt where d=0" & " and p>2;"
            Case "c4555"
                Return "select a,o,s from tt where d=0" & " and p=2;"
            Case "c4556"
                Return "select a,s,o,u from tt where d=0" & " and p=3 limit 1;"
            Case "c4554"
                Return "select a,u from tt where d=0" & " and p=2;"
            Case "c4511"
                Return "select a,b from tt where d=0 and p="
            Case "c4508"
                Return "select a from tt where p=19 and q=0 and i="
            Case "c4510"
                Return "select a,b from tt where d=0" & " and p=71 limit 1;"
            Case "c4512"
                Return "select a,b from tt where p=10 and q=11 and d=0 limit 1;"
            Case "c4513"
                Return "select a,b,f from tt where p=10 and q="
            Case "c4514"
                Return "select a,b,f,g from tt where d=0 and p=12 and (q < 148)"
            Case "c4515"
                Return "select a,b,f,g,j,l from tt where d=0 and p=12 and q>=148"
            Case "c4516"
                Return "select a,b,f,k,g from tt where d=0 and p=19"
            Case "c4517"
                Return "select a,b,c,f,q,g,h,i,j,k,l,u from tt where p=70" & " and d=0 and "
            Case "c4518"
                Return "select a,b,f,s from tt where "
            Case "c4519"
                ' The call to instr is left open, so the caller must append the search term and
                ' close the parenthesis and comparison. Padding s with spaces lets the first word
                ' of s match the same way inner words do.
                Return "select a,b,f,s from tt where d=0 and instr(' '||s||' ',' '||"
            Case "c4520"
                Return "select a,b,f,s from tt where p=16 and q="
            Case "c4521"
                Return "select a,b,f,s from tt where p=17 and d=0 and k="
            Case "c4522"
                Return "select a,b,f,s,x,y from tt where d=0" & " and p=3 limit 1;"
            Case "c4523"
                Return "select a,b,g from tt where d=0" & " and p="
            Case "c4524"
                Return "select a,b,q,g from tt where d=0" & " and p="
            Case "c4525"
                Return "select a,b,q,g,h,k,l from tt where a="
            Case "c4526"
                Return "select a,b,s from tt where d=0 and p="
            Case "c4527"
                Return "select a,e,b,f,p,s,t from tt;"
            Case "c4528"
                Return "select a,e,b,f,s,t from tt where p<>6;"
            Case "c4529"
                Return "select a,f from tt where d="
            Case "c4530"
                Return "select a,f,g from tt where d="
            Case "c4531"
                Return "select a,k from tt where d=0 and p="
            Case "c4559"
                ' The subquery's parenthesis is left open, so the caller must supply the p value
                ' and then close it.
                Return "select a,f from tt where a in (select l from tt where d=0 and p="
            Case "c4557"
                ' Ends in "values " without "(", so the caller supplies whole tuples, possibly
                ' several separated by commas.
                Return "insert into tt (a,c,p,m,l) values "
            Case "c4539"
                Return "select g from tt where d=0" & " and p="
            Case "c4532"
                Return "select b from tt where a="
            Case "c4533"
                Return "select b,g from tt where a="
            Case "c4534"
                Return "select b,c,q,g,h,d from tt where a="
            Case "c4535"
                Return "select b,s from tt where a="
            Case "c4536"
                Return "select b,s,d from tt where a="
            Case "c4538"
                Return "select f,s,i from tt where a="
            Case "c4540"
                Return "select q,g from tt where a="
            Case "c4541"
                Return "select q,g,i from tt where a="
            Case "c4542"
                Return "select s from tt where a="
            Case "c4537"
                Return "select distinct i from tt where p=11 order by i;"
            Case "c4543"
                Return "select sum(l) lll from tt where p=70" & " and d=0;"
            Case "c4544"
                Return "select a,k from tt where d=0" & " And p=30"
            Case "c4545"
                Return "Select a,k from tt where d=0" & " And p=12"
            Case "c4546"
                Return "select a,b,k from tt where d=0" & " And p=30"
            Case "c4547"
                Return "select a,b,k,i,g,y from tt where d=0" & " and p=37"
            Case "c4548"
                ' Lists seventeen columns, so the caller must append exactly seventeen values and
                ' then ")".
                Return "insert into tt (a,c,e,p,q,g,h,i,j,k,l,x,b,f,s,u,t) values ("
            Case "c4549"
                Return "select a,b,f from tt where p=10 and q=11" & " and d=0 limit 1;"
            Case "c4550"
                Return "select a,f from tt where d=0"
            Case "c4551"
                Return "select a,s from tt where d=0" & " and p=3;"
            Case "c4552"
                Return "select a from tt where d=0 and h="

            Case "c4553"
                ' A quoted LIKE pattern matching any text that contains "-". It combines with "
                ' like " from "c4560".
                Return "'%-%'"
            Case "c4558"
                ' SQLite's "insert or replace" removes a row that conflicts on a unique key and
                ' then inserts the new one. The "insert or ignore" keys below skip the conflicting
                ' row instead.
                Return "insert or replace into tt (a,c,e,d,p,q,i,k,l,j,b,f,s,t) values ("
            Case "c4560"
                Return " like "
            Case "c4561"
                Return "select a,b,k,i from tt where g=1000 and d=0"
            Case "c4562"
                ' Marks a row by setting d to 1. The d=0 filters used throughout this module then
                ' leave that row out.
                Return "update tt set d=1 where a="
            Case "c4563"
                Return "select a,b,f from tt where p="
            Case "c4564"
                Return " and "
            Case "c4565"
                Return "select a,i,j from tt where d=0" & " and p=6;"
            Case "c4566"
                Return "insert or ignore into tt (a,c,p) values ("
            Case "c4567"
                ' Selects at most one id where n is positive. An empty result means no row has n
                ' above 0.
                Return "select a from tt where n>0 limit 1;"
            Case "c4568"
                Return "insert into tt (a,c,p,q) values ("
            Case "c4569"
                Return "insert or ignore into tt (a,c,p,q) values ("
            Case "c4570"
                Return "select a from tt where "
            Case "c4571"
                Return "select a,b from tt where d=0" & " and p=33;"
            Case "c4572"
                Return "select b from tt where a="
            Case "c4573"
                Return "insert or ignore into tt (a,c,d,e,g,h,i,j,k,l,p,q,b,f,s,t) values ("
            Case "c4574"
                Return "insert or replace into tt (a,c,e,b,p,i,t) values ("
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Bounds are upper indices, so this is a 3 by 9 table with indices 0 to 2 and 0 to 8, 27 cells
    ''' in all.
    ''' </summary>
    Public SlotTable(2, 8) As Integer
    Public RetryCount, PendingCount As Integer
    Public IsLoaded As Boolean = False
    ''' <summary>
    ''' Groups 1, 3, 5 and 8 map to 1 and groups 2, 4, 6 and 9 map to 2. Group 7, 0, negative
    ''' numbers and anything else map to 0.
    ''' </summary>
    Public Function MapGroupToKind(group As Integer) As Integer
        Select Case group
            Case 1, 3, 5, 8
                Return 1
            Case 2, 4, 6, 9
                Return 2
            Case Else
                Return 0
        End Select
    End Function
    Public IndexMap As New Dictionary(Of Integer, Integer)
    Public IsBusy As Boolean = False
    Public IsClosing As Boolean = False
    ''' <summary>
    ''' DigitOneText feeds GetQueryFragment keys 4504 and 5501, so reassigning it changes those
    ''' statements.
    ''' </summary>
    Public DigitZeroText As String = "0", DigitOneText As String = "1", DigitTwoText As String = "2", DigitThreeText As String = "3"
    Public CurrentFilePath As String = ""

    Public ModeZero As Integer = 0

    Public SequenceNumber As ULong
    ''' <summary>
    ''' Keyed by currency code. Dictionary uses ordinal, case-sensitive keys regardless of Option
    ''' Compare Text, so "usd" does not find "USD".
    ''' </summary>
    Public CurrencyNames As New Dictionary(Of String, String)
    ''' <summary>
    ''' Maps each code to the code it is grouped under. The values are BTC, ETH or one of the 32
    ''' codes of constant key 309.
    ''' </summary>
    Public CurrencyRates As New Dictionary(Of String, String)
    ''' <summary>
    ''' Holds the user's chosen currencies as code to display name, taken from CurrencyNames. Its
    ''' order is the order FillComboBox shows.
    ''' </summary>
    Public SelectedCurrencies As New Dictionary(Of String, String)

    Public HasPendingChanges As Boolean = False

    ''' <summary>
    ''' WinFormsNamespace is declared first in this statement, so it is initialised before the two
    ''' names built from it. Reordering the statement would drop the prefix. The results match the
    ''' full type names of the TreeNode and ListViewItem classes.
    ''' </summary>
    Public AdminRole As String = "Admin", HeirsRole As String = "Heirs", WinFormsNamespace As String = "System.Windows.Forms.", TreeNodeTypeName As String = WinFormsNamespace & "TreeNode", ListViewItemTypeName As String = WinFormsNamespace & "ListViewItem"
    Public CurrencySymbols As String = "$€£¥"
    ''' <summary>
    ''' The Count = 0 guard makes repeat calls do nothing. Without it, Add would throw on the first
    ''' key that already exists.
    ''' </summary>
    Public Sub FillCurrencyRates()
        With CurrencyRates
            If .Count = 0 Then
                .Add("BTC", "BTC")
                .Add("ETH", "ETH")

                .Add("AED", "USD")
                .Add("AFN", "USD")
                .Add("ALL", "USD")
                .Add("AMD", "USD")
                .Add("ANG", "EUR")
                .Add("AOA", "USD")
                .Add("ARS", "USD")
                .Add("AUD", "AUD")
                .Add("AWG", "EUR")
                .Add("AZN", "USD")
                .Add("BAM", "EUR")
                .Add("BBD", "USD")
                .Add("BDT", "USD")
                .Add("BGN", "BGN")
                .Add("BHD", "USD")
                .Add("BIF", "USD")
                .Add("BMD", "USD")
                .Add("BND", "USD")
                .Add("BOB", "USD")
                .Add("BRL", "BRL")
                .Add("BSD", "USD")
                .Add("BTN", "USD")
                .Add("BWP", "USD")
                .Add("BYN", "RUB")
                .Add("BZD", "USD")
                .Add("CAD", "CAD")
                .Add("CDF", "USD")
                .Add("CHF", "CHF")
                .Add("CLP", "USD")
                .Add("CNY", "CNY")
                .Add("COP", "USD")
                .Add("CRC", "USD")
                .Add("CUP", "USD")
                .Add("CVE", "USD")
                .Add("CZK", "CZK")
                .Add("DJF", "USD")
                .Add("DKK", "DKK")
                .Add("DOP", "USD")
                .Add("DZD", "USD")
                .Add("EGP", "USD")
                .Add("ERN", "USD")
                .Add("ETB", "USD")
                .Add("EUR", "EUR")
                .Add("FJD", "USD")
                .Add("FKP", "GBP")
                .Add("GBP", "GBP")
                .Add("GEL", "USD")
                .Add("GGP", "GBP")
                .Add("GHS", "USD")
                .Add("GIP", "GBP")
                .Add("GMD", "USD")
                .Add("GNF", "USD")
                .Add("GTQ", "USD")
                .Add("GYD", "USD")
                .Add("HKD", "HKD")
                .Add("HNL", "USD")
                .Add("HRK", "HRK")
                .Add("HTG", "USD")
                .Add("HUF", "HUF")
                .Add("IDR", "IDR")
                .Add("ILS", "ILS")
                .Add("IMP", "USD")
                .Add("INR", "INR")
                .Add("IQD", "USD")
                .Add("IRR", "USD")
                .Add("ISK", "EUR")
                .Add("JEP", "USD")
                .Add("JMD", "USD")
                .Add("JOD", "USD")
                .Add("JPY", "JPY")
                .Add("KES", "USD")
                .Add("KGS", "RUB")
                .Add("KHR", "USD")
                .Add("KMF", "USD")
                .Add("KPW", "USD")
                .Add("KRW", "KRW")
                .Add("KWD", "USD")
                .Add("KYD", "USD")
                .Add("KZT", "RUB")
                .Add("LAK", "USD")
                .Add("LBP", "USD")
                .Add("LKR", "USD")
                .Add("LRD", "USD")
                .Add("LSL", "USD")
                .Add("LYD", "USD")
                .Add("MAD", "USD")
                .Add("MDL", "EUR")
                .Add("MGA", "USD")
                .Add("MKD", "EUR")
                .Add("MMK", "USD")
                .Add("MNT", "USD")
                .Add("MOP", "USD")
                .Add("MRO", "USD")
                .Add("MUR", "USD")
                .Add("MVR", "USD")
                .Add("MWK", "USD")
                .Add("MXN", "MXN")
                .Add("MYR", "MYR")
                .Add("MZN", "USD")
                .Add("NAD", "USD")
                .Add("NGN", "USD")
                .Add("NIO", "USD")
                .Add("NOK", "NOK")
                .Add("NPR", "USD")
                .Add("NZD", "NZD")
                .Add("OMR", "USD")
                .Add("PEN", "USD")
                .Add("PGK", "USD")
                .Add("PHP", "PHP")
                .Add("PKR", "USD")
                .Add("PLN", "PLN")
                .Add("PYG", "USD")
                .Add("QAR", "USD")
                .Add("RON", "RON")
                .Add("RSD", "USD")
                .Add("RUB", "RUB")
                .Add("RWF", "USD")
                .Add("SAR", "USD")
                .Add("SBD", "USD")
                .Add("SCR", "USD")
                .Add("SDG", "USD")
                .Add("SEK", "SEK")
                .Add("SGD", "SGD")
                .Add("SHP", "USD")
                .Add("SLL", "USD")
                .Add("SOS", "USD")
                .Add("SRD", "USD")
                .Add("SSP", "USD")
                .Add("STD", "USD")
                .Add("SYP", "USD")
                .Add("SZL", "USD")
                .Add("THB", "THB")
                .Add("TJS", "USD")
                .Add("TMT", "USD")
                .Add("TND", "USD")
                .Add("TOP", "USD")
                .Add("TRY", "TRY")
                .Add("TTD", "USD")
                .Add("TWD", "USD")
                .Add("TZS", "USD")
                .Add("UAH", "USD")
                .Add("UGX", "USD")
                .Add("USD", "USD")
                .Add("UYU", "USD")
                .Add("UZS", "USD")
                .Add("VEF", "USD")
                .Add("VND", "USD")
                .Add("VUV", "USD")
                .Add("WST", "USD")
                .Add("XAF", "USD")
                .Add("XCD", "USD")
                .Add("XDR", "USD")
                .Add("XOF", "USD")
                .Add("XPF", "USD")
                .Add("YER", "USD")
                .Add("ZAR", "ZAR")
                .Add("ZMW", "USD")
            End If
        End With
    End Sub

    ''' <summary>
    ''' Typed Object but holds a string, so members used on it are late-bound. It carries the host
    ''' of constant key 318 with its scheme added.
    ''' </summary>
    Public StorageBaseUrl As Object = "https://storage.googleapis.com"
    Public VersionCdnUrl As String = "https://cdn.vendor.example/"
    ''' <summary>
    ''' Computed once when the module initialises, from the field declared just above. Assigning
    ''' VersionCdnUrl later does not update this value.
    ''' </summary>
    Public VersionFileUrl As String = VersionCdnUrl & "dralano_version.txt"

    ''' <summary>
    ''' Fills the selection once, either from a stored setting or from a default of five currencies.
    ''' It reads CurrencyNames, so FillCurrencyNames must already have run.
    ''' </summary>
    Public Sub FillSelectedCurrencies()
        With SelectedCurrencies
            If .Count = 0 Then
                ' Item 40 of AppSettings.Values supplies the stored selection. An empty value
                ' falls back to the five defaults.
                If AppSettings.Values.Item(40) <> "" Then
                    ' Split() with no arguments splits on whitespace. Two separators in a row
                    ' produce an empty code, and looking that up in CurrencyNames throws.
                    Dim codes() = AppSettings.Values.Item(40).Split()
                    For Each code In codes
                        ' Each code must already be a key in CurrencyNames and must appear only
                        ' once in the setting. Otherwise Item raises KeyNotFoundException or Add
                        ' raises ArgumentException.
                        SelectedCurrencies.Add(code, CurrencyNames.Item(code))
                    Next
                Else
                    ' The defaults reuse the exact display text that CurrencyNames holds for the
                    ' same codes.
                    .Add("USD", "USD - United States dollar")
                    .Add("EUR", "EUR - European euro")
                    .Add("JPY", "JPY - Japanese yen")
                    .Add("GBP", "GBP - Pound sterling")
                    .Add("CHF", "CHF - Swiss franc")
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Fills display names once, guarded by Count = 0. Each value starts with its key followed by "
    ''' - ", so code and name can be split apart again.
    ''' </summary>
    Public Sub FillCurrencyNames()
        With CurrencyNames
            If .Count = 0 Then
                .Add("BTC", "BTC - Bitcoin (cryptocurrency)")
                .Add("ETH", "ETH - Ethereum")
                .Add("AED", "AED - UAE dirham")
                .Add("AFN", "AFN - Afghan afghani")
                .Add("ALL", "ALL - Albanian lek")
                .Add("AMD", "AMD - Armenian dram")
                .Add("ANG", "ANG - Netherlands Antillean guilder")
                .Add("AOA", "AOA - Angolan kwanza")
                .Add("ARS", "ARS - Argentine peso")
                .Add("AUD", "AUD - Australian dollar")
                .Add("AWG", "AWG - Aruban florin")
                .Add("AZN", "AZN - Azerbaijani manat")
                .Add("BAM", "BAM - Bosnia and Herzegovina convertible mark")
                .Add("BBD", "BBD - Barbadian dollar")
                .Add("BDT", "BDT - Bangladeshi taka")
                .Add("BGN", "BGN - Bulgarian lev")
                .Add("BHD", "BHD - Bahraini dinar")
                .Add("BIF", "BIF - Burundi franc")
                .Add("BMD", "BMD - Bermudian dollar")
                .Add("BND", "BND - Brunei dollar")
                .Add("BOB", "BOB - Bolivian boliviano")
                .Add("BRL", "BRL - Brazilian real")
                .Add("BSD", "BSD - Bahamian dollar")
                .Add("BTN", "BTN - Bhutanese ngultrum")
                .Add("BWP", "BWP - Botswana pula")
                .Add("BYN", "BYN - Belarusian ruble")
                .Add("BZD", "BZD - Belize dollar")
                .Add("CAD", "CAD - Canadian dollar")
                .Add("CDF", "CDF - Congolese franc")
                .Add("CHF", "CHF - Swiss franc")
                .Add("CLP", "CLP - Chilean peso")
                .Add("CNY", "CNY - Chinese Yuan Renminbi")
                .Add("COP", "COP - Colombian peso")
                .Add("CRC", "CRC - Costa Rican colon")
                .Add("CUP", "CUP - Cuban peso")
                .Add("CVE", "CVE - Cape Verdean escudo")
                .Add("CZK", "CZK - Czech koruna")
                .Add("DJF", "DJF - Djiboutian franc")
                .Add("DKK", "DKK - Danish krone")
                .Add("DOP", "DOP - Dominican peso")
                .Add("DZD", "DZD - Algerian dinar")
                .Add("EGP", "EGP - Egyptian pound")
                .Add("ERN", "ERN - Eritrean nakfa")
                .Add("ETB", "ETB - Ethiopian birr")
                .Add("EUR", "EUR - European euro")
                .Add("FJD", "FJD - Fijian dollar")
                .Add("FKP", "FKP - Falkland Islands pound")
                .Add("GBP", "GBP - Pound sterling")
                .Add("GEL", "GEL - Georgian lari")
                .Add("GGP", "GGP - Guernsey Pound")
                .Add("GHS", "GHS - Ghanaian cedi")
                .Add("GIP", "GIP - Gibraltar pound")
                .Add("GMD", "GMD - Gambian dalasi")
                .Add("GNF", "GNF - Guinean franc")
                .Add("GTQ", "GTQ - Guatemalan quetzal")
                .Add("GYD", "GYD - Guyanese dollar")
                .Add("HKD", "HKD - Hong Kong dollar")
                .Add("HNL", "HNL - Honduran lempira")
                .Add("HRK", "HRK - Croatian kuna")
                .Add("HTG", "HTG - Haitian gourde")
                .Add("HUF", "HUF - Hungarian forint")
                .Add("IDR", "IDR - Indonesian rupiah")
                .Add("ILS", "ILS - Israeli new shekel")
                .Add("IMP", "IMP - Manx pound")
                .Add("INR", "INR - Indian rupee")
                .Add("IQD", "IQD - Iraqi dinar")
                .Add("IRR", "IRR - Iranian rial")
                .Add("ISK", "ISK - Icelandic krona")
                .Add("JEP", "JEP - Jersey pound")
                .Add("JMD", "JMD - Jamaican dollar")
                .Add("JOD", "JOD - Jordanian dinar")
                .Add("JPY", "JPY - Japanese yen")
                .Add("KES", "KES - Kenyan shilling")
                .Add("KGS", "KGS - Kyrgyzstani som")
                .Add("KHR", "KHR - Cambodian riel")
                .Add("KMF", "KMF - Comorian franc")
                .Add("KPW", "KPW - North Korean won")
                .Add("KRW", "KRW - South Korean won")
                .Add("KWD", "KWD - Kuwaiti dinar")
                .Add("KYD", "KYD - Cayman Islands dollar")
                .Add("KZT", "KZT - Kazakhstani tenge")
                .Add("LAK", "LAK - Lao kip")
                .Add("LBP", "LBP - Lebanese pound")
                .Add("LKR", "LKR - Sri Lankan rupee")
                .Add("LRD", "LRD - Liberian dollar")
                .Add("LSL", "LSL - Lesotho loti")
                .Add("LYD", "LYD - Libyan dinar")
                .Add("MAD", "MAD - Moroccan dirham")
                .Add("MDL", "MDL - Moldovan leu")
                .Add("MGA", "MGA - Malagasy ariary")
                .Add("MKD", "MKD - Macedonian denar")
                .Add("MMK", "MMK - Myanmar kyat")
                .Add("MNT", "MNT - Mongolian tugrik")
                .Add("MOP", "MOP - Macanese pataca")
                .Add("MRO", "MRO - Mauritanian ouguiya")
                .Add("MUR", "MUR - Mauritian rupee")
                .Add("MVR", "MVR - Maldivian rufiyaa")
                .Add("MWK", "MWK - Malawian kwacha")
                .Add("MXN", "MXN - Mexican peso")
                .Add("MYR", "MYR - Malaysian ringgit")
                .Add("MZN", "MZN - Mozambican metical")
                .Add("NAD", "NAD - Namibian dollar")
                .Add("NGN", "NGN - Nigerian naira")
                .Add("NIO", "NIO - Nicaraguan cordoba")
                .Add("NOK", "NOK - Norwegian krone")
                .Add("NPR", "NPR - Nepalese rupee")
                .Add("NZD", "NZD - New Zealand dollar")
                .Add("OMR", "OMR - Omani rial")
                .Add("PEN", "PEN - Peruvian sol")
                .Add("PGK", "PGK - Papua New Guinean kina")
                .Add("PHP", "PHP - Philippine peso")
                .Add("PKR", "PKR - Pakistani rupee")
                .Add("PLN", "PLN - Polish zloty")
                .Add("PYG", "PYG - Paraguayan guarani")
                .Add("QAR", "QAR - Qatari riyal")
                .Add("RON", "RON - Romanian leu")
                .Add("RSD", "RSD - Serbian dinar")
                .Add("RUB", "RUB - Russian ruble")
                .Add("RWF", "RWF - Rwandan franc")
                .Add("SAR", "SAR - Saudi Arabian riyal")
                .Add("SBD", "SBD - Solomon Islands dollar")
                .Add("SCR", "SCR - Seychellois rupee")
                .Add("SDG", "SDG - Sudanese pound")
                .Add("SEK", "SEK - Swedish krona")
                .Add("SGD", "SGD - Singapore dollar")
                .Add("SHP", "SHP - Saint Helena pound")
                .Add("SLL", "SLL - Sierra Leonean leone")
                .Add("SOS", "SOS - Somali shilling")
                .Add("SRD", "SRD - Surinamese dollar")
                .Add("SSP", "SSP - South Sudanese pound")
                .Add("STD", "STD - Sao Tome and Principe dobra")
                .Add("SYP", "SYP - Syrian pound")
                .Add("SZL", "SZL - Swazi lilangeni")
                .Add("THB", "THB - Thai baht")
                .Add("TJS", "TJS - Tajikistani somoni")
                .Add("TMT", "TMT - Turkmen manat")
                .Add("TND", "TND - Tunisian dinar")
                .Add("TOP", "TOP - Tongan pa’anga")
                .Add("TRY", "TRY - Turkish lira")
                .Add("TTD", "TTD - Trinidad and Tobago dollar")
                .Add("TWD", "TWD - New Taiwan dollar")
                .Add("TZS", "TZS - Tanzanian shilling")
                .Add("UAH", "UAH - Ukrainian hryvnia")
                .Add("UGX", "UGX - Ugandan shilling")
                .Add("USD", "USD - United States dollar")
                .Add("UYU", "UYU - Uruguayan peso")
                .Add("UZS", "UZS - Uzbekistani som")
                .Add("VEF", "VEF - Venezuelan bolivar")
                .Add("VND", "VND - Vietnamese dong")
                .Add("VUV", "VUV - Vanuatu vatu")
                .Add("WST", "WST - Samoan tala")
                .Add("XAF", "XAF - Central African CFA franc")
                .Add("XCD", "XCD - East Caribbean dollar")
                .Add("XDR", "XDR - SDR (Special Drawing Right)")
                .Add("XOF", "XOF - West African CFA franc")
                .Add("XPF", "XPF - CFP franc")
                .Add("YER", "YER - Yemeni rial")
                .Add("ZAR", "ZAR - South African rand")
                .Add("ZMW", "ZMW - Zambian kwacha")
            End If
        End With
    End Sub
    ''' <summary>
    ''' Rebuilds the list from SelectedCurrencies, which must already be filled or only the extra
    ''' items appear. With addSymbols the currency entries shift down by one index. With the default
    ''' selection, addSymbols and no names, the items are "$€£¥", "USD", "EUR", "JPY", "GBP", "CHF",
    ''' at indices 0 to 5.
    ''' </summary>
    Public Sub FillComboBox(comboBox As ComboBox, showNames As Boolean, Optional addSymbols As Boolean = False, Optional addPlus As Boolean = False)
        With comboBox
            ' Clearing first makes the method repeatable without duplicating entries.
            .Items.Clear()
            If addSymbols Then .Items.Add(CurrencySymbols)
            For Each pair In SelectedCurrencies
                If Not showNames Then
                    .Items.Add(pair.Key)
                Else
                    ' The item is the full "CODE - name" text, so a caller reading the selection
                    ' gets the code from the first three characters.
                    .Items.Add(pair.Value)
                End If
            Next
            ' Goes last, after all currencies, so its index is always Items.Count - 1.
            If addPlus Then .Items.Add("< + >")
        End With
    End Sub

    ''' <summary>
    ''' Shows the message with an "F-Error: " prefix and then ends the application with End. Nothing
    ''' after the call in the caller runs.
    ''' </summary>
    Public Sub ShowFatalError(message As String)
        MessageBox.Show("F-Error: " & message)
        End
    End Sub

    Public ModeOne As Integer = 1
    Public ModeTwo As Integer = 2
    Public ModeThree As Integer = 3
    ''' <summary>
    ''' The same text as constant keys 321 and 320, wrapped around batched statements.
    ''' </summary>
    Public CommitSql As String = "commit;", BeginTransactionSql As String = "begin transaction;"

End Module
