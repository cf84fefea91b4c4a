' Saves the print settings shown on the form into the local SQL Server Compact database as one
' transaction, and writes nothing if any step fails. SavePrintSettings opens the shared
' _connection and first updates AppSettings.ClientDueOnInvoice. It then writes nine YES/NO rows
' into AppConfig, each keyed by a ConfigType text. For each row, a form-level existence flag
' chooses between UPDATE and INSERT. Every failure rolls back, closes the connection, logs a
' step-specific label and returns. Only a successful commit sets all nine flags to True and
' reloads the dashboard settings, so the flags stay in step with the rows actually stored.
Imports System.Data.SqlServerCe

Partial Public Class PrintSettingsForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs ten commands in a fixed order on one transaction, then commits. The ten step labels in
    ''' the log, "Printing Doc 1" to "Printing Doc 10", plus "Commit", match the "Try Update"
    ''' numbering. A new step needs its own label so failures can still be told apart.
    ''' </summary>
    Private Sub SavePrintSettings()
        ' When _isLoaded is False the method does nothing at all: no connection is opened, nothing
        ' is written and no message is shown.
        If _isLoaded Then
            ' The connection must be closed on entry, because ADO.NET throws when Open is called
            ' on an open connection. The commit path and every failure path close it again.
            _connection.Open()
            'Try Update 1
            Dim transaction As SqlCeTransaction = _connection.BeginTransaction()
            Dim updateString As String
            ' This UPDATE has no WHERE clause, so it sets ClientDueOnInvoice on every AppSettings
            ' row. If the table is empty it changes nothing and still counts as success.
            updateString = "Update AppSettings SET ClientDueOnInvoice = @ClientDueOnInvoice"
            ' The command must carry the same transaction the connection began. ADO.NET rejects a
            ' command that runs without it on a connection that has a pending local transaction.
            Using uod As New SqlCeCommand() With {
                .Transaction = transaction,
                .Connection = _connection,
                .CommandType = CommandType.Text,
                .CommandText = updateString
            }
                ' AddWithValue infers the parameter type from the runtime value of
                ' _clientDueOnInvoice, so the column type must accept whatever that field holds.
                uod.Parameters.AddWithValue("@ClientDueOnInvoice", _clientDueOnInvoice)
                Try
                    ' Only an exception counts as failure here. The returned row count is ignored,
                    ' so a statement that touches no rows lets the sequence go on.
                    uod.ExecuteNonQuery()
                Catch Eq As Exception
                    ' Rollback still runs at step 1, with nothing written yet, because it ends the
                    ' open transaction before the connection is closed.
                    Try
                        transaction.Rollback()
                    Catch ex As Exception
                        ' This path runs when the rollback itself throws. The connection is closed
                        ' so that the next save can call Open again without error.
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        ' The "RB" suffix marks a failed rollback. Only the rollback exception is
                        ' logged here; the command exception Eq from the outer catch is not
                        ' written.
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Printing Doc 1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End Try
                    ' The rollback worked, so the connection is closed before the user is told,
                    ' keeping the closed-on-entry rule the opening Open relies on.
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(Eq.ToString.Substring(0, 250), "Error", "Printing Doc 1")
                    ' Returning here skips the flag assignments at the end, so the next attempt
                    ' makes the same UPDATE-or-INSERT choice again.
                    Return
                End Try
            End Using

            'Try Update 2
            updateString = String.Empty
            ' Worked case: with _amountPaidConfigExists False and _showAmountPaid True, this
            ' inserts ('YES', 'SHOW AMOUNT PAID'). After a successful commit the flag becomes
            ' True, so the next save runs UPDATE ... WHERE ConfigType = 'SHOW AMOUNT PAID'
            ' instead.
            If _amountPaidConfigExists Then
                updateString += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                updateString += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If
            ' This block and the eight after it share one pattern: pick the statement text, bind
            ' the two parameters on the shared transaction, execute, and on any exception roll
            ' back everything written so far.
            Using uod As New SqlCeCommand()
                With uod
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = updateString
                    ' The setting is stored as the text "YES" or "NO", not as a bit, so anything
                    ' that reads ConfigValue must compare against these exact strings.
                    If _showAmountPaid Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If
                    ' ConfigType is the row key. The UPDATE form matches on it, and the INSERT
                    ' form writes it as the new row's key.
                    .Parameters.AddWithValue("@ConfigType", "SHOW AMOUNT PAID")
                End With
                Try
                    ' If the flag says the row exists but none matches, this UPDATE changes zero
                    ' rows without throwing, and the setting is not stored even though the save
                    ' reports nothing.
                    uod.ExecuteNonQuery()
                Catch Eq As Exception
                    Try
                        ' Rolling back at step 2 also undoes the AppSettings update from step 1,
                        ' because every command shares this one transaction.
                        transaction.Rollback()
                    Catch ex As Exception
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Printing Doc 2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' The message box is shown before the log entry in this path, so the entry is
                    ' written only after the user closes the box.
                    DatabaseLogging.LogEvent(Eq.ToString.Substring(0, 250), "Error", "Printing Doc 2")
                    Return
                End Try
            End Using

            'Try Update 3
            updateString = String.Empty
            ' _isOption86 chooses UPDATE or INSERT for the ENABLE MRP DISCOUNT row. It is set to
            ' True only after a successful commit.
            If _isOption86 Then
                updateString += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                updateString += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If
            Using uod As New SqlCeCommand()
                With uod
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = updateString
                    ' _enableMrpDiscount is the value written, and it is independent of the flag
                    ' that picked the statement.
                    If _enableMrpDiscount Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If
                    .Parameters.AddWithValue("@ConfigType", "ENABLE MRP DISCOUNT")
                End With
                Try
                    uod.ExecuteNonQuery()
                Catch Eq As Exception
                    Try
                        ' A failure here undoes steps 1 and 2 as well, leaving AppSettings and
                        ' AppConfig as they were before the save began.
                        transaction.Rollback()
                    Catch ex As Exception
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Printing Doc 3 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(Eq.ToString.Substring(0, 250), "Error", "Printing Doc 3")
                    Return
                End Try
            End Using

            'Try Update 4
            updateString = String.Empty
            ' _isOption88 chooses UPDATE or INSERT for the SHOW SOLD BY STAFF row, following the
            ' same rule as the other existence flags.
            If _isOption88 Then
                updateString += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                updateString += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If
            Using uod As New SqlCeCommand()
                With uod
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = updateString
                    ' _showSoldByStaff supplies the "YES"/"NO" text for the SHOW SOLD BY STAFF
                    ' key.
                    If _showSoldByStaff Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If
                    .Parameters.AddWithValue("@ConfigType", "SHOW SOLD BY STAFF")
                End With
                Try
                    uod.ExecuteNonQuery()
                Catch Eq As Exception
                    Try
                        ' A rollback at step 4 discards the three earlier writes along with this
                        ' one.
                        transaction.Rollback()
                    Catch ex As Exception
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Printing Doc 4 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(Eq.ToString.Substring(0, 250), "Error", "Printing Doc 4")
                    Return
                End Try
            End Using

            'Try Update 5
            updateString = String.Empty
            ' _mrpColumnConfigExists picks UPDATE or INSERT for the SHOW MRP COLUMN row.
            If _mrpColumnConfigExists Then
                ' If this flag is False while a SHOW MRP COLUMN row already exists, the INSERT
                ' adds a second row with the same key when the table allows it. Otherwise it
                ' throws and the whole save is rolled back.
                updateString += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                updateString += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If
            Using uod As New SqlCeCommand()
                With uod
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = updateString
                    If _showMrpColumn Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If
                    .Parameters.AddWithValue("@ConfigType", "SHOW MRP COLUMN")
                End With
                Try
                    ' A failure in this fifth command rolls back all four earlier statements
                    ' through the shared transaction.
                    uod.ExecuteNonQuery()
                Catch Eq As Exception
                    Try
                        transaction.Rollback()
                    Catch ex As Exception
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Printing Doc 5 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(Eq.ToString.Substring(0, 250), "Error", "Printing Doc 5")
                    Return
                End Try
            End Using

            'Try Update 6
            updateString = String.Empty
            ' _docPrintTypeConfigExists chooses UPDATE or INSERT for the SHOW DOC PRINT TYPE row.
            If _docPrintTypeConfigExists Then
                updateString += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                updateString += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If
            Using uod As New SqlCeCommand()
                With uod
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = updateString
                    ' _showDocPrintType becomes "YES" or "NO" for the SHOW DOC PRINT TYPE key.
                    If _showDocPrintType Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If
                    .Parameters.AddWithValue("@ConfigType", "SHOW DOC PRINT TYPE")
                End With
                Try
                    uod.ExecuteNonQuery()
                Catch Eq As Exception
                    Try
                        ' Steps 1 to 5 are all still uncommitted here, so this rollback removes
                        ' them too.
                        transaction.Rollback()
                    Catch ex As Exception
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Printing Doc 6 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(Eq.ToString.Substring(0, 250), "Error", "Printing Doc 6")
                    Return
                End Try
            End Using

            'Try Update 7
            updateString = String.Empty
            ' _isOption94 chooses UPDATE or INSERT for the PRINT DESCRIPTION row. It is reset to
            ' True with the other flags after a successful commit.
            If _isOption94 Then
                updateString += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                updateString += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If
            Using uod As New SqlCeCommand()
                With uod
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = updateString
                    If _printDescription Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If
                    .Parameters.AddWithValue("@ConfigType", "PRINT DESCRIPTION")
                End With
                Try
                    ' Each command is disposed by its Using block, but the transaction and
                    ' connection stay open until the commit or a failure path.
                    uod.ExecuteNonQuery()
                Catch Eq As Exception
                    Try
                        transaction.Rollback()
                    Catch ex As Exception
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Printing Doc 7 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(Eq.ToString.Substring(0, 250), "Error", "Printing Doc 7")
                    Return
                End Try
            End Using

            'Try Update 8
            updateString = String.Empty
            ' _mobileNumberConfigExists picks UPDATE or INSERT for the PRINT MOBILE NUMBER row.
            If _mobileNumberConfigExists Then
                ' The UPDATE touches every row whose ConfigType is PRINT MOBILE NUMBER, so a
                ' duplicate row left by an earlier INSERT is updated as well.
                updateString += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                updateString += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If
            Using uod As New SqlCeCommand()
                With uod
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = updateString
                    ' _printMobileNumber supplies the value, following the same YES/NO convention
                    ' as every AppConfig step.
                    If _printMobileNumber Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If
                    .Parameters.AddWithValue("@ConfigType", "PRINT MOBILE NUMBER")
                End With
                Try
                    uod.ExecuteNonQuery()
                Catch Eq As Exception
                    Try
                        transaction.Rollback()
                    Catch ex As Exception
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Printing Doc 8 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(Eq.ToString.Substring(0, 250), "Error", "Printing Doc 8")
                    Return
                End Try
            End Using

            'Try Update 9
            updateString = String.Empty
            ' _deliveryPriceConfigExists chooses UPDATE or INSERT for the SHOW DELIVERY PRICE row.
            If _deliveryPriceConfigExists Then
                updateString += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                updateString += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If
            Using uod As New SqlCeCommand()
                With uod
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = updateString
                    If _showDeliveryPrice Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If
                    .Parameters.AddWithValue("@ConfigType", "SHOW DELIVERY PRICE")
                End With
                Try
                    ' A failure at step 9 rolls back all eight earlier writes, so no partial set
                    ' of settings is ever committed.
                    uod.ExecuteNonQuery()
                Catch Eq As Exception
                    Try
                        transaction.Rollback()
                    Catch ex As Exception
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Printing Doc 9 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(Eq.ToString.Substring(0, 250), "Error", "Printing Doc 9")
                    Return
                End Try
            End Using

            'Try Update 10
            updateString = String.Empty
            ' _dueDateRowExists chooses UPDATE or INSERT for the PRINT DUE DATE row, which is the
            ' last AppConfig write before the commit.
            If _dueDateRowExists Then
                updateString += "Update AppConfig SET ConfigValue = @ConfigValue WHERE ConfigType = @ConfigType"
            Else
                updateString += "INSERT INTO AppConfig (ConfigValue, ConfigType) VALUES (@ConfigValue, @ConfigType)"
            End If
            Using uod As New SqlCeCommand()
                With uod
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = updateString
                    If _printDueDate Then
                        .Parameters.AddWithValue("@ConfigValue", "YES")
                    Else
                        .Parameters.AddWithValue("@ConfigValue", "NO")
                    End If
                    ' The PRINT DUE DATE key is written with _printDueDate's "YES"/"NO" value.
                    .Parameters.AddWithValue("@ConfigType", "PRINT DUE DATE")
                End With
                Try
                    uod.ExecuteNonQuery()
                Catch Eq As Exception
                    Try
                        transaction.Rollback()
                    Catch ex As Exception
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Printing Doc 10 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return
                    End Try
                    If _connection.State = ConnectionState.Open Then
                        _connection.Close()
                    End If
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    DatabaseLogging.LogEvent(Eq.ToString.Substring(0, 250), "Error", "Printing Doc 10")
                    ' This is the last step's failure exit. Reaching the commit below means all
                    ' ten statements ran without throwing.
                    Return
                End Try
            End Using

            Try
                ' CommitMode.Immediate makes SQL Server Compact flush the changes to the database
                ' file at commit, rather than leaving them for a later background flush.
                transaction.Commit(CommitMode.Immediate)
            Catch Eq As Exception
                ' If the commit throws, the transaction is disposed rather than rolled back
                ' explicitly, and the existence flags are left unchanged.
                transaction.Dispose()
                If _connection.State = ConnectionState.Open Then
                    _connection.Close()
                End If
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                DatabaseLogging.LogEvent(Eq.ToString.Substring(0, 250), "Error", "Printing Doc Commit")
                Return
            End Try
            ' On success the connection is closed here, so it is closed again for the next call's
            ' Open.
            If _connection.State = ConnectionState.Open Then
                _connection.Close()
            End If
            ' Every row written in steps 2 to 10 now exists. Setting all nine flags to True makes
            ' the next save use UPDATE for each one instead of inserting duplicates.
            _amountPaidConfigExists = True
            _isOption86 = True
            _isOption88 = True
            _mrpColumnConfigExists = True
            _docPrintTypeConfigExists = True
            _isOption94 = True
            _mobileNumberConfigExists = True
            _deliveryPriceConfigExists = True
            _dueDateRowExists = True
            ' This line is reached only after a successful commit, so the dashboard reloads its
            ' settings only when the new values are actually stored.
            My.Forms.DashboardForm.LoadSettings()
        End If
    End Sub
End Class
