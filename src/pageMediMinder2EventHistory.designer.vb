<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pageMediMinder2EventHistory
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
        Me.lblDisplayEventVerboso = New System.Windows.Forms.Label()
        Me.pnlDetails = New System.Windows.Forms.Panel()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.lblDisplayEventZENRITRO = New System.Windows.Forms.Label()
        Me.btnReceiveProductTime = New System.Windows.Forms.Button()
        Me.lblDivider = New System.Windows.Forms.Label()
        Me.lblDisplayDateTime = New System.Windows.Forms.Label()
        Me.pnlHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblDisplayEventVerboso
        '
        Me.lblDisplayEventVerboso.BackColor = System.Drawing.SystemColors.Control
        Me.lblDisplayEventVerboso.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDisplayEventVerboso.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDisplayEventVerboso.Location = New System.Drawing.Point(185, 33)
        Me.lblDisplayEventVerboso.Name = "lblDisplayEventVerboso"
        Me.lblDisplayEventVerboso.Size = New System.Drawing.Size(339, 18)
        Me.lblDisplayEventVerboso.TabIndex = 1
        Me.lblDisplayEventVerboso.Text = "Event"
        Me.lblDisplayEventVerboso.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlDetails
        '
        Me.pnlDetails.AutoScroll = True
        Me.pnlDetails.AutoScrollMargin = New System.Drawing.Size(0, 10)
        Me.pnlDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDetails.Location = New System.Drawing.Point(0, 60)
        Me.pnlDetails.Name = "pnlDetails"
        Me.pnlDetails.Size = New System.Drawing.Size(780, 500)
        Me.pnlDetails.TabIndex = 1
        '
        'pnlHeader
        '
        Me.pnlHeader.BackColor = System.Drawing.SystemColors.ControlLight
        Me.pnlHeader.Controls.Add(Me.lblDisplayEventZENRITRO)
        Me.pnlHeader.Controls.Add(Me.btnReceiveProductTime)
        Me.pnlHeader.Controls.Add(Me.lblDivider)
        Me.pnlHeader.Controls.Add(Me.lblDisplayDateTime)
        Me.pnlHeader.Controls.Add(Me.lblDisplayEventVerboso)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(780, 60)
        Me.pnlHeader.TabIndex = 0
        '
        'lblDisplayEventZENRITRO
        '
        Me.lblDisplayEventZENRITRO.BackColor = System.Drawing.SystemColors.Control
        Me.lblDisplayEventZENRITRO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDisplayEventZENRITRO.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDisplayEventZENRITRO.Location = New System.Drawing.Point(530, 33)
        Me.lblDisplayEventZENRITRO.Name = "lblDisplayEventZENRITRO"
        Me.lblDisplayEventZENRITRO.Size = New System.Drawing.Size(144, 18)
        Me.lblDisplayEventZENRITRO.TabIndex = 4
        Me.lblDisplayEventZENRITRO.Text = "ZENRITRO Command"
        Me.lblDisplayEventZENRITRO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnReceiveProductTime
        '
        Me.btnReceiveProductTime.Image = My.Resources.Resources.Down24
        Me.btnReceiveProductTime.Location = New System.Drawing.Point(680, 6)
        Me.btnReceiveProductTime.Name = "btnReceiveProductTime"
        Me.btnReceiveProductTime.Size = New System.Drawing.Size(80, 48)
        Me.btnReceiveProductTime.TabIndex = 2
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
        Me.lblDivider.TabIndex = 3
        Me.lblDivider.Text = "Label1"
        '
        'lblDisplayDateTime
        '
        Me.lblDisplayDateTime.BackColor = System.Drawing.SystemColors.Control
        Me.lblDisplayDateTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDisplayDateTime.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblDisplayDateTime.Location = New System.Drawing.Point(42, 33)
        Me.lblDisplayDateTime.Name = "lblDisplayDateTime"
        Me.lblDisplayDateTime.Size = New System.Drawing.Size(137, 18)
        Me.lblDisplayDateTime.TabIndex = 0
        Me.lblDisplayDateTime.Text = "Date and Time"
        Me.lblDisplayDateTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pageMediMinder2EventHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlDetails)
        Me.Controls.Add(Me.pnlHeader)
        Me.Name = "pageMediMinder2EventHistory"
        Me.Size = New System.Drawing.Size(780, 560)
        Me.pnlHeader.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblDisplayEventVerboso As Label
    Friend WithEvents pnlDetails As Panel
    Friend WithEvents pnlHeader As Panel
    Friend WithEvents lblDivider As Label
    Friend WithEvents lblDisplayDateTime As Label
    Friend WithEvents btnReceiveProductTime As Button
    Friend WithEvents lblDisplayEventZENRITRO As Label
End Class
