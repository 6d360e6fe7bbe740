<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pageMedicalAlarmV4System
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(pageMedicalAlarmV4System))
        Me.cboSystemLineInLevelDTMF = New System.Windows.Forms.ComboBox()
        Me.cboSystemListenPin = New System.Windows.Forms.ComboBox()
        Me.grpSystem = New System.Windows.Forms.GroupBox()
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
        Me.cboSystemLineOutLevelModem = New System.Windows.Forms.ComboBox()
        Me.lblSystemLineOutLevelModem = New System.Windows.Forms.Label()
        Me.cboSystemLineOutLevelTone = New System.Windows.Forms.ComboBox()
        Me.lblSystemLineOutLevelTone = New System.Windows.Forms.Label()
        Me.cboSystemLineOutLevelDTMF = New System.Windows.Forms.ComboBox()
        Me.lblSystemLineOutLevelDTMF = New System.Windows.Forms.Label()
        Me.cboSystemLineInLevelModem = New System.Windows.Forms.ComboBox()
        Me.lblSystemLineInLevelModem = New System.Windows.Forms.Label()
        Me.cboSystemLineInLevelTone = New System.Windows.Forms.ComboBox()
        Me.lblSystemLineInLevelTone = New System.Windows.Forms.Label()
        Me.lblSystemLineInLevelDTMF = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblSystemListenPin = New System.Windows.Forms.Label()
        Me.cboSystemLineInLevel = New System.Windows.Forms.ComboBox()
        Me.cboSystemLineOutLevel = New System.Windows.Forms.ComboBox()
        Me.txtSystemLineBalance = New System.Windows.Forms.TextBox()
        Me.lblSystemLineOutLevel = New System.Windows.Forms.Label()
        Me.lblSystemSpeakerVolume = New System.Windows.Forms.Label()
        Me.lblSystemMicrophoneSensitivity = New System.Windows.Forms.Label()
        Me.lblSystemLightDim = New System.Windows.Forms.Label()
        Me.lblSystemLineBalance = New System.Windows.Forms.Label()
        Me.cboSystemMicrophoneSensitivity = New System.Windows.Forms.ComboBox()
        Me.cboSystemSpeakerVolume = New System.Windows.Forms.ComboBox()
        Me.cboSystemLightDim = New System.Windows.Forms.ComboBox()
        Me.lblSystemLineInLevel = New System.Windows.Forms.Label()
        Me.cboSystemRadioRepeater = New System.Windows.Forms.ComboBox()
        Me.lblSystemRadioRepeater = New System.Windows.Forms.Label()
        Me.grpSystem.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tkbSystenSpeakerVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tkbSystemMicrophoneSensitivity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboSystemLineInLevelDTMF
        '
        Me.cboSystemLineInLevelDTMF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSystemLineInLevelDTMF.Location = New System.Drawing.Point(152, 200)
        Me.cboSystemLineInLevelDTMF.Name = "cboSystemLineInLevelDTMF"
        Me.cboSystemLineInLevelDTMF.Size = New System.Drawing.Size(128, 21)
        Me.cboSystemLineInLevelDTMF.TabIndex = 23
        '
        'cboSystemListenPin
        '
        Me.cboSystemListenPin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSystemListenPin.Location = New System.Drawing.Point(152, 52)
        Me.cboSystemListenPin.Name = "cboSystemListenPin"
        Me.cboSystemListenPin.Size = New System.Drawing.Size(128, 21)
        Me.cboSystemListenPin.TabIndex = 3
        '
        'grpSystem
        '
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
        Me.grpSystem.Controls.Add(Me.cboSystemLineOutLevelModem)
        Me.grpSystem.Controls.Add(Me.lblSystemLineOutLevelModem)
        Me.grpSystem.Controls.Add(Me.cboSystemLineOutLevelTone)
        Me.grpSystem.Controls.Add(Me.lblSystemLineOutLevelTone)
        Me.grpSystem.Controls.Add(Me.cboSystemLineOutLevelDTMF)
        Me.grpSystem.Controls.Add(Me.lblSystemLineOutLevelDTMF)
        Me.grpSystem.Controls.Add(Me.cboSystemLineInLevelModem)
        Me.grpSystem.Controls.Add(Me.lblSystemLineInLevelModem)
        Me.grpSystem.Controls.Add(Me.cboSystemLineInLevelTone)
        Me.grpSystem.Controls.Add(Me.lblSystemLineInLevelTone)
        Me.grpSystem.Controls.Add(Me.cboSystemLineInLevelDTMF)
        Me.grpSystem.Controls.Add(Me.lblSystemLineInLevelDTMF)
        Me.grpSystem.Controls.Add(Me.PictureBox4)
        Me.grpSystem.Controls.Add(Me.PictureBox7)
        Me.grpSystem.Controls.Add(Me.PictureBox6)
        Me.grpSystem.Controls.Add(Me.PictureBox3)
        Me.grpSystem.Controls.Add(Me.PictureBox2)
        Me.grpSystem.Controls.Add(Me.PictureBox1)
        Me.grpSystem.Controls.Add(Me.lblSystemListenPin)
        Me.grpSystem.Controls.Add(Me.cboSystemListenPin)
        Me.grpSystem.Controls.Add(Me.cboSystemLineInLevel)
        Me.grpSystem.Controls.Add(Me.cboSystemLineOutLevel)
        Me.grpSystem.Controls.Add(Me.txtSystemLineBalance)
        Me.grpSystem.Controls.Add(Me.lblSystemLineOutLevel)
        Me.grpSystem.Controls.Add(Me.lblSystemSpeakerVolume)
        Me.grpSystem.Controls.Add(Me.lblSystemMicrophoneSensitivity)
        Me.grpSystem.Controls.Add(Me.lblSystemLightDim)
        Me.grpSystem.Controls.Add(Me.lblSystemLineBalance)
        Me.grpSystem.Controls.Add(Me.cboSystemMicrophoneSensitivity)
        Me.grpSystem.Controls.Add(Me.cboSystemSpeakerVolume)
        Me.grpSystem.Controls.Add(Me.cboSystemLightDim)
        Me.grpSystem.Controls.Add(Me.lblSystemLineInLevel)
        Me.grpSystem.Location = New System.Drawing.Point(16, 16)
        Me.grpSystem.Name = "grpSystem"
        Me.grpSystem.Size = New System.Drawing.Size(750, 560)
        Me.grpSystem.TabIndex = 0
        Me.grpSystem.TabStop = False
        Me.grpSystem.Text = "System"
        '
        'lblSystemReportPreTime_mS
        '
        Me.lblSystemReportPreTime_mS.AllowDrop = True
        Me.lblSystemReportPreTime_mS.AutoSize = True
        Me.lblSystemReportPreTime_mS.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemReportPreTime_mS.Location = New System.Drawing.Point(215, 415)
        Me.lblSystemReportPreTime_mS.Name = "lblSystemReportPreTime_mS"
        Me.lblSystemReportPreTime_mS.Size = New System.Drawing.Size(42, 13)
        Me.lblSystemReportPreTime_mS.TabIndex = 47
        Me.lblSystemReportPreTime_mS.Text = "x 10mS"
        Me.lblSystemReportPreTime_mS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSystemReportPreTime
        '
        Me.txtSystemReportPreTime.Location = New System.Drawing.Point(153, 412)
        Me.txtSystemReportPreTime.MaxLength = 4
        Me.txtSystemReportPreTime.Name = "txtSystemReportPreTime"
        Me.txtSystemReportPreTime.Size = New System.Drawing.Size(60, 20)
        Me.txtSystemReportPreTime.TabIndex = 46
        '
        'lblSystemReportPreTime
        '
        Me.lblSystemReportPreTime.AllowDrop = True
        Me.lblSystemReportPreTime.AutoSize = True
        Me.lblSystemReportPreTime.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemReportPreTime.Location = New System.Drawing.Point(17, 415)
        Me.lblSystemReportPreTime.Name = "lblSystemReportPreTime"
        Me.lblSystemReportPreTime.Size = New System.Drawing.Size(84, 13)
        Me.lblSystemReportPreTime.TabIndex = 45
        Me.lblSystemReportPreTime.Text = "Report Pre Time"
        Me.lblSystemReportPreTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSystemReportBetweenTime_mS
        '
        Me.lblSystemReportBetweenTime_mS.AllowDrop = True
        Me.lblSystemReportBetweenTime_mS.AutoSize = True
        Me.lblSystemReportBetweenTime_mS.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemReportBetweenTime_mS.Location = New System.Drawing.Point(215, 499)
        Me.lblSystemReportBetweenTime_mS.Name = "lblSystemReportBetweenTime_mS"
        Me.lblSystemReportBetweenTime_mS.Size = New System.Drawing.Size(42, 13)
        Me.lblSystemReportBetweenTime_mS.TabIndex = 44
        Me.lblSystemReportBetweenTime_mS.Text = "x 10mS"
        Me.lblSystemReportBetweenTime_mS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSystemReportQuiteTime_mS
        '
        Me.lblSystemReportQuiteTime_mS.AllowDrop = True
        Me.lblSystemReportQuiteTime_mS.AutoSize = True
        Me.lblSystemReportQuiteTime_mS.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemReportQuiteTime_mS.Location = New System.Drawing.Point(215, 471)
        Me.lblSystemReportQuiteTime_mS.Name = "lblSystemReportQuiteTime_mS"
        Me.lblSystemReportQuiteTime_mS.Size = New System.Drawing.Size(42, 13)
        Me.lblSystemReportQuiteTime_mS.TabIndex = 43
        Me.lblSystemReportQuiteTime_mS.Text = "x 10mS"
        Me.lblSystemReportQuiteTime_mS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSystemReportToneTime_mS
        '
        Me.lblSystemReportToneTime_mS.AllowDrop = True
        Me.lblSystemReportToneTime_mS.AutoSize = True
        Me.lblSystemReportToneTime_mS.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemReportToneTime_mS.Location = New System.Drawing.Point(215, 443)
        Me.lblSystemReportToneTime_mS.Name = "lblSystemReportToneTime_mS"
        Me.lblSystemReportToneTime_mS.Size = New System.Drawing.Size(42, 13)
        Me.lblSystemReportToneTime_mS.TabIndex = 42
        Me.lblSystemReportToneTime_mS.Text = "x 10mS"
        Me.lblSystemReportToneTime_mS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSystemReportBetweenTime
        '
        Me.txtSystemReportBetweenTime.Location = New System.Drawing.Point(153, 496)
        Me.txtSystemReportBetweenTime.MaxLength = 4
        Me.txtSystemReportBetweenTime.Name = "txtSystemReportBetweenTime"
        Me.txtSystemReportBetweenTime.Size = New System.Drawing.Size(60, 20)
        Me.txtSystemReportBetweenTime.TabIndex = 41
        '
        'lblSystemReportBetweenTime
        '
        Me.lblSystemReportBetweenTime.AllowDrop = True
        Me.lblSystemReportBetweenTime.AutoSize = True
        Me.lblSystemReportBetweenTime.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemReportBetweenTime.Location = New System.Drawing.Point(17, 499)
        Me.lblSystemReportBetweenTime.Name = "lblSystemReportBetweenTime"
        Me.lblSystemReportBetweenTime.Size = New System.Drawing.Size(110, 13)
        Me.lblSystemReportBetweenTime.TabIndex = 40
        Me.lblSystemReportBetweenTime.Text = "Report Between Time"
        Me.lblSystemReportBetweenTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSystemReportQuiteTime
        '
        Me.txtSystemReportQuiteTime.Location = New System.Drawing.Point(153, 468)
        Me.txtSystemReportQuiteTime.MaxLength = 4
        Me.txtSystemReportQuiteTime.Name = "txtSystemReportQuiteTime"
        Me.txtSystemReportQuiteTime.Size = New System.Drawing.Size(60, 20)
        Me.txtSystemReportQuiteTime.TabIndex = 39
        '
        'lblSystemReportQuiteTime
        '
        Me.lblSystemReportQuiteTime.AllowDrop = True
        Me.lblSystemReportQuiteTime.AutoSize = True
        Me.lblSystemReportQuiteTime.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemReportQuiteTime.Location = New System.Drawing.Point(17, 471)
        Me.lblSystemReportQuiteTime.Name = "lblSystemReportQuiteTime"
        Me.lblSystemReportQuiteTime.Size = New System.Drawing.Size(93, 13)
        Me.lblSystemReportQuiteTime.TabIndex = 38
        Me.lblSystemReportQuiteTime.Text = "Report Quite Time"
        Me.lblSystemReportQuiteTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSystemReportToneTime
        '
        Me.txtSystemReportToneTime.Location = New System.Drawing.Point(153, 440)
        Me.txtSystemReportToneTime.MaxLength = 4
        Me.txtSystemReportToneTime.Name = "txtSystemReportToneTime"
        Me.txtSystemReportToneTime.Size = New System.Drawing.Size(60, 20)
        Me.txtSystemReportToneTime.TabIndex = 37
        '
        'lblSystemReportToneTime
        '
        Me.lblSystemReportToneTime.AllowDrop = True
        Me.lblSystemReportToneTime.AutoSize = True
        Me.lblSystemReportToneTime.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemReportToneTime.Location = New System.Drawing.Point(17, 443)
        Me.lblSystemReportToneTime.Name = "lblSystemReportToneTime"
        Me.lblSystemReportToneTime.Size = New System.Drawing.Size(93, 13)
        Me.lblSystemReportToneTime.TabIndex = 36
        Me.lblSystemReportToneTime.Text = "Report Tone Time"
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
        Me.tkbSystenSpeakerVolume.Location = New System.Drawing.Point(340, 108)
        Me.tkbSystenSpeakerVolume.Maximum = 7
        Me.tkbSystenSpeakerVolume.Name = "tkbSystenSpeakerVolume"
        Me.tkbSystenSpeakerVolume.Size = New System.Drawing.Size(119, 45)
        Me.tkbSystenSpeakerVolume.TabIndex = 2
        '
        'tkbSystemMicrophoneSensitivity
        '
        Me.tkbSystemMicrophoneSensitivity.LargeChange = 1
        Me.tkbSystemMicrophoneSensitivity.Location = New System.Drawing.Point(340, 80)
        Me.tkbSystemMicrophoneSensitivity.Maximum = 7
        Me.tkbSystemMicrophoneSensitivity.Name = "tkbSystemMicrophoneSensitivity"
        Me.tkbSystemMicrophoneSensitivity.Size = New System.Drawing.Size(119, 45)
        Me.tkbSystemMicrophoneSensitivity.TabIndex = 34
        '
        'cboSystemLineOutLevelModem
        '
        Me.cboSystemLineOutLevelModem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSystemLineOutLevelModem.Location = New System.Drawing.Point(152, 376)
        Me.cboSystemLineOutLevelModem.Name = "cboSystemLineOutLevelModem"
        Me.cboSystemLineOutLevelModem.Size = New System.Drawing.Size(128, 21)
        Me.cboSystemLineOutLevelModem.TabIndex = 33
        '
        'lblSystemLineOutLevelModem
        '
        Me.lblSystemLineOutLevelModem.AutoSize = True
        Me.lblSystemLineOutLevelModem.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemLineOutLevelModem.Location = New System.Drawing.Point(17, 379)
        Me.lblSystemLineOutLevelModem.Name = "lblSystemLineOutLevelModem"
        Me.lblSystemLineOutLevelModem.Size = New System.Drawing.Size(114, 13)
        Me.lblSystemLineOutLevelModem.TabIndex = 32
        Me.lblSystemLineOutLevelModem.Text = "Line Out Level Modem"
        Me.lblSystemLineOutLevelModem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboSystemLineOutLevelTone
        '
        Me.cboSystemLineOutLevelTone.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSystemLineOutLevelTone.Location = New System.Drawing.Point(152, 348)
        Me.cboSystemLineOutLevelTone.Name = "cboSystemLineOutLevelTone"
        Me.cboSystemLineOutLevelTone.Size = New System.Drawing.Size(128, 21)
        Me.cboSystemLineOutLevelTone.TabIndex = 31
        '
        'lblSystemLineOutLevelTone
        '
        Me.lblSystemLineOutLevelTone.AutoSize = True
        Me.lblSystemLineOutLevelTone.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemLineOutLevelTone.Location = New System.Drawing.Point(16, 351)
        Me.lblSystemLineOutLevelTone.Name = "lblSystemLineOutLevelTone"
        Me.lblSystemLineOutLevelTone.Size = New System.Drawing.Size(104, 13)
        Me.lblSystemLineOutLevelTone.TabIndex = 30
        Me.lblSystemLineOutLevelTone.Text = "Line Out Level Tone"
        Me.lblSystemLineOutLevelTone.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboSystemLineOutLevelDTMF
        '
        Me.cboSystemLineOutLevelDTMF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSystemLineOutLevelDTMF.Location = New System.Drawing.Point(152, 320)
        Me.cboSystemLineOutLevelDTMF.Name = "cboSystemLineOutLevelDTMF"
        Me.cboSystemLineOutLevelDTMF.Size = New System.Drawing.Size(128, 21)
        Me.cboSystemLineOutLevelDTMF.TabIndex = 29
        '
        'lblSystemLineOutLevelDTMF
        '
        Me.lblSystemLineOutLevelDTMF.AutoSize = True
        Me.lblSystemLineOutLevelDTMF.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemLineOutLevelDTMF.Location = New System.Drawing.Point(16, 323)
        Me.lblSystemLineOutLevelDTMF.Name = "lblSystemLineOutLevelDTMF"
        Me.lblSystemLineOutLevelDTMF.Size = New System.Drawing.Size(109, 13)
        Me.lblSystemLineOutLevelDTMF.TabIndex = 28
        Me.lblSystemLineOutLevelDTMF.Text = "Line Out Level DTMF"
        Me.lblSystemLineOutLevelDTMF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboSystemLineInLevelModem
        '
        Me.cboSystemLineInLevelModem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSystemLineInLevelModem.Location = New System.Drawing.Point(152, 256)
        Me.cboSystemLineInLevelModem.Name = "cboSystemLineInLevelModem"
        Me.cboSystemLineInLevelModem.Size = New System.Drawing.Size(128, 21)
        Me.cboSystemLineInLevelModem.TabIndex = 27
        '
        'lblSystemLineInLevelModem
        '
        Me.lblSystemLineInLevelModem.AutoSize = True
        Me.lblSystemLineInLevelModem.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemLineInLevelModem.Location = New System.Drawing.Point(16, 259)
        Me.lblSystemLineInLevelModem.Name = "lblSystemLineInLevelModem"
        Me.lblSystemLineInLevelModem.Size = New System.Drawing.Size(106, 13)
        Me.lblSystemLineInLevelModem.TabIndex = 26
        Me.lblSystemLineInLevelModem.Text = "Line In Level Modem"
        Me.lblSystemLineInLevelModem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboSystemLineInLevelTone
        '
        Me.cboSystemLineInLevelTone.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSystemLineInLevelTone.Location = New System.Drawing.Point(152, 228)
        Me.cboSystemLineInLevelTone.Name = "cboSystemLineInLevelTone"
        Me.cboSystemLineInLevelTone.Size = New System.Drawing.Size(128, 21)
        Me.cboSystemLineInLevelTone.TabIndex = 25
        '
        'lblSystemLineInLevelTone
        '
        Me.lblSystemLineInLevelTone.AutoSize = True
        Me.lblSystemLineInLevelTone.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemLineInLevelTone.Location = New System.Drawing.Point(16, 231)
        Me.lblSystemLineInLevelTone.Name = "lblSystemLineInLevelTone"
        Me.lblSystemLineInLevelTone.Size = New System.Drawing.Size(96, 13)
        Me.lblSystemLineInLevelTone.TabIndex = 24
        Me.lblSystemLineInLevelTone.Text = "Line In Level Tone"
        Me.lblSystemLineInLevelTone.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSystemLineInLevelDTMF
        '
        Me.lblSystemLineInLevelDTMF.AutoSize = True
        Me.lblSystemLineInLevelDTMF.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemLineInLevelDTMF.Location = New System.Drawing.Point(16, 203)
        Me.lblSystemLineInLevelDTMF.Name = "lblSystemLineInLevelDTMF"
        Me.lblSystemLineInLevelDTMF.Size = New System.Drawing.Size(101, 13)
        Me.lblSystemLineInLevelDTMF.TabIndex = 22
        Me.lblSystemLineInLevelDTMF.Text = "Line In Level DTMF"
        Me.lblSystemLineInLevelDTMF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(300, 52)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 21
        Me.PictureBox4.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(300, 172)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(100, 24)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox7.TabIndex = 20
        Me.PictureBox7.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(300, 80)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 19
        Me.PictureBox6.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(300, 292)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(100, 24)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 16
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(300, 24)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 15
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(300, 108)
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
        Me.lblSystemListenPin.Size = New System.Drawing.Size(53, 13)
        Me.lblSystemListenPin.TabIndex = 2
        Me.lblSystemListenPin.Text = "Listen Pin"
        Me.lblSystemListenPin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboSystemLineInLevel
        '
        Me.cboSystemLineInLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSystemLineInLevel.Location = New System.Drawing.Point(152, 172)
        Me.cboSystemLineInLevel.Name = "cboSystemLineInLevel"
        Me.cboSystemLineInLevel.Size = New System.Drawing.Size(128, 21)
        Me.cboSystemLineInLevel.TabIndex = 11
        '
        'cboSystemLineOutLevel
        '
        Me.cboSystemLineOutLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSystemLineOutLevel.Location = New System.Drawing.Point(152, 292)
        Me.cboSystemLineOutLevel.Name = "cboSystemLineOutLevel"
        Me.cboSystemLineOutLevel.Size = New System.Drawing.Size(128, 21)
        Me.cboSystemLineOutLevel.TabIndex = 13
        '
        'txtSystemLineBalance
        '
        Me.txtSystemLineBalance.Location = New System.Drawing.Point(152, 136)
        Me.txtSystemLineBalance.MaxLength = 4
        Me.txtSystemLineBalance.Name = "txtSystemLineBalance"
        Me.txtSystemLineBalance.Size = New System.Drawing.Size(128, 20)
        Me.txtSystemLineBalance.TabIndex = 9
        '
        'lblSystemLineOutLevel
        '
        Me.lblSystemLineOutLevel.AutoSize = True
        Me.lblSystemLineOutLevel.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemLineOutLevel.Location = New System.Drawing.Point(16, 295)
        Me.lblSystemLineOutLevel.Name = "lblSystemLineOutLevel"
        Me.lblSystemLineOutLevel.Size = New System.Drawing.Size(76, 13)
        Me.lblSystemLineOutLevel.TabIndex = 12
        Me.lblSystemLineOutLevel.Text = "Line Out Level"
        Me.lblSystemLineOutLevel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSystemSpeakerVolume
        '
        Me.lblSystemSpeakerVolume.AutoSize = True
        Me.lblSystemSpeakerVolume.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemSpeakerVolume.Location = New System.Drawing.Point(17, 111)
        Me.lblSystemSpeakerVolume.Name = "lblSystemSpeakerVolume"
        Me.lblSystemSpeakerVolume.Size = New System.Drawing.Size(85, 13)
        Me.lblSystemSpeakerVolume.TabIndex = 6
        Me.lblSystemSpeakerVolume.Text = "Speaker Volume"
        Me.lblSystemSpeakerVolume.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSystemMicrophoneSensitivity
        '
        Me.lblSystemMicrophoneSensitivity.AutoSize = True
        Me.lblSystemMicrophoneSensitivity.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemMicrophoneSensitivity.Location = New System.Drawing.Point(17, 83)
        Me.lblSystemMicrophoneSensitivity.Name = "lblSystemMicrophoneSensitivity"
        Me.lblSystemMicrophoneSensitivity.Size = New System.Drawing.Size(113, 13)
        Me.lblSystemMicrophoneSensitivity.TabIndex = 4
        Me.lblSystemMicrophoneSensitivity.Text = "Microphone Sensitivity"
        Me.lblSystemMicrophoneSensitivity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSystemLightDim
        '
        Me.lblSystemLightDim.AutoSize = True
        Me.lblSystemLightDim.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemLightDim.Location = New System.Drawing.Point(16, 27)
        Me.lblSystemLightDim.Name = "lblSystemLightDim"
        Me.lblSystemLightDim.Size = New System.Drawing.Size(51, 13)
        Me.lblSystemLightDim.TabIndex = 0
        Me.lblSystemLightDim.Text = "Light Dim"
        Me.lblSystemLightDim.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSystemLineBalance
        '
        Me.lblSystemLineBalance.AllowDrop = True
        Me.lblSystemLineBalance.AutoSize = True
        Me.lblSystemLineBalance.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemLineBalance.Location = New System.Drawing.Point(16, 139)
        Me.lblSystemLineBalance.Name = "lblSystemLineBalance"
        Me.lblSystemLineBalance.Size = New System.Drawing.Size(126, 13)
        Me.lblSystemLineBalance.TabIndex = 8
        Me.lblSystemLineBalance.Text = "Line Balance Attenuation"
        Me.lblSystemLineBalance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboSystemMicrophoneSensitivity
        '
        Me.cboSystemMicrophoneSensitivity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSystemMicrophoneSensitivity.Location = New System.Drawing.Point(152, 80)
        Me.cboSystemMicrophoneSensitivity.Name = "cboSystemMicrophoneSensitivity"
        Me.cboSystemMicrophoneSensitivity.Size = New System.Drawing.Size(128, 21)
        Me.cboSystemMicrophoneSensitivity.TabIndex = 5
        '
        'cboSystemSpeakerVolume
        '
        Me.cboSystemSpeakerVolume.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSystemSpeakerVolume.Location = New System.Drawing.Point(152, 108)
        Me.cboSystemSpeakerVolume.Name = "cboSystemSpeakerVolume"
        Me.cboSystemSpeakerVolume.Size = New System.Drawing.Size(128, 21)
        Me.cboSystemSpeakerVolume.TabIndex = 7
        '
        'cboSystemLightDim
        '
        Me.cboSystemLightDim.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSystemLightDim.Location = New System.Drawing.Point(152, 24)
        Me.cboSystemLightDim.Name = "cboSystemLightDim"
        Me.cboSystemLightDim.Size = New System.Drawing.Size(128, 21)
        Me.cboSystemLightDim.TabIndex = 1
        '
        'lblSystemLineInLevel
        '
        Me.lblSystemLineInLevel.AutoSize = True
        Me.lblSystemLineInLevel.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemLineInLevel.Location = New System.Drawing.Point(16, 175)
        Me.lblSystemLineInLevel.Name = "lblSystemLineInLevel"
        Me.lblSystemLineInLevel.Size = New System.Drawing.Size(68, 13)
        Me.lblSystemLineInLevel.TabIndex = 10
        Me.lblSystemLineInLevel.Text = "Line In Level"
        Me.lblSystemLineInLevel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboSystemRadioRepeater
        '
        Me.cboSystemRadioRepeater.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSystemRadioRepeater.Location = New System.Drawing.Point(152, 522)
        Me.cboSystemRadioRepeater.Name = "cboRadioRepeater"
        Me.cboSystemRadioRepeater.Size = New System.Drawing.Size(128, 21)
        Me.cboSystemRadioRepeater.TabIndex = 49
        '
        'lblSystemRadioRepeater
        '
        Me.lblSystemRadioRepeater.AutoSize = True
        Me.lblSystemRadioRepeater.BackColor = System.Drawing.SystemColors.Control
        Me.lblSystemRadioRepeater.Location = New System.Drawing.Point(16, 523)
        Me.lblSystemRadioRepeater.Name = "lblSystemRadioRepeater"
        Me.lblSystemRadioRepeater.Size = New System.Drawing.Size(82, 13)
        Me.lblSystemRadioRepeater.TabIndex = 48
        Me.lblSystemRadioRepeater.Text = "Radio Repeater"
        Me.lblSystemRadioRepeater.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pageMedicalAlarmV4System
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.Controls.Add(Me.grpSystem)
        Me.Name = "pageMedicalAlarmV4System"
        Me.Size = New System.Drawing.Size(800, 640)
        Me.grpSystem.ResumeLayout(False)
        Me.grpSystem.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tkbSystenSpeakerVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tkbSystemMicrophoneSensitivity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpSystem As System.Windows.Forms.GroupBox
    Friend WithEvents lblSystemListenPin As System.Windows.Forms.Label
    Friend WithEvents cboSystemLineInLevel As System.Windows.Forms.ComboBox
    Friend WithEvents cboSystemLineOutLevel As System.Windows.Forms.ComboBox
    Friend WithEvents txtSystemLineBalance As System.Windows.Forms.TextBox
    Friend WithEvents lblSystemLineOutLevel As System.Windows.Forms.Label
    Friend WithEvents lblSystemSpeakerVolume As System.Windows.Forms.Label
    Friend WithEvents lblSystemMicrophoneSensitivity As System.Windows.Forms.Label
    Friend WithEvents lblSystemLightDim As System.Windows.Forms.Label
    Friend WithEvents lblSystemLineBalance As System.Windows.Forms.Label
    Friend WithEvents cboSystemMicrophoneSensitivity As System.Windows.Forms.ComboBox
    Friend WithEvents cboSystemSpeakerVolume As System.Windows.Forms.ComboBox
    Friend WithEvents cboSystemLightDim As System.Windows.Forms.ComboBox
    Friend WithEvents lblSystemLineInLevel As System.Windows.Forms.Label
    Friend WithEvents cboSystemListenPin As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents cboSystemLineInLevelModem As System.Windows.Forms.ComboBox
    Friend WithEvents lblSystemLineInLevelModem As System.Windows.Forms.Label
    Friend WithEvents cboSystemLineInLevelTone As System.Windows.Forms.ComboBox
    Friend WithEvents lblSystemLineInLevelTone As System.Windows.Forms.Label
    Friend WithEvents lblSystemLineInLevelDTMF As System.Windows.Forms.Label
    Friend WithEvents cboSystemLineOutLevelModem As System.Windows.Forms.ComboBox
    Friend WithEvents lblSystemLineOutLevelModem As System.Windows.Forms.Label
    Friend WithEvents cboSystemLineOutLevelTone As System.Windows.Forms.ComboBox
    Friend WithEvents lblSystemLineOutLevelTone As System.Windows.Forms.Label
    Friend WithEvents cboSystemLineOutLevelDTMF As System.Windows.Forms.ComboBox
    Friend WithEvents lblSystemLineOutLevelDTMF As System.Windows.Forms.Label
    Friend WithEvents cboSystemLineInLevelDTMF As System.Windows.Forms.ComboBox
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
End Class
