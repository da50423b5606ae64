' Holds DayView's public and internal operations on its appointment list: exporting one
' appointment to a vCalendar file, importing a calendar file as a new appointment, recomputing the
' vertical scroll range, removing, selecting, sorting and adding appointments, and checking drag
' or stretch moves against work hours, lunch break and other appointments. Import builds an
' Appointment, passes each property line to ImportProperty, decides whether it is all-day, snaps
' its times and then hands it to AddAppointmentWithCheck. The list arrAppointments is shared state
' and is set to Nothing once it empties, so each method here that reads it tests for Nothing
' first. The drag and stretch checks raise at most one refusal event per call. A block of shadowed
' base events closes the class.
#Region " Imports "
Imports System.Runtime.InteropServices
Imports System.Xml.XPath
Imports System.Text
Imports System.IO

#End Region

Partial Public Class DayView
    Inherits UserControl
    Implements ICloneable


#Region " Public Member Functions "

#Region " Export / Import "
    ''' <summary>
    ''' Writes only when appIndex is below the count. A negative index fails inside the Try and is
    ''' reported through RaiseErrorEvent, as are write errors, so callers never see an exception.
    ''' The result is always Nothing.
    ''' </summary>
    Public Function ExportvCalendar(ByVal appIndex As Integer, ByVal appFileName As String, Optional ByVal productID As String = "") As Object
        Dim vCalendar As StringBuilder

        If arrAppointments IsNot Nothing AndAlso arrAppointments.Count > appIndex Then
            Try
                With arrAppointments.Item(appIndex)
                    vCalendar = New StringBuilder()

                    vCalendar.AppendLine("BEGIN:VCALENDAR")
                    ' An empty productID falls back to the control's sProductID.
                    vCalendar.AppendLine("PRODID:" + IIf(productID <> "", productID, sProductID))
                    vCalendar.AppendLine("VERSION:1.0")
                    vCalendar.AppendLine("BEGIN:VEVENT")

                    ' An all-day appointment spans from its date to the next day, with GetDTStamp
                    ' called with False. Timed appointments pair ItemDate with the start and end
                    ' times and pass True.
                    If .ItemIsAllDayApp Then
                        vCalendar.AppendLine("DTSTART:" + GetDTStamp(.ItemDate, .ItemDate, False))
                        Dim EndDate As Date = .ItemDate.AddDays(1)
                        vCalendar.AppendLine("DTEND:" + GetDTStamp(EndDate, EndDate, False))
                    Else
                        vCalendar.AppendLine("DTSTART:" + GetDTStamp(.ItemDate, .ItemStartTime, True))
                        vCalendar.AppendLine("DTEND:" + GetDTStamp(.ItemDate, .ItemEndTime, True))
                    End If

                    ' Each optional property is written only when non-empty, so empty fields leave
                    ' no line at all.
                    If .ItemCategory <> "" Then vCalendar.AppendLine("CATEGORIES;ENCODING=QUOTED-PRINTABLE:" & .ItemCategory) 'CATEGORIES:Business
                    If .ItemDTStamp <> "" Then vCalendar.AppendLine("DTSTAMP:" & .ItemDTStamp) '20050126T095926
                    If .ItemLocation <> "" Then vCalendar.AppendLine("LOCATION;ENCODING=QUOTED-PRINTABLE:" & .ItemLocation)
                    If .ItemOrganizer <> "" Then vCalendar.AppendLine("ORGANIZER:" & .ItemOrganizer)
                    If .ItemPriority <> "" Then vCalendar.AppendLine("PRIORITY:" & .ItemPriority) 'PRIORITY:5 / 2
                    If .ItemSequence <> "" Then vCalendar.AppendLine("SEQUENCE:" & .ItemSequence) 'SEQUENCE:0 /2
                    ' Each later line of a multi-line description is folded (starts with a space), so
                    ' the importer keeps it as text even when it holds a colon.
                    If .ItemText <> "" Then vCalendar.AppendLine("DESCRIPTION;ENCODING=QUOTED-PRINTABLE:" & .ItemText.Replace(vbLf, vbLf & " "))
                    If .ItemTitleString <> "" Then vCalendar.AppendLine("SUMMARY;ENCODING=QUOTED-PRINTABLE:" & .ItemTitleString)
                    If .ItemUID <> "" Then vCalendar.AppendLine("UID:" & .ItemUID)

                    vCalendar.AppendLine("END:VEVENT")
                    vCalendar.AppendLine("END:VCALENDAR")

                    ' WriteAllText replaces any existing file at that path.
                    File.WriteAllText(appFileName, vCalendar.ToString())
                End With
            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try
        End If

        Return Nothing
    End Function
    ''' <summary>
    ''' Nothing happens unless the file exists and its first line is exactly BEGIN:VCALENDAR. Every
    ''' property line in the file goes to one Appointment, and a single appointment is added. Errors
    ''' go to RaiseErrorEvent, and the result is always Nothing.
    ''' </summary>
    Public Function ImportiCalendar(ByVal appFileName As String, Optional ByVal appTitle As dvAppTitle = dvAppTitle.aptNone) As Object
        '0 - aptNone - do not, appoitments from vcs do not have title
        '1 - aptTextLine1 - first line 
        '2 - aptTextAll - add all text
        If File.Exists(appFileName) Then
            Try
                Dim Cal() As String = File.ReadAllLines(appFileName)
                If Cal.Length > 0 AndAlso Cal(0) = "BEGIN:VCALENDAR" Then
                    ' Starts as a timed appointment with the control's default colours. All-day
                    ' colours replace them later only if the times qualify.
                    Dim App As New Appointment(Me)
                    With App
                        .ItemBackColor = AppDefaultBackColor
                        .ItemBackColor2 = AppDefaultBackColor2
                        .ItemForeColor = AppDefaultForeColor
                        .ItemSelectedBackColor = AppDefaultSelectedBackColor
                        .ItemSelectedBackColor2 = AppDefaultSelectedBackColor2
                        .ItemTitleBackColor = AppDefaultTitleBackColor
                        .ItemTitleForeColor = AppDefaultTitleForeColor
                        .ItemIsAllDayApp = False
                        .ItemDraggingBackColor = AppDefaultDraggingBackColor
                        .ItemBorderColor = AppDefaultBorderColor

                        Dim IsImportingDescription As Boolean = False
                        ' CR LF is the line separator for appended description lines.
                        Dim sCrLf As String = vbCrLf

                        For Each Line As String In Cal
                            ' A line counts as a property only if it has a colon after the first
                            ' character and does not start with a space. Any other line is a
                            ' continuation and is kept, less a folding space, only while inside
                            ' DESCRIPTION.
                            If Line.IndexOf(":") > 0 AndAlso Not Line.StartsWith(" ") Then
                                Dim PropertyName As String = "", PropertyData As String = ""
                                ' Splits at the first colon, so the data may hold more colons.
                                ' Parameters after a semicolon are dropped from the name, e.g.
                                ' "SUMMARY;ENCODING=QUOTED-PRINTABLE:Meet" gives name SUMMARY and
                                ' data Meet.
                                PropertyName = Line.Substring(0, Line.IndexOf(":"))
                                PropertyData = Line.Substring(Line.IndexOf(":") + 1, Line.Length - Line.IndexOf(":") - 1)
                                If PropertyName.IndexOf(";") > 0 Then PropertyName = PropertyName.Substring(0, PropertyName.IndexOf(";"))
                                ' Any property other than DESCRIPTION clears the flag, so
                                ' continuation lines that follow other properties are discarded.
                                If PropertyName = "DESCRIPTION" Then IsImportingDescription = True Else IsImportingDescription = False
                                App.ImportProperty(PropertyName, PropertyData)
                            ElseIf IsImportingDescription = True Then
                                App.ItemText = App.ItemText & sCrLf & If(Line.StartsWith(" "), Line.Substring(1), Line)
                            End If
                        Next

                        ' Treated as all-day only when both times are set, both fall exactly at
                        ' midnight, and the end is exactly one day after the start. For example,
                        ' 00:00 to 00:00 the next day qualifies, while a two-day midnight span
                        ' stays a timed appointment.
                        If (App.ItemStartTime <> Date.MinValue) And (App.ItemEndTime <> Date.MinValue) Then
                            If (App.ItemStartTime.Hour = 0) And (App.ItemStartTime.Minute = 0) And (App.ItemStartTime.Second = 0) Then
                                If (App.ItemEndTime.Hour = 0) And (App.ItemEndTime.Minute = 0) And (App.ItemEndTime.Second = 0) Then
                                    If App.ItemStartTime.AddDays(1) = App.ItemEndTime Then
                                        App.ItemIsAllDayApp = True
                                        App.ItemBackColor = AppDefaultAllDayBackColor
                                        App.ItemBackColor2 = AppDefaultAllDayBackColor2
                                        App.ItemForeColor = AppDefaultAllDayForeColor
                                    End If
                                End If
                            End If
                        End If

                        ' aptNone turns the title off. aptTextAll only turns it on and keeps
                        ' whatever title was imported. aptTextLine1 also replaces the title with
                        ' the text before the first CR LF, but only when that break is past
                        ' position 0; single-line text keeps the imported title.
                        If appTitle = dvAppTitle.aptNone Then
                            .ItemTitle = False
                        Else
                            .ItemTitle = True
                            If appTitle = dvAppTitle.aptTextLine1 AndAlso .ItemText.IndexOf(sCrLf) > 0 Then
                                .ItemTitleString = .ItemText.Substring(0, .ItemText.IndexOf(sCrLf))
                            End If
                        End If

                        ' Only timed appointments are rounded to TimeSnap, so the midnight bounds
                        ' of an all-day appointment are left untouched.
                        If Not .ItemIsAllDayApp Then
                            .ItemStartTime = RoundTimeToTimeSnap(.ItemStartTime, TimeSnap)
                            .ItemEndTime = RoundTimeToTimeSnap(.ItemEndTime, TimeSnap)
                        End If

                        AddAppointmentWithCheck(App, True, True)
                    End With
                End If
            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try
        End If

        Return Nothing
    End Function
    ''' <summary>
    ''' Same parser as ImportiCalendar; the file is recognised by its BEGIN:VCALENDAR first line
    ''' either way.
    ''' </summary>
    Public Function ImportvCalendar(ByVal appFileName As String, Optional ByVal appTitle As dvAppTitle = dvAppTitle.aptNone) As Object
        ImportiCalendar(appFileName, appTitle)
        Return Nothing
    End Function
#End Region

    ''' <summary>
    ''' Redraws both bars first, then derives the scroll range from the current layout, then pulls
    ''' iScrollValue back inside it. Errors go to RaiseErrorEvent, and the result is always Nothing.
    ''' </summary>
    Public Function Refresh() As Object

        Try
            RefreshAppointmentsBar()
            RefreshAllAppointmentsBar(False)

            ' Marker rows across the visible hours, and the pixel height of 15 minutes truncated
            ' to a whole number.
            Dim maxTotalTicks As Integer = CInt((Me.VisibleHoursCount * 60) / (CInt(MarkersTick)))
            Dim quarterHourHeight As Integer = CInt(Math.Truncate((HourHeightReal * 15) / 60))
            ' The maximum counts marker rows and treats CInt(MarkersTick) as minutes per marker.
            ' Rows times minutes over 15 gives the total quarter hours. Subtract the quarter hours
            ' that fit in DayViewHeight2, then convert back to rows. Example: 24 hours with
            ' 30-minute markers is 48 rows, or 96 quarters; a 10-pixel quarter and a 400-pixel
            ' view show 40, so the maximum is (96-40)*15/30 = 28.
            ' A negative maximum means every visible hour fits, so the bar is pinned at 0.
            VScrollBar1.Maximum = Math.Max(0, CInt(Math.Truncate(((Math.Truncate(maxTotalTicks * CInt(MarkersTick) / 15) - Math.Truncate(DayViewHeight2 / quarterHourHeight)) * 15) / CInt(MarkersTick))))

            ' When the range shrinks below the stored position, the position, the scroll bar and
            ' the drawing are all moved to the new maximum. This keeps iScrollValue and
            ' VScrollBar1.Value in step.
            If iScrollValue > VScrollBar1.Maximum Then
                iScrollValue = VScrollBar1.Maximum
                VScrollBar1.Value = iScrollValue
                RefreshAppointmentsBar()
            End If
            If iScrollValue < VScrollBar1.Minimum Then
                iScrollValue = VScrollBar1.Minimum
                VScrollBar1.Value = iScrollValue
                RefreshAppointmentsBar()
            End If
        Catch ex As Exception
            RaiseErrorEvent(ex)
        End Try

        Return Nothing
    End Function
    ''' <summary>
    ''' Deletes the bound data row, if there is one, before dropping the appointment, so the data
    ''' source sees the removal too. When the list empties it becomes Nothing, as in the overload
    ''' that removes by reference.
    ''' </summary>
    Public Function RemoveItem(ByVal appIndex As Integer) As Object
        If arrAppointments IsNot Nothing AndAlso arrAppointments.Count > appIndex Then
            Try
                With arrAppointments.Item(appIndex)
                    If .ItemDataSourceRow IsNot Nothing Then
                        .ItemDataSourceRow.Delete()
                    End If
                End With
                arrAppointments.RemoveAt(appIndex)
                If arrAppointments.Count = 0 Then
                    arrAppointments = Nothing
                End If
            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try
        End If

        Return Nothing
    End Function
    ''' <summary>
    ''' Clears the appointment selection and sets both ends of the panel's time selection to
    ''' Date.MinValue before repainting.
    ''' </summary>
    Public Function HighlightHide() As Object
        Try
            Deselect()
            DayViewPanel1.SelectionTimeStart = Date.MinValue
            DayViewPanel1.SelectionTimeEnd = Date.MinValue
            RepaintAppointmentsBar()
        Catch ex As Exception
            RaiseErrorEvent(ex)
        End Try

        Return Nothing
    End Function
    ''' <summary>
    ''' Converts an hour into marker rows counted from VisibleHoursMin. For example, with 30-minute
    ''' markers, VisibleHoursMin 7 and startHour 9, ScrollValue becomes (9-7)*2 = 4. No range check
    ''' is made here, and a MarkersTick value outside these cases leaves ScrollValue unchanged,
    ''' although the bar is still refreshed.
    ''' </summary>
    Public Sub ScrollValueHour(ByVal startHour As Integer)
        Select Case MarkersTick 'case given interval to dayview.commonmarker marker value
            Case MarkerTimeSnapSize.ap60Minutes    'commonmarkers = 1hour
                ScrollValue = startHour - VisibleHoursMin

            Case MarkerTimeSnapSize.ap30Minutes   'commonmarkers = 1/2hour
                ScrollValue = (startHour - VisibleHoursMin) * 2

            Case MarkerTimeSnapSize.ap15Minutes   '15min
                ScrollValue = (startHour - VisibleHoursMin) * 4

            Case MarkerTimeSnapSize.ap10Minutes  '10min
                ScrollValue = (startHour - VisibleHoursMin) * 6

            Case MarkerTimeSnapSize.ap5Minutes      'commonmarkers = 5 min
                ScrollValue = (startHour - VisibleHoursMin) * 12

        End Select

        RefreshAppointmentsBar()
    End Sub
    ''' <summary>
    ''' Ignored when the all-day bar is hidden or when newHeight is smaller than the height its
    ''' appointments need, so the bar can only be made taller than its content.
    ''' bIsAllDayHeightChangedBlocked is True only while the height is assigned.
    ''' </summary>
    Public Sub AllDayHeightOverride(ByVal newHeight As Integer)
        If Not AllDayVisible Then Exit Sub

        If AllDayAppointmentsBarHeight() > newHeight Then Exit Sub

        bIsAllDayHeightChangedBlocked = True
        Me.DayViewPanel2.Height() = newHeight
        bIsAllDayHeightChangedBlocked = False
    End Sub


#End Region

#Region " Internal Member Functions "

#Region " Checks "

    ''' <summary>
    ''' All-day appointments always pass. Otherwise the work-day and lunch test runs first, and the
    ''' overlap scan runs only if that test passed. Each failure raises a Drag or Stretch event
    ''' depending on IsDragging, so a single call raises at most one event.
    ''' </summary>
    Friend Function CheckDragStretchAppTimeChanges(ByVal objAppointment As Appointment, ByVal dNewStartTime As Date, ByVal dNewEndTime As Date)
        'Check Working time, Lunch time, Overlapping:
        Dim bIsTimeAllowed As Boolean = True
        Dim j As Integer

        If objAppointment.ItemIsAllDayApp Then
            Return True
        End If

        If StopDragStretchWorkDay Then
            ' Compares only times of day. A move is refused if it starts before the work day, ends
            ' after it, or touches the lunch break at all.
            If dNewStartTime.TimeOfDay < WorkDayStartDateTime.TimeOfDay Or dNewEndTime.TimeOfDay > WorkDayEndDateTime.TimeOfDay Or IsOverlappingTimes(LunchBreakStartDateTime, LunchBreakEndDateTime, dNewStartTime, dNewEndTime) Then
                bIsTimeAllowed = False
                If objAppointment.IsDragging Then
                    Dim args As DragOutsideWorkDayEventArgs = Nothing
                    ' The event tells handlers which appointment was refused through its index in
                    ' the list.
                    args.appIndex = GetAppointmentIndex(objAppointment)
                    RaiseEvent DragOutsideWorkDay(Me, args)
                Else
                    Dim args As StretchOutsideWorkDayEventArgs = Nothing
                    args.appIndex = GetAppointmentIndex(objAppointment)
                    RaiseEvent StretchOutsideWorkDay(Me, args)
                End If
            End If
        End If


        If bIsTimeAllowed And StopDragStretchOverlap AndAlso Appointments IsNot Nothing Then

            j = 0
            ' Using And in the loop condition stops the scan at the first overlap found.
            Do While (j < Appointments.Count) And bIsTimeAllowed
                Dim App As Appointment = Appointments(j)
                j += 1

                If Not (App Is objAppointment) Then
                    ' Only timed appointments on the same calendar date can block a move; the
                    ' appointment is never compared with itself.
                    If (App.ItemDate.Date = objAppointment.ItemDate.Date) And Not App.ItemIsAllDayApp Then
                        bIsTimeAllowed = Not IsOverlappingTimes(App.ItemStartTime, App.ItemEndTime, dNewStartTime, dNewEndTime)
                        If Not bIsTimeAllowed Then
                            If objAppointment.IsDragging Then
                                Dim args As DragOverlapEventArgs = Nothing
                                args.appIndex = GetAppointmentIndex(objAppointment)
                                RaiseEvent DragOverlap(Me, args)
                            Else
                                Dim args As StretchOverlapEventArgs = Nothing
                                args.appIndex = GetAppointmentIndex(objAppointment)
                                RaiseEvent StretchOverlap(Me, args)
                            End If
                        End If
                    End If
                End If
            Loop

        End If
        Return bIsTimeAllowed
    End Function
    ''' <summary>
    ''' Picks the edge that moves: the start for a drag or a stretch to the top, otherwise the end,
    ''' as in a stretch to the bottom. isUseTemporary compares against the in-progress temporary
    ''' times instead of the committed ones. The snap test itself is done by Utils.CheckTimeSnap
    ''' against TimeSnap.
    ''' </summary>
    Friend Function CheckTimeSnap(ByVal objAppointment As Appointment, ByVal dNewStartTime As Date, ByVal dNewEndTime As Date, Optional ByVal isUseTemporary As Boolean = False) As Boolean
        Dim OldTime As Date
        Dim NewTime As Date

        If objAppointment.IsDragging Or objAppointment.IsStretchingToTop Then
            If isUseTemporary Then
                OldTime = objAppointment.TemporaryStartTime
            Else
                OldTime = objAppointment.ItemStartTime
            End If
            NewTime = dNewStartTime
        Else
            If isUseTemporary Then
                OldTime = objAppointment.TemporaryEndTime
            Else
                OldTime = objAppointment.ItemEndTime
            End If
            NewTime = dNewEndTime
        End If


        Return Utils.CheckTimeSnap(OldTime, NewTime, TimeSnap)
    End Function
    ''' <summary>
    ''' Snaps the new start relative to the old one only when bIsNeedToSnapWhileDragging is set. IIf
    ''' evaluates both branches, so SetNewTimeByTimeSnap runs every time, but its result is used
    ''' only when the flag is set.
    ''' </summary>
    Friend Function SetNewStartTime(ByVal objAppointment As Appointment, ByVal dNewStartTime As Date, Optional ByVal isUseTemporary As Boolean = False) As Date
        Dim OldTime As Date

        If isUseTemporary Then
            OldTime = objAppointment.TemporaryStartTime
        Else
            OldTime = objAppointment.ItemStartTime
        End If

        Return IIf(bIsNeedToSnapWhileDragging, SetNewTimeByTimeSnap(OldTime, dNewStartTime, TimeSnap), dNewStartTime)
    End Function
    ''' <summary>
    ''' Mirrors SetNewStartTime for the end edge, using the temporary or committed end time as the
    ''' reference.
    ''' </summary>
    Friend Function SetNewEndTime(ByVal objAppointment As Appointment, ByVal dNewEndTime As Date, Optional ByVal isUseTemporary As Boolean = False) As Date
        Dim OldTime As Date

        If isUseTemporary Then
            OldTime = objAppointment.TemporaryEndTime
        Else
            OldTime = objAppointment.ItemEndTime
        End If

        Return IIf(bIsNeedToSnapWhileDragging, SetNewTimeByTimeSnap(OldTime, dNewEndTime, TimeSnap), dNewEndTime)
    End Function
#End Region
#Region " Operations "
    ''' <summary>
    ''' Returns False when the clipboard holds no appointment. The copied drag and stretch flags are
    ''' cleared so the pasted item is not treated as moving; SortAppointment, for instance, leaves
    ''' moving items unsorted.
    ''' </summary>
    Friend Function AddItemFromClipboard() As Boolean
        Dim objAppointment As Appointment = Utils.GetAppFromClipboard()
        If objAppointment Is Nothing Then
            Return False
        End If

        objAppointment.IsDragging = False
        objAppointment.IsStretchingToBottom = False
        objAppointment.IsStretchingToTop = False

        AddAppointmentWithCheck(objAppointment, True, True)

        Return True
    End Function
    ''' <summary>
    ''' Removes by reference without touching any data row. The list becomes Nothing when it
    ''' empties.
    ''' </summary>
    Friend Sub RemoveItem(ByVal objAppointment As Appointment)
        If arrAppointments IsNot Nothing Then
            arrAppointments.Remove(objAppointment)
            If arrAppointments.Count = 0 Then
                arrAppointments = Nothing
            End If
        End If

    End Sub
    ''' <summary>
    ''' Overrides the appointment's date with the control's current DayViewDate before adding it.
    ''' </summary>
    Friend Sub AddItem(ByVal objAppointment As Appointment)
        'legacy method - 25062007
        objAppointment.DayViewParent = Me
        objAppointment.ItemDate = Me.DayViewDate
        AddAppointmentWithCheck(objAppointment, True, True)

    End Sub
    ''' <summary>
    ''' Clears IsSelected on every other appointment and stores the matching index in iSelectItem.
    ''' If objSelectedApp is not in the list, iSelectItem keeps its old value, yet the object is
    ''' still marked selected.
    ''' </summary>
    Friend Sub SelectAppointment(ByVal objSelectedApp As Appointment)
        If arrAppointments IsNot Nothing Then
            Dim i As Integer
            For i = 0 To arrAppointments.Count - 1
                Dim objApp As Appointment = arrAppointments.Item(i)
                If objApp Is objSelectedApp Then
                    iSelectItem = i
                Else
                    objApp.IsSelected = False
                End If
            Next
            objSelectedApp.IsSelected = True

            RepaintAppointmentsBar()
            RepaintAllAppointmentsBar()
        End If
    End Sub
    ''' <summary>
    ''' Removes the sortable appointments, sorts them, and reinserts them at the front. The rest
    ''' keep their relative order behind them. For example, [A all-day, B, C dragging, D] becomes
    ''' [B, D in comparer order, A, C]. With no comparer the sortable items move to the front in
    ''' their original order.
    ''' </summary>
    Friend Sub SortAppointment(ByVal comparer As System.Collections.Generic.IComparer(Of Appointment), Optional ByVal bExcludeAllDayAppsFromNonSorted As Boolean = False)
        If arrAppointments Is Nothing Then
            Exit Sub
        End If

        Dim sortedList As New System.Collections.Generic.List(Of Appointment)
        Dim i As Integer = 0
        While i < arrAppointments.Count
            Dim objApp As Appointment = arrAppointments(i)
            ' All-day appointments stay unsorted unless bExcludeAllDayAppsFromNonSorted is True.
            ' Dragging or stretching appointments always stay where they are.
            If (IIf(bExcludeAllDayAppsFromNonSorted, False, objApp.ItemIsAllDayApp) Or objApp.IsDragging Or objApp.IsStretchingToBottom Or objApp.IsStretchingToTop) Then
                i += 1
            Else
                sortedList.Add(objApp)
                arrAppointments.RemoveAt(i)
            End If
        End While

        If Not comparer Is Nothing Then
            sortedList.Sort(comparer)
        End If

        i = 0
        For Each objApp As Appointment In sortedList
            arrAppointments.Insert(i, objApp)
            i += 1
        Next
    End Sub
    ''' <summary>
    ''' With CheckDate off every date is accepted. Otherwise only dates whose date part equals
    ''' DayViewDate are accepted.
    ''' </summary>
    Friend Function CheckAppDate(ByVal appDate As Date) As Boolean
        If Not CheckDate Then
            Return True
        End If

        If CheckDate And appDate.Date = Me.DayViewDate.Date Then
            Return True
        End If

        Return False
    End Function

#End Region

#End Region


#Region " NEW EXTENDED EVENTS - 06082007 "

    ''' <summary>
    ''' Shadows hides the UserControl event of the same name, so handlers attached through a DayView
    ''' reference bind to this declaration, while the base class's own raising still targets its
    ''' base event. Browsable(False) keeps each of these events out of the designer's property grid.
    ''' </summary>
    <System.ComponentModel.Description(""), System.ComponentModel.Browsable(False)>
    Public Shadows Event MouseClick As MouseClickEventHandler
    <System.ComponentModel.Description(""), System.ComponentModel.Browsable(False)>
    Public Shadows Event AutoSizeChanged As AutoSizeChangedEventHandler
    <System.ComponentModel.Description(""), System.ComponentModel.Browsable(False)>
    Public Shadows Event AutoValidateChanged As AutoValidateChangedEventHandler
    <System.ComponentModel.Description(""), System.ComponentModel.Browsable(False)>
    Public Shadows Event BackColorChanged As BackColorChangedEventHandler
    <System.ComponentModel.Description(""), System.ComponentModel.Browsable(False)>
    Public Shadows Event BackgroundImageChanged As BackgroundImageChangedEventHandler
    <System.ComponentModel.Description(""), System.ComponentModel.Browsable(False)>
    Public Shadows Event BackgroundImageLayoutChanged As BackgroundImageLayoutChangedEventHandler
    <System.ComponentModel.Description(""), System.ComponentModel.Browsable(False)>
    Public Shadows Event BindingContextChanged As BindingContextChangedEventHandler
    <System.ComponentModel.Description(""), System.ComponentModel.Browsable(False)>
    Public Shadows Event CausesValidationChanged As CausesValidationChangedEventHandler
    <System.ComponentModel.Description(""), System.ComponentModel.Browsable(False)>
    Public Shadows Event ChangeUICues As ChangeUICuesEventHandler
    <System.ComponentModel.Description(""), System.ComponentModel.Browsable(False)>
    Public Shadows Event CursorChanged As CursorChangedEventHandler
    <System.ComponentModel.Description(""), System.ComponentModel.Browsable(False)>
    Public Shadows Event DoubleClick As DoubleClickEventHandler
    <System.ComponentModel.Description(""), System.ComponentModel.Browsable(False)>
    Public Shadows Event FontChanged As FontChangedEventHandler
    <System.ComponentModel.Description(""), System.ComponentModel.Browsable(False)>
    Public Shadows Event ForeColorChanged As ForeColorChangedEventHandler
    <System.ComponentModel.Description(""), System.ComponentModel.Browsable(False)>
    Public Shadows Event GiveFeedback As GiveFeedbackEventHandler
    <System.ComponentModel.Description(""), System.ComponentModel.Browsable(False)>
    Public Shadows Event ImeModeChanged As ImeModeChangedEventHandler
    ''' <summary>
    ''' Layout is shadowed in the same way, so the base control's layout processing still raises the
    ''' base Layout event rather than this one.
    ''' </summary>
    <System.ComponentModel.Description(""), System.ComponentModel.Browsable(False)>
    Public Shadows Event Layout As LayoutEventHandler

#End Region

End Class
