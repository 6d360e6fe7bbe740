<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pageMediMinder4GTime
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(pageMediMinder4GTime))
        Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.btnSetToCurrentTime = New System.Windows.Forms.Button
        Me.txtSelectedDateTime = New System.Windows.Forms.TextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnReceiveProductTime = New System.Windows.Forms.Button
        Me.btnSendProductTime = New System.Windows.Forms.Button
        Me.lblSelectedDateTime = New System.Windows.Forms.Label
        Me.lblDateSelector = New System.Windows.Forms.Label
        Me.lblTimeSelector = New System.Windows.Forms.Label
        Me.grpSetTimeAndDate = New System.Windows.Forms.GroupBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSetTimeAndDate.SuspendLayout()
        Me.SuspendLayout()
        '
        'MonthCalendar1
        '
        Me.MonthCalendar1.Location = New System.Drawing.Point(28, 240)
        Me.MonthCalendar1.Name = "MonthCalendar1"
        Me.MonthCalendar1.TabIndex = 0
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "hh:mm tt"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker1.Location = New System.Drawing.Point(260, 240)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.ShowUpDown = True
        Me.DateTimePicker1.Size = New System.Drawing.Size(120, 20)
        Me.DateTimePicker1.TabIndex = 1
        Me.DateTimePicker1.Value = New Date(2009, 4, 17, 0, 0, 0, 0)
        '
        'btnSetToCurrentTime
        '
        Me.btnSetToCurrentTime.Image = My.Resources.Resources.Clock16
        Me.btnSetToCurrentTime.Location = New System.Drawing.Point(280, 42)
        Me.btnSetToCurrentTime.Name = "btnSetToCurrentTime"
        Me.btnSetToCurrentTime.Size = New System.Drawing.Size(100, 40)
        Me.btnSetToCurrentTime.TabIndex = 4
        Me.btnSetToCurrentTime.Text = "Set to Current Time && Date"
        Me.btnSetToCurrentTime.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSetToCurrentTime.UseVisualStyleBackColor = True
        '
        'txtSelectedDateTime
        '
        Me.txtSelectedDateTime.Location = New System.Drawing.Point(28, 136)
        Me.txtSelectedDateTime.Name = "txtSelectedDateTime"
        Me.txtSelectedDateTime.ReadOnly = True
        Me.txtSelectedDateTime.Size = New System.Drawing.Size(352, 20)
        Me.txtSelectedDateTime.TabIndex = 5
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(590, 28)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(128, 128)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        'btnReceiveProductTime
        '
        Me.btnReceiveProductTime.Image = My.Resources.Resources.Down24
        Me.btnReceiveProductTime.Location = New System.Drawing.Point(28, 42)
        Me.btnReceiveProductTime.Name = "btnReceiveProductTime"
        Me.btnReceiveProductTime.Size = New System.Drawing.Size(100, 40)
        Me.btnReceiveProductTime.TabIndex = 3
        Me.btnReceiveProductTime.Text = "Get Product Time && Date"
        Me.btnReceiveProductTime.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnReceiveProductTime.UseVisualStyleBackColor = True
        '
        'btnSendProductTime
        '
        Me.btnSendProductTime.Image = My.Resources.Resources.Up24
        Me.btnSendProductTime.Location = New System.Drawing.Point(138, 42)
        Me.btnSendProductTime.Name = "btnSendProductTime"
        Me.btnSendProductTime.Size = New System.Drawing.Size(100, 40)
        Me.btnSendProductTime.TabIndex = 2
        Me.btnSendProductTime.Text = "Set Product Time && Date"
        Me.btnSendProductTime.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSendProductTime.UseVisualStyleBackColor = True
        '
        'lblSelectedDateTime
        '
        Me.lblSelectedDateTime.AutoSize = True
        Me.lblSelectedDateTime.Location = New System.Drawing.Point(25, 116)
        Me.lblSelectedDateTime.Name = "lblSelectedDateTime"
        Me.lblSelectedDateTime.Size = New System.Drawing.Size(122, 13)
        Me.lblSelectedDateTime.TabIndex = 7
        Me.lblSelectedDateTime.Text = "Selected Date and Time"
        '
        'lblDateSelector
        '
        Me.lblDateSelector.AutoSize = True
        Me.lblDateSelector.Location = New System.Drawing.Point(25, 218)
        Me.lblDateSelector.Name = "lblDateSelector"
        Me.lblDateSelector.Size = New System.Drawing.Size(72, 13)
        Me.lblDateSelector.TabIndex = 8
        Me.lblDateSelector.Text = "Date Selector"
        '
        'lblTimeSelector
        '
        Me.lblTimeSelector.AutoSize = True
        Me.lblTimeSelector.Location = New System.Drawing.Point(256, 218)
        Me.lblTimeSelector.Name = "lblTimeSelector"
        Me.lblTimeSelector.Size = New System.Drawing.Size(72, 13)
        Me.lblTimeSelector.TabIndex = 9
        Me.lblTimeSelector.Text = "Time Selector"
        '
        'grpSetTimeAndDate
        '
        Me.grpSetTimeAndDate.Controls.Add(Me.btnReceiveProductTime)
        Me.grpSetTimeAndDate.Controls.Add(Me.lblTimeSelector)
        Me.grpSetTimeAndDate.Controls.Add(Me.MonthCalendar1)
        Me.grpSetTimeAndDate.Controls.Add(Me.lblDateSelector)
        Me.grpSetTimeAndDate.Controls.Add(Me.DateTimePicker1)
        Me.grpSetTimeAndDate.Controls.Add(Me.lblSelectedDateTime)
        Me.grpSetTimeAndDate.Controls.Add(Me.btnSendProductTime)
        Me.grpSetTimeAndDate.Controls.Add(Me.PictureBox1)
        Me.grpSetTimeAndDate.Controls.Add(Me.btnSetToCurrentTime)
        Me.grpSetTimeAndDate.Controls.Add(Me.txtSelectedDateTime)
        Me.grpSetTimeAndDate.Location = New System.Drawing.Point(16, 16)
        Me.grpSetTimeAndDate.Name = "grpSetTimeAndDate"
        Me.grpSetTimeAndDate.Size = New System.Drawing.Size(750, 560)
        Me.grpSetTimeAndDate.TabIndex = 10
        Me.grpSetTimeAndDate.TabStop = False
        Me.grpSetTimeAndDate.Text = "Set Time && Date"
        '
        'pageMedicalAlarmV4Time
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.grpSetTimeAndDate)
        Me.Name = "pageMedicalAlarmV4Time"
        Me.Size = New System.Drawing.Size(800, 600)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSetTimeAndDate.ResumeLayout(False)
        Me.grpSetTimeAndDate.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MonthCalendar1 As System.Windows.Forms.MonthCalendar
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnSendProductTime As System.Windows.Forms.Button
    Friend WithEvents btnReceiveProductTime As System.Windows.Forms.Button
    Friend WithEvents btnSetToCurrentTime As System.Windows.Forms.Button
    Friend WithEvents txtSelectedDateTime As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblSelectedDateTime As System.Windows.Forms.Label
    Friend WithEvents lblDateSelector As System.Windows.Forms.Label
    Friend WithEvents lblTimeSelector As System.Windows.Forms.Label
    Friend WithEvents grpSetTimeAndDate As System.Windows.Forms.GroupBox

End Class
