' Exposes DayView's designer and code-facing properties, each backed by a private field. It hides
' several inherited UserControl properties behind no-op shadows. Many setters then redraw all or
' part of the control, with Refresh, RefreshTitle, RepaintAppointmentsBar or
' RepaintAllAppointmentsBar run inside a Try whose exceptions go to RaiseErrorEvent instead of the
' caller. CtlAutosize and HourAutoSize work as one-shot commands: assigning True runs a height
' calculation, then the flag drops back to False. The Dock and HourHeight setters both fire
' HourAutoSize, so changing either one recomputes the hour height.
Imports System.ComponentModel.Design
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Partial Public Class DayView
#Region "Local Variables"
    Inherits UserControl
    Implements ICloneable

#End Region

#Region "My Components"


#End Region

#Region "Unsupported Properties"

    ''' <summary>
    ''' Shadows hides the inherited member only when the object is reached through a DayView
    ''' reference; code holding it as a UserControl or Control still reaches the base property.
    ''' Browsable(False) keeps it out of the property grid.
    ''' </summary>
    <Browsable(False), Description("")> _
      Public Shadows Property BackgroundImage() As System.Drawing.Image
        Get
            ' The getter yields Nothing whatever was assigned, because the setter below discards
            ' its value.
            Return Nothing
        End Get
        Set(ByVal value As System.Drawing.Image)

        End Set
    End Property
    ''' <summary>
    ''' Declared with no As clause, so VB types it as Object; any value is accepted and ignored.
    ''' </summary>
    <Browsable(False), Description("")> _
      Public Shadows Property BackgroundImageLayout()
        Get
            Return Nothing
        End Get
        Set(ByVal value)

        End Set
    End Property
    ''' <summary>
    ''' Hidden and inert like the others in this region: the getter gives Nothing and the setter
    ''' keeps nothing.
    ''' </summary>
    <Browsable(False), Description("")> _
      Public Shadows Property AutoSize() As System.Drawing.Image
        Get
            Return Nothing
        End Get
        Set(ByVal value As System.Drawing.Image)

        End Set
    End Property
    ''' <summary>
    ''' Untyped like BackgroundImageLayout, so it takes any value and drops it.
    ''' </summary>
    <Browsable(False), Description("")> _
      Public Shadows Property AutoSizeMode()
        Get
            Return Nothing
        End Get
        Set(ByVal value)

        End Set
    End Property
    ''' <summary>
    ''' Reads through DayView always give Color.Empty, and assignments are dropped; text colours are
    ''' set through the AppDefault*ForeColor and title colour properties further down.
    ''' </summary>
    <Browsable(False), Description("")> _
     Public Shadows Property ForeColor() As System.Drawing.Color
        Get
            Return Color.Empty
        End Get
        Set(ByVal value As System.Drawing.Color)

        End Set
    End Property
    ''' <summary>
    ''' Always False through a DayView reference; the setter keeps nothing.
    ''' </summary>
    <Browsable(False), Description("")> _
    Public Shadows Property AutoScroll() As Boolean

        Get
            Return False
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

#End Region

#Region "Custom Properties"
    'Dock
    Overrides Property Dock() As System.Windows.Forms.DockStyle
        Get
            ' Getter and setter both pass through to the base Dock, so layout by the container
            ' works as normal.
            Return MyBase.Dock
        End Get
        Set(ByVal Value As System.Windows.Forms.DockStyle)
            ' The base is docked first so the container has already resized the control before the
            ' hour height is recalculated from the new height.
            MyBase.Dock = Value
            ' Fill, Left and Right let the container set the control's height; Top, Bottom and
            ' None keep the current height, so only the first three trigger a recalculation.
            If (Value = DockStyle.Fill Or Value = DockStyle.Left Or Value = DockStyle.Right) Then
                ' HourAutoSize's setter does the recalculation and then clears its own flag, so
                ' this is a single recompute, not a lasting mode.
                HourAutoSize = True ' Set AutoSize.
            End If
        End Set
    End Property
    'AllowDrag
    <Category("DayView.Appointment.Behavior"), Cloneable(True), Description("Returns or sets whether appointments within the DayView object can be dragged by the user to another DayView object")> _
    Public Property AllowDrag() As Boolean
        Get
            ' Assigning to the property's own name sets its return value, the VB form used by most
            ' getters in this file.
            AllowDrag = bAllowDrag
        End Get
        Set(ByVal Value As Boolean)
            ' Stores the flag only; nothing is redrawn here.
            bAllowDrag = Value ' Adjust if required.

        End Set
    End Property
    'AllowDrop
    <Category("DayView.Appointment.Behavior"), Cloneable(True), Description("Returns or sets whether appointments from another DayView object can be dragged by the user into this DayView object")> _
    Public Property CtlAllowDrop() As Boolean
        Get
            ' Kept in bAllowDrop only; the inherited Control.AllowDrop is not touched by this
            ' setter.
            CtlAllowDrop = bAllowDrop
        End Get
        Set(ByVal Value As Boolean)
            bAllowDrop = Value ' Adjust if required.

        End Set
    End Property
    'AllowItemDrag
    <Category("DayView.Appointment.Behavior"), Cloneable(True), Description("Returns or sets whether appointments within the DayView object can be dragged by the user")> _
    Public Property AllowItemDrag() As Boolean
        Get
            AllowItemDrag = bAllowItemDrag
        End Get
        Set(ByVal Value As Boolean)
            ' Field write only; no repaint follows.
            bAllowItemDrag = Value ' Adjust if required.

        End Set
    End Property
    'AllowItemStretch
    <Category("DayView.Appointment.Behavior"), Cloneable(True), Description("Returns or sets whether appointments within the DayView object can be stretched by the user")> _
    Public Property AllowItemStretch() As Boolean
        Get
            AllowItemStretch = bAllowItemStretch
        End Get
        Set(ByVal Value As Boolean)
            ' Field write only, like the other behaviour flags in this group.
            bAllowItemStretch = Value ' Adjust if required.

        End Set
    End Property
    'DefaultBackColor
    <Category("DayView.Appointment.Appearance"), Cloneable(True), Description("Returns or sets a DayView object's default appointment background color")> _
    Public Property AppDefaultBackColor() As System.Drawing.Color
        Get
            AppDefaultBackColor = colAppDefaultBackColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            ' None of the AppDefault* colour setters calls Refresh, so the control shows a new
            ' value only when something else repaints it.
            colAppDefaultBackColor = Value ' Adjust if required.

        End Set
    End Property
    'DefaultBackColor2 'Added For GDI+
    <Category("DayView.Appointment.Appearance"), Cloneable(True), Description("Returns or sets a DayView object's default appointment background color for gradient filling")> _
    Public Property AppDefaultBackColor2() As System.Drawing.Color
        Get
            AppDefaultBackColor2 = colAppDefaultBackColor2
        End Get
        Set(ByVal Value As System.Drawing.Color)
            ' The second colour of the gradient pair with AppDefaultBackColor, held in its own
            ' field.
            colAppDefaultBackColor2 = Value ' Adjust if required.

        End Set
    End Property
    'DefaultSelectedBackColor
    <Category("DayView.Appointment.Appearance"), Browsable(False), Cloneable(True), Description("Returns or sets a DayView object's default selected appointment background color")> _
    Public Property AppDefaultSelectedBackColor() As System.Drawing.Color
        Get
            ' Browsable(False) hides this from the property grid, but code can still read and set
            ' it.
            AppDefaultSelectedBackColor = colAppDefaultSelectedBackColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            colAppDefaultSelectedBackColor = Value ' Adjust if required.

        End Set
    End Property
    'DefaultSelectedBackColor2 'Added For GDI+
    <Category("DayView.Appointment.Appearance"), Browsable(False), Cloneable(True), Description("Returns or sets a DayView object's default selected appointment background color for gradient filling")> _
    Public Property AppDefaultSelectedBackColor2() As System.Drawing.Color
        Get
            ' Gradient partner of AppDefaultSelectedBackColor; also hidden from the grid but
            ' settable from code.
            AppDefaultSelectedBackColor2 = colAppDefaultSelectedBackColor2
        End Get
        Set(ByVal Value As System.Drawing.Color)
            colAppDefaultSelectedBackColor2 = Value ' Adjust if required.

        End Set
    End Property
    'AppDefaultForeColor
    <Category("DayView.Appointment.Appearance"), Cloneable(True), Description("Returns or sets a DayView object's default appointment foreground color")> _
   Public Property AppDefaultForeColor() As System.Drawing.Color

        Get
            AppDefaultForeColor = colAppDefaultForeColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            colAppDefaultForeColor = Value ' Adjust if required.

        End Set
    End Property
    'DefaultTitleBackColor
    <Category("DayView.Appointment.Appearance"), Cloneable(True), Description("Returns or sets a DayView object's default appointment title bar background color")> _
    Public Property AppDefaultTitleBackColor() As System.Drawing.Color
        Get
            AppDefaultTitleBackColor = colAppDefaultTitleBackColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            colAppDefaultTitleBackColor = Value ' Adjust if required.

        End Set
    End Property
    'DefaultTitleForeColor
    <Category("DayView.Appointment.Appearance"), Cloneable(True), Description("Returns or sets a DayView object's default appointment title bar foreground color")> _
   Public Property AppDefaultTitleForeColor() As System.Drawing.Color

        Get
            AppDefaultTitleForeColor = colAppDefaultTitleForeColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            colAppDefaultTitleForeColor = Value ' Adjust if required.

        End Set
    End Property
    'AppDefaultDraggingBackColor
    <Category("DayView.Appointment.Appearance"), Cloneable(True), Browsable(False), Description("Returns or sets a DayView object's default appointment background color which is used when item is dragging")> _
    Public Property AppDefaultDraggingBackColor() As System.Drawing.Color
        Get
            AppDefaultDraggingBackColor = colAppDefaultDraggingBackColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            ' Hidden from the grid like the selected colours; no redraw here.
            colAppDefaultDraggingBackColor = Value ' Adjust if required.

        End Set
    End Property
    'AllDayBackColor 
    <Category("DayView.Appointment.Appearance"), Cloneable(True), Description("Returns or sets a DayView object's default background color for all day appointments")> _
    Public Property AppDefaultAllDayBackColor() As System.Drawing.Color
        Get
            AppDefaultAllDayBackColor = colAppAllDayBackColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            ' Its field name differs from the property name, so search for colAppAllDayBackColor
            ' when tracing its use.
            colAppAllDayBackColor = Value ' Adjust if required.

        End Set
    End Property
    'AllDayBackColor2 'Added For GDI+
    <Category("DayView.Appointment.Appearance"), Cloneable(True), Description("Returns or sets a DayView object's default background color for all day appointments for gradient fill")> _
    Public Property AppDefaultAllDayBackColor2() As System.Drawing.Color
        Get
            AppDefaultAllDayBackColor2 = colAppAllDayBackColor2
        End Get
        Set(ByVal Value As System.Drawing.Color)
            ' Gradient partner of AppDefaultAllDayBackColor; only the field changes.
            colAppAllDayBackColor2 = Value ' Adjust if required.

        End Set
    End Property
    'AllDayForeColor
    <Category("DayView.Appointment.Appearance"), Cloneable(True), Description("Returns or sets a DayView object's default foreground color for all day appointments")> _
    Public Property AppDefaultAllDayForeColor() As System.Drawing.Color
        Get
            AppDefaultAllDayForeColor = colAppAllDayForeColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            ' Field write only; no redraw.
            colAppAllDayForeColor = Value ' Adjust if required.

        End Set
    End Property


    'AppTheme
    <Category("DayView.Appointment.Appearance"), Cloneable(True), Description("Returns or sets a DayView object's theme")> _
    Public Property AppTheme() As dvTheme
        Get
            AppTheme = dvtAppTheme
        End Get
        Set(ByVal value As dvTheme)
            ' The field is set before SetAppTheme runs, so anything that reads AppTheme during
            ' that call sees the new theme.
            dvtAppTheme = value ' Adjust if required.

            ' SetAppTheme runs outside the Try below, so an exception it throws goes to the
            ' caller, while one from Refresh goes to RaiseErrorEvent.
            SetAppTheme()

            Try
                ' Redraws the whole control so the themed appointment colours show at once.
                Refresh()
            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try

        End Set
    End Property

    'ControlTheme
    <Category("DayView.Appearance"), Cloneable(True), Description("Returns or sets a DayView control's theme")> _
    Public Property ControlTheme() As dvTheme
        Get
            ControlTheme = dvtControlTheme
        End Get
        Set(ByVal value As dvTheme)
            ' Stored first so SetControlTheme sees the new value through ControlTheme.
            dvtControlTheme = value ' Adjust if required.

            ' Like SetAppTheme, this call sits outside the Try, so its exceptions go to the
            ' caller.
            SetControlTheme()

            Try
                Refresh()
            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try

        End Set
    End Property

    'Autosize
    <Category("DayView.Tuning"), Description("Sets whether the DayView object resizes to the visible display area")> _
    Public Property CtlAutosize() As Boolean
        Get
            ' Usually False when read, because the setter clears bAutosize at its end.
            CtlAutosize = bAutosize
        End Get
        Set(ByVal Value As Boolean)
            bAutosize = Value

            Try
                If bAutosize Then
                    Dim tmpHeight As Integer
                    ' Compares the height of all visible hours with the largest whole-hour
                    ' multiple that fits the current height. With DayViewHeight 500 and
                    ' HourHeightReal 40, the fit is Truncate(12.5) * 40 = 480. If
                    ' VisibleHoursCount is 10, 400 < 480 and the first branch runs.
                    If (VisibleHoursCount * HourHeightReal) < (Math.Truncate(DayViewHeight / HourHeightReal) * HourHeightReal) Then
                        ' All visible hours fit, so the height shrinks to exactly those rows plus
                        ' one pixel: 10 * 40 + 1 = 401 in the example.
                        tmpHeight = (VisibleHoursCount * HourHeightReal) + 1
                    Else
                        ' More hours than fit, so the height snaps down to whole rows: with
                        ' VisibleHoursCount 24, 960 is not below 480, and the height becomes 480,
                        ' dropping the 20-pixel partial row.
                        tmpHeight = Math.Truncate(DayViewHeight / HourHeightReal) * HourHeightReal
                    End If

                    ' The new height is applied first, then Refresh redraws at the new size; both
                    ' sit in the Try, so a failure reports through RaiseErrorEvent.
                    DayViewHeight = tmpHeight ' Set the new height.
                    Refresh()
                End If
            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try
            ' Reset even when the value was False or an exception occurred, so the property acts
            ' as a trigger; assign True again to re-run the fit.
            bAutosize = False ' Set autosize to default false.

        End Set
    End Property

    ''' <summary>
    ''' Overrides the inherited BackColor and forwards to CtlBackColor, so grid or code assignments
    ''' land in colBackColor and trigger a Refresh. The base BackColor is never assigned here.
    ''' </summary>
    <Category("DayView.Appearance"), Description("Returns or sets the background color of the DayView object")> _
    Overrides Property BackColor() As System.Drawing.Color
        Get
            BackColor = CtlBackColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            ' Goes through CtlBackColor, not the field, to get its Refresh and error handling.
            CtlBackColor = Value ' Adjust if required.
        End Set
    End Property

    'BackColor
    <Category("DayView.Appearance"), Browsable(False), Cloneable(True), Description("Returns or sets the background color of the DayView object")> _
    Public Property CtlBackColor() As System.Drawing.Color
        Get
            CtlBackColor = colBackColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            ' Unlike the AppDefault colours, this setter redraws at once.
            colBackColor = Value ' Adjust if required.

            Try
                Refresh()
            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try

        End Set
    End Property
    'AllDayBackColor
    <Category("DayView.Appearance"), Cloneable(True), Description("Returns or sets the background color of all day appointments bar in the DayView object")> _
    Public Property AllDayBackColor() As System.Drawing.Color
        Get
            ' Colours the all-day strip itself, separate from AppDefaultAllDayBackColor, which
            ' colours the all-day appointments.
            AllDayBackColor = colAllDayAppointmentBackColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            colAllDayAppointmentBackColor = Value ' Adjust if required.

            Try
                ' Repaints only the all-day bar, not the whole control, since only that area uses
                ' this colour.
                RepaintAllAppointmentsBar()
            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try

        End Set
    End Property

    'CheckDate
    <Category("DayView.General"), Cloneable(True), Description("Returns or sets whether the DayView object displays only appointments with matching dates to the DayViewDate")> _
    Public Property CheckDate() As Boolean
        Get
            CheckDate = bCheckDate
        End Get
        Set(ByVal Value As Boolean)
            ' Stored only; appointments already shown are not refiltered by this setter.
            bCheckDate = Value ' Adjust if required.

        End Set
    End Property
    'DayViewDate
    <Category("DayView.General"), Cloneable(True), Description("Returns or sets a DayView object's date")> _
   Public Property DayViewDate() As Date

        Get
            DayViewDate = dDayViewDate
        End Get
        Set(ByVal Value As System.DateTime)
            ' Stored before the redraw so Refresh and RefreshTitle both use the new date.
            dDayViewDate = Value

            Try
                ' Refresh runs first; if it throws, RefreshTitle in the same Try is skipped and
                ' the title keeps the old date until a later refresh.
                Refresh()
                RefreshTitle()
            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try

        End Set
    End Property
    'DayViewTitle
    <Category("DayView.Title"), Cloneable(True), Description("Returns or sets the title of the DayView object that is displayed in the DayView title bar")> _
    Public Property DayViewTitle() As String
        Get
            DayViewTitle = sDayViewTitle
        End Get
        Set(ByVal Value As String)
            sDayViewTitle = Value

            Try
                ' Only the title area is redrawn.
                RefreshTitle()
            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try

        End Set
    End Property
    'HighlightVisible
    <Category("DayView.Appearance"), Cloneable(True), Description("Returns or sets whether the DayView object highlights where a user has clicked and dragged")> _
   Public Property HighlightVisible() As Boolean

        Get
            HighlightVisible = bHighlightVisible
        End Get
        Set(ByVal Value As Boolean)
            bHighlightVisible = Value ' Adjust if required.

            Try
                ' Repaints the appointments bar only, where the highlight is drawn.
                RepaintAppointmentsBar()
            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try

        End Set
    End Property
    'HighlightColor
    <Category("DayView.Appearance"), Cloneable(True), Description("Returns or sets the background color of the DayView highlighted object")> _
   Public Property HighlightColor() As System.Drawing.Color

        Get
            HighlightColor = colHighlightColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            colHighlightColor = Value ' Adjust if required.

            Try
                ' Same partial repaint as HighlightVisible, so a colour change shows at once.
                RepaintAppointmentsBar()
            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try

        End Set
    End Property
    'HourAutoSize
    <Category("DayView.Tuning"), Description("Sets whether the DayView object adjusts the HourHeight property to ensure the DayView height is filled completely")> _
    Public Property HourAutoSize() As Boolean
        Get
            ' Usually False when read, because the setter clears the flag.
            HourAutoSize = bHourAutoSize
        End Get
        Set(ByVal Value As Boolean)
            bHourAutoSize = Value

            Try
                If bHourAutoSize Then
                    ' tmpHourCount is the number of whole hours that fit in DayViewHeight at the
                    ' current HourHeightReal. With DayViewHeight 500 and HourHeightReal 40 that is
                    ' Truncate(12.5) = 12.
                    Dim tmpHourCount As Integer
                    ' Get a rough hour count.
                    tmpHourCount = Math.Truncate(DayViewHeight / HourHeightReal)

                    ' Caps the row count at the hours the control can show; with VisibleHoursCount
                    ' 10, the 12 from the example becomes 10.
                    If tmpHourCount > VisibleHoursCount Then ' If greater than the maximum number of visible hours.
                        tmpHourCount = VisibleHoursCount
                    End If

                    ' Set the new hour height to a whole number.
                    iHourHeight = Math.Truncate(DayViewHeight / tmpHourCount)

                    ' The all-day panel is resized only when the all-day bar is shown.
                    If bAllDayVisible Then
                        ' The all-day panel takes the control height left after the title panel
                        ' and the hour rows, tmpHourCount * HourHeightReal.
                        DayViewPanel2.Height = Height - panTitle.Height - (tmpHourCount * HourHeightReal)
                    End If
                End If
            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try
            ' Always reset after the attempt, as with CtlAutosize; the Dock and HourHeight setters
            ' assign True each time they want a recompute.
            bHourAutoSize = False ' Set autosize to default false.

        End Set
    End Property
    'HourCaption
    <Category("DayView.Timebar"), Description("Returns or sets a Day View objects text displayed for each hour")> _
    Public ReadOnly Property HourCaption() As List(Of String)
        Get
            ' Returns the live list, so callers can add, remove or edit captions in place;
            ' ReadOnly only stops the list itself being replaced.
            Return arrHourCaption
        End Get
    End Property
    'HourHeight
    <Category("DayView.General"), Cloneable(True), Description("Returns or sets the height of the hours in the DayView object in pixels")> _
    Public Property HourHeight() As Integer
        Get
            HourHeight = iHourHeight
        End Get
        Set(ByVal Value As Integer)
            ' HourAutoSize, fired next, overwrites iHourHeight with a truncated share of
            ' DayViewHeight, so the value kept can differ from the one assigned.
            iHourHeight = Value
            HourAutoSize = True

            Try
                ' Redraws after the recompute so rows use the final height.
                Refresh()
            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try

        End Set
    End Property
    'IconsVisible
    <Category("DayView.Appointment.Appearance"), Cloneable(True), Description("Returns or sets whether the DayView object appointment title icons are displayed")> _
   Public Property IconsVisible() As Boolean
        Get
            IconsVisible = bIconsVisible
        End Get
        Set(ByVal Value As Boolean)
            ' Redraws the whole control at once so title icons appear or disappear.
            bIconsVisible = Value ' Adjust if required.
            Try
                Refresh()
            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try

        End Set
    End Property
    'IsDragging
    <Category("DayView.Appointment.State"), Browsable(False), Description("Returns whether an appointment is being dragged within the DayView object")> _
    Public ReadOnly Property IsDragging() As Boolean
        Get
            ' The IsDragging and IsStretching flags are read-only here and are set elsewhere in
            ' DayView during mouse interaction.
            IsDragging = bIsDragging
        End Get
    End Property
    'IsStretchingBottom
    <Category("DayView.Appointment.State"), Browsable(False), Description("Returns whether the end time of an appointment is being dragged within the DayView object")> _
    Public ReadOnly Property IsStretchingBottom() As Boolean
        Get
            ' Read-only; the flag is set elsewhere in DayView.
            IsStretchingBottom = bIsStretchingBottom
        End Get
    End Property
    'IsStretchingTop
    <Category("DayView.Appointment.State"), Browsable(False), Description("Returns whether the start time of an appointment is being dragged within the DayView object")> _
    Public ReadOnly Property IsStretchingTop() As Boolean
        Get
            ' Read-only; the flag is set elsewhere in DayView.
            IsStretchingTop = bIsStretchingTop
        End Get
    End Property
    'ItemCount
    <Category("DayView.Appointment.State"), Description("Returns whether the start time of an appointment is being dragged within the DayView object")> _
    Public ReadOnly Property ItemCount() As Integer
        Get
            ' When arrAppointments is Nothing, the getter never assigns its return value, so it
            ' yields the Integer default, 0.
            If Not arrAppointments Is Nothing Then
                ItemCount = arrAppointments.Count
            End If
        End Get
    End Property
    'ItemDataEnabled
    <Category("DayView.Appointment.Datasource"), Cloneable(True), Description("Returns or sets whether the DayView will update the database connected via the ItemDataSource Property when an appointment is dragged or stretched. ")> _
    Public Property ItemDataEnabled() As Boolean
        Get
            ' Stored only; this setter touches no data source.
            ItemDataEnabled = bItemDataEnabled
        End Get
        Set(ByVal value As Boolean)
            bItemDataEnabled = value
        End Set
    End Property
    'ItemDataSource
    <Category("DayView.Appointment.Datasource"), Browsable(False), Description("Returns or sets a data source through which a DayView is bound to a database ")> _
    Public Property ItemDataSource() As Object
        Get
            ItemDataSource = dsItemDataSource
        End Get
        Set(ByVal Value As Object)
            ' Typed as Object and stored with no check, so anything can be assigned here.
            dsItemDataSource = Value
        End Set
    End Property

    'ItemDataSourceAdapter
    <Category("DayView.Appointment.Datasource"), Browsable(False), Description("Returns or sets an adapter for data source through which a DayView is bound to a database ")> _
    Public Property ItemDataSourceAdapter() As System.Data.Common.DataAdapter
        Get
            ItemDataSourceAdapter = daItemDataSourceAdapter
        End Get
        Set(ByVal Value As System.Data.Common.DataAdapter)
            ' Any DataAdapter subclass is accepted, not just the OleDb one imported above.
            daItemDataSourceAdapter = Value
        End Set
    End Property
    'ItemDataSourceDisplayMember
    <Category("DayView.Appointment.Datasource"), Browsable(False), Description("Returns or sets a data source member name through which a DayView is bound to a database ")> _
    Public Property ItemDataSourceDisplayMember() As String
        Get
            ItemDataSourceDisplayMember = sItemDataSourceDisplayMember
        End Get
        Set(ByVal Value As String)
            ' Stored only; no binding is set up here.
            sItemDataSourceDisplayMember = Value
        End Set
    End Property
    'ItemFieldBackColor
    <Category("DayView.Appointment.Datasource"), Cloneable(True), Description("Returns or sets the database field to be used to store appointment Background Colors ")> _
    Public Property ItemFieldBackColor() As Integer
        Get
            ' The ItemField* properties hold an Integer field position, not a column name, and
            ' store it unchecked, so negative or out-of-range values are not rejected here.
            ItemFieldBackColor = iItemFieldBackColor
        End Get
        Set(ByVal Value As Integer)
            iItemFieldBackColor = Value
        End Set
    End Property
    'ItemFieldBackColor2 'Added for GDI+
    <Category("DayView.Appointment.Datasource"), Cloneable(True), Description("Returns or sets the database field to be used to store appointment Background Colors for gradient")> _
    Public Property ItemFieldBackColor2() As Integer
        Get
            ' Gradient partner of ItemFieldBackColor; same unchecked integer storage.
            ItemFieldBackColor2 = iItemFieldBackColor2
        End Get
        Set(ByVal Value As Integer)
            iItemFieldBackColor2 = Value
        End Set
    End Property
    'ItemFieldCategory
    <Category("DayView.Appointment.Datasource"), Cloneable(True), Description("Returns or sets the database field to be used to store appointment category")> _
   Public Property ItemFieldCategory() As Integer
        Get
            ItemFieldCategory = iItemFieldCategory
        End Get
        Set(ByVal Value As Integer)
            iItemFieldCategory = Value
        End Set
    End Property
    'ItemFieldClass
    <Category("DayView.Appointment.Datasource"), Cloneable(True), Description("Returns or sets the database field to be used to store appointment class")> _
 Public Property ItemFieldClass() As Integer
        Get
            ItemFieldClass = iItemFieldClass
        End Get
        Set(ByVal Value As Integer)
            iItemFieldClass = Value
        End Set
    End Property
    'ItemFieldDate
    <Category("DayView.Appointment.Datasource"), Cloneable(True), Description("Returns or sets the database field to be used to store appointment Dates")> _
    Public Property ItemFieldDate() As Integer
        Get
            ItemFieldDate = iItemFieldDate
        End Get
        Set(ByVal Value As Integer)
            ' Unchecked integer like the other ItemField properties.
            iItemFieldDate = Value
        End Set
    End Property
    'ItemFieldDTStamp
    <Category("DayView.Appointment.Datasource"), Cloneable(True), Description("Returns or sets the database field to be used to store appointment DTStamp")> _
   Public Property ItemFieldDTStamp() As Integer
        Get
            ItemFieldDTStamp = iItemFieldDTStamp
        End Get
        Set(ByVal Value As Integer)
            iItemFieldDTStamp = Value
        End Set
    End Property
    'ItemFieldEndTime
    <Category("DayView.Appointment.Datasource"), Cloneable(True), Description("Returns or sets the database field to be used to store appointment Dates")> _
   Public Property ItemFieldEndTime() As Integer
        Get
            ItemFieldEndTime = iItemFieldEndTime
        End Get
        Set(ByVal Value As Integer)
            ' Its description matches ItemFieldDate, but the value goes to its own field,
            ' iItemFieldEndTime.
            iItemFieldEndTime = Value
        End Set
    End Property
    'ItemFieldForeColor 'Added for GDI+
    <Category("DayView.Appointment.Datasource"), Cloneable(True), Description("Returns or sets the database field to be used to store Appointment Foreground Colors")> _
   Public Property ItemFieldForeColor() As Integer
        Get
            ItemFieldForeColor = iItemFieldForeColor
        End Get
        Set(ByVal Value As Integer)
            iItemFieldForeColor = Value
        End Set
    End Property
    'IconPath
    <Category("DayView.Appointment.Datasource"), Cloneable(True), Description("Returns or sets the database field to be used to store appointment Icon Paths")> _
 Public Property ItemFieldIconPath() As Integer
        Get
            ItemFieldIconPath = iItemFieldIconPath
        End Get
        Set(ByVal Value As Integer)
            iItemFieldIconPath = Value
        End Set
    End Property
    'IsAllDayApp
    <Category("DayView.Appointment.Datasource"), Cloneable(True), Description("Returns or sets the database field to be used to store appointment All-day flag")> _
 Public Property ItemFieldIsAllDayApp() As Integer
        Get
            ItemFieldIsAllDayApp = iItemFieldIsAllDayApp
        End Get
        Set(ByVal Value As Integer)
            ' Stored unchecked, like the rest of this group.
            iItemFieldIsAllDayApp = Value
        End Set
    End Property
    'ItemFieldLocation
    <Category("DayView.Appointment.Datasource"), Cloneable(True), Description("Returns or sets the database field to be used to store appointment locations")> _
       Public Property ItemFieldLocation() As Integer
        Get
            ItemFieldLocation = iItemFieldLocation
        End Get
        Set(ByVal Value As Integer)
            iItemFieldLocation = Value
        End Set
    End Property
    'Organizer
    <Category("DayView.Appointment.Datasource"), Cloneable(True), Description("Returns or sets the database field to be used to store appointment organizer")> _
 Public Property ItemFieldOrganizer() As Integer
        Get
            ItemFieldOrganizer = iItemFieldOrganizer
        End Get
        Set(ByVal Value As Integer)
            iItemFieldOrganizer = Value
        End Set
    End Property
    'Priority
    <Category("DayView.Appointment.Datasource"), Cloneable(True), Description("Returns or sets the database field to be used to store appointment priority")> _
   Public Property ItemFieldPriority() As Integer
        Get
            ItemFieldPriority = iItemFieldPriority
        End Get
        Set(ByVal Value As Integer)
            iItemFieldPriority = Value
        End Set
    End Property
    'Sequence
    <Category("DayView.Appointment.Datasource"), Cloneable(True), Description("Returns or sets the database field to be used to store appointment sequence")> _
 Public Property ItemFieldSequence() As Integer
        Get
            ItemFieldSequence = iItemFieldSequence
        End Get
        Set(ByVal Value As Integer)
            iItemFieldSequence = Value
        End Set
    End Property
    'ItemFieldStartTime
    <Category("DayView.Appointment.Datasource"), Cloneable(True), Description("Returns or sets the database field to be used to store appointment StartTimes")> _
   Public Property ItemFieldStartTime() As Integer
        Get
            ItemFieldStartTime = iItemFieldStartTime
        End Get
        Set(ByVal Value As Integer)
            ' Stored unchecked, like the rest of this group.
            iItemFieldStartTime = Value
        End Set
    End Property
    'ItemFieldTag
    <Category("DayView.Appointment.Datasource"), Cloneable(True), Description("Returns or sets the database field to be used to store appointment tag")> _
    Public Property ItemFieldTag() As Integer
        Get
            ItemFieldTag = iItemFieldTag
        End Get
        Set(ByVal Value As Integer)
            iItemFieldTag = Value
        End Set
    End Property
    'Text
    <Category("DayView.Appointment.Datasource"), Cloneable(True), Description("Returns or sets the database field to be used to store appointment text")> _
        Public Property ItemFieldText() As Integer
        Get
            ItemFieldText = iItemFieldText
        End Get
        Set(ByVal Value As Integer)
            ' Stored unchecked; no data is reloaded here.
            iItemFieldText = Value
        End Set
    End Property
    'ItemFieldTitle
    <Category("DayView.Appointment.Datasource"), Cloneable(True), Description("Returns or sets the database field to be used to store appointment Title statuses")> _
    Public Property ItemFieldTitle() As Integer
        Get
            ItemFieldTitle = iItemFieldTitle
        End Get
        Set(ByVal Value As Integer)
            iItemFieldTitle = Value
        End Set
    End Property
    'ItemFieldTitleBackColor
    <Category("DayView.Appointment.Datasource"), Cloneable(True), Description("Returns or sets the database field to be used to store appointment title background colors")> _
        Public Property ItemFieldTitleBackColor() As Integer
        Get
            ItemFieldTitleBackColor = iItemFieldTitleBackColor
        End Get
        Set(ByVal Value As Integer)
            iItemFieldTitleBackColor = Value
        End Set
    End Property
    'ItemFieldTitleForeColor 'Added for GDI+
    <Category("DayView.Appointment.Datasource"), Cloneable(True), Description("Returns or sets the database field to be used to store appointment title foreground colors")> _
  Public Property ItemFieldTitleForeColor() As Integer
        Get
            ItemFieldTitleForeColor = iItemFieldTitleForeColor
        End Get
        Set(ByVal Value As Integer)
            iItemFieldTitleForeColor = Value
        End Set
    End Property
    'ItemFieldTitleString
    <Category("DayView.Appointment.Datasource"), Cloneable(True), Description("Returns or sets the database field to be used to store appointment TitleString")> _
   Public Property ItemFieldTitleString() As Integer
        Get
            ItemFieldTitleString = iItemFieldTitleString
        End Get
        Set(ByVal Value As Integer)
            iItemFieldTitleString = Value
        End Set
    End Property
    'ItemFieldTrans
    <Category("DayView.Appointment.Datasource"), Cloneable(True), Description("Returns or sets the database field to be used to store appointment transparent")> _
        Public Property ItemFieldTrans() As Integer
        Get
            ItemFieldTrans = iItemFieldTrans
        End Get
        Set(ByVal Value As Integer)
            iItemFieldTrans = Value
        End Set
    End Property
    'ItemFieldUID
    <Category("DayView.Appointment.Datasource"), Cloneable(True), Description("Returns or sets the database field to be used to store appointment UID")> _
  Public Property ItemFieldUID() As Integer
        Get
            ItemFieldUID = iItemFieldUID
        End Get
        Set(ByVal Value As Integer)
            ' Last of the field-position properties; like the rest, it only stores the integer.
            iItemFieldUID = Value
        End Set
    End Property

#End Region

End Class
