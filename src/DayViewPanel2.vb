' Paints the all-day strip of a day view and handles mouse, tooltip and drag-and-drop input for
' it, reading its appointments and settings from the owning DayView in objDayView and reporting
' back through that object's Raise methods. OnPaint measures the all-day appointments for the
' current date, lays them out as stacked rows by writing Left, Top, Width and Height onto each
' Appointment, and draws them off-screen before copying the result to the window. The mouse
' handlers hit-test against those stored bounds, so a paint must have run before clicks, drags or
' tooltips can find an appointment. A drag starts when OnMouseDown marks an appointment ready and
' sets isMouseDown; OnMouseMove then turns it into IsDragging and calls DoDragDrop, OnDragOver
' moves the proxy or adopts items from another DayView, and OnQueryContinueDrag commits or resets
' the state on drop or cancel. Hovering an appointment starts a one-second timer whose tick shows
' that appointment's tooltip.
Partial Friend Class DayViewPanel2
#Region "Class Fields And Properties"
    ''' <summary>Main Class DayView</summary>
    Public objDayView As DayView

    ''' <summary>Current form cursor</summary>
    Private curFormCursor As Cursor = Cursors.Default

    ''' <summary>Is Mouse Button pressed</summary>
    Private isMouseDown As Boolean = False

    ''' <summary>Tooltip</summary>
    Private objToolTip As ToolTip
#End Region

#Region "Class Constructors"
    ''' <summary>Class Constructor</summary>
    Public Sub New()
        objToolTip = New ToolTip
        ' Registers the panel with the ToolTip; the text that is actually displayed is passed to
        ' Show in the timer tick, which decides on its own when a tooltip appears.
        objToolTip.SetToolTip(Me, "")
        ' Interval is in milliseconds, so the tooltip appears one second after the pointer settles
        ' on an appointment; OnMouseMove starts the timer only when the hovered appointment
        ' changes, so ordinary motion within one appointment does not restart the count.
        objToolTipTimer.Interval = 1000
    End Sub
#End Region

#Region "Class Event Handlers"
    ''' <summary>
    ''' Shows the tooltip for whatever appointment OnMouseMove last stored in objToolTip.Tag, and
    ''' only when the DayView has tooltips enabled; the timer is stopped at the end whether or not
    ''' anything was shown, so it does not fire again until OnMouseMove starts it for another
    ''' appointment.
    ''' </summary>
    Private Sub ToolTipTimer_Tick(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles objToolTipTimer.Tick
        If objDayView.ToolTipEnabled Then
            If objToolTip.Tag IsNot Nothing Then
                If TypeOf objToolTip.Tag Is Appointment Then
                    Dim objTooltipAppointment As Appointment = CType(objToolTip.Tag, Appointment)
                    ' An appointment with no tooltip text shows nothing, but the timer is still
                    ' stopped below.
                    If objTooltipAppointment.ItemToolTip.Length > 0 Then
                        ' The current pointer position is converted to panel coordinates and the
                        ' tooltip is placed 2 pixels right of and below it.
                        objToolTip.Show(objTooltipAppointment.ItemToolTip, _
                        Me, Me.PointToClient(MousePosition).X + 2, _
                        Me.PointToClient(MousePosition).Y + 2)
                    End If
                End If
            End If
        End If
        objToolTipTimer.Stop()
    End Sub
#End Region

#Region "Class Implementation Drawing"
    ''' <summary>Force OnPaint() call</summary>
    Public Sub ExtPaint()
        ' Draws synchronously instead of queuing an Invalidate; OnDragOver, OnMouseMove and the
        ' drag-cancel path call it so a moved proxy appears at once. OnPaint's own drawing does
        ' not use e.Graphics, so the Graphics made here serves to build the event arguments and is
        ' disposed afterwards.
        Dim gr As Graphics = Graphics.FromHwnd(Me.Handle)
        OnPaint(New PaintEventArgs(gr, New Rectangle(0, 0, Me.Width, Me.Height)))
        gr.Dispose()
    End Sub

    ''' <summary>Paint Header Area</summary>
    ''' <param name="e">base Paint Event Arguments</param>
    ''' <remarks>Overrides Control.OnPaint(...)</remarks>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Raises the Paint event before the strip itself is drawn.
        MyBase.OnPaint(e)

        Dim drawBitMap As Bitmap
        ' Double buffering: every row is drawn into an off-screen bitmap the size of the panel,
        ' which is copied to the window in a single DrawImage at the end, so rows are never seen
        ' half drawn.
        drawBitMap = New Bitmap(Me.Width, Me.Height)
        Dim g As Graphics = Graphics.FromImage(drawBitMap)

        ' White is what remains when no DayView is attached; otherwise it is replaced by
        ' AllDayBackColor just below.
        g.Clear(Color.White)
        Dim gWindow As Graphics

        If Not objDayView Is Nothing Then

            g.Clear(objDayView.AllDayBackColor)

            ' First pass: measures every all-day appointment for the current date to find one
            ' common row height, so all rows drawn in the second pass are the same height.
            Dim iAppointmentRowHeight As Integer = 0
            Dim iAppsCount As Integer = 0
            Dim oAppointment As Appointment
            Dim currentAppointmentText As String
            Dim objSize As SizeF
            Dim iTop As Integer
            If objDayView.ItemCount > 0 Then
                For Each oAppointment In objDayView.Appointments
                    ' This filter (date accepted by CheckAppDate and ItemIsAllDayApp set) is the
                    ' same one the drawing pass and AppReadyToDrag use, so the measured, drawn and
                    ' hit-tested sets of appointments match.
                    If objDayView.CheckAppDate(oAppointment.ItemDate) And oAppointment.ItemIsAllDayApp Then
                        iAppsCount += 1

                        ' The measured text is a one-line summary: the title string when ItemTitle
                        ' is set, else ItemText, then location and organizer joined by "; ", with
                        ' a separator only after non-empty text. For example title "Review",
                        ' location "Room 4" and no organizer give "Review; Room 4".
                        currentAppointmentText = CStr(IIf(oAppointment.ItemTitle, oAppointment.ItemTitleString, oAppointment.ItemText))
                        If oAppointment.ItemLocation <> "" Then
                            If currentAppointmentText <> "" Then currentAppointmentText &= "; "
                            currentAppointmentText &= oAppointment.ItemLocation
                        End If
                        If oAppointment.ItemOrganizer <> "" Then
                            If currentAppointmentText <> "" Then currentAppointmentText &= "; "
                            currentAppointmentText &= oAppointment.ItemOrganizer
                        End If
                        ' Measured in ItemTitleFont; CInt rounds the Single height, so 14.6
                        ' becomes 15 before the comparison keeps the largest.
                        objSize = g.MeasureString(currentAppointmentText, objDayView.ItemTitleFont)
                        If iAppointmentRowHeight < objSize.Height Then
                            iAppointmentRowHeight = CInt(objSize.Height)
                        End If
                    End If
                Next
            End If
            ' Worked example: the tallest summary measures 15, is raised to the minimum of 20,
            ' then padded to 25. A summary of 28 pixels would give 33. With 25, rows are stacked
            ' below at tops 2, 28, 54 because each row adds one pixel of gap.
            If iAppointmentRowHeight < 20 Then iAppointmentRowHeight = 20
            iAppointmentRowHeight += 5

            ' Second pass lays out and draws the rows; with AllDayVisible off it is skipped,
            ' leaving only the background and borders, and the stored appointment bounds are not
            ' refreshed by this paint.
            If objDayView.ItemCount > 0 And objDayView.AllDayVisible Then
                Dim currentAppointmentRectangle As Rectangle
                ' One pen serves every appointment; its Color is reset at the top of each
                ' iteration, and the Outlook2007 branch also resets its Width, which DrawRoundRect
                ' may change.
                Dim oAppBorderPen As Pen = New Pen(objDayView.AppDefaultBorderColor)
                iTop = 2
                ' Sorting before layout fixes the top-to-bottom order of the rows.
                objDayView.SortAppointment(Nothing, True)
                Dim drawRect As Rectangle
                For Each oAppointment In objDayView.Appointments
                    oAppBorderPen.Color = oAppointment.ItemBorderColor
                    If objDayView.CheckAppDate(oAppointment.ItemDate) And oAppointment.ItemIsAllDayApp Then
                        ' The hit-test band set here starts at x 2 and is as wide as the panel,
                        ' wider than the drawn box, which is inset 7 pixels on each side.
                        oAppointment.Left = 2
                        oAppointment.Width = Me.Width

                        ' A dragged appointment keeps the Top that OnDragOver set from the
                        ' pointer, and it takes no row slot, so the rows below it move up to close
                        ' the gap.
                        If Not oAppointment.IsDragging Then
                            oAppointment.Top = iTop
                            iTop += iAppointmentRowHeight + 1
                        End If

                        oAppointment.Height = iAppointmentRowHeight
                        ' For a panel 200 pixels wide the box is at x 7 with width 186, and its
                        ' top follows the appointment's Top.
                        currentAppointmentRectangle = New Rectangle(7, oAppointment.Top, _
                            Me.Width - 14, iAppointmentRowHeight)

                        ' Outlook2007 draws a rounded gradient box; any other theme draws a flat
                        ' rectangle. Both branches must set drawRect, which the text drawing after
                        ' the branch uses.
                        If objDayView.AppTheme = dvTheme.Outlook2007 Then

                            ' Text area inset 2 pixels from the left and 1 from the top of the
                            ' box, and narrowed and shortened to match.
                            drawRect = New Rectangle(currentAppointmentRectangle.X + 2, _
                                    currentAppointmentRectangle.Y + 1, currentAppointmentRectangle.Width - 3, _
                                    currentAppointmentRectangle.Height - 2)

                            Dim AppointmentBackColor1 As Color = oAppointment.ItemBackColor
                            Dim AppointmentBackColor2 As Color = oAppointment.ItemBackColor2
                            oAppBorderPen.Width = 1.0F
                            oAppBorderPen.Color = oAppointment.ItemBorderColor
                            ' Selection always thickens the border to 2 pixels in
                            ' AppSelectedBorderColor, but swaps in the selected gradient colours
                            ' only when IsUseSelectedColors is on.
                            If oAppointment.IsSelected Then
                                If objDayView.IsUseSelectedColors Then
                                    AppointmentBackColor1 = oAppointment.ItemSelectedBackColor
                                    AppointmentBackColor2 = oAppointment.ItemSelectedBackColor2
                                End If
                                oAppBorderPen.Width = 2.0F
                                oAppBorderPen.Color = objDayView.AppSelectedBorderColor
                            End If
                            ' A resting appointment is filled with its normal or selected
                            ' gradient.
                            If Not oAppointment.IsDragging Then
                                Dim objAppBackbrush As New System.Drawing.Drawing2D.LinearGradientBrush( _
                                    currentAppointmentRectangle, AppointmentBackColor1, _
                                    AppointmentBackColor2, _
                                    System.Drawing.Drawing2D.LinearGradientMode.Vertical)
                                ' Corner radius 5; bottom corners rounded through the default of
                                ' FillRoundRect.
                                FillRoundRect(g, objAppBackbrush, currentAppointmentRectangle.X, _
                                    currentAppointmentRectangle.Y, currentAppointmentRectangle.Width, _
                                    currentAppointmentRectangle.Height, 5.0F)
                                objAppBackbrush.Dispose()
                            Else
                                ' A dragged appointment is filled with its normal colours at alpha
                                ' 150, so it shows as translucent and ignores the selected colours
                                ' while it moves.
                                Dim cMovingItemBackColor1 As Color = Color.FromArgb(150, oAppointment.ItemBackColor.R, oAppointment.ItemBackColor.G, oAppointment.ItemBackColor.B)
                                Dim cMovingItemBackColor2 As Color = Color.FromArgb(150, oAppointment.ItemBackColor2.R, oAppointment.ItemBackColor2.G, oAppointment.ItemBackColor2.B)
                                Dim objAppBackBrush As New System.Drawing.Drawing2D.LinearGradientBrush( _
                                    currentAppointmentRectangle, cMovingItemBackColor1, _
                                    cMovingItemBackColor2, _
                                    System.Drawing.Drawing2D.LinearGradientMode.Vertical)
                                FillRoundRect(g, objAppBackBrush, currentAppointmentRectangle.X, _
                                    currentAppointmentRectangle.Y, currentAppointmentRectangle.Width, _
                                    currentAppointmentRectangle.Height, 5.0F)
                                objAppBackBrush.Dispose()
                            End If

                            ' The border is drawn after the fill so it stays on top; the extra
                            ' points are requested only for selected items, which use the thicker
                            ' pen.
                            DrawRoundRect(g, oAppBorderPen, currentAppointmentRectangle.X, _
                                currentAppointmentRectangle.Y, currentAppointmentRectangle.Width, _
                                currentAppointmentRectangle.Height, 5.0F, True, oAppointment.IsSelected)
                        Else
                            ' Classic style: the border is drawn first and the fill starts one
                            ' pixel inside it. FillRectangle covers x+1 up to but not including
                            ' x+width, so all four border lines remain visible.
                            g.DrawRectangle(oAppBorderPen, currentAppointmentRectangle)
                            Dim objBackBrush As SolidBrush = New SolidBrush(oAppointment.ItemBackColor)
                            drawRect = New Rectangle(currentAppointmentRectangle.X + 1, _
                                    currentAppointmentRectangle.Y + 1, currentAppointmentRectangle.Width - 1, _
                                    currentAppointmentRectangle.Height - 1)
                            g.FillRectangle(objBackBrush, drawRect)
                            objBackBrush.Dispose()
                        End If

                        ' Text is drawn last, over the fill, inside the drawRect chosen by the
                        ' theme branch.
                        DrawAppointmentText(g, oAppointment, drawRect)
                    End If
                Next
                oAppBorderPen.Dispose()
            End If

            ' Two independent borders: a full outline in AllDayBorderColor and, below, vertical
            ' side lines in BorderDefaultColor. Each switches to BorderTodayColor when DayViewDate
            ' is today's date. The -1 keeps the right and bottom lines inside the bitmap.
            If objDayView.AllDayBorderStyle = dvTitleBorderStyle.FixedSingle Then

                Dim cBorderColor As Color = objDayView.AllDayBorderColor
                If objDayView.DayViewDate.Date = DateTime.Now.Date Then
                    cBorderColor = objDayView.BorderTodayColor
                End If

                Dim objBorderPen As Pen = New Pen(cBorderColor)
                g.DrawRectangle(objBorderPen, _
                    0, 0, Me.Width - 1, Me.Height - 1)
                objBorderPen.Dispose()

            End If
            ' Side lines at x 0 and x Width-1; when both border styles are on they are drawn after
            ' the outline and cover its sides.
            If objDayView.BorderStyle = dvTitleBorderStyle.FixedSingle Then
                Dim cBorderColor As Color = objDayView.BorderDefaultColor
                If objDayView.DayViewDate.Date = DateTime.Now.Date Then
                    cBorderColor = objDayView.BorderTodayColor
                End If
                Dim objBorderPen As Pen = New Pen(cBorderColor)
                objBorderPen.Width = 1
                g.DrawLine(objBorderPen, 0, 0, 0, Me.Height)
                g.DrawLine(objBorderPen, Me.Width - 1, 0, Me.Width - 1, Me.Height)
                objBorderPen.Dispose()
            End If


        End If
        ' The finished bitmap goes to the window through a Graphics taken from the handle rather
        ' than through e.Graphics.
        gWindow = Graphics.FromHwnd(Me.Handle)
        gWindow.DrawImage(drawBitMap, 0, 0)
        gWindow.Dispose()
        g.Dispose()
        drawBitMap.Dispose()
    End Sub

    ''' <summary>Draw round rectangle</summary>
    ''' <param name="g">Drawing canvas</param>
    ''' <param name="p">Border pen</param>
    ''' <param name="x">Rectangle x coordinate</param>
    ''' <param name="y">Rectangle y coordinate</param>
    ''' <param name="width">Rectangle width</param>
    ''' <param name="height">Rectangle height</param>
    ''' <param name="radius">Rectangle radius</param>
    Private Sub DrawRoundRect(ByVal g As Graphics, _
                                   ByVal p As Pen, _
                                   ByVal x As Single, _
                                   ByVal y As Single, _
                                   ByVal width As Single, _
                                   ByVal height As Single, _
                                   ByVal radius As Single, _
    Optional ByVal isRoundingBottomEdges As Boolean = True, _
    Optional ByVal isPaintAdditionalPoints As Boolean = False)
        ' Builds the outline clockwise: top edge, top-right arc, right edge, bottom-right corner,
        ' bottom edge, bottom-left corner, left edge, top-left arc. GraphicsPath joins each
        ' segment's end to the next segment's start. Example with x 7, y 2, width 186, height 25,
        ' radius 5: the top line runs from x 12 to 183, the top-right arc sits in the box (183, 2,
        ' 10, 10), and the right edge runs from y 7 to 17.
        Dim gr As New System.Drawing.Drawing2D.GraphicsPath
        gr.AddLine(x + radius, y, x + width - (radius * 2), y)
        gr.AddArc(x + width - (radius * 2), y, radius * 2, _
            radius * 2, 270, 90)
        gr.AddLine(x + width, y + radius, x + width, _
            y + height - (radius * 2))
        ' Without bottom rounding the right edge continues straight to the corner and the bottom
        ' edge starts there; the calls in this file use rounded bottoms.
        If (isRoundingBottomEdges) Then
            gr.AddArc(x + width - (radius * 2), y + height _
                - (radius * 2), radius * 2, radius * 2, 0, 90)
        Else
            gr.AddLine(x + width, y + height - (radius * 2), x + width, y + height)
            gr.AddLine(x + width, y + height, x + width - (radius * 2), y + height)
        End If
        gr.AddLine(x + width - (radius * 2), y + height, _
            x + radius, y + height)
        If (isRoundingBottomEdges) Then
            gr.AddArc(x, y + height - (radius * 2), radius * 2, _
                radius * 2, 90, 90)
        Else
            gr.AddLine(x + radius, y + height, x, y + height)
            gr.AddLine(x, y + height, x, y + height - (radius * 2))
        End If

        gr.AddLine(x, y + height - (radius * 2), x, y + radius)
        gr.AddArc(x, y, radius * 2, radius * 2, 180, 90)
        ' Closing adds the final segment from the end of the top-left arc back to the start of the
        ' top edge.
        gr.CloseFigure()

        g.DrawPath(p, gr)
        gr.Dispose()

        ' Sets the caller's pen to width 1 and leaves it there; OnPaint resets the width for each
        ' item before drawing. The three short segments sit at the right edge just below the top
        ' corner, at the right edge just above the bottom corner, and on the bottom edge just left
        ' of the right corner; with the example above the first runs at x 192 from y 6 to 7.
        If isPaintAdditionalPoints Then
            p.Width = 1
            g.DrawLine(p, x + width - 1, y + radius - 1, x + width - 1, y + radius)
            g.DrawLine(p, x + width - 1, y + height - radius - 1, x + width - 1, y + height - radius)
            g.DrawLine(p, x + width - radius, y + height - 1, x + width - radius + 1, y + height - 1)

        End If
    End Sub

    ''' <summary>Fill round rectangle</summary>
    ''' <param name="g">Drawing canvas</param>
    ''' <param name="b">Fill brush</param>
    ''' <param name="x">Rectangle x coordinate</param>
    ''' <param name="y">Rectangle y coordinate</param>
    ''' <param name="width">Rectangle width</param>
    ''' <param name="height">Rectangle height</param>
    ''' <param name="radius">Rectangle radius</param>
    Private Sub FillRoundRect(ByVal g As Graphics, _
                                   ByVal b As Brush, _
                                   ByVal x As Single, _
                                   ByVal y As Single, _
                                   ByVal width As Single, _
                                   ByVal height As Single, _
                                   ByVal radius As Single, _
    Optional ByVal isRoundingBottomEdges As Boolean = True)
        ' Traces the same path as DrawRoundRect and fills it; the two outlines must be changed
        ' together or the fill and border no longer line up.
        Dim gr As New System.Drawing.Drawing2D.GraphicsPath
        gr.AddLine(x + radius, y, x + width - (radius * 2), y)
        gr.AddArc(x + width - (radius * 2), y, radius * 2, _
            radius * 2, 270, 90)
        gr.AddLine(x + width, y + radius, x + width, _
            y + height - (radius * 2))
        If (isRoundingBottomEdges) Then
            gr.AddArc(x + width - (radius * 2), y + height _
                - (radius * 2), radius * 2, radius * 2, 0, 90)
        Else
            gr.AddLine(x + width, y + height - (radius * 2), x + width, y + height)
            gr.AddLine(x + width, y + height, x + width - (radius * 2), y + height)
        End If
        gr.AddLine(x + width - (radius * 2), y + height, _
            x + radius, y + height)
        If (isRoundingBottomEdges) Then
            gr.AddArc(x, y + height - (radius * 2), radius * 2, _
                radius * 2, 90, 90)
        Else
            gr.AddLine(x + radius, y + height, x, y + height)
            gr.AddLine(x, y + height, x, y + height - (radius * 2))
        End If
        gr.AddLine(x, y + height - (radius * 2), x, y + radius)
        gr.AddArc(x, y, radius * 2, radius * 2, 180, 90)
        gr.CloseFigure()

        ' FillPath treats the closed figure as one region, including the closing segment.
        g.FillPath(b, gr)

        gr.Dispose()
    End Sub

    ''' <summary>Draw appointment text</summary>
    ''' <param name="g">Drawing canvas</param>
    ''' <param name="objAppointment">Current Appointment object</param>
    ''' <param name="drawRect">Drawing rectangle</param>
    Private Sub DrawAppointmentText(ByVal g As Graphics, _
                                    ByVal objAppointment As Appointment, _
                                    ByVal drawRect As Rectangle)
        ' Both brushes are created for this call and disposed at its end.
        Dim objTitleTextBrush As New SolidBrush(objAppointment.ItemTitleForeColor)
        Dim objFontBrush As New SolidBrush(objAppointment.ItemForeColor)

        ' Title bounds are cleared first; OnMouseClick raises the title-click event only when
        ' TitleWidth and TitleHeight are both positive, so an appointment whose title is not drawn
        ' in this paint stops receiving title clicks.
        objAppointment.TitleLeft = 0
        objAppointment.TitleTop = 0
        objAppointment.TitleWidth = 0
        objAppointment.TitleHeight = 0

        ' Outlook2007 uses a bold copy of ItemFont for the title and ItemFont for the body; the
        ' other style uses ItemTitleFont and ItemFont, enlarged or bolded when the item is
        ' selected.
        If objDayView.AppTheme = dvTheme.Outlook2007 Then
            Dim objTitleFont As New Font(objDayView.ItemFont, FontStyle.Bold)
            Dim objTextFont As Font = objDayView.ItemFont

            Dim sItemTitle As String = objAppointment.ItemTitleString
            Dim sItemText As String = objAppointment.ItemText
            Dim iTopShift As Integer = 2
            Dim objStringSize As SizeF
            Dim drawTitleRect As Rectangle
            If objAppointment.ItemTitle Then

                ' With no title string, ItemText is split at its first CRLF: "Lunch" + CRLF +
                ' "Cafe" gives title "Lunch" and body "Cafe". A CRLF at position 0 is not a split
                ' point (IndexOf gives 0), so then the whole text becomes the title and the body
                ' is empty.
                If sItemTitle = "" Then
                    If objAppointment.ItemText.IndexOf(vbCrLf) > 0 Then
                        sItemTitle = objAppointment.ItemText.Substring(0, objAppointment.ItemText.IndexOf(vbCrLf))
                        sItemText = objAppointment.ItemText.Substring(objAppointment.ItemText.IndexOf(vbCrLf) + vbCrLf.Length, _
                            objAppointment.ItemText.Length - objAppointment.ItemText.IndexOf(vbCrLf) - vbCrLf.Length)
                    Else
                        sItemTitle = objAppointment.ItemText
                        sItemText = ""
                    End If
                End If

                If sItemTitle <> "" Then
                    ' DrawTitleImage may draw an icon and returns the remaining rectangle for the
                    ' title text.
                    drawTitleRect = DrawTitleImage(g, sItemTitle, drawRect, objAppointment)
                    objStringSize = g.MeasureString(sItemTitle, objTitleFont)
                    ' A title taller than the row minus 2 pixels is not drawn, but iTopShift still
                    ' advances by its height, so the body is placed as if the title were there.
                    If objStringSize.Height < drawRect.Height - 2 Then
                        DrawTextLine(g, sItemTitle, objTitleFont, objTitleTextBrush, drawTitleRect, iTopShift)
                        objAppointment.TitleLeft = drawTitleRect.X
                        objAppointment.TitleTop = drawTitleRect.Y
                        objAppointment.TitleWidth = drawTitleRect.Width
                        objAppointment.TitleHeight = CInt(objStringSize.Height)
                    Else
                        ' Height is a Single; adding it to the Integer rounds the sum, so 2 + 14.6
                        ' becomes 17.
                        iTopShift += objStringSize.Height
                    End If
                Else
                    ' An empty title still reserves one line of title-font height, measured from a
                    ' single character.
                    objStringSize = g.MeasureString("1", objTitleFont)
                    iTopShift += objStringSize.Height
                End If
            End If

            If sItemText <> "" Then
                objStringSize = g.MeasureString(sItemText, objTitleFont)
                ' The body is drawn only if its measured height fits below iTopShift;
                ' DrawTextLineWithWordWrap then checks each wrapped line again.
                If objStringSize.Height < drawRect.Height - iTopShift Then
                    DrawTextLineWithWordWrap(g, sItemText, objTextFont, objFontBrush, _
                        drawRect, iTopShift)
                End If
            End If
            ' Only the bold font made here is disposed; objTextFont belongs to the DayView.
            objTitleFont.Dispose()
        Else
            Dim objTextTitleFont As Font = objDayView.ItemTitleFont
            Dim objTextTextFont As Font = objDayView.ItemFont

            Dim sItemText As String
            ' Title text is ItemTitleString when it is not empty, otherwise ItemText.
            sItemText = CStr(IIf(objAppointment.ItemTitleString <> "", objAppointment.ItemTitleString, objAppointment.ItemText))
            Dim objStringSize As SizeF
            ' Measured before the selected-font swap below, so the fit check uses the unselected
            ' title font.
            objStringSize = g.MeasureString(sItemText, objTextTitleFont)

            ' A selected item gets new fonts: if the font is already bold, a copy one size unit
            ' larger in the font's own Unit with the same style; if not, a bold copy. For example
            ' 9 regular becomes 9 bold, and 9 bold becomes 10 bold.
            If objAppointment.IsSelected Then
                Dim objStyle As FontStyle
                If objDayView.ItemTitleFont.Bold Then
                    objStyle = FontStyle.Regular
                    If objDayView.ItemTitleFont.Bold Then objStyle = objStyle Or FontStyle.Bold
                    If objDayView.ItemTitleFont.Italic Then objStyle = objStyle Or FontStyle.Italic
                    If objDayView.ItemTitleFont.Strikeout Then objStyle = objStyle Or FontStyle.Strikeout
                    If objDayView.ItemTitleFont.Underline Then objStyle = objStyle Or FontStyle.Underline
                    objTextTitleFont = New Font(objDayView.ItemTitleFont.FontFamily, _
                        objDayView.ItemTitleFont.Size + 1, objStyle, objDayView.ItemTitleFont.Unit)
                Else
                    objTextTitleFont = New Font(objDayView.ItemTitleFont, FontStyle.Bold)
                End If

                If objDayView.ItemFont.Bold Then
                    objStyle = FontStyle.Regular
                    If objDayView.ItemFont.Bold Then objStyle = objStyle Or FontStyle.Bold
                    If objDayView.ItemFont.Italic Then objStyle = objStyle Or FontStyle.Italic
                    If objDayView.ItemFont.Strikeout Then objStyle = objStyle Or FontStyle.Strikeout
                    If objDayView.ItemFont.Underline Then objStyle = objStyle Or FontStyle.Underline
                    objTextTextFont = New Font(objDayView.ItemFont.FontFamily, _
                        objDayView.ItemFont.Size + 1, objStyle, objDayView.ItemFont.Unit)
                Else
                    objTextTextFont = New Font(objDayView.ItemFont, FontStyle.Bold)
                End If
            End If
            Dim iTopShift As Integer = 2
            ' When the title fits and ItemTitle is set, the whole drawRect is first filled with
            ' ItemTitleBackColor, so the body text below is drawn on that same background.
            If objStringSize.Height <= drawRect.Height And objAppointment.ItemTitle Then
                Dim drawTitleRect As Rectangle

                Dim objTitleBackBrush As New SolidBrush(objAppointment.ItemTitleBackColor)
                g.FillRectangle(objTitleBackBrush, drawRect)
                objTitleBackBrush.Dispose()

                drawTitleRect = DrawTitleImage(g, sItemText, drawRect, objAppointment)
                DrawTextLine(g, sItemText, objTextTitleFont, objTitleTextBrush, drawTitleRect, iTopShift)
                ' DrawTextLine has already advanced iTopShift by the title height; 4 more pixels
                ' separate the title from the body.
                iTopShift += 4
                objAppointment.TitleLeft = drawTitleRect.X
                objAppointment.TitleTop = drawTitleRect.Y
                objAppointment.TitleWidth = drawTitleRect.Width
                objAppointment.TitleHeight = CInt(objStringSize.Height)
            End If

            ' The body is ItemText; when ItemTitleString is empty, the title line above showed
            ' this same text.
            sItemText = objAppointment.ItemText
            objStringSize = g.MeasureString(sItemText, objTextTextFont)
            ' The body is drawn only if its full measured height fits below iTopShift.
            If objStringSize.Height <= drawRect.Height - iTopShift Then
                DrawTextLineWithWordWrap(g, sItemText, objTextTextFont, objFontBrush, _
                        drawRect, iTopShift)

            End If
            ' The fonts made for a selected item are this paint's own.
            If objAppointment.IsSelected Then
                objTextTitleFont.Dispose()
                objTextTextFont.Dispose()
            End If
        End If

        ' The brushes are disposed here, after both theme branches have finished with them.
        objTitleTextBrush.Dispose()
        objFontBrush.Dispose()
    End Sub

    ''' <summary>Draw one title/etc. line</summary>
    ''' <param name="g">Drawing canvas</param>
    ''' <param name="s">Drawing string</param>
    ''' <param name="objFont">Drawing font</param>
    ''' <param name="objBrush">Drawing brush</param>
    ''' <param name="drawRect">Drawing text rectangle</param>
    ''' <param name="iTopShift">Current textline shift from the top of drawRect</param>
    Private Sub DrawTextLine(ByVal g As Graphics, _
                             ByVal s As String, _
                             ByVal objFont As Font, _
                             ByVal objBrush As Brush, _
                             ByVal drawRect As Rectangle, _
                             ByRef iTopShift As Integer, _
                    Optional ByVal isNeedToAddEllipsis As Boolean = False)
        ' Draws s centred horizontally in drawRect, trimming characters from the end until s plus
        ' "..." fits the width, then advances the caller's iTopShift by the line height. A caller
        ' may force "..." even when s fits, for a line that is followed by text that will not be
        ' shown; with the flag set and s empty, "..." is drawn alone.
        If s <> "" Or isNeedToAddEllipsis Then
            Dim objStringSize As SizeF
            objStringSize = g.MeasureString(s + IIf(isNeedToAddEllipsis, "...", ""), objFont)
            Dim IsNeedEllipsis As Boolean = False
            ' Each pass removes one character and remeasures with "..." appended. If no prefix
            ' fits, s ends empty and, unless an ellipsis was forced, nothing is drawn and
            ' iTopShift is unchanged.
            While objStringSize.Width > drawRect.Width And s <> ""
                s = s.Substring(0, s.Length - 1)
                objStringSize = g.MeasureString(s + "...", objFont)
                IsNeedEllipsis = True
            End While
            If s <> "" Or isNeedToAddEllipsis Then
                Dim objSF As New StringFormat

                objSF.Alignment = StringAlignment.Center
                ' With both alignments centred and a point origin, the text is centred on that
                ' point: x is the middle of drawRect and y is 7 pixels below drawRect.Y plus
                ' iTopShift.
                objSF.LineAlignment = StringAlignment.Center

                g.DrawString(s + IIf(IsNeedEllipsis, "...", IIf(isNeedToAddEllipsis, "...", "")), _
                    objFont, objBrush, _
                    drawRect.X + drawRect.Width / 2, _
                    drawRect.Y + iTopShift + 7, _
                    objSF)
                ' Uses the last measurement, which may include "..." and has the same line height;
                ' the Single is rounded into the Integer shift.
                iTopShift += objStringSize.Height
            End If
        End If
    End Sub

    ''' <summary>Draw one title/etc. line with word wrap</summary>
    ''' <param name="g">Drawing canvas</param>
    ''' <param name="sSource">Drawing string</param>
    ''' <param name="objFont">Drawing font</param>
    ''' <param name="objBrush">Drawing brush</param>
    ''' <param name="drawRect">Drawing text rectangle</param>
    ''' <param name="iTopShift">Current textline shift</param>
    Private Sub DrawTextLineWithWordWrap(ByVal g As Graphics, _
                                         ByVal sSource As String, _
                                         ByVal objFont As Font, _
                                         ByVal objBrush As Brush, _
                                         ByVal drawRect As Rectangle, _
                                         ByRef iTopShift As Integer)
        ' Splits the text into paragraphs at CR and fills each output line word by word up to
        ' drawRect.Width, drawing each finished line through DrawTextLine, which moves iTopShift
        ' down. Drawing stops at the first line that no longer fits the height of drawRect.
        Dim bHasRoom As Boolean = True
        Dim i As Integer
        Dim objStringSize As SizeF
        Dim sLines() As String

        Dim sLine As String = ""
        ' Splits on CR alone, so the LF of each CRLF stays at the start of the next piece;
        ' dropping the first character of each later piece removes it. "A" + CRLF + "B" gives "A",
        ' then LF + "B", then "B".
        sLines = sSource.Split(CType(vbCr, Char))
        For i = 0 To sLines.Length - 1
            Dim sRest As String = sLines(i)
            If i > 0 And sRest <> "" Then sRest = sRest.Substring(1, sRest.Length - 1)
            Do While sRest <> "" And bHasRoom
                Dim bContinue As Boolean = True
                Dim newWord As String = ""
                ' Builds one output line word by word. sRest holds the unread rest of the
                ' paragraph, sLine the line built so far, and newWord the word being added.
                Do While sRest <> "" And bContinue
                    Dim bGo As Boolean = True
                    ' Reads one word: characters up to the next space, consuming that space as
                    ' well. Consecutive spaces yield empty words, which leave the line unchanged.
                    Do While sRest <> "" And bGo
                        If sRest.Substring(0, 1) <> " " Then
                            newWord &= sRest.Substring(0, 1)
                        Else
                            bGo = False
                        End If
                        sRest = sRest.Substring(1, sRest.Length - 1)
                    Loop
                    ' A space goes only between a non-empty line and a non-empty word.
                    If sLine <> "" And newWord <> "" Then sLine &= " "
                    Dim sCandidate As String = sLine & newWord
                    objStringSize = g.MeasureString(sCandidate, objFont)
                    ' When the candidate is too wide: if it holds a single word (the line was
                    ' empty), it is kept whole and DrawTextLine trims it with "..."; otherwise the
                    ' line ends before the word. For example "Meet the" plus "team" too wide draws
                    ' "Meet the" and carries "team".
                    If objStringSize.Width > drawRect.Width Then
                        If sCandidate.Trim.IndexOf(" ") < 0 Then
                            sLine = sCandidate
                            newWord = ""
                        End If
                        ' The word that did not fit stays in newWord and starts the next line.
                        bContinue = False
                    Else
                        sLine = sCandidate
                        newWord = ""
                    End If
                Loop

                ' Height of the finished line, checked against the space left below iTopShift.
                objStringSize = g.MeasureString(sLine, objFont)
                ' Once a line no longer fits vertically, bHasRoom stays False. That stops this
                ' paragraph and, through the loop condition, every later paragraph as well.
                If objStringSize.Height + iTopShift > drawRect.Height Then
                    bHasRoom = False
                Else
                    ' Looks ahead to the next piece, either the carried word, the unread rest of
                    ' this paragraph, or the next paragraph, and measures its height to decide
                    ' whether another line will fit.
                    Dim iNextLineHeight As Integer = 0
                    If newWord <> "" Then
                        objStringSize = g.MeasureString(newWord, objFont)

                        iNextLineHeight = CInt(objStringSize.Height)
                    ElseIf sRest <> "" Then
                        objStringSize = g.MeasureString(sRest, objFont)

                        iNextLineHeight = CInt(objStringSize.Height)
                    ElseIf i < sLines.Length - 1 Then
                        objStringSize = g.MeasureString(CStr(sLines(i + 1)), objFont)

                        iNextLineHeight = CInt(objStringSize.Height)
                    End If

                    Dim bNeedToAddEllipsis As Boolean = False
                    ' When the next piece would pass the bottom of drawRect, this line is drawn
                    ' with "..." to mark that text is cut; on the final piece iNextLineHeight is
                    ' 0, so only the current line counts.
                    If iTopShift + objStringSize.Height + iNextLineHeight > drawRect.Height Then
                        bNeedToAddEllipsis = True
                    End If
                    ' DrawTextLine advances iTopShift by reference, which feeds the next vertical
                    ' check.
                    DrawTextLine(g, sLine, objFont, objBrush, drawRect, iTopShift, bNeedToAddEllipsis)
                End If
                ' The carried word becomes the start of the next line. If nothing else is left
                ' in the paragraph, it is moved back into sRest so the outer loop runs once more
                ' for it.
                sLine = newWord
                If sLine <> "" And sRest = "" Then
                    sRest = sLine
                    sLine = ""
                End If
            Loop
        Next
    End Sub

    ''' <summary>Draw appointment title image</summary>
    ''' <param name="g">Drawing canvas</param>
    ''' <param name="sTitle">Drawing string</param>
    ''' <param name="drawRect">Drawing rectangle</param>
    ''' <param name="objAppointment">Reference to Appointment object</param>
    ''' <returns>Updated drawRect rectangle</returns>
    Private Function DrawTitleImage(ByVal g As Graphics, _
                                    ByVal sTitle As String, _
                                    ByVal drawRect As Rectangle, _
                                    ByVal objAppointment As Appointment)
        ' The title area starts 2 pixels lower than drawRect and loses the same 2 pixels of
        ' height; when an icon is drawn it is also moved right and narrowed by the icon's width.
        Dim drawTitleRect As New Rectangle( _
            drawRect.X, _
            drawRect.Y + 2, _
            drawRect.Width, _
            drawRect.Height - 2)

        If objDayView.IconsVisible Then
            If objAppointment.ItemTitleIconPath <> "" Then
                Dim objImage As Image = Nothing
                ' A numeric ItemTitleIconPath selects an image by index in ItemIconImageList, and
                ' an index not below the image count gives no icon. Any other value is loaded as a
                ' file path, and a load failure just leaves no icon.
                If IsNumeric(objAppointment.ItemTitleIconPath) Then
                    Dim iCurImageId As Integer = Convert.ToInt32(objAppointment.ItemTitleIconPath)
                    If Not objDayView.ItemIconImageList Is Nothing Then
                        If objDayView.ItemIconImageList.Images.Count > iCurImageId Then
                            objImage = objDayView.ItemIconImageList.Images(iCurImageId)
                        End If
                    End If
                Else
                    Try
                        objImage = Image.FromFile(objAppointment.ItemTitleIconPath, True)
                    Catch
                        objImage = Nothing
                    End Try
                End If
                If Not objImage Is Nothing Then
                    Dim objTitleSize As SizeF
                    objTitleSize = g.MeasureString(sTitle, objDayView.ItemTitleFont)

                    ' Scales the icon to the title text height while keeping its proportions: a 32
                    ' by 32 image with text 16 high gives a divisor of 2 and a 16 by 16 icon.
                    Dim dblImageDiv As Double = objImage.Height / objTitleSize.Height
                    If dblImageDiv > 0 Then
                        Dim drawTitleImageRect As New Rectangle( _
                             drawRect.X + 2, _
                             drawRect.Y + 2, _
                             Math.Truncate(objImage.Width / dblImageDiv), _
                             objTitleSize.Height)

                        ' Icon bounds are stored on the appointment for the icon-click hit test in
                        ' OnMouseClick.
                        objAppointment.IconLeft = drawRect.X + 2
                        objAppointment.IconTop = drawRect.Y + 2
                        objAppointment.IconHeight = objTitleSize.Height
                        objAppointment.IconWidth = Math.Truncate(objImage.Width / dblImageDiv)

                        g.DrawImage(objImage, drawTitleImageRect)

                        ' The title text starts just right of the icon.
                        drawTitleRect.X = drawTitleImageRect.X + drawTitleImageRect.Width
                        drawTitleRect.Width -= drawTitleImageRect.Width
                    End If
                    ' Both sources hand out a new image on each call: the loaded file, or the
                    ' image list's copy.
                    objImage.Dispose()
                End If
            End If
        End If
        Return drawTitleRect
    End Function
#End Region

#Region "Class Mouse And Drag'n'Drop Handlers"
    ''' <summary>OnMouseClick handler</summary>
    ''' <param name="e">base event arguments</param>
    Protected Overrides Sub OnMouseClick(ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Finds the appointment under the pointer with a pure hit test (isCheckAllow False, so
        ' AllowItemDrag is ignored); if rows overlap, the last match in collection order wins. It
        ' selects the appointment, then raises the icon-click and title-click events when the
        ' pointer is inside their stored bounds, and finally the general item-click event, in that
        ' order.
        MyBase.OnMouseClick(e)

        Dim oCurApp As Appointment = Nothing
        If Not objDayView Is Nothing Then
            If Not objDayView.Appointments Is Nothing Then
                For Each oAppointment As Appointment In objDayView.Appointments
                    If AppReadyToDrag(oAppointment, False) Then
                        oCurApp = oAppointment
                    End If
                Next
            End If
        End If

        If Not oCurApp Is Nothing Then
            objDayView.SelectAppointment(oCurApp)
            ' Zero icon or title bounds mean that part was not drawn in the last paint, so no
            ' click can hit it.
            If oCurApp.IconWidth > 0 And oCurApp.IconHeight > 0 Then
                Dim posy As Integer = Me.PointToClient(MousePosition).Y
                Dim posx As Integer = Me.PointToClient(MousePosition).X
                If posx >= oCurApp.IconLeft And posx <= oCurApp.IconLeft + oCurApp.IconWidth And posy >= oCurApp.IconTop And posy <= oCurApp.IconTop + oCurApp.IconHeight Then
                    objDayView.RaiseItemIconClickEvent(oCurApp)
                End If
            End If
            If oCurApp.TitleWidth > 0 And oCurApp.TitleHeight > 0 Then
                Dim posy As Integer = Me.PointToClient(MousePosition).Y
                Dim posx As Integer = Me.PointToClient(MousePosition).X
                If posx >= oCurApp.TitleLeft And posx <= oCurApp.TitleLeft + oCurApp.TitleWidth And posy >= oCurApp.TitleTop And posy <= oCurApp.TitleTop + oCurApp.TitleHeight Then
                    objDayView.RaiseItemTitleClickEvent(oCurApp)
                End If
            End If
            objDayView.RaiseItemClickEvent(oCurApp)
        End If
    End Sub

    ''' <summary>OnMouseDoubleClick handler</summary>
    ''' <param name="e">base event arguments</param>
    Protected Overrides Sub OnMouseDoubleClick(ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Same hit test as the single click, but only the double-click event is raised and the
        ' selection is left unchanged.
        MyBase.OnMouseDoubleClick(e)

        Dim oCurApp As Appointment = Nothing
        If Not objDayView Is Nothing Then
            If Not objDayView.Appointments Is Nothing Then
                For Each oAppointment As Appointment In objDayView.Appointments
                    If AppReadyToDrag(oAppointment, True) Then
                        oCurApp = oAppointment
                    End If
                Next
            End If
        End If

        If Not oCurApp Is Nothing Then
            objDayView.RaiseItemDblClickEvent(oCurApp)
        End If
    End Sub

    ''' <summary>Check appointment and mouse position</summary>
    ''' <param name="objAppointment">Reference to Appointment object</param>
    ''' <param name="isCheckAllow">Check if drag'n'drop allowed</param>
    ''' <returns>True if appointment is ready to drag</returns>
    Private Function AppReadyToDrag(ByVal objAppointment As Appointment, Optional ByVal isCheckAllow As Boolean = True) As Boolean
        ' Tests the pointer against the Left, Top, Width and Height that OnPaint last stored, with
        ' both ends included. A row with Top 2 and Height 25 covers y 2 to 27, and the next row
        ' starts at 28, so neighbouring rows never both match. With isCheckAllow True,
        ' AllowItemDrag must also be on.
        Dim retVal As Boolean = False

        If objAppointment.ItemIsAllDayApp Then

            If objDayView.CheckAppDate(objAppointment.ItemDate) Then
                Dim iX As Integer = Me.PointToClient(MousePosition).X
                Dim iY As Integer = Me.PointToClient(MousePosition).Y

                If (objDayView.AllowItemDrag Or Not isCheckAllow) AndAlso (iX >= objAppointment.Left And iX <= objAppointment.Left + objAppointment.Width And _
                    iY >= objAppointment.Top And iY <= objAppointment.Top + objAppointment.Height) Then
                    retVal = True
                End If
            End If
        End If

        Return retVal
    End Function

    ''' <summary>Call OnDragOver DayViewControl event</summary>
    ''' <param name="drgevent">Drag event arguments</param>
    Protected Overrides Sub OnDragOver(ByVal drgevent As System.Windows.Forms.DragEventArgs)
        MyBase.OnDragOver(drgevent)

        ' A hidden all-day strip ignores drags over it.
        If Not objDayView.AllDayVisible Then Exit Sub

        'Find Appointment in drag'n'drop data container
        Dim objAppointment As Appointment = CType(drgevent.Data.GetData("Appointment"), Appointment)

        ' When the drag data carries no Appointment, the code looks for one of this DayView's own
        ' appointments with IsDragging. For Each leaves its last item in the variable when nothing
        ' matches, so the check after the loop clears it.
        If objAppointment Is Nothing Then
            If (objDayView.AllowItemDrag Or objDayView.AllowItemStretch) AndAlso objDayView.Appointments IsNot Nothing Then
                For Each objAppointment In objDayView.Appointments
                    If objAppointment.IsDragging Then
                        Exit For

                    End If
                Next
                If objAppointment IsNot Nothing AndAlso Not objAppointment.IsDragging Then objAppointment = Nothing
            End If
        End If

        ' Last fallback for the dragged appointment.
        If objAppointment Is Nothing Then objAppointment = Utils.GetAppFromClipboard()
        If Not objAppointment Is Nothing Then
            Dim posy As Integer = Me.PointToClient(MousePosition).Y
            ' Only an appointment already flagged IsDragging is handled; anything else leaves the
            ' drag effect untouched.
            If objAppointment.IsDragging Then
                drgevent.Effect = DragDropEffects.Move
                ' The forwarded arguments carry the appointment itself as their data.
                Dim objDragEventArgs As New DragEventArgs(objAppointment, drgevent.KeyState, drgevent.X, drgevent.Y, drgevent.AllowedEffect, drgevent.Effect)
                objDayView.RaiseDragOverEvent(objDragEventArgs, Utils.AreaCodes.DayViewPanel2)

                Dim bRefresh As Boolean = False
                ' A timed appointment dragged in here becomes all-day. iMouseY is reset to 0 so
                ' its Top follows the pointer directly, and the whole DayView is refreshed instead
                ' of just this panel.
                If Not objAppointment.ItemIsAllDayApp Then
                    bRefresh = True
                    objAppointment.ItemIsAllDayApp = True
                    Utils.iMouseY = 0
                End If
                Dim bIsNeedToPaintProxy As Boolean = True
                ' An appointment owned by another DayView is adopted when this view accepts drops
                ' and the owner allows drags, or when it came from this view in the first place.
                ' It is removed from its owner, added here, marked new, DragEnter is raised, and a
                ' fresh DoDragDrop from this panel continues the drag; otherwise the No cursor is
                ' shown. In both cases no proxy is painted on this pass.
                If Not objAppointment.DayViewParent Is objDayView Then
                    If (objDayView.CtlAllowDrop And objAppointment.DayViewParent.AllowDrag) Or objDayView Is objAppointment.DayViewSource Then
                        objAppointment.DayViewParent.RemoveItem(objAppointment)
                        objAppointment.DayViewParent.Refresh()
                        ' DayViewSource is set only on the first hop, so across several hops it
                        ' keeps the view the drag began in; drop and cancel clear it.
                        If objAppointment.DayViewSource Is Nothing Then objAppointment.DayViewSource = objAppointment.DayViewParent
                        objDayView.AddItem(objAppointment)
                        objAppointment.IsNewInDayView = True

                        Dim objdragenterevent As New DragEventArgs( _
                            objAppointment, _
                            drgevent.KeyState, _
                            drgevent.X, _
                            drgevent.Y, _
                            drgevent.AllowedEffect, _
                            drgevent.Effect _
                            )
                        objDayView.RaiseDragEnterEvent( _
                            objdragenterevent, _
                            Utils.AreaCodes.DayViewPanel2, _
                            objAppointment _
                            )

                        bIsNeedToPaintProxy = False
                        DoDragDrop(objAppointment, DragDropEffects.All)
                    Else
                        bIsNeedToPaintProxy = False
                        Me.Cursor = Cursors.No
                    End If
                End If
                If bIsNeedToPaintProxy Then
                    ' Proxy Top is the pointer y minus the grab offset from OnMouseDown: grabbed
                    ' at y 40 on a row with Top 28 gives an offset of 12, so a pointer at 70 puts
                    ' Top at 58. OnPaint keeps this Top for a dragging item.
                    objAppointment.Top = posy - Utils.iMouseY
                    If bRefresh Then
                        objDayView.Refresh()
                    Else
                        ExtPaint()
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>Call OnMouseDown DayViewControl event</summary>
    ''' <param name="e">base Mouse Events Arguments</param>
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseDown(e)

        ' Saves the first open form's cursor so the drop and cancel paths of OnQueryContinueDrag
        ' can restore it.
        curFormCursor = System.Windows.Forms.Application.OpenForms(0).Cursor

        objToolTip.Hide(Me)

        If Not objDayView Is Nothing Then
            objDayView.RaiseMouseDownEvent(e, Utils.AreaCodes.DayViewPanel2)

            If Not objDayView.Appointments Is Nothing Then
                Dim posy As Integer = Me.PointToClient(MousePosition).Y
                Dim objAppReadyToDrag As Appointment = Nothing
                ' For each appointment under the pointer: when dragging is allowed it is marked
                ' ready and the grab offset (pointer y minus Top) is stored in iMouseY;
                ' ItemMouseDown is raised whether or not dragging is allowed. The loop ends at the
                ' first appointment whose IsReadyToDrag is set.
                For Each objAppointment As Appointment In objDayView.Appointments
                    If objDayView.AllowItemDrag AndAlso AppReadyToDrag(objAppointment) Then
                        objAppointment.IsReadyToDrag = True
                        objAppReadyToDrag = objAppointment
                        Utils.iMouseY = posy - objAppointment.Top
                    End If
                    If AppReadyToDrag(objAppointment, False) Then
                        objDayView.RaiseItemMouseDownEvent(objAppointment, Utils.GetButtonValue(e.Button), 0, e.X, e.Y, True)
                    End If
                    If objAppointment.IsReadyToDrag Then Exit For
                Next
                ' Only a press on a draggable appointment hands it to the clipboard helper and
                ' sets isMouseDown, which arms OnMouseMove to start the drag.
                If Not objAppReadyToDrag Is Nothing Then
                    Utils.PlaceAppInClipboard(objAppReadyToDrag)
                    isMouseDown = True
                End If
            End If
        End If
    End Sub

    ''' <summary>Call OnMouseUp DayView event</summary>
    ''' <param name="e">base Mouse Events Arguments</param>
    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseUp(e)

        ' Disarms the drag so pointer movement after the release cannot start one.
        isMouseDown = False

        If Not objDayView Is Nothing Then
            objDayView.RaiseMouseUpEvent(e, Utils.AreaCodes.DayViewPanel2)

            If Not objDayView.Appointments Is Nothing Then
                Dim objAppReadyToDrag As Appointment = Nothing
                ' The last appointment under the pointer in collection order receives the
                ' ItemMouseUp event.
                For Each objAppointment As Appointment In objDayView.Appointments
                    If AppReadyToDrag(objAppointment, False) Then
                        objAppReadyToDrag = objAppointment
                    End If
                Next

                If Not objAppReadyToDrag Is Nothing Then
                    objDayView.RaiseItemMouseUpEvent(objAppReadyToDrag, Utils.GetButtonValue(e.Button), 0, e.X, e.Y, True)
                End If
            End If
        End If
    End Sub


    ''' <summary>Call OnMouseMove DayViewControl event</summary>
    ''' <param name="e">base Mouse Events Arguments</param>
    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseMove(e)

        Dim bIsMoved As Boolean = False
        If Not objDayView Is Nothing Then
            objDayView.RaiseMouseMoveEvent(e, Utils.AreaCodes.DayViewPanel2)

            Dim bIsProcessed As Boolean = False
            If Not objDayView.Appointments Is Nothing Then
                Dim objAppToDrag As Appointment = Nothing
                For Each oAppointment As Appointment In objDayView.Appointments
                    ' The first move after an armed press turns the ready appointment into a
                    ' dragging one. DoDragDrop is called after the loop, because it does not
                    ' return until the drag has ended.
                    If objDayView.AllowItemDrag Or objDayView.AllowItemStretch Then

                        If oAppointment.IsReadyToDrag And isMouseDown Then
                            oAppointment.IsDragging = True
                            oAppointment.IsReadyToDrag = False

                            objAppToDrag = oAppointment
                        End If

                        ' SizeAll cursor over a draggable appointment; bIsMoved keeps the cursor
                        ' from being reset to Default at the end.
                        If AppReadyToDrag(oAppointment) Then
                            Me.Cursor = Cursors.SizeAll
                            bIsMoved = True
                        End If
                    End If

                    ' Hovering raises ItemMouseMove and updates the tooltip target. The timer
                    ' starts only when nothing was hovered before or a different appointment is
                    ' entered, and the old tooltip is hidden first.
                    If AppReadyToDrag(oAppointment, False) Then
                        objDayView.RaiseItemMouseMoveEvent(oAppointment, Utils.GetButtonValue(e.Button), 0, e.X, e.Y, True)
                        bIsProcessed = True

                        Dim bIsStartToolTipTimer As Boolean = False
                        If objToolTip.Tag Is Nothing Then
                            bIsStartToolTipTimer = True
                        ElseIf TypeOf objToolTip.Tag Is Appointment AndAlso Not objToolTip.Tag Is oAppointment Then
                            bIsStartToolTipTimer = True
                            objToolTip.Hide(Me)
                        End If
                        objToolTip.Tag = oAppointment
                        If bIsStartToolTipTimer Then objToolTipTimer.Start()
                    End If
                Next
                If Not objAppToDrag Is Nothing Then
                    DoDragDrop(objAppToDrag, DragDropEffects.All)
                    ' Repaints once the drag has finished, so the final layout shows.
                    ExtPaint()
                End If
            End If
            ' With the pointer over no appointment the tooltip and its target are cleared, so
            ' re-entering the same appointment starts the timer again.
            If Not bIsProcessed Then
                objToolTip.Hide(Me)
                objToolTip.Tag = Nothing
            End If
        End If

        If Not bIsMoved Then
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>Override cursor form a drag event of this control</summary>
    ''' <param name="gfbevent">GiveFeedback Event Arguments</param>
    Protected Overrides Sub OnGiveFeedback(ByVal gfbevent As System.Windows.Forms.GiveFeedbackEventArgs)
        ' Replaces the default drag cursors with the Hand cursor for drags from this panel; the
        ' base method is not called, so GiveFeedback handlers attached to this panel are not
        ' raised.
        gfbevent.UseDefaultCursors = False
        Me.Cursor = Cursors.Hand
    End Sub

    ''' <summary>Just process the drag action</summary>
    Protected Overrides Sub OnQueryContinueDrag(ByVal qcdevent As System.Windows.Forms.QueryContinueDragEventArgs)
        MyBase.OnQueryContinueDrag(qcdevent)
        ' On drop: restores the form cursor, disarms the press, and commits each dragging
        ' appointment by clearing its drag flags, copying TemporaryStartTime and TemporaryEndTime
        ' into the real times, snapping a timed start to TimeSnap, deselecting and refreshing the
        ' appointment bars.
        If qcdevent.Action = DragAction.Drop Then
            System.Windows.Forms.Application.OpenForms(0).Cursor = curFormCursor

            isMouseDown = False

            If Not objDayView Is Nothing Then
                Dim isDragDropRaised As Boolean = False
                If Not objDayView.Appointments Is Nothing Then
                    Dim i As Integer
                    Dim objAppointment As Appointment
                    For i = 0 To objDayView.Appointments.Count - 1
                        objAppointment = objDayView.Appointments.Item(i)
                        If objAppointment.IsDragging Then
                            objAppointment.IsReadyToDrag = False
                            objAppointment.IsStretchingToBottom = False
                            objAppointment.IsStretchingToTop = False
                            objAppointment.IsNewInDayView = False
                            objAppointment.DayViewSource = Nothing

                            ' The temporary times become the real times only here, so a move takes
                            ' effect only on drop.
                            objAppointment.ItemStartTime = objAppointment.TemporaryStartTime
                            objAppointment.ItemEndTime = objAppointment.TemporaryEndTime
                            If Not objAppointment.ItemIsAllDayApp Then
                                objAppointment.ItemStartTime = Utils.RoundTimeToTimeSnap(objAppointment.ItemStartTime, objDayView.TimeSnap)
                            End If

                            objAppointment.IsDragging = False

                            objDayView.Deselect()
                            objDayView.RefreshAllAppointmentsBar(True)

                            ' DragDrop is raised at most once per drop, for the first committed
                            ' appointment, even if several were dragging.
                            If Not isDragDropRaised Then
                                Dim e As New DragEventArgs( _
                                    objAppointment, _
                                    qcdevent.KeyState, _
                                    Me.PointToClient(MousePosition).X, _
                                    Me.PointToClient(MousePosition).Y, _
                                    DragDropEffects.All, _
                                    DragDropEffects.All _
                                    )

                                objDayView.RaiseDragDropEvent(e, True)

                                isDragDropRaised = True
                            End If
                        End If
                    Next
                End If
            End If
        End If
        ' While the drag continues, the form shows the No cursor when AllowDrag is off and the
        ' pointer is outside the allowed area.
        If qcdevent.Action = DragAction.Continue Then
            Dim posx As Integer = Me.PointToClient(MousePosition).X
            Dim posy As Integer = Me.PointToClient(MousePosition).Y

            ' With AllowDrag off, the No cursor is shown once the cursor leaves this panel.
            ' The allowed area also extends below the panel by DayViewPanel1Height.
            If Not objDayView.AllowDrag And (posx > Me.Width Or posx < 0 Or posy >= Me.Height + objDayView.DayViewPanel1Height Or posy < 0) Then
                System.Windows.Forms.Application.OpenForms(0).Cursor = Cursors.No
            End If
        End If

        ' On cancel the flags are reset without copying the temporary times, so the appointment
        ' keeps its original times; the strip is repainted for each one reset.
        If qcdevent.Action = DragAction.Cancel Then
            System.Windows.Forms.Application.OpenForms(0).Cursor = curFormCursor

            isMouseDown = False

            If Not objDayView Is Nothing Then
                If (objDayView.AllowItemDrag Or objDayView.AllowItemStretch) AndAlso Not objDayView.Appointments Is Nothing Then
                    Dim i As Integer
                    Dim objAppointment As Appointment
                    For i = 0 To objDayView.Appointments.Count - 1
                        objAppointment = objDayView.Appointments.Item(i)
                        If objAppointment.IsDragging Then
                            objAppointment.IsReadyToDrag = False
                            objAppointment.IsDragging = False
                            objAppointment.IsStretchingToBottom = False
                            objAppointment.IsStretchingToTop = False
                            objAppointment.IsNewInDayView = False
                            objAppointment.DayViewSource = Nothing

                            objDayView.Deselect()

                            ExtPaint()
                        End If
                    Next
                End If
            End If
        End If
    End Sub

    ''' <summary>Call OnDragLeave DayViewControl event</summary>
    ''' <param name="e">Base Event Arguments</param>
    Protected Overrides Sub OnDragLeave(ByVal e As System.EventArgs)
        ' Forwards the leave with the pointer in panel coordinates; the base method is not called.
        objDayView.RaiseDragLeaveEvent(e, Utils.AreaCodes.DayViewPanel2, Me.PointToClient(MousePosition).X, Me.PointToClient(MousePosition).Y)
    End Sub
#End Region

#Region "Class Redirect Methods And Properties"
    Protected Overrides Sub OnHelpRequested(ByVal hevent As System.Windows.Forms.HelpEventArgs)
        ' Help requests go to the DayView; the base method is not called, so this panel's own
        ' HelpRequested event is not raised.
        objDayView.RaiseHelpRequestedEvent(hevent)
    End Sub

    Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
        ' A click moves focus to the DayView; the base OnClick is not called, so this panel's
        ' Click event is not raised, while OnMouseClick still runs separately.
        objDayView.Focus()
    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
        ' Forwarded to the DayView without calling the base method.
        objDayView.RaiseMouseEnterEvent(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        ' MouseLeave is forwarded only when the pointer is really outside; a leave reported while
        ' it is still within bounds is ignored. The left test adds Me.Left, so with Left 50 a
        ' pointer at x -20 gives 30 and does not count as outside.
        Dim _x As Integer = Me.PointToClient(MousePosition).X
        Dim _y As Integer = Me.PointToClient(MousePosition).Y
        If _x + Me.Left < 0 Or _y < 0 Or _x >= Me.Width Or _
            _y >= Me.Height Then

            objDayView.RaiseMouseLeaveEvent(e, Utils.AreaCodes.DayViewPanel2, _x, _y)
            objToolTip.Hide(Me)
            objToolTip.Tag = Nothing
        End If
    End Sub


    ''' <summary>
    ''' Shadows hides Control.Height rather than overriding it, so the height-changed event is
    ''' raised only when code sets Height through this class; setting it through a Control reference
    ''' or resizing by layout does not raise it.
    ''' </summary>
    Public Shadows Property Height() As Integer
        Get
            Return MyBase.Height
        End Get
        Set(ByVal value As Integer)
            ' Setting the same value raises no event.
            If MyBase.Height <> value Then
                MyBase.Height = value
                objDayView.RaiseAllDayHeightChangedEvent()
            End If
        End Set
    End Property

#End Region

End Class
