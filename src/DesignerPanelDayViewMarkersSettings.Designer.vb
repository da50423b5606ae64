<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DesignerPanelDayViewMarkersSettings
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
        Me.chkMarkersVisible = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.pbMarkersTickColor = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.pbMarkersHourColor = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cbMarkersTick = New System.Windows.Forms.ComboBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        CType(Me.pbMarkersTickColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbMarkersHourColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkMarkersVisible
        '
        Me.chkMarkersVisible.Location = New System.Drawing.Point(3, 14)
        Me.chkMarkersVisible.Name = "chkMarkersVisible"
        Me.chkMarkersVisible.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkMarkersVisible.Size = New System.Drawing.Size(70, 24)
        Me.chkMarkersVisible.TabIndex = 0
        Me.chkMarkersVisible.Text = "Visible"
        Me.chkMarkersVisible.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkMarkersVisible.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Tick color"
        '
        'pbMarkersTickColor
        '
        Me.pbMarkersTickColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbMarkersTickColor.Location = New System.Drawing.Point(81, 44)
        Me.pbMarkersTickColor.Name = "pbMarkersTickColor"
        Me.pbMarkersTickColor.Size = New System.Drawing.Size(26, 22)
        Me.pbMarkersTickColor.TabIndex = 2
        Me.pbMarkersTickColor.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbMarkersTickColor, "Click to change")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Hour color"
        '
        'pbMarkersHourColor
        '
        Me.pbMarkersHourColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbMarkersHourColor.Location = New System.Drawing.Point(81, 72)
        Me.pbMarkersHourColor.Name = "pbMarkersHourColor"
        Me.pbMarkersHourColor.Size = New System.Drawing.Size(26, 22)
        Me.pbMarkersHourColor.TabIndex = 4
        Me.pbMarkersHourColor.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbMarkersHourColor, "Click to change")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 105)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(28, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Tick"
        '
        'cbMarkersTick
        '
        Me.cbMarkersTick.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMarkersTick.FormattingEnabled = True
        Me.cbMarkersTick.Items.AddRange(New Object() {"1 Minute", "5 Minutes", "10 Minutes", "15 Minutes", "30 Minutes", "60 Minutes"})
        Me.cbMarkersTick.Location = New System.Drawing.Point(81, 101)
        Me.cbMarkersTick.Name = "cbMarkersTick"
        Me.cbMarkersTick.Size = New System.Drawing.Size(156, 21)
        Me.cbMarkersTick.TabIndex = 6
        '
        'DesignerPanelDayViewMarkersSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cbMarkersTick)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.pbMarkersHourColor)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.pbMarkersTickColor)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkMarkersVisible)
        Me.Name = "DesignerPanelDayViewMarkersSettings"
        Me.Size = New System.Drawing.Size(251, 135)
        CType(Me.pbMarkersTickColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbMarkersHourColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkMarkersVisible As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pbMarkersTickColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pbMarkersHourColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbMarkersTick As System.Windows.Forms.ComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog

End Class
