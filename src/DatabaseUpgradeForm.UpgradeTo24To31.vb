' Brings the SQL Server Compact schema forward one version at a time, from 24 through 31. Each
' method opens the shared _connection and starts one transaction on it. It then runs a numbered
' list of statements picked by a Select Case on the loop counter, and the last statement writes
' that method's number into AppSettings.DatabaseVer. When every step succeeds, the method commits,
' closes _connection and calls the next version's method, so one call to UpgradeToVersion24 runs
' each later version in order and ends by calling ApplySchemaUpgrade32. A failed step instead
' rolls back, logs, warns the user and ends the application, so no later version starts.
Imports System.Data.SqlServerCe

Partial Public Class DatabaseUpgradeForm
    Inherits Form

    ''' <summary>
    ''' Adds second-unit columns (unit, conversion factor, price type and value, MRP, minimum sale
    ''' price) to ProductMaster, adds a UIUoM and UIQty pair to each of seven particulars tables,
    ''' then stamps version 24. _connection must be closed on entry, because Open on an already open
    ''' connection throws. Each method in this chain closes it before calling the next.
    ''' </summary>
    Private Sub UpgradeToVersion24()
        ' Every loop value from 1 to 21 has a matching Case, so stmt is always replaced before it
        ' runs and the empty starting value is never executed.
        Dim stmt As String = String.Empty
        _connection.Open()
        Dim tran As SqlCeTransaction
        ' All steps of this version run under this one transaction, so a later failure can roll
        ' back the earlier steps of the same version. Versions already committed by earlier
        ' methods stay as they are.
        tran = _connection.BeginTransaction()

        ' The upper bound must equal the number of Case branches. Adding a statement means adding
        ' a Case and raising the bound, keeping the version update as the final step.
        For i = 1 To 21
            Select Case i
                Case 1
                    stmt = "ALTER TABLE [ProductMaster] ADD [SecondUnit] nvarchar(20) NULL"
                Case 2
                    stmt = "ALTER TABLE [ProductMaster] ADD [ConvFactor] nvarchar(10) NULL"
                Case 3
                    stmt = "ALTER TABLE [ProductMaster] ADD [SecondUoMPriceType] nvarchar(25) NULL"
                Case 4
                    stmt = "ALTER TABLE [ProductMaster] ADD [SecondUoMPriceValue] nvarchar(25) NULL"
                Case 5
                    stmt = "ALTER TABLE [ProductMaster] ADD [SecondUnitMRP] numeric(18,2) NULL"
                Case 6
                    stmt = "ALTER TABLE [ProductMaster] ADD [SecondUnitMinSalePrice] numeric(18,2) NULL"
                Case 7
                    stmt = "ALTER TABLE [QuotationParticulars] ADD [UIUoM] nvarchar(20) NULL"
                Case 8
                    stmt = "ALTER TABLE [QuotationParticulars] ADD [UIQty] nvarchar(20) NULL"
                Case 9
                    stmt = "ALTER TABLE [SaleOrderParticulars] ADD [UIUoM] nvarchar(20) NULL"
                Case 10
                    stmt = "ALTER TABLE [SaleOrderParticulars] ADD [UIQty] nvarchar(20) NULL"
                Case 11
                    stmt = "ALTER TABLE [DeliveryNoteParticulars] ADD [UIUoM] nvarchar(20) NULL"
                Case 12
                    stmt = "ALTER TABLE [DeliveryNoteParticulars] ADD [UIQty] nvarchar(20) NULL"
                Case 13
                    stmt = "ALTER TABLE [PerformaInvParticulars] ADD [UIUoM] nvarchar(20) NULL"
                Case 14
                    stmt = "ALTER TABLE [PerformaInvParticulars] ADD [UIQty] nvarchar(20) NULL"
                Case 15
                    stmt = "ALTER TABLE [SaleReturnParticulars] ADD [UIUoM] nvarchar(20) NULL"
                Case 16
                    stmt = "ALTER TABLE [SaleReturnParticulars] ADD [UIQty] nvarchar(20) NULL"
                Case 17
                    stmt = "ALTER TABLE [SaleInvoiceParticulars] ADD [UIUoM] nvarchar(20) NULL"
                Case 18
                    stmt = "ALTER TABLE [SaleInvoiceParticulars] ADD [UIQty] nvarchar(20) NULL"
                Case 19
                    stmt = "ALTER TABLE [HoldParticulars] ADD [UIUoM] nvarchar(20) NULL"
                Case 20
                    stmt = "ALTER TABLE [HoldParticulars] ADD [UIQty] nvarchar(20) NULL"
                Case 21
                    ' The version stamp is the last step, so it is reached only after steps 1 to
                    ' 20 all succeeded; any earlier failure exits the method before this point.
                    stmt = "Update AppSettings Set DatabaseVer = '24'"
            End Select
            Using cn As New SqlCeConnection(_connectionString)
                ' The command is disposed at the end of each pass, while _connection and tran
                ' outlive it and are reused by the next step.
                Using mycmd As New SqlCeCommand()
                    With mycmd
                        ' Binding the command to tran puts each statement inside the version's
                        ' single transaction, which the final Commit or a Rollback then settles as
                        ' a whole.
                        .Transaction = tran
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = stmt
                        Try
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                tran.Rollback()
                            Catch ex2 As Exception
                                ' If the rollback itself throws, the rollback error is logged
                                ' instead, tagged with an RB suffix. A failure rolling back step 7
                                ' logs the source "Upgrade 24.7 RB".
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 24." & i & " RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                                Application.Exit()
                                ' Application.Exit only asks the message loops to close and then
                                ' returns. Exit Sub is what stops this method from running later
                                ' steps, committing, or chaining to the next version.
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            ' The source tag names version and step, so a failure executing step
                            ' 12 here is logged as "Upgrade Save 24.12".
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 24." & i)
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                            Application.Exit()
                            Exit Sub
                        End Try
                    End With
                End Using
            End Using
        Next
        ' CommitMode.Immediate has SQL Server Compact write the committed changes to the database
        ' file before returning, instead of leaving them to a deferred flush.
        tran.Commit(CommitMode.Immediate)
        _connection.Close()
        ' Runs only after this version committed and the connection closed, because the next
        ' method opens _connection again itself.
        UpgradeToVersion25()
    End Sub

    ''' <summary>
    ''' Adds a default sales unit column to ProductMaster and the first recurring-quotation columns
    ''' to QuotationRegister, then stamps version 25. It is reached only after version 24 committed.
    ''' </summary>
    Private Sub UpgradeToVersion25()
        Dim stmt As String = String.Empty
        _connection.Open()
        Dim tran As SqlCeTransaction
        tran = _connection.BeginTransaction()

        ' Six steps: five column additions, then the version update as step 6.
        For i = 1 To 6
            Select Case i
                Case 1
                    stmt = "ALTER TABLE [ProductMaster] ADD [DefSalesUnit] nvarchar(20) NULL"
                Case 2
                    ' isRecurring is declared with DEFAULT (0), so a row inserted later without a
                    ' value for it receives 0 rather than NULL.
                    stmt = "ALTER TABLE [QuotationRegister] ADD [isRecurring] bit DEFAULT (0) NULL"
                Case 3
                    stmt = "ALTER TABLE [QuotationRegister] ADD [DueType] nvarchar(25) NULL"
                Case 4
                    stmt = "ALTER TABLE [QuotationRegister] ADD [DueFreq] nvarchar(10) NULL"
                Case 5
                    stmt = "ALTER TABLE [QuotationRegister] ADD [RecurringDate] datetime NULL"
                Case 6
                    ' Last step, so DatabaseVer moves to 25 only when all four QuotationRegister
                    ' columns and the ProductMaster column were added without error.
                    stmt = "Update AppSettings Set DatabaseVer = '25'"
            End Select
            Using cn As New SqlCeConnection(_connectionString)
                Using mycmd As New SqlCeCommand()
                    With mycmd
                        .Transaction = tran
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = stmt
                        Try
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                tran.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 25." & i & " RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                                Application.Exit()
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            ' A failure executing step 3 of this version is logged under "Upgrade
                            ' Save 25.3"; the number after the dot is the loop counter.
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 25." & i)
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                            Application.Exit()
                            Exit Sub
                        End Try
                    End With
                End Using
            End Using
        Next
        ' Commits every version 25 change together before moving on to version 26.
        tran.Commit(CommitMode.Immediate)
        _connection.Close()
        UpgradeToVersion26()
    End Sub

    ''' <summary>
    ''' Extends the recurring-quotation columns on QuotationRegister with start date, expiry date,
    ''' cycle and a never-expires flag, then stamps version 26.
    ''' </summary>
    Private Sub UpgradeToVersion26()
        Dim stmt As String = String.Empty
        _connection.Open()
        Dim tran As SqlCeTransaction
        tran = _connection.BeginTransaction()

        For i = 1 To 5
            Select Case i
                Case 1
                    stmt = "ALTER TABLE [QuotationRegister] ADD [RecurringStartDate] datetime NULL"
                Case 2
                    stmt = "ALTER TABLE [QuotationRegister] ADD [RecurringExpiryDate] datetime NULL"
                Case 3
                    stmt = "ALTER TABLE [QuotationRegister] ADD [RecurringCycle] nvarchar(10) NULL"
                Case 4
                    ' This column declares DEFAULT (NULL), so unlike isRecurring a row inserted
                    ' without a value for it is left NULL.
                    stmt = "ALTER TABLE [QuotationRegister] ADD [RecurringNeverExpires] bit DEFAULT (NULL) NULL"
                Case 5
                    ' Step 5 of 5; the bound on the loop must stay equal to this last Case.
                    stmt = "Update AppSettings Set DatabaseVer = '26'"
            End Select
            Using cn As New SqlCeConnection(_connectionString)
                Using mycmd As New SqlCeCommand()
                    With mycmd
                        .Transaction = tran
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = stmt
                        Try
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                tran.Rollback()
                            Catch ex2 As Exception
                                ' The RB tag marks a failed rollback, so "Upgrade 26.2 RB" means
                                ' the step 2 statement failed and the rollback that followed also
                                ' threw.
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 26." & i & " RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                                Application.Exit()
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 26." & i)
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                            Application.Exit()
                            Exit Sub
                        End Try
                    End With
                End Using
            End Using
        Next
        tran.Commit(CommitMode.Immediate)
        _connection.Close()
        ' Version 27 starts only after this method committed and closed the connection it opened.
        UpgradeToVersion27()
    End Sub

    ''' <summary>
    ''' Adds only RecurringCycleCompleted to QuotationRegister, so the loop has two steps: the
    ''' column, then the stamp to 27.
    ''' </summary>
    Private Sub UpgradeToVersion27()
        Dim stmt As String = String.Empty
        _connection.Open()
        Dim tran As SqlCeTransaction
        tran = _connection.BeginTransaction()

        For i = 1 To 2
            Select Case i
                Case 1
                    stmt = "ALTER TABLE [QuotationRegister] ADD [RecurringCycleCompleted] nvarchar(10) NULL"
                Case 2
                    ' Reached only when the single column addition in step 1 succeeded.
                    stmt = "Update AppSettings Set DatabaseVer = '27'"
            End Select
            Using cn As New SqlCeConnection(_connectionString)
                Using mycmd As New SqlCeCommand()
                    With mycmd
                        .Transaction = tran
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = stmt
                        Try
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                tran.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 27." & i & " RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                                Application.Exit()
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 27." & i)
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                            Application.Exit()
                            Exit Sub
                        End Try
                    End With
                End Using
            End Using
        Next
        tran.Commit(CommitMode.Immediate)
        _connection.Close()
        ' Chains on to the OnlineStore changes of version 28.
        UpgradeToVersion28()
    End Sub

    ''' <summary>
    ''' Adds StoreItemLimit to OnlineStore and stamps version 28, in the same two-step shape as
    ''' version 27.
    ''' </summary>
    Private Sub UpgradeToVersion28()
        Dim stmt As String = String.Empty
        _connection.Open()
        Dim tran As SqlCeTransaction
        tran = _connection.BeginTransaction()

        For i = 1 To 2
            Select Case i
                Case 1
                    stmt = "ALTER TABLE [OnlineStore] ADD [StoreItemLimit] nvarchar(25) NULL"
                Case 2
                    ' Writes 28 in the same transaction as the OnlineStore column, so both are
                    ' settled by the same Commit or Rollback.
                    stmt = "Update AppSettings Set DatabaseVer = '28'"
            End Select
            Using cn As New SqlCeConnection(_connectionString)
                Using mycmd As New SqlCeCommand()
                    With mycmd
                        .Transaction = tran
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = stmt
                        Try
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                tran.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 28." & i & " RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                                Application.Exit()
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 28." & i)
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                            Application.Exit()
                            Exit Sub
                        End Try
                    End With
                End Using
            End Using
        Next
        tran.Commit(CommitMode.Immediate)
        _connection.Close()
        UpgradeToVersion29()
    End Sub

    ''' <summary>
    ''' Adds three delivery time columns to OnlineStore, two values and a value type, then stamps
    ''' version 29.
    ''' </summary>
    Private Sub UpgradeToVersion29()
        Dim stmt As String = String.Empty
        _connection.Open()
        Dim tran As SqlCeTransaction
        tran = _connection.BeginTransaction()

        ' Four steps: the three OnlineStore columns in order, then the version update.
        For i = 1 To 4
            Select Case i
                Case 1
                    stmt = "ALTER TABLE [OnlineStore] ADD [DeliveryTimeVal1] nvarchar(25) NULL"
                Case 2
                    stmt = "ALTER TABLE [OnlineStore] ADD [DeliveryTimeVal2] nvarchar(25) NULL"
                Case 3
                    stmt = "ALTER TABLE [OnlineStore] ADD [DeliveryTimeValType] nvarchar(25) NULL"
                Case 4
                    ' DatabaseVer moves to 29 only if all three delivery time columns were added
                    ' in this transaction.
                    stmt = "Update AppSettings Set DatabaseVer = '29'"
            End Select
            Using cn As New SqlCeConnection(_connectionString)
                Using mycmd As New SqlCeCommand()
                    With mycmd
                        .Transaction = tran
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = stmt
                        Try
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                tran.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 29." & i & " RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                                Application.Exit()
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 29." & i)
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                            Application.Exit()
                            Exit Sub
                        End Try
                    End With
                End Using
            End Using
        Next
        tran.Commit(CommitMode.Immediate)
        _connection.Close()
        ' Version 30 begins with _connection closed, as its Open call requires.
        UpgradeToVersion30()
    End Sub

    ''' <summary>
    ''' Adds an IsReverseBoM flag to BoMRegister and AssembledRegister, widens the Address column of
    ''' TmpDocumentSetup, then stamps version 30.
    ''' </summary>
    Private Sub UpgradeToVersion30()
        Dim stmt As String = String.Empty
        _connection.Open()
        Dim tran As SqlCeTransaction
        tran = _connection.BeginTransaction()

        For i = 1 To 4
            Select Case i
                Case 1
                    ' Both IsReverseBoM columns use DEFAULT (0), so rows inserted later without a
                    ' value get 0 in either table.
                    stmt = "ALTER TABLE [BoMRegister] ADD [IsReverseBoM] bit DEFAULT (0) NULL"
                Case 2
                    stmt = "ALTER TABLE [AssembledRegister] ADD [IsReverseBoM] bit DEFAULT (0) NULL"
                Case 3
                    ' Unlike every other step in these methods, this redefines an existing column
                    ' instead of adding one. It needs TmpDocumentSetup to already have an Address
                    ' column, which it sets to nvarchar(1500) NULL.
                    stmt = "ALTER TABLE [TmpDocumentSetup] ALTER COLUMN [Address] nvarchar(1500) NULL"
                Case 4
                    ' Stamped only after both flag columns and the Address change succeeded.
                    stmt = "Update AppSettings Set DatabaseVer = '30'"
            End Select
            Using cn As New SqlCeConnection(_connectionString)
                Using mycmd As New SqlCeCommand()
                    With mycmd
                        .Transaction = tran
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = stmt
                        Try
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                tran.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 30." & i & " RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                                Application.Exit()
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            ' A failure in the Address change is logged as "Upgrade Save 30.3",
                            ' since it is step 3.
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 30." & i)
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                            Application.Exit()
                            Exit Sub
                        End Try
                    End With
                End Using
            End Using
        Next
        tran.Commit(CommitMode.Immediate)
        _connection.Close()
        ' Chains on to version 31 only after version 30 committed.
        UpgradeToVersion31()
    End Sub

    ''' <summary>
    ''' Adds Tag and ExpiryDate text columns to TmpDocumentParticulars, then stamps version 31.
    ''' </summary>
    Private Sub UpgradeToVersion31()
        Dim stmt As String = String.Empty
        _connection.Open()
        Dim tran As SqlCeTransaction
        tran = _connection.BeginTransaction()

        For i = 1 To 3
            Select Case i
                Case 1
                    stmt = "ALTER TABLE [TmpDocumentParticulars] ADD [Tag] nvarchar(50) NULL"
                Case 2
                    ' ExpiryDate is added as nvarchar(50), not datetime, so values stored in it
                    ' are text.
                    stmt = "ALTER TABLE [TmpDocumentParticulars] ADD [ExpiryDate] nvarchar(50) NULL"
                Case 3
                    ' Last step of the last method in this chain, so DatabaseVer reaches 31 only
                    ' after every earlier version committed and both columns here were added.
                    stmt = "Update AppSettings Set DatabaseVer = '31'"
            End Select
            Using cn As New SqlCeConnection(_connectionString)
                Using mycmd As New SqlCeCommand()
                    With mycmd
                        .Transaction = tran
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = stmt
                        Try
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                tran.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 31." & i & " RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                                Application.Exit()
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 31." & i)
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                            Application.Exit()
                            Exit Sub
                        End Try
                    End With
                End Using
            End Using
        Next
        ' Commits the version 31 changes immediately, like every earlier version, before the
        ' connection is closed.
        tran.Commit(CommitMode.Immediate)
        _connection.Close()
        ' Hands on to ApplySchemaUpgrade32 with _connection closed, the same state every method in
        ' this chain expects on entry.
        ApplySchemaUpgrade32()
    End Sub

End Class
