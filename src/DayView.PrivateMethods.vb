' Holds the private helpers of the DayView control, which redraw its title strip, size and repaint
' its two appointment panels, turn stored color values into colors, and load appointments from a
' table. LoadItemsFromDataTable builds one Appointment per row and passes each to
' AddAppointmentWithCheck. That method applies the overlap, work-day and count limits before
' adding the item to the list, and can also write a new row into the table that GetItemsDataTable
' finds in ItemDataSource. The Refresh methods resize panels and then call the matching Repaint
' method, and each Repaint path ends in RefreshBorder. Several steps compare DayViewDate with
' today's date to choose between the "today" and default colors.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing.Printing

Partial Public Class DayView
    Inherits System.Windows.Forms.UserControl
    Implements ICloneable

#Region " Private Methods "

    ''' <summary>
    ''' Rebuilds the title strip from scratch. It sets the label text and font, paints a new
    ''' background bitmap for pboxTitle (solid or gradient, depending on TitleTheme), sets the label
    ''' border, and draws the outer border lines onto the same bitmap.
    ''' </summary>
    Private Sub RefreshTitle()
        ' The flag is cleared before any drawing, so it ends up cleared even if a later step
        ' throws.
        bIsTitleNotRefreshed = False

        Me.panTitle.Visible = TitleBarVisible
        Me.lblTitle.Visible = TitleBarVisible
        Me.lblTitle.Font = TitleBarFont

        ' When no title is set, the day number and the weekday enum name are joined by three
        ' spaces. For example, the 7th on a Tuesday gives "7   Tuesday".
        If Me.DayViewTitle = "" Then
            Me.lblTitle.Text = Me.DayViewDate.Day.ToString & "   " & Me.DayViewDate.DayOfWeek.ToString
        Else
            Me.lblTitle.Text = Me.DayViewTitle
        End If


        ' The bitmap is sized before panTitle's height changes. StretchImage scales it to the new
        ' size. The bitmap it replaces is released at the end.
        Dim gOldImage As Image = Me.pboxTitle.Image
        Dim gBitmap As New Bitmap(Me.pboxTitle.Width, Me.pboxTitle.Height)
        Dim gGraphic As Graphics = Graphics.FromImage(gBitmap)

        ' The panel height becomes the measured text height plus 10, rounded by CInt. For example,
        ' a height of 15.6 gives 25.6, which becomes 26.
        Dim gTextSize As SizeF = gGraphic.MeasureString(Me.lblTitle.Text, Me.lblTitle.Font)
        Me.panTitle.Height = CInt(gTextSize.Height + 10)


        ' Moving the label onto the picture box and making its back color transparent lets the
        ' painted bitmap show behind the text.
        Me.lblTitle.Parent = Me.pboxTitle
        Me.lblTitle.BackColor = Color.Transparent
        Me.lblTitle.ForeColor = Me.TitleBarForeColor

        If Me.TitleTheme = dvTheme.None Then
            Dim gSolidBrush As New SolidBrush(Me.TitleBarBackColor)
            gGraphic.FillRectangle(gSolidBrush, gGraphic.VisibleClipBounds)

            Me.pboxTitle.Visible = True
            Me.pboxTitle.SizeMode = PictureBoxSizeMode.StretchImage
            Me.pboxTitle.Image = gBitmap

            gSolidBrush.Dispose()

            Me.lblTitle.ForeColor = Me.TitleBarForeColor

            ' A label border is set only when the title bar style is FixedSingle, and
            ' TitleAppearance picks flat or 3D. Any other appearance value leaves the label's
            ' current border as it is.
            If Me.TitleBarBorderStyle = dvTitleBorderStyle.FixedSingle Then
                Select Case Me.TitleAppearance
                    Case dvTitleAppearance.Flat
                        lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                    Case dvTitleAppearance.ThreeD
                        lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
                End Select
            Else
                lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.None
            End If
        Else
            ' For themed titles, the strip is split at half the bitmap height, with the fraction
            ' dropped. For example, a height of 25 gives a midline at 12.
            Dim gMidY As Integer = CInt(Math.Truncate(gGraphic.VisibleClipBounds.Height / 2))

            ' The midline pen starts with the second "today" color and is replaced by the second
            ' default color when the shown date is not today. The same today/default choice picks
            ' every color pair below.
            Dim gDrawPen As New Pen(Me.TitleBarTodayColors(1))
            Dim gLinearGradientBrush As LinearGradientBrush
            If Me.DayViewDate.Date = System.DateTime.Now.Date Then
                gLinearGradientBrush = New LinearGradientBrush(gGraphic.VisibleClipBounds, Me.TitleBarTodayColors(0), Me.TitleBarTodayColors(1), LinearGradientMode.Vertical)
            Else
                gDrawPen.Dispose()
                gDrawPen = New Pen(Me.TitleBarDefaultColors(1))
                gLinearGradientBrush = New LinearGradientBrush(gGraphic.VisibleClipBounds, Me.TitleBarDefaultColors(0), Me.TitleBarDefaultColors(1), LinearGradientMode.Vertical)
            End If

            ' The first fill covers the whole bitmap with a top-to-bottom gradient from color 0 to
            ' color 1.
            gGraphic.FillRectangle(gLinearGradientBrush, gGraphic.VisibleClipBounds)
            gLinearGradientBrush.Dispose()

            ' The lower part, from the midline down, is filled again with the gradient reversed
            ' (color 1 to color 0). The two fills meet in color 1 at the midline, where the line
            ' is drawn. With a height of 25 the lower rectangle starts at Y 12 and is 13 high.
            Dim gRect As New Rectangle(CInt(gGraphic.VisibleClipBounds.X), CInt(gGraphic.VisibleClipBounds.Y + gMidY), CInt(gGraphic.VisibleClipBounds.Width), CInt(gGraphic.VisibleClipBounds.Height - gMidY))
            If Me.DayViewDate.Date = System.DateTime.Now.Date Then
                gLinearGradientBrush = New LinearGradientBrush(gRect, Me.TitleBarTodayColors(1), Me.TitleBarTodayColors(0), LinearGradientMode.Vertical)
            Else
                gLinearGradientBrush = New LinearGradientBrush(gRect, Me.TitleBarDefaultColors(1), Me.TitleBarDefaultColors(0), LinearGradientMode.Vertical)
            End If
            gGraphic.FillRectangle(gLinearGradientBrush, gRect)
            gLinearGradientBrush.Dispose()

            gGraphic.DrawLine(gDrawPen, gGraphic.VisibleClipBounds.X, gMidY, gGraphic.VisibleClipBounds.X + gGraphic.VisibleClipBounds.Width, gMidY)
            gDrawPen.Dispose()

            ' A path gradient over the whole rectangle is laid on top. It uses color 0 at the
            ' center and a surround list that includes Transparent, so it blends over the two
            ' linear fills instead of hiding them.
            Dim path As New GraphicsPath
            path.AddRectangle(gGraphic.VisibleClipBounds)

            Dim pthGrBrush As New PathGradientBrush(path)
            If Me.DayViewDate.Date = System.DateTime.Now.Date Then
                pthGrBrush.SurroundColors = New Color() {Me.TitleBarTodayColors(0), Color.Transparent}
                pthGrBrush.CenterColor = Me.TitleBarTodayColors(0)
            Else
                pthGrBrush.SurroundColors = New Color() {Me.TitleBarDefaultColors(0), Color.Transparent}
                pthGrBrush.CenterColor = Me.TitleBarDefaultColors(0)
            End If

            gGraphic.FillRectangle(pthGrBrush, gGraphic.VisibleClipBounds)
            pthGrBrush.Dispose()
            path.Dispose()

            ' The bitmap is handed to the picture box before the border lines are drawn. Those
            ' lines go onto the same bitmap object, which the picture box already shows.
            Me.pboxTitle.Visible = True
            Me.pboxTitle.SizeMode = PictureBoxSizeMode.StretchImage
            Me.pboxTitle.Image = gBitmap

            If Me.TitleBarBorderStyle = dvTitleBorderStyle.FixedSingle Then
                Select Case Me.TitleAppearance
                    Case dvTitleAppearance.Flat
                        lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
                    Case dvTitleAppearance.ThreeD
                        lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
                End Select
            Else
                lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.None
            End If
        End If

        ' This color rule is the same one RefreshBorder uses for the scroll bar panel, so the
        ' title border and the side border match. Without FixedSingle the pen is transparent and
        ' the lines leave no mark.
        Dim gColor As Color
        If Me.BorderStyle = dvTitleBorderStyle.FixedSingle Then
            If Me.DayViewDate.Date = System.DateTime.Now.Date Then
                gColor = Me.BorderTodayColor
            Else
                gColor = Me.BorderDefaultColor
            End If
        Else
            gColor = Color.Transparent
        End If

        ' Lines are drawn on the top, left and right edges, plus one line a pixel inside the right
        ' edge. No bottom line is drawn, so the strip joins the panels below it.
        Dim gPen As New Pen(gColor)
        gPen.Width = 1
        ' Draw title border

        ' Top border
        gGraphic.DrawLine(gPen, 0, 0, gGraphic.VisibleClipBounds.Width, 0)
        ' Left border
        gGraphic.DrawLine(gPen, 0, 0, 0, gGraphic.VisibleClipBounds.Height)
        ' Right border
        gGraphic.DrawLine(gPen, gGraphic.VisibleClipBounds.Width, 0, gGraphic.VisibleClipBounds.Width, gGraphic.VisibleClipBounds.Height)
        ' Inner right border
        gGraphic.DrawLine(gPen, gGraphic.VisibleClipBounds.Width - 1, 0, gGraphic.VisibleClipBounds.Width - 1, gGraphic.VisibleClipBounds.Height)
        gPen.Dispose()
        gGraphic.Dispose()
        If gOldImage IsNot Nothing Then gOldImage.Dispose()
    End Sub

    ''' <summary>
    ''' Grows the all-day panel to the height AllDayAppointmentsBarHeight computes. It shrinks the
    ''' panel only when isAlwaysChangeHeight is True: a 66-pixel panel with a computed height of 52
    ''' stays at 66 unless the flag is passed. It then resizes the scroll bar and repaints.
    ''' </summary>
    Friend Sub RefreshAllAppointmentsBar(Optional ByVal isAlwaysChangeHeight As Boolean = False)
        Dim gAllDayHeight As Integer = Me.AllDayAppointmentsBarHeight
        If gAllDayHeight > Me.DayViewPanel2.Height Or isAlwaysChangeHeight Then
            Me.DayViewPanel2.Height = gAllDayHeight
        End If

        ' The scroll bar is kept 2 pixels shorter than its container panel. The rest of the panel
        ' shows as the border color that RefreshBorder sets.
        Me.VScrollBar1.Height = Me.panScrollBar.Height - 2
        RepaintAllAppointmentsBar()
    End Sub

    ''' <summary>
    ''' The all-day panel is painted only while it is shown, but the border is refreshed either way.
    ''' </summary>
    Friend Sub RepaintAllAppointmentsBar()

        If Me.bAllDayVisible Then
            Me.DayViewPanel2.ExtPaint()
        End If

        RefreshBorder()
    End Sub

    ''' <summary>
    ''' Sets the height of the timed panel from the marker step and the real hour height, then
    ''' repaints. For example, with HourHeightReal 40 and 15-minute markers, there are 4 slots of 10
    ''' pixels per hour, so 10 visible hours give 400 pixels.
    ''' </summary>
    Private Sub RefreshAppointmentsBar()
        Dim gSlotCount As Integer
        Dim gSlotHeight As Integer

        Select Case MarkersTick
            Case MarkerTimeSnapSize.ap1Minute
                gSlotCount = Me.VisibleHoursCount * 60
                gSlotHeight = CInt(Math.Truncate(HourHeightReal / 60))
            Case MarkerTimeSnapSize.ap5Minutes
                gSlotCount = Me.VisibleHoursCount * 12
                gSlotHeight = CInt(Math.Truncate(HourHeightReal / 12))
            Case MarkerTimeSnapSize.ap10Minutes
                gSlotCount = Me.VisibleHoursCount * 6
                gSlotHeight = CInt(Math.Truncate(HourHeightReal / 6))
            Case MarkerTimeSnapSize.ap15Minutes
                gSlotCount = Me.VisibleHoursCount * 4
                gSlotHeight = CInt(Math.Truncate(HourHeightReal / 4))
            Case MarkerTimeSnapSize.ap30Minutes
                gSlotCount = Me.VisibleHoursCount * 2
                gSlotHeight = CInt(Math.Truncate(HourHeightReal / 2))
            Case MarkerTimeSnapSize.ap60Minutes
                gSlotCount = Me.VisibleHoursCount
                gSlotHeight = HourHeightReal
        End Select

        ' If the slot height truncates to 0, the method falls back to 30-minute slots. For
        ' example, with HourHeightReal 50 and 1-minute markers, 50/60 truncates to 0, so it uses 2
        ' slots of 25 pixels per hour. A MarkersTick value outside the listed cases also leaves
        ' the height at 0 and lands here.
        If gSlotHeight < 1 Then
            gSlotCount = Me.VisibleHoursCount * 2
            gSlotHeight = CInt(Math.Truncate(HourHeightReal / 2))
        End If

        ' The height is the slot count times the truncated slot height, so it can fall short of
        ' hours times HourHeightReal. For example, with HourHeightReal 50 and 15-minute markers,
        ' 40 slots of 12 pixels give 480 instead of 500. The scroll panel is given the same height
        ' so the two stay level.
        Me.DayViewPanel1.Height = gSlotCount * gSlotHeight
        Me.panScrollBar.Height = Me.DayViewPanel1.Height

        ' The panel gets its link back to this control before it paints, because ExtPaint runs
        ' right after.
        Me.DayViewPanel1.objDayView = Me
        RepaintAppointmentsBar()
    End Sub

    Private Sub RepaintAppointmentsBar()
        Me.DayViewPanel1.ExtPaint()
        RefreshBorder()
    End Sub

    ''' <summary>
    ''' Uses the back color of panScrollBar as the control's side border. With FixedSingle the panel
    ''' is one pixel wider than the scroll bar, so a one-pixel strip of the border color shows.
    ''' While the scroll bar is hidden the width is left alone and only the color changes.
    ''' </summary>
    Private Sub RefreshBorder()
        Dim gColor As Color

        If BorderStyle = dvTitleBorderStyle.FixedSingle Then
            If Me.DayViewDate.Date = System.DateTime.Now.Date Then
                gColor = BorderTodayColor
            Else
                gColor = BorderDefaultColor
            End If

            If Me.VScrollBar1.Visible Then
                Me.panScrollBar.Width = Me.VScrollBar1.Width + 1
            End If
        Else
            gColor = Color.Transparent

            If Me.VScrollBar1.Visible Then
                Me.panScrollBar.Width = VScrollBar1.Width
            End If
        End If

        Me.panScrollBar.BackColor = gColor

    End Sub

    ''' <summary>
    ''' Tries three formats in order and returns colDefaultColor if none gives a color. The first is
    ''' "&amp;H" followed by hex ARGB; "&amp;HFF0000FF", for example, has alpha FF and is taken as
    ''' opaque. The second is a known color name. The third is a decimal ARGB integer.
    ''' </summary>
    Private Function GetColorFromString(ByVal sColorName As String, ByVal colDefaultColor As Color) As Color
        Dim gColor As Color = Color.Empty

        If sColorName.Length > 2 AndAlso sColorName.Substring(0, 2) = "&H" Then
            ' Check if Windows Color
            Dim gColorInt As Integer = Convert.ToInt32(sColorName.Substring(2, sColorName.Length - 2), 16)
            gColor = Color.FromArgb(gColorInt)

            ' Empty color
            If gColor.A = 0 Then
                ' Color.FromArgb(0) does not compare equal to Color.Empty. So a color with zero
                ' alpha is reset to Empty here, which lets the next check try the name lookup.
                gColor = Color.Empty
            End If
        End If

        ' Color.FromName gives a color with zero alpha for a name it does not know, and the check
        ' below turns that into Empty. A name whose color itself has zero alpha, such as
        ' Transparent, is rejected the same way.
        If gColor = Color.Empty Then
            ' Try to find color by name
            gColor = Color.FromName(sColorName)

            ' Empty color
            If gColor.A = 0 Then
                gColor = Color.Empty
            End If
        End If

        ' Unlike the hex branch, a decimal value is not checked for alpha, so "0" returns a fully
        ' transparent color instead of the default. Conversion errors, such as a number outside
        ' the Integer range, are caught and leave the color empty.
        If gColor = Color.Empty AndAlso IsNumeric(sColorName) Then
            Try
                ' Try to find by ARGB
                Dim gColorArgb As Integer = Convert.ToInt32(sColorName)
                gColor = Color.FromArgb(gColorArgb)
            Catch
            End Try
        End If

        If gColor = Color.Empty Then gColor = colDefaultColor

        Return gColor
    End Function

    ''' <summary>
    ''' Returns the object when it is a Color other than Color.Empty. Nothing, any other type, and
    ''' Color.Empty all give colDefaultColor.
    ''' </summary>
    Private Function GetColorFromObject(ByVal objColorObject As Object, ByVal colDefaultColor As Color) As Color
        Dim gColor As Color = Color.Empty

        If Not objColorObject Is Nothing AndAlso TypeOf objColorObject Is Color Then
            gColor = CType(objColorObject, Color)
        End If

        If gColor = Color.Empty Then
            gColor = colDefaultColor
        End If

        Return gColor
    End Function

    ''' <summary>
    ''' Gives the all-day panel one row per matching appointment plus two spare rows. Each row is as
    ''' tall as the tallest text, at least 20, plus 5 pixels of padding and 1 pixel of spacing. For
    ''' example, 3 items whose tallest text is 14 pixels give (3+2)*(25+1)=130, and no items give
    ''' 52. When the all-day bar is hidden the height is 0.
    ''' </summary>
    Friend Function AllDayAppointmentsBarHeight() As Integer
        If (Not Me.bAllDayVisible) Then
            Return 0
        End If

        Dim gMaxItemHeight As Integer = 0
        Dim gMaxItemCount As Integer = 0

        If Me.ItemCount > 0 And Me.bAllDayVisible Then
            For Each objApp As Appointment In Appointments
                ' An item is counted when it falls on this day and is either a stored all-day item
                ' or one being dragged that started as all-day. This keeps the panel's height
                ' steady while an all-day item is dragged out of it.
                If Me.CheckAppDate(objApp.ItemDate) And ((objApp.ItemIsAllDayApp And Not objApp.IsNewInDayView) Or (objApp.IsDragging And objApp.WasAllDayAppointment)) Then
                    gMaxItemCount += 1

                    ' The title string is measured when the item shows a title, and the item text
                    ' otherwise. The measurement always uses ItemTitleFont.
                    Dim gText As String = CStr(IIf(objApp.ItemTitle, objApp.ItemTitleString, objApp.ItemText))
                    Dim gGraphic As Graphics = Graphics.FromHwnd(Me.Handle)
                    Dim gTextSize As SizeF = gGraphic.MeasureString(gText, Me.ItemTitleFont)
                    gGraphic.Dispose()
                    ' The measured height is a Single; CInt rounds it to the nearest whole pixel
                    ' when it is kept as the new maximum.
                    If gMaxItemHeight < gTextSize.Height Then gMaxItemHeight = CInt(gTextSize.Height)
                End If
            Next
        End If

        If gMaxItemHeight < 20 Then
            gMaxItemHeight = 20
        End If
        gMaxItemHeight += 5

        Return (gMaxItemCount + 2) * (gMaxItemHeight + 1)
    End Function

    ''' <summary>
    ''' Builds one Appointment per row, reading each field from the column index held in the
    ''' matching ItemField property. A field whose index is not below the column count, or whose
    ''' value is DBNull, keeps the appointment's default. Each color first gets the control's
    ''' default color, which is also passed to GetColorFromString as its fallback.
    ''' </summary>
    Private Sub LoadItemsFromDataTable(ByVal dtItems As DataTable)
        For Each objItemRow As DataRow In dtItems.Rows
            Dim objApp As New Appointment(Me)

            objApp.ItemDataSourceRow = objItemRow

            ' Back Color
            objApp.ItemBackColor = Me.AppDefaultBackColor
            If Me.ItemFieldBackColor < dtItems.Columns.Count AndAlso Not IsDBNull(objItemRow(Me.ItemFieldBackColor)) Then
                objApp.ItemBackColor = GetColorFromString(objItemRow(Me.ItemFieldBackColor).ToString, Me.AppDefaultBackColor)
            End If
            ' Back Color2
            objApp.ItemBackColor2 = Me.AppDefaultBackColor2
            If Me.ItemFieldBackColor2 < dtItems.Columns.Count AndAlso Not IsDBNull(objItemRow(Me.ItemFieldBackColor2)) Then
                objApp.ItemBackColor2 = GetColorFromString(objItemRow(Me.ItemFieldBackColor2).ToString, Me.AppDefaultBackColor2)
            End If
            ' Selected Backcolor
            objApp.ItemSelectedBackColor = Me.AppDefaultSelectedBackColor
            ' Selected Backcolor2
            objApp.ItemSelectedBackColor2 = Me.AppDefaultSelectedBackColor2

            ' Category
            If Me.ItemFieldCategory < dtItems.Columns.Count AndAlso Not IsDBNull(objItemRow(Me.ItemFieldCategory)) Then
                objApp.ItemCategory = objItemRow(Me.ItemFieldCategory).ToString
            End If
            ' Class
            If Me.ItemFieldClass < dtItems.Columns.Count AndAlso Not IsDBNull(objItemRow(Me.ItemFieldClass)) Then
                objApp.ItemClass = objItemRow(Me.ItemFieldClass).ToString
            End If

            ' Date
            If Me.ItemFieldDate < dtItems.Columns.Count AndAlso Not IsDBNull(objItemRow(Me.ItemFieldDate)) Then
                objApp.ItemDate = Convert.ToDateTime(objItemRow(Me.ItemFieldDate))
            End If
            ' DTStamp
            If Me.ItemFieldDTStamp < dtItems.Columns.Count AndAlso Not IsDBNull(objItemRow(Me.ItemFieldDTStamp)) Then
                objApp.ItemDTStamp = objItemRow(Me.ItemFieldDTStamp).ToString
            End If
            ' EndTime
            If Me.ItemFieldEndTime < dtItems.Columns.Count AndAlso Not IsDBNull(objItemRow(Me.ItemFieldEndTime)) Then
                ' End and start times are rounded to the TimeSnap grid as they are loaded, so they
                ' line up with the time slots.
                objApp.ItemEndTime = Utils.RoundTimeToTimeSnap(Convert.ToDateTime(objItemRow(Me.ItemFieldEndTime)), Me.TimeSnap)
            End If

            ' Fore Color
            objApp.ItemForeColor = Me.AppDefaultForeColor
            If Me.ItemFieldForeColor < dtItems.Columns.Count AndAlso Not IsDBNull(objItemRow(Me.ItemFieldForeColor)) Then
                objApp.ItemForeColor = GetColorFromString(objItemRow(Me.ItemFieldForeColor).ToString, Me.AppDefaultForeColor)
            End If

            ' Is All Day Appointment ?
            If Me.ItemFieldIsAllDayApp < dtItems.Columns.Count AndAlso Not IsDBNull(objItemRow(Me.ItemFieldIsAllDayApp)) Then
                ' Convert.ToBoolean accepts Boolean values, numbers (any nonzero number counts as
                ' True) and the strings "True" and "False".
                objApp.ItemIsAllDayApp = Convert.ToBoolean(objItemRow(Me.ItemFieldIsAllDayApp))
            End If

            ' Location
            If Me.ItemFieldLocation < dtItems.Columns.Count AndAlso Not IsDBNull(objItemRow(Me.ItemFieldLocation)) Then
                objApp.ItemLocation = objItemRow(Me.ItemFieldLocation).ToString
            End If
            ' Organizer
            If Me.ItemFieldOrganizer < dtItems.Columns.Count AndAlso Not IsDBNull(objItemRow(Me.ItemFieldOrganizer)) Then
                objApp.ItemOrganizer = objItemRow(Me.ItemFieldOrganizer).ToString
            End If
            ' Priority
            If Me.ItemFieldPriority < dtItems.Columns.Count AndAlso Not IsDBNull(objItemRow(Me.ItemFieldPriority)) Then
                objApp.ItemPriority = objItemRow(Me.ItemFieldPriority).ToString
            End If
            ' Sequence
            If Me.ItemFieldSequence < dtItems.Columns.Count AndAlso Not IsDBNull(objItemRow(Me.ItemFieldSequence)) Then
                objApp.ItemSequence = objItemRow(Me.ItemFieldSequence).ToString
            End If
            ' Start Time
            If Me.ItemFieldStartTime < dtItems.Columns.Count AndAlso Not IsDBNull(objItemRow(Me.ItemFieldStartTime)) Then
                objApp.ItemStartTime = Utils.RoundTimeToTimeSnap(Convert.ToDateTime(objItemRow(Me.ItemFieldStartTime)), Me.TimeSnap)
            End If

            ' Tag
            If Me.ItemFieldTag < dtItems.Columns.Count AndAlso Not IsDBNull(objItemRow(Me.ItemFieldTag)) Then
                objApp.ItemTag = objItemRow(Me.ItemFieldTag).ToString
            End If
            ' Text
            If Me.ItemFieldText < dtItems.Columns.Count AndAlso Not IsDBNull(objItemRow(Me.ItemFieldText)) Then
                objApp.ItemText = objItemRow(Me.ItemFieldText).ToString
            End If
            If Me.ItemFieldTitle < dtItems.Columns.Count AndAlso Not IsDBNull(objItemRow(Me.ItemFieldTitle)) Then
                objApp.ItemTitle = Convert.ToBoolean(objItemRow(Me.ItemFieldTitle))
            End If

            ' Title Backcolor
            objApp.ItemTitleBackColor = Me.AppDefaultTitleBackColor
            If Me.ItemFieldTitleBackColor < dtItems.Columns.Count AndAlso Not IsDBNull(objItemRow(Me.ItemFieldTitleBackColor)) Then
                objApp.ItemTitleBackColor = GetColorFromString(objItemRow(Me.ItemFieldTitleBackColor).ToString, Me.AppDefaultTitleBackColor)
            End If
            ' Title Forecolor
            objApp.ItemTitleForeColor = Me.AppDefaultTitleForeColor
            If Me.ItemFieldTitleForeColor < dtItems.Columns.Count AndAlso Not IsDBNull(objItemRow(Me.ItemFieldTitleForeColor)) Then
                objApp.ItemTitleForeColor = GetColorFromString(objItemRow(Me.ItemFieldTitleForeColor).ToString, Me.AppDefaultTitleForeColor)
            End If

            ' Title String
            If Me.ItemFieldTitleString < dtItems.Columns.Count AndAlso Not IsDBNull(objItemRow(Me.ItemFieldTitleString)) Then
                objApp.ItemTitleString = objItemRow(Me.ItemFieldTitleString).ToString
            End If
            ' Icon Path
            If Me.ItemFieldIconPath < dtItems.Columns.Count AndAlso Not IsDBNull(objItemRow(Me.ItemFieldIconPath)) Then
                objApp.ItemTitleIconPath = objItemRow(Me.ItemFieldIconPath).ToString
            End If
            ' Trans
            If Me.ItemFieldTrans < dtItems.Columns.Count AndAlso Not IsDBNull(objItemRow(Me.ItemFieldTrans)) Then
                objApp.ItemTransparent = objItemRow(Me.ItemFieldTrans).ToString
            End If
            ' Border color
            objApp.ItemBorderColor = AppDefaultBorderColor
            If Me.ItemFieldBorderColor < dtItems.Columns.Count AndAlso Not IsDBNull(objItemRow(Me.ItemFieldBorderColor)) Then
                objApp.ItemBorderColor = GetColorFromString(objItemRow(Me.ItemFieldBorderColor).ToString, Me.AppDefaultBorderColor)
            End If
            ' Tooltip
            If Me.ItemFieldToolTip < dtItems.Columns.Count AndAlso Not IsDBNull(objItemRow(Me.ItemFieldToolTip)) Then
                objApp.ItemToolTip = objItemRow(Me.ItemFieldToolTip).ToString
            End If

            ' addToDatasource is False because the row already comes from the table, and setDate
            ' is False so the row's own date is kept.
            Me.AddAppointmentWithCheck(objApp, False, False)
        Next
    End Sub

    ''' <summary>
    ''' Adds an appointment, subject to checks that apply only to timed items; all-day items skip
    ''' the overlap and work-day tests. Each failed check raises its own event and returns without
    ''' adding. After the checks, the date may be replaced, the count limit is applied, and the item
    ''' may be written to the data source.
    ''' </summary>
    Private Sub AddAppointmentWithCheck(ByVal objNewAppointment As Appointment, Optional ByVal addToDatasource As Boolean = True, Optional ByVal setDate As Boolean = True)
        If Not objNewAppointment.ItemIsAllDayApp Then
            ' The overlap test runs only if the list already exists, and it stops at the first
            ' conflicting item it finds.
            If StopAdditemOverlap AndAlso Not Me.arrAppointments Is Nothing Then
                For Each objApp As Appointment In Me.arrAppointments
                    ' An existing item counts as overlapping when either item's start or end
                    ' falls inside the other (Utils.IsOverlappingTimes tests both ways), so an item
                    ' wholly inside another overlaps too. Touching items such as 9:00-10:00 and
                    ' 10:00-11:00 do not overlap. Only the date and the time of day are compared.
                    If objApp.ItemDate.Date = objNewAppointment.ItemDate.Date _
                        And Not objApp.ItemIsAllDayApp _
                        And Utils.IsOverlappingTimes(objApp.ItemStartTime, objApp.ItemEndTime, objNewAppointment.ItemStartTime, objNewAppointment.ItemEndTime) Then
                        RaiseEvent AddItemOverlap(Me, New EventArgs)
                        Exit Sub
                    End If
                Next
            End If

            ' An item is rejected if it starts before the work day, ends after it, or overlaps the
            ' lunch break. For example, with a work day of 8:00-17:00 and lunch at 12:00-13:00:
            ' 7:30-8:30 is rejected, 11:00-12:00 is accepted because it only touches lunch, and
            ' 12:30-13:30 is rejected.
            If StopAdditemWorkDay Then
                If (Me.WorkDayStartDateTime.TimeOfDay > objNewAppointment.ItemStartTime.TimeOfDay _
                    Or Me.WorkDayEndDateTime.TimeOfDay < objNewAppointment.ItemEndTime.TimeOfDay _
                    Or Utils.IsOverlappingTimes(Me.LunchBreakStartDateTime, Me.LunchBreakEndDateTime, objNewAppointment.ItemStartTime, objNewAppointment.ItemEndTime)) Then
                    RaiseEvent AddItemOutsideWorkDay(Me, New EventArgs)
                    Exit Sub
                End If
            End If
        End If

        ' Both flags must be True for the item's date to be replaced by the control's date.
        ' Otherwise the item keeps the date it brought.
        If setDate And CheckDate Then
            objNewAppointment.ItemDate = Me.DayViewDate
        End If


        If arrAppointments Is Nothing Then
            arrAppointments = New List(Of Appointment)
        End If

        ' The count is checked before adding. With MaxAppointments set to 5 and 5 items already in
        ' the list, the next item raises MaxAppointmentsLimit and is not added.
        If arrAppointments.Count < Me.MaxAppointments Then
            Me.Appointments.Add(objNewAppointment)

            ' The success event is raised before the data source is written. Handlers therefore
            ' run while the new row is not yet in the table.
            RaiseEvent AddItemSuceeded(Me, New EventArgs)

            If addToDatasource And Not Me.ItemDataSource Is Nothing Then
                Dim dtItems As DataTable = Me.GetItemsDataTable

                If Not dtItems Is Nothing Then
                    Dim dtItemRow As DataRow = dtItems.NewRow
                    ' The row is attached before LoadToDataRow runs so the values are written into
                    ' it. If writing fails, the row is not added to the table, but the appointment
                    ' stays in the list, and the error is raised through ErrorRaised.
                    objNewAppointment.ItemDataSourceRow = dtItemRow

                    Try
                        objNewAppointment.LoadToDataRow(Me, Nothing)
                        dtItems.Rows.Add(dtItemRow)
                    Catch ex As Exception
                        RaiseErrorEvent(ex)
                    End Try
                End If
            End If
        Else
            RaiseEvent MaxAppointmentsLimit(Me, New EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Resolves the table behind ItemDataSource. A DataTable is used directly. For a DataSet, an
    ''' empty display member picks the first table; otherwise the display member is first tried as a
    ''' table name and then as a numeric index. For example, "2" on a DataSet with two tables gives
    ''' Nothing. Any other source type also gives Nothing.
    ''' </summary>
    Private Function GetItemsDataTable() As DataTable
        Dim objItemsDataTable As DataTable = Nothing

        If TypeOf Me.ItemDataSource Is DataTable Then
            objItemsDataTable = CType(Me.ItemDataSource, DataTable)
        ElseIf TypeOf Me.ItemDataSource Is DataSet Then
            Dim objDataSet As DataSet = CType(Me.ItemDataSource, DataSet)
            If objDataSet.Tables.Count > 0 Then
                If Me.ItemDataSourceDisplayMember <> "" Then
                    ' Because the name is checked first, a table named "1" is chosen over the
                    ' table at index 1.
                    If objDataSet.Tables.Contains(Me.ItemDataSourceDisplayMember) Then
                        objItemsDataTable = objDataSet.Tables(Me.ItemDataSourceDisplayMember)
                    ElseIf IsNumeric(Me.ItemDataSourceDisplayMember) Then
                        Dim gTableIndex As Integer = Convert.ToInt32(Me.ItemDataSourceDisplayMember)
                        If objDataSet.Tables.Count > gTableIndex Then
                            objItemsDataTable = objDataSet.Tables(gTableIndex)
                        End If
                    End If
                Else
                    objItemsDataTable = objDataSet.Tables(0)
                End If
            End If
        End If

        Return objItemsDataTable
    End Function

    ''' <summary>
    ''' Finds the position of an appointment by reference identity (Is), not by equal field values.
    ''' It returns the first match, or -1 when the list is Nothing or does not contain the item.
    ''' </summary>
    Private Function GetAppointmentIndex(ByVal objAppointment As Appointment) As Integer
        Dim gAppIndex As Integer = -1

        If Not Me.arrAppointments Is Nothing Then
            Dim i As Integer = 0
            ' The loop stops as soon as an index is found, so later entries are not visited.
            While i < arrAppointments.Count And gAppIndex = -1
                If arrAppointments.Item(i) Is objAppointment Then
                    gAppIndex = i
                End If
                i += 1
            End While
        End If

        Return gAppIndex
    End Function

#End Region

End Class
