<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class pageMediMinder4GPreferences
	Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(pageMediMinder4GPreferences))
        Me.cboPreferencesPhoneRings = New System.Windows.Forms.ComboBox()
        Me.cboPreferencesAnswerCall = New System.Windows.Forms.ComboBox()
        Me.lblPreferencesSupervision = New System.Windows.Forms.Label()
        Me.lblPreferencesRemoteOption = New System.Windows.Forms.Label()
        Me.lblPreferencesCountryDial = New System.Windows.Forms.Label()
        Me.cboPreferencesExitTime = New System.Windows.Forms.ComboBox()
        Me.lblPreferencesAnswerCall = New System.Windows.Forms.Label()
        Me.cboPreferencesPreAlarmTime = New System.Windows.Forms.ComboBox()
        Me.cboPreferencesRemoteOption = New System.Windows.Forms.ComboBox()
        Me.lblPreferencesExitTime = New System.Windows.Forms.Label()
        Me.lblPreferencesPreAlarmTime = New System.Windows.Forms.Label()
        Me.cboPreferencesCountryDial = New System.Windows.Forms.ComboBox()
        Me.lblPreferencesPhoneRings = New System.Windows.Forms.Label()
        Me.txtPreferencesInactivityTimer = New System.Windows.Forms.TextBox()
        Me.txtPreferencesSupervision = New System.Windows.Forms.TextBox()
        Me.lblPreferencesInactivityTimer = New System.Windows.Forms.Label()
        Me.grpPreferences = New System.Windows.Forms.GroupBox()
        Me.lblPreferencesRemoteUpdate = New System.Windows.Forms.Label()
        Me.cboPreferencesRemoteUpdate = New System.Windows.Forms.ComboBox()
        Me.lblPreferencesCallbackInput = New System.Windows.Forms.Label()
        Me.cboPreferencesCallbackInput = New System.Windows.Forms.ComboBox()
        Me.lblPreferencesCallbackDetector = New System.Windows.Forms.Label()
        Me.cboPreferencesCallbackDetector = New System.Windows.Forms.ComboBox()
        Me.lblPreferencesCallbackPendant = New System.Windows.Forms.Label()
        Me.cboPreferencesCallbackPendant = New System.Windows.Forms.ComboBox()
        Me.lblPreferencesCallbackMainUnit = New System.Windows.Forms.Label()
        Me.cboPreferencesCallbackMainUnit = New System.Windows.Forms.ComboBox()
        Me.lblPreferencesQuite = New System.Windows.Forms.Label()
        Me.cboPreferencesQuite = New System.Windows.Forms.ComboBox()
        Me.lblPreferencesInactivityRestore = New System.Windows.Forms.Label()
        Me.cboPreferencesInactivtyRestore = New System.Windows.Forms.ComboBox()
        Me.picEntryDelay = New System.Windows.Forms.PictureBox()
        Me.picExitDelay = New System.Windows.Forms.PictureBox()
        Me.lblPreferencesInactivityUnits = New System.Windows.Forms.Label()
        Me.lblHours2 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.cboPreferencesPABXTones = New System.Windows.Forms.ComboBox()
        Me.lblPreferencesPABXTones = New System.Windows.Forms.Label()
        Me.cboPreferencesLockout = New System.Windows.Forms.ComboBox()
        Me.lblPreferencesLockout = New System.Windows.Forms.Label()
        Me.cboPreferencesUnitButtonsChannel = New System.Windows.Forms.ComboBox()
        Me.lblPreferencesUnitButtonsChannel = New System.Windows.Forms.Label()
        Me.lblPreferencesReport = New System.Windows.Forms.Label()
        Me.cboPreferencesReport = New System.Windows.Forms.ComboBox()
        Me.cboPreferencesUnitButtonsFunction = New System.Windows.Forms.ComboBox()
        Me.lblPreferencesUnitButtonsFunction = New System.Windows.Forms.Label()
        Me.grpPreferences.SuspendLayout()
        CType(Me.picEntryDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picExitDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboPreferencesPhoneRings
        '
        Me.cboPreferencesPhoneRings.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPreferencesPhoneRings.Location = New System.Drawing.Point(149, 385)
        Me.cboPreferencesPhoneRings.Name = "cboPreferencesPhoneRings"
        Me.cboPreferencesPhoneRings.Size = New System.Drawing.Size(96, 21)
        Me.cboPreferencesPhoneRings.TabIndex = 24
        '
        'cboPreferencesAnswerCall
        '
        Me.cboPreferencesAnswerCall.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPreferencesAnswerCall.Location = New System.Drawing.Point(149, 241)
        Me.cboPreferencesAnswerCall.Name = "cboPreferencesAnswerCall"
        Me.cboPreferencesAnswerCall.Size = New System.Drawing.Size(96, 21)
        Me.cboPreferencesAnswerCall.TabIndex = 17
        '
        'lblPreferencesSupervision
        '
        Me.lblPreferencesSupervision.BackColor = System.Drawing.SystemColors.Control
        Me.lblPreferencesSupervision.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPreferencesSupervision.Location = New System.Drawing.Point(17, 120)
        Me.lblPreferencesSupervision.Name = "lblPreferencesSupervision"
        Me.lblPreferencesSupervision.Size = New System.Drawing.Size(132, 20)
        Me.lblPreferencesSupervision.TabIndex = 10
        Me.lblPreferencesSupervision.Text = "[Su] Supervision Time"
        Me.lblPreferencesSupervision.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPreferencesRemoteOption
        '
        Me.lblPreferencesRemoteOption.BackColor = System.Drawing.SystemColors.Control
        Me.lblPreferencesRemoteOption.Location = New System.Drawing.Point(17, 434)
        Me.lblPreferencesRemoteOption.Name = "lblPreferencesRemoteOption"
        Me.lblPreferencesRemoteOption.Size = New System.Drawing.Size(132, 20)
        Me.lblPreferencesRemoteOption.TabIndex = 27
        Me.lblPreferencesRemoteOption.Text = "[ud] Remote Option"
        Me.lblPreferencesRemoteOption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPreferencesCountryDial
        '
        Me.lblPreferencesCountryDial.BackColor = System.Drawing.SystemColors.Control
        Me.lblPreferencesCountryDial.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPreferencesCountryDial.Location = New System.Drawing.Point(17, 408)
        Me.lblPreferencesCountryDial.Name = "lblPreferencesCountryDial"
        Me.lblPreferencesCountryDial.Size = New System.Drawing.Size(132, 20)
        Me.lblPreferencesCountryDial.TabIndex = 25
        Me.lblPreferencesCountryDial.Text = "[Co] Country Dial"
        Me.lblPreferencesCountryDial.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPreferencesExitTime
        '
        Me.cboPreferencesExitTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPreferencesExitTime.Location = New System.Drawing.Point(149, 49)
        Me.cboPreferencesExitTime.Name = "cboPreferencesExitTime"
        Me.cboPreferencesExitTime.Size = New System.Drawing.Size(96, 21)
        Me.cboPreferencesExitTime.TabIndex = 5
        '
        'lblPreferencesAnswerCall
        '
        Me.lblPreferencesAnswerCall.BackColor = System.Drawing.SystemColors.Control
        Me.lblPreferencesAnswerCall.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPreferencesAnswerCall.Location = New System.Drawing.Point(17, 240)
        Me.lblPreferencesAnswerCall.Name = "lblPreferencesAnswerCall"
        Me.lblPreferencesAnswerCall.Size = New System.Drawing.Size(132, 20)
        Me.lblPreferencesAnswerCall.TabIndex = 16
        Me.lblPreferencesAnswerCall.Text = "[An] Answer Call"
        Me.lblPreferencesAnswerCall.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPreferencesPreAlarmTime
        '
        Me.cboPreferencesPreAlarmTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPreferencesPreAlarmTime.Location = New System.Drawing.Point(149, 73)
        Me.cboPreferencesPreAlarmTime.Name = "cboPreferencesPreAlarmTime"
        Me.cboPreferencesPreAlarmTime.Size = New System.Drawing.Size(96, 21)
        Me.cboPreferencesPreAlarmTime.TabIndex = 7
        '
        'cboPreferencesRemoteOption
        '
        Me.cboPreferencesRemoteOption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPreferencesRemoteOption.Location = New System.Drawing.Point(149, 433)
        Me.cboPreferencesRemoteOption.Name = "cboPreferencesRemoteOption"
        Me.cboPreferencesRemoteOption.Size = New System.Drawing.Size(368, 21)
        Me.cboPreferencesRemoteOption.TabIndex = 28
        '
        'lblPreferencesExitTime
        '
        Me.lblPreferencesExitTime.BackColor = System.Drawing.SystemColors.Control
        Me.lblPreferencesExitTime.Location = New System.Drawing.Point(17, 48)
        Me.lblPreferencesExitTime.Name = "lblPreferencesExitTime"
        Me.lblPreferencesExitTime.Size = New System.Drawing.Size(132, 20)
        Me.lblPreferencesExitTime.TabIndex = 4
        Me.lblPreferencesExitTime.Text = "[El] Exit Time"
        Me.lblPreferencesExitTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPreferencesPreAlarmTime
        '
        Me.lblPreferencesPreAlarmTime.BackColor = System.Drawing.SystemColors.Control
        Me.lblPreferencesPreAlarmTime.Location = New System.Drawing.Point(17, 72)
        Me.lblPreferencesPreAlarmTime.Name = "lblPreferencesPreAlarmTime"
        Me.lblPreferencesPreAlarmTime.Size = New System.Drawing.Size(132, 20)
        Me.lblPreferencesPreAlarmTime.TabIndex = 6
        Me.lblPreferencesPreAlarmTime.Text = "[PA] Pre Alarm Time"
        Me.lblPreferencesPreAlarmTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPreferencesCountryDial
        '
        Me.cboPreferencesCountryDial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPreferencesCountryDial.Location = New System.Drawing.Point(149, 409)
        Me.cboPreferencesCountryDial.Name = "cboPreferencesCountryDial"
        Me.cboPreferencesCountryDial.Size = New System.Drawing.Size(216, 21)
        Me.cboPreferencesCountryDial.TabIndex = 26
        '
        'lblPreferencesPhoneRings
        '
        Me.lblPreferencesPhoneRings.BackColor = System.Drawing.SystemColors.Control
        Me.lblPreferencesPhoneRings.Location = New System.Drawing.Point(17, 384)
        Me.lblPreferencesPhoneRings.Name = "lblPreferencesPhoneRings"
        Me.lblPreferencesPhoneRings.Size = New System.Drawing.Size(132, 20)
        Me.lblPreferencesPhoneRings.TabIndex = 23
        Me.lblPreferencesPhoneRings.Text = "[rd] Rings Detected"
        Me.lblPreferencesPhoneRings.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPreferencesInactivityTimer
        '
        Me.txtPreferencesInactivityTimer.Location = New System.Drawing.Point(149, 145)
        Me.txtPreferencesInactivityTimer.MaxLength = 3
        Me.txtPreferencesInactivityTimer.Name = "txtPreferencesInactivityTimer"
        Me.txtPreferencesInactivityTimer.Size = New System.Drawing.Size(96, 20)
        Me.txtPreferencesInactivityTimer.TabIndex = 13
        '
        'txtPreferencesSupervision
        '
        Me.txtPreferencesSupervision.AcceptsReturn = True
        Me.txtPreferencesSupervision.Location = New System.Drawing.Point(149, 121)
        Me.txtPreferencesSupervision.MaxLength = 2
        Me.txtPreferencesSupervision.Name = "txtPreferencesSupervision"
        Me.txtPreferencesSupervision.Size = New System.Drawing.Size(96, 20)
        Me.txtPreferencesSupervision.TabIndex = 11
        '
        'lblPreferencesInactivityTimer
        '
        Me.lblPreferencesInactivityTimer.BackColor = System.Drawing.SystemColors.Control
        Me.lblPreferencesInactivityTimer.Location = New System.Drawing.Point(17, 144)
        Me.lblPreferencesInactivityTimer.Name = "lblPreferencesInactivityTimer"
        Me.lblPreferencesInactivityTimer.Size = New System.Drawing.Size(132, 20)
        Me.lblPreferencesInactivityTimer.TabIndex = 12
        Me.lblPreferencesInactivityTimer.Text = "[In] Inactivity Timer"
        Me.lblPreferencesInactivityTimer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpPreferences
        '
        Me.grpPreferences.Controls.Add(Me.lblPreferencesRemoteUpdate)
        Me.grpPreferences.Controls.Add(Me.cboPreferencesRemoteUpdate)
        Me.grpPreferences.Controls.Add(Me.lblPreferencesCallbackInput)
        Me.grpPreferences.Controls.Add(Me.cboPreferencesCallbackInput)
        Me.grpPreferences.Controls.Add(Me.lblPreferencesCallbackDetector)
        Me.grpPreferences.Controls.Add(Me.cboPreferencesCallbackDetector)
        Me.grpPreferences.Controls.Add(Me.lblPreferencesCallbackPendant)
        Me.grpPreferences.Controls.Add(Me.cboPreferencesCallbackPendant)
        Me.grpPreferences.Controls.Add(Me.lblPreferencesCallbackMainUnit)
        Me.grpPreferences.Controls.Add(Me.cboPreferencesCallbackMainUnit)
        Me.grpPreferences.Controls.Add(Me.lblPreferencesQuite)
        Me.grpPreferences.Controls.Add(Me.cboPreferencesQuite)
        Me.grpPreferences.Controls.Add(Me.lblPreferencesInactivityRestore)
        Me.grpPreferences.Controls.Add(Me.cboPreferencesInactivtyRestore)
        Me.grpPreferences.Controls.Add(Me.picEntryDelay)
        Me.grpPreferences.Controls.Add(Me.picExitDelay)
        Me.grpPreferences.Controls.Add(Me.lblPreferencesInactivityUnits)
        Me.grpPreferences.Controls.Add(Me.lblHours2)
        Me.grpPreferences.Controls.Add(Me.PictureBox4)
        Me.grpPreferences.Controls.Add(Me.PictureBox3)
        Me.grpPreferences.Controls.Add(Me.PictureBox2)
        Me.grpPreferences.Controls.Add(Me.cboPreferencesPABXTones)
        Me.grpPreferences.Controls.Add(Me.lblPreferencesPABXTones)
        Me.grpPreferences.Controls.Add(Me.cboPreferencesLockout)
        Me.grpPreferences.Controls.Add(Me.lblPreferencesLockout)
        Me.grpPreferences.Controls.Add(Me.cboPreferencesUnitButtonsChannel)
        Me.grpPreferences.Controls.Add(Me.lblPreferencesUnitButtonsChannel)
        Me.grpPreferences.Controls.Add(Me.lblPreferencesReport)
        Me.grpPreferences.Controls.Add(Me.cboPreferencesReport)
        Me.grpPreferences.Controls.Add(Me.cboPreferencesUnitButtonsFunction)
        Me.grpPreferences.Controls.Add(Me.lblPreferencesUnitButtonsFunction)
        Me.grpPreferences.Controls.Add(Me.lblPreferencesSupervision)
        Me.grpPreferences.Controls.Add(Me.lblPreferencesAnswerCall)
        Me.grpPreferences.Controls.Add(Me.cboPreferencesPhoneRings)
        Me.grpPreferences.Controls.Add(Me.lblPreferencesRemoteOption)
        Me.grpPreferences.Controls.Add(Me.lblPreferencesCountryDial)
        Me.grpPreferences.Controls.Add(Me.cboPreferencesExitTime)
        Me.grpPreferences.Controls.Add(Me.cboPreferencesPreAlarmTime)
        Me.grpPreferences.Controls.Add(Me.cboPreferencesRemoteOption)
        Me.grpPreferences.Controls.Add(Me.cboPreferencesCountryDial)
        Me.grpPreferences.Controls.Add(Me.lblPreferencesPhoneRings)
        Me.grpPreferences.Controls.Add(Me.cboPreferencesAnswerCall)
        Me.grpPreferences.Controls.Add(Me.lblPreferencesExitTime)
        Me.grpPreferences.Controls.Add(Me.lblPreferencesPreAlarmTime)
        Me.grpPreferences.Controls.Add(Me.txtPreferencesInactivityTimer)
        Me.grpPreferences.Controls.Add(Me.txtPreferencesSupervision)
        Me.grpPreferences.Controls.Add(Me.lblPreferencesInactivityTimer)
        Me.grpPreferences.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.grpPreferences.Location = New System.Drawing.Point(16, 16)
        Me.grpPreferences.Name = "grpPreferences"
        Me.grpPreferences.Size = New System.Drawing.Size(750, 560)
        Me.grpPreferences.TabIndex = 0
        Me.grpPreferences.TabStop = False
        Me.grpPreferences.Text = "[_P] Preferences"
        '
        'lblPreferencesRemoteUpdate
        '
        Me.lblPreferencesRemoteUpdate.BackColor = System.Drawing.SystemColors.Control
        Me.lblPreferencesRemoteUpdate.Location = New System.Drawing.Point(17, 461)
        Me.lblPreferencesRemoteUpdate.Name = "lblPreferencesRemoteUpdate"
        Me.lblPreferencesRemoteUpdate.Size = New System.Drawing.Size(132, 20)
        Me.lblPreferencesRemoteUpdate.TabIndex = 51
        Me.lblPreferencesRemoteUpdate.Text = "[uF] Remote Update"
        Me.lblPreferencesRemoteUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPreferencesRemoteUpdate
        '
        Me.cboPreferencesRemoteUpdate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPreferencesRemoteUpdate.Location = New System.Drawing.Point(149, 460)
        Me.cboPreferencesRemoteUpdate.Name = "cboPreferencesRemoteUpdate"
        Me.cboPreferencesRemoteUpdate.Size = New System.Drawing.Size(368, 21)
        Me.cboPreferencesRemoteUpdate.TabIndex = 50
        '
        'lblPreferencesCallbackInput
        '
        Me.lblPreferencesCallbackInput.BackColor = System.Drawing.SystemColors.Control
        Me.lblPreferencesCallbackInput.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPreferencesCallbackInput.Location = New System.Drawing.Point(17, 336)
        Me.lblPreferencesCallbackInput.Name = "lblPreferencesCallbackInput"
        Me.lblPreferencesCallbackInput.Size = New System.Drawing.Size(132, 20)
        Me.lblPreferencesCallbackInput.TabIndex = 48
        Me.lblPreferencesCallbackInput.Text = "[ci] Callback Input"
        Me.lblPreferencesCallbackInput.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPreferencesCallbackInput
        '
        Me.cboPreferencesCallbackInput.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPreferencesCallbackInput.Location = New System.Drawing.Point(149, 337)
        Me.cboPreferencesCallbackInput.Name = "cboPreferencesCallbackInput"
        Me.cboPreferencesCallbackInput.Size = New System.Drawing.Size(96, 21)
        Me.cboPreferencesCallbackInput.TabIndex = 49
        '
        'lblPreferencesCallbackDetector
        '
        Me.lblPreferencesCallbackDetector.BackColor = System.Drawing.SystemColors.Control
        Me.lblPreferencesCallbackDetector.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPreferencesCallbackDetector.Location = New System.Drawing.Point(17, 312)
        Me.lblPreferencesCallbackDetector.Name = "lblPreferencesCallbackDetector"
        Me.lblPreferencesCallbackDetector.Size = New System.Drawing.Size(132, 20)
        Me.lblPreferencesCallbackDetector.TabIndex = 46
        Me.lblPreferencesCallbackDetector.Text = "[cd] Callback Detector"
        Me.lblPreferencesCallbackDetector.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPreferencesCallbackDetector
        '
        Me.cboPreferencesCallbackDetector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPreferencesCallbackDetector.Location = New System.Drawing.Point(149, 313)
        Me.cboPreferencesCallbackDetector.Name = "cboPreferencesCallbackDetector"
        Me.cboPreferencesCallbackDetector.Size = New System.Drawing.Size(96, 21)
        Me.cboPreferencesCallbackDetector.TabIndex = 47
        '
        'lblPreferencesCallbackPendant
        '
        Me.lblPreferencesCallbackPendant.BackColor = System.Drawing.SystemColors.Control
        Me.lblPreferencesCallbackPendant.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPreferencesCallbackPendant.Location = New System.Drawing.Point(17, 288)
        Me.lblPreferencesCallbackPendant.Name = "lblPreferencesCallbackPendant"
        Me.lblPreferencesCallbackPendant.Size = New System.Drawing.Size(132, 20)
        Me.lblPreferencesCallbackPendant.TabIndex = 44
        Me.lblPreferencesCallbackPendant.Text = "[cP] Callback Pendant"
        Me.lblPreferencesCallbackPendant.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPreferencesCallbackPendant
        '
        Me.cboPreferencesCallbackPendant.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPreferencesCallbackPendant.Location = New System.Drawing.Point(149, 289)
        Me.cboPreferencesCallbackPendant.Name = "cboPreferencesCallbackPendant"
        Me.cboPreferencesCallbackPendant.Size = New System.Drawing.Size(96, 21)
        Me.cboPreferencesCallbackPendant.TabIndex = 45
        '
        'lblPreferencesCallbackMainUnit
        '
        Me.lblPreferencesCallbackMainUnit.BackColor = System.Drawing.SystemColors.Control
        Me.lblPreferencesCallbackMainUnit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPreferencesCallbackMainUnit.Location = New System.Drawing.Point(17, 264)
        Me.lblPreferencesCallbackMainUnit.Name = "lblPreferencesCallbackMainUnit"
        Me.lblPreferencesCallbackMainUnit.Size = New System.Drawing.Size(132, 20)
        Me.lblPreferencesCallbackMainUnit.TabIndex = 42
        Me.lblPreferencesCallbackMainUnit.Text = "[cu] Callback Main Unit"
        Me.lblPreferencesCallbackMainUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPreferencesCallbackMainUnit
        '
        Me.cboPreferencesCallbackMainUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPreferencesCallbackMainUnit.Location = New System.Drawing.Point(149, 265)
        Me.cboPreferencesCallbackMainUnit.Name = "cboPreferencesCallbackMainUnit"
        Me.cboPreferencesCallbackMainUnit.Size = New System.Drawing.Size(96, 21)
        Me.cboPreferencesCallbackMainUnit.TabIndex = 43
        '
        'lblPreferencesQuite
        '
        Me.lblPreferencesQuite.BackColor = System.Drawing.SystemColors.Control
        Me.lblPreferencesQuite.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPreferencesQuite.Location = New System.Drawing.Point(17, 192)
        Me.lblPreferencesQuite.Name = "lblPreferencesQuite"
        Me.lblPreferencesQuite.Size = New System.Drawing.Size(132, 20)
        Me.lblPreferencesQuite.TabIndex = 40
        Me.lblPreferencesQuite.Text = "[SH] Quiet"
        Me.lblPreferencesQuite.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPreferencesQuite
        '
        Me.cboPreferencesQuite.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPreferencesQuite.Location = New System.Drawing.Point(149, 193)
        Me.cboPreferencesQuite.Name = "cboPreferencesQuite"
        Me.cboPreferencesQuite.Size = New System.Drawing.Size(96, 21)
        Me.cboPreferencesQuite.TabIndex = 41
        '
        'lblPreferencesInactivityRestore
        '
        Me.lblPreferencesInactivityRestore.BackColor = System.Drawing.SystemColors.Control
        Me.lblPreferencesInactivityRestore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPreferencesInactivityRestore.Location = New System.Drawing.Point(17, 168)
        Me.lblPreferencesInactivityRestore.Name = "lblPreferencesInactivityRestore"
        Me.lblPreferencesInactivityRestore.Size = New System.Drawing.Size(132, 20)
        Me.lblPreferencesInactivityRestore.TabIndex = 38
        Me.lblPreferencesInactivityRestore.Text = "[Ir] Inactivity Restore"
        Me.lblPreferencesInactivityRestore.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPreferencesInactivtyRestore
        '
        Me.cboPreferencesInactivtyRestore.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPreferencesInactivtyRestore.Location = New System.Drawing.Point(149, 169)
        Me.cboPreferencesInactivtyRestore.Name = "cboPreferencesInactivtyRestore"
        Me.cboPreferencesInactivtyRestore.Size = New System.Drawing.Size(96, 21)
        Me.cboPreferencesInactivtyRestore.TabIndex = 39
        '
        'picEntryDelay
        '
        Me.picEntryDelay.Image = CType(resources.GetObject("picEntryDelay.Image"), System.Drawing.Image)
        Me.picEntryDelay.Location = New System.Drawing.Point(253, 76)
        Me.picEntryDelay.Name = "picEntryDelay"
        Me.picEntryDelay.Size = New System.Drawing.Size(16, 16)
        Me.picEntryDelay.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picEntryDelay.TabIndex = 37
        Me.picEntryDelay.TabStop = False
        '
        'picExitDelay
        '
        Me.picExitDelay.Image = CType(resources.GetObject("picExitDelay.Image"), System.Drawing.Image)
        Me.picExitDelay.Location = New System.Drawing.Point(253, 52)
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
        Me.lblPreferencesInactivityUnits.Location = New System.Drawing.Point(249, 148)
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
        Me.lblHours2.Location = New System.Drawing.Point(249, 124)
        Me.lblHours2.Name = "lblHours2"
        Me.lblHours2.Size = New System.Drawing.Size(33, 13)
        Me.lblHours2.TabIndex = 22
        Me.lblHours2.Text = "hours"
        Me.lblHours2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox4
        '
        Me.PictureBox4.Location = New System.Drawing.Point(523, 20)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(212, 100)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 34
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(253, 388)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 33
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(371, 412)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 32
        Me.PictureBox2.TabStop = False
        '
        'cboPreferencesPABXTones
        '
        Me.cboPreferencesPABXTones.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPreferencesPABXTones.Location = New System.Drawing.Point(149, 361)
        Me.cboPreferencesPABXTones.Name = "cboPreferencesPABXTones"
        Me.cboPreferencesPABXTones.Size = New System.Drawing.Size(96, 21)
        Me.cboPreferencesPABXTones.TabIndex = 22
        '
        'lblPreferencesPABXTones
        '
        Me.lblPreferencesPABXTones.BackColor = System.Drawing.SystemColors.Control
        Me.lblPreferencesPABXTones.Location = New System.Drawing.Point(17, 360)
        Me.lblPreferencesPABXTones.Name = "lblPreferencesPABXTones"
        Me.lblPreferencesPABXTones.Size = New System.Drawing.Size(132, 20)
        Me.lblPreferencesPABXTones.TabIndex = 21
        Me.lblPreferencesPABXTones.Text = "[Pb] PABX Tones"
        Me.lblPreferencesPABXTones.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPreferencesLockout
        '
        Me.cboPreferencesLockout.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPreferencesLockout.Location = New System.Drawing.Point(149, 97)
        Me.cboPreferencesLockout.Name = "cboPreferencesLockout"
        Me.cboPreferencesLockout.Size = New System.Drawing.Size(96, 21)
        Me.cboPreferencesLockout.TabIndex = 9
        '
        'lblPreferencesLockout
        '
        Me.lblPreferencesLockout.BackColor = System.Drawing.SystemColors.Control
        Me.lblPreferencesLockout.Location = New System.Drawing.Point(17, 96)
        Me.lblPreferencesLockout.Name = "lblPreferencesLockout"
        Me.lblPreferencesLockout.Size = New System.Drawing.Size(132, 20)
        Me.lblPreferencesLockout.TabIndex = 8
        Me.lblPreferencesLockout.Text = "[Lc] Lockout"
        Me.lblPreferencesLockout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPreferencesUnitButtonsChannel
        '
        Me.cboPreferencesUnitButtonsChannel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPreferencesUnitButtonsChannel.Location = New System.Drawing.Point(397, 26)
        Me.cboPreferencesUnitButtonsChannel.Name = "cboPreferencesUnitButtonsChannel"
        Me.cboPreferencesUnitButtonsChannel.Size = New System.Drawing.Size(48, 21)
        Me.cboPreferencesUnitButtonsChannel.TabIndex = 3
        '
        'lblPreferencesUnitButtonsChannel
        '
        Me.lblPreferencesUnitButtonsChannel.BackColor = System.Drawing.SystemColors.Control
        Me.lblPreferencesUnitButtonsChannel.Location = New System.Drawing.Point(281, 24)
        Me.lblPreferencesUnitButtonsChannel.Name = "lblPreferencesUnitButtonsChannel"
        Me.lblPreferencesUnitButtonsChannel.Size = New System.Drawing.Size(112, 20)
        Me.lblPreferencesUnitButtonsChannel.TabIndex = 2
        Me.lblPreferencesUnitButtonsChannel.Text = "[uC] Unit Buttons Channel"
        Me.lblPreferencesUnitButtonsChannel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPreferencesReport
        '
        Me.lblPreferencesReport.BackColor = System.Drawing.SystemColors.Control
        Me.lblPreferencesReport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPreferencesReport.Location = New System.Drawing.Point(17, 216)
        Me.lblPreferencesReport.Name = "lblPreferencesReport"
        Me.lblPreferencesReport.Size = New System.Drawing.Size(132, 20)
        Me.lblPreferencesReport.TabIndex = 14
        Me.lblPreferencesReport.Text = "[Ph] Phone Priority"
        Me.lblPreferencesReport.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboPreferencesReport
        '
        Me.cboPreferencesReport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPreferencesReport.Location = New System.Drawing.Point(149, 217)
        Me.cboPreferencesReport.Name = "cboPreferencesReport"
        Me.cboPreferencesReport.Size = New System.Drawing.Size(296, 21)
        Me.cboPreferencesReport.TabIndex = 15
        '
        'cboPreferencesUnitButtonsFunction
        '
        Me.cboPreferencesUnitButtonsFunction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPreferencesUnitButtonsFunction.Location = New System.Drawing.Point(149, 25)
        Me.cboPreferencesUnitButtonsFunction.MaxDropDownItems = 12
        Me.cboPreferencesUnitButtonsFunction.Name = "cboPreferencesUnitButtonsFunction"
        Me.cboPreferencesUnitButtonsFunction.Size = New System.Drawing.Size(96, 21)
        Me.cboPreferencesUnitButtonsFunction.TabIndex = 1
        '
        'lblPreferencesUnitButtonsFunction
        '
        Me.lblPreferencesUnitButtonsFunction.BackColor = System.Drawing.SystemColors.Control
        Me.lblPreferencesUnitButtonsFunction.Location = New System.Drawing.Point(17, 24)
        Me.lblPreferencesUnitButtonsFunction.Name = "lblPreferencesUnitButtonsFunction"
        Me.lblPreferencesUnitButtonsFunction.Size = New System.Drawing.Size(132, 20)
        Me.lblPreferencesUnitButtonsFunction.TabIndex = 0
        Me.lblPreferencesUnitButtonsFunction.Text = "[un] Unit Buttons"
        Me.lblPreferencesUnitButtonsFunction.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pageMediMinder4GPreferences
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.grpPreferences)
        Me.Name = "pageMediMinder4GPreferences"
        Me.Size = New System.Drawing.Size(800, 600)
        Me.grpPreferences.ResumeLayout(False)
        Me.grpPreferences.PerformLayout()
        CType(Me.picEntryDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picExitDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

	End Sub
	Friend WithEvents cboPreferencesPhoneRings As System.Windows.Forms.ComboBox
	Friend WithEvents cboPreferencesAnswerCall As System.Windows.Forms.ComboBox
	Friend WithEvents lblPreferencesSupervision As System.Windows.Forms.Label
	Friend WithEvents lblPreferencesRemoteOption As System.Windows.Forms.Label
	Friend WithEvents lblPreferencesCountryDial As System.Windows.Forms.Label
	Friend WithEvents cboPreferencesExitTime As System.Windows.Forms.ComboBox
	Friend WithEvents lblPreferencesAnswerCall As System.Windows.Forms.Label
	Friend WithEvents cboPreferencesPreAlarmTime As System.Windows.Forms.ComboBox
	Friend WithEvents cboPreferencesRemoteOption As System.Windows.Forms.ComboBox
	Friend WithEvents lblPreferencesExitTime As System.Windows.Forms.Label
	Friend WithEvents lblPreferencesPreAlarmTime As System.Windows.Forms.Label
	Friend WithEvents cboPreferencesCountryDial As System.Windows.Forms.ComboBox
	Friend WithEvents lblPreferencesPhoneRings As System.Windows.Forms.Label
	Friend WithEvents txtPreferencesInactivityTimer As System.Windows.Forms.TextBox
	Friend WithEvents txtPreferencesSupervision As System.Windows.Forms.TextBox
	Friend WithEvents lblPreferencesInactivityTimer As System.Windows.Forms.Label
	Friend WithEvents grpPreferences As System.Windows.Forms.GroupBox
	Friend WithEvents cboPreferencesUnitButtonsFunction As System.Windows.Forms.ComboBox
	Friend WithEvents lblPreferencesUnitButtonsFunction As System.Windows.Forms.Label
	Friend WithEvents lblPreferencesReport As System.Windows.Forms.Label
	Friend WithEvents cboPreferencesReport As System.Windows.Forms.ComboBox
	Friend WithEvents cboPreferencesUnitButtonsChannel As System.Windows.Forms.ComboBox
	Friend WithEvents lblPreferencesUnitButtonsChannel As System.Windows.Forms.Label
	Friend WithEvents cboPreferencesPABXTones As System.Windows.Forms.ComboBox
	Friend WithEvents cboPreferencesLockout As System.Windows.Forms.ComboBox
	Friend WithEvents lblPreferencesLockout As System.Windows.Forms.Label
	Friend WithEvents lblPreferencesPABXTones As System.Windows.Forms.Label
	Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
	Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
	Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
	Friend WithEvents lblHours2 As System.Windows.Forms.Label
	Friend WithEvents lblPreferencesInactivityUnits As System.Windows.Forms.Label
	Friend WithEvents picExitDelay As System.Windows.Forms.PictureBox
	Friend WithEvents picEntryDelay As System.Windows.Forms.PictureBox
	Friend WithEvents lblPreferencesQuite As System.Windows.Forms.Label
	Friend WithEvents cboPreferencesQuite As System.Windows.Forms.ComboBox
	Friend WithEvents lblPreferencesInactivityRestore As System.Windows.Forms.Label
	Friend WithEvents cboPreferencesInactivtyRestore As System.Windows.Forms.ComboBox
    Friend WithEvents lblPreferencesCallbackInput As Label
    Friend WithEvents cboPreferencesCallbackInput As ComboBox
    Friend WithEvents lblPreferencesCallbackDetector As Label
    Friend WithEvents cboPreferencesCallbackDetector As ComboBox
    Friend WithEvents lblPreferencesCallbackPendant As Label
    Friend WithEvents cboPreferencesCallbackPendant As ComboBox
    Friend WithEvents lblPreferencesCallbackMainUnit As Label
    Friend WithEvents cboPreferencesCallbackMainUnit As ComboBox
    Friend WithEvents lblPreferencesRemoteUpdate As Label
    Friend WithEvents cboPreferencesRemoteUpdate As ComboBox
End Class
