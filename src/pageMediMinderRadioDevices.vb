' Edits the radio key and radio detector settings of the current customer: eight key slots and
' eight detector slots, each with a hex ID code, an option chosen from a combo box, and a stored
' type byte. Load puts the designer controls into 1-based arrays, binds the option lists, reads
' the customer's row from tblMediMinderRadio and colours the labels flagged by
' CheckData.OptionsChanged. The editing handlers filter and validate ID codes and keep each code
' in step with its option. Choosing option 0 clears the code, and a code left with option 0 gets
' the list's second entry selected. Any Validated event marks the page dirty, and SaveFormData
' writes all forty-eight columns in one UPDATE only while the page is dirty.
Imports System.ComponentModel

Public Class pageMediMinderRadioDevices

    Private Const PageTable As String = "tblMediMinderRadio"

    ''' <summary>
    ''' Set by every Validated handler, cleared after a load and before a save; SaveFormData only
    ''' writes when it is True.
    ''' </summary>
    Private blnDataChanged As Boolean
    ''' <summary>
    ''' Guards RefreshFormData so that a call before the Load event has built the control arrays
    ''' does nothing.
    ''' </summary>
    Private blnFormLoaded As Boolean
    ''' <summary>
    ''' Holds the text an ID box had when it was entered, and is handed to the hex validator along
    ''' with the box.
    ''' </summary>
    Private strOriginalText As String

    ''' <summary>
    ''' The control arrays are indexed 1 to 8 to match the slot numbers in the column names, so
    ''' element 0 stays Nothing.
    ''' </summary>
    Private txtRadioKeyCode(8) As TextBox
    Private txtRadioDetectorCode(8) As TextBox
    Private cboRadioKeyOption(8) As ComboBox
    Private cboRadioDetectorOption(8) As ComboBox
    ''' <summary>
    ''' The type bytes have no control on this page. They are read from the row and written back as
    ''' they are, and reset to 0 whenever a slot is disabled.
    ''' </summary>
    Private bytRadioKeyType(8) As Byte
    Private bytRadioDetectorType(8) As Byte

    Private Sub pageMediMinderRadioDevices_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Set first, because RefreshFormData does nothing until this flag is True.
        blnFormLoaded = True

        ' Must run before FillComboBoxes: binding a combo can raise SelectedIndexChanged, and that
        ' handler indexes txtRadioKeyCode and txtRadioDetectorCode.
        CreateIndexes()
        FillComboBoxes()
        RefreshFormData()
        CheckChanges()

    End Sub

    Public Sub SaveFormData()

        ' Clearing ActiveControl takes focus off the current control, so its Validating and
        ' Validated handlers run and a pending edit sets blnDataChanged before the flag is tested.
        ActiveControl = Nothing
        If blnDataChanged Then
            blnDataChanged = False
            UpdateDatabase()
        End If
        ' Cleared before the update; UpdateDatabase sets it again when the update reports failure,
        ' so a later save retries.
    End Sub

    Private Sub CreateIndexes()

        ' Each slot's four controls share one index, so the loops can build column names such as
        ' RadioKey3IDCode from the slot number alone.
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


    Private Sub FillComboBoxes()

        ' Every key combo gets the list for RadioKey1Option and every detector combo the list for
        ' RadioDetector1Option, filtered by the customer's model and version.
        For i As Integer = 1 To 8
            setComboDataSource(cboRadioKeyOption(i), clsMediMinder.getOptionsList(clsMediMinder.ProductOption.RadioKey1Option, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
            setComboDataSource(cboRadioDetectorOption(i), clsMediMinder.getOptionsList(clsMediMinder.ProductOption.RadioDetector1Option, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        Next

    End Sub

    Public Sub setComboDataSource(cboComboBox As ComboBox, oList As List(Of KeyValuePair(Of Integer, String)))

        ' DisplayMember and ValueMember are set before DataSource, so the first binding already
        ' shows each pair's Value and returns its Key as SelectedValue.
        cboComboBox.DisplayMember = "Value"
        cboComboBox.ValueMember = "Key"
        cboComboBox.DataSource = oList

    End Sub


    Public Sub RefreshFormData()
        Dim dtTemp As New DataTable
        Dim intIndex As Integer
        Dim strFieldName As String

        If blnFormLoaded Then

            ' The row is found by CustomerID. If no row comes back, Rows(0) throws and the Catch
            ' shows the exception message.
            If clsDatabase.FillDataTable(dtTemp, "SELECT * from tblMediMinderRadio WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString) Then

                Try
                    With dtTemp.Rows(0)

                        For intIndex = 1 To 8

                            strFieldName = "RadioKey" & intIndex & "IDCode"
                            ' The text is loaded before the option. If the stored option is 0,
                            ' setting SelectedValue fires the SelectedIndexChanged handler, which
                            ' blanks this ID box and zeroes the type byte.
                            txtRadioKeyCode(intIndex).Text = .Item(strFieldName).ToString
                            strFieldName = "RadioDetector" & intIndex & "IDCode"
                            txtRadioDetectorCode(intIndex).Text = .Item(strFieldName).ToString

                            strFieldName = "RadioKey" & intIndex & "Option"
                            cboRadioKeyOption(intIndex).SelectedValue = CType(.Item(strFieldName), Integer)

                            strFieldName = "RadioDetector" & intIndex & "Option"
                            cboRadioDetectorOption(intIndex).SelectedValue = CType(.Item(strFieldName), Integer)

                            strFieldName = "RadioKey" & intIndex & "Type"
                            ' The type bytes are read after the options, so the stored value
                            ' replaces any 0 that the SelectedIndexChanged handler has just
                            ' written.
                            bytRadioKeyType(intIndex) = CType(.Item(strFieldName), Byte)

                            strFieldName = "RadioDetector" & intIndex & "Type"
                            bytRadioDetectorType(intIndex) = CType(.Item(strFieldName), Byte)

                        Next


                    End With

                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
                End Try

            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            ' Cleared even when the load fails, so SaveFormData does not write back a page that
            ' failed to load.
            blnDataChanged = False

        End If

    End Sub

    Private Sub UpdateDatabase()
        ' Builds one UPDATE covering the six columns of every slot, e.g. for slot 1
        ' "RadioKey1IDCode = 'A1B2', RadioKey1Option = 3, RadioKey1Type = 2, " followed by the
        ' detector's three columns.
        Dim strSQL As String = "UPDATE tblMediMinderRadio SET "
        Dim strCurrentField As String
        Dim strCurrentValue As String
        Dim intFieldValue As Integer

        For intIndex = 1 To 8

            'now do Radio Key data
            strCurrentValue = txtRadioKeyCode(intIndex).Text
            ' A blank ID code disables the slot: the option and the type are both written as 0,
            ' and the type array is zeroed so it matches the saved row.
            If strCurrentValue = "" Then
                intFieldValue = 0                                               'disable radio
                bytRadioKeyType(intIndex) = 0
            Else
                intFieldValue = CType(cboRadioKeyOption(intIndex).SelectedValue, Integer)
            End If

            strCurrentField = "RadioKey" & intIndex & "IDCode"
            ' Single quotes are doubled so that a quote in the text stays inside the SQL string
            ' literal.
            strSQL = strSQL & strCurrentField & " = '" & strCurrentValue.Replace("'", "''") & "', "

            strCurrentField = "RadioKey" & intIndex & "Option"
            strSQL = strSQL & strCurrentField & " = " & intFieldValue.ToString & ", "

            strCurrentField = "RadioKey" & intIndex & "Type"
            strSQL = strSQL & strCurrentField & " = " & bytRadioKeyType(intIndex).ToString & ", "


            'now do radio Detector data
            strCurrentValue = txtRadioDetectorCode(intIndex).Text
            ' Same rule as for keys: a blank detector code writes option 0 and type 0.
            If strCurrentValue = "" Then
                intFieldValue = 0                                               'disable Radio
                bytRadioDetectorType(intIndex) = 0
            Else
                intFieldValue = CType(cboRadioDetectorOption(intIndex).SelectedValue, Integer)
            End If

            strCurrentField = "RadioDetector" & intIndex & "IDCode"
            strSQL = strSQL & strCurrentField & " = '" & strCurrentValue.Replace("'", "''") & "', "

            strCurrentField = "RadioDetector" & intIndex & "Option"
            strSQL = strSQL & strCurrentField & " = " & intFieldValue.ToString & ", "

            strCurrentField = "RadioDetector" & intIndex & "Type"
            strSQL = strSQL & strCurrentField & " = " & bytRadioDetectorType(intIndex).ToString & ", "

        Next

        ' Every field ends with ", ", so the last two characters are cut before WHERE is added;
        ' e.g. "...RadioDetector8Type = 0, " becomes "...RadioDetector8Type = 0".
        strSQL = strSQL.Remove(strSQL.Length - 2)

        strSQL = strSQL & " WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString

        If Not clsDatabase.ExecuteSQLUpdateStatement(strSQL) Then
            blnDataChanged = True
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
            Exit Sub
        End If


    End Sub

    Private Sub CheckChanges()
        ' Each set flag in the returned array turns one label red. Keys use positions 84 to 99 and
        ' detectors 108 to 123, ID codes first and options second. Labels are never reset here,
        ' and this runs only from Load.
        Dim blnOptionSet() As Boolean = CheckData.OptionsChanged

        If blnOptionSet(84) Then lblRadioKey1IDCode.ForeColor = Color.Red
        If blnOptionSet(85) Then lblRadioKey2IDCode.ForeColor = Color.Red
        If blnOptionSet(86) Then lblRadioKey3IDCode.ForeColor = Color.Red
        If blnOptionSet(87) Then lblRadioKey4IDCode.ForeColor = Color.Red
        If blnOptionSet(88) Then lblRadioKey5IDCode.ForeColor = Color.Red
        If blnOptionSet(89) Then lblRadioKey6IDCode.ForeColor = Color.Red
        If blnOptionSet(90) Then lblRadioKey7IDCode.ForeColor = Color.Red
        If blnOptionSet(91) Then lblRadioKey8IDCode.ForeColor = Color.Red

        If blnOptionSet(92) Then lblRadioKey1Option.ForeColor = Color.Red
        If blnOptionSet(93) Then lblRadioKey2Option.ForeColor = Color.Red
        If blnOptionSet(94) Then lblRadioKey3Option.ForeColor = Color.Red
        If blnOptionSet(95) Then lblRadioKey4Option.ForeColor = Color.Red
        If blnOptionSet(96) Then lblRadioKey5Option.ForeColor = Color.Red
        If blnOptionSet(97) Then lblRadioKey6Option.ForeColor = Color.Red
        If blnOptionSet(98) Then lblRadioKey7Option.ForeColor = Color.Red
        If blnOptionSet(99) Then lblRadioKey8Option.ForeColor = Color.Red

        If blnOptionSet(108) Then lblRadioDetector1IDCode.ForeColor = Color.Red
        If blnOptionSet(109) Then lblRadioDetector2IDCode.ForeColor = Color.Red
        If blnOptionSet(110) Then lblRadioDetector3IDCode.ForeColor = Color.Red
        If blnOptionSet(111) Then lblRadioDetector4IDCode.ForeColor = Color.Red
        If blnOptionSet(112) Then lblRadioDetector5IDCode.ForeColor = Color.Red
        If blnOptionSet(113) Then lblRadioDetector6IDCode.ForeColor = Color.Red
        If blnOptionSet(114) Then lblRadioDetector7IDCode.ForeColor = Color.Red
        If blnOptionSet(115) Then lblRadioDetector8IDCode.ForeColor = Color.Red

        If blnOptionSet(116) Then lblRadioDetector1Option.ForeColor = Color.Red
        If blnOptionSet(117) Then lblRadioDetector2Option.ForeColor = Color.Red
        If blnOptionSet(118) Then lblRadioDetector3Option.ForeColor = Color.Red
        If blnOptionSet(119) Then lblRadioDetector4Option.ForeColor = Color.Red
        If blnOptionSet(120) Then lblRadioDetector5Option.ForeColor = Color.Red
        If blnOptionSet(121) Then lblRadioDetector6Option.ForeColor = Color.Red
        If blnOptionSet(122) Then lblRadioDetector7Option.ForeColor = Color.Red
        If blnOptionSet(123) Then lblRadioDetector8Option.ForeColor = Color.Red

    End Sub

    Private Sub EnterTextBoxToBeValidated(sender As Object, e As System.EventArgs) Handles txtRadioKey1IDCode.Enter, txtRadioKey2IDCode.Enter, txtRadioKey3IDCode.Enter, txtRadioKey4IDCode.Enter, txtRadioKey5IDCode.Enter, _
            txtRadioKey6IDCode.Enter, txtRadioKey7IDCode.Enter, txtRadioKey8IDCode.Enter, _
            txtRadioDetector1IDCode.Enter, txtRadioDetector2IDCode.Enter, txtRadioDetector3IDCode.Enter, txtRadioDetector4IDCode.Enter, txtRadioDetector5IDCode.Enter, _
            txtRadioDetector6IDCode.Enter, txtRadioDetector7IDCode.Enter, txtRadioDetector8IDCode.Enter

        ' Runs on Enter, before any typing, so the saved text is the value the box held when focus
        ' arrived.
        strOriginalText = CType(sender, TextBox).Text
    End Sub

    Private Sub NumericTextBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtRadioKey1IDCode.KeyPress, txtRadioKey2IDCode.KeyPress, txtRadioKey3IDCode.KeyPress, txtRadioKey4IDCode.KeyPress, txtRadioKey5IDCode.KeyPress, _
            txtRadioKey6IDCode.KeyPress, txtRadioKey7IDCode.KeyPress, txtRadioKey8IDCode.KeyPress, _
            txtRadioDetector1IDCode.KeyPress, txtRadioDetector2IDCode.KeyPress, txtRadioDetector3IDCode.KeyPress, txtRadioDetector4IDCode.KeyPress, txtRadioDetector5IDCode.KeyPress, _
            txtRadioDetector6IDCode.KeyPress, txtRadioDetector7IDCode.KeyPress, txtRadioDetector8IDCode.KeyPress

        ' The key is upper-cased first so the case-sensitive pattern accepts 'a' as 'A'.
        e.KeyChar = Char.ToUpper(e.KeyChar)
        ' Return moves focus to the parent, which ends the edit so Validating and Validated run,
        ' and the key itself is swallowed.
        If e.KeyChar = ChrW(Keys.Return) Then
            CType(sender, TextBox).Parent.Focus()
            e.Handled = True
        ElseIf Not e.KeyChar Like "[0-9A-F]" AndAlso e.KeyChar >= " "c Then
            e.Handled = True
        End If
    End Sub


    Private Sub txtRadioIDCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtRadioKey1IDCode.Validating, txtRadioKey2IDCode.Validating, txtRadioKey3IDCode.Validating, txtRadioKey4IDCode.Validating, txtRadioKey5IDCode.Validating, _
            txtRadioKey6IDCode.Validating, txtRadioKey7IDCode.Validating, txtRadioKey8IDCode.Validating, _
            txtRadioDetector1IDCode.Validating, txtRadioDetector2IDCode.Validating, txtRadioDetector3IDCode.Validating, txtRadioDetector4IDCode.Validating, txtRadioDetector5IDCode.Validating, _
            txtRadioDetector6IDCode.Validating, txtRadioDetector7IDCode.Validating, txtRadioDetector8IDCode.Validating

        ' A False result cancels, which keeps focus in the box and holds back the Validated
        ' handlers until the entry passes.
        If Not CheckData.ValidateHexRadioIDCode(CType(sender, TextBox), 8, strOriginalText) Then
            e.Cancel = True
        End If

    End Sub

    Private Sub ControlValidated(sender As Object, e As EventArgs) Handles cboRadioKey1Option.Validated, cboRadioKey2Option.Validated, cboRadioKey3Option.Validated, cboRadioKey4Option.Validated, cboRadioKey5Option.Validated, _
            cboRadioKey6Option.Validated, cboRadioKey7Option.Validated, cboRadioKey8Option.Validated, _
            cboRadioDetector1Option.Validated, cboRadioDetector2Option.Validated, cboRadioDetector3Option.Validated, cboRadioDetector4Option.Validated, cboRadioDetector5Option.Validated, _
            cboRadioDetector6Option.Validated, cboRadioDetector7Option.Validated, cboRadioDetector8Option.Validated, _
            txtRadioKey1IDCode.Validated, txtRadioKey2IDCode.Validated, txtRadioKey3IDCode.Validated, txtRadioKey4IDCode.Validated, txtRadioKey5IDCode.Validated, _
            txtRadioKey6IDCode.Validated, txtRadioKey7IDCode.Validated, txtRadioKey8IDCode.Validated, _
            txtRadioDetector1IDCode.Validated, txtRadioDetector2IDCode.Validated, txtRadioDetector3IDCode.Validated, txtRadioDetector4IDCode.Validated, txtRadioDetector5IDCode.Validated, _
            txtRadioDetector6IDCode.Validated, txtRadioDetector7IDCode.Validated, txtRadioDetector8IDCode.Validated

        ' Marks the page dirty whenever any control passes validation, even when its value did not
        ' change.
        blnDataChanged = True
    End Sub

    ''' <summary>
    ''' ID key boxes raise both this handler and ControlValidated on the same event.
    ''' </summary>
    Private Sub RadioKeyValidated(sender As Object, e As EventArgs) Handles txtRadioKey1IDCode.Validated, txtRadioKey2IDCode.Validated, txtRadioKey3IDCode.Validated, txtRadioKey4IDCode.Validated, txtRadioKey5IDCode.Validated, _
            txtRadioKey6IDCode.Validated, txtRadioKey7IDCode.Validated, txtRadioKey8IDCode.Validated
        ' Relies on each ID box's Tag holding its slot number, 1 to 8.
        Dim indx As Integer = CType(CType(sender, TextBox).Tag, Integer)

        If txtRadioKeyCode(indx).Text <> "" AndAlso CType(cboRadioKeyOption(indx).SelectedValue, Integer) = 0 Then
            ' A slot that has a code but option 0 gets the list's second entry selected. This
            ' raises SelectedIndexChanged with that entry's value.
            cboRadioKeyOption(indx).SelectedIndex = 1
        End If

    End Sub

    Private Sub RadioDetectorValidated(sender As Object, e As EventArgs) Handles txtRadioDetector1IDCode.Validated, txtRadioDetector2IDCode.Validated, txtRadioDetector3IDCode.Validated, txtRadioDetector4IDCode.Validated, txtRadioDetector5IDCode.Validated, _
            txtRadioDetector6IDCode.Validated, txtRadioDetector7IDCode.Validated, txtRadioDetector8IDCode.Validated
        Dim indx As Integer = CType(CType(sender, TextBox).Tag, Integer)

        ' Same rule as for keys, using the detector box's Tag as its slot.
        If txtRadioDetectorCode(indx).Text <> "" AndAlso CType(cboRadioDetectorOption(indx).SelectedValue, Integer) = 0 Then
            cboRadioDetectorOption(indx).SelectedIndex = 1
        End If

    End Sub


    Private Sub cboRadioKeyOption_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboRadioKey1Option.SelectedIndexChanged, cboRadioKey2Option.SelectedIndexChanged, cboRadioKey3Option.SelectedIndexChanged, cboRadioKey4Option.SelectedIndexChanged, _
                    cboRadioKey5Option.SelectedIndexChanged, cboRadioKey6Option.SelectedIndexChanged, cboRadioKey7Option.SelectedIndexChanged, cboRadioKey8Option.SelectedIndexChanged
        Dim indx As Integer

        ' Option 0 disables the slot, so its ID code and type byte are cleared to match. This also
        ' runs when binding or RefreshFormData sets a 0 value.
        If CType(CType(sender, ComboBox).SelectedValue, Integer) = 0 Then
            indx = CType(CType(sender, ComboBox).Tag, Integer)
            txtRadioKeyCode(indx).Text = ""
            bytRadioKeyType(indx) = 0
        End If

    End Sub

    Private Sub cboRadioDetectorOption_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboRadioDetector1Option.SelectedIndexChanged, cboRadioDetector2Option.SelectedIndexChanged, cboRadioDetector3Option.SelectedIndexChanged, cboRadioDetector4Option.SelectedIndexChanged, _
                    cboRadioDetector5Option.SelectedIndexChanged, cboRadioDetector6Option.SelectedIndexChanged, cboRadioDetector7Option.SelectedIndexChanged, cboRadioDetector8Option.SelectedIndexChanged
        Dim intIndex As Integer

        ' Mirrors the key handler for detectors: option 0 blanks the detector code and zeroes its
        ' type byte.
        If CType(CType(sender, ComboBox).SelectedValue, Integer) = 0 Then
            intIndex = CType(CType(sender, ComboBox).Tag, Integer)
            txtRadioDetectorCode(intIndex).Text = ""
            bytRadioDetectorType(intIndex) = 0
        End If

    End Sub

End Class
