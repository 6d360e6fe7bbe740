<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pageUDLoad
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
        Me.grpDialingControl = New System.Windows.Forms.GroupBox()
        Me.chkEnableManualDialControl = New System.Windows.Forms.CheckBox()
        Me.txtModemComms = New System.Windows.Forms.TextBox()
        Me.lblPercentComplete = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.btnHangUp = New System.Windows.Forms.Button()
        Me.lblStatusBar = New System.Windows.Forms.Label()
        Me.tmrRetry = New System.Windows.Forms.Timer(Me.components)
        Me.ConnectDisplay1 = New MideRex.ConnectDisplay()
        Me.picDialControlType = New System.Windows.Forms.PictureBox()
        Me.btnRedial = New System.Windows.Forms.Button()
        Me.grpDialingControl.SuspendLayout()
        CType(Me.picDialControlType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpDialingControl
        '
        Me.grpDialingControl.Controls.Add(Me.picDialControlType)
        Me.grpDialingControl.Controls.Add(Me.chkEnableManualDialControl)
        Me.grpDialingControl.Controls.Add(Me.btnRedial)
        Me.grpDialingControl.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpDialingControl.Location = New System.Drawing.Point(249, 255)
        Me.grpDialingControl.Name = "grpDialingControl"
        Me.grpDialingControl.Size = New System.Drawing.Size(240, 112)
        Me.grpDialingControl.TabIndex = 25
        Me.grpDialingControl.TabStop = False
        Me.grpDialingControl.Text = "Manual Fax Defeat"
        Me.grpDialingControl.Visible = False
        '
        'chkEnableManualDialControl
        '
        Me.chkEnableManualDialControl.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkEnableManualDialControl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkEnableManualDialControl.Location = New System.Drawing.Point(20, 30)
        Me.chkEnableManualDialControl.Name = "chkEnableManualDialControl"
        Me.chkEnableManualDialControl.Size = New System.Drawing.Size(160, 16)
        Me.chkEnableManualDialControl.TabIndex = 17
        Me.chkEnableManualDialControl.Text = "Enable Manual Fax Defeat"
        '
        'txtModemComms
        '
        Me.txtModemComms.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.txtModemComms.Location = New System.Drawing.Point(119, 400)
        Me.txtModemComms.Multiline = True
        Me.txtModemComms.Name = "txtModemComms"
        Me.txtModemComms.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtModemComms.Size = New System.Drawing.Size(500, 130)
        Me.txtModemComms.TabIndex = 24
        '
        'lblPercentComplete
        '
        Me.lblPercentComplete.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPercentComplete.Location = New System.Drawing.Point(623, 139)
        Me.lblPercentComplete.Name = "lblPercentComplete"
        Me.lblPercentComplete.Size = New System.Drawing.Size(40, 16)
        Me.lblPercentComplete.TabIndex = 23
        Me.lblPercentComplete.Text = "0%"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ProgressBar1.Location = New System.Drawing.Point(119, 134)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(500, 24)
        Me.ProgressBar1.TabIndex = 22
        '
        'btnHangUp
        '
        Me.btnHangUp.BackColor = System.Drawing.SystemColors.Control
        Me.btnHangUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnHangUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnHangUp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnHangUp.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnHangUp.Location = New System.Drawing.Point(289, 185)
        Me.btnHangUp.Name = "btnHangUp"
        Me.btnHangUp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnHangUp.Size = New System.Drawing.Size(160, 40)
        Me.btnHangUp.TabIndex = 20
        Me.btnHangUp.Text = "Close"
        Me.btnHangUp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnHangUp.UseVisualStyleBackColor = True
        '
        'lblStatusBar
        '
        Me.lblStatusBar.BackColor = System.Drawing.SystemColors.Control
        Me.lblStatusBar.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStatusBar.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.lblStatusBar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStatusBar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblStatusBar.Location = New System.Drawing.Point(117, 110)
        Me.lblStatusBar.Name = "lblStatusBar"
        Me.lblStatusBar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStatusBar.Size = New System.Drawing.Size(566, 17)
        Me.lblStatusBar.TabIndex = 21
        Me.lblStatusBar.Text = "StatusBar"
        '
        'ConnectDisplay1
        '
        Me.ConnectDisplay1.AutoSize = True
        Me.ConnectDisplay1.Location = New System.Drawing.Point(184, 24)
        Me.ConnectDisplay1.Name = "ConnectDisplay1"
        Me.ConnectDisplay1.Size = New System.Drawing.Size(507, 53)
        Me.ConnectDisplay1.TabIndex = 26
        '
        'picDialControlType
        '
        Me.picDialControlType.Image = My.Resources.Resources.Fax
        Me.picDialControlType.Location = New System.Drawing.Point(90, 54)
        Me.picDialControlType.Name = "picDialControlType"
        Me.picDialControlType.Size = New System.Drawing.Size(60, 50)
        Me.picDialControlType.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDialControlType.TabIndex = 27
        Me.picDialControlType.TabStop = False
        '
        'btnRedial
        '
        Me.btnRedial.Image = My.Resources.Resources.PhoneHangUp
        Me.btnRedial.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnRedial.Location = New System.Drawing.Point(59, 65)
        Me.btnRedial.Name = "btnRedial"
        Me.btnRedial.Size = New System.Drawing.Size(120, 35)
        Me.btnRedial.TabIndex = 18
        Me.btnRedial.Text = "Hang Up"
        Me.btnRedial.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnRedial.Visible = False
        '
        'pageUDLoad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ConnectDisplay1)
        Me.Controls.Add(Me.grpDialingControl)
        Me.Controls.Add(Me.txtModemComms)
        Me.Controls.Add(Me.lblPercentComplete)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.btnHangUp)
        Me.Controls.Add(Me.lblStatusBar)
        Me.Name = "pageUDLoad"
        Me.Size = New System.Drawing.Size(800, 600)
        Me.grpDialingControl.ResumeLayout(False)
        Me.grpDialingControl.PerformLayout()
        CType(Me.picDialControlType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpDialingControl As System.Windows.Forms.GroupBox
    Friend WithEvents chkEnableManualDialControl As System.Windows.Forms.CheckBox
    Friend WithEvents btnRedial As System.Windows.Forms.Button
    Friend WithEvents txtModemComms As System.Windows.Forms.TextBox
    Friend WithEvents lblPercentComplete As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Public WithEvents btnHangUp As System.Windows.Forms.Button
    Public WithEvents lblStatusBar As System.Windows.Forms.Label
    Public WithEvents tmrRetry As System.Windows.Forms.Timer
    Friend WithEvents ConnectDisplay1 As MideRex.ConnectDisplay
    Friend WithEvents picDialControlType As System.Windows.Forms.PictureBox

End Class
