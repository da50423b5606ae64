Partial Class DayViewPanel2
    Inherits Panel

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

    Friend WithEvents objToolTipTimer As Timer = New Timer
End Class
