' SQL Server's stand-in, on SQLite.
Imports Microsoft.Data.Sqlite

Public Class SqlServerStandIn
    Inherits SqliteConnection

    ''' <summary>
    ''' This stub leaves the body empty, while SqliteConnection enlists the connection in the given
    ''' transaction.
    ''' </summary>
    Public Overrides Sub EnlistTransaction(transaction As Transactions.Transaction)
    End Sub

    Public Overrides Function CreateCommand() As SqliteCommand
        Return New SqlServerStandInCommand With {.Connection = Me}
    End Function
End Class

Public Class SqlServerStandInCommand
    Inherits SqliteCommand

    Public Overrides Property CommandText As String
        Get
            Return MyBase.CommandText
        End Get
        Set(value As String)
            If value.Contains("TOP (1) ") Then value = value.Replace("TOP (1) ", "") & " LIMIT 1"
            MyBase.CommandText = value.Replace("SELECT CONVERT(Int,SCOPE_IDENTITY())", ";SELECT last_insert_rowid()")
        End Set
    End Property
End Class
