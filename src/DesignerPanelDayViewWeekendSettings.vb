''' <summary>
''' Edits a DayView's weekend-day settings: LoadProperties stores the control and shows its values,
''' then each checkbox change or confirmed color pick writes straight back to that DayView.
''' </summary>
Class DesignerPanelDayViewWeekendSettings
    Dim _ObjDayView As DayView

    Friend Sub LoadProperties(ByVal objDayView As DayView)
        ' Assigned before the checkbox is set, because changing Checked raises CheckedChanged,
        ' whose handler writes through this field.
        _ObjDayView = objDayView

        chkWeekendDayVisible.Checked = objDayView.WeekendDayVisible
        pbWeekendDayColor.BackColor = objDayView.WeekendDayColor
    End Sub

    Private Sub chkWeekendDayVisible_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkWeekendDayVisible.CheckedChanged
        _ObjDayView.WeekendDayVisible = chkWeekendDayVisible.Checked
    End Sub

    Private Sub pbWeekendDayColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbWeekendDayColor.Click
        ColorDialog1.Color = sender.BackColor

        ' Cancelling leaves both the swatch and the DayView unchanged.
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim pb As PictureBox = sender
            pb.BackColor = ColorDialog1.Color
            _ObjDayView.WeekendDayColor = pb.BackColor
        End If
    End Sub

End Class
