' Stands in for System.Data.OleDb.OleDbCommand and OleDbParameterCollection of the Microsoft Access
' (Jet OLE DB) provider, which Mono does not implement. The SQL runs on SQLite through Mono.Data.Sqlite;
' "?" placeholders are bound by position, as in OLE DB, and the Jet-only SQL the program sends is
' translated. Only the members the program calls are here.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbCommand

        Public Property Connection As OleDbConnection
        Public Property CommandText As String
        Public Property Transaction As OleDbTransaction
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Function ExecuteReader() As OleDbDataReader
            Dim Command As SqliteCommand = NewSqliteCommand()
            Return New OleDbDataReader(Command, OleDbException.Run(Function() Command.ExecuteReader()))
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using Command As SqliteCommand = NewSqliteCommand()
                Return OleDbException.Run(Function() Command.ExecuteNonQuery())
            End Using
        End Function

        Public Function ExecuteScalar() As Object
            Using Command As SqliteCommand = NewSqliteCommand()
                Return OleDbDataReader.JetValue(OleDbException.Run(Function() Command.ExecuteScalar()))
            End Using
        End Function

        Friend Function NewSqliteCommand() As SqliteCommand
            Dim Command As New SqliteCommand(TranslateSQL(CommandText), Connection.SqliteConnection)
            If Transaction IsNot Nothing Then Command.Transaction = Transaction.SqliteTransaction
            For Each Value As Object In Parameters.Values
                ' Unnamed parameters fill the "?" placeholders in order.
                Command.Parameters.Add(New SqliteParameter() With {.Value = Value})
            Next
            Return Command
        End Function

        ''' <summary>
        ''' Jet SQL that SQLite lacks: @@IDENTITY (the last AutoNumber on this connection).
        ''' </summary>
        Friend Shared Function TranslateSQL(sql As String) As String
            Return Regex.Replace(sql, "@@IDENTITY", "last_insert_rowid()", RegexOptions.IgnoreCase)
        End Function

    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        ''' <summary>
        ''' The name is not used: OLE DB binds "?" placeholders by position.
        ''' </summary>
        Public Sub AddWithValue(parameterName As String, value As Object)
            Values.Add(value)
        End Sub

        Public Sub Clear()
            Values.Clear()
        End Sub
    End Class

End Namespace
