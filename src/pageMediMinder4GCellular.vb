Imports System.ComponentModel
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' Page for a customer's cellular options, backed by one row of tblMediMinder4G keyed on
''' CustomerID. Load must run in this order: set blnFormLoaded, fill the combo lists, load the row,
''' then colour the changed options. RefreshFormData does nothing until blnFormLoaded is set, and
''' SelectedValue needs the lists already bound.
''' </summary>
Public Class pageMediMinder4GCellular
#Region "Variables used by this page"
    ' Used to keep track of whether changes were made to this screen
    Private blnDataChanged As Boolean
    ' Used when Data from lists has been loaded
    Private blnFormLoaded As Boolean
    ''' <summary>
    ''' Text of whichever box last raised Enter. All six boxes share it, so the Validating handlers
    ''' rely on Enter having fired for the same box before passing it to ValidateNumber as the value
    ''' to fall back to.
    ''' </summary>
    Private strOriginalText As String
    ' Name of the table in the database used to store this screens data
    Const PageTable As String = "tblMediMinder4G"
#End Region
#Region "Form Loading/Initializing properties and methods"
    ''' <summary>
    ''' Form Load event.  Initialize the control screens
    ''' If in Design mode, don't load data
    ''' </summary>
    ''' <param name="sender">The object that sent this event</param>
    ''' <param name="e">The arguments sent with this event</param>
    Private Sub pageMediMinder4GCellular_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Indicate that the Form is loaded.
        blnFormLoaded = True
        ' Don't show new fields on older versions.
        If Globals.cCustomer.Version >= 14 Then
            ' 4G and newer
            lblCellularNoiseSuppression.Visible = True
            cboCellularNoiseSuppression.Visible = True
            lblCellularEchoCanceller.Visible = True
            cboCellularEchoCanceller.Visible = True
            lblCellular4GBand.Visible = True
            txtCellular4GBand.Visible = True
            lblCellular3GBand.Visible = True
            cboCellular3GBand.Visible = True
        Else
            ' 3 G Only
            lblCellularNoiseSuppression.Visible = False
            ' Hiding only affects display. RefreshFormData still loads these controls and
            ' UpdateDatabase still writes them, so older units keep the values already stored.
            cboCellularNoiseSuppression.Visible = False
            lblCellularEchoCanceller.Visible = False
            cboCellularEchoCanceller.Visible = False
            lblCellular4GBand.Visible = False
            txtCellular4GBand.Visible = False
            lblCellular3GBand.Visible = False
            cboCellular3GBand.Visible = False
        End If
        ' Fill all of the Combo Boxes
        FillComboBoxes()
        ' Fill this form with the data
        RefreshFormData()
        ' Compare this data to the data in the remediminder
        CheckChanges()
    End Sub

    ''' <summary>
    ''' Saves the data in the page if data was changed
    ''' Called from MainForm when saving modified data
    ''' </summary>
    Public Sub SaveFormData()
        ' end potential edit
        Me.Validate()

        ' if the data on the form changed, update it
        If blnDataChanged Then
            ' Me.Validate above runs Validating and Validated for the focused control, so an edit
            ' still in progress sets blnDataChanged before this test.
            blnDataChanged = False
            UpdateDatabase()
        End If
    End Sub

#Region "Combo Box Loading routines"
    ''' <summary>
    ''' Set list values to DropDown Lists
    ''' </summary>
    Private Sub FillComboBoxes()
        ' Set list values to Combo Boxes
        setComboDataSource(cboCellularMode, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.CellularMode, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        ' Every list is chosen by product model and firmware version, so the same setting can
        ' offer different keys on different units.
        setComboDataSource(cboCellularTransmitLevel, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.CellularTransmitLevel, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboCellularReceiveLevel, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.CellularReceiveLevel, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboCellularNetworkAMR, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.CellularNetworkAMR, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboCellularNoiseSuppression, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.CellularNoiseSuppression, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboCellularEchoCanceller, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.CellularEchoCanceller, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        setComboDataSource(cboCellular3GBand, clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.Cellular3GBand, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
    End Sub

    ''' <summary>
    ''' Set up the datasource of the DropDown Combo Boxes
    ''' </summary>
    ''' <param name="cboComboBox">The DropDown Combo Box to be modified</param>
    ''' <param name="olist">The list to go into the Combo Box</param>
    Public Sub setComboDataSource(cboComboBox As ComboBox, oList As List(Of KeyValuePair(Of Integer, String)))
        ' DisplayMember property of ComboBox to indicate the Contents of the ComboBox
        cboComboBox.DisplayMember = "Value"
        ' ValueMember properyt indicate the Value carried
        cboComboBox.ValueMember = "Key"
        '  Set the Data source of the ComboBox to the List
        cboComboBox.DataSource = oList
    End Sub
#End Region

    ''' <summary>
    ''' Fill this screen's fields with the database information for this screen
    ''' </summary>
    Public Sub RefreshFormData()

        ' Load data if form has been loaded
        If blnFormLoaded Then
            ' Only runs after Load, so a call before the page is shown leaves the controls empty
            ' and the flag untouched.
            Dim DT As New DataTable
            Dim DR As DataRow
            Dim strSQL As String

            ' Query all of database entries
            ' needs to select all fields from database to be displayed
            strSQL = "SELECT CellularAPN, CellularNetworkUser, CellularNetworkPassword, CellularPollTime, CellularMode, CellularTransmitLevel, " _
                              & "CellularReceiveLevel, CellularNetworkAMR, CellularNetworkRateGSM_FR, CellularNetworkRateGSM_EFR, " _
                              & "CellularNetworkRateGSM_HR, CellularNetworkRateAMR_FR, CellularNetworkRateAMR_HR, CellularNetworkRateGSM_AMR_WB, " _
                              & "CellularNetworkRateUMTS_AMR_NB, CellularNetworkRateUMTS_AMR_WB, CellularSidetoneGain, CellularNoiseSuppression, " _
                              & "CellularEchoCanceller, Cellular4GBand, Cellular3GBand " _
                              & "FROM tblMediMinder4G WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString

            ' Use strSql to access the database and fill DG with the returned values
            If ClsDatabase.FillDataTable(DT, strSQL) Then
                ' DT.Rows(0) throws when the customer has no row, and CType throws on a null
                ' column. The message box then reports it.
                Try
                    ' If DT was filled, set data into form
                    DR = DT.Rows(0)
                    ' Fields are set in order. An exception stops the rest, so later controls keep
                    ' whatever they held before.
                    With DR
                        txtCellularAPN.Text = .Item("CellularAPN").ToString
                        txtCellularNetworkUser.Text = .Item("CellularNetworkUser").ToString
                        txtCellularNetworkPassword.Text = .Item("CellularNetworkPassword").ToString
                        txtCellularPollTime.Text = .Item("CellularPollTime").ToString
                        ' The stored integer must be one of the keys in the bound list for the
                        ' combo box to show it.
                        cboCellularMode.SelectedValue = CType(.Item("CellularMode"), Integer)
                        cboCellularTransmitLevel.SelectedValue = CType(.Item("CellularTransmitLevel"), Integer)
                        cboCellularReceiveLevel.SelectedValue = CType(.Item("CellularReceiveLevel"), Integer)
                        cboCellularNetworkAMR.SelectedValue = CType(.Item("CellularNetworkAMR"), Integer)
                        txtCellularSidetoneGain.Text = .Item("CellularSidetoneGain").ToString
                        chkCellularNetworkRateGSM_FR.Checked = CType(.Item("CellularNetworkRateGSM_FR"), Boolean)
                        chkCellularNetworkRateGSM_EFR.Checked = CType(.Item("CellularNetworkRateGSM_EFR"), Boolean)
                        chkCellularNetworkRateGSM_HR.Checked = CType(.Item("CellularNetworkRateGSM_HR"), Boolean)
                        chkCellularNetworkRateAMR_FR.Checked = CType(.Item("CellularNetworkRateAMR_FR"), Boolean)
                        chkCellularNetworkRateAMR_HR.Checked = CType(.Item("CellularNetworkRateAMR_HR"), Boolean)
                        chkCellularNetworkRateGSM_AMR_WB.Checked = CType(.Item("CellularNetworkRateGSM_AMR_WB"), Boolean)
                        chkCellularNetworkRateUMTS_AMR_NB.Checked = CType(.Item("CellularNetworkRateUMTS_AMR_NB"), Boolean)
                        chkCellularNetworkRateUMTS_AMR_WB.Checked = CType(.Item("CellularNetworkRateUMTS_AMR_WB"), Boolean)
                        cboCellularNoiseSuppression.SelectedValue = CType(.Item("CellularNoiseSuppression"), Integer)
                        cboCellularEchoCanceller.SelectedValue = CType(.Item("CellularEchoCanceller"), Integer)
                        ' Stored as text; the key filter allows only hex digits and MaxLength is
                        ' 32.
                        txtCellular4GBand.Text = .Item("Cellular4GBand").ToString
                        cboCellular3GBand.SelectedValue = CType(.Item("Cellular3GBand"), Integer)
                    End With

                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
                End Try
            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            ' Reset DataChanged flag
            blnDataChanged = False
        End If
    End Sub

    ''' <summary>
    ''' Fill database with values from this screen
    ''' </summary>
    Private Sub UpdateDatabase()
        ' Every clause is appended with a trailing ", " so optional clauses can be skipped without
        ' breaking the list.
        Dim strSQL As New StringBuilder
        ' needs to put all fields from database to be updated

        strSQL.Append("UPDATE tblMediMinder4G SET ")
        ' Single quotes are doubled so the text stays inside the SQL literal, e.g. O'Neil is
        ' written as 'O''Neil'.
        strSQL.Append("CellularAPN = '" & txtCellularAPN.Text.Replace("'", "''") & "', ")
        strSQL.Append("CellularNetworkUser = '" & txtCellularNetworkUser.Text.Replace("'", "''") & "', ")
        strSQL.Append("CellularNetworkPassword = '" & txtCellularNetworkPassword.Text.Replace("'", "''") & "', ")
        ' Written as a bare number. The KeyPress handlers drop typed non-digits, and Validating
        ' checks the 0 to 255 range through CheckData.ValidateNumber.
        strSQL.Append("CellularPollTime = " & txtCellularPollTime.Text & ", ")
        ' A combo box with no selection is left out of SET, so that column keeps its stored value.
        If cboCellularMode.SelectedValue IsNot Nothing Then strSQL.Append("CellularMode = " & cboCellularMode.SelectedValue.ToString & ", ")
        If cboCellularTransmitLevel.SelectedValue IsNot Nothing Then strSQL.Append("CellularTransmitLevel = " & cboCellularTransmitLevel.SelectedValue.ToString & ", ")
        If cboCellularReceiveLevel.SelectedValue IsNot Nothing Then strSQL.Append("CellularReceiveLevel = " & cboCellularReceiveLevel.SelectedValue.ToString & ", ")
        If cboCellularNetworkAMR.SelectedValue IsNot Nothing Then strSQL.Append("CellularNetworkAMR = " & cboCellularNetworkAMR.SelectedValue.ToString & ", ")
        ' Boolean.ToString gives True or False, which are inserted as bare words, so the statement
        ' relies on the database accepting them as boolean values.
        strSQL.Append("CellularNetworkRateGSM_FR = " & chkCellularNetworkRateGSM_FR.Checked.ToString & ", ")
        strSQL.Append("CellularNetworkRateGSM_EFR = " & chkCellularNetworkRateGSM_EFR.Checked.ToString & ", ")
        strSQL.Append("CellularNetworkRateGSM_HR = " & chkCellularNetworkRateGSM_HR.Checked.ToString & ", ")
        strSQL.Append("CellularNetworkRateAMR_FR = " & chkCellularNetworkRateAMR_FR.Checked.ToString & ", ")
        strSQL.Append("CellularNetworkRateAMR_HR = " & chkCellularNetworkRateAMR_HR.Checked.ToString & ", ")
        strSQL.Append("CellularNetworkRateGSM_AMR_WB = " & chkCellularNetworkRateGSM_AMR_WB.Checked.ToString & ", ")
        strSQL.Append("CellularNetworkRateUMTS_AMR_NB = " & chkCellularNetworkRateUMTS_AMR_NB.Checked.ToString & ", ")
        strSQL.Append("CellularNetworkRateUMTS_AMR_WB = " & chkCellularNetworkRateUMTS_AMR_WB.Checked.ToString & ", ")
        ' Same rule as the poll time: a bare number kept to 0 to 255 by Validating.
        strSQL.Append("CellularSidetoneGain = " & txtCellularSidetoneGain.Text & ", ")
        If cboCellularNoiseSuppression.SelectedValue IsNot Nothing Then strSQL.Append("CellularNoiseSuppression = " & cboCellularNoiseSuppression.SelectedValue.ToString & ", ")
        If cboCellularEchoCanceller.SelectedValue IsNot Nothing Then strSQL.Append("CellularEchoCanceller = " & cboCellularEchoCanceller.SelectedValue.ToString & ", ")
        If cboCellular3GBand.SelectedValue IsNot Nothing Then strSQL.Append("Cellular3GBand = " & cboCellular3GBand.SelectedValue.ToString & ", ")
        ' This clause is unconditional and last, so the Remove below always strips a real ", ",
        ' e.g. "Cellular4GBand = 'A1', " becomes "Cellular4GBand = 'A1'".
        strSQL.Append("Cellular4GBand = '" & txtCellular4GBand.Text.Replace("'", "''") & "', ")

        ' Remove the trailing comma and space
        strSQL.Remove(strSQL.Length - 2, 2)

        ' The leading space keeps WHERE apart from the last value once the separator is removed.
        strSQL.Append(" WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString)

        ' Save data in database
        If (Not ClsDatabase.ExecuteSQLUpdateStatement(strSQL.ToString)) Then
            ' A failure is reported here, and blnDataChanged is set again so a later save retries.
            blnDataChanged = True
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
        End If
    End Sub

    ''' <summary>
    ''' Highlight values that differ between form and database.
    ''' </summary>
    Private Sub CheckChanges()
        ' Get array of changed flags. (8 options follow flag)
        Dim intFlagArray As Boolean() = CheckData.OptionsChanged

        ' FLags are ZERO based
        If intFlagArray(0) Then lblCellularAPN.ForeColor = Color.Red
        ' The index is the position in CheckData.OptionsChanged, not the order on screen: 3 is the
        ' 4G band, 8 sidetone gain, 9 noise suppression, 10 echo canceller, 11 network AMR, 12 to
        ' 19 the rate boxes, and 20 the 3G band. The array needs at least 21 entries or this
        ' throws.
        If intFlagArray(1) Then lblCellularNetworkUser.ForeColor = Color.Red
        If intFlagArray(2) Then lblCellularNetworkPassword.ForeColor = Color.Red
        If intFlagArray(4) Then lblCellularPollTime.ForeColor = Color.Red
        If intFlagArray(5) Then lblCellularMode.ForeColor = Color.Red
        If intFlagArray(6) Then lblCellularTransmitLevel.ForeColor = Color.Red
        If intFlagArray(7) Then lblCellularReceiveLevel.ForeColor = Color.Red
        If intFlagArray(11) Then lblCellularNetworkAMR.ForeColor = Color.Red
        If intFlagArray(8) Then lblCellularSidetoneGain.ForeColor = Color.Red
        ' The rate check boxes have no label of their own, so their own text turns red.
        If intFlagArray(12) Then chkCellularNetworkRateGSM_FR.ForeColor = Color.Red
        If intFlagArray(13) Then chkCellularNetworkRateGSM_EFR.ForeColor = Color.Red
        If intFlagArray(14) Then chkCellularNetworkRateGSM_HR.ForeColor = Color.Red
        If intFlagArray(15) Then chkCellularNetworkRateAMR_FR.ForeColor = Color.Red
        If intFlagArray(16) Then chkCellularNetworkRateAMR_HR.ForeColor = Color.Red
        If intFlagArray(17) Then chkCellularNetworkRateGSM_AMR_WB.ForeColor = Color.Red
        If intFlagArray(18) Then chkCellularNetworkRateUMTS_AMR_NB.ForeColor = Color.Red
        If intFlagArray(19) Then chkCellularNetworkRateUMTS_AMR_WB.ForeColor = Color.Red

        ' These four may be hidden on older firmware; their flags are still applied, so they show
        ' red once visible.
        If intFlagArray(9) Then lblCellularNoiseSuppression.ForeColor = Color.Red
        If intFlagArray(10) Then lblCellularEchoCanceller.ForeColor = Color.Red
        If intFlagArray(3) Then lblCellular4GBand.ForeColor = Color.Red
        If intFlagArray(20) Then lblCellular3GBand.ForeColor = Color.Red
    End Sub

#End Region
#Region "Events that effect validation"
    ''' <summary>
    ''' Text Box event to store current text
    ''' </summary>
    ''' <param name="sender">The object that sent this event</param>
    ''' <param name="e">The arguments sent with this event</param>
    Private Sub EnterTextBoxToBeValidated(sender As Object, e As EventArgs) Handles txtCellularAPN.Enter,
                                                                                    txtCellularNetworkUser.Enter,
                                                                                    txtCellularNetworkPassword.Enter,
                                                                                    txtCellularPollTime.Enter,
                                                                                    txtCellular4GBand.Enter,
                                                                                    txtCellularSidetoneGain.Enter
        ' save original text
        strOriginalText = CType(sender, TextBox).Text
    End Sub

    ''' <summary>
    ''' Validate that data entered into text box fields are numbers
    ''' </summary>
    ''' <param name="sender">The object that sent this event</param>
    ''' <param name="e">The arguments sent with this event</param>
    Private Sub NumericTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCellularPollTime.KeyPress,
                                                                                          txtCellularSidetoneGain.KeyPress
        ' if user pressed enter, send focus to parent tab
        ' then don't let it be processed (Causes button as default on form)
        If e.KeyChar = Chr(Keys.Enter) Then
            ' Focusing the parent makes the text box lose focus, so Validating and Validated run.
            ' Marking the key handled stops Enter from reaching the form's default button.
            CType(sender, TextBox).Parent.Focus()
            e.Handled = True
            ' Characters below space, such as Backspace and the Ctrl-C, Ctrl-V and Ctrl-Z codes,
            ' pass the test below. A paste arrives as one control character, so pasted text is not
            ' checked by any KeyPress handler, only by Validating where there is one.
            Exit Sub
        End If

        ' if not a digit and not a command key
        ' (command keys <Ctl-V>, <Ctl-C>, <Ctl-Z>
        ' unhandled and invalid key, set it as handled (ie. not entered)
        If (Not Char.IsDigit(e.KeyChar)) AndAlso (e.KeyChar >= " "c) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Validate that data entered into alpha numeric text box fields are letters, digits
    ''' </summary>
    ''' <param name="sender">The object that sent this event</param>
    ''' <param name="e">The arguments sent with this event</param>
    Private Sub AlphaNumericTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCellularNetworkPassword.KeyPress,
                                                                                                  txtCellularPollTime.KeyPress,
                                                                                                  txtCellularSidetoneGain.KeyPress
        ' if user pressed enter, send focus to parent tab
        ' then don't let it be processed (Causes button as default on form)
        If e.KeyChar = Chr(Keys.Enter) Then
            ' The pattern is a character class tested against a one-character string, so only
            ' letters and digits get through.
            CType(sender, TextBox).Parent.Focus()
            e.Handled = True
            Exit Sub
        End If

        ' if not a Digit Or Letter  and not a command key
        ' (command keys <Ctl-V>, <Ctl-C>, <Ctl-Z>
        ' unhandled and invalid key, set it as handled (ie. not entered)
        If (Not CheckRegEx("[a-zA-Z0-9]", e.KeyChar)) AndAlso (e.KeyChar >= " "c) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Validate that data entered into hex text box fields are Hex characters (0-9, a-f, A-F)
    ''' </summary>
    ''' <param name="sender">The object that sent this event</param>
    ''' <param name="e">The arguments sent with this event</param>
    Private Sub HexTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCellular4GBand.KeyPress

        ' if user pressed enter, send focus to parent tab
        ' then don't let it be processed (Causes button as default on form)
        If e.KeyChar = Chr(Keys.Enter) Then
            ' The 4G band accepts only hex digits 0-9, a-f and A-F as typed characters.
            CType(sender, TextBox).Parent.Focus()
            e.Handled = True
            Exit Sub
        End If

        ' if not a Hex Digit and not a command key
        ' (command keys <Ctl-V>, <Ctl-C>, <Ctl-Z>
        ' unhandled and invalid key, set it as handled (ie. not entered)
        If (Not CheckRegEx("[a-fA-F0-9]", e.KeyChar)) AndAlso (e.KeyChar >= " "c) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Key press handler that accepts every key
    ''' </summary>
    ''' <param name="sender">The object that sent this event</param>
    ''' <param name="e">The arguments sent with this event</param>
    Private Sub NetworkPasswordTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCellularPollTime.KeyPress,
                                                                                                  txtCellularSidetoneGain.KeyPress
    End Sub

    ''' <summary>
    ''' Validate that data entered into network user text box is letters, digits, '.' or '@'
    ''' </summary>
    ''' <param name="sender">The object that sent this event</param>
    ''' <param name="e">The arguments sent with this event</param>
    Private Sub NetworkUserTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCellularNetworkUser.KeyPress
        ' if user pressed enter, send focus to parent tab
        ' then don't let it be processed (Causes button as default on form)
        If e.KeyChar = Chr(Keys.Enter) Then
            ' The network user accepts letters, digits, '.' and '@'; inside the class '.' is a
            ' literal dot.
            CType(sender, TextBox).Parent.Focus()
            e.Handled = True
            Exit Sub
        End If

        ' if not an alnum and not a few valid characters (. and @) and not a command key
        ' (command keys <Ctl-V>, <Ctl-C>, <Ctl-Z>
        ' unhandled and invalid key, set it as handled (ie. not entered)
        If (Not CheckRegEx("[a-zA-Z0-9.@]", e.KeyChar)) AndAlso (e.KeyChar >= " "c) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Validate the Text Box contents and does not allow focus to change until data
    ''' is valid or reset data to original data.
    ''' </summary>
    ''' <param name="sender">The object that sent this event</param>
    ''' <param name="e">The arguments sent with this event</param>
    Private Sub txtCellularSidetoneGain_Validating(sender As Object, e As CancelEventArgs) Handles txtCellularSidetoneGain.Validating
        ' Validate the Minimum of 0 and Maximum of 255 and an Integer value.
        If Not CheckData.ValidateNumber(CType(sender, TextBox), 0, 255, "Cellular Sidetone Gain can be from 0 to 255.", strOriginalText) Then
            ' Cancel keeps focus in the box until the value passes. MaxLength 4 allows up to 9999,
            ' so values from 256 to 9999 are caught here, not by the length limit.
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Validate the Text Box contents and does not allow focus to change until data
    ''' is valid or reset data to original data.
    ''' </summary>
    ''' <param name="sender">The object that sent this event</param>
    ''' <param name="e">The arguments sent with this event</param>
    Private Sub txtCellularPollTime_Validating(sender As Object, e As CancelEventArgs) Handles txtCellularPollTime.Validating
        ' Validate the Minimum of 0 and Maximum of 255 and an Integer value.
        If Not CheckData.ValidateNumber(CType(sender, TextBox), 0, 255, "Cellular Poll Time can be from 0 to 255.", strOriginalText) Then
            ' MaxLength 3 allows up to 999, so values from 256 to 999 are caught here, not by the
            ' length limit.
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Validated event for controls on form.
    ''' </summary>
    ''' <param name="sender">The object that sent this event</param>
    ''' <param name="e">The arguments sent with this event</param>
    Private Sub ControlValidated(sender As Object, e As EventArgs) Handles txtCellularAPN.Validated,
                                                                           txtCellularNetworkUser.Validated,
                                                                           txtCellularNetworkPassword.Validated,
                                                                           txtCellularPollTime.Validated,
                                                                           txtCellular4GBand.Validated,
                                                                           txtCellularSidetoneGain.Validated,
                                                                           cboCellularMode.Validated,
                                                                           cboCellularTransmitLevel.Validated,
                                                                           cboCellularReceiveLevel.Validated,
                                                                           cboCellularNetworkAMR.Validated,
                                                                           cboCellularEchoCanceller.Validated,
                                                                           cboCellularNoiseSuppression.Validated,
                                                                           cboCellular3GBand.Validated,
                                                                           chkCellularNetworkRateGSM_FR.Validated,
                                                                           chkCellularNetworkRateGSM_EFR.Validated,
                                                                           chkCellularNetworkRateGSM_HR.Validated,
                                                                           chkCellularNetworkRateAMR_FR.Validated,
                                                                           chkCellularNetworkRateAMR_HR.Validated,
                                                                           chkCellularNetworkRateGSM_AMR_WB.Validated,
                                                                           chkCellularNetworkRateUMTS_AMR_NB.Validated,
                                                                           chkCellularNetworkRateUMTS_AMR_WB.Validated

        ' Flag that a change has occured (Frees you of the need to check)
        blnDataChanged = True
    End Sub
#End Region
#Region "Helper Methods"
    ''' <summary>
    ''' Function used to check characters on a keypressed event using RegEx strings
    ''' </summary>
    ''' <param name="RegExText">The text of the RegEx Expression to use to check</param>
    ''' <param name="Text">The text to be checked</param>
    ''' <returns></returns>
    Private Function CheckRegEx(RegExText As String, Text As String) As Boolean
        ' create the regular expression
        Dim oRegEx As New Regex(RegExText)

        ' test to see if the text matches the regular expression
        If oRegEx.IsMatch(Text) Then
            ' A new Regex is built for every key press. Because the pattern is unanchored, with a
            ' longer Text this would be true if any single character matched.
            Return True
        Else
            Return False
        End If
    End Function

#End Region
End Class
