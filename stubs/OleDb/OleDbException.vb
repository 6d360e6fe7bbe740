' Stands in for System.Data.OleDb.OleDbException (the Access engine's errors). The SQLite errors of the
' other stand-in classes in stubs/OleDb are handed on as this exception, so the program's
' "Catch ... As OleDbException" blocks see them.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbException
        Inherits Exception

        Public Sub New(message As String, innerException As Exception)
            MyBase.New(message, innerException)
        End Sub

        Friend Shared Sub Run(work As Action)
            Run(Function()
                    work()
                    Return True
                End Function)
        End Sub

        Friend Shared Function Run(Of T)(work As Func(Of T)) As T
            Try
                Return work()
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function

    End Class

End Namespace
