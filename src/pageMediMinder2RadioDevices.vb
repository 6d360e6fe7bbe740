' A settings page that edits eight radio key slots and eight radio detector slots for the current
' customer, each slot being a hex ID code text box paired with an option combo. On Load it maps
' the designer controls into 1-based arrays, fills the combos from clsMediMinder2 option lists,
' loads the customer's row from tblMediMinder2Radio, and then turns labels red where CheckData
' reports a change. Typing is filtered to hex characters and checked when focus leaves a box, and
' any validated control marks the page dirty. Paired handlers keep each code and option
' consistent, and SaveFormData writes a single UPDATE only while the dirty flag is set.
Imports System.ComponentModel

Public Class pageMediMinder2RadioDevices
    Private Const PageTable As String = "tblMediMinder2Radio"

    ''' <summary>
    ''' Dirty flag. It is set by every Validated event on the page, cleared by RefreshFormData and
    ''' SaveFormData, and set again by UpdateDatabase when the write fails.
    ''' </summary>
    Private blnDataChanged As Boolean
    ''' <summary>
    ''' Guards the public RefreshFormData, because before Load has run CreateIndexes the control
    ''' arrays are still empty.
    ''' </summary>
    Private blnFormLoaded As Boolean

    ''' <summary>
    ''' Text a code box held when it gained focus, used as the fallback when validation fails. A
    ''' single field is enough because only the focused box writes it.
    ''' </summary>
    Private strOriginalText As String
    ''' <summary>
    ''' Each array is declared with upper bound 8, giving indexes 0 to 8. Index 0 is left empty so
    ''' slots 1 to 8 match the digits in the control names, the column names and the Tag values that
    ''' the handlers read.
    ''' </summary>
    Private txtRadioKeyCode(8) As TextBox
    Private txtRadioDetectorCode(8) As TextBox
    Private cboRadioKeyOption(8) As ComboBox
    Private cboRadioDetectorOption(8) As ComboBox

#Region " Construction and Destruction "

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Order matters here. The flag must be set before RefreshFormData can run, the arrays must
    ''' exist before FillComboBoxes uses them, and the combos need their lists before
    ''' RefreshFormData assigns SelectedValue.
    ''' </summary>
    Private Sub pageMediMinderRadioDevices_Load(sender As Object, e As EventArgs) Handles Me.Load

        blnFormLoaded = True

        ' Create Indexes.
        CreateIndexes()

        ' Fill combo boxes.
        FillComboBoxes()

        ' Refresh form data.
        RefreshFormData()

        'Highlight Any Data Changes Relative to the Selected Template
        CheckChanges()
    End Sub

#End Region

#Region " General "
    Public Sub SaveFormData()

        ' Clearing the active control takes focus away from the control being edited, so its
        ' Validating and Validated events fire and the last edit sets blnDataChanged before the
        ' test below.
        Me.ActiveControl = Nothing

        If blnDataChanged Then
            ' The flag is cleared before the write, and UpdateDatabase sets it again on failure so
            ' a later save retries.
            blnDataChanged = False
            UpdateDatabase()
        End If

    End Sub
#End Region

#Region " Populating Controls "
    Private Sub CreateIndexes()

        ' The arrays let the loops and the Tag-indexed handlers reach slot N as element N.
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
        Dim loopIndex As Integer

        For loopIndex = 1 To 8
            ' All eight key combos get the option list requested for RadioKey1Option, and all
            ' detector combos the list for RadioDetector1Option, filtered by the customer's
            ' product model and version.
            setComboDataSource(cboRadioKeyOption(loopIndex), clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.RadioKey1Option, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
            setComboDataSource(cboRadioDetectorOption(loopIndex), clsMediMinder2.getOptionsList(clsMediMinder2.ProductOption.RadioDetector1Option, Globals.cCustomer.ProductModel, Globals.cCustomer.Version))
        Next

    End Sub


    ''' <summary>
    ''' Shows each pair's Value and returns its Key through SelectedValue. Elsewhere a Key of 0
    ''' means no option, and it pairs with an empty ID code.
    ''' </summary>
    Public Sub setComboDataSource(ByVal cboComboBox As ComboBox, ByVal oList As List(Of KeyValuePair(Of Integer, String)))
        cboComboBox.DisplayMember = "Value"
        cboComboBox.ValueMember = "Key"
        cboComboBox.DataSource = oList
    End Sub


    Public Sub RefreshFormData()
        Dim loopIndex As Integer
        Dim strSQL As String
        Dim strControl As String

        If blnFormLoaded = True Then

            ' Fill datatable.
            Dim thisDatatable As New DataTable

            ' The customer ID is a number concatenated into the SQL, and the WHERE clause selects
            ' that customer's rows.
            strSQL = "SELECT * from tblMediMinder2Radio WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString

            If clsDatabase.FillDataTable(thisDatatable, strSQL) Then

                Try
                    ' Only the first row is read. If no row comes back, Rows(0) throws, the Catch
                    ' shows the message, and the controls keep their previous contents.
                    Dim row As DataRow = thisDatatable.Rows(0)

                    For loopIndex = 1 To 8
                        strControl = "RadioKey" & loopIndex & "IDCode"
                        ' Column names are built from the slot number, so slot 3 reads
                        ' RadioKey3IDCode, RadioDetector3IDCode, RadioKey3Option and
                        ' RadioDetector3Option.
                        txtRadioKeyCode(loopIndex).Text = row(strControl).ToString()

                        strControl = "RadioDetector" & loopIndex & "IDCode"
                        txtRadioDetectorCode(loopIndex).Text = row(strControl).ToString()

                        strControl = "RadioKey" & loopIndex & "Option"
                        ' Assigning SelectedValue can raise SelectedIndexChanged. Because the code
                        ' text is filled first, a stored option of 0 makes the handler clear that
                        ' slot's code again. A null column makes CInt throw, which leaves the
                        ' remaining slots unloaded.
                        cboRadioKeyOption(loopIndex).SelectedValue = CInt(row(strControl))

                        strControl = "RadioDetector" & loopIndex & "Option"
                        cboRadioDetectorOption(loopIndex).SelectedValue = CInt(row(strControl))
                    Next
                    row = Nothing

                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
                End Try
            Else

                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

            ' Loading fires no Validated events, and resetting here means a refresh, including a
            ' failed one, never counts as a user change.
            blnDataChanged = False

        End If
    End Sub

    Private Sub UpdateDatabase()
        Dim strSQL As String
        Dim strControl As String
        Dim strControlText As String
        Dim optionValue As Integer
        Dim loopIndex As Integer

        'Initial Portion of SQL
        strSQL = "UPDATE tblMediMinder2Radio SET "

        'Loop Through Each Radio Key/Detector Txt/Combo Box Control and Add them to the SQL Statement
        For loopIndex = 1 To 8
            'Save Key Codes
            'Get Control Text Box Text
            strControlText = txtRadioKeyCode(loopIndex).Text

            'Get Control Option Value
            If strControlText = "" Then
                ' A slot with no code always stores option 0, whatever the combo shows, so an
                ' empty code never saves with a live option.
                optionValue = 0
            Else
                optionValue = CInt(cboRadioKeyOption(loopIndex).SelectedValue)
            End If

            'Set ID Code String and Value
            strControl = "RadioKey" & loopIndex & "IDCode"
            ' Single quotes are doubled so the code stays inside its SQL string literal. For
            ' example, the text AB'C would be written as 'AB''C'.
            strSQL = strSQL & strControl & " = '" & strControlText.Replace("'", "''") & "', "

            'Set Option String and Value
            strControl = "RadioKey" & loopIndex & "Option"
            ' Options are integers and are written without quotes.
            strSQL = strSQL & strControl & " = " & optionValue.ToString & ", "

            'Set Type String
            strControl = "RadioKey" & loopIndex & "Type"

            'Save Detector Codes
            'Get Control Text Box Text
            strControlText = txtRadioDetectorCode(loopIndex).Text

            'Get Control Option Value
            If strControlText = "" Then
                optionValue = 0
            Else
                optionValue = CInt(cboRadioDetectorOption(loopIndex).SelectedValue)
            End If

            'Set ID Code String and Value
            strControl = "RadioDetector" & loopIndex & "IDCode"
            strSQL = strSQL & strControl & " = '" & strControlText.Replace("'", "''") & "', "

            'Set Option String and Value
            strControl = "RadioDetector" & loopIndex & "Option"
            strSQL = strSQL & strControl & " = " & optionValue.ToString & ", "

            strControl = "RadioDetector" & loopIndex & "Type"
        Next

        'Remove Last 2 Characters ", " and Add WHERE Clause
        strSQL = strSQL.Remove(strSQL.Length - 2)
        strSQL = strSQL & " WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString

        'Update
        If clsDatabase.ExecuteSQLUpdateStatement(strSQL) = False Then
            ' A failed update is reported here, and blnDataChanged is set again so a later save
            ' retries the write.
            blnDataChanged = True
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
        End If
    End Sub

#End Region

#Region " Data Checks "
    Private Sub CheckChanges()

        Dim OptionsChanged() As Boolean
        ' The array is indexed by fixed positions. Positions 95 to 110 cover the key codes and
        ' options, and 119 to 134 cover the detector codes and options. This method only turns
        ' labels red and never resets their colour.
        OptionsChanged = CheckData.OptionsChanged

        If OptionsChanged(95) Then lblRadioKey1IDCode.ForeColor = Color.Red
        If OptionsChanged(96) Then lblRadioKey2IDCode.ForeColor = Color.Red
        If OptionsChanged(97) Then lblRadioKey3IDCode.ForeColor = Color.Red
        If OptionsChanged(98) Then lblRadioKey4IDCode.ForeColor = Color.Red
        If OptionsChanged(99) Then lblRadioKey5IDCode.ForeColor = Color.Red
        If OptionsChanged(100) Then lblRadioKey6IDCode.ForeColor = Color.Red
        If OptionsChanged(101) Then lblRadioKey7IDCode.ForeColor = Color.Red
        If OptionsChanged(102) Then lblRadioKey8IDCode.ForeColor = Color.Red

        If OptionsChanged(103) Then lblRadioKey1Option.ForeColor = Color.Red
        If OptionsChanged(104) Then lblRadioKey2Option.ForeColor = Color.Red
        If OptionsChanged(105) Then lblRadioKey3Option.ForeColor = Color.Red
        If OptionsChanged(106) Then lblRadioKey4Option.ForeColor = Color.Red
        If OptionsChanged(107) Then lblRadioKey5Option.ForeColor = Color.Red
        If OptionsChanged(108) Then lblRadioKey6Option.ForeColor = Color.Red
        If OptionsChanged(109) Then lblRadioKey7Option.ForeColor = Color.Red
        If OptionsChanged(110) Then lblRadioKey8Option.ForeColor = Color.Red

        If OptionsChanged(119) Then lblRadioDetector1IDCode.ForeColor = Color.Red
        If OptionsChanged(120) Then lblRadioDetector2IDCode.ForeColor = Color.Red
        If OptionsChanged(121) Then lblRadioDetector3IDCode.ForeColor = Color.Red
        If OptionsChanged(122) Then lblRadioDetector4IDCode.ForeColor = Color.Red
        If OptionsChanged(123) Then lblRadioDetector5IDCode.ForeColor = Color.Red
        If OptionsChanged(124) Then lblRadioDetector6IDCode.ForeColor = Color.Red
        If OptionsChanged(125) Then lblRadioDetector7IDCode.ForeColor = Color.Red
        If OptionsChanged(126) Then lblRadioDetector8IDCode.ForeColor = Color.Red


        If OptionsChanged(127) Then lblRadioDetector1Option.ForeColor = Color.Red
        If OptionsChanged(128) Then lblRadioDetector2Option.ForeColor = Color.Red
        If OptionsChanged(129) Then lblRadioDetector3Option.ForeColor = Color.Red
        If OptionsChanged(130) Then lblRadioDetector4Option.ForeColor = Color.Red
        If OptionsChanged(131) Then lblRadioDetector5Option.ForeColor = Color.Red
        If OptionsChanged(132) Then lblRadioDetector6Option.ForeColor = Color.Red
        If OptionsChanged(133) Then lblRadioDetector7Option.ForeColor = Color.Red
        If OptionsChanged(134) Then lblRadioDetector8Option.ForeColor = Color.Red

    End Sub
#End Region

#Region " Capture Original Text and Change the Case "

    ''' <summary>
    ''' Records the value before editing so that ValidateHexRadioIDCode receives the text the box
    ''' held on entry.
    ''' </summary>
    Private Sub EnterTextBoxToBeValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRadioKey1IDCode.Enter, txtRadioKey2IDCode.Enter, txtRadioKey3IDCode.Enter, txtRadioKey4IDCode.Enter, txtRadioKey5IDCode.Enter, txtRadioKey6IDCode.Enter, txtRadioKey7IDCode.Enter, txtRadioKey8IDCode.Enter, _
                                                                                        txtRadioDetector1IDCode.Enter, txtRadioDetector2IDCode.Enter, txtRadioDetector3IDCode.Enter, txtRadioDetector4IDCode.Enter, txtRadioDetector5IDCode.Enter, txtRadioDetector6IDCode.Enter, txtRadioDetector7IDCode.Enter, txtRadioDetector8IDCode.Enter

        ' Save the present value of the text box.
        strOriginalText = CType(sender, TextBox).Text
    End Sub

    Private Sub NumericTextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtRadioKey1IDCode.KeyPress, txtRadioKey2IDCode.KeyPress, txtRadioKey3IDCode.KeyPress, txtRadioKey4IDCode.KeyPress, txtRadioKey5IDCode.KeyPress, txtRadioKey6IDCode.KeyPress, txtRadioKey7IDCode.KeyPress, txtRadioKey8IDCode.KeyPress, _
                                                                            txtRadioDetector1IDCode.KeyPress, txtRadioDetector2IDCode.KeyPress, txtRadioDetector3IDCode.KeyPress, txtRadioDetector4IDCode.KeyPress, txtRadioDetector5IDCode.KeyPress, txtRadioDetector6IDCode.KeyPress, txtRadioDetector7IDCode.KeyPress, txtRadioDetector8IDCode.KeyPress
        ' Converting to upper case first lets a lowercase b become B and pass the pattern, while g
        ' becomes G and is discarded.
        e.KeyChar = Char.ToUpper(e.KeyChar)

        ' Enter is Chr(13), which is below 32, so it has to be tested before the control-character
        ' branch or it would be let through. Here it is swallowed, and focus moves to the parent
        ' control.
        If e.KeyChar = Chr(Keys.Enter) Then
            CType(sender, TextBox).Parent.Focus()
            e.Handled = True

        ElseIf e.KeyChar Like "[0-9A-F]" OrElse e.KeyChar < Chr(32) Then
            ' Allow numbers, letters A to F and control characters such as Backspace
        Else
            ' Discard this character.
            e.Handled = True
        End If
    End Sub

    Private Sub txtRadioIDCode_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles txtRadioDetector1IDCode.Validating, txtRadioDetector2IDCode.Validating, txtRadioDetector3IDCode.Validating, txtRadioDetector4IDCode.Validating, txtRadioDetector5IDCode.Validating, txtRadioDetector6IDCode.Validating, txtRadioDetector7IDCode.Validating, txtRadioDetector8IDCode.Validating, _
                                                                        txtRadioKey1IDCode.Validating, txtRadioKey2IDCode.Validating, txtRadioKey3IDCode.Validating, txtRadioKey4IDCode.Validating, txtRadioKey5IDCode.Validating, txtRadioKey6IDCode.Validating, txtRadioKey7IDCode.Validating, txtRadioKey8IDCode.Validating


        ' The check receives the box, the number 8 and the text captured on Enter. If it returns
        ' False, cancelling keeps focus in the box, and Validated, which sets the dirty flag, does
        ' not fire.
        If Not CheckData.ValidateHexRadioIDCode(CType(sender, TextBox), 8, strOriginalText) Then
            ' Cancel the event and select the text to be corrected by the user.
            e.Cancel = True
        End If
    End Sub
#End Region

#Region " Select Change Events "
    ''' <summary>
    ''' Validated fires whenever a control loses focus and passes validation, even if its value did
    ''' not change, so simply moving through the fields makes a later save run the UPDATE.
    ''' </summary>
    Private Sub ControlValidated(ByVal sender As Object, ByVal e As EventArgs) Handles cboRadioKey1Option.Validated, cboRadioKey2Option.Validated, cboRadioKey3Option.Validated, cboRadioKey4Option.Validated, cboRadioKey5Option.Validated, cboRadioKey6Option.Validated, cboRadioKey7Option.Validated, cboRadioKey8Option.Validated, _
                                                txtRadioKey1IDCode.Validated, txtRadioKey2IDCode.Validated, txtRadioKey3IDCode.Validated, txtRadioKey4IDCode.Validated, txtRadioKey5IDCode.Validated, txtRadioKey6IDCode.Validated, txtRadioKey7IDCode.Validated, txtRadioKey8IDCode.Validated, _
                                                cboRadioDetector1Option.Validated, cboRadioDetector2Option.Validated, cboRadioDetector3Option.Validated, cboRadioDetector4Option.Validated, cboRadioDetector5Option.Validated, cboRadioDetector6Option.Validated, cboRadioDetector7Option.Validated, cboRadioDetector8Option.Validated, _
                                                txtRadioDetector1IDCode.Validated, txtRadioDetector2IDCode.Validated, txtRadioDetector3IDCode.Validated, txtRadioDetector4IDCode.Validated, txtRadioDetector5IDCode.Validated, txtRadioDetector6IDCode.Validated, txtRadioDetector7IDCode.Validated, txtRadioDetector8IDCode.Validated

        ' Set the flag to indicate that the control value changed.
        blnDataChanged = True

    End Sub

    Private Sub RadioKeyValidated(ByVal sender As Object, ByVal e As EventArgs) Handles txtRadioKey1IDCode.Validated, txtRadioKey2IDCode.Validated, txtRadioKey3IDCode.Validated, txtRadioKey4IDCode.Validated, txtRadioKey5IDCode.Validated, txtRadioKey6IDCode.Validated, txtRadioKey7IDCode.Validated, txtRadioKey8IDCode.Validated

        ' Set the associated combo box when an ID code has been entered,
        ' as the option does not change to a "real" option automatically.
        ' Get the keyindex.
        Dim intLoopIndex As Integer = CInt(CType(sender, TextBox).Tag)

        'If an IDCode is entered and no option is selected then select the first option
        If txtRadioKeyCode(intLoopIndex).Text <> "" Then
            ' Index 1 is the second entry in the bound list. This pairs a newly entered code with
            ' an option, since an option of 0 would otherwise be saved alongside the code.
            If CInt(cboRadioKeyOption(intLoopIndex).SelectedValue) = 0 Then cboRadioKeyOption(intLoopIndex).SelectedIndex = 1
        End If
    End Sub

    Private Sub RadioDetectorValidated(ByVal sender As Object, ByVal e As EventArgs) Handles txtRadioDetector1IDCode.Validated, txtRadioDetector2IDCode.Validated, txtRadioDetector3IDCode.Validated, txtRadioDetector4IDCode.Validated, txtRadioDetector5IDCode.Validated, txtRadioDetector6IDCode.Validated, txtRadioDetector7IDCode.Validated, txtRadioDetector8IDCode.Validated

        ' Set the associated combo box when an ID code has been entered,
        ' as the option does not change to a "real" option automatically.
        ' Get the detector index.
        Dim intLoopIndex As Integer = CInt(CType(sender, TextBox).Tag)

        'If an IDCode is entered and no option is selected then select the first option
        If txtRadioDetectorCode(intLoopIndex).Text <> "" Then
            ' Same pairing rule as for keys, applied to the detector slot named by the Tag.
            If CInt(cboRadioDetectorOption(intLoopIndex).SelectedValue) = 0 Then cboRadioDetectorOption(intLoopIndex).SelectedIndex = 1
        End If
    End Sub

    Private Sub cboRadioKeyOption_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRadioKey1Option.SelectedIndexChanged, cboRadioKey2Option.SelectedIndexChanged, cboRadioKey3Option.SelectedIndexChanged, cboRadioKey4Option.SelectedIndexChanged, cboRadioKey5Option.SelectedIndexChanged, cboRadioKey6Option.SelectedIndexChanged, cboRadioKey7Option.SelectedIndexChanged, cboRadioKey8Option.SelectedIndexChanged
        Dim intLoopIndex As Integer

        ' CInt of an empty selection (Nothing) also gives 0. Choosing option 0 clears the slot's
        ' code, so a code and an option of 0 never sit together, which matches the rule
        ' UpdateDatabase applies when saving.
        If CInt(CType(sender, ComboBox).SelectedValue) = 0 Then
            intLoopIndex = CInt(CType(sender, ComboBox).Tag)
            txtRadioKeyCode(intLoopIndex).Text = ""
        End If

    End Sub

    Private Sub cboRadioDetectorOption_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRadioDetector1Option.SelectedIndexChanged, cboRadioDetector2Option.SelectedIndexChanged, cboRadioDetector3Option.SelectedIndexChanged, cboRadioDetector4Option.SelectedIndexChanged, cboRadioDetector5Option.SelectedIndexChanged, cboRadioDetector6Option.SelectedIndexChanged, cboRadioDetector7Option.SelectedIndexChanged, cboRadioDetector8Option.SelectedIndexChanged
        Dim intLoopIndex As Integer

        ' Detector counterpart: an option of 0 empties the code box whose slot number is in the
        ' combo's Tag.
        If CInt(CType(sender, ComboBox).SelectedValue) = 0 Then
            intLoopIndex = CInt(CType(sender, ComboBox).Tag)
            txtRadioDetectorCode(intLoopIndex).Text = ""
        End If
    End Sub
#End Region


End Class
