<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DesignerPanelDayViewGeneral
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
        Me.panDayViewGeneral1 = New System.Windows.Forms.Panel
        Me.nudHourHeight = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.nudVisibleHoursMax = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.nudVisibleHoursMin = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.tbLicenceName = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.tbLicenceCode = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.dtpDayViewDate = New System.Windows.Forms.DateTimePicker
        Me.chkCheckDate = New System.Windows.Forms.CheckBox
        Me.panDayViewGeneral1.SuspendLayout()
        CType(Me.nudHourHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudVisibleHoursMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudVisibleHoursMin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panDayViewGeneral1
        '
        Me.panDayViewGeneral1.Controls.Add(Me.nudHourHeight)
        Me.panDayViewGeneral1.Controls.Add(Me.Label3)
        Me.panDayViewGeneral1.Controls.Add(Me.nudVisibleHoursMax)
        Me.panDayViewGeneral1.Controls.Add(Me.Label2)
        Me.panDayViewGeneral1.Controls.Add(Me.nudVisibleHoursMin)
        Me.panDayViewGeneral1.Controls.Add(Me.Label1)
        Me.panDayViewGeneral1.Controls.Add(Me.tbLicenceName)
        Me.panDayViewGeneral1.Controls.Add(Me.Label6)
        Me.panDayViewGeneral1.Controls.Add(Me.tbLicenceCode)
        Me.panDayViewGeneral1.Controls.Add(Me.Label5)
        Me.panDayViewGeneral1.Controls.Add(Me.Label4)
        Me.panDayViewGeneral1.Controls.Add(Me.dtpDayViewDate)
        Me.panDayViewGeneral1.Controls.Add(Me.chkCheckDate)
        Me.panDayViewGeneral1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panDayViewGeneral1.Location = New System.Drawing.Point(0, 0)
        Me.panDayViewGeneral1.Name = "panDayViewGeneral1"
        Me.panDayViewGeneral1.Size = New System.Drawing.Size(346, 205)
        Me.panDayViewGeneral1.TabIndex = 2
        '
        'nudHourHeight
        '
        Me.nudHourHeight.Location = New System.Drawing.Point(114, 61)
        Me.nudHourHeight.Name = "nudHourHeight"
        Me.nudHourHeight.Size = New System.Drawing.Size(61, 20)
        Me.nudHourHeight.TabIndex = 12
        Me.nudHourHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Hour height"
        '
        'nudVisibleHoursMax
        '
        Me.nudVisibleHoursMax.Location = New System.Drawing.Point(114, 165)
        Me.nudVisibleHoursMax.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudVisibleHoursMax.Name = "nudVisibleHoursMax"
        Me.nudVisibleHoursMax.Size = New System.Drawing.Size(61, 20)
        Me.nudVisibleHoursMax.TabIndex = 10
        Me.nudVisibleHoursMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 169)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Maximum visible hour"
        '
        'nudVisibleHoursMin
        '
        Me.nudVisibleHoursMin.Location = New System.Drawing.Point(114, 139)
        Me.nudVisibleHoursMin.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudVisibleHoursMin.Name = "nudVisibleHoursMin"
        Me.nudVisibleHoursMin.Size = New System.Drawing.Size(61, 20)
        Me.nudVisibleHoursMin.TabIndex = 8
        Me.nudVisibleHoursMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 143)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Minimum visible hour"
        '
        'tbLicenceName
        '
        Me.tbLicenceName.Location = New System.Drawing.Point(114, 113)
        Me.tbLicenceName.Name = "tbLicenceName"
        Me.tbLicenceName.Size = New System.Drawing.Size(200, 20)
        Me.tbLicenceName.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(4, 117)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "License name"
        '
        'tbLicenceCode
        '
        Me.tbLicenceCode.Location = New System.Drawing.Point(114, 87)
        Me.tbLicenceCode.Name = "tbLicenceCode"
        Me.tbLicenceCode.Size = New System.Drawing.Size(199, 20)
        Me.tbLicenceCode.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(4, 91)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "License code"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 36)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Date"
        '
        'dtpDayViewDate
        '
        Me.dtpDayViewDate.Location = New System.Drawing.Point(113, 32)
        Me.dtpDayViewDate.Name = "dtpDayViewDate"
        Me.dtpDayViewDate.Size = New System.Drawing.Size(200, 20)
        Me.dtpDayViewDate.TabIndex = 1
        '
        'chkCheckDate
        '
        Me.chkCheckDate.Location = New System.Drawing.Point(3, 10)
        Me.chkCheckDate.Name = "chkCheckDate"
        Me.chkCheckDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkCheckDate.Size = New System.Drawing.Size(127, 24)
        Me.chkCheckDate.TabIndex = 0
        Me.chkCheckDate.Text = "Check date"
        Me.chkCheckDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCheckDate.UseVisualStyleBackColor = True
        '
        'DesignerPanelDayViewGeneral
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.panDayViewGeneral1)
        Me.Name = "DesignerPanelDayViewGeneral"
        Me.Size = New System.Drawing.Size(346, 205)
        Me.panDayViewGeneral1.ResumeLayout(False)
        Me.panDayViewGeneral1.PerformLayout()
        CType(Me.nudHourHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudVisibleHoursMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudVisibleHoursMin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panDayViewGeneral1 As System.Windows.Forms.Panel
    Friend WithEvents tbLicenceName As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tbLicenceCode As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtpDayViewDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkCheckDate As System.Windows.Forms.CheckBox
    Friend WithEvents nudVisibleHoursMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudVisibleHoursMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudHourHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label

End Class
