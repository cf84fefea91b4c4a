' Upgrades a SQL Server Compact database schema from version 19 through 22, one method per
' version, each calling the next so that starting ApplyVersion19Schema runs the whole chain and
' ends in UpgradeSchemaTo23. Each method opens the shared _connection, begins one transaction,
' walks a counter through a Select Case that picks one statement per step, runs it, then commits
' and closes before handing on. The last step of every batch writes the new number to
' AppSettings.DatabaseVer, so that marker only changes once all earlier steps of the batch have
' succeeded. A failing statement leads to a rollback, a log entry tagged with version and step, an
' error dialog and Application.Exit, and the chain stops there.
Imports System.Data.SqlServerCe

Partial Public Class DatabaseUpgradeForm2
    Inherits Form

    ''' <summary>
    ''' Adds a QRCode image column to TmpDocuments, rebuilds TmpDocumentParticulars with a new
    ''' column set, then stamps version 19. _connection must be closed on entry, because Open is
    ''' called on it directly and opening an already open connection throws.
    ''' </summary>
    Private Sub ApplyVersion19Schema()
        Dim SQLstr As String = String.Empty
        _connection.Open()
        Dim tran = _connection.BeginTransaction
        ' The loop bound must match the highest Case. A Case beyond the bound never runs, and a
        ' counter value with no Case would run the previous statement again, because SQLstr keeps
        ' its old text.
        For i As Integer = 1 To 4
            Select Case i
                Case 1
                    SQLstr = "ALTER TABLE [TmpDocuments] ADD [QRCode] image NULL"
                Case 2
                    ' The table is dropped outright, so any rows in TmpDocumentParticulars are
                    ' lost and step 3 recreates it empty with the new columns. If the table does
                    ' not exist, the DROP fails and the whole upgrade stops.
                    SQLstr = "DROP TABLE [TmpDocumentParticulars]"
                Case 3
                    SQLstr = "CREATE TABLE [TmpDocumentParticulars] ([ItemSerialNo] nvarchar(10) NULL, [ItemName] nvarchar(100) NULL, [Amount] numeric(18,2) NULL, [CGSTRate] nvarchar(20) NULL, [SGSTRate] nvarchar(20) NULL, [IGSTRate] nvarchar(20) NULL, [Qty] nvarchar(25) NULL, [Unit] nvarchar(25) NULL, [SalePrice] numeric(18,2) NULL, [Discount] nvarchar(25) NULL, [HSN] nvarchar(40) NULL, [Description] nvarchar(1000) NULL, [MRP] numeric(18,2) NULL, [NetAmount] numeric(18,2) NULL, [NetRate] numeric(18,2) NULL, [GroupName] nvarchar(50) NULL)"
                Case 4
                    SQLstr = "Update AppSettings SET DatabaseVer = '19'"
            End Select
            Using lcconn As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand
                    ' Every step runs on _connection inside tran so that one commit or rollback
                    ' covers them all. The command is disposed on each pass, but the connection
                    ' stays open across the loop.
                    cmd.Transaction = tran
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = SQLstr
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            ' Rollback discards this batch's steps run so far. DatabaseVer keeps
                            ' its earlier value, because the version update is the final step and
                            ' has not yet run.
                            tran.Rollback()
                        Catch ex1 As Exception
                            ' A failed rollback is logged with an RB tag; for example, a rollback
                            ' failure after step 3 is logged as Upgrade 19.3 RB. The application
                            ' then exits without closing the connection on this path.
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 19." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            ' Application.Exit only asks the message loops to close and then
                            ' returns. Exit Sub is what stops the loop from running further steps,
                            ' committing, or calling the next version.
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        ' The context tag names version and step, so a failure in the DROP of step
                        ' 2 is logged as Upgrade Save 19.2.
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 19." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        ' CommitMode.Immediate flushes the commit to the database file before returning, so
        ' version 19 is on disk before version 20 starts.
        tran.Commit(CommitMode.Immediate)
        _connection.Close()
        ' Chaining happens only after a successful commit and close, because the next method opens
        ' _connection itself.
        ApplyVersion20Schema()
    End Sub
    ''' <summary>
    ''' Adds eleven reward and redeem settings columns to AppSettings, creates SpentPoints and
    ''' PointsEarned with identity keys, seeds one SMS template and stamps version 20, all in a
    ''' single transaction.
    ''' </summary>
    Private Sub ApplyVersion20Schema()
        Dim SQLstr As String = String.Empty
        _connection.Open()
        Dim tran = _connection.BeginTransaction
        For i As Integer = 1 To 17
            Select Case i
                Case 1
                    SQLstr = "ALTER TABLE [AppSettings] ADD [RewardProgramActive] bit DEFAULT ((0)) NULL"
                Case 2
                    SQLstr = "ALTER TABLE [AppSettings] ADD [RewardMinPointBalance] nvarchar(25) NULL"
                Case 3
                    SQLstr = "ALTER TABLE [AppSettings] ADD [RewardGeneratePoint] nvarchar(25) NULL"
                Case 4
                    SQLstr = "ALTER TABLE [AppSettings] ADD [RewardGenerateAmount] nvarchar(25) NULL"
                Case 5
                    SQLstr = "ALTER TABLE [AppSettings] ADD [RewardMinInvValue] nvarchar(25) NULL"
                Case 6
                    SQLstr = "ALTER TABLE [AppSettings] ADD [RewardMaxPointsPerInvoice] nvarchar(25) NULL"
                Case 7
                    SQLstr = "ALTER TABLE [AppSettings] ADD [RewardExpirePeriod] nvarchar(25) NULL"
                Case 8
                    SQLstr = "ALTER TABLE [AppSettings] ADD [RedeemPointValue] nvarchar(25) NULL"
                Case 9
                    SQLstr = "ALTER TABLE [AppSettings] ADD [RedeemMaxPointPerInvoice] nvarchar(25) NULL"
                Case 10
                    SQLstr = "ALTER TABLE [AppSettings] ADD [RedeemMinPointPerInvoice] nvarchar(25) NULL"
                Case 11
                    SQLstr = "ALTER TABLE [AppSettings] ADD [RewardPointRoundOff] bit DEFAULT ((0)) NULL"
                Case 12
                    ' Each table is created in one step and gets its primary key in the next. The
                    ' ALTER in step 13 can only succeed because step 12 has already created
                    ' SpentPoints in the same transaction.
                    SQLstr = "CREATE TABLE [SpentPoints] ([Id] int IDENTITY (1,1) NOT NULL, [TranDate] datetime NULL, [InvTranId] nvarchar(10) NULL, [InvoiceNo] nvarchar(25) NULL, [ClientId] nvarchar(10) NULL, [InvoiceAmt] numeric(18,2) NULL, [PointsUsed] numeric(18,2) NULL, [PointsValue] numeric(18,2) NULL, [AccountAdjId] nvarchar(10) NULL)"
                Case 13
                    SQLstr = "ALTER TABLE [SpentPoints] ADD CONSTRAINT [PK_SpentPoints] PRIMARY KEY ([Id])"
                Case 14
                    SQLstr = "CREATE TABLE [PointsEarned] ([Id] int IDENTITY (1,1) NOT NULL, [TranDate] datetime NULL, [DocTranId] nvarchar(10) NULL, [TranType] nvarchar(20) NULL, [InvoiceNo] nvarchar(25) NULL, [ClientID] nvarchar(25) NULL, [InvoiceAmt] numeric(18,2) NULL, [PointsEarned] numeric(18,2) NULL, [ExpiringOn] datetime NULL)"
                Case 15
                    SQLstr = "ALTER TABLE [PointsEarned] ADD CONSTRAINT [PK_PointsEarned] PRIMARY KEY ([Id])"
                Case 16
                    ' This is the only statement in this batch that refers to parameters; its
                    ' values come from the block below.
                    SQLstr = "INSERT INTO SMSTemplates (Type, MsgFormat, AutoSend, CreatedBy, CreatedOn) VALUES (@Type, @MsgFormat, @AutoSend, @CreatedBy, @CreatedOn)"
                Case 17
                    SQLstr = "Update AppSettings SET DatabaseVer = '20'"
            End Select
            Using lcconn As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand
                    cmd.Transaction = tran
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = SQLstr
                    ' These parameters are attached to the command on all 17 steps, although only
                    ' the step 16 INSERT names them. CreatedOn is typed as DateTime and set to the
                    ' local current time.
                    With cmd
                        .Parameters.AddWithValue("Type", "Reward Point Earned")
                        .Parameters.AddWithValue("MsgFormat", "Dear {name}, thank you for shopping with us. You have earned {earnedpoint} points and currently have {pointbal} points in your reward wallet.")
                        ' The seeded template is stored with AutoSend off and CreatedBy set to
                        ' UPDATE.
                        .Parameters.AddWithValue("AutoSend", False)
                        .Parameters.AddWithValue("CreatedBy", "UPDATE")
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            tran.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 20." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        ' Failure tags follow the same pattern; for example, a failure in the SMS
                        ' template insert is logged as Upgrade Save 20.16.
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 20." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        tran.Commit(CommitMode.Immediate)
        _connection.Close()
        ApplyVersion21Schema()
    End Sub

    ''' <summary>
    ''' Adds a PointValue column to SpentPoints, a table that exists only after version 20 has
    ''' committed, then stamps version 21.
    ''' </summary>
    Private Sub ApplyVersion21Schema()
        Dim SQLstr As String = String.Empty
        _connection.Open()
        Dim tran = _connection.BeginTransaction
        For i As Integer = 1 To 2
            Select Case i
                Case 1
                    SQLstr = "ALTER TABLE [SpentPoints] ADD [PointValue] nvarchar(10) NULL"
                Case 2
                    SQLstr = "Update AppSettings SET DatabaseVer = '21'"
            End Select
            Using lcconn As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand
                    cmd.Transaction = tran
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = SQLstr
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            tran.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 21." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 21." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        tran.Commit(CommitMode.Immediate)
        _connection.Close()
        ApplyVersion22Schema()
    End Sub

    ''' <summary>
    ''' Drops TableMaster first if it already exists. Then, in one transaction, creates TableMaster
    ''' and nine other tables, seeds a default kitchen, adds columns to ProductMaster, TmpDocuments
    ''' and SaleInvoices, and stamps version 22 before moving on to version 23.
    ''' </summary>
    Private Sub ApplyVersion22Schema()
        Dim SQLstr As String = String.Empty
        ' Set only when TableMaster is found. It decides whether a separate drop runs before the
        ' main batch.
        Dim recexist = False
        Try
            _connection.Open()
            ' Any row returned by INFORMATION_SCHEMA.TABLES for this name means the table already
            ' exists.
            SQLstr = "SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'TableMaster'"
            Using chkCmd As New SqlCeCommand(SQLstr, _connection)
                Using dr = chkCmd.ExecuteReader
                    If dr.Read = True Then
                        recexist = True
                    End If
                    dr.Close()
                End Using
            End Using
            _connection.Close()
        Catch ex As Exception
            _connection.Close()
        End Try
        ' The drop runs in its own transaction and is committed before the main batch begins, so a
        ' later failure does not bring the table back. Any rows TableMaster held are discarded.
        If recexist = True Then
            _connection.Open()
            Dim tran2 = _connection.BeginTransaction
            SQLstr = "DROP TABLE [TableMaster]"
            Using lcconn As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand
                    cmd.Transaction = tran2
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = SQLstr
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            tran2.Rollback()
                        Catch ex1 As Exception
                            ' Drop failures use the fixed tags Delete 22 and Delete 22 RB, because
                            ' there is no step counter at this point.
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Delete 22 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Delete 22")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
            tran2.Commit(CommitMode.Immediate)
            _connection.Close()
        End If

        ' The main batch needs TableMaster to be absent; the drop above guarantees this whenever
        ' the existence check succeeded.
        _connection.Open()
        Dim tran = _connection.BeginTransaction
        ' Steps 1 to 20 pair a CREATE TABLE with a primary-key ALTER for ten tables. Step 21 seeds
        ' the kitchen, steps 22 to 29 add columns to existing tables, and step 30 stamps the
        ' version.
        For i As Integer = 1 To 30
            Select Case i
                Case 1
                    SQLstr = "CREATE TABLE [TableMaster] ([Id] int IDENTITY (1, 1) Not NULL, [TableName] nvarchar(50) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedBy] nvarchar(50) NULL, [UpdatedOn] datetime NULL, [Deleted] bit Default (0) NULL)"
                Case 2
                    SQLstr = "ALTER TABLE [TableMaster] ADD CONSTRAINT [PK_TableMaster] PRIMARY KEY ([Id])"
                Case 3
                    SQLstr = "CREATE TABLE [TableHoldRegister] ([Id] int IDENTITY (1,1) Not NULL, [TableId] nvarchar(10) NULL, [Serial] int NULL, [ItemId] nvarchar(10) NULL, [ItemName] nvarchar(100) NULL, [Qty] nvarchar(10) NULL, [UoM] nvarchar(20) NULL, [SalePrice] numeric(18,2) NULL, [TotalPrice] numeric(18,2) NULL, [CgstRate] nvarchar(10) NULL, [SgstRate] nvarchar(10) NULL, [IgstRate] nvarchar(10) NULL, [DiscountAmt] nvarchar(10) NULL, [DiscountVal] nvarchar(10) NULL, [DiscountType] nvarchar(10) NULL, [KotQty] nvarchar(10) NULL, [KOTPrint] bit Default (((0))) NULL, [BillType] nvarchar(20) NULL, [ClientID] nvarchar(20) NULL, [EmpID] nvarchar(20) NULL, [MRP] numeric(18,2) NULL)"
                Case 4
                    SQLstr = "ALTER TABLE [TableHoldRegister] ADD CONSTRAINT [PK_TableHoldRegister] PRIMARY KEY ([Id])"
                Case 5
                    SQLstr = "CREATE TABLE [RestroTableStatus] ([Id] int IDENTITY (1,1) Not NULL, [TableId] nvarchar(100) NULL, [StartTime] datetime NULL)"
                Case 6
                    SQLstr = "ALTER TABLE [RestroTableStatus] ADD CONSTRAINT [PK_RestroTableStatus] PRIMARY KEY ([Id])"
                Case 7
                    SQLstr = "CREATE TABLE [HoldTableKoTPrint] ([Id] int IDENTITY (1,1) Not NULL, [TableId] nvarchar(10) NULL, [ItemId] nvarchar(10) NULL, [KotPrintQty] nvarchar(10) NULL)"
                Case 8
                    SQLstr = "ALTER TABLE [HoldTableKoTPrint] ADD CONSTRAINT [PK_HoldTableKoTPrint] PRIMARY KEY ([Id])"
                Case 9
                    SQLstr = "CREATE TABLE [KOTRegister] ([Id] int IDENTITY (1,1) Not NULL, [KOTNo] nvarchar(20) NULL, [TranDate] datetime NULL, [TableId] nvarchar(20) NULL, [TableNo] nvarchar(20) NULL, [ServedBy] nvarchar(20) NULL, [AdditionalNotes] nvarchar(500) NULL, [KoTType] nvarchar(25) NULL, [Kitchen] nvarchar(50) NULL, [TokenNo] nvarchar(10) NULL, [KitchenId] nvarchar(25) NULL, [ContactNo] nvarchar(20) NULL, [CustomerName] nvarchar(100) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL)"
                Case 10
                    SQLstr = "ALTER TABLE [KOTRegister] ADD CONSTRAINT [PK_KOTRegister] PRIMARY KEY ([Id])"
                Case 11
                    SQLstr = "CREATE TABLE [KOTParticulars] ([Id] int IDENTITY (1,1) Not NULL, [KOTId] nvarchar(20) NULL, [ItemId] nvarchar(20) NULL, [ItemName] nvarchar(100) NULL, [Qty] nvarchar(10) NULL)"
                Case 12
                    SQLstr = "ALTER TABLE [KOTParticulars] ADD CONSTRAINT [PK_KOTParticulars] PRIMARY KEY ([Id])"
                Case 13
                    SQLstr = "CREATE TABLE [TableReservation] ([Id] int IDENTITY (1,1) Not NULL, [BookingDate] datetime NULL, [BookingTime] nvarchar(10) NULL, [ClientName] nvarchar(100) NULL, [ContactNo] nvarchar(20) NULL, [PAX] nvarchar(10) NULL, [SpecialNotes] nvarchar(500) NULL, [Deleted] bit Default ((0)) NULL, [Status] nvarchar(25) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedBy] nvarchar(50) NULL, [UpdatedOn] datetime NULL)"
                Case 14
                    SQLstr = "ALTER TABLE [TableReservation] ADD CONSTRAINT [PK_TableReservation] PRIMARY KEY ([Id])"
                Case 15
                    SQLstr = "CREATE TABLE [RecipeRegister] ([Id] int IDENTITY (1,1) Not NULL, [ItemId] nvarchar(20) NULL, [ItemName] nvarchar(100) NULL, [CookingMethod] nvarchar(2000) NULL, [Status] nvarchar(20) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedBy] nvarchar(50) NULL, [UpdatedOn] datetime NULL, [Deleted] bit Default (0) NULL)"
                Case 16
                    SQLstr = "ALTER TABLE [RecipeRegister] ADD CONSTRAINT [PK_RecipeRegister] PRIMARY KEY ([Id])"
                Case 17
                    SQLstr = "CREATE TABLE [RecipeParticulars] ([Id] int IDENTITY (1,1) Not NULL, [RecipeTranId] nvarchar(20) NULL, [ItemSerialNo] nvarchar(10) NULL, [ItemId] nvarchar(25) NULL, [ItemName] nvarchar(100) NULL, [Qty] nvarchar(25) NULL, [Unit] nvarchar(25) NULL, [Description] nvarchar(500) NULL, [CreatedBy] nvarchar(50) NULL, [UpdatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedOn] datetime NULL, [Deleted] bit Default (0) NULL)"
                Case 18
                    SQLstr = "ALTER TABLE [RecipeParticulars] ADD CONSTRAINT [PK_RecipeParticulars] PRIMARY KEY ([Id])"
                Case 19
                    SQLstr = "CREATE TABLE [KitchenMaster] ([Id] int IDENTITY (1,1) Not NULL, [KitchenName] nvarchar(50) NULL, [KoTPrinter] nvarchar(100) NULL, [KoTPrintSize] nvarchar(20) NULL, [PrintParam] nvarchar(20) NULL, [Deleted] bit Default (0) NULL, [CreatedBy] nvarchar(50) NULL, [UpdatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedOn] datetime NULL)"
                Case 20
                    SQLstr = "ALTER TABLE [KitchenMaster] ADD CONSTRAINT [PK_KitchenMaster] PRIMARY KEY ([Id])"
                Case 21
                    ' Runs after steps 19 and 20 so that KitchenMaster exists. It inserts one row
                    ' named Main Kitchen, with an empty printer, print size Auto and PrintParam
                    ' Fit.
                    SQLstr = "INSERT INTO KitchenMaster (KitchenName, KoTPrinter, KoTPrintSize, PrintParam, CreatedBy, CreatedOn) VALUES (@KitchenName, @KoTPrinter, @KoTPrintSize, @PrintParam, @CreatedBy, @CreatedOn)"
                Case 22
                    ' These ALTERs expect ProductMaster, TmpDocuments and SaleInvoices to exist
                    ' already. Adding a column that is already present fails the step and rolls
                    ' back all thirty steps.
                    SQLstr = "ALTER TABLE [ProductMaster] ADD [KitchenId] nvarchar(25) NULL"
                Case 23
                    SQLstr = "ALTER TABLE [ProductMaster] ADD [KoTPrint] bit Default (0) NULL"
                Case 24
                    SQLstr = "ALTER TABLE [TmpDocuments] ADD [TableNo] nvarchar(25) NULL"
                Case 25
                    SQLstr = "ALTER TABLE [TmpDocuments] ADD [TokenNo] nvarchar(10) NULL"
                Case 26
                    SQLstr = "ALTER TABLE [TmpDocuments] ADD [RestroBillType] nvarchar(25) NULL"
                Case 27
                    SQLstr = "ALTER TABLE [SaleInvoices] ADD [TableId] nvarchar(10) NULL"
                Case 28
                    SQLstr = "ALTER TABLE [SaleInvoices] ADD [TokenNo] nvarchar(10) NULL"
                Case 29
                    SQLstr = "ALTER TABLE [SaleInvoices] ADD [RestroBillType] nvarchar(25) NULL"
                Case 30
                    SQLstr = "Update AppSettings Set DatabaseVer = '22'"
            End Select
            Using lcconn As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand
                    cmd.Transaction = tran
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = SQLstr
                    ' As in version 20, the kitchen parameters are attached to every command, but
                    ' only the step 21 INSERT names them.
                    With cmd
                        .Parameters.AddWithValue("KitchenName", "Main Kitchen")
                        .Parameters.AddWithValue("KoTPrinter", "")
                        .Parameters.AddWithValue("KoTPrintSize", "Auto")
                        .Parameters.AddWithValue("PrintParam", "Fit")
                        .Parameters.AddWithValue("CreatedBy", "UPDATE")
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            tran.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 22." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        ' For example, a failure while seeding the kitchen is logged as Upgrade
                        ' Save 22.21.
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 22." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        tran.Commit(CommitMode.Immediate)
        _connection.Close()
        ' Reached only after version 22 has committed and the connection is closed; the next
        ' upgrade opens the connection itself.
        UpgradeSchemaTo23()
    End Sub

End Class
