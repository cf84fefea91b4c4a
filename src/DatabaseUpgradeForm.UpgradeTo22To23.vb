' Brings the SQL Server Compact schema up to version 23 in two transactional phases, then hands
' off to UpgradeToVersion24. UpgradeToVersion22 checks INFORMATION_SCHEMA for a TableMaster table
' and drops it in a separate transaction if found. It then runs thirty numbered steps in one
' transaction, and UpgradeToVersion23 runs twenty-three more in a second. Both share the form's
' _connection, opening it for each phase and closing it after commit. Each phase's last step
' writes DatabaseVer to AppSettings, so the version commits with that phase's changes. A failing
' step tries to roll back, logs, shows a message and exits the application.
Imports System.Data.SqlServerCe

Partial Public Class DatabaseUpgradeForm
    Inherits Form

    ''' <summary>
    ''' Phase for version 22. It creates TableMaster, TableHoldRegister, RestroTableStatus,
    ''' HoldTableKoTPrint, KOTRegister, KOTParticulars, TableReservation, RecipeRegister,
    ''' RecipeParticulars and KitchenMaster, and adds columns to ProductMaster, TmpDocuments and
    ''' SaleInvoices. The existence check and optional drop run before the main transaction because
    ''' step 1 creates TableMaster, and CREATE TABLE on an existing name would fail and roll back
    ''' the whole phase.
    ''' </summary>
    Private Sub UpgradeToVersion22()
        Dim strQuery As String = String.Empty
        Dim isTableExists As Boolean = False

        ' Any exception here, including a failed Open, leaves isTableExists False, so the drop
        ' below is skipped and the method goes straight to the creation steps.
        Try
            _connection.Open()
            ' Only whether Read returns a row matters; a row for this name means TableMaster
            ' already exists, and no column value is read.
            strQuery = "SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'TableMaster'"
            Dim sCmdCheck As New SqlCeCommand(strQuery, _connection)
            Dim sdrCheck As SqlCeDataReader = sCmdCheck.ExecuteReader
            If sdrCheck.Read = True Then
                isTableExists = True
            End If
            ' The reader and the connection are closed here so the next block can reopen
            ' _connection and begin a transaction on it.
            sdrCheck.Close()
            _connection.Close()
        Catch ex As Exception
            _connection.Close()
        End Try

        If isTableExists = True Then
            _connection.Open()
            ' The drop gets its own transaction, committed before the main phase starts; if the
            ' drop fails, the method exits and no creation step runs.
            Dim scTran23 As SqlCeTransaction = _connection.BeginTransaction()
            strQuery = "DROP TABLE [TableMaster]"
            Using scCon As New SqlCeConnection(_connectionString)
                Using scCmd As New SqlCeCommand With {.Transaction = scTran23}
                    ' The command must use _connection, the connection that owns scTran23, because
                    ' a command's transaction has to belong to the same connection.
                    scCmd.Connection = _connection
                    scCmd.CommandType = CommandType.Text
                    scCmd.CommandText = strQuery
                    Try
                        scCmd.ExecuteNonQuery()
                    Catch ex As Exception
                        ' Rollback is tried first; if it throws, only the rollback error is
                        ' logged, under the tag "Delete 22 RB", and the original drop error is not
                        ' logged.
                        Try
                            scTran23.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Delete 22 RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' Application.Exit only asks the message loops to shut down and then
                            ' returns, so Exit Sub is what stops this method from going on to the
                            ' commit and the creation steps.
                            Application.Exit()
                            Exit Sub
                        End Try
                        ' After a successful rollback the connection is closed before logging, so
                        ' on this path the form leaves it closed.
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        ' Only the first 250 characters of the exception text go into the log
                        ' entry.
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Delete 22")
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
            ' CommitMode.Immediate makes SQL Server Compact flush the committed drop to the
            ' database file at once rather than in a later background flush.
            scTran23.Commit(CommitMode.Immediate)
            _connection.Close()

        End If
        ' One transaction spans all thirty steps, so either every step of this phase commits or
        ' none does; DatabaseVer keeps its old value unless step 30 is reached and the commit
        ' succeeds.
        _connection.Open()
        Dim scTran As SqlCeTransaction = _connection.BeginTransaction()
        ' Each pass picks one statement by index and runs it, strictly in order. For steps 1 to
        ' 20, each odd step creates a table and the following even step adds its primary key, so
        ' the key never targets a missing table.
        For i As Integer = 1 To 30
            Select Case i
                Case 1
                    strQuery = "CREATE TABLE [TableMaster] ([Id] int IDENTITY (1, 1) Not NULL, [TableName] nvarchar(50) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedBy] nvarchar(50) NULL, [UpdatedOn] datetime NULL, [Deleted] bit Default (0) NULL)"
                Case 2
                    strQuery = "ALTER TABLE [TableMaster] ADD CONSTRAINT [PK_TableMaster] PRIMARY KEY ([Id])"
                Case 3
                    strQuery = "CREATE TABLE [TableHoldRegister] ([Id] int IDENTITY (1,1) Not NULL, [TableId] nvarchar(10) NULL, [Serial] int NULL, [ItemId] nvarchar(10) NULL, [ItemName] nvarchar(100) NULL, [Qty] nvarchar(10) NULL, [UoM] nvarchar(20) NULL, [SalePrice] numeric(18,2) NULL, [TotalPrice] numeric(18,2) NULL, [CgstRate] nvarchar(10) NULL, [SgstRate] nvarchar(10) NULL, [IgstRate] nvarchar(10) NULL, [DiscountAmt] nvarchar(10) NULL, [DiscountVal] nvarchar(10) NULL, [DiscountType] nvarchar(10) NULL, [KotQty] nvarchar(10) NULL, [KOTPrint] bit Default (((0))) NULL, [BillType] nvarchar(20) NULL, [ClientID] nvarchar(20) NULL, [EmpID] nvarchar(20) NULL, [MRP] numeric(18,2) NULL)"
                Case 4
                    strQuery = "ALTER TABLE [TableHoldRegister] ADD CONSTRAINT [PK_TableHoldRegister] PRIMARY KEY ([Id])"
                Case 5
                    strQuery = "CREATE TABLE [RestroTableStatus] ([Id] int IDENTITY (1,1) Not NULL, [TableId] nvarchar(100) NULL, [StartTime] datetime NULL)"
                Case 6
                    strQuery = "ALTER TABLE [RestroTableStatus] ADD CONSTRAINT [PK_RestroTableStatus] PRIMARY KEY ([Id])"
                Case 7
                    strQuery = "CREATE TABLE [HoldTableKoTPrint] ([Id] int IDENTITY (1,1) Not NULL, [TableId] nvarchar(10) NULL, [ItemId] nvarchar(10) NULL, [KotPrintQty] nvarchar(10) NULL)"
                Case 8
                    strQuery = "ALTER TABLE [HoldTableKoTPrint] ADD CONSTRAINT [PK_HoldTableKoTPrint] PRIMARY KEY ([Id])"
                Case 9
                    strQuery = "CREATE TABLE [KOTRegister] ([Id] int IDENTITY (1,1) Not NULL, [KOTNo] nvarchar(20) NULL, [TranDate] datetime NULL, [TableId] nvarchar(20) NULL, [TableNo] nvarchar(20) NULL, [ServedBy] nvarchar(20) NULL, [AdditionalNotes] nvarchar(500) NULL, [KoTType] nvarchar(25) NULL, [Kitchen] nvarchar(50) NULL, [TokenNo] nvarchar(10) NULL, [KitchenId] nvarchar(25) NULL, [ContactNo] nvarchar(20) NULL, [CustomerName] nvarchar(100) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL)"
                Case 10
                    strQuery = "ALTER TABLE [KOTRegister] ADD CONSTRAINT [PK_KOTRegister] PRIMARY KEY ([Id])"
                Case 11
                    strQuery = "CREATE TABLE [KOTParticulars] ([Id] int IDENTITY (1,1) Not NULL, [KOTId] nvarchar(20) NULL, [ItemId] nvarchar(20) NULL, [ItemName] nvarchar(100) NULL, [Qty] nvarchar(10) NULL)"
                Case 12
                    strQuery = "ALTER TABLE [KOTParticulars] ADD CONSTRAINT [PK_KOTParticulars] PRIMARY KEY ([Id])"
                Case 13
                    strQuery = "CREATE TABLE [TableReservation] ([Id] int IDENTITY (1,1) Not NULL, [BookingDate] datetime NULL, [BookingTime] nvarchar(10) NULL, [ClientName] nvarchar(100) NULL, [ContactNo] nvarchar(20) NULL, [PAX] nvarchar(10) NULL, [SpecialNotes] nvarchar(500) NULL, [Deleted] bit Default ((0)) NULL, [Status] nvarchar(25) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedBy] nvarchar(50) NULL, [UpdatedOn] datetime NULL)"
                Case 14
                    strQuery = "ALTER TABLE [TableReservation] ADD CONSTRAINT [PK_TableReservation] PRIMARY KEY ([Id])"
                Case 15
                    strQuery = "CREATE TABLE [RecipeRegister] ([Id] int IDENTITY (1,1) Not NULL, [ItemId] nvarchar(20) NULL, [ItemName] nvarchar(100) NULL, [CookingMethod] nvarchar(2000) NULL, [Status] nvarchar(20) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedBy] nvarchar(50) NULL, [UpdatedOn] datetime NULL, [Deleted] bit Default (0) NULL)"
                Case 16
                    strQuery = "ALTER TABLE [RecipeRegister] ADD CONSTRAINT [PK_RecipeRegister] PRIMARY KEY ([Id])"
                Case 17
                    strQuery = "CREATE TABLE [RecipeParticulars] ([Id] int IDENTITY (1,1) Not NULL, [RecipeTranId] nvarchar(20) NULL, [ItemSerialNo] nvarchar(10) NULL, [ItemId] nvarchar(25) NULL, [ItemName] nvarchar(100) NULL, [Qty] nvarchar(25) NULL, [Unit] nvarchar(25) NULL, [Description] nvarchar(500) NULL, [CreatedBy] nvarchar(50) NULL, [UpdatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedOn] datetime NULL, [Deleted] bit Default (0) NULL)"
                Case 18
                    strQuery = "ALTER TABLE [RecipeParticulars] ADD CONSTRAINT [PK_RecipeParticulars] PRIMARY KEY ([Id])"
                Case 19
                    strQuery = "CREATE TABLE [KitchenMaster] ([Id] int IDENTITY (1,1) Not NULL, [KitchenName] nvarchar(50) NULL, [KoTPrinter] nvarchar(100) NULL, [KoTPrintSize] nvarchar(20) NULL, [PrintParam] nvarchar(20) NULL, [Deleted] bit Default (0) NULL, [CreatedBy] nvarchar(50) NULL, [UpdatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedOn] datetime NULL)"
                Case 20
                    strQuery = "ALTER TABLE [KitchenMaster] ADD CONSTRAINT [PK_KitchenMaster] PRIMARY KEY ([Id])"
                Case 21
                    ' Step 21 seeds one KitchenMaster row and relies on step 19 having created
                    ' that table earlier in the same transaction; its @ placeholders take the
                    ' values attached in the With block below.
                    strQuery = "INSERT INTO KitchenMaster (KitchenName, KoTPrinter, KoTPrintSize, PrintParam, CreatedBy, CreatedOn) VALUES (@KitchenName, @KoTPrinter, @KoTPrintSize, @PrintParam, @CreatedBy, @CreatedOn)"
                Case 22
                    ' Steps 22 to 29 add columns to ProductMaster, TmpDocuments and SaleInvoices,
                    ' which must already exist; if any of these columns is already present, the
                    ' ALTER fails and the whole phase rolls back.
                    strQuery = "ALTER TABLE [ProductMaster] ADD [KitchenId] nvarchar(25) NULL"
                Case 23
                    strQuery = "ALTER TABLE [ProductMaster] ADD [KoTPrint] bit Default (0) NULL"
                Case 24
                    strQuery = "ALTER TABLE [TmpDocuments] ADD [TableNo] nvarchar(25) NULL"
                Case 25
                    strQuery = "ALTER TABLE [TmpDocuments] ADD [TokenNo] nvarchar(10) NULL"
                Case 26
                    strQuery = "ALTER TABLE [TmpDocuments] ADD [RestroBillType] nvarchar(25) NULL"
                Case 27
                    strQuery = "ALTER TABLE [SaleInvoices] ADD [TableId] nvarchar(10) NULL"
                Case 28
                    strQuery = "ALTER TABLE [SaleInvoices] ADD [TokenNo] nvarchar(10) NULL"
                Case 29
                    strQuery = "ALTER TABLE [SaleInvoices] ADD [RestroBillType] nvarchar(25) NULL"
                Case 30
                    ' As the final step inside the transaction, this makes the stored DatabaseVer
                    ' read '22' only once all earlier steps have succeeded; with no WHERE clause
                    ' it updates every AppSettings row.
                    strQuery = "Update AppSettings Set DatabaseVer = '22'"
            End Select
            ' A new command is built for each step, but all of them use _connection and scTran, so
            ' each ExecuteNonQuery joins the phase transaction.
            Using scCon As New SqlCeConnection(_connectionString)
                Using scCmd As New SqlCeCommand With {.Transaction = scTran}
                    scCmd.Connection = _connection
                    scCmd.CommandType = CommandType.Text
                    scCmd.CommandText = strQuery
                    ' The same six parameters are attached to every step's command, and only the
                    ' step 21 INSERT refers to them by name. The default kitchen gets an empty
                    ' printer, size Auto and parameter Fit, and CreatedBy marks the row as made by
                    ' the upgrade.
                    With scCmd
                        .Parameters.AddWithValue("KitchenName", "Main Kitchen")
                        .Parameters.AddWithValue("KoTPrinter", "")
                        .Parameters.AddWithValue("KoTPrintSize", "Auto")
                        .Parameters.AddWithValue("PrintParam", "Fit")
                        .Parameters.AddWithValue("CreatedBy", "UPDATE")
                        ' CreatedOn is typed explicitly as DateTime and takes the local clock time
                        ' at the moment this step runs.
                        .Parameters.Add("@CreatedOn", SqlDbType.DateTime).Value = Now
                    End With
                    Try
                        scCmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            ' As in the drop block, a failed rollback exits at once and logs only
                            ' the rollback error.
                            scTran.Rollback()
                        Catch ex1 As Exception
                            ' The tag carries the step index, so a rollback failure after step 7
                            ' is logged as "Upgrade 22.7 RB".
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 22." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        ' For example, if the ALTER on SaleInvoices at step 27 throws and the
                        ' rollback succeeds, the original error is logged as "Upgrade Save 22.27".
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 22." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        ' This is reached only when all thirty steps succeed, since every failure path above ends
        ' in Exit Sub.
        scTran.Commit(CommitMode.Immediate)
        _connection.Close()
        ' Version 23 starts only after version 22 has committed and _connection is closed, which
        ' matters because UpgradeToVersion23 opens the connection itself.
        UpgradeToVersion23()
    End Sub

    ''' <summary>
    ''' Phase for version 23. It widens TmpDocuments.Address, adds discount and warranty columns,
    ''' and creates the OnlineOrders, OnlineOrderParticulars, OnlineStore, OnlineStoreCoupons,
    ''' OnlineStoreVisits and OnlineStoreItems tables. It follows the single-transaction pattern of
    ''' UpgradeToVersion22 but has no existence check, so running it on a database that already has
    ''' any of these tables or columns fails at that step and rolls back.
    ''' </summary>
    Private Sub UpgradeToVersion23()
        Dim strQuery As String = String.Empty

        ' _connection has to be closed on entry, since opening an already open connection throws;
        ' UpgradeToVersion22 closes it just before calling this method.
        _connection.Open()
        Dim scTran As SqlCeTransaction = _connection.BeginTransaction()
        ' The twenty-three steps are ten column changes, then six CREATE-and-primary-key pairs on
        ' steps 11 to 22, then the version update last.
        For i As Integer = 1 To 23
            Select Case i
                Case 1
                    ' Redefines Address as nvarchar(1000) NULL; existing values must fit the new
                    ' definition, or the step fails and the phase rolls back.
                    strQuery = "ALTER TABLE [TmpDocuments] ALTER COLUMN [Address] nvarchar(1000) NULL"
                Case 2
                    ' Steps 2 to 5 give QuotationRegister, DeliveryNoteRegister,
                    ' PerformaInvoiceRegister and SaleOrderRegister the same numeric(18,2)
                    ' DiscountAmt column.
                    strQuery = "ALTER TABLE [QuotationRegister] ADD [DiscountAmt] numeric(18,2) NULL"
                Case 3
                    strQuery = "ALTER TABLE [DeliveryNoteRegister] ADD [DiscountAmt] numeric(18,2) NULL"
                Case 4
                    strQuery = "ALTER TABLE [PerformaInvoiceRegister] ADD [DiscountAmt] numeric(18,2) NULL"
                Case 5
                    strQuery = "ALTER TABLE [SaleOrderRegister] ADD [DiscountAmt] numeric(18,2) NULL"
                Case 6
                    strQuery = "ALTER TABLE [ProductMaster] ADD [Warranty] nvarchar(25) NULL"
                Case 7
                    strQuery = "ALTER TABLE [ProductMaster] ADD [WarrantyType] nvarchar(25) NULL"
                Case 8
                    ' Steps 8 to 10 add warranty fields to SaleInvoiceParticulars: text Warranty
                    ' and WarrantyType matching the ProductMaster columns from steps 6 and 7, plus
                    ' a datetime WarrantyExpiry.
                    strQuery = "ALTER TABLE [SaleInvoiceParticulars] ADD [Warranty] nvarchar(20) NULL"
                Case 9
                    strQuery = "ALTER TABLE [SaleInvoiceParticulars] ADD [WarrantyType] nvarchar(20) NULL"
                Case 10
                    strQuery = "ALTER TABLE [SaleInvoiceParticulars] ADD [WarrantyExpiry] datetime NULL"
                Case 11
                    strQuery = "CREATE TABLE [OnlineOrders] ([Id] int IDENTITY (1,1) NOT NULL, [OrderId] nvarchar(20) NULL, [TranDate] datetime NULL, [ClientName] nvarchar(100) NULL, [ContactNo] nvarchar(20) NULL, [Address] nvarchar(1000) NULL, [GSTIN] nvarchar(20) NULL, [EmailId] nvarchar(100) NULL, [OrderAmount] numeric(18,2) NULL, [CouponCode] nvarchar(20) NULL, [DiscountType] nvarchar(10) NULL, [DiscountVal] nvarchar(10) NULL, [ShippingCharge] numeric(18,2) NULL, [ShippingType] nvarchar(10) NULL, [OrderNotes] nvarchar(1000) NULL, [Status] nvarchar(15) NULL, [Deleted] bit DEFAULT (0) NULL, [ServerTranId] int NULL, [isAccepted] bit DEFAULT (0) NULL, [isShipped] bit DEFAULT (0) NULL, [isOutDelivery] bit DEFAULT (0) NULL, [isDelivered] bit DEFAULT (0) NULL, [isReturned] bit DEFAULT (0) NULL, [isCancelled] bit DEFAULT (0) NULL, [Sync] bit DEFAULT (0) NULL, [AcceptDate] datetime NULL, [ShippedDate] datetime NULL, [DeliveredDate] datetime NULL, [CancelledDate] datetime NULL, [DeliveryDetails] nvarchar(100) NULL, [ShippingDetails] nvarchar(100) NULL, [CancelReason] nvarchar(100) NULL, [UpdatedBy] nvarchar(50) NULL, [UpdatedOn] datetime NULL, [PaymentGateway] nvarchar(25) NULL, [PaymentId] nvarchar(40) NULL, [PaidAmount] numeric(18,2) NULL, [State] nvarchar(50) NULL, [DiscountAmt] numeric(18,2) NULL, [ServerEventID] bigint NULL)"
                Case 12
                    strQuery = "ALTER TABLE [OnlineOrders] ADD CONSTRAINT [PK_OnlineOrders] PRIMARY KEY ([Id])"
                Case 13
                    strQuery = "CREATE TABLE [OnlineOrderParticulars] ([Id] int IDENTITY (1,1) NOT NULL, [OrderId] nvarchar(20) NULL, [ItemId] nvarchar(10) NULL, [ItemName] nvarchar(100) NULL, [StoreItemName] nvarchar(100) NULL, [MRP] numeric(18,2) NULL, [SalePrice] numeric(18,2) NULL, [DiscountType] nvarchar(10) NULL, [DiscountVal] nvarchar(10) NULL, [Qty] nvarchar(10) NULL, [Unit] nvarchar(10) NULL, [Amount] numeric(18,2) NULL, [ItemCode] nvarchar(50) NULL, [ServerTranId] int NULL)"
                Case 14
                    strQuery = "ALTER TABLE [OnlineOrderParticulars] ADD CONSTRAINT [PK_OnlineOrderParticulars] PRIMARY KEY ([Id])"
                Case 15
                    strQuery = "CREATE TABLE [OnlineStore] ([Id] int IDENTITY (1,1) NOT NULL, [StoreId] nvarchar(20) NULL, [StoreName] nvarchar(100) NULL, [BusinessName] nvarchar(250) NULL, [Address] nvarchar(500) NULL, [City] nvarchar(100) NULL, [PinCode] nvarchar(10) NULL, [PhoneNo] nvarchar(20) NULL, [EmailId] nvarchar(100) NULL, [GSTIN] nvarchar(20) NULL, [SEOTitle] nvarchar(200) NULL, [SEODescription] nvarchar(1000) NULL, [SEOKeyword] nvarchar(1000) NULL, [TermsConditions] nvarchar(2000) NULL, [StoreLogo] image NULL, [StoreBanner] image NULL, [State] nvarchar(100) NULL, [StateCode] nvarchar(20) NULL, [Country] nvarchar(100) NULL, [LogoUpdated] bit DEFAULT (0) NULL, [BannerUpdated] bit DEFAULT (0) NULL, [FBLink] nvarchar(250) NULL, [InstagramLink] nvarchar(250) NULL, [TwitterLink] nvarchar(250) NULL, [YoutubeLink] nvarchar(250) NULL, [RunAsCatalog] bit DEFAULT (0) NULL, [SendOwnerSMS] bit DEFAULT (0) NULL, [SendClientSMS] bit DEFAULT (0) NULL, [SendRejectSMS] bit DEFAULT (0) NULL, [OwnerMobile] nvarchar(25) NULL, [DiscountCode] nvarchar(25) NULL, [Sync] bit DEFAULT (0) NULL, [DiscountCodeValue] nvarchar(25) NULL, [DiscountCodeValType] nvarchar(25) NULL, [ShippingCharges] numeric(18,2) NULL, [ShippingChargesUpto] numeric(18,2) NULL, [MinOrderValue] numeric(18,2) NULL, [AboutUs] nvarchar(2000) NULL, [isDomainActive] bit DEFAULT (0) NULL, [isGatewayActive] bit DEFAULT (0) NULL, [isAppActive] bit DEFAULT (0) NULL, [DomainName] nvarchar(200) NULL)"
                Case 16
                    strQuery = "ALTER TABLE [OnlineStore] ADD CONSTRAINT [PK_OnlineStore] PRIMARY KEY ([Id])"
                Case 17
                    strQuery = "CREATE TABLE [OnlineStoreCoupons] ([Id] int IDENTITY (1,1) NOT NULL, [CouponCode] nvarchar(20) NULL, [FirstTime] bit DEFAULT ((0)) NULL, [PerCustomerLimit] nvarchar(5) NULL, [UsageLimit] nvarchar(5) NULL, [ExpiryDate] datetime NULL, [DiscountType] nvarchar(20) NULL, [DiscountValue] nvarchar(10) NULL, [MinOrderValue] numeric(18,2) NULL, [MaxDiscount] numeric(18,2) NULL, [ShowCoupon] bit NULL, [Status] nvarchar(20) NULL, [Deleted] bit DEFAULT ((0)) NULL, [Sync] bit DEFAULT ((0)) NULL, [CreatedBy] nvarchar(50) NULL, [UpdatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedOn] datetime NULL, [UseFreq] nvarchar(10) NULL)"
                Case 18
                    strQuery = "ALTER TABLE [OnlineStoreCoupons] ADD CONSTRAINT [PK_OnlineStoreCoupons] PRIMARY KEY ([Id])"
                Case 19
                    strQuery = "CREATE TABLE [OnlineStoreVisits] ([Id] int IDENTITY (1,1) NOT NULL, [TranDate] datetime NULL, [Visits] int NULL, [ServerTranId] int NULL, [DateIdentifier] nvarchar(20) NULL)"
                Case 20
                    strQuery = "ALTER TABLE [OnlineStoreVisits] ADD CONSTRAINT [PK_OnlineStoreVisits] PRIMARY KEY ([Id])"
                Case 21
                    ' Its five flags from HotDeal to Sync are NOT NULL with a default of 0, so an
                    ' insert may leave them out but cannot set them to NULL, unlike the
                    ' NULL-allowed flags in the other new tables.
                    strQuery = "CREATE TABLE [OnlineStoreItems] ([Id] int IDENTITY (1,1) NOT NULL, [ItemId] nvarchar(10) NULL, [ItemName] nvarchar(100) NULL, [Unit] nvarchar(20) NULL, [SalePrice] numeric(18,2) NULL, [MRP] numeric(18,2) NULL, [DiscountVal] nvarchar(10) NULL, [ShowDiscountIn] nvarchar(10) NULL, [HotDeal] bit DEFAULT ((0)) NOT NULL, [OutofStock] bit DEFAULT ((0)) NOT NULL, [Enabled] bit DEFAULT ((0)) NOT NULL, [Deleted] bit DEFAULT ((0)) NOT NULL, [Sync] bit DEFAULT ((0)) NOT NULL, [Category] nvarchar(50) NULL, [ItemCode] nvarchar(50) NULL, [StoreItemName] nvarchar(100) NULL, [ItemImage] image NULL, [ImageUpdated] bit DEFAULT ((0)) NULL, [Description] nvarchar(2000) NULL, [ImageAvailable] bit DEFAULT ((0)) NULL, [CreatedBy] nvarchar(50) NULL, [UpdatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedOn] datetime NULL)"
                Case 22
                    strQuery = "ALTER TABLE [OnlineStoreItems] ADD CONSTRAINT [PK_OnlineStoreItems] PRIMARY KEY ([Id])"
                Case 23
                    ' As the final step, this makes DatabaseVer become '23' only in the same
                    ' commit as the twenty-two schema changes before it.
                    strQuery = "Update AppSettings SET DatabaseVer = '23'"
            End Select
            Using scCon As New SqlCeConnection(_connectionString)
                ' Unlike the version 22 loop, no parameters are attached here, because no
                ' statement in this phase has placeholders.
                Using scCmd As New SqlCeCommand With {.Transaction = scTran}
                    scCmd.Connection = _connection
                    scCmd.CommandType = CommandType.Text
                    scCmd.CommandText = strQuery
                    Try
                        scCmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            scTran.Rollback()
                        Catch ex1 As Exception
                            ' A rollback failure at step 11 is logged as "Upgrade 23.11 RB"; a
                            ' statement failure at that step with a successful rollback is logged
                            ' as "Upgrade Save 23.11" below.
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 23." & i & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try
                        If _connection.State = ConnectionState.Open Then
                            _connection.Close()
                        End If
                        ' The original exception is logged only after the rollback has succeeded
                        ' and the connection has been closed.
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 23." & i)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        ' Commits all twenty-three steps together and flushes them to the database file at once.
        scTran.Commit(CommitMode.Immediate)
        _connection.Close()
        ' Continues the chain to the version 24 phase with _connection already closed.
        UpgradeToVersion24()
    End Sub
End Class
