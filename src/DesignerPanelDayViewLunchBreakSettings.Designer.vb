<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DesignerPanelDayViewLunchBreakSettings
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
        Me.components = New System.ComponentModel.Container
        Me.chkLunchBreakVisible = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.pbLunchBreakColor = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.nudLunchBreakStartDateTimeHour = New System.Windows.Forms.NumericUpDown
        Me.nudLunchBreakStartDateTimeMinute = New System.Windows.Forms.NumericUpDown
        Me.nudLunchBreakEndDateTimeMinute = New System.Windows.Forms.NumericUpDown
        Me.nudLunchBreakEndDateTimeHour = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        CType(Me.pbLunchBreakColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLunchBreakStartDateTimeHour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLunchBreakStartDateTimeMinute, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLunchBreakEndDateTimeMinute, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLunchBreakEndDateTimeHour, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkLunchBreakVisible
        '
        Me.chkLunchBreakVisible.Location = New System.Drawing.Point(13, 12)
        Me.chkLunchBreakVisible.Name = "chkLunchBreakVisible"
        Me.chkLunchBreakVisible.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkLunchBreakVisible.Size = New System.Drawing.Size(70, 24)
        Me.chkLunchBreakVisible.TabIndex = 0
        Me.chkLunchBreakVisible.Text = "Visible"
        Me.chkLunchBreakVisible.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkLunchBreakVisible.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Color"
        '
        'pbLunchBreakColor
        '
        Me.pbLunchBreakColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pbLunchBreakColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbLunchBreakColor.Location = New System.Drawing.Point(68, 39)
        Me.pbLunchBreakColor.Name = "pbLunchBreakColor"
        Me.pbLunchBreakColor.Size = New System.Drawing.Size(26, 22)
        Me.pbLunchBreakColor.TabIndex = 2
        Me.pbLunchBreakColor.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbLunchBreakColor, "Click to change")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Start time"
        '
        'nudLunchBreakStartDateTimeHour
        '
        Me.nudLunchBreakStartDateTimeHour.Location = New System.Drawing.Point(68, 66)
        Me.nudLunchBreakStartDateTimeHour.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudLunchBreakStartDateTimeHour.Name = "nudLunchBreakStartDateTimeHour"
        Me.nudLunchBreakStartDateTimeHour.Size = New System.Drawing.Size(42, 20)
        Me.nudLunchBreakStartDateTimeHour.TabIndex = 4
        '
        'nudLunchBreakStartDateTimeMinute
        '
        Me.nudLunchBreakStartDateTimeMinute.Location = New System.Drawing.Point(117, 66)
        Me.nudLunchBreakStartDateTimeMinute.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudLunchBreakStartDateTimeMinute.Name = "nudLunchBreakStartDateTimeMinute"
        Me.nudLunchBreakStartDateTimeMinute.Size = New System.Drawing.Size(40, 20)
        Me.nudLunchBreakStartDateTimeMinute.TabIndex = 5
        '
        'nudLunchBreakEndDateTimeMinute
        '
        Me.nudLunchBreakEndDateTimeMinute.Location = New System.Drawing.Point(117, 101)
        Me.nudLunchBreakEndDateTimeMinute.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudLunchBreakEndDateTimeMinute.Name = "nudLunchBreakEndDateTimeMinute"
        Me.nudLunchBreakEndDateTimeMinute.Size = New System.Drawing.Size(40, 20)
        Me.nudLunchBreakEndDateTimeMinute.TabIndex = 8
        '
        'nudLunchBreakEndDateTimeHour
        '
        Me.nudLunchBreakEndDateTimeHour.Location = New System.Drawing.Point(68, 101)
        Me.nudLunchBreakEndDateTimeHour.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudLunchBreakEndDateTimeHour.Name = "nudLunchBreakEndDateTimeHour"
        Me.nudLunchBreakEndDateTimeHour.Size = New System.Drawing.Size(42, 20)
        Me.nudLunchBreakEndDateTimeHour.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 105)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "End time"
        '
        'ToolTip1
        '
        '
        'DesignerPanelDayViewLunchBreakSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.nudLunchBreakEndDateTimeMinute)
        Me.Controls.Add(Me.nudLunchBreakEndDateTimeHour)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.nudLunchBreakStartDateTimeMinute)
        Me.Controls.Add(Me.nudLunchBreakStartDateTimeHour)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.pbLunchBreakColor)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkLunchBreakVisible)
        Me.Name = "DesignerPanelDayViewLunchBreakSettings"
        Me.Size = New System.Drawing.Size(185, 150)
        CType(Me.pbLunchBreakColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLunchBreakStartDateTimeHour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLunchBreakStartDateTimeMinute, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLunchBreakEndDateTimeMinute, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLunchBreakEndDateTimeHour, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkLunchBreakVisible As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pbLunchBreakColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudLunchBreakStartDateTimeHour As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLunchBreakStartDateTimeMinute As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLunchBreakEndDateTimeMinute As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLunchBreakEndDateTimeHour As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
End Class
