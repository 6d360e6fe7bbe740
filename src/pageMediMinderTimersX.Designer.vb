<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pageMediMinderTimersX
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
        Me.cboTimersSystemCallAwayMode = New System.Windows.Forms.ComboBox()
        Me.lblTimersSystemCallAwayMode = New System.Windows.Forms.Label()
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
        Me.cboTimersOverdueMinute = New System.Windows.Forms.ComboBox()
        Me.cboTimersOverdueHour = New System.Windows.Forms.ComboBox()
        Me.cboTimersOverdueDay = New System.Windows.Forms.ComboBox()
        Me.cboTimersTestCallMinute = New System.Windows.Forms.ComboBox()
        Me.cboTimersTestCallHour = New System.Windows.Forms.ComboBox()
        Me.cboTimersTestCallDay = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboTimersSystemCallMinute = New System.Windows.Forms.ComboBox()
        Me.cboTimersSystemCallHour = New System.Windows.Forms.ComboBox()
        Me.cboTimersSystemCallDay = New System.Windows.Forms.ComboBox()
        Me.lblTimersOverdueTime = New System.Windows.Forms.Label()
        Me.lblTimersTestCallTime = New System.Windows.Forms.Label()
        Me.lblTimersSystemCallTime = New System.Windows.Forms.Label()
        Me.grpTimers.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpTimers
        '
        Me.grpTimers.Controls.Add(Me.cboTimersSystemCallAwayMode)
        Me.grpTimers.Controls.Add(Me.lblTimersSystemCallAwayMode)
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
        Me.grpTimers.Controls.Add(Me.cboTimersOverdueMinute)
        Me.grpTimers.Controls.Add(Me.cboTimersOverdueHour)
        Me.grpTimers.Controls.Add(Me.cboTimersOverdueDay)
        Me.grpTimers.Controls.Add(Me.cboTimersTestCallMinute)
        Me.grpTimers.Controls.Add(Me.cboTimersTestCallHour)
        Me.grpTimers.Controls.Add(Me.cboTimersTestCallDay)
        Me.grpTimers.Controls.Add(Me.Label6)
        Me.grpTimers.Controls.Add(Me.Label2)
        Me.grpTimers.Controls.Add(Me.Label1)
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
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(124, 232)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(26, 13)
        Me.Label22.TabIndex = 58
        Me.Label22.Text = "Day"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(236, 232)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(30, 13)
        Me.Label23.TabIndex = 60
        Me.Label23.Text = "Hour"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(316, 232)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(39, 13)
        Me.Label24.TabIndex = 61
        Me.Label24.Text = "Minute"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(124, 172)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(26, 13)
        Me.Label19.TabIndex = 33
        Me.Label19.Text = "Day"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(236, 172)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(30, 13)
        Me.Label20.TabIndex = 35
        Me.Label20.Text = "Hour"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(316, 172)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(39, 13)
        Me.Label21.TabIndex = 36
        Me.Label21.Text = "Minute"
        '
        'cboTimersOverdueMinute
        '
        Me.cboTimersOverdueMinute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersOverdueMinute.Location = New System.Drawing.Point(316, 250)
        Me.cboTimersOverdueMinute.MaxDropDownItems = 30
        Me.cboTimersOverdueMinute.Name = "cboTimersOverdueMinute"
        Me.cboTimersOverdueMinute.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersOverdueMinute.TabIndex = 66
        '
        'cboTimersOverdueHour
        '
        Me.cboTimersOverdueHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersOverdueHour.Location = New System.Drawing.Point(236, 250)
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
        Me.cboTimersTestCallMinute.Location = New System.Drawing.Point(316, 190)
        Me.cboTimersTestCallMinute.MaxDropDownItems = 30
        Me.cboTimersTestCallMinute.Name = "cboTimersTestCallMinute"
        Me.cboTimersTestCallMinute.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersTestCallMinute.TabIndex = 41
        '
        'cboTimersTestCallHour
        '
        Me.cboTimersTestCallHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersTestCallHour.Location = New System.Drawing.Point(236, 190)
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
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(124, 30)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(26, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Day"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(236, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Hour"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(316, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Minute"
        '
        'cboTimersSystemCallMinute
        '
        Me.cboTimersSystemCallMinute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCallMinute.Location = New System.Drawing.Point(316, 48)
        Me.cboTimersSystemCallMinute.MaxDropDownItems = 30
        Me.cboTimersSystemCallMinute.Name = "cboTimersSystemCallMinute"
        Me.cboTimersSystemCallMinute.Size = New System.Drawing.Size(72, 21)
        Me.cboTimersSystemCallMinute.TabIndex = 9
        '
        'cboTimersSystemCallHour
        '
        Me.cboTimersSystemCallHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCallHour.Location = New System.Drawing.Point(236, 48)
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
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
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
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lblTimersSystemCallInterval As System.Windows.Forms.Label
    Friend WithEvents lblTimersSystemCallRepeat As System.Windows.Forms.Label
    Friend WithEvents txtTimersSystemCallInterval As System.Windows.Forms.TextBox
    Friend WithEvents txtTimersSystemCallRepeat As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSeconds As System.Windows.Forms.Label
    Friend WithEvents lblTimersSystemCallAwayMode As System.Windows.Forms.Label
    Friend WithEvents cboTimersSystemCallAwayMode As System.Windows.Forms.ComboBox

End Class
