''' <summary>
''' Edits one customer's timer settings, held in a single row of tblMediMinder4G keyed by the
''' current customer ID. On load the combos are bound to option lists from clsMediMinder4G, the row
''' is read into the controls, and labels whose flags in CheckData.OptionsChanged are set turn red.
''' Day and weeks share one stored column, split on read and rebuilt on write, with 255 kept as is.
''' Leaving any edited control sets a dirty flag, and SaveFormData writes every field back in one
''' UPDATE only while that flag is set. RefreshFormData does nothing until the Load handler has run.
''' </summary>
Public Class pageMediMinder4GTimers

    ' Data Members
    Private Const PageTable As String = "tblMediMinder4G"
    ''' <summary>
    ''' Dirty flag. ControlValidated sets it when a bound control is left after passing validation.
    ''' RefreshFormData clears it, and so does SaveFormData just before writing. UpdateDatabase sets
    ''' it again when the write fails. SaveFormData writes nothing while it is False.
    ''' </summary>
    Private blnDataChanged As Boolean
    ''' <summary>
    ''' Set once by the Load handler. RefreshFormData returns without touching the controls while it
    ''' is False, so calls made before the page has loaded are ignored.
    ''' </summary>
    Private blnFormLoaded As Boolean
    ''' <summary>
    ''' Text the numeric box held when focus entered it, handed to CheckData.ValidateNumber by both
    ''' Validating handlers. One field serves both boxes because only the box being left can be
    ''' validating at a time.
    ''' </summary>
    Private strOriginalText As String

    ' Interface
    Private Sub pageMediMinder4GTimers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Must be set before the RefreshFormData call below, which does nothing while the flag is
        ' False.
        blnFormLoaded = True

        ' These network clock and sunrise/sunset controls are shown explicitly on each load; no
        ' other code in this class changes their Visible property.
        lblTimersNetworkClock.Visible = True
        cboTimersNetworkClock.Visible = True

        grpSunriseSunsetHour.Visible = True
        lblTimersSunriseHour.Visible = True
        cboTimersSunriseHour.Visible = True
        lblTimersSunsetHour.Visible = True
        cboTimersSunsetHour.Visible = True

        ' Order matters here. The combos need their data sources before RefreshFormData assigns
        ' SelectedValue, because a key can only be selected once it exists in the bound list.
        ' CheckChanges runs last and only recolours labels.
        FillComboBoxes()
        RefreshFormData()
        CheckChanges()

    End Sub

    Public Sub SaveFormData()

        ' Validate runs the Validating and Validated events of the control that has focus. An edit
        ' still in progress therefore reaches ControlValidated and marks the page dirty before the
        ' flag is tested. A cancelled Validating leaves the flag as it was.
        Me.Validate()
        If (blnDataChanged) Then
            blnDataChanged = False
            UpdateDatabase()
        End If
        ' Cleared before the update and set again if it fails.

    End Sub

    ''' <summary>
    ''' Binds every combo to its option list for the current customer's product model and version.
    ''' The four system call groups all use the call-1 option sets, so calls 2 to 4 offer the same
    ''' day, weeks, hour and minute choices as call 1.
    ''' </summary>
    Private Sub FillComboBoxes()

        setComboDataSource(cboTimersSystemCall1Day, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.TimersSystemCall1Day, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersSystemCall2Day, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.TimersSystemCall1Day, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersSystemCall3Day, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.TimersSystemCall1Day, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersSystemCall4Day, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.TimersSystemCall1Day, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))

        setComboDataSource(cboTimersSystemCall1Weeks, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.TimersSystemCall1Weeks, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersSystemCall2Weeks, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.TimersSystemCall1Weeks, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersSystemCall3Weeks, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.TimersSystemCall1Weeks, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersSystemCall4Weeks, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.TimersSystemCall1Weeks, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))

        setComboDataSource(cboTimersSystemCall1Hour, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.TimersSystemCall1Hour, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersSystemCall2Hour, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.TimersSystemCall1Hour, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersSystemCall3Hour, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.TimersSystemCall1Hour, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersSystemCall4Hour, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.TimersSystemCall1Hour, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))

        setComboDataSource(cboTimersSystemCall1Minute, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.TimersSystemCall1Minute, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersSystemCall2Minute, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.TimersSystemCall1Minute, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersSystemCall3Minute, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.TimersSystemCall1Minute, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersSystemCall4Minute, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.TimersSystemCall1Minute, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))

        ' The test call and overdue groups each have their own option set for every one of their
        ' four parts.
        setComboDataSource(cboTimersTestCall1Day, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.TimersTestCallDay, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersTestCall1Weeks, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.TimersTestCallWeeks, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersTestCall1Hour, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.TimersTestCallHour, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersTestCall1Minute, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.TimersTestCallMinute, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))

        setComboDataSource(cboTimersOverdue1Day, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.TimersOverdueDay, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersOverdue1Weeks, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.TimersOverdueWeeks, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersOverdue1Hour, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.TimersOverdueHour, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersOverdue1Minute, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.TimersOverdueMinute, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))

        setComboDataSource(cboTimersSystemCallAwayMode, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.TimersSystemCallAwayMode, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))

        setComboDataSource(cboTimersNetworkClock, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.TimersNetworkClock, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersSunriseHour, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.TimersSunriseHour, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersSunsetHour, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.TimersSunsetHour, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))

    End Sub

    ''' <summary>
    ''' Binds a list of key/value pairs so the Value string is shown and the Integer Key becomes
    ''' SelectedValue. Every SelectedValue read or written in this class is therefore a Key.
    ''' DisplayMember and ValueMember are set before DataSource so the binding uses them from the
    ''' start.
    ''' </summary>
    Public Sub setComboDataSource(ByVal cboComboBox As ComboBox, ByVal oList As List(Of KeyValuePair(Of Integer, String)))
        cboComboBox.DisplayMember = "Value"
        cboComboBox.ValueMember = "Key"
        cboComboBox.DataSource = oList
    End Sub

    Public Sub RefreshFormData()
        ' Name:         RefreshFormData
        ' Inputs:       None
        ' Returns:      Nothing
        ' Description:  Refreshes the form data.
        Dim dt As DataTable
        Dim strSQL As String
        Dim dr As DataRow

        ' Returns at once until the Load handler has run.
        If (blnFormLoaded) Then

            dt = New DataTable

            ' Reads the single row for the current customer, with the customer ID concatenated
            ' into the SQL text as a number. Each Day column holds that group's day and weeks
            ' packed together.
            strSQL = "SELECT TimersSystemCallDay, TimersSystemCallDay, TimersSystemCallHour, TimersSystemCallMinute, " _
                & "TimersSystemCall2Day, TimersSystemCall2Day, TimersSystemCall2Hour, TimersSystemCall2Minute, " _
                & "TimersSystemCall3Day, TimersSystemCall3Day, TimersSystemCall3Hour, TimersSystemCall3Minute, " _
                & "TimersSystemCall4Day, TimersSystemCall4Day, TimersSystemCall4Hour, TimersSystemCall4Minute, " _
                & "TimersSystemCallAwayMode, TimersSystemCallInterval, TimersSystemCallRepeat, " _
                & "TimersTestCallDay, TimersTestCallDay, TimersTestCallHour, TimersTestCallMinute, " _
                & "TimersOverdueDay, TimersOverdueDay, TimersOverdueHour, TimersOverdueMinute, " _
                & "TimersNetworkClock, " _
                & "TimersSunriseHour, TimersSunsetHour " _
                & "FROM " _
                & PageTable _
                & " WHERE CustomerID = " _
                & Globals.cCustomer.CustomerID.ToString

            ' FillDataTable reports success as a Boolean. On False only the generic message is
            ' shown, and the controls keep their previous values.
            If (clsDatabase.FillDataTable(dt, strSQL)) Then
                ' Loaded Data OK
                Try
                    ' An empty result makes Rows(0) throw, and a DBNull column makes CInt throw;
                    ' either lands in the Catch. Controls assigned before the failing line are
                    ' already set, and those after it keep their old values.
                    dr = dt.Rows(0)

                    ' Extract Day/Weeks
                    cboTimersSystemCall1Day.SelectedValue = getDay(CInt(dr("TimersSystemCallDay")))
                    ' For a stored 19, getDay gives 19 And 7 = 3 and getWeeks gives 19 \ 8 = 2, so
                    ' the day combo selects 3 and the weeks combo selects 2. A stored 255 selects
                    ' 255 in both combos.
                    cboTimersSystemCall1Weeks.SelectedValue = getWeeks(CInt(dr("TimersSystemCallDay")))
                    ' Hour and minute columns are stored as the combo keys themselves, with no
                    ' packing.
                    cboTimersSystemCall1Hour.SelectedValue = CInt(dr("TimersSystemCallHour"))
                    cboTimersSystemCall1Minute.SelectedValue = CInt(dr("TimersSystemCallMinute"))

                    cboTimersSystemCall2Day.SelectedValue = getDay(CInt(dr("TimersSystemCall2Day")))
                    cboTimersSystemCall2Weeks.SelectedValue = getWeeks(CInt(dr("TimersSystemCall2Day")))
                    cboTimersSystemCall2Hour.SelectedValue = CInt(dr("TimersSystemCall2Hour"))
                    cboTimersSystemCall2Minute.SelectedValue = CInt(dr("TimersSystemCall2Minute"))

                    cboTimersSystemCall3Day.SelectedValue = getDay(CInt(dr("TimersSystemCall3Day")))
                    cboTimersSystemCall3Weeks.SelectedValue = getWeeks(CInt(dr("TimersSystemCall3Day")))
                    cboTimersSystemCall3Hour.SelectedValue = CInt(dr("TimersSystemCall3Hour"))
                    cboTimersSystemCall3Minute.SelectedValue = CInt(dr("TimersSystemCall3Minute"))

                    cboTimersSystemCall4Day.SelectedValue = getDay(CInt(dr("TimersSystemCall4Day")))
                    cboTimersSystemCall4Weeks.SelectedValue = getWeeks(CInt(dr("TimersSystemCall4Day")))
                    cboTimersSystemCall4Hour.SelectedValue = CInt(dr("TimersSystemCall4Hour"))
                    cboTimersSystemCall4Minute.SelectedValue = CInt(dr("TimersSystemCall4Minute"))

                    cboTimersSystemCallAwayMode.SelectedValue = CInt(dr("TimersSystemCallAwayMode"))

                    ' Interval and repeat are plain numbers shown as text. A DBNull value becomes
                    ' an empty string here rather than throwing.
                    txtTimersSystemCallInterval.Text = dr("TimersSystemCallInterval").ToString
                    txtTimersSystemCallRepeat.Text = dr("TimersSystemCallRepeat").ToString

                    ' Extract Day/Weeks
                    cboTimersTestCall1Day.SelectedValue = getDay(CInt(dr("TimersTestCallDay")))
                    cboTimersTestCall1Weeks.SelectedValue = getWeeks(CInt(dr("TimersTestCallDay")))
                    cboTimersTestCall1Hour.SelectedValue = CInt(dr("TimersTestCallHour"))
                    cboTimersTestCall1Minute.SelectedValue = CInt(dr("TimersTestCallMinute"))

                    ' Extract Day/Weeks
                    cboTimersOverdue1Day.SelectedValue = getDay(CInt(dr("TimersOverdueDay")))
                    cboTimersOverdue1Weeks.SelectedValue = getWeeks(CInt(dr("TimersOverdueDay")))
                    cboTimersOverdue1Hour.SelectedValue = CInt(dr("TimersOverdueHour"))
                    cboTimersOverdue1Minute.SelectedValue = CInt(dr("TimersOverdueMinute"))

                    ' Network clock, sunrise and sunset are single keys with no day/weeks packing.
                    cboTimersNetworkClock.SelectedValue = CInt(dr("TimersNetworkClock"))

                    cboTimersSunriseHour.SelectedValue = CInt(dr("TimersSunriseHour"))
                    cboTimersSunsetHour.SelectedValue = CInt(dr("TimersSunsetHour"))


                Catch ex As Exception
                    ' Load errors are reported in a message box and not rethrown, so the page
                    ' stays open with whatever had been filled.
                    MsgBox(ex.Message, vbCritical, "General Error")
                End Try
            Else
                MessageBox.Show("Error Loading Data", _
                    "Database Error",  _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Error)

            End If
            ' Cleared after every load attempt, successful or not. Values the code put into the
            ' controls are not counted as user edits, and a failed load does not leave a save
            ' pending.
            blnDataChanged = False
        End If

    End Sub

    ''' <summary>
    ''' Takes the low three bits of the packed value, so the day is 0 to 7. 255 is returned whole
    ''' rather than split, since 255 And 7 would give 7.
    ''' </summary>
    Private Function getDay(ByVal DayWeekData As Integer) As Integer
        If (DayWeekData = 255) Then
            Return 255
        Else
            Return (DayWeekData And 7)
        End If
    End Function
    ''' <summary>
    ''' Integer division by 8 discards the three day bits: 19 \ 8 = 2 and 7 \ 8 = 0. 255 is returned
    ''' as is, since 255 \ 8 would give 31.
    ''' </summary>
    Private Function getWeeks(ByVal DayWeekData As Integer) As Integer
        If (DayWeekData = 255) Then
            Return 255
        Else
            Return (DayWeekData \ 8)
        End If
    End Function

    ''' <summary>
    ''' Writes every field of the page in one UPDATE for the current customer, whether or not that
    ''' field was edited. Each combo must have a selected item, because a Nothing SelectedValue
    ''' makes the .ToString calls below throw, and nothing here catches that exception.
    ''' </summary>
    Private Sub UpdateDatabase()
        Dim strSQL As String

        ' getDayWeeksData packs the day and weeks combos back into one value; the hour, minute,
        ' away mode, network clock and sunrise/sunset keys are written unchanged. Interval and
        ' repeat go through Val and then CLng, so an empty box writes 0 and the text "12" writes
        ' 12.
        strSQL = "UPDATE " & PageTable & " SET " _
            & "TimersSystemCallDay = " _
            & getDayWeeksData(CType(cboTimersSystemCall1Day.SelectedValue, Integer), CType(cboTimersSystemCall1Weeks.SelectedValue, Integer)).ToString & ", " _
            & "TimersSystemCallHour = " & cboTimersSystemCall1Hour.SelectedValue.ToString & ", " _
            & "TimersSystemCallMinute = " & cboTimersSystemCall1Minute.SelectedValue.ToString & ", " _
            & "TimersSystemCall2Day = " _
            & getDayWeeksData(CType(cboTimersSystemCall2Day.SelectedValue, Integer), CType(cboTimersSystemCall2Weeks.SelectedValue, Integer)).ToString & ", " _
            & "TimersSystemCall2Hour = " & cboTimersSystemCall2Hour.SelectedValue.ToString & ", " _
            & "TimersSystemCall2Minute = " & cboTimersSystemCall2Minute.SelectedValue.ToString & ", " _
            & "TimersSystemCall3Day = " _
            & getDayWeeksData(CType(cboTimersSystemCall3Day.SelectedValue, Integer), CType(cboTimersSystemCall3Weeks.SelectedValue, Integer)).ToString & ", " _
            & "TimersSystemCall3Hour = " & cboTimersSystemCall3Hour.SelectedValue.ToString & ", " _
            & "TimersSystemCall3Minute = " & cboTimersSystemCall3Minute.SelectedValue.ToString & ", " _
            & "TimersSystemCall4Day = " _
            & getDayWeeksData(CType(cboTimersSystemCall4Day.SelectedValue, Integer), CType(cboTimersSystemCall4Weeks.SelectedValue, Integer)).ToString & ", " _
            & "TimersSystemCall4Hour = " & cboTimersSystemCall4Hour.SelectedValue.ToString & ", " _
            & "TimersSystemCall4Minute = " & cboTimersSystemCall4Minute.SelectedValue.ToString & ", " _
            & "TimersTestCallDay = " _
            & getDayWeeksData(CType(cboTimersTestCall1Day.SelectedValue, Integer), CType(cboTimersTestCall1Weeks.SelectedValue, Integer)).ToString & ", " _
            & "TimersTestCallHour = " & cboTimersTestCall1Hour.SelectedValue.ToString & ", " _
            & "TimersTestCallMinute = " & cboTimersTestCall1Minute.SelectedValue.ToString & ", " _
            & "TimersOverdueDay = " _
            & getDayWeeksData(CType(cboTimersOverdue1Day.SelectedValue, Integer), CType(cboTimersOverdue1Weeks.SelectedValue, Integer)).ToString & ", " _
            & "TimersOverdueHour = " & cboTimersOverdue1Hour.SelectedValue.ToString & ", " _
            & "TimersOverdueMinute = " & cboTimersOverdue1Minute.SelectedValue.ToString & ", " _
            & "TimersSystemCallInterval = " & CLng(Val(txtTimersSystemCallInterval.Text)).ToString & ", " _
            & "TimersSystemCallRepeat = " & CLng(Val(txtTimersSystemCallRepeat.Text)).ToString & ", " _
            & "TimersSystemCallAwayMode = " & cboTimersSystemCallAwayMode.SelectedValue.ToString & ", " _
            & "TimersNetworkClock = " & cboTimersNetworkClock.SelectedValue.ToString & ", " _
            & "TimersSunriseHour = " & cboTimersSunriseHour.SelectedValue.ToString & ", " _
            & "TimersSunsetHour = " & cboTimersSunsetHour.SelectedValue.ToString _
            & " WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString

        ' A failed update shows a message and keeps the page dirty, and the values on the form are kept.
        If Not (clsDatabase.ExecuteSQLUpdateStatement(strSQL)) Then
            blnDataChanged = True
            MsgBox("Update Failed.", vbCritical, "Update")
        End If

    End Sub

    ''' <summary>
    ''' Inverse of getDay and getWeeks: day 3 and weeks 2 give 2 * 8 + 3 = 19, which splits back
    ''' into 3 and 2. If either part is 255 the whole value is 255, so a group set to 255 in only
    ''' one of the two combos is still stored as 255. The round trip holds only while Day stays
    ''' within 0 to 7.
    ''' </summary>
    Private Function getDayWeeksData(ByVal Day As Integer, ByVal Weeks As Integer) As Integer
        If (Day = 255) OrElse (Weeks = 255) Then
            Return 255
        Else
            Return (Weeks * 8) + Day
        End If
    End Function

    ''' <summary>
    ''' Colours a label red when any option flag in CheckData.OptionsChanged that leads to it is
    ''' set; several indices lead to the same label, so any one of them is enough. No other colour
    ''' is ever set here, so a red label stays red until the page is recreated. The array needs at
    ''' least 189 entries, or the indices below throw.
    ''' </summary>
    Private Sub CheckChanges()
        Dim blnOptionsChanged() As Boolean

        blnOptionsChanged = CheckData.OptionsChanged

        If (blnOptionsChanged(160) = True) Then
            lblTimersSystemCallTime1.ForeColor = System.Drawing.Color.Red
        End If

        If (blnOptionsChanged(161) = True) Then
            lblTimersSystemCallTime1.ForeColor = System.Drawing.Color.Red
        End If

        If (blnOptionsChanged(162) = True) Then
            lblTimersSystemCallTime1.ForeColor = System.Drawing.Color.Red
        End If

        If (blnOptionsChanged(163) = True) Then
            lblTimersSystemCallTime2.ForeColor = System.Drawing.Color.Red
        End If

        If (blnOptionsChanged(165) = True) Then
            lblTimersSystemCallTime2.ForeColor = System.Drawing.Color.Red
        End If

        If (blnOptionsChanged(166) = True) Then
            lblTimersSystemCallTime2.ForeColor = System.Drawing.Color.Red
        End If

        If (blnOptionsChanged(168) = True) Then
            lblTimersSystemCallTime3.ForeColor = System.Drawing.Color.Red
        End If

        If (blnOptionsChanged(169) = True) Then
            lblTimersSystemCallTime3.ForeColor = System.Drawing.Color.Red
        End If

        If (blnOptionsChanged(170) = True) Then
            lblTimersSystemCallTime3.ForeColor = System.Drawing.Color.Red
        End If

        If (blnOptionsChanged(172) = True) Then
            lblTimersSystemCallTime4.ForeColor = System.Drawing.Color.Red
        End If

        If (blnOptionsChanged(173) = True) Then
            lblTimersSystemCallTime4.ForeColor = System.Drawing.Color.Red
        End If

        If (blnOptionsChanged(174) = True) Then
            lblTimersSystemCallTime4.ForeColor = System.Drawing.Color.Red
        End If

        If (blnOptionsChanged(178) = True) Then
            lblTimersTestCallTime1.ForeColor = System.Drawing.Color.Red
        End If

        If (blnOptionsChanged(180) = True) Then
            lblTimersTestCallTime1.ForeColor = System.Drawing.Color.Red
        End If

        If (blnOptionsChanged(181) = True) Then
            lblTimersTestCallTime1.ForeColor = System.Drawing.Color.Red
        End If

        If (blnOptionsChanged(182) = True) Then
            lblTimersOverdueTime1.ForeColor = System.Drawing.Color.Red
        End If

        If (blnOptionsChanged(184) = True) Then
            lblTimersOverdueTime1.ForeColor = System.Drawing.Color.Red
        End If

        If (blnOptionsChanged(185) = True) Then
            lblTimersOverdueTime1.ForeColor = System.Drawing.Color.Red
        End If

        If (blnOptionsChanged(176) = True) Then
            lblTimersSystemCallInterval.ForeColor = System.Drawing.Color.Red
        End If

        If (blnOptionsChanged(175) = True) Then
            lblTimersSystemCallRepeat.ForeColor = System.Drawing.Color.Red
        End If

        If (blnOptionsChanged(177) = True) Then
            lblTimersSystemCallAwayMode.ForeColor = System.Drawing.Color.Red
        End If

        If (blnOptionsChanged(186) = True) Then
            lblTimersNetworkClock.ForeColor = System.Drawing.Color.Red
        End If

        If (blnOptionsChanged(187) = True) Then
            lblTimersSunriseHour.ForeColor = System.Drawing.Color.Red
        End If

        If (blnOptionsChanged(188) = True) Then
            lblTimersSunsetHour.ForeColor = System.Drawing.Color.Red
        End If

    End Sub

    ''' <summary>
    ''' Remembers the text on entry, so ValidateNumber receives the value the box held before this
    ''' edit.
    ''' </summary>
    Private Sub EnterTextBoxToBeValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTimersSystemCallRepeat.Enter, txtTimersSystemCallInterval.Enter
        strOriginalText = CType(sender, TextBox).Text
    End Sub

    ''' <summary>
    ''' Filters typing in the two numeric boxes. Enter moves focus to the parent container, which
    ''' leaves the box and raises its Validating and Validated events, much as Tab would; the key
    ''' itself is then swallowed. Printable characters other than digits are dropped, while control
    ''' characters below space, such as Backspace, still pass through.
    ''' </summary>
    Private Sub NumericTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTimersSystemCallRepeat.KeyPress, txtTimersSystemCallInterval.KeyPress

        If e.KeyChar = ChrW(Keys.Enter) Then
            CType(sender, TextBox).Parent.Focus()
            e.Handled = True
            Exit Sub
        End If

        If Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar >= " "c Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Repeat accepts 0 to 23. When ValidateNumber returns False, cancelling keeps focus in the box
    ''' and stops Validated, so a rejected value does not mark the page dirty.
    ''' </summary>
    Private Sub txtTimersSystemRepeat_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtTimersSystemCallRepeat.Validating
        If (Not CheckData.ValidateNumber(CType(sender, TextBox),  _
                                         0, 23,  _
                                         "System Call announcement repeat can be from 0 to 23.", _
                                         strOriginalText)) Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Interval accepts 0 to 255 and is handled the same way as the repeat box.
    ''' </summary>
    Private Sub txtTimersSystemInterval_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtTimersSystemCallInterval.Validating
        If (Not CheckData.ValidateNumber(CType(sender, TextBox), _
                                         0, 255, _
                                         "System Call interval time cam be from 0 to 255 seconds.", _
                                         strOriginalText)) Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires only for a user's choice, not when code sets SelectedValue.
    ''' The assignments in RefreshFormData and below therefore do not call back into this handler.
    ''' Choosing 255 in any of call 1's four combos sets all four to 255; choosing another value
    ''' leaves the other three as they are.
    ''' </summary>
    Private Sub cboTimersSystemCall_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        cboTimersSystemCall1Day.SelectionChangeCommitted, _
        cboTimersSystemCall1Weeks.SelectionChangeCommitted, _
        cboTimersSystemCall1Hour.SelectionChangeCommitted, _
        cboTimersSystemCall1Minute.SelectionChangeCommitted

        If (CType(CType(sender, ComboBox).SelectedValue, Integer) = 255) Then

            cboTimersSystemCall1Day.SelectedValue = 255
            cboTimersSystemCall1Weeks.SelectedValue = 255
            cboTimersSystemCall1Hour.SelectedValue = 255
            cboTimersSystemCall1Minute.SelectedValue = 255

        End If

    End Sub

    ''' <summary>
    ''' Same rule for call 2: a user's 255 choice in any of its combos sets all four to 255.
    ''' </summary>
    Private Sub cboTimersSystemCall2_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        cboTimersSystemCall2Day.SelectionChangeCommitted, _
        cboTimersSystemCall2Weeks.SelectionChangeCommitted, _
        cboTimersSystemCall2Hour.SelectionChangeCommitted, _
        cboTimersSystemCall2Minute.SelectionChangeCommitted

        If (CType(CType(sender, ComboBox).SelectedValue, Integer) = 255) Then

            cboTimersSystemCall2Day.SelectedValue = 255
            cboTimersSystemCall2Weeks.SelectedValue = 255
            cboTimersSystemCall2Hour.SelectedValue = 255
            cboTimersSystemCall2Minute.SelectedValue = 255

        End If

    End Sub

    ''' <summary>
    ''' Same rule for call 3: a user's 255 choice in any of its combos sets all four to 255.
    ''' </summary>
    Private Sub cboTimersSystemCall3_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        cboTimersSystemCall3Day.SelectionChangeCommitted, _
        cboTimersSystemCall3Weeks.SelectionChangeCommitted, _
        cboTimersSystemCall3Hour.SelectionChangeCommitted, _
        cboTimersSystemCall3Minute.SelectionChangeCommitted

        If (CType(CType(sender, ComboBox).SelectedValue, Integer) = 255) Then

            cboTimersSystemCall3Day.SelectedValue = 255
            cboTimersSystemCall3Weeks.SelectedValue = 255
            cboTimersSystemCall3Hour.SelectedValue = 255
            cboTimersSystemCall3Minute.SelectedValue = 255

        End If

    End Sub

    ''' <summary>
    ''' Same rule for call 4: a user's 255 choice in any of its combos sets all four to 255.
    ''' </summary>
    Private Sub cboTimersSystemCall4_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        cboTimersSystemCall4Day.SelectionChangeCommitted, _
        cboTimersSystemCall4Weeks.SelectionChangeCommitted, _
        cboTimersSystemCall4Hour.SelectionChangeCommitted, _
        cboTimersSystemCall4Minute.SelectionChangeCommitted

        If (CType(CType(sender, ComboBox).SelectedValue, Integer) = 255) Then

            cboTimersSystemCall4Day.SelectedValue = 255
            cboTimersSystemCall4Weeks.SelectedValue = 255
            cboTimersSystemCall4Hour.SelectedValue = 255
            cboTimersSystemCall4Minute.SelectedValue = 255

        End If

    End Sub

    ''' <summary>
    ''' Same rule for the test call group: a user's 255 choice sets all four of its combos to 255.
    ''' </summary>
    Private Sub cboTimersTestCall_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        cboTimersTestCall1Day.SelectionChangeCommitted, _
        cboTimersTestCall1Weeks.SelectionChangeCommitted, _
        cboTimersTestCall1Hour.SelectionChangeCommitted, _
        cboTimersTestCall1Minute.SelectionChangeCommitted

        If (CType(CType(sender, ComboBox).SelectedValue, Integer) = 255) Then

            cboTimersTestCall1Day.SelectedValue = 255
            cboTimersTestCall1Weeks.SelectedValue = 255
            cboTimersTestCall1Hour.SelectedValue = 255
            cboTimersTestCall1Minute.SelectedValue = 255

        End If

    End Sub

    ''' <summary>
    ''' Same rule for the overdue group: a user's 255 choice sets all four of its combos to 255.
    ''' </summary>
    Private Sub cboTimersOverdue_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        cboTimersOverdue1Day.SelectionChangeCommitted, _
        cboTimersOverdue1Weeks.SelectionChangeCommitted, _
        cboTimersOverdue1Hour.SelectionChangeCommitted, _
        cboTimersOverdue1Minute.SelectionChangeCommitted

        If (CType(CType(sender, ComboBox).SelectedValue, Integer) = 255) Then

            cboTimersOverdue1Day.SelectedValue = 255
            cboTimersOverdue1Weeks.SelectedValue = 255
            cboTimersOverdue1Hour.SelectedValue = 255
            cboTimersOverdue1Minute.SelectedValue = 255

        End If

    End Sub

    ''' <summary>
    ''' Marks the page dirty whenever a listed control loses focus after passing validation, even if
    ''' its value did not change. Just tabbing through a control therefore makes SaveFormData write
    ''' the full row. Values set by code during loading do not raise Validated, and RefreshFormData
    ''' clears the flag afterwards in any case.
    ''' </summary>
    Private Sub ControlValidated(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) Handles _
                                 cboTimersSystemCall4Minute.Validated,
                                 cboTimersSystemCall4Hour.Validated,
                                 cboTimersSystemCall4Day.Validated,
                                 cboTimersSystemCall4Weeks.Validated,
                                 cboTimersSystemCall3Minute.Validated,
                                 cboTimersSystemCall3Hour.Validated,
                                 cboTimersSystemCall3Day.Validated,
                                 cboTimersSystemCall3Weeks.Validated,
                                 cboTimersSystemCall2Minute.Validated,
                                 cboTimersSystemCall2Hour.Validated,
                                 cboTimersSystemCall2Day.Validated,
                                 cboTimersSystemCall2Weeks.Validated,
                                 cboTimersSystemCall1Minute.Validated,
                                 cboTimersSystemCall1Hour.Validated,
                                 cboTimersSystemCall1Day.Validated,
                                 cboTimersSystemCall1Weeks.Validated,
                                 cboTimersTestCall1Day.Validated,
                                 cboTimersTestCall1Weeks.Validated,
                                 cboTimersTestCall1Hour.Validated,
                                 cboTimersTestCall1Minute.Validated,
                                 cboTimersOverdue1Day.Validated,
                                 cboTimersOverdue1Weeks.Validated,
                                 cboTimersOverdue1Hour.Validated,
                                 cboTimersOverdue1Minute.Validated,
                                 cboTimersSystemCallAwayMode.Validated,
                                 cboTimersNetworkClock.Validated,
                                 cboTimersSunriseHour.Validated,
                                 cboTimersSunsetHour.Validated,
                                 txtTimersSystemCallRepeat.Validated,
                                 txtTimersSystemCallInterval.Validated

        blnDataChanged = True

    End Sub

End Class
