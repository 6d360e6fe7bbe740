<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pageMedicalAlarmV4ClientPhoneServer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(pageMedicalAlarmV4ClientPhoneServer))
        Me.grpServer = New System.Windows.Forms.GroupBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.txtServer4IPAddressByte3 = New System.Windows.Forms.TextBox()
        Me.txtServer4IPAddressByte0 = New System.Windows.Forms.TextBox()
        Me.txtServer4IPAddressByte1 = New System.Windows.Forms.TextBox()
        Me.txtServer4PortNumber = New System.Windows.Forms.TextBox()
        Me.txtServer4IPAddressByte2 = New System.Windows.Forms.TextBox()
        Me.lblServer4IPByteSeperator1 = New System.Windows.Forms.Label()
        Me.lblServer4IPByteSeperator2 = New System.Windows.Forms.Label()
        Me.lblServer4IPByteSeperator3 = New System.Windows.Forms.Label()
        Me.lblServer4PortSeperator = New System.Windows.Forms.Label()
        Me.txtServer3IPAddressByte3 = New System.Windows.Forms.TextBox()
        Me.txtServer3IPAddressByte0 = New System.Windows.Forms.TextBox()
        Me.txtServer3IPAddressByte1 = New System.Windows.Forms.TextBox()
        Me.txtServer3PortNumber = New System.Windows.Forms.TextBox()
        Me.txtServer3IPAddressByte2 = New System.Windows.Forms.TextBox()
        Me.lblServer3IPByteSeperator1 = New System.Windows.Forms.Label()
        Me.lblServer3IPByteSeperator2 = New System.Windows.Forms.Label()
        Me.lblServer3IPByteSeperator3 = New System.Windows.Forms.Label()
        Me.lblServer3PortSeperator = New System.Windows.Forms.Label()
        Me.txtServer2IPAddressByte3 = New System.Windows.Forms.TextBox()
        Me.txtServer2IPAddressByte0 = New System.Windows.Forms.TextBox()
        Me.txtServer2IPAddressByte1 = New System.Windows.Forms.TextBox()
        Me.txtServer2PortNumber = New System.Windows.Forms.TextBox()
        Me.txtServer2IPAddressByte2 = New System.Windows.Forms.TextBox()
        Me.lblServer2IPByteSeperator1 = New System.Windows.Forms.Label()
        Me.lblServer2IPByteSeperator2 = New System.Windows.Forms.Label()
        Me.lblServer2IPByteSeperator3 = New System.Windows.Forms.Label()
        Me.lblServer2PortSeperator = New System.Windows.Forms.Label()
        Me.txtServer1IPAddressByte3 = New System.Windows.Forms.TextBox()
        Me.txtServer1IPAddressByte0 = New System.Windows.Forms.TextBox()
        Me.txtServer1IPAddressByte1 = New System.Windows.Forms.TextBox()
        Me.txtServer1PortNumber = New System.Windows.Forms.TextBox()
        Me.lblIPAddress = New System.Windows.Forms.Label()
        Me.txtServer1IPAddressByte2 = New System.Windows.Forms.TextBox()
        Me.lblServer4Secondary = New System.Windows.Forms.Label()
        Me.lblServer3Secondary = New System.Windows.Forms.Label()
        Me.lblServer2Primary = New System.Windows.Forms.Label()
        Me.lblServer1Primary = New System.Windows.Forms.Label()
        Me.lblPortNumber = New System.Windows.Forms.Label()
        Me.lblServer1IPByteSeperator1 = New System.Windows.Forms.Label()
        Me.lblServer1IPByteSeperator2 = New System.Windows.Forms.Label()
        Me.lblServer1IPByteSeperator3 = New System.Windows.Forms.Label()
        Me.lblServer1PortSeperator = New System.Windows.Forms.Label()
        Me.txtServer2URL = New System.Windows.Forms.TextBox()
        Me.txtServer1URL = New System.Windows.Forms.TextBox()
        Me.txtServer4URL = New System.Windows.Forms.TextBox()
        Me.txtServer3URL = New System.Windows.Forms.TextBox()
        Me.grpPhoneNumbers = New System.Windows.Forms.GroupBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtPhoneNumber4 = New System.Windows.Forms.TextBox()
        Me.lblPhoneNumber4 = New System.Windows.Forms.Label()
        Me.lblPhoneNumber3 = New System.Windows.Forms.Label()
        Me.txtPhoneNumber3 = New System.Windows.Forms.TextBox()
        Me.txtPhoneNumber6 = New System.Windows.Forms.TextBox()
        Me.txtPhoneNumber5 = New System.Windows.Forms.TextBox()
        Me.txtPhoneNumber2 = New System.Windows.Forms.TextBox()
        Me.lblPhoneNumber5 = New System.Windows.Forms.Label()
        Me.lblPhoneNumber2 = New System.Windows.Forms.Label()
        Me.lblPhoneNumber1 = New System.Windows.Forms.Label()
        Me.lblPhoneNumber6 = New System.Windows.Forms.Label()
        Me.txtPhoneNumber1 = New System.Windows.Forms.TextBox()
        Me.lblClientAccountNumber = New System.Windows.Forms.Label()
        Me.txtClientAccountNumber = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.grpServer.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPhoneNumbers.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpServer
        '
        Me.grpServer.Controls.Add(Me.PictureBox4)
        Me.grpServer.Controls.Add(Me.txtServer4IPAddressByte3)
        Me.grpServer.Controls.Add(Me.txtServer4IPAddressByte0)
        Me.grpServer.Controls.Add(Me.txtServer4IPAddressByte1)
        Me.grpServer.Controls.Add(Me.txtServer4PortNumber)
        Me.grpServer.Controls.Add(Me.txtServer4IPAddressByte2)
        Me.grpServer.Controls.Add(Me.lblServer4IPByteSeperator1)
        Me.grpServer.Controls.Add(Me.lblServer4IPByteSeperator2)
        Me.grpServer.Controls.Add(Me.lblServer4IPByteSeperator3)
        Me.grpServer.Controls.Add(Me.lblServer4PortSeperator)
        Me.grpServer.Controls.Add(Me.txtServer3IPAddressByte3)
        Me.grpServer.Controls.Add(Me.txtServer3IPAddressByte0)
        Me.grpServer.Controls.Add(Me.txtServer3IPAddressByte1)
        Me.grpServer.Controls.Add(Me.txtServer3PortNumber)
        Me.grpServer.Controls.Add(Me.txtServer3IPAddressByte2)
        Me.grpServer.Controls.Add(Me.lblServer3IPByteSeperator1)
        Me.grpServer.Controls.Add(Me.lblServer3IPByteSeperator2)
        Me.grpServer.Controls.Add(Me.lblServer3IPByteSeperator3)
        Me.grpServer.Controls.Add(Me.lblServer3PortSeperator)
        Me.grpServer.Controls.Add(Me.txtServer2IPAddressByte3)
        Me.grpServer.Controls.Add(Me.txtServer2IPAddressByte0)
        Me.grpServer.Controls.Add(Me.txtServer2IPAddressByte1)
        Me.grpServer.Controls.Add(Me.txtServer2PortNumber)
        Me.grpServer.Controls.Add(Me.txtServer2IPAddressByte2)
        Me.grpServer.Controls.Add(Me.lblServer2IPByteSeperator1)
        Me.grpServer.Controls.Add(Me.lblServer2IPByteSeperator2)
        Me.grpServer.Controls.Add(Me.lblServer2IPByteSeperator3)
        Me.grpServer.Controls.Add(Me.lblServer2PortSeperator)
        Me.grpServer.Controls.Add(Me.txtServer1IPAddressByte3)
        Me.grpServer.Controls.Add(Me.txtServer1IPAddressByte0)
        Me.grpServer.Controls.Add(Me.txtServer1IPAddressByte1)
        Me.grpServer.Controls.Add(Me.txtServer1PortNumber)
        Me.grpServer.Controls.Add(Me.lblIPAddress)
        Me.grpServer.Controls.Add(Me.txtServer1IPAddressByte2)
        Me.grpServer.Controls.Add(Me.lblServer4Secondary)
        Me.grpServer.Controls.Add(Me.lblServer3Secondary)
        Me.grpServer.Controls.Add(Me.lblServer2Primary)
        Me.grpServer.Controls.Add(Me.lblServer1Primary)
        Me.grpServer.Controls.Add(Me.lblPortNumber)
        Me.grpServer.Controls.Add(Me.lblServer1IPByteSeperator1)
        Me.grpServer.Controls.Add(Me.lblServer1IPByteSeperator2)
        Me.grpServer.Controls.Add(Me.lblServer1IPByteSeperator3)
        Me.grpServer.Controls.Add(Me.lblServer1PortSeperator)
        Me.grpServer.Controls.Add(Me.txtServer2URL)
        Me.grpServer.Controls.Add(Me.txtServer1URL)
        Me.grpServer.Controls.Add(Me.txtServer4URL)
        Me.grpServer.Controls.Add(Me.txtServer3URL)
        Me.grpServer.Location = New System.Drawing.Point(16, 282)
        Me.grpServer.Name = "grpServer"
        Me.grpServer.Size = New System.Drawing.Size(750, 200)
        Me.grpServer.TabIndex = 2
        Me.grpServer.TabStop = False
        Me.grpServer.Text = "Server"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(620, 50)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(100, 100)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 46
        Me.PictureBox4.TabStop = False
        '
        'txtServer4IPAddressByte3
        '
        Me.txtServer4IPAddressByte3.Location = New System.Drawing.Point(150, 130)
        Me.txtServer4IPAddressByte3.MaxLength = 3
        Me.txtServer4IPAddressByte3.Name = "txtServer4IPAddressByte3"
        Me.txtServer4IPAddressByte3.Size = New System.Drawing.Size(28, 20)
        Me.txtServer4IPAddressByte3.TabIndex = 41
        Me.txtServer4IPAddressByte3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtServer4IPAddressByte0
        '
        Me.txtServer4IPAddressByte0.Location = New System.Drawing.Point(249, 130)
        Me.txtServer4IPAddressByte0.MaxLength = 3
        Me.txtServer4IPAddressByte0.Name = "txtServer4IPAddressByte0"
        Me.txtServer4IPAddressByte0.Size = New System.Drawing.Size(28, 20)
        Me.txtServer4IPAddressByte0.TabIndex = 40
        Me.txtServer4IPAddressByte0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtServer4IPAddressByte1
        '
        Me.txtServer4IPAddressByte1.Location = New System.Drawing.Point(216, 130)
        Me.txtServer4IPAddressByte1.MaxLength = 3
        Me.txtServer4IPAddressByte1.Name = "txtServer4IPAddressByte1"
        Me.txtServer4IPAddressByte1.Size = New System.Drawing.Size(28, 20)
        Me.txtServer4IPAddressByte1.TabIndex = 39
        Me.txtServer4IPAddressByte1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtServer4PortNumber
        '
        Me.txtServer4PortNumber.Location = New System.Drawing.Point(289, 130)
        Me.txtServer4PortNumber.MaxLength = 5
        Me.txtServer4PortNumber.Name = "txtServer4PortNumber"
        Me.txtServer4PortNumber.Size = New System.Drawing.Size(49, 20)
        Me.txtServer4PortNumber.TabIndex = 38
        '
        'txtServer4IPAddressByte2
        '
        Me.txtServer4IPAddressByte2.Location = New System.Drawing.Point(183, 130)
        Me.txtServer4IPAddressByte2.MaxLength = 3
        Me.txtServer4IPAddressByte2.Name = "txtServer4IPAddressByte2"
        Me.txtServer4IPAddressByte2.Size = New System.Drawing.Size(28, 20)
        Me.txtServer4IPAddressByte2.TabIndex = 37
        Me.txtServer4IPAddressByte2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblServer4IPByteSeperator1
        '
        Me.lblServer4IPByteSeperator1.AutoSize = True
        Me.lblServer4IPByteSeperator1.BackColor = System.Drawing.SystemColors.Control
        Me.lblServer4IPByteSeperator1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblServer4IPByteSeperator1.Location = New System.Drawing.Point(176, 133)
        Me.lblServer4IPByteSeperator1.Name = "lblServer4IPByteSeperator1"
        Me.lblServer4IPByteSeperator1.Size = New System.Drawing.Size(10, 13)
        Me.lblServer4IPByteSeperator1.TabIndex = 42
        Me.lblServer4IPByteSeperator1.Text = "."
        Me.lblServer4IPByteSeperator1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblServer4IPByteSeperator2
        '
        Me.lblServer4IPByteSeperator2.AutoSize = True
        Me.lblServer4IPByteSeperator2.BackColor = System.Drawing.SystemColors.Control
        Me.lblServer4IPByteSeperator2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblServer4IPByteSeperator2.Location = New System.Drawing.Point(209, 133)
        Me.lblServer4IPByteSeperator2.Name = "lblServer4IPByteSeperator2"
        Me.lblServer4IPByteSeperator2.Size = New System.Drawing.Size(10, 13)
        Me.lblServer4IPByteSeperator2.TabIndex = 43
        Me.lblServer4IPByteSeperator2.Text = "."
        Me.lblServer4IPByteSeperator2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblServer4IPByteSeperator3
        '
        Me.lblServer4IPByteSeperator3.AutoSize = True
        Me.lblServer4IPByteSeperator3.BackColor = System.Drawing.SystemColors.Control
        Me.lblServer4IPByteSeperator3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblServer4IPByteSeperator3.Location = New System.Drawing.Point(242, 133)
        Me.lblServer4IPByteSeperator3.Name = "lblServer4IPByteSeperator3"
        Me.lblServer4IPByteSeperator3.Size = New System.Drawing.Size(10, 13)
        Me.lblServer4IPByteSeperator3.TabIndex = 44
        Me.lblServer4IPByteSeperator3.Text = "."
        Me.lblServer4IPByteSeperator3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblServer4PortSeperator
        '
        Me.lblServer4PortSeperator.AutoSize = True
        Me.lblServer4PortSeperator.BackColor = System.Drawing.SystemColors.Control
        Me.lblServer4PortSeperator.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblServer4PortSeperator.Location = New System.Drawing.Point(278, 133)
        Me.lblServer4PortSeperator.Name = "lblServer4PortSeperator"
        Me.lblServer4PortSeperator.Size = New System.Drawing.Size(10, 13)
        Me.lblServer4PortSeperator.TabIndex = 45
        Me.lblServer4PortSeperator.Text = ":"
        Me.lblServer4PortSeperator.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtServer3IPAddressByte3
        '
        Me.txtServer3IPAddressByte3.Location = New System.Drawing.Point(150, 100)
        Me.txtServer3IPAddressByte3.MaxLength = 3
        Me.txtServer3IPAddressByte3.Name = "txtServer3IPAddressByte3"
        Me.txtServer3IPAddressByte3.Size = New System.Drawing.Size(28, 20)
        Me.txtServer3IPAddressByte3.TabIndex = 32
        Me.txtServer3IPAddressByte3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtServer3IPAddressByte0
        '
        Me.txtServer3IPAddressByte0.Location = New System.Drawing.Point(249, 100)
        Me.txtServer3IPAddressByte0.MaxLength = 3
        Me.txtServer3IPAddressByte0.Name = "txtServer3IPAddressByte0"
        Me.txtServer3IPAddressByte0.Size = New System.Drawing.Size(28, 20)
        Me.txtServer3IPAddressByte0.TabIndex = 31
        Me.txtServer3IPAddressByte0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtServer3IPAddressByte1
        '
        Me.txtServer3IPAddressByte1.Location = New System.Drawing.Point(216, 100)
        Me.txtServer3IPAddressByte1.MaxLength = 3
        Me.txtServer3IPAddressByte1.Name = "txtServer3IPAddressByte1"
        Me.txtServer3IPAddressByte1.Size = New System.Drawing.Size(28, 20)
        Me.txtServer3IPAddressByte1.TabIndex = 30
        Me.txtServer3IPAddressByte1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtServer3PortNumber
        '
        Me.txtServer3PortNumber.Location = New System.Drawing.Point(289, 100)
        Me.txtServer3PortNumber.MaxLength = 5
        Me.txtServer3PortNumber.Name = "txtServer3PortNumber"
        Me.txtServer3PortNumber.Size = New System.Drawing.Size(49, 20)
        Me.txtServer3PortNumber.TabIndex = 29
        '
        'txtServer3IPAddressByte2
        '
        Me.txtServer3IPAddressByte2.Location = New System.Drawing.Point(183, 100)
        Me.txtServer3IPAddressByte2.MaxLength = 3
        Me.txtServer3IPAddressByte2.Name = "txtServer3IPAddressByte2"
        Me.txtServer3IPAddressByte2.Size = New System.Drawing.Size(28, 20)
        Me.txtServer3IPAddressByte2.TabIndex = 28
        Me.txtServer3IPAddressByte2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblServer3IPByteSeperator1
        '
        Me.lblServer3IPByteSeperator1.AutoSize = True
        Me.lblServer3IPByteSeperator1.BackColor = System.Drawing.SystemColors.Control
        Me.lblServer3IPByteSeperator1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblServer3IPByteSeperator1.Location = New System.Drawing.Point(176, 103)
        Me.lblServer3IPByteSeperator1.Name = "lblServer3IPByteSeperator1"
        Me.lblServer3IPByteSeperator1.Size = New System.Drawing.Size(10, 13)
        Me.lblServer3IPByteSeperator1.TabIndex = 33
        Me.lblServer3IPByteSeperator1.Text = "."
        Me.lblServer3IPByteSeperator1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblServer3IPByteSeperator2
        '
        Me.lblServer3IPByteSeperator2.AutoSize = True
        Me.lblServer3IPByteSeperator2.BackColor = System.Drawing.SystemColors.Control
        Me.lblServer3IPByteSeperator2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblServer3IPByteSeperator2.Location = New System.Drawing.Point(209, 103)
        Me.lblServer3IPByteSeperator2.Name = "lblServer3IPByteSeperator2"
        Me.lblServer3IPByteSeperator2.Size = New System.Drawing.Size(10, 13)
        Me.lblServer3IPByteSeperator2.TabIndex = 34
        Me.lblServer3IPByteSeperator2.Text = "."
        Me.lblServer3IPByteSeperator2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblServer3IPByteSeperator3
        '
        Me.lblServer3IPByteSeperator3.AutoSize = True
        Me.lblServer3IPByteSeperator3.BackColor = System.Drawing.SystemColors.Control
        Me.lblServer3IPByteSeperator3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblServer3IPByteSeperator3.Location = New System.Drawing.Point(242, 103)
        Me.lblServer3IPByteSeperator3.Name = "lblServer3IPByteSeperator3"
        Me.lblServer3IPByteSeperator3.Size = New System.Drawing.Size(10, 13)
        Me.lblServer3IPByteSeperator3.TabIndex = 35
        Me.lblServer3IPByteSeperator3.Text = "."
        Me.lblServer3IPByteSeperator3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblServer3PortSeperator
        '
        Me.lblServer3PortSeperator.AutoSize = True
        Me.lblServer3PortSeperator.BackColor = System.Drawing.SystemColors.Control
        Me.lblServer3PortSeperator.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblServer3PortSeperator.Location = New System.Drawing.Point(278, 103)
        Me.lblServer3PortSeperator.Name = "lblServer3PortSeperator"
        Me.lblServer3PortSeperator.Size = New System.Drawing.Size(10, 13)
        Me.lblServer3PortSeperator.TabIndex = 36
        Me.lblServer3PortSeperator.Text = ":"
        Me.lblServer3PortSeperator.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtServer2IPAddressByte3
        '
        Me.txtServer2IPAddressByte3.Location = New System.Drawing.Point(150, 70)
        Me.txtServer2IPAddressByte3.MaxLength = 3
        Me.txtServer2IPAddressByte3.Name = "txtServer2IPAddressByte3"
        Me.txtServer2IPAddressByte3.Size = New System.Drawing.Size(28, 20)
        Me.txtServer2IPAddressByte3.TabIndex = 23
        Me.txtServer2IPAddressByte3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtServer2IPAddressByte0
        '
        Me.txtServer2IPAddressByte0.Location = New System.Drawing.Point(249, 70)
        Me.txtServer2IPAddressByte0.MaxLength = 3
        Me.txtServer2IPAddressByte0.Name = "txtServer2IPAddressByte0"
        Me.txtServer2IPAddressByte0.Size = New System.Drawing.Size(28, 20)
        Me.txtServer2IPAddressByte0.TabIndex = 22
        Me.txtServer2IPAddressByte0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtServer2IPAddressByte1
        '
        Me.txtServer2IPAddressByte1.Location = New System.Drawing.Point(216, 70)
        Me.txtServer2IPAddressByte1.MaxLength = 3
        Me.txtServer2IPAddressByte1.Name = "txtServer2IPAddressByte1"
        Me.txtServer2IPAddressByte1.Size = New System.Drawing.Size(28, 20)
        Me.txtServer2IPAddressByte1.TabIndex = 21
        Me.txtServer2IPAddressByte1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtServer2PortNumber
        '
        Me.txtServer2PortNumber.Location = New System.Drawing.Point(289, 70)
        Me.txtServer2PortNumber.MaxLength = 5
        Me.txtServer2PortNumber.Name = "txtServer2PortNumber"
        Me.txtServer2PortNumber.Size = New System.Drawing.Size(49, 20)
        Me.txtServer2PortNumber.TabIndex = 20
        '
        'txtServer2IPAddressByte2
        '
        Me.txtServer2IPAddressByte2.Location = New System.Drawing.Point(183, 70)
        Me.txtServer2IPAddressByte2.MaxLength = 3
        Me.txtServer2IPAddressByte2.Name = "txtServer2IPAddressByte2"
        Me.txtServer2IPAddressByte2.Size = New System.Drawing.Size(28, 20)
        Me.txtServer2IPAddressByte2.TabIndex = 19
        Me.txtServer2IPAddressByte2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblServer2IPByteSeperator1
        '
        Me.lblServer2IPByteSeperator1.AutoSize = True
        Me.lblServer2IPByteSeperator1.BackColor = System.Drawing.SystemColors.Control
        Me.lblServer2IPByteSeperator1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblServer2IPByteSeperator1.Location = New System.Drawing.Point(176, 73)
        Me.lblServer2IPByteSeperator1.Name = "lblServer2IPByteSeperator1"
        Me.lblServer2IPByteSeperator1.Size = New System.Drawing.Size(10, 13)
        Me.lblServer2IPByteSeperator1.TabIndex = 24
        Me.lblServer2IPByteSeperator1.Text = "."
        Me.lblServer2IPByteSeperator1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblServer2IPByteSeperator2
        '
        Me.lblServer2IPByteSeperator2.AutoSize = True
        Me.lblServer2IPByteSeperator2.BackColor = System.Drawing.SystemColors.Control
        Me.lblServer2IPByteSeperator2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblServer2IPByteSeperator2.Location = New System.Drawing.Point(209, 73)
        Me.lblServer2IPByteSeperator2.Name = "lblServer2IPByteSeperator2"
        Me.lblServer2IPByteSeperator2.Size = New System.Drawing.Size(10, 13)
        Me.lblServer2IPByteSeperator2.TabIndex = 25
        Me.lblServer2IPByteSeperator2.Text = "."
        Me.lblServer2IPByteSeperator2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblServer2IPByteSeperator3
        '
        Me.lblServer2IPByteSeperator3.AutoSize = True
        Me.lblServer2IPByteSeperator3.BackColor = System.Drawing.SystemColors.Control
        Me.lblServer2IPByteSeperator3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblServer2IPByteSeperator3.Location = New System.Drawing.Point(242, 73)
        Me.lblServer2IPByteSeperator3.Name = "lblServer2IPByteSeperator3"
        Me.lblServer2IPByteSeperator3.Size = New System.Drawing.Size(10, 13)
        Me.lblServer2IPByteSeperator3.TabIndex = 26
        Me.lblServer2IPByteSeperator3.Text = "."
        Me.lblServer2IPByteSeperator3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblServer2PortSeperator
        '
        Me.lblServer2PortSeperator.AutoSize = True
        Me.lblServer2PortSeperator.BackColor = System.Drawing.SystemColors.Control
        Me.lblServer2PortSeperator.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblServer2PortSeperator.Location = New System.Drawing.Point(278, 73)
        Me.lblServer2PortSeperator.Name = "lblServer2PortSeperator"
        Me.lblServer2PortSeperator.Size = New System.Drawing.Size(10, 13)
        Me.lblServer2PortSeperator.TabIndex = 27
        Me.lblServer2PortSeperator.Text = ":"
        Me.lblServer2PortSeperator.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtServer1IPAddressByte3
        '
        Me.txtServer1IPAddressByte3.Location = New System.Drawing.Point(150, 40)
        Me.txtServer1IPAddressByte3.MaxLength = 3
        Me.txtServer1IPAddressByte3.Name = "txtServer1IPAddressByte3"
        Me.txtServer1IPAddressByte3.Size = New System.Drawing.Size(28, 20)
        Me.txtServer1IPAddressByte3.TabIndex = 14
        Me.txtServer1IPAddressByte3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtServer1IPAddressByte0
        '
        Me.txtServer1IPAddressByte0.Location = New System.Drawing.Point(249, 40)
        Me.txtServer1IPAddressByte0.MaxLength = 3
        Me.txtServer1IPAddressByte0.Name = "txtServer1IPAddressByte0"
        Me.txtServer1IPAddressByte0.Size = New System.Drawing.Size(28, 20)
        Me.txtServer1IPAddressByte0.TabIndex = 13
        Me.txtServer1IPAddressByte0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtServer1IPAddressByte1
        '
        Me.txtServer1IPAddressByte1.Location = New System.Drawing.Point(216, 40)
        Me.txtServer1IPAddressByte1.MaxLength = 3
        Me.txtServer1IPAddressByte1.Name = "txtServer1IPAddressByte1"
        Me.txtServer1IPAddressByte1.Size = New System.Drawing.Size(28, 20)
        Me.txtServer1IPAddressByte1.TabIndex = 12
        Me.txtServer1IPAddressByte1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtServer1PortNumber
        '
        Me.txtServer1PortNumber.Location = New System.Drawing.Point(289, 40)
        Me.txtServer1PortNumber.MaxLength = 5
        Me.txtServer1PortNumber.Name = "txtServer1PortNumber"
        Me.txtServer1PortNumber.Size = New System.Drawing.Size(49, 20)
        Me.txtServer1PortNumber.TabIndex = 11
        '
        'lblIPAddress
        '
        Me.lblIPAddress.AutoSize = True
        Me.lblIPAddress.BackColor = System.Drawing.SystemColors.Control
        Me.lblIPAddress.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblIPAddress.Location = New System.Drawing.Point(153, 22)
        Me.lblIPAddress.Name = "lblIPAddress"
        Me.lblIPAddress.Size = New System.Drawing.Size(58, 13)
        Me.lblIPAddress.TabIndex = 10
        Me.lblIPAddress.Text = "IP Address"
        Me.lblIPAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtServer1IPAddressByte2
        '
        Me.txtServer1IPAddressByte2.Location = New System.Drawing.Point(183, 40)
        Me.txtServer1IPAddressByte2.MaxLength = 3
        Me.txtServer1IPAddressByte2.Name = "txtServer1IPAddressByte2"
        Me.txtServer1IPAddressByte2.Size = New System.Drawing.Size(28, 20)
        Me.txtServer1IPAddressByte2.TabIndex = 9
        Me.txtServer1IPAddressByte2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblServer4Secondary
        '
        Me.lblServer4Secondary.AutoSize = True
        Me.lblServer4Secondary.Location = New System.Drawing.Point(16, 133)
        Me.lblServer4Secondary.Name = "lblServer4Secondary"
        Me.lblServer4Secondary.Size = New System.Drawing.Size(101, 13)
        Me.lblServer4Secondary.TabIndex = 6
        Me.lblServer4Secondary.Text = "Server 4 Secondary"
        '
        'lblServer3Secondary
        '
        Me.lblServer3Secondary.AutoSize = True
        Me.lblServer3Secondary.Location = New System.Drawing.Point(16, 103)
        Me.lblServer3Secondary.Name = "lblServer3Secondary"
        Me.lblServer3Secondary.Size = New System.Drawing.Size(101, 13)
        Me.lblServer3Secondary.TabIndex = 4
        Me.lblServer3Secondary.Text = "Server 3 Secondary"
        '
        'lblServer2Primary
        '
        Me.lblServer2Primary.AutoSize = True
        Me.lblServer2Primary.Location = New System.Drawing.Point(16, 73)
        Me.lblServer2Primary.Name = "lblServer2Primary"
        Me.lblServer2Primary.Size = New System.Drawing.Size(84, 13)
        Me.lblServer2Primary.TabIndex = 2
        Me.lblServer2Primary.Text = "Server 2 Primary"
        '
        'lblServer1Primary
        '
        Me.lblServer1Primary.AutoSize = True
        Me.lblServer1Primary.Location = New System.Drawing.Point(16, 43)
        Me.lblServer1Primary.Name = "lblServer1Primary"
        Me.lblServer1Primary.Size = New System.Drawing.Size(84, 13)
        Me.lblServer1Primary.TabIndex = 0
        Me.lblServer1Primary.Text = "Server 1 Primary"
        '
        'lblPortNumber
        '
        Me.lblPortNumber.AutoSize = True
        Me.lblPortNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblPortNumber.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPortNumber.Location = New System.Drawing.Point(288, 22)
        Me.lblPortNumber.Name = "lblPortNumber"
        Me.lblPortNumber.Size = New System.Drawing.Size(66, 13)
        Me.lblPortNumber.TabIndex = 8
        Me.lblPortNumber.Text = "Port Number"
        Me.lblPortNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblServer1IPByteSeperator1
        '
        Me.lblServer1IPByteSeperator1.AutoSize = True
        Me.lblServer1IPByteSeperator1.BackColor = System.Drawing.SystemColors.Control
        Me.lblServer1IPByteSeperator1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblServer1IPByteSeperator1.Location = New System.Drawing.Point(176, 43)
        Me.lblServer1IPByteSeperator1.Name = "lblServer1IPByteSeperator1"
        Me.lblServer1IPByteSeperator1.Size = New System.Drawing.Size(10, 13)
        Me.lblServer1IPByteSeperator1.TabIndex = 15
        Me.lblServer1IPByteSeperator1.Text = "."
        Me.lblServer1IPByteSeperator1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblServer1IPByteSeperator2
        '
        Me.lblServer1IPByteSeperator2.AutoSize = True
        Me.lblServer1IPByteSeperator2.BackColor = System.Drawing.SystemColors.Control
        Me.lblServer1IPByteSeperator2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblServer1IPByteSeperator2.Location = New System.Drawing.Point(209, 43)
        Me.lblServer1IPByteSeperator2.Name = "lblServer1IPByteSeperator2"
        Me.lblServer1IPByteSeperator2.Size = New System.Drawing.Size(10, 13)
        Me.lblServer1IPByteSeperator2.TabIndex = 16
        Me.lblServer1IPByteSeperator2.Text = "."
        Me.lblServer1IPByteSeperator2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblServer1IPByteSeperator3
        '
        Me.lblServer1IPByteSeperator3.AutoSize = True
        Me.lblServer1IPByteSeperator3.BackColor = System.Drawing.SystemColors.Control
        Me.lblServer1IPByteSeperator3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblServer1IPByteSeperator3.Location = New System.Drawing.Point(242, 43)
        Me.lblServer1IPByteSeperator3.Name = "lblServer1IPByteSeperator3"
        Me.lblServer1IPByteSeperator3.Size = New System.Drawing.Size(10, 13)
        Me.lblServer1IPByteSeperator3.TabIndex = 17
        Me.lblServer1IPByteSeperator3.Text = "."
        Me.lblServer1IPByteSeperator3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblServer1PortSeperator
        '
        Me.lblServer1PortSeperator.AutoSize = True
        Me.lblServer1PortSeperator.BackColor = System.Drawing.SystemColors.Control
        Me.lblServer1PortSeperator.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblServer1PortSeperator.Location = New System.Drawing.Point(278, 43)
        Me.lblServer1PortSeperator.Name = "lblServer1PortSeperator"
        Me.lblServer1PortSeperator.Size = New System.Drawing.Size(10, 13)
        Me.lblServer1PortSeperator.TabIndex = 18
        Me.lblServer1PortSeperator.Text = ":"
        Me.lblServer1PortSeperator.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtServer2URL
        '
        Me.txtServer2URL.Location = New System.Drawing.Point(150, 70)
        Me.txtServer2URL.MaxLength = 35
        Me.txtServer2URL.Name = "txtServer2URL"
        Me.txtServer2URL.Size = New System.Drawing.Size(340, 20)
        Me.txtServer2URL.TabIndex = 48
        '
        'txtServer1URL
        '
        Me.txtServer1URL.Location = New System.Drawing.Point(150, 40)
        Me.txtServer1URL.MaxLength = 35
        Me.txtServer1URL.Name = "txtServer1URL"
        Me.txtServer1URL.Size = New System.Drawing.Size(340, 20)
        Me.txtServer1URL.TabIndex = 47
        '
        'txtServer4URL
        '
        Me.txtServer4URL.Location = New System.Drawing.Point(150, 130)
        Me.txtServer4URL.MaxLength = 35
        Me.txtServer4URL.Name = "txtServer4URL"
        Me.txtServer4URL.Size = New System.Drawing.Size(340, 20)
        Me.txtServer4URL.TabIndex = 50
        '
        'txtServer3URL
        '
        Me.txtServer3URL.Location = New System.Drawing.Point(150, 100)
        Me.txtServer3URL.MaxLength = 35
        Me.txtServer3URL.Name = "txtServer3URL"
        Me.txtServer3URL.Size = New System.Drawing.Size(340, 20)
        Me.txtServer3URL.TabIndex = 49
        '
        'grpPhoneNumbers
        '
        Me.grpPhoneNumbers.Controls.Add(Me.PictureBox2)
        Me.grpPhoneNumbers.Controls.Add(Me.PictureBox1)
        Me.grpPhoneNumbers.Controls.Add(Me.txtPhoneNumber4)
        Me.grpPhoneNumbers.Controls.Add(Me.lblPhoneNumber4)
        Me.grpPhoneNumbers.Controls.Add(Me.lblPhoneNumber3)
        Me.grpPhoneNumbers.Controls.Add(Me.txtPhoneNumber3)
        Me.grpPhoneNumbers.Controls.Add(Me.txtPhoneNumber6)
        Me.grpPhoneNumbers.Controls.Add(Me.txtPhoneNumber5)
        Me.grpPhoneNumbers.Controls.Add(Me.txtPhoneNumber2)
        Me.grpPhoneNumbers.Controls.Add(Me.lblPhoneNumber5)
        Me.grpPhoneNumbers.Controls.Add(Me.lblPhoneNumber2)
        Me.grpPhoneNumbers.Controls.Add(Me.lblPhoneNumber1)
        Me.grpPhoneNumbers.Controls.Add(Me.lblPhoneNumber6)
        Me.grpPhoneNumbers.Controls.Add(Me.txtPhoneNumber1)
        Me.grpPhoneNumbers.Location = New System.Drawing.Point(16, 90)
        Me.grpPhoneNumbers.Name = "grpPhoneNumbers"
        Me.grpPhoneNumbers.Size = New System.Drawing.Size(750, 180)
        Me.grpPhoneNumbers.TabIndex = 1
        Me.grpPhoneNumbers.TabStop = False
        Me.grpPhoneNumbers.Text = "Phone Numbers"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(620, 20)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(100, 100)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 15
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(382, 120)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(23, 50)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 14
        Me.PictureBox1.TabStop = False
        '
        'txtPhoneNumber4
        '
        Me.txtPhoneNumber4.Location = New System.Drawing.Point(150, 96)
        Me.txtPhoneNumber4.MaxLength = 30
        Me.txtPhoneNumber4.Name = "txtPhoneNumber4"
        Me.txtPhoneNumber4.Size = New System.Drawing.Size(220, 20)
        Me.txtPhoneNumber4.TabIndex = 7
        '
        'lblPhoneNumber4
        '
        Me.lblPhoneNumber4.AutoSize = True
        Me.lblPhoneNumber4.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhoneNumber4.Location = New System.Drawing.Point(16, 99)
        Me.lblPhoneNumber4.Name = "lblPhoneNumber4"
        Me.lblPhoneNumber4.Size = New System.Drawing.Size(121, 13)
        Me.lblPhoneNumber4.TabIndex = 6
        Me.lblPhoneNumber4.Text = "Phone No. 4 Secondary"
        Me.lblPhoneNumber4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPhoneNumber3
        '
        Me.lblPhoneNumber3.AutoSize = True
        Me.lblPhoneNumber3.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhoneNumber3.Location = New System.Drawing.Point(16, 75)
        Me.lblPhoneNumber3.Name = "lblPhoneNumber3"
        Me.lblPhoneNumber3.Size = New System.Drawing.Size(121, 13)
        Me.lblPhoneNumber3.TabIndex = 4
        Me.lblPhoneNumber3.Text = "Phone No. 3 Secondary"
        Me.lblPhoneNumber3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPhoneNumber3
        '
        Me.txtPhoneNumber3.Location = New System.Drawing.Point(150, 72)
        Me.txtPhoneNumber3.MaxLength = 30
        Me.txtPhoneNumber3.Name = "txtPhoneNumber3"
        Me.txtPhoneNumber3.Size = New System.Drawing.Size(220, 20)
        Me.txtPhoneNumber3.TabIndex = 5
        '
        'txtPhoneNumber6
        '
        Me.txtPhoneNumber6.Location = New System.Drawing.Point(150, 144)
        Me.txtPhoneNumber6.MaxLength = 30
        Me.txtPhoneNumber6.Name = "txtPhoneNumber6"
        Me.txtPhoneNumber6.Size = New System.Drawing.Size(220, 20)
        Me.txtPhoneNumber6.TabIndex = 11
        '
        'txtPhoneNumber5
        '
        Me.txtPhoneNumber5.Location = New System.Drawing.Point(150, 120)
        Me.txtPhoneNumber5.MaxLength = 30
        Me.txtPhoneNumber5.Name = "txtPhoneNumber5"
        Me.txtPhoneNumber5.Size = New System.Drawing.Size(220, 20)
        Me.txtPhoneNumber5.TabIndex = 9
        '
        'txtPhoneNumber2
        '
        Me.txtPhoneNumber2.Location = New System.Drawing.Point(150, 48)
        Me.txtPhoneNumber2.MaxLength = 30
        Me.txtPhoneNumber2.Name = "txtPhoneNumber2"
        Me.txtPhoneNumber2.Size = New System.Drawing.Size(220, 20)
        Me.txtPhoneNumber2.TabIndex = 3
        '
        'lblPhoneNumber5
        '
        Me.lblPhoneNumber5.AutoSize = True
        Me.lblPhoneNumber5.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhoneNumber5.Location = New System.Drawing.Point(16, 123)
        Me.lblPhoneNumber5.Name = "lblPhoneNumber5"
        Me.lblPhoneNumber5.Size = New System.Drawing.Size(101, 13)
        Me.lblPhoneNumber5.TabIndex = 8
        Me.lblPhoneNumber5.Text = "Phone No. 5 Mobile"
        Me.lblPhoneNumber5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPhoneNumber2
        '
        Me.lblPhoneNumber2.AutoSize = True
        Me.lblPhoneNumber2.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhoneNumber2.Location = New System.Drawing.Point(16, 51)
        Me.lblPhoneNumber2.Name = "lblPhoneNumber2"
        Me.lblPhoneNumber2.Size = New System.Drawing.Size(104, 13)
        Me.lblPhoneNumber2.TabIndex = 2
        Me.lblPhoneNumber2.Text = "Phone No. 2 Primary"
        Me.lblPhoneNumber2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPhoneNumber1
        '
        Me.lblPhoneNumber1.AutoSize = True
        Me.lblPhoneNumber1.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhoneNumber1.Location = New System.Drawing.Point(16, 27)
        Me.lblPhoneNumber1.Name = "lblPhoneNumber1"
        Me.lblPhoneNumber1.Size = New System.Drawing.Size(104, 13)
        Me.lblPhoneNumber1.TabIndex = 0
        Me.lblPhoneNumber1.Text = "Phone No. 1 Primary"
        Me.lblPhoneNumber1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPhoneNumber6
        '
        Me.lblPhoneNumber6.AutoSize = True
        Me.lblPhoneNumber6.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhoneNumber6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPhoneNumber6.Location = New System.Drawing.Point(16, 147)
        Me.lblPhoneNumber6.Name = "lblPhoneNumber6"
        Me.lblPhoneNumber6.Size = New System.Drawing.Size(101, 13)
        Me.lblPhoneNumber6.TabIndex = 10
        Me.lblPhoneNumber6.Text = "Phone No. 6 Mobile"
        Me.lblPhoneNumber6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPhoneNumber1
        '
        Me.txtPhoneNumber1.Location = New System.Drawing.Point(150, 24)
        Me.txtPhoneNumber1.MaxLength = 30
        Me.txtPhoneNumber1.Name = "txtPhoneNumber1"
        Me.txtPhoneNumber1.Size = New System.Drawing.Size(220, 20)
        Me.txtPhoneNumber1.TabIndex = 1
        '
        'lblClientAccountNumber
        '
        Me.lblClientAccountNumber.AutoSize = True
        Me.lblClientAccountNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblClientAccountNumber.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblClientAccountNumber.Location = New System.Drawing.Point(16, 27)
        Me.lblClientAccountNumber.Name = "lblClientAccountNumber"
        Me.lblClientAccountNumber.Size = New System.Drawing.Size(87, 13)
        Me.lblClientAccountNumber.TabIndex = 0
        Me.lblClientAccountNumber.Text = "Account Number"
        Me.lblClientAccountNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtClientAccountNumber
        '
        Me.txtClientAccountNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtClientAccountNumber.Location = New System.Drawing.Point(150, 24)
        Me.txtClientAccountNumber.MaxLength = 4
        Me.txtClientAccountNumber.Name = "txtClientAccountNumber"
        Me.txtClientAccountNumber.Size = New System.Drawing.Size(112, 20)
        Me.txtClientAccountNumber.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PictureBox3)
        Me.GroupBox1.Controls.Add(Me.lblClientAccountNumber)
        Me.GroupBox1.Controls.Add(Me.txtClientAccountNumber)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(750, 62)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Client Account Number"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.UserB24
        Me.PictureBox3.Location = New System.Drawing.Point(268, 19)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 2
        Me.PictureBox3.TabStop = False
        '
        'pageMediMinderClientPhoneServer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpServer)
        Me.Controls.Add(Me.grpPhoneNumbers)
        Me.Name = "pageMediMinderClientPhoneServer"
        Me.Size = New System.Drawing.Size(800, 600)
        Me.grpServer.ResumeLayout(False)
        Me.grpServer.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPhoneNumbers.ResumeLayout(False)
        Me.grpPhoneNumbers.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpServer As System.Windows.Forms.GroupBox
    Friend WithEvents lblPortNumber As System.Windows.Forms.Label
    Friend WithEvents grpPhoneNumbers As System.Windows.Forms.GroupBox
    Friend WithEvents txtPhoneNumber4 As System.Windows.Forms.TextBox
    Friend WithEvents lblPhoneNumber4 As System.Windows.Forms.Label
    Friend WithEvents lblPhoneNumber3 As System.Windows.Forms.Label
    Friend WithEvents txtPhoneNumber3 As System.Windows.Forms.TextBox
    Friend WithEvents txtPhoneNumber6 As System.Windows.Forms.TextBox
    Friend WithEvents txtPhoneNumber5 As System.Windows.Forms.TextBox
    Friend WithEvents txtPhoneNumber2 As System.Windows.Forms.TextBox
    Friend WithEvents lblPhoneNumber5 As System.Windows.Forms.Label
    Friend WithEvents lblPhoneNumber2 As System.Windows.Forms.Label
    Friend WithEvents lblPhoneNumber1 As System.Windows.Forms.Label
    Friend WithEvents lblPhoneNumber6 As System.Windows.Forms.Label
    Friend WithEvents txtPhoneNumber1 As System.Windows.Forms.TextBox
    Friend WithEvents lblClientAccountNumber As System.Windows.Forms.Label
    Friend WithEvents txtClientAccountNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblServer1Primary As System.Windows.Forms.Label
    Friend WithEvents lblServer2Primary As System.Windows.Forms.Label
    Friend WithEvents lblServer4Secondary As System.Windows.Forms.Label
    Friend WithEvents lblServer3Secondary As System.Windows.Forms.Label
    Friend WithEvents txtServer1IPAddressByte2 As System.Windows.Forms.TextBox
    Friend WithEvents txtServer1PortNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblIPAddress As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents txtServer1IPAddressByte3 As System.Windows.Forms.TextBox
    Friend WithEvents txtServer1IPAddressByte0 As System.Windows.Forms.TextBox
    Friend WithEvents txtServer1IPAddressByte1 As System.Windows.Forms.TextBox
    Friend WithEvents lblServer1IPByteSeperator1 As System.Windows.Forms.Label
    Friend WithEvents lblServer1IPByteSeperator2 As System.Windows.Forms.Label
    Friend WithEvents lblServer1IPByteSeperator3 As System.Windows.Forms.Label
    Friend WithEvents txtServer4IPAddressByte3 As System.Windows.Forms.TextBox
    Friend WithEvents txtServer4IPAddressByte0 As System.Windows.Forms.TextBox
    Friend WithEvents txtServer4IPAddressByte1 As System.Windows.Forms.TextBox
    Friend WithEvents txtServer4PortNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtServer4IPAddressByte2 As System.Windows.Forms.TextBox
    Friend WithEvents lblServer4IPByteSeperator1 As System.Windows.Forms.Label
    Friend WithEvents lblServer4IPByteSeperator2 As System.Windows.Forms.Label
    Friend WithEvents lblServer4IPByteSeperator3 As System.Windows.Forms.Label
    Friend WithEvents lblServer4PortSeperator As System.Windows.Forms.Label
    Friend WithEvents txtServer3IPAddressByte3 As System.Windows.Forms.TextBox
    Friend WithEvents txtServer3IPAddressByte0 As System.Windows.Forms.TextBox
    Friend WithEvents txtServer3IPAddressByte1 As System.Windows.Forms.TextBox
    Friend WithEvents txtServer3PortNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtServer3IPAddressByte2 As System.Windows.Forms.TextBox
    Friend WithEvents lblServer3IPByteSeperator1 As System.Windows.Forms.Label
    Friend WithEvents lblServer3IPByteSeperator2 As System.Windows.Forms.Label
    Friend WithEvents lblServer3IPByteSeperator3 As System.Windows.Forms.Label
    Friend WithEvents lblServer3PortSeperator As System.Windows.Forms.Label
    Friend WithEvents txtServer2IPAddressByte3 As System.Windows.Forms.TextBox
    Friend WithEvents txtServer2IPAddressByte0 As System.Windows.Forms.TextBox
    Friend WithEvents txtServer2IPAddressByte1 As System.Windows.Forms.TextBox
    Friend WithEvents txtServer2PortNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtServer2IPAddressByte2 As System.Windows.Forms.TextBox
    Friend WithEvents lblServer2IPByteSeperator1 As System.Windows.Forms.Label
    Friend WithEvents lblServer2IPByteSeperator2 As System.Windows.Forms.Label
    Friend WithEvents lblServer2IPByteSeperator3 As System.Windows.Forms.Label
    Friend WithEvents lblServer2PortSeperator As System.Windows.Forms.Label
    Friend WithEvents lblServer1PortSeperator As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents txtServer4URL As TextBox
    Friend WithEvents txtServer3URL As TextBox
    Friend WithEvents txtServer2URL As TextBox
    Friend WithEvents txtServer1URL As TextBox
End Class
