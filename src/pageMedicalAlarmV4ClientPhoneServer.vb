''' <summary>
''' Shows and edits one customer's alarm client account number, six phone numbers and, for device
''' version 14 and above, four server entries with port numbers. On load it picks the server layout
''' by version: one URL box per server from version 16, or four IP byte boxes below that.
''' RefreshFormData fills the boxes from the phone and server tables, and SaveFormData writes them
''' back through UpdateDatabase when the dirty flag is set. The Enter, KeyPress, Validating and
''' Validated handlers share strOriginalText and blnDataChanged: Enter records a box's text before
''' editing, Validating checks the new text against it, and Validated marks the page dirty.
''' RefreshFormData does nothing until Load has set blnFormLoaded.
''' </summary>
Public Class pageMedicalAlarmV4ClientPhoneServer

    ''' <summary>
    ''' Dirty flag. Any Validated handler sets it, RefreshFormData and SaveFormData clear it, and
    ''' UpdateDatabase sets it again when the write fails so the next save tries again.
    ''' </summary>
    Private blnDataChanged As Boolean
    ''' <summary>
    ''' Guard for RefreshFormData. It stays False until Load runs, so a refresh called earlier
    ''' leaves the controls untouched.
    ''' </summary>
    Private blnFormLoaded As Boolean
    ''' <summary>
    ''' Text of the box that last received focus, captured on Enter. The validators get it as the
    ''' value to fall back to, and the client account check restores it on a duplicate. One field is
    ''' enough because only one box has focus at a time.
    ''' </summary>
    Private strOriginalText As String

    ''' <summary>
    ''' Sets blnFormLoaded before calling RefreshFormData. Without that, the refresh at the end of
    ''' this handler would do nothing.
    ''' </summary>
    Private Sub pageMedicalAlarmV4ClientPhoneServer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        blnFormLoaded = True

        If clsMedicalAlarmV4.IsBritishDTMF(cCustomer.ProductModel) Then
            ' The length limit set here is passed to ValidateClientAccountNumber as the allowed
            ' length: 12 digits for British DTMF models, 4 for the rest.
            txtClientAccountNumber.MaxLength = 12
        Else
            txtClientAccountNumber.MaxLength = 4
        End If

        ' Server settings exist only from version 14. RefreshFormData, UpdateDatabase and
        ' CheckChanges use the same 14 and 16 thresholds, so a change here must be made in all of
        ' them.
        If cCustomer.Version >= 14 Then
            grpServer.Visible = True

            ' Version 16.0 and higher - server IP address replaced by URL.
            If cCustomer.Version >= 16 Then
                ' URL layout. The URL boxes replace the four byte boxes and their dot separators,
                ' and the port columns then move to sit just right of the URL box.
                lblIPAddress.Text = "URL"

                txtServer1URL.Visible = True
                txtServer2URL.Visible = True
                txtServer3URL.Visible = True
                txtServer4URL.Visible = True

                txtServer1IPAddressByte0.Visible = False
                txtServer1IPAddressByte1.Visible = False
                txtServer1IPAddressByte2.Visible = False
                txtServer1IPAddressByte3.Visible = False

                txtServer2IPAddressByte0.Visible = False
                txtServer2IPAddressByte1.Visible = False
                txtServer2IPAddressByte2.Visible = False
                txtServer2IPAddressByte3.Visible = False

                txtServer3IPAddressByte0.Visible = False
                txtServer3IPAddressByte1.Visible = False
                txtServer3IPAddressByte2.Visible = False
                txtServer3IPAddressByte3.Visible = False

                txtServer4IPAddressByte0.Visible = False
                txtServer4IPAddressByte1.Visible = False
                txtServer4IPAddressByte2.Visible = False
                txtServer4IPAddressByte3.Visible = False

                lblServer1IPByteSeperator1.Visible = False
                lblServer1IPByteSeperator2.Visible = False
                lblServer1IPByteSeperator3.Visible = False

                lblServer2IPByteSeperator1.Visible = False
                lblServer2IPByteSeperator2.Visible = False
                lblServer2IPByteSeperator3.Visible = False

                lblServer3IPByteSeperator1.Visible = False
                lblServer3IPByteSeperator2.Visible = False
                lblServer3IPByteSeperator3.Visible = False

                lblServer4IPByteSeperator1.Visible = False
                lblServer4IPByteSeperator2.Visible = False
                lblServer4IPByteSeperator3.Visible = False

                ' Every row's port separator is aligned to row 1's position, one pixel right of
                ' the row 1 URL box, so all four port boxes line up in one column.
                lblServer1PortSeperator.Left = txtServer1URL.Right + 1
                lblServer2PortSeperator.Left = lblServer1PortSeperator.Left
                lblServer3PortSeperator.Left = lblServer1PortSeperator.Left
                lblServer4PortSeperator.Left = lblServer1PortSeperator.Left

                txtServer1PortNumber.Left = lblServer1PortSeperator.Right + 1
                txtServer2PortNumber.Left = lblServer2PortSeperator.Right + 1
                txtServer3PortNumber.Left = lblServer3PortSeperator.Right + 1
                txtServer4PortNumber.Left = lblServer4PortSeperator.Right + 1

                ' The "port number" heading is placed one pixel left of the row 1 port box, so it
                ' moves together with the column.
                lblPortNumber.Left = txtServer1PortNumber.Left - 1
            Else
                ' IP layout for versions 14 and 15. Each server shows four byte boxes with three
                ' separators, and its URL box is hidden.
                lblIPAddress.Text = "IP Address"

                txtServer1URL.Visible = False
                txtServer2URL.Visible = False
                txtServer3URL.Visible = False
                txtServer4URL.Visible = False

                txtServer1IPAddressByte0.Visible = True
                txtServer1IPAddressByte1.Visible = True
                txtServer1IPAddressByte2.Visible = True
                txtServer1IPAddressByte3.Visible = True

                txtServer2IPAddressByte0.Visible = True
                txtServer2IPAddressByte1.Visible = True
                txtServer2IPAddressByte2.Visible = True
                txtServer2IPAddressByte3.Visible = True

                txtServer3IPAddressByte0.Visible = True
                txtServer3IPAddressByte1.Visible = True
                txtServer3IPAddressByte2.Visible = True
                txtServer3IPAddressByte3.Visible = True

                txtServer4IPAddressByte0.Visible = True
                txtServer4IPAddressByte1.Visible = True
                txtServer4IPAddressByte2.Visible = True
                txtServer4IPAddressByte3.Visible = True

                lblServer1IPByteSeperator1.Visible = True
                lblServer1IPByteSeperator2.Visible = True
                lblServer1IPByteSeperator3.Visible = True

                lblServer2IPByteSeperator1.Visible = True
                lblServer2IPByteSeperator2.Visible = True
                lblServer2IPByteSeperator3.Visible = True

                lblServer3IPByteSeperator1.Visible = True
                lblServer3IPByteSeperator2.Visible = True
                lblServer3IPByteSeperator3.Visible = True

                lblServer4IPByteSeperator1.Visible = True
                lblServer4IPByteSeperator2.Visible = True
                lblServer4IPByteSeperator3.Visible = True

                ' In this layout the port separator is placed one pixel right of the Byte0 box, so
                ' Byte0 is the box nearest the port column.
                lblServer1PortSeperator.Left = txtServer1IPAddressByte0.Right + 1
                lblServer2PortSeperator.Left = lblServer1PortSeperator.Left
                lblServer3PortSeperator.Left = lblServer1PortSeperator.Left
                lblServer4PortSeperator.Left = lblServer1PortSeperator.Left

                txtServer1PortNumber.Left = lblServer1PortSeperator.Right + 1
                txtServer2PortNumber.Left = lblServer2PortSeperator.Right + 1
                txtServer3PortNumber.Left = lblServer3PortSeperator.Right + 1
                txtServer4PortNumber.Left = lblServer4PortSeperator.Right + 1

                lblPortNumber.Left = txtServer1PortNumber.Left - 1
            End If
        Else
            ' Below version 14 the whole server group is hidden, and the server table is neither
            ' read nor written.
            grpServer.Visible = False
        End If

        ' Refresh Form Data.
        RefreshFormData()

        ' Check for changes.
        CheckChanges()

    End Sub

    ''' <summary>
    ''' Me.Validate runs Validating and Validated on the control that still has focus. This lets an
    ''' edit the user has not tabbed out of set the dirty flag before it is tested. The flag is
    ''' cleared before the update and set again by UpdateDatabase if the update fails.
    ''' </summary>
    Public Sub SaveFormData()

        ' Force validation.
        Me.Validate()

        If blnDataChanged = True Then
            ' Reset dirty flag.
            blnDataChanged = False
            ' Update Database
            UpdateDatabase()
        End If

    End Sub

    ''' <summary>
    ''' Reloads every visible box from the database and then clears the dirty flag, which discards
    ''' any unsaved edits. It runs from Load and can be called again from outside. Load failures are
    ''' reported in message boxes and are not returned to the caller.
    ''' </summary>
    Public Sub RefreshFormData()

        Dim strSQL As String
        ' The same DataTable receives the phone query and then the server query.
        Dim cRecordSet As DataTable
        Dim cDatabaseRow As DataRow
        Dim intValue As Integer
        Dim cSQLStatements As List(Of String)

        If blnFormLoaded = True Then

            ' Initialise Variables.
            cRecordSet = New DataTable

            ' Build SQL String.
            strSQL = "SELECT * from tblMedicalAlarmV4Phone WHERE CustomerID = " & cCustomer.CustomerID.ToString

            ' Load DataTable.
            If clsDatabase.FillDataTable(cRecordSet, strSQL) = True Then

                ' Catch any errors.
                Try

                    ' Get Database Table Row.
                    cDatabaseRow = cRecordSet.Rows(0)

                    ' Populate Form.
                    txtClientAccountNumber.Text = cDatabaseRow("ClientAccountNumber").ToString
                    ' Setting Text from code does not raise Validating or Validated, so loading
                    ' values here does not mark the page dirty.
                    txtPhoneNumber1.Text = cDatabaseRow("PhoneNumber1").ToString
                    txtPhoneNumber2.Text = cDatabaseRow("PhoneNumber2").ToString
                    txtPhoneNumber3.Text = cDatabaseRow("PhoneNumber3").ToString
                    txtPhoneNumber4.Text = cDatabaseRow("PhoneNumber4").ToString
                    txtPhoneNumber5.Text = cDatabaseRow("PhoneNumber5").ToString
                    txtPhoneNumber6.Text = cDatabaseRow("PhoneNumber6").ToString

                    ' Dispose of objects.
                    cDatabaseRow = Nothing

                Catch excError As Exception
                    ' A missing phone row makes Rows(0) throw. The error lands here, and the boxes
                    ' after the failing line keep their previous text.
                    MsgBox(excError.Message, MsgBoxStyle.Critical, "General Error")
                End Try

            Else
                ' FillDataTable returned False. The phone boxes are left unchanged, and the server
                ' load below still runs.
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            ' Server data is loaded only for version 14 and above, matching the visibility set in
            ' Load.
            If cCustomer.Version >= 14 Then
                ' Build SQL String.
                strSQL = "SELECT * from tblMedicalAlarmV4Server WHERE CustomerID = " & cCustomer.CustomerID.ToString

                ' Load DataTable.
                If clsDatabase.FillDataTable(cRecordSet, strSQL) = True Then

                    ' Catch any errors.
                    Try

                        ' Add empty record if necessary.
                        If cRecordSet.Rows.Count = 0 Then
                            ' If the customer has no server row yet, one is inserted with only
                            ' CustomerID set, and the query is run again. Rows(0) then exists, and
                            ' its other columns hold whatever defaults the table gives them.
                            cSQLStatements = New List(Of String)
                            cSQLStatements.Add("INSERT INTO tblMedicalAlarmV4Server (CustomerID) VALUES (" & cCustomer.CustomerID.ToString & ")")
                            clsDatabase.ExecuteSQLStatements(cSQLStatements)
                            ' The result of this reload is not checked. If it leaves no row,
                            ' Rows(0) below throws and the error goes to the Catch.
                            clsDatabase.FillDataTable(cRecordSet, strSQL)
                        End If

                        ' Get the Database Table Rows.
                        cDatabaseRow = cRecordSet.Rows(0)

                        ' Populate Form.
                        ' Version 16.0 and higher - server IP address replaced by URL.
                        If cCustomer.Version >= 16 Then
                            ' Only the boxes visible in the current layout are filled: the URL
                            ' column from version 16, the four byte columns below that.
                            txtServer1URL.Text = cDatabaseRow("Server1URL").ToString
                        Else
                            txtServer1IPAddressByte3.Text = cDatabaseRow("Server1IPAddressByte3").ToString
                            txtServer1IPAddressByte2.Text = cDatabaseRow("Server1IPAddressByte2").ToString
                            txtServer1IPAddressByte1.Text = cDatabaseRow("Server1IPAddressByte1").ToString
                            txtServer1IPAddressByte0.Text = cDatabaseRow("Server1IPAddressByte0").ToString
                        End If

                        ' A port is shown only if it lies in 0..65535. For example, a stored 8080
                        ' shows as "8080", while the -1 that UpdateDatabase writes for an empty
                        ' box shows as an empty box. A NULL value makes CInt throw, which ends the
                        ' load of the remaining servers through the Catch.
                        intValue = CInt(cDatabaseRow("Server1PortNumber"))
                        If intValue >= 0 AndAlso intValue <= UShort.MaxValue Then
                            txtServer1PortNumber.Text = intValue.ToString
                        Else
                            txtServer1PortNumber.Text = String.Empty
                        End If

                        ' Version 16.0 and higher - server IP address replaced by URL.
                        If cCustomer.Version >= 16 Then
                            txtServer2URL.Text = cDatabaseRow("Server2URL").ToString
                        Else
                            txtServer2IPAddressByte3.Text = cDatabaseRow("Server2IPAddressByte3").ToString
                            txtServer2IPAddressByte2.Text = cDatabaseRow("Server2IPAddressByte2").ToString
                            txtServer2IPAddressByte1.Text = cDatabaseRow("Server2IPAddressByte1").ToString
                            txtServer2IPAddressByte0.Text = cDatabaseRow("Server2IPAddressByte0").ToString
                        End If

                        ' Same range rule for server 2. An out-of-range value, such as -1, gives
                        ' an empty box.
                        intValue = CInt(cDatabaseRow("Server2PortNumber"))
                        If intValue >= 0 AndAlso intValue <= UShort.MaxValue Then
                            txtServer2PortNumber.Text = intValue.ToString
                        Else
                            txtServer2PortNumber.Text = String.Empty
                        End If

                        ' Version 16.0 and higher - server IP address replaced by URL.
                        If cCustomer.Version >= 16 Then
                            txtServer3URL.Text = cDatabaseRow("Server3URL").ToString
                        Else
                            txtServer3IPAddressByte3.Text = cDatabaseRow("Server3IPAddressByte3").ToString
                            txtServer3IPAddressByte2.Text = cDatabaseRow("Server3IPAddressByte2").ToString
                            txtServer3IPAddressByte1.Text = cDatabaseRow("Server3IPAddressByte1").ToString
                            txtServer3IPAddressByte0.Text = cDatabaseRow("Server3IPAddressByte0").ToString
                        End If

                        ' Same range rule for server 3.
                        intValue = CInt(cDatabaseRow("Server3PortNumber"))
                        If intValue >= 0 AndAlso intValue <= UShort.MaxValue Then
                            txtServer3PortNumber.Text = intValue.ToString
                        Else
                            txtServer3PortNumber.Text = String.Empty
                        End If

                        ' Version 16.0 and higher - server IP address replaced by URL.
                        If cCustomer.Version >= 16 Then
                            txtServer4URL.Text = cDatabaseRow("Server4URL").ToString
                        Else
                            txtServer4IPAddressByte3.Text = cDatabaseRow("Server4IPAddressByte3").ToString
                            txtServer4IPAddressByte2.Text = cDatabaseRow("Server4IPAddressByte2").ToString
                            txtServer4IPAddressByte1.Text = cDatabaseRow("Server4IPAddressByte1").ToString
                            txtServer4IPAddressByte0.Text = cDatabaseRow("Server4IPAddressByte0").ToString
                            txtServer4PortNumber.Text = cDatabaseRow("Server4PortNumber").ToString
                        End If

                        ' Same range rule for server 4. In the IP layout this replaces the raw
                        ' text written into the port box just above.
                        intValue = CInt(cDatabaseRow("Server4PortNumber"))
                        If intValue >= 0 AndAlso intValue <= UShort.MaxValue Then
                            txtServer4PortNumber.Text = intValue.ToString
                        Else
                            txtServer4PortNumber.Text = String.Empty
                        End If

                        ' Dispose of objects.
                        cDatabaseRow = Nothing

                    Catch excError As Exception
                        ' The error message is shown, and any boxes not yet reached keep their
                        ' earlier text.
                        MsgBox(excError.Message, MsgBoxStyle.Critical, "General Error")
                    End Try

                Else
                    MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

            End If

            ' Reset dirty flag.
            blnDataChanged = False

        End If

    End Sub

    ''' <summary>
    ''' Builds one UPDATE for the phone table and, for version 14 and above, one for the server
    ''' table. Both go to ExecuteSQLUpdateStatement in a single call. Text values have each single
    ''' quote doubled before they are placed between quotes.
    ''' </summary>
    Private Sub UpdateDatabase()

        ' Define variables.
        Dim cSQLStatements As List(Of String)
        Dim strSQL As String
        ' Port values for servers 1 to 4 at indices 0 to 3.
        Dim intServerPortNumber(0 To 3) As Integer

        ' Create new SQL Statement
        cSQLStatements = New List(Of String)

        ' Build SQL String and add to collection.
        strSQL = "UPDATE tblMedicalAlarmV4Phone SET " & _
            "ClientAccountNumber = '" & txtClientAccountNumber.Text.Replace("'", "''") & "', " & _
            "PhoneNumber1 = '" & txtPhoneNumber1.Text.Replace("'", "''") & "', " & _
            "PhoneNumber2 = '" & txtPhoneNumber2.Text.Replace("'", "''") & "', " & _
            "PhoneNumber3 = '" & txtPhoneNumber3.Text.Replace("'", "''") & "', " & _
            "PhoneNumber4 = '" & txtPhoneNumber4.Text.Replace("'", "''") & "', " & _
            "PhoneNumber5 = '" & txtPhoneNumber5.Text.Replace("'", "''") & "', " & _
            "PhoneNumber6 = '" & txtPhoneNumber6.Text.Replace("'", "''") & "' " & _
            "WHERE CustomerID = " & cCustomer.CustomerID.ToString
        ' The phone statement is always first in the list, and the server statement, when present,
        ' comes after it.
        cSQLStatements.Add(strSQL)

        ' A port box that cannot be parsed, which includes an empty one, is stored as -1. For
        ' example, "" gives -1 and "443" gives 443. RefreshFormData turns -1 back into an empty
        ' box.
        If cCustomer.Version >= 14 Then
            ' Convert Text Fields to Integers.
            If Int32.TryParse(txtServer1PortNumber.Text, intServerPortNumber(0)) = False Then
                intServerPortNumber(0) = -1
            End If
            If Int32.TryParse(txtServer2PortNumber.Text, intServerPortNumber(1)) = False Then
                intServerPortNumber(1) = -1
            End If
            If Int32.TryParse(txtServer3PortNumber.Text, intServerPortNumber(2)) = False Then
                intServerPortNumber(2) = -1
            End If
            If Int32.TryParse(txtServer4PortNumber.Text, intServerPortNumber(3)) = False Then
                intServerPortNumber(3) = -1
            End If

            ' Build SQL String and add to collection.
            If cCustomer.Version >= 16 Then
                ' Version 16.0 and higher - server IP address replaced by URL.
                strSQL = "UPDATE tblMedicalAlarmV4Server SET " & _
                    "Server1URL = '" & txtServer1URL.Text.Replace("'", "''") & "', " & _
                    "Server1PortNumber = " & intServerPortNumber(0) & ", " & _
                    "Server2URL = '" & txtServer2URL.Text.Replace("'", "''") & "', " & _
                    "Server2PortNumber = " & intServerPortNumber(1) & ", " & _
                    "Server3URL = '" & txtServer3URL.Text.Replace("'", "''") & "', " & _
                    "Server3PortNumber = " & intServerPortNumber(2) & ", " & _
                    "Server4URL = '" & txtServer4URL.Text.Replace("'", "''") & "', " & _
                    "Server4PortNumber = " & intServerPortNumber(3) & " " & _
                    "WHERE CustomerID = " & cCustomer.CustomerID.ToString
            Else
                ' The IP byte values are written without quotes, as numeric literals. The KeyPress
                ' and Validating handlers limit these boxes to digits checked against 0..255.
                strSQL = "UPDATE tblMedicalAlarmV4Server SET " & _
                    "Server1IPAddressByte3 = " & txtServer1IPAddressByte3.Text & ", " & _
                    "Server1IPAddressByte2 = " & txtServer1IPAddressByte2.Text & ", " & _
                    "Server1IPAddressByte1 = " & txtServer1IPAddressByte1.Text & ", " & _
                    "Server1IPAddressByte0 = " & txtServer1IPAddressByte0.Text & ", " & _
                    "Server1PortNumber = " & intServerPortNumber(0) & ", " & _
                    "Server2IPAddressByte3 = " & txtServer2IPAddressByte3.Text & ", " & _
                    "Server2IPAddressByte2 = " & txtServer2IPAddressByte2.Text & ", " & _
                    "Server2IPAddressByte1 = " & txtServer2IPAddressByte1.Text & ", " & _
                    "Server2IPAddressByte0 = " & txtServer2IPAddressByte0.Text & ", " & _
                    "Server2PortNumber = " & intServerPortNumber(1) & ", " & _
                    "Server3IPAddressByte3 = " & txtServer3IPAddressByte3.Text & ", " & _
                    "Server3IPAddressByte2 = " & txtServer3IPAddressByte2.Text & ", " & _
                    "Server3IPAddressByte1 = " & txtServer3IPAddressByte1.Text & ", " & _
                    "Server3IPAddressByte0 = " & txtServer3IPAddressByte0.Text & ", " & _
                    "Server3PortNumber = " & intServerPortNumber(2) & ", " & _
                    "Server4IPAddressByte3 = " & txtServer4IPAddressByte3.Text & ", " & _
                    "Server4IPAddressByte2 = " & txtServer4IPAddressByte2.Text & ", " & _
                    "Server4IPAddressByte1 = " & txtServer4IPAddressByte1.Text & ", " & _
                    "Server4IPAddressByte0 = " & txtServer4IPAddressByte0.Text & ", " & _
                    "Server4PortNumber = " & intServerPortNumber(3) & " " & _
                    "WHERE CustomerID = " & cCustomer.CustomerID.ToString
            End If
            ' The server statement is added only for version 14 and above, the same versions that
            ' read the server table.
            cSQLStatements.Add(strSQL)
        End If

        ' Add string to save array.
        If clsDatabase.ExecuteSQLUpdateStatement(cSQLStatements) = False Then
            ' On failure the dirty flag is set again, so the next SaveFormData retries the same
            ' update, and the user is told.
            blnDataChanged = True
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
        End If

    End Sub

    ''' <summary>
    ''' Turns a label red for each field that CheckData.OptionsChanged flags at a fixed position in
    ''' its array. Labels are only ever set to red here and are never reset. Load calls it once,
    ''' after RefreshFormData.
    ''' </summary>
    Private Sub CheckChanges()

        ' Define array for changed fields.
        Dim blnChangedArray As Boolean()

        ' Get changed fields array.
        blnChangedArray = CheckData.OptionsChanged

        ' Check for changes.
        If blnChangedArray(106) = True Then lblClientAccountNumber.ForeColor = Color.Red
        If blnChangedArray(107) = True Then lblPhoneNumber1.ForeColor = Color.Red
        If blnChangedArray(108) = True Then lblPhoneNumber2.ForeColor = Color.Red
        If blnChangedArray(109) = True Then lblPhoneNumber3.ForeColor = Color.Red
        If blnChangedArray(110) = True Then lblPhoneNumber4.ForeColor = Color.Red
        If blnChangedArray(111) = True Then lblPhoneNumber5.ForeColor = Color.Red
        If blnChangedArray(112) = True Then lblPhoneNumber6.ForeColor = Color.Red
        If cCustomer.Version >= 14 Then
            If cCustomer.Version >= 16 Then
                ' From version 16 the server labels depend on positions 187, 190, 193 and 196.
                ' Below that they depend on 188, 191, 194 and 197.
                If blnChangedArray(187) = True Then lblServer1Primary.ForeColor = Color.Red
                If blnChangedArray(190) = True Then lblServer2Primary.ForeColor = Color.Red
                If blnChangedArray(193) = True Then lblServer3Secondary.ForeColor = Color.Red
                If blnChangedArray(196) = True Then lblServer4Secondary.ForeColor = Color.Red
            Else
                If blnChangedArray(188) = True Then lblServer1Primary.ForeColor = Color.Red
                If blnChangedArray(191) = True Then lblServer2Primary.ForeColor = Color.Red
                If blnChangedArray(194) = True Then lblServer3Secondary.ForeColor = Color.Red
                If blnChangedArray(197) = True Then lblServer4Secondary.ForeColor = Color.Red
            End If

            ' These positions are checked for both server layouts, so each server label has two
            ' positions that can turn it red.
            If blnChangedArray(189) = True Then lblServer1Primary.ForeColor = Color.Red
            If blnChangedArray(192) = True Then lblServer2Primary.ForeColor = Color.Red
            If blnChangedArray(195) = True Then lblServer3Secondary.ForeColor = Color.Red
            If blnChangedArray(198) = True Then lblServer4Secondary.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' Records each box's text on entry, before any keystroke, for the Validating handlers that
    ''' follow. The URL boxes are not hooked here and have no Validating handler in this class.
    ''' </summary>
    Private Sub EnterTextBoxToBeValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtClientAccountNumber.Enter, _
        txtPhoneNumber1.Enter, txtPhoneNumber2.Enter, txtPhoneNumber3.Enter, _
        txtPhoneNumber4.Enter, txtPhoneNumber5.Enter, txtPhoneNumber6.Enter, _
        txtServer1IPAddressByte0.Enter, txtServer1IPAddressByte1.Enter, txtServer1IPAddressByte2.Enter, _
        txtServer1IPAddressByte3.Enter, txtServer1PortNumber.Enter, _
        txtServer2IPAddressByte0.Enter, txtServer2IPAddressByte1.Enter, txtServer2IPAddressByte2.Enter, _
        txtServer2IPAddressByte3.Enter, txtServer2PortNumber.Enter, _
        txtServer3IPAddressByte0.Enter, txtServer3IPAddressByte1.Enter, txtServer3IPAddressByte2.Enter, _
        txtServer3IPAddressByte3.Enter, txtServer3PortNumber.Enter, _
        txtServer4IPAddressByte0.Enter, txtServer4IPAddressByte1.Enter, txtServer4IPAddressByte2.Enter, _
        txtServer4IPAddressByte3.Enter, txtServer4PortNumber.Enter

        strOriginalText = CType(sender, TextBox).Text

    End Sub

    ''' <summary>
    ''' Numeric boxes accept digits and control characters such as Backspace, which are below Space.
    ''' Any other printable key is dropped. For example, "." is rejected and Backspace passes.
    ''' </summary>
    Private Sub NumericTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
        txtClientAccountNumber.KeyPress, _
        txtServer1IPAddressByte0.KeyPress, txtServer1IPAddressByte1.KeyPress, txtServer1IPAddressByte2.KeyPress, _
        txtServer1IPAddressByte3.KeyPress, txtServer2IPAddressByte0.KeyPress, txtServer2IPAddressByte1.KeyPress, _
        txtServer2IPAddressByte2.KeyPress, txtServer2IPAddressByte3.KeyPress, txtServer3IPAddressByte0.KeyPress, _
        txtServer3IPAddressByte1.KeyPress, txtServer3IPAddressByte2.KeyPress, txtServer3IPAddressByte3.KeyPress, _
        txtServer4IPAddressByte0.KeyPress, txtServer4IPAddressByte1.KeyPress, txtServer4IPAddressByte2.KeyPress, _
        txtServer4IPAddressByte3.KeyPress, txtServer1PortNumber.KeyPress, txtServer2PortNumber.KeyPress, _
        txtServer3PortNumber.KeyPress, txtServer4PortNumber.KeyPress

        ' Check for Enter or Numeric value.
        If e.KeyChar = ChrW(Keys.Return) Then

            ' Move focus to next control.
            CType(sender, TextBox).Parent.Focus()
            ' Return moves focus to the parent, which makes the box validate, and the key is
            ' marked handled so the box does not also process it.
            e.Handled = True

        ElseIf Char.IsDigit(e.KeyChar) = False AndAlso e.KeyChar >= ChrW(Keys.Space) Then

            ' Reject keypress.
            e.Handled = True

        End If

    End Sub

    ''' <summary>
    ''' Phone boxes accept only the characters in the Like pattern, that is digits, "*", "#" and
    ''' "-", plus control characters. For example, "+" or a space is rejected.
    ''' </summary>
    Private Sub PhoneNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
        txtPhoneNumber1.KeyPress, txtPhoneNumber2.KeyPress, txtPhoneNumber3.KeyPress, _
        txtPhoneNumber4.KeyPress, txtPhoneNumber5.KeyPress, txtPhoneNumber6.KeyPress

        ' Check for Enter or Numeric value.
        If e.KeyChar = ChrW(Keys.Return) Then

            ' Move focus to next control.
            CType(sender, TextBox).Parent.Focus()
            ' Same Return handling as the numeric boxes: focus moves to the parent so the box
            ' validates.
            e.Handled = True

        ElseIf e.KeyChar Like "[0-9*#-]" = False AndAlso e.KeyChar >= ChrW(Keys.Space) Then

            ' Reject keypress.
            e.Handled = True

        End If

    End Sub

    ''' <summary>
    ''' Checks the client account number when focus leaves it. First it checks format and length
    ''' against MaxLength, with DTMF rules for the listed British DTMF models. Then, if the text
    ''' differs from the entry value, it checks for a duplicate through the parent form.
    ''' </summary>
    Private Sub txtPrefClientAccountNumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtClientAccountNumber.Validating

        Dim blnDTMF As Boolean

        ' Check for British DTMF Systems.
        Select Case cCustomer.ProductModel

            ' Only these four product models count as DTMF for the validator. Every other model
            ' falls to Case Else.
            Case LorroTix.ProductModels.MelnoLixMedicalAlarmBritishDTMFV4, LorroTix.ProductModels.ZensavioMedicalAlarmBritishDTMFV4, _
                LorroTix.ProductModels.MelnoLixMedicalAlarmCellularBritishDTMFV4, LorroTix.ProductModels.ZensavioMedicalAlarmCellularBritishDTMFV4

                blnDTMF = True

            Case Else

                blnDTMF = False

        End Select

        ' MaxLength was set in Load to 12 or 4, so the allowed length follows the product model.
        If CheckData.ValidateClientAccountNumber(CType(sender, TextBox), CType(sender, TextBox).MaxLength, False, blnDTMF, strOriginalText) = False Then
            ' Set the return value of the control to false, so that the focus stays on the control if the data is not valid
            e.Cancel = True
            ' A failed format check cancels focus change and skips the duplicate check.
            Exit Sub
        End If

        ' Check for duplicate PIN.
        If CType(sender, TextBox).Text <> strOriginalText Then
            ' The duplicate check runs only when the text changed, so leaving an unchanged box
            ' does not report its own number as a duplicate. On a duplicate, the entry value is
            ' put back and focus stays in the box.
            If CheckData.CheckDuplicateClientAccountNumber(ParentForm, CType(sender, TextBox).Text) = True Then
                CType(sender, TextBox).Text = strOriginalText
                e.Cancel = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Validates any of the six phone boxes with a 30-character limit. On failure it cancels, so
    ''' focus stays in the box and Validated does not fire.
    ''' </summary>
    Private Sub txtPhoneNunmber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _
        txtPhoneNumber1.Validating, _
        txtPhoneNumber2.Validating, txtPhoneNumber3.Validating, txtPhoneNumber4.Validating, _
        txtPhoneNumber5.Validating, txtPhoneNumber6.Validating

        ' Validate entry.
        If CheckData.ValidatePhoneNumber(CType(sender, TextBox), 30, strOriginalText) = False Then
            ' Set the return value of the control to false so that the focus stays on the control if the data is not valid.
            e.Cancel = True
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Checks each IP byte against 0..255, with the entry value passed as the fallback. Cancelling
    ''' keeps focus in the box and stops Validated from setting the dirty flag.
    ''' </summary>
    Private Sub txtServer1IPAddress_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _
        txtServer1IPAddressByte0.Validating, txtServer1IPAddressByte1.Validating, txtServer1IPAddressByte2.Validating, _
        txtServer1IPAddressByte3.Validating, txtServer2IPAddressByte0.Validating, txtServer2IPAddressByte1.Validating, _
        txtServer2IPAddressByte2.Validating, txtServer2IPAddressByte3.Validating, txtServer3IPAddressByte0.Validating, _
        txtServer3IPAddressByte1.Validating, txtServer3IPAddressByte2.Validating, txtServer3IPAddressByte3.Validating, _
        txtServer4IPAddressByte0.Validating, txtServer4IPAddressByte1.Validating, txtServer4IPAddressByte2.Validating, _
        txtServer4IPAddressByte3.Validating

        ' Validate entry.
        If CheckData.ValidateNumber(CType(sender, TextBox), 0, 255, "IP Address value can be from 0 to 255", strOriginalText) = False Then
            ' Set the return value of the control to false so that the focus stays on the control if the data is not valid.
            e.Cancel = True
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' An empty port box is allowed and is saved as -1. A non-empty one must lie in 0..65535, the
    ''' same range RefreshFormData accepts.
    ''' </summary>
    Private Sub txtServer1PortNumber_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _
        txtServer1PortNumber.Validating, txtServer2PortNumber.Validating, txtServer3PortNumber.Validating, _
        txtServer4PortNumber.Validating

        ' Validate entry.
        If CType(sender, TextBox).Text <> String.Empty Then
            If CheckData.ValidateNumber(CType(sender, TextBox), 0, 65535, "Port Number can be from 0 to 65535", strOriginalText) = False Then
                ' Set the return value of the control to false so that the focus stays on the control if the data is not valid.
                e.Cancel = True
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' Fires only after Validating passed. It sets the dirty flag even when the text did not
    ''' change, so a later SaveFormData writes the whole page. The URL boxes also raise it, because
    ''' they have no Validating handler that could cancel.
    ''' </summary>
    Private Sub ControlValidated(sender As Object, e As EventArgs) Handles txtPhoneNumber1.Validated, _
        txtPhoneNumber2.Validated, txtPhoneNumber3.Validated, txtPhoneNumber4.Validated, txtPhoneNumber5.Validated, _
        txtPhoneNumber6.Validated, txtServer1IPAddressByte0.Validated, txtServer1IPAddressByte1.Validated, _
        txtServer1IPAddressByte2.Validated, txtServer1IPAddressByte3.Validated, txtServer1PortNumber.Validated, _
        txtServer2IPAddressByte0.Validated, txtServer2IPAddressByte1.Validated, txtServer2IPAddressByte2.Validated, _
        txtServer2IPAddressByte3.Validated, txtServer2PortNumber.Validated, txtServer3IPAddressByte0.Validated, _
        txtServer3IPAddressByte1.Validated, txtServer3IPAddressByte2.Validated, txtServer3IPAddressByte3.Validated, _
        txtServer3PortNumber.Validated, txtServer4IPAddressByte0.Validated, txtServer4IPAddressByte1.Validated, _
        txtServer4IPAddressByte2.Validated, txtServer4IPAddressByte3.Validated, txtServer4PortNumber.Validated, _
        txtServer4URL.Validated, txtServer3URL.Validated, txtServer2URL.Validated, txtServer1URL.Validated, _
        txtClientAccountNumber.Validated

        ' Set dirty flag.
        blnDataChanged = True

    End Sub

End Class
