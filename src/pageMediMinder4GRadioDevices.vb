' Edits the radio key and radio detector settings for the current customer. There are eight of
' each, and each has a hex ID code text box and an option combo box. On load the page builds
' 1-based arrays over the designer controls, binds every combo to an option list for the
' customer's model and version, and reads the customer's row from tblMediMinder4GRadio. It then
' turns red the labels whose entries CheckData.OptionsChanged flags. Leaving any of these controls
' sets blnDataChanged, and SaveFormData writes all thirty-two columns back in one UPDATE when that
' flag is set. The handlers keep each ID code and its option in step: a non-empty code forces a
' non-zero option, and option 0 empties the code.
Imports System.ComponentModel

Public Class pageMediMinder4GRadioDevices


    Private Const PageTable As String = "tblMediMinder4GRadio"
    ''' <summary>
    ''' Set by every Validated handler below and cleared by SaveFormData and RefreshFormData;
    ''' UpdateDatabase sets it again if the write fails.
    ''' </summary>
    Private blnDataChanged As Boolean
    ''' <summary>
    ''' RefreshFormData does nothing until this is True, so the arrays and combo lists exist before
    ''' any data is placed in them.
    ''' </summary>
    Private blnFormLoaded As Boolean
    ''' <summary>
    ''' One value is shared by all sixteen ID code boxes. This works because only the focused box's
    ''' Enter and Validating events touch it.
    ''' </summary>
    Private strOriginalText As String

    ''' <summary>
    ''' Declared with upper bound 8 and filled from index 1, so slot numbers 1 to 8 match the column
    ''' numbers; index 0 stays Nothing.
    ''' </summary>
    Dim txtRadioKeyCode(8) As TextBox
    Dim txtRadioDetectorCode(8) As TextBox
    Dim cboRadioKeyOption(8) As ComboBox
    Dim cboRadioDetectorOption(8) As ComboBox

    Private Sub pageMediMinderRadioDevices_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Set before RefreshFormData runs, since that method returns early while this is False.
        blnFormLoaded = True

        ' The order matters: FillComboBoxes reads the arrays, and RefreshFormData sets
        ' SelectedValue, which only matches once each combo has its data source.
        CreateIndexes()
        FillComboBoxes()
        RefreshFormData()
        CheckChanges()
    End Sub

    Public Sub SaveFormData()
        ' Save any data that has been entered, even if the focus is still in a control
        ' that should be validated/saved.

        Me.ActiveControl = Nothing ' Force any validation

        ' Clearing ActiveControl above raises Validating and Validated on the focused box, which
        ' sets blnDataChanged for an edit still in progress. The flag is set again when the
        ' update fails.
        If blnDataChanged Then
            blnDataChanged = False
            UpdateDatabase()
        End If
    End Sub

    ''' <summary>
    ''' Maps slot numbers to controls so later code can build a column name and pick the control
    ''' from the same counter.
    ''' </summary>
    Private Sub CreateIndexes()
        ' Create indexes that for looping through tables etc
        txtRadioKeyCode(1) = txtRadioKey1IDCode
        txtRadioKeyCode(2) = txtRadioKey2IDCode
        txtRadioKeyCode(3) = txtRadioKey3IDCode
        txtRadioKeyCode(4) = txtRadioKey4IDCode
        txtRadioKeyCode(5) = txtRadioKey5IDCode
        txtRadioKeyCode(6) = txtRadioKey6IDCode
        txtRadioKeyCode(7) = txtRadioKey7IDCode
        txtRadioKeyCode(8) = txtRadioKey8IDCode

        txtRadioDetectorCode(1) = txtRadioDetector1IDCode
        txtRadioDetectorCode(2) = txtRadioDetector2IDCode
        txtRadioDetectorCode(3) = txtRadioDetector3IDCode
        txtRadioDetectorCode(4) = txtRadioDetector4IDCode
        txtRadioDetectorCode(5) = txtRadioDetector5IDCode
        txtRadioDetectorCode(6) = txtRadioDetector6IDCode
        txtRadioDetectorCode(7) = txtRadioDetector7IDCode
        txtRadioDetectorCode(8) = txtRadioDetector8IDCode

        cboRadioKeyOption(1) = cboRadioKey1Option
        cboRadioKeyOption(2) = cboRadioKey2Option
        cboRadioKeyOption(3) = cboRadioKey3Option
        cboRadioKeyOption(4) = cboRadioKey4Option
        cboRadioKeyOption(5) = cboRadioKey5Option
        cboRadioKeyOption(6) = cboRadioKey6Option
        cboRadioKeyOption(7) = cboRadioKey7Option
        cboRadioKeyOption(8) = cboRadioKey8Option

        cboRadioDetectorOption(1) = cboRadioDetector1Option
        cboRadioDetectorOption(2) = cboRadioDetector2Option
        cboRadioDetectorOption(3) = cboRadioDetector3Option
        cboRadioDetectorOption(4) = cboRadioDetector4Option
        cboRadioDetectorOption(5) = cboRadioDetector5Option
        cboRadioDetectorOption(6) = cboRadioDetector6Option
        cboRadioDetectorOption(7) = cboRadioDetector7Option
        cboRadioDetectorOption(8) = cboRadioDetector8Option

    End Sub

    ''' <summary>
    ''' Every key combo gets the list built for RadioKey1Option, and every detector combo gets the
    ''' list for RadioDetector1Option. getOptionsList is called anew for each box.
    ''' </summary>
    Private Sub FillComboBoxes()
        'Fill the various combo boxes with appropriate data

        For i As Integer = 1 To 8 ' Options are 1 based.
            setComboDataSource(cboRadioKeyOption(i), clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.RadioKey1Option, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
            setComboDataSource(cboRadioDetectorOption(i), clsMediMinder4G.getOptionsList(clsMediMinder4G.ProductOption.RadioDetector1Option, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        Next
    End Sub

    ''' <summary>
    ''' DisplayMember and ValueMember are set before DataSource, so binding shows each pair's Value
    ''' text at once. SelectedValue then returns the Integer Key, which the other handlers convert
    ''' with CInt.
    ''' </summary>
    Public Sub setComboDataSource(ByVal cboComboBox As ComboBox, ByVal oList As List(Of KeyValuePair(Of Integer, String)))
        cboComboBox.DisplayMember = "Value"
        cboComboBox.ValueMember = "Key"
        cboComboBox.DataSource = oList
    End Sub


    Public Sub RefreshFormData()
        If blnFormLoaded Then
            Dim dt As New DataTable
            Dim oRow As DataRow
            Dim sSQL As String
            Dim strColumnName As String

            ' Expects one row per customer, and only the first row returned is read.
            sSQL = "SELECT * from tblMediMinder4GRadio WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString

            If clsDatabase.FillDataTable(dt, sSQL) Then
                Try
                    ' With no row for the customer, Rows(0) throws and the catch shows the
                    ' message. A DBNull option column fails CInt the same way, which leaves the
                    ' remaining slots unfilled.
                    oRow = dt.Rows(0)

                    For i = 1 To 8
                        ' For example, i = 3 gives "RadioKey3IDCode" here and "RadioKey3Option"
                        ' below.
                        strColumnName = "RadioKey" & i & "IDCode"
                        txtRadioKeyCode(i).Text = oRow(strColumnName).ToString

                        strColumnName = "RadioDetector" & i & "IDCode"
                        txtRadioDetectorCode(i).Text = oRow(strColumnName).ToString

                        ' Now the options
                        strColumnName = "RadioKey" & i & "Option"
                        ' Setting SelectedValue raises SelectedIndexChanged. When the stored
                        ' option is 0, that handler empties the ID code box that was filled just
                        ' above.
                        cboRadioKeyOption(i).SelectedValue = CInt(oRow(strColumnName))

                        strColumnName = "RadioDetector" & i & "Option"
                        cboRadioDetectorOption(i).SelectedValue = CInt(oRow(strColumnName))
                    Next

                    oRow = Nothing
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
                End Try
            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            ' All other data has been filled so reset the datachanged flag
            blnDataChanged = False ' Reset the Data Change flag
        End If
    End Sub

    ''' <summary>
    ''' Writes every slot in one statement, whether or not that slot was edited, and only for the
    ''' current customer's row.
    ''' </summary>
    Private Sub UpdateDatabase()
        ' Update the radio devices SQL table with the new data 
        Dim strSQL, strColumnName, strIDCodeValue As String
        Dim i, intOptionValue As Integer

        strSQL = "UPDATE tblMediMinder4GRadio SET "
        For i = 1 To 8
            ' First the Key table
            ' If there is no value for the ID Code then also blank out the Option
            strIDCodeValue = txtRadioKeyCode(i).Text

            ' An empty code always stores option 0, whatever the combo shows, so the table never
            ' holds an option without a code.
            If strIDCodeValue = "" Then
                intOptionValue = 0
            Else
                intOptionValue = CInt(cboRadioKeyOption(i).SelectedValue)
            End If

            ' Now do the table update
            strColumnName = "RadioKey" & i & "IDCode"
            ' Single quotes are doubled so the code stays inside its SQL string literal. Slot 1
            ' with code 1A2B and option 3 adds "RadioKey1IDCode = '1A2B', RadioKey1Option = 3, ".
            strSQL = strSQL & strColumnName & " = '" & strIDCodeValue.Replace("'", "''") & "', "


            strColumnName = "RadioKey" & i & "Option"
            strSQL = strSQL & strColumnName & " = " & intOptionValue.ToString & ", "

            strColumnName = "RadioKey" & i & "Type"

            ' Now the Detector Table

            ' If there is no value for the ID Code then also blank out the Option
            strIDCodeValue = txtRadioDetectorCode(i).Text

            If strIDCodeValue = "" Then
                intOptionValue = 0
            Else
                intOptionValue = CInt(cboRadioDetectorOption(i).SelectedValue)
            End If

            ' Now do the table update
            strColumnName = "RadioDetector" & i & "IDCode"
            strSQL = strSQL & strColumnName & " = '" & strIDCodeValue.Replace("'", "''") & "', "


            strColumnName = "RadioDetector" & i & "Option"
            strSQL = strSQL & strColumnName & " = " & intOptionValue.ToString & ", "

            strColumnName = "RadioDetector" & i & "Type"

        Next
        ' Each assignment ends in ", ", so removing the last two characters leaves a valid SET
        ' list before the WHERE clause.
        strSQL = strSQL.Remove(strSQL.Length - 2) & " WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString

        If Not clsDatabase.ExecuteSQLUpdateStatement(strSQL) Then
            ' Setting the flag again means the next SaveFormData retries the whole update.
            blnDataChanged = True
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
        End If

    End Sub

    ''' <summary>
    ''' Runs once at load. Labels are only ever set red here and nothing restores their colour.
    ''' </summary>
    Private Sub CheckChanges()
        ' Highlight the labels of any options that have changed
        Dim blnOptionsChanged() As Boolean = CheckData.OptionsChanged

        ' Indices 92 to 99 map to key ID codes 1 to 8, and 100 to 107 map to key options 1 to 8.
        If blnOptionsChanged(92) Then
            lblRadioKey1IDCode.ForeColor = Color.Red
        End If
        If blnOptionsChanged(93) Then
            lblRadioKey2IDCode.ForeColor = Color.Red
        End If
        If blnOptionsChanged(94) Then
            lblRadioKey3IDCode.ForeColor = Color.Red
        End If
        If blnOptionsChanged(95) Then
            lblRadioKey4IDCode.ForeColor = Color.Red
        End If
        If blnOptionsChanged(96) Then
            lblRadioKey5IDCode.ForeColor = Color.Red
        End If
        If blnOptionsChanged(97) Then
            lblRadioKey6IDCode.ForeColor = Color.Red
        End If
        If blnOptionsChanged(98) Then
            lblRadioKey7IDCode.ForeColor = Color.Red
        End If
        If blnOptionsChanged(99) Then
            lblRadioKey8IDCode.ForeColor = Color.Red
        End If
        If blnOptionsChanged(100) Then
            lblRadioKey1Option.ForeColor = Color.Red
        End If
        If blnOptionsChanged(101) Then
            lblRadioKey2Option.ForeColor = Color.Red
        End If
        If blnOptionsChanged(102) Then
            lblRadioKey3Option.ForeColor = Color.Red
        End If
        If blnOptionsChanged(103) Then
            lblRadioKey4Option.ForeColor = Color.Red
        End If
        If blnOptionsChanged(104) Then
            lblRadioKey5Option.ForeColor = Color.Red
        End If
        If blnOptionsChanged(105) Then
            lblRadioKey6Option.ForeColor = Color.Red
        End If
        If blnOptionsChanged(106) Then
            lblRadioKey7Option.ForeColor = Color.Red
        End If
        If blnOptionsChanged(107) Then
            lblRadioKey8Option.ForeColor = Color.Red
        End If
        ' Indices 116 to 123 map to detector ID codes 1 to 8, and 124 to 131 map to detector
        ' options 1 to 8.
        If blnOptionsChanged(116) Then
            lblRadioDetector1IDCode.ForeColor = Color.Red
        End If
        If blnOptionsChanged(117) Then
            lblRadioDetector2IDCode.ForeColor = Color.Red
        End If
        If blnOptionsChanged(118) Then
            lblRadioDetector3IDCode.ForeColor = Color.Red
        End If
        If blnOptionsChanged(119) Then
            lblRadioDetector4IDCode.ForeColor = Color.Red
        End If
        If blnOptionsChanged(120) Then
            lblRadioDetector5IDCode.ForeColor = Color.Red
        End If
        If blnOptionsChanged(121) Then
            lblRadioDetector6IDCode.ForeColor = Color.Red
        End If
        If blnOptionsChanged(122) Then
            lblRadioDetector7IDCode.ForeColor = Color.Red
        End If
        If blnOptionsChanged(123) Then
            lblRadioDetector8IDCode.ForeColor = Color.Red
        End If
        If blnOptionsChanged(124) Then
            lblRadioDetector1Option.ForeColor = Color.Red
        End If
        If blnOptionsChanged(125) Then
            lblRadioDetector2Option.ForeColor = Color.Red
        End If
        If blnOptionsChanged(126) Then
            lblRadioDetector3Option.ForeColor = Color.Red
        End If
        If blnOptionsChanged(127) Then
            lblRadioDetector4Option.ForeColor = Color.Red
        End If
        If blnOptionsChanged(128) Then
            lblRadioDetector5Option.ForeColor = Color.Red
        End If
        If blnOptionsChanged(129) Then
            lblRadioDetector6Option.ForeColor = Color.Red
        End If
        If blnOptionsChanged(130) Then
            lblRadioDetector7Option.ForeColor = Color.Red
        End If
        If blnOptionsChanged(131) Then
            lblRadioDetector8Option.ForeColor = Color.Red
        End If
    End Sub


    ' *** Data Changed Event Handlers

    Private Sub EnterTextBoxToBeValidated(sender As Object, e As EventArgs) Handles txtRadioKey1IDCode.Enter, txtRadioKey2IDCode.Enter, txtRadioKey3IDCode.Enter, txtRadioKey4IDCode.Enter, txtRadioKey5IDCode.Enter, txtRadioKey6IDCode.Enter, txtRadioKey7IDCode.Enter, txtRadioKey8IDCode.Enter, txtRadioDetector1IDCode.Enter, txtRadioDetector2IDCode.Enter, txtRadioDetector3IDCode.Enter, txtRadioDetector4IDCode.Enter, txtRadioDetector5IDCode.Enter, txtRadioDetector6IDCode.Enter, txtRadioDetector7IDCode.Enter, txtRadioDetector8IDCode.Enter
        ' Captured on Enter so the Validating handler can pass the value from before this edit.
        strOriginalText = DirectCast(sender, TextBox).Text ' Save the original text so it can be restored by the validation routine if necessary
    End Sub

    Private Sub NumericTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRadioKey1IDCode.KeyPress, txtRadioKey2IDCode.KeyPress, txtRadioKey3IDCode.KeyPress, txtRadioKey4IDCode.KeyPress, txtRadioKey5IDCode.KeyPress, txtRadioKey6IDCode.KeyPress, txtRadioKey7IDCode.KeyPress, txtRadioKey8IDCode.KeyPress, txtRadioDetector1IDCode.KeyPress, txtRadioDetector2IDCode.KeyPress, txtRadioDetector3IDCode.KeyPress, txtRadioDetector4IDCode.KeyPress, txtRadioDetector5IDCode.KeyPress, txtRadioDetector6IDCode.KeyPress, txtRadioDetector7IDCode.KeyPress, txtRadioDetector8IDCode.KeyPress
        ' Upper-casing comes first, so lower-case a to f pass the pattern test below and are
        ' stored as capitals.
        e.KeyChar = Char.ToUpper(e.KeyChar)

        ' Check for Enter key first. Enter key is valid.
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Enter is a control character and would pass the test below, so it is handled first.
            ' Focusing the parent takes focus from the box, which raises Validating and Validated
            ' as leaving it would.
            DirectCast(sender, TextBox).Parent.Focus() ' Move focus to the parent control so the validation occurs
            e.Handled = True
            Exit Sub
        End If

        ' Now test the character to see if the character is valid.
        If Not e.KeyChar Like "[0-9A-F]" Then   'If the character is not a number or hex digit
            ' Characters below a space, such as Backspace, still reach the box; any other
            ' character outside 0-9 and A-F is dropped.
            If e.KeyChar >= " "c Then             ' -but except, if it is a control character (e.g., Delete, Backspace),
                e.Handled = True        ' Then reject it.
            End If
        End If
    End Sub

    Private Sub txtRadioIDCode_Validating(sender As Object, e As CancelEventArgs) Handles txtRadioKey1IDCode.Validating, txtRadioKey2IDCode.Validating, txtRadioKey3IDCode.Validating, txtRadioKey4IDCode.Validating, txtRadioKey5IDCode.Validating, txtRadioKey6IDCode.Validating, txtRadioKey7IDCode.Validating, txtRadioKey8IDCode.Validating, txtRadioDetector1IDCode.Validating, txtRadioDetector2IDCode.Validating, txtRadioDetector3IDCode.Validating, txtRadioDetector4IDCode.Validating, txtRadioDetector5IDCode.Validating, txtRadioDetector6IDCode.Validating, txtRadioDetector7IDCode.Validating, txtRadioDetector8IDCode.Validating
        ' Cancelling keeps focus in the box, and Validated, and with it blnDataChanged, is not
        ' raised for this box.
        If Not CheckData.ValidateHexRadioIDCode(DirectCast(sender, TextBox), 8, strOriginalText) Then e.Cancel = True
    End Sub

    Private Sub ControlValidated(sender As Object, e As EventArgs) Handles cboRadioKey1Option.Validated, cboRadioKey2Option.Validated, cboRadioKey3Option.Validated, cboRadioKey4Option.Validated, cboRadioKey5Option.Validated, cboRadioKey6Option.Validated, cboRadioKey7Option.Validated, cboRadioKey8Option.Validated, cboRadioDetector1Option.Validated, cboRadioDetector2Option.Validated, cboRadioDetector3Option.Validated, cboRadioDetector4Option.Validated, cboRadioDetector5Option.Validated, cboRadioDetector6Option.Validated, cboRadioDetector7Option.Validated, cboRadioDetector8Option.Validated, txtRadioKey1IDCode.Validated, txtRadioKey2IDCode.Validated, txtRadioKey3IDCode.Validated, txtRadioKey4IDCode.Validated, txtRadioKey5IDCode.Validated, txtRadioKey6IDCode.Validated, txtRadioKey7IDCode.Validated, txtRadioKey8IDCode.Validated, txtRadioDetector1IDCode.Validated, txtRadioDetector2IDCode.Validated, txtRadioDetector3IDCode.Validated, txtRadioDetector4IDCode.Validated, txtRadioDetector5IDCode.Validated, txtRadioDetector6IDCode.Validated, txtRadioDetector7IDCode.Validated, txtRadioDetector8IDCode.Validated

        ' Set on every exit that passes validation, even when nothing changed, so SaveFormData
        ' writes whenever any of these controls has been left.
        blnDataChanged = True
    End Sub

    Private Sub RadioKeyValidated(sender As Object, e As EventArgs) Handles txtRadioKey1IDCode.Validated, txtRadioKey2IDCode.Validated, txtRadioKey3IDCode.Validated, txtRadioKey4IDCode.Validated, txtRadioKey5IDCode.Validated, txtRadioKey6IDCode.Validated, txtRadioKey7IDCode.Validated, txtRadioKey8IDCode.Validated

        Dim intTagValue As Integer
        ' Tag must hold the slot number 1 to 8, since it indexes the control arrays directly.
        intTagValue = CInt(DirectCast(sender, TextBox).Tag)

        If txtRadioKeyCode(intTagValue).Text <> "" Then ' There is some value in the ID code,
            If CInt(cboRadioKeyOption(intTagValue).SelectedValue) = 0 Then
                ' Index 1 is the second list entry; selecting it replaces option 0 for a slot that
                ' now has a code.
                cboRadioKeyOption(intTagValue).SelectedIndex = 1 ' then the Option cannot be zero
            End If
        End If
    End Sub

    Private Sub RadioDetectorValidated(sender As Object, e As EventArgs) Handles txtRadioDetector1IDCode.Validated, txtRadioDetector2IDCode.Validated, txtRadioDetector3IDCode.Validated, txtRadioDetector4IDCode.Validated, txtRadioDetector5IDCode.Validated, txtRadioDetector6IDCode.Validated, txtRadioDetector7IDCode.Validated, txtRadioDetector8IDCode.Validated

        Dim intTagValue As Integer
        intTagValue = CInt(DirectCast(sender, TextBox).Tag)

        If txtRadioDetectorCode(intTagValue).Text <> "" Then ' There is some value in the ID code,
            If CInt(cboRadioDetectorOption(intTagValue).SelectedValue) = 0 Then
                ' Same rule as for keys: a detector with an ID code gets the second list entry in
                ' place of option 0.
                cboRadioDetectorOption(intTagValue).SelectedIndex = 1 ' then the Option cannot be zero
            End If
        End If
    End Sub

    Private Sub cboRadioKeyOption_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboRadioKey1Option.SelectedIndexChanged, cboRadioKey2Option.SelectedIndexChanged, cboRadioKey3Option.SelectedIndexChanged, cboRadioKey4Option.SelectedIndexChanged, cboRadioKey5Option.SelectedIndexChanged, cboRadioKey6Option.SelectedIndexChanged, cboRadioKey7Option.SelectedIndexChanged, cboRadioKey8Option.SelectedIndexChanged

        ' Choosing option 0 empties the matching ID code. This mirrors UpdateDatabase, which
        ' stores option 0 only with an empty code.
        If CInt(DirectCast(sender, ComboBox).SelectedValue) = 0 Then
            Dim intTagValue As Integer

            intTagValue = CInt(DirectCast(sender, ComboBox).Tag)

            ' Change the appropriate IDCode text box to empty
            txtRadioKeyCode(intTagValue).Text = ""
        End If
    End Sub

    Private Sub cboRadioDetectorOption_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboRadioDetector1Option.SelectedIndexChanged, cboRadioDetector2Option.SelectedIndexChanged, cboRadioDetector3Option.SelectedIndexChanged, cboRadioDetector4Option.SelectedIndexChanged, cboRadioDetector5Option.SelectedIndexChanged, cboRadioDetector6Option.SelectedIndexChanged, cboRadioDetector7Option.SelectedIndexChanged, cboRadioDetector8Option.SelectedIndexChanged

        ' Same pairing for detectors: option 0 empties the detector ID code in the slot named by
        ' the combo's Tag.
        If CInt(DirectCast(sender, ComboBox).SelectedValue) = 0 Then
            Dim intTagValue As Integer

            intTagValue = CInt(DirectCast(sender, ComboBox).Tag)

            ' Change the appropriate IDCode text box to empty
            txtRadioDetectorCode(intTagValue).Text = ""

        End If
    End Sub
End Class
