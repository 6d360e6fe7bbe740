<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pageMediMinderReport
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(pageMediMinderReport))
        Me.grpReporting = New System.Windows.Forms.GroupBox()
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
        Me.lblReportMode = New System.Windows.Forms.Label()
        Me.cboReportMode = New System.Windows.Forms.ComboBox()
        Me.txtReportRS232TxPoll = New System.Windows.Forms.TextBox()
        Me.lblReportRS232TxPoll = New System.Windows.Forms.Label()
        Me.lblReportRS232TxZenritro = New System.Windows.Forms.Label()
        Me.lblReportRS232Tx = New System.Windows.Forms.Label()
        Me.cboReportRS232Tx = New System.Windows.Forms.ComboBox()
        Me.lblReportOpenClose = New System.Windows.Forms.Label()
        Me.cboReportOpenClose = New System.Windows.Forms.ComboBox()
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
        Me.picSMS = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.picMains = New System.Windows.Forms.PictureBox()
        Me.picLowBattery = New System.Windows.Forms.PictureBox()
        Me.grpReporting.SuspendLayout()
        CType(Me.picSMS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMains, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLowBattery, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.grpReporting.Size = New System.Drawing.Size(750, 519)
        Me.grpReporting.TabIndex = 0
        Me.grpReporting.TabStop = False
        Me.grpReporting.Text = "Report"
        '
        'lblReportSMSResponse
        '
        Me.lblReportSMSResponse.AutoSize = True
        Me.lblReportSMSResponse.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportSMSResponse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportSMSResponse.Location = New System.Drawing.Point(16, 428)
        Me.lblReportSMSResponse.Name = "lblReportSMSResponse"
        Me.lblReportSMSResponse.Size = New System.Drawing.Size(81, 13)
        Me.lblReportSMSResponse.TabIndex = 46
        Me.lblReportSMSResponse.Text = "SMS Response"
        Me.lblReportSMSResponse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblReportSMSResponse.Visible = False
        '
        'cboReportSMSResponse
        '
        Me.cboReportSMSResponse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportSMSResponse.Location = New System.Drawing.Point(160, 425)
        Me.cboReportSMSResponse.Name = "cboReportSMSResponse"
        Me.cboReportSMSResponse.Size = New System.Drawing.Size(176, 21)
        Me.cboReportSMSResponse.TabIndex = 47
        Me.cboReportSMSResponse.Visible = False
        '
        'chkReportSMSTxZenritroAsciiFormat
        '
        Me.chkReportSMSTxZenritroAsciiFormat.AutoSize = True
        Me.chkReportSMSTxZenritroAsciiFormat.Location = New System.Drawing.Point(160, 400)
        Me.chkReportSMSTxZenritroAsciiFormat.Name = "chkReportSMSTxZenritroAsciiFormat"
        Me.chkReportSMSTxZenritroAsciiFormat.Size = New System.Drawing.Size(83, 17)
        Me.chkReportSMSTxZenritroAsciiFormat.TabIndex = 42
        Me.chkReportSMSTxZenritroAsciiFormat.Text = "Ascii Format"
        Me.chkReportSMSTxZenritroAsciiFormat.UseVisualStyleBackColor = True
        Me.chkReportSMSTxZenritroAsciiFormat.Visible = False
        '
        'chkReportSMSTxZenritroIncludeAddressByte
        '
        Me.chkReportSMSTxZenritroIncludeAddressByte.AutoSize = True
        Me.chkReportSMSTxZenritroIncludeAddressByte.Location = New System.Drawing.Point(160, 360)
        Me.chkReportSMSTxZenritroIncludeAddressByte.Name = "chkReportSMSTxZenritroIncludeAddressByte"
        Me.chkReportSMSTxZenritroIncludeAddressByte.Size = New System.Drawing.Size(126, 17)
        Me.chkReportSMSTxZenritroIncludeAddressByte.TabIndex = 40
        Me.chkReportSMSTxZenritroIncludeAddressByte.Text = "Include Address Byte"
        Me.chkReportSMSTxZenritroIncludeAddressByte.UseVisualStyleBackColor = True
        Me.chkReportSMSTxZenritroIncludeAddressByte.Visible = False
        '
        'chkReportSMSTxZenritroIncludeTimeStamp
        '
        Me.chkReportSMSTxZenritroIncludeTimeStamp.AutoSize = True
        Me.chkReportSMSTxZenritroIncludeTimeStamp.Location = New System.Drawing.Point(160, 380)
        Me.chkReportSMSTxZenritroIncludeTimeStamp.Name = "chkReportSMSTxZenritroIncludeTimeStamp"
        Me.chkReportSMSTxZenritroIncludeTimeStamp.Size = New System.Drawing.Size(120, 17)
        Me.chkReportSMSTxZenritroIncludeTimeStamp.TabIndex = 41
        Me.chkReportSMSTxZenritroIncludeTimeStamp.Text = "Include Time Stamp"
        Me.chkReportSMSTxZenritroIncludeTimeStamp.UseVisualStyleBackColor = True
        Me.chkReportSMSTxZenritroIncludeTimeStamp.Visible = False
        '
        'lblReportSMSTxPollUnits
        '
        Me.lblReportSMSTxPollUnits.AutoSize = True
        Me.lblReportSMSTxPollUnits.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportSMSTxPollUnits.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportSMSTxPollUnits.Location = New System.Drawing.Point(214, 379)
        Me.lblReportSMSTxPollUnits.Name = "lblReportSMSTxPollUnits"
        Me.lblReportSMSTxPollUnits.Size = New System.Drawing.Size(33, 13)
        Me.lblReportSMSTxPollUnits.TabIndex = 45
        Me.lblReportSMSTxPollUnits.Text = "hours"
        Me.lblReportSMSTxPollUnits.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblReportSMSTxPollUnits.Visible = False
        '
        'txtReportSMSTxPoll
        '
        Me.txtReportSMSTxPoll.Location = New System.Drawing.Point(160, 376)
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
        Me.lblReportSMSTxPoll.Size = New System.Drawing.Size(65, 13)
        Me.lblReportSMSTxPoll.TabIndex = 43
        Me.lblReportSMSTxPoll.Text = "SMS Tx Poll"
        Me.lblReportSMSTxPoll.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblReportSMSTxPoll.Visible = False
        '
        'lblReportSMSTxZenritro
        '
        Me.lblReportSMSTxZenritro.AutoSize = True
        Me.lblReportSMSTxZenritro.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportSMSTxZenritro.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportSMSTxZenritro.Location = New System.Drawing.Point(16, 360)
        Me.lblReportSMSTxZenritro.Name = "lblReportSMSTxZenritro"
        Me.lblReportSMSTxZenritro.Size = New System.Drawing.Size(72, 13)
        Me.lblReportSMSTxZenritro.TabIndex = 39
        Me.lblReportSMSTxZenritro.Text = "SMS Tx Zenritro"
        Me.lblReportSMSTxZenritro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblReportSMSTxZenritro.Visible = False
        '
        'lblReportSMSTx
        '
        Me.lblReportSMSTx.AutoSize = True
        Me.lblReportSMSTx.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportSMSTx.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportSMSTx.Location = New System.Drawing.Point(16, 336)
        Me.lblReportSMSTx.Name = "lblReportSMSTx"
        Me.lblReportSMSTx.Size = New System.Drawing.Size(45, 13)
        Me.lblReportSMSTx.TabIndex = 37
        Me.lblReportSMSTx.Text = "SMS Tx"
        Me.lblReportSMSTx.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblReportSMSTx.Visible = False
        '
        'cboReportSMSTx
        '
        Me.cboReportSMSTx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportSMSTx.Location = New System.Drawing.Point(160, 333)
        Me.cboReportSMSTx.Name = "cboReportSMSTx"
        Me.cboReportSMSTx.Size = New System.Drawing.Size(176, 21)
        Me.cboReportSMSTx.TabIndex = 38
        Me.cboReportSMSTx.TabStop = False
        Me.cboReportSMSTx.Visible = False
        '
        'chkReportRS232TxZenritroAsciiFormat
        '
        Me.chkReportRS232TxZenritroAsciiFormat.AutoSize = True
        Me.chkReportRS232TxZenritroAsciiFormat.Location = New System.Drawing.Point(160, 308)
        Me.chkReportRS232TxZenritroAsciiFormat.Name = "chkReportRS232TxZenritroAsciiFormat"
        Me.chkReportRS232TxZenritroAsciiFormat.Size = New System.Drawing.Size(83, 17)
        Me.chkReportRS232TxZenritroAsciiFormat.TabIndex = 23
        Me.chkReportRS232TxZenritroAsciiFormat.Text = "Ascii Format"
        Me.chkReportRS232TxZenritroAsciiFormat.UseVisualStyleBackColor = True
        '
        'chkReportRS232TxZenritroIncludeAddressByte
        '
        Me.chkReportRS232TxZenritroIncludeAddressByte.AutoSize = True
        Me.chkReportRS232TxZenritroIncludeAddressByte.Location = New System.Drawing.Point(160, 268)
        Me.chkReportRS232TxZenritroIncludeAddressByte.Name = "chkReportRS232TxZenritroIncludeAddressByte"
        Me.chkReportRS232TxZenritroIncludeAddressByte.Size = New System.Drawing.Size(126, 17)
        Me.chkReportRS232TxZenritroIncludeAddressByte.TabIndex = 21
        Me.chkReportRS232TxZenritroIncludeAddressByte.Text = "Include Address Byte"
        Me.chkReportRS232TxZenritroIncludeAddressByte.UseVisualStyleBackColor = True
        '
        'chkReportRS232TxZenritroIncludeTimeStamp
        '
        Me.chkReportRS232TxZenritroIncludeTimeStamp.AutoSize = True
        Me.chkReportRS232TxZenritroIncludeTimeStamp.Location = New System.Drawing.Point(160, 288)
        Me.chkReportRS232TxZenritroIncludeTimeStamp.Name = "chkReportRS232TxZenritroIncludeTimeStamp"
        Me.chkReportRS232TxZenritroIncludeTimeStamp.Size = New System.Drawing.Size(120, 17)
        Me.chkReportRS232TxZenritroIncludeTimeStamp.TabIndex = 22
        Me.chkReportRS232TxZenritroIncludeTimeStamp.Text = "Include Time Stamp"
        Me.chkReportRS232TxZenritroIncludeTimeStamp.UseVisualStyleBackColor = True
        '
        'lblReportRS232TxPollUnits
        '
        Me.lblReportRS232TxPollUnits.AutoSize = True
        Me.lblReportRS232TxPollUnits.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportRS232TxPollUnits.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportRS232TxPollUnits.Location = New System.Drawing.Point(214, 283)
        Me.lblReportRS232TxPollUnits.Name = "lblReportRS232TxPollUnits"
        Me.lblReportRS232TxPollUnits.Size = New System.Drawing.Size(33, 13)
        Me.lblReportRS232TxPollUnits.TabIndex = 26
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
        Me.lblReportMode.Size = New System.Drawing.Size(34, 13)
        Me.lblReportMode.TabIndex = 0
        Me.lblReportMode.Text = "Mode"
        Me.lblReportMode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboReportMode
        '
        Me.cboReportMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportMode.Location = New System.Drawing.Point(160, 24)
        Me.cboReportMode.Name = "cboReportMode"
        Me.cboReportMode.Size = New System.Drawing.Size(176, 21)
        Me.cboReportMode.TabIndex = 1
        '
        'txtReportRS232TxPoll
        '
        Me.txtReportRS232TxPoll.Location = New System.Drawing.Point(160, 280)
        Me.txtReportRS232TxPoll.MaxLength = 3
        Me.txtReportRS232TxPoll.Name = "txtReportRS232TxPoll"
        Me.txtReportRS232TxPoll.Size = New System.Drawing.Size(49, 20)
        Me.txtReportRS232TxPoll.TabIndex = 25
        '
        'lblReportRS232TxPoll
        '
        Me.lblReportRS232TxPoll.AutoSize = True
        Me.lblReportRS232TxPoll.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportRS232TxPoll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportRS232TxPoll.Location = New System.Drawing.Point(16, 283)
        Me.lblReportRS232TxPoll.Name = "lblReportRS232TxPoll"
        Me.lblReportRS232TxPoll.Size = New System.Drawing.Size(75, 13)
        Me.lblReportRS232TxPoll.TabIndex = 24
        Me.lblReportRS232TxPoll.Text = "RS232 Tx Poll"
        Me.lblReportRS232TxPoll.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblReportRS232TxZenritro
        '
        Me.lblReportRS232TxZenritro.AutoSize = True
        Me.lblReportRS232TxZenritro.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportRS232TxZenritro.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportRS232TxZenritro.Location = New System.Drawing.Point(16, 268)
        Me.lblReportRS232TxZenritro.Name = "lblReportRS232TxZenritro"
        Me.lblReportRS232TxZenritro.Size = New System.Drawing.Size(82, 13)
        Me.lblReportRS232TxZenritro.TabIndex = 20
        Me.lblReportRS232TxZenritro.Text = "RS232 Tx Zenritro"
        Me.lblReportRS232TxZenritro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblReportRS232Tx
        '
        Me.lblReportRS232Tx.AutoSize = True
        Me.lblReportRS232Tx.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportRS232Tx.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportRS232Tx.Location = New System.Drawing.Point(16, 244)
        Me.lblReportRS232Tx.Name = "lblReportRS232Tx"
        Me.lblReportRS232Tx.Size = New System.Drawing.Size(55, 13)
        Me.lblReportRS232Tx.TabIndex = 18
        Me.lblReportRS232Tx.Text = "RS232 Tx"
        Me.lblReportRS232Tx.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboReportRS232Tx
        '
        Me.cboReportRS232Tx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportRS232Tx.Location = New System.Drawing.Point(160, 241)
        Me.cboReportRS232Tx.Name = "cboReportRS232Tx"
        Me.cboReportRS232Tx.Size = New System.Drawing.Size(176, 21)
        Me.cboReportRS232Tx.TabIndex = 19
        '
        'lblReportOpenClose
        '
        Me.lblReportOpenClose.AutoSize = True
        Me.lblReportOpenClose.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportOpenClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportOpenClose.Location = New System.Drawing.Point(16, 99)
        Me.lblReportOpenClose.Name = "lblReportOpenClose"
        Me.lblReportOpenClose.Size = New System.Drawing.Size(62, 13)
        Me.lblReportOpenClose.TabIndex = 6
        Me.lblReportOpenClose.Text = "Open Close"
        Me.lblReportOpenClose.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboReportOpenClose
        '
        Me.cboReportOpenClose.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportOpenClose.Location = New System.Drawing.Point(160, 96)
        Me.cboReportOpenClose.Name = "cboReportOpenClose"
        Me.cboReportOpenClose.Size = New System.Drawing.Size(176, 21)
        Me.cboReportOpenClose.TabIndex = 7
        '
        'lblHours2
        '
        Me.lblHours2.AutoSize = True
        Me.lblHours2.BackColor = System.Drawing.SystemColors.Control
        Me.lblHours2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblHours2.Location = New System.Drawing.Point(214, 159)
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
        Me.lblHours1.Location = New System.Drawing.Point(214, 135)
        Me.lblHours1.Name = "lblHours1"
        Me.lblHours1.Size = New System.Drawing.Size(33, 13)
        Me.lblHours1.TabIndex = 10
        Me.lblHours1.Text = "hours"
        Me.lblHours1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtReportMainsFailRepeat
        '
        Me.txtReportMainsFailRepeat.Location = New System.Drawing.Point(160, 156)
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
        Me.lblReportMainsFailRepeat.Size = New System.Drawing.Size(92, 13)
        Me.lblReportMainsFailRepeat.TabIndex = 11
        Me.lblReportMainsFailRepeat.Text = "Mains Fail Repeat"
        Me.lblReportMainsFailRepeat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtReportMainsFailDelay
        '
        Me.txtReportMainsFailDelay.Location = New System.Drawing.Point(160, 132)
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
        Me.lblReportRestore.Size = New System.Drawing.Size(44, 13)
        Me.lblReportRestore.TabIndex = 4
        Me.lblReportRestore.Text = "Restore"
        Me.lblReportRestore.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboReportRestore
        '
        Me.cboReportRestore.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportRestore.Location = New System.Drawing.Point(160, 72)
        Me.cboReportRestore.Name = "cboReportRestore"
        Me.cboReportRestore.Size = New System.Drawing.Size(176, 21)
        Me.cboReportRestore.TabIndex = 5
        '
        'lblReportManualTest
        '
        Me.lblReportManualTest.AutoSize = True
        Me.lblReportManualTest.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportManualTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportManualTest.Location = New System.Drawing.Point(16, 51)
        Me.lblReportManualTest.Name = "lblReportManualTest"
        Me.lblReportManualTest.Size = New System.Drawing.Size(106, 13)
        Me.lblReportManualTest.TabIndex = 2
        Me.lblReportManualTest.Text = "Manual Test Reports"
        Me.lblReportManualTest.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboReportManualTest
        '
        Me.cboReportManualTest.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportManualTest.Location = New System.Drawing.Point(160, 48)
        Me.cboReportManualTest.Name = "cboReportManualTest"
        Me.cboReportManualTest.Size = New System.Drawing.Size(176, 21)
        Me.cboReportManualTest.TabIndex = 3
        '
        'lblReportLowBatteryDetector
        '
        Me.lblReportLowBatteryDetector.AutoSize = True
        Me.lblReportLowBatteryDetector.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportLowBatteryDetector.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportLowBatteryDetector.Location = New System.Drawing.Point(16, 208)
        Me.lblReportLowBatteryDetector.Name = "lblReportLowBatteryDetector"
        Me.lblReportLowBatteryDetector.Size = New System.Drawing.Size(136, 13)
        Me.lblReportLowBatteryDetector.TabIndex = 16
        Me.lblReportLowBatteryDetector.Text = "Low Battery Radio Devices"
        Me.lblReportLowBatteryDetector.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboReportLowBatteryDetector
        '
        Me.cboReportLowBatteryDetector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportLowBatteryDetector.Location = New System.Drawing.Point(160, 205)
        Me.cboReportLowBatteryDetector.Name = "cboReportLowBatteryDetector"
        Me.cboReportLowBatteryDetector.Size = New System.Drawing.Size(176, 21)
        Me.cboReportLowBatteryDetector.TabIndex = 17
        '
        'lblReportMainsFailDelay
        '
        Me.lblReportMainsFailDelay.AutoSize = True
        Me.lblReportMainsFailDelay.BackColor = System.Drawing.SystemColors.Control
        Me.lblReportMainsFailDelay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblReportMainsFailDelay.Location = New System.Drawing.Point(16, 135)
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
        Me.lblReportLowBatteryMainUnit.Location = New System.Drawing.Point(16, 184)
        Me.lblReportLowBatteryMainUnit.Name = "lblReportLowBatteryMainUnit"
        Me.lblReportLowBatteryMainUnit.Size = New System.Drawing.Size(111, 13)
        Me.lblReportLowBatteryMainUnit.TabIndex = 14
        Me.lblReportLowBatteryMainUnit.Text = "Low Battery Main Unit"
        Me.lblReportLowBatteryMainUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboReportLowBatteryMainUnit
        '
        Me.cboReportLowBatteryMainUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReportLowBatteryMainUnit.Location = New System.Drawing.Point(160, 181)
        Me.cboReportLowBatteryMainUnit.Name = "cboReportLowBatteryMainUnit"
        Me.cboReportLowBatteryMainUnit.Size = New System.Drawing.Size(176, 21)
        Me.cboReportLowBatteryMainUnit.TabIndex = 15
        '
        'picSMS
        '
        Me.picSMS.Image = My.Resources.Resources.SMS48
        Me.picSMS.Location = New System.Drawing.Point(340, 333)
        Me.picSMS.Name = "picSMS"
        Me.picSMS.Size = New System.Drawing.Size(48, 45)
        Me.picSMS.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSMS.TabIndex = 48
        Me.picSMS.TabStop = False
        Me.picSMS.Visible = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(340, 241)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(60, 48)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 36
        Me.PictureBox4.TabStop = False
        '
        'picMains
        '
        Me.picMains.Image = CType(resources.GetObject("picMains.Image"), System.Drawing.Image)
        Me.picMains.Location = New System.Drawing.Point(272, 132)
        Me.picMains.Name = "picMains"
        Me.picMains.Size = New System.Drawing.Size(64, 42)
        Me.picMains.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picMains.TabIndex = 27
        Me.picMains.TabStop = False
        '
        'picLowBattery
        '
        Me.picLowBattery.Image = CType(resources.GetObject("picLowBattery.Image"), System.Drawing.Image)
        Me.picLowBattery.Location = New System.Drawing.Point(340, 183)
        Me.picLowBattery.Name = "picLowBattery"
        Me.picLowBattery.Size = New System.Drawing.Size(43, 43)
        Me.picLowBattery.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLowBattery.TabIndex = 22
        Me.picLowBattery.TabStop = False
        '
        'pageMediMinderReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.grpReporting)
        Me.Name = "pageMediMinderReport"
        Me.Size = New System.Drawing.Size(800, 600)
        Me.grpReporting.ResumeLayout(False)
        Me.grpReporting.PerformLayout()
        CType(Me.picSMS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMains, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLowBattery, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpReporting As System.Windows.Forms.GroupBox
    Friend WithEvents lblReportOpenClose As System.Windows.Forms.Label
    Friend WithEvents cboReportOpenClose As System.Windows.Forms.ComboBox
    Friend WithEvents picMains As System.Windows.Forms.PictureBox
    Friend WithEvents picLowBattery As System.Windows.Forms.PictureBox
    Friend WithEvents lblHours2 As System.Windows.Forms.Label
    Friend WithEvents lblHours1 As System.Windows.Forms.Label
    Friend WithEvents txtReportMainsFailRepeat As System.Windows.Forms.TextBox
    Friend WithEvents lblReportMainsFailRepeat As System.Windows.Forms.Label
    Friend WithEvents txtReportMainsFailDelay As System.Windows.Forms.TextBox
    Friend WithEvents lblReportRestore As System.Windows.Forms.Label
    Friend WithEvents cboReportRestore As System.Windows.Forms.ComboBox
    Friend WithEvents lblReportManualTest As System.Windows.Forms.Label
    Friend WithEvents cboReportManualTest As System.Windows.Forms.ComboBox
    Friend WithEvents lblReportLowBatteryDetector As System.Windows.Forms.Label
    Friend WithEvents cboReportLowBatteryDetector As System.Windows.Forms.ComboBox
    Friend WithEvents lblReportMainsFailDelay As System.Windows.Forms.Label
    Friend WithEvents lblReportLowBatteryMainUnit As System.Windows.Forms.Label
    Friend WithEvents cboReportLowBatteryMainUnit As System.Windows.Forms.ComboBox
    Friend WithEvents lblReportRS232TxPoll As System.Windows.Forms.Label
    Friend WithEvents lblReportRS232TxZenritro As System.Windows.Forms.Label
    Friend WithEvents lblReportRS232Tx As System.Windows.Forms.Label
    Friend WithEvents cboReportRS232Tx As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents txtReportRS232TxPoll As System.Windows.Forms.TextBox
    Friend WithEvents lblReportMode As System.Windows.Forms.Label
    Friend WithEvents cboReportMode As System.Windows.Forms.ComboBox
    Friend WithEvents lblReportRS232TxPollUnits As System.Windows.Forms.Label
    Friend WithEvents chkReportRS232TxZenritroIncludeTimeStamp As System.Windows.Forms.CheckBox
    Friend WithEvents chkReportRS232TxZenritroAsciiFormat As System.Windows.Forms.CheckBox
    Friend WithEvents chkReportRS232TxZenritroIncludeAddressByte As System.Windows.Forms.CheckBox
    Friend WithEvents chkReportSMSTxZenritroAsciiFormat As System.Windows.Forms.CheckBox
    Friend WithEvents chkReportSMSTxZenritroIncludeAddressByte As System.Windows.Forms.CheckBox
    Friend WithEvents chkReportSMSTxZenritroIncludeTimeStamp As System.Windows.Forms.CheckBox
    Friend WithEvents lblReportSMSTxPollUnits As System.Windows.Forms.Label
    Friend WithEvents txtReportSMSTxPoll As System.Windows.Forms.TextBox
    Friend WithEvents lblReportSMSTxPoll As System.Windows.Forms.Label
    Friend WithEvents lblReportSMSTxZenritro As System.Windows.Forms.Label
    Friend WithEvents lblReportSMSTx As System.Windows.Forms.Label
    Friend WithEvents cboReportSMSTx As System.Windows.Forms.ComboBox
    Friend WithEvents lblReportSMSResponse As System.Windows.Forms.Label
    Friend WithEvents cboReportSMSResponse As System.Windows.Forms.ComboBox
    Friend WithEvents picSMS As PictureBox

#End Region

End Class
