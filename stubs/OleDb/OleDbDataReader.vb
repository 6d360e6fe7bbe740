' Stands in for System.Data.OleDb.OleDbDataReader of the Microsoft Access (Jet OLE DB) provider, which
' Mono does not implement; it reads a Mono.Data.Sqlite reader. Values come back as Jet gives them:
' Long Integer columns as Integer (SQLite gives Int64), Yes/No as Boolean, Text as String.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbDataReader

        Private ReadOnly Command As SqliteCommand
        Private ReadOnly Reader As SqliteDataReader

        Friend Sub New(sqliteCommand As SqliteCommand, sqliteReader As SqliteDataReader)
            Command = sqliteCommand
            Reader = sqliteReader
        End Sub

        Public Function Read() As Boolean
            Return OleDbException.Run(Function() Reader.Read())
        End Function

        Default Public ReadOnly Property Item(name As String) As Object
            Get
                Return JetValue(Reader(name))
            End Get
        End Property

        Default Public ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return JetValue(Reader(ordinal))
            End Get
        End Property

        Public Sub Close()
            Reader.Close()
            Command.Dispose()
        End Sub

        Friend Shared Function JetType(sqliteType As Type) As Type
            If sqliteType Is GetType(Long) Then Return GetType(Integer)
            Return sqliteType
        End Function

        Friend Shared Function JetValue(value As Object) As Object
            If TypeOf value Is Long AndAlso CLng(value) >= Integer.MinValue AndAlso CLng(value) <= Integer.MaxValue Then
                Return CInt(value)
            End If
            Return value
        End Function

    End Class

End Namespace
