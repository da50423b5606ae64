' Turns mouse, drag and help input from the two inner panels into events raised on the DayView
' control itself, shifting panel-relative points into control coordinates by adding the source
' panel's Left and Top (AreaCodes.Control means no shift). Enter and leave events are filtered
' through shared state: bIsMouseLeftControl lets MouseEnter fire only after a real leave, and
' objLastAppointmentDraggedIn can suppress one DragEnter. The scroll handlers keep iScrollValue in
' step with VScrollBar1 and raise ScrollValueChanged. Resize recomputes the scroll range and lays
' out the panels, and Load wires both panels to this control, runs Resize once and then starts
' Timer1.
Partial Public Class DayView
    Inherits System.Windows.Forms.UserControl
    Friend Sub RaiseMouseUpTimeEvent(ByVal dTime As Date, ByVal button As Integer, ByVal shift As Integer)
        Dim eve As New MouseUpTimeEventArgs
        eve.appTime = dTime
        eve.button = button
        eve.shift = shift
        ' The event carries a time and raw button and shift values rather than pixel coordinates,
        ' so no panel offset applies here.
        RaiseEvent MouseUpTime(Me, eve)
    End Sub
    Friend Sub RaiseErrorEvent(ByVal exception As Exception)
        ' Exceptions caught by the handlers below are reported through ErrorRaised instead of
        ' propagating out of the handler.
        Dim eve As New ErrorRaisedEventArgs
        eve.ex = exception
        RaiseEvent ErrorRaised(Me, eve)
    End Sub
    Friend Sub RaiseHighlightSelectedEvent(ByVal startTime As Date, ByVal endTime As Date)
        Dim eve As New HighlightSelectedEventArgs
        eve.endTime = endTime
        eve.startTime = startTime
        RaiseEvent HighlightSelected(Me, eve)
    End Sub
    Friend Sub RaiseDragDropEvent(ByVal e As System.Windows.Forms.DragEventArgs, Optional ByVal isAllDayArea As Boolean = False)
        ' isAllDayArea picks DayViewPanel2's offset, otherwise DayViewPanel1's, and there is no
        ' unshifted case; a drop at (10, 5) in DayViewPanel2 placed at Left 0, Top 20 is reported
        ' at (10, 25).
        Dim eve As New System.Windows.Forms.DragEventArgs(e.Data, e.KeyState, e.X + IIf(isAllDayArea, Me.DayViewPanel2.Left, DayViewPanel1.Left), e.Y + IIf(isAllDayArea, Me.DayViewPanel2.Top, DayViewPanel1.Top), e.AllowedEffect, e.Effect)
        RaiseEvent DragDrop(Me, eve)
    End Sub
    Friend Sub RaiseDragEnterEvent(ByVal e As System.Windows.Forms.DragEventArgs, ByVal areaCode As Utils.AreaCodes, Optional ByVal objAppointment As Appointment = Nothing)
        Dim bRaise As Boolean = True
        ' DragEnter is skipped only when the incoming appointment is the same object as
        ' objLastAppointmentDraggedIn.
        If objAppointment Is Nothing = False And objLastAppointmentDraggedIn Is Nothing = False Then
            If objAppointment Is objLastAppointmentDraggedIn Then
                bRaise = False
            End If
        End If

        If bRaise Then
            ' Control passes the point through unchanged; any other area code adds DayViewPanel2's
            ' offset if it is DayViewPanel2 and DayViewPanel1's otherwise.
            Dim eve As New System.Windows.Forms.DragEventArgs(e.Data, e.KeyState, e.X + IIf(areaCode = Utils.AreaCodes.Control, 0, IIf(areaCode = Utils.AreaCodes.DayViewPanel2, Me.DayViewPanel2.Left, DayViewPanel1.Left)), e.Y + IIf(areaCode = Utils.AreaCodes.Control, 0, IIf(areaCode = Utils.AreaCodes.DayViewPanel2, Me.DayViewPanel2.Top, DayViewPanel1.Top)), e.AllowedEffect, e.Effect)
            RaiseEvent DragEnter(Me, eve)
            ' A drag entering also counts as the mouse entering, so MouseEnter is raised alongside
            ' DragEnter.
            RaiseEvent MouseEnter(Me, New System.EventArgs)
        End If
        ' Cleared on every call, raised or not, so a stored appointment can suppress at most one
        ' DragEnter.
        objLastAppointmentDraggedIn = Nothing
    End Sub
    Friend Sub RaiseDragLeaveEvent(ByVal e As System.EventArgs, ByVal areaCode As Utils.AreaCodes, Optional ByVal X As Integer = 0, Optional ByVal Y As Integer = 0)
        ' With dragging disabled, neither DragLeave nor MouseLeave is raised from here.
        If AllowDrag = False Then
            Exit Sub
        End If

        If areaCode = Utils.AreaCodes.DayViewPanel1 Then
            X += DayViewPanel1.Left
            Y += DayViewPanel1.Top
        End If
        If areaCode = Utils.AreaCodes.DayViewPanel2 Then
            X += Me.DayViewPanel2.Left
            Y += Me.DayViewPanel2.Top
        End If

        ' Leave events fire only when the converted point falls outside the whole control; moving
        ' from one panel to the other stays inside. For example, X = -3 in DayViewPanel1 at Left 0
        ' stays -3 and triggers both events.
        If X < 0 Or Y < 0 Or X >= Me.Width Or Y >= Me.Height Then
            RaiseEvent DragLeave(Me, e)
            RaiseEvent MouseLeave(Me, e)
        End If
    End Sub
    Friend Sub RaiseDragOverEvent(ByVal e As System.Windows.Forms.DragEventArgs, ByVal areaCode As Utils.AreaCodes)
        Dim eve As New System.Windows.Forms.DragEventArgs(e.Data, e.KeyState, e.X + IIf(areaCode = Utils.AreaCodes.Control, 0, IIf(areaCode = Utils.AreaCodes.DayViewPanel2, Me.DayViewPanel2.Left, DayViewPanel1.Left)), e.Y + IIf(areaCode = Utils.AreaCodes.Control, 0, IIf(areaCode = Utils.AreaCodes.DayViewPanel2, Me.DayViewPanel2.Top, DayViewPanel1.Top)), e.AllowedEffect, e.Effect)
        RaiseEvent DragOver(Me, eve)
    End Sub
    Friend Sub RaiseHelpRequestedEvent(ByVal hlpevent As System.Windows.Forms.HelpEventArgs)
        RaiseEvent HelpRequested(Me, hlpevent)
    End Sub
    Friend Sub RaiseMouseDownEvent(ByVal e As System.Windows.Forms.MouseEventArgs, ByVal areaCode As Utils.AreaCodes)
        Dim eve As New System.Windows.Forms.MouseEventArgs(e.Button, e.Clicks, e.X + IIf(areaCode = Utils.AreaCodes.Control, 0, IIf(areaCode = Utils.AreaCodes.DayViewPanel2, Me.DayViewPanel2.Left, DayViewPanel1.Left)), e.Y + IIf(areaCode = Utils.AreaCodes.Control, 0, IIf(areaCode = Utils.AreaCodes.DayViewPanel2, Me.DayViewPanel2.Top, DayViewPanel1.Top)), e.Delta)
        RaiseEvent MouseDown(Me, eve)
    End Sub
    Friend Sub RaiseMouseEnterEvent(ByVal e As System.EventArgs)
        ' Pairs with RaiseMouseLeaveEvent: MouseEnter is raised only after a leave set the flag,
        ' and the flag is then cleared so repeated enters from the panels are swallowed.
        If bIsMouseLeftControl = True Then
            RaiseEvent MouseEnter(Me, e)
        End If
        bIsMouseLeftControl = False
    End Sub
    Friend Sub RaiseMouseLeaveEvent(ByVal e As System.EventArgs, ByVal areaCode As Utils.AreaCodes, ByVal X As Integer, ByVal Y As Integer)
        If areaCode = Utils.AreaCodes.DayViewPanel1 Then
            X += DayViewPanel1.Left
            Y += DayViewPanel1.Top
        End If
        If areaCode = Utils.AreaCodes.DayViewPanel2 Then
            X += Me.DayViewPanel2.Left
            Y += Me.DayViewPanel2.Top
        End If
        ' Same outside-the-control test as the drag case; only a real exit sets
        ' bIsMouseLeftControl so the next enter is reported.
        If X < 0 Or Y < 0 Or X >= Me.Width Or Y >= Me.Height Then
            RaiseEvent MouseLeave(Me, e)
            bIsMouseLeftControl = True
        End If
    End Sub
    Friend Sub RaiseMouseHoverEvent(ByVal e As System.EventArgs)
        RaiseEvent MouseHover(Me, e)
    End Sub
    Friend Sub RaiseMouseMoveEvent(ByVal e As System.Windows.Forms.MouseEventArgs, ByVal areaCode As Utils.AreaCodes)
        Dim eve As New System.Windows.Forms.MouseEventArgs(e.Button, e.Clicks, e.X + IIf(areaCode = Utils.AreaCodes.Control, 0, IIf(areaCode = Utils.AreaCodes.DayViewPanel2, Me.DayViewPanel2.Left, DayViewPanel1.Left)), e.Y + IIf(areaCode = Utils.AreaCodes.Control, 0, IIf(areaCode = Utils.AreaCodes.DayViewPanel2, Me.DayViewPanel2.Top, DayViewPanel1.Top)), e.Delta)
        RaiseEvent MouseMove(Me, eve)
    End Sub
    Friend Sub RaiseMouseUpEvent(ByVal e As System.Windows.Forms.MouseEventArgs, ByVal areaCode As Utils.AreaCodes)
        Dim eve As New System.Windows.Forms.MouseEventArgs(e.Button, e.Clicks, e.X + IIf(areaCode = Utils.AreaCodes.Control, 0, IIf(areaCode = Utils.AreaCodes.DayViewPanel2, Me.DayViewPanel2.Left, DayViewPanel1.Left)), e.Y + IIf(areaCode = Utils.AreaCodes.Control, 0, IIf(areaCode = Utils.AreaCodes.DayViewPanel2, Me.DayViewPanel2.Top, DayViewPanel1.Top)), e.Delta)
        RaiseEvent MouseUp(Me, eve)
    End Sub
    Friend Sub RaiseMouseWheelEvent(ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim iScrollTotal As Integer
        If ScrollBarVisible Then
            ' Integer division counts whole wheel notches, and a positive delta lowers the value;
            ' with a notch size of 120, a delta of 240 moves up two steps and a delta of 60 moves
            ' nothing.
            iScrollTotal = ScrollValue - (e.Delta \ SystemInformation.MouseWheelScrollDelta)
            ' The result is clamped to the scroll bar's range before being stored.
            If iScrollTotal < ScrollBarMinimum Then
                iScrollTotal = ScrollBarMinimum
            End If
            If iScrollTotal > ScrollBarMaximum Then
                iScrollTotal = ScrollBarMaximum
            End If
            ScrollValue = iScrollTotal
            ' Setting the bar's Value can raise ValueChanged, whose handler does the redraw and
            ' raises ScrollValueChanged.
            VScrollBar1.Value = iScrollTotal
        End If
        ' MouseWheel is raised whether or not the scroll bar is visible.
        RaiseEvent MouseWheel(Me, e)
    End Sub
    Friend Sub RaiseAllDayHeightChangedEvent()
        ' While bIsAllDayHeightChangedBlocked is set, height changes are not announced.
        If bIsAllDayHeightChangedBlocked = False Then
            RaiseEvent AllDayHeightChanged(Me, New System.EventArgs)
        End If
    End Sub
    Private Sub VScrollBar1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScrollBar1.Scroll
        Try
            ' Appointments are redrawn only when the scroll moves to a different position from the
            ' bar's current Value.
            If e.NewValue <> VScrollBar1.Value Then
                RefreshAppointmentsBar()
            End If
            Dim eve As New ScrollValueChangedEventArgs
            eve.scrollValue = e.NewValue
            iScrollValue = e.NewValue
            RaiseEvent ScrollValueChanged(Me, eve)
            ' Focus is taken back to the control after the user drags the scroll bar.
            Me.Focus()
        Catch ex As Exception
            RaiseErrorEvent(ex)
        End Try

    End Sub
    Private Sub VScrollBar1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VScrollBar1.ValueChanged
        Try
            ' ValueChanged also covers values set in code, as from the wheel handler and Resize,
            ' so iScrollValue tracks those too.
            iScrollValue = VScrollBar1.Value
            RefreshAppointmentsBar()
            Dim eve As New ScrollValueChangedEventArgs
            eve.scrollValue = VScrollBar1.Value
            RaiseEvent ScrollValueChanged(Me, eve)
        Catch ex As Exception
            RaiseErrorEvent(ex)
        End Try
    End Sub
    Private Sub DayView_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Try
            ' Number of marker ticks in the visible hours; 24 hours at 15-minute markers gives 96,
            ' at 30-minute markers 48.
            Dim maxTotalTicks As Integer = (VisibleHoursCount * 60) / CInt(MarkersTick)
            ' Pixel height of a quarter hour, truncated; an hour height of 40 gives 10.
            Dim quarterHourHeight As Integer = System.Math.Truncate(HourHeightReal * 15 / 60)
            ' The maximum is the number of quarter hours in the day minus those that fit in the
            ' visible height, converted back to marker ticks. With 96 quarters and a 400-pixel
            ' area (40 quarters) it is 56 for 15-minute markers, or (96-40)*15/30 = 28 for
            ' 30-minute markers.
            ' When the whole day fits, the scroll range collapses to zero.
            VScrollBar1.Maximum = System.Math.Max(0, System.Math.Truncate((System.Math.Truncate(maxTotalTicks * CInt(MarkersTick) / 15) - System.Math.Truncate(DayViewHeight2 / quarterHourHeight)) * 15 / CInt(MarkersTick)))
            ' The stored value is clamped into the new range first because assigning an
            ' out-of-range Value to a scroll bar throws ArgumentOutOfRangeException.
            If iScrollValue > VScrollBar1.Maximum Then
                iScrollValue = VScrollBar1.Maximum
            End If
            If iScrollValue < VScrollBar1.Minimum Then
                iScrollValue = VScrollBar1.Minimum
            End If
            VScrollBar1.Value = iScrollValue
            DayViewPanel1.Width = Me.Width
            ' Without a scroll bar the panel docks left at full width and is redrawn here; with
            ' one it docks right and is shifted left by the scroll bar panel's width.
            If ScrollBarVisible = False Then
                DayViewPanel1.Dock = DockStyle.Left
                DayViewPanel1.Width = Me.Width
                RefreshAppointmentsBar()
            Else
                DayViewPanel1.Dock = DockStyle.Right
                DayViewPanel1.Left = -panScrollBar.Width
            End If
            DayViewPanel1.Height = panScrollBar.Height
            ' The scroll bar is kept 2 pixels shorter than the panel that holds it.
            VScrollBar1.Height = panScrollBar.Height - 2
        Catch ex As Exception
            RaiseErrorEvent(ex)
        End Try
    End Sub
    Private Sub DayView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Registration is checked only when both SCode and NCode are non-empty; pRegistered
        ' becomes True only when KeyGen's result equals SCode.
        If Me.SCode <> "" And Me.NCode <> "" Then
            If kGen.KeyGen(Me.NCode, Me.SoftwareKey, 1) = SCode Then
                Me.pRegistered = True
            End If
        End If
        ' The message appears only at run time, never in the designer.
        If pRegistered = False And Me.DesignMode = False Then
            MsgBox("This is application is using an evaluation version of the Valrozo DayView .Net Component and can only be used without a licence for evaluation purposes.  A licence must be purchased or the DayView .Net Component must be un-installed.  To obtain a licence visit http://www.valrozo.example")
        End If

        ' bIsLoading stays True for the whole setup and is reset afterwards even when an exception
        ' was caught, since the Catch handles every exception.
        bIsLoading = True

        Try

            ' Both panels get their back-reference before any resize or refresh runs.
            DayViewPanel1.objDayView = Me
            DayViewPanel2.objDayView = Me

            ' The Resize handler is called directly; it ignores its sender and arguments, so
            ' Nothing is passed.
            DayView_Resize(Nothing, Nothing)
            If bIsTitleNotRefreshed = True Then
                RefreshTitle()
            End If
            RefreshAllAppointmentsBar(False)
            ' Flipping ScrollBarVisible twice leaves its value as it was while running its setter
            ' twice.
            ScrollBarVisible = Not (ScrollBarVisible)
            ScrollBarVisible = Not (ScrollBarVisible)
            RefreshBorder()

            ' The timer starts only once setup has finished; if an earlier step throws, it is not
            ' started.
            Timer1.Start()
        Catch ex As Exception
            RaiseErrorEvent(ex)
        End Try
        bIsLoading = False
    End Sub
End Class
