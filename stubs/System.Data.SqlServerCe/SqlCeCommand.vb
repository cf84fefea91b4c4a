' Stand-in for SQL Server Compact's command: it rewrites the program's SQL CE statements for SQLite
' (SqlDialect) and runs them through Mono.Data.Sqlite on the command's connection and transaction.
Namespace System.Data.SqlServerCe

    Public Class SqlCeCommand
        Inherits DbCommand

        Private ReadOnly _inner As New SqliteCommand()
        Private _connection As SqlCeConnection
        Private _transaction As SqlCeTransaction

        Public Sub New()
            Parameters = New SqlCeParameterCollection()
        End Sub

        Public Sub New(commandText As String, connection As SqlCeConnection)
            Me.New()
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        Public Overrides Property CommandText As String
        ''' <summary>
        ''' CommandType is stored but never read, so the text always runs as SQL and TableDirect,
        ''' which SQL CE accepts, gets no handling of its own.
        ''' </summary>
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Shadows ReadOnly Property Parameters As SqlCeParameterCollection

        Public Shadows Property Connection As SqlCeConnection
            Get
                Return _connection
            End Get
            Set(value As SqlCeConnection)
                _connection = value
            End Set
        End Property

        Public Shadows Property Transaction As SqlCeTransaction
            Get
                Return _transaction
            End Get
            Set(value As SqlCeTransaction)
                _transaction = value
            End Set
        End Property

        Public Shadows Function ExecuteReader() As SqlCeDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function

        Public Shadows Function ExecuteReader(behavior As CommandBehavior) As SqlCeDataReader
            Try
                Return New SqlCeDataReader(Prepared(SqlDialect.Rewrite(CommandText)).ExecuteReader(behavior))
            Catch ex As SqliteException
                Throw New SqlCeException(ex.Message, ex)
            End Try
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Try
                Dim sql As String = SqlDialect.Rewrite(CommandText)
                If sql Is Nothing Then Return 0
                Dim alter As Match = SqlDialect.AlterColumn.Match(sql)
                If alter.Success Then
                    RedeclareColumn(alter.Groups(1).Value, alter.Groups(2).Value, alter.Groups(3).Value)
                    Return 0
                End If
                Return Prepared(sql).ExecuteNonQuery()
            Catch ex As SqliteException
                Throw New SqlCeException(ex.Message, ex)
            End Try
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using reader As SqlCeDataReader = ExecuteReader()
                If reader.Read() AndAlso reader.FieldCount > 0 Then Return reader.GetValue(0)
                Return Nothing
            End Using
        End Function

        ''' <summary>The inner command, set to run the SQLite text with this command's parameters.</summary>
        Private Function Prepared(sql As String) As SqliteCommand
            _inner.Connection = _connection.Inner
            _inner.Transaction = If(_transaction Is Nothing, Nothing, _transaction.Inner)
            _inner.CommandText = sql
            _inner.Parameters.Clear()
            ' Fresh parameters take their type from the value that the code set last.
            For Each parameter As SqliteParameter In Parameters.Items
                _inner.Parameters.Add(New SqliteParameter(parameter.ParameterName, parameter.Value))
            Next
            Return _inner
        End Function

        ''' <summary>
        ''' ALTER COLUMN: SQLite can't change a column's type, and the reader's types follow the declared
        ''' type, so the table is made again with the new declaration and its rows copied over.
        ''' </summary>
        Private Sub RedeclareColumn(table As String, column As String, declaration As String)
            Dim run = Sub(sql As String) Prepared(sql).ExecuteNonQuery()
            Prepared("SELECT name, sql FROM sqlite_master WHERE type = 'table' AND name = @table COLLATE NOCASE")
            _inner.Parameters.Add(New SqliteParameter("@table", table))
            Dim name As String, createSql As String
            Using reader = _inner.ExecuteReader()
                If Not reader.Read() Then Throw New SqlCeException("The table " & table & " does not exist.")
                name = reader.GetString(0)
                createSql = reader.GetString(1)
            End Using
            Dim open As Integer = createSql.IndexOf("("c), close As Integer = createSql.LastIndexOf(")"c)
            Dim items As List(Of String) = SqlDialect.SplitTopLevel(createSql.Substring(open + 1, close - open - 1))
            Dim index As Integer = items.FindIndex(Function(item) SqlDialect.Unquote(item.Trim().Split(" "c)(0)).Equals(column, StringComparison.OrdinalIgnoreCase))
            If index < 0 Then Throw New SqlCeException("The column " & column & " does not exist in " & name & ".")
            items(index) = " [" & column & "] " & declaration
            Dim copy As String = name & "_altered"
            run("CREATE TABLE [" & copy & "] (" & String.Join(",", items) & ")")
            run("INSERT INTO [" & copy & "] SELECT * FROM [" & name & "]")
            run("DROP TABLE [" & name & "]")
            run("ALTER TABLE [" & copy & "] RENAME TO [" & name & "]")
        End Sub

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Return ExecuteReader(behavior)
        End Function

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return _connection
            End Get
            Set(value As DbConnection)
                _connection = CType(value, SqlCeConnection)
            End Set
        End Property

        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return _transaction
            End Get
            Set(value As DbTransaction)
                _transaction = CType(value, SqlCeTransaction)
            End Set
        End Property

        ''' <summary>
        ''' Code that reaches the parameters through DbCommand.Parameters gets the inner SQLite list
        ''' rather than Parameters, and Prepared clears that list before each run; in SQL CE both
        ''' are one collection.
        ''' </summary>
        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _inner.Parameters
            End Get
        End Property

        Public Overrides Property CommandTimeout As Integer
            Get
                Return _inner.CommandTimeout
            End Get
            Set(value As Integer)
                _inner.CommandTimeout = value
            End Set
        End Property

        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource

        Public Overrides Sub Cancel()
            _inner.Cancel()
        End Sub

        ''' <summary>
        ''' Prepare does nothing here; each Execute call rewrites the text and binds the parameters
        ''' afresh.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New SqliteParameter()
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _inner.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>
    ''' The command's parameters. Names are "@name"; a name given without "@" gets it. Add takes a SqlDbType
    ''' and the code sets the value after; a value's type decides how SQLite stores it.
    ''' </summary>
    Public Class SqlCeParameterCollection
        Friend ReadOnly Items As New List(Of SqliteParameter)

        Public Function AddWithValue(parameterName As String, value As Object) As DbParameter
            Dim parameter As New SqliteParameter(Named(parameterName), value)
            Items.Add(parameter)
            Return parameter
        End Function

        Public Function Add(parameterName As String, type As SqlDbType) As DbParameter
            Return AddWithValue(parameterName, Nothing)
        End Function

        Public Sub Clear()
            Items.Clear()
        End Sub

        Default Public ReadOnly Property Item(parameterName As String) As DbParameter
            Get
                Return Items.Find(Function(p) p.ParameterName = Named(parameterName))
            End Get
        End Property

        Private Shared Function Named(name As String) As String
            Return If(name.StartsWith("@"), name, "@" & name)
        End Function
    End Class

End Namespace
