<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DesignerPanelDayViewTitleSettings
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbDayViewTitle = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbTitleAppearance = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pbTitleBarForeColor = New System.Windows.Forms.PictureBox()
        Me.cbTitleBorderStyle = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tbTitleBarFont = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.pbTitleDefaultColors2 = New System.Windows.Forms.PictureBox()
        Me.pbTitleDefaultColors1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.pbTitleTodayColors2 = New System.Windows.Forms.PictureBox()
        Me.pbTitleTodayColors1 = New System.Windows.Forms.PictureBox()
        Me.chkTitleVisible = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        CType(Me.pbTitleBarForeColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.pbTitleDefaultColors2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbTitleDefaultColors1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.pbTitleTodayColors2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbTitleTodayColors1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Day View Title"
        '
        'tbDayViewTitle
        '
        Me.tbDayViewTitle.Location = New System.Drawing.Point(86, 31)
        Me.tbDayViewTitle.Name = "tbDayViewTitle"
        Me.tbDayViewTitle.Size = New System.Drawing.Size(179, 20)
        Me.tbDayViewTitle.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 284)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Appearance"
        Me.Label2.Visible = False
        '
        'cbTitleAppearance
        '
        Me.cbTitleAppearance.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTitleAppearance.FormattingEnabled = True
        Me.cbTitleAppearance.Items.AddRange(New Object() {"Flat", "ThreeD"})
        Me.cbTitleAppearance.Location = New System.Drawing.Point(98, 280)
        Me.cbTitleAppearance.Name = "cbTitleAppearance"
        Me.cbTitleAppearance.Size = New System.Drawing.Size(179, 21)
        Me.cbTitleAppearance.TabIndex = 3
        Me.cbTitleAppearance.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Fore Color"
        '
        'pbTitleBarForeColor
        '
        Me.pbTitleBarForeColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pbTitleBarForeColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbTitleBarForeColor.Location = New System.Drawing.Point(118, 57)
        Me.pbTitleBarForeColor.Name = "pbTitleBarForeColor"
        Me.pbTitleBarForeColor.Size = New System.Drawing.Size(26, 22)
        Me.pbTitleBarForeColor.TabIndex = 10
        Me.pbTitleBarForeColor.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbTitleBarForeColor, "Click to change")
        '
        'cbTitleBorderStyle
        '
        Me.cbTitleBorderStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTitleBorderStyle.FormattingEnabled = True
        Me.cbTitleBorderStyle.Items.AddRange(New Object() {"None", "Fixed Single"})
        Me.cbTitleBorderStyle.Location = New System.Drawing.Point(86, 85)
        Me.cbTitleBorderStyle.Name = "cbTitleBorderStyle"
        Me.cbTitleBorderStyle.Size = New System.Drawing.Size(179, 21)
        Me.cbTitleBorderStyle.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(4, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Border Style"
        '
        'tbTitleBarFont
        '
        Me.tbTitleBarFont.Location = New System.Drawing.Point(86, 116)
        Me.tbTitleBarFont.Name = "tbTitleBarFont"
        Me.tbTitleBarFont.ReadOnly = True
        Me.tbTitleBarFont.Size = New System.Drawing.Size(179, 20)
        Me.tbTitleBarFont.TabIndex = 23
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(4, 119)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(28, 13)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "Font"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.pbTitleDefaultColors2)
        Me.GroupBox1.Controls.Add(Me.pbTitleDefaultColors1)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 142)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(134, 56)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Gradient Colors Default"
        '
        'pbTitleDefaultColors2
        '
        Me.pbTitleDefaultColors2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pbTitleDefaultColors2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbTitleDefaultColors2.Location = New System.Drawing.Point(102, 19)
        Me.pbTitleDefaultColors2.Name = "pbTitleDefaultColors2"
        Me.pbTitleDefaultColors2.Size = New System.Drawing.Size(26, 22)
        Me.pbTitleDefaultColors2.TabIndex = 10
        Me.pbTitleDefaultColors2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbTitleDefaultColors2, "Click to change")
        '
        'pbTitleDefaultColors1
        '
        Me.pbTitleDefaultColors1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pbTitleDefaultColors1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbTitleDefaultColors1.Location = New System.Drawing.Point(6, 19)
        Me.pbTitleDefaultColors1.Name = "pbTitleDefaultColors1"
        Me.pbTitleDefaultColors1.Size = New System.Drawing.Size(26, 22)
        Me.pbTitleDefaultColors1.TabIndex = 9
        Me.pbTitleDefaultColors1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbTitleDefaultColors1, "Click to change")
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.pbTitleTodayColors2)
        Me.GroupBox2.Controls.Add(Me.pbTitleTodayColors1)
        Me.GroupBox2.Location = New System.Drawing.Point(150, 142)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(156, 56)
        Me.GroupBox2.TabIndex = 26
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Gradient Colors For Today"
        '
        'pbTitleTodayColors2
        '
        Me.pbTitleTodayColors2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pbTitleTodayColors2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbTitleTodayColors2.Location = New System.Drawing.Point(124, 19)
        Me.pbTitleTodayColors2.Name = "pbTitleTodayColors2"
        Me.pbTitleTodayColors2.Size = New System.Drawing.Size(26, 22)
        Me.pbTitleTodayColors2.TabIndex = 10
        Me.pbTitleTodayColors2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbTitleTodayColors2, "Click to change")
        '
        'pbTitleTodayColors1
        '
        Me.pbTitleTodayColors1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pbTitleTodayColors1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbTitleTodayColors1.Location = New System.Drawing.Point(6, 19)
        Me.pbTitleTodayColors1.Name = "pbTitleTodayColors1"
        Me.pbTitleTodayColors1.Size = New System.Drawing.Size(26, 22)
        Me.pbTitleTodayColors1.TabIndex = 9
        Me.pbTitleTodayColors1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbTitleTodayColors1, "Click to change")
        '
        'chkTitleVisible
        '
        Me.chkTitleVisible.Location = New System.Drawing.Point(3, 3)
        Me.chkTitleVisible.Name = "chkTitleVisible"
        Me.chkTitleVisible.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkTitleVisible.Size = New System.Drawing.Size(93, 24)
        Me.chkTitleVisible.TabIndex = 27
        Me.chkTitleVisible.Text = "Title Visible"
        Me.chkTitleVisible.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkTitleVisible.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(271, 114)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(29, 23)
        Me.Button1.TabIndex = 28
        Me.Button1.Tag = "tbTitleBarFont"
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'DesignerPanelDayViewTitleSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.chkTitleVisible)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tbTitleBarFont)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cbTitleBorderStyle)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.pbTitleBarForeColor)
        Me.Controls.Add(Me.cbTitleAppearance)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbDayViewTitle)
        Me.Controls.Add(Me.Label1)
        Me.Name = "DesignerPanelDayViewTitleSettings"
        Me.Size = New System.Drawing.Size(319, 304)
        CType(Me.pbTitleBarForeColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.pbTitleDefaultColors2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbTitleDefaultColors1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.pbTitleTodayColors2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbTitleTodayColors1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbDayViewTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbTitleAppearance As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pbTitleBarForeColor As System.Windows.Forms.PictureBox
    Friend WithEvents cbTitleBorderStyle As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tbTitleBarFont As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents pbTitleDefaultColors2 As System.Windows.Forms.PictureBox
    Friend WithEvents pbTitleDefaultColors1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents pbTitleTodayColors2 As System.Windows.Forms.PictureBox
    Friend WithEvents pbTitleTodayColors1 As System.Windows.Forms.PictureBox
    Friend WithEvents chkTitleVisible As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
End Class
