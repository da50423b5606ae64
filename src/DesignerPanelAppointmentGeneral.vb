''' <summary>
''' A designer panel that edits a DayView's maximum appointment count, time-snap size and item icon
''' image list. LoadProperties must run first: it stores the DayView that every handler writes to
''' and fills the controls from it. Each control change is written straight back to the DayView,
''' with no separate apply step. Icons appear as picture boxes stacked 25 pixels apart in the panel.
''' The selected icon is marked only by its enlarged width of 30, which the remove handler searches
''' for.
''' </summary>
Friend Class DesignerPanelAppointmentGeneral
    Inherits System.Windows.Forms.UserControl

    Dim _ObjDayView As DayView

#Region " Properties "

    Friend Sub LoadProperties(ByVal objDayView As DayView)
        ' Stored before the controls are set, because setting the numeric and combo values raises
        ' their change handlers, which write to this field.
        _ObjDayView = objDayView
        nudMaxAppointments.Value = objDayView.MaxAppointments
        ' The index order here must match the mapping in cbTimeSnap_SelectedIndexChanged. A
        ' TimeSnap value not listed leaves the combo's selection unchanged.
        Select Case objDayView.TimeSnap
            Case TimeSnapSize.ap1Minute
                cbTimeSnap.SelectedIndex = 0
            Case TimeSnapSize.ap5Minutes
                cbTimeSnap.SelectedIndex = 1
            Case TimeSnapSize.ap10Minutes
                cbTimeSnap.SelectedIndex = 2
            Case TimeSnapSize.ap15Minutes
                cbTimeSnap.SelectedIndex = 3
            Case TimeSnapSize.ap30Minutes
                cbTimeSnap.SelectedIndex = 4
            Case TimeSnapSize.ap60Minutes
                cbTimeSnap.SelectedIndex = 5
        End Select

        If objDayView.ItemIconImageList IsNot Nothing Then
            ' Each box is 22 high plus a 3-pixel gap, so tops run 10, 35, 60 and so on.
            Dim vTop As Integer = 10
            Dim ObjItemImage As Image
            Dim ObjPictureBox As PictureBox
            For Each ObjItemImage In objDayView.ItemIconImageList.Images
                ObjPictureBox = New PictureBox
                ObjPictureBox.Width = 26
                ObjPictureBox.Height = 22
                ObjPictureBox.Left = 30
                ObjPictureBox.Top = vTop
                ObjPictureBox.BackgroundImage = ObjItemImage
                AddHandler ObjPictureBox.Click, AddressOf pbImage_Click
                panItemIconImageList.Controls.Add(ObjPictureBox)
                vTop += ObjPictureBox.Height + 3
                btnRemoveImage.Enabled = True
            Next
        End If
    End Sub

    Private Sub nudMaxAppointments_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudMaxAppointments.ValueChanged
        ' Every spin change, including the one raised during LoadProperties, is written back
        ' immediately.
        _ObjDayView.MaxAppointments = nudMaxAppointments.Value
    End Sub

    Private Sub cbTimeSnap_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbTimeSnap.SelectedIndexChanged
        Select Case cbTimeSnap.SelectedIndex
            Case 0
                _ObjDayView.TimeSnap = TimeSnapSize.ap1Minute
            Case 1
                _ObjDayView.TimeSnap = TimeSnapSize.ap5Minutes
            Case 2
                _ObjDayView.TimeSnap = TimeSnapSize.ap10Minutes
            Case 3
                _ObjDayView.TimeSnap = TimeSnapSize.ap15Minutes
            Case 4
                _ObjDayView.TimeSnap = TimeSnapSize.ap30Minutes
            Case 5
                _ObjDayView.TimeSnap = TimeSnapSize.ap60Minutes
        End Select
    End Sub

    Private Sub btnAddImage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAddImage.Click
        ' Clears the previous selection and resets the filter to the first entry, so each open
        ' starts fresh.
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.FilterIndex = 1
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                ' An unreadable file makes the Bitmap constructor throw. The Catch then tells the
                ' user and leaves both the panel and the image list unchanged.
                Dim ObjImageRef As New Bitmap(OpenFileDialog1.FileName)
                If Not ObjImageRef Is Nothing Then
                    ' Finds the slot below the lowest existing box. With boxes at tops 10 and 35,
                    ' vTop becomes 60; with an empty panel it stays 10.
                    Dim vTop As Integer = 10
                    Dim ObjControl As Control
                    For Each ObjControl In panItemIconImageList.Controls
                        If TypeOf ObjControl Is PictureBox Then
                            Dim pb As PictureBox = ObjControl
                            If pb.Top >= vTop Then
                                vTop = pb.Top + 25
                            End If
                        End If
                    Next

                    Dim ObjPictureBox As New PictureBox
                    ObjPictureBox.Width = 26
                    ObjPictureBox.Height = 22
                    ObjPictureBox.Left = 30
                    ObjPictureBox.Top = vTop
                    ObjPictureBox.BackgroundImage = ObjImageRef
                    AddHandler ObjPictureBox.Click, AddressOf pbImage_Click
                    panItemIconImageList.Controls.Add(ObjPictureBox)
                    btnRemoveImage.Enabled = True

                    ' The image list is created only when the first image is added to a DayView
                    ' that had none.
                    If _ObjDayView.ItemIconImageList Is Nothing Then
                        _ObjDayView.ItemIconImageList = New ImageList()
                    End If
                    ' Appending keeps the image list in the same order as the panel's boxes, which
                    ' the remove handler relies on for its index.
                    _ObjDayView.ItemIconImageList.Images.Add(ObjImageRef)
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Single selection: all boxes are reset to 26x22 with no border, then the clicked box grows to
    ''' 30x24 with a 3D border.
    ''' </summary>
    Private Sub pbImage_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim ObjControl As Control
        For Each ObjControl In panItemIconImageList.Controls
            If TypeOf ObjControl Is PictureBox Then
                Dim pb As PictureBox = ObjControl
                pb.Width = 26
                pb.Height = 22
                pb.BorderStyle = BorderStyle.None
            End If
        Next
        Dim ObjSetImage As PictureBox = sender
        ObjSetImage.Width = 30
        ObjSetImage.Height = 24
        ObjSetImage.BorderStyle = BorderStyle.Fixed3D
    End Sub

    Private Sub btnRemoveImage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRemoveImage.Click
        Dim i As Integer
        Dim vSelected As Integer = -1
        Dim vTopSelection As Integer = 0
        Dim ObjControl As Control
        Dim pb As PictureBox = Nothing
        i = 0
        ' Stops at the first box of width 30. Its position in the panel's Controls is then used as
        ' the image list index, so both must stay in the same order.
        Do While vSelected = -1 And i < panItemIconImageList.Controls.Count
            ObjControl = panItemIconImageList.Controls(i)
            If TypeOf ObjControl Is PictureBox Then
                pb = ObjControl
                If pb.Width = 30 Then
                    vSelected = i
                    vTopSelection = pb.Top
                End If
            End If
            i += 1
        Loop
        ' If nothing is selected, the click does nothing.
        If vSelected > -1 Then
            panItemIconImageList.Controls.Remove(pb)
            If _ObjDayView.ItemIconImageList IsNot Nothing AndAlso _ObjDayView.ItemIconImageList.Images.Count > vSelected Then
                _ObjDayView.ItemIconImageList.Images.RemoveAt(vSelected)
            End If

            ' Boxes below the removed one move up 25 to close the gap; removing the box at 35
            ' moves the one at 60 to 35.
            Dim vShiftImage As Boolean = False
            For Each ObjControl In panItemIconImageList.Controls
                If TypeOf ObjControl Is PictureBox Then
                    vShiftImage = True
                    pb = ObjControl
                    If pb.Top > vTopSelection Then
                        pb.Top -= 25
                    End If
                End If
            Next
            ' With no picture boxes left, the remove button is disabled until an image is added
            ' again.
            If vShiftImage = False Then
                btnRemoveImage.Enabled = False
            End If
        End If
    End Sub
#End Region

End Class
