<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class pageMelnoLixMediV1DoorbellTunes
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(pageMelnoLixMediV1DoorbellTunes))
        Me.lblTuneProgramming = New System.Windows.Forms.Label()
        Me.txtTune3 = New System.Windows.Forms.TextBox()
        Me.txtTune2 = New System.Windows.Forms.TextBox()
        Me.txtTune1 = New System.Windows.Forms.TextBox()
        Me.lblMelodyDoorbell3 = New System.Windows.Forms.Label()
        Me.lblTune = New System.Windows.Forms.Label()
        Me.txtTuneTempo3 = New System.Windows.Forms.TextBox()
        Me.txtTuneTempo2 = New System.Windows.Forms.TextBox()
        Me.txtTuneTempo1 = New System.Windows.Forms.TextBox()
        Me.lblMelodyDoorbell2 = New System.Windows.Forms.Label()
        Me.lblMelodyDoorbell1 = New System.Windows.Forms.Label()
        Me.lblTempo = New System.Windows.Forms.Label()
        Me.btnPlayMelody1 = New System.Windows.Forms.Button()
        Me.btnPlayMelody2 = New System.Windows.Forms.Button()
        Me.btnPlayMelody3 = New System.Windows.Forms.Button()
        Me.grpDoorbell = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.picRadioDoorbell = New System.Windows.Forms.PictureBox()
        Me.grpDoorbell.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRadioDoorbell, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTuneProgramming
        '
        Me.lblTuneProgramming.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTuneProgramming.Location = New System.Drawing.Point(226, 195)
        Me.lblTuneProgramming.Name = "lblTuneProgramming"
        Me.lblTuneProgramming.Size = New System.Drawing.Size(248, 176)
        Me.lblTuneProgramming.TabIndex = 14
        '
        'txtTune3
        '
        Me.txtTune3.Location = New System.Drawing.Point(131, 92)
        Me.txtTune3.MaxLength = 50
        Me.txtTune3.Name = "txtTune3"
        Me.txtTune3.Size = New System.Drawing.Size(408, 20)
        Me.txtTune3.TabIndex = 11
        '
        'txtTune2
        '
        Me.txtTune2.Location = New System.Drawing.Point(131, 66)
        Me.txtTune2.MaxLength = 50
        Me.txtTune2.Name = "txtTune2"
        Me.txtTune2.Size = New System.Drawing.Size(408, 20)
        Me.txtTune2.TabIndex = 7
        '
        'txtTune1
        '
        Me.txtTune1.Location = New System.Drawing.Point(131, 40)
        Me.txtTune1.MaxLength = 50
        Me.txtTune1.Name = "txtTune1"
        Me.txtTune1.Size = New System.Drawing.Size(408, 20)
        Me.txtTune1.TabIndex = 3
        '
        'lblMelodyDoorbell3
        '
        Me.lblMelodyDoorbell3.BackColor = System.Drawing.SystemColors.Control
        Me.lblMelodyDoorbell3.Location = New System.Drawing.Point(20, 92)
        Me.lblMelodyDoorbell3.Name = "lblMelodyDoorbell3"
        Me.lblMelodyDoorbell3.Size = New System.Drawing.Size(110, 20)
        Me.lblMelodyDoorbell3.TabIndex = 10
        Me.lblMelodyDoorbell3.Text = "Melody - Doorbell 3"
        Me.lblMelodyDoorbell3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTune
        '
        Me.lblTune.BackColor = System.Drawing.SystemColors.Control
        Me.lblTune.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblTune.Location = New System.Drawing.Point(128, 17)
        Me.lblTune.Name = "lblTune"
        Me.lblTune.Size = New System.Drawing.Size(55, 20)
        Me.lblTune.TabIndex = 0
        Me.lblTune.Text = "Tune"
        Me.lblTune.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTuneTempo3
        '
        Me.txtTuneTempo3.Location = New System.Drawing.Point(553, 92)
        Me.txtTuneTempo3.MaxLength = 3
        Me.txtTuneTempo3.Name = "txtTuneTempo3"
        Me.txtTuneTempo3.Size = New System.Drawing.Size(40, 20)
        Me.txtTuneTempo3.TabIndex = 12
        '
        'txtTuneTempo2
        '
        Me.txtTuneTempo2.Location = New System.Drawing.Point(553, 66)
        Me.txtTuneTempo2.MaxLength = 3
        Me.txtTuneTempo2.Name = "txtTuneTempo2"
        Me.txtTuneTempo2.Size = New System.Drawing.Size(40, 20)
        Me.txtTuneTempo2.TabIndex = 8
        '
        'txtTuneTempo1
        '
        Me.txtTuneTempo1.Location = New System.Drawing.Point(553, 40)
        Me.txtTuneTempo1.MaxLength = 3
        Me.txtTuneTempo1.Name = "txtTuneTempo1"
        Me.txtTuneTempo1.Size = New System.Drawing.Size(40, 20)
        Me.txtTuneTempo1.TabIndex = 4
        '
        'lblMelodyDoorbell2
        '
        Me.lblMelodyDoorbell2.BackColor = System.Drawing.SystemColors.Control
        Me.lblMelodyDoorbell2.Location = New System.Drawing.Point(20, 66)
        Me.lblMelodyDoorbell2.Name = "lblMelodyDoorbell2"
        Me.lblMelodyDoorbell2.Size = New System.Drawing.Size(110, 20)
        Me.lblMelodyDoorbell2.TabIndex = 6
        Me.lblMelodyDoorbell2.Text = "Melody - Doorbell 2"
        Me.lblMelodyDoorbell2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMelodyDoorbell1
        '
        Me.lblMelodyDoorbell1.BackColor = System.Drawing.SystemColors.Control
        Me.lblMelodyDoorbell1.Location = New System.Drawing.Point(20, 40)
        Me.lblMelodyDoorbell1.Name = "lblMelodyDoorbell1"
        Me.lblMelodyDoorbell1.Size = New System.Drawing.Size(105, 20)
        Me.lblMelodyDoorbell1.TabIndex = 2
        Me.lblMelodyDoorbell1.Text = "Melody - Doorbell 1"
        Me.lblMelodyDoorbell1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTempo
        '
        Me.lblTempo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTempo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblTempo.Location = New System.Drawing.Point(550, 17)
        Me.lblTempo.Name = "lblTempo"
        Me.lblTempo.Size = New System.Drawing.Size(55, 20)
        Me.lblTempo.TabIndex = 1
        Me.lblTempo.Text = "Tempo"
        Me.lblTempo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnPlayMelody1
        '
        Me.btnPlayMelody1.Image = CType(resources.GetObject("btnPlayMelody1.Image"), System.Drawing.Image)
        Me.btnPlayMelody1.Location = New System.Drawing.Point(610, 40)
        Me.btnPlayMelody1.Name = "btnPlayMelody1"
        Me.btnPlayMelody1.Size = New System.Drawing.Size(56, 22)
        Me.btnPlayMelody1.TabIndex = 5
        Me.btnPlayMelody1.Text = "Play"
        Me.btnPlayMelody1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPlayMelody1.UseVisualStyleBackColor = True
        '
        'btnPlayMelody2
        '
        Me.btnPlayMelody2.Image = CType(resources.GetObject("btnPlayMelody2.Image"), System.Drawing.Image)
        Me.btnPlayMelody2.Location = New System.Drawing.Point(610, 66)
        Me.btnPlayMelody2.Name = "btnPlayMelody2"
        Me.btnPlayMelody2.Size = New System.Drawing.Size(56, 22)
        Me.btnPlayMelody2.TabIndex = 9
        Me.btnPlayMelody2.Text = "Play"
        Me.btnPlayMelody2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPlayMelody2.UseVisualStyleBackColor = True
        '
        'btnPlayMelody3
        '
        Me.btnPlayMelody3.Image = CType(resources.GetObject("btnPlayMelody3.Image"), System.Drawing.Image)
        Me.btnPlayMelody3.Location = New System.Drawing.Point(610, 92)
        Me.btnPlayMelody3.Name = "btnPlayMelody3"
        Me.btnPlayMelody3.Size = New System.Drawing.Size(56, 22)
        Me.btnPlayMelody3.TabIndex = 13
        Me.btnPlayMelody3.Text = "Play"
        Me.btnPlayMelody3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPlayMelody3.UseVisualStyleBackColor = True
        '
        'grpDoorbell
        '
        Me.grpDoorbell.Controls.Add(Me.PictureBox1)
        Me.grpDoorbell.Controls.Add(Me.picRadioDoorbell)
        Me.grpDoorbell.Controls.Add(Me.lblMelodyDoorbell1)
        Me.grpDoorbell.Controls.Add(Me.btnPlayMelody3)
        Me.grpDoorbell.Controls.Add(Me.lblTempo)
        Me.grpDoorbell.Controls.Add(Me.btnPlayMelody2)
        Me.grpDoorbell.Controls.Add(Me.lblMelodyDoorbell2)
        Me.grpDoorbell.Controls.Add(Me.btnPlayMelody1)
        Me.grpDoorbell.Controls.Add(Me.txtTuneTempo1)
        Me.grpDoorbell.Controls.Add(Me.txtTuneTempo2)
        Me.grpDoorbell.Controls.Add(Me.lblTuneProgramming)
        Me.grpDoorbell.Controls.Add(Me.txtTuneTempo3)
        Me.grpDoorbell.Controls.Add(Me.txtTune3)
        Me.grpDoorbell.Controls.Add(Me.lblTune)
        Me.grpDoorbell.Controls.Add(Me.txtTune2)
        Me.grpDoorbell.Controls.Add(Me.lblMelodyDoorbell3)
        Me.grpDoorbell.Controls.Add(Me.txtTune1)
        Me.grpDoorbell.Location = New System.Drawing.Point(16, 16)
        Me.grpDoorbell.Name = "grpDoorbell"
        Me.grpDoorbell.Size = New System.Drawing.Size(750, 554)
        Me.grpDoorbell.TabIndex = 238
        Me.grpDoorbell.TabStop = False
        Me.grpDoorbell.Text = "Doorbell"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(566, 195)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 100)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 239
        Me.PictureBox1.TabStop = False
        '
        'picRadioDoorbell
        '
        Me.picRadioDoorbell.Image = Global.MideRex.My.Resources.Resources.RadioDoorbell
        Me.picRadioDoorbell.Location = New System.Drawing.Point(26, 195)
        Me.picRadioDoorbell.Name = "picRadioDoorbell"
        Me.picRadioDoorbell.Size = New System.Drawing.Size(58, 90)
        Me.picRadioDoorbell.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRadioDoorbell.TabIndex = 238
        Me.picRadioDoorbell.TabStop = False
        '
        'pageMediCallDoorBell
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.grpDoorbell)
        Me.Name = "pageMediCallDoorBell"
        Me.Size = New System.Drawing.Size(800, 600)
        Me.grpDoorbell.ResumeLayout(False)
        Me.grpDoorbell.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRadioDoorbell, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTuneProgramming As System.Windows.Forms.Label
    Friend WithEvents txtTune3 As System.Windows.Forms.TextBox
    Friend WithEvents txtTune2 As System.Windows.Forms.TextBox
    Friend WithEvents txtTune1 As System.Windows.Forms.TextBox
    Friend WithEvents lblMelodyDoorbell3 As System.Windows.Forms.Label
    Friend WithEvents lblTune As System.Windows.Forms.Label
    Friend WithEvents txtTuneTempo3 As System.Windows.Forms.TextBox
    Friend WithEvents txtTuneTempo2 As System.Windows.Forms.TextBox
    Friend WithEvents txtTuneTempo1 As System.Windows.Forms.TextBox
    Friend WithEvents lblMelodyDoorbell2 As System.Windows.Forms.Label
    Friend WithEvents lblMelodyDoorbell1 As System.Windows.Forms.Label
    Friend WithEvents lblTempo As System.Windows.Forms.Label
    Friend WithEvents btnPlayMelody1 As System.Windows.Forms.Button
    Friend WithEvents btnPlayMelody2 As System.Windows.Forms.Button
    Friend WithEvents btnPlayMelody3 As System.Windows.Forms.Button
    Friend WithEvents grpDoorbell As System.Windows.Forms.GroupBox
    Friend WithEvents picRadioDoorbell As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
