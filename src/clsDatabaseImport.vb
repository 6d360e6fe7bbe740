' Copies one customer's product data from an old database into rows that already exist in a new
' one, by building UPDATE statements and running them on the new database. A caller sets both
' connection strings, then sets the new customer with setNewCustomerProductDetails and the old ID
' with CustomerIDOld. It then calls OpenConnections, gathers statements with CopyTableRow or
' CopyTableRows, runs them with ExecuteSQLStatements, and finally calls CloseConnections.
' CustomerIDMap holds one customer's old ID, new ID and product ID for the step that drives this.
Option Strict On
Imports System.Data.OleDb
Imports System.Text

Public Class CustomerIDMap
    Public OldCustomerID As Integer

    Public NewCustomerID As Integer
    Public ProductID As Integer
End Class

Class DatabaseFieldData
    Public FieldName As String

    Public DefaultValue As Object
    Public ExistsInOldDataBase As Boolean


End Class

Public Class clsDatabaseImport

    Private strConnOldDatabase As String

    Private strConnNewDatabase As String
    ''' <summary>
    ''' Both IDs are kept as strings because they are pasted straight into the SELECT and UPDATE
    ''' WHERE clauses.
    ''' </summary>
    Private strOldCustomerID As String
    Private strNewCustomerID As String
    Private OldConnection As OleDb.OleDbConnection
    Private NewConnection As OleDb.OleDbConnection
    Private cNewCustomerProductDetails As clsCustomer

    Public Property ConnectStringNewDatabase() As String
        Get
            Return strConnNewDatabase
        End Get
        Set(value As String)
            strConnNewDatabase = value
        End Set
    End Property

    Public Property ConnectStringOldDatabase() As String
        Get
            Return strConnOldDatabase
        End Get
        Set(value As String)
            strConnOldDatabase = value
        End Set
    End Property

    Public Property CustomerIDOld() As Integer
        Get
            Return CInt(strOldCustomerID)
        End Get
        Set(value As Integer)
            strOldCustomerID = value.ToString
        End Set
    End Property

    Public ReadOnly Property NewCustomerProductDetails() As clsCustomer
        Get
            Return cNewCustomerProductDetails
        End Get

    End Property

    ''' <summary>
    ''' Builds the new customer's clsCustomer for this product. The ID string it stores becomes the
    ''' new-side key in every generated WHERE clause.
    ''' </summary>
    Public Sub setNewCustomerProductDetails(ProductModel As LorroTix.ProductModels, CustomerID As Integer)
        ' generate new clsCustomer record against which product details may be saved
        cNewCustomerProductDetails = New clsCustomer
        cNewCustomerProductDetails.ProductModel = ProductModel
        cNewCustomerProductDetails.CustomerID = CustomerID
        strNewCustomerID = CustomerID.ToString
    End Sub

    ''' <summary>
    ''' Both connections stay open until CloseConnections; ExecuteSQLStatements uses NewConnection
    ''' as it is, so this call must come first.
    ''' </summary>
    Public Sub OpenConnections()
        OldConnection = New System.Data.OleDb.OleDbConnection(strConnOldDatabase)
        NewConnection = New System.Data.OleDb.OleDbConnection(strConnNewDatabase)
        OldConnection.Open()
        NewConnection.Open()

    End Sub

    Public Sub CloseConnections()
        If OldConnection IsNot Nothing Then OldConnection.Close()
        If NewConnection IsNot Nothing Then NewConnection.Close()

    End Sub

    ''' <summary>
    ''' Assumes one row per customer: only the first row on each side is used. Exits without adding
    ''' anything if either side has no row. Columns missing from the new table are skipped, so only
    ''' shared columns are copied.
    ''' </summary>
    Public Sub CopyTableRow(SQLList As List(Of String), DataTableName As String)
        ' This updates (only, since table rows are already created) the table from strOldCustomerID to strNewCustomerID
        Dim NewDataTable As DataTable = New DataTable
        Dim OldDataTable As DataTable = New DataTable
        Dim OldDataRow As DataRow
        Dim NewDataRow As DataRow
        Dim SQL As String
        Dim strFieldName As String
        Dim sql2 As StringBuilder = New StringBuilder
        Dim iRowCount As Integer
        ' Get oldDataRow
        SQL = "SELECT * from " & DataTableName & " WHERE CustomerID = " & strOldCustomerID
        If FillDataTable(OldDataTable, SQL, OldConnection) = 0 Then
            ' Must be not exist original old table which is fine
            Exit Sub
        End If

        ' Get NewDataRow
        SQL = "SELECT * from " & DataTableName & " WHERE CustomerID = " & strNewCustomerID
        If FillDataTable(NewDataTable, SQL, NewConnection) = 0 Then Exit Sub

        OldDataRow = OldDataTable.Rows(0)
        NewDataRow = NewDataTable.Rows(0)

        sql2.Append("UPDATE " & DataTableName & " SET ")
        For Each objColumn As DataColumn In OldDataTable.Columns
            strFieldName = objColumn.ColumnName
            If strFieldName <> "CustomerID" Then
                ' Splits long updates: once 126 non-key columns have been counted, the current
                ' statement gets its WHERE clause and is queued, and a new one starts. The count
                ' includes columns skipped because the new table lacks them.
                If iRowCount > 125 Then
                    ' Override existing database entry to current database
                    sql2.Remove(sql2.Length - 2, 2)
                    sql2.Append(" WHERE CustomerID = " & strNewCustomerID)
                    SQLList.Add(sql2.ToString)
                    sql2.Clear()
                    sql2.Append("UPDATE " & DataTableName & " SET ")
                    iRowCount = 0
                End If
                If NewDataTable.Columns.Contains(strFieldName) Then
                    ' Example: old Name O'Neil gives Name = 'O''Neil', and a null text value gives
                    ' ''. For other types, a null old value keeps the new row's value, so old Qty
                    ' null with new Qty 4 gives Qty = 4.
                    If NewDataTable.Columns(strFieldName).DataType Is System.Type.GetType("System.String") Then
                        sql2.Append(strFieldName & " = '" & OldDataRow(strFieldName).ToString.Replace("'", "''") & "'")
                    Else
                        sql2.Append(strFieldName & " = " & If(IsDBNull(OldDataRow(strFieldName)), NewDataRow(strFieldName), OldDataRow(strFieldName)).ToString)
                    End If
                    sql2.Append(", ")
                End If
                iRowCount += 1
            End If
        Next


        ' Override existing database entry to current database
        sql2.Remove(sql2.Length - 2, 2)
        sql2.Append(" WHERE CustomerID = " & strNewCustomerID)
        SQLList.Add(sql2.ToString)

    End Sub

    ''' <summary>
    ''' For tables with several rows per customer, each old row is paired with the new row that has
    ''' the same SecondaryKey value, and the pair is updated. Old rows without a match, and extra
    ''' new rows, are left alone.
    ''' </summary>
    Public Sub CopyTableRows(SQLList As List(Of String), DataTableName As String, SecondaryKey As String)
        Dim NewDataTable As DataTable = New DataTable
        Dim OldDataTable As DataTable = New DataTable
        Dim OldDataRow As DataRow
        Dim NewDataRows() As DataRow
        Dim NewDataRowX As DataRow
        Dim SQLSelect As String
        Dim strFieldName As String
        Dim sql2 As StringBuilder
        SQLSelect = "SELECT * from " & DataTableName & " WHERE CustomerID = " & strOldCustomerID
        If FillDataTable(OldDataTable, SQLSelect, OldConnection) = 0 Then Exit Sub
        SQLSelect = "SELECT * from " & DataTableName & " WHERE CustomerID = " & strNewCustomerID
        If FillDataTable(NewDataTable, SQLSelect, NewConnection) = 0 Then Exit Sub

        ' Check secondary key exists
        If OldDataTable.Columns.Contains(SecondaryKey) = False Then Exit Sub

        For Each OldDataRow In OldDataTable.Rows
            ' Check if Records record exists for customer
            NewDataRows = NewDataTable.Select(SecondaryKey & " = " & OldDataRow(SecondaryKey).ToString)
            If NewDataRows Is Nothing OrElse NewDataRows.Length <= 0 Then
                ' Nothing found do nothing
            Else
                ' Update record
                NewDataRowX = NewDataRows(0)
                ' Update Existing Record
                sql2 = New StringBuilder
                sql2.Append("UPDATE " & DataTableName & " SET ")
                For Each objColumn As DataColumn In OldDataTable.Columns
                    strFieldName = objColumn.ColumnName
                    If strFieldName <> "CustomerID" AndAlso (NewDataTable.Columns.Contains(strFieldName)) Then
                        If NewDataTable.Columns(strFieldName).DataType Is System.Type.GetType("System.String") Then
                            sql2.Append(strFieldName & " = '" & OldDataRow(strFieldName).ToString.Replace("'", "''") & "'")
                        Else
                            sql2.Append(strFieldName & " = " & If(IsDBNull(OldDataRow(strFieldName)), NewDataRowX(strFieldName), OldDataRow(strFieldName)).ToString)
                        End If
                        sql2.Append(", ")
                    End If
                Next
                ' Remove last comma to enable SQL Statement use below
                sql2.Remove(sql2.Length - 2, 2)
                sql2.Append(" WHERE CustomerID = " & strNewCustomerID & " AND " & SecondaryKey & " = " & OldDataRow(SecondaryKey).ToString)
                SQLList.Add(sql2.ToString)
            End If

        Next

    End Sub

    ''' <summary>
    ''' Returns the number of rows loaded. Any error is swallowed and yields 0, which callers treat
    ''' as no rows and exit quietly.
    ''' </summary>
    Private Function FillDataTable(ByVal DataTableToFill As DataTable, ByVal SQLSelectStatement As String, Connection As OleDb.OleDbConnection) As Integer
        Dim DataAdapter As OleDbDataAdapter
        Dim iRowCount As Integer
        Try
            DataAdapter = New OleDbDataAdapter(SQLSelectStatement, Connection)
            iRowCount = DataAdapter.Fill(DataTableToFill)
        Catch ex As Exception
        End Try
        Return iRowCount
    End Function


    ''' <summary>
    ''' Runs the statements in list order on NewConnection. The first failure shows its message and
    ''' stops, leaving earlier statements applied and later ones unrun; the function then returns
    ''' its default, False.
    ''' </summary>
    Public Function ExecuteSQLStatements(SQLStatements As List(Of String)) As Boolean

        Dim Command As OleDbCommand
        Dim MySQLStatement As String

        Try
            Command = New OleDb.OleDbCommand()
            Command.Connection = NewConnection

            For Each MySQLStatement In SQLStatements
                Command.CommandText = MySQLStatement
                Command.ExecuteNonQuery()
            Next

            Command = Nothing
            Return True

        Catch oledbex As OleDbException
            Call MsgBox(oledbex.Message, MsgBoxStyle.Critical, Title:="SQL Error")
        Catch ex As Exception
            Call MessageBox.Show(ex.Message)
        End Try

    End Function


End Class
