<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pageMedicalAlarmV4Report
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(pageMedicalAlarmV4Report))
        Me.grpReporting = New System.Windows.Forms.GroupBox()
        Me.picSMS = New System.Windows.Forms.PictureBox()
        Me.lblReportSMSResponse = New System.Windows.Forms.Label()
        Me.cboReportSMSResponse = New System.Windows.Forms.ComboBox()
        Me.chkReportSMSTxZenritroAsciiFormat = New System.Windows.Forms.CheckBox()
        Me.chkReportSMSTxZenritroIncludeAddressByte = New System.Windows.Forms.CheckBox()
        Me.chkReportSMSTxZenritroIncludeTimeStamp = New System.Windows.Forms.CheckBox()
        Me.lblReportSMSTxPollUnits = New System.Windows.Forms.Label()
        Me.txtReportSMSTxPoll = New System.Windows.Forms.TextBox()
        Me.lblReportSMSTxPoll = New System.Windows.Forms.Label()
        Me.lblReportSMSTxZenritro = New System.Windows.Forms.Label()
        Me.lblReportSMSTx = New System.Windows.Forms.Label()
        Me.cboReportSMSTx = New System.Windows.Forms.ComboBox()
        Me.chkReportRS232TxZenritroAsciiFormat = New System.Windows.Forms.CheckBox()
        Me.chkReportRS232TxZenritroIncludeAddressByte = New System.Windows.Forms.CheckBox()
        Me.chkReportRS232TxZenritroIncludeTimeStamp = New System.Windows.Forms.CheckBox()
        Me.lblReportRS232TxPollUnits = New System.Windows.Forms.Label()
        Me.txtReportRS232TxPoll = New System.Windows.Forms.TextBox()
        Me.picRS232 = New System.Windows.Forms.PictureBox()
        Me.lblReportRS232TxPoll = New System.Windows.Forms.Label()
        Me.lblReportRS232TxZenritro = New System.Windows.Forms.Label()
        Me.lblReportRS232Tx = New System.Windows.Forms.Label()
        Me.cboReportRS232Tx = New System.Windows.Forms.ComboBox()
        Me.lblReportMode = New System.Windows.Forms.Label()
        Me.cboReportMode = New System.Windows.Forms.ComboBox()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.picMains = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.lblHours2 = New System.Windows.Forms.Label()
        Me.lblHours1 = New System.Windows.Forms.Label()
        Me.txtReportMainsFailRepeat = New System.Windows.Forms.TextBox()
        Me.lblReportMainsFailRepeat = New System.Windows.Forms.Label()
        Me.txtReportMainsFailDelay = New System.Windows.Forms.TextBox()
        Me.lblReportAutoTest = New System.Windows.Forms.Label()
        Me.cboReportAutoTest = New System.Windows.Forms.ComboBox()
        Me.lblReportManualTest = New System.Windows.Forms.Label()
        Me.cboReportManualTest = New System.Windows.Forms.ComboBox()
        Me.lblReportLowBatteryDetector = New System.Windows.Forms.Label()
        Me.cboReportLowBatteryDetector = New System.Windows.Forms.ComboBox()
        Me.txtReportPrimaryPhoneStopHour = New System.Windows.Forms.TextBox()
        Me.txtReportSecondaryPhoneStartHour = New System.Windows.Forms.TextBox()
        Me.txtReportSecondaryPhoneStopHour = New System.Windows.Forms.TextBox()
        Me.txtReportPrimaryPhoneStartHour = New System.Windows.Forms.TextBox()
        Me.lblReportSecondaryPhoneStopHour = New System.Windows.Forms.Label()
        Me.lblReportSecondaryPhoneStartHour = New System.Windows.Forms.Label()
        Me.lblReportPrimaryPhoneStopHour = New System.Windows.Forms.Label()
        Me.lblReportPrimaryPhoneStartHour = New System.Windows.Forms.Label()
        Me.lblReportMainsFailDelay = New System.Windows.Forms.Label()
        Me.lblReportLowBatteryMainUnit = New System.Windows.Forms.Label()
        Me.cboReportLowBatteryMainUnit = New System.Windows.Forms.ComboBox()
        Me.grpReporting.SuspendLayout()
        CType(Me.picSMS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRS232, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMains, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpReporting
        '
        Me.grpReporting.Controls.Add(Me.picSMS)
        Me.grpReporting.Controls.Add(Me.lblReportSMSResponse)
        Me.grpReporting.Controls.Add(Me.cboReportSMSResponse)
        Me.grpReporting.Controls.Add(Me.chkReportSMSTxZenritroAsciiFormat)
        Me.grpReporting.Controls.Add(Me.chkReportSMSTxZenritroIncludeAddressByte)
        Me.grpReporting.Controls.Add(Me.chkReportSMSTxZenritroIncludeTimeStamp)
        Me.grpReporting.Controls.Add(Me.lblReportSMSTxPollUnits)
        Me.grpReporting.Controls.Add(Me.txtReportSMSTxPoll)
        Me.grpReporting.Controls.Add(Me.lblReportSMSTxPoll)
        Me.grpReporting.Controls.Add(Me.lblReportSMSTxZenritro)
        Me.grpReporting.Controls.Add(Me.lblReportSMSTx)
        Me.grpReporting.Controls.Add(Me.cboReportSMSTx)
        Me.grpReporting.Controls.Add(Me.chkReportRS232TxZenritroAsciiFormat)
        Me.grpReporting.Controls.Add(Me.chkReportRS232TxZenritroIncludeAddressByte)
        Me.grpReporting.Controls.Add(Me.chkReportRS232TxZenritroIncludeTimeStamp)
        Me.grpReporting.Controls.Add(Me.lblReportRS232TxPollUnits)
        Me.grpReporting.Controls.Add(Me.txtReportRS232TxPoll)
        Me.grpReporting.Controls.Add(Me.picRS232)
        Me.grpReporting.Controls.Add(Me.lblReportRS232TxPoll)
        Me.grpReporting.Controls.Add(Me.lblReportRS232TxZenritro)
        Me.grpReporting.Controls.Add(Me.lblReportRS232Tx)
        Me.grpReporting.Controls.Add(Me.cboReportRS232Tx)
        Me.grpReporting.Controls.Add(Me.lblReportMode)
        Me.grpReporting.Controls.Add(Me.cboReportMode)
        Me.grpReporting.Controls.Add(Me.PictureBox13)
        Me.grpReporting.Controls.Add(Me.PictureBox12)
        Me.grpReporting.Controls.Add(Me.PictureBox11)
        Me.grpReporting.Controls.Add(Me.PictureBox10)
        Me.grpReporting.Controls.Add(Me.picMains)
        Me.grpReporting.Controls.Add(Me.PictureBox8)
        Me.grpReporting.Controls.Add(Me.PictureBox7)
        Me.grpReporting.Controls.Add(Me.PictureBox6)
        Me.grpReporting.Controls.Add(Me.PictureBox5)
        Me.grpReporting.Controls.Add(Me.PictureBox4)
        Me.grpReporting.Controls.Add(Me.lblHours2)
        Me.grpReporting.Controls.Add(Me.lblHours1)
        Me.grpReporting.Controls.Add(Me.txtReportMainsFailRepeat)
        Me.grpReporting.Controls.Add(Me.lblReportMainsFailRepeat)
        Me.grpReporting.Controls.Add(Me.txtReportMainsFailDelay)
        Me.grpReporting.Controls.Add(Me.lblReportAutoTest)
        Me.grpReporting.Controls.Add(Me.cboReportAutoTest)
        Me.grpReporting.Controls.Add(Me.lblReportManualTest)
        Me.grpReporting.Controls.Add(Me.cboReportManualTest)
        Me.grpReporting.Controls.Add(Me.lblReportLowBatteryDetector)
        Me.grpReporting.Controls.Add(Me.cboReportLowBatteryDetector)
        Me.grpReporting.Controls.Add(Me.txtReportPrimaryPhoneStopHour)
        Me.grpReporting.Controls.Add(Me.txtReportSecondaryPhoneStartHour)
        Me.grpReporting.Controls.Add(Me.txtReportSecondaryPhoneStopHour)
        Me.grpReporting.Controls.Add(Me.txtReportPrimaryPhoneStartHour)
        Me.grpReporting.Controls.Add(Me.lblReportSecondaryPhoneStopHour)
        Me.grpReporting.Controls.Add(Me.lblReportSecondaryPhoneStartHour)
        Me.grpReporting.Controls.Add(Me.lblReportPrimaryPhoneStopHour)
        Me.grpReporting.Controls.Add(Me.lblReportPrimaryPhoneStartHour)
        Me.grpReporting.Controls.Add(Me.lblReportMainsFailDelay)
        Me.grpReporting.Controls.Add(Me.lblReportLowBatteryMainUnit)
        Me.grpReporting.Controls.Add(Me.cboReportLowBatteryMainUnit)
        Me.grpReporting.Location = New System.Drawing.Point(16, 16)
        Me.grpReporting.Name = "grpReporting"
        Me.grpReporting.Size = New System.Drawing.Size(750, 580)
        Me.grpReporting.TabIndex = 2
        Me.grpReporting.TabStop = False
        Me.grpReporting.Text = "Report"
        '
        'picSMS
        '
        Me.picSMS.Image = My.Resources.Resources.SMS48
        Me.picSMS.Location = New System.Drawing.Point(340, 449)
        Me.picSMS.Name = "picSMS"
        Me.picSMS.Size = New System.Drawing.Size(48, 45)
        Me.picSMS.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSMS.TabIndex = 70
        Me.picSMS.TabStop = False
        Me.picSMS.Visible = False
        '
        'lblReportSMSResponse
        '
        Me.lblReportSMSResponse.AutoSize = True
        Me.lblReportSMSResponse.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportSMSResponse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportSMSResponse.Location = New System.Drawing.Point(16, 544)
        Me.lblReportSMSResponse.Name = "lblReportSMSResponse"
        Me.lblReportSMSResponse.Size = New System.Drawing.Size(81, 13)
        Me.lblReportSMSResponse.TabIndex = 68
        Me.lblReportSMSResponse.Text = "SMS Response"
        Me.lblReportSMSResponse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblReportSMSResponse.Visible = False
        '
        'cboReportSMSResponse
        '
        Me.cboReportSMSResponse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportSMSResponse.Location = New System.Drawing.Point(160, 541)
        Me.cboReportSMSResponse.Name = "cboReportSMSResponse"
        Me.cboReportSMSResponse.Size = New System.Drawing.Size(176, 21)
        Me.cboReportSMSResponse.TabIndex = 69
        Me.cboReportSMSResponse.Visible = False
        '
        'chkReportSMSTxZenritroAsciiFormat
        '
        Me.chkReportSMSTxZenritroAsciiFormat.AutoSize = True
        Me.chkReportSMSTxZenritroAsciiFormat.Location = New System.Drawing.Point(160, 516)
        Me.chkReportSMSTxZenritroAsciiFormat.Name = "chkReportSMSTxZenritroAsciiFormat"
        Me.chkReportSMSTxZenritroAsciiFormat.Size = New System.Drawing.Size(83, 17)
        Me.chkReportSMSTxZenritroAsciiFormat.TabIndex = 64
        Me.chkReportSMSTxZenritroAsciiFormat.Text = "Ascii Format"
        Me.chkReportSMSTxZenritroAsciiFormat.UseVisualStyleBackColor = True
        Me.chkReportSMSTxZenritroAsciiFormat.Visible = False
        '
        'chkReportSMSTxZenritroIncludeAddressByte
        '
        Me.chkReportSMSTxZenritroIncludeAddressByte.AutoSize = True
        Me.chkReportSMSTxZenritroIncludeAddressByte.Location = New System.Drawing.Point(160, 476)
        Me.chkReportSMSTxZenritroIncludeAddressByte.Name = "chkReportSMSTxZenritroIncludeAddressByte"
        Me.chkReportSMSTxZenritroIncludeAddressByte.Size = New System.Drawing.Size(126, 17)
        Me.chkReportSMSTxZenritroIncludeAddressByte.TabIndex = 62
        Me.chkReportSMSTxZenritroIncludeAddressByte.Text = "Include Address Byte"
        Me.chkReportSMSTxZenritroIncludeAddressByte.UseVisualStyleBackColor = True
        Me.chkReportSMSTxZenritroIncludeAddressByte.Visible = False
        '
        'chkReportSMSTxZenritroIncludeTimeStamp
        '
        Me.chkReportSMSTxZenritroIncludeTimeStamp.AutoSize = True
        Me.chkReportSMSTxZenritroIncludeTimeStamp.Location = New System.Drawing.Point(160, 496)
        Me.chkReportSMSTxZenritroIncludeTimeStamp.Name = "chkReportSMSTxZenritroIncludeTimeStamp"
        Me.chkReportSMSTxZenritroIncludeTimeStamp.Size = New System.Drawing.Size(120, 17)
        Me.chkReportSMSTxZenritroIncludeTimeStamp.TabIndex = 63
        Me.chkReportSMSTxZenritroIncludeTimeStamp.Text = "Include Time Stamp"
        Me.chkReportSMSTxZenritroIncludeTimeStamp.UseVisualStyleBackColor = True
        Me.chkReportSMSTxZenritroIncludeTimeStamp.Visible = False
        '
        'lblReportSMSTxPollUnits
        '
        Me.lblReportSMSTxPollUnits.AutoSize = True
        Me.lblReportSMSTxPollUnits.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportSMSTxPollUnits.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportSMSTxPollUnits.Location = New System.Drawing.Point(214, 495)
        Me.lblReportSMSTxPollUnits.Name = "lblReportSMSTxPollUnits"
        Me.lblReportSMSTxPollUnits.Size = New System.Drawing.Size(33, 13)
        Me.lblReportSMSTxPollUnits.TabIndex = 67
        Me.lblReportSMSTxPollUnits.Text = "hours"
        Me.lblReportSMSTxPollUnits.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblReportSMSTxPollUnits.Visible = False
        '
        'txtReportSMSTxPoll
        '
        Me.txtReportSMSTxPoll.Location = New System.Drawing.Point(160, 492)
        Me.txtReportSMSTxPoll.MaxLength = 3
        Me.txtReportSMSTxPoll.Name = "txtReportSMSTxPoll"
        Me.txtReportSMSTxPoll.Size = New System.Drawing.Size(49, 20)
        Me.txtReportSMSTxPoll.TabIndex = 66
        Me.txtReportSMSTxPoll.Visible = False
        '
        'lblReportSMSTxPoll
        '
        Me.lblReportSMSTxPoll.AutoSize = True
        Me.lblReportSMSTxPoll.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportSMSTxPoll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportSMSTxPoll.Location = New System.Drawing.Point(16, 495)
        Me.lblReportSMSTxPoll.Name = "lblReportSMSTxPoll"
        Me.lblReportSMSTxPoll.Size = New System.Drawing.Size(65, 13)
        Me.lblReportSMSTxPoll.TabIndex = 65
        Me.lblReportSMSTxPoll.Text = "SMS Tx Poll"
        Me.lblReportSMSTxPoll.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblReportSMSTxPoll.Visible = False
        '
        'lblReportSMSTxZenritro
        '
        Me.lblReportSMSTxZenritro.AutoSize = True
        Me.lblReportSMSTxZenritro.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportSMSTxZenritro.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportSMSTxZenritro.Location = New System.Drawing.Point(16, 476)
        Me.lblReportSMSTxZenritro.Name = "lblReportSMSTxZenritro"
        Me.lblReportSMSTxZenritro.Size = New System.Drawing.Size(72, 13)
        Me.lblReportSMSTxZenritro.TabIndex = 61
        Me.lblReportSMSTxZenritro.Text = "SMS Tx Zenritro"
        Me.lblReportSMSTxZenritro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblReportSMSTxZenritro.Visible = False
        '
        'lblReportSMSTx
        '
        Me.lblReportSMSTx.AutoSize = True
        Me.lblReportSMSTx.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportSMSTx.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportSMSTx.Location = New System.Drawing.Point(16, 452)
        Me.lblReportSMSTx.Name = "lblReportSMSTx"
        Me.lblReportSMSTx.Size = New System.Drawing.Size(45, 13)
        Me.lblReportSMSTx.TabIndex = 59
        Me.lblReportSMSTx.Text = "SMS Tx"
        Me.lblReportSMSTx.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblReportSMSTx.Visible = False
        '
        'cboReportSMSTx
        '
        Me.cboReportSMSTx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportSMSTx.Location = New System.Drawing.Point(160, 449)
        Me.cboReportSMSTx.Name = "cboReportSMSTx"
        Me.cboReportSMSTx.Size = New System.Drawing.Size(176, 21)
        Me.cboReportSMSTx.TabIndex = 60
        Me.cboReportSMSTx.TabStop = False
        Me.cboReportSMSTx.Visible = False
        '
        'chkReportRS232TxZenritroAsciiFormat
        '
        Me.chkReportRS232TxZenritroAsciiFormat.AutoSize = True
        Me.chkReportRS232TxZenritroAsciiFormat.Location = New System.Drawing.Point(160, 424)
        Me.chkReportRS232TxZenritroAsciiFormat.Name = "chkReportRS232TxZenritroAsciiFormat"
        Me.chkReportRS232TxZenritroAsciiFormat.Size = New System.Drawing.Size(83, 17)
        Me.chkReportRS232TxZenritroAsciiFormat.TabIndex = 54
        Me.chkReportRS232TxZenritroAsciiFormat.Text = "Ascii Format"
        Me.chkReportRS232TxZenritroAsciiFormat.UseVisualStyleBackColor = True
        '
        'chkReportRS232TxZenritroIncludeAddressByte
        '
        Me.chkReportRS232TxZenritroIncludeAddressByte.AutoSize = True
        Me.chkReportRS232TxZenritroIncludeAddressByte.Location = New System.Drawing.Point(160, 384)
        Me.chkReportRS232TxZenritroIncludeAddressByte.Name = "chkReportRS232TxZenritroIncludeAddressByte"
        Me.chkReportRS232TxZenritroIncludeAddressByte.Size = New System.Drawing.Size(126, 17)
        Me.chkReportRS232TxZenritroIncludeAddressByte.TabIndex = 52
        Me.chkReportRS232TxZenritroIncludeAddressByte.Text = "Include Address Byte"
        Me.chkReportRS232TxZenritroIncludeAddressByte.UseVisualStyleBackColor = True
        '
        'chkReportRS232TxZenritroIncludeTimeStamp
        '
        Me.chkReportRS232TxZenritroIncludeTimeStamp.AutoSize = True
        Me.chkReportRS232TxZenritroIncludeTimeStamp.Location = New System.Drawing.Point(160, 404)
        Me.chkReportRS232TxZenritroIncludeTimeStamp.Name = "chkReportRS232TxZenritroIncludeTimeStamp"
        Me.chkReportRS232TxZenritroIncludeTimeStamp.Size = New System.Drawing.Size(120, 17)
        Me.chkReportRS232TxZenritroIncludeTimeStamp.TabIndex = 53
        Me.chkReportRS232TxZenritroIncludeTimeStamp.Text = "Include Time Stamp"
        Me.chkReportRS232TxZenritroIncludeTimeStamp.UseVisualStyleBackColor = True
        '
        'lblReportRS232TxPollUnits
        '
        Me.lblReportRS232TxPollUnits.AutoSize = True
        Me.lblReportRS232TxPollUnits.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportRS232TxPollUnits.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportRS232TxPollUnits.Location = New System.Drawing.Point(214, 399)
        Me.lblReportRS232TxPollUnits.Name = "lblReportRS232TxPollUnits"
        Me.lblReportRS232TxPollUnits.Size = New System.Drawing.Size(33, 13)
        Me.lblReportRS232TxPollUnits.TabIndex = 57
        Me.lblReportRS232TxPollUnits.Text = "hours"
        Me.lblReportRS232TxPollUnits.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtReportRS232TxPoll
        '
        Me.txtReportRS232TxPoll.Location = New System.Drawing.Point(160, 396)
        Me.txtReportRS232TxPoll.MaxLength = 3
        Me.txtReportRS232TxPoll.Name = "txtReportRS232TxPoll"
        Me.txtReportRS232TxPoll.Size = New System.Drawing.Size(49, 20)
        Me.txtReportRS232TxPoll.TabIndex = 56
        '
        'picRS232
        '
        Me.picRS232.Image = CType(resources.GetObject("picRS232.Image"), System.Drawing.Image)
        Me.picRS232.Location = New System.Drawing.Point(340, 357)
        Me.picRS232.Name = "picRS232"
        Me.picRS232.Size = New System.Drawing.Size(60, 48)
        Me.picRS232.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRS232.TabIndex = 58
        Me.picRS232.TabStop = False
        '
        'lblReportRS232TxPoll
        '
        Me.lblReportRS232TxPoll.AutoSize = True
        Me.lblReportRS232TxPoll.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportRS232TxPoll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportRS232TxPoll.Location = New System.Drawing.Point(16, 399)
        Me.lblReportRS232TxPoll.Name = "lblReportRS232TxPoll"
        Me.lblReportRS232TxPoll.Size = New System.Drawing.Size(75, 13)
        Me.lblReportRS232TxPoll.TabIndex = 55
        Me.lblReportRS232TxPoll.Text = "RS232 Tx Poll"
        Me.lblReportRS232TxPoll.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblReportRS232TxZenritro
        '
        Me.lblReportRS232TxZenritro.AutoSize = True
        Me.lblReportRS232TxZenritro.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportRS232TxZenritro.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportRS232TxZenritro.Location = New System.Drawing.Point(16, 384)
        Me.lblReportRS232TxZenritro.Name = "lblReportRS232TxZenritro"
        Me.lblReportRS232TxZenritro.Size = New System.Drawing.Size(82, 13)
        Me.lblReportRS232TxZenritro.TabIndex = 51
        Me.lblReportRS232TxZenritro.Text = "RS232 Tx Zenritro"
        Me.lblReportRS232TxZenritro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblReportRS232Tx
        '
        Me.lblReportRS232Tx.AutoSize = True
        Me.lblReportRS232Tx.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportRS232Tx.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportRS232Tx.Location = New System.Drawing.Point(16, 360)
        Me.lblReportRS232Tx.Name = "lblReportRS232Tx"
        Me.lblReportRS232Tx.Size = New System.Drawing.Size(55, 13)
        Me.lblReportRS232Tx.TabIndex = 49
        Me.lblReportRS232Tx.Text = "RS232 Tx"
        Me.lblReportRS232Tx.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboReportRS232Tx
        '
        Me.cboReportRS232Tx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportRS232Tx.Location = New System.Drawing.Point(160, 357)
        Me.cboReportRS232Tx.Name = "cboReportRS232Tx"
        Me.cboReportRS232Tx.Size = New System.Drawing.Size(176, 21)
        Me.cboReportRS232Tx.TabIndex = 50
        '
        'lblReportMode
        '
        Me.lblReportMode.AutoSize = True
        Me.lblReportMode.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportMode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportMode.Location = New System.Drawing.Point(16, 135)
        Me.lblReportMode.Name = "lblReportMode"
        Me.lblReportMode.Size = New System.Drawing.Size(34, 13)
        Me.lblReportMode.TabIndex = 32
        Me.lblReportMode.Text = "Mode"
        Me.lblReportMode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboReportMode
        '
        Me.cboReportMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportMode.Location = New System.Drawing.Point(161, 132)
        Me.cboReportMode.Name = "cboReportMode"
        Me.cboReportMode.Size = New System.Drawing.Size(176, 21)
        Me.cboReportMode.TabIndex = 33
        '
        'PictureBox13
        '
        Me.PictureBox13.Image = My.Resources.Resources.Clock16
        Me.PictureBox13.Location = New System.Drawing.Point(284, 50)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox13.TabIndex = 31
        Me.PictureBox13.TabStop = False
        '
        'PictureBox12
        '
        Me.PictureBox12.Image = My.Resources.Resources.Clock16
        Me.PictureBox12.Location = New System.Drawing.Point(284, 74)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox12.TabIndex = 30
        Me.PictureBox12.TabStop = False
        '
        'PictureBox11
        '
        Me.PictureBox11.Image = My.Resources.Resources.Clock16
        Me.PictureBox11.Location = New System.Drawing.Point(284, 98)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox11.TabIndex = 29
        Me.PictureBox11.TabStop = False
        '
        'PictureBox10
        '
        Me.PictureBox10.Image = My.Resources.Resources.Clock16
        Me.PictureBox10.Location = New System.Drawing.Point(284, 26)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox10.TabIndex = 28
        Me.PictureBox10.TabStop = False
        '
        'picMains
        '
        Me.picMains.Image = CType(resources.GetObject("picMains.Image"), System.Drawing.Image)
        Me.picMains.Location = New System.Drawing.Point(273, 226)
        Me.picMains.Name = "picMains"
        Me.picMains.Size = New System.Drawing.Size(64, 42)
        Me.picMains.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMains.TabIndex = 27
        Me.picMains.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = My.Resources.Resources.PhoneRed16
        Me.PictureBox8.Location = New System.Drawing.Point(263, 98)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox8.TabIndex = 26
        Me.PictureBox8.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = My.Resources.Resources.PhoneRed16
        Me.PictureBox7.Location = New System.Drawing.Point(263, 50)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox7.TabIndex = 25
        Me.PictureBox7.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = My.Resources.Resources.PhoneGreen16
        Me.PictureBox6.Location = New System.Drawing.Point(263, 74)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 24
        Me.PictureBox6.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = My.Resources.Resources.PhoneGreen16
        Me.PictureBox5.Location = New System.Drawing.Point(263, 26)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 23
        Me.PictureBox5.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(340, 286)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(43, 43)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 22
        Me.PictureBox4.TabStop = False
        '
        'lblHours2
        '
        Me.lblHours2.AutoSize = True
        Me.lblHours2.BackColor = System.Drawing.SystemColors.Control
        Me.lblHours2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblHours2.Location = New System.Drawing.Point(215, 251)
        Me.lblHours2.Name = "lblHours2"
        Me.lblHours2.Size = New System.Drawing.Size(33, 13)
        Me.lblHours2.TabIndex = 21
        Me.lblHours2.Text = "hours"
        Me.lblHours2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHours1
        '
        Me.lblHours1.AutoSize = True
        Me.lblHours1.BackColor = System.Drawing.SystemColors.Control
        Me.lblHours1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblHours1.Location = New System.Drawing.Point(215, 227)
        Me.lblHours1.Name = "lblHours1"
        Me.lblHours1.Size = New System.Drawing.Size(33, 13)
        Me.lblHours1.TabIndex = 20
        Me.lblHours1.Text = "hours"
        Me.lblHours1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtReportMainsFailRepeat
        '
        Me.txtReportMainsFailRepeat.Location = New System.Drawing.Point(161, 248)
        Me.txtReportMainsFailRepeat.MaxLength = 2
        Me.txtReportMainsFailRepeat.Name = "txtReportMainsFailRepeat"
        Me.txtReportMainsFailRepeat.Size = New System.Drawing.Size(49, 20)
        Me.txtReportMainsFailRepeat.TabIndex = 11
        '
        'lblReportMainsFailRepeat
        '
        Me.lblReportMainsFailRepeat.AutoSize = True
        Me.lblReportMainsFailRepeat.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportMainsFailRepeat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportMainsFailRepeat.Location = New System.Drawing.Point(16, 251)
        Me.lblReportMainsFailRepeat.Name = "lblReportMainsFailRepeat"
        Me.lblReportMainsFailRepeat.Size = New System.Drawing.Size(92, 13)
        Me.lblReportMainsFailRepeat.TabIndex = 10
        Me.lblReportMainsFailRepeat.Text = "Mains Fail Repeat"
        Me.lblReportMainsFailRepeat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtReportMainsFailDelay
        '
        Me.txtReportMainsFailDelay.Location = New System.Drawing.Point(161, 224)
        Me.txtReportMainsFailDelay.MaxLength = 2
        Me.txtReportMainsFailDelay.Name = "txtReportMainsFailDelay"
        Me.txtReportMainsFailDelay.Size = New System.Drawing.Size(49, 20)
        Me.txtReportMainsFailDelay.TabIndex = 9
        '
        'lblReportAutoTest
        '
        Me.lblReportAutoTest.AutoSize = True
        Me.lblReportAutoTest.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportAutoTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportAutoTest.Location = New System.Drawing.Point(16, 195)
        Me.lblReportAutoTest.Name = "lblReportAutoTest"
        Me.lblReportAutoTest.Size = New System.Drawing.Size(93, 13)
        Me.lblReportAutoTest.TabIndex = 14
        Me.lblReportAutoTest.Text = "Auto Test Reports"
        Me.lblReportAutoTest.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboReportAutoTest
        '
        Me.cboReportAutoTest.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportAutoTest.Location = New System.Drawing.Point(160, 192)
        Me.cboReportAutoTest.Name = "cboReportAutoTest"
        Me.cboReportAutoTest.Size = New System.Drawing.Size(176, 21)
        Me.cboReportAutoTest.TabIndex = 15
        '
        'lblReportManualTest
        '
        Me.lblReportManualTest.AutoSize = True
        Me.lblReportManualTest.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportManualTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportManualTest.Location = New System.Drawing.Point(16, 165)
        Me.lblReportManualTest.Name = "lblReportManualTest"
        Me.lblReportManualTest.Size = New System.Drawing.Size(106, 13)
        Me.lblReportManualTest.TabIndex = 12
        Me.lblReportManualTest.Text = "Manual Test Reports"
        Me.lblReportManualTest.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboReportManualTest
        '
        Me.cboReportManualTest.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportManualTest.Location = New System.Drawing.Point(160, 162)
        Me.cboReportManualTest.Name = "cboReportManualTest"
        Me.cboReportManualTest.Size = New System.Drawing.Size(176, 21)
        Me.cboReportManualTest.TabIndex = 13
        '
        'lblReportLowBatteryDetector
        '
        Me.lblReportLowBatteryDetector.AutoSize = True
        Me.lblReportLowBatteryDetector.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportLowBatteryDetector.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportLowBatteryDetector.Location = New System.Drawing.Point(16, 315)
        Me.lblReportLowBatteryDetector.Name = "lblReportLowBatteryDetector"
        Me.lblReportLowBatteryDetector.Size = New System.Drawing.Size(136, 13)
        Me.lblReportLowBatteryDetector.TabIndex = 18
        Me.lblReportLowBatteryDetector.Text = "Low Battery Radio Devices"
        Me.lblReportLowBatteryDetector.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboReportLowBatteryDetector
        '
        Me.cboReportLowBatteryDetector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportLowBatteryDetector.Location = New System.Drawing.Point(160, 312)
        Me.cboReportLowBatteryDetector.Name = "cboReportLowBatteryDetector"
        Me.cboReportLowBatteryDetector.Size = New System.Drawing.Size(176, 21)
        Me.cboReportLowBatteryDetector.TabIndex = 19
        '
        'txtReportPrimaryPhoneStopHour
        '
        Me.txtReportPrimaryPhoneStopHour.Location = New System.Drawing.Point(208, 48)
        Me.txtReportPrimaryPhoneStopHour.MaxLength = 2
        Me.txtReportPrimaryPhoneStopHour.Name = "txtReportPrimaryPhoneStopHour"
        Me.txtReportPrimaryPhoneStopHour.Size = New System.Drawing.Size(49, 20)
        Me.txtReportPrimaryPhoneStopHour.TabIndex = 3
        '
        'txtReportSecondaryPhoneStartHour
        '
        Me.txtReportSecondaryPhoneStartHour.Location = New System.Drawing.Point(208, 72)
        Me.txtReportSecondaryPhoneStartHour.MaxLength = 2
        Me.txtReportSecondaryPhoneStartHour.Name = "txtReportSecondaryPhoneStartHour"
        Me.txtReportSecondaryPhoneStartHour.Size = New System.Drawing.Size(49, 20)
        Me.txtReportSecondaryPhoneStartHour.TabIndex = 5
        '
        'txtReportSecondaryPhoneStopHour
        '
        Me.txtReportSecondaryPhoneStopHour.Location = New System.Drawing.Point(208, 96)
        Me.txtReportSecondaryPhoneStopHour.MaxLength = 2
        Me.txtReportSecondaryPhoneStopHour.Name = "txtReportSecondaryPhoneStopHour"
        Me.txtReportSecondaryPhoneStopHour.Size = New System.Drawing.Size(49, 20)
        Me.txtReportSecondaryPhoneStopHour.TabIndex = 7
        '
        'txtReportPrimaryPhoneStartHour
        '
        Me.txtReportPrimaryPhoneStartHour.Location = New System.Drawing.Point(208, 24)
        Me.txtReportPrimaryPhoneStartHour.MaxLength = 2
        Me.txtReportPrimaryPhoneStartHour.Name = "txtReportPrimaryPhoneStartHour"
        Me.txtReportPrimaryPhoneStartHour.Size = New System.Drawing.Size(49, 20)
        Me.txtReportPrimaryPhoneStartHour.TabIndex = 1
        '
        'lblReportSecondaryPhoneStopHour
        '
        Me.lblReportSecondaryPhoneStopHour.AutoSize = True
        Me.lblReportSecondaryPhoneStopHour.Location = New System.Drawing.Point(16, 99)
        Me.lblReportSecondaryPhoneStopHour.Name = "lblReportSecondaryPhoneStopHour"
        Me.lblReportSecondaryPhoneStopHour.Size = New System.Drawing.Size(183, 13)
        Me.lblReportSecondaryPhoneStopHour.TabIndex = 6
        Me.lblReportSecondaryPhoneStopHour.Text = "Secondary Phone Number Stop Hour"
        '
        'lblReportSecondaryPhoneStartHour
        '
        Me.lblReportSecondaryPhoneStartHour.AutoSize = True
        Me.lblReportSecondaryPhoneStartHour.Location = New System.Drawing.Point(16, 75)
        Me.lblReportSecondaryPhoneStartHour.Name = "lblReportSecondaryPhoneStartHour"
        Me.lblReportSecondaryPhoneStartHour.Size = New System.Drawing.Size(183, 13)
        Me.lblReportSecondaryPhoneStartHour.TabIndex = 4
        Me.lblReportSecondaryPhoneStartHour.Text = "Secondary Phone Number Start Hour"
        '
        'lblReportPrimaryPhoneStopHour
        '
        Me.lblReportPrimaryPhoneStopHour.AutoSize = True
        Me.lblReportPrimaryPhoneStopHour.Location = New System.Drawing.Point(16, 51)
        Me.lblReportPrimaryPhoneStopHour.Name = "lblReportPrimaryPhoneStopHour"
        Me.lblReportPrimaryPhoneStopHour.Size = New System.Drawing.Size(166, 13)
        Me.lblReportPrimaryPhoneStopHour.TabIndex = 2
        Me.lblReportPrimaryPhoneStopHour.Text = "Primary Phone Number Stop Hour"
        '
        'lblReportPrimaryPhoneStartHour
        '
        Me.lblReportPrimaryPhoneStartHour.AutoSize = True
        Me.lblReportPrimaryPhoneStartHour.Location = New System.Drawing.Point(16, 27)
        Me.lblReportPrimaryPhoneStartHour.Name = "lblReportPrimaryPhoneStartHour"
        Me.lblReportPrimaryPhoneStartHour.Size = New System.Drawing.Size(166, 13)
        Me.lblReportPrimaryPhoneStartHour.TabIndex = 0
        Me.lblReportPrimaryPhoneStartHour.Text = "Primary Phone Number Start Hour"
        '
        'lblReportMainsFailDelay
        '
        Me.lblReportMainsFailDelay.AutoSize = True
        Me.lblReportMainsFailDelay.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportMainsFailDelay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportMainsFailDelay.Location = New System.Drawing.Point(16, 227)
        Me.lblReportMainsFailDelay.Name = "lblReportMainsFailDelay"
        Me.lblReportMainsFailDelay.Size = New System.Drawing.Size(84, 13)
        Me.lblReportMainsFailDelay.TabIndex = 8
        Me.lblReportMainsFailDelay.Text = "Mains Fail Delay"
        Me.lblReportMainsFailDelay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblReportLowBatteryMainUnit
        '
        Me.lblReportLowBatteryMainUnit.AutoSize = True
        Me.lblReportLowBatteryMainUnit.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportLowBatteryMainUnit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportLowBatteryMainUnit.Location = New System.Drawing.Point(16, 285)
        Me.lblReportLowBatteryMainUnit.Name = "lblReportLowBatteryMainUnit"
        Me.lblReportLowBatteryMainUnit.Size = New System.Drawing.Size(111, 13)
        Me.lblReportLowBatteryMainUnit.TabIndex = 16
        Me.lblReportLowBatteryMainUnit.Text = "Low Battery Main Unit"
        Me.lblReportLowBatteryMainUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboReportLowBatteryMainUnit
        '
        Me.cboReportLowBatteryMainUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportLowBatteryMainUnit.Location = New System.Drawing.Point(160, 282)
        Me.cboReportLowBatteryMainUnit.Name = "cboReportLowBatteryMainUnit"
        Me.cboReportLowBatteryMainUnit.Size = New System.Drawing.Size(176, 21)
        Me.cboReportLowBatteryMainUnit.TabIndex = 17
        '
        'pageMedicalAlarmV4Report
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.grpReporting)
        Me.Name = "pageMedicalAlarmV4Report"
        Me.Size = New System.Drawing.Size(800, 600)
        Me.grpReporting.ResumeLayout(False)
        Me.grpReporting.PerformLayout()
        CType(Me.picSMS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRS232, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMains, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grpReporting As System.Windows.Forms.GroupBox
    Friend WithEvents lblReportMainsFailDelay As System.Windows.Forms.Label
    Friend WithEvents cboReportLowBatteryMainUnit As System.Windows.Forms.ComboBox
    Friend WithEvents lblReportPrimaryPhoneStartHour As System.Windows.Forms.Label
    Friend WithEvents lblReportLowBatteryMainUnit As System.Windows.Forms.Label
    Friend WithEvents lblReportPrimaryPhoneStopHour As System.Windows.Forms.Label
    Friend WithEvents txtReportPrimaryPhoneStopHour As System.Windows.Forms.TextBox
    Friend WithEvents txtReportSecondaryPhoneStartHour As System.Windows.Forms.TextBox
    Friend WithEvents txtReportSecondaryPhoneStopHour As System.Windows.Forms.TextBox
    Friend WithEvents txtReportPrimaryPhoneStartHour As System.Windows.Forms.TextBox
    Friend WithEvents lblReportSecondaryPhoneStopHour As System.Windows.Forms.Label
    Friend WithEvents lblReportSecondaryPhoneStartHour As System.Windows.Forms.Label
    Friend WithEvents lblReportLowBatteryDetector As System.Windows.Forms.Label
    Friend WithEvents cboReportLowBatteryDetector As System.Windows.Forms.ComboBox
    Friend WithEvents lblReportManualTest As System.Windows.Forms.Label
    Friend WithEvents cboReportManualTest As System.Windows.Forms.ComboBox
    Friend WithEvents txtReportMainsFailDelay As System.Windows.Forms.TextBox
    Friend WithEvents lblReportAutoTest As System.Windows.Forms.Label
    Friend WithEvents cboReportAutoTest As System.Windows.Forms.ComboBox
    Friend WithEvents txtReportMainsFailRepeat As System.Windows.Forms.TextBox
    Friend WithEvents lblReportMainsFailRepeat As System.Windows.Forms.Label
    Friend WithEvents lblHours2 As System.Windows.Forms.Label
    Friend WithEvents lblHours1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents picMains As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents lblReportMode As System.Windows.Forms.Label
    Friend WithEvents cboReportMode As System.Windows.Forms.ComboBox
    Friend WithEvents picSMS As System.Windows.Forms.PictureBox
    Friend WithEvents lblReportSMSResponse As System.Windows.Forms.Label
    Friend WithEvents cboReportSMSResponse As System.Windows.Forms.ComboBox
    Friend WithEvents chkReportSMSTxZenritroAsciiFormat As System.Windows.Forms.CheckBox
    Friend WithEvents chkReportSMSTxZenritroIncludeAddressByte As System.Windows.Forms.CheckBox
    Friend WithEvents chkReportSMSTxZenritroIncludeTimeStamp As System.Windows.Forms.CheckBox
    Friend WithEvents lblReportSMSTxPollUnits As System.Windows.Forms.Label
    Friend WithEvents txtReportSMSTxPoll As System.Windows.Forms.TextBox
    Friend WithEvents lblReportSMSTxPoll As System.Windows.Forms.Label
    Friend WithEvents lblReportSMSTxZenritro As System.Windows.Forms.Label
    Friend WithEvents lblReportSMSTx As System.Windows.Forms.Label
    Friend WithEvents cboReportSMSTx As System.Windows.Forms.ComboBox
    Friend WithEvents chkReportRS232TxZenritroAsciiFormat As System.Windows.Forms.CheckBox
    Friend WithEvents chkReportRS232TxZenritroIncludeAddressByte As System.Windows.Forms.CheckBox
    Friend WithEvents chkReportRS232TxZenritroIncludeTimeStamp As System.Windows.Forms.CheckBox
    Friend WithEvents lblReportRS232TxPollUnits As System.Windows.Forms.Label
    Friend WithEvents txtReportRS232TxPoll As System.Windows.Forms.TextBox
    Friend WithEvents picRS232 As System.Windows.Forms.PictureBox
    Friend WithEvents lblReportRS232TxPoll As System.Windows.Forms.Label
    Friend WithEvents lblReportRS232TxZenritro As System.Windows.Forms.Label
    Friend WithEvents lblReportRS232Tx As System.Windows.Forms.Label
    Friend WithEvents cboReportRS232Tx As System.Windows.Forms.ComboBox

End Class
