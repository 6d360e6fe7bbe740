<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pageMediMinderCellular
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(pageMediMinderCellular))
        Me.cboCellularNetworkRate = New System.Windows.Forms.ComboBox()
        Me.cboCellularInLevel = New System.Windows.Forms.ComboBox()
        Me.grpCellular = New System.Windows.Forms.GroupBox()
        Me.txtCellularNetworkPassword = New System.Windows.Forms.TextBox()
        Me.lblCellularNetworkPassword = New System.Windows.Forms.Label()
        Me.txtCellularNetworkUser = New System.Windows.Forms.TextBox()
        Me.lblCellularNetworkUser = New System.Windows.Forms.Label()
        Me.txtCellularPollTime = New System.Windows.Forms.TextBox()
        Me.lblCellularPollTime = New System.Windows.Forms.Label()
        Me.txtCellularAPN = New System.Windows.Forms.TextBox()
        Me.lblCellularAPN = New System.Windows.Forms.Label()
        Me.txtCellularSidetoneGain = New System.Windows.Forms.TextBox()
        Me.lblCellularSidetoneGain = New System.Windows.Forms.Label()
        Me.txtCellularOutAttenuation = New System.Windows.Forms.TextBox()
        Me.lblCellularOutAttenuation = New System.Windows.Forms.Label()
        Me.txtCellularInAttenuation = New System.Windows.Forms.TextBox()
        Me.lblCellularInAttenuation = New System.Windows.Forms.Label()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.lblCellularNetworkRate = New System.Windows.Forms.Label()
        Me.lblCellularInLevel = New System.Windows.Forms.Label()
        Me.cboCellularNetworkAMR = New System.Windows.Forms.ComboBox()
        Me.lblCellularOutLevel = New System.Windows.Forms.Label()
        Me.lblCellularMode = New System.Windows.Forms.Label()
        Me.cboCellularOutLevel = New System.Windows.Forms.ComboBox()
        Me.cboCellularMode = New System.Windows.Forms.ComboBox()
        Me.lblCellularNetworkAMR = New System.Windows.Forms.Label()
        Me.grpCellular.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboCellularNetworkRate
        '
        Me.cboCellularNetworkRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCellularNetworkRate.Location = New System.Drawing.Point(152, 354)
        Me.cboCellularNetworkRate.Name = "cboCellularNetworkRate"
        Me.cboCellularNetworkRate.Size = New System.Drawing.Size(128, 21)
        Me.cboCellularNetworkRate.TabIndex = 22
        '
        'cboCellularInLevel
        '
        Me.cboCellularInLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCellularInLevel.Location = New System.Drawing.Point(152, 174)
        Me.cboCellularInLevel.Name = "cboCellularInLevel"
        Me.cboCellularInLevel.Size = New System.Drawing.Size(128, 21)
        Me.cboCellularInLevel.TabIndex = 10
        '
        'grpCellular
        '
        Me.grpCellular.Controls.Add(Me.txtCellularNetworkPassword)
        Me.grpCellular.Controls.Add(Me.lblCellularNetworkPassword)
        Me.grpCellular.Controls.Add(Me.txtCellularNetworkUser)
        Me.grpCellular.Controls.Add(Me.lblCellularNetworkUser)
        Me.grpCellular.Controls.Add(Me.txtCellularPollTime)
        Me.grpCellular.Controls.Add(Me.lblCellularPollTime)
        Me.grpCellular.Controls.Add(Me.txtCellularAPN)
        Me.grpCellular.Controls.Add(Me.lblCellularAPN)
        Me.grpCellular.Controls.Add(Me.txtCellularSidetoneGain)
        Me.grpCellular.Controls.Add(Me.lblCellularSidetoneGain)
        Me.grpCellular.Controls.Add(Me.txtCellularOutAttenuation)
        Me.grpCellular.Controls.Add(Me.lblCellularOutAttenuation)
        Me.grpCellular.Controls.Add(Me.txtCellularInAttenuation)
        Me.grpCellular.Controls.Add(Me.lblCellularInAttenuation)
        Me.grpCellular.Controls.Add(Me.PictureBox5)
        Me.grpCellular.Controls.Add(Me.cboCellularNetworkRate)
        Me.grpCellular.Controls.Add(Me.lblCellularNetworkRate)
        Me.grpCellular.Controls.Add(Me.lblCellularInLevel)
        Me.grpCellular.Controls.Add(Me.cboCellularInLevel)
        Me.grpCellular.Controls.Add(Me.cboCellularNetworkAMR)
        Me.grpCellular.Controls.Add(Me.lblCellularOutLevel)
        Me.grpCellular.Controls.Add(Me.lblCellularMode)
        Me.grpCellular.Controls.Add(Me.cboCellularOutLevel)
        Me.grpCellular.Controls.Add(Me.cboCellularMode)
        Me.grpCellular.Controls.Add(Me.lblCellularNetworkAMR)
        Me.grpCellular.Location = New System.Drawing.Point(16, 16)
        Me.grpCellular.Name = "grpCellular"
        Me.grpCellular.Size = New System.Drawing.Size(750, 560)
        Me.grpCellular.TabIndex = 0
        Me.grpCellular.TabStop = False
        Me.grpCellular.Text = "Cellular"
        '
        'txtCellularNetworkPassword
        '
        Me.txtCellularNetworkPassword.Location = New System.Drawing.Point(152, 84)
        Me.txtCellularNetworkPassword.MaxLength = 32
        Me.txtCellularNetworkPassword.Name = "txtCellularNetworkPassword"
        Me.txtCellularNetworkPassword.Size = New System.Drawing.Size(232, 20)
        Me.txtCellularNetworkPassword.TabIndex = 4
        '
        'lblCellularNetworkPassword
        '
        Me.lblCellularNetworkPassword.AllowDrop = True
        Me.lblCellularNetworkPassword.AutoSize = True
        Me.lblCellularNetworkPassword.BackColor = System.Drawing.SystemColors.Control
        Me.lblCellularNetworkPassword.Location = New System.Drawing.Point(16, 87)
        Me.lblCellularNetworkPassword.Name = "lblCellularNetworkPassword"
        Me.lblCellularNetworkPassword.Size = New System.Drawing.Size(96, 13)
        Me.lblCellularNetworkPassword.TabIndex = 3
        Me.lblCellularNetworkPassword.Text = "Network Password"
        Me.lblCellularNetworkPassword.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCellularNetworkUser
        '
        Me.txtCellularNetworkUser.Location = New System.Drawing.Point(152, 54)
        Me.txtCellularNetworkUser.MaxLength = 48
        Me.txtCellularNetworkUser.Name = "txtCellularNetworkUser"
        Me.txtCellularNetworkUser.Size = New System.Drawing.Size(360, 20)
        Me.txtCellularNetworkUser.TabIndex = 2
        '
        'lblCellularNetworkUser
        '
        Me.lblCellularNetworkUser.AllowDrop = True
        Me.lblCellularNetworkUser.AutoSize = True
        Me.lblCellularNetworkUser.BackColor = System.Drawing.SystemColors.Control
        Me.lblCellularNetworkUser.Location = New System.Drawing.Point(16, 57)
        Me.lblCellularNetworkUser.Name = "lblCellularNetworkUser"
        Me.lblCellularNetworkUser.Size = New System.Drawing.Size(72, 13)
        Me.lblCellularNetworkUser.TabIndex = 46
        Me.lblCellularNetworkUser.Text = "Network User"
        Me.lblCellularNetworkUser.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCellularPollTime
        '
        Me.txtCellularPollTime.Location = New System.Drawing.Point(152, 114)
        Me.txtCellularPollTime.MaxLength = 3
        Me.txtCellularPollTime.Name = "txtCellularPollTime"
        Me.txtCellularPollTime.Size = New System.Drawing.Size(60, 20)
        Me.txtCellularPollTime.TabIndex = 6
        '
        'lblCellularPollTime
        '
        Me.lblCellularPollTime.AllowDrop = True
        Me.lblCellularPollTime.AutoSize = True
        Me.lblCellularPollTime.BackColor = System.Drawing.SystemColors.Control
        Me.lblCellularPollTime.Location = New System.Drawing.Point(16, 117)
        Me.lblCellularPollTime.Name = "lblCellularPollTime"
        Me.lblCellularPollTime.Size = New System.Drawing.Size(87, 13)
        Me.lblCellularPollTime.TabIndex = 5
        Me.lblCellularPollTime.Text = "Cellular Poll Time"
        Me.lblCellularPollTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCellularAPN
        '
        Me.txtCellularAPN.Location = New System.Drawing.Point(152, 24)
        Me.txtCellularAPN.MaxLength = 20
        Me.txtCellularAPN.Name = "txtCellularAPN"
        Me.txtCellularAPN.Size = New System.Drawing.Size(128, 20)
        Me.txtCellularAPN.TabIndex = 1
        '
        'lblCellularAPN
        '
        Me.lblCellularAPN.AllowDrop = True
        Me.lblCellularAPN.AutoSize = True
        Me.lblCellularAPN.BackColor = System.Drawing.SystemColors.Control
        Me.lblCellularAPN.Location = New System.Drawing.Point(16, 27)
        Me.lblCellularAPN.Name = "lblCellularAPN"
        Me.lblCellularAPN.Size = New System.Drawing.Size(66, 13)
        Me.lblCellularAPN.TabIndex = 0
        Me.lblCellularAPN.Text = "Cellular APN"
        Me.lblCellularAPN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCellularSidetoneGain
        '
        Me.txtCellularSidetoneGain.Location = New System.Drawing.Point(152, 294)
        Me.txtCellularSidetoneGain.MaxLength = 4
        Me.txtCellularSidetoneGain.Name = "txtCellularSidetoneGain"
        Me.txtCellularSidetoneGain.Size = New System.Drawing.Size(60, 20)
        Me.txtCellularSidetoneGain.TabIndex = 18
        '
        'lblCellularSidetoneGain
        '
        Me.lblCellularSidetoneGain.AllowDrop = True
        Me.lblCellularSidetoneGain.AutoSize = True
        Me.lblCellularSidetoneGain.BackColor = System.Drawing.SystemColors.Control
        Me.lblCellularSidetoneGain.Location = New System.Drawing.Point(16, 297)
        Me.lblCellularSidetoneGain.Name = "lblCellularSidetoneGain"
        Me.lblCellularSidetoneGain.Size = New System.Drawing.Size(111, 13)
        Me.lblCellularSidetoneGain.TabIndex = 17
        Me.lblCellularSidetoneGain.Text = "Cellular Sidetone Gain"
        Me.lblCellularSidetoneGain.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCellularOutAttenuation
        '
        Me.txtCellularOutAttenuation.Location = New System.Drawing.Point(152, 264)
        Me.txtCellularOutAttenuation.MaxLength = 4
        Me.txtCellularOutAttenuation.Name = "txtCellularOutAttenuation"
        Me.txtCellularOutAttenuation.Size = New System.Drawing.Size(60, 20)
        Me.txtCellularOutAttenuation.TabIndex = 16
        '
        'lblCellularOutAttenuation
        '
        Me.lblCellularOutAttenuation.AllowDrop = True
        Me.lblCellularOutAttenuation.AutoSize = True
        Me.lblCellularOutAttenuation.BackColor = System.Drawing.SystemColors.Control
        Me.lblCellularOutAttenuation.Location = New System.Drawing.Point(16, 267)
        Me.lblCellularOutAttenuation.Name = "lblCellularOutAttenuation"
        Me.lblCellularOutAttenuation.Size = New System.Drawing.Size(118, 13)
        Me.lblCellularOutAttenuation.TabIndex = 15
        Me.lblCellularOutAttenuation.Text = "Cellular Out Attenuation"
        Me.lblCellularOutAttenuation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCellularInAttenuation
        '
        Me.txtCellularInAttenuation.Location = New System.Drawing.Point(152, 234)
        Me.txtCellularInAttenuation.MaxLength = 4
        Me.txtCellularInAttenuation.Name = "txtCellularInAttenuation"
        Me.txtCellularInAttenuation.Size = New System.Drawing.Size(60, 20)
        Me.txtCellularInAttenuation.TabIndex = 14
        '
        'lblCellularInAttenuation
        '
        Me.lblCellularInAttenuation.AllowDrop = True
        Me.lblCellularInAttenuation.AutoSize = True
        Me.lblCellularInAttenuation.BackColor = System.Drawing.SystemColors.Control
        Me.lblCellularInAttenuation.Location = New System.Drawing.Point(16, 237)
        Me.lblCellularInAttenuation.Name = "lblCellularInAttenuation"
        Me.lblCellularInAttenuation.Size = New System.Drawing.Size(110, 13)
        Me.lblCellularInAttenuation.TabIndex = 13
        Me.lblCellularInAttenuation.Text = "Cellular In Attenuation"
        Me.lblCellularInAttenuation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'lblCellularNetworkRate
        '
        Me.lblCellularNetworkRate.AutoSize = True
        Me.lblCellularNetworkRate.BackColor = System.Drawing.SystemColors.Control
        Me.lblCellularNetworkRate.Location = New System.Drawing.Point(17, 357)
        Me.lblCellularNetworkRate.Name = "lblCellularNetworkRate"
        Me.lblCellularNetworkRate.Size = New System.Drawing.Size(73, 13)
        Me.lblCellularNetworkRate.TabIndex = 21
        Me.lblCellularNetworkRate.Text = "Network Rate"
        Me.lblCellularNetworkRate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCellularInLevel
        '
        Me.lblCellularInLevel.AutoSize = True
        Me.lblCellularInLevel.BackColor = System.Drawing.SystemColors.Control
        Me.lblCellularInLevel.Location = New System.Drawing.Point(16, 177)
        Me.lblCellularInLevel.Name = "lblCellularInLevel"
        Me.lblCellularInLevel.Size = New System.Drawing.Size(82, 13)
        Me.lblCellularInLevel.TabIndex = 9
        Me.lblCellularInLevel.Text = "Cellular In Level"
        Me.lblCellularInLevel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboCellularNetworkAMR
        '
        Me.cboCellularNetworkAMR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCellularNetworkAMR.Location = New System.Drawing.Point(152, 324)
        Me.cboCellularNetworkAMR.Name = "cboCellularNetworkAMR"
        Me.cboCellularNetworkAMR.Size = New System.Drawing.Size(128, 21)
        Me.cboCellularNetworkAMR.TabIndex = 20
        '
        'lblCellularOutLevel
        '
        Me.lblCellularOutLevel.AutoSize = True
        Me.lblCellularOutLevel.BackColor = System.Drawing.SystemColors.Control
        Me.lblCellularOutLevel.Location = New System.Drawing.Point(16, 207)
        Me.lblCellularOutLevel.Name = "lblCellularOutLevel"
        Me.lblCellularOutLevel.Size = New System.Drawing.Size(90, 13)
        Me.lblCellularOutLevel.TabIndex = 11
        Me.lblCellularOutLevel.Text = "Cellular Out Level"
        Me.lblCellularOutLevel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCellularMode
        '
        Me.lblCellularMode.AutoSize = True
        Me.lblCellularMode.BackColor = System.Drawing.SystemColors.Control
        Me.lblCellularMode.Location = New System.Drawing.Point(16, 147)
        Me.lblCellularMode.Name = "lblCellularMode"
        Me.lblCellularMode.Size = New System.Drawing.Size(71, 13)
        Me.lblCellularMode.TabIndex = 7
        Me.lblCellularMode.Text = "Cellular Mode"
        Me.lblCellularMode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboCellularOutLevel
        '
        Me.cboCellularOutLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCellularOutLevel.Location = New System.Drawing.Point(152, 204)
        Me.cboCellularOutLevel.Name = "cboCellularOutLevel"
        Me.cboCellularOutLevel.Size = New System.Drawing.Size(128, 21)
        Me.cboCellularOutLevel.TabIndex = 12
        '
        'cboCellularMode
        '
        Me.cboCellularMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCellularMode.Location = New System.Drawing.Point(152, 144)
        Me.cboCellularMode.Name = "cboCellularMode"
        Me.cboCellularMode.Size = New System.Drawing.Size(232, 21)
        Me.cboCellularMode.TabIndex = 8
        '
        'lblCellularNetworkAMR
        '
        Me.lblCellularNetworkAMR.AutoSize = True
        Me.lblCellularNetworkAMR.BackColor = System.Drawing.SystemColors.Control
        Me.lblCellularNetworkAMR.Location = New System.Drawing.Point(16, 327)
        Me.lblCellularNetworkAMR.Name = "lblCellularNetworkAMR"
        Me.lblCellularNetworkAMR.Size = New System.Drawing.Size(74, 13)
        Me.lblCellularNetworkAMR.TabIndex = 19
        Me.lblCellularNetworkAMR.Text = "Network AMR"
        Me.lblCellularNetworkAMR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pageMediMinderCellular
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.Controls.Add(Me.grpCellular)
        Me.Name = "pageMediMinderCellular"
        Me.Size = New System.Drawing.Size(800, 600)
        Me.grpCellular.ResumeLayout(False)
        Me.grpCellular.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpCellular As System.Windows.Forms.GroupBox
    Friend WithEvents lblCellularInLevel As System.Windows.Forms.Label
    Friend WithEvents cboCellularNetworkAMR As System.Windows.Forms.ComboBox
    Friend WithEvents lblCellularOutLevel As System.Windows.Forms.Label
    Friend WithEvents lblCellularMode As System.Windows.Forms.Label
    Friend WithEvents cboCellularOutLevel As System.Windows.Forms.ComboBox
    Friend WithEvents cboCellularMode As System.Windows.Forms.ComboBox
    Friend WithEvents lblCellularNetworkAMR As System.Windows.Forms.Label
    Friend WithEvents cboCellularInLevel As System.Windows.Forms.ComboBox
    Friend WithEvents lblCellularNetworkRate As System.Windows.Forms.Label
    Friend WithEvents cboCellularNetworkRate As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents txtCellularSidetoneGain As System.Windows.Forms.TextBox
    Friend WithEvents lblCellularSidetoneGain As System.Windows.Forms.Label
    Friend WithEvents txtCellularOutAttenuation As System.Windows.Forms.TextBox
    Friend WithEvents lblCellularOutAttenuation As System.Windows.Forms.Label
    Friend WithEvents txtCellularInAttenuation As System.Windows.Forms.TextBox
    Friend WithEvents lblCellularInAttenuation As System.Windows.Forms.Label
    Friend WithEvents txtCellularPollTime As System.Windows.Forms.TextBox
    Friend WithEvents lblCellularPollTime As System.Windows.Forms.Label
    Friend WithEvents txtCellularAPN As System.Windows.Forms.TextBox
    Friend WithEvents lblCellularAPN As System.Windows.Forms.Label
    Friend WithEvents txtCellularNetworkPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblCellularNetworkPassword As System.Windows.Forms.Label
    Friend WithEvents txtCellularNetworkUser As System.Windows.Forms.TextBox
    Friend WithEvents lblCellularNetworkUser As System.Windows.Forms.Label

End Class
