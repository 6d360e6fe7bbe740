<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblVisitOurWeb As System.Windows.Forms.Label
    Friend WithEvents llbWeb As System.Windows.Forms.LinkLabel
    Friend WithEvents llbEmail As System.Windows.Forms.LinkLabel
    Friend WithEvents picZensavio As System.Windows.Forms.PictureBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lblCopyright = New System.Windows.Forms.Label()
        Me.lblVisitOurWeb = New System.Windows.Forms.Label()
        Me.llbWeb = New System.Windows.Forms.LinkLabel()
        Me.llbEmail = New System.Windows.Forms.LinkLabel()
        Me.picZensavio = New System.Windows.Forms.PictureBox()
        CType(Me.picZensavio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTitle.Location = New System.Drawing.Point(248, 12)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(160, 24)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Text = "Application Title"
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblVersion.Location = New System.Drawing.Point(256, 60)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(97, 13)
        Me.lblVersion.TabIndex = 2
        Me.lblVersion.Text = "Application Version"
        '
        'lblDescription
        '
        Me.lblDescription.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDescription.Location = New System.Drawing.Point(256, 136)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(350, 32)
        Me.lblDescription.TabIndex = 3
        Me.lblDescription.Text = "Application Description"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnOK.Location = New System.Drawing.Point(528, 240)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        '
        'lblCopyright
        '
        Me.lblCopyright.AutoSize = True
        Me.lblCopyright.ForeColor = System.Drawing.Color.Red
        Me.lblCopyright.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCopyright.Location = New System.Drawing.Point(256, 76)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(106, 13)
        Me.lblCopyright.TabIndex = 5
        Me.lblCopyright.Text = "Application Copyright"
        '
        'lblVisitOurWeb
        '
        Me.lblVisitOurWeb.Location = New System.Drawing.Point(256, 176)
        Me.lblVisitOurWeb.Name = "lblVisitOurWeb"
        Me.lblVisitOurWeb.Size = New System.Drawing.Size(350, 32)
        Me.lblVisitOurWeb.TabIndex = 6
        Me.lblVisitOurWeb.Text = "Visit our web"
        '
        'llbWeb
        '
        Me.llbWeb.LinkArea = New System.Windows.Forms.LinkArea(5, 25)
        Me.llbWeb.Location = New System.Drawing.Point(256, 216)
        Me.llbWeb.Name = "llbWeb"
        Me.llbWeb.Size = New System.Drawing.Size(192, 16)
        Me.llbWeb.TabIndex = 7
        Me.llbWeb.TabStop = True
        Me.llbWeb.Text = "Web: www.vendor.example"
        Me.llbWeb.UseCompatibleTextRendering = True
        '
        'llbEmail
        '
        Me.llbEmail.LinkArea = New System.Windows.Forms.LinkArea(7, 30)
        Me.llbEmail.Location = New System.Drawing.Point(256, 240)
        Me.llbEmail.Name = "llbEmail"
        Me.llbEmail.Size = New System.Drawing.Size(192, 16)
        Me.llbEmail.TabIndex = 8
        Me.llbEmail.TabStop = True
        Me.llbEmail.Text = "Email: sales@vendor.example"
        Me.llbEmail.UseCompatibleTextRendering = True
        '
        'picZensavio
        '
        Me.picZensavio.Image = CType(resources.GetObject("picZensavio.Image"), System.Drawing.Image)
        Me.picZensavio.Location = New System.Drawing.Point(0, 0)
        Me.picZensavio.Name = "picZensavio"
        Me.picZensavio.Size = New System.Drawing.Size(244, 272)
        Me.picZensavio.TabIndex = 9
        Me.picZensavio.TabStop = False
        '
        'frmAbout
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnOK
        Me.ClientSize = New System.Drawing.Size(618, 272)
        Me.Controls.Add(Me.llbEmail)
        Me.Controls.Add(Me.llbWeb)
        Me.Controls.Add(Me.lblVisitOurWeb)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.picZensavio)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About ..."
        CType(Me.picZensavio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
