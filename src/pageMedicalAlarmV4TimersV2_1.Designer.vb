<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pageMedicalAlarmV4TimersV2_1
    Inherits pageMedicalAlarmV4Timers

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblTimersSystemCallWeeks = New System.Windows.Forms.Label()
        Me.cboTimersSystemCall1Weeks = New System.Windows.Forms.ComboBox()
        Me.cboTimersSystemCall2Weeks = New System.Windows.Forms.ComboBox()
        Me.cboTimersSystemCall3Weeks = New System.Windows.Forms.ComboBox()
        Me.cboTimersSystemCall4Weeks = New System.Windows.Forms.ComboBox()
        Me.lblTimersSystemAwayMode = New System.Windows.Forms.Label()
        Me.cboTimersSystemAwayMode = New System.Windows.Forms.ComboBox()
        Me.grpTimers.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpTimers
        '
        Me.grpTimers.Controls.Add(Me.lblTimersSystemCallWeeks)
        Me.grpTimers.Controls.Add(Me.cboTimersSystemCall1Weeks)
        Me.grpTimers.Controls.Add(Me.cboTimersSystemCall2Weeks)
        Me.grpTimers.Controls.Add(Me.cboTimersSystemCall3Weeks)
        Me.grpTimers.Controls.Add(Me.cboTimersSystemCall4Weeks)
        Me.grpTimers.Controls.Add(Me.lblTimersSystemAwayMode)
        Me.grpTimers.Controls.Add(Me.cboTimersSystemAwayMode)
        '
        'lblTimersSystemCallWeeks
        '
        Me.lblTimersSystemCallWeeks.AutoSize = True
        Me.lblTimersSystemCallWeeks.Location = New System.Drawing.Point(368, 38)
        Me.lblTimersSystemCallWeeks.Name = "lblTimersSystemCallWeeks"
        Me.lblTimersSystemCallWeeks.Size = New System.Drawing.Size(41, 13)
        Me.lblTimersSystemCallWeeks.TabIndex = 100
        Me.lblTimersSystemCallWeeks.Text = "Weeks"
        '
        'cboTimersSystemCall1Weeks
        '
        Me.cboTimersSystemCall1Weeks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCall1Weeks.Location = New System.Drawing.Point(368, 56)
        Me.cboTimersSystemCall1Weeks.MaxDropDownItems = 10
        Me.cboTimersSystemCall1Weeks.Name = "cboTimersSystemCall1Weeks"
        Me.cboTimersSystemCall1Weeks.Size = New System.Drawing.Size(112, 21)
        Me.cboTimersSystemCall1Weeks.TabIndex = 101
        '
        'cboTimersSystemCall2Weeks
        '
        Me.cboTimersSystemCall2Weeks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCall2Weeks.Location = New System.Drawing.Point(368, 80)
        Me.cboTimersSystemCall2Weeks.MaxDropDownItems = 10
        Me.cboTimersSystemCall2Weeks.Name = "cboTimersSystemCall2Weeks"
        Me.cboTimersSystemCall2Weeks.Size = New System.Drawing.Size(112, 21)
        Me.cboTimersSystemCall2Weeks.TabIndex = 102
        '
        'cboTimersSystemCall3Weeks
        '
        Me.cboTimersSystemCall3Weeks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCall3Weeks.Location = New System.Drawing.Point(368, 104)
        Me.cboTimersSystemCall3Weeks.MaxDropDownItems = 10
        Me.cboTimersSystemCall3Weeks.Name = "cboTimersSystemCall3Weeks"
        Me.cboTimersSystemCall3Weeks.Size = New System.Drawing.Size(112, 21)
        Me.cboTimersSystemCall3Weeks.TabIndex = 103
        '
        'cboTimersSystemCall4Weeks
        '
        Me.cboTimersSystemCall4Weeks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemCall4Weeks.Location = New System.Drawing.Point(368, 128)
        Me.cboTimersSystemCall4Weeks.MaxDropDownItems = 10
        Me.cboTimersSystemCall4Weeks.Name = "cboTimersSystemCall4Weeks"
        Me.cboTimersSystemCall4Weeks.Size = New System.Drawing.Size(112, 21)
        Me.cboTimersSystemCall4Weeks.TabIndex = 104
        '
        'lblTimersSystemAwayMode
        '
        Me.lblTimersSystemAwayMode.AutoSize = True
        Me.lblTimersSystemAwayMode.Location = New System.Drawing.Point(288, 162)
        Me.lblTimersSystemAwayMode.Name = "lblTimersSystemAwayMode"
        Me.lblTimersSystemAwayMode.Size = New System.Drawing.Size(61, 13)
        Me.lblTimersSystemAwayMode.TabIndex = 105
        Me.lblTimersSystemAwayMode.Text = "Away Mode"
        '
        'cboTimersSystemAwayMode
        '
        Me.cboTimersSystemAwayMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimersSystemAwayMode.Location = New System.Drawing.Point(368, 160)
        Me.cboTimersSystemAwayMode.Name = "cboTimersSystemAwayMode"
        Me.cboTimersSystemAwayMode.Size = New System.Drawing.Size(112, 21)
        Me.cboTimersSystemAwayMode.TabIndex = 106
        '
        'pageMedicalAlarmV4TimersV2_1
        '
        Me.Name = "pageMedicalAlarmV4TimersV2_1"
        Me.grpTimers.ResumeLayout(False)
        Me.grpTimers.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblTimersSystemCallWeeks As Label
    Friend WithEvents cboTimersSystemCall1Weeks As ComboBox
    Friend WithEvents cboTimersSystemCall2Weeks As ComboBox
    Friend WithEvents cboTimersSystemCall3Weeks As ComboBox
    Friend WithEvents cboTimersSystemCall4Weeks As ComboBox
    Friend WithEvents lblTimersSystemAwayMode As Label
    Friend WithEvents cboTimersSystemAwayMode As ComboBox
End Class
