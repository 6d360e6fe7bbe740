' Loads one customer's row from tblMediMinderTimers into combo boxes and two numeric text boxes,
' and writes the edited values back with a single UPDATE. Loading runs in a fixed order: fit the
' layout to the customer version, fill the combo lists, read the row, then turn red the labels of
' options that CheckData reports as changed. Each timer keeps its day and weeks together in one
' column as weeks * 8 + day, with 255 kept whole in every part. Validated handlers set
' blnDataChanged, and SaveFormData writes only when that flag is set.
Imports System.ComponentModel

Public Class pageMediMinderTimers
    Private Const PageTable As String = "tblMediMinderTimers"
    ''' <summary>
    ''' Dirty flag, set by any Validated handler. It is cleared by a refresh and just before a
    ''' write, and set again if the UPDATE fails so that the next SaveFormData tries again.
    ''' </summary>
    Private blnDataChanged As Boolean
    ''' <summary>
    ''' RefreshFormData does nothing until Load has set this, so an outside call made before the
    ''' page has loaded is ignored.
    ''' </summary>
    Private blnFormLoaded As Boolean
    ''' <summary>
    ''' Text of the numeric box at the moment it got focus; it is passed to CheckData.ValidateNumber
    ''' along with the allowed range.
    ''' </summary>
    Private strOriginalText As String

    Private Sub pageMediMinderTimers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim NewX As Integer

        ' Set before RefreshFormData is called below, otherwise that refresh would skip loading.
        blnFormLoaded = True
        ' The weeks selectors exist only from version 11. Below that they are hidden, and the hour
        ' and minute columns shift left into the freed space.
        If (Globals.cCustomer.Version() >= 11) Then
            lblTimersSystemCallWeeks.Visible = True
            cboTimersSystemCallWeeks.Visible = True
            lblTimersTestCallWeeks.Visible = True
            cboTimersTestCallWeeks.Visible = True
            lblTimersOverdueWeeks.Visible = True
            cboTimersOverdueWeeks.Visible = True
        Else
            lblTimersSystemCallWeeks.Visible = False
            cboTimersSystemCallWeeks.Visible = False
            lblTimersTestCallWeeks.Visible = False
            cboTimersTestCallWeeks.Visible = False
            lblTimersOverdueWeeks.Visible = False
            cboTimersOverdueWeeks.Visible = False

            NewX = lblTimersSystemCallWeeks.Left

            lblTimersSystemCallHour.Left = NewX
            cboTimersSystemCallHour.Left = NewX
            lblTimersTestCallHour.Left = NewX
            cboTimersTestCallHour.Left = NewX
            lblTimersOverdueHour.Left = NewX
            cboTimersOverdueHour.Left = NewX

            ' Minute controls sit 8 pixels right of the hour combo; e.g. an hour combo at Left 100
            ' and 60 wide puts them at 168.
            NewX = cboTimersSystemCallHour.Left + cboTimersSystemCallHour.Width + 8

            lblTimersSystemCallMinute.Left = NewX
            cboTimersSystemCallMinute.Left = NewX
            lblTimersTestCallMinute.Left = NewX
            cboTimersTestCallMinute.Left = NewX
            lblTimersOverdueMinute.Left = NewX
            cboTimersOverdueMinute.Left = NewX

        End If
        ' Lists must be bound before RefreshFormData sets SelectedValue, since a value can only be
        ' selected once it matches a bound key.
        FillComboBoxes()

        RefreshFormData()

        CheckChanges()
    End Sub

    Public Sub SaveFormData()
        ' Validates the focused control so its Validated handler can mark the page dirty before
        ' the flag is tested.
        Me.Validate()

        If blnDataChanged Then
            ' Cleared before writing; UpdateDatabase sets it back if the statement fails.
            blnDataChanged = False
            UpdateDatabase()
        End If
    End Sub

    Private Sub FillComboBoxes()

        'Timers Page
        setComboDataSource(cboTimersSystemCallDay, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersSystemCall1Day, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        ' Each list comes from clsMediMinder for one product option, filtered by the customer's
        ' model and version. Its keys are the stored numbers and its values are the display text.
        setComboDataSource(cboTimersSystemCallWeeks, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersSystemCall1Weeks, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersSystemCallHour, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersSystemCall1Hour, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersSystemCallMinute, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersSystemCall1Minute, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))

        setComboDataSource(cboTimersTestCallDay, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersTestCall1Day, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersTestCallHour, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersTestCall1Hour, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersTestCallWeeks, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersTestCall1Weeks, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersTestCallMinute, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersTestCall1Minute, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))

        setComboDataSource(cboTimersOverdueDay, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersSystemCall1Day, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersOverdueWeeks, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersSystemCall1Weeks, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersOverdueHour, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersSystemCall1Hour, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersOverdueMinute, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersSystemCall1Minute, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))

        setComboDataSource(cboTimersSystemCallAwayMode, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersSystemCallAwayMode, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))

    End Sub

    ''' <summary>
    ''' DisplayMember and ValueMember are set before DataSource so that the binding already shows
    ''' Value and returns the integer Key as SelectedValue.
    ''' </summary>
    Public Sub setComboDataSource(ByVal cboComboBox As ComboBox, ByVal oList As List(Of KeyValuePair(Of Integer, String)))

        cboComboBox.DisplayMember = "Value"
        cboComboBox.ValueMember = "Key"
        cboComboBox.DataSource = oList
    End Sub

    Public Sub RefreshFormData()
        Dim strSQL As String
        Dim oData As New DataTable
        Dim oDR As DataRow

        If blnFormLoaded Then
            ' All columns are read, but only the first returned row is used.
            strSQL = "SELECT * from tblMediMinderTimers WHERE CustomerID = " & cCustomer.CustomerID.ToString

            If FillDataTable(oData, strSQL) Then
                Try
                    ' With no row, Rows(0) throws; the Catch below shows the message and the
                    ' remaining controls keep their previous values.
                    oDR = oData.Rows(0)

                    ' Day and weeks come from the same stored column, split apart by getDay and
                    ' getWeeks.
                    cboTimersSystemCallDay.SelectedValue = getDay(CInt(oDR("TimersSystemCallDay")))
                    cboTimersSystemCallWeeks.SelectedValue = getWeeks(CInt(oDR("TimersSystemCallDay")))
                    cboTimersSystemCallHour.SelectedValue = CInt(oDR("TimersSystemCallHour"))
                    cboTimersSystemCallMinute.SelectedValue = CInt(oDR("TimersSystemCallMinute"))
                    cboTimersSystemCallAwayMode.SelectedValue = CInt(oDR("TimersSystemCallAwayMode"))

                    txtTimersSystemCallInterval.Text = oDR("TimersSystemCallInterval").ToString
                    txtTimersSystemCallRepeat.Text = oDR("TimersSystemCallRepeat").ToString

                    cboTimersTestCallDay.SelectedValue = getDay(CInt(oDR("TimersTestCallDay")))
                    cboTimersTestCallWeeks.SelectedValue = getWeeks(CInt(oDR("TimersTestCallDay")))
                    cboTimersTestCallHour.SelectedValue = CInt(oDR("TimersTestCallHour"))
                    cboTimersTestCallMinute.SelectedValue = CInt(oDR("TimersTestCallMinute"))

                    cboTimersOverdueDay.SelectedValue = getDay(CInt(oDR("TimersOverdueDay")))
                    cboTimersOverdueWeeks.SelectedValue = getWeeks(CInt(oDR("TimersOverdueDay")))
                    cboTimersOverdueHour.SelectedValue = CInt(oDR("TimersOverdueHour"))
                    cboTimersOverdueMinute.SelectedValue = CInt(oDR("TimersOverdueMinute"))

                Catch ex As Exception
                    ' Any failure, such as a missing row or a value that CInt cannot convert,
                    ' stops the rest of the assignments.
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
                End Try
            Else
                ' FillDataTable returned False, so no control is updated from the database.
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            ' For versions below 11 the hidden weeks combos are forced to 0, whatever was stored.
            If cCustomer.Version < 11 Then
                cboTimersSystemCallWeeks.SelectedValue = 0
                cboTimersTestCallWeeks.SelectedValue = 0
                cboTimersOverdueWeeks.SelectedValue = 0
            End If

            ' Values set by loading are not counted as edits.
            blnDataChanged = False
        End If
    End Sub

    ''' <summary>
    ''' Takes the low three bits as the day, 0 to 7; e.g. 19 (2 * 8 + 3) And 7 gives 3. 255 is
    ''' returned unchanged, not split.
    ''' </summary>
    Private Function getDay(ByVal DayWeekData As Integer) As Integer
        If DayWeekData = 255 Then
            Return 255
        Else
            Return DayWeekData And 7
        End If
    End Function

    ''' <summary>
    ''' Integer division by 8 drops the day bits; e.g. 19 \ 8 gives 2. 255 is returned as 255 rather
    ''' than 31.
    ''' </summary>
    Private Function getWeeks(ByVal DayWeekData As Integer) As Integer
        If DayWeekData = 255 Then
            Return 255
        Else
            Return DayWeekData \ 8
        End If
    End Function

    Private Sub UpdateDatabase()
        Dim SQLStatement As String

        ' Combo keys and the text-box contents go straight into the statement. Each SelectedValue
        ' must be non-Nothing here, or its ToString call throws.
        SQLStatement = "UPDATE tblMediMinderTimers SET TimersSystemCallDay = " & _
                        getDayWeeksData(CInt(cboTimersSystemCallDay.SelectedValue), CInt(cboTimersSystemCallWeeks.SelectedValue)).ToString & _
                        ", TimersSystemCallHour = " & cboTimersSystemCallHour.SelectedValue.ToString & _
                        ", TimersSystemCallMinute = " & cboTimersSystemCallMinute.SelectedValue.ToString & _
                        ", TimersTestCallDay = " & getDayWeeksData(CInt(cboTimersTestCallDay.SelectedValue), CInt(cboTimersTestCallWeeks.SelectedValue)).ToString & _
                        ", TimersTestCallHour = " & cboTimersTestCallHour.SelectedValue.ToString & _
                        ", TimersTestCallMinute = " & cboTimersTestCallMinute.SelectedValue.ToString & _
                        ", TimersOverdueDay = " & getDayWeeksData(CInt(cboTimersOverdueDay.SelectedValue), CInt(cboTimersOverdueWeeks.SelectedValue)).ToString & _
                        ", TimersOverdueHour = " & cboTimersOverdueHour.SelectedValue.ToString & _
                        ", TimersOverdueMinute = " & cboTimersOverdueMinute.SelectedValue.ToString & _
                        ", TimersSystemCallInterval = " & txtTimersSystemCallInterval.Text & _
                        ", TimersSystemCallRepeat = " & txtTimersSystemCallRepeat.Text & _
                        ", TimersSystemCallAwayMode = " & cboTimersSystemCallAwayMode.SelectedValue.ToString & _
                        " WHERE CustomerID = " & cCustomer.CustomerID.ToString

        ' ExecuteSQLUpdateStatement returns False on failure. The flag is restored so the edits
        ' stay pending for a later save.
        If Not ExecuteSQLUpdateStatement(SQLStatement) Then
            blnDataChanged = True
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
        End If
    End Sub

    ''' <summary>
    ''' Packs a day and a week count into one number, the inverse of getDay and getWeeks; e.g. day 3
    ''' with weeks 2 gives 19.
    ''' </summary>
    Private Function getDayWeeksData(ByVal Day As Integer, ByVal Weeks As Integer) As Integer
        ' Below version 11, weeks is dropped before the 255 test, so a 255 in the hidden weeks
        ' combo has no effect and day 3 is stored as 3.
        If Globals.cCustomer.Version < 11 Then
            Weeks = 0
        End If
        ' If either part is 255, the whole stored value is 255 rather than a mix.
        If Day = 255 OrElse Weeks = 255 Then
            Return 255
        Else
            Return (Weeks * 8) + Day
        End If
    End Function

    ''' <summary>
    ''' OptionsChanged gives a flag array indexed by product option. Each timer shares one time
    ''' label across its day, hour and minute, so any one changed part turns that label red; nothing
    ''' here sets a label back to another color.
    ''' </summary>
    Private Sub CheckChanges()
        Dim blnAlteredItems() As Boolean = CheckData.OptionsChanged
        'Timers Page
        If blnAlteredItems(clsMediMinder.ProductOption.TimersSystemCall1Day) Then lblTimersSystemCallTime.ForeColor = Color.Red
        If blnAlteredItems(clsMediMinder.ProductOption.TimersSystemCall1Hour) Then lblTimersSystemCallTime.ForeColor = Color.Red
        If blnAlteredItems(clsMediMinder.ProductOption.TimersSystemCall1Minute) Then lblTimersSystemCallTime.ForeColor = Color.Red
        If blnAlteredItems(clsMediMinder.ProductOption.TimersTestCall1Day) Then lblTimersTestCallTime.ForeColor = Color.Red
        If blnAlteredItems(clsMediMinder.ProductOption.TimersTestCall1Hour) Then lblTimersTestCallTime.ForeColor = Color.Red
        If blnAlteredItems(clsMediMinder.ProductOption.TimersTestCall1Minute) Then lblTimersTestCallTime.ForeColor = Color.Red
        If blnAlteredItems(clsMediMinder.ProductOption.TimersOverdue1Day) Then lblTimersOverdueTime.ForeColor = Color.Red
        If blnAlteredItems(clsMediMinder.ProductOption.TimersOverdue1Hour) Then lblTimersOverdueTime.ForeColor = Color.Red
        If blnAlteredItems(clsMediMinder.ProductOption.TimersOverdue1Minute) Then lblTimersOverdueTime.ForeColor = Color.Red

        If blnAlteredItems(clsMediMinder.ProductOption.TimersSystemCallInterval) Then lblTimersSystemCallInterval.ForeColor = Color.Red
        If blnAlteredItems(clsMediMinder.ProductOption.TimersSystemCallRepeat) Then lblTimersSystemCallRepeat.ForeColor = Color.Red
        If blnAlteredItems(clsMediMinder.ProductOption.TimersSystemCallAwayMode) Then lblTimersSystemCallAwayMode.ForeColor = Color.Red
    End Sub

    Private Sub EnterTextBoxToBeValidated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTimersSystemCallInterval.Enter, txtTimersSystemCallRepeat.Enter

        ' Saved on entry so the Validating handlers have the value from before editing.
        strOriginalText = DirectCast(sender, TextBox).Text
    End Sub

    Private Sub NumericTextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTimersSystemCallRepeat.KeyPress, txtTimersSystemCallInterval.KeyPress

        ' Enter moves focus to the parent container, which starts validation of the box, and the
        ' key itself is swallowed.
        If e.KeyChar = Chr(Keys.Enter) Then
            DirectCast(sender, TextBox).Parent.Focus()
            e.Handled = True
        ElseIf Char.IsDigit(e.KeyChar) OrElse Asc(e.KeyChar) < 32 Then
            '   if keychar is a number or a control character, then OK.
        Else
            ' Any other printable key is dropped. Digits and control characters below 32, such as
            ' Backspace, pass through.
            e.Handled = True
        End If
    End Sub

    Private Sub txtTimersSystemRepeat_Validating(ByVal sender As System.Object, ByVal e As CancelEventArgs) Handles txtTimersSystemCallRepeat.Validating
        ' Cancelling keeps focus in the box until its value is within 0 to 10.
        If Not CheckData.ValidateNumber(CType(sender, TextBox), 0, 10, "System Call announcement repeat can be from 0 to 10.", strOriginalText) Then
            e.Cancel = True
        End If

    End Sub

    Private Sub txtTimersSystemInterval_Validating(ByVal sender As System.Object, ByVal e As CancelEventArgs) Handles txtTimersSystemCallInterval.Validating
        ' Same check with a range of 0 to 255.
        If Not CheckData.ValidateNumber(CType(sender, TextBox), 0, 255, "System Call interval time cam be from 0 to 255 seconds.", strOriginalText) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub cboTimersSystemCall_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTimersSystemCallMinute.SelectionChangeCommitted, cboTimersSystemCallHour.SelectionChangeCommitted, cboTimersSystemCallDay.SelectionChangeCommitted, cboTimersSystemCallWeeks.SelectionChangeCommitted
        ' Picking 255 in any part sets all four parts of that timer to 255, so getDayWeeksData
        ' stores 255. Picking another value later does not reset the other parts.
        If CInt(CType(sender, ComboBox).SelectedValue) = 255 Then
            cboTimersSystemCallDay.SelectedValue = 255
            cboTimersSystemCallWeeks.SelectedValue = 255
            cboTimersSystemCallHour.SelectedValue = 255
            cboTimersSystemCallMinute.SelectedValue = 255
        End If
    End Sub

    Private Sub cboTimersTestCall_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTimersTestCallMinute.SelectionChangeCommitted, cboTimersTestCallHour.SelectionChangeCommitted, cboTimersTestCallDay.SelectionChangeCommitted, cboTimersTestCallWeeks.SelectionChangeCommitted
        ' Same rule for the test call group.
        If CInt(CType(sender, ComboBox).SelectedValue) = 255 Then
            cboTimersTestCallDay.SelectedValue = 255
            cboTimersTestCallWeeks.SelectedValue = 255
            cboTimersTestCallHour.SelectedValue = 255
            cboTimersTestCallMinute.SelectedValue = 255
        End If
    End Sub

    Private Sub cboTimersPillReminder_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTimersOverdueMinute.SelectionChangeCommitted, cboTimersOverdueHour.SelectionChangeCommitted, cboTimersOverdueDay.SelectionChangeCommitted, cboTimersOverdueWeeks.SelectionChangeCommitted
        ' Same rule for the overdue group.
        If CInt(CType(sender, ComboBox).SelectedValue) = 255 Then
            cboTimersOverdueDay.SelectedValue = 255
            cboTimersOverdueWeeks.SelectedValue = 255
            cboTimersOverdueHour.SelectedValue = 255
            cboTimersOverdueMinute.SelectedValue = 255
        End If
    End Sub

    Private Sub ControlValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTimersSystemCallInterval.Validated, txtTimersSystemCallRepeat.Validated, cboTimersSystemCallWeeks.Validated, cboTimersTestCallWeeks.Validated, cboTimersOverdueWeeks.Validated, cboTimersOverdueMinute.Validated, cboTimersOverdueHour.Validated, cboTimersOverdueDay.Validated, cboTimersSystemCallAwayMode.Validated, cboTimersSystemCallMinute.Validated, cboTimersSystemCallHour.Validated, cboTimersSystemCallDay.Validated, cboTimersTestCallMinute.Validated, cboTimersTestCallHour.Validated, cboTimersTestCallDay.Validated
        ' Marks the page dirty whenever one of these controls passes validation, even if its value
        ' did not change.
        blnDataChanged = True
    End Sub
End Class
