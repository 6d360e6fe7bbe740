''' <summary>
''' Edits one customer's timer settings row in tblMediMinder2. The settings cover four system call
''' times, a test call time, an overdue time, away mode, interval and repeat, plus a network clock
''' choice and sunrise/sunset hours. On load the combo boxes are bound to option lists, the row is
''' read into the controls, and labels of options flagged as changed turn red. Each day and weeks
''' pair is packed into one stored integer on save and split apart again on read. Any Validated
''' event marks the page dirty, and SaveFormData then writes every field back in a single UPDATE.
''' </summary>
Public Class pageMediMinder2Timers
    Private Const PageTable As String = "tblMediMinder2"
    ''' <summary>
    ''' Set by ControlValidated when any edited control passes validation, and cleared after a load
    ''' and just before a save. SaveFormData only issues the UPDATE while it is True.
    ''' </summary>
    Private blnDataChanged As Boolean
    Private blnFormLoaded As Boolean                                    ' Set when the page is loaded
    Private strOriginalText As String                                   ' Original text in textbox

    ''' <summary>
    ''' The order matters here. blnFormLoaded must be set first, because RefreshFormData does
    ''' nothing until it is. FillComboBoxes must also bind the lists before RefreshFormData assigns
    ''' SelectedValue, since a value can only select an item already in the bound list.
    ''' </summary>
    Private Sub pageMediMinder2Timers_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        blnFormLoaded = True

        ' The network clock and sunrise/sunset controls are shown only when cCustomer.Version is
        ' 15 or more. They are still filled and loaded either way, and UpdateDatabase writes their
        ' values whether or not they are visible.
        If cCustomer.Version >= 15 Then
            lblTimersNetworkClock.Visible = True
            cboTimersNetworkClock.Visible = True
            grpSunriseSunsetHour.Visible = True
            lblTimersSunriseHour.Visible = True
            cboTimersSunriseHour.Visible = True
            lblTimersSunsetHour.Visible = True
            cboTimersSunsetHour.Visible = True
        Else
            lblTimersNetworkClock.Visible = False
            cboTimersNetworkClock.Visible = False
            grpSunriseSunsetHour.Visible = False
            lblTimersSunriseHour.Visible = False
            cboTimersSunriseHour.Visible = False
            lblTimersSunsetHour.Visible = False
            cboTimersSunsetHour.Visible = False
        End If

        ' Binding has to come before loading, otherwise every SelectedValue assignment in
        ' RefreshFormData would find no matching item.
        FillComboBoxes()
        RefreshFormData()

        ' Runs after the data is loaded, so the red label colouring is applied alongside the
        ' freshly shown values.
        CheckChanges()
    End Sub

    ''' <summary>
    ''' Called from outside the page to persist edits. Nothing is written if no control has been
    ''' validated since the last load or successful save.
    ''' </summary>
    Public Sub SaveFormData()
        ' Validate the active control so that any pending control validation code is executed
        ' before running the SQL update statement.
        Validate()

        ' Update the database if any data changed
        If blnDataChanged Then
            ' The flag is cleared before the update so that UpdateDatabase can set it again on
            ' failure. On success it stays False until another control is validated.
            blnDataChanged = False
            UpdateDatabase()
        End If
    End Sub

    ''' <summary>
    ''' Each list comes from clsMediMinder2.getOptionsList for the customer's product model and
    ''' version, so the choices offered can differ by model and version. The four system call groups
    ''' all take their day, weeks, hour and minute lists from the call 1 options.
    ''' </summary>
    Private Sub FillComboBoxes()
        setComboDataSource(cboTimersSystemCall1Day, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.TimersSystemCall1Day, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersSystemCall2Day, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.TimersSystemCall1Day, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersSystemCall3Day, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.TimersSystemCall1Day, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersSystemCall4Day, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.TimersSystemCall1Day, cCustomer.ProductModel, cCustomer.Version))

        setComboDataSource(cboTimersSystemCall1Weeks, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.TimersSystemCall1Weeks, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersSystemCall2Weeks, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.TimersSystemCall1Weeks, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersSystemCall3Weeks, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.TimersSystemCall1Weeks, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersSystemCall4Weeks, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.TimersSystemCall1Weeks, cCustomer.ProductModel, cCustomer.Version))

        setComboDataSource(cboTimersSystemCall1Hour, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.TimersSystemCall1Hour, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersSystemCall2Hour, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.TimersSystemCall1Hour, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersSystemCall3Hour, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.TimersSystemCall1Hour, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersSystemCall4Hour, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.TimersSystemCall1Hour, cCustomer.ProductModel, cCustomer.Version))

        setComboDataSource(cboTimersSystemCall1Minute, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.TimersSystemCall1Minute, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersSystemCall2Minute, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.TimersSystemCall1Minute, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersSystemCall3Minute, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.TimersSystemCall1Minute, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersSystemCall4Minute, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.TimersSystemCall1Minute, cCustomer.ProductModel, cCustomer.Version))

        ' The test call and overdue groups each use their own option lists rather than the system
        ' call ones.
        setComboDataSource(cboTimersTestCall1Day, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.TimersTestCallDay, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersTestCall1Weeks, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.TimersTestCallWeeks, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersTestCall1Hour, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.TimersTestCallHour, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersTestCall1Minute, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.TimersTestCallMinute, cCustomer.ProductModel, cCustomer.Version))

        setComboDataSource(cboTimersOverdue1Day, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.TimersOverdueDay, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersOverdue1Weeks, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.TimersOverdueWeeks, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersOverdue1Hour, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.TimersOverdueHour, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersOverdue1Minute, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.TimersOverdueMinute, cCustomer.ProductModel, cCustomer.Version))

        ' Away mode, network clock and the sunrise/sunset hours are single combos with no day and
        ' weeks packing.
        setComboDataSource(cboTimersSystemCallAwayMode, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.TimersSystemCallAwayMode, cCustomer.ProductModel, cCustomer.Version))

        setComboDataSource(cboTimersNetworkClock, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.TimersNetworkClock, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersSunriseHour, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.TimersSunriseHour, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersSunsetHour, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.TimersSunsetHour, cCustomer.ProductModel, cCustomer.Version))

    End Sub

    ''' <summary>
    ''' Each list is a KeyValuePair(Of Integer, String). Value is the text shown, and Key is what
    ''' SelectedValue returns and what RefreshFormData and UpdateDatabase read and write. The
    ''' display and value members are set before DataSource, so they are already in place when the
    ''' list is attached.
    ''' </summary>
    Public Sub setComboDataSource(cboComboBox As System.Windows.Forms.ComboBox, oList As List(Of KeyValuePair(Of Integer, String)))
        cboComboBox.DisplayMember = "Value"
        cboComboBox.ValueMember = "Key"
        cboComboBox.DataSource = oList

    End Sub

    ''' <summary>
    ''' Loads the customer's single row and pushes each column into its control. Before Load has set
    ''' blnFormLoaded this method has no effect, so calling it early neither reads the database nor
    ''' clears blnDataChanged.
    ''' </summary>
    Public Sub RefreshFormData()
        Dim strSQL As String
        Dim dt As New DataTable

        ' Get data from database
        If blnFormLoaded Then
            ' The query is keyed on cCustomer.CustomerID. The Day columns hold packed day and
            ' weeks values that are split below by getDay and getWeeks.
            strSQL = "SELECT TimersSystemCallDay, TimersSystemCallDay, TimersSystemCallHour, TimersSystemCallMinute, " &
                                "TimersSystemCall2Day, TimersSystemCall2Day, TimersSystemCall2Hour, TimersSystemCall2Minute, " &
                                "TimersSystemCall3Day, TimersSystemCall3Day, TimersSystemCall3Hour, TimersSystemCall3Minute, " &
                                "TimersSystemCall4Day, TimersSystemCall4Day, TimersSystemCall4Hour, TimersSystemCall4Minute, " &
                                "TimersSystemCallAwayMode, TimersSystemCallInterval, TimersSystemCallRepeat, " &
                                "TimersTestCallDay, TimersTestCallDay, TimersTestCallHour, TimersTestCallMinute, " &
                                "TimersOverdueDay, TimersOverdueDay, TimersOverdueHour, TimersOverdueMinute, " &
                                "TimersNetworkClock, TimersSunriseHour, TimersSunsetHour " &
                      "FROM tblMediMinder2 " &
                      "WHERE CustomerID = " & cCustomer.CustomerID.ToString

            ' When the fill fails, only a message is shown, and the controls keep whatever values
            ' they held before.
            If Not clsDatabase.FillDataTable(dt, strSQL) Then
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                ' Any exception inside is reported in a message box. That includes an empty
                ' result, where Rows(0) does not exist, and a column value CInt cannot convert.
                ' Controls assigned before the failure keep their new values.
                Try
                    With dt.Rows(0)
                        ' The same packed column feeds both the Day and Weeks combos. For example,
                        ' a stored 29 gives day 29 And 7 = 5 and weeks 29 \ 8 = 3.
                        cboTimersSystemCall1Day.SelectedValue = getDay(CInt(.Item("TimersSystemCallDay")))
                        cboTimersSystemCall1Weeks.SelectedValue = getWeeks(CInt(.Item("TimersSystemCallDay")))
                        ' Hour and minute columns are not packed and map straight to combo keys.
                        cboTimersSystemCall1Hour.SelectedValue = CInt(.Item("TimersSystemCallHour"))
                        cboTimersSystemCall1Minute.SelectedValue = CInt(.Item("TimersSystemCallMinute"))

                        cboTimersSystemCall2Day.SelectedValue = getDay(CInt(.Item("TimersSystemCall2Day")))
                        cboTimersSystemCall2Weeks.SelectedValue = getWeeks(CInt(.Item("TimersSystemCall2Day")))
                        cboTimersSystemCall2Hour.SelectedValue = CInt(.Item("TimersSystemCall2Hour"))
                        cboTimersSystemCall2Minute.SelectedValue = CInt(.Item("TimersSystemCall2Minute"))

                        cboTimersSystemCall3Day.SelectedValue = getDay(CInt(.Item("TimersSystemCall3Day")))
                        cboTimersSystemCall3Weeks.SelectedValue = getWeeks(CInt(.Item("TimersSystemCall3Day")))
                        cboTimersSystemCall3Hour.SelectedValue = CInt(.Item("TimersSystemCall3Hour"))
                        cboTimersSystemCall3Minute.SelectedValue = CInt(.Item("TimersSystemCall3Minute"))

                        cboTimersSystemCall4Day.SelectedValue = getDay(CInt(.Item("TimersSystemCall4Day")))
                        cboTimersSystemCall4Weeks.SelectedValue = getWeeks(CInt(.Item("TimersSystemCall4Day")))
                        cboTimersSystemCall4Hour.SelectedValue = CInt(.Item("TimersSystemCall4Hour"))
                        cboTimersSystemCall4Minute.SelectedValue = CInt(.Item("TimersSystemCall4Minute"))

                        cboTimersSystemCallAwayMode.SelectedValue = CInt(.Item("TimersSystemCallAwayMode"))

                        ' Interval and repeat use plain text boxes, so the stored numbers are
                        ' shown as text here and parsed back with Val in UpdateDatabase.
                        txtTimersSystemCallInterval.Text = .Item("TimersSystemCallInterval").ToString
                        txtTimersSystemCallRepeat.Text = .Item("TimersSystemCallRepeat").ToString

                        cboTimersTestCall1Day.SelectedValue = getDay(CInt(.Item("TimersTestCallDay")))
                        cboTimersTestCall1Weeks.SelectedValue = getWeeks(CInt(.Item("TimersTestCallDay")))
                        cboTimersTestCall1Hour.SelectedValue = CInt(.Item("TimersTestCallHour"))
                        cboTimersTestCall1Minute.SelectedValue = CInt(.Item("TimersTestCallMinute"))

                        cboTimersOverdue1Day.SelectedValue = getDay(CInt(.Item("TimersOverdueDay")))
                        cboTimersOverdue1Weeks.SelectedValue = getWeeks(CInt(.Item("TimersOverdueDay")))
                        cboTimersOverdue1Hour.SelectedValue = CInt(.Item("TimersOverdueHour"))
                        cboTimersOverdue1Minute.SelectedValue = CInt(.Item("TimersOverdueMinute"))

                        ' These three are loaded even when hidden for versions below 15, so their
                        ' stored values survive a save unchanged.
                        cboTimersNetworkClock.SelectedValue = CInt(.Item("TimersNetworkClock"))
                        cboTimersSunriseHour.SelectedValue = CInt(.Item("TimersSunriseHour"))
                        cboTimersSunsetHour.SelectedValue = CInt(.Item("TimersSunsetHour"))
                    End With


                Catch Ex As Exception
                    MsgBox(Ex.Message, MsgBoxStyle.Critical, "General Error")
                End Try
            End If

            ' Clear the data changed flag
            blnDataChanged = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps the low three bits of a packed value, so the day part is 0 to 7. For example, 13 And 7
    ''' = 5. The value 255 is passed through unchanged; masking it would give 7 and lose the value.
    ''' </summary>
    Private Function getDay(DayWeekData As Integer) As Integer
        If DayWeekData = 255 Then
            getDay = 255

        Else
            getDay = DayWeekData And 7

        End If

    End Function

    ''' <summary>
    ''' Integer division by 8 drops the three day bits, so 13 \ 8 = 1. The value 255 is returned as
    ''' is; dividing it would give 31.
    ''' </summary>
    Private Function getWeeks(DayWeekData As Integer) As Integer
        If DayWeekData = 255 Then
            getWeeks = 255

        Else
            getWeeks = DayWeekData \ 8
        End If

    End Function

    ''' <summary>
    ''' Writes every field on the page in one UPDATE for the current customer, whichever control
    ''' actually changed. Combo fields are written from their SelectedValue keys, and each day and
    ''' weeks pair is repacked with getDayWeeksData.
    ''' </summary>
    Private Sub UpdateDatabase()
        Dim strSQL As String

        ' The interval and repeat text goes through Val and CInt, so an empty box is written as 0.
        strSQL = "UPDATE tblMediMinder2 " &
                      "SET TimersSystemCallDay = " & getDayWeeksData(CInt(cboTimersSystemCall1Day.SelectedValue), CInt(cboTimersSystemCall1Weeks.SelectedValue)).ToString & ", " &
                          "TimersSystemCallHour = " & cboTimersSystemCall1Hour.SelectedValue.ToString & ", " &
                          "TimersSystemCallMinute = " & cboTimersSystemCall1Minute.SelectedValue.ToString & ", " &
                          "TimersSystemCall2Day = " & getDayWeeksData(CInt(cboTimersSystemCall2Day.SelectedValue), CInt(cboTimersSystemCall2Weeks.SelectedValue)).ToString & ", " &
                          "TimersSystemCall2Hour = " & cboTimersSystemCall2Hour.SelectedValue.ToString & ", " &
                          "TimersSystemCall2Minute = " & cboTimersSystemCall2Minute.SelectedValue.ToString & ", " &
                          "TimersSystemCall3Day = " & getDayWeeksData(CInt(cboTimersSystemCall3Day.SelectedValue), CInt(cboTimersSystemCall3Weeks.SelectedValue)).ToString & ", " &
                          "TimersSystemCall3Hour = " & cboTimersSystemCall3Hour.SelectedValue.ToString & ", " &
                          "TimersSystemCall3Minute = " & cboTimersSystemCall3Minute.SelectedValue.ToString & ", " &
                          "TimersSystemCall4Day = " & getDayWeeksData(CInt(cboTimersSystemCall4Day.SelectedValue), CInt(cboTimersSystemCall4Weeks.SelectedValue)).ToString & ", " &
                          "TimersSystemCall4Hour = " & cboTimersSystemCall4Hour.SelectedValue.ToString & ", " &
                          "TimersSystemCall4Minute = " & cboTimersSystemCall4Minute.SelectedValue.ToString & ", " &
                          "TimersTestCallDay = " & getDayWeeksData(CInt(cboTimersTestCall1Day.SelectedValue), CInt(cboTimersTestCall1Weeks.SelectedValue)).ToString & ", " &
                          "TimersTestCallHour = " & cboTimersTestCall1Hour.SelectedValue.ToString & ", " &
                          "TimersTestCallMinute = " & cboTimersTestCall1Minute.SelectedValue.ToString & ", " &
                          "TimersOverdueDay = " & getDayWeeksData(CInt(cboTimersOverdue1Day.SelectedValue), CInt(cboTimersOverdue1Weeks.SelectedValue)).ToString & ", " &
                          "TimersOverdueHour = " & cboTimersOverdue1Hour.SelectedValue.ToString & ", " &
                          "TimersOverdueMinute = " & cboTimersOverdue1Minute.SelectedValue.ToString & ", " &
                          "TimersSystemCallInterval = " & CInt(Val(txtTimersSystemCallInterval.Text)).ToString & ", " &
                          "TimersSystemCallRepeat = " & CInt(Val(txtTimersSystemCallRepeat.Text)).ToString & ", " &
                          "TimersSystemCallAwayMode = " & cboTimersSystemCallAwayMode.SelectedValue.ToString & ", " &
                          "TimersNetworkClock = " & cboTimersNetworkClock.SelectedValue.ToString & ", " &
                          "TimersSunriseHour = " & cboTimersSunriseHour.SelectedValue.ToString & ", " &
                          "TimersSunsetHour = " & cboTimersSunsetHour.SelectedValue.ToString &
                      " WHERE CustomerID = " & cCustomer.CustomerID.ToString
        ' On failure a message is shown and blnDataChanged is set again, so a later save retries.
        If Not clsDatabase.ExecuteSQLUpdateStatement(strSQL) Then
            blnDataChanged = True
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
        End If
    End Sub

    ''' <summary>
    ''' The inverse of getDay and getWeeks, with weeks in the upper bits and the day in the low
    ''' three. For example, Weeks 3 and Day 5 give 3 * 8 + 5 = 29, which reads back as day 5 and
    ''' weeks 3. The round trip holds only while Day stays within 0 to 7. If either part is 255, the
    ''' whole value is 255, so both halves read back as 255.
    ''' </summary>
    Private Function getDayWeeksData(Day As Integer, Weeks As Integer) As Integer
        If Day = 255 OrElse Weeks = 255 Then
            getDayWeeksData = 255

        Else
            getDayWeeksData = Weeks * 8 + Day
        End If

    End Function

    ''' <summary>
    ''' Reads a Boolean array from CheckData.OptionsChanged, indexed by clsMediMinder2.ProductOption
    ''' values, and turns the matching labels red. Several options share one label, so a time label
    ''' goes red if any of its day, hour or minute options is flagged. This method only ever sets
    ''' labels red and never restores their colour.
    ''' </summary>
    Private Sub CheckChanges()
        Dim OptionsChanged() As Boolean

        ' Evaluated once on load, so flags raised later while the page is open are not reflected
        ' until the page loads again.
        OptionsChanged = CheckData.OptionsChanged

        If OptionsChanged(clsMediMinder2.ProductOption.TimersSystemCall1Day) Then lblTimersSystemCallTime1.ForeColor = Color.Red
        If OptionsChanged(clsMediMinder2.ProductOption.TimersSystemCall1Hour) Then lblTimersSystemCallTime1.ForeColor = Color.Red
        If OptionsChanged(clsMediMinder2.ProductOption.TimersSystemCall1Minute) Then lblTimersSystemCallTime1.ForeColor = Color.Red
        If OptionsChanged(clsMediMinder2.ProductOption.TimersSystemCall2Day) Then lblTimersSystemCallTime2.ForeColor = Color.Red
        If OptionsChanged(clsMediMinder2.ProductOption.TimersSystemCall2Hour) Then lblTimersSystemCallTime2.ForeColor = Color.Red
        If OptionsChanged(clsMediMinder2.ProductOption.TimersSystemCall2Minute) Then lblTimersSystemCallTime2.ForeColor = Color.Red
        If OptionsChanged(clsMediMinder2.ProductOption.TimersSystemCall3Day) Then lblTimersSystemCallTime3.ForeColor = Color.Red
        If OptionsChanged(clsMediMinder2.ProductOption.TimersSystemCall3Hour) Then lblTimersSystemCallTime3.ForeColor = Color.Red
        If OptionsChanged(clsMediMinder2.ProductOption.TimersSystemCall3Minute) Then lblTimersSystemCallTime3.ForeColor = Color.Red
        If OptionsChanged(clsMediMinder2.ProductOption.TimersSystemCall4Day) Then lblTimersSystemCallTime4.ForeColor = Color.Red
        If OptionsChanged(clsMediMinder2.ProductOption.TimersSystemCall4Hour) Then lblTimersSystemCallTime4.ForeColor = Color.Red
        If OptionsChanged(clsMediMinder2.ProductOption.TimersSystemCall4Minute) Then lblTimersSystemCallTime4.ForeColor = Color.Red

        If OptionsChanged(clsMediMinder2.ProductOption.TimersTestCallDay) Then lblTimersTestCallTime1.ForeColor = Color.Red
        If OptionsChanged(clsMediMinder2.ProductOption.TimersTestCallHour) Then lblTimersTestCallTime1.ForeColor = Color.Red
        If OptionsChanged(clsMediMinder2.ProductOption.TimersTestCallMinute) Then lblTimersTestCallTime1.ForeColor = Color.Red

        If OptionsChanged(clsMediMinder2.ProductOption.TimersOverdueDay) Then lblTimersOverdueTime1.ForeColor = Color.Red
        If OptionsChanged(clsMediMinder2.ProductOption.TimersOverdueHour) Then lblTimersOverdueTime1.ForeColor = Color.Red
        If OptionsChanged(clsMediMinder2.ProductOption.TimersOverdueMinute) Then lblTimersOverdueTime1.ForeColor = Color.Red

        If OptionsChanged(clsMediMinder2.ProductOption.TimersSystemCallInterval) Then lblTimersSystemCallInterval.ForeColor = Color.Red
        If OptionsChanged(clsMediMinder2.ProductOption.TimersSystemCallRepeat) Then lblTimersSystemCallRepeat.ForeColor = Color.Red
        If OptionsChanged(clsMediMinder2.ProductOption.TimersSystemCallAwayMode) Then lblTimersSystemCallAwayMode.ForeColor = Color.Red

        If OptionsChanged(clsMediMinder2.ProductOption.TimersNetworkClock) Then lblTimersNetworkClock.ForeColor = Color.Red
        If OptionsChanged(clsMediMinder2.ProductOption.TimersSunriseHour) Then lblTimersSunriseHour.ForeColor = Color.Red
        If OptionsChanged(clsMediMinder2.ProductOption.TimersSunsetHour) Then lblTimersSunsetHour.ForeColor = Color.Red

    End Sub

    ''' <summary>
    ''' strOriginalText is a single field shared by both text boxes. It always holds the text of the
    ''' box entered last, which is the one being validated when focus leaves.
    ''' </summary>
    Private Sub EnterTextBoxToBeValidated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTimersSystemCallInterval.Enter, txtTimersSystemCallRepeat.Enter
        ' When the text box is entered, we make a copy of the original text so that we can put it
        ' back there if the user presses the escape key during the edit.
        strOriginalText = DirectCast(sender, TextBox).Text
    End Sub

    ''' <summary>
    ''' The Enter key (character 13) is consumed and focus moves to the text box's parent, which
    ''' raises the box's Validating and, if accepted, Validated events. Other printable characters
    ''' that are not digits are dropped. Control characters below 32, such as backspace and escape,
    ''' pass through so normal editing still works.
    ''' </summary>
    Private Sub NumericTextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTimersSystemCallInterval.KeyPress, txtTimersSystemCallRepeat.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Tab the focus off of the text field. When the control loses the focus, it will
            ' be validated before the focus is changed.
            DirectCast(sender, TextBox).Parent.Focus()
            e.Handled = True

        ElseIf Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar >= Chr(32) Then
            e.Handled = True

        End If

    End Sub

    ''' <summary>
    ''' Accepts 0 to 23, and passes strOriginalText to ValidateNumber along with the box. Setting
    ''' e.Cancel keeps focus in the text box and prevents Validated from firing, so a rejected value
    ''' never sets blnDataChanged.
    ''' </summary>
    Private Sub txtTimersSystemRepeat_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtTimersSystemCallRepeat.Validating
        ' Validate System Call repeat
        If Not CheckData.ValidateNumber(DirectCast(sender, TextBox), 0, 23, "System Call announcement repeat can be from 0 to 23.", strOriginalText) Then
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Same pattern as the repeat box, but with an accepted range of 0 to 255.
    ''' </summary>
    Private Sub txtTimersSystemInterval_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtTimersSystemCallInterval.Validating
        ' Validate System Call interval
        If Not CheckData.ValidateNumber(DirectCast(sender, TextBox), 0, 255, "System Call interval time cam be from 0 to 255 seconds.", strOriginalText) Then
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Choosing 255 in any of the four call 1 combos sets all four to 255, keeping the hour and
    ''' minute in step with the packed day column. getDayWeeksData would store 255 there if either
    ''' half were 255. Choosing any other value leaves the other combos alone.
    ''' SelectionChangeCommitted fires only for user selections, so the assignments here do not
    ''' re-enter this handler.
    ''' </summary>
    Private Sub cboTimersSystemCall_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboTimersSystemCall1Day.SelectionChangeCommitted, cboTimersSystemCall1Weeks.SelectionChangeCommitted, cboTimersSystemCall1Hour.SelectionChangeCommitted, cboTimersSystemCall1Minute.SelectionChangeCommitted
        If CInt(DirectCast(sender, ComboBox).SelectedValue) = 255 Then
            cboTimersSystemCall1Day.SelectedValue = 255
            cboTimersSystemCall1Weeks.SelectedValue = 255
            cboTimersSystemCall1Hour.SelectedValue = 255
            cboTimersSystemCall1Minute.SelectedValue = 255
        End If
    End Sub

    ''' <summary>
    ''' Same 255 rule as call 1, applied to the call 2 group.
    ''' </summary>
    Private Sub cboTimersSystemCall2_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboTimersSystemCall2Day.SelectionChangeCommitted, cboTimersSystemCall2Weeks.SelectionChangeCommitted, cboTimersSystemCall2Hour.SelectionChangeCommitted, cboTimersSystemCall2Minute.SelectionChangeCommitted
        If CInt(DirectCast(sender, ComboBox).SelectedValue) = 255 Then
            cboTimersSystemCall2Day.SelectedValue = 255
            cboTimersSystemCall2Weeks.SelectedValue = 255
            cboTimersSystemCall2Hour.SelectedValue = 255
            cboTimersSystemCall2Minute.SelectedValue = 255
        End If
    End Sub

    ''' <summary>
    ''' Same 255 rule, applied to the call 3 group.
    ''' </summary>
    Private Sub cboTimersSystemCall3_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboTimersSystemCall3Day.SelectionChangeCommitted, cboTimersSystemCall3Weeks.SelectionChangeCommitted, cboTimersSystemCall3Hour.SelectionChangeCommitted, cboTimersSystemCall3Minute.SelectionChangeCommitted
        If CInt(DirectCast(sender, ComboBox).SelectedValue) = 255 Then
            cboTimersSystemCall3Day.SelectedValue = 255
            cboTimersSystemCall3Weeks.SelectedValue = 255
            cboTimersSystemCall3Hour.SelectedValue = 255
            cboTimersSystemCall3Minute.SelectedValue = 255
        End If
    End Sub

    ''' <summary>
    ''' Same 255 rule, applied to the call 4 group.
    ''' </summary>
    Private Sub cboTimersSystemCall4_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboTimersSystemCall4Day.SelectionChangeCommitted, cboTimersSystemCall4Weeks.SelectionChangeCommitted, cboTimersSystemCall4Hour.SelectionChangeCommitted, cboTimersSystemCall4Minute.SelectionChangeCommitted
        If CInt(DirectCast(sender, ComboBox).SelectedValue) = 255 Then
            cboTimersSystemCall4Day.SelectedValue = 255
            cboTimersSystemCall4Weeks.SelectedValue = 255
            cboTimersSystemCall4Hour.SelectedValue = 255
            cboTimersSystemCall4Minute.SelectedValue = 255
        End If
    End Sub

    ''' <summary>
    ''' Same 255 rule, applied to the test call combos, which are then written as 255 by
    ''' UpdateDatabase.
    ''' </summary>
    Private Sub cboTimersTestCall_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboTimersTestCall1Day.SelectionChangeCommitted, cboTimersTestCall1Weeks.SelectionChangeCommitted, cboTimersTestCall1Hour.SelectionChangeCommitted, cboTimersTestCall1Minute.SelectionChangeCommitted
        If CInt(DirectCast(sender, ComboBox).SelectedValue) = 255 Then
            cboTimersTestCall1Day.SelectedValue = 255
            cboTimersTestCall1Weeks.SelectedValue = 255
            cboTimersTestCall1Hour.SelectedValue = 255
            cboTimersTestCall1Minute.SelectedValue = 255
        End If
    End Sub

    ''' <summary>
    ''' Same 255 rule, applied to the overdue combos.
    ''' </summary>
    Private Sub cboTimersOverdue_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboTimersOverdue1Day.SelectionChangeCommitted, cboTimersOverdue1Weeks.SelectionChangeCommitted, cboTimersOverdue1Hour.SelectionChangeCommitted, cboTimersOverdue1Minute.SelectionChangeCommitted
        If CInt(DirectCast(sender, ComboBox).SelectedValue) = 255 Then
            cboTimersOverdue1Day.SelectedValue = 255
            cboTimersOverdue1Weeks.SelectedValue = 255
            cboTimersOverdue1Hour.SelectedValue = 255
            cboTimersOverdue1Minute.SelectedValue = 255
        End If
    End Sub

    ' Set datachanged flag if control is validated
    Private Sub ControlValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTimersSystemCallAwayMode.Validated, cboTimersNetworkClock.Validated, cboTimersSunriseHour.Validated, cboTimersSunsetHour.Validated,
                                                                                                cboTimersSystemCall1Day.Validated,
                                                                                                cboTimersSystemCall1Weeks.Validated,
                                                                                                cboTimersSystemCall1Hour.Validated,
                                                                                                cboTimersSystemCall1Minute.Validated,
                                                                                                cboTimersSystemCall2Day.Validated,
                                                                                                cboTimersSystemCall2Weeks.Validated,
                                                                                                cboTimersSystemCall2Hour.Validated,
                                                                                                cboTimersSystemCall2Minute.Validated,
                                                                                                cboTimersSystemCall3Day.Validated,
                                                                                                cboTimersSystemCall3Weeks.Validated,
                                                                                                cboTimersSystemCall3Hour.Validated,
                                                                                                cboTimersSystemCall3Minute.Validated,
                                                                                                cboTimersSystemCall4Day.Validated,
                                                                                                cboTimersSystemCall4Weeks.Validated,
                                                                                                cboTimersSystemCall4Hour.Validated,
                                                                                                cboTimersSystemCall4Minute.Validated,
                                                                                                cboTimersOverdue1Day.Validated,
                                                                                                cboTimersOverdue1Weeks.Validated,
                                                                                                cboTimersOverdue1Hour.Validated,
                                                                                                cboTimersOverdue1Minute.Validated,
                                                                                                cboTimersTestCall1Day.Validated,
                                                                                                cboTimersTestCall1Weeks.Validated,
                                                                                                cboTimersTestCall1Hour.Validated,
                                                                                                cboTimersTestCall1Minute.Validated,
                                                                                                txtTimersSystemCallInterval.Validated,
                                                                                                txtTimersSystemCallRepeat.Validated
        ' Validated fires whenever a control passes validation as focus leaves it, so merely
        ' tabbing through a control marks the page as changed, and the next SaveFormData writes
        ' the whole row. Text boxes reach here only after their Validating handler has accepted
        ' the value.
        blnDataChanged = True
    End Sub


End Class
