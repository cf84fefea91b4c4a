' Applies schema versions 33 through 41 to a SQL Server Compact database, one private method per
' version, each adding or altering tables and columns and then stamping AppSettings.DatabaseVer
' with its own number. Every method opens the shared _connection, runs its numbered SQL steps in
' order inside one transaction on that connection, commits, closes the connection and then calls
' the method for the next version. Entering at any version therefore runs every later one in turn,
' and UpgradeTo41 hands on to UpgradeTo42. A failing step rolls the transaction back, logs the
' exception under a tag built from version and step number, shows an error box and exits the
' application without calling any later version. Because each method opens the connection itself,
' the connection must be closed on entry to every one of them.
Partial Public Class DatabaseUpgradeForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds the TCSAmt column to ProductPurchases, creates TaxPayRegister with its primary key and
    ''' records version 33; on success it closes the connection and continues with UpgradeTo34.
    ''' </summary>
    Private Sub UpgradeTo33()
        ' Holds the statement for the current step; each pass of the loop overwrites it in the
        ' Select Case before it is executed.
        Dim sql As String = String.Empty
        ' Opening here requires _connection to be closed on entry, since opening an already open
        ' connection throws; that is why every upgrade method closes it before calling the next.
        _connection.Open()
        ' One transaction spans all four steps, so a failure at any step is rolled back rather
        ' than committed along with the earlier ones.
        Dim transaction As System.Data.SqlServerCe.SqlCeTransaction = _connection.BeginTransaction()
        ' The loop bound must equal the highest Case number: a larger bound would rerun the last
        ' statement still held in sql, and a smaller one would silently skip steps, including the
        ' version stamp.
        For stepNo As Integer = 1 To 4
            Select Case stepNo
                Case 1
                    sql = "ALTER TABLE [ProductPurchases] ADD [TCSAmt] numeric(18,2) NULL"
                Case 2
                    ' The table is created here and keyed in step 3, because the constraint can
                    ' only be added once the table exists; Id is an identity column starting at 1
                    ' and rising by 1.
                    sql = "CREATE TABLE [TaxPayRegister] ([Id] int IDENTITY (1,1) NOT NULL, [TaxAcId] nvarchar(50) NULL, [TaxAcName] nvarchar(50) NULL, [TranDate] datetime NULL, [RefNo] nvarchar(50) NULL, [PayMode] nvarchar(50) NULL, [CGSTAmt] numeric(18,2) NULL, [SGSTAmt] numeric(18,2) NULL, [IGSTAmt] numeric(18,2) NULL, [Amount] numeric(18,2) NULL, [Remarks] nvarchar(200) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedBy] nvarchar(50) NULL, [UpdatedOn] datetime NULL)"
                Case 3
                    sql = "ALTER TABLE [TaxPayRegister] ADD CONSTRAINT [PK_TaxPayRegister] PRIMARY KEY ([Id])"
                Case 4
                    ' The version stamp is the last step, so it is only reached after every schema
                    ' change before it has executed without error.
                    sql = "Update AppSettings Set DatabaseVer = '33'"
            End Select

            Using conn As New System.Data.SqlServerCe.SqlCeConnection(_connectionString)
                ' The command is bound to the shared _connection and the open transaction; the
                ' transaction must belong to the command's connection for ExecuteNonQuery to
                ' accept it.
                Using cmd As New System.Data.SqlServerCe.SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = sql
                    Try
                        ' Only DDL and UPDATE statements are issued, so the affected-row count
                        ' this returns is not used.
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            ' Undoes the earlier steps of this version that ran in the transaction
                            ' before the failing one.
                            transaction.Rollback()
                        Catch ex1 As Exception
                            ' If the rollback itself fails, the rollback exception is logged with
                            ' an RB suffix, for example "Upgrade 33.2 RB" when step 2 failed, and
                            ' the original exception is not logged.
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 33." & stepNo & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' Application.Exit only asks the message loops to close, so the Exit
                            ' Sub after it is what actually stops this method from going on.
                            Application.Exit()
                            Exit Sub
                        End Try
                        ' Closing only when open avoids a second error if the failure already left
                        ' the connection closed.
                        If (_connection.State = ConnectionState.Open) Then
                            _connection.Close()
                        End If
                        ' The log keeps the first 250 characters of the exception text, tagged
                        ' with version and step, for example "Upgrade Save 33.3" if adding the
                        ' primary key failed.
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 33." & stepNo)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        ' Without this return, the loop would carry on with a rolled-back
                        ' transaction, and the later steps, the commit and the call to UpgradeTo34
                        ' would still run.
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        ' CommitMode.Immediate makes SQL Server Compact flush the committed changes to the
        ' database file before Commit returns, instead of leaving the flush to a deferred
        ' background write.
        transaction.Commit(System.Data.SqlServerCe.CommitMode.Immediate)
        ' Closing here leaves the connection in the state UpgradeTo34 needs when it opens it.
        _connection.Close()
        ' The next version runs only after this one has committed, so within one run the versions
        ' are applied in ascending order.
        UpgradeTo34()
    End Sub

    ''' <summary>
    ''' Widens the DrQty and CrQty columns of ItemRegister to numeric(18,3), three decimal places,
    ''' and records version 34 before passing on to UpgradeTo35.
    ''' </summary>
    Private Sub UpgradeTo34()
        Dim sql As String = String.Empty
        _connection.Open()
        Dim transaction As System.Data.SqlServerCe.SqlCeTransaction = _connection.BeginTransaction()
        ' The three steps match the three Case branches below; a failure in step 2, for instance,
        ' is logged as "Upgrade Save 34.2".
        For stepNo As Integer = 1 To 3
            Select Case stepNo
                Case 1
                    ' Existing values must fit numeric(18,3), which allows at most 15 digits
                    ' before the decimal point; otherwise the step fails and the whole version is
                    ' rolled back.
                    sql = "ALTER TABLE [ItemRegister] ALTER COLUMN [DrQty] numeric(18,3) NULL"
                Case 2
                    sql = "ALTER TABLE [ItemRegister] ALTER COLUMN [CrQty] numeric(18,3) NULL"
                Case 3
                    sql = "Update AppSettings Set DatabaseVer = '34'"
            End Select

            Using conn As New System.Data.SqlServerCe.SqlCeConnection(_connectionString)
                Using cmd As New System.Data.SqlServerCe.SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = sql
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 34." & stepNo & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If (_connection.State = ConnectionState.Open) Then
                            _connection.Close()
                        End If
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 34." & stepNo)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        ' Both column changes and the version stamp become durable together at this commit.
        transaction.Commit(System.Data.SqlServerCe.CommitMode.Immediate)
        _connection.Close()

        UpgradeTo35()
    End Sub

    ''' <summary>
    ''' Adds TCS, POOrderNo, EWayBillNo and PODate to HoldDocuments, LinkDocId and LinkDocType to
    ''' TCSRegister, and TCS and TCSAmt to SuppCrDrNotes and ProductPurchaseReturns, then records
    ''' version 35.
    ''' </summary>
    Private Sub UpgradeTo35()
        Dim sql As String = String.Empty
        _connection.Open()
        Dim transaction As System.Data.SqlServerCe.SqlCeTransaction = _connection.BeginTransaction()
        ' The eleven steps are ten column additions across four tables, with the version stamp as
        ' step 11.
        For stepNo As Integer = 1 To 11
            Select Case stepNo
                Case 1
                    ' Every column added in this version is nullable, so existing rows need no
                    ' values and the ALTER does not depend on the table being empty.
                    sql = "ALTER TABLE [HoldDocuments] ADD [TCS] nvarchar(50) NULL"
                Case 2
                    sql = "ALTER TABLE [HoldDocuments] ADD [POOrderNo] nvarchar(50) NULL"
                Case 3
                    sql = "ALTER TABLE [HoldDocuments] ADD [EWayBillNo] nvarchar(50) NULL"
                Case 4
                    sql = "ALTER TABLE [HoldDocuments] ADD [PODate] datetime NULL"
                Case 5
                    ' Steps 5 and 6 need TCSRegister to exist already; if it does not, that step
                    ' fails and steps 1 to 4 are rolled back with it.
                    sql = "ALTER TABLE [TCSRegister] ADD [LinkDocId] nvarchar(25) NULL"
                Case 6
                    sql = "ALTER TABLE [TCSRegister] ADD [LinkDocType] nvarchar(25) NULL"
                Case 7
                    sql = "ALTER TABLE [SuppCrDrNotes] ADD [TCS] nvarchar(50) NULL"
                Case 8
                    sql = "ALTER TABLE [SuppCrDrNotes] ADD [TCSAmt] numeric(18,2) NULL"
                Case 9
                    sql = "ALTER TABLE [ProductPurchaseReturns] ADD [TCS] nvarchar(50) NULL"
                Case 10
                    sql = "ALTER TABLE [ProductPurchaseReturns] ADD [TCSAmt] numeric(18,2) NULL"
                Case 11
                    sql = "Update AppSettings Set DatabaseVer = '35'"
            End Select

            Using conn As New System.Data.SqlServerCe.SqlCeConnection(_connectionString)
                Using cmd As New System.Data.SqlServerCe.SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = sql
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 35." & stepNo & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If (_connection.State = ConnectionState.Open) Then
                            _connection.Close()
                        End If
                        ' A failure adding TCS to SuppCrDrNotes, for example, is logged as
                        ' "Upgrade Save 35.7".
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 35." & stepNo)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        transaction.Commit(System.Data.SqlServerCe.CommitMode.Immediate)
        _connection.Close()

        ' Reached only after all eleven steps have been committed.
        UpgradeTo36()
    End Sub

    ''' <summary>
    ''' Adds seven nvarchar(100) columns to TmpDocuments for order, vehicle, transport, e-way bill
    ''' and e-invoice details, then records version 36.
    ''' </summary>
    Private Sub UpgradeTo36()
        Dim sql As String = String.Empty
        _connection.Open()
        Dim transaction As System.Data.SqlServerCe.SqlCeTransaction = _connection.BeginTransaction()
        For stepNo As Integer = 1 To 8
            Select Case stepNo
                Case 1
                    sql = "ALTER TABLE [TmpDocuments] ADD [POOrderNo] nvarchar(100) NULL"
                Case 2
                    sql = "ALTER TABLE [TmpDocuments] ADD [VehicleNo] nvarchar(100) NULL"
                Case 3
                    sql = "ALTER TABLE [TmpDocuments] ADD [TransportMode] nvarchar(100) NULL"
                Case 4
                    sql = "ALTER TABLE [TmpDocuments] ADD [EWayBillNo] nvarchar(100) NULL"
                Case 5
                    sql = "ALTER TABLE [TmpDocuments] ADD [EInvAckNo] nvarchar(100) NULL"
                Case 6
                    ' EInvAckDate is added as text rather than datetime, so code reading it has to
                    ' parse it itself.
                    sql = "ALTER TABLE [TmpDocuments] ADD [EInvAckDate] nvarchar(100) NULL"
                Case 7
                    sql = "ALTER TABLE [TmpDocuments] ADD [EInvARN] nvarchar(100) NULL"
                Case 8
                    sql = "Update AppSettings Set DatabaseVer = '36'"
            End Select

            Using conn As New System.Data.SqlServerCe.SqlCeConnection(_connectionString)
                Using cmd As New System.Data.SqlServerCe.SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = sql
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 36." & stepNo & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If (_connection.State = ConnectionState.Open) Then
                            _connection.Close()
                        End If
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 36." & stepNo)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        ' The seven new columns and the version stamp are committed together here.
        transaction.Commit(System.Data.SqlServerCe.CommitMode.Immediate)
        _connection.Close()

        UpgradeTo37()
    End Sub

    ''' <summary>
    ''' Adds an image column, ProQRCode, to TmpDocuments to hold binary data, then records version
    ''' 37.
    ''' </summary>
    Private Sub UpgradeTo37()
        Dim sql As String = String.Empty
        _connection.Open()
        Dim transaction As System.Data.SqlServerCe.SqlCeTransaction = _connection.BeginTransaction()
        ' With only two steps the same loop pattern is kept, so a new step can be added by raising
        ' the bound and adding a matching Case.
        For stepNo As Integer = 1 To 2
            Select Case stepNo
                Case 1
                    sql = "ALTER TABLE [TmpDocuments] ADD [ProQRCode] image NULL"
                Case 2
                    sql = "Update AppSettings Set DatabaseVer = '37'"
            End Select

            Using conn As New System.Data.SqlServerCe.SqlCeConnection(_connectionString)
                Using cmd As New System.Data.SqlServerCe.SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = sql
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 37." & stepNo & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If (_connection.State = ConnectionState.Open) Then
                            _connection.Close()
                        End If
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 37." & stepNo)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        ' At this point DatabaseVer reads 37, so the chain continues with UpgradeTo38.
        transaction.Commit(System.Data.SqlServerCe.CommitMode.Immediate)
        _connection.Close()

        UpgradeTo38()
    End Sub

    ''' <summary>
    ''' Creates the VerifiedGSTINRegister table, makes Id its primary key and records version 38.
    ''' </summary>
    Private Sub UpgradeTo38()
        Dim sql As String = String.Empty
        _connection.Open()
        Dim transaction As System.Data.SqlServerCe.SqlCeTransaction = _connection.BeginTransaction()
        For stepNo As Integer = 1 To 3
            Select Case stepNo
                Case 1
                    sql = "CREATE TABLE [VerifiedGSTINRegister] ([Id] int IDENTITY (1,1) NOT NULL, [GSTIN] nvarchar(20) NULL, [TxpType] nvarchar(20) NULL, [TradeName] nvarchar(200) NULL, [City] nvarchar(100) NULL, [State] nvarchar(100) NULL, [Address] nvarchar(300) NULL, [PinCode] nvarchar(15) NULL, [TranDate] datetime NULL)"
                Case 2
                    ' A failure here is logged as "Upgrade Save 38.2", and the version is not
                    ' recorded because step 3 is never reached.
                    sql = "ALTER TABLE [VerifiedGSTINRegister] ADD CONSTRAINT [PK_VerifiedGSTINRegister] PRIMARY KEY ([Id])"
                Case 3
                    sql = "Update AppSettings Set DatabaseVer = '38'"
            End Select

            Using conn As New System.Data.SqlServerCe.SqlCeConnection(_connectionString)
                Using cmd As New System.Data.SqlServerCe.SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = sql
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 38." & stepNo & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If (_connection.State = ConnectionState.Open) Then
                            _connection.Close()
                        End If
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 38." & stepNo)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        ' The new table, its key and the version stamp are committed in one step.
        transaction.Commit(System.Data.SqlServerCe.CommitMode.Immediate)
        _connection.Close()

        UpgradeTo39()
    End Sub

    ''' <summary>
    ''' Adds a NewDescription column of up to 1000 characters to TmpDocumentParticulars and records
    ''' version 39.
    ''' </summary>
    Private Sub UpgradeTo39()
        Dim sql As String = String.Empty
        _connection.Open()
        Dim transaction As System.Data.SqlServerCe.SqlCeTransaction = _connection.BeginTransaction()
        For stepNo As Integer = 1 To 2
            Select Case stepNo
                Case 1
                    ' The column is nullable, so existing particulars rows keep no value until
                    ' they are written again.
                    sql = "ALTER TABLE [TmpDocumentParticulars] ADD [NewDescription] nvarchar(1000) NULL"
                Case 2
                    sql = "Update AppSettings Set DatabaseVer = '39'"
            End Select

            Using conn As New System.Data.SqlServerCe.SqlCeConnection(_connectionString)
                Using cmd As New System.Data.SqlServerCe.SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = sql
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 39." & stepNo & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If (_connection.State = ConnectionState.Open) Then
                            _connection.Close()
                        End If
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 39." & stepNo)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        transaction.Commit(System.Data.SqlServerCe.CommitMode.Immediate)
        _connection.Close()

        UpgradeTo40()
    End Sub

    ''' <summary>
    ''' Converts two OnlineStore columns to ntext and adds three more columns, creates CommConfig
    ''' with its key, seeds it with three SMS rows and records version 40.
    ''' </summary>
    Private Sub UpgradeTo40()
        Dim sql As String = String.Empty
        _connection.Open()
        Dim transaction As System.Data.SqlServerCe.SqlCeTransaction = _connection.BeginTransaction()
        For stepNo As Integer = 1 To 11
            Select Case stepNo
                Case 1
                    ' ntext removes the nvarchar length cap for these long text fields.
                    sql = "ALTER TABLE [OnlineStore] ALTER COLUMN [TermsConditions] ntext NULL"
                Case 2
                    sql = "ALTER TABLE [OnlineStore] ALTER COLUMN [AboutUs] ntext NULL"
                Case 3
                    sql = "ALTER TABLE [OnlineStore] ADD [PrivacyPolicy] ntext NULL"
                Case 4
                    sql = "ALTER TABLE [OnlineStore] ADD [RefundPolicy] ntext NULL"
                Case 5
                    sql = "ALTER TABLE [OnlineStore] ADD [MapLocation] nvarchar(1000) NULL"
                Case 6
                    ' Enabled is NOT NULL with a default of 0, so rows inserted without it are
                    ' disabled; the seed rows below set it to 1 explicitly.
                    sql = "CREATE TABLE [CommConfig] ([Id] int IDENTITY (1,1) NOT NULL, [ChannelType] nvarchar(20) NULL, [EventType] nvarchar(25) NULL, [Enabled] bit DEFAULT (0) NOT NULL, [TemplateType] nvarchar(25) NULL, [PreEventParam] nvarchar(25) NULL, [RepeatParam] nvarchar(25) NULL)"
                Case 7
                    sql = "ALTER TABLE [CommConfig] ADD CONSTRAINT [PK_CommConfig] PRIMARY KEY ([Id])"
                Case 8
                    ' Steps 8 to 10 must follow steps 6 and 7 because they insert into the new
                    ' table; Id comes from the identity, giving 1, 2 and 3 on the fresh table,
                    ' while PreEventParam and RepeatParam stay NULL.
                    sql = "INSERT INTO CommConfig (ChannelType,EventType,Enabled,TemplateType) VALUES ('SMS','invoice.generated',1,'Short Style')"
                Case 9
                    sql = "INSERT INTO CommConfig (ChannelType,EventType,Enabled,TemplateType) VALUES ('SMS','invoice.due',1,'Short Style')"
                Case 10
                    sql = "INSERT INTO CommConfig (ChannelType,EventType,Enabled,TemplateType) VALUES ('SMS','customer.ledgerbalance',1,'Short Style')"
                Case 11
                    sql = "Update AppSettings Set DatabaseVer = '40'"
            End Select

            Using conn As New System.Data.SqlServerCe.SqlCeConnection(_connectionString)
                Using cmd As New System.Data.SqlServerCe.SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = sql
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 40." & stepNo & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If (_connection.State = ConnectionState.Open) Then
                            _connection.Close()
                        End If
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 40." & stepNo)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        ' The seed rows become visible only with this commit, together with the table that holds
        ' them.
        transaction.Commit(System.Data.SqlServerCe.CommitMode.Immediate)
        _connection.Close()

        UpgradeTo41()
    End Sub

    ''' <summary>
    ''' Adds a SaveKeys bit column with a default of 0 to LicenseData and records version 41, then
    ''' hands over to UpgradeTo42.
    ''' </summary>
    Private Sub UpgradeTo41()
        Dim sql As String = String.Empty
        _connection.Open()
        Dim transaction As System.Data.SqlServerCe.SqlCeTransaction = _connection.BeginTransaction()
        For stepNo As Integer = 1 To 2
            Select Case stepNo
                Case 1
                    ' The column stays nullable, and the default applies to rows later inserted
                    ' without a value for it.
                    sql = "ALTER TABLE [LicenseData] ADD [SaveKeys] bit DEFAULT (0) NULL"
                Case 2
                    sql = "Update AppSettings Set DatabaseVer = '41'"
            End Select

            Using conn As New System.Data.SqlServerCe.SqlCeConnection(_connectionString)
                Using cmd As New System.Data.SqlServerCe.SqlCeCommand
                    cmd.Transaction = transaction
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = sql
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            transaction.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 41." & stepNo & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If (_connection.State = ConnectionState.Open) Then
                            _connection.Close()
                        End If
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 41." & stepNo)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        transaction.Commit(System.Data.SqlServerCe.CommitMode.Immediate)
        _connection.Close()

        ' UpgradeTo42 is reached only after version 41 has been committed and the connection
        ' closed, continuing the same chain.
        UpgradeTo42()
    End Sub

End Class
