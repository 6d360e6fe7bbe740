<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pageMelnoLixMediV1Main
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
        Me.cboOutput1 = New System.Windows.Forms.ComboBox
        Me.chkReportOpenClose = New System.Windows.Forms.CheckBox
        Me.chkPrefQuiet = New System.Windows.Forms.CheckBox
        Me.chkPrefInactivityRestore = New System.Windows.Forms.CheckBox
        Me.cboOutput2 = New System.Windows.Forms.ComboBox
        Me.lblOutput1 = New System.Windows.Forms.Label
        Me.chkPrefCallbackC4 = New System.Windows.Forms.CheckBox
        Me.cboOutput3 = New System.Windows.Forms.ComboBox
        Me.chkPrefLockout = New System.Windows.Forms.CheckBox
        Me.chkReportLowBatteryDaily = New System.Windows.Forms.CheckBox
        Me.cboReportMainsFail = New System.Windows.Forms.ComboBox
        Me.cboPrefRingsDetected = New System.Windows.Forms.ComboBox
        Me.chkPrefCallbackC5 = New System.Windows.Forms.CheckBox
        Me.chkPrefCallbackC2 = New System.Windows.Forms.CheckBox
        Me.chkPrefCallbackC6 = New System.Windows.Forms.CheckBox
        Me.chkPrefCallbackC3 = New System.Windows.Forms.CheckBox
        Me.chkPrefCallbackC1 = New System.Windows.Forms.CheckBox
        Me.cboPrefAnswerCall = New System.Windows.Forms.ComboBox
        Me.lblReportTestCallTime = New System.Windows.Forms.Label
        Me.lblReportMainsFail = New System.Windows.Forms.Label
        Me.lblReportLowBattery = New System.Windows.Forms.Label
        Me.lblReportNextTestCallTime = New System.Windows.Forms.Label
        Me.txtSystemVoiceMessageFrequency = New System.Windows.Forms.TextBox
        Me.grpReporting = New System.Windows.Forms.GroupBox
        Me.lblReportMainHelp = New System.Windows.Forms.Label
        Me.chkReportRestores = New System.Windows.Forms.CheckBox
        Me.cboReportLowBattery = New System.Windows.Forms.ComboBox
        Me.cboReportMainHelp = New System.Windows.Forms.ComboBox
        Me.txtReportNextTestCallTime = New System.Windows.Forms.TextBox
        Me.txtReportTestCallTime = New System.Windows.Forms.TextBox
        Me.chkReportCallSend = New System.Windows.Forms.CheckBox
        Me.lblOutput3 = New System.Windows.Forms.Label
        Me.lblOutput2 = New System.Windows.Forms.Label
        Me.cboInput4 = New System.Windows.Forms.ComboBox
        Me.cboInput1 = New System.Windows.Forms.ComboBox
        Me.lblInput4 = New System.Windows.Forms.Label
        Me.chkPrefCallbackC8 = New System.Windows.Forms.CheckBox
        Me.cboInput2 = New System.Windows.Forms.ComboBox
        Me.lblInput1 = New System.Windows.Forms.Label
        Me.cboInput3 = New System.Windows.Forms.ComboBox
        Me.lblInput3 = New System.Windows.Forms.Label
        Me.grpInputOutput = New System.Windows.Forms.GroupBox
        Me.lblInput2 = New System.Windows.Forms.Label
        Me.lblPrefOverDueTimer = New System.Windows.Forms.Label
        Me.lblPrefSupervision = New System.Windows.Forms.Label
        Me.lblPrefUpDownload = New System.Windows.Forms.Label
        Me.lblPrefPhoneOption = New System.Windows.Forms.Label
        Me.lblPrefCountry = New System.Windows.Forms.Label
        Me.cboPrefExitTime = New System.Windows.Forms.ComboBox
        Me.lblPrefAnswerCall = New System.Windows.Forms.Label
        Me.txtPrefInactivityTimer = New System.Windows.Forms.TextBox
        Me.cboPrefPreAlarmTime = New System.Windows.Forms.ComboBox
        Me.cboPrefUpDownload = New System.Windows.Forms.ComboBox
        Me.cboPrefPhoneOption = New System.Windows.Forms.ComboBox
        Me.lblPrefExitTime = New System.Windows.Forms.Label
        Me.lblPrefPreAlarmTime = New System.Windows.Forms.Label
        Me.cboPrefCountry = New System.Windows.Forms.ComboBox
        Me.lblPrefRingsDetected = New System.Windows.Forms.Label
        Me.lblPrefClientAccountNumber = New System.Windows.Forms.Label
        Me.lblSystemVoiceMessageStartTime = New System.Windows.Forms.Label
        Me.lblPhoneNumber3 = New System.Windows.Forms.Label
        Me.lblPhoneNumber2 = New System.Windows.Forms.Label
        Me.txtSystemLineToneOutputLevel = New System.Windows.Forms.TextBox
        Me.txtSystemLineBalanceAttenuation = New System.Windows.Forms.TextBox
        Me.lblSystemLineToneOutputLevel = New System.Windows.Forms.Label
        Me.lblSystemSpeakerVolume = New System.Windows.Forms.Label
        Me.lblSystemMicrophoneSensitivity = New System.Windows.Forms.Label
        Me.lblSystemLightBrightness = New System.Windows.Forms.Label
        Me.cboSystemMicrophoneSensitivity = New System.Windows.Forms.ComboBox
        Me.cboSystemSpeakerVolume = New System.Windows.Forms.ComboBox
        Me.cboSystemLightBrightness = New System.Windows.Forms.ComboBox
        Me.txtPhone4 = New System.Windows.Forms.TextBox
        Me.txtSystemVoiceMessageStartTime = New System.Windows.Forms.TextBox
        Me.txtPrefOverDueTimer = New System.Windows.Forms.TextBox
        Me.txtPrefSupervision = New System.Windows.Forms.TextBox
        Me.txtPhone3 = New System.Windows.Forms.TextBox
        Me.txtPrefClientAccountNumber = New System.Windows.Forms.TextBox
        Me.chkSystemEnableListen = New System.Windows.Forms.CheckBox
        Me.txtPhone2 = New System.Windows.Forms.TextBox
        Me.lblPrefInactivityTimer = New System.Windows.Forms.Label
        Me.lblSystemLineBalanceAttenuation = New System.Windows.Forms.Label
        Me.lblPhoneNumber1 = New System.Windows.Forms.Label
        Me.grpPhoneNumbers = New System.Windows.Forms.GroupBox
        Me.lblPhoneNumber4 = New System.Windows.Forms.Label
        Me.txtPhone1 = New System.Windows.Forms.TextBox
        Me.grpPreferences = New System.Windows.Forms.GroupBox
        Me.chkPrefCallbackC7 = New System.Windows.Forms.CheckBox
        Me.chkPrefCancelButton = New System.Windows.Forms.CheckBox
        Me.chkPrefPABXTones = New System.Windows.Forms.CheckBox
        Me.lblSystemVoiceMessageFrequency = New System.Windows.Forms.Label
        Me.grpSystem = New System.Windows.Forms.GroupBox
        Me.grpReporting.SuspendLayout()
        Me.grpInputOutput.SuspendLayout()
        Me.grpPhoneNumbers.SuspendLayout()
        Me.grpPreferences.SuspendLayout()
        Me.grpSystem.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboOutput1
        '
        Me.cboOutput1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOutput1.Location = New System.Drawing.Point(224, 16)
        Me.cboOutput1.MaxDropDownItems = 11
        Me.cboOutput1.Name = "cboOutput1"
        Me.cboOutput1.Size = New System.Drawing.Size(88, 21)
        Me.cboOutput1.TabIndex = 9
        '
        'chkReportOpenClose
        '
        Me.chkReportOpenClose.BackColor = System.Drawing.SystemColors.Control
        Me.chkReportOpenClose.Location = New System.Drawing.Point(264, 40)
        Me.chkReportOpenClose.Name = "chkReportOpenClose"
        Me.chkReportOpenClose.Size = New System.Drawing.Size(112, 20)
        Me.chkReportOpenClose.TabIndex = 12
        Me.chkReportOpenClose.Text = "Open/Close"
        Me.chkReportOpenClose.UseVisualStyleBackColor = False
        '
        'chkPrefQuiet
        '
        Me.chkPrefQuiet.BackColor = System.Drawing.SystemColors.Control
        Me.chkPrefQuiet.Location = New System.Drawing.Point(232, 64)
        Me.chkPrefQuiet.Name = "chkPrefQuiet"
        Me.chkPrefQuiet.Size = New System.Drawing.Size(112, 20)
        Me.chkPrefQuiet.TabIndex = 24
        Me.chkPrefQuiet.Text = "Quiet"
        Me.chkPrefQuiet.UseVisualStyleBackColor = False
        '
        'chkPrefInactivityRestore
        '
        Me.chkPrefInactivityRestore.BackColor = System.Drawing.SystemColors.Control
        Me.chkPrefInactivityRestore.Location = New System.Drawing.Point(232, 112)
        Me.chkPrefInactivityRestore.Name = "chkPrefInactivityRestore"
        Me.chkPrefInactivityRestore.Size = New System.Drawing.Size(112, 20)
        Me.chkPrefInactivityRestore.TabIndex = 26
        Me.chkPrefInactivityRestore.Text = "Inactivity Restore"
        Me.chkPrefInactivityRestore.UseVisualStyleBackColor = False
        '
        'cboOutput2
        '
        Me.cboOutput2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOutput2.Location = New System.Drawing.Point(224, 40)
        Me.cboOutput2.MaxDropDownItems = 11
        Me.cboOutput2.Name = "cboOutput2"
        Me.cboOutput2.Size = New System.Drawing.Size(88, 21)
        Me.cboOutput2.TabIndex = 11
        '
        'lblOutput1
        '
        Me.lblOutput1.BackColor = System.Drawing.SystemColors.Control
        Me.lblOutput1.Location = New System.Drawing.Point(168, 16)
        Me.lblOutput1.Name = "lblOutput1"
        Me.lblOutput1.Size = New System.Drawing.Size(48, 20)
        Me.lblOutput1.TabIndex = 8
        Me.lblOutput1.Text = "Output 1"
        Me.lblOutput1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkPrefCallbackC4
        '
        Me.chkPrefCallbackC4.BackColor = System.Drawing.SystemColors.Control
        Me.chkPrefCallbackC4.Location = New System.Drawing.Point(352, 88)
        Me.chkPrefCallbackC4.Name = "chkPrefCallbackC4"
        Me.chkPrefCallbackC4.Size = New System.Drawing.Size(84, 20)
        Me.chkPrefCallbackC4.TabIndex = 30
        Me.chkPrefCallbackC4.Text = "Callback C4"
        Me.chkPrefCallbackC4.UseVisualStyleBackColor = False
        '
        'cboOutput3
        '
        Me.cboOutput3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOutput3.Location = New System.Drawing.Point(224, 64)
        Me.cboOutput3.MaxDropDownItems = 11
        Me.cboOutput3.Name = "cboOutput3"
        Me.cboOutput3.Size = New System.Drawing.Size(88, 21)
        Me.cboOutput3.TabIndex = 13
        '
        'chkPrefLockout
        '
        Me.chkPrefLockout.BackColor = System.Drawing.SystemColors.Control
        Me.chkPrefLockout.Location = New System.Drawing.Point(232, 40)
        Me.chkPrefLockout.Name = "chkPrefLockout"
        Me.chkPrefLockout.Size = New System.Drawing.Size(112, 20)
        Me.chkPrefLockout.TabIndex = 23
        Me.chkPrefLockout.Text = "Lockout"
        Me.chkPrefLockout.UseVisualStyleBackColor = False
        '
        'chkReportLowBatteryDaily
        '
        Me.chkReportLowBatteryDaily.BackColor = System.Drawing.SystemColors.Control
        Me.chkReportLowBatteryDaily.Location = New System.Drawing.Point(264, 64)
        Me.chkReportLowBatteryDaily.Name = "chkReportLowBatteryDaily"
        Me.chkReportLowBatteryDaily.Size = New System.Drawing.Size(112, 20)
        Me.chkReportLowBatteryDaily.TabIndex = 13
        Me.chkReportLowBatteryDaily.Text = "Low Battery Daily"
        Me.chkReportLowBatteryDaily.UseVisualStyleBackColor = False
        '
        'cboReportMainsFail
        '
        Me.cboReportMainsFail.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportMainsFail.Location = New System.Drawing.Point(120, 88)
        Me.cboReportMainsFail.Name = "cboReportMainsFail"
        Me.cboReportMainsFail.Size = New System.Drawing.Size(256, 21)
        Me.cboReportMainsFail.TabIndex = 7
        '
        'cboPrefRingsDetected
        '
        Me.cboPrefRingsDetected.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrefRingsDetected.Location = New System.Drawing.Point(112, 184)
        Me.cboPrefRingsDetected.Name = "cboPrefRingsDetected"
        Me.cboPrefRingsDetected.Size = New System.Drawing.Size(112, 21)
        Me.cboPrefRingsDetected.TabIndex = 15
        '
        'chkPrefCallbackC5
        '
        Me.chkPrefCallbackC5.BackColor = System.Drawing.SystemColors.Control
        Me.chkPrefCallbackC5.Location = New System.Drawing.Point(352, 112)
        Me.chkPrefCallbackC5.Name = "chkPrefCallbackC5"
        Me.chkPrefCallbackC5.Size = New System.Drawing.Size(84, 20)
        Me.chkPrefCallbackC5.TabIndex = 31
        Me.chkPrefCallbackC5.Text = "Callback C5"
        Me.chkPrefCallbackC5.UseVisualStyleBackColor = False
        '
        'chkPrefCallbackC2
        '
        Me.chkPrefCallbackC2.BackColor = System.Drawing.SystemColors.Control
        Me.chkPrefCallbackC2.Location = New System.Drawing.Point(352, 40)
        Me.chkPrefCallbackC2.Name = "chkPrefCallbackC2"
        Me.chkPrefCallbackC2.Size = New System.Drawing.Size(84, 20)
        Me.chkPrefCallbackC2.TabIndex = 28
        Me.chkPrefCallbackC2.Text = "Callback C2"
        Me.chkPrefCallbackC2.UseVisualStyleBackColor = False
        '
        'chkPrefCallbackC6
        '
        Me.chkPrefCallbackC6.BackColor = System.Drawing.SystemColors.Control
        Me.chkPrefCallbackC6.Location = New System.Drawing.Point(352, 136)
        Me.chkPrefCallbackC6.Name = "chkPrefCallbackC6"
        Me.chkPrefCallbackC6.Size = New System.Drawing.Size(84, 20)
        Me.chkPrefCallbackC6.TabIndex = 32
        Me.chkPrefCallbackC6.Text = "Callback C6"
        Me.chkPrefCallbackC6.UseVisualStyleBackColor = False
        '
        'chkPrefCallbackC3
        '
        Me.chkPrefCallbackC3.BackColor = System.Drawing.SystemColors.Control
        Me.chkPrefCallbackC3.Location = New System.Drawing.Point(352, 64)
        Me.chkPrefCallbackC3.Name = "chkPrefCallbackC3"
        Me.chkPrefCallbackC3.Size = New System.Drawing.Size(84, 20)
        Me.chkPrefCallbackC3.TabIndex = 29
        Me.chkPrefCallbackC3.Text = "Callback C3"
        Me.chkPrefCallbackC3.UseVisualStyleBackColor = False
        '
        'chkPrefCallbackC1
        '
        Me.chkPrefCallbackC1.BackColor = System.Drawing.SystemColors.Control
        Me.chkPrefCallbackC1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPrefCallbackC1.Location = New System.Drawing.Point(352, 16)
        Me.chkPrefCallbackC1.Name = "chkPrefCallbackC1"
        Me.chkPrefCallbackC1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPrefCallbackC1.Size = New System.Drawing.Size(84, 20)
        Me.chkPrefCallbackC1.TabIndex = 27
        Me.chkPrefCallbackC1.Text = "Callback C1"
        Me.chkPrefCallbackC1.UseVisualStyleBackColor = False
        '
        'cboPrefAnswerCall
        '
        Me.cboPrefAnswerCall.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrefAnswerCall.Location = New System.Drawing.Point(112, 160)
        Me.cboPrefAnswerCall.Name = "cboPrefAnswerCall"
        Me.cboPrefAnswerCall.Size = New System.Drawing.Size(112, 21)
        Me.cboPrefAnswerCall.TabIndex = 13
        '
        'lblReportTestCallTime
        '
        Me.lblReportTestCallTime.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportTestCallTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportTestCallTime.Location = New System.Drawing.Point(8, 64)
        Me.lblReportTestCallTime.Name = "lblReportTestCallTime"
        Me.lblReportTestCallTime.Size = New System.Drawing.Size(104, 20)
        Me.lblReportTestCallTime.TabIndex = 4
        Me.lblReportTestCallTime.Text = "Test Call Time"
        Me.lblReportTestCallTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblReportMainsFail
        '
        Me.lblReportMainsFail.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportMainsFail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportMainsFail.Location = New System.Drawing.Point(8, 88)
        Me.lblReportMainsFail.Name = "lblReportMainsFail"
        Me.lblReportMainsFail.Size = New System.Drawing.Size(104, 20)
        Me.lblReportMainsFail.TabIndex = 6
        Me.lblReportMainsFail.Text = "Mains Fail"
        Me.lblReportMainsFail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblReportLowBattery
        '
        Me.lblReportLowBattery.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportLowBattery.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportLowBattery.Location = New System.Drawing.Point(8, 112)
        Me.lblReportLowBattery.Name = "lblReportLowBattery"
        Me.lblReportLowBattery.Size = New System.Drawing.Size(104, 20)
        Me.lblReportLowBattery.TabIndex = 8
        Me.lblReportLowBattery.Text = "Low Battery"
        Me.lblReportLowBattery.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblReportNextTestCallTime
        '
        Me.lblReportNextTestCallTime.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportNextTestCallTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportNextTestCallTime.Location = New System.Drawing.Point(8, 40)
        Me.lblReportNextTestCallTime.Name = "lblReportNextTestCallTime"
        Me.lblReportNextTestCallTime.Size = New System.Drawing.Size(104, 20)
        Me.lblReportNextTestCallTime.TabIndex = 2
        Me.lblReportNextTestCallTime.Text = "Next Test Call Time"
        Me.lblReportNextTestCallTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSystemVoiceMessageFrequency
        '
        Me.txtSystemVoiceMessageFrequency.Location = New System.Drawing.Point(160, 40)
        Me.txtSystemVoiceMessageFrequency.MaxLength = 2
        Me.txtSystemVoiceMessageFrequency.Name = "txtSystemVoiceMessageFrequency"
        Me.txtSystemVoiceMessageFrequency.Size = New System.Drawing.Size(104, 20)
        Me.txtSystemVoiceMessageFrequency.TabIndex = 3
        '
        'grpReporting
        '
        Me.grpReporting.Controls.Add(Me.lblReportMainHelp)
        Me.grpReporting.Controls.Add(Me.lblReportNextTestCallTime)
        Me.grpReporting.Controls.Add(Me.lblReportTestCallTime)
        Me.grpReporting.Controls.Add(Me.lblReportMainsFail)
        Me.grpReporting.Controls.Add(Me.lblReportLowBattery)
        Me.grpReporting.Controls.Add(Me.chkReportRestores)
        Me.grpReporting.Controls.Add(Me.chkReportOpenClose)
        Me.grpReporting.Controls.Add(Me.chkReportLowBatteryDaily)
        Me.grpReporting.Controls.Add(Me.cboReportMainsFail)
        Me.grpReporting.Controls.Add(Me.cboReportLowBattery)
        Me.grpReporting.Controls.Add(Me.cboReportMainHelp)
        Me.grpReporting.Controls.Add(Me.txtReportNextTestCallTime)
        Me.grpReporting.Controls.Add(Me.txtReportTestCallTime)
        Me.grpReporting.Controls.Add(Me.chkReportCallSend)
        Me.grpReporting.Location = New System.Drawing.Point(16, 307)
        Me.grpReporting.Name = "grpReporting"
        Me.grpReporting.Size = New System.Drawing.Size(442, 163)
        Me.grpReporting.TabIndex = 6
        Me.grpReporting.TabStop = False
        Me.grpReporting.Text = "Reporting"
        '
        'lblReportMainHelp
        '
        Me.lblReportMainHelp.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportMainHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportMainHelp.Location = New System.Drawing.Point(8, 16)
        Me.lblReportMainHelp.Name = "lblReportMainHelp"
        Me.lblReportMainHelp.Size = New System.Drawing.Size(104, 20)
        Me.lblReportMainHelp.TabIndex = 0
        Me.lblReportMainHelp.Text = "Main Help"
        Me.lblReportMainHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkReportRestores
        '
        Me.chkReportRestores.BackColor = System.Drawing.SystemColors.Control
        Me.chkReportRestores.Location = New System.Drawing.Point(264, 16)
        Me.chkReportRestores.Name = "chkReportRestores"
        Me.chkReportRestores.Size = New System.Drawing.Size(112, 20)
        Me.chkReportRestores.TabIndex = 10
        Me.chkReportRestores.Text = "Restores"
        Me.chkReportRestores.UseVisualStyleBackColor = False
        '
        'cboReportLowBattery
        '
        Me.cboReportLowBattery.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportLowBattery.Location = New System.Drawing.Point(120, 112)
        Me.cboReportLowBattery.Name = "cboReportLowBattery"
        Me.cboReportLowBattery.Size = New System.Drawing.Size(256, 21)
        Me.cboReportLowBattery.TabIndex = 9
        '
        'cboReportMainHelp
        '
        Me.cboReportMainHelp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportMainHelp.Location = New System.Drawing.Point(120, 16)
        Me.cboReportMainHelp.MaxDropDownItems = 16
        Me.cboReportMainHelp.Name = "cboReportMainHelp"
        Me.cboReportMainHelp.Size = New System.Drawing.Size(112, 21)
        Me.cboReportMainHelp.TabIndex = 1
        '
        'txtReportNextTestCallTime
        '
        Me.txtReportNextTestCallTime.Location = New System.Drawing.Point(120, 40)
        Me.txtReportNextTestCallTime.MaxLength = 3
        Me.txtReportNextTestCallTime.Name = "txtReportNextTestCallTime"
        Me.txtReportNextTestCallTime.Size = New System.Drawing.Size(112, 20)
        Me.txtReportNextTestCallTime.TabIndex = 3
        '
        'txtReportTestCallTime
        '
        Me.txtReportTestCallTime.Location = New System.Drawing.Point(120, 64)
        Me.txtReportTestCallTime.MaxLength = 3
        Me.txtReportTestCallTime.Name = "txtReportTestCallTime"
        Me.txtReportTestCallTime.Size = New System.Drawing.Size(112, 20)
        Me.txtReportTestCallTime.TabIndex = 5
        '
        'chkReportCallSend
        '
        Me.chkReportCallSend.BackColor = System.Drawing.SystemColors.Control
        Me.chkReportCallSend.Location = New System.Drawing.Point(264, 40)
        Me.chkReportCallSend.Name = "chkReportCallSend"
        Me.chkReportCallSend.Size = New System.Drawing.Size(112, 20)
        Me.chkReportCallSend.TabIndex = 11
        Me.chkReportCallSend.Text = "Manual Test"
        Me.chkReportCallSend.UseVisualStyleBackColor = False
        '
        'lblOutput3
        '
        Me.lblOutput3.BackColor = System.Drawing.SystemColors.Control
        Me.lblOutput3.Location = New System.Drawing.Point(168, 64)
        Me.lblOutput3.Name = "lblOutput3"
        Me.lblOutput3.Size = New System.Drawing.Size(48, 20)
        Me.lblOutput3.TabIndex = 12
        Me.lblOutput3.Text = "Output 3"
        Me.lblOutput3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOutput2
        '
        Me.lblOutput2.BackColor = System.Drawing.SystemColors.Control
        Me.lblOutput2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblOutput2.Location = New System.Drawing.Point(168, 40)
        Me.lblOutput2.Name = "lblOutput2"
        Me.lblOutput2.Size = New System.Drawing.Size(48, 20)
        Me.lblOutput2.TabIndex = 10
        Me.lblOutput2.Text = "Output 2"
        Me.lblOutput2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboInput4
        '
        Me.cboInput4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInput4.Location = New System.Drawing.Point(56, 88)
        Me.cboInput4.Name = "cboInput4"
        Me.cboInput4.Size = New System.Drawing.Size(104, 21)
        Me.cboInput4.TabIndex = 7
        '
        'cboInput1
        '
        Me.cboInput1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInput1.Location = New System.Drawing.Point(56, 16)
        Me.cboInput1.Name = "cboInput1"
        Me.cboInput1.Size = New System.Drawing.Size(104, 21)
        Me.cboInput1.TabIndex = 1
        '
        'lblInput4
        '
        Me.lblInput4.BackColor = System.Drawing.SystemColors.Control
        Me.lblInput4.Location = New System.Drawing.Point(8, 88)
        Me.lblInput4.Name = "lblInput4"
        Me.lblInput4.Size = New System.Drawing.Size(40, 20)
        Me.lblInput4.TabIndex = 6
        Me.lblInput4.Text = "Input 4"
        Me.lblInput4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkPrefCallbackC8
        '
        Me.chkPrefCallbackC8.BackColor = System.Drawing.SystemColors.Control
        Me.chkPrefCallbackC8.Location = New System.Drawing.Point(352, 184)
        Me.chkPrefCallbackC8.Name = "chkPrefCallbackC8"
        Me.chkPrefCallbackC8.Size = New System.Drawing.Size(84, 20)
        Me.chkPrefCallbackC8.TabIndex = 34
        Me.chkPrefCallbackC8.Text = "Callback C8"
        Me.chkPrefCallbackC8.UseVisualStyleBackColor = False
        '
        'cboInput2
        '
        Me.cboInput2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInput2.Location = New System.Drawing.Point(56, 40)
        Me.cboInput2.Name = "cboInput2"
        Me.cboInput2.Size = New System.Drawing.Size(104, 21)
        Me.cboInput2.TabIndex = 3
        '
        'lblInput1
        '
        Me.lblInput1.BackColor = System.Drawing.SystemColors.Control
        Me.lblInput1.Location = New System.Drawing.Point(8, 16)
        Me.lblInput1.Name = "lblInput1"
        Me.lblInput1.Size = New System.Drawing.Size(40, 20)
        Me.lblInput1.TabIndex = 0
        Me.lblInput1.Text = "Input 1"
        Me.lblInput1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboInput3
        '
        Me.cboInput3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInput3.Location = New System.Drawing.Point(56, 64)
        Me.cboInput3.Name = "cboInput3"
        Me.cboInput3.Size = New System.Drawing.Size(104, 21)
        Me.cboInput3.TabIndex = 5
        '
        'lblInput3
        '
        Me.lblInput3.BackColor = System.Drawing.SystemColors.Control
        Me.lblInput3.Location = New System.Drawing.Point(8, 64)
        Me.lblInput3.Name = "lblInput3"
        Me.lblInput3.Size = New System.Drawing.Size(40, 20)
        Me.lblInput3.TabIndex = 4
        Me.lblInput3.Text = "Input 3"
        Me.lblInput3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpInputOutput
        '
        Me.grpInputOutput.Controls.Add(Me.cboOutput1)
        Me.grpInputOutput.Controls.Add(Me.cboOutput2)
        Me.grpInputOutput.Controls.Add(Me.lblOutput1)
        Me.grpInputOutput.Controls.Add(Me.cboOutput3)
        Me.grpInputOutput.Controls.Add(Me.lblOutput3)
        Me.grpInputOutput.Controls.Add(Me.lblOutput2)
        Me.grpInputOutput.Controls.Add(Me.cboInput4)
        Me.grpInputOutput.Controls.Add(Me.cboInput1)
        Me.grpInputOutput.Controls.Add(Me.lblInput4)
        Me.grpInputOutput.Controls.Add(Me.cboInput2)
        Me.grpInputOutput.Controls.Add(Me.lblInput1)
        Me.grpInputOutput.Controls.Add(Me.cboInput3)
        Me.grpInputOutput.Controls.Add(Me.lblInput3)
        Me.grpInputOutput.Controls.Add(Me.lblInput2)
        Me.grpInputOutput.Location = New System.Drawing.Point(464, 350)
        Me.grpInputOutput.Name = "grpInputOutput"
        Me.grpInputOutput.Size = New System.Drawing.Size(326, 120)
        Me.grpInputOutput.TabIndex = 9
        Me.grpInputOutput.TabStop = False
        Me.grpInputOutput.Text = "Input/Output"
        '
        'lblInput2
        '
        Me.lblInput2.BackColor = System.Drawing.SystemColors.Control
        Me.lblInput2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblInput2.Location = New System.Drawing.Point(8, 40)
        Me.lblInput2.Name = "lblInput2"
        Me.lblInput2.Size = New System.Drawing.Size(40, 20)
        Me.lblInput2.TabIndex = 2
        Me.lblInput2.Text = "Input 2"
        Me.lblInput2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPrefOverDueTimer
        '
        Me.lblPrefOverDueTimer.BackColor = System.Drawing.SystemColors.Control
        Me.lblPrefOverDueTimer.Location = New System.Drawing.Point(8, 112)
        Me.lblPrefOverDueTimer.Name = "lblPrefOverDueTimer"
        Me.lblPrefOverDueTimer.Size = New System.Drawing.Size(96, 20)
        Me.lblPrefOverDueTimer.TabIndex = 8
        Me.lblPrefOverDueTimer.Text = "Over Due Timer"
        Me.lblPrefOverDueTimer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPrefSupervision
        '
        Me.lblPrefSupervision.BackColor = System.Drawing.SystemColors.Control
        Me.lblPrefSupervision.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPrefSupervision.Location = New System.Drawing.Point(8, 88)
        Me.lblPrefSupervision.Name = "lblPrefSupervision"
        Me.lblPrefSupervision.Size = New System.Drawing.Size(96, 20)
        Me.lblPrefSupervision.TabIndex = 6
        Me.lblPrefSupervision.Text = "Supervision Time"
        Me.lblPrefSupervision.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPrefUpDownload
        '
        Me.lblPrefUpDownload.BackColor = System.Drawing.SystemColors.Control
        Me.lblPrefUpDownload.Location = New System.Drawing.Point(8, 256)
        Me.lblPrefUpDownload.Name = "lblPrefUpDownload"
        Me.lblPrefUpDownload.Size = New System.Drawing.Size(96, 20)
        Me.lblPrefUpDownload.TabIndex = 20
        Me.lblPrefUpDownload.Text = "UpDownload"
        Me.lblPrefUpDownload.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPrefPhoneOption
        '
        Me.lblPrefPhoneOption.BackColor = System.Drawing.SystemColors.Control
        Me.lblPrefPhoneOption.Location = New System.Drawing.Point(8, 232)
        Me.lblPrefPhoneOption.Name = "lblPrefPhoneOption"
        Me.lblPrefPhoneOption.Size = New System.Drawing.Size(96, 20)
        Me.lblPrefPhoneOption.TabIndex = 18
        Me.lblPrefPhoneOption.Text = "Phone Option"
        Me.lblPrefPhoneOption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPrefCountry
        '
        Me.lblPrefCountry.BackColor = System.Drawing.SystemColors.Control
        Me.lblPrefCountry.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPrefCountry.Location = New System.Drawing.Point(8, 208)
        Me.lblPrefCountry.Name = "lblPrefCountry"
        Me.lblPrefCountry.Size = New System.Drawing.Size(96, 20)
        Me.lblPrefCountry.TabIndex = 16
        Me.lblPrefCountry.Text = "Country"
        Me.lblPrefCountry.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPrefExitTime
        '
        Me.cboPrefExitTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrefExitTime.Location = New System.Drawing.Point(112, 40)
        Me.cboPrefExitTime.Name = "cboPrefExitTime"
        Me.cboPrefExitTime.Size = New System.Drawing.Size(112, 21)
        Me.cboPrefExitTime.TabIndex = 3
        '
        'lblPrefAnswerCall
        '
        Me.lblPrefAnswerCall.BackColor = System.Drawing.SystemColors.Control
        Me.lblPrefAnswerCall.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPrefAnswerCall.Location = New System.Drawing.Point(8, 160)
        Me.lblPrefAnswerCall.Name = "lblPrefAnswerCall"
        Me.lblPrefAnswerCall.Size = New System.Drawing.Size(96, 20)
        Me.lblPrefAnswerCall.TabIndex = 12
        Me.lblPrefAnswerCall.Text = "Answer Call"
        Me.lblPrefAnswerCall.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPrefInactivityTimer
        '
        Me.txtPrefInactivityTimer.Location = New System.Drawing.Point(112, 136)
        Me.txtPrefInactivityTimer.MaxLength = 3
        Me.txtPrefInactivityTimer.Name = "txtPrefInactivityTimer"
        Me.txtPrefInactivityTimer.Size = New System.Drawing.Size(112, 20)
        Me.txtPrefInactivityTimer.TabIndex = 11
        '
        'cboPrefPreAlarmTime
        '
        Me.cboPrefPreAlarmTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrefPreAlarmTime.Location = New System.Drawing.Point(112, 64)
        Me.cboPrefPreAlarmTime.Name = "cboPrefPreAlarmTime"
        Me.cboPrefPreAlarmTime.Size = New System.Drawing.Size(112, 21)
        Me.cboPrefPreAlarmTime.TabIndex = 5
        '
        'cboPrefUpDownload
        '
        Me.cboPrefUpDownload.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrefUpDownload.Location = New System.Drawing.Point(112, 256)
        Me.cboPrefUpDownload.Name = "cboPrefUpDownload"
        Me.cboPrefUpDownload.Size = New System.Drawing.Size(320, 21)
        Me.cboPrefUpDownload.TabIndex = 21
        '
        'cboPrefPhoneOption
        '
        Me.cboPrefPhoneOption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrefPhoneOption.Location = New System.Drawing.Point(112, 232)
        Me.cboPrefPhoneOption.Name = "cboPrefPhoneOption"
        Me.cboPrefPhoneOption.Size = New System.Drawing.Size(320, 21)
        Me.cboPrefPhoneOption.TabIndex = 19
        '
        'lblPrefExitTime
        '
        Me.lblPrefExitTime.BackColor = System.Drawing.SystemColors.Control
        Me.lblPrefExitTime.Location = New System.Drawing.Point(8, 40)
        Me.lblPrefExitTime.Name = "lblPrefExitTime"
        Me.lblPrefExitTime.Size = New System.Drawing.Size(96, 20)
        Me.lblPrefExitTime.TabIndex = 2
        Me.lblPrefExitTime.Text = "Exit Time"
        Me.lblPrefExitTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPrefPreAlarmTime
        '
        Me.lblPrefPreAlarmTime.BackColor = System.Drawing.SystemColors.Control
        Me.lblPrefPreAlarmTime.Location = New System.Drawing.Point(8, 64)
        Me.lblPrefPreAlarmTime.Name = "lblPrefPreAlarmTime"
        Me.lblPrefPreAlarmTime.Size = New System.Drawing.Size(96, 20)
        Me.lblPrefPreAlarmTime.TabIndex = 4
        Me.lblPrefPreAlarmTime.Text = "Pre Alarm Time"
        Me.lblPrefPreAlarmTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPrefCountry
        '
        Me.cboPrefCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrefCountry.Location = New System.Drawing.Point(112, 208)
        Me.cboPrefCountry.Name = "cboPrefCountry"
        Me.cboPrefCountry.Size = New System.Drawing.Size(184, 21)
        Me.cboPrefCountry.TabIndex = 17
        '
        'lblPrefRingsDetected
        '
        Me.lblPrefRingsDetected.BackColor = System.Drawing.SystemColors.Control
        Me.lblPrefRingsDetected.Location = New System.Drawing.Point(8, 184)
        Me.lblPrefRingsDetected.Name = "lblPrefRingsDetected"
        Me.lblPrefRingsDetected.Size = New System.Drawing.Size(96, 20)
        Me.lblPrefRingsDetected.TabIndex = 14
        Me.lblPrefRingsDetected.Text = "Rings Detected"
        Me.lblPrefRingsDetected.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPrefClientAccountNumber
        '
        Me.lblPrefClientAccountNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblPrefClientAccountNumber.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPrefClientAccountNumber.Location = New System.Drawing.Point(8, 16)
        Me.lblPrefClientAccountNumber.Name = "lblPrefClientAccountNumber"
        Me.lblPrefClientAccountNumber.Size = New System.Drawing.Size(96, 20)
        Me.lblPrefClientAccountNumber.TabIndex = 0
        Me.lblPrefClientAccountNumber.Text = "Account Number"
        Me.lblPrefClientAccountNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSystemVoiceMessageStartTime
        '
        Me.lblSystemVoiceMessageStartTime.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemVoiceMessageStartTime.Location = New System.Drawing.Point(8, 16)
        Me.lblSystemVoiceMessageStartTime.Name = "lblSystemVoiceMessageStartTime"
        Me.lblSystemVoiceMessageStartTime.Size = New System.Drawing.Size(144, 20)
        Me.lblSystemVoiceMessageStartTime.TabIndex = 0
        Me.lblSystemVoiceMessageStartTime.Text = "Voice Message Start Time"
        Me.lblSystemVoiceMessageStartTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPhoneNumber3
        '
        Me.lblPhoneNumber3.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhoneNumber3.Location = New System.Drawing.Point(8, 64)
        Me.lblPhoneNumber3.Name = "lblPhoneNumber3"
        Me.lblPhoneNumber3.Size = New System.Drawing.Size(115, 20)
        Me.lblPhoneNumber3.TabIndex = 4
        Me.lblPhoneNumber3.Text = "Mobile Phone No. 1"
        Me.lblPhoneNumber3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPhoneNumber2
        '
        Me.lblPhoneNumber2.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhoneNumber2.Location = New System.Drawing.Point(8, 40)
        Me.lblPhoneNumber2.Name = "lblPhoneNumber2"
        Me.lblPhoneNumber2.Size = New System.Drawing.Size(115, 20)
        Me.lblPhoneNumber2.TabIndex = 2
        Me.lblPhoneNumber2.Text = "Secondary Phone No."
        Me.lblPhoneNumber2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSystemLineToneOutputLevel
        '
        Me.txtSystemLineToneOutputLevel.Location = New System.Drawing.Point(160, 184)
        Me.txtSystemLineToneOutputLevel.MaxLength = 2
        Me.txtSystemLineToneOutputLevel.Name = "txtSystemLineToneOutputLevel"
        Me.txtSystemLineToneOutputLevel.Size = New System.Drawing.Size(104, 20)
        Me.txtSystemLineToneOutputLevel.TabIndex = 14
        '
        'txtSystemLineBalanceAttenuation
        '
        Me.txtSystemLineBalanceAttenuation.Location = New System.Drawing.Point(160, 160)
        Me.txtSystemLineBalanceAttenuation.MaxLength = 3
        Me.txtSystemLineBalanceAttenuation.Name = "txtSystemLineBalanceAttenuation"
        Me.txtSystemLineBalanceAttenuation.Size = New System.Drawing.Size(104, 20)
        Me.txtSystemLineBalanceAttenuation.TabIndex = 12
        '
        'lblSystemLineToneOutputLevel
        '
        Me.lblSystemLineToneOutputLevel.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemLineToneOutputLevel.Location = New System.Drawing.Point(8, 184)
        Me.lblSystemLineToneOutputLevel.Name = "lblSystemLineToneOutputLevel"
        Me.lblSystemLineToneOutputLevel.Size = New System.Drawing.Size(144, 20)
        Me.lblSystemLineToneOutputLevel.TabIndex = 13
        Me.lblSystemLineToneOutputLevel.Text = "Line Tone Output Level"
        Me.lblSystemLineToneOutputLevel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSystemSpeakerVolume
        '
        Me.lblSystemSpeakerVolume.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemSpeakerVolume.Location = New System.Drawing.Point(8, 136)
        Me.lblSystemSpeakerVolume.Name = "lblSystemSpeakerVolume"
        Me.lblSystemSpeakerVolume.Size = New System.Drawing.Size(144, 20)
        Me.lblSystemSpeakerVolume.TabIndex = 9
        Me.lblSystemSpeakerVolume.Text = "Speaker Volume"
        Me.lblSystemSpeakerVolume.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSystemMicrophoneSensitivity
        '
        Me.lblSystemMicrophoneSensitivity.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemMicrophoneSensitivity.Location = New System.Drawing.Point(8, 112)
        Me.lblSystemMicrophoneSensitivity.Name = "lblSystemMicrophoneSensitivity"
        Me.lblSystemMicrophoneSensitivity.Size = New System.Drawing.Size(144, 20)
        Me.lblSystemMicrophoneSensitivity.TabIndex = 7
        Me.lblSystemMicrophoneSensitivity.Text = "Microphone Sensitivity"
        Me.lblSystemMicrophoneSensitivity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSystemLightBrightness
        '
        Me.lblSystemLightBrightness.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemLightBrightness.Location = New System.Drawing.Point(8, 64)
        Me.lblSystemLightBrightness.Name = "lblSystemLightBrightness"
        Me.lblSystemLightBrightness.Size = New System.Drawing.Size(144, 20)
        Me.lblSystemLightBrightness.TabIndex = 4
        Me.lblSystemLightBrightness.Text = "Button Light Brightness"
        Me.lblSystemLightBrightness.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboSystemMicrophoneSensitivity
        '
        Me.cboSystemMicrophoneSensitivity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSystemMicrophoneSensitivity.Location = New System.Drawing.Point(160, 112)
        Me.cboSystemMicrophoneSensitivity.Name = "cboSystemMicrophoneSensitivity"
        Me.cboSystemMicrophoneSensitivity.Size = New System.Drawing.Size(104, 21)
        Me.cboSystemMicrophoneSensitivity.TabIndex = 8
        '
        'cboSystemSpeakerVolume
        '
        Me.cboSystemSpeakerVolume.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSystemSpeakerVolume.Location = New System.Drawing.Point(160, 136)
        Me.cboSystemSpeakerVolume.Name = "cboSystemSpeakerVolume"
        Me.cboSystemSpeakerVolume.Size = New System.Drawing.Size(104, 21)
        Me.cboSystemSpeakerVolume.TabIndex = 10
        '
        'cboSystemLightBrightness
        '
        Me.cboSystemLightBrightness.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSystemLightBrightness.Location = New System.Drawing.Point(160, 64)
        Me.cboSystemLightBrightness.Name = "cboSystemLightBrightness"
        Me.cboSystemLightBrightness.Size = New System.Drawing.Size(104, 21)
        Me.cboSystemLightBrightness.TabIndex = 5
        '
        'txtPhone4
        '
        Me.txtPhone4.Location = New System.Drawing.Point(128, 88)
        Me.txtPhone4.MaxLength = 20
        Me.txtPhone4.Name = "txtPhone4"
        Me.txtPhone4.Size = New System.Drawing.Size(192, 20)
        Me.txtPhone4.TabIndex = 7
        '
        'txtSystemVoiceMessageStartTime
        '
        Me.txtSystemVoiceMessageStartTime.Location = New System.Drawing.Point(160, 16)
        Me.txtSystemVoiceMessageStartTime.MaxLength = 2
        Me.txtSystemVoiceMessageStartTime.Name = "txtSystemVoiceMessageStartTime"
        Me.txtSystemVoiceMessageStartTime.Size = New System.Drawing.Size(104, 20)
        Me.txtSystemVoiceMessageStartTime.TabIndex = 1
        '
        'txtPrefOverDueTimer
        '
        Me.txtPrefOverDueTimer.Location = New System.Drawing.Point(112, 112)
        Me.txtPrefOverDueTimer.MaxLength = 3
        Me.txtPrefOverDueTimer.Name = "txtPrefOverDueTimer"
        Me.txtPrefOverDueTimer.Size = New System.Drawing.Size(112, 20)
        Me.txtPrefOverDueTimer.TabIndex = 9
        '
        'txtPrefSupervision
        '
        Me.txtPrefSupervision.Location = New System.Drawing.Point(112, 88)
        Me.txtPrefSupervision.MaxLength = 2
        Me.txtPrefSupervision.Name = "txtPrefSupervision"
        Me.txtPrefSupervision.Size = New System.Drawing.Size(112, 20)
        Me.txtPrefSupervision.TabIndex = 7
        '
        'txtPhone3
        '
        Me.txtPhone3.Location = New System.Drawing.Point(128, 64)
        Me.txtPhone3.MaxLength = 20
        Me.txtPhone3.Name = "txtPhone3"
        Me.txtPhone3.Size = New System.Drawing.Size(192, 20)
        Me.txtPhone3.TabIndex = 5
        '
        'txtPrefClientAccountNumber
        '
        Me.txtPrefClientAccountNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPrefClientAccountNumber.Location = New System.Drawing.Point(112, 16)
        Me.txtPrefClientAccountNumber.MaxLength = 4
        Me.txtPrefClientAccountNumber.Name = "txtPrefClientAccountNumber"
        Me.txtPrefClientAccountNumber.Size = New System.Drawing.Size(112, 20)
        Me.txtPrefClientAccountNumber.TabIndex = 1
        '
        'chkSystemEnableListen
        '
        Me.chkSystemEnableListen.BackColor = System.Drawing.SystemColors.Control
        Me.chkSystemEnableListen.Location = New System.Drawing.Point(8, 88)
        Me.chkSystemEnableListen.Name = "chkSystemEnableListen"
        Me.chkSystemEnableListen.Size = New System.Drawing.Size(144, 20)
        Me.chkSystemEnableListen.TabIndex = 6
        Me.chkSystemEnableListen.Text = "Enable Listen Pin"
        Me.chkSystemEnableListen.UseVisualStyleBackColor = False
        '
        'txtPhone2
        '
        Me.txtPhone2.Location = New System.Drawing.Point(128, 40)
        Me.txtPhone2.MaxLength = 20
        Me.txtPhone2.Name = "txtPhone2"
        Me.txtPhone2.Size = New System.Drawing.Size(192, 20)
        Me.txtPhone2.TabIndex = 3
        '
        'lblPrefInactivityTimer
        '
        Me.lblPrefInactivityTimer.BackColor = System.Drawing.SystemColors.Control
        Me.lblPrefInactivityTimer.Location = New System.Drawing.Point(8, 136)
        Me.lblPrefInactivityTimer.Name = "lblPrefInactivityTimer"
        Me.lblPrefInactivityTimer.Size = New System.Drawing.Size(96, 20)
        Me.lblPrefInactivityTimer.TabIndex = 10
        Me.lblPrefInactivityTimer.Text = "Inactivity Timer"
        Me.lblPrefInactivityTimer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSystemLineBalanceAttenuation
        '
        Me.lblSystemLineBalanceAttenuation.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemLineBalanceAttenuation.Location = New System.Drawing.Point(8, 160)
        Me.lblSystemLineBalanceAttenuation.Name = "lblSystemLineBalanceAttenuation"
        Me.lblSystemLineBalanceAttenuation.Size = New System.Drawing.Size(144, 20)
        Me.lblSystemLineBalanceAttenuation.TabIndex = 11
        Me.lblSystemLineBalanceAttenuation.Text = "Line Balance Attenuation"
        Me.lblSystemLineBalanceAttenuation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPhoneNumber1
        '
        Me.lblPhoneNumber1.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhoneNumber1.Location = New System.Drawing.Point(8, 16)
        Me.lblPhoneNumber1.Name = "lblPhoneNumber1"
        Me.lblPhoneNumber1.Size = New System.Drawing.Size(115, 20)
        Me.lblPhoneNumber1.TabIndex = 0
        Me.lblPhoneNumber1.Text = "Primary Phone No."
        Me.lblPhoneNumber1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpPhoneNumbers
        '
        Me.grpPhoneNumbers.Controls.Add(Me.txtPhone4)
        Me.grpPhoneNumbers.Controls.Add(Me.txtPhone3)
        Me.grpPhoneNumbers.Controls.Add(Me.txtPhone2)
        Me.grpPhoneNumbers.Controls.Add(Me.lblPhoneNumber3)
        Me.grpPhoneNumbers.Controls.Add(Me.lblPhoneNumber2)
        Me.grpPhoneNumbers.Controls.Add(Me.lblPhoneNumber1)
        Me.grpPhoneNumbers.Controls.Add(Me.lblPhoneNumber4)
        Me.grpPhoneNumbers.Controls.Add(Me.txtPhone1)
        Me.grpPhoneNumbers.Location = New System.Drawing.Point(464, 16)
        Me.grpPhoneNumbers.Name = "grpPhoneNumbers"
        Me.grpPhoneNumbers.Size = New System.Drawing.Size(326, 118)
        Me.grpPhoneNumbers.TabIndex = 7
        Me.grpPhoneNumbers.TabStop = False
        Me.grpPhoneNumbers.Text = "Phone Numbers"
        '
        'lblPhoneNumber4
        '
        Me.lblPhoneNumber4.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhoneNumber4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPhoneNumber4.Location = New System.Drawing.Point(8, 88)
        Me.lblPhoneNumber4.Name = "lblPhoneNumber4"
        Me.lblPhoneNumber4.Size = New System.Drawing.Size(115, 20)
        Me.lblPhoneNumber4.TabIndex = 6
        Me.lblPhoneNumber4.Text = "Mobile Phone No. 2"
        Me.lblPhoneNumber4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPhone1
        '
        Me.txtPhone1.Location = New System.Drawing.Point(128, 16)
        Me.txtPhone1.MaxLength = 20
        Me.txtPhone1.Name = "txtPhone1"
        Me.txtPhone1.Size = New System.Drawing.Size(192, 20)
        Me.txtPhone1.TabIndex = 1
        '
        'grpPreferences
        '
        Me.grpPreferences.Controls.Add(Me.lblPrefOverDueTimer)
        Me.grpPreferences.Controls.Add(Me.lblPrefSupervision)
        Me.grpPreferences.Controls.Add(Me.chkPrefCallbackC4)
        Me.grpPreferences.Controls.Add(Me.chkPrefLockout)
        Me.grpPreferences.Controls.Add(Me.chkPrefQuiet)
        Me.grpPreferences.Controls.Add(Me.txtPrefInactivityTimer)
        Me.grpPreferences.Controls.Add(Me.lblPrefAnswerCall)
        Me.grpPreferences.Controls.Add(Me.chkPrefInactivityRestore)
        Me.grpPreferences.Controls.Add(Me.cboPrefRingsDetected)
        Me.grpPreferences.Controls.Add(Me.lblPrefUpDownload)
        Me.grpPreferences.Controls.Add(Me.lblPrefPhoneOption)
        Me.grpPreferences.Controls.Add(Me.chkPrefCallbackC8)
        Me.grpPreferences.Controls.Add(Me.lblPrefCountry)
        Me.grpPreferences.Controls.Add(Me.chkPrefCallbackC5)
        Me.grpPreferences.Controls.Add(Me.chkPrefCallbackC2)
        Me.grpPreferences.Controls.Add(Me.chkPrefCallbackC6)
        Me.grpPreferences.Controls.Add(Me.cboPrefExitTime)
        Me.grpPreferences.Controls.Add(Me.cboPrefPreAlarmTime)
        Me.grpPreferences.Controls.Add(Me.chkPrefCallbackC3)
        Me.grpPreferences.Controls.Add(Me.cboPrefUpDownload)
        Me.grpPreferences.Controls.Add(Me.cboPrefPhoneOption)
        Me.grpPreferences.Controls.Add(Me.chkPrefCallbackC1)
        Me.grpPreferences.Controls.Add(Me.cboPrefCountry)
        Me.grpPreferences.Controls.Add(Me.lblPrefRingsDetected)
        Me.grpPreferences.Controls.Add(Me.cboPrefAnswerCall)
        Me.grpPreferences.Controls.Add(Me.lblPrefClientAccountNumber)
        Me.grpPreferences.Controls.Add(Me.lblPrefExitTime)
        Me.grpPreferences.Controls.Add(Me.lblPrefPreAlarmTime)
        Me.grpPreferences.Controls.Add(Me.txtPrefClientAccountNumber)
        Me.grpPreferences.Controls.Add(Me.chkPrefCallbackC7)
        Me.grpPreferences.Controls.Add(Me.chkPrefCancelButton)
        Me.grpPreferences.Controls.Add(Me.txtPrefOverDueTimer)
        Me.grpPreferences.Controls.Add(Me.chkPrefPABXTones)
        Me.grpPreferences.Controls.Add(Me.txtPrefSupervision)
        Me.grpPreferences.Controls.Add(Me.lblPrefInactivityTimer)
        Me.grpPreferences.Location = New System.Drawing.Point(16, 16)
        Me.grpPreferences.Name = "grpPreferences"
        Me.grpPreferences.Size = New System.Drawing.Size(442, 285)
        Me.grpPreferences.TabIndex = 5
        Me.grpPreferences.TabStop = False
        Me.grpPreferences.Text = "Preferences"
        '
        'chkPrefCallbackC7
        '
        Me.chkPrefCallbackC7.BackColor = System.Drawing.SystemColors.Control
        Me.chkPrefCallbackC7.Location = New System.Drawing.Point(352, 160)
        Me.chkPrefCallbackC7.Name = "chkPrefCallbackC7"
        Me.chkPrefCallbackC7.Size = New System.Drawing.Size(84, 20)
        Me.chkPrefCallbackC7.TabIndex = 33
        Me.chkPrefCallbackC7.Text = "Callback C7"
        Me.chkPrefCallbackC7.UseVisualStyleBackColor = False
        '
        'chkPrefCancelButton
        '
        Me.chkPrefCancelButton.BackColor = System.Drawing.SystemColors.Control
        Me.chkPrefCancelButton.Location = New System.Drawing.Point(232, 16)
        Me.chkPrefCancelButton.Name = "chkPrefCancelButton"
        Me.chkPrefCancelButton.Size = New System.Drawing.Size(112, 20)
        Me.chkPrefCancelButton.TabIndex = 22
        Me.chkPrefCancelButton.Text = "Cancel Button"
        Me.chkPrefCancelButton.UseVisualStyleBackColor = False
        '
        'chkPrefPABXTones
        '
        Me.chkPrefPABXTones.BackColor = System.Drawing.SystemColors.Control
        Me.chkPrefPABXTones.Location = New System.Drawing.Point(232, 88)
        Me.chkPrefPABXTones.Name = "chkPrefPABXTones"
        Me.chkPrefPABXTones.Size = New System.Drawing.Size(112, 20)
        Me.chkPrefPABXTones.TabIndex = 25
        Me.chkPrefPABXTones.Text = "PABX Tones"
        Me.chkPrefPABXTones.UseVisualStyleBackColor = False
        '
        'lblSystemVoiceMessageFrequency
        '
        Me.lblSystemVoiceMessageFrequency.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemVoiceMessageFrequency.Location = New System.Drawing.Point(8, 40)
        Me.lblSystemVoiceMessageFrequency.Name = "lblSystemVoiceMessageFrequency"
        Me.lblSystemVoiceMessageFrequency.Size = New System.Drawing.Size(144, 20)
        Me.lblSystemVoiceMessageFrequency.TabIndex = 2
        Me.lblSystemVoiceMessageFrequency.Text = "Voice Message Frequency"
        Me.lblSystemVoiceMessageFrequency.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpSystem
        '
        Me.grpSystem.Controls.Add(Me.txtSystemLineToneOutputLevel)
        Me.grpSystem.Controls.Add(Me.txtSystemLineBalanceAttenuation)
        Me.grpSystem.Controls.Add(Me.lblSystemLineToneOutputLevel)
        Me.grpSystem.Controls.Add(Me.chkSystemEnableListen)
        Me.grpSystem.Controls.Add(Me.lblSystemSpeakerVolume)
        Me.grpSystem.Controls.Add(Me.lblSystemMicrophoneSensitivity)
        Me.grpSystem.Controls.Add(Me.lblSystemLightBrightness)
        Me.grpSystem.Controls.Add(Me.lblSystemLineBalanceAttenuation)
        Me.grpSystem.Controls.Add(Me.cboSystemMicrophoneSensitivity)
        Me.grpSystem.Controls.Add(Me.cboSystemSpeakerVolume)
        Me.grpSystem.Controls.Add(Me.cboSystemLightBrightness)
        Me.grpSystem.Controls.Add(Me.txtSystemVoiceMessageStartTime)
        Me.grpSystem.Controls.Add(Me.lblSystemVoiceMessageFrequency)
        Me.grpSystem.Controls.Add(Me.lblSystemVoiceMessageStartTime)
        Me.grpSystem.Controls.Add(Me.txtSystemVoiceMessageFrequency)
        Me.grpSystem.Location = New System.Drawing.Point(464, 138)
        Me.grpSystem.Name = "grpSystem"
        Me.grpSystem.Size = New System.Drawing.Size(326, 210)
        Me.grpSystem.TabIndex = 8
        Me.grpSystem.TabStop = False
        Me.grpSystem.Text = "System"
        '
        'pageMelnoLixMediV1Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpReporting)
        Me.Controls.Add(Me.grpInputOutput)
        Me.Controls.Add(Me.grpPhoneNumbers)
        Me.Controls.Add(Me.grpPreferences)
        Me.Controls.Add(Me.grpSystem)
        Me.Name = "pageMelnoLixMediV1Main"
        Me.Size = New System.Drawing.Size(800, 600)
        Me.grpReporting.ResumeLayout(False)
        Me.grpReporting.PerformLayout()
        Me.grpInputOutput.ResumeLayout(False)
        Me.grpPhoneNumbers.ResumeLayout(False)
        Me.grpPhoneNumbers.PerformLayout()
        Me.grpPreferences.ResumeLayout(False)
        Me.grpPreferences.PerformLayout()
        Me.grpSystem.ResumeLayout(False)
        Me.grpSystem.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cboOutput1 As System.Windows.Forms.ComboBox
    Friend WithEvents chkReportOpenClose As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrefQuiet As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrefInactivityRestore As System.Windows.Forms.CheckBox
    Friend WithEvents cboOutput2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblOutput1 As System.Windows.Forms.Label
    Friend WithEvents chkPrefCallbackC4 As System.Windows.Forms.CheckBox
    Friend WithEvents cboOutput3 As System.Windows.Forms.ComboBox
    Friend WithEvents chkPrefLockout As System.Windows.Forms.CheckBox
    Friend WithEvents chkReportLowBatteryDaily As System.Windows.Forms.CheckBox
    Friend WithEvents cboReportMainsFail As System.Windows.Forms.ComboBox
    Friend WithEvents cboPrefRingsDetected As System.Windows.Forms.ComboBox
    Friend WithEvents chkPrefCallbackC5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrefCallbackC2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrefCallbackC6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrefCallbackC3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrefCallbackC1 As System.Windows.Forms.CheckBox
    Friend WithEvents cboPrefAnswerCall As System.Windows.Forms.ComboBox
    Friend WithEvents lblReportTestCallTime As System.Windows.Forms.Label
    Friend WithEvents lblReportMainsFail As System.Windows.Forms.Label
    Friend WithEvents lblReportLowBattery As System.Windows.Forms.Label
    Friend WithEvents lblReportNextTestCallTime As System.Windows.Forms.Label
    Friend WithEvents txtSystemVoiceMessageFrequency As System.Windows.Forms.TextBox
    Friend WithEvents grpReporting As System.Windows.Forms.GroupBox
    Friend WithEvents lblReportMainHelp As System.Windows.Forms.Label
    Friend WithEvents chkReportRestores As System.Windows.Forms.CheckBox
    Friend WithEvents cboReportLowBattery As System.Windows.Forms.ComboBox
    Friend WithEvents cboReportMainHelp As System.Windows.Forms.ComboBox
    Friend WithEvents txtReportNextTestCallTime As System.Windows.Forms.TextBox
    Friend WithEvents txtReportTestCallTime As System.Windows.Forms.TextBox
    Friend WithEvents chkReportCallSend As System.Windows.Forms.CheckBox
    Friend WithEvents lblOutput3 As System.Windows.Forms.Label
    Friend WithEvents lblOutput2 As System.Windows.Forms.Label
    Friend WithEvents cboInput4 As System.Windows.Forms.ComboBox
    Friend WithEvents cboInput1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblInput4 As System.Windows.Forms.Label
    Friend WithEvents chkPrefCallbackC8 As System.Windows.Forms.CheckBox
    Friend WithEvents cboInput2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblInput1 As System.Windows.Forms.Label
    Friend WithEvents cboInput3 As System.Windows.Forms.ComboBox
    Friend WithEvents lblInput3 As System.Windows.Forms.Label
    Friend WithEvents grpInputOutput As System.Windows.Forms.GroupBox
    Friend WithEvents lblInput2 As System.Windows.Forms.Label
    Friend WithEvents lblPrefOverDueTimer As System.Windows.Forms.Label
    Friend WithEvents lblPrefSupervision As System.Windows.Forms.Label
    Friend WithEvents lblPrefUpDownload As System.Windows.Forms.Label
    Friend WithEvents lblPrefPhoneOption As System.Windows.Forms.Label
    Friend WithEvents lblPrefCountry As System.Windows.Forms.Label
    Friend WithEvents cboPrefExitTime As System.Windows.Forms.ComboBox
    Friend WithEvents lblPrefAnswerCall As System.Windows.Forms.Label
    Friend WithEvents txtPrefInactivityTimer As System.Windows.Forms.TextBox
    Friend WithEvents cboPrefPreAlarmTime As System.Windows.Forms.ComboBox
    Friend WithEvents cboPrefUpDownload As System.Windows.Forms.ComboBox
    Friend WithEvents cboPrefPhoneOption As System.Windows.Forms.ComboBox
    Friend WithEvents lblPrefExitTime As System.Windows.Forms.Label
    Friend WithEvents lblPrefPreAlarmTime As System.Windows.Forms.Label
    Friend WithEvents cboPrefCountry As System.Windows.Forms.ComboBox
    Friend WithEvents lblPrefRingsDetected As System.Windows.Forms.Label
    Friend WithEvents lblPrefClientAccountNumber As System.Windows.Forms.Label
    Friend WithEvents lblSystemVoiceMessageStartTime As System.Windows.Forms.Label
    Friend WithEvents lblPhoneNumber3 As System.Windows.Forms.Label
    Friend WithEvents lblPhoneNumber2 As System.Windows.Forms.Label
    Friend WithEvents txtSystemLineToneOutputLevel As System.Windows.Forms.TextBox
    Friend WithEvents txtSystemLineBalanceAttenuation As System.Windows.Forms.TextBox
    Friend WithEvents lblSystemLineToneOutputLevel As System.Windows.Forms.Label
    Friend WithEvents lblSystemSpeakerVolume As System.Windows.Forms.Label
    Friend WithEvents lblSystemMicrophoneSensitivity As System.Windows.Forms.Label
    Friend WithEvents lblSystemLightBrightness As System.Windows.Forms.Label
    Friend WithEvents cboSystemMicrophoneSensitivity As System.Windows.Forms.ComboBox
    Friend WithEvents cboSystemSpeakerVolume As System.Windows.Forms.ComboBox
    Friend WithEvents cboSystemLightBrightness As System.Windows.Forms.ComboBox
    Friend WithEvents txtPhone4 As System.Windows.Forms.TextBox
    Friend WithEvents txtSystemVoiceMessageStartTime As System.Windows.Forms.TextBox
    Friend WithEvents txtPrefOverDueTimer As System.Windows.Forms.TextBox
    Friend WithEvents txtPrefSupervision As System.Windows.Forms.TextBox
    Friend WithEvents txtPhone3 As System.Windows.Forms.TextBox
    Friend WithEvents txtPrefClientAccountNumber As System.Windows.Forms.TextBox
    Friend WithEvents chkSystemEnableListen As System.Windows.Forms.CheckBox
    Friend WithEvents txtPhone2 As System.Windows.Forms.TextBox
    Friend WithEvents lblPrefInactivityTimer As System.Windows.Forms.Label
    Friend WithEvents lblSystemLineBalanceAttenuation As System.Windows.Forms.Label
    Friend WithEvents lblPhoneNumber1 As System.Windows.Forms.Label
    Friend WithEvents grpPhoneNumbers As System.Windows.Forms.GroupBox
    Friend WithEvents lblPhoneNumber4 As System.Windows.Forms.Label
    Friend WithEvents txtPhone1 As System.Windows.Forms.TextBox
    Friend WithEvents grpPreferences As System.Windows.Forms.GroupBox
    Friend WithEvents chkPrefCallbackC7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrefCancelButton As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrefPABXTones As System.Windows.Forms.CheckBox
    Friend WithEvents lblSystemVoiceMessageFrequency As System.Windows.Forms.Label
    Friend WithEvents grpSystem As System.Windows.Forms.GroupBox

End Class
