' Stand-in for ADODB.Connection: opens the MariaDB server that stands in for SQL Server.
Public Class Connection
    Public Property CursorLocation As Integer
    Public Property ConnectionString As String
    Friend Db As MySqlConnection

    ' Takes the OLE DB string, leaves out its Provider and opens the server with the rest;
    ' strings then keep T-SQL's meaning, where a backslash is just a backslash.
    Public Sub Open()
        Dim builder As New Common.DbConnectionStringBuilder With {.ConnectionString = ConnectionString}
        builder.Remove("Provider")
        builder("No Backslash Escapes") = True
        Db = New MySqlConnection(builder.ConnectionString)
        Db.Open()
        Using command As New MySqlCommand("SET SESSION sql_mode = CONCAT(@@sql_mode, ',NO_BACKSLASH_ESCAPES')", Db)
            command.ExecuteNonQuery()
        End Using
    End Sub

    ' 1 (adStateOpen) while the server is open, else 0 (adStateClosed).
    Public ReadOnly Property State As Integer
        Get
            Return If(Db IsNot Nothing AndAlso Db.State = ConnectionState.Open, 1, 0)
        End Get
    End Property

    Public Sub Close()
        Db.Close()
    End Sub
End Class
