''' <summary>
''' Lets a designer edit the title bar settings of a DayView. LoadProperties copies the view's
''' title, appearance, border style, font, visibility and colors into the panel's controls and keeps
''' the view in _ObjDayView. Each control's event handler then writes its new value straight back to
''' that same view, so edits take effect at once with no separate apply step. LoadProperties must
''' run before any handler fires, because every handler reads _ObjDayView.
''' </summary>
Friend Class DesignerPanelDayViewTitleSettings


    Private _ObjDayView As DayView

    Friend Sub LoadProperties(ByVal objDayView As DayView)
        ' Stored first because setting the combo boxes and checkbox below raises their changed
        ' events, whose handlers write back through this field; those write-backs assign the
        ' values just read.
        _ObjDayView = objDayView
        tbDayViewTitle.Text = objDayView.DayViewTitle
        ' Only Flat and ThreeD map to list positions; any other value leaves the current selection
        ' as it was, and the same holds for the border style below.
        Select Case objDayView.TitleAppearance
            Case dvTitleAppearance.Flat
                cbTitleAppearance.SelectedIndex = 0
            Case dvTitleAppearance.ThreeD
                cbTitleAppearance.SelectedIndex = 1
        End Select
        pbTitleBarForeColor.BackColor = objDayView.TitleBarForeColor
        Select Case objDayView.TitleBarBorderStyle
            Case dvTitleBorderStyle.None
                cbTitleBorderStyle.SelectedIndex = 0
            Case dvTitleBorderStyle.FixedSingle
                cbTitleBorderStyle.SelectedIndex = 1
        End Select

        tbTitleBarFont.Text = Utils.GetFontInfo(objDayView.TitleBarFont)
        chkTitleVisible.Checked = objDayView.TitleBarVisible

        ' Title bar colors are read as a pair at indexes 0 and 1, so each array needs at least two
        ' entries.
        pbTitleDefaultColors1.BackColor = objDayView.TitleBarDefaultColors(0)
        pbTitleDefaultColors2.BackColor = objDayView.TitleBarDefaultColors(1)

        pbTitleTodayColors1.BackColor = objDayView.TitleBarTodayColors(0)
        pbTitleTodayColors2.BackColor = objDayView.TitleBarTodayColors(1)
    End Sub

    Private Sub chkTitleVisible_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTitleVisible.CheckedChanged
        _ObjDayView.TitleBarVisible = chkTitleVisible.Checked
    End Sub

    Private Sub cbTitleAppearance_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTitleAppearance.SelectedIndexChanged
        Select Case cbTitleAppearance.SelectedIndex
            Case 0
                _ObjDayView.TitleAppearance = dvTitleAppearance.Flat
            Case 1
                _ObjDayView.TitleAppearance = dvTitleAppearance.ThreeD
        End Select
    End Sub

    Private Sub cbTitleBorderStyle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTitleBorderStyle.SelectedIndexChanged
        Select Case cbTitleBorderStyle.SelectedIndex
            Case 0
                _ObjDayView.TitleBarBorderStyle = dvTitleBorderStyle.None
            Case 1
                _ObjDayView.TitleBarBorderStyle = dvTitleBorderStyle.FixedSingle
        End Select
    End Sub

    Private Sub pbTitleBarForeColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbTitleBarForeColor.Click, pbTitleDefaultColors2.Click, pbTitleDefaultColors1.Click, pbTitleTodayColors1.Click, pbTitleTodayColors2.Click
        ' One handler serves all five color boxes and reads BackColor from the sender through late
        ' binding.
        ColorDialog1.Color = sender.BackColor
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim pb As PictureBox = CType(sender, PictureBox)
            pb.BackColor = ColorDialog1.Color

            ' The box's Name picks the property. For the paired colors a new two-element array
            ' replaces the old one and copies the untouched entry: picking box 2 of the default
            ' colors keeps entry 0 and sets entry 1.
            Select Case pb.Name
                Case "pbTitleBarForeColor"
                    _ObjDayView.TitleBarForeColor = pb.BackColor
                Case "pbTitleDefaultColors1"
                    _ObjDayView.TitleBarDefaultColors = New Color() {pb.BackColor, _ObjDayView.TitleBarDefaultColors(1)}
                Case "pbTitleDefaultColors2"
                    _ObjDayView.TitleBarDefaultColors = New Color() {_ObjDayView.TitleBarDefaultColors(0), pb.BackColor}
                Case "pbTitleTodayColors1"
                    _ObjDayView.TitleBarTodayColors = New Color() {pb.BackColor, _ObjDayView.TitleBarTodayColors(1)}
                Case "pbTitleTodayColors2"
                    _ObjDayView.TitleBarTodayColors = New Color() {_ObjDayView.TitleBarTodayColors(0), pb.BackColor}
            End Select
        End If
    End Sub

    Private Sub tbDayViewTitle_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDayViewTitle.LostFocus
        ' The title is committed only when the text box loses focus, not on each keystroke.
        _ObjDayView.DayViewTitle = tbDayViewTitle.Text
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim btn As Button = CType(sender, Button)
        ' The button's Tag chooses which font to edit; with any other Tag the dialog still opens,
        ' but its result is not applied.
        Select Case btn.Tag
            Case "tbTitleBarFont"
                FontDialog1.Font = _ObjDayView.TitleBarFont
        End Select

        If FontDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Select Case btn.Tag
                Case "tbTitleBarFont"
                    _ObjDayView.TitleBarFont = FontDialog1.Font
                    tbTitleBarFont.Text = Utils.GetFontInfo(_ObjDayView.TitleBarFont)
            End Select
        End If
    End Sub
End Class
