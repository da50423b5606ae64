Module Program

    <STAThread()> _
    Sub Main(ByVal args() As String)
        If args.Length > 0 AndAlso args(0) = "designer" Then
            Application.Run(DesignerHost())
        Else
            Application.Run(DayForm())
        End If
    End Sub

    ''' <summary>
    ''' A DayView docked Fill on today's date with three timed items and one all-day item.
    ''' </summary>
    Private Function DayForm() As Form
        Dim frm As New Form
        frm.Text = "DayView example"
        frm.Size = New Size(500, 700)
        Dim dv As New DayView
        dv.Dock = DockStyle.Fill
        frm.Controls.Add(dv)
        dv.AddItem(Date.Today.AddHours(9), Date.Today.AddHours(10), Date.Today, "Team meeting")
        dv.AddItem(Date.Today.AddHours(11), Date.Today.AddHours(11.5), Date.Today, "Call the bank", "LightGreen")
        dv.AddItem(Date.Today.AddHours(14), Date.Today.AddHours(16), Date.Today, "Write the report", addTitle:=True, addTitleString:="Report")
        dv.AddItem(Date.Today, Date.Today, Date.Today, "Conference", addIsAllDayApp:=True)
        dv.Refresh()
        Return frm
    End Function

    ''' <summary>
    ''' Plays the Visual Studio designer's part: a design surface with a Form root, a menu command
    ''' service that shows the designer verbs as a context menu, and a DayView created through the
    ''' designer host, so that TestControlDesigner is its designer.
    ''' </summary>
    Private Function DesignerHost() As Form
        Dim surface As New DesignSurface(GetType(Form))
        Dim services As IServiceContainer = surface.GetService(GetType(IServiceContainer))
        services.AddService(GetType(IMenuCommandService), New VerbMenuService(surface))
        Dim host As IDesignerHost = surface.GetService(GetType(IDesignerHost))
        Dim root As Form = host.RootComponent
        root.Size = New Size(480, 620)
        Dim dv As DayView = host.CreateComponent(GetType(DayView))
        dv.Size = New Size(450, 560)
        root.Controls.Add(dv)

        Dim frm As New Form
        frm.Text = "DayView designer host"
        frm.Size = New Size(520, 680)
        Dim view As Control = surface.View
        view.Dock = DockStyle.Fill
        frm.Controls.Add(view)

        ' Form.Activated is not raised under mono, so the first DesignerForm, the one that is
        ' meant to close itself on activation (isNeedToClose), is closed here.
        Dim watcher As New Timer
        watcher.Interval = 200
        AddHandler watcher.Tick, Sub()
                                     For Each openForm As Form In Application.OpenForms
                                         Dim needToClose As Reflection.FieldInfo = openForm.GetType().GetField("isNeedToClose", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                                         If needToClose IsNot Nothing AndAlso needToClose.GetValue(openForm) Then
                                             openForm.Close()
                                             Exit For
                                         End If
                                     Next
                                 End Sub
        watcher.Start()
        Return frm
    End Function

    Private Class VerbMenuService
        Inherits MenuCommandService

        Private ReadOnly objView As Control

        Public Sub New(ByVal surface As DesignSurface)
            MyBase.New(surface)
            objView = surface.View
        End Sub

        Public Overrides Sub ShowContextMenu(ByVal menuID As CommandID, ByVal x As Integer, ByVal y As Integer)
            Dim menu As New ContextMenuStrip
            For Each verb As DesignerVerb In Verbs
                Dim objVerb As DesignerVerb = verb
                menu.Items.Add(verb.Text, Nothing, Sub() objVerb.Invoke())
            Next
            menu.Show(objView, objView.PointToClient(New Point(x, y)))
        End Sub
    End Class

End Module
