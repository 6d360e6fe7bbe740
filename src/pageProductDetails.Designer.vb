<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pageProductDetails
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(pageProductDetails))
        Me.btnCloseProductForms = New System.Windows.Forms.Button()
        Me.btnUploadEvents = New System.Windows.Forms.Button()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.btnDefault = New System.Windows.Forms.Button()
        Me.btnUpload = New System.Windows.Forms.Button()
        Me.pnlMainHeader = New System.Windows.Forms.Panel()
        Me.btnDownload = New System.Windows.Forms.Button()
        Me.btnHangUp = New System.Windows.Forms.Button()
        Me.lblProductName = New System.Windows.Forms.Label()
        Me.lblProductVersion = New System.Windows.Forms.Label()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMainHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCloseProductForms
        '
        Me.btnCloseProductForms.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCloseProductForms.BackColor = System.Drawing.Color.White
        Me.btnCloseProductForms.Image = CType(resources.GetObject("btnCloseProductForms.Image"), System.Drawing.Image)
        Me.btnCloseProductForms.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCloseProductForms.Location = New System.Drawing.Point(776, 0)
        Me.btnCloseProductForms.Name = "btnCloseProductForms"
        Me.btnCloseProductForms.Size = New System.Drawing.Size(21, 21)
        Me.btnCloseProductForms.TabIndex = 7
        Me.btnCloseProductForms.UseVisualStyleBackColor = False
        '
        'btnUploadEvents
        '
        Me.btnUploadEvents.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUploadEvents.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnUploadEvents.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnUploadEvents.Location = New System.Drawing.Point(528, 0)
        Me.btnUploadEvents.Name = "btnUploadEvents"
        Me.btnUploadEvents.Size = New System.Drawing.Size(80, 35)
        Me.btnUploadEvents.TabIndex = 4
        Me.btnUploadEvents.Text = "Upload Events from Panel"
        '
        'picLogo
        '
        Me.picLogo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picLogo.Location = New System.Drawing.Point(168, 0)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(100, 40)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLogo.TabIndex = 8
        Me.picLogo.TabStop = False
        '
        'TabControl1
        '
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.ItemSize = New System.Drawing.Size(0, 18)
        Me.TabControl1.Location = New System.Drawing.Point(0, 40)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(800, 560)
        Me.TabControl1.TabIndex = 0
        '
        'btnDefault
        '
        Me.btnDefault.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDefault.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnDefault.Location = New System.Drawing.Point(80, 0)
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(80, 35)
        Me.btnDefault.TabIndex = 1
        Me.btnDefault.Text = "Default"
        Me.btnDefault.Visible = False
        '
        'btnUpload
        '
        Me.btnUpload.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpload.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnUpload.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnUpload.Location = New System.Drawing.Point(608, 0)
        Me.btnUpload.Name = "btnUpload"
        Me.btnUpload.Size = New System.Drawing.Size(80, 35)
        Me.btnUpload.TabIndex = 5
        Me.btnUpload.Text = "Upload from Panel"
        '
        'pnlMainHeader
        '
        Me.pnlMainHeader.BackColor = System.Drawing.SystemColors.Control
        Me.pnlMainHeader.Controls.Add(Me.btnDefault)
        Me.pnlMainHeader.Controls.Add(Me.picLogo)
        Me.pnlMainHeader.Controls.Add(Me.btnCloseProductForms)
        Me.pnlMainHeader.Controls.Add(Me.btnUploadEvents)
        Me.pnlMainHeader.Controls.Add(Me.btnUpload)
        Me.pnlMainHeader.Controls.Add(Me.btnDownload)
        Me.pnlMainHeader.Controls.Add(Me.btnHangUp)
        Me.pnlMainHeader.Controls.Add(Me.lblProductName)
        Me.pnlMainHeader.Controls.Add(Me.lblProductVersion)
        Me.pnlMainHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMainHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlMainHeader.Name = "pnlMainHeader"
        Me.pnlMainHeader.Size = New System.Drawing.Size(800, 40)
        Me.pnlMainHeader.TabIndex = 2
        '
        'btnDownload
        '
        Me.btnDownload.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDownload.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDownload.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnDownload.Location = New System.Drawing.Point(688, 0)
        Me.btnDownload.Name = "btnDownload"
        Me.btnDownload.Size = New System.Drawing.Size(80, 35)
        Me.btnDownload.TabIndex = 6
        Me.btnDownload.Text = "Download to Panel"
        '
        'btnHangUp
        '
        Me.btnHangUp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnHangUp.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnHangUp.Location = New System.Drawing.Point(0, 0)
        Me.btnHangUp.Name = "btnHangUp"
        Me.btnHangUp.Size = New System.Drawing.Size(80, 35)
        Me.btnHangUp.TabIndex = 0
        Me.btnHangUp.Text = "Hang Up"
        Me.btnHangUp.Visible = False
        '
        'lblProductName
        '
        Me.lblProductName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblProductName.Location = New System.Drawing.Point(344, 0)
        Me.lblProductName.Name = "lblProductName"
        Me.lblProductName.Size = New System.Drawing.Size(200, 16)
        Me.lblProductName.TabIndex = 2
        Me.lblProductName.Text = "Panel Type"
        '
        'lblProductVersion
        '
        Me.lblProductVersion.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblProductVersion.Location = New System.Drawing.Point(344, 16)
        Me.lblProductVersion.Name = "lblProductVersion"
        Me.lblProductVersion.Size = New System.Drawing.Size(200, 16)
        Me.lblProductVersion.TabIndex = 3
        Me.lblProductVersion.Text = "Version "
        '
        'pageProductDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.pnlMainHeader)
        Me.Name = "pageProductDetails"
        Me.Size = New System.Drawing.Size(800, 600)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMainHeader.ResumeLayout(False)
        Me.pnlMainHeader.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCloseProductForms As Button
    Friend WithEvents btnUploadEvents As Button
    Friend WithEvents picLogo As PictureBox
    Public WithEvents TabControl1 As TabControl
    Friend WithEvents btnDefault As Button
    Friend WithEvents btnUpload As Button
    Friend WithEvents pnlMainHeader As Panel
    Friend WithEvents btnDownload As Button
    Friend WithEvents btnHangUp As Button
    Friend WithEvents lblProductName As Label
    Friend WithEvents lblProductVersion As Label
End Class
