Imports Xunit

''' <summary>
''' Date numbers as the organiser stores them: whole days (columns j, l, diary and task days) and
''' five-minute slots (columns k, i) counted from the base date each caller passes.
''' </summary>
Public Class DateNumberTests

    <Fact>
    Public Sub EachBaseDateCountsFromItsOwnDay()
        ' The same date gives 0, 2883 and 3901 depending on the base. For example, 4/28/1989 to
        ' 3/20/1997 is 7×365 + 2 leap days + 326 = 2883. Adding 1018 days from 7/15/1986 to
        ' 4/28/1989 gives 3901.
        Dim day As Date = #3/20/1997#
        Assert.Equal(0, DateHelper.ToDayNumber(day, #3/20/1997#))
        Assert.Equal(2883, DateHelper.ToDayNumber(day, #4/28/1989#))
        ' The reminder converts rule first days (base 7/15/1986) with this same 3901.
        Assert.Equal(3901, DateHelper.ToDayNumber(day, #7/15/1986#))
        ' A day holds 24×12 = 288 five-minute slots. The earlier base yields the larger index, and
        ' the gap is exactly 3901 days' worth of slots.
        Assert.Equal(3901 * 288, DateHelper.ToTimeIndex(day, #7/15/1986#) - DateHelper.ToTimeIndex(day, #3/20/1997#))
    End Sub

    <Fact>
    Public Sub NoEndDateIsDay169331AndReadsBack()
        ' Reading day 169331 back from the same base gives the same date.
        Assert.Equal(169331, DateHelper.ToDayNumber(#12/7/2452#, #4/28/1989#))
        Assert.Equal(#12/7/2452#, DateHelper.FromDayNumber(169331, #4/28/1989#))
    End Sub

    <Fact>
    Public Sub DaysChangeAtMidnightAlsoBeforeTheBase()
        Dim baseDate As Date = #3/20/1997#
        ' Day numbers follow the calendar date, not elapsed time. At 11:59:59 PM the day before
        ' the base is -1, whereas truncating the fraction toward zero would give 0.
        Assert.Equal(0, DateHelper.ToDayNumber(#3/20/1997 11:59:59 PM#, baseDate))
        Assert.Equal(1, DateHelper.ToDayNumber(#3/21/1997#, baseDate))
        Assert.Equal(-1, DateHelper.ToDayNumber(#3/19/1997 11:59:59 PM#, baseDate))
        Assert.Equal(#3/19/1997#, DateHelper.FromDayNumber(-1, baseDate))
    End Sub

    <Fact>
    Public Sub TimeIndexCountsWholeFiveMinuteSlots()
        Dim baseDate As Date = #3/20/1997#
        ' Start mod 288 is the slot within the day. For 10:39:59 that is 10×12 + 39\5 = 127, so
        ' 10:40 begins slot 128, which is start + 1.
        Dim start As Integer = DateHelper.ToTimeIndex(#5/2/2025 10:39:59 AM#, baseDate)
        ' 10:35 is slot 127 of its day; 10:39 is still in it.
        Assert.Equal(127, start Mod 288)
        Assert.Equal(#5/2/2025 10:35 AM#, DateHelper.FromTimeIndex(start, baseDate))
        Assert.Equal(start + 1, DateHelper.ToTimeIndex(#5/2/2025 10:40 AM#, baseDate))
    End Sub

    <Fact>
    Public Sub RoundTripsKeepTheDayAndTheSlot()
        ' These values cover a leap day, midnight and 12/31/1985, which lies before every base and
        ' so gives negative numbers. All the times fall on five-minute boundaries, so the time
        ' index keeps them exactly, while the day number drops the time.
        For Each baseDate As Date In {#7/15/1986#, #4/28/1989#, #3/20/1997#}
            For Each value As Date In {#2/29/2024 11:55 PM#, #1/1/2000#, #12/31/1985 6:05 AM#}
                Assert.Equal(value.Date, DateHelper.FromDayNumber(DateHelper.ToDayNumber(value, baseDate), baseDate))
                Assert.Equal(value, DateHelper.FromTimeIndex(DateHelper.ToTimeIndex(value, baseDate), baseDate))
            Next
        Next
    End Sub
End Class

''' <summary>
''' The rights masks of the p=3 group records (bit 0 read own, bit 1 write own, bit 2 read all,
''' bit 3 write all) and the gates built on them.
''' </summary>
<Collection("AppSettings")>
Public Class RightsTests

    <Fact>
    Public Sub RightsStringReadsThreeHexDigitsPerFunction()
        ' Each group is two hex digits for the function and one for its mask. "0E1" is function 14
        ' with mask 1, "102" is 16 with 2, "114" is 17 with 4, and "468" is 70 with 8.
        Dim levels As Dictionary(Of Integer, Integer) = DateHelper.AuthStr2AuthDicc("0E1" & "102" & "114" & "468", 0)
        Assert.Equal(1, levels(14))
        Assert.Equal(2, levels(16))
        Assert.Equal(4, levels(17))
        Assert.Equal(8, levels(70))
        ' A mapped function missing from the string still gets an entry, with mask 0.
        Dim unnamed As Integer = AppSettings.FunctionMap.First(Function(f) f.Key > 0 AndAlso Not {14, 16, 17, 70}.Contains(f.Key)).Key
        Assert.Equal(0, levels(unnamed))
        ' Serializing and parsing again gives an equal dictionary.
        Assert.Equal(levels, DateHelper.AuthStr2AuthDicc(DateHelper.SerializeRights(levels), 0))
    End Sub

    <Fact>
    Public Sub OwnerRightsWrittenAtCreationReadBackAsFullRights()
        ' Every function gets mask 15, meaning all four bits.
        Dim stored As String = DateHelper.SerializeRights(DateHelper.DefaultAuthLevels(15))
        Dim levels As Dictionary(Of Integer, Integer) = DateHelper.AuthStr2AuthDicc(stored, 0)
        Assert.NotEmpty(levels)
        Assert.All(levels.Values, Sub(mask) Assert.Equal(15, mask))
    End Sub

    <Fact>
    Public Sub AddingNeedsAWriteBitAndNoReadOnlyMode()
        ' The collection attribute keeps this class from running in parallel with other classes
        ' that change AppSettings. This test still restores both values.
        Dim saved As Dictionary(Of Integer, Integer) = AppSettings.AuthLevels
        Dim savedReadOnly As Boolean = AppSettings.IsReadOnly
        Try
            ' Only 16 (mask 2) and 70 (mask 8) carry a write bit. Mask 5 is read own plus read
            ' all, so function 11 is refused, and 12 has no entry at all.
            AppSettings.AuthLevels = New Dictionary(Of Integer, Integer) From {{14, 1}, {16, 2}, {17, 4}, {70, 8}, {11, 5}}
            AppSettings.IsReadOnly = False
            Assert.False(DateHelper.HasPermission(14))
            Assert.True(DateHelper.HasPermission(16))
            Assert.False(DateHelper.HasPermission(17))
            Assert.True(DateHelper.HasPermission(70))
            Assert.False(DateHelper.HasPermission(11))
            Assert.False(DateHelper.HasPermission(12))
            ' Read-only mode refuses even masks that have a write bit.
            AppSettings.IsReadOnly = True
            Assert.False(DateHelper.HasPermission(16))
            Assert.False(DateHelper.HasPermission(70))
        Finally
            AppSettings.AuthLevels = saved
            AppSettings.IsReadOnly = savedReadOnly
        End Try
    End Sub

    <Fact>
    Public Sub PrivateLevelsShowOnlyWhileLoggedIn()
        Dim saved As Boolean = AppSettings.IsLoggedIn
        Try
            ' Logged out, level "0" passes while "1" and "3" are refused. After log-in, "1" and
            ' "2" pass.
            AppSettings.IsLoggedIn = False
            Assert.True(DateHelper.IsLevelAllowed("0"))
            Assert.False(DateHelper.IsLevelAllowed("1"))
            Assert.False(DateHelper.IsLevelAllowed("3"))
            AppSettings.IsLoggedIn = True
            Assert.True(DateHelper.IsLevelAllowed("1"))
            Assert.True(DateHelper.IsLevelAllowed("2"))
        Finally
            AppSettings.IsLoggedIn = saved
        End Try
    End Sub
End Class
