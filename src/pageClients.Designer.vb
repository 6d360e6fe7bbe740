<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PageClients
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cboClient = New System.Windows.Forms.ComboBox()
        Me.lblNavLocation = New System.Windows.Forms.Label()
        Me.cboProductType = New System.Windows.Forms.ComboBox()
        Me.txtAlarmPhone = New System.Windows.Forms.TextBox()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.txtCompanyName = New System.Windows.Forms.TextBox()
        Me.txtContactName = New System.Windows.Forms.TextBox()
        Me.txtContactPhone = New System.Windows.Forms.TextBox()
        Me.txtCountry = New System.Windows.Forms.TextBox()
        Me.txtCustomerID = New System.Windows.Forms.TextBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.txtFax = New System.Windows.Forms.TextBox()
        Me.txtNotes = New System.Windows.Forms.TextBox()
        Me.txtProductVersion = New System.Windows.Forms.TextBox()
        Me.txtState = New System.Windows.Forms.TextBox()
        Me.txtPostCode = New System.Windows.Forms.TextBox()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.lblAlarmPhone = New System.Windows.Forms.Label()
        Me.lblCity = New System.Windows.Forms.Label()
        Me.lblClient = New System.Windows.Forms.Label()
        Me.lblCompanyName = New System.Windows.Forms.Label()
        Me.lblContactName = New System.Windows.Forms.Label()
        Me.lblContactPhone = New System.Windows.Forms.Label()
        Me.lblCountry = New System.Windows.Forms.Label()
        Me.lblCustomerID = New System.Windows.Forms.Label()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.lblFax = New System.Windows.Forms.Label()
        Me.lbProductType = New System.Windows.Forms.Label()
        Me.lblNotes = New System.Windows.Forms.Label()
        Me.lblPanelVersion = New System.Windows.Forms.Label()
        Me.lblState = New System.Windows.Forms.Label()
        Me.lbPostcode = New System.Windows.Forms.Label()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.txtProductType = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnNavFirst = New System.Windows.Forms.Button()
        Me.btnNavPrev = New System.Windows.Forms.Button()
        Me.btnNavNext = New System.Windows.Forms.Button()
        Me.btnLast = New System.Windows.Forms.Button()
        Me.btnProductDetails = New System.Windows.Forms.Button()
        Me.cmdDeleteClient = New System.Windows.Forms.Button()
        Me.cmdAddClient = New System.Windows.Forms.Button()
        Me.txtAlarmPhone2 = New System.Windows.Forms.TextBox()
        Me.lblAlarmPhone2 = New System.Windows.Forms.Label()
        Me.picCompanyLogo = New System.Windows.Forms.PictureBox()
        Me.picProduct = New System.Windows.Forms.PictureBox()
        CType(Me.picCompanyLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picProduct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboClient
        '
        Me.cboClient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboClient.Location = New System.Drawing.Point(132, 120)
        Me.cboClient.MaxLength = 100
        Me.cboClient.Name = "cboClient"
        Me.cboClient.Size = New System.Drawing.Size(450, 21)
        Me.cboClient.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.cboClient, "Right click on clients name to edit it.")
        '
        'lblNavLocation
        '
        Me.lblNavLocation.BackColor = System.Drawing.Color.White
        Me.lblNavLocation.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblNavLocation.Location = New System.Drawing.Point(212, 520)
        Me.lblNavLocation.Name = "lblNavLocation"
        Me.lblNavLocation.Size = New System.Drawing.Size(232, 23)
        Me.lblNavLocation.TabIndex = 34
        Me.lblNavLocation.Text = "No Records"
        Me.lblNavLocation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboProductType
        '
        Me.cboProductType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProductType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cboProductType.Location = New System.Drawing.Point(132, 160)
        Me.cboProductType.MaxDropDownItems = 12
        Me.cboProductType.Name = "cboProductType"
        Me.cboProductType.Size = New System.Drawing.Size(340, 21)
        Me.cboProductType.TabIndex = 136
        Me.cboProductType.Visible = False
        '
        'txtAlarmPhone
        '
        Me.txtAlarmPhone.AcceptsReturn = True
        Me.txtAlarmPhone.BackColor = System.Drawing.SystemColors.Window
        Me.txtAlarmPhone.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAlarmPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtAlarmPhone.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAlarmPhone.Location = New System.Drawing.Point(132, 196)
        Me.txtAlarmPhone.MaxLength = 50
        Me.txtAlarmPhone.Name = "txtAlarmPhone"
        Me.txtAlarmPhone.Size = New System.Drawing.Size(200, 20)
        Me.txtAlarmPhone.TabIndex = 9
        '
        'txtCity
        '
        Me.txtCity.AcceptsReturn = True
        Me.txtCity.BackColor = System.Drawing.SystemColors.Window
        Me.txtCity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtCity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCity.Location = New System.Drawing.Point(132, 302)
        Me.txtCity.MaxLength = 50
        Me.txtCity.Name = "txtCity"
        Me.txtCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCity.Size = New System.Drawing.Size(284, 20)
        Me.txtCity.TabIndex = 17
        '
        'txtCompanyName
        '
        Me.txtCompanyName.AcceptsReturn = True
        Me.txtCompanyName.BackColor = System.Drawing.SystemColors.Window
        Me.txtCompanyName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCompanyName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtCompanyName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCompanyName.Location = New System.Drawing.Point(132, 254)
        Me.txtCompanyName.MaxLength = 100
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCompanyName.Size = New System.Drawing.Size(450, 20)
        Me.txtCompanyName.TabIndex = 11
        '
        'txtContactName
        '
        Me.txtContactName.AcceptsReturn = True
        Me.txtContactName.BackColor = System.Drawing.SystemColors.Window
        Me.txtContactName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContactName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtContactName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContactName.Location = New System.Drawing.Point(132, 362)
        Me.txtContactName.MaxLength = 100
        Me.txtContactName.Name = "txtContactName"
        Me.txtContactName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtContactName.Size = New System.Drawing.Size(450, 20)
        Me.txtContactName.TabIndex = 23
        '
        'txtContactPhone
        '
        Me.txtContactPhone.AcceptsReturn = True
        Me.txtContactPhone.BackColor = System.Drawing.SystemColors.Window
        Me.txtContactPhone.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtContactPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtContactPhone.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContactPhone.Location = New System.Drawing.Point(132, 386)
        Me.txtContactPhone.MaxLength = 50
        Me.txtContactPhone.Name = "txtContactPhone"
        Me.txtContactPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtContactPhone.Size = New System.Drawing.Size(200, 20)
        Me.txtContactPhone.TabIndex = 25
        '
        'txtCountry
        '
        Me.txtCountry.AcceptsReturn = True
        Me.txtCountry.BackColor = System.Drawing.SystemColors.Window
        Me.txtCountry.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCountry.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtCountry.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCountry.Location = New System.Drawing.Point(132, 326)
        Me.txtCountry.MaxLength = 50
        Me.txtCountry.Name = "txtCountry"
        Me.txtCountry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCountry.Size = New System.Drawing.Size(284, 20)
        Me.txtCountry.TabIndex = 21
        '
        'txtCustomerID
        '
        Me.txtCustomerID.AcceptsReturn = True
        Me.txtCustomerID.BackColor = System.Drawing.SystemColors.Window
        Me.txtCustomerID.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCustomerID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtCustomerID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCustomerID.Location = New System.Drawing.Point(132, 96)
        Me.txtCustomerID.MaxLength = 0
        Me.txtCustomerID.Name = "txtCustomerID"
        Me.txtCustomerID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCustomerID.Size = New System.Drawing.Size(225, 20)
        Me.txtCustomerID.TabIndex = 1
        Me.txtCustomerID.Visible = False
        '
        'txtEmail
        '
        Me.txtEmail.AcceptsReturn = True
        Me.txtEmail.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmail.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtEmail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmail.Location = New System.Drawing.Point(132, 410)
        Me.txtEmail.MaxLength = 100
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmail.Size = New System.Drawing.Size(450, 20)
        Me.txtEmail.TabIndex = 29
        '
        'txtFax
        '
        Me.txtFax.AcceptsReturn = True
        Me.txtFax.BackColor = System.Drawing.SystemColors.Window
        Me.txtFax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtFax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFax.Location = New System.Drawing.Point(382, 386)
        Me.txtFax.MaxLength = 50
        Me.txtFax.Name = "txtFax"
        Me.txtFax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFax.Size = New System.Drawing.Size(200, 20)
        Me.txtFax.TabIndex = 27
        '
        'txtNotes
        '
        Me.txtNotes.AcceptsReturn = True
        Me.txtNotes.BackColor = System.Drawing.SystemColors.Window
        Me.txtNotes.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtNotes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNotes.Location = New System.Drawing.Point(132, 444)
        Me.txtNotes.MaxLength = 250
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNotes.Size = New System.Drawing.Size(450, 20)
        Me.txtNotes.TabIndex = 31
        '
        'txtProductVersion
        '
        Me.txtProductVersion.AcceptsReturn = True
        Me.txtProductVersion.BackColor = System.Drawing.SystemColors.Window
        Me.txtProductVersion.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtProductVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtProductVersion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtProductVersion.Location = New System.Drawing.Point(532, 160)
        Me.txtProductVersion.MaxLength = 4
        Me.txtProductVersion.Name = "txtProductVersion"
        Me.txtProductVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtProductVersion.Size = New System.Drawing.Size(50, 20)
        Me.txtProductVersion.TabIndex = 7
        Me.txtProductVersion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtState
        '
        Me.txtState.AcceptsReturn = True
        Me.txtState.BackColor = System.Drawing.SystemColors.Window
        Me.txtState.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtState.Location = New System.Drawing.Point(501, 304)
        Me.txtState.MaxLength = 50
        Me.txtState.Name = "txtState"
        Me.txtState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtState.Size = New System.Drawing.Size(81, 20)
        Me.txtState.TabIndex = 19
        '
        'txtPostCode
        '
        Me.txtPostCode.AcceptsReturn = True
        Me.txtPostCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtPostCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPostCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtPostCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPostCode.Location = New System.Drawing.Point(501, 280)
        Me.txtPostCode.MaxLength = 10
        Me.txtPostCode.Name = "txtPostCode"
        Me.txtPostCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPostCode.Size = New System.Drawing.Size(81, 20)
        Me.txtPostCode.TabIndex = 15
        '
        'txtAddress
        '
        Me.txtAddress.AcceptsReturn = True
        Me.txtAddress.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddress.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtAddress.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAddress.Location = New System.Drawing.Point(132, 278)
        Me.txtAddress.MaxLength = 100
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAddress.Size = New System.Drawing.Size(284, 20)
        Me.txtAddress.TabIndex = 13
        '
        'lblAlarmPhone
        '
        Me.lblAlarmPhone.AutoSize = True
        Me.lblAlarmPhone.BackColor = System.Drawing.SystemColors.Control
        Me.lblAlarmPhone.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAlarmPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblAlarmPhone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAlarmPhone.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblAlarmPhone.Location = New System.Drawing.Point(55, 199)
        Me.lblAlarmPhone.Name = "lblAlarmPhone"
        Me.lblAlarmPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAlarmPhone.Size = New System.Drawing.Size(70, 13)
        Me.lblAlarmPhone.TabIndex = 8
        Me.lblAlarmPhone.Text = "Alarm Phone:"
        Me.lblAlarmPhone.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCity
        '
        Me.lblCity.AutoSize = True
        Me.lblCity.BackColor = System.Drawing.SystemColors.Control
        Me.lblCity.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblCity.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCity.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCity.Location = New System.Drawing.Point(98, 305)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCity.Size = New System.Drawing.Size(27, 13)
        Me.lblCity.TabIndex = 16
        Me.lblCity.Text = "City:"
        Me.lblCity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblClient
        '
        Me.lblClient.AutoSize = True
        Me.lblClient.BackColor = System.Drawing.SystemColors.Control
        Me.lblClient.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblClient.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblClient.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblClient.Location = New System.Drawing.Point(89, 123)
        Me.lblClient.Name = "lblClient"
        Me.lblClient.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblClient.Size = New System.Drawing.Size(36, 13)
        Me.lblClient.TabIndex = 2
        Me.lblClient.Text = "Client:"
        Me.lblClient.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCompanyName
        '
        Me.lblCompanyName.AutoSize = True
        Me.lblCompanyName.BackColor = System.Drawing.SystemColors.Control
        Me.lblCompanyName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCompanyName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblCompanyName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCompanyName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCompanyName.Location = New System.Drawing.Point(40, 257)
        Me.lblCompanyName.Name = "lblCompanyName"
        Me.lblCompanyName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCompanyName.Size = New System.Drawing.Size(85, 13)
        Me.lblCompanyName.TabIndex = 10
        Me.lblCompanyName.Text = "Company Name:"
        Me.lblCompanyName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblContactName
        '
        Me.lblContactName.AutoSize = True
        Me.lblContactName.BackColor = System.Drawing.SystemColors.Control
        Me.lblContactName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblContactName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblContactName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContactName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblContactName.Location = New System.Drawing.Point(47, 365)
        Me.lblContactName.Name = "lblContactName"
        Me.lblContactName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblContactName.Size = New System.Drawing.Size(78, 13)
        Me.lblContactName.TabIndex = 22
        Me.lblContactName.Text = "Contact Name:"
        Me.lblContactName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblContactPhone
        '
        Me.lblContactPhone.AutoSize = True
        Me.lblContactPhone.BackColor = System.Drawing.SystemColors.Control
        Me.lblContactPhone.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblContactPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblContactPhone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContactPhone.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblContactPhone.Location = New System.Drawing.Point(44, 390)
        Me.lblContactPhone.Name = "lblContactPhone"
        Me.lblContactPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblContactPhone.Size = New System.Drawing.Size(81, 13)
        Me.lblContactPhone.TabIndex = 24
        Me.lblContactPhone.Text = "Contact Phone:"
        Me.lblContactPhone.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCountry
        '
        Me.lblCountry.AutoSize = True
        Me.lblCountry.BackColor = System.Drawing.SystemColors.Control
        Me.lblCountry.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCountry.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblCountry.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCountry.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCountry.Location = New System.Drawing.Point(79, 329)
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCountry.Size = New System.Drawing.Size(46, 13)
        Me.lblCountry.TabIndex = 20
        Me.lblCountry.Text = "Country:"
        Me.lblCountry.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCustomerID
        '
        Me.lblCustomerID.AutoSize = True
        Me.lblCustomerID.BackColor = System.Drawing.SystemColors.Control
        Me.lblCustomerID.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCustomerID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblCustomerID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCustomerID.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCustomerID.Location = New System.Drawing.Point(60, 99)
        Me.lblCustomerID.Name = "lblCustomerID"
        Me.lblCustomerID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCustomerID.Size = New System.Drawing.Size(65, 13)
        Me.lblCustomerID.TabIndex = 0
        Me.lblCustomerID.Text = "CustomerID:"
        Me.lblCustomerID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCustomerID.Visible = False
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.BackColor = System.Drawing.SystemColors.Control
        Me.lblEmail.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblEmail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEmail.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblEmail.Location = New System.Drawing.Point(90, 413)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEmail.Size = New System.Drawing.Size(35, 13)
        Me.lblEmail.TabIndex = 28
        Me.lblEmail.Text = "Email:"
        Me.lblEmail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFax
        '
        Me.lblFax.BackColor = System.Drawing.SystemColors.Control
        Me.lblFax.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblFax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFax.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblFax.Location = New System.Drawing.Point(346, 386)
        Me.lblFax.Name = "lblFax"
        Me.lblFax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFax.Size = New System.Drawing.Size(33, 20)
        Me.lblFax.TabIndex = 26
        Me.lblFax.Text = "Fax:"
        Me.lblFax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbProductType
        '
        Me.lbProductType.AutoSize = True
        Me.lbProductType.BackColor = System.Drawing.SystemColors.Control
        Me.lbProductType.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbProductType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lbProductType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbProductType.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbProductType.Location = New System.Drawing.Point(51, 163)
        Me.lbProductType.Name = "lbProductType"
        Me.lbProductType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbProductType.Size = New System.Drawing.Size(74, 13)
        Me.lbProductType.TabIndex = 4
        Me.lbProductType.Text = "Product Type:"
        Me.lbProductType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNotes
        '
        Me.lblNotes.AutoSize = True
        Me.lblNotes.BackColor = System.Drawing.SystemColors.Control
        Me.lblNotes.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblNotes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNotes.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblNotes.Location = New System.Drawing.Point(87, 447)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNotes.Size = New System.Drawing.Size(38, 13)
        Me.lblNotes.TabIndex = 30
        Me.lblNotes.Text = "Notes:"
        Me.lblNotes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPanelVersion
        '
        Me.lblPanelVersion.BackColor = System.Drawing.SystemColors.Control
        Me.lblPanelVersion.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPanelVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblPanelVersion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPanelVersion.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPanelVersion.Location = New System.Drawing.Point(482, 159)
        Me.lblPanelVersion.Name = "lblPanelVersion"
        Me.lblPanelVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPanelVersion.Size = New System.Drawing.Size(48, 20)
        Me.lblPanelVersion.TabIndex = 6
        Me.lblPanelVersion.Text = "Version:"
        Me.lblPanelVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblState
        '
        Me.lblState.AutoSize = True
        Me.lblState.BackColor = System.Drawing.SystemColors.Control
        Me.lblState.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblState.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblState.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblState.Location = New System.Drawing.Point(462, 307)
        Me.lblState.Name = "lblState"
        Me.lblState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblState.Size = New System.Drawing.Size(35, 13)
        Me.lblState.TabIndex = 18
        Me.lblState.Text = "State:"
        Me.lblState.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbPostcode
        '
        Me.lbPostcode.AutoSize = True
        Me.lbPostcode.BackColor = System.Drawing.SystemColors.Control
        Me.lbPostcode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbPostcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lbPostcode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbPostcode.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbPostcode.Location = New System.Drawing.Point(442, 283)
        Me.lbPostcode.Name = "lbPostcode"
        Me.lbPostcode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbPostcode.Size = New System.Drawing.Size(55, 13)
        Me.lbPostcode.TabIndex = 14
        Me.lbPostcode.Text = "Postcode:"
        Me.lbPostcode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = True
        Me.lblAddress.BackColor = System.Drawing.SystemColors.Control
        Me.lblAddress.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblAddress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAddress.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblAddress.Location = New System.Drawing.Point(77, 283)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAddress.Size = New System.Drawing.Size(48, 13)
        Me.lblAddress.TabIndex = 12
        Me.lblAddress.Text = "Address:"
        Me.lblAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtProductType
        '
        Me.txtProductType.BackColor = System.Drawing.SystemColors.Window
        Me.txtProductType.Location = New System.Drawing.Point(132, 159)
        Me.txtProductType.Name = "txtProductType"
        Me.txtProductType.ReadOnly = True
        Me.txtProductType.Size = New System.Drawing.Size(340, 20)
        Me.txtProductType.TabIndex = 5
        '
        'btnNavFirst
        '
        Me.btnNavFirst.BackColor = System.Drawing.SystemColors.Control
        Me.btnNavFirst.Image = My.Resources.Resources.MoveFirstItem16
        Me.btnNavFirst.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnNavFirst.Location = New System.Drawing.Point(132, 520)
        Me.btnNavFirst.Name = "btnNavFirst"
        Me.btnNavFirst.Size = New System.Drawing.Size(40, 23)
        Me.btnNavFirst.TabIndex = 32
        Me.ToolTip1.SetToolTip(Me.btnNavFirst, "Move to first client")
        Me.btnNavFirst.UseVisualStyleBackColor = True
        '
        'btnNavPrev
        '
        Me.btnNavPrev.BackColor = System.Drawing.SystemColors.Control
        Me.btnNavPrev.Image = My.Resources.Resources.MovePreviousItem16
        Me.btnNavPrev.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnNavPrev.Location = New System.Drawing.Point(172, 520)
        Me.btnNavPrev.Name = "btnNavPrev"
        Me.btnNavPrev.Size = New System.Drawing.Size(40, 23)
        Me.btnNavPrev.TabIndex = 33
        Me.ToolTip1.SetToolTip(Me.btnNavPrev, "Move to previous client")
        Me.btnNavPrev.UseVisualStyleBackColor = True
        '
        'btnNavNext
        '
        Me.btnNavNext.BackColor = System.Drawing.SystemColors.Control
        Me.btnNavNext.Image = My.Resources.Resources.MoveNextItem16
        Me.btnNavNext.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnNavNext.Location = New System.Drawing.Point(444, 520)
        Me.btnNavNext.Name = "btnNavNext"
        Me.btnNavNext.Size = New System.Drawing.Size(40, 23)
        Me.btnNavNext.TabIndex = 35
        Me.ToolTip1.SetToolTip(Me.btnNavNext, "Move to next client")
        Me.btnNavNext.UseVisualStyleBackColor = True
        '
        'btnLast
        '
        Me.btnLast.BackColor = System.Drawing.SystemColors.Control
        Me.btnLast.Image = My.Resources.Resources.MoveLastItem16
        Me.btnLast.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnLast.Location = New System.Drawing.Point(484, 520)
        Me.btnLast.Name = "btnLast"
        Me.btnLast.Size = New System.Drawing.Size(40, 23)
        Me.btnLast.TabIndex = 36
        Me.ToolTip1.SetToolTip(Me.btnLast, "Move to last client")
        Me.btnLast.UseVisualStyleBackColor = False
        '
        'btnProductDetails
        '
        Me.btnProductDetails.BackColor = System.Drawing.SystemColors.Control
        Me.btnProductDetails.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnProductDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnProductDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnProductDetails.Image = My.Resources.Resources.Options16
        Me.btnProductDetails.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnProductDetails.Location = New System.Drawing.Point(620, 184)
        Me.btnProductDetails.Name = "btnProductDetails"
        Me.btnProductDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnProductDetails.Size = New System.Drawing.Size(120, 60)
        Me.btnProductDetails.TabIndex = 39
        Me.btnProductDetails.Text = "Product Details"
        Me.btnProductDetails.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.btnProductDetails, "Show product details")
        Me.btnProductDetails.UseVisualStyleBackColor = True
        '
        'cmdDeleteClient
        '
        Me.cmdDeleteClient.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDeleteClient.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDeleteClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cmdDeleteClient.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDeleteClient.Image = My.Resources.Resources.DeleteItem16
        Me.cmdDeleteClient.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdDeleteClient.Location = New System.Drawing.Point(620, 120)
        Me.cmdDeleteClient.Name = "cmdDeleteClient"
        Me.cmdDeleteClient.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDeleteClient.Size = New System.Drawing.Size(120, 40)
        Me.cmdDeleteClient.TabIndex = 38
        Me.cmdDeleteClient.Text = "Delete Client"
        Me.cmdDeleteClient.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.cmdDeleteClient, "Delete current client")
        Me.cmdDeleteClient.UseVisualStyleBackColor = True
        '
        'cmdAddClient
        '
        Me.cmdAddClient.Image = My.Resources.Resources.AddNewItem16
        Me.cmdAddClient.Location = New System.Drawing.Point(620, 56)
        Me.cmdAddClient.Name = "cmdAddClient"
        Me.cmdAddClient.Size = New System.Drawing.Size(120, 40)
        Me.cmdAddClient.TabIndex = 37
        Me.cmdAddClient.Text = "Add Client"
        Me.cmdAddClient.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.cmdAddClient, "Add new client")
        Me.cmdAddClient.UseVisualStyleBackColor = True
        '
        'txtAlarmPhone2
        '
        Me.txtAlarmPhone2.AcceptsReturn = True
        Me.txtAlarmPhone2.BackColor = System.Drawing.SystemColors.Window
        Me.txtAlarmPhone2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAlarmPhone2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtAlarmPhone2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAlarmPhone2.Location = New System.Drawing.Point(132, 220)
        Me.txtAlarmPhone2.MaxLength = 50
        Me.txtAlarmPhone2.Name = "txtAlarmPhone2"
        Me.txtAlarmPhone2.Size = New System.Drawing.Size(200, 20)
        Me.txtAlarmPhone2.TabIndex = 172
        Me.txtAlarmPhone2.Visible = False
        '
        'lblAlarmPhone2
        '
        Me.lblAlarmPhone2.AutoSize = True
        Me.lblAlarmPhone2.BackColor = System.Drawing.SystemColors.Control
        Me.lblAlarmPhone2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAlarmPhone2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblAlarmPhone2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAlarmPhone2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblAlarmPhone2.Location = New System.Drawing.Point(20, 223)
        Me.lblAlarmPhone2.Name = "lblAlarmPhone2"
        Me.lblAlarmPhone2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAlarmPhone2.Size = New System.Drawing.Size(105, 13)
        Me.lblAlarmPhone2.TabIndex = 171
        Me.lblAlarmPhone2.Text = "Alarm Celular Phone:"
        Me.lblAlarmPhone2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAlarmPhone2.Visible = False
        '
        'picCompanyLogo
        '
        Me.picCompanyLogo.Image = My.Resources.Resources.FenlavikLogo306x92
        Me.picCompanyLogo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picCompanyLogo.Location = New System.Drawing.Point(132, 10)
        Me.picCompanyLogo.Name = "picCompanyLogo"
        Me.picCompanyLogo.Size = New System.Drawing.Size(306, 92)
        Me.picCompanyLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCompanyLogo.TabIndex = 169
        Me.picCompanyLogo.TabStop = False
        '
        'picProduct
        '
        Me.picProduct.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picProduct.Location = New System.Drawing.Point(620, 271)
        Me.picProduct.Name = "picProduct"
        Me.picProduct.Size = New System.Drawing.Size(200, 200)
        Me.picProduct.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picProduct.TabIndex = 168
        Me.picProduct.TabStop = False
        '
        'PageClients
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.txtProductVersion)
        Me.Controls.Add(Me.txtAlarmPhone2)
        Me.Controls.Add(Me.lblAlarmPhone2)
        Me.Controls.Add(Me.txtProductType)
        Me.Controls.Add(Me.picCompanyLogo)
        Me.Controls.Add(Me.cboClient)
        Me.Controls.Add(Me.picProduct)
        Me.Controls.Add(Me.btnNavFirst)
        Me.Controls.Add(Me.btnNavPrev)
        Me.Controls.Add(Me.lblNavLocation)
        Me.Controls.Add(Me.btnNavNext)
        Me.Controls.Add(Me.btnLast)
        Me.Controls.Add(Me.cboProductType)
        Me.Controls.Add(Me.txtAlarmPhone)
        Me.Controls.Add(Me.txtCity)
        Me.Controls.Add(Me.txtCompanyName)
        Me.Controls.Add(Me.txtContactName)
        Me.Controls.Add(Me.txtContactPhone)
        Me.Controls.Add(Me.txtCountry)
        Me.Controls.Add(Me.txtCustomerID)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.txtFax)
        Me.Controls.Add(Me.txtNotes)
        Me.Controls.Add(Me.txtState)
        Me.Controls.Add(Me.txtPostCode)
        Me.Controls.Add(Me.txtAddress)
        Me.Controls.Add(Me.btnProductDetails)
        Me.Controls.Add(Me.cmdDeleteClient)
        Me.Controls.Add(Me.cmdAddClient)
        Me.Controls.Add(Me.lblAlarmPhone)
        Me.Controls.Add(Me.lblCity)
        Me.Controls.Add(Me.lblClient)
        Me.Controls.Add(Me.lblCompanyName)
        Me.Controls.Add(Me.lblContactName)
        Me.Controls.Add(Me.lblContactPhone)
        Me.Controls.Add(Me.lblCountry)
        Me.Controls.Add(Me.lblCustomerID)
        Me.Controls.Add(Me.lblEmail)
        Me.Controls.Add(Me.lblFax)
        Me.Controls.Add(Me.lbProductType)
        Me.Controls.Add(Me.lblNotes)
        Me.Controls.Add(Me.lblPanelVersion)
        Me.Controls.Add(Me.lblState)
        Me.Controls.Add(Me.lbPostcode)
        Me.Controls.Add(Me.lblAddress)
        Me.Name = "PageClients"
        Me.Size = New System.Drawing.Size(840, 550)
        CType(Me.picCompanyLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picProduct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picCompanyLogo As PictureBox
    Friend WithEvents cboClient As ComboBox
    Friend WithEvents picProduct As PictureBox
    Friend WithEvents btnNavFirst As Button
    Friend WithEvents btnNavPrev As Button
    Friend WithEvents lblNavLocation As Label
    Friend WithEvents btnNavNext As Button
    Friend WithEvents btnLast As Button
    Friend WithEvents cboProductType As ComboBox
    Friend WithEvents txtAlarmPhone As TextBox
    Friend WithEvents txtCity As TextBox
    Friend WithEvents txtCompanyName As TextBox
    Friend WithEvents txtContactName As TextBox
    Friend WithEvents txtContactPhone As TextBox
    Friend WithEvents txtCountry As TextBox
    Friend WithEvents txtCustomerID As TextBox
    Friend WithEvents txtEmail As TextBox
    Friend WithEvents txtFax As TextBox
    Friend WithEvents txtNotes As TextBox
    Friend WithEvents txtProductVersion As TextBox
    Friend WithEvents txtState As TextBox
    Friend WithEvents txtPostCode As TextBox
    Friend WithEvents txtAddress As TextBox
    Friend WithEvents btnProductDetails As Button
    Friend WithEvents cmdDeleteClient As Button
    Friend WithEvents cmdAddClient As Button
    Friend WithEvents lblAlarmPhone As Label
    Friend WithEvents lblCity As Label
    Friend WithEvents lblClient As Label
    Friend WithEvents lblCompanyName As Label
    Friend WithEvents lblContactName As Label
    Friend WithEvents lblContactPhone As Label
    Friend WithEvents lblCountry As Label
    Friend WithEvents lblCustomerID As Label
    Friend WithEvents lblEmail As Label
    Friend WithEvents lblFax As Label
    Friend WithEvents lbProductType As Label
    Friend WithEvents lblNotes As Label
    Friend WithEvents lblPanelVersion As Label
    Friend WithEvents lblState As Label
    Friend WithEvents lbPostcode As Label
    Friend WithEvents lblAddress As Label
    Friend WithEvents txtProductType As TextBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents txtAlarmPhone2 As TextBox
    Friend WithEvents lblAlarmPhone2 As Label
End Class
