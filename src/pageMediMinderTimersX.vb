' A settings page for one customer's timer options: it loads a row from tblMediMinderTimers into
' ten combo boxes and two numeric text boxes, tracks edits with a shared dirty flag, and writes
' every field back with a single UPDATE. On Load, the combo lists are filled for the customer's
' product model and version before the row is read, so each stored key can be matched to a list
' item. Each control's Validated event sets the dirty flag. The public SaveFormData validates the
' focused control and runs the update only when the flag is set. Picking 255 in any day, hour or
' minute box copies 255 to the other two boxes of that group.
Option Explicit On
Option Strict On

Imports System.Windows.Forms

Public Class pageMediMinderTimersX

    Const PageTable As String = "tblMediMinderTimers"

    ''' <summary>
    ''' Set by every Validated handler below and by a failed update; cleared by RefreshFormData and
    ''' just before each save attempt.
    ''' </summary>
    Dim blnDataChanged As Boolean
    ''' <summary>
    ''' RefreshFormData does nothing until Load sets this, so a call made before the page loads
    ''' cannot assign values to combo boxes that have no items yet.
    ''' </summary>
    Dim blnFormLoaded As Boolean
    ''' <summary>
    ''' Shared by both numeric text boxes. Each Enter overwrites it, so it only holds the starting
    ''' text of the box being edited now.
    ''' </summary>
    Dim strOriginalText As String

    ''' <summary>
    ''' The order matters: the flag goes first so RefreshFormData runs, the lists are filled before
    ''' values are selected from them, and labels are coloured last.
    ''' </summary>
    Private Sub pageMediMinderTimers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        blnFormLoaded = True
        FillComboBoxes()
        RefreshFormData()
        CheckChanges()

    End Sub

    ''' <summary>
    ''' Me.Validate raises Validating and Validated for the focused control, so an edit still in
    ''' progress sets blnDataChanged before the flag is tested.
    ''' </summary>
    Public Sub SaveFormData()
        Me.Validate()
        If blnDataChanged Then
            blnDataChanged = False
            UpdateDatabase()
        End If
        ' The flag is cleared before the update and set again if it fails, so a failed save is
        ' retried by a later call.
    End Sub

    ''' <summary>
    ''' Each list depends on Globals.cCustomer's ProductModel and Version, so the current customer
    ''' must be set before the page loads.
    ''' </summary>
    Private Sub FillComboBoxes()
        setComboDataSource(cboTimersSystemCallDay, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersSystemCall1Day, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersSystemCallHour, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersSystemCall1Hour, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersSystemCallMinute, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersSystemCall1Minute, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersTestCallDay, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersTestCall1Day, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersTestCallHour, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersTestCall1Hour, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersTestCallMinute, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersTestCall1Minute, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersOverdueDay, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersOverdue1Day, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersOverdueHour, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersOverdue1Hour, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersOverdueMinute, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersOverdue1Minute, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboTimersSystemCallAwayMode, clsMediMinder.getOptionsList(clsMediMinder.ProductOption.TimersSystemCallAwayMode, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
    End Sub

    ''' <summary>
    ''' Key is the integer read through SelectedValue and Value is the text shown; both members are
    ''' set before DataSource so the binding uses them from the start.
    ''' </summary>
    Sub setComboDataSource(cboComboBox As ComboBox, oList As Generic.List(Of Generic.KeyValuePair(Of Integer, String)))
        cboComboBox.DisplayMember = "Value"
        cboComboBox.ValueMember = "Key"
        cboComboBox.DataSource = oList
    End Sub

    ''' <summary>
    ''' Only the first row for the customer is used; if no row exists, Rows(0) throws and the catch
    ''' below shows the message. For CustomerID 42 the query ends "WHERE CustomerID = 42".
    ''' </summary>
    Public Sub RefreshFormData()

        If blnFormLoaded Then
            Dim strSQL As String
            Dim tblData As New DataTable

            strSQL = "SELECT * from tblMediMinderTimers WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString
            If MideRex.clsDatabase.FillDataTable(tblData, strSQL) Then
                Try
                    With tblData.Rows(0)

                        ' CInt throws on a DBNull column, and the jump to the catch leaves this
                        ' and every later control unchanged.
                        cboTimersSystemCallDay.SelectedValue = CInt(.Item("TimersSystemCallDay"))
                        cboTimersSystemCallHour.SelectedValue = CInt(.Item("TimersSystemCallHour"))
                        cboTimersSystemCallMinute.SelectedValue = CInt(.Item("TimersSystemCallMinute"))
                        cboTimersSystemCallAwayMode.SelectedValue = CInt(.Item("TimersSystemCallAwayMode"))
                        txtTimersSystemCallInterval.Text = .Item("TimersSystemCallInterval").ToString
                        txtTimersSystemCallRepeat.Text = .Item("TimersSystemCallRepeat").ToString
                        cboTimersTestCallDay.SelectedValue = CInt(.Item("TimersTestCallDay"))
                        cboTimersTestCallHour.SelectedValue = CInt(.Item("TimersTestCallHour"))
                        cboTimersTestCallMinute.SelectedValue = CInt(.Item("TimersTestCallMinute"))
                        cboTimersOverdueDay.SelectedValue = CInt(.Item("TimersOverdueDay"))
                        cboTimersOverdueHour.SelectedValue = CInt(.Item("TimersOverdueHour"))
                        cboTimersOverdueMinute.SelectedValue = CInt(.Item("TimersOverdueMinute"))

                    End With
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
                End Try
            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            ' Runs whether or not the load worked, so pending edits are dropped and a later
            ' SaveFormData writes nothing until a control is validated again.
            blnDataChanged = False
        End If

    End Sub

    ''' <summary>
    ''' Builds one UPDATE from the current control values, with the combo keys and text box text
    ''' written as unquoted numbers. For example, day 1, hour 8 and minute 30 give
    ''' "TimersSystemCallDay = 1, TimersSystemCallHour = 8, TimersSystemCallMinute = 30".
    ''' </summary>
    Private Sub UpdateDatabase()

        If Not MideRex.clsDatabase.ExecuteSQLUpdateStatement("UPDATE tblMediMinderTimers SET " &
                "TimersSystemCallDay = " & cboTimersSystemCallDay.SelectedValue.ToString & ", " &
                "TimersSystemCallHour = " & cboTimersSystemCallHour.SelectedValue.ToString & ", " &
                "TimersSystemCallMinute = " & cboTimersSystemCallMinute.SelectedValue.ToString & ", " &
                "TimersTestCallDay = " & cboTimersTestCallDay.SelectedValue.ToString & ", " &
                "TimersTestCallHour = " & cboTimersTestCallHour.SelectedValue.ToString & ", " &
                "TimersTestCallMinute = " & cboTimersTestCallMinute.SelectedValue.ToString & ", " &
                "TimersOverdueDay = " & cboTimersOverdueDay.SelectedValue.ToString & ", " &
                "TimersOverdueHour = " & cboTimersOverdueHour.SelectedValue.ToString & ", " &
                "TimersOverdueMinute = " & cboTimersOverdueMinute.SelectedValue.ToString & ", " &
                "TimersSystemCallInterval = " & txtTimersSystemCallInterval.Text & ", " &
                "TimersSystemCallRepeat = " & txtTimersSystemCallRepeat.Text & ", " &
                "TimersSystemCallAwayMode = " & cboTimersSystemCallAwayMode.SelectedValue.ToString &
                " WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString) Then

            blnDataChanged = True
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
        End If

    End Sub

    ''' <summary>
    ''' OptionsChanged is indexed by ProductOption values. The day, hour and minute options of a
    ''' group share one label, so a change in any of the three turns it red. Nothing here sets a
    ''' label back to another colour.
    ''' </summary>
    Private Sub CheckChanges()
        Dim changes As Boolean() = MideRex.CheckData.OptionsChanged
        If changes(MideRex.clsMediMinder.ProductOption.TimersSystemCall1Day) Then lblTimersSystemCallTime.ForeColor = Drawing.Color.Red
        If changes(MideRex.clsMediMinder.ProductOption.TimersSystemCall1Hour) Then lblTimersSystemCallTime.ForeColor = Drawing.Color.Red
        If changes(MideRex.clsMediMinder.ProductOption.TimersSystemCall1Minute) Then lblTimersSystemCallTime.ForeColor = Drawing.Color.Red

        If changes(MideRex.clsMediMinder.ProductOption.TimersTestCall1Day) Then lblTimersTestCallTime.ForeColor = Drawing.Color.Red
        If changes(MideRex.clsMediMinder.ProductOption.TimersTestCall1Hour) Then lblTimersTestCallTime.ForeColor = Drawing.Color.Red
        If changes(MideRex.clsMediMinder.ProductOption.TimersTestCall1Minute) Then lblTimersTestCallTime.ForeColor = Drawing.Color.Red


        If changes(MideRex.clsMediMinder.ProductOption.TimersOverdue1Day) Then lblTimersOverdueTime.ForeColor = Drawing.Color.Red
        If changes(MideRex.clsMediMinder.ProductOption.TimersOverdue1Hour) Then lblTimersOverdueTime.ForeColor = Drawing.Color.Red
        If changes(MideRex.clsMediMinder.ProductOption.TimersOverdue1Minute) Then lblTimersOverdueTime.ForeColor = Drawing.Color.Red

        If changes(MideRex.clsMediMinder.ProductOption.TimersSystemCallInterval) Then lblTimersSystemCallInterval.ForeColor = Drawing.Color.Red
        If changes(MideRex.clsMediMinder.ProductOption.TimersSystemCallRepeat) Then lblTimersSystemCallRepeat.ForeColor = Drawing.Color.Red
        If changes(MideRex.clsMediMinder.ProductOption.TimersSystemCallAwayMode) Then lblTimersSystemCallAwayMode.ForeColor = Drawing.Color.Red

    End Sub

    ''' <summary>
    ''' Records the text when either numeric box gains focus; the validators below pass it to
    ''' ValidateNumber along with their range.
    ''' </summary>
    Private Sub EnterTextBoxToBeValidated(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles txtTimersSystemCallRepeat.Enter, txtTimersSystemCallInterval.Enter

        strOriginalText = CType(sender, System.Windows.Forms.TextBox).Text

    End Sub

    ''' <summary>
    ''' Return takes focus away to the parent container so the box's Validating handler runs.
    ''' Printable non-digits are dropped, while control characters below a space, such as Backspace
    ''' (code 8), pass through. For example, "5" is kept and "a" is discarded.
    ''' </summary>
    Private Sub NumericTextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles txtTimersSystemCallRepeat.KeyPress, txtTimersSystemCallInterval.KeyPress

        ' Only allow Numeric values to be entered
        If e.KeyChar = ChrW(System.Windows.Forms.Keys.Return) Then

            CType(CType(sender, System.Windows.Forms.TextBox).Parent, System.Windows.Forms.Control).Focus()
            e.Handled = True

        ElseIf Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar >= " "c Then

            e.Handled = True

        End If

    End Sub

    ''' <summary>
    ''' Allowed range is 0 to 10. Setting e.Cancel keeps focus in the box, and Validated, which sets
    ''' the dirty flag, only fires once the value passes.
    ''' </summary>
    Private Sub txtTimersSystemRepeat_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtTimersSystemCallRepeat.Validating
        If Not MideRex.CheckData.ValidateNumber(CType(sender, TextBox), 0, 10, "System Call announcement repeat can be from 0 to 10.", strOriginalText) Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Allowed range is 0 to 255 seconds, with the same cancel behaviour as the repeat box.
    ''' </summary>
    Private Sub txtTimersSystemInterval_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtTimersSystemCallInterval.Validating
        If Not MideRex.CheckData.ValidateNumber(CType(sender, TextBox), 0, 255, "System Call interval time cam be from 0 to 255 seconds.", strOriginalText) Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted is raised only by a user choice, so setting SelectedValue here does
    ''' not run this handler again. Choosing a value other than 255 afterwards leaves the other two
    ''' boxes at 255.
    ''' </summary>
    Private Sub cboTimersSystemCall1_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTimersSystemCallDay.SelectionChangeCommitted, cboTimersSystemCallHour.SelectionChangeCommitted, cboTimersSystemCallMinute.SelectionChangeCommitted
        If CInt(CType(sender, ComboBox).SelectedValue) = 255 Then
            cboTimersSystemCallDay.SelectedValue = 255
            cboTimersSystemCallHour.SelectedValue = 255
            cboTimersSystemCallMinute.SelectedValue = 255
        End If
    End Sub

    ''' <summary>
    ''' Same rule for the test call group: 255 in any of its three boxes is copied to all three.
    ''' </summary>
    Private Sub cboTimersTestCall1_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTimersTestCallDay.SelectionChangeCommitted, cboTimersTestCallHour.SelectionChangeCommitted, cboTimersTestCallMinute.SelectionChangeCommitted
        If CInt(CType(sender, ComboBox).SelectedValue) = 255 Then
            cboTimersTestCallDay.SelectedValue = 255
            cboTimersTestCallHour.SelectedValue = 255
            cboTimersTestCallMinute.SelectedValue = 255
        End If
    End Sub

    ''' <summary>
    ''' Handles the three Overdue boxes, applying the same 255 rule to that group.
    ''' </summary>
    Private Sub cboTimersPillReminder1_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTimersOverdueDay.SelectionChangeCommitted, cboTimersOverdueHour.SelectionChangeCommitted, cboTimersOverdueMinute.SelectionChangeCommitted

        If CInt(CType(sender, ComboBox).SelectedValue) = 255 Then
            cboTimersOverdueDay.SelectedValue = 255
            cboTimersOverdueHour.SelectedValue = 255
            cboTimersOverdueMinute.SelectedValue = 255
        End If
    End Sub

    ''' <summary>
    ''' Any of the twelve listed controls passing validation marks the page dirty, even when its
    ''' value did not change. Simply leaving a field therefore causes the next SaveFormData to write
    ''' the whole row.
    ''' </summary>
    Private Sub ControlValidated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    cboTimersTestCallDay.Validated, cboTimersTestCallHour.Validated, cboTimersTestCallMinute.Validated, _
    cboTimersSystemCallDay.Validated, cboTimersSystemCallHour.Validated, cboTimersSystemCallMinute.Validated, _
    cboTimersOverdueDay.Validated, cboTimersOverdueHour.Validated, cboTimersOverdueMinute.Validated, _
    txtTimersSystemCallInterval.Validated, txtTimersSystemCallRepeat.Validated, cboTimersSystemCallAwayMode.Validated

        blnDataChanged = True

    End Sub

End Class
