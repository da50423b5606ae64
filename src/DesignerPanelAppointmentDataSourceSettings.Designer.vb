<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DesignerPanelAppointmentDataSourceSettings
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
        Me.chkItemDataEnabled = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkItemFieldToolTip = New System.Windows.Forms.CheckBox
        Me.nudItemFieldToolTip = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnClearAll = New System.Windows.Forms.Button
        Me.chkItemFieldUID = New System.Windows.Forms.CheckBox
        Me.nudItemFieldUID = New System.Windows.Forms.NumericUpDown
        Me.Label25 = New System.Windows.Forms.Label
        Me.chkItemFieldTrans = New System.Windows.Forms.CheckBox
        Me.nudItemFieldTrans = New System.Windows.Forms.NumericUpDown
        Me.Label23 = New System.Windows.Forms.Label
        Me.chkItemFieldTitleString = New System.Windows.Forms.CheckBox
        Me.nudItemFieldTitleString = New System.Windows.Forms.NumericUpDown
        Me.Label24 = New System.Windows.Forms.Label
        Me.chkItemFieldTitleForeColor = New System.Windows.Forms.CheckBox
        Me.nudItemFieldTitleForeColor = New System.Windows.Forms.NumericUpDown
        Me.Label21 = New System.Windows.Forms.Label
        Me.chkItemFieldTitleBackColor = New System.Windows.Forms.CheckBox
        Me.nudItemFieldTitleBackColor = New System.Windows.Forms.NumericUpDown
        Me.Label22 = New System.Windows.Forms.Label
        Me.chkItemFieldTitle = New System.Windows.Forms.CheckBox
        Me.nudItemFieldTitle = New System.Windows.Forms.NumericUpDown
        Me.Label20 = New System.Windows.Forms.Label
        Me.chkItemFieldText = New System.Windows.Forms.CheckBox
        Me.nudItemFieldText = New System.Windows.Forms.NumericUpDown
        Me.Label19 = New System.Windows.Forms.Label
        Me.chkItemFieldTag = New System.Windows.Forms.CheckBox
        Me.nudItemFieldTag = New System.Windows.Forms.NumericUpDown
        Me.Label18 = New System.Windows.Forms.Label
        Me.chkItemFieldStartTime = New System.Windows.Forms.CheckBox
        Me.nudItemFieldStartTime = New System.Windows.Forms.NumericUpDown
        Me.Label17 = New System.Windows.Forms.Label
        Me.chkItemFieldSequence = New System.Windows.Forms.CheckBox
        Me.nudItemFieldSequence = New System.Windows.Forms.NumericUpDown
        Me.Label16 = New System.Windows.Forms.Label
        Me.chkItemFieldPriority = New System.Windows.Forms.CheckBox
        Me.nudItemFieldPriority = New System.Windows.Forms.NumericUpDown
        Me.Label15 = New System.Windows.Forms.Label
        Me.chkItemFieldOrganizer = New System.Windows.Forms.CheckBox
        Me.nudItemFieldOrganizer = New System.Windows.Forms.NumericUpDown
        Me.Label14 = New System.Windows.Forms.Label
        Me.chkItemFieldLocation = New System.Windows.Forms.CheckBox
        Me.nudItemFieldLocation = New System.Windows.Forms.NumericUpDown
        Me.Label13 = New System.Windows.Forms.Label
        Me.chkItemFieldIsAllDayApp = New System.Windows.Forms.CheckBox
        Me.nudItemFieldIsAllDayApp = New System.Windows.Forms.NumericUpDown
        Me.Label12 = New System.Windows.Forms.Label
        Me.chkItemFieldIconPath = New System.Windows.Forms.CheckBox
        Me.nudItemFieldIconPath = New System.Windows.Forms.NumericUpDown
        Me.Label11 = New System.Windows.Forms.Label
        Me.chkItemFieldForeColor = New System.Windows.Forms.CheckBox
        Me.nudItemFieldForeColor = New System.Windows.Forms.NumericUpDown
        Me.Label10 = New System.Windows.Forms.Label
        Me.chkItemFieldEndTime = New System.Windows.Forms.CheckBox
        Me.nudItemFieldEndTime = New System.Windows.Forms.NumericUpDown
        Me.Label9 = New System.Windows.Forms.Label
        Me.chkItemFieldDTStamp = New System.Windows.Forms.CheckBox
        Me.nudItemFieldDTStamp = New System.Windows.Forms.NumericUpDown
        Me.Label8 = New System.Windows.Forms.Label
        Me.chkItemFieldDate = New System.Windows.Forms.CheckBox
        Me.nudItemFieldDate = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkItemFieldClass = New System.Windows.Forms.CheckBox
        Me.nudItemFieldClass = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.chkItemFieldCategory = New System.Windows.Forms.CheckBox
        Me.nudItemFieldCategory = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkItemFieldBackColor2 = New System.Windows.Forms.CheckBox
        Me.nudItemFieldBackColor2 = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkItemFieldBackColor = New System.Windows.Forms.CheckBox
        Me.nudItemFieldBackColor = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudItemFieldToolTip, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudItemFieldUID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudItemFieldTrans, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudItemFieldTitleString, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudItemFieldTitleForeColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudItemFieldTitleBackColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudItemFieldTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudItemFieldText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudItemFieldTag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudItemFieldStartTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudItemFieldSequence, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudItemFieldPriority, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudItemFieldOrganizer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudItemFieldLocation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudItemFieldIsAllDayApp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudItemFieldIconPath, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudItemFieldForeColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudItemFieldEndTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudItemFieldDTStamp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudItemFieldDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudItemFieldClass, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudItemFieldCategory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudItemFieldBackColor2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudItemFieldBackColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkItemDataEnabled
        '
        Me.chkItemDataEnabled.Location = New System.Drawing.Point(14, 13)
        Me.chkItemDataEnabled.Name = "chkItemDataEnabled"
        Me.chkItemDataEnabled.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkItemDataEnabled.Size = New System.Drawing.Size(132, 24)
        Me.chkItemDataEnabled.TabIndex = 0
        Me.chkItemDataEnabled.Text = "Data Enabled"
        Me.chkItemDataEnabled.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkItemDataEnabled.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkItemFieldToolTip)
        Me.GroupBox1.Controls.Add(Me.nudItemFieldToolTip)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.btnClearAll)
        Me.GroupBox1.Controls.Add(Me.chkItemFieldUID)
        Me.GroupBox1.Controls.Add(Me.nudItemFieldUID)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.chkItemFieldTrans)
        Me.GroupBox1.Controls.Add(Me.nudItemFieldTrans)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.chkItemFieldTitleString)
        Me.GroupBox1.Controls.Add(Me.nudItemFieldTitleString)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.chkItemFieldTitleForeColor)
        Me.GroupBox1.Controls.Add(Me.nudItemFieldTitleForeColor)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.chkItemFieldTitleBackColor)
        Me.GroupBox1.Controls.Add(Me.nudItemFieldTitleBackColor)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.chkItemFieldTitle)
        Me.GroupBox1.Controls.Add(Me.nudItemFieldTitle)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.chkItemFieldText)
        Me.GroupBox1.Controls.Add(Me.nudItemFieldText)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.chkItemFieldTag)
        Me.GroupBox1.Controls.Add(Me.nudItemFieldTag)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.chkItemFieldStartTime)
        Me.GroupBox1.Controls.Add(Me.nudItemFieldStartTime)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.chkItemFieldSequence)
        Me.GroupBox1.Controls.Add(Me.nudItemFieldSequence)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.chkItemFieldPriority)
        Me.GroupBox1.Controls.Add(Me.nudItemFieldPriority)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.chkItemFieldOrganizer)
        Me.GroupBox1.Controls.Add(Me.nudItemFieldOrganizer)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.chkItemFieldLocation)
        Me.GroupBox1.Controls.Add(Me.nudItemFieldLocation)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.chkItemFieldIsAllDayApp)
        Me.GroupBox1.Controls.Add(Me.nudItemFieldIsAllDayApp)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.chkItemFieldIconPath)
        Me.GroupBox1.Controls.Add(Me.nudItemFieldIconPath)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.chkItemFieldForeColor)
        Me.GroupBox1.Controls.Add(Me.nudItemFieldForeColor)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.chkItemFieldEndTime)
        Me.GroupBox1.Controls.Add(Me.nudItemFieldEndTime)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.chkItemFieldDTStamp)
        Me.GroupBox1.Controls.Add(Me.nudItemFieldDTStamp)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.chkItemFieldDate)
        Me.GroupBox1.Controls.Add(Me.nudItemFieldDate)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.chkItemFieldClass)
        Me.GroupBox1.Controls.Add(Me.nudItemFieldClass)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.chkItemFieldCategory)
        Me.GroupBox1.Controls.Add(Me.nudItemFieldCategory)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.chkItemFieldBackColor2)
        Me.GroupBox1.Controls.Add(Me.nudItemFieldBackColor2)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.chkItemFieldBackColor)
        Me.GroupBox1.Controls.Add(Me.nudItemFieldBackColor)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 43)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(524, 363)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Datasource Fields"
        '
        'chkItemFieldToolTip
        '
        Me.chkItemFieldToolTip.AutoSize = True
        Me.chkItemFieldToolTip.Location = New System.Drawing.Point(472, 281)
        Me.chkItemFieldToolTip.Name = "chkItemFieldToolTip"
        Me.chkItemFieldToolTip.Size = New System.Drawing.Size(15, 14)
        Me.chkItemFieldToolTip.TabIndex = 78
        Me.chkItemFieldToolTip.UseVisualStyleBackColor = True
        '
        'nudItemFieldToolTip
        '
        Me.nudItemFieldToolTip.Location = New System.Drawing.Point(391, 278)
        Me.nudItemFieldToolTip.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudItemFieldToolTip.Name = "nudItemFieldToolTip"
        Me.nudItemFieldToolTip.Size = New System.Drawing.Size(74, 20)
        Me.nudItemFieldToolTip.TabIndex = 77
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(262, 282)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 76
        Me.Label3.Text = "ToolTip"
        '
        'btnClearAll
        '
        Me.btnClearAll.Location = New System.Drawing.Point(265, 334)
        Me.btnClearAll.Name = "btnClearAll"
        Me.btnClearAll.Size = New System.Drawing.Size(200, 23)
        Me.btnClearAll.TabIndex = 75
        Me.btnClearAll.Text = "Clear All"
        Me.btnClearAll.UseVisualStyleBackColor = True
        '
        'chkItemFieldUID
        '
        Me.chkItemFieldUID.AutoSize = True
        Me.chkItemFieldUID.Location = New System.Drawing.Point(205, 307)
        Me.chkItemFieldUID.Name = "chkItemFieldUID"
        Me.chkItemFieldUID.Size = New System.Drawing.Size(15, 14)
        Me.chkItemFieldUID.TabIndex = 74
        Me.chkItemFieldUID.UseVisualStyleBackColor = True
        '
        'nudItemFieldUID
        '
        Me.nudItemFieldUID.Location = New System.Drawing.Point(124, 305)
        Me.nudItemFieldUID.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudItemFieldUID.Name = "nudItemFieldUID"
        Me.nudItemFieldUID.Size = New System.Drawing.Size(74, 20)
        Me.nudItemFieldUID.TabIndex = 73
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(9, 307)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(26, 13)
        Me.Label25.TabIndex = 72
        Me.Label25.Text = "UID"
        '
        'chkItemFieldTrans
        '
        Me.chkItemFieldTrans.AutoSize = True
        Me.chkItemFieldTrans.Location = New System.Drawing.Point(472, 307)
        Me.chkItemFieldTrans.Name = "chkItemFieldTrans"
        Me.chkItemFieldTrans.Size = New System.Drawing.Size(15, 14)
        Me.chkItemFieldTrans.TabIndex = 71
        Me.chkItemFieldTrans.UseVisualStyleBackColor = True
        '
        'nudItemFieldTrans
        '
        Me.nudItemFieldTrans.Location = New System.Drawing.Point(391, 304)
        Me.nudItemFieldTrans.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudItemFieldTrans.Name = "nudItemFieldTrans"
        Me.nudItemFieldTrans.Size = New System.Drawing.Size(74, 20)
        Me.nudItemFieldTrans.TabIndex = 70
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(262, 308)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(64, 13)
        Me.Label23.TabIndex = 69
        Me.Label23.Text = "Transparent"
        '
        'chkItemFieldTitleString
        '
        Me.chkItemFieldTitleString.AutoSize = True
        Me.chkItemFieldTitleString.Location = New System.Drawing.Point(205, 281)
        Me.chkItemFieldTitleString.Name = "chkItemFieldTitleString"
        Me.chkItemFieldTitleString.Size = New System.Drawing.Size(15, 14)
        Me.chkItemFieldTitleString.TabIndex = 68
        Me.chkItemFieldTitleString.UseVisualStyleBackColor = True
        '
        'nudItemFieldTitleString
        '
        Me.nudItemFieldTitleString.Location = New System.Drawing.Point(124, 278)
        Me.nudItemFieldTitleString.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudItemFieldTitleString.Name = "nudItemFieldTitleString"
        Me.nudItemFieldTitleString.Size = New System.Drawing.Size(74, 20)
        Me.nudItemFieldTitleString.TabIndex = 67
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(9, 282)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(57, 13)
        Me.Label24.TabIndex = 66
        Me.Label24.Text = "Title String"
        '
        'chkItemFieldTitleForeColor
        '
        Me.chkItemFieldTitleForeColor.AutoSize = True
        Me.chkItemFieldTitleForeColor.Location = New System.Drawing.Point(472, 255)
        Me.chkItemFieldTitleForeColor.Name = "chkItemFieldTitleForeColor"
        Me.chkItemFieldTitleForeColor.Size = New System.Drawing.Size(15, 14)
        Me.chkItemFieldTitleForeColor.TabIndex = 65
        Me.chkItemFieldTitleForeColor.UseVisualStyleBackColor = True
        '
        'nudItemFieldTitleForeColor
        '
        Me.nudItemFieldTitleForeColor.Location = New System.Drawing.Point(391, 252)
        Me.nudItemFieldTitleForeColor.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudItemFieldTitleForeColor.Name = "nudItemFieldTitleForeColor"
        Me.nudItemFieldTitleForeColor.Size = New System.Drawing.Size(74, 20)
        Me.nudItemFieldTitleForeColor.TabIndex = 64
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(262, 256)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(78, 13)
        Me.Label21.TabIndex = 63
        Me.Label21.Text = "Title Fore Color"
        '
        'chkItemFieldTitleBackColor
        '
        Me.chkItemFieldTitleBackColor.AutoSize = True
        Me.chkItemFieldTitleBackColor.Location = New System.Drawing.Point(205, 255)
        Me.chkItemFieldTitleBackColor.Name = "chkItemFieldTitleBackColor"
        Me.chkItemFieldTitleBackColor.Size = New System.Drawing.Size(15, 14)
        Me.chkItemFieldTitleBackColor.TabIndex = 62
        Me.chkItemFieldTitleBackColor.UseVisualStyleBackColor = True
        '
        'nudItemFieldTitleBackColor
        '
        Me.nudItemFieldTitleBackColor.Location = New System.Drawing.Point(124, 252)
        Me.nudItemFieldTitleBackColor.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudItemFieldTitleBackColor.Name = "nudItemFieldTitleBackColor"
        Me.nudItemFieldTitleBackColor.Size = New System.Drawing.Size(74, 20)
        Me.nudItemFieldTitleBackColor.TabIndex = 61
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(9, 256)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(82, 13)
        Me.Label22.TabIndex = 60
        Me.Label22.Text = "Title Back Color"
        '
        'chkItemFieldTitle
        '
        Me.chkItemFieldTitle.AutoSize = True
        Me.chkItemFieldTitle.Location = New System.Drawing.Point(472, 229)
        Me.chkItemFieldTitle.Name = "chkItemFieldTitle"
        Me.chkItemFieldTitle.Size = New System.Drawing.Size(15, 14)
        Me.chkItemFieldTitle.TabIndex = 59
        Me.chkItemFieldTitle.UseVisualStyleBackColor = True
        '
        'nudItemFieldTitle
        '
        Me.nudItemFieldTitle.Location = New System.Drawing.Point(391, 226)
        Me.nudItemFieldTitle.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudItemFieldTitle.Name = "nudItemFieldTitle"
        Me.nudItemFieldTitle.Size = New System.Drawing.Size(74, 20)
        Me.nudItemFieldTitle.TabIndex = 58
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(262, 230)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(27, 13)
        Me.Label20.TabIndex = 57
        Me.Label20.Text = "Title"
        '
        'chkItemFieldText
        '
        Me.chkItemFieldText.AutoSize = True
        Me.chkItemFieldText.Location = New System.Drawing.Point(205, 229)
        Me.chkItemFieldText.Name = "chkItemFieldText"
        Me.chkItemFieldText.Size = New System.Drawing.Size(15, 14)
        Me.chkItemFieldText.TabIndex = 56
        Me.chkItemFieldText.UseVisualStyleBackColor = True
        '
        'nudItemFieldText
        '
        Me.nudItemFieldText.Location = New System.Drawing.Point(124, 226)
        Me.nudItemFieldText.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudItemFieldText.Name = "nudItemFieldText"
        Me.nudItemFieldText.Size = New System.Drawing.Size(74, 20)
        Me.nudItemFieldText.TabIndex = 55
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(9, 230)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(28, 13)
        Me.Label19.TabIndex = 54
        Me.Label19.Text = "Text"
        '
        'chkItemFieldTag
        '
        Me.chkItemFieldTag.AutoSize = True
        Me.chkItemFieldTag.Location = New System.Drawing.Point(472, 204)
        Me.chkItemFieldTag.Name = "chkItemFieldTag"
        Me.chkItemFieldTag.Size = New System.Drawing.Size(15, 14)
        Me.chkItemFieldTag.TabIndex = 53
        Me.chkItemFieldTag.UseVisualStyleBackColor = True
        '
        'nudItemFieldTag
        '
        Me.nudItemFieldTag.Location = New System.Drawing.Point(391, 201)
        Me.nudItemFieldTag.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudItemFieldTag.Name = "nudItemFieldTag"
        Me.nudItemFieldTag.Size = New System.Drawing.Size(74, 20)
        Me.nudItemFieldTag.TabIndex = 52
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(262, 205)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(26, 13)
        Me.Label18.TabIndex = 51
        Me.Label18.Text = "Tag"
        '
        'chkItemFieldStartTime
        '
        Me.chkItemFieldStartTime.AutoSize = True
        Me.chkItemFieldStartTime.Location = New System.Drawing.Point(205, 204)
        Me.chkItemFieldStartTime.Name = "chkItemFieldStartTime"
        Me.chkItemFieldStartTime.Size = New System.Drawing.Size(15, 14)
        Me.chkItemFieldStartTime.TabIndex = 50
        Me.chkItemFieldStartTime.UseVisualStyleBackColor = True
        '
        'nudItemFieldStartTime
        '
        Me.nudItemFieldStartTime.Location = New System.Drawing.Point(124, 201)
        Me.nudItemFieldStartTime.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudItemFieldStartTime.Name = "nudItemFieldStartTime"
        Me.nudItemFieldStartTime.Size = New System.Drawing.Size(74, 20)
        Me.nudItemFieldStartTime.TabIndex = 49
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(9, 205)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(55, 13)
        Me.Label17.TabIndex = 48
        Me.Label17.Text = "Start Time"
        '
        'chkItemFieldSequence
        '
        Me.chkItemFieldSequence.AutoSize = True
        Me.chkItemFieldSequence.Location = New System.Drawing.Point(472, 178)
        Me.chkItemFieldSequence.Name = "chkItemFieldSequence"
        Me.chkItemFieldSequence.Size = New System.Drawing.Size(15, 14)
        Me.chkItemFieldSequence.TabIndex = 47
        Me.chkItemFieldSequence.UseVisualStyleBackColor = True
        '
        'nudItemFieldSequence
        '
        Me.nudItemFieldSequence.Location = New System.Drawing.Point(391, 175)
        Me.nudItemFieldSequence.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudItemFieldSequence.Name = "nudItemFieldSequence"
        Me.nudItemFieldSequence.Size = New System.Drawing.Size(74, 20)
        Me.nudItemFieldSequence.TabIndex = 46
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(262, 179)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(56, 13)
        Me.Label16.TabIndex = 45
        Me.Label16.Text = "Sequence"
        '
        'chkItemFieldPriority
        '
        Me.chkItemFieldPriority.AutoSize = True
        Me.chkItemFieldPriority.Location = New System.Drawing.Point(205, 178)
        Me.chkItemFieldPriority.Name = "chkItemFieldPriority"
        Me.chkItemFieldPriority.Size = New System.Drawing.Size(15, 14)
        Me.chkItemFieldPriority.TabIndex = 44
        Me.chkItemFieldPriority.UseVisualStyleBackColor = True
        '
        'nudItemFieldPriority
        '
        Me.nudItemFieldPriority.Location = New System.Drawing.Point(124, 175)
        Me.nudItemFieldPriority.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudItemFieldPriority.Name = "nudItemFieldPriority"
        Me.nudItemFieldPriority.Size = New System.Drawing.Size(74, 20)
        Me.nudItemFieldPriority.TabIndex = 43
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(9, 179)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(38, 13)
        Me.Label15.TabIndex = 42
        Me.Label15.Text = "Priority"
        '
        'chkItemFieldOrganizer
        '
        Me.chkItemFieldOrganizer.AutoSize = True
        Me.chkItemFieldOrganizer.Location = New System.Drawing.Point(472, 152)
        Me.chkItemFieldOrganizer.Name = "chkItemFieldOrganizer"
        Me.chkItemFieldOrganizer.Size = New System.Drawing.Size(15, 14)
        Me.chkItemFieldOrganizer.TabIndex = 41
        Me.chkItemFieldOrganizer.UseVisualStyleBackColor = True
        '
        'nudItemFieldOrganizer
        '
        Me.nudItemFieldOrganizer.Location = New System.Drawing.Point(391, 149)
        Me.nudItemFieldOrganizer.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudItemFieldOrganizer.Name = "nudItemFieldOrganizer"
        Me.nudItemFieldOrganizer.Size = New System.Drawing.Size(74, 20)
        Me.nudItemFieldOrganizer.TabIndex = 40
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(262, 153)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(52, 13)
        Me.Label14.TabIndex = 39
        Me.Label14.Text = "Organizer"
        '
        'chkItemFieldLocation
        '
        Me.chkItemFieldLocation.AutoSize = True
        Me.chkItemFieldLocation.Location = New System.Drawing.Point(205, 152)
        Me.chkItemFieldLocation.Name = "chkItemFieldLocation"
        Me.chkItemFieldLocation.Size = New System.Drawing.Size(15, 14)
        Me.chkItemFieldLocation.TabIndex = 38
        Me.chkItemFieldLocation.UseVisualStyleBackColor = True
        '
        'nudItemFieldLocation
        '
        Me.nudItemFieldLocation.Location = New System.Drawing.Point(124, 149)
        Me.nudItemFieldLocation.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudItemFieldLocation.Name = "nudItemFieldLocation"
        Me.nudItemFieldLocation.Size = New System.Drawing.Size(74, 20)
        Me.nudItemFieldLocation.TabIndex = 37
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(9, 153)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(48, 13)
        Me.Label13.TabIndex = 36
        Me.Label13.Text = "Location"
        '
        'chkItemFieldIsAllDayApp
        '
        Me.chkItemFieldIsAllDayApp.AutoSize = True
        Me.chkItemFieldIsAllDayApp.Location = New System.Drawing.Point(472, 126)
        Me.chkItemFieldIsAllDayApp.Name = "chkItemFieldIsAllDayApp"
        Me.chkItemFieldIsAllDayApp.Size = New System.Drawing.Size(15, 14)
        Me.chkItemFieldIsAllDayApp.TabIndex = 35
        Me.chkItemFieldIsAllDayApp.UseVisualStyleBackColor = True
        '
        'nudItemFieldIsAllDayApp
        '
        Me.nudItemFieldIsAllDayApp.Location = New System.Drawing.Point(391, 123)
        Me.nudItemFieldIsAllDayApp.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudItemFieldIsAllDayApp.Name = "nudItemFieldIsAllDayApp"
        Me.nudItemFieldIsAllDayApp.Size = New System.Drawing.Size(74, 20)
        Me.nudItemFieldIsAllDayApp.TabIndex = 34
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(262, 127)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(61, 13)
        Me.Label12.TabIndex = 33
        Me.Label12.Text = "All-day Flag"
        '
        'chkItemFieldIconPath
        '
        Me.chkItemFieldIconPath.AutoSize = True
        Me.chkItemFieldIconPath.Location = New System.Drawing.Point(205, 126)
        Me.chkItemFieldIconPath.Name = "chkItemFieldIconPath"
        Me.chkItemFieldIconPath.Size = New System.Drawing.Size(15, 14)
        Me.chkItemFieldIconPath.TabIndex = 32
        Me.chkItemFieldIconPath.UseVisualStyleBackColor = True
        '
        'nudItemFieldIconPath
        '
        Me.nudItemFieldIconPath.Location = New System.Drawing.Point(124, 123)
        Me.nudItemFieldIconPath.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudItemFieldIconPath.Name = "nudItemFieldIconPath"
        Me.nudItemFieldIconPath.Size = New System.Drawing.Size(74, 20)
        Me.nudItemFieldIconPath.TabIndex = 31
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(9, 127)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 13)
        Me.Label11.TabIndex = 30
        Me.Label11.Text = "Icon Path"
        '
        'chkItemFieldForeColor
        '
        Me.chkItemFieldForeColor.AutoSize = True
        Me.chkItemFieldForeColor.Location = New System.Drawing.Point(472, 104)
        Me.chkItemFieldForeColor.Name = "chkItemFieldForeColor"
        Me.chkItemFieldForeColor.Size = New System.Drawing.Size(15, 14)
        Me.chkItemFieldForeColor.TabIndex = 29
        Me.chkItemFieldForeColor.UseVisualStyleBackColor = True
        '
        'nudItemFieldForeColor
        '
        Me.nudItemFieldForeColor.Location = New System.Drawing.Point(391, 101)
        Me.nudItemFieldForeColor.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudItemFieldForeColor.Name = "nudItemFieldForeColor"
        Me.nudItemFieldForeColor.Size = New System.Drawing.Size(74, 20)
        Me.nudItemFieldForeColor.TabIndex = 28
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(262, 105)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(55, 13)
        Me.Label10.TabIndex = 27
        Me.Label10.Text = "Fore Color"
        '
        'chkItemFieldEndTime
        '
        Me.chkItemFieldEndTime.AutoSize = True
        Me.chkItemFieldEndTime.Location = New System.Drawing.Point(205, 104)
        Me.chkItemFieldEndTime.Name = "chkItemFieldEndTime"
        Me.chkItemFieldEndTime.Size = New System.Drawing.Size(15, 14)
        Me.chkItemFieldEndTime.TabIndex = 26
        Me.chkItemFieldEndTime.UseVisualStyleBackColor = True
        '
        'nudItemFieldEndTime
        '
        Me.nudItemFieldEndTime.Location = New System.Drawing.Point(124, 101)
        Me.nudItemFieldEndTime.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudItemFieldEndTime.Name = "nudItemFieldEndTime"
        Me.nudItemFieldEndTime.Size = New System.Drawing.Size(74, 20)
        Me.nudItemFieldEndTime.TabIndex = 25
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 105)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(52, 13)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "End Time"
        '
        'chkItemFieldDTStamp
        '
        Me.chkItemFieldDTStamp.AutoSize = True
        Me.chkItemFieldDTStamp.Location = New System.Drawing.Point(472, 80)
        Me.chkItemFieldDTStamp.Name = "chkItemFieldDTStamp"
        Me.chkItemFieldDTStamp.Size = New System.Drawing.Size(15, 14)
        Me.chkItemFieldDTStamp.TabIndex = 23
        Me.chkItemFieldDTStamp.UseVisualStyleBackColor = True
        '
        'nudItemFieldDTStamp
        '
        Me.nudItemFieldDTStamp.Location = New System.Drawing.Point(391, 77)
        Me.nudItemFieldDTStamp.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudItemFieldDTStamp.Name = "nudItemFieldDTStamp"
        Me.nudItemFieldDTStamp.Size = New System.Drawing.Size(74, 20)
        Me.nudItemFieldDTStamp.TabIndex = 22
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(262, 81)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 13)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "DT Stamp"
        '
        'chkItemFieldDate
        '
        Me.chkItemFieldDate.AutoSize = True
        Me.chkItemFieldDate.Location = New System.Drawing.Point(205, 80)
        Me.chkItemFieldDate.Name = "chkItemFieldDate"
        Me.chkItemFieldDate.Size = New System.Drawing.Size(15, 14)
        Me.chkItemFieldDate.TabIndex = 20
        Me.chkItemFieldDate.UseVisualStyleBackColor = True
        '
        'nudItemFieldDate
        '
        Me.nudItemFieldDate.Location = New System.Drawing.Point(124, 77)
        Me.nudItemFieldDate.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudItemFieldDate.Name = "nudItemFieldDate"
        Me.nudItemFieldDate.Size = New System.Drawing.Size(74, 20)
        Me.nudItemFieldDate.TabIndex = 19
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 81)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(30, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Date"
        '
        'chkItemFieldClass
        '
        Me.chkItemFieldClass.AutoSize = True
        Me.chkItemFieldClass.Location = New System.Drawing.Point(472, 53)
        Me.chkItemFieldClass.Name = "chkItemFieldClass"
        Me.chkItemFieldClass.Size = New System.Drawing.Size(15, 14)
        Me.chkItemFieldClass.TabIndex = 17
        Me.chkItemFieldClass.UseVisualStyleBackColor = True
        '
        'nudItemFieldClass
        '
        Me.nudItemFieldClass.Location = New System.Drawing.Point(391, 50)
        Me.nudItemFieldClass.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudItemFieldClass.Name = "nudItemFieldClass"
        Me.nudItemFieldClass.Size = New System.Drawing.Size(74, 20)
        Me.nudItemFieldClass.TabIndex = 16
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(262, 54)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Class"
        '
        'chkItemFieldCategory
        '
        Me.chkItemFieldCategory.AutoSize = True
        Me.chkItemFieldCategory.Location = New System.Drawing.Point(205, 53)
        Me.chkItemFieldCategory.Name = "chkItemFieldCategory"
        Me.chkItemFieldCategory.Size = New System.Drawing.Size(15, 14)
        Me.chkItemFieldCategory.TabIndex = 14
        Me.chkItemFieldCategory.UseVisualStyleBackColor = True
        '
        'nudItemFieldCategory
        '
        Me.nudItemFieldCategory.Location = New System.Drawing.Point(124, 50)
        Me.nudItemFieldCategory.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudItemFieldCategory.Name = "nudItemFieldCategory"
        Me.nudItemFieldCategory.Size = New System.Drawing.Size(74, 20)
        Me.nudItemFieldCategory.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 54)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Category"
        '
        'chkItemFieldBackColor2
        '
        Me.chkItemFieldBackColor2.AutoSize = True
        Me.chkItemFieldBackColor2.Location = New System.Drawing.Point(472, 25)
        Me.chkItemFieldBackColor2.Name = "chkItemFieldBackColor2"
        Me.chkItemFieldBackColor2.Size = New System.Drawing.Size(15, 14)
        Me.chkItemFieldBackColor2.TabIndex = 5
        Me.chkItemFieldBackColor2.UseVisualStyleBackColor = True
        '
        'nudItemFieldBackColor2
        '
        Me.nudItemFieldBackColor2.Location = New System.Drawing.Point(391, 22)
        Me.nudItemFieldBackColor2.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudItemFieldBackColor2.Name = "nudItemFieldBackColor2"
        Me.nudItemFieldBackColor2.Size = New System.Drawing.Size(74, 20)
        Me.nudItemFieldBackColor2.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(262, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Background Color (2)"
        '
        'chkItemFieldBackColor
        '
        Me.chkItemFieldBackColor.AutoSize = True
        Me.chkItemFieldBackColor.Location = New System.Drawing.Point(205, 25)
        Me.chkItemFieldBackColor.Name = "chkItemFieldBackColor"
        Me.chkItemFieldBackColor.Size = New System.Drawing.Size(15, 14)
        Me.chkItemFieldBackColor.TabIndex = 2
        Me.chkItemFieldBackColor.UseVisualStyleBackColor = True
        '
        'nudItemFieldBackColor
        '
        Me.nudItemFieldBackColor.Location = New System.Drawing.Point(124, 22)
        Me.nudItemFieldBackColor.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudItemFieldBackColor.Name = "nudItemFieldBackColor"
        Me.nudItemFieldBackColor.Size = New System.Drawing.Size(74, 20)
        Me.nudItemFieldBackColor.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Background Color"
        '
        'DesignerPanelAppointmentDataSourceSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.chkItemDataEnabled)
        Me.Name = "DesignerPanelAppointmentDataSourceSettings"
        Me.Size = New System.Drawing.Size(553, 423)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudItemFieldToolTip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudItemFieldUID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudItemFieldTrans, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudItemFieldTitleString, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudItemFieldTitleForeColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudItemFieldTitleBackColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudItemFieldTitle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudItemFieldText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudItemFieldTag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudItemFieldStartTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudItemFieldSequence, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudItemFieldPriority, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudItemFieldOrganizer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudItemFieldLocation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudItemFieldIsAllDayApp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudItemFieldIconPath, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudItemFieldForeColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudItemFieldEndTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudItemFieldDTStamp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudItemFieldDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudItemFieldClass, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudItemFieldCategory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudItemFieldBackColor2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudItemFieldBackColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkItemDataEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkItemFieldBackColor As System.Windows.Forms.CheckBox
    Friend WithEvents nudItemFieldBackColor As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkItemFieldBackColor2 As System.Windows.Forms.CheckBox
    Friend WithEvents nudItemFieldBackColor2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkItemFieldCategory As System.Windows.Forms.CheckBox
    Friend WithEvents nudItemFieldCategory As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkItemFieldClass As System.Windows.Forms.CheckBox
    Friend WithEvents nudItemFieldClass As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkItemFieldDTStamp As System.Windows.Forms.CheckBox
    Friend WithEvents nudItemFieldDTStamp As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkItemFieldDate As System.Windows.Forms.CheckBox
    Friend WithEvents nudItemFieldDate As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkItemFieldEndTime As System.Windows.Forms.CheckBox
    Friend WithEvents nudItemFieldEndTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkItemFieldForeColor As System.Windows.Forms.CheckBox
    Friend WithEvents nudItemFieldForeColor As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents chkItemFieldIconPath As System.Windows.Forms.CheckBox
    Friend WithEvents nudItemFieldIconPath As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkItemFieldIsAllDayApp As System.Windows.Forms.CheckBox
    Friend WithEvents nudItemFieldIsAllDayApp As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents chkItemFieldLocation As System.Windows.Forms.CheckBox
    Friend WithEvents nudItemFieldLocation As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkItemFieldOrganizer As System.Windows.Forms.CheckBox
    Friend WithEvents nudItemFieldOrganizer As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents chkItemFieldPriority As System.Windows.Forms.CheckBox
    Friend WithEvents nudItemFieldPriority As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents chkItemFieldSequence As System.Windows.Forms.CheckBox
    Friend WithEvents nudItemFieldSequence As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents chkItemFieldStartTime As System.Windows.Forms.CheckBox
    Friend WithEvents nudItemFieldStartTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents chkItemFieldTag As System.Windows.Forms.CheckBox
    Friend WithEvents nudItemFieldTag As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents chkItemFieldText As System.Windows.Forms.CheckBox
    Friend WithEvents nudItemFieldText As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents chkItemFieldTitle As System.Windows.Forms.CheckBox
    Friend WithEvents nudItemFieldTitle As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents chkItemFieldTitleForeColor As System.Windows.Forms.CheckBox
    Friend WithEvents nudItemFieldTitleForeColor As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents chkItemFieldTitleBackColor As System.Windows.Forms.CheckBox
    Friend WithEvents nudItemFieldTitleBackColor As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents chkItemFieldTrans As System.Windows.Forms.CheckBox
    Friend WithEvents nudItemFieldTrans As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents chkItemFieldTitleString As System.Windows.Forms.CheckBox
    Friend WithEvents nudItemFieldTitleString As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents chkItemFieldUID As System.Windows.Forms.CheckBox
    Friend WithEvents nudItemFieldUID As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents btnClearAll As System.Windows.Forms.Button
    Friend WithEvents chkItemFieldToolTip As System.Windows.Forms.CheckBox
    Friend WithEvents nudItemFieldToolTip As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
