' Stand-in for the outside calendar control (System.Windows.Forms.Calendar.Calendar), which is not
' to be had. It shows the view range set by SetViewRange (raising LoadItems) either as day columns
' with an all-day strip and a time grid (up to MaximumFullDays days, scrolled by TimeUnitsOffset)
' or as a month grid. Items are selected, moved and resized with the mouse (ItemSelected,
' ItemDatesChanged), opened with a double-click (ItemDoubleClick), and created by typing on a
' selected range of time units or days when AllowNew is set (ItemCreating, ItemCreated).
' Own code written from the calendar form's calls.
Namespace System.Windows.Forms.Calendar

    Public Class Calendar
        Inherits ScrollableControl

        Private viewFirst As Date = Date.Today
        Private viewLast As Date = Date.Today.AddDays(6)
        Private unitMinutes As CalendarTimeScale = CalendarTimeScale.ThirtyMinutes
        Private unitOffset As Integer
        Private wantedOffset As Integer   ' as set; unitOffset is this value kept inside the grid
        Private selStart, selEnd As ICalendarSelectableElement
        Private hoverItem As CalendarItem
        ' Mouse: 0 nothing, 1 selecting units/days, 2 moving, 3 resizing the start, 4 resizing the end.
        Private dragMode As Integer
        Private dragItem As CalendarItem
        Private dragOrigin As Point
        Private dragMoved As Boolean
        Private dragSlot, dragStart, dragEnd As Date
        Private dragTimed As Boolean
        Private editBox As TextBox
        Private newItem As CalendarItem

        ' Geometry of the last layout (Arrange).
        Private area As Rectangle
        Private monthMode As Boolean
        Private dayCount, colCount, rowCount As Integer
        Private colW, rowH As Single
        Private timeW, headerH, stripH, gridTop, unitH, lineH As Integer
        Private maxScroll As Integer   ' time units that do not fit below the grid's top

        Private Shared ReadOnly OffHoursColor As Color = Color.FromArgb(234, 239, 247)
        Private Shared ReadOnly HeaderColor As Color = Color.FromArgb(221, 228, 238)
        Private Shared ReadOnly TodayColor As Color = Color.FromArgb(255, 228, 160)
        Private Shared ReadOnly SelectionColor As Color = Color.FromArgb(170, 200, 240)
        Private Shared ReadOnly LineColor As Color = Color.FromArgb(200, 208, 220)

        Public Event DayHeaderClick As EventHandler(Of CalendarDayEventArgs)
        Public Event LoadItems As EventHandler(Of CalendarLoadEventArgs)
        Public Event ItemCreating As EventHandler(Of CalendarItemCancelEventArgs)
        Public Event ItemCreated As EventHandler(Of CalendarItemCancelEventArgs)
        Public Event ItemDoubleClick As EventHandler(Of CalendarItemEventArgs)
        Public Event ItemDatesChanged As EventHandler(Of CalendarItemEventArgs)
        Public Event ItemSelected As EventHandler(Of CalendarItemEventArgs)
        Public Event ItemMouseHover As EventHandler(Of CalendarItemEventArgs)

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            Items = New CalendarItemCollection(Me)
        End Sub

        Public ReadOnly Property Items As CalendarItemCollection
        Public Property AllowItemEdit As Boolean = True
        Public Property AllowNew As Boolean = True
        Public Property FirstDayOfWeek As DayOfWeek = DayOfWeek.Sunday
        Public Property HighlightRanges As CalendarHighlightRange() = {}
        Public Property ItemsTimeFormat As String = "HH:mm"
        ' Views of more days than this are drawn as a month grid.
        Public Property MaximumFullDays As Integer = 7
        Public Property MaximumViewDays As Integer = 42

        Public ReadOnly Property ViewStart As Date
            Get
                Return viewFirst
            End Get
        End Property

        Public ReadOnly Property ViewEnd As Date
            Get
                Return viewLast
            End Get
        End Property

        Public Property TimeScale As CalendarTimeScale
            Get
                Return unitMinutes
            End Get
            Set(value As CalendarTimeScale)
                Dim minutes As Integer = TimeUnitsOffset * unitMinutes
                unitMinutes = value
                TimeUnitsOffset = minutes \ unitMinutes
            End Set
        End Property

        ' Time units scrolled off the top, as a negative number; kept so the grid never ends above
        ' the bottom edge.
        Public Property TimeUnitsOffset As Integer
            Get
                Arrange()
                Return unitOffset
            End Get
            Set(value As Integer)
                wantedOffset = value
                Invalidate()
            End Set
        End Property

        Public Property SelectedElementStart As ICalendarSelectableElement
            Get
                Return selStart
            End Get
            Set(value As ICalendarSelectableElement)
                selStart = value
                Invalidate()
            End Set
        End Property

        Public Property SelectedElementEnd As ICalendarSelectableElement
            Get
                Return selEnd
            End Get
            Set(value As ICalendarSelectableElement)
                selEnd = value
                Invalidate()
            End Set
        End Property

        Public Sub SetViewRange(dateStart As Date, dateEnd As Date)
            EndEdit(False)
            viewFirst = dateStart.Date
            viewLast = If(dateEnd.Date < viewFirst, viewFirst, dateEnd.Date)
            If (viewLast - viewFirst).Days >= MaximumViewDays Then viewLast = viewFirst.AddDays(MaximumViewDays - 1)
            selStart = Nothing : selEnd = Nothing : hoverItem = Nothing : dragMode = 0
            ' Raised once the caller has finished setting up the view (items, time offset).
            If IsHandleCreated Then BeginInvoke(New Action(AddressOf OnLoadItems)) Else OnLoadItems()
            Invalidate()
        End Sub

        Private Sub OnLoadItems()
            RaiseEvent LoadItems(Me, New CalendarLoadEventArgs)
        End Sub

        Public Sub SetSelectionRange(selectionStart As ICalendarSelectableElement, selectionEnd As ICalendarSelectableElement)
            selStart = selectionStart
            selEnd = selectionEnd
            Invalidate()
        End Sub

        Public Function GetSelectedItems() As List(Of CalendarItem)
            Return Items.Where(Function(i) i.Selected).ToList
        End Function

        ' Takes the selected items off the calendar.
        Public Sub DeleteItem()
            For Each item As CalendarItem In GetSelectedItems()
                Items.Remove(item)
            Next
        End Sub

        ' The day if it is in the view, else Nothing.
        Public Function FindDay(day As Date) As CalendarDay
            Return If(day.Date >= viewFirst AndAlso day.Date <= viewLast, New CalendarDay(day), Nothing)
        End Function

        Public Sub ScrollTimeByUnits(units As Integer)
            TimeUnitsOffset = TimeUnitsOffset - units
        End Sub

        ' The item under a point, else the day or time unit, else Nothing.
        Public Function HitTest(p As Point) As ICalendarSelectableElement
            Arrange()
            If Not area.Contains(p) Then Return Nothing
            For i As Integer = Items.Count - 1 To 0 Step -1
                Dim item As CalendarItem = Items(i)
                If (monthMode OrElse item.IsLong OrElse p.Y >= gridTop) AndAlso item.Parts.Exists(Function(r) r.Contains(p)) Then Return item
            Next
            Return SlotAt(p)
        End Function

        ' ---------------------------------------------------------------- layout

        Private Function InView(item As CalendarItem) As Boolean
            Return item.LastDay >= viewFirst AndAlso item.StartDate.Date <= viewLast
        End Function

        Private Function UnitY(minutes As Double) As Single
            Return CSng(gridTop + (minutes / unitMinutes + unitOffset) * unitH)
        End Function

        Private Function CellRect(index As Integer) As RectangleF
            Return New RectangleF(area.X + (index Mod colCount) * colW, headerH + (index \ colCount) * rowH, colW, rowH)
        End Function

        ' Works out the geometry and where each item of the view goes.
        Private Sub Arrange()
            area = ClientRectangle
            For Each c As Control In Controls
                If c.Visible AndAlso c.Dock = DockStyle.Right Then area.Width -= c.Width
            Next
            dayCount = (viewLast - viewFirst).Days + 1
            monthMode = dayCount > MaximumFullDays
            lineH = Font.Height + 3
            headerH = Font.Height + 8
            Dim shown As List(Of CalendarItem) = Items.Where(Function(i) InView(i)).OrderBy(Function(i) i.StartDate).ThenByDescending(Function(i) i.EndDate).ToList
            For Each item As CalendarItem In Items
                item.Parts.Clear()
            Next
            maxScroll = 0
            If monthMode Then
                colCount = Math.Min(7, dayCount)
                rowCount = CInt(Math.Ceiling(dayCount / colCount))
                colW = Math.Max(1, CSng(area.Width / colCount))
                rowH = Math.Max(1, CSng((area.Height - headerH) / rowCount))
                ' Each cell lists its all-day items, then its timed items, one a line.
                For i As Integer = 0 To dayCount - 1
                    Dim day As Date = viewFirst.AddDays(i)
                    Dim cell As RectangleF = CellRect(i)
                    Dim k As Integer = 0
                    For Each item As CalendarItem In shown.Where(Function(it) it.IsLong AndAlso it.StartDate.Date <= day AndAlso it.LastDay >= day).Concat(shown.Where(Function(it) Not it.IsLong AndAlso it.StartDate.Date = day))
                        Dim y As Single = cell.Y + lineH + 1 + k * lineH
                        If y + lineH > cell.Bottom Then Exit For
                        item.Parts.Add(Rectangle.Round(New RectangleF(cell.X + 2, y, cell.Width - 4, lineH - 1)))
                        k += 1
                    Next
                Next
                Return
            End If
            timeW = TextRenderer.MeasureText("00:00", Font).Width + 8
            colCount = dayCount
            colW = Math.Max(1, CSng((area.Width - timeW) / colCount))
            unitH = Math.Max(Font.Height + 6, 16)
            ' All-day strip: each long item takes the first row free over its days.
            Dim rowEnds As New List(Of Date)
            For Each item As CalendarItem In shown.Where(Function(it) it.IsLong)
                Dim first As Date = If(item.StartDate.Date < viewFirst, viewFirst, item.StartDate.Date)
                Dim last As Date = If(item.LastDay > viewLast, viewLast, item.LastDay)
                Dim row As Integer = rowEnds.FindIndex(Function(d) d < first)
                If row < 0 Then row = rowEnds.Count : rowEnds.Add(last) Else rowEnds(row) = last
                Dim x As Single = timeW + (first - viewFirst).Days * colW
                item.Parts.Add(Rectangle.Round(New RectangleF(x + 2, headerH + 2 + row * lineH, ((last - first).Days + 1) * colW - 4, lineH - 2)))
            Next
            stripH = Math.Max(1, rowEnds.Count) * lineH + 4
            gridTop = headerH + stripH
            maxScroll = Math.Max(0, 1440 \ unitMinutes - (area.Height - gridTop) \ unitH)
            unitOffset = Math.Min(0, Math.Max(wantedOffset, -maxScroll))
            ' Timed items: overlapping items share their day column side by side.
            For col As Integer = 0 To colCount - 1
                Dim day As Date = viewFirst.AddDays(col)
                Dim cluster As New List(Of CalendarItem), lanes As New List(Of Date), laneOf As New Dictionary(Of CalendarItem, Integer)
                Dim clusterEnd As Date = Date.MinValue
                For Each item As CalendarItem In shown.Where(Function(it) Not it.IsLong AndAlso it.StartDate.Date = day).Concat({Nothing})
                    If item Is Nothing OrElse item.StartDate >= clusterEnd Then
                        For Each placed As CalendarItem In cluster
                            Dim w As Single = (colW - 6) / lanes.Count
                            Dim top As Single = UnitY(placed.StartDate.TimeOfDay.TotalMinutes)
                            Dim bottom As Single = UnitY(If(placed.EndDate.Date > day, 1440, placed.EndDate.TimeOfDay.TotalMinutes))
                            placed.Parts.Add(Rectangle.Round(New RectangleF(timeW + col * colW + 1 + laneOf(placed) * w, top, w - 1, Math.Max(bottom - top, lineH))))
                        Next
                        cluster.Clear() : lanes.Clear()
                        If item Is Nothing Then Exit For
                    End If
                    Dim itemEnd As Date = If(item.EndDate > item.StartDate, item.EndDate, item.StartDate.AddMinutes(unitMinutes))
                    Dim lane As Integer = lanes.FindIndex(Function(d) d <= item.StartDate)
                    If lane < 0 Then lane = lanes.Count : lanes.Add(itemEnd) Else lanes(lane) = itemEnd
                    laneOf(item) = lane
                    cluster.Add(item)
                    If itemEnd > clusterEnd Then clusterEnd = itemEnd
                Next
            Next
        End Sub

        ' The day or time unit under a point (items ignored); Nothing off the grid.
        Private Function SlotAt(p As Point) As ICalendarSelectableElement
            If monthMode Then
                If p.Y < headerH Then Return Nothing
                Dim index As Integer = Clamp((p.Y - headerH) / rowH, rowCount) * colCount + Clamp((p.X - area.X) / colW, colCount)
                Return If(index < dayCount, New CalendarDay(viewFirst.AddDays(index)), Nothing)
            End If
            If p.Y < gridTop AndAlso p.X < timeW Then Return Nothing
            Dim day As Date = viewFirst.AddDays(Clamp((p.X - timeW) / colW, colCount))
            If p.Y < gridTop Then Return New CalendarDay(day)
            Dim unit As Integer = (p.Y - gridTop) \ unitH - unitOffset
            If unit >= 1440 \ unitMinutes Then Return Nothing
            Return New CalendarTimeUnit(day.AddMinutes(unit * unitMinutes))
        End Function

        Private Shared Function Clamp(position As Single, count As Integer) As Integer
            Return CInt(Math.Max(0, Math.Min(count - 1, Math.Floor(position))))
        End Function

        ' While dragging: the unit (timed) or day under a point, kept inside the grid.
        Private Function DragSlotAt(p As Point, timed As Boolean) As Date
            Dim inside As New Point(Math.Max(area.Left, Math.Min(area.Right - 1, p.X)), Math.Max(If(timed, gridTop, headerH), Math.Min(area.Bottom - 1, p.Y)))
            If timed Then inside.X = Math.Max(inside.X, timeW)
            If Not timed AndAlso Not monthMode Then inside.Y = gridTop - 1
            Dim slot As ICalendarSelectableElement = SlotAt(inside)
            Return If(slot Is Nothing, dragSlot, slot.Date)
        End Function

        ' The selected range, start before end; dayLevel when it is made of whole days.
        Private Function SelectionRange(ByRef first As Date, ByRef last As Date, ByRef dayLevel As Boolean) As Boolean
            If selStart Is Nothing OrElse selEnd Is Nothing Then Return False
            first = If(selStart.Date <= selEnd.Date, selStart.Date, selEnd.Date)
            last = If(selStart.Date <= selEnd.Date, selEnd.Date, selStart.Date)
            dayLevel = monthMode OrElse (TypeOf selStart Is CalendarDay AndAlso TypeOf selEnd Is CalendarDay)
            Return True
        End Function

        ' ---------------------------------------------------------------- painting

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Arrange()
            Dim g As Graphics = e.Graphics
            g.FillRectangle(Brushes.White, area)
            Dim selFirst, selLast As Date, dayLevel As Boolean
            Dim hasSel As Boolean = SelectionRange(selFirst, selLast, dayLevel)
            Using line As New Pen(LineColor), back As New SolidBrush(HeaderColor), selBrush As New SolidBrush(SelectionColor), offBrush As New SolidBrush(OffHoursColor), todayBrush As New SolidBrush(TodayColor)
                If monthMode Then
                    For col As Integer = 0 To colCount - 1
                        Dim r As New RectangleF(area.X + col * colW, 0, colW, headerH)
                        g.FillRectangle(back, r)
                        TextRenderer.DrawText(g, viewFirst.AddDays(col).ToString(If(colW > 90, "dddd", "ddd")), Font, Rectangle.Round(r), ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                    Next
                    Dim mainMonth As Integer = viewFirst.AddDays(dayCount \ 2).Month
                    For i As Integer = 0 To dayCount - 1
                        Dim day As Date = viewFirst.AddDays(i)
                        Dim cell As RectangleF = CellRect(i)
                        If hasSel AndAlso day >= selFirst.Date AndAlso day <= selLast.Date Then
                            g.FillRectangle(selBrush, cell)
                        ElseIf day.Month <> mainMonth Then
                            g.FillRectangle(offBrush, cell)
                        End If
                        Dim head As New RectangleF(cell.X, cell.Y, cell.Width, lineH)
                        If day = Date.Today Then g.FillRectangle(todayBrush, head)
                        g.DrawRectangle(line, cell.X, cell.Y, cell.Width, cell.Height)
                        TextRenderer.DrawText(g, If(day.Day = 1 OrElse i = 0, day.ToString("d MMM"), day.Day.ToString), Font, Rectangle.Round(head), ForeColor, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter)
                    Next
                Else
                    Dim firstUnit As Integer = -unitOffset
                    Dim lastUnit As Integer = Math.Min(1440 \ unitMinutes - 1, firstUnit + (area.Height - gridTop) \ unitH)
                    For col As Integer = 0 To colCount - 1
                        Dim day As Date = viewFirst.AddDays(col)
                        Dim x As Single = timeW + col * colW
                        Dim head As New RectangleF(x, 0, colW, headerH)
                        g.FillRectangle(If(day = Date.Today, todayBrush, back), head)
                        TextRenderer.DrawText(g, day.ToString(If(colW > 110, "dddd d MMMM", "ddd d")), Font, Rectangle.Round(head), ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
                        Dim strip As New RectangleF(x, headerH, colW, stripH)
                        g.FillRectangle(If(hasSel AndAlso dayLevel AndAlso day >= selFirst.Date AndAlso day <= selLast.Date, selBrush, offBrush), strip)
                        For unit As Integer = firstUnit To lastUnit
                            Dim slot As Date = day.AddMinutes(unit * unitMinutes)
                            Dim r As New RectangleF(x, UnitY(unit * unitMinutes), colW, unitH)
                            If hasSel AndAlso Not dayLevel AndAlso slot >= selFirst AndAlso slot <= selLast Then
                                g.FillRectangle(selBrush, r)
                            ElseIf Not HighlightRanges.Any(Function(h) h.DayOfWeek = day.DayOfWeek AndAlso slot.TimeOfDay >= h.StartTime AndAlso slot.TimeOfDay < h.EndTime) Then
                                g.FillRectangle(offBrush, r)
                            End If
                            g.DrawLine(If(slot.Minute = 0, Pens.Silver, line), x, r.Y, x + colW, r.Y)
                        Next
                        g.DrawLine(Pens.Silver, x, 0, x, area.Bottom)
                    Next
                    g.FillRectangle(back, 0, 0, timeW, area.Height)
                    For unit As Integer = firstUnit To lastUnit
                        If (unit * unitMinutes) Mod 60 = 0 Then
                            Dim r As New Rectangle(0, CInt(UnitY(unit * unitMinutes)), timeW - 4, unitH)
                            TextRenderer.DrawText(g, Date.Today.AddMinutes(unit * unitMinutes).ToString("HH:mm"), Font, r, ForeColor, TextFormatFlags.Right Or TextFormatFlags.Top)
                        End If
                    Next
                    g.FillRectangle(back, 0, 0, timeW, gridTop)
                    g.DrawLine(Pens.Silver, 0, headerH, area.Right, headerH)
                    g.DrawLine(Pens.Gray, 0, gridTop, area.Right, gridTop)
                End If
            End Using
            ' Items: all-day parts in the strip, timed parts clipped to the time grid.
            For Each item As CalendarItem In Items
                For Each part As Rectangle In item.Parts
                    If Not monthMode AndAlso Not item.IsLong Then g.SetClip(New Rectangle(timeW, gridTop, area.Width - timeW, area.Height - gridTop))
                    PaintItem(g, item, part)
                    g.ResetClip()
                Next
            Next
        End Sub

        Private Sub PaintItem(g As Graphics, item As CalendarItem, part As Rectangle)
            Dim fill As Color = Color.FromArgb(255, item.BackgroundColor)
            Using brush As New SolidBrush(fill), border As New Pen(If(item.Selected, Color.Black, ControlPaint.Dark(fill)), If(item.Selected, 2, 1))
                g.FillRectangle(brush, part)
                g.DrawRectangle(border, part)
            End Using
            Dim text As String = If(item.IsLong, item.Text, item.StartDate.ToString(ItemsTimeFormat) & " " & item.Text)
            TextRenderer.DrawText(g, text, Font, Rectangle.Inflate(part, -2, -1), Color.Black, TextFormatFlags.Left Or TextFormatFlags.Top Or TextFormatFlags.WordBreak Or TextFormatFlags.EndEllipsis)
        End Sub

        ' ---------------------------------------------------------------- mouse and keys

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            EndEdit(True)
            Focus()
            Dim hit As ICalendarSelectableElement = HitTest(e.Location)
            Dim item As CalendarItem = TryCast(hit, CalendarItem)
            dragMode = 0
            If item IsNot Nothing Then
                ' A click on an item selects it alone and clears the range.
                For Each other As CalendarItem In Items
                    other.Selected = other Is item
                Next
                selStart = Nothing : selEnd = Nothing
                RaiseEvent ItemSelected(Me, New CalendarItemEventArgs(item))
                If e.Button = MouseButtons.Left AndAlso AllowItemEdit AndAlso Not item.Locked Then
                    dragItem = item
                    dragTimed = Not monthMode AndAlso Not item.IsLong
                    dragMode = 2
                    Dim part As Rectangle = item.Parts.Find(Function(r) r.Contains(e.Location))
                    If dragTimed AndAlso e.Y <= part.Top + 3 Then dragMode = 3
                    If dragTimed AndAlso e.Y >= part.Bottom - 4 Then dragMode = 4
                End If
            Else
                For Each other As CalendarItem In Items
                    other.Selected = False
                Next
                ' A right-click leaves the range to the form; a left-click starts a new one.
                If e.Button = MouseButtons.Left AndAlso hit IsNot Nothing Then
                    selStart = hit : selEnd = hit
                    dragMode = 1
                    If TypeOf hit Is CalendarDay AndAlso (If(monthMode, (e.Y - headerH) Mod rowH < lineH, e.Y < headerH)) Then
                        RaiseEvent DayHeaderClick(Me, New CalendarDayEventArgs(CType(hit, CalendarDay)))
                    End If
                End If
            End If
            dragOrigin = e.Location
            dragMoved = False
            If dragItem IsNot Nothing Then
                dragSlot = DragSlotAt(e.Location, dragTimed)
                dragStart = dragItem.StartDate : dragEnd = dragItem.EndDate
            End If
            Invalidate()
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            Arrange()
            If e.Button = MouseButtons.Left AndAlso dragMode = 1 Then
                ' The range grows over units of the same kind as its start.
                Dim slot As ICalendarSelectableElement = SlotAt(e.Location)
                If slot IsNot Nothing AndAlso selStart IsNot Nothing AndAlso slot.GetType Is selStart.GetType Then selEnd = slot : Invalidate()
            ElseIf e.Button = MouseButtons.Left AndAlso dragMode >= 2 AndAlso dragItem IsNot Nothing Then
                If Math.Abs(e.X - dragOrigin.X) + Math.Abs(e.Y - dragOrigin.Y) > 3 Then dragMoved = True
                If dragMoved Then
                    Dim slot As Date = DragSlotAt(e.Location, dragTimed)
                    Dim delta As TimeSpan = If(dragTimed, slot - dragSlot, TimeSpan.FromDays((slot.Date - dragSlot.Date).Days))
                    Dim unit As TimeSpan = TimeSpan.FromMinutes(unitMinutes)
                    Select Case dragMode
                        Case 2 : dragItem.StartDate = dragStart + delta : dragItem.EndDate = dragEnd + delta
                        Case 3 : dragItem.StartDate = If(dragStart + delta < dragEnd - unit, dragStart + delta, dragEnd - unit)
                        Case 4 : dragItem.EndDate = If(dragEnd + delta > dragStart + unit, dragEnd + delta, dragStart + unit)
                    End Select
                End If
            ElseIf e.Button = MouseButtons.None Then
                Dim item As CalendarItem = TryCast(HitTest(e.Location), CalendarItem)
                Dim edge As Boolean = item IsNot Nothing AndAlso AllowItemEdit AndAlso Not monthMode AndAlso Not item.IsLong AndAlso item.Parts.Exists(Function(r) r.Contains(e.Location) AndAlso (e.Y <= r.Top + 3 OrElse e.Y >= r.Bottom - 4))
                Cursor = If(edge, Cursors.SizeNS, Cursors.Default)
                If item IsNot hoverItem Then
                    hoverItem = item
                    If item IsNot Nothing Then RaiseEvent ItemMouseHover(Me, New CalendarItemEventArgs(item))
                End If
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            Dim item As CalendarItem = dragItem
            Dim changed As Boolean = item IsNot Nothing AndAlso dragMoved AndAlso (item.StartDate <> dragStart OrElse item.EndDate <> dragEnd)
            dragMode = 0 : dragItem = Nothing
            If changed Then RaiseEvent ItemDatesChanged(Me, New CalendarItemEventArgs(item))
            MyBase.OnMouseUp(e)
        End Sub

        ' The control's own DoubleClick comes first, while a clicked item is still selected; then the
        ' item where the double-click was, which may be one that handler has just added, gets its
        ' ItemDoubleClick.
        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            dragMode = 0 : dragItem = Nothing
            MyBase.OnDoubleClick(e)
            Dim item As CalendarItem = TryCast(HitTest(dragOrigin), CalendarItem)
            If item IsNot Nothing Then RaiseEvent ItemDoubleClick(Me, New CalendarItemEventArgs(item))
        End Sub

        ' Typing on a selected range starts a new item with that text.
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            Dim first, last As Date, dayLevel As Boolean
            If e.Handled OrElse Not AllowNew OrElse editBox IsNot Nothing OrElse Char.IsControl(e.KeyChar) Then Return
            If GetSelectedItems().Count > 0 OrElse Not SelectionRange(first, last, dayLevel) Then Return
            Arrange()
            Dim box As Rectangle
            If dayLevel Then
                newItem = New CalendarItem(Me, first.Date, last.Date.AddDays(1).AddSeconds(-1), "")
                box = If(monthMode, Rectangle.Round(CellRect((first.Date - viewFirst).Days)), New Rectangle(CInt(timeW + (first.Date - viewFirst).Days * colW), headerH, CInt(colW), stripH))
                box.Height = Math.Min(box.Height, lineH + 6)
            Else
                newItem = New CalendarItem(Me, first, last.AddMinutes(unitMinutes), "")
                Dim top As Integer = CInt(UnitY(first.TimeOfDay.TotalMinutes))
                Dim bottom As Integer = CInt(If(last.Date > first.Date, area.Bottom, UnitY(last.TimeOfDay.TotalMinutes + unitMinutes)))
                box = New Rectangle(CInt(timeW + (first.Date - viewFirst).Days * colW) + 1, Math.Max(top, gridTop), CInt(colW) - 2, Math.Max(bottom - Math.Max(top, gridTop), lineH + 6))
            End If
            newItem.ApplyColor(Color.FromArgb(&HAACCFF))
            editBox = New TextBox With {.Multiline = True, .Bounds = box, .Font = Font, .Text = e.KeyChar}
            AddHandler editBox.KeyDown, AddressOf EditBoxKeyDown
            AddHandler editBox.Leave, Sub() BeginInvoke(New Action(Sub() EndEdit(True)))
            Controls.Add(editBox)
            editBox.BringToFront()
            editBox.Focus()
            editBox.SelectionStart = 1
            e.Handled = True
        End Sub

        Private Sub EditBoxKeyDown(sender As Object, e As KeyEventArgs)
            If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Escape Then
                Dim commit As Boolean = e.KeyCode = Keys.Enter
                e.SuppressKeyPress = True
                BeginInvoke(New Action(Sub() EndEdit(commit)))
            End If
        End Sub

        ' Ends typing a new item: ItemCreating may cancel it, else it is added and ItemCreated raised.
        Private Sub EndEdit(commit As Boolean)
            If editBox Is Nothing Then Return
            Dim box As TextBox = editBox, item As CalendarItem = newItem
            editBox = Nothing : newItem = Nothing
            Controls.Remove(box)
            box.Dispose()
            Focus()
            If Not commit Then Invalidate() : Return
            item.Text = box.Text.Trim()
            Dim args As New CalendarItemCancelEventArgs(item)
            RaiseEvent ItemCreating(Me, args)
            If args.Cancel Then Invalidate() : Return
            Items.Add(item)
            RaiseEvent ItemCreated(Me, args)
        End Sub
    End Class

End Namespace
