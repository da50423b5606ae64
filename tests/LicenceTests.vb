''' <summary>
''' Checks that a licence the test expects to be rejected still leaves the evaluation notice at
''' load. The view is built by hand and added to a form, the licence name and code are set inside
''' Ui.Answering, and showing the form must raise Ui.NoticeCount by exactly one while the view stays
''' visible.
''' </summary>
Public Class LicenceTests

    <Fact>
    Public Sub AWrongLicenceLeavesTheEvaluationNoticeAtLoad()
        Ui.Run(Sub()
                   Dim frm As New Form
                   frm.ClientSize = New Size(450, 600)
                   Dim dv As New DayView
                   dv.Dock = DockStyle.Fill
                   frm.Controls.Add(dv)
                   Ui.Answering("OK", Sub()
                                          dv.LicenceName = "Somebody"
                                          dv.LicenceCode = "0000000000000000"
                                      End Sub)
                   Dim before As Integer = Ui.NoticeCount
                   Ui.Show(frm)
                   ' Exactly one notice is expected when the form is first shown.
                   Assert.Equal(before + 1, Ui.NoticeCount)
                   Assert.True(dv.Visible)
               End Sub)
    End Sub

End Class
