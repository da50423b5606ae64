' Renders one day of a DayView as a scrollable time grid and turns mouse input on it into time
' selections, appointment drags and edge stretches. OnPaint draws everything into an off-screen
' bitmap: the background, the work, lunch and highlight bands, the tick markers, the time bar, and
' then the appointments. Appointments sit in side-by-side columns worked out with
' CalculateCrossedAppointmentCount and CheckLeftPosOfCrossedAppointment. Painting also stores the
' pixel geometry that the input handlers read back through RecalcTimeByPosition, AppReadyToDrag
' and AppReadyToStretch: iPanTop, dblMinuteHeight, each appointment's Top/Left/Width/Height and
' its icon and title rectangles. A paint must therefore come before any hit testing. A gesture
' runs OnMouseDown to arm a selection, drag or stretch, then OnMouseMove to track it and start
' DoDragDrop, and finally OnMouseUp or OnQueryContinueDrag to write the new times back.
Imports System.Math
Imports System.Drawing.Drawing2D

Friend Class DayViewPanel

#Region "VARIABLES AND OBJECTS"

    ''' <summary>
    ''' Owning control that supplies every setting, the Appointments list and the Raise* event
    ''' methods. Most members dereference it without a check, so it must be set before the panel
    ''' paints or receives input. OnPaint and a few handlers skip their work while it is Nothing.
    ''' </summary>
    Public objDayView As DayView
    ''' <summary>
    ''' Vertical scroll offset in pixels, recomputed on each paint from ScrollValue. It is
    ''' subtracted from every drawn Y and added back in RecalcTimeByPosition. Mouse and drag
    ''' handlers read the value left by the latest paint.
    ''' </summary>
    Private iPanTop As Integer
    ''' <summary>
    ''' Pixels per minute, derived in OnPaint from HourHeightReal. HourHeightReal 60 gives a
    ''' 15-pixel quarter and 1.0 here, while 100 gives 25 and about 1.667. Every conversion between
    ''' time and pixels in the panel uses it, so it only holds a usable value after the first paint.
    ''' </summary>
    Private dblMinuteHeight As Double

    ' Select time by mouse
    Private isMouseDown As Boolean = False
    ''' <summary>
    ''' True from a press on empty space (with highlighting on) until the release. While it is set,
    ''' OnMouseMove extends the highlight instead of hit testing appointments.
    ''' </summary>
    Private isStartSelecting As Boolean = False
    ''' <summary>
    ''' Set once the pointer moves during a selection. OnMouseClick skips its click handling while
    ''' it is set, so finishing a drag-selection does not also count as a click on empty space.
    ''' OnMouseUp raises the highlight event and clears it.
    ''' </summary>
    Private isContinueSelecting As Boolean = False
    ''' <summary>
    ''' Raw endpoints of the highlighted range, kept in the order the user made them, so the end may
    ''' be earlier than the start after an upward drag. Nothing (Date.MinValue) in either one means
    ''' no highlight, and OnPaint tests for that before coloring.
    ''' </summary>
    Private dSelectionTimeStart As Date = Nothing
    Private dSelectionTimeEnd As Date = Nothing

    ''' <summary>
    ''' Cursor of the first open form, captured on mouse down. Drag-over code sets that form's
    ''' cursor to No outside the view, and drop or cancel puts this saved value back.
    ''' </summary>
    Private curFormCursor As Cursor = Cursors.Default

    ' ToolTips
    Private objToolTip As ToolTip

#End Region

    ''' <summary>
    ''' Creates the hover tooltip with empty text, so it is attached to the panel but shows nothing
    ''' until the timer fires. The tooltip timer gets a 1000 ms delay, and OnMouseMove starts it
    ''' when the pointer reaches a new appointment.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        objToolTipTimer = New Timer
        objToolTip = New ToolTip
        objToolTip.SetToolTip(Me, "")
        objToolTipTimer.Interval = 1000
    End Sub

    ''' <summary>
    ''' One-shot hover handler. It shows the tooltip text of the appointment stored in
    ''' objToolTip.Tag, 2 pixels right of and below the pointer, provided tooltips are enabled and
    ''' the text is not empty. It then stops the timer in every case so the tooltip is not shown
    ''' again until the next start.
    ''' </summary>
    Private Sub ToolTipTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles objToolTipTimer.Tick
        If (objDayView.ToolTipEnabled = True _
           AndAlso objToolTip.Tag IsNot Nothing _
           AndAlso TypeOf objToolTip.Tag Is Appointment) Then

            Dim app As Appointment = DirectCast(objToolTip.Tag, Appointment)
            If app.ItemToolTip.Length > 0 Then
                objToolTip.Show(app.ItemToolTip, Me, Me.PointToClient(MousePosition).X + 2, Me.PointToClient(MousePosition).Y + 2)
            End If
        End If

        objToolTipTimer.Stop()
    End Sub

    ''' <summary>
    ''' Returns whichever raw endpoint has the earlier time of day, so callers get an ordered range
    ''' even after an upward drag. Pressing at 10:00 and dragging to 9:00 leaves raw start 10:00 and
    ''' end 9:00; this returns 9:00 and SelectionTimeEnd returns 10:00. The setters store raw values
    ''' without reordering.
    ''' </summary>
    Friend Property SelectionTimeStart() As Date
        Get
            Return IIf(dSelectionTimeStart.TimeOfDay < dSelectionTimeEnd.TimeOfDay, dSelectionTimeStart, dSelectionTimeEnd)
        End Get
        Set(ByVal Value As Date)
            dSelectionTimeStart = Value
        End Set
    End Property

    Friend Property SelectionTimeEnd() As Date
        Get
            Return IIf(dSelectionTimeStart.TimeOfDay > dSelectionTimeEnd.TimeOfDay, dSelectionTimeStart, dSelectionTimeEnd)
        End Get
        Set(ByVal Value As Date)
            dSelectionTimeEnd = Value
        End Set
    End Property

    ''' <summary>
    ''' Repaints at once, outside the normal paint cycle, by calling OnPaint with a Graphics made
    ''' from the window handle. The mouse and drag handlers call it after they move or resize
    ''' something, so the change shows without waiting for invalidation.
    ''' </summary>
    Public Sub ExtPaint()
        Dim g As Graphics = Graphics.FromHwnd(Me.Handle)
        Dim e As New PaintEventArgs(g, New Rectangle(0, 0, Me.Width, Me.Height))
        OnPaint(e)
        g.Dispose()
    End Sub

    ''' <summary>
    ''' Paints in a fixed order so later layers cover earlier ones: background, colored bands, tick
    ''' markers, time bar, appointments and finally borders. All drawing goes to a bitmap the size
    ''' of the panel, which is copied to the window at the end; e itself only reaches
    ''' MyBase.OnPaint. The method also writes layout results back onto the appointments and sets
    ''' iPanTop and dblMinuteHeight, which the input handlers depend on.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)

        Dim iMinutesStep As Integer '15 minutes

        Dim g As Graphics
        ' Off-screen buffer: drawing into it and copying once keeps partly drawn frames off the
        ' screen. When objDayView is Nothing, only the white clear reaches the window.
        Dim drawBitMap As Bitmap = New Bitmap(Me.Width, Me.Height)
        g = Graphics.FromImage(drawBitMap)
        g.Clear(Color.White)
        Dim gWindow As Graphics

        'DayView Exist
        If Not objDayView Is Nothing Then

            '*******************
            'Fill background
            '*******************

            Dim isWeekendDay As Boolean = False
            ' Weekend coloring applies only when WeekendDayVisible is set and the date falls on a
            ' Saturday or Sunday. isWeekendDay then also suppresses the work-day and lunch bands
            ' below.
            If objDayView.WeekendDayVisible = True _
               And (objDayView.DayViewDate.DayOfWeek = DayOfWeek.Saturday Or objDayView.DayViewDate.DayOfWeek = DayOfWeek.Sunday) Then

                isWeekendDay = True
                g.Clear(objDayView.WeekendDayColor)
            Else
                g.Clear(objDayView.BackColor)
            End If
            '*******************

            iMinutesStep = CInt(Truncate(objDayView.HourHeightReal / 4))
            ' Minute height comes from the truncated whole-pixel quarter hour in iMinutesStep, not
            ' from HourHeightReal directly, so quarter lines land on whole pixels. HourHeightReal
            ' 50 gives a quarter step of 12 and 0.8 pixel per minute, so an hour is drawn 48
            ' pixels tall rather than 50.
            dblMinuteHeight = iMinutesStep / 15

            ' If marker ticks would be under 6 pixels apart, the tick is stepped up through 5, 10,
            ' 15, 30 and 60 minutes until they are at least 6 pixels apart or 60 is reached. At
            ' 0.667 px/min (HourHeightReal 40), 5-minute ticks are 3.3 px apart, so it moves to 10
            ' minutes (6.7 px) and stops. The coarser value is written to objDayView.MarkersTick
            ' itself, not to a local.
            If objDayView.MarkersVisible _
               And dblMinuteHeight * CInt(objDayView.MarkersTick) < 6 Then
                While dblMinuteHeight * CInt(objDayView.MarkersTick) < 6 _
                    And objDayView.MarkersTick <> MarkerTimeSnapSize.ap60Minutes
                    Select Case objDayView.MarkersTick
                        Case MarkerTimeSnapSize.ap1Minute
                            objDayView.MarkersTick = MarkerTimeSnapSize.ap5Minutes
                        Case MarkerTimeSnapSize.ap5Minutes
                            objDayView.MarkersTick = MarkerTimeSnapSize.ap10Minutes
                        Case MarkerTimeSnapSize.ap10Minutes
                            objDayView.MarkersTick = MarkerTimeSnapSize.ap15Minutes
                        Case MarkerTimeSnapSize.ap15Minutes
                            objDayView.MarkersTick = MarkerTimeSnapSize.ap30Minutes
                        Case MarkerTimeSnapSize.ap30Minutes
                            objDayView.MarkersTick = MarkerTimeSnapSize.ap60Minutes
                    End Select
                End While
            End If

            ' Number of tick lines is the visible hours times ticks per hour; 10 visible hours at
            ' 15 minutes gives 40 markers. The code treats CInt(MarkersTick) as the tick length in
            ' minutes. A tick value not listed leaves the count at 0, so no markers are drawn.
            Dim intMarkerCount As Integer
            Select Case objDayView.MarkersTick
                Case MarkerTimeSnapSize.ap1Minute
                    intMarkerCount = (objDayView.VisibleHoursCount) * 60
                Case MarkerTimeSnapSize.ap5Minutes
                    intMarkerCount = (objDayView.VisibleHoursCount) * 12
                Case MarkerTimeSnapSize.ap10Minutes
                    intMarkerCount = (objDayView.VisibleHoursCount) * 6
                Case MarkerTimeSnapSize.ap15Minutes
                    intMarkerCount = (objDayView.VisibleHoursCount) * 4
                Case MarkerTimeSnapSize.ap30Minutes
                    intMarkerCount = (objDayView.VisibleHoursCount) * 2
                Case MarkerTimeSnapSize.ap60Minutes
                    intMarkerCount = objDayView.VisibleHoursCount
            End Select
            ' Scroll position is counted in marker ticks: pixels = ScrollValue × minute height ×
            ' tick minutes. ScrollValue 4 with 15-minute ticks at 1.0 px/min gives iPanTop 60, one
            ' hour scrolled off the top. The tick used here is the one left after any coarsening
            ' above.
            iPanTop = CInt(Truncate(objDayView.ScrollValue * dblMinuteHeight * CInt(objDayView.MarkersTick)))

            'Colorize work day color
            If objDayView.WorkDayVisible = True And isWeekendDay = False Then
                ' ColorizeInterval receives full dates but uses only their hour and minute, and
                ' clips the band to the visible hours.
                ColorizeInterval(g, objDayView.WorkDayColor, objDayView.WorkDayStartDateTime, objDayView.WorkDayEndDateTime, iPanTop)
            End If

            'Colorize lunch break color
            If objDayView.LunchBreakVisible = True And isWeekendDay = False Then
                ColorizeInterval(g, objDayView.LunchBreakColor, objDayView.LunchBreakStartDateTime, objDayView.LunchBreakEndDateTime, iPanTop)
            End If

            'Colorize highlighted range
            If objDayView.HighlightVisible = True _
               And Not (dSelectionTimeStart = DateTime.MinValue _
               Or dSelectionTimeEnd = DateTime.MinValue) Then

                ' Passes the endpoints earliest first, as SelectionTimeStart and SelectionTimeEnd
                ' do, so an upward drag still paints a band of positive height.
                ColorizeInterval(g, objDayView.HighlightColor, IIf(dSelectionTimeStart.TimeOfDay < dSelectionTimeEnd.TimeOfDay, dSelectionTimeStart, dSelectionTimeEnd), IIf(dSelectionTimeStart.TimeOfDay > dSelectionTimeEnd.TimeOfDay, dSelectionTimeStart, dSelectionTimeEnd), iPanTop)
            End If

            'Draw markers
            If objDayView.MarkersVisible Then
                ' Spacing is checked again because the coarsening loop stops at 60 minutes. If
                ' even hourly ticks are closer than 6 pixels, no markers are drawn.
                If dblMinuteHeight * CInt(objDayView.MarkersTick) >= 6 Then

                    Dim penMain As Pen = New Pen(objDayView.MarkersTickColor)
                    Dim penHour As Pen = New Pen(objDayView.MarkersHourColor)

                    ' Y of the first tick, one tick below the top of the first visible hour. The
                    ' loop then draws a full-width line for each tick, offset by iPanTop.
                    Dim intTop As Integer = CInt(Truncate(dblMinuteHeight * CInt(objDayView.MarkersTick)))

                    Dim i As Integer = 1
                    While i <= intMarkerCount
                        ' A tick falls on the hour when its elapsed minutes divide evenly by 60.
                        ' With 15-minute ticks, i = 4, 8, 12 and so on use MarkersHourColor, and
                        ' the others use MarkersTickColor.
                        If i * CInt(objDayView.MarkersTick) / 60 = Truncate(i * CInt(objDayView.MarkersTick) / 60) Then
                            'MARKER IS AN HOUR
                            g.DrawLine(penHour, 0, intTop - iPanTop, Me.Width, intTop - iPanTop)
                        Else
                            g.DrawLine(penMain, 0, intTop - iPanTop, Me.Width, intTop - iPanTop)
                        End If

                        ' Moves to the next tick. Adding the fractional tick height each time
                        ' would let rounding build up, so the position is re-anchored to an exact
                        ' multiple of the whole-pixel quarter step whenever the next tick lands on
                        ' a quarter (1, 5, 15 min), a half hour (10, 30 min) or an hour (60 min).
                        ' With a quarter step of 25 and 5-minute ticks (8.33 px), tick 1 is at 8,
                        ' tick 2 at 8 + 8.33 → 16, and tick 3 is re-anchored to 25.
                        Select Case objDayView.MarkersTick
                            Case MarkerTimeSnapSize.ap1Minute, MarkerTimeSnapSize.ap5Minutes, MarkerTimeSnapSize.ap15Minutes
                                If (i + 1) * CInt(objDayView.MarkersTick) / 15 = Truncate((i + 1) * CInt(objDayView.MarkersTick) / 15) Then
                                    intTop = CInt(Truncate((i + 1) * CInt(objDayView.MarkersTick) / 15) * iMinutesStep)
                                Else
                                    intTop = CInt(intTop + dblMinuteHeight * CInt(objDayView.MarkersTick))
                                End If
                            Case MarkerTimeSnapSize.ap10Minutes, MarkerTimeSnapSize.ap30Minutes
                                If (i + 1) * CInt(objDayView.MarkersTick) / 30 = Truncate((i + 1) * CInt(objDayView.MarkersTick) / 30) Then
                                    intTop = CInt(Truncate((i + 1) * CInt(objDayView.MarkersTick) / 30) * iMinutesStep * 2)
                                Else
                                    intTop = CInt(intTop + dblMinuteHeight * CInt(objDayView.MarkersTick))
                                End If
                            Case MarkerTimeSnapSize.ap60Minutes
                                If (i + 1) * CInt(objDayView.MarkersTick) / 60 = Truncate((i + 1) * CInt(objDayView.MarkersTick) / 60) Then
                                    intTop = CInt(Truncate((i + 1) * CInt(objDayView.MarkersTick) / 60) * iMinutesStep * 4)
                                Else
                                    intTop = CInt(intTop + dblMinuteHeight * CInt(objDayView.MarkersTick))
                                End If
                        End Select


                        i += 1
                    End While

                    penMain.Dispose()
                    penHour.Dispose()
                End If
            End If

            'Draw time bar (Right panel)
            If objDayView.TimeBarVisible Then

                Dim bshTimeBar As SolidBrush = New SolidBrush(objDayView.TimeBarBackColor)
                ' The fill runs from x 0 to the bar's right edge as RecalcX places it. With a
                ' scroll bar shown, that edge is TimeBarWidth plus the scroll bar width, so the
                ' strip before the bar is covered too.
                Dim rec As Rectangle = New Rectangle(0, 0, RecalcX(objDayView.TimeBarWidth, True), Me.Height)

                g.FillRectangle(bshTimeBar, rec)
                bshTimeBar.Dispose()

                'Draw time bar image
                If Not (objDayView.TimeBarImage Is Nothing) Then

                    Dim recImg As Rectangle = New Rectangle(0, 0, RecalcX(objDayView.TimeBarWidth, True), Me.Height)

                    ' Without stretching, a dimension in which the image is smaller than the bar
                    ' is replaced by the image's own size passed through RecalcX. A larger
                    ' dimension keeps the bar size, so the image is scaled down to fit.
                    If objDayView.TimeBarImageStretch = False Then
                        If objDayView.TimeBarImage.Width < objDayView.TimeBarWidth Then
                            recImg.Width = RecalcX(objDayView.TimeBarImage.Width, True)
                        End If
                        If objDayView.TimeBarImage.Height < Me.Height Then
                            recImg.Height = RecalcX(objDayView.TimeBarImage.Height, True)
                        End If
                    End If

                    g.DrawImage(objDayView.TimeBarImage, recImg)
                End If

                Dim penTimeBar0030 As Pen = New Pen(objDayView.TimeBar0030Color)
                Dim bshTimeBarMinute As SolidBrush = New SolidBrush(objDayView.TimeBar0030Color)
                Dim bshTimeBarHour As SolidBrush = New SolidBrush(objDayView.TimeBarHourColor)

                Dim sizeMinute00 As SizeF = g.MeasureString("00", objDayView.TimeBarMinuteFont)
                Dim sizeMinute30 As SizeF = g.MeasureString("30", objDayView.TimeBarMinuteFont)

                ' Walks each visible hour, advancing intTop by four whole-pixel quarter steps per
                ' hour. The hour line goes at the hour's top (skipped for the first hour), the
                ' "00" label one quarter down, the hour caption and its 30 line at the half, and
                ' the "30" label three quarters down. With a quarter step of 15 and an 8:00 start,
                ' the 9 o'clock caption lands at 60 + 30 = 90 px before scrolling.
                Dim intTop As Integer = 0
                Dim startHour As Int16 = 0
                Dim endHour As Int16 = 23
                If objDayView.VisibleHoursCount < 24 Then
                    startHour = objDayView.VisibleHoursMin
                    endHour = objDayView.VisibleHoursMax
                End If
                Dim i As Int16 = startHour
                While i <= endHour
                    If i > startHour And objDayView.TimeBar00LinesVisible = True Then
                        g.DrawLine(penTimeBar0030, RecalcX(2, True), intTop - iPanTop, RecalcX(objDayView.TimeBarWidth - 2, True), intTop - iPanTop)
                    End If

                    intTop += iMinutesStep
                    If objDayView.TimeBar00sVisible = True Then
                        g.DrawString("00", objDayView.TimeBarMinuteFont, bshTimeBarMinute, RecalcX(CInt(objDayView.TimeBarWidth - sizeMinute00.Width - 2), True), intTop - iPanTop - CInt(Truncate(sizeMinute00.Height / 2)))
                    End If
                    intTop += iMinutesStep

                    Dim s1 As String = ""
                    Dim sAmPm As String = ""
                    ' In 12-hour mode only the AM/PM suffix is added; the number itself comes from
                    ' HourCaption, indexed by the hour from 0 to 23. An hour with no entry gets an
                    ' empty caption, which is still measured to find where the 30 line starts.
                    If objDayView.TimeFormat = dvTimeSystem.Hour12 Then
                        If i >= 12 Then
                            sAmPm = " PM"
                        Else
                            sAmPm = " AM"
                        End If

                    End If
                    If objDayView.HourCaption.Count > i Then
                        s1 = objDayView.HourCaption.Item(i) & sAmPm
                    End If

                    Dim szHours As SizeF = g.MeasureString(s1, objDayView.TimeBarHourFont)

                    g.DrawString(s1, objDayView.TimeBarHourFont, bshTimeBarHour, RecalcX(2, True), intTop - iPanTop - CInt(Truncate(szHours.Height / 2)))

                    If objDayView.TimeBar30LinesVisible = True Then
                        g.DrawLine(penTimeBar0030, RecalcX(CInt(szHours.Width + 2), True), intTop - iPanTop, RecalcX(objDayView.TimeBarWidth - 2, True), intTop - iPanTop)
                    End If
                    intTop += iMinutesStep
                    If objDayView.TimeBar30sVisible = True Then
                        g.DrawString("30", objDayView.TimeBarMinuteFont, bshTimeBarMinute, RecalcX(CInt(objDayView.TimeBarWidth - sizeMinute30.Width - 2), True), intTop - iPanTop - CInt(Truncate(sizeMinute30.Height / 2)))
                    End If
                    intTop += iMinutesStep
                    i += 1
                End While
                penTimeBar0030.Dispose()
                bshTimeBarMinute.Dispose()
                bshTimeBarHour.Dispose()
            End If

            '*******************
            'Draw Appointments
            '*******************

            If objDayView.ItemCount > 0 Then

                ' The border pen is shared by every appointment; each drawing branch resets its
                ' color and width per item before use.
                Dim penItemBorder As Pen = New Pen(objDayView.AppDefaultBorderColor)

                Dim startHour As Int16 = 0
                Dim endHour As Int16 = 23
                If objDayView.VisibleHoursCount < 24 Then
                    startHour = objDayView.VisibleHoursMin
                    endHour = objDayView.VisibleHoursMax

                End If

                'FOR FIRST CHECK MAX OVERLAPPED APPOINTMENTS
                Dim iIndex As Integer
                ' First pass: for each visible appointment on the view's date, it stores the size
                ' of the largest group of mutually overlapping appointments among the others that
                ' cross it, and keeps the maximum. That maximum plus one is the number of equal
                ' columns. If some appointment crosses two others that also cross each other,
                ' iMaxAppNum is 2 and the width is split into three columns.
                Dim iMaxAppNum As Integer = 0
                For iIndex = 0 To objDayView.Appointments.Count - 1
                    Dim objApp As Appointment = objDayView.Appointments(iIndex)
                    If objDayView.CheckAppDate(objApp.ItemDate) _
                        And Me.IsAppointmentVisible(objApp) Then

                        Dim iAppNum As Integer = Me.CalculateCrossedAppointmentCount(objApp)
                        objApp.OverlappedAppointmentsNum = iAppNum

                        If iAppNum > iMaxAppNum Then
                            iMaxAppNum = iAppNum
                        End If
                    End If
                Next

                ' Reorders the shared Appointments list with the overlap-count comparer before
                ' columns are assigned. The placement loop then visits appointments in that order,
                ' which decides which one gets the leftmost free column.
                objDayView.SortAppointment(New AppointmentsComparerOverlappedNum, False)

                ' Horizontal margin kept free at the right of the appointment area: 2 pixels
                ' without a theme and 5 with one, the same as the offset of the themed shadow.
                Dim iLeftShift As Integer = IIf(objDayView.AppTheme = dvTheme.None, 2, 5)

                ' Column width is the free width, less one-pixel gaps between columns, divided by
                ' the column count, plus one if the rounded width still leaves room. Panel 500,
                ' margin 5, time bar 50 and scroll bar 17 give 428 free. With iMaxAppNum 2, (428 −
                ' 2) / 3 = 142, and 143 × 3 + 3 = 432 is not below 428, so it stays 142.
                Dim oneOverlappedAppWidth As Integer = CInt(Truncate((RecalcWidth(Me.Width - iLeftShift, False) - iMaxAppNum) / (iMaxAppNum + 1)))
                If (oneOverlappedAppWidth + 1) * (iMaxAppNum + 1) + (iMaxAppNum + 1) < RecalcWidth(Me.Width - iLeftShift, False) Then
                    oneOverlappedAppWidth += 1
                End If

                For iIndex = 0 To objDayView.Appointments.Count - 1
                    Dim objApp As Appointment = objDayView.Appointments(iIndex)
                    If objDayView.CheckAppDate(objApp.ItemDate) _
                        And Me.IsAppointmentVisible(objApp) Then

                        ' Second pass gives each visible appointment one column and moves it right
                        ' until no crossing appointment sits at the same Left. Candidate lefts
                        ' start at 1 and are width + 1 apart, so width 142 gives 1, 144 and 287.
                        ' The test reads the other appointments' Left values as they stand at that
                        ' moment.
                        objApp.Width = oneOverlappedAppWidth

                        Dim isLeftPosFounded As Boolean = False
                        Dim i As Integer = 1
                        While isLeftPosFounded = False
                            isLeftPosFounded = Me.CheckLeftPosOfCrossedAppointment(objApp, i)
                            If isLeftPosFounded = False Then
                                i += objApp.Width + 1
                            End If
                        End While

                        objApp.Left = i
                    End If


                    ' Appointments just dropped in from another view fail IsAppointmentVisible, so
                    ' they skip column layout. They span the full free width from Left 1 until the
                    ' drop clears IsNewInDayView.
                    If objApp.IsNewInDayView And Not objApp.ItemIsAllDayApp Then
                        'New Appointments which wasn't applied to DayView yet

                        objApp.Left = 1
                        objApp.Width = RecalcWidth(Me.Width - iLeftShift, False)

                    End If
                Next iIndex

                'EXTEND APPOINTMENT WIDTH WHERE IS SPACE AVAIABLE
                For iIndex = 0 To objDayView.Appointments.Count - 1
                    Dim objApp As Appointment = objDayView.Appointments(iIndex)
                    If objDayView.CheckAppDate(objApp.ItemDate) _
                        And Me.IsAppointmentVisible(objApp) Then

                        ' Third pass widens an appointment to the right while the next column
                        ' position is free of crossing appointments and another column still fits.
                        ' Each step adds one column plus its 1-pixel gap, so width 142 at Left 1
                        ' with nothing at 144 grows to 285.
                        Dim isNewWidthPosFounded As Boolean = True
                        Dim iLeftPos As Integer = objApp.Left + objApp.Width + 1
                        While isNewWidthPosFounded = True _
                              And (objApp.Left + objApp.Width + oneOverlappedAppWidth <= RecalcWidth(Me.Width - iLeftShift, False))

                            isNewWidthPosFounded = Me.CheckLeftPosOfCrossedAppointment(objApp, iLeftPos)

                            If isNewWidthPosFounded = True Then
                                objApp.Width = objApp.Width + oneOverlappedAppWidth + 1
                                iLeftPos = objApp.Left + objApp.Width + 1
                            End If
                        End While

                        ' When less than one column remains to the right, the appointment is
                        ' stretched to the edge, so the leftover pixels from the integer division
                        ' are not left empty.
                        If objApp.Left + objApp.Width + oneOverlappedAppWidth > RecalcWidth(Me.Width - iLeftShift, False) Then
                            objApp.Width = RecalcWidth(Me.Width - iLeftShift, False) - objApp.Left
                        End If
                    End If
                Next iIndex

                'SORT APPOINTMENT BY LEFT Pos
                objDayView.SortAppointment(New AppointmentsComparerLeftPos, False)

                'DRAW APPOINTMENTS
                Dim topShift As Integer = 2
                ' Draws in list order after the left-position sort, so later items cover earlier
                ' ones where they meet.
                For Each obj As Appointment In objDayView.Appointments

                    penItemBorder.Color = obj.ItemBorderColor

                    ' New appointments from another view are drawn even though
                    ' IsAppointmentVisible rejects them, unless they are all-day items.
                    If objDayView.CheckAppDate(obj.ItemDate) _
                        And (Me.IsAppointmentVisible(obj) _
                             Or obj.IsNewInDayView = True And obj.ItemIsAllDayApp = False) Then

                        Dim iStart, iEnd As Single
                        ' Vertical extent comes from the stored times: minutes since the first
                        ' visible hour × minute height, minus the scroll offset. 10:30 with an
                        ' 8:00 start, 1.0 px/min and iPanTop 60 gives Y 90.
                        iStart = CInt(Truncate((obj.ItemStartTime.Hour * 60 + obj.ItemStartTime.Minute - startHour * 60) * dblMinuteHeight) - iPanTop)
                        iEnd = CInt(Truncate((obj.ItemEndTime.Hour * 60 + obj.ItemEndTime.Minute - startHour * 60) * dblMinuteHeight) - iPanTop)


                        ' During a drag or stretch the mouse handlers own Top and Height, so the
                        ' rectangle follows the pointer rather than the unchanged item times.
                        If obj.IsDragging Or obj.IsStretchingToBottom Or obj.IsStretchingToTop Then
                            'Appointment is being dragging or stretching by mouse
                            iStart = obj.Top
                            iEnd = obj.Top + obj.Height
                        End If

                        ' The bottom is clipped at the end of the last visible hour. checkHeight
                        ' False then leaves the stored Height alone and tells the round-rect
                        ' helpers to draw the bottom corners square.
                        Dim checkHeight As Boolean = True
                        If iEnd > CInt(Truncate(((endHour - startHour) + 1) * 60 * dblMinuteHeight) - iPanTop) Then
                            iEnd = CInt(Truncate(((endHour - startHour) + 1) * 60 * dblMinuteHeight) - iPanTop)
                            checkHeight = False
                        End If

                        ' Enforces a minimum drawn height of 15 pixels, or 16 when selected, where
                        ' the border pen is 2 pixels wide.
                        If iStart > (iEnd - IIf(obj.IsSelected, 16, 15)) Then
                            'Set min height
                            iEnd = CSng(iStart + IIf(obj.IsSelected, 16, 15))
                        End If

                        obj.Top = CInt(iStart)
                        ' The computed height is stored back for hit testing, except when it was
                        ' clipped or while the mouse handlers are moving or resizing the item.
                        If checkHeight = True And Not (obj.IsDragging Or obj.IsStretchingToTop Or obj.IsStretchingToBottom) Then
                            obj.Height = CInt(iEnd - iStart)
                        End If
                        ' Left goes through RecalcX to turn appointment-area coordinates into
                        ' panel coordinates; Top is already in panel coordinates.
                        Dim objAppRect As Rectangle = New Rectangle(RecalcX(obj.Left, False), obj.Top, obj.Width, CInt(iEnd - iStart))


                        '*******************
                        'Draw appointment
                        '*******************

                        If objDayView.AppTheme = dvTheme.Outlook2007 Then


                            ' The text area is inset from the outer rectangle and taken before
                            ' selection shifts the border, so the text does not move when an item
                            ' is selected.
                            Dim objAppRectItemText As Rectangle = New Rectangle(objAppRect.X + 2, objAppRect.Y + 1, objAppRect.Width - 3, objAppRect.Height - 2)

                            '*******************
                            'AppTheme Outlook 2003, Outlook 2007
                            '*******************

                            If Not (obj.IsDragging Or obj.IsStretchingToBottom Or obj.IsStretchingToTop) Then
                                Dim penItemBackShadow As Pen = New Pen(objDayView.BackColor)

                                ' The shadow is the shadow color at alpha 50, drawn as a rounded
                                ' rectangle offset 5 pixels right and down. It is painted before
                                ' the body, which covers all of it but the offset strip.
                                Dim back30ShadowBrushColor As Color = Color.FromArgb(50, objDayView.ShadowColor.R, objDayView.ShadowColor.G, objDayView.ShadowColor.B)
                                Dim back30ShadowBrush As SolidBrush = New SolidBrush(back30ShadowBrushColor)
                                Dim back30ShadowPen As Pen = New Pen(back30ShadowBrushColor)
                                Dim objAppRectBack30shadow As Rectangle = New Rectangle(objAppRect.X + 5, objAppRect.Y + 5, objAppRect.Width, objAppRect.Height)

                                FillRoundRect(g, back30ShadowBrush, objAppRectBack30shadow.X, objAppRectBack30shadow.Y, objAppRectBack30shadow.Width, objAppRectBack30shadow.Height, 5, checkHeight)

                                Dim AppointmentBackColor1 As Color = obj.ItemBackColor
                                Dim AppointmentBackColor2 As Color = obj.ItemBackColor2
                                penItemBorder.Width = 1
                                penItemBorder.Color = obj.ItemBorderColor

                                ' A selected item uses the selected colors only when
                                ' IsUseSelectedColors is on. It always gets a 2-pixel
                                ' AppSelectedBorderColor border, with the rectangle moved down one
                                ' pixel, and right one pixel when there is no time bar.
                                If obj.IsSelected Then

                                    If objDayView.IsUseSelectedColors Then
                                        'Selected appointment 
                                        AppointmentBackColor1 = obj.ItemSelectedBackColor
                                        AppointmentBackColor2 = obj.ItemSelectedBackColor2
                                    End If

                                    penItemBorder.Width = 2
                                    penItemBorder.Color = objDayView.AppSelectedBorderColor
                                    objAppRect.Y = objAppRect.Y + 1
                                    objAppRect.Height = objAppRect.Height - 1

                                    If objDayView.TimeBarVisible = False Then
                                        objAppRect.X = objAppRect.X + 1
                                    End If
                                End If

                                Dim backBrush As LinearGradientBrush = New LinearGradientBrush(objAppRect, AppointmentBackColor1, AppointmentBackColor2, LinearGradientMode.Vertical)

                                FillRoundRect(g, backBrush, objAppRect.X, objAppRect.Y, objAppRect.Width, objAppRect.Height, 5, checkHeight)


                                backBrush.Dispose()
                                penItemBackShadow.Dispose()
                                back30ShadowPen.Dispose()
                                back30ShadowBrush.Dispose()

                            Else
                                penItemBorder.Width = 1
                                penItemBorder.Color = obj.ItemBorderColor

                                If obj.IsSelected Then
                                    penItemBorder.Width = 2
                                    penItemBorder.Color = objDayView.AppSelectedBorderColor
                                    objAppRect.Y = objAppRect.Y + 1
                                    objAppRect.Height = objAppRect.Height - 1
                                End If

                                ' While dragging or stretching, the body uses the item's normal
                                ' gradient colors at alpha 200 and no shadow is drawn.
                                Dim cMovingItemBackColor1 As Color = Color.FromArgb(200, obj.ItemBackColor.R, obj.ItemBackColor.G, obj.ItemBackColor.B)
                                Dim cMovingItemBackColor2 As Color = Color.FromArgb(200, obj.ItemBackColor2.R, obj.ItemBackColor2.G, obj.ItemBackColor2.B)

                                Dim backBrush As LinearGradientBrush = New LinearGradientBrush(objAppRect, cMovingItemBackColor1, cMovingItemBackColor2, LinearGradientMode.Vertical)
                                FillRoundRect(g, backBrush, objAppRect.X, objAppRect.Y, objAppRect.Width, objAppRect.Height, 5, checkHeight)
                                backBrush.Dispose()

                            End If

                            ' The border is drawn after the fill. For selected items DrawRoundRect
                            ' also adds short extra strokes near the right-hand corners.
                            DrawRoundRect(g, penItemBorder, objAppRect.X, objAppRect.Y, objAppRect.Width, objAppRect.Height, 5, checkHeight, obj.IsSelected)


                            DrawAppointmentText(g, obj, objAppRectItemText)

                        Else
                            '*******************
                            'AppTheme None
                            '*******************

                            penItemBorder.Width = 1
                            ' None theme: a square rectangle with a solid fill inside the border
                            ' and no gradient or shadow. Selection narrows both the border
                            ' rectangle and the text rectangle.
                            Dim objAppRectItemText As Rectangle = New Rectangle(objAppRect.X + 1, objAppRect.Y + 1, objAppRect.Width - 1, objAppRect.Height - 2)

                            If obj.IsSelected Then
                                penItemBorder.Color = objDayView.AppSelectedBorderColor
                                penItemBorder.Width = 2

                                objAppRect.Y = objAppRect.Y + 1
                                objAppRect.X = objAppRect.X + 1
                                objAppRect.Width = objAppRect.Width - 1
                                objAppRect.Height = objAppRect.Height - 1

                                objAppRectItemText.X = objAppRectItemText.X + 1
                                objAppRectItemText.Width = objAppRectItemText.Width - 2
                                objAppRectItemText.Y = objAppRectItemText.Y + 1
                                objAppRectItemText.Height = objAppRectItemText.Height - 1
                            End If

                            g.DrawRectangle(penItemBorder, objAppRect)

                            Dim backBrush As SolidBrush = New SolidBrush(obj.ItemBackColor)

                            ' In this theme, dragged or stretched items are filled with
                            ' ItemDraggingBackColor at alpha 100 instead of the item back color.
                            If obj.IsDragging Or obj.IsStretchingToBottom Or obj.IsStretchingToTop Then
                                backBrush.Color = Color.FromArgb(100, obj.ItemDraggingBackColor.R, obj.ItemDraggingBackColor.G, obj.ItemDraggingBackColor.B)
                            End If

                            g.FillRectangle(backBrush, objAppRectItemText)

                            ' Takes back part of the selection inset on the text rectangle after
                            ' filling. The text then starts at the same X and Y as when the item
                            ' is unselected, while the fill kept the full inset.
                            If obj.IsSelected Then
                                objAppRectItemText.X -= 1
                                objAppRectItemText.Width += 1
                                objAppRectItemText.Y -= 1
                            End If

                            backBrush.Dispose()

                            '*******************

                            DrawAppointmentText(g, obj, objAppRectItemText)

                            If objDayView.AppTheme = dvTheme.None Then
                                ' For the None theme the border is drawn again after the text, so
                                ' the text cannot overlay it.
                                g.DrawRectangle(penItemBorder, objAppRect)
                            End If

                        End If
                    End If


                Next

                penItemBorder.Dispose()
            End If

            '*******************
            'Paint border
            '*******************

            If objDayView.TimeBarBorderStyle = dvTitleBorderStyle.FixedSingle And objDayView.TimeBarVisible = True Then
                Dim penBorder As Pen = New Pen(objDayView.TimeBarBorderColor)
                g.DrawLine(penBorder, RecalcX(0, True), 0, RecalcX(0, True), Me.Height - 1)
                g.DrawLine(penBorder, RecalcX(objDayView.TimeBarWidth - 1, True), 0, RecalcX(objDayView.TimeBarWidth - 1, True), Me.Height - 1)
                g.DrawLine(penBorder, RecalcX(1, True), Me.Height - 1, RecalcX(objDayView.TimeBarWidth - 1, True), Me.Height - 1)
                If objDayView.AllDayBorderStyle = dvTitleBorderStyle.None Then
                    g.DrawLine(penBorder, RecalcX(1, True), 0, RecalcX(objDayView.TimeBarWidth - 1, True), 0)
                End If
                penBorder.Dispose()
            End If

            ' The outer border uses BorderTodayColor when the view shows the current date and
            ' BorderDefaultColor otherwise.
            If objDayView.BorderStyle = dvTitleBorderStyle.FixedSingle Then
                Dim penBorderColor As Color = objDayView.BorderDefaultColor
                If objDayView.DayViewDate.Date = Date.Now.Date Then
                    penBorderColor = objDayView.BorderTodayColor
                End If

                Dim penBorder As Pen = New Pen(penBorderColor)
                penBorder.Width = 1
                g.DrawLine(penBorder, RecalcX(0, True), 0, RecalcX(0, True), Me.Height - 1)
                g.DrawLine(penBorder, 0, Me.Height - 1, Me.Width - 1, Me.Height - 1)

                ' Without a scroll bar, two vertical lines are drawn on the right: one at the
                ' panel's last pixel column and one at that column passed through RecalcX.
                If objDayView.ScrollBarVisible = False Then
                    g.DrawLine(penBorder, Me.Width - 1, 0, Me.Width - 1, Me.Height - 1)
                    g.DrawLine(penBorder, RecalcX(Me.Width - 1, False), 0, RecalcX(Me.Width - 1, False), Me.Height - 1)
                End If
                penBorder.Dispose()
            End If
        End If

        ' Copies the finished buffer to the window with a Graphics created from the handle, which
        ' lets ExtPaint repaint outside the normal paint message. The buffer and both Graphics
        ' objects are disposed on every paint.
        gWindow = Graphics.FromHwnd(Me.Handle)
        gWindow.DrawImage(drawBitMap, 0, 0)
        gWindow.Dispose()
        g.Dispose()
        drawBitMap.Dispose()
    End Sub

#Region "CALCULATE APPOINTMENTS VISIBLE POSITIONS"

    ''' <summary>
    ''' Fills a full-width band between two times of day. Minutes are counted from the first visible
    ''' hour, the top is clamped at 0 and the bottom at the end of the last visible hour, and both
    ''' are then scaled by dblMinuteHeight. iHeight holds the bottom edge, and the rectangle height
    ''' is bottom minus top. For visible hours 8–17 and a 9:00–17:00 band, that is 60 and 540
    ''' minutes (cap 600); at 0.8 px/min this gives 48 and 432, a 384-pixel band starting at 48 −
    ''' iPanTop.
    ''' </summary>
    Private Sub ColorizeInterval(ByRef eg As Graphics, ByVal colIntervalColor As Color, ByVal startTime As Date, ByVal endTime As Date, ByVal iPanTop As Integer)
        Dim iTop As Integer
        Dim iHeight As Integer

        Dim startHour As Int16 = 0
        Dim endHour As Int16 = 24
        If objDayView.VisibleHoursCount < 24 Then
            startHour = objDayView.VisibleHoursMin
            endHour = (objDayView.VisibleHoursMax + 1)

        End If

        iTop = startTime.Hour * 60 + startTime.Minute - startHour * 60
        If iTop < 0 Then
            iTop = 0
        End If

        iHeight = endTime.Hour * 60 + endTime.Minute - startHour * 60
        If iHeight > (endHour - startHour) * 60 Then
            iHeight = (endHour - startHour) * 60
        End If

        iTop = CInt(Truncate(iTop * dblMinuteHeight))
        iHeight = CInt(Truncate(iHeight * dblMinuteHeight))


        Dim bshWorkDay As SolidBrush = New SolidBrush(colIntervalColor)
        Dim rec As Rectangle = New Rectangle(0, iTop - iPanTop, Me.Width, iHeight - iTop)
        eg.FillRectangle(bshWorkDay, rec)
        bshWorkDay.Dispose()
    End Sub

    'RECALC AppointmentPartX TO VISIBLE X
    Private Function RecalcX(ByVal sourceX As Integer, ByVal isTimeBar As Boolean) As Integer
        ' Converts an X in appointment or time-bar coordinates to a panel X. Appointment
        ' coordinates (isTimeBar False) start after the time bar when it is visible. With a scroll
        ' bar, its width is added; without one, the panel's own Left is subtracted instead. With a
        ' time bar of 50 and a scroll bar of 17, appointment X 1 maps to 68.
        Dim timeBarWidth As Integer = 0

        If isTimeBar = False And objDayView.TimeBarVisible = True Then
            timeBarWidth = objDayView.TimeBarWidth
        End If

        If objDayView.ScrollBarVisible = False Then
            Return sourceX + timeBarWidth - Me.Left
        Else
            Return sourceX + timeBarWidth + objDayView.ScrollBarWidth
        End If
    End Function

    'RECALC Width (minus scroll bar and time bar)
    Private Function RecalcWidth(ByVal sourceX As Integer, ByVal isTimeBar As Boolean) As Integer
        ' Usable width for appointments: subtracts the visible scroll bar width and, unless
        ' isTimeBar is True, the time-bar width. Callers pass the panel width minus the theme
        ' margin, and OnPaint does its column arithmetic on the result.
        Dim timeBarWidth As Integer = 0

        If isTimeBar = False And objDayView.TimeBarVisible = True Then
            timeBarWidth = objDayView.TimeBarWidth
        End If

        If objDayView.ScrollBarVisible = False Then
            Return sourceX - timeBarWidth
        Else
            Return sourceX - objDayView.ScrollBarWidth - timeBarWidth
        End If
    End Function

    'DRAW VECTOR ROUND RECTANGLES
    Private Sub DrawRoundRect(ByVal g As Graphics, ByVal p As Pen, ByVal x As Single, ByVal y As Single, ByVal width As Single, ByVal height As Single, ByVal radius As Single, Optional ByVal isRoundingBottomEdges As Boolean = True, Optional ByVal isPaintAdditionalPoints As Boolean = False)
        ' Builds a rounded-rectangle outline clockwise from the top-left: top edge, top-right arc,
        ' right edge, bottom, left edge, top-left arc. Each arc spans a box 2 × radius wide. With
        ' isRoundingBottomEdges False, the two bottom corners are straight lines meeting at right
        ' angles, as OnPaint asks for when an item is clipped at the last visible hour.
        Dim r As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath
        r.AddLine(x + radius, y, x + width - (radius * 2), y)
        r.AddArc(x + width - (radius * 2), y, radius * 2, radius * 2, 270, 90)
        r.AddLine(x + width, y + radius, x + width, y + height - (radius * 2))


        If isRoundingBottomEdges Then
            r.AddArc(x + width - (radius * 2), y + height - (radius * 2), radius * 2, radius * 2, 0, 90)
        Else
            r.AddLine(x + width, y + height - (radius * 2), x + width, y + height)
            r.AddLine(x + width, y + height, x + width - (radius * 2), y + height)
        End If

        r.AddLine(x + width - (radius * 2), y + height, x + radius, y + height)

        If isRoundingBottomEdges Then
            r.AddArc(x, y + height - (radius * 2), radius * 2, radius * 2, 90, 90)
        Else
            r.AddLine(x + radius, y + height, x, y + height)
            r.AddLine(x, y + height, x, y + height - (radius * 2))
        End If

        r.AddLine(x, y + height - (radius * 2), x, y + radius)
        r.AddArc(x, y, radius * 2, radius * 2, 180, 90)
        r.CloseFigure()
        g.DrawPath(p, r)
        r.Dispose()

        ' For selected items the pen is narrowed to 1 and short strokes are added on the right
        ' edge near both arcs and along the bottom before the bottom-right corner. This changes
        ' the width of the caller's pen, which OnPaint sets again for each appointment.
        If isPaintAdditionalPoints Then
            p.Width = 1
            g.DrawLine(p, x + width - 1, y + radius - 1, x + width - 1, y + radius)
            g.DrawLine(p, x + width - 1, y + height - radius - 1, x + width - 1, y + height - radius)

            g.DrawLine(p, x + width - radius, y + height - 1, x + width - radius + 1, y + height - 1)
        End If
    End Sub

    'FILL VECTOR ROUND RECTANGLES
    Private Sub FillRoundRect(ByVal g As Graphics, ByVal b As Brush, ByVal x As Single, ByVal y As Single, ByVal width As Single, ByVal height As Single, ByVal radius As Single, Optional ByVal isRoundingBottomEdges As Boolean = True)
        ' Same path as DrawRoundRect but filled instead of stroked. The two must stay in step so
        ' the border and the fill line up.
        Dim r As Drawing2D.GraphicsPath = New Drawing2D.GraphicsPath
        r.AddLine(x + radius, y, x + width - (radius * 2), y)
        r.AddArc(x + width - (radius * 2), y, radius * 2, radius * 2, 270, 90)
        r.AddLine(x + width, y + radius, x + width, y + height - (radius * 2))

        If isRoundingBottomEdges Then
            r.AddArc(x + width - (radius * 2), y + height - (radius * 2), radius * 2, radius * 2, 0, 90)
        Else
            r.AddLine(x + width, y + height - (radius * 2), x + width, y + height)
            r.AddLine(x + width, y + height, x + width - (radius * 2), y + height)
        End If

        r.AddLine(x + width - (radius * 2), y + height, x + radius, y + height)

        If isRoundingBottomEdges Then
            r.AddArc(x, y + height - (radius * 2), radius * 2, radius * 2, 90, 90)
        Else
            r.AddLine(x + radius, y + height, x, y + height)
            r.AddLine(x, y + height, x, y + height - (radius * 2))
        End If

        r.AddLine(x, y + height - (radius * 2), x, y + radius)
        r.AddArc(x, y, radius * 2, radius * 2, 180, 90)
        r.CloseFigure()
        g.FillPath(b, r)
        r.Dispose()
    End Sub

    'CALCULATE NUMBER OF APPOINTMENTS AND SET VALUES 
    Private Function CalculateCrossedAppointmentCount(ByRef objAppointment As Object) As Integer

        'Themself appointments arrays list
        Dim objArrAll As ArrayList = New ArrayList

        'regroup appointments by groups

        For Each obj As Appointment In objDayView.Appointments

            ' Counts how many of the other visible appointments crossing the given one can all
            ' overlap each other. Each crossing appointment (on the same date when CheckDate is
            ' on) goes greedily into the first group whose every member it overlaps, or else into
            ' a new group. The largest group size is returned, not counting the appointment
            ' itself. For a target of 9–12 with A 9–10, B 9:30–10:30 and C 11–12, the groups are
            ' [A, B] and [C], so the result is 2.
            If obj IsNot objAppointment Then

                If (objDayView.CheckDate = False Or obj.ItemDate.Date = objAppointment.ItemDate.Date) _
                    And Me.IsAppointmentVisible(obj) = True _
                    AndAlso Utils.IsOverlappingTimes(obj.ItemStartTime, obj.ItemEndTime, objAppointment.ItemStartTime, objAppointment.ItemEndTime) = True Then

                    ' Scans the groups in order. iFindedGroupIndex is set to the candidate group
                    ' and reset to -1 at the first member that does not overlap obj, which also
                    ' ends the inner loop.
                    Dim j, iFindedGroupIndex As Integer
                    iFindedGroupIndex = -1

                    j = 0
                    While iFindedGroupIndex = -1 And j < objArrAll.Count
                        Dim currentGroup As List(Of Appointment) = CType(objArrAll.Item(j), List(Of Appointment))
                        iFindedGroupIndex = j

                        Dim k As Integer = 0
                        While iFindedGroupIndex > -1 And k < currentGroup.Count
                            Dim groupAppointment As Appointment = currentGroup.Item(k)

                            If Utils.IsOverlappingTimes(obj.ItemStartTime, obj.ItemEndTime, groupAppointment.ItemStartTime, groupAppointment.ItemEndTime) = False Then
                                iFindedGroupIndex = -1
                            End If

                            k += 1
                        End While

                        j += 1
                    End While

                    If iFindedGroupIndex = -1 Then
                        Dim newGroup As List(Of Appointment) = New List(Of Appointment)
                        newGroup.Add(obj)
                        objArrAll.Add(newGroup)
                    Else
                        Dim foundGroup As List(Of Appointment) = CType(objArrAll.Item(iFindedGroupIndex), List(Of Appointment))
                        foundGroup.Add(obj)
                    End If
                End If

            End If

        Next

        Dim iMaxGroupSize As Integer = 0
        ' With no groups, meaning nothing crosses the appointment, the result is 0, and that
        ' appointment alone needs one column.
        For Each itemCrossedApp As List(Of Appointment) In objArrAll
            If itemCrossedApp.Count > iMaxGroupSize Then
                iMaxGroupSize = itemCrossedApp.Count
            End If
        Next

        'Calculate max crossed appointment count 
        Return iMaxGroupSize
    End Function

    ''' <summary>
    ''' Returns False when any other visible appointment that crosses the given one already has Left
    ''' equal to leftPos. Appointments that do not cross it may share the column. The date filter
    ''' matches the one in CalculateCrossedAppointmentCount.
    ''' </summary>
    Private Function CheckLeftPosOfCrossedAppointment(ByRef objAppointment As Object, ByVal leftPos As Object) As Boolean
        Dim isLeftPosFree As Boolean = True
        For Each otherApp As Appointment In objDayView.Appointments

            If otherApp IsNot objAppointment Then

                If (objDayView.CheckDate = False Or otherApp.ItemDate.Date = objAppointment.ItemDate.Date) _
                   And Me.IsAppointmentVisible(otherApp) = True _
                   AndAlso Utils.IsOverlappingTimes(otherApp.ItemStartTime, otherApp.ItemEndTime, objAppointment.ItemStartTime, objAppointment.ItemEndTime) = True _
                   AndAlso CBool(otherApp.Left = leftPos) Then

                    isLeftPosFree = False
                End If

            End If

        Next

        Return isLeftPosFree
    End Function

    ''' <summary>
    ''' All-day items and items newly dropped from another view are never laid out in this panel.
    ''' When fewer than 24 hours show, items wholly outside the window are hidden; an item ending
    ''' exactly at the first visible hour, or starting exactly at the hour after the last, counts as
    ''' outside. For visible hours 8–17, 7:00–8:00 is hidden, 17:30–18:00 is shown and 18:00–19:00
    ''' is hidden.
    ''' </summary>
    Private Function IsAppointmentVisible(ByRef objAppointment As Appointment) As Boolean
        'Checking visiblity and date
        If objAppointment.ItemIsAllDayApp Then
            Return False
        End If

        If objAppointment.IsNewInDayView Then
            Return False
        End If

        If (objAppointment.ItemEndTime.Hour * 60 + objAppointment.ItemEndTime.Minute <= objDayView.VisibleHoursMin * 60 _
           Or objAppointment.ItemStartTime.Hour * 60 + objAppointment.ItemStartTime.Minute >= (objDayView.VisibleHoursMax + 1) * 60) _
           And objDayView.VisibleHoursCount < 24 Then

            Return False
        End If

        Return True
    End Function

#End Region

#Region "DRAW APPOINTMENTS"


    ''' <summary>
    ''' Draws the title and body text inside drawRect and records the drawn title rectangle on the
    ''' appointment for OnMouseClick's title hit test. The title fields are reset to 0 first, so a
    ''' title that did not fit leaves no click area. The themed branch uses the item font made bold
    ''' for the title; the None branch uses ItemTitleFont.
    ''' </summary>
    Private Sub DrawAppointmentText(ByVal g As Graphics, ByVal objAppointment As Appointment, ByVal drawRect As Rectangle)
        Dim bshCaptionText As SolidBrush = New SolidBrush(objAppointment.ItemTitleForeColor)
        Dim bshItemText As SolidBrush = New SolidBrush(objAppointment.ItemForeColor)

        ' When the item is scrolled partly above the panel, the text rectangle is cut down to its
        ' visible part, so the text starts at the top edge instead of off screen.
        If drawRect.Y < 0 Then
            drawRect.Height = drawRect.Height + drawRect.Y
            drawRect.Y = 0
        End If

        objAppointment.TitleLeft = 0
        objAppointment.TitleTop = 0
        objAppointment.TitleWidth = 0
        objAppointment.TitleHeight = 0

        'Classic Templ
        If objDayView.AppTheme = dvTheme.Outlook2007 Then
            '*******************
            'THEME Outlook2003
            '*******************

            Dim fntItemTitle As Font = New Font(objDayView.ItemFont, FontStyle.Bold)
            Dim fntItemText As Font = objDayView.ItemFont
            Dim sItemTitle As String = objAppointment.ItemTitleString
            Dim sItemText As String = objAppointment.ItemText


            Dim iStartPosY As Integer = 2
            'Draw title text

            If objAppointment.ItemTitle = True Then
                ' Without an explicit title, the first line of ItemText becomes the title and the
                ' rest becomes the body, so "Review" + CRLF + "Room 4" gives title "Review" and
                ' body "Room 4". If there is no line break, or the text begins with one (index 0),
                ' the whole text is the title and the body is empty.
                If sItemTitle = "" Then
                    If objAppointment.ItemText.IndexOf(vbCrLf) > 0 Then
                        sItemTitle = objAppointment.ItemText.Substring(0, objAppointment.ItemText.IndexOf(vbCrLf))
                        sItemText = objAppointment.ItemText.Substring(objAppointment.ItemText.IndexOf(vbCrLf) + vbCrLf.Length, objAppointment.ItemText.Length - objAppointment.ItemText.IndexOf(vbCrLf) - vbCrLf.Length)
                    Else
                        sItemTitle = objAppointment.ItemText
                        sItemText = ""
                    End If
                End If

                If sItemTitle <> "" Then
                    Dim fltItemTitleHeight As Single
                    fltItemTitleHeight = g.MeasureString(sItemTitle, fntItemTitle).Height

                    'Draw title image
                    Dim drawTextRect As Rectangle = DrawTitleImage(g, sItemTitle, drawRect, objAppointment)

                    ' The title is drawn only if its height is less than the area height minus 2.
                    ' When it does not fit, the body start still moves down by the title height.
                    ' With ItemTitle on but an empty title, the body skips one line whose height
                    ' is measured from "1".
                    If fltItemTitleHeight < drawRect.Height - 2 Then
                        'Draw items caption
                        Me.DrawTextLine(g, sItemTitle, fntItemTitle, bshCaptionText, drawTextRect, iStartPosY)

                        objAppointment.TitleLeft = drawTextRect.X
                        objAppointment.TitleTop = drawTextRect.Y
                        objAppointment.TitleWidth = drawTextRect.Width
                        objAppointment.TitleHeight = CInt(fltItemTitleHeight)
                    Else
                        iStartPosY = CInt(iStartPosY + fltItemTitleHeight)
                    End If
                Else
                    Dim fltItemTitleHeight As Single
                    fltItemTitleHeight = g.MeasureString("1", fntItemTitle).Height
                    iStartPosY = CInt(iStartPosY + fltItemTitleHeight)

                End If
            End If

            '----------

            'Draw Text
            If sItemText <> "" Then
                ' The fit test measures the body with the bold title font, while the body is drawn
                ' with the item font. The body is drawn only when its whole unwrapped height fits
                ' below the title.
                Dim fltItemTextHeight As Single = g.MeasureString(sItemText, fntItemTitle).Height

                If fltItemTextHeight < drawRect.Height - iStartPosY Then

                    DrawTextLineWithWordWrap(g, sItemText, fntItemText, bshItemText, drawRect, iStartPosY)
                End If
            End If
            fntItemTitle.Dispose()

        Else
            '*******************
            'THEME None
            '*******************

            Dim fntCaption As Font = objDayView.ItemTitleFont
            Dim fntItemText As Font = objDayView.ItemFont
            ' None theme: the caption is ItemTitleString, or ItemText when that is empty. The body
            ' below is always ItemText, so without a title the text appears in both places.
            Dim sItemText As String = IIf(objAppointment.ItemTitleString <> "", objAppointment.ItemTitleString, objAppointment.ItemText)

            Dim fltItemTitleHeight As Single = g.MeasureString(sItemText, fntCaption).Height

            Dim iStartPosY As Integer = 2

            'Draw Title back rect fill
            If fltItemTitleHeight <= drawRect.Height And objAppointment.ItemTitle = True Then
                ' The caption band is the caption height plus 6 pixels. Afterwards the body start
                ' moves by only 6, because DrawTextLine has already added the caption height
                ' through iStartPosY.
                Dim bshCaption As SolidBrush = New SolidBrush(objAppointment.ItemTitleBackColor)
                Dim recCaption As Rectangle = New Rectangle(drawRect.X, drawRect.Y, drawRect.Width, CInt(fltItemTitleHeight + 6))
                g.FillRectangle(bshCaption, recCaption)
                bshCaption.Dispose()

                'Draw title image
                Dim drawTextRect As Rectangle = DrawTitleImage(g, sItemText, drawRect, objAppointment)

                'Draw caption text
                Me.DrawTextLine(g, sItemText, fntCaption, bshCaptionText, drawTextRect, iStartPosY)

                iStartPosY += 6

                objAppointment.TitleLeft = drawTextRect.X
                objAppointment.TitleTop = drawTextRect.Y
                objAppointment.TitleWidth = drawTextRect.Width
                objAppointment.TitleHeight = CInt(fltItemTitleHeight)
            End If

            sItemText = objAppointment.ItemText
            fltItemTitleHeight = g.MeasureString(sItemText, fntItemText).Height

            If fltItemTitleHeight <= drawRect.Height - iStartPosY Then
                Me.DrawTextLineWithWordWrap(g, sItemText, fntItemText, bshItemText, drawRect, iStartPosY)
            End If

        End If
        bshCaptionText.Dispose()
        bshItemText.Dispose()
    End Sub

    ' cutString = true  if string was cutted
    Private Sub DrawTextLine(ByVal g As Graphics, ByVal s As String, ByVal objFont As Font, ByVal objBrush As Brush, ByVal drawRect As Rectangle, ByRef iTopShift As Integer, Optional ByVal isNeedToAddEllipsis As Boolean = False)
        ' Draws one line at drawRect.X, vertically centered on drawRect.Y + iTopShift + 5,
        ' trimming characters from the end until the text plus "..." fits the width. An ellipsis
        ' is added when trimming happened or isNeedToAddEllipsis is set. iTopShift is ByRef and
        ' grows by the measured height, which is how successive calls stack lines. An empty string
        ' draws nothing unless an ellipsis is requested.
        If Not s = "" Or isNeedToAddEllipsis Then
            Dim objStringSize As SizeF = g.MeasureString(s + IIf(isNeedToAddEllipsis, "...", ""), objFont)
            Dim cutString As Boolean = False
            ' Once trimming starts, every measurement includes "...", so the result leaves room
            ' for it. If "Conference" is too wide, the loop tries "Conferenc...", "Conferen..."
            ' and so on until one fits; if none does, s ends up empty.
            While objStringSize.Width > drawRect.Width And Not s = ""
                s = s.Substring(0, s.Length - 1)
                objStringSize = g.MeasureString(s & "...", objFont)
                cutString = True
            End While

            If Not s = "" Or isNeedToAddEllipsis Then


                Dim strFormat As StringFormat = New StringFormat
                strFormat.LineAlignment = Drawing.StringAlignment.Center
                g.DrawString(s + IIf(cutString, "...", IIf(isNeedToAddEllipsis, "...", "")), objFont, objBrush, drawRect.X, drawRect.Y + iTopShift + 5, strFormat)

                iTopShift = CInt(iTopShift + objStringSize.Height)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Word-wraps sSource into drawRect starting at iTopShift, with one DrawTextLine call per line.
    ''' Paragraphs come from splitting the text, and words are read character by character up to a
    ''' space. Words are added to the line while it still fits, and the word that overflows is kept
    ''' in newWord for the next line. Drawing stops once a line would pass the bottom, and the last
    ''' line that fits gets an ellipsis when the next one would not.
    ''' </summary>
    Private Sub DrawTextLineWithWordWrap(ByVal g As Graphics, ByVal sSource As String, ByVal objFont As Font, ByVal objBrush As Brush, ByVal drawRect As Rectangle, ByRef iTopShift As Integer)
        Dim checkOutOfHeightRectangle As Boolean = True
        Dim i As Integer
        Dim sRest, sLine As String
        sLine = ""
        ' CType of the two-character vbCrLf to Char yields only the carriage return, so each piece
        ' after the first begins with a line feed. i starts at 0 as a default-initialized local
        ' and counts the pieces.
        For Each sRest In sSource.Split(CType(vbCrLf, Char))

            'Remove the line feed left after the split
            If i > 0 And Not sRest = "" Then
                sRest = sRest.Substring(1, sRest.Length - 1)
            End If

            While Not sRest = "" And checkOutOfHeightRectangle = True

                Dim whileOriginalString As Boolean = True
                Dim newWord As String = ""

                While Not sRest = "" And whileOriginalString = True
                    Dim whileWordsGlue As Boolean = True

                    ' Collects characters into newWord until a space and consumes that space.
                    ' Consecutive spaces produce an empty word, which adds nothing to the line.
                    While Not sRest = "" And whileWordsGlue = True
                        If (sRest.Substring(0, 1) <> " ") Then
                            newWord = newWord + sRest.Substring(0, 1)
                            sRest = sRest.Substring(1, sRest.Length - 1)
                        Else
                            whileWordsGlue = False
                            sRest = sRest.Substring(1, sRest.Length - 1)
                        End If

                    End While

                    If (sLine <> "" And newWord <> "") Then
                        sLine = sLine + " "
                    End If

                    Dim sCandidate As String = sLine + newWord
                    Dim tempSize As SizeF = g.MeasureString(sCandidate, objFont)

                    ' On overflow, a candidate with no inner space is a single word wider than the
                    ' area; it is taken whole as the line, and DrawTextLine trims it with an
                    ' ellipsis. Otherwise the line stays as it was and the overflowing word waits
                    ' in newWord.
                    If tempSize.Width > drawRect.Width Then
                        'Cut string
                        If sCandidate.Trim().IndexOf(" ") < 0 Then
                            sLine = sCandidate
                            newWord = ""
                        End If

                        whileOriginalString = False
                    Else
                        sLine = sCandidate
                        newWord = ""
                    End If

                End While

                Dim objStringSize As SizeF = g.MeasureString(sLine, objFont)

                ' If this line would pass the bottom, checkOutOfHeightRectangle becomes False. It
                ' is never reset, so all later paragraphs are skipped too.
                If iTopShift + objStringSize.Height > drawRect.Height Then


                    'Come to end

                    checkOutOfHeightRectangle = False
                Else
                    ' Looks ahead to the height of whatever comes next (the pending word, the rest
                    ' of the paragraph, or the next paragraph) to decide whether this is the last
                    ' line that fits and should end with "...".
                    Dim iNextLineHeight As Integer = 0
                    If newWord <> "" Then
                        objStringSize = g.MeasureString(newWord, objFont)
                        iNextLineHeight = CInt(objStringSize.Height)
                    ElseIf sRest <> "" Then
                        objStringSize = g.MeasureString(sRest, objFont)
                        iNextLineHeight = CInt(objStringSize.Height)
                    ElseIf i < sSource.Split(CType(vbCrLf, Char)).Length - 1 Then
                        objStringSize = g.MeasureString(sSource.Split(CType(vbCrLf, Char))(i + 1), objFont)
                        iNextLineHeight = CInt(objStringSize.Height)
                    End If

                    Dim bNeedToAddEllipsis As Boolean = False
                    If iTopShift + objStringSize.Height + iNextLineHeight > drawRect.Height Then
                        bNeedToAddEllipsis = True
                    End If

                    'Draw string line
                    DrawTextLine(g, sLine, objFont, objBrush, drawRect, iTopShift, bNeedToAddEllipsis)
                End If

                ' The pending word starts the next line. If the paragraph is used up but a word is
                ' still pending, the word is moved back into sRest so the loop runs once more and
                ' draws it.
                sLine = newWord

                If Not sLine = "" And sRest = "" Then
                    sRest = sLine
                    sLine = ""
                End If

            End While

            i += 1
        Next
    End Sub

    ''' <summary>
    ''' Draws the title icon, if there is one, at the top-left of the item and returns the rectangle
    ''' left for the title text, moved right by the icon's width. A numeric ItemTitleIconPath is
    ''' used as an index into ItemIconImageList; any other value is treated as a file path. The
    ''' icon's position and size are stored on the appointment for OnMouseClick's icon hit test, and
    ''' they are set only when an icon is drawn.
    ''' </summary>
    Private Function DrawTitleImage(ByVal g As Graphics, ByVal sTitle As String, ByVal drawRect As Rectangle, ByVal objAppointment As Appointment)
        'Draw title image
        Dim drawTextRect As Rectangle = New Rectangle(drawRect.X, drawRect.Y + 2, drawRect.Width, drawRect.Height - 2)

        If objDayView.IconsVisible AndAlso objAppointment.ItemTitleIconPath <> "" Then
            Dim img As Image
            img = Nothing

            If IsNumeric(objAppointment.ItemTitleIconPath) Then
                Dim iIconIndex As Integer = Convert.ToInt32(objAppointment.ItemTitleIconPath)
                If Not objDayView.ItemIconImageList Is Nothing Then
                    If objDayView.ItemIconImageList.Images.Count > iIconIndex Then
                        img = objDayView.ItemIconImageList.Images.Item(iIconIndex)
                    End If
                End If
            Else
                ' A file that cannot be loaded just leaves the title without an icon; no error
                ' reaches the paint.
                Try
                    img = Image.FromFile(objAppointment.ItemTitleIconPath, True)
                Catch ex As Exception
                    img = Nothing
                End Try

            End If


            If Not img Is Nothing Then
                Dim objTitleSize As SizeF = g.MeasureString(sTitle, objDayView.ItemTitleFont)
                ' Scales the image to the title height, keeping its aspect ratio. A 32×32 image
                ' with a 16-pixel title gives a ratio of 2 and a 16×16 icon, and the text
                ' rectangle moves 16 pixels right. The ratio check skips images of zero height.
                Dim dblWHeight As Double = img.Height / objTitleSize.Height

                If dblWHeight > 0 Then
                    Dim recImg As Rectangle = New Rectangle(drawRect.X + 2, drawRect.Y + 2, CInt(Truncate(img.Width / dblWHeight)), CInt(objTitleSize.Height))

                    objAppointment.IconLeft = drawRect.X + 2
                    objAppointment.IconTop = drawRect.Y + 2
                    objAppointment.IconHeight = CInt(objTitleSize.Height)
                    objAppointment.IconWidth = CInt(Truncate(img.Width / dblWHeight))

                    g.DrawImage(img, recImg)
                    drawTextRect.X = recImg.X + recImg.Width
                    drawTextRect.Width = drawTextRect.Width - recImg.Width
                End If
                ' Both sources hand out a new image on each call, so it is released here.
                img.Dispose()
            End If
        End If

        Return drawTextRect
    End Function

#End Region

#Region "USER ACTIONS"

    ''' <summary>
    ''' Reports the pointer's time and movement to the DayView, then either tracks appointments or
    ''' extends a time selection. In appointment mode every item is checked in turn: an armed item
    ''' becomes the drag item, stretched items follow the pointer, the cursor shows SizeAll over a
    ''' body and SizeNS near an edge, and hovering arms the tooltip. A drag item then starts
    ''' DoDragDrop, and a stretch repaints. The cursor falls back to Default when nothing set it.
    ''' </summary>
    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseMove(e)

        Dim isCursorSet As Boolean = False

        If Not objDayView Is Nothing Then
            Dim dTimeByPosition As Date = RecalcTimeByPosition(Me.PointToClient(MousePosition).Y, objDayView.DayViewDate)
            objDayView.RaiseMouseMoveTimeEvent(dTimeByPosition, Utils.GetButtonValue(e.Button), 0)
            objDayView.RaiseMouseMoveEvent(e, Utils.AreaCodes.DayViewPanel1)

            If isStartSelecting = False Then
                'Draggings Appointments 

                Dim gIsAppReadyToDragFinded As Boolean = False
                If objDayView.Appointments IsNot Nothing Then
                    'Check for appointment to drag
                    Dim objAppointmentToDrag As Appointment = Nothing
                    Dim objAppointmentToStretch As Appointment = Nothing
                    Dim isNeedToRepaint As Boolean = False
                    For Each obj As Appointment In objDayView.Appointments

                        'Check stretch or drag by mouse
                        If objDayView.AllowItemDrag Or objDayView.AllowItemStretch Then
                            'Stretching AppTop
                            Dim iMouseY As Integer = Me.PointToClient(MousePosition).Y
                            ' A press on a body only arms the item; the drag begins at the first
                            ' move while the button is still down. Height is reset from the item's
                            ' duration, because the drawn height may have been clipped or raised
                            ' to the minimum.
                            If obj.IsReadyToDrag = True And isMouseDown = True Then
                                obj.IsDragging = True
                                obj.IsReadyToDrag = False
                                objAppointmentToDrag = obj
                                obj.Height = CInt(Truncate((obj.ItemEndTime.Hour * 60 + obj.ItemEndTime.Minute - obj.ItemStartTime.Hour * 60 - obj.ItemStartTime.Minute) * dblMinuteHeight))
                            End If

                            ' Top follows the pointer minus the offset saved on mouse down, and
                            ' Height grows by whatever Top lost, so the bottom edge stays put.
                            ' With Top 100, Height 60, offset 1 and the pointer at 81, the result
                            ' is Top 80 and Height 80.
                            If obj.IsStretchingToTop Then
                                Dim iAppTopOldValue As Integer = obj.Top
                                obj.Top = iMouseY - Utils.iMouseY
                                obj.Height = obj.Height + iAppTopOldValue - obj.Top
                                isNeedToRepaint = True

                                If obj.IsSelected = False Then
                                    objAppointmentToStretch = obj
                                End If
                            End If

                            'Stretching AppBottom
                            If obj.IsStretchingToBottom Then
                                ' iAppNewHeight is really the new bottom edge: the pointer minus
                                ' the offset saved from the old bottom. Height is that value minus
                                ' Top. With Top 100, offset −1 and the pointer at 189, the bottom
                                ' is 190 and Height 90.
                                Dim iAppNewHeight As Integer = iMouseY - Utils.iMouseY
                                obj.Height = iAppNewHeight - obj.Top
                                isNeedToRepaint = True

                                If obj.IsSelected = False Then
                                    objAppointmentToStretch = obj
                                End If
                            End If

                            ' The stretch test runs after the drag test, so near an edge SizeNS
                            ' replaces SizeAll.
                            If (AppReadyToDrag(obj)) Then
                                Me.Cursor = Cursors.SizeAll
                                isCursorSet = True
                            End If

                            If AppReadyToStretch(obj) > 0 Then
                                'Mouse directly below the bottom appointment edge or contour bound for title area
                                Me.Cursor = Cursors.SizeNS
                                isCursorSet = True

                            End If
                        End If

                        ' The tooltip timer starts only when the hovered item changes or nothing
                        ' was hovered before; moving within the same item keeps the delay already
                        ' running. Tag always holds the item currently under the pointer, for the
                        ' tick handler.
                        If AppReadyToDrag(obj, False) Then
                            objDayView.RaiseItemMouseMoveEvent(obj, Utils.GetButtonValue(e.Button), 0, e.X, e.Y, False)
                            gIsAppReadyToDragFinded = True

                            Dim runToolTipTimer As Boolean = False
                            If objToolTip.Tag Is Nothing Then
                                runToolTipTimer = True
                            ElseIf TypeOf objToolTip.Tag Is Appointment AndAlso objToolTip.Tag IsNot obj Then
                                runToolTipTimer = True
                                objToolTip.Hide(Me)
                            End If

                            objToolTip.Tag = obj
                            If runToolTipTimer Then
                                objToolTipTimer.Start()
                            End If

                        End If
                    Next

                    ' DoDragDrop runs the drag until it is dropped or cancelled, and
                    ' OnQueryContinueDrag finalizes it. The appointment is passed as the drag
                    ' data.
                    If Not objAppointmentToDrag Is Nothing Then
                        'Start dragging
                        isNeedToRepaint = True
                        Me.DoDragDrop(objAppointmentToDrag, DragDropEffects.All)
                    End If

                    ' A stretched item that was not yet selected is selected through the DayView;
                    ' otherwise the panel repaints itself.
                    If isNeedToRepaint = True Then
                        If Not objAppointmentToStretch Is Nothing Then
                            objDayView.SelectAppointment(objAppointmentToStretch)
                        Else
                            Me.ExtPaint()
                        End If
                    End If
                End If

                If gIsAppReadyToDragFinded = False Then
                    objToolTip.Hide(Me)
                    objToolTip.Tag = Nothing
                End If
            Else
                'Selection items by mouse
                isContinueSelecting = True

                ' The selection end moves only when Utils.CheckTimeSnap accepts the pointer time
                ' against the current end (or against the start, before any end exists), and it is
                ' then rounded to the snap size. The loop keeps the end on the start's date, so an
                ' end rounded into the next day is pulled back minute by minute to 23:59.
                Dim dPointerTime As Date = RecalcTimeByPosition(Me.PointToClient(MousePosition).Y, objDayView.DayViewDate)

                If Utils.CheckTimeSnap(dPointerTime, IIf(dSelectionTimeEnd = Nothing, dSelectionTimeStart, dSelectionTimeEnd), objDayView.TimeSnap) = True Then

                    dSelectionTimeEnd = Utils.RoundTimeToTimeSnap(dPointerTime, objDayView.TimeSnap)

                    While dSelectionTimeEnd.Date <> dSelectionTimeStart.Date
                        ' check for roll throw 24 hour barrier
                        dSelectionTimeEnd = dSelectionTimeEnd.AddMinutes(-1)
                    End While

                    Me.ExtPaint()
                End If
            End If
        End If

        If isCursorSet = False Then
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Handles only clicks that did not end a drag-selection; in Windows Forms the click arrives
    ''' before MouseUp, which is where isContinueSelecting is cleared. A click on empty space raises
    ''' the DayView click with the time under the pointer, deselects, and with highlighting on
    ''' selects a single snap-length slot. A click on an item selects it and raises icon, title and
    ''' item clicks, using the rectangles recorded during paint.
    ''' </summary>
    Protected Overrides Sub OnMouseClick(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseClick(e)

        'CLICK FOR SELECTION
        If isContinueSelecting = False Then
            Dim objAppointmentToDrag As Appointment = Nothing

            If Not objDayView Is Nothing AndAlso Not objDayView.Appointments Is Nothing Then
                'Check for appointment to drag
                ' The last hit in list order wins. Painting uses the same order, so this is the
                ' appointment drawn on top.
                For Each obj As Appointment In objDayView.Appointments
                    obj.IsReadyToDrag = False

                    If AppReadyToDrag(obj, False) = True Then
                        objAppointmentToDrag = obj
                    End If
                Next
            End If


            If objAppointmentToDrag Is Nothing Then
                ' CLICK for deselect appointment

                'Whole panel click
                Dim dResultDate As Date = RecalcTimeByPosition(Me.PointToClient(MousePosition).Y, objDayView.DayViewDate)

                objDayView.RaiseClickEvent(dResultDate)

                objDayView.Deselect()

                If objDayView.HighlightVisible = True Then

                    'Selecting red range
                    Dim iStep As Integer = 1
                    Select Case objDayView.TimeSnap
                        Case TimeSnapSize.ap5Minutes
                            iStep = 5
                        Case TimeSnapSize.ap10Minutes
                            iStep = 10
                        Case TimeSnapSize.ap15Minutes
                            iStep = 15
                        Case TimeSnapSize.ap30Minutes
                            iStep = 30
                        Case TimeSnapSize.ap60Minutes
                            iStep = 60
                    End Select

                    ' Snaps the clicked time down to a multiple of the snap step and highlights
                    ' one step, so a click at 9:37 with 15-minute snap gives 9:30–9:45. In the
                    ' last slot of the day, the end would fall on the next date and is pulled back
                    ' to 23:59. Snap values not listed keep a 1-minute step.
                    dSelectionTimeStart = dResultDate
                    While dSelectionTimeStart.Minute / iStep > Truncate(dSelectionTimeStart.Minute / iStep)
                        dSelectionTimeStart = dSelectionTimeStart.AddMinutes(-1)
                    End While

                    dSelectionTimeEnd = dSelectionTimeStart.AddMinutes(iStep)

                    While dSelectionTimeEnd.Date <> dSelectionTimeStart.Date
                        dSelectionTimeEnd = dSelectionTimeEnd.AddMinutes(-1)
                    End While
                    Me.ExtPaint()

                    objDayView.RaiseHighlightSelectedEvent(IIf(dSelectionTimeStart.TimeOfDay < dSelectionTimeEnd.TimeOfDay, dSelectionTimeStart, dSelectionTimeEnd), IIf(dSelectionTimeStart.TimeOfDay > dSelectionTimeEnd.TimeOfDay, dSelectionTimeStart, dSelectionTimeEnd))

                    isContinueSelecting = False
                End If
            Else
                'Click for select app
                objDayView.SelectAppointment(objAppointmentToDrag)

                ' Icon and title hits use the rectangles that DrawTitleImage and
                ' DrawAppointmentText stored on the item during paint, with inclusive edges; a
                ' size of 0 means nothing was drawn and skips the test. Both can fire for one
                ' click, followed by the item click.
                If objAppointmentToDrag.IconWidth > 0 And objAppointmentToDrag.IconHeight > 0 Then

                    Dim iMouseY As Integer = Me.PointToClient(MousePosition).Y
                    Dim iMouseX As Integer = Me.PointToClient(MousePosition).X

                    'Check For Icon click
                    If iMouseX >= objAppointmentToDrag.IconLeft And _
                       iMouseX <= objAppointmentToDrag.IconLeft + objAppointmentToDrag.IconWidth And _
                       iMouseY >= objAppointmentToDrag.IconTop And _
                       iMouseY <= objAppointmentToDrag.IconTop + objAppointmentToDrag.IconHeight Then
                        objDayView.RaiseItemIconClickEvent(objAppointmentToDrag)
                    End If
                End If

                If objAppointmentToDrag.TitleWidth > 0 And objAppointmentToDrag.TitleHeight > 0 Then

                    Dim iMouseY As Integer = Me.PointToClient(MousePosition).Y
                    Dim iMouseX As Integer = Me.PointToClient(MousePosition).X

                    'Check For Title icon
                    If iMouseX >= objAppointmentToDrag.TitleLeft And _
                       iMouseX <= objAppointmentToDrag.TitleLeft + objAppointmentToDrag.TitleWidth And _
                       iMouseY >= objAppointmentToDrag.TitleTop And _
                       iMouseY <= objAppointmentToDrag.TitleTop + objAppointmentToDrag.TitleHeight Then
                        objDayView.RaiseItemTitleClickEvent(objAppointmentToDrag)
                    End If
                End If

                objDayView.RaiseItemClickEvent(objAppointmentToDrag)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Raises the item double-click for the last item under the pointer, but only when dragging or
    ''' stretching is allowed. Otherwise, or on empty space, the panel double-click is raised with
    ''' the time under the pointer.
    ''' </summary>
    Protected Overrides Sub OnMouseDoubleClick(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseDoubleClick(e)

        Dim objAppointmentToDrag As Appointment = Nothing

        If Not objDayView Is Nothing AndAlso (objDayView.AllowItemDrag Or objDayView.AllowItemStretch) Then
            If Not objDayView.Appointments Is Nothing Then
                'Check for appointment to drag
                For Each obj As Appointment In objDayView.Appointments
                    obj.IsReadyToDrag = False

                    If AppReadyToDrag(obj, False) = True Then
                        objAppointmentToDrag = obj
                    End If
                Next
            End If
        End If

        If objAppointmentToDrag Is Nothing Then
            ' CLICK for deselect appointment

            'Whole panel click
            Dim dResultDate As Date = RecalcTimeByPosition(Me.PointToClient(MousePosition).Y, objDayView.DayViewDate)
            objDayView.RaiseDblClickEvent(dResultDate)
        Else
            objDayView.RaiseItemDblClickEvent(objAppointmentToDrag)
        End If

    End Sub

    ''' <summary>
    ''' Arms the gesture for this press. After raising the time and mouse-down events and clearing
    ''' any highlight, it scans the items. A press within 2 pixels of an edge starts a stretch, and
    ''' a press on a body arms a drag and copies the current times into the temporary ones. The scan
    ''' ends at the first item stretching or armed. A press that touches no item starts a time
    ''' selection when highlighting is on.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseDown(e)

        ' Saves the cursor of the first open form so it can be restored after a drag changes it.
        curFormCursor = Application.OpenForms(0).Cursor

        ' turn off the tooltip
        objToolTip.Hide(Me)

        If Not objDayView Is Nothing Then
            Dim dTimeByPosition As Date = RecalcTimeByPosition(Me.PointToClient(MousePosition).Y, objDayView.DayViewDate)
            objDayView.RaiseMouseDownTimeEvent(dTimeByPosition, Utils.GetButtonValue(e.Button), 0)
            objDayView.RaiseMouseDownEvent(e, Utils.AreaCodes.DayViewPanel1)

            'REMOVE RED COLOR WHEN MOUSE DOWN
            If dSelectionTimeEnd <> Nothing _
               And dSelectionTimeStart <> Nothing Then
                ' Clears the previous highlight as soon as a new press starts, and repaints so it
                ' disappears.
                dSelectionTimeEnd = Nothing
                dSelectionTimeStart = Nothing
                ExtPaint()
            End If

            Dim bIsAppDragging As Boolean = False

            If Not objDayView.Appointments Is Nothing Then
                'Check for appointment state and set NeedToDrag property
                Dim iMouseY As Integer = Me.PointToClient(MousePosition).Y
                Dim appToDrag As Appointment = Nothing
                Dim appToStretch As Appointment = Nothing
                For Each obj As Appointment In objDayView.Appointments

                    If objDayView.AllowItemDrag Or objDayView.AllowItemStretch Then
                        'Stretching App
                        Dim iStretchEdge As Short = AppReadyToStretch(obj)
                        ' The edge test comes before the body test, so a press on an item's edge
                        ' stretches it instead of dragging. 1 is the top edge and 2 the bottom.
                        If iStretchEdge > 0 Then
                            appToStretch = obj
                            ' A press on an edge starts no time selection either.
                            bIsAppDragging = True

                            If iStretchEdge = 1 Then
                                obj.IsStretchingToTop = True
                                ' Utils.iMouseY keeps the pointer's offset from the grabbed edge;
                                ' a press at Y 101 on Top 100 stores 1. OnMouseMove subtracts it
                                ' so the edge does not jump to the pointer.
                                Utils.iMouseY = iMouseY - obj.Top
                            Else
                                obj.IsStretchingToBottom = True
                                Utils.iMouseY = iMouseY - (obj.Top + obj.Height)
                            End If

                        ElseIf AppReadyToDrag(obj) Then
                            obj.IsReadyToDrag = True
                            Utils.iMouseY = iMouseY - obj.Top
                            appToDrag = obj

                            obj.TemporaryStartTime = obj.ItemStartTime
                            obj.TemporaryEndTime = obj.ItemEndTime
                        End If
                    End If

                    If AppReadyToDrag(obj, False) Then
                        objDayView.RaiseItemMouseDownEvent(obj, Utils.GetButtonValue(e.Button), 0, e.X, e.Y, False)
                        bIsAppDragging = True
                    End If

                    ' Stops the scan at the first item that is stretching or armed for dragging.
                    If obj.IsStretchingToTop Or obj.IsStretchingToBottom Or obj.IsReadyToDrag Then
                        Exit For
                    End If

                Next

                'Start move app
                If appToDrag IsNot Nothing Then
                    ' The dragged item is placed on the clipboard through Utils, and OnDragOver
                    ' falls back to it when it finds the appointment neither in the drag data nor
                    ' flagged as dragging. isMouseDown lets OnMouseMove start the drag.
                    Utils.PlaceAppInClipboard(appToDrag)
                    isMouseDown = True
                End If
            End If

            'START TIME SELECTION
            If bIsAppDragging = False AndAlso objDayView.HighlightVisible Then
                ' Starts a selection at the press time snapped down to the snap step, so 9:37 with
                ' 30 minutes becomes 9:30. The end stays empty until the pointer moves.
                isStartSelecting = True
                isContinueSelecting = False
                Dim iStep As Integer = 1
                Select Case objDayView.TimeSnap
                    Case TimeSnapSize.ap5Minutes
                        iStep = 5
                    Case TimeSnapSize.ap10Minutes
                        iStep = 10
                    Case TimeSnapSize.ap15Minutes
                        iStep = 15
                    Case TimeSnapSize.ap30Minutes
                        iStep = 30
                    Case TimeSnapSize.ap60Minutes
                        iStep = 60
                End Select

                dSelectionTimeStart = dTimeByPosition
                While dSelectionTimeStart.Minute / iStep > Truncate(dSelectionTimeStart.Minute / iStep)
                    dSelectionTimeStart = dSelectionTimeStart.AddMinutes(-1)
                End While

                dSelectionTimeEnd = Nothing
            End If
        End If

    End Sub

    ''' <summary>
    ''' Ends the gesture: clears the press and selection flags, raises the highlight event with
    ''' ordered times if a selection was dragged, reports the release, and commits any stretch. Item
    ''' drags are finished in OnQueryContinueDrag instead.
    ''' </summary>
    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseUp(e)

        isMouseDown = False
        isStartSelecting = False

        If Not objDayView Is Nothing Then
            If isContinueSelecting = True Then
                objDayView.RaiseHighlightSelectedEvent(IIf(dSelectionTimeStart.TimeOfDay < dSelectionTimeEnd.TimeOfDay, dSelectionTimeStart, dSelectionTimeEnd), IIf(dSelectionTimeStart.TimeOfDay > dSelectionTimeEnd.TimeOfDay, dSelectionTimeStart, dSelectionTimeEnd))
                isContinueSelecting = False
            End If

            Dim dTimeByPosition As Date = RecalcTimeByPosition(Me.PointToClient(MousePosition).Y, objDayView.DayViewDate)

            objDayView.RaiseMouseUpTimeEvent(dTimeByPosition, Utils.GetButtonValue(e.Button), 0)
            objDayView.RaiseMouseUpEvent(e, Utils.AreaCodes.DayViewPanel1)

            If Not objDayView.Appointments Is Nothing Then
                Dim objAppToMouseUp As Appointment = Nothing
                Dim objAppToSelect As Appointment = Nothing
                Dim i As Integer = 0
                For i = 0 To objDayView.Appointments.Count - 1 Step 1
                    Dim obj As Appointment = objDayView.Appointments.Item(i)

                    'Check stretch or drag by mouse
                    If objDayView.AllowItemDrag Or objDayView.AllowItemStretch Then

                        ' Converts the stretched rectangle back to times: Top against the start's
                        ' date, and Top + Height against the end's date. They are applied only if
                        ' CheckTimeSnap and CheckDragStretchAppTimeChanges both accept them, and
                        ' only the edge being stretched changes, rounded to the snap size. The
                        ' stretch flags are cleared either way, so a rejected stretch keeps the
                        ' old times.
                        If obj.IsStretchingToBottom Or obj.IsStretchingToTop Then
                            Dim newStartTime As DateTime = RecalcTimeByPosition(obj.Top, obj.ItemStartTime)
                            Dim newEndTime As DateTime = RecalcTimeByPosition(obj.Top + obj.Height, obj.ItemEndTime)
                            If objDayView.CheckTimeSnap(obj, newStartTime, newEndTime, False) = True AndAlso objDayView.CheckDragStretchAppTimeChanges(obj, newStartTime, newEndTime) Then

                                If obj.IsStretchingToTop Then
                                    obj.ItemStartTime = Utils.RoundTimeToTimeSnap(newStartTime, objDayView.TimeSnap)
                                End If

                                If obj.IsStretchingToBottom Then
                                    obj.ItemEndTime = Utils.RoundTimeToTimeSnap(newEndTime, objDayView.TimeSnap)
                                End If
                            End If

                            obj.IsReadyToDrag = False
                            obj.IsStretchingToBottom = False
                            obj.IsStretchingToTop = False
                            objAppToMouseUp = obj
                        End If
                    End If

                    ' The item-mouse-up target is the last item in list order that is under the
                    ' pointer or at its edge, tested without the allow flags.
                    If AppReadyToDrag(obj, False) Then
                        objAppToSelect = obj
                    End If

                    If AppReadyToStretch(obj, False) > 0 Then
                        objAppToSelect = obj
                    End If
                Next

                If Not objAppToSelect Is Nothing Then
                    objDayView.RaiseItemMouseUpEvent(objAppToSelect, Utils.GetButtonValue(e.Button), 0, e.X, e.Y, False)
                End If

                If Not objAppToMouseUp Is Nothing Then
                    objDayView.SelectAppointment(objAppToMouseUp)
                End If
            End If
        End If


    End Sub


    ''' <summary>
    ''' Runs repeatedly while something is dragged over the panel. It sets a No or Hand cursor
    ''' outside the view when AllowDrag is off. It then looks for the dragged appointment in the
    ''' drag data, then among items flagged IsDragging, then on the clipboard. If that item is being
    ''' dragged, it is moved: an all-day item is turned into a timed one, an item from another
    ''' DayView is taken over, or the item follows the pointer with optional snapping.
    ''' </summary>
    Protected Overrides Sub OnDragOver(ByVal drgevent As System.Windows.Forms.DragEventArgs)
        MyBase.OnDragOver(drgevent)

        Dim iStartHour As Int16 = 0
        Dim iEndHour As Int16 = 23
        If objDayView.VisibleHoursCount < 24 Then
            iStartHour = objDayView.VisibleHoursMin
            iEndHour = objDayView.VisibleHoursMax

        End If

        'Check if drag operation is start from another view
        Dim iLeftPos, iTopPos As Integer
        iLeftPos = Me.PointToClient(MousePosition).X
        iTopPos = Me.PointToClient(MousePosition).Y

        ' Outside means right of the panel, left of its container's origin, within 3 pixels of the
        ' bottom, or above the all-day bar. The first open form also gets the No cursor.
        If objDayView.AllowDrag = False And (iLeftPos > Me.Width Or iLeftPos + Me.Left < 0 Or iTopPos >= Me.Height - 3 Or iTopPos < -objDayView.AllDayAppointmentsBarHeight()) Then
            'Mouse pointer outside day view area
            Application.OpenForms(0).Cursor = Cursors.No
            If (iLeftPos + Me.Left) < 0 Then
                Me.Cursor = Cursors.No
            Else
                Me.Cursor = Cursors.Hand
            End If
        End If


        Dim objAppointment As Appointment

        objAppointment = CType(drgevent.Data.GetData("Appointment"), Appointment)


        If objAppointment Is Nothing AndAlso (objDayView.AllowItemDrag Or objDayView.AllowItemStretch) Then


            If Not objDayView.Appointments Is Nothing Then

                For Each obj As Appointment In objDayView.Appointments
                    If obj.IsDragging = True Then
                        objAppointment = obj
                        Exit For
                    End If
                Next

                If objAppointment IsNot Nothing Then
                    If objAppointment.IsDragging = False Then
                        objAppointment = Nothing
                    End If
                End If
            End If

        End If

        If objAppointment Is Nothing Then
            objAppointment = Utils.GetAppFromClipboard()
        End If

        If Not objAppointment Is Nothing Then
            Dim iTopPosition As Integer = Me.PointToClient(MousePosition).Y


            ' Only an item flagged IsDragging is moved, so a clipboard item left over from an
            ' earlier gesture is ignored.
            If objAppointment.IsDragging = True Then
                drgevent.Effect = DragDropEffects.Move

                Dim objNewDragEventarg As DragEventArgs = New DragEventArgs(objAppointment, drgevent.KeyState, drgevent.X, drgevent.Y, drgevent.AllowedEffect, drgevent.Effect)
                objDayView.RaiseDragOverEvent(objNewDragEventarg, Utils.AreaCodes.DayViewPanel1)

                Dim iTimeSnap As Integer = 0
                Dim isAppMovedBetweenDays As Boolean = False
                ' An all-day item dragged into the grid first gets at least one snap length of
                ' duration, with TimeSnap read as minutes. Below it is then turned into a timed
                ' item that starts at the pointer and keeps that duration.
                If objAppointment.ItemIsAllDayApp = True Then
                    isAppMovedBetweenDays = True
                    If objAppointment.ItemEndTime.Hour * 60 + objAppointment.ItemEndTime.Minute - objAppointment.ItemStartTime.Hour * 60 - objAppointment.ItemStartTime.Minute < Convert.ToInt16(objDayView.TimeSnap) Then
                        objAppointment.ItemEndTime = objAppointment.ItemStartTime.AddMinutes(Convert.ToInt16(objDayView.TimeSnap))
                    End If
                End If

                Dim isNeedToCheckTimeSnap As Boolean = True
                ' The start comes from the pointer Y on the item's date, and the end keeps the
                ' duration in ticks. The grab offset is reset to 0 because the item was not
                ' grabbed in this panel, and Top and Height are recomputed so the rectangle
                ' matches the new times at once.
                If objAppointment.ItemIsAllDayApp = True Then
                    'Code for drag Aplications from AllDay Bar
                    Dim iNewTop As Integer = iTopPosition
                    Dim startTime, endTime As Date
                    startTime = RecalcTimeByPosition(iNewTop, objAppointment.ItemStartTime)
                    Dim iTicks As Long = objAppointment.ItemEndTime.Ticks - objAppointment.ItemStartTime.Ticks
                    endTime = startTime.AddTicks(iTicks)
                    If objDayView.IsNeedToSnapWhileDragging = True Then
                        objAppointment.TemporaryStartTime = Utils.RoundTimeToTimeSnap(startTime, objDayView.TimeSnap)
                        objAppointment.TemporaryEndTime = Utils.RoundTimeToTimeSnap(endTime, objDayView.TimeSnap)
                    Else
                        objAppointment.TemporaryStartTime = startTime
                        objAppointment.TemporaryEndTime = endTime
                    End If

                    objAppointment.ItemStartTime = objAppointment.TemporaryStartTime
                    objAppointment.ItemEndTime = objAppointment.TemporaryEndTime
                    objAppointment.ItemIsAllDayApp = False
                    isNeedToCheckTimeSnap = False

                    Utils.iMouseY = 0
                    objAppointment.Top = CInt(Truncate((objAppointment.ItemStartTime.Hour * 60 + objAppointment.ItemStartTime.Minute - iStartHour * 60) * dblMinuteHeight) - iPanTop)
                    objAppointment.SetNewHeight(CInt((objAppointment.ItemEndTime.Hour * 60 + objAppointment.ItemEndTime.Minute - objAppointment.ItemStartTime.Hour * 60 - objAppointment.ItemStartTime.Minute) * dblMinuteHeight))

                    objDayView.Refresh()
                End If

                ' CInt of a VB Boolean is −1 for True and 0 for False, so iTimeSnap = 0 means
                ' snapping is off; only the zero test below matters.
                iTimeSnap = CInt(objDayView.IsNeedToSnapWhileDragging)

                ' The item belongs to another DayView. If this view accepts drops and the other
                ' view allows dragging, or the item is returning to the view it came from, it is
                ' moved here. It is then placed at the pointer, flagged IsNewInDayView so it gets
                ' full-width layout, and a new DoDragDrop starts from this panel. Otherwise the
                ' cursor shows No.
                If objAppointment.DayViewParent IsNot objDayView Then
                    If (objDayView.CtlAllowDrop And objAppointment.DayViewParent.AllowDrag) Or objDayView Is objAppointment.DayViewSource Then
                        'Разрешен Drag and Drop между объектами
                        objAppointment.DayViewParent.RemoveItem(objAppointment)
                        objAppointment.DayViewParent.Refresh()

                        If objAppointment.DayViewSource Is Nothing Then
                            objAppointment.DayViewSource = objAppointment.DayViewParent
                        End If

                        objDayView.AddItem(objAppointment)

                        iTimeSnap = 0
                        Dim iNewTop As Integer = iTopPosition
                        Dim startTime, endTime As Date
                        startTime = RecalcTimeByPosition(iNewTop, objAppointment.ItemStartTime)
                        ' Duration comes from the times of day of TemporaryStartTime and
                        ' TemporaryEndTime, so any difference in date between them is ignored.
                        Dim iTicks As Long = objAppointment.TemporaryEndTime.TimeOfDay.Ticks - objAppointment.TemporaryStartTime.TimeOfDay.Ticks
                        endTime = startTime.AddTicks(iTicks)
                        If objDayView.IsNeedToSnapWhileDragging = True Then
                            objAppointment.TemporaryStartTime = Utils.RoundTimeToTimeSnap(startTime, objDayView.TimeSnap)
                            objAppointment.TemporaryEndTime = Utils.RoundTimeToTimeSnap(endTime, objDayView.TimeSnap)
                        Else
                            objAppointment.TemporaryStartTime = startTime
                            objAppointment.TemporaryEndTime = endTime
                        End If
                        objAppointment.ItemStartTime = objAppointment.TemporaryStartTime
                        objAppointment.ItemEndTime = objAppointment.TemporaryEndTime
                        objAppointment.TemporaryStartTime = Nothing
                        objAppointment.TemporaryEndTime = Nothing

                        objAppointment.IsNewInDayView = True
                        objAppointment.Top = CInt(Truncate((objAppointment.ItemStartTime.Hour * 60 + objAppointment.ItemStartTime.Minute - iStartHour * 60) * dblMinuteHeight) - iPanTop)
                        objAppointment.SetNewHeight(CInt((objAppointment.ItemEndTime.Hour * 60 + objAppointment.ItemEndTime.Minute - objAppointment.ItemStartTime.Hour * 60 - objAppointment.ItemStartTime.Minute) * dblMinuteHeight))

                        Dim objNewDragEndEventarg As DragEventArgs = New DragEventArgs(objAppointment, drgevent.KeyState, drgevent.X, drgevent.Y, drgevent.AllowedEffect, drgevent.Effect)
                        objDayView.RaiseDragEnterEvent(objNewDragEndEventarg, Utils.AreaCodes.DayViewPanel1, objAppointment)

                        isNeedToCheckTimeSnap = False
                        Me.DoDragDrop(objAppointment, DragDropEffects.All)
                    Else
                        isNeedToCheckTimeSnap = False
                        Me.Cursor = Cursors.No
                    End If
                End If

                If isNeedToCheckTimeSnap Then

                    ' Normal tracking: the new top is the pointer minus the grab offset, and start
                    ' and end come from that top and from top + Height. They are taken when
                    ' CheckTimeSnap allows, when snapping is off, or when no temporary times exist
                    ' yet. Top is then derived again from the accepted start, so the item moves in
                    ' snap steps. With snapping off, the item times themselves change during the
                    ' drag.
                    Dim iNewTop As Integer = iTopPosition - Utils.iMouseY
                    Dim startTime, endTime As Date
                    startTime = RecalcTimeByPosition(iNewTop, objAppointment.ItemStartTime)
                    endTime = RecalcTimeByPosition(iNewTop + objAppointment.Height, objAppointment.ItemEndTime)

                    If objDayView.CheckTimeSnap(objAppointment, startTime, endTime, True) _
                       Or iTimeSnap = 0 _
                       Or (objAppointment.TemporaryStartTime = Nothing And objAppointment.TemporaryEndTime = Nothing) Then

                        objAppointment.TemporaryStartTime = objDayView.SetNewStartTime(objAppointment, startTime, True)
                        objAppointment.TemporaryEndTime = objDayView.SetNewEndTime(objAppointment, endTime, True)

                        objAppointment.Top = CInt(Truncate((objAppointment.TemporaryStartTime.Hour * 60 + objAppointment.TemporaryStartTime.Minute - iStartHour * 60) * dblMinuteHeight) - iPanTop)

                        If iTimeSnap = 0 Then
                            objAppointment.ItemStartTime = objAppointment.TemporaryStartTime
                            objAppointment.ItemEndTime = objAppointment.TemporaryEndTime
                        End If


                        ' An item that came from the all-day bar needs the whole DayView refreshed
                        ' so the bar updates; otherwise repainting this panel is enough.
                        If isAppMovedBetweenDays = True Then
                            objDayView.Refresh()
                        Else
                            Me.ExtPaint()
                        End If
                    Else
                        If isAppMovedBetweenDays = True Then
                            objDayView.Refresh()
                        End If
                    End If


                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Windows Forms calls this during DoDragDrop with the drag's state. On Drop it commits each
    ''' dragged or stretched item. On Continue it repeats the outside-area cursor check from
    ''' OnDragOver, and on Cancel it clears the flags without changing any times. Drop and Cancel
    ''' both restore the form cursor saved on mouse down.
    ''' </summary>
    Protected Overrides Sub OnQueryContinueDrag(ByVal qcdevent As System.Windows.Forms.QueryContinueDragEventArgs)
        MyBase.OnQueryContinueDrag(qcdevent)

        If qcdevent.Action = DragAction.Drop Then
            Application.OpenForms(0).Cursor = curFormCursor

            isMouseDown = False

            If Not objDayView Is Nothing Then
                Dim isDragDropRaised As Boolean = False

                If objDayView.Appointments IsNot Nothing Then
                    Dim iAppDraggedIndex As Integer
                    For iAppDraggedIndex = 0 To objDayView.Appointments.Count - 1 Step 1
                        Dim objAppToDrop As Appointment = objDayView.Appointments.Item(iAppDraggedIndex)

                        If objAppToDrop.IsDragging = True Or objAppToDrop.IsStretchingToBottom = True Or objAppToDrop.IsStretchingToTop = True Then

                            ' The end keeps the original duration in ticks.
                            Dim newStartTime As Date = RecalcTimeByPosition(objAppToDrop.Top, objAppToDrop.ItemStartTime)

                            Dim iTicks As Long = objAppToDrop.ItemEndTime.Ticks - objAppToDrop.ItemStartTime.Ticks
                            Dim newEndTime As Date = newStartTime.AddTicks(iTicks)

                            ' The new start is derived from the item's Top. The times are applied
                            ' only if snapping is off or CheckTimeSnap accepts them, and are then
                            ' snapped through Utils.
                            If objDayView.IsNeedToSnapWhileDragging = False Or objDayView.CheckTimeSnap(objAppToDrop, newStartTime, newEndTime, False) = True Then

                                newStartTime = Utils.RoundTimeToTimeSnap(Utils.SetNewTimeByTimeSnap(objAppToDrop.ItemStartTime, newStartTime, objDayView.TimeSnap), objDayView.TimeSnap)
                                If objDayView.IsNeedToSnapWhileDragging = False Then
                                    newEndTime = objAppToDrop.ItemStartTime.AddTicks(iTicks)
                                Else
                                    newEndTime = Utils.RoundTimeToTimeSnap(Utils.SetNewTimeByTimeSnap(objAppToDrop.ItemEndTime, newEndTime, objDayView.TimeSnap), objDayView.TimeSnap)
                                End If

                                ' CheckDragStretchAppTimeChanges can veto the move, and the item
                                ' then goes back to SavedStartTime and SavedEndTime instead of
                                ' keeping the dragged times.
                                If objDayView.CheckDragStretchAppTimeChanges(objAppToDrop, newStartTime, newEndTime) Then
                                    objAppToDrop.ItemStartTime = newStartTime
                                    objAppToDrop.ItemEndTime = newEndTime
                                Else
                                    objAppToDrop.ItemStartTime = objAppToDrop.SavedStartTime
                                    objAppToDrop.ItemEndTime = objAppToDrop.SavedEndTime
                                End If
                            End If

                            ' All drag flags are cleared and IsNewInDayView reset, so the item
                            ' takes part in normal column layout from the next paint.
                            objAppToDrop.IsReadyToDrag = False
                            objAppToDrop.IsDragging = False
                            objAppToDrop.IsStretchingToBottom = False
                            objAppToDrop.IsStretchingToTop = False
                            objAppToDrop.IsNewInDayView = False
                            objAppToDrop.DayViewSource = Nothing
                            objDayView.Deselect()
                            Me.ExtPaint()

                            'Refresh allday bar after radd app
                            If objAppToDrop.ItemIsAllDayApp = True Or objAppToDrop.WasAllDayAppointment = True Then
                                objDayView.RefreshAllAppointmentsBar(True)
                            End If
                            objAppToDrop.WasAllDayAppointment = False

                            ' DragDrop is raised once per drop, for the first committed item in
                            ' list order.
                            If isDragDropRaised = False Then
                                Dim objDropEventArgs As DragEventArgs = New DragEventArgs(objAppToDrop, qcdevent.KeyState, Me.PointToClient(MousePosition).X, Me.PointToClient(MousePosition).Y, DragDropEffects.All, DragDropEffects.All)
                                objDayView.RaiseDragDropEvent(objDropEventArgs, False)
                                isDragDropRaised = True
                            End If


                        End If
                    Next iAppDraggedIndex
                End If
            End If
        End If

        If qcdevent.Action = DragAction.Continue Then
            Dim iLeftPos, iTopPos As Integer
            iLeftPos = Me.PointToClient(MousePosition).X
            iTopPos = Me.PointToClient(MousePosition).Y

            If objDayView.AllowDrag = False And (iLeftPos > Me.Width Or iLeftPos + Me.Left < 0 Or iTopPos >= Me.Height - 3 Or iTopPos < -objDayView.AllDayAppointmentsBarHeight()) Then
                'Mouse pointer outside day view area
                Application.OpenForms(0).Cursor = Cursors.No
                If (iLeftPos + Me.Left) < 0 Then
                    Me.Cursor = Cursors.No
                Else
                    Me.Cursor = Cursors.Hand
                End If
            End If
        End If

        If qcdevent.Action = DragAction.Cancel Then
            Application.OpenForms(0).Cursor = curFormCursor
            isMouseDown = False
            If Not objDayView Is Nothing AndAlso (objDayView.AllowItemDrag Or objDayView.AllowItemStretch) Then
                If Not objDayView.Appointments Is Nothing Then
                    Dim iDraggingApp As Integer = 0
                    For iDraggingApp = 0 To objDayView.Appointments.Count - 1 Step 1
                        Dim objAppToDrop As Appointment = objDayView.Appointments.Item(iDraggingApp)
                        If objAppToDrop.IsDragging = True Or objAppToDrop.IsStretchingToBottom = True Or objAppToDrop.IsStretchingToTop = True Then
                            objAppToDrop.IsReadyToDrag = False
                            objAppToDrop.IsDragging = False
                            objAppToDrop.IsStretchingToBottom = False
                            objAppToDrop.IsStretchingToTop = False
                            objAppToDrop.IsNewInDayView = False
                            objAppToDrop.DayViewSource = Nothing
                            objDayView.Deselect()
                            Me.ExtPaint()
                        End If
                    Next iDraggingApp
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces the default drag cursors whatever the drop effect: No when the pointer is left of
    ''' the container's origin, Hand everywhere else.
    ''' </summary>
    Protected Overrides Sub OnGiveFeedback(ByVal gfbevent As System.Windows.Forms.GiveFeedbackEventArgs)
        gfbevent.UseDefaultCursors = False

        Dim iLeftPos As Integer = Me.PointToClient(MousePosition).X
        If iLeftPos + Me.Left < 0 Then
            Me.Cursor = Cursors.No
        Else
            Me.Cursor = Cursors.Hand
        End If
    End Sub

    ''' <summary>
    ''' Hit test for an item's body using the rectangle from the last paint, with edges inclusive.
    ''' Only visible items on the view's date count. With isCheckAllow True (the default) it also
    ''' needs AllowItemDrag; callers pass False for hover, click and event routing, where that
    ''' setting does not apply.
    ''' </summary>
    Private Function AppReadyToDrag(ByVal objAppointment As Appointment, Optional ByVal isCheckAllow As Boolean = True) As Boolean
        'Checking if mouse pointer is upper appintment
        If objDayView.CheckAppDate(objAppointment.ItemDate) = True _
           And Me.IsAppointmentVisible(objAppointment) = True Then

            Dim recAppLeft As Integer = RecalcX(objAppointment.Left, False)
            Dim iMouseX As Integer = Me.PointToClient(MousePosition).X
            Dim iMouseY As Integer = Me.PointToClient(MousePosition).Y

            If (objDayView.AllowItemDrag Or isCheckAllow = False) _
               AndAlso (iMouseX >= recAppLeft And iMouseX <= recAppLeft + objAppointment.Width And iMouseY >= objAppointment.Top And iMouseY <= objAppointment.Top + objAppointment.Height) Then
                Return True
            End If
        End If

        Return False
    End Function

    ''' <summary>
    ''' Returns 1 when the pointer is within 2 pixels of the item's top edge, 2 for the bottom edge
    ''' and 0 otherwise, always requiring the pointer to be horizontally inside the item. For a very
    ''' short item within reach of both edges, the top wins. AllowItemStretch is required unless
    ''' isCheckAllow is False.
    ''' </summary>
    Private Function AppReadyToStretch(ByVal objAppointment As Appointment, Optional ByVal isCheckAllow As Boolean = True) As Int16
        If objDayView.CheckAppDate(objAppointment.ItemDate) = True _
           And Me.IsAppointmentVisible(objAppointment) = True Then

            Dim recAppLeft As Integer = RecalcX(objAppointment.Left, False)
            Dim iMouseX As Integer = Me.PointToClient(MousePosition).X
            Dim iMouseY As Integer = Me.PointToClient(MousePosition).Y
            If (objDayView.AllowItemStretch Or isCheckAllow = False) _
               AndAlso ((iMouseX >= recAppLeft And iMouseX <= recAppLeft + objAppointment.Width And Math.Abs(iMouseY - objAppointment.Top) <= 2) _
                        Or (iMouseX >= recAppLeft And iMouseX <= recAppLeft + objAppointment.Width And Math.Abs(iMouseY - (objAppointment.Top + objAppointment.Height)) <= 2)) Then

                'Mouse directly below the appointment top or bottom edge
                If iMouseX >= recAppLeft And _
                   iMouseX <= recAppLeft + objAppointment.Width And _
                   Math.Abs(iMouseY - objAppointment.Top) <= 2 Then
                    Return 1
                Else
                    Return 2
                End If
            End If
        End If

        Return 0
    End Function

    ' RecalcTimeByPosition returns the date part of input argument 'datePart'
    ' with the time of day recalculated from iPosition and current vscroll position (iPanTop)
    Private Function RecalcTimeByPosition(ByVal iPosition As Integer, ByVal datePart As Date) As Date
        ' Reverses the paint mapping: minutes = truncate((Y + iPanTop) / dblMinuteHeight) plus the
        ' first visible hour, added to datePart's date. Y 100 with iPanTop 0, 2.0 px/min and a
        ' first hour of 8 gives 50 + 480 = 530 minutes, which is 8:50. A total of 1440 minutes or
        ' more gives a time on the next date.
        Dim result As New Date(datePart.Year, datePart.Month, datePart.Day)

        Dim startHour As Int16 = 0
        Dim endHour As Int16 = 23
        If objDayView.VisibleHoursCount < 24 Then
            startHour = objDayView.VisibleHoursMin
            endHour = objDayView.VisibleHoursMax

        End If

        Dim iMinutes As Integer = CInt(Truncate((iPosition + iPanTop) / dblMinuteHeight) + startHour * 60)
        Dim iHours As Integer = CInt(Truncate(iMinutes / 60))

        iMinutes -= iHours * 60
        result = result.AddHours(iHours)
        result = result.AddMinutes(iMinutes)

        Return result
    End Function

#End Region

#Region "OTHER"

    ''' <summary>
    ''' These forwarding overrides do not call MyBase, so the matching events are raised by the
    ''' DayView and not by the panel itself.
    ''' </summary>
    Protected Overrides Sub OnDragLeave(ByVal e As System.EventArgs)
        objDayView.RaiseDragLeaveEvent(e, Utils.AreaCodes.DayViewPanel1, Me.PointToClient(MousePosition).X, Me.PointToClient(MousePosition).Y)
    End Sub

    Protected Overrides Sub OnHelpRequested(ByVal hevent As System.Windows.Forms.HelpEventArgs)
        objDayView.RaiseHelpRequestedEvent(hevent)
    End Sub

    ''' <summary>
    ''' A click focuses the DayView rather than the panel, so keyboard input goes to the owning
    ''' control.
    ''' </summary>
    Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
        objDayView.Focus()
    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
        objDayView.RaiseMouseEnterEvent(e)
    End Sub

    ''' <summary>
    ''' The leave is acted on only when the pointer is really outside the panel, with the left side
    ''' tested against the container's origin. A leave reported while the pointer is still within
    ''' bounds neither hides the tooltip nor raises the event.
    ''' </summary>
    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        Dim iLeftPos As Integer = Me.PointToClient(MousePosition).X
        Dim iTopPos As Integer = Me.PointToClient(MousePosition).Y
        'Mouse pointer outside day view area
        If (iLeftPos + Me.Left) < 0 Or iTopPos < 0 Or iLeftPos >= Me.Width Or iTopPos >= Me.Height Then

            objDayView.RaiseMouseLeaveEvent(e, Utils.AreaCodes.DayViewPanel1, iLeftPos, iTopPos)

            objToolTip.Hide(Me)
            objToolTip.Tag = Nothing
        End If
    End Sub

#End Region

End Class
