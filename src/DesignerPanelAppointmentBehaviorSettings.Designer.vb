<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DesignerPanelAppointmentBehaviorSettings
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
        Me.chkAllowDrag = New System.Windows.Forms.CheckBox
        Me.chkCtlAllowDrop = New System.Windows.Forms.CheckBox
        Me.chkAllowItemDrag = New System.Windows.Forms.CheckBox
        Me.chkAllowItemStretch = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkStopItemWorkDay = New System.Windows.Forms.CheckBox
        Me.chkStopItemOverlap = New System.Windows.Forms.CheckBox
        Me.chkStopDragStretchWorkDay = New System.Windows.Forms.CheckBox
        Me.chkStopDragStretchOverlap = New System.Windows.Forms.CheckBox
        Me.chkStopAdditemWorkDay = New System.Windows.Forms.CheckBox
        Me.chkStopAdditemOverlap = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkAllowDrag
        '
        Me.chkAllowDrag.Location = New System.Drawing.Point(6, 19)
        Me.chkAllowDrag.Name = "chkAllowDrag"
        Me.chkAllowDrag.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkAllowDrag.Size = New System.Drawing.Size(119, 24)
        Me.chkAllowDrag.TabIndex = 0
        Me.chkAllowDrag.Text = "Drag"
        Me.chkAllowDrag.UseVisualStyleBackColor = True
        '
        'chkCtlAllowDrop
        '
        Me.chkCtlAllowDrop.Location = New System.Drawing.Point(6, 49)
        Me.chkCtlAllowDrop.Name = "chkCtlAllowDrop"
        Me.chkCtlAllowDrop.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkCtlAllowDrop.Size = New System.Drawing.Size(119, 24)
        Me.chkCtlAllowDrop.TabIndex = 1
        Me.chkCtlAllowDrop.Text = "Drop"
        Me.chkCtlAllowDrop.UseVisualStyleBackColor = True
        '
        'chkAllowItemDrag
        '
        Me.chkAllowItemDrag.Location = New System.Drawing.Point(6, 79)
        Me.chkAllowItemDrag.Name = "chkAllowItemDrag"
        Me.chkAllowItemDrag.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkAllowItemDrag.Size = New System.Drawing.Size(119, 24)
        Me.chkAllowItemDrag.TabIndex = 2
        Me.chkAllowItemDrag.Text = "Item Drag"
        Me.chkAllowItemDrag.UseVisualStyleBackColor = True
        '
        'chkAllowItemStretch
        '
        Me.chkAllowItemStretch.Location = New System.Drawing.Point(6, 109)
        Me.chkAllowItemStretch.Name = "chkAllowItemStretch"
        Me.chkAllowItemStretch.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkAllowItemStretch.Size = New System.Drawing.Size(119, 24)
        Me.chkAllowItemStretch.TabIndex = 3
        Me.chkAllowItemStretch.Text = "Item Stretch"
        Me.chkAllowItemStretch.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkAllowDrag)
        Me.GroupBox1.Controls.Add(Me.chkAllowItemStretch)
        Me.GroupBox1.Controls.Add(Me.chkCtlAllowDrop)
        Me.GroupBox1.Controls.Add(Me.chkAllowItemDrag)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(155, 160)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Allow"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkStopItemWorkDay)
        Me.GroupBox2.Controls.Add(Me.chkStopItemOverlap)
        Me.GroupBox2.Controls.Add(Me.chkStopDragStretchWorkDay)
        Me.GroupBox2.Controls.Add(Me.chkStopDragStretchOverlap)
        Me.GroupBox2.Controls.Add(Me.chkStopAdditemWorkDay)
        Me.GroupBox2.Controls.Add(Me.chkStopAdditemOverlap)
        Me.GroupBox2.Location = New System.Drawing.Point(164, 15)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(232, 205)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Stop"
        '
        'chkStopItemWorkDay
        '
        Me.chkStopItemWorkDay.Location = New System.Drawing.Point(6, 163)
        Me.chkStopItemWorkDay.Name = "chkStopItemWorkDay"
        Me.chkStopItemWorkDay.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkStopItemWorkDay.Size = New System.Drawing.Size(134, 24)
        Me.chkStopItemWorkDay.TabIndex = 6
        Me.chkStopItemWorkDay.Text = "Item Workday"
        Me.chkStopItemWorkDay.UseVisualStyleBackColor = True
        '
        'chkStopItemOverlap
        '
        Me.chkStopItemOverlap.Location = New System.Drawing.Point(6, 133)
        Me.chkStopItemOverlap.Name = "chkStopItemOverlap"
        Me.chkStopItemOverlap.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkStopItemOverlap.Size = New System.Drawing.Size(134, 24)
        Me.chkStopItemOverlap.TabIndex = 5
        Me.chkStopItemOverlap.Text = "Item Overlap"
        Me.chkStopItemOverlap.UseVisualStyleBackColor = True
        '
        'chkStopDragStretchWorkDay
        '
        Me.chkStopDragStretchWorkDay.Location = New System.Drawing.Point(6, 106)
        Me.chkStopDragStretchWorkDay.Name = "chkStopDragStretchWorkDay"
        Me.chkStopDragStretchWorkDay.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkStopDragStretchWorkDay.Size = New System.Drawing.Size(134, 24)
        Me.chkStopDragStretchWorkDay.TabIndex = 4
        Me.chkStopDragStretchWorkDay.Text = "Drag/Stretch Workday"
        Me.chkStopDragStretchWorkDay.UseVisualStyleBackColor = True
        '
        'chkStopDragStretchOverlap
        '
        Me.chkStopDragStretchOverlap.Location = New System.Drawing.Point(6, 76)
        Me.chkStopDragStretchOverlap.Name = "chkStopDragStretchOverlap"
        Me.chkStopDragStretchOverlap.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkStopDragStretchOverlap.Size = New System.Drawing.Size(134, 24)
        Me.chkStopDragStretchOverlap.TabIndex = 3
        Me.chkStopDragStretchOverlap.Text = "Drag/Stretch Overlap"
        Me.chkStopDragStretchOverlap.UseVisualStyleBackColor = True
        '
        'chkStopAdditemWorkDay
        '
        Me.chkStopAdditemWorkDay.Location = New System.Drawing.Point(6, 46)
        Me.chkStopAdditemWorkDay.Name = "chkStopAdditemWorkDay"
        Me.chkStopAdditemWorkDay.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkStopAdditemWorkDay.Size = New System.Drawing.Size(134, 24)
        Me.chkStopAdditemWorkDay.TabIndex = 2
        Me.chkStopAdditemWorkDay.Text = "Add Item WorkDay"
        Me.chkStopAdditemWorkDay.UseVisualStyleBackColor = True
        '
        'chkStopAdditemOverlap
        '
        Me.chkStopAdditemOverlap.Location = New System.Drawing.Point(6, 16)
        Me.chkStopAdditemOverlap.Name = "chkStopAdditemOverlap"
        Me.chkStopAdditemOverlap.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkStopAdditemOverlap.Size = New System.Drawing.Size(134, 24)
        Me.chkStopAdditemOverlap.TabIndex = 1
        Me.chkStopAdditemOverlap.Text = "Add Item Overlap"
        Me.chkStopAdditemOverlap.UseVisualStyleBackColor = True
        '
        'DesignerPanelAppointmentBehaviorSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "DesignerPanelAppointmentBehaviorSettings"
        Me.Size = New System.Drawing.Size(399, 223)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkAllowDrag As System.Windows.Forms.CheckBox
    Friend WithEvents chkCtlAllowDrop As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllowItemDrag As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllowItemStretch As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkStopAdditemOverlap As System.Windows.Forms.CheckBox
    Friend WithEvents chkStopAdditemWorkDay As System.Windows.Forms.CheckBox
    Friend WithEvents chkStopDragStretchOverlap As System.Windows.Forms.CheckBox
    Friend WithEvents chkStopDragStretchWorkDay As System.Windows.Forms.CheckBox
    Friend WithEvents chkStopItemOverlap As System.Windows.Forms.CheckBox
    Friend WithEvents chkStopItemWorkDay As System.Windows.Forms.CheckBox

End Class
