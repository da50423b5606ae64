' Edits a DayView's general settings: LoadProperties copies its values into the controls and keeps
' the object, and each change handler writes the edited value straight back to it.
Partial Friend Class DesignerPanelDayViewGeneral

    Private _ObjDayView As DayView
    Friend Sub LoadProperties(ByVal objDayView As DayView)
        ' Stored before filling the controls, because setting a control value raises its change
        ' handler, which writes to this field.
        _ObjDayView = objDayView

        chkCheckDate.Checked = objDayView.CheckDate
        dtpDayViewDate.Value = objDayView.DayViewDate
        ' NumericUpDown.Value throws when the value lies outside the control's Minimum to Maximum
        ' range.
        nudHourHeight.Value = objDayView.HourHeight
        tbLicenceCode.Text = objDayView.LicenceCode
        tbLicenceName.Text = objDayView.LicenceName
        nudVisibleHoursMin.Value = objDayView.VisibleHoursMin
        nudVisibleHoursMax.Value = objDayView.VisibleHoursMax
    End Sub

    Private Sub chkCheckDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCheckDate.CheckedChanged
        _ObjDayView.CheckDate = chkCheckDate.Checked
    End Sub

    Private Sub dtpDayViewDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDayViewDate.ValueChanged
        _ObjDayView.DayViewDate = dtpDayViewDate.Value
    End Sub

    Private Sub nudHourHeight_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudHourHeight.ValueChanged
        ' CInt rounds half to even, so 2.5 becomes 2 and 3.5 becomes 4.
        _ObjDayView.HourHeight = CInt(nudHourHeight.Value)
    End Sub

    Private Sub nudVisibleHoursMin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudVisibleHoursMin.ValueChanged
        ' CShort uses the same rounding.
        _ObjDayView.VisibleHoursMin = CShort(nudVisibleHoursMin.Value)
    End Sub

    Private Sub nudVisibleHoursMax_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudVisibleHoursMax.ValueChanged
        _ObjDayView.VisibleHoursMax = CShort(nudVisibleHoursMax.Value)
    End Sub
End Class
