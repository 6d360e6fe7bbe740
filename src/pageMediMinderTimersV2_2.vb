''' <summary>
''' Edits one customer's timer settings: four system-call times, a test-call time and an overdue
''' time, plus the system-call interval, repeat count and away mode. On load, the combo boxes get
''' their option lists, one row is read from tblMediMinderTimers for the current customer, and
''' labels whose options CheckData reports as changed are coloured red. Each time is split across
''' Day, Weeks, Hour and Minute boxes; Day and Weeks are packed into a single column and unpacked on
''' read. Any control passing validation sets a shared dirty flag, and SaveFormData writes
''' everything back with one UPDATE only while that flag is set. A value of 255 in any box of a
''' group resets the whole group to 255, and it passes through packing unchanged.
''' </summary>
Public Class pageMediMinderTimersV2_2

#Region "Form Global Variables"

    Const PageTable As String = "tblMediMinderTimers"

    ''' <summary>
    ''' Dirty flag: set by ControlValidated and by a failed UpdateDatabase, cleared by SaveFormData
    ''' before writing and at the end of RefreshFormData, so values just loaded never count as
    ''' edits.
    ''' </summary>
    Private blnDataChanged As Boolean
    ''' <summary>
    ''' Stays False until the Load handler runs, so a RefreshFormData call made earlier returns
    ''' without touching the controls.
    ''' </summary>
    Private blnFormLoaded As Boolean
    ''' <summary>
    ''' Holds a text box's content from the moment it gains focus; both numeric boxes share it,
    ''' which works because only one of them can have focus at a time.
    ''' </summary>
    Private strOriginalText As String

#End Region

#Region "Form Control"

    ''' <summary>
    ''' The order matters: the flag must be set before RefreshFormData or it returns at once, and
    ''' the combo boxes need their data sources before their SelectedValue can be set to a matching
    ''' key.
    ''' </summary>
    Private Sub pageMediMinderTimersV2_2_Load(sender As Object, e As EventArgs) Handles Me.Load
        blnFormLoaded = True
        FillComboBoxes()
        RefreshFormData()     ' Get data for this form
        CheckChanges()
    End Sub

    ''' <summary>
    ''' Called from outside the form to save changes; it does nothing unless some control has raised
    ''' Validated since the last load or save.
    ''' </summary>
    Public Sub SaveFormData()
        'Write data on this form to memory and the database
        Me.Validate()

        ' Me.Validate runs validation on the focused control first, so an edit still in progress
        ' fires Validated and sets the flag before it is tested here.
        If blnDataChanged Then
            blnDataChanged = False
            UpdateDatabase()
        End If
        ' The flag is cleared before the update and set again if the update fails.

    End Sub


    ''' <summary>
    ''' Each box is bound to a list of Integer keys and display strings for the current product
    ''' model and version; RefreshFormData and UpdateDatabase then read and write the keys through
    ''' SelectedValue.
    ''' </summary>
    Private Sub FillComboBoxes()
        'Fill in the drop down boxes
        setComboDataSource(cboTimersSystemCall1Day, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersSystemCall1Day, cCustomer.ProductModel, cCustomer.Version))
        ' The Day boxes for system calls 2 to 4 are bound to the same option list as call 1, as
        ' are the Weeks, Hour and Minute boxes below.
        setComboDataSource(cboTimersSystemCall2Day, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersSystemCall1Day, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersSystemCall3Day, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersSystemCall1Day, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersSystemCall4Day, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersSystemCall1Day, cCustomer.ProductModel, cCustomer.Version))

        setComboDataSource(cboTimersSystemCall1Weeks, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersSystemCall1Weeks, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersSystemCall2Weeks, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersSystemCall1Weeks, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersSystemCall3Weeks, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersSystemCall1Weeks, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersSystemCall4Weeks, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersSystemCall1Weeks, cCustomer.ProductModel, cCustomer.Version))

        setComboDataSource(cboTimersSystemCall1Hour, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersSystemCall1Hour, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersSystemCall2Hour, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersSystemCall1Hour, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersSystemCall3Hour, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersSystemCall1Hour, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersSystemCall4Hour, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersSystemCall1Hour, cCustomer.ProductModel, cCustomer.Version))


        setComboDataSource(cboTimersSystemCall1Minute, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersSystemCall1Minute, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersSystemCall2Minute, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersSystemCall1Minute, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersSystemCall3Minute, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersSystemCall1Minute, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersSystemCall4Minute, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersSystemCall1Minute, cCustomer.ProductModel, cCustomer.Version))


        ' The test-call and overdue groups each have one set of boxes, with option lists of their
        ' own.
        setComboDataSource(cboTimersTestCall1Day, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersTestCall1Day, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersTestCall1Weeks, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersTestCall1Weeks, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersTestCall1Hour, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersTestCall1Hour, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersTestCall1Minute, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersTestCall1Minute, cCustomer.ProductModel, cCustomer.Version))

        setComboDataSource(cboTimersOverdue1Day, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersOverdue1Day, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersOverdue1Weeks, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersOverdue1Weeks, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersOverdue1Hour, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersOverdue1Hour, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboTimersOverdue1Minute, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersOverdue1Minute, cCustomer.ProductModel, cCustomer.Version))


        ' System Away Mode
        setComboDataSource(cboTimersSystemCallAwayMode, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersSystemCallAwayMode, cCustomer.ProductModel, cCustomer.Version))

    End Sub

    ''' <summary>
    ''' Binds a key/value list to a combo box: the Value strings are shown and the Integer Key is
    ''' what SelectedValue returns and accepts.
    ''' </summary>
    Public Sub setComboDataSource(cboComboBox As System.Windows.Forms.ComboBox, oList As System.Collections.Generic.List(Of System.Collections.Generic.KeyValuePair(Of Integer, String)))
        cboComboBox.DisplayMember = "Value"
        cboComboBox.ValueMember = "Key"
        ' DisplayMember and ValueMember are set before DataSource, so the binding applies them
        ' when the list is attached.
        cboComboBox.DataSource = oList
    End Sub

    ''' <summary>
    ''' Loads the customer's timer row into the controls; it does nothing until the form has loaded.
    ''' </summary>
    Public Sub RefreshFormData()

        If Not blnFormLoaded Then Exit Sub

        Dim strSQL As String
        Dim TimersData As New DataTable

        ' CustomerID is appended as a number, and every column of the row is read below.
        strSQL = "SELECT * from tblMediMinderTimers WHERE CustomerID = " & cCustomer.CustomerID.ToString
        ' FillDataTable returns False on a database failure, which leads to the error box in the
        ' Else branch.
        If clsDatabase.FillDataTable(TimersData, strSQL) Then
            Try

                ' Only the first row is used; if the customer has no row, Rows(0) throws and the
                ' Catch shows the exception message.
                With TimersData.Rows(0)


                    ' Day and Weeks come from the same packed column: for 19, getDay gives 19 And
                    ' 7 = 3 and getWeeks gives 19 \ 8 = 2.
                    cboTimersSystemCall1Day.SelectedValue = getDay(CInt(.Item("TimersSystemCallDay")))
                    cboTimersSystemCall1Weeks.SelectedValue = getWeeks(CInt(.Item("TimersSystemCallDay")))
                    ' Hour and Minute columns are stored as-is and used directly as combo keys.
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
                    ' Interval and repeat are plain numbers shown as text, and they are
                    ' range-checked again when the user leaves either box.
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


                End With


            Catch ex As Exception
                ' A missing column, a DBNull that CInt cannot convert, or an empty table all end
                ' up here; controls set before the failure keep their new values.
                MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
            End Try
        Else
            MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' Cleared on every path, including after an error, so loading data never marks the form as
        ' edited.
        blnDataChanged = False

    End Sub

    ''' <summary>
    ''' Takes the low three bits of a packed Day/Weeks value (0 to 7), except that 255 is returned
    ''' unchanged so the unused selection survives the round trip.
    ''' </summary>
    Private Function getDay(DayWeekData As Integer) As Integer

        If DayWeekData = 255 Then Return 255
        getDay = DayWeekData And 7
    End Function

    ''' <summary>
    ''' Integer-divides by 8 to recover the Weeks part, e.g. 19 \ 8 = 2; 255 again passes through
    ''' untouched.
    ''' </summary>
    Private Function getWeeks(DayWeekData As Integer) As Integer

        If DayWeekData = 255 Then Return 255
        getWeeks = DayWeekData \ 8

    End Function


    ''' <summary>
    ''' Builds a single UPDATE for the current customer's row: Day and Weeks pairs are packed by
    ''' getDayWeeksData, and Hour, Minute, away mode and the two text boxes are written as the
    ''' values they hold.
    ''' </summary>
    Private Sub UpdateDatabase()

        If Not clsDatabase.ExecuteSQLUpdateStatement("UPDATE tblMediMinderTimers" & _
                                                     " SET TimersSystemCallDay = " & getDayWeeksData(CInt(cboTimersSystemCall1Day.SelectedValue), CInt(cboTimersSystemCall1Weeks.SelectedValue)).ToString & _
                                                     ", TimersSystemCallHour = " & cboTimersSystemCall1Hour.SelectedValue.ToString & _
                                                     ", TimersSystemCallMinute = " & cboTimersSystemCall1Minute.SelectedValue.ToString & _
                                                     ", TimersSystemCall2Day = " & getDayWeeksData(CInt(cboTimersSystemCall2Day.SelectedValue), CInt(cboTimersSystemCall2Weeks.SelectedValue)).ToString & _
                                                     ", TimersSystemCall2Hour = " & cboTimersSystemCall2Hour.SelectedValue.ToString & _
                                                     ", TimersSystemCall2Minute = " & cboTimersSystemCall2Minute.SelectedValue.ToString & _
                                                     ", TimersSystemCall3Day = " & getDayWeeksData(CInt(cboTimersSystemCall3Day.SelectedValue), CInt(cboTimersSystemCall3Weeks.SelectedValue)).ToString & _
                                                     ", TimersSystemCall3Hour = " & cboTimersSystemCall3Hour.SelectedValue.ToString & _
                                                     ", TimersSystemCall3Minute = " & cboTimersSystemCall3Minute.SelectedValue.ToString & _
                                                     ", TimersSystemCall4Day = " & getDayWeeksData(CInt(cboTimersSystemCall4Day.SelectedValue), CInt(cboTimersSystemCall4Weeks.SelectedValue)).ToString & _
                                                     ", TimersSystemCall4Hour = " & cboTimersSystemCall4Hour.SelectedValue.ToString & _
                                                     ", TimersSystemCall4Minute = " & cboTimersSystemCall4Minute.SelectedValue.ToString & _
                                                     ", TimersTestCallDay = " & getDayWeeksData(CInt(cboTimersTestCall1Day.SelectedValue), CInt(cboTimersTestCall1Weeks.SelectedValue)).ToString & _
                                                     ", TimersTestCallHour = " & cboTimersTestCall1Hour.SelectedValue.ToString & _
                                                     ", TimersTestCallMinute = " & cboTimersTestCall1Minute.SelectedValue.ToString & _
                                                     ", TimersOverdueDay = " & getDayWeeksData(CInt(cboTimersOverdue1Day.SelectedValue), CInt(cboTimersOverdue1Weeks.SelectedValue)).ToString & _
                                                     ", TimersOverdueHour = " & cboTimersOverdue1Hour.SelectedValue.ToString & _
                                                     ", TimersOverdueMinute = " & cboTimersOverdue1Minute.SelectedValue.ToString & _
                                                     ", TimersSystemCallInterval = " & txtTimersSystemCallInterval.Text & _
                                                     ", TimersSystemCallRepeat = " & txtTimersSystemCallRepeat.Text & _
                                                     ", TimersSystemCallAwayMode = " & cboTimersSystemCallAwayMode.SelectedValue.ToString & _
                                                     " WHERE CustomerID = " & cCustomer.CustomerID.ToString) Then
            ' Setting the flag again means the next SaveFormData retries the whole update instead
            ' of treating the edits as saved.
            blnDataChanged = True
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
        End If

    End Sub

    ''' <summary>
    ''' Inverse of getDay/getWeeks: Weeks * 8 + Day, so Day 3 and Weeks 2 give 19. This round-trips
    ''' only while Day stays within 0 to 7.
    ''' </summary>
    Private Function getDayWeeksData(Day As Integer, Weeks As Integer) As Integer

        ' If either part is 255, the whole packed value is 255, matching the handlers that force
        ' the whole group to 255.
        If (Day = 255) OrElse (Weeks = 255) Then
            Return 255
        Else
            Return (Weeks * 8 + Day)
        End If

    End Function

    ''' <summary>
    ''' Turns a label red when any option behind it is flagged in CheckData.OptionsChanged; several
    ''' flags share one label, and nothing here sets a label back to its normal colour.
    ''' </summary>
    Private Sub CheckChanges()
        'Highlight any changed data
        Dim changed As Boolean() = CheckData.OptionsChanged

        ' The indexes are positions in the OptionsChanged array; the trailing comments name the
        ' column each one is checked for.
        If changed(155) = True Then lblTimersSystemCallTime1.ForeColor = Drawing.Color.Red     ' TimersSystemCallDay
        If changed(156) = True Then lblTimersSystemCallTime1.ForeColor = Drawing.Color.Red     ' TimersSystemCallHour
        If changed(157) = True Then lblTimersSystemCallTime1.ForeColor = Drawing.Color.Red     ' TimersSystemCallMinute

        If changed(158) = True Then lblTimersSystemCallTime2.ForeColor = Drawing.Color.Red     ' TimersSystemCall2Day
        If changed(160) = True Then lblTimersSystemCallTime2.ForeColor = Drawing.Color.Red     ' TimersSystemCall2Hour
        If changed(161) = True Then lblTimersSystemCallTime2.ForeColor = Drawing.Color.Red     ' TimersSystemCall2Minute

        If changed(163) = True Then lblTimersSystemCallTime3.ForeColor = Drawing.Color.Red     ' TimersSystemCall3Day
        If changed(164) = True Then lblTimersSystemCallTime3.ForeColor = Drawing.Color.Red     ' TimersSystemCall3Hour
        If changed(165) = True Then lblTimersSystemCallTime3.ForeColor = Drawing.Color.Red     ' TimersSystemCall3Minute

        If changed(167) = True Then lblTimersSystemCallTime4.ForeColor = Drawing.Color.Red     ' TimersSystemCall4Day
        If changed(168) = True Then lblTimersSystemCallTime4.ForeColor = Drawing.Color.Red     ' TimersSystemCall4Hour
        If changed(169) = True Then lblTimersSystemCallTime4.ForeColor = Drawing.Color.Red     ' TimersSystemCall4Minute

        If changed(173) = True Then lblTimersTestCallTime1.ForeColor = Drawing.Color.Red      ' TimersTestCallDay
        If changed(175) = True Then lblTimersTestCallTime1.ForeColor = Drawing.Color.Red      ' TimersTestCallHour
        If changed(176) = True Then lblTimersTestCallTime1.ForeColor = Drawing.Color.Red      ' TimersTestCallMinute

        If changed(177) = True Then lblTimersOverdueTime1.ForeColor = Drawing.Color.Red       ' TimersOverdueDay
        If changed(179) = True Then lblTimersOverdueTime1.ForeColor = Drawing.Color.Red       ' TimersOverdueHour
        If changed(180) = True Then lblTimersOverdueTime1.ForeColor = Drawing.Color.Red       ' TimersOverdueMinute

        If changed(171) = True Then lblTimersSystemCallInterval.ForeColor = Drawing.Color.Red ' TimersSystemCallInterval
        If changed(170) = True Then lblTimersSystemCallRepeat.ForeColor = Drawing.Color.Red   ' TimersSystemCallRepeat

        If changed(172) = True Then lblTimersSystemCallAwayMode.ForeColor = Drawing.Color.Red   ' TimersSystemCallAwayMode

    End Sub


#End Region

#Region "Form Validation"

    ''' <summary>
    ''' Stores the text on entry so it can be handed to CheckData.ValidateNumber when the box is
    ''' validated.
    ''' </summary>
    Private Sub EnterTextBoxToBeValidated(sender As Object, e As EventArgs) Handles txtTimersSystemCallInterval.Enter, txtTimersSystemCallRepeat.Enter
        strOriginalText = CType(sender, TextBox).Text
    End Sub

    ''' <summary>
    ''' Filters typing in the two numeric boxes: digits and control characters below a space, such
    ''' as Backspace, pass through, and all other printable characters are dropped.
    ''' </summary>
    Private Sub NumericTextBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtTimersSystemCallInterval.KeyPress, txtTimersSystemCallRepeat.KeyPress
        ' Return moves focus to the parent container, which makes the box run its Validating and
        ' Validated events; marking it Handled stops the key from being processed further.
        If e.KeyChar = ChrW(Keys.Return) Then
            CType(sender, TextBox).Parent.Focus()
            e.Handled = True
        ElseIf Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar >= " "c Then
            ' Dropping non-digits here means the range checks only ever see digit strings typed by
            ' hand, though pasted text is not filtered by this handler.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Checks the repeat box against 0 to 23; cancelling keeps focus in the box and stops Validated
    ''' from firing, so a rejected value never sets the dirty flag.
    ''' </summary>
    Private Sub txtTimersSystemRepeat_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtTimersSystemCallRepeat.Validating
        If Not CheckData.ValidateNumber(CType(sender, TextBox), 0, 23, "System Call announcement repeat can be from 0 to 23.", strOriginalText) Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the interval box, with a range of 0 to 255.
    ''' </summary>
    Private Sub txtTimersSystemInterval_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtTimersSystemCallInterval.Validating
        If Not CheckData.ValidateNumber(CType(sender, TextBox), 0, 255, "System Call interval time cam be from 0 to 255 seconds.", strOriginalText) Then
            e.Cancel = True
        End If
    End Sub

#End Region

#Region "Validation of linked date and time items"

    ''' <summary>
    ''' SelectionChangeCommitted fires only for a selection the user makes, so the SelectedValue
    ''' assignments inside do not raise it again.
    ''' </summary>
    Private Sub cboTimersSystemCall_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboTimersSystemCall1Minute.SelectionChangeCommitted, cboTimersSystemCall1Hour.SelectionChangeCommitted, cboTimersSystemCall1Day.SelectionChangeCommitted, cboTimersSystemCall1Weeks.SelectionChangeCommitted

        'Turn both Day and time items to not used

        If CInt(CType(sender, ComboBox).SelectedValue) = 255 Then
            ' Picking 255 in any one of the four boxes sets all four to 255, keeping the group
            ' consistent with getDayWeeksData, which stores 255 if either Day or Weeks is 255.
            cboTimersSystemCall1Day.SelectedValue = 255
            cboTimersSystemCall1Weeks.SelectedValue = 255
            cboTimersSystemCall1Hour.SelectedValue = 255
            cboTimersSystemCall1Minute.SelectedValue = 255
        End If
    End Sub

    ''' <summary>
    ''' Same all-or-nothing 255 rule for the second system-call group.
    ''' </summary>
    Private Sub cboTimersSystemCall2_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboTimersSystemCall2Minute.SelectionChangeCommitted, cboTimersSystemCall2Hour.SelectionChangeCommitted, cboTimersSystemCall2Day.SelectionChangeCommitted, cboTimersSystemCall2Weeks.SelectionChangeCommitted

        'Turn both Day and time items to not used

        If CInt(CType(sender, ComboBox).SelectedValue) = 255 Then
            cboTimersSystemCall2Day.SelectedValue = 255
            cboTimersSystemCall2Weeks.SelectedValue = 255
            cboTimersSystemCall2Hour.SelectedValue = 255
            cboTimersSystemCall2Minute.SelectedValue = 255
        End If
    End Sub

    ''' <summary>
    ''' Same rule for the third system-call group.
    ''' </summary>
    Private Sub cboTimersSystemCall3_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboTimersSystemCall3Minute.SelectionChangeCommitted, cboTimersSystemCall3Hour.SelectionChangeCommitted, cboTimersSystemCall3Day.SelectionChangeCommitted, cboTimersSystemCall3Weeks.SelectionChangeCommitted

        'Turn both Day and time items to not used

        If CInt(CType(sender, ComboBox).SelectedValue) = 255 Then
            cboTimersSystemCall3Day.SelectedValue = 255
            cboTimersSystemCall3Weeks.SelectedValue = 255
            cboTimersSystemCall3Hour.SelectedValue = 255
            cboTimersSystemCall3Minute.SelectedValue = 255
        End If
    End Sub

    ''' <summary>
    ''' Same rule for the fourth system-call group.
    ''' </summary>
    Private Sub cboTimersSystemCall4_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboTimersSystemCall4Minute.SelectionChangeCommitted, cboTimersSystemCall4Hour.SelectionChangeCommitted, cboTimersSystemCall4Day.SelectionChangeCommitted, cboTimersSystemCall4Weeks.SelectionChangeCommitted

        'Turn both Day and time items to not used

        If CInt(CType(sender, ComboBox).SelectedValue) = 255 Then
            cboTimersSystemCall4Day.SelectedValue = 255
            cboTimersSystemCall4Weeks.SelectedValue = 255
            cboTimersSystemCall4Hour.SelectedValue = 255
            cboTimersSystemCall4Minute.SelectedValue = 255
        End If
    End Sub


    ''' <summary>
    ''' Same rule for the test-call group.
    ''' </summary>
    Private Sub cboTimersTestCall_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboTimersTestCall1Minute.SelectionChangeCommitted, cboTimersTestCall1Hour.SelectionChangeCommitted, cboTimersTestCall1Day.SelectionChangeCommitted, cboTimersTestCall1Weeks.SelectionChangeCommitted

        'Turn both Day and time items to not used

        If CInt(CType(sender, ComboBox).SelectedValue) = 255 Then
            cboTimersTestCall1Day.SelectedValue = 255
            cboTimersTestCall1Weeks.SelectedValue = 255
            cboTimersTestCall1Hour.SelectedValue = 255
            cboTimersTestCall1Minute.SelectedValue = 255
        End If
    End Sub

    ''' <summary>
    ''' Same rule for the overdue group.
    ''' </summary>
    Private Sub cboTimersOverdue_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboTimersOverdue1Minute.SelectionChangeCommitted, cboTimersOverdue1Hour.SelectionChangeCommitted, cboTimersOverdue1Day.SelectionChangeCommitted, cboTimersOverdue1Weeks.SelectionChangeCommitted

        'Turn both Day and time items to not used

        If CInt(CType(sender, ComboBox).SelectedValue) = 255 Then
            cboTimersOverdue1Day.SelectedValue = 255
            cboTimersOverdue1Weeks.SelectedValue = 255
            cboTimersOverdue1Hour.SelectedValue = 255
            cboTimersOverdue1Minute.SelectedValue = 255
        End If
    End Sub

#End Region

#Region "Data updating"


    'Control value has changed.
    Private Sub ControlValidated(sender As Object, e As EventArgs) Handles cboTimersSystemCall1Minute.Validated, cboTimersSystemCall1Hour.Validated, cboTimersSystemCall1Day.Validated, cboTimersSystemCall4Minute.Validated, cboTimersSystemCall4Hour.Validated, cboTimersSystemCall4Day.Validated, cboTimersSystemCall3Minute.Validated, cboTimersSystemCall3Hour.Validated, cboTimersSystemCall3Day.Validated, cboTimersSystemCall2Minute.Validated, cboTimersSystemCall2Hour.Validated, cboTimersSystemCall2Day.Validated, cboTimersSystemCall1Weeks.Validated, cboTimersSystemCall2Weeks.Validated, cboTimersSystemCall3Weeks.Validated, cboTimersSystemCall4Weeks.Validated, cboTimersOverdue1Minute.Validated, cboTimersOverdue1Hour.Validated, cboTimersOverdue1Day.Validated, cboTimersTestCall1Minute.Validated, cboTimersTestCall1Hour.Validated, cboTimersTestCall1Day.Validated, txtTimersSystemCallInterval.Validated, txtTimersSystemCallRepeat.Validated, cboTimersOverdue1Weeks.Validated, cboTimersTestCall1Weeks.Validated, cboTimersSystemCallAwayMode.Validated
        ' Validated fires when focus leaves a control that passed validation, even if its value
        ' did not change, so just moving through the controls is enough to mark the form for
        ' saving.
        blnDataChanged = True
    End Sub


#End Region
End Class
