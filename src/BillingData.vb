' Keeps shared billing state and a SQL Server Compact connection, whose connection string and
' settings all come from NumericTypes.Execute called with fixed numeric codes.
Imports System.Data.SqlServerCe

Partial Module BillingData
    Dim _connection As New SqlCeConnection(GetConnectionString())
    Dim TextBuffer As String = String.Empty
    Dim SecondaryText As String = String.Empty
    Friend PrinterTable As DataTable = New DataTable()
    Friend IsReady As Boolean = False
    Friend ComponentCode As String = "COMP001"
    Friend FlagValue As Object = False
    Public Sub ResetConnection()
        ' Re-reads the connection string on each call, so the new connection uses whatever it
        ' returns now.
        _connection = New SqlCeConnection(GetConnectionString())
    End Sub

    Public Function GetConnectionString() As String
        Return CStr(New NumericTypes().Execute(Nothing, 1310182))
    End Function

    Public Function GetRemoteSetting() As String
        Return CStr(New NumericTypes().Execute(Nothing, 2200392))
    End Function

    Public Function GetSettingValue(ByVal key As String) As String
        ' The key goes in as the only argument element; the other getters pass Nothing.
        Return CStr(New NumericTypes().Execute(New Object() {key}, 2282265))
    End Function

End Module
