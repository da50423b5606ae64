' Lets the user edit a DayView in place and either keep the changes or roll them back. The caller
' must set objDayView before the form loads. Load clones it as a backup, sets the four theme
' combos from it, and hands the same live object to every settings panel. Combo changes write
' straight to the live DayView, so edits take effect at once. Button2 restores attribute-marked
' properties from the backup and closes, Button1 closes and keeps the edits, and closing always
' disposes the backup.
Imports System.Reflection

''' <summary>
''' Designer form class
''' </summary>
Friend Class DesignerForm

    ''' <summary>
    ''' Live object edited in place. If it is Nothing when the form loads, Load does nothing, no
    ''' backup is made, and Button2 restores nothing.
    ''' </summary>
    Friend objDayView As DayView
    ''' <summary>
    ''' Snapshot taken at load and owned by this form. It is only read by Button2 and is disposed in
    ''' FormClosing.
    ''' </summary>
    Private objDayViewBackup As DayView
    ''' <summary>
    ''' When the caller sets this, the next activation closes the form.
    ''' </summary>
    Friend isNeedToClose As Boolean
    ''' <summary>
    ''' Raised while Load sets the combos, so their SelectedIndexChanged handlers skip writing those
    ''' same values back to the DayView.
    ''' </summary>
    Private isLoading As Boolean = False

#Region " Form events "

    Private Sub DesignerForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If isNeedToClose Then
            Me.Close()
        End If
    End Sub

    Private Sub DesignerForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not objDayView Is Nothing Then
            ' The clone is taken before any panel loads, so the backup holds the state as it was
            ' when the form opened.
            Me.objDayViewBackup = CType(objDayView.Clone, DayView)

            Me.isLoading = True
            ' The combo index is taken as the enum's numeric value, so the combo items must follow
            ' the enum order. The handlers below treat index 0 as None and 1 as Outlook2007.
            Me.cbTitleTheme.SelectedIndex = Convert.ToInt16(objDayView.TitleTheme)
            Me.cbAppointmentTheme.SelectedIndex = Convert.ToInt16(objDayView.AppTheme)
            Me.cbControlTheme.SelectedIndex = Convert.ToInt16(objDayView.ControlTheme)
            Me.cbTimebarTheme.SelectedIndex = Convert.ToInt16(objDayView.TimebarTheme)
            Me.isLoading = False

            Me.panDayViewGeneral.LoadProperties(Me.objDayView)
            Me.panDayViewLunchBreakSettings.LoadProperties(Me.objDayView)
            Me.panDayViewAppearance.LoadProperties(Me.objDayView)
            Me.panAppointmentBehaviorSettings.LoadProperties(Me.objDayView)
            Me.panAppointmentAppearanceSettings.LoadProperties(Me.objDayView)
            Me.panTimebarSettings.LoadProperties(Me.objDayView)
            Me.panDayViewTitleSettings.LoadProperties(Me.objDayView)
            Me.panAppointmentDataSourceSettings.LoadProperties(Me.objDayView)
            Me.panAppointmentGeneral.LoadProperties(Me.objDayView)
            Me.panDayViewMarkersSettings.LoadProperties(Me.objDayView)
            Me.panDayViewWorkdaySettings.LoadProperties(Me.objDayView)
            Me.panDayViewWeekendSettings.LoadProperties(Me.objDayView)
        End If

    End Sub

    Private Sub cbTitleTheme_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbTitleTheme.SelectedIndexChanged
        If Me.isLoading = False Then
            ' Any index other than 0 or 1 leaves the theme unchanged.
            Select Case Me.cbTitleTheme.SelectedIndex
                Case 0
                    Me.objDayView.TitleTheme = dvTheme.None
                Case 1
                    Me.objDayView.TitleTheme = dvTheme.Outlook2007
            End Select
        End If
    End Sub

    Private Sub cbAppointmentTheme_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbAppointmentTheme.SelectedIndexChanged
        If Me.isLoading = False Then
            Select Case Me.cbAppointmentTheme.SelectedIndex
                Case 0
                    Me.objDayView.AppTheme = dvTheme.None
                Case 1
                    Me.objDayView.AppTheme = dvTheme.Outlook2007
            End Select
        End If
    End Sub

    Private Sub cbControlTheme_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbControlTheme.SelectedIndexChanged
        If Me.isLoading = False Then
            Select Case Me.cbControlTheme.SelectedIndex
                Case 0
                    Me.objDayView.ControlTheme = dvTheme.None
                Case 1
                    Me.objDayView.ControlTheme = dvTheme.Outlook2007
            End Select
        End If
    End Sub

    Private Sub cbTimebarTheme_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbTimebarTheme.SelectedIndexChanged
        If Me.isLoading = False Then
            Select Case Me.cbTimebarTheme.SelectedIndex
                Case 0
                    Me.objDayView.TimebarTheme = dvTheme.None
                Case 1
                    Me.objDayView.TimebarTheme = dvTheme.Outlook2007
            End Select
        End If
    End Sub

    Private Sub cbCommonTheme_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCommonTheme.SelectedIndexChanged
        If Me.isLoading = False Then
            ' Each assignment raises that combo's own handler, which applies the theme. If a combo
            ' already shows the chosen index, no event fires and its theme is not written again.
            Me.cbTitleTheme.SelectedIndex = Me.cbCommonTheme.SelectedIndex
            Me.cbAppointmentTheme.SelectedIndex = Me.cbCommonTheme.SelectedIndex
            Me.cbControlTheme.SelectedIndex = Me.cbCommonTheme.SelectedIndex
            Me.cbTimebarTheme.SelectedIndex = Me.cbCommonTheme.SelectedIndex
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Not Me.objDayView Is Nothing And Not Me.objDayViewBackup Is Nothing Then
            ' A property is copied back only if its last Cloneable attribute reports IsCloneable
            ' True and it can be both read and written. For example, an unmarked property keeps
            ' its edited value.
            For Each objProperty As PropertyInfo In Me.objDayViewBackup.GetType().GetProperties()
                Dim isCloneable As Boolean = False
                For Each objAttribute As System.Attribute In objProperty.GetCustomAttributes(False)
                    If TypeOf objAttribute Is Cloneable Then
                        isCloneable = DirectCast(objAttribute, Cloneable).IsCloneable
                    End If
                Next
                If isCloneable And objProperty.CanRead And objProperty.CanWrite Then
                    Try
                        ' A failure while copying one property is swallowed, so the remaining
                        ' properties are still restored.
                        objProperty.SetValue(Me.objDayView, objProperty.GetValue(Me.objDayViewBackup, Nothing), Nothing)
                    Catch
                    End Try
                End If
            Next
        End If
        ' The form closes whether or not any restore took place.
        Me.Close()
    End Sub

    Private Sub DesignerForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not Me.objDayViewBackup Is Nothing Then
            ' This runs on every close path, including Button1 and isNeedToClose, so the backup
            ' never outlives the form.
            Me.objDayViewBackup.Dispose()
        End If
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' Every page is hidden and undocked first, so at most one page is shown after the
        ' selection.
        For Each objControl As Control In Me.gbPages.Controls
            If TypeOf objControl Is UserControl Then
                objControl.Dock = DockStyle.None
                objControl.Visible = False
            End If
        Next
        If Not e.Node.Tag Is Nothing Then
            ' A node with a Nothing or empty Tag leaves all pages hidden and keeps the previous
            ' group title.
            If e.Node.Tag.ToString <> "" Then
                For Each objControl As Control In Me.gbPages.Controls
                    If TypeOf objControl Is UserControl Then
                        ' Pages are matched by control Name. The group box title then takes the
                        ' node's text.
                        If objControl.Name = e.Node.Tag.ToString Then
                            objControl.Visible = True
                            objControl.Dock = DockStyle.Fill
                            DirectCast(objControl, UserControl).BorderStyle = BorderStyle.None
                            Me.gbPages.Text = e.Node.Text
                        End If
                    End If
                Next
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Closes without restoring, so all edits already applied to the DayView stay.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
