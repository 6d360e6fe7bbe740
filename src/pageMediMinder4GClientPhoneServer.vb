' Loads one customer's row from the table into text boxes for a client account number, four phone
' numbers and four server URL/port pairs, and writes them back with a single UPDATE. The Load
' handler sets blnFormLoaded before calling RefreshFormData, because the refresh does nothing
' until that flag is set. Key filters and Validating handlers check each edit, and every accepted
' edit sets blnDataChanged through ControlValidated. SaveFormData writes only while that flag is
' set. strOriginalText is one shared field: it is captured when a box gets focus and passed to
' that box's validation helper.
Option Strict On

Imports System.ComponentModel

Public Class pageMediMinder4GClientPhoneServer
    ''' <summary>
    ''' Cleared after a load and just before a save; UpdateDatabase sets it again when the write
    ''' fails, so a later save retries.
    ''' </summary>
    Dim blnDataChanged As Boolean
    Dim blnFormLoaded As Boolean
    ''' <summary>
    ''' All boxes share this one value, so it holds the right text only because Enter fires before
    ''' the same box's Validating.
    ''' </summary>
    Dim strOriginalText As String

    ''' <summary>
    ''' Rows are read and updated by CustomerID.
    ''' </summary>
    Const PageTable As String = "tblMediMinder4G"

    ''' <summary>
    ''' CheckChanges runs after the refresh, so its red labels are applied on top of the loaded
    ''' values.
    ''' </summary>
    Private Sub pageMediMinder4GClientPhoneServer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        blnFormLoaded = True
        RefreshFormData()
        CheckChanges()
    End Sub

    ''' <summary>
    ''' Me.Validate runs validation on the focused control, so a pending edit can set blnDataChanged
    ''' before the flag is tested.
    ''' </summary>
    Public Sub SaveFormData()
        Me.Validate()

        If blnDataChanged Then
            blnDataChanged = False
            UpdateDatabase()
        End If
    End Sub

    ''' <summary>
    ''' DisplayMember and ValueMember are set before DataSource, so binding uses them: each pair
    ''' shows its Value text and reports its Key as the selected value.
    ''' </summary>
    Public Sub setComboDataSource(ByVal cboComboBox As ComboBox, ByVal oList As List(Of KeyValuePair(Of Integer, String)))
        'set comboboxes
        cboComboBox.DisplayMember = "Value"
        cboComboBox.ValueMember = "Key"
        cboComboBox.DataSource = oList
    End Sub

    Public Sub RefreshFormData()
        Dim dt As DataTable
        Dim strSQL As String
        Dim dtrNewRow As DataRow
        Dim intNo As Integer

        If blnFormLoaded Then

            dt = New DataTable
            ' The customer ID is concatenated in as a number, so the query always filters on
            ' exactly one customer.
            strSQL = "SELECT * from " & PageTable & " WHERE CustomerID = " & cCustomer.CustomerID.ToString()
            If clsDatabase.FillDataTable(dt, strSQL) Then
                Try
                    ' Only the first row is used. If no row matches, Rows(0) throws and the Catch
                    ' shows the message, leaving the boxes as they were.
                    dtrNewRow = dt.Rows(0)

                    txtClientAccountNumber.Text = dtrNewRow("ClientAccountNumber").ToString

                    txtPhoneNumber1.Text = dtrNewRow("PhoneNumber1").ToString
                    txtPhoneNumber2.Text = dtrNewRow("PhoneNumber2").ToString
                    txtPhoneNumber3.Text = dtrNewRow("PhoneNumber3").ToString
                    txtPhoneNumber4.Text = dtrNewRow("PhoneNumber4").ToString

                    txtServer1URL.Text = dtrNewRow("Server1URL").ToString
                    ' A null port makes CInt throw, which skips the remaining fields. A stored -1
                    ' is outside 0 to 65535 and so shows as blank; for example, 8080 shows as
                    ' "8080".
                    intNo = CInt(dtrNewRow("Server1PortNumber"))
                    If intNo >= 0 AndAlso intNo <= 65535 Then
                        txtServer1PortNumber.Text = intNo.ToString
                    Else
                        txtServer1PortNumber.Text = String.Empty
                    End If

                    txtServer2URL.Text = dtrNewRow("Server2URL").ToString
                    intNo = CInt(dtrNewRow("Server2PortNumber"))
                    If intNo >= 0 AndAlso intNo <= 65535 Then
                        txtServer2PortNumber.Text = intNo.ToString
                    Else
                        txtServer2PortNumber.Text = String.Empty
                    End If

                    txtServer3URL.Text = dtrNewRow("Server3URL").ToString
                    intNo = CInt(dtrNewRow("Server3PortNumber"))
                    If intNo >= 0 AndAlso intNo <= 65535 Then
                        txtServer3PortNumber.Text = intNo.ToString
                    Else
                        txtServer3PortNumber.Text = String.Empty
                    End If

                    txtServer4URL.Text = dtrNewRow("Server4URL").ToString
                    intNo = CInt(dtrNewRow("Server4PortNumber"))
                    If intNo >= 0 AndAlso intNo <= 65535 Then
                        txtServer4PortNumber.Text = intNo.ToString
                    Else
                        txtServer4PortNumber.Text = String.Empty
                    End If

                Catch ex As Exception
                    MsgBox(ex.Message, vbCritical, "General Error")
                End Try
            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            ' Runs whether or not the load succeeded, so freshly loaded values are not counted as
            ' unsaved edits.
            blnDataChanged = False
        End If
    End Sub

    Private Sub UpdateDatabase()
        Dim strSQL As String
        Dim lstOfCommands As New List(Of String)
        ' Upper bound 3 gives four slots, one per server.
        Dim intPortNumbers(3) As Integer

        ' A blank or non-numeric box stores -1, which RefreshFormData shows as blank; for example,
        ' "" becomes -1 and "443" becomes 443.
        If Not Integer.TryParse(txtServer1PortNumber.Text, intPortNumbers(0)) Then
            intPortNumbers(0) = -1
        End If
        If Not Integer.TryParse(txtServer2PortNumber.Text, intPortNumbers(1)) Then
            intPortNumbers(1) = -1
        End If
        If Not Integer.TryParse(txtServer3PortNumber.Text, intPortNumbers(2)) Then
            intPortNumbers(2) = -1
        End If
        If Not Integer.TryParse(txtServer4PortNumber.Text, intPortNumbers(3)) Then
            intPortNumbers(3) = -1
        End If

        ' Single quotes in the text fields are doubled, so O'Neil is written as 'O''Neil'. Ports
        ' go in unquoted as integers.
        strSQL = "UPDATE " & PageTable & " SET ClientAccountNumber = '" & txtClientAccountNumber.Text.Replace("'", "''") _
            & "', PhoneNumber1 = '" & txtPhoneNumber1.Text.Replace("'", "''") _
            & "', PhoneNumber2 = '" & txtPhoneNumber2.Text.Replace("'", "''") _
            & "', PhoneNumber3 = '" & txtPhoneNumber3.Text.Replace("'", "''") _
            & "', PhoneNumber4 = '" & txtPhoneNumber4.Text.Replace("'", "''") _
            & "', Server1URL = '" & txtServer1URL.Text.Replace("'", "''") _
            & "', Server1PortNumber = " & intPortNumbers(0) _
            & ", Server2URL = '" & txtServer2URL.Text.Replace("'", "''") _
            & "', Server2PortNumber = " & intPortNumbers(1) _
            & ", Server3URL = '" & txtServer3URL.Text.Replace("'", "''") _
            & "', Server3PortNumber = " & intPortNumbers(2) _
            & ", Server4URL = '" & txtServer4URL.Text.Replace("'", "''") _
            & "', Server4PortNumber = " & intPortNumbers(3) _
            & " WHERE CustomerID = " & cCustomer.CustomerID.ToString()
        lstOfCommands.Add(strSQL)

        ' Restoring the flag keeps the edit pending, so the next SaveFormData tries again.
        If Not clsDatabase.ExecuteSQLUpdateStatement(lstOfCommands) Then
            blnDataChanged = True
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
        End If
    End Sub

    Private Sub CheckChanges()
        ' Indices 61 to 65 drive the account and phone labels. Indices 140 to 147 drive the server
        ' labels, with each server label driven by two indices (lblServer1 by both 140 and 144).
        Dim blnMOChanged() As Boolean = CheckData.OptionsChanged

        If blnMOChanged(61) Then lblClientAccountNumber.ForeColor = Color.Red

        If blnMOChanged(62) Then lblPhoneNumber1.ForeColor = Color.Red
        If blnMOChanged(63) Then lblPhoneNumber2.ForeColor = Color.Red
        If blnMOChanged(64) Then lblPhoneNumber3.ForeColor = Color.Red
        If blnMOChanged(65) Then lblPhoneNumber4.ForeColor = Color.Red

        If blnMOChanged(140) Then lblServer1.ForeColor = Color.Red
        If blnMOChanged(141) Then lblServer2.ForeColor = Color.Red
        If blnMOChanged(142) Then lblServer3.ForeColor = Color.Red
        If blnMOChanged(143) Then lblServer4.ForeColor = Color.Red
        If blnMOChanged(144) Then lblServer1.ForeColor = Color.Red
        If blnMOChanged(145) Then lblServer2.ForeColor = Color.Red
        If blnMOChanged(146) Then lblServer3.ForeColor = Color.Red
        If blnMOChanged(147) Then lblServer4.ForeColor = Color.Red
    End Sub

    ''' <summary>
    ''' The URL boxes are not listed here, so entering them leaves strOriginalText unchanged.
    ''' </summary>
    Private Sub EnterTextBoxToBeValidated(sender As Object, e As EventArgs) Handles txtClientAccountNumber.Enter,
            txtPhoneNumber1.Enter, txtPhoneNumber2.Enter, txtPhoneNumber3.Enter, txtPhoneNumber4.Enter,
            txtServer1PortNumber.Enter, txtServer2PortNumber.Enter, txtServer3PortNumber.Enter, txtServer4PortNumber.Enter
        strOriginalText = CType(sender, TextBox).Text
    End Sub

    ''' <summary>
    ''' The account number box shares this digits-only filter with the port boxes.
    ''' </summary>
    Private Sub NumericTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtClientAccountNumber.KeyPress,
            txtServer1PortNumber.KeyPress, txtServer2PortNumber.KeyPress, txtServer3PortNumber.KeyPress, txtServer4PortNumber.KeyPress

        'Handle the enter key press
        If e.KeyChar = ControlChars.Cr Then
            ' Enter sends focus to the parent control instead of inserting anything.
            CType(sender, TextBox).Parent.Focus()
            'Suppress the "ding" on enter
            e.Handled = True
        Else
            'Prevent non-numeric characters (except BackSpace)
            If Not Char.IsDigit(e.KeyChar) AndAlso AscW(e.KeyChar) >= 32 Then
                e.Handled = True
            End If
        End If

    End Sub

    Private Sub PhoneNumber_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPhoneNumber1.KeyPress,
            txtPhoneNumber2.KeyPress, txtPhoneNumber3.KeyPress, txtPhoneNumber4.KeyPress

        'Handle the enter key press
        If e.KeyChar = ControlChars.Cr Then
            CType(sender, TextBox).Parent.Focus()
            'Suppress the "ding" on enter
            e.Handled = True
        Else
            'Prevent non-numeric characters (except BackSpace)
            If Not e.KeyChar Like "[0-9*#-]" AndAlso AscW(e.KeyChar) >= 32 Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtPrefClientAccountNumber_Validating(sender As Object, e As CancelEventArgs) Handles txtClientAccountNumber.Validating
        ' The helper checks the format within the box's MaxLength. Only if that passes and the
        ' text differs from the text on entry is the duplicate check run against the parent form.
        ' A duplicate puts the old text back and keeps focus in the box.
        If Not ValidateClientAccountNumber(CType(sender, TextBox), CType(sender, TextBox).MaxLength, False, False, strOriginalText) Then
            e.Cancel = True
        Else
            If CType(sender, TextBox).Text <> strOriginalText Then
                If CheckDuplicateClientAccountNumber(ParentForm, CType(sender, TextBox).Text) Then
                    CType(sender, TextBox).Text = strOriginalText
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    Private Sub txtPhoneNumber_Validating(sender As Object, e As CancelEventArgs) Handles txtPhoneNumber1.Validating,
            txtPhoneNumber2.Validating, txtPhoneNumber3.Validating, txtPhoneNumber4.Validating

        ' 30 is the length limit passed to the helper for every phone box.
        If Not ValidatePhoneNumber(CType(sender, TextBox), 30, strOriginalText) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub txtServerPortNumber_Validating(sender As Object, e As CancelEventArgs) Handles txtServer1PortNumber.Validating,
            txtServer2PortNumber.Validating, txtServer3PortNumber.Validating, txtServer4PortNumber.Validating

        ' A blank box skips the range check, so it is saved as -1.
        If CType(sender, TextBox).Text <> String.Empty Then
            'Value can be empty (then set to -1 in DB)
            If Not ValidateNumber(CType(sender, TextBox), 0, 65535, "Port Number can be from 0 to 65535", strOriginalText) Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub ControlValidated(sender As Object, e As EventArgs) Handles txtClientAccountNumber.Validated,
        txtPhoneNumber1.Validated, txtPhoneNumber2.Validated, txtPhoneNumber3.Validated, txtPhoneNumber4.Validated,
        txtServer1PortNumber.Validated, txtServer2PortNumber.Validated, txtServer3PortNumber.Validated, txtServer4PortNumber.Validated,
        txtServer1URL.Validated, txtServer2URL.Validated, txtServer3URL.Validated, txtServer4URL.Validated

        ' Validated follows only a Validating that was not cancelled, so only accepted edits set
        ' the flag. It is set even when the text did not change, and the URL boxes set it without
        ' any check of their own.
        blnDataChanged = True
    End Sub

End Class
