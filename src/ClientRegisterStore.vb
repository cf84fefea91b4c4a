' Fills in a client's address, GSTIN and e-mail in ClientRegister only where the stored value is
' missing or empty and a non-empty new value is supplied, so this code never overwrites existing
' details. One read on the module's shared connection finds which fields are already filled. Each
' needed update then runs on its own connection and transaction, in the order address, GSTIN,
' e-mail. RefreshConnection rebuilds the shared connection so that later reads use the connection
' string current at that time.
Imports System.Data.SqlServerCe

Module ClientRegisterStore

    ''' <summary>
    ''' Built from GetConnectionString when the module is first used. Only the read in
    ''' UpdateClientDetails uses it, opening and closing it around that read.
    ''' </summary>
    Dim _connection As New SqlCeConnection(GetConnectionString())

    Public Sub RefreshConnection()
        _connection = New SqlCeConnection(GetConnectionString())
    End Sub

    ''' <summary>
    ''' Empty new values are ignored, as are fields that already hold a non-empty value. For
    ''' example, a stored NULL address with a new address "X" is updated, while a stored "12 Main"
    ''' is left as it is.
    ''' </summary>
    Public Sub UpdateClientDetails(ByVal lvClientId As String, ByVal lvAddress As String, ByVal lvEmail As String, ByVal lvGst As String)

        ' VB string comparison treats Nothing as empty, so a Nothing client id also skips the
        ' whole method.
        If lvClientId <> String.Empty Then

            Dim check_Address, check_Email, check_Gst As Boolean
            check_Address = False
            check_Email = False
            check_Gst = False

            ' Opened before the Try, so a failure to open reaches the caller and no update runs;
            ' once the connection is open, the Finally closes it even if the read fails.
            _connection.Open()
            Try
            Dim lvSq As String = "Select Address, GSTIN, EmailId from ClientRegister where ClientId = @ClientId"
            Dim lvSq_c As New SqlCeCommand(lvSq, _connection)
            lvSq_c.Parameters.AddWithValue("ClientId", lvClientId)
            Dim lvSq_D As SqlCeDataReader = lvSq_c.ExecuteReader()
            ' With no matching row (unknown id) all three flags stay False, and the
            ' updates below still run; they match on ClientId alone.
            If lvSq_D.Read() Then
                ' A field counts as filled only if it passes both the DBNull check and the
                ' empty-string check; a value of spaces still counts as filled and blocks the
                ' update.
                If lvSq_D("Address") IsNot DBNull.Value Then
                    If Not lvSq_D("Address") = "" Then
                        check_Address = True
                    End If
                End If
                If lvSq_D("GSTIN") IsNot DBNull.Value Then
                    If Not lvSq_D("GSTIN") = "" Then
                        check_Gst = True
                    End If
                End If
                If lvSq_D("EmailId") IsNot DBNull.Value Then
                    If Not lvSq_D("EmailId") = "" Then
                        check_Email = True
                    End If
                End If

            End If

            lvSq_D.Close()
            Finally
                _connection.Close()
            End Try

            If lvAddress <> String.Empty And check_Address = False Then
                ' Each update gets its own connection and transaction, so it commits independently
                ' of the others.
                Using lvConnection As New SqlCeConnection(GetConnectionString())
                    lvConnection.Open()
                    Dim lvSqlTrans As SqlCeTransaction = lvConnection.BeginTransaction()
                    Using lvSqlCeCommand As New SqlCeCommand
                        lvSqlCeCommand.Transaction = lvSqlTrans
                        lvSqlCeCommand.Connection = lvConnection

                        lvSqlCeCommand.CommandType = CommandType.Text
                        lvSqlCeCommand.CommandText = "UPDATE ClientRegister SET Address = @Address WHERE ClientId = @ClientId"

                        With lvSqlCeCommand
                            .Parameters.AddWithValue("@Address", lvAddress)
                            .Parameters.AddWithValue("@ClientId", lvClientId)
                        End With
                        Try
                            ' Commit with CommitMode.Immediate flushes the change to the database
                            ' file before returning.
                            lvSqlCeCommand.ExecuteNonQuery() : lvSqlTrans.Commit(CommitMode.Immediate) : lvConnection.Close()
                        Catch ex As Exception
                            ' On failure the address change is rolled back and the method exits,
                            ' so the GSTIN and e-mail updates are not attempted.
                            lvSqlTrans.Rollback()
                            lvConnection.Close()
                            Exit Sub
                        End Try
                    End Using
                End Using

            End If

            If lvGst <> String.Empty And check_Gst = False Then
                Using lvConnection As New SqlCeConnection(GetConnectionString())
                    lvConnection.Open()
                    Dim lvSqlTrans As SqlCeTransaction = lvConnection.BeginTransaction()
                    Using lvSqlCeCommand As New SqlCeCommand
                        lvSqlCeCommand.Transaction = lvSqlTrans
                        lvSqlCeCommand.Connection = lvConnection

                        lvSqlCeCommand.CommandType = CommandType.Text
                        lvSqlCeCommand.CommandText = "UPDATE ClientRegister SET GSTIN = @GSTIN WHERE ClientId = @ClientId"

                        With lvSqlCeCommand
                            .Parameters.AddWithValue("@GSTIN", lvGst)
                            .Parameters.AddWithValue("@ClientId", lvClientId)
                        End With
                        Try
                            lvSqlCeCommand.ExecuteNonQuery() : lvSqlTrans.Commit(CommitMode.Immediate) : lvConnection.Close()
                        Catch ex As Exception
                            ' Rolls back only the GSTIN change; an address update committed above
                            ' stays, and the e-mail update is skipped.
                            lvSqlTrans.Rollback()
                            lvConnection.Close()
                            Exit Sub
                        End Try
                    End Using
                End Using

            End If

            If lvEmail <> String.Empty And check_Email = False Then
                Using lvConnection As New SqlCeConnection(GetConnectionString())
                    lvConnection.Open()
                    Dim lvSqlTrans As SqlCeTransaction = lvConnection.BeginTransaction()
                    Using lvSqlCeCommand As New SqlCeCommand
                        lvSqlCeCommand.Transaction = lvSqlTrans
                        lvSqlCeCommand.Connection = lvConnection

                        lvSqlCeCommand.CommandType = CommandType.Text
                        lvSqlCeCommand.CommandText = "UPDATE ClientRegister SET EmailId = @Email WHERE ClientId = @ClientId"

                        With lvSqlCeCommand
                            .Parameters.AddWithValue("@Email", lvEmail)
                            .Parameters.AddWithValue("@ClientId", lvClientId)
                        End With
                        Try
                            ' Exit Sub here only ends the method slightly early, since the e-mail
                            ' update is the last step.
                            lvSqlCeCommand.ExecuteNonQuery() : lvSqlTrans.Commit(CommitMode.Immediate) : lvConnection.Close() : Exit Sub

                        Catch ex As Exception
                            lvSqlTrans.Rollback()
                            lvConnection.Close()
                            Exit Sub
                        End Try
                    End Using
                End Using
            End If
        End If

    End Sub
End Module
