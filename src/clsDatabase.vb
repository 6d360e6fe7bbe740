Option Strict Off
Imports System.Data.OleDb
Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' Reads and writes the client database (SLUDLoad.mdb in the shared data folder) through the
''' Access engine. Every function opens its own connection and closes it again. Failures are not
''' shown here: the functions return False (or an empty value) and the callers show their own
''' message; the engine's message is written to the debug log.
''' </summary>
Module clsDatabase

    Private Const DATABASE_FILE_NAME As String = "SLUDLoad.mdb"
    Private Const DEFAULT_DATABASE_FILE_NAME As String = "Default034.mdb"

    ''' <summary>
    ''' The changes UpdateDatabaseTable writes back from a DataTable.
    ''' </summary>
    Enum SQLCommands
        Update
        Delete
    End Enum

    ''' <summary>
    ''' The live database. The full path is given in this system's own form, so it compares equal
    ''' to a name chosen in a file dialog.
    ''' </summary>
    Friend Function getDatabaseFileName() As String
        Return Path.GetFullPath(CommonApplicationData.ApplicationDataDirectory & "\" & DATABASE_FILE_NAME)
    End Function

    ''' <summary>
    ''' The blank database template, installed beside the program.
    ''' </summary>
    Friend Function getDefaultDatabaseFileName() As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, DEFAULT_DATABASE_FILE_NAME)
    End Function

    Friend Function ConnectStringBuild() As String
        Return ConnectStringBuild(getDatabaseFileName())
    End Function

    Friend Function ConnectStringBuild(DatabaseFileName As String) As String
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DatabaseFileName
    End Function

    ''' <summary>
    ''' Replaces the table's rows and columns with the query's result. True when the query ran,
    ''' also when it found no rows.
    ''' </summary>
    Friend Function FillDataTable(DataTableToFill As DataTable, SQLSelectStatement As String) As Boolean
        Return FillDataTable(DataTableToFill, SQLSelectStatement, ConnectStringBuild())
    End Function

    Friend Function FillDataTable(DataTableToFill As DataTable, SQLSelectStatement As String, ConnectString As String) As Boolean
        Try
            DataTableToFill.Reset()
            Dim DataAdapter As New OleDbDataAdapter(SQLSelectStatement, New OleDbConnection(ConnectString))
            DataAdapter.Fill(DataTableToFill)
            Return True
        Catch ex As Exception
            LogError(ex, SQLSelectStatement)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True when the statement ran, also when it touched no row.
    ''' </summary>
    Friend Function ExecuteSQLUpdateStatement(SQLStatement As String) As Boolean
        Return ExecuteSQLStatements(New List(Of String)({SQLStatement}), Nothing)
    End Function

    ''' <summary>
    ''' Runs one statement with its ? placeholders bound, by position, to the values.
    ''' </summary>
    Friend Function ExecuteSQLUpdateStatement(SQLStatement As String, ParamArray ParameterValues() As Object) As Boolean
        Return ExecuteSQLStatements(New List(Of String)({SQLStatement}), New List(Of Object())({ParameterValues}))
    End Function

    Friend Function ExecuteSQLUpdateStatement(SQLStatements As List(Of String)) As Boolean
        Return ExecuteSQLStatements(SQLStatements, Nothing)
    End Function

    Friend Function ExecuteSQLStatement(SQLStatement As String) As Boolean
        Return ExecuteSQLStatements(New List(Of String)({SQLStatement}), Nothing)
    End Function

    ''' <summary>
    ''' Runs all the statements or, if one fails, none of them.
    ''' </summary>
    Friend Function ExecuteSQLStatements(SQLStatements As List(Of String)) As Boolean
        Return ExecuteSQLStatements(SQLStatements, Nothing)
    End Function

    ''' <summary>
    ''' Runs the statements in one transaction, each with its parameter values (by position) when
    ''' ParameterValues is given.
    ''' </summary>
    Private Function ExecuteSQLStatements(SQLStatements As List(Of String), ParameterValues As List(Of Object())) As Boolean
        Dim Command As New OleDbCommand
        Dim Transaction As OleDbTransaction = Nothing
        Dim SQLStatement As String = String.Empty
        Command.Connection = New OleDbConnection(ConnectStringBuild())
        Try
            Command.Connection.Open()
            Transaction = Command.Connection.BeginTransaction()
            Command.Transaction = Transaction
            For i As Integer = 0 To SQLStatements.Count - 1
                SQLStatement = SQLStatements(i)
                Command.CommandText = SQLStatement
                Command.Parameters.Clear()
                If ParameterValues IsNot Nothing Then
                    For Each Value As Object In ParameterValues(i)
                        Command.Parameters.AddWithValue("?", Value)
                    Next
                End If
                Command.ExecuteNonQuery()
            Next
            Transaction.Commit()
            Return True
        Catch ex As Exception
            If Transaction IsNot Nothing Then Transaction.Rollback()
            LogError(ex, SQLStatement)
            Return False
        Finally
            Command.Connection.Close()
        End Try
    End Function

    ''' <summary>
    ''' The field's value in the table's first row (for one customer when CustomerID is given), or
    ''' an empty string when there is none.
    ''' </summary>
    Friend Function ReadDatabaseField(TableName As String, FieldName As String) As Object
        Return ReadDatabaseField("SELECT " & FieldName & " FROM " & TableName, New Object() {})
    End Function

    Friend Function ReadDatabaseField(TableName As String, FieldName As String, CustomerID As String) As Object
        Return ReadDatabaseField("SELECT " & FieldName & " FROM " & TableName & " WHERE CustomerID = ?", New Object() {CInt(CustomerID)})
    End Function

    Private Function ReadDatabaseField(SQLSelectStatement As String, ParameterValues As Object()) As Object
        Dim Command As New OleDbCommand
        Dim Reader As OleDbDataReader
        Dim FieldValue As Object = String.Empty
        Command.Connection = New OleDbConnection(ConnectStringBuild())
        Command.CommandText = SQLSelectStatement
        For Each Value As Object In ParameterValues
            Command.Parameters.AddWithValue("?", Value)
        Next
        Try
            Command.Connection.Open()
            Reader = Command.ExecuteReader()
            If Reader.Read() Then FieldValue = Reader(0)
            Reader.Close()
        Catch ex As Exception
            LogError(ex, SQLSelectStatement)
        Finally
            Command.Connection.Close()
        End Try
        Return FieldValue
    End Function

    ''' <summary>
    ''' Runs "UPDATE TableName SET SetClause"; the clause may end in its own WHERE.
    ''' </summary>
    Friend Function UpdateDatabaseFields(TableName As String, SetClause As String) As Boolean
        Return ExecuteSQLUpdateStatement("UPDATE " & TableName & " SET " & SetClause)
    End Function

    Friend Function RecordExists(TableName As String, CustomerID As String) As Boolean
        Return ReadDatabaseField(TableName, "CustomerID", CustomerID).ToString <> String.Empty
    End Function

    ''' <summary>
    ''' Writes the table's changed (Update) or deleted (Delete) rows back to the table the SELECT
    ''' reads, keyed on CustomerID, and accepts the written rows.
    ''' </summary>
    Friend Function UpdateDatabaseTable(DataTableToUpdate As DataTable, SQLSelectStatement As String, SQLCommand As SQLCommands) As Boolean
        Dim TableName As String = Regex.Match(SQLSelectStatement, "\bFROM\s+(\w+)", RegexOptions.IgnoreCase).Groups(1).Value
        Dim SQLStatements As New List(Of String)
        Dim ParameterValues As New List(Of Object())
        Dim RowsWritten As New List(Of DataRow)
        For Each Row As DataRow In DataTableToUpdate.Rows
            If SQLCommand = SQLCommands.Update AndAlso Row.RowState = DataRowState.Modified Then
                Dim Columns As List(Of DataColumn) = FieldColumns(DataTableToUpdate)
                SQLStatements.Add("UPDATE " & TableName & " SET " & String.Join(", ", Columns.ConvertAll(Function(c) c.ColumnName & " = ?")) & " WHERE CustomerID = ?")
                Dim Values As List(Of Object) = Columns.ConvertAll(Function(c) Row(c))
                Values.Add(Row("CustomerID"))
                ParameterValues.Add(Values.ToArray())
                RowsWritten.Add(Row)
            ElseIf SQLCommand = SQLCommands.Delete AndAlso Row.RowState = DataRowState.Deleted Then
                SQLStatements.Add("DELETE FROM " & TableName & " WHERE CustomerID = ?")
                ParameterValues.Add(New Object() {Row("CustomerID", DataRowVersion.Original)})
                RowsWritten.Add(Row)
            End If
        Next
        If Not ExecuteSQLStatements(SQLStatements, ParameterValues) Then Return False
        For Each Row As DataRow In RowsWritten
            Row.AcceptChanges()
        Next
        Return True
    End Function

    ''' <summary>
    ''' Inserts the table's added rows into TableName. The database gives each its CustomerID, which
    ''' is written over the placeholder in the row.
    ''' </summary>
    Friend Function UpdateInsertDatabaseTable(DataTableToUpdate As DataTable, TableName As String) As Boolean
        Dim Command As New OleDbCommand
        Dim Transaction As OleDbTransaction = Nothing
        Dim Columns As List(Of DataColumn) = FieldColumns(DataTableToUpdate)
        Dim NewIDs As New Dictionary(Of DataRow, Integer)
        Command.Connection = New OleDbConnection(ConnectStringBuild())
        Try
            Command.Connection.Open()
            Transaction = Command.Connection.BeginTransaction()
            Command.Transaction = Transaction
            For Each Row As DataRow In DataTableToUpdate.Rows
                If Row.RowState = DataRowState.Added Then
                    Command.CommandText = "INSERT INTO " & TableName & " (" & String.Join(", ", Columns.ConvertAll(Function(c) c.ColumnName)) & ") VALUES (" & String.Join(", ", Columns.ConvertAll(Function(c) "?")) & ")"
                    Command.Parameters.Clear()
                    For Each Column As DataColumn In Columns
                        Command.Parameters.AddWithValue(Column.ColumnName, Row(Column))
                    Next
                    Command.ExecuteNonQuery()
                    Command.CommandText = "SELECT @@IDENTITY"
                    Command.Parameters.Clear()
                    NewIDs.Add(Row, CInt(Command.ExecuteScalar()))
                End If
            Next
            Transaction.Commit()
        Catch ex As Exception
            If Transaction IsNot Nothing Then Transaction.Rollback()
            LogError(ex, Command.CommandText)
            Return False
        Finally
            Command.Connection.Close()
        End Try
        For Each NewID As KeyValuePair(Of DataRow, Integer) In NewIDs
            NewID.Key("CustomerID") = NewID.Value
            NewID.Key.AcceptChanges()
        Next
        Return True
    End Function

    ''' <summary>
    ''' The table's columns other than the CustomerID key.
    ''' </summary>
    Private Function FieldColumns(DataTableToUpdate As DataTable) As List(Of DataColumn)
        Dim Columns As New List(Of DataColumn)
        For Each Column As DataColumn In DataTableToUpdate.Columns
            If String.Compare(Column.ColumnName, "CustomerID", True) <> 0 Then Columns.Add(Column)
        Next
        Return Columns
    End Function

    Private Sub LogError(ex As Exception, SQLStatement As String)
        Try
            File.AppendAllText(DebugFileName, "Database error: " & ex.Message & " in: " & SQLStatement & vbCrLf)
        Catch
        End Try
    End Sub

End Module
