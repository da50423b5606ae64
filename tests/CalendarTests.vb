Imports System.IO

Public Class CalendarTests

    <Fact>
    Public Sub ExportedItemsImportBackFromICalendarAndVCalendar()
        ' A GUID-named folder keeps each run's files apart, and the Finally removes it with all
        ' four files even if an assertion fails.
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(folder)
        Try
            Ui.Run(Sub()
                       Dim errors As New List(Of Exception)
                       Dim dv As DayView = Ui.ShowDayView(errors)
                       Dim day As Date = Date.Today
                       ' Two-line text with a colon and a 9:00 to 10:30 span, so the round trip
                       ' must keep line breaks, colons and half hours.
                       Dim timed As Appointment = dv.AddItem(day.AddHours(9), day.AddHours(10.5), day, "Line one" & vbCrLf & "Line two at 10:30", addTitleString:="Summary")
                       timed.ItemLocation = "Room 2"
                       Dim allDay As Appointment = dv.AddItem(day, day, day, "Holiday", addIsAllDayApp:=True)
                       ' The export methods take an index into Appointments rather than the
                       ' Appointment itself.
                       Dim timedIndex As Integer = dv.Appointments.IndexOf(timed)
                       Dim allDayIndex As Integer = dv.Appointments.IndexOf(allDay)
                       dv.ExportiCalendar(timedIndex, Path.Combine(folder, "timed.ics"))
                       dv.ExportiCalendar(allDayIndex, Path.Combine(folder, "allday.ics"))
                       dv.ExportvCalendar(timedIndex, Path.Combine(folder, "timed.vcs"))
                       dv.ExportvCalendar(allDayIndex, Path.Combine(folder, "allday.vcs"))
                       Assert.Contains("VERSION:2.0", File.ReadAllText(Path.Combine(folder, "timed.ics")))
                       Assert.Contains("VERSION:1.0", File.ReadAllText(Path.Combine(folder, "timed.vcs")))
                       ' After clearing, the DayView holds only what the four imports bring back.
                       dv.Clear()

                       ' Each format's two files are imported with different title arguments, one
                       ' left to its default, so the meetings can later be told apart by
                       ' ItemTitle.
                       dv.ImportiCalendar(Path.Combine(folder, "timed.ics"))
                       dv.ImportiCalendar(Path.Combine(folder, "allday.ics"), dvAppTitle.aptTitleString)
                       dv.ImportvCalendar(Path.Combine(folder, "timed.vcs"), dvAppTitle.aptTextLine1)
                       dv.ImportvCalendar(Path.Combine(folder, "allday.vcs"))
                       Dim apps As List(Of Appointment) = dv.Appointments.FindAll(Function(a) True)
                       ' Sorting by text length puts both "Holiday" items (7 characters) ahead of
                       ' both meetings (27 characters with the CR LF), which the GetRange splits
                       ' below rely on.
                       apps.Sort(Function(a, b) a.ItemText.Length.CompareTo(b.ItemText.Length))
                       Assert.Equal(4, apps.Count)

                       For Each holiday As Appointment In apps.GetRange(0, 2)
                           Assert.True(holiday.ItemIsAllDayApp)
                           Assert.Equal("Holiday", holiday.ItemText)
                           Assert.Equal(day, holiday.ItemDate.Date)
                       Next
                       For Each meeting As Appointment In apps.GetRange(2, 2)
                           Assert.False(meeting.ItemIsAllDayApp)
                           Assert.Equal("Line one" & vbCrLf & "Line two at 10:30", meeting.ItemText)
                           Assert.Equal("Room 2", meeting.ItemLocation)
                           ' Only the time of day is compared; the date part is checked for the
                           ' holidays alone.
                           Assert.Equal(day.AddHours(9).TimeOfDay, meeting.ItemStartTime.TimeOfDay)
                           Assert.Equal(day.AddHours(10.5).TimeOfDay, meeting.ItemEndTime.TimeOfDay)
                       Next
                       ' aptNone: no title; aptTitleString: the SUMMARY; aptTextLine1: the first line.
                       Dim iCalMeeting As Appointment = apps.Find(Function(a) Not a.ItemIsAllDayApp And Not a.ItemTitle)
                       Dim vCalMeeting As Appointment = apps.Find(Function(a) Not a.ItemIsAllDayApp And a.ItemTitle)
                       Assert.NotNull(iCalMeeting)
                       Assert.Equal("Line one", vCalMeeting.ItemTitleString)
                       ' Of the two holidays only allday.ics was imported with aptTitleString, so
                       ' exactly one should carry a title.
                       Assert.Equal(1, apps.FindAll(Function(a) a.ItemIsAllDayApp And a.ItemTitle).Count)
                       Assert.Empty(errors)
                   End Sub)
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub

End Class
