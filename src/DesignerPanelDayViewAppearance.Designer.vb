<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DesignerPanelDayViewAppearance
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Me.pbCtlBackColor = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkHighlightVisible = New System.Windows.Forms.CheckBox()
        Me.pbHighlightColor = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkScrollBarVisible = New System.Windows.Forms.CheckBox()
        Me.nudScrollValue = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pbAllDayAppointmentBackColor = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pbShadowColor = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pbBorderDefaultColor = New System.Windows.Forms.PictureBox()
        Me.pbBorderTodayColor = New System.Windows.Forms.PictureBox()
        Me.pbAllDayBorderColor = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cbBorderStyle = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cbAllDayBorderStyle = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.pbAppSelectedBorderColor = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.pbAppDefaultBorderColor = New System.Windows.Forms.PictureBox()
        Me.Label12 = New System.Windows.Forms.Label()
        CType(Me.pbCtlBackColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbHighlightColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudScrollValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbAllDayAppointmentBackColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbShadowColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbBorderDefaultColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbBorderTodayColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbAllDayBorderColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.pbAppSelectedBorderColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbAppDefaultBorderColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbCtlBackColor
        '
        Me.pbCtlBackColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pbCtlBackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbCtlBackColor.Location = New System.Drawing.Point(174, 14)
        Me.pbCtlBackColor.Name = "pbCtlBackColor"
        Me.pbCtlBackColor.Size = New System.Drawing.Size(26, 22)
        Me.pbCtlBackColor.TabIndex = 4
        Me.pbCtlBackColor.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbCtlBackColor, "Click to change")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Background Color"
        '
        'chkHighlightVisible
        '
        Me.chkHighlightVisible.Location = New System.Drawing.Point(16, 70)
        Me.chkHighlightVisible.Name = "chkHighlightVisible"
        Me.chkHighlightVisible.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkHighlightVisible.Size = New System.Drawing.Size(170, 24)
        Me.chkHighlightVisible.TabIndex = 5
        Me.chkHighlightVisible.Text = "Highlight Visible"
        Me.chkHighlightVisible.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkHighlightVisible.UseVisualStyleBackColor = True
        '
        'pbHighlightColor
        '
        Me.pbHighlightColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pbHighlightColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbHighlightColor.Location = New System.Drawing.Point(174, 100)
        Me.pbHighlightColor.Name = "pbHighlightColor"
        Me.pbHighlightColor.Size = New System.Drawing.Size(26, 22)
        Me.pbHighlightColor.TabIndex = 7
        Me.pbHighlightColor.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Highlight Color"
        '
        'chkScrollBarVisible
        '
        Me.chkScrollBarVisible.Location = New System.Drawing.Point(16, 128)
        Me.chkScrollBarVisible.Name = "chkScrollBarVisible"
        Me.chkScrollBarVisible.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkScrollBarVisible.Size = New System.Drawing.Size(170, 24)
        Me.chkScrollBarVisible.TabIndex = 10
        Me.chkScrollBarVisible.Text = "Scrollbar Visible"
        Me.chkScrollBarVisible.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkScrollBarVisible.UseVisualStyleBackColor = True
        '
        'nudScrollValue
        '
        Me.nudScrollValue.Location = New System.Drawing.Point(174, 158)
        Me.nudScrollValue.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudScrollValue.Name = "nudScrollValue"
        Me.nudScrollValue.Size = New System.Drawing.Size(64, 20)
        Me.nudScrollValue.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 160)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Scrollbar value"
        '
        'pbAllDayAppointmentBackColor
        '
        Me.pbAllDayAppointmentBackColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pbAllDayAppointmentBackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbAllDayAppointmentBackColor.Location = New System.Drawing.Point(174, 42)
        Me.pbAllDayAppointmentBackColor.Name = "pbAllDayAppointmentBackColor"
        Me.pbAllDayAppointmentBackColor.Size = New System.Drawing.Size(26, 22)
        Me.pbAllDayAppointmentBackColor.TabIndex = 14
        Me.pbAllDayAppointmentBackColor.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(141, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Allday bar Background Color"
        '
        'pbShadowColor
        '
        Me.pbShadowColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pbShadowColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbShadowColor.Location = New System.Drawing.Point(174, 189)
        Me.pbShadowColor.Name = "pbShadowColor"
        Me.pbShadowColor.Size = New System.Drawing.Size(26, 22)
        Me.pbShadowColor.TabIndex = 16
        Me.pbShadowColor.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 194)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Shadow Color"
        '
        'pbBorderDefaultColor
        '
        Me.pbBorderDefaultColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pbBorderDefaultColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbBorderDefaultColor.Location = New System.Drawing.Point(94, 53)
        Me.pbBorderDefaultColor.Name = "pbBorderDefaultColor"
        Me.pbBorderDefaultColor.Size = New System.Drawing.Size(26, 22)
        Me.pbBorderDefaultColor.TabIndex = 15
        Me.pbBorderDefaultColor.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbBorderDefaultColor, "Click to change")
        '
        'pbBorderTodayColor
        '
        Me.pbBorderTodayColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pbBorderTodayColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbBorderTodayColor.Location = New System.Drawing.Point(94, 85)
        Me.pbBorderTodayColor.Name = "pbBorderTodayColor"
        Me.pbBorderTodayColor.Size = New System.Drawing.Size(26, 22)
        Me.pbBorderTodayColor.TabIndex = 17
        Me.pbBorderTodayColor.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbBorderTodayColor, "Click to change")
        '
        'pbAllDayBorderColor
        '
        Me.pbAllDayBorderColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pbAllDayBorderColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbAllDayBorderColor.Location = New System.Drawing.Point(94, 53)
        Me.pbAllDayBorderColor.Name = "pbAllDayBorderColor"
        Me.pbAllDayBorderColor.Size = New System.Drawing.Size(26, 22)
        Me.pbAllDayBorderColor.TabIndex = 15
        Me.pbAllDayBorderColor.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbAllDayBorderColor, "Click to change")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.pbBorderTodayColor)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.pbBorderDefaultColor)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.cbBorderStyle)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Location = New System.Drawing.Point(277, 19)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 122)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Control Border Settings"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 90)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Today Color"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(7, 58)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(68, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Default Color"
        '
        'cbBorderStyle
        '
        Me.cbBorderStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBorderStyle.FormattingEnabled = True
        Me.cbBorderStyle.Items.AddRange(New Object() {"None", "Fixed Single"})
        Me.cbBorderStyle.Location = New System.Drawing.Point(64, 19)
        Me.cbBorderStyle.Name = "cbBorderStyle"
        Me.cbBorderStyle.Size = New System.Drawing.Size(121, 21)
        Me.cbBorderStyle.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(30, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Style"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.pbAllDayBorderColor)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.cbAllDayBorderStyle)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Location = New System.Drawing.Point(277, 158)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(200, 95)
        Me.GroupBox2.TabIndex = 18
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Allday Bar Border Settings"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(7, 58)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(68, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Default Color"
        '
        'cbAllDayBorderStyle
        '
        Me.cbAllDayBorderStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAllDayBorderStyle.FormattingEnabled = True
        Me.cbAllDayBorderStyle.Items.AddRange(New Object() {"None", "Fixed Single"})
        Me.cbAllDayBorderStyle.Location = New System.Drawing.Point(64, 19)
        Me.cbAllDayBorderStyle.Name = "cbAllDayBorderStyle"
        Me.cbAllDayBorderStyle.Size = New System.Drawing.Size(121, 21)
        Me.cbAllDayBorderStyle.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 23)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(30, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Style"
        '
        'pbAppSelectedBorderColor
        '
        Me.pbAppSelectedBorderColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pbAppSelectedBorderColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbAppSelectedBorderColor.Location = New System.Drawing.Point(174, 222)
        Me.pbAppSelectedBorderColor.Name = "pbAppSelectedBorderColor"
        Me.pbAppSelectedBorderColor.Size = New System.Drawing.Size(26, 22)
        Me.pbAppSelectedBorderColor.TabIndex = 20
        Me.pbAppSelectedBorderColor.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(16, 227)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(133, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Selected Item Border Color"
        '
        'pbAppDefaultBorderColor
        '
        Me.pbAppDefaultBorderColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pbAppDefaultBorderColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbAppDefaultBorderColor.Location = New System.Drawing.Point(174, 253)
        Me.pbAppDefaultBorderColor.Name = "pbAppDefaultBorderColor"
        Me.pbAppDefaultBorderColor.Size = New System.Drawing.Size(26, 22)
        Me.pbAppDefaultBorderColor.TabIndex = 22
        Me.pbAppDefaultBorderColor.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(16, 258)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(125, 13)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "Default Item Border Color"
        '
        'DesignerPanelDayViewAppearance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pbAppDefaultBorderColor)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.pbAppSelectedBorderColor)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.pbShadowColor)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.pbAllDayAppointmentBackColor)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.nudScrollValue)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.chkScrollBarVisible)
        Me.Controls.Add(Me.pbHighlightColor)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chkHighlightVisible)
        Me.Controls.Add(Me.pbCtlBackColor)
        Me.Controls.Add(Me.Label1)
        Me.Name = "DesignerPanelDayViewAppearance"
        Me.Size = New System.Drawing.Size(525, 295)
        CType(Me.pbCtlBackColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbHighlightColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudScrollValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbAllDayAppointmentBackColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbShadowColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbBorderDefaultColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbBorderTodayColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbAllDayBorderColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.pbAppSelectedBorderColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbAppDefaultBorderColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pbCtlBackColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkHighlightVisible As System.Windows.Forms.CheckBox
    Friend WithEvents pbHighlightColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkScrollBarVisible As System.Windows.Forms.CheckBox
    Friend WithEvents nudScrollValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pbAllDayAppointmentBackColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pbShadowColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cbBorderStyle As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents pbBorderTodayColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents pbBorderDefaultColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents pbAllDayBorderColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cbAllDayBorderStyle As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents pbAppSelectedBorderColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents pbAppDefaultBorderColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label12 As System.Windows.Forms.Label

End Class
