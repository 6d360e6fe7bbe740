<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pageMedicalAlarmV4Events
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(pageMedicalAlarmV4Events))
        Me.txtEventsInactivityReports = New System.Windows.Forms.TextBox()
        Me.txtEventsSupervisionReports = New System.Windows.Forms.TextBox()
        Me.txtEventsAutoExcludeReports = New System.Windows.Forms.TextBox()
        Me.txtEventsTroubleReports = New System.Windows.Forms.TextBox()
        Me.txtEventsLowBatteryReports = New System.Windows.Forms.TextBox()
        Me.txtEventsArmReports = New System.Windows.Forms.TextBox()
        Me.txtEventsMainsFailReports = New System.Windows.Forms.TextBox()
        Me.txtEventsHelpAlarmReports = New System.Windows.Forms.TextBox()
        Me.txtEventsCallAlarmReports = New System.Windows.Forms.TextBox()
        Me.lblEventsInactivity = New System.Windows.Forms.Label()
        Me.lblEventsSupervision = New System.Windows.Forms.Label()
        Me.lblEventsPhoneReportFail = New System.Windows.Forms.Label()
        Me.lblEventsArm = New System.Windows.Forms.Label()
        Me.lblEventsExitDelay = New System.Windows.Forms.Label()
        Me.lblEventsPreAlarm = New System.Windows.Forms.Label()
        Me.lblEventsPortFail = New System.Windows.Forms.Label()
        Me.lblEventsLineFail = New System.Windows.Forms.Label()
        Me.lblEventsMainsFail = New System.Windows.Forms.Label()
        Me.lblEventsLowBattery = New System.Windows.Forms.Label()
        Me.lblEventsTrouble = New System.Windows.Forms.Label()
        Me.lblEventsAutoExclude = New System.Windows.Forms.Label()
        Me.lblEventsCall = New System.Windows.Forms.Label()
        Me.lblEventsHelpAlarm = New System.Windows.Forms.Label()
        Me.lblEventsActivate = New System.Windows.Forms.Label()
        Me.chklstEventsExitDelay = New System.Windows.Forms.CheckedListBox()
        Me.chklstEventsArm = New System.Windows.Forms.CheckedListBox()
        Me.chklstEventsPhoneReportFail = New System.Windows.Forms.CheckedListBox()
        Me.chklstEventsSupervision = New System.Windows.Forms.CheckedListBox()
        Me.chklstEventsInactivity = New System.Windows.Forms.CheckedListBox()
        Me.chklstEventsTrouble = New System.Windows.Forms.CheckedListBox()
        Me.chklstEventsAutoExclude = New System.Windows.Forms.CheckedListBox()
        Me.chklstEventsCallAlarm = New System.Windows.Forms.CheckedListBox()
        Me.chklstEventsHelpAlarm = New System.Windows.Forms.CheckedListBox()
        Me.chklstEventsActivate = New System.Windows.Forms.CheckedListBox()
        Me.chklstEventsPreAlarm = New System.Windows.Forms.CheckedListBox()
        Me.chklstEventsPortFail = New System.Windows.Forms.CheckedListBox()
        Me.chklstEventsLineFail = New System.Windows.Forms.CheckedListBox()
        Me.chklstEventsMainsFail = New System.Windows.Forms.CheckedListBox()
        Me.chklstEventsLowBattery = New System.Windows.Forms.CheckedListBox()
        Me.lblEventsHelpAlarmReports = New System.Windows.Forms.Label()
        Me.lblEventsCallAlarmReports = New System.Windows.Forms.Label()
        Me.lblEventsAutoExcludeReports = New System.Windows.Forms.Label()
        Me.lblEventsTroubleReports = New System.Windows.Forms.Label()
        Me.lblEventsLowBatteryReports = New System.Windows.Forms.Label()
        Me.lblEventsMainsFailReports = New System.Windows.Forms.Label()
        Me.lblEventsArmReports = New System.Windows.Forms.Label()
        Me.lblEventsSupervisionReports = New System.Windows.Forms.Label()
        Me.lblEventsInactivityReports = New System.Windows.Forms.Label()
        Me.grpEvents = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.grpEvents.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtEventsInactivityReports
        '
        Me.txtEventsInactivityReports.Location = New System.Drawing.Point(539, 564)
        Me.txtEventsInactivityReports.MaxLength = 3
        Me.txtEventsInactivityReports.Name = "txtEventsInactivityReports"
        Me.txtEventsInactivityReports.Size = New System.Drawing.Size(44, 20)
        Me.txtEventsInactivityReports.TabIndex = 47
        '
        'txtEventsSupervisionReports
        '
        Me.txtEventsSupervisionReports.Location = New System.Drawing.Point(410, 564)
        Me.txtEventsSupervisionReports.MaxLength = 3
        Me.txtEventsSupervisionReports.Name = "txtEventsSupervisionReports"
        Me.txtEventsSupervisionReports.Size = New System.Drawing.Size(44, 20)
        Me.txtEventsSupervisionReports.TabIndex = 43
        '
        'txtEventsAutoExcludeReports
        '
        Me.txtEventsAutoExcludeReports.Location = New System.Drawing.Point(410, 182)
        Me.txtEventsAutoExcludeReports.MaxLength = 3
        Me.txtEventsAutoExcludeReports.Name = "txtEventsAutoExcludeReports"
        Me.txtEventsAutoExcludeReports.Size = New System.Drawing.Size(44, 20)
        Me.txtEventsAutoExcludeReports.TabIndex = 13
        '
        'txtEventsTroubleReports
        '
        Me.txtEventsTroubleReports.Location = New System.Drawing.Point(539, 182)
        Me.txtEventsTroubleReports.MaxLength = 3
        Me.txtEventsTroubleReports.Name = "txtEventsTroubleReports"
        Me.txtEventsTroubleReports.Size = New System.Drawing.Size(44, 20)
        Me.txtEventsTroubleReports.TabIndex = 17
        '
        'txtEventsLowBatteryReports
        '
        Me.txtEventsLowBatteryReports.Location = New System.Drawing.Point(20, 373)
        Me.txtEventsLowBatteryReports.MaxLength = 3
        Me.txtEventsLowBatteryReports.Name = "txtEventsLowBatteryReports"
        Me.txtEventsLowBatteryReports.Size = New System.Drawing.Size(44, 20)
        Me.txtEventsLowBatteryReports.TabIndex = 21
        '
        'txtEventsArmReports
        '
        Me.txtEventsArmReports.Location = New System.Drawing.Point(150, 564)
        Me.txtEventsArmReports.MaxLength = 3
        Me.txtEventsArmReports.Name = "txtEventsArmReports"
        Me.txtEventsArmReports.Size = New System.Drawing.Size(44, 20)
        Me.txtEventsArmReports.TabIndex = 37
        '
        'txtEventsMainsFailReports
        '
        Me.txtEventsMainsFailReports.Location = New System.Drawing.Point(150, 373)
        Me.txtEventsMainsFailReports.MaxLength = 3
        Me.txtEventsMainsFailReports.Name = "txtEventsMainsFailReports"
        Me.txtEventsMainsFailReports.Size = New System.Drawing.Size(44, 20)
        Me.txtEventsMainsFailReports.TabIndex = 25
        '
        'txtEventsHelpAlarmReports
        '
        Me.txtEventsHelpAlarmReports.Location = New System.Drawing.Point(150, 182)
        Me.txtEventsHelpAlarmReports.MaxLength = 3
        Me.txtEventsHelpAlarmReports.Name = "txtEventsHelpAlarmReports"
        Me.txtEventsHelpAlarmReports.Size = New System.Drawing.Size(44, 20)
        Me.txtEventsHelpAlarmReports.TabIndex = 5
        '
        'txtEventsCallAlarmReports
        '
        Me.txtEventsCallAlarmReports.Location = New System.Drawing.Point(280, 182)
        Me.txtEventsCallAlarmReports.MaxLength = 3
        Me.txtEventsCallAlarmReports.Name = "txtEventsCallAlarmReports"
        Me.txtEventsCallAlarmReports.Size = New System.Drawing.Size(44, 20)
        Me.txtEventsCallAlarmReports.TabIndex = 9
        '
        'lblEventsInactivity
        '
        Me.lblEventsInactivity.AutoSize = True
        Me.lblEventsInactivity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEventsInactivity.Location = New System.Drawing.Point(536, 402)
        Me.lblEventsInactivity.Name = "lblEventsInactivity"
        Me.lblEventsInactivity.Size = New System.Drawing.Size(59, 13)
        Me.lblEventsInactivity.TabIndex = 44
        Me.lblEventsInactivity.Text = "Inactivity"
        '
        'lblEventsSupervision
        '
        Me.lblEventsSupervision.AutoSize = True
        Me.lblEventsSupervision.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEventsSupervision.Location = New System.Drawing.Point(407, 402)
        Me.lblEventsSupervision.Name = "lblEventsSupervision"
        Me.lblEventsSupervision.Size = New System.Drawing.Size(73, 13)
        Me.lblEventsSupervision.TabIndex = 40
        Me.lblEventsSupervision.Text = "Supervision"
        '
        'lblEventsPhoneReportFail
        '
        Me.lblEventsPhoneReportFail.AutoSize = True
        Me.lblEventsPhoneReportFail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEventsPhoneReportFail.Location = New System.Drawing.Point(277, 402)
        Me.lblEventsPhoneReportFail.Name = "lblEventsPhoneReportFail"
        Me.lblEventsPhoneReportFail.Size = New System.Drawing.Size(69, 13)
        Me.lblEventsPhoneReportFail.TabIndex = 38
        Me.lblEventsPhoneReportFail.Text = "Report Fail"
        '
        'lblEventsArm
        '
        Me.lblEventsArm.AutoSize = True
        Me.lblEventsArm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEventsArm.Location = New System.Drawing.Point(150, 402)
        Me.lblEventsArm.Name = "lblEventsArm"
        Me.lblEventsArm.Size = New System.Drawing.Size(28, 13)
        Me.lblEventsArm.TabIndex = 34
        Me.lblEventsArm.Text = "Arm"
        '
        'lblEventsExitDelay
        '
        Me.lblEventsExitDelay.AutoSize = True
        Me.lblEventsExitDelay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEventsExitDelay.Location = New System.Drawing.Point(20, 402)
        Me.lblEventsExitDelay.Name = "lblEventsExitDelay"
        Me.lblEventsExitDelay.Size = New System.Drawing.Size(64, 13)
        Me.lblEventsExitDelay.TabIndex = 32
        Me.lblEventsExitDelay.Text = "Exit Delay"
        '
        'lblEventsPreAlarm
        '
        Me.lblEventsPreAlarm.AutoSize = True
        Me.lblEventsPreAlarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEventsPreAlarm.Location = New System.Drawing.Point(536, 211)
        Me.lblEventsPreAlarm.Name = "lblEventsPreAlarm"
        Me.lblEventsPreAlarm.Size = New System.Drawing.Size(61, 13)
        Me.lblEventsPreAlarm.TabIndex = 30
        Me.lblEventsPreAlarm.Text = "Pre Alarm"
        '
        'lblEventsPortFail
        '
        Me.lblEventsPortFail.AutoSize = True
        Me.lblEventsPortFail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEventsPortFail.Location = New System.Drawing.Point(407, 211)
        Me.lblEventsPortFail.Name = "lblEventsPortFail"
        Me.lblEventsPortFail.Size = New System.Drawing.Size(54, 13)
        Me.lblEventsPortFail.TabIndex = 28
        Me.lblEventsPortFail.Text = "Port Fail"
        '
        'lblEventsLineFail
        '
        Me.lblEventsLineFail.AutoSize = True
        Me.lblEventsLineFail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEventsLineFail.Location = New System.Drawing.Point(279, 211)
        Me.lblEventsLineFail.Name = "lblEventsLineFail"
        Me.lblEventsLineFail.Size = New System.Drawing.Size(55, 13)
        Me.lblEventsLineFail.TabIndex = 26
        Me.lblEventsLineFail.Text = "Line Fail"
        '
        'lblEventsMainsFail
        '
        Me.lblEventsMainsFail.AutoSize = True
        Me.lblEventsMainsFail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEventsMainsFail.Location = New System.Drawing.Point(150, 211)
        Me.lblEventsMainsFail.Name = "lblEventsMainsFail"
        Me.lblEventsMainsFail.Size = New System.Drawing.Size(64, 13)
        Me.lblEventsMainsFail.TabIndex = 22
        Me.lblEventsMainsFail.Text = "Mains Fail"
        '
        'lblEventsLowBattery
        '
        Me.lblEventsLowBattery.AutoSize = True
        Me.lblEventsLowBattery.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEventsLowBattery.Location = New System.Drawing.Point(20, 211)
        Me.lblEventsLowBattery.Name = "lblEventsLowBattery"
        Me.lblEventsLowBattery.Size = New System.Drawing.Size(74, 13)
        Me.lblEventsLowBattery.TabIndex = 18
        Me.lblEventsLowBattery.Text = "Low Battery"
        '
        'lblEventsTrouble
        '
        Me.lblEventsTrouble.AutoSize = True
        Me.lblEventsTrouble.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEventsTrouble.Location = New System.Drawing.Point(536, 20)
        Me.lblEventsTrouble.Name = "lblEventsTrouble"
        Me.lblEventsTrouble.Size = New System.Drawing.Size(50, 13)
        Me.lblEventsTrouble.TabIndex = 14
        Me.lblEventsTrouble.Text = "Trouble"
        '
        'lblEventsAutoExclude
        '
        Me.lblEventsAutoExclude.AutoSize = True
        Me.lblEventsAutoExclude.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEventsAutoExclude.Location = New System.Drawing.Point(407, 20)
        Me.lblEventsAutoExclude.Name = "lblEventsAutoExclude"
        Me.lblEventsAutoExclude.Size = New System.Drawing.Size(82, 13)
        Me.lblEventsAutoExclude.TabIndex = 10
        Me.lblEventsAutoExclude.Text = "Auto Exclude"
        '
        'lblEventsCall
        '
        Me.lblEventsCall.AutoSize = True
        Me.lblEventsCall.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEventsCall.Location = New System.Drawing.Point(277, 20)
        Me.lblEventsCall.Name = "lblEventsCall"
        Me.lblEventsCall.Size = New System.Drawing.Size(28, 13)
        Me.lblEventsCall.TabIndex = 6
        Me.lblEventsCall.Text = "Call"
        '
        'lblEventsHelpAlarm
        '
        Me.lblEventsHelpAlarm.AutoSize = True
        Me.lblEventsHelpAlarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEventsHelpAlarm.Location = New System.Drawing.Point(150, 20)
        Me.lblEventsHelpAlarm.Name = "lblEventsHelpAlarm"
        Me.lblEventsHelpAlarm.Size = New System.Drawing.Size(78, 13)
        Me.lblEventsHelpAlarm.TabIndex = 2
        Me.lblEventsHelpAlarm.Text = "Help / Alarm"
        '
        'lblEventsActivate
        '
        Me.lblEventsActivate.AutoSize = True
        Me.lblEventsActivate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEventsActivate.Location = New System.Drawing.Point(20, 20)
        Me.lblEventsActivate.Name = "lblEventsActivate"
        Me.lblEventsActivate.Size = New System.Drawing.Size(54, 13)
        Me.lblEventsActivate.TabIndex = 0
        Me.lblEventsActivate.Text = "Activate"
        '
        'chklstEventsExitDelay
        '
        Me.chklstEventsExitDelay.CheckOnClick = True
        Me.chklstEventsExitDelay.FormattingEnabled = True
        Me.chklstEventsExitDelay.Location = New System.Drawing.Point(20, 419)
        Me.chklstEventsExitDelay.Name = "chklstEventsExitDelay"
        Me.chklstEventsExitDelay.Size = New System.Drawing.Size(120, 124)
        Me.chklstEventsExitDelay.TabIndex = 33
        '
        'chklstEventsArm
        '
        Me.chklstEventsArm.CheckOnClick = True
        Me.chklstEventsArm.FormattingEnabled = True
        Me.chklstEventsArm.Location = New System.Drawing.Point(150, 419)
        Me.chklstEventsArm.Name = "chklstEventsArm"
        Me.chklstEventsArm.Size = New System.Drawing.Size(120, 124)
        Me.chklstEventsArm.TabIndex = 35
        '
        'chklstEventsPhoneReportFail
        '
        Me.chklstEventsPhoneReportFail.CheckOnClick = True
        Me.chklstEventsPhoneReportFail.FormattingEnabled = True
        Me.chklstEventsPhoneReportFail.Location = New System.Drawing.Point(280, 419)
        Me.chklstEventsPhoneReportFail.Name = "chklstEventsPhoneReportFail"
        Me.chklstEventsPhoneReportFail.Size = New System.Drawing.Size(120, 124)
        Me.chklstEventsPhoneReportFail.TabIndex = 39
        '
        'chklstEventsSupervision
        '
        Me.chklstEventsSupervision.CheckOnClick = True
        Me.chklstEventsSupervision.FormattingEnabled = True
        Me.chklstEventsSupervision.Location = New System.Drawing.Point(410, 419)
        Me.chklstEventsSupervision.Name = "chklstEventsSupervision"
        Me.chklstEventsSupervision.Size = New System.Drawing.Size(120, 124)
        Me.chklstEventsSupervision.TabIndex = 41
        '
        'chklstEventsInactivity
        '
        Me.chklstEventsInactivity.CheckOnClick = True
        Me.chklstEventsInactivity.FormattingEnabled = True
        Me.chklstEventsInactivity.Location = New System.Drawing.Point(539, 419)
        Me.chklstEventsInactivity.Name = "chklstEventsInactivity"
        Me.chklstEventsInactivity.Size = New System.Drawing.Size(120, 124)
        Me.chklstEventsInactivity.TabIndex = 45
        '
        'chklstEventsTrouble
        '
        Me.chklstEventsTrouble.CheckOnClick = True
        Me.chklstEventsTrouble.FormattingEnabled = True
        Me.chklstEventsTrouble.Location = New System.Drawing.Point(539, 37)
        Me.chklstEventsTrouble.Name = "chklstEventsTrouble"
        Me.chklstEventsTrouble.Size = New System.Drawing.Size(120, 124)
        Me.chklstEventsTrouble.TabIndex = 15
        '
        'chklstEventsAutoExclude
        '
        Me.chklstEventsAutoExclude.CheckOnClick = True
        Me.chklstEventsAutoExclude.FormattingEnabled = True
        Me.chklstEventsAutoExclude.Location = New System.Drawing.Point(410, 37)
        Me.chklstEventsAutoExclude.Name = "chklstEventsAutoExclude"
        Me.chklstEventsAutoExclude.Size = New System.Drawing.Size(120, 124)
        Me.chklstEventsAutoExclude.TabIndex = 11
        '
        'chklstEventsCallAlarm
        '
        Me.chklstEventsCallAlarm.CheckOnClick = True
        Me.chklstEventsCallAlarm.FormattingEnabled = True
        Me.chklstEventsCallAlarm.Location = New System.Drawing.Point(280, 37)
        Me.chklstEventsCallAlarm.Name = "chklstEventsCallAlarm"
        Me.chklstEventsCallAlarm.Size = New System.Drawing.Size(120, 124)
        Me.chklstEventsCallAlarm.TabIndex = 7
        '
        'chklstEventsHelpAlarm
        '
        Me.chklstEventsHelpAlarm.CheckOnClick = True
        Me.chklstEventsHelpAlarm.FormattingEnabled = True
        Me.chklstEventsHelpAlarm.Location = New System.Drawing.Point(150, 37)
        Me.chklstEventsHelpAlarm.Name = "chklstEventsHelpAlarm"
        Me.chklstEventsHelpAlarm.Size = New System.Drawing.Size(120, 124)
        Me.chklstEventsHelpAlarm.TabIndex = 3
        '
        'chklstEventsActivate
        '
        Me.chklstEventsActivate.CheckOnClick = True
        Me.chklstEventsActivate.FormattingEnabled = True
        Me.chklstEventsActivate.Items.AddRange(New Object() {"Display", "Sound", "Restore", "Serial Port", "Phone Primary", "Phone Secondary", "Phone Audible"})
        Me.chklstEventsActivate.Location = New System.Drawing.Point(20, 37)
        Me.chklstEventsActivate.Name = "chklstEventsActivate"
        Me.chklstEventsActivate.Size = New System.Drawing.Size(120, 124)
        Me.chklstEventsActivate.TabIndex = 1
        '
        'chklstEventsPreAlarm
        '
        Me.chklstEventsPreAlarm.CheckOnClick = True
        Me.chklstEventsPreAlarm.FormattingEnabled = True
        Me.chklstEventsPreAlarm.Location = New System.Drawing.Point(539, 228)
        Me.chklstEventsPreAlarm.Name = "chklstEventsPreAlarm"
        Me.chklstEventsPreAlarm.Size = New System.Drawing.Size(120, 124)
        Me.chklstEventsPreAlarm.TabIndex = 31
        '
        'chklstEventsPortFail
        '
        Me.chklstEventsPortFail.CheckOnClick = True
        Me.chklstEventsPortFail.FormattingEnabled = True
        Me.chklstEventsPortFail.Location = New System.Drawing.Point(410, 228)
        Me.chklstEventsPortFail.Name = "chklstEventsPortFail"
        Me.chklstEventsPortFail.Size = New System.Drawing.Size(120, 124)
        Me.chklstEventsPortFail.TabIndex = 29
        '
        'chklstEventsLineFail
        '
        Me.chklstEventsLineFail.CheckOnClick = True
        Me.chklstEventsLineFail.FormattingEnabled = True
        Me.chklstEventsLineFail.Location = New System.Drawing.Point(280, 228)
        Me.chklstEventsLineFail.Name = "chklstEventsLineFail"
        Me.chklstEventsLineFail.Size = New System.Drawing.Size(120, 124)
        Me.chklstEventsLineFail.TabIndex = 27
        '
        'chklstEventsMainsFail
        '
        Me.chklstEventsMainsFail.CheckOnClick = True
        Me.chklstEventsMainsFail.FormattingEnabled = True
        Me.chklstEventsMainsFail.Location = New System.Drawing.Point(150, 228)
        Me.chklstEventsMainsFail.Name = "chklstEventsMainsFail"
        Me.chklstEventsMainsFail.Size = New System.Drawing.Size(120, 124)
        Me.chklstEventsMainsFail.TabIndex = 23
        '
        'chklstEventsLowBattery
        '
        Me.chklstEventsLowBattery.CheckOnClick = True
        Me.chklstEventsLowBattery.FormattingEnabled = True
        Me.chklstEventsLowBattery.Location = New System.Drawing.Point(20, 228)
        Me.chklstEventsLowBattery.Name = "chklstEventsLowBattery"
        Me.chklstEventsLowBattery.Size = New System.Drawing.Size(120, 124)
        Me.chklstEventsLowBattery.TabIndex = 19
        '
        'lblEventsHelpAlarmReports
        '
        Me.lblEventsHelpAlarmReports.AutoSize = True
        Me.lblEventsHelpAlarmReports.Location = New System.Drawing.Point(147, 165)
        Me.lblEventsHelpAlarmReports.Name = "lblEventsHelpAlarmReports"
        Me.lblEventsHelpAlarmReports.Size = New System.Drawing.Size(99, 13)
        Me.lblEventsHelpAlarmReports.TabIndex = 4
        Me.lblEventsHelpAlarmReports.Text = "Number of Reports:"
        '
        'lblEventsCallAlarmReports
        '
        Me.lblEventsCallAlarmReports.AutoSize = True
        Me.lblEventsCallAlarmReports.Location = New System.Drawing.Point(277, 165)
        Me.lblEventsCallAlarmReports.Name = "lblEventsCallAlarmReports"
        Me.lblEventsCallAlarmReports.Size = New System.Drawing.Size(99, 13)
        Me.lblEventsCallAlarmReports.TabIndex = 8
        Me.lblEventsCallAlarmReports.Text = "Number of Reports:"
        '
        'lblEventsAutoExcludeReports
        '
        Me.lblEventsAutoExcludeReports.AutoSize = True
        Me.lblEventsAutoExcludeReports.Location = New System.Drawing.Point(407, 165)
        Me.lblEventsAutoExcludeReports.Name = "lblEventsAutoExcludeReports"
        Me.lblEventsAutoExcludeReports.Size = New System.Drawing.Size(99, 13)
        Me.lblEventsAutoExcludeReports.TabIndex = 12
        Me.lblEventsAutoExcludeReports.Text = "Number of Reports:"
        '
        'lblEventsTroubleReports
        '
        Me.lblEventsTroubleReports.AutoSize = True
        Me.lblEventsTroubleReports.Location = New System.Drawing.Point(536, 165)
        Me.lblEventsTroubleReports.Name = "lblEventsTroubleReports"
        Me.lblEventsTroubleReports.Size = New System.Drawing.Size(99, 13)
        Me.lblEventsTroubleReports.TabIndex = 16
        Me.lblEventsTroubleReports.Text = "Number of Reports:"
        '
        'lblEventsLowBatteryReports
        '
        Me.lblEventsLowBatteryReports.AutoSize = True
        Me.lblEventsLowBatteryReports.Location = New System.Drawing.Point(20, 355)
        Me.lblEventsLowBatteryReports.Name = "lblEventsLowBatteryReports"
        Me.lblEventsLowBatteryReports.Size = New System.Drawing.Size(99, 13)
        Me.lblEventsLowBatteryReports.TabIndex = 20
        Me.lblEventsLowBatteryReports.Text = "Number of Reports:"
        '
        'lblEventsMainsFailReports
        '
        Me.lblEventsMainsFailReports.AutoSize = True
        Me.lblEventsMainsFailReports.Location = New System.Drawing.Point(150, 355)
        Me.lblEventsMainsFailReports.Name = "lblEventsMainsFailReports"
        Me.lblEventsMainsFailReports.Size = New System.Drawing.Size(99, 13)
        Me.lblEventsMainsFailReports.TabIndex = 24
        Me.lblEventsMainsFailReports.Text = "Number of Reports:"
        '
        'lblEventsArmReports
        '
        Me.lblEventsArmReports.AutoSize = True
        Me.lblEventsArmReports.Location = New System.Drawing.Point(147, 546)
        Me.lblEventsArmReports.Name = "lblEventsArmReports"
        Me.lblEventsArmReports.Size = New System.Drawing.Size(99, 13)
        Me.lblEventsArmReports.TabIndex = 36
        Me.lblEventsArmReports.Text = "Number of Reports:"
        '
        'lblEventsSupervisionReports
        '
        Me.lblEventsSupervisionReports.AutoSize = True
        Me.lblEventsSupervisionReports.Location = New System.Drawing.Point(407, 546)
        Me.lblEventsSupervisionReports.Name = "lblEventsSupervisionReports"
        Me.lblEventsSupervisionReports.Size = New System.Drawing.Size(99, 13)
        Me.lblEventsSupervisionReports.TabIndex = 42
        Me.lblEventsSupervisionReports.Text = "Number of Reports:"
        '
        'lblEventsInactivityReports
        '
        Me.lblEventsInactivityReports.AutoSize = True
        Me.lblEventsInactivityReports.Location = New System.Drawing.Point(536, 546)
        Me.lblEventsInactivityReports.Name = "lblEventsInactivityReports"
        Me.lblEventsInactivityReports.Size = New System.Drawing.Size(99, 13)
        Me.lblEventsInactivityReports.TabIndex = 46
        Me.lblEventsInactivityReports.Text = "Number of Reports:"
        '
        'grpEvents
        '
        Me.grpEvents.Controls.Add(Me.PictureBox1)
        Me.grpEvents.Controls.Add(Me.lblEventsActivate)
        Me.grpEvents.Controls.Add(Me.lblEventsInactivityReports)
        Me.grpEvents.Controls.Add(Me.lblEventsSupervision)
        Me.grpEvents.Controls.Add(Me.lblEventsSupervisionReports)
        Me.grpEvents.Controls.Add(Me.lblEventsPhoneReportFail)
        Me.grpEvents.Controls.Add(Me.lblEventsArmReports)
        Me.grpEvents.Controls.Add(Me.lblEventsInactivity)
        Me.grpEvents.Controls.Add(Me.lblEventsMainsFailReports)
        Me.grpEvents.Controls.Add(Me.lblEventsArm)
        Me.grpEvents.Controls.Add(Me.lblEventsLowBatteryReports)
        Me.grpEvents.Controls.Add(Me.lblEventsExitDelay)
        Me.grpEvents.Controls.Add(Me.lblEventsTroubleReports)
        Me.grpEvents.Controls.Add(Me.lblEventsPreAlarm)
        Me.grpEvents.Controls.Add(Me.lblEventsAutoExcludeReports)
        Me.grpEvents.Controls.Add(Me.lblEventsPortFail)
        Me.grpEvents.Controls.Add(Me.lblEventsCallAlarmReports)
        Me.grpEvents.Controls.Add(Me.lblEventsLineFail)
        Me.grpEvents.Controls.Add(Me.lblEventsHelpAlarmReports)
        Me.grpEvents.Controls.Add(Me.lblEventsMainsFail)
        Me.grpEvents.Controls.Add(Me.txtEventsInactivityReports)
        Me.grpEvents.Controls.Add(Me.lblEventsLowBattery)
        Me.grpEvents.Controls.Add(Me.txtEventsSupervisionReports)
        Me.grpEvents.Controls.Add(Me.lblEventsTrouble)
        Me.grpEvents.Controls.Add(Me.chklstEventsPreAlarm)
        Me.grpEvents.Controls.Add(Me.lblEventsAutoExclude)
        Me.grpEvents.Controls.Add(Me.chklstEventsTrouble)
        Me.grpEvents.Controls.Add(Me.lblEventsCall)
        Me.grpEvents.Controls.Add(Me.txtEventsArmReports)
        Me.grpEvents.Controls.Add(Me.lblEventsHelpAlarm)
        Me.grpEvents.Controls.Add(Me.txtEventsLowBatteryReports)
        Me.grpEvents.Controls.Add(Me.chklstEventsExitDelay)
        Me.grpEvents.Controls.Add(Me.txtEventsTroubleReports)
        Me.grpEvents.Controls.Add(Me.chklstEventsArm)
        Me.grpEvents.Controls.Add(Me.txtEventsAutoExcludeReports)
        Me.grpEvents.Controls.Add(Me.chklstEventsPhoneReportFail)
        Me.grpEvents.Controls.Add(Me.chklstEventsPortFail)
        Me.grpEvents.Controls.Add(Me.chklstEventsLowBattery)
        Me.grpEvents.Controls.Add(Me.chklstEventsAutoExclude)
        Me.grpEvents.Controls.Add(Me.txtEventsHelpAlarmReports)
        Me.grpEvents.Controls.Add(Me.txtEventsMainsFailReports)
        Me.grpEvents.Controls.Add(Me.txtEventsCallAlarmReports)
        Me.grpEvents.Controls.Add(Me.chklstEventsCallAlarm)
        Me.grpEvents.Controls.Add(Me.chklstEventsSupervision)
        Me.grpEvents.Controls.Add(Me.chklstEventsLineFail)
        Me.grpEvents.Controls.Add(Me.chklstEventsInactivity)
        Me.grpEvents.Controls.Add(Me.chklstEventsHelpAlarm)
        Me.grpEvents.Controls.Add(Me.chklstEventsMainsFail)
        Me.grpEvents.Controls.Add(Me.chklstEventsActivate)
        Me.grpEvents.Location = New System.Drawing.Point(16, 16)
        Me.grpEvents.Name = "grpEvents"
        Me.grpEvents.Size = New System.Drawing.Size(750, 597)
        Me.grpEvents.TabIndex = 0
        Me.grpEvents.TabStop = False
        Me.grpEvents.Text = "Events"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(680, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 48
        Me.PictureBox1.TabStop = False
        '
        'pageMedicalAlarmV4Events
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.grpEvents)
        Me.Name = "pageMedicalAlarmV4Events"
        Me.Size = New System.Drawing.Size(800, 640)
        Me.grpEvents.ResumeLayout(False)
        Me.grpEvents.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents txtEventsInactivityReports As System.Windows.Forms.TextBox
    Friend WithEvents txtEventsSupervisionReports As System.Windows.Forms.TextBox
    Friend WithEvents txtEventsAutoExcludeReports As System.Windows.Forms.TextBox
    Friend WithEvents txtEventsTroubleReports As System.Windows.Forms.TextBox
    Friend WithEvents txtEventsLowBatteryReports As System.Windows.Forms.TextBox
    Friend WithEvents txtEventsArmReports As System.Windows.Forms.TextBox
    Friend WithEvents txtEventsMainsFailReports As System.Windows.Forms.TextBox
    Friend WithEvents txtEventsHelpAlarmReports As System.Windows.Forms.TextBox
    Friend WithEvents txtEventsCallAlarmReports As System.Windows.Forms.TextBox
    Friend WithEvents lblEventsInactivity As System.Windows.Forms.Label
    Friend WithEvents lblEventsSupervision As System.Windows.Forms.Label
    Friend WithEvents lblEventsPhoneReportFail As System.Windows.Forms.Label
    Friend WithEvents lblEventsArm As System.Windows.Forms.Label
    Friend WithEvents lblEventsExitDelay As System.Windows.Forms.Label
    Friend WithEvents lblEventsPreAlarm As System.Windows.Forms.Label
    Friend WithEvents lblEventsPortFail As System.Windows.Forms.Label
    Friend WithEvents lblEventsLineFail As System.Windows.Forms.Label
    Friend WithEvents lblEventsMainsFail As System.Windows.Forms.Label
    Friend WithEvents lblEventsLowBattery As System.Windows.Forms.Label
    Friend WithEvents lblEventsTrouble As System.Windows.Forms.Label
    Friend WithEvents lblEventsAutoExclude As System.Windows.Forms.Label
    Friend WithEvents lblEventsCall As System.Windows.Forms.Label
    Friend WithEvents lblEventsHelpAlarm As System.Windows.Forms.Label
    Friend WithEvents lblEventsActivate As System.Windows.Forms.Label
    Friend WithEvents chklstEventsExitDelay As System.Windows.Forms.CheckedListBox
    Friend WithEvents chklstEventsArm As System.Windows.Forms.CheckedListBox
    Friend WithEvents chklstEventsPhoneReportFail As System.Windows.Forms.CheckedListBox
    Friend WithEvents chklstEventsInactivity As System.Windows.Forms.CheckedListBox
    Friend WithEvents chklstEventsTrouble As System.Windows.Forms.CheckedListBox
    Friend WithEvents chklstEventsAutoExclude As System.Windows.Forms.CheckedListBox
    Friend WithEvents chklstEventsCallAlarm As System.Windows.Forms.CheckedListBox
    Friend WithEvents chklstEventsActivate As System.Windows.Forms.CheckedListBox
    Friend WithEvents chklstEventsLineFail As System.Windows.Forms.CheckedListBox
    Friend WithEvents lblEventsHelpAlarmReports As System.Windows.Forms.Label
    Friend WithEvents lblEventsCallAlarmReports As System.Windows.Forms.Label
    Friend WithEvents lblEventsAutoExcludeReports As System.Windows.Forms.Label
    Friend WithEvents lblEventsTroubleReports As System.Windows.Forms.Label
    Friend WithEvents lblEventsLowBatteryReports As System.Windows.Forms.Label
    Friend WithEvents lblEventsMainsFailReports As System.Windows.Forms.Label
    Friend WithEvents lblEventsArmReports As System.Windows.Forms.Label
    Friend WithEvents lblEventsSupervisionReports As System.Windows.Forms.Label
    Friend WithEvents lblEventsInactivityReports As System.Windows.Forms.Label
    Friend WithEvents chklstEventsLowBattery As System.Windows.Forms.CheckedListBox
    Private WithEvents chklstEventsMainsFail As System.Windows.Forms.CheckedListBox
    Private WithEvents chklstEventsPortFail As System.Windows.Forms.CheckedListBox
    Private WithEvents chklstEventsPreAlarm As System.Windows.Forms.CheckedListBox
    Friend WithEvents chklstEventsSupervision As System.Windows.Forms.CheckedListBox
    Friend WithEvents chklstEventsHelpAlarm As System.Windows.Forms.CheckedListBox
    Friend WithEvents grpEvents As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As PictureBox
End Class
