<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class pageMediMinder2Report
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(pageMediMinder2Report))
        Me.grpReporting = New System.Windows.Forms.GroupBox()
        Me.lblReportCSVIPAuthentication = New System.Windows.Forms.Label()
        Me.cboReportCSVIPAuthentication = New System.Windows.Forms.ComboBox()
        Me.chkReportSMSTxZenritroIncludeZenritroProtocolString = New System.Windows.Forms.CheckBox()
        Me.picSMS = New System.Windows.Forms.PictureBox()
        Me.lblReportSMSResponse = New System.Windows.Forms.Label()
        Me.cboReportSMSResponse = New System.Windows.Forms.ComboBox()
        Me.chkReportSMSTxZenritroIncludeText = New System.Windows.Forms.CheckBox()
        Me.chkReportSMSTxZenritroIncludeAccountByte = New System.Windows.Forms.CheckBox()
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
        Me.lblReportMode = New System.Windows.Forms.Label()
        Me.cboReportMode = New System.Windows.Forms.ComboBox()
        Me.txtReportRS232TxPoll = New System.Windows.Forms.TextBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.lblReportRS232TxPoll = New System.Windows.Forms.Label()
        Me.lblReportRS232TxZenritro = New System.Windows.Forms.Label()
        Me.lblReportRS232Tx = New System.Windows.Forms.Label()
        Me.cboReportRS232Tx = New System.Windows.Forms.ComboBox()
        Me.lblReportOpenClose = New System.Windows.Forms.Label()
        Me.cboReportOpenClose = New System.Windows.Forms.ComboBox()
        Me.picMains = New System.Windows.Forms.PictureBox()
        Me.picLowBattery = New System.Windows.Forms.PictureBox()
        Me.lblHours2 = New System.Windows.Forms.Label()
        Me.lblHours1 = New System.Windows.Forms.Label()
        Me.txtReportMainsFailRepeat = New System.Windows.Forms.TextBox()
        Me.lblReportMainsFailRepeat = New System.Windows.Forms.Label()
        Me.txtReportMainsFailDelay = New System.Windows.Forms.TextBox()
        Me.lblReportRestore = New System.Windows.Forms.Label()
        Me.cboReportRestore = New System.Windows.Forms.ComboBox()
        Me.lblReportManualTest = New System.Windows.Forms.Label()
        Me.cboReportManualTest = New System.Windows.Forms.ComboBox()
        Me.lblReportLowBatteryDetector = New System.Windows.Forms.Label()
        Me.cboReportLowBatteryDetector = New System.Windows.Forms.ComboBox()
        Me.lblReportMainsFailDelay = New System.Windows.Forms.Label()
        Me.lblReportLowBatteryMainUnit = New System.Windows.Forms.Label()
        Me.cboReportLowBatteryMainUnit = New System.Windows.Forms.ComboBox()
        Me.lblReportCameraSnapShotURL = New System.Windows.Forms.Label()
        Me.txtReportCameraSnapShotURL = New System.Windows.Forms.TextBox()
        Me.grpReporting.SuspendLayout()
        CType(Me.picSMS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMains, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLowBattery, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpReporting
        '
        Me.grpReporting.Controls.Add(Me.txtReportCameraSnapShotURL)
        Me.grpReporting.Controls.Add(Me.lblReportCameraSnapShotURL)
        Me.grpReporting.Controls.Add(Me.lblReportCSVIPAuthentication)
        Me.grpReporting.Controls.Add(Me.cboReportCSVIPAuthentication)
        Me.grpReporting.Controls.Add(Me.chkReportSMSTxZenritroIncludeZenritroProtocolString)
        Me.grpReporting.Controls.Add(Me.picSMS)
        Me.grpReporting.Controls.Add(Me.lblReportSMSResponse)
        Me.grpReporting.Controls.Add(Me.cboReportSMSResponse)
        Me.grpReporting.Controls.Add(Me.chkReportSMSTxZenritroIncludeText)
        Me.grpReporting.Controls.Add(Me.chkReportSMSTxZenritroIncludeAccountByte)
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
        Me.grpReporting.Controls.Add(Me.lblReportMode)
        Me.grpReporting.Controls.Add(Me.cboReportMode)
        Me.grpReporting.Controls.Add(Me.txtReportRS232TxPoll)
        Me.grpReporting.Controls.Add(Me.PictureBox4)
        Me.grpReporting.Controls.Add(Me.lblReportRS232TxPoll)
        Me.grpReporting.Controls.Add(Me.lblReportRS232TxZenritro)
        Me.grpReporting.Controls.Add(Me.lblReportRS232Tx)
        Me.grpReporting.Controls.Add(Me.cboReportRS232Tx)
        Me.grpReporting.Controls.Add(Me.lblReportOpenClose)
        Me.grpReporting.Controls.Add(Me.cboReportOpenClose)
        Me.grpReporting.Controls.Add(Me.picMains)
        Me.grpReporting.Controls.Add(Me.picLowBattery)
        Me.grpReporting.Controls.Add(Me.lblHours2)
        Me.grpReporting.Controls.Add(Me.lblHours1)
        Me.grpReporting.Controls.Add(Me.txtReportMainsFailRepeat)
        Me.grpReporting.Controls.Add(Me.lblReportMainsFailRepeat)
        Me.grpReporting.Controls.Add(Me.txtReportMainsFailDelay)
        Me.grpReporting.Controls.Add(Me.lblReportRestore)
        Me.grpReporting.Controls.Add(Me.cboReportRestore)
        Me.grpReporting.Controls.Add(Me.lblReportManualTest)
        Me.grpReporting.Controls.Add(Me.cboReportManualTest)
        Me.grpReporting.Controls.Add(Me.lblReportLowBatteryDetector)
        Me.grpReporting.Controls.Add(Me.cboReportLowBatteryDetector)
        Me.grpReporting.Controls.Add(Me.lblReportMainsFailDelay)
        Me.grpReporting.Controls.Add(Me.lblReportLowBatteryMainUnit)
        Me.grpReporting.Controls.Add(Me.cboReportLowBatteryMainUnit)
        Me.grpReporting.Location = New System.Drawing.Point(16, 16)
        Me.grpReporting.Name = "grpReporting"
        Me.grpReporting.Size = New System.Drawing.Size(750, 549)
        Me.grpReporting.TabIndex = 0
        Me.grpReporting.TabStop = False
        Me.grpReporting.Text = "[_r] Report"
        '
        'lblReportCameraSnapShotURL
        '
        Me.lblReportCameraSnapShotURL.AutoSize = True
        Me.lblReportCameraSnapShotURL.Location = New System.Drawing.Point(16, 521)
        Me.lblReportCameraSnapShotURL.Name = "lblReportCameraSnapShotURL"
        Me.lblReportCameraSnapShotURL.Size = New System.Drawing.Size(139, 13)
        Me.lblReportCameraSnapShotURL.TabIndex = 51
        Me.lblReportCameraSnapShotURL.Text = "[Pi] Camera Snap Shot URL"
        '
        'txtReportCameraSnapShotURL
        '
        Me.txtReportCameraSnapShotURL.Location = New System.Drawing.Point(181, 521)
        Me.txtReportCameraSnapShotURL.Name = "txtReportCameraSnapShotURL"
        Me.txtReportCameraSnapShotURL.Size = New System.Drawing.Size(484, 20)
        Me.txtReportCameraSnapShotURL.TabIndex = 50
        '
        'lblReportCSVIPAuthentication
        '
        Me.lblReportCSVIPAuthentication.AutoSize = True
        Me.lblReportCSVIPAuthentication.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportCSVIPAuthentication.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportCSVIPAuthentication.Location = New System.Drawing.Point(16, 484)
        Me.lblReportCSVIPAuthentication.Name = "lblReportCSVIPAuthentication"
        Me.lblReportCSVIPAuthentication.Size = New System.Drawing.Size(135, 13)
        Me.lblReportCSVIPAuthentication.TabIndex = 37
        Me.lblReportCSVIPAuthentication.Text = "[CA] CSV IP Authentication"
        Me.lblReportCSVIPAuthentication.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblReportCSVIPAuthentication.Visible = False
        '
        'cboReportCSVIPAuthentication
        '
        Me.cboReportCSVIPAuthentication.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportCSVIPAuthentication.Location = New System.Drawing.Point(181, 481)
        Me.cboReportCSVIPAuthentication.Name = "cboReportCSVIPAuthentication"
        Me.cboReportCSVIPAuthentication.Size = New System.Drawing.Size(180, 21)
        Me.cboReportCSVIPAuthentication.TabIndex = 38
        Me.cboReportCSVIPAuthentication.Visible = False
        '
        'chkReportSMSTxZenritroIncludeZenritroProtocolString
        '
        Me.chkReportSMSTxZenritroIncludeZenritroProtocolString.AutoSize = True
        Me.chkReportSMSTxZenritroIncludeZenritroProtocolString.Location = New System.Drawing.Point(181, 400)
        Me.chkReportSMSTxZenritroIncludeZenritroProtocolString.Name = "chkReportSMSTxZenritroIncludeZenritroProtocolString"
        Me.chkReportSMSTxZenritroIncludeZenritroProtocolString.Size = New System.Drawing.Size(160, 17)
        Me.chkReportSMSTxZenritroIncludeZenritroProtocolString.TabIndex = 33
        Me.chkReportSMSTxZenritroIncludeZenritroProtocolString.Text = "Include Zenritro Protocol String"
        Me.chkReportSMSTxZenritroIncludeZenritroProtocolString.UseVisualStyleBackColor = True
        '
        'picSMS
        '
        Me.picSMS.Image = My.Resources.Resources.SMS48
        Me.picSMS.Location = New System.Drawing.Point(371, 333)
        Me.picSMS.Name = "picSMS"
        Me.picSMS.Size = New System.Drawing.Size(48, 45)
        Me.picSMS.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSMS.TabIndex = 48
        Me.picSMS.TabStop = False
        '
        'lblReportSMSResponse
        '
        Me.lblReportSMSResponse.AutoSize = True
        Me.lblReportSMSResponse.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportSMSResponse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportSMSResponse.Location = New System.Drawing.Point(16, 448)
        Me.lblReportSMSResponse.Name = "lblReportSMSResponse"
        Me.lblReportSMSResponse.Size = New System.Drawing.Size(100, 13)
        Me.lblReportSMSResponse.TabIndex = 35
        Me.lblReportSMSResponse.Text = "[Sr] SMS Response"
        Me.lblReportSMSResponse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboReportSMSResponse
        '
        Me.cboReportSMSResponse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportSMSResponse.Location = New System.Drawing.Point(181, 445)
        Me.cboReportSMSResponse.Name = "cboReportSMSResponse"
        Me.cboReportSMSResponse.Size = New System.Drawing.Size(180, 21)
        Me.cboReportSMSResponse.TabIndex = 36
        '
        'chkReportSMSTxZenritroIncludeText
        '
        Me.chkReportSMSTxZenritroIncludeText.AutoSize = True
        Me.chkReportSMSTxZenritroIncludeText.Location = New System.Drawing.Point(181, 420)
        Me.chkReportSMSTxZenritroIncludeText.Name = "chkReportSMSTxZenritroIncludeText"
        Me.chkReportSMSTxZenritroIncludeText.Size = New System.Drawing.Size(85, 17)
        Me.chkReportSMSTxZenritroIncludeText.TabIndex = 34
        Me.chkReportSMSTxZenritroIncludeText.Text = "Include Text"
        Me.chkReportSMSTxZenritroIncludeText.UseVisualStyleBackColor = True
        '
        'chkReportSMSTxZenritroIncludeAccountByte
        '
        Me.chkReportSMSTxZenritroIncludeAccountByte.AutoSize = True
        Me.chkReportSMSTxZenritroIncludeAccountByte.Location = New System.Drawing.Point(181, 360)
        Me.chkReportSMSTxZenritroIncludeAccountByte.Name = "chkReportSMSTxZenritroIncludeAccountByte"
        Me.chkReportSMSTxZenritroIncludeAccountByte.Size = New System.Drawing.Size(128, 17)
        Me.chkReportSMSTxZenritroIncludeAccountByte.TabIndex = 29
        Me.chkReportSMSTxZenritroIncludeAccountByte.Text = "Include Account Byte"
        Me.chkReportSMSTxZenritroIncludeAccountByte.UseVisualStyleBackColor = True
        '
        'chkReportSMSTxZenritroIncludeTimeStamp
        '
        Me.chkReportSMSTxZenritroIncludeTimeStamp.AutoSize = True
        Me.chkReportSMSTxZenritroIncludeTimeStamp.Location = New System.Drawing.Point(181, 380)
        Me.chkReportSMSTxZenritroIncludeTimeStamp.Name = "chkReportSMSTxZenritroIncludeTimeStamp"
        Me.chkReportSMSTxZenritroIncludeTimeStamp.Size = New System.Drawing.Size(120, 17)
        Me.chkReportSMSTxZenritroIncludeTimeStamp.TabIndex = 31
        Me.chkReportSMSTxZenritroIncludeTimeStamp.Text = "Include Time Stamp"
        Me.chkReportSMSTxZenritroIncludeTimeStamp.UseVisualStyleBackColor = True
        '
        'lblReportSMSTxPollUnits
        '
        Me.lblReportSMSTxPollUnits.AutoSize = True
        Me.lblReportSMSTxPollUnits.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportSMSTxPollUnits.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportSMSTxPollUnits.Location = New System.Drawing.Point(235, 379)
        Me.lblReportSMSTxPollUnits.Name = "lblReportSMSTxPollUnits"
        Me.lblReportSMSTxPollUnits.Size = New System.Drawing.Size(33, 13)
        Me.lblReportSMSTxPollUnits.TabIndex = 32
        Me.lblReportSMSTxPollUnits.Text = "hours"
        Me.lblReportSMSTxPollUnits.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblReportSMSTxPollUnits.Visible = False
        '
        'txtReportSMSTxPoll
        '
        Me.txtReportSMSTxPoll.Location = New System.Drawing.Point(181, 376)
        Me.txtReportSMSTxPoll.MaxLength = 3
        Me.txtReportSMSTxPoll.Name = "txtReportSMSTxPoll"
        Me.txtReportSMSTxPoll.Size = New System.Drawing.Size(49, 20)
        Me.txtReportSMSTxPoll.TabIndex = 44
        Me.txtReportSMSTxPoll.Visible = False
        '
        'lblReportSMSTxPoll
        '
        Me.lblReportSMSTxPoll.AutoSize = True
        Me.lblReportSMSTxPoll.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportSMSTxPoll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportSMSTxPoll.Location = New System.Drawing.Point(16, 379)
        Me.lblReportSMSTxPoll.Name = "lblReportSMSTxPoll"
        Me.lblReportSMSTxPoll.Size = New System.Drawing.Size(88, 13)
        Me.lblReportSMSTxPoll.TabIndex = 30
        Me.lblReportSMSTxPoll.Text = "[SP] SMS Tx Poll"
        Me.lblReportSMSTxPoll.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblReportSMSTxZenritro
        '
        Me.lblReportSMSTxZenritro.AutoSize = True
        Me.lblReportSMSTxZenritro.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportSMSTxZenritro.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportSMSTxZenritro.Location = New System.Drawing.Point(16, 360)
        Me.lblReportSMSTxZenritro.Name = "lblReportSMSTxZenritro"
        Me.lblReportSMSTxZenritro.Size = New System.Drawing.Size(96, 13)
        Me.lblReportSMSTxZenritro.TabIndex = 28
        Me.lblReportSMSTxZenritro.Text = "[SN] SMS Tx Zenritro"
        Me.lblReportSMSTxZenritro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblReportSMSTx
        '
        Me.lblReportSMSTx.AutoSize = True
        Me.lblReportSMSTx.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportSMSTx.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportSMSTx.Location = New System.Drawing.Point(16, 336)
        Me.lblReportSMSTx.Name = "lblReportSMSTx"
        Me.lblReportSMSTx.Size = New System.Drawing.Size(69, 13)
        Me.lblReportSMSTx.TabIndex = 26
        Me.lblReportSMSTx.Text = "[SE} SMS Tx"
        Me.lblReportSMSTx.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboReportSMSTx
        '
        Me.cboReportSMSTx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportSMSTx.Location = New System.Drawing.Point(181, 333)
        Me.cboReportSMSTx.Name = "cboReportSMSTx"
        Me.cboReportSMSTx.Size = New System.Drawing.Size(180, 21)
        Me.cboReportSMSTx.TabIndex = 27
        Me.cboReportSMSTx.TabStop = False
        '
        'chkReportRS232TxZenritroAsciiFormat
        '
        Me.chkReportRS232TxZenritroAsciiFormat.AutoSize = True
        Me.chkReportRS232TxZenritroAsciiFormat.Location = New System.Drawing.Point(181, 308)
        Me.chkReportRS232TxZenritroAsciiFormat.Name = "chkReportRS232TxZenritroAsciiFormat"
        Me.chkReportRS232TxZenritroAsciiFormat.Size = New System.Drawing.Size(83, 17)
        Me.chkReportRS232TxZenritroAsciiFormat.TabIndex = 25
        Me.chkReportRS232TxZenritroAsciiFormat.Text = "Ascii Format"
        Me.chkReportRS232TxZenritroAsciiFormat.UseVisualStyleBackColor = True
        '
        'chkReportRS232TxZenritroIncludeAddressByte
        '
        Me.chkReportRS232TxZenritroIncludeAddressByte.AutoSize = True
        Me.chkReportRS232TxZenritroIncludeAddressByte.Location = New System.Drawing.Point(181, 268)
        Me.chkReportRS232TxZenritroIncludeAddressByte.Name = "chkReportRS232TxZenritroIncludeAddressByte"
        Me.chkReportRS232TxZenritroIncludeAddressByte.Size = New System.Drawing.Size(126, 17)
        Me.chkReportRS232TxZenritroIncludeAddressByte.TabIndex = 21
        Me.chkReportRS232TxZenritroIncludeAddressByte.Text = "Include Address Byte"
        Me.chkReportRS232TxZenritroIncludeAddressByte.UseVisualStyleBackColor = True
        '
        'chkReportRS232TxZenritroIncludeTimeStamp
        '
        Me.chkReportRS232TxZenritroIncludeTimeStamp.AutoSize = True
        Me.chkReportRS232TxZenritroIncludeTimeStamp.Location = New System.Drawing.Point(181, 288)
        Me.chkReportRS232TxZenritroIncludeTimeStamp.Name = "chkReportRS232TxZenritroIncludeTimeStamp"
        Me.chkReportRS232TxZenritroIncludeTimeStamp.Size = New System.Drawing.Size(120, 17)
        Me.chkReportRS232TxZenritroIncludeTimeStamp.TabIndex = 23
        Me.chkReportRS232TxZenritroIncludeTimeStamp.Text = "Include Time Stamp"
        Me.chkReportRS232TxZenritroIncludeTimeStamp.UseVisualStyleBackColor = True
        '
        'lblReportRS232TxPollUnits
        '
        Me.lblReportRS232TxPollUnits.AutoSize = True
        Me.lblReportRS232TxPollUnits.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportRS232TxPollUnits.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportRS232TxPollUnits.Location = New System.Drawing.Point(235, 283)
        Me.lblReportRS232TxPollUnits.Name = "lblReportRS232TxPollUnits"
        Me.lblReportRS232TxPollUnits.Size = New System.Drawing.Size(33, 13)
        Me.lblReportRS232TxPollUnits.TabIndex = 24
        Me.lblReportRS232TxPollUnits.Text = "hours"
        Me.lblReportRS232TxPollUnits.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblReportMode
        '
        Me.lblReportMode.AutoSize = True
        Me.lblReportMode.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportMode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportMode.Location = New System.Drawing.Point(16, 27)
        Me.lblReportMode.Name = "lblReportMode"
        Me.lblReportMode.Size = New System.Drawing.Size(53, 13)
        Me.lblReportMode.TabIndex = 0
        Me.lblReportMode.Text = "[rS] Mode"
        Me.lblReportMode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboReportMode
        '
        Me.cboReportMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportMode.Location = New System.Drawing.Point(181, 24)
        Me.cboReportMode.Name = "cboReportMode"
        Me.cboReportMode.Size = New System.Drawing.Size(180, 21)
        Me.cboReportMode.TabIndex = 1
        '
        'txtReportRS232TxPoll
        '
        Me.txtReportRS232TxPoll.Location = New System.Drawing.Point(181, 280)
        Me.txtReportRS232TxPoll.MaxLength = 3
        Me.txtReportRS232TxPoll.Name = "txtReportRS232TxPoll"
        Me.txtReportRS232TxPoll.Size = New System.Drawing.Size(49, 20)
        Me.txtReportRS232TxPoll.TabIndex = 25
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(371, 241)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(60, 48)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 36
        Me.PictureBox4.TabStop = False
        '
        'lblReportRS232TxPoll
        '
        Me.lblReportRS232TxPoll.AutoSize = True
        Me.lblReportRS232TxPoll.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportRS232TxPoll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportRS232TxPoll.Location = New System.Drawing.Point(16, 283)
        Me.lblReportRS232TxPoll.Name = "lblReportRS232TxPoll"
        Me.lblReportRS232TxPoll.Size = New System.Drawing.Size(98, 13)
        Me.lblReportRS232TxPoll.TabIndex = 22
        Me.lblReportRS232TxPoll.Text = "[PP] RS232 Tx Poll"
        Me.lblReportRS232TxPoll.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblReportRS232TxZenritro
        '
        Me.lblReportRS232TxZenritro.AutoSize = True
        Me.lblReportRS232TxZenritro.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportRS232TxZenritro.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportRS232TxZenritro.Location = New System.Drawing.Point(16, 268)
        Me.lblReportRS232TxZenritro.Name = "lblReportRS232TxZenritro"
        Me.lblReportRS232TxZenritro.Size = New System.Drawing.Size(106, 13)
        Me.lblReportRS232TxZenritro.TabIndex = 20
        Me.lblReportRS232TxZenritro.Text = "[PN] RS232 Tx Zenritro"
        Me.lblReportRS232TxZenritro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblReportRS232Tx
        '
        Me.lblReportRS232Tx.AutoSize = True
        Me.lblReportRS232Tx.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportRS232Tx.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportRS232Tx.Location = New System.Drawing.Point(16, 244)
        Me.lblReportRS232Tx.Name = "lblReportRS232Tx"
        Me.lblReportRS232Tx.Size = New System.Drawing.Size(78, 13)
        Me.lblReportRS232Tx.TabIndex = 18
        Me.lblReportRS232Tx.Text = "[PE] RS232 Tx"
        Me.lblReportRS232Tx.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboReportRS232Tx
        '
        Me.cboReportRS232Tx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportRS232Tx.Location = New System.Drawing.Point(181, 241)
        Me.cboReportRS232Tx.Name = "cboReportRS232Tx"
        Me.cboReportRS232Tx.Size = New System.Drawing.Size(180, 21)
        Me.cboReportRS232Tx.TabIndex = 19
        '
        'lblReportOpenClose
        '
        Me.lblReportOpenClose.AutoSize = True
        Me.lblReportOpenClose.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportOpenClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportOpenClose.Location = New System.Drawing.Point(16, 99)
        Me.lblReportOpenClose.Name = "lblReportOpenClose"
        Me.lblReportOpenClose.Size = New System.Drawing.Size(86, 13)
        Me.lblReportOpenClose.TabIndex = 6
        Me.lblReportOpenClose.Text = "[OC] Open Close"
        Me.lblReportOpenClose.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboReportOpenClose
        '
        Me.cboReportOpenClose.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportOpenClose.Location = New System.Drawing.Point(181, 96)
        Me.cboReportOpenClose.Name = "cboReportOpenClose"
        Me.cboReportOpenClose.Size = New System.Drawing.Size(180, 21)
        Me.cboReportOpenClose.TabIndex = 7
        '
        'picMains
        '
        Me.picMains.Image = CType(resources.GetObject("picMains.Image"), System.Drawing.Image)
        Me.picMains.Location = New System.Drawing.Point(297, 132)
        Me.picMains.Name = "picMains"
        Me.picMains.Size = New System.Drawing.Size(64, 42)
        Me.picMains.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMains.TabIndex = 27
        Me.picMains.TabStop = False
        '
        'picLowBattery
        '
        Me.picLowBattery.Image = CType(resources.GetObject("picLowBattery.Image"), System.Drawing.Image)
        Me.picLowBattery.Location = New System.Drawing.Point(371, 183)
        Me.picLowBattery.Name = "picLowBattery"
        Me.picLowBattery.Size = New System.Drawing.Size(43, 43)
        Me.picLowBattery.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLowBattery.TabIndex = 22
        Me.picLowBattery.TabStop = False
        '
        'lblHours2
        '
        Me.lblHours2.AutoSize = True
        Me.lblHours2.BackColor = System.Drawing.SystemColors.Control
        Me.lblHours2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblHours2.Location = New System.Drawing.Point(235, 159)
        Me.lblHours2.Name = "lblHours2"
        Me.lblHours2.Size = New System.Drawing.Size(33, 13)
        Me.lblHours2.TabIndex = 13
        Me.lblHours2.Text = "hours"
        Me.lblHours2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHours1
        '
        Me.lblHours1.AutoSize = True
        Me.lblHours1.BackColor = System.Drawing.SystemColors.Control
        Me.lblHours1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblHours1.Location = New System.Drawing.Point(235, 135)
        Me.lblHours1.Name = "lblHours1"
        Me.lblHours1.Size = New System.Drawing.Size(33, 13)
        Me.lblHours1.TabIndex = 10
        Me.lblHours1.Text = "hours"
        Me.lblHours1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtReportMainsFailRepeat
        '
        Me.txtReportMainsFailRepeat.Location = New System.Drawing.Point(181, 156)
        Me.txtReportMainsFailRepeat.MaxLength = 2
        Me.txtReportMainsFailRepeat.Name = "txtReportMainsFailRepeat"
        Me.txtReportMainsFailRepeat.Size = New System.Drawing.Size(49, 20)
        Me.txtReportMainsFailRepeat.TabIndex = 12
        '
        'lblReportMainsFailRepeat
        '
        Me.lblReportMainsFailRepeat.AutoSize = True
        Me.lblReportMainsFailRepeat.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportMainsFailRepeat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportMainsFailRepeat.Location = New System.Drawing.Point(16, 159)
        Me.lblReportMainsFailRepeat.Name = "lblReportMainsFailRepeat"
        Me.lblReportMainsFailRepeat.Size = New System.Drawing.Size(111, 13)
        Me.lblReportMainsFailRepeat.TabIndex = 11
        Me.lblReportMainsFailRepeat.Text = "[Pr] Mains Fail Repeat"
        Me.lblReportMainsFailRepeat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtReportMainsFailDelay
        '
        Me.txtReportMainsFailDelay.Location = New System.Drawing.Point(181, 132)
        Me.txtReportMainsFailDelay.MaxLength = 2
        Me.txtReportMainsFailDelay.Name = "txtReportMainsFailDelay"
        Me.txtReportMainsFailDelay.Size = New System.Drawing.Size(49, 20)
        Me.txtReportMainsFailDelay.TabIndex = 9
        '
        'lblReportRestore
        '
        Me.lblReportRestore.AutoSize = True
        Me.lblReportRestore.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportRestore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportRestore.Location = New System.Drawing.Point(16, 75)
        Me.lblReportRestore.Name = "lblReportRestore"
        Me.lblReportRestore.Size = New System.Drawing.Size(63, 13)
        Me.lblReportRestore.TabIndex = 4
        Me.lblReportRestore.Text = "[rE] Restore"
        Me.lblReportRestore.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboReportRestore
        '
        Me.cboReportRestore.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportRestore.Location = New System.Drawing.Point(181, 72)
        Me.cboReportRestore.Name = "cboReportRestore"
        Me.cboReportRestore.Size = New System.Drawing.Size(180, 21)
        Me.cboReportRestore.TabIndex = 5
        '
        'lblReportManualTest
        '
        Me.lblReportManualTest.AutoSize = True
        Me.lblReportManualTest.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportManualTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportManualTest.Location = New System.Drawing.Point(16, 51)
        Me.lblReportManualTest.Name = "lblReportManualTest"
        Me.lblReportManualTest.Size = New System.Drawing.Size(129, 13)
        Me.lblReportManualTest.TabIndex = 2
        Me.lblReportManualTest.Text = "[CS] Manual Test Reports"
        Me.lblReportManualTest.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboReportManualTest
        '
        Me.cboReportManualTest.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportManualTest.Location = New System.Drawing.Point(181, 48)
        Me.cboReportManualTest.Name = "cboReportManualTest"
        Me.cboReportManualTest.Size = New System.Drawing.Size(180, 21)
        Me.cboReportManualTest.TabIndex = 3
        '
        'lblReportLowBatteryDetector
        '
        Me.lblReportLowBatteryDetector.AutoSize = True
        Me.lblReportLowBatteryDetector.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportLowBatteryDetector.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportLowBatteryDetector.Location = New System.Drawing.Point(16, 208)
        Me.lblReportLowBatteryDetector.Name = "lblReportLowBatteryDetector"
        Me.lblReportLowBatteryDetector.Size = New System.Drawing.Size(154, 13)
        Me.lblReportLowBatteryDetector.TabIndex = 16
        Me.lblReportLowBatteryDetector.Text = "[br] Low Battery Radio Devices"
        Me.lblReportLowBatteryDetector.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboReportLowBatteryDetector
        '
        Me.cboReportLowBatteryDetector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportLowBatteryDetector.Location = New System.Drawing.Point(181, 205)
        Me.cboReportLowBatteryDetector.Name = "cboReportLowBatteryDetector"
        Me.cboReportLowBatteryDetector.Size = New System.Drawing.Size(180, 21)
        Me.cboReportLowBatteryDetector.TabIndex = 17
        '
        'lblReportMainsFailDelay
        '
        Me.lblReportMainsFailDelay.AutoSize = True
        Me.lblReportMainsFailDelay.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportMainsFailDelay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportMainsFailDelay.Location = New System.Drawing.Point(16, 135)
        Me.lblReportMainsFailDelay.Name = "lblReportMainsFailDelay"
        Me.lblReportMainsFailDelay.Size = New System.Drawing.Size(106, 13)
        Me.lblReportMainsFailDelay.TabIndex = 8
        Me.lblReportMainsFailDelay.Text = "[Pd] Mains Fail Delay"
        Me.lblReportMainsFailDelay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblReportLowBatteryMainUnit
        '
        Me.lblReportLowBatteryMainUnit.AutoSize = True
        Me.lblReportLowBatteryMainUnit.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportLowBatteryMainUnit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportLowBatteryMainUnit.Location = New System.Drawing.Point(16, 184)
        Me.lblReportLowBatteryMainUnit.Name = "lblReportLowBatteryMainUnit"
        Me.lblReportLowBatteryMainUnit.Size = New System.Drawing.Size(132, 13)
        Me.lblReportLowBatteryMainUnit.TabIndex = 14
        Me.lblReportLowBatteryMainUnit.Text = "[bu] Low Battery Main Unit"
        Me.lblReportLowBatteryMainUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboReportLowBatteryMainUnit
        '
        Me.cboReportLowBatteryMainUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportLowBatteryMainUnit.Location = New System.Drawing.Point(181, 181)
        Me.cboReportLowBatteryMainUnit.Name = "cboReportLowBatteryMainUnit"
        Me.cboReportLowBatteryMainUnit.Size = New System.Drawing.Size(180, 21)
        Me.cboReportLowBatteryMainUnit.TabIndex = 15
        '
        'lblReportCameraSnapShotURL
        '
        Me.lblReportCameraSnapShotURL.AutoSize = True
        Me.lblReportCameraSnapShotURL.Location = New System.Drawing.Point(16, 518)
        Me.lblReportCameraSnapShotURL.Name = "lblReportCameraSnapShotURL"
        Me.lblReportCameraSnapShotURL.Size = New System.Drawing.Size(139, 13)
        Me.lblReportCameraSnapShotURL.TabIndex = 52
        Me.lblReportCameraSnapShotURL.Text = "[Pi] Camera Snap Shot URL"
        '
        'txtReportCameraSnapShotURL
        '
        Me.txtReportCameraSnapShotURL.Location = New System.Drawing.Point(181, 511)
        Me.txtReportCameraSnapShotURL.Name = "txtReportCameraSnapShotURL"
        Me.txtReportCameraSnapShotURL.Size = New System.Drawing.Size(484, 20)
        Me.txtReportCameraSnapShotURL.TabIndex = 53
        '
        'pageMediMinder2Report
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.grpReporting)
        Me.Name = "pageMediMinder2Report"
        Me.Size = New System.Drawing.Size(800, 600)
        Me.grpReporting.ResumeLayout(False)
        Me.grpReporting.PerformLayout()
        CType(Me.picSMS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMains, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLowBattery, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grpReporting As GroupBox
    Friend WithEvents lblReportOpenClose As Label
    Friend WithEvents cboReportOpenClose As ComboBox
    Friend WithEvents picMains As PictureBox
    Friend WithEvents picLowBattery As PictureBox
    Friend WithEvents lblHours2 As Label
    Friend WithEvents lblHours1 As Label
    Friend WithEvents txtReportMainsFailRepeat As TextBox
    Friend WithEvents lblReportMainsFailRepeat As Label
    Friend WithEvents txtReportMainsFailDelay As TextBox
    Friend WithEvents lblReportRestore As Label
    Friend WithEvents cboReportRestore As ComboBox
    Friend WithEvents lblReportManualTest As Label
    Friend WithEvents cboReportManualTest As ComboBox
    Friend WithEvents lblReportLowBatteryDetector As Label
    Friend WithEvents cboReportLowBatteryDetector As ComboBox
    Friend WithEvents lblReportMainsFailDelay As Label
    Friend WithEvents lblReportLowBatteryMainUnit As Label
    Friend WithEvents cboReportLowBatteryMainUnit As ComboBox
    Friend WithEvents lblReportRS232TxPoll As Label
    Friend WithEvents lblReportRS232TxZenritro As Label
    Friend WithEvents lblReportRS232Tx As Label
    Friend WithEvents cboReportRS232Tx As ComboBox
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents txtReportRS232TxPoll As TextBox
    Friend WithEvents lblReportMode As Label
    Friend WithEvents cboReportMode As ComboBox
    Friend WithEvents lblReportRS232TxPollUnits As Label
    Friend WithEvents chkReportRS232TxZenritroIncludeTimeStamp As CheckBox
    Friend WithEvents chkReportRS232TxZenritroAsciiFormat As CheckBox
    Friend WithEvents chkReportRS232TxZenritroIncludeAddressByte As CheckBox
    Friend WithEvents chkReportSMSTxZenritroIncludeText As CheckBox
    Friend WithEvents chkReportSMSTxZenritroIncludeAccountByte As CheckBox
    Friend WithEvents chkReportSMSTxZenritroIncludeTimeStamp As CheckBox
    Friend WithEvents lblReportSMSTxPollUnits As Label
    Friend WithEvents txtReportSMSTxPoll As TextBox
    Friend WithEvents lblReportSMSTxPoll As Label
    Friend WithEvents lblReportSMSTxZenritro As Label
    Friend WithEvents lblReportSMSTx As Label
    Friend WithEvents cboReportSMSTx As ComboBox
    Friend WithEvents lblReportSMSResponse As Label
    Friend WithEvents cboReportSMSResponse As ComboBox
    Friend WithEvents picSMS As PictureBox
    Friend WithEvents chkReportSMSTxZenritroIncludeZenritroProtocolString As CheckBox
    Friend WithEvents lblReportCSVIPAuthentication As Label
    Friend WithEvents cboReportCSVIPAuthentication As ComboBox
    Friend WithEvents lblReportCameraSnapShotURL As Label
    Friend WithEvents txtReportCameraSnapShotURL As TextBox
End Class
