' Declares the delegate types behind the control's events, copies theme presets from parallel
' arrays into the live appearance fields, clones the control through reflection, raises start-now
' and end-now notices on a timer tick, keeps the vertical scroll bar range matched to the panel
' size, and forwards mouse, drag and help notifications to the Raise helpers. Each of the four
' theme setters follows the same guard: a theme above None, and nothing copied while bIsLoading is
' true. Mouse and drag events from the control itself and from its title and scroll-bar child
' elements go to the same helpers. These helpers are tagged with Utils.AreaCodes.Control, so a
' listener sees one surface no matter which child the pointer is over.
#Region "Imports"

Imports System.Reflection

#End Region

Partial Public Class DayView
    Inherits System.Windows.Forms.UserControl
    Implements ICloneable

#Region "Properties"


#Region "Appearance"

#Region "Control Appearance"

#End Region

#Region "Control Theme"

#End Region

	'This variable assign the value in the Vertical Scroll Bar

#End Region

#Region "Arrays"
#End Region

#End Region

#Region "Events"

	''' <summary>
	''' Every delegate takes the sender and an argument object. Most use System.EventArgs or a
	''' standard Windows Forms argument type. The ones named after appointment items, times,
	''' dragging, stretching and errors use this project's own argument classes.
	''' </summary>
	Public Delegate Sub AddItemOutsideWorkDayEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
	Public Delegate Sub AddItemOverlapEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
	Public Delegate Sub AddItemSuceededEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
	Public Delegate Sub AllDayHeightChangedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
	Public Delegate Sub AutoSizeChangedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
	Public Delegate Sub AutoValidateChangedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
	Public Delegate Sub BackColorChangedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
	Public Delegate Sub BackgroundImageChangedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
	Public Delegate Sub BackgroundImageLayoutChangedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
	Public Delegate Sub BindingContextChangedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
	Public Delegate Sub CausesValidationChangedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
	Public Delegate Sub ChangeUICuesEventHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.UICuesEventArgs)
	''' <summary>
	''' ClickEventHandler and DblClickEventHandler carry this project's argument types, while
	''' DoubleClickEventHandler carries plain System.EventArgs, so a handler for one cannot be
	''' attached to the other.
	''' </summary>
	Public Delegate Sub ClickEventHandler(ByVal sender As Object, ByVal e As ClickEventEventArgs)
	Public Delegate Sub CursorChangedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
	Public Delegate Sub DblClickEventHandler(ByVal sender As Object, ByVal e As DblClickEventArgs)
	Public Delegate Sub DoubleClickEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
	Public Delegate Sub DragDropEventHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
	Public Delegate Sub DragEnterEventHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
	Public Delegate Sub DragLeaveEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
	Public Delegate Sub DragOutsideWorkDayEventHandler(ByVal sender As Object, ByVal e As DragOutsideWorkDayEventArgs)
	Public Delegate Sub DragOverEventHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
	Public Delegate Sub DragOverlapEventHandler(ByVal sender As Object, ByVal e As DragOverlapEventArgs)
	Public Delegate Sub EndTimeNowEventHandler(ByVal sender As Object, ByVal e As EndTimeNowEventArgs)
	Public Delegate Sub ErrorRaisedEventHandler(ByVal sender As Object, ByVal e As ErrorRaisedEventArgs)
	Public Delegate Sub FontChangedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
	Public Delegate Sub ForeColorChangedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
	Public Delegate Sub GiveFeedbackEventHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs)
	Public Delegate Sub HelpRequestedEventHandler(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs)
	Public Delegate Sub HighlightSelectedEventHandler(ByVal sender As Object, ByVal e As HighlightSelectedEventArgs)
	Public Delegate Sub ImeModeChangedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
	Public Delegate Sub ItemChangedEventHandler(ByVal sender As Object, ByVal e As ItemChangedEventArgs)
	Public Delegate Sub ItemClickEventHandler(ByVal sender As Object, ByVal e As ItemClickEventArgs)
	Public Delegate Sub ItemDoubleClickEventHandler(ByVal sender As Object, ByVal e As ItemDblClickEventArgs)
	Public Delegate Sub ItemEndTimeOutsideWorkDayEventHandler(ByVal sender As Object, ByVal e As ItemEndTimeOutsideWorkDayEventArgs)
	Public Delegate Sub ItemEndTimeOverlapEventHandler(ByVal sender As Object, ByVal e As ItemEndTimeOverlapEventArgs)
	Public Delegate Sub ItemIconClickEventHandler(ByVal sender As Object, ByVal e As ItemIconClickEventArgs)
	Public Delegate Sub ItemMouseDownEventHandler(ByVal sender As Object, ByVal e As ItemMouseDownEventArgs)
	Public Delegate Sub ItemMouseMoveEventHandler(ByVal sender As Object, ByVal e As ItemMouseMoveEventArgs)
	Public Delegate Sub ItemMouseUpEventHandler(ByVal sender As Object, ByVal e As ItemMouseUpEventArgs)
	Public Delegate Sub ItemStartTimeOutsideWorkDayEventHandler(ByVal sender As Object, ByVal e As ItemStartTimeOutsideWorkDayEventArgs)
	Public Delegate Sub ItemStartTimeOverlapEventHandler(ByVal sender As Object, ByVal e As ItemStartTimeOverlapEventArgs)
	Public Delegate Sub ItemTitleClickEventHandler(ByVal sender As Object, ByVal e As ItemTitleClickEventArgs)
	Public Delegate Sub LayoutEventHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs)
	Public Delegate Sub LoadEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
	Public Delegate Sub MaxAppointmentsLimitEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
	Public Delegate Sub MouseClickEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
	Public Delegate Sub MouseDoubleClickEventHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
	Public Delegate Sub MouseDownEventHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
	Public Delegate Sub MouseDownTimeEventHandler(ByVal sender As Object, ByVal e As MouseDownTimeEventArgs)
	Public Delegate Sub MouseEnterEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
	Public Delegate Sub MouseHoverEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
	Public Delegate Sub MouseLeaveEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
	Public Delegate Sub MouseMoveEventHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
	Public Delegate Sub MouseMoveTimeEventHandler(ByVal sender As Object, ByVal e As MouseMoveTimeEventArgs)
	Public Delegate Sub MouseUpEventHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
	Public Delegate Sub MouseUpTimeEventHandler(ByVal sender As Object, ByVal e As MouseUpTimeEventArgs)
	Public Delegate Sub MouseWheelEventHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
	Public Delegate Sub PaintEventHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
	Public Delegate Sub QueryAccessibilityHelpEventHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryAccessibilityHelpEventArgs)
	Public Delegate Sub QueryContinueDragEventHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs)
	Public Delegate Sub RightToLeftChangedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
	Public Delegate Sub ScrollEventHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs)
	Public Delegate Sub ScrollValueChangedEventHandler(ByVal sender As Object, ByVal e As ScrollValueChangedEventArgs)
	Public Delegate Sub StartTimeNowEventHandler(ByVal sender As Object, ByVal e As StartTimeNowEventArgs)
	Public Delegate Sub StretchOutsideWorkDayEventHandler(ByVal sender As Object, ByVal e As StretchOutsideWorkDayEventArgs)
	Public Delegate Sub StretchOverlapEventHandler(ByVal sender As Object, ByVal e As StretchOverlapEventArgs)
	Public Delegate Sub StyleChangedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)

#End Region

#Region "Methods"

#Region "New Code"

#Region "SetControlTheme"
	''' <summary>
	''' Copies the control-level preset for the chosen theme into the backing fields. The enum value
	''' minus one is the slot, so a theme whose value is 3 reads element 2 of every array. Each
	''' array therefore needs an entry for every theme value above None, or the read throws.
	''' </summary>
	Private Sub SetControlTheme()

		' When the theme is None, or the control is still loading, every field keeps its current
		' value, so values set individually are not overwritten.
		If dvtControlTheme > dvTheme.None And bIsLoading = False Then
			colAllDayAppointmentBackColor = arrAllDayAppointmentBackColor(Convert.ToInt16(dvtControlTheme) - 1)
			colAllDayBorderColor = arrAllDayBorderColor(Convert.ToInt16(dvtControlTheme) - 1)
			dvbsAllDayBorderStyle = arrAllDayBorderStyle(Convert.ToInt16(dvtControlTheme) - 1)
            bAllDayVisible = arrAllDayVisible(Convert.ToInt16(dvtControlTheme) - 1)
			colBackColor = arrBackColor(Convert.ToInt16(dvtControlTheme) - 1)
			colBorderDefaultColor = arrBorderDefaultColor(Convert.ToInt16(dvtControlTheme) - 1)
			dvbsBorderStyle = arrBorderStyle(Convert.ToInt16(dvtControlTheme) - 1)
			colBorderTodayColor = arrBorderTodayColor(Convert.ToInt16(dvtControlTheme) - 1)
            sDayViewTitle = arrDayViewTitle(Convert.ToInt16(dvtControlTheme) - 1)
            colHighlightColor = arrHighlightColor(Convert.ToInt16(dvtControlTheme) - 1)
            colLunchBreakColor = arrLunchBreakColor(Convert.ToInt16(dvtControlTheme) - 1)
			colMarkersForHourColor = arrMarkersHourTickColor(Convert.ToInt16(dvtControlTheme) - 1)
			colMarkersColor = arrMarkersTickColor(Convert.ToInt16(dvtControlTheme) - 1)
            bMarkersVisible = arrMarkersVisible(Convert.ToInt16(dvtControlTheme) - 1)
			tssMarkersTick = arrMarkersTick(Convert.ToInt16(dvtControlTheme) - 1)
			colWeekendDayColor = arrWeekendDayColor(Convert.ToInt16(dvtControlTheme) - 1)
            bWeekendDayVisible = arrWeekendDayVisible(Convert.ToInt16(dvtControlTheme) - 1)
			colWorkDayColor = arrWorkDayColor(Convert.ToInt16(dvtControlTheme) - 1)
            bWorkDayVisible = arrWorkDayVisible(Convert.ToInt16(dvtControlTheme) - 1)
		End If

	End Sub
#End Region

#Region "SetAppTheme"
	''' <summary>
	''' Same scheme as SetControlTheme, driven by dvtAppTheme. It fills the default colors used for
	''' appointments: normal, all-day, selected, dragging, border, title and shadow.
	''' </summary>
	Private Sub SetAppTheme()

		If dvtAppTheme > dvTheme.None And bIsLoading = False Then
			colAppAllDayBackColor = arrAppDefaultAllDayBackColor(Convert.ToInt16(dvtAppTheme) - 1)
			colAppAllDayBackColor2 = arrAppDefaultAllDayBackColor2(Convert.ToInt16(dvtAppTheme) - 1)
			colAppAllDayForeColor = arrAppDefaultAllDayForeColor(Convert.ToInt16(dvtAppTheme) - 1)
			colAppDefaultBackColor = arrAppDefaultBackColor(Convert.ToInt16(dvtAppTheme) - 1)
			colAppDefaultBackColor2 = arrAppDefaultBackColor2(Convert.ToInt16(dvtAppTheme) - 1)
			colAppDefaultBorderColor = arrAppDefaultBorderColor(Convert.ToInt16(dvtAppTheme) - 1)
			colAppDefaultForeColor = arrAppDefaultForeColor(Convert.ToInt16(dvtAppTheme) - 1)
			colAppDefaultTitleForeColor = arrAppDefaultTitleForeColor(Convert.ToInt16(dvtAppTheme) - 1)
            colAppSelectedBorderColor = arrAppSelectedBorderColor(Convert.ToInt16(dvtAppTheme) - 1)
            colShadowColor = arrShadowColor(Convert.ToInt16(dvtAppTheme) - 1)
			colAppDefaultDraggingBackColor = arrAppDefaultDraggingBackColor(Convert.ToInt16(dvtAppTheme) - 1)
			colAppDefaultSelectedBackColor = arrAppDefaultSelectedBackColor(Convert.ToInt16(dvtAppTheme) - 1)
			colAppDefaultSelectedBackColor2 = arrAppDefaultSelectedBackColor2(Convert.ToInt16(dvtAppTheme) - 1)
		End If
	End Sub
#End Region

#Region "SetTitleTheme"
	''' <summary>
	''' Same scheme, driven by dvtTitleTheme, for the title bar's colors, font, border, appearance
	''' and visibility.
	''' </summary>
	Private Sub SetTitleTheme()

		If dvtTitleTheme > dvTheme.None And bIsLoading = False Then
			colTitleBarForeColor = arrTitleBarForeColor(Convert.ToInt16(dvtTitleTheme) - 1)
            dvtbsTitleBorderStyle = arrTitleBorderStyle(Convert.ToInt16(dvtTitleTheme) - 1)
			bTitleVisible = arrTitleVisible(Convert.ToInt16(dvtTitleTheme) - 1)
			' The field receives the same Font instance held in the array, not a copy.
			fntTitleBarFont = arrTitleBarFont(Convert.ToInt16(dvtTitleTheme) - 1)
			colTitleDefaultColor1 = arrTitleDefaultColor1(Convert.ToInt16(dvtTitleTheme) - 1)
			colTitleDefaultColor2 = arrTitleDefaultColor2(Convert.ToInt16(dvtTitleTheme) - 1)
			colTitleTodayColor1 = arrTitleTodayColor1(Convert.ToInt16(dvtTitleTheme) - 1)
			colTitleTodayColor2 = arrTitleTodayColor2(Convert.ToInt16(dvtTitleTheme) - 1)
            dvtaTitleAppearance = arrTitleAppearance(Convert.ToInt16(dvtTitleTheme) - 1)
            colTitleBarBackColor = arrTitleBarBackColor(Convert.ToInt16(dvtTitleTheme) - 1)
        End If

	End Sub
#End Region

#Region "SetTimebarTheme"
    ''' <summary>
    ''' Same scheme, driven by dvtTimebarTheme, for the time bar's colors, fonts, width, border,
    ''' image and the visibility of the hour and half-hour lines and labels.
    ''' </summary>
    Private Sub SetTimebarTheme()
		If dvtTimebarTheme > dvTheme.None And bIsLoading = False Then
			colTimeBar0030Color = arrTimeBar0030Color(Convert.ToInt16(dvtTimebarTheme) - 1)
			bTimeBar00LinesVisible = arrTimeBar00LinesVisible(Convert.ToInt16(dvtTimebarTheme) - 1)
			bTimeBar00sVisible = arrTimeBar00sVisible(Convert.ToInt16(dvtTimebarTheme) - 1)
			bTimeBar30LinesVisible = arrTimeBar30LinesVisible(Convert.ToInt16(dvtTimebarTheme) - 1)
			bTimeBar30sVisible = arrTimeBar30sVisible(Convert.ToInt16(dvtTimebarTheme) - 1)
			colTimeBarBackColor = arrTimeBarBackColor(Convert.ToInt16(dvtTimebarTheme) - 1)
			colTimeBarHourColor = arrTimeBarHourColor(Convert.ToInt16(dvtTimebarTheme) - 1)
			' The field refers to the same Image object as the array element, so all controls that
			' take this theme share it.
			imgTimeBarImage = arrTimeBarImage(Convert.ToInt16(dvtTimebarTheme) - 1)
			bTimeBarImageStretch = arrTimeBarImageStretch(Convert.ToInt16(dvtTimebarTheme) - 1)
			bTimeBarVisible = arrTimeBarVisible(Convert.ToInt16(dvtTimebarTheme) - 1)
            iTimeBarWidth = arrTimeBarWidth(Convert.ToInt16(dvtTimebarTheme) - 1)
			fntTimeBarMinuteFont = arrTimeBarMinuteFont(Convert.ToInt16(dvtTimebarTheme) - 1)
			fntTimeBarHourFont = arrTimeBarHourFont(Convert.ToInt16(dvtTimebarTheme) - 1)
			dvbsTimeBarBorderStyle = arrTimeBarBorderStyle(Convert.ToInt16(dvtTimebarTheme) - 1)
			colTimeBarBorderColor = arrTimeBarBorderColor(Convert.ToInt16(dvtTimebarTheme) - 1)
		End If

	End Sub
#End Region

	''' <summary>
	''' Builds a fresh DayView and copies, by reflection, every public property that is readable,
	''' writable and marked with a Cloneable attribute whose IsCloneable is true. Values are
	''' assigned as they are, so reference-type values such as fonts or images are shared with the
	''' source rather than duplicated. On a failure outside the per-property copy, the error event
	''' is raised and Nothing is returned.
	''' </summary>
	Public Function Clone() As Object Implements System.ICloneable.Clone
		Try
			Dim objDV As New DayView
			For Each objProperty As PropertyInfo In Me.GetType().GetProperties()
				' A property with no Cloneable attribute stays False and is not copied, so copying
				' is opt-in.
				Dim bIsCloneable As Boolean = False
				' Passing False reads only attributes declared on this property, not ones
				' inherited from an overridden base property. If several Cloneable attributes were
				' present, the last one read decides.
				For Each objAttribute As Attribute In objProperty.GetCustomAttributes(False)
					If TypeOf objAttribute Is Cloneable Then
						bIsCloneable = CType(objAttribute, Cloneable).IsCloneable
					End If
				Next
				If bIsCloneable = True And objProperty.CanRead = True And objProperty.CanWrite = True Then
					' A property that fails to copy is skipped, so one bad property does not abort
					' the whole clone. This includes a property that exists only on a derived
					' type, which cannot be set on the new DayView.
					Try
						' The index argument is Nothing, so an indexed property throws here and is
						' skipped by the empty Catch.
						objProperty.SetValue(objDV, objProperty.GetValue(Me, Nothing), Nothing)
					Catch
					End Try
				End If
			Next
			Return objDV
		Catch ex As Exception
			' Reached, for example, when constructing the new DayView fails. The caller then
			' receives Nothing, not a partial clone.
			RaiseErrorEvent(ex)
		End Try
		Return Nothing
	End Function

#End Region

	''' <summary>
	''' Compares each appointment's date, hour and minute with the current clock; seconds are
	''' ignored. A match on the end time raises EndTimeNow, and a match on the start time raises
	''' StartTimeNow. Nothing records that an event was raised, so every tick that falls in the
	''' matching minute raises it again.
	''' </summary>
	Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
		'This make the event end time now
		If arrAppointments Is Nothing = False Then
			Dim i As Integer = 0
			Dim bIsObjectFound As Boolean = False
			' The loop stops after the first appointment that matched either time. If appointments
			' 0 and 1 both end at 10:30, only index 0 is reported on that tick.
			Do Until i >= arrAppointments.Count() Or bIsObjectFound = True
                ' Both checks run for the same index, so an appointment that starts and ends in
                ' the same minute raises both events.
                If arrAppointments(i).ItemDate.Date = System.DateTime.Now.Date And arrAppointments(i).ItemEndTime.Hour = System.DateTime.Now.Hour And arrAppointments(i).ItemEndTime.Minute = System.DateTime.Now.Minute Then
					bIsObjectFound = True
                    Dim eArg As New EndTimeNowEventArgs
                    ' appIndex is the appointment's position in arrAppointments, which lets a
                    ' handler find the item.
                    eArg.appIndex = i
					RaiseEvent EndTimeNow(Me, eArg)
				End If
                If arrAppointments(i).ItemDate.Date = System.DateTime.Now.Date And arrAppointments(i).ItemStartTime.Hour = System.DateTime.Now.Hour And arrAppointments(i).ItemStartTime.Minute = System.DateTime.Now.Minute Then
					bIsObjectFound = True
                    Dim eArg As New StartTimeNowEventArgs
                    eArg.appIndex = i
					RaiseEvent StartTimeNow(Me, eArg)
				End If
				i = i + 1
			Loop
		End If

    End Sub

    Private Sub panScrollBar_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles panScrollBar.Resize
        'Make sure the scroll bar is always big
        VScrollBar1.Height = panScrollBar.Height - 2
    End Sub

    ''' <summary>
    ''' Recomputes the scroll bar range whenever the appointments panel changes size. The remembered
    ''' position is clamped into the new range before it is applied, and then the appointment bar is
    ''' redrawn.
    ''' </summary>
    Private Sub DayViewPanel2_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DayViewPanel2.Resize
        Dim quarterHourHeight As Integer
        ' Fix truncates, so a HourHeightReal of 50 gives 12.5 and then 12 pixels per quarter hour.
        quarterHourHeight = Fix(HourHeightReal * 15 / 60)
        ' VB "/" divides as Double, and the result is rounded on assignment to the Integer
        ' Maximum. quarterHourHeight is the pixel height of 15 minutes: with HourHeightReal
        ' 48 it is 12. With VisibleHoursCount 24 there are 96 quarter-hours; a
        ' DayViewHeight2 of 480 holds 40 of them, leaving 56. That 56 is then scaled by 15 divided
        ' by the integer value of MarkersTick, so a MarkersTick that converts to 15 gives Maximum
        ' 56.
        ' A negative result means every visible hour already fits in the panel, so the bar is
        ' pinned to a single position at zero.
        VScrollBar1.Maximum = Math.Max(0, (Fix(VisibleHoursCount * 60 / 15) - Fix(DayViewHeight2 / quarterHourHeight)) * 15 / Convert.ToInt32(MarkersTick))
        ' Setting VScrollBar1.Value outside Minimum..Maximum throws ArgumentOutOfRangeException.
        ' Clamping iScrollValue first also keeps the stored position consistent with the bar.
        If iScrollValue > VScrollBar1.Maximum Then iScrollValue = VScrollBar1.Maximum
        If iScrollValue < VScrollBar1.Minimum Then iScrollValue = VScrollBar1.Minimum
        VScrollBar1.Value = iScrollValue
        ' Runs after the value is applied, so any read of the scroll position it makes sees the
        ' clamped value.
        RefreshAppointmentsBar()
    End Sub
    ''' <summary>
    ''' Accepts an appointment drag only when the payload is an appointment, either from the drag
    ''' data under the "Appointment" format or, failing that, from the clipboard. The appointment
    ''' must not already belong to this control. A drop must be allowed, or the drag must have
    ''' started here, so dragging back to the source always passes.
    ''' </summary>
    Protected Overrides Sub OnDragEnter(ByVal drgevent As System.Windows.Forms.DragEventArgs)
        Try
            ' GetData returns Object. If the "Appointment" entry holds another type, the
            ' conversion throws and the Catch raises the error event.
            Dim objApp As Appointment = drgevent.Data.GetData("Appointment")
            If objApp Is Nothing Then
                objApp = Utils.GetAppFromClipboard()
            End If
            If objApp Is Nothing = False Then
                If Not objApp.DayViewParent Is Me Then
                    If CtlAllowDrop = True Or objApp.DayViewSource Is Me Then
                        RaiseDragEnterEvent(drgevent, Utils.AreaCodes.Control, Nothing)
                        ' Remembers the incoming appointment so later drag handling can refer to
                        ' it. It is only set when the drag is accepted.
                        objLastAppointmentDraggedIn = objApp
                    End If
                End If
            End If
        Catch ex As Exception
            RaiseErrorEvent(ex)
        End Try
    End Sub
    ''' <summary>
    ''' MousePosition is in screen coordinates. PointToClient turns it into this control's client
    ''' coordinates for the event.
    ''' </summary>
    Protected Overrides Sub OnDragLeave(ByVal e As System.EventArgs)
        RaiseDragLeaveEvent(e, Utils.AreaCodes.Control, PointToClient(MousePosition).X, PointToClient(MousePosition).Y)
    End Sub
    ''' <summary>
    ''' Unlike OnDragEnter, this applies no parent or allow-drop test: any appointment payload
    ''' raises the drag-over event. Exceptions here are discarded without raising the error event.
    ''' </summary>
    Protected Overrides Sub OnDragOver(ByVal drgevent As System.Windows.Forms.DragEventArgs)
        Try
            Dim objApp As Appointment = drgevent.Data.GetData("Appointment")
            If objApp Is Nothing Then
                objApp = Utils.GetAppFromClipboard()
            End If
            If objApp Is Nothing = False Then
                RaiseDragOverEvent(drgevent, Utils.AreaCodes.Control)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Protected Overrides Sub OnHelpRequested(ByVal hevent As System.Windows.Forms.HelpEventArgs)
        RaiseHelpRequestedEvent(hevent)
    End Sub
    ''' <summary>
    ''' Tagging with Utils.AreaCodes.Control marks the press as on the control surface rather than
    ''' on an appointment area.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        RaiseMouseDownEvent(e, Utils.AreaCodes.Control)
    End Sub
    ''' <summary>
    ''' A click only takes keyboard focus. No click event is raised from this override.
    ''' </summary>
    Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
        Focus()
    End Sub
    Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
        RaiseMouseEnterEvent(e)
    End Sub
    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        RaiseMouseLeaveEvent(e, Utils.AreaCodes.Control, PointToClient(MousePosition).X, PointToClient(MousePosition).Y)
    End Sub
    Protected Overrides Sub OnMouseHover(ByVal e As System.EventArgs)
        RaiseMouseHoverEvent(e)
    End Sub

    Protected Overrides Sub OnMouseWheel(ByVal e As System.Windows.Forms.MouseEventArgs)
        RaiseMouseWheelEvent(e)
    End Sub

    ''' <summary>
    ''' Clicking any title or scroll-bar element focuses the whole control, just as a click on the
    ''' control itself does.
    ''' </summary>
    Private Sub ComponentElement_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        lblTitle.Click, pboxTitle.Click, panTitle.Click, panScrollBar.Click
        Focus()
    End Sub

    ''' <summary>
    ''' Mouse presses on the title elements and the scroll-bar panel are reported as if on the
    ''' control. The MouseEventArgs coordinates stay relative to the child that raised them, not to
    ''' DayView.
    ''' </summary>
    Private Sub ComponentElement_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
lblTitle.MouseDown, pboxTitle.MouseDown, panTitle.MouseDown, panScrollBar.MouseDown
        RaiseMouseDownEvent(e, Utils.AreaCodes.Control)
    End Sub

    ''' <summary>
    ''' VScrollBar1 is included for enter, leave and hover, but not for down, move or up, so presses
    ''' on the bar itself are not forwarded.
    ''' </summary>
    Private Sub ComponentElement_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        lblTitle.MouseEnter, pboxTitle.MouseEnter, panTitle.MouseEnter, panScrollBar.MouseEnter, VScrollBar1.MouseEnter
        RaiseMouseEnterEvent(e)
    End Sub

    Private Sub ComponentElement_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
lblTitle.MouseLeave, pboxTitle.MouseLeave, panTitle.MouseLeave, panScrollBar.MouseLeave, VScrollBar1.MouseLeave
        RaiseMouseLeaveEvent(e, Utils.AreaCodes.Control, PointToClient(MousePosition).X, PointToClient(MousePosition).Y)
    End Sub

    ''' <summary>
    ''' The hover list also covers both day-view panels, which are not in the other element
    ''' handlers.
    ''' </summary>
    Private Sub ComponentElement_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        lblTitle.MouseHover, pboxTitle.MouseHover, panTitle.MouseHover, panScrollBar.MouseHover, VScrollBar1.MouseHover, DayViewPanel1.MouseHover, DayViewPanel2.MouseHover
        RaiseMouseHoverEvent(e)
    End Sub

    ''' <summary>
    ''' As with mouse down, the coordinates come from the child element that raised the event.
    ''' </summary>
    Private Sub ComponentElement_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
lblTitle.MouseMove, pboxTitle.MouseMove, panTitle.MouseMove, panScrollBar.MouseMove
        RaiseMouseMoveEvent(e, Utils.AreaCodes.Control)
    End Sub

    Private Sub ComponentElement_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
lblTitle.MouseUp, pboxTitle.MouseUp, panTitle.MouseUp, panScrollBar.MouseUp
        RaiseMouseUpEvent(e, Utils.AreaCodes.Control)
    End Sub

    ''' <summary>
    ''' Unlike the mouse handlers, the position is recomputed from the screen cursor in DayView's
    ''' client space, so X and Y match those that OnDragLeave reports.
    ''' </summary>
    Private Sub ComponentElement_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        lblTitle.DragLeave, pboxTitle.DragLeave, panTitle.DragLeave, panScrollBar.DragLeave, VScrollBar1.DragLeave
        Dim X As Integer = PointToClient(MousePosition).X
        Dim Y As Integer = PointToClient(MousePosition).Y
        RaiseDragLeaveEvent(e, Utils.AreaCodes.Control, X, Y)
    End Sub

#End Region

End Class
