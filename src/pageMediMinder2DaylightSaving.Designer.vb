<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pageMediMinder2DaylightSaving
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(pageMediMinder2DaylightSaving))
        Me.cboDLSEndOrdinal = New System.Windows.Forms.ComboBox()
        Me.cboDLSEndDay = New System.Windows.Forms.ComboBox()
        Me.lblDLSEndOrdinal = New System.Windows.Forms.Label()
        Me.cboDLSEndMonth = New System.Windows.Forms.ComboBox()
        Me.lblDLSEndMonth = New System.Windows.Forms.Label()
        Me.lblDLSEndDay = New System.Windows.Forms.Label()
        Me.grpDaylightSaving = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblDLSBeginOrdinal = New System.Windows.Forms.Label()
        Me.lblDLSBeginMonth = New System.Windows.Forms.Label()
        Me.cboDLSBeginOrdinal = New System.Windows.Forms.ComboBox()
        Me.lblDLSBeginDay = New System.Windows.Forms.Label()
        Me.cboDLSBeginDay = New System.Windows.Forms.ComboBox()
        Me.cboDLSBeginMonth = New System.Windows.Forms.ComboBox()
        Me.grpDaylightSaving.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboDLSEndOrdinal
        '
        Me.cboDLSEndOrdinal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDLSEndOrdinal.Location = New System.Drawing.Point(187, 21)
        Me.cboDLSEndOrdinal.MaxDropDownItems = 12
        Me.cboDLSEndOrdinal.Name = "cboDLSEndOrdinal"
        Me.cboDLSEndOrdinal.Size = New System.Drawing.Size(96, 21)
        Me.cboDLSEndOrdinal.TabIndex = 5
        '
        'cboDLSEndDay
        '
        Me.cboDLSEndDay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDLSEndDay.Location = New System.Drawing.Point(187, 50)
        Me.cboDLSEndDay.MaxDropDownItems = 12
        Me.cboDLSEndDay.Name = "cboDLSEndDay"
        Me.cboDLSEndDay.Size = New System.Drawing.Size(96, 21)
        Me.cboDLSEndDay.TabIndex = 7
        '
        'lblDLSEndOrdinal
        '
        Me.lblDLSEndOrdinal.AutoSize = True
        Me.lblDLSEndOrdinal.BackColor = System.Drawing.SystemColors.Control
        Me.lblDLSEndOrdinal.Location = New System.Drawing.Point(8, 24)
        Me.lblDLSEndOrdinal.Name = "lblDLSEndOrdinal"
        Me.lblDLSEndOrdinal.Size = New System.Drawing.Size(160, 13)
        Me.lblDLSEndOrdinal.TabIndex = 6
        Me.lblDLSEndOrdinal.Text = "[Lo] Daylight Saving End Ordinal"
        Me.lblDLSEndOrdinal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboDLSEndMonth
        '
        Me.cboDLSEndMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDLSEndMonth.Location = New System.Drawing.Point(187, 80)
        Me.cboDLSEndMonth.MaxDropDownItems = 12
        Me.cboDLSEndMonth.Name = "cboDLSEndMonth"
        Me.cboDLSEndMonth.Size = New System.Drawing.Size(96, 21)
        Me.cboDLSEndMonth.TabIndex = 9
        '
        'lblDLSEndMonth
        '
        Me.lblDLSEndMonth.AutoSize = True
        Me.lblDLSEndMonth.BackColor = System.Drawing.SystemColors.Control
        Me.lblDLSEndMonth.Location = New System.Drawing.Point(8, 83)
        Me.lblDLSEndMonth.Name = "lblDLSEndMonth"
        Me.lblDLSEndMonth.Size = New System.Drawing.Size(157, 13)
        Me.lblDLSEndMonth.TabIndex = 8
        Me.lblDLSEndMonth.Text = "[L_] Daylight Saving End Month"
        Me.lblDLSEndMonth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDLSEndDay
        '
        Me.lblDLSEndDay.AutoSize = True
        Me.lblDLSEndDay.BackColor = System.Drawing.SystemColors.Control
        Me.lblDLSEndDay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblDLSEndDay.Location = New System.Drawing.Point(8, 53)
        Me.lblDLSEndDay.Name = "lblDLSEndDay"
        Me.lblDLSEndDay.Size = New System.Drawing.Size(146, 13)
        Me.lblDLSEndDay.TabIndex = 6
        Me.lblDLSEndDay.Text = "[Ld] Daylight Saving End Day"
        Me.lblDLSEndDay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpDaylightSaving
        '
        Me.grpDaylightSaving.Controls.Add(Me.GroupBox2)
        Me.grpDaylightSaving.Controls.Add(Me.PictureBox3)
        Me.grpDaylightSaving.Controls.Add(Me.GroupBox1)
        Me.grpDaylightSaving.Location = New System.Drawing.Point(16, 16)
        Me.grpDaylightSaving.Name = "grpDaylightSaving"
        Me.grpDaylightSaving.Size = New System.Drawing.Size(750, 560)
        Me.grpDaylightSaving.TabIndex = 0
        Me.grpDaylightSaving.TabStop = False
        Me.grpDaylightSaving.Text = "[_L] Daylight Saving"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblDLSEndOrdinal)
        Me.GroupBox2.Controls.Add(Me.cboDLSEndMonth)
        Me.GroupBox2.Controls.Add(Me.lblDLSEndMonth)
        Me.GroupBox2.Controls.Add(Me.lblDLSEndDay)
        Me.GroupBox2.Controls.Add(Me.cboDLSEndDay)
        Me.GroupBox2.Controls.Add(Me.cboDLSEndOrdinal)
        Me.GroupBox2.Controls.Add(Me.PictureBox2)
        Me.GroupBox2.Location = New System.Drawing.Point(310, 24)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(289, 256)
        Me.GroupBox2.TabIndex = 18
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Daylight Savings End Time"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(11, 126)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(100, 100)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 11
        Me.PictureBox2.TabStop = False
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.lblDLSBeginOrdinal)
        Me.GroupBox1.Controls.Add(Me.lblDLSBeginMonth)
        Me.GroupBox1.Controls.Add(Me.cboDLSBeginOrdinal)
        Me.GroupBox1.Controls.Add(Me.lblDLSBeginDay)
        Me.GroupBox1.Controls.Add(Me.cboDLSBeginDay)
        Me.GroupBox1.Controls.Add(Me.cboDLSBeginMonth)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 24)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(289, 256)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Daylight Savings Begin Time"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(11, 126)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 100)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 24
        Me.PictureBox1.TabStop = False
        '
        'lblDLSBeginOrdinal
        '
        Me.lblDLSBeginOrdinal.AutoSize = True
        Me.lblDLSBeginOrdinal.BackColor = System.Drawing.SystemColors.Control
        Me.lblDLSBeginOrdinal.Location = New System.Drawing.Point(8, 24)
        Me.lblDLSBeginOrdinal.Name = "lblDLSBeginOrdinal"
        Me.lblDLSBeginOrdinal.Size = New System.Drawing.Size(164, 13)
        Me.lblDLSBeginOrdinal.TabIndex = 18
        Me.lblDLSBeginOrdinal.Text = "[lo] Daylight Saving Begin Ordinal"
        Me.lblDLSBeginOrdinal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDLSBeginMonth
        '
        Me.lblDLSBeginMonth.AutoSize = True
        Me.lblDLSBeginMonth.BackColor = System.Drawing.SystemColors.Control
        Me.lblDLSBeginMonth.Location = New System.Drawing.Point(8, 84)
        Me.lblDLSBeginMonth.Name = "lblDLSBeginMonth"
        Me.lblDLSBeginMonth.Size = New System.Drawing.Size(161, 13)
        Me.lblDLSBeginMonth.TabIndex = 22
        Me.lblDLSBeginMonth.Text = "[l_] Daylight Saving Begin Month"
        Me.lblDLSBeginMonth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboDLSBeginOrdinal
        '
        Me.cboDLSBeginOrdinal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDLSBeginOrdinal.Location = New System.Drawing.Point(187, 21)
        Me.cboDLSBeginOrdinal.MaxDropDownItems = 12
        Me.cboDLSBeginOrdinal.Name = "cboDLSBeginOrdinal"
        Me.cboDLSBeginOrdinal.Size = New System.Drawing.Size(96, 21)
        Me.cboDLSBeginOrdinal.TabIndex = 19
        '
        'lblDLSBeginDay
        '
        Me.lblDLSBeginDay.AutoSize = True
        Me.lblDLSBeginDay.BackColor = System.Drawing.SystemColors.Control
        Me.lblDLSBeginDay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblDLSBeginDay.Location = New System.Drawing.Point(8, 53)
        Me.lblDLSBeginDay.Name = "lblDLSBeginDay"
        Me.lblDLSBeginDay.Size = New System.Drawing.Size(150, 13)
        Me.lblDLSBeginDay.TabIndex = 20
        Me.lblDLSBeginDay.Text = "[ld] Daylight Saving Begin Day"
        Me.lblDLSBeginDay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboDLSBeginDay
        '
        Me.cboDLSBeginDay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDLSBeginDay.Location = New System.Drawing.Point(187, 50)
        Me.cboDLSBeginDay.MaxDropDownItems = 12
        Me.cboDLSBeginDay.Name = "cboDLSBeginDay"
        Me.cboDLSBeginDay.Size = New System.Drawing.Size(96, 21)
        Me.cboDLSBeginDay.TabIndex = 21
        '
        'cboDLSBeginMonth
        '
        Me.cboDLSBeginMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDLSBeginMonth.Location = New System.Drawing.Point(187, 81)
        Me.cboDLSBeginMonth.MaxDropDownItems = 12
        Me.cboDLSBeginMonth.Name = "cboDLSBeginMonth"
        Me.cboDLSBeginMonth.Size = New System.Drawing.Size(96, 21)
        Me.cboDLSBeginMonth.TabIndex = 23
        '
        'pageMediMinder2DaylightSaving
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.grpDaylightSaving)
        Me.Name = "pageMediMinder2DaylightSaving"
        Me.Size = New System.Drawing.Size(800, 600)
        Me.grpDaylightSaving.ResumeLayout(False)
        Me.grpDaylightSaving.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cboDLSEndOrdinal As System.Windows.Forms.ComboBox
    Friend WithEvents cboDLSEndDay As System.Windows.Forms.ComboBox
    Friend WithEvents lblDLSEndOrdinal As System.Windows.Forms.Label
    Friend WithEvents cboDLSEndMonth As System.Windows.Forms.ComboBox
    Friend WithEvents lblDLSEndMonth As System.Windows.Forms.Label
    Friend WithEvents lblDLSEndDay As System.Windows.Forms.Label
    Friend WithEvents grpDaylightSaving As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblDLSBeginOrdinal As System.Windows.Forms.Label
    Friend WithEvents lblDLSBeginMonth As System.Windows.Forms.Label
    Friend WithEvents cboDLSBeginOrdinal As System.Windows.Forms.ComboBox
    Friend WithEvents lblDLSBeginDay As System.Windows.Forms.Label
    Friend WithEvents cboDLSBeginDay As System.Windows.Forms.ComboBox
    Friend WithEvents cboDLSBeginMonth As System.Windows.Forms.ComboBox

End Class
