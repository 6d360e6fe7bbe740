''' <summary>
''' Lets the user view and edit one customer's timer settings, stored in one row of
''' tblMedicalAlarmV4Timers keyed by CustomerID: four system call, four test call and four pill
''' reminder times, each split into day, hour and minute combo boxes, plus a system interval and a
''' repeat count. Load fills the combo lists, reads the row into the controls, then marks labels red
''' for options that CheckData reports as changed. The Validated events of the edit controls set
''' blnDataChanged, and SaveFormData writes the whole row back with one UPDATE only when that flag
''' is set. Choosing the value 255 in any box of a time slot sets the other two boxes of that slot
''' to 255 as well.
''' </summary>
Public Class pageMedicalAlarmV4Timers
    '*************************************************
    Protected Const PageTable As String = "tblMedicalAlarmV4Timers"     'Change this to set which DB table is affected
    '**************************************************
    Protected blnDataChanged As Boolean                     'Records if the data has changed
    ''' <summary>
    ''' Set by Load before anything else. RefreshFormData does nothing while this is False, so an
    ''' earlier call neither queries the database nor tries to select items in combos that have no
    ''' lists yet.
    ''' </summary>
    Protected blnFormLoaded As Boolean
    ''' <summary>
    ''' Text of a numeric box at the moment focus entered it, captured by EnterTextBoxToBeValidated
    ''' and handed to ValidateNumber. One field serves both the interval box and the repeat box.
    ''' </summary>
    Dim strOriginalText As String

    ''' <summary>
    ''' The order matters: the combos need their item lists before RefreshFormData can select stored
    ''' values in them, and blnFormLoaded must be True first or RefreshFormData skips its work.
    ''' </summary>
    Private Sub pageMedicalAlarmV4Timers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        blnFormLoaded = True
        FillComboBoxes()
        RefreshFormData()
        CheckChanges()          'Must be stay after RefreshFormData
    End Sub
    ''' <summary>
    ''' Entry point for saving. It writes nothing unless some control has been validated since the
    ''' last load or the last successful write.
    ''' </summary>
    Public Sub SaveFormData()
        ' Validate runs Validating and Validated on the control that still has focus, so an edit
        ' the user has not yet tabbed out of still sets blnDataChanged through ControlValidated
        ' before the flag is read. If that control's Validating cancels, its Validated does not
        ' fire and that edit does not set the flag.
        Me.Validate()
        If blnDataChanged Then
            blnDataChanged = False
            ' Only a validated edit leads here. A reload through RefreshFormData clears the flag,
            ' which drops a save that was pending.
            UpdateDatabase()
        End If
        ' The flag is cleared before UpdateDatabase, which sets it again when it shows
        ' "Update Failed.", so a repeat call writes again.
    End Sub

    ''' <summary>
    ''' Each of the three lists is fetched once, using the system call slot 1 option for its unit,
    ''' and the same list is then added to all twelve boxes of that unit: system call, test call and
    ''' pill reminder, slots 1 to 4. Items.AddRange appends, so running this twice on one form would
    ''' show every choice twice; Load runs it once.
    ''' </summary>
    Protected Overridable Sub FillComboBoxes()
        Dim optionsDayList(), optionsHourList(), optionsMinuteList() As Object
        ' getOptionSelections chooses the entries for cCustomer.ProductModel. The items are later
        ' read back as ListItemNumeric, so the list must hold that type for the casts in
        ' UpdateDatabase and in the selection handlers to succeed.
        optionsDayList = clsMedicalAlarmV4.getOptionSelections(clsMedicalAlarmV4.ProductOption.TimersSystemCall1Day, cCustomer.ProductModel)

        cboTimersSystemCall1Day.Items.AddRange(optionsDayList)
        cboTimersSystemCall2Day.Items.AddRange(optionsDayList)
        cboTimersSystemCall3Day.Items.AddRange(optionsDayList)
        cboTimersSystemCall4Day.Items.AddRange(optionsDayList)

        cboTimersTestCall1Day.Items.AddRange(optionsDayList)
        cboTimersTestCall2Day.Items.AddRange(optionsDayList)
        cboTimersTestCall3Day.Items.AddRange(optionsDayList)
        cboTimersTestCall4Day.Items.AddRange(optionsDayList)

        cboTimersPillReminder1Day.Items.AddRange(optionsDayList)
        cboTimersPillReminder2Day.Items.AddRange(optionsDayList)
        cboTimersPillReminder3Day.Items.AddRange(optionsDayList)
        cboTimersPillReminder4Day.Items.AddRange(optionsDayList)

        ' Hour choices also come from the slot 1 option and are shared by every hour box, so all
        ' twelve hour boxes always offer identical entries.
        optionsHourList = clsMedicalAlarmV4.getOptionSelections(clsMedicalAlarmV4.ProductOption.TimersSystemCall1Hour, cCustomer.ProductModel)

        cboTimersSystemCall1Hour.Items.AddRange(optionsHourList)
        cboTimersSystemCall2Hour.Items.AddRange(optionsHourList)
        cboTimersSystemCall3Hour.Items.AddRange(optionsHourList)
        cboTimersSystemCall4Hour.Items.AddRange(optionsHourList)

        cboTimersTestCall1Hour.Items.AddRange(optionsHourList)
        cboTimersTestCall2Hour.Items.AddRange(optionsHourList)
        cboTimersTestCall3Hour.Items.AddRange(optionsHourList)
        cboTimersTestCall4Hour.Items.AddRange(optionsHourList)

        cboTimersPillReminder1Hour.Items.AddRange(optionsHourList)
        cboTimersPillReminder2Hour.Items.AddRange(optionsHourList)
        cboTimersPillReminder3Hour.Items.AddRange(optionsHourList)
        cboTimersPillReminder4Hour.Items.AddRange(optionsHourList)

        ' Minute choices follow the same pattern. A value that is absent from a list can therefore
        ' not be selected in any box of that unit.
        optionsMinuteList = clsMedicalAlarmV4.getOptionSelections(clsMedicalAlarmV4.ProductOption.TimersSystemCall1Minute, cCustomer.ProductModel)

        cboTimersSystemCall1Minute.Items.AddRange(optionsMinuteList)
        cboTimersSystemCall2Minute.Items.AddRange(optionsMinuteList)
        cboTimersSystemCall3Minute.Items.AddRange(optionsMinuteList)
        cboTimersSystemCall4Minute.Items.AddRange(optionsMinuteList)

        cboTimersTestCall1Minute.Items.AddRange(optionsMinuteList)
        cboTimersTestCall2Minute.Items.AddRange(optionsMinuteList)
        cboTimersTestCall3Minute.Items.AddRange(optionsMinuteList)
        cboTimersTestCall4Minute.Items.AddRange(optionsMinuteList)

        cboTimersPillReminder1Minute.Items.AddRange(optionsMinuteList)
        cboTimersPillReminder2Minute.Items.AddRange(optionsMinuteList)
        cboTimersPillReminder3Minute.Items.AddRange(optionsMinuteList)
        cboTimersPillReminder4Minute.Items.AddRange(optionsMinuteList)
    End Sub

    ''' <summary>
    ''' Reads the customer's single row and pushes each column into its control. The column names
    ''' and the CustomerID filter match those that UpdateDatabase writes, so both methods address
    ''' the same row.
    ''' </summary>
    Public Overridable Sub RefreshFormData()
        If blnFormLoaded Then
            ' A fresh table is used on every call, and only its first row is read.
            Dim objDT As New DataTable
            Dim SQLStr As String
            Dim row As DataRow

            ' CustomerID is joined into the statement as text; for example, customer 42 gives
            ' SELECT * from tblMedicalAlarmV4Timers WHERE CustomerID = 42.
            SQLStr = "SELECT * from " & PageTable & " WHERE CustomerID = " & cCustomer.CustomerID.ToString
            ' FillDataTable reports failure by returning False. In that case every control keeps
            ' whatever it showed before.
            If Not FillDataTable(objDT, SQLStr) Then
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                Try
                    ' If the query returns no row, Rows(0) throws and the Catch below shows the
                    ' message. If several rows match, only the first is used.
                    row = objDT.Rows(0)

                    ' Each column is converted to Integer and handed to FindComboItem together
                    ' with its box. A DBNull or non-numeric column makes CType throw, which jumps
                    ' to the Catch and leaves every later control unchanged, so the order of these
                    ' statements decides which controls get refreshed from a bad row.
                    FindComboItem(cboTimersSystemCall1Day, CType(row("TimersSystemCall1Day"), Integer))
                    FindComboItem(cboTimersSystemCall2Day, CType(row("TimersSystemCall2Day"), Integer))
                    FindComboItem(cboTimersSystemCall3Day, CType(row("TimersSystemCall3Day"), Integer))
                    FindComboItem(cboTimersSystemCall4Day, CType(row("TimersSystemCall4Day"), Integer))
                    FindComboItem(cboTimersTestCall1Day, CType(row("TimersTestCall1Day"), Integer))
                    FindComboItem(cboTimersTestCall2Day, CType(row("TimersTestCall2Day"), Integer))
                    FindComboItem(cboTimersTestCall3Day, CType(row("TimersTestCall3Day"), Integer))
                    FindComboItem(cboTimersTestCall4Day, CType(row("TimersTestCall4Day"), Integer))
                    FindComboItem(cboTimersPillReminder1Day, CType(row("TimersPillReminder1Day"), Integer))
                    FindComboItem(cboTimersPillReminder2Day, CType(row("TimersPillReminder2Day"), Integer))
                    FindComboItem(cboTimersPillReminder3Day, CType(row("TimersPillReminder3Day"), Integer))
                    FindComboItem(cboTimersPillReminder4Day, CType(row("TimersPillReminder4Day"), Integer))

                    ' Hour columns go through the same conversion. A failure in any day column
                    ' stops the block before any hour box is set.
                    FindComboItem(cboTimersSystemCall1Hour, CType(row("TimersSystemCall1Hour"), Integer))
                    FindComboItem(cboTimersSystemCall2Hour, CType(row("TimersSystemCall2Hour"), Integer))
                    FindComboItem(cboTimersSystemCall3Hour, CType(row("TimersSystemCall3Hour"), Integer))
                    FindComboItem(cboTimersSystemCall4Hour, CType(row("TimersSystemCall4Hour"), Integer))
                    FindComboItem(cboTimersTestCall1Hour, CType(row("TimersTestCall1Hour"), Integer))
                    FindComboItem(cboTimersTestCall2Hour, CType(row("TimersTestCall2Hour"), Integer))
                    FindComboItem(cboTimersTestCall3Hour, CType(row("TimersTestCall3Hour"), Integer))
                    FindComboItem(cboTimersTestCall4Hour, CType(row("TimersTestCall4Hour"), Integer))
                    FindComboItem(cboTimersPillReminder1Hour, CType(row("TimersPillReminder1Hour"), Integer))
                    FindComboItem(cboTimersPillReminder2Hour, CType(row("TimersPillReminder2Hour"), Integer))
                    FindComboItem(cboTimersPillReminder3Hour, CType(row("TimersPillReminder3Hour"), Integer))
                    FindComboItem(cboTimersPillReminder4Hour, CType(row("TimersPillReminder4Hour"), Integer))

                    FindComboItem(cboTimersSystemCall1Minute, CType(row("TimersSystemCall1Minute"), Integer))
                    FindComboItem(cboTimersSystemCall2Minute, CType(row("TimersSystemCall2Minute"), Integer))
                    FindComboItem(cboTimersSystemCall3Minute, CType(row("TimersSystemCall3Minute"), Integer))
                    FindComboItem(cboTimersSystemCall4Minute, CType(row("TimersSystemCall4Minute"), Integer))
                    FindComboItem(cboTimersTestCall1Minute, CType(row("TimersTestCall1Minute"), Integer))
                    FindComboItem(cboTimersTestCall2Minute, CType(row("TimersTestCall2Minute"), Integer))
                    FindComboItem(cboTimersTestCall3Minute, CType(row("TimersTestCall3Minute"), Integer))
                    FindComboItem(cboTimersTestCall4Minute, CType(row("TimersTestCall4Minute"), Integer))
                    FindComboItem(cboTimersPillReminder1Minute, CType(row("TimersPillReminder1Minute"), Integer))
                    FindComboItem(cboTimersPillReminder2Minute, CType(row("TimersPillReminder2Minute"), Integer))
                    FindComboItem(cboTimersPillReminder3Minute, CType(row("TimersPillReminder3Minute"), Integer))
                    FindComboItem(cboTimersPillReminder4Minute, CType(row("TimersPillReminder4Minute"), Integer))

                    ' The text boxes take the raw column text. A DBNull column becomes an empty
                    ' string here instead of throwing, and UpdateDatabase would later refuse to
                    ' parse it.
                    txtTimersSystemInterval.Text = row("TimersSystemInterval").ToString
                    txtTimersSystemRepeat.Text = row("TimersSystemRepeat").ToString

                    row = Nothing

                Catch ex As Exception
                    ' Any exception in the block, including a missing row or a failed cast, ends
                    ' here as one message box, and execution then continues to the flag reset
                    ' below.
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
                End Try
            End If
            ' Cleared after every load attempt, successful or not, so a following SaveFormData
            ' writes nothing until a control is validated again. Selecting items in code does not
            ' move focus, so the loading above does not raise Validated and cannot set the flag
            ' itself.
            blnDataChanged = False
        End If
    End Sub
    ''' <summary>
    ''' Writes every control on the page back to the current customer's row in one UPDATE;
    ''' SaveFormData calls it after clearing the flag. Every combo must hold a selected
    ''' ListItemNumeric when this runs, because each SelectedItem is cast and its Value is read
    ''' while the statement is built. Both failure paths set the flag again and show the same
    ''' message, so the caller cannot tell a parse failure from a database failure.
    ''' </summary>
    Protected Overridable Sub UpdateDatabase()
        Dim strSQL As String
        ' Parsed forms of the two text boxes. Only these integers, not the raw text, are placed in
        ' the SQL; for example, interval 30 and repeat 2 end the SET list with
        ' TimersSystemInterval = 30, TimersSystemRepeat = 2.
        Dim intInterval, intRepeat As Integer

        'Update the database from values on the current tab

        'Only whole numbers go into the SQL text
        If Not Integer.TryParse(txtTimersSystemInterval.Text, intInterval) OrElse
           Not Integer.TryParse(txtTimersSystemRepeat.Text, intRepeat) Then
            ' TryParse rejects empty text, text such as 12a, and numbers beyond the Integer range
            ' such as 99999999999. OrElse skips the second parse when the first one fails, and the
            ' whole UPDATE is skipped, so no column is written.
            blnDataChanged = True
            MsgBox("Update Failed.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Update")
            Exit Sub
        End If

        'Use UPDATE SQL. The UPDATE statement will only read control values and write to the Database
        strSQL = "UPDATE " & PageTable & " SET " &
            "TimersSystemCall1Day = " & (CType(cboTimersSystemCall1Day.SelectedItem, ListItemNumeric).Value.ToString) & ", " &
            "TimersSystemCall2Day = " & (CType(cboTimersSystemCall2Day.SelectedItem, ListItemNumeric).Value.ToString) & ", " &
            "TimersSystemCall3Day = " & (CType(cboTimersSystemCall3Day.SelectedItem, ListItemNumeric).Value.ToString) & ", " &
            "TimersSystemCall4Day = " & (CType(cboTimersSystemCall4Day.SelectedItem, ListItemNumeric).Value.ToString) & ", " &
            "TimersSystemCall1Hour = " & (CType(cboTimersSystemCall1Hour.SelectedItem, ListItemNumeric).Value.ToString) & ", " &
            "TimersSystemCall2Hour = " & (CType(cboTimersSystemCall2Hour.SelectedItem, ListItemNumeric).Value.ToString) & ", " &
            "TimersSystemCall3Hour = " & (CType(cboTimersSystemCall3Hour.SelectedItem, ListItemNumeric).Value.ToString) & ", " &
            "TimersSystemCall4Hour = " & (CType(cboTimersSystemCall4Hour.SelectedItem, ListItemNumeric).Value.ToString) & ", " &
            "TimersSystemCall1Minute = " & (CType(cboTimersSystemCall1Minute.SelectedItem, ListItemNumeric).Value.ToString) & ", " &
            "TimersSystemCall2Minute = " & (CType(cboTimersSystemCall2Minute.SelectedItem, ListItemNumeric).Value.ToString) & ", " &
            "TimersSystemCall3Minute = " & (CType(cboTimersSystemCall3Minute.SelectedItem, ListItemNumeric).Value.ToString) & ", " &
            "TimersSystemCall4Minute = " & (CType(cboTimersSystemCall4Minute.SelectedItem, ListItemNumeric).Value.ToString) & ", " &
            "TimersTestCall1Day = " & (CType(cboTimersTestCall1Day.SelectedItem, ListItemNumeric).Value.ToString) & ", " &
            "TimersTestCall2Day = " & (CType(cboTimersTestCall2Day.SelectedItem, ListItemNumeric).Value.ToString) & ", " &
            "TimersTestCall3Day = " & (CType(cboTimersTestCall3Day.SelectedItem, ListItemNumeric).Value.ToString) & ", " &
            "TimersTestCall4Day = " & (CType(cboTimersTestCall4Day.SelectedItem, ListItemNumeric).Value.ToString) & ", " &
            "TimersTestCall1Hour = " & (CType(cboTimersTestCall1Hour.SelectedItem, ListItemNumeric).Value.ToString) & ", " &
            "TimersTestCall2Hour = " & (CType(cboTimersTestCall2Hour.SelectedItem, ListItemNumeric).Value.ToString) & ", " &
            "TimersTestCall3Hour = " & (CType(cboTimersTestCall3Hour.SelectedItem, ListItemNumeric).Value.ToString) & ", " &
            "TimersTestCall4Hour = " & (CType(cboTimersTestCall4Hour.SelectedItem, ListItemNumeric).Value.ToString) & ", " &
            "TimersTestCall1Minute = " & (CType(cboTimersTestCall1Minute.SelectedItem, ListItemNumeric).Value.ToString) & ", " &
            "TimersTestCall2Minute = " & (CType(cboTimersTestCall2Minute.SelectedItem, ListItemNumeric).Value.ToString) & ", " &
            "TimersTestCall3Minute = " & (CType(cboTimersTestCall3Minute.SelectedItem, ListItemNumeric).Value.ToString) & ", " &
            "TimersTestCall4Minute = " & (CType(cboTimersTestCall4Minute.SelectedItem, ListItemNumeric).Value.ToString) & ", " &
            "TimersPillReminder1Day = " & (CType(cboTimersPillReminder1Day.SelectedItem, ListItemNumeric).Value.ToString) & ", " &
            "TimersPillReminder2Day = " & (CType(cboTimersPillReminder2Day.SelectedItem, ListItemNumeric).Value.ToString) & ", " &
            "TimersPillReminder3Day = " & (CType(cboTimersPillReminder3Day.SelectedItem, ListItemNumeric).Value.ToString) & ", " &
            "TimersPillReminder4Day = " & (CType(cboTimersPillReminder4Day.SelectedItem, ListItemNumeric).Value.ToString) & ", " &
            "TimersPillReminder1Hour = " & (CType(cboTimersPillReminder1Hour.SelectedItem, ListItemNumeric).Value.ToString) & ", " &
            "TimersPillReminder2Hour = " & (CType(cboTimersPillReminder2Hour.SelectedItem, ListItemNumeric).Value.ToString) & ", " &
            "TimersPillReminder3Hour = " & (CType(cboTimersPillReminder3Hour.SelectedItem, ListItemNumeric).Value.ToString) & ", " &
            "TimersPillReminder4Hour = " & (CType(cboTimersPillReminder4Hour.SelectedItem, ListItemNumeric).Value.ToString) & ", " &
            "TimersPillReminder1Minute = " & (CType(cboTimersPillReminder1Minute.SelectedItem, ListItemNumeric).Value.ToString) & ", " &
            "TimersPillReminder2Minute = " & (CType(cboTimersPillReminder2Minute.SelectedItem, ListItemNumeric).Value.ToString) & ", " &
            "TimersPillReminder3Minute = " & (CType(cboTimersPillReminder3Minute.SelectedItem, ListItemNumeric).Value.ToString) & ", " &
            "TimersPillReminder4Minute = " & (CType(cboTimersPillReminder4Minute.SelectedItem, ListItemNumeric).Value.ToString) & ", " &
            "TimersSystemInterval = " & intInterval.ToString & ", " &
            "TimersSystemRepeat = " & intRepeat.ToString &
            " WHERE CustomerID = " & cCustomer.CustomerID.ToString

        'Update the database
        If Not ExecuteSQLUpdateStatement(strSQL) Then
            ' ExecuteSQLUpdateStatement signals failure by returning False. The controls keep the
            ' user's values, so the edits stay on screen after the message.
            blnDataChanged = True
            MsgBox("Update Failed.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Update")
        End If
    End Sub
    ''' <summary>
    ''' Reads CheckData.OptionsChanged, a Boolean array indexed by ProductOption values, and turns a
    ''' caption label red when its entry is True. The day, hour and minute options of one slot share
    ''' one label, so any one of the three marks the whole time; for example, TimersTestCall3Hour
    ''' alone being True still turns lblTimersTestCallTime3 red. Labels are only ever set red here
    ''' and never back, so a later call cannot clear a mark. The array must reach every
    ''' ProductOption index used below.
    ''' </summary>
    Protected Overridable Sub CheckChanges()
        Dim blnDefaults() As Boolean
        blnDefaults = CheckData.OptionsChanged

        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersSystemCall1Day) _
            Then lblTimersSystemCallTime1.ForeColor = Color.Red
        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersSystemCall2Day) _
            Then lblTimersSystemCallTime2.ForeColor = Color.Red
        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersSystemCall3Day) _
            Then lblTimersSystemCallTime3.ForeColor = Color.Red
        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersSystemCall4Day) _
            Then lblTimersSystemCallTime4.ForeColor = Color.Red

        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersSystemCall1Hour) _
            Then lblTimersSystemCallTime1.ForeColor = Color.Red
        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersSystemCall2Hour) _
            Then lblTimersSystemCallTime2.ForeColor = Color.Red
        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersSystemCall3Hour) _
            Then lblTimersSystemCallTime3.ForeColor = Color.Red
        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersSystemCall4Hour) _
            Then lblTimersSystemCallTime4.ForeColor = Color.Red

        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersSystemCall1Minute) _
            Then lblTimersSystemCallTime1.ForeColor = Color.Red
        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersSystemCall2Minute) _
            Then lblTimersSystemCallTime2.ForeColor = Color.Red
        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersSystemCall3Minute) _
            Then lblTimersSystemCallTime3.ForeColor = Color.Red
        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersSystemCall4Minute) _
            Then lblTimersSystemCallTime4.ForeColor = Color.Red

        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersTestCall1Day) _
            Then lblTimersTestCallTime1.ForeColor = Color.Red
        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersTestCall2Day) _
            Then lblTimersTestCallTime2.ForeColor = Color.Red
        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersTestCall3Day) _
            Then lblTimersTestCallTime3.ForeColor = Color.Red
        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersTestCall4Day) _
            Then lblTimersTestCallTime4.ForeColor = Color.Red

        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersTestCall1Hour) _
            Then lblTimersTestCallTime1.ForeColor = Color.Red
        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersTestCall2Hour) _
            Then lblTimersTestCallTime2.ForeColor = Color.Red
        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersTestCall3Hour) _
            Then lblTimersTestCallTime3.ForeColor = Color.Red
        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersTestCall4Hour) _
            Then lblTimersTestCallTime4.ForeColor = Color.Red

        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersTestCall1Minute) _
            Then lblTimersTestCallTime1.ForeColor = Color.Red
        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersTestCall2Minute) _
            Then lblTimersTestCallTime2.ForeColor = Color.Red
        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersTestCall3Minute) _
            Then lblTimersTestCallTime3.ForeColor = Color.Red
        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersTestCall4Minute) _
            Then lblTimersTestCallTime4.ForeColor = Color.Red

        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersPillReminder1Day) _
            Then lblTimersPillReminderTime1.ForeColor = Color.Red
        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersPillReminder2Day) _
            Then lblTimersPillReminderTime2.ForeColor = Color.Red
        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersPillReminder3Day) _
            Then lblTimersPillReminderTime3.ForeColor = Color.Red
        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersPillReminder4Day) _
            Then lblTimersPillReminderTime4.ForeColor = Color.Red

        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersPillReminder1Hour) _
            Then lblTimersPillReminderTime1.ForeColor = Color.Red
        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersPillReminder2Hour) _
            Then lblTimersPillReminderTime2.ForeColor = Color.Red
        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersPillReminder3Hour) _
            Then lblTimersPillReminderTime3.ForeColor = Color.Red
        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersPillReminder4Hour) _
            Then lblTimersPillReminderTime4.ForeColor = Color.Red

        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersPillReminder1Minute) _
            Then lblTimersPillReminderTime1.ForeColor = Color.Red
        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersPillReminder2Minute) _
           Then lblTimersPillReminderTime2.ForeColor = Color.Red
        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersPillReminder3Minute) _
            Then lblTimersPillReminderTime3.ForeColor = Color.Red
        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersPillReminder4Minute) _
            Then lblTimersPillReminderTime4.ForeColor = Color.Red

        ' Each of the two numeric settings has its own label, driven by one option apiece.
        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersSystemInterval) _
            Then lblTimersSystemInterval.ForeColor = Color.Red
        If blnDefaults(clsMedicalAlarmV4.ProductOption.TimersSystemRepeat) _
            Then lblTimersSystemRepeat.ForeColor = Color.Red
    End Sub
    ''' <summary>
    ''' Runs on Enter for either numeric box and records its text before the user edits it, so the
    ''' Validating handlers can give ValidateNumber the value the box held on entry.
    ''' </summary>
    Private Sub EnterTextBoxToBeValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtTimersSystemInterval.Enter, _
        txtTimersSystemRepeat.Enter
        ' The cast holds for both events handled here, since each one is raised by a TextBox.
        strOriginalText = CType(sender, TextBox).Text
    End Sub

    ''' <summary>
    ''' Filters typing in both numeric boxes, so that only digits and control keys reach the text.
    ''' </summary>
    Private Sub NumericTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
        txtTimersSystemInterval.KeyPress, _
        txtTimersSystemRepeat.KeyPress
        ' Enter (character 13) moves focus to the box's parent. The box loses focus and so runs
        ' its Validating and Validated handlers without a tab, and marking the key handled stops
        ' further processing of it.
        If e.KeyChar = Chr(13) Then
            CType(sender, TextBox).Parent.Focus()
            e.Handled = True
        Else
            ' Printable characters that are not digits are dropped, while control characters below
            ' 32, such as backspace (8), pass; for example, 7 is kept and x or a minus sign is
            ' swallowed. Text can still reach the box by other routes such as pasting, so
            ' UpdateDatabase parses it again before use.
            If Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar >= Chr(32) Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' If ValidateNumber returns False, the event is cancelled: focus stays in the box and
    ''' Validated does not fire, so a rejected repeat count never sets blnDataChanged. The bounds 0
    ''' and 10 and the message to show are passed in, along with the text the box held on entry.
    ''' </summary>
    Private Sub txtTimersSystemRepeat_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles txtTimersSystemRepeat.Validating
        If Not ValidateNumber(CType(sender, Windows.Forms.TextBox),
                                     0,
                                     10,
                                     "Systen Call announcement repeat can be from 0 to 10.",
                                     strOriginalText) Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' Same pattern as the repeat box, with bounds 0 and 255. A rejected value keeps focus here and
    ''' also stops SaveFormData's Validate call from marking this edit.
    ''' </summary>
    Private Sub txtTimersSystemInterval_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles txtTimersSystemInterval.Validating
        If Not ValidateNumber(CType(sender, Windows.Forms.TextBox),
                                     0,
                                     255,
                                     "Systen Call interval time cam be from 0 to 255 seconds.",
                                     strOriginalText) Then e.Cancel = True
    End Sub
    ''' <summary>
    ''' SelectionChangeCommitted fires only for a choice the user makes, not for selections made in
    ''' code, so the FindComboItem calls below do not re-enter this handler. When the committed
    ''' item's Value is 255 in any of the slot's three boxes, all three are set to 255; for example,
    ''' picking 255 in cboTimersSystemCall1Hour also moves Day and Minute of slot 1 to 255. Any
    ''' other value leaves the other two boxes as they are.
    ''' </summary>
    Private Sub cboTimersSystemCall1_SelectionChangeCommitted(sender As Object, e As System.EventArgs) _
        Handles cboTimersSystemCall1Minute.SelectionChangeCommitted, _
                cboTimersSystemCall1Hour.SelectionChangeCommitted, _
                cboTimersSystemCall1Day.SelectionChangeCommitted
        If CType(CType(sender, ComboBox).SelectedItem, ListItemNumeric).Value = 255 Then
            FindComboItem(cboTimersSystemCall1Day, 255)
            FindComboItem(cboTimersSystemCall1Hour, 255)
            FindComboItem(cboTimersSystemCall1Minute, 255)
        End If
    End Sub

    ''' <summary>
    ''' The same 255 rule for system call slot 2. The box that raised the event is also passed to
    ''' FindComboItem, which leaves it on the item with Value 255.
    ''' </summary>
    Private Sub cboTimersSystemCall2_SelectionChangeCommitted(sender As Object, e As System.EventArgs) _
        Handles cboTimersSystemCall2Minute.SelectionChangeCommitted, _
                cboTimersSystemCall2Hour.SelectionChangeCommitted, _
                cboTimersSystemCall2Day.SelectionChangeCommitted
        If CType(CType(sender, ComboBox).SelectedItem, ListItemNumeric).Value = 255 Then
            FindComboItem(cboTimersSystemCall2Day, 255)
            FindComboItem(cboTimersSystemCall2Hour, 255)
            FindComboItem(cboTimersSystemCall2Minute, 255)
        End If
    End Sub

    ''' <summary>
    ''' System call slot 3 follows the same rule. A later choice other than 255 in one of these
    ''' boxes changes only that box.
    ''' </summary>
    Private Sub cboTimersSystemCall3_SelectionChangeCommitted(sender As Object, e As System.EventArgs) _
        Handles cboTimersSystemCall3Minute.SelectionChangeCommitted, _
                cboTimersSystemCall3Hour.SelectionChangeCommitted, _
                cboTimersSystemCall3Day.SelectionChangeCommitted
        If CType(CType(sender, ComboBox).SelectedItem, ListItemNumeric).Value = 255 Then
            FindComboItem(cboTimersSystemCall3Day, 255)
            FindComboItem(cboTimersSystemCall3Hour, 255)
            FindComboItem(cboTimersSystemCall3Minute, 255)
        End If
    End Sub

    ''' <summary>
    ''' System call slot 4 follows the same rule; the Day, Hour and Minute boxes of this slot are
    ''' the only ones it touches.
    ''' </summary>
    Private Sub cboTimersSystemCall4_SelectionChangeCommitted(sender As Object, e As System.EventArgs) _
        Handles cboTimersSystemCall4Minute.SelectionChangeCommitted, _
                cboTimersSystemCall4Hour.SelectionChangeCommitted, _
                cboTimersSystemCall4Day.SelectionChangeCommitted
        If CType(CType(sender, ComboBox).SelectedItem, ListItemNumeric).Value = 255 Then
            FindComboItem(cboTimersSystemCall4Day, 255)
            FindComboItem(cboTimersSystemCall4Hour, 255)
            FindComboItem(cboTimersSystemCall4Minute, 255)
        End If
    End Sub

    ''' <summary>
    ''' Test call slot 1 uses the same rule. Each test call box holds the same list as the matching
    ''' system call box, so the item with Value 255 is present here exactly when it is present
    ''' there.
    ''' </summary>
    Private Sub cboTimersTestCall1_SelectionChangeCommitted(sender As Object, e As System.EventArgs) _
        Handles cboTimersTestCall1Minute.SelectionChangeCommitted, _
                cboTimersTestCall1Hour.SelectionChangeCommitted, _
                cboTimersTestCall1Day.SelectionChangeCommitted
        If CType(CType(sender, ComboBox).SelectedItem, ListItemNumeric).Value = 255 Then
            FindComboItem(cboTimersTestCall1Day, 255)
            FindComboItem(cboTimersTestCall1Hour, 255)
            FindComboItem(cboTimersTestCall1Minute, 255)
        End If
    End Sub

    ''' <summary>
    ''' Test call slot 2, handled like the others. The handler only changes selections;
    ''' ControlValidated records the edit when focus leaves the box.
    ''' </summary>
    Private Sub cboTimersTestCall2_SelectionChangeCommitted(sender As Object, e As System.EventArgs) _
        Handles cboTimersTestCall2Minute.SelectionChangeCommitted, _
                cboTimersTestCall2Hour.SelectionChangeCommitted, _
                cboTimersTestCall2Day.SelectionChangeCommitted
        If CType(CType(sender, ComboBox).SelectedItem, ListItemNumeric).Value = 255 Then
            FindComboItem(cboTimersTestCall2Day, 255)
            FindComboItem(cboTimersTestCall2Hour, 255)
            FindComboItem(cboTimersTestCall2Minute, 255)
        End If
    End Sub

    ''' <summary>
    ''' Test call slot 3, handled like the others. Only the three boxes named below are changed,
    ''' whichever of them raised the event.
    ''' </summary>
    Private Sub cboTimersTestCall3_SelectionChangeCommitted(sender As Object, e As System.EventArgs) _
        Handles cboTimersTestCall3Minute.SelectionChangeCommitted, _
                cboTimersTestCall3Hour.SelectionChangeCommitted, _
                cboTimersTestCall3Day.SelectionChangeCommitted
        If CType(CType(sender, ComboBox).SelectedItem, ListItemNumeric).Value = 255 Then
            FindComboItem(cboTimersTestCall3Day, 255)
            FindComboItem(cboTimersTestCall3Hour, 255)
            FindComboItem(cboTimersTestCall3Minute, 255)
        End If
    End Sub

    ''' <summary>
    ''' Test call slot 4, handled like the others.
    ''' </summary>
    Private Sub cboTimersTestCall4_SelectionChangeCommitted(sender As Object, e As System.EventArgs) _
        Handles cboTimersTestCall4Minute.SelectionChangeCommitted, _
                cboTimersTestCall4Hour.SelectionChangeCommitted, _
                cboTimersTestCall4Day.SelectionChangeCommitted
        If CType(CType(sender, ComboBox).SelectedItem, ListItemNumeric).Value = 255 Then
            FindComboItem(cboTimersTestCall4Day, 255)
            FindComboItem(cboTimersTestCall4Hour, 255)
            FindComboItem(cboTimersTestCall4Minute, 255)
        End If
    End Sub

    ''' <summary>
    ''' Pill reminder slot 1 uses the same rule. Only the box the user changed later raises
    ''' Validated, but that one event is enough, because UpdateDatabase writes every column of the
    ''' row, including the two boxes changed here in code.
    ''' </summary>
    Private Sub cboTimersPillReminder1_SelectionChangeCommitted(sender As Object, e As System.EventArgs) _
        Handles cboTimersPillReminder1Minute.SelectionChangeCommitted, _
                cboTimersPillReminder1Hour.SelectionChangeCommitted, _
                cboTimersPillReminder1Day.SelectionChangeCommitted
        If CType(CType(sender, ComboBox).SelectedItem, ListItemNumeric).Value = 255 Then
            FindComboItem(cboTimersPillReminder1Day, 255)
            FindComboItem(cboTimersPillReminder1Hour, 255)
            FindComboItem(cboTimersPillReminder1Minute, 255)
        End If
    End Sub
    ''' <summary>
    ''' Pill reminder slot 2, handled like the other slots.
    ''' </summary>
    Private Sub cboTimersPillReminder2_SelectionChangeCommitted(sender As Object, e As System.EventArgs) _
       Handles cboTimersPillReminder2Minute.SelectionChangeCommitted, _
               cboTimersPillReminder2Hour.SelectionChangeCommitted, _
               cboTimersPillReminder2Day.SelectionChangeCommitted
        If CType(CType(sender, ComboBox).SelectedItem, ListItemNumeric).Value = 255 Then
            FindComboItem(cboTimersPillReminder2Day, 255)
            FindComboItem(cboTimersPillReminder2Hour, 255)
            FindComboItem(cboTimersPillReminder2Minute, 255)
        End If
    End Sub
    ''' <summary>
    ''' Pill reminder slot 3, handled like the other slots.
    ''' </summary>
    Private Sub cboTimersPillReminder3_SelectionChangeCommitted(sender As Object, e As System.EventArgs) _
       Handles cboTimersPillReminder3Minute.SelectionChangeCommitted, _
               cboTimersPillReminder3Hour.SelectionChangeCommitted, _
               cboTimersPillReminder3Day.SelectionChangeCommitted
        If CType(CType(sender, ComboBox).SelectedItem, ListItemNumeric).Value = 255 Then
            FindComboItem(cboTimersPillReminder3Day, 255)
            FindComboItem(cboTimersPillReminder3Hour, 255)
            FindComboItem(cboTimersPillReminder3Minute, 255)
        End If
    End Sub
    ''' <summary>
    ''' Pill reminder slot 4, handled like the other slots.
    ''' </summary>
    Private Sub cboTimersPillReminder4_SelectionChangeCommitted(sender As Object, e As System.EventArgs) _
       Handles cboTimersPillReminder4Minute.SelectionChangeCommitted, _
               cboTimersPillReminder4Hour.SelectionChangeCommitted, _
               cboTimersPillReminder4Day.SelectionChangeCommitted
        If CType(CType(sender, ComboBox).SelectedItem, ListItemNumeric).Value = 255 Then
            FindComboItem(cboTimersPillReminder4Day, 255)
            FindComboItem(cboTimersPillReminder4Hour, 255)
            FindComboItem(cboTimersPillReminder4Minute, 255)
        End If
    End Sub
    ''' <summary>
    ''' Shared by all 36 combos and both numeric boxes. Validated fires after a control's Validating
    ''' succeeds, either when focus leaves it or during SaveFormData's Validate call, whether or not
    ''' its value changed, so simply tabbing through a box marks the page as changed and the next
    ''' save writes the whole row.
    ''' </summary>
    Private Sub ControlValidated(sender As Object, e As System.EventArgs) _
        Handles cboTimersSystemCall1Minute.Validated, _
                cboTimersSystemCall1Hour.Validated, _
                cboTimersSystemCall1Day.Validated, _
                cboTimersSystemCall4Minute.Validated, _
                cboTimersSystemCall4Hour.Validated, _
                cboTimersSystemCall4Day.Validated, _
                cboTimersSystemCall3Minute.Validated, _
                cboTimersSystemCall3Hour.Validated, _
                cboTimersSystemCall3Day.Validated, _
                cboTimersSystemCall2Minute.Validated, _
                cboTimersSystemCall2Hour.Validated, _
                cboTimersSystemCall2Day.Validated, _
                cboTimersTestCall1Minute.Validated, _
                cboTimersTestCall1Hour.Validated, _
                cboTimersTestCall1Day.Validated, _
                cboTimersTestCall2Minute.Validated, _
                cboTimersTestCall2Hour.Validated, _
                cboTimersTestCall2Day.Validated, _
                cboTimersTestCall3Minute.Validated, _
                cboTimersTestCall3Hour.Validated, _
                cboTimersTestCall3Day.Validated, _
                cboTimersTestCall4Minute.Validated, _
                cboTimersTestCall4Hour.Validated, _
                cboTimersTestCall4Day.Validated, _
                cboTimersPillReminder1Minute.Validated, _
                cboTimersPillReminder1Hour.Validated, _
                cboTimersPillReminder1Day.Validated, _
                cboTimersPillReminder2Minute.Validated, _
                cboTimersPillReminder2Hour.Validated, _
                cboTimersPillReminder2Day.Validated, _
                cboTimersPillReminder3Minute.Validated, _
                cboTimersPillReminder3Hour.Validated, _
                cboTimersPillReminder3Day.Validated, _
                cboTimersPillReminder4Minute.Validated, _
                cboTimersPillReminder4Hour.Validated, _
                cboTimersPillReminder4Day.Validated, _
                txtTimersSystemInterval.Validated, _
                txtTimersSystemRepeat.Validated
        ' Set to True only here and on UpdateDatabase's two failure paths; it is cleared only by
        ' RefreshFormData and SaveFormData.
        blnDataChanged = True
    End Sub
End Class
