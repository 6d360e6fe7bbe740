' Loads one customer's report settings row from the page table into combo boxes, text boxes and
' checkboxes, tracks edits, and writes them back as a single UPDATE. On Load the open/close option
' is shown only for models that clsMediMinder4G.IsSecurity accepts. Load then binds every combo to
' its option list, reads the row, and colours red the labels of options that
' CheckData.OptionsChanged flags. Each control's Validated event sets blnDataChanged; SaveFormData
' validates the focused control and calls UpdateDatabase only while that flag is set, and the flag
' is set again if the update fails. Numeric boxes reject non-digit keys and are range-checked on
' Validating against the text captured on Enter. The RS232 and SMS transmit combos each show
' either their Zenritro checkboxes or their poll row.
Imports System.Text
Imports System.ComponentModel

Public Class pageMediMinder4GReport

    ''' <summary>
    ''' Set by any control's Validated event, cleared at the end of RefreshFormData and just before
    ''' each update; SaveFormData writes only while it is True.
    ''' </summary>
    Private blnDataChanged As Boolean
    ''' <summary>
    ''' Stays False until Load runs, so a RefreshFormData call made before then does nothing,
    ''' because the combos have no lists yet for SelectedValue to match against.
    ''' </summary>
    Private blnFormLoaded As Boolean

    ''' <summary>
    ''' A new table replaces it on every refresh, and only its first row is read.
    ''' </summary>
    Private dtOptions As DataTable
    ''' <summary>
    ''' The same table name is used by the SELECT in RefreshFormData and the UPDATE in
    ''' UpdateDatabase, so both touch the same row.
    ''' </summary>
    Private Const PageTable As String = "tblMediMinder4G"

    ''' <summary>
    ''' Order matters here: the combos must be bound before RefreshFormData sets their SelectedValue
    ''' to the stored keys, and CheckChanges runs last so the highlighting is applied once the
    ''' values are on screen.
    ''' </summary>
    Private Sub pageMediMinder4GReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Mark the form as loaded so the data can be refreshed.
        blnFormLoaded = True

        ' This only hides the open/close row. The combo is still filled, loaded and written back
        ' by UpdateDatabase whenever it has a SelectedValue.
        If clsMediMinder4G.IsSecurity(cCustomer.ProductModel) Then
            lblReportOpenClose.Visible = True
            cboReportOpenClose.Visible = True
        Else
            lblReportOpenClose.Visible = False
            cboReportOpenClose.Visible = False
        End If

        FillComboBoxes()
        RefreshFormData()
        CheckChanges()
    End Sub

    ''' <summary>
    ''' Called from outside the page. Me.Validate runs Validating/Validated on the focused control,
    ''' so an edit still being typed sets blnDataChanged before the flag is tested.
    ''' </summary>
    Public Sub SaveFormData()
        'When cursor is inside a text box, make sure and validate to capture change before saving.
        Me.Validate()

        ' The flag is cleared before the update and set again if it fails.
        If blnDataChanged = True Then
            blnDataChanged = False
            UpdateDatabase()
        End If
    End Sub

    ''' <summary>
    ''' Each list comes from getOptionsList for one ProductOption and the customer's model and
    ''' version, so the choices can differ between models and versions. The mains fail and poll
    ''' values are typed into text boxes and the Zenritro options are checkboxes, so none of them
    ''' has a list here.
    ''' </summary>
    Private Sub FillComboBoxes()
        setComboDataSource(cboReportMode, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.ReportMode, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboReportManualTest, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.ReportManualTest, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboReportRestore, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.ReportRestore, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboReportOpenClose, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.ReportOpenClose, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboReportLowBatteryMainUnit, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.ReportLowBatteryMainUnit, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboReportLowBatteryDetector, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.ReportLowBatteryDetectors, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboReportRS232Tx, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.ReportRS232Tx, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboReportSMSTx, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.ReportSMSTx, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboReportSMSResponse, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.ReportSMSResponse, cCustomer.ProductModel, cCustomer.Version))
        setComboDataSource(cboReportCSVIPAuthentication, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.ReportCSVIPAuthentication, cCustomer.ProductModel, cCustomer.Version))
    End Sub

    ''' <summary>
    ''' DisplayMember and ValueMember name the Value and Key properties of KeyValuePair. A pair (3,
    ''' "x") therefore shows "x", and its SelectedValue is the integer 3, which is what
    ''' RefreshFormData sets and UpdateDatabase writes.
    ''' </summary>
    Public Sub setComboDataSource(ByVal cboComboBox As ComboBox, ByVal oList As List(Of KeyValuePair(Of Integer, String)))
        'Set the combobox with information provided
        cboComboBox.DisplayMember = "Value"
        cboComboBox.ValueMember = "Key"
        ' DataSource is assigned after both member names, so the list binds with the key/text
        ' mapping already in place.
        cboComboBox.DataSource = oList
    End Sub

    ''' <summary>
    ''' Reads the customer's single settings row and pushes each column into its control. Any
    ''' exception while copying values is shown as a message and ends the copy at that point, so
    ''' controls after the failing column keep their earlier contents.
    ''' </summary>
    Public Sub RefreshFormData()

        'Only refresh the data if the form has been loaded at least one time
        If blnFormLoaded = True Then

            'Set up a datatable for the data to display
            dtOptions = New DataTable

            ' Selects every column the page shows. The two Zenritro header columns that
            ' UpdateDatabase writes are not read back.
            Dim strSQL As String = "SELECT ReportMode, ReportManualTest, ReportRestore, ReportOpenClose, ReportMainsFailDelay, " & _
                            "ReportMainsFailRepeat, ReportLowBatteryMainUnit, ReportLowBatteryDetectors, ReportRS232Tx, " & _
                            "ReportRS232TxZenritroIncludeTimeStamp, ReportRS232TxZenritroIncludeAddressByte, ReportRS232TxZenritroAsciiFormat, " & _
                            "ReportRS232TxPoll, " & _
                            "ReportSMSTx, ReportSMSTxZenritroIncludeAccountByte, ReportSMSTxZenritroIncludeTimeStamp, " & _
                            "ReportSMSTxZenritroIncludeZenritroProtocolString, ReportSMSTxZenritroIncludeText, ReportSMSTxPoll, " & _
                            "ReportSMSResponse, ReportCSVIPAuthentication, ReportCameraSnapShotURL " & _
                            "FROM " & PageTable & " WHERE CustomerID = " & cCustomer.CustomerID.ToString


            'Attempt to fill the table
            If FillDataTable(dtOptions, strSQL) Then

                'Look at the results and verify the variables for each control.
                Try

                    ' If the customer has no row, Rows(0) throws, and the Catch below shows that
                    ' as a message.
                    Dim drOptions As DataRow = dtOptions.Rows(0)
                    ' CType throws on a DBNull column, which also lands in the Catch. Setting
                    ' SelectedValue raises SelectedIndexChanged, so for the RS232 and SMS combos
                    ' the loaded value also decides which rows are visible.
                    cboReportMode.SelectedValue = CType(drOptions.Item("ReportMode"), Integer)
                    cboReportManualTest.SelectedValue = CType(drOptions.Item("ReportManualTest"), Integer)
                    cboReportRestore.SelectedValue = CType(drOptions.Item("ReportRestore"), Integer)
                    cboReportOpenClose.SelectedValue = CType(drOptions.Item("ReportOpenClose"), Integer)
                    ' ToString turns a DBNull into an empty string rather than throwing, so the
                    ' text boxes can load a null column.
                    txtReportMainsFailDelay.Text = drOptions.Item("ReportMainsFailDelay").ToString
                    txtReportMainsFailRepeat.Text = drOptions.Item("ReportMainsFailRepeat").ToString
                    cboReportLowBatteryMainUnit.SelectedValue = CType(drOptions.Item("ReportLowBatteryMainUnit"), Integer)
                    cboReportLowBatteryDetector.SelectedValue = CType(drOptions.Item("ReportLowBatteryDetectors"), Integer)
                    ' Setting this value runs cboReportRS232Tx_SelectedIndexChanged, which shows
                    ' either the Zenritro checkboxes or the poll row.
                    cboReportRS232Tx.SelectedValue = CType(drOptions.Item("ReportRS232Tx"), Integer)
                    ' The Object from the row is converted to Boolean implicitly by late binding,
                    ' so a DBNull here throws and goes to the Catch.
                    chkReportRS232TxZenritroIncludeAddressByte.Checked = drOptions.Item("ReportRS232TxZenritroIncludeAddressByte")
                    chkReportRS232TxZenritroIncludeTimeStamp.Checked = drOptions.Item("ReportRS232TxZenritroIncludeTimeStamp")
                    chkReportRS232TxZenritroAsciiFormat.Checked = drOptions.Item("ReportRS232TxZenritroAsciiFormat")
                    ' Setting Text raises TextChanged, which updates the units label next to the
                    ' poll box.
                    txtReportRS232TxPoll.Text = drOptions.Item("ReportRS232TxPoll").ToString
                    cboReportSMSTx.SelectedValue = CType(drOptions.Item("ReportSMSTx"), Integer)
                    chkReportSMSTxZenritroIncludeAccountByte.Checked = drOptions.Item("ReportSMSTxZenritroIncludeAccountByte")
                    chkReportSMSTxZenritroIncludeTimeStamp.Checked = drOptions.Item("ReportSMSTxZenritroIncludeTimeStamp")
                    chkReportSMSTxZenritroIncludeZenritroProtocolString.Checked = drOptions.Item("ReportSMSTxZenritroIncludeZenritroProtocolString")
                    chkReportSMSTxZenritroIncludeText.Checked = drOptions.Item("ReportSMSTxZenritroIncludeText")
                    txtReportSMSTxPoll.Text = drOptions.Item("ReportSMSTxPoll").ToString
                    cboReportSMSResponse.SelectedValue = CType(drOptions.Item("ReportSMSResponse"), Integer)
                    cboReportCSVIPAuthentication.SelectedValue = CType(drOptions.Item("ReportCSVIPAuthentication"), Integer)
                    txtReportCameraSnapShotURL.Text = drOptions.Item("ReportCameraSnapShotURL").ToString

                Catch ex As Exception
                    ' Any failure while copying the row, such as a missing row or a null column,
                    ' ends up here.
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
                End Try

            Else

                ' FillDataTable returned False, so the controls keep whatever they showed before.
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

            'Set data changed flag back to false so we don't give warning that data can be saved (someone has just
            'clicked on this tab for the first time). The other events (control changed events) will always fire
            'before this, so the flag could get set to true by those events.
            blnDataChanged = False

        End If

    End Sub


    ''' <summary>
    ''' Builds one UPDATE for the current customer. A combo whose SelectedValue is Nothing is left
    ''' out, so its column keeps its stored value. The text boxes and checkboxes are always written.
    ''' Every fragment ends with ", ", and the last one is trimmed before the WHERE is added.
    ''' </summary>
    Private Sub UpdateDatabase()


        Dim sbSQL As New StringBuilder

        sbSQL.Append("UPDATE " & PageTable & " SET ")

        ' SelectedValue is Nothing when no item is selected, for example when the bound list is
        ' empty.
        If Not cboReportMode.SelectedValue Is Nothing Then
            sbSQL.Append("ReportMode = " & cboReportMode.SelectedValue.ToString & ", ")
        End If
        If Not cboReportManualTest.SelectedValue Is Nothing Then
            sbSQL.Append("ReportManualTest = " & cboReportManualTest.SelectedValue.ToString & ", ")
        End If
        If Not cboReportRestore.SelectedValue Is Nothing Then
            sbSQL.Append("ReportRestore = " & cboReportRestore.SelectedValue.ToString & ", ")
        End If
        If Not cboReportOpenClose.SelectedValue Is Nothing Then
            sbSQL.Append("ReportOpenClose = " & cboReportOpenClose.SelectedValue.ToString & ", ")
        End If
        ' Numeric text goes in unquoted. KeyPress and Validating keep these boxes to digits within
        ' their ranges.
        sbSQL.Append("ReportMainsFailDelay = " & txtReportMainsFailDelay.Text & ", ")
        sbSQL.Append("ReportMainsFailRepeat = " & txtReportMainsFailRepeat.Text & ", ")
        If Not cboReportLowBatteryMainUnit.SelectedValue Is Nothing Then
            sbSQL.Append("ReportLowBatteryMainUnit = " & cboReportLowBatteryMainUnit.SelectedValue.ToString & ", ")
        End If
        If Not cboReportLowBatteryDetector.SelectedValue Is Nothing Then
            sbSQL.Append("ReportLowBatteryDetectors = " & cboReportLowBatteryDetector.SelectedValue.ToString & ", ")
        End If
        If Not cboReportRS232Tx.SelectedValue Is Nothing Then
            sbSQL.Append("ReportRS232Tx = " & cboReportRS232Tx.SelectedValue.ToString & ", ")
        End If
        ' True.ToString gives the text "True", so the header column is set to True on every save,
        ' whatever the other controls show.
        sbSQL.Append("ReportRS232TxZenritroHeader = " & True.ToString & ", ")
        ' Checked.ToString gives "True" or "False", the same form as the header value above.
        sbSQL.Append("ReportRS232TxZenritroIncludeAddressByte = " & chkReportRS232TxZenritroIncludeAddressByte.Checked.ToString & ", ")
        sbSQL.Append("ReportRS232TxZenritroIncludeTimeStamp = " & chkReportRS232TxZenritroIncludeTimeStamp.Checked.ToString & ", ")
        sbSQL.Append("ReportRS232TxZenritroAsciiFormat = " & chkReportRS232TxZenritroAsciiFormat.Checked.ToString & ", ")
        sbSQL.Append("ReportRS232TxPoll = " & txtReportRS232TxPoll.Text & ", ")
        If Not cboReportSMSTx.SelectedValue Is Nothing Then
            sbSQL.Append("ReportSMSTx = " & cboReportSMSTx.SelectedValue.ToString & ", ")
        End If

        sbSQL.Append("ReportSMSTxZenritroHeader = " & True.ToString & ", ")
        sbSQL.Append("ReportSMSTxZenritroIncludeAccountByte = " & chkReportSMSTxZenritroIncludeAccountByte.Checked.ToString & ", ")
        sbSQL.Append("ReportSMSTxZenritroIncludeTimeStamp = " & chkReportSMSTxZenritroIncludeTimeStamp.Checked.ToString & ", ")
        sbSQL.Append("ReportSMSTxZenritroIncludeZenritroProtocolString = " & chkReportSMSTxZenritroIncludeZenritroProtocolString.Checked.ToString & ", ")
        sbSQL.Append("ReportSMSTxZenritroIncludeText = " & chkReportSMSTxZenritroIncludeText.Checked.ToString & ", ")
        sbSQL.Append("ReportSMSTxPoll = " & txtReportSMSTxPoll.Text & ", ")
        If Not cboReportSMSResponse.SelectedValue Is Nothing Then
            sbSQL.Append("ReportSMSResponse = " & cboReportSMSResponse.SelectedValue.ToString & ", ")
        End If

        If Not cboReportCSVIPAuthentication.SelectedValue Is Nothing Then
            sbSQL.Append("ReportCSVIPAuthentication = " & cboReportCSVIPAuthentication.SelectedValue.ToString & ", ")
        End If
        ' The only quoted value. Single quotes are doubled, so a URL containing O'x is written as
        ' 'O''x'. This fragment is always appended last, so the trim below always removes its
        ' trailing ", ".
        sbSQL.Append("ReportCameraSnapSHotURL = '" & txtReportCameraSnapShotURL.Text.Replace("'", "''") & "', ")

        'Strip off last two characters
        sbSQL.Remove((sbSQL.Length - 2), 2)

        ' The same CustomerID filter as the SELECT, so only the row that was loaded is changed.
        sbSQL.Append(" WHERE CustomerID = " & cCustomer.CustomerID.ToString)

        ' When the update fails the flag is set back to True, so the next SaveFormData tries the
        ' whole update again.
        If Not ExecuteSQLUpdateStatement(sbSQL.ToString) Then
            blnDataChanged = True
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
        End If

    End Sub

    ''' <summary>
    ''' Only ever sets a colour to red and never resets one. It runs once, from Load.
    ''' </summary>
    Private Sub CheckChanges()

        ' The array is indexed by ProductOption. A True entry marks that option for
        ' highlighting in red.
        Dim blnChanged As Boolean() = CheckData.OptionsChanged

        If blnChanged(clsMediMinder4G.ProductOption.ReportMode) = True Then lblReportMode.ForeColor = Color.Red
        If blnChanged(clsMediMinder4G.ProductOption.ReportManualTest) = True Then lblReportManualTest.ForeColor = Color.Red
        If blnChanged(clsMediMinder4G.ProductOption.ReportRestore) = True Then lblReportRestore.ForeColor = Color.Red

        If blnChanged(clsMediMinder4G.ProductOption.ReportMainsFailDelay) = True Then lblReportMainsFailDelay.ForeColor = Color.Red
        If blnChanged(clsMediMinder4G.ProductOption.ReportMainsFailRepeat) = True Then lblReportMainsFailRepeat.ForeColor = Color.Red
        If blnChanged(clsMediMinder4G.ProductOption.ReportLowBatteryMainUnit) = True Then lblReportLowBatteryMainUnit.ForeColor = Color.Red
        If blnChanged(clsMediMinder4G.ProductOption.ReportLowBatteryDetectors) = True Then lblReportLowBatteryDetector.ForeColor = Color.Red
        If blnChanged(clsMediMinder4G.ProductOption.ReportRS232Tx) = True Then lblReportRS232Tx.ForeColor = Color.Red

        ' The header flag colours only the Zenritro group label, because the header has no control
        ' of its own on this page.
        If blnChanged(clsMediMinder4G.ProductOption.ReportRS232TxZenritroHeader) = True Then lblReportRS232TxZenritro.ForeColor = Color.Red
        ' The Zenritro label also turns red when any of its RS232 checkboxes has changed, not only the
        ' header.
        If blnChanged(clsMediMinder4G.ProductOption.ReportRS232TxZenritroIncludeAddressByte) = True Or blnChanged(clsMediMinder4G.ProductOption.ReportRS232TxZenritroIncludeTimeStamp) = True Or blnChanged(clsMediMinder4G.ProductOption.ReportRS232TxZenritroAsciiFormat) = True Then lblReportRS232TxZenritro.ForeColor = Color.Red
        If blnChanged(clsMediMinder4G.ProductOption.ReportRS232TxZenritroIncludeAddressByte) = True Then chkReportRS232TxZenritroIncludeAddressByte.ForeColor = Color.Red
        If blnChanged(clsMediMinder4G.ProductOption.ReportRS232TxZenritroIncludeTimeStamp) = True Then chkReportRS232TxZenritroIncludeTimeStamp.ForeColor = Color.Red
        If blnChanged(clsMediMinder4G.ProductOption.ReportRS232TxZenritroAsciiFormat) = True Then chkReportRS232TxZenritroAsciiFormat.ForeColor = Color.Red

        If blnChanged(clsMediMinder4G.ProductOption.ReportRS232TxPoll) = True Then lblReportRS232TxPoll.ForeColor = Color.Red
        If blnChanged(clsMediMinder4G.ProductOption.ReportSMSTx) = True Then lblReportSMSTx.ForeColor = Color.Red

        If blnChanged(clsMediMinder4G.ProductOption.ReportSMSTxZenritroHeader) = True Then lblReportSMSTxZenritro.ForeColor = Color.Red
        ' The SMS Zenritro label turns red when the account byte, time stamp or text option has
        ' changed.
        If blnChanged(clsMediMinder4G.ProductOption.ReportSMSTxZenritroIncludeAccountByte) = True Or blnChanged(clsMediMinder4G.ProductOption.ReportSMSTxZenritroIncludeTimeStamp) = True Or blnChanged(clsMediMinder4G.ProductOption.ReportSMSTxZenritroIncludeText) = True Then lblReportSMSTxZenritro.ForeColor = Color.Red
        If blnChanged(clsMediMinder4G.ProductOption.ReportSMSTxZenritroIncludeAccountByte) = True Then chkReportSMSTxZenritroIncludeAccountByte.ForeColor = Color.Red
        If blnChanged(clsMediMinder4G.ProductOption.ReportSMSTxZenritroIncludeTimeStamp) = True Then chkReportSMSTxZenritroIncludeTimeStamp.ForeColor = Color.Red
        If blnChanged(clsMediMinder4G.ProductOption.ReportSMSTxZenritroIncludeZenritroProtocolString) = True Then chkReportSMSTxZenritroIncludeZenritroProtocolString.ForeColor = Color.Red
        If blnChanged(clsMediMinder4G.ProductOption.ReportSMSTxZenritroIncludeText) = True Then chkReportSMSTxZenritroIncludeText.ForeColor = Color.Red


        If blnChanged(clsMediMinder4G.ProductOption.ReportSMSTxPoll) = True Then lblReportSMSTxPoll.ForeColor = Color.Red
        If blnChanged(clsMediMinder4G.ProductOption.ReportSMSResponse) = True Then lblReportSMSResponse.ForeColor = Color.Red
        If blnChanged(clsMediMinder4G.ProductOption.ReportCSVIPAuthentication) = True Then lblReportCSVIPAuthentication.ForeColor = Color.Red

    End Sub

    ''' <summary>
    ''' Shared by all five text boxes. Each Enter overwrites it, so it holds the text of the box
    ''' most recently entered, which is the box being validated when focus leaves. The URL box
    ''' captures it too, although it has no Validating handler here.
    ''' </summary>
    Dim strOriginalText As String

    Private Sub EnterTextBoxToBeValidated(sender As Object, e As EventArgs) _
        Handles txtReportMainsFailDelay.Enter, txtReportMainsFailRepeat.Enter, _
                txtReportRS232TxPoll.Enter, txtReportSMSTxPoll.Enter, _
                txtReportCameraSnapShotURL.Enter
        ' Captured on Enter so that CheckData.ValidateNumber receives the box's text from before
        ' editing.
        strOriginalText = DirectCast(sender, TextBox).Text
    End Sub

    ''' <summary>
    ''' Shared by the four numeric boxes. The URL box is not included, so it accepts any character.
    ''' </summary>
    Private Sub NumericTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) _
        Handles txtReportMainsFailDelay.KeyPress, txtReportMainsFailRepeat.KeyPress, _
                txtReportRS232TxPoll.KeyPress, txtReportSMSTxPoll.KeyPress

        ' Enter does not add a character; instead focus goes to the containing control, so the box
        ' is left and its Validating and Validated events run.
        If e.KeyChar = ChrW(Keys.Enter) Then
            DirectCast(sender, TextBox).Parent.Focus()
            ' Marking the key handled stops the text box from processing Enter itself.
            e.Handled = True
            Return
        End If

        ' Characters below a space, such as Backspace (8), still pass, so editing keys work.
        ' Printable non-digits such as '-' or '.' are rejected, so negative or decimal values
        ' cannot be typed.
        If Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar >= " "c Then
            ' Cancel the keypress.
            e.Handled = True
        End If
    End Sub

    Private Sub txtReportMainsFailDelay_Validating(sender As Object, e As CancelEventArgs) _
        Handles txtReportMainsFailDelay.Validating
        ' Cancelling keeps focus in the box until the value is in range, and Validated, and with
        ' it blnDataChanged, is not raised for a rejected value.
        If Not CheckData.ValidateNumber(sender, 1, 24, "Mains Fail Delay can be from 1 to 24 hours.", strOriginalText) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub txtReportMainsFailRepeat_Validating(sender As Object, e As CancelEventArgs) _
        Handles txtReportMainsFailRepeat.Validating
        ' The lower bound is 0 here, where the mains fail delay above starts at 1, because 0
        ' disables the repeat.
        If Not CheckData.ValidateNumber(sender, 0, 24, "Mains Fail Repeat can be from 1 to 24 hours. 0 disables.", strOriginalText) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub txtReportRS232TxPoll_Validating(sender As Object, e As CancelEventArgs) _
        Handles txtReportRS232TxPoll.Validating
        ' The poll value is one byte: 1 to 200 count hours and 201 to 255 count minutes after
        ' subtracting 200, so 230 means 30 minutes.
        If Not CheckData.ValidateNumber(sender, 0, 255, "RS232 Tx Poll can be from 1 to 255." & vbCrLf & "0 disables." & vbCrLf & "1-200 hours." & vbCrLf & "201 to 255 = 1 to 55 minutes.", strOriginalText) Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Validated fires whenever a control is left after passing validation, so just tabbing through
    ''' a control sets the flag even if its value is unchanged.
    ''' </summary>
    Private Sub ControlValidated(sender As Object, e As EventArgs) _
      Handles cboReportMode.Validated, cboReportManualTest.Validated, cboReportRestore.Validated, _
            cboReportOpenClose.Validated, txtReportMainsFailDelay.Validated, txtReportMainsFailRepeat.Validated, _
            cboReportLowBatteryMainUnit.Validated, cboReportLowBatteryDetector.Validated, cboReportRS232Tx.Validated, _
            chkReportRS232TxZenritroIncludeTimeStamp.Validated, chkReportRS232TxZenritroAsciiFormat.Validated, _
            chkReportRS232TxZenritroIncludeAddressByte.Validated, txtReportRS232TxPoll.Validated, cboReportSMSTx.Validated, _
            chkReportSMSTxZenritroIncludeAccountByte.Validated, chkReportSMSTxZenritroIncludeTimeStamp.Validated, _
            chkReportSMSTxZenritroIncludeZenritroProtocolString.Validated, chkReportSMSTxZenritroIncludeText.Validated, _
            txtReportSMSTxPoll.Validated, cboReportSMSResponse.Validated, cboReportCSVIPAuthentication.Validated, txtReportCameraSnapShotURL.Validated
        ' This flag is what SaveFormData tests before calling UpdateDatabase.
        blnDataChanged = True
    End Sub

    ''' <summary>
    ''' Text that is not an integer, including an empty box, is mapped to -1 and shown as "Invalid".
    ''' The first matching Case wins, so 201 shows "1 minute" and 202 to 255 reach the next Case;
    ''' for example, 230 gives 230 - 200 = 30, shown as "30 minutes".
    ''' </summary>
    Private Sub txtReportRS232TxPoll_TextChanged(sender As Object, e As EventArgs) Handles txtReportRS232TxPoll.TextChanged
        Dim intTemp As Integer
        If Not Integer.TryParse(txtReportRS232TxPoll.Text, intTemp) Then
            intTemp = -1
        End If

        Select Case intTemp
            Case 0
                lblReportRS232TxPollUnits.Text = "Disabled"
            Case 1
                lblReportRS232TxPollUnits.Text = "hour"
            Case 2 To 200
                lblReportRS232TxPollUnits.Text = "hours"
            Case 201
                lblReportRS232TxPollUnits.Text = "1 minute"
            Case 201 To 255
                lblReportRS232TxPollUnits.Text = (intTemp - 200).ToString & " minutes"
            Case Is < 0, Is > 255
                lblReportRS232TxPollUnits.Text = "Invalid"
        End Select
    End Sub

    ''' <summary>
    ''' Also fires when RefreshFormData sets SelectedValue. The keys 1 and 3 come from the option
    ''' list bound in FillComboBoxes.
    ''' </summary>
    Private Sub cboReportRS232Tx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboReportRS232Tx.SelectedIndexChanged
        ' CType turns a Nothing SelectedValue into 0, which goes to Case Else and hides both the
        ' Zenritro and poll rows.
        Select Case CType(DirectCast(sender, ComboBox).SelectedValue, Integer)
            Case 1 'Zenritro
                lblReportRS232TxZenritro.Visible = True
                chkReportRS232TxZenritroIncludeAddressByte.Visible = True
                chkReportRS232TxZenritroIncludeTimeStamp.Visible = True
                chkReportRS232TxZenritroAsciiFormat.Visible = True

                lblReportRS232TxPoll.Visible = False
                txtReportRS232TxPoll.Visible = False
                lblReportRS232TxPollUnits.Visible = False

            Case 3 'Message Packs
                lblReportRS232TxZenritro.Visible = False
                chkReportRS232TxZenritroIncludeAddressByte.Visible = False
                chkReportRS232TxZenritroIncludeTimeStamp.Visible = False
                chkReportRS232TxZenritroAsciiFormat.Visible = False

                ' The poll row moves up to the Zenritro label's position so there is no gap where the
                ' hidden Zenritro checkboxes were.
                lblReportRS232TxPoll.Top = lblReportRS232TxZenritro.Top
                ' The text box and units label follow the label's new Top so the three stay on one
                ' line. The Zenritro rows and the poll row are never visible at the same time, so
                ' the moved row cannot overlap them.
                txtReportRS232TxPoll.Top = lblReportRS232TxPoll.Top
                lblReportRS232TxPollUnits.Top = lblReportRS232TxPoll.Top

                lblReportRS232TxPoll.Visible = True
                txtReportRS232TxPoll.Visible = True
                lblReportRS232TxPollUnits.Visible = True

            ' Every other key, including 0 from a Nothing SelectedValue, hides both groups.
            Case Else
                lblReportRS232TxZenritro.Visible = False
                chkReportRS232TxZenritroIncludeAddressByte.Visible = False
                chkReportRS232TxZenritroIncludeTimeStamp.Visible = False
                chkReportRS232TxZenritroAsciiFormat.Visible = False

                lblReportRS232TxPoll.Visible = False
                txtReportRS232TxPoll.Visible = False
                lblReportRS232TxPollUnits.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' Uses the same mapping as the RS232 poll box: 0 is "Disabled", 1 to 200 are hours, and 201 to
    ''' 255 are minutes, so 255 shows "55 minutes".
    ''' </summary>
    Private Sub txtReportSMSTxPoll_TextChanged(sender As Object, e As EventArgs) Handles txtReportSMSTxPoll.TextChanged
        Dim intTemp As Integer
        If Not Integer.TryParse(txtReportSMSTxPoll.Text, intTemp) Then
            intTemp = -1
        End If

        Select Case intTemp
            Case 0
                lblReportSMSTxPollUnits.Text = "Disabled"
            Case 1
                lblReportSMSTxPollUnits.Text = "hour"
            Case 2 To 200
                lblReportSMSTxPollUnits.Text = "hours"
            Case 201
                lblReportSMSTxPollUnits.Text = "1 minute"
            Case 201 To 255
                lblReportSMSTxPollUnits.Text = (intTemp - 200).ToString & " minutes"
            Case Is < 0, Is > 255
                lblReportSMSTxPollUnits.Text = "Invalid"
        End Select
    End Sub

    Private Sub txtReportSMSTxPoll_Validating(sender As Object, e As CancelEventArgs) _
        Handles txtReportSMSTxPoll.Validating
        ' Same 0 to 255 range and byte mapping as the RS232 poll. Cancelling keeps focus in the
        ' box.
        If Not CheckData.ValidateNumber(sender, 0, 255, "SMS Tx Poll can be from 1 to 255." & vbCrLf & "0 disables." & vbCrLf & "1-200 hours." & vbCrLf & "201 to 255 = 1 to 55 minutes.", strOriginalText) Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' As with the RS232 combo, a Nothing SelectedValue becomes 0 through CType and hides both the
    ''' five Zenritro checkboxes and the poll row.
    ''' </summary>
    Private Sub cboReportSMSTx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboReportSMSTx.SelectedIndexChanged
        Select Case CType(DirectCast(sender, ComboBox).SelectedValue, Integer)
            Case 1 'Zenritro
                lblReportSMSTxZenritro.Visible = True
                chkReportSMSTxZenritroIncludeAccountByte.Visible = True
                chkReportSMSTxZenritroIncludeTimeStamp.Visible = True
                chkReportSMSTxZenritroIncludeZenritroProtocolString.Visible = True
                chkReportSMSTxZenritroIncludeText.Visible = True

                lblReportSMSTxPoll.Visible = False
                txtReportSMSTxPoll.Visible = False
                lblReportSMSTxPollUnits.Visible = False

            Case 3 'Message Pack
                lblReportSMSTxZenritro.Visible = False
                chkReportSMSTxZenritroIncludeAccountByte.Visible = False
                chkReportSMSTxZenritroIncludeTimeStamp.Visible = False
                chkReportSMSTxZenritroIncludeZenritroProtocolString.Visible = False
                chkReportSMSTxZenritroIncludeText.Visible = False

                ' The poll row moves up into the space left by the hidden Zenritro checkboxes, the
                ' same as for RS232.
                lblReportSMSTxPoll.Top = lblReportSMSTxZenritro.Top
                ' The text box and units label follow the poll label's new Top, keeping the row on
                ' one line.
                txtReportSMSTxPoll.Top = lblReportSMSTxPoll.Top
                lblReportSMSTxPollUnits.Top = lblReportSMSTxPoll.Top

                lblReportSMSTxPoll.Visible = True
                txtReportSMSTxPoll.Visible = True
                lblReportSMSTxPollUnits.Visible = True

            Case Else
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
