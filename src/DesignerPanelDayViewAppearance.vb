''' <summary>
''' Mirrors a DayView's appearance settings into editor controls and writes each edit straight back
''' to that DayView. LoadProperties must run first, because it stores the DayView that every event
''' handler writes to. It then copies the current values into colour boxes, check boxes, a numeric
''' box and two combo boxes. The colour boxes share one click handler that routes by control name.
''' The other controls each have their own change handler, and the combo index maps 0 to None and 1
''' to FixedSingle.
''' </summary>
Friend Class DesignerPanelDayViewAppearance
    Private _ObjDayView As DayView
    Friend Sub LoadProperties(ByVal objDayView As DayView)
        ' The reference is stored before any control is set, because setting Checked, Value or
        ' SelectedIndex below raises the change handlers, and they write through _ObjDayView at
        ' once.
        _ObjDayView = objDayView

        pbCtlBackColor.BackColor = objDayView.BackColor
        pbAllDayAppointmentBackColor.BackColor = objDayView.AllDayBackColor
        chkHighlightVisible.Checked = objDayView.HighlightVisible
        pbHighlightColor.BackColor = objDayView.HighlightColor
        chkScrollBarVisible.Checked = objDayView.ScrollBarVisible

        ' The control's own maximum replaces the designer's 255 first, because Value is checked
        ' against the Maximum in force when it is set.
        nudScrollValue.Maximum = objDayView.ScrollBarMaximum
        ' If ScrollValue lies outside the numeric box's Minimum to Maximum range, this assignment
        ' throws instead of clamping.
        nudScrollValue.Value = objDayView.ScrollValue
        pbShadowColor.BackColor = objDayView.ShadowColor

        ' Only None and FixedSingle are mapped; any other value leaves the combo's selection
        ' unchanged.
        Select Case objDayView.BorderStyle
            Case dvTitleBorderStyle.None
                cbBorderStyle.SelectedIndex = 0
            Case dvTitleBorderStyle.FixedSingle
                cbBorderStyle.SelectedIndex = 1
        End Select

        Select Case objDayView.AllDayBorderStyle
            Case dvTitleBorderStyle.None
                cbAllDayBorderStyle.SelectedIndex = 0
            Case dvTitleBorderStyle.FixedSingle
                cbAllDayBorderStyle.SelectedIndex = 1
        End Select

        pbBorderDefaultColor.BackColor = objDayView.BorderDefaultColor
        pbBorderTodayColor.BackColor = objDayView.BorderTodayColor

        pbAllDayBorderColor.BackColor = objDayView.AllDayBorderColor
        pbAppSelectedBorderColor.BackColor = objDayView.AppSelectedBorderColor
        pbAppDefaultBorderColor.BackColor = objDayView.AppDefaultBorderColor

    End Sub

    ''' <summary>
    ''' The dialog opens on the clicked box's current colour. Cancel leaves both the box and the
    ''' DayView as they were.
    ''' </summary>
    Private Sub pbCtlBackColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbCtlBackColor.Click, pbAllDayAppointmentBackColor.Click, pbShadowColor.Click, pbHighlightColor.Click, pbBorderDefaultColor.Click, pbBorderTodayColor.Click, pbAllDayBorderColor.Click, pbAppSelectedBorderColor.Click, pbAppDefaultBorderColor.Click
        ' sender is typed Object, so reading BackColor here relies on late binding.
        ColorDialog1.Color = sender.BackColor
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            Dim pb As PictureBox = sender
            pb.BackColor = ColorDialog1.Color
            ' Routing is by the control's Name string. A box renamed without updating its Case
            ' string still shows the new colour but never passes it to the DayView.
            Select Case pb.Name
                Case "pbCtlBackColor"
                    _ObjDayView.BackColor = pbCtlBackColor.BackColor
                Case "pbAllDayAppointmentBackColor"
                    _ObjDayView.AllDayBackColor = pbAllDayAppointmentBackColor.BackColor
                Case "pbShadowColor"
                    _ObjDayView.ShadowColor = pbShadowColor.BackColor

                Case "pbHighlightColor"
                    _ObjDayView.HighlightColor = pbHighlightColor.BackColor

                Case "pbBorderDefaultColor"
                    _ObjDayView.BorderDefaultColor = pb.BackColor
                Case "pbBorderTodayColor"
                    _ObjDayView.BorderTodayColor = pb.BackColor
                Case "pbAllDayBorderColor"
                    _ObjDayView.AllDayBorderColor = pb.BackColor
                Case "pbAppSelectedBorderColor"
                    _ObjDayView.AppSelectedBorderColor = pb.BackColor
                Case "pbAppDefaultBorderColor"
                    _ObjDayView.AppDefaultBorderColor = pb.BackColor
            End Select
        End If
    End Sub

    Private Sub chkHighlightVisible_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHighlightVisible.CheckedChanged
        _ObjDayView.HighlightVisible = chkHighlightVisible.Checked
    End Sub

    Private Sub chkScrollBarVisible_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkScrollBarVisible.CheckedChanged
        _ObjDayView.ScrollBarVisible = chkScrollBarVisible.Checked
    End Sub

    Private Sub nudScrollValue_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudScrollValue.ValueChanged
        ' This also fires when LoadProperties sets the value, which writes the same number back.
        _ObjDayView.ScrollValue = nudScrollValue.Value
    End Sub

    Private Sub cbBorderStyle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbBorderStyle.SelectedIndexChanged
        ' With no selection (index -1), neither case matches and the DayView is left unchanged.
        Select Case cbBorderStyle.SelectedIndex
            Case 0
                _ObjDayView.BorderStyle = dvTitleBorderStyle.None
            Case 1
                _ObjDayView.BorderStyle = dvTitleBorderStyle.FixedSingle
        End Select
    End Sub

    Private Sub cbAllDayBorderStyle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbAllDayBorderStyle.SelectedIndexChanged
        Select Case cbAllDayBorderStyle.SelectedIndex
            Case 0
                _ObjDayView.AllDayBorderStyle = dvTitleBorderStyle.None
            Case 1
                _ObjDayView.AllDayBorderStyle = dvTitleBorderStyle.FixedSingle
        End Select
    End Sub
End Class
