<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class pageMediMinder4GSystem
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(disposing As Boolean)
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(pageMediMinder4GSystem))
        Me.cboSystemListenPin = New System.Windows.Forms.ComboBox()
        Me.grpSystem = New System.Windows.Forms.GroupBox()
        Me.txtSystemLineBalance = New System.Windows.Forms.TextBox()
        Me.cboSystemRS232BaudRate = New System.Windows.Forms.ComboBox()
        Me.lblSystemRS232BaudRate = New System.Windows.Forms.Label()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.cboSystemRadioRepeater = New System.Windows.Forms.ComboBox()
        Me.lblSystemRadioRepeater = New System.Windows.Forms.Label()
        Me.lblSystemReportPreTime_mS = New System.Windows.Forms.Label()
        Me.txtSystemReportPreTime = New System.Windows.Forms.TextBox()
        Me.lblSystemReportPreTime = New System.Windows.Forms.Label()
        Me.lblSystemReportBetweenTime_mS = New System.Windows.Forms.Label()
        Me.lblSystemReportQuiteTime_mS = New System.Windows.Forms.Label()
        Me.lblSystemReportToneTime_mS = New System.Windows.Forms.Label()
        Me.txtSystemReportBetweenTime = New System.Windows.Forms.TextBox()
        Me.lblSystemReportBetweenTime = New System.Windows.Forms.Label()
        Me.txtSystemReportQuiteTime = New System.Windows.Forms.TextBox()
        Me.lblSystemReportQuiteTime = New System.Windows.Forms.Label()
        Me.txtSystemReportToneTime = New System.Windows.Forms.TextBox()
        Me.lblSystemReportToneTime = New System.Windows.Forms.Label()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.tkbSystenSpeakerVolume = New System.Windows.Forms.TrackBar()
        Me.tkbSystemMicrophoneSensitivity = New System.Windows.Forms.TrackBar()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblSystemListenPin = New System.Windows.Forms.Label()
        Me.lblSystemSpeakerVolume = New System.Windows.Forms.Label()
        Me.lblSystemMicrophoneSensitivity = New System.Windows.Forms.Label()
        Me.lblSystemLightDim = New System.Windows.Forms.Label()
        Me.cboSystemMicrophoneSensitivity = New System.Windows.Forms.ComboBox()
        Me.cboSystemSpeakerVolume = New System.Windows.Forms.ComboBox()
        Me.cboSystemLightDim = New System.Windows.Forms.ComboBox()
        Me.lblSystemLineBalance = New System.Windows.Forms.Label()
        Me.grpSystem.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tkbSystenSpeakerVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tkbSystemMicrophoneSensitivity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboSystemListenPin
        '
        Me.cboSystemListenPin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSystemListenPin.Location = New System.Drawing.Point(167, 52)
        Me.cboSystemListenPin.Name = "cboSystemListenPin"
        Me.cboSystemListenPin.Size = New System.Drawing.Size(128, 21)
        Me.cboSystemListenPin.TabIndex = 3
        '
        'grpSystem
        '
        Me.grpSystem.Controls.Add(Me.txtSystemLineBalance)
        Me.grpSystem.Controls.Add(Me.cboSystemRS232BaudRate)
        Me.grpSystem.Controls.Add(Me.lblSystemRS232BaudRate)
        Me.grpSystem.Controls.Add(Me.PictureBox8)
        Me.grpSystem.Controls.Add(Me.cboSystemRadioRepeater)
        Me.grpSystem.Controls.Add(Me.lblSystemRadioRepeater)
        Me.grpSystem.Controls.Add(Me.lblSystemReportPreTime_mS)
        Me.grpSystem.Controls.Add(Me.txtSystemReportPreTime)
        Me.grpSystem.Controls.Add(Me.lblSystemReportPreTime)
        Me.grpSystem.Controls.Add(Me.lblSystemReportBetweenTime_mS)
        Me.grpSystem.Controls.Add(Me.lblSystemReportQuiteTime_mS)
        Me.grpSystem.Controls.Add(Me.lblSystemReportToneTime_mS)
        Me.grpSystem.Controls.Add(Me.txtSystemReportBetweenTime)
        Me.grpSystem.Controls.Add(Me.lblSystemReportBetweenTime)
        Me.grpSystem.Controls.Add(Me.txtSystemReportQuiteTime)
        Me.grpSystem.Controls.Add(Me.lblSystemReportQuiteTime)
        Me.grpSystem.Controls.Add(Me.txtSystemReportToneTime)
        Me.grpSystem.Controls.Add(Me.lblSystemReportToneTime)
        Me.grpSystem.Controls.Add(Me.PictureBox5)
        Me.grpSystem.Controls.Add(Me.tkbSystenSpeakerVolume)
        Me.grpSystem.Controls.Add(Me.tkbSystemMicrophoneSensitivity)
        Me.grpSystem.Controls.Add(Me.PictureBox4)
        Me.grpSystem.Controls.Add(Me.PictureBox6)
        Me.grpSystem.Controls.Add(Me.PictureBox2)
        Me.grpSystem.Controls.Add(Me.PictureBox1)
        Me.grpSystem.Controls.Add(Me.lblSystemListenPin)
        Me.grpSystem.Controls.Add(Me.cboSystemListenPin)
        Me.grpSystem.Controls.Add(Me.lblSystemSpeakerVolume)
        Me.grpSystem.Controls.Add(Me.lblSystemMicrophoneSensitivity)
        Me.grpSystem.Controls.Add(Me.lblSystemLightDim)
        Me.grpSystem.Controls.Add(Me.cboSystemMicrophoneSensitivity)
        Me.grpSystem.Controls.Add(Me.cboSystemSpeakerVolume)
        Me.grpSystem.Controls.Add(Me.cboSystemLightDim)
        Me.grpSystem.Controls.Add(Me.lblSystemLineBalance)
        Me.grpSystem.Location = New System.Drawing.Point(16, 16)
        Me.grpSystem.Name = "grpSystem"
        Me.grpSystem.Size = New System.Drawing.Size(750, 625)
        Me.grpSystem.TabIndex = 0
        Me.grpSystem.TabStop = False
        Me.grpSystem.Text = "[_S] System"
        '
        'txtSystemLineBalance
        '
        Me.txtSystemLineBalance.Location = New System.Drawing.Point(167, 144)
        Me.txtSystemLineBalance.MaxLength = 4
        Me.txtSystemLineBalance.Name = "txtSystemLineBalance"
        Me.txtSystemLineBalance.Size = New System.Drawing.Size(128, 20)
        Me.txtSystemLineBalance.TabIndex = 45
        '
        'cboSystemRS232BaudRate
        '
        Me.cboSystemRS232BaudRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSystemRS232BaudRate.Location = New System.Drawing.Point(167, 179)
        Me.cboSystemRS232BaudRate.Name = "cboSystemRS232BaudRate"
        Me.cboSystemRS232BaudRate.Size = New System.Drawing.Size(128, 21)
        Me.cboSystemRS232BaudRate.TabIndex = 13
        '
        'lblSystemRS232BaudRate
        '
        Me.lblSystemRS232BaudRate.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemRS232BaudRate.Location = New System.Drawing.Point(16, 179)
        Me.lblSystemRS232BaudRate.Name = "lblSystemRS232BaudRate"
        Me.lblSystemRS232BaudRate.Size = New System.Drawing.Size(136, 20)
        Me.lblSystemRS232BaudRate.TabIndex = 12
        Me.lblSystemRS232BaudRate.Text = "[r2] RS232 Baud Rate"
        Me.lblSystemRS232BaudRate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(315, 176)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox8.TabIndex = 44
        Me.PictureBox8.TabStop = False
        '
        'cboSystemRadioRepeater
        '
        Me.cboSystemRadioRepeater.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSystemRadioRepeater.Location = New System.Drawing.Point(167, 336)
        Me.cboSystemRadioRepeater.Name = "cboSystemRadioRepeater"
        Me.cboSystemRadioRepeater.Size = New System.Drawing.Size(128, 21)
        Me.cboSystemRadioRepeater.TabIndex = 27
        '
        'lblSystemRadioRepeater
        '
        Me.lblSystemRadioRepeater.AutoSize = True
        Me.lblSystemRadioRepeater.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemRadioRepeater.Location = New System.Drawing.Point(17, 339)
        Me.lblSystemRadioRepeater.Name = "lblSystemRadioRepeater"
        Me.lblSystemRadioRepeater.Size = New System.Drawing.Size(97, 13)
        Me.lblSystemRadioRepeater.TabIndex = 26
        Me.lblSystemRadioRepeater.Text = "[rr] Radio Repeater"
        Me.lblSystemRadioRepeater.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSystemReportPreTime_mS
        '
        Me.lblSystemReportPreTime_mS.AllowDrop = True
        Me.lblSystemReportPreTime_mS.AutoSize = True
        Me.lblSystemReportPreTime_mS.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemReportPreTime_mS.Location = New System.Drawing.Point(230, 216)
        Me.lblSystemReportPreTime_mS.Name = "lblSystemReportPreTime_mS"
        Me.lblSystemReportPreTime_mS.Size = New System.Drawing.Size(42, 13)
        Me.lblSystemReportPreTime_mS.TabIndex = 16
        Me.lblSystemReportPreTime_mS.Text = "x 10mS"
        Me.lblSystemReportPreTime_mS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSystemReportPreTime
        '
        Me.txtSystemReportPreTime.Location = New System.Drawing.Point(168, 213)
        Me.txtSystemReportPreTime.MaxLength = 4
        Me.txtSystemReportPreTime.Name = "txtSystemReportPreTime"
        Me.txtSystemReportPreTime.Size = New System.Drawing.Size(60, 20)
        Me.txtSystemReportPreTime.TabIndex = 15
        '
        'lblSystemReportPreTime
        '
        Me.lblSystemReportPreTime.AllowDrop = True
        Me.lblSystemReportPreTime.AutoSize = True
        Me.lblSystemReportPreTime.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemReportPreTime.Location = New System.Drawing.Point(17, 216)
        Me.lblSystemReportPreTime.Name = "lblSystemReportPreTime"
        Me.lblSystemReportPreTime.Size = New System.Drawing.Size(103, 13)
        Me.lblSystemReportPreTime.TabIndex = 14
        Me.lblSystemReportPreTime.Text = "[rP] Report Pre Time"
        Me.lblSystemReportPreTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSystemReportBetweenTime_mS
        '
        Me.lblSystemReportBetweenTime_mS.AllowDrop = True
        Me.lblSystemReportBetweenTime_mS.AutoSize = True
        Me.lblSystemReportBetweenTime_mS.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemReportBetweenTime_mS.Location = New System.Drawing.Point(230, 300)
        Me.lblSystemReportBetweenTime_mS.Name = "lblSystemReportBetweenTime_mS"
        Me.lblSystemReportBetweenTime_mS.Size = New System.Drawing.Size(42, 13)
        Me.lblSystemReportBetweenTime_mS.TabIndex = 25
        Me.lblSystemReportBetweenTime_mS.Text = "x 10mS"
        Me.lblSystemReportBetweenTime_mS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSystemReportQuiteTime_mS
        '
        Me.lblSystemReportQuiteTime_mS.AllowDrop = True
        Me.lblSystemReportQuiteTime_mS.AutoSize = True
        Me.lblSystemReportQuiteTime_mS.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemReportQuiteTime_mS.Location = New System.Drawing.Point(230, 272)
        Me.lblSystemReportQuiteTime_mS.Name = "lblSystemReportQuiteTime_mS"
        Me.lblSystemReportQuiteTime_mS.Size = New System.Drawing.Size(42, 13)
        Me.lblSystemReportQuiteTime_mS.TabIndex = 22
        Me.lblSystemReportQuiteTime_mS.Text = "x 10mS"
        Me.lblSystemReportQuiteTime_mS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSystemReportToneTime_mS
        '
        Me.lblSystemReportToneTime_mS.AllowDrop = True
        Me.lblSystemReportToneTime_mS.AutoSize = True
        Me.lblSystemReportToneTime_mS.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemReportToneTime_mS.Location = New System.Drawing.Point(230, 244)
        Me.lblSystemReportToneTime_mS.Name = "lblSystemReportToneTime_mS"
        Me.lblSystemReportToneTime_mS.Size = New System.Drawing.Size(42, 13)
        Me.lblSystemReportToneTime_mS.TabIndex = 19
        Me.lblSystemReportToneTime_mS.Text = "x 10mS"
        Me.lblSystemReportToneTime_mS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSystemReportBetweenTime
        '
        Me.txtSystemReportBetweenTime.Location = New System.Drawing.Point(168, 297)
        Me.txtSystemReportBetweenTime.MaxLength = 4
        Me.txtSystemReportBetweenTime.Name = "txtSystemReportBetweenTime"
        Me.txtSystemReportBetweenTime.Size = New System.Drawing.Size(60, 20)
        Me.txtSystemReportBetweenTime.TabIndex = 24
        '
        'lblSystemReportBetweenTime
        '
        Me.lblSystemReportBetweenTime.AllowDrop = True
        Me.lblSystemReportBetweenTime.AutoSize = True
        Me.lblSystemReportBetweenTime.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemReportBetweenTime.Location = New System.Drawing.Point(17, 300)
        Me.lblSystemReportBetweenTime.Name = "lblSystemReportBetweenTime"
        Me.lblSystemReportBetweenTime.Size = New System.Drawing.Size(128, 13)
        Me.lblSystemReportBetweenTime.TabIndex = 23
        Me.lblSystemReportBetweenTime.Text = "[rb] Report Between Time"
        Me.lblSystemReportBetweenTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSystemReportQuiteTime
        '
        Me.txtSystemReportQuiteTime.Location = New System.Drawing.Point(168, 269)
        Me.txtSystemReportQuiteTime.MaxLength = 4
        Me.txtSystemReportQuiteTime.Name = "txtSystemReportQuiteTime"
        Me.txtSystemReportQuiteTime.Size = New System.Drawing.Size(60, 20)
        Me.txtSystemReportQuiteTime.TabIndex = 21
        '
        'lblSystemReportQuiteTime
        '
        Me.lblSystemReportQuiteTime.AllowDrop = True
        Me.lblSystemReportQuiteTime.AutoSize = True
        Me.lblSystemReportQuiteTime.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemReportQuiteTime.Location = New System.Drawing.Point(17, 272)
        Me.lblSystemReportQuiteTime.Name = "lblSystemReportQuiteTime"
        Me.lblSystemReportQuiteTime.Size = New System.Drawing.Size(111, 13)
        Me.lblSystemReportQuiteTime.TabIndex = 20
        Me.lblSystemReportQuiteTime.Text = "[rq] Report Quite Time"
        Me.lblSystemReportQuiteTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSystemReportToneTime
        '
        Me.txtSystemReportToneTime.Location = New System.Drawing.Point(168, 241)
        Me.txtSystemReportToneTime.MaxLength = 4
        Me.txtSystemReportToneTime.Name = "txtSystemReportToneTime"
        Me.txtSystemReportToneTime.Size = New System.Drawing.Size(60, 20)
        Me.txtSystemReportToneTime.TabIndex = 18
        '
        'lblSystemReportToneTime
        '
        Me.lblSystemReportToneTime.AllowDrop = True
        Me.lblSystemReportToneTime.AutoSize = True
        Me.lblSystemReportToneTime.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemReportToneTime.Location = New System.Drawing.Point(17, 244)
        Me.lblSystemReportToneTime.Name = "lblSystemReportToneTime"
        Me.lblSystemReportToneTime.Size = New System.Drawing.Size(108, 13)
        Me.lblSystemReportToneTime.TabIndex = 17
        Me.lblSystemReportToneTime.Text = "[rt] Report Tone Time"
        Me.lblSystemReportToneTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(680, 16)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 35
        Me.PictureBox5.TabStop = False
        '
        'tkbSystenSpeakerVolume
        '
        Me.tkbSystenSpeakerVolume.LargeChange = 1
        Me.tkbSystenSpeakerVolume.Location = New System.Drawing.Point(355, 108)
        Me.tkbSystenSpeakerVolume.Maximum = 3
        Me.tkbSystenSpeakerVolume.Name = "tkbSystenSpeakerVolume"
        Me.tkbSystenSpeakerVolume.Size = New System.Drawing.Size(80, 45)
        Me.tkbSystenSpeakerVolume.TabIndex = 9
        '
        'tkbSystemMicrophoneSensitivity
        '
        Me.tkbSystemMicrophoneSensitivity.LargeChange = 1
        Me.tkbSystemMicrophoneSensitivity.Location = New System.Drawing.Point(355, 80)
        Me.tkbSystemMicrophoneSensitivity.Maximum = 3
        Me.tkbSystemMicrophoneSensitivity.Name = "tkbSystemMicrophoneSensitivity"
        Me.tkbSystemMicrophoneSensitivity.Size = New System.Drawing.Size(80, 45)
        Me.tkbSystemMicrophoneSensitivity.TabIndex = 6
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(315, 52)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 21
        Me.PictureBox4.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(315, 80)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 19
        Me.PictureBox6.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(315, 24)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 15
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(315, 108)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 14
        Me.PictureBox1.TabStop = False
        '
        'lblSystemListenPin
        '
        Me.lblSystemListenPin.AutoSize = True
        Me.lblSystemListenPin.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemListenPin.Location = New System.Drawing.Point(16, 55)
        Me.lblSystemListenPin.Name = "lblSystemListenPin"
        Me.lblSystemListenPin.Size = New System.Drawing.Size(75, 13)
        Me.lblSystemListenPin.TabIndex = 2
        Me.lblSystemListenPin.Text = "[LP] Listen Pin"
        Me.lblSystemListenPin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSystemSpeakerVolume
        '
        Me.lblSystemSpeakerVolume.AutoSize = True
        Me.lblSystemSpeakerVolume.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemSpeakerVolume.Location = New System.Drawing.Point(17, 111)
        Me.lblSystemSpeakerVolume.Name = "lblSystemSpeakerVolume"
        Me.lblSystemSpeakerVolume.Size = New System.Drawing.Size(108, 13)
        Me.lblSystemSpeakerVolume.TabIndex = 6
        Me.lblSystemSpeakerVolume.Text = "[SP] Speaker Volume"
        Me.lblSystemSpeakerVolume.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSystemMicrophoneSensitivity
        '
        Me.lblSystemMicrophoneSensitivity.AutoSize = True
        Me.lblSystemMicrophoneSensitivity.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemMicrophoneSensitivity.Location = New System.Drawing.Point(17, 83)
        Me.lblSystemMicrophoneSensitivity.Name = "lblSystemMicrophoneSensitivity"
        Me.lblSystemMicrophoneSensitivity.Size = New System.Drawing.Size(135, 13)
        Me.lblSystemMicrophoneSensitivity.TabIndex = 4
        Me.lblSystemMicrophoneSensitivity.Text = "[uP] Microphone Sensitivity"
        Me.lblSystemMicrophoneSensitivity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSystemLightDim
        '
        Me.lblSystemLightDim.AutoSize = True
        Me.lblSystemLightDim.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemLightDim.Location = New System.Drawing.Point(16, 27)
        Me.lblSystemLightDim.Name = "lblSystemLightDim"
        Me.lblSystemLightDim.Size = New System.Drawing.Size(72, 13)
        Me.lblSystemLightDim.TabIndex = 0
        Me.lblSystemLightDim.Text = "[Lb] Light Dim"
        Me.lblSystemLightDim.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboSystemMicrophoneSensitivity
        '
        Me.cboSystemMicrophoneSensitivity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSystemMicrophoneSensitivity.Location = New System.Drawing.Point(167, 80)
        Me.cboSystemMicrophoneSensitivity.Name = "cboSystemMicrophoneSensitivity"
        Me.cboSystemMicrophoneSensitivity.Size = New System.Drawing.Size(128, 21)
        Me.cboSystemMicrophoneSensitivity.TabIndex = 5
        '
        'cboSystemSpeakerVolume
        '
        Me.cboSystemSpeakerVolume.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSystemSpeakerVolume.Location = New System.Drawing.Point(167, 108)
        Me.cboSystemSpeakerVolume.Name = "cboSystemSpeakerVolume"
        Me.cboSystemSpeakerVolume.Size = New System.Drawing.Size(128, 21)
        Me.cboSystemSpeakerVolume.TabIndex = 7
        '
        'cboSystemLightDim
        '
        Me.cboSystemLightDim.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSystemLightDim.Location = New System.Drawing.Point(167, 24)
        Me.cboSystemLightDim.Name = "cboSystemLightDim"
        Me.cboSystemLightDim.Size = New System.Drawing.Size(128, 21)
        Me.cboSystemLightDim.TabIndex = 1
        '
        'lblSystemLineBalance
        '
        Me.lblSystemLineBalance.AutoSize = True
        Me.lblSystemLineBalance.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemLineBalance.Location = New System.Drawing.Point(16, 147)
        Me.lblSystemLineBalance.Name = "lblSystemLineBalance"
        Me.lblSystemLineBalance.Size = New System.Drawing.Size(90, 13)
        Me.lblSystemLineBalance.TabIndex = 8
        Me.lblSystemLineBalance.Text = "[Lb] Line Balance"
        Me.lblSystemLineBalance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pageMediMinder4GSystem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.Controls.Add(Me.grpSystem)
        Me.Name = "pageMediMinder4GSystem"
        Me.Size = New System.Drawing.Size(800, 644)
        Me.grpSystem.ResumeLayout(False)
        Me.grpSystem.PerformLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tkbSystenSpeakerVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tkbSystemMicrophoneSensitivity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpSystem As System.Windows.Forms.GroupBox
    Friend WithEvents lblSystemListenPin As System.Windows.Forms.Label
    Friend WithEvents lblSystemSpeakerVolume As System.Windows.Forms.Label
    Friend WithEvents lblSystemMicrophoneSensitivity As System.Windows.Forms.Label
    Friend WithEvents lblSystemLightDim As System.Windows.Forms.Label
    Friend WithEvents cboSystemMicrophoneSensitivity As System.Windows.Forms.ComboBox
    Friend WithEvents cboSystemSpeakerVolume As System.Windows.Forms.ComboBox
    Friend WithEvents cboSystemLightDim As System.Windows.Forms.ComboBox
    Friend WithEvents lblSystemLineBalance As System.Windows.Forms.Label
    Friend WithEvents cboSystemListenPin As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents tkbSystenSpeakerVolume As System.Windows.Forms.TrackBar
    Friend WithEvents tkbSystemMicrophoneSensitivity As System.Windows.Forms.TrackBar
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents txtSystemReportBetweenTime As System.Windows.Forms.TextBox
    Friend WithEvents lblSystemReportBetweenTime As System.Windows.Forms.Label
    Friend WithEvents txtSystemReportQuiteTime As System.Windows.Forms.TextBox
    Friend WithEvents lblSystemReportQuiteTime As System.Windows.Forms.Label
    Friend WithEvents txtSystemReportToneTime As System.Windows.Forms.TextBox
    Friend WithEvents lblSystemReportToneTime As System.Windows.Forms.Label
    Friend WithEvents lblSystemReportBetweenTime_mS As System.Windows.Forms.Label
    Friend WithEvents lblSystemReportQuiteTime_mS As System.Windows.Forms.Label
    Friend WithEvents lblSystemReportToneTime_mS As System.Windows.Forms.Label
    Friend WithEvents lblSystemReportPreTime_mS As System.Windows.Forms.Label
    Friend WithEvents txtSystemReportPreTime As System.Windows.Forms.TextBox
    Friend WithEvents lblSystemReportPreTime As System.Windows.Forms.Label
    Friend WithEvents cboSystemRadioRepeater As System.Windows.Forms.ComboBox
    Friend WithEvents lblSystemRadioRepeater As System.Windows.Forms.Label
    Friend WithEvents cboSystemRS232BaudRate As System.Windows.Forms.ComboBox
    Friend WithEvents lblSystemRS232BaudRate As System.Windows.Forms.Label
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents txtSystemLineBalance As System.Windows.Forms.TextBox

End Class
