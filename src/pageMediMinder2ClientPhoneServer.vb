''' <summary>
''' Loads one customer's account number, four phone numbers and four server URL/port pairs from a
''' table row into text boxes, and writes them back with a single UPDATE. Each box saves its text on
''' Enter, its Validating handler checks the new text against that saved text, and any Validated
''' event marks the page as dirty. SaveFormData writes only when the page is dirty, and
''' RefreshFormData clears that flag after reloading. Port boxes map between blank text and -1 in
''' the table, and labels whose options are flagged in CheckData are shown in red.
''' </summary>
Public Class pageMediMinder2ClientPhoneServer

    ''' <summary>
    ''' Set by every Validated event, even when the text did not change, and cleared by
    ''' RefreshFormData and SaveFormData.
    ''' </summary>
    Private blnDataChanged As Boolean
    ''' <summary>
    ''' Stops RefreshFormData from running before Load has happened.
    ''' </summary>
    Private blnFormLoaded As Boolean
    ''' <summary>
    ''' One shared value for all boxes: it holds whichever box was entered last, and the Validating
    ''' handlers compare against it.
    ''' </summary>
    Private strOriginalText As String

    Private Const PageTable As String = "tblMediMinder2"

    Private Sub pageMediMinder2ClientPhoneServer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Must be set before RefreshFormData, which exits while this flag is False.
        blnFormLoaded = True
        RefreshFormData()
        CheckChanges()
    End Sub

    Public Sub SaveFormData()
        ' Validates the focused box first, so its Validated handler can set blnDataChanged before
        ' the flag is read.
        Me.Validate()
        If blnDataChanged Then
            ' Cleared before the write; UpdateDatabase sets it again when the update fails, so the
            ' same edits are written on the next save.
            blnDataChanged = False
            UpdateDatabase()
        End If
    End Sub

    ''' <summary>
    ''' Members are set before DataSource so the list binds with the Key and Value properties
    ''' already chosen.
    ''' </summary>
    Public Sub setComboDataSource(ByVal cboComboBox As System.Windows.Forms.ComboBox, ByVal oList As List(Of KeyValuePair(Of Integer, String)))
        cboComboBox.DisplayMember = "Value"
        cboComboBox.ValueMember = "Key"
        cboComboBox.DataSource = oList
    End Sub

    Public Sub RefreshFormData()

        ' A call before Load reads nothing and leaves blnDataChanged as it was.
        If Not blnFormLoaded Then Exit Sub

        Dim dt As System.Data.DataTable
        Dim dr As DataRow
        Dim intPortNumber As Integer
        Dim strSQL As String


        dt = New System.Data.DataTable

        ' Only the first matching row is used.
        strSQL = "SELECT * from " & PageTable & " WHERE CustomerID = " & cCustomer.CustomerID.ToString
        If FillDataTable(dt, strSQL) Then

            Try

                ' If no row came back, this throws and the catch below reports it, so the boxes
                ' keep their earlier text.
                dr = dt.Rows(0)

                txtClientAccountNumber.Text = dr("ClientAccountNumber").ToString
                txtPhoneNumber1.Text = dr("PhoneNumber1").ToString
                txtPhoneNumber2.Text = dr("PhoneNumber2").ToString
                txtPhoneNumber3.Text = dr("PhoneNumber3").ToString
                txtPhoneNumber4.Text = dr("PhoneNumber4").ToString
                txtServer1URL.Text = dr("Server1URL").ToString

                ' Any value outside 0 to 65535, such as the -1 that UpdateDatabase stores for a
                ' blank box, is shown as an empty box.
                intPortNumber = CInt(dr("Server1PortNumber"))
                If intPortNumber >= 0 AndAlso intPortNumber <= 65535 Then
                    txtServer1PortNumber.Text = intPortNumber.ToString
                Else
                    txtServer1PortNumber.Text = String.Empty
                End If

                txtServer2URL.Text = dr("Server2URL").ToString

                intPortNumber = CInt(dr("Server2PortNumber"))
                If intPortNumber >= 0 AndAlso intPortNumber <= 65535 Then
                    txtServer2PortNumber.Text = intPortNumber.ToString
                Else
                    txtServer2PortNumber.Text = String.Empty
                End If

                txtServer3URL.Text = dr("Server3URL").ToString

                intPortNumber = CInt(dr("Server3PortNumber"))
                If intPortNumber >= 0 AndAlso intPortNumber <= 65535 Then
                    txtServer3PortNumber.Text = intPortNumber.ToString
                Else
                    txtServer3PortNumber.Text = String.Empty
                End If

                txtServer4URL.Text = dr("Server4URL").ToString

                intPortNumber = CInt(dr("Server4PortNumber"))
                If intPortNumber >= 0 AndAlso intPortNumber <= 65535 Then
                    txtServer4PortNumber.Text = intPortNumber.ToString
                Else
                    txtServer4PortNumber.Text = String.Empty
                End If

                dr = Nothing

            Catch ex As Exception

                ' A failure partway through leaves the fields above it filled and those below it
                ' unchanged.
                MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")

            End Try

        Else

            MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If

        ' Cleared even when loading failed, so a save straight after a failed load writes nothing.
        blnDataChanged = False

    End Sub

    Private Sub UpdateDatabase()

        Dim strSQL As String
        Dim saSQL As New List(Of String)
        Dim intPortNumber() As Integer
        ' ReDim with upper bound 3 gives four slots, one for each server port.
        ReDim intPortNumber(3)

        ' Blank or unparseable text is stored as -1. For example, an empty box gives -1, and
        ' RefreshFormData shows that again as an empty box.
        If Not Integer.TryParse(txtServer1PortNumber.Text, intPortNumber(0)) Then intPortNumber(0) = -1
        If Not Integer.TryParse(txtServer2PortNumber.Text, intPortNumber(1)) Then intPortNumber(1) = -1
        If Not Integer.TryParse(txtServer3PortNumber.Text, intPortNumber(2)) Then intPortNumber(2) = -1
        If Not Integer.TryParse(txtServer4PortNumber.Text, intPortNumber(3)) Then intPortNumber(3) = -1


        ' Text values have each quote doubled so they stay inside the SQL string literals, and
        ' ports are written as bare numbers.
        strSQL = "UPDATE " & PageTable & _
                    " SET ClientAccountNumber = '" & txtClientAccountNumber.Text.Replace("'", "''") & "', " & _
                    "PhoneNumber1 = '" & txtPhoneNumber1.Text.Replace("'", "''") & "', " & _
                    "PhoneNumber2 = '" & txtPhoneNumber2.Text.Replace("'", "''") & "', " & _
                    "PhoneNumber3 = '" & txtPhoneNumber3.Text.Replace("'", "''") & "', " & _
                    "PhoneNumber4 = '" & txtPhoneNumber4.Text.Replace("'", "''") & "', " & _
                    "Server1URL = '" & txtServer1URL.Text.Replace("'", "''") & "', " & _
                    "Server1PortNumber = " & intPortNumber(0) & ", " & _
                    "Server2URL = '" & txtServer2URL.Text.Replace("'", "''") & "', " & _
                    "Server2PortNumber = " & intPortNumber(1) & ", " & _
                    "Server3URL = '" & txtServer3URL.Text.Replace("'", "''") & "', " & _
                    "Server3PortNumber = " & intPortNumber(2) & ", " & _
                    "Server4URL = '" & txtServer4URL.Text.Replace("'", "''") & "', " & _
                    "Server4PortNumber = " & intPortNumber(3) & " " & _
                    "WHERE CustomerID = " & cCustomer.CustomerID.ToString

        saSQL.Add(strSQL)

        ' On failure the dirty flag is restored, so the next SaveFormData tries the same write
        ' again.
        If Not ExecuteSQLUpdateStatement(saSQL) Then
            blnDataChanged = True
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
        End If

    End Sub

    Private Sub CheckChanges()

        Dim oOptionsChanged As Boolean()
        ' Flags are read by fixed index, so the array must be long enough to hold index 150.
        oOptionsChanged = CheckData.OptionsChanged

        With Me

            ' Labels are only ever turned red here, never reset, so a red label stays red for the
            ' life of the page.
            If oOptionsChanged(64) Then .lblClientAccountNumber.ForeColor = Color.Red
            If oOptionsChanged(65) Then .lblPhoneNumber1.ForeColor = Color.Red
            If oOptionsChanged(66) Then .lblPhoneNumber2.ForeColor = Color.Red
            If oOptionsChanged(67) Then .lblPhoneNumber3.ForeColor = Color.Red
            If oOptionsChanged(68) Then .lblPhoneNumber4.ForeColor = Color.Red

            ' Each server label has two flags, one here and one in the next group, and either flag
            ' turns it red.
            If oOptionsChanged(143) Then .lblServer1.ForeColor = Color.Red
            If oOptionsChanged(144) Then .lblServer2.ForeColor = Color.Red
            If oOptionsChanged(145) Then .lblServer3.ForeColor = Color.Red
            If oOptionsChanged(146) Then .lblServer4.ForeColor = Color.Red

            If oOptionsChanged(147) Then .lblServer1.ForeColor = Color.Red
            If oOptionsChanged(148) Then .lblServer2.ForeColor = Color.Red
            If oOptionsChanged(149) Then .lblServer3.ForeColor = Color.Red
            If oOptionsChanged(150) Then .lblServer4.ForeColor = Color.Red


        End With

    End Sub


    Private Sub EnterTextBoxToBeValidated(ByVal sender As Object, ByVal e As System.EventArgs) _
                                          Handles txtClientAccountNumber.Enter _
                                          , txtPhoneNumber1.Enter _
                                          , txtPhoneNumber2.Enter _
                                          , txtPhoneNumber3.Enter _
                                          , txtPhoneNumber4.Enter _
                                          , txtServer2PortNumber.Enter _
                                          , txtServer1PortNumber.Enter _
                                          , txtServer4PortNumber.Enter _
                                          , txtServer3PortNumber.Enter

        ' The URL boxes are not in this list, so entering one of them leaves the text from the
        ' last other box in place.
        strOriginalText = CType(sender, TextBox).Text

    End Sub

    Private Sub NumericTextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtClientAccountNumber.KeyPress, txtServer1PortNumber.KeyPress, txtServer2PortNumber.KeyPress, txtServer3PortNumber.KeyPress, txtServer4PortNumber.KeyPress
        ' Enter moves focus to the parent, which makes this box run its Validating and Validated
        ' handlers.
        If e.KeyChar = Chr(13) Then
            CType(sender, Windows.Forms.TextBox).Parent.Focus()
            e.Handled = True
        ElseIf (Not Char.IsDigit(e.KeyChar)) AndAlso e.KeyChar >= Chr(32) Then
            e.Handled = True
        End If
    End Sub

    Private Sub PhoneNumber_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPhoneNumber1.KeyPress, txtPhoneNumber2.KeyPress, txtPhoneNumber3.KeyPress, txtPhoneNumber4.KeyPress
        If e.KeyChar = Chr(13) Then
            CType(sender, Windows.Forms.TextBox).Parent.Focus()
            e.Handled = True
        ElseIf Not e.KeyChar Like "[0-9*#-]" AndAlso e.KeyChar >= Chr(32) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtPrefClientAccountNumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtClientAccountNumber.Validating

        ' When this fails, cancelling keeps focus in the box, and the original text is passed in
        ' for the validator to use.
        If Not CheckData.ValidateClientAccountNumber(CType(sender, TextBox) _
                                                     , CType(sender, TextBox).MaxLength _
                                                     , False _
                                                     , False _
                                                     , strOriginalText) _
        Then
            e.Cancel = True
            Exit Sub
        End If

        ' Skips the duplicate check when the text is unchanged, so re-validating an existing
        ' account number never matches itself.
        If CType(sender, TextBox).Text <> strOriginalText Then
            ' only fire comparison code if data changed.
            If CheckData.CheckDuplicateClientAccountNumber(Me.ParentForm _
                                                           , CType(sender, TextBox).Text) _
            Then
                ' On a duplicate the old value is put back and focus stays in the box.
                CType(sender, TextBox).Text = strOriginalText
                e.Cancel = True
                Exit Sub
            End If
        End If

    End Sub

    Private Sub txtPhoneNumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPhoneNumber1.Validating, txtPhoneNumber2.Validating, txtPhoneNumber3.Validating, txtPhoneNumber4.Validating

        ' Passes 30 as the limit here, while the account number check uses the box's own
        ' MaxLength.
        If Not CheckData.ValidatePhoneNumber(CType(sender, TextBox) _
                                             , 30 _
                                             , strOriginalText) _
        Then
            e.Cancel = True
            Exit Sub
        End If

    End Sub

    Private Sub txtServerPortNumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtServer1PortNumber.Validating, txtServer2PortNumber.Validating, txtServer3PortNumber.Validating, txtServer4PortNumber.Validating
        ' A blank box is allowed and is later saved as -1. Any non-blank text must lie between 0
        ' and 65535.
        If CType(sender, TextBox).Text <> String.Empty Then

            If Not CheckData.ValidateNumber(CType(sender, TextBox) _
                                            , 0 _
                                            , 65535 _
                                            , "Port Number can be from 0 to 65535" _
                                            , strOriginalText) _
            Then
                e.Cancel = True
                Exit Sub
            End If
        End If

    End Sub

    Private Sub ControlValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtServer2URL.Validated, txtServer1URL.Validated, txtServer4URL.Validated, txtServer3URL.Validated, txtPhoneNumber4.Validated, txtPhoneNumber3.Validated, txtPhoneNumber2.Validated, txtPhoneNumber1.Validated, txtClientAccountNumber.Validated, txtServer4PortNumber.Validated, txtServer3PortNumber.Validated, txtServer2PortNumber.Validated, txtServer1PortNumber.Validated
        ' Runs only after Validating has passed. A cancelled Validating leaves the page clean.
        blnDataChanged = True
    End Sub

End Class
