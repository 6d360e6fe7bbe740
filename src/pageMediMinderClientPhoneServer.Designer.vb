<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pageMediMinderClientPhoneServer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(pageMediMinderClientPhoneServer))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.lblClientAccountNumber = New System.Windows.Forms.Label
        Me.txtClientAccountNumber = New System.Windows.Forms.TextBox
        Me.grpPhoneNumbers = New System.Windows.Forms.GroupBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblPhoneNumberSecondary = New System.Windows.Forms.Label
        Me.txtPhoneNumberSecondary = New System.Windows.Forms.TextBox
        Me.txtPhoneNumberMobile2 = New System.Windows.Forms.TextBox
        Me.txtPhoneNumberMobile1 = New System.Windows.Forms.TextBox
        Me.lblPhoneNumberMobile1 = New System.Windows.Forms.Label
        Me.lblPhoneNumberPrimary = New System.Windows.Forms.Label
        Me.lblPhoneNumberMobile2 = New System.Windows.Forms.Label
        Me.txtPhoneNumberPrimary = New System.Windows.Forms.TextBox
        Me.grpServer = New System.Windows.Forms.GroupBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.txtServer2PortNumber = New System.Windows.Forms.TextBox
        Me.lblServer2PortSeperator = New System.Windows.Forms.Label
        Me.txtServer1PortNumber = New System.Windows.Forms.TextBox
        Me.lblIPAddress = New System.Windows.Forms.Label
        Me.lblServer2 = New System.Windows.Forms.Label
        Me.lblServer1 = New System.Windows.Forms.Label
        Me.lblPortNumber = New System.Windows.Forms.Label
        Me.lblServer1PortSeperator = New System.Windows.Forms.Label
        Me.txtServer2URL = New System.Windows.Forms.TextBox
        Me.txtServer1URL = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPhoneNumbers.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Client Account Number"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = Global.MideRex.My.Resources.Resources.UserB24
        Me.PictureBox3.Location = New System.Drawing.Point(278, 19)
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
        Me.lblClientAccountNumber.Size = New System.Drawing.Size(87, 13)
        Me.lblClientAccountNumber.TabIndex = 0
        Me.lblClientAccountNumber.Text = "Account Number"
        Me.lblClientAccountNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtClientAccountNumber
        '
        Me.txtClientAccountNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtClientAccountNumber.Location = New System.Drawing.Point(160, 24)
        Me.txtClientAccountNumber.MaxLength = 4
        Me.txtClientAccountNumber.Name = "txtClientAccountNumber"
        Me.txtClientAccountNumber.Size = New System.Drawing.Size(112, 20)
        Me.txtClientAccountNumber.TabIndex = 1
        '
        'grpPhoneNumbers
        '
        Me.grpPhoneNumbers.Controls.Add(Me.PictureBox2)
        Me.grpPhoneNumbers.Controls.Add(Me.PictureBox1)
        Me.grpPhoneNumbers.Controls.Add(Me.lblPhoneNumberSecondary)
        Me.grpPhoneNumbers.Controls.Add(Me.txtPhoneNumberSecondary)
        Me.grpPhoneNumbers.Controls.Add(Me.txtPhoneNumberMobile2)
        Me.grpPhoneNumbers.Controls.Add(Me.txtPhoneNumberMobile1)
        Me.grpPhoneNumbers.Controls.Add(Me.lblPhoneNumberMobile1)
        Me.grpPhoneNumbers.Controls.Add(Me.lblPhoneNumberPrimary)
        Me.grpPhoneNumbers.Controls.Add(Me.lblPhoneNumberMobile2)
        Me.grpPhoneNumbers.Controls.Add(Me.txtPhoneNumberPrimary)
        Me.grpPhoneNumbers.Location = New System.Drawing.Point(16, 102)
        Me.grpPhoneNumbers.Name = "grpPhoneNumbers"
        Me.grpPhoneNumbers.Size = New System.Drawing.Size(750, 150)
        Me.grpPhoneNumbers.TabIndex = 4
        Me.grpPhoneNumbers.TabStop = False
        Me.grpPhoneNumbers.Text = "Phone Numbers"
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
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(392, 72)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(23, 50)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 14
        Me.PictureBox1.TabStop = False
        '
        'lblPhoneNumberSecondary
        '
        Me.lblPhoneNumberSecondary.AutoSize = True
        Me.lblPhoneNumberSecondary.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhoneNumberSecondary.Location = New System.Drawing.Point(16, 51)
        Me.lblPhoneNumberSecondary.Name = "lblPhoneNumberSecondary"
        Me.lblPhoneNumberSecondary.Size = New System.Drawing.Size(138, 13)
        Me.lblPhoneNumberSecondary.TabIndex = 4
        Me.lblPhoneNumberSecondary.Text = "Phone Number - Secondary"
        Me.lblPhoneNumberSecondary.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPhoneNumberSecondary
        '
        Me.txtPhoneNumberSecondary.Location = New System.Drawing.Point(160, 48)
        Me.txtPhoneNumberSecondary.MaxLength = 30
        Me.txtPhoneNumberSecondary.Name = "txtPhoneNumberSecondary"
        Me.txtPhoneNumberSecondary.Size = New System.Drawing.Size(220, 20)
        Me.txtPhoneNumberSecondary.TabIndex = 5
        '
        'txtPhoneNumberMobile2
        '
        Me.txtPhoneNumberMobile2.Location = New System.Drawing.Point(160, 96)
        Me.txtPhoneNumberMobile2.MaxLength = 30
        Me.txtPhoneNumberMobile2.Name = "txtPhoneNumberMobile2"
        Me.txtPhoneNumberMobile2.Size = New System.Drawing.Size(220, 20)
        Me.txtPhoneNumberMobile2.TabIndex = 11
        '
        'txtPhoneNumberMobile1
        '
        Me.txtPhoneNumberMobile1.Location = New System.Drawing.Point(160, 72)
        Me.txtPhoneNumberMobile1.MaxLength = 30
        Me.txtPhoneNumberMobile1.Name = "txtPhoneNumberMobile1"
        Me.txtPhoneNumberMobile1.Size = New System.Drawing.Size(220, 20)
        Me.txtPhoneNumberMobile1.TabIndex = 9
        '
        'lblPhoneNumberMobile1
        '
        Me.lblPhoneNumberMobile1.AutoSize = True
        Me.lblPhoneNumberMobile1.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhoneNumberMobile1.Location = New System.Drawing.Point(16, 75)
        Me.lblPhoneNumberMobile1.Name = "lblPhoneNumberMobile1"
        Me.lblPhoneNumberMobile1.Size = New System.Drawing.Size(127, 13)
        Me.lblPhoneNumberMobile1.TabIndex = 8
        Me.lblPhoneNumberMobile1.Text = "Phone Number - Mobile 1"
        Me.lblPhoneNumberMobile1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPhoneNumberPrimary
        '
        Me.lblPhoneNumberPrimary.AutoSize = True
        Me.lblPhoneNumberPrimary.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhoneNumberPrimary.Location = New System.Drawing.Point(16, 27)
        Me.lblPhoneNumberPrimary.Name = "lblPhoneNumberPrimary"
        Me.lblPhoneNumberPrimary.Size = New System.Drawing.Size(121, 13)
        Me.lblPhoneNumberPrimary.TabIndex = 0
        Me.lblPhoneNumberPrimary.Text = "Phone Number - Primary"
        Me.lblPhoneNumberPrimary.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPhoneNumberMobile2
        '
        Me.lblPhoneNumberMobile2.AutoSize = True
        Me.lblPhoneNumberMobile2.BackColor = System.Drawing.SystemColors.Control
        Me.lblPhoneNumberMobile2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPhoneNumberMobile2.Location = New System.Drawing.Point(16, 99)
        Me.lblPhoneNumberMobile2.Name = "lblPhoneNumberMobile2"
        Me.lblPhoneNumberMobile2.Size = New System.Drawing.Size(127, 13)
        Me.lblPhoneNumberMobile2.TabIndex = 10
        Me.lblPhoneNumberMobile2.Text = "Phone Number - Mobile 2"
        Me.lblPhoneNumberMobile2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPhoneNumberPrimary
        '
        Me.txtPhoneNumberPrimary.Location = New System.Drawing.Point(160, 24)
        Me.txtPhoneNumberPrimary.MaxLength = 30
        Me.txtPhoneNumberPrimary.Name = "txtPhoneNumberPrimary"
        Me.txtPhoneNumberPrimary.Size = New System.Drawing.Size(220, 20)
        Me.txtPhoneNumberPrimary.TabIndex = 1
        '
        'grpServer
        '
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
        Me.grpServer.Size = New System.Drawing.Size(750, 150)
        Me.grpServer.TabIndex = 5
        Me.grpServer.TabStop = False
        Me.grpServer.Text = "Server"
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
        Me.txtServer2PortNumber.TabIndex = 20
        '
        'lblServer2PortSeperator
        '
        Me.lblServer2PortSeperator.AutoSize = True
        Me.lblServer2PortSeperator.BackColor = System.Drawing.SystemColors.Control
        Me.lblServer2PortSeperator.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblServer2PortSeperator.Location = New System.Drawing.Point(421, 73)
        Me.lblServer2PortSeperator.Name = "lblServer2PortSeperator"
        Me.lblServer2PortSeperator.Size = New System.Drawing.Size(10, 13)
        Me.lblServer2PortSeperator.TabIndex = 27
        Me.lblServer2PortSeperator.Text = ":"
        Me.lblServer2PortSeperator.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtServer1PortNumber
        '
        Me.txtServer1PortNumber.Location = New System.Drawing.Point(432, 40)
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
        Me.lblIPAddress.Location = New System.Drawing.Point(83, 22)
        Me.lblIPAddress.Name = "lblIPAddress"
        Me.lblIPAddress.Size = New System.Drawing.Size(58, 13)
        Me.lblIPAddress.TabIndex = 10
        Me.lblIPAddress.Text = "IP Address"
        Me.lblIPAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblServer2
        '
        Me.lblServer2.AutoSize = True
        Me.lblServer2.Location = New System.Drawing.Point(16, 73)
        Me.lblServer2.Name = "lblServer2"
        Me.lblServer2.Size = New System.Drawing.Size(47, 13)
        Me.lblServer2.TabIndex = 2
        Me.lblServer2.Text = "Server 2"
        '
        'lblServer1
        '
        Me.lblServer1.AutoSize = True
        Me.lblServer1.Location = New System.Drawing.Point(16, 43)
        Me.lblServer1.Name = "lblServer1"
        Me.lblServer1.Size = New System.Drawing.Size(47, 13)
        Me.lblServer1.TabIndex = 0
        Me.lblServer1.Text = "Server 1"
        '
        'lblPortNumber
        '
        Me.lblPortNumber.AutoSize = True
        Me.lblPortNumber.BackColor = System.Drawing.SystemColors.Control
        Me.lblPortNumber.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPortNumber.Location = New System.Drawing.Point(429, 22)
        Me.lblPortNumber.Name = "lblPortNumber"
        Me.lblPortNumber.Size = New System.Drawing.Size(66, 13)
        Me.lblPortNumber.TabIndex = 8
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
        Me.lblServer1PortSeperator.TabIndex = 18
        Me.lblServer1PortSeperator.Text = ":"
        Me.lblServer1PortSeperator.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtServer2URL
        '
        Me.txtServer2URL.Location = New System.Drawing.Point(80, 70)
        Me.txtServer2URL.MaxLength = 35
        Me.txtServer2URL.Name = "txtServer2URL"
        Me.txtServer2URL.Size = New System.Drawing.Size(340, 20)
        Me.txtServer2URL.TabIndex = 48
        '
        'txtServer1URL
        '
        Me.txtServer1URL.Location = New System.Drawing.Point(80, 40)
        Me.txtServer1URL.MaxLength = 35
        Me.txtServer1URL.Name = "txtServer1URL"
        Me.txtServer1URL.Size = New System.Drawing.Size(340, 20)
        Me.txtServer1URL.TabIndex = 47
        '
        'pageMediMinderClientPhoneServer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.grpServer)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpPhoneNumbers)
        Me.Name = "pageMediMinderClientPhoneServer"
        Me.Size = New System.Drawing.Size(800, 600)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPhoneNumbers.ResumeLayout(False)
        Me.grpPhoneNumbers.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpServer.ResumeLayout(False)
        Me.grpServer.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents lblClientAccountNumber As System.Windows.Forms.Label
    Friend WithEvents txtClientAccountNumber As System.Windows.Forms.TextBox
    Friend WithEvents grpPhoneNumbers As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblPhoneNumberSecondary As System.Windows.Forms.Label
    Friend WithEvents txtPhoneNumberSecondary As System.Windows.Forms.TextBox
    Friend WithEvents txtPhoneNumberMobile2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPhoneNumberMobile1 As System.Windows.Forms.TextBox
    Friend WithEvents lblPhoneNumberMobile1 As System.Windows.Forms.Label
    Friend WithEvents lblPhoneNumberPrimary As System.Windows.Forms.Label
    Friend WithEvents lblPhoneNumberMobile2 As System.Windows.Forms.Label
    Friend WithEvents txtPhoneNumberPrimary As System.Windows.Forms.TextBox
    Friend WithEvents grpServer As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents txtServer2PortNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblServer2PortSeperator As System.Windows.Forms.Label
    Friend WithEvents txtServer1PortNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblIPAddress As System.Windows.Forms.Label
    Friend WithEvents lblServer2 As System.Windows.Forms.Label
    Friend WithEvents lblServer1 As System.Windows.Forms.Label
    Friend WithEvents lblPortNumber As System.Windows.Forms.Label
    Friend WithEvents lblServer1PortSeperator As System.Windows.Forms.Label
    Friend WithEvents txtServer2URL As System.Windows.Forms.TextBox
    Friend WithEvents txtServer1URL As System.Windows.Forms.TextBox

End Class
