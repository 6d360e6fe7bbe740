<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pageMediMinderEventHistory
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblEvent = New System.Windows.Forms.Label()
        Me.pnlDetails = New System.Windows.Forms.Panel()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.btnReceiveProductTime = New System.Windows.Forms.Button()
        Me.lblDivider = New System.Windows.Forms.Label()
        Me.lblPanelTime = New System.Windows.Forms.Label()
        Me.pnlHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblEvent
        '
        Me.lblEvent.BackColor = System.Drawing.SystemColors.Control
        Me.lblEvent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblEvent.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblEvent.Location = New System.Drawing.Point(300, 33)
        Me.lblEvent.Name = "lblEvent"
        Me.lblEvent.Size = New System.Drawing.Size(360, 18)
        Me.lblEvent.TabIndex = 1
        Me.lblEvent.Text = "Event"
        Me.lblEvent.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlDetails
        '
        Me.pnlDetails.AutoScroll = True
        Me.pnlDetails.AutoScrollMargin = New System.Drawing.Size(0, 10)
        Me.pnlDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDetails.Location = New System.Drawing.Point(0, 60)
        Me.pnlDetails.Name = "pnlDetails"
        Me.pnlDetails.Size = New System.Drawing.Size(780, 500)
        Me.pnlDetails.TabIndex = 3
        '
        'pnlHeader
        '
        Me.pnlHeader.BackColor = System.Drawing.SystemColors.ControlLight
        Me.pnlHeader.Controls.Add(Me.btnReceiveProductTime)
        Me.pnlHeader.Controls.Add(Me.lblDivider)
        Me.pnlHeader.Controls.Add(Me.lblPanelTime)
        Me.pnlHeader.Controls.Add(Me.lblEvent)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(780, 60)
        Me.pnlHeader.TabIndex = 2
        '
        'btnReceiveProductTime
        '
        Me.btnReceiveProductTime.Image = My.Resources.Resources.Down24
        Me.btnReceiveProductTime.Location = New System.Drawing.Point(680, 6)
        Me.btnReceiveProductTime.Name = "btnReceiveProductTime"
        Me.btnReceiveProductTime.Size = New System.Drawing.Size(80, 48)
        Me.btnReceiveProductTime.TabIndex = 4
        Me.btnReceiveProductTime.Text = "Receive Event History"
        Me.btnReceiveProductTime.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnReceiveProductTime.UseVisualStyleBackColor = True
        '
        'lblDivider
        '
        Me.lblDivider.BackColor = System.Drawing.Color.Black
        Me.lblDivider.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblDivider.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDivider.Location = New System.Drawing.Point(0, 59)
        Me.lblDivider.Name = "lblDivider"
        Me.lblDivider.Size = New System.Drawing.Size(780, 1)
        Me.lblDivider.TabIndex = 2
        Me.lblDivider.Text = "Label1"
        '
        'lblPanelTime
        '
        Me.lblPanelTime.BackColor = System.Drawing.SystemColors.Control
        Me.lblPanelTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPanelTime.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPanelTime.Location = New System.Drawing.Point(40, 33)
        Me.lblPanelTime.Name = "lblPanelTime"
        Me.lblPanelTime.Size = New System.Drawing.Size(250, 18)
        Me.lblPanelTime.TabIndex = 0
        Me.lblPanelTime.Text = "Panel Time"
        Me.lblPanelTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pageMediMinderEventHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlDetails)
        Me.Controls.Add(Me.pnlHeader)
        Me.Name = "pageMediMinderEventHistory"
        Me.Size = New System.Drawing.Size(780, 560)
        Me.pnlHeader.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblEvent As Label
    Friend WithEvents pnlDetails As Panel
    Friend WithEvents pnlHeader As Panel
    Friend WithEvents lblDivider As Label
    Friend WithEvents lblPanelTime As Label
    Friend WithEvents btnReceiveProductTime As Button
End Class
