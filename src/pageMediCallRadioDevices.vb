''' <summary>
''' Edits the radio key and radio detector settings of the current customer's tblMediCall row, with
''' eight keys and eight detectors, each having an identity code, an option and a type. Load builds
''' index arrays over the designer controls, binds the option combos, reads the row into them, and
''' colours the labels of settings that CheckData reports as changed. Validation events raise the
''' shared blnDataChanged flag. SaveFormData then writes all 48 columns back in one UPDATE. Key slot
''' n maps to columns Device n, and detector slot n maps to Device n+8.
''' </summary>
Public Class pageMediCallRadioDevices
    Const PageTable As String = "tblMediCall"

    ' Local instance of data fields
    Dim blnDataChanged As Boolean
    ''' <summary>
    ''' Guards RefreshFormData, so a call made before the Load event has built the index arrays does
    ''' nothing.
    ''' </summary>
    Dim blnFormLoaded As Boolean
    ''' <summary>
    ''' Holds the code box text as it was when focus entered the box, so the binary code validator
    ''' can compare or restore against it.
    ''' </summary>
    Dim strOriginalText As String

    'Index arrays for radio keys and detectors
    Dim txtRadioKeyCode(8) As TextBox
    ''' <summary>
    ''' Each array is declared with upper bound 8, giving slots 0 to 8. Slot 0 is never filled, so
    ''' slot n is key or detector n.
    ''' </summary>
    Dim txtRadioDetectorCode(8) As TextBox
    Dim cboRadioKeyOption(8) As ComboBox
    Dim cboRadioDetectorOption(8) As ComboBox
    ''' <summary>
    ''' Type bytes have no control on this page. They are kept from the loaded row and written back
    ''' unchanged, except that they are zeroed when a code is cleared.
    ''' </summary>
    Dim bytRadioKeyType(8) As Byte
    Dim bytRadioDetectorType(8) As Byte

#Region "Form Loading Procedures"
    Private Sub pageMedicalAlarmV4RadioDevices_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Must be set before RefreshFormData, which exits early while it is False.
        blnFormLoaded = True
        ' The arrays must exist before FillComboBoxes and RefreshFormData index into them.
        CreateIndexes()
        ' Combos are bound before the row is read, so that assigning SelectedValue can find a
        ' matching Key in the list.
        FillComboBoxes()
        RefreshFormData()
        CheckChanges()
    End Sub

    Public Sub SaveFormData()
        ' Validate runs validation on the control that has focus, so an edit still in progress
        ' raises its Validated events and sets blnDataChanged before the flag is tested.
        Me.Validate()
        If blnDataChanged Then
            ' The flag is cleared first, and UpdateDatabase sets it again if the update fails.
            blnDataChanged = False
            UpdateDatabase()
        End If
    End Sub

    ''' <summary>
    ''' Maps the designer controls into arrays so that loops and handlers can reach slot n by index.
    ''' The handlers below expect each control's Tag to hold that same number, 1 to 8.
    ''' </summary>
    Private Sub CreateIndexes()
        txtRadioKeyCode(1) = txtRadioKey1IDCode 'set up index array
        txtRadioKeyCode(2) = txtRadioKey2IDCode
        txtRadioKeyCode(3) = txtRadioKey3IDCode
        txtRadioKeyCode(4) = txtRadioKey4IDCode
        txtRadioKeyCode(5) = txtRadioKey5IDCode
        txtRadioKeyCode(6) = txtRadioKey6IDCode
        txtRadioKeyCode(7) = txtRadioKey7IDCode
        txtRadioKeyCode(8) = txtRadioKey8IDCode

        txtRadioDetectorCode(1) = txtRadioDetector1IDCode 'set up index array
        txtRadioDetectorCode(2) = txtRadioDetector2IDCode
        txtRadioDetectorCode(3) = txtRadioDetector3IDCode
        txtRadioDetectorCode(4) = txtRadioDetector4IDCode
        txtRadioDetectorCode(5) = txtRadioDetector5IDCode
        txtRadioDetectorCode(6) = txtRadioDetector6IDCode
        txtRadioDetectorCode(7) = txtRadioDetector7IDCode
        txtRadioDetectorCode(8) = txtRadioDetector8IDCode

        cboRadioKeyOption(1) = cboRadioKey1Option 'set up index array
        cboRadioKeyOption(2) = cboRadioKey2Option
        cboRadioKeyOption(3) = cboRadioKey3Option
        cboRadioKeyOption(4) = cboRadioKey4Option
        cboRadioKeyOption(5) = cboRadioKey5Option
        cboRadioKeyOption(6) = cboRadioKey6Option
        cboRadioKeyOption(7) = cboRadioKey7Option
        cboRadioKeyOption(8) = cboRadioKey8Option

        cboRadioDetectorOption(1) = cboRadioDetector1Option 'set up index array
        cboRadioDetectorOption(2) = cboRadioDetector2Option
        cboRadioDetectorOption(3) = cboRadioDetector3Option
        cboRadioDetectorOption(4) = cboRadioDetector4Option
        cboRadioDetectorOption(5) = cboRadioDetector5Option
        cboRadioDetectorOption(6) = cboRadioDetector6Option
        cboRadioDetectorOption(7) = cboRadioDetector7Option
        cboRadioDetectorOption(8) = cboRadioDetector8Option
    End Sub

    Private Sub FillComboBoxes()
        For Index As Integer = 1 To 8
            ' Every key combo uses the Device1Option list and every detector combo uses the
            ' Device9Option list, which matches the first key column (Device1) and the first
            ' detector column (Device9).
            setComboDataSource(cboRadioKeyOption(Index), clsMediCall.getOptionsList(Globals.cCustomer, clsMediCall.ProductOption.Device1Option))
            setComboDataSource(cboRadioDetectorOption(Index), clsMediCall.getOptionsList(Globals.cCustomer, clsMediCall.ProductOption.Device9Option))
        Next
    End Sub

    ''' <summary>
    ''' DisplayMember and ValueMember are set before DataSource, so the first binding already uses
    ''' KeyValuePair.Key as SelectedValue and Value as the shown text.
    ''' </summary>
    Public Sub setComboDataSource(ByVal cboComboBox As ComboBox, ByVal oList As List(Of KeyValuePair(Of Integer, String)))
        ' Sets up the data for drop down boxes
        With cboComboBox
            .DisplayMember = "Value"
            .ValueMember = "Key"
            .DataSource = oList
        End With
    End Sub
#End Region

#Region "Data and Database Functions"
    Public Sub RefreshFormData()
        Dim dtTable As New DataTable
        Dim strSQL As String
        Dim strFieldName As String

        If Not blnFormLoaded Then Exit Sub
        ' Get the Current Record from the Database 
        strSQL = "SELECT * from tblMediCall WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString
        ' A failed fill shows a database error, and the controls keep whatever they held before.
        If clsDatabase.FillDataTable(dtTable, strSQL) Then
            Try
                ' Only the first row returned is read. If there is no row, or a column holds a
                ' null that CInt or CByte cannot convert, the loop stops in the Catch handler, and
                ' any slots filled before that point keep their new values.
                With dtTable.Rows(0)
                    For Index As Integer = 1 To 8
                        ' Example: Index 3 reads Device3Identity for key 3 and Device11Identity
                        ' for detector 3.
                        strFieldName = "Device" & Index.ToString & "Identity"
                        txtRadioKeyCode(Index).Text = .Item(strFieldName).ToString
                        strFieldName = "Device" & (Index + 8).ToString & "Identity"
                        txtRadioDetectorCode(Index).Text = .Item(strFieldName).ToString

                        strFieldName = "Device" & Index.ToString & "Option"
                        ' Text is set before the option. If this assignment changes the selection
                        ' to value 0, the SelectedIndexChanged handler empties the code box that
                        ' was just filled.
                        cboRadioKeyOption(Index).SelectedValue = CInt(.Item(strFieldName))
                        strFieldName = "Device" & (Index + 8).ToString & "Option"
                        cboRadioDetectorOption(Index).SelectedValue = CInt(.Item(strFieldName))

                        strFieldName = "Device" & Index.ToString & "Type"
                        bytRadioKeyType(Index) = CByte(.Item(strFieldName))
                        strFieldName = "Device" & (Index + 8).ToString & "Type"
                        bytRadioDetectorType(Index) = CByte(.Item(strFieldName))
                    Next

                End With
            Catch oException As Exception
                MsgBox(oException.Message, MsgBoxStyle.Critical, "General Error")
            End Try
        Else
            MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If
        ' The page is marked unchanged after every reload, whether or not the load succeeded.
        blnDataChanged = False
    End Sub
    Private Sub UpdateDatabase()
        Dim strSQL As String
        Dim strFieldName As String
        Dim strValue As String
        Dim iOption As Integer

        ' Update values in the Database 
        strSQL = "UPDATE tblMediCall SET "
        ' Each pass appends six assignments, two slots of three columns each, so the finished SET
        ' list has 48 assignments.
        For Index As Integer = 1 To 8
            strValue = txtRadioKeyCode(Index).Text
            ' An empty code forces option 0 and type 0. This keeps an unused slot consistent in
            ' the row even if its combo still shows another option.
            If strValue = "" Then
                iOption = 0
                bytRadioKeyType(Index) = 0
            Else
                iOption = CInt(cboRadioKeyOption(Index).SelectedValue)
            End If
            strFieldName = "Device" & Index.ToString & "Identity"
            ' Single quotes are doubled so that a code containing one stays inside the SQL string
            ' literal.
            strSQL = strSQL & strFieldName & " = '" & strValue.Replace("'", "''") & "', "
            strFieldName = "Device" & Index.ToString & "Option"
            strSQL = strSQL & strFieldName & " = " & iOption.ToString & ", "
            strFieldName = "Device" & Index.ToString & "Type"
            strSQL = strSQL & strFieldName & " = " & bytRadioKeyType(Index).ToString & ", "

            strValue = txtRadioDetectorCode(Index).Text
            If strValue = "" Then
                iOption = 0
                bytRadioDetectorType(Index) = 0
            Else
                iOption = CInt(cboRadioDetectorOption(Index).SelectedValue)
            End If
            strFieldName = "Device" & (Index + 8).ToString & "Identity"
            strSQL = strSQL & strFieldName & " = '" & strValue.Replace("'", "''") & "', "
            strFieldName = "Device" & (Index + 8).ToString & "Option"
            strSQL = strSQL & strFieldName & " = " & iOption.ToString & ", "
            strFieldName = "Device" & (Index + 8).ToString & "Type"
            strSQL = strSQL & strFieldName & " = " & bytRadioDetectorType(Index).ToString & ", "
        Next
        ' Remove drops the trailing ", " left by the last assignment. For example, "Device16Type =
        ' 0, " becomes "Device16Type = 0" before the WHERE clause is appended.
        strSQL = strSQL.Remove(strSQL.Length - 2) & " WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString
        ' A failed update shows a message and keeps the page marked as changed, and the form values stay as entered.
        If Not clsDatabase.ExecuteSQLUpdateStatement(strSQL) Then
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
            blnDataChanged = True
        End If

    End Sub
#End Region

#Region "Check for Changes: introduced in V4.0.0.11"
    Private Sub CheckChanges()
        ' The local array hides the class field of the same name, so this method never touches the
        ' page's changed flag.
        Dim blnDataChanged() As Boolean = CheckData.OptionsChanged

        ' Indexes 6 to 13 belong to the key code labels and 38 to 45 to the key option labels. The
        ' detector labels below use 14 to 21 and 46 to 53.
        If blnDataChanged(6) Then lblRadioKey1IDCode.ForeColor = Color.Red
        If blnDataChanged(7) Then lblRadioKey2IDCode.ForeColor = Color.Red
        If blnDataChanged(8) Then lblRadioKey3IDCode.ForeColor = Color.Red
        If blnDataChanged(9) Then lblRadioKey4IDCode.ForeColor = Color.Red
        If blnDataChanged(10) Then lblRadioKey5IDCode.ForeColor = Color.Red
        If blnDataChanged(11) Then lblRadioKey6IDCode.ForeColor = Color.Red
        If blnDataChanged(12) Then lblRadioKey7IDCode.ForeColor = Color.Red
        If blnDataChanged(13) Then lblRadioKey8IDCode.ForeColor = Color.Red
        If blnDataChanged(38) Then lblRadioKey1Option.ForeColor = Color.Red
        If blnDataChanged(39) Then lblRadioKey2Option.ForeColor = Color.Red
        If blnDataChanged(40) Then lblRadioKey3Option.ForeColor = Color.Red
        If blnDataChanged(41) Then lblRadioKey4Option.ForeColor = Color.Red
        If blnDataChanged(42) Then lblRadioKey5Option.ForeColor = Color.Red
        If blnDataChanged(43) Then lblRadioKey6Option.ForeColor = Color.Red
        If blnDataChanged(44) Then lblRadioKey7Option.ForeColor = Color.Red
        If blnDataChanged(45) Then lblRadioKey8Option.ForeColor = Color.Red

        If blnDataChanged(14) Then lblRadioDetector1IDCode.ForeColor = Color.Red
        If blnDataChanged(15) Then lblRadioDetector2IDCode.ForeColor = Color.Red
        If blnDataChanged(16) Then lblRadioDetector3IDCode.ForeColor = Color.Red
        If blnDataChanged(17) Then lblRadioDetector4IDCode.ForeColor = Color.Red
        If blnDataChanged(18) Then lblRadioDetector5IDCode.ForeColor = Color.Red
        If blnDataChanged(19) Then lblRadioDetector6IDCode.ForeColor = Color.Red
        If blnDataChanged(20) Then lblRadioDetector7IDCode.ForeColor = Color.Red
        If blnDataChanged(21) Then lblRadioDetector8IDCode.ForeColor = Color.Red
        If blnDataChanged(46) Then lblRadioDetector1Option.ForeColor = Color.Red
        If blnDataChanged(47) Then lblRadioDetector2Option.ForeColor = Color.Red
        If blnDataChanged(48) Then lblRadioDetector3Option.ForeColor = Color.Red
        If blnDataChanged(49) Then lblRadioDetector4Option.ForeColor = Color.Red
        If blnDataChanged(50) Then lblRadioDetector5Option.ForeColor = Color.Red
        If blnDataChanged(51) Then lblRadioDetector6Option.ForeColor = Color.Red
        If blnDataChanged(52) Then lblRadioDetector7Option.ForeColor = Color.Red
        If blnDataChanged(53) Then lblRadioDetector8Option.ForeColor = Color.Red
    End Sub
#End Region

#Region "Text Box IDCode Validation routines introduced in V4.0.0.11"

    Private Sub EnterTextBoxToBeValidated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRadioKey1IDCode.Enter, _
        txtRadioKey2IDCode.Enter, txtRadioKey3IDCode.Enter, txtRadioKey4IDCode.Enter, txtRadioKey5IDCode.Enter, txtRadioKey6IDCode.Enter, _
        txtRadioKey7IDCode.Enter, txtRadioKey8IDCode.Enter, _
        txtRadioDetector1IDCode.Enter, txtRadioDetector2IDCode.Enter, txtRadioDetector3IDCode.Enter, txtRadioDetector4IDCode.Enter, _
        txtRadioDetector5IDCode.Enter, txtRadioDetector6IDCode.Enter, txtRadioDetector7IDCode.Enter, txtRadioDetector8IDCode.Enter
        ' Captured on every Enter, so it always holds the text of the box most recently entered.
        strOriginalText = CType(sender, TextBox).Text
    End Sub

    Private Sub NumericTextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRadioKey1IDCode.KeyPress, _
        txtRadioKey2IDCode.KeyPress, txtRadioKey3IDCode.KeyPress, txtRadioKey4IDCode.KeyPress, txtRadioKey5IDCode.KeyPress, txtRadioKey6IDCode.KeyPress, _
        txtRadioKey7IDCode.KeyPress, txtRadioKey8IDCode.KeyPress, _
        txtRadioDetector1IDCode.KeyPress, txtRadioDetector2IDCode.KeyPress, txtRadioDetector3IDCode.KeyPress, txtRadioDetector4IDCode.KeyPress, _
        txtRadioDetector5IDCode.KeyPress, txtRadioDetector6IDCode.KeyPress, txtRadioDetector7IDCode.KeyPress, txtRadioDetector8IDCode.KeyPress
        ' Moving focus to the parent makes the box lose focus, which runs its Validating and
        ' Validated handlers. Handled stops the Enter character from being processed any further.
        If e.KeyChar = ChrW(Keys.Enter) Then
            CType(sender, TextBox).Parent.Focus() 'click Enter key to lose focus
            e.Handled = True
        Else
            ' Control characters below 32, such as Backspace, pass through so that the text can
            ' still be edited. Any printable character other than 0 or 1 is swallowed.
            If Not (e.KeyChar Like "[01]" Or e.KeyChar < ChrW(32)) Then e.Handled = True ' allow only binary digits
        End If
    End Sub

    Private Sub txtRadioIDCode_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtRadioKey1IDCode.Validating, _
        txtRadioKey2IDCode.Validating, txtRadioKey3IDCode.Validating, txtRadioKey4IDCode.Validating, txtRadioKey5IDCode.Validating, txtRadioKey6IDCode.Validating, _
        txtRadioKey7IDCode.Validating, txtRadioKey8IDCode.Validating, _
        txtRadioDetector1IDCode.Validating, txtRadioDetector2IDCode.Validating, txtRadioDetector3IDCode.Validating, txtRadioDetector4IDCode.Validating, _
        txtRadioDetector5IDCode.Validating, txtRadioDetector6IDCode.Validating, txtRadioDetector7IDCode.Validating, txtRadioDetector8IDCode.Validating
        ' Cancelling keeps focus in the box, so Validated, which sets the changed flag and the
        ' default option, does not run until the code is accepted.
        If Not CheckData.ValidateBinaryRadioIDCode(CType(sender, TextBox), 16, strOriginalText) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub ControlValidated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRadioKey1IDCode.Validated, txtRadioKey2IDCode.Validated, _
        txtRadioKey3IDCode.Validated, txtRadioKey4IDCode.Validated, txtRadioKey5IDCode.Validated, txtRadioKey6IDCode.Validated, txtRadioKey7IDCode.Validated, txtRadioKey8IDCode.Validated, _
        txtRadioDetector1IDCode.Validated, txtRadioDetector2IDCode.Validated, txtRadioDetector3IDCode.Validated, txtRadioDetector4IDCode.Validated, txtRadioDetector5IDCode.Validated, txtRadioDetector6IDCode.Validated, txtRadioDetector7IDCode.Validated, txtRadioDetector8IDCode.Validated, _
        cboRadioKey1Option.Validated, cboRadioKey2Option.Validated, cboRadioKey3Option.Validated, cboRadioKey4Option.Validated, cboRadioKey5Option.Validated, _
        cboRadioKey6Option.Validated, cboRadioKey7Option.Validated, cboRadioKey8Option.Validated, _
        cboRadioDetector1Option.Validated, cboRadioDetector2Option.Validated, cboRadioDetector3Option.Validated, cboRadioDetector4Option.Validated, _
        cboRadioDetector5Option.Validated, cboRadioDetector6Option.Validated, cboRadioDetector7Option.Validated, cboRadioDetector8Option.Validated
        ' Validated fires whenever one of these controls loses focus after a successful
        ' validation, so simply leaving a box marks the page changed even if its value was not
        ' altered.
        blnDataChanged = True
    End Sub

    Private Sub RadioKeyValidated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRadioKey1IDCode.Validated, txtRadioKey2IDCode.Validated, _
        txtRadioKey3IDCode.Validated, txtRadioKey4IDCode.Validated, txtRadioKey5IDCode.Validated, txtRadioKey6IDCode.Validated, txtRadioKey7IDCode.Validated, txtRadioKey8IDCode.Validated
        ' The Tag is converted to the slot number. A Tag missing or outside 1 to 8 would fail here
        ' or in the array lookup.
        Dim intButtonIndex As Integer = CInt(CType(sender, TextBox).Tag)
        ' Entering a code while the option is 0 selects list position 1, the second entry. This
        ' avoids saving a code with option 0, which would otherwise look like an empty slot.
        If txtRadioKeyCode(intButtonIndex).Text <> "" AndAlso CInt(cboRadioKeyOption(intButtonIndex).SelectedValue) = 0 Then cboRadioKeyOption(intButtonIndex).SelectedIndex = 1
    End Sub

    Private Sub RadioDetectorValidated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRadioDetector1IDCode.Validated, txtRadioDetector2IDCode.Validated, _
        txtRadioDetector3IDCode.Validated, txtRadioDetector4IDCode.Validated, txtRadioDetector5IDCode.Validated, txtRadioDetector6IDCode.Validated, txtRadioDetector7IDCode.Validated, txtRadioDetector8IDCode.Validated
        Dim intButtonIndex As Integer = CInt(CType(sender, TextBox).Tag)
        ' Same rule as for keys, applied to the detector arrays.
        If txtRadioDetectorCode(intButtonIndex).Text <> "" AndAlso CInt(cboRadioDetectorOption(intButtonIndex).SelectedValue) = 0 Then cboRadioDetectorOption(intButtonIndex).SelectedIndex = 1
    End Sub
#End Region

#Region "Combo Box Option Selection Changed routine introduced in V4.0.0.11"
    Private Sub cboRadioKeyOption_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRadioKey1Option.SelectedIndexChanged, cboRadioKey2Option.SelectedIndexChanged, cboRadioKey3Option.SelectedIndexChanged, cboRadioKey4Option.SelectedIndexChanged, _
        cboRadioKey5Option.SelectedIndexChanged, cboRadioKey6Option.SelectedIndexChanged, cboRadioKey7Option.SelectedIndexChanged, cboRadioKey8Option.SelectedIndexChanged
        ' Option value 0 means the slot is unused. Its code is cleared and its type zeroed so the
        ' pair matches what UpdateDatabase writes for an empty code. This also runs when binding
        ' or loading sets the selection.
        If CInt(CType(sender, ComboBox).SelectedValue) = 0 Then
            Dim intButtonIndex As Integer = CInt(CType(sender, ComboBox).Tag)
            txtRadioKeyCode(intButtonIndex).Text = ""
            bytRadioKeyType(intButtonIndex) = 0
        End If
    End Sub

    Private Sub cboRadioDetectorOption_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRadioDetector1Option.SelectedIndexChanged, cboRadioDetector2Option.SelectedIndexChanged, cboRadioDetector3Option.SelectedIndexChanged, cboRadioDetector4Option.SelectedIndexChanged, _
        cboRadioDetector5Option.SelectedIndexChanged, cboRadioDetector6Option.SelectedIndexChanged, cboRadioDetector7Option.SelectedIndexChanged, cboRadioDetector8Option.SelectedIndexChanged
        ' A detector option of 0 clears that detector's code and type in the same way.
        If CInt(CType(sender, ComboBox).SelectedValue) = 0 Then
            Dim intButtonIndex As Integer = CInt(CType(sender, ComboBox).Tag)
            txtRadioDetectorCode(intButtonIndex).Text = ""
            bytRadioDetectorType(intButtonIndex) = 0
        End If
    End Sub
#End Region

End Class
