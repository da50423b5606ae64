''' <summary>
''' Mirrors a DayView's marker settings on a designer page and writes edits straight back to it, so
''' changes show live. LoadProperties must run first: it keeps the DayView in the shared field and
''' copies its visibility, two colours and tick size into a checkbox, two swatches and a combo.
''' After that, each control's change handler pushes its own value to the same DayView. Tick size
''' and combo index are converted both ways by two matching Select Case tables covering indexes 0 to
''' 5.
''' </summary>
Friend Class DesignerPanelDayViewMarkersSettings
    ''' <summary>
    ''' Shared by every handler. It is Nothing until LoadProperties runs.
    ''' </summary>
    Private _ObjDayView As DayView

    Friend Sub LoadProperties(ByVal objDayView As DayView)
        ' Stored first, because setting each control raises its handler, which writes through
        ' this field.
        _ObjDayView = objDayView

        chkMarkersVisible.Checked = objDayView.MarkersVisible
        pbMarkersTickColor.BackColor = objDayView.MarkersTickColor
        pbMarkersHourColor.BackColor = objDayView.MarkersHourColor

        ' Combo item order must match this mapping and the one in cbMarkersTick_SelectedIndexChanged.
        Select Case objDayView.MarkersTick
            ' A MarkersTick outside these six cases leaves SelectedIndex unchanged, for example -1
            ' on a combo that has never had a selection.
            Case MarkerTimeSnapSize.ap1Minute
                cbMarkersTick.SelectedIndex = 0
            Case MarkerTimeSnapSize.ap5Minutes
                cbMarkersTick.SelectedIndex = 1
            Case MarkerTimeSnapSize.ap10Minutes
                cbMarkersTick.SelectedIndex = 2
            Case MarkerTimeSnapSize.ap15Minutes
                cbMarkersTick.SelectedIndex = 3
            Case MarkerTimeSnapSize.ap30Minutes
                cbMarkersTick.SelectedIndex = 4
            Case MarkerTimeSnapSize.ap60Minutes
                cbMarkersTick.SelectedIndex = 5
        End Select
    End Sub

    Private Sub chkMarkersVisible_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMarkersVisible.CheckedChanged
        _ObjDayView.MarkersVisible = chkMarkersVisible.Checked
    End Sub

    ''' <summary>
    ''' One handler for both swatches. It picks the property by the swatch's Name, as the sibling
    ''' pages with several swatches do.
    ''' </summary>
    Private Sub pbMarkersTickColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbMarkersTickColor.Click, pbMarkersHourColor.Click
        ' sender is typed Object, so BackColor is read by late binding. The dialog opens on the
        ' swatch's current colour.
        ColorDialog1.Color = sender.BackColor
        ' On Cancel neither the swatch nor the DayView changes.
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Implicit narrowing from Object. A sender that is not a PictureBox would throw here.
            Dim pb As PictureBox = sender
            pb.BackColor = ColorDialog1.Color
            ' A swatch whose Name matches neither case changes colour on screen only.
            Select Case pb.Name
                Case "pbMarkersTickColor"
                    _ObjDayView.MarkersTickColor = pb.BackColor
                Case "pbMarkersHourColor"
                    _ObjDayView.MarkersHourColor = pb.BackColor
            End Select
        End If
    End Sub

    Private Sub cbMarkersTick_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbMarkersTick.SelectedIndexChanged
        ' Index -1 or anything above 5 matches no case, so MarkersTick keeps its value. For
        ' example, index 4 gives ap30Minutes.
        Select Case cbMarkersTick.SelectedIndex
            Case 0
                _ObjDayView.MarkersTick = MarkerTimeSnapSize.ap1Minute
            Case 1
                _ObjDayView.MarkersTick = MarkerTimeSnapSize.ap5Minutes
            Case 2
                _ObjDayView.MarkersTick = MarkerTimeSnapSize.ap10Minutes
            Case 3
                _ObjDayView.MarkersTick = MarkerTimeSnapSize.ap15Minutes
            Case 4
                _ObjDayView.MarkersTick = MarkerTimeSnapSize.ap30Minutes
            Case 5
                _ObjDayView.MarkersTick = MarkerTimeSnapSize.ap60Minutes
        End Select
    End Sub
End Class
