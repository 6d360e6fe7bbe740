<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pageMedicalAlarmV4Status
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(pageMedicalAlarmV4Status))
        Me.btnReceiveStatus = New System.Windows.Forms.Button()
        Me.txtStatus = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        '
        'btnReceiveStatus
        '
        Me.btnReceiveStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReceiveStatus.Image = CType(resources.GetObject("btnReceiveStatus.Image"), System.Drawing.Image)
        Me.btnReceiveStatus.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnReceiveStatus.Location = New System.Drawing.Point(16, 20)
        Me.btnReceiveStatus.Name = "btnReceiveStatus"
        Me.btnReceiveStatus.Size = New System.Drawing.Size(80, 40)
        Me.btnReceiveStatus.TabIndex = 3
        Me.btnReceiveStatus.Text = "Receive Status"
        Me.btnReceiveStatus.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'txtStatus
        '
        Me.txtStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatus.Location = New System.Drawing.Point(16, 77)
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.Size = New System.Drawing.Size(600, 500)
        Me.txtStatus.TabIndex = 4
        Me.txtStatus.Text = ""
        '
        'pageMedicalAlarmV4Status
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.txtStatus)
        Me.Controls.Add(Me.btnReceiveStatus)
        Me.Name = "pageMedicalAlarmV4Status"
        Me.Size = New System.Drawing.Size(800, 600)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnReceiveStatus As System.Windows.Forms.Button
    Friend WithEvents txtStatus As System.Windows.Forms.RichTextBox

End Class
