''' <summary>
''' Binds a panel of check box and NumericUpDown pairs to the ItemField* integer properties and the
''' ItemDataEnabled flag of one DayView. LoadProperties must run first: it stores the DayView in
''' _ObjDayView, which every handler writes to, and copies each property into its pair, treating
''' 9999 as the unchecked state. After that, edits flow straight back to the DayView. Unchecking a
''' box forces its spinner and its property to 9999 and disables the spinner, while one shared
''' ValueChanged handler copies any spinner's value into the matching property, chosen by control
''' name. btnClearAll reuses the uncheck path for every check box directly inside GroupBox1.
''' </summary>
Class DesignerPanelAppointmentDataSourceSettings

    ''' <summary>
    ''' Set only by LoadProperties. Every handler dereferences it without a check, so a handler that
    ''' fires before LoadProperties has run would raise a NullReferenceException.
    ''' </summary>
    Dim _ObjDayView As DayView

    ''' <summary>
    ''' Fills the controls from the DayView's current settings and reads each property afresh for
    ''' its pair. Each assignment below can raise the control's change event, and those handlers
    ''' write the same value back into the DayView, so a load leaves the DayView's values as they
    ''' were.
    ''' </summary>
    Friend Sub LoadProperties(ByVal objDayView As DayView)
        ' Must stay first. Assigning Checked and Value below fires the CheckedChanged and
        ' ValueChanged handlers, which write through _ObjDayView, so they need the new reference
        ' in place. If this line came later, the first load would fail on a null reference and a
        ' reload would copy the new DayView's values into the previous one.
        _ObjDayView = objDayView
        ' This raises chkItemDataEnabled_CheckedChanged only when the box actually changes state,
        ' and that handler writes the same Boolean straight back.
        chkItemDataEnabled.Checked = objDayView.ItemDataEnabled

        ' The uncheck handlers store 9999, so a box is ticked exactly when its property holds any
        ' other number. Example: ItemFieldBackColor = 4 gives Checked = True. A value of 9999
        ' gives False, and the handler that runs on that change writes 9999 to both the spinner
        ' and the property again.
        chkItemFieldBackColor.Checked = objDayView.ItemFieldBackColor <> 9999
        ' NumericUpDown.Value raises ArgumentOutOfRangeException for a number outside the
        ' control's Minimum to Maximum range. The range set on each spinner must therefore cover
        ' 9999 and any value the DayView may hold. The resulting ValueChanged writes the same
        ' integer back.
        nudItemFieldBackColor.Value = objDayView.ItemFieldBackColor
        ' Set here rather than left to the CheckedChanged handler, because that event does not
        ' fire when the box is already in the wanted state, for example on a second load where the
        ' box stays ticked.
        nudItemFieldBackColor.Enabled = chkItemFieldBackColor.Checked
        chkItemFieldCategory.Checked = objDayView.ItemFieldCategory <> 9999
        nudItemFieldCategory.Value = objDayView.ItemFieldCategory
        nudItemFieldCategory.Enabled = chkItemFieldCategory.Checked
        chkItemFieldDate.Checked = objDayView.ItemFieldDate <> 9999
        nudItemFieldDate.Value = objDayView.ItemFieldDate
        nudItemFieldDate.Enabled = chkItemFieldDate.Checked
        chkItemFieldEndTime.Checked = objDayView.ItemFieldEndTime <> 9999
        nudItemFieldEndTime.Value = objDayView.ItemFieldEndTime
        nudItemFieldEndTime.Enabled = chkItemFieldEndTime.Checked
        chkItemFieldIconPath.Checked = objDayView.ItemFieldIconPath <> 9999
        nudItemFieldIconPath.Value = objDayView.ItemFieldIconPath
        nudItemFieldIconPath.Enabled = chkItemFieldIconPath.Checked
        chkItemFieldLocation.Checked = objDayView.ItemFieldLocation <> 9999
        nudItemFieldLocation.Value = objDayView.ItemFieldLocation
        nudItemFieldLocation.Enabled = chkItemFieldLocation.Checked
        chkItemFieldPriority.Checked = objDayView.ItemFieldPriority <> 9999
        nudItemFieldPriority.Value = objDayView.ItemFieldPriority
        nudItemFieldPriority.Enabled = chkItemFieldPriority.Checked
        chkItemFieldStartTime.Checked = objDayView.ItemFieldStartTime <> 9999
        nudItemFieldStartTime.Value = objDayView.ItemFieldStartTime
        nudItemFieldStartTime.Enabled = chkItemFieldStartTime.Checked
        chkItemFieldText.Checked = objDayView.ItemFieldText <> 9999
        nudItemFieldText.Value = objDayView.ItemFieldText
        nudItemFieldText.Enabled = chkItemFieldText.Checked
        chkItemFieldTitleBackColor.Checked = objDayView.ItemFieldTitleBackColor <> 9999
        nudItemFieldTitleBackColor.Value = objDayView.ItemFieldTitleBackColor
        nudItemFieldTitleBackColor.Enabled = chkItemFieldTitleBackColor.Checked
        chkItemFieldTitleString.Checked = objDayView.ItemFieldTitleString <> 9999
        nudItemFieldTitleString.Value = objDayView.ItemFieldTitleString
        nudItemFieldTitleString.Enabled = chkItemFieldTitleString.Checked
        chkItemFieldUID.Checked = objDayView.ItemFieldUID <> 9999
        nudItemFieldUID.Value = objDayView.ItemFieldUID
        nudItemFieldUID.Enabled = chkItemFieldUID.Checked

        ' The second group repeats the same three-step pattern. Each pair relies on its own Case
        ' in the shared ValueChanged handler and on its own CheckedChanged handler, so adding a
        ' field means adding all three.
        chkItemFieldBackColor2.Checked = objDayView.ItemFieldBackColor2 <> 9999
        nudItemFieldBackColor2.Value = objDayView.ItemFieldBackColor2
        nudItemFieldBackColor2.Enabled = chkItemFieldBackColor2.Checked
        chkItemFieldClass.Checked = objDayView.ItemFieldClass <> 9999
        nudItemFieldClass.Value = objDayView.ItemFieldClass
        nudItemFieldClass.Enabled = chkItemFieldClass.Checked
        chkItemFieldDTStamp.Checked = objDayView.ItemFieldDTStamp <> 9999
        nudItemFieldDTStamp.Value = objDayView.ItemFieldDTStamp
        nudItemFieldDTStamp.Enabled = chkItemFieldDTStamp.Checked
        chkItemFieldForeColor.Checked = objDayView.ItemFieldForeColor <> 9999
        nudItemFieldForeColor.Value = objDayView.ItemFieldForeColor
        nudItemFieldForeColor.Enabled = chkItemFieldForeColor.Checked
        chkItemFieldIsAllDayApp.Checked = objDayView.ItemFieldIsAllDayApp <> 9999
        nudItemFieldIsAllDayApp.Value = objDayView.ItemFieldIsAllDayApp
        nudItemFieldIsAllDayApp.Enabled = chkItemFieldIsAllDayApp.Checked
        chkItemFieldOrganizer.Checked = objDayView.ItemFieldOrganizer <> 9999
        nudItemFieldOrganizer.Value = objDayView.ItemFieldOrganizer
        nudItemFieldOrganizer.Enabled = chkItemFieldOrganizer.Checked
        chkItemFieldSequence.Checked = objDayView.ItemFieldSequence <> 9999
        nudItemFieldSequence.Value = objDayView.ItemFieldSequence
        nudItemFieldSequence.Enabled = chkItemFieldSequence.Checked
        chkItemFieldTag.Checked = objDayView.ItemFieldTag <> 9999
        nudItemFieldTag.Value = objDayView.ItemFieldTag
        nudItemFieldTag.Enabled = chkItemFieldTag.Checked
        chkItemFieldTitle.Checked = objDayView.ItemFieldTitle <> 9999
        nudItemFieldTitle.Value = objDayView.ItemFieldTitle
        nudItemFieldTitle.Enabled = chkItemFieldTitle.Checked
        chkItemFieldTitleForeColor.Checked = objDayView.ItemFieldTitleForeColor <> 9999
        nudItemFieldTitleForeColor.Value = objDayView.ItemFieldTitleForeColor
        nudItemFieldTitleForeColor.Enabled = chkItemFieldTitleForeColor.Checked
        chkItemFieldTrans.Checked = objDayView.ItemFieldTrans <> 9999
        nudItemFieldTrans.Value = objDayView.ItemFieldTrans
        nudItemFieldTrans.Enabled = chkItemFieldTrans.Checked
        chkItemFieldToolTip.Checked = objDayView.ItemFieldToolTip <> 9999
        nudItemFieldToolTip.Value = objDayView.ItemFieldToolTip
        nudItemFieldToolTip.Enabled = chkItemFieldToolTip.Checked

    End Sub

    ''' <summary>
    ''' Toggling this flag updates only ItemDataEnabled. It does not enable or disable the field
    ''' pairs, which stay under the control of their own boxes.
    ''' </summary>
    Private Sub chkItemDataEnabled_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkItemDataEnabled.CheckedChanged
        _ObjDayView.ItemDataEnabled = chkItemDataEnabled.Checked
    End Sub

    ''' <summary>
    ''' Every field check box follows this handler's pattern. Unchecking resets the pair to 9999 and
    ''' disables the spinner. Checking only re-enables the spinner and writes nothing, so the
    ''' property keeps 9999 until the user picks a value. Example: back color at 4 is unchecked, so
    ''' spinner and property both become 9999. Ticking it again shows an enabled spinner reading
    ''' 9999, and only changing it to, say, 5 sends 5 through the ValueChanged handler.
    ''' </summary>
    Private Sub chkItemFieldBackColor_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkItemFieldBackColor.CheckedChanged
        If chkItemFieldBackColor.Checked = False Then
            ' Setting the spinner first fires the shared ValueChanged handler, which already
            ' stores 9999 in the property. If the spinner held 9999 already, no event fires.
            nudItemFieldBackColor.Value = 9999
            ' Writes the property directly, so it reaches 9999 even when the line above raised no
            ' ValueChanged.
            _ObjDayView.ItemFieldBackColor = 9999
        End If
        ' Runs on both transitions, keeping the spinner editable only while its box is ticked.
        nudItemFieldBackColor.Enabled = chkItemFieldBackColor.Checked
    End Sub

    Private Sub chkItemFieldCategory_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkItemFieldCategory.CheckedChanged
        If chkItemFieldCategory.Checked = False Then
            nudItemFieldCategory.Value = 9999
            _ObjDayView.ItemFieldCategory = 9999
        End If
        nudItemFieldCategory.Enabled = chkItemFieldCategory.Checked
    End Sub

    Private Sub chkItemFieldDate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkItemFieldDate.CheckedChanged
        If chkItemFieldDate.Checked = False Then
            nudItemFieldDate.Value = 9999
            _ObjDayView.ItemFieldDate = 9999
        End If
        nudItemFieldDate.Enabled = chkItemFieldDate.Checked
    End Sub

    Private Sub chkItemFieldEndTime_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkItemFieldEndTime.CheckedChanged
        If chkItemFieldEndTime.Checked = False Then
            nudItemFieldEndTime.Value = 9999
            _ObjDayView.ItemFieldEndTime = 9999
        End If
        nudItemFieldEndTime.Enabled = chkItemFieldEndTime.Checked
    End Sub


    Private Sub chkItemFieldIconPath_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkItemFieldIconPath.CheckedChanged
        If chkItemFieldIconPath.Checked = False Then
            nudItemFieldIconPath.Value = 9999
            _ObjDayView.ItemFieldIconPath = 9999
        End If
        nudItemFieldIconPath.Enabled = chkItemFieldIconPath.Checked
    End Sub

    Private Sub chkItemFieldLocation_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkItemFieldLocation.CheckedChanged
        If chkItemFieldLocation.Checked = False Then
            nudItemFieldLocation.Value = 9999
            _ObjDayView.ItemFieldLocation = 9999
        End If
        nudItemFieldLocation.Enabled = chkItemFieldLocation.Checked
    End Sub

    Private Sub chkItemFieldPriority_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkItemFieldPriority.CheckedChanged
        If chkItemFieldPriority.Checked = False Then
            nudItemFieldPriority.Value = 9999
            _ObjDayView.ItemFieldPriority = 9999
        End If
        nudItemFieldPriority.Enabled = chkItemFieldPriority.Checked
    End Sub

    Private Sub chkItemFieldStartTime_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkItemFieldStartTime.CheckedChanged
        If chkItemFieldStartTime.Checked = False Then
            nudItemFieldStartTime.Value = 9999
            _ObjDayView.ItemFieldStartTime = 9999
        End If
        nudItemFieldStartTime.Enabled = chkItemFieldStartTime.Checked
    End Sub

    Private Sub chkItemFieldText_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkItemFieldText.CheckedChanged
        If chkItemFieldText.Checked = False Then
            nudItemFieldText.Value = 9999
            _ObjDayView.ItemFieldText = 9999
        End If
        nudItemFieldText.Enabled = chkItemFieldText.Checked
    End Sub

    Private Sub chkItemFieldTitleBackColor_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkItemFieldTitleBackColor.CheckedChanged
        If chkItemFieldTitleBackColor.Checked = False Then
            nudItemFieldTitleBackColor.Value = 9999
            _ObjDayView.ItemFieldTitleBackColor = 9999
        End If
        nudItemFieldTitleBackColor.Enabled = chkItemFieldTitleBackColor.Checked
    End Sub

    Private Sub chkItemFieldTitleString_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkItemFieldTitleString.CheckedChanged
        If chkItemFieldTitleString.Checked = False Then
            nudItemFieldTitleString.Value = 9999
            _ObjDayView.ItemFieldTitleString = 9999
        End If
        nudItemFieldTitleString.Enabled = chkItemFieldTitleString.Checked
    End Sub

    Private Sub chkItemFieldUID_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkItemFieldUID.CheckedChanged
        If chkItemFieldUID.Checked = False Then
            nudItemFieldUID.Value = 9999
            _ObjDayView.ItemFieldUID = 9999
        End If
        nudItemFieldUID.Enabled = chkItemFieldUID.Checked
    End Sub

    Private Sub chkItemFieldBackColor2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkItemFieldBackColor2.CheckedChanged
        If chkItemFieldBackColor2.Checked = False Then
            nudItemFieldBackColor2.Value = 9999
            _ObjDayView.ItemFieldBackColor2 = 9999
        End If
        nudItemFieldBackColor2.Enabled = chkItemFieldBackColor2.Checked
    End Sub

    Private Sub chkItemFieldClass_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkItemFieldClass.CheckedChanged
        If chkItemFieldClass.Checked = False Then
            nudItemFieldClass.Value = 9999
            _ObjDayView.ItemFieldClass = 9999
        End If
        nudItemFieldClass.Enabled = chkItemFieldClass.Checked
    End Sub

    Private Sub chkItemFieldDTStamp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkItemFieldDTStamp.CheckedChanged
        If chkItemFieldDTStamp.Checked = False Then
            nudItemFieldDTStamp.Value = 9999
            _ObjDayView.ItemFieldDTStamp = 9999
        End If
        nudItemFieldDTStamp.Enabled = chkItemFieldDTStamp.Checked
    End Sub

    Private Sub chkItemFieldForeColor_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkItemFieldForeColor.CheckedChanged
        If chkItemFieldForeColor.Checked = False Then
            nudItemFieldForeColor.Value = 9999
            _ObjDayView.ItemFieldForeColor = 9999
        End If
        nudItemFieldForeColor.Enabled = chkItemFieldForeColor.Checked
    End Sub

    Private Sub chkItemFieldIsAllDayApp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkItemFieldIsAllDayApp.CheckedChanged
        If chkItemFieldIsAllDayApp.Checked = False Then
            nudItemFieldIsAllDayApp.Value = 9999
            _ObjDayView.ItemFieldIsAllDayApp = 9999
        End If
        nudItemFieldIsAllDayApp.Enabled = chkItemFieldIsAllDayApp.Checked
    End Sub

    Private Sub chkItemFieldOrganizer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkItemFieldOrganizer.CheckedChanged
        If chkItemFieldOrganizer.Checked = False Then
            nudItemFieldOrganizer.Value = 9999
            _ObjDayView.ItemFieldOrganizer = 9999
        End If
        nudItemFieldOrganizer.Enabled = chkItemFieldOrganizer.Checked
    End Sub

    Private Sub chkItemFieldSequence_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkItemFieldSequence.CheckedChanged
        If chkItemFieldSequence.Checked = False Then
            nudItemFieldSequence.Value = 9999
            _ObjDayView.ItemFieldSequence = 9999
        End If
        nudItemFieldSequence.Enabled = chkItemFieldSequence.Checked
    End Sub

    Private Sub chkItemFieldTag_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkItemFieldTag.CheckedChanged
        If chkItemFieldTag.Checked = False Then
            nudItemFieldTag.Value = 9999
            _ObjDayView.ItemFieldTag = 9999
        End If
        nudItemFieldTag.Enabled = chkItemFieldTag.Checked
    End Sub

    Private Sub chkItemFieldTitle_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkItemFieldTitle.CheckedChanged
        If chkItemFieldTitle.Checked = False Then
            nudItemFieldTitle.Value = 9999
            _ObjDayView.ItemFieldTitle = 9999
        End If
        nudItemFieldTitle.Enabled = chkItemFieldTitle.Checked
    End Sub

    Private Sub chkItemFieldTitleForeColor_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkItemFieldTitleForeColor.CheckedChanged
        If chkItemFieldTitleForeColor.Checked = False Then
            nudItemFieldTitleForeColor.Value = 9999
            _ObjDayView.ItemFieldTitleForeColor = 9999
        End If
        nudItemFieldTitleForeColor.Enabled = chkItemFieldTitleForeColor.Checked
    End Sub

    Private Sub chkItemFieldTrans_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkItemFieldTrans.CheckedChanged
        If chkItemFieldTrans.Checked = False Then
            nudItemFieldTrans.Value = 9999
            _ObjDayView.ItemFieldTrans = 9999
        End If
        nudItemFieldTrans.Enabled = chkItemFieldTrans.Checked
    End Sub

    ''' <summary>
    ''' Clears every field at once by unticking the boxes, so each box's own CheckedChanged handler
    ''' resets its pair to 9999 and disables its spinner. Boxes that are already unticked raise no
    ''' event and are left as they are.
    ''' </summary>
    Private Sub btnClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAll.Click
        ' Only direct children of GroupBox1 are visited, so a check box inside a nested container,
        ' or outside the group box, is not cleared. Any check box that is a direct child is
        ' cleared, whichever property it governs.
        For Each c As Control In GroupBox1.Controls
            If TypeOf (c) Is CheckBox Then
                ' The cast cannot fail because of the TypeOf test just above. Changing Checked
                ' does not add or remove controls, so the enumeration carries on over the same
                ' collection.
                CType(c, CheckBox).Checked = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' One handler serves all 24 spinners, so it has to work out from sender which property to
    ''' update. It runs for user edits and also for every programmatic Value change, including those
    ''' in LoadProperties and in the uncheck handlers.
    ''' </summary>
    Private Sub nudItemFieldBackColor_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
     nudItemFieldBackColor.ValueChanged, _
     nudItemFieldCategory.ValueChanged, _
     nudItemFieldDate.ValueChanged, _
     nudItemFieldEndTime.ValueChanged, _
     nudItemFieldIconPath.ValueChanged, _
     nudItemFieldLocation.ValueChanged, _
     nudItemFieldPriority.ValueChanged, _
     nudItemFieldStartTime.ValueChanged, _
     nudItemFieldText.ValueChanged, _
     nudItemFieldTitleBackColor.ValueChanged, _
     nudItemFieldTitleString.ValueChanged, _
     nudItemFieldUID.ValueChanged, _
     nudItemFieldBackColor2.ValueChanged, _
     nudItemFieldClass.ValueChanged, _
     nudItemFieldDTStamp.ValueChanged, _
     nudItemFieldForeColor.ValueChanged, _
     nudItemFieldIsAllDayApp.ValueChanged, _
     nudItemFieldOrganizer.ValueChanged, _
     nudItemFieldSequence.ValueChanged, _
     nudItemFieldTag.ValueChanged, _
     nudItemFieldTitle.ValueChanged, _
     nudItemFieldTitleForeColor.ValueChanged, _
     nudItemFieldTrans.ValueChanged, _
     nudItemFieldToolTip.ValueChanged

        ' Throws InvalidCastException if this handler is ever attached to a control that is not a
        ' NumericUpDown.
        Dim nud As NumericUpDown = CType(sender, NumericUpDown)
        ' The control's Name string selects the DayView property. Renaming a spinner in the
        ' designer, or adding a field without a Case here, drops its changes without any error.
        Select Case nud.Name

            Case "nudItemFieldBackColor"
                ' Convert.ToInt32 on a Decimal rounds to the nearest integer, with halves going to
                ' the even one (2.5 gives 2 and 3.5 gives 4). It throws OverflowException outside
                ' the Int32 range. Whole-number spinner values pass through unchanged, and this
                ' holds for every Case below.
                _ObjDayView.ItemFieldBackColor = Convert.ToInt32(nud.Value)
            Case "nudItemFieldCategory"
                _ObjDayView.ItemFieldCategory = Convert.ToInt32(nud.Value)
            Case "nudItemFieldDate"
                _ObjDayView.ItemFieldDate = Convert.ToInt32(nud.Value)
            Case "nudItemFieldEndTime"
                _ObjDayView.ItemFieldEndTime = Convert.ToInt32(nud.Value)
            Case "nudItemFieldIconPath"
                _ObjDayView.ItemFieldIconPath = Convert.ToInt32(nud.Value)
            Case "nudItemFieldLocation"
                _ObjDayView.ItemFieldLocation = Convert.ToInt32(nud.Value)
            Case "nudItemFieldPriority"
                _ObjDayView.ItemFieldPriority = Convert.ToInt32(nud.Value)
            Case "nudItemFieldStartTime"
                _ObjDayView.ItemFieldStartTime = Convert.ToInt32(nud.Value)
            Case "nudItemFieldText"
                _ObjDayView.ItemFieldText = Convert.ToInt32(nud.Value)
            Case "nudItemFieldTitleBackColor"
                _ObjDayView.ItemFieldTitleBackColor = Convert.ToInt32(nud.Value)
            Case "nudItemFieldTitleString"
                _ObjDayView.ItemFieldTitleString = Convert.ToInt32(nud.Value)
            Case "nudItemFieldUID"
                _ObjDayView.ItemFieldUID = Convert.ToInt32(nud.Value)


            ' Each Case string must match the Name set in the designer exactly, including letter
            ' case, because string Select Case compares case-sensitively under Option Compare
            ' Binary, the default.
            Case "nudItemFieldBackColor2"
                _ObjDayView.ItemFieldBackColor2 = Convert.ToInt32(nud.Value)
            Case "nudItemFieldClass"
                _ObjDayView.ItemFieldClass = Convert.ToInt32(nud.Value)
            Case "nudItemFieldDTStamp"
                _ObjDayView.ItemFieldDTStamp = Convert.ToInt32(nud.Value)
            Case "nudItemFieldForeColor"
                _ObjDayView.ItemFieldForeColor = Convert.ToInt32(nud.Value)
            Case "nudItemFieldIsAllDayApp"
                _ObjDayView.ItemFieldIsAllDayApp = Convert.ToInt32(nud.Value)
            Case "nudItemFieldOrganizer"
                _ObjDayView.ItemFieldOrganizer = Convert.ToInt32(nud.Value)
            Case "nudItemFieldSequence"
                _ObjDayView.ItemFieldSequence = Convert.ToInt32(nud.Value)
            Case "nudItemFieldTag"
                _ObjDayView.ItemFieldTag = Convert.ToInt32(nud.Value)
            Case "nudItemFieldTitle"
                _ObjDayView.ItemFieldTitle = Convert.ToInt32(nud.Value)
            Case "nudItemFieldTitleForeColor"
                _ObjDayView.ItemFieldTitleForeColor = Convert.ToInt32(nud.Value)
            Case "nudItemFieldTrans"
                _ObjDayView.ItemFieldTrans = Convert.ToInt32(nud.Value)
            Case "nudItemFieldToolTip"
                ' This is the last of the 24 Cases, one per spinner listed in the Handles clause.
                ' A spinner added to that clause without a Case here still fires the handler but
                ' changes nothing.
                _ObjDayView.ItemFieldToolTip = Convert.ToInt32(nud.Value)
        End Select
    End Sub

    ''' <summary>
    ''' Follows the same pattern as the other field boxes. It also runs from btnClearAll whenever
    ''' the ToolTip box is a direct child of GroupBox1.
    ''' </summary>
    Private Sub chkItemFieldToolTip_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkItemFieldToolTip.CheckedChanged
        If chkItemFieldToolTip.Checked = False Then
            nudItemFieldToolTip.Value = 9999
            _ObjDayView.ItemFieldToolTip = 9999
        End If
        ' After a recheck the spinner is enabled but still shows 9999. ItemFieldToolTip changes
        ' only when the user then edits the spinner value.
        nudItemFieldToolTip.Enabled = chkItemFieldToolTip.Checked
    End Sub

End Class
