''' <summary>
''' Appointment holds one calendar entry for a DayView: its text and iCalendar-style fields, display
''' colors, a layout rectangle with icon and title rectangles, and drag and stretch state that it
''' mirrors onto the parent view. Once a time has been set, the start and end setters raise the
''' parent's ItemChanged event, but while IsDragging is True they only set a shared flag; setting
''' IsDragging back to False raises one StartAndEndTime event and, when snapping is off, rebuilds
''' the end from the length saved at drag start. ImportProperty fills properties from calendar
''' property names, and LoadToDataRow writes them back to the bound DataRow. The object is its own
''' drag payload under the single format "Appointment", and two comparers order appointments for
''' layout, either by horizontal position then top, or by overlap count. A small Cloneable attribute
''' carries one boolean flag.
''' </summary>
Public Class Appointment
    Implements System.Windows.Forms.IDataObject

    ''' <summary>
    ''' Every color starts at the system Window color. The all-day setter swaps a color only when it
    ''' equals the matching parent default, so a color left at this value is not swapped unless the
    ''' parent default happens to equal it.
    ''' </summary>
    Private colItemBackColor As Color = Color.FromKnownColor(KnownColor.Window)
    Private colItemBackColor2 As Color = Color.FromKnownColor(KnownColor.Window)
    Private colItemSelectedBackColor As Color = Color.FromKnownColor(KnownColor.Window)
    Private colItemSelectedBackColor2 As Color = Color.FromKnownColor(KnownColor.Window)
    Private colItemDraggingBackColor As Color = Color.FromKnownColor(KnownColor.Window)
    Private colItemBorderColor As Color = Color.FromKnownColor(KnownColor.Window)
    ''' <summary>
    ''' String fields start as empty strings rather than Nothing, so a fresh appointment can be
    ''' written by LoadToDataRow without null values for these columns.
    ''' </summary>
    Private sItemCategory As String = ""
    Private sItemClass As String = ""
    ''' <summary>
    ''' ItemDate is a plain stored value with no change event; ImportProperty gives it the same
    ''' parsed DTSTART value as the start time, time of day included.
    ''' </summary>
    Private dItemDate As Date = Nothing
    Private sItemDTStamp As String = ""
    Private dItemEndTime As Date = Nothing
    Private colItemForeColor As Color = Color.FromKnownColor(KnownColor.WindowText)
    Private bItemIsAllDayApp As Boolean = False
    Private sItemLocation As String = ""
    Private sItemOrganizer As String = ""
    Private sItemPriority As String = ""
    Private sItemSequence As String = ""
    ''' <summary>
    ''' Date.MinValue marks the start as not yet set; the start-time setter compares the old value
    ''' against it to decide whether a change event may be raised.
    ''' </summary>
    Private dItemStartTime As Date = Nothing
    Private sItemTag As String = ""
    Private sItemText As String = ""
    Private bItemTitle As Boolean = False
    Private colItemTitleBackColor As Color = Color.FromKnownColor(KnownColor.Window)
    Private colItemTitleForeColor As Color = Color.FromKnownColor(KnownColor.WindowText)
    Private sItemTitleIconPath As String = ""
    Private sItemTitleString As String = ""
    Private sItemTransparent As String = ""
    Private sItemUID As String = ""

    ''' <summary>
    ''' The bound row that LoadToDataRow writes into; while this is Nothing, LoadToDataRow does
    ''' nothing at all, even when it is given a second row.
    ''' </summary>
    Private drItemDataSourceRow As DataRow = Nothing

    Private bIsSelected As Boolean = False
    Private sItemToolTip As String = ""

    ' Save parent day view
    Private objDayViewParent As DayView = Nothing

    ' Save icon rectangle
    Private iIconLeft As Integer = 0
    ''' <summary>
    ''' Together these four values describe the icon rectangle; in this class they are only stored
    ''' and read back through the Icon* properties.
    ''' </summary>
    Private iIconWidth As Integer = 0
    Private iIconTop As Integer = 0
    Private iIconHeight As Integer = 0

    ' Save title rectangle
    Private iTitleLeft As Integer = 0
    ''' <summary>
    ''' Together these four values describe the title rectangle; like the icon values they are only
    ''' stored and returned by the Title* properties.
    ''' </summary>
    Private iTitleWidth As Integer = 0
    Private iTitleTop As Integer = 0
    Private iTitleHeight As Integer = 0

    ''' <summary>
    ''' Setting IsDragging to True copies the start and end here, after any snapping; apart from
    ''' that they change only through TemporaryStartTime and TemporaryEndTime.
    ''' </summary>
    Private dTemporaryStartTime As Date
    Private dTemporaryEndTime As Date

    ' Need for saving times while draging
    Private bIsNewInDayView As Boolean = False
    ''' <summary>
    ''' The view an item comes from; it is only stored and returned by DayViewSource.
    ''' </summary>
    Private objDayViewSource As DayView = Nothing
    ''' <summary>
    ''' The sort key used by AppointmentsComparerOverlappedNum; it is only stored here and has to be
    ''' filled in before that comparer is used.
    ''' </summary>
    Private iOverlappedAppointmentsNum As Integer = 0

    ''' <summary>
    ''' The parent is only stored. It must not be Nothing once the all-day, dragging, stretching or
    ''' time setters run, because those dereference it.
    ''' </summary>
    Public Sub New(ByRef objDayView As DayView)
        objDayViewParent = objDayView
    End Sub

#Region "Public Properties"
    ''' <summary>
    ''' A plain stored value; unlike the start and end time setters, none of the color, text or flag
    ''' setters raises an ItemChanged event.
    ''' </summary>
    Public Property ItemBackColor() As Color
        Get
            Return colItemBackColor
        End Get
        Set(ByVal Value As Color)
            colItemBackColor = Value
        End Set
    End Property

    Public Property ItemBackColor2() As Color
        Get
            Return colItemBackColor2
        End Get
        Set(ByVal Value As Color)
            colItemBackColor2 = Value
        End Set
    End Property

    Public Property ItemSelectedBackColor() As Color
        Get
            Return colItemSelectedBackColor
        End Get
        Set(ByVal Value As Color)
            colItemSelectedBackColor = Value
        End Set
    End Property

    Public Property ItemSelectedBackColor2() As Color
        Get
            Return colItemSelectedBackColor2
        End Get
        Set(ByVal Value As Color)
            colItemSelectedBackColor2 = Value
        End Set
    End Property

    Public Property ItemDraggingBackColor() As Color
        Get
            Return colItemDraggingBackColor
        End Get
        Set(ByVal Value As Color)
            colItemDraggingBackColor = Value
        End Set
    End Property

    Public Property ItemBorderColor() As Color
        Get
            Return colItemBorderColor
        End Get
        Set(ByVal Value As Color)
            colItemBorderColor = Value
        End Set
    End Property

    Public Property ItemCategory() As String
        Get
            Return sItemCategory
        End Get
        Set(ByVal Value As String)
            sItemCategory = Value
        End Set
    End Property

    Public Property ItemClass() As String
        Get
            Return sItemClass
        End Get
        Set(ByVal Value As String)
            sItemClass = Value
        End Set
    End Property

    Public Property ItemDate() As Date
        Get
            Return dItemDate
        End Get
        Set(ByVal Value As Date)
            dItemDate = Value
        End Set
    End Property

    Public Property ItemDTStamp() As String
        Get
            Return sItemDTStamp
        End Get
        Set(ByVal Value As String)
            sItemDTStamp = Value
        End Set
    End Property

    Public Property ItemEndTime() As Date
        Get
            Return dItemEndTime
        End Get
        Set(ByVal Value As Date)
            ' Date Nothing is Date.MinValue, the unset state, so the first assignment raises
            ' nothing, and neither does assigning the same value again. During a drag the change
            ' is only flagged, and the IsDragging setter reports it once on drop. The new value is
            ' stored first, so a handler reads it.
            Dim dOldEndTime As Date = dItemEndTime
            dItemEndTime = Value
            ' Worked cases: the old value is MinValue and 09:00 is set, so no event; the old value
            ' is 09:00 and 10:00 is set while not dragging, so one EndTime event; 10:00 is set
            ' again, so nothing happens.
            If Date.Compare(dOldEndTime, Nothing) <> 0 And Date.Compare(dOldEndTime, Value) <> 0 Then
                ' Reised event only if old value was not MinValue and not initializing values class
                If IsDragging = False Then
                    ' not draging fire event
                    DayViewParent.RaiseItemChangedEvent(Me, ChangedPart.EndTime)
                Else
                    ' The flag is shared with the start-time setter and is cleared only when
                    ' IsDragging is set to False, after that one StartAndEndTime event has been
                    ' raised.
                    bIsTimeWasChanged = True
                End If
            End If
        End Set
    End Property

    Public Property ItemForeColor() As Color
        Get
            Return colItemForeColor
        End Get
        Set(ByVal Value As Color)
            colItemForeColor = Value
        End Set
    End Property

    Public Property ItemIsAllDayApp() As Boolean
        Get
            Return bItemIsAllDayApp
        End Get
        Set(ByVal Value As Boolean)
            ' The setter acts only on a real change, so setting the same value twice swaps no
            ' colors and does not mark a dragged item as new.
            If bItemIsAllDayApp <> Value Then
                bItemIsAllDayApp = Value
                If Value = True Then
                    ' Do not return anything to default color
                    If colItemBackColor = objDayViewParent.AppDefaultBackColor Then
                        colItemBackColor = objDayViewParent.AppDefaultAllDayBackColor
                    End If
                    If colItemBackColor2 = objDayViewParent.AppDefaultBackColor2 Then
                        colItemBackColor2 = objDayViewParent.AppDefaultAllDayBackColor2
                    End If
                    If colItemForeColor = objDayViewParent.AppDefaultForeColor Then
                        colItemForeColor = objDayViewParent.AppDefaultAllDayForeColor
                    End If

                    ' The title back color moves to the all-day back color, which has no separate
                    ' title version. Going back, it returns to the title default only if it still
                    ' equals that all-day back color; for example a title color left at
                    ' AppDefaultTitleBackColor turns all-day and then returns unchanged.
                    If colItemTitleBackColor = objDayViewParent.AppDefaultTitleBackColor Then
                        colItemTitleBackColor = objDayViewParent.AppDefaultAllDayBackColor
                    End If
                    If colItemTitleForeColor = objDayViewParent.AppDefaultTitleForeColor Then
                        colItemTitleForeColor = objDayViewParent.AppDefaultAllDayForeColor
                    End If
                Else
                    ' Do not return anything to default color
                    If colItemBackColor = objDayViewParent.AppDefaultAllDayBackColor Then
                        colItemBackColor = objDayViewParent.AppDefaultBackColor
                    End If
                    If colItemBackColor2 = objDayViewParent.AppDefaultAllDayBackColor2 Then
                        colItemBackColor2 = objDayViewParent.AppDefaultBackColor2
                    End If
                    If colItemForeColor = objDayViewParent.AppDefaultAllDayForeColor Then
                        colItemForeColor = objDayViewParent.AppDefaultForeColor
                    End If

                    ' The reverse tests the same all-day values the forward branch assigned, so
                    ' toggling to all-day and back restores every color that was still at its
                    ' default.
                    If colItemTitleBackColor = objDayViewParent.AppDefaultAllDayBackColor Then
                        colItemTitleBackColor = objDayViewParent.AppDefaultTitleBackColor
                    End If
                    If colItemTitleForeColor = objDayViewParent.AppDefaultAllDayForeColor Then
                        colItemTitleForeColor = objDayViewParent.AppDefaultTitleForeColor
                    End If
                End If

                ' if drag, must recalculate
                If IsDragging = True Then
                    ' Only marks the item as new in the view while a drag is running; setting
                    ' IsDragging to False clears the mark again.
                    IsNewInDayView = True
                End If
            End If
        End Set
    End Property

    Public Property ItemLocation() As String
        Get
            Return sItemLocation
        End Get
        Set(ByVal Value As String)
            sItemLocation = Value
        End Set
    End Property

    Public Property ItemOrganizer() As String
        Get
            Return sItemOrganizer
        End Get
        Set(ByVal Value As String)
            sItemOrganizer = Value
        End Set
    End Property

    Public Property ItemPriority() As String
        Get
            Return sItemPriority
        End Get
        Set(ByVal Value As String)
            sItemPriority = Value
        End Set
    End Property

    Public Property ItemSequence() As String
        Get
            Return sItemSequence
        End Get
        Set(ByVal Value As String)
            sItemSequence = Value
        End Set
    End Property

    Public Property ItemStartTime() As Date
        Get
            Return dItemStartTime
        End Get
        Set(ByVal Value As Date)
            Dim dOldStartTime As Date = dItemStartTime
            dItemStartTime = Value
            ' This mirrors the end-time setter: nothing is raised on the first assignment from
            ' MinValue or on an unchanged value, and during a drag the change is only flagged.
            If Date.Compare(dOldStartTime, Nothing) <> 0 And Date.Compare(dOldStartTime, Value) <> 0 Then
                ' Reised event only if old value was not MinValue and not initializing values class
                If IsDragging = False Then
                    ' For example, moving the start from 09:00 to 09:30 outside a drag raises a
                    ' StartTime change right away, with the new start already stored.
                    DayViewParent.RaiseItemChangedEvent(Me, ChangedPart.StartTime)
                Else
                    ' Several start or end changes during one drag collapse into this single flag
                    ' and give one event on drop.
                    bIsTimeWasChanged = True
                End If
            End If
        End Set
    End Property

    Public Property ItemTag() As String
        Get
            Return sItemTag
        End Get
        Set(ByVal Value As String)
            sItemTag = Value
        End Set
    End Property

    Public Property ItemText() As String
        Get
            Return sItemText
        End Get
        Set(ByVal Value As String)
            sItemText = Value
        End Set
    End Property

    Public Property ItemTitle() As Boolean
        Get
            Return bItemTitle
        End Get
        Set(ByVal Value As Boolean)
            bItemTitle = Value
        End Set
    End Property

    Public Property ItemTitleBackColor() As Color
        Get
            Return colItemTitleBackColor
        End Get
        Set(ByVal Value As Color)
            colItemTitleBackColor = Value
        End Set
    End Property

    Public Property ItemTitleForeColor() As Color
        Get
            Return colItemTitleForeColor
        End Get
        Set(ByVal Value As Color)
            colItemTitleForeColor = Value
        End Set
    End Property

    Public Property ItemTitleIconPath() As String
        Get
            Return sItemTitleIconPath
        End Get
        Set(ByVal Value As String)
            sItemTitleIconPath = Value
        End Set
    End Property

    Public Property ItemTitleString() As String
        Get
            Return sItemTitleString
        End Get
        Set(ByVal Value As String)
            sItemTitleString = Value
        End Set
    End Property

    Public Property ItemTransparent() As String
        Get
            Return sItemTransparent
        End Get
        Set(ByVal Value As String)
            sItemTransparent = Value
        End Set
    End Property

    Public Property ItemUID() As String
        Get
            Return sItemUID
        End Get
        Set(ByVal Value As String)
            sItemUID = Value
        End Set
    End Property

    Public Property ItemDataSourceRow() As DataRow
        Get
            Return drItemDataSourceRow
        End Get
        Set(ByVal Value As DataRow)
            drItemDataSourceRow = Value
        End Set
    End Property

    ''' <summary>
    ''' Selection is a plain flag with no effect on the parent and no event.
    ''' </summary>
    Public Property IsSelected() As Boolean
        Get
            Return bIsSelected
        End Get
        Set(ByVal Value As Boolean)
            bIsSelected = Value
        End Set
    End Property

    Public Property ItemToolTip() As String
        Get
            Return sItemToolTip
        End Get
        Set(ByVal Value As String)
            sItemToolTip = Value
        End Set
    End Property

#End Region

#Region "Not public properties"
    ''' <summary>
    ''' Left, Width, Top and Height form the layout rectangle that AppointmentsComparerLeftPos reads
    ''' to order appointments.
    ''' </summary>
    Friend Property Left() As Integer
        Get
            Return iLeft
        End Get
        Set(ByVal Value As Integer)
            iLeft = Value
        End Set
    End Property
    Private iLeft As Integer = 0

    Friend Property Width() As Integer
        Get
            Return iWidth
        End Get
        Set(ByVal Value As Integer)
            iWidth = Value
        End Set
    End Property
    Private iWidth As Integer = 0

    Friend Property Top() As Integer
        Get
            Return iTop
        End Get
        Set(ByVal Value As Integer)
            iTop = Value
        End Set
    End Property
    Private iTop As Integer = 0

    Friend Property Height() As Integer
        Get
            Return iHeight
        End Get
        Set(ByVal Value As Integer)
            ' While a drag is running with snapping off, writes to Height are ignored: setting
            ' Height to 40 keeps the old height. SetNewHeight writes the field directly and is the
            ' only route around this guard.
            If IsDragging = False Or DayViewParent.IsNeedToSnapWhileDragging Then iHeight = Value
        End Set
    End Property
    Private iHeight As Integer = 0

    Friend Property IconLeft() As Integer
        Get
            Return iIconLeft
        End Get
        Set(ByVal Value As Integer)
            iIconLeft = Value
        End Set
    End Property

    Friend Property IconWidth() As Integer
        Get
            Return iIconWidth
        End Get
        Set(ByVal Value As Integer)
            iIconWidth = Value
        End Set
    End Property

    Friend Property IconTop() As Integer
        Get
            Return iIconTop
        End Get
        Set(ByVal Value As Integer)
            iIconTop = Value
        End Set
    End Property

    Friend Property IconHeight() As Integer
        Get
            Return iIconHeight
        End Get
        Set(ByVal Value As Integer)
            iIconHeight = Value
        End Set
    End Property

    Friend Property TitleLeft() As Integer
        Get
            Return iTitleLeft
        End Get
        Set(ByVal Value As Integer)
            iTitleLeft = Value
        End Set
    End Property

    Friend Property TitleWidth() As Integer
        Get
            Return iTitleWidth
        End Get
        Set(ByVal Value As Integer)
            iTitleWidth = Value
        End Set
    End Property

    Friend Property TitleTop() As Integer
        Get
            Return iTitleTop
        End Get
        Set(ByVal Value As Integer)
            iTitleTop = Value
        End Set
    End Property

    Friend Property TitleHeight() As Integer
        Get
            Return iTitleHeight
        End Get
        Set(ByVal Value As Integer)
            iTitleHeight = Value
        End Set
    End Property

    Friend Property IsDragging() As Boolean
        Get
            Return bIsDragging
        End Get
        Set(ByVal Value As Boolean)
            ' The field is stored first so that the snapping assignments below already see
            ' IsDragging as True and only flag their change instead of raising StartTime or
            ' EndTime events.
            bIsDragging = Value
            ' set status on parent
            objDayViewParent.IsDraggingInternal = Value

            'must be before all !!!
            If Value = False Then
                ' if drop element - not new
                IsNewInDayView = False
            End If

            'Saving element temporary dates
            If Value = True Then
                ' Now datetime has round value
                If objDayViewParent.IsNeedToSnapWhileDragging = True Then
                    ' Both ends are rounded to the parent's TimeSnap. Since dragging is already
                    ' True, a rounding that moves either time sets the changed flag, so a drag
                    ' that only snapped still raises StartAndEndTime on drop.
                    ItemStartTime = Utils.RoundTimeToTimeSnap(ItemStartTime, objDayViewParent.TimeSnap)
                    ItemEndTime = Utils.RoundTimeToTimeSnap(ItemEndTime, objDayViewParent.TimeSnap)
                End If
                ' The temporary copies are taken after rounding, so they start from the snapped
                ' times.
                TemporaryStartTime = ItemStartTime
                ' The length saved next is measured in ticks; for 09:00 to 10:30 it is 90 minutes,
                ' which is 54,000,000,000 ticks.
                TemporaryEndTime = ItemEndTime
                ' Saving length of element time
                iAppLength = ((dItemEndTime.Ticks) - (dItemStartTime.Ticks))
                ' Saving previous start and end time
                dSavedStartTime = ItemStartTime
                ' SavedStartTime and SavedEndTime are read-only, so only the start of a new drag
                ' replaces these snapshots.
                dSavedEndTime = ItemEndTime
            Else
                ' if drop element need to fire ItemChanged event
                If bIsTimeWasChanged = True Then
                    ' Fire events here
                    DayViewParent.RaiseItemChangedEvent(Me, ChangedPart.StartAndEndTime)
                    ' The flag is reset right after the one event, so the next drag starts clean.
                    ' Next, when snapping is off, the end is rebuilt as start plus the saved
                    ' length and written to the field, so no further event is raised; for example
                    ' a start moved to 11:00 with a 90-minute length gives 12:30.
                    bIsTimeWasChanged = False
                End If

                ' Update time at end of drop
                If objDayViewParent.IsNeedToSnapWhileDragging = False Then
                    ' not snaping
                    dItemEndTime = dItemStartTime.AddTicks(iAppLength)
                End If
            End If

            ' Save in all cases
            bWasAllDayAppointment = ItemIsAllDayApp
        End Set
    End Property
    ''' <summary>
    ''' Backing field for IsDragging; its setter also refreshes WasAllDayAppointment from
    ''' ItemIsAllDayApp on every call, both when a drag starts and when it ends.
    ''' </summary>
    Private bIsDragging As Boolean = False

    ''' <summary>
    ''' A plain flag with no side effects on the parent.
    ''' </summary>
    Friend Property IsReadyToDrag() As Boolean
        Get
            Return bIsReadyToDrag
        End Get
        Set(ByVal Value As Boolean)
            bIsReadyToDrag = Value
        End Set
    End Property
    Private bIsReadyToDrag As Boolean = False

    ''' <summary>
    ''' Like IsDragging, each stretching setter copies its value to the matching internal flag on
    ''' the parent, so the parent sees the same state.
    ''' </summary>
    Friend Property IsStretchingToTop() As Boolean
        Get
            Return bIsStretchingToTop
        End Get
        Set(ByVal Value As Boolean)
            bIsStretchingToTop = Value
            ' set status on parent
            objDayViewParent.IsStretchingTopInternal = Value
        End Set
    End Property
    Private bIsStretchingToTop As Boolean = False

    Friend Property IsStretchingToBottom() As Boolean
        Get
            Return bIsStretchingToBottom
        End Get
        Set(ByVal Value As Boolean)
            bIsStretchingToBottom = Value
            ' set status on parent
            objDayViewParent.IsStretchingBottomInternal = Value
        End Set
    End Property
    Private bIsStretchingToBottom As Boolean = False

    ''' <summary>
    ''' The dragging, stretching, all-day and time setters use this same field, so after a new
    ''' parent is set all of them talk to the new view.
    ''' </summary>
    Friend Property DayViewParent() As DayView
        Get
            Return objDayViewParent
        End Get
        Set(ByVal Value As DayView)
            objDayViewParent = Value
        End Set
    End Property

    Friend Property TemporaryStartTime() As Date
        Get
            Return dTemporaryStartTime
        End Get
        Set(ByVal Value As Date)
            dTemporaryStartTime = Value
        End Set
    End Property

    Friend Property TemporaryEndTime() As Date
        Get
            Return dTemporaryEndTime
        End Get
        Set(ByVal Value As Date)
            dTemporaryEndTime = Value
        End Set
    End Property

    ''' <summary>
    ''' Set by the all-day setter during a drag and cleared when IsDragging is set to False;
    ''' otherwise it changes only through this property.
    ''' </summary>
    Friend Property IsNewInDayView() As Boolean
        Get
            Return bIsNewInDayView
        End Get
        Set(ByVal Value As Boolean)
            bIsNewInDayView = Value
        End Set
    End Property

    Friend Property DayViewSource() As DayView
        Get
            Return objDayViewSource
        End Get
        Set(ByVal Value As DayView)
            objDayViewSource = Value
        End Set
    End Property

    ''' <summary>
    ''' Read by AppointmentsComparerOverlappedNum, where larger counts are sorted first.
    ''' </summary>
    Friend Property OverlappedAppointmentsNum() As Integer
        Get
            Return iOverlappedAppointmentsNum
        End Get
        Set(ByVal Value As Integer)
            iOverlappedAppointmentsNum = Value
        End Set
    End Property

    ''' <summary>
    ''' Shared by the start-time setter, the end-time setter and IsDragging; it is True only between
    ''' a flagged change during a drag and the drop.
    ''' </summary>
    Private bIsTimeWasChanged As Boolean = False
    ''' <summary>
    ''' The value is overwritten from ItemIsAllDayApp on every IsDragging assignment, so a value
    ''' written here lasts only until the next one.
    ''' </summary>
    Friend Property WasAllDayAppointment() As Boolean
        Get
            Return bWasAllDayAppointment
        End Get
        Set(ByVal Value As Boolean)
            bWasAllDayAppointment = Value
        End Set
    End Property
    Private bWasAllDayAppointment As Boolean = False

    ''' <summary>
    ''' The length in ticks captured at drag start. Overwriting it before the drop changes the end
    ''' that the drop rebuilds when snapping is off.
    ''' </summary>
    Friend Property AppLength() As Long
        Get
            Return iAppLength
        End Get
        Set(ByVal Value As Long)
            iAppLength = Value
        End Set
    End Property
    Private iAppLength As Long = 0

    ''' <summary>
    ''' The start captured at drag start, after snapping; it can only change by starting another
    ''' drag.
    ''' </summary>
    Friend ReadOnly Property SavedStartTime() As Date
        Get
            Return dSavedStartTime
        End Get
    End Property
    Private dSavedStartTime As Date

    Friend ReadOnly Property SavedEndTime() As Date
        Get
            Return dSavedEndTime
        End Get
    End Property
    Private dSavedEndTime As Date

#End Region

#Region "Friend functions"
    ''' <summary>
    ''' The names are iCalendar event property names, matched exactly; any other name is ignored.
    ''' Times go through the property setters, so importing DTSTART or DTEND into an appointment
    ''' whose time is already set raises ItemChanged unless a drag is running.
    ''' </summary>
    Friend Sub ImportProperty(ByVal sPropName As String, ByVal sPropValue As String)
        Select Case sPropName
            Case "DTSTART"
                ' DTSTART is parsed twice, once into ItemDate and once into ItemStartTime, so both
                ' hold the same full date and time.
                ItemDate = Utils.GetDateTimeFromDTStamp(sPropValue)
                ItemStartTime = Utils.GetDateTimeFromDTStamp(sPropValue)
            Case "DTEND"
                ' On a fresh appointment the end is still MinValue, so this first assignment
                ' raises no event.
                ItemEndTime = Utils.GetDateTimeFromDTStamp(sPropValue)
            Case "CATEGORIES"
                ItemCategory = sPropValue
            Case "DTSTAMP"
                ItemDTStamp = sPropValue
            Case "LOCATION"
                ItemLocation = sPropValue
            Case "ORGANIZER"
                ItemOrganizer = sPropValue
            Case "PRIORITY"
                ItemPriority = sPropValue
            Case "SEQUENCE"
                ItemSequence = sPropValue
            Case "DESCRIPTION"
                ' DESCRIPTION fills the body text, while SUMMARY below fills the title string.
                ItemText = sPropValue
            Case "SUMMARY"
                ItemTitleString = sPropValue
            Case "UID"
                ItemUID = sPropValue
            Case "CLASS"
                ItemClass = sPropValue
            Case "TRANSP"
                ItemTransparent = sPropValue
        End Select
    End Sub

    ''' <summary>
    ''' Each property goes to the column index given by the matching parent ItemField* setting, and
    ''' only if that index is below the bound table's column count. That one check covers addDataRow
    ''' as well, which gets the same value when it is not Nothing. ItemBackColor2, the selected and
    ''' dragging colors, and ItemUID are not written here.
    ''' </summary>
    Friend Sub LoadToDataRow(ByVal objDayView As DayView, ByRef addDataRow As DataRow)
        If Not Me.ItemDataSourceRow Is Nothing Then
            With Me.ItemDataSourceRow
                With .Table
                    ' Load value into datasource
                    If objDayView.ItemFieldBackColor < .Columns.Count Then
                        ' Colors are written as names from Utils.GetColorName, while dates and
                        ' booleans are written as they are.
                        Me.ItemDataSourceRow.Item(objDayView.ItemFieldBackColor) = Utils.GetColorName(Me.ItemBackColor)
                        ' addDataRow gets the value read back from the bound row, so both rows
                        ' hold what the bound column actually stored.
                        If Not addDataRow Is Nothing Then addDataRow(objDayView.ItemFieldBackColor) = Me.ItemDataSourceRow.Item(objDayView.ItemFieldBackColor)
                    End If
                    If objDayView.ItemFieldCategory < .Columns.Count Then
                        Me.ItemDataSourceRow.Item(objDayView.ItemFieldCategory) = Me.ItemCategory
                        If Not addDataRow Is Nothing Then addDataRow(objDayView.ItemFieldCategory) = Me.ItemDataSourceRow.Item(objDayView.ItemFieldCategory)
                    End If
                    If objDayView.ItemFieldClass < .Columns.Count Then
                        Me.ItemDataSourceRow.Item(objDayView.ItemFieldClass) = Me.ItemClass
                        If Not addDataRow Is Nothing Then addDataRow(objDayView.ItemFieldClass) = Me.ItemDataSourceRow.Item(objDayView.ItemFieldClass)
                    End If
                    If objDayView.ItemFieldDate < .Columns.Count Then
                        Me.ItemDataSourceRow.Item(objDayView.ItemFieldDate) = Me.ItemDate
                        If Not addDataRow Is Nothing Then addDataRow(objDayView.ItemFieldDate) = Me.ItemDataSourceRow.Item(objDayView.ItemFieldDate)
                    End If
                    If objDayView.ItemFieldDTStamp < .Columns.Count Then
                        Me.ItemDataSourceRow.Item(objDayView.ItemFieldDTStamp) = Me.ItemDTStamp
                        If Not addDataRow Is Nothing Then addDataRow(objDayView.ItemFieldDTStamp) = Me.ItemDataSourceRow.Item(objDayView.ItemFieldDTStamp)
                    End If
                    If objDayView.ItemFieldEndTime < .Columns.Count Then
                        Me.ItemDataSourceRow.Item(objDayView.ItemFieldEndTime) = Me.ItemEndTime
                        If Not addDataRow Is Nothing Then addDataRow(objDayView.ItemFieldEndTime) = Me.ItemDataSourceRow.Item(objDayView.ItemFieldEndTime)
                    End If
                    If objDayView.ItemFieldForeColor < .Columns.Count Then
                        Me.ItemDataSourceRow.Item(objDayView.ItemFieldForeColor) = Utils.GetColorName(Me.ItemForeColor)
                        If Not addDataRow Is Nothing Then addDataRow(objDayView.ItemFieldForeColor) = Me.ItemDataSourceRow.Item(objDayView.ItemFieldForeColor)
                    End If
                    If objDayView.ItemFieldIsAllDayApp < .Columns.Count Then
                        Me.ItemDataSourceRow.Item(objDayView.ItemFieldIsAllDayApp) = Me.ItemIsAllDayApp
                        If Not addDataRow Is Nothing Then addDataRow(objDayView.ItemFieldIsAllDayApp) = Me.ItemDataSourceRow.Item(objDayView.ItemFieldIsAllDayApp)
                    End If
                    If objDayView.ItemFieldLocation < .Columns.Count Then
                        Me.ItemDataSourceRow.Item(objDayView.ItemFieldLocation) = Me.ItemLocation
                        If Not addDataRow Is Nothing Then addDataRow(objDayView.ItemFieldLocation) = Me.ItemDataSourceRow.Item(objDayView.ItemFieldLocation)
                    End If
                    If objDayView.ItemFieldOrganizer < .Columns.Count Then
                        Me.ItemDataSourceRow.Item(objDayView.ItemFieldOrganizer) = Me.ItemOrganizer
                        If Not addDataRow Is Nothing Then addDataRow(objDayView.ItemFieldOrganizer) = Me.ItemDataSourceRow.Item(objDayView.ItemFieldOrganizer)
                    End If
                    If objDayView.ItemFieldPriority < .Columns.Count Then
                        Me.ItemDataSourceRow.Item(objDayView.ItemFieldPriority) = Me.ItemPriority
                        If Not addDataRow Is Nothing Then addDataRow(objDayView.ItemFieldPriority) = Me.ItemDataSourceRow.Item(objDayView.ItemFieldPriority)
                    End If
                    If objDayView.ItemFieldSequence < .Columns.Count Then
                        Me.ItemDataSourceRow.Item(objDayView.ItemFieldSequence) = Me.ItemSequence
                        If Not addDataRow Is Nothing Then addDataRow(objDayView.ItemFieldSequence) = Me.ItemDataSourceRow.Item(objDayView.ItemFieldSequence)
                    End If
                    If objDayView.ItemFieldStartTime < .Columns.Count Then
                        Me.ItemDataSourceRow.Item(objDayView.ItemFieldStartTime) = Me.ItemStartTime
                        If Not addDataRow Is Nothing Then addDataRow(objDayView.ItemFieldStartTime) = Me.ItemDataSourceRow.Item(objDayView.ItemFieldStartTime)
                    End If
                    If objDayView.ItemFieldTag < .Columns.Count Then
                        Me.ItemDataSourceRow.Item(objDayView.ItemFieldTag) = Me.ItemTag
                        If Not addDataRow Is Nothing Then addDataRow(objDayView.ItemFieldTag) = Me.ItemDataSourceRow.Item(objDayView.ItemFieldTag)
                    End If
                    If objDayView.ItemFieldText < .Columns.Count Then
                        Me.ItemDataSourceRow.Item(objDayView.ItemFieldText) = Me.ItemText
                        If Not addDataRow Is Nothing Then addDataRow(objDayView.ItemFieldText) = Me.ItemDataSourceRow.Item(objDayView.ItemFieldText)
                    End If
                    If objDayView.ItemFieldTitle < .Columns.Count Then
                        Me.ItemDataSourceRow.Item(objDayView.ItemFieldTitle) = Me.ItemTitle
                        If Not addDataRow Is Nothing Then addDataRow(objDayView.ItemFieldTitle) = Me.ItemDataSourceRow.Item(objDayView.ItemFieldTitle)
                    End If
                    If objDayView.ItemFieldTitleBackColor < .Columns.Count Then
                        Me.ItemDataSourceRow.Item(objDayView.ItemFieldTitleBackColor) = Utils.GetColorName(Me.ItemTitleBackColor)
                        If Not addDataRow Is Nothing Then addDataRow(objDayView.ItemFieldTitleBackColor) = Me.ItemDataSourceRow.Item(objDayView.ItemFieldTitleBackColor)
                    End If
                    If objDayView.ItemFieldTitleForeColor < .Columns.Count Then
                        Me.ItemDataSourceRow.Item(objDayView.ItemFieldTitleForeColor) = Utils.GetColorName(Me.ItemTitleForeColor)
                        If Not addDataRow Is Nothing Then addDataRow(objDayView.ItemFieldTitleForeColor) = Me.ItemDataSourceRow.Item(objDayView.ItemFieldTitleForeColor)
                    End If
                    If objDayView.ItemFieldTitleString < .Columns.Count Then
                        Me.ItemDataSourceRow.Item(objDayView.ItemFieldTitleString) = Me.ItemTitleString
                        If Not addDataRow Is Nothing Then addDataRow(objDayView.ItemFieldTitleString) = Me.ItemDataSourceRow.Item(objDayView.ItemFieldTitleString)
                    End If
                    ' The icon path and transparency go to the columns named IconPath and Trans in
                    ' the parent settings.
                    If objDayView.ItemFieldIconPath < .Columns.Count Then
                        Me.ItemDataSourceRow.Item(objDayView.ItemFieldIconPath) = Me.ItemTitleIconPath
                        If Not addDataRow Is Nothing Then addDataRow(objDayView.ItemFieldIconPath) = Me.ItemDataSourceRow.Item(objDayView.ItemFieldIconPath)
                    End If
                    If objDayView.ItemFieldTrans < .Columns.Count Then
                        Me.ItemDataSourceRow.Item(objDayView.ItemFieldTrans) = Me.ItemTransparent
                        If Not addDataRow Is Nothing Then addDataRow(objDayView.ItemFieldTrans) = Me.ItemDataSourceRow.Item(objDayView.ItemFieldTrans)
                    End If
                    If objDayView.ItemFieldBorderColor < .Columns.Count Then
                        Me.ItemDataSourceRow.Item(objDayView.ItemFieldBorderColor) = Utils.GetColorName(Me.ItemBorderColor)
                        If Not addDataRow Is Nothing Then addDataRow(objDayView.ItemFieldBorderColor) = Me.ItemDataSourceRow.Item(objDayView.ItemFieldBorderColor)
                    End If
                    If objDayView.ItemFieldToolTip < .Columns.Count Then
                        Me.ItemDataSourceRow.Item(objDayView.ItemFieldToolTip) = Me.ItemToolTip
                        If Not addDataRow Is Nothing Then addDataRow(objDayView.ItemFieldToolTip) = Me.ItemDataSourceRow.Item(objDayView.ItemFieldToolTip)
                    End If
                End With
            End With
        End If
    End Sub

    ''' <summary>
    ''' Writes the height directly, bypassing the drag guard in the Height setter.
    ''' </summary>
    Friend Sub SetNewHeight(ByVal NewHeight As Integer)
        iHeight = NewHeight
    End Sub

#End Region

#Region "IDataObject Interface"

    Public Sub SetData(ByVal format As String, ByVal data As Object) Implements System.Windows.Forms.IDataObject.SetData

    End Sub

    Public Sub SetData(ByVal format As System.Type, ByVal data As Object) Implements System.Windows.Forms.IDataObject.SetData

    End Sub

    Public Sub SetData(ByVal data As Object) Implements System.Windows.Forms.IDataObject.SetData

    End Sub

    Public Sub SetData(ByVal format As String, ByVal autoConvert As Boolean, ByVal data As Object) Implements System.Windows.Forms.IDataObject.SetData

    End Sub

    ''' <summary>
    ''' Matching uses the type's short Name, so GetType(Appointment) is present just like the string
    ''' "Appointment".
    ''' </summary>
    Public Function GetDataPresent(ByVal format As System.Type) As Boolean Implements System.Windows.Forms.IDataObject.GetDataPresent
        Return GetDataPresent(format.Name)
    End Function

    ''' <summary>
    ''' Only an exact, case-sensitive string equal to "Appointment" counts as present.
    ''' </summary>
    Public Function GetDataPresent(ByVal format As String) As Boolean Implements System.Windows.Forms.IDataObject.GetDataPresent
        ' A dragged appointment carries itself under the one format "Appointment".
        Return format = "Appointment"
    End Function

    ''' <summary>
    ''' autoConvert is ignored, since only one format exists.
    ''' </summary>
    Public Function GetDataPresent(ByVal format As String, ByVal autoConvert As Boolean) As Boolean Implements System.Windows.Forms.IDataObject.GetDataPresent
        Return GetDataPresent(format)
    End Function

    ''' <summary>
    ''' For "Appointment" the receiver gets this same instance, so changes it makes act on the
    ''' dragged item itself; any other format gives Nothing.
    ''' </summary>
    Public Function GetData(ByVal format As String) As Object Implements System.Windows.Forms.IDataObject.GetData
        If GetDataPresent(format) Then
            Return Me
        End If
        Return Nothing
    End Function

    Public Function GetData(ByVal format As System.Type) As Object Implements System.Windows.Forms.IDataObject.GetData
        Return GetData(format.Name)
    End Function

    ''' <summary>
    ''' autoConvert is ignored, as in GetDataPresent.
    ''' </summary>
    Public Function GetData(ByVal format As String, ByVal autoConvert As Boolean) As Object Implements System.Windows.Forms.IDataObject.GetData
        Return GetData(format)
    End Function

    ''' <summary>
    ''' This single entry is the only format that GetDataPresent and GetData accept.
    ''' </summary>
    Public Function GetFormats() As String() Implements System.Windows.Forms.IDataObject.GetFormats
        Return New String() {"Appointment"}
    End Function

    Public Function GetFormats(ByVal autoConvert As Boolean) As String() Implements System.Windows.Forms.IDataObject.GetFormats
        Return GetFormats()
    End Function


#End Region
End Class

#Region "Comparer for Appointment class - adapted IComparer"

' Class comparing Appointments
Friend Class AppointmentsComparerLeftPos
    Implements IComparer(Of Appointment)

    ''' <summary>	
    '''	Performs comparisons of two 
    '''	Appointments. 
    ''' </summary>	
    ''' <returns> 	
    '''	Return value Condition <br></br>
    '''	-1 Appointment1 is less than Appointment2. 
    '''	Appointment1 is before in collection then Appointment2. <br></br>
    '''	0 Appointment1 equals Appointment2. 
    '''	Appointment1 is equals Appointment2. <br></br>
    '''	1 Appointment1 is greater than Appointment2. 
    '''	Appointment1 is after in collection then Appointment2. <br></br>
    ''' </returns>	
    ''' <remarks>  	
    '''	First, check left of cells - if app1 lies wholly left of app2, app1 placed before; if app1 lies wholly right of app2, app1 placed after. if not happens... <br></br>
    '''	Second, check top of cells - if app1 top less then app2, app1 placed before. <br></br>
    ''' </remarks>	
    Friend Function Compare(ByVal x As Appointment, ByVal y As Appointment) As Integer Implements System.Collections.Generic.IComparer(Of Appointment).Compare
        ' Same instance
        If x Is y Then
            ' A zero result for the same instance keeps sorting consistent when an item is
            ' compared with itself.
            Return 0
        End If

        ' First, check left of cells - if app2 left is less then app1, app2 placed higher.

        If x.Left + x.Width < y.Left Then
            ' An item is earlier only if its right edge is strictly left of the other's left edge:
            ' Left 0, Width 100 against Left 120 gives 100 < 120, so -1. Touching edges, 100
            ' against 100, fall through to the top check.
            Return -1
        End If

        If x.Left > y.Left + y.Width Then
            ' This is the mirror case: the item lies wholly to the right of the other.
            Return 1
        End If

        ' Second, check top of cells - if app1 top is less then app2, app1 placed higher.

        If x.Top < y.Top Then
            ' Only horizontally overlapping or touching items get here, and they are ordered by
            ' top, so the higher one comes first.
            Return -1
        End If

        If x.Top > y.Top Then
            ' Equal tops with overlapping columns fall through to 0, and the comparer gives those
            ' two no order.
            Return 1
        End If

        ' Unknown result from these data - look to each other!!!
        Return 0
    End Function
End Class

#End Region

#Region "Comparer for Appointment class by OverlappedAppointmentsNum - adapted IComparer"


''' <summary>
''' Orders appointments so that those with more overlaps come first.
''' </summary>
Friend Class AppointmentsComparerOverlappedNum
    Implements IComparer(Of Appointment)

    ''' <summary>	
    '''	Performs comparisons of two Appointments overlapping number .
    ''' </summary>	
    ''' <returns> 	
    '''	Return value Condition <br></br>
    '''	-1 Appointment1 count of overlapped apps is greather than Appointment2 count of overlapped apps. 
    '''	Appointment1 is before in collection then Appointment2. <br></br>
    '''	0 Appointment1 equals Appointment2. 
    '''	Appointment1 is equals isn't real, because may be a same instance. 1 
    '''	Appointment1 is  than less Appointment2. 
    '''	Appointment1 is after in collection then Appointment2. <br></br>
    ''' </returns>	
    ''' <remarks>  	
    '''	 Return value Condition <br></br>	
    '''	-1 Must be returned onlu by this value and pass algorithm for planing
    '''	app by app into cell time.
    ''' </remarks>	
    Friend Function Compare(ByVal x As Appointment, ByVal y As Appointment) As Integer Implements System.Collections.Generic.IComparer(Of Appointment).Compare
        ' Same instance
        If x Is y Then
            Return 0
        End If

        ' More overlapped appointments placed higher.
        If x.OverlappedAppointmentsNum > y.OverlappedAppointmentsNum Then
            ' Example: counts 3 against 1 give -1, so the item with 3 overlaps is sorted before
            ' the one with 1.
            Return -1
        Else
            ' For distinct instances this is returned whenever x does not have more overlaps,
            ' including equal counts, so 0 comes only from the same instance.
            Return 1
        End If
    End Function
End Class


#End Region

''' <summary>
''' An attribute that carries one boolean flag; this class only stores it.
''' </summary>
Public Class Cloneable
    Inherits System.Attribute
    Private bIsCloneable As Boolean
    Public Property IsCloneable() As Boolean
        Get
            Return bIsCloneable
        End Get
        Set(ByVal Value As Boolean)
            bIsCloneable = Value
        End Set
    End Property

    ''' <summary>
    ''' The flag given here can still be changed later through IsCloneable.
    ''' </summary>
    Public Sub New(ByVal isCloneable As Boolean)
        bIsCloneable = isCloneable
    End Sub
End Class
