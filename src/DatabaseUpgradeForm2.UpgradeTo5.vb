' Upgrades the application's SQL Server Compact database to schema version 5 by running thirteen
' SQL statements in a fixed order inside one transaction on the shared _connection field. The
' statements add delivery-note numbering columns to AppSettings and an AccountType column to
' BarcodeAutoSaved, and seed the new settings. They also create three delivery-note tables with
' their primary keys, and finally write DatabaseVer = '5'. Every statement is wrapped the same
' way: on failure the transaction is rolled back, the error is logged through DatabaseLogging with
' a step tag, the user is told, and the application is asked to exit. The transaction is
' committed, the connection closed and control passed to ApplyVersion6Upgrade only when every step
' succeeds.
Imports System.Data.SqlServerCe

Partial Public Class DatabaseUpgradeForm2
    Inherits System.Windows.Forms.Form

#Region "Upgrade 5.1"

    ''' <summary>
    ''' Runs the version 5 steps in order and returns at the first failure. _connection must be
    ''' closed on entry, because opening an ADO.NET connection that is already open throws before
    ''' any step runs. On the success path it is closed again before the version 6 upgrade is
    ''' called.
    ''' </summary>
    Private Sub ApplySchemaUpgrades2()

        ' The connection opened here is the one every command below runs on and the one the
        ' transaction belongs to. It stays open until the commit or a failure path closes it.
        _connection.Open()

        Dim squery As String
        ' One transaction spans all thirteen statements, so the rollback in any step's handler
        ' covers the statements of the steps that already succeeded.
        Dim transaction As SqlCeTransaction = _connection.BeginTransaction()

        ' Step 5.1 adds the text column that holds the delivery-note sequence. It must exist
        ' before the UPDATE at step 5.6 writes '0' into it.
        squery = "ALTER TABLE [AppSettings] ADD [DelNoteSeq] nvarchar(20) NULL"
        Using connection As New SqlCeConnection(_connectionString)
            Using sqlComm As New SqlCeCommand()
                With sqlComm
                    ' Binding the transaction makes this statement part of the single unit that
                    ' the final Commit makes permanent. The command also runs on the shared
                    ' _connection, which is the connection the transaction was begun on.
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = squery
                    Try
                        ' The returned count is not used. Only an exception marks the step as
                        ' failed and sends control into the handler.
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            ' Rollback undoes what this transaction has done so far, which is the
                            ' work of the earlier steps that succeeded.
                            transaction.Rollback()
                        Catch ex2 As Exception
                            ' When even the rollback fails, the rollback's own error is logged,
                            ' not the statement's error. It is logged as the first 250 characters
                            ' of its text under this step's "RB" tag, and this branch returns
                            ' without closing the connection.
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 5.1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            ' Application.Exit only asks the message loops to close and then
                            ' returns. Exit Sub is what actually stops the remaining steps and the
                            ' commit from running.
                            Exit Sub
                        End Try
                        ' After a successful rollback the connection is closed, guarded by the
                        ' state check, before the original error is reported.
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        ' Logs the statement's own exception under the step's "Save" tag. For this
                        ' first step the tag reads "Upgrade Save 5.1", with the words in a
                        ' different order from the later "Upgrade 5.N Save" tags, which matters
                        ' when searching the log.
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 5.1")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        ' Returning here means a failure at step 5.1 leaves steps 5.2 to 5.13, the
                        ' commit and the version 6 upgrade unrun.
                        Exit Sub
                    End Try
                End With
            End Using
        End Using


        ' Step 5.2 adds the column for the delivery-note number format, which step 5.6 seeds with
        ' 'DEL-SEQ'. Its handler matches step 5.1 except for the "Upgrade 5.2" log tags, and the
        ' same pattern repeats for every later step.
        squery = "ALTER TABLE [AppSettings] ADD [DelNoteIDFormat] nvarchar(25) NULL"
        Using connection As New SqlCeConnection(_connectionString)
            Using sqlComm As New SqlCeCommand()
                With sqlComm
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = squery
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex2 As Exception
                            ' The rollback-failure tags count up with the step, from "Upgrade 5.1
                            ' RB" to "Upgrade 5.13 RB", so a log entry names the exact statement
                            ' whose rollback failed.
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 5.2 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade 5.2 Save")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End With
            End Using
        End Using

        ' Step 5.3 adds a bit flag declared with a default of 0. It is the only AppSettings column
        ' here that has a default, and step 5.6 does not assign it.
        squery = "ALTER TABLE [AppSettings] ADD [ResetDelNoteSeqMonthly] bit DEFAULT 0 NULL"
        Using connection As New SqlCeConnection(_connectionString)
            Using sqlComm As New SqlCeCommand()
                With sqlComm
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = squery
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 5.3 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade 5.3 Save")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End With
            End Using
        End Using


        ' Step 5.4 adds a nullable datetime column. Nothing in this method writes to it, so
        ' existing AppSettings rows hold NULL there after the upgrade.
        squery = "ALTER TABLE [AppSettings] ADD [DelNoteIDResetDate] datetime NULL"
        Using connection As New SqlCeConnection(_connectionString)
            Using sqlComm As New SqlCeCommand()
                With sqlComm
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = squery
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 5.4 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade 5.4 Save")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End With
            End Using
        End Using

        ' Step 5.5 is the only change outside AppSettings and the delivery-note tables.
        ' BarcodeAutoSaved gains a nullable AccountType text column of up to 30 characters, left
        ' NULL on existing rows.
        squery = "ALTER TABLE [BarcodeAutoSaved] ADD [AccountType] nvarchar(30) NULL"
        Using connection As New SqlCeConnection(_connectionString)
            Using sqlComm As New SqlCeCommand()
                With sqlComm
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = squery
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 5.5 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade 5.5 Save")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End With
            End Using
        End Using


        ' Step 5.6 depends on steps 5.1 and 5.2, since it assigns both of their columns. It has no
        ' WHERE clause, so every AppSettings row gets DelNoteSeq '0' (text, as the column is
        ' nvarchar) and DelNoteIDFormat 'DEL-SEQ'. On an empty table it succeeds while changing
        ' nothing.
        squery = "UPDATE APPSETTINGS SET DelNoteSeq = '0', DelNoteIDFormat = 'DEL-SEQ'"
        Using connection As New SqlCeConnection(_connectionString)
            Using sqlComm As New SqlCeCommand()
                With sqlComm
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = squery
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 5.6 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade 5.6 Save")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End With
            End Using
        End Using

        ' Step 5.7 creates the delivery-note header table, and every column except Id is nullable.
        ' Id is IDENTITY(1,1), so the first inserted row gets 1, the next 2, and so on. Each
        ' numeric(18,2) amount holds up to 16 digits before the decimal point and 2 after it, so
        ' 9999999999999999.99 is the largest value.
        squery = "CREATE TABLE [DeliveryNoteRegister] ([Id] int IDENTITY (1,1) NOT NULL, [NoteType] nvarchar(20) NULL, [NoteNo] nvarchar(20) NULL, [TranDate] datetime NULL, [ClientName] nvarchar(100) NULL, [MobileNo] nvarchar(20) NULL, [Address] nvarchar(200) NULL, [ClientGSTIN] nvarchar(30) NULL, [State] nvarchar(50) NULL, [SubTotalAmount] numeric(18,2) NULL, [ShippingAmt] numeric(18,2) NULL, [CgstAmt] numeric(18,2) NULL, [SgstAmt] numeric(18,2) NULL, [IgstAmt] numeric(18,2) NULL, [RoundOff] numeric(18,2) NULL, [TotalAmount] numeric(18,2) NULL, [ClientId] nvarchar(20) NULL, [Remarks] nvarchar(200) NULL, [AccountType] nvarchar(25) NULL, [AccountId] nvarchar(25) NULL, [DeliveryTerms] nvarchar(200) NULL, [ShippingDate] datetime NULL, [DocReference] nvarchar(50) NULL, [DocReferenceNo] nvarchar(50) NULL, [DocTaxMethod] nvarchar(25) NULL, [CreatedBy] nvarchar(50) NULL, [UpdatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedOn] datetime NULL, [Deleted] bit DEFAULT 0 NULL, [YearSeq] nvarchar(25) NULL)"
        Using connection As New SqlCeConnection(_connectionString)
            Using sqlComm As New SqlCeCommand()
                With sqlComm
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = squery
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 5.7 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade 5.7 Save")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End With
            End Using
        End Using

        ' Step 5.8 makes Id the primary key in its own statement, so it has to run after step 5.7
        ' has created the table.
        squery = "ALTER TABLE [DeliveryNoteRegister] ADD CONSTRAINT [PK_DeliveryNoteRegister] PRIMARY KEY ([Id])"
        Using connection As New SqlCeConnection(_connectionString)
            Using sqlComm As New SqlCeCommand()
                With sqlComm
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = squery
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 5.8 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade 5.8 Save")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End With
            End Using
        End Using


        ' Step 5.9 creates the line-item table for delivery notes. Qty, Discount and the three tax
        ' rates are nvarchar, so code that computes with them must convert the text first, while
        ' Amount, SalePrice and MRP are numeric(18,2). NoteTranId and NoteNo are plain columns,
        ' and no foreign key to DeliveryNoteRegister is declared in this method.
        squery = "CREATE TABLE [DeliveryNoteParticulars] ([Id] int IDENTITY (1,1) NOT NULL, [NoteTranId] nvarchar(20) NULL, [NoteNo] nvarchar(25) NULL, [ItemSerialNo] nvarchar(10) NULL, [ItemId] nvarchar(25) NULL, [ItemName] nvarchar(100) NULL, [Amount] numeric(18,2) NULL, [CGSTRate] nvarchar(20) NULL, [SGSTRate] nvarchar(20) NULL, [IGSTRate] nvarchar(20) NULL, [Qty] nvarchar(25) NULL, [Unit] nvarchar(25) NULL, [SalePrice] numeric(18,2) NULL, [Discount] nvarchar(25) NULL, [Description] nvarchar(250) NULL, [CreatedBy] nvarchar(50) NULL, [UpdatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedOn] datetime NULL, [Deleted] bit DEFAULT 0 NULL, [MRP] numeric(18,2) NULL)"
        Using connection As New SqlCeConnection(_connectionString)
            Using sqlComm As New SqlCeCommand()
                With sqlComm
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = squery
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 5.9 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade 5.9 Save")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End With
            End Using
        End Using


        ' Step 5.10 adds the primary key on the line-item table's Id, in the same
        ' create-then-constrain order as steps 5.7 and 5.8.
        squery = "ALTER TABLE [DeliveryNoteParticulars] ADD CONSTRAINT [PK_DeliveryNoteParticulars] PRIMARY KEY ([Id])"
        Using connection As New SqlCeConnection(_connectionString)
            Using sqlComm As New SqlCeCommand()
                With sqlComm
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = squery
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 5.10 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade 5.10 Save")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End With
            End Using
        End Using

        ' Step 5.11 creates a table of named totals for delivery notes. Each row carries
        ' NoteTranId and NoteNo text columns beside a TotalName and one numeric(18,2) TotalAmount.
        squery = "CREATE TABLE [DeliveryNoteSubTotals] ([Id] int IDENTITY (1,1) NOT NULL, [NoteTranId] nvarchar(20) NULL, [NoteNo] nvarchar(25) NULL, [TotalName] nvarchar(100) NULL, [TotalAmount] numeric(18,2) NULL)"
        Using connection As New SqlCeConnection(_connectionString)
            Using sqlComm As New SqlCeCommand()
                With sqlComm
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = squery
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 5.11 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade 5.11 Save")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End With
            End Using
        End Using


        ' Step 5.12 adds the subtotal table's primary key. After it, all three delivery-note
        ' tables have Id as their primary key.
        squery = "ALTER TABLE [DeliveryNoteSubTotals] ADD CONSTRAINT [PK_DeliveryNoteSubTotals] PRIMARY KEY ([Id])"
        Using connection As New SqlCeConnection(_connectionString)
            Using sqlComm As New SqlCeCommand()
                With sqlComm
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = squery
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 5.12 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade 5.12 Save")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End With
            End Using
        End Using

        ' Step 5.13 writes the version stamp last, so it runs only after every change before it
        ' has succeeded. Like step 5.6 it has no WHERE clause, so it sets DatabaseVer to the text
        ' '5' on every AppSettings row.
        squery = "Update AppSettings SET DatabaseVer = '5'"
        Using connection As New SqlCeConnection(_connectionString)
            Using sqlComm As New SqlCeCommand()
                With sqlComm
                    .Transaction = transaction
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = squery
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 5.13 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade 5.13 Save")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End With
            End Using
        End Using

        ' Commit is reached only when all thirteen statements ran without an exception.
        ' CommitMode.Immediate makes SQL Server Compact flush the changes to the database file at
        ' commit rather than deferring the flush.
        transaction.Commit(CommitMode.Immediate)
        ' The shared connection is closed here so that the next upgrade starts with it closed, as
        ' this method itself requires on entry.
        _connection.Close()
        ' Chains straight into the version 6 upgrade, so the two upgrades run back to back. This
        ' call is skipped whenever any step above returned early.
        ApplyVersion6Upgrade()

    End Sub

#End Region

End Class
