<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pageMediMinderRadioDevices
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtRadioKey5IDCode = New System.Windows.Forms.TextBox()
        Me.cboRadioKey1Option = New System.Windows.Forms.ComboBox()
        Me.cboRadioKey2Option = New System.Windows.Forms.ComboBox()
        Me.txtRadioKey4IDCode = New System.Windows.Forms.TextBox()
        Me.lblRadioKey6IDCode = New System.Windows.Forms.Label()
        Me.lblRadioKey5IDCode = New System.Windows.Forms.Label()
        Me.lblRadioKey4IDCode = New System.Windows.Forms.Label()
        Me.cboRadioKey7Option = New System.Windows.Forms.ComboBox()
        Me.cboRadioKey6Option = New System.Windows.Forms.ComboBox()
        Me.cboRadioKey5Option = New System.Windows.Forms.ComboBox()
        Me.cboRadioKey4Option = New System.Windows.Forms.ComboBox()
        Me.lblRadioDetector2Option = New System.Windows.Forms.Label()
        Me.cboRadioDetector4Option = New System.Windows.Forms.ComboBox()
        Me.lblRadioDetector1Option = New System.Windows.Forms.Label()
        Me.grpRadioDetectors = New System.Windows.Forms.GroupBox()
        Me.picRadioPIR = New System.Windows.Forms.PictureBox()
        Me.lblRadioDetector6IDCode = New System.Windows.Forms.Label()
        Me.cboRadioDetector5Option = New System.Windows.Forms.ComboBox()
        Me.cboRadioDetector6Option = New System.Windows.Forms.ComboBox()
        Me.cboRadioDetector7Option = New System.Windows.Forms.ComboBox()
        Me.cboRadioDetector8Option = New System.Windows.Forms.ComboBox()
        Me.txtRadioDetector6IDCode = New System.Windows.Forms.TextBox()
        Me.txtRadioDetector5IDCode = New System.Windows.Forms.TextBox()
        Me.lblRadioDetector5IDCode = New System.Windows.Forms.Label()
        Me.txtRadioDetector4IDCode = New System.Windows.Forms.TextBox()
        Me.cboRadioDetector1Option = New System.Windows.Forms.ComboBox()
        Me.cboRadioDetector2Option = New System.Windows.Forms.ComboBox()
        Me.cboRadioDetector3Option = New System.Windows.Forms.ComboBox()
        Me.lblRadioDetector4IDCode = New System.Windows.Forms.Label()
        Me.txtRadioDetector8IDCode = New System.Windows.Forms.TextBox()
        Me.txtRadioDetector7IDCode = New System.Windows.Forms.TextBox()
        Me.lblRadioDetector8IDCode = New System.Windows.Forms.Label()
        Me.lblRadioDetector7IDCode = New System.Windows.Forms.Label()
        Me.txtRadioDetector3IDCode = New System.Windows.Forms.TextBox()
        Me.txtRadioDetector2IDCode = New System.Windows.Forms.TextBox()
        Me.txtRadioDetector1IDCode = New System.Windows.Forms.TextBox()
        Me.lblRadioDetector3IDCode = New System.Windows.Forms.Label()
        Me.lblRadioDetector2IDCode = New System.Windows.Forms.Label()
        Me.lblRadioDetector1IDCode = New System.Windows.Forms.Label()
        Me.lblRadioDetector6Option = New System.Windows.Forms.Label()
        Me.lblRadioDetector5Option = New System.Windows.Forms.Label()
        Me.lblRadioDetector4Option = New System.Windows.Forms.Label()
        Me.lblRadioDetector8Option = New System.Windows.Forms.Label()
        Me.lblRadioDetector7Option = New System.Windows.Forms.Label()
        Me.lblRadioDetector3Option = New System.Windows.Forms.Label()
        Me.cboRadioKey3Option = New System.Windows.Forms.ComboBox()
        Me.cboRadioKey8Option = New System.Windows.Forms.ComboBox()
        Me.lblRadioKey3IDCode = New System.Windows.Forms.Label()
        Me.grpRadioKeys = New System.Windows.Forms.GroupBox()
        Me.picRadioKeys = New System.Windows.Forms.PictureBox()
        Me.txtRadioKey3IDCode = New System.Windows.Forms.TextBox()
        Me.txtRadioKey7IDCode = New System.Windows.Forms.TextBox()
        Me.txtRadioKey2IDCode = New System.Windows.Forms.TextBox()
        Me.txtRadioKey1IDCode = New System.Windows.Forms.TextBox()
        Me.lblRadioKey1IDCode = New System.Windows.Forms.Label()
        Me.txtRadioKey8IDCode = New System.Windows.Forms.TextBox()
        Me.lblRadioKey2IDCode = New System.Windows.Forms.Label()
        Me.lblRadioKey6Option = New System.Windows.Forms.Label()
        Me.lblRadioKey5Option = New System.Windows.Forms.Label()
        Me.lblRadioKey4Option = New System.Windows.Forms.Label()
        Me.lblRadioKey8Option = New System.Windows.Forms.Label()
        Me.lblRadioKey7Option = New System.Windows.Forms.Label()
        Me.lblRadioKey3Option = New System.Windows.Forms.Label()
        Me.lblRadioKey2Option = New System.Windows.Forms.Label()
        Me.lblRadioKey1Option = New System.Windows.Forms.Label()
        Me.lblRadioKey8IDCode = New System.Windows.Forms.Label()
        Me.lblRadioKey7IDCode = New System.Windows.Forms.Label()
        Me.txtRadioKey6IDCode = New System.Windows.Forms.TextBox()
        Me.grpRadioDetectors.SuspendLayout()
        CType(Me.picRadioPIR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpRadioKeys.SuspendLayout()
        CType(Me.picRadioKeys, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtRadioKey5IDCode
        '
        Me.txtRadioKey5IDCode.Location = New System.Drawing.Point(112, 112)
        Me.txtRadioKey5IDCode.MaxLength = 8
        Me.txtRadioKey5IDCode.Name = "txtRadioKey5IDCode"
        Me.txtRadioKey5IDCode.Size = New System.Drawing.Size(60, 20)
        Me.txtRadioKey5IDCode.TabIndex = 17
        Me.txtRadioKey5IDCode.Tag = "5"
        '
        'cboRadioKey1Option
        '
        Me.cboRadioKey1Option.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRadioKey1Option.Location = New System.Drawing.Point(304, 16)
        Me.cboRadioKey1Option.MaxDropDownItems = 12
        Me.cboRadioKey1Option.Name = "cboRadioKey1Option"
        Me.cboRadioKey1Option.Size = New System.Drawing.Size(160, 21)
        Me.cboRadioKey1Option.TabIndex = 3
        Me.cboRadioKey1Option.Tag = "1"
        '
        'cboRadioKey2Option
        '
        Me.cboRadioKey2Option.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRadioKey2Option.Location = New System.Drawing.Point(304, 40)
        Me.cboRadioKey2Option.MaxDropDownItems = 12
        Me.cboRadioKey2Option.Name = "cboRadioKey2Option"
        Me.cboRadioKey2Option.Size = New System.Drawing.Size(160, 21)
        Me.cboRadioKey2Option.TabIndex = 7
        Me.cboRadioKey2Option.Tag = "2"
        '
        'txtRadioKey4IDCode
        '
        Me.txtRadioKey4IDCode.Location = New System.Drawing.Point(112, 88)
        Me.txtRadioKey4IDCode.MaxLength = 8
        Me.txtRadioKey4IDCode.Name = "txtRadioKey4IDCode"
        Me.txtRadioKey4IDCode.Size = New System.Drawing.Size(60, 20)
        Me.txtRadioKey4IDCode.TabIndex = 13
        Me.txtRadioKey4IDCode.Tag = "4"
        '
        'lblRadioKey6IDCode
        '
        Me.lblRadioKey6IDCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblRadioKey6IDCode.Location = New System.Drawing.Point(16, 136)
        Me.lblRadioKey6IDCode.Name = "lblRadioKey6IDCode"
        Me.lblRadioKey6IDCode.Size = New System.Drawing.Size(88, 20)
        Me.lblRadioKey6IDCode.TabIndex = 20
        Me.lblRadioKey6IDCode.Text = "Key 6 Code"
        Me.lblRadioKey6IDCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRadioKey5IDCode
        '
        Me.lblRadioKey5IDCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblRadioKey5IDCode.Location = New System.Drawing.Point(16, 112)
        Me.lblRadioKey5IDCode.Name = "lblRadioKey5IDCode"
        Me.lblRadioKey5IDCode.Size = New System.Drawing.Size(88, 20)
        Me.lblRadioKey5IDCode.TabIndex = 16
        Me.lblRadioKey5IDCode.Text = "Key 5 Code"
        Me.lblRadioKey5IDCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRadioKey4IDCode
        '
        Me.lblRadioKey4IDCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblRadioKey4IDCode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblRadioKey4IDCode.Location = New System.Drawing.Point(16, 88)
        Me.lblRadioKey4IDCode.Name = "lblRadioKey4IDCode"
        Me.lblRadioKey4IDCode.Size = New System.Drawing.Size(88, 20)
        Me.lblRadioKey4IDCode.TabIndex = 12
        Me.lblRadioKey4IDCode.Text = "Key 4 Code"
        Me.lblRadioKey4IDCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboRadioKey7Option
        '
        Me.cboRadioKey7Option.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRadioKey7Option.Location = New System.Drawing.Point(304, 160)
        Me.cboRadioKey7Option.MaxDropDownItems = 12
        Me.cboRadioKey7Option.Name = "cboRadioKey7Option"
        Me.cboRadioKey7Option.Size = New System.Drawing.Size(160, 21)
        Me.cboRadioKey7Option.TabIndex = 27
        Me.cboRadioKey7Option.Tag = "7"
        '
        'cboRadioKey6Option
        '
        Me.cboRadioKey6Option.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRadioKey6Option.Location = New System.Drawing.Point(304, 136)
        Me.cboRadioKey6Option.MaxDropDownItems = 12
        Me.cboRadioKey6Option.Name = "cboRadioKey6Option"
        Me.cboRadioKey6Option.Size = New System.Drawing.Size(160, 21)
        Me.cboRadioKey6Option.TabIndex = 23
        Me.cboRadioKey6Option.Tag = "6"
        '
        'cboRadioKey5Option
        '
        Me.cboRadioKey5Option.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRadioKey5Option.Location = New System.Drawing.Point(304, 112)
        Me.cboRadioKey5Option.MaxDropDownItems = 12
        Me.cboRadioKey5Option.Name = "cboRadioKey5Option"
        Me.cboRadioKey5Option.Size = New System.Drawing.Size(160, 21)
        Me.cboRadioKey5Option.TabIndex = 19
        Me.cboRadioKey5Option.Tag = "5"
        '
        'cboRadioKey4Option
        '
        Me.cboRadioKey4Option.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRadioKey4Option.Location = New System.Drawing.Point(304, 88)
        Me.cboRadioKey4Option.MaxDropDownItems = 12
        Me.cboRadioKey4Option.Name = "cboRadioKey4Option"
        Me.cboRadioKey4Option.Size = New System.Drawing.Size(160, 21)
        Me.cboRadioKey4Option.TabIndex = 15
        Me.cboRadioKey4Option.Tag = "4"
        '
        'lblRadioDetector2Option
        '
        Me.lblRadioDetector2Option.BackColor = System.Drawing.SystemColors.Control
        Me.lblRadioDetector2Option.Location = New System.Drawing.Point(200, 40)
        Me.lblRadioDetector2Option.Name = "lblRadioDetector2Option"
        Me.lblRadioDetector2Option.Size = New System.Drawing.Size(96, 20)
        Me.lblRadioDetector2Option.TabIndex = 6
        Me.lblRadioDetector2Option.Text = "Detector 2 Option"
        Me.lblRadioDetector2Option.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboRadioDetector4Option
        '
        Me.cboRadioDetector4Option.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRadioDetector4Option.Location = New System.Drawing.Point(304, 88)
        Me.cboRadioDetector4Option.MaxDropDownItems = 12
        Me.cboRadioDetector4Option.Name = "cboRadioDetector4Option"
        Me.cboRadioDetector4Option.Size = New System.Drawing.Size(160, 21)
        Me.cboRadioDetector4Option.TabIndex = 15
        Me.cboRadioDetector4Option.Tag = "4"
        '
        'lblRadioDetector1Option
        '
        Me.lblRadioDetector1Option.BackColor = System.Drawing.SystemColors.Control
        Me.lblRadioDetector1Option.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblRadioDetector1Option.Location = New System.Drawing.Point(200, 16)
        Me.lblRadioDetector1Option.Name = "lblRadioDetector1Option"
        Me.lblRadioDetector1Option.Size = New System.Drawing.Size(96, 20)
        Me.lblRadioDetector1Option.TabIndex = 2
        Me.lblRadioDetector1Option.Text = "Detector 1 Option"
        Me.lblRadioDetector1Option.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpRadioDetectors
        '
        Me.grpRadioDetectors.Controls.Add(Me.picRadioPIR)
        Me.grpRadioDetectors.Controls.Add(Me.lblRadioDetector2Option)
        Me.grpRadioDetectors.Controls.Add(Me.lblRadioDetector1Option)
        Me.grpRadioDetectors.Controls.Add(Me.lblRadioDetector6IDCode)
        Me.grpRadioDetectors.Controls.Add(Me.cboRadioDetector4Option)
        Me.grpRadioDetectors.Controls.Add(Me.cboRadioDetector5Option)
        Me.grpRadioDetectors.Controls.Add(Me.cboRadioDetector6Option)
        Me.grpRadioDetectors.Controls.Add(Me.cboRadioDetector7Option)
        Me.grpRadioDetectors.Controls.Add(Me.cboRadioDetector8Option)
        Me.grpRadioDetectors.Controls.Add(Me.txtRadioDetector6IDCode)
        Me.grpRadioDetectors.Controls.Add(Me.txtRadioDetector5IDCode)
        Me.grpRadioDetectors.Controls.Add(Me.lblRadioDetector5IDCode)
        Me.grpRadioDetectors.Controls.Add(Me.txtRadioDetector4IDCode)
        Me.grpRadioDetectors.Controls.Add(Me.cboRadioDetector1Option)
        Me.grpRadioDetectors.Controls.Add(Me.cboRadioDetector2Option)
        Me.grpRadioDetectors.Controls.Add(Me.cboRadioDetector3Option)
        Me.grpRadioDetectors.Controls.Add(Me.lblRadioDetector4IDCode)
        Me.grpRadioDetectors.Controls.Add(Me.txtRadioDetector8IDCode)
        Me.grpRadioDetectors.Controls.Add(Me.txtRadioDetector7IDCode)
        Me.grpRadioDetectors.Controls.Add(Me.lblRadioDetector8IDCode)
        Me.grpRadioDetectors.Controls.Add(Me.lblRadioDetector7IDCode)
        Me.grpRadioDetectors.Controls.Add(Me.txtRadioDetector3IDCode)
        Me.grpRadioDetectors.Controls.Add(Me.txtRadioDetector2IDCode)
        Me.grpRadioDetectors.Controls.Add(Me.txtRadioDetector1IDCode)
        Me.grpRadioDetectors.Controls.Add(Me.lblRadioDetector3IDCode)
        Me.grpRadioDetectors.Controls.Add(Me.lblRadioDetector2IDCode)
        Me.grpRadioDetectors.Controls.Add(Me.lblRadioDetector1IDCode)
        Me.grpRadioDetectors.Controls.Add(Me.lblRadioDetector6Option)
        Me.grpRadioDetectors.Controls.Add(Me.lblRadioDetector5Option)
        Me.grpRadioDetectors.Controls.Add(Me.lblRadioDetector4Option)
        Me.grpRadioDetectors.Controls.Add(Me.lblRadioDetector8Option)
        Me.grpRadioDetectors.Controls.Add(Me.lblRadioDetector7Option)
        Me.grpRadioDetectors.Controls.Add(Me.lblRadioDetector3Option)
        Me.grpRadioDetectors.Location = New System.Drawing.Point(16, 236)
        Me.grpRadioDetectors.Name = "grpRadioDetectors"
        Me.grpRadioDetectors.Size = New System.Drawing.Size(750, 212)
        Me.grpRadioDetectors.TabIndex = 1
        Me.grpRadioDetectors.TabStop = False
        Me.grpRadioDetectors.Text = "Radio Detectors"
        '
        'picRadioPIR
        '
        Me.picRadioPIR.Image = My.Resources.Resources.Pir
        Me.picRadioPIR.Location = New System.Drawing.Point(564, 15)
        Me.picRadioPIR.Name = "picRadioPIR"
        Me.picRadioPIR.Size = New System.Drawing.Size(112, 188)
        Me.picRadioPIR.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRadioPIR.TabIndex = 281
        Me.picRadioPIR.TabStop = False
        '
        'lblRadioDetector6IDCode
        '
        Me.lblRadioDetector6IDCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblRadioDetector6IDCode.Location = New System.Drawing.Point(16, 136)
        Me.lblRadioDetector6IDCode.Name = "lblRadioDetector6IDCode"
        Me.lblRadioDetector6IDCode.Size = New System.Drawing.Size(88, 20)
        Me.lblRadioDetector6IDCode.TabIndex = 20
        Me.lblRadioDetector6IDCode.Text = "Detector 6 Code"
        Me.lblRadioDetector6IDCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboRadioDetector5Option
        '
        Me.cboRadioDetector5Option.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRadioDetector5Option.Location = New System.Drawing.Point(304, 112)
        Me.cboRadioDetector5Option.MaxDropDownItems = 12
        Me.cboRadioDetector5Option.Name = "cboRadioDetector5Option"
        Me.cboRadioDetector5Option.Size = New System.Drawing.Size(160, 21)
        Me.cboRadioDetector5Option.TabIndex = 19
        Me.cboRadioDetector5Option.Tag = "5"
        '
        'cboRadioDetector6Option
        '
        Me.cboRadioDetector6Option.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRadioDetector6Option.Location = New System.Drawing.Point(304, 136)
        Me.cboRadioDetector6Option.MaxDropDownItems = 12
        Me.cboRadioDetector6Option.Name = "cboRadioDetector6Option"
        Me.cboRadioDetector6Option.Size = New System.Drawing.Size(160, 21)
        Me.cboRadioDetector6Option.TabIndex = 23
        Me.cboRadioDetector6Option.Tag = "6"
        '
        'cboRadioDetector7Option
        '
        Me.cboRadioDetector7Option.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRadioDetector7Option.Location = New System.Drawing.Point(304, 160)
        Me.cboRadioDetector7Option.MaxDropDownItems = 12
        Me.cboRadioDetector7Option.Name = "cboRadioDetector7Option"
        Me.cboRadioDetector7Option.Size = New System.Drawing.Size(160, 21)
        Me.cboRadioDetector7Option.TabIndex = 27
        Me.cboRadioDetector7Option.Tag = "7"
        '
        'cboRadioDetector8Option
        '
        Me.cboRadioDetector8Option.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRadioDetector8Option.Location = New System.Drawing.Point(304, 184)
        Me.cboRadioDetector8Option.MaxDropDownItems = 12
        Me.cboRadioDetector8Option.Name = "cboRadioDetector8Option"
        Me.cboRadioDetector8Option.Size = New System.Drawing.Size(160, 21)
        Me.cboRadioDetector8Option.TabIndex = 31
        Me.cboRadioDetector8Option.Tag = "8"
        '
        'txtRadioDetector6IDCode
        '
        Me.txtRadioDetector6IDCode.Location = New System.Drawing.Point(112, 136)
        Me.txtRadioDetector6IDCode.MaxLength = 8
        Me.txtRadioDetector6IDCode.Name = "txtRadioDetector6IDCode"
        Me.txtRadioDetector6IDCode.Size = New System.Drawing.Size(60, 20)
        Me.txtRadioDetector6IDCode.TabIndex = 21
        Me.txtRadioDetector6IDCode.Tag = "6"
        '
        'txtRadioDetector5IDCode
        '
        Me.txtRadioDetector5IDCode.Location = New System.Drawing.Point(112, 112)
        Me.txtRadioDetector5IDCode.MaxLength = 8
        Me.txtRadioDetector5IDCode.Name = "txtRadioDetector5IDCode"
        Me.txtRadioDetector5IDCode.Size = New System.Drawing.Size(60, 20)
        Me.txtRadioDetector5IDCode.TabIndex = 17
        Me.txtRadioDetector5IDCode.Tag = "5"
        '
        'lblRadioDetector5IDCode
        '
        Me.lblRadioDetector5IDCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblRadioDetector5IDCode.Location = New System.Drawing.Point(16, 112)
        Me.lblRadioDetector5IDCode.Name = "lblRadioDetector5IDCode"
        Me.lblRadioDetector5IDCode.Size = New System.Drawing.Size(88, 20)
        Me.lblRadioDetector5IDCode.TabIndex = 16
        Me.lblRadioDetector5IDCode.Text = "Detector 5 Code"
        Me.lblRadioDetector5IDCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRadioDetector4IDCode
        '
        Me.txtRadioDetector4IDCode.Location = New System.Drawing.Point(112, 88)
        Me.txtRadioDetector4IDCode.MaxLength = 8
        Me.txtRadioDetector4IDCode.Name = "txtRadioDetector4IDCode"
        Me.txtRadioDetector4IDCode.Size = New System.Drawing.Size(60, 20)
        Me.txtRadioDetector4IDCode.TabIndex = 13
        Me.txtRadioDetector4IDCode.Tag = "4"
        '
        'cboRadioDetector1Option
        '
        Me.cboRadioDetector1Option.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRadioDetector1Option.Location = New System.Drawing.Point(304, 16)
        Me.cboRadioDetector1Option.MaxDropDownItems = 12
        Me.cboRadioDetector1Option.Name = "cboRadioDetector1Option"
        Me.cboRadioDetector1Option.Size = New System.Drawing.Size(160, 21)
        Me.cboRadioDetector1Option.TabIndex = 3
        Me.cboRadioDetector1Option.Tag = "1"
        '
        'cboRadioDetector2Option
        '
        Me.cboRadioDetector2Option.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRadioDetector2Option.Location = New System.Drawing.Point(304, 40)
        Me.cboRadioDetector2Option.MaxDropDownItems = 12
        Me.cboRadioDetector2Option.Name = "cboRadioDetector2Option"
        Me.cboRadioDetector2Option.Size = New System.Drawing.Size(160, 21)
        Me.cboRadioDetector2Option.TabIndex = 7
        Me.cboRadioDetector2Option.Tag = "2"
        '
        'cboRadioDetector3Option
        '
        Me.cboRadioDetector3Option.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRadioDetector3Option.Location = New System.Drawing.Point(304, 64)
        Me.cboRadioDetector3Option.MaxDropDownItems = 12
        Me.cboRadioDetector3Option.Name = "cboRadioDetector3Option"
        Me.cboRadioDetector3Option.Size = New System.Drawing.Size(160, 21)
        Me.cboRadioDetector3Option.TabIndex = 11
        Me.cboRadioDetector3Option.Tag = "3"
        '
        'lblRadioDetector4IDCode
        '
        Me.lblRadioDetector4IDCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblRadioDetector4IDCode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblRadioDetector4IDCode.Location = New System.Drawing.Point(16, 88)
        Me.lblRadioDetector4IDCode.Name = "lblRadioDetector4IDCode"
        Me.lblRadioDetector4IDCode.Size = New System.Drawing.Size(88, 20)
        Me.lblRadioDetector4IDCode.TabIndex = 12
        Me.lblRadioDetector4IDCode.Text = "Detector 4 Code"
        Me.lblRadioDetector4IDCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRadioDetector8IDCode
        '
        Me.txtRadioDetector8IDCode.Location = New System.Drawing.Point(112, 184)
        Me.txtRadioDetector8IDCode.MaxLength = 8
        Me.txtRadioDetector8IDCode.Name = "txtRadioDetector8IDCode"
        Me.txtRadioDetector8IDCode.Size = New System.Drawing.Size(60, 20)
        Me.txtRadioDetector8IDCode.TabIndex = 29
        Me.txtRadioDetector8IDCode.Tag = "8"
        '
        'txtRadioDetector7IDCode
        '
        Me.txtRadioDetector7IDCode.Location = New System.Drawing.Point(112, 160)
        Me.txtRadioDetector7IDCode.MaxLength = 8
        Me.txtRadioDetector7IDCode.Name = "txtRadioDetector7IDCode"
        Me.txtRadioDetector7IDCode.Size = New System.Drawing.Size(60, 20)
        Me.txtRadioDetector7IDCode.TabIndex = 25
        Me.txtRadioDetector7IDCode.Tag = "7"
        '
        'lblRadioDetector8IDCode
        '
        Me.lblRadioDetector8IDCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblRadioDetector8IDCode.Location = New System.Drawing.Point(16, 184)
        Me.lblRadioDetector8IDCode.Name = "lblRadioDetector8IDCode"
        Me.lblRadioDetector8IDCode.Size = New System.Drawing.Size(88, 20)
        Me.lblRadioDetector8IDCode.TabIndex = 28
        Me.lblRadioDetector8IDCode.Text = "Detector 8 Code"
        Me.lblRadioDetector8IDCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRadioDetector7IDCode
        '
        Me.lblRadioDetector7IDCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblRadioDetector7IDCode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblRadioDetector7IDCode.Location = New System.Drawing.Point(16, 160)
        Me.lblRadioDetector7IDCode.Name = "lblRadioDetector7IDCode"
        Me.lblRadioDetector7IDCode.Size = New System.Drawing.Size(88, 20)
        Me.lblRadioDetector7IDCode.TabIndex = 24
        Me.lblRadioDetector7IDCode.Text = "Detector 7 Code"
        Me.lblRadioDetector7IDCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRadioDetector3IDCode
        '
        Me.txtRadioDetector3IDCode.Location = New System.Drawing.Point(112, 64)
        Me.txtRadioDetector3IDCode.MaxLength = 8
        Me.txtRadioDetector3IDCode.Name = "txtRadioDetector3IDCode"
        Me.txtRadioDetector3IDCode.Size = New System.Drawing.Size(60, 20)
        Me.txtRadioDetector3IDCode.TabIndex = 9
        Me.txtRadioDetector3IDCode.Tag = "3"
        '
        'txtRadioDetector2IDCode
        '
        Me.txtRadioDetector2IDCode.Location = New System.Drawing.Point(112, 40)
        Me.txtRadioDetector2IDCode.MaxLength = 8
        Me.txtRadioDetector2IDCode.Name = "txtRadioDetector2IDCode"
        Me.txtRadioDetector2IDCode.Size = New System.Drawing.Size(60, 20)
        Me.txtRadioDetector2IDCode.TabIndex = 5
        Me.txtRadioDetector2IDCode.Tag = "2"
        '
        'txtRadioDetector1IDCode
        '
        Me.txtRadioDetector1IDCode.Location = New System.Drawing.Point(112, 16)
        Me.txtRadioDetector1IDCode.MaxLength = 8
        Me.txtRadioDetector1IDCode.Name = "txtRadioDetector1IDCode"
        Me.txtRadioDetector1IDCode.Size = New System.Drawing.Size(60, 20)
        Me.txtRadioDetector1IDCode.TabIndex = 1
        Me.txtRadioDetector1IDCode.Tag = "1"
        '
        'lblRadioDetector3IDCode
        '
        Me.lblRadioDetector3IDCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblRadioDetector3IDCode.Location = New System.Drawing.Point(16, 64)
        Me.lblRadioDetector3IDCode.Name = "lblRadioDetector3IDCode"
        Me.lblRadioDetector3IDCode.Size = New System.Drawing.Size(88, 20)
        Me.lblRadioDetector3IDCode.TabIndex = 8
        Me.lblRadioDetector3IDCode.Text = "Detector 3 Code"
        Me.lblRadioDetector3IDCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRadioDetector2IDCode
        '
        Me.lblRadioDetector2IDCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblRadioDetector2IDCode.Location = New System.Drawing.Point(16, 40)
        Me.lblRadioDetector2IDCode.Name = "lblRadioDetector2IDCode"
        Me.lblRadioDetector2IDCode.Size = New System.Drawing.Size(88, 20)
        Me.lblRadioDetector2IDCode.TabIndex = 4
        Me.lblRadioDetector2IDCode.Text = "Detector 2 Code"
        Me.lblRadioDetector2IDCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRadioDetector1IDCode
        '
        Me.lblRadioDetector1IDCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblRadioDetector1IDCode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblRadioDetector1IDCode.Location = New System.Drawing.Point(16, 16)
        Me.lblRadioDetector1IDCode.Name = "lblRadioDetector1IDCode"
        Me.lblRadioDetector1IDCode.Size = New System.Drawing.Size(88, 20)
        Me.lblRadioDetector1IDCode.TabIndex = 0
        Me.lblRadioDetector1IDCode.Text = "Detector 1 Code"
        Me.lblRadioDetector1IDCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRadioDetector6Option
        '
        Me.lblRadioDetector6Option.BackColor = System.Drawing.SystemColors.Control
        Me.lblRadioDetector6Option.Location = New System.Drawing.Point(200, 136)
        Me.lblRadioDetector6Option.Name = "lblRadioDetector6Option"
        Me.lblRadioDetector6Option.Size = New System.Drawing.Size(96, 20)
        Me.lblRadioDetector6Option.TabIndex = 22
        Me.lblRadioDetector6Option.Text = "Detector 6 Option"
        Me.lblRadioDetector6Option.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRadioDetector5Option
        '
        Me.lblRadioDetector5Option.BackColor = System.Drawing.SystemColors.Control
        Me.lblRadioDetector5Option.Location = New System.Drawing.Point(200, 112)
        Me.lblRadioDetector5Option.Name = "lblRadioDetector5Option"
        Me.lblRadioDetector5Option.Size = New System.Drawing.Size(96, 20)
        Me.lblRadioDetector5Option.TabIndex = 18
        Me.lblRadioDetector5Option.Text = "Detector 5 Option"
        Me.lblRadioDetector5Option.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRadioDetector4Option
        '
        Me.lblRadioDetector4Option.BackColor = System.Drawing.SystemColors.Control
        Me.lblRadioDetector4Option.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblRadioDetector4Option.Location = New System.Drawing.Point(200, 88)
        Me.lblRadioDetector4Option.Name = "lblRadioDetector4Option"
        Me.lblRadioDetector4Option.Size = New System.Drawing.Size(96, 20)
        Me.lblRadioDetector4Option.TabIndex = 14
        Me.lblRadioDetector4Option.Text = "Detector 4 Option"
        Me.lblRadioDetector4Option.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRadioDetector8Option
        '
        Me.lblRadioDetector8Option.BackColor = System.Drawing.SystemColors.Control
        Me.lblRadioDetector8Option.Location = New System.Drawing.Point(200, 184)
        Me.lblRadioDetector8Option.Name = "lblRadioDetector8Option"
        Me.lblRadioDetector8Option.Size = New System.Drawing.Size(96, 20)
        Me.lblRadioDetector8Option.TabIndex = 30
        Me.lblRadioDetector8Option.Text = "Detector 8 Option"
        Me.lblRadioDetector8Option.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRadioDetector7Option
        '
        Me.lblRadioDetector7Option.BackColor = System.Drawing.SystemColors.Control
        Me.lblRadioDetector7Option.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblRadioDetector7Option.Location = New System.Drawing.Point(200, 160)
        Me.lblRadioDetector7Option.Name = "lblRadioDetector7Option"
        Me.lblRadioDetector7Option.Size = New System.Drawing.Size(96, 20)
        Me.lblRadioDetector7Option.TabIndex = 26
        Me.lblRadioDetector7Option.Text = "Detector 7 Option"
        Me.lblRadioDetector7Option.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRadioDetector3Option
        '
        Me.lblRadioDetector3Option.BackColor = System.Drawing.SystemColors.Control
        Me.lblRadioDetector3Option.Location = New System.Drawing.Point(200, 64)
        Me.lblRadioDetector3Option.Name = "lblRadioDetector3Option"
        Me.lblRadioDetector3Option.Size = New System.Drawing.Size(96, 20)
        Me.lblRadioDetector3Option.TabIndex = 10
        Me.lblRadioDetector3Option.Text = "Detector 3 Option"
        Me.lblRadioDetector3Option.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboRadioKey3Option
        '
        Me.cboRadioKey3Option.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRadioKey3Option.Location = New System.Drawing.Point(304, 64)
        Me.cboRadioKey3Option.MaxDropDownItems = 12
        Me.cboRadioKey3Option.Name = "cboRadioKey3Option"
        Me.cboRadioKey3Option.Size = New System.Drawing.Size(160, 21)
        Me.cboRadioKey3Option.TabIndex = 11
        Me.cboRadioKey3Option.Tag = "3"
        '
        'cboRadioKey8Option
        '
        Me.cboRadioKey8Option.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRadioKey8Option.Location = New System.Drawing.Point(304, 184)
        Me.cboRadioKey8Option.MaxDropDownItems = 12
        Me.cboRadioKey8Option.Name = "cboRadioKey8Option"
        Me.cboRadioKey8Option.Size = New System.Drawing.Size(160, 21)
        Me.cboRadioKey8Option.TabIndex = 31
        Me.cboRadioKey8Option.Tag = "8"
        '
        'lblRadioKey3IDCode
        '
        Me.lblRadioKey3IDCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblRadioKey3IDCode.Location = New System.Drawing.Point(16, 64)
        Me.lblRadioKey3IDCode.Name = "lblRadioKey3IDCode"
        Me.lblRadioKey3IDCode.Size = New System.Drawing.Size(88, 20)
        Me.lblRadioKey3IDCode.TabIndex = 8
        Me.lblRadioKey3IDCode.Text = "Key 3 Code"
        Me.lblRadioKey3IDCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpRadioKeys
        '
        Me.grpRadioKeys.Controls.Add(Me.txtRadioKey5IDCode)
        Me.grpRadioKeys.Controls.Add(Me.cboRadioKey1Option)
        Me.grpRadioKeys.Controls.Add(Me.cboRadioKey2Option)
        Me.grpRadioKeys.Controls.Add(Me.txtRadioKey4IDCode)
        Me.grpRadioKeys.Controls.Add(Me.lblRadioKey6IDCode)
        Me.grpRadioKeys.Controls.Add(Me.lblRadioKey5IDCode)
        Me.grpRadioKeys.Controls.Add(Me.lblRadioKey4IDCode)
        Me.grpRadioKeys.Controls.Add(Me.cboRadioKey7Option)
        Me.grpRadioKeys.Controls.Add(Me.cboRadioKey6Option)
        Me.grpRadioKeys.Controls.Add(Me.cboRadioKey5Option)
        Me.grpRadioKeys.Controls.Add(Me.cboRadioKey4Option)
        Me.grpRadioKeys.Controls.Add(Me.cboRadioKey3Option)
        Me.grpRadioKeys.Controls.Add(Me.cboRadioKey8Option)
        Me.grpRadioKeys.Controls.Add(Me.picRadioKeys)
        Me.grpRadioKeys.Controls.Add(Me.lblRadioKey3IDCode)
        Me.grpRadioKeys.Controls.Add(Me.txtRadioKey3IDCode)
        Me.grpRadioKeys.Controls.Add(Me.txtRadioKey7IDCode)
        Me.grpRadioKeys.Controls.Add(Me.txtRadioKey2IDCode)
        Me.grpRadioKeys.Controls.Add(Me.txtRadioKey1IDCode)
        Me.grpRadioKeys.Controls.Add(Me.lblRadioKey1IDCode)
        Me.grpRadioKeys.Controls.Add(Me.txtRadioKey8IDCode)
        Me.grpRadioKeys.Controls.Add(Me.lblRadioKey2IDCode)
        Me.grpRadioKeys.Controls.Add(Me.lblRadioKey6Option)
        Me.grpRadioKeys.Controls.Add(Me.lblRadioKey5Option)
        Me.grpRadioKeys.Controls.Add(Me.lblRadioKey4Option)
        Me.grpRadioKeys.Controls.Add(Me.lblRadioKey8Option)
        Me.grpRadioKeys.Controls.Add(Me.lblRadioKey7Option)
        Me.grpRadioKeys.Controls.Add(Me.lblRadioKey3Option)
        Me.grpRadioKeys.Controls.Add(Me.lblRadioKey2Option)
        Me.grpRadioKeys.Controls.Add(Me.lblRadioKey1Option)
        Me.grpRadioKeys.Controls.Add(Me.lblRadioKey8IDCode)
        Me.grpRadioKeys.Controls.Add(Me.lblRadioKey7IDCode)
        Me.grpRadioKeys.Controls.Add(Me.txtRadioKey6IDCode)
        Me.grpRadioKeys.Location = New System.Drawing.Point(16, 16)
        Me.grpRadioKeys.Name = "grpRadioKeys"
        Me.grpRadioKeys.Size = New System.Drawing.Size(750, 212)
        Me.grpRadioKeys.TabIndex = 0
        Me.grpRadioKeys.TabStop = False
        Me.grpRadioKeys.Text = "Radio Keys"
        '
        'picRadioKeys
        '
        Me.picRadioKeys.Image = My.Resources.Resources.PendantTwoWay125x160
        Me.picRadioKeys.Location = New System.Drawing.Point(564, 26)
        Me.picRadioKeys.Name = "picRadioKeys"
        Me.picRadioKeys.Size = New System.Drawing.Size(125, 160)
        Me.picRadioKeys.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRadioKeys.TabIndex = 282
        Me.picRadioKeys.TabStop = False
        '
        'txtRadioKey3IDCode
        '
        Me.txtRadioKey3IDCode.Location = New System.Drawing.Point(112, 64)
        Me.txtRadioKey3IDCode.MaxLength = 8
        Me.txtRadioKey3IDCode.Name = "txtRadioKey3IDCode"
        Me.txtRadioKey3IDCode.Size = New System.Drawing.Size(60, 20)
        Me.txtRadioKey3IDCode.TabIndex = 9
        Me.txtRadioKey3IDCode.Tag = "3"
        '
        'txtRadioKey7IDCode
        '
        Me.txtRadioKey7IDCode.Location = New System.Drawing.Point(112, 160)
        Me.txtRadioKey7IDCode.MaxLength = 8
        Me.txtRadioKey7IDCode.Name = "txtRadioKey7IDCode"
        Me.txtRadioKey7IDCode.Size = New System.Drawing.Size(60, 20)
        Me.txtRadioKey7IDCode.TabIndex = 25
        Me.txtRadioKey7IDCode.Tag = "7"
        '
        'txtRadioKey2IDCode
        '
        Me.txtRadioKey2IDCode.Location = New System.Drawing.Point(112, 41)
        Me.txtRadioKey2IDCode.MaxLength = 8
        Me.txtRadioKey2IDCode.Name = "txtRadioKey2IDCode"
        Me.txtRadioKey2IDCode.Size = New System.Drawing.Size(60, 20)
        Me.txtRadioKey2IDCode.TabIndex = 5
        Me.txtRadioKey2IDCode.Tag = "2"
        '
        'txtRadioKey1IDCode
        '
        Me.txtRadioKey1IDCode.Location = New System.Drawing.Point(112, 16)
        Me.txtRadioKey1IDCode.MaxLength = 8
        Me.txtRadioKey1IDCode.Name = "txtRadioKey1IDCode"
        Me.txtRadioKey1IDCode.Size = New System.Drawing.Size(60, 20)
        Me.txtRadioKey1IDCode.TabIndex = 1
        Me.txtRadioKey1IDCode.Tag = "1"
        '
        'lblRadioKey1IDCode
        '
        Me.lblRadioKey1IDCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblRadioKey1IDCode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblRadioKey1IDCode.Location = New System.Drawing.Point(16, 16)
        Me.lblRadioKey1IDCode.Name = "lblRadioKey1IDCode"
        Me.lblRadioKey1IDCode.Size = New System.Drawing.Size(88, 20)
        Me.lblRadioKey1IDCode.TabIndex = 0
        Me.lblRadioKey1IDCode.Text = "Key 1 Code"
        Me.lblRadioKey1IDCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRadioKey8IDCode
        '
        Me.txtRadioKey8IDCode.Location = New System.Drawing.Point(112, 184)
        Me.txtRadioKey8IDCode.MaxLength = 8
        Me.txtRadioKey8IDCode.Name = "txtRadioKey8IDCode"
        Me.txtRadioKey8IDCode.Size = New System.Drawing.Size(60, 20)
        Me.txtRadioKey8IDCode.TabIndex = 29
        Me.txtRadioKey8IDCode.Tag = "8"
        '
        'lblRadioKey2IDCode
        '
        Me.lblRadioKey2IDCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblRadioKey2IDCode.Location = New System.Drawing.Point(16, 40)
        Me.lblRadioKey2IDCode.Name = "lblRadioKey2IDCode"
        Me.lblRadioKey2IDCode.Size = New System.Drawing.Size(88, 20)
        Me.lblRadioKey2IDCode.TabIndex = 4
        Me.lblRadioKey2IDCode.Text = "Key 2 Code"
        Me.lblRadioKey2IDCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRadioKey6Option
        '
        Me.lblRadioKey6Option.BackColor = System.Drawing.SystemColors.Control
        Me.lblRadioKey6Option.Location = New System.Drawing.Point(200, 136)
        Me.lblRadioKey6Option.Name = "lblRadioKey6Option"
        Me.lblRadioKey6Option.Size = New System.Drawing.Size(96, 20)
        Me.lblRadioKey6Option.TabIndex = 22
        Me.lblRadioKey6Option.Text = "Key 6 Option"
        Me.lblRadioKey6Option.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRadioKey5Option
        '
        Me.lblRadioKey5Option.BackColor = System.Drawing.SystemColors.Control
        Me.lblRadioKey5Option.Location = New System.Drawing.Point(200, 112)
        Me.lblRadioKey5Option.Name = "lblRadioKey5Option"
        Me.lblRadioKey5Option.Size = New System.Drawing.Size(96, 20)
        Me.lblRadioKey5Option.TabIndex = 18
        Me.lblRadioKey5Option.Text = "Key 5 Option"
        Me.lblRadioKey5Option.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRadioKey4Option
        '
        Me.lblRadioKey4Option.BackColor = System.Drawing.SystemColors.Control
        Me.lblRadioKey4Option.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblRadioKey4Option.Location = New System.Drawing.Point(200, 88)
        Me.lblRadioKey4Option.Name = "lblRadioKey4Option"
        Me.lblRadioKey4Option.Size = New System.Drawing.Size(96, 20)
        Me.lblRadioKey4Option.TabIndex = 14
        Me.lblRadioKey4Option.Text = "Key 4 Option"
        Me.lblRadioKey4Option.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRadioKey8Option
        '
        Me.lblRadioKey8Option.BackColor = System.Drawing.SystemColors.Control
        Me.lblRadioKey8Option.Location = New System.Drawing.Point(200, 184)
        Me.lblRadioKey8Option.Name = "lblRadioKey8Option"
        Me.lblRadioKey8Option.Size = New System.Drawing.Size(96, 20)
        Me.lblRadioKey8Option.TabIndex = 30
        Me.lblRadioKey8Option.Text = "Key 8 Option"
        Me.lblRadioKey8Option.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRadioKey7Option
        '
        Me.lblRadioKey7Option.BackColor = System.Drawing.SystemColors.Control
        Me.lblRadioKey7Option.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblRadioKey7Option.Location = New System.Drawing.Point(200, 160)
        Me.lblRadioKey7Option.Name = "lblRadioKey7Option"
        Me.lblRadioKey7Option.Size = New System.Drawing.Size(96, 20)
        Me.lblRadioKey7Option.TabIndex = 26
        Me.lblRadioKey7Option.Text = "Key 7 Option"
        Me.lblRadioKey7Option.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRadioKey3Option
        '
        Me.lblRadioKey3Option.BackColor = System.Drawing.SystemColors.Control
        Me.lblRadioKey3Option.Location = New System.Drawing.Point(200, 64)
        Me.lblRadioKey3Option.Name = "lblRadioKey3Option"
        Me.lblRadioKey3Option.Size = New System.Drawing.Size(96, 20)
        Me.lblRadioKey3Option.TabIndex = 10
        Me.lblRadioKey3Option.Text = "Key 3 Option"
        Me.lblRadioKey3Option.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRadioKey2Option
        '
        Me.lblRadioKey2Option.BackColor = System.Drawing.SystemColors.Control
        Me.lblRadioKey2Option.Location = New System.Drawing.Point(200, 40)
        Me.lblRadioKey2Option.Name = "lblRadioKey2Option"
        Me.lblRadioKey2Option.Size = New System.Drawing.Size(96, 20)
        Me.lblRadioKey2Option.TabIndex = 6
        Me.lblRadioKey2Option.Text = "Key 2 Option"
        Me.lblRadioKey2Option.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRadioKey1Option
        '
        Me.lblRadioKey1Option.BackColor = System.Drawing.SystemColors.Control
        Me.lblRadioKey1Option.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblRadioKey1Option.Location = New System.Drawing.Point(200, 16)
        Me.lblRadioKey1Option.Name = "lblRadioKey1Option"
        Me.lblRadioKey1Option.Size = New System.Drawing.Size(96, 20)
        Me.lblRadioKey1Option.TabIndex = 2
        Me.lblRadioKey1Option.Text = "Key 1 Option"
        Me.lblRadioKey1Option.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRadioKey8IDCode
        '
        Me.lblRadioKey8IDCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblRadioKey8IDCode.Location = New System.Drawing.Point(16, 184)
        Me.lblRadioKey8IDCode.Name = "lblRadioKey8IDCode"
        Me.lblRadioKey8IDCode.Size = New System.Drawing.Size(88, 20)
        Me.lblRadioKey8IDCode.TabIndex = 28
        Me.lblRadioKey8IDCode.Text = "Key 8 Code"
        Me.lblRadioKey8IDCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRadioKey7IDCode
        '
        Me.lblRadioKey7IDCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblRadioKey7IDCode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblRadioKey7IDCode.Location = New System.Drawing.Point(16, 160)
        Me.lblRadioKey7IDCode.Name = "lblRadioKey7IDCode"
        Me.lblRadioKey7IDCode.Size = New System.Drawing.Size(88, 20)
        Me.lblRadioKey7IDCode.TabIndex = 24
        Me.lblRadioKey7IDCode.Text = "Key 7 Code"
        Me.lblRadioKey7IDCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRadioKey6IDCode
        '
        Me.txtRadioKey6IDCode.Location = New System.Drawing.Point(112, 136)
        Me.txtRadioKey6IDCode.MaxLength = 8
        Me.txtRadioKey6IDCode.Name = "txtRadioKey6IDCode"
        Me.txtRadioKey6IDCode.Size = New System.Drawing.Size(60, 20)
        Me.txtRadioKey6IDCode.TabIndex = 21
        Me.txtRadioKey6IDCode.Tag = "6"
        '
        'pageMediMinderRadioDevices
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.grpRadioDetectors)
        Me.Controls.Add(Me.grpRadioKeys)
        Me.Name = "pageMediMinderRadioDevices"
        Me.Size = New System.Drawing.Size(800, 600)
        Me.grpRadioDetectors.ResumeLayout(False)
        Me.grpRadioDetectors.PerformLayout()
        CType(Me.picRadioPIR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpRadioKeys.ResumeLayout(False)
        Me.grpRadioKeys.PerformLayout()
        CType(Me.picRadioKeys, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtRadioKey5IDCode As System.Windows.Forms.TextBox
    Friend WithEvents cboRadioKey1Option As System.Windows.Forms.ComboBox
    Friend WithEvents cboRadioKey2Option As System.Windows.Forms.ComboBox
    Friend WithEvents txtRadioKey4IDCode As System.Windows.Forms.TextBox
    Friend WithEvents lblRadioKey6IDCode As System.Windows.Forms.Label
    Friend WithEvents lblRadioKey5IDCode As System.Windows.Forms.Label
    Friend WithEvents lblRadioKey4IDCode As System.Windows.Forms.Label
    Friend WithEvents cboRadioKey7Option As System.Windows.Forms.ComboBox
    Friend WithEvents cboRadioKey6Option As System.Windows.Forms.ComboBox
    Friend WithEvents cboRadioKey5Option As System.Windows.Forms.ComboBox
    Friend WithEvents cboRadioKey4Option As System.Windows.Forms.ComboBox
    Friend WithEvents picRadioPIR As System.Windows.Forms.PictureBox
    Friend WithEvents lblRadioDetector2Option As System.Windows.Forms.Label
    Friend WithEvents cboRadioDetector4Option As System.Windows.Forms.ComboBox
    Friend WithEvents lblRadioDetector1Option As System.Windows.Forms.Label
    Friend WithEvents grpRadioDetectors As System.Windows.Forms.GroupBox
    Friend WithEvents lblRadioDetector6IDCode As System.Windows.Forms.Label
    Friend WithEvents cboRadioDetector5Option As System.Windows.Forms.ComboBox
    Friend WithEvents cboRadioDetector6Option As System.Windows.Forms.ComboBox
    Friend WithEvents cboRadioDetector7Option As System.Windows.Forms.ComboBox
    Friend WithEvents cboRadioDetector8Option As System.Windows.Forms.ComboBox
    Friend WithEvents txtRadioDetector6IDCode As System.Windows.Forms.TextBox
    Friend WithEvents txtRadioDetector5IDCode As System.Windows.Forms.TextBox
    Friend WithEvents lblRadioDetector5IDCode As System.Windows.Forms.Label
    Friend WithEvents txtRadioDetector4IDCode As System.Windows.Forms.TextBox
    Friend WithEvents cboRadioDetector1Option As System.Windows.Forms.ComboBox
    Friend WithEvents cboRadioDetector2Option As System.Windows.Forms.ComboBox
    Friend WithEvents cboRadioDetector3Option As System.Windows.Forms.ComboBox
    Friend WithEvents lblRadioDetector4IDCode As System.Windows.Forms.Label
    Friend WithEvents txtRadioDetector8IDCode As System.Windows.Forms.TextBox
    Friend WithEvents txtRadioDetector7IDCode As System.Windows.Forms.TextBox
    Friend WithEvents lblRadioDetector8IDCode As System.Windows.Forms.Label
    Friend WithEvents lblRadioDetector7IDCode As System.Windows.Forms.Label
    Friend WithEvents txtRadioDetector3IDCode As System.Windows.Forms.TextBox
    Friend WithEvents txtRadioDetector2IDCode As System.Windows.Forms.TextBox
    Friend WithEvents txtRadioDetector1IDCode As System.Windows.Forms.TextBox
    Friend WithEvents lblRadioDetector3IDCode As System.Windows.Forms.Label
    Friend WithEvents lblRadioDetector2IDCode As System.Windows.Forms.Label
    Friend WithEvents lblRadioDetector1IDCode As System.Windows.Forms.Label
    Friend WithEvents lblRadioDetector6Option As System.Windows.Forms.Label
    Friend WithEvents lblRadioDetector5Option As System.Windows.Forms.Label
    Friend WithEvents lblRadioDetector4Option As System.Windows.Forms.Label
    Friend WithEvents lblRadioDetector8Option As System.Windows.Forms.Label
    Friend WithEvents lblRadioDetector7Option As System.Windows.Forms.Label
    Friend WithEvents lblRadioDetector3Option As System.Windows.Forms.Label
    Friend WithEvents cboRadioKey3Option As System.Windows.Forms.ComboBox
    Friend WithEvents cboRadioKey8Option As System.Windows.Forms.ComboBox
    Friend WithEvents picRadioKeys As System.Windows.Forms.PictureBox
    Friend WithEvents lblRadioKey3IDCode As System.Windows.Forms.Label
    Friend WithEvents grpRadioKeys As System.Windows.Forms.GroupBox
    Friend WithEvents txtRadioKey3IDCode As System.Windows.Forms.TextBox
    Friend WithEvents txtRadioKey7IDCode As System.Windows.Forms.TextBox
    Friend WithEvents txtRadioKey2IDCode As System.Windows.Forms.TextBox
    Friend WithEvents txtRadioKey1IDCode As System.Windows.Forms.TextBox
    Friend WithEvents lblRadioKey1IDCode As System.Windows.Forms.Label
    Friend WithEvents txtRadioKey8IDCode As System.Windows.Forms.TextBox
    Friend WithEvents lblRadioKey2IDCode As System.Windows.Forms.Label
    Friend WithEvents lblRadioKey6Option As System.Windows.Forms.Label
    Friend WithEvents lblRadioKey5Option As System.Windows.Forms.Label
    Friend WithEvents lblRadioKey4Option As System.Windows.Forms.Label
    Friend WithEvents lblRadioKey8Option As System.Windows.Forms.Label
    Friend WithEvents lblRadioKey7Option As System.Windows.Forms.Label
    Friend WithEvents lblRadioKey3Option As System.Windows.Forms.Label
    Friend WithEvents lblRadioKey2Option As System.Windows.Forms.Label
    Friend WithEvents lblRadioKey1Option As System.Windows.Forms.Label
    Friend WithEvents lblRadioKey8IDCode As System.Windows.Forms.Label
    Friend WithEvents lblRadioKey7IDCode As System.Windows.Forms.Label
    Friend WithEvents txtRadioKey6IDCode As System.Windows.Forms.TextBox
End Class
