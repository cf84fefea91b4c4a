' Stand-in for SQL Server Compact's connection: it opens an SQLite file through Mono.Data.Sqlite.
' "Data Source=" names the file; backslashes in it become this machine's separators, a relative path is
' taken from the exe's folder, and SQL CE's other keys (Password, Max Database Size, ...) are ignored.
' The program takes its connection strings from hidden code, so here they name no data source: such a
' connection opens the file that the appSettings key "DefaultDataSource" of the program's App.config
' names (DATA\COMP001.db beside the exe). As in SQL CE, a missing file does not open.
Namespace System.Data.SqlServerCe

    Public Class SqlCeConnection
        Inherits DbConnection

        Friend ReadOnly Inner As New SqliteConnection()
        Private _connectionString As String

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return _connectionString
            End Get
            Set(value As String)
                _connectionString = value
                Dim builder As New SqliteConnectionStringBuilder()
                builder.DataSource = DataFile(value)
                builder.FailIfMissing = True
                Inner.ConnectionString = builder.ConnectionString
            End Set
        End Property

        ''' <summary>The path of the file that a SQL CE connection string names.</summary>
        Friend Shared Function DataFile(connectionString As String) As String
            Dim builder As New DbConnectionStringBuilder()
            builder.ConnectionString = If(connectionString, "")
            Dim source As Object = Nothing
            If Not builder.TryGetValue("Data Source", source) OrElse String.IsNullOrWhiteSpace(CStr(source)) Then
                source = Configuration.ConfigurationManager.AppSettings("DefaultDataSource")
                If String.IsNullOrWhiteSpace(CStr(source)) Then Throw New SqlCeException("No data source: the connection string names none and App.config has no DefaultDataSource.")
            End If
            Dim path As String = CStr(source).Trim().Replace("\"c, IO.Path.DirectorySeparatorChar)
            Return IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, path)
        End Function

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return Inner.State
            End Get
        End Property

        Public Overrides Sub Open()
            Try
                Inner.Open()
            Catch ex As SqliteException
                Throw New SqlCeException(ex.Message, ex)
            End Try
        End Sub

        Public Overrides Sub Close()
            Inner.Close()
        End Sub

        Public Shadows Function BeginTransaction() As SqlCeTransaction
            Return New SqlCeTransaction(Me)
        End Function

        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            Return BeginTransaction()
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New SqlCeCommand() With {.Connection = Me}
        End Function

        Public Overrides ReadOnly Property Database As String
            Get
                Return Inner.Database
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return Inner.DataSource
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return Inner.ServerVersion
            End Get
        End Property

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Inner.ChangeDatabase(databaseName)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Inner.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Enum CommitMode
        Immediate
    End Enum

    ''' <summary>A transaction on one connection; SQLite writes a committed transaction to the file at once.</summary>
    Public Class SqlCeTransaction
        Inherits DbTransaction

        Private ReadOnly _connection As SqlCeConnection
        Friend ReadOnly Inner As SqliteTransaction

        Friend Sub New(connection As SqlCeConnection)
            _connection = connection
            Inner = connection.Inner.BeginTransaction()
        End Sub

        Public Overloads Sub Commit(mode As CommitMode)
            Commit()
        End Sub

        Public Overrides Sub Commit()
            Inner.Commit()
        End Sub

        Public Overrides Sub Rollback()
            Inner.Rollback()
        End Sub

        Protected Overrides ReadOnly Property DbConnection As DbConnection
            Get
                Return _connection
            End Get
        End Property

        Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
            Get
                Return Inner.IsolationLevel
            End Get
        End Property

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Inner.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>Compact rewrites the file without its free pages (SQLite's VACUUM).</summary>
    Public Class SqlCeEngine
        Implements IDisposable

        Private ReadOnly _connectionString As String

        Public Sub New(connectionString As String)
            _connectionString = connectionString
        End Sub

        ''' <summary>The program passes Nothing: the file is compacted in place.</summary>
        Public Sub Compact(connectionString As String)
            Using connection As New SqlCeConnection(_connectionString)
                connection.Open()
                Using command As New SqlCeCommand("VACUUM", connection)
                    command.ExecuteNonQuery()
                End Using
            End Using
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class SqlCeException
        Inherits DbException

        Public Sub New(message As String, Optional innerException As Exception = Nothing)
            MyBase.New(message, innerException)
        End Sub
    End Class

End Namespace
