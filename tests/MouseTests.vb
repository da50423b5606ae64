Imports System.Linq

''' <summary>
''' Clicks with the real pointer; the view is scrolled to 8:00 at 40 pixels an hour.
''' </summary>
Public Class MouseTests

    <Fact>
    Public Sub ClickAndDragOnEmptyTime()
        Ui.Run(Sub()
                   Dim errors As New List(Of Exception)
                   Dim dv As DayView = Ui.ShowDayView(errors)
                   dv.ScrollValueHour(8)
                   Ui.Pump(100)
                   Dim events As New List(Of String)
                   ' Each handler records a short text, so whole event sets can be compared.
                   AddHandler dv.Click, Sub(s, e) events.Add("click " & e.appTime.ToString("HH:mm"))
                   AddHandler dv.MouseDownTime, Sub(s, e) events.Add("down " & e.appTime.ToString("HH:mm") & " " & e.button)
                   AddHandler dv.MouseUpTime, Sub(s, e) events.Add("up " & e.appTime.ToString("HH:mm"))
                   AddHandler dv.HighlightSelected, Sub(s, e) events.Add("highlight " & e.startTime.ToString("HH:mm") & "-" & e.endTime.ToString("HH:mm"))
                   Dim p As DayViewPanel = dv.DayViewPanel1
                   ' y 20 is 8:30 at 40 pixels an hour from 8:00. A single click highlights one
                   ' 15-minute slot, 08:30–08:45.
                   Ui.Click(p, p.Width \ 2, 20)
                   ' Mono raises the click before the button-up, so the order is not compared.
                   Assert.Equal({"click 08:30", "down 08:30 1", "highlight 08:30-08:45", "up 08:30"}, events.OrderBy(Function(x) x))

                   events.Clear()
                   ' y 40 is 9:00 and y 100 is 2.5 hours after 8:00, which is 10:30, so the drag
                   ' highlights 9:00–10:30 and HighlightStartTime and HighlightEndTime match.
                   Ui.Drag(p, p.Width \ 2, 40, p, p.Width \ 2, 100)
                   Assert.Contains("highlight 09:00-10:30", events)
                   Assert.Equal(Date.Today.AddHours(9), dv.HighlightStartTime)
                   Assert.Equal(Date.Today.AddHours(10.5), dv.HighlightEndTime)
                   Assert.Empty(errors)
               End Sub)
    End Sub

    <Fact>
    Public Sub ClicksOnAnItemItsTitleAndItsIcon()
        Ui.Run(Sub()
                   Dim errors As New List(Of Exception)
                   Dim dv As DayView = Ui.ShowDayView(errors)
                   ' A single blank bitmap at index 0 is enough for apIconPicture "0" to draw an
                   ' icon, so IconWidth is set.
                   Dim icons As New ImageList
                   icons.Images.Add(New Bitmap(16, 16))
                   dv.ItemIconImageList = icons
                   Dim app As Appointment = dv.AddItem(Date.Today.AddHours(9), Date.Today.AddHours(11), Date.Today, "Body text", addTitle:=True, apIconPicture:="0", addTitleString:="Title")
                   dv.ScrollValueHour(8)
                   Ui.Pump(200)
                   Dim events As New List(Of String)
                   AddHandler dv.ItemClick, Sub(s, e) events.Add("item " & e.appIndex)
                   AddHandler dv.ItemTitleClick, Sub(s, e) events.Add("title")
                   AddHandler dv.ItemIconClick, Sub(s, e) events.Add("icon")
                   AddHandler dv.ItemMouseDown, Sub(s, e) events.Add("down")
                   AddHandler dv.ItemMouseUp, Sub(s, e) events.Add("up")
                   Dim p As DayViewPanel = dv.DayViewPanel1
                   ' Both the icon and the title must have been laid out, or the clicks below
                   ' would miss them.
                   Assert.True(app.IconWidth > 0 And app.TitleWidth > 0)

                   ' 10 pixels above the item's bottom is in the body, away from the title and
                   ' icon, so only the plain item events fire and the item becomes selected.
                   Ui.Click(p, p.Width \ 2, app.Top + app.Height - 10)
                   Assert.Equal({"down", "item 0", "up"}, events.OrderBy(Function(x) x))
                   Assert.True(app.IsSelected)
                   events.Clear()
                   ' A click at the centre of the title adds the title event to the usual item
                   ' events.
                   Ui.Click(p, app.TitleLeft + app.TitleWidth \ 2, app.TitleTop + app.TitleHeight \ 2)
                   Assert.Equal({"down", "item 0", "title", "up"}, events.OrderBy(Function(x) x))
                   events.Clear()
                   ' A click at the centre of the icon raises the icon event, and the title event
                   ' does not fire.
                   Ui.Click(p, app.IconLeft + app.IconWidth \ 2, app.IconTop + app.IconHeight \ 2)
                   Assert.Contains("icon", events)
                   Assert.DoesNotContain("title", events)
                   Assert.Empty(errors)
               End Sub)
    End Sub

End Class
