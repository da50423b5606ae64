Option Explicit On 

Imports System


<System.ComponentModel.Designer(GetType(TestControlDesigner)), _
 System.Drawing.ToolboxBitmap(GetType(DayView), "DayView.Net.bmp"), _
 System.ComponentModel.ToolboxItem(True)> _
Partial Public Class DayView
    Inherits System.Windows.Forms.UserControl
    Implements ICloneable


#Region " Windows Form Designer generated code "

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)

        ' Managed children are released only when called from Dispose(), not from the finalizer
        ' path, where other objects may already be gone.
        If disposing Then
            ' Only objects added to components are released here; Timer1 is the one created into
            ' that container in InitializeComponent, so it is stopped and freed with it.
            If Not (components Is Nothing) Then
                ' Disposing the container disposes every component added to it; for the WinForms
                ' timer that also stops it, so no further 30-second Tick can reach a control that
                ' is being torn down.
                components.Dispose()
            End If
        End If
        ' Must run on both paths so the base UserControl releases its window handle and child
        ' controls.
        MyBase.Dispose(disposing)

    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblTitle = New System.Windows.Forms.Label
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar
        Me.panTitle = New System.Windows.Forms.Panel
        Me.pboxTitle = New System.Windows.Forms.PictureBox
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.panScrollBar = New System.Windows.Forms.Panel
        Me.DayViewPanel1 = New DayViewPanel
        Me.DayViewPanel2 = New DayViewPanel2
        Me.panTitle.SuspendLayout()
        CType(Me.pboxTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panScrollBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(450, 32)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTitle.AllowDrop = True
        '
        'VScrollBar1
        '
        Me.VScrollBar1.LargeChange = 1
        Me.VScrollBar1.Location = New System.Drawing.Point(0, 0)
        Me.VScrollBar1.Maximum = 30
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(17, 204)
        Me.VScrollBar1.TabIndex = 2
        Me.VScrollBar1.AllowDrop = True
        '
        'panTitle
        '
        Me.panTitle.Controls.Add(Me.pboxTitle)
        Me.panTitle.Controls.Add(Me.lblTitle)
        Me.panTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.panTitle.Location = New System.Drawing.Point(0, 0)
        Me.panTitle.Name = "panTitle"
        Me.panTitle.Size = New System.Drawing.Size(450, 32)
        Me.panTitle.TabIndex = 4
        Me.panTitle.AllowDrop = True
        '
        'pboxTitle
        '
        Me.pboxTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pboxTitle.Location = New System.Drawing.Point(0, 0)
        Me.pboxTitle.Name = "pboxTitle"
        Me.pboxTitle.Size = New System.Drawing.Size(450, 32)
        Me.pboxTitle.TabIndex = 0
        Me.pboxTitle.TabStop = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 30000
        '
        'panScrollBar
        '
        Me.panScrollBar.Controls.Add(Me.VScrollBar1)
        Me.panScrollBar.Dock = System.Windows.Forms.DockStyle.Right
        Me.panScrollBar.Location = New System.Drawing.Point(424, 78)
        Me.panScrollBar.Name = "panScrollBar"
        Me.panScrollBar.Size = New System.Drawing.Size(26, 422)
        Me.panScrollBar.TabIndex = 6
        Me.panScrollBar.AllowDrop = True
        '
        'DayViewPanel1
        '
        Me.DayViewPanel1.AllowDrop = True
        Me.DayViewPanel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.DayViewPanel1.Location = New System.Drawing.Point(3, 78)
        Me.DayViewPanel1.Name = "DayViewPanel1"
        Me.DayViewPanel1.Size = New System.Drawing.Size(421, 422)
        Me.DayViewPanel1.TabIndex = 3
        '
        'DayViewPanel2
        '
        Me.DayViewPanel2.AllowDrop = True
        Me.DayViewPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.DayViewPanel2.Location = New System.Drawing.Point(0, 32)
        Me.DayViewPanel2.Name = "DayViewPanel2"
        Me.DayViewPanel2.Size = New System.Drawing.Size(450, 46)
        Me.DayViewPanel2.TabIndex = 5
        '
        'DayView
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DayViewPanel1)
        Me.Controls.Add(Me.panScrollBar)
        Me.Controls.Add(Me.DayViewPanel2)
        Me.Controls.Add(Me.panTitle)
        Me.Name = "DayView"
        Me.Size = New System.Drawing.Size(450, 500)
        Me.panTitle.ResumeLayout(False)
        CType(Me.pboxTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panScrollBar.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

    ''' <summary>
    ''' Assigns every default before InitializeComponent runs, in groups (sizes and fonts, general,
    ''' control, appointments, time bar, title, field mapping, theme presets). It then builds the
    ''' child controls and finally gives both panels a reference back to this control. An assignment
    ''' moved below InitializeComponent would still hold its language default while the panels are
    ''' first sized. Fields not assigned here, such as bAutosize, bHourAutoSize or the bStop* flags,
    ''' keep those defaults.
    ''' </summary>
    Public Sub New()
        ' Runs the UserControl constructor first, so the base control exists before any child
        ' control is added to it.
        MyBase.New()

        ' Read while InitializeComponent sizes the panels: resizing DayViewPanel2 recomputes the
        ' scroll range from the hour height and the marker tick, and paints the time bar.
        iHourHeight = 40
        ' Quarter-hour marker ticks by default; the single theme preset in arrMarkersTick uses
        ' half hours instead.
        tssMarkersTick = TimeSnapSize.ap15Minutes
        dvtsTimeFormat = dvTimeSystem.Hour24
        arrHourCaption = New List(Of String)
        ' Builds exactly 24 captions, so the list index equals the hour, 0 through 23.
        For iHour As Integer = 0 To 23
            ' The "00" format pads to two digits: hour 0 gives "00", hour 9 gives "09" and hour 23
            ' gives "23".
            arrHourCaption.Add(iHour.ToString("00"))
        Next
        ' The hour font is larger than the 8.25-point minute font; the preset in
        ' arrTimeBarHourFont raises it further, to 14.25 points.
        fntTimeBarHourFont = New Font("Microsoft Sans Serif", 12.0!)
        fntTimeBarMinuteFont = New Font("Microsoft Sans Serif", 8.25!)
        ' Item text and item title use the same 8.25-point size and differ only in weight, with
        ' bold for the title.
        fntItemFont = New Font("Microsoft Sans Serif", 8.25!)
        fntItemTitleFont = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)
        fntTitleBarFont = New Font("Microsoft Sans Serif", 9.75!)

        ' General
        dDayViewDate = Date.Today
        sDayViewTitle = ""
        ' The visible range 0 to 23 covers the whole day. Both ends are stored as Short, so any
        ' value assigned later must fit that type.
        iVisibleHoursMin = 0
        iVisibleHoursMax = 23
        bCheckDate = True
        iMaxAppointments = 100
        ' -1 lies below every zero-based list index, so no item starts selected.
        iSelectItem = -1
        ' The snap step starts equal to the 15-minute marker tick set above.
        tssTimeSnap = TimeSnapSize.ap15Minutes
        bAllowItemDrag = True
        bAllowItemStretch = True
        bIsNeedToSnapWhileDragging = True
        bIconsVisible = True
        bToolTipEnabled = True
        bIsTitleNotRefreshed = True

        ' Control
        colBackColor = Color.White
        bAllDayVisible = True
        colAllDayAppointmentBackColor = Color.Gainsboro
        dvbsAllDayBorderStyle = dvTitleBorderStyle.FixedSingle
        colAllDayBorderColor = Color.Gray
        dvbsBorderStyle = dvTitleBorderStyle.FixedSingle
        colBorderDefaultColor = Color.Gray
        colBorderTodayColor = Color.Orange
        bHighlightVisible = True
        colHighlightColor = Color.LightSteelBlue
        bScrollBarVisible = True
        bWorkDayVisible = True
        colWorkDayColor = Color.LightYellow
        ' The date part is fixed at Date.MinValue, so these values carry only a time of day:
        ' AddHours(8) gives 08:00 and AddHours(17) gives 17:00, nine hours apart.
        dWorkDayStartTime = Date.MinValue.AddHours(8)
        dWorkDayEndTime = Date.MinValue.AddHours(17)
        bLunchBreakVisible = True
        colLunchBreakColor = Color.PapayaWhip
        ' Lunch runs from 12:00 to 13:00 on the same Date.MinValue base, inside the 08:00 to 17:00
        ' work day, so comparing any two of these four values compares times alone.
        dLunchBreakStartTime = Date.MinValue.AddHours(12)
        dLunchBreakEndTime = Date.MinValue.AddHours(13)
        bWeekendDayVisible = True
        colWeekendDayColor = Color.WhiteSmoke
        ' Ordinary ticks get the lighter Gainsboro and ticks on the hour the darker Silver; the
        ' preset keeps the same split with arrMarkersTickColor and arrMarkersHourTickColor.
        bMarkersVisible = True
        colMarkersColor = Color.Gainsboro
        colMarkersForHourColor = Color.Silver

        ' Appointments
        colAppDefaultBackColor = Color.White
        colAppDefaultBackColor2 = Color.LightSteelBlue
        colAppDefaultForeColor = Color.Black
        colAppDefaultTitleBackColor = Color.LightSteelBlue
        colAppDefaultTitleForeColor = Color.Black
        colAppDefaultDraggingBackColor = Color.LightGray
        colAppDefaultSelectedBackColor = Color.LightBlue
        colAppDefaultSelectedBackColor2 = Color.SteelBlue
        colAppAllDayBackColor = Color.LightGoldenrodYellow
        colAppAllDayBackColor2 = Color.Khaki
        colAppAllDayForeColor = Color.Black
        colAppDefaultBorderColor = Color.Gray
        ' A selected item gets a Black border instead of the default Gray; the preset in
        ' arrAppSelectedBorderColor keeps Black.
        colAppSelectedBorderColor = Color.Black
        colShadowColor = Color.Gray

        ' Time bar
        bTimeBarVisible = True
        ' Matches the 50 stored in arrTimeBarWidth, so switching to the preset leaves the time bar
        ' width unchanged.
        iTimeBarWidth = 50
        colTimeBarBackColor = Color.WhiteSmoke
        colTimeBarHourColor = Color.Black
        colTimeBar0030Color = Color.Gray
        bTimeBar00LinesVisible = True
        bTimeBar30LinesVisible = True
        ' bTimeBar00sVisible is not assigned here, so it starts False while the :30 flag starts
        ' True.
        bTimeBar30sVisible = True
        dvbsTimeBarBorderStyle = dvTitleBorderStyle.FixedSingle
        colTimeBarBorderColor = Color.Gray

        ' Title
        bTitleVisible = True
        dvtbsTitleBorderStyle = dvTitleBorderStyle.FixedSingle
        dvtaTitleAppearance = dvTitleAppearance.Flat
        colTitleBarForeColor = Color.Black
        ' The title has a default pair and a separate today pair, alongside the Gray default and
        ' Orange today border colors above.
        colTitleDefaultColor1 = Color.Gainsboro
        colTitleDefaultColor2 = Color.Silver
        colTitleTodayColor1 = Color.Moccasin
        colTitleTodayColor2 = Color.Orange

        ' Every data field starts unmapped.
        iItemFieldBackColor = 9999
        iItemFieldBackColor2 = 9999
        iItemFieldSelectedBackColor = 9999
        iItemFieldSelectedBackColor2 = 9999
        iItemFieldCategory = 9999
        iItemFieldClass = 9999
        iItemFieldDate = 9999
        iItemFieldDTStamp = 9999
        iItemFieldEndTime = 9999
        iItemFieldForeColor = 9999
        iItemFieldIconPath = 9999
        iItemFieldIsAllDayApp = 9999
        iItemFieldLocation = 9999
        iItemFieldOrganizer = 9999
        iItemFieldPriority = 9999
        iItemFieldSequence = 9999
        iItemFieldStartTime = 9999
        iItemFieldTag = 9999
        iItemFieldText = 9999
        iItemFieldTitle = 9999
        iItemFieldTitleBackColor = 9999
        iItemFieldTitleForeColor = 9999
        iItemFieldTitleString = 9999
        iItemFieldTrans = 9999
        iItemFieldUID = 9999
        ' These two mapping fields are declared apart from the rest, near the end of the field
        ' list, yet they must be reset here as well. A new iItemField* field that is declared but
        ' left out of this block would start at 0 instead of 9999 and so would not count as
        ' unmapped.
        iItemFieldBorderColor = 9999
        iItemFieldToolTip = 9999

        ' Theme presets, one entry per dvTheme above None: index 0 is Outlook2007.
        arrAllDayAppointmentBackColor = New Color() {Color.FromArgb(193, 210, 238)}
        arrAllDayBorderColor = New Color() {Color.FromArgb(141, 174, 217)}
        arrAllDayBorderStyle = New dvTitleBorderStyle() {dvTitleBorderStyle.FixedSingle}
        arrAllDayVisible = New Boolean() {True}
        ' arrBackColor and arrWeekendDayColor hold the same value, (230, 237, 247), so in this
        ' preset weekend shading matches the background.
        arrBackColor = New Color() {Color.FromArgb(230, 237, 247)}
        arrBorderDefaultColor = New Color() {Color.FromArgb(141, 174, 217)}
        arrBorderStyle = New dvTitleBorderStyle() {dvTitleBorderStyle.FixedSingle}
        arrBorderTodayColor = New Color() {Color.FromArgb(235, 137, 0)}
        arrDayViewTitle = New String() {""}
        arrHighlightColor = New Color() {Color.FromArgb(181, 204, 237)}
        arrLunchBreakColor = New Color() {Color.FromArgb(242, 246, 252)}
        arrMarkersHourTickColor = New Color() {Color.FromArgb(165, 191, 225)}
        arrMarkersTickColor = New Color() {Color.FromArgb(213, 225, 241)}
        arrMarkersVisible = New Boolean() {True}
        ' The preset uses half-hour ticks, against the 15-minute default set above.
        arrMarkersTick = New TimeSnapSize() {TimeSnapSize.ap30Minutes}
        arrWeekendDayColor = New Color() {Color.FromArgb(230, 237, 247)}
        arrWeekendDayVisible = New Boolean() {True}
        ' The preset inverts the default scheme: work hours are White on a tinted background,
        ' whereas the defaults put LightYellow work hours on a White background.
        arrWorkDayColor = New Color() {Color.White}
        arrWorkDayVisible = New Boolean() {True}

        arrAppDefaultAllDayBackColor = New Color() {Color.White}
        arrAppDefaultAllDayBackColor2 = New Color() {Color.FromArgb(210, 224, 245)}
        arrAppDefaultAllDayForeColor = New Color() {Color.Black}
        arrAppDefaultBackColor = New Color() {Color.White}
        arrAppDefaultBackColor2 = New Color() {Color.FromArgb(197, 215, 241)}
        arrAppDefaultBorderColor = New Color() {Color.FromArgb(93, 140, 201)}
        arrAppDefaultForeColor = New Color() {Color.Black}
        arrAppDefaultTitleForeColor = New Color() {Color.FromArgb(21, 66, 139)}
        arrAppSelectedBorderColor = New Color() {Color.Black}
        arrShadowColor = New Color() {Color.FromArgb(120, 140, 170)}
        arrAppDefaultDraggingBackColor = New Color() {Color.FromArgb(230, 237, 247)}
        arrAppDefaultSelectedBackColor = New Color() {Color.FromArgb(255, 231, 162)}
        arrAppDefaultSelectedBackColor2 = New Color() {Color.FromArgb(255, 200, 100)}

        arrTitleBarForeColor = New Color() {Color.FromArgb(21, 66, 139)}
        arrTitleBorderStyle = New dvTitleBorderStyle() {dvTitleBorderStyle.FixedSingle}
        arrTitleVisible = New Boolean() {True}
        ' The preset title font is bold at 11.25 points, larger than the regular 9.75-point
        ' default.
        arrTitleBarFont = New Font() {New Font("Microsoft Sans Serif", 11.25!, FontStyle.Bold)}
        arrTitleDefaultColor1 = New Color() {Color.FromArgb(227, 239, 255)}
        arrTitleDefaultColor2 = New Color() {Color.FromArgb(175, 210, 255)}
        arrTitleTodayColor1 = New Color() {Color.FromArgb(255, 237, 180)}
        ' arrTitleTodayColor2 and arrAppDefaultSelectedBackColor2 hold the same value, (255, 200,
        ' 100), so in the preset today's title and a selected item share their second color.
        arrTitleTodayColor2 = New Color() {Color.FromArgb(255, 200, 100)}
        arrTitleAppearance = New dvTitleAppearance() {dvTitleAppearance.Flat}
        ' No default counterpart is assigned in New, so colTitleBarBackColor starts as
        ' Color.Empty.
        arrTitleBarBackColor = New Color() {Color.FromArgb(227, 239, 255)}

        arrTimeBar0030Color = New Color() {Color.FromArgb(101, 147, 207)}
        arrTimeBar00LinesVisible = New Boolean() {True}
        ' Both minute-label flags are False in the preset, whereas the defaults above show the :30
        ' labels.
        arrTimeBar00sVisible = New Boolean() {False}
        arrTimeBar30LinesVisible = New Boolean() {True}
        arrTimeBar30sVisible = New Boolean() {False}
        arrTimeBarBackColor = New Color() {Color.FromArgb(227, 239, 255)}
        arrTimeBarHourColor = New Color() {Color.FromArgb(101, 147, 207)}
        ' The preset carries no time bar image, so its single entry is Nothing.
        arrTimeBarImage = New Image() {Nothing}
        arrTimeBarImageStretch = New Boolean() {False}
        arrTimeBarVisible = New Boolean() {True}
        arrTimeBarWidth = New Integer() {50}
        arrTimeBarMinuteFont = New Font() {New Font("Microsoft Sans Serif", 8.25!)}
        arrTimeBarHourFont = New Font() {New Font("Microsoft Sans Serif", 14.25!)}
        arrTimeBarBorderStyle = New dvTitleBorderStyle() {dvTitleBorderStyle.FixedSingle}
        ' arrTimeBarBorderColor, arrAllDayBorderColor and arrBorderDefaultColor all hold (141,
        ' 174, 217), so the preset uses one border color across the time bar, all-day area and day
        ' area.
        arrTimeBarBorderColor = New Color() {Color.FromArgb(141, 174, 217)}

        InitializeComponent()

        ' The panels exist only after InitializeComponent has created them, so these
        ' back-references cannot be set any earlier.
        DayViewPanel1.objDayView = Me
        DayViewPanel2.objDayView = Me
    End Sub

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these fields; assigning a new instance to one moves
    ''' the handlers to it.
    ''' </summary>
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    ''' <summary>
    ''' InitializeComponent gives it Maximum 30 and LargeChange 1. With LargeChange 1, the highest
    ''' Value a user can reach by scrolling is Maximum - LargeChange + 1 = 30.
    ''' </summary>
    Friend WithEvents VScrollBar1 As System.Windows.Forms.VScrollBar
    ''' <summary>
    ''' Docked Right at 421 wide beside the 26-wide scroll-bar panel, which fills the 450-wide
    ''' control (421 + 26 = 447 plus the 3-pixel left offset).
    ''' </summary>
    Friend WithEvents DayViewPanel1 As DayViewPanel
    ''' <summary>
    ''' Docked to the top and 32 high. pboxTitle, added first, sits in front of lblTitle in z-order,
    ''' while both fill the same 450 by 32 area.
    ''' </summary>
    Friend WithEvents panTitle As System.Windows.Forms.Panel
    Friend WithEvents pboxTitle As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Docking is laid out starting from the last control added. panTitle takes the top 32, this
    ''' panel the next 46 (y 32 to 78), panScrollBar the right 26, and DayViewPanel1 the
    ''' right-docked space left from y 78. Changing the order of the Controls.Add calls therefore
    ''' changes the layout.
    ''' </summary>
    Friend WithEvents DayViewPanel2 As DayViewPanel2
    ''' <summary>
    ''' Created with an Interval of 30000 ms, that is every 30 seconds, and not enabled in
    ''' InitializeComponent.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    ''' <summary>
    ''' 26 wide, while the scroll bar inside it is 17 wide and placed at its top-left corner.
    ''' </summary>
    Friend WithEvents panScrollBar As System.Windows.Forms.Panel

    Private Const sProductID As String = "-//Valrozo//DayView.Net Component"
    Private Const sInvalidLicense As String = "You have entered an invalid licence code"

    ''' <summary>
    ''' Until set, Boolean fields start False, Integer 0, DateTime DateTime.MinValue and Color
    ''' Color.Empty.
    ''' </summary>
    Private bAllowDrag As Boolean
    Private bAllowDrop As Boolean
    Private bAllowItemDrag As Boolean
    Private bAllowItemStretch As Boolean
    Private colAppDefaultBackColor As System.Drawing.Color
    Private colAppDefaultBackColor2 As System.Drawing.Color
    Private colAppDefaultForeColor As System.Drawing.Color
    Private colAppDefaultTitleBackColor As System.Drawing.Color
    Private colAppDefaultTitleForeColor As System.Drawing.Color
    Private colAppDefaultDraggingBackColor As System.Drawing.Color
    Private colAppAllDayBackColor As System.Drawing.Color
    Private colAppAllDayBackColor2 As System.Drawing.Color
    Private colAppDefaultSelectedBackColor As System.Drawing.Color
    Private colAppDefaultSelectedBackColor2 As System.Drawing.Color
    Private colAppAllDayForeColor As System.Drawing.Color
    ''' <summary>
    ''' Four separate theme fields exist, for appointments, the control, the time bar and the title,
    ''' so each area can be themed on its own.
    ''' </summary>
    Private dvtAppTheme As dvTheme
    ''' <summary>
    ''' bAutosize and bHourAutoSize are not set in New, so both start False.
    ''' </summary>
    Private bAutosize As Boolean
    Private colBackColor As System.Drawing.Color
    Private colAllDayAppointmentBackColor As System.Drawing.Color
    Private dvtControlTheme As dvTheme
    Private bCheckDate As Boolean
    ''' <summary>
    ''' Set in New to Date.Today, the current date with its time at midnight.
    ''' </summary>
    Private dDayViewDate As DateTime
    Private sDayViewTitle As String
    Private bHighlightVisible As Boolean
    Private colHighlightColor As System.Drawing.Color
    Private bHourAutoSize As Boolean
    ''' <summary>
    ''' The 24 hour captions, filled in New.
    ''' </summary>
    Private arrHourCaption As List(Of String)
    ''' <summary>
    ''' At the default of 40 per hour, the 24 hours take 24 × 40 = 960 in height.
    ''' </summary>
    Private iHourHeight As Integer
    Private bIconsVisible As Boolean
    ''' <summary>
    ''' The drag and stretch flags are not set in New, so all three start False.
    ''' </summary>
    Private bIsDragging As Boolean
    Private bIsStretchingBottom As Boolean
    Private bIsStretchingTop As Boolean
    Private bItemDataEnabled As Boolean
    ''' <summary>
    ''' Typed as Object, so it is bound late and any type can be assigned to it.
    ''' </summary>
    Private dsItemDataSource As Object
    ''' <summary>
    ''' DataAdapter is the common base class, so an adapter from any data provider fits this field.
    ''' </summary>
    Private daItemDataSourceAdapter As System.Data.Common.DataAdapter
    Private sItemDataSourceDisplayMember As String
    ''' <summary>
    ''' Every iItemField* index starts at 9999, which marks the field as unmapped.
    ''' </summary>
    Private iItemFieldBackColor As Integer
    Private iItemFieldBackColor2 As Integer
    Private iItemFieldSelectedBackColor As Integer
    Private iItemFieldSelectedBackColor2 As Integer
    Private iItemFieldCategory As Integer
    Private iItemFieldClass As Integer
    Private iItemFieldDate As Integer
    Private iItemFieldDTStamp As Integer
    Private iItemFieldEndTime As Integer
    Private iItemFieldForeColor As Integer
    Private iItemFieldIconPath As Integer
    Private iItemFieldIsAllDayApp As Integer
    Private iItemFieldLocation As Integer
    Private iItemFieldOrganizer As Integer
    Private iItemFieldPriority As Integer
    Private iItemFieldSequence As Integer
    Private iItemFieldStartTime As Integer
    Private iItemFieldTag As Integer
    Private iItemFieldText As Integer
    Private iItemFieldTitle As Integer
    Private iItemFieldTitleBackColor As Integer
    Private iItemFieldTitleForeColor As Integer
    Private iItemFieldTitleString As Integer
    Private iItemFieldTrans As Integer
    Private iItemFieldUID As Integer
    ''' <summary>
    ''' Fonts and images held in these fields are not in the components container, so the Dispose
    ''' above does not release them.
    ''' </summary>
    Private fntItemFont As System.Drawing.Font
    Private ilItemIconImageList As System.Windows.Forms.ImageList
    Private fntItemTitleFont As System.Drawing.Font
    Private sLicenceCode As String
    Private sLicenceName As String
    Private colLunchBreakColor As System.Drawing.Color
    Private dLunchBreakEndTime As DateTime
    Private dLunchBreakStartTime As DateTime
    Private bLunchBreakVisible As Boolean
    Private colMarkersColor As System.Drawing.Color
    Private colMarkersForHourColor As System.Drawing.Color
    Private tssMarkersTick As TimeSnapSize
    Private bMarkersVisible As Boolean
    Private iMaxAppointments As Integer
    Private apScrollBarAppearance As dvScrollAppearance
    ''' <summary>
    ''' Neither is set in New, so both selection times start at DateTime.MinValue.
    ''' </summary>
    Private dSelectionEndTime As DateTime
    Private dSelectionStartTime As DateTime
    Private iSelectItem As Integer
    ''' <summary>
    ''' None of the six bStop* flags is set in New, so all of them start False.
    ''' </summary>
    Private bStopAdditemOverlap As Boolean
    Private bStopAdditemWorkDay As Boolean
    Private bStopDragStretchOverlap As Boolean
    Private bStopDragStretchWorkDay As Boolean
    Private bStopItemOverlap As Boolean
    Private bStopItemWorkDay As Boolean
    Private colTimeBar0030Color As System.Drawing.Color
    Private bTimeBar00LinesVisible As Boolean
    Private bTimeBar00sVisible As Boolean
    Private bTimeBar30LinesVisible As Boolean
    Private bTimeBar30sVisible As Boolean
    Private colTimeBarBackColor As System.Drawing.Color
    Private colTimeBarHourColor As System.Drawing.Color
    Private imgTimeBarImage As System.Drawing.Image
    Private bTimeBarImageStretch As Boolean
    Private bTimeBarVisible As Boolean
    Private iTimeBarWidth As Integer
    Private fntTimeBarMinuteFont As System.Drawing.Font
    Private fntTimeBarHourFont As System.Drawing.Font
    Private tssTimeSnap As TimeSnapSize
    Private dvtTimebarTheme As dvTheme
    Private dvtaTitleAppearance As dvTitleAppearance
    Private colTitleBarBackColor As System.Drawing.Color
    Private colTitleBarForeColor As System.Drawing.Color
    Private dvtbsTitleBorderStyle As dvTitleBorderStyle
    Private bTitleVisible As Boolean
    Private dvtTitleTheme As dvTheme
    Private fntTitleBarFont As System.Drawing.Font
    Private colWorkDayColor As System.Drawing.Color
    Private dWorkDayEndTime As DateTime
    Private dWorkDayStartTime As DateTime
    Private bWorkDayVisible As Boolean
    Private colWeekendDayColor As System.Drawing.Color
    Private bWeekendDayVisible As Boolean
    Private dvtsTimeFormat As dvTimeSystem
    ''' <summary>
    ''' Both bounds are Short, which holds 0 and 23 from New with room to spare.
    ''' </summary>
    Private iVisibleHoursMin As Short
    Private iVisibleHoursMax As Short
    Private colShadowColor As System.Drawing.Color
    Private colTitleDefaultColor1 As System.Drawing.Color
    Private colTitleDefaultColor2 As System.Drawing.Color
    Private colTitleTodayColor1 As System.Drawing.Color
    Private colTitleTodayColor2 As System.Drawing.Color
    Private dvbsBorderStyle As dvTitleBorderStyle
    Private colBorderDefaultColor As System.Drawing.Color
    Private colBorderTodayColor As System.Drawing.Color
    Private dvbsAllDayBorderStyle As dvTitleBorderStyle
    Private colAllDayBorderColor As System.Drawing.Color
    Private dvbsTimeBarBorderStyle As dvTitleBorderStyle
    Private colTimeBarBorderColor As System.Drawing.Color
    Private bScrollBarVisible As Boolean
    Private iScrollValue As Integer
    Private bIsUseSelectedColors As Boolean
    Private colAppSelectedBorderColor As System.Drawing.Color
    Private colAppDefaultBorderColor As System.Drawing.Color
    Private iItemFieldBorderColor As Integer
    Private bAllDayVisible As Boolean
    Private bToolTipEnabled As Boolean
    Private iItemFieldToolTip As Integer
    ''' <summary>
    ''' Nothing until a list is created.
    ''' </summary>
    Private arrAppointments As List(Of Appointment)
    Private SCode As String
    Private NCode As String
    Private SoftwareKey As String
    ''' <summary>
    ''' False until set, as with every Boolean field here.
    ''' </summary>
    Private pRegistered As Boolean
    Private bIsTitleNotRefreshed As Boolean
    Private bIsLoading As Boolean
    Private bIsNeedToSnapWhileDragging As Boolean
    Private objLastAppointmentDraggedIn As Appointment
    Private bIsMouseLeftControl As Boolean
    Private bIsAllDayHeightChangedBlocked As Boolean
    ''' <summary>
    ''' The theme presets, filled in New: each arr* field holds one entry per dvTheme above None, read
    ''' at index theme - 1.
    ''' </summary>
    Private arrAppDefaultAllDayBackColor As System.Drawing.Color()
    Private arrAppDefaultAllDayBackColor2 As System.Drawing.Color()
    Private arrAppDefaultAllDayForeColor As System.Drawing.Color()
    Private arrAppDefaultBackColor As System.Drawing.Color()
    Private arrAppDefaultBackColor2 As System.Drawing.Color()
    Private arrAppDefaultForeColor As System.Drawing.Color()
    Private arrAppDefaultTitleForeColor As System.Drawing.Color()
    Private arrAppDefaultBorderColor As System.Drawing.Color()
    Private arrAppSelectedBorderColor As System.Drawing.Color()
    Private arrShadowColor As System.Drawing.Color()
    Private arrAppDefaultDraggingBackColor As System.Drawing.Color()
    Private arrAppDefaultSelectedBackColor As System.Drawing.Color()
    Private arrAppDefaultSelectedBackColor2 As System.Drawing.Color()
    ''' <summary>
    ''' The control, time bar and title preset arrays below follow the same one-entry layout as the
    ''' appointment arrays above.
    ''' </summary>
    Private arrAllDayAppointmentBackColor As System.Drawing.Color()
    Private arrAllDayBorderColor As System.Drawing.Color()
    Private arrAllDayBorderStyle As dvTitleBorderStyle()
    Private arrAllDayVisible As Boolean()
    Private arrBackColor As System.Drawing.Color()
    Private arrBorderDefaultColor As System.Drawing.Color()
    Private arrBorderStyle As dvTitleBorderStyle()
    Private arrBorderTodayColor As System.Drawing.Color()
    Private arrDayViewTitle As String()
    Private arrHighlightColor As System.Drawing.Color()
    Private arrLunchBreakColor As System.Drawing.Color()
    Private arrMarkersTickColor As System.Drawing.Color()
    Private arrMarkersHourTickColor As System.Drawing.Color()
    Private arrMarkersTick As TimeSnapSize()
    Private arrMarkersVisible As Boolean()
    Private arrWeekendDayColor As System.Drawing.Color()
    Private arrWeekendDayVisible As Boolean()
    Private arrWorkDayColor As System.Drawing.Color()
    Private arrWorkDayVisible As Boolean()
    Private arrTimeBar0030Color As System.Drawing.Color()
    Private arrTimeBar00LinesVisible As Boolean()
    Private arrTimeBar00sVisible As Boolean()
    Private arrTimeBar30LinesVisible As Boolean()
    Private arrTimeBar30sVisible As Boolean()
    Private arrTimeBarBackColor As System.Drawing.Color()
    Private arrTimeBarBorderColor As System.Drawing.Color()
    Private arrTimeBarBorderStyle As dvTitleBorderStyle()
    Private arrTimeBarHourColor As System.Drawing.Color()
    Private arrTimeBarHourFont As System.Drawing.Font()
    Private arrTimeBarImage As System.Drawing.Image()
    Private arrTimeBarImageStretch As Boolean()
    Private arrTimeBarMinuteFont As System.Drawing.Font()
    Private arrTimeBarWidth As Integer()
    Private arrTimeBarVisible As Boolean()
    Private arrTitleBorderStyle As dvTitleBorderStyle()
    Private arrTitleDefaultColor1 As System.Drawing.Color()
    Private arrTitleDefaultColor2 As System.Drawing.Color()
    Private arrTitleBarFont As System.Drawing.Font()
    Private arrTitleBarForeColor As System.Drawing.Color()
    Private arrTitleTodayColor1 As System.Drawing.Color()
    Private arrTitleTodayColor2 As System.Drawing.Color()
    Private arrTitleVisible As Boolean()
    Private arrTitleAppearance As dvTitleAppearance()
    Private arrTitleBarBackColor As System.Drawing.Color()

    ''' <summary>
    ''' The delegate type fixes the handler signature, so changing it, or renaming the event, breaks
    ''' every subscriber.
    ''' </summary>
    Public Event AddItemOutsideWorkDay As AddItemOutsideWorkDayEventHandler
    Public Event AddItemOverlap As AddItemOverlapEventHandler
    Public Event AddItemSuceeded As AddItemSuceededEventHandler
    ''' <summary>
    ''' Shadows the inherited Click, so a subscriber that holds the control as Control gets the base
    ''' Click, not this one.
    ''' </summary>
    Public Shadows Event Click As ClickEventHandler
    Public Event DragOutsideWorkDay As DragOutsideWorkDayEventHandler
    Public Event DragOverlap As DragOverlapEventHandler
    Public Event EndTimeNow As EndTimeNowEventHandler
    Public Event ItemChanged As ItemChangedEventHandler
    Public Event ItemClick As ItemClickEventHandler
    Public Event ItemDoubleClick As ItemDoubleClickEventHandler
    Public Event ItemEndTimeOutsideWorkDay As ItemEndTimeOutsideWorkDayEventHandler
    Public Event ItemEndTimeOverlap As ItemEndTimeOverlapEventHandler
    Public Event ItemIconClick As ItemIconClickEventHandler
    Public Event ItemMouseDown As ItemMouseDownEventHandler
    Public Event ItemMouseMove As ItemMouseMoveEventHandler
    Public Event ItemMouseUp As ItemMouseUpEventHandler
    Public Event ItemStartTimeOutsideWorkDay As ItemStartTimeOutsideWorkDayEventHandler
    Public Event ItemStartTimeOverlap As ItemStartTimeOverlapEventHandler
    Public Event ItemTitleClick As ItemTitleClickEventHandler
    Public Event MaxAppointmentsLimit As MaxAppointmentsLimitEventHandler
    Public Event MouseDownTime As MouseDownTimeEventHandler
    Public Event MouseMoveTime As MouseMoveTimeEventHandler
    Public Event MouseUpTime As MouseUpTimeEventHandler
    Public Event ScrollValueChanged As ScrollValueChangedEventHandler
    Public Event StartTimeNow As StartTimeNowEventHandler
    Public Event StretchOutsideWorkDay As StretchOutsideWorkDayEventHandler
    Public Event StretchOverlap As StretchOverlapEventHandler
    Public Event ErrorRaised As ErrorRaisedEventHandler
    Public Event HighlightSelected As HighlightSelectedEventHandler
    ''' <summary>
    ''' The drag events are shadowed in the same way; InitializeComponent sets AllowDrop on the
    ''' control and its child panels, scroll bar and label, so drags over any of them can reach
    ''' these handlers.
    ''' </summary>
    Public Shadows Event DragDrop As DragDropEventHandler
    Public Shadows Event DragEnter As DragEnterEventHandler
    Public Shadows Event DragLeave As DragLeaveEventHandler
    Public Shadows Event DragOver As DragOverEventHandler
    Public Shadows Event HelpRequested As HelpRequestedEventHandler
    ''' <summary>
    ''' Inside this class, RaiseEvent MouseDown refers to this shadowing event, so raising it here
    ''' does not raise the inherited Control.MouseDown. The base OnMouseDown still raises that
    ''' inherited event for subscribers that hold the control as Control.
    ''' </summary>
    Public Shadows Event MouseDown As MouseDownEventHandler
    Public Shadows Event MouseEnter As MouseEnterEventHandler
    Public Shadows Event MouseLeave As MouseLeaveEventHandler
    Public Shadows Event MouseHover As MouseHoverEventHandler
    Public Shadows Event MouseMove As MouseMoveEventHandler
    Public Shadows Event MouseUp As MouseUpEventHandler
    ''' <summary>
    ''' Shadowed like the other mouse events: a handler attached through a variable typed DayView
    ''' binds to this event, and one attached through Control binds to the inherited one.
    ''' </summary>
    Public Shadows Event MouseWheel As MouseWheelEventHandler
    ''' <summary>
    ''' Declared without Shadows because UserControl has no event of this name.
    ''' </summary>
    Public Event AllDayHeightChanged As AllDayHeightChangedEventHandler

End Class
