''' <summary>
''' Checks what a shown DayView draws and how its scroll range reacts to layout changes. Each test
''' runs inside Ui.Run and collects exceptions in a list that must stay empty at the end. Colours
''' are checked by counting pixels of a given colour in the time panel (DayViewPanel1) or the
''' all-day panel (DayViewPanel2). Scroll checks go through ScrollValue and VScrollBar1.Maximum.
''' Every check follows a Refresh or a Ui.Pump, so painting and layout have run before the
''' assertions read them.
''' </summary>
Public Class DisplayTests

    <Fact>
    Public Sub ShownDayViewDrawsTitleTimeBarShadingMarkersAndItems()
        Ui.Run(Sub()
                   Dim errors As New List(Of Exception)
                   ' The date is set before the form is shown; the title must still show it.
                   Dim day As New Date(2026, 12, 16)
                   Dim dv As DayView = Ui.ShowDayView(errors, beforeShow:=Sub(d) d.DayViewDate = day)
                   dv.AddItem(day.AddHours(9), day.AddHours(10), day, "Timed", "Lime")
                   dv.AddItem(day, day, day, "All day", "Magenta", addIsAllDayApp:=True)
                   ' With the default 15-minute tick, 8:00 is the 32nd quarter hour (8 × 4), which
                   ' is the ScrollValue asserted below.
                   dv.ScrollValueHour(8)
                   dv.Refresh()
                   Ui.Pump(300)

                   ' The title is the day number and the weekday, joined by three spaces; 16
                   ' December 2026 is a Wednesday.
                   Assert.Equal("16   Wednesday", dv.lblTitle.Text)
                   Assert.True(dv.panTitle.Visible)
                   Assert.True(dv.lblTitle.Visible)
                   Assert.True(dv.VScrollBar1.Visible)
                   Assert.True(dv.VScrollBar1.Maximum > 0)
                   Assert.Equal(32, dv.ScrollValue)
                   ' The thresholds only require that each colour shows up in a real area: the
                   ' lime timed item, the work-day and lunch shading, and the time bar, plus a
                   ' smaller count for the marker ticks.
                   Assert.True(Ui.CountPixels(dv.DayViewPanel1, Color.Lime) > 1000)
                   Assert.True(Ui.CountPixels(dv.DayViewPanel1, dv.WorkDayColor) > 1000)
                   Assert.True(Ui.CountPixels(dv.DayViewPanel1, dv.LunchBreakColor) > 1000)
                   Assert.True(Ui.CountPixels(dv.DayViewPanel1, dv.MarkersTickColor) > 100)
                   Assert.True(Ui.CountPixels(dv.DayViewPanel1, dv.TimeBarBackColor) > 1000)
                   ' The all-day item is drawn in the second panel, not in the timed area.
                   Assert.True(Ui.CountPixels(dv.DayViewPanel2, Color.Magenta) > 1000)
                   Assert.Empty(errors)
               End Sub)
    End Sub

    <Fact>
    Public Sub EachThemeSwitchesToOutlook2007AndBack()
        Ui.Run(Sub()
                   Dim errors As New List(Of Exception)
                   Dim dv As DayView = Ui.ShowDayView(errors)
                   dv.AddItem(Date.Today.AddHours(1), Date.Today.AddHours(2), Date.Today, "Item")
                   ' All four theme properties are switched, so every part of the view uses the
                   ' Outlook2007 colours checked below.
                   dv.AppTheme = dvTheme.Outlook2007
                   dv.ControlTheme = dvTheme.Outlook2007
                   dv.TitleTheme = dvTheme.Outlook2007
                   dv.TimebarTheme = dvTheme.Outlook2007
                   Ui.Pump(200)
                   Assert.Equal(Color.FromArgb(197, 215, 241), dv.AppDefaultBackColor2)
                   Assert.Equal(Color.FromArgb(230, 237, 247), dv.BackColor)
                   Assert.Equal(Color.FromArgb(21, 66, 139), dv.TitleBarForeColor)
                   ' Under this theme the marker tick is expected to become 30 minutes.
                   Assert.Equal(MarkerTimeSnapSize.ap30Minutes, dv.MarkersTick)
                   Assert.True(Ui.CountPixels(dv.DayViewPanel1, dv.TimeBarBackColor) > 1000)
                   Assert.True(Ui.CountPixels(dv.DayViewPanel1, dv.MarkersHourColor) > 100)

                   ' Setting every theme back to None must not raise errors.
                   dv.AppTheme = dvTheme.None
                   dv.ControlTheme = dvTheme.None
                   dv.TitleTheme = dvTheme.None
                   dv.TimebarTheme = dvTheme.None
                   Ui.Pump(200)
                   Assert.Equal(dvTheme.None, dv.TitleTheme)
                   Assert.Empty(errors)
               End Sub)
    End Sub

    <Fact>
    Public Sub ScrollRangeFollowsEveryLayoutChangeWithoutErrors()
        Ui.Run(Sub()
                   Dim errors As New List(Of Exception)
                   Dim dv As DayView = Ui.ShowDayView(errors)
                   ' ScrollValue is set high first, so the later layout changes have to bring it
                   ' back into the new range.
                   dv.ScrollValue = 60
                   dv.DayViewDate = Date.Today.AddDays(1)
                   dv.HourHeight = 60
                   ' Five visible hours fit, so the scroll range collapses to nothing.
                   dv.VisibleHoursMin = 8
                   dv.VisibleHoursMax = 12
                   dv.Refresh()
                   ' Four hours at 60 pixels each leave no scroll range, and the earlier
                   ' ScrollValue of 60 is clamped to 0.
                   Assert.Equal(0, dv.VScrollBar1.Maximum)
                   Assert.Equal(0, dv.ScrollValue)
                   dv.VisibleHoursMin = 0
                   dv.VisibleHoursMax = 23
                   ' A full day in a 300-pixel-high client area no longer fits, so a scroll range
                   ' has to reappear.
                   dv.FindForm().ClientSize = New Size(450, 300)
                   ' Hiding and showing the scroll bar again must rebuild it without errors.
                   dv.ScrollBarVisible = False
                   dv.ScrollBarVisible = True
                   dv.Refresh()
                   Ui.Pump(200)
                   Assert.True(dv.VScrollBar1.Maximum > 0)
                   ' Setting the maximum itself is kept, not clamped below it.
                   dv.ScrollValue = dv.VScrollBar1.Maximum
                   Assert.Equal(dv.VScrollBar1.Maximum, dv.VScrollBar1.Value)
                   Assert.Empty(errors)
               End Sub)
    End Sub

End Class
