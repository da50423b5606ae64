''' <summary>
''' A designer panel that shows and edits the appointment appearance settings of a DayView.
''' LoadProperties must run first: it stores the DayView and copies its colors, flags and font
''' descriptions into the panel's controls. After that, each control's event handler writes the
''' user's change straight back to the stored DayView, so edits take effect at once with no separate
''' save step. Color swatches are picture boxes whose BackColor holds the value, even for foreground
''' colors. Fonts are picked through one shared font dialog and shown as text from
''' Utils.GetFontInfo.
''' </summary>
Friend Class DesignerPanelAppointmentAppearanceSettings

    ''' <summary>
    ''' This is the target of every edit. It stays Nothing until LoadProperties runs, so every
    ''' handler below relies on that call having happened first.
    ''' </summary>
    Private _ObjDayView As DayView
    Friend Sub LoadProperties(ByVal objDayView As DayView)

        ' The DayView is stored before the checkboxes are set. Giving Checked a new value raises
        ' CheckedChanged, and those handlers write to this field.
        _ObjDayView = objDayView

        With objDayView
            pbAppDefaultBackColor.BackColor = .AppDefaultBackColor
            pbAppDefaultBackColor2.BackColor = .AppDefaultBackColor2

            pbAppDefaultForeColor.BackColor = .AppDefaultForeColor
            pbAppDefaultTitleBackColor.BackColor = .AppDefaultTitleBackColor

            pbAppDefaultTitleForeColor.BackColor = .AppDefaultTitleForeColor
            pbAppDefaultDraggingBackColor.BackColor = .AppDefaultDraggingBackColor

            chkIconsVisible.Checked = .IconsVisible
            tbItemFont.Text = Utils.GetFontInfo(.ItemFont)
            tbItemTitleFont.Text = Utils.GetFontInfo(.ItemTitleFont)

            pbAppAllDayBackColor.BackColor = .AppDefaultAllDayBackColor
            pbAppAllDayBackColor2.BackColor = .AppDefaultAllDayBackColor2
            pbAppAllDayForeColor.BackColor = .AppDefaultAllDayForeColor

            chkTooltipEnabled.Checked = .ToolTipEnabled
        End With
    End Sub

    ''' <summary>
    ''' One handler serves every swatch. The dialog opens on the swatch's current color, and Cancel
    ''' leaves both the swatch and the DayView unchanged. On OK, the swatch is recolored and its
    ''' control Name selects which DayView property receives the color, so renaming a swatch would
    ''' quietly stop its edits from being saved.
    ''' </summary>
    Private Sub pbAppDefaultBackColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbAppAllDayForeColor.Click, pbAppAllDayBackColor.Click, pbAppAllDayBackColor2.Click, pbAppDefaultForeColor.Click, pbAppDefaultBackColor2.Click, pbAppDefaultDraggingBackColor.Click, pbAppDefaultTitleForeColor.Click, pbAppDefaultTitleBackColor.Click, pbAppDefaultBackColor.Click
        Dim pb As PictureBox

        ColorDialog1.Color = sender.BackColor
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            pb = CType(sender, PictureBox)
            pb.BackColor = ColorDialog1.Color
            Select Case pb.Name
                Case "pbAppDefaultBackColor"
                    _ObjDayView.AppDefaultBackColor = pb.BackColor
                Case "pbAppDefaultBackColor2"
                    _ObjDayView.AppDefaultBackColor2 = pb.BackColor
                Case "pbAppDefaultSelectedBackColor"
                    _ObjDayView.AppDefaultSelectedBackColor = pb.BackColor
                Case "pbAppDefaultSelectedBackColor2"
                    _ObjDayView.AppDefaultSelectedBackColor2 = pb.BackColor
                Case "pbAppDefaultForeColor"
                    _ObjDayView.AppDefaultForeColor = pb.BackColor
                Case "pbAppDefaultTitleBackColor"
                    _ObjDayView.AppDefaultTitleBackColor = pb.BackColor
                Case "pbAppDefaultTitleForeColor"
                    _ObjDayView.AppDefaultTitleForeColor = pb.BackColor
                Case "pbAppDefaultDraggingBackColor"
                    _ObjDayView.AppDefaultDraggingBackColor = pb.BackColor
                Case "pbAppAllDayBackColor"
                    _ObjDayView.AppDefaultAllDayBackColor = pb.BackColor
                Case "pbAppAllDayBackColor2"
                    _ObjDayView.AppDefaultAllDayBackColor2 = pb.BackColor
                Case "pbAppAllDayForeColor"
                    _ObjDayView.AppDefaultAllDayForeColor = pb.BackColor

            End Select
        End If
    End Sub

    Private Sub chkIconsVisible_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIconsVisible.CheckedChanged
        _ObjDayView.IconsVisible = chkIconsVisible.Checked
    End Sub

    ''' <summary>
    ''' Both buttons share this handler, and the button's Tag string selects the font. The dialog
    ''' starts from the DayView's current font, so Cancel keeps it. On OK, the text box is refreshed
    ''' from the property just set.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click, Button1.Click
        Dim objButton As Button = CType(sender, Button)
        Select Case objButton.Tag
            Case "tbItemFont"
                FontDialog1.Font = _ObjDayView.ItemFont
            Case "tbItemTitleFont"
                FontDialog1.Font = _ObjDayView.ItemTitleFont
        End Select
        If FontDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Select Case objButton.Tag
                Case "tbItemFont"
                    _ObjDayView.ItemFont = FontDialog1.Font
                    tbItemFont.Text = Utils.GetFontInfo(_ObjDayView.ItemFont)
                Case "tbItemTitleFont"
                    _ObjDayView.ItemTitleFont = FontDialog1.Font
                    tbItemTitleFont.Text = Utils.GetFontInfo(_ObjDayView.ItemTitleFont)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The checkbox state is written to the DayView immediately on each toggle.
    ''' </summary>
    Private Sub chkTooltipEnabled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTooltipEnabled.CheckedChanged
        _ObjDayView.ToolTipEnabled = chkTooltipEnabled.Checked
    End Sub
End Class
