<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pageSmartHouseControl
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
        Me.radTime8Minutes = New System.Windows.Forms.RadioButton()
        Me.radTime7Minutes = New System.Windows.Forms.RadioButton()
        Me.radOptionIn = New System.Windows.Forms.RadioButton()
        Me.radTime5Minutes = New System.Windows.Forms.RadioButton()
        Me.radTime4Minutes = New System.Windows.Forms.RadioButton()
        Me.radOptionFor = New System.Windows.Forms.RadioButton()
        Me.radTime6Minutes = New System.Windows.Forms.RadioButton()
        Me.radTime3Minutes = New System.Windows.Forms.RadioButton()
        Me.grpOutputControl = New System.Windows.Forms.GroupBox()
        Me.grpOnOff = New System.Windows.Forms.GroupBox()
        Me.radOff = New System.Windows.Forms.RadioButton()
        Me.radOn = New System.Windows.Forms.RadioButton()
        Me.grpOutput = New System.Windows.Forms.GroupBox()
        Me.radOutput3 = New System.Windows.Forms.RadioButton()
        Me.radOutput2 = New System.Windows.Forms.RadioButton()
        Me.radOutput1 = New System.Windows.Forms.RadioButton()
        Me.btnSendCommand = New System.Windows.Forms.Button()
        Me.grpTime = New System.Windows.Forms.GroupBox()
        Me.radTime9Minutes = New System.Windows.Forms.RadioButton()
        Me.radTime2Minutes = New System.Windows.Forms.RadioButton()
        Me.radTime1Minute = New System.Windows.Forms.RadioButton()
        Me.grpOption = New System.Windows.Forms.GroupBox()
        Me.radOptionImmediate = New System.Windows.Forms.RadioButton()
        Me.btnArm = New System.Windows.Forms.Button()
        Me.grpArmDisarm = New System.Windows.Forms.GroupBox()
        Me.btnDisarm = New System.Windows.Forms.Button()
        Me.grpOutputControl.SuspendLayout()
        Me.grpOnOff.SuspendLayout()
        Me.grpOutput.SuspendLayout()
        Me.grpTime.SuspendLayout()
        Me.grpOption.SuspendLayout()
        Me.grpArmDisarm.SuspendLayout()
        Me.SuspendLayout()
        '
        'radTime8Minutes
        '
        Me.radTime8Minutes.BackColor = System.Drawing.SystemColors.Control
        Me.radTime8Minutes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radTime8Minutes.Location = New System.Drawing.Point(10, 192)
        Me.radTime8Minutes.Name = "radTime8Minutes"
        Me.radTime8Minutes.Size = New System.Drawing.Size(80, 20)
        Me.radTime8Minutes.TabIndex = 8
        Me.radTime8Minutes.Text = "8 Minutes"
        Me.radTime8Minutes.UseVisualStyleBackColor = False
        '
        'radTime7Minutes
        '
        Me.radTime7Minutes.BackColor = System.Drawing.SystemColors.Control
        Me.radTime7Minutes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radTime7Minutes.Location = New System.Drawing.Point(10, 168)
        Me.radTime7Minutes.Name = "radTime7Minutes"
        Me.radTime7Minutes.Size = New System.Drawing.Size(80, 20)
        Me.radTime7Minutes.TabIndex = 7
        Me.radTime7Minutes.Text = "7 Minutes"
        Me.radTime7Minutes.UseVisualStyleBackColor = False
        '
        'radOptionIn
        '
        Me.radOptionIn.BackColor = System.Drawing.SystemColors.Control
        Me.radOptionIn.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radOptionIn.Location = New System.Drawing.Point(10, 72)
        Me.radOptionIn.Name = "radOptionIn"
        Me.radOptionIn.Size = New System.Drawing.Size(80, 20)
        Me.radOptionIn.TabIndex = 3
        Me.radOptionIn.Text = "In"
        Me.radOptionIn.UseVisualStyleBackColor = False
        '
        'radTime5Minutes
        '
        Me.radTime5Minutes.BackColor = System.Drawing.SystemColors.Control
        Me.radTime5Minutes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radTime5Minutes.Location = New System.Drawing.Point(10, 120)
        Me.radTime5Minutes.Name = "radTime5Minutes"
        Me.radTime5Minutes.Size = New System.Drawing.Size(80, 20)
        Me.radTime5Minutes.TabIndex = 5
        Me.radTime5Minutes.Text = "5 Minutes"
        Me.radTime5Minutes.UseVisualStyleBackColor = False
        '
        'radTime4Minutes
        '
        Me.radTime4Minutes.BackColor = System.Drawing.SystemColors.Control
        Me.radTime4Minutes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radTime4Minutes.Location = New System.Drawing.Point(10, 96)
        Me.radTime4Minutes.Name = "radTime4Minutes"
        Me.radTime4Minutes.Size = New System.Drawing.Size(80, 20)
        Me.radTime4Minutes.TabIndex = 4
        Me.radTime4Minutes.Text = "4 Minutes"
        Me.radTime4Minutes.UseVisualStyleBackColor = False
        '
        'radOptionFor
        '
        Me.radOptionFor.BackColor = System.Drawing.SystemColors.Control
        Me.radOptionFor.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radOptionFor.Location = New System.Drawing.Point(10, 48)
        Me.radOptionFor.Name = "radOptionFor"
        Me.radOptionFor.Size = New System.Drawing.Size(80, 20)
        Me.radOptionFor.TabIndex = 1
        Me.radOptionFor.Text = "For"
        Me.radOptionFor.UseVisualStyleBackColor = False
        '
        'radTime6Minutes
        '
        Me.radTime6Minutes.BackColor = System.Drawing.SystemColors.Control
        Me.radTime6Minutes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radTime6Minutes.Location = New System.Drawing.Point(10, 144)
        Me.radTime6Minutes.Name = "radTime6Minutes"
        Me.radTime6Minutes.Size = New System.Drawing.Size(80, 20)
        Me.radTime6Minutes.TabIndex = 6
        Me.radTime6Minutes.Text = "6 Minutes"
        Me.radTime6Minutes.UseVisualStyleBackColor = False
        '
        'radTime3Minutes
        '
        Me.radTime3Minutes.BackColor = System.Drawing.SystemColors.Control
        Me.radTime3Minutes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radTime3Minutes.Location = New System.Drawing.Point(10, 72)
        Me.radTime3Minutes.Name = "radTime3Minutes"
        Me.radTime3Minutes.Size = New System.Drawing.Size(80, 20)
        Me.radTime3Minutes.TabIndex = 3
        Me.radTime3Minutes.Text = "3 Minutes"
        Me.radTime3Minutes.UseVisualStyleBackColor = False
        '
        'grpOutputControl
        '
        Me.grpOutputControl.Controls.Add(Me.grpOnOff)
        Me.grpOutputControl.Controls.Add(Me.grpOutput)
        Me.grpOutputControl.Controls.Add(Me.btnSendCommand)
        Me.grpOutputControl.Controls.Add(Me.grpTime)
        Me.grpOutputControl.Controls.Add(Me.grpOption)
        Me.grpOutputControl.Location = New System.Drawing.Point(20, 120)
        Me.grpOutputControl.Name = "grpOutputControl"
        Me.grpOutputControl.Size = New System.Drawing.Size(560, 310)
        Me.grpOutputControl.TabIndex = 302
        Me.grpOutputControl.TabStop = False
        Me.grpOutputControl.Text = "Output Control"
        '
        'grpOnOff
        '
        Me.grpOnOff.BackColor = System.Drawing.SystemColors.Control
        Me.grpOnOff.Controls.Add(Me.radOff)
        Me.grpOnOff.Controls.Add(Me.radOn)
        Me.grpOnOff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpOnOff.Location = New System.Drawing.Point(165, 32)
        Me.grpOnOff.Name = "grpOnOff"
        Me.grpOnOff.Size = New System.Drawing.Size(100, 110)
        Me.grpOnOff.TabIndex = 310
        Me.grpOnOff.TabStop = False
        Me.grpOnOff.Text = "On / Off"
        '
        'radOff
        '
        Me.radOff.BackColor = System.Drawing.SystemColors.Control
        Me.radOff.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radOff.Location = New System.Drawing.Point(10, 48)
        Me.radOff.Name = "radOff"
        Me.radOff.Size = New System.Drawing.Size(80, 20)
        Me.radOff.TabIndex = 1
        Me.radOff.Text = "Off"
        Me.radOff.UseVisualStyleBackColor = False
        '
        'radOn
        '
        Me.radOn.BackColor = System.Drawing.SystemColors.Control
        Me.radOn.Checked = True
        Me.radOn.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radOn.Location = New System.Drawing.Point(10, 24)
        Me.radOn.Name = "radOn"
        Me.radOn.Size = New System.Drawing.Size(80, 20)
        Me.radOn.TabIndex = 1
        Me.radOn.TabStop = True
        Me.radOn.Text = "On"
        Me.radOn.UseVisualStyleBackColor = False
        '
        'grpOutput
        '
        Me.grpOutput.BackColor = System.Drawing.SystemColors.Control
        Me.grpOutput.Controls.Add(Me.radOutput3)
        Me.grpOutput.Controls.Add(Me.radOutput2)
        Me.grpOutput.Controls.Add(Me.radOutput1)
        Me.grpOutput.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpOutput.Location = New System.Drawing.Point(39, 32)
        Me.grpOutput.Name = "grpOutput"
        Me.grpOutput.Size = New System.Drawing.Size(100, 110)
        Me.grpOutput.TabIndex = 309
        Me.grpOutput.TabStop = False
        Me.grpOutput.Text = "Output"
        '
        'radOutput3
        '
        Me.radOutput3.BackColor = System.Drawing.SystemColors.Control
        Me.radOutput3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radOutput3.Location = New System.Drawing.Point(10, 72)
        Me.radOutput3.Name = "radOutput3"
        Me.radOutput3.Size = New System.Drawing.Size(80, 20)
        Me.radOutput3.TabIndex = 3
        Me.radOutput3.Text = "Output 3"
        Me.radOutput3.UseVisualStyleBackColor = False
        '
        'radOutput2
        '
        Me.radOutput2.BackColor = System.Drawing.SystemColors.Control
        Me.radOutput2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radOutput2.Location = New System.Drawing.Point(10, 48)
        Me.radOutput2.Name = "radOutput2"
        Me.radOutput2.Size = New System.Drawing.Size(80, 20)
        Me.radOutput2.TabIndex = 1
        Me.radOutput2.Text = "Output 2"
        Me.radOutput2.UseVisualStyleBackColor = False
        '
        'radOutput1
        '
        Me.radOutput1.BackColor = System.Drawing.SystemColors.Control
        Me.radOutput1.Checked = True
        Me.radOutput1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radOutput1.Location = New System.Drawing.Point(10, 24)
        Me.radOutput1.Name = "radOutput1"
        Me.radOutput1.Size = New System.Drawing.Size(80, 20)
        Me.radOutput1.TabIndex = 1
        Me.radOutput1.TabStop = True
        Me.radOutput1.Text = "Output 1"
        Me.radOutput1.UseVisualStyleBackColor = False
        '
        'btnSendCommand
        '
        Me.btnSendCommand.BackColor = System.Drawing.SystemColors.Control
        Me.btnSendCommand.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSendCommand.Location = New System.Drawing.Point(230, 248)
        Me.btnSendCommand.Name = "btnSendCommand"
        Me.btnSendCommand.Size = New System.Drawing.Size(100, 50)
        Me.btnSendCommand.TabIndex = 308
        Me.btnSendCommand.Text = "Send Command"
        Me.btnSendCommand.UseVisualStyleBackColor = False
        '
        'grpTime
        '
        Me.grpTime.BackColor = System.Drawing.SystemColors.Control
        Me.grpTime.Controls.Add(Me.radTime9Minutes)
        Me.grpTime.Controls.Add(Me.radTime8Minutes)
        Me.grpTime.Controls.Add(Me.radTime7Minutes)
        Me.grpTime.Controls.Add(Me.radTime6Minutes)
        Me.grpTime.Controls.Add(Me.radTime5Minutes)
        Me.grpTime.Controls.Add(Me.radTime4Minutes)
        Me.grpTime.Controls.Add(Me.radTime3Minutes)
        Me.grpTime.Controls.Add(Me.radTime2Minutes)
        Me.grpTime.Controls.Add(Me.radTime1Minute)
        Me.grpTime.Enabled = False
        Me.grpTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpTime.Location = New System.Drawing.Point(421, 32)
        Me.grpTime.Name = "grpTime"
        Me.grpTime.Size = New System.Drawing.Size(100, 250)
        Me.grpTime.TabIndex = 310
        Me.grpTime.TabStop = False
        Me.grpTime.Text = "Time"
        '
        'radTime9Minutes
        '
        Me.radTime9Minutes.BackColor = System.Drawing.SystemColors.Control
        Me.radTime9Minutes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radTime9Minutes.Location = New System.Drawing.Point(10, 216)
        Me.radTime9Minutes.Name = "radTime9Minutes"
        Me.radTime9Minutes.Size = New System.Drawing.Size(80, 20)
        Me.radTime9Minutes.TabIndex = 9
        Me.radTime9Minutes.Text = "9 Minutes"
        Me.radTime9Minutes.UseVisualStyleBackColor = False
        '
        'radTime2Minutes
        '
        Me.radTime2Minutes.BackColor = System.Drawing.SystemColors.Control
        Me.radTime2Minutes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radTime2Minutes.Location = New System.Drawing.Point(10, 48)
        Me.radTime2Minutes.Name = "radTime2Minutes"
        Me.radTime2Minutes.Size = New System.Drawing.Size(80, 20)
        Me.radTime2Minutes.TabIndex = 1
        Me.radTime2Minutes.Text = "2 Minutes"
        Me.radTime2Minutes.UseVisualStyleBackColor = False
        '
        'radTime1Minute
        '
        Me.radTime1Minute.BackColor = System.Drawing.SystemColors.Control
        Me.radTime1Minute.Checked = True
        Me.radTime1Minute.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radTime1Minute.Location = New System.Drawing.Point(10, 24)
        Me.radTime1Minute.Name = "radTime1Minute"
        Me.radTime1Minute.Size = New System.Drawing.Size(80, 20)
        Me.radTime1Minute.TabIndex = 1
        Me.radTime1Minute.TabStop = True
        Me.radTime1Minute.Text = "1 Minute"
        Me.radTime1Minute.UseVisualStyleBackColor = False
        '
        'grpOption
        '
        Me.grpOption.BackColor = System.Drawing.SystemColors.Control
        Me.grpOption.Controls.Add(Me.radOptionIn)
        Me.grpOption.Controls.Add(Me.radOptionFor)
        Me.grpOption.Controls.Add(Me.radOptionImmediate)
        Me.grpOption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpOption.Location = New System.Drawing.Point(293, 32)
        Me.grpOption.Name = "grpOption"
        Me.grpOption.Size = New System.Drawing.Size(100, 110)
        Me.grpOption.TabIndex = 310
        Me.grpOption.TabStop = False
        Me.grpOption.Text = "Option"
        '
        'radOptionImmediate
        '
        Me.radOptionImmediate.BackColor = System.Drawing.SystemColors.Control
        Me.radOptionImmediate.Checked = True
        Me.radOptionImmediate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radOptionImmediate.Location = New System.Drawing.Point(10, 24)
        Me.radOptionImmediate.Name = "radOptionImmediate"
        Me.radOptionImmediate.Size = New System.Drawing.Size(80, 20)
        Me.radOptionImmediate.TabIndex = 1
        Me.radOptionImmediate.TabStop = True
        Me.radOptionImmediate.Text = "Immediate"
        Me.radOptionImmediate.UseVisualStyleBackColor = False
        '
        'btnArm
        '
        Me.btnArm.BackColor = System.Drawing.SystemColors.Control
        Me.btnArm.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnArm.Location = New System.Drawing.Point(156, 32)
        Me.btnArm.Name = "btnArm"
        Me.btnArm.Size = New System.Drawing.Size(72, 24)
        Me.btnArm.TabIndex = 0
        Me.btnArm.Text = "ARM"
        Me.btnArm.UseVisualStyleBackColor = False
        '
        'grpArmDisarm
        '
        Me.grpArmDisarm.Controls.Add(Me.btnDisarm)
        Me.grpArmDisarm.Controls.Add(Me.btnArm)
        Me.grpArmDisarm.Location = New System.Drawing.Point(20, 20)
        Me.grpArmDisarm.Name = "grpArmDisarm"
        Me.grpArmDisarm.Size = New System.Drawing.Size(560, 80)
        Me.grpArmDisarm.TabIndex = 301
        Me.grpArmDisarm.TabStop = False
        Me.grpArmDisarm.Text = "Arm / Disarm"
        '
        'btnDisarm
        '
        Me.btnDisarm.BackColor = System.Drawing.SystemColors.Control
        Me.btnDisarm.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDisarm.Location = New System.Drawing.Point(332, 32)
        Me.btnDisarm.Name = "btnDisarm"
        Me.btnDisarm.Size = New System.Drawing.Size(72, 24)
        Me.btnDisarm.TabIndex = 1
        Me.btnDisarm.Text = "DISARM"
        Me.btnDisarm.UseVisualStyleBackColor = False
        '
        'pageSmartHouseControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpOutputControl)
        Me.Controls.Add(Me.grpArmDisarm)
        Me.Name = "pageSmartHouseControl"
        Me.Size = New System.Drawing.Size(800, 600)
        Me.grpOutputControl.ResumeLayout(False)
        Me.grpOnOff.ResumeLayout(False)
        Me.grpOutput.ResumeLayout(False)
        Me.grpTime.ResumeLayout(False)
        Me.grpOption.ResumeLayout(False)
        Me.grpArmDisarm.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents radTime8Minutes As System.Windows.Forms.RadioButton
    Friend WithEvents radTime7Minutes As System.Windows.Forms.RadioButton
    Friend WithEvents radOptionIn As System.Windows.Forms.RadioButton
    Friend WithEvents radTime5Minutes As System.Windows.Forms.RadioButton
    Friend WithEvents radTime4Minutes As System.Windows.Forms.RadioButton
    Friend WithEvents radOptionFor As System.Windows.Forms.RadioButton
    Friend WithEvents radTime6Minutes As System.Windows.Forms.RadioButton
    Friend WithEvents radTime3Minutes As System.Windows.Forms.RadioButton
    Friend WithEvents grpOutputControl As System.Windows.Forms.GroupBox
    Friend WithEvents grpOnOff As System.Windows.Forms.GroupBox
    Friend WithEvents radOff As System.Windows.Forms.RadioButton
    Friend WithEvents radOn As System.Windows.Forms.RadioButton
    Friend WithEvents grpOutput As System.Windows.Forms.GroupBox
    Friend WithEvents radOutput3 As System.Windows.Forms.RadioButton
    Friend WithEvents radOutput2 As System.Windows.Forms.RadioButton
    Friend WithEvents radOutput1 As System.Windows.Forms.RadioButton
    Friend WithEvents btnSendCommand As System.Windows.Forms.Button
    Friend WithEvents grpTime As System.Windows.Forms.GroupBox
    Friend WithEvents radTime9Minutes As System.Windows.Forms.RadioButton
    Friend WithEvents radTime2Minutes As System.Windows.Forms.RadioButton
    Friend WithEvents radTime1Minute As System.Windows.Forms.RadioButton
    Friend WithEvents grpOption As System.Windows.Forms.GroupBox
    Friend WithEvents radOptionImmediate As System.Windows.Forms.RadioButton
    Friend WithEvents btnArm As System.Windows.Forms.Button
    Friend WithEvents grpArmDisarm As System.Windows.Forms.GroupBox
    Friend WithEvents btnDisarm As System.Windows.Forms.Button

End Class
