' Upgrades the SQL Server Compact database schema to version 3 and then hands off to the version 4
' upgrade. ApplySchemaUpgrades opens the shared _connection and starts one transaction. It runs
' fourteen statements in fixed order on that connection: column additions across several tables,
' two seed rows in BarcodeTemplates, and finally the DatabaseVer stamp. Each statement has the
' same error handling: roll back, log, tell the user, quit the application. Only when every
' statement succeeds is the transaction committed, the connection closed and UpgradeToVersion4
' called, so the version steps run strictly one after another.
Imports System.Data.SqlServerCe

Partial Public Class DatabaseUpgradeForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the version 3 changes as one all-or-nothing unit and returns nothing. Success is
    ''' signalled only by reaching UpgradeToVersion4 at the end. Any failing statement ends the
    ''' whole program instead of returning to the caller.
    ''' </summary>
    Private Sub ApplySchemaUpgrades()
        Dim iQuery As String
        ' First step: adds a nullable ProductCode column. Because it is nullable, existing
        ' ProductMaster rows stay valid without a default value.
        iQuery = "ALTER TABLE [ProductMaster] ADD [ProductCode] nvarchar(50) NULL"
        ' _connection is expected to be closed on entry, since ADO.NET throws when Open is called
        ' on a connection that is already open.
        _connection.Open()
        ' This one transaction is shared by every statement below, which is what lets a single
        ' rollback discard all earlier steps when a later step fails.
        Dim oTransaction As SqlCeTransaction = _connection.BeginTransaction()
        Using s As New SqlCeConnection(_connectionString)
            Using Cmd As New SqlCeCommand
                ' Every command is enlisted in the shared transaction. Without this, its change
                ' would not be covered by the later Commit or Rollback.
                Cmd.Transaction = oTransaction
                ' The transaction belongs to _connection, so each command must run on that same
                ' connection for the enlistment above to be accepted.
                Cmd.Connection = _connection
                Cmd.CommandType = CommandType.Text
                Cmd.CommandText = iQuery
                Try
                    ' DDL returns no rows, so ExecuteNonQuery is used. The row count it returns is
                    ' not needed for any step in this method.
                    Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        ' Rolling back here undoes everything run so far in the shared
                        ' transaction. For example, a failure at step 3.5 also discards the
                        ' columns added by steps 3.1 to 3.4.
                        oTransaction.Rollback()
                    Catch ex2 As Exception
                        ' This branch runs only when the rollback itself fails. It logs the
                        ' rollback exception, trimmed to its first 250 characters, under a tag
                        ' ending in RB, so the log shows that the database state after the failure
                        ' is uncertain.
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 3.1 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ' Application.Exit only asks the message loops to close and then returns.
                        ' The Exit Sub that follows is what actually stops the remaining
                        ' statements from running.
                        Application.Exit()
                        Exit Sub
                    End Try

                    ' After a successful rollback the connection is closed before the program
                    ' quits. The State check avoids calling Close on a connection that is already
                    ' closed.
                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    ' Logs the original statement failure, not the rollback, with a tag naming the
                    ' step number. This lets the log point to the exact statement that broke the
                    ' upgrade.
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 3.1")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Application.Exit()
                    Exit Sub
                End Try
            End Using
        End Using
        ' Step 3.2 starts the price columns on StockSerials. MinSalePrice, SalePrice and MRP use
        ' numeric(18,2), so values keep two decimal places, such as 149.50. Each is nullable, so
        ' existing serial rows need no value.
        iQuery = "ALTER TABLE [StockSerials] ADD [MinSalePrice] numeric(18,2) NULL"
        Using s As New SqlCeConnection(_connectionString)
            Using Cmd As New SqlCeCommand
                ' Each block repeats the same enlistment and connection binding. When adding a new
                ' step, copy the whole block, including both Exit Sub paths, and give the log tags
                ' the next step number.
                Cmd.Transaction = oTransaction
                Cmd.Connection = _connection
                Cmd.CommandType = CommandType.Text
                Cmd.CommandText = iQuery
                Try
                    Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        oTransaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 3.2 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade 3.2 Save")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Application.Exit()
                    Exit Sub
                End Try
            End Using
        End Using
        ' Step 3.3 adds SalePrice to StockSerials with the same precision and nullability as
        ' MinSalePrice.
        iQuery = "ALTER TABLE [StockSerials] ADD [SalePrice] numeric(18,2) NULL"
        Using s As New SqlCeConnection(_connectionString)
            Using Cmd As New SqlCeCommand
                Cmd.Transaction = oTransaction
                Cmd.Connection = _connection
                Cmd.CommandType = CommandType.Text
                Cmd.CommandText = iQuery
                Try
                    Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        oTransaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 3.3 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade 3.3 Save")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Application.Exit()
                    Exit Sub
                End Try
            End Using
        End Using
        ' Step 3.4 adds MRP to StockSerials. Steps 3.8 to 3.11 add a column of the same name and
        ' type to four particulars tables.
        iQuery = "ALTER TABLE [StockSerials] ADD [MRP] numeric(18,2) NULL"
        Using s As New SqlCeConnection(_connectionString)
            Using Cmd As New SqlCeCommand
                Cmd.Transaction = oTransaction
                Cmd.Connection = _connection
                Cmd.CommandType = CommandType.Text
                Cmd.CommandText = iQuery
                Try
                    Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        oTransaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 3.4 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade 3.4 Save")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Application.Exit()
                    Exit Sub
                End Try
            End Using
        End Using
        ' Step 3.5 adds a nullable nvarchar(2500) ZPLTemplate column to BarcodeTemplates. The two
        ' seed rows inserted next do not fill it, so both leave it NULL.
        iQuery = "ALTER TABLE [BarcodeTemplates] ADD [ZPLTemplate] nvarchar(2500) NULL"
        Using s As New SqlCeConnection(_connectionString)
            Using Cmd As New SqlCeCommand
                Cmd.Transaction = oTransaction
                Cmd.Connection = _connection
                Cmd.CommandType = CommandType.Text
                Cmd.CommandText = iQuery
                Try
                    Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        oTransaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 3.5 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade 3.5 Save")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Application.Exit()
                    Exit Sub
                End Try
            End Using
        End Using
        ' Step 3.6 seeds a complete label layout row. Every size, position, font and text column
        ' is given, and the text columns carry the #PRINTNAME#, #SALEPRICE# and #COMPANYNAME#
        ' placeholders. Because this is a plain INSERT with no existence check, it runs inside the
        ' same transaction as the schema changes, so a later failure removes the row again rather
        ' than leaving a partial upgrade.
        iQuery = "INSERT INTO BarcodeTemplates (TemplateName, Width, Height, HeaderFontSize, HeaderFontStyle, HeaderYPosition, HeaderHeight, BarcodeHeight, BarcodeWidth, BarcodeYPosition, BarcodeLabelYPosition, BarcodeLabelFontSize, BarcodeLabelHeight, Line1FontSize, Line1FontStyle, Line1YPosition, Line1Height, Line2FontSize, Line2FontStyle, Line2YPosition, Line2Height, HeaderText, Line1Text, Line2Text) VALUES ('65 Labels (38 x 21 mm)', '144', '79', '10', 'Bold', '0', '18', '20', '140', '20', '40', '6', '15', '9', 'Bold', '48', '18', '10', 'Regular', '62', '18', '#PRINTNAME#', 'SALE PRICE : #SALEPRICE#', '#COMPANYNAME#')"
        Using s As New SqlCeConnection(_connectionString)
            Using Cmd As New SqlCeCommand
                Cmd.Transaction = oTransaction
                Cmd.Connection = _connection
                Cmd.CommandType = CommandType.Text
                Cmd.CommandText = iQuery
                Try
                    Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        oTransaction.Rollback()
                    Catch ex2 As Exception
                        ' Same handling as the earlier blocks, with tags 3.6 RB and 3.6 Save
                        ' identifying this insert in the log.
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 3.6 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade 3.6 Save")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Application.Exit()
                    Exit Sub
                End Try
            End Using
        End Using
        ' Step 3.7 seeds a second row, named ZPL TEMPLATE 1, that sets only the name and the three
        ' placeholder text columns. Every other column, including the new ZPLTemplate column, is
        ' left to the table's defaults or NULL.
        iQuery = "INSERT INTO BarcodeTemplates (TemplateName, HeaderText, Line1Text, Line2Text) VALUES ('ZPL TEMPLATE 1', '#PRINTNAME#', 'SALE PRICE : #SALEPRICE#', '#COMPANYNAME#')"
        Using s As New SqlCeConnection(_connectionString)
            Using Cmd As New SqlCeCommand
                Cmd.Transaction = oTransaction
                Cmd.Connection = _connection
                Cmd.CommandType = CommandType.Text
                Cmd.CommandText = iQuery
                Try
                    Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        oTransaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 3.7 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade 3.7 Save")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Application.Exit()
                    Exit Sub
                End Try
            End Using
        End Using
        ' Step 3.8 adds MRP to TmpDocumentParticulars, matching the numeric(18,2) column just
        ' added to StockSerials.
        iQuery = "ALTER TABLE [TmpDocumentParticulars] ADD [MRP] numeric(18,2) NULL"
        Using s As New SqlCeConnection(_connectionString)
            Using Cmd As New SqlCeCommand
                Cmd.Transaction = oTransaction
                Cmd.Connection = _connection
                Cmd.CommandType = CommandType.Text
                Cmd.CommandText = iQuery
                Try
                    Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        oTransaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 3.8 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade 3.8 Save")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Application.Exit()
                    Exit Sub
                End Try
            End Using
        End Using
        ' Step 3.9 adds the same nullable MRP column to SaleInvoiceParticulars.
        iQuery = "ALTER TABLE [SaleInvoiceParticulars] ADD [MRP] numeric(18,2) NULL"
        Using s As New SqlCeConnection(_connectionString)
            Using Cmd As New SqlCeCommand
                Cmd.Transaction = oTransaction
                Cmd.Connection = _connection
                Cmd.CommandType = CommandType.Text
                Cmd.CommandText = iQuery
                Try
                    Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        oTransaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 3.9 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade 3.9 Save")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Application.Exit()
                    Exit Sub
                End Try
            End Using
        End Using
        ' Step 3.10 adds MRP to QuotationParticulars. The step numbers continue past 3.9 to 3.10
        ' in the log tags, so tags compare as text, not as decimals.
        iQuery = "ALTER TABLE [QuotationParticulars] ADD [MRP] numeric(18,2) NULL"
        Using s As New SqlCeConnection(_connectionString)
            Using Cmd As New SqlCeCommand
                Cmd.Transaction = oTransaction
                Cmd.Connection = _connection
                Cmd.CommandType = CommandType.Text
                Cmd.CommandText = iQuery
                Try
                    Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        oTransaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 3.10 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade 3.10 Save")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Application.Exit()
                    Exit Sub
                End Try
            End Using
        End Using
        ' Step 3.11 adds MRP to PerformaInvParticulars, the last of the particulars tables to get
        ' the column.
        iQuery = "ALTER TABLE [PerformaInvParticulars] ADD [MRP] numeric(18,2) NULL"
        Using s As New SqlCeConnection(_connectionString)
            Using Cmd As New SqlCeCommand
                Cmd.Transaction = oTransaction
                Cmd.Connection = _connection
                Cmd.CommandType = CommandType.Text
                Cmd.CommandText = iQuery
                Try
                    Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        oTransaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 3.11 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade 3.11 Save")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Application.Exit()
                    Exit Sub
                End Try
            End Using
        End Using
        ' Step 3.12 adds a nullable nvarchar(500) AutoSavedDelTerms column to AppSettings. The row
        ' count of AppSettings is not changed, only its shape.
        iQuery = "ALTER TABLE [AppSettings] ADD [AutoSavedDelTerms] nvarchar(500) NULL"
        Using s As New SqlCeConnection(_connectionString)
            Using Cmd As New SqlCeCommand
                Cmd.Transaction = oTransaction
                Cmd.Connection = _connection
                Cmd.CommandType = CommandType.Text
                Cmd.CommandText = iQuery
                Try
                    Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        oTransaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 3.12 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade 3.12 Save")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Application.Exit()
                    Exit Sub
                End Try
            End Using
        End Using
        ' Step 3.13 adds a nullable nvarchar(100) SoldBy column to TmpDocuments.
        iQuery = "ALTER TABLE [TmpDocuments] ADD [SoldBy] nvarchar(100) NULL"
        Using s As New SqlCeConnection(_connectionString)
            Using Cmd As New SqlCeCommand
                Cmd.Transaction = oTransaction
                Cmd.Connection = _connection
                Cmd.CommandType = CommandType.Text
                Cmd.CommandText = iQuery
                Try
                    Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        oTransaction.Rollback()
                    Catch ex2 As Exception
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 3.13 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade 3.13 Save")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Application.Exit()
                    Exit Sub
                End Try
            End Using
        End Using
        ' The version stamp is deliberately the last statement in the transaction. DatabaseVer
        ' reads 3 only if all thirteen earlier steps succeeded. With no WHERE clause, every
        ' AppSettings row is stamped.
        iQuery = "Update AppSettings SET DatabaseVer = '3'"
        Using s As New SqlCeConnection(_connectionString)
            Using Cmd As New SqlCeCommand
                Cmd.Transaction = oTransaction
                Cmd.Connection = _connection
                Cmd.CommandType = CommandType.Text
                Cmd.CommandText = iQuery
                Try
                    Cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Try
                        oTransaction.Rollback()
                    Catch ex2 As Exception
                        ' A failure at this point still rolls back every schema change above, so
                        ' the database never ends up stamped as version 3 while missing columns.
                        DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 3.14 RB")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try

                    If _connection.State = ConnectionState.Open Then _connection.Close()
                    DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade 3.14 Save")
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Application.Exit()
                    Exit Sub
                End Try
            End Using
        End Using
        ' Commit is reached only after all fourteen statements succeed, because every failure path
        ' exits the method first. CommitMode.Immediate makes SQL Server Compact flush the
        ' committed changes to the database file right away instead of deferring the write.
        oTransaction.Commit(CommitMode.Immediate)
        ' The shared connection is closed before moving on, so the next upgrade step finds it
        ' closed, the same state this method expects on entry.
        _connection.Close()
        ' Chains straight into the version 4 upgrade. Version 4 changes are applied only on top of
        ' a committed version 3 schema, and a failure in any step above prevents this call by
        ' quitting the application.
        UpgradeToVersion4()
    End Sub

End Class
