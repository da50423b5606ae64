<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DesignerPanelAppointmentAppearanceSettings
    Inherits System.Windows.Forms.UserControl

    'DesignerPanelAppointmentAppearanceSettings overrides Dispose to clean up the component list.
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
        Me.pbAppDefaultBackColor = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.pbAppDefaultBackColor2 = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.pbAppDefaultForeColor = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.pbAppDefaultTitleBackColor = New System.Windows.Forms.PictureBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.pbAppDefaultDraggingBackColor = New System.Windows.Forms.PictureBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.pbAppDefaultTitleForeColor = New System.Windows.Forms.PictureBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.pbAppAllDayBackColor = New System.Windows.Forms.PictureBox
        Me.pbAppAllDayForeColor = New System.Windows.Forms.PictureBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.pbAppAllDayBackColor2 = New System.Windows.Forms.PictureBox
        Me.chkIconsVisible = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.tbItemFont = New System.Windows.Forms.TextBox
        Me.tbItemTitleFont = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.chkTooltipEnabled = New System.Windows.Forms.CheckBox
        CType(Me.pbAppDefaultBackColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbAppDefaultBackColor2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbAppDefaultForeColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbAppDefaultTitleBackColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.pbAppDefaultDraggingBackColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbAppDefaultTitleForeColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.pbAppAllDayBackColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbAppAllDayForeColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbAppAllDayBackColor2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbAppDefaultBackColor
        '
        Me.pbAppDefaultBackColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pbAppDefaultBackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbAppDefaultBackColor.Location = New System.Drawing.Point(164, 12)
        Me.pbAppDefaultBackColor.Name = "pbAppDefaultBackColor"
        Me.pbAppDefaultBackColor.Size = New System.Drawing.Size(26, 22)
        Me.pbAppDefaultBackColor.TabIndex = 6
        Me.pbAppDefaultBackColor.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbAppDefaultBackColor, "Click to change")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Background Color"
        '
        'pbAppDefaultBackColor2
        '
        Me.pbAppDefaultBackColor2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pbAppDefaultBackColor2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbAppDefaultBackColor2.Location = New System.Drawing.Point(164, 40)
        Me.pbAppDefaultBackColor2.Name = "pbAppDefaultBackColor2"
        Me.pbAppDefaultBackColor2.Size = New System.Drawing.Size(26, 22)
        Me.pbAppDefaultBackColor2.TabIndex = 8
        Me.pbAppDefaultBackColor2.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Background Color (2)"
        '
        'pbAppDefaultForeColor
        '
        Me.pbAppDefaultForeColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pbAppDefaultForeColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbAppDefaultForeColor.Location = New System.Drawing.Point(164, 69)
        Me.pbAppDefaultForeColor.Name = "pbAppDefaultForeColor"
        Me.pbAppDefaultForeColor.Size = New System.Drawing.Size(26, 22)
        Me.pbAppDefaultForeColor.TabIndex = 14
        Me.pbAppDefaultForeColor.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 74)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Fore Color"
        '
        'pbAppDefaultTitleBackColor
        '
        Me.pbAppDefaultTitleBackColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pbAppDefaultTitleBackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbAppDefaultTitleBackColor.Location = New System.Drawing.Point(164, 96)
        Me.pbAppDefaultTitleBackColor.Name = "pbAppDefaultTitleBackColor"
        Me.pbAppDefaultTitleBackColor.Size = New System.Drawing.Size(26, 22)
        Me.pbAppDefaultTitleBackColor.TabIndex = 16
        Me.pbAppDefaultTitleBackColor.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 101)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(115, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Title Background Color"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.pbAppDefaultDraggingBackColor)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.pbAppDefaultTitleForeColor)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.pbAppDefaultTitleBackColor)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.pbAppDefaultBackColor)
        Me.GroupBox1.Controls.Add(Me.pbAppDefaultForeColor)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.pbAppDefaultBackColor2)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(287, 198)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Default colors"
        '
        'pbAppDefaultDraggingBackColor
        '
        Me.pbAppDefaultDraggingBackColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pbAppDefaultDraggingBackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbAppDefaultDraggingBackColor.Location = New System.Drawing.Point(243, 153)
        Me.pbAppDefaultDraggingBackColor.Name = "pbAppDefaultDraggingBackColor"
        Me.pbAppDefaultDraggingBackColor.Size = New System.Drawing.Size(26, 22)
        Me.pbAppDefaultDraggingBackColor.TabIndex = 20
        Me.pbAppDefaultDraggingBackColor.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 158)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(213, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Background Color for Dragged Appointment"
        '
        'pbAppDefaultTitleForeColor
        '
        Me.pbAppDefaultTitleForeColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pbAppDefaultTitleForeColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbAppDefaultTitleForeColor.Location = New System.Drawing.Point(164, 125)
        Me.pbAppDefaultTitleForeColor.Name = "pbAppDefaultTitleForeColor"
        Me.pbAppDefaultTitleForeColor.Size = New System.Drawing.Size(26, 22)
        Me.pbAppDefaultTitleForeColor.TabIndex = 18
        Me.pbAppDefaultTitleForeColor.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 130)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(78, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Title Fore Color"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.pbAppAllDayBackColor)
        Me.GroupBox2.Controls.Add(Me.pbAppAllDayForeColor)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.pbAppAllDayBackColor2)
        Me.GroupBox2.Location = New System.Drawing.Point(296, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(240, 116)
        Me.GroupBox2.TabIndex = 18
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Default colors for All-day Appointments"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 22)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(92, 13)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = "Background Color"
        '
        'pbAppAllDayBackColor
        '
        Me.pbAppAllDayBackColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pbAppAllDayBackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbAppAllDayBackColor.Location = New System.Drawing.Point(164, 17)
        Me.pbAppAllDayBackColor.Name = "pbAppAllDayBackColor"
        Me.pbAppAllDayBackColor.Size = New System.Drawing.Size(26, 22)
        Me.pbAppAllDayBackColor.TabIndex = 6
        Me.pbAppAllDayBackColor.TabStop = False
        '
        'pbAppAllDayForeColor
        '
        Me.pbAppAllDayForeColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pbAppAllDayForeColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbAppAllDayForeColor.Location = New System.Drawing.Point(164, 73)
        Me.pbAppAllDayForeColor.Name = "pbAppAllDayForeColor"
        Me.pbAppAllDayForeColor.Size = New System.Drawing.Size(26, 22)
        Me.pbAppAllDayForeColor.TabIndex = 14
        Me.pbAppAllDayForeColor.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 50)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(107, 13)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = "Background Color (2)"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 78)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(55, 13)
        Me.Label15.TabIndex = 13
        Me.Label15.Text = "Fore Color"
        '
        'pbAppAllDayBackColor2
        '
        Me.pbAppAllDayBackColor2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pbAppAllDayBackColor2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbAppAllDayBackColor2.Location = New System.Drawing.Point(164, 45)
        Me.pbAppAllDayBackColor2.Name = "pbAppAllDayBackColor2"
        Me.pbAppAllDayBackColor2.Size = New System.Drawing.Size(26, 22)
        Me.pbAppAllDayBackColor2.TabIndex = 8
        Me.pbAppAllDayBackColor2.TabStop = False
        '
        'chkIconsVisible
        '
        Me.chkIconsVisible.Location = New System.Drawing.Point(3, 207)
        Me.chkIconsVisible.Name = "chkIconsVisible"
        Me.chkIconsVisible.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkIconsVisible.Size = New System.Drawing.Size(108, 24)
        Me.chkIconsVisible.TabIndex = 19
        Me.chkIconsVisible.Text = "Icons Visible"
        Me.chkIconsVisible.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkIconsVisible.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 266)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 13)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Item Font"
        '
        'tbItemFont
        '
        Me.tbItemFont.Location = New System.Drawing.Point(81, 262)
        Me.tbItemFont.Name = "tbItemFont"
        Me.tbItemFont.ReadOnly = True
        Me.tbItemFont.Size = New System.Drawing.Size(209, 20)
        Me.tbItemFont.TabIndex = 21
        '
        'tbItemTitleFont
        '
        Me.tbItemTitleFont.Location = New System.Drawing.Point(81, 288)
        Me.tbItemTitleFont.Name = "tbItemTitleFont"
        Me.tbItemTitleFont.ReadOnly = True
        Me.tbItemTitleFont.Size = New System.Drawing.Size(209, 20)
        Me.tbItemTitleFont.TabIndex = 23
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 292)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(51, 13)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Title Font"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(296, 261)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(29, 19)
        Me.Button1.TabIndex = 24
        Me.Button1.Tag = "tbItemFont"
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(296, 288)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(29, 19)
        Me.Button2.TabIndex = 25
        Me.Button2.Tag = "tbItemTitleFont"
        Me.Button2.Text = "..."
        Me.Button2.UseVisualStyleBackColor = True
        '
        'chkTooltipEnabled
        '
        Me.chkTooltipEnabled.Location = New System.Drawing.Point(3, 232)
        Me.chkTooltipEnabled.Name = "chkTooltipEnabled"
        Me.chkTooltipEnabled.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkTooltipEnabled.Size = New System.Drawing.Size(108, 24)
        Me.chkTooltipEnabled.TabIndex = 26
        Me.chkTooltipEnabled.Text = "Tooltips Enabled"
        Me.chkTooltipEnabled.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkTooltipEnabled.UseVisualStyleBackColor = True
        '
        'DesignerPanelAppointmentAppearanceSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.chkTooltipEnabled)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.tbItemTitleFont)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.tbItemFont)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.chkIconsVisible)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "DesignerPanelAppointmentAppearanceSettings"
        Me.Size = New System.Drawing.Size(578, 334)
        CType(Me.pbAppDefaultBackColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbAppDefaultBackColor2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbAppDefaultForeColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbAppDefaultTitleBackColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.pbAppDefaultDraggingBackColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbAppDefaultTitleForeColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.pbAppAllDayBackColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbAppAllDayForeColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbAppAllDayBackColor2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pbAppDefaultBackColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pbAppDefaultBackColor2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pbAppDefaultForeColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pbAppDefaultTitleBackColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents pbAppDefaultTitleForeColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents pbAppDefaultDraggingBackColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents pbAppAllDayBackColor As System.Windows.Forms.PictureBox
    Friend WithEvents pbAppAllDayForeColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents pbAppAllDayBackColor2 As System.Windows.Forms.PictureBox
    Friend WithEvents chkIconsVisible As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tbItemFont As System.Windows.Forms.TextBox
    Friend WithEvents tbItemTitleFont As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents chkTooltipEnabled As System.Windows.Forms.CheckBox

End Class
