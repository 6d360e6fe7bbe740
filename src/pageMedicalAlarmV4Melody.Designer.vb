<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pageMedicalAlarmV4Melody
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(pageMedicalAlarmV4Melody))
        Me.lblTuneProgramming = New System.Windows.Forms.Label()
        Me.txtMelodyDoorbell3Tune = New System.Windows.Forms.TextBox()
        Me.txtMelodyDoorbell2Tune = New System.Windows.Forms.TextBox()
        Me.txtMelodyDoorbell1Tune = New System.Windows.Forms.TextBox()
        Me.lblMelodyRing = New System.Windows.Forms.Label()
        Me.lblMelodyDoorbell3 = New System.Windows.Forms.Label()
        Me.lblTune = New System.Windows.Forms.Label()
        Me.txtMelodyDoorbell3Tempo = New System.Windows.Forms.TextBox()
        Me.txtMelodyDoorbell2Tempo = New System.Windows.Forms.TextBox()
        Me.txtMelodyDoorbell1Tempo = New System.Windows.Forms.TextBox()
        Me.lblMelodyDoorbell2 = New System.Windows.Forms.Label()
        Me.lblMelodyDoorbell1 = New System.Windows.Forms.Label()
        Me.lblTempo = New System.Windows.Forms.Label()
        Me.txtMelodyRingTune = New System.Windows.Forms.TextBox()
        Me.txtMelodyRingTempo = New System.Windows.Forms.TextBox()
        Me.btnPlayMelody2 = New System.Windows.Forms.Button()
        Me.btnPlayMelody3 = New System.Windows.Forms.Button()
        Me.btnPlayMelody4 = New System.Windows.Forms.Button()
        Me.grpMelody = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnPlayMelody1 = New System.Windows.Forms.Button()
        Me.picRadioDoorbell = New System.Windows.Forms.PictureBox()
        Me.grpMelody.SuspendLayout()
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
        Me.lblTuneProgramming.TabIndex = 18
        '
        'txtMelodyDoorbell3Tune
        '
        Me.txtMelodyDoorbell3Tune.Location = New System.Drawing.Point(131, 92)
        Me.txtMelodyDoorbell3Tune.MaxLength = 50
        Me.txtMelodyDoorbell3Tune.Name = "txtMelodyDoorbell3Tune"
        Me.txtMelodyDoorbell3Tune.Size = New System.Drawing.Size(408, 20)
        Me.txtMelodyDoorbell3Tune.TabIndex = 11
        '
        'txtMelodyDoorbell2Tune
        '
        Me.txtMelodyDoorbell2Tune.Location = New System.Drawing.Point(131, 66)
        Me.txtMelodyDoorbell2Tune.MaxLength = 50
        Me.txtMelodyDoorbell2Tune.Name = "txtMelodyDoorbell2Tune"
        Me.txtMelodyDoorbell2Tune.Size = New System.Drawing.Size(408, 20)
        Me.txtMelodyDoorbell2Tune.TabIndex = 7
        '
        'txtMelodyDoorbell1Tune
        '
        Me.txtMelodyDoorbell1Tune.Location = New System.Drawing.Point(131, 40)
        Me.txtMelodyDoorbell1Tune.MaxLength = 50
        Me.txtMelodyDoorbell1Tune.Name = "txtMelodyDoorbell1Tune"
        Me.txtMelodyDoorbell1Tune.Size = New System.Drawing.Size(408, 20)
        Me.txtMelodyDoorbell1Tune.TabIndex = 3
        '
        'lblMelodyRing
        '
        Me.lblMelodyRing.BackColor = System.Drawing.SystemColors.Control
        Me.lblMelodyRing.Location = New System.Drawing.Point(20, 118)
        Me.lblMelodyRing.Name = "lblMelodyRing"
        Me.lblMelodyRing.Size = New System.Drawing.Size(110, 20)
        Me.lblMelodyRing.TabIndex = 14
        Me.lblMelodyRing.Text = "Melody - Ring"
        Me.lblMelodyRing.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'txtMelodyDoorbell3Tempo
        '
        Me.txtMelodyDoorbell3Tempo.Location = New System.Drawing.Point(553, 92)
        Me.txtMelodyDoorbell3Tempo.MaxLength = 3
        Me.txtMelodyDoorbell3Tempo.Name = "txtMelodyDoorbell3Tempo"
        Me.txtMelodyDoorbell3Tempo.Size = New System.Drawing.Size(40, 20)
        Me.txtMelodyDoorbell3Tempo.TabIndex = 12
        '
        'txtMelodyDoorbell2Tempo
        '
        Me.txtMelodyDoorbell2Tempo.Location = New System.Drawing.Point(553, 66)
        Me.txtMelodyDoorbell2Tempo.MaxLength = 3
        Me.txtMelodyDoorbell2Tempo.Name = "txtMelodyDoorbell2Tempo"
        Me.txtMelodyDoorbell2Tempo.Size = New System.Drawing.Size(40, 20)
        Me.txtMelodyDoorbell2Tempo.TabIndex = 8
        '
        'txtMelodyDoorbell1Tempo
        '
        Me.txtMelodyDoorbell1Tempo.Location = New System.Drawing.Point(553, 40)
        Me.txtMelodyDoorbell1Tempo.MaxLength = 3
        Me.txtMelodyDoorbell1Tempo.Name = "txtMelodyDoorbell1Tempo"
        Me.txtMelodyDoorbell1Tempo.Size = New System.Drawing.Size(40, 20)
        Me.txtMelodyDoorbell1Tempo.TabIndex = 4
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
        'txtMelodyRingTune
        '
        Me.txtMelodyRingTune.Location = New System.Drawing.Point(131, 119)
        Me.txtMelodyRingTune.MaxLength = 50
        Me.txtMelodyRingTune.Name = "txtMelodyRingTune"
        Me.txtMelodyRingTune.Size = New System.Drawing.Size(408, 20)
        Me.txtMelodyRingTune.TabIndex = 15
        '
        'txtMelodyRingTempo
        '
        Me.txtMelodyRingTempo.Location = New System.Drawing.Point(553, 119)
        Me.txtMelodyRingTempo.MaxLength = 3
        Me.txtMelodyRingTempo.Name = "txtMelodyRingTempo"
        Me.txtMelodyRingTempo.Size = New System.Drawing.Size(40, 20)
        Me.txtMelodyRingTempo.TabIndex = 16
        '
        'btnPlayMelody2
        '
        Me.btnPlayMelody2.Image = My.Resources.Resources.PlayHS
        Me.btnPlayMelody2.Location = New System.Drawing.Point(610, 65)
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
        Me.btnPlayMelody3.Location = New System.Drawing.Point(610, 91)
        Me.btnPlayMelody3.Name = "btnPlayMelody3"
        Me.btnPlayMelody3.Size = New System.Drawing.Size(56, 22)
        Me.btnPlayMelody3.TabIndex = 13
        Me.btnPlayMelody3.Text = "Play"
        Me.btnPlayMelody3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPlayMelody3.UseVisualStyleBackColor = True
        '
        'btnPlayMelody4
        '
        Me.btnPlayMelody4.Image = CType(resources.GetObject("btnPlayMelody4.Image"), System.Drawing.Image)
        Me.btnPlayMelody4.Location = New System.Drawing.Point(610, 118)
        Me.btnPlayMelody4.Name = "btnPlayMelody4"
        Me.btnPlayMelody4.Size = New System.Drawing.Size(56, 22)
        Me.btnPlayMelody4.TabIndex = 17
        Me.btnPlayMelody4.Text = "Play"
        Me.btnPlayMelody4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPlayMelody4.UseVisualStyleBackColor = True
        '
        'grpMelody
        '
        Me.grpMelody.Controls.Add(Me.PictureBox1)
        Me.grpMelody.Controls.Add(Me.lblTune)
        Me.grpMelody.Controls.Add(Me.btnPlayMelody4)
        Me.grpMelody.Controls.Add(Me.lblTempo)
        Me.grpMelody.Controls.Add(Me.btnPlayMelody3)
        Me.grpMelody.Controls.Add(Me.lblMelodyDoorbell1)
        Me.grpMelody.Controls.Add(Me.btnPlayMelody2)
        Me.grpMelody.Controls.Add(Me.lblMelodyDoorbell2)
        Me.grpMelody.Controls.Add(Me.txtMelodyRingTune)
        Me.grpMelody.Controls.Add(Me.txtMelodyDoorbell1Tempo)
        Me.grpMelody.Controls.Add(Me.txtMelodyRingTempo)
        Me.grpMelody.Controls.Add(Me.txtMelodyDoorbell2Tempo)
        Me.grpMelody.Controls.Add(Me.btnPlayMelody1)
        Me.grpMelody.Controls.Add(Me.txtMelodyDoorbell3Tempo)
        Me.grpMelody.Controls.Add(Me.picRadioDoorbell)
        Me.grpMelody.Controls.Add(Me.lblMelodyDoorbell3)
        Me.grpMelody.Controls.Add(Me.lblTuneProgramming)
        Me.grpMelody.Controls.Add(Me.lblMelodyRing)
        Me.grpMelody.Controls.Add(Me.txtMelodyDoorbell3Tune)
        Me.grpMelody.Controls.Add(Me.txtMelodyDoorbell1Tune)
        Me.grpMelody.Controls.Add(Me.txtMelodyDoorbell2Tune)
        Me.grpMelody.Location = New System.Drawing.Point(16, 16)
        Me.grpMelody.Name = "grpMelody"
        Me.grpMelody.Size = New System.Drawing.Size(750, 560)
        Me.grpMelody.TabIndex = 0
        Me.grpMelody.TabStop = False
        Me.grpMelody.Text = "Melody"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(566, 195)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 100)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 238
        Me.PictureBox1.TabStop = False
        '
        'btnPlayMelody1
        '
        Me.btnPlayMelody1.Image = My.Resources.Resources.PlayHS
        Me.btnPlayMelody1.Location = New System.Drawing.Point(610, 39)
        Me.btnPlayMelody1.Name = "btnPlayMelody1"
        Me.btnPlayMelody1.Size = New System.Drawing.Size(56, 22)
        Me.btnPlayMelody1.TabIndex = 5
        Me.btnPlayMelody1.Text = "Play"
        Me.btnPlayMelody1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPlayMelody1.UseVisualStyleBackColor = True
        '
        'picRadioDoorbell
        '
        Me.picRadioDoorbell.Image = My.Resources.Resources.RadioDoorbell
        Me.picRadioDoorbell.Location = New System.Drawing.Point(26, 195)
        Me.picRadioDoorbell.Name = "picRadioDoorbell"
        Me.picRadioDoorbell.Size = New System.Drawing.Size(58, 90)
        Me.picRadioDoorbell.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picRadioDoorbell.TabIndex = 237
        Me.picRadioDoorbell.TabStop = False
        '
        'pageMedicalAlarmV4Melody
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.grpMelody)
        Me.Name = "pageMedicalAlarmV4Melody"
        Me.Size = New System.Drawing.Size(800, 600)
        Me.grpMelody.ResumeLayout(False)
        Me.grpMelody.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRadioDoorbell, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picRadioDoorbell As System.Windows.Forms.PictureBox
    Friend WithEvents lblTuneProgramming As System.Windows.Forms.Label
    Friend WithEvents txtMelodyDoorbell3Tune As System.Windows.Forms.TextBox
    Friend WithEvents txtMelodyDoorbell2Tune As System.Windows.Forms.TextBox
    Friend WithEvents txtMelodyDoorbell1Tune As System.Windows.Forms.TextBox
    Friend WithEvents lblMelodyRing As System.Windows.Forms.Label
    Friend WithEvents lblMelodyDoorbell3 As System.Windows.Forms.Label
    Friend WithEvents lblTune As System.Windows.Forms.Label
    Friend WithEvents txtMelodyDoorbell3Tempo As System.Windows.Forms.TextBox
    Friend WithEvents txtMelodyDoorbell2Tempo As System.Windows.Forms.TextBox
    Friend WithEvents txtMelodyDoorbell1Tempo As System.Windows.Forms.TextBox
    Friend WithEvents lblMelodyDoorbell2 As System.Windows.Forms.Label
    Friend WithEvents lblMelodyDoorbell1 As System.Windows.Forms.Label
    Friend WithEvents lblTempo As System.Windows.Forms.Label
    Friend WithEvents btnPlayMelody1 As System.Windows.Forms.Button
    Friend WithEvents txtMelodyRingTune As System.Windows.Forms.TextBox
    Friend WithEvents txtMelodyRingTempo As System.Windows.Forms.TextBox
    Friend WithEvents btnPlayMelody2 As System.Windows.Forms.Button
    Friend WithEvents btnPlayMelody3 As System.Windows.Forms.Button
    Friend WithEvents btnPlayMelody4 As System.Windows.Forms.Button
    Friend WithEvents grpMelody As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

End Class
