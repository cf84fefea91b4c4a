' Moves the SQL Server Compact database forward one version at a time: first the changes that
' reach version 18, then 19, 20 and 21, and then it hands off to UpgradeToVersion22. Each step
' opens the shared _connection and runs a numbered list of DDL and data statements inside one
' transaction. It then commits, closes the connection and calls the next step, so calling
' UpgradeTo18 runs the whole chain. Every step ends by writing its number into
' AppSettings.DatabaseVer in the same transaction, so the stored version advances only when all of
' that step's statements succeed. A failing statement rolls back the current step, logs the error,
' shows a message and exits the application, while steps already committed stay applied.
Imports System.Data.SqlServerCe

Partial Public Class DatabaseUpgradeForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates the TableMaster, LocationMaster, sale order and ShippingRegister tables, adds or
    ''' widens columns on existing tables, seeds the sale order numbering settings and sets
    ''' DatabaseVer to '18' before chaining to UpgradeTo19.
    ''' </summary>
    Private Sub UpgradeTo18()
        ' Holds the statement chosen by the Select Case for the current pass and keeps its value
        ' between passes, so a value of i with no matching Case would run the previous statement
        ' again.
        Dim sSql As String = String.Empty
        ' _connection is a form field shared by every step; it must be closed on entry, because
        ' each step opens it here and closes it again before calling the next step.
        _connection.Open()
        Dim Tran As SqlCeTransaction
        ' One transaction spans all 61 statements, so a failure anywhere undoes the whole
        ' version-18 step rather than leaving some of its tables or columns in place.
        Tran = _connection.BeginTransaction()
        ' The upper bound must equal the highest Case number; adding a statement means adding a
        ' Case and raising this bound, otherwise the new Case never runs or an old statement
        ' repeats.
        For i As Integer = 1 To 61
            Select Case i
                Case 1
                    sSql = "CREATE TABLE [TableMaster] ([Id] int IDENTITY (1,1) NOT NULL, " & _
                            "[TableName] nvarchar(50) NULL, " & _
                            "[CreatedBy] nvarchar(50) NULL, " & _
                            "[CreatedOn] datetime NULL, " & _
                            "[UpdatedBy] nvarchar(50) NULL, " & _
                            "[UpdatedOn] datetime NULL, " & _
                            "[Deleted] bit DEFAULT ((0)) NULL)"
                Case 2
                    ' Must run after case 1 because the constraint needs the table to exist; the
                    ' same create-then-key pair is used for every new table in these steps.
                    sSql = "ALTER TABLE [TableMaster] ADD CONSTRAINT [PK_TableMaster] PRIMARY KEY ([Id])"
                Case 3
                    ' Cases 3 and 4 add the same nullable 1000-character Description column to the
                    ' purchase lines and the purchase return lines.
                    sSql = "ALTER TABLE [PurchaseParticulars] ADD [Description] nvarchar(1000) NULL"
                Case 4
                    sSql = "ALTER TABLE [PurchaseReturnParticulars] ADD [Description] nvarchar(1000) NULL"
                Case 5
                    sSql = "CREATE TABLE [LocationMaster] ([Id] int IDENTITY (1,1) NOT NULL, " & _
                            "[LocationName] nvarchar(50) NULL, " & _
                            "[CreatedBy] nvarchar(50) NULL, " & _
                            "[CreatedOn] datetime NULL, " & _
                            "[UpdatedBy] nvarchar(50) NULL, " & _
                            "[UpdatedOn] datetime NULL, " & _
                            "[Deleted] bit DEFAULT ((0)) NULL)"
                Case 6
                    sSql = "ALTER TABLE [LocationMaster] ADD CONSTRAINT [PK_LocationMaster] PRIMARY KEY ([Id])"
                Case 7
                    sSql = "ALTER TABLE [ProductMaster] ADD [LocationRack] nvarchar(25) NULL"
                Case 8
                    ' Cases 8 to 11 add the sale order numbering settings, and cases 12 and 13
                    ' then fill them; those updates only work because the columns were added
                    ' earlier in the same transaction.
                    sSql = "ALTER TABLE [AppSettings] ADD [SaleOrderSeq] nvarchar(25) NULL"
                Case 9
                    sSql = "ALTER TABLE [AppSettings] ADD [SaleOrderIDFormat] nvarchar(25) NULL"
                Case 10
                    sSql = "ALTER TABLE [AppSettings] ADD [ResetSaleOrderSeqMonthly] bit DEFAULT ((0)) NULL"
                Case 11
                    sSql = "ALTER TABLE [AppSettings] ADD [SaleOrderIDResetDate] datetime NULL"
                Case 12
                    ' Has no WHERE clause, so every AppSettings row gets a starting sequence of
                    ' '0', stored as text because the column is nvarchar.
                    sSql = "UPDATE APPSETTINGS SET SaleOrderSeq = '0'"
                Case 13
                    sSql = "UPDATE APPSETTINGS SET SaleOrderIDFormat = 'SO-SEQ'"
                Case 14
                    ' Header table for sale orders; lines go to SaleOrderParticulars and named
                    ' totals to SaleOrderSubTotals, which both carry OrderTranId and OrderNo as
                    ' plain text columns with no foreign key constraint.
                    sSql = "CREATE TABLE [SaleOrderRegister] ([Id] int IDENTITY (1,1) NOT NULL, " & _
                    "[OrderType] nvarchar(20) NULL, " & _
                    "[OrderNo] nvarchar(20) NULL, " & _
                    "[TranDate] datetime NULL, " & _
                    "[ClientName] nvarchar(100) NULL, " & _
                    "[MobileNo] nvarchar(20) NULL, " & _
                    "[Address] nvarchar(200) NULL, " & _
                    "[ClientGSTIN] nvarchar(30) NULL, " & _
                    "[State] nvarchar(50) NULL, " & _
                    "[SubTotalAmount] numeric(18,2) NULL, " & _
                    "[ShippingAmt] numeric(18,2) NULL, " & _
                    "[CgstAmt] numeric(18,2) NULL, " & _
                    "[SgstAmt] numeric(18,2) NULL, " & _
                    "[IgstAmt] numeric(18,2) NULL, " & _
                    "[RoundOff] numeric(18,2) NULL, " & _
                    "[TotalAmount] numeric(18,2) NULL, " & _
                    "[ClientId] nvarchar(20) NULL, " & _
                    "[Remarks] nvarchar(200) NULL, " & _
                    "[AccountType] nvarchar(25) NULL, " & _
                    "[AccountId] nvarchar(25) NULL, " & _
                    "[DeliveryTerms] nvarchar(200) NULL, " & _
                    "[ValidTill] datetime NULL, " & _
                    "[DocReference] nvarchar(50) NULL, " & _
                    "[DocReferenceNo] nvarchar(50) NULL, " & _
                    "[DocTaxMethod] nvarchar(25) NULL, " & _
                    "[CreatedBy] nvarchar(50) NULL, " & _
                    "[UpdatedBy] nvarchar(50) NULL, " & _
                    "[CreatedOn] datetime NULL, " & _
                    "[UpdatedOn] datetime NULL, " & _
                    "[Deleted] bit DEFAULT ((0)) NULL, " & _
                    "[YearSeq] nvarchar(25) NULL, " & _
                    "[ShowStatus] bit DEFAULT (((0))) NULL, " & _
                    "[isClosed] bit DEFAULT (((0))) NULL, " & _
                    "[ShippingTaxRate] nvarchar(10) NULL, " & _
                    "[ShippingCessRate] nvarchar(10) NULL, " & _
                    "[CessAmt] numeric(18,2) NULL)"
                Case 15
                    sSql = "ALTER TABLE [SaleOrderRegister] ADD CONSTRAINT [PK_SaleOrderRegister] PRIMARY KEY ([Id])"
                Case 16
                    sSql = "CREATE TABLE [SaleOrderParticulars] ([Id] int IDENTITY (1,1) NOT NULL, " & _
                    "[OrderTranId] nvarchar(20) NULL, " & _
                    "[OrderNo] nvarchar(25) NULL, " & _
                    "[ItemSerialNo] nvarchar(10) NULL, " & _
                    "[ItemId] nvarchar(25) NULL, " & _
                    "[ItemName] nvarchar(100) NULL, " & _
                    "[Amount] numeric(18,2) NULL, " & _
                    "[CGSTRate] nvarchar(20) NULL, " & _
                    "[SGSTRate] nvarchar(20) NULL, " & _
                    "[IGSTRate] nvarchar(20) NULL, " & _
                    "[Qty] nvarchar(25) NULL, " & _
                    "[Unit] nvarchar(25) NULL, " & _
                    "[SalePrice] numeric(18,2) NULL, " & _
                    "[Discount] nvarchar(25) NULL, " & _
                    "[Description] nvarchar(1000) NULL, " & _
                    "[CreatedBy] nvarchar(50) NULL, " & _
                    "[UpdatedBy] nvarchar(50) NULL, " & _
                    "[CreatedOn] datetime NULL, " & _
                    "[UpdatedOn] datetime NULL, " & _
                    "[Deleted] bit DEFAULT ((0)) NULL, " & _
                    "[MRP] numeric(18,2) NULL, " & _
                    "[CessRate] nvarchar(10) NULL)"
                Case 17
                    sSql = "ALTER TABLE [SaleOrderParticulars] ADD CONSTRAINT [PK_SaleOrderParticulars] PRIMARY KEY ([Id])"
                Case 18
                    sSql = "CREATE TABLE [SaleOrderSubTotals] ([Id] int IDENTITY (1,1) NOT NULL, " & _
                    "[OrderTranId] nvarchar(20) NULL, " & _
                    "[TotalName] nvarchar(100) NULL, " & _
                    "[TotalAmount] numeric(18,2) NULL, " & _
                    "[OrderNo] nvarchar(25) NULL)"
                Case 19
                    sSql = "ALTER TABLE [SaleOrderSubTotals] ADD CONSTRAINT [PK_SaleOrderSubTotals] PRIMARY KEY ([Id])"
                Case 20
                    ' DocType and DocID identify the document a shipping address belongs to; no
                    ' constraint links them to any other table.
                    sSql = "CREATE TABLE [ShippingRegister] ([Id] int IDENTITY (1,1) NOT NULL, " & _
                    "[DocType] nvarchar(30) NULL, " & _
                    "[DocID] nvarchar(10) NULL, " & _
                    "[ClientName] nvarchar(100) NULL, " & _
                    "[Address] nvarchar(250) NULL, " & _
                    "[City] nvarchar(50) NULL, " & _
                    "[State] nvarchar(50) NULL, " & _
                    "[PIN] nvarchar(10) NULL, " & _
                    "[ContactNo] nvarchar(20) NULL)"
                Case 21
                    sSql = "ALTER TABLE [ShippingRegister] ADD CONSTRAINT [PK_ShippingRegister] PRIMARY KEY ([Id])"
                Case 22
                    sSql = "ALTER TABLE [TmpDocuments] ADD [ShippingName] nvarchar(100) NULL"
                Case 23
                    sSql = "ALTER TABLE [TmpDocuments] ADD [ShippingAddress] nvarchar(500) NULL"
                Case 24
                    sSql = "ALTER TABLE [TmpDocuments] ADD [ShippingContactNo] nvarchar(20) NULL"
                Case 25
                    sSql = "ALTER TABLE [TmpDocuments] ADD [ShippingState] nvarchar(100) NULL"
                Case 26
                    sSql = "ALTER TABLE [SaleInvoices] ADD [DueDate] datetime NULL"
                Case 27
                    ' Unlike the other bit columns added in these steps, Status defaults to 1
                    ' rather than 0 for rows inserted without a value.
                    sSql = "ALTER TABLE [ProductMaster] ADD [Status] bit DEFAULT ((1)) NULL"
                Case 28
                    sSql = "ALTER TABLE [AppSettings] ADD [SameSerialAction] nvarchar(20) NULL"
                Case 29
                    sSql = "ALTER TABLE [ProductPurchaseExtras] ADD [Misc] nvarchar(100) NULL"
                Case 30
                    sSql = "ALTER TABLE [ProductPurchaseExtras] ADD [InvoiceId] nvarchar(25) NULL"
                Case 31
                    sSql = "ALTER TABLE [PaymentRegister] ADD [IsAdvance] bit DEFAULT ((0)) NULL"
                Case 32
                    ' ALTER COLUMN widens an existing column instead of adding one; cases 34 and
                    ' 37 to 43 do the same, bringing message texts and line descriptions to
                    ' nvarchar(1000).
                    sSql = "ALTER TABLE [SMSTemplates] ALTER COLUMN [MsgFormat] nvarchar(1000) NULL"
                Case 33
                    sSql = "ALTER TABLE [SMSTemplates] ADD [DLTTemplateID] nvarchar(100) NULL"
                Case 34
                    sSql = "ALTER TABLE [SMSQueue] ALTER COLUMN [Msg] nvarchar(1000) NULL"
                Case 35
                    sSql = "ALTER TABLE [StockSerials] ADD [IMEI1] nvarchar(50) NULL"
                Case 36
                    sSql = "ALTER TABLE [StockSerials] ADD [IMEI2] nvarchar(50) NULL"
                Case 37
                    sSql = "ALTER TABLE [PurchaseOrderParticulars] ALTER COLUMN [Description] nvarchar(1000) NULL"
                Case 38
                    sSql = "ALTER TABLE [DeliveryNoteParticulars] ALTER COLUMN [Description] nvarchar(1000) NULL"
                Case 39
                    sSql = "ALTER TABLE [SaleInvoiceParticulars] ALTER COLUMN [Description] nvarchar(1000) NULL"
                Case 40
                    sSql = "ALTER TABLE [PerformaInvParticulars] ALTER COLUMN [Description] nvarchar(1000) NULL"
                Case 41
                    sSql = "ALTER TABLE [QuotationParticulars] ALTER COLUMN [Description] nvarchar(1000) NULL"
                Case 42
                    sSql = "ALTER TABLE [SaleReturnParticulars] ALTER COLUMN [Description] nvarchar(1000) NULL"
                Case 43
                    sSql = "ALTER TABLE [TmpDocumentParticulars] ALTER COLUMN [Description] nvarchar(1000) NULL"
                Case 44
                    sSql = "ALTER TABLE [TmpDocuments] ADD [DocLine3Text] nvarchar(50) NULL"
                Case 45
                    sSql = "ALTER TABLE [TmpDocuments] ADD [DocLine3Val] nvarchar(50) NULL"
                Case 46
                    ' SMSQueue gets DLTTemplateId as nvarchar(50), while SMSTemplates received
                    ' DLTTemplateID as nvarchar(100) in case 33.
                    sSql = "ALTER TABLE [SMSQueue] ADD [DLTTemplateId] nvarchar(50) NULL"
                Case 47
                    ' Cases 47 to 59 give HoldDocuments a due date and the full set of shipping
                    ' fields, all nullable so existing held documents stay valid.
                    sSql = "ALTER TABLE [HoldDocuments] ADD [DueDate] datetime NULL"
                Case 48
                    sSql = "ALTER TABLE [HoldDocuments] ADD [ShippingName] nvarchar(100) NULL"
                Case 49
                    sSql = "ALTER TABLE [HoldDocuments] ADD [ShippingAddress] nvarchar(250) NULL"
                Case 50
                    sSql = "ALTER TABLE [HoldDocuments] ADD [ShippingCity] nvarchar(50) NULL"
                Case 51
                    sSql = "ALTER TABLE [HoldDocuments] ADD [ShippingState] nvarchar(50) NULL"
                Case 52
                    sSql = "ALTER TABLE [HoldDocuments] ADD [ShippingContactNo] nvarchar(20) NULL"
                Case 53
                    sSql = "ALTER TABLE [HoldDocuments] ADD [ShippingReferenceNo] nvarchar(25) NULL"
                Case 54
                    sSql = "ALTER TABLE [HoldDocuments] ADD [ShippingVehicleNo] nvarchar(25) NULL"
                Case 55
                    sSql = "ALTER TABLE [HoldDocuments] ADD [ShippingMethod] nvarchar(25) NULL"
                Case 56
                    sSql = "ALTER TABLE [HoldDocuments] ADD [ShippingTransporter] nvarchar(50) NULL"
                Case 57
                    sSql = "ALTER TABLE [HoldDocuments] ADD [ShippingTransporterGSTIN] nvarchar(20) NULL"
                Case 58
                    sSql = "ALTER TABLE [HoldDocuments] ADD [ShippingMisc] nvarchar(100) NULL"
                Case 59
                    sSql = "ALTER TABLE [HoldDocuments] ADD [ShippingPinCode] nvarchar(10) NULL"
                Case 60
                    ' Changes a single lookup row matched by its exact StateName text; if no row
                    ' has that name, the UPDATE affects zero rows and raises no error.
                    sSql = "UPDATE StateCode Set StateNo = '26' where StateName = 'Daman and Diu'"
                Case 61
                    ' Kept last so the version number is written only after every earlier
                    ' statement in this transaction has run without error.
                    sSql = "Update AppSettings SET DatabaseVer = '18'"
            End Select
            Using ceConn As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand
                    With cmd
                        ' Tran was begun on _connection, so the command is bound to that same
                        ' connection for the statement to take part in the transaction.
                        .Transaction = Tran
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = sSql
                        Try
                            ' None of these statements return rows, so the affected-row count
                            ' returned by ExecuteNonQuery is not used.
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                ' Discards every statement already run in this step; for example,
                                ' a failure at i = 14 also undoes the tables and AppSettings
                                ' changes from cases 1 to 13, leaving DatabaseVer at its previous
                                ' value.
                                Tran.Rollback()
                            Catch exRb As Exception
                                ' If the rollback itself fails, the first 250 characters of that
                                ' error are logged under a tag built from the step and statement
                                ' number, such as 'Upgrade 18.14 RB', and the application exits
                                ' without reaching the close below.
                                DatabaseLogging.LogEvent(exRb.ToString.Substring(0, 250), "Error", "Upgrade 18." & i & " RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Application.Exit()
                                Exit Sub
                            End Try
                            ' Closing is guarded by the state check so the connection is left
                            ' closed after a successful rollback.
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            ' The original error is logged under 'Upgrade Save 18.' followed by i,
                            ' so a failure at i = 61 logs as 'Upgrade Save 18.61', which points
                            ' straight to the Case that failed.
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 18." & i)
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' Application.Exit returns to the caller instead of ending the process
                            ' at once, so Exit Sub is still needed to stop the loop from going on
                            ' to the next statement or to Commit.
                            Application.Exit()
                            Exit Sub
                        End Try
                    End With
                End Using
            End Using
        Next
        ' Reached only when all 61 statements have succeeded; CommitMode.Immediate writes the
        ' changes to the database file at commit time instead of leaving them for a later flush.
        Tran.Commit(CommitMode.Immediate)
        _connection.Close()
        ' Called only after this step has committed and closed _connection, because UpgradeTo19
        ' opens the same connection object again.
        UpgradeTo19()
    End Sub

    ''' <summary>
    ''' Adds a QRCode image column to TmpDocuments and rebuilds TmpDocumentParticulars with the
    ''' line-item columns listed in case 3, then sets DatabaseVer to '19' and chains to UpgradeTo20,
    ''' using the same transaction and failure handling as UpgradeTo18.
    ''' </summary>
    Private Sub UpgradeTo19()
        Dim sSql As String = String.Empty
        _connection.Open()
        Dim Tran As SqlCeTransaction
        Tran = _connection.BeginTransaction()
        For i As Integer = 1 To 4
            Select Case i
                Case 1
                    sSql = "ALTER TABLE [TmpDocuments] ADD [QRCode] image NULL"
                Case 2
                    ' The table is dropped and recreated rather than altered, so any rows it holds
                    ' are lost; the drop must come before the create because both use the same
                    ' table name.
                    sSql = "DROP TABLE [TmpDocumentParticulars]"
                Case 3
                    ' The new definition has no Id column and no primary key, unlike the other
                    ' tables created in these steps.
                    sSql = "CREATE TABLE [TmpDocumentParticulars] ([ItemSerialNo] nvarchar(10) NULL, " & _
                    "[ItemName] nvarchar(100) NULL, " & _
                    "[Amount] numeric(18,2) NULL, " & _
                    "[CGSTRate] nvarchar(20) NULL, " & _
                    "[SGSTRate] nvarchar(20) NULL, " & _
                    "[IGSTRate] nvarchar(20) NULL, " & _
                    "[Qty] nvarchar(25) NULL, " & _
                    "[Unit] nvarchar(25) NULL, " & _
                    "[SalePrice] numeric(18,2) NULL, " & _
                    "[Discount] nvarchar(25) NULL, " & _
                    "[HSN] nvarchar(40) NULL, " & _
                    "[Description] nvarchar(1000) NULL, " & _
                    "[MRP] numeric(18,2) NULL, " & _
                    "[NetAmount] numeric(18,2) NULL, " & _
                    "[NetRate] numeric(18,2) NULL, " & _
                    "[GroupName] nvarchar(50) NULL)"
                Case 4
                    ' Written in the same transaction, so a failed drop or create leaves the
                    ' stored version at '18'.
                    sSql = "Update AppSettings SET DatabaseVer = '19'"
            End Select
            Using ceConn As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand
                    With cmd
                        .Transaction = Tran
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = sSql
                        Try
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                Tran.Rollback()
                            Catch exRb As Exception
                                DatabaseLogging.LogEvent(exRb.ToString.Substring(0, 250), "Error", "Upgrade 19." & i & " RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Application.Exit()
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 19." & i)
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                    End With
                End Using
            End Using
        Next
        Tran.Commit(CommitMode.Immediate)
        _connection.Close()
        ' Runs only after version 19 has been committed and _connection closed.
        UpgradeTo20()
    End Sub

    ''' <summary>
    ''' Adds the reward program settings to AppSettings, creates the SpentPoints and PointsEarned
    ''' tables, inserts one SMS template for earned points and sets DatabaseVer to '20' before
    ''' chaining to UpgradeTo21.
    ''' </summary>
    Private Sub UpgradeTo20()
        Dim sSql As String = String.Empty
        _connection.Open()
        Dim Tran As SqlCeTransaction
        Tran = _connection.BeginTransaction()
        For i As Integer = 1 To 17
            Select Case i
                Case 1
                    ' Cases 1 to 11 add the reward settings; the nvarchar ones have no default,
                    ' and this step writes no values into them.
                    sSql = "ALTER TABLE [AppSettings] ADD [RewardProgramActive] bit DEFAULT ((0)) NULL"
                Case 2
                    sSql = "ALTER TABLE [AppSettings] ADD [RewardMinPointBalance] nvarchar(25) NULL"
                Case 3
                    sSql = "ALTER TABLE [AppSettings] ADD [RewardGeneratePoint] nvarchar(25) NULL"
                Case 4
                    sSql = "ALTER TABLE [AppSettings] ADD [RewardGenerateAmount] nvarchar(25) NULL"
                Case 5
                    sSql = "ALTER TABLE [AppSettings] ADD [RewardMinInvValue] nvarchar(25) NULL"
                Case 6
                    sSql = "ALTER TABLE [AppSettings] ADD [RewardMaxPointsPerInvoice] nvarchar(25) NULL"
                Case 7
                    sSql = "ALTER TABLE [AppSettings] ADD [RewardExpirePeriod] nvarchar(25) NULL"
                Case 8
                    sSql = "ALTER TABLE [AppSettings] ADD [RedeemPointValue] nvarchar(25) NULL"
                Case 9
                    sSql = "ALTER TABLE [AppSettings] ADD [RedeemMaxPointPerInvoice] nvarchar(25) NULL"
                Case 10
                    sSql = "ALTER TABLE [AppSettings] ADD [RedeemMinPointPerInvoice] nvarchar(25) NULL"
                Case 11
                    sSql = "ALTER TABLE [AppSettings] ADD [RewardPointRoundOff] bit DEFAULT ((0)) NULL"
                Case 12
                    ' Created without a key; case 13 adds the primary key, just as cases 14 and 15
                    ' do for PointsEarned.
                    sSql = "CREATE TABLE [SpentPoints] ([Id] int IDENTITY (1,1) NOT NULL, " & _
                        "[TranDate] datetime NULL, " & _
                        "[InvTranId] nvarchar(10) NULL, " & _
                        "[InvoiceNo] nvarchar(25) NULL, " & _
                        "[ClientId] nvarchar(10) NULL, " & _
                        "[InvoiceAmt] numeric(18,2) NULL, " & _
                        "[PointsUsed] numeric(18,2) NULL, " & _
                        "[PointsValue] numeric(18,2) NULL, " & _
                        "[AccountAdjId] nvarchar(10) NULL)"
                Case 13
                    sSql = "ALTER TABLE [SpentPoints] ADD CONSTRAINT [PK_SpentPoints] PRIMARY KEY ([Id])"
                Case 14
                    sSql = "CREATE TABLE [PointsEarned] ([Id] int IDENTITY (1,1) NOT NULL, " & _
                        "[TranDate] datetime NULL, " & _
                        "[DocTranId] nvarchar(10) NULL, " & _
                        "[TranType] nvarchar(20) NULL, " & _
                        "[InvoiceNo] nvarchar(25) NULL, " & _
                        "[ClientID] nvarchar(25) NULL, " & _
                        "[InvoiceAmt] numeric(18,2) NULL, " & _
                        "[PointsEarned] numeric(18,2) NULL, " & _
                        "[ExpiringOn] datetime NULL)"
                Case 15
                    sSql = "ALTER TABLE [PointsEarned] ADD CONSTRAINT [PK_PointsEarned] PRIMARY KEY ([Id])"
                Case 16
                    ' The only parameterised statement in these steps; it runs inside the same
                    ' transaction, so the template row is removed along with everything else if
                    ' case 17 fails.
                    sSql = "INSERT INTO SMSTemplates " & _
                        "(Type, " & _
                        "MsgFormat, " & _
                        "AutoSend, " & _
                        "CreatedBy, " & _
                        "CreatedOn) VALUES " & _
                        "(@Type, " & _
                        "@MsgFormat, " & _
                        "@AutoSend, " & _
                        "@CreatedBy, " & _
                        "@CreatedOn)"
                Case 17
                    sSql = "Update AppSettings SET DatabaseVer = '20'"
            End Select
            Using ceConn As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand
                    With cmd
                        .Transaction = Tran
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = sSql
                        ' Supplies the values for case 16's INSERT: a template of type 'Reward
                        ' Point Earned' whose text carries the {name}, {earnedpoint} and
                        ' {pointbal} tokens, with AutoSend off and CreatedBy set to 'UPDATE'.
                        With .Parameters
                            .AddWithValue("Type", "Reward Point Earned")
                            .AddWithValue("MsgFormat", "Dear {name}, thank you for shopping with us. You have earned {earnedpoint} points and currently have {pointbal} points in your reward wallet.")
                            .AddWithValue("AutoSend", False)
                            .AddWithValue("CreatedBy", "UPDATE")
                            ' CreatedOn is added with an explicit DateTime type and the local time
                            ' from Now, rather than through AddWithValue like the other four
                            ' values.
                            .Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                        End With
                        Try
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                Tran.Rollback()
                            Catch exRb As Exception
                                DatabaseLogging.LogEvent(exRb.ToString.Substring(0, 250), "Error", "Upgrade 20." & i & " RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Application.Exit()
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 20." & i)
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                    End With
                End Using
            End Using
        Next
        ' Commits the reward settings, both new tables and the SMS template together as version
        ' 20.
        Tran.Commit(CommitMode.Immediate)
        _connection.Close()
        ' Called only after version 20 has been committed and _connection closed.
        UpgradeTo21()
    End Sub

    ''' <summary>
    ''' Adds a PointValue text column to SpentPoints and sets DatabaseVer to '21', using the same
    ''' transaction and failure handling as the earlier steps, then passes control to
    ''' UpgradeToVersion22.
    ''' </summary>
    Private Sub UpgradeTo21()
        Dim sSql As String = String.Empty
        _connection.Open()
        Dim Tran As SqlCeTransaction
        Tran = _connection.BeginTransaction()
        For i As Integer = 1 To 2
            Select Case i
                Case 1
                    ' SpentPoints already has PointsValue as numeric(18,2) from UpgradeTo20; this
                    ' adds a separate PointValue column as nvarchar(10).
                    sSql = "ALTER TABLE [SpentPoints] ADD [PointValue] nvarchar(10) NULL"
                Case 2
                    ' If case 1 fails, the rollback keeps DatabaseVer at '20', the value
                    ' UpgradeTo20 already committed.
                    sSql = "Update AppSettings SET DatabaseVer = '21'"
            End Select
            Using ceConn As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand
                    With cmd
                        .Transaction = Tran
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = sSql
                        Try
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                Tran.Rollback()
                            Catch exRb As Exception
                                DatabaseLogging.LogEvent(exRb.ToString.Substring(0, 250), "Error", "Upgrade 21." & i & " RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Application.Exit()
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 21." & i)
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                    End With
                End Using
            End Using
        Next
        ' Commits the version 21 changes; the connection is closed before the chain moves on.
        Tran.Commit(CommitMode.Immediate)
        _connection.Close()
        ' UpgradeToVersion22 starts with _connection already closed, in the same state each step
        ' here expects on entry.
        UpgradeToVersion22()
    End Sub
End Class
