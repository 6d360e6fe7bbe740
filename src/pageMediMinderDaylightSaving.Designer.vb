<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pageMediMinderDaylightSaving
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(pageMediMinderDaylightSaving))
        Me.cboDLSEndOrdinal = New System.Windows.Forms.ComboBox()
        Me.cboDLSEndDay = New System.Windows.Forms.ComboBox()
        Me.lblDLSEndOrdinal = New System.Windows.Forms.Label()
        Me.cboDLSEndMonth = New System.Windows.Forms.ComboBox()
        Me.lblDLSEndMonth = New System.Windows.Forms.Label()
        Me.lblDLSEndDay = New System.Windows.Forms.Label()
        Me.cboDLSBeginOrdinal = New System.Windows.Forms.ComboBox()
        Me.cboDLSBeginDay = New System.Windows.Forms.ComboBox()
        Me.lblDLSBeginOrdinal = New System.Windows.Forms.Label()
        Me.cboDLSBeginMonth = New System.Windows.Forms.ComboBox()
        Me.lblDLSBeginMonth = New System.Windows.Forms.Label()
        Me.lblDLSBeginDay = New System.Windows.Forms.Label()
        Me.grpDaylightSaving = New System.Windows.Forms.GroupBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.grpDaylightSaving.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboDLSEndOrdinal
        '
        Me.cboDLSEndOrdinal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDLSEndOrdinal.Location = New System.Drawing.Point(477, 33)
        Me.cboDLSEndOrdinal.MaxDropDownItems = 12
        Me.cboDLSEndOrdinal.Name = "cboDLSEndOrdinal"
        Me.cboDLSEndOrdinal.Size = New System.Drawing.Size(96, 21)
        Me.cboDLSEndOrdinal.TabIndex = 5
        '
        'cboDLSEndDay
        '
        Me.cboDLSEndDay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDLSEndDay.Location = New System.Drawing.Point(477, 62)
        Me.cboDLSEndDay.MaxDropDownItems = 12
        Me.cboDLSEndDay.Name = "cboDLSEndDay"
        Me.cboDLSEndDay.Size = New System.Drawing.Size(96, 21)
        Me.cboDLSEndDay.TabIndex = 7
        '
        'lblDLSEndOrdinal
        '
        Me.lblDLSEndOrdinal.AutoSize = True
        Me.lblDLSEndOrdinal.BackColor = System.Drawing.SystemColors.Control
        Me.lblDLSEndOrdinal.Location = New System.Drawing.Point(320, 36)
        Me.lblDLSEndOrdinal.Name = "lblDLSEndOrdinal"
        Me.lblDLSEndOrdinal.Size = New System.Drawing.Size(139, 13)
        Me.lblDLSEndOrdinal.TabIndex = 6
        Me.lblDLSEndOrdinal.Text = "Daylight Saving End Ordinal"
        Me.lblDLSEndOrdinal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboDLSEndMonth
        '
        Me.cboDLSEndMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDLSEndMonth.Location = New System.Drawing.Point(477, 92)
        Me.cboDLSEndMonth.MaxDropDownItems = 12
        Me.cboDLSEndMonth.Name = "cboDLSEndMonth"
        Me.cboDLSEndMonth.Size = New System.Drawing.Size(96, 21)
        Me.cboDLSEndMonth.TabIndex = 9
        '
        'lblDLSEndMonth
        '
        Me.lblDLSEndMonth.AutoSize = True
        Me.lblDLSEndMonth.BackColor = System.Drawing.SystemColors.Control
        Me.lblDLSEndMonth.Location = New System.Drawing.Point(320, 95)
        Me.lblDLSEndMonth.Name = "lblDLSEndMonth"
        Me.lblDLSEndMonth.Size = New System.Drawing.Size(136, 13)
        Me.lblDLSEndMonth.TabIndex = 8
        Me.lblDLSEndMonth.Text = "Daylight Saving End Month"
        Me.lblDLSEndMonth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDLSEndDay
        '
        Me.lblDLSEndDay.AutoSize = True
        Me.lblDLSEndDay.BackColor = System.Drawing.SystemColors.Control
        Me.lblDLSEndDay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblDLSEndDay.Location = New System.Drawing.Point(320, 65)
        Me.lblDLSEndDay.Name = "lblDLSEndDay"
        Me.lblDLSEndDay.Size = New System.Drawing.Size(125, 13)
        Me.lblDLSEndDay.TabIndex = 6
        Me.lblDLSEndDay.Text = "Daylight Saving End Day"
        Me.lblDLSEndDay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboDLSBeginOrdinal
        '
        Me.cboDLSBeginOrdinal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDLSBeginOrdinal.Location = New System.Drawing.Point(175, 33)
        Me.cboDLSBeginOrdinal.MaxDropDownItems = 12
        Me.cboDLSBeginOrdinal.Name = "cboDLSBeginOrdinal"
        Me.cboDLSBeginOrdinal.Size = New System.Drawing.Size(96, 21)
        Me.cboDLSBeginOrdinal.TabIndex = 1
        '
        'cboDLSBeginDay
        '
        Me.cboDLSBeginDay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDLSBeginDay.Location = New System.Drawing.Point(175, 62)
        Me.cboDLSBeginDay.MaxDropDownItems = 12
        Me.cboDLSBeginDay.Name = "cboDLSBeginDay"
        Me.cboDLSBeginDay.Size = New System.Drawing.Size(96, 21)
        Me.cboDLSBeginDay.TabIndex = 2
        '
        'lblDLSBeginOrdinal
        '
        Me.lblDLSBeginOrdinal.AutoSize = True
        Me.lblDLSBeginOrdinal.BackColor = System.Drawing.SystemColors.Control
        Me.lblDLSBeginOrdinal.Location = New System.Drawing.Point(18, 36)
        Me.lblDLSBeginOrdinal.Name = "lblDLSBeginOrdinal"
        Me.lblDLSBeginOrdinal.Size = New System.Drawing.Size(147, 13)
        Me.lblDLSBeginOrdinal.TabIndex = 0
        Me.lblDLSBeginOrdinal.Text = "Daylight Saving Begin Ordinal"
        Me.lblDLSBeginOrdinal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboDLSBeginMonth
        '
        Me.cboDLSBeginMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDLSBeginMonth.Location = New System.Drawing.Point(175, 93)
        Me.cboDLSBeginMonth.MaxDropDownItems = 12
        Me.cboDLSBeginMonth.Name = "cboDLSBeginMonth"
        Me.cboDLSBeginMonth.Size = New System.Drawing.Size(96, 21)
        Me.cboDLSBeginMonth.TabIndex = 4
        '
        'lblDLSBeginMonth
        '
        Me.lblDLSBeginMonth.AutoSize = True
        Me.lblDLSBeginMonth.BackColor = System.Drawing.SystemColors.Control
        Me.lblDLSBeginMonth.Location = New System.Drawing.Point(18, 96)
        Me.lblDLSBeginMonth.Name = "lblDLSBeginMonth"
        Me.lblDLSBeginMonth.Size = New System.Drawing.Size(144, 13)
        Me.lblDLSBeginMonth.TabIndex = 3
        Me.lblDLSBeginMonth.Text = "Daylight Saving Begin Month"
        Me.lblDLSBeginMonth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDLSBeginDay
        '
        Me.lblDLSBeginDay.AutoSize = True
        Me.lblDLSBeginDay.BackColor = System.Drawing.SystemColors.Control
        Me.lblDLSBeginDay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblDLSBeginDay.Location = New System.Drawing.Point(18, 65)
        Me.lblDLSBeginDay.Name = "lblDLSBeginDay"
        Me.lblDLSBeginDay.Size = New System.Drawing.Size(133, 13)
        Me.lblDLSBeginDay.TabIndex = 1
        Me.lblDLSBeginDay.Text = "Daylight Saving Begin Day"
        Me.lblDLSBeginDay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpDaylightSaving
        '
        Me.grpDaylightSaving.Controls.Add(Me.PictureBox3)
        Me.grpDaylightSaving.Controls.Add(Me.PictureBox2)
        Me.grpDaylightSaving.Controls.Add(Me.PictureBox1)
        Me.grpDaylightSaving.Controls.Add(Me.lblDLSBeginOrdinal)
        Me.grpDaylightSaving.Controls.Add(Me.cboDLSEndOrdinal)
        Me.grpDaylightSaving.Controls.Add(Me.cboDLSBeginOrdinal)
        Me.grpDaylightSaving.Controls.Add(Me.cboDLSEndDay)
        Me.grpDaylightSaving.Controls.Add(Me.cboDLSBeginDay)
        Me.grpDaylightSaving.Controls.Add(Me.lblDLSEndDay)
        Me.grpDaylightSaving.Controls.Add(Me.lblDLSEndOrdinal)
        Me.grpDaylightSaving.Controls.Add(Me.cboDLSBeginMonth)
        Me.grpDaylightSaving.Controls.Add(Me.lblDLSBeginDay)
        Me.grpDaylightSaving.Controls.Add(Me.lblDLSEndMonth)
        Me.grpDaylightSaving.Controls.Add(Me.cboDLSEndMonth)
        Me.grpDaylightSaving.Controls.Add(Me.lblDLSBeginMonth)
        Me.grpDaylightSaving.Location = New System.Drawing.Point(16, 16)
        Me.grpDaylightSaving.Name = "grpDaylightSaving"
        Me.grpDaylightSaving.Size = New System.Drawing.Size(750, 560)
        Me.grpDaylightSaving.TabIndex = 0
        Me.grpDaylightSaving.TabStop = False
        Me.grpDaylightSaving.Text = "Daylight Saving"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(620, 23)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(100, 100)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 12
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(357, 150)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(100, 100)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 11
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(54, 150)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 100)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'pageMediMinderDaylightSaving
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.grpDaylightSaving)
        Me.Name = "pageMediMinderDaylightSaving"
        Me.Size = New System.Drawing.Size(800, 600)
        Me.grpDaylightSaving.ResumeLayout(False)
        Me.grpDaylightSaving.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cboDLSBeginOrdinal As ComboBox
    Friend WithEvents cboDLSBeginDay As ComboBox
    Friend WithEvents lblDLSBeginOrdinal As Label
    Friend WithEvents cboDLSBeginMonth As ComboBox
    Friend WithEvents lblDLSBeginMonth As Label
    Friend WithEvents lblDLSBeginDay As Label
    Friend WithEvents cboDLSEndOrdinal As ComboBox
    Friend WithEvents cboDLSEndDay As ComboBox
    Friend WithEvents lblDLSEndOrdinal As Label
    Friend WithEvents cboDLSEndMonth As ComboBox
    Friend WithEvents lblDLSEndMonth As Label
    Friend WithEvents lblDLSEndDay As Label
    Friend WithEvents grpDaylightSaving As GroupBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PictureBox3 As PictureBox
End Class
