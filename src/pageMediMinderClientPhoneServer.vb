' Edits one customer's MediMinder row: the client account number, four phone numbers, and two
' server URLs with their ports. Load sets the account-number length for the product,
' RefreshFormData copies the row into the text boxes, and CheckChanges colours the labels of
' options flagged as changed. While editing, each box records its text on Enter, filters
' keystrokes, and checks itself through CheckData on Validating; a successful Validated marks the
' page dirty. SaveFormData forces validation, then writes the row back only when the page is
' dirty.
Option Strict On
Option Explicit On
Imports MideRex.LorroTix

Public Class pageMediMinderClientPhoneServer
    ''' <summary>
    ''' Set by any Validated event and cleared by a refresh or a save; a failed update sets it
    ''' again, so the next save retries.
    ''' </summary>
    Private blnDataChanged As Boolean
    ''' <summary>
    ''' RefreshFormData does nothing until Load has set this.
    ''' </summary>
    Private blnFormLoaded As Boolean
    ''' <summary>
    ''' A single field shared by all validated boxes; it holds the text from the latest Enter and is
    ''' the baseline each validator compares against or restores.
    ''' </summary>
    Private strOriginalText As String
    Private Const PageTable As String = "tblMediMinder"

    Private Sub pageMediMinderClientPhoneServer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Must be set before RefreshFormData, which returns without work while the flag is False.
        blnFormLoaded = True

        'Set MaxLength of Client Account Number Depending on Product
        Select Case cCustomer.ProductModel
            ' The British DTMF MediMinder allows a 12-digit account number and every other model
            ' allows 4; the validator later receives this MaxLength as its length limit.
            Case ProductModels.ZensavioMediMinderBritishDTMF
                txtClientAccountNumber.MaxLength = 12
            Case Else
                txtClientAccountNumber.MaxLength = 4
        End Select

        RefreshFormData()
        CheckChanges()

    End Sub

    Public Sub SaveFormData()
        ' Validates the focused box, so an edit still in progress raises Validated and sets the
        ' dirty flag before it is checked.
        Validate()
        If blnDataChanged Then
            ' Cleared before the write so the failure path in UpdateDatabase can set it again.
            blnDataChanged = False
            UpdateDatabase()
        End If
    End Sub

    Public Sub setComboDataSource(ByVal cboComboBox As ComboBox, ByVal oList As List(Of System.Collections.Generic.KeyValuePair(Of Integer, String)))
        ' Shows each pair's Value and returns its Key as SelectedValue; the members are set before
        ' DataSource is bound.
        cboComboBox.DisplayMember = "Value"
        cboComboBox.ValueMember = "Key"
        cboComboBox.DataSource = oList

    End Sub

    Public Sub RefreshFormData()

        Dim SQLStmt As String

        If blnFormLoaded Then
            'Load Up the Data Into Forms
            Dim dt As New DataTable
            SQLStmt = "SELECT * from " + PageTable + " WHERE CustomerID = " + cCustomer.CustomerID.ToString
            Dim intPortNumber As Integer
            ' If the customer has no row, dt.Rows(0) throws, and the Catch below reports it as a
            ' message.
            If clsDatabase.FillDataTable(dt, SQLStmt) Then
                Try
                    With dt.Rows(0)
                        txtClientAccountNumber.Text = .Item("ClientAccountNumber").ToString
                        txtPhoneNumberPrimary.Text = .Item("PhoneNumberPrimary").ToString
                        txtPhoneNumberSecondary.Text = .Item("PhoneNumberSecondary").ToString
                        txtPhoneNumberMobile1.Text = .Item("PhoneNumberMobile1").ToString
                        txtPhoneNumberMobile2.Text = .Item("PhoneNumberMobile2").ToString

                        txtServer1URL.Text = .Item("Server1URL").ToString
                        ' A stored port outside 0 to 65535, such as the -1 written for a blank
                        ' box, shows as an empty box. For example, -1 gives "" and 8080 gives
                        ' "8080". A null column makes CInt throw, which lands in the Catch.
                        intPortNumber = CInt(.Item("Server1PortNumber"))
                        If intPortNumber >= 0 AndAlso intPortNumber <= 65535 Then
                            txtServer1PortNumber.Text = intPortNumber.ToString
                        Else
                            txtServer1PortNumber.Text = String.Empty
                        End If

                        txtServer2URL.Text = .Item("Server2URL").ToString
                        intPortNumber = CInt(.Item("Server2PortNumber"))
                        If intPortNumber >= 0 AndAlso intPortNumber <= 65535 Then
                            txtServer2PortNumber.Text = intPortNumber.ToString
                        Else
                            txtServer2PortNumber.Text = String.Empty
                        End If
                    End With

                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "General Error")
                End Try

            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            ' Discards any pending dirty state, because the boxes now match the database again.
            blnDataChanged = False
        End If

    End Sub

    Private Function SqlQuote(ByVal strValue As String) As String
        ' Doubles each single quote so the value stays inside a SQL string literal; for example,
        ' O'Neil becomes O''Neil.
        Return strValue.Replace("'", "''")
    End Function

    Private Sub UpdateDatabase()
        Dim SQLStmt As String
        Dim SQLStmtCol As New List(Of String)


        'Check and Get Port Numbers
        Dim intPortNumber() As Integer = New Integer() {-1, -1}
        ' A blank or unparseable port is stored as -1, which RefreshFormData turns back into an
        ' empty box.
        If Not Integer.TryParse(txtServer1PortNumber.Text, intPortNumber(0)) Then intPortNumber(0) = -1
        If Not Integer.TryParse(txtServer2PortNumber.Text, intPortNumber(1)) Then intPortNumber(1) = -1
        ' Text columns are quoted through SqlQuote, while the port numbers go in unquoted as
        ' integers.
        SQLStmt = ("UPDATE " + PageTable + " SET ClientAccountNumber = '" + SqlQuote(txtClientAccountNumber.Text) _
                        + "', PhoneNumberPrimary = '" + SqlQuote(txtPhoneNumberPrimary.Text) _
                        + "', PhoneNumberSecondary = '" + SqlQuote(txtPhoneNumberSecondary.Text) _
                        + "', PhoneNumberMobile1 = '" + SqlQuote(txtPhoneNumberMobile1.Text) _
                        + "', PhoneNumberMobile2 = '" + SqlQuote(txtPhoneNumberMobile2.Text) _
                        + "', Server1URL = '" + SqlQuote(txtServer1URL.Text) _
                        + "', Server1PortNumber = " + CStr(intPortNumber(0)) _
                        + ", Server2URL = '" + SqlQuote(txtServer2URL.Text) _
                        + "', Server2PortNumber = " + CStr(intPortNumber(1)) _
                        + " WHERE CustomerID = " + cCustomer.CustomerID.ToString)

        ' The update helper takes a list of statements; this page sends only one.
        SQLStmtCol.Add(SQLStmt)

        'Execute the SQL Statement
        If Not (clsDatabase.ExecuteSQLUpdateStatement(SQLStmtCol)) Then
            ' Restored so a later SaveFormData tries the write again.
            blnDataChanged = True
            MsgBox("Update Failed.", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Update")
        End If
    End Sub

    Private Sub CheckChanges()
        Dim optionsChanged As Boolean()
        ' Indices 56 to 60 colour the account and phone labels. Indices 132 and 134 both colour
        ' lblServer1, and 133 and 135 both colour lblServer2, so each server label covers two
        ' fields.
        optionsChanged = CheckData.OptionsChanged

        'Change the Fore Colour of Labels Where Data Has Changed
        If optionsChanged(56) Then lblClientAccountNumber.ForeColor = Color.Red
        If optionsChanged(57) Then lblPhoneNumberPrimary.ForeColor = Color.Red
        If optionsChanged(58) Then lblPhoneNumberSecondary.ForeColor = Color.Red
        If optionsChanged(59) Then lblPhoneNumberMobile1.ForeColor = Color.Red
        If optionsChanged(60) Then lblPhoneNumberMobile2.ForeColor = Color.Red
        If optionsChanged(132) Then lblServer1.ForeColor = Color.Red
        If optionsChanged(133) Then lblServer2.ForeColor = Color.Red
        If optionsChanged(134) Then lblServer1.ForeColor = Color.Red
        If optionsChanged(135) Then lblServer2.ForeColor = Color.Red
    End Sub

#Region "Control Validation Subs"

    Private Sub EnterTextBoxToBeValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClientAccountNumber.Enter, txtPhoneNumberMobile1.Enter, txtPhoneNumberMobile2.Enter, txtPhoneNumberPrimary.Enter, txtPhoneNumberSecondary.Enter, txtServer1PortNumber.Enter, txtServer2PortNumber.Enter
        ' The server URL boxes are not in this list, so entering them leaves strOriginalText
        ' unchanged.
        strOriginalText = DirectCast(sender, TextBox).Text
    End Sub

    Private Sub NumericTextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtClientAccountNumber.KeyPress, txtServer1PortNumber.KeyPress, txtServer2PortNumber.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            ' Moving focus to the parent makes the box raise Validating. Marking the key as
            ' handled stops it from reaching the box.
            DirectCast(sender, TextBox).Parent.Focus()
            e.Handled = True
        ElseIf Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar >= Chr(32) Then
            ' Control characters below space, such as backspace, still pass, so editing keys keep
            ' working; any other non-digit is dropped.
            e.Handled = True
        End If
    End Sub

    Private Sub PhoneNumber_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtPhoneNumberMobile1.KeyPress, txtPhoneNumberMobile2.KeyPress, txtPhoneNumberPrimary.KeyPress, txtPhoneNumberSecondary.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            DirectCast(sender, TextBox).Parent.Focus()
            e.Handled = True
        ElseIf Not e.KeyChar Like "[0-9*#-]" AndAlso e.KeyChar >= Chr(32) Then
            ' The Like pattern admits digits, '*', '#' and '-'.
            e.Handled = True
        End If
    End Sub

    Private Sub txtPrefClientAccountNumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtClientAccountNumber.Validating
        Dim blnIsVew4 As Boolean


        Select Case cCustomer.ProductModel
            Case ProductModels.MelnoLixMedicalAlarmBritishDTMFV4, _
                 ProductModels.ZensavioMedicalAlarmBritishDTMFV4, _
                 ProductModels.MelnoLixMedicalAlarmCellularBritishDTMFV4, _
                 ProductModels.ZensavioMedicalAlarmCellularBritishDTMFV4
                ' The four V4 alarm models are flagged for the account-number validator.
                blnIsVew4 = True
            Case Else
                blnIsVew4 = False
        End Select


        ' The box's own MaxLength, set in Load, is passed as the length limit.
        If Not (CheckData.ValidateClientAccountNumber(CType(sender, TextBox), CType(sender, TextBox).MaxLength, _
                                                     False, blnIsVew4, strOriginalText)) Then
            e.Cancel = True
        ElseIf CType(sender, TextBox).Text <> strOriginalText Then
            ' The duplicate check runs only when the text differs from the value on Enter, so an
            ' unchanged number is never compared against itself.
            If CheckData.CheckDuplicateClientAccountNumber(ParentForm, CType(sender, TextBox).Text) Then
                ' On a duplicate, the text goes back to its value on Enter and focus stays in the
                ' box.
                CType(sender, TextBox).Text = strOriginalText  'Reset Text
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub txtPhoneNumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPhoneNumberMobile1.Validating, txtPhoneNumberMobile2.Validating, txtPhoneNumberPrimary.Validating, txtPhoneNumberSecondary.Validating
        ' 30 is passed to the validator as the phone-number length limit.
        If Not (CheckData.ValidatePhoneNumber(CType(sender, TextBox), 30, strOriginalText)) Then e.Cancel = True
    End Sub

    Private Sub txtServerPortNumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtServer1PortNumber.Validating, txtServer2PortNumber.Validating
        ' An empty port is accepted without the range check, and UpdateDatabase later stores it as
        ' -1.
        If CType(sender, TextBox).Text = String.Empty OrElse _
        CheckData.ValidateNumber(CType(sender, TextBox), 0, 65535, "Port Number can be from 0 to 65535", strOriginalText) _
        Then
            'Do Nothing
        Else
            e.Cancel = True
        End If
    End Sub


    Private Sub ControlValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClientAccountNumber.Validated, txtServer1URL.Validated, txtServer2URL.Validated, txtPhoneNumberPrimary.Validated, txtPhoneNumberSecondary.Validated, txtPhoneNumberMobile1.Validated, txtPhoneNumberMobile2.Validated, txtServer1PortNumber.Validated, txtServer2PortNumber.Validated
        ' Validated follows any successful validation, even when the text is unchanged, so just
        ' tabbing through a box marks the page dirty.
        blnDataChanged = True
    End Sub


#End Region

End Class
