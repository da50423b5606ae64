<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DesignerPanelTimebarSettings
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.pbTimeBar0030Color = New System.Windows.Forms.PictureBox
        Me.chkTimeBar00LinesVisible = New System.Windows.Forms.CheckBox
        Me.chkTimeBar00sVisible = New System.Windows.Forms.CheckBox
        Me.chkTimeBar30sVisible = New System.Windows.Forms.CheckBox
        Me.chkTimeBar30LinesVisible = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.pbTimeBarBackColor = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.pbTimeBarHourColor = New System.Windows.Forms.PictureBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkTimeBarImageStretch = New System.Windows.Forms.CheckBox
        Me.btnClearImage = New System.Windows.Forms.Button
        Me.btnLoadImage = New System.Windows.Forms.Button
        Me.pbTimeBarImage = New System.Windows.Forms.PictureBox
        Me.chkTimeBarVisible = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.nudTimeBarWidth = New System.Windows.Forms.NumericUpDown
        Me.tbTimeBarHourFont = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.tbTimeBarMinuteFont = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.cbTimeFormat = New System.Windows.Forms.ComboBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pbTimeBarBorderColor = New System.Windows.Forms.PictureBox
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.cbTimeBarBorderStyle = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        CType(Me.pbTimeBar0030Color, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbTimeBarBackColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbTimeBarHourColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.pbTimeBarImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTimeBarWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbTimeBarBorderColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(115, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "OO and 30 Texts Color"
        '
        'pbTimeBar0030Color
        '
        Me.pbTimeBar0030Color.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pbTimeBar0030Color.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbTimeBar0030Color.Location = New System.Drawing.Point(173, 44)
        Me.pbTimeBar0030Color.Name = "pbTimeBar0030Color"
        Me.pbTimeBar0030Color.Size = New System.Drawing.Size(26, 22)
        Me.pbTimeBar0030Color.TabIndex = 8
        Me.pbTimeBar0030Color.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbTimeBar0030Color, "Click to change")
        '
        'chkTimeBar00LinesVisible
        '
        Me.chkTimeBar00LinesVisible.Location = New System.Drawing.Point(18, 72)
        Me.chkTimeBar00LinesVisible.Name = "chkTimeBar00LinesVisible"
        Me.chkTimeBar00LinesVisible.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkTimeBar00LinesVisible.Size = New System.Drawing.Size(170, 24)
        Me.chkTimeBar00LinesVisible.TabIndex = 9
        Me.chkTimeBar00LinesVisible.Text = "00 Lines Visible"
        Me.chkTimeBar00LinesVisible.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkTimeBar00LinesVisible.UseVisualStyleBackColor = True
        '
        'chkTimeBar00sVisible
        '
        Me.chkTimeBar00sVisible.Location = New System.Drawing.Point(18, 93)
        Me.chkTimeBar00sVisible.Name = "chkTimeBar00sVisible"
        Me.chkTimeBar00sVisible.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkTimeBar00sVisible.Size = New System.Drawing.Size(170, 24)
        Me.chkTimeBar00sVisible.TabIndex = 10
        Me.chkTimeBar00sVisible.Text = "00 Texts Visible"
        Me.chkTimeBar00sVisible.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkTimeBar00sVisible.UseVisualStyleBackColor = True
        '
        'chkTimeBar30sVisible
        '
        Me.chkTimeBar30sVisible.Location = New System.Drawing.Point(18, 137)
        Me.chkTimeBar30sVisible.Name = "chkTimeBar30sVisible"
        Me.chkTimeBar30sVisible.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkTimeBar30sVisible.Size = New System.Drawing.Size(170, 24)
        Me.chkTimeBar30sVisible.TabIndex = 12
        Me.chkTimeBar30sVisible.Text = "30 Texts Visible"
        Me.chkTimeBar30sVisible.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkTimeBar30sVisible.UseVisualStyleBackColor = True
        '
        'chkTimeBar30LinesVisible
        '
        Me.chkTimeBar30LinesVisible.Location = New System.Drawing.Point(18, 116)
        Me.chkTimeBar30LinesVisible.Name = "chkTimeBar30LinesVisible"
        Me.chkTimeBar30LinesVisible.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkTimeBar30LinesVisible.Size = New System.Drawing.Size(170, 24)
        Me.chkTimeBar30LinesVisible.TabIndex = 11
        Me.chkTimeBar30LinesVisible.Text = "30 Lines Visible"
        Me.chkTimeBar30LinesVisible.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkTimeBar30LinesVisible.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 171)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Background Color"
        '
        'pbTimeBarBackColor
        '
        Me.pbTimeBarBackColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pbTimeBarBackColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbTimeBarBackColor.Location = New System.Drawing.Point(173, 166)
        Me.pbTimeBarBackColor.Name = "pbTimeBarBackColor"
        Me.pbTimeBarBackColor.Size = New System.Drawing.Size(26, 22)
        Me.pbTimeBarBackColor.TabIndex = 14
        Me.pbTimeBarBackColor.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbTimeBarBackColor, "Click to change")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 200)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Hour Text Color"
        '
        'pbTimeBarHourColor
        '
        Me.pbTimeBarHourColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pbTimeBarHourColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbTimeBarHourColor.Location = New System.Drawing.Point(173, 195)
        Me.pbTimeBarHourColor.Name = "pbTimeBarHourColor"
        Me.pbTimeBarHourColor.Size = New System.Drawing.Size(26, 22)
        Me.pbTimeBarHourColor.TabIndex = 16
        Me.pbTimeBarHourColor.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbTimeBarHourColor, "Click to change")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkTimeBarImageStretch)
        Me.GroupBox1.Controls.Add(Me.btnClearImage)
        Me.GroupBox1.Controls.Add(Me.btnLoadImage)
        Me.GroupBox1.Controls.Add(Me.pbTimeBarImage)
        Me.GroupBox1.Location = New System.Drawing.Point(220, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 128)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Image"
        '
        'chkTimeBarImageStretch
        '
        Me.chkTimeBarImageStretch.AutoSize = True
        Me.chkTimeBarImageStretch.Location = New System.Drawing.Point(109, 93)
        Me.chkTimeBarImageStretch.Name = "chkTimeBarImageStretch"
        Me.chkTimeBarImageStretch.Size = New System.Drawing.Size(60, 17)
        Me.chkTimeBarImageStretch.TabIndex = 3
        Me.chkTimeBarImageStretch.Text = "Stretch"
        Me.chkTimeBarImageStretch.UseVisualStyleBackColor = True
        '
        'btnClearImage
        '
        Me.btnClearImage.Enabled = False
        Me.btnClearImage.Location = New System.Drawing.Point(109, 49)
        Me.btnClearImage.Name = "btnClearImage"
        Me.btnClearImage.Size = New System.Drawing.Size(75, 23)
        Me.btnClearImage.TabIndex = 2
        Me.btnClearImage.Text = "Clear"
        Me.btnClearImage.UseVisualStyleBackColor = True
        '
        'btnLoadImage
        '
        Me.btnLoadImage.Location = New System.Drawing.Point(109, 19)
        Me.btnLoadImage.Name = "btnLoadImage"
        Me.btnLoadImage.Size = New System.Drawing.Size(75, 23)
        Me.btnLoadImage.TabIndex = 1
        Me.btnLoadImage.Text = "Load"
        Me.btnLoadImage.UseVisualStyleBackColor = True
        '
        'pbTimeBarImage
        '
        Me.pbTimeBarImage.Location = New System.Drawing.Point(6, 19)
        Me.pbTimeBarImage.Name = "pbTimeBarImage"
        Me.pbTimeBarImage.Size = New System.Drawing.Size(83, 98)
        Me.pbTimeBarImage.TabIndex = 0
        Me.pbTimeBarImage.TabStop = False
        '
        'chkTimeBarVisible
        '
        Me.chkTimeBarVisible.Location = New System.Drawing.Point(18, 12)
        Me.chkTimeBarVisible.Name = "chkTimeBarVisible"
        Me.chkTimeBarVisible.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkTimeBarVisible.Size = New System.Drawing.Size(170, 24)
        Me.chkTimeBarVisible.TabIndex = 18
        Me.chkTimeBarVisible.Text = "Visible"
        Me.chkTimeBarVisible.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkTimeBarVisible.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 232)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Width"
        '
        'nudTimeBarWidth
        '
        Me.nudTimeBarWidth.Location = New System.Drawing.Point(173, 228)
        Me.nudTimeBarWidth.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudTimeBarWidth.Name = "nudTimeBarWidth"
        Me.nudTimeBarWidth.Size = New System.Drawing.Size(53, 20)
        Me.nudTimeBarWidth.TabIndex = 20
        '
        'tbTimeBarHourFont
        '
        Me.tbTimeBarHourFont.Location = New System.Drawing.Point(173, 254)
        Me.tbTimeBarHourFont.Name = "tbTimeBarHourFont"
        Me.tbTimeBarHourFont.ReadOnly = True
        Me.tbTimeBarHourFont.Size = New System.Drawing.Size(179, 20)
        Me.tbTimeBarHourFont.TabIndex = 25
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(15, 258)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(78, 13)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "Hour Text Font"
        '
        'tbTimeBarMinuteFont
        '
        Me.tbTimeBarMinuteFont.Location = New System.Drawing.Point(173, 281)
        Me.tbTimeBarMinuteFont.Name = "tbTimeBarMinuteFont"
        Me.tbTimeBarMinuteFont.ReadOnly = True
        Me.tbTimeBarMinuteFont.Size = New System.Drawing.Size(179, 20)
        Me.tbTimeBarMinuteFont.TabIndex = 27
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 285)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 13)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Minute Text Font"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 314)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 13)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "Time Format"
        '
        'cbTimeFormat
        '
        Me.cbTimeFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTimeFormat.FormattingEnabled = True
        Me.cbTimeFormat.Items.AddRange(New Object() {"12 Hours", "24 Hours"})
        Me.cbTimeFormat.Location = New System.Drawing.Point(173, 311)
        Me.cbTimeFormat.Name = "cbTimeFormat"
        Me.cbTimeFormat.Size = New System.Drawing.Size(79, 21)
        Me.cbTimeFormat.TabIndex = 29
        '
        'pbTimeBarBorderColor
        '
        Me.pbTimeBarBorderColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pbTimeBarBorderColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbTimeBarBorderColor.Location = New System.Drawing.Point(173, 372)
        Me.pbTimeBarBorderColor.Name = "pbTimeBarBorderColor"
        Me.pbTimeBarBorderColor.Size = New System.Drawing.Size(26, 22)
        Me.pbTimeBarBorderColor.TabIndex = 35
        Me.pbTimeBarBorderColor.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbTimeBarBorderColor, "Click to change")
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(358, 254)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(29, 23)
        Me.Button1.TabIndex = 30
        Me.Button1.Tag = "tbTimeBarHourFont"
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(358, 281)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(29, 23)
        Me.Button2.TabIndex = 31
        Me.Button2.Tag = "tbTimeBarMinuteFont"
        Me.Button2.Text = "..."
        Me.Button2.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.Filter = "Image Files(*.BMP;*.JPG;*.GIF)|*.BMP;*.JPG;*.GIF"
        '
        'cbTimeBarBorderStyle
        '
        Me.cbTimeBarBorderStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTimeBarBorderStyle.FormattingEnabled = True
        Me.cbTimeBarBorderStyle.Items.AddRange(New Object() {"None", "Fixed Single"})
        Me.cbTimeBarBorderStyle.Location = New System.Drawing.Point(173, 340)
        Me.cbTimeBarBorderStyle.Name = "cbTimeBarBorderStyle"
        Me.cbTimeBarBorderStyle.Size = New System.Drawing.Size(103, 21)
        Me.cbTimeBarBorderStyle.TabIndex = 33
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(15, 343)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 13)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "Border Style"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 377)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 13)
        Me.Label8.TabIndex = 34
        Me.Label8.Text = "Border Color"
        '
        'DesignerPanelTimebarSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.pbTimeBarBorderColor)
        Me.Controls.Add(Me.cbTimeBarBorderStyle)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cbTimeFormat)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.tbTimeBarMinuteFont)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.tbTimeBarHourFont)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.nudTimeBarWidth)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.chkTimeBarVisible)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.pbTimeBarHourColor)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.pbTimeBarBackColor)
        Me.Controls.Add(Me.chkTimeBar30sVisible)
        Me.Controls.Add(Me.chkTimeBar30LinesVisible)
        Me.Controls.Add(Me.chkTimeBar00sVisible)
        Me.Controls.Add(Me.chkTimeBar00LinesVisible)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pbTimeBar0030Color)
        Me.Name = "DesignerPanelTimebarSettings"
        Me.Size = New System.Drawing.Size(454, 404)
        CType(Me.pbTimeBar0030Color, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbTimeBarBackColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbTimeBarHourColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.pbTimeBarImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTimeBarWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbTimeBarBorderColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pbTimeBar0030Color As System.Windows.Forms.PictureBox
    Friend WithEvents chkTimeBar00LinesVisible As System.Windows.Forms.CheckBox
    Friend WithEvents chkTimeBar00sVisible As System.Windows.Forms.CheckBox
    Friend WithEvents chkTimeBar30sVisible As System.Windows.Forms.CheckBox
    Friend WithEvents chkTimeBar30LinesVisible As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pbTimeBarBackColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pbTimeBarHourColor As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnLoadImage As System.Windows.Forms.Button
    Friend WithEvents pbTimeBarImage As System.Windows.Forms.PictureBox
    Friend WithEvents chkTimeBarImageStretch As System.Windows.Forms.CheckBox
    Friend WithEvents btnClearImage As System.Windows.Forms.Button
    Friend WithEvents chkTimeBarVisible As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudTimeBarWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents tbTimeBarHourFont As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tbTimeBarMinuteFont As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbTimeFormat As System.Windows.Forms.ComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cbTimeBarBorderStyle As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents pbTimeBarBorderColor As System.Windows.Forms.PictureBox
End Class
