<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmModemString
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblModemString1200 As System.Windows.Forms.Label
    Friend WithEvents lblModemString300 As System.Windows.Forms.Label
    Friend WithEvents txtModemString1200 As System.Windows.Forms.TextBox
    Friend WithEvents txtModemString300 As System.Windows.Forms.TextBox
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents Cancel As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblModemString1200 = New System.Windows.Forms.Label()
        Me.lblModemString300 = New System.Windows.Forms.Label()
        Me.txtModemString1200 = New System.Windows.Forms.TextBox()
        Me.txtModemString300 = New System.Windows.Forms.TextBox()
        Me.OK = New System.Windows.Forms.Button()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblModemString1200
        '
        Me.lblModemString1200.Location = New System.Drawing.Point(12, 20)
        Me.lblModemString1200.Name = "lblModemString1200"
        Me.lblModemString1200.Size = New System.Drawing.Size(135, 23)
        Me.lblModemString1200.TabIndex = 0
        Me.lblModemString1200.Text = "1200 Baud Modem String"
        Me.lblModemString1200.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtModemString1200
        '
        Me.txtModemString1200.Location = New System.Drawing.Point(150, 23)
        Me.txtModemString1200.Name = "txtModemString1200"
        Me.txtModemString1200.Size = New System.Drawing.Size(202, 20)
        Me.txtModemString1200.TabIndex = 1
        '
        'lblModemString300
        '
        Me.lblModemString300.Location = New System.Drawing.Point(12, 56)
        Me.lblModemString300.Name = "lblModemString300"
        Me.lblModemString300.Size = New System.Drawing.Size(135, 23)
        Me.lblModemString300.TabIndex = 2
        Me.lblModemString300.Text = "300 Baud Modem String"
        Me.lblModemString300.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtModemString300
        '
        Me.txtModemString300.Location = New System.Drawing.Point(150, 59)
        Me.txtModemString300.Name = "txtModemString300"
        Me.txtModemString300.Size = New System.Drawing.Size(202, 20)
        Me.txtModemString300.TabIndex = 3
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
        'frmModemString
        '
        Me.AcceptButton = Me.OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel
        Me.ClientSize = New System.Drawing.Size(371, 137)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.txtModemString300)
        Me.Controls.Add(Me.lblModemString300)
        Me.Controls.Add(Me.txtModemString1200)
        Me.Controls.Add(Me.lblModemString1200)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmModemString"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Modem String"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
