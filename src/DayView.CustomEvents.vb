' Turns internal clicks, drags and mouse actions of the day view into public events that a host
' form can handle. Each Friend Raise method builds a new event-args object and fills it with a
' time value or with the fields of an appointment, plus the appointment's index from
' GetAppointmentIndex. It then raises the matching event. Appointment colors are passed as names
' produced by Utils.GetColorName, not as Color values. The item mouse helpers add the offset of
' the panel where the event happened, so handlers get coordinates relative to the control itself.
#Region "Option Statements"

Option Strict Off
Option Explicit On

#End Region 'Option Statements

#Region "Imports"

Imports System
Imports System.Drawing
Imports System.Xml.Serialization
Imports System.Runtime.InteropServices.Marshal
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.ComponentModel.Design

#End Region 'Imports

#Region "Namespace DayView.Net"

Partial Public Class DayView

    Inherits System.Windows.Forms.UserControl
    Implements System.ICloneable

#Region "Accessibility events' code"

    ''' <summary>
    ''' These events have the same names as events the control inherits, so inside this class the
    ''' declarations hide the inherited ones. Browsable(False) keeps them out of the designer's
    ''' property grid. Code that raises the base versions does not reach handlers attached to these
    ''' declarations.
    ''' </summary>
    <Browsable(False), Description("")>
    Event Load As LoadEventHandler

    <Description(""), Browsable(False)>
    Event MouseDoubleClick As MouseDoubleClickEventHandler

    <Browsable(False), Description("")>
    Event Paint As PaintEventHandler

    <Browsable(False), Description("")>
    Event QueryAccessibilityHelp As QueryAccessibilityHelpEventHandler

    <Browsable(False), Description("")>
    Event QueryContinueDrag As QueryContinueDragEventHandler

    <Browsable(False), Description("")>
    Event RightToLeftChanged As RightToLeftChangedEventHandler

    <Description(""), Browsable(False)>
    Event Scroll As ScrollEventHandler

    <Browsable(False), Description("")>
    Event StyleChanged As StyleChangedEventHandler

#End Region 'Accessibility events' code

#Region "Custom events"

#Region "Event Item Define Append Details Failed"

#End Region 'Event Item Define Append Details Failed

#Region "Event Item Define Append Details Overlaps"

#End Region 'Event Item Define Append Details Overlaps

#Region "Event Item Define Append Details Succeeded"

#End Region 'Event Item Define Append Details Succeeded

#Region "Event Valid Time Click"

    ''' <summary>
    ''' Reports a click on a time slot rather than on an appointment. The caller supplies the Date
    ''' the click resolved to. Handlers receive it as appTime.
    ''' </summary>
    Friend Sub RaiseClickEvent(ByVal dTime As Date)

        Dim objEventArgs As New ClickEventEventArgs()

        ' Each call fills a new args object, so a handler can keep the object it receives and
        ' later raises will not change it.
        objEventArgs.appTime = dTime
        RaiseEvent Click(Me, objEventArgs)

    End Sub

#End Region 'Event Valid Time Click

#Region "Event Valid Time Double Click"

    ''' <summary>
    ''' Hidden from the property grid like the shadowed events above, but Public, so callers can
    ''' still attach handlers in code.
    ''' </summary>
    <Browsable(False), Description("")>
    Public Event DblClick As DblClickEventHandler

    ''' <summary>
    ''' Same as RaiseClickEvent, but for a double click on a time slot; only the time is passed,
    ''' with no button or shift state.
    ''' </summary>
    Friend Sub RaiseDblClickEvent(ByVal dTime As Date)

        Dim objEventArgs As New DblClickEventArgs()

        objEventArgs.appTime = dTime
        RaiseEvent DblClick(Me, objEventArgs)

    End Sub

#End Region 'Event Valid Time Double Click

#Region "Event Drag Appointment outside Work Day"

#End Region 'Event Drag Appointment outside Work Day

#Region "Event Drag Appointment Overlapped"

#End Region 'Event Drag Appointment Overlapped

#Region "Event End Time Now"

#End Region 'Event End Time Now

#Region "Event Item Changed"

    ''' <summary>
    ''' Tells handlers which appointment changed and which field changed, using the integer field
    ''' code supplied by the caller. Handlers must look up the appointment by appIndex to read its
    ''' new values.
    ''' </summary>
    Friend Sub RaiseItemChangedEvent(ByVal objAppointment As Appointment, ByVal appField As Integer)

        Dim objEventArgs As New ItemChangedEventArgs()

        objEventArgs.appField = appField
        ' The index is taken when the event is raised, so if the appointment list is reordered
        ' afterwards, a stored appIndex may point at a different appointment.
        objEventArgs.appIndex = GetAppointmentIndex(objAppointment)
        RaiseEvent ItemChanged(Me, objEventArgs)

    End Sub

#End Region 'Event Item Changed

#Region "Event Appointment Click"

    ''' <summary>
    ''' Copies a snapshot of every displayable appointment field into the args, so handlers can read
    ''' them without holding a reference to the Appointment. Changing the args afterwards does not
    ''' change the appointment. Passing Nothing fails at the first property read with a
    ''' NullReferenceException, before any event is raised.
    ''' </summary>
    Friend Sub RaiseItemClickEvent(ByVal objAppointment As Appointment)

        Dim objEventArgs As New ItemClickEventArgs()

        objEventArgs.appEndTime = objAppointment.ItemEndTime
        objEventArgs.appStartTime = objAppointment.ItemStartTime
        objEventArgs.appDate = objAppointment.ItemDate
        objEventArgs.appText = objAppointment.ItemText
        ' Colors travel as strings from Utils.GetColorName. A handler that needs a Color must
        ' convert the name back, and this round trip relies on whatever naming GetColorName uses.
        objEventArgs.appBackColor = Utils.GetColorName(objAppointment.ItemBackColor)
        objEventArgs.appBackColor2 = Utils.GetColorName(objAppointment.ItemBackColor2)
        objEventArgs.appForeColor = Utils.GetColorName(objAppointment.ItemForeColor)
        objEventArgs.appTitleBackColor = Utils.GetColorName(objAppointment.ItemTitleBackColor)
        objEventArgs.appTitleForeColor = Utils.GetColorName(objAppointment.ItemTitleForeColor)
        objEventArgs.appBorderColor = Utils.GetColorName(objAppointment.ItemBorderColor)
        objEventArgs.appTitle = objAppointment.ItemTitle
        ' The args get the icon's path string, not an image, so handlers must load the icon
        ' themselves if they need it.
        objEventArgs.appTitleIcon = objAppointment.ItemTitleIconPath
        objEventArgs.appTitleString = objAppointment.ItemTitleString
        objEventArgs.appCategory = objAppointment.ItemCategory
        objEventArgs.appPriority = objAppointment.ItemPriority
        objEventArgs.appClass = objAppointment.ItemClass
        objEventArgs.appTag = objAppointment.ItemTag
        objEventArgs.appIsAllDayApp = objAppointment.ItemIsAllDayApp
        ' The index is computed last, after all field copies. It is the only value that links the
        ' snapshot back to the live appointment.
        objEventArgs.appIndex = GetAppointmentIndex(objAppointment)
        ' RaiseEvent with no attached handlers does nothing. When handlers are attached, they run
        ' on this thread before the method returns.
        RaiseEvent ItemClick(Me, objEventArgs)

    End Sub

#End Region 'Event Appointment Click

#Region "Event Appointment Double Click"

    ''' <summary>
    ''' Uses the same field-by-field snapshot as RaiseItemClickEvent, with a different args type and
    ''' the ItemDoubleClick event. A field added to one of these copy blocks has to be added to the
    ''' others to keep the events consistent.
    ''' </summary>
    Friend Sub RaiseItemDblClickEvent(ByVal objAppointment As Appointment)

        Dim objEventArgs As New ItemDblClickEventArgs()

        objEventArgs.appEndTime = objAppointment.ItemEndTime
        objEventArgs.appStartTime = objAppointment.ItemStartTime
        objEventArgs.appDate = objAppointment.ItemDate
        objEventArgs.appText = objAppointment.ItemText
        objEventArgs.appBackColor = Utils.GetColorName(objAppointment.ItemBackColor)
        objEventArgs.appBackColor2 = Utils.GetColorName(objAppointment.ItemBackColor2)
        objEventArgs.appForeColor = Utils.GetColorName(objAppointment.ItemForeColor)
        objEventArgs.appTitleBackColor = Utils.GetColorName(objAppointment.ItemTitleBackColor)
        objEventArgs.appTitleForeColor = Utils.GetColorName(objAppointment.ItemTitleForeColor)
        objEventArgs.appBorderColor = Utils.GetColorName(objAppointment.ItemBorderColor)
        objEventArgs.appTitle = objAppointment.ItemTitle
        objEventArgs.appTitleIcon = objAppointment.ItemTitleIconPath
        objEventArgs.appTitleString = objAppointment.ItemTitleString
        objEventArgs.appCategory = objAppointment.ItemCategory
        objEventArgs.appPriority = objAppointment.ItemPriority
        objEventArgs.appClass = objAppointment.ItemClass
        objEventArgs.appTag = objAppointment.ItemTag
        objEventArgs.appIsAllDayApp = objAppointment.ItemIsAllDayApp
        objEventArgs.appIndex = GetAppointmentIndex(objAppointment)
        RaiseEvent ItemDoubleClick(Me, objEventArgs)

    End Sub

#End Region 'Event Appointment Double Click

#Region "Event End Time Outside Work Day"

#End Region 'Event End Time Outside Work Day

#Region "Event End Time Overlapped"

#End Region 'Event End Time Overlapped

#Region "Event Item Icon Click"

    ''' <summary>
    ''' Carries only the appointment index, so handlers for an icon click look the appointment up
    ''' themselves instead of getting a snapshot.
    ''' </summary>
    Friend Sub RaiseItemIconClickEvent(ByVal objAppointment As Appointment)

        Dim objEventArgs As New ItemIconClickEventArgs()

        objEventArgs.appIndex = GetAppointmentIndex(objAppointment)
        RaiseEvent ItemIconClick(Me, objEventArgs)

    End Sub

#End Region 'Event Item Icon Click

#Region "Event Start Time Mouse Down"

    ''' <summary>
    ''' Combines the appointment snapshot with raw mouse data. The button and shift values are
    ''' integers supplied by the caller and are passed through unchanged. X and Y arrive relative to
    ''' the panel that received the mouse event. isAllDayArea tells which panel that was, and it
    ''' defaults to the timed area.
    ''' </summary>
    Friend Sub RaiseItemMouseDownEvent(ByVal objAppointment As Appointment, ByVal button As Integer, ByVal shift As Integer, ByVal X As Integer, ByVal Y As Integer, Optional ByVal isAllDayArea As Boolean = False)

        Dim objEventArgs As New ItemMouseDownEventArgs()

        objEventArgs.appEndTime = objAppointment.ItemEndTime
        objEventArgs.appStartTime = objAppointment.ItemStartTime
        objEventArgs.appDate = objAppointment.ItemDate
        objEventArgs.appText = objAppointment.ItemText
        objEventArgs.appBackColor = Utils.GetColorName(objAppointment.ItemBackColor)
        objEventArgs.appBackColor2 = Utils.GetColorName(objAppointment.ItemBackColor2)
        objEventArgs.appForeColor = Utils.GetColorName(objAppointment.ItemForeColor)
        objEventArgs.appTitleBackColor = Utils.GetColorName(objAppointment.ItemTitleBackColor)
        objEventArgs.appTitleForeColor = Utils.GetColorName(objAppointment.ItemTitleForeColor)
        objEventArgs.appBorderColor = Utils.GetColorName(objAppointment.ItemBorderColor)
        objEventArgs.appTitle = objAppointment.ItemTitle
        objEventArgs.appTitleIcon = objAppointment.ItemTitleIconPath
        objEventArgs.appTitleString = objAppointment.ItemTitleString
        objEventArgs.appCategory = objAppointment.ItemCategory
        objEventArgs.appPriority = objAppointment.ItemPriority
        objEventArgs.appClass = objAppointment.ItemClass
        objEventArgs.appTag = objAppointment.ItemTag
        objEventArgs.appIsAllDayApp = objAppointment.ItemIsAllDayApp
        objEventArgs.appIndex = GetAppointmentIndex(objAppointment)
        objEventArgs.button = button
        objEventArgs.shift = shift
        ' Converts panel coordinates to control coordinates by adding the panel's Left. For
        ' example, X = 10 in the timed area with DayViewPanel1.Left = 50 gives x = 60. IIf
        ' evaluates both branches, so both panels must exist even though only one offset is used.
        ' IIf also returns Object, and the addition relies on Option Strict Off to convert it back
        ' to Integer.
        objEventArgs.x = X + IIf(isAllDayArea, Me.DayViewPanel2.Left, DayViewPanel1.Left)
        ' Applies the same offset vertically. For example, Y = 5 in the all-day area with
        ' DayViewPanel2.Top = 20 gives y = 25.
        objEventArgs.y = Y + IIf(isAllDayArea, Me.DayViewPanel2.Top, DayViewPanel1.Top)
        RaiseEvent ItemMouseDown(Me, objEventArgs)

    End Sub

#End Region 'Event Start Time Mouse Down

#Region "Event Start Time Mouse Move"

    ''' <summary>
    ''' Same snapshot and coordinate conversion as RaiseItemMouseDownEvent, raised as ItemMouseMove.
    ''' It runs for each move the caller forwards, so every call rebuilds the full snapshot and
    ''' re-resolves the index.
    ''' </summary>
    Friend Sub RaiseItemMouseMoveEvent(ByVal objAppointment As Appointment, ByVal button As Integer, ByVal shift As Integer, ByVal X As Integer, ByVal Y As Integer, Optional ByVal isAllDayArea As Boolean = False)

        Dim objEventArgs As New ItemMouseMoveEventArgs()

        objEventArgs.appEndTime = objAppointment.ItemEndTime
        objEventArgs.appStartTime = objAppointment.ItemStartTime
        objEventArgs.appDate = objAppointment.ItemDate
        objEventArgs.appText = objAppointment.ItemText
        objEventArgs.appBackColor = Utils.GetColorName(objAppointment.ItemBackColor)
        objEventArgs.appBackColor2 = Utils.GetColorName(objAppointment.ItemBackColor2)
        objEventArgs.appForeColor = Utils.GetColorName(objAppointment.ItemForeColor)
        objEventArgs.appTitleBackColor = Utils.GetColorName(objAppointment.ItemTitleBackColor)
        objEventArgs.appTitleForeColor = Utils.GetColorName(objAppointment.ItemTitleForeColor)
        objEventArgs.appBorderColor = Utils.GetColorName(objAppointment.ItemBorderColor)
        objEventArgs.appTitle = objAppointment.ItemTitle
        objEventArgs.appTitleIcon = objAppointment.ItemTitleIconPath
        objEventArgs.appTitleString = objAppointment.ItemTitleString
        objEventArgs.appCategory = objAppointment.ItemCategory
        objEventArgs.appPriority = objAppointment.ItemPriority
        objEventArgs.appClass = objAppointment.ItemClass
        objEventArgs.appTag = objAppointment.ItemTag
        objEventArgs.appIsAllDayApp = objAppointment.ItemIsAllDayApp
        objEventArgs.appIndex = GetAppointmentIndex(objAppointment)
        objEventArgs.button = button
        objEventArgs.shift = shift
        objEventArgs.x = X + IIf(isAllDayArea, Me.DayViewPanel2.Left, DayViewPanel1.Left)
        objEventArgs.y = Y + IIf(isAllDayArea, Me.DayViewPanel2.Top, DayViewPanel1.Top)
        RaiseEvent ItemMouseMove(Me, objEventArgs)

    End Sub

#End Region 'Event Start Time Mouse Move

#Region "Event Start Time Mouse Up"

    ''' <summary>
    ''' Same snapshot and coordinate conversion as the mouse-down helper, raised as ItemMouseUp.
    ''' Handlers can pair it with ItemMouseDown through appIndex.
    ''' </summary>
    Friend Sub RaiseItemMouseUpEvent(ByVal objAppointment As Appointment, ByVal button As Integer, ByVal shift As Integer, ByVal X As Integer, ByVal Y As Integer, Optional ByVal isAllDayArea As Boolean = False)

        Dim objEventArgs As New ItemMouseUpEventArgs()

        objEventArgs.appEndTime = objAppointment.ItemEndTime
        objEventArgs.appStartTime = objAppointment.ItemStartTime
        objEventArgs.appDate = objAppointment.ItemDate
        objEventArgs.appText = objAppointment.ItemText
        objEventArgs.appBackColor = Utils.GetColorName(objAppointment.ItemBackColor)
        objEventArgs.appBackColor2 = Utils.GetColorName(objAppointment.ItemBackColor2)
        objEventArgs.appForeColor = Utils.GetColorName(objAppointment.ItemForeColor)
        objEventArgs.appTitleBackColor = Utils.GetColorName(objAppointment.ItemTitleBackColor)
        objEventArgs.appTitleForeColor = Utils.GetColorName(objAppointment.ItemTitleForeColor)
        objEventArgs.appBorderColor = Utils.GetColorName(objAppointment.ItemBorderColor)
        objEventArgs.appTitle = objAppointment.ItemTitle
        objEventArgs.appTitleIcon = objAppointment.ItemTitleIconPath
        objEventArgs.appTitleString = objAppointment.ItemTitleString
        objEventArgs.appCategory = objAppointment.ItemCategory
        objEventArgs.appPriority = objAppointment.ItemPriority
        objEventArgs.appClass = objAppointment.ItemClass
        objEventArgs.appTag = objAppointment.ItemTag
        objEventArgs.appIsAllDayApp = objAppointment.ItemIsAllDayApp
        objEventArgs.appIndex = GetAppointmentIndex(objAppointment)
        objEventArgs.button = button
        objEventArgs.shift = shift
        objEventArgs.x = X + IIf(isAllDayArea, Me.DayViewPanel2.Left, DayViewPanel1.Left)
        objEventArgs.y = Y + IIf(isAllDayArea, Me.DayViewPanel2.Top, DayViewPanel1.Top)
        RaiseEvent ItemMouseUp(Me, objEventArgs)

    End Sub

#End Region 'Event Start Time Mouse Up

#Region "Event Start Time Outside Work Day"

#End Region 'Event Start Time Outside Work Day

#Region "Event Start Time Overlapped"

#End Region 'Event Start Time Overlapped

#Region "Event Item Title Click"

    ''' <summary>
    ''' Like the icon click, this passes only the index, so handlers resolve the appointment whose
    ''' title was clicked themselves.
    ''' </summary>
    Friend Sub RaiseItemTitleClickEvent(ByVal objAppointment As Appointment)

        Dim objEventArgs As New ItemTitleClickEventArgs()

        objEventArgs.appIndex = GetAppointmentIndex(objAppointment)
        RaiseEvent ItemTitleClick(Me, objEventArgs)

    End Sub

#End Region 'Event Item Title Click

#Region "Event Max Appointments Limit"

#End Region 'Event Max Appointments Limit

#Region "Event Mouse Button Down"

    ''' <summary>
    ''' Mouse-down on the time grid itself. It carries the resolved time plus the raw button and
    ''' shift values, but no pixel coordinates.
    ''' </summary>
    Friend Sub RaiseMouseDownTimeEvent(ByVal dTime As Date, ByVal button As Integer, ByVal shift As Integer)

        Dim objEventArgs As New MouseDownTimeEventArgs()

        objEventArgs.appTime = dTime
        objEventArgs.button = button
        objEventArgs.shift = shift
        RaiseEvent MouseDownTime(Me, objEventArgs)

    End Sub

#End Region

#Region "Event Mouse Move"

    ''' <summary>
    ''' The mouse-move counterpart of RaiseMouseDownTimeEvent, with the same three values. Handlers
    ''' get the time under the pointer rather than its position.
    ''' </summary>
    Friend Sub RaiseMouseMoveTimeEvent(ByVal dTime As Date, ByVal button As Integer, ByVal shift As Integer)

        Dim objEventArgs As New MouseMoveTimeEventArgs()

        objEventArgs.appTime = dTime
        objEventArgs.button = button
        objEventArgs.shift = shift
        RaiseEvent MouseMoveTime(Me, objEventArgs)

    End Sub

#End Region

#End Region 'Custom events

End Class 'DayView

#End Region 'Namespace DayView.Net
