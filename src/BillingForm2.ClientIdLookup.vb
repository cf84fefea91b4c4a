' Looks up a client's id in ClientRegister by mobile number and full name, ignoring deleted rows,
' and returns it as text, or an empty string when no row matches or the id is null.
Partial Class BillingForm2
    Inherits System.Windows.Forms.Form

    Public Function GetClientId(ByVal clientName As String, ByVal mobileNo As String) As Object
        Dim clientId As String
        ' The shared connection must be closed on entry, because this method opens it itself.
        _connection.Open()
        clientId = String.Empty
        Dim query As String = "Select ClientId from ClientRegister where MobileNo = @MobileNo and FullName = @FullName and Deleted = 0"
        Dim command As New SqlServerCe.SqlCeCommand(query, _connection)
        command.Parameters.AddWithValue("@MobileNo", mobileNo)
        command.Parameters.AddWithValue("@FullName", clientName)
        Dim reader As SqlServerCe.SqlCeDataReader = command.ExecuteReader()
        ' Only the first matching row is read.
        If (reader.Read.Equals(True)) Then
            If (reader.Item("ClientId") IsNot System.DBNull.Value) Then
                clientId = reader.Item("ClientId").ToString
            Else
                clientId = String.Empty
            End If
        Else
            clientId = String.Empty
        End If
        reader.Close()
        _connection.Close()
        Return clientId
    End Function

End Class
