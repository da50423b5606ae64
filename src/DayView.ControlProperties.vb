' Exposes the DayView control's appearance and behaviour settings as designer-visible properties,
' each backed by a private field of this partial class. Most setters store the new value first and
' then ask for a redraw of the part it affects: the appointments bar for lunch break, marker and
' time bar settings, the title for title settings, and the whole control for appointment fonts and
' the time bar theme. Each redraw call sits in a Try block that sends exceptions to
' RaiseErrorEvent instead of the caller, so a failed repaint still leaves the new value stored.
' Behaviour flags, the snap size and the appointment limit only store their value and take effect
' wherever other code reads them.
#Region " Imports "

Imports System
Imports System.Drawing
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Windows.Forms

#End Region

#Region " DayView Class "

Partial Public Class DayView
    Inherits System.Windows.Forms.UserControl

#Region " Control Properties "

#Region " General Properties "


    ''' <summary>
    ''' The font is stored before the refresh, so an exception from Me.Refresh is reported through
    ''' RaiseErrorEvent while the new font stays in place. This setter refreshes the whole control
    ''' rather than only the appointments bar, and a Nothing font is stored without a check.
    ''' </summary>
    <Cloneable(True), _
    Category("DayView.Appointment.Appearance"), _
    Description("Returns or sets the font for appointments within a DayView object")> _
    Public Property ItemFont() As Font
        Get
            Return fntItemFont
        End Get
        Set(ByVal Value As Font)
            fntItemFont = Value
            Try
                Me.Refresh()
            Catch Ex As Exception
                RaiseErrorEvent(Ex)
            End Try
        End Set
    End Property
	
	

    ''' <summary>
    ''' Friend, so only code in the same assembly can assign it. Unlike the font setters it triggers
    ''' no redraw, so a new image list shows only on the next repaint caused by something else.
    ''' </summary>
    <Category("DayView.Appointment.General"), _
     Description("Returns or sets the ItemIconImageList control which is used for displaying icons in the titlebars of " & _
                 "appointments within a DayView object.")> _
    Friend Property ItemIconImageList() As ImageList
        Get
            Return ilItemIconImageList
        End Get

        Set(ByVal Value As ImageList)
            ilItemIconImageList = Value
        End Set
    End Property


    ''' <summary>
    ''' Follows the same store-then-refresh pattern as ItemFont, including a full Me.Refresh and no
    ''' check for Nothing.
    ''' </summary>
    <Cloneable(True), _
    Category("DayView.Appointment.Appearance"), _
    Description("Returns or sets the font for appointments title within a DayView object")> _
    Public Property ItemTitleFont() As Font
        Get
            Return fntItemTitleFont
        End Get
        Set(ByVal Value As Font)
            fntItemTitleFont = Value
            Try
                Me.Refresh()
            Catch Ex As Exception
                RaiseErrorEvent(Ex)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Stores the code and, once both code and name are non-empty, checks the pair. kGen.KeyGen is
    ''' called with the name, SoftwareKey and 1, and its result must equal the stored code for the
    ''' control to count as registered.
    ''' </summary>
    <Description("Returns or sets the Licence Code that with the LicenceName property enables the full version of " & _
                    "the DayView"), _
    Category("DayView.General")> _
    Public Property LicenceCode() As String
        Get
            Return SCode
        End Get
        Set(ByVal Value As String)
            SCode = Value
            ' LicenceName runs the same check, so the order of assignment does not matter: the
            ' check fires on whichever assignment completes the pair. Example: setting LicenceName
            ' first while the code is empty skips the check, and the later LicenceCode assignment
            ' runs it. Because And does not short-circuit, both comparisons are evaluated.
            If SCode <> "" And NCode <> "" Then
                ' pRegistered is only ever set to True in these setters. A failing pair shows a
                ' modal MsgBox from inside the setter and leaves pRegistered as it was.
                If kGen.KeyGen(NCode, SoftwareKey, 1) = SCode Then pRegistered = True Else MsgBox("You have entered an invalid LicenceCode or LicenceName")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Mirrors LicenceCode: it stores the name and reruns the same pair check.
    ''' </summary>
    <Description("Returns or sets the Licence Name that with the LicenceCode property enables the full version of " & _
                    "the DayView "), _
    Category("DayView.General")> _
    Public Property LicenceName() As String
        Get
            Return NCode
        End Get
        Set(ByVal Value As String)
            NCode = Value
            If SCode <> "" And NCode <> "" Then
                ' Same comparison as in LicenceCode; the name is the input to KeyGen and the code
                ' is what the result is compared against.
                If kGen.KeyGen(NCode, SoftwareKey, 1) = SCode Then pRegistered = True Else MsgBox("You have entered an invalid LicenceCode or LicenceName")
            End If
        End Set
    End Property

#End Region

#Region " Lunch Break Properties "


    ''' <summary>
    ''' Lunch break settings repaint only the appointments bar, not the title or the whole control.
    ''' </summary>
    <Cloneable(True), _
    Category("DayView.LunchBreak"), _
    Description("Returns or sets the lunch break color of the DayView object")> _
    Public Property LunchBreakColor() As Color
        Get
            Return colLunchBreakColor
        End Get
        Set(ByVal Value As Color)
            colLunchBreakColor = Value
            Try
                RepaintAppointmentsBar()
            Catch Ex As Exception
                RaiseErrorEvent(Ex)
            End Try
        End Set
    End Property


    ''' <summary>
    ''' Shares the field dLunchBreakEndTime with LunchBreakEndTime. Browsable(False) hides this
    ''' DateTime form from the property grid, so the designer shows only the TimeSpan form, while
    ''' code can still assign a full DateTime.
    ''' </summary>
    <Category("DayView.LunchBreak"), _
    Browsable(False), _
    Cloneable(True), _
    Description("Returns or sets the end time of the lunch break of the DayView object")> _
    Public Property LunchBreakEndDateTime() As DateTime
        Get
            Return dLunchBreakEndTime
        End Get
        Set(ByVal Value As DateTime)
            dLunchBreakEndTime = Value
            Try
                RepaintAppointmentsBar()
            Catch Ex As Exception
                RaiseErrorEvent(Ex)
            End Try
        End Set
    End Property

    <Description("Returns or sets the end time of the lunch break of the DayView object"), _
    Category("DayView.LunchBreak")> _
    Public Property LunchBreakEndTime() As TimeSpan
        Get
            ' Only the time of day is returned, so the date part of the field never reaches
            ' callers of this property.
            Return dLunchBreakEndTime.TimeOfDay
        End Get
        Set(ByVal Value As TimeSpan)
            ' Adding the difference makes the field's Ticks equal Value.Ticks. The old date is
            ' discarded and the field lands on the first day of the DateTime range, with Value as
            ' its time of day. Example: Value 13:30 gives a field whose TimeOfDay is 13:30. A
            ' Value of 25 hours moves into the next day and reads back as 01:00. A negative Value
            ' makes AddTicks throw ArgumentOutOfRangeException before the Try, so that exception
            ' reaches the caller.
            dLunchBreakEndTime = dLunchBreakEndTime.AddTicks(Value.Ticks - dLunchBreakEndTime.Ticks)
            Try
                RepaintAppointmentsBar()
            Catch Ex As Exception
                RaiseErrorEvent(Ex)
            End Try
        End Set
    End Property


    ''' <summary>
    ''' Start counterpart of LunchBreakEndDateTime. It shares dLunchBreakStartTime with
    ''' LunchBreakStartTime and is likewise hidden from the property grid.
    ''' </summary>
    <Category("DayView.LunchBreak"), _
    Browsable(False), _
    Cloneable(True), _
    Description("Returns or sets the start time of the lunch break of the DayView object")> _
    Public Property LunchBreakStartDateTime() As DateTime
        Get
            Return dLunchBreakStartTime
        End Get
        Set(ByVal Value As DateTime)
            dLunchBreakStartTime = Value
            Try
                RepaintAppointmentsBar()
            Catch Ex As Exception
                RaiseErrorEvent(Ex)
            End Try
        End Set
    End Property

    <Description("Returns or sets the start time of the lunch break of the DayView object"), _
    Category("DayView.LunchBreak")> _
    Public Property LunchBreakStartTime() As TimeSpan
        Get
            ' Returns only the time of day, matching LunchBreakEndTime.
            Return dLunchBreakStartTime.TimeOfDay
        End Get
        Set(ByVal Value As TimeSpan)
            ' Uses the same arithmetic as LunchBreakEndTime: the field's Ticks become Value.Ticks.
            ' Nothing here checks start against end, so a start of 14:00 with an end of 13:00 is
            ' stored as given.
            dLunchBreakStartTime = dLunchBreakStartTime.AddTicks(Value.Ticks - dLunchBreakStartTime.Ticks)
            Try
                RepaintAppointmentsBar()
            Catch Ex As Exception
                RaiseErrorEvent(Ex)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Only the flag changes. The start and end times are kept while the break is hidden, so
    ''' turning it back on shows the same period.
    ''' </summary>
    <Cloneable(True), _
    Category("DayView.LunchBreak"), _
    Description("Returns or sets whether a defined period is displayed (i.e. lunch break) within the DayView object")> _
    Public Property LunchBreakVisible() As Boolean
        Get
            Return bLunchBreakVisible
        End Get
        Set(ByVal Value As Boolean)
            bLunchBreakVisible = Value
            Try
                RepaintAppointmentsBar()
            Catch Ex As Exception
                RaiseErrorEvent(Ex)
            End Try
        End Set
    End Property

#End Region

#Region " Marker Properties "

    ''' <summary>
    ''' Backed by colMarkersColor. MarkersHourColor uses the separate field colMarkersForHourColor,
    ''' so hour markers and other markers can be coloured independently.
    ''' </summary>
    <Cloneable(True), _
     Category("DayView.Markers"), _
      Description("Returns or sets the internal time markers color of the DayView object")> _
    Public Property MarkersTickColor() As Color
        Get
            Return colMarkersColor
        End Get
        Set(ByVal Value As Color)
            colMarkersColor = Value
            Try
                RepaintAppointmentsBar()
            Catch Ex As Exception
                RaiseErrorEvent(Ex)
            End Try
        End Set
    End Property

    <Cloneable(True), _
     Category("DayView.Markers"), _
      Description("Returns or sets the internal time hour markers color of the DayView object")> _
    Public Property MarkersHourColor() As Color
        Get
            Return colMarkersForHourColor
        End Get
        Set(ByVal Value As Color)
            colMarkersForHourColor = Value
            Try
                RepaintAppointmentsBar()
            Catch Ex As Exception
                RaiseErrorEvent(Ex)
            End Try

        End Set
    End Property

    ''' <summary>
    ''' The backing field has the TimeSnapSize type also used by TimeSnap. The setter converts with
    ''' CType on the way in and the getter converts back on the way out, but tssMarkersTick and
    ''' tssTimeSnap are separate fields and never affect each other.
    ''' </summary>
    <Cloneable(True), _
    Category("DayView.Markers"), _
    Description("Returns or sets the tick rate when displaying internal time markers within the DayView object")> _
    Public Property MarkersTick() As MarkerTimeSnapSize
        Get
            Return CType(tssMarkersTick, MarkerTimeSnapSize)
        End Get
        Set(ByVal Value As MarkerTimeSnapSize)
            tssMarkersTick = CType(Value, TimeSnapSize)
            ' Calls the control's resize handler directly, before the repaint, so the repaint sees
            ' whatever that handler recomputes. It passes Nothing for sender and event args, so
            ' the handler must cope with both being Nothing. This call is outside the Try, so its
            ' exceptions reach the caller.
            DayView_Resize(Nothing, Nothing)
            Try
                RepaintAppointmentsBar()
            Catch Ex As Exception
                RaiseErrorEvent(Ex)
            End Try
        End Set
    End Property

    <Cloneable(True), _
    Category("DayView.Markers"), _
    Description("Returns or sets whether the DayView object internal time markers are displayed or hidden")> _
    Public Property MarkersVisible() As Boolean
        Get
            Return bMarkersVisible
        End Get
        Set(ByVal Value As Boolean)
            bMarkersVisible = Value
            Try
                RepaintAppointmentsBar()
            Catch Ex As Exception
                RaiseErrorEvent(Ex)
            End Try
        End Set
    End Property


#End Region

#Region " ScrollBar Properties "

    ''' <summary>
    ''' Stored without a range check: zero or negative values are kept as given. The setter neither
    ''' repaints nor removes appointments already present.
    ''' </summary>
    <Category("DayView.Appointment.General"), _
    Description("Returns or sets the maximum number of permitted appointments for a DayView object"), _
    Cloneable(True)> _
    Public Property MaxAppointments() As Int32
        Get
            Return iMaxAppointments
        End Get
        Set(ByVal Value As Int32)
            iMaxAppointments = Value
        End Set
    End Property


    ''' <summary>
    ''' Shows or hides both the scroll bar and its hosting panel, then lays out DayViewPanel1 around
    ''' them.
    ''' </summary>
    <Category("DayView.Appearance"), _
    Cloneable(True), _
    Description("Returns or sets whether the Day View object Scroll Bar is displayed")> _
    Public Property ScrollBarVisible() As Boolean
        Get
            Return bScrollBarVisible
        End Get
        Set(ByVal Value As Boolean)
            bScrollBarVisible = Value
            ' These Visible assignments run before the Try, so an exception from them reaches the
            ' caller instead of RaiseErrorEvent.
            VScrollBar1.Visible = Value
            panScrollBar.Visible = Value
            Try
                ' When hiding, panScrollBar.Width is left unchanged and only its Visible flag
                ' removes it. When showing, the panel is one pixel wider than the scroll bar: a
                ' 17-pixel scroll bar gives an 18-pixel panel.
                If Value Then panScrollBar.Width = Me.VScrollBar1.Width + 1
                ' DayViewPanel1 first takes the full control width. Docking then decides which
                ' edge it follows: right when the scroll bar is shown, left when it is hidden.
                Me.DayViewPanel1.Width = Me.Width
                If Value Then
                    DayViewPanel1.Dock = DockStyle.Right
                    ' Continuing the example above, Left becomes -18, the negative of the panel
                    ' width.
                    DayViewPanel1.Left = -panScrollBar.Width
                Else
                    DayViewPanel1.Dock = DockStyle.Left
                End If
                ' Appointments bar layout is refreshed before the scroll bar height is set. The
                ' height is two pixels less than the panel height, so a 400-pixel panel gives a
                ' 398-pixel scroll bar. The border is redrawn last.
                RefreshAppointmentsBar()
                VScrollBar1.Height = Me.panScrollBar.Height - 2
                RefreshBorder()
            Catch Ex As Exception
                RaiseErrorEvent(Ex)
            End Try
        End Set
    End Property



    <Category("DayView.Appearance"), _
    Cloneable(True), _
    Description("Returns or sets which hour is displayed topmost within the DayView object")> _
    Public Property ScrollValue() As Integer
        Get
            Return iScrollValue
        End Get

        Set(ByVal Value As Integer)
            ' Values are clamped in the order Maximum, then Minimum, then zero, so zero wins over
            ' a negative Minimum. Example with Minimum 0 and Maximum 23: 30 becomes 23 and -5
            ' becomes 0. This setter has no Try, so exceptions from the scroll bar reach the
            ' caller.
            If Value > Me.VScrollBar1.Maximum Then Value = Me.VScrollBar1.Maximum
            If Value < Me.VScrollBar1.Minimum Then Value = Me.VScrollBar1.Minimum
            If Value < 0 Then Value = 0
            ' The scroll bar is updated before iScrollValue. Any ValueChanged handler that reads
            ' ScrollValue during this assignment therefore still sees the previous value.
            VScrollBar1.Value = Value
            iScrollValue = Value
        End Set
    End Property

#End Region

#Region " Selection Properties "

    <Browsable(False), _
    Category("DayView.Appointment.General"), _
    Description("Returns the end time of a visible highlighted user selection within a DayView object")> _
    Public ReadOnly Property HighlightEndTime() As DateTime
        Get
            ' Pass-through to DayViewPanel1 with no field of its own, so each read reflects the
            ' panel's current selection.
            Return DayViewPanel1.SelectionTimeEnd
        End Get
    End Property

    <Browsable(False), _
           Category("DayView.Appointment.General"), _
           Description("Returns the start time of a visible highlighted user selection within a DayView object")> _
    Public ReadOnly Property HighlightStartTime() As DateTime
        Get
            ' Like HighlightEndTime, this reads straight from DayViewPanel1 on every call.
            Return DayViewPanel1.SelectionTimeStart
        End Get
    End Property

    ''' <summary>
    ''' A zero-based index into arrAppointments. It is Browsable(False), so it is set from code
    ''' rather than the property grid.
    ''' </summary>
    <Browsable(False), _
    Category("DayView.Appointment.General"), _
    Description("Returns or sets the selected appointment of a DayView object")> _
    Public Property SelectItem() As Integer
        Get
            Return iSelectItem
        End Get
        Set(ByVal Value As Integer)
            ' Resetting to -1 first means any request that does not end in a selection leaves -1,
            ' not the previous index. Example: with three appointments, Value 3 fails the Count
            ' test and the property reads -1.
            iSelectItem = -1

            Try
                If Not (arrAppointments Is Nothing) AndAlso _
                   arrAppointments.Count > Value Then
                    ' iSelectItem is assigned only after SelectAppointment returns, so an
                    ' exception there leaves -1. A negative Value passes the Count test; if the
                    ' lookup then throws, the exception goes to RaiseErrorEvent and the property
                    ' still reads -1.
                    SelectAppointment(arrAppointments.Item(Value))
                    iSelectItem = Value
                End If
            Catch Ex As Exception
                RaiseErrorEvent(Ex)
            End Try
        End Set
    End Property

#End Region

#Region " Stop Property "

    ''' <summary>
    ''' This is one of six Stop flags that pair a source of change (AddItem, dragging or stretching,
    ''' ItemStartTime and ItemEndTime) with a rule (no overlap, stay within the working day). Each
    ''' setter only stores its flag. Appointments already present are not rechecked, and nothing is
    ''' repainted.
    ''' </summary>
    <Category("DayView.Appointment.Behavior"), _
       Description("Returns or sets whether overlapping appointments may be added to a DayView object via the " & _
                      "Additem method"), _
    Cloneable(True)> _
    Public Property StopAdditemOverlap() As Boolean
        Get
            Return bStopAdditemOverlap
        End Get
        Set(ByVal Value As Boolean)
            bStopAdditemOverlap = Value
        End Set
    End Property


    ''' <summary>
    ''' Working-day rule for AddItem, independent of the AddItem overlap flag above. Both can be set
    ''' at once.
    ''' </summary>
    <Cloneable(True), _
    Category("DayView.Appointment.Behavior"), _
    Description("Returns or sets whether appointments that have a start time or end time outside the " & _
                "working day may be added to a DayView object via the Additem method")> _
    Public Property StopAdditemWorkDay() As Boolean
        Get
            Return bStopAdditemWorkDay
        End Get
        Set(ByVal Value As Boolean)
            bStopAdditemWorkDay = Value
        End Set
    End Property


    ''' <summary>
    ''' Overlap rule for dragging and stretching. It does not affect AddItem or the ItemStartTime
    ''' and ItemEndTime properties.
    ''' </summary>
    <Cloneable(True), _
    Category("DayView.Appointment.Behavior"), _
    Description("Returns or sets whether overlapping appointments may be created in a " & _
                "DayView object via the user dragging or stretching appointments")> _
    Public Property StopDragStretchOverlap() As Boolean
        Get
            Return bStopDragStretchOverlap
        End Get
        Set(ByVal Value As Boolean)
            bStopDragStretchOverlap = Value
        End Set
    End Property


    ''' <summary>
    ''' Working-day rule for dragging and stretching, stored independently of the drag and stretch
    ''' overlap flag.
    ''' </summary>
    <Cloneable(True), _
    Category("DayView.Appointment.Behavior"), _
    Description("Returns or sets whether appointments that have a start time or end time outside the working " & _
                "day may be created in a DayView object via the user dragging or stretching an appointment")> _
    Public Property StopDragStretchWorkDay() As Boolean
        Get
            Return bStopDragStretchWorkDay
        End Get
        Set(ByVal Value As Boolean)
            bStopDragStretchWorkDay = Value
        End Set
    End Property


    ''' <summary>
    ''' Overlap rule for changes made through ItemStartTime and ItemEndTime.
    ''' </summary>
    <Cloneable(True), _
    Category("DayView.Appointment.Behavior"), _
    Description("Returns or sets whether overlapping appointments may be created in a " & _
                "DayView object via the ItemStartTime and ItemEndTime properties")> _
    Public Property StopItemOverlap() As Boolean
        Get
            Return bStopItemOverlap
        End Get
        Set(ByVal Value As Boolean)
            bStopItemOverlap = Value
        End Set
    End Property


    ''' <summary>
    ''' Working-day rule for ItemStartTime and ItemEndTime, the last of the six Stop flags.
    ''' </summary>
    <Cloneable(True), _
    Category("DayView.Appointment.Behavior"), _
    Description("Returns or sets whether appointments that have a start time or end time outside the working " & _
                "day may be created in a DayView object via the ItemStartTime and ItemEndTime " & _
                "properties")> _
    Public Property StopItemWorkDay() As Boolean
        Get
            Return bStopItemWorkDay
        End Get
        Set(ByVal Value As Boolean)
            bStopItemWorkDay = Value
        End Set
    End Property

#End Region

#Region " Time Bar Properties "

    ''' <summary>
    ''' Time bar colours, visibility flags, fonts, image and width all repaint only the appointments
    ''' bar. TimebarTheme is the exception and refreshes the whole control.
    ''' </summary>
    <Cloneable(True), _
     Category("DayView.TimeBar"), _
     Description("Returns or sets a DayView objects Time Bar 00s and 30s text colour")> _
    Public Property TimeBar0030Color() As Color
        Get
            Return colTimeBar0030Color
        End Get
        Set(ByVal Value As Color)
            colTimeBar0030Color = Value
            Try
                RepaintAppointmentsBar()
            Catch Ex As Exception
                RaiseErrorEvent(Ex)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' The line flags and the text flags for the 00 and 30 positions are four separate fields, so
    ''' lines and labels can be shown or hidden independently.
    ''' </summary>
    <Cloneable(True), _
    Category("DayView.TimeBar"), _
    Description("Returns or sets whether the DayView object Time Bar 00 lines are displayed")> _
    Public Property TimeBar00LinesVisible() As Boolean
        Get
            Return bTimeBar00LinesVisible
        End Get
        Set(ByVal Value As Boolean)
            bTimeBar00LinesVisible = Value
            Try
                RepaintAppointmentsBar()
            Catch Ex As Exception
                RaiseErrorEvent(Ex)
            End Try
        End Set
    End Property

    <Cloneable(True), _
    Category("DayView.TimeBar"), _
     Description("Returns or sets whether the DayView object Time Bar 00's are displayed")> _
    Public Property TimeBar00sVisible() As Boolean
        Get
            Return bTimeBar00sVisible
        End Get
        Set(ByVal Value As Boolean)
            bTimeBar00sVisible = Value
            Try
                RepaintAppointmentsBar()
            Catch Ex As Exception
                RaiseErrorEvent(Ex)
            End Try
        End Set
    End Property

    <Cloneable(True), _
   Category("DayView.TimeBar"), _
   Description("Returns or sets whether the DayView object Time Bar 30 lines are displayed")> _
  Public Property TimeBar30LinesVisible() As Boolean
        Get
            Return bTimeBar30LinesVisible
        End Get
        Set(ByVal Value As Boolean)
            bTimeBar30LinesVisible = Value
            Try
                RepaintAppointmentsBar()
            Catch Ex As Exception
                RaiseErrorEvent(Ex)
            End Try
        End Set
    End Property

    <Cloneable(True), _
    Category("DayView.TimeBar"), _
     Description("Returns or sets whether the DayView object Time Bar 30's are displayed")> _
    Public Property TimeBar30sVisible() As Boolean
        Get
            Return bTimeBar30sVisible
        End Get
        Set(ByVal Value As Boolean)
            bTimeBar30sVisible = Value
            Try
                RepaintAppointmentsBar()
            Catch Ex As Exception
                RaiseErrorEvent(Ex)
            End Try
        End Set
    End Property

    <Cloneable(True), _
    Category("DayView.TimeBar"), _
    Description("Returns or sets a DayView objects Time Bar background colour")> _
    Public Property TimeBarBackColor() As Color
        Get
            Return colTimeBarBackColor
        End Get
        Set(ByVal Value As Color)
            colTimeBarBackColor = Value
            Try
                RepaintAppointmentsBar()
            Catch Ex As Exception
                RaiseErrorEvent(Ex)
            End Try
        End Set
    End Property

    <Cloneable(True), _
    Category("DayView.TimeBar"), _
    Description("Returns or sets a DayView objects Time Bar Hour text colour")> _
    Public Property TimeBarHourColor() As Color
        Get
            Return colTimeBarHourColor
        End Get
        Set(ByVal Value As Color)
            colTimeBarHourColor = Value
            Try
                RepaintAppointmentsBar()
            Catch Ex As Exception
                RaiseErrorEvent(Ex)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' The image is stored as given, and Nothing is accepted. TimeBarImageStretch is a separate
    ''' flag, so changing the image keeps the current stretch setting.
    ''' </summary>
    <Cloneable(True), _
    Category("DayView.TimeBar"), _
    Description("Returns or sets an .bmp, .jpg, .gif or .wmf image to be used for the time bar within the DayView object")> _
    Public Property TimeBarImage() As Image
        Get
            Return imgTimeBarImage
        End Get
        Set(ByVal Value As Image)
            imgTimeBarImage = Value
            Try
                RepaintAppointmentsBar()
            Catch Ex As Exception
                RaiseErrorEvent(Ex)
            End Try
        End Set
    End Property

    <Cloneable(True), _
    Category("DayView.TimeBar"), _
 Description("Returns or sets image streched property")> _
    Public Property TimeBarImageStretch() As Boolean
        Get
            Return bTimeBarImageStretch
        End Get
        Set(ByVal Value As Boolean)
            bTimeBarImageStretch = Value
            Try
                RepaintAppointmentsBar()
            Catch Ex As Exception
                RaiseErrorEvent(Ex)
            End Try
        End Set
    End Property


    <Cloneable(True), _
    Category("DayView.TimeBar"), _
    Description("Returns or sets whether the Day View object Time Bar is displayed")> _
    Public Property TimeBarVisible() As Boolean
        Get
            Return bTimeBarVisible
        End Get
        Set(ByVal Value As Boolean)
            bTimeBarVisible = Value
            Try
                RepaintAppointmentsBar()
            Catch Ex As Exception
                RaiseErrorEvent(Ex)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' No range check: zero or negative widths are stored and passed on to the repaint unchanged.
    ''' </summary>
    <Cloneable(True), _
    Category("DayView.TimeBar"), _
    Description("Returns or sets whether the Time Bar Width of the DayView object")> _
    Public Property TimeBarWidth() As Int32
        Get
            Return iTimeBarWidth
        End Get
        Set(ByVal Value As Int32)
            iTimeBarWidth = Value
            Try
                RepaintAppointmentsBar()
            Catch Ex As Exception
                RaiseErrorEvent(Ex)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' The minute font and the hour font use separate fields, so changing one leaves the other as
    ''' it was.
    ''' </summary>
    <Cloneable(True), _
      Category("DayView.TimeBar"), _
     Description("Returns or sets a DayView objects Time Bar Minute text font")> _
    Public Property TimeBarMinuteFont() As Font
        Get
            Return fntTimeBarMinuteFont
        End Get
        Set(ByVal Value As Font)
            fntTimeBarMinuteFont = Value
            Try
                RepaintAppointmentsBar()
            Catch Ex As Exception
                RaiseErrorEvent(Ex)
            End Try
        End Set
    End Property

    <Cloneable(True), _
    Category("DayView.TimeBar"), _
    Description("Returns or sets a DayView objects Time Bar Hour text font")> _
    Public Property TimeBarHourFont() As Font
        Get
            Return fntTimeBarHourFont
        End Get
        Set(ByVal Value As Font)
            fntTimeBarHourFont = Value
            Try
                RepaintAppointmentsBar()
            Catch Ex As Exception
                RaiseErrorEvent(Ex)
            End Try
        End Set
    End Property


    <Cloneable(True), _
    Category("DayView.TimeBar"), _
    Description("Returns or sets a DayView timebar's theme")> _
    Public Property TimebarTheme() As dvTheme
        Get
            Return dvtTimebarTheme
        End Get
        Set(ByVal Value As dvTheme)
            dvtTimebarTheme = Value
            ' SetTimebarTheme runs outside the Try and before the refresh. If it throws, the
            ' exception reaches the caller and Me.Refresh is skipped, although the new theme value
            ' is already stored. Unlike TitleTheme, this setter refreshes the whole control.
            SetTimebarTheme()
            Try
                Me.Refresh()
            Catch Ex As Exception
                RaiseErrorEvent(Ex)
            End Try
        End Set
    End Property

#End Region

#Region " TimeSnap Properties "


    ''' <summary>
    ''' Stored only, with no redraw. It is a different field from the one behind MarkersTick, so the
    ''' snap size and the marker spacing can differ.
    ''' </summary>
    <Cloneable(True), _
    Category("DayView.Appointment.General"), _
    Description("Returns or sets the time snap size for dragging and stretching within the DayView object")> _
    Public Property TimeSnap() As TimeSnapSize
        Get
            Return tssTimeSnap
        End Get
        Set(ByVal Value As TimeSnapSize)
            tssTimeSnap = Value
        End Set
    End Property

#End Region

#Region " Title Properties "

    ''' <summary>
    ''' Friend, so only code in the same assembly can change it. Like the other title settings, it
    ''' redraws only the title.
    ''' </summary>
    <Cloneable(True), _
    Category("DayView.Title"), _
    Description("Returns or sets a DayView object's Title Bar appearance")> _
    Friend Property TitleAppearance() As dvTitleAppearance
        Get
            Return dvtaTitleAppearance
        End Get
        Set(ByVal Value As dvTitleAppearance)
            dvtaTitleAppearance = Value
            Try
                RefreshTitle()
            Catch Ex As Exception
                RaiseErrorEvent(Ex)
            End Try
        End Set
    End Property

    <Cloneable(True), _
    Category("DayView.Title"), _
    Description("Returns or sets a DayView objects Title Bar background colour")> _
    Friend ReadOnly Property TitleBarBackColor() As Color
        Get
            ' There is no setter, so the title background comes from the first entry of
            ' TitleBarDefaultColors, and themes or other code change it by changing that array.
            Return TitleBarDefaultColors(0)
        End Get

    End Property


    ''' <summary>
    ''' Title setters call RefreshTitle rather than Me.Refresh, so only the title area is redrawn.
    ''' </summary>
    <Cloneable(True), _
    Category("DayView.Title"), _
    Description("Returns or sets a DayView objects Title Bar foreground colour")> _
    Public Property TitleBarForeColor() As Color
        Get
            Return colTitleBarForeColor
        End Get
        Set(ByVal Value As Color)
            colTitleBarForeColor = Value
            Try
                RefreshTitle()
            Catch Ex As Exception
                RaiseErrorEvent(Ex)
            End Try
        End Set
    End Property

    <Cloneable(True), _
    Category("DayView.Title"), _
    Description("Returns or sets a DayView object's Title Bar border style")> _
    Public Property TitleBarBorderStyle() As dvTitleBorderStyle
        Get
            Return dvtbsTitleBorderStyle
        End Get
        Set(ByVal Value As dvTitleBorderStyle)
            dvtbsTitleBorderStyle = Value
            Try
                RefreshTitle()
            Catch Ex As Exception
                RaiseErrorEvent(Ex)
            End Try
        End Set
    End Property


    <Cloneable(True), _
    Category("DayView.Title"), _
    Description("Returns or sets a DayView objects Title Bar font")> _
    Public Property TitleBarFont() As Font
        Get
            Return fntTitleBarFont
        End Get
        Set(ByVal Value As Font)
            fntTitleBarFont = Value
            Try
                RefreshTitle()
            Catch Ex As Exception
                RaiseErrorEvent(Ex)
            End Try
        End Set
    End Property

    <Cloneable(True), _
    Category("DayView.Title"), _
    Description("Returns or sets whether the DayView object Title Bar is displayed")> _
    Public Property TitleBarVisible() As Boolean
        Get
            Return bTitleVisible
        End Get
        Set(ByVal Value As Boolean)
            bTitleVisible = Value
            Try
                RefreshTitle()
            Catch Ex As Exception
                RaiseErrorEvent(Ex)
            End Try
        End Set
    End Property

    <Cloneable(True), _
    Category("DayView.Title"), _
    Description("Returns or sets a DayView objects Title Bar theme")> _
    Public Property TitleTheme() As dvTheme
        Get
            Return dvtTitleTheme
        End Get
        Set(ByVal Value As dvTheme)
            dvtTitleTheme = Value
            ' SetTitleTheme runs outside the Try and before RefreshTitle, so an exception from
            ' applying the theme reaches the caller and skips the redraw. The theme value is
            ' already stored by then.
            SetTitleTheme()
            Try
                RefreshTitle()
            Catch Ex As Exception
                RaiseErrorEvent(Ex)
            End Try
        End Set
    End Property


#End Region


#End Region

End Class

#End Region
