' Gives callers index-based access to the appointments held in arrAppointments: one setter per
' appointment field, a tool-tip getter, overloads that create appointments, and operations that
' clear, reload, save, deselect and export them. Each index-based member first checks that the
' list exists and that the index is below its count, and skips its work when it is not. The start
' and end setters snap the value to TimeSnap and can refuse it, raising an event, when
' StopItemWorkDay or StopItemOverlap is on. The public add overloads turn their colour arguments
' into colours with per-field defaults and pass them to one private builder, which enforces time
' order and the MaxAppointments limit. DataRefresh and DataUpdate move appointments between the
' list and ItemDataSource, and DataUpdate writes through ItemDataSourceAdapter. Exceptions caught
' in the add, data, deselect and export paths go to RaiseErrorEvent.
Imports System.Text

Partial Public Class DayView
    Inherits UserControl

    ''' <summary>
    ''' The setters share one guard: when the list is Nothing or appIndex is not below its count,
    ''' the call silently does nothing, so the caller gets no sign that the index missed.
    ''' Color.FromName looks up the colour by name, and a name it does not recognise gives a colour
    ''' that is not a known colour rather than an exception.
    ''' </summary>
    Public Sub set_ItemBackColor(ByVal appIndex As Short, ByVal Value As String)
        If Not arrAppointments Is Nothing AndAlso arrAppointments.Count > appIndex Then
            arrAppointments.Item(appIndex).ItemBackColor = Color.FromName(Value)
        End If
    End Sub
    ''' <summary>
    ''' Second back colour of the item, stored beside ItemBackColor with the same name lookup and
    ''' index guard.
    ''' </summary>
    Public Sub set_ItemBackColor2(ByVal appIndex As Short, ByVal Value As String)
        If Not arrAppointments Is Nothing AndAlso arrAppointments.Count > appIndex Then
            arrAppointments.Item(appIndex).ItemBackColor2 = Color.FromName(Value)
        End If
    End Sub
    Public Sub set_ItemBorderColor(ByVal appIndex As Short, ByVal Value As String)
        If Not arrAppointments Is Nothing AndAlso arrAppointments.Count > appIndex Then
            arrAppointments.Item(appIndex).ItemBorderColor = Color.FromName(Value)
        End If
    End Sub
    ''' <summary>
    ''' Text fields such as category, class, location, organizer and the others below are stored
    ''' exactly as given, with no validation.
    ''' </summary>
    Public Sub set_ItemCategory(ByVal appIndex As Short, ByVal Value As String)
        If Not arrAppointments Is Nothing AndAlso arrAppointments.Count > appIndex Then
            arrAppointments.Item(appIndex).ItemCategory = Value
        End If
    End Sub
    Public Sub set_ItemClass(ByVal appIndex As Short, ByVal Value As String)
        If Not arrAppointments Is Nothing AndAlso arrAppointments.Count > appIndex Then
            arrAppointments.Item(appIndex).ItemClass = Value
        End If
    End Sub
    ''' <summary>
    ''' The date is replaced directly; unlike the start and end setters, no snapping, work-day or
    ''' overlap check runs here, so moving an item to a day where it clashes is not reported.
    ''' </summary>
    Public Sub set_ItemDate(ByVal appIndex As Short, ByVal Value As Date)
        If Not arrAppointments Is Nothing AndAlso arrAppointments.Count > appIndex Then
            arrAppointments.Item(appIndex).ItemDate = Value
        End If
    End Sub
    Public Sub set_ItemDTStamp(ByVal appIndex As Short, ByVal Value As String)
        If Not arrAppointments Is Nothing AndAlso arrAppointments.Count > appIndex Then
            arrAppointments.Item(appIndex).ItemDTStamp = Value
        End If
    End Sub
    ''' <summary>
    ''' Snapping comes first so that the work-day test, the overlap test and the stored end all use
    ''' the rounded time. A refused end is reported only through an event, and the item keeps its
    ''' old end time.
    ''' </summary>
    Public Sub set_ItemEndTime(ByVal appIndex As Short, ByVal Value As Date)
        Value = RoundTimeToTimeSnap(Value, TimeSnap)
        If Not arrAppointments Is Nothing AndAlso arrAppointments.Count > appIndex Then
            Dim bProceed As Boolean = True
            ' The end must lie within the work day's time of day and must not fall in the lunch
            ' break. The break test passes Value as both bounds, a span of zero length, so it asks
            ' whether that single instant overlaps the break.
            If StopItemWorkDay Then
                If Value.TimeOfDay < WorkDayStartDateTime.TimeOfDay Or _
                    Value.TimeOfDay > WorkDayEndDateTime.TimeOfDay Or _
                    IsOverlappingTimes(LunchBreakStartDateTime, LunchBreakEndDateTime, Value, Value) Then
                    bProceed = False
                    Dim args As New ItemEndTimeOutsideWorkDayEventArgs
                    args.appIndex = appIndex
                    RaiseEvent ItemEndTimeOutsideWorkDay(Me, args)
                End If
            End If
            ' The overlap scan runs only when the work-day test passed, so one call raises at most
            ' one refusal event.
            If bProceed And StopItemOverlap Then
                If Not Appointments Is Nothing Then
                    Dim z As Integer = 0
                    ' The "And bProceed" condition ends the scan at the first clash, so
                    ' ItemEndTimeOverlap fires once per call.
                    While z < Appointments.Count And bProceed
                        Dim appExisting As Appointment = Appointments(z)
                        ' The item being edited is skipped so that it never clashes with itself.
                        If z <> appIndex Then
                            Dim appMoved As Appointment = arrAppointments.Item(appIndex)
                            ' Only timed items on the same calendar day can clash; an all-day item
                            ' never blocks a timed change.
                            If appExisting.ItemDate.Date = appMoved.ItemDate.Date And Not appExisting.ItemIsAllDayApp Then
                                ' The proposed span keeps the item's current start and uses the
                                ' new end. Example: an existing item runs 10:00 to 11:00 and the
                                ' edited item starts at 09:00 with a proposed end of 10:30; if
                                ' IsOverlappingTimes reports that these spans overlap, bProceed
                                ' becomes False and the old end is kept.
                                bProceed = Not IsOverlappingTimes(appExisting.ItemStartTime, appExisting.ItemEndTime, appMoved.ItemStartTime, Value)
                                If Not bProceed Then
                                    Dim args As New ItemEndTimeOverlapEventArgs
                                    args.appIndex = appIndex
                                    RaiseEvent ItemEndTimeOverlap(Me, args)
                                End If
                            End If
                        End If
                        z += 1
                    End While
                End If
            End If
            If bProceed Then
                arrAppointments.Item(appIndex).ItemEndTime = Value
                Dim args As New ItemChangedEventArgs
                args.appField = ChangedPart.EndTime
                args.appIndex = appIndex
            End If
        End If
    End Sub
    Public Sub set_ItemForeColor(ByVal appIndex As Short, ByVal Value As String)
        If Not arrAppointments Is Nothing AndAlso arrAppointments.Count > appIndex Then
            arrAppointments.Item(appIndex).ItemForeColor = Color.FromName(Value)
        End If
    End Sub
    Public Sub set_ItemLocation(ByVal appIndex As Short, ByVal Value As String)
        If Not arrAppointments Is Nothing AndAlso arrAppointments.Count > appIndex Then
            arrAppointments.Item(appIndex).ItemLocation = Value
        End If
    End Sub
    Public Sub set_ItemOrganizer(ByVal appIndex As Short, ByVal Value As String)
        If Not arrAppointments Is Nothing AndAlso arrAppointments.Count > appIndex Then
            arrAppointments.Item(appIndex).ItemOrganizer = Value
        End If
    End Sub
    Public Sub set_ItemPriority(ByVal appIndex As Short, ByVal Value As String)
        If Not arrAppointments Is Nothing AndAlso arrAppointments.Count > appIndex Then
            arrAppointments.Item(appIndex).ItemPriority = Value
        End If
    End Sub
    Public Sub set_ItemSequence(ByVal appIndex As Short, ByVal Value As String)
        If Not arrAppointments Is Nothing AndAlso arrAppointments.Count > appIndex Then
            arrAppointments.Item(appIndex).ItemSequence = Value
        End If
    End Sub
    ''' <summary>
    ''' Works like set_ItemEndTime but for the start. One difference is that the work-day test for a
    ''' start does not consult the lunch break, so a start inside the break passes that test.
    ''' </summary>
    Public Sub set_ItemStartTime(ByVal appIndex As Short, ByVal Value As Date)
        Value = RoundTimeToTimeSnap(Value, TimeSnap)
        If Not arrAppointments Is Nothing AndAlso arrAppointments.Count > appIndex Then
            Dim bProceed As Boolean = True
            If StopItemWorkDay Then
                If Value.TimeOfDay < WorkDayStartDateTime.TimeOfDay Or _
                    Value.TimeOfDay > WorkDayEndDateTime.TimeOfDay Then
                    bProceed = False
                    Dim args As New ItemStartTimeOutsideWorkDayEventArgs
                    args.appIndex = appIndex
                    RaiseEvent ItemStartTimeOutsideWorkDay(Me, args)
                End If
            End If
            If bProceed And StopItemOverlap Then
                If Not Appointments Is Nothing Then
                    Dim z As Integer = 0
                    While z < Appointments.Count And bProceed
                        Dim appExisting As Appointment = Appointments(z)
                        If z <> appIndex Then
                            Dim appMoved As Appointment = arrAppointments.Item(appIndex)
                            If appExisting.ItemDate.Date = appMoved.ItemDate.Date And Not appExisting.ItemIsAllDayApp Then
                                ' The proposed span uses the new start with the item's current
                                ' end, so an existing 10:00 to 11:00 item and a new start of 10:30
                                ' with an end of 12:00 are compared as 10:00–11:00 against
                                ' 10:30–12:00.
                                bProceed = Not IsOverlappingTimes(appExisting.ItemStartTime, appExisting.ItemEndTime, Value, appMoved.ItemEndTime)
                                If Not bProceed Then
                                    Dim args As New ItemStartTimeOverlapEventArgs
                                    args.appIndex = appIndex
                                    RaiseEvent ItemStartTimeOverlap(Me, args)
                                End If
                            End If
                        End If
                        z += 1
                    End While
                End If
            End If
            If bProceed Then
                arrAppointments.Item(appIndex).ItemStartTime = Value
                Dim args As New ItemChangedEventArgs
                args.appField = ChangedPart.StartTime
                args.appIndex = appIndex
            End If
        End If
    End Sub
    Public Sub set_ItemTag(ByVal appIndex As Short, ByVal Value As String)
        If Not arrAppointments Is Nothing AndAlso arrAppointments.Count > appIndex Then
            arrAppointments.Item(appIndex).ItemTag = Value
        End If
    End Sub
    Public Sub set_ItemText(ByVal appIndex As Short, ByVal Value As String)
        If Not arrAppointments Is Nothing AndAlso arrAppointments.Count > appIndex Then
            arrAppointments.Item(appIndex).ItemText = Value
        End If
    End Sub
    ''' <summary>
    ''' ItemTitle takes a Boolean, unlike the title text, which is set through set_ItemTitleString.
    ''' </summary>
    Public Sub set_ItemTitle(ByVal appIndex As Short, ByVal Value As Boolean)
        If Not arrAppointments Is Nothing AndAlso arrAppointments.Count > appIndex Then
            arrAppointments.Item(appIndex).ItemTitle = Value
        End If
    End Sub
    Public Sub set_ItemTitleBackColor(ByVal appIndex As Short, ByVal Value As String)
        If Not arrAppointments Is Nothing AndAlso arrAppointments.Count > appIndex Then
            arrAppointments.Item(appIndex).ItemTitleBackColor = Color.FromName(Value)
        End If
    End Sub
    Public Sub set_ItemTitleForeColor(ByVal appIndex As Short, ByVal Value As String)
        If Not arrAppointments Is Nothing AndAlso arrAppointments.Count > appIndex Then
            arrAppointments.Item(appIndex).ItemTitleForeColor = Color.FromName(Value)
        End If
    End Sub
    Public Sub set_ItemTitleIconPath(ByVal appIndex As Short, ByVal Value As String)
        If Not arrAppointments Is Nothing AndAlso arrAppointments.Count > appIndex Then
            arrAppointments.Item(appIndex).ItemTitleIconPath = Value
        End If
    End Sub
    Public Sub set_ItemTitleString(ByVal appIndex As Short, ByVal Value As String)
        If Not arrAppointments Is Nothing AndAlso arrAppointments.Count > appIndex Then
            arrAppointments.Item(appIndex).ItemTitleString = Value
        End If
    End Sub
    ''' <summary>
    ''' set_ItemTrans and set_ItemTransparent write the same ItemTransparent property, so either
    ''' name has the same effect; ExportiCalendar later writes that value as TRANSP.
    ''' </summary>
    Public Sub set_ItemTrans(ByVal appIndex As Short, ByVal Value As String)
        If Not arrAppointments Is Nothing AndAlso arrAppointments.Count > appIndex Then
            arrAppointments.Item(appIndex).ItemTransparent = Value
        End If
    End Sub
    Public Sub set_ItemTransparent(ByVal appIndex As Short, ByVal Value As String)
        If Not arrAppointments Is Nothing AndAlso arrAppointments.Count > appIndex Then
            arrAppointments.Item(appIndex).ItemTransparent = Value
        End If
    End Sub
    Public Sub set_ItemUID(ByVal appIndex As Short, ByVal Value As String)
        If Not arrAppointments Is Nothing AndAlso arrAppointments.Count > appIndex Then
            arrAppointments.Item(appIndex).ItemUID = Value
        End If
    End Sub
    ''' <summary>
    ''' CBool accepts "True" or "False" in any letter case, and numeric strings, where zero gives
    ''' False and any other number gives True; other text throws InvalidCastException, which is not
    ''' caught here.
    ''' </summary>
    Public Sub set_ItemIsAllDayApp(ByVal appIndex As Short, ByVal Value As String)
        If Not arrAppointments Is Nothing AndAlso arrAppointments.Count > appIndex Then
            arrAppointments.Item(appIndex).ItemIsAllDayApp = CBool(Value)
        End If
    End Sub
    ''' <summary>
    ''' Returns an empty string, not Nothing, when the list is missing or the index is out of range.
    ''' </summary>
    Public Function get_ItemToolTip(ByVal appIndex As Short) As String
        Dim sValue As String = ""
        If Not arrAppointments Is Nothing AndAlso arrAppointments.Count > appIndex Then
            sValue = arrAppointments.Item(appIndex).ItemToolTip
        End If
        Return sValue
    End Function
    ''' <summary>
    ''' Counterpart of get_ItemToolTip; the same text can also be given at creation through the
    ''' addToolTip argument of AddItem.
    ''' </summary>
    Public Sub set_ItemToolTip(ByVal appIndex As Short, ByVal Value As String)
        If Not arrAppointments Is Nothing AndAlso arrAppointments.Count > appIndex Then
            arrAppointments.Item(appIndex).ItemToolTip = Value
        End If
    End Sub

    ''' <summary>
    ''' Builds and registers one appointment from colours that are already converted; the public
    ''' AddItem and AddItem2 convert their arguments and pass through here. Returns the new
    ''' appointment, or Nothing when the times are reversed, the limit is reached or any step
    ''' throws.
    ''' </summary>
    Private Function AddItem( _
          ByVal addStartTime As Date _
        , ByVal addEndTime As Date _
        , ByVal addDate As Date _
        , ByVal addText As String _
        , ByVal addBackColour As Color _
        , ByVal addBackColour2 As Color _
        , ByVal addForeColour As Color _
        , ByVal addTitleBackColour As Color _
        , ByVal addTitleForeColour As Color _
        , ByVal addBorderColour As Color _
        , Optional ByVal addTitle As Boolean = False _
        , Optional ByVal apIconPicture As String = "" _
        , Optional ByVal addTitleString As String = "" _
        , Optional ByVal addCategory As String = "" _
        , Optional ByVal addPriority As String = "" _
        , Optional ByVal addClass As String = "" _
        , Optional ByVal addTag As String = "" _
        , Optional ByVal addIsAllDayApp As Boolean = False _
        , Optional ByVal addToolTip As String = "") As Appointment
        Try
            ' Only the time of day is compared, so the date parts of the two values play no role.
            ' A start of 14:00 with an end of 13:30 returns Nothing, while equal times pass.
            ' All-day items skip this test.
            If addEndTime.TimeOfDay < addStartTime.TimeOfDay _
                And Not addIsAllDayApp Then Return Nothing
            ' The list is created on first use, so adding works after DataRefresh has set it to
            ' Nothing.
            If arrAppointments Is Nothing Then arrAppointments = New List(Of Appointment)
            ' A MaxAppointments of zero or less means no limit. When ItemCount equals the limit,
            ' MaxAppointmentsLimit is raised and nothing is added.
            If MaxAppointments > 0 AndAlso ItemCount = MaxAppointments Then
                RaiseEvent MaxAppointmentsLimit(Me, New EventArgs)
                Return Nothing
            End If
            Dim appNew As New Appointment(Me)
            appNew.ItemStartTime = addStartTime
            appNew.ItemEndTime = addEndTime
            ' A Date compared with Nothing is tested against the default Date value, so an unset
            ' date falls back to the day the view is showing.
            If addDate = Nothing Then
                appNew.ItemDate = Me.DayViewDate
            Else
                appNew.ItemDate = addDate
            End If

            appNew.ItemText = addText
            ' For a Color, Nothing is the empty Color, so an empty argument selects a default, and
            ' all-day items take the all-day defaults. The fore, title and border colours below
            ' follow the same pattern.
            If addBackColour <> Nothing Then
                appNew.ItemBackColor = addBackColour
            Else
                appNew.ItemBackColor = IIf(addIsAllDayApp, AppDefaultAllDayBackColor, AppDefaultBackColor)
            End If
            If addBackColour2 <> Nothing Then
                appNew.ItemBackColor2 = addBackColour2
            Else
                appNew.ItemBackColor2 = IIf(addIsAllDayApp, AppDefaultAllDayBackColor2, AppDefaultBackColor2)
            End If
            ' Selected and dragging colours always come from the control's defaults; no argument
            ' sets them.
            appNew.ItemSelectedBackColor = AppDefaultSelectedBackColor
            appNew.ItemSelectedBackColor2 = AppDefaultSelectedBackColor2
            appNew.ItemDraggingBackColor = AppDefaultDraggingBackColor

            If addForeColour <> Nothing Then
                appNew.ItemForeColor = addForeColour
            Else
                appNew.ItemForeColor = IIf(addIsAllDayApp, AppDefaultAllDayForeColor, AppDefaultForeColor)
            End If

            appNew.ItemTitle = addTitle
            If addTitleBackColour <> Nothing Then
                appNew.ItemTitleBackColor = addTitleBackColour
            Else
                ' An all-day item's title colours fall back to the all-day back and fore colours,
                ' since there are no separate all-day title defaults.
                appNew.ItemTitleBackColor = IIf(addIsAllDayApp, AppDefaultAllDayBackColor, AppDefaultTitleBackColor)
            End If
            If addTitleForeColour <> Nothing Then
                appNew.ItemTitleForeColor = addTitleForeColour
            Else
                appNew.ItemTitleForeColor = IIf(addIsAllDayApp, AppDefaultAllDayForeColor, AppDefaultTitleForeColor)
            End If
            If addBorderColour <> Nothing Then
                appNew.ItemBorderColor = addBorderColour
            Else
                appNew.ItemBorderColor = Me.AppDefaultBorderColor
            End If
            appNew.ItemTitleIconPath = apIconPicture
            appNew.ItemTitleString = addTitleString
            appNew.ItemCategory = addCategory
            appNew.ItemPriority = addPriority
            appNew.ItemClass = addClass

            appNew.ItemTag = addTag
            appNew.ItemIsAllDayApp = addIsAllDayApp
            ' The creation stamp is taken from the current time, and ExportiCalendar writes it as
            ' DTSTAMP when it is not empty.
            appNew.ItemDTStamp = GetDTStamp(Date.Now(), Date.Now(), True)
            appNew.ItemToolTip = addToolTip
            ' The appointment is returned once this registration call completes without throwing.
            AddAppointmentWithCheck(appNew, True, True)
            Return appNew
        Catch ex As Exception
            ' Any exception in building or registering is passed to RaiseErrorEvent, and the
            ' caller gets Nothing.
            RaiseErrorEvent(ex)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Entry point that takes colours as strings. Each string is converted by GetColorFromString
    ''' with the same fallback the builder would choose for that field, so the all-day defaults are
    ''' settled before the builder runs.
    ''' </summary>
    Public Function AddItem( _
          ByVal addStartTime As Date _
        , ByVal addEndTime As Date _
        , ByVal addDate As Date _
        , ByVal addText As String _
        , Optional ByVal addBackColour As String = "" _
        , Optional ByVal addBackColour2 As String = "" _
        , Optional ByVal addForeColour As String = "" _
        , Optional ByVal addTitleBackColour As String = "" _
        , Optional ByVal addTitleForeColour As String = "" _
        , Optional ByVal addBorderColour As String = "" _
        , Optional ByVal addTitle As Boolean = False _
        , Optional ByVal apIconPicture As String = "" _
        , Optional ByVal addTitleString As String = "" _
        , Optional ByVal addCategory As String = "" _
        , Optional ByVal addPriority As String = "" _
        , Optional ByVal addClass As String = "" _
        , Optional ByVal addTag As String = "" _
        , Optional ByVal addIsAllDayApp As Boolean = False _
        , Optional ByVal addToolTip As String = "") As Appointment
        Return AddItem(addStartTime _
            , addEndTime _
            , addDate _
            , addText _
            , GetColorFromString(addBackColour, IIf(addIsAllDayApp, AppDefaultAllDayBackColor, AppDefaultBackColor)) _
            , GetColorFromString(addBackColour2, IIf(addIsAllDayApp, AppDefaultAllDayBackColor2, AppDefaultBackColor2)) _
            , GetColorFromString(addForeColour, IIf(addIsAllDayApp, AppDefaultAllDayForeColor, AppDefaultForeColor)) _
            , GetColorFromString(addTitleBackColour, IIf(addIsAllDayApp, AppDefaultAllDayBackColor, AppDefaultTitleBackColor)) _
            , GetColorFromString(addTitleForeColour, IIf(addIsAllDayApp, AppDefaultAllDayForeColor, AppDefaultTitleForeColor)) _
            , GetColorFromString(addBorderColour, AppDefaultBorderColor) _
            , addTitle _
            , apIconPicture _
            , addTitleString _
            , addCategory _
            , addPriority _
            , addClass _
            , addTag _
            , addIsAllDayApp _
            , addToolTip)
    End Function
    ''' <summary>
    ''' Same as the string overload, but the colours arrive as Object values, are converted by
    ''' GetColorFromObject and use the same per-field fallbacks.
    ''' </summary>
    Public Function AddItem2( _
          ByVal addStartTime As Date _
        , ByVal addEndTime As Date _
        , ByVal addDate As Date _
        , ByVal addText As String _
        , Optional ByVal addBackColour As Object = Nothing _
        , Optional ByVal addBackColour2 As Object = Nothing _
        , Optional ByVal addForeColour As Object = Nothing _
        , Optional ByVal addTitleBackColour As Object = Nothing _
        , Optional ByVal addTitleForeColour As Object = Nothing _
        , Optional ByVal addBorderColour As Object = Nothing _
        , Optional ByVal addTitle As Boolean = False _
        , Optional ByVal apIconPicture As String = "" _
        , Optional ByVal addTitleString As String = "" _
        , Optional ByVal addCategory As String = "" _
        , Optional ByVal addPriority As String = "" _
        , Optional ByVal addClass As String = "" _
        , Optional ByVal addTag As String = "" _
        , Optional ByVal addIsAllDayApp As Boolean = False _
        , Optional ByVal addToolTip As String = "") As Appointment
        Return AddItem(addStartTime _
            , addEndTime _
            , addDate _
            , addText _
            , GetColorFromObject(addBackColour, IIf(addIsAllDayApp, AppDefaultAllDayBackColor, AppDefaultBackColor)) _
            , GetColorFromObject(addBackColour2, IIf(addIsAllDayApp, AppDefaultAllDayBackColor2, AppDefaultBackColor2)) _
            , GetColorFromObject(addForeColour, IIf(addIsAllDayApp, AppDefaultAllDayForeColor, AppDefaultForeColor)) _
            , GetColorFromObject(addTitleBackColour, IIf(addIsAllDayApp, AppDefaultAllDayBackColor, AppDefaultTitleBackColor)) _
            , GetColorFromObject(addTitleForeColour, IIf(addIsAllDayApp, AppDefaultAllDayForeColor, AppDefaultTitleForeColor)) _
            , GetColorFromObject(addBorderColour, AppDefaultBorderColor) _
            , addTitle _
            , apIconPicture _
            , addTitleString _
            , addCategory _
            , addPriority _
            , addClass _
            , addTag _
            , addIsAllDayApp _
            , addToolTip)
    End Function

    ''' <summary>
    ''' Before the list is emptied, each appointment's bound data row is deleted. DataRow.Delete
    ''' removes a row that was only added and marks an existing row as Deleted, so a later adapter
    ''' update can remove it from the source. The selection index is reset because the items it
    ''' pointed into are gone.
    ''' </summary>
    Public Shadows Function Clear()
        If Not arrAppointments Is Nothing Then
            For Each app As Appointment In arrAppointments
                If Not app.ItemDataSourceRow Is Nothing Then
                    app.ItemDataSourceRow.Delete()
                End If
            Next

            arrAppointments.Clear()
        End If
        iSelectItem = -1
        ' Declared without a return type, so it returns Object, and Nothing is the only value it
        ' returns.
        Return Nothing
    End Function

    Public Shadows Function DataRefresh()
        ' The view is emptied even when no data source is set or data is disabled. Unlike Clear,
        ' this leaves the bound rows in the table, since they are read again below.
        arrAppointments = Nothing
        iSelectItem = -1
        ' Both conditions are evaluated because the operator is And rather than AndAlso. Items are
        ' reloaded only when a data source is set and data is enabled, and loader errors go to
        ' RaiseErrorEvent.
        If Not Me.ItemDataSource Is Nothing And ItemDataEnabled Then
            Try
                Dim dt As DataTable = GetItemsDataTable()
                If Not dt Is Nothing Then
                    LoadItemsFromDataTable(dt)
                End If
            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' This form saves every appointment by passing -1.
    ''' </summary>
    Public Shadows Function DataUpdate()
        Return DataUpdate(-1)
    End Function
    ''' <summary>
    ''' Writes appointments back through ItemDataSourceAdapter. An index of -1 or less saves them
    ''' all, a valid index saves just that appointment, and an index past the end sends nothing. If
    ''' the data source, the appointment list or the adapter is Nothing, the method does nothing.
    ''' </summary>
    Public Shadows Function DataUpdate(ByVal appIndex As Integer)
        If Not (Me.ItemDataSource Is Nothing Or Appointments Is Nothing Or _
            ItemDataSourceAdapter Is Nothing) Then
            Try
                Dim dt As DataTable = Nothing
                If appIndex > -1 Then
                    If Appointments.Count > appIndex Then
                        ' Clone copies only the table's schema, so the temporary table holds just
                        ' this one row. The row is newly added, so its state is Added when the
                        ' adapter receives it.
                        dt = GetItemsDataTable.Clone
                        Dim dr As DataRow = dt.NewRow
                        Appointments.Item(appIndex).LoadToDataRow(Me, dr)
                        dt.Rows.Add(dr)
                    End If
                Else
                    ' Each appointment writes its values through LoadToDataRow with no target row
                    ' given, and then the whole items table is sent.
                    dt = GetItemsDataTable()
                    For Each appItem As Appointment In Me.Appointments
                        appItem.LoadToDataRow(Me, Nothing)
                    Next
                End If
                If Not dt Is Nothing Then
                    Dim ds As DataSet = Nothing
                    ' DbDataAdapter.Update(DataSet) works on the table named "Table" by default,
                    ' so a table that belongs to no DataSet is wrapped in a new one and renamed to
                    ' match.
                    If Not dt.DataSet Is Nothing Then
                        ds = dt.DataSet
                    Else
                        ds = New DataSet
                        ds.Tables.Add(dt)
                        dt.TableName = "Table"
                    End If
                    Me.ItemDataSourceAdapter.Update(ds)
                End If
            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Clears the selected flag on every appointment, resets the selection index and repaints both
    ''' appointment bars so that no highlight remains.
    ''' </summary>
    Public Shadows Function Deselect()
        If Not arrAppointments Is Nothing Then
            Try
                For z As Integer = 0 To (arrAppointments.Count - 1)
                    arrAppointments.Item(z).IsSelected = False
                Next
                iSelectItem = -1
                RepaintAppointmentsBar()
                RepaintAllAppointmentsBar()
            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Writes one appointment as a single-event iCalendar file. It does nothing when the index is
    ''' out of range, passes build or write failures to RaiseErrorEvent, and always returns Nothing.
    ''' </summary>
    Public Function ExportiCalendar(ByVal appIndex As Integer, ByVal appFileName As String, Optional ByVal productID As String = "")
        If Not arrAppointments Is Nothing AndAlso arrAppointments.Count > appIndex Then
            Try
                Dim app As Appointment = arrAppointments.Item(appIndex)
                Dim sb As New StringBuilder
                sb.AppendLine("BEGIN:VCALENDAR")
                ' An empty productID falls back to the control's sProductID.
                sb.AppendLine("PRODID:" + IIf(productID <> "", productID, sProductID))
                sb.AppendLine("VERSION:2.0")
                sb.AppendLine("METHOD:PUBLISH")
                sb.AppendLine("BEGIN:VEVENT")
                ' An all-day item is exported as a span from its date to the next day, built with
                ' the last GetDTStamp argument set to False, while a timed item combines the
                ' item's date with its start and end times. Example: an all-day item on day D
                ' gives a DTSTART built from D and a DTEND built from D plus one day.
                If app.ItemIsAllDayApp Then
                    sb.AppendLine("DTSTART:" + GetDTStamp(app.ItemDate, app.ItemDate, False))
                    Dim dteNextDay As Date = app.ItemDate.AddDays(1)
                    sb.AppendLine("DTEND:" + GetDTStamp(dteNextDay, dteNextDay, False))
                Else
                    sb.AppendLine("DTSTART:" + GetDTStamp(app.ItemDate, app.ItemStartTime, True))
                    sb.AppendLine("DTEND:" + GetDTStamp(app.ItemDate, app.ItemEndTime, True))
                End If
                ' Each optional property is written only when its text is non-empty, so fields
                ' that were never set produce no empty lines.
                If app.ItemClass <> "" Then
                    sb.AppendLine("CLASS:" & app.ItemClass)
                End If
                If app.ItemDTStamp <> "" Then
                    sb.AppendLine("DTSTAMP:" & app.ItemDTStamp)
                End If
                If app.ItemLocation <> "" Then
                    sb.AppendLine("LOCATION:" & app.ItemLocation)
                End If
                If app.ItemOrganizer <> "" Then
                    sb.AppendLine("ORGANIZER:" & app.ItemOrganizer)
                End If
                If app.ItemPriority <> "" Then
                    sb.AppendLine("PRIORITY:" & app.ItemPriority)
                End If
                If app.ItemSequence <> "" Then
                    sb.AppendLine("SEQUENCE:" & app.ItemSequence)
                End If
                If app.ItemText <> "" Then
                    ' Later description lines are folded with a leading space, as ExportvCalendar does.
                    sb.AppendLine("DESCRIPTION:" & app.ItemText.Replace(vbLf, vbLf & " "))
                End If
                If app.ItemTitleString <> "" Then
                    sb.AppendLine("SUMMARY:" & app.ItemTitleString)
                End If
                If app.ItemTransparent <> "" Then
                    sb.AppendLine("TRANSP:" & app.ItemTransparent)
                End If
                If app.ItemUID <> "" Then
                    sb.AppendLine("UID:" & app.ItemUID)
                End If
                sb.AppendLine("END:VEVENT")
                ' After this closing line, the text goes to disk through File.WriteAllText, which
                ' replaces any existing file at appFileName.
                sb.AppendLine("END:VCALENDAR")

                'Where appFileName == eg: C:\Temp.ics 
                '(NOTE: The filename .Ics extension means that the file itself should be an *.iCalendar format).
                System.IO.File.WriteAllText(appFileName, sb.ToString)
            Catch ex As Exception
                RaiseErrorEvent(ex)
            End Try
        End If

        Return Nothing
    End Function
End Class
