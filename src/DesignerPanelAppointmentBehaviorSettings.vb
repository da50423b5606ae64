''' <summary>
''' Presents ten boolean behaviour settings of a DayView as checkboxes and keeps them in step with
''' it. LoadProperties records the target DayView and copies each property into its checkbox. After
''' that, every CheckedChanged handler writes its checkbox's new state straight back to the same
''' property on that DayView. LoadProperties must run before any checkbox is toggled, since the
''' handlers use the stored DayView.
''' </summary>
Friend Class DesignerPanelAppointmentBehaviorSettings
    ''' <summary>
    ''' DayView that every handler writes to; it is Nothing until LoadProperties assigns it.
    ''' </summary>
    Dim _ObjDayView As DayView

    Friend Sub LoadProperties(ByVal objDayView As DayView)
        ' Assigned before any checkbox is set: changing Checked raises CheckedChanged, and that
        ' handler dereferences this field. Such echoed writes only store back the value just read.
        _ObjDayView = objDayView

        chkAllowDrag.Checked = objDayView.AllowDrag
        chkCtlAllowDrop.Checked = objDayView.CtlAllowDrop
        chkAllowItemDrag.Checked = objDayView.AllowItemDrag
        chkAllowItemStretch.Checked = objDayView.AllowItemStretch

        ' The six Stop settings load the same way as the four Allow settings above, one checkbox
        ' per DayView property.
        chkStopAdditemOverlap.Checked = objDayView.StopAdditemOverlap
        chkStopAdditemWorkDay.Checked = objDayView.StopAdditemWorkDay
        chkStopDragStretchOverlap.Checked = objDayView.StopDragStretchOverlap
        chkStopDragStretchWorkDay.Checked = objDayView.StopDragStretchWorkDay
        chkStopItemOverlap.Checked = objDayView.StopItemOverlap
        chkStopItemWorkDay.Checked = objDayView.StopItemWorkDay

    End Sub

    Private Sub chkAllowDrag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllowDrag.CheckedChanged
        ' Applied to the DayView immediately, with no validation or batching. The other nine
        ' handlers below follow this same pattern.
        _ObjDayView.AllowDrag = chkAllowDrag.Checked
    End Sub

    Private Sub chkCtlAllowDrop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCtlAllowDrop.CheckedChanged
        _ObjDayView.CtlAllowDrop = chkCtlAllowDrop.Checked
    End Sub

    Private Sub chkAllowItemDrag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllowItemDrag.CheckedChanged
        _ObjDayView.AllowItemDrag = chkAllowItemDrag.Checked
    End Sub

    Private Sub chkAllowItemStretch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllowItemStretch.CheckedChanged
        _ObjDayView.AllowItemStretch = chkAllowItemStretch.Checked
    End Sub

    Private Sub chkStopAdditemOverlap_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStopAdditemOverlap.CheckedChanged
        _ObjDayView.StopAdditemOverlap = chkStopAdditemOverlap.Checked
    End Sub

    Private Sub chkStopAdditemWorkDay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStopAdditemWorkDay.CheckedChanged
        _ObjDayView.StopAdditemWorkDay = chkStopAdditemWorkDay.Checked
    End Sub

    Private Sub chkStopDragStretchOverlap_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStopDragStretchOverlap.CheckedChanged
        _ObjDayView.StopDragStretchOverlap = chkStopDragStretchOverlap.Checked
    End Sub

    Private Sub chkStopDragStretchWorkDay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStopDragStretchWorkDay.CheckedChanged
        _ObjDayView.StopDragStretchWorkDay = chkStopDragStretchWorkDay.Checked
    End Sub

    Private Sub chkStopItemOverlap_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStopItemOverlap.CheckedChanged
        _ObjDayView.StopItemOverlap = chkStopItemOverlap.Checked
    End Sub

    Private Sub chkStopItemWorkDay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStopItemWorkDay.CheckedChanged
        ' Last of the ten one-to-one mappings; a new setting needs a line in LoadProperties and a
        ' handler like this one.
        _ObjDayView.StopItemWorkDay = chkStopItemWorkDay.Checked
    End Sub

End Class
