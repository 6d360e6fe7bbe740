' Stands in for System.Data.OleDb.OleDbDataAdapter of the Microsoft Access (Jet OLE DB) provider, which
' Mono does not implement. Fill reads the SELECT through the OleDbCommand stand-in and adds its rows to
' the DataTable (as unchanged rows, with the columns typed as Jet types them). Only the members the
' program calls are here.
Namespace Global.System.Data.OleDb

    Public Class OleDbDataAdapter

        Private ReadOnly SelectCommand As OleDbCommand

        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand With {.CommandText = selectCommandText, .Connection = selectConnection}
        End Sub

        ''' <summary>
        ''' Opens the connection if it is closed, and closes it again afterwards.
        ''' </summary>
        Public Function Fill(dataTable As DataTable) As Integer
            Dim WasClosed As Boolean = SelectCommand.Connection.State <> ConnectionState.Open
            Dim RowCount As Integer
            If WasClosed Then SelectCommand.Connection.Open()
            Try
                Using Command As Mono.Data.Sqlite.SqliteCommand = SelectCommand.NewSqliteCommand(),
                      Reader As Mono.Data.Sqlite.SqliteDataReader = OleDbException.Run(Function() Command.ExecuteReader())
                    Dim Columns(Reader.FieldCount - 1) As DataColumn
                    For i As Integer = 0 To Reader.FieldCount - 1
                        Columns(i) = dataTable.Columns(Reader.GetName(i))
                        If Columns(i) Is Nothing Then
                            Columns(i) = dataTable.Columns.Add(Reader.GetName(i), OleDbDataReader.JetType(Reader.GetFieldType(i)))
                        End If
                    Next
                    While OleDbException.Run(Function() Reader.Read())
                        Dim Row As DataRow = dataTable.NewRow()
                        For i As Integer = 0 To Columns.Length - 1
                            Row(Columns(i)) = OleDbDataReader.JetValue(Reader.GetValue(i))
                        Next
                        dataTable.Rows.Add(Row)
                        Row.AcceptChanges()
                        RowCount += 1
                    End While
                End Using
            Finally
                If WasClosed Then SelectCommand.Connection.Close()
            End Try
            Return RowCount
        End Function

    End Class

End Namespace
