<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DesignerPanelDayViewWorkdaySettings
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
        Me.nudWorkdayEndDateTimeMinute = New System.Windows.Forms.NumericUpDown
        Me.nudWorkdayEndDateTimeHour = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.nudWorkdayStartDateTimeMinute = New System.Windows.Forms.NumericUpDown
        Me.nudWorkdayStartDateTimeHour = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.pbWorkDayColor = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkWorkDayVisible = New System.Windows.Forms.CheckBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        CType(Me.nudWorkdayEndDateTimeMinute, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudWorkdayEndDateTimeHour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudWorkdayStartDateTimeMinute, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudWorkdayStartDateTimeHour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbWorkDayColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'nudWorkdayEndDateTimeMinute
        '
        Me.nudWorkdayEndDateTimeMinute.Location = New System.Drawing.Point(107, 91)
        Me.nudWorkdayEndDateTimeMinute.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudWorkdayEndDateTimeMinute.Name = "nudWorkdayEndDateTimeMinute"
        Me.nudWorkdayEndDateTimeMinute.Size = New System.Drawing.Size(40, 20)
        Me.nudWorkdayEndDateTimeMinute.TabIndex = 17
        '
        'nudWorkdayEndDateTimeHour
        '
        Me.nudWorkdayEndDateTimeHour.Location = New System.Drawing.Point(58, 91)
        Me.nudWorkdayEndDateTimeHour.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudWorkdayEndDateTimeHour.Name = "nudWorkdayEndDateTimeHour"
        Me.nudWorkdayEndDateTimeHour.Size = New System.Drawing.Size(42, 20)
        Me.nudWorkdayEndDateTimeHour.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 95)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "End time"
        '
        'nudWorkdayStartDateTimeMinute
        '
        Me.nudWorkdayStartDateTimeMinute.Location = New System.Drawing.Point(107, 65)
        Me.nudWorkdayStartDateTimeMinute.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudWorkdayStartDateTimeMinute.Name = "nudWorkdayStartDateTimeMinute"
        Me.nudWorkdayStartDateTimeMinute.Size = New System.Drawing.Size(40, 20)
        Me.nudWorkdayStartDateTimeMinute.TabIndex = 14
        '
        'nudWorkdayStartDateTimeHour
        '
        Me.nudWorkdayStartDateTimeHour.Location = New System.Drawing.Point(58, 65)
        Me.nudWorkdayStartDateTimeHour.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudWorkdayStartDateTimeHour.Name = "nudWorkdayStartDateTimeHour"
        Me.nudWorkdayStartDateTimeHour.Size = New System.Drawing.Size(42, 20)
        Me.nudWorkdayStartDateTimeHour.TabIndex = 13
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Start time"
        '
        'pbWorkDayColor
        '
        Me.pbWorkDayColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pbWorkDayColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbWorkDayColor.Location = New System.Drawing.Point(58, 34)
        Me.pbWorkDayColor.Name = "pbWorkDayColor"
        Me.pbWorkDayColor.Size = New System.Drawing.Size(26, 22)
        Me.pbWorkDayColor.TabIndex = 11
        Me.pbWorkDayColor.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbWorkDayColor, "Click to change")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Color"
        '
        'chkWorkDayVisible
        '
        Me.chkWorkDayVisible.Location = New System.Drawing.Point(3, 4)
        Me.chkWorkDayVisible.Name = "chkWorkDayVisible"
        Me.chkWorkDayVisible.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkWorkDayVisible.Size = New System.Drawing.Size(70, 24)
        Me.chkWorkDayVisible.TabIndex = 9
        Me.chkWorkDayVisible.Text = "Visible"
        Me.chkWorkDayVisible.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkWorkDayVisible.UseVisualStyleBackColor = True
        '
        'DesignerPanelDayViewWorkdaySettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.nudWorkdayEndDateTimeMinute)
        Me.Controls.Add(Me.nudWorkdayEndDateTimeHour)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.nudWorkdayStartDateTimeMinute)
        Me.Controls.Add(Me.nudWorkdayStartDateTimeHour)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.pbWorkDayColor)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkWorkDayVisible)
        Me.Name = "DesignerPanelDayViewWorkdaySettings"
        CType(Me.nudWorkdayEndDateTimeMinute, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWorkdayEndDateTimeHour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWorkdayStartDateTimeMinute, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWorkdayStartDateTimeHour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbWorkDayColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents nudWorkdayEndDateTimeMinute As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudWorkdayEndDateTimeHour As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudWorkdayStartDateTimeMinute As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudWorkdayStartDateTimeHour As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pbWorkDayColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkWorkDayVisible As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog

End Class
