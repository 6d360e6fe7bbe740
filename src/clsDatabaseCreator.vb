' Makes sure the application database file exists and is at version 34. If the file is missing, a
' blank template is copied in. If the version is wrong, the file is rebuilt: the template is
' copied to Temp.mdb, the old rows are imported into it, and it then replaces the live file. The
' import inserts customers first and records each old/new ID pair in CustomerIDMaps; then each
' customer with a product ID hands a clsDatabaseImport to that product's class to copy its own
' records. Before the live file is replaced, BackupDatabase rotates numbered backups.
' UpdateDatabaseForm is shared progress state created by UpdateDatabase and written to during the
' import.
Option Strict Off
Imports System.Data.OleDb
Imports System.IO
Imports System.Text
Imports System.Windows.Forms

Class clsDatabaseCreator


    ''' <summary>
    ''' Highest backup suffix BackupDatabase uses; once suffixes 001 through 006 all exist, the 006
    ''' file is deleted, so at most six backups remain.
    ''' </summary>
    Private Const MAX_BACKUP_NUMBER = 6
    ''' <summary>
    ''' Source and destination connection strings are set by ImportDatabase and read by
    ''' CopyIndexTable, so ImportDatabase must run before it.
    ''' </summary>
    Private strOldConn As String
    Private strNewConn As String
    Private DatabaseSchemaNew As DataTable
    Private DatabaseSchemaOld As DataTable
    ''' <summary>
    ''' Old-to-new customer ID pairs built by CopyIndexTable and walked by
    ''' CopyCustomerProductTables; ImportDatabase replaces it with a new Collection each time.
    ''' </summary>
    Private CustomerIDMaps As Collection
    ''' <summary>
    ''' Progress form created by UpdateDatabase. CopyIndexTable and CopyCustomerProductTables write
    ''' status to it without a null check, so they rely on UpdateDatabase having shown it first.
    ''' </summary>
    Private UpdateDatabaseForm As frmUpdateDatabase

    ''' <summary>
    ''' Returns True when the database was created, is already at version 34, or was rebuilt
    ''' successfully. Returns False once an error has been shown to the user.
    ''' </summary>
    Public Function CheckDatabase() As Boolean

        Dim NeedsUpgrading As Boolean
        If Not File.Exists(clsDatabase.getDatabaseFileName) Then
            ' File does not exist, then create it
            Call CreateDatabase()
            Return True
        Else
            ' Load Database
            Dim Command As OleDbCommand
            Dim reader As OleDbDataReader
            Dim strConn As String

            ' See if we need to update the current database file.
            Dim updateResult As Boolean

            Try
                strConn = clsDatabase.ConnectStringBuild
                Command = New OleDb.OleDbCommand()
                Command.Connection = New System.Data.OleDb.OleDbConnection(strConn)
                With Command
                    .Connection.Open()
                    .CommandText = "SELECT * from tblConfig"
                    reader = .ExecuteReader()
                    If reader.Read Then
                        Try
                            ' Any version other than 34, lower or higher, triggers a rebuild. A
                            ' missing column or a value CInt cannot convert throws and is caught
                            ' as needing an upgrade, as is an empty tblConfig.
                            If CInt(reader.Item("DatabaseVersion")) <> 34 Then
                                NeedsUpgrading = True
                            End If
                        Catch ex As Exception
                            NeedsUpgrading = True
                        End Try
                    Else
                        NeedsUpgrading = True
                    End If

                    If reader IsNot Nothing Then
                        reader.Close()
                    End If

                    ' The connection is closed before UpdateDatabase runs, because that path moves
                    ' and replaces this same file on disk.
                    .Connection.Close()
                End With

                If NeedsUpgrading Then
                    updateResult = UpdateDatabase(clsDatabase.getDatabaseFileName())
                Else
                    updateResult = True
                End If

            Catch se As System.Data.OleDb.OleDbException
                ' Database Error
                MsgBox(se.Message, MsgBoxStyle.Critical, Title:="SQL Error")

                ' Make sure we don't leave the database update form stuck on the screen
                If UpdateDatabaseForm IsNot Nothing Then UpdateDatabaseForm.Close()
                UpdateDatabaseForm = Nothing

                updateResult = False
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, Title:="General Error")

                ' Make sure we don't leave the database update form stuck on the screen
                If UpdateDatabaseForm IsNot Nothing Then UpdateDatabaseForm.Close()
                UpdateDatabaseForm = Nothing

                updateResult = False
            Finally
                ' Command is still Nothing if building the connection string threw, hence the
                ' check before closing.
                If Command IsNot Nothing AndAlso Command.Connection IsNot Nothing Then Command.Connection.Close()
            End Try

            ' Closes a progress form that no earlier path has already closed and cleared.
            If UpdateDatabaseForm IsNot Nothing Then
                UpdateDatabaseForm.Close()
                UpdateDatabaseForm = Nothing
            End If

            Return updateResult
        End If

    End Function

    ''' <summary>
    ''' Unlike CheckDatabase, only versions below 34 are rebuilt, and the rebuild reads the chosen
    ''' file directly. Version 34 or above is copied over the current database file as it is.
    ''' Returns False after showing any error.
    ''' </summary>
    Friend Function ImportOldDatabase(OldDatabaseName As String) As Boolean
        Dim NeedsUpgrading As Boolean


        ' Load Database
        Dim Command As OleDbCommand
        Dim reader As OleDbDataReader
        Dim strConn As String

        ' See if we need to update the current database file.
        Dim updateResult As Boolean

        Try
            strConn = clsDatabase.ConnectStringBuild(OldDatabaseName)
            Command = New OleDb.OleDbCommand()
            Command.Connection = New System.Data.OleDb.OleDbConnection(strConn)
            With Command
                .Connection.Open()
                .CommandText = "SELECT * from tblConfig"
                reader = .ExecuteReader()
                If reader.Read Then
                    Try
                        If CInt(reader.Item("DatabaseVersion")) < 34 Then
                            NeedsUpgrading = True
                        End If
                    Catch ex As Exception
                        NeedsUpgrading = True
                    End Try
                Else
                    NeedsUpgrading = True
                End If

                If reader IsNot Nothing Then
                    reader.Close()
                End If

                .Connection.Close()
            End With

            ' The current file is backed up first so it survives as backup 001. File.Copy with
            ' overwrite True then writes the chosen file in its place.
            If NeedsUpgrading Then
                updateResult = UpdateDatabase(OldDatabaseName)
            Else
                ' Backup existing database
                BackupDatabase()

                ' Replace current database with existing
                File.Copy(OldDatabaseName, clsDatabase.getDatabaseFileName, True)

                updateResult = True
            End If

        Catch se As System.Data.OleDb.OleDbException
            ' Database Error
            MsgBox(se.Message, MsgBoxStyle.Critical, Title:="SQL Error")
            updateResult = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Title:="General Error")
            updateResult = False
        Finally
            If Command IsNot Nothing AndAlso Command.Connection IsNot Nothing Then Command.Connection.Close()
        End Try

        If UpdateDatabaseForm IsNot Nothing Then
            UpdateDatabaseForm.Close()
            UpdateDatabaseForm = Nothing
        End If

        Return updateResult
    End Function

    ''' <summary>
    ''' Builds a fresh database from the blank template at Temp.mdb in the application data
    ''' directory and imports the old file's rows into it. Only on success does it back up the
    ''' current file and move Temp.mdb into its place. Returns the import result and closes the
    ''' progress form on both paths.
    ''' </summary>
    Friend Function UpdateDatabase(OldDatabaseName As String) As Boolean
        ' Backup and create new database, copy to temp.mdb
        UpdateDatabaseForm = New frmUpdateDatabase
        ' The copy runs on the UI thread, so the form is kept on top and repainted by hand (its
        ' UpdateStatus handles the pending messages).
        UpdateDatabaseForm.TopMost = True
        UpdateDatabaseForm.Show()
        UpdateDatabaseForm.Update()

        ' CreateDatabase copies with overwrite True, so any Temp.mdb left from an earlier run is
        ' replaced.
        Dim strTempMDBFileName As String = CommonApplicationData.ApplicationDataDirectory + "\Temp.mdb"
        CreateDatabase(strTempMDBFileName)

        ' Pass through new database to merge data
        If ImportDatabase(OldDatabaseName, strTempMDBFileName) Then
            ' BackupDatabase moves the current file away first; File.Move throws if its
            ' destination already exists, so this order is required.
            BackupDatabase()
            ' Replace current database with temp.mdb
            File.Move(strTempMDBFileName, clsDatabase.getDatabaseFileName)
            UpdateDatabaseForm.Close()
            UpdateDatabaseForm = Nothing
            Return True
        Else
            If UpdateDatabaseForm IsNot Nothing Then
                UpdateDatabaseForm.Close()
                UpdateDatabaseForm = Nothing
            End If
            Return False
        End If

    End Function

    ''' <summary>
    ''' Keeps the existing file as backup 001 and replaces it with a blank copy of the template.
    ''' </summary>
    Friend Sub CreateNewDatabase()
        ' Backup and create new database
        BackupDatabase()
        CreateDatabase()
    End Sub

    Private Sub CreateDatabase()
        ' Create Directory if not exists then copy blank database to current location
        CreateDatabase(clsDatabase.getDatabaseFileName)
    End Sub

    ''' <summary>
    ''' Copies the blank template over the target, overwriting it, then grants access to all users
    ''' on the new file.
    ''' </summary>
    Private Sub CreateDatabase(NewDatabaseName As String)
        ' Create Directory if not exists then copy blank database to current location
        Call My.Computer.FileSystem.CopyFile(clsDatabase.getDefaultDatabaseFileName, NewDatabaseName, True)
        Call CommonApplicationData.GrantAccessToAllUsers(NewDatabaseName)
    End Sub

    ''' <summary>
    ''' Example: with backups 001 and 002 present, the loop stops at iExt = 3, 002 moves to 003, 001
    ''' moves to 002, and the live file becomes 001. With 001 to 006 all present, 006 is deleted,
    ''' the rest shift up one, and the live file becomes 001. Suffixes are appended straight after
    ''' the full file name, with no separator.
    ''' </summary>
    Private Sub BackupDatabase()
        ' Create Backup of current ZENRITROCon.mdb file, if required
        ' Appends a 3 digit numeric extension (001 - MAX_BACKUP_NUMBER) to the file name, shifting older backups up by one

        Dim strFileToBackup As String = clsDatabase.getDatabaseFileName
        Dim iExt As Integer

        ' Exit if no backup required
        If Not File.Exists(strFileToBackup) Then Exit Sub

        ' iExt ends at the first unused suffix, or at MAX_BACKUP_NUMBER after that file has been
        ' deleted.
        Do While True
            iExt += 1
            If File.Exists(strFileToBackup & iExt.ToString("D3")) Then
                ' Continue looping
            Else
                Exit Do
            End If
            ' Check if limit on backup files
            If iExt = MAX_BACKUP_NUMBER Then
                ' Make sure we can cycle back to file ending .001 (ie. up to .MAX_BACKUP_NEUMBER)
                File.Delete(strFileToBackup & iExt.ToString("D3"))
                Exit Do
            End If
        Loop

        ' Renaming from the highest suffix down keeps every destination free: it was just vacated,
        ' deleted or never existed.
        If iExt > 1 Then
            ' Rename others
            For i As Integer = iExt To 2 Step -1
                ' Move File
                File.Move(strFileToBackup & (i - 1).ToString("D3"), strFileToBackup & i.ToString("D3"))
            Next i
        End If
        Call File.Move(strFileToBackup, strFileToBackup & "001")

    End Sub

    ''' <summary>
    ''' Customers are copied first so their new IDs exist before product tables are imported against
    ''' them. Any exception stops the import, is shown, and yields False; rows already written to
    ''' the destination stay there.
    ''' </summary>
    Public Function ImportDatabase(SourceDatabaseFileName As String, DestinationDatabaseFileName As String) As Boolean

        ' ***************************************************************************************
        ' Development Notes 
        ' New copy methods are table dependant. This is easier than scheme comparison 
        ' ***************************************************************************************

        Dim TDBDetail As clsDatabaseImport = New clsDatabaseImport()
        ' Create connectionstrings
        strOldConn = clsDatabase.ConnectStringBuild(SourceDatabaseFileName)
        strNewConn = clsDatabase.ConnectStringBuild(DestinationDatabaseFileName)
        TDBDetail.ConnectStringNewDatabase = strNewConn
        TDBDetail.ConnectStringOldDatabase = strOldConn

        ' Create Collection of New CustomerIDs mapped to OldCustomerIDs
        CustomerIDMaps = New Collection

        Try
            ' 1. Copy baseline schema
            Call CopyIndexTable("tblCustomer")


            ' 2. CopyProductDetails (ONLY if Customer is not blank from tblCustomer)
            Call CopyCustomerProductTables(TDBDetail, CustomerIDMaps)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return False
        End Try


        Return True

    End Function


    Private Sub CopyIndexTable(TableName As String)
        Dim strSQLCustomer As String
        Dim objx As DataRow

        Dim dataSet As DataTable = New DataTable()
        strSQLCustomer = "SELECT * FROM " & TableName
        Call clsDatabase.FillDataTable(dataSet, strSQLCustomer, strOldConn)

        Dim iIDOld As Integer
        Dim iIDNew As Integer
        Dim iProductID As Integer
        Dim iCount As Integer = dataSet.Rows.Count
        Dim strCount As String = iCount.ToString

        Dim Command As OleDbCommand
        Dim DetailsMap As CustomerIDMap
        Dim sql As StringBuilder

        Command = New OleDb.OleDbCommand()
        Command.Connection = New System.Data.OleDb.OleDbConnection(strNewConn)
        Command.Connection.Open()
        Dim RowCount As Integer

        Try
        ' Enter details into Customer Table
        For Each objx In dataSet.Rows
            RowCount += 1
            Call UpdateDatabaseForm.UpdateStatus("Customer Details " & RowCount.ToString & " of " & strCount)
            Call UpdateDatabaseForm.Update()
            sql = New StringBuilder
            iIDOld = objx("CustomerID")
            ' A null product ID becomes 0, which later means no product records are imported for
            ' that customer.
            iProductID = If(IsDBNull(objx("CurrentProductIDDetails")), 0, objx("CurrentProductIDDetails"))
            sql.Append(" INSERT INTO tblCustomer (Client, LorroTixID, CurrentProductIDDetails, ProductVersion, AlarmPhone, CompanyName, Address, Postcode, City, State, Country, ContactName, ContactPhone, Fax, Email,  Notes) VALUES (")
            ' Text values are quoted with single quotes doubled, so O'Brien is written as
            ' 'O''Brien'.
            sql.Append("'" & objx("Client").ToString.Replace("'", "''") & "', ")
            ' Numeric columns are written unquoted; an empty or null value, whose ToString is
            ' empty, becomes 0.
            sql.Append(If(objx("LorroTixID").ToString = "", "0", objx("LorroTixID").ToString) & ", ")
            sql.Append(iProductID.ToString & ", ")
            sql.Append(If(objx("ProductVersion").ToString = "", "0", objx("ProductVersion").ToString) & ", ")
            sql.Append("'" & objx("AlarmPhone").ToString.Replace("'", "''") & "', ")
            sql.Append("'" & objx("CompanyName").ToString.Replace("'", "''") & "', ")
            sql.Append("'" & objx("Address").ToString.Replace("'", "''") & "', ")
            sql.Append("'" & objx("Postcode").ToString.Replace("'", "''") & "', ")
            sql.Append("'" & objx("City").ToString.Replace("'", "''") & "', ")
            sql.Append("'" & objx("State").ToString.Replace("'", "''") & "', ")
            sql.Append("'" & objx("Country").ToString.Replace("'", "''") & "', ")
            sql.Append("'" & objx("ContactName").ToString.Replace("'", "''") & "', ")
            sql.Append("'" & objx("ContactPhone").ToString.Replace("'", "''") & "', ")
            sql.Append("'" & objx("Fax").ToString.Replace("'", "''") & "', ")
            sql.Append("'" & objx("Email").ToString.Replace("'", "''") & "', ")
            sql.Append("'" & objx("Notes").ToString.Replace("'", "''") & "')")
            Command.CommandText = sql.ToString
            Command.ExecuteNonQuery()
            ' Example: old CustomerID 17 inserted as the new database's fifth customer gives
            ' @@IDENTITY 5, stored as the pair 17 to 5 with its product ID.
            Command.CommandText = "SELECT @@IDENTITY"
            iIDNew = Command.ExecuteScalar
            DetailsMap = New CustomerIDMap
            DetailsMap.OldCustomerID = iIDOld
            DetailsMap.NewCustomerID = iIDNew
            DetailsMap.ProductID = iProductID
            CustomerIDMaps.Add(DetailsMap)
        Next
        Finally
        Command.Connection.Close()
        End Try
        Command = Nothing

    End Sub

    ''' <summary>
    ''' For each mapped customer with a product ID above 0, looks up that product's class and points
    ''' DatabaseImport at the new and old customer IDs. The product class then imports its own
    ''' records. The loop walks the CustomerIDMaps field, and the count comes from the parameter;
    ''' ImportDatabase passes that same collection.
    ''' </summary>
    Private Sub CopyCustomerProductTables(ByVal DatabaseImport As clsDatabaseImport, NewCustomerIDMaps As Collection)
        Dim TDBDetail As CustomerIDMap
        Dim strCount As String
        Dim RowCount As Integer
        Dim ProductIDCount As Integer = NewCustomerIDMaps.Count
        strCount = ProductIDCount.ToString

        cCustomer = New clsCustomer
        For Each TDBDetail In CustomerIDMaps
            RowCount += 1
            Call UpdateDatabaseForm.UpdateStatus("Product Details " & RowCount.ToString & " of " & strCount)
            Call UpdateDatabaseForm.Update()
            If TDBDetail.ProductID > 0 Then
                Dim Product As ILorroTix = LorroTix.getProductClass(TDBDetail.ProductID)
                ' Both IDs must be set before ImportOldDatabaseRecords, since DatabaseImport
                ' pastes them into its WHERE clauses for the old and new sides.
                Call DatabaseImport.setNewCustomerProductDetails(TDBDetail.ProductID, TDBDetail.NewCustomerID)
                DatabaseImport.CustomerIDOld = TDBDetail.OldCustomerID
                Product.ImportOldDatabaseRecords(DatabaseImport)
            End If
        Next

    End Sub


    ''' <summary>
    ''' Returns the OleDb Columns schema collection for the given file, or Nothing after showing the
    ''' error if the file cannot be opened.
    ''' </summary>
    Private Function getDatabaseSchema(DataBaseFileName As String) As DataTable
        Dim strSQL As String
        Dim Command = New OleDb.OleDbCommand()
        Dim DatabaseSchemaX As DataTable = Nothing
        Try
            strSQL = clsDatabase.ConnectStringBuild(DataBaseFileName)
            Command.Connection = New System.Data.OleDb.OleDbConnection(strSQL)
            With Command
                .Connection.Open()
                DatabaseSchemaX = .Connection.GetSchema("Columns")
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            Command.Connection.Close()
        End Try
        Return DatabaseSchemaX
    End Function

End Class
