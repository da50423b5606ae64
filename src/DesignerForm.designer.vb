<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DesignerForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("General")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Appearance")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Title settings")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Timebar settings")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Markers")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Workday settings")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Weekend settings")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Lunch break settings")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("DayView Control", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4, TreeNode5, TreeNode6, TreeNode7, TreeNode8})
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("General")
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Default appearance")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Behavior settings")
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Datasource settings")
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("DayView Appointments", New System.Windows.Forms.TreeNode() {TreeNode10, TreeNode11, TreeNode12, TreeNode13})
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Label9 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.cbTimebarTheme = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cbControlTheme = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cbAppointmentTheme = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cbTitleTheme = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cbCommonTheme = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.panPanels = New System.Windows.Forms.Panel
        Me.gbPages = New System.Windows.Forms.GroupBox
        Me.panDayViewMarkersSettings = New DesignerPanelDayViewMarkersSettings
        Me.panDayViewGeneral = New DesignerPanelDayViewGeneral
        Me.panDayViewLunchBreakSettings = New DesignerPanelDayViewLunchBreakSettings
        Me.panDayViewAppearance = New DesignerPanelDayViewAppearance
        Me.panAppointmentBehaviorSettings = New DesignerPanelAppointmentBehaviorSettings
        Me.panTimebarSettings = New DesignerPanelTimebarSettings
        Me.panAppointmentDataSourceSettings = New DesignerPanelAppointmentDataSourceSettings
        Me.panAppointmentAppearanceSettings = New DesignerPanelAppointmentAppearanceSettings
        Me.panDayViewTitleSettings = New DesignerPanelDayViewTitleSettings
        Me.panAppointmentGeneral = New DesignerPanelAppointmentGeneral
        Me.panDayViewWeekendSettings = New DesignerPanelDayViewWeekendSettings
        Me.panDayViewWorkdaySettings = New DesignerPanelDayViewWorkdaySettings
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.panPanels.SuspendLayout()
        Me.gbPages.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.ShowToolTips = True
        Me.TabControl1.Size = New System.Drawing.Size(710, 466)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel5)
        Me.TabPage1.Controls.Add(Me.Panel4)
        Me.TabPage1.Controls.Add(Me.Panel3)
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Controls.Add(Me.cbTimebarTheme)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.cbControlTheme)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.cbAppointmentTheme)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.cbTitleTheme)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.cbCommonTheme)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(702, 440)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Themes"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Controls.Add(Me.Label9)
        Me.Panel5.Location = New System.Drawing.Point(274, 124)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(400, 20)
        Me.Panel5.TabIndex = 13
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(4, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(101, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Default items' colors"
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.Label8)
        Me.Panel4.Location = New System.Drawing.Point(273, 68)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(400, 20)
        Me.Panel4.TabIndex = 12
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(4, 3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(231, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Colors, Fonts, Elements visibility, Border settings"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Location = New System.Drawing.Point(273, 97)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(400, 20)
        Me.Panel3.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(253, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Colors, Fonts, Title Appearance, Title border settings"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Location = New System.Drawing.Point(274, 40)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(400, 20)
        Me.Panel2.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(4, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(323, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Background colors, Highlight color, Marker settings, Border settings"
        '
        'cbTimebarTheme
        '
        Me.cbTimebarTheme.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTimebarTheme.FormattingEnabled = True
        Me.cbTimebarTheme.Items.AddRange(New Object() {"None", "Outlook 2007"})
        Me.cbTimebarTheme.Location = New System.Drawing.Point(112, 68)
        Me.cbTimebarTheme.Name = "cbTimebarTheme"
        Me.cbTimebarTheme.Size = New System.Drawing.Size(155, 21)
        Me.cbTimebarTheme.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 71)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Timebar theme"
        '
        'cbControlTheme
        '
        Me.cbControlTheme.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbControlTheme.FormattingEnabled = True
        Me.cbControlTheme.Items.AddRange(New Object() {"None", "Outlook 2007"})
        Me.cbControlTheme.Location = New System.Drawing.Point(112, 40)
        Me.cbControlTheme.Name = "cbControlTheme"
        Me.cbControlTheme.Size = New System.Drawing.Size(155, 21)
        Me.cbControlTheme.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Control theme"
        '
        'cbAppointmentTheme
        '
        Me.cbAppointmentTheme.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAppointmentTheme.FormattingEnabled = True
        Me.cbAppointmentTheme.Items.AddRange(New Object() {"None", "Outlook 2007"})
        Me.cbAppointmentTheme.Location = New System.Drawing.Point(112, 123)
        Me.cbAppointmentTheme.Name = "cbAppointmentTheme"
        Me.cbAppointmentTheme.Size = New System.Drawing.Size(155, 21)
        Me.cbAppointmentTheme.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 126)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(98, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Appointment theme"
        '
        'cbTitleTheme
        '
        Me.cbTitleTheme.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTitleTheme.FormattingEnabled = True
        Me.cbTitleTheme.Items.AddRange(New Object() {"None", "Outlook 2007"})
        Me.cbTitleTheme.Location = New System.Drawing.Point(112, 96)
        Me.cbTitleTheme.Name = "cbTitleTheme"
        Me.cbTitleTheme.Size = New System.Drawing.Size(155, 21)
        Me.cbTitleTheme.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Title theme"
        '
        'cbCommonTheme
        '
        Me.cbCommonTheme.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCommonTheme.FormattingEnabled = True
        Me.cbCommonTheme.Items.AddRange(New Object() {"None", "Outlook 2007"})
        Me.cbCommonTheme.Location = New System.Drawing.Point(112, 13)
        Me.cbCommonTheme.Name = "cbCommonTheme"
        Me.cbCommonTheme.Size = New System.Drawing.Size(155, 21)
        Me.cbCommonTheme.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Common theme"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.panPanels)
        Me.TabPage2.Controls.Add(Me.TreeView1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(702, 440)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Properties"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'panPanels
        '
        Me.panPanels.Controls.Add(Me.gbPages)
        Me.panPanels.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panPanels.Location = New System.Drawing.Point(168, 3)
        Me.panPanels.Name = "panPanels"
        Me.panPanels.Size = New System.Drawing.Size(531, 434)
        Me.panPanels.TabIndex = 2
        '
        'gbPages
        '
        Me.gbPages.Controls.Add(Me.panDayViewMarkersSettings)
        Me.gbPages.Controls.Add(Me.panDayViewGeneral)
        Me.gbPages.Controls.Add(Me.panDayViewLunchBreakSettings)
        Me.gbPages.Controls.Add(Me.panDayViewAppearance)
        Me.gbPages.Controls.Add(Me.panAppointmentBehaviorSettings)
        Me.gbPages.Controls.Add(Me.panTimebarSettings)
        Me.gbPages.Controls.Add(Me.panAppointmentDataSourceSettings)
        Me.gbPages.Controls.Add(Me.panAppointmentAppearanceSettings)
        Me.gbPages.Controls.Add(Me.panDayViewTitleSettings)
        Me.gbPages.Controls.Add(Me.panAppointmentGeneral)
        Me.gbPages.Controls.Add(Me.panDayViewWeekendSettings)
        Me.gbPages.Controls.Add(Me.panDayViewWorkdaySettings)
        Me.gbPages.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbPages.Location = New System.Drawing.Point(0, 0)
        Me.gbPages.Name = "gbPages"
        Me.gbPages.Size = New System.Drawing.Size(531, 434)
        Me.gbPages.TabIndex = 13
        Me.gbPages.TabStop = False
        '
        'panDayViewMarkersSettings
        '
        Me.panDayViewMarkersSettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panDayViewMarkersSettings.Location = New System.Drawing.Point(9, 29)
        Me.panDayViewMarkersSettings.Name = "panDayViewMarkersSettings"
        Me.panDayViewMarkersSettings.Size = New System.Drawing.Size(61, 53)
        Me.panDayViewMarkersSettings.TabIndex = 10
        Me.panDayViewMarkersSettings.Visible = False
        '
        'panDayViewGeneral
        '
        Me.panDayViewGeneral.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panDayViewGeneral.Location = New System.Drawing.Point(162, 208)
        Me.panDayViewGeneral.Name = "panDayViewGeneral"
        Me.panDayViewGeneral.Size = New System.Drawing.Size(48, 35)
        Me.panDayViewGeneral.TabIndex = 1
        Me.panDayViewGeneral.Visible = False
        '
        'panDayViewLunchBreakSettings
        '
        Me.panDayViewLunchBreakSettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panDayViewLunchBreakSettings.Location = New System.Drawing.Point(91, 208)
        Me.panDayViewLunchBreakSettings.Name = "panDayViewLunchBreakSettings"
        Me.panDayViewLunchBreakSettings.Size = New System.Drawing.Size(45, 35)
        Me.panDayViewLunchBreakSettings.TabIndex = 2
        Me.panDayViewLunchBreakSettings.Visible = False
        '
        'panDayViewAppearance
        '
        Me.panDayViewAppearance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panDayViewAppearance.Location = New System.Drawing.Point(20, 208)
        Me.panDayViewAppearance.Name = "panDayViewAppearance"
        Me.panDayViewAppearance.Size = New System.Drawing.Size(50, 42)
        Me.panDayViewAppearance.TabIndex = 3
        Me.panDayViewAppearance.Visible = False
        '
        'panAppointmentBehaviorSettings
        '
        Me.panAppointmentBehaviorSettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panAppointmentBehaviorSettings.Location = New System.Drawing.Point(312, 119)
        Me.panAppointmentBehaviorSettings.Name = "panAppointmentBehaviorSettings"
        Me.panAppointmentBehaviorSettings.Size = New System.Drawing.Size(88, 52)
        Me.panAppointmentBehaviorSettings.TabIndex = 4
        Me.panAppointmentBehaviorSettings.Visible = False
        '
        'panTimebarSettings
        '
        Me.panTimebarSettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panTimebarSettings.Location = New System.Drawing.Point(204, 108)
        Me.panTimebarSettings.Name = "panTimebarSettings"
        Me.panTimebarSettings.Size = New System.Drawing.Size(91, 63)
        Me.panTimebarSettings.TabIndex = 7
        Me.panTimebarSettings.Visible = False
        '
        'panAppointmentDataSourceSettings
        '
        Me.panAppointmentDataSourceSettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panAppointmentDataSourceSettings.Location = New System.Drawing.Point(342, 19)
        Me.panAppointmentDataSourceSettings.Name = "panAppointmentDataSourceSettings"
        Me.panAppointmentDataSourceSettings.Size = New System.Drawing.Size(81, 67)
        Me.panAppointmentDataSourceSettings.TabIndex = 8
        Me.panAppointmentDataSourceSettings.Visible = False
        '
        'panAppointmentAppearanceSettings
        '
        Me.panAppointmentAppearanceSettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panAppointmentAppearanceSettings.Location = New System.Drawing.Point(105, 104)
        Me.panAppointmentAppearanceSettings.Name = "panAppointmentAppearanceSettings"
        Me.panAppointmentAppearanceSettings.Size = New System.Drawing.Size(83, 62)
        Me.panAppointmentAppearanceSettings.TabIndex = 5
        Me.panAppointmentAppearanceSettings.Visible = False
        '
        'panDayViewTitleSettings
        '
        Me.panDayViewTitleSettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panDayViewTitleSettings.Location = New System.Drawing.Point(14, 104)
        Me.panDayViewTitleSettings.Name = "panDayViewTitleSettings"
        Me.panDayViewTitleSettings.Size = New System.Drawing.Size(83, 67)
        Me.panDayViewTitleSettings.TabIndex = 6
        Me.panDayViewTitleSettings.Visible = False
        '
        'panAppointmentGeneral
        '
        Me.panAppointmentGeneral.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panAppointmentGeneral.Location = New System.Drawing.Point(265, 19)
        Me.panAppointmentGeneral.Name = "panAppointmentGeneral"
        Me.panAppointmentGeneral.Size = New System.Drawing.Size(68, 67)
        Me.panAppointmentGeneral.TabIndex = 9
        Me.panAppointmentGeneral.Visible = False
        '
        'panDayViewWeekendSettings
        '
        Me.panDayViewWeekendSettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panDayViewWeekendSettings.Location = New System.Drawing.Point(176, 29)
        Me.panDayViewWeekendSettings.Name = "panDayViewWeekendSettings"
        Me.panDayViewWeekendSettings.Size = New System.Drawing.Size(83, 53)
        Me.panDayViewWeekendSettings.TabIndex = 12
        Me.panDayViewWeekendSettings.Visible = False
        '
        'panDayViewWorkdaySettings
        '
        Me.panDayViewWorkdaySettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panDayViewWorkdaySettings.Location = New System.Drawing.Point(81, 29)
        Me.panDayViewWorkdaySettings.Name = "panDayViewWorkdaySettings"
        Me.panDayViewWorkdaySettings.Size = New System.Drawing.Size(84, 53)
        Me.panDayViewWorkdaySettings.TabIndex = 11
        Me.panDayViewWorkdaySettings.Visible = False
        '
        'TreeView1
        '
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Left
        Me.TreeView1.Location = New System.Drawing.Point(3, 3)
        Me.TreeView1.Name = "TreeView1"
        TreeNode1.Name = "Node2"
        TreeNode1.Tag = "panDayViewGeneral"
        TreeNode1.Text = "General"
        TreeNode2.Name = "Node3"
        TreeNode2.Tag = "panDayViewAppearance"
        TreeNode2.Text = "Appearance"
        TreeNode3.Name = "Node4"
        TreeNode3.Tag = "panDayViewTitleSettings"
        TreeNode3.Text = "Title settings"
        TreeNode4.Name = "Node5"
        TreeNode4.Tag = "panTimebarSettings"
        TreeNode4.Text = "Timebar settings"
        TreeNode5.Name = "Node6"
        TreeNode5.Tag = "panDayViewMarkersSettings"
        TreeNode5.Text = "Markers"
        TreeNode6.Name = "Node7"
        TreeNode6.Tag = "panDayViewWorkdaySettings"
        TreeNode6.Text = "Workday settings"
        TreeNode7.Name = "Node8"
        TreeNode7.Tag = "panDayViewWeekendSettings"
        TreeNode7.Text = "Weekend settings"
        TreeNode8.Name = "Node9"
        TreeNode8.Tag = "panDayViewLunchBreakSettings"
        TreeNode8.Text = "Lunch break settings"
        TreeNode9.Name = "Node0"
        TreeNode9.Text = "DayView Control"
        TreeNode10.Name = "Node10"
        TreeNode10.Tag = "panAppointmentGeneral"
        TreeNode10.Text = "General"
        TreeNode11.Name = "Node11"
        TreeNode11.Tag = "panAppointmentAppearanceSettings"
        TreeNode11.Text = "Default appearance"
        TreeNode12.Name = "Node12"
        TreeNode12.Tag = "panAppointmentBehaviorSettings"
        TreeNode12.Text = "Behavior settings"
        TreeNode13.Name = "Node13"
        TreeNode13.Tag = "panAppointmentDataSourceSettings"
        TreeNode13.Text = "Datasource settings"
        TreeNode14.Name = "Node1"
        TreeNode14.Text = "DayView Appointments"
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode9, TreeNode14})
        Me.TreeView1.Size = New System.Drawing.Size(165, 434)
        Me.TreeView1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 466)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(710, 43)
        Me.Panel1.TabIndex = 1
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(533, 8)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(623, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Ok"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'DesignerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(710, 509)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "DesignerForm"
        Me.Text = "DayView Designer"
        Me.TopMost = True
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.panPanels.ResumeLayout(False)
        Me.gbPages.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cbAppointmentTheme As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbTitleTheme As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbCommonTheme As System.Windows.Forms.ComboBox
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents panPanels As System.Windows.Forms.Panel
    Friend WithEvents panDayViewGeneral As DesignerPanelDayViewGeneral
    Friend WithEvents panDayViewLunchBreakSettings As DesignerPanelDayViewLunchBreakSettings
    Friend WithEvents panDayViewAppearance As DesignerPanelDayViewAppearance
    Friend WithEvents panAppointmentBehaviorSettings As DesignerPanelAppointmentBehaviorSettings
    Friend WithEvents panAppointmentAppearanceSettings As DesignerPanelAppointmentAppearanceSettings
    Friend WithEvents panDayViewTitleSettings As DesignerPanelDayViewTitleSettings
    Friend WithEvents panTimebarSettings As DesignerPanelTimebarSettings
    Friend WithEvents panAppointmentDataSourceSettings As DesignerPanelAppointmentDataSourceSettings
    Friend WithEvents panAppointmentGeneral As DesignerPanelAppointmentGeneral
    Friend WithEvents panDayViewMarkersSettings As DesignerPanelDayViewMarkersSettings
    Friend WithEvents panDayViewWorkdaySettings As DesignerPanelDayViewWorkdaySettings
    Friend WithEvents panDayViewWeekendSettings As DesignerPanelDayViewWeekendSettings
    Friend WithEvents gbPages As System.Windows.Forms.GroupBox
    Friend WithEvents cbTimebarTheme As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbControlTheme As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
