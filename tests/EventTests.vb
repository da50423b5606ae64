''' <summary>
''' Checks the time-based events a DayView raises: a double click on empty time, StartTimeNow and
''' EndTimeNow from the view's timer, and ItemChanged after a time is set through the indexed
''' setters. Each test registers its handlers on the shown view, triggers the event, and compares
''' what the handlers recorded; the list of caught exceptions must stay empty.
''' </summary>
Public Class EventTests

    <Fact>
    Public Sub DoubleClickOnEmptyTimeRaisesDblClickWithThatTime()
        Ui.Run(Sub()
                   Dim errors As New List(Of Exception)
                   Dim dv As DayView = Ui.ShowDayView(errors)
                   dv.ScrollValueHour(8)
                   Ui.Pump(100)
                   Dim times As New List(Of Date)
                   AddHandler dv.DblClick, Sub(s, e) times.Add(e.appTime)
                   ' 40 px an hour from 8:00 at the top: y 20 is 8:30.
                   Ui.Click(dv.DayViewPanel1, dv.DayViewPanel1.Width \ 2, 20, 2)
                   Assert.Equal(1, times.Count)
                   Assert.Equal(Date.Today.AddHours(8.5), times(0))
                   Assert.Empty(errors)
               End Sub)
    End Sub

    <Fact>
    Public Sub StartAndEndTimeNowCompareHourAndMinute()
        Ui.Run(Sub()
                   Dim errors As New List(Of Exception)
                   Dim dv As DayView = Ui.ShowDayView(errors)
                   ' Stay clear of a minute turning over while the timer runs.
                   While Date.Now.Second > 50
                       Ui.Pump(500)
                   End While
                   ' "Now" is cut down to whole minutes so that it matches item times stored on
                   ' minute boundaries.
                   Dim now As Date = Date.Today.AddHours(Date.Now.Hour).AddMinutes(Date.Now.Minute)
                   ' otherHour has the same minute but a different hour, moved toward noon so it
                   ' stays within today. An item there would fire too if only the minute were
                   ' compared.
                   Dim otherHour As Date = now.AddHours(If(now.Hour < 12, 1, -1))
                   Dim started As New List(Of String), ended As New List(Of String)
                   AddHandler dv.StartTimeNow, Sub(s, e) started.Add(dv.ItemText(e.appIndex))
                   AddHandler dv.EndTimeNow, Sub(s, e) ended.Add(dv.ItemText(e.appIndex))
                   dv.AddItem(otherHour, otherHour, Date.Today, "other hour")
                   dv.AddItem(now, now.AddMinutes(1), Date.Today, "starts now")
                   ' A shorter timer interval lets the timer check at least once during the 500 ms
                   ' pump.
                   dv.Timer1.Interval = 200
                   Ui.Pump(500)
                   Assert.Contains("starts now", started)
                   Assert.DoesNotContain("other hour", started)

                   ' With the items cleared, the second half checks end times the same way: "ends
                   ' now" ends at the current minute, and the other item ends at the same minute
                   ' of another hour.
                   dv.Clear()
                   started.Clear()
                   dv.AddItem(otherHour.AddMinutes(-1), otherHour, Date.Today, "other hour")
                   dv.AddItem(now.AddMinutes(-1), now, Date.Today, "ends now")
                   Ui.Pump(500)
                   Assert.Contains("ends now", ended)
                   Assert.DoesNotContain("other hour", ended)
                   ' Neither new item starts at the current time, so StartTimeNow must not fire.
                   Assert.Empty(started)
                   Assert.Empty(errors)
               End Sub)
    End Sub

    <Fact>
    Public Sub ItemChangedHandlerReadsTheNewTime()
        Ui.Run(Sub()
                   Dim errors As New List(Of Exception)
                   Dim dv As DayView = Ui.ShowDayView(errors)
                   dv.AddItem(Date.Today.AddHours(9), Date.Today.AddHours(10), Date.Today, "Item")
                   Dim seen As New List(Of String)
                   AddHandler dv.ItemChanged, Sub(s, e) seen.Add(e.appField & " " & dv.ItemStartTime(e.appIndex).ToString("HH:mm") & "-" & dv.ItemEndTime(e.appIndex).ToString("HH:mm"))
                   ' The handler for the start change already reads 08:00 while the end is still
                   ' 10:00, so the event is raised after the value is stored, one change per call.
                   dv.set_ItemStartTime(0, Date.Today.AddHours(8))
                   dv.set_ItemEndTime(0, Date.Today.AddHours(11))
                   Assert.Equal({ChangedPart.StartTime & " 08:00-10:00", ChangedPart.EndTime & " 08:00-11:00"}, seen)
                   Assert.Empty(errors)
               End Sub)
    End Sub

End Class
