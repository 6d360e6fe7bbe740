<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFaxDefeatTiming
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblRingTime As System.Windows.Forms.Label
    Friend WithEvents lblRedialTime As System.Windows.Forms.Label
    Friend WithEvents nudRingTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRedialTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents Cancel As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblRingTime = New System.Windows.Forms.Label()
        Me.lblRedialTime = New System.Windows.Forms.Label()
        Me.nudRingTime = New System.Windows.Forms.NumericUpDown()
        Me.nudRedialTime = New System.Windows.Forms.NumericUpDown()
        Me.OK = New System.Windows.Forms.Button()
        Me.Cancel = New System.Windows.Forms.Button()
        CType(Me.nudRingTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRedialTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblRingTime
        '
        Me.lblRingTime.Location = New System.Drawing.Point(12, 20)
        Me.lblRingTime.Name = "lblRingTime"
        Me.lblRingTime.Size = New System.Drawing.Size(135, 23)
        Me.lblRingTime.TabIndex = 0
        Me.lblRingTime.Text = "Ring Time (ms)"
        Me.lblRingTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudRingTime
        '
        Me.nudRingTime.Increment = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudRingTime.Location = New System.Drawing.Point(150, 23)
        Me.nudRingTime.Maximum = New Decimal(New Integer() {120000, 0, 0, 0})
        Me.nudRingTime.Name = "nudRingTime"
        Me.nudRingTime.Size = New System.Drawing.Size(202, 20)
        Me.nudRingTime.TabIndex = 1
        '
        'lblRedialTime
        '
        Me.lblRedialTime.Location = New System.Drawing.Point(12, 56)
        Me.lblRedialTime.Name = "lblRedialTime"
        Me.lblRedialTime.Size = New System.Drawing.Size(135, 23)
        Me.lblRedialTime.TabIndex = 2
        Me.lblRedialTime.Text = "Redial Time (ms)"
        Me.lblRedialTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudRedialTime
        '
        Me.nudRedialTime.Increment = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudRedialTime.Location = New System.Drawing.Point(150, 59)
        Me.nudRedialTime.Maximum = New Decimal(New Integer() {120000, 0, 0, 0})
        Me.nudRedialTime.Name = "nudRedialTime"
        Me.nudRedialTime.Size = New System.Drawing.Size(202, 20)
        Me.nudRedialTime.TabIndex = 3
        '
        'OK
        '
        Me.OK.Location = New System.Drawing.Point(150, 100)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(94, 23)
        Me.OK.TabIndex = 4
        Me.OK.Text = "&OK"
        '
        'Cancel
        '
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.Location = New System.Drawing.Point(258, 100)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(94, 23)
        Me.Cancel.TabIndex = 5
        Me.Cancel.Text = "&Cancel"
        '
        'frmFaxDefeatTiming
        '
        Me.AcceptButton = Me.OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel
        Me.ClientSize = New System.Drawing.Size(371, 137)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.nudRedialTime)
        Me.Controls.Add(Me.lblRedialTime)
        Me.Controls.Add(Me.nudRingTime)
        Me.Controls.Add(Me.lblRingTime)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFaxDefeatTiming"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Fax Defeat Timing"
        CType(Me.nudRingTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRedialTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
