<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DesignerPanelDayViewWeekendSettings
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
        Me.pbWeekendDayColor = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkWeekendDayVisible = New System.Windows.Forms.CheckBox
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.pbWeekendDayColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbWeekendDayColor
        '
        Me.pbWeekendDayColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pbWeekendDayColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbWeekendDayColor.Location = New System.Drawing.Point(59, 44)
        Me.pbWeekendDayColor.Name = "pbWeekendDayColor"
        Me.pbWeekendDayColor.Size = New System.Drawing.Size(26, 22)
        Me.pbWeekendDayColor.TabIndex = 14
        Me.pbWeekendDayColor.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbWeekendDayColor, "Click to change")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Color"
        '
        'chkWeekendDayVisible
        '
        Me.chkWeekendDayVisible.Location = New System.Drawing.Point(3, 14)
        Me.chkWeekendDayVisible.Name = "chkWeekendDayVisible"
        Me.chkWeekendDayVisible.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkWeekendDayVisible.Size = New System.Drawing.Size(70, 24)
        Me.chkWeekendDayVisible.TabIndex = 12
        Me.chkWeekendDayVisible.Text = "Visible"
        Me.chkWeekendDayVisible.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkWeekendDayVisible.UseVisualStyleBackColor = True
        '
        'DesignerPanelDayViewWeekendSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pbWeekendDayColor)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkWeekendDayVisible)
        Me.Name = "DesignerPanelDayViewWeekendSettings"
        Me.Size = New System.Drawing.Size(150, 91)
        CType(Me.pbWeekendDayColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pbWeekendDayColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkWeekendDayVisible As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog

End Class
