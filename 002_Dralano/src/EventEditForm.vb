Option Compare Text

''' <summary>
''' An appointment with a customer: a row p=12 of the office calendar (g=1000) whose column m
''' holds the contact. CustomerForm opens it from its planning list, CalendarForm for the items
''' of calendar 1000. The record has the fields and index columns EventEditForm2 writes for a
''' single timed event without reminder.
''' </summary>
Public Class EventEditForm
    Private Const EventRecordType As Byte = 12
    Private Const OfficeCalendar As Integer = 1000

    ''' <summary>0 for a new appointment; after OK the saved id, or 0 when it was deleted.</summary>
    Public RecordId As ULong = 0
    Public ContactId As ULong = 0
    Public ContactName As String = ""
    Public StartDate As Date
    Public EndDate As Date
    ''' <summary>
    ''' True when the caller sets StartDate and EndDate. Otherwise they are read from the record,
    ''' or a new appointment starts at the next half hour. Load resets it.
    ''' </summary>
    Public IsFromCalendar As Boolean = False

    Private currentEvent As EventRecord

    Private Sub EventEditForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        currentEvent = New EventRecord
        If RecordId <> 0 Then
            Dim table As DataTable = Database.QueryWithValues("select b from tt where a=@p0;", CLng(RecordId))
            If table.Rows.Count > 0 Then CipherHelper.DecryptRecord(table.Rows(0)("b").ToString, EventRecordType, currentEvent.Fields, currentEvent.Key, RecordId)
        End If
        If Not IsFromCalendar Then
            If IsNumeric(currentEvent.Fields(2)) AndAlso IsNumeric(currentEvent.Fields(3)) Then
                StartDate = DateHelper.FromTimeIndex(CInt(currentEvent.Fields(2)), #3/20/1997#)
                EndDate = DateHelper.FromTimeIndex(CInt(currentEvent.Fields(3)), #3/20/1997#)
            Else
                StartDate = Today.AddMinutes((CInt(Now.TimeOfDay.TotalMinutes) \ 30 + 1) * 30)
                EndDate = StartDate.AddMinutes(30)
            End If
        End If
        IsFromCalendar = False
        If EndDate <= StartDate Then EndDate = StartDate.AddMinutes(30)

        ContactLabel.Text = ContactName
        StartPicker.Value = StartDate
        EndPicker.Value = EndDate
        NotesText.Text = currentEvent.Fields(10)
        DeleteButton.Visible = RecordId <> 0
        StartLabel.Text = Localization.GetText("w0300", StartLabel.Text)
        EndLabel.Text = Localization.GetText("w0295", EndLabel.Text)
        NotesLabel.Text = Localization.GetText("w0298", NotesLabel.Text)
        DeleteButton.Text = Localization.GetText("w0022", DeleteButton.Text)
    End Sub

    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click
        StartDate = StartPicker.Value
        EndDate = EndPicker.Value
        If EndDate <= StartDate Then EndDate = StartDate.AddMinutes(30)
        If RecordId = 0 Then
            RecordId = Database.GetNowStamp()
            currentEvent.Fields(0) = AppSettings.DefaultTag.ToString
        End If
        ' Fields: 2 start, 3 end, 4 all-day, 5 alarm, 6 reminder offset, 7 recurrence, 8 subject,
        ' 10 notes (see EventEditForm2.SaveButton_Click).
        currentEvent.Fields(2) = DateHelper.ToTimeIndex(StartDate, #3/20/1997#).ToString
        currentEvent.Fields(3) = DateHelper.ToTimeIndex(EndDate, #3/20/1997#).ToString
        currentEvent.Fields(4) = "0"
        currentEvent.Fields(5) = "0"
        currentEvent.Fields(6) = "-1"
        currentEvent.Fields(7) = ""
        currentEvent.Fields(8) = ContactName
        currentEvent.Fields(10) = NotesText.Text

        Dim timestamp As Long = Database.GetTimestamp(0)
        Dim payload As String = CipherHelper.EncryptRecord(currentEvent.Fields, currentEvent.Key, RecordId, Nothing)
        Dim colorCode As String = "#FFaaccff"
        Dim recordHash As String = Database.ComputeRecordHash(RecordId, timestamp, payload, colorCode, "", "", "", "")
        ' i is the end counted from 7/15/1986 and k the start from 3/20/1997, as CalendarForm reads them.
        Database.ExecuteWithValues("insert or ignore into tt (a,c,p,q) values (@p0,@p1,12,0); update tt set e=@p1,b=@p2,f=@p3,s='',t=@p4,g=@p5,h=-1,i=@p6,j=0,k=@p7,l=0,x=0,y=0,q=@p8,m=@p9 where a=@p0;",
            CLng(RecordId), timestamp, payload, colorCode, recordHash, OfficeCalendar, DateHelper.ToTimeIndex(EndDate, #7/15/1986#),
            DateHelper.ToTimeIndex(StartDate, #3/20/1997#), EventStore.GetRecurrenceFlag(0, 0, StartDate), CLng(ContactId))
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub DeleteButton_Click(sender As Object, e As EventArgs) Handles DeleteButton.Click
        If MsgBox(ContactName & " - " & Localization.GetText("w0006", ""), CType(MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, MsgBoxStyle)) = MsgBoxResult.No Then Exit Sub
        Database.SetStatus(RecordId, 1, "", True)
        RecordId = 0
        DialogResult = DialogResult.OK
        Close()
    End Sub
End Class
