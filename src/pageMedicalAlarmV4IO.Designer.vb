<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pageMedicalAlarmV4IO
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(pageMedicalAlarmV4IO))
        Me.grpInputOutput = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cboInput4 = New System.Windows.Forms.ComboBox()
        Me.cboInput1 = New System.Windows.Forms.ComboBox()
        Me.lblInput4 = New System.Windows.Forms.Label()
        Me.cboInput2 = New System.Windows.Forms.ComboBox()
        Me.lblInput1 = New System.Windows.Forms.Label()
        Me.cboInput3 = New System.Windows.Forms.ComboBox()
        Me.lblInput3 = New System.Windows.Forms.Label()
        Me.lblInput2 = New System.Windows.Forms.Label()
        Me.brpOutputs = New System.Windows.Forms.GroupBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.cboOutputRadioIdentity = New System.Windows.Forms.ComboBox()
        Me.cboOutputRadioEvent = New System.Windows.Forms.ComboBox()
        Me.lblOutputRadio = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboOutput1Function = New System.Windows.Forms.ComboBox()
        Me.cboOutput2Function = New System.Windows.Forms.ComboBox()
        Me.cboOutput3Function = New System.Windows.Forms.ComboBox()
        Me.cboOutput1Identity = New System.Windows.Forms.ComboBox()
        Me.cboOutput2Identity = New System.Windows.Forms.ComboBox()
        Me.cboOutput3Identity = New System.Windows.Forms.ComboBox()
        Me.cboOutput1Event = New System.Windows.Forms.ComboBox()
        Me.cboOutput2Event = New System.Windows.Forms.ComboBox()
        Me.lblOutput1 = New System.Windows.Forms.Label()
        Me.cboOutput3Event = New System.Windows.Forms.ComboBox()
        Me.lblOutput3 = New System.Windows.Forms.Label()
        Me.lblOutput2 = New System.Windows.Forms.Label()
        Me.grpInputOutput.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.brpOutputs.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpInputOutput
        '
        Me.grpInputOutput.Controls.Add(Me.PictureBox1)
        Me.grpInputOutput.Controls.Add(Me.cboInput4)
        Me.grpInputOutput.Controls.Add(Me.cboInput1)
        Me.grpInputOutput.Controls.Add(Me.lblInput4)
        Me.grpInputOutput.Controls.Add(Me.cboInput2)
        Me.grpInputOutput.Controls.Add(Me.lblInput1)
        Me.grpInputOutput.Controls.Add(Me.cboInput3)
        Me.grpInputOutput.Controls.Add(Me.lblInput3)
        Me.grpInputOutput.Controls.Add(Me.lblInput2)
        Me.grpInputOutput.Location = New System.Drawing.Point(16, 16)
        Me.grpInputOutput.Name = "grpInputOutput"
        Me.grpInputOutput.Size = New System.Drawing.Size(750, 200)
        Me.grpInputOutput.TabIndex = 0
        Me.grpInputOutput.TabStop = False
        Me.grpInputOutput.Text = "Input"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(520, 40)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(200, 100)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 8
        Me.PictureBox1.TabStop = False
        '
        'cboInput4
        '
        Me.cboInput4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInput4.Location = New System.Drawing.Point(56, 102)
        Me.cboInput4.Name = "cboInput4"
        Me.cboInput4.Size = New System.Drawing.Size(96, 21)
        Me.cboInput4.TabIndex = 7
        '
        'cboInput1
        '
        Me.cboInput1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInput1.Location = New System.Drawing.Point(56, 24)
        Me.cboInput1.Name = "cboInput1"
        Me.cboInput1.Size = New System.Drawing.Size(96, 21)
        Me.cboInput1.TabIndex = 1
        '
        'lblInput4
        '
        Me.lblInput4.BackColor = System.Drawing.SystemColors.Control
        Me.lblInput4.Location = New System.Drawing.Point(8, 101)
        Me.lblInput4.Name = "lblInput4"
        Me.lblInput4.Size = New System.Drawing.Size(40, 20)
        Me.lblInput4.TabIndex = 6
        Me.lblInput4.Text = "Input 4"
        Me.lblInput4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboInput2
        '
        Me.cboInput2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInput2.Location = New System.Drawing.Point(56, 50)
        Me.cboInput2.Name = "cboInput2"
        Me.cboInput2.Size = New System.Drawing.Size(96, 21)
        Me.cboInput2.TabIndex = 3
        '
        'lblInput1
        '
        Me.lblInput1.BackColor = System.Drawing.SystemColors.Control
        Me.lblInput1.Location = New System.Drawing.Point(8, 24)
        Me.lblInput1.Name = "lblInput1"
        Me.lblInput1.Size = New System.Drawing.Size(40, 20)
        Me.lblInput1.TabIndex = 0
        Me.lblInput1.Text = "Input 1"
        Me.lblInput1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboInput3
        '
        Me.cboInput3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInput3.Location = New System.Drawing.Point(56, 76)
        Me.cboInput3.Name = "cboInput3"
        Me.cboInput3.Size = New System.Drawing.Size(96, 21)
        Me.cboInput3.TabIndex = 5
        '
        'lblInput3
        '
        Me.lblInput3.BackColor = System.Drawing.SystemColors.Control
        Me.lblInput3.Location = New System.Drawing.Point(8, 75)
        Me.lblInput3.Name = "lblInput3"
        Me.lblInput3.Size = New System.Drawing.Size(40, 20)
        Me.lblInput3.TabIndex = 4
        Me.lblInput3.Text = "Input 3"
        Me.lblInput3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInput2
        '
        Me.lblInput2.BackColor = System.Drawing.SystemColors.Control
        Me.lblInput2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblInput2.Location = New System.Drawing.Point(8, 50)
        Me.lblInput2.Name = "lblInput2"
        Me.lblInput2.Size = New System.Drawing.Size(40, 20)
        Me.lblInput2.TabIndex = 2
        Me.lblInput2.Text = "Input 2"
        Me.lblInput2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'brpOutputs
        '
        Me.brpOutputs.Controls.Add(Me.PictureBox2)
        Me.brpOutputs.Controls.Add(Me.cboOutputRadioIdentity)
        Me.brpOutputs.Controls.Add(Me.cboOutputRadioEvent)
        Me.brpOutputs.Controls.Add(Me.lblOutputRadio)
        Me.brpOutputs.Controls.Add(Me.Label3)
        Me.brpOutputs.Controls.Add(Me.Label2)
        Me.brpOutputs.Controls.Add(Me.Label1)
        Me.brpOutputs.Controls.Add(Me.cboOutput1Function)
        Me.brpOutputs.Controls.Add(Me.cboOutput2Function)
        Me.brpOutputs.Controls.Add(Me.cboOutput3Function)
        Me.brpOutputs.Controls.Add(Me.cboOutput1Identity)
        Me.brpOutputs.Controls.Add(Me.cboOutput2Identity)
        Me.brpOutputs.Controls.Add(Me.cboOutput3Identity)
        Me.brpOutputs.Controls.Add(Me.cboOutput1Event)
        Me.brpOutputs.Controls.Add(Me.cboOutput2Event)
        Me.brpOutputs.Controls.Add(Me.lblOutput1)
        Me.brpOutputs.Controls.Add(Me.cboOutput3Event)
        Me.brpOutputs.Controls.Add(Me.lblOutput3)
        Me.brpOutputs.Controls.Add(Me.lblOutput2)
        Me.brpOutputs.Location = New System.Drawing.Point(16, 240)
        Me.brpOutputs.Name = "brpOutputs"
        Me.brpOutputs.Size = New System.Drawing.Size(750, 200)
        Me.brpOutputs.TabIndex = 1
        Me.brpOutputs.TabStop = False
        Me.brpOutputs.Text = "Output"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(520, 40)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(200, 100)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 9
        Me.PictureBox2.TabStop = False
        '
        'cboOutputRadioIdentity
        '
        Me.cboOutputRadioIdentity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOutputRadioIdentity.Location = New System.Drawing.Point(170, 118)
        Me.cboOutputRadioIdentity.MaxDropDownItems = 22
        Me.cboOutputRadioIdentity.Name = "cboOutputRadioIdentity"
        Me.cboOutputRadioIdentity.Size = New System.Drawing.Size(88, 21)
        Me.cboOutputRadioIdentity.TabIndex = 17
        '
        'cboOutputRadioEvent
        '
        Me.cboOutputRadioEvent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOutputRadioEvent.Location = New System.Drawing.Point(60, 118)
        Me.cboOutputRadioEvent.MaxDropDownItems = 11
        Me.cboOutputRadioEvent.Name = "cboOutputRadioEvent"
        Me.cboOutputRadioEvent.Size = New System.Drawing.Size(88, 21)
        Me.cboOutputRadioEvent.TabIndex = 16
        '
        'lblOutputRadio
        '
        Me.lblOutputRadio.BackColor = System.Drawing.SystemColors.Control
        Me.lblOutputRadio.Location = New System.Drawing.Point(8, 117)
        Me.lblOutputRadio.Name = "lblOutputRadio"
        Me.lblOutputRadio.Size = New System.Drawing.Size(48, 20)
        Me.lblOutputRadio.TabIndex = 15
        Me.lblOutputRadio.Text = "Radio"
        Me.lblOutputRadio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Location = New System.Drawing.Point(280, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Function"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Location = New System.Drawing.Point(169, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Identity"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Location = New System.Drawing.Point(64, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Event"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboOutput1Function
        '
        Me.cboOutput1Function.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOutput1Function.Location = New System.Drawing.Point(280, 40)
        Me.cboOutput1Function.MaxDropDownItems = 11
        Me.cboOutput1Function.Name = "cboOutput1Function"
        Me.cboOutput1Function.Size = New System.Drawing.Size(104, 21)
        Me.cboOutput1Function.TabIndex = 6
        '
        'cboOutput2Function
        '
        Me.cboOutput2Function.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOutput2Function.Location = New System.Drawing.Point(280, 66)
        Me.cboOutput2Function.MaxDropDownItems = 11
        Me.cboOutput2Function.Name = "cboOutput2Function"
        Me.cboOutput2Function.Size = New System.Drawing.Size(104, 21)
        Me.cboOutput2Function.TabIndex = 10
        '
        'cboOutput3Function
        '
        Me.cboOutput3Function.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOutput3Function.Location = New System.Drawing.Point(280, 92)
        Me.cboOutput3Function.MaxDropDownItems = 11
        Me.cboOutput3Function.Name = "cboOutput3Function"
        Me.cboOutput3Function.Size = New System.Drawing.Size(104, 21)
        Me.cboOutput3Function.TabIndex = 14
        '
        'cboOutput1Identity
        '
        Me.cboOutput1Identity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOutput1Identity.Location = New System.Drawing.Point(170, 40)
        Me.cboOutput1Identity.MaxDropDownItems = 22
        Me.cboOutput1Identity.Name = "cboOutput1Identity"
        Me.cboOutput1Identity.Size = New System.Drawing.Size(88, 21)
        Me.cboOutput1Identity.TabIndex = 5
        '
        'cboOutput2Identity
        '
        Me.cboOutput2Identity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOutput2Identity.Location = New System.Drawing.Point(170, 66)
        Me.cboOutput2Identity.MaxDropDownItems = 22
        Me.cboOutput2Identity.Name = "cboOutput2Identity"
        Me.cboOutput2Identity.Size = New System.Drawing.Size(88, 21)
        Me.cboOutput2Identity.TabIndex = 9
        '
        'cboOutput3Identity
        '
        Me.cboOutput3Identity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOutput3Identity.Location = New System.Drawing.Point(170, 92)
        Me.cboOutput3Identity.MaxDropDownItems = 22
        Me.cboOutput3Identity.Name = "cboOutput3Identity"
        Me.cboOutput3Identity.Size = New System.Drawing.Size(88, 21)
        Me.cboOutput3Identity.TabIndex = 13
        '
        'cboOutput1Event
        '
        Me.cboOutput1Event.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOutput1Event.Location = New System.Drawing.Point(60, 40)
        Me.cboOutput1Event.MaxDropDownItems = 11
        Me.cboOutput1Event.Name = "cboOutput1Event"
        Me.cboOutput1Event.Size = New System.Drawing.Size(88, 21)
        Me.cboOutput1Event.TabIndex = 4
        '
        'cboOutput2Event
        '
        Me.cboOutput2Event.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOutput2Event.Location = New System.Drawing.Point(60, 66)
        Me.cboOutput2Event.MaxDropDownItems = 11
        Me.cboOutput2Event.Name = "cboOutput2Event"
        Me.cboOutput2Event.Size = New System.Drawing.Size(88, 21)
        Me.cboOutput2Event.TabIndex = 8
        '
        'lblOutput1
        '
        Me.lblOutput1.BackColor = System.Drawing.SystemColors.Control
        Me.lblOutput1.Location = New System.Drawing.Point(8, 39)
        Me.lblOutput1.Name = "lblOutput1"
        Me.lblOutput1.Size = New System.Drawing.Size(48, 20)
        Me.lblOutput1.TabIndex = 3
        Me.lblOutput1.Text = "Output 1"
        Me.lblOutput1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboOutput3Event
        '
        Me.cboOutput3Event.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOutput3Event.Location = New System.Drawing.Point(60, 92)
        Me.cboOutput3Event.MaxDropDownItems = 11
        Me.cboOutput3Event.Name = "cboOutput3Event"
        Me.cboOutput3Event.Size = New System.Drawing.Size(88, 21)
        Me.cboOutput3Event.TabIndex = 12
        '
        'lblOutput3
        '
        Me.lblOutput3.BackColor = System.Drawing.SystemColors.Control
        Me.lblOutput3.Location = New System.Drawing.Point(8, 91)
        Me.lblOutput3.Name = "lblOutput3"
        Me.lblOutput3.Size = New System.Drawing.Size(48, 20)
        Me.lblOutput3.TabIndex = 11
        Me.lblOutput3.Text = "Output 3"
        Me.lblOutput3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOutput2
        '
        Me.lblOutput2.BackColor = System.Drawing.SystemColors.Control
        Me.lblOutput2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblOutput2.Location = New System.Drawing.Point(8, 65)
        Me.lblOutput2.Name = "lblOutput2"
        Me.lblOutput2.Size = New System.Drawing.Size(48, 20)
        Me.lblOutput2.TabIndex = 7
        Me.lblOutput2.Text = "Output 2"
        Me.lblOutput2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pageMediMinderIO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.brpOutputs)
        Me.Controls.Add(Me.grpInputOutput)
        Me.Name = "pageMediMinderIO"
        Me.Size = New System.Drawing.Size(800, 600)
        Me.grpInputOutput.ResumeLayout(False)
        Me.grpInputOutput.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.brpOutputs.ResumeLayout(False)
        Me.brpOutputs.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpInputOutput As System.Windows.Forms.GroupBox
    Friend WithEvents cboInput4 As System.Windows.Forms.ComboBox
    Friend WithEvents cboInput1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblInput4 As System.Windows.Forms.Label
    Friend WithEvents cboInput2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblInput1 As System.Windows.Forms.Label
    Friend WithEvents cboInput3 As System.Windows.Forms.ComboBox
    Friend WithEvents lblInput3 As System.Windows.Forms.Label
    Friend WithEvents lblInput2 As System.Windows.Forms.Label
    Friend WithEvents brpOutputs As System.Windows.Forms.GroupBox
    Friend WithEvents cboOutputRadioIdentity As System.Windows.Forms.ComboBox
    Friend WithEvents cboOutputRadioEvent As System.Windows.Forms.ComboBox
    Friend WithEvents lblOutputRadio As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboOutput1Function As System.Windows.Forms.ComboBox
    Friend WithEvents cboOutput2Function As System.Windows.Forms.ComboBox
    Friend WithEvents cboOutput3Function As System.Windows.Forms.ComboBox
    Friend WithEvents cboOutput1Identity As System.Windows.Forms.ComboBox
    Friend WithEvents cboOutput2Identity As System.Windows.Forms.ComboBox
    Friend WithEvents cboOutput3Identity As System.Windows.Forms.ComboBox
    Friend WithEvents cboOutput1Event As System.Windows.Forms.ComboBox
    Friend WithEvents cboOutput2Event As System.Windows.Forms.ComboBox
    Friend WithEvents lblOutput1 As System.Windows.Forms.Label
    Friend WithEvents cboOutput3Event As System.Windows.Forms.ComboBox
    Friend WithEvents lblOutput3 As System.Windows.Forms.Label
    Friend WithEvents lblOutput2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox

End Class
