Partial Class DayViewPanel
    Inherits System.Windows.Forms.Panel

    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.objToolTipTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'objToolTipTimer
        '
        Me.objToolTipTimer.Enabled = True
        Me.objToolTipTimer.Interval = 1000
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents objToolTipTimer As System.Windows.Forms.Timer

End Class
