' Upgrades the SQL Server Compact database schema in three chained steps, and each step ends by
' writing its new number into AppSettings.DatabaseVer. UpgradeDatabaseTo7 adds nullable price,
' expiry, quantity and price-category columns to several tables. UpgradeDatabaseTo8 changes the
' quantity and price column types on the purchase and purchase-return detail tables, and
' UpgradeDatabaseTo9 sets the purchase order ID format. Each method calls the next, and the chain
' ends in UpgradeToVersion10. Every method opens the shared _connection, runs its statements in
' one SqlCeTransaction, commits and closes the connection, so each expects the connection to be
' closed on entry. Any failed statement leads to a rollback, a log entry, a message box and
' Application.Exit, which stops the chain at that point.
Imports System.Data.SqlServerCe

Partial Public Class DatabaseUpgradeForm2
    Inherits Form

#Region "Version Update"

    ''' <summary>
    ''' Runs the version 7 statements one by one, each in its own Try block. A failure at step n is
    ''' logged with tag 7.n, so the SalePrice3 column on StockSerials reports as 7.5.
    ''' </summary>
    Private Sub UpgradeDatabaseTo7()

        ' The connection must be closed here, because Open on an already open connection throws.
        ' Each method here closes it before calling the next, which opens it again.
        _connection.Open()
        Dim qStr As String
        Dim Trans As SqlCeTransaction
        ' One transaction spans every statement below, including the DatabaseVer update, so the
        ' version number is only committed together with the schema changes.
        Trans = _connection.BeginTransaction()

        ' The column is added as NULL so that it can go into a table that already holds rows;
        ' existing products read NULL in SalePrice2. numeric(18,2) allows up to 18 digits with 2
        ' after the point, such as 1234.50.
        qStr = "ALTER TABLE [ProductMaster] ADD [SalePrice2] numeric(18,2) NULL"
        Using GlobalDBConnection As New SqlCeConnection(_connectionString)

            Using Updatecmd As SqlCeCommand = New SqlCeCommand()
                ' Enlisting the command in Trans ties its work to the commit or rollback at the
                ' end of this method.
                Updatecmd.Transaction = Trans
                ' The command runs on _connection, the connection Trans was begun on, so the
                ' statement and the transaction share one session.
                Updatecmd.Connection = _connection
                Updatecmd.CommandType = CommandType.Text
                Updatecmd.CommandText = qStr
                Try
                    Updatecmd.ExecuteNonQuery()
                Catch Ex As Exception
                    Try
                        ' The rollback is tried first so that the transaction has ended before the
                        ' connection is closed and the error is reported.
                        Trans.Rollback()

                    Catch ex1 As Exception
                        ' The RB tag marks a failure of the rollback itself. The Save tag is used
                        ' when the statement failed and the rollback succeeded.
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 7.1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ' Application.Exit asks the message loops to close and then returns to
                        ' this code. The Return that follows is what keeps the remaining
                        ' statements and the next upgrade method from running.
                        Application.Exit()
                        Return
                    End Try

                    ' This line is reached only after a successful rollback. The state check skips
                    ' the close when the connection is no longer open.
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    ' Math.Min caps the logged text at 250 characters and lets a shorter text
                    ' through whole; a 120-character message is logged entirely.
                    DatabaseLogging.LogEvent(Ex.ToString.Substring(0, Math.Min(250, Ex.ToString.Length)), "Error", "Upgrade Save 7.1")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Application.Exit()
                    Return
                End Try

            End Using
        End Using

        ' This repeats the pattern of step 7.1 for the third price column on ProductMaster. Only
        ' the SQL text and the log tags differ between blocks.
        qStr = "ALTER TABLE [ProductMaster] ADD [SalePrice3] numeric(18,2) NULL"
        Using GlobalDBConnection As New SqlCeConnection(_connectionString)

            Using Updatecmd As SqlCeCommand = New SqlCeCommand()
                Updatecmd.Transaction = Trans
                Updatecmd.Connection = _connection
                Updatecmd.CommandType = CommandType.Text
                Updatecmd.CommandText = qStr
                Try
                    Updatecmd.ExecuteNonQuery()
                Catch Ex As Exception
                    Try
                        Trans.Rollback()

                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 7.2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Return
                    End Try

                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(Ex.ToString.Substring(0, 250), "Error", "Upgrade 7.2 Save")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Application.Exit()
                    Return
                End Try

            End Using
        End Using

        ' A bit column holds 0, 1 or NULL, and NULL is what every existing product row receives.
        qStr = "ALTER TABLE [ProductMaster] ADD [PrintExpiry] bit NULL"
        Using GlobalDBConnection As New SqlCeConnection(_connectionString)

            Using Updatecmd As SqlCeCommand = New SqlCeCommand()
                Updatecmd.Transaction = Trans
                Updatecmd.Connection = _connection
                Updatecmd.CommandType = CommandType.Text
                Updatecmd.CommandText = qStr
                Try
                    Updatecmd.ExecuteNonQuery()
                Catch Ex As Exception
                    Try
                        Trans.Rollback()

                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 7.3 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Return
                    End Try

                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(Ex.ToString.Substring(0, 250), "Error", "Upgrade 7.3 Save")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Application.Exit()
                    Return
                End Try

            End Using
        End Using

        ' StockSerials receives the same SalePrice2 and SalePrice3 columns as ProductMaster, with
        ' the same numeric(18,2) precision.
        qStr = "ALTER TABLE [StockSerials] ADD [SalePrice2] numeric(18,2) NULL"
        Using GlobalDBConnection As New SqlCeConnection(_connectionString)

            Using Updatecmd As SqlCeCommand = New SqlCeCommand()
                Updatecmd.Transaction = Trans
                Updatecmd.Connection = _connection
                Updatecmd.CommandType = CommandType.Text
                Updatecmd.CommandText = qStr
                Try
                    Updatecmd.ExecuteNonQuery()
                Catch Ex As Exception
                    Try
                        Trans.Rollback()

                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 7.4 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Return
                    End Try

                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(Ex.ToString.Substring(0, 250), "Error", "Upgrade 7.4 Save")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Application.Exit()
                    Return
                End Try

            End Using
        End Using

        qStr = "ALTER TABLE [StockSerials] ADD [SalePrice3] numeric(18,2) NULL"
        Using GlobalDBConnection As New SqlCeConnection(_connectionString)

            Using Updatecmd As SqlCeCommand = New SqlCeCommand()
                Updatecmd.Transaction = Trans
                Updatecmd.Connection = _connection
                Updatecmd.CommandType = CommandType.Text
                Updatecmd.CommandText = qStr
                Try
                    Updatecmd.ExecuteNonQuery()
                Catch Ex As Exception
                    Try
                        Trans.Rollback()

                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 7.5 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Return
                    End Try

                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(Ex.ToString.Substring(0, 250), "Error", "Upgrade 7.5 Save")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Application.Exit()
                    Return
                End Try

            End Using
        End Using

        ' ExpiryDate is added to StockSerials here, and in steps 7.9 and 7.10 to the sale invoice
        ' and sale return detail tables, all as nullable datetime.
        qStr = "ALTER TABLE [StockSerials] ADD [ExpiryDate] datetime NULL"
        Using GlobalDBConnection As New SqlCeConnection(_connectionString)

            Using Updatecmd As SqlCeCommand = New SqlCeCommand()
                Updatecmd.Transaction = Trans
                Updatecmd.Connection = _connection
                Updatecmd.CommandType = CommandType.Text
                Updatecmd.CommandText = qStr
                Try
                    Updatecmd.ExecuteNonQuery()
                Catch Ex As Exception
                    Try
                        Trans.Rollback()

                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 7.6 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Return
                    End Try

                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(Ex.ToString.Substring(0, 250), "Error", "Upgrade 7.6 Save")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Application.Exit()
                    Return
                End Try

            End Using
        End Using

        ' Qty uses numeric(18,2), so a quantity can carry two decimal places, such as 2.75.
        qStr = "ALTER TABLE [StockSerials] ADD [Qty] numeric(18,2) NULL"
        Using GlobalDBConnection As New SqlCeConnection(_connectionString)

            Using Updatecmd As SqlCeCommand = New SqlCeCommand()
                Updatecmd.Transaction = Trans
                Updatecmd.Connection = _connection
                Updatecmd.CommandType = CommandType.Text
                Updatecmd.CommandText = qStr
                Try
                    Updatecmd.ExecuteNonQuery()
                Catch Ex As Exception
                    Try
                        Trans.Rollback()

                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 7.7 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Return
                    End Try

                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(Ex.ToString.Substring(0, 250), "Error", "Upgrade 7.7 Save")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Application.Exit()
                    Return
                End Try

            End Using
        End Using

        ' PriceCategory is stored per client as text of up to 25 characters, and existing clients
        ' start with NULL.
        qStr = "ALTER TABLE [ClientRegister] ADD [PriceCategory] nvarchar(25) NULL"
        Using GlobalDBConnection As New SqlCeConnection(_connectionString)

            Using Updatecmd As SqlCeCommand = New SqlCeCommand()
                Updatecmd.Transaction = Trans
                Updatecmd.Connection = _connection
                Updatecmd.CommandType = CommandType.Text
                Updatecmd.CommandText = qStr
                Try
                    Updatecmd.ExecuteNonQuery()
                Catch Ex As Exception
                    Try
                        Trans.Rollback()

                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 7.8 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Return
                    End Try

                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(Ex.ToString.Substring(0, 250), "Error", "Upgrade 7.8 Save")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Application.Exit()
                    Return
                End Try

            End Using
        End Using

        ' The sale invoice detail table gets its own ExpiryDate column, and tag 7.9 identifies
        ' this step in the log.
        qStr = "ALTER TABLE [SaleInvoiceParticulars] ADD [ExpiryDate] datetime NULL"
        Using GlobalDBConnection As New SqlCeConnection(_connectionString)

            Using Updatecmd As SqlCeCommand = New SqlCeCommand()
                Updatecmd.Transaction = Trans
                Updatecmd.Connection = _connection
                Updatecmd.CommandType = CommandType.Text
                Updatecmd.CommandText = qStr
                Try
                    Updatecmd.ExecuteNonQuery()
                Catch Ex As Exception
                    Try
                        Trans.Rollback()

                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 7.9 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Return
                    End Try

                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(Ex.ToString.Substring(0, 250), "Error", "Upgrade 7.9 Save")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Application.Exit()
                    Return
                End Try

            End Using
        End Using

        ' This is the last schema change of version 7, tagged 7.10, and it is applied to the sale
        ' return detail table.
        qStr = "ALTER TABLE [SaleReturnParticulars] ADD [ExpiryDate] datetime NULL"
        Using GlobalDBConnection As New SqlCeConnection(_connectionString)

            Using Updatecmd As SqlCeCommand = New SqlCeCommand()
                Updatecmd.Transaction = Trans
                Updatecmd.Connection = _connection
                Updatecmd.CommandType = CommandType.Text
                Updatecmd.CommandText = qStr
                Try
                    Updatecmd.ExecuteNonQuery()
                Catch Ex As Exception
                    Try
                        Trans.Rollback()

                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 7.10 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Return
                    End Try

                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(Ex.ToString.Substring(0, 250), "Error", "Upgrade 7.10 Save")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Application.Exit()
                    Return
                End Try

            End Using
        End Using


        ' This update is written last so that DatabaseVer only reads '7' once all ten schema steps
        ' have run in this transaction. It has no WHERE clause, so every AppSettings row is set,
        ' and the value is stored as text.
        qStr = "Update AppSettings SET DatabaseVer = '7'"
        Using GlobalDBConnection As New SqlCeConnection(_connectionString)

            Using Updatecmd As SqlCeCommand = New SqlCeCommand()
                Updatecmd.Transaction = Trans
                Updatecmd.Connection = _connection
                Updatecmd.CommandType = CommandType.Text
                Updatecmd.CommandText = qStr
                Try
                    Updatecmd.ExecuteNonQuery()
                Catch Ex As Exception
                    Try
                        Trans.Rollback()

                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 7.11 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Return
                    End Try

                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(Ex.ToString.Substring(0, 250), "Error", "Upgrade 7.11 Save")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Application.Exit()
                    Return
                End Try

            End Using
        End Using

        ' CommitMode.Immediate makes SQL Server Compact flush the committed changes to the
        ' database file at commit time rather than deferring the flush. Version 7 is therefore on
        ' disk before version 8 starts.
        Trans.Commit(CommitMode.Immediate)

        ' The connection is closed so that UpgradeDatabaseTo8 can open it again without error.
        _connection.Close()

        ' A failure in version 8 or later leaves version 7 committed, with DatabaseVer set to '7'.
        UpgradeDatabaseTo8()

    End Sub

    ''' <summary>
    ''' Drives its seven statements through a loop and a Select Case instead of repeated blocks. cs
    ''' is both the step selector and the number in the log tag.
    ''' </summary>
    Private Sub UpgradeDatabaseTo8()
        ' Initialised so the variable has a value on every path the compiler sees, even though
        ' each cs from 1 to 7 has a case.
        Dim qStr As String = String.Empty
        _connection.Open()
        Dim Trans As SqlCeTransaction
        Trans = _connection.BeginTransaction()

        ' Order matters here: cs 7 writes the version, so it must stay the last pass for the
        ' version to change only after the six column changes.
        For cs As Integer = 1 To 7

            Select Case cs
                Case 1
                    ' Qty on the purchase detail table becomes nvarchar(20), a text column of up
                    ' to 20 characters.
                    qStr = "ALTER TABLE [PurchaseParticulars] ALTER COLUMN [Qty] nvarchar(20) NULL"
                Case 2
                    ' Purchase prices get three decimal places, such as 10.125, within 18 digits
                    ' in total.
                    qStr = "ALTER TABLE [PurchaseParticulars] ALTER COLUMN [PurchasePrice] numeric(18,3) NULL"
                Case 3
                    qStr = "ALTER TABLE [PurchaseParticulars] ALTER COLUMN [TotalPrice] numeric(18,3) NULL"
                Case 4
                    ' Cases 4 to 6 repeat cases 1 to 3 on the purchase return detail table, which
                    ' leaves both tables with the same column types.
                    qStr = "ALTER TABLE [PurchaseReturnParticulars] ALTER COLUMN [Qty] nvarchar(20) NULL"
                Case 5
                    qStr = "ALTER TABLE [PurchaseReturnParticulars] ALTER COLUMN [PurchasePrice] numeric(18,3) NULL"
                Case 6
                    qStr = "ALTER TABLE [PurchaseReturnParticulars] ALTER COLUMN [TotalPrice] numeric(18,3) NULL"
                Case 7
                    ' This runs in the same transaction as the six ALTER statements, so '8' is
                    ' committed only together with them.
                    qStr = "Update AppSettings SET DatabaseVer = '8'"
            End Select

            Using GlobalDBConnection As New SqlCeConnection(_connectionString)

                Using Updatecmd As SqlCeCommand = New SqlCeCommand()
                    ' Every pass enlists its new command in the one Trans begun before the loop.
                    Updatecmd.Transaction = Trans
                    Updatecmd.Connection = _connection
                    Updatecmd.CommandType = CommandType.Text
                    Updatecmd.CommandText = qStr
                    Try
                        Updatecmd.ExecuteNonQuery()
                    Catch Ex As Exception
                        Try
                            ' If the rollback succeeds, none of this method's passes are
                            ' committed.
                            Trans.Rollback()

                        Catch ex1 As Exception
                            ' With cs = 3, a failed rollback logs the tag 'Upgrade 8.3 RB', built
                            ' from the loop counter.
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 8." & cs & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            ' Return leaves the whole method, which skips the remaining loop
                            ' passes, the commit and the call to UpgradeDatabaseTo9.
                            Return
                        End Try

                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        ' The word order differs from the tag above: 'Upgrade Save 8.3' here
                        ' against 'Upgrade 8.3 RB', so log searches need both forms.
                        DatabaseLogging.LogEvent(Ex.ToString.Substring(0, 250), "Error", "Upgrade Save 8." & cs)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Return
                    End Try

                End Using
            End Using
        Next

        ' This is reached only when all seven passes succeeded, since every failure path returns.
        Trans.Commit(CommitMode.Immediate)

        _connection.Close()

        ' Called only after version 8 has been committed and the connection closed.
        UpgradeDatabaseTo9()

    End Sub

    ''' <summary>
    ''' Runs two statements in one transaction: the purchase order ID format setting, then the
    ''' version number.
    ''' </summary>
    Private Sub UpgradeDatabaseTo9()
        _connection.Open()
        Dim qStr As String
        Dim Trans As SqlCeTransaction
        Trans = _connection.BeginTransaction()

        ' The update has no WHERE clause, so every AppSettings row gets the format 'PO-SEQ', and
        ' any value already stored there is overwritten.
        qStr = "UPDATE APPSETTINGS SET POIDFormat = 'PO-SEQ'"
        Using GlobalDBConnection As New SqlCeConnection(_connectionString)

            Using Updatecmd As SqlCeCommand = New SqlCeCommand()
                Updatecmd.Transaction = Trans
                Updatecmd.Connection = _connection
                Updatecmd.CommandType = CommandType.Text
                Updatecmd.CommandText = qStr
                Try
                    Updatecmd.ExecuteNonQuery()
                Catch Ex As Exception
                    Try
                        Trans.Rollback()

                    Catch ex1 As Exception
                        ' A failed rollback is tagged 9.1 RB, while a failed update with a good
                        ' rollback is tagged 'Upgrade Save 9.1'.
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 9.1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Return
                    End Try

                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(Ex.ToString.Substring(0, 250), "Error", "Upgrade Save 9.1")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Application.Exit()
                    Return
                End Try

            End Using
        End Using


        ' Version 9 is written after the format change, so both become visible together at the
        ' commit.
        qStr = "Update AppSettings SET DatabaseVer = '9'"
        Using GlobalDBConnection As New SqlCeConnection(_connectionString)

            Using Updatecmd As SqlCeCommand = New SqlCeCommand()
                Updatecmd.Transaction = Trans
                Updatecmd.Connection = _connection
                Updatecmd.CommandType = CommandType.Text
                Updatecmd.CommandText = qStr
                Try
                    Updatecmd.ExecuteNonQuery()
                Catch Ex As Exception
                    Try
                        Trans.Rollback()

                    Catch ex1 As Exception
                        DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 9.2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Return
                    End Try

                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(Ex.ToString.Substring(0, 250), "Error", "Upgrade 9.2 Save")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Application.Exit()
                    Return
                End Try

            End Using
        End Using

        ' The immediate commit writes version 9 to the file before control moves to the version 10
        ' upgrade.
        Trans.Commit(CommitMode.Immediate)

        ' The connection is closed here, so it is left closed when UpgradeToVersion10 is called.
        _connection.Close()

        ' The chain continues beyond version 9. A failure there leaves version 9 committed.
        UpgradeToVersion10()

    End Sub


#End Region

End Class
