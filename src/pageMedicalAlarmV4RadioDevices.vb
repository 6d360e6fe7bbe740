' Edits the eight radio key slots and the eight radio detector slots of the current customer,
' which are held in one row of tblMedicalAlarmV4Radio, and writes them back to the database only.
' Load maps the designer controls into arrays indexed from 1, fills the option lists, reads the
' row and colours the labels of options flagged as changed. Each slot has an ID code text box, an
' option combo and a hidden type byte, and the code box accepts only hex digits up to a length set
' by the product model. Every validated edit raises blnDataChanged, and SaveFormData later turns
' that flag into a single UPDATE statement.
Option Strict On
Option Explicit On
Imports System.ComponentModel

Public Class pageMedicalAlarmV4RadioDevices

    Private Const PageTable As String = "tblMedicalAlarmV4Radio"

    ''' <summary>
    ''' Set by every Validated event and cleared after a load or a save attempt. SaveFormData writes
    ''' only while it is True, and a failed UPDATE sets it again so the next save tries once more.
    ''' </summary>
    Private blnDataChanged As Boolean
    ''' <summary>
    ''' Guards RefreshFormData, which does nothing until Load has run and the control arrays have
    ''' been filled.
    ''' </summary>
    Private blnFormLoaded As Boolean

    ''' <summary>
    ''' Text of the ID code box as it was on entry, passed to the validator. One field serves all
    ''' sixteen boxes because only one box has focus at a time.
    ''' </summary>
    Private strOriginalText As String
    ''' <summary>
    ''' The control and type arrays are sized 0 to 8 and used from 1 to 8, so a slot number matches
    ''' the number in each control and column name. Element 0 stays Nothing.
    ''' </summary>
    Private txtRadioKeyCode(8) As TextBox
    Private txtRadioDetectorCode(8) As TextBox
    Private cboRadioKeyOption(8) As ComboBox
    Private cboRadioDetectorOption(8) As ComboBox
    ''' <summary>
    ''' Type byte per slot, read from the row and written back unchanged. It is zeroed when the
    ''' slot's code is empty at save time or when its option is set to value 0.
    ''' </summary>
    Private bytRadioKeyType(8) As Byte
    Private bytRadioDetectorType(8) As Byte
    ''' <summary>
    ''' 8 hex digits for a two-way product model and 4 otherwise. It limits both the typed length
    ''' and the validator.
    ''' </summary>
    Private intMaxCodeHexDigits As Integer

    Private Sub pageMedicalAlarmV4RadioDevices_Load(ByVal sender As Object, _
        ByVal e As EventArgs) Handles Me.Load

        Dim intIndex As Integer

        ' Set first so that RefreshFormData, called below, does not exit early.
        blnFormLoaded = True
        ' CreateIndexes must run before FillComboBoxes and RefreshFormData, because they reach the
        ' controls only through the arrays.
        CreateIndexes()
        FillComboBoxes()
        RefreshFormData()
        CheckChanges()

        ' MaxLength only limits what the user types, so codes already loaded by RefreshFormData
        ' are shown in full whatever this limit is.
        If clsMedicalAlarmV4.IsTwoWay(Globals.cCustomer.ProductModel) Then
            intMaxCodeHexDigits = 8
        Else
            intMaxCodeHexDigits = 4
        End If
        For intIndex = 1 To 8
            txtRadioKeyCode(intIndex).MaxLength = intMaxCodeHexDigits
            txtRadioDetectorCode(intIndex).MaxLength = intMaxCodeHexDigits
        Next
        If clsMedicalAlarmV4.IsTwoWay(Globals.cCustomer.ProductModel) Then
            picRadioKeys.Image = My.Resources.PendantTwoWay125x160
            ' Moves the two-way pendant picture to the same left edge as the PIR picture.
            picRadioKeys.Left = picRadioPIR.Left
        End If
    End Sub


    Public Sub SaveFormData()

        'UPDATE THE DATABASE ONLY - NOT THE DEVICE
        Me.ActiveControl = Nothing
        ' Clearing ActiveControl above takes focus from the control being edited. That raises its
        ' Validating and Validated events, so a pending edit sets blnDataChanged before this test.
        If blnDataChanged Then
            ' Cleared before the update, and UpdateDatabase sets it back to True if the statement
            ' fails.
            blnDataChanged = False
            Call UpdateDatabase()
        End If
    End Sub


    ''' <summary>
    ''' Maps the designer's numbered controls to array slots 1 to 8. The Tag of each code box and
    ''' combo must hold the same slot number, because the event handlers below use Tag to index
    ''' these arrays.
    ''' </summary>
    Private Sub CreateIndexes()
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
        Dim aKeys() As Object
        Dim aDetectors() As Object
        Dim intIndex As Integer

        ' Both lists come from the option definitions for slot 1 and the current product model,
        ' and the same items go into all eight combos of each kind.
        aKeys = clsMedicalAlarmV4.getOptionSelections(clsMedicalAlarmV4.ProductOption.RadioKey1Option, Globals.cCustomer.ProductModel)
        aDetectors = clsMedicalAlarmV4.getOptionSelections(clsMedicalAlarmV4.ProductOption.RadioDetector1Option, Globals.cCustomer.ProductModel)
        ' Items are added without clearing the combos first, so a second call would list each
        ' option twice.
        For intIndex = 1 To 8
            cboRadioKeyOption(intIndex).Items.AddRange(aKeys)
            cboRadioDetectorOption(intIndex).Items.AddRange(aDetectors)
        Next

    End Sub
    ''' <summary>
    ''' Reloads every slot from the customer's row. It is called from Load and is public for other
    ''' callers, but it does nothing before Load.
    ''' </summary>
    Public Sub RefreshFormData()
        Dim Table As New DataTable
        Dim Row As DataRow
        Dim SQLQuery As String
        Dim strColumn As String
        Dim intIndex As Integer

        If Not blnFormLoaded Then Exit Sub

        SQLQuery = "SELECT * from tblMedicalAlarmV4Radio WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString

        If clsDatabase.FillDataTable(Table, SQLQuery) Then
            Try
                ' If no row exists for the customer, Rows(0) throws and the catch below reports
                ' it. A bad value in a later column also throws, leaving the remaining slots as
                ' they were.
                Row = Table.Rows(0)
                For intIndex = 1 To 8
                    strColumn = "RadioKey" & intIndex & "IDCode"
                    ' Column names are built from the slot number, so slot 3 reads RadioKey3IDCode
                    ' and RadioDetector3IDCode.
                    txtRadioKeyCode(intIndex).Text = FormatIDCode(Row.Item(strColumn).ToString)
                    strColumn = "RadioDetector" & intIndex & "IDCode"
                    txtRadioDetectorCode(intIndex).Text = FormatIDCode(Row.Item(strColumn).ToString)

                    strColumn = "RadioKey" & intIndex & "Option"
                    ' The stored option number selects the matching item in the slot's combo.
                    ListItems.FindComboItem(cboRadioKeyOption(intIndex), CInt(Row.Item(strColumn)))
                    strColumn = "RadioDetector" & intIndex & "Option"
                    ListItems.FindComboItem(cboRadioDetectorOption(intIndex), CInt(Row.Item(strColumn)))

                    strColumn = "RadioKey" & intIndex & "Type"
                    ' CByte throws on DBNull or on values above 255, and the error lands in the
                    ' catch.
                    bytRadioKeyType(intIndex) = CByte(Row.Item(strColumn))
                    strColumn = "RadioDetector" & intIndex & "Type"
                    bytRadioDetectorType(intIndex) = CByte(Row.Item(strColumn))
                Next

                Row = Nothing
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "General Error")
            End Try
        Else
            MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        ' Set after the controls are filled, so values loaded here never count as edits, even when
        ' loading failed.
        blnDataChanged = False
    End Sub
    Private Function SwapIDCodeBytes(ByVal IDCode As String) As String
        If IDCode.Length = 16 Then
            Return IDCode.Substring(8, 8) & IDCode.Substring(0, 8)
        Else
            Return IDCode
        End If
    End Function
    ''' <summary>
    ''' A 16-character code is read as a binary string and shown as hex with at least four digits,
    ''' so 0000000000001010 becomes 10, shown as 000A. Any other length, including an empty code, is
    ''' returned unchanged. A 16-character value holding characters other than 0 and 1 makes
    ''' Convert.ToInt32 throw, and the Try in RefreshFormData catches it.
    ''' </summary>
    Private Function FormatIDCode(ByVal IDCode As String) As String
        If IDCode.Length = 16 Then
            Return Convert.ToInt32(IDCode, 2).ToString("X4")
        Else
            Return IDCode
        End If
    End Function

    ''' <summary>
    ''' Builds one UPDATE that sets all 48 columns for the current customer and then runs it. That
    ''' is eight slots, each with a key and a detector, each of those with a code, an option and a
    ''' type.
    ''' </summary>
    Private Sub UpdateDatabase()
        Dim strSQL As String
        Dim strColumn As String
        Dim intIndex As Integer
        Dim intOption As Integer
        Dim strText As String

        strSQL = "UPDATE tblMedicalAlarmV4Radio SET "
        For intIndex = 1 To 8
            'PASS THE KEY IDCODES
            strText = txtRadioKeyCode(intIndex).Text
            ' An empty code marks the slot as unused, so its option and type are stored as 0
            ' whatever the combo shows.
            If strText = "" Then
                intOption = 0
                bytRadioKeyType(intIndex) = 0
            Else
                ' For a non-empty code, the option value comes from the item selected in the
                ' combo.
                intOption = CType(cboRadioKeyOption(intIndex).SelectedItem, ListItemNumeric).Value
            End If

            strColumn = "RadioKey" & intIndex & "IDCode"
            ' Single quotes in the code are doubled to keep the SQL string literal intact. The
            ' code is stored as the hex text shown in the box.
            strSQL &= strColumn & " = '" & strText.Replace("'", "''") & "', "

            strColumn = "RadioKey" & intIndex & "Option"
            strSQL &= strColumn & " = " & intOption.ToString & ", "

            strColumn = "RadioKey" & intIndex & "Type"
            strSQL &= strColumn & " = " & bytRadioKeyType(intIndex).ToString & ", "


            'PASS THE DETECTOR IDCODES
            strText = txtRadioDetectorCode(intIndex).Text
            ' Detectors follow the same rule as keys: an empty code stores option 0 and type 0.
            If strText = "" Then
                intOption = 0
                bytRadioDetectorType(intIndex) = 0
            Else
                intOption = CType(cboRadioDetectorOption(intIndex).SelectedItem, ListItemNumeric).Value
            End If

            strColumn = "RadioDetector" & intIndex & "IDCode"
            strSQL &= strColumn & " = '" & strText.Replace("'", "''") & "', "

            strColumn = "RadioDetector" & intIndex & "Option"
            strSQL &= strColumn & " = " & intOption.ToString & ", "

            strColumn = "RadioDetector" & intIndex & "Type"
            strSQL &= strColumn & " = " & bytRadioDetectorType(intIndex).ToString & ", "
        Next
        'REMOVE LAST COMMA & SPACE BEFORE ' WHERE
        strSQL = strSQL.Remove(strSQL.Length - 2) & " WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString

        ' On failure the flag goes back to True, so the edits are still treated as unsaved.
        If Not clsDatabase.ExecuteSQLUpdateStatement(strSQL) Then
            blnDataChanged = True
            MsgBox("Update Failed.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Update")
        End If
    End Sub

    ''' <summary>
    ''' Colours red the label of each field whose entry in CheckData.OptionsChanged is set. Entries
    ''' 139 to 146 and 147 to 154 map to key codes and key options 1 to 8. Entries 163 to 170 and
    ''' 171 to 178 map to detector codes and detector options 1 to 8. Labels are only ever turned
    ''' red here.
    ''' </summary>
    Private Sub CheckChanges()
        Dim aOptionChanged() As Boolean = CheckData.OptionsChanged

        'OPTIONS
        If aOptionChanged(139) Then
            lblRadioKey1IDCode.ForeColor = Color.Red
        End If
        If aOptionChanged(140) Then
            lblRadioKey2IDCode.ForeColor = Color.Red
        End If
        If aOptionChanged(141) Then
            lblRadioKey3IDCode.ForeColor = Color.Red
        End If
        If aOptionChanged(142) Then
            lblRadioKey4IDCode.ForeColor = Color.Red
        End If
        If aOptionChanged(143) Then
            lblRadioKey5IDCode.ForeColor = Color.Red
        End If
        If aOptionChanged(144) Then
            lblRadioKey6IDCode.ForeColor = Color.Red
        End If
        If aOptionChanged(145) Then
            lblRadioKey7IDCode.ForeColor = Color.Red
        End If
        If aOptionChanged(146) Then
            lblRadioKey8IDCode.ForeColor = Color.Red
        End If
        If aOptionChanged(147) Then
            lblRadioKey1Option.ForeColor = Color.Red
        End If
        If aOptionChanged(148) Then
            lblRadioKey2Option.ForeColor = Color.Red
        End If
        If aOptionChanged(149) Then
            lblRadioKey3Option.ForeColor = Color.Red
        End If
        If aOptionChanged(150) Then
            lblRadioKey4Option.ForeColor = Color.Red
        End If
        If aOptionChanged(151) Then
            lblRadioKey5Option.ForeColor = Color.Red
        End If
        If aOptionChanged(152) Then
            lblRadioKey6Option.ForeColor = Color.Red
        End If
        If aOptionChanged(153) Then
            lblRadioKey7Option.ForeColor = Color.Red
        End If
        If aOptionChanged(154) Then
            lblRadioKey8Option.ForeColor = Color.Red
        End If

        If aOptionChanged(163) Then
            lblRadioDetector1IDCode.ForeColor = Color.Red
        End If
        If aOptionChanged(164) Then
            lblRadioDetector2IDCode.ForeColor = Color.Red
        End If
        If aOptionChanged(165) Then
            lblRadioDetector3IDCode.ForeColor = Color.Red
        End If
        If aOptionChanged(166) Then
            lblRadioDetector4IDCode.ForeColor = Color.Red
        End If
        If aOptionChanged(167) Then
            lblRadioDetector5IDCode.ForeColor = Color.Red
        End If
        If aOptionChanged(168) Then
            lblRadioDetector6IDCode.ForeColor = Color.Red
        End If
        If aOptionChanged(169) Then
            lblRadioDetector7IDCode.ForeColor = Color.Red
        End If
        If aOptionChanged(170) Then
            lblRadioDetector8IDCode.ForeColor = Color.Red
        End If
        If aOptionChanged(171) Then
            lblRadioDetector1Option.ForeColor = Color.Red
        End If
        If aOptionChanged(172) Then
            lblRadioDetector2Option.ForeColor = Color.Red
        End If
        If aOptionChanged(173) Then
            lblRadioDetector3Option.ForeColor = Color.Red
        End If
        If aOptionChanged(174) Then
            lblRadioDetector4Option.ForeColor = Color.Red
        End If
        If aOptionChanged(175) Then
            lblRadioDetector5Option.ForeColor = Color.Red
        End If
        If aOptionChanged(176) Then
            lblRadioDetector6Option.ForeColor = Color.Red
        End If
        If aOptionChanged(177) Then
            lblRadioDetector7Option.ForeColor = Color.Red
        End If
        If aOptionChanged(178) Then
            lblRadioDetector8Option.ForeColor = Color.Red
        End If
    End Sub
#Region "Validation"
    ''' <summary>
    ''' Records the box's text on entry so the Validating handler can pass the earlier value to the
    ''' validator.
    ''' </summary>
    Private Sub EnterTextBoxToBeValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRadioDetector1IDCode.Enter, txtRadioDetector2IDCode.Enter, txtRadioDetector3IDCode.Enter, txtRadioDetector4IDCode.Enter, txtRadioDetector5IDCode.Enter, txtRadioDetector6IDCode.Enter, txtRadioDetector7IDCode.Enter, txtRadioDetector8IDCode.Enter, txtRadioKey6IDCode.Enter, txtRadioKey5IDCode.Enter, txtRadioKey4IDCode.Enter, txtRadioKey3IDCode.Enter, txtRadioKey2IDCode.Enter, txtRadioKey1IDCode.Enter, txtRadioKey8IDCode.Enter, txtRadioKey7IDCode.Enter
        strOriginalText = DirectCast(sender, TextBox).Text
    End Sub


    Private Sub NumericTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRadioDetector1IDCode.KeyPress, txtRadioDetector2IDCode.KeyPress, txtRadioDetector3IDCode.KeyPress, txtRadioDetector4IDCode.KeyPress, txtRadioDetector5IDCode.KeyPress, txtRadioDetector6IDCode.KeyPress, txtRadioDetector7IDCode.KeyPress, txtRadioDetector8IDCode.KeyPress, txtRadioKey6IDCode.KeyPress, txtRadioKey5IDCode.KeyPress, txtRadioKey4IDCode.KeyPress, txtRadioKey3IDCode.KeyPress, txtRadioKey2IDCode.KeyPress, txtRadioKey1IDCode.KeyPress, txtRadioKey8IDCode.KeyPress, txtRadioKey7IDCode.KeyPress

        'CODE TEXT BOXES SHOULD ACCEPT ONLY HEX DIGITS AND CONTROL CHARACTERS.
        ' INPUT FROM THE NUMERIC KEYPAD IS CONVERTED TO STANDARD KEYS BY WINDOWS

        e.KeyChar = Char.ToUpper(e.KeyChar)
        ' Characters are upper-cased first, so a to f arrive as A to F and pass the hex test.
        ' Return moves focus to the parent, which raises Validating on this box, and is marked
        ' handled so it adds nothing to the text.
        If e.KeyChar = ChrW(Keys.Return) Then
            DirectCast(sender, TextBox).Parent.Focus()
            e.Handled = True
        Else
            ' For example, G fails the pattern and is printable, so it is dropped. Backspace (code
            ' 8) also fails the pattern but is below Space, so it passes through.
            If Not e.KeyChar Like "[0-9A-F]" Then  'CHECK FOR HEX DIGIT OR CONTROL CHARACTER - IGNORE CONTROL CHARACTERS (e.g. BACKSPACE)
                If Not e.KeyChar < ChrW(Keys.Space) Then   'IGNORE NON PRINTING CONTROL CHARACTERS
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' KeyPress filters typing only, so pasted text reaches this handler unfiltered. The validator
    ''' gets the box, the allowed digit count and the text from entry. Cancelling keeps focus in the
    ''' box and stops Validated from firing.
    ''' </summary>
    Private Sub txtRadioIDCode_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles txtRadioDetector1IDCode.Validating, txtRadioDetector2IDCode.Validating, txtRadioDetector3IDCode.Validating, txtRadioDetector4IDCode.Validating, txtRadioDetector5IDCode.Validating, txtRadioDetector6IDCode.Validating, txtRadioDetector7IDCode.Validating, txtRadioDetector8IDCode.Validating, txtRadioKey6IDCode.Validating, txtRadioKey5IDCode.Validating, txtRadioKey4IDCode.Validating, txtRadioKey3IDCode.Validating, txtRadioKey2IDCode.Validating, txtRadioKey1IDCode.Validating, txtRadioKey8IDCode.Validating, txtRadioKey7IDCode.Validating

        If Not CheckData.ValidateHexRadioIDCode(DirectCast(sender, TextBox), intMaxCodeHexDigits, strOriginalText) Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Any code box or option combo that passes validation marks the page as changed, even if its
    ''' value is the same as before.
    ''' </summary>
    Private Sub ControlValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRadioDetector1IDCode.Validated, txtRadioDetector2IDCode.Validated, txtRadioDetector3IDCode.Validated, txtRadioDetector4IDCode.Validated, txtRadioDetector5IDCode.Validated, txtRadioDetector6IDCode.Validated, txtRadioDetector7IDCode.Validated, txtRadioDetector8IDCode.Validated, txtRadioKey6IDCode.Validated, txtRadioKey5IDCode.Validated, txtRadioKey4IDCode.Validated, txtRadioKey3IDCode.Validated, txtRadioKey2IDCode.Validated, txtRadioKey1IDCode.Validated, txtRadioKey8IDCode.Validated, txtRadioKey7IDCode.Validated, cboRadioDetector1Option.Validated, cboRadioDetector2Option.Validated, cboRadioDetector3Option.Validated, cboRadioDetector4Option.Validated, cboRadioDetector5Option.Validated, cboRadioDetector6Option.Validated, cboRadioDetector7Option.Validated, cboRadioDetector8Option.Validated, cboRadioKey1Option.Validated, cboRadioKey2Option.Validated, cboRadioKey3Option.Validated, cboRadioKey4Option.Validated, cboRadioKey5Option.Validated, cboRadioKey6Option.Validated, cboRadioKey7Option.Validated, cboRadioKey8Option.Validated

        blnDataChanged = True
    End Sub
    ''' <summary>
    ''' Also handles the key code boxes' Validated event. A non-empty code whose option is unset or
    ''' has value 0 gets the combo item at index 1, so a slot with a code is not left with no
    ''' option.
    ''' </summary>
    Private Sub RadioKeyValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRadioKey6IDCode.Validated, txtRadioKey5IDCode.Validated, txtRadioKey4IDCode.Validated, txtRadioKey3IDCode.Validated, txtRadioKey2IDCode.Validated, txtRadioKey1IDCode.Validated, txtRadioKey8IDCode.Validated, txtRadioKey7IDCode.Validated

        ' Tag holds the slot number 1 to 8 as set on the control.
        Dim intKey As Integer = CInt(DirectCast(sender, TextBox).Tag)

        If txtRadioKeyCode(intKey).Text <> "" Then
            If cboRadioKeyOption(intKey).SelectedItem Is Nothing OrElse CType(cboRadioKeyOption(intKey).SelectedItem, ListItemNumeric).Value = 0 Then
                ' Setting SelectedIndex raises the combo's SelectedIndexChanged handler below,
                ' which clears nothing unless the item at index 1 has value 0.
                cboRadioKeyOption(intKey).SelectedIndex = 1
            End If
        End If
    End Sub


    ''' <summary>
    ''' Applies the same default-option rule to the detector slots.
    ''' </summary>
    Private Sub RadioDetectorValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRadioDetector6IDCode.Validated, txtRadioDetector5IDCode.Validated, txtRadioDetector4IDCode.Validated, txtRadioDetector3IDCode.Validated, txtRadioDetector2IDCode.Validated, txtRadioDetector1IDCode.Validated, txtRadioDetector8IDCode.Validated, txtRadioDetector7IDCode.Validated

        Dim intKey As Integer = CInt(DirectCast(sender, TextBox).Tag)

        If txtRadioDetectorCode(intKey).Text <> "" Then
            If cboRadioDetectorOption(intKey).SelectedItem Is Nothing OrElse CType(cboRadioDetectorOption(intKey).SelectedItem, ListItemNumeric).Value = 0 Then
                cboRadioDetectorOption(intKey).SelectedIndex = 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Choosing an option with value 0 empties the slot's code and zeroes its type, so
    ''' UpdateDatabase stores the slot as unused.
    ''' </summary>
    Private Sub cboRadioKeyOption_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRadioKey6Option.SelectedIndexChanged, cboRadioKey7Option.SelectedIndexChanged, cboRadioKey5Option.SelectedIndexChanged, cboRadioKey4Option.SelectedIndexChanged, cboRadioKey3Option.SelectedIndexChanged, cboRadioKey2Option.SelectedIndexChanged, cboRadioKey1Option.SelectedIndexChanged, cboRadioKey8Option.SelectedIndexChanged

        Dim intIndex As Integer

        If CType(DirectCast(sender, ComboBox).SelectedItem, ListItemNumeric).Value = 0 Then
            intIndex = CInt(DirectCast(sender, ComboBox).Tag)
            txtRadioKeyCode(intIndex).Text = ""
            bytRadioKeyType(intIndex) = 0
        End If
    End Sub

    ''' <summary>
    ''' Applies the same clearing rule to the detector slots when their option is set to value 0.
    ''' </summary>
    Private Sub cboRadioDetectorOption_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRadioDetector6Option.SelectedIndexChanged, cboRadioDetector7Option.SelectedIndexChanged, cboRadioDetector5Option.SelectedIndexChanged, cboRadioDetector4Option.SelectedIndexChanged, cboRadioDetector3Option.SelectedIndexChanged, cboRadioDetector2Option.SelectedIndexChanged, cboRadioDetector1Option.SelectedIndexChanged, cboRadioDetector8Option.SelectedIndexChanged

        Dim intIndex As Integer

        If CType(DirectCast(sender, ComboBox).SelectedItem, ListItemNumeric).Value = 0 Then
            intIndex = CInt(DirectCast(sender, ComboBox).Tag)
            txtRadioDetectorCode(intIndex).Text = ""
            bytRadioDetectorType(intIndex) = 0
        End If
    End Sub

#End Region
End Class
