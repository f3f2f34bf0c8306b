' Stand-in for the outside calendar library's MonthView (System.Windows.Forms.Calendar.MonthView),
' which is not to be had: as many month grids as fit, from the month of ViewStart, with arrows to
' page through the months. A click on a day selects it (SelectionStart/SelectionEnd) before the
' control's Click event is raised. Own code written from the calendar form's calls.
Namespace System.Windows.Forms.Calendar

    Public Class MonthView
        Inherits Control

        ''' <summary>
        ''' Only Day is defined here, and SelectionMode is stored but never read, so a click always
        ''' selects exactly one day; the library's own enum also offers Manual, WorkWeek, Week and
        ''' Month, which the library uses to choose other selections.
        ''' </summary>
        Public Enum MonthViewSelection
            Day
        End Enum

        Private firstMonth As Date = New Date(Date.Today.Year, Date.Today.Month, 1)
        Private selFirst As Date = Date.Today
        Private selLast As Date = Date.Today
        Private hoverArrow As Integer
        Private skipClick As Boolean

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = SystemColors.Window
        End Sub

        Public Property ArrowsColor As Color = SystemColors.Window
        Public Property ArrowsSelectedColor As Color = Color.Gold
        Public Property DayBackgroundColor As Color = Color.Empty
        Public Property DayGrayedText As Color = SystemColors.GrayText
        Public Property DaySelectedBackgroundColor As Color = SystemColors.Highlight
        Public Property DaySelectedColor As Color = SystemColors.WindowText
        Public Property DaySelectedTextColor As Color = SystemColors.HighlightText
        Public Property MonthTitleColor As Color = SystemColors.ActiveCaption
        Public Property MonthTitleColorInactive As Color = SystemColors.InactiveCaption
        Public Property MonthTitleTextColor As Color = SystemColors.ActiveCaptionText
        Public Property MonthTitleTextColorInactive As Color = SystemColors.InactiveCaptionText
        Public Property TodayBorderColor As Color = Color.Maroon
        Public Property FirstDayOfWeek As DayOfWeek = DayOfWeek.Sunday
        Public Property ItemPadding As Padding = New Padding(2)
        Public Property SelectionMode As MonthViewSelection = MonthViewSelection.Day

        ' The first month shown is the month of this date.
        Public Property ViewStart As Date
            Get
                Return firstMonth
            End Get
            Set(value As Date)
                firstMonth = New Date(value.Year, value.Month, 1)
                Invalidate()
            End Set
        End Property

        Public Property SelectionStart As Date
            Get
                Return selFirst
            End Get
            Set(value As Date)
                selFirst = value
                Invalidate()
            End Set
        End Property

        Public Property SelectionEnd As Date
            Get
                Return selLast
            End Get
            Set(value As Date)
                selLast = value
                Invalidate()
            End Set
        End Property

        ' ---- layout: a grid of month blocks, each a title, a weekday row and 6 week rows ----

        Private Function CellSize() As Size
            Return New Size(TextRenderer.MeasureText("30", Font).Width + ItemPadding.Horizontal + 4, Font.Height + ItemPadding.Vertical + 2)
        End Function

        Private Function BlockSize() As Size
            Dim cell As Size = CellSize()
            Return New Size(cell.Width * 7 + 8, cell.Height * 8 + 8)
        End Function

        Private Function ColumnCount() As Integer
            Return Math.Max(1, Width \ BlockSize().Width)
        End Function

        Private Function BlockCount() As Integer
            Return ColumnCount() * Math.Max(1, Height \ BlockSize().Height)
        End Function

        Private Function BlockOrigin(index As Integer) As Point
            Dim block As Size = BlockSize()
            Dim left As Integer = Math.Max(0, (Width - ColumnCount() * block.Width) \ 2)
            Return New Point(left + (index Mod ColumnCount()) * block.Width + 4, (index \ ColumnCount()) * block.Height + 4)
        End Function

        Private Function FirstCell(month As Date) As Date
            Return month.AddDays(-((7 + month.DayOfWeek - FirstDayOfWeek) Mod 7))
        End Function

        Private Function DayRect(index As Integer, cell As Integer) As Rectangle
            Dim origin As Point = BlockOrigin(index), size As Size = CellSize()
            Return New Rectangle(origin.X + (cell Mod 7) * size.Width, origin.Y + (2 + cell \ 7) * size.Height, size.Width, size.Height)
        End Function

        ' -1 is the arrow back (first block), 1 the arrow on (last block of the first row).
        Private Function ArrowRect(arrow As Integer) As Rectangle
            Dim size As Size = CellSize()
            Dim origin As Point = BlockOrigin(If(arrow < 0, 0, ColumnCount() - 1))
            Return New Rectangle(If(arrow < 0, origin.X, origin.X + size.Width * 6), origin.Y, size.Width, size.Height)
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            Dim size As Size = CellSize()
            Dim names As String() = Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortestDayNames
            For index As Integer = 0 To BlockCount() - 1
                Dim month As Date = firstMonth.AddMonths(index)
                Dim origin As Point = BlockOrigin(index)
                Dim title As New Rectangle(origin.X, origin.Y, size.Width * 7, size.Height)
                Using brush As New SolidBrush(If(Enabled, MonthTitleColor, MonthTitleColorInactive))
                    g.FillRectangle(brush, title)
                End Using
                TextRenderer.DrawText(g, month.ToString("MMMM yyyy"), Font, title, If(Enabled, MonthTitleTextColor, MonthTitleTextColorInactive), TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                Dim start As Date = FirstCell(month)
                For cell As Integer = 0 To 6
                    Dim r As Rectangle = DayRect(index, cell)
                    r.Offset(0, -size.Height)
                    TextRenderer.DrawText(g, names(start.AddDays(cell).DayOfWeek), Font, r, DayGrayedText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                Next
                For cell As Integer = 0 To 41
                    Dim day As Date = start.AddDays(cell)
                    Dim r As Rectangle = DayRect(index, cell)
                    Dim selected As Boolean = day.Month = month.Month AndAlso day >= selFirst.Date AndAlso day <= selLast.Date
                    Dim back As Color = If(selected, DaySelectedBackgroundColor, DayBackgroundColor)
                    If Not back.IsEmpty Then
                        Using brush As New SolidBrush(back)
                            g.FillRectangle(brush, r)
                        End Using
                    End If
                    If selected Then ControlPaint.DrawBorder(g, r, DaySelectedColor, ButtonBorderStyle.Solid)
                    If day = Date.Today AndAlso day.Month = month.Month Then ControlPaint.DrawBorder(g, r, TodayBorderColor, ButtonBorderStyle.Solid)
                    Dim fore As Color = If(selected, DaySelectedTextColor, If(day.Month = month.Month, ForeColor, DayGrayedText))
                    TextRenderer.DrawText(g, day.Day.ToString, Font, r, fore, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                Next
            Next
            For Each arrow As Integer In {-1, 1}
                TextRenderer.DrawText(g, If(arrow < 0, "◄", "►"), Font, ArrowRect(arrow), If(hoverArrow = arrow, ArrowsSelectedColor, ArrowsColor), TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            Next
        End Sub

        Private Function ArrowAt(p As Point) As Integer
            If ArrowRect(-1).Contains(p) Then Return -1
            If ArrowRect(1).Contains(p) Then Return 1
            Return 0
        End Function

        ' An arrow pages the months; a day is selected before Click is raised. Clicks elsewhere
        ' raise no Click.
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            skipClick = True
            If e.Button = MouseButtons.Left Then
                Dim arrow As Integer = ArrowAt(e.Location)
                If arrow <> 0 Then
                    ViewStart = firstMonth.AddMonths(arrow)
                Else
                    For index As Integer = 0 To BlockCount() - 1
                        For cell As Integer = 0 To 41
                            If DayRect(index, cell).Contains(e.Location) Then
                                selFirst = FirstCell(firstMonth.AddMonths(index)).AddDays(cell)
                                selLast = selFirst
                                skipClick = False
                                Invalidate()
                            End If
                        Next
                    Next
                End If
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            If Not skipClick Then MyBase.OnClick(e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            Dim arrow As Integer = ArrowAt(e.Location)
            If arrow <> hoverArrow Then hoverArrow = arrow : Invalidate()
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            If hoverArrow <> 0 Then hoverArrow = 0 : Invalidate()
            MyBase.OnMouseLeave(e)
        End Sub
    End Class

End Namespace
