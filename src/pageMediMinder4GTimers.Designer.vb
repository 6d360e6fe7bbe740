<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pageMediMinder4GTimers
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
        Me.grpTimers = New System.Windows.Forms.GroupBox()
        Me.grpSunriseSunsetHour = New System.Windows.Forms.GroupBox()
        Me.cboTimersSunriseHour = New System.Windows.Forms.ComboBox()
        Me.cboTimersSunsetHour = New System.Windows.Forms.ComboBox()
        Me.lblTimersSunriseHour = New System.Windows.Forms.Label()
        Me.lblTimersSunsetHour = New System.Windows.Forms.Label()
        Me.cboTimersNetworkClock = New System.Windows.Forms.ComboBox()
        Me.lblTimersNetworkClock = New System.Windows.Forms.Label()
        Me.cboTimersSystemCallAwayMode = New System.Windows.Forms.ComboBox()
        Me.lblTimersSystemCallAwayMode = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboTimersOverdue1Weeks = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboTimersTestCall1Weeks = New System.Windows.Forms.ComboBox()
        Me.cboTimersSystemCall4Weeks = New System.Windows.Forms.ComboBox()
        Me.cboTimersSystemCall3Weeks = New System.Windows.Forms.ComboBox()
        Me.cboTimersSystemCall2Weeks = New System.Windows.Forms.ComboBox()
        Me.lblWeeks = New System.Windows.Forms.Label()
        Me.cboTimersSystemCall1Weeks = New System.Windows.Forms.ComboBox()
        Me.lblSeconds = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblTimersSystemCallInterval = New System.Windows.Forms.Label()
        Me.lblTimersSystemCallRepeat = New System.Windows.Forms.Label()
        Me.txtTimersSystemCallInterval = New System.Windows.Forms.TextBox()
        Me.txtTimersSystemCallRepeat = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblTimersOverdueTime1 = New System.Windows.Forms.Label()
        Me.lblTimersTestCallTime1 = New System.Windows.Forms.Label()
        Me.lblTimersSystemCallTime2 = New System.Windows.Forms.Label()
        Me.lblTimersSystemCallTime3 = New System.Windows.Forms.Label()
        Me.lblTimersSystemCallTime4 = New System.Windows.Forms.Label()
        Me.lblTimersSystemCallTime1 = New System.Windows.Forms.Label()
        Me.cboTimersOverdue1Minute = New System.Windows.Forms.ComboBox()
        Me.cboTimersOverdue1Hour = New System.Windows.Forms.ComboBox()
        Me.cboTimersOverdue1Day = New System.Windows.Forms.ComboBox()
        Me.cboTimersTestCall1Minute = New System.Windows.Forms.ComboBox()
        Me.cboTimersTestCall1Hour = New System.Windows.Forms.ComboBox()
        Me.cboTimersTestCall1Day = New System.Windows.Forms.ComboBox()
        Me.cboTimersSystemCall4Minute = New System.Windows.Forms.ComboBox()
        Me.cboTimersSystemCall4Hour = New System.Windows.Forms.ComboBox()
        Me.cboTimersSystemCall4Day = New System.Windows.Forms.ComboBox()
        Me.cboTimersSystemCall3Minute = New System.Windows.Forms.ComboBox()
        Me.cboTimersSystemCall3Hour = New System.Windows.Forms.ComboBox()
        Me.cboTimersSystemCall3Day = New System.Windows.Forms.ComboBox()
        Me.cboTimersSystemCall2Minute = New System.Windows.Forms.ComboBox()
        Me.cboTimersSystemCall2Hour = New System.Windows.Forms.ComboBox()
        Me.cboTimersSystemCall2Day = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboTimersSystemCall1Minute = New System.Windows.Forms.ComboBox()
        Me.cboTimersSystemCall1Hour = New System.Windows.Forms.ComboBox()
        Me.cboTimersSystemCall1Day = New System.Windows.Forms.ComboBox()
        Me.lblOverdue = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grpTimers.SuspendLayout()
        Me.grpSunriseSunsetHour.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpTimers
        '
        Me.grpTimers.Controls.Add(Me.grpSunriseSunsetHour)
        Me.grpTimers.Controls.Add(Me.cboTimersNetworkClock)
        Me.grpTimers.Controls.Add(Me.lblTimersNetworkClock)
        Me.grpTimers.Controls.Add(Me.cboTimersSystemCallAwayMode)
        Me.grpTimers.Controls.Add(Me.lblTimersSystemCallAwayMode)
        Me.grpTimers.Controls.Add(Me.Label8)
        Me.grpTimers.Controls.Add(Me.cboTimersOverdue1Weeks)
        Me.grpTimers.Controls.Add(Me.Label7)
        Me.grpTimers.Controls.Add(Me.cboTimersTestCall1Weeks)
        Me.grpTimers.Controls.Add(Me.cboTimersSystemCall4Weeks)
        Me.grpTimers.Controls.Add(Me.cboTimersSystemCall3Weeks)
        Me.grpTimers.Controls.Add(Me.cboTimersSystemCall2Weeks)
        Me.grpTimers.Controls.Add(Me.lblWeeks)
        Me.grpTimers.Controls.Add(Me.cboTimersSystemCall1Weeks)
        Me.grpTimers.Controls.Add(Me.lblSeconds)
        Me.grpTimers.Controls.Add(Me.PictureBox1)
        Me.grpTimers.Controls.Add(Me.lblTimersSystemCallInterval)
        Me.grpTimers.Controls.Add(Me.lblTimersSystemCallRepeat)
        Me.grpTimers.Controls.Add(Me.txtTimersSystemCallInterval)
        Me.grpTimers.Controls.Add(Me.txtTimersSystemCallRepeat)
        Me.grpTimers.Controls.Add(Me.Label22)
        Me.grpTimers.Controls.Add(Me.Label23)
        Me.grpTimers.Controls.Add(Me.Label24)
        Me.grpTimers.Controls.Add(Me.Label19)
        Me.grpTimers.Controls.Add(Me.Label20)
        Me.grpTimers.Controls.Add(Me.Label21)
        Me.grpTimers.Controls.Add(Me.lblTimersOverdueTime1)
        Me.grpTimers.Controls.Add(Me.lblTimersTestCallTime1)
        Me.grpTimers.Controls.Add(Me.lblTimersSystemCallTime2)
        Me.grpTimers.Controls.Add(Me.lblTimersSystemCallTime3)
        Me.grpTimers.Controls.Add(Me.lblTimersSystemCallTime4)
        Me.grpTimers.Controls.Add(Me.lblTimersSystemCallTime1)
        Me.grpTimers.Controls.Add(Me.cboTimersOverdue1Minute)
        Me.grpTimers.Controls.Add(Me.cboTimersOverdue1Hour)
        Me.grpTimers.Controls.Add(Me.cboTimersOverdue1Day)
        Me.grpTimers.Controls.Add(Me.cboTimersTestCall1Minute)
        Me.grpTimers.Controls.Add(Me.cboTimersTestCall1Hour)
        Me.grpTimers.Controls.Add(Me.cboTimersTestCall1Day)
        Me.grpTimers.Controls.Add(Me.cboTimersSystemCall4Minute)
        Me.grpTimers.Controls.Add(Me.cboTimersSystemCall4Hour)
        Me.grpTimers.Controls.Add(Me.cboTimersSystemCall4Day)
        Me.grpTimers.Controls.Add(Me.cboTimersSystemCall3Minute)
        Me.grpTimers.Controls.Add(Me.cboTimersSystemCall3Hour)
        Me.grpTimers.Controls.Add(Me.cboTimersSystemCall3Day)
        Me.grpTimers.Controls.Add(Me.cboTimersSystemCall2Minute)
        Me.grpTimers.Controls.Add(Me.cboTimersSystemCall2Hour)
        Me.grpTimers.Controls.Add(Me.cboTimersSystemCall2Day)
        Me.grpTimers.Controls.Add(Me.Label6)
        Me.grpTimers.Controls.Add(Me.Label2)
        Me.grpTimers.Controls.Add(Me.Label1)
        Me.grpTimers.Controls.Add(Me.cboTimersSystemCall1Minute)
        Me.grpTimers.Controls.Add(Me.cboTimersSystemCall1Hour)
        Me.grpTimers.Controls.Add(Me.cboTimersSystemCall1Day)
        Me.grpTimers.Controls.Add(Me.lblOverdue)
        Me.grpTimers.Controls.Add(Me.Label4)
        Me.grpTimers.Controls.Add(Me.Label3)
        Me.grpTimers.Location = New System.Drawing.Point(16, 16)
        Me.grpTimers.Name = "grpTimers"
        Me.grpTimers.Size = New System.Drawing.Size(750, 560)
        Me.grpTimers.TabIndex = 0
        Me.grpTimers.TabStop = False
        Me.grpTimers.Text = "[_t] Timers"
        '
        'grpSunriseSunsetHour
        '
        Me.grpSunriseSunsetHour.Controls.Add(Me.cboTimersSunriseHour)
        Me.grpSunriseSunsetHour.Controls.Add(Me.cboTimersSunsetHour)
        Me.grpSunriseSunsetHour.Controls.Add(Me.lblTimersSunriseHour)
        Me.grpSunriseSunsetHour.Controls.Add(Me.lblTimersSunsetHour)
        Me.grpSunriseSunsetHour.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.grpSunriseSunsetHour.Location = New System.Drawing.Point(20, 442)
        Me.grpSunriseSunsetHour.Name = "grpSunriseSunsetHour"
        Me.grpSunriseSunsetHour.Size = New System.Drawing.Size(246, 79)
        Me.grpSunriseSunsetHour.TabIndex = 77
        Me.grpSunriseSunsetHour.TabStop = False
        Me.grpSunriseSunsetHour.Text = "Auto Night Dimming"
        '
        'cboTimersSunriseHour
        '
        Me.cboTimersSunriseHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSunriseHour.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cboTimersSunriseHour.FormattingEnabled = True
        Me.cboTimersSunriseHour.Location = New System.Drawing.Point(132, 51)
        Me.cboTimersSunriseHour.Name = "cboTimersSunriseHour"
        Me.cboTimersSunriseHour.Size = New System.Drawing.Size(108, 21)
        Me.cboTimersSunriseHour.TabIndex = 78
        '
        'cboTimersSunsetHour
        '
        Me.cboTimersSunsetHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSunsetHour.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cboTimersSunsetHour.FormattingEnabled = True
        Me.cboTimersSunsetHour.Location = New System.Drawing.Point(132, 24)
        Me.cboTimersSunsetHour.Name = "cboTimersSunsetHour"
        Me.cboTimersSunsetHour.Size = New System.Drawing.Size(108, 21)
        Me.cboTimersSunsetHour.TabIndex = 77
        '
        'lblTimersSunriseHour
        '
        Me.lblTimersSunriseHour.AutoSize = True
        Me.lblTimersSunriseHour.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblTimersSunriseHour.Location = New System.Drawing.Point(6, 54)
        Me.lblTimersSunriseHour.Name = "lblTimersSunriseHour"
        Me.lblTimersSunriseHour.Size = New System.Drawing.Size(120, 13)
        Me.lblTimersSunriseHour.TabIndex = 74
        Me.lblTimersSunriseHour.Text = "[AP] Sunrise Hour (stop)"
        '
        'lblTimersSunsetHour
        '
        Me.lblTimersSunsetHour.AutoSize = True
        Me.lblTimersSunsetHour.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblTimersSunsetHour.Location = New System.Drawing.Point(8, 27)
        Me.lblTimersSunsetHour.Name = "lblTimersSunsetHour"
        Me.lblTimersSunsetHour.Size = New System.Drawing.Size(114, 13)
        Me.lblTimersSunsetHour.TabIndex = 76
        Me.lblTimersSunsetHour.Text = "[At] Sunset Hour (start)"
        '
        'cboTimersNetworkClock
        '
        Me.cboTimersNetworkClock.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersNetworkClock.Location = New System.Drawing.Point(128, 397)
        Me.cboTimersNetworkClock.MaxDropDownItems = 10
        Me.cboTimersNetworkClock.Name = "cboTimersNetworkClock"
        Me.cboTimersNetworkClock.Size = New System.Drawing.Size(240, 21)
        Me.cboTimersNetworkClock.TabIndex = 72
        '
        'lblTimersNetworkClock
        '
        Me.lblTimersNetworkClock.AutoSize = True
        Me.lblTimersNetworkClock.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblTimersNetworkClock.Location = New System.Drawing.Point(12, 400)
        Me.lblTimersNetworkClock.Name = "lblTimersNetworkClock"
        Me.lblTimersNetworkClock.Size = New System.Drawing.Size(119, 13)
        Me.lblTimersNetworkClock.TabIndex = 71
        Me.lblTimersNetworkClock.Text = "[NC] Network Clock"
        '
        'cboTimersSystemCallAwayMode
        '
        Me.cboTimersSystemCallAwayMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCallAwayMode.Location = New System.Drawing.Point(128, 208)
        Me.cboTimersSystemCallAwayMode.MaxDropDownItems = 22
        Me.cboTimersSystemCallAwayMode.Name = "cboTimersSystemCallAwayMode"
        Me.cboTimersSystemCallAwayMode.Size = New System.Drawing.Size(86, 21)
        Me.cboTimersSystemCallAwayMode.TabIndex = 31
        '
        'lblTimersSystemCallAwayMode
        '
        Me.lblTimersSystemCallAwayMode.AutoSize = True
        Me.lblTimersSystemCallAwayMode.Location = New System.Drawing.Point(4, 211)
        Me.lblTimersSystemCallAwayMode.Name = "lblTimersSystemCallAwayMode"
        Me.lblTimersSystemCallAwayMode.Size = New System.Drawing.Size(123, 13)
        Me.lblTimersSystemCallAwayMode.TabIndex = 30
        Me.lblTimersSystemCallAwayMode.Text = "[SA] System Away Mode"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(222, 310)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 13)
        Me.Label8.TabIndex = 59
        Me.Label8.Text = "Weeks"
        '
        'cboTimersOverdue1Weeks
        '
        Me.cboTimersOverdue1Weeks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersOverdue1Weeks.Location = New System.Drawing.Point(222, 328)
        Me.cboTimersOverdue1Weeks.MaxDropDownItems = 10
        Me.cboTimersOverdue1Weeks.Name = "cboTimersOverdue1Weeks"
        Me.cboTimersOverdue1Weeks.Size = New System.Drawing.Size(112, 21)
        Me.cboTimersOverdue1Weeks.TabIndex = 64
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(222, 250)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 13)
        Me.Label7.TabIndex = 34
        Me.Label7.Text = "Weeks"
        '
        'cboTimersTestCall1Weeks
        '
        Me.cboTimersTestCall1Weeks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersTestCall1Weeks.Location = New System.Drawing.Point(222, 268)
        Me.cboTimersTestCall1Weeks.MaxDropDownItems = 10
        Me.cboTimersTestCall1Weeks.Name = "cboTimersTestCall1Weeks"
        Me.cboTimersTestCall1Weeks.Size = New System.Drawing.Size(112, 21)
        Me.cboTimersTestCall1Weeks.TabIndex = 39
        '
        'cboTimersSystemCall4Weeks
        '
        Me.cboTimersSystemCall4Weeks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCall4Weeks.Location = New System.Drawing.Point(222, 128)
        Me.cboTimersSystemCall4Weeks.MaxDropDownItems = 10
        Me.cboTimersSystemCall4Weeks.Name = "cboTimersSystemCall4Weeks"
        Me.cboTimersSystemCall4Weeks.Size = New System.Drawing.Size(112, 21)
        Me.cboTimersSystemCall4Weeks.TabIndex = 22
        '
        'cboTimersSystemCall3Weeks
        '
        Me.cboTimersSystemCall3Weeks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCall3Weeks.Location = New System.Drawing.Point(222, 104)
        Me.cboTimersSystemCall3Weeks.MaxDropDownItems = 10
        Me.cboTimersSystemCall3Weeks.Name = "cboTimersSystemCall3Weeks"
        Me.cboTimersSystemCall3Weeks.Size = New System.Drawing.Size(112, 21)
        Me.cboTimersSystemCall3Weeks.TabIndex = 17
        '
        'cboTimersSystemCall2Weeks
        '
        Me.cboTimersSystemCall2Weeks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCall2Weeks.Location = New System.Drawing.Point(222, 80)
        Me.cboTimersSystemCall2Weeks.MaxDropDownItems = 10
        Me.cboTimersSystemCall2Weeks.Name = "cboTimersSystemCall2Weeks"
        Me.cboTimersSystemCall2Weeks.Size = New System.Drawing.Size(112, 21)
        Me.cboTimersSystemCall2Weeks.TabIndex = 12
        '
        'lblWeeks
        '
        Me.lblWeeks.AutoSize = True
        Me.lblWeeks.Location = New System.Drawing.Point(222, 38)
        Me.lblWeeks.Name = "lblWeeks"
        Me.lblWeeks.Size = New System.Drawing.Size(41, 13)
        Me.lblWeeks.TabIndex = 2
        Me.lblWeeks.Text = "Weeks"
        '
        'cboTimersSystemCall1Weeks
        '
        Me.cboTimersSystemCall1Weeks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCall1Weeks.Location = New System.Drawing.Point(222, 56)
        Me.cboTimersSystemCall1Weeks.MaxDropDownItems = 10
        Me.cboTimersSystemCall1Weeks.Name = "cboTimersSystemCall1Weeks"
        Me.cboTimersSystemCall1Weeks.Size = New System.Drawing.Size(112, 21)
        Me.cboTimersSystemCall1Weeks.TabIndex = 7
        '
        'lblSeconds
        '
        Me.lblSeconds.AutoSize = True
        Me.lblSeconds.BackColor = System.Drawing.SystemColors.Control
        Me.lblSeconds.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblSeconds.Location = New System.Drawing.Point(219, 187)
        Me.lblSeconds.Name = "lblSeconds"
        Me.lblSeconds.Size = New System.Drawing.Size(47, 13)
        Me.lblSeconds.TabIndex = 29
        Me.lblSeconds.Text = "seconds"
        Me.lblSeconds.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Timer
        Me.PictureBox1.Location = New System.Drawing.Point(614, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(96, 113)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 65
        Me.PictureBox1.TabStop = False
        '
        'lblTimersSystemCallInterval
        '
        Me.lblTimersSystemCallInterval.AutoSize = True
        Me.lblTimersSystemCallInterval.Location = New System.Drawing.Point(6, 187)
        Me.lblTimersSystemCallInterval.Name = "lblTimersSystemCallInterval"
        Me.lblTimersSystemCallInterval.Size = New System.Drawing.Size(97, 13)
        Me.lblTimersSystemCallInterval.TabIndex = 27
        Me.lblTimersSystemCallInterval.Text = "[Si] System Interval"
        '
        'lblTimersSystemCallRepeat
        '
        Me.lblTimersSystemCallRepeat.AutoSize = True
        Me.lblTimersSystemCallRepeat.Location = New System.Drawing.Point(7, 163)
        Me.lblTimersSystemCallRepeat.Name = "lblTimersSystemCallRepeat"
        Me.lblTimersSystemCallRepeat.Size = New System.Drawing.Size(98, 13)
        Me.lblTimersSystemCallRepeat.TabIndex = 25
        Me.lblTimersSystemCallRepeat.Text = "[Sr] System Repeat"
        '
        'txtTimersSystemCallInterval
        '
        Me.txtTimersSystemCallInterval.Location = New System.Drawing.Point(110, 184)
        Me.txtTimersSystemCallInterval.MaxLength = 3
        Me.txtTimersSystemCallInterval.Name = "txtTimersSystemCallInterval"
        Me.txtTimersSystemCallInterval.Size = New System.Drawing.Size(104, 20)
        Me.txtTimersSystemCallInterval.TabIndex = 28
        '
        'txtTimersSystemCallRepeat
        '
        Me.txtTimersSystemCallRepeat.Location = New System.Drawing.Point(110, 160)
        Me.txtTimersSystemCallRepeat.MaxLength = 2
        Me.txtTimersSystemCallRepeat.Name = "txtTimersSystemCallRepeat"
        Me.txtTimersSystemCallRepeat.Size = New System.Drawing.Size(104, 20)
        Me.txtTimersSystemCallRepeat.TabIndex = 26
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(110, 310)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(26, 13)
        Me.Label22.TabIndex = 58
        Me.Label22.Text = "Day"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(342, 310)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(30, 13)
        Me.Label23.TabIndex = 60
        Me.Label23.Text = "Hour"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(422, 310)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(39, 13)
        Me.Label24.TabIndex = 61
        Me.Label24.Text = "Minute"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(110, 250)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(26, 13)
        Me.Label19.TabIndex = 33
        Me.Label19.Text = "Day"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(342, 250)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(30, 13)
        Me.Label20.TabIndex = 35
        Me.Label20.Text = "Hour"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(422, 250)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(39, 13)
        Me.Label21.TabIndex = 36
        Me.Label21.Text = "Minute"
        '
        'lblTimersOverdueTime1
        '
        Me.lblTimersOverdueTime1.AutoSize = True
        Me.lblTimersOverdueTime1.Location = New System.Drawing.Point(65, 331)
        Me.lblTimersOverdueTime1.Name = "lblTimersOverdueTime1"
        Me.lblTimersOverdueTime1.Size = New System.Drawing.Size(30, 13)
        Me.lblTimersOverdueTime1.TabIndex = 62
        Me.lblTimersOverdueTime1.Text = "Time"
        '
        'lblTimersTestCallTime1
        '
        Me.lblTimersTestCallTime1.AutoSize = True
        Me.lblTimersTestCallTime1.Location = New System.Drawing.Point(65, 271)
        Me.lblTimersTestCallTime1.Name = "lblTimersTestCallTime1"
        Me.lblTimersTestCallTime1.Size = New System.Drawing.Size(30, 13)
        Me.lblTimersTestCallTime1.TabIndex = 37
        Me.lblTimersTestCallTime1.Text = "Time"
        '
        'lblTimersSystemCallTime2
        '
        Me.lblTimersSystemCallTime2.AutoSize = True
        Me.lblTimersSystemCallTime2.Location = New System.Drawing.Point(65, 83)
        Me.lblTimersSystemCallTime2.Name = "lblTimersSystemCallTime2"
        Me.lblTimersSystemCallTime2.Size = New System.Drawing.Size(39, 13)
        Me.lblTimersSystemCallTime2.TabIndex = 10
        Me.lblTimersSystemCallTime2.Text = "Time 2"
        '
        'lblTimersSystemCallTime3
        '
        Me.lblTimersSystemCallTime3.AutoSize = True
        Me.lblTimersSystemCallTime3.Location = New System.Drawing.Point(65, 107)
        Me.lblTimersSystemCallTime3.Name = "lblTimersSystemCallTime3"
        Me.lblTimersSystemCallTime3.Size = New System.Drawing.Size(39, 13)
        Me.lblTimersSystemCallTime3.TabIndex = 15
        Me.lblTimersSystemCallTime3.Text = "Time 3"
        '
        'lblTimersSystemCallTime4
        '
        Me.lblTimersSystemCallTime4.AutoSize = True
        Me.lblTimersSystemCallTime4.Location = New System.Drawing.Point(65, 131)
        Me.lblTimersSystemCallTime4.Name = "lblTimersSystemCallTime4"
        Me.lblTimersSystemCallTime4.Size = New System.Drawing.Size(39, 13)
        Me.lblTimersSystemCallTime4.TabIndex = 20
        Me.lblTimersSystemCallTime4.Text = "Time 4"
        '
        'lblTimersSystemCallTime1
        '
        Me.lblTimersSystemCallTime1.AutoSize = True
        Me.lblTimersSystemCallTime1.Location = New System.Drawing.Point(65, 59)
        Me.lblTimersSystemCallTime1.Name = "lblTimersSystemCallTime1"
        Me.lblTimersSystemCallTime1.Size = New System.Drawing.Size(39, 13)
        Me.lblTimersSystemCallTime1.TabIndex = 5
        Me.lblTimersSystemCallTime1.Text = "Time 1"
        '
        'cboTimersOverdue1Minute
        '
        Me.cboTimersOverdue1Minute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersOverdue1Minute.Location = New System.Drawing.Point(422, 328)
        Me.cboTimersOverdue1Minute.MaxDropDownItems = 30
        Me.cboTimersOverdue1Minute.Name = "cboTimersOverdue1Minute"
        Me.cboTimersOverdue1Minute.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersOverdue1Minute.TabIndex = 66
        '
        'cboTimersOverdue1Hour
        '
        Me.cboTimersOverdue1Hour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersOverdue1Hour.Location = New System.Drawing.Point(342, 328)
        Me.cboTimersOverdue1Hour.MaxDropDownItems = 25
        Me.cboTimersOverdue1Hour.Name = "cboTimersOverdue1Hour"
        Me.cboTimersOverdue1Hour.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersOverdue1Hour.TabIndex = 65
        '
        'cboTimersOverdue1Day
        '
        Me.cboTimersOverdue1Day.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersOverdue1Day.Location = New System.Drawing.Point(110, 328)
        Me.cboTimersOverdue1Day.MaxDropDownItems = 10
        Me.cboTimersOverdue1Day.Name = "cboTimersOverdue1Day"
        Me.cboTimersOverdue1Day.Size = New System.Drawing.Size(104, 21)
        Me.cboTimersOverdue1Day.TabIndex = 63
        '
        'cboTimersTestCall1Minute
        '
        Me.cboTimersTestCall1Minute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersTestCall1Minute.Location = New System.Drawing.Point(422, 268)
        Me.cboTimersTestCall1Minute.MaxDropDownItems = 30
        Me.cboTimersTestCall1Minute.Name = "cboTimersTestCall1Minute"
        Me.cboTimersTestCall1Minute.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersTestCall1Minute.TabIndex = 41
        '
        'cboTimersTestCall1Hour
        '
        Me.cboTimersTestCall1Hour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersTestCall1Hour.Location = New System.Drawing.Point(342, 268)
        Me.cboTimersTestCall1Hour.MaxDropDownItems = 25
        Me.cboTimersTestCall1Hour.Name = "cboTimersTestCall1Hour"
        Me.cboTimersTestCall1Hour.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersTestCall1Hour.TabIndex = 40
        '
        'cboTimersTestCall1Day
        '
        Me.cboTimersTestCall1Day.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersTestCall1Day.Location = New System.Drawing.Point(110, 268)
        Me.cboTimersTestCall1Day.MaxDropDownItems = 10
        Me.cboTimersTestCall1Day.Name = "cboTimersTestCall1Day"
        Me.cboTimersTestCall1Day.Size = New System.Drawing.Size(104, 21)
        Me.cboTimersTestCall1Day.TabIndex = 38
        '
        'cboTimersSystemCall4Minute
        '
        Me.cboTimersSystemCall4Minute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCall4Minute.Location = New System.Drawing.Point(422, 128)
        Me.cboTimersSystemCall4Minute.MaxDropDownItems = 30
        Me.cboTimersSystemCall4Minute.Name = "cboTimersSystemCall4Minute"
        Me.cboTimersSystemCall4Minute.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersSystemCall4Minute.TabIndex = 24
        '
        'cboTimersSystemCall4Hour
        '
        Me.cboTimersSystemCall4Hour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCall4Hour.Location = New System.Drawing.Point(342, 128)
        Me.cboTimersSystemCall4Hour.MaxDropDownItems = 25
        Me.cboTimersSystemCall4Hour.Name = "cboTimersSystemCall4Hour"
        Me.cboTimersSystemCall4Hour.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersSystemCall4Hour.TabIndex = 23
        '
        'cboTimersSystemCall4Day
        '
        Me.cboTimersSystemCall4Day.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCall4Day.Location = New System.Drawing.Point(110, 128)
        Me.cboTimersSystemCall4Day.MaxDropDownItems = 10
        Me.cboTimersSystemCall4Day.Name = "cboTimersSystemCall4Day"
        Me.cboTimersSystemCall4Day.Size = New System.Drawing.Size(104, 21)
        Me.cboTimersSystemCall4Day.TabIndex = 21
        '
        'cboTimersSystemCall3Minute
        '
        Me.cboTimersSystemCall3Minute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCall3Minute.Location = New System.Drawing.Point(422, 104)
        Me.cboTimersSystemCall3Minute.MaxDropDownItems = 30
        Me.cboTimersSystemCall3Minute.Name = "cboTimersSystemCall3Minute"
        Me.cboTimersSystemCall3Minute.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersSystemCall3Minute.TabIndex = 19
        '
        'cboTimersSystemCall3Hour
        '
        Me.cboTimersSystemCall3Hour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCall3Hour.Location = New System.Drawing.Point(342, 104)
        Me.cboTimersSystemCall3Hour.MaxDropDownItems = 25
        Me.cboTimersSystemCall3Hour.Name = "cboTimersSystemCall3Hour"
        Me.cboTimersSystemCall3Hour.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersSystemCall3Hour.TabIndex = 18
        '
        'cboTimersSystemCall3Day
        '
        Me.cboTimersSystemCall3Day.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCall3Day.Location = New System.Drawing.Point(110, 104)
        Me.cboTimersSystemCall3Day.MaxDropDownItems = 10
        Me.cboTimersSystemCall3Day.Name = "cboTimersSystemCall3Day"
        Me.cboTimersSystemCall3Day.Size = New System.Drawing.Size(104, 21)
        Me.cboTimersSystemCall3Day.TabIndex = 16
        '
        'cboTimersSystemCall2Minute
        '
        Me.cboTimersSystemCall2Minute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCall2Minute.Location = New System.Drawing.Point(422, 80)
        Me.cboTimersSystemCall2Minute.MaxDropDownItems = 30
        Me.cboTimersSystemCall2Minute.Name = "cboTimersSystemCall2Minute"
        Me.cboTimersSystemCall2Minute.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersSystemCall2Minute.TabIndex = 14
        '
        'cboTimersSystemCall2Hour
        '
        Me.cboTimersSystemCall2Hour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCall2Hour.Location = New System.Drawing.Point(342, 80)
        Me.cboTimersSystemCall2Hour.MaxDropDownItems = 25
        Me.cboTimersSystemCall2Hour.Name = "cboTimersSystemCall2Hour"
        Me.cboTimersSystemCall2Hour.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersSystemCall2Hour.TabIndex = 13
        '
        'cboTimersSystemCall2Day
        '
        Me.cboTimersSystemCall2Day.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCall2Day.Location = New System.Drawing.Point(110, 80)
        Me.cboTimersSystemCall2Day.MaxDropDownItems = 10
        Me.cboTimersSystemCall2Day.Name = "cboTimersSystemCall2Day"
        Me.cboTimersSystemCall2Day.Size = New System.Drawing.Size(104, 21)
        Me.cboTimersSystemCall2Day.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(110, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(26, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Day"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(342, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Hour"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(422, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Minute"
        '
        'cboTimersSystemCall1Minute
        '
        Me.cboTimersSystemCall1Minute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCall1Minute.Location = New System.Drawing.Point(422, 56)
        Me.cboTimersSystemCall1Minute.MaxDropDownItems = 30
        Me.cboTimersSystemCall1Minute.Name = "cboTimersSystemCall1Minute"
        Me.cboTimersSystemCall1Minute.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersSystemCall1Minute.TabIndex = 9
        '
        'cboTimersSystemCall1Hour
        '
        Me.cboTimersSystemCall1Hour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCall1Hour.Location = New System.Drawing.Point(342, 56)
        Me.cboTimersSystemCall1Hour.MaxDropDownItems = 25
        Me.cboTimersSystemCall1Hour.Name = "cboTimersSystemCall1Hour"
        Me.cboTimersSystemCall1Hour.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersSystemCall1Hour.TabIndex = 8
        '
        'cboTimersSystemCall1Day
        '
        Me.cboTimersSystemCall1Day.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCall1Day.Location = New System.Drawing.Point(110, 56)
        Me.cboTimersSystemCall1Day.MaxDropDownItems = 10
        Me.cboTimersSystemCall1Day.Name = "cboTimersSystemCall1Day"
        Me.cboTimersSystemCall1Day.Size = New System.Drawing.Size(104, 21)
        Me.cboTimersSystemCall1Day.TabIndex = 6
        '
        'lblOverdue
        '
        Me.lblOverdue.AutoSize = True
        Me.lblOverdue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOverdue.Location = New System.Drawing.Point(21, 310)
        Me.lblOverdue.Name = "lblOverdue"
        Me.lblOverdue.Size = New System.Drawing.Size(81, 13)
        Me.lblOverdue.TabIndex = 57
        Me.lblOverdue.Text = "[od] Overdue"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(22, 250)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 13)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "[td] Test Call"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "[Sd] System Call"
        '
        'pageMediMinder4GTimers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.grpTimers)
        Me.Name = "pageMediMinder4GTimers"
        Me.Size = New System.Drawing.Size(800, 600)
        Me.grpTimers.ResumeLayout(False)
        Me.grpTimers.PerformLayout()
        Me.grpSunriseSunsetHour.ResumeLayout(False)
        Me.grpSunriseSunsetHour.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grpTimers As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboTimersSystemCall1Minute As System.Windows.Forms.ComboBox
    Friend WithEvents cboTimersSystemCall1Hour As System.Windows.Forms.ComboBox
    Friend WithEvents cboTimersSystemCall1Day As System.Windows.Forms.ComboBox
    Friend WithEvents lblOverdue As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboTimersSystemCall4Minute As System.Windows.Forms.ComboBox
    Friend WithEvents cboTimersSystemCall4Hour As System.Windows.Forms.ComboBox
    Friend WithEvents cboTimersSystemCall4Day As System.Windows.Forms.ComboBox
    Friend WithEvents cboTimersSystemCall3Minute As System.Windows.Forms.ComboBox
    Friend WithEvents cboTimersSystemCall3Hour As System.Windows.Forms.ComboBox
    Friend WithEvents cboTimersSystemCall3Day As System.Windows.Forms.ComboBox
    Friend WithEvents cboTimersSystemCall2Minute As System.Windows.Forms.ComboBox
    Friend WithEvents cboTimersSystemCall2Hour As System.Windows.Forms.ComboBox
    Friend WithEvents cboTimersSystemCall2Day As System.Windows.Forms.ComboBox
    Friend WithEvents cboTimersOverdue1Minute As System.Windows.Forms.ComboBox
    Friend WithEvents cboTimersOverdue1Hour As System.Windows.Forms.ComboBox
    Friend WithEvents cboTimersOverdue1Day As System.Windows.Forms.ComboBox
    Friend WithEvents cboTimersTestCall1Minute As System.Windows.Forms.ComboBox
    Friend WithEvents cboTimersTestCall1Hour As System.Windows.Forms.ComboBox
    Friend WithEvents cboTimersTestCall1Day As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lblTimersOverdueTime1 As System.Windows.Forms.Label
    Friend WithEvents lblTimersTestCallTime1 As System.Windows.Forms.Label
    Friend WithEvents lblTimersSystemCallTime2 As System.Windows.Forms.Label
    Friend WithEvents lblTimersSystemCallTime3 As System.Windows.Forms.Label
    Friend WithEvents lblTimersSystemCallTime4 As System.Windows.Forms.Label
    Friend WithEvents lblTimersSystemCallTime1 As System.Windows.Forms.Label
    Friend WithEvents lblTimersSystemCallInterval As System.Windows.Forms.Label
    Friend WithEvents lblTimersSystemCallRepeat As System.Windows.Forms.Label
    Friend WithEvents txtTimersSystemCallInterval As System.Windows.Forms.TextBox
    Friend WithEvents txtTimersSystemCallRepeat As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSeconds As System.Windows.Forms.Label
    Friend WithEvents cboTimersSystemCall4Weeks As System.Windows.Forms.ComboBox
    Friend WithEvents cboTimersSystemCall3Weeks As System.Windows.Forms.ComboBox
    Friend WithEvents cboTimersSystemCall2Weeks As System.Windows.Forms.ComboBox
    Friend WithEvents lblWeeks As System.Windows.Forms.Label
    Friend WithEvents cboTimersSystemCall1Weeks As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboTimersOverdue1Weeks As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboTimersTestCall1Weeks As System.Windows.Forms.ComboBox
    Friend WithEvents lblTimersSystemCallAwayMode As System.Windows.Forms.Label
    Friend WithEvents cboTimersSystemCallAwayMode As System.Windows.Forms.ComboBox
    Friend WithEvents cboTimersNetworkClock As System.Windows.Forms.ComboBox
    Friend WithEvents lblTimersNetworkClock As System.Windows.Forms.Label
    Friend WithEvents lblTimersSunriseHour As Label
    Friend WithEvents lblTimersSunsetHour As Label
    Friend WithEvents grpSunriseSunsetHour As GroupBox
    Friend WithEvents cboTimersSunsetHour As ComboBox
    Friend WithEvents cboTimersSunriseHour As ComboBox
End Class
