<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pageMedicalAlarmV4Phone
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(pageMedicalAlarmV4Phone))
        Me.grpReporting = New System.Windows.Forms.GroupBox()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.lblHours2 = New System.Windows.Forms.Label()
        Me.lblHours1 = New System.Windows.Forms.Label()
        Me.txtReportMainsFailRepeat = New System.Windows.Forms.TextBox()
        Me.lblReportMainsFailRepeat = New System.Windows.Forms.Label()
        Me.txtReportMainsFailDelay = New System.Windows.Forms.TextBox()
        Me.lblReportAutoTest = New System.Windows.Forms.Label()
        Me.cboReportAutoTest = New System.Windows.Forms.ComboBox()
        Me.lblReportManualTest = New System.Windows.Forms.Label()
        Me.cboReportManualTest = New System.Windows.Forms.ComboBox()
        Me.lblReportLowBatteryDetector = New System.Windows.Forms.Label()
        Me.cboReportLowBatteryDetector = New System.Windows.Forms.ComboBox()
        Me.txtReportPrimaryPhoneStopHour = New System.Windows.Forms.TextBox()
        Me.txtReportSecondaryPhoneStartHour = New System.Windows.Forms.TextBox()
        Me.txtReportSecondaryPhoneStopHour = New System.Windows.Forms.TextBox()
        Me.txtReportPrimaryPhoneStartHour = New System.Windows.Forms.TextBox()
        Me.lblReportSecondaryPhoneStopHour = New System.Windows.Forms.Label()
        Me.lblReportSecondaryPhoneStartHour = New System.Windows.Forms.Label()
        Me.lblReportPrimaryPhoneStopHour = New System.Windows.Forms.Label()
        Me.lblReportPrimaryPhoneStartHour = New System.Windows.Forms.Label()
        Me.lblReportMainsFailDelay = New System.Windows.Forms.Label()
        Me.lblReportLowBatteryMainUnit = New System.Windows.Forms.Label()
        Me.cboReportLowBatteryMainUnit = New System.Windows.Forms.ComboBox()
        Me.grpPhoneNumbers = New System.Windows.Forms.GroupBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtPhoneNumber4 = New System.Windows.Forms.TextBox()
        Me.lblPhoneNumber4 = New System.Windows.Forms.Label()
        Me.lblPhoneNumber3 = New System.Windows.Forms.Label()
        Me.txtPhoneNumber3 = New System.Windows.Forms.TextBox()
        Me.txtPhoneNumber6 = New System.Windows.Forms.TextBox()
        Me.txtPhoneNumber5 = New System.Windows.Forms.TextBox()
        Me.txtPhoneNumber2 = New System.Windows.Forms.TextBox()
        Me.lblPhoneNumber5 = New System.Windows.Forms.Label()
        Me.lblPhoneNumber2 = New System.Windows.Forms.Label()
        Me.lblPhoneNumber1 = New System.Windows.Forms.Label()
        Me.lblPhoneNumber6 = New System.Windows.Forms.Label()
        Me.txtPhoneNumber1 = New System.Windows.Forms.TextBox()
        Me.lblClientAccountNumber = New System.Windows.Forms.Label()
        Me.txtClientAccountNumber = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.grpReporting.SuspendLayout()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPhoneNumbers.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpReporting
        '
        Me.grpReporting.Controls.Add(Me.PictureBox13)
        Me.grpReporting.Controls.Add(Me.PictureBox12)
        Me.grpReporting.Controls.Add(Me.PictureBox11)
        Me.grpReporting.Controls.Add(Me.PictureBox10)
        Me.grpReporting.Controls.Add(Me.PictureBox9)
        Me.grpReporting.Controls.Add(Me.PictureBox8)
        Me.grpReporting.Controls.Add(Me.PictureBox7)
        Me.grpReporting.Controls.Add(Me.PictureBox6)
        Me.grpReporting.Controls.Add(Me.PictureBox5)
        Me.grpReporting.Controls.Add(Me.PictureBox4)
        Me.grpReporting.Controls.Add(Me.lblHours2)
        Me.grpReporting.Controls.Add(Me.lblHours1)
        Me.grpReporting.Controls.Add(Me.txtReportMainsFailRepeat)
        Me.grpReporting.Controls.Add(Me.lblReportMainsFailRepeat)
        Me.grpReporting.Controls.Add(Me.txtReportMainsFailDelay)
        Me.grpReporting.Controls.Add(Me.lblReportAutoTest)
        Me.grpReporting.Controls.Add(Me.cboReportAutoTest)
        Me.grpReporting.Controls.Add(Me.lblReportManualTest)
        Me.grpReporting.Controls.Add(Me.cboReportManualTest)
        Me.grpReporting.Controls.Add(Me.lblReportLowBatteryDetector)
        Me.grpReporting.Controls.Add(Me.cboReportLowBatteryDetector)
        Me.grpReporting.Controls.Add(Me.txtReportPrimaryPhoneStopHour)
        Me.grpReporting.Controls.Add(Me.txtReportSecondaryPhoneStartHour)
        Me.grpReporting.Controls.Add(Me.txtReportSecondaryPhoneStopHour)
        Me.grpReporting.Controls.Add(Me.txtReportPrimaryPhoneStartHour)
        Me.grpReporting.Controls.Add(Me.lblReportSecondaryPhoneStopHour)
        Me.grpReporting.Controls.Add(Me.lblReportSecondaryPhoneStartHour)
        Me.grpReporting.Controls.Add(Me.lblReportPrimaryPhoneStopHour)
        Me.grpReporting.Controls.Add(Me.lblReportPrimaryPhoneStartHour)
        Me.grpReporting.Controls.Add(Me.lblReportMainsFailDelay)
        Me.grpReporting.Controls.Add(Me.lblReportLowBatteryMainUnit)
        Me.grpReporting.Controls.Add(Me.cboReportLowBatteryMainUnit)
        Me.grpReporting.Location = New System.Drawing.Point(16, 282)
        Me.grpReporting.Name = "grpReporting"
        Me.grpReporting.Size = New System.Drawing.Size(750, 294)
        Me.grpReporting.TabIndex = 2
        Me.grpReporting.TabStop = False
        Me.grpReporting.Text = "Report"
        '
        'PictureBox13
        '
        Me.PictureBox13.Image = My.Resources.Resources.Clock16
        Me.PictureBox13.Location = New System.Drawing.Point(284, 50)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox13.TabIndex = 31
        Me.PictureBox13.TabStop = False
        '
        'PictureBox12
        '
        Me.PictureBox12.Image = My.Resources.Resources.Clock16
        Me.PictureBox12.Location = New System.Drawing.Point(284, 74)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox12.TabIndex = 30
        Me.PictureBox12.TabStop = False
        '
        'PictureBox11
        '
        Me.PictureBox11.Image = My.Resources.Resources.Clock16
        Me.PictureBox11.Location = New System.Drawing.Point(284, 98)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox11.TabIndex = 29
        Me.PictureBox11.TabStop = False
        '
        'PictureBox10
        '
        Me.PictureBox10.Image = My.Resources.Resources.Clock16
        Me.PictureBox10.Location = New System.Drawing.Point(284, 26)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox10.TabIndex = 28
        Me.PictureBox10.TabStop = False
        '
        'PictureBox9
        '
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(301, 122)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(64, 42)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox9.TabIndex = 27
        Me.PictureBox9.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = My.Resources.Resources.PhoneRed16
        Me.PictureBox8.Location = New System.Drawing.Point(263, 98)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox8.TabIndex = 26
        Me.PictureBox8.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = My.Resources.Resources.PhoneRed16
        Me.PictureBox7.Location = New System.Drawing.Point(263, 50)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox7.TabIndex = 25
        Me.PictureBox7.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = My.Resources.Resources.PhoneGreen16
        Me.PictureBox6.Location = New System.Drawing.Point(263, 74)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 24
        Me.PictureBox6.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = My.Resources.Resources.PhoneGreen16
        Me.PictureBox5.Location = New System.Drawing.Point(263, 26)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 23
        Me.PictureBox5.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(340, 236)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(43, 43)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 22
        Me.PictureBox4.TabStop = False
        '
        'lblHours2
        '
        Me.lblHours2.AutoSize = True
        Me.lblHours2.BackColor = System.Drawing.SystemColors.Control
        Me.lblHours2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblHours2.Location = New System.Drawing.Point(262, 147)
        Me.lblHours2.Name = "lblHours2"
        Me.lblHours2.Size = New System.Drawing.Size(33, 13)
        Me.lblHours2.TabIndex = 21
        Me.lblHours2.Text = "hours"
        Me.lblHours2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHours1
        '
        Me.lblHours1.AutoSize = True
        Me.lblHours1.BackColor = System.Drawing.SystemColors.Control
        Me.lblHours1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblHours1.Location = New System.Drawing.Point(262, 123)
        Me.lblHours1.Name = "lblHours1"
        Me.lblHours1.Size = New System.Drawing.Size(33, 13)
        Me.lblHours1.TabIndex = 20
        Me.lblHours1.Text = "hours"
        Me.lblHours1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtReportMainsFailRepeat
        '
        Me.txtReportMainsFailRepeat.Location = New System.Drawing.Point(208, 144)
        Me.txtReportMainsFailRepeat.MaxLength = 2
        Me.txtReportMainsFailRepeat.Name = "txtReportMainsFailRepeat"
        Me.txtReportMainsFailRepeat.Size = New System.Drawing.Size(49, 20)
        Me.txtReportMainsFailRepeat.TabIndex = 11
        '
        'lblReportMainsFailRepeat
        '
        Me.lblReportMainsFailRepeat.AutoSize = True
        Me.lblReportMainsFailRepeat.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportMainsFailRepeat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportMainsFailRepeat.Location = New System.Drawing.Point(16, 147)
        Me.lblReportMainsFailRepeat.Name = "lblReportMainsFailRepeat"
        Me.lblReportMainsFailRepeat.Size = New System.Drawing.Size(92, 13)
        Me.lblReportMainsFailRepeat.TabIndex = 10
        Me.lblReportMainsFailRepeat.Text = "Mains Fail Repeat"
        Me.lblReportMainsFailRepeat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtReportMainsFailDelay
        '
        Me.txtReportMainsFailDelay.Location = New System.Drawing.Point(208, 120)
        Me.txtReportMainsFailDelay.MaxLength = 2
        Me.txtReportMainsFailDelay.Name = "txtReportMainsFailDelay"
        Me.txtReportMainsFailDelay.Size = New System.Drawing.Size(49, 20)
        Me.txtReportMainsFailDelay.TabIndex = 9
        '
        'lblReportAutoTest
        '
        Me.lblReportAutoTest.AutoSize = True
        Me.lblReportAutoTest.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportAutoTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportAutoTest.Location = New System.Drawing.Point(16, 213)
        Me.lblReportAutoTest.Name = "lblReportAutoTest"
        Me.lblReportAutoTest.Size = New System.Drawing.Size(93, 13)
        Me.lblReportAutoTest.TabIndex = 14
        Me.lblReportAutoTest.Text = "Auto Test Reports"
        Me.lblReportAutoTest.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboReportAutoTest
        '
        Me.cboReportAutoTest.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportAutoTest.Location = New System.Drawing.Point(160, 210)
        Me.cboReportAutoTest.Name = "cboReportAutoTest"
        Me.cboReportAutoTest.Size = New System.Drawing.Size(176, 21)
        Me.cboReportAutoTest.TabIndex = 15
        '
        'lblReportManualTest
        '
        Me.lblReportManualTest.AutoSize = True
        Me.lblReportManualTest.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportManualTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportManualTest.Location = New System.Drawing.Point(16, 189)
        Me.lblReportManualTest.Name = "lblReportManualTest"
        Me.lblReportManualTest.Size = New System.Drawing.Size(106, 13)
        Me.lblReportManualTest.TabIndex = 12
        Me.lblReportManualTest.Text = "Manual Test Reports"
        Me.lblReportManualTest.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboReportManualTest
        '
        Me.cboReportManualTest.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportManualTest.Location = New System.Drawing.Point(160, 186)
        Me.cboReportManualTest.Name = "cboReportManualTest"
        Me.cboReportManualTest.Size = New System.Drawing.Size(176, 21)
        Me.cboReportManualTest.TabIndex = 13
        '
        'lblReportLowBatteryDetector
        '
        Me.lblReportLowBatteryDetector.AutoSize = True
        Me.lblReportLowBatteryDetector.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportLowBatteryDetector.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportLowBatteryDetector.Location = New System.Drawing.Point(16, 261)
        Me.lblReportLowBatteryDetector.Name = "lblReportLowBatteryDetector"
        Me.lblReportLowBatteryDetector.Size = New System.Drawing.Size(136, 13)
        Me.lblReportLowBatteryDetector.TabIndex = 18
        Me.lblReportLowBatteryDetector.Text = "Low Battery Radio Devices"
        Me.lblReportLowBatteryDetector.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboReportLowBatteryDetector
        '
        Me.cboReportLowBatteryDetector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportLowBatteryDetector.Location = New System.Drawing.Point(160, 258)
        Me.cboReportLowBatteryDetector.Name = "cboReportLowBatteryDetector"
        Me.cboReportLowBatteryDetector.Size = New System.Drawing.Size(176, 21)
        Me.cboReportLowBatteryDetector.TabIndex = 19
        '
        'txtReportPrimaryPhoneStopHour
        '
        Me.txtReportPrimaryPhoneStopHour.Location = New System.Drawing.Point(208, 48)
        Me.txtReportPrimaryPhoneStopHour.MaxLength = 2
        Me.txtReportPrimaryPhoneStopHour.Name = "txtReportPrimaryPhoneStopHour"
        Me.txtReportPrimaryPhoneStopHour.Size = New System.Drawing.Size(49, 20)
        Me.txtReportPrimaryPhoneStopHour.TabIndex = 3
        '
        'txtReportSecondaryPhoneStartHour
        '
        Me.txtReportSecondaryPhoneStartHour.Location = New System.Drawing.Point(208, 72)
        Me.txtReportSecondaryPhoneStartHour.MaxLength = 2
        Me.txtReportSecondaryPhoneStartHour.Name = "txtReportSecondaryPhoneStartHour"
        Me.txtReportSecondaryPhoneStartHour.Size = New System.Drawing.Size(49, 20)
        Me.txtReportSecondaryPhoneStartHour.TabIndex = 5
        '
        'txtReportSecondaryPhoneStopHour
        '
        Me.txtReportSecondaryPhoneStopHour.Location = New System.Drawing.Point(208, 96)
        Me.txtReportSecondaryPhoneStopHour.MaxLength = 2
        Me.txtReportSecondaryPhoneStopHour.Name = "txtReportSecondaryPhoneStopHour"
        Me.txtReportSecondaryPhoneStopHour.Size = New System.Drawing.Size(49, 20)
        Me.txtReportSecondaryPhoneStopHour.TabIndex = 7
        '
        'txtReportPrimaryPhoneStartHour
        '
        Me.txtReportPrimaryPhoneStartHour.Location = New System.Drawing.Point(208, 24)
        Me.txtReportPrimaryPhoneStartHour.MaxLength = 2
        Me.txtReportPrimaryPhoneStartHour.Name = "txtReportPrimaryPhoneStartHour"
        Me.txtReportPrimaryPhoneStartHour.Size = New System.Drawing.Size(49, 20)
        Me.txtReportPrimaryPhoneStartHour.TabIndex = 1
        '
        'lblReportSecondaryPhoneStopHour
        '
        Me.lblReportSecondaryPhoneStopHour.AutoSize = True
        Me.lblReportSecondaryPhoneStopHour.Location = New System.Drawing.Point(16, 99)
        Me.lblReportSecondaryPhoneStopHour.Name = "lblReportSecondaryPhoneStopHour"
        Me.lblReportSecondaryPhoneStopHour.Size = New System.Drawing.Size(183, 13)
        Me.lblReportSecondaryPhoneStopHour.TabIndex = 6
        Me.lblReportSecondaryPhoneStopHour.Text = "Secondary Phone Number Stop Hour"
        '
        'lblReportSecondaryPhoneStartHour
        '
        Me.lblReportSecondaryPhoneStartHour.AutoSize = True
        Me.lblReportSecondaryPhoneStartHour.Location = New System.Drawing.Point(16, 75)
        Me.lblReportSecondaryPhoneStartHour.Name = "lblReportSecondaryPhoneStartHour"
        Me.lblReportSecondaryPhoneStartHour.Size = New System.Drawing.Size(183, 13)
        Me.lblReportSecondaryPhoneStartHour.TabIndex = 4
        Me.lblReportSecondaryPhoneStartHour.Text = "Secondary Phone Number Start Hour"
        '
        'lblReportPrimaryPhoneStopHour
        '
        Me.lblReportPrimaryPhoneStopHour.AutoSize = True
        Me.lblReportPrimaryPhoneStopHour.Location = New System.Drawing.Point(16, 51)
        Me.lblReportPrimaryPhoneStopHour.Name = "lblReportPrimaryPhoneStopHour"
        Me.lblReportPrimaryPhoneStopHour.Size = New System.Drawing.Size(166, 13)
        Me.lblReportPrimaryPhoneStopHour.TabIndex = 2
        Me.lblReportPrimaryPhoneStopHour.Text = "Primary Phone Number Stop Hour"
        '
        'lblReportPrimaryPhoneStartHour
        '
        Me.lblReportPrimaryPhoneStartHour.AutoSize = True
        Me.lblReportPrimaryPhoneStartHour.Location = New System.Drawing.Point(16, 27)
        Me.lblReportPrimaryPhoneStartHour.Name = "lblReportPrimaryPhoneStartHour"
        Me.lblReportPrimaryPhoneStartHour.Size = New System.Drawing.Size(166, 13)
        Me.lblReportPrimaryPhoneStartHour.TabIndex = 0
        Me.lblReportPrimaryPhoneStartHour.Text = "Primary Phone Number Start Hour"
        '
        'lblReportMainsFailDelay
        '
        Me.lblReportMainsFailDelay.AutoSize = True
        Me.lblReportMainsFailDelay.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportMainsFailDelay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportMainsFailDelay.Location = New System.Drawing.Point(16, 123)
        Me.lblReportMainsFailDelay.Name = "lblReportMainsFailDelay"
        Me.lblReportMainsFailDelay.Size = New System.Drawing.Size(84, 13)
        Me.lblReportMainsFailDelay.TabIndex = 8
        Me.lblReportMainsFailDelay.Text = "Mains Fail Delay"
        Me.lblReportMainsFailDelay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblReportLowBatteryMainUnit
        '
        Me.lblReportLowBatteryMainUnit.AutoSize = True
        Me.lblReportLowBatteryMainUnit.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportLowBatteryMainUnit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportLowBatteryMainUnit.Location = New System.Drawing.Point(16, 237)
        Me.lblReportLowBatteryMainUnit.Name = "lblReportLowBatteryMainUnit"
        Me.lblReportLowBatteryMainUnit.Size = New System.Drawing.Size(111, 13)
        Me.lblReportLowBatteryMainUnit.TabIndex = 16
        Me.lblReportLowBatteryMainUnit.Text = "Low Battery Main Unit"
        Me.lblReportLowBatteryMainUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboReportLowBatteryMainUnit
        '
        Me.cboReportLowBatteryMainUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportLowBatteryMainUnit.Location = New System.Drawing.Point(160, 234)
        Me.cboReportLowBatteryMainUnit.Name = "cboReportLowBatteryMainUnit"
        Me.cboReportLowBatteryMainUnit.Size = New System.Drawing.Size(176, 21)
        Me.cboReportLowBatteryMainUnit.TabIndex = 17
        '
        'grpPhoneNumbers
        '
        Me.grpPhoneNumbers.Controls.Add(Me.PictureBox2)
        Me.grpPhoneNumbers.Controls.Add(Me.PictureBox1)
        Me.grpPhoneNumbers.Controls.Add(Me.txtPhoneNumber4)
        Me.grpPhoneNumbers.Controls.Add(Me.lblPhoneNumber4)
        Me.grpPhoneNumbers.Controls.Add(Me.lblPhoneNumber3)
        Me.grpPhoneNumbers.Controls.Add(Me.txtPhoneNumber3)
        Me.grpPhoneNumbers.Controls.Add(Me.txtPhoneNumber6)
        Me.grpPhoneNumbers.Controls.Add(Me.txtPhoneNumber5)
        Me.grpPhoneNumbers.Controls.Add(Me.txtPhoneNumber2)
        Me.grpPhoneNumbers.Controls.Add(Me.lblPhoneNumber5)
        Me.grpPhoneNumbers.Controls.Add(Me.lblPhoneNumber2)
        Me.grpPhoneNumbers.Controls.Add(Me.lblPhoneNumber1)
        Me.grpPhoneNumbers.Controls.Add(Me.lblPhoneNumber6)
        Me.grpPhoneNumbers.Controls.Add(Me.txtPhoneNumber1)
        Me.grpPhoneNumbers.Location = New System.Drawing.Point(16, 90)
        Me.grpPhoneNumbers.Name = "grpPhoneNumbers"
        Me.grpPhoneNumbers.Size = New System.Drawing.Size(750, 180)
        Me.grpPhoneNumbers.TabIndex = 1
        Me.grpPhoneNumbers.TabStop = False
        Me.grpPhoneNumbers.Text = "Phone Numbers"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(620, 20)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(100, 100)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 15
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(392, 120)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(23, 50)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 14
        Me.PictureBox1.TabStop = False
        '
        'txtPhoneNumber4
        '
        Me.txtPhoneNumber4.Location = New System.Drawing.Point(160, 96)
        Me.txtPhoneNumber4.MaxLength = 30
        Me.txtPhoneNumber4.Name = "txtPhoneNumber4"
        Me.txtPhoneNumber4.Size = New System.Drawing.Size(220, 20)
        Me.txtPhoneNumber4.TabIndex = 7
        '
        'lblPhoneNumber4
        '
        Me.lblPhoneNumber4.AutoSize = True
        Me.lblPhoneNumber4.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhoneNumber4.Location = New System.Drawing.Point(16, 99)
        Me.lblPhoneNumber4.Name = "lblPhoneNumber4"
        Me.lblPhoneNumber4.Size = New System.Drawing.Size(121, 13)
        Me.lblPhoneNumber4.TabIndex = 6
        Me.lblPhoneNumber4.Text = "Phone No. 4 Secondary"
        Me.lblPhoneNumber4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPhoneNumber3
        '
        Me.lblPhoneNumber3.AutoSize = True
        Me.lblPhoneNumber3.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhoneNumber3.Location = New System.Drawing.Point(16, 75)
        Me.lblPhoneNumber3.Name = "lblPhoneNumber3"
        Me.lblPhoneNumber3.Size = New System.Drawing.Size(121, 13)
        Me.lblPhoneNumber3.TabIndex = 4
        Me.lblPhoneNumber3.Text = "Phone No. 3 Secondary"
        Me.lblPhoneNumber3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPhoneNumber3
        '
        Me.txtPhoneNumber3.Location = New System.Drawing.Point(160, 72)
        Me.txtPhoneNumber3.MaxLength = 30
        Me.txtPhoneNumber3.Name = "txtPhoneNumber3"
        Me.txtPhoneNumber3.Size = New System.Drawing.Size(220, 20)
        Me.txtPhoneNumber3.TabIndex = 5
        '
        'txtPhoneNumber6
        '
        Me.txtPhoneNumber6.Location = New System.Drawing.Point(160, 144)
        Me.txtPhoneNumber6.MaxLength = 30
        Me.txtPhoneNumber6.Name = "txtPhoneNumber6"
        Me.txtPhoneNumber6.Size = New System.Drawing.Size(220, 20)
        Me.txtPhoneNumber6.TabIndex = 11
        '
        'txtPhoneNumber5
        '
        Me.txtPhoneNumber5.Location = New System.Drawing.Point(160, 120)
        Me.txtPhoneNumber5.MaxLength = 30
        Me.txtPhoneNumber5.Name = "txtPhoneNumber5"
        Me.txtPhoneNumber5.Size = New System.Drawing.Size(220, 20)
        Me.txtPhoneNumber5.TabIndex = 9
        '
        'txtPhoneNumber2
        '
        Me.txtPhoneNumber2.Location = New System.Drawing.Point(160, 48)
        Me.txtPhoneNumber2.MaxLength = 30
        Me.txtPhoneNumber2.Name = "txtPhoneNumber2"
        Me.txtPhoneNumber2.Size = New System.Drawing.Size(220, 20)
        Me.txtPhoneNumber2.TabIndex = 3
        '
        'lblPhoneNumber5
        '
        Me.lblPhoneNumber5.AutoSize = True
        Me.lblPhoneNumber5.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhoneNumber5.Location = New System.Drawing.Point(16, 123)
        Me.lblPhoneNumber5.Name = "lblPhoneNumber5"
        Me.lblPhoneNumber5.Size = New System.Drawing.Size(101, 13)
        Me.lblPhoneNumber5.TabIndex = 8
        Me.lblPhoneNumber5.Text = "Phone No. 5 Mobile"
        Me.lblPhoneNumber5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPhoneNumber2
        '
        Me.lblPhoneNumber2.AutoSize = True
        Me.lblPhoneNumber2.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhoneNumber2.Location = New System.Drawing.Point(16, 51)
        Me.lblPhoneNumber2.Name = "lblPhoneNumber2"
        Me.lblPhoneNumber2.Size = New System.Drawing.Size(104, 13)
        Me.lblPhoneNumber2.TabIndex = 2
        Me.lblPhoneNumber2.Text = "Phone No. 2 Primary"
        Me.lblPhoneNumber2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPhoneNumber1
        '
        Me.lblPhoneNumber1.AutoSize = True
        Me.lblPhoneNumber1.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhoneNumber1.Location = New System.Drawing.Point(16, 27)
        Me.lblPhoneNumber1.Name = "lblPhoneNumber1"
        Me.lblPhoneNumber1.Size = New System.Drawing.Size(104, 13)
        Me.lblPhoneNumber1.TabIndex = 0
        Me.lblPhoneNumber1.Text = "Phone No. 1 Primary"
        Me.lblPhoneNumber1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPhoneNumber6
        '
        Me.lblPhoneNumber6.AutoSize = True
        Me.lblPhoneNumber6.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhoneNumber6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPhoneNumber6.Location = New System.Drawing.Point(16, 147)
        Me.lblPhoneNumber6.Name = "lblPhoneNumber6"
        Me.lblPhoneNumber6.Size = New System.Drawing.Size(101, 13)
        Me.lblPhoneNumber6.TabIndex = 10
        Me.lblPhoneNumber6.Text = "Phone No. 6 Mobile"
        Me.lblPhoneNumber6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPhoneNumber1
        '
        Me.txtPhoneNumber1.Location = New System.Drawing.Point(160, 24)
        Me.txtPhoneNumber1.MaxLength = 30
        Me.txtPhoneNumber1.Name = "txtPhoneNumber1"
        Me.txtPhoneNumber1.Size = New System.Drawing.Size(220, 20)
        Me.txtPhoneNumber1.TabIndex = 1
        '
        'lblClientAccountNumber
        '
        Me.lblClientAccountNumber.AutoSize = True
        Me.lblClientAccountNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblClientAccountNumber.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblClientAccountNumber.Location = New System.Drawing.Point(16, 27)
        Me.lblClientAccountNumber.Name = "lblClientAccountNumber"
        Me.lblClientAccountNumber.Size = New System.Drawing.Size(87, 13)
        Me.lblClientAccountNumber.TabIndex = 0
        Me.lblClientAccountNumber.Text = "Account Number"
        Me.lblClientAccountNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtClientAccountNumber
        '
        Me.txtClientAccountNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtClientAccountNumber.Location = New System.Drawing.Point(160, 24)
        Me.txtClientAccountNumber.MaxLength = 4
        Me.txtClientAccountNumber.Name = "txtClientAccountNumber"
        Me.txtClientAccountNumber.Size = New System.Drawing.Size(112, 20)
        Me.txtClientAccountNumber.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PictureBox3)
        Me.GroupBox1.Controls.Add(Me.lblClientAccountNumber)
        Me.GroupBox1.Controls.Add(Me.txtClientAccountNumber)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(750, 62)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Client Account Number"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.UserB24
        Me.PictureBox3.Location = New System.Drawing.Point(278, 19)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 2
        Me.PictureBox3.TabStop = False
        '
        'pageMedicalAlarmV4Phone
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpReporting)
        Me.Controls.Add(Me.grpPhoneNumbers)
        Me.Name = "pageMedicalAlarmV4Phone"
        Me.Size = New System.Drawing.Size(800, 600)
        Me.grpReporting.ResumeLayout(False)
        Me.grpReporting.PerformLayout()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPhoneNumbers.ResumeLayout(False)
        Me.grpPhoneNumbers.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpReporting As System.Windows.Forms.GroupBox
    Friend WithEvents lblReportMainsFailDelay As System.Windows.Forms.Label
    Friend WithEvents cboReportLowBatteryMainUnit As System.Windows.Forms.ComboBox
    Friend WithEvents grpPhoneNumbers As System.Windows.Forms.GroupBox
    Friend WithEvents txtPhoneNumber4 As System.Windows.Forms.TextBox
    Friend WithEvents lblPhoneNumber4 As System.Windows.Forms.Label
    Friend WithEvents lblPhoneNumber3 As System.Windows.Forms.Label
    Friend WithEvents txtPhoneNumber3 As System.Windows.Forms.TextBox
    Friend WithEvents txtPhoneNumber6 As System.Windows.Forms.TextBox
    Friend WithEvents txtPhoneNumber5 As System.Windows.Forms.TextBox
    Friend WithEvents txtPhoneNumber2 As System.Windows.Forms.TextBox
    Friend WithEvents lblPhoneNumber5 As System.Windows.Forms.Label
    Friend WithEvents lblPhoneNumber2 As System.Windows.Forms.Label
    Friend WithEvents lblPhoneNumber1 As System.Windows.Forms.Label
    Friend WithEvents lblPhoneNumber6 As System.Windows.Forms.Label
    Friend WithEvents txtPhoneNumber1 As System.Windows.Forms.TextBox
    Friend WithEvents lblClientAccountNumber As System.Windows.Forms.Label
    Friend WithEvents txtClientAccountNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblReportPrimaryPhoneStartHour As System.Windows.Forms.Label
    Friend WithEvents lblReportLowBatteryMainUnit As System.Windows.Forms.Label
    Friend WithEvents lblReportPrimaryPhoneStopHour As System.Windows.Forms.Label
    Friend WithEvents txtReportPrimaryPhoneStopHour As System.Windows.Forms.TextBox
    Friend WithEvents txtReportSecondaryPhoneStartHour As System.Windows.Forms.TextBox
    Friend WithEvents txtReportSecondaryPhoneStopHour As System.Windows.Forms.TextBox
    Friend WithEvents txtReportPrimaryPhoneStartHour As System.Windows.Forms.TextBox
    Friend WithEvents lblReportSecondaryPhoneStopHour As System.Windows.Forms.Label
    Friend WithEvents lblReportSecondaryPhoneStartHour As System.Windows.Forms.Label
    Friend WithEvents lblReportLowBatteryDetector As System.Windows.Forms.Label
    Friend WithEvents cboReportLowBatteryDetector As System.Windows.Forms.ComboBox
    Friend WithEvents lblReportManualTest As System.Windows.Forms.Label
    Friend WithEvents cboReportManualTest As System.Windows.Forms.ComboBox
    Friend WithEvents txtReportMainsFailDelay As System.Windows.Forms.TextBox
    Friend WithEvents lblReportAutoTest As System.Windows.Forms.Label
    Friend WithEvents cboReportAutoTest As System.Windows.Forms.ComboBox
    Friend WithEvents txtReportMainsFailRepeat As System.Windows.Forms.TextBox
    Friend WithEvents lblReportMainsFailRepeat As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblHours2 As System.Windows.Forms.Label
    Friend WithEvents lblHours1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox

End Class
