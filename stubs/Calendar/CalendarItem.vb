' Stand-in for the outside calendar control library (namespace System.Windows.Forms.Calendar),
' which is not to be had: the item, element, range and event-argument types the calendar form
' uses. Own code written from the form's calls.
Namespace System.Windows.Forms.Calendar

    ' Values are minutes per time unit.
    Public Enum CalendarTimeScale
        SixtyMinutes = 60
        ThirtyMinutes = 30
        FifteenMinutes = 15
        TenMinutes = 10
        SixMinutes = 6
        FiveMinutes = 5
    End Enum

    ' Something that can be hit or selected: a day, a time unit of a day, or an item.
    Public Interface ICalendarSelectableElement
        ReadOnly Property [Date] As Date
    End Interface

    ' A whole day (day header, all-day strip, month cell); Date is its midnight.
    Public Class CalendarDay
        Implements ICalendarSelectableElement

        Friend Sub New(day As Date)
            [Date] = day.Date
        End Sub

        Public ReadOnly Property [Date] As Date Implements ICalendarSelectableElement.Date
    End Class

    ' One time unit of a day in the day/week views; Date is its start.
    Public Class CalendarTimeUnit
        Implements ICalendarSelectableElement

        Friend Sub New(start As Date)
            [Date] = start
        End Sub

        Public ReadOnly Property [Date] As Date Implements ICalendarSelectableElement.Date
    End Class

    ' Working hours of one weekday, drawn lighter in the time grid.
    Public Class CalendarHighlightRange
        Public Property DayOfWeek As DayOfWeek
        Public Property StartTime As TimeSpan
        Public Property EndTime As TimeSpan
    End Class

    Public Class CalendarItem
        Implements ICalendarSelectableElement

        Private ReadOnly owner As Calendar
        Private itemStart, itemEnd As Date
        Private itemText As String
        Private itemColor As Color = Color.FromArgb(&HAACCFF)
        Friend Selected As Boolean
        ' Where the item was last laid out; an item spread over several days has several parts.
        Friend ReadOnly Parts As New List(Of Rectangle)

        Public Sub New(calendar As Calendar, startDate As Date, endDate As Date, text As String)
            owner = calendar
            itemStart = startDate
            itemEnd = endDate
            itemText = text
        End Sub

        Public Property StartDate As Date
            Get
                Return itemStart
            End Get
            Set(value As Date)
                itemStart = value
                owner.Invalidate()
            End Set
        End Property

        Public Property EndDate As Date
            Get
                Return itemEnd
            End Get
            Set(value As Date)
                itemEnd = value
                owner.Invalidate()
            End Set
        End Property

        Public Property Text As String
            Get
                Return itemText
            End Get
            Set(value As String)
                itemText = value
                owner.Invalidate()
            End Set
        End Property

        Public Property Tag As Object
        Public Property Category As Integer
        ' A locked item is not moved or resized with the mouse.
        Public Property Locked As Boolean

        ' The colour as given to ApplyColor; it is drawn opaque.
        Public ReadOnly Property BackgroundColor As Color
            Get
                Return itemColor
            End Get
        End Property

        Public Sub ApplyColor(value As Color)
            itemColor = value
            owner.Invalidate()
        End Sub

        Public ReadOnly Property Bounds As Rectangle
            Get
                Return If(Parts.Count > 0, Parts(0), Rectangle.Empty)
            End Get
        End Property

        Public Function GetAllBounds() As Rectangle()
            Return If(Parts.Count > 0, Parts.ToArray, {Rectangle.Empty})
        End Function

        Private ReadOnly Property ElementDate As Date Implements ICalendarSelectableElement.Date
            Get
                Return itemStart
            End Get
        End Property

        ' All-day, or over midnight into another day: drawn in the all-day strip.
        Friend ReadOnly Property IsLong As Boolean
            Get
                Return (itemEnd - itemStart).TotalMinutes >= 1439 OrElse (itemEnd.Date > itemStart.Date AndAlso itemEnd.TimeOfDay > TimeSpan.Zero)
            End Get
        End Property

        Friend ReadOnly Property LastDay As Date
            Get
                Return If(itemEnd.TimeOfDay = TimeSpan.Zero AndAlso itemEnd > itemStart, itemEnd.Date.AddDays(-1), itemEnd.Date)
            End Get
        End Property
    End Class

    ' The calendar's items; any change repaints it.
    Public Class CalendarItemCollection
        Inherits ObjectModel.Collection(Of CalendarItem)

        Private ReadOnly owner As Calendar

        Friend Sub New(calendar As Calendar)
            owner = calendar
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As CalendarItem)
            MyBase.InsertItem(index, item)
            owner.Invalidate()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            owner.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            owner.Invalidate()
        End Sub
    End Class

    Public Class CalendarDayEventArgs
        Inherits EventArgs

        Public Sub New(day As CalendarDay)
            CalendarDay = day
        End Sub

        Public ReadOnly Property CalendarDay As CalendarDay
    End Class

    Public Class CalendarItemEventArgs
        Inherits EventArgs

        Public Sub New(calendarItem As CalendarItem)
            Item = calendarItem
        End Sub

        Public ReadOnly Property Item As CalendarItem
    End Class

    Public Class CalendarItemCancelEventArgs
        Inherits Global.System.ComponentModel.CancelEventArgs

        Public Sub New(calendarItem As CalendarItem)
            Item = calendarItem
        End Sub

        Public ReadOnly Property Item As CalendarItem
    End Class

    Public Class CalendarLoadEventArgs
        Inherits EventArgs
    End Class

End Namespace
