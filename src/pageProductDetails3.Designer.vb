<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pageProductDetails3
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(pageProductDetails3))
        Me.btnDefault = New System.Windows.Forms.Button()
        Me.pnlMainHeader = New System.Windows.Forms.Panel()
        Me.btnSendOptions = New System.Windows.Forms.Button()
        Me.btnCloseProductForms = New System.Windows.Forms.Button()
        Me.btnReceiveOptions = New System.Windows.Forms.Button()
        Me.btnHangUp = New System.Windows.Forms.Button()
        Me.lblProductName = New System.Windows.Forms.Label()
        Me.lblProductVersion = New System.Windows.Forms.Label()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.picProduct = New System.Windows.Forms.PictureBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlMainHeader.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picProduct, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnDefault
        '
        Me.btnDefault.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDefault.Image = My.Resources.Resources.Default24
        Me.btnDefault.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnDefault.Location = New System.Drawing.Point(700, 0)
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(80, 40)
        Me.btnDefault.TabIndex = 3
        Me.btnDefault.Text = "Default Values"
        Me.btnDefault.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.btnDefault, "Set all options to Default Value")
        Me.btnDefault.Visible = False
        '
        'pnlMainHeader
        '
        Me.pnlMainHeader.BackColor = System.Drawing.SystemColors.Control
        Me.pnlMainHeader.Controls.Add(Me.btnSendOptions)
        Me.pnlMainHeader.Controls.Add(Me.btnDefault)
        Me.pnlMainHeader.Controls.Add(Me.btnCloseProductForms)
        Me.pnlMainHeader.Controls.Add(Me.btnReceiveOptions)
        Me.pnlMainHeader.Controls.Add(Me.btnHangUp)
        Me.pnlMainHeader.Controls.Add(Me.lblProductName)
        Me.pnlMainHeader.Controls.Add(Me.lblProductVersion)
        Me.pnlMainHeader.Controls.Add(Me.picLogo)
        Me.pnlMainHeader.Controls.Add(Me.picProduct)
        Me.pnlMainHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMainHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlMainHeader.Name = "pnlMainHeader"
        Me.pnlMainHeader.Size = New System.Drawing.Size(980, 50)
        Me.pnlMainHeader.TabIndex = 0
        '
        'btnSendOptions
        '
        Me.btnSendOptions.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSendOptions.Image = CType(resources.GetObject("btnSendOptions.Image"), System.Drawing.Image)
        Me.btnSendOptions.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSendOptions.Location = New System.Drawing.Point(860, 0)
        Me.btnSendOptions.Name = "btnSendOptions"
        Me.btnSendOptions.Size = New System.Drawing.Size(80, 40)
        Me.btnSendOptions.TabIndex = 5
        Me.btnSendOptions.Text = "Send Options"
        Me.btnSendOptions.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.btnSendOptions, "Send Options to Product")
        '
        'btnCloseProductForms
        '
        Me.btnCloseProductForms.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCloseProductForms.BackColor = System.Drawing.Color.White
        Me.btnCloseProductForms.Image = CType(resources.GetObject("btnCloseProductForms.Image"), System.Drawing.Image)
        Me.btnCloseProductForms.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCloseProductForms.Location = New System.Drawing.Point(946, 0)
        Me.btnCloseProductForms.Name = "btnCloseProductForms"
        Me.btnCloseProductForms.Size = New System.Drawing.Size(32, 32)
        Me.btnCloseProductForms.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.btnCloseProductForms, "Close Product Details")
        Me.btnCloseProductForms.UseVisualStyleBackColor = False
        '
        'btnReceiveOptions
        '
        Me.btnReceiveOptions.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReceiveOptions.Image = CType(resources.GetObject("btnReceiveOptions.Image"), System.Drawing.Image)
        Me.btnReceiveOptions.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnReceiveOptions.Location = New System.Drawing.Point(780, 0)
        Me.btnReceiveOptions.Name = "btnReceiveOptions"
        Me.btnReceiveOptions.Size = New System.Drawing.Size(80, 40)
        Me.btnReceiveOptions.TabIndex = 4
        Me.btnReceiveOptions.Text = "Receive Options"
        Me.btnReceiveOptions.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.btnReceiveOptions, "Receive Options from product")
        '
        'btnHangUp
        '
        Me.btnHangUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnHangUp.Image = CType(resources.GetObject("btnHangUp.Image"), System.Drawing.Image)
        Me.btnHangUp.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnHangUp.Location = New System.Drawing.Point(620, 0)
        Me.btnHangUp.Name = "btnHangUp"
        Me.btnHangUp.Size = New System.Drawing.Size(80, 40)
        Me.btnHangUp.TabIndex = 2
        Me.btnHangUp.Text = "Hang Up"
        Me.btnHangUp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.btnHangUp, "Hang up the phone line")
        Me.btnHangUp.Visible = False
        '
        'lblProductName
        '
        Me.lblProductName.AutoSize = True
        Me.lblProductName.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblProductName.Location = New System.Drawing.Point(300, 1)
        Me.lblProductName.Name = "lblProductName"
        Me.lblProductName.Size = New System.Drawing.Size(86, 18)
        Me.lblProductName.TabIndex = 0
        Me.lblProductName.Text = "Panel Type"
        '
        'lblProductVersion
        '
        Me.lblProductVersion.AutoSize = True
        Me.lblProductVersion.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductVersion.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblProductVersion.Location = New System.Drawing.Point(303, 20)
        Me.lblProductVersion.Name = "lblProductVersion"
        Me.lblProductVersion.Size = New System.Drawing.Size(51, 15)
        Me.lblProductVersion.TabIndex = 1
        Me.lblProductVersion.Text = "Version "
        '
        'picLogo
        '
        Me.picLogo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picLogo.Location = New System.Drawing.Point(10, 2)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(160, 40)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLogo.TabIndex = 8
        Me.picLogo.TabStop = False
        '
        'picProduct
        '
        Me.picProduct.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picProduct.Location = New System.Drawing.Point(220, 2)
        Me.picProduct.Name = "picProduct"
        Me.picProduct.Size = New System.Drawing.Size(53, 40)
        Me.picProduct.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picProduct.TabIndex = 9
        Me.picProduct.TabStop = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 50)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeView1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer1.Size = New System.Drawing.Size(980, 550)
        Me.SplitContainer1.SplitterDistance = 185
        Me.SplitContainer1.SplitterWidth = 2
        Me.SplitContainer1.TabIndex = 1
        '
        'TreeView1
        '
        Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.ItemHeight = 18
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(183, 548)
        Me.TreeView1.TabIndex = 0
        '
        'pageProductDetails3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.pnlMainHeader)
        Me.Name = "pageProductDetails3"
        Me.Size = New System.Drawing.Size(980, 600)
        Me.pnlMainHeader.ResumeLayout(False)
        Me.pnlMainHeader.PerformLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picProduct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCloseProductForms As System.Windows.Forms.Button
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents btnDefault As System.Windows.Forms.Button
    Friend WithEvents btnReceiveOptions As System.Windows.Forms.Button
    Friend WithEvents pnlMainHeader As System.Windows.Forms.Panel
    Friend WithEvents btnSendOptions As System.Windows.Forms.Button
    Friend WithEvents btnHangUp As System.Windows.Forms.Button
    Friend WithEvents lblProductName As System.Windows.Forms.Label
    Friend WithEvents lblProductVersion As System.Windows.Forms.Label
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents picProduct As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
