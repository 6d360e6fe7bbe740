<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pageMediMinder4GClientPhoneServer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(pageMediMinder4GClientPhoneServer))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.lblClientAccountNumber = New System.Windows.Forms.Label()
        Me.txtClientAccountNumber = New System.Windows.Forms.TextBox()
        Me.grpPhoneNumbers = New System.Windows.Forms.GroupBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lblPhoneNumber2 = New System.Windows.Forms.Label()
        Me.txtPhoneNumber2 = New System.Windows.Forms.TextBox()
        Me.txtPhoneNumber4 = New System.Windows.Forms.TextBox()
        Me.txtPhoneNumber3 = New System.Windows.Forms.TextBox()
        Me.lblPhoneNumber3 = New System.Windows.Forms.Label()
        Me.lblPhoneNumber1 = New System.Windows.Forms.Label()
        Me.lblPhoneNumber4 = New System.Windows.Forms.Label()
        Me.txtPhoneNumber1 = New System.Windows.Forms.TextBox()
        Me.grpServer = New System.Windows.Forms.GroupBox()
        Me.txtServer4PortNumber = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtServer3PortNumber = New System.Windows.Forms.TextBox()
        Me.lblServer4 = New System.Windows.Forms.Label()
        Me.lblServer3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtServer4URL = New System.Windows.Forms.TextBox()
        Me.txtServer3URL = New System.Windows.Forms.TextBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.txtServer2PortNumber = New System.Windows.Forms.TextBox()
        Me.lblServer2PortSeperator = New System.Windows.Forms.Label()
        Me.txtServer1PortNumber = New System.Windows.Forms.TextBox()
        Me.lblIPAddress = New System.Windows.Forms.Label()
        Me.lblServer2 = New System.Windows.Forms.Label()
        Me.lblServer1 = New System.Windows.Forms.Label()
        Me.lblPortNumber = New System.Windows.Forms.Label()
        Me.lblServer1PortSeperator = New System.Windows.Forms.Label()
        Me.txtServer2URL = New System.Windows.Forms.TextBox()
        Me.txtServer1URL = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPhoneNumbers.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpServer.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.GroupBox1.Text = "[_A] Client Account Number"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.UserB24
        Me.PictureBox3.Location = New System.Drawing.Point(294, 19)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 2
        Me.PictureBox3.TabStop = False
        '
        'lblClientAccountNumber
        '
        Me.lblClientAccountNumber.AutoSize = True
        Me.lblClientAccountNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblClientAccountNumber.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblClientAccountNumber.Location = New System.Drawing.Point(16, 27)
        Me.lblClientAccountNumber.Name = "lblClientAccountNumber"
        Me.lblClientAccountNumber.Size = New System.Drawing.Size(110, 13)
        Me.lblClientAccountNumber.TabIndex = 0
        Me.lblClientAccountNumber.Text = "[CA] Account Number"
        Me.lblClientAccountNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtClientAccountNumber
        '
        Me.txtClientAccountNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtClientAccountNumber.Location = New System.Drawing.Point(176, 24)
        Me.txtClientAccountNumber.MaxLength = 4
        Me.txtClientAccountNumber.Name = "txtClientAccountNumber"
        Me.txtClientAccountNumber.Size = New System.Drawing.Size(112, 20)
        Me.txtClientAccountNumber.TabIndex = 1
        '
        'grpPhoneNumbers
        '
        Me.grpPhoneNumbers.Controls.Add(Me.PictureBox2)
        Me.grpPhoneNumbers.Controls.Add(Me.lblPhoneNumber2)
        Me.grpPhoneNumbers.Controls.Add(Me.txtPhoneNumber2)
        Me.grpPhoneNumbers.Controls.Add(Me.txtPhoneNumber4)
        Me.grpPhoneNumbers.Controls.Add(Me.txtPhoneNumber3)
        Me.grpPhoneNumbers.Controls.Add(Me.lblPhoneNumber3)
        Me.grpPhoneNumbers.Controls.Add(Me.lblPhoneNumber1)
        Me.grpPhoneNumbers.Controls.Add(Me.lblPhoneNumber4)
        Me.grpPhoneNumbers.Controls.Add(Me.txtPhoneNumber1)
        Me.grpPhoneNumbers.Location = New System.Drawing.Point(16, 102)
        Me.grpPhoneNumbers.Name = "grpPhoneNumbers"
        Me.grpPhoneNumbers.Size = New System.Drawing.Size(750, 150)
        Me.grpPhoneNumbers.TabIndex = 1
        Me.grpPhoneNumbers.TabStop = False
        Me.grpPhoneNumbers.Text = "[_n] Phone Numbers"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(620, 27)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(100, 100)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 15
        Me.PictureBox2.TabStop = False
        '
        'lblPhoneNumber2
        '
        Me.lblPhoneNumber2.AutoSize = True
        Me.lblPhoneNumber2.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhoneNumber2.Location = New System.Drawing.Point(16, 51)
        Me.lblPhoneNumber2.Name = "lblPhoneNumber2"
        Me.lblPhoneNumber2.Size = New System.Drawing.Size(159, 13)
        Me.lblPhoneNumber2.TabIndex = 2
        Me.lblPhoneNumber2.Text = "[n2] Phone Number - Secondary"
        Me.lblPhoneNumber2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPhoneNumber2
        '
        Me.txtPhoneNumber2.Location = New System.Drawing.Point(194, 48)
        Me.txtPhoneNumber2.MaxLength = 30
        Me.txtPhoneNumber2.Name = "txtPhoneNumber2"
        Me.txtPhoneNumber2.Size = New System.Drawing.Size(202, 20)
        Me.txtPhoneNumber2.TabIndex = 3
        '
        'txtPhoneNumber4
        '
        Me.txtPhoneNumber4.Location = New System.Drawing.Point(194, 96)
        Me.txtPhoneNumber4.MaxLength = 30
        Me.txtPhoneNumber4.Name = "txtPhoneNumber4"
        Me.txtPhoneNumber4.Size = New System.Drawing.Size(202, 20)
        Me.txtPhoneNumber4.TabIndex = 7
        '
        'txtPhoneNumber3
        '
        Me.txtPhoneNumber3.Location = New System.Drawing.Point(194, 72)
        Me.txtPhoneNumber3.MaxLength = 30
        Me.txtPhoneNumber3.Name = "txtPhoneNumber3"
        Me.txtPhoneNumber3.Size = New System.Drawing.Size(202, 20)
        Me.txtPhoneNumber3.TabIndex = 5
        '
        'lblPhoneNumber3
        '
        Me.lblPhoneNumber3.AutoSize = True
        Me.lblPhoneNumber3.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhoneNumber3.Location = New System.Drawing.Point(16, 75)
        Me.lblPhoneNumber3.Name = "lblPhoneNumber3"
        Me.lblPhoneNumber3.Size = New System.Drawing.Size(144, 13)
        Me.lblPhoneNumber3.TabIndex = 4
        Me.lblPhoneNumber3.Text = "[n3] Phone Number - Voice 1"
        Me.lblPhoneNumber3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPhoneNumber1
        '
        Me.lblPhoneNumber1.AutoSize = True
        Me.lblPhoneNumber1.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhoneNumber1.Location = New System.Drawing.Point(16, 27)
        Me.lblPhoneNumber1.Name = "lblPhoneNumber1"
        Me.lblPhoneNumber1.Size = New System.Drawing.Size(142, 13)
        Me.lblPhoneNumber1.TabIndex = 0
        Me.lblPhoneNumber1.Text = "[n1] Phone Number - Primary"
        Me.lblPhoneNumber1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPhoneNumber4
        '
        Me.lblPhoneNumber4.AutoSize = True
        Me.lblPhoneNumber4.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhoneNumber4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPhoneNumber4.Location = New System.Drawing.Point(16, 99)
        Me.lblPhoneNumber4.Name = "lblPhoneNumber4"
        Me.lblPhoneNumber4.Size = New System.Drawing.Size(178, 13)
        Me.lblPhoneNumber4.TabIndex = 6
        Me.lblPhoneNumber4.Text = "[n4] Phone Number - Voice 2 / SMS"
        Me.lblPhoneNumber4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPhoneNumber1
        '
        Me.txtPhoneNumber1.Location = New System.Drawing.Point(194, 24)
        Me.txtPhoneNumber1.MaxLength = 30
        Me.txtPhoneNumber1.Name = "txtPhoneNumber1"
        Me.txtPhoneNumber1.Size = New System.Drawing.Size(202, 20)
        Me.txtPhoneNumber1.TabIndex = 1
        '
        'grpServer
        '
        Me.grpServer.Controls.Add(Me.txtServer4PortNumber)
        Me.grpServer.Controls.Add(Me.Label1)
        Me.grpServer.Controls.Add(Me.txtServer3PortNumber)
        Me.grpServer.Controls.Add(Me.lblServer4)
        Me.grpServer.Controls.Add(Me.lblServer3)
        Me.grpServer.Controls.Add(Me.Label4)
        Me.grpServer.Controls.Add(Me.txtServer4URL)
        Me.grpServer.Controls.Add(Me.txtServer3URL)
        Me.grpServer.Controls.Add(Me.PictureBox4)
        Me.grpServer.Controls.Add(Me.txtServer2PortNumber)
        Me.grpServer.Controls.Add(Me.lblServer2PortSeperator)
        Me.grpServer.Controls.Add(Me.txtServer1PortNumber)
        Me.grpServer.Controls.Add(Me.lblIPAddress)
        Me.grpServer.Controls.Add(Me.lblServer2)
        Me.grpServer.Controls.Add(Me.lblServer1)
        Me.grpServer.Controls.Add(Me.lblPortNumber)
        Me.grpServer.Controls.Add(Me.lblServer1PortSeperator)
        Me.grpServer.Controls.Add(Me.txtServer2URL)
        Me.grpServer.Controls.Add(Me.txtServer1URL)
        Me.grpServer.Location = New System.Drawing.Point(16, 272)
        Me.grpServer.Name = "grpServer"
        Me.grpServer.Size = New System.Drawing.Size(750, 180)
        Me.grpServer.TabIndex = 2
        Me.grpServer.TabStop = False
        Me.grpServer.Text = "[_N] Server"
        '
        'txtServer4PortNumber
        '
        Me.txtServer4PortNumber.Location = New System.Drawing.Point(432, 130)
        Me.txtServer4PortNumber.MaxLength = 5
        Me.txtServer4PortNumber.Name = "txtServer4PortNumber"
        Me.txtServer4PortNumber.Size = New System.Drawing.Size(49, 20)
        Me.txtServer4PortNumber.TabIndex = 17
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label1.Location = New System.Drawing.Point(421, 133)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(10, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = ":"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtServer3PortNumber
        '
        Me.txtServer3PortNumber.Location = New System.Drawing.Point(432, 100)
        Me.txtServer3PortNumber.MaxLength = 5
        Me.txtServer3PortNumber.Name = "txtServer3PortNumber"
        Me.txtServer3PortNumber.Size = New System.Drawing.Size(49, 20)
        Me.txtServer3PortNumber.TabIndex = 13
        '
        'lblServer4
        '
        Me.lblServer4.AutoSize = True
        Me.lblServer4.Location = New System.Drawing.Point(16, 133)
        Me.lblServer4.Name = "lblServer4"
        Me.lblServer4.Size = New System.Drawing.Size(69, 13)
        Me.lblServer4.TabIndex = 14
        Me.lblServer4.Text = "[S4] Server 4"
        '
        'lblServer3
        '
        Me.lblServer3.AutoSize = True
        Me.lblServer3.Location = New System.Drawing.Point(16, 103)
        Me.lblServer3.Name = "lblServer3"
        Me.lblServer3.Size = New System.Drawing.Size(69, 13)
        Me.lblServer3.TabIndex = 10
        Me.lblServer3.Text = "[S3] Server 3"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label4.Location = New System.Drawing.Point(421, 103)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(10, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = ":"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtServer4URL
        '
        Me.txtServer4URL.Location = New System.Drawing.Point(91, 130)
        Me.txtServer4URL.MaxLength = 35
        Me.txtServer4URL.Name = "txtServer4URL"
        Me.txtServer4URL.Size = New System.Drawing.Size(329, 20)
        Me.txtServer4URL.TabIndex = 15
        '
        'txtServer3URL
        '
        Me.txtServer3URL.Location = New System.Drawing.Point(91, 100)
        Me.txtServer3URL.MaxLength = 35
        Me.txtServer3URL.Name = "txtServer3URL"
        Me.txtServer3URL.Size = New System.Drawing.Size(329, 20)
        Me.txtServer3URL.TabIndex = 11
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(620, 22)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(100, 100)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 46
        Me.PictureBox4.TabStop = False
        '
        'txtServer2PortNumber
        '
        Me.txtServer2PortNumber.Location = New System.Drawing.Point(432, 70)
        Me.txtServer2PortNumber.MaxLength = 5
        Me.txtServer2PortNumber.Name = "txtServer2PortNumber"
        Me.txtServer2PortNumber.Size = New System.Drawing.Size(49, 20)
        Me.txtServer2PortNumber.TabIndex = 9
        '
        'lblServer2PortSeperator
        '
        Me.lblServer2PortSeperator.AutoSize = True
        Me.lblServer2PortSeperator.BackColor = System.Drawing.SystemColors.Control
        Me.lblServer2PortSeperator.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblServer2PortSeperator.Location = New System.Drawing.Point(421, 73)
        Me.lblServer2PortSeperator.Name = "lblServer2PortSeperator"
        Me.lblServer2PortSeperator.Size = New System.Drawing.Size(10, 13)
        Me.lblServer2PortSeperator.TabIndex = 8
        Me.lblServer2PortSeperator.Text = ":"
        Me.lblServer2PortSeperator.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtServer1PortNumber
        '
        Me.txtServer1PortNumber.Location = New System.Drawing.Point(432, 40)
        Me.txtServer1PortNumber.MaxLength = 5
        Me.txtServer1PortNumber.Name = "txtServer1PortNumber"
        Me.txtServer1PortNumber.Size = New System.Drawing.Size(49, 20)
        Me.txtServer1PortNumber.TabIndex = 5
        '
        'lblIPAddress
        '
        Me.lblIPAddress.AutoSize = True
        Me.lblIPAddress.BackColor = System.Drawing.SystemColors.Control
        Me.lblIPAddress.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblIPAddress.Location = New System.Drawing.Point(88, 22)
        Me.lblIPAddress.Name = "lblIPAddress"
        Me.lblIPAddress.Size = New System.Drawing.Size(58, 13)
        Me.lblIPAddress.TabIndex = 0
        Me.lblIPAddress.Text = "IP Address"
        Me.lblIPAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblServer2
        '
        Me.lblServer2.AutoSize = True
        Me.lblServer2.Location = New System.Drawing.Point(16, 73)
        Me.lblServer2.Name = "lblServer2"
        Me.lblServer2.Size = New System.Drawing.Size(69, 13)
        Me.lblServer2.TabIndex = 6
        Me.lblServer2.Text = "[S2] Server 2"
        '
        'lblServer1
        '
        Me.lblServer1.AutoSize = True
        Me.lblServer1.Location = New System.Drawing.Point(16, 43)
        Me.lblServer1.Name = "lblServer1"
        Me.lblServer1.Size = New System.Drawing.Size(69, 13)
        Me.lblServer1.TabIndex = 2
        Me.lblServer1.Text = "[S1] Server 1"
        '
        'lblPortNumber
        '
        Me.lblPortNumber.AutoSize = True
        Me.lblPortNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblPortNumber.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPortNumber.Location = New System.Drawing.Point(429, 22)
        Me.lblPortNumber.Name = "lblPortNumber"
        Me.lblPortNumber.Size = New System.Drawing.Size(66, 13)
        Me.lblPortNumber.TabIndex = 1
        Me.lblPortNumber.Text = "Port Number"
        Me.lblPortNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblServer1PortSeperator
        '
        Me.lblServer1PortSeperator.AutoSize = True
        Me.lblServer1PortSeperator.BackColor = System.Drawing.SystemColors.Control
        Me.lblServer1PortSeperator.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblServer1PortSeperator.Location = New System.Drawing.Point(421, 43)
        Me.lblServer1PortSeperator.Name = "lblServer1PortSeperator"
        Me.lblServer1PortSeperator.Size = New System.Drawing.Size(10, 13)
        Me.lblServer1PortSeperator.TabIndex = 4
        Me.lblServer1PortSeperator.Text = ":"
        Me.lblServer1PortSeperator.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtServer2URL
        '
        Me.txtServer2URL.Location = New System.Drawing.Point(91, 70)
        Me.txtServer2URL.MaxLength = 35
        Me.txtServer2URL.Name = "txtServer2URL"
        Me.txtServer2URL.Size = New System.Drawing.Size(329, 20)
        Me.txtServer2URL.TabIndex = 7
        '
        'txtServer1URL
        '
        Me.txtServer1URL.Location = New System.Drawing.Point(91, 40)
        Me.txtServer1URL.MaxLength = 35
        Me.txtServer1URL.Name = "txtServer1URL"
        Me.txtServer1URL.Size = New System.Drawing.Size(329, 20)
        Me.txtServer1URL.TabIndex = 3
        '
        'pageMediMinder4GClientPhoneServer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.grpServer)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpPhoneNumbers)
        Me.Name = "pageMediMinder4GClientPhoneServer"
        Me.Size = New System.Drawing.Size(800, 600)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPhoneNumbers.ResumeLayout(False)
        Me.grpPhoneNumbers.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpServer.ResumeLayout(False)
        Me.grpServer.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents lblClientAccountNumber As Label
    Friend WithEvents txtClientAccountNumber As TextBox
    Friend WithEvents grpPhoneNumbers As GroupBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents lblPhoneNumber2 As Label
    Friend WithEvents txtPhoneNumber2 As TextBox
    Friend WithEvents txtPhoneNumber4 As TextBox
    Friend WithEvents txtPhoneNumber3 As TextBox
    Friend WithEvents lblPhoneNumber3 As Label
    Friend WithEvents lblPhoneNumber1 As Label
    Friend WithEvents lblPhoneNumber4 As Label
    Friend WithEvents txtPhoneNumber1 As TextBox
    Friend WithEvents grpServer As GroupBox
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents txtServer2PortNumber As TextBox
    Friend WithEvents lblServer2PortSeperator As Label
    Friend WithEvents txtServer1PortNumber As TextBox
    Friend WithEvents lblIPAddress As Label
    Friend WithEvents lblServer2 As Label
    Friend WithEvents lblServer1 As Label
    Friend WithEvents lblPortNumber As Label
    Friend WithEvents lblServer1PortSeperator As Label
    Friend WithEvents txtServer2URL As TextBox
    Friend WithEvents txtServer1URL As TextBox
    Friend WithEvents txtServer4PortNumber As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtServer3PortNumber As TextBox
    Friend WithEvents lblServer4 As Label
    Friend WithEvents lblServer3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents txtServer4URL As TextBox
    Friend WithEvents txtServer3URL As TextBox
End Class
