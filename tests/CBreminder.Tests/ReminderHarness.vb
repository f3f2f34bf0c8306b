Imports System.Data.SQLite
Imports System.Globalization
Imports System.Reflection

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the reminder's own classes on a UI thread of their own: MainForm is made as LaunchApp makes
''' it (its tray loop is left at the first idle moment), and its five-minute check is run for a clock
''' the test sets, answering each reminder dialog that comes up.
''' </summary>
Friend Module ReminderHarness
    Public ReadOnly SlotBase As Date = #3/20/1997#

    Public Function StartReminder(ByVal databasePath As String) As MainForm
        Using key = RegistrySettings.OpenSettingsKey("", True)
            key.SetValue("LastOpenDatabase", databasePath)
        End Using
        Dim leaveTray As EventHandler = Nothing
        leaveTray = Sub(s, e)
                        RemoveHandler Application.Idle, leaveTray
                        Application.ExitThread()
                    End Sub
        AddHandler Application.Idle, leaveTray
        Return New MainForm()
    End Function

    ''' <summary>
    ''' Runs MainForm's check at the given time; each dialog is answered with Snooze when snooze is
    ''' True, else with Cancel. Returns the date text of each dialog shown.
    ''' </summary>
    Public Function Check(ByVal form As MainForm, ByVal now As Date, Optional ByVal snooze As Boolean = True) As List(Of String)
        Dim shown As New List(Of String)
        Dim answer As New System.Windows.Forms.Timer With {.Interval = 20}
        AddHandler answer.Tick, Sub()
                                    Dim dialog = Application.OpenForms.OfType(Of ReminderForm)().FirstOrDefault(Function(f) f.Visible)
                                    If dialog Is Nothing Then Return
                                    shown.Add(dialog.DateLabel.Text)
                                    If snooze Then dialog.SnoozeButton.PerformClick() Else dialog.CancelButton.PerformClick()
                                End Sub
        answer.Start()
        GetType(MainForm).GetMethod("CheckEvents", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {now})
        answer.Dispose()
        Return shown
    End Function

    Public Function Shown(ByVal eventTime As Date) As String
        Return eventTime.ToString(CultureInfo.CurrentCulture.DateTimeFormat.FullDateTimePattern)
    End Function

    Public Function Slot(ByVal d As Date) As Integer
        Return CInt((d - SlotBase).TotalMinutes) \ 5
    End Function

    ''' <summary>A database file with Dralano's table tt, empty.</summary>
    Public Function NewDatabase() As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "reminder-" & Guid.NewGuid().ToString("N") & ".mydb")
        Execute(path, "CREATE TABLE tt (a INTEGER PRIMARY KEY DEFAULT (0), c INTEGER DEFAULT 0, e INTEGER DEFAULT 0, d INTEGER DEFAULT 0, p INTEGER DEFAULT 0, q INTEGER DEFAULT 0, b TEXT default '', f TEXT default '', i INTEGER default 0, j INTEGER default 0, k INTEGER default 0, l INTEGER default 0, x INTEGER default 0, y INTEGER default 0, s TEXT default '', u TEXT default '', o TEXT default '', v TEXT default '', t TEXT default '', g INTEGER default 0, h INTEGER default 0, n INTEGER default -1, m INTEGER default 0, w INTEGER default 0, z INTEGER default 0);")
        Return path
    End Function

    ''' <summary>
    ''' An event row as Dralano's event editor writes it: k start slot, h lead in slots, l first day
    ''' (days from 7/15/1986), j last day (days from 4/28/1989, 12/7/2452 = no end), s the rule.
    ''' </summary>
    Public Sub AddEvent(ByVal path As String, ByVal id As Long, ByVal start As Date, ByVal lead As Integer, Optional ByVal rule As String = "", Optional ByVal allDay As Boolean = False)
        Dim q As Integer = If(rule = "", 5, 148)
        Dim firstDay As Integer = (start.Date - #7/15/1986#).Days
        Dim lastDay As Integer = If(rule = "", 0, (#12/7/2452# - #4/28/1989#).Days)
        Execute(path, "insert into tt (a,c,e,d,p,q,k,h,l,j,x,y,s) values (@a,1,1,0,12,@q,@k,@h,@l,@j,1,@y,@s);",
                New SQLiteParameter("@a", id), New SQLiteParameter("@q", q), New SQLiteParameter("@k", Slot(start)),
                New SQLiteParameter("@h", lead), New SQLiteParameter("@l", firstDay), New SQLiteParameter("@j", lastDay),
                New SQLiteParameter("@y", If(allDay, 1, 0)), New SQLiteParameter("@s", rule))
    End Sub

    ''' <summary>The four hex digits Dralano appends to a rule for an excluded date.</summary>
    Public Function ExcludedDay(ByVal d As Date) As String
        Return ((d.Date - SlotBase).Days).ToString("X4")
    End Function

    Private Sub Execute(ByVal path As String, ByVal sql As String, ParamArray values() As SQLiteParameter)
        Using cn As New SQLiteConnection("Data Source=" & path)
            cn.Open()
            Using cmd As New SQLiteCommand(sql, cn)
                cmd.Parameters.AddRange(values)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub
End Module
