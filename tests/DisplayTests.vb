Public Class DisplayTests

    <Fact>
    Public Sub ShownDayViewDrawsTitleTimeBarShadingMarkersAndItems()
        Ui.Run(Sub()
                   Dim errors As New List(Of Exception)
                   Dim dv As DayView = Ui.ShowDayView(errors)
                   dv.AddItem(Date.Today.AddHours(9), Date.Today.AddHours(10), Date.Today, "Timed", "Lime")
                   dv.AddItem(Date.Today, Date.Today, Date.Today, "All day", "Magenta", addIsAllDayApp:=True)
                   dv.ScrollValueHour(8)
                   dv.Refresh()
                   Ui.Pump(300)

                   Assert.Equal(Date.Today.Day & "   " & Date.Today.DayOfWeek.ToString, dv.lblTitle.Text)
                   Assert.True(dv.panTitle.Visible)
                   Assert.True(dv.VScrollBar1.Visible)
                   Assert.True(dv.VScrollBar1.Maximum > 0)
                   Assert.Equal(32, dv.ScrollValue)
                   Assert.True(Ui.CountPixels(dv.DayViewPanel1, Color.Lime) > 1000)
                   Assert.True(Ui.CountPixels(dv.DayViewPanel1, dv.WorkDayColor) > 1000)
                   Assert.True(Ui.CountPixels(dv.DayViewPanel1, dv.LunchBreakColor) > 1000)
                   Assert.True(Ui.CountPixels(dv.DayViewPanel1, dv.MarkersTickColor) > 100)
                   Assert.True(Ui.CountPixels(dv.DayViewPanel1, dv.TimeBarBackColor) > 1000)
                   Assert.True(Ui.CountPixels(dv.DayViewPanel2, Color.Magenta) > 1000)
                   Assert.Empty(errors)
               End Sub)
    End Sub

End Class
