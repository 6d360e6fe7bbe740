<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pageMedicalAlarmV4Timers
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(pageMedicalAlarmV4Timers))
        Me.grpTimers = New System.Windows.Forms.GroupBox()
        Me.lblSeconds = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblTimersSystemInterval = New System.Windows.Forms.Label()
        Me.lblTimersSystemRepeat = New System.Windows.Forms.Label()
        Me.txtTimersSystemInterval = New System.Windows.Forms.TextBox()
        Me.txtTimersSystemRepeat = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblTimersPillReminderTime2 = New System.Windows.Forms.Label()
        Me.lblTimersPillReminderTime3 = New System.Windows.Forms.Label()
        Me.lblTimersPillReminderTime4 = New System.Windows.Forms.Label()
        Me.lblTimersPillReminderTime1 = New System.Windows.Forms.Label()
        Me.lblTimersTestCallTime2 = New System.Windows.Forms.Label()
        Me.lblTimersTestCallTime3 = New System.Windows.Forms.Label()
        Me.lblTimersTestCallTime4 = New System.Windows.Forms.Label()
        Me.lblTimersTestCallTime1 = New System.Windows.Forms.Label()
        Me.lblTimersSystemCallTime2 = New System.Windows.Forms.Label()
        Me.lblTimersSystemCallTime3 = New System.Windows.Forms.Label()
        Me.lblTimersSystemCallTime4 = New System.Windows.Forms.Label()
        Me.lblTimersSystemCallTime1 = New System.Windows.Forms.Label()
        Me.cboTimersPillReminder4Minute = New System.Windows.Forms.ComboBox()
        Me.cboTimersPillReminder4Hour = New System.Windows.Forms.ComboBox()
        Me.cboTimersPillReminder4Day = New System.Windows.Forms.ComboBox()
        Me.cboTimersPillReminder3Minute = New System.Windows.Forms.ComboBox()
        Me.cboTimersPillReminder3Hour = New System.Windows.Forms.ComboBox()
        Me.cboTimersPillReminder3Day = New System.Windows.Forms.ComboBox()
        Me.cboTimersPillReminder2Minute = New System.Windows.Forms.ComboBox()
        Me.cboTimersPillReminder2Hour = New System.Windows.Forms.ComboBox()
        Me.cboTimersPillReminder2Day = New System.Windows.Forms.ComboBox()
        Me.cboTimersPillReminder1Minute = New System.Windows.Forms.ComboBox()
        Me.cboTimersPillReminder1Hour = New System.Windows.Forms.ComboBox()
        Me.cboTimersPillReminder1Day = New System.Windows.Forms.ComboBox()
        Me.cboTimersTestCall4Minute = New System.Windows.Forms.ComboBox()
        Me.cboTimersTestCall4Hour = New System.Windows.Forms.ComboBox()
        Me.cboTimersTestCall4Day = New System.Windows.Forms.ComboBox()
        Me.cboTimersTestCall3Minute = New System.Windows.Forms.ComboBox()
        Me.cboTimersTestCall3Hour = New System.Windows.Forms.ComboBox()
        Me.cboTimersTestCall3Day = New System.Windows.Forms.ComboBox()
        Me.cboTimersTestCall2Minute = New System.Windows.Forms.ComboBox()
        Me.cboTimersTestCall2Hour = New System.Windows.Forms.ComboBox()
        Me.cboTimersTestCall2Day = New System.Windows.Forms.ComboBox()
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
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grpTimers.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpTimers
        '
        Me.grpTimers.Controls.Add(Me.lblSeconds)
        Me.grpTimers.Controls.Add(Me.PictureBox2)
        Me.grpTimers.Controls.Add(Me.PictureBox1)
        Me.grpTimers.Controls.Add(Me.lblTimersSystemInterval)
        Me.grpTimers.Controls.Add(Me.lblTimersSystemRepeat)
        Me.grpTimers.Controls.Add(Me.txtTimersSystemInterval)
        Me.grpTimers.Controls.Add(Me.txtTimersSystemRepeat)
        Me.grpTimers.Controls.Add(Me.Label22)
        Me.grpTimers.Controls.Add(Me.Label23)
        Me.grpTimers.Controls.Add(Me.Label24)
        Me.grpTimers.Controls.Add(Me.Label19)
        Me.grpTimers.Controls.Add(Me.Label20)
        Me.grpTimers.Controls.Add(Me.Label21)
        Me.grpTimers.Controls.Add(Me.lblTimersPillReminderTime2)
        Me.grpTimers.Controls.Add(Me.lblTimersPillReminderTime3)
        Me.grpTimers.Controls.Add(Me.lblTimersPillReminderTime4)
        Me.grpTimers.Controls.Add(Me.lblTimersPillReminderTime1)
        Me.grpTimers.Controls.Add(Me.lblTimersTestCallTime2)
        Me.grpTimers.Controls.Add(Me.lblTimersTestCallTime3)
        Me.grpTimers.Controls.Add(Me.lblTimersTestCallTime4)
        Me.grpTimers.Controls.Add(Me.lblTimersTestCallTime1)
        Me.grpTimers.Controls.Add(Me.lblTimersSystemCallTime2)
        Me.grpTimers.Controls.Add(Me.lblTimersSystemCallTime3)
        Me.grpTimers.Controls.Add(Me.lblTimersSystemCallTime4)
        Me.grpTimers.Controls.Add(Me.lblTimersSystemCallTime1)
        Me.grpTimers.Controls.Add(Me.cboTimersPillReminder4Minute)
        Me.grpTimers.Controls.Add(Me.cboTimersPillReminder4Hour)
        Me.grpTimers.Controls.Add(Me.cboTimersPillReminder4Day)
        Me.grpTimers.Controls.Add(Me.cboTimersPillReminder3Minute)
        Me.grpTimers.Controls.Add(Me.cboTimersPillReminder3Hour)
        Me.grpTimers.Controls.Add(Me.cboTimersPillReminder3Day)
        Me.grpTimers.Controls.Add(Me.cboTimersPillReminder2Minute)
        Me.grpTimers.Controls.Add(Me.cboTimersPillReminder2Hour)
        Me.grpTimers.Controls.Add(Me.cboTimersPillReminder2Day)
        Me.grpTimers.Controls.Add(Me.cboTimersPillReminder1Minute)
        Me.grpTimers.Controls.Add(Me.cboTimersPillReminder1Hour)
        Me.grpTimers.Controls.Add(Me.cboTimersPillReminder1Day)
        Me.grpTimers.Controls.Add(Me.cboTimersTestCall4Minute)
        Me.grpTimers.Controls.Add(Me.cboTimersTestCall4Hour)
        Me.grpTimers.Controls.Add(Me.cboTimersTestCall4Day)
        Me.grpTimers.Controls.Add(Me.cboTimersTestCall3Minute)
        Me.grpTimers.Controls.Add(Me.cboTimersTestCall3Hour)
        Me.grpTimers.Controls.Add(Me.cboTimersTestCall3Day)
        Me.grpTimers.Controls.Add(Me.cboTimersTestCall2Minute)
        Me.grpTimers.Controls.Add(Me.cboTimersTestCall2Hour)
        Me.grpTimers.Controls.Add(Me.cboTimersTestCall2Day)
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
        Me.grpTimers.Controls.Add(Me.Label5)
        Me.grpTimers.Controls.Add(Me.Label4)
        Me.grpTimers.Controls.Add(Me.Label3)
        Me.grpTimers.Location = New System.Drawing.Point(16, 16)
        Me.grpTimers.Name = "grpTimers"
        Me.grpTimers.Size = New System.Drawing.Size(750, 560)
        Me.grpTimers.TabIndex = 0
        Me.grpTimers.TabStop = False
        Me.grpTimers.Text = "Timers"
        '
        'lblSeconds
        '
        Me.lblSeconds.AutoSize = True
        Me.lblSeconds.BackColor = System.Drawing.SystemColors.Control
        Me.lblSeconds.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblSeconds.Location = New System.Drawing.Point(200, 186)
        Me.lblSeconds.Name = "lblSeconds"
        Me.lblSeconds.Size = New System.Drawing.Size(47, 13)
        Me.lblSeconds.TabIndex = 22
        Me.lblSeconds.Text = "seconds"
        Me.lblSeconds.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(380, 376)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(48, 35)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 66
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Timer
        Me.PictureBox1.Location = New System.Drawing.Point(630, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(96, 113)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 65
        Me.PictureBox1.TabStop = False
        '
        'lblTimersSystemInterval
        '
        Me.lblTimersSystemInterval.AutoSize = True
        Me.lblTimersSystemInterval.Location = New System.Drawing.Point(11, 186)
        Me.lblTimersSystemInterval.Name = "lblTimersSystemInterval"
        Me.lblTimersSystemInterval.Size = New System.Drawing.Size(79, 13)
        Me.lblTimersSystemInterval.TabIndex = 22
        Me.lblTimersSystemInterval.Text = "System Interval"
        '
        'lblTimersSystemRepeat
        '
        Me.lblTimersSystemRepeat.AutoSize = True
        Me.lblTimersSystemRepeat.Location = New System.Drawing.Point(11, 162)
        Me.lblTimersSystemRepeat.Name = "lblTimersSystemRepeat"
        Me.lblTimersSystemRepeat.Size = New System.Drawing.Size(79, 13)
        Me.lblTimersSystemRepeat.TabIndex = 20
        Me.lblTimersSystemRepeat.Text = "System Repeat"
        '
        'txtTimersSystemInterval
        '
        Me.txtTimersSystemInterval.Location = New System.Drawing.Point(96, 184)
        Me.txtTimersSystemInterval.MaxLength = 3
        Me.txtTimersSystemInterval.Name = "txtTimersSystemInterval"
        Me.txtTimersSystemInterval.Size = New System.Drawing.Size(100, 20)
        Me.txtTimersSystemInterval.TabIndex = 23
        '
        'txtTimersSystemRepeat
        '
        Me.txtTimersSystemRepeat.Location = New System.Drawing.Point(96, 160)
        Me.txtTimersSystemRepeat.MaxLength = 2
        Me.txtTimersSystemRepeat.Name = "txtTimersSystemRepeat"
        Me.txtTimersSystemRepeat.Size = New System.Drawing.Size(100, 20)
        Me.txtTimersSystemRepeat.TabIndex = 21
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(96, 358)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(26, 13)
        Me.Label22.TabIndex = 45
        Me.Label22.Text = "Day"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(208, 358)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(30, 13)
        Me.Label23.TabIndex = 46
        Me.Label23.Text = "Hour"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(288, 358)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(39, 13)
        Me.Label24.TabIndex = 47
        Me.Label24.Text = "Minute"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(96, 230)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(26, 13)
        Me.Label19.TabIndex = 25
        Me.Label19.Text = "Day"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(208, 230)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(30, 13)
        Me.Label20.TabIndex = 26
        Me.Label20.Text = "Hour"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(288, 230)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(39, 13)
        Me.Label21.TabIndex = 27
        Me.Label21.Text = "Minute"
        '
        'lblTimersPillReminderTime2
        '
        Me.lblTimersPillReminderTime2.AutoSize = True
        Me.lblTimersPillReminderTime2.Location = New System.Drawing.Point(51, 403)
        Me.lblTimersPillReminderTime2.Name = "lblTimersPillReminderTime2"
        Me.lblTimersPillReminderTime2.Size = New System.Drawing.Size(39, 13)
        Me.lblTimersPillReminderTime2.TabIndex = 52
        Me.lblTimersPillReminderTime2.Text = "Time 2"
        '
        'lblTimersPillReminderTime3
        '
        Me.lblTimersPillReminderTime3.AutoSize = True
        Me.lblTimersPillReminderTime3.Location = New System.Drawing.Point(51, 427)
        Me.lblTimersPillReminderTime3.Name = "lblTimersPillReminderTime3"
        Me.lblTimersPillReminderTime3.Size = New System.Drawing.Size(39, 13)
        Me.lblTimersPillReminderTime3.TabIndex = 56
        Me.lblTimersPillReminderTime3.Text = "Time 3"
        '
        'lblTimersPillReminderTime4
        '
        Me.lblTimersPillReminderTime4.AutoSize = True
        Me.lblTimersPillReminderTime4.Location = New System.Drawing.Point(51, 451)
        Me.lblTimersPillReminderTime4.Name = "lblTimersPillReminderTime4"
        Me.lblTimersPillReminderTime4.Size = New System.Drawing.Size(39, 13)
        Me.lblTimersPillReminderTime4.TabIndex = 60
        Me.lblTimersPillReminderTime4.Text = "Time 4"
        '
        'lblTimersPillReminderTime1
        '
        Me.lblTimersPillReminderTime1.AutoSize = True
        Me.lblTimersPillReminderTime1.Location = New System.Drawing.Point(51, 379)
        Me.lblTimersPillReminderTime1.Name = "lblTimersPillReminderTime1"
        Me.lblTimersPillReminderTime1.Size = New System.Drawing.Size(39, 13)
        Me.lblTimersPillReminderTime1.TabIndex = 48
        Me.lblTimersPillReminderTime1.Text = "Time 1"
        '
        'lblTimersTestCallTime2
        '
        Me.lblTimersTestCallTime2.AutoSize = True
        Me.lblTimersTestCallTime2.Location = New System.Drawing.Point(51, 275)
        Me.lblTimersTestCallTime2.Name = "lblTimersTestCallTime2"
        Me.lblTimersTestCallTime2.Size = New System.Drawing.Size(39, 13)
        Me.lblTimersTestCallTime2.TabIndex = 32
        Me.lblTimersTestCallTime2.Text = "Time 2"
        '
        'lblTimersTestCallTime3
        '
        Me.lblTimersTestCallTime3.AutoSize = True
        Me.lblTimersTestCallTime3.Location = New System.Drawing.Point(51, 299)
        Me.lblTimersTestCallTime3.Name = "lblTimersTestCallTime3"
        Me.lblTimersTestCallTime3.Size = New System.Drawing.Size(39, 13)
        Me.lblTimersTestCallTime3.TabIndex = 36
        Me.lblTimersTestCallTime3.Text = "Time 3"
        '
        'lblTimersTestCallTime4
        '
        Me.lblTimersTestCallTime4.AutoSize = True
        Me.lblTimersTestCallTime4.Location = New System.Drawing.Point(51, 323)
        Me.lblTimersTestCallTime4.Name = "lblTimersTestCallTime4"
        Me.lblTimersTestCallTime4.Size = New System.Drawing.Size(39, 13)
        Me.lblTimersTestCallTime4.TabIndex = 40
        Me.lblTimersTestCallTime4.Text = "Time 4"
        '
        'lblTimersTestCallTime1
        '
        Me.lblTimersTestCallTime1.AutoSize = True
        Me.lblTimersTestCallTime1.Location = New System.Drawing.Point(51, 251)
        Me.lblTimersTestCallTime1.Name = "lblTimersTestCallTime1"
        Me.lblTimersTestCallTime1.Size = New System.Drawing.Size(39, 13)
        Me.lblTimersTestCallTime1.TabIndex = 28
        Me.lblTimersTestCallTime1.Text = "Time 1"
        '
        'lblTimersSystemCallTime2
        '
        Me.lblTimersSystemCallTime2.AutoSize = True
        Me.lblTimersSystemCallTime2.Location = New System.Drawing.Point(51, 83)
        Me.lblTimersSystemCallTime2.Name = "lblTimersSystemCallTime2"
        Me.lblTimersSystemCallTime2.Size = New System.Drawing.Size(39, 13)
        Me.lblTimersSystemCallTime2.TabIndex = 8
        Me.lblTimersSystemCallTime2.Text = "Time 2"
        '
        'lblTimersSystemCallTime3
        '
        Me.lblTimersSystemCallTime3.AutoSize = True
        Me.lblTimersSystemCallTime3.Location = New System.Drawing.Point(51, 107)
        Me.lblTimersSystemCallTime3.Name = "lblTimersSystemCallTime3"
        Me.lblTimersSystemCallTime3.Size = New System.Drawing.Size(39, 13)
        Me.lblTimersSystemCallTime3.TabIndex = 12
        Me.lblTimersSystemCallTime3.Text = "Time 3"
        '
        'lblTimersSystemCallTime4
        '
        Me.lblTimersSystemCallTime4.AutoSize = True
        Me.lblTimersSystemCallTime4.Location = New System.Drawing.Point(51, 131)
        Me.lblTimersSystemCallTime4.Name = "lblTimersSystemCallTime4"
        Me.lblTimersSystemCallTime4.Size = New System.Drawing.Size(39, 13)
        Me.lblTimersSystemCallTime4.TabIndex = 16
        Me.lblTimersSystemCallTime4.Text = "Time 4"
        '
        'lblTimersSystemCallTime1
        '
        Me.lblTimersSystemCallTime1.AutoSize = True
        Me.lblTimersSystemCallTime1.Location = New System.Drawing.Point(51, 59)
        Me.lblTimersSystemCallTime1.Name = "lblTimersSystemCallTime1"
        Me.lblTimersSystemCallTime1.Size = New System.Drawing.Size(39, 13)
        Me.lblTimersSystemCallTime1.TabIndex = 4
        Me.lblTimersSystemCallTime1.Text = "Time 1"
        '
        'cboTimersPillReminder4Minute
        '
        Me.cboTimersPillReminder4Minute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersPillReminder4Minute.Location = New System.Drawing.Point(288, 448)
        Me.cboTimersPillReminder4Minute.MaxDropDownItems = 30
        Me.cboTimersPillReminder4Minute.Name = "cboTimersPillReminder4Minute"
        Me.cboTimersPillReminder4Minute.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersPillReminder4Minute.TabIndex = 63
        '
        'cboTimersPillReminder4Hour
        '
        Me.cboTimersPillReminder4Hour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersPillReminder4Hour.Location = New System.Drawing.Point(208, 448)
        Me.cboTimersPillReminder4Hour.MaxDropDownItems = 25
        Me.cboTimersPillReminder4Hour.Name = "cboTimersPillReminder4Hour"
        Me.cboTimersPillReminder4Hour.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersPillReminder4Hour.TabIndex = 62
        '
        'cboTimersPillReminder4Day
        '
        Me.cboTimersPillReminder4Day.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersPillReminder4Day.Location = New System.Drawing.Point(96, 448)
        Me.cboTimersPillReminder4Day.MaxDropDownItems = 10
        Me.cboTimersPillReminder4Day.Name = "cboTimersPillReminder4Day"
        Me.cboTimersPillReminder4Day.Size = New System.Drawing.Size(104, 21)
        Me.cboTimersPillReminder4Day.TabIndex = 61
        '
        'cboTimersPillReminder3Minute
        '
        Me.cboTimersPillReminder3Minute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersPillReminder3Minute.Location = New System.Drawing.Point(288, 424)
        Me.cboTimersPillReminder3Minute.MaxDropDownItems = 30
        Me.cboTimersPillReminder3Minute.Name = "cboTimersPillReminder3Minute"
        Me.cboTimersPillReminder3Minute.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersPillReminder3Minute.TabIndex = 59
        '
        'cboTimersPillReminder3Hour
        '
        Me.cboTimersPillReminder3Hour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersPillReminder3Hour.Location = New System.Drawing.Point(208, 424)
        Me.cboTimersPillReminder3Hour.MaxDropDownItems = 25
        Me.cboTimersPillReminder3Hour.Name = "cboTimersPillReminder3Hour"
        Me.cboTimersPillReminder3Hour.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersPillReminder3Hour.TabIndex = 58
        '
        'cboTimersPillReminder3Day
        '
        Me.cboTimersPillReminder3Day.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersPillReminder3Day.Location = New System.Drawing.Point(96, 424)
        Me.cboTimersPillReminder3Day.MaxDropDownItems = 10
        Me.cboTimersPillReminder3Day.Name = "cboTimersPillReminder3Day"
        Me.cboTimersPillReminder3Day.Size = New System.Drawing.Size(104, 21)
        Me.cboTimersPillReminder3Day.TabIndex = 57
        '
        'cboTimersPillReminder2Minute
        '
        Me.cboTimersPillReminder2Minute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersPillReminder2Minute.Location = New System.Drawing.Point(288, 400)
        Me.cboTimersPillReminder2Minute.MaxDropDownItems = 30
        Me.cboTimersPillReminder2Minute.Name = "cboTimersPillReminder2Minute"
        Me.cboTimersPillReminder2Minute.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersPillReminder2Minute.TabIndex = 55
        '
        'cboTimersPillReminder2Hour
        '
        Me.cboTimersPillReminder2Hour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersPillReminder2Hour.Location = New System.Drawing.Point(208, 400)
        Me.cboTimersPillReminder2Hour.MaxDropDownItems = 25
        Me.cboTimersPillReminder2Hour.Name = "cboTimersPillReminder2Hour"
        Me.cboTimersPillReminder2Hour.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersPillReminder2Hour.TabIndex = 54
        '
        'cboTimersPillReminder2Day
        '
        Me.cboTimersPillReminder2Day.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersPillReminder2Day.Location = New System.Drawing.Point(96, 400)
        Me.cboTimersPillReminder2Day.MaxDropDownItems = 10
        Me.cboTimersPillReminder2Day.Name = "cboTimersPillReminder2Day"
        Me.cboTimersPillReminder2Day.Size = New System.Drawing.Size(104, 21)
        Me.cboTimersPillReminder2Day.TabIndex = 53
        '
        'cboTimersPillReminder1Minute
        '
        Me.cboTimersPillReminder1Minute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersPillReminder1Minute.Location = New System.Drawing.Point(288, 376)
        Me.cboTimersPillReminder1Minute.MaxDropDownItems = 30
        Me.cboTimersPillReminder1Minute.Name = "cboTimersPillReminder1Minute"
        Me.cboTimersPillReminder1Minute.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersPillReminder1Minute.TabIndex = 51
        '
        'cboTimersPillReminder1Hour
        '
        Me.cboTimersPillReminder1Hour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersPillReminder1Hour.Location = New System.Drawing.Point(208, 376)
        Me.cboTimersPillReminder1Hour.MaxDropDownItems = 25
        Me.cboTimersPillReminder1Hour.Name = "cboTimersPillReminder1Hour"
        Me.cboTimersPillReminder1Hour.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersPillReminder1Hour.TabIndex = 50
        '
        'cboTimersPillReminder1Day
        '
        Me.cboTimersPillReminder1Day.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersPillReminder1Day.Location = New System.Drawing.Point(96, 376)
        Me.cboTimersPillReminder1Day.MaxDropDownItems = 10
        Me.cboTimersPillReminder1Day.Name = "cboTimersPillReminder1Day"
        Me.cboTimersPillReminder1Day.Size = New System.Drawing.Size(104, 21)
        Me.cboTimersPillReminder1Day.TabIndex = 49
        '
        'cboTimersTestCall4Minute
        '
        Me.cboTimersTestCall4Minute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersTestCall4Minute.Location = New System.Drawing.Point(288, 320)
        Me.cboTimersTestCall4Minute.MaxDropDownItems = 30
        Me.cboTimersTestCall4Minute.Name = "cboTimersTestCall4Minute"
        Me.cboTimersTestCall4Minute.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersTestCall4Minute.TabIndex = 43
        '
        'cboTimersTestCall4Hour
        '
        Me.cboTimersTestCall4Hour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersTestCall4Hour.Location = New System.Drawing.Point(208, 320)
        Me.cboTimersTestCall4Hour.MaxDropDownItems = 25
        Me.cboTimersTestCall4Hour.Name = "cboTimersTestCall4Hour"
        Me.cboTimersTestCall4Hour.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersTestCall4Hour.TabIndex = 42
        '
        'cboTimersTestCall4Day
        '
        Me.cboTimersTestCall4Day.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersTestCall4Day.Location = New System.Drawing.Point(96, 320)
        Me.cboTimersTestCall4Day.MaxDropDownItems = 10
        Me.cboTimersTestCall4Day.Name = "cboTimersTestCall4Day"
        Me.cboTimersTestCall4Day.Size = New System.Drawing.Size(104, 21)
        Me.cboTimersTestCall4Day.TabIndex = 41
        '
        'cboTimersTestCall3Minute
        '
        Me.cboTimersTestCall3Minute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersTestCall3Minute.Location = New System.Drawing.Point(288, 296)
        Me.cboTimersTestCall3Minute.MaxDropDownItems = 30
        Me.cboTimersTestCall3Minute.Name = "cboTimersTestCall3Minute"
        Me.cboTimersTestCall3Minute.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersTestCall3Minute.TabIndex = 39
        '
        'cboTimersTestCall3Hour
        '
        Me.cboTimersTestCall3Hour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersTestCall3Hour.Location = New System.Drawing.Point(208, 296)
        Me.cboTimersTestCall3Hour.MaxDropDownItems = 25
        Me.cboTimersTestCall3Hour.Name = "cboTimersTestCall3Hour"
        Me.cboTimersTestCall3Hour.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersTestCall3Hour.TabIndex = 38
        '
        'cboTimersTestCall3Day
        '
        Me.cboTimersTestCall3Day.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersTestCall3Day.Location = New System.Drawing.Point(96, 296)
        Me.cboTimersTestCall3Day.MaxDropDownItems = 10
        Me.cboTimersTestCall3Day.Name = "cboTimersTestCall3Day"
        Me.cboTimersTestCall3Day.Size = New System.Drawing.Size(104, 21)
        Me.cboTimersTestCall3Day.TabIndex = 37
        '
        'cboTimersTestCall2Minute
        '
        Me.cboTimersTestCall2Minute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersTestCall2Minute.Location = New System.Drawing.Point(288, 272)
        Me.cboTimersTestCall2Minute.MaxDropDownItems = 30
        Me.cboTimersTestCall2Minute.Name = "cboTimersTestCall2Minute"
        Me.cboTimersTestCall2Minute.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersTestCall2Minute.TabIndex = 35
        '
        'cboTimersTestCall2Hour
        '
        Me.cboTimersTestCall2Hour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersTestCall2Hour.Location = New System.Drawing.Point(208, 272)
        Me.cboTimersTestCall2Hour.MaxDropDownItems = 25
        Me.cboTimersTestCall2Hour.Name = "cboTimersTestCall2Hour"
        Me.cboTimersTestCall2Hour.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersTestCall2Hour.TabIndex = 34
        '
        'cboTimersTestCall2Day
        '
        Me.cboTimersTestCall2Day.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersTestCall2Day.Location = New System.Drawing.Point(96, 272)
        Me.cboTimersTestCall2Day.MaxDropDownItems = 10
        Me.cboTimersTestCall2Day.Name = "cboTimersTestCall2Day"
        Me.cboTimersTestCall2Day.Size = New System.Drawing.Size(104, 21)
        Me.cboTimersTestCall2Day.TabIndex = 33
        '
        'cboTimersTestCall1Minute
        '
        Me.cboTimersTestCall1Minute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersTestCall1Minute.Location = New System.Drawing.Point(288, 248)
        Me.cboTimersTestCall1Minute.MaxDropDownItems = 30
        Me.cboTimersTestCall1Minute.Name = "cboTimersTestCall1Minute"
        Me.cboTimersTestCall1Minute.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersTestCall1Minute.TabIndex = 31
        '
        'cboTimersTestCall1Hour
        '
        Me.cboTimersTestCall1Hour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersTestCall1Hour.Location = New System.Drawing.Point(208, 248)
        Me.cboTimersTestCall1Hour.MaxDropDownItems = 25
        Me.cboTimersTestCall1Hour.Name = "cboTimersTestCall1Hour"
        Me.cboTimersTestCall1Hour.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersTestCall1Hour.TabIndex = 30
        '
        'cboTimersTestCall1Day
        '
        Me.cboTimersTestCall1Day.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersTestCall1Day.Location = New System.Drawing.Point(96, 248)
        Me.cboTimersTestCall1Day.MaxDropDownItems = 10
        Me.cboTimersTestCall1Day.Name = "cboTimersTestCall1Day"
        Me.cboTimersTestCall1Day.Size = New System.Drawing.Size(104, 21)
        Me.cboTimersTestCall1Day.TabIndex = 29
        '
        'cboTimersSystemCall4Minute
        '
        Me.cboTimersSystemCall4Minute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCall4Minute.Location = New System.Drawing.Point(288, 128)
        Me.cboTimersSystemCall4Minute.MaxDropDownItems = 30
        Me.cboTimersSystemCall4Minute.Name = "cboTimersSystemCall4Minute"
        Me.cboTimersSystemCall4Minute.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersSystemCall4Minute.TabIndex = 19
        '
        'cboTimersSystemCall4Hour
        '
        Me.cboTimersSystemCall4Hour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCall4Hour.Location = New System.Drawing.Point(208, 128)
        Me.cboTimersSystemCall4Hour.MaxDropDownItems = 25
        Me.cboTimersSystemCall4Hour.Name = "cboTimersSystemCall4Hour"
        Me.cboTimersSystemCall4Hour.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersSystemCall4Hour.TabIndex = 18
        '
        'cboTimersSystemCall4Day
        '
        Me.cboTimersSystemCall4Day.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCall4Day.Location = New System.Drawing.Point(96, 128)
        Me.cboTimersSystemCall4Day.MaxDropDownItems = 10
        Me.cboTimersSystemCall4Day.Name = "cboTimersSystemCall4Day"
        Me.cboTimersSystemCall4Day.Size = New System.Drawing.Size(104, 21)
        Me.cboTimersSystemCall4Day.TabIndex = 17
        '
        'cboTimersSystemCall3Minute
        '
        Me.cboTimersSystemCall3Minute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCall3Minute.Location = New System.Drawing.Point(288, 104)
        Me.cboTimersSystemCall3Minute.MaxDropDownItems = 30
        Me.cboTimersSystemCall3Minute.Name = "cboTimersSystemCall3Minute"
        Me.cboTimersSystemCall3Minute.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersSystemCall3Minute.TabIndex = 15
        '
        'cboTimersSystemCall3Hour
        '
        Me.cboTimersSystemCall3Hour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCall3Hour.Location = New System.Drawing.Point(208, 104)
        Me.cboTimersSystemCall3Hour.MaxDropDownItems = 25
        Me.cboTimersSystemCall3Hour.Name = "cboTimersSystemCall3Hour"
        Me.cboTimersSystemCall3Hour.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersSystemCall3Hour.TabIndex = 14
        '
        'cboTimersSystemCall3Day
        '
        Me.cboTimersSystemCall3Day.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCall3Day.Location = New System.Drawing.Point(96, 104)
        Me.cboTimersSystemCall3Day.MaxDropDownItems = 10
        Me.cboTimersSystemCall3Day.Name = "cboTimersSystemCall3Day"
        Me.cboTimersSystemCall3Day.Size = New System.Drawing.Size(104, 21)
        Me.cboTimersSystemCall3Day.TabIndex = 13
        '
        'cboTimersSystemCall2Minute
        '
        Me.cboTimersSystemCall2Minute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCall2Minute.Location = New System.Drawing.Point(288, 80)
        Me.cboTimersSystemCall2Minute.MaxDropDownItems = 30
        Me.cboTimersSystemCall2Minute.Name = "cboTimersSystemCall2Minute"
        Me.cboTimersSystemCall2Minute.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersSystemCall2Minute.TabIndex = 11
        '
        'cboTimersSystemCall2Hour
        '
        Me.cboTimersSystemCall2Hour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCall2Hour.Location = New System.Drawing.Point(208, 80)
        Me.cboTimersSystemCall2Hour.MaxDropDownItems = 25
        Me.cboTimersSystemCall2Hour.Name = "cboTimersSystemCall2Hour"
        Me.cboTimersSystemCall2Hour.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersSystemCall2Hour.TabIndex = 10
        '
        'cboTimersSystemCall2Day
        '
        Me.cboTimersSystemCall2Day.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCall2Day.Location = New System.Drawing.Point(96, 80)
        Me.cboTimersSystemCall2Day.MaxDropDownItems = 10
        Me.cboTimersSystemCall2Day.Name = "cboTimersSystemCall2Day"
        Me.cboTimersSystemCall2Day.Size = New System.Drawing.Size(104, 21)
        Me.cboTimersSystemCall2Day.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(96, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(26, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Day"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(208, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Hour"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(288, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Minute"
        '
        'cboTimersSystemCall1Minute
        '
        Me.cboTimersSystemCall1Minute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCall1Minute.Location = New System.Drawing.Point(288, 56)
        Me.cboTimersSystemCall1Minute.MaxDropDownItems = 30
        Me.cboTimersSystemCall1Minute.Name = "cboTimersSystemCall1Minute"
        Me.cboTimersSystemCall1Minute.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersSystemCall1Minute.TabIndex = 7
        '
        'cboTimersSystemCall1Hour
        '
        Me.cboTimersSystemCall1Hour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCall1Hour.Location = New System.Drawing.Point(208, 56)
        Me.cboTimersSystemCall1Hour.MaxDropDownItems = 25
        Me.cboTimersSystemCall1Hour.Name = "cboTimersSystemCall1Hour"
        Me.cboTimersSystemCall1Hour.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersSystemCall1Hour.TabIndex = 6
        '
        'cboTimersSystemCall1Day
        '
        Me.cboTimersSystemCall1Day.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCall1Day.Location = New System.Drawing.Point(96, 56)
        Me.cboTimersSystemCall1Day.MaxDropDownItems = 10
        Me.cboTimersSystemCall1Day.Name = "cboTimersSystemCall1Day"
        Me.cboTimersSystemCall1Day.Size = New System.Drawing.Size(104, 21)
        Me.cboTimersSystemCall1Day.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(11, 358)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(81, 13)
        Me.Label5.TabIndex = 44
        Me.Label5.Text = "Pill Reminder"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(19, 230)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 13)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Test Call"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(19, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "System Call"
        '
        'pageMedicalAlarmV4Timers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.grpTimers)
        Me.Name = "pageMedicalAlarmV4Timers"
        Me.Size = New System.Drawing.Size(800, 600)
        Me.grpTimers.ResumeLayout(False)
        Me.grpTimers.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grpTimers As GroupBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents cboTimersSystemCall1Minute As ComboBox
    Friend WithEvents cboTimersSystemCall1Hour As ComboBox
    Friend WithEvents cboTimersSystemCall1Day As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents cboTimersSystemCall4Minute As ComboBox
    Friend WithEvents cboTimersSystemCall4Hour As ComboBox
    Friend WithEvents cboTimersSystemCall4Day As ComboBox
    Friend WithEvents cboTimersSystemCall3Minute As ComboBox
    Friend WithEvents cboTimersSystemCall3Hour As ComboBox
    Friend WithEvents cboTimersSystemCall3Day As ComboBox
    Friend WithEvents cboTimersSystemCall2Minute As ComboBox
    Friend WithEvents cboTimersSystemCall2Hour As ComboBox
    Friend WithEvents cboTimersSystemCall2Day As ComboBox
    Friend WithEvents cboTimersPillReminder4Minute As ComboBox
    Friend WithEvents cboTimersPillReminder4Hour As ComboBox
    Friend WithEvents cboTimersPillReminder3Minute As ComboBox
    Friend WithEvents cboTimersPillReminder3Hour As ComboBox
    Friend WithEvents cboTimersPillReminder3Day As ComboBox
    Friend WithEvents cboTimersPillReminder2Minute As ComboBox
    Friend WithEvents cboTimersPillReminder2Hour As ComboBox
    Friend WithEvents cboTimersPillReminder2Day As ComboBox
    Friend WithEvents cboTimersPillReminder1Minute As ComboBox
    Friend WithEvents cboTimersPillReminder1Hour As ComboBox
    Friend WithEvents cboTimersPillReminder1Day As ComboBox
    Friend WithEvents cboTimersTestCall4Minute As ComboBox
    Friend WithEvents cboTimersTestCall4Hour As ComboBox
    Friend WithEvents cboTimersTestCall4Day As ComboBox
    Friend WithEvents cboTimersTestCall3Minute As ComboBox
    Friend WithEvents cboTimersTestCall3Hour As ComboBox
    Friend WithEvents cboTimersTestCall3Day As ComboBox
    Friend WithEvents cboTimersTestCall2Minute As ComboBox
    Friend WithEvents cboTimersTestCall2Hour As ComboBox
    Friend WithEvents cboTimersTestCall2Day As ComboBox
    Friend WithEvents cboTimersTestCall1Minute As ComboBox
    Friend WithEvents cboTimersTestCall1Hour As ComboBox
    Friend WithEvents cboTimersTestCall1Day As ComboBox
    Friend WithEvents Label22 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents lblTimersPillReminderTime2 As Label
    Friend WithEvents lblTimersPillReminderTime3 As Label
    Friend WithEvents lblTimersPillReminderTime4 As Label
    Friend WithEvents lblTimersPillReminderTime1 As Label
    Friend WithEvents lblTimersTestCallTime2 As Label
    Friend WithEvents lblTimersTestCallTime3 As Label
    Friend WithEvents lblTimersTestCallTime4 As Label
    Friend WithEvents lblTimersTestCallTime1 As Label
    Friend WithEvents lblTimersSystemCallTime2 As Label
    Friend WithEvents lblTimersSystemCallTime3 As Label
    Friend WithEvents lblTimersSystemCallTime4 As Label
    Friend WithEvents lblTimersSystemCallTime1 As Label
    Friend WithEvents lblTimersSystemInterval As Label
    Friend WithEvents lblTimersSystemRepeat As Label
    Friend WithEvents txtTimersSystemInterval As TextBox
    Friend WithEvents txtTimersSystemRepeat As TextBox
    Friend WithEvents cboTimersPillReminder4Day As ComboBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents lblSeconds As Label
End Class
