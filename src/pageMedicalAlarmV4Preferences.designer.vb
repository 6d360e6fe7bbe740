<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pageMedicalAlarmV4Preferences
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(pageMedicalAlarmV4Preferences))
        Me.cboPreferencesPhoneRings = New System.Windows.Forms.ComboBox()
        Me.cboPreferencesAnswerCall = New System.Windows.Forms.ComboBox()
        Me.lblPreferencesSupervision = New System.Windows.Forms.Label()
        Me.lblPreferencesRemoteAccess = New System.Windows.Forms.Label()
        Me.lblPreferencesCountryDial = New System.Windows.Forms.Label()
        Me.cboPreferencesExitTime = New System.Windows.Forms.ComboBox()
        Me.lblPreferencesAnswerCall = New System.Windows.Forms.Label()
        Me.cboPreferencesPreAlarmTime = New System.Windows.Forms.ComboBox()
        Me.cboPreferencesRemoteAccess = New System.Windows.Forms.ComboBox()
        Me.lblPreferencesExitTime = New System.Windows.Forms.Label()
        Me.lblPreferencesPreAlarmTime = New System.Windows.Forms.Label()
        Me.cboPreferencesCountryDial = New System.Windows.Forms.ComboBox()
        Me.lblPreferencesPhoneRings = New System.Windows.Forms.Label()
        Me.txtPreferencesInactivityTimer = New System.Windows.Forms.TextBox()
        Me.txtPreferencesSupervision = New System.Windows.Forms.TextBox()
        Me.lblPreferencesInactivityTimer = New System.Windows.Forms.Label()
        Me.grpPreferences = New System.Windows.Forms.GroupBox()
        Me.picEntryDelay = New System.Windows.Forms.PictureBox()
        Me.picExitDelay = New System.Windows.Forms.PictureBox()
        Me.lblPreferencesInactivityUnits = New System.Windows.Forms.Label()
        Me.lblHours2 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.grpCallbackMisc = New System.Windows.Forms.GroupBox()
        Me.chkPreferencesCallbackManiUnit = New System.Windows.Forms.CheckBox()
        Me.chkPreferencesCallbackInput4 = New System.Windows.Forms.CheckBox()
        Me.chkPreferencesCallbackInput3 = New System.Windows.Forms.CheckBox()
        Me.chkPreferencesCallbackInput2 = New System.Windows.Forms.CheckBox()
        Me.chkPreferencesCallbackInput1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkPreferencesCallbackDevice8 = New System.Windows.Forms.CheckBox()
        Me.chkPreferencesCallbackDevice7 = New System.Windows.Forms.CheckBox()
        Me.chkPreferencesCallbackDevice6 = New System.Windows.Forms.CheckBox()
        Me.chkPreferencesCallbackDevice5 = New System.Windows.Forms.CheckBox()
        Me.chkPreferencesCallbackDevice4 = New System.Windows.Forms.CheckBox()
        Me.chkPreferencesCallbackDevice3 = New System.Windows.Forms.CheckBox()
        Me.chkPreferencesCallbackDevice2 = New System.Windows.Forms.CheckBox()
        Me.chkPreferencesCallbackDevice1 = New System.Windows.Forms.CheckBox()
        Me.grpclbPreferencesCallbackPendants = New System.Windows.Forms.GroupBox()
        Me.chkPreferencesCallbackPendant8 = New System.Windows.Forms.CheckBox()
        Me.chkPreferencesCallbackPendant7 = New System.Windows.Forms.CheckBox()
        Me.chkPreferencesCallbackPendant6 = New System.Windows.Forms.CheckBox()
        Me.chkPreferencesCallbackPendant5 = New System.Windows.Forms.CheckBox()
        Me.chkPreferencesCallbackPendant4 = New System.Windows.Forms.CheckBox()
        Me.chkPreferencesCallbackPendant3 = New System.Windows.Forms.CheckBox()
        Me.chkPreferencesCallbackPendant2 = New System.Windows.Forms.CheckBox()
        Me.chkPreferencesCallbackPendant1 = New System.Windows.Forms.CheckBox()
        Me.cboPreferencesRS232BaudRate = New System.Windows.Forms.ComboBox()
        Me.lblPreferencesRS232BaudRate = New System.Windows.Forms.Label()
        Me.cboPreferencesPABXTones = New System.Windows.Forms.ComboBox()
        Me.lblPreferencesPABXTones = New System.Windows.Forms.Label()
        Me.cboPreferencesLockout = New System.Windows.Forms.ComboBox()
        Me.lblPreferencesLockout = New System.Windows.Forms.Label()
        Me.cboPreferencesUnitButtonsChannel = New System.Windows.Forms.ComboBox()
        Me.lblPreferencesUnitButtonsChannel = New System.Windows.Forms.Label()
        Me.lblPreferencesPhonePriority = New System.Windows.Forms.Label()
        Me.cboPreferencesPhonePriority = New System.Windows.Forms.ComboBox()
        Me.cboPreferencesUnitButtons = New System.Windows.Forms.ComboBox()
        Me.lblPreferencesUnitButtons = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.grpPreferences.SuspendLayout()
        CType(Me.picEntryDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picExitDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCallbackMisc.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grpclbPreferencesCallbackPendants.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboPreferencesPhoneRings
        '
        Me.cboPreferencesPhoneRings.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPreferencesPhoneRings.Location = New System.Drawing.Point(112, 416)
        Me.cboPreferencesPhoneRings.Name = "cboPreferencesPhoneRings"
        Me.cboPreferencesPhoneRings.Size = New System.Drawing.Size(96, 21)
        Me.cboPreferencesPhoneRings.TabIndex = 24
        '
        'cboPreferencesAnswerCall
        '
        Me.cboPreferencesAnswerCall.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPreferencesAnswerCall.Location = New System.Drawing.Point(112, 192)
        Me.cboPreferencesAnswerCall.Name = "cboPreferencesAnswerCall"
        Me.cboPreferencesAnswerCall.Size = New System.Drawing.Size(96, 21)
        Me.cboPreferencesAnswerCall.TabIndex = 17
        '
        'lblPreferencesSupervision
        '
        Me.lblPreferencesSupervision.BackColor = System.Drawing.SystemColors.Control
        Me.lblPreferencesSupervision.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPreferencesSupervision.Location = New System.Drawing.Point(16, 119)
        Me.lblPreferencesSupervision.Name = "lblPreferencesSupervision"
        Me.lblPreferencesSupervision.Size = New System.Drawing.Size(96, 20)
        Me.lblPreferencesSupervision.TabIndex = 10
        Me.lblPreferencesSupervision.Text = "Supervision Time"
        Me.lblPreferencesSupervision.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPreferencesRemoteAccess
        '
        Me.lblPreferencesRemoteAccess.BackColor = System.Drawing.SystemColors.Control
        Me.lblPreferencesRemoteAccess.Location = New System.Drawing.Point(16, 464)
        Me.lblPreferencesRemoteAccess.Name = "lblPreferencesRemoteAccess"
        Me.lblPreferencesRemoteAccess.Size = New System.Drawing.Size(96, 20)
        Me.lblPreferencesRemoteAccess.TabIndex = 27
        Me.lblPreferencesRemoteAccess.Text = "Remote Access"
        Me.lblPreferencesRemoteAccess.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPreferencesCountryDial
        '
        Me.lblPreferencesCountryDial.BackColor = System.Drawing.SystemColors.Control
        Me.lblPreferencesCountryDial.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPreferencesCountryDial.Location = New System.Drawing.Point(16, 440)
        Me.lblPreferencesCountryDial.Name = "lblPreferencesCountryDial"
        Me.lblPreferencesCountryDial.Size = New System.Drawing.Size(96, 20)
        Me.lblPreferencesCountryDial.TabIndex = 25
        Me.lblPreferencesCountryDial.Text = "Country Dial"
        Me.lblPreferencesCountryDial.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPreferencesExitTime
        '
        Me.cboPreferencesExitTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPreferencesExitTime.Location = New System.Drawing.Point(112, 48)
        Me.cboPreferencesExitTime.Name = "cboPreferencesExitTime"
        Me.cboPreferencesExitTime.Size = New System.Drawing.Size(96, 21)
        Me.cboPreferencesExitTime.TabIndex = 5
        '
        'lblPreferencesAnswerCall
        '
        Me.lblPreferencesAnswerCall.BackColor = System.Drawing.SystemColors.Control
        Me.lblPreferencesAnswerCall.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPreferencesAnswerCall.Location = New System.Drawing.Point(16, 191)
        Me.lblPreferencesAnswerCall.Name = "lblPreferencesAnswerCall"
        Me.lblPreferencesAnswerCall.Size = New System.Drawing.Size(96, 20)
        Me.lblPreferencesAnswerCall.TabIndex = 16
        Me.lblPreferencesAnswerCall.Text = "Answer Call"
        Me.lblPreferencesAnswerCall.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPreferencesPreAlarmTime
        '
        Me.cboPreferencesPreAlarmTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPreferencesPreAlarmTime.Location = New System.Drawing.Point(112, 72)
        Me.cboPreferencesPreAlarmTime.Name = "cboPreferencesPreAlarmTime"
        Me.cboPreferencesPreAlarmTime.Size = New System.Drawing.Size(96, 21)
        Me.cboPreferencesPreAlarmTime.TabIndex = 7
        '
        'cboPreferencesRemoteAccess
        '
        Me.cboPreferencesRemoteAccess.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPreferencesRemoteAccess.Location = New System.Drawing.Point(112, 464)
        Me.cboPreferencesRemoteAccess.Name = "cboPreferencesRemoteAccess"
        Me.cboPreferencesRemoteAccess.Size = New System.Drawing.Size(368, 21)
        Me.cboPreferencesRemoteAccess.TabIndex = 28
        '
        'lblPreferencesExitTime
        '
        Me.lblPreferencesExitTime.BackColor = System.Drawing.SystemColors.Control
        Me.lblPreferencesExitTime.Location = New System.Drawing.Point(16, 47)
        Me.lblPreferencesExitTime.Name = "lblPreferencesExitTime"
        Me.lblPreferencesExitTime.Size = New System.Drawing.Size(96, 20)
        Me.lblPreferencesExitTime.TabIndex = 4
        Me.lblPreferencesExitTime.Text = "Exit Time"
        Me.lblPreferencesExitTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPreferencesPreAlarmTime
        '
        Me.lblPreferencesPreAlarmTime.BackColor = System.Drawing.SystemColors.Control
        Me.lblPreferencesPreAlarmTime.Location = New System.Drawing.Point(16, 71)
        Me.lblPreferencesPreAlarmTime.Name = "lblPreferencesPreAlarmTime"
        Me.lblPreferencesPreAlarmTime.Size = New System.Drawing.Size(96, 20)
        Me.lblPreferencesPreAlarmTime.TabIndex = 6
        Me.lblPreferencesPreAlarmTime.Text = "Pre Alarm Time"
        Me.lblPreferencesPreAlarmTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPreferencesCountryDial
        '
        Me.cboPreferencesCountryDial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPreferencesCountryDial.Location = New System.Drawing.Point(112, 440)
        Me.cboPreferencesCountryDial.Name = "cboPreferencesCountryDial"
        Me.cboPreferencesCountryDial.Size = New System.Drawing.Size(216, 21)
        Me.cboPreferencesCountryDial.TabIndex = 26
        '
        'lblPreferencesPhoneRings
        '
        Me.lblPreferencesPhoneRings.BackColor = System.Drawing.SystemColors.Control
        Me.lblPreferencesPhoneRings.Location = New System.Drawing.Point(16, 416)
        Me.lblPreferencesPhoneRings.Name = "lblPreferencesPhoneRings"
        Me.lblPreferencesPhoneRings.Size = New System.Drawing.Size(96, 20)
        Me.lblPreferencesPhoneRings.TabIndex = 23
        Me.lblPreferencesPhoneRings.Text = "Rings Detected"
        Me.lblPreferencesPhoneRings.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPreferencesInactivityTimer
        '
        Me.txtPreferencesInactivityTimer.Location = New System.Drawing.Point(112, 144)
        Me.txtPreferencesInactivityTimer.MaxLength = 3
        Me.txtPreferencesInactivityTimer.Name = "txtPreferencesInactivityTimer"
        Me.txtPreferencesInactivityTimer.Size = New System.Drawing.Size(96, 20)
        Me.txtPreferencesInactivityTimer.TabIndex = 13
        '
        'txtPreferencesSupervision
        '
        Me.txtPreferencesSupervision.AcceptsReturn = True
        Me.txtPreferencesSupervision.Location = New System.Drawing.Point(112, 120)
        Me.txtPreferencesSupervision.MaxLength = 2
        Me.txtPreferencesSupervision.Name = "txtPreferencesSupervision"
        Me.txtPreferencesSupervision.Size = New System.Drawing.Size(96, 20)
        Me.txtPreferencesSupervision.TabIndex = 11
        '
        'lblPreferencesInactivityTimer
        '
        Me.lblPreferencesInactivityTimer.BackColor = System.Drawing.SystemColors.Control
        Me.lblPreferencesInactivityTimer.Location = New System.Drawing.Point(16, 143)
        Me.lblPreferencesInactivityTimer.Name = "lblPreferencesInactivityTimer"
        Me.lblPreferencesInactivityTimer.Size = New System.Drawing.Size(96, 20)
        Me.lblPreferencesInactivityTimer.TabIndex = 12
        Me.lblPreferencesInactivityTimer.Text = "Inactivity Timer"
        Me.lblPreferencesInactivityTimer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpPreferences
        '
        Me.grpPreferences.Controls.Add(Me.picEntryDelay)
        Me.grpPreferences.Controls.Add(Me.picExitDelay)
        Me.grpPreferences.Controls.Add(Me.lblPreferencesInactivityUnits)
        Me.grpPreferences.Controls.Add(Me.lblHours2)
        Me.grpPreferences.Controls.Add(Me.PictureBox4)
        Me.grpPreferences.Controls.Add(Me.PictureBox3)
        Me.grpPreferences.Controls.Add(Me.PictureBox2)
        Me.grpPreferences.Controls.Add(Me.grpCallbackMisc)
        Me.grpPreferences.Controls.Add(Me.GroupBox1)
        Me.grpPreferences.Controls.Add(Me.grpclbPreferencesCallbackPendants)
        Me.grpPreferences.Controls.Add(Me.cboPreferencesRS232BaudRate)
        Me.grpPreferences.Controls.Add(Me.lblPreferencesRS232BaudRate)
        Me.grpPreferences.Controls.Add(Me.cboPreferencesPABXTones)
        Me.grpPreferences.Controls.Add(Me.lblPreferencesPABXTones)
        Me.grpPreferences.Controls.Add(Me.cboPreferencesLockout)
        Me.grpPreferences.Controls.Add(Me.lblPreferencesLockout)
        Me.grpPreferences.Controls.Add(Me.cboPreferencesUnitButtonsChannel)
        Me.grpPreferences.Controls.Add(Me.lblPreferencesUnitButtonsChannel)
        Me.grpPreferences.Controls.Add(Me.lblPreferencesPhonePriority)
        Me.grpPreferences.Controls.Add(Me.cboPreferencesPhonePriority)
        Me.grpPreferences.Controls.Add(Me.cboPreferencesUnitButtons)
        Me.grpPreferences.Controls.Add(Me.lblPreferencesUnitButtons)
        Me.grpPreferences.Controls.Add(Me.lblPreferencesSupervision)
        Me.grpPreferences.Controls.Add(Me.lblPreferencesAnswerCall)
        Me.grpPreferences.Controls.Add(Me.cboPreferencesPhoneRings)
        Me.grpPreferences.Controls.Add(Me.lblPreferencesRemoteAccess)
        Me.grpPreferences.Controls.Add(Me.lblPreferencesCountryDial)
        Me.grpPreferences.Controls.Add(Me.cboPreferencesExitTime)
        Me.grpPreferences.Controls.Add(Me.cboPreferencesPreAlarmTime)
        Me.grpPreferences.Controls.Add(Me.cboPreferencesRemoteAccess)
        Me.grpPreferences.Controls.Add(Me.cboPreferencesCountryDial)
        Me.grpPreferences.Controls.Add(Me.lblPreferencesPhoneRings)
        Me.grpPreferences.Controls.Add(Me.cboPreferencesAnswerCall)
        Me.grpPreferences.Controls.Add(Me.lblPreferencesExitTime)
        Me.grpPreferences.Controls.Add(Me.lblPreferencesPreAlarmTime)
        Me.grpPreferences.Controls.Add(Me.txtPreferencesInactivityTimer)
        Me.grpPreferences.Controls.Add(Me.txtPreferencesSupervision)
        Me.grpPreferences.Controls.Add(Me.lblPreferencesInactivityTimer)
        Me.grpPreferences.Controls.Add(Me.PictureBox1)
        Me.grpPreferences.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.grpPreferences.Location = New System.Drawing.Point(16, 16)
        Me.grpPreferences.Name = "grpPreferences"
        Me.grpPreferences.Size = New System.Drawing.Size(750, 560)
        Me.grpPreferences.TabIndex = 0
        Me.grpPreferences.TabStop = False
        Me.grpPreferences.Text = "Preferences"
        '
        'picEntryDelay
        '
        Me.picEntryDelay.Image = CType(resources.GetObject("picEntryDelay.Image"), System.Drawing.Image)
        Me.picEntryDelay.Location = New System.Drawing.Point(216, 75)
        Me.picEntryDelay.Name = "picEntryDelay"
        Me.picEntryDelay.Size = New System.Drawing.Size(16, 16)
        Me.picEntryDelay.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picEntryDelay.TabIndex = 37
        Me.picEntryDelay.TabStop = False
        '
        'picExitDelay
        '
        Me.picExitDelay.Image = CType(resources.GetObject("picExitDelay.Image"), System.Drawing.Image)
        Me.picExitDelay.Location = New System.Drawing.Point(216, 51)
        Me.picExitDelay.Name = "picExitDelay"
        Me.picExitDelay.Size = New System.Drawing.Size(16, 16)
        Me.picExitDelay.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picExitDelay.TabIndex = 36
        Me.picExitDelay.TabStop = False
        '
        'lblPreferencesInactivityUnits
        '
        Me.lblPreferencesInactivityUnits.AutoSize = True
        Me.lblPreferencesInactivityUnits.BackColor = System.Drawing.SystemColors.Control
        Me.lblPreferencesInactivityUnits.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPreferencesInactivityUnits.Location = New System.Drawing.Point(212, 147)
        Me.lblPreferencesInactivityUnits.Name = "lblPreferencesInactivityUnits"
        Me.lblPreferencesInactivityUnits.Size = New System.Drawing.Size(33, 13)
        Me.lblPreferencesInactivityUnits.TabIndex = 35
        Me.lblPreferencesInactivityUnits.Text = "hours"
        Me.lblPreferencesInactivityUnits.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHours2
        '
        Me.lblHours2.AutoSize = True
        Me.lblHours2.BackColor = System.Drawing.SystemColors.Control
        Me.lblHours2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblHours2.Location = New System.Drawing.Point(212, 123)
        Me.lblHours2.Name = "lblHours2"
        Me.lblHours2.Size = New System.Drawing.Size(33, 13)
        Me.lblHours2.TabIndex = 22
        Me.lblHours2.Text = "hours"
        Me.lblHours2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(500, 19)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(212, 100)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 34
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(216, 419)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 33
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(334, 442)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 32
        Me.PictureBox2.TabStop = False
        '
        'grpCallbackMisc
        '
        Me.grpCallbackMisc.Controls.Add(Me.chkPreferencesCallbackManiUnit)
        Me.grpCallbackMisc.Controls.Add(Me.chkPreferencesCallbackInput4)
        Me.grpCallbackMisc.Controls.Add(Me.chkPreferencesCallbackInput3)
        Me.grpCallbackMisc.Controls.Add(Me.chkPreferencesCallbackInput2)
        Me.grpCallbackMisc.Controls.Add(Me.chkPreferencesCallbackInput1)
        Me.grpCallbackMisc.Location = New System.Drawing.Point(316, 220)
        Me.grpCallbackMisc.Name = "grpCallbackMisc"
        Me.grpCallbackMisc.Size = New System.Drawing.Size(133, 159)
        Me.grpCallbackMisc.TabIndex = 20
        Me.grpCallbackMisc.TabStop = False
        Me.grpCallbackMisc.Text = "Callback Misc"
        '
        'chkPreferencesCallbackManiUnit
        '
        Me.chkPreferencesCallbackManiUnit.AutoSize = True
        Me.chkPreferencesCallbackManiUnit.Location = New System.Drawing.Point(10, 85)
        Me.chkPreferencesCallbackManiUnit.Name = "chkPreferencesCallbackManiUnit"
        Me.chkPreferencesCallbackManiUnit.Size = New System.Drawing.Size(115, 17)
        Me.chkPreferencesCallbackManiUnit.TabIndex = 4
        Me.chkPreferencesCallbackManiUnit.Text = "Callback Main Unit"
        Me.chkPreferencesCallbackManiUnit.UseVisualStyleBackColor = True
        '
        'chkPreferencesCallbackInput4
        '
        Me.chkPreferencesCallbackInput4.AutoSize = True
        Me.chkPreferencesCallbackInput4.Location = New System.Drawing.Point(10, 68)
        Me.chkPreferencesCallbackInput4.Name = "chkPreferencesCallbackInput4"
        Me.chkPreferencesCallbackInput4.Size = New System.Drawing.Size(103, 17)
        Me.chkPreferencesCallbackInput4.TabIndex = 3
        Me.chkPreferencesCallbackInput4.Text = "Callback Input 4"
        Me.chkPreferencesCallbackInput4.UseVisualStyleBackColor = True
        '
        'chkPreferencesCallbackInput3
        '
        Me.chkPreferencesCallbackInput3.AutoSize = True
        Me.chkPreferencesCallbackInput3.Location = New System.Drawing.Point(10, 51)
        Me.chkPreferencesCallbackInput3.Name = "chkPreferencesCallbackInput3"
        Me.chkPreferencesCallbackInput3.Size = New System.Drawing.Size(103, 17)
        Me.chkPreferencesCallbackInput3.TabIndex = 2
        Me.chkPreferencesCallbackInput3.Text = "Callback Input 3"
        Me.chkPreferencesCallbackInput3.UseVisualStyleBackColor = True
        '
        'chkPreferencesCallbackInput2
        '
        Me.chkPreferencesCallbackInput2.AutoSize = True
        Me.chkPreferencesCallbackInput2.Location = New System.Drawing.Point(10, 34)
        Me.chkPreferencesCallbackInput2.Name = "chkPreferencesCallbackInput2"
        Me.chkPreferencesCallbackInput2.Size = New System.Drawing.Size(103, 17)
        Me.chkPreferencesCallbackInput2.TabIndex = 1
        Me.chkPreferencesCallbackInput2.Text = "Callback Input 2"
        Me.chkPreferencesCallbackInput2.UseVisualStyleBackColor = True
        '
        'chkPreferencesCallbackInput1
        '
        Me.chkPreferencesCallbackInput1.AutoSize = True
        Me.chkPreferencesCallbackInput1.Location = New System.Drawing.Point(10, 17)
        Me.chkPreferencesCallbackInput1.Name = "chkPreferencesCallbackInput1"
        Me.chkPreferencesCallbackInput1.Size = New System.Drawing.Size(103, 17)
        Me.chkPreferencesCallbackInput1.TabIndex = 0
        Me.chkPreferencesCallbackInput1.Text = "Callback Input 1"
        Me.chkPreferencesCallbackInput1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkPreferencesCallbackDevice8)
        Me.GroupBox1.Controls.Add(Me.chkPreferencesCallbackDevice7)
        Me.GroupBox1.Controls.Add(Me.chkPreferencesCallbackDevice6)
        Me.GroupBox1.Controls.Add(Me.chkPreferencesCallbackDevice5)
        Me.GroupBox1.Controls.Add(Me.chkPreferencesCallbackDevice4)
        Me.GroupBox1.Controls.Add(Me.chkPreferencesCallbackDevice3)
        Me.GroupBox1.Controls.Add(Me.chkPreferencesCallbackDevice2)
        Me.GroupBox1.Controls.Add(Me.chkPreferencesCallbackDevice1)
        Me.GroupBox1.Location = New System.Drawing.Point(166, 220)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(133, 159)
        Me.GroupBox1.TabIndex = 19
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Callback Devices"
        '
        'chkPreferencesCallbackDevice8
        '
        Me.chkPreferencesCallbackDevice8.AutoSize = True
        Me.chkPreferencesCallbackDevice8.Location = New System.Drawing.Point(10, 136)
        Me.chkPreferencesCallbackDevice8.Name = "chkPreferencesCallbackDevice8"
        Me.chkPreferencesCallbackDevice8.Size = New System.Drawing.Size(113, 17)
        Me.chkPreferencesCallbackDevice8.TabIndex = 7
        Me.chkPreferencesCallbackDevice8.Text = "Callback Device 8"
        Me.chkPreferencesCallbackDevice8.UseVisualStyleBackColor = True
        '
        'chkPreferencesCallbackDevice7
        '
        Me.chkPreferencesCallbackDevice7.AutoSize = True
        Me.chkPreferencesCallbackDevice7.Location = New System.Drawing.Point(10, 119)
        Me.chkPreferencesCallbackDevice7.Name = "chkPreferencesCallbackDevice7"
        Me.chkPreferencesCallbackDevice7.Size = New System.Drawing.Size(113, 17)
        Me.chkPreferencesCallbackDevice7.TabIndex = 6
        Me.chkPreferencesCallbackDevice7.Text = "Callback Device 7"
        Me.chkPreferencesCallbackDevice7.UseVisualStyleBackColor = True
        '
        'chkPreferencesCallbackDevice6
        '
        Me.chkPreferencesCallbackDevice6.AutoSize = True
        Me.chkPreferencesCallbackDevice6.Location = New System.Drawing.Point(10, 102)
        Me.chkPreferencesCallbackDevice6.Name = "chkPreferencesCallbackDevice6"
        Me.chkPreferencesCallbackDevice6.Size = New System.Drawing.Size(113, 17)
        Me.chkPreferencesCallbackDevice6.TabIndex = 5
        Me.chkPreferencesCallbackDevice6.Text = "Callback Device 6"
        Me.chkPreferencesCallbackDevice6.UseVisualStyleBackColor = True
        '
        'chkPreferencesCallbackDevice5
        '
        Me.chkPreferencesCallbackDevice5.AutoSize = True
        Me.chkPreferencesCallbackDevice5.Location = New System.Drawing.Point(10, 85)
        Me.chkPreferencesCallbackDevice5.Name = "chkPreferencesCallbackDevice5"
        Me.chkPreferencesCallbackDevice5.Size = New System.Drawing.Size(113, 17)
        Me.chkPreferencesCallbackDevice5.TabIndex = 4
        Me.chkPreferencesCallbackDevice5.Text = "Callback Device 5"
        Me.chkPreferencesCallbackDevice5.UseVisualStyleBackColor = True
        '
        'chkPreferencesCallbackDevice4
        '
        Me.chkPreferencesCallbackDevice4.AutoSize = True
        Me.chkPreferencesCallbackDevice4.Location = New System.Drawing.Point(10, 68)
        Me.chkPreferencesCallbackDevice4.Name = "chkPreferencesCallbackDevice4"
        Me.chkPreferencesCallbackDevice4.Size = New System.Drawing.Size(113, 17)
        Me.chkPreferencesCallbackDevice4.TabIndex = 3
        Me.chkPreferencesCallbackDevice4.Text = "Callback Device 4"
        Me.chkPreferencesCallbackDevice4.UseVisualStyleBackColor = True
        '
        'chkPreferencesCallbackDevice3
        '
        Me.chkPreferencesCallbackDevice3.AutoSize = True
        Me.chkPreferencesCallbackDevice3.Location = New System.Drawing.Point(10, 51)
        Me.chkPreferencesCallbackDevice3.Name = "chkPreferencesCallbackDevice3"
        Me.chkPreferencesCallbackDevice3.Size = New System.Drawing.Size(113, 17)
        Me.chkPreferencesCallbackDevice3.TabIndex = 2
        Me.chkPreferencesCallbackDevice3.Text = "Callback Device 3"
        Me.chkPreferencesCallbackDevice3.UseVisualStyleBackColor = True
        '
        'chkPreferencesCallbackDevice2
        '
        Me.chkPreferencesCallbackDevice2.AutoSize = True
        Me.chkPreferencesCallbackDevice2.Location = New System.Drawing.Point(10, 34)
        Me.chkPreferencesCallbackDevice2.Name = "chkPreferencesCallbackDevice2"
        Me.chkPreferencesCallbackDevice2.Size = New System.Drawing.Size(113, 17)
        Me.chkPreferencesCallbackDevice2.TabIndex = 1
        Me.chkPreferencesCallbackDevice2.Text = "Callback Device 2"
        Me.chkPreferencesCallbackDevice2.UseVisualStyleBackColor = True
        '
        'chkPreferencesCallbackDevice1
        '
        Me.chkPreferencesCallbackDevice1.AutoSize = True
        Me.chkPreferencesCallbackDevice1.Location = New System.Drawing.Point(10, 17)
        Me.chkPreferencesCallbackDevice1.Name = "chkPreferencesCallbackDevice1"
        Me.chkPreferencesCallbackDevice1.Size = New System.Drawing.Size(113, 17)
        Me.chkPreferencesCallbackDevice1.TabIndex = 0
        Me.chkPreferencesCallbackDevice1.Text = "Callback Device 1"
        Me.chkPreferencesCallbackDevice1.UseVisualStyleBackColor = True
        '
        'grpclbPreferencesCallbackPendants
        '
        Me.grpclbPreferencesCallbackPendants.Controls.Add(Me.chkPreferencesCallbackPendant8)
        Me.grpclbPreferencesCallbackPendants.Controls.Add(Me.chkPreferencesCallbackPendant7)
        Me.grpclbPreferencesCallbackPendants.Controls.Add(Me.chkPreferencesCallbackPendant6)
        Me.grpclbPreferencesCallbackPendants.Controls.Add(Me.chkPreferencesCallbackPendant5)
        Me.grpclbPreferencesCallbackPendants.Controls.Add(Me.chkPreferencesCallbackPendant4)
        Me.grpclbPreferencesCallbackPendants.Controls.Add(Me.chkPreferencesCallbackPendant3)
        Me.grpclbPreferencesCallbackPendants.Controls.Add(Me.chkPreferencesCallbackPendant2)
        Me.grpclbPreferencesCallbackPendants.Controls.Add(Me.chkPreferencesCallbackPendant1)
        Me.grpclbPreferencesCallbackPendants.Location = New System.Drawing.Point(16, 220)
        Me.grpclbPreferencesCallbackPendants.Name = "grpclbPreferencesCallbackPendants"
        Me.grpclbPreferencesCallbackPendants.Size = New System.Drawing.Size(133, 159)
        Me.grpclbPreferencesCallbackPendants.TabIndex = 18
        Me.grpclbPreferencesCallbackPendants.TabStop = False
        Me.grpclbPreferencesCallbackPendants.Text = "Callback Pendants"
        '
        'chkPreferencesCallbackPendant8
        '
        Me.chkPreferencesCallbackPendant8.AutoSize = True
        Me.chkPreferencesCallbackPendant8.Location = New System.Drawing.Point(10, 136)
        Me.chkPreferencesCallbackPendant8.Name = "chkPreferencesCallbackPendant8"
        Me.chkPreferencesCallbackPendant8.Size = New System.Drawing.Size(119, 17)
        Me.chkPreferencesCallbackPendant8.TabIndex = 7
        Me.chkPreferencesCallbackPendant8.Text = "Callback Pendant 8"
        Me.chkPreferencesCallbackPendant8.UseVisualStyleBackColor = True
        '
        'chkPreferencesCallbackPendant7
        '
        Me.chkPreferencesCallbackPendant7.AutoSize = True
        Me.chkPreferencesCallbackPendant7.Location = New System.Drawing.Point(10, 119)
        Me.chkPreferencesCallbackPendant7.Name = "chkPreferencesCallbackPendant7"
        Me.chkPreferencesCallbackPendant7.Size = New System.Drawing.Size(119, 17)
        Me.chkPreferencesCallbackPendant7.TabIndex = 6
        Me.chkPreferencesCallbackPendant7.Text = "Callback Pendant 7"
        Me.chkPreferencesCallbackPendant7.UseVisualStyleBackColor = True
        '
        'chkPreferencesCallbackPendant6
        '
        Me.chkPreferencesCallbackPendant6.AutoSize = True
        Me.chkPreferencesCallbackPendant6.Location = New System.Drawing.Point(10, 102)
        Me.chkPreferencesCallbackPendant6.Name = "chkPreferencesCallbackPendant6"
        Me.chkPreferencesCallbackPendant6.Size = New System.Drawing.Size(119, 17)
        Me.chkPreferencesCallbackPendant6.TabIndex = 5
        Me.chkPreferencesCallbackPendant6.Text = "Callback Pendant 6"
        Me.chkPreferencesCallbackPendant6.UseVisualStyleBackColor = True
        '
        'chkPreferencesCallbackPendant5
        '
        Me.chkPreferencesCallbackPendant5.AutoSize = True
        Me.chkPreferencesCallbackPendant5.Location = New System.Drawing.Point(10, 85)
        Me.chkPreferencesCallbackPendant5.Name = "chkPreferencesCallbackPendant5"
        Me.chkPreferencesCallbackPendant5.Size = New System.Drawing.Size(119, 17)
        Me.chkPreferencesCallbackPendant5.TabIndex = 4
        Me.chkPreferencesCallbackPendant5.Text = "Callback Pendant 5"
        Me.chkPreferencesCallbackPendant5.UseVisualStyleBackColor = True
        '
        'chkPreferencesCallbackPendant4
        '
        Me.chkPreferencesCallbackPendant4.AutoSize = True
        Me.chkPreferencesCallbackPendant4.Location = New System.Drawing.Point(10, 68)
        Me.chkPreferencesCallbackPendant4.Name = "chkPreferencesCallbackPendant4"
        Me.chkPreferencesCallbackPendant4.Size = New System.Drawing.Size(119, 17)
        Me.chkPreferencesCallbackPendant4.TabIndex = 3
        Me.chkPreferencesCallbackPendant4.Text = "Callback Pendant 4"
        Me.chkPreferencesCallbackPendant4.UseVisualStyleBackColor = True
        '
        'chkPreferencesCallbackPendant3
        '
        Me.chkPreferencesCallbackPendant3.AutoSize = True
        Me.chkPreferencesCallbackPendant3.Location = New System.Drawing.Point(10, 51)
        Me.chkPreferencesCallbackPendant3.Name = "chkPreferencesCallbackPendant3"
        Me.chkPreferencesCallbackPendant3.Size = New System.Drawing.Size(119, 17)
        Me.chkPreferencesCallbackPendant3.TabIndex = 2
        Me.chkPreferencesCallbackPendant3.Text = "Callback Pendant 3"
        Me.chkPreferencesCallbackPendant3.UseVisualStyleBackColor = True
        '
        'chkPreferencesCallbackPendant2
        '
        Me.chkPreferencesCallbackPendant2.AutoSize = True
        Me.chkPreferencesCallbackPendant2.Location = New System.Drawing.Point(10, 34)
        Me.chkPreferencesCallbackPendant2.Name = "chkPreferencesCallbackPendant2"
        Me.chkPreferencesCallbackPendant2.Size = New System.Drawing.Size(119, 17)
        Me.chkPreferencesCallbackPendant2.TabIndex = 1
        Me.chkPreferencesCallbackPendant2.Text = "Callback Pendant 2"
        Me.chkPreferencesCallbackPendant2.UseVisualStyleBackColor = True
        '
        'chkPreferencesCallbackPendant1
        '
        Me.chkPreferencesCallbackPendant1.AutoSize = True
        Me.chkPreferencesCallbackPendant1.Location = New System.Drawing.Point(10, 17)
        Me.chkPreferencesCallbackPendant1.Name = "chkPreferencesCallbackPendant1"
        Me.chkPreferencesCallbackPendant1.Size = New System.Drawing.Size(119, 17)
        Me.chkPreferencesCallbackPendant1.TabIndex = 0
        Me.chkPreferencesCallbackPendant1.Text = "Callback Pendant 1"
        Me.chkPreferencesCallbackPendant1.UseVisualStyleBackColor = True
        '
        'cboPreferencesRS232BaudRate
        '
        Me.cboPreferencesRS232BaudRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPreferencesRS232BaudRate.Location = New System.Drawing.Point(112, 488)
        Me.cboPreferencesRS232BaudRate.Name = "cboPreferencesRS232BaudRate"
        Me.cboPreferencesRS232BaudRate.Size = New System.Drawing.Size(96, 21)
        Me.cboPreferencesRS232BaudRate.TabIndex = 30
        '
        'lblPreferencesRS232BaudRate
        '
        Me.lblPreferencesRS232BaudRate.BackColor = System.Drawing.SystemColors.Control
        Me.lblPreferencesRS232BaudRate.Location = New System.Drawing.Point(16, 488)
        Me.lblPreferencesRS232BaudRate.Name = "lblPreferencesRS232BaudRate"
        Me.lblPreferencesRS232BaudRate.Size = New System.Drawing.Size(96, 20)
        Me.lblPreferencesRS232BaudRate.TabIndex = 29
        Me.lblPreferencesRS232BaudRate.Text = "RS232 Baud Rate"
        Me.lblPreferencesRS232BaudRate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPreferencesPABXTones
        '
        Me.cboPreferencesPABXTones.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPreferencesPABXTones.Location = New System.Drawing.Point(112, 392)
        Me.cboPreferencesPABXTones.Name = "cboPreferencesPABXTones"
        Me.cboPreferencesPABXTones.Size = New System.Drawing.Size(96, 21)
        Me.cboPreferencesPABXTones.TabIndex = 22
        '
        'lblPreferencesPABXTones
        '
        Me.lblPreferencesPABXTones.BackColor = System.Drawing.SystemColors.Control
        Me.lblPreferencesPABXTones.Location = New System.Drawing.Point(16, 392)
        Me.lblPreferencesPABXTones.Name = "lblPreferencesPABXTones"
        Me.lblPreferencesPABXTones.Size = New System.Drawing.Size(96, 20)
        Me.lblPreferencesPABXTones.TabIndex = 21
        Me.lblPreferencesPABXTones.Text = "PABX Tones"
        Me.lblPreferencesPABXTones.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPreferencesLockout
        '
        Me.cboPreferencesLockout.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPreferencesLockout.Location = New System.Drawing.Point(112, 96)
        Me.cboPreferencesLockout.Name = "cboPreferencesLockout"
        Me.cboPreferencesLockout.Size = New System.Drawing.Size(96, 21)
        Me.cboPreferencesLockout.TabIndex = 9
        '
        'lblPreferencesLockout
        '
        Me.lblPreferencesLockout.BackColor = System.Drawing.SystemColors.Control
        Me.lblPreferencesLockout.Location = New System.Drawing.Point(16, 95)
        Me.lblPreferencesLockout.Name = "lblPreferencesLockout"
        Me.lblPreferencesLockout.Size = New System.Drawing.Size(96, 20)
        Me.lblPreferencesLockout.TabIndex = 8
        Me.lblPreferencesLockout.Text = "Lockout"
        Me.lblPreferencesLockout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPreferencesUnitButtonsChannel
        '
        Me.cboPreferencesUnitButtonsChannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPreferencesUnitButtonsChannel.Location = New System.Drawing.Point(320, 24)
        Me.cboPreferencesUnitButtonsChannel.Name = "cboPreferencesUnitButtonsChannel"
        Me.cboPreferencesUnitButtonsChannel.Size = New System.Drawing.Size(48, 21)
        Me.cboPreferencesUnitButtonsChannel.TabIndex = 3
        '
        'lblPreferencesUnitButtonsChannel
        '
        Me.lblPreferencesUnitButtonsChannel.BackColor = System.Drawing.SystemColors.Control
        Me.lblPreferencesUnitButtonsChannel.Location = New System.Drawing.Point(232, 24)
        Me.lblPreferencesUnitButtonsChannel.Name = "lblPreferencesUnitButtonsChannel"
        Me.lblPreferencesUnitButtonsChannel.Size = New System.Drawing.Size(88, 20)
        Me.lblPreferencesUnitButtonsChannel.TabIndex = 2
        Me.lblPreferencesUnitButtonsChannel.Text = "Unit Buttons Ch"
        Me.lblPreferencesUnitButtonsChannel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPreferencesPhonePriority
        '
        Me.lblPreferencesPhonePriority.BackColor = System.Drawing.SystemColors.Control
        Me.lblPreferencesPhonePriority.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPreferencesPhonePriority.Location = New System.Drawing.Point(16, 167)
        Me.lblPreferencesPhonePriority.Name = "lblPreferencesPhonePriority"
        Me.lblPreferencesPhonePriority.Size = New System.Drawing.Size(96, 20)
        Me.lblPreferencesPhonePriority.TabIndex = 14
        Me.lblPreferencesPhonePriority.Text = "Phone Priority"
        Me.lblPreferencesPhonePriority.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPreferencesPhonePriority
        '
        Me.cboPreferencesPhonePriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPreferencesPhonePriority.Location = New System.Drawing.Point(112, 168)
        Me.cboPreferencesPhonePriority.Name = "cboPreferencesPhonePriority"
        Me.cboPreferencesPhonePriority.Size = New System.Drawing.Size(296, 21)
        Me.cboPreferencesPhonePriority.TabIndex = 15
        '
        'cboPreferencesUnitButtons
        '
        Me.cboPreferencesUnitButtons.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPreferencesUnitButtons.Location = New System.Drawing.Point(112, 24)
        Me.cboPreferencesUnitButtons.MaxDropDownItems = 12
        Me.cboPreferencesUnitButtons.Name = "cboPreferencesUnitButtons"
        Me.cboPreferencesUnitButtons.Size = New System.Drawing.Size(96, 21)
        Me.cboPreferencesUnitButtons.TabIndex = 1
        '
        'lblPreferencesUnitButtons
        '
        Me.lblPreferencesUnitButtons.BackColor = System.Drawing.SystemColors.Control
        Me.lblPreferencesUnitButtons.Location = New System.Drawing.Point(16, 23)
        Me.lblPreferencesUnitButtons.Name = "lblPreferencesUnitButtons"
        Me.lblPreferencesUnitButtons.Size = New System.Drawing.Size(96, 20)
        Me.lblPreferencesUnitButtons.TabIndex = 0
        Me.lblPreferencesUnitButtons.Text = "Unit Buttons"
        Me.lblPreferencesUnitButtons.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(216, 485)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 31
        Me.PictureBox1.TabStop = False
        '
        'pageMedicalAlarmV4Preferences
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.grpPreferences)
        Me.Name = "pageMedicalAlarmV4Preferences"
        Me.Size = New System.Drawing.Size(800, 600)
        Me.grpPreferences.ResumeLayout(False)
        Me.grpPreferences.PerformLayout()
        CType(Me.picEntryDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picExitDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCallbackMisc.ResumeLayout(False)
        Me.grpCallbackMisc.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpclbPreferencesCallbackPendants.ResumeLayout(False)
        Me.grpclbPreferencesCallbackPendants.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cboPreferencesPhoneRings As System.Windows.Forms.ComboBox
    Friend WithEvents cboPreferencesAnswerCall As System.Windows.Forms.ComboBox
    Friend WithEvents lblPreferencesSupervision As System.Windows.Forms.Label
    Friend WithEvents lblPreferencesRemoteAccess As System.Windows.Forms.Label
    Friend WithEvents lblPreferencesCountryDial As System.Windows.Forms.Label
    Friend WithEvents cboPreferencesExitTime As System.Windows.Forms.ComboBox
    Friend WithEvents lblPreferencesAnswerCall As System.Windows.Forms.Label
    Friend WithEvents cboPreferencesPreAlarmTime As System.Windows.Forms.ComboBox
    Friend WithEvents cboPreferencesRemoteAccess As System.Windows.Forms.ComboBox
    Friend WithEvents lblPreferencesExitTime As System.Windows.Forms.Label
    Friend WithEvents lblPreferencesPreAlarmTime As System.Windows.Forms.Label
    Friend WithEvents cboPreferencesCountryDial As System.Windows.Forms.ComboBox
    Friend WithEvents lblPreferencesPhoneRings As System.Windows.Forms.Label
    Friend WithEvents txtPreferencesInactivityTimer As System.Windows.Forms.TextBox
    Friend WithEvents txtPreferencesSupervision As System.Windows.Forms.TextBox
    Friend WithEvents lblPreferencesInactivityTimer As System.Windows.Forms.Label
    Friend WithEvents grpPreferences As System.Windows.Forms.GroupBox
    Friend WithEvents cboPreferencesUnitButtons As System.Windows.Forms.ComboBox
    Friend WithEvents lblPreferencesUnitButtons As System.Windows.Forms.Label
    Friend WithEvents lblPreferencesPhonePriority As System.Windows.Forms.Label
    Friend WithEvents cboPreferencesPhonePriority As System.Windows.Forms.ComboBox
    Friend WithEvents cboPreferencesUnitButtonsChannel As System.Windows.Forms.ComboBox
    Friend WithEvents lblPreferencesUnitButtonsChannel As System.Windows.Forms.Label
    Friend WithEvents cboPreferencesRS232BaudRate As System.Windows.Forms.ComboBox
    Friend WithEvents lblPreferencesRS232BaudRate As System.Windows.Forms.Label
    Friend WithEvents cboPreferencesPABXTones As System.Windows.Forms.ComboBox
    Friend WithEvents cboPreferencesLockout As System.Windows.Forms.ComboBox
    Friend WithEvents lblPreferencesLockout As System.Windows.Forms.Label
    Friend WithEvents lblPreferencesPABXTones As System.Windows.Forms.Label
    Friend WithEvents grpclbPreferencesCallbackPendants As System.Windows.Forms.GroupBox
    Friend WithEvents chkPreferencesCallbackPendant4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPreferencesCallbackPendant3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPreferencesCallbackPendant2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPreferencesCallbackPendant1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPreferencesCallbackPendant8 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPreferencesCallbackPendant7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPreferencesCallbackPendant6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPreferencesCallbackPendant5 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkPreferencesCallbackDevice8 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPreferencesCallbackDevice7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPreferencesCallbackDevice6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPreferencesCallbackDevice5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPreferencesCallbackDevice4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPreferencesCallbackDevice3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPreferencesCallbackDevice2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPreferencesCallbackDevice1 As System.Windows.Forms.CheckBox
    Friend WithEvents grpCallbackMisc As System.Windows.Forms.GroupBox
    Friend WithEvents chkPreferencesCallbackManiUnit As System.Windows.Forms.CheckBox
    Friend WithEvents chkPreferencesCallbackInput4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPreferencesCallbackInput3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPreferencesCallbackInput2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPreferencesCallbackInput1 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents lblHours2 As System.Windows.Forms.Label
    Friend WithEvents lblPreferencesInactivityUnits As System.Windows.Forms.Label
    Friend WithEvents picExitDelay As System.Windows.Forms.PictureBox
    Friend WithEvents picEntryDelay As System.Windows.Forms.PictureBox

End Class
