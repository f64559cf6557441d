' Stand-in for System.Data.OleDb, compiled in only where it is missing (under Mono every member of
' it throws, and there is no Access engine; see README). It holds only the members that src/ calls
' and runs their SQL for real on SQLite (Mono.Data.Sqlite): the database file that the connection
' string's Data Source names is a SQLite file, made from Waduh/SKTL/DataAkreProdi.sql at start.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb
    Friend Class OleDbConnection
        Friend ReadOnly Inner As SqliteConnection

        Public Sub New(connectionString As String)
            Dim settings As New Common.DbConnectionStringBuilder() With {.ConnectionString = connectionString}
            ' As with Access, a missing file is an error rather than a new empty database.
            Inner = New SqliteConnection("Data Source=" & CStr(settings("Data Source")) & ";FailIfMissing=True")
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return Inner.State
            End Get
        End Property

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub
    End Class

    Friend Class OleDbCommand
        Friend ReadOnly Inner As SqliteCommand

        Public Sub New(sql As String, connection As OleDbConnection)
            Inner = New SqliteCommand(sql, connection.Inner)
        End Sub

        Public ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return New OleDbParameterCollection(Inner)
            End Get
        End Property

        Public Function ExecuteScalar() As Object
            Return Inner.ExecuteScalar()
        End Function
    End Class

    Friend Class OleDbParameterCollection
        Private ReadOnly command As SqliteCommand

        Friend Sub New(command As SqliteCommand)
            Me.command = command
        End Sub

        Public Sub AddWithValue(parameterName As String, value As Object)
            command.Parameters.AddWithValue(parameterName, value)
        End Sub
    End Class

    Friend Class OleDbDataAdapter
        Private ReadOnly command As OleDbCommand

        Public Sub New(selectCommand As OleDbCommand)
            command = selectCommand
        End Sub

        Public Function Fill(dataSet As DataSet, srcTable As String) As Integer
            Using adapter As New SqliteDataAdapter(command.Inner)
                Return adapter.Fill(dataSet, srcTable)
            End Using
        End Function
    End Class
End Namespace
