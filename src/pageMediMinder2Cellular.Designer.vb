<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pageMediMinder2Cellular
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(pageMediMinder2Cellular))
        Me.cboCellularTransmitLevel = New System.Windows.Forms.ComboBox()
        Me.grpCellular = New System.Windows.Forms.GroupBox()
        Me.lblCellularDailyReset = New System.Windows.Forms.Label()
        Me.cboCellularDailyReset = New System.Windows.Forms.ComboBox()
        Me.lblCellularSIM2Id = New System.Windows.Forms.Label()
        Me.lblCellularSIMId = New System.Windows.Forms.Label()
        Me.lblCellularSIM2APN = New System.Windows.Forms.Label()
        Me.txtCellularSIM2APN = New System.Windows.Forms.TextBox()
        Me.lblCellularEchoCanceller = New System.Windows.Forms.Label()
        Me.lblCellularNoiseSuppression = New System.Windows.Forms.Label()
        Me.lblCellular3GBand = New System.Windows.Forms.Label()
        Me.cboCellular3GBand = New System.Windows.Forms.ComboBox()
        Me.cboCellularEchoCanceller = New System.Windows.Forms.ComboBox()
        Me.cboCellularNoiseSuppression = New System.Windows.Forms.ComboBox()
        Me.txtCellular4GBand = New System.Windows.Forms.TextBox()
        Me.lblCellular4GBand = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkCellularNetworkRateUMTS_AMR_WB = New System.Windows.Forms.CheckBox()
        Me.chkCellularNetworkRateUMTS_AMR_NB = New System.Windows.Forms.CheckBox()
        Me.chkCellularNetworkRateAMR_FR = New System.Windows.Forms.CheckBox()
        Me.chkCellularNetworkRateGSM_AMR_WB = New System.Windows.Forms.CheckBox()
        Me.chkCellularNetworkRateAMR_HR = New System.Windows.Forms.CheckBox()
        Me.chkCellularNetworkRateGSM_FR = New System.Windows.Forms.CheckBox()
        Me.chkCellularNetworkRateGSM_HR = New System.Windows.Forms.CheckBox()
        Me.chkCellularNetworkRateGSM_EFR = New System.Windows.Forms.CheckBox()
        Me.txtCellularNetworkPassword = New System.Windows.Forms.TextBox()
        Me.lblCellularNetworkPassword = New System.Windows.Forms.Label()
        Me.txtCellularNetworkUser = New System.Windows.Forms.TextBox()
        Me.lblCellularNetworkUser = New System.Windows.Forms.Label()
        Me.txtCellularPollTime = New System.Windows.Forms.TextBox()
        Me.lblCellularPollTime = New System.Windows.Forms.Label()
        Me.txtCellularSIMAPN = New System.Windows.Forms.TextBox()
        Me.lblCellularSIMAPN = New System.Windows.Forms.Label()
        Me.txtCellularSidetoneGain = New System.Windows.Forms.TextBox()
        Me.lblCellularSidetoneGain = New System.Windows.Forms.Label()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.lblCellularTransmitLevel = New System.Windows.Forms.Label()
        Me.cboCellularNetworkAMR = New System.Windows.Forms.ComboBox()
        Me.lblCellularReceiveLevel = New System.Windows.Forms.Label()
        Me.lblCellularMode = New System.Windows.Forms.Label()
        Me.cboCellularReceiveLevel = New System.Windows.Forms.ComboBox()
        Me.cboCellularMode = New System.Windows.Forms.ComboBox()
        Me.lblCellularNetworkAMR = New System.Windows.Forms.Label()
        Me.grpCellular.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboCellularTransmitLevel
        '
        Me.cboCellularTransmitLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCellularTransmitLevel.Location = New System.Drawing.Point(165, 234)
        Me.cboCellularTransmitLevel.Name = "cboCellularTransmitLevel"
        Me.cboCellularTransmitLevel.Size = New System.Drawing.Size(128, 21)
        Me.cboCellularTransmitLevel.TabIndex = 11
        '
        'grpCellular
        '
        Me.grpCellular.Controls.Add(Me.lblCellularDailyReset)
        Me.grpCellular.Controls.Add(Me.cboCellularDailyReset)
        Me.grpCellular.Controls.Add(Me.lblCellularSIM2Id)
        Me.grpCellular.Controls.Add(Me.lblCellularSIMId)
        Me.grpCellular.Controls.Add(Me.lblCellularSIM2APN)
        Me.grpCellular.Controls.Add(Me.txtCellularSIM2APN)
        Me.grpCellular.Controls.Add(Me.lblCellularEchoCanceller)
        Me.grpCellular.Controls.Add(Me.lblCellularNoiseSuppression)
        Me.grpCellular.Controls.Add(Me.lblCellular3GBand)
        Me.grpCellular.Controls.Add(Me.cboCellular3GBand)
        Me.grpCellular.Controls.Add(Me.cboCellularEchoCanceller)
        Me.grpCellular.Controls.Add(Me.cboCellularNoiseSuppression)
        Me.grpCellular.Controls.Add(Me.txtCellular4GBand)
        Me.grpCellular.Controls.Add(Me.lblCellular4GBand)
        Me.grpCellular.Controls.Add(Me.GroupBox1)
        Me.grpCellular.Controls.Add(Me.txtCellularNetworkPassword)
        Me.grpCellular.Controls.Add(Me.lblCellularNetworkPassword)
        Me.grpCellular.Controls.Add(Me.txtCellularNetworkUser)
        Me.grpCellular.Controls.Add(Me.lblCellularNetworkUser)
        Me.grpCellular.Controls.Add(Me.txtCellularPollTime)
        Me.grpCellular.Controls.Add(Me.lblCellularPollTime)
        Me.grpCellular.Controls.Add(Me.txtCellularSIMAPN)
        Me.grpCellular.Controls.Add(Me.lblCellularSIMAPN)
        Me.grpCellular.Controls.Add(Me.txtCellularSidetoneGain)
        Me.grpCellular.Controls.Add(Me.lblCellularSidetoneGain)
        Me.grpCellular.Controls.Add(Me.PictureBox5)
        Me.grpCellular.Controls.Add(Me.lblCellularTransmitLevel)
        Me.grpCellular.Controls.Add(Me.cboCellularTransmitLevel)
        Me.grpCellular.Controls.Add(Me.cboCellularNetworkAMR)
        Me.grpCellular.Controls.Add(Me.lblCellularReceiveLevel)
        Me.grpCellular.Controls.Add(Me.lblCellularMode)
        Me.grpCellular.Controls.Add(Me.cboCellularReceiveLevel)
        Me.grpCellular.Controls.Add(Me.cboCellularMode)
        Me.grpCellular.Controls.Add(Me.lblCellularNetworkAMR)
        Me.grpCellular.Location = New System.Drawing.Point(26, 25)
        Me.grpCellular.Name = "grpCellular"
        Me.grpCellular.Size = New System.Drawing.Size(750, 717)
        Me.grpCellular.TabIndex = 0
        Me.grpCellular.TabStop = False
        Me.grpCellular.Text = "[_C] Cellular"
        '
        'lblCellularDailyReset
        '
        Me.lblCellularDailyReset.AllowDrop = True
        Me.lblCellularDailyReset.AutoSize = True
        Me.lblCellularDailyReset.BackColor = System.Drawing.SystemColors.Control
        Me.lblCellularDailyReset.Location = New System.Drawing.Point(16, 148)
        Me.lblCellularDailyReset.Name = "lblCellularDailyReset"
        Me.lblCellularDailyReset.Size = New System.Drawing.Size(79, 13)
        Me.lblCellularDailyReset.TabIndex = 40
        Me.lblCellularDailyReset.Text = "[dr] Daily Reset"
        Me.lblCellularDailyReset.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboCellularDailyReset
        '
        Me.cboCellularDailyReset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCellularDailyReset.Location = New System.Drawing.Point(165, 145)
        Me.cboCellularDailyReset.Name = "cboCellularDailyReset"
        Me.cboCellularDailyReset.Size = New System.Drawing.Size(128, 21)
        Me.cboCellularDailyReset.TabIndex = 41
        '
        'lblCellularSIM2Id
        '
        Me.lblCellularSIM2Id.AllowDrop = True
        Me.lblCellularSIM2Id.AutoSize = True
        Me.lblCellularSIM2Id.BackColor = System.Drawing.SystemColors.Control
        Me.lblCellularSIM2Id.Location = New System.Drawing.Point(299, 59)
        Me.lblCellularSIM2Id.Name = "lblCellularSIM2Id"
        Me.lblCellularSIM2Id.Size = New System.Drawing.Size(61, 13)
        Me.lblCellularSIM2Id.TabIndex = 39
        Me.lblCellularSIM2Id.Text = "878778787"
        Me.lblCellularSIM2Id.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCellularSIMId
        '
        Me.lblCellularSIMId.AllowDrop = True
        Me.lblCellularSIMId.AutoSize = True
        Me.lblCellularSIMId.BackColor = System.Drawing.SystemColors.Control
        Me.lblCellularSIMId.Location = New System.Drawing.Point(299, 27)
        Me.lblCellularSIMId.Name = "lblCellularSIMId"
        Me.lblCellularSIMId.Size = New System.Drawing.Size(61, 13)
        Me.lblCellularSIMId.TabIndex = 38
        Me.lblCellularSIMId.Text = "878778787"
        Me.lblCellularSIMId.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCellularSIM2APN
        '
        Me.lblCellularSIM2APN.AllowDrop = True
        Me.lblCellularSIM2APN.AutoSize = True
        Me.lblCellularSIM2APN.BackColor = System.Drawing.SystemColors.Control
        Me.lblCellularSIM2APN.Location = New System.Drawing.Point(16, 59)
        Me.lblCellularSIM2APN.Name = "lblCellularSIM2APN"
        Me.lblCellularSIM2APN.Size = New System.Drawing.Size(83, 13)
        Me.lblCellularSIM2APN.TabIndex = 37
        Me.lblCellularSIM2APN.Text = "[SA] SIM 2 APN"
        Me.lblCellularSIM2APN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCellularSIM2APN
        '
        Me.txtCellularSIM2APN.Location = New System.Drawing.Point(165, 56)
        Me.txtCellularSIM2APN.MaxLength = 20
        Me.txtCellularSIM2APN.Name = "txtCellularSIM2APN"
        Me.txtCellularSIM2APN.Size = New System.Drawing.Size(128, 20)
        Me.txtCellularSIM2APN.TabIndex = 2
        '
        'lblCellularEchoCanceller
        '
        Me.lblCellularEchoCanceller.AllowDrop = True
        Me.lblCellularEchoCanceller.AutoSize = True
        Me.lblCellularEchoCanceller.BackColor = System.Drawing.SystemColors.Control
        Me.lblCellularEchoCanceller.Location = New System.Drawing.Point(16, 590)
        Me.lblCellularEchoCanceller.Name = "lblCellularEchoCanceller"
        Me.lblCellularEchoCanceller.Size = New System.Drawing.Size(102, 13)
        Me.lblCellularEchoCanceller.TabIndex = 21
        Me.lblCellularEchoCanceller.Text = "[EC] Echo Canceller"
        Me.lblCellularEchoCanceller.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCellularNoiseSuppression
        '
        Me.lblCellularNoiseSuppression.AllowDrop = True
        Me.lblCellularNoiseSuppression.AutoSize = True
        Me.lblCellularNoiseSuppression.BackColor = System.Drawing.SystemColors.Control
        Me.lblCellularNoiseSuppression.Location = New System.Drawing.Point(16, 560)
        Me.lblCellularNoiseSuppression.Name = "lblCellularNoiseSuppression"
        Me.lblCellularNoiseSuppression.Size = New System.Drawing.Size(111, 13)
        Me.lblCellularNoiseSuppression.TabIndex = 19
        Me.lblCellularNoiseSuppression.Text = "[nS] Noise Supression"
        Me.lblCellularNoiseSuppression.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCellular3GBand
        '
        Me.lblCellular3GBand.AutoSize = True
        Me.lblCellular3GBand.BackColor = System.Drawing.SystemColors.Control
        Me.lblCellular3GBand.Location = New System.Drawing.Point(16, 650)
        Me.lblCellular3GBand.Name = "lblCellular3GBand"
        Me.lblCellular3GBand.Size = New System.Drawing.Size(72, 13)
        Me.lblCellular3GBand.TabIndex = 25
        Me.lblCellular3GBand.Text = "[3G] 3G Band"
        Me.lblCellular3GBand.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboCellular3GBand
        '
        Me.cboCellular3GBand.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCellular3GBand.Location = New System.Drawing.Point(165, 647)
        Me.cboCellular3GBand.Name = "cboCellular3GBand"
        Me.cboCellular3GBand.Size = New System.Drawing.Size(480, 21)
        Me.cboCellular3GBand.TabIndex = 26
        '
        'cboCellularEchoCanceller
        '
        Me.cboCellularEchoCanceller.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCellularEchoCanceller.Location = New System.Drawing.Point(165, 587)
        Me.cboCellularEchoCanceller.Name = "cboCellularEchoCanceller"
        Me.cboCellularEchoCanceller.Size = New System.Drawing.Size(128, 21)
        Me.cboCellularEchoCanceller.TabIndex = 22
        '
        'cboCellularNoiseSuppression
        '
        Me.cboCellularNoiseSuppression.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCellularNoiseSuppression.Location = New System.Drawing.Point(165, 557)
        Me.cboCellularNoiseSuppression.Name = "cboCellularNoiseSuppression"
        Me.cboCellularNoiseSuppression.Size = New System.Drawing.Size(128, 21)
        Me.cboCellularNoiseSuppression.TabIndex = 20
        '
        'txtCellular4GBand
        '
        Me.txtCellular4GBand.Location = New System.Drawing.Point(165, 617)
        Me.txtCellular4GBand.MaxLength = 32
        Me.txtCellular4GBand.Name = "txtCellular4GBand"
        Me.txtCellular4GBand.Size = New System.Drawing.Size(232, 20)
        Me.txtCellular4GBand.TabIndex = 24
        '
        'lblCellular4GBand
        '
        Me.lblCellular4GBand.AllowDrop = True
        Me.lblCellular4GBand.AutoSize = True
        Me.lblCellular4GBand.BackColor = System.Drawing.SystemColors.Control
        Me.lblCellular4GBand.Location = New System.Drawing.Point(16, 620)
        Me.lblCellular4GBand.Name = "lblCellular4GBand"
        Me.lblCellular4GBand.Size = New System.Drawing.Size(72, 13)
        Me.lblCellular4GBand.TabIndex = 23
        Me.lblCellular4GBand.Text = "[4G] 4G Band"
        Me.lblCellular4GBand.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkCellularNetworkRateUMTS_AMR_WB)
        Me.GroupBox1.Controls.Add(Me.chkCellularNetworkRateUMTS_AMR_NB)
        Me.GroupBox1.Controls.Add(Me.chkCellularNetworkRateAMR_FR)
        Me.GroupBox1.Controls.Add(Me.chkCellularNetworkRateGSM_AMR_WB)
        Me.GroupBox1.Controls.Add(Me.chkCellularNetworkRateAMR_HR)
        Me.GroupBox1.Controls.Add(Me.chkCellularNetworkRateGSM_FR)
        Me.GroupBox1.Controls.Add(Me.chkCellularNetworkRateGSM_HR)
        Me.GroupBox1.Controls.Add(Me.chkCellularNetworkRateGSM_EFR)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 357)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(190, 190)
        Me.GroupBox1.TabIndex = 18
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "[Nr] Network Rate"
        '
        'chkCellularNetworkRateUMTS_AMR_WB
        '
        Me.chkCellularNetworkRateUMTS_AMR_WB.AutoSize = True
        Me.chkCellularNetworkRateUMTS_AMR_WB.Location = New System.Drawing.Point(16, 160)
        Me.chkCellularNetworkRateUMTS_AMR_WB.Name = "chkCellularNetworkRateUMTS_AMR_WB"
        Me.chkCellularNetworkRateUMTS_AMR_WB.Size = New System.Drawing.Size(105, 17)
        Me.chkCellularNetworkRateUMTS_AMR_WB.TabIndex = 7
        Me.chkCellularNetworkRateUMTS_AMR_WB.Text = "UMTS AMR-WB"
        Me.chkCellularNetworkRateUMTS_AMR_WB.UseVisualStyleBackColor = True
        '
        'chkCellularNetworkRateUMTS_AMR_NB
        '
        Me.chkCellularNetworkRateUMTS_AMR_NB.AutoSize = True
        Me.chkCellularNetworkRateUMTS_AMR_NB.Location = New System.Drawing.Point(16, 140)
        Me.chkCellularNetworkRateUMTS_AMR_NB.Name = "chkCellularNetworkRateUMTS_AMR_NB"
        Me.chkCellularNetworkRateUMTS_AMR_NB.Size = New System.Drawing.Size(102, 17)
        Me.chkCellularNetworkRateUMTS_AMR_NB.TabIndex = 6
        Me.chkCellularNetworkRateUMTS_AMR_NB.Text = "UMTS AMR-NB"
        Me.chkCellularNetworkRateUMTS_AMR_NB.UseVisualStyleBackColor = True
        '
        'chkCellularNetworkRateAMR_FR
        '
        Me.chkCellularNetworkRateAMR_FR.AutoSize = True
        Me.chkCellularNetworkRateAMR_FR.Location = New System.Drawing.Point(16, 80)
        Me.chkCellularNetworkRateAMR_FR.Name = "chkCellularNetworkRateAMR_FR"
        Me.chkCellularNetworkRateAMR_FR.Size = New System.Drawing.Size(67, 17)
        Me.chkCellularNetworkRateAMR_FR.TabIndex = 3
        Me.chkCellularNetworkRateAMR_FR.Text = "AMR-FR"
        Me.chkCellularNetworkRateAMR_FR.UseVisualStyleBackColor = True
        '
        'chkCellularNetworkRateGSM_AMR_WB
        '
        Me.chkCellularNetworkRateGSM_AMR_WB.AutoSize = True
        Me.chkCellularNetworkRateGSM_AMR_WB.Location = New System.Drawing.Point(16, 120)
        Me.chkCellularNetworkRateGSM_AMR_WB.Name = "chkCellularNetworkRateGSM_AMR_WB"
        Me.chkCellularNetworkRateGSM_AMR_WB.Size = New System.Drawing.Size(98, 17)
        Me.chkCellularNetworkRateGSM_AMR_WB.TabIndex = 5
        Me.chkCellularNetworkRateGSM_AMR_WB.Text = "GSM-AMR-WB"
        Me.chkCellularNetworkRateGSM_AMR_WB.UseVisualStyleBackColor = True
        '
        'chkCellularNetworkRateAMR_HR
        '
        Me.chkCellularNetworkRateAMR_HR.AutoSize = True
        Me.chkCellularNetworkRateAMR_HR.Location = New System.Drawing.Point(16, 100)
        Me.chkCellularNetworkRateAMR_HR.Name = "chkCellularNetworkRateAMR_HR"
        Me.chkCellularNetworkRateAMR_HR.Size = New System.Drawing.Size(69, 17)
        Me.chkCellularNetworkRateAMR_HR.TabIndex = 4
        Me.chkCellularNetworkRateAMR_HR.Text = "AMR-HR"
        Me.chkCellularNetworkRateAMR_HR.UseVisualStyleBackColor = True
        '
        'chkCellularNetworkRateGSM_FR
        '
        Me.chkCellularNetworkRateGSM_FR.AutoSize = True
        Me.chkCellularNetworkRateGSM_FR.Location = New System.Drawing.Point(16, 20)
        Me.chkCellularNetworkRateGSM_FR.Name = "chkCellularNetworkRateGSM_FR"
        Me.chkCellularNetworkRateGSM_FR.Size = New System.Drawing.Size(67, 17)
        Me.chkCellularNetworkRateGSM_FR.TabIndex = 0
        Me.chkCellularNetworkRateGSM_FR.Text = "GSM FR"
        Me.chkCellularNetworkRateGSM_FR.UseVisualStyleBackColor = True
        '
        'chkCellularNetworkRateGSM_HR
        '
        Me.chkCellularNetworkRateGSM_HR.AutoSize = True
        Me.chkCellularNetworkRateGSM_HR.Location = New System.Drawing.Point(16, 60)
        Me.chkCellularNetworkRateGSM_HR.Name = "chkCellularNetworkRateGSM_HR"
        Me.chkCellularNetworkRateGSM_HR.Size = New System.Drawing.Size(69, 17)
        Me.chkCellularNetworkRateGSM_HR.TabIndex = 2
        Me.chkCellularNetworkRateGSM_HR.Text = "GSM HR"
        Me.chkCellularNetworkRateGSM_HR.UseVisualStyleBackColor = True
        '
        'chkCellularNetworkRateGSM_EFR
        '
        Me.chkCellularNetworkRateGSM_EFR.AutoSize = True
        Me.chkCellularNetworkRateGSM_EFR.Location = New System.Drawing.Point(16, 40)
        Me.chkCellularNetworkRateGSM_EFR.Name = "chkCellularNetworkRateGSM_EFR"
        Me.chkCellularNetworkRateGSM_EFR.Size = New System.Drawing.Size(74, 17)
        Me.chkCellularNetworkRateGSM_EFR.TabIndex = 1
        Me.chkCellularNetworkRateGSM_EFR.Text = "GSM EFR"
        Me.chkCellularNetworkRateGSM_EFR.UseVisualStyleBackColor = True
        '
        'txtCellularNetworkPassword
        '
        Me.txtCellularNetworkPassword.Location = New System.Drawing.Point(165, 116)
        Me.txtCellularNetworkPassword.MaxLength = 16
        Me.txtCellularNetworkPassword.Name = "txtCellularNetworkPassword"
        Me.txtCellularNetworkPassword.Size = New System.Drawing.Size(128, 20)
        Me.txtCellularNetworkPassword.TabIndex = 5
        '
        'lblCellularNetworkPassword
        '
        Me.lblCellularNetworkPassword.AllowDrop = True
        Me.lblCellularNetworkPassword.AutoSize = True
        Me.lblCellularNetworkPassword.BackColor = System.Drawing.SystemColors.Control
        Me.lblCellularNetworkPassword.Location = New System.Drawing.Point(16, 119)
        Me.lblCellularNetworkPassword.Name = "lblCellularNetworkPassword"
        Me.lblCellularNetworkPassword.Size = New System.Drawing.Size(120, 13)
        Me.lblCellularNetworkPassword.TabIndex = 4
        Me.lblCellularNetworkPassword.Text = "[NP] Network Password"
        Me.lblCellularNetworkPassword.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCellularNetworkUser
        '
        Me.txtCellularNetworkUser.Location = New System.Drawing.Point(165, 86)
        Me.txtCellularNetworkUser.MaxLength = 48
        Me.txtCellularNetworkUser.Name = "txtCellularNetworkUser"
        Me.txtCellularNetworkUser.Size = New System.Drawing.Size(360, 20)
        Me.txtCellularNetworkUser.TabIndex = 3
        '
        'lblCellularNetworkUser
        '
        Me.lblCellularNetworkUser.AllowDrop = True
        Me.lblCellularNetworkUser.AutoSize = True
        Me.lblCellularNetworkUser.BackColor = System.Drawing.SystemColors.Control
        Me.lblCellularNetworkUser.Location = New System.Drawing.Point(16, 89)
        Me.lblCellularNetworkUser.Name = "lblCellularNetworkUser"
        Me.lblCellularNetworkUser.Size = New System.Drawing.Size(95, 13)
        Me.lblCellularNetworkUser.TabIndex = 2
        Me.lblCellularNetworkUser.Text = "[Nu] Network User"
        Me.lblCellularNetworkUser.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCellularPollTime
        '
        Me.txtCellularPollTime.Location = New System.Drawing.Point(165, 174)
        Me.txtCellularPollTime.MaxLength = 3
        Me.txtCellularPollTime.Name = "txtCellularPollTime"
        Me.txtCellularPollTime.Size = New System.Drawing.Size(60, 20)
        Me.txtCellularPollTime.TabIndex = 7
        '
        'lblCellularPollTime
        '
        Me.lblCellularPollTime.AllowDrop = True
        Me.lblCellularPollTime.AutoSize = True
        Me.lblCellularPollTime.BackColor = System.Drawing.SystemColors.Control
        Me.lblCellularPollTime.Location = New System.Drawing.Point(16, 177)
        Me.lblCellularPollTime.Name = "lblCellularPollTime"
        Me.lblCellularPollTime.Size = New System.Drawing.Size(105, 13)
        Me.lblCellularPollTime.TabIndex = 6
        Me.lblCellularPollTime.Text = "[pt] Cellular Poll Time"
        Me.lblCellularPollTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCellularSIMAPN
        '
        Me.txtCellularSIMAPN.Location = New System.Drawing.Point(165, 24)
        Me.txtCellularSIMAPN.MaxLength = 20
        Me.txtCellularSIMAPN.Name = "txtCellularSIMAPN"
        Me.txtCellularSIMAPN.Size = New System.Drawing.Size(128, 20)
        Me.txtCellularSIMAPN.TabIndex = 1
        '
        'lblCellularSIMAPN
        '
        Me.lblCellularSIMAPN.AllowDrop = True
        Me.lblCellularSIMAPN.AutoSize = True
        Me.lblCellularSIMAPN.BackColor = System.Drawing.SystemColors.Control
        Me.lblCellularSIMAPN.Location = New System.Drawing.Point(17, 27)
        Me.lblCellularSIMAPN.Name = "lblCellularSIMAPN"
        Me.lblCellularSIMAPN.Size = New System.Drawing.Size(74, 13)
        Me.lblCellularSIMAPN.TabIndex = 0
        Me.lblCellularSIMAPN.Text = "[SA] SIM APN"
        Me.lblCellularSIMAPN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCellularSidetoneGain
        '
        Me.txtCellularSidetoneGain.Location = New System.Drawing.Point(165, 294)
        Me.txtCellularSidetoneGain.MaxLength = 4
        Me.txtCellularSidetoneGain.Name = "txtCellularSidetoneGain"
        Me.txtCellularSidetoneGain.Size = New System.Drawing.Size(60, 20)
        Me.txtCellularSidetoneGain.TabIndex = 15
        '
        'lblCellularSidetoneGain
        '
        Me.lblCellularSidetoneGain.AllowDrop = True
        Me.lblCellularSidetoneGain.AutoSize = True
        Me.lblCellularSidetoneGain.BackColor = System.Drawing.SystemColors.Control
        Me.lblCellularSidetoneGain.Location = New System.Drawing.Point(16, 297)
        Me.lblCellularSidetoneGain.Name = "lblCellularSidetoneGain"
        Me.lblCellularSidetoneGain.Size = New System.Drawing.Size(135, 13)
        Me.lblCellularSidetoneGain.TabIndex = 14
        Me.lblCellularSidetoneGain.Text = "[SG] Cellular Sidetone Gain"
        Me.lblCellularSidetoneGain.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(680, 16)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(45, 113)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 35
        Me.PictureBox5.TabStop = False
        '
        'lblCellularTransmitLevel
        '
        Me.lblCellularTransmitLevel.AutoSize = True
        Me.lblCellularTransmitLevel.BackColor = System.Drawing.SystemColors.Control
        Me.lblCellularTransmitLevel.Location = New System.Drawing.Point(16, 237)
        Me.lblCellularTransmitLevel.Name = "lblCellularTransmitLevel"
        Me.lblCellularTransmitLevel.Size = New System.Drawing.Size(131, 13)
        Me.lblCellularTransmitLevel.TabIndex = 10
        Me.lblCellularTransmitLevel.Text = "[tL] Cellular Transmit Level"
        Me.lblCellularTransmitLevel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboCellularNetworkAMR
        '
        Me.cboCellularNetworkAMR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCellularNetworkAMR.Location = New System.Drawing.Point(165, 324)
        Me.cboCellularNetworkAMR.Name = "cboCellularNetworkAMR"
        Me.cboCellularNetworkAMR.Size = New System.Drawing.Size(128, 21)
        Me.cboCellularNetworkAMR.TabIndex = 17
        '
        'lblCellularReceiveLevel
        '
        Me.lblCellularReceiveLevel.AutoSize = True
        Me.lblCellularReceiveLevel.BackColor = System.Drawing.SystemColors.Control
        Me.lblCellularReceiveLevel.Location = New System.Drawing.Point(16, 267)
        Me.lblCellularReceiveLevel.Name = "lblCellularReceiveLevel"
        Me.lblCellularReceiveLevel.Size = New System.Drawing.Size(131, 13)
        Me.lblCellularReceiveLevel.TabIndex = 12
        Me.lblCellularReceiveLevel.Text = "[rL] Cellular Receive Level"
        Me.lblCellularReceiveLevel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCellularMode
        '
        Me.lblCellularMode.AutoSize = True
        Me.lblCellularMode.BackColor = System.Drawing.SystemColors.Control
        Me.lblCellularMode.Location = New System.Drawing.Point(16, 207)
        Me.lblCellularMode.Name = "lblCellularMode"
        Me.lblCellularMode.Size = New System.Drawing.Size(89, 13)
        Me.lblCellularMode.TabIndex = 8
        Me.lblCellularMode.Text = "[cr] Cellular Mode"
        Me.lblCellularMode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboCellularReceiveLevel
        '
        Me.cboCellularReceiveLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCellularReceiveLevel.Location = New System.Drawing.Point(165, 264)
        Me.cboCellularReceiveLevel.Name = "cboCellularReceiveLevel"
        Me.cboCellularReceiveLevel.Size = New System.Drawing.Size(128, 21)
        Me.cboCellularReceiveLevel.TabIndex = 13
        '
        'cboCellularMode
        '
        Me.cboCellularMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCellularMode.Location = New System.Drawing.Point(165, 204)
        Me.cboCellularMode.Name = "cboCellularMode"
        Me.cboCellularMode.Size = New System.Drawing.Size(232, 21)
        Me.cboCellularMode.TabIndex = 9
        '
        'lblCellularNetworkAMR
        '
        Me.lblCellularNetworkAMR.AutoSize = True
        Me.lblCellularNetworkAMR.BackColor = System.Drawing.SystemColors.Control
        Me.lblCellularNetworkAMR.Location = New System.Drawing.Point(16, 327)
        Me.lblCellularNetworkAMR.Name = "lblCellularNetworkAMR"
        Me.lblCellularNetworkAMR.Size = New System.Drawing.Size(98, 13)
        Me.lblCellularNetworkAMR.TabIndex = 16
        Me.lblCellularNetworkAMR.Text = "[NA] Network AMR"
        Me.lblCellularNetworkAMR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pageMediMinder2Cellular
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.Controls.Add(Me.grpCellular)
        Me.Name = "pageMediMinder2Cellular"
        Me.Size = New System.Drawing.Size(800, 773)
        Me.grpCellular.ResumeLayout(False)
        Me.grpCellular.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grpCellular As GroupBox
    Friend WithEvents lblCellularTransmitLevel As Label
    Friend WithEvents cboCellularNetworkAMR As ComboBox
    Friend WithEvents lblCellularReceiveLevel As Label
    Friend WithEvents lblCellularMode As Label
    Friend WithEvents cboCellularReceiveLevel As ComboBox
    Friend WithEvents cboCellularMode As ComboBox
    Friend WithEvents lblCellularNetworkAMR As Label
    Friend WithEvents cboCellularTransmitLevel As ComboBox
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents txtCellularSidetoneGain As TextBox
    Friend WithEvents lblCellularSidetoneGain As Label
    Friend WithEvents txtCellularPollTime As TextBox
    Friend WithEvents lblCellularPollTime As Label
    Friend WithEvents txtCellularSIMAPN As TextBox
    Friend WithEvents lblCellularSIMAPN As Label
    Friend WithEvents txtCellularNetworkPassword As TextBox
    Friend WithEvents lblCellularNetworkPassword As Label
    Friend WithEvents txtCellularNetworkUser As TextBox
    Friend WithEvents lblCellularNetworkUser As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents chkCellularNetworkRateUMTS_AMR_WB As CheckBox
    Friend WithEvents chkCellularNetworkRateUMTS_AMR_NB As CheckBox
    Friend WithEvents chkCellularNetworkRateAMR_FR As CheckBox
    Friend WithEvents chkCellularNetworkRateGSM_AMR_WB As CheckBox
    Friend WithEvents chkCellularNetworkRateAMR_HR As CheckBox
    Friend WithEvents chkCellularNetworkRateGSM_FR As CheckBox
    Friend WithEvents chkCellularNetworkRateGSM_HR As CheckBox
    Friend WithEvents chkCellularNetworkRateGSM_EFR As CheckBox
    Friend WithEvents lblCellular3GBand As Label
    Friend WithEvents cboCellular3GBand As ComboBox
    Friend WithEvents cboCellularEchoCanceller As ComboBox
    Friend WithEvents cboCellularNoiseSuppression As ComboBox
    Friend WithEvents txtCellular4GBand As TextBox
    Friend WithEvents lblCellular4GBand As Label
    Friend WithEvents lblCellularEchoCanceller As Label
    Friend WithEvents lblCellularNoiseSuppression As Label
    Friend WithEvents lblCellularSIMId As Label
    Friend WithEvents lblCellularSIM2APN As Label
    Friend WithEvents txtCellularSIM2APN As TextBox
    Friend WithEvents lblCellularSIM2Id As Label
    Friend WithEvents lblCellularDailyReset As Label
    Friend WithEvents cboCellularDailyReset As ComboBox
End Class
