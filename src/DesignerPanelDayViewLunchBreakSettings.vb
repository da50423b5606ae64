''' <summary>
''' Mirrors a DayView's lunch-break visibility, colour, start time and end time into the panel's
''' controls, and writes each control edit straight back to that DayView. LoadProperties must run
''' first, because it stores the DayView that every handler reads and writes. Each time edit shifts
''' the existing DateTime by the difference between the new spinner value and its current hour or
''' minute, so the date and the other component are kept. After the start or end changes, the
''' handler reloads the opposite pair of spinners from the DayView, so they show whatever it now
''' holds.
''' </summary>
Friend Class DesignerPanelDayViewLunchBreakSettings
    Private _ObjDayView As DayView 'main DayView

    Friend Sub LoadProperties(ByVal objDayView As DayView)
        ' Assigned before any control is set, because setting a control to a new value raises its
        ' change handler, and those handlers read this field.
        _ObjDayView = objDayView

        chkLunchBreakVisible.Checked = objDayView.LunchBreakVisible

        pbLunchBreakColor.BackColor = objDayView.LunchBreakColor

        nudLunchBreakStartDateTimeHour.Value = objDayView.LunchBreakStartDateTime.Hour
        nudLunchBreakStartDateTimeMinute.Value = objDayView.LunchBreakStartDateTime.Minute

        nudLunchBreakEndDateTimeHour.Value = objDayView.LunchBreakEndDateTime.Hour
        nudLunchBreakEndDateTimeMinute.Value = objDayView.LunchBreakEndDateTime.Minute

    End Sub

    Private Sub chkLunchBreakVisible_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLunchBreakVisible.CheckedChanged
        _ObjDayView.LunchBreakVisible = chkLunchBreakVisible.Checked
    End Sub

    Private Sub pbLunchBreakColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbLunchBreakColor.Click
        ' The dialog opens on the swatch's current colour.
        ColorDialog1.Color = sender.BackColor

        ' Only OK applies the colour. Cancel leaves both the swatch and the DayView unchanged.
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Dim pb As PictureBox = sender
            pb.BackColor = ColorDialog1.Color

            _ObjDayView.LunchBreakColor = ColorDialog1.Color

        End If
    End Sub

    Private Sub nudLunchBreakStartDateTimeHour_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLunchBreakStartDateTimeHour.ValueChanged
        ' Example: the start is 12:30 and the spinner moves to 13. AddHours(13 - 12) gives 13:30,
        ' with the minutes and date unchanged.
        _ObjDayView.LunchBreakStartDateTime = _ObjDayView.LunchBreakStartDateTime.AddHours(nudLunchBreakStartDateTimeHour.Value - _ObjDayView.LunchBreakStartDateTime.Hour)

        nudLunchBreakEndDateTimeHour.Value = _ObjDayView.LunchBreakEndDateTime.Hour

        nudLunchBreakEndDateTimeMinute.Value = _ObjDayView.LunchBreakEndDateTime.Minute
    End Sub

    Private Sub nudLunchBreakStartDateTimeMinute_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLunchBreakStartDateTimeMinute.ValueChanged
        ' Example: the start is 12:30 and the spinner moves to 45. AddMinutes(45 - 30) gives
        ' 12:45.
        _ObjDayView.LunchBreakStartDateTime = _ObjDayView.LunchBreakStartDateTime.AddMinutes(nudLunchBreakStartDateTimeMinute.Value - _ObjDayView.LunchBreakStartDateTime.Minute)

        nudLunchBreakEndDateTimeHour.Value = _ObjDayView.LunchBreakEndDateTime.Hour

        nudLunchBreakEndDateTimeMinute.Value = _ObjDayView.LunchBreakEndDateTime.Minute
    End Sub

    Private Sub nudLunchBreakEndDateTimeHour_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLunchBreakEndDateTimeHour.ValueChanged
        ' Same delta approach as the start hour: the end is shifted by the new hour minus its
        ' current hour.
        _ObjDayView.LunchBreakEndDateTime = _ObjDayView.LunchBreakEndDateTime.AddHours(nudLunchBreakEndDateTimeHour.Value - _ObjDayView.LunchBreakEndDateTime.Hour)

        nudLunchBreakStartDateTimeHour.Value = _ObjDayView.LunchBreakStartDateTime.Hour

        nudLunchBreakStartDateTimeMinute.Value = _ObjDayView.LunchBreakStartDateTime.Minute
    End Sub

    Private Sub nudLunchBreakEndDateTimeMinute_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudLunchBreakEndDateTimeMinute.ValueChanged
        ' Same delta approach for the end minutes.
        _ObjDayView.LunchBreakEndDateTime = _ObjDayView.LunchBreakEndDateTime.AddMinutes(nudLunchBreakEndDateTimeMinute.Value - _ObjDayView.LunchBreakEndDateTime.Minute)

        nudLunchBreakStartDateTimeHour.Value = _ObjDayView.LunchBreakStartDateTime.Hour

        nudLunchBreakStartDateTimeMinute.Value = _ObjDayView.LunchBreakStartDateTime.Minute
    End Sub
End Class
