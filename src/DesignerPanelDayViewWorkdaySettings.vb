' Designer panel that edits a DayView's workday settings: visibility, color, and start and end
' times as hour and minute spinners. LoadProperties binds the panel to one DayView and fills the
' controls from it. After that, each control event writes its change straight back to that
' DayView. Each time handler changes one of the two times, then reloads the other time's spinners
' from the DayView.
Friend Partial Class DesignerPanelDayViewWorkdaySettings
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The DayView being edited; set by LoadProperties and needed by every event handler below.
    ''' </summary>
    Private _ObjDayView As DayView

    Friend Sub LoadProperties(ByVal objDayView As DayView)
        ' Assigned before the controls are filled, because setting a control's value can raise its
        ' change handler, which writes through this field.
        Me._ObjDayView = objDayView

        Me.chkWorkDayVisible.Checked = objDayView.WorkDayVisible
        Me.pbWorkDayColor.BackColor = objDayView.WorkDayColor
        Me.nudWorkdayStartDateTimeHour.Value = objDayView.WorkDayStartDateTime.Hour
        Me.nudWorkdayStartDateTimeMinute.Value = objDayView.WorkDayStartDateTime.Minute
        Me.nudWorkdayEndDateTimeHour.Value = objDayView.WorkDayEndDateTime.Hour
        Me.nudWorkdayEndDateTimeMinute.Value = objDayView.WorkDayEndDateTime.Minute
    End Sub

    Private Sub chkWorkDayVisible_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWorkDayVisible.CheckedChanged
        Me._ObjDayView.WorkDayVisible = Me.chkWorkDayVisible.Checked
    End Sub

    Private Sub pbWorkDayColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbWorkDayColor.Click
        ' The dialog opens on the box's current color; only an OK result changes the box and the
        ' DayView.
        Me.ColorDialog1.Color = sender.BackColor
        If Me.ColorDialog1.ShowDialog = DialogResult.OK Then
            Dim pb As PictureBox = CType(sender, PictureBox)
            pb.BackColor = Me.ColorDialog1.Color
            Me._ObjDayView.WorkDayColor = Me.ColorDialog1.Color
        End If
    End Sub

    Private Sub nudWorkdayStartDateTimeHour_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudWorkdayStartDateTimeHour.ValueChanged
        ' Shifts the start by the hour difference, keeping date and minutes: start 08:30 with the
        ' spinner set to 9 gives AddHours(1), so 09:30.
        Me._ObjDayView.WorkDayStartDateTime = Me._ObjDayView.WorkDayStartDateTime.AddHours(Me.nudWorkdayStartDateTimeHour.Value - Me._ObjDayView.WorkDayStartDateTime.Hour)
        ' Refreshes the end spinners from whatever end time the DayView holds after the start is
        ' set.
        Me.nudWorkdayEndDateTimeHour.Value = Me._ObjDayView.WorkDayEndDateTime.Hour
        Me.nudWorkdayEndDateTimeMinute.Value = Me._ObjDayView.WorkDayEndDateTime.Minute
    End Sub

    Private Sub nudWorkdayStartDateTimeMinute_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudWorkdayStartDateTimeMinute.ValueChanged
        Me._ObjDayView.WorkDayStartDateTime = Me._ObjDayView.WorkDayStartDateTime.AddMinutes(Me.nudWorkdayStartDateTimeMinute.Value - Me._ObjDayView.WorkDayStartDateTime.Minute)
        Me.nudWorkdayEndDateTimeHour.Value = Me._ObjDayView.WorkDayEndDateTime.Hour
        Me.nudWorkdayEndDateTimeMinute.Value = Me._ObjDayView.WorkDayEndDateTime.Minute
    End Sub

    Private Sub nudWorkdayEndDateTimeHour_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudWorkdayEndDateTimeHour.ValueChanged
        ' Mirror of the start handlers: adjusts only the end time, then refreshes the start
        ' spinners from the DayView.
        Me._ObjDayView.WorkDayEndDateTime = Me._ObjDayView.WorkDayEndDateTime.AddHours(Me.nudWorkdayEndDateTimeHour.Value - Me._ObjDayView.WorkDayEndDateTime.Hour)
        Me.nudWorkdayStartDateTimeHour.Value = Me._ObjDayView.WorkDayStartDateTime.Hour
        Me.nudWorkdayStartDateTimeMinute.Value = Me._ObjDayView.WorkDayStartDateTime.Minute
    End Sub

    Private Sub nudWorkdayEndDateTimeMinute_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudWorkdayEndDateTimeMinute.ValueChanged
        Me._ObjDayView.WorkDayEndDateTime = Me._ObjDayView.WorkDayEndDateTime.AddMinutes(Me.nudWorkdayEndDateTimeMinute.Value - Me._ObjDayView.WorkDayEndDateTime.Minute)
        Me.nudWorkdayStartDateTimeHour.Value = Me._ObjDayView.WorkDayStartDateTime.Hour
        Me.nudWorkdayStartDateTimeMinute.Value = Me._ObjDayView.WorkDayStartDateTime.Minute
    End Sub
End Class
