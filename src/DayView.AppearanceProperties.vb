' Exposes the DayView control's appearance and layout settings as designer-visible properties, and
' gives read access to layout sizes, drag state and per-appointment values. Most setters store the
' new value in a backing field first and then redraw the affected area: the appointments bar, the
' all-day bar, the title or the whole control. Any exception from that redraw is caught and passed
' to RaiseErrorEvent, so the assignment never throws from painting. The visible-hour setters
' instead re-run the resize handler to recompute the layout. The indexed Item accessors read the
' shared appointment list and fall back to an empty or default value when the list is missing or
' the index is past its end.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Partial Public Class DayView
    Inherits UserControl
    Implements ICloneable

#Region "Workday properties"

    ''' <summary>
    ''' Returns or sets the working day reverse highlight color of the DayView object
    ''' </summary>
    <Description("Returns or sets the working day reverse highlight color of the DayView object"), Category("DayView.Workday"), Cloneable(True)> _
    Public Property WorkDayColor() As Color
        Get
            Return colWorkDayColor
        End Get
        Set(ByVal Value As Color)
            ' The field is assigned before the redraw, so the new color persists even if
            ' repainting fails; the failure is only reported through RaiseErrorEvent.
            colWorkDayColor = Value
            Try
                RepaintAppointmentsBar()
            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Returns or sets the end time of the working day of the DayView object
    ''' </summary>
    <Description("Returns or sets the end time of the working day of the DayView object"), Category("DayView.Workday")> _
    Public Property WorkDayEndTime() As TimeSpan
        Get
            ' Only the time-of-day part of the stored DateTime is exposed, so a stored 17:30 on
            ' any day reads back as 17:30.
            Return dWorkDayEndTime.TimeOfDay
        End Get
        Set(ByVal Value As TimeSpan)
            ' Adding the difference of the tick counts makes the stored Ticks equal Value.Ticks,
            ' so the date part becomes the minimum date plus the span. Setting 17:30 stores 17:30
            ' on day one. A span of 25 hours would land on day two, and the getter would then
            ' return 01:00.
            dWorkDayEndTime = dWorkDayEndTime.AddTicks(Value.Ticks - dWorkDayEndTime.Ticks)
            Try
                RepaintAppointmentsBar()
            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Returns or sets the end time of the working day of the DayView object
    ''' </summary>
    <Description("Returns or sets the end time of the working day of the DayView object"), Category("DayView.Workday"), Cloneable(True), Browsable(False)> _
  Public Property WorkDayEndDateTime() As DateTime
        Get
            ' Shares dWorkDayEndTime with WorkDayEndTime. This form is hidden from the property
            ' grid and marked Cloneable, while the TimeSpan form carries no Cloneable attribute.
            Return dWorkDayEndTime
        End Get
        Set(ByVal Value As DateTime)
            ' The DateTime is stored as given, date part included; WorkDayEndTime still reads only
            ' its time of day.
            dWorkDayEndTime = Value
            Try
                RepaintAppointmentsBar()

            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try
        End Set
    End Property




    ''' <summary>
    ''' Returns or sets the start time of the working day of the DayView object
    ''' </summary>
    <Description("Returns or sets the start time of the working day of the DayView object"), Category("DayView.Workday")> _
    Public Property WorkDayStartTime() As TimeSpan
        Get
            ' Reads the time of day from the field shared with WorkDayStartDateTime.
            Return dWorkDayStartTime.TimeOfDay
        End Get
        Set(ByVal Value As TimeSpan)
            ' Uses the same tick arithmetic as WorkDayEndTime. Setting 08:00 leaves Ticks equal to
            ' eight hours' worth, so TimeOfDay reads back 08:00.
            dWorkDayStartTime = dWorkDayStartTime.AddTicks(Value.Ticks - dWorkDayStartTime.Ticks)
            Try
                RepaintAppointmentsBar()

            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Returns or sets the start time of the working day of the DayView object
    ''' </summary>
    <Description("Returns or sets the start time of the working day of the DayView object"), Category("DayView.Workday"), Cloneable(True), Browsable(False)> _
    Public Property WorkDayStartDateTime() As DateTime
        Get
            Return dWorkDayStartTime
        End Get
        Set(ByVal Value As DateTime)
            ' Stores the full DateTime directly; the TimeSpan property above reads only its time
            ' of day.
            dWorkDayStartTime = Value
            Try
                RepaintAppointmentsBar()
            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Returns or sets whether a defined period is reverse highlighted (i.e. working day) within the DayView object
    ''' </summary>
    <Description("Returns or sets whether a defined period is reverse highlighted (i.e. working day) within the DayView object"), Category("DayView.Workday"), Cloneable(True)> _
    Public Property WorkDayVisible() As Boolean
        Get
            Return bWorkDayVisible
        End Get
        Set(ByVal Value As Boolean)
            ' Only the flag changes; the color and the start and end fields stay stored for when
            ' the highlight is turned back on.
            bWorkDayVisible = Value
            Try
                RepaintAppointmentsBar()
            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try
        End Set
    End Property

#End Region

#Region "Weekend properties"

    ''' <summary>
    ''' Returns or sets the weekend day reverse highlight color of the DayView object
    ''' </summary>
    <Description("Returns or sets the weekend day reverse highlight color of the DayView object"), Category("DayView.Weekend"), Cloneable(True)> _
    Public Property WeekendDayColor() As Color
        Get
            Return colWeekendDayColor
        End Get
        Set(ByVal Value As Color)
            ' As with the workday color, the field is set before the redraw, so a failed repaint
            ' does not undo it.
            colWeekendDayColor = Value
            Try
                RepaintAppointmentsBar()

            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Returns or sets whether a defined period is reverse highlighted (i.e. weekend day) within the DayView object
    ''' </summary>
    <Description("Returns or sets whether a defined period is reverse highlighted (i.e. weekend day) within the DayView object"), Category("DayView.Weekend"), Cloneable(True)> _
    Public Property WeekendDayVisible() As Boolean
        Get
            Return bWeekendDayVisible
        End Get
        Set(ByVal Value As Boolean)
            ' Only the flag changes; WeekendDayColor is left as stored.
            bWeekendDayVisible = Value
            Try
                RepaintAppointmentsBar()

            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try
        End Set
    End Property

#End Region

#Region "TimeBar properties"


    ''' <summary>
    ''' Returns or sets time format (12h or 24h)
    ''' </summary>
    <Description("Returns or sets time format (12h or 24h)"), Category("DayView.TimeBar"), Cloneable(True)> _
    Public Property TimeFormat() As dvTimeSystem
        Get
            Return dvtsTimeFormat
        End Get
        Set(ByVal Value As dvTimeSystem)
            ' The field is stored before the switch, so a value matching neither case updates the
            ' format but leaves arrHourCaption as it was.
            dvtsTimeFormat = Value

            Select Case Value
                Case (dvTimeSystem.Hour12)
                    ' Captions are indexed by hour 0 to 23, and hours 13 to 23 repeat "01" to
                    ' "11". Hour 15 shows "03", hour 12 shows "12" and hour 0 shows "00"; the list
                    ' carries no AM/PM text.
                    Dim arr12Hours() As String = {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11"}
                    ' A new list replaces the old one, so any caption changed through HourCaption
                    ' is discarded whenever one of these two formats is assigned.
                    arrHourCaption = New List(Of String)(arr12Hours)
                Case (dvTimeSystem.Hour24)
                    Dim arr24Hours() As String = {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"}
                    arrHourCaption = New List(Of String)(arr24Hours)
            End Select

            Try
                ' The redraw runs after the caption list is replaced, so it sees the new captions.
                RepaintAppointmentsBar()
            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Returns or sets the minimum hour that can be viewed
    ''' </summary>
    <Description("Returns or sets the minimum hour that can be viewed"), Category("DayView.General"), Cloneable(True)> _
    Public Property VisibleHoursMin() As Short
        Get
            Return iVisibleHoursMin
        End Get
        Set(ByVal Value As Short)
            ' Negative values are raised to 0 before being stored.
            If Value < 0 Then
                Value = 0
            End If
            iVisibleHoursMin = Value
            ' Pushing the maximum up keeps min no greater than max. With max 17, setting min 20
            ' sets max to 20 as well.
            If iVisibleHoursMin > iVisibleHoursMax Then
                iVisibleHoursMax = iVisibleHoursMin
            End If
            ' The resize handler is called directly with no sender or event arguments to recompute
            ' the layout for the new hour range. It must therefore not depend on either argument.
            DayView_Resize(Nothing, Nothing)
        End Set
    End Property

    ''' <summary>
    ''' Returns or sets the maximum hour that can be viewed
    ''' </summary>
    <Description("Returns or sets the maximum hour that can be viewed"), Category("DayView.General"), Cloneable(True)> _
    Public Property VisibleHoursMax() As Short
        Get
            Return iVisibleHoursMax
        End Get
        Set(ByVal Value As Short)
            If Value < 0 Then
                Value = 0
            End If
            ' The value is clamped to 0 to 23, so 30 becomes 23 and -4 becomes 0.
            If Value > 23 Then
                Value = 23
            End If
            iVisibleHoursMax = Value
            ' Here the minimum is pulled down instead. With min 8, setting max 5 sets min to 5.
            If iVisibleHoursMin > iVisibleHoursMax Then
                iVisibleHoursMin = iVisibleHoursMax
            End If
            DayView_Resize(Nothing, Nothing)
        End Set
    End Property

#End Region

#Region "Appointment properties"

    ''' <summary>
    ''' Returns or sets the color of the appointments' shadow
    ''' </summary>
    <Description("Returns or sets the color of the appointments' shadow"), Category("DayView.Appearance"), Cloneable(True)> _
    Public Property ShadowColor() As Color
        Get
            Return colShadowColor
        End Get
        Set(ByVal Value As Color)
            ' Only the field changes and no redraw is requested, so the new shadow color appears
            ' at the next paint that happens for another reason.
            colShadowColor = Value
        End Set
    End Property

#End Region

#Region "Title properties"

    ''' <summary>
    ''' Returns set of colors which are used to fill backgound of the title
    ''' </summary>
    <Description("Returns set of colors which are used to fill backgound of the title"), Category("DayView.Title"), Cloneable(True)> _
   Public Property TitleBarDefaultColors() As Color()
        Get
            ' A fresh two-element array is built on every read, so writing into the returned array
            ' does not change the title colors. Assign a new array through the setter instead.
            Dim Colors(1) As Color
            Colors(0) = colTitleDefaultColor1
            Colors(1) = colTitleDefaultColor2
            Return Colors
        End Get
        Set(ByVal Value As Color())
            ' A Nothing or empty array is ignored entirely: no field changes and no redraw.
            If Not (Value Is Nothing) AndAlso Value.Length > 0 Then
                colTitleDefaultColor1 = Value(0)
                ' A single color fills both slots, so {Blue} sets both to Blue; elements after the
                ' second are ignored.
                If Value.Length > 1 Then
                    colTitleDefaultColor2 = Value(1)
                Else
                    colTitleDefaultColor2 = Value(0)
                End If
                Try
                    RefreshTitle()

                Catch ex As Exception
                    RaiseErrorEvent(ex)
                End Try
            End If
        End Set
    End Property

    ''' <summary>
    ''' Returns set of color which are used to fill backgound of the title for today
    ''' </summary>
    <Description("Returns set of color which are used to fill backgound of the title for today"), Category("DayView.Title"), Cloneable(True)> _
    Public Property TitleBarTodayColors() As Color()
        Get
            ' Built fresh on each read, like TitleBarDefaultColors, so edits to the returned array
            ' are not seen by the control.
            Dim Colors(1) As Color
            Colors(0) = colTitleTodayColor1
            Colors(1) = colTitleTodayColor2
            Return Colors
        End Get
        Set(ByVal Value As Color())
            ' Follows the same rules as TitleBarDefaultColors: Nothing or empty is ignored, and a
            ' single color is used for both slots.
            If Not (Value Is Nothing) AndAlso Value.Length > 0 Then
                colTitleTodayColor1 = Value(0)
                If Value.Length > 1 Then
                    colTitleTodayColor2 = Value(1)
                Else
                    colTitleTodayColor2 = Value(0)
                End If
                Try
                    RefreshTitle()
                Catch ex As Exception
                    RaiseErrorEvent(ex)
                End Try
            End If
        End Set
    End Property

#End Region

#Region "Border properties"

    ''' <summary>
    ''' Returns or sets the border style of the control
    ''' </summary>
    <Description("Returns or sets the border style of the control"), Category("DayView.Appearance"), Cloneable(True)> _
    Public Property BorderStyle() As dvTitleBorderStyle
        Get
            Return dvbsBorderStyle
        End Get
        Set(ByVal Value As dvTitleBorderStyle)
            dvbsBorderStyle = Value
            Try
                ' Control.Refresh invalidates and repaints the whole control synchronously before
                ' RefreshBorder and RefreshTitle run. Both of those therefore draw after the full
                ' repaint has finished.
                Me.Refresh()
                RefreshBorder()
                RefreshTitle()
            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Returns or sets the default control's border color
    ''' </summary>
    <Description("Returns or sets the default control's border color"), Category("DayView.Appearance"), Cloneable(True)> _
    Public Property BorderDefaultColor() As Color
        Get
            Return colBorderDefaultColor
        End Get
        Set(ByVal Value As Color)
            colBorderDefaultColor = Value
            Try
                ' Follows the same repaint order as BorderStyle: whole control, then border, then
                ' title.
                Me.Refresh()
                RefreshBorder()
                RefreshTitle()

            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Returns or sets the today control's border color
    ''' </summary>
    <Description("Returns or sets the today control's border color"), Category("DayView.Appearance"), Cloneable(True)> _
   Public Property BorderTodayColor() As Color
        Get
            Return colBorderTodayColor
        End Get
        Set(ByVal Value As Color)
            colBorderTodayColor = Value
            Try
                ' Follows the same order again, so a today-border change redraws exactly what a
                ' default-border change does.
                Me.Refresh()
                RefreshBorder()
                RefreshTitle()

            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Returns or sets the all day area border style
    ''' </summary>
    <Description("Returns or sets the all day area border style"), Category("DayView.Appearance"), Cloneable(True)> _
    Public Property AllDayBorderStyle() As dvTitleBorderStyle
        Get
            Return dvbsAllDayBorderStyle
        End Get
        Set(ByVal Value As dvTitleBorderStyle)
            dvbsAllDayBorderStyle = Value
            Try
                ' The all-day bar is repainted before the appointments bar, the same order
                ' AllDayBorderColor uses.
                RepaintAllAppointmentsBar()
                RepaintAppointmentsBar()

            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Returns or sets the all day area border color
    ''' </summary>
    <Description("Returns or sets the all day area border color"), Category("DayView.Appearance"), Cloneable(True)> _
    Public Property AllDayBorderColor() As Color
        Get
            Return colAllDayBorderColor
        End Get
        Set(ByVal Value As Color)
            colAllDayBorderColor = Value
            Try
                ' Follows the same two-bar repaint order as AllDayBorderStyle.
                RepaintAllAppointmentsBar()
                RepaintAppointmentsBar()

            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try
        End Set
    End Property

#End Region

#Region "Time bar border properties"

    ''' <summary>
    ''' Returns or sets the time bar border style
    ''' </summary>
    <Description("Returns or sets the time bar border style"), Category("DayView.Timebar"), Cloneable(True)> _
    Public Property TimeBarBorderStyle() As dvTitleBorderStyle
        Get
            Return dvbsTimeBarBorderStyle
        End Get
        Set(ByVal Value As dvTitleBorderStyle)
            dvbsTimeBarBorderStyle = Value
            Try
                ' Only the appointments bar is repainted for this change; the title and all-day
                ' bar are left alone.
                RepaintAppointmentsBar()

            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Returns or sets the time bar border color
    ''' </summary>
    <Description("Returns or sets the time bar border color"), Category("DayView.Timebar"), Cloneable(True)> _
    Public Property TimeBarBorderColor() As Color
        Get
            Return colTimeBarBorderColor
        End Get
        Set(ByVal Value As Color)
            colTimeBarBorderColor = Value
            Try
                ' Follows the same single-bar redraw as TimeBarBorderStyle.
                RepaintAppointmentsBar()

            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Returns or sets the flag for using special colors for selecting of the appointments
    ''' </summary>
    <Description("Returns or sets the flag for using special colors for selecting of the appointments"), Category("DayView.Timebar"), Cloneable(True), Browsable(False)> _
    Public Property IsUseSelectedColors() As Boolean
        Get
            Return bIsUseSelectedColors
        End Get
        Set(ByVal Value As Boolean)
            ' Stored with no redraw; the flag is hidden from the designer.
            bIsUseSelectedColors = Value
        End Set
    End Property

#End Region

#Region "Selected item border properties"

    ''' <summary>
    ''' Returns or sets the selected item's border color
    ''' </summary>
    <Description("Returns or sets the selected item's border color"), Category("DayView.Appearance"), Cloneable(True)> _
    Public Property AppSelectedBorderColor() As Color
        Get
            Return colAppSelectedBorderColor
        End Get
        Set(ByVal Value As Color)
            colAppSelectedBorderColor = Value
            Try
                ' Changes to the selected-item border color repaint the whole control through
                ' Refresh rather than a single bar.
                Me.Refresh()

            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try
        End Set
    End Property


    ''' <summary>
    ''' Returns or sets the item's border color
    ''' </summary>
    <Description("Returns or sets the item's border color"), Category("DayView.Appearance"), Cloneable(True)> _
    Public Property AppDefaultBorderColor() As Color
        Get
            Return colAppDefaultBorderColor
        End Get
        Set(ByVal Value As Color)
            colAppDefaultBorderColor = Value
            Try
                ' Also a whole-control Refresh, matching AppSelectedBorderColor.
                Me.Refresh()

            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Returns or sets the database field to be used to store appointment Border Color
    ''' </summary>
    <Description("Returns or sets the database field to be used to store appointment Border Color"), Category("DayView.Appointment.Datasource"), Cloneable(True)> _
    Public Property ItemFieldBorderColor() As Integer
        Get
            Return iItemFieldBorderColor
        End Get
        Set(ByVal Value As Integer)
            ' The number is stored as given, with no range check and no redraw.
            iItemFieldBorderColor = Value
        End Set
    End Property

#End Region

#Region "All day appointments properties"

    ''' <summary>
    ''' Returns or sets the visibility of the allday appointments
    ''' </summary>
    <Description("Returns or sets the visibility of the allday appointments"), Category("DayView.Appearance"), Cloneable(True)> _
    Public Property AllDayVisible() As Boolean
        Get
            Return bAllDayVisible
        End Get
        Set(ByVal Value As Boolean)
            bAllDayVisible = Value
            Try
                ' The all-day bar is refreshed with True first. HourAutoSize is then set to True,
                ' so that property's setter runs after the bar reflects the new visibility. A
                ' failure in either step goes to RaiseErrorEvent.
                RefreshAllAppointmentsBar(True)
                HourAutoSize = True
            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try
        End Set
    End Property

#End Region

#Region "Various properties"

    ''' <summary>
    ''' Returns the title bar height
    ''' </summary>
    <Browsable(False), Cloneable(False), Description("Returns the title bar height"), Category("DayView.Title")> _
    Public ReadOnly Property TitleBarHeight() As Integer
        Get
            ' The result is assigned through the property name. IIf evaluates both arguments, so
            ' panTitle.Height is read even when the title is hidden, and the result is 0 in that
            ' case.
            TitleBarHeight = CInt(IIf(bTitleVisible, panTitle.Height, 0))
        End Get
    End Property

#End Region


#Region "Various properties"


    ''' <summary>
    ''' Returns the all day appointment area height
    ''' </summary>
    <Browsable(False), Cloneable(False), Description("Returns the all day appointment area height"), Category("DayView.Appearance")> _
    Public ReadOnly Property AllDayHeight() As Integer
        Get
            ' Reports the all-day panel's current height, or 0 when all-day appointments are
            ' hidden, whatever height the panel actually has.
            Return CInt(IIf(bAllDayVisible, DayViewPanel2.Height, 0))
        End Get
    End Property

    ''' <summary>
    ''' Returns the appointment area height
    ''' </summary>
    <Browsable(False), Cloneable(False), Description("Returns the appointment area height"), Category("DayView.Appearance")> _
    Public ReadOnly Property AppointmentAreaHeight() As Integer
        Get
            ' Unlike AllDayHeight, this value is never reported as zero because of a visibility
            ' flag.
            Return DayViewPanel1.Height
        End Get
    End Property

#End Region

#Region "Tooltip properties"

    ''' <summary>
    ''' Returns or sets the visibility of the appointments' tooltips
    ''' </summary>
    <Description("Returns or sets the visibility of the appointments' tooltips"), Category("DayView.Appointment.Appearance"), Cloneable(True)> _
    Public Property ToolTipEnabled() As Boolean
        Get
            Return bToolTipEnabled
        End Get
        Set(ByVal Value As Boolean)
            ' Stored only; no redraw or tooltip refresh happens here.
            bToolTipEnabled = Value
        End Set
    End Property


    ''' <summary>
    ''' Returns or sets the database field to be used to store appointment tooltip string
    ''' </summary>
    <Description("Returns or sets the database field to be used to store appointment tooltip string"), Category("DayView.Appointment.Datasource"), Cloneable(True)> _
    Public Property ItemFieldToolTip() As Integer
        Get
            Return iItemFieldToolTip
        End Get
        Set(ByVal Value As Integer)
            ' Stored as given, with no check and no redraw.
            iItemFieldToolTip = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the all day appointment area minimum height
    ''' </summary>
    <Browsable(False), Cloneable(False), Description("Returns the all day appointment area minimum height"), Category("DayView.Appearance")> _
     Public ReadOnly Property AllDayMinimumHeight() As Integer
        Get
            ' Unlike AllDayHeight, this comes from AllDayAppointmentsBarHeight rather than the
            ' panel's actual height. It is also 0 when all-day appointments are hidden.
            Return CInt(IIf(bAllDayVisible, AllDayAppointmentsBarHeight(), 0))
        End Get
    End Property

#End Region

    ''' <summary>
    ''' The scroll bar bounds pass straight through from VScrollBar1 for use elsewhere in the
    ''' control.
    ''' </summary>
    Friend ReadOnly Property ScrollBarMaximum() As Integer
        Get
            ScrollBarMaximum = VScrollBar1.Maximum
        End Get
    End Property

    Friend ReadOnly Property ScrollBarMinimum() As Integer
        Get
            Return VScrollBar1.Minimum
        End Get
    End Property


    ''' <summary>
    ''' Returns the width of the Scroll Bar
    ''' </summary>
    Friend ReadOnly Property ScrollBarWidth() As Integer
        Get
            ' The width comes from panScrollBar, the container panel, not from VScrollBar1 itself.
            Return panScrollBar.Width
        End Get
    End Property

    Friend ReadOnly Property VisibleHoursCount() As Short
        Get
            ' Equal minimum and maximum count as the full day, so min 5 and max 5 give 24, not 1.
            If VisibleHoursMin = VisibleHoursMax Then
                Return 24
            End If
            ' Otherwise the range is inclusive, so min 8 and max 17 give 10 hours.
            Return CShort(VisibleHoursMax - VisibleHoursMin + 1)
        End Get
    End Property

    Friend Property DayViewHeight() As Integer
        Get
            ' This is the height left for the hour grid: control height, minus the title panel
            ' when visible, minus the all-day bar height. Height 600, title 30 and all-day bar 50
            ' give 520.
            Dim iHeight As Integer
            If TitleBarVisible Then
                iHeight = Me.Height - panTitle.Height
            Else
                iHeight = Me.Height
            End If
            ' AllDayAppointmentsBarHeight is subtracted whether or not all-day appointments are
            ' visible.
            iHeight = iHeight - AllDayAppointmentsBarHeight()
            Return iHeight
        End Get
        Set(ByVal Value As Integer)
            ' This is the inverse of the getter. With the same title of 30 and all-day bar of 50,
            ' setting 520 makes the control 600 high.
            Dim iHeight As Integer
            If TitleBarVisible Then
                iHeight = Value + panTitle.Height
            Else
                iHeight = Value
            End If
            iHeight = iHeight + AllDayAppointmentsBarHeight()
            Me.Height = iHeight
        End Set
    End Property

    Friend ReadOnly Property DayViewHeight2() As Integer
        Get
            Dim iHeight As Integer
            If TitleBarVisible Then
                iHeight = Me.Height - panTitle.Height
            Else
                iHeight = Me.Height
            End If
            ' Matches DayViewHeight except that the actual DayViewPanel2 height is subtracted
            ' instead of the computed all-day bar height. The two results differ whenever the
            ' panel's size differs from that computed value.
            iHeight = iHeight - DayViewPanel2.Height
            Return iHeight
        End Get
    End Property

    Friend ReadOnly Property Appointments() As List(Of Appointment)
        Get
            ' Returns the control's own list instance, so anything added or removed through it
            ' changes the appointments the control holds.
            Return arrAppointments
        End Get
    End Property

    Friend ReadOnly Property HourHeightReal() As Integer
        Get
            ' HourHeight / 4 is floating-point division, and truncating then multiplying back
            ' rounds down to a multiple of 4. So 37 becomes 36 and 40 stays 40, and the height
            ' splits into four equal whole-pixel parts.
            Return CInt(Math.Truncate(HourHeight / 4) * 4)
        End Get
    End Property

    Friend Property IsDraggingInternal() As Boolean
        Get
            ' The drag and stretch flags are plain read/write passthroughs to shared fields.
            ' Whichever code sets one must also clear it, because setting one flag does not reset
            ' the others.
            Return bIsDragging
        End Get
        Set(ByVal Value As Boolean)
            bIsDragging = Value
        End Set
    End Property

    Friend Property IsStretchingBottomInternal() As Boolean
        Get
            Return bIsStretchingBottom
        End Get
        Set(ByVal Value As Boolean)
            bIsStretchingBottom = Value
        End Set
    End Property

    Friend Property IsStretchingTopInternal() As Boolean
        Get
            Return bIsStretchingTop
        End Get
        Set(ByVal Value As Boolean)
            bIsStretchingTop = Value
        End Set
    End Property

    Friend ReadOnly Property DayViewPanel1Height() As Integer
        Get
            ' Returns the same value as the public AppointmentAreaHeight.
            Return DayViewPanel1.Height
        End Get
    End Property

    Friend ReadOnly Property IsNeedToSnapWhileDragging() As Boolean
        Get
            ' Read-only here; this property offers no way to change bIsNeedToSnapWhileDragging.
            Return bIsNeedToSnapWhileDragging
        End Get
    End Property

#Region "Appointment item properties"

    Public ReadOnly Property ItemBackColor(ByVal appIndex As Short) As String
        Get
            Dim sValue As String = ""
            ' This guard is repeated by every indexed Item accessor below. If the list is Nothing
            ' or appIndex is not below Count, the accessor returns its default (empty string,
            ' DateTime.MinValue or False) instead of throwing.
            If Not (arrAppointments Is Nothing) AndAlso arrAppointments.Count > appIndex Then
                ' Colors become text in one of two forms. A known color gives its KnownColor name,
                ' such as "Red". Any other color gives its signed ARGB integer, so an opaque
                ' FromArgb(255, 0, 0), which is not a known color, gives "-65536".
                If arrAppointments(appIndex).ItemBackColor.IsKnownColor Then
                    sValue = arrAppointments(appIndex).ItemBackColor.ToKnownColor().ToString()
                Else
                    sValue = arrAppointments(appIndex).ItemBackColor.ToArgb().ToString()
                End If
            End If
            Return sValue
        End Get
    End Property

    Public ReadOnly Property ItemBackColor2(ByVal appIndex As Short) As String
        Get
            Dim sValue As String = ""
            If Not (arrAppointments Is Nothing) AndAlso arrAppointments.Count > appIndex Then
                ' Follows the same color-to-text rule as ItemBackColor, applied to the second back
                ' color.
                If arrAppointments(appIndex).ItemBackColor2.IsKnownColor Then
                    sValue = arrAppointments(appIndex).ItemBackColor2.ToKnownColor().ToString()
                Else
                    sValue = arrAppointments(appIndex).ItemBackColor2.ToArgb().ToString()
                End If
            End If
            Return sValue
        End Get
    End Property

    Public ReadOnly Property ItemBorderColor(ByVal appIndex As Short) As String
        Get
            Dim sValue As String = ""
            If Not (arrAppointments Is Nothing) AndAlso arrAppointments.Count > appIndex Then
                ' Follows the same name-or-ARGB rule as ItemBackColor, applied to the border
                ' color.
                If arrAppointments(appIndex).ItemBorderColor.IsKnownColor Then
                    sValue = arrAppointments(appIndex).ItemBorderColor.ToKnownColor().ToString()
                Else
                    sValue = arrAppointments(appIndex).ItemBorderColor.ToArgb().ToString()
                End If
            End If
            Return sValue
        End Get
    End Property

    Public ReadOnly Property ItemCategory(ByVal appIndex As Short) As String
        Get
            Dim sValue As String = ""
            If Not (arrAppointments Is Nothing) AndAlso arrAppointments.Count > appIndex Then
                ' Follows the shared guard: the category string when the index is in range,
                ' otherwise the empty default.
                sValue = arrAppointments(appIndex).ItemCategory
            End If
            Return sValue
        End Get
    End Property

    Public ReadOnly Property ItemClass(ByVal appIndex As Short) As String
        Get
            Dim sValue As String = ""
            If Not (arrAppointments Is Nothing) AndAlso arrAppointments.Count > appIndex Then
                sValue = arrAppointments(appIndex).ItemClass
            End If
            Return sValue
        End Get
    End Property

    Public ReadOnly Property ItemDate(ByVal appIndex As Short) As DateTime
        Get
            ' DateTime.MinValue is returned for a missing appointment, so callers must test for it
            ' before treating the value as a real date.
            Dim dValue As DateTime = DateTime.MinValue
            If Not (arrAppointments Is Nothing) AndAlso arrAppointments.Count > appIndex Then
                dValue = arrAppointments(appIndex).ItemDate
            End If
            Return dValue
        End Get
    End Property

    Public ReadOnly Property ItemDTStamp(ByVal appIndex As Short) As String
        Get
            Dim sValue As String = ""
            If Not (arrAppointments Is Nothing) AndAlso arrAppointments.Count > appIndex Then
                sValue = arrAppointments(appIndex).ItemDTStamp
            End If
            Return sValue
        End Get
    End Property

    Public ReadOnly Property ItemEndTime(ByVal appIndex As Short) As DateTime
        Get
            ' Uses the same MinValue fallback as ItemDate.
            Dim dValue As DateTime = DateTime.MinValue
            If Not (arrAppointments Is Nothing) AndAlso arrAppointments.Count > appIndex Then
                dValue = arrAppointments(appIndex).ItemEndTime
            End If
            Return dValue
        End Get
    End Property

    Public ReadOnly Property ItemForeColor(ByVal appIndex As Short) As String
        Get
            Dim sValue As String = ""
            If Not (arrAppointments Is Nothing) AndAlso arrAppointments.Count > appIndex Then
                ' Follows the same name-or-ARGB rule as ItemBackColor.
                If arrAppointments(appIndex).ItemForeColor.IsKnownColor Then
                    sValue = arrAppointments(appIndex).ItemForeColor.ToKnownColor().ToString()
                Else
                    sValue = arrAppointments(appIndex).ItemForeColor.ToArgb().ToString()
                End If
            End If
            Return sValue
        End Get
    End Property

    Public ReadOnly Property ItemLocation(ByVal appIndex As Short) As String
        Get
            Dim sValue As String = ""
            If Not (arrAppointments Is Nothing) AndAlso arrAppointments.Count > appIndex Then
                sValue = arrAppointments(appIndex).ItemLocation
            End If
            Return sValue
        End Get
    End Property

    Public ReadOnly Property ItemOrganizer(ByVal appIndex As Short) As String
        Get
            Dim sValue As String = ""
            If Not (arrAppointments Is Nothing) AndAlso arrAppointments.Count > appIndex Then
                sValue = arrAppointments(appIndex).ItemOrganizer
            End If
            Return sValue
        End Get
    End Property

    Public ReadOnly Property ItemPriority(ByVal appIndex As Short) As String
        Get
            Dim sValue As String = ""
            If Not (arrAppointments Is Nothing) AndAlso arrAppointments.Count > appIndex Then
                sValue = arrAppointments(appIndex).ItemPriority
            End If
            Return sValue
        End Get
    End Property

    Public ReadOnly Property ItemSequence(ByVal appIndex As Short) As String
        Get
            Dim sValue As String = ""
            If Not (arrAppointments Is Nothing) AndAlso arrAppointments.Count > appIndex Then
                sValue = arrAppointments(appIndex).ItemSequence
            End If
            Return sValue
        End Get
    End Property

    Public ReadOnly Property ItemStartTime(ByVal appIndex As Short) As DateTime
        Get
            Dim dValue As DateTime = DateTime.MinValue
            ' Uses the same MinValue fallback as ItemDate and ItemEndTime.
            If Not (arrAppointments Is Nothing) AndAlso arrAppointments.Count > appIndex Then
                dValue = arrAppointments(appIndex).ItemStartTime
            End If
            Return dValue
        End Get
    End Property

    Public ReadOnly Property ItemTag(ByVal appIndex As Short) As String
        Get
            Dim sValue As String = ""
            If Not (arrAppointments Is Nothing) AndAlso arrAppointments.Count > appIndex Then
                sValue = arrAppointments(appIndex).ItemTag
            End If
            Return sValue
        End Get
    End Property

    Public ReadOnly Property ItemText(ByVal appIndex As Short) As String
        Get
            Dim sValue As String = ""
            If Not (arrAppointments Is Nothing) AndAlso arrAppointments.Count > appIndex Then
                sValue = arrAppointments(appIndex).ItemText
            End If
            Return sValue
        End Get
    End Property

    Public ReadOnly Property ItemTitle(ByVal appIndex As Short) As Boolean
        Get
            ' The result is False both for a missing appointment and for one whose ItemTitle is
            ' False, so it cannot tell the two cases apart.
            Dim bValue As Boolean = False
            If Not (arrAppointments Is Nothing) AndAlso arrAppointments.Count > appIndex Then
                bValue = arrAppointments(appIndex).ItemTitle
            End If
            Return bValue
        End Get
    End Property

    Public ReadOnly Property ItemTitleBackColor(ByVal appIndex As Short) As String
        Get
            Dim sValue As String = ""
            If Not (arrAppointments Is Nothing) AndAlso arrAppointments.Count > appIndex Then
                ' Follows the same name-or-ARGB rule as ItemBackColor, applied to the title
                ' background.
                If arrAppointments(appIndex).ItemTitleBackColor.IsKnownColor Then
                    sValue = arrAppointments(appIndex).ItemTitleBackColor.ToKnownColor().ToString()
                Else
                    sValue = arrAppointments(appIndex).ItemTitleBackColor.ToArgb().ToString()
                End If
            End If
            Return sValue
        End Get
    End Property

    Public ReadOnly Property ItemTitleForeColor(ByVal appIndex As Short) As String
        Get
            Dim sValue As String = ""
            If Not (arrAppointments Is Nothing) AndAlso arrAppointments.Count > appIndex Then
                ' Follows the same name-or-ARGB rule as ItemBackColor, applied to the title text
                ' color.
                If arrAppointments(appIndex).ItemTitleForeColor.IsKnownColor Then
                    sValue = arrAppointments(appIndex).ItemTitleForeColor.ToKnownColor().ToString()
                Else
                    sValue = arrAppointments(appIndex).ItemTitleForeColor.ToArgb().ToString()
                End If
            End If
            Return sValue
        End Get
    End Property

    Public ReadOnly Property ItemTitleIconPath(ByVal appIndex As Short) As String
        Get
            Dim sValue As String = ""
            If Not (arrAppointments Is Nothing) AndAlso arrAppointments.Count > appIndex Then
                ' The path string is returned as stored; nothing here checks that it exists.
                sValue = arrAppointments(appIndex).ItemTitleIconPath
            End If
            Return sValue
        End Get
    End Property

    Public ReadOnly Property ItemTitleString(ByVal appIndex As Short) As String
        Get
            Dim sValue As String = ""
            If Not (arrAppointments Is Nothing) AndAlso arrAppointments.Count > appIndex Then
                sValue = arrAppointments(appIndex).ItemTitleString
            End If
            Return sValue
        End Get
    End Property

    Public ReadOnly Property ItemTrans(ByVal appIndex As Short) As String
        Get
            Dim sValue As String = ""
            If Not (arrAppointments Is Nothing) AndAlso arrAppointments.Count > appIndex Then
                ' ItemTrans reads the same ItemTransparent member as the ItemTransparent property
                ' below, so both return equal values.
                sValue = arrAppointments(appIndex).ItemTransparent
            End If
            Return sValue
        End Get
    End Property

    Public ReadOnly Property ItemTransparent(ByVal appIndex As Short) As String
        Get
            Dim sValue As String = ""
            If Not (arrAppointments Is Nothing) AndAlso arrAppointments.Count > appIndex Then
                sValue = arrAppointments(appIndex).ItemTransparent
            End If
            Return sValue
        End Get
    End Property

    Public ReadOnly Property ItemUID(ByVal appIndex As Short) As String
        Get
            Dim sValue As String = ""
            If Not (arrAppointments Is Nothing) AndAlso arrAppointments.Count > appIndex Then
                sValue = arrAppointments(appIndex).ItemUID
            End If
            Return sValue
        End Get
    End Property

    Public ReadOnly Property ItemIsAllDayApp(ByVal appIndex As Short) As String
        Get
            Dim bValue As Boolean = False
            If Not (arrAppointments Is Nothing) AndAlso arrAppointments.Count > appIndex Then
                bValue = arrAppointments(appIndex).ItemIsAllDayApp
            End If
            ' The Boolean is converted with CStr, so callers get "True" or "False", and "False"
            ' for a missing appointment too.
            Return CStr(bValue)
        End Get
    End Property

    Public WriteOnly Property HourCaption(ByVal iHour As Short) As String
        Set(ByVal Value As String)
            ' Replaces one hour caption in place when the list exists and iHour is below its
            ' count. Any other index, such as 24 with the usual 24 captions, is dropped silently,
            ' and no redraw is requested.
            If Not (HourCaption() Is Nothing) AndAlso HourCaption().Count > iHour Then
                HourCaption().Item(iHour) = Value
            End If
        End Set
    End Property

#End Region

End Class
