''' <summary>
''' Shows a DayView's time-bar settings in a designer page and writes each edit straight back to
''' that DayView. LoadProperties copies the current values into the controls and stores the DayView
''' in _ObjDayView, which every event handler then writes through, so it must run before any handler
''' fires. Check boxes, the width box and the two combo boxes push their value on each change.
''' Colour swatches and font buttons open a shared dialog and push the result only on OK. The image
''' buttons load or clear the time-bar image and dispose the bitmap this page loaded last once the
''' preview and DayView no longer point at it.
''' </summary>
Friend Class DesignerPanelTimebarSettings

    ''' <summary>
    ''' Nothing until LoadProperties runs; each handler below dereferences it.
    ''' </summary>
    Private _ObjDayView As DayView
    ' The last image this page loaded. An image the DayView came with is left alone, because
    ' Cancel can put it back.
    Private _LoadedImage As Bitmap

    Friend Sub LoadProperties(objDayView As DayView)
        ' Stored before any control is set, because setting Checked, Value or SelectedIndex to a
        ' new value raises that control's change handler, which writes through this field and
        ' simply echoes the loaded value back.
        _ObjDayView = objDayView

        'General
        chkTimeBarVisible.Checked = objDayView.TimeBarVisible

        pbTimeBar0030Color.BackColor = objDayView.TimeBar0030Color
        chkTimeBar00LinesVisible.Checked = objDayView.TimeBar00LinesVisible
        chkTimeBar00sVisible.Checked = objDayView.TimeBar00sVisible
        chkTimeBar30LinesVisible.Checked = objDayView.TimeBar30LinesVisible
        chkTimeBar30sVisible.Checked = objDayView.TimeBar30sVisible

        pbTimeBarBackColor.BackColor = objDayView.TimeBarBackColor

        pbTimeBarHourColor.BackColor = objDayView.TimeBarHourColor

        ' NumericUpDown throws if the width lies outside the box's Minimum and Maximum.
        nudTimeBarWidth.Value = objDayView.TimeBarWidth
        tbTimeBarHourFont.Text = Utils.GetFontInfo(objDayView.TimeBarHourFont)
        tbTimeBarMinuteFont.Text = Utils.GetFontInfo(objDayView.TimeBarMinuteFont)
        ' Hour12 maps to index 0 and Hour24 to index 1, the inverse of
        ' cbTimeFormat_SelectedIndexChanged; any other value leaves the selection as it was.
        Select Case objDayView.TimeFormat
            Case dvTimeSystem.Hour12
                cbTimeFormat.SelectedIndex = 0
            Case dvTimeSystem.Hour24
                cbTimeFormat.SelectedIndex = 1
        End Select
        ' With no image, the preview and the clear button keep whatever state they already have.
        If objDayView.TimeBarImage IsNot Nothing Then
            pbTimeBarImage.BackgroundImage = objDayView.TimeBarImage
            btnClearImage.Enabled = True
        End If
        chkTimeBarImageStretch.Checked = objDayView.TimeBarImageStretch

        pbTimeBarBorderColor.BackColor = objDayView.TimeBarBorderColor

        ' None is index 0 and FixedSingle index 1, matching
        ' cbTimeBarBorderStyle_SelectedIndexChanged.
        Select Case objDayView.TimeBarBorderStyle
            Case dvTitleBorderStyle.None
                cbTimeBarBorderStyle.SelectedIndex = 0
            Case dvTitleBorderStyle.FixedSingle
                cbTimeBarBorderStyle.SelectedIndex = 1
        End Select

    End Sub

    Private Sub chkTimeBarVisible_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkTimeBarVisible.CheckedChanged
        ' Each change goes to the DayView at once rather than being held in the page.
        _ObjDayView.TimeBarVisible = chkTimeBarVisible.Checked
    End Sub

    Private Sub chkTimeBar00LinesVisible_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkTimeBar00LinesVisible.CheckedChanged
        _ObjDayView.TimeBar00LinesVisible = chkTimeBar00LinesVisible.Checked
    End Sub

    Private Sub chkTimeBar00sVisible_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkTimeBar00sVisible.CheckedChanged
        _ObjDayView.TimeBar00sVisible = chkTimeBar00sVisible.Checked
    End Sub

    Private Sub chkTimeBar30LinesVisible_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkTimeBar30LinesVisible.CheckedChanged
        _ObjDayView.TimeBar30LinesVisible = chkTimeBar30LinesVisible.Checked
    End Sub

    Private Sub chkTimeBar30sVisible_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkTimeBar30sVisible.CheckedChanged
        _ObjDayView.TimeBar30sVisible = chkTimeBar30sVisible.Checked
    End Sub

    Private Sub chkTimeBarImageStretch_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkTimeBarImageStretch.CheckedChanged
        _ObjDayView.TimeBarImageStretch = chkTimeBarImageStretch.Checked
    End Sub

    ''' <summary>
    ''' Four swatches share this handler, and the picture box's Name picks the DayView property, so
    ''' these strings must match the designer names; an unmatched name only recolours the swatch.
    ''' </summary>
    Private Sub pbTimeBar0030Color_Click(sender As Object, e As System.EventArgs) Handles pbTimeBar0030Color.Click, pbTimeBarBackColor.Click, pbTimeBarHourColor.Click, pbTimeBarBorderColor.Click
        ' sender is late-bound here, so the dialog opens on the swatch's current colour; Cancel
        ' changes nothing.
        ColorDialog1.Color = sender.BackColor
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim pb As PictureBox = sender
            pb.BackColor = ColorDialog1.Color
            Select Case pb.Name
                Case "pbTimeBar0030Color"
                    _ObjDayView.TimeBar0030Color = pb.BackColor
                Case "pbTimeBarBackColor"
                    _ObjDayView.TimeBarBackColor = pb.BackColor
                Case "pbTimeBarHourColor"
                    _ObjDayView.TimeBarHourColor = pb.BackColor
                Case "pbTimeBarBorderColor"
                    _ObjDayView.TimeBarBorderColor = pb.BackColor
            End Select
        End If
    End Sub

    Private Sub nudTimeBarWidth_ValueChanged(sender As Object, e As System.EventArgs) Handles nudTimeBarWidth.ValueChanged
        ' Runs on every change, including one LoadProperties may cause, so spinning the box
        ' resizes the time bar live.
        _ObjDayView.TimeBarWidth = nudTimeBarWidth.Value
    End Sub

    Private Sub cbTimeFormat_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cbTimeFormat.SelectedIndexChanged
        ' Index 0 sets Hour12 and 1 sets Hour24; -1, with nothing selected, changes nothing.
        Select Case cbTimeFormat.SelectedIndex
            Case 0
                _ObjDayView.TimeFormat = dvTimeSystem.Hour12
            Case 1
                _ObjDayView.TimeFormat = dvTimeSystem.Hour24
        End Select
    End Sub

    ''' <summary>
    ''' Both font buttons share this handler, and each button's Tag names the text box it fills. A
    ''' Tag that matches neither case opens the dialog on its previous font and ignores OK.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As System.EventArgs) Handles Button1.Click, Button2.Click
        Dim ObjButton As Button = sender
        Select Case ObjButton.Tag
            Case "tbTimeBarHourFont"
                FontDialog1.Font = _ObjDayView.TimeBarHourFont
            Case "tbTimeBarMinuteFont"
                FontDialog1.Font = _ObjDayView.TimeBarMinuteFont
        End Select
        ' The DayView property is set first, and the text box then describes the font read back
        ' from it.
        If FontDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Select Case ObjButton.Tag
                Case "tbTimeBarHourFont"
                    _ObjDayView.TimeBarHourFont = FontDialog1.Font
                    tbTimeBarHourFont.Text = Utils.GetFontInfo(_ObjDayView.TimeBarHourFont)
                Case "tbTimeBarMinuteFont"
                    _ObjDayView.TimeBarMinuteFont = FontDialog1.Font
                    tbTimeBarMinuteFont.Text = Utils.GetFontInfo(_ObjDayView.TimeBarMinuteFont)
            End Select
        End If
    End Sub

    Private Sub btnLoadImage_Click(sender As Object, e As System.EventArgs) Handles btnLoadImage.Click
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                ' A file that cannot be read as an image raises here, and the catch tells the user
                ' and leaves the preview and control as they were.
                Dim ObjImage As Bitmap = New Bitmap(OpenFileDialog1.FileName)
                If ObjImage IsNot Nothing Then
                    pbTimeBarImage.BackgroundImage = ObjImage
                    _ObjDayView.TimeBarImage = ObjImage
                    btnClearImage.Enabled = True
                    ' The previous bitmap is disposed only after the preview and DayView point at
                    ' the new one, so neither holds a disposed image; loading A then B disposes A
                    ' as B takes its place.
                    If _LoadedImage IsNot Nothing Then _LoadedImage.Dispose()
                    _LoadedImage = ObjImage
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    Private Sub btnClearImage_Click(sender As Object, e As System.EventArgs) Handles btnClearImage.Click
        ' Both references are dropped before _LoadedImage is disposed, the same order as
        ' btnLoadImage_Click.
        pbTimeBarImage.BackgroundImage = Nothing
        _ObjDayView.TimeBarImage = Nothing
        If _LoadedImage IsNot Nothing Then _LoadedImage.Dispose()
        _LoadedImage = Nothing
        ' Clear is offered only while an image is shown; a successful load enables it again.
        btnClearImage.Enabled = False
    End Sub

    Private Sub cbTimeBarBorderStyle_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cbTimeBarBorderStyle.SelectedIndexChanged
        ' Index -1, with nothing selected, falls through and leaves the border style unchanged.
        Select Case cbTimeBarBorderStyle.SelectedIndex
            Case 0
                _ObjDayView.TimeBarBorderStyle = dvTitleBorderStyle.None
            Case 1
                _ObjDayView.TimeBarBorderStyle = dvTitleBorderStyle.FixedSingle

        End Select
    End Sub

End Class
