' Stands in for System.Data.OleDb.OleDbConnection with the Microsoft Access (Jet OLE DB) provider, which
' Mono does not implement. The .mdb file named by "Data Source=" is a SQLite file, opened through
' Mono.Data.Sqlite. Only the members the program calls are here.
Imports System.Data.Common
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection

        Private ReadOnly strFileName As String
        Friend ReadOnly SqliteConnection As SqliteConnection

        Public Sub New(connectionString As String)
            Dim Builder As New DbConnectionStringBuilder
            Builder.ConnectionString = connectionString
            strFileName = CStr(Builder("Data Source"))
            ' SQLite opens the file itself, so it needs the name in this system's own form.
            If Path.DirectorySeparatorChar = "/"c Then strFileName = strFileName.Replace("\"c, "/"c)
            SqliteConnection = New SqliteConnection("Data Source=" & strFileName & ";Version=3")
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return SqliteConnection.State
            End Get
        End Property

        Public Sub Open()
            ' Jet opens only an existing file; SQLite would make an empty one.
            If Not File.Exists(strFileName) Then
                Throw New OleDbException("Could not find file '" & strFileName & "'.", Nothing)
            End If
            OleDbException.Run(Sub() SqliteConnection.Open())
        End Sub

        Public Sub Close()
            SqliteConnection.Close()
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction(OleDbException.Run(Function() SqliteConnection.BeginTransaction()))
        End Function

        ''' <summary>
        ''' "Tables" (restrictions: catalog, schema, table name, table type) and "Columns", answered
        ''' from the SQLite catalogue.
        ''' </summary>
        Public Function GetSchema(collectionName As String) As DataTable
            Return OleDbException.Run(Function() SqliteConnection.GetSchema(collectionName))
        End Function

        Public Function GetSchema(collectionName As String, restrictionValues As String()) As DataTable
            Return OleDbException.Run(Function() SqliteConnection.GetSchema(collectionName, restrictionValues))
        End Function

    End Class

    ''' <summary>
    ''' Stands in for System.Data.OleDb.OleDbTransaction.
    ''' </summary>
    Public Class OleDbTransaction
        Friend ReadOnly SqliteTransaction As SqliteTransaction

        Friend Sub New(transaction As SqliteTransaction)
            SqliteTransaction = transaction
        End Sub

        Public Sub Commit()
            OleDbException.Run(Sub() SqliteTransaction.Commit())
        End Sub

        Public Sub Rollback()
            SqliteTransaction.Rollback()
        End Sub
    End Class

End Namespace
