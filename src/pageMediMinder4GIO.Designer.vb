<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pageMediMinder4GIO
    Inherits System.Windows.Forms.UserControl

    'UserControl1 overrides dispose to clean up the component list.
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
        Me.grpInputOutput = New System.Windows.Forms.GroupBox()
        Me.picInput = New System.Windows.Forms.PictureBox()
        Me.cboInput1 = New System.Windows.Forms.ComboBox()
        Me.cboInput2 = New System.Windows.Forms.ComboBox()
        Me.lblInput1 = New System.Windows.Forms.Label()
        Me.lblInput2 = New System.Windows.Forms.Label()
        Me.brpOutputs = New System.Windows.Forms.GroupBox()
        Me.picOutput = New System.Windows.Forms.PictureBox()
        Me.cboOutputRadio = New System.Windows.Forms.ComboBox()
        Me.lblOutputRadio = New System.Windows.Forms.Label()
        Me.cboOutput1 = New System.Windows.Forms.ComboBox()
        Me.cboOutput2 = New System.Windows.Forms.ComboBox()
        Me.lblOutput1 = New System.Windows.Forms.Label()
        Me.cboOutput3 = New System.Windows.Forms.ComboBox()
        Me.lblOutput3 = New System.Windows.Forms.Label()
        Me.lblOutput2 = New System.Windows.Forms.Label()
        Me.grpInputOutput.SuspendLayout()
        CType(Me.picInput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.brpOutputs.SuspendLayout()
        CType(Me.picOutput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpInputOutput
        '
        Me.grpInputOutput.Controls.Add(Me.picInput)
        Me.grpInputOutput.Controls.Add(Me.cboInput1)
        Me.grpInputOutput.Controls.Add(Me.cboInput2)
        Me.grpInputOutput.Controls.Add(Me.lblInput1)
        Me.grpInputOutput.Controls.Add(Me.lblInput2)
        Me.grpInputOutput.Location = New System.Drawing.Point(16, 16)
        Me.grpInputOutput.Name = "grpInputOutput"
        Me.grpInputOutput.Size = New System.Drawing.Size(750, 200)
        Me.grpInputOutput.TabIndex = 0
        Me.grpInputOutput.TabStop = False
        Me.grpInputOutput.Text = "[_i] Input"
        '
        'picInput
        '
        Me.picInput.Image = My.Resources.Resources.MediGuardianInput
        Me.picInput.Location = New System.Drawing.Point(520, 40)
        Me.picInput.Name = "picInput"
        Me.picInput.Size = New System.Drawing.Size(194, 99)
        Me.picInput.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picInput.TabIndex = 8
        Me.picInput.TabStop = False
        '
        'cboInput1
        '
        Me.cboInput1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInput1.Location = New System.Drawing.Point(75, 24)
        Me.cboInput1.Name = "cboInput1"
        Me.cboInput1.Size = New System.Drawing.Size(77, 21)
        Me.cboInput1.TabIndex = 1
        '
        'cboInput2
        '
        Me.cboInput2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInput2.Location = New System.Drawing.Point(75, 50)
        Me.cboInput2.Name = "cboInput2"
        Me.cboInput2.Size = New System.Drawing.Size(77, 21)
        Me.cboInput2.TabIndex = 3
        '
        'lblInput1
        '
        Me.lblInput1.BackColor = System.Drawing.SystemColors.Control
        Me.lblInput1.Location = New System.Drawing.Point(8, 24)
        Me.lblInput1.Name = "lblInput1"
        Me.lblInput1.Size = New System.Drawing.Size(61, 20)
        Me.lblInput1.TabIndex = 0
        Me.lblInput1.Text = "[i1] Input 1"
        Me.lblInput1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInput2
        '
        Me.lblInput2.BackColor = System.Drawing.SystemColors.Control
        Me.lblInput2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblInput2.Location = New System.Drawing.Point(8, 50)
        Me.lblInput2.Name = "lblInput2"
        Me.lblInput2.Size = New System.Drawing.Size(61, 20)
        Me.lblInput2.TabIndex = 2
        Me.lblInput2.Text = "[i2] Input 2"
        Me.lblInput2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'brpOutputs
        '
        Me.brpOutputs.Controls.Add(Me.picOutput)
        Me.brpOutputs.Controls.Add(Me.cboOutputRadio)
        Me.brpOutputs.Controls.Add(Me.lblOutputRadio)
        Me.brpOutputs.Controls.Add(Me.cboOutput1)
        Me.brpOutputs.Controls.Add(Me.cboOutput2)
        Me.brpOutputs.Controls.Add(Me.lblOutput1)
        Me.brpOutputs.Controls.Add(Me.cboOutput3)
        Me.brpOutputs.Controls.Add(Me.lblOutput3)
        Me.brpOutputs.Controls.Add(Me.lblOutput2)
        Me.brpOutputs.Location = New System.Drawing.Point(16, 240)
        Me.brpOutputs.Name = "brpOutputs"
        Me.brpOutputs.Size = New System.Drawing.Size(750, 200)
        Me.brpOutputs.TabIndex = 1
        Me.brpOutputs.TabStop = False
        Me.brpOutputs.Text = "[_o] Output"
        '
        'picOutput
        '
        Me.picOutput.Image = My.Resources.Resources.MediGuardianOutput
        Me.picOutput.Location = New System.Drawing.Point(520, 40)
        Me.picOutput.Name = "picOutput"
        Me.picOutput.Size = New System.Drawing.Size(194, 100)
        Me.picOutput.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOutput.TabIndex = 9
        Me.picOutput.TabStop = False
        '
        'cboOutputRadio
        '
        Me.cboOutputRadio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOutputRadio.Location = New System.Drawing.Point(79, 102)
        Me.cboOutputRadio.MaxDropDownItems = 11
        Me.cboOutputRadio.Name = "cboOutputRadio"
        Me.cboOutputRadio.Size = New System.Drawing.Size(73, 21)
        Me.cboOutputRadio.TabIndex = 7
        '
        'lblOutputRadio
        '
        Me.lblOutputRadio.BackColor = System.Drawing.SystemColors.Control
        Me.lblOutputRadio.Location = New System.Drawing.Point(8, 101)
        Me.lblOutputRadio.Name = "lblOutputRadio"
        Me.lblOutputRadio.Size = New System.Drawing.Size(85, 20)
        Me.lblOutputRadio.TabIndex = 6
        Me.lblOutputRadio.Text = "[rd] Radio"
        Me.lblOutputRadio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboOutput1
        '
        Me.cboOutput1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOutput1.Location = New System.Drawing.Point(79, 25)
        Me.cboOutput1.MaxDropDownItems = 11
        Me.cboOutput1.Name = "cboOutput1"
        Me.cboOutput1.Size = New System.Drawing.Size(73, 21)
        Me.cboOutput1.TabIndex = 1
        '
        'cboOutput2
        '
        Me.cboOutput2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOutput2.Location = New System.Drawing.Point(79, 51)
        Me.cboOutput2.MaxDropDownItems = 11
        Me.cboOutput2.Name = "cboOutput2"
        Me.cboOutput2.Size = New System.Drawing.Size(73, 21)
        Me.cboOutput2.TabIndex = 3
        '
        'lblOutput1
        '
        Me.lblOutput1.BackColor = System.Drawing.SystemColors.Control
        Me.lblOutput1.Location = New System.Drawing.Point(8, 23)
        Me.lblOutput1.Name = "lblOutput1"
        Me.lblOutput1.Size = New System.Drawing.Size(85, 20)
        Me.lblOutput1.TabIndex = 0
        Me.lblOutput1.Text = "[o1] Output 1"
        Me.lblOutput1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboOutput3
        '
        Me.cboOutput3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOutput3.Location = New System.Drawing.Point(79, 76)
        Me.cboOutput3.MaxDropDownItems = 11
        Me.cboOutput3.Name = "cboOutput3"
        Me.cboOutput3.Size = New System.Drawing.Size(73, 21)
        Me.cboOutput3.TabIndex = 5
        '
        'lblOutput3
        '
        Me.lblOutput3.BackColor = System.Drawing.SystemColors.Control
        Me.lblOutput3.Location = New System.Drawing.Point(8, 75)
        Me.lblOutput3.Name = "lblOutput3"
        Me.lblOutput3.Size = New System.Drawing.Size(85, 20)
        Me.lblOutput3.TabIndex = 4
        Me.lblOutput3.Text = "[o3] Output 3"
        Me.lblOutput3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOutput2
        '
        Me.lblOutput2.BackColor = System.Drawing.SystemColors.Control
        Me.lblOutput2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblOutput2.Location = New System.Drawing.Point(8, 49)
        Me.lblOutput2.Name = "lblOutput2"
        Me.lblOutput2.Size = New System.Drawing.Size(85, 20)
        Me.lblOutput2.TabIndex = 2
        Me.lblOutput2.Text = "[o2] Output 2"
        Me.lblOutput2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pageMediMinder4GIO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.brpOutputs)
        Me.Controls.Add(Me.grpInputOutput)
        Me.Name = "pageMediMinder4GIO"
        Me.Size = New System.Drawing.Size(800, 600)
        Me.grpInputOutput.ResumeLayout(False)
        Me.grpInputOutput.PerformLayout()
        CType(Me.picInput, System.ComponentModel.ISupportInitialize).EndInit()
        Me.brpOutputs.ResumeLayout(False)
        Me.brpOutputs.PerformLayout()
        CType(Me.picOutput, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents grpInputOutput As System.Windows.Forms.GroupBox
    Friend WithEvents cboInput1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboInput2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblInput1 As System.Windows.Forms.Label
    Friend WithEvents lblInput2 As System.Windows.Forms.Label
    Friend WithEvents brpOutputs As System.Windows.Forms.GroupBox
    Friend WithEvents cboOutputRadio As System.Windows.Forms.ComboBox
    Friend WithEvents lblOutputRadio As System.Windows.Forms.Label
    Friend WithEvents cboOutput1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboOutput2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblOutput1 As System.Windows.Forms.Label
    Friend WithEvents cboOutput3 As System.Windows.Forms.ComboBox
    Friend WithEvents lblOutput3 As System.Windows.Forms.Label
    Friend WithEvents lblOutput2 As System.Windows.Forms.Label
    Friend WithEvents picInput As System.Windows.Forms.PictureBox
    Friend WithEvents picOutput As System.Windows.Forms.PictureBox

End Class
