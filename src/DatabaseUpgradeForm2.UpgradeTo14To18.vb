' Brings a SQL Server Compact database from schema version 13 up to 18, one version per method, by
' running fixed SQL statements on the shared _connection field. Each method opens _connection,
' begins one transaction, and runs its statements in order. The last statement stamps the new
' version into AppSettings.DatabaseVer. The method then commits with CommitMode.Immediate, closes
' the connection and calls the next method, so a single call to UpgradeTo14 walks the whole chain
' through to ApplyVersion19Schema. If any statement throws, the transaction is rolled back, the
' error is logged with a tag naming the version and step, the user is shown a message and the
' application is told to exit.
Imports System.Data.SqlServerCe

Partial Public Class DatabaseUpgradeForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies version 14: it widens one column and stamps the version, both inside one
    ''' transaction. It expects _connection to be closed on entry, because it opens the connection
    ''' itself; each later method in the chain relies on the same rule.
    ''' </summary>
    Private Sub UpgradeTo14()
        Dim tQuery As String = String.Empty
        _connection.Open()
        Dim myTrans As SqlCeTransaction
        ' This one transaction covers both statements below, so the column change and the version
        ' stamp are committed together or rolled back together.
        myTrans = _connection.BeginTransaction()
        ' Makes TmpDocumentSetup.GSTIN an nvarchar(200) that allows NULL.
        tQuery = "ALTER TABLE [TmpDocumentSetup] ALTER COLUMN [GSTIN] nvarchar(200) NULL"
        Using myConnection = New SqlCeConnection(_connectionString)
            Using sqlComm As New SqlCeCommand()
                With sqlComm
                    ' The command runs on the shared _connection under myTrans, the transaction
                    ' begun on that same connection.
                    .Transaction = myTrans
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = tQuery
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            ' Undoes everything this method has done so far in the transaction.
                            ' For version 14 that is only this first statement.
                            myTrans.Rollback()
                        Catch ex2 As Exception
                            ' When the rollback itself throws, the code logs and reports only the
                            ' rollback failure, tagged "Upgrade 14.1 RB", and leaves without
                            ' closing _connection and without logging the original error.
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 14.1 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        ' The connection is closed before logging and showing the message, so it
                        ' is no longer held open while the message box waits for the user.
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        ' Only the first 250 characters of the exception text are written to the
                        ' log. The third argument tags the failing step, here the first statement
                        ' of version 14.
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 14.1")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        ' Application.Exit returns to its caller instead of stopping at once, so
                        ' Exit Sub is what keeps the method from going on to the next statement,
                        ' the commit and the next upgrade.
                        Exit Sub
                    End Try

                End With
            End Using
        End Using

        ' The version stamp runs in the same transaction as the schema change, so DatabaseVer
        ' reads '14' only once the GSTIN change is committed as well.
        tQuery = "Update AppSettings SET DatabaseVer = '14'"
        Using myConnection = New SqlCeConnection(_connectionString)
            Using sqlComm As New SqlCeCommand()
                With sqlComm
                    .Transaction = myTrans
                    .Connection = _connection
                    .CommandType = CommandType.Text
                    .CommandText = tQuery
                    Try
                        .ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            myTrans.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 14.2 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then _connection.Close()
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade 14.2 Save")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try

                End With
            End Using
        End Using

        ' CommitMode.Immediate has SQL Server Compact flush the committed changes to the database
        ' file at once, rather than leaving the flush for later.
        myTrans.Commit(CommitMode.Immediate)

        ' The connection is closed before UpgradeTo15 runs, because UpgradeTo15 opens it again at
        ' its start.
        _connection.Close()
        UpgradeTo15()


    End Sub

    ''' <summary>
    ''' Applies version 15: it adds a MultiCompanies table and a CompanySeq setting, then stamps the
    ''' version. Statements are picked by loop index, so each step's position in the Select Case is
    ''' also its execution order.
    ''' </summary>
    Private Sub UpgradeTo15()
        Dim tQuery As String = String.Empty
        _connection.Open()
        Dim myTrans As SqlCeTransaction
        myTrans = _connection.BeginTransaction()
        ' The loop bound must equal the highest Case number. Beyond it, no Case would match,
        ' tQuery would keep the previous statement, and that statement would run again.
        For i As Integer = 1 To 5
            Select Case i
                Case 1
                    ' The table is created first and its primary key is added as a separate
                    ' statement in the next step, so step 2 depends on step 1 having succeeded.
                    tQuery = "CREATE TABLE [MultiCompanies] ([Id] int IDENTITY (1,1) NOT NULL, [CompanyName] nvarchar(50) NULL, [CompanyId] nvarchar(20) NULL, [Deleted] bit DEFAULT (0) NULL, [CreatedOn] datetime NULL, [DeletedOn] datetime NULL)"
                Case 2
                    tQuery = "ALTER TABLE [MultiCompanies] ADD CONSTRAINT [PK_MultiCompanies] PRIMARY KEY ([Id])"
                Case 3
                    ' The column is added at step 3 and filled at step 4. Both run in the same
                    ' transaction, so the UPDATE sees the new column before anything is committed.
                    tQuery = "ALTER TABLE [AppSettings] ADD [CompanySeq] nvarchar(20) NULL"
                Case 4
                    tQuery = "Update AppSettings SET CompanySeq = @CompanySeq"
                Case 5
                    tQuery = "Update AppSettings SET DatabaseVer = '15'"
            End Select
            Using myConnection = New SqlCeConnection(_connectionString)
                Using sqlComm As New SqlCeCommand()
                    With sqlComm
                        .Transaction = myTrans
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = tQuery
                        ' The @CompanySeq parameter is attached to every command in this loop, but
                        ' only the step 4 statement refers to it, and there it sets CompanySeq to
                        ' "1" in each AppSettings row.
                        .Parameters.AddWithValue("@CompanySeq", "1")
                        Try
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                myTrans.Rollback()
                            Catch ex2 As Exception
                                ' The step number is built into the tag. For example, a failed
                                ' rollback after step 4 is logged as "Upgrade 15.4 RB", and a
                                ' failed step 4 itself as "Upgrade Save 15.4".
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 15." & i & " RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Application.Exit()
                                Exit Sub
                            End Try
                            ' Once the rollback has succeeded, none of the five statements,
                            ' including the new table, remain in the database.
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 15." & i)
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                    End With
                End Using
            End Using
        Next
        ' The commit is reached only after all five statements have succeeded, because every
        ' failure path leaves the method with Exit Sub.
        myTrans.Commit(CommitMode.Immediate)

        _connection.Close()
        ' Version 16 runs only after version 15 has committed and the connection has been closed.
        UpgradeTo16()


    End Sub

    ''' <summary>
    ''' Applies version 16: it creates the HoldDocuments and HoldParticulars tables, each followed
    ''' by its primary key, and then stamps the version, all in five ordered steps of one
    ''' transaction.
    ''' </summary>
    Private Sub UpgradeTo16()
        Dim tQuery As String = String.Empty
        _connection.Open()
        Dim myTrans As SqlCeTransaction
        myTrans = _connection.BeginTransaction()
        For i As Integer = 1 To 5
            Select Case i
                Case 1
                    ' UpgradeTo18 later adds due-date and shipping columns to this table in its
                    ' steps 47 to 59, so it depends on this table existing.
                    tQuery = "CREATE TABLE [HoldDocuments] ([Id] int IDENTITY (1,1) NOT NULL, [HoldDocType] nvarchar(20) NULL, [InvoiceType] nvarchar(20) NULL, [InvoiceNo] nvarchar(20) NULL, [TranDate] datetime NULL, [ClientName] nvarchar(100) NULL, [MobileNo] nvarchar(20) NULL, [ClientState] nvarchar(100) NULL, [Address] nvarchar(200) NULL, [ClientGSTIN] nvarchar(30) NULL, [SubTotalAmount] numeric(18,2) NULL, [DiscountAmt] numeric(18,2) NULL, [ShippingAmt] numeric(18,2) NULL, [CgstAmt] numeric(18,2) NULL, [SgstAmt] numeric(18,2) NULL, [IgstAmt] numeric(18,2) NULL, [RoundOff] numeric(18,2) NULL, [TotalAmount] numeric(18,2) NULL, [MemId] nvarchar(20) NULL, [SoldBy] nvarchar(25) NULL, [Remarks] nvarchar(200) NULL, [AccountType] nvarchar(25) NULL, [AccountId] nvarchar(25) NULL, [DeliveryTerms] nvarchar(200) NULL, [DocReference] nvarchar(50) NULL, [DocReferenceNo] nvarchar(50) NULL, [DocTaxMethod] nvarchar(25) NULL, [ShippingTaxRate] nvarchar(10) NULL, [ShippingCessRate] nvarchar(10) NULL, [DocLinkType] nvarchar(10) NULL, [DocLinkId] nvarchar(10) NULL, [CessAmt] numeric(18,2) NULL, [DiscountType] nvarchar(10) NULL, [DiscountVal] nvarchar(10) NULL)"
                Case 2
                    tQuery = "ALTER TABLE [HoldDocuments] ADD CONSTRAINT [PK_HoldDocuments] PRIMARY KEY ([Id])"
                Case 3
                    ' HoldParticulars stores its link to a held document as the text column
                    ' HoldTranId, not as an int foreign key.
                    tQuery = "CREATE TABLE [HoldParticulars] ([Id] int IDENTITY (1,1) NOT NULL, [HoldTranId] nvarchar(20) NULL, [InvoiceNo] nvarchar(25) NULL, [ItemSerialNo] nvarchar(10) NULL, [ItemId] nvarchar(25) NULL, [ItemName] nvarchar(100) NULL, [Amount] numeric(18,2) NULL, [CGSTRate] nvarchar(20) NULL, [SGSTRate] nvarchar(20) NULL, [IGSTRate] nvarchar(20) NULL, [Qty] nvarchar(25) NULL, [Unit] nvarchar(25) NULL, [SalePrice] numeric(18,2) NULL, [Discount] nvarchar(25) NULL, [Description] nvarchar(250) NULL, [SerialNo] nvarchar(50) NULL, [MRP] numeric(18,2) NULL, [ExpiryDate] datetime NULL, [CessRate] nvarchar(10) NULL)"
                Case 4
                    tQuery = "ALTER TABLE [HoldParticulars] ADD CONSTRAINT [PK_HoldParticulars] PRIMARY KEY ([Id])"
                Case 5
                    ' The stamp is step 5, after both tables and keys, so a failure in any earlier
                    ' step leaves DatabaseVer at its previous value after the rollback.
                    tQuery = "Update AppSettings SET DatabaseVer = '16'"
            End Select
            Using myConnection = New SqlCeConnection(_connectionString)
                Using sqlComm As New SqlCeCommand()
                    With sqlComm
                        .Transaction = myTrans
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = tQuery
                        Try
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                myTrans.Rollback()
                            Catch ex2 As Exception
                                ' Tags follow the pattern "Upgrade 16.<step> RB". For example, a
                                ' failed rollback after step 3 logs "Upgrade 16.3 RB".
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 16." & i & " RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Application.Exit()
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 16." & i)
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                    End With
                End Using
            End Using
        Next
        ' All four schema statements and the version stamp are committed together here.
        myTrans.Commit(CommitMode.Immediate)

        _connection.Close()
        ' Version 17 runs only after version 16 has committed and the connection has been closed.
        UpgradeTo17()


    End Sub

    ''' <summary>
    ''' Applies version 17: it inserts one row into StateCode and stamps the version, in two steps
    ''' of one transaction.
    ''' </summary>
    Private Sub UpgradeTo17()
        Dim tQuery As String = String.Empty
        _connection.Open()
        Dim myTrans As SqlCeTransaction
        myTrans = _connection.BeginTransaction()
        For i As Integer = 1 To 2
            Select Case i
                Case 1
                    ' Adds the 'Ladakh' row with StateNo '38' and StateShortCode 'LA'. The insert
                    ' is not conditional on the row being absent.
                    tQuery = "INSERT INTO StateCode (StateName, StateNo, StateShortCode) VALUES ('Ladakh', '38', 'LA')"
                Case 2
                    ' The stamp comes after the insert, so the row and the version change are
                    ' committed together.
                    tQuery = "Update AppSettings SET DatabaseVer = '17'"
            End Select
            Using myConnection = New SqlCeConnection(_connectionString)
                Using sqlComm As New SqlCeCommand()
                    With sqlComm
                        .Transaction = myTrans
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = tQuery
                        Try
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                myTrans.Rollback()
                            Catch ex2 As Exception
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 17." & i & " RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Application.Exit()
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 17." & i)
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                    End With
                End Using
            End Using
        Next
        ' Committing here makes both the StateCode row and version '17' permanent.
        myTrans.Commit(CommitMode.Immediate)

        _connection.Close()
        ' Version 18 runs only after version 17 has committed and the connection has been closed.
        UpgradeTo18()


    End Sub

    ''' <summary>
    ''' Applies version 18: 61 ordered statements in one transaction. They add new master,
    ''' sale-order and shipping tables, add and widen columns on existing tables, seed new settings,
    ''' correct one StateCode row and finally stamp the version. A failure at any step rolls back
    ''' all the steps before it.
    ''' </summary>
    Private Sub UpgradeTo18()
        Dim tQuery As String = String.Empty
        _connection.Open()
        Dim myTrans As SqlCeTransaction
        myTrans = _connection.BeginTransaction()
        ' 61 matches the highest Case below. Adding a step means adding a Case and raising this
        ' bound together.
        For i As Integer = 1 To 61
            Select Case i
                Case 1
                    tQuery = "CREATE TABLE [TableMaster] ([Id] int IDENTITY (1,1) NOT NULL, [TableName] nvarchar(50) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedBy] nvarchar(50) NULL, [UpdatedOn] datetime NULL, [Deleted] bit DEFAULT ((0)) NULL)"
                Case 2
                    ' As in the earlier versions, each new table's primary key is added in the
                    ' step directly after its CREATE TABLE.
                    tQuery = "ALTER TABLE [TableMaster] ADD CONSTRAINT [PK_TableMaster] PRIMARY KEY ([Id])"
                Case 3
                    ' Steps 3 and 4 give the purchase particulars tables a Description of
                    ' nvarchar(1000). Steps 37 to 43 widen the existing Description columns on the
                    ' other particulars tables to the same length.
                    tQuery = "ALTER TABLE [PurchaseParticulars] ADD [Description] nvarchar(1000) NULL"
                Case 4
                    tQuery = "ALTER TABLE [PurchaseReturnParticulars] ADD [Description] nvarchar(1000) NULL"
                Case 5
                    tQuery = "CREATE TABLE [LocationMaster] ([Id] int IDENTITY (1,1) NOT NULL, [LocationName] nvarchar(50) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedBy] nvarchar(50) NULL, [UpdatedOn] datetime NULL, [Deleted] bit DEFAULT ((0)) NULL)"
                Case 6
                    tQuery = "ALTER TABLE [LocationMaster] ADD CONSTRAINT [PK_LocationMaster] PRIMARY KEY ([Id])"
                Case 7
                    tQuery = "ALTER TABLE [ProductMaster] ADD [LocationRack] nvarchar(25) NULL"
                Case 8
                    ' Steps 8 to 11 add the sale-order numbering settings. Steps 12 and 13 then
                    ' fill two of them, so those UPDATEs must stay after the ALTERs that create
                    ' their columns.
                    tQuery = "ALTER TABLE [AppSettings] ADD [SaleOrderSeq] nvarchar(25) NULL"
                Case 9
                    tQuery = "ALTER TABLE [AppSettings] ADD [SaleOrderIDFormat] nvarchar(25) NULL"
                Case 10
                    tQuery = "ALTER TABLE [AppSettings] ADD [ResetSaleOrderSeqMonthly] bit DEFAULT ((0)) NULL"
                Case 11
                    tQuery = "ALTER TABLE [AppSettings] ADD [SaleOrderIDResetDate] datetime NULL"
                Case 12
                    ' The sequence starts at '0' in every AppSettings row. SaleOrderIDResetDate is
                    ' left NULL.
                    tQuery = "UPDATE APPSETTINGS SET SaleOrderSeq = '0'"
                Case 13
                    tQuery = "UPDATE APPSETTINGS SET SaleOrderIDFormat = 'SO-SEQ'"
                Case 14
                    ' The order header table. Its lines and subtotals go into SaleOrderParticulars
                    ' and SaleOrderSubTotals in steps 16 and 18, each joined by the text columns
                    ' OrderTranId and OrderNo.
                    tQuery = "CREATE TABLE [SaleOrderRegister] ([Id] int IDENTITY (1,1) NOT NULL, [OrderType] nvarchar(20) NULL, [OrderNo] nvarchar(20) NULL, [TranDate] datetime NULL, [ClientName] nvarchar(100) NULL, [MobileNo] nvarchar(20) NULL, [Address] nvarchar(200) NULL, [ClientGSTIN] nvarchar(30) NULL, [State] nvarchar(50) NULL, [SubTotalAmount] numeric(18,2) NULL, [ShippingAmt] numeric(18,2) NULL, [CgstAmt] numeric(18,2) NULL, [SgstAmt] numeric(18,2) NULL, [IgstAmt] numeric(18,2) NULL, [RoundOff] numeric(18,2) NULL, [TotalAmount] numeric(18,2) NULL, [ClientId] nvarchar(20) NULL, [Remarks] nvarchar(200) NULL, [AccountType] nvarchar(25) NULL, [AccountId] nvarchar(25) NULL, [DeliveryTerms] nvarchar(200) NULL, [ValidTill] datetime NULL, [DocReference] nvarchar(50) NULL, [DocReferenceNo] nvarchar(50) NULL, [DocTaxMethod] nvarchar(25) NULL, [CreatedBy] nvarchar(50) NULL, [UpdatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedOn] datetime NULL, [Deleted] bit DEFAULT ((0)) NULL, [YearSeq] nvarchar(25) NULL, [ShowStatus] bit DEFAULT (((0))) NULL, [isClosed] bit DEFAULT (((0))) NULL, [ShippingTaxRate] nvarchar(10) NULL, [ShippingCessRate] nvarchar(10) NULL, [CessAmt] numeric(18,2) NULL)"
                Case 15
                    tQuery = "ALTER TABLE [SaleOrderRegister] ADD CONSTRAINT [PK_SaleOrderRegister] PRIMARY KEY ([Id])"
                Case 16
                    tQuery = "CREATE TABLE [SaleOrderParticulars] ([Id] int IDENTITY (1,1) NOT NULL, [OrderTranId] nvarchar(20) NULL, [OrderNo] nvarchar(25) NULL, [ItemSerialNo] nvarchar(10) NULL, [ItemId] nvarchar(25) NULL, [ItemName] nvarchar(100) NULL, [Amount] numeric(18,2) NULL, [CGSTRate] nvarchar(20) NULL, [SGSTRate] nvarchar(20) NULL, [IGSTRate] nvarchar(20) NULL, [Qty] nvarchar(25) NULL, [Unit] nvarchar(25) NULL, [SalePrice] numeric(18,2) NULL, [Discount] nvarchar(25) NULL, [Description] nvarchar(1000) NULL, [CreatedBy] nvarchar(50) NULL, [UpdatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedOn] datetime NULL, [Deleted] bit DEFAULT ((0)) NULL, [MRP] numeric(18,2) NULL, [CessRate] nvarchar(10) NULL)"
                Case 17
                    tQuery = "ALTER TABLE [SaleOrderParticulars] ADD CONSTRAINT [PK_SaleOrderParticulars] PRIMARY KEY ([Id])"
                Case 18
                    tQuery = "CREATE TABLE [SaleOrderSubTotals] ([Id] int IDENTITY (1,1) NOT NULL, [OrderTranId] nvarchar(20) NULL, [TotalName] nvarchar(100) NULL, [TotalAmount] numeric(18,2) NULL, [OrderNo] nvarchar(25) NULL)"
                Case 19
                    tQuery = "ALTER TABLE [SaleOrderSubTotals] ADD CONSTRAINT [PK_SaleOrderSubTotals] PRIMARY KEY ([Id])"
                Case 20
                    ' ShippingRegister links to a document through the text pair DocType and
                    ' DocID, not through a foreign key.
                    tQuery = "CREATE TABLE [ShippingRegister] ([Id] int IDENTITY (1,1) NOT NULL, [DocType] nvarchar(30) NULL, [DocID] nvarchar(10) NULL, [ClientName] nvarchar(100) NULL, [Address] nvarchar(250) NULL, [City] nvarchar(50) NULL, [State] nvarchar(50) NULL, [PIN] nvarchar(10) NULL, [ContactNo] nvarchar(20) NULL)"
                Case 21
                    tQuery = "ALTER TABLE [ShippingRegister] ADD CONSTRAINT [PK_ShippingRegister] PRIMARY KEY ([Id])"
                Case 22
                    ' Steps 22 to 25 add shipping fields to TmpDocuments. Steps 48 to 59 add a
                    ' larger set of shipping fields to HoldDocuments.
                    tQuery = "ALTER TABLE [TmpDocuments] ADD [ShippingName] nvarchar(100) NULL"
                Case 23
                    tQuery = "ALTER TABLE [TmpDocuments] ADD [ShippingAddress] nvarchar(500) NULL"
                Case 24
                    tQuery = "ALTER TABLE [TmpDocuments] ADD [ShippingContactNo] nvarchar(20) NULL"
                Case 25
                    tQuery = "ALTER TABLE [TmpDocuments] ADD [ShippingState] nvarchar(100) NULL"
                Case 26
                    tQuery = "ALTER TABLE [SaleInvoices] ADD [DueDate] datetime NULL"
                Case 27
                    ' The new Status column has a default of 1, while the other bit columns added
                    ' in this version default to 0.
                    tQuery = "ALTER TABLE [ProductMaster] ADD [Status] bit DEFAULT ((1)) NULL"
                Case 28
                    tQuery = "ALTER TABLE [AppSettings] ADD [SameSerialAction] nvarchar(20) NULL"
                Case 29
                    tQuery = "ALTER TABLE [ProductPurchaseExtras] ADD [Misc] nvarchar(100) NULL"
                Case 30
                    tQuery = "ALTER TABLE [ProductPurchaseExtras] ADD [InvoiceId] nvarchar(25) NULL"
                Case 31
                    tQuery = "ALTER TABLE [PaymentRegister] ADD [IsAdvance] bit DEFAULT ((0)) NULL"
                Case 32
                    ' Widens MsgFormat to nvarchar(1000). Step 34 widens SMSQueue.Msg to the same
                    ' length.
                    tQuery = "ALTER TABLE [SMSTemplates] ALTER COLUMN [MsgFormat] nvarchar(1000) NULL"
                Case 33
                    tQuery = "ALTER TABLE [SMSTemplates] ADD [DLTTemplateID] nvarchar(100) NULL"
                Case 34
                    tQuery = "ALTER TABLE [SMSQueue] ALTER COLUMN [Msg] nvarchar(1000) NULL"
                Case 35
                    tQuery = "ALTER TABLE [StockSerials] ADD [IMEI1] nvarchar(50) NULL"
                Case 36
                    tQuery = "ALTER TABLE [StockSerials] ADD [IMEI2] nvarchar(50) NULL"
                Case 37
                    tQuery = "ALTER TABLE [PurchaseOrderParticulars] ALTER COLUMN [Description] nvarchar(1000) NULL"
                Case 38
                    tQuery = "ALTER TABLE [DeliveryNoteParticulars] ALTER COLUMN [Description] nvarchar(1000) NULL"
                Case 39
                    tQuery = "ALTER TABLE [SaleInvoiceParticulars] ALTER COLUMN [Description] nvarchar(1000) NULL"
                Case 40
                    tQuery = "ALTER TABLE [PerformaInvParticulars] ALTER COLUMN [Description] nvarchar(1000) NULL"
                Case 41
                    tQuery = "ALTER TABLE [QuotationParticulars] ALTER COLUMN [Description] nvarchar(1000) NULL"
                Case 42
                    tQuery = "ALTER TABLE [SaleReturnParticulars] ALTER COLUMN [Description] nvarchar(1000) NULL"
                Case 43
                    tQuery = "ALTER TABLE [TmpDocumentParticulars] ALTER COLUMN [Description] nvarchar(1000) NULL"
                ' Step 43 is the last of the Description widenings, all of them to nvarchar(1000).
                Case 44
                    tQuery = "ALTER TABLE [TmpDocuments] ADD [DocLine3Text] nvarchar(50) NULL"
                Case 45
                    tQuery = "ALTER TABLE [TmpDocuments] ADD [DocLine3Val] nvarchar(50) NULL"
                Case 46
                    tQuery = "ALTER TABLE [SMSQueue] ADD [DLTTemplateId] nvarchar(50) NULL"
                Case 47
                    ' These HoldDocuments columns require the table created by UpgradeTo16, which
                    ' the chain guarantees by running version 16 first.
                    tQuery = "ALTER TABLE [HoldDocuments] ADD [DueDate] datetime NULL"
                Case 48
                    tQuery = "ALTER TABLE [HoldDocuments] ADD [ShippingName] nvarchar(100) NULL"
                Case 49
                    tQuery = "ALTER TABLE [HoldDocuments] ADD [ShippingAddress] nvarchar(250) NULL"
                Case 50
                    tQuery = "ALTER TABLE [HoldDocuments] ADD [ShippingCity] nvarchar(50) NULL"
                Case 51
                    tQuery = "ALTER TABLE [HoldDocuments] ADD [ShippingState] nvarchar(50) NULL"
                Case 52
                    tQuery = "ALTER TABLE [HoldDocuments] ADD [ShippingContactNo] nvarchar(20) NULL"
                Case 53
                    tQuery = "ALTER TABLE [HoldDocuments] ADD [ShippingReferenceNo] nvarchar(25) NULL"
                Case 54
                    tQuery = "ALTER TABLE [HoldDocuments] ADD [ShippingVehicleNo] nvarchar(25) NULL"
                Case 55
                    tQuery = "ALTER TABLE [HoldDocuments] ADD [ShippingMethod] nvarchar(25) NULL"
                Case 56
                    tQuery = "ALTER TABLE [HoldDocuments] ADD [ShippingTransporter] nvarchar(50) NULL"
                Case 57
                    tQuery = "ALTER TABLE [HoldDocuments] ADD [ShippingTransporterGSTIN] nvarchar(20) NULL"
                Case 58
                    tQuery = "ALTER TABLE [HoldDocuments] ADD [ShippingMisc] nvarchar(100) NULL"
                Case 59
                    tQuery = "ALTER TABLE [HoldDocuments] ADD [ShippingPinCode] nvarchar(10) NULL"
                Case 60
                    ' Changes StateNo to '26' only for the row whose StateName is exactly 'Daman
                    ' and Diu'. If no row matches, the UPDATE affects nothing and does not throw,
                    ' so the upgrade continues.
                    tQuery = "UPDATE StateCode Set StateNo = '26' where StateName = 'Daman and Diu'"
                Case 61
                    ' The stamp is step 61, the last one, so DatabaseVer becomes '18' only when
                    ' all 60 earlier steps commit with it.
                    tQuery = "Update AppSettings SET DatabaseVer = '18'"
            End Select
            Using myConnection = New SqlCeConnection(_connectionString)
                Using sqlComm As New SqlCeCommand()
                    With sqlComm
                        .Transaction = myTrans
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = tQuery
                        Try
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                myTrans.Rollback()
                            Catch ex2 As Exception
                                ' Tags follow "Upgrade 18.<step> RB" and "Upgrade Save 18.<step>".
                                ' For example, a failure at step 47 is logged as "Upgrade Save
                                ' 18.47".
                                DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 18." & i & " RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Application.Exit()
                                Exit Sub
                            End Try
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 18." & i)
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                    End With
                End Using
            End Using
        Next
        ' This single commit makes all 61 statements permanent at once.
        myTrans.Commit(CommitMode.Immediate)

        _connection.Close()
        ' The connection is closed before the chain hands off to ApplyVersion19Schema, keeping the
        ' closed-on-entry rule for the next step.
        ApplyVersion19Schema()


    End Sub

End Class
