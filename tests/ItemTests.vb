''' <summary>
''' Checks how items are added, read, changed and removed through DayView's index-based members, and
''' which stop rules refuse them. Colour strings are expected to accept names, hex and decimal ARGB
''' numbers, falling back to the view's defaults. Overlap, work-day and count limits are switched on
''' step by step between calls, so each refusal raises its own event and the final counts show which
''' calls were refused. Later tests cover selection, highlight, scrolling and the all-day height.
''' </summary>
Public Class ItemTests

    <Fact>
    Public Sub AddItemReadsColoursAsNamesHexOrNumbersAndFallsBackToTheDefaults()
        Ui.Run(Sub()
                   Dim errors As New List(Of Exception)
                   Dim dv As DayView = Ui.ShowDayView(errors)
                   Dim succeeded As Integer = 0
                   AddHandler dv.AddItemSuceeded, Sub(s, e) succeeded += 1
                   Dim day As Date = Date.Today
                   Dim byName As Appointment = dv.AddItem(day.AddHours(8), day.AddHours(9), day, "name", "Red")
                   ' "&HFF00FF00" is read as a hex ARGB value; it is opaque green, which equals
                   ' Color.Lime.
                   Dim byHex As Appointment = dv.AddItem(day.AddHours(9), day.AddHours(10), day, "hex", "&HFF00FF00")
                   ' The colour is passed as the decimal string of its ToArgb value and must come
                   ' back as the same colour.
                   Dim byNumber As Appointment = dv.AddItem(day.AddHours(10), day.AddHours(11), day, "number", CStr(Color.FromArgb(1, 2, 3).ToArgb()))
                   ' An unknown name still adds the item but uses the default back and title
                   ' colours.
                   Dim unknown As Appointment = dv.AddItem(day.AddHours(11), day.AddHours(12), day, "unknown", "NoSuchColour")
                   ' An all-day item with no colour takes the all-day defaults for back and title
                   ' text.
                   Dim allDay As Appointment = dv.AddItem(day, day, day, "all day", addIsAllDayApp:=True)
                   Dim byObject As Appointment = dv.AddItem2(day.AddHours(13), day.AddHours(14), day, "object", Color.Blue, "Red")

                   Assert.Equal(Color.Red.ToArgb(), byName.ItemBackColor.ToArgb())
                   Assert.Equal(Color.Lime.ToArgb(), byHex.ItemBackColor.ToArgb())
                   Assert.Equal(Color.FromArgb(1, 2, 3), byNumber.ItemBackColor)
                   Assert.Equal(dv.AppDefaultBackColor, unknown.ItemBackColor)
                   Assert.Equal(dv.AppDefaultTitleBackColor, unknown.ItemTitleBackColor)
                   Assert.Equal(dv.AppDefaultAllDayBackColor, allDay.ItemBackColor)
                   Assert.Equal(dv.AppDefaultAllDayForeColor, allDay.ItemTitleForeColor)
                   Assert.Equal(Color.Blue, byObject.ItemBackColor)
                   ' AddItem2 takes only Color objects; anything else falls back.
                   Assert.Equal(dv.AppDefaultBackColor2, byObject.ItemBackColor2)
                   ' All six calls raise AddItemSuceeded, including the one with the unknown
                   ' colour.
                   Assert.Equal(6, succeeded)
                   Assert.Empty(errors)
               End Sub)
    End Sub

    <Fact>
    Public Sub AddItemRefusesReversedTimesTheLimitOverlapsAndTimesOutsideTheWorkDay()
        Ui.Run(Sub()
                   Dim errors As New List(Of Exception)
                   Dim dv As DayView = Ui.ShowDayView(errors)
                   Dim day As Date = Date.Today
                   Dim limit As Integer = 0, overlap As Integer = 0, outside As Integer = 0
                   AddHandler dv.MaxAppointmentsLimit, Sub(s, e) limit += 1
                   AddHandler dv.AddItemOverlap, Sub(s, e) overlap += 1
                   AddHandler dv.AddItemOutsideWorkDay, Sub(s, e) outside += 1

                   ' Start after end returns Nothing and raises none of the events counted here.
                   Assert.Null(dv.AddItem(day.AddHours(10), day.AddHours(9), day, "reversed"))
                   dv.AddItem(day.AddHours(9), day.AddHours(10), day, "first")
                   dv.StopAdditemOverlap = True
                   ' 9:30–11:00 crosses the first item's 9:00–10:00, so it is refused (first
                   ' overlap).
                   dv.AddItem(day.AddHours(9.5), day.AddHours(11), day, "overlaps")
                   ' An item lying wholly inside the first one is also refused (second overlap).
                   dv.AddItem(day.AddHours(9.25), day.AddHours(9.75), day, "inside")
                   ' Touching items do not overlap.
                   dv.AddItem(day.AddHours(10), day.AddHours(11), day, "touches")
                   dv.StopAdditemWorkDay = True
                   ' These three are refused as outside the work day: 7:00 is too early,
                   ' 16:00–18:00 runs too late, and 12:30–14:00 is refused as well.
                   dv.AddItem(day.AddHours(7), day.AddHours(8), day, "too early")
                   dv.AddItem(day.AddHours(12.5), day.AddHours(14), day, "over lunch")
                   dv.AddItem(day.AddHours(16), day.AddHours(18), day, "too late")
                   ' The limit is lowered to the two items already there, so the next add raises
                   ' MaxAppointmentsLimit even though 15:00–16:00 clashes with nothing.
                   dv.MaxAppointments = 2
                   dv.AddItem(day.AddHours(15), day.AddHours(16), day, "one too many")

                   ' Only "first" and "touches" were kept, in that order.
                   Assert.Equal(2, dv.ItemCount)
                   Assert.Equal("touches", dv.ItemText(1))
                   Assert.Equal(2, overlap)
                   Assert.Equal(3, outside)
                   Assert.Equal(1, limit)
                   Assert.Empty(errors)
               End Sub)
    End Sub

    <Fact>
    Public Sub ItemAccessorsByIndexAndTheirStopRules()
        Ui.Run(Sub()
                   Dim errors As New List(Of Exception)
                   Dim dv As DayView = Ui.ShowDayView(errors)
                   Dim day As Date = Date.Today
                   dv.AddItem(day.AddHours(9), day.AddHours(10), day, "first", "Red")
                   dv.AddItem(day.AddHours(14), day.AddHours(15), day, "second")
                   ' An unknown colour name is stored as transparent black, which reads back as
                   ' the string of its ARGB value, "0".
                   dv.set_ItemBackColor2(0, "NoSuchColour")
                   ' Index 5 is out of range; the setter ignores it, and the getters below return
                   ' an empty string and Date.MinValue.
                   dv.set_ItemText(5, "out of range")
                   dv.set_ItemIsAllDayApp(1, "False")
                   Assert.Equal("Red", dv.ItemBackColor(0))
                   Assert.Equal(Color.FromArgb(0, 0, 0, 0).ToArgb().ToString(), dv.ItemBackColor2(0))
                   Assert.Equal("", dv.ItemText(5))
                   Assert.Equal(Date.MinValue, dv.ItemStartTime(5))
                   Assert.Equal("False", dv.ItemIsAllDayApp(1))

                   Dim events As New List(Of String)
                   AddHandler dv.ItemStartTimeOverlap, Sub(s, e) events.Add("start overlap " & e.appIndex)
                   AddHandler dv.ItemEndTimeOverlap, Sub(s, e) events.Add("end overlap " & e.appIndex)
                   AddHandler dv.ItemStartTimeOutsideWorkDay, Sub(s, e) events.Add("start outside " & e.appIndex)
                   AddHandler dv.ItemEndTimeOutsideWorkDay, Sub(s, e) events.Add("end outside " & e.appIndex)
                   dv.StopItemOverlap = True
                   ' Ending item 0 at 14:30 would overlap item 1 (14:00–15:00), and starting item
                   ' 1 at 9:30 would overlap item 0, so both changes are refused.
                   dv.set_ItemEndTime(0, day.AddHours(14.5))
                   dv.set_ItemStartTime(1, day.AddHours(9.5))
                   dv.StopItemWorkDay = True
                   ' A 7:00 start and a 12:30 end are both refused by the work-day rule.
                   dv.set_ItemStartTime(0, day.AddHours(7))
                   dv.set_ItemEndTime(0, day.AddHours(12.5))
                   ' Times are rounded to the 15-minute snap before they are checked and stored.
                   dv.set_ItemEndTime(0, day.AddHours(10).AddMinutes(8))

                   ' The events come in call order, one for each refused change.
                   Assert.Equal({"end overlap 0", "start overlap 1", "start outside 0", "end outside 0"}, events)
                   Assert.Equal(day.AddHours(9), dv.ItemStartTime(0))
                   Assert.Equal(day.AddHours(10.25), dv.ItemEndTime(0))
                   Assert.Equal(day.AddHours(14), dv.ItemStartTime(1))
                   Assert.Empty(errors)
               End Sub)
    End Sub

    <Fact>
    Public Sub RemoveClearDeselectAndHighlightHide()
        Ui.Run(Sub()
                   Dim errors As New List(Of Exception)
                   Dim dv As DayView = Ui.ShowDayView(errors)
                   Dim day As Date = Date.Today
                   dv.AddItem(day.AddHours(9), day.AddHours(10), day, "first")
                   Dim second As Appointment = dv.AddItem(day.AddHours(11), day.AddHours(12), day, "second")
                   ' SelectItem takes an index into the item list.
                   dv.SelectItem = 1
                   Assert.True(second.IsSelected)
                   dv.Deselect()
                   Assert.False(second.IsSelected)
                   ' After Deselect, SelectItem reads -1.
                   Assert.Equal(-1, dv.SelectItem)

                   dv.RemoveItem(dv.Appointments.IndexOf(second))
                   Assert.Equal(1, dv.ItemCount)
                   Assert.Equal("first", dv.ItemText(0))
                   dv.RemoveItem(0)
                   Assert.Equal(0, dv.ItemCount)
                   dv.AddItem(day.AddHours(9), day.AddHours(10), day, "again")
                   dv.Clear()
                   Assert.Equal(0, dv.ItemCount)

                   ' HighlightStartTime reads back the selection set on DayViewPanel1.
                   dv.DayViewPanel1.SelectionTimeStart = day.AddHours(9)
                   dv.DayViewPanel1.SelectionTimeEnd = day.AddHours(10)
                   Assert.Equal(day.AddHours(9), dv.HighlightStartTime)
                   dv.HighlightHide()
                   ' After HighlightHide, both highlight times read Date.MinValue.
                   Assert.Equal(Date.MinValue, dv.HighlightStartTime)
                   Assert.Equal(Date.MinValue, dv.HighlightEndTime)
                   Assert.Empty(errors)
               End Sub)
    End Sub

    <Fact>
    Public Sub ScrollValueHourTheMouseWheelAndAllDayHeightOverride()
        Ui.Run(Sub()
                   Dim errors As New List(Of Exception)
                   Dim dv As DayView = Ui.ShowDayView(errors)
                   Dim scrolled As New List(Of Integer)
                   AddHandler dv.ScrollValueChanged, Sub(s, e) scrolled.Add(e.scrollValue)
                   dv.ScrollValueHour(8)
                   ' 8 hours × 4 quarter-hour ticks = 32.
                   Assert.Equal(32, dv.ScrollValue)
                   dv.MarkersTick = MarkerTimeSnapSize.ap30Minutes
                   dv.ScrollValueHour(8)
                   ' With 30-minute ticks, the same hour is 8 × 2 = 16, so the scroll unit follows
                   ' MarkersTick.
                   Assert.Equal(16, dv.ScrollValue)
                   ' Under X11, button 5 is wheel down; one notch advances ScrollValue by one
                   ' tick, to 17, and ScrollValueChanged reports it.
                   Ui.Xdo(Ui.MoveTo(dv.DayViewPanel1, dv.DayViewPanel1.Width \ 2, 50) & "click 5")
                   Assert.Equal(17, dv.ScrollValue)
                   Assert.Equal(17, scrolled(scrolled.Count - 1))

                   Dim changed As Integer = 0
                   AddHandler dv.AllDayHeightChanged, Sub(s, e) changed += 1
                   Dim before As Integer = dv.AllDayHeight
                   ' Lower than the items need: ignored.
                   dv.AllDayHeightOverride(10)
                   Assert.Equal(before, dv.AllDayHeight)
                   ' A height above what the items need is taken as it is.
                   dv.AllDayHeightOverride(before + 40)
                   Assert.Equal(before + 40, dv.AllDayHeight)
                   ' The override itself raises no AllDayHeightChanged.
                   Assert.Equal(0, changed)
                   dv.AddItem(Date.Today, Date.Today, Date.Today, "all day", addIsAllDayApp:=True)
                   dv.AllDayVisible = True
                   ' Adding an all-day item and showing the all-day area does raise
                   ' AllDayHeightChanged.
                   Assert.True(changed > 0)
                   Assert.Empty(errors)
               End Sub)
    End Sub

End Class
