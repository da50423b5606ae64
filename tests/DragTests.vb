''' <summary>
''' Drags with the real pointer. With an hour height of 40 and the view scrolled to 8:00, an
''' hour is 40 pixels, and the items below start at 9:00.
''' </summary>
Public Class DragTests

    ''' <summary>
    ''' Shows a view with one 9:00 to 10:00 item, scrolled to 8:00, and hands the item back through
    ''' app; left is passed straight to Ui.ShowDayView. The Refresh and pump lay the item out, so
    ''' app.Top is set before any drag reads it.
    ''' </summary>
    Private Shared Function ShowWithItem(ByVal errors As List(Of Exception), ByRef app As Appointment, Optional ByVal left As Integer = 0) As DayView
        Dim dv As DayView = Ui.ShowDayView(errors, left)
        app = dv.AddItem(Date.Today.AddHours(9), Date.Today.AddHours(10), Date.Today, "Move me")
        dv.ScrollValueHour(8)
        dv.Refresh()
        Ui.Pump(200)
        Return dv
    End Function

    <Fact>
    Public Sub DraggedItemMovesToTheDropTimeSnapped()
        Ui.Run(Sub()
                   Dim errors As New List(Of Exception)
                   Dim app As Appointment = Nothing
                   Dim dv As DayView = ShowWithItem(errors, app)
                   Dim changed As New List(Of Integer)
                   AddHandler dv.ItemChanged, Sub(s, e) changed.Add(e.appField)
                   Dim p As DayViewPanel = dv.DayViewPanel1
                   ' The press lands 15 pixels inside the item and the pointer moves 165 pixels.
                   ' At 40 pixels an hour that is 4.125 hours, which snaps to 4, so the item moves
                   ' from 9:00–10:00 to 13:00–14:00 and keeps its length.
                   Ui.Drag(p, p.Width \ 2, app.Top + 15, p, p.Width \ 2, app.Top + 15 + 165)

                   Assert.Equal(Date.Today.AddHours(13), app.ItemStartTime)
                   Assert.Equal(Date.Today.AddHours(14), app.ItemEndTime)
                   Assert.False(app.IsDragging)
                   ' A move raises a single ItemChanged that names start and end together, not two
                   ' separate events.
                   Assert.Equal({CInt(ChangedPart.StartAndEndTime)}, changed)

                   ' After a double click on one item, pressing another still drags that one.
                   Dim other As Appointment = dv.AddItem(Date.Today.AddHours(10), Date.Today.AddHours(11), Date.Today, "Other")
                   dv.Refresh()
                   Ui.Pump(200)
                   Dim events As New List(Of String)
                   AddHandler dv.ItemDoubleClick, Sub(s, e) events.Add("double " & e.appText)
                   AddHandler dv.ItemMouseDown, Sub(s, e) events.Add("down " & e.appText)
                   ' The double click leaves "Move me" as the item the view last acted on; the
                   ' drag below checks that the press on "Other" still picks the item under the
                   ' pointer.
                   Ui.Click(p, p.Width \ 2, app.Top + 15, 2)
                   Assert.Contains("double Move me", events)
                   events.Clear()
                   ' 85 pixels is 2.125 hours, which snaps to 2, so "Other" goes from 10:00–11:00
                   ' to 12:00–13:00; the double-clicked item raises no mouse-down.
                   Ui.Drag(p, p.Width \ 2, other.Top + 15, p, p.Width \ 2, other.Top + 15 + 85)
                   Assert.Equal({"down Other"}, events)
                   Assert.Equal(Date.Today.AddHours(12), other.ItemStartTime)
                   Assert.Equal(Date.Today.AddHours(13), other.ItemEndTime)
                   Assert.Empty(errors)
               End Sub)
    End Sub

    <Fact>
    Public Sub DropsOntoAnotherItemOrOutsideTheWorkDayAreRefused()
        Ui.Run(Sub()
                   Dim errors As New List(Of Exception)
                   Dim app As Appointment = Nothing
                   Dim dv As DayView = ShowWithItem(errors, app)
                   dv.AddItem(Date.Today.AddHours(13), Date.Today.AddHours(14), Date.Today, "In the way")
                   ' With both stop flags set, a drop that overlaps an item or leaves the work day
                   ' is refused and raises an event instead.
                   dv.StopDragStretchOverlap = True
                   dv.StopDragStretchWorkDay = True
                   Dim overlaps As Integer = 0, outside As Integer = 0
                   AddHandler dv.DragOverlap, Sub(s, e) overlaps += 1
                   AddHandler dv.DragOutsideWorkDay, Sub(s, e) outside += 1
                   dv.Refresh()
                   Ui.Pump(200)
                   Dim p As DayViewPanel = dv.DayViewPanel1

                   ' The same 165-pixel move as in the test above would land on 13:00–14:00, where
                   ' "In the way" sits, so one DragOverlap is raised and the item stays at 9:00.
                   Ui.Drag(p, p.Width \ 2, app.Top + 15, p, p.Width \ 2, app.Top + 15 + 165)
                   Assert.Equal(1, overlaps)
                   Assert.Equal(Date.Today.AddHours(9), app.ItemStartTime)

                   ' 325 pixels is 8.125 hours, which snaps to 8, so the drop would be at
                   ' 17:00–18:00, outside the work day; start and end are both left unchanged.
                   Ui.Drag(p, p.Width \ 2, app.Top + 15, p, p.Width \ 2, app.Top + 15 + 325)
                   Assert.Equal(1, outside)
                   Assert.Equal(Date.Today.AddHours(9), app.ItemStartTime)
                   Assert.Equal(Date.Today.AddHours(10), app.ItemEndTime)
                   Assert.Empty(errors)
               End Sub)
    End Sub

    <Fact>
    Public Sub DraggingTheBottomEdgeChangesTheEndTime()
        Ui.Run(Sub()
                   Dim errors As New List(Of Exception)
                   Dim app As Appointment = Nothing
                   Dim dv As DayView = ShowWithItem(errors, app)
                   Dim p As DayViewPanel = dv.DayViewPanel1
                   Dim bottom As Integer = app.Top + app.Height
                   ' Grabbing the bottom edge stretches the item instead of moving it: 40 pixels
                   ' adds one hour to the end (10:00 to 11:00) and leaves the start at 9:00.
                   Ui.Drag(p, p.Width \ 2, bottom, p, p.Width \ 2, bottom + 40)

                   Assert.Equal(Date.Today.AddHours(9), app.ItemStartTime)
                   Assert.Equal(Date.Today.AddHours(11), app.ItemEndTime)

                   ' Pressed 2 pixels below the edge, outside the item, it stretches all the same.
                   bottom = app.Top + app.Height
                   ' Pressing 2 pixels below the edge and moving 40 pixels adds another hour, to
                   ' 12:00.
                   Ui.Drag(p, p.Width \ 2, bottom + 2, p, p.Width \ 2, bottom + 42)
                   Assert.Equal(Date.Today.AddHours(12), app.ItemEndTime)
                   Assert.Empty(errors)
               End Sub)
    End Sub

    <Fact>
    Public Sub ItemDraggedIntoASecondDayViewMovesThere()
        Ui.Run(Sub()
                   Dim errors As New List(Of Exception)
                   Dim app As Appointment = Nothing
                   Dim source As DayView = ShowWithItem(errors, app)
                   Dim target As DayView = Ui.ShowDayView(errors, 470)
                   target.ScrollValueHour(8)
                   ' The source is set to allow dragging out and the target to accept drops.
                   source.AllowDrag = True
                   target.CtlAllowDrop = True
                   Dim entered As Integer = 0, dropped As Integer = 0
                   AddHandler target.DragEnter, Sub(s, e) entered += 1
                   AddHandler target.DragDrop, Sub(s, e) dropped += 1
                   Dim p1 As DayViewPanel = source.DayViewPanel1
                   Dim p2 As DayViewPanel = target.DayViewPanel1
                   ' The drop point, y 165 in the target, lies in the target's time area because
                   ' it is also scrolled to 8:00; the test checks only that the item moves, not
                   ' its new time.
                   Ui.Drag(p1, p1.Width \ 2, app.Top + 5, p2, p2.Width \ 2, 165)

                   ' After the drop the item is in the target's list only, and its DayViewParent
                   ' points to the target.
                   Assert.Equal(0, source.ItemCount)
                   Assert.Equal(1, target.ItemCount)
                   Assert.Same(target, app.DayViewParent)
                   Assert.True(entered > 0)
                   Assert.Equal(1, dropped)
                   Assert.Empty(errors)
               End Sub)
    End Sub

End Class
