' Upgrades a SQL Server Compact database schema to version 6 by running 25 fixed SQL statements,
' in order, on the form's shared _connection. All the statements run inside one transaction. The
' first failing statement rolls back everything before it, logs the step number, tells the user
' and exits the application. Success depends on every step, the version stamp being the last, and
' then the method commits and chains straight into UpgradeDatabaseTo7.
Imports System.Data.SqlServerCe

Partial Public Class DatabaseUpgradeForm2
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

#Region "Database Upgradation-Scripts"

    ''' <summary>
    ''' Each loop pass picks the statement for step i. The order matters: AppSettings columns are
    ''' added (cases 1-8) before case 9 fills them, and each table is created before its primary key
    ''' is added.
    ''' </summary>
    Private Sub ApplyVersion6Upgrade()
        Dim qryStr As String = String.Empty

        ' Expects _connection to be closed on entry, since opening an already open ADO.NET
        ' connection throws.
        _connection.Open()

        ' One transaction spans all 25 statements, so the rollback in the catch block undoes every
        ' step that ran before the failing one.
        Dim tsUp6 As SqlCeTransaction = _connection.BeginTransaction()
        ' The upper bound must match the highest Case. A step number with no Case would leave
        ' qryStr holding the previous statement and run it a second time.
        For i As Integer = 1 To 25
            Select Case i
                Case 1
                    ' The new AppSettings columns are nullable, so existing rows hold NULL in them
                    ' until case 9 sets them.
                    qryStr = "ALTER TABLE [AppSettings] ADD [POSeq] nvarchar(20) NULL"
                Case 2
                    qryStr = "ALTER TABLE [AppSettings] ADD [POIDFormat] nvarchar(25) NULL"
                Case 3
                    qryStr = "ALTER TABLE [AppSettings] ADD [ResetPOSeqMonthly] bit DEFAULT 0 NULL"
                Case 4
                    qryStr = "ALTER TABLE [AppSettings] ADD [POIDResetDate] datetime NULL"
                Case 5
                    qryStr = "ALTER TABLE [AppSettings] ADD [SRSeq] nvarchar(20) NULL"
                Case 6
                    qryStr = "ALTER TABLE [AppSettings] ADD [SRIDFormat] nvarchar(25) NULL"
                Case 7
                    qryStr = "ALTER TABLE [AppSettings] ADD [ResetSRSeqMonthly] bit DEFAULT 0 NULL"
                Case 8
                    qryStr = "ALTER TABLE [AppSettings] ADD [SRIDResetDate] datetime NULL"
                Case 9
                    ' With no WHERE clause, every AppSettings row gets sequence '0' and the same
                    ' two ID formats. This only works after cases 1-8 have created these columns.
                    qryStr = "UPDATE APPSETTINGS SET POSeq = '0', POIDFormat = 'PO-SEQ', SRSeq = '0', SRIDFormat = 'CR-SEQ'"

                Case 10
                    ' Adds a nullable column to an existing table. Existing PaymentRegister rows
                    ' get NULL there.
                    qryStr = "ALTER TABLE [PaymentRegister] ADD [ReturnTranId] nvarchar(25) NULL"

                Case 11
                    ' Tables are created without a key, and the following even-numbered case adds
                    ' the primary key on Id. The same pairing runs for cases 11/12 through 23/24.
                    qryStr = "CREATE TABLE [PurchaseOrders] ([Id] int IDENTITY (1,1) NOT NULL, [OrderType] nvarchar(20) NULL, [OrderNo] nvarchar(20) NULL, [TranDate] datetime NULL, [SupplierName] nvarchar(100) NULL, [MobileNo] nvarchar(20) NULL, [Address] nvarchar(200) NULL, [GSTIN] nvarchar(30) NULL, [State] nvarchar(50) NULL, [SubTotalAmount] numeric(18,2) NULL, [ShippingAmt] numeric(18,2) NULL, [CgstAmt] numeric(18,2) NULL, [SgstAmt] numeric(18,2) NULL, [IgstAmt] numeric(18,2) NULL, [RoundOff] numeric(18,2) NULL, [TotalAmount] numeric(18,2) NULL, [SupplierId] nvarchar(20) NULL, [Remarks] nvarchar(200) NULL, [AccountType] nvarchar(25) NULL, [AccountId] nvarchar(25) NULL, [DeliveryTerms] nvarchar(200) NULL, [ValidTill] datetime NULL, [DocReference] nvarchar(50) NULL, [DocReferenceNo] nvarchar(50) NULL, [DocTaxMethod] nvarchar(25) NULL, [CreatedBy] nvarchar(50) NULL, [UpdatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedOn] datetime NULL, [Deleted] bit DEFAULT 0 NULL, [YearSeq] nvarchar(25) NULL)"

                Case 12
                    qryStr = "ALTER TABLE [PurchaseOrders] ADD CONSTRAINT [PK_PurchaseOrders] PRIMARY KEY ([Id])"

                Case 13
                    qryStr = "CREATE TABLE [PurchaseOrderParticulars] ([Id] int IDENTITY (1,1) NOT NULL, [OrderTranId] nvarchar(20) NULL, [OrderNo] nvarchar(25) NULL, [ItemSerialNo] nvarchar(10) NULL, [ItemId] nvarchar(25) NULL, [ItemName] nvarchar(100) NULL, [Amount] numeric(18,2) NULL, [CGSTRate] nvarchar(20) NULL, [SGSTRate] nvarchar(20) NULL, [IGSTRate] nvarchar(20) NULL, [Qty] nvarchar(25) NULL, [Unit] nvarchar(25) NULL, [PurchasePrice] numeric(18,2) NULL, [Discount] nvarchar(25) NULL, [Description] nvarchar(250) NULL, [CreatedBy] nvarchar(50) NULL, [UpdatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedOn] datetime NULL, [Deleted] bit DEFAULT 0 NULL, [MRP] numeric(18,2) NULL)"

                Case 14
                    qryStr = "ALTER TABLE [PurchaseOrderParticulars] ADD CONSTRAINT [PK_PurchaseOrderParticulars] PRIMARY KEY ([Id])"

                Case 15
                    qryStr = "CREATE TABLE [PurchaseOrderSubTotals] ([Id] int IDENTITY (1,1) NOT NULL, [OrderTranId] nvarchar(20) NULL, [OrderNo] nvarchar(25) NULL, [TotalName] nvarchar(100) NULL, [TotalAmount] numeric(18,2) NULL)"

                Case 16
                    qryStr = "ALTER TABLE [PurchaseOrderSubTotals] ADD CONSTRAINT [PK_PurchaseOrderSubTotals] PRIMARY KEY ([Id])"

                Case 17
                    qryStr = "CREATE TABLE [SaleReturns] ([Id] int IDENTITY (1,1) NOT NULL, [ReturnType] nvarchar(20) NULL, [ReturnNo] nvarchar(20) NULL, [TranDate] datetime NULL, [ClientName] nvarchar(100) NULL, [MobileNo] nvarchar(20) NULL, [ClientState] nvarchar(100) NULL, [Address] nvarchar(200) NULL, [ClientGSTIN] nvarchar(30) NULL, [SubTotalAmount] numeric(18,2) NULL, [DiscountAmt] numeric(18,2) NULL, [ShippingAmt] numeric(18,2) NULL, [CgstAmt] numeric(18,2) NULL, [SgstAmt] numeric(18,2) NULL, [IgstAmt] numeric(18,2) NULL, [RoundOff] numeric(18,2) NULL, [TotalAmount] numeric(18,2) NULL, [MemId] nvarchar(20) NULL, [SoldBy] nvarchar(25) NULL, [Remarks] nvarchar(200) NULL, [StockTrackerId] nvarchar(25) NULL, [AccountType] nvarchar(25) NULL, [AccountId] nvarchar(25) NULL, [DeliveryTerms] nvarchar(200) NULL, [DocReference] nvarchar(50) NULL, [DocReferenceNo] nvarchar(50) NULL, [DocTaxMethod] nvarchar(25) NULL, [CreatedBy] nvarchar(50) NULL, [UpdatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedOn] datetime NULL, [Deleted] bit DEFAULT 0 NULL, [YearSeq] nvarchar(25) NULL, [InvoiceNo] nvarchar(25) NULL, [ReturnReason] nvarchar(50) NULL, [InvoiceId] int NULL)"

                Case 18
                    qryStr = "ALTER TABLE [SaleReturns] ADD CONSTRAINT [PK_SaleReturns] PRIMARY KEY ([Id])"

                Case 19
                    qryStr = "CREATE TABLE [SaleReturnParticulars] ([Id] int IDENTITY (1,1) NOT NULL, [ReturnTranId] nvarchar(20) NULL, [ReturnNo] nvarchar(25) NULL, [ItemSerialNo] nvarchar(10) NULL, [ItemId] nvarchar(25) NULL, [ItemName] nvarchar(100) NULL, [Amount] numeric(18,2) NULL, [CGSTRate] nvarchar(20) NULL, [SGSTRate] nvarchar(20) NULL, [IGSTRate] nvarchar(20) NULL, [Qty] nvarchar(25) NULL, [Unit] nvarchar(25) NULL, [SalePrice] numeric(18,2) NULL, [Discount] nvarchar(25) NULL, [StockTrackerId] nvarchar(25) NULL, [Description] nvarchar(250) NULL, [SerialNo] nvarchar(50) NULL, [IsIGSTInvoice] bit DEFAULT 0 NULL, [CreatedBy] nvarchar(50) NULL, [UpdatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedOn] datetime NULL, [Deleted] bit DEFAULT 0 NULL, [MRP] numeric(18,2) NULL, [SaleRecordId] int NULL)"

                Case 20
                    qryStr = "ALTER TABLE [SaleReturnParticulars] ADD CONSTRAINT [PK_SaleReturnParticulars] PRIMARY KEY ([Id])"

                Case 21
                    qryStr = "CREATE TABLE [SaleReturnSubTotals] ([Id] int IDENTITY (1,1) NOT NULL, [ReturnTranId] nvarchar(20) NULL, [ReturnNo] nvarchar(25) NULL, [TotalName] nvarchar(100) NULL, [TotalAmount] numeric(18,2) NULL)"

                Case 22
                    qryStr = "ALTER TABLE [SaleReturnSubTotals] ADD CONSTRAINT [PK_SaleReturnSubTotals] PRIMARY KEY ([Id])"

                Case 23
                    ' Unlike the other tables created here, TempBarcodes has a NOT NULL data
                    ' column, so every insert must supply BarcodeImage.
                    qryStr = "CREATE TABLE [TempBarcodes] ([Id] int IDENTITY (1,1) NOT NULL, [BarcodeImage] image NOT NULL, [Serial] int NULL)"

                Case 24
                    qryStr = "ALTER TABLE [TempBarcodes] ADD CONSTRAINT [PK_TempBarcodes] PRIMARY KEY ([Id])"

                Case 25
                    ' The version stamp is the final step in the same transaction, so it is
                    ' committed only together with all 24 schema steps.
                    qryStr = "Update AppSettings SET DatabaseVer = '6'"

            End Select

            Using conBlock As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand()
                    cmd.Transaction = tsUp6
                    ' The command is bound to the shared _connection the transaction was begun on,
                    ' which lets it join tsUp6.
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = qryStr
                    Try
                        ' Any failure here jumps to the catch block, and no later step is
                        ' attempted.
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            ' If the rollback itself fails, the event is logged with the source
                            ' "Upgrade 6." & i & " RB". For example, a failure at step 12 is
                            ' logged as "Upgrade 6.12 RB", and the app exits with the connection
                            ' still open.
                            tsUp6.Rollback()
                        Catch ex2 As Exception
                            DatabaseLogging.LogEvent(ex2.ToString.Substring(0, 250), "Error", "Upgrade 6." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' Application.Exit does not stop the current method, so Exit Sub is
                            ' needed to leave the loop.
                            Application.Exit()
                            Exit Sub
                        End Try
                        ' This runs only after a successful rollback. The connection is closed
                        ' before the error is logged and the app exits.
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        ' The source tag names the failing step. For example, i = 17 gives
                        ' "Upgrade Save 6.17". Only the first 250 characters of the exception text
                        ' are logged.
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 6." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using

        Next

        ' Reached only when all 25 steps succeeded. CommitMode.Immediate writes the commit to the
        ' database file at once instead of deferring the flush.
        tsUp6.Commit(CommitMode.Immediate)
        ' Leaves _connection closed, the same state this method expects on entry.
        _connection.Close()

        ' The next upgrade runs only after a successful commit, because every failure path exits
        ' the method before this line.
        UpgradeDatabaseTo7()
    End Sub

#End Region

End Class
