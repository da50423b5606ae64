<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DesignerPanelAppointmentGeneral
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.nudMaxAppointments = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.cbTimeSnap = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.panItemIconImageList = New System.Windows.Forms.Panel
        Me.btnRemoveImage = New System.Windows.Forms.Button
        Me.btnAddImage = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        CType(Me.nudMaxAppointments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(170, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Maximum Number of Appointments"
        '
        'nudMaxAppointments
        '
        Me.nudMaxAppointments.Location = New System.Drawing.Point(181, 17)
        Me.nudMaxAppointments.Name = "nudMaxAppointments"
        Me.nudMaxAppointments.Size = New System.Drawing.Size(56, 20)
        Me.nudMaxAppointments.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Time Snap"
        '
        'cbTimeSnap
        '
        Me.cbTimeSnap.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTimeSnap.FormattingEnabled = True
        Me.cbTimeSnap.Items.AddRange(New Object() {"1 Minute", "5 Minutes", "10 Minutes", "15 Minutes", "30 Minutes", "60 Minutes"})
        Me.cbTimeSnap.Location = New System.Drawing.Point(81, 52)
        Me.cbTimeSnap.Name = "cbTimeSnap"
        Me.cbTimeSnap.Size = New System.Drawing.Size(156, 21)
        Me.cbTimeSnap.TabIndex = 3
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.panItemIconImageList)
        Me.GroupBox1.Controls.Add(Me.btnRemoveImage)
        Me.GroupBox1.Controls.Add(Me.btnAddImage)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 85)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(230, 155)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Images List"
        Me.GroupBox1.Visible = False
        '
        'panItemIconImageList
        '
        Me.panItemIconImageList.AutoScroll = True
        Me.panItemIconImageList.Location = New System.Drawing.Point(6, 20)
        Me.panItemIconImageList.Name = "panItemIconImageList"
        Me.panItemIconImageList.Size = New System.Drawing.Size(121, 129)
        Me.panItemIconImageList.TabIndex = 3
        '
        'btnRemoveImage
        '
        Me.btnRemoveImage.Enabled = False
        Me.btnRemoveImage.Location = New System.Drawing.Point(133, 50)
        Me.btnRemoveImage.Name = "btnRemoveImage"
        Me.btnRemoveImage.Size = New System.Drawing.Size(75, 23)
        Me.btnRemoveImage.TabIndex = 2
        Me.btnRemoveImage.Text = "Remove"
        Me.btnRemoveImage.UseVisualStyleBackColor = True
        '
        'btnAddImage
        '
        Me.btnAddImage.Location = New System.Drawing.Point(133, 20)
        Me.btnAddImage.Name = "btnAddImage"
        Me.btnAddImage.Size = New System.Drawing.Size(75, 23)
        Me.btnAddImage.TabIndex = 1
        Me.btnAddImage.Text = "Add"
        Me.btnAddImage.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.Filter = "Image Files(*.BMP;*.JPG;*.GIF)|*.BMP;*.JPG;*.GIF|All files (*.*)|*.*"
        '
        'DesignerPanelAppointmentGeneral
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cbTimeSnap)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.nudMaxAppointments)
        Me.Controls.Add(Me.Label1)
        Me.Name = "DesignerPanelAppointmentGeneral"
        Me.Size = New System.Drawing.Size(251, 243)
        CType(Me.nudMaxAppointments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudMaxAppointments As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbTimeSnap As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnRemoveImage As System.Windows.Forms.Button
    Friend WithEvents btnAddImage As System.Windows.Forms.Button
    Friend WithEvents panItemIconImageList As System.Windows.Forms.Panel
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

End Class
