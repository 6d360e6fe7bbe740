''' <summary>
''' Edits eight radio key slots and eight radio detector slots in one customer's row of
''' tblMelnoLixMedi. Each slot has a binary ID code text box, an option combo box and a hidden type
''' byte. Load builds the slot-indexed control arrays, fills the combos with a model-specific option
''' list, reads the row into the controls and arrays, then turns red the labels of options that
''' CheckData reports as changed. The edit handlers allow only 0/1 input, validate codes, set
''' blnDataChanged and keep code and option consistent: entering a code picks a real option, and
''' choosing Unprogrammed clears the code. SaveFormData writes all 48 fields in a single UPDATE, but
''' only when blnDataChanged is set.
''' </summary>
Public Class pageMelnoLixMediV1RadioDevices

    Private Const PageTable As String = "tblMelnoLixMedi"
    ''' <summary>
    ''' Set by every Validated handler and by a failed update; cleared by RefreshFormData and just
    ''' before UpdateDatabase. SaveFormData writes nothing while it is False.
    ''' </summary>
    Private blnDataChanged As Boolean

    ''' <summary>
    ''' Set at the start of Load. Until then RefreshFormData does nothing, so a call made before the
    ''' page loads reads no data.
    ''' </summary>
    Private blnFormLoaded As Boolean
    ''' <summary>
    ''' Captured on Enter and handed to ValidateBinaryRadioIDCode on Validating. One field serves
    ''' all 16 code boxes because only the focused box can be entered and then validated.
    ''' </summary>
    Private strOriginalText As String
    ''' <summary>
    ''' Declared with upper bound 8, these arrays have nine elements. Slots use indexes 1 to 8,
    ''' matching the control numbers, and index 0 is left empty. The Tag of each slot control must
    ''' hold its slot number, because the handlers use it to index these arrays.
    ''' </summary>
    Private txtRadioKeyCode(8) As TextBox
    Private txtRadioDetectorCode(8) As TextBox
    Private cboRadioKeyOption(8) As ComboBox
    Private cboRadioDetectorOption(8) As ComboBox
    ''' <summary>
    ''' Type bytes are read from the database and never shown. They are written back unchanged
    ''' unless the slot's code is emptied or Unprogrammed is chosen, in which case they become 0.
    ''' </summary>
    Private bytRadioKeyType(8) As Byte
    Private bytRadioDetectorType(8) As Byte
    ''' <summary>
    ''' Raw option values as read from the row. UpdateDatabase uses them when a slot has a code but
    ''' its combo has no selected item.
    ''' </summary>
    Private intRadioDetectorOption(8) As Integer
    Private intRadioKeyOption(8) As Integer

    ''' <summary>
    ''' The order matters. The flag is set first so that RefreshFormData passes its guard, and
    ''' CreateIndexes runs before the calls that index the control arrays.
    ''' </summary>
    Private Sub pageMedicalAlarmV4RadioDevices_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' Indicate form has been loaded
        blnFormLoaded = True

        ' Create objects and index them to arrays
        CreateIndexes()

        ' The combos must hold their items before RefreshFormData looks up the stored options in
        ' them.
        FillComboBoxes()

        ' Load Data from the database
        RefreshFormData()

        ' Set Any Changes
        CheckChanges()

    End Sub

    ''' <summary>
    ''' Validate runs first so that a code still being typed in the focused box goes through its
    ''' Validating and Validated handlers. That can set blnDataChanged before the test below. The
    ''' flag is cleared before the update and set again if it fails, so a failed save is retried
    ''' by the next save.
    ''' </summary>
    Public Sub SaveFormData()

        ' The least we can do is attempt to validate the data - in case names are saved
        ' before moving to another page.
        Validate()
        If blnDataChanged Then
            blnDataChanged = False
            UpdateDatabase()
        Else
            ' Nothing to do.
        End If

    End Sub

    ''' <summary>
    ''' Maps each designer control to its slot so the rest of the page can loop 1 to 8 instead of
    ''' naming 32 controls. Index 0 of each array stays Nothing.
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

    ''' <summary>
    ''' Builds one key list and one detector list for the current product model and adds them to all
    ''' eight combos of each kind. Each item pairs its display text with the number stored in the
    ''' Option column. Item 0 is always Unprogrammed with value 0, which the handlers test for
    ''' through SelectedIndex &lt;= 0 and Value = 0. Item 1 is the default picked when a code is
    ''' entered.
    ''' </summary>
    Private Sub FillComboBoxes()

        Dim Key() As Object
        Dim Dtr() As Object

        ' Load all data
        If Globals.cCustomer.ProductModel = LorroTix.ProductModels.MelnoLixSecurityAlarm Then

            ' Medical Alarm
            Key = New Object(8) {}
            ' In this list item 1 is Panic (&H18), so Panic becomes the key default under this
            ' model.
            Key(0) = New ListItemNumeric("Unprogrammed", 0)
            Key(1) = New ListItemNumeric("Pn = Panic", &H18)
            Key(2) = New ListItemNumeric("du = Duress", &H19)
            Key(3) = New ListItemNumeric("dP = Delay Panic", &H1B)
            Key(4) = New ListItemNumeric("An = Answer", &H1A)
            Key(5) = New ListItemNumeric("di = Dementia", &H1E)
            Key(6) = New ListItemNumeric("b1 = Doorbell 1", &H1F)
            Key(7) = New ListItemNumeric("b2 = Doorbell 2", &H20)
            Key(8) = New ListItemNumeric("b3 = Doorbell 3", &H21)

            Dtr = New Object(8) {}
            Dtr(0) = New ListItemNumeric("Unprogrammed", 0)
            Dtr(1) = New ListItemNumeric("Fi = Fire", &HA)
            Dtr(2) = New ListItemNumeric("Al = Alarm", &HB)
            Dtr(3) = New ListItemNumeric("Ho = Home", &HC)
            Dtr(4) = New ListItemNumeric("Si = Silent", &HD)
            Dtr(5) = New ListItemNumeric("IA = Inactivity", &H1E)
            Dtr(6) = New ListItemNumeric("b1 = Doorbell 1", &H1F)
            Dtr(7) = New ListItemNumeric("b2 = Doorbell 2", &H20)
            Dtr(8) = New ListItemNumeric("b3 = Doorbell 3", &H21)

        Else

            ' MelnoLix
            Key = New Object(10) {}
            ' Key lists can hold 9 or 11 items. The same stored value shows under a different name
            ' depending on the model: &H18 appears as Panic in the first list and as Security
            ' here.
            Key(0) = New ListItemNumeric("Unprogrammed", 0)
            Key(1) = New ListItemNumeric("H1 = Help", &H14)
            Key(2) = New ListItemNumeric("C1 = Call", &H15)
            Key(3) = New ListItemNumeric("HC = Help-Call", &H16)
            Key(4) = New ListItemNumeric("CH = Call-Help", &H17)
            Key(5) = New ListItemNumeric("Sc = Security", &H18)
            Key(6) = New ListItemNumeric("An = Answer", &H1A)
            Key(7) = New ListItemNumeric("di = Dementia", &H1E)
            Key(8) = New ListItemNumeric("b1 = Doorbell 1", &H1F)
            Key(9) = New ListItemNumeric("b2 = Doorbell 2", &H20)
            Key(10) = New ListItemNumeric("b3 = Doorbell 3", &H21)

            ' This detector list has no Home (&HC) or Silent (&HD). A row saved with one of those
            ' values has no matching item under this model.
            Dtr = New Object(6) {}
            Dtr(0) = New ListItemNumeric("Unprogrammed", 0)
            Dtr(1) = New ListItemNumeric("Fi = Fire", &HA)
            Dtr(2) = New ListItemNumeric("Al = Alarm", &HB)
            Dtr(3) = New ListItemNumeric("IA = Inactivity", &H1E)
            Dtr(4) = New ListItemNumeric("b1 = Doorbell 1", &H1F)
            Dtr(5) = New ListItemNumeric("b2 = Doorbell 2", &H20)
            Dtr(6) = New ListItemNumeric("b3 = Doorbell 3", &H21)

        End If

        ' AddRange adds the same item objects to every combo of a kind, so all eight key combos
        ' share one set of ListItemNumeric instances. Load is the only caller, so the items are
        ' not added twice.
        For i As Integer = 1 To 8
            ' Add list of options
            cboRadioKeyOption(i).Items.AddRange(Key)
            cboRadioDetectorOption(i).Items.AddRange(Dtr)
        Next i

    End Sub

    ''' <summary>
    ''' Reads every column for the current customer and uses only the first row. An empty result
    ''' makes Rows(0) throw, which is caught and shown as a message. Field names are built per slot;
    ''' for i = 3 they are RadioKey3IDCode, RadioKey3Option, RadioKey3Type, and likewise for
    ''' RadioDetector3.
    ''' </summary>
    Public Sub RefreshFormData()
        ' Repopulates the form controls
        ' Ensure proper formatting of controls

        Dim dt As DataTable
        Dim dr As DataRow

        ' Initialise Variables
        Dim i As Integer
        Dim strSQL As String
        Dim strField As String

        ' Check form has been loaded
        If blnFormLoaded Then

            dt = New DataTable
            ' The customer id is concatenated into the SQL text as a number.
            strSQL = "SELECT * from tblMelnoLixMedi WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString
            If clsDatabase.FillDataTable(dt, strSQL) Then
                Try
                    ' Just read the first row.
                    dr = dt.Rows(0)

                    ' Load each section
                    For i = 1 To 8

                        ' Load General data
                        ' ID Codes
                        strField = "RadioKey" & i & "IDCode"
                        ' ToString turns a DBNull code into an empty string, which UpdateDatabase
                        ' later saves as unprogrammed.
                        txtRadioKeyCode(i).Text = dr(strField).ToString
                        strField = "RadioDetector" & i & "IDCode"
                        txtRadioDetectorCode(i).Text = dr(strField).ToString

                        ' Combo boxes
                        strField = "RadioKey" & i & "Option"
                        ' The combo lookup and the raw value kept at 197 are separate.
                        ' intRadioKeyOption holds the stored number whether or not the combo found
                        ' a matching item. A DBNull here makes CType throw, which ends the loop.
                        FindComboItem(cboRadioKeyOption(i), CType(dr(strField), Integer))
                        intRadioKeyOption(i) = CType(dr(strField), Integer)
                        strField = "RadioDetector" & i & "Option"
                        FindComboItem(cboRadioDetectorOption(i), CType(dr(strField), Integer))
                        intRadioDetectorOption(i) = CType(dr(strField), Integer)

                        ' ID Type
                        strField = "RadioKey" & i & "Type"
                        ' Narrowing to Byte throws if the stored value is outside 0 to 255. That
                        ' ends the loop like any other error.
                        bytRadioKeyType(i) = CType(dr(strField), Byte)
                        strField = "RadioDetector" & i & "Type"
                        bytRadioDetectorType(i) = CType(dr(strField), Byte)

                    Next

                    ' Clean up
                    dr = Nothing

                Catch ex As Exception
                    ' Any exception stops the loop partway. Slots before the failing one are
                    ' loaded, and later slots keep their previous contents. blnDataChanged is
                    ' still cleared afterwards.
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
                End Try

            Else
                ' FillDataTable returned False, so none of the slots are loaded.
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            ' Indicate no data changed yet
            blnDataChanged = False

        End If

    End Sub

    ''' <summary>
    ''' Builds one UPDATE that sets three fields for each of the 16 slots, 48 assignments in all.
    ''' For key slot 2 with code 0101, Panic selected and type 0, the text added is "RadioKey2IDCode
    ''' = '0101', RadioKey2Option = 24, RadioKey2Type = 0, ".
    ''' </summary>
    Private Sub UpdateDatabase()
        ' Take the data from the objects and update all the record fields

        Dim strSQL As String
        Dim strUpdate As String
        Dim strField As String
        Dim intOption As Integer

        strSQL = "UPDATE tblMelnoLixMedi SET "

        ' Handle each section
        For i As Integer = 1 To 8

            ' Radio Key - an empty ID code is saved as unprogrammed
            strUpdate = txtRadioKeyCode(i).Text
            ' An empty code overrides the combo: the option is saved as 0 and the type byte is
            ' zeroed. The array itself is reset too, so it matches what was written.
            If strUpdate = "" Then
                intOption = 0
                bytRadioKeyType(i) = 0
            ElseIf cboRadioKeyOption(i).SelectedItem Is Nothing Then
                ' A non-empty code with no selected option keeps the stored value rather than
                ' writing 0.
                intOption = intRadioKeyOption(i)
            Else
                ' A non-empty code with no selected option keeps its stored one. The Validated handlers select
                ' item 1 when a code is entered while nothing or Unprogrammed is chosen.
                intOption = CType(cboRadioKeyOption(i).SelectedItem, ListItemNumeric).Value
            End If
            strField = "RadioKey" & i & "IDCode"
            ' Single quotes are doubled so the code text always forms a well-formed SQL string
            ' literal.
            strSQL += strField & " = '" & strUpdate.Replace("'", "''") & "', "
            strField = "RadioKey" & i & "Option"
            strSQL += strField & " = " & intOption.ToString & ", "
            strField = "RadioKey" & i & "Type"
            strSQL += strField & " = " & bytRadioKeyType(i).ToString & ", "

            ' Radio Detector - an empty ID code is saved as unprogrammed
            strUpdate = txtRadioDetectorCode(i).Text
            If strUpdate = "" Then
                intOption = 0
                bytRadioDetectorType(i) = 0
            ElseIf cboRadioDetectorOption(i).SelectedItem Is Nothing Then
                intOption = intRadioDetectorOption(i)
            Else
                intOption = CType(cboRadioDetectorOption(i).SelectedItem, ListItemNumeric).Value
            End If
            strField = "RadioDetector" & i & "IDCode"
            strSQL += strField & " = '" & strUpdate.Replace("'", "''") & "', "
            strField = "RadioDetector" & i & "Option"
            strSQL += strField & " = " & intOption.ToString & ", "
            strField = "RadioDetector" & i & "Type"
            strSQL += strField & " = " & bytRadioDetectorType(i).ToString
            ' The last detector field gets no trailing comma, so the SET list runs straight into
            ' the WHERE clause.
            If i < 8 Then
                strSQL += ", "
            End If

        Next

        ' Only the current customer's row is targeted.
        strSQL += " WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString

        If Not clsDatabase.ExecuteSQLUpdateStatement(strSQL) Then
            blnDataChanged = True
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
        End If

    End Sub

    ''' <summary>
    ''' Reads the changed flags from CheckData, indexed by clsMelnoLixMediV1.ProductOption, and
    ''' turns the matching label red. It only ever sets red; unflagged labels keep their designer
    ''' colour. Load is its only caller.
    ''' </summary>
    Private Sub CheckChanges()
        ' Compare values in the database with those in the RAM
        ' Any differences are indicated by making the label red

        ' +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Dim blnChanged() As Boolean = CheckData.OptionsChanged

        If blnChanged(clsMelnoLixMediV1.ProductOption.RadioKey1IDCode) Then lblRadioKey1IDCode.ForeColor = Color.Red
        If blnChanged(clsMelnoLixMediV1.ProductOption.RadioKey2IDCode) Then lblRadioKey2IDCode.ForeColor = Color.Red
        If blnChanged(clsMelnoLixMediV1.ProductOption.RadioKey3IDCode) Then lblRadioKey3IDCode.ForeColor = Color.Red
        If blnChanged(clsMelnoLixMediV1.ProductOption.RadioKey4IDCode) Then lblRadioKey4IDCode.ForeColor = Color.Red
        If blnChanged(clsMelnoLixMediV1.ProductOption.RadioKey5IDCode) Then lblRadioKey5IDCode.ForeColor = Color.Red
        If blnChanged(clsMelnoLixMediV1.ProductOption.RadioKey6IDCode) Then lblRadioKey6IDCode.ForeColor = Color.Red
        If blnChanged(clsMelnoLixMediV1.ProductOption.RadioKey7IDCode) Then lblRadioKey7IDCode.ForeColor = Color.Red
        If blnChanged(clsMelnoLixMediV1.ProductOption.RadioKey8IDCode) Then lblRadioKey8IDCode.ForeColor = Color.Red

        If blnChanged(clsMelnoLixMediV1.ProductOption.RadioKey1Option) Then lblRadioKey1Option.ForeColor = Color.Red
        If blnChanged(clsMelnoLixMediV1.ProductOption.RadioKey2Option) Then lblRadioKey2Option.ForeColor = Color.Red
        If blnChanged(clsMelnoLixMediV1.ProductOption.RadioKey3Option) Then lblRadioKey3Option.ForeColor = Color.Red
        If blnChanged(clsMelnoLixMediV1.ProductOption.RadioKey4Option) Then lblRadioKey4Option.ForeColor = Color.Red
        If blnChanged(clsMelnoLixMediV1.ProductOption.RadioKey5Option) Then lblRadioKey5Option.ForeColor = Color.Red
        If blnChanged(clsMelnoLixMediV1.ProductOption.RadioKey6Option) Then lblRadioKey6Option.ForeColor = Color.Red
        If blnChanged(clsMelnoLixMediV1.ProductOption.RadioKey7Option) Then lblRadioKey7Option.ForeColor = Color.Red
        If blnChanged(clsMelnoLixMediV1.ProductOption.RadioKey8Option) Then lblRadioKey8Option.ForeColor = Color.Red

        If blnChanged(clsMelnoLixMediV1.ProductOption.RadioDetector1IDCode) Then lblRadioDetector1IDCode.ForeColor = Color.Red
        If blnChanged(clsMelnoLixMediV1.ProductOption.RadioDetector2IDCode) Then lblRadioDetector2IDCode.ForeColor = Color.Red
        If blnChanged(clsMelnoLixMediV1.ProductOption.RadioDetector3IDCode) Then lblRadioDetector3IDCode.ForeColor = Color.Red
        If blnChanged(clsMelnoLixMediV1.ProductOption.RadioDetector4IDCode) Then lblRadioDetector4IDCode.ForeColor = Color.Red
        If blnChanged(clsMelnoLixMediV1.ProductOption.RadioDetector5IDCode) Then lblRadioDetector5IDCode.ForeColor = Color.Red
        If blnChanged(clsMelnoLixMediV1.ProductOption.RadioDetector6IDCode) Then lblRadioDetector6IDCode.ForeColor = Color.Red
        If blnChanged(clsMelnoLixMediV1.ProductOption.RadioDetector7IDCode) Then lblRadioDetector7IDCode.ForeColor = Color.Red
        If blnChanged(clsMelnoLixMediV1.ProductOption.RadioDetector8IDCode) Then lblRadioDetector8IDCode.ForeColor = Color.Red

        If blnChanged(clsMelnoLixMediV1.ProductOption.RadioDetector1Option) Then lblRadioDetector1Option.ForeColor = Color.Red
        If blnChanged(clsMelnoLixMediV1.ProductOption.RadioDetector2Option) Then lblRadioDetector2Option.ForeColor = Color.Red
        If blnChanged(clsMelnoLixMediV1.ProductOption.RadioDetector3Option) Then lblRadioDetector3Option.ForeColor = Color.Red
        If blnChanged(clsMelnoLixMediV1.ProductOption.RadioDetector4Option) Then lblRadioDetector4Option.ForeColor = Color.Red
        If blnChanged(clsMelnoLixMediV1.ProductOption.RadioDetector5Option) Then lblRadioDetector5Option.ForeColor = Color.Red
        If blnChanged(clsMelnoLixMediV1.ProductOption.RadioDetector6Option) Then lblRadioDetector6Option.ForeColor = Color.Red
        If blnChanged(clsMelnoLixMediV1.ProductOption.RadioDetector7Option) Then lblRadioDetector7Option.ForeColor = Color.Red
        If blnChanged(clsMelnoLixMediV1.ProductOption.RadioDetector8Option) Then lblRadioDetector8Option.ForeColor = Color.Red

        ' --------------------------------------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Records the text as it was before editing so the Validating handler can compare against it.
    ''' </summary>
    Private Sub EnterTextBoxToBeValidated(sender As Object, e As System.EventArgs) Handles txtRadioKey5IDCode.Enter, txtRadioKey4IDCode.Enter, txtRadioKey3IDCode.Enter, txtRadioKey7IDCode.Enter, txtRadioKey2IDCode.Enter, _
        txtRadioKey1IDCode.Enter, txtRadioKey8IDCode.Enter, txtRadioKey6IDCode.Enter, txtRadioDetector6IDCode.Enter, txtRadioDetector5IDCode.Enter, _
        txtRadioDetector4IDCode.Enter, txtRadioDetector8IDCode.Enter, txtRadioDetector7IDCode.Enter, txtRadioDetector3IDCode.Enter, txtRadioDetector2IDCode.Enter, _
        txtRadioDetector1IDCode.Enter

        ' Store the current value of the text box
        strOriginalText = CType(sender, TextBox).Text

    End Sub

    ''' <summary>
    ''' Return moves focus to the parent, which raises Validating and then Validated on the box.
    ''' Printable keys other than 0 and 1 are swallowed. Control characters below a space, such as
    ''' Backspace, pass through so editing still works.
    ''' </summary>
    Private Sub NumericTextBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtRadioKey5IDCode.KeyPress, txtRadioKey4IDCode.KeyPress, txtRadioKey3IDCode.KeyPress, txtRadioKey7IDCode.KeyPress, txtRadioKey2IDCode.KeyPress, _
        txtRadioKey1IDCode.KeyPress, txtRadioKey8IDCode.KeyPress, txtRadioKey6IDCode.KeyPress, txtRadioDetector6IDCode.KeyPress, txtRadioDetector5IDCode.KeyPress, _
        txtRadioDetector4IDCode.KeyPress, txtRadioDetector8IDCode.KeyPress, txtRadioDetector7IDCode.KeyPress, txtRadioDetector3IDCode.KeyPress, txtRadioDetector2IDCode.KeyPress, _
        txtRadioDetector1IDCode.KeyPress

        ' Check for binary digits only
        If e.KeyChar = ChrW(Keys.Return) Then
            ' Remove focus, causing the validating event to run
            CType(sender, TextBox).Parent.Focus()
            ' Marks the key handled so Return is not also processed by the text box.
            e.Handled = True
        ElseIf Not e.KeyChar Like "[01]" AndAlso e.KeyChar >= " "c Then
            ' Ignore - whatever key was pressed wasn't a 0, a 1 or a control key
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Cancelling keeps focus in the box and suppresses Validated. A rejected code therefore
    ''' neither sets blnDataChanged nor auto-selects an option.
    ''' </summary>
    Private Sub txtRadioIDCode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtRadioKey5IDCode.Validating, txtRadioKey4IDCode.Validating, txtRadioKey3IDCode.Validating, txtRadioKey7IDCode.Validating, txtRadioKey2IDCode.Validating, _
        txtRadioKey1IDCode.Validating, txtRadioKey8IDCode.Validating, txtRadioKey6IDCode.Validating, txtRadioDetector6IDCode.Validating, txtRadioDetector5IDCode.Validating, _
        txtRadioDetector4IDCode.Validating, txtRadioDetector8IDCode.Validating, txtRadioDetector7IDCode.Validating, txtRadioDetector3IDCode.Validating, txtRadioDetector2IDCode.Validating, _
        txtRadioDetector1IDCode.Validating

        ' Check that data entered is a valid binary ID code
        If Not ValidateBinaryRadioIDCode(CType(sender, TextBox), 16, strOriginalText) Then e.Cancel = True

    End Sub


    ''' <summary>
    ''' Validated fires each time a control that passed validation loses focus, even without an
    ''' edit. Simply tabbing through a box or combo sets the flag, so the next save writes the row.
    ''' </summary>
    Private Sub ControlValidated(sender As Object, e As System.EventArgs) Handles txtRadioKey5IDCode.Validated, cboRadioKey1Option.Validated, cboRadioKey2Option.Validated, txtRadioKey4IDCode.Validated, cboRadioKey7Option.Validated, cboRadioKey6Option.Validated, _
        cboRadioKey5Option.Validated, cboRadioKey4Option.Validated, txtRadioKey3IDCode.Validated, txtRadioKey7IDCode.Validated, txtRadioKey2IDCode.Validated, txtRadioKey1IDCode.Validated, _
        txtRadioKey8IDCode.Validated, cboRadioKey3Option.Validated, cboRadioKey8Option.Validated, txtRadioKey6IDCode.Validated, cboRadioDetector4Option.Validated, cboRadioDetector5Option.Validated, _
        cboRadioDetector6Option.Validated, cboRadioDetector7Option.Validated, cboRadioDetector8Option.Validated, txtRadioDetector6IDCode.Validated, txtRadioDetector5IDCode.Validated, txtRadioDetector4IDCode.Validated, _
        cboRadioDetector1Option.Validated, cboRadioDetector2Option.Validated, cboRadioDetector3Option.Validated, txtRadioDetector8IDCode.Validated, txtRadioDetector7IDCode.Validated, txtRadioDetector3IDCode.Validated, _
        txtRadioDetector2IDCode.Validated, txtRadioDetector1IDCode.Validated

        ' Indicate that data has been changed, if all checks are passed
        blnDataChanged = True

    End Sub

    ''' <summary>
    ''' Runs on the same Validated events as ControlValidated. Tag must convert to 1 through 8; an
    ''' empty Tag gives 0, and slot 0 is Nothing.
    ''' </summary>
    Private Sub RadioKeyValidated(sender As Object, e As System.EventArgs) Handles txtRadioKey5IDCode.Validated, txtRadioKey4IDCode.Validated, txtRadioKey3IDCode.Validated, txtRadioKey7IDCode.Validated, txtRadioKey2IDCode.Validated, txtRadioKey1IDCode.Validated, txtRadioKey8IDCode.Validated, txtRadioKey6IDCode.Validated

        Dim i As Integer

        ' If data has been entered, change option if necessary
        ' Find index from text box which changed
        i = CInt(CType(sender, TextBox).Tag)
        ' Nothing selected gives index -1 and Unprogrammed gives 0; either one is replaced by item
        ' 1. For example, typing 1010 into a slot that shows Unprogrammed selects Panic or Help,
        ' depending on the model. The new item's value is non-zero, so the combo's change handler
        ' does not clear the code.
        If txtRadioKeyCode(i).Text <> "" Then
            ' Check option has been changed, if not change it to Panic / Help
            If cboRadioKeyOption(i).SelectedIndex <= 0 Then cboRadioKeyOption(i).SelectedIndex = 1
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the key slots: a non-empty code with no real option selected gets item 1, which
    ''' is Fire in both detector lists.
    ''' </summary>
    Private Sub RadioDetectorValidated(sender As Object, e As System.EventArgs) Handles txtRadioDetector6IDCode.Validated, txtRadioDetector5IDCode.Validated, txtRadioDetector4IDCode.Validated, txtRadioDetector8IDCode.Validated, txtRadioDetector7IDCode.Validated, txtRadioDetector3IDCode.Validated, _
        txtRadioDetector2IDCode.Validated, txtRadioDetector1IDCode.Validated

        Dim i As Integer

        ' If data has been entered, change option if necessary
        ' Find index from text box which changed
        i = CInt(CType(sender, TextBox).Tag)
        If txtRadioDetectorCode(i).Text <> "" Then
            ' Check option has been changed, if not change it to Fire
            If cboRadioDetectorOption(i).SelectedIndex <= 0 Then cboRadioDetectorOption(i).SelectedIndex = 1
        End If

    End Sub

    ''' <summary>
    ''' The handler assumes an item is selected when it fires, since it reads Value from
    ''' SelectedItem. Choosing Unprogrammed empties the slot's code. Once the code is empty,
    ''' UpdateDatabase saves the whole slot as unprogrammed whatever the combo shows. The flag
    ''' itself is set only when the combo later raises Validated.
    ''' </summary>
    Private Sub cboRadioKeyOption_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboRadioKey5Option.SelectedIndexChanged, cboRadioKey4Option.SelectedIndexChanged, cboRadioKey3Option.SelectedIndexChanged, cboRadioKey8Option.SelectedIndexChanged, cboRadioKey7Option.SelectedIndexChanged, cboRadioKey6Option.SelectedIndexChanged, cboRadioKey1Option.SelectedIndexChanged, cboRadioKey2Option.SelectedIndexChanged

        ' Clear any ID codes
        Dim i As Integer
        If CType(CType(sender, ComboBox).SelectedItem, ListItemNumeric).Value = 0 Then
            ' If option set to Unprogrammed, clear ID code field and reset the ID type
            i = CInt(CType(sender, ComboBox).Tag)
            ' Setting Text in code does not raise Enter or Validating, so this cleared code is not
            ' checked by ValidateBinaryRadioIDCode.
            txtRadioKeyCode(i).Text = ""
            bytRadioKeyType(i) = 0
        End If

    End Sub

    ''' <summary>
    ''' Detector counterpart of the key handler: selecting value 0 clears the slot's code and type,
    ''' relying on the combo's Tag holding the slot number 1 to 8.
    ''' </summary>
    Private Sub cboRadioDetectorOption_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboRadioDetector5Option.SelectedIndexChanged, cboRadioDetector4Option.SelectedIndexChanged, cboRadioDetector3Option.SelectedIndexChanged, cboRadioDetector8Option.SelectedIndexChanged, cboRadioDetector7Option.SelectedIndexChanged, cboRadioDetector6Option.SelectedIndexChanged, _
        cboRadioDetector1Option.SelectedIndexChanged, cboRadioDetector2Option.SelectedIndexChanged

        ' Clear any ID codes
        Dim i As Integer
        If CType(CType(sender, ComboBox).SelectedItem, ListItemNumeric).Value = 0 Then
            ' If option set to Unprogrammed, clear ID code field and reset the ID type
            i = CInt(CType(sender, ComboBox).Tag)
            txtRadioDetectorCode(i).Text = ""
            bytRadioDetectorType(i) = 0
        End If

    End Sub

End Class
