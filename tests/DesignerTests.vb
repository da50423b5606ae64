''' <summary>
''' Opens the designer form on a live DayView and checks that its pages show, edit and restore that
''' DayView's settings. ShowDesigner binds a DesignerForm to the DayView and shows it. SelectPage
''' brings the tab holding the tree forward, then selects the node whose Tag names a page, found by
''' the recursive FindNode. PickColor sets a swatch's BackColor before the click, because the
''' markers page's handler opens its dialog on that colour and stores it on OK. The tests cover the
''' markers and title pages, tick coarsening, Cancel, and Clone.
''' </summary>
Public Class DesignerTests

    Private Shared Function ShowDesigner(ByVal dv As DayView) As DesignerForm
        Dim frm As New DesignerForm
        frm.objDayView = dv
        frm.StartPosition = FormStartPosition.Manual
        frm.Location = New Point(460, 0)
        Ui.Show(frm)
        Return frm
    End Function

    Private Shared Sub SelectPage(ByVal frm As DesignerForm, ByVal tag As String)
        ' The tree's parent is converted implicitly to TabPage, and that tab's parent to
        ' TabControl; other parents would throw.
        Dim tab As TabPage = frm.TreeView1.Parent
        DirectCast(tab.Parent, TabControl).SelectedTab = tab
        ' An unknown tag makes FindNode return Nothing, which clears the selection instead of
        ' failing.
        frm.TreeView1.SelectedNode = FindNode(frm.TreeView1.Nodes, tag)
        Ui.Pump(100)
    End Sub

    ''' <summary>
    ''' Depth-first pre-order search: a node is tested before its children, so the first match in
    ''' tree order wins. With the string on the left, a Nothing Tag compares false instead of
    ''' throwing.
    ''' </summary>
    Private Shared Function FindNode(ByVal nodes As TreeNodeCollection, ByVal tag As String) As TreeNode
        For Each node As TreeNode In nodes
            If tag.Equals(node.Tag) Then Return node
            Dim inner As TreeNode = FindNode(node.Nodes, tag)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    ''' <summary>Picks a colour in a swatch's ColorDialog, as a user would.</summary>
    Private Shared Sub PickColor(ByVal swatch As PictureBox, ByVal col As Color)
        ' The swatch already holds the wanted colour when clicked, so accepting the dialog hands
        ' that same colour back.
        swatch.BackColor = col
        Ui.Answering("OK", Sub() Ui.Click(swatch, 5, 5))
    End Sub

    <Fact>
    Public Sub EveryTreeNodeShowsItsPage()
        Ui.Run(Sub()
                   Dim errors As New List(Of Exception)
                   Dim dv As DayView = Ui.ShowDayView(errors)
                   Dim frm As DesignerForm = ShowDesigner(dv)
                   Dim tags As New List(Of String)
                   ' walk is declared as Nothing first so the lambda can call itself. Unlike
                   ' FindNode, it collects every tagged node.
                   Dim walk As Action(Of TreeNodeCollection) = Nothing
                   walk = Sub(nodes)
                              For Each node As TreeNode In nodes
                                  If node.Tag IsNot Nothing Then tags.Add(node.Tag.ToString)
                                  walk(node.Nodes)
                              Next
                          End Sub
                   walk(frm.TreeView1.Nodes)
                   ' The test expects twelve tagged nodes. Each tag also serves as the control key
                   ' in gbPages.Controls.
                   Assert.Equal(12, tags.Count)
                   For Each tag As String In tags
                       SelectPage(frm, tag)
                       Dim page As Control = frm.gbPages.Controls(tag)
                       Assert.True(page.Visible, tag)
                       ' Each selected page must be visible and fill the group box.
                       Assert.Equal(DockStyle.Fill, page.Dock)
                   Next

                   ' The Appearance page loads a scroll value past its designed maximum of 255.
                   dv.HourHeight = 500
                   dv.MarkersTick = MarkerTimeSnapSize.ap1Minute
                   dv.ScrollValue = 1000
                   frm.panDayViewAppearance.LoadProperties(dv)
                   ' The up-down must show 1000 rather than a clamped value.
                   Assert.Equal(1000, frm.panDayViewAppearance.nudScrollValue.Value)
                   Assert.Empty(errors)
               End Sub)
    End Sub

    <Fact>
    Public Sub MarkersPageShowsAndChangesTheLiveDayView()
        Ui.Run(Sub()
                   Dim errors As New List(Of Exception)
                   Dim dv As DayView = Ui.ShowDayView(errors)
                   Dim frm As DesignerForm = ShowDesigner(dv)
                   SelectPage(frm, "panDayViewMarkersSettings")
                   Dim page As DesignerPanelDayViewMarkersSettings = frm.panDayViewMarkersSettings
                   Assert.True(page.Visible)
                   ' A fresh DayView is expected to have markers on and tick index 3, which is
                   ' ap15Minutes by the page's mapping.
                   Assert.True(page.chkMarkersVisible.Checked)
                   Assert.Equal(dv.MarkersTickColor, page.pbMarkersTickColor.BackColor)
                   Assert.Equal(dv.MarkersHourColor, page.pbMarkersHourColor.BackColor)
                   Assert.Equal(3, page.cbMarkersTick.SelectedIndex)

                   page.chkMarkersVisible.Checked = False
                   Assert.False(dv.MarkersVisible)
                   ' Markers are switched back on so the pixel counts below can see them.
                   page.chkMarkersVisible.Checked = True
                   ' Index 4 maps to ap30Minutes in cbMarkersTick_SelectedIndexChanged.
                   page.cbMarkersTick.SelectedIndex = 4
                   Assert.Equal(MarkerTimeSnapSize.ap30Minutes, dv.MarkersTick)
                   PickColor(page.pbMarkersTickColor, Color.Red)
                   Assert.Equal(Color.Red, dv.MarkersTickColor)
                   PickColor(page.pbMarkersHourColor, Color.Blue)
                   Assert.Equal(Color.Blue, dv.MarkersHourColor)
                   Ui.Pump(200)
                   ' More than 100 pixels of each colour show the new colours were drawn, not only
                   ' stored.
                   Assert.True(Ui.CountPixels(dv.DayViewPanel1, Color.Red) > 100)
                   Assert.True(Ui.CountPixels(dv.DayViewPanel1, Color.Blue) > 100)
                   Assert.Empty(errors)
               End Sub)
    End Sub

    <Fact>
    Public Sub OneMinuteMarkersAreCoarsenedUntilTicksAreSixPixelsApart()
        Ui.Run(Sub()
                   Dim errors As New List(Of Exception)
                   Dim dv As DayView = Ui.ShowDayView(errors)
                   ' The expected coarsening below depends on this default of 40 px per hour.
                   Assert.Equal(40, dv.HourHeightReal)
                   dv.MarkersTick = MarkerTimeSnapSize.ap1Minute
                   ' 40 px an hour: 1 and 5 minutes are under 6 px, 10 minutes are 6.7 px.
                   Assert.Equal(MarkerTimeSnapSize.ap10Minutes, dv.MarkersTick)
                   Assert.Empty(errors)
               End Sub)
    End Sub

    <Fact>
    Public Sub TitleGradientSwatchesChangeTheLiveTitle()
        Ui.Run(Sub()
                   Dim errors As New List(Of Exception)
                   Dim dv As DayView = Ui.ShowDayView(errors)
                   Dim frm As DesignerForm = ShowDesigner(dv)
                   SelectPage(frm, "panDayViewTitleSettings")
                   Dim page As DesignerPanelDayViewTitleSettings = frm.panDayViewTitleSettings
                   PickColor(page.pbTitleDefaultColors1, Color.Red)
                   PickColor(page.pbTitleDefaultColors2, Color.Green)
                   PickColor(page.pbTitleTodayColors1, Color.Blue)
                   PickColor(page.pbTitleTodayColors2, Color.Yellow)
                   ' Each array is the first and second swatch of one gradient, compared element
                   ' by element.
                   Assert.Equal({Color.Red, Color.Green}, dv.TitleBarDefaultColors)
                   Assert.Equal({Color.Blue, Color.Yellow}, dv.TitleBarTodayColors)
                   ' With no title theme the bar is filled with the first default colour.
                   Assert.True(Ui.CountPixels(dv.pboxTitle, Color.Red) > 1000)
                   Assert.Empty(errors)
               End Sub)
    End Sub

    <Fact>
    Public Sub CancelRestoresEveryCloneableSetting()
        Ui.Run(Sub()
                   Dim errors As New List(Of Exception)
                   Dim dv As DayView = Ui.ShowDayView(errors)
                   Dim frm As DesignerForm = ShowDesigner(dv)
                   ' These four changes go to the DayView directly. Cancel (Button2) is expected
                   ' to bring back the values it had before them: FixedSingle, LightYellow,
                   ' ap15Minutes and 50.
                   dv.BorderStyle = dvTitleBorderStyle.None
                   dv.WorkDayColor = Color.Red
                   dv.MarkersTick = MarkerTimeSnapSize.ap60Minutes
                   dv.TimeBarWidth = 80
                   frm.Button2.PerformClick()
                   Ui.Pump(100)
                   Assert.Equal(dvTitleBorderStyle.FixedSingle, dv.BorderStyle)
                   Assert.Equal(Color.LightYellow, dv.WorkDayColor)
                   Assert.Equal(MarkerTimeSnapSize.ap15Minutes, dv.MarkersTick)
                   Assert.Equal(50, dv.TimeBarWidth)
                   Assert.Empty(errors)
               End Sub)
    End Sub

    <Fact>
    Public Sub CloneCopiesBorderStyle()
        Ui.Run(Sub()
                   Dim errors As New List(Of Exception)
                   Dim dv As DayView = Ui.ShowDayView(errors)
                   dv.BorderStyle = dvTitleBorderStyle.None
                   dv.HighlightColor = Color.Red
                   ' The copy is a separate DayView, disposed here once its two properties are
                   ' checked.
                   Dim copy As DayView = dv.Clone()
                   Assert.Equal(dvTitleBorderStyle.None, copy.BorderStyle)
                   Assert.Equal(Color.Red, copy.HighlightColor)
                   copy.Dispose()
                   Assert.Empty(errors)
               End Sub)
    End Sub

End Class
