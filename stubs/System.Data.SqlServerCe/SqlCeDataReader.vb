' Stand-in for SQL Server Compact's data reader, over Mono.Data.Sqlite's. Values come back in the types
' that SQL CE gives: numeric(p,s) as a Decimal with s decimals (12.5 in numeric(18,2) prints 12.50),
' identities as Integer, datetime as Date, bit as Boolean; a computed number (SUM, COUNT) as a Decimal.
Namespace System.Data.SqlServerCe

    Public Class SqlCeDataReader
        Inherits DbDataReader

        Private ReadOnly _inner As SqliteDataReader

        Friend Sub New(inner As SqliteDataReader)
            _inner = inner
        End Sub

        Public Overrides Function Read() As Boolean
            Try
                Return _inner.Read()
            Catch ex As SqliteException
                Throw New SqlCeException(ex.Message, ex)
            End Try
        End Function

        Public Overrides Function GetValue(ordinal As Integer) As Object
            Dim value As Object = _inner.GetValue(ordinal)
            If value Is DBNull.Value Then Return value
            Dim declared As String = _inner.GetDataTypeName(ordinal).ToLowerInvariant()
            If declared = "integer" Then Return Convert.ToInt32(value)
            If declared = "" AndAlso (TypeOf value Is Long OrElse TypeOf value Is Double) Then Return Convert.ToDecimal(value)
            If Not declared.StartsWith("numeric") Then Return value
            Dim scale As Integer = 0
            Dim size As Match = Regex.Match(declared, "\(\s*\d+\s*,\s*(\d+)\s*\)")
            If size.Success Then scale = Integer.Parse(size.Groups(1).Value)
            ' Adding a zero with s decimals gives the sum s decimals.
            Return Math.Round(Convert.ToDecimal(value), scale, MidpointRounding.AwayFromZero) + New Decimal(0, 0, 0, False, CByte(scale))
        End Function

        Public Overrides Function GetFieldType(ordinal As Integer) As Type
            Select Case _inner.GetDataTypeName(ordinal).ToLowerInvariant()
                Case "integer"
                    Return GetType(Integer)
                Case ""
                    Dim type As Type = _inner.GetFieldType(ordinal)
                    If type Is GetType(Long) OrElse type Is GetType(Double) Then Return GetType(Decimal)
                    Return type
                Case Else
                    Return _inner.GetFieldType(ordinal)
            End Select
        End Function

        Default Public Overrides ReadOnly Property Item(name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property

        Public Overrides Function GetValues(values() As Object) As Integer
            Dim count As Integer = Math.Min(values.Length, FieldCount)
            For i As Integer = 0 To count - 1
                values(i) = GetValue(i)
            Next
            Return count
        End Function

        Public Overrides Sub Close()
            _inner.Close()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _inner.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        ' The rest as Mono.Data.Sqlite gives it.
        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return _inner.FieldCount
            End Get
        End Property
        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return _inner.HasRows
            End Get
        End Property
        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return _inner.IsClosed
            End Get
        End Property
        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return _inner.RecordsAffected
            End Get
        End Property
        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return _inner.Depth
            End Get
        End Property
        Public Overrides Function NextResult() As Boolean
            Return _inner.NextResult()
        End Function
        Public Overrides Function GetName(ordinal As Integer) As String
            Return _inner.GetName(ordinal)
        End Function
        Public Overrides Function GetOrdinal(name As String) As Integer
            Return _inner.GetOrdinal(name)
        End Function
        Public Overrides Function GetDataTypeName(ordinal As Integer) As String
            Return _inner.GetDataTypeName(ordinal)
        End Function
        ''' <summary>
        ''' The schema table comes straight from SQLite and does not pass through the type changes
        ''' that GetValue and GetFieldType make, so its column types follow SQLite's mapping rather
        ''' than SQL CE's.
        ''' </summary>
        Public Overrides Function GetSchemaTable() As DataTable
            Return _inner.GetSchemaTable()
        End Function
        Public Overrides Function IsDBNull(ordinal As Integer) As Boolean
            Return _inner.IsDBNull(ordinal)
        End Function
        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me)
        End Function
        Public Overrides Function GetBoolean(ordinal As Integer) As Boolean
            Return CBool(GetValue(ordinal))
        End Function
        Public Overrides Function GetByte(ordinal As Integer) As Byte
            Return CByte(GetValue(ordinal))
        End Function
        Public Overrides Function GetBytes(ordinal As Integer, dataOffset As Long, buffer() As Byte, bufferOffset As Integer, length As Integer) As Long
            Return _inner.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function
        Public Overrides Function GetChar(ordinal As Integer) As Char
            Return _inner.GetChar(ordinal)
        End Function
        Public Overrides Function GetChars(ordinal As Integer, dataOffset As Long, buffer() As Char, bufferOffset As Integer, length As Integer) As Long
            Return _inner.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function
        Public Overrides Function GetDateTime(ordinal As Integer) As Date
            Return CDate(GetValue(ordinal))
        End Function
        Public Overrides Function GetDecimal(ordinal As Integer) As Decimal
            Return CDec(GetValue(ordinal))
        End Function
        Public Overrides Function GetDouble(ordinal As Integer) As Double
            Return CDbl(GetValue(ordinal))
        End Function
        Public Overrides Function GetFloat(ordinal As Integer) As Single
            Return CSng(GetValue(ordinal))
        End Function
        Public Overrides Function GetGuid(ordinal As Integer) As Guid
            Return _inner.GetGuid(ordinal)
        End Function
        Public Overrides Function GetInt16(ordinal As Integer) As Short
            Return CShort(GetValue(ordinal))
        End Function
        Public Overrides Function GetInt32(ordinal As Integer) As Integer
            Return CInt(GetValue(ordinal))
        End Function
        Public Overrides Function GetInt64(ordinal As Integer) As Long
            Return CLng(GetValue(ordinal))
        End Function
        Public Overrides Function GetString(ordinal As Integer) As String
            Return CStr(GetValue(ordinal))
        End Function
    End Class

    ''' <summary>Fill comes from DbDataAdapter, reading through SqlCeDataReader.</summary>
    Public Class SqlCeDataAdapter
        Inherits DbDataAdapter

        Public Sub New()
        End Sub

        Public Sub New(selectCommand As SqlCeCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Shadows Property SelectCommand As SqlCeCommand
            Get
                Return CType(MyBase.SelectCommand, SqlCeCommand)
            End Get
            Set(value As SqlCeCommand)
                MyBase.SelectCommand = value
            End Set
        End Property
    End Class

End Namespace
