' Stand-in for SQL Server Compact (System.Data.SqlServerCe), with only the members that Form1 calls.
' The database file is a SQLite database, opened through Microsoft.Data.Sqlite.
Namespace System.Data.SqlServerCe

    Public Class SqlCeConnection
        Inherits SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            MyBase.New(ToSqlite(connectionString))
        End Sub

        ' Reads the data source as Windows would: backslashes separate folders and the file's name
        ' ignores case. A missing file is an error, and no connection is pooled.
        Private Shared Function ToSqlite(ByVal connectionString As String) As String
            Dim builder As New SqliteConnectionStringBuilder(connectionString)
            Dim path As String = builder.DataSource.Replace("\"c, IO.Path.DirectorySeparatorChar)
            Dim folder As String = IO.Path.GetDirectoryName(path)
            If IO.Directory.Exists(folder) Then
                For Each file As String In IO.Directory.GetFiles(folder)
                    If String.Equals(IO.Path.GetFileName(file), IO.Path.GetFileName(path), StringComparison.OrdinalIgnoreCase) Then
                        path = file
                    End If
                Next
            End If
            builder.DataSource = path
            builder.Mode = SqliteOpenMode.ReadWrite
            builder.Pooling = False
            Return builder.ToString()
        End Function
    End Class

    Public Class SqlCeCommand
        Inherits SqliteCommand

        Public Sub New(ByVal commandText As String, ByVal connection As SqlCeConnection)
            MyBase.New(commandText, connection)
        End Sub
    End Class

    Public Class SqlCeDataAdapter
        Inherits Common.DbDataAdapter

        Public Sub New(ByVal selectCommandText As String, ByVal connection As SqlCeConnection)
            MyBase.SelectCommand = New SqlCeCommand(selectCommandText, connection)
        End Sub

        Public Shadows ReadOnly Property SelectCommand() As SqlCeCommand
            Get
                Return MyBase.SelectCommand
            End Get
        End Property
    End Class

End Namespace
