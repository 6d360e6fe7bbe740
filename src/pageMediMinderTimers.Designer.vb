<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pageMediMinderTimers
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
        Me.grpTimers = New System.Windows.Forms.GroupBox
        Me.lblTimersOverdueWeeks = New System.Windows.Forms.Label
        Me.lblTimersTestCallWeeks = New System.Windows.Forms.Label
        Me.cboTimersOverdueWeeks = New System.Windows.Forms.ComboBox
        Me.cboTimersTestCallWeeks = New System.Windows.Forms.ComboBox
        Me.lblTimersSystemCallWeeks = New System.Windows.Forms.Label
        Me.cboTimersSystemCallWeeks = New System.Windows.Forms.ComboBox
        Me.cboTimersSystemCallAwayMode = New System.Windows.Forms.ComboBox
        Me.lblTimersSystemCallAwayMode = New System.Windows.Forms.Label
        Me.lblSeconds = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblTimersSystemCallInterval = New System.Windows.Forms.Label
        Me.lblTimersSystemCallRepeat = New System.Windows.Forms.Label
        Me.txtTimersSystemCallInterval = New System.Windows.Forms.TextBox
        Me.txtTimersSystemCallRepeat = New System.Windows.Forms.TextBox
        Me.lblTimersOverdueDay = New System.Windows.Forms.Label
        Me.lblTimersOverdueHour = New System.Windows.Forms.Label
        Me.lblTimersOverdueMinute = New System.Windows.Forms.Label
        Me.lblTimersTestCallDay = New System.Windows.Forms.Label
        Me.lblTimersTestCallHour = New System.Windows.Forms.Label
        Me.lblTimersTestCallMinute = New System.Windows.Forms.Label
        Me.cboTimersOverdueMinute = New System.Windows.Forms.ComboBox
        Me.cboTimersOverdueHour = New System.Windows.Forms.ComboBox
        Me.cboTimersOverdueDay = New System.Windows.Forms.ComboBox
        Me.cboTimersTestCallMinute = New System.Windows.Forms.ComboBox
        Me.cboTimersTestCallHour = New System.Windows.Forms.ComboBox
        Me.cboTimersTestCallDay = New System.Windows.Forms.ComboBox
        Me.lblTimersSystemDay = New System.Windows.Forms.Label
        Me.lblTimersSystemCallHour = New System.Windows.Forms.Label
        Me.lblTimersSystemCallMinute = New System.Windows.Forms.Label
        Me.cboTimersSystemCallMinute = New System.Windows.Forms.ComboBox
        Me.cboTimersSystemCallHour = New System.Windows.Forms.ComboBox
        Me.cboTimersSystemCallDay = New System.Windows.Forms.ComboBox
        Me.lblTimersOverdueTime = New System.Windows.Forms.Label
        Me.lblTimersTestCallTime = New System.Windows.Forms.Label
        Me.lblTimersSystemCallTime = New System.Windows.Forms.Label
        Me.grpTimers.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpTimers
        '
        Me.grpTimers.Controls.Add(Me.lblTimersOverdueWeeks)
        Me.grpTimers.Controls.Add(Me.lblTimersTestCallWeeks)
        Me.grpTimers.Controls.Add(Me.cboTimersOverdueWeeks)
        Me.grpTimers.Controls.Add(Me.cboTimersTestCallWeeks)
        Me.grpTimers.Controls.Add(Me.lblTimersSystemCallWeeks)
        Me.grpTimers.Controls.Add(Me.cboTimersSystemCallWeeks)
        Me.grpTimers.Controls.Add(Me.cboTimersSystemCallAwayMode)
        Me.grpTimers.Controls.Add(Me.lblTimersSystemCallAwayMode)
        Me.grpTimers.Controls.Add(Me.lblSeconds)
        Me.grpTimers.Controls.Add(Me.PictureBox1)
        Me.grpTimers.Controls.Add(Me.lblTimersSystemCallInterval)
        Me.grpTimers.Controls.Add(Me.lblTimersSystemCallRepeat)
        Me.grpTimers.Controls.Add(Me.txtTimersSystemCallInterval)
        Me.grpTimers.Controls.Add(Me.txtTimersSystemCallRepeat)
        Me.grpTimers.Controls.Add(Me.lblTimersOverdueDay)
        Me.grpTimers.Controls.Add(Me.lblTimersOverdueHour)
        Me.grpTimers.Controls.Add(Me.lblTimersOverdueMinute)
        Me.grpTimers.Controls.Add(Me.lblTimersTestCallDay)
        Me.grpTimers.Controls.Add(Me.lblTimersTestCallHour)
        Me.grpTimers.Controls.Add(Me.lblTimersTestCallMinute)
        Me.grpTimers.Controls.Add(Me.cboTimersOverdueMinute)
        Me.grpTimers.Controls.Add(Me.cboTimersOverdueHour)
        Me.grpTimers.Controls.Add(Me.cboTimersOverdueDay)
        Me.grpTimers.Controls.Add(Me.cboTimersTestCallMinute)
        Me.grpTimers.Controls.Add(Me.cboTimersTestCallHour)
        Me.grpTimers.Controls.Add(Me.cboTimersTestCallDay)
        Me.grpTimers.Controls.Add(Me.lblTimersSystemDay)
        Me.grpTimers.Controls.Add(Me.lblTimersSystemCallHour)
        Me.grpTimers.Controls.Add(Me.lblTimersSystemCallMinute)
        Me.grpTimers.Controls.Add(Me.cboTimersSystemCallMinute)
        Me.grpTimers.Controls.Add(Me.cboTimersSystemCallHour)
        Me.grpTimers.Controls.Add(Me.cboTimersSystemCallDay)
        Me.grpTimers.Controls.Add(Me.lblTimersOverdueTime)
        Me.grpTimers.Controls.Add(Me.lblTimersTestCallTime)
        Me.grpTimers.Controls.Add(Me.lblTimersSystemCallTime)
        Me.grpTimers.Location = New System.Drawing.Point(16, 16)
        Me.grpTimers.Name = "grpTimers"
        Me.grpTimers.Size = New System.Drawing.Size(750, 360)
        Me.grpTimers.TabIndex = 0
        Me.grpTimers.TabStop = False
        Me.grpTimers.Text = "Timers"
        '
        'lblTimersOverdueWeeks
        '
        Me.lblTimersOverdueWeeks.AutoSize = True
        Me.lblTimersOverdueWeeks.Location = New System.Drawing.Point(236, 232)
        Me.lblTimersOverdueWeeks.Name = "lblTimersOverdueWeeks"
        Me.lblTimersOverdueWeeks.Size = New System.Drawing.Size(41, 13)
        Me.lblTimersOverdueWeeks.TabIndex = 73
        Me.lblTimersOverdueWeeks.Text = "Weeks"
        '
        'lblTimersTestCallWeeks
        '
        Me.lblTimersTestCallWeeks.AutoSize = True
        Me.lblTimersTestCallWeeks.Location = New System.Drawing.Point(236, 172)
        Me.lblTimersTestCallWeeks.Name = "lblTimersTestCallWeeks"
        Me.lblTimersTestCallWeeks.Size = New System.Drawing.Size(41, 13)
        Me.lblTimersTestCallWeeks.TabIndex = 72
        Me.lblTimersTestCallWeeks.Text = "Weeks"
        '
        'cboTimersOverdueWeeks
        '
        Me.cboTimersOverdueWeeks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersOverdueWeeks.Location = New System.Drawing.Point(236, 250)
        Me.cboTimersOverdueWeeks.MaxDropDownItems = 10
        Me.cboTimersOverdueWeeks.Name = "cboTimersOverdueWeeks"
        Me.cboTimersOverdueWeeks.Size = New System.Drawing.Size(112, 21)
        Me.cboTimersOverdueWeeks.TabIndex = 71
        '
        'cboTimersTestCallWeeks
        '
        Me.cboTimersTestCallWeeks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersTestCallWeeks.Location = New System.Drawing.Point(236, 190)
        Me.cboTimersTestCallWeeks.MaxDropDownItems = 10
        Me.cboTimersTestCallWeeks.Name = "cboTimersTestCallWeeks"
        Me.cboTimersTestCallWeeks.Size = New System.Drawing.Size(112, 21)
        Me.cboTimersTestCallWeeks.TabIndex = 70
        '
        'lblTimersSystemCallWeeks
        '
        Me.lblTimersSystemCallWeeks.AccessibleDescription = ":("
        Me.lblTimersSystemCallWeeks.AutoSize = True
        Me.lblTimersSystemCallWeeks.Location = New System.Drawing.Point(236, 30)
        Me.lblTimersSystemCallWeeks.Name = "lblTimersSystemCallWeeks"
        Me.lblTimersSystemCallWeeks.Size = New System.Drawing.Size(41, 13)
        Me.lblTimersSystemCallWeeks.TabIndex = 67
        Me.lblTimersSystemCallWeeks.Text = "Weeks"
        '
        'cboTimersSystemCallWeeks
        '
        Me.cboTimersSystemCallWeeks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCallWeeks.Location = New System.Drawing.Point(236, 48)
        Me.cboTimersSystemCallWeeks.MaxDropDownItems = 10
        Me.cboTimersSystemCallWeeks.Name = "cboTimersSystemCallWeeks"
        Me.cboTimersSystemCallWeeks.Size = New System.Drawing.Size(112, 21)
        Me.cboTimersSystemCallWeeks.TabIndex = 68
        '
        'cboTimersSystemCallAwayMode
        '
        Me.cboTimersSystemCallAwayMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCallAwayMode.Location = New System.Drawing.Point(124, 125)
        Me.cboTimersSystemCallAwayMode.MaxDropDownItems = 22
        Me.cboTimersSystemCallAwayMode.Name = "cboTimersSystemCallAwayMode"
        Me.cboTimersSystemCallAwayMode.Size = New System.Drawing.Size(104, 21)
        Me.cboTimersSystemCallAwayMode.TabIndex = 31
        '
        'lblTimersSystemCallAwayMode
        '
        Me.lblTimersSystemCallAwayMode.AutoSize = True
        Me.lblTimersSystemCallAwayMode.Location = New System.Drawing.Point(16, 128)
        Me.lblTimersSystemCallAwayMode.Name = "lblTimersSystemCallAwayMode"
        Me.lblTimersSystemCallAwayMode.Size = New System.Drawing.Size(100, 13)
        Me.lblTimersSystemCallAwayMode.TabIndex = 30
        Me.lblTimersSystemCallAwayMode.Text = "System Away Mode"
        '
        'lblSeconds
        '
        Me.lblSeconds.AutoSize = True
        Me.lblSeconds.BackColor = System.Drawing.SystemColors.Control
        Me.lblSeconds.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblSeconds.Location = New System.Drawing.Point(233, 104)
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
        Me.lblTimersSystemCallInterval.Location = New System.Drawing.Point(16, 104)
        Me.lblTimersSystemCallInterval.Name = "lblTimersSystemCallInterval"
        Me.lblTimersSystemCallInterval.Size = New System.Drawing.Size(79, 13)
        Me.lblTimersSystemCallInterval.TabIndex = 27
        Me.lblTimersSystemCallInterval.Text = "System Interval"
        '
        'lblTimersSystemCallRepeat
        '
        Me.lblTimersSystemCallRepeat.AutoSize = True
        Me.lblTimersSystemCallRepeat.Location = New System.Drawing.Point(16, 77)
        Me.lblTimersSystemCallRepeat.Name = "lblTimersSystemCallRepeat"
        Me.lblTimersSystemCallRepeat.Size = New System.Drawing.Size(79, 13)
        Me.lblTimersSystemCallRepeat.TabIndex = 25
        Me.lblTimersSystemCallRepeat.Text = "System Repeat"
        '
        'txtTimersSystemCallInterval
        '
        Me.txtTimersSystemCallInterval.Location = New System.Drawing.Point(124, 101)
        Me.txtTimersSystemCallInterval.MaxLength = 3
        Me.txtTimersSystemCallInterval.Name = "txtTimersSystemCallInterval"
        Me.txtTimersSystemCallInterval.Size = New System.Drawing.Size(104, 20)
        Me.txtTimersSystemCallInterval.TabIndex = 28
        '
        'txtTimersSystemCallRepeat
        '
        Me.txtTimersSystemCallRepeat.Location = New System.Drawing.Point(124, 77)
        Me.txtTimersSystemCallRepeat.MaxLength = 2
        Me.txtTimersSystemCallRepeat.Name = "txtTimersSystemCallRepeat"
        Me.txtTimersSystemCallRepeat.Size = New System.Drawing.Size(104, 20)
        Me.txtTimersSystemCallRepeat.TabIndex = 26
        '
        'lblTimersOverdueDay
        '
        Me.lblTimersOverdueDay.AutoSize = True
        Me.lblTimersOverdueDay.Location = New System.Drawing.Point(124, 232)
        Me.lblTimersOverdueDay.Name = "lblTimersOverdueDay"
        Me.lblTimersOverdueDay.Size = New System.Drawing.Size(26, 13)
        Me.lblTimersOverdueDay.TabIndex = 58
        Me.lblTimersOverdueDay.Text = "Day"
        '
        'lblTimersOverdueHour
        '
        Me.lblTimersOverdueHour.AutoSize = True
        Me.lblTimersOverdueHour.Location = New System.Drawing.Point(356, 232)
        Me.lblTimersOverdueHour.Name = "lblTimersOverdueHour"
        Me.lblTimersOverdueHour.Size = New System.Drawing.Size(30, 13)
        Me.lblTimersOverdueHour.TabIndex = 60
        Me.lblTimersOverdueHour.Text = "Hour"
        '
        'lblTimersOverdueMinute
        '
        Me.lblTimersOverdueMinute.AutoSize = True
        Me.lblTimersOverdueMinute.Location = New System.Drawing.Point(436, 232)
        Me.lblTimersOverdueMinute.Name = "lblTimersOverdueMinute"
        Me.lblTimersOverdueMinute.Size = New System.Drawing.Size(39, 13)
        Me.lblTimersOverdueMinute.TabIndex = 61
        Me.lblTimersOverdueMinute.Text = "Minute"
        '
        'lblTimersTestCallDay
        '
        Me.lblTimersTestCallDay.AutoSize = True
        Me.lblTimersTestCallDay.Location = New System.Drawing.Point(124, 172)
        Me.lblTimersTestCallDay.Name = "lblTimersTestCallDay"
        Me.lblTimersTestCallDay.Size = New System.Drawing.Size(26, 13)
        Me.lblTimersTestCallDay.TabIndex = 33
        Me.lblTimersTestCallDay.Text = "Day"
        '
        'lblTimersTestCallHour
        '
        Me.lblTimersTestCallHour.AutoSize = True
        Me.lblTimersTestCallHour.Location = New System.Drawing.Point(356, 172)
        Me.lblTimersTestCallHour.Name = "lblTimersTestCallHour"
        Me.lblTimersTestCallHour.Size = New System.Drawing.Size(30, 13)
        Me.lblTimersTestCallHour.TabIndex = 35
        Me.lblTimersTestCallHour.Text = "Hour"
        '
        'lblTimersTestCallMinute
        '
        Me.lblTimersTestCallMinute.AutoSize = True
        Me.lblTimersTestCallMinute.Location = New System.Drawing.Point(436, 172)
        Me.lblTimersTestCallMinute.Name = "lblTimersTestCallMinute"
        Me.lblTimersTestCallMinute.Size = New System.Drawing.Size(39, 13)
        Me.lblTimersTestCallMinute.TabIndex = 36
        Me.lblTimersTestCallMinute.Text = "Minute"
        '
        'cboTimersOverdueMinute
        '
        Me.cboTimersOverdueMinute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersOverdueMinute.Location = New System.Drawing.Point(436, 250)
        Me.cboTimersOverdueMinute.MaxDropDownItems = 30
        Me.cboTimersOverdueMinute.Name = "cboTimersOverdueMinute"
        Me.cboTimersOverdueMinute.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersOverdueMinute.TabIndex = 66
        '
        'cboTimersOverdueHour
        '
        Me.cboTimersOverdueHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersOverdueHour.Location = New System.Drawing.Point(356, 250)
        Me.cboTimersOverdueHour.MaxDropDownItems = 25
        Me.cboTimersOverdueHour.Name = "cboTimersOverdueHour"
        Me.cboTimersOverdueHour.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersOverdueHour.TabIndex = 65
        '
        'cboTimersOverdueDay
        '
        Me.cboTimersOverdueDay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersOverdueDay.Location = New System.Drawing.Point(124, 250)
        Me.cboTimersOverdueDay.MaxDropDownItems = 10
        Me.cboTimersOverdueDay.Name = "cboTimersOverdueDay"
        Me.cboTimersOverdueDay.Size = New System.Drawing.Size(104, 21)
        Me.cboTimersOverdueDay.TabIndex = 63
        '
        'cboTimersTestCallMinute
        '
        Me.cboTimersTestCallMinute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersTestCallMinute.Location = New System.Drawing.Point(436, 190)
        Me.cboTimersTestCallMinute.MaxDropDownItems = 30
        Me.cboTimersTestCallMinute.Name = "cboTimersTestCallMinute"
        Me.cboTimersTestCallMinute.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersTestCallMinute.TabIndex = 41
        '
        'cboTimersTestCallHour
        '
        Me.cboTimersTestCallHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersTestCallHour.Location = New System.Drawing.Point(356, 190)
        Me.cboTimersTestCallHour.MaxDropDownItems = 25
        Me.cboTimersTestCallHour.Name = "cboTimersTestCallHour"
        Me.cboTimersTestCallHour.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersTestCallHour.TabIndex = 40
        '
        'cboTimersTestCallDay
        '
        Me.cboTimersTestCallDay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersTestCallDay.Location = New System.Drawing.Point(124, 190)
        Me.cboTimersTestCallDay.MaxDropDownItems = 10
        Me.cboTimersTestCallDay.Name = "cboTimersTestCallDay"
        Me.cboTimersTestCallDay.Size = New System.Drawing.Size(104, 21)
        Me.cboTimersTestCallDay.TabIndex = 38
        '
        'lblTimersSystemDay
        '
        Me.lblTimersSystemDay.AutoSize = True
        Me.lblTimersSystemDay.Location = New System.Drawing.Point(124, 30)
        Me.lblTimersSystemDay.Name = "lblTimersSystemDay"
        Me.lblTimersSystemDay.Size = New System.Drawing.Size(26, 13)
        Me.lblTimersSystemDay.TabIndex = 1
        Me.lblTimersSystemDay.Text = "Day"
        '
        'lblTimersSystemCallHour
        '
        Me.lblTimersSystemCallHour.AutoSize = True
        Me.lblTimersSystemCallHour.Location = New System.Drawing.Point(356, 30)
        Me.lblTimersSystemCallHour.Name = "lblTimersSystemCallHour"
        Me.lblTimersSystemCallHour.Size = New System.Drawing.Size(30, 13)
        Me.lblTimersSystemCallHour.TabIndex = 3
        Me.lblTimersSystemCallHour.Text = "Hour"
        '
        'lblTimersSystemCallMinute
        '
        Me.lblTimersSystemCallMinute.AutoSize = True
        Me.lblTimersSystemCallMinute.Location = New System.Drawing.Point(436, 30)
        Me.lblTimersSystemCallMinute.Name = "lblTimersSystemCallMinute"
        Me.lblTimersSystemCallMinute.Size = New System.Drawing.Size(39, 13)
        Me.lblTimersSystemCallMinute.TabIndex = 4
        Me.lblTimersSystemCallMinute.Text = "Minute"
        '
        'cboTimersSystemCallMinute
        '
        Me.cboTimersSystemCallMinute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCallMinute.Location = New System.Drawing.Point(436, 48)
        Me.cboTimersSystemCallMinute.MaxDropDownItems = 30
        Me.cboTimersSystemCallMinute.Name = "cboTimersSystemCallMinute"
        Me.cboTimersSystemCallMinute.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersSystemCallMinute.TabIndex = 9
        '
        'cboTimersSystemCallHour
        '
        Me.cboTimersSystemCallHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCallHour.Location = New System.Drawing.Point(356, 48)
        Me.cboTimersSystemCallHour.MaxDropDownItems = 25
        Me.cboTimersSystemCallHour.Name = "cboTimersSystemCallHour"
        Me.cboTimersSystemCallHour.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersSystemCallHour.TabIndex = 8
        '
        'cboTimersSystemCallDay
        '
        Me.cboTimersSystemCallDay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCallDay.Location = New System.Drawing.Point(124, 48)
        Me.cboTimersSystemCallDay.MaxDropDownItems = 10
        Me.cboTimersSystemCallDay.Name = "cboTimersSystemCallDay"
        Me.cboTimersSystemCallDay.Size = New System.Drawing.Size(104, 21)
        Me.cboTimersSystemCallDay.TabIndex = 6
        '
        'lblTimersOverdueTime
        '
        Me.lblTimersOverdueTime.AutoSize = True
        Me.lblTimersOverdueTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimersOverdueTime.Location = New System.Drawing.Point(18, 253)
        Me.lblTimersOverdueTime.Name = "lblTimersOverdueTime"
        Me.lblTimersOverdueTime.Size = New System.Drawing.Size(55, 13)
        Me.lblTimersOverdueTime.TabIndex = 57
        Me.lblTimersOverdueTime.Text = "Overdue"
        '
        'lblTimersTestCallTime
        '
        Me.lblTimersTestCallTime.AutoSize = True
        Me.lblTimersTestCallTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimersTestCallTime.Location = New System.Drawing.Point(16, 193)
        Me.lblTimersTestCallTime.Name = "lblTimersTestCallTime"
        Me.lblTimersTestCallTime.Size = New System.Drawing.Size(57, 13)
        Me.lblTimersTestCallTime.TabIndex = 32
        Me.lblTimersTestCallTime.Text = "Test Call"
        '
        'lblTimersSystemCallTime
        '
        Me.lblTimersSystemCallTime.AutoSize = True
        Me.lblTimersSystemCallTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimersSystemCallTime.Location = New System.Drawing.Point(16, 51)
        Me.lblTimersSystemCallTime.Name = "lblTimersSystemCallTime"
        Me.lblTimersSystemCallTime.Size = New System.Drawing.Size(72, 13)
        Me.lblTimersSystemCallTime.TabIndex = 0
        Me.lblTimersSystemCallTime.Text = "System Call"
        '
        'pageMediMinderTimers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.grpTimers)
        Me.Name = "pageMediMinderTimers"
        Me.Size = New System.Drawing.Size(800, 600)
        Me.grpTimers.ResumeLayout(False)
        Me.grpTimers.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpTimers As System.Windows.Forms.GroupBox
    Friend WithEvents lblTimersSystemDay As System.Windows.Forms.Label
    Friend WithEvents lblTimersSystemCallHour As System.Windows.Forms.Label
    Friend WithEvents lblTimersSystemCallMinute As System.Windows.Forms.Label
    Friend WithEvents cboTimersSystemCallMinute As System.Windows.Forms.ComboBox
    Friend WithEvents cboTimersSystemCallHour As System.Windows.Forms.ComboBox
    Friend WithEvents cboTimersSystemCallDay As System.Windows.Forms.ComboBox
    Friend WithEvents lblTimersOverdueTime As System.Windows.Forms.Label
    Friend WithEvents lblTimersTestCallTime As System.Windows.Forms.Label
    Friend WithEvents lblTimersSystemCallTime As System.Windows.Forms.Label
    Friend WithEvents cboTimersOverdueMinute As System.Windows.Forms.ComboBox
    Friend WithEvents cboTimersOverdueHour As System.Windows.Forms.ComboBox
    Friend WithEvents cboTimersOverdueDay As System.Windows.Forms.ComboBox
    Friend WithEvents cboTimersTestCallMinute As System.Windows.Forms.ComboBox
    Friend WithEvents cboTimersTestCallHour As System.Windows.Forms.ComboBox
    Friend WithEvents cboTimersTestCallDay As System.Windows.Forms.ComboBox
    Friend WithEvents lblTimersOverdueDay As System.Windows.Forms.Label
    Friend WithEvents lblTimersOverdueHour As System.Windows.Forms.Label
    Friend WithEvents lblTimersOverdueMinute As System.Windows.Forms.Label
    Friend WithEvents lblTimersTestCallDay As System.Windows.Forms.Label
    Friend WithEvents lblTimersTestCallHour As System.Windows.Forms.Label
    Friend WithEvents lblTimersTestCallMinute As System.Windows.Forms.Label
    Friend WithEvents lblTimersSystemCallInterval As System.Windows.Forms.Label
    Friend WithEvents lblTimersSystemCallRepeat As System.Windows.Forms.Label
    Friend WithEvents txtTimersSystemCallInterval As System.Windows.Forms.TextBox
    Friend WithEvents txtTimersSystemCallRepeat As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSeconds As System.Windows.Forms.Label
    Friend WithEvents lblTimersSystemCallAwayMode As System.Windows.Forms.Label
    Friend WithEvents cboTimersSystemCallAwayMode As System.Windows.Forms.ComboBox
    Friend WithEvents cboTimersOverdueWeeks As System.Windows.Forms.ComboBox
    Friend WithEvents cboTimersTestCallWeeks As System.Windows.Forms.ComboBox
    Friend WithEvents lblTimersSystemCallWeeks As System.Windows.Forms.Label
    Friend WithEvents cboTimersSystemCallWeeks As System.Windows.Forms.ComboBox
    Friend WithEvents lblTimersOverdueWeeks As System.Windows.Forms.Label
    Friend WithEvents lblTimersTestCallWeeks As System.Windows.Forms.Label

End Class
