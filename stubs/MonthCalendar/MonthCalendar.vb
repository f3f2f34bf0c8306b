' Stand-in for the Pabo month calendar control, which is not to be had: one month grid (header
' with month/year arrows, weekday names, optional week numbers, optional footer with today's
' date) with marked dates (DateItem), one selected date and the DayClick, DayDoubleClick and
' MonthChanged events. Only the types and members the diary form calls; own code written from
' those calls.
Namespace Pabo.Calendar

    Public Enum mcSelectionMode
        One
    End Enum

    Public Enum mcItemAlign
        TopRight
    End Enum

    Public Enum mcDayFormat
        [Short]
    End Enum

    Public Enum mcWeeknumberAlign
        Center
    End Enum

    ' A mark on one date.
    Public Class DateItem
        Public Property [Date] As Date
        Public Property BackColor1 As Color = Color.Empty
        Public Property BoldedDate As Boolean
    End Class

    Public Class DayClickEventArgs
        Inherits EventArgs

        Public Sub New(day As Date)
            [Date] = day
        End Sub

        Public ReadOnly Property [Date] As Date
    End Class

    Public Class MonthChangedEventArgs
        Inherits EventArgs
    End Class

    ' The month shown; setting Month or Year shows that month and raises MonthChanged.
    Public Class ActiveMonthInfo
        Private ReadOnly owner As MonthCalendar

        Friend Sub New(calendar As MonthCalendar)
            owner = calendar
        End Sub

        Public Property Month As Integer
            Get
                Return owner.Shown.Month
            End Get
            Set(value As Integer)
                owner.ShowMonth(New Date(owner.Shown.Year, value, 1))
            End Set
        End Property

        Public Property Year As Integer
            Get
                Return owner.Shown.Year
            End Get
            Set(value As Integer)
                owner.ShowMonth(New Date(value, owner.Shown.Month, 1))
            End Set
        End Property
    End Class

    Public Class HeaderSettings
        Public Property Font As Font
        Public Property MonthSelectors As Boolean = True
        Public Property YearSelectors As Boolean = True
    End Class

    Public Class WeekendColors
        Public Property BackColor1 As Color = Color.Empty
    End Class

    Public Class SelectedColors
        Public Property BackColor As Color = SystemColors.Highlight
    End Class

    Public Class MonthColors
        Public ReadOnly Property Weekend As New WeekendColors
        Public ReadOnly Property Selected As New SelectedColors
    End Class

    Public Class MonthSettings
        Public Property DateFont As Font
        Public Property DateAlign As mcItemAlign = mcItemAlign.TopRight
        Public ReadOnly Property Colors As New MonthColors
    End Class

    Public Class WeekdaySettings
        Public Property Font As Font
        Public Property BorderColor As Color = Color.LightGray
        Public Property Format As mcDayFormat = mcDayFormat.Short
    End Class

    Public Class WeeknumberSettings
        Public Property Align As mcWeeknumberAlign = mcWeeknumberAlign.Center
        Public Property Font As Font
        Public Property BorderColor As Color = Color.LightGray
    End Class

    Public Class FooterSettings
        Public Property ShowToday As Boolean = True
    End Class

    Public Class MonthCalendar
        Inherits Control

        Friend Shown As Date = New Date(Date.Today.Year, Date.Today.Month, 1)
        Private selectedDay As Date? = Nothing
        Private ReadOnly marks As New List(Of DateItem)

        Public Event DayClick As EventHandler(Of DayClickEventArgs)
        Public Event DayDoubleClick As EventHandler(Of DayClickEventArgs)
        Public Event MonthChanged As EventHandler(Of MonthChangedEventArgs)

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            BackColor = SystemColors.Window
            ActiveMonth = New ActiveMonthInfo(Me)
        End Sub

        Public ReadOnly Property ActiveMonth As ActiveMonthInfo
        Public ReadOnly Property Header As New HeaderSettings
        Public ReadOnly Property Month As New MonthSettings
        Public ReadOnly Property Weekdays As New WeekdaySettings
        Public ReadOnly Property Weeknumbers As New WeeknumberSettings
        Public ReadOnly Property Footer As New FooterSettings
        Public Property BorderStyle As ButtonBorderStyle = ButtonBorderStyle.Solid
        Public Property BorderColor As Color = Color.LightGray
        Public Property ShowWeeknumbers As Boolean
        Public Property ShowFooter As Boolean = True
        Public Property SelectTrailingDates As Boolean = True
        Public Property SelectionMode As mcSelectionMode = mcSelectionMode.One
        Public Property MinDate As Date = Date.MinValue
        Public Property MaxDate As Date = Date.MaxValue

        Friend Sub ShowMonth(first As Date)
            If first = Shown Then Return
            Shown = first
            Invalidate()
            RaiseEvent MonthChanged(Me, New MonthChangedEventArgs)
        End Sub

        ' Selects the date and shows its month.
        Public Sub SelectDate(day As Date)
            selectedDay = day.Date
            Invalidate()
            ShowMonth(New Date(day.Year, day.Month, 1))
        End Sub

        Public Sub ClearSelection()
            selectedDay = Nothing
            Invalidate()
        End Sub

        Public Sub ResetDateInfo()
            marks.Clear()
            Invalidate()
        End Sub

        Public Sub AddDateInfo(items As DateItem())
            marks.AddRange(items)
            Invalidate()
        End Sub

        Public Function GetDateInfo(day As Date) As DateItem()
            Return marks.FindAll(Function(m) m.Date.Date = day.Date).ToArray()
        End Function

        Public Sub RemoveDateInfo(item As DateItem)
            marks.Remove(item)
            Invalidate()
        End Sub

        ' ---- layout: header, weekday row, 6 week rows, footer; week numbers on the left ----

        Private Function HeaderHeight() As Integer
            Return If(Header.Font, Font).Height + 6
        End Function

        Private Function WeekdayHeight() As Integer
            Return If(Weekdays.Font, Font).Height + 4
        End Function

        Private Function FooterHeight() As Integer
            Return If(ShowFooter, Font.Height + 6, 0)
        End Function

        Private Function NumberWidth() As Integer
            Return If(ShowWeeknumbers, TextRenderer.MeasureText("53", If(Weeknumbers.Font, Font)).Width + 4, 0)
        End Function

        Private Function FirstCell() As Date
            Dim firstDay As DayOfWeek = Globalization.CultureInfo.CurrentCulture.DateTimeFormat.FirstDayOfWeek
            Return Shown.AddDays(-((7 + Shown.DayOfWeek - firstDay) Mod 7))
        End Function

        Private Function CellRect(index As Integer) As Rectangle
            Dim top As Integer = HeaderHeight() + WeekdayHeight()
            Dim w As Double = (Width - NumberWidth() - 2) / 7, h As Double = (Height - top - FooterHeight() - 2) / 6
            Dim col As Integer = index Mod 7, row As Integer = index \ 7
            Return Rectangle.FromLTRB(CInt(NumberWidth() + 1 + col * w), CInt(top + row * h), CInt(NumberWidth() + 1 + (col + 1) * w), CInt(top + (row + 1) * h))
        End Function

        ' Month arrows sit inside the year arrows at both ends of the header.
        Private Function ArrowRect(arrow As Integer) As Rectangle
            Dim size As Integer = HeaderHeight()
            Select Case arrow
                Case -12 : Return New Rectangle(2, 0, size, size)
                Case -1 : Return New Rectangle(2 + If(Header.YearSelectors, size, 0), 0, size, size)
                Case 1 : Return New Rectangle(Width - 2 - size - If(Header.YearSelectors, size, 0), 0, size, size)
                Case Else : Return New Rectangle(Width - 2 - size, 0, size, size)
            End Select
        End Function

        Private Function ArrowsShown() As Integer()
            Dim list As New List(Of Integer)
            If Header.MonthSelectors Then list.AddRange({-1, 1})
            If Header.YearSelectors Then list.AddRange({-12, 12})
            Return list.ToArray
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            Dim dateFont As Font = If(Month.DateFont, Font)
            Dim culture As Globalization.CultureInfo = Globalization.CultureInfo.CurrentCulture
            ' header
            Dim head As New Rectangle(0, 0, Width, HeaderHeight())
            g.FillRectangle(SystemBrushes.Control, head)
            TextRenderer.DrawText(g, Shown.ToString("MMMM yyyy"), If(Header.Font, Font), head, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            For Each arrow As Integer In ArrowsShown()
                Dim glyph As String = If(arrow = -12, "«", If(arrow = -1, "<", If(arrow = 1, ">", "»")))
                TextRenderer.DrawText(g, glyph, If(Header.Font, Font), ArrowRect(arrow), ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            Next
            ' weekday names
            Dim start As Date = FirstCell()
            Dim names As String() = culture.DateTimeFormat.AbbreviatedDayNames
            Using pen As New Pen(Weekdays.BorderColor)
                For col As Integer = 0 To 6
                    Dim cell As Rectangle = CellRect(col)
                    Dim r As New Rectangle(cell.X, HeaderHeight(), cell.Width, WeekdayHeight())
                    TextRenderer.DrawText(g, names(start.AddDays(col).DayOfWeek), If(Weekdays.Font, Font), r, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                Next
                g.DrawLine(pen, NumberWidth(), HeaderHeight() + WeekdayHeight() - 1, Width, HeaderHeight() + WeekdayHeight() - 1)
            End Using
            ' week numbers
            If ShowWeeknumbers Then
                Using pen As New Pen(Weeknumbers.BorderColor)
                    For row As Integer = 0 To 5
                        Dim cell As Rectangle = CellRect(row * 7)
                        Dim week As Integer = culture.Calendar.GetWeekOfYear(start.AddDays(row * 7), Globalization.CalendarWeekRule.FirstFourDayWeek, culture.DateTimeFormat.FirstDayOfWeek)
                        TextRenderer.DrawText(g, week.ToString, If(Weeknumbers.Font, Font), New Rectangle(0, cell.Y, NumberWidth(), cell.Height), SystemColors.GrayText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                    Next
                    g.DrawLine(pen, NumberWidth(), HeaderHeight(), NumberWidth(), CellRect(41).Bottom)
                End Using
            End If
            ' days
            For i As Integer = 0 To 41
                Dim day As Date = start.AddDays(i)
                Dim cell As Rectangle = CellRect(i)
                Dim mark As DateItem = marks.FindLast(Function(m) m.Date.Date = day)
                Dim back As Color = Color.Empty
                If day.DayOfWeek = DayOfWeek.Saturday OrElse day.DayOfWeek = DayOfWeek.Sunday Then back = Month.Colors.Weekend.BackColor1
                If mark IsNot Nothing AndAlso Not mark.BackColor1.IsEmpty Then back = mark.BackColor1
                If selectedDay.HasValue AndAlso selectedDay.Value = day Then back = Month.Colors.Selected.BackColor
                If Not back.IsEmpty Then
                    Using brush As New SolidBrush(back)
                        g.FillRectangle(brush, Rectangle.Inflate(cell, -1, -1))
                    End Using
                End If
                If day = Date.Today Then ControlPaint.DrawBorder(g, Rectangle.Inflate(cell, -1, -1), Color.Red, ButtonBorderStyle.Solid)
                Dim textColor As Color = If(day.Month <> Shown.Month, SystemColors.GrayText, ForeColor)
                Using f As New Font(dateFont, If(mark IsNot Nothing AndAlso mark.BoldedDate, FontStyle.Bold, FontStyle.Regular))
                    TextRenderer.DrawText(g, day.Day.ToString, f, Rectangle.Inflate(cell, -2, -1), textColor, TextFormatFlags.Right Or TextFormatFlags.Top)
                End Using
            Next
            If ShowFooter AndAlso Footer.ShowToday Then
                Dim r As New Rectangle(0, Height - FooterHeight(), Width, FooterHeight())
                TextRenderer.DrawText(g, Date.Today.ToString("d"), Font, r, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            End If
            ControlPaint.DrawBorder(g, ClientRectangle, BorderColor, BorderStyle)
        End Sub

        ' The date under a point, Nothing off the grid or on a trailing date that may not be picked.
        Private Function DayAt(p As Point) As Date?
            For i As Integer = 0 To 41
                If CellRect(i).Contains(p) Then
                    Dim day As Date = FirstCell().AddDays(i)
                    If day < MinDate.Date OrElse day > MaxDate.Date Then Return Nothing
                    If day.Month <> Shown.Month AndAlso Not SelectTrailingDates Then Return Nothing
                    Return day
                End If
            Next
            Return Nothing
        End Function

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If e.Button <> MouseButtons.Left Then Return
            For Each arrow As Integer In ArrowsShown()
                If ArrowRect(arrow).Contains(e.Location) Then
                    Dim target As Date = Shown.AddMonths(arrow)
                    If target.AddMonths(1) > MinDate AndAlso target <= MaxDate Then ShowMonth(target)
                    Return
                End If
            Next
            Dim day As Date? = DayAt(e.Location)
            If Not day.HasValue Then Return
            selectedDay = day
            Invalidate()
            RaiseEvent DayClick(Me, New DayClickEventArgs(day.Value))
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Dim day As Date? = DayAt(e.Location)
            If e.Button = MouseButtons.Left AndAlso day.HasValue Then RaiseEvent DayDoubleClick(Me, New DayClickEventArgs(day.Value))
        End Sub
    End Class

End Namespace
