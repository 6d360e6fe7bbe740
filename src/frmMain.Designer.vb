<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.MainMenu = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileNewDatabase = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileImportDatabase = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSaveCopyOfDatabase = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileUpdateDatabase = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileNewDatabaseSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFilePageSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePrintPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilePrintSeperator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuClient = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuClientDatabase = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuClientAddClient = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuClientDeleteClient = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuClientProductDetails = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCommport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSerialPortcboCommPort = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuModemString = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFindModem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFaxDefeatTiming = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpChangePassword = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuZenritroCommsHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblStatusText = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusBarComPort = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblStatusBaudRate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.HgfhToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AaasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pnlDisplay = New System.Windows.Forms.Panel()
        Me.MainMenu.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu
        '
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuClient, Me.mnuCommport, Me.mnuHelp})
        Me.MainMenu.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu.Name = "MainMenu"
        Me.MainMenu.Size = New System.Drawing.Size(992, 24)
        Me.MainMenu.TabIndex = 3
        Me.MainMenu.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNewDatabase, Me.mnuFileImportDatabase, Me.mnuFileSaveCopyOfDatabase, Me.mnuFileUpdateDatabase, Me.mnuFileNewDatabaseSeparator, Me.mnuFilePageSetup, Me.mnuFilePrintPreview, Me.mnuFilePrint, Me.mnuFilePrintSeperator, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuFileNewDatabase
        '
        Me.mnuFileNewDatabase.Image = CType(resources.GetObject("mnuFileNewDatabase.Image"), System.Drawing.Image)
        Me.mnuFileNewDatabase.Name = "mnuFileNewDatabase"
        Me.mnuFileNewDatabase.Size = New System.Drawing.Size(194, 22)
        Me.mnuFileNewDatabase.Text = "New Database"
        '
        'mnuFileImportDatabase
        '
        Me.mnuFileImportDatabase.Name = "mnuFileImportDatabase"
        Me.mnuFileImportDatabase.Size = New System.Drawing.Size(194, 22)
        Me.mnuFileImportDatabase.Text = "Import Database"
        '
        'mnuFileSaveCopyOfDatabase
        '
        Me.mnuFileSaveCopyOfDatabase.Image = My.Resources.Resources.saveHS
        Me.mnuFileSaveCopyOfDatabase.Name = "mnuFileSaveCopyOfDatabase"
        Me.mnuFileSaveCopyOfDatabase.Size = New System.Drawing.Size(194, 22)
        Me.mnuFileSaveCopyOfDatabase.Text = "Save Copy of Database"
        Me.mnuFileSaveCopyOfDatabase.Visible = False
        '
        'mnuFileUpdateDatabase
        '
        Me.mnuFileUpdateDatabase.Name = "mnuFileUpdateDatabase"
        Me.mnuFileUpdateDatabase.Size = New System.Drawing.Size(194, 22)
        Me.mnuFileUpdateDatabase.Text = "Update Database"
        Me.mnuFileUpdateDatabase.Visible = False
        '
        'mnuFileNewDatabaseSeparator
        '
        Me.mnuFileNewDatabaseSeparator.Name = "mnuFileNewDatabaseSeparator"
        Me.mnuFileNewDatabaseSeparator.Size = New System.Drawing.Size(191, 6)
        Me.mnuFileNewDatabaseSeparator.Visible = False
        '
        'mnuFilePageSetup
        '
        Me.mnuFilePageSetup.Image = CType(resources.GetObject("mnuFilePageSetup.Image"), System.Drawing.Image)
        Me.mnuFilePageSetup.Name = "mnuFilePageSetup"
        Me.mnuFilePageSetup.Size = New System.Drawing.Size(194, 22)
        Me.mnuFilePageSetup.Text = "Page Set&up"
        '
        'mnuFilePrintPreview
        '
        Me.mnuFilePrintPreview.Image = CType(resources.GetObject("mnuFilePrintPreview.Image"), System.Drawing.Image)
        Me.mnuFilePrintPreview.Name = "mnuFilePrintPreview"
        Me.mnuFilePrintPreview.Size = New System.Drawing.Size(194, 22)
        Me.mnuFilePrintPreview.Text = "Print Pre&view"
        '
        'mnuFilePrint
        '
        Me.mnuFilePrint.Image = CType(resources.GetObject("mnuFilePrint.Image"), System.Drawing.Image)
        Me.mnuFilePrint.Name = "mnuFilePrint"
        Me.mnuFilePrint.Size = New System.Drawing.Size(194, 22)
        Me.mnuFilePrint.Text = "&Print"
        '
        'mnuFilePrintSeperator
        '
        Me.mnuFilePrintSeperator.Name = "mnuFilePrintSeperator"
        Me.mnuFilePrintSeperator.Size = New System.Drawing.Size(191, 6)
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(194, 22)
        Me.mnuFileExit.Text = "E&xit"
        '
        'mnuClient
        '
        Me.mnuClient.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuClientDatabase, Me.mnuClientAddClient, Me.mnuClientDeleteClient, Me.mnuClientProductDetails})
        Me.mnuClient.Name = "mnuClient"
        Me.mnuClient.Size = New System.Drawing.Size(50, 20)
        Me.mnuClient.Text = "&Client"
        '
        'mnuClientDatabase
        '
        Me.mnuClientDatabase.Image = My.Resources.Resources.UserB16
        Me.mnuClientDatabase.Name = "mnuClientDatabase"
        Me.mnuClientDatabase.Size = New System.Drawing.Size(156, 22)
        Me.mnuClientDatabase.Text = "Client Database"
        '
        'mnuClientAddClient
        '
        Me.mnuClientAddClient.Image = My.Resources.Resources.AddNewItem16
        Me.mnuClientAddClient.Name = "mnuClientAddClient"
        Me.mnuClientAddClient.Size = New System.Drawing.Size(156, 22)
        Me.mnuClientAddClient.Text = "Add Client"
        '
        'mnuClientDeleteClient
        '
        Me.mnuClientDeleteClient.Image = My.Resources.Resources.DeleteItem16
        Me.mnuClientDeleteClient.Name = "mnuClientDeleteClient"
        Me.mnuClientDeleteClient.Size = New System.Drawing.Size(156, 22)
        Me.mnuClientDeleteClient.Text = "Delete Client"
        '
        'mnuClientProductDetails
        '
        Me.mnuClientProductDetails.Image = My.Resources.Resources.Options16
        Me.mnuClientProductDetails.Name = "mnuClientProductDetails"
        Me.mnuClientProductDetails.Size = New System.Drawing.Size(156, 22)
        Me.mnuClientProductDetails.Text = "Product Details"
        '
        'mnuCommport
        '
        Me.mnuCommport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSerialPortcboCommPort, Me.ToolStripSeparator1, Me.mnuModemString, Me.mnuFindModem, Me.mnuFaxDefeatTiming})
        Me.mnuCommport.Name = "mnuCommport"
        Me.mnuCommport.Size = New System.Drawing.Size(81, 20)
        Me.mnuCommport.Text = "Comm Port"
        '
        'mnuSerialPortcboCommPort
        '
        Me.mnuSerialPortcboCommPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.mnuSerialPortcboCommPort.Name = "mnuSerialPortcboCommPort"
        Me.mnuSerialPortcboCommPort.Size = New System.Drawing.Size(121, 23)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(178, 6)
        '
        'mnuModemString
        '
        Me.mnuModemString.Image = My.Resources.Resources.Modem16
        Me.mnuModemString.Name = "mnuModemString"
        Me.mnuModemString.Size = New System.Drawing.Size(181, 22)
        Me.mnuModemString.Text = "Modem String"
        '
        'mnuFindModem
        '
        Me.mnuFindModem.Name = "mnuFindModem"
        Me.mnuFindModem.Size = New System.Drawing.Size(181, 22)
        Me.mnuFindModem.Text = "Find Modem"
        Me.mnuFindModem.Visible = False
        '
        'mnuFaxDefeatTiming
        '
        Me.mnuFaxDefeatTiming.Image = My.Resources.Resources.Time16
        Me.mnuFaxDefeatTiming.Name = "mnuFaxDefeatTiming"
        Me.mnuFaxDefeatTiming.Size = New System.Drawing.Size(181, 22)
        Me.mnuFaxDefeatTiming.Text = "Fax Defeat Timing"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpChangePassword, Me.ToolStripSeparator2, Me.mnuZenritroCommsHelp, Me.mnuHelpAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHelpChangePassword
        '
        Me.mnuHelpChangePassword.Image = My.Resources.Resources.KeyHS
        Me.mnuHelpChangePassword.Name = "mnuHelpChangePassword"
        Me.mnuHelpChangePassword.Size = New System.Drawing.Size(169, 22)
        Me.mnuHelpChangePassword.Text = "Change Password"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(166, 6)
        '
        'mnuZenritroCommsHelp
        '
        Me.mnuZenritroCommsHelp.Name = "mnuZenritroCommsHelp"
        Me.mnuZenritroCommsHelp.Size = New System.Drawing.Size(169, 22)
        Me.mnuZenritroCommsHelp.Text = "ZenritroComms &Help"
        Me.mnuZenritroCommsHelp.Visible = False
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Size = New System.Drawing.Size(169, 22)
        Me.mnuHelpAbout.Text = "&About"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatusText, Me.StatusBarComPort, Me.lblStatusBaudRate})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 676)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(992, 22)
        Me.StatusStrip1.TabIndex = 17
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblStatusText
        '
        Me.lblStatusText.AutoSize = False
        Me.lblStatusText.Name = "lblStatusText"
        Me.lblStatusText.Size = New System.Drawing.Size(867, 17)
        Me.lblStatusText.Spring = True
        Me.lblStatusText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusBarComPort
        '
        Me.StatusBarComPort.AutoSize = True
        Me.StatusBarComPort.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.StatusBarComPort.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.StatusBarComPort.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.StatusBarComPort.Name = "StatusBarComPort"
        Me.StatusBarComPort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusBarComPort.Size = New System.Drawing.Size(50, 17)
        Me.StatusBarComPort.Text = "COM"
        '
        'lblStatusBaudRate
        '
        Me.lblStatusBaudRate.AutoSize = False
        Me.lblStatusBaudRate.Name = "lblStatusBaudRate"
        Me.lblStatusBaudRate.Size = New System.Drawing.Size(60, 17)
        '
        'SerialPort1
        '
        Me.SerialPort1.BaudRate = 19200
        '
        'HgfhToolStripMenuItem
        '
        Me.HgfhToolStripMenuItem.Name = "HgfhToolStripMenuItem"
        Me.HgfhToolStripMenuItem.Size = New System.Drawing.Size(32, 19)
        '
        'AaasToolStripMenuItem
        '
        Me.AaasToolStripMenuItem.Name = "AaasToolStripMenuItem"
        Me.AaasToolStripMenuItem.Size = New System.Drawing.Size(32, 19)
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(23, 23)
        '
        'pnlDisplay
        '
        Me.pnlDisplay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDisplay.Location = New System.Drawing.Point(0, 24)
        Me.pnlDisplay.Name = "pnlDisplay"
        Me.pnlDisplay.Size = New System.Drawing.Size(992, 652)
        Me.pnlDisplay.TabIndex = 18
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(992, 698)
        Me.Controls.Add(Me.pnlDisplay)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MainMenu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmMain"
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MainMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileNewDatabase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileImportDatabase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveCopyOfDatabase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileNewDatabaseSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClient As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClientDatabase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClientAddClient As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClientDeleteClient As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClientProductDetails As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCommport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSerialPortcboCommPort As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuModemString As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFindModem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpChangePassword As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuZenritroCommsHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusBarComPort As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents lblStatusText As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuFileUpdateDatabase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFaxDefeatTiming As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblStatusBaudRate As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents HgfhToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AaasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuFilePageSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePrintPreview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilePrintSeperator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pnlDisplay As System.Windows.Forms.Panel
End Class
