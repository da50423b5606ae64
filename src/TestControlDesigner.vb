' Adds a "DayView Designer" verb to the design-time context menu of the control being designed,
' then shows the normal menu. Choosing the verb opens a DesignerForm dialog on that DayView twice
' in a row, first with isNeedToClose True and then False. Each form is disposed once its dialog
' closes.
Imports System
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Windows.Forms
Imports System.Windows.Forms.Design

<System.Security.Permissions.PermissionSet(System.Security.Permissions.SecurityAction.Demand, Name:="FullTrust")> _
Public Class TestControlDesigner
    Inherits ControlDesigner

    Protected Overrides Sub OnContextMenu(ByVal x As Integer, ByVal y As Integer)
        Dim menuService As IMenuCommandService
        ' If no menu service is available, no verb is added and the base context menu is not shown
        ' either.
        menuService = GetService(GetType(IMenuCommandService))

        If Not menuService Is Nothing Then


            Dim fAlreadyAdded As Boolean = False
            Dim verb As DesignerVerb

            For Each verb In menuService.Verbs
                ' Use the Text property not the CommandID to find 
                ' the CommandID could vary based on what other "packages" 
                ' may be installed.
                If (verb.Text = "DayView Designer") Then
                    fAlreadyAdded = True
                End If
            Next
            ' The check runs on every right-click, so a verb with the same text is never added
            ' twice.
            If Not fAlreadyAdded Then
                menuService.AddVerb(New DesignerVerb("DayView Designer", AddressOf OnCustomMenuItemClicked))
            End If

            MyBase.OnContextMenu(x, y)
        End If

    End Sub

    Private Sub OnCustomMenuItemClicked(ByVal sender As Object, ByVal e As EventArgs)
        Dim objDesignerForm As New DesignerForm
        ' CType throws InvalidCastException if the designed control is not a DayView.
        objDesignerForm.objDayView = CType(Control, DayView)
        objDesignerForm.isNeedToClose = True
        objDesignerForm.ShowDialog()
        objDesignerForm.Dispose()

        ' A new form is needed because the first one was disposed. ShowDialog blocks, so this
        ' second pass starts only after the first dialog closes.
        objDesignerForm = New DesignerForm
        objDesignerForm.objDayView = CType(Control, DayView)
        objDesignerForm.isNeedToClose = False
        objDesignerForm.ShowDialog()
        objDesignerForm.Dispose()
    End Sub

End Class
