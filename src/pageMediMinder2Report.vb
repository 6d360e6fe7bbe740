' A settings page that shows and edits one customer's reporting options, all held in a single
' tblMediMinder2 row. On load it shows or hides controls by product model and version, fills the
' combo boxes with their option lists, reads the row into the controls and colours the labels of
' changed options red. Every editable control's Validated event sets blnDataChanged. The four
' numeric boxes must first pass a range check in Validating, which compares against
' strOriginalText captured on Enter. SaveFormData writes the row back in one UPDATE only when that
' flag is set. Choosing Zenritro or Poll in the RS232 or SMS combo swaps between a group of check
' boxes and a poll-interval row.
Imports System.Data.SqlClient
Imports System.ComponentModel

Public Class pageMediMinder2Report

    ' Variables to track changes
    Private blnDataChanged As Boolean
    ''' <summary>
    ''' Set once in Load before RefreshFormData runs; RefreshFormData does nothing while this is
    ''' False.
    ''' </summary>
    Private blnFormLoaded As Boolean

    ''' <summary>
    ''' Shared by all validated text boxes; the mains fail and poll boxes store into it on Enter,
    ''' and it is passed to ValidateNumber as the prior text.
    ''' </summary>
    Private strOriginalText As String
    ''' <summary>
    ''' Holds the single row read by RefreshFormData; a new table replaces it on each refresh, so
    ''' rows never accumulate from earlier loads.
    ''' </summary>
    Private dtOptions As DataTable

    ''' <summary>
    ''' Holds the same table name that is written literally into the SELECT and UPDATE statements
    ''' below.
    ''' </summary>
    Private Const PageTable = "tblMediMinder2"

    ''' <summary>
    ''' The order of steps matters. Visibility is set first. FillComboBoxes must run before
    ''' RefreshFormData, because SelectedValue can only select a key that is already in the bound
    ''' list. CheckChanges runs last, so the red labels reflect the options that CheckData reports
    ''' as changed.
    ''' </summary>
    Private Sub pageMediMinder2Report_Load(sender As Object, e As EventArgs) Handles MyBase.Load        '   Called at form initialiasation

        ' Must be True before RefreshFormData below, which otherwise returns without loading
        ' anything.
        blnFormLoaded = True
        ' The open/close row appears only for models that clsMediMinder2.IsSecurity accepts; its
        ' value is still saved whenever the combo has a selection.
        If clsMediMinder2.IsSecurity(cCustomer.ProductModel) Then
            lblReportOpenClose.Visible = True
            cboReportOpenClose.Visible = True
        Else
            lblReportOpenClose.Visible = False
            cboReportOpenClose.Visible = False
        End If

        '   Only visible for version number >= 14
        If cCustomer.Version >= 14 Then
            lblReportCSVIPAuthentication.Visible = True
            cboReportCSVIPAuthentication.Visible = True
        Else
            lblReportCSVIPAuthentication.Visible = False
            cboReportCSVIPAuthentication.Visible = False
        End If

        '   Version 15 or later
        If cCustomer.Version >= 15 Then
            ' Worked example: version 14 shows the CSV IP authentication row, keeps the restore
            ' combo 180 wide and hides the camera URL. Version 16 shows both rows and widens the
            ' restore combo to 280.
            cboReportRestore.Width = 280
        Else
            cboReportRestore.Width = 180
        End If

        '   Only visible for version >= 16
        If cCustomer.Version >= 16 Then
            lblReportCameraSnapShotURL.Visible = True
            txtReportCameraSnapShotURL.Visible = True
        Else
            lblReportCameraSnapShotURL.Visible = False
            txtReportCameraSnapShotURL.Visible = False
        End If

        ' Binding each list makes the combo select its first item, which raises
        ' SelectedIndexChanged on the RS232 and SMS combos and lays out their sub-controls before
        ' any data is loaded.
        FillComboBoxes()    '   Fill the combo boxes with their options.
        RefreshFormData()
        CheckChanges()
    End Sub


    ''' <summary>
    ''' Called from outside this page; a no-op unless some control has passed validation since the
    ''' last load or save.
    ''' </summary>
    Public Sub SaveFormData()       'called from formMain when Save is clicked.

        ' Validate runs Validating and Validated for the control that currently has focus. If a
        ' numeric box fails its range check, Validated does not run for it, so that edit does not
        ' set the flag on its own.
        Me.Validate()       '   Triggers control_validating if the last changed data has not been validated yet.
        If blnDataChanged = True Then   'If something has changed
            blnDataChanged = False
            UpdateDatabase()        'Update the database.
        End If
        ' Cleared before the update and set again if it fails, so a failed update is written
        ' again on the next save.

    End Sub

    '*************************************************************************************************
    '*************************************************************************************************
    '************************************* FillComboBoxes ********************************************
    '*************************************************************************************************
    '*************************************************************************************************

    Private Sub FillComboBoxes()        'Fill the foptions combo boxes with the available options for this panel type.

        '   Fill combo boxes with their options.
        setComboDataSource(cboReportMode, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.ReportMode, cCustomer.ProductModel, cCustomer.Version))
        ' Each list comes from clsMediMinder2.getOptionsList for the customer's product model and
        ' version, so the choices offered can differ between panels. The integer Key is the number
        ' stored in the database, and the String Value is the text shown to the user.
        setComboDataSource(cboReportManualTest, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.ReportManualTest, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboReportRestore, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.ReportRestore, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboReportOpenClose, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.ReportOpenClose, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboReportLowBatteryMainUnit, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.ReportLowBatteryMainUnit, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboReportLowBatteryDetector, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.ReportLowBatteryDetectors, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboReportRS232Tx, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.ReportRS232Tx, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboReportSMSTx, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.ReportSMSTx, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboReportSMSResponse, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.ReportSMSResponse, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboReportCSVIPAuthentication, clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.ReportCSVIPAuthentication, cCustomer.ProductModel, cCustomer.Version))
    End Sub

    '*************************************************************************************************
    '*************************************************************************************************
    '*************************************** setComboDataSource **************************************
    '*************************************************************************************************
    '*************************************************************************************************

    Sub setComboDataSource(cboComboBox As ComboBox, oList As List(Of KeyValuePair(Of Integer, String)))     'Sets the data source and the valuemembers for the given combo box.
        ' DisplayMember and ValueMember are set before DataSource. When binding selects the first
        ' item and fires SelectedIndexChanged, SelectedValue already yields the integer Key rather
        ' than the whole KeyValuePair, which the handlers below cast to an enum.
        cboComboBox.DisplayMember = "Value"
        cboComboBox.ValueMember = "Key"
        cboComboBox.DataSource = oList
    End Sub

    '*************************************************************************************************
    '*************************************************************************************************
    '************************************* PopulateFormData ******************************************
    '*************************************************************************************************
    '*************************************************************************************************

    Public Sub RefreshFormData()        'Load the data into the form from the database

        ' Reads the customer's row and copies each column into its control: combos by
        ' SelectedValue, check boxes by Checked and text boxes by Text.
        If blnFormLoaded = True Then    ' Ignore if the form has been unloaded.

            dtOptions = New DataTable

            Dim sqlSelect As String
            ' The customer ID is concatenated into the WHERE clause, and only the first returned
            ' row is used.
            sqlSelect = "SELECT ReportMode, ReportManualTest, ReportRestore, ReportOpenClose, ReportMainsFailDelay, ReportMainsFailRepeat, ReportLowBatteryMainUnit, " &
                "ReportLowBatteryDetectors, ReportRS232Tx, ReportRS232TxZenritroIncludeTimeStamp, ReportRS232TxZenritroIncludeAddressByte, ReportRS232TxZenritroAsciiFormat, ReportRS232TxPoll, ReportSMSTx, " &
                "ReportSMSTxZenritroIncludeAccountByte, ReportSMSTxZenritroIncludeTimeStamp, ReportSMSTxZenritroIncludeZenritroProtocolString, ReportSMSTxZenritroIncludeText, " &
                "ReportSMSTxPoll, ReportSMSResponse, ReportCSVIPAuthentication, ReportCameraSnapShotURL " &
                "FROM tblMediMinder2 WHERE CustomerID = " & cCustomer.CustomerID.ToString

            If clsDatabase.FillDataTable(dtOptions, sqlSelect) = True Then    ' Returns true if successful; false if failed
                Try
                    ' If no row comes back, Rows(0) throws; the Catch shows the message and the
                    ' controls keep their previous values. A DBNull in an integer or boolean
                    ' column makes CType throw part way through, so every field after it is left
                    ' unset.
                    With dtOptions.Rows(0)
                        cboReportMode.SelectedValue = CType(.Item("ReportMode"), Integer)
                        cboReportManualTest.SelectedValue = CType(.Item("ReportManualTest"), Integer)
                        cboReportRestore.SelectedValue = CType(.Item("ReportRestore"), Integer)
                        cboReportOpenClose.SelectedValue = CType(.Item("ReportOpenClose"), Integer)
                        txtReportMainsFailDelay.Text = .Item("ReportMainsFailDelay").ToString
                        txtReportMainsFailRepeat.Text = .Item("ReportMainsFailRepeat").ToString
                        cboReportLowBatteryMainUnit.SelectedValue = CType(.Item("ReportLowBatteryMainUnit"), Integer)
                        cboReportLowBatteryDetector.SelectedValue = CType(.Item("ReportLowBatteryDetectors"), Integer)
                        ' Setting SelectedValue here raises SelectedIndexChanged when the index
                        ' changes, so the RS232 and SMS sub-controls are rearranged to match the
                        ' loaded mode.
                        cboReportRS232Tx.SelectedValue = CType(.Item("ReportRS232Tx"), Integer)
                        chkReportRS232TxZenritroIncludeAddressByte.Checked = CType(.Item("ReportRS232TxZenritroIncludeAddressByte"), Boolean)
                        chkReportRS232TxZenritroIncludeTimeStamp.Checked = CType(.Item("ReportRS232TxZenritroIncludeTimeStamp"), Boolean)
                        chkReportRS232TxZenritroAsciiFormat.Checked = CType(.Item("ReportRS232TxZenritroAsciiFormat"), Boolean)
                        ' Setting Text raises TextChanged, which fills in the units label beside
                        ' the poll box. A DBNull column becomes an empty string through ToString.
                        txtReportRS232TxPoll.Text = .Item("ReportRS232TxPoll").ToString
                        cboReportSMSTx.SelectedValue = CType(.Item("ReportSMSTx"), Integer)
                        chkReportSMSTxZenritroIncludeAccountByte.Checked = CType(.Item("ReportSMSTxZenritroIncludeAccountByte"), Boolean)
                        chkReportSMSTxZenritroIncludeTimeStamp.Checked = CType(.Item("ReportSMSTxZenritroIncludeTimeStamp"), Boolean)
                        chkReportSMSTxZenritroIncludeZenritroProtocolString.Checked = CType(.Item("ReportSMSTxZenritroIncludeZenritroProtocolString"), Boolean)
                        chkReportSMSTxZenritroIncludeText.Checked = CType(.Item("ReportSMSTxZenritroIncludeText"), Boolean)
                        txtReportSMSTxPoll.Text = .Item("ReportSMSTxPoll").ToString
                        cboReportSMSResponse.SelectedValue = CType(.Item("ReportSMSResponse"), Integer)
                        cboReportCSVIPAuthentication.SelectedValue = CType(.Item("ReportCSVIPAuthentication"), Integer)
                        txtReportCameraSnapShotURL.Text = .Item("ReportCameraSnapShotURL").ToString
                    End With

                Catch ex As Exception
                    MsgBox(ex.Message, vbCritical, "General Error")
                End Try
            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            ' Cleared whether or not the load succeeded. Setting values in code does not raise
            ' Validated, so the assignments above never mark the page as changed.
            blnDataChanged = False
        End If

    End Sub

    '*************************************************************************************************
    '*************************************************************************************************
    '************************************* UpdateDatabase ********************************************
    '*************************************************************************************************
    '*************************************************************************************************

    Private Sub UpdateDatabase()        'Update the database with the new values.

        ' Builds the statement as "UPDATE tblMediMinder2 SET col = value, ..." from the current
        ' control values, then runs it for this customer.
        Dim sqlUpdate As New Text.StringBuilder
        sqlUpdate.Append("UPDATE tblMediMinder2 SET ")

        '   Get all the options as per made in the panel.  Find the number which is selected in the combo box and save in database.
        If cboReportMode.SelectedValue IsNot Nothing Then sqlUpdate.Append("ReportMode = " & cboReportMode.SelectedValue.ToString & ", ")
        ' A combo with no selection is left out of the SET list, so that column keeps its stored
        ' value instead of being overwritten.
        If cboReportManualTest.SelectedValue IsNot Nothing Then sqlUpdate.Append("ReportManualTest = " & cboReportManualTest.SelectedValue.ToString & ", ")
        If cboReportRestore.SelectedValue IsNot Nothing Then sqlUpdate.Append("ReportRestore = " & cboReportRestore.SelectedValue.ToString & ", ")
        If cboReportOpenClose.SelectedValue IsNot Nothing Then sqlUpdate.Append("ReportOpenClose = " & cboReportOpenClose.SelectedValue.ToString & ", ")
        ' Val reads only the leading numeric part of the text: "12" gives 12, "7x" gives 7 and an
        ' empty box gives 0, so these columns always receive a number.
        sqlUpdate.Append("ReportMainsFailDelay = " & Val(txtReportMainsFailDelay.Text).ToString & ", ")
        sqlUpdate.Append("ReportMainsFailRepeat = " & Val(txtReportMainsFailRepeat.Text).ToString & ", ")
        If cboReportLowBatteryMainUnit.SelectedValue IsNot Nothing Then sqlUpdate.Append("ReportLowBatteryMainUnit = " & cboReportLowBatteryMainUnit.SelectedValue.ToString & ", ")
        If cboReportLowBatteryDetector.SelectedValue IsNot Nothing Then sqlUpdate.Append("ReportLowBatteryDetectors = " & cboReportLowBatteryDetector.SelectedValue.ToString & ", ")
        If cboReportRS232Tx.SelectedValue IsNot Nothing Then sqlUpdate.Append("ReportRS232Tx = " & cboReportRS232Tx.SelectedValue.ToString & ", ")
        ' The Zenritro header flags are always written as True; no control on this page sets them.
        sqlUpdate.Append("ReportRS232TxZenritroHeader = " & True.ToString & ", ")
        ' Boolean.ToString writes the words True or False into the statement.
        sqlUpdate.Append("ReportRS232TxZenritroIncludeAddressByte = " & chkReportRS232TxZenritroIncludeAddressByte.Checked.ToString & ", ")
        sqlUpdate.Append("ReportRS232TxZenritroIncludeTimeStamp = " & chkReportRS232TxZenritroIncludeTimeStamp.Checked.ToString & ", ")
        sqlUpdate.Append("ReportRS232TxZenritroAsciiFormat = " & chkReportRS232TxZenritroAsciiFormat.Checked.ToString & ", ")
        sqlUpdate.Append("ReportRS232TxPoll = " & Val(txtReportRS232TxPoll.Text).ToString & ", ")
        If cboReportSMSTx.SelectedValue IsNot Nothing Then sqlUpdate.Append("ReportSMSTx = " & cboReportSMSTx.SelectedValue.ToString & ", ")
        sqlUpdate.Append("ReportSMSTxZenritroHeader = " & True.ToString & ", ")
        sqlUpdate.Append("ReportSMSTxZenritroIncludeAccountByte = " & chkReportSMSTxZenritroIncludeAccountByte.Checked.ToString & ", ")
        sqlUpdate.Append("ReportSMSTxZenritroIncludeTimeStamp = " & chkReportSMSTxZenritroIncludeTimeStamp.Checked.ToString & ", ")
        sqlUpdate.Append("ReportSMSTxZenritroIncludeZenritroProtocolString = " & chkReportSMSTxZenritroIncludeZenritroProtocolString.Checked.ToString & ", ")
        sqlUpdate.Append("ReportSMSTxZenritroIncludeText = " & chkReportSMSTxZenritroIncludeText.Checked.ToString & ", ")
        sqlUpdate.Append("ReportSMSTxPoll = " & Val(txtReportSMSTxPoll.Text).ToString & ", ")
        If cboReportSMSResponse.SelectedValue IsNot Nothing Then sqlUpdate.Append("ReportSMSResponse = " & cboReportSMSResponse.SelectedValue.ToString & ", ")
        If cboReportCSVIPAuthentication.SelectedValue IsNot Nothing Then sqlUpdate.Append("ReportCSVIPAuthentication = " & cboReportCSVIPAuthentication.SelectedValue.ToString & ", ")
        ' The URL is not concatenated into the SQL. The "?" placeholder is filled from the second
        ' argument passed to ExecuteSQLUpdateStatement below.
        sqlUpdate.Append("ReportCameraSnapShotURL = ?, ")

        ' The URL clause is unconditional and always last, so there is always a trailing ", " to
        ' trim and the SET list is never empty. The result looks like "... ReportSMSTxPoll = 0,
        ' ReportCameraSnapShotURL = ? WHERE CustomerID = 42".
        sqlUpdate.Remove(sqlUpdate.Length - 2, 2)   ' Remove last comma.
        sqlUpdate.Append(" WHERE CustomerID = " & cCustomer.CustomerID.ToString)

        ' On failure the flag is raised again, so the next SaveFormData retries the whole update.
        If clsDatabase.ExecuteSQLUpdateStatement(sqlUpdate.ToString, txtReportCameraSnapShotURL.Text) = False Then
            ' The style value 16 shows the critical (stop) icon with an OK button.
            MsgBox("Update Failed.", 0 + 16, "Update")      'Message type error.
            blnDataChanged = True
        End If
    End Sub

    '*************************************************************************************************
    '*************************************************************************************************
    '**************************************** CheckChanges *******************************************
    '*************************************************************************************************
    '*************************************************************************************************

    Private Sub CheckChanges()         'Highlight form items if options have been changed.

        ' Indexed by the ProductOption values. Labels are only ever set to red here, never reset, so
        ' red stays for the life of the page.
        Dim blnText() As Boolean = CheckData.OptionsChanged

        ' Each element is looked up by the ProductOption value used as an array index. A True
        ' element turns the matching label red, and nothing here ever sets a colour back.
        If blnText(clsMediMinder2.ProductOption.ReportMode) Then lblReportMode.ForeColor = Color.Red
        If blnText(clsMediMinder2.ProductOption.ReportManualTest) Then lblReportManualTest.ForeColor = Color.Red
        If blnText(clsMediMinder2.ProductOption.ReportRestore) Then lblReportRestore.ForeColor = Color.Red
        If blnText(clsMediMinder2.ProductOption.ReportMainsFailDelay) Then lblReportMainsFailDelay.ForeColor = Color.Red
        If blnText(clsMediMinder2.ProductOption.ReportMainsFailRepeat) Then lblReportMainsFailRepeat.ForeColor = Color.Red
        If blnText(clsMediMinder2.ProductOption.ReportLowBatteryMainUnit) Then lblReportLowBatteryMainUnit.ForeColor = Color.Red
        If blnText(clsMediMinder2.ProductOption.ReportLowBatteryDetectors) Then lblReportLowBatteryDetector.ForeColor = Color.Red

        If blnText(clsMediMinder2.ProductOption.ReportRS232Tx) Then lblReportRS232Tx.ForeColor = Color.Red
        ' The Zenritro heading turns red if the header flag changed.
        If blnText(clsMediMinder2.ProductOption.ReportRS232TxZenritroHeader) Then lblReportRS232TxZenritro.ForeColor = Color.Red      'Zenritro Heading
        ' It also turns red if any of the three RS232 Zenritro check boxes changed.
        If blnText(clsMediMinder2.ProductOption.ReportRS232TxZenritroIncludeAddressByte) OrElse blnText(clsMediMinder2.ProductOption.ReportRS232TxZenritroIncludeTimeStamp) OrElse blnText(clsMediMinder2.ProductOption.ReportRS232TxZenritroAsciiFormat) Then lblReportRS232TxZenritro.ForeColor = Color.Red      'Zenritro Heading
        ' Besides the shared heading, each changed RS232 Zenritro check box turns its own text
        ' red.
        If blnText(clsMediMinder2.ProductOption.ReportRS232TxZenritroIncludeAddressByte) Then chkReportRS232TxZenritroIncludeAddressByte.ForeColor = Color.Red
        If blnText(clsMediMinder2.ProductOption.ReportRS232TxZenritroIncludeTimeStamp) Then chkReportRS232TxZenritroIncludeTimeStamp.ForeColor = Color.Red
        If blnText(clsMediMinder2.ProductOption.ReportRS232TxZenritroAsciiFormat) Then chkReportRS232TxZenritroAsciiFormat.ForeColor = Color.Red

        If blnText(clsMediMinder2.ProductOption.ReportRS232TxPoll) Then lblReportRS232TxPoll.ForeColor = Color.Red
        If blnText(clsMediMinder2.ProductOption.ReportSMSTx) Then lblReportSMSTx.ForeColor = Color.Red


        ' The SMS Zenritro heading turns red when its header flag is reported changed, in the same
        ' way as the RS232 heading above.
        If blnText(clsMediMinder2.ProductOption.ReportSMSTxZenritroHeader) Then lblReportSMSTxZenritro.ForeColor = Color.Red      'Zenritro Heading
        ' The SMS Zenritro heading follows the account byte, time stamp and text options in the same
        ' way.
        If blnText(clsMediMinder2.ProductOption.ReportSMSTxZenritroIncludeAccountByte) OrElse blnText(clsMediMinder2.ProductOption.ReportSMSTxZenritroIncludeTimeStamp) OrElse blnText(clsMediMinder2.ProductOption.ReportSMSTxZenritroIncludeText) Then lblReportSMSTxZenritro.ForeColor = Color.Red      'Zenritro Heading
        ' Each changed SMS Zenritro check box is also marked individually; this includes the
        ' protocol-string box, which the heading check above does not consider.
        If blnText(clsMediMinder2.ProductOption.ReportSMSTxZenritroIncludeAccountByte) Then chkReportSMSTxZenritroIncludeAccountByte.ForeColor = Color.Red
        If blnText(clsMediMinder2.ProductOption.ReportSMSTxZenritroIncludeTimeStamp) Then chkReportSMSTxZenritroIncludeTimeStamp.ForeColor = Color.Red
        If blnText(clsMediMinder2.ProductOption.ReportSMSTxZenritroIncludeZenritroProtocolString) Then chkReportSMSTxZenritroIncludeZenritroProtocolString.ForeColor = Color.Red
        If blnText(clsMediMinder2.ProductOption.ReportSMSTxZenritroIncludeText) Then chkReportSMSTxZenritroIncludeText.ForeColor = Color.Red

        ' The poll and response labels are coloured even while their rows are hidden, so the red
        ' shows once the matching mode is selected.
        If blnText(clsMediMinder2.ProductOption.ReportSMSTxPoll) Then lblReportSMSTxPoll.ForeColor = Color.Red
        If blnText(clsMediMinder2.ProductOption.ReportSMSResponse) Then lblReportSMSResponse.ForeColor = Color.Red
        If blnText(clsMediMinder2.ProductOption.ReportCSVIPAuthentication) Then lblReportCSVIPAuthentication.ForeColor = Color.Red

    End Sub

    '*************************************************************************************************
    '*************************************************************************************************
    '******************************** EnterTextBoxToBeValidated **************************************
    '*************************************************************************************************
    '*************************************************************************************************

    Private Sub EnterTextBoxToBeValidated(sender As Object, e As EventArgs) Handles _
        txtReportMainsFailDelay.Enter, txtReportMainsFailRepeat.Enter, txtReportRS232TxPoll.Enter, txtReportSMSTxPoll.Enter

        ' Records the text before editing begins, so ValidateNumber can receive the prior value of
        ' the box being edited. One field serves all four numeric boxes.
        strOriginalText = DirectCast(sender, TextBox).Text
    End Sub

    '*************************************************************************************************
    '*************************************************************************************************
    '***************************** NumericTextBox_KeyPress *******************************************
    '*************************************************************************************************
    '*************************************************************************************************
    Private Sub NumericTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles _
        txtReportMainsFailDelay.KeyPress, txtReportMainsFailRepeat.KeyPress, txtReportRS232TxPoll.KeyPress, txtReportSMSTxPoll.KeyPress

        ' Enter moves focus to the containing control. The box therefore loses focus and runs its
        ' Validating and Validated handlers, as if the user had tabbed away.
        If e.KeyChar = Chr(13) Then     'Carriage return
            DirectCast(sender, TextBox).Parent.Focus()      'Transfer focus
            e.Handled = True    'Ignore CarriageReturn
        ElseIf Char.IsDigit(e.KeyChar) = False AndAlso e.KeyChar >= Chr(32) Then 'If keychar not 0 to 9     Space must be allowed.
            ' Digits pass through, and so do control characters below Chr(32), such as backspace.
            ' Every other character is swallowed. KeyPress does not see pasted text, so the
            ' Validating handlers still check the range.
            e.Handled = True
        End If
    End Sub

    Private Sub txtReportMainsFailDelay_Validating(sender As Object, e As CancelEventArgs) Handles _
        txtReportMainsFailDelay.Validating

        ' ValidateNumber gets the box, the allowed minimum and maximum, the message and the prior
        ' text. A False result cancels Validating, which keeps focus in the box. Here the range is
        ' 1 to 24, so 0 is rejected.
        If CheckData.ValidateNumber(CType(sender, TextBox), 1, 24, "Mains Fail Delay can be from 1 to 24 hours.", strOriginalText) = False Then e.Cancel = True
    End Sub

    Private Sub txtReportMainsFailRepeat_Validating(sender As Object, e As CancelEventArgs) Handles _
        txtReportMainsFailRepeat.Validating

        ' The range here starts at 0, unlike the delay, so an entry of 0 passes validation and is
        ' saved as 0.
        If CheckData.ValidateNumber(CType(sender, TextBox), 0, 24, "Mains Fail Repeat can be from 1 to 24 hours. 0 disables.", strOriginalText) = False Then e.Cancel = True
    End Sub

    Private Sub txtReportRS232TxPoll_Validating(sender As Object, e As CancelEventArgs) Handles _
        txtReportRS232TxPoll.Validating

        ' Accepts 0 to 255, matching the units label in txtReportRS232TxPoll_TextChanged. For
        ' example, 230 is accepted and shown as 30 minutes.
        If CheckData.ValidateNumber(CType(sender, TextBox), 0, 255, "RS232 Tx Poll can be from 1 to 255." & vbNewLine & "0 disables." & vbNewLine & "1-200 hours." & vbNewLine & "201 to 255 = 1 to 55 minutes.", strOriginalText) = False Then e.Cancel = True

    End Sub

    '*************************************************************************************************
    '*************************************************************************************************
    '************************************ ControlValidated ******************************************
    '*************************************************************************************************
    '*************************************************************************************************
    Private Sub ControlValidated(sender As Object, e As EventArgs) Handles _
            cboReportMode.Validated, cboReportManualTest.Validated, cboReportRestore.Validated, cboReportOpenClose.Validated, cboReportLowBatteryMainUnit.Validated, cboReportLowBatteryDetector.Validated, cboReportRS232Tx.Validated,
            cboReportSMSTx.Validated, cboReportSMSResponse.Validated, txtReportRS232TxPoll.Validated, txtReportSMSTxPoll.Validated, txtReportMainsFailDelay.Validated, txtReportMainsFailRepeat.Validated,
            chkReportRS232TxZenritroIncludeAddressByte.Validated, chkReportRS232TxZenritroIncludeTimeStamp.Validated, chkReportRS232TxZenritroAsciiFormat.Validated, chkReportSMSTxZenritroIncludeAccountByte.Validated,
            chkReportSMSTxZenritroIncludeTimeStamp.Validated, chkReportSMSTxZenritroIncludeZenritroProtocolString.Validated, chkReportSMSTxZenritroIncludeText.Validated, cboReportCSVIPAuthentication.Validated, txtReportCameraSnapShotURL.Validated

        ' Runs for any listed control whose validation was not cancelled when focus leaves it. The
        ' value need not have changed, so tabbing through a field is enough to mark the page for
        ' saving.
        blnDataChanged = True

    End Sub

    '*************************************************************************************************
    '*************************************************************************************************
    '************************************ txtReportRS232TxPoll_TextChanged  **************************
    '*************************************************************************************************
    '*************************************************************************************************

    Private Sub txtReportRS232TxPoll_TextChanged(sender As Object, e As EventArgs) Handles txtReportRS232TxPoll.TextChanged     'Changed data.

        Dim intNum As Integer
        ' Empty or non-numeric text, or a number too large for an Integer, fails TryParse and
        ' becomes -1, which the last case shows as Invalid.
        If Integer.TryParse(txtReportRS232TxPoll.Text, intNum) = False Then intNum = -1

        Select Case intNum
            Case 0 : lblReportRS232TxPollUnits.Text = "Disabled"
            Case 1 : lblReportRS232TxPollUnits.Text = "hour"
            Case 2 To 200
                lblReportRS232TxPollUnits.Text = "hours"
            ' Select Case takes the first matching case, so 201 is handled here and the range
            ' below effectively starts at 202. For example, 215 gives "15 minutes" and 255 gives
            ' "55 minutes".
            Case 201 : lblReportRS232TxPollUnits.Text = "1 minute"
            Case 201 To 255
                lblReportRS232TxPollUnits.Text = (intNum - 200).ToString & " minutes"
            ' Catches the -1 sentinel and any value above 255 typed before validation rejects it.
            Case Is < 0, Is > 255
                lblReportRS232TxPollUnits.Text = "Invalid"
        End Select

    End Sub


    Private Sub cboReportRS232Tx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboReportRS232Tx.SelectedIndexChanged
        ' SelectedValue is the integer Key from the bound option list, cast to the RS232 mode
        ' enum.
        Dim ii As clsMediMinder2.ReportRS232Tx = CType(CType(sender, ComboBox).SelectedValue, clsMediMinder2.ReportRS232Tx)

        Select Case ii
            Case clsMediMinder2.ReportRS232Tx.Zenritro  '   "Zenritro"
                ' Zenritro mode shows the heading and its three check boxes, and hides the poll
                ' row.
                lblReportRS232TxZenritro.Visible = True
                chkReportRS232TxZenritroIncludeAddressByte.Visible = True
                chkReportRS232TxZenritroIncludeTimeStamp.Visible = True
                chkReportRS232TxZenritroAsciiFormat.Visible = True
                lblReportRS232TxPoll.Visible = False
                txtReportRS232TxPoll.Visible = False
                lblReportRS232TxPollUnits.Visible = False

            Case clsMediMinder2.ReportRS232Tx.Poll  '   "Poll"
                lblReportRS232TxZenritro.Visible = False
                chkReportRS232TxZenritroIncludeAddressByte.Visible = False
                chkReportRS232TxZenritroIncludeTimeStamp.Visible = False
                chkReportRS232TxZenritroAsciiFormat.Visible = False
                ' The poll row moves up to the Zenritro row's top (268) to fill the space left by the
                ' hidden Zenritro check boxes. It is never moved back, but the other branches hide it.
                lblReportRS232TxPoll.Top = lblReportRS232TxZenritro.Top
                ' The text box and units label follow the poll label's new top, so the three stay
                ' aligned on one row.
                txtReportRS232TxPoll.Top = lblReportRS232TxPoll.Top
                lblReportRS232TxPollUnits.Top = lblReportRS232TxPoll.Top
                lblReportRS232TxPoll.Visible = True
                txtReportRS232TxPoll.Visible = True
                lblReportRS232TxPollUnits.Visible = True

            ' Any other option hides both the Zenritro group and the poll row.
            Case Else
                ' Both groups stay hidden, but their values are still written by UpdateDatabase,
                ' which does not look at visibility.
                lblReportRS232TxZenritro.Visible = False
                chkReportRS232TxZenritroIncludeAddressByte.Visible = False
                chkReportRS232TxZenritroIncludeTimeStamp.Visible = False
                chkReportRS232TxZenritroAsciiFormat.Visible = False
                lblReportRS232TxPoll.Visible = False
                txtReportRS232TxPoll.Visible = False
                lblReportRS232TxPollUnits.Visible = False

        End Select
    End Sub

    '*************************************************************************************************
    '*************************************************************************************************
    '************************************ txtReportSMSTxPoll_TextChanged   ***************************
    '*************************************************************************************************
    '*************************************************************************************************

    Private Sub txtReportSMSTxPoll_TextChanged(sender As Object, e As EventArgs) Handles txtReportSMSTxPoll.TextChanged     'Changed data.

        Dim intNum As Integer
        ' Handled the same way as the RS232 poll box: unparsable text becomes -1 and shows as
        ' Invalid.
        If Integer.TryParse(txtReportSMSTxPoll.Text, intNum) = False Then intNum = -1

        Select Case intNum
            Case 0 : lblReportSMSTxPollUnits.Text = "Disabled"
            Case 1 : lblReportSMSTxPollUnits.Text = "hour"
            Case 2 To 200
                lblReportSMSTxPollUnits.Text = "hours"
            Case 201 : lblReportSMSTxPollUnits.Text = "1 minute"
            Case 201 To 255
                ' For example, 240 gives "40 minutes". The value 201 is caught by the earlier case
                ' and shows "1 minute".
                lblReportSMSTxPollUnits.Text = (intNum - 200).ToString & " minutes"
            Case Is < 0, Is > 255
                lblReportSMSTxPollUnits.Text = "Invalid"
        End Select

    End Sub

    Private Sub txtReportSMSTxPoll_Validating(sender As Object, e As CancelEventArgs) Handles _
        txtReportSMSTxPoll.Validating

        ' Same 0 to 255 check as the RS232 poll box. A False result keeps focus here until a value
        ' in range, or the prior text, is in place.
        If CheckData.ValidateNumber(CType(sender, TextBox), 0, 255, "SMS Tx Poll can be from 1 to 255." & vbNewLine & "0 disables." & vbNewLine & "1-200 hours." & vbNewLine & "201 to 255 = 1 to 55 minutes.", strOriginalText) = False Then e.Cancel = True

    End Sub

    Private Sub cboReportSMSTx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboReportSMSTx.SelectedIndexChanged
        ' The SMS selection is cast to the RS232 enum, so the SMS option list must use the same
        ' Key numbers for Zenritro and Poll.
        Dim ii As clsMediMinder2.ReportRS232Tx = CType(CType(sender, ComboBox).SelectedValue, clsMediMinder2.ReportRS232Tx)

        Select Case ii
            Case clsMediMinder2.ReportRS232Tx.Zenritro  '   "Zenritro"
                ' Zenritro mode shows the SMS heading and all four SMS check boxes, and hides the
                ' SMS poll row.
                lblReportSMSTxZenritro.Visible = True
                chkReportSMSTxZenritroIncludeAccountByte.Visible = True
                chkReportSMSTxZenritroIncludeTimeStamp.Visible = True
                chkReportSMSTxZenritroIncludeZenritroProtocolString.Visible = True
                chkReportSMSTxZenritroIncludeText.Visible = True
                lblReportSMSTxPoll.Visible = False
                txtReportSMSTxPoll.Visible = False
                lblReportSMSTxPollUnits.Visible = False

            Case clsMediMinder2.ReportRS232Tx.Poll  '   "Poll"
                lblReportSMSTxZenritro.Visible = False
                chkReportSMSTxZenritroIncludeAccountByte.Visible = False
                chkReportSMSTxZenritroIncludeTimeStamp.Visible = False
                chkReportSMSTxZenritroIncludeZenritroProtocolString.Visible = False
                chkReportSMSTxZenritroIncludeText.Visible = False
                ' As with RS232, the poll row moves up to the SMS Zenritro row's top (360) and is only
                ' shown in Poll mode.
                lblReportSMSTxPoll.Top = lblReportSMSTxZenritro.Top
                ' The SMS poll box and units label are aligned to the label's new top, keeping the
                ' row together.
                txtReportSMSTxPoll.Top = lblReportSMSTxPoll.Top
                lblReportSMSTxPollUnits.Top = lblReportSMSTxPoll.Top
                lblReportSMSTxPoll.Visible = True
                txtReportSMSTxPoll.Visible = True
                lblReportSMSTxPollUnits.Visible = True

            Case Else
                ' Any other SMS option hides both the Zenritro group and the poll row. Their saved
                ' values are still written on the next update.
                lblReportSMSTxZenritro.Visible = False
                chkReportSMSTxZenritroIncludeAccountByte.Visible = False
                chkReportSMSTxZenritroIncludeTimeStamp.Visible = False
                chkReportSMSTxZenritroIncludeZenritroProtocolString.Visible = False
                chkReportSMSTxZenritroIncludeText.Visible = False
                lblReportSMSTxPoll.Visible = False
                txtReportSMSTxPoll.Visible = False
                lblReportSMSTxPollUnits.Visible = False

        End Select
    End Sub
End Class
