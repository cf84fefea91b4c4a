' Brings the local SQL Server Compact database schema from version 23 up to 28 as a chain of
' private steps. Each step calls the next when it succeeds, and the last hands over to
' ApplyUpgrade29. Every step opens the shared _connection, starts one transaction, runs its
' statements in numbered order through a Select Case inside a counted loop, and ends by updating
' AppSettings.DatabaseVer, so the stored version moves only when the whole step commits. A failing
' statement rolls the step back, logs a tag built from the target version and statement number,
' shows an error box and asks the application to exit, which also stops the chain. Each step
' closes the connection before calling the next, because the next step opens it again.
Imports System.Data.SqlServerCe

Partial Public Class DatabaseUpgradeForm2
    Inherits Form

    ''' <summary>
    ''' Adds discount and warranty columns to existing registers and particulars, creates five
    ''' online-store tables each followed by its primary key, and marks version 23. Because each
    ''' step calls the next at its end, entering here runs every step through 28 and then
    ''' ApplyUpgrade29. _connection must be closed on entry, since opening an already open
    ''' connection throws.
    ''' </summary>
    Private Sub UpgradeSchemaTo23()
        ' Holds the statement for the current pass and is reassigned on every pass, because each
        ' value of i from 1 to 23 has its own Case.
        Dim vUpgrade As String = String.Empty

        'For 23.1 DBVersion 

        _connection.Open()

        Dim Tran As SqlCeTransaction
        ' One transaction covers all 23 statements, so a failure at any of them also undoes the
        ' earlier ones, and DatabaseVer keeps its old value.
        Tran = _connection.BeginTransaction

        ' The upper bound must equal the highest Case number. With a bound of 24 and no Case 24,
        ' vUpgrade would still hold the version update and run it a second time; with a bound of
        ' 22, the version update would never run.
        For i = 1 To 23
            Select Case i
                Case 1
                    ' Changes the size of an existing column instead of adding one; this is the
                    ' only ALTER COLUMN in these steps.
                    vUpgrade = "ALTER TABLE [TmpDocuments] ALTER COLUMN [Address] nvarchar(1000) NULL"
                Case 2
                    vUpgrade = "ALTER TABLE [QuotationRegister] ADD [DiscountAmt] numeric(18,2) NULL"
                Case 3
                    vUpgrade = "ALTER TABLE [DeliveryNoteRegister] ADD [DiscountAmt] numeric(18,2) NULL"
                Case 4
                    vUpgrade = "ALTER TABLE [PerformaInvoiceRegister] ADD [DiscountAmt] numeric(18,2) NULL"
                Case 5
                    vUpgrade = "ALTER TABLE [SaleOrderRegister] ADD [DiscountAmt] numeric(18,2) NULL"
                Case 6
                    vUpgrade = "ALTER TABLE [ProductMaster] ADD [Warranty] nvarchar(25) NULL"
                Case 7
                    vUpgrade = "ALTER TABLE [ProductMaster] ADD [WarrantyType] nvarchar(25) NULL"
                Case 8
                    vUpgrade = "ALTER TABLE [SaleInvoiceParticulars] ADD [Warranty] nvarchar(20) NULL"
                Case 9
                    vUpgrade = "ALTER TABLE [SaleInvoiceParticulars] ADD [WarrantyType] nvarchar(20) NULL"
                Case 10
                    vUpgrade = "ALTER TABLE [SaleInvoiceParticulars] ADD [WarrantyExpiry] datetime NULL"
                Case 11
                    ' Each CREATE TABLE is followed at the next number by an ADD CONSTRAINT for
                    ' its primary key, so the table exists before that statement runs. Swapping
                    ' the pair would make the constraint fail and roll back the whole step.
                    vUpgrade = "CREATE TABLE [OnlineOrders] (" &
                                "[Id] int IDENTITY (1,1) NOT NULL, " &
                                "[OrderId] nvarchar(20) NULL, " &
                                "[TranDate] datetime NULL, " &
                                "[ClientName] nvarchar(100) NULL, " &
                                "[ContactNo] nvarchar(20) NULL, " &
                                "[Address] nvarchar(1000) NULL, " &
                                "[GSTIN] nvarchar(20) NULL, " &
                                "[EmailId] nvarchar(100) NULL, " &
                                "[OrderAmount] numeric(18,2) NULL, " &
                                "[CouponCode] nvarchar(20) NULL, " &
                                "[DiscountType] nvarchar(10) NULL, " &
                                "[DiscountVal] nvarchar(10) NULL, " &
                                "[ShippingCharge] numeric(18,2) NULL, " &
                                "[ShippingType] nvarchar(10) NULL, " &
                                "[OrderNotes] nvarchar(1000) NULL, " &
                                "[Status] nvarchar(15) NULL, " &
                                "[Deleted] bit DEFAULT (0) NULL, " &
                                "[ServerTranId] int NULL, " &
                                "[isAccepted] bit DEFAULT (0) NULL, " &
                                "[isShipped] bit DEFAULT (0) NULL, " &
                                "[isOutDelivery] bit DEFAULT (0) NULL, " &
                                "[isDelivered] bit DEFAULT (0) NULL, " &
                                "[isReturned] bit DEFAULT (0) NULL, " &
                                "[isCancelled] bit DEFAULT (0) NULL, " &
                                "[Sync] bit DEFAULT (0) NULL, " &
                                "[AcceptDate] datetime NULL, " &
                                "[ShippedDate] datetime NULL, " &
                                "[DeliveredDate] datetime NULL, " &
                                "[CancelledDate] datetime NULL, " &
                                "[DeliveryDetails] nvarchar(100) NULL, " &
                                "[ShippingDetails] nvarchar(100) NULL, " &
                                "[CancelReason] nvarchar(100) NULL, " &
                                "[UpdatedBy] nvarchar(50) NULL, " &
                                "[UpdatedOn] datetime NULL, " &
                                "[PaymentGateway] nvarchar(25) NULL, " &
                                "[PaymentId] nvarchar(40) NULL, " &
                                "[PaidAmount] numeric(18,2) NULL, " &
                                "[State] nvarchar(50) NULL, " &
                                "[DiscountAmt] numeric(18,2) NULL, " &
                                "[ServerEventID] bigint NULL)"

                Case 12
                    ' The key goes on Id, which the CREATE TABLE above declares as an IDENTITY
                    ' column and NOT NULL, as a primary key column requires.
                    vUpgrade = "ALTER TABLE [OnlineOrders] ADD CONSTRAINT [PK_OnlineOrders] PRIMARY KEY ([Id])"
                Case 13
                    ' OrderId has the same nvarchar(20) type as OrderId in OnlineOrders, but no
                    ' foreign key is declared, so the database itself does not enforce the link
                    ' between an order and its lines.
                    vUpgrade = "CREATE TABLE [OnlineOrderParticulars] (" &
                               "[Id] int IDENTITY (1,1) NOT NULL, " &
                               "[OrderId] nvarchar(20) NULL, " &
                               "[ItemId] nvarchar(10) NULL, " &
                               "[ItemName] nvarchar(100) NULL, " &
                               "[StoreItemName] nvarchar(100) NULL, " &
                               "[MRP] numeric(18,2) NULL, " &
                               "[SalePrice] numeric(18,2) NULL, " &
                               "[DiscountType] nvarchar(10) NULL, " &
                               "[DiscountVal] nvarchar(10) NULL, " &
                               "[Qty] nvarchar(10) NULL, " &
                               "[Unit] nvarchar(10) NULL, " &
                               "[Amount] numeric(18,2) NULL, " &
                               "[ItemCode] nvarchar(50) NULL, " &
                               "[ServerTranId] int NULL)"
                Case 14
                    vUpgrade = "ALTER TABLE [OnlineOrderParticulars] ADD CONSTRAINT [PK_OnlineOrderParticulars] PRIMARY KEY ([Id])"
                Case 15
                    vUpgrade = "CREATE TABLE [OnlineStore] (" &
                               "[Id] int IDENTITY (1,1) NOT NULL, " &
                               "[StoreId] nvarchar(20) NULL, " &
                               "[StoreName] nvarchar(100) NULL, " &
                               "[BusinessName] nvarchar(250) NULL, " &
                               "[Address] nvarchar(500) NULL, " &
                               "[City] nvarchar(100) NULL, " &
                               "[PinCode] nvarchar(10) NULL, " &
                               "[PhoneNo] nvarchar(20) NULL, " &
                               "[EmailId] nvarchar(100) NULL, " &
                               "[GSTIN] nvarchar(20) NULL, " &
                               "[SEOTitle] nvarchar(200) NULL, " &
                               "[SEODescription] nvarchar(1000) NULL, " &
                               "[SEOKeyword] nvarchar(1000) NULL, " &
                               "[TermsConditions] nvarchar(2000) NULL, " &
                               "[StoreLogo] image NULL, " &
                               "[StoreBanner] image NULL, " &
                               "[State] nvarchar(100) NULL, " &
                               "[StateCode] nvarchar(20) NULL, " &
                               "[Country] nvarchar(100) NULL, " &
                               "[LogoUpdated] bit DEFAULT (0) NULL, " &
                               "[BannerUpdated] bit DEFAULT (0) NULL, " &
                               "[FBLink] nvarchar(250) NULL, " &
                               "[InstagramLink] nvarchar(250) NULL, " &
                               "[TwitterLink] nvarchar(250) NULL, " &
                               "[YoutubeLink] nvarchar(250) NULL, " &
                               "[RunAsCatalog] bit DEFAULT (0) NULL, " &
                               "[SendOwnerSMS] bit DEFAULT (0) NULL, " &
                               "[SendClientSMS] bit DEFAULT (0) NULL, " &
                               "[SendRejectSMS] bit DEFAULT (0) NULL, " &
                               "[OwnerMobile] nvarchar(25) NULL, " &
                               "[DiscountCode] nvarchar(25) NULL, " &
                               "[Sync] bit DEFAULT (0) NULL, " &
                               "[DiscountCodeValue] nvarchar(25) NULL, " &
                               "[DiscountCodeValType] nvarchar(25) NULL, " &
                               "[ShippingCharges] numeric(18,2) NULL, " &
                               "[ShippingChargesUpto] numeric(18,2) NULL, " &
                               "[MinOrderValue] numeric(18,2) NULL, " &
                               "[AboutUs] nvarchar(2000) NULL, " &
                               "[isDomainActive] bit DEFAULT (0) NULL, " &
                               "[isGatewayActive] bit DEFAULT (0) NULL, " &
                               "[isAppActive] bit DEFAULT (0) NULL, " &
                               "[DomainName] nvarchar(200) NULL)"
                Case 16
                    vUpgrade = "ALTER TABLE [OnlineStore] ADD CONSTRAINT [PK_OnlineStore] PRIMARY KEY ([Id])"
                Case 17
                    ' Defaults here are written as ((0)) while the earlier tables use (0); both
                    ' give a default of zero.
                    vUpgrade = "CREATE TABLE [OnlineStoreCoupons] (" &
                               "[Id] int IDENTITY (1,1) NOT NULL, " &
                               "[CouponCode] nvarchar(20) NULL, " &
                               "[FirstTime] bit DEFAULT ((0)) NULL, " &
                               "[PerCustomerLimit] nvarchar(5) NULL, " &
                               "[UsageLimit] nvarchar(5) NULL, " &
                               "[ExpiryDate] datetime NULL, " &
                               "[DiscountType] nvarchar(20) NULL, " &
                               "[DiscountValue] nvarchar(10) NULL, " &
                               "[MinOrderValue] numeric(18,2) NULL, " &
                               "[MaxDiscount] numeric(18,2) NULL, " &
                               "[ShowCoupon] bit NULL, " &
                               "[Status] nvarchar(20) NULL, " &
                               "[Deleted] bit DEFAULT ((0)) NULL, " &
                               "[Sync] bit DEFAULT ((0)) NULL, " &
                               "[CreatedBy] nvarchar(50) NULL, " &
                               "[UpdatedBy] nvarchar(50) NULL, " &
                               "[CreatedOn] datetime NULL, " &
                               "[UpdatedOn] datetime NULL, " &
                               "[UseFreq] nvarchar(10) NULL)"
                Case 18
                    vUpgrade = "ALTER TABLE [OnlineStoreCoupons] ADD CONSTRAINT [PK_OnlineStoreCoupons] PRIMARY KEY ([Id])"
                Case 19
                    vUpgrade = "CREATE TABLE [OnlineStoreVisits] (" &
                               "[Id] int IDENTITY (1,1) NOT NULL, " &
                               "[TranDate] datetime NULL, " &
                               "[Visits] int NULL, " &
                               "[ServerTranId] int NULL, " &
                               "[DateIdentifier] nvarchar(20) NULL)"
                Case 20
                    vUpgrade = "ALTER TABLE [OnlineStoreVisits] ADD CONSTRAINT [PK_OnlineStoreVisits] PRIMARY KEY ([Id])"
                Case 21
                    ' Unlike the other new tables, the flag columns HotDeal through Sync are NOT
                    ' NULL with a default of zero, so an insert that leaves them out stores 0
                    ' rather than NULL.
                    vUpgrade = "CREATE TABLE [OnlineStoreItems] (" &
                               "[Id] int IDENTITY (1,1) NOT NULL, " &
                               "[ItemId] nvarchar(10) NULL, " &
                               "[ItemName] nvarchar(100) NULL, " &
                               "[Unit] nvarchar(20) NULL, " &
                               "[SalePrice] numeric(18,2) NULL, " &
                               "[MRP] numeric(18,2) NULL, " &
                               "[DiscountVal] nvarchar(10) NULL, " &
                               "[ShowDiscountIn] nvarchar(10) NULL, " &
                               "[HotDeal] bit DEFAULT ((0)) NOT NULL, " &
                               "[OutofStock] bit DEFAULT ((0)) NOT NULL, " &
                               "[Enabled] bit DEFAULT ((0)) NOT NULL, " &
                               "[Deleted] bit DEFAULT ((0)) NOT NULL, " &
                               "[Sync] bit DEFAULT ((0)) NOT NULL, " &
                               "[Category] nvarchar(50) NULL, " &
                               "[ItemCode] nvarchar(50) NULL, " &
                               "[StoreItemName] nvarchar(100) NULL, " &
                               "[ItemImage] image NULL, " &
                               "[ImageUpdated] bit DEFAULT ((0)) NULL, " &
                               "[Description] nvarchar(2000) NULL, " &
                               "[ImageAvailable] bit DEFAULT ((0)) NULL, " &
                               "[CreatedBy] nvarchar(50) NULL, " &
                               "[UpdatedBy] nvarchar(50) NULL, " &
                               "[CreatedOn] datetime NULL, " &
                               "[UpdatedOn] datetime NULL)"
                Case 22
                    vUpgrade = "ALTER TABLE [OnlineStoreItems] ADD CONSTRAINT [PK_OnlineStoreItems] PRIMARY KEY ([Id])"
                Case 23
                    ' The version update comes last, so it runs only after every schema change
                    ' before it has succeeded in the same transaction.
                    vUpgrade = "Update AppSettings SET DatabaseVer = '23'"
            End Select

            Using cn = New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand()

                    ' Binding the command to Tran puts the statement inside this step's
                    ' transaction, so the commit or rollback below covers it.
                    cmd.Transaction = Tran
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text

                    cmd.CommandText = vUpgrade

                    Try
                        ' The Catch receives any statement the engine rejects, such as adding a
                        ' column that already exists. Running this step on a database that already
                        ' has these columns therefore fails at the first such ADD, and the whole
                        ' step is undone.
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            ' Undoes every statement already run in this step, including those
                            ' from earlier Cases, because they all share Tran.
                            Tran.Rollback()
                        Catch ex1 As Exception
                            ' Runs only when the rollback itself fails. The tag ends in RB, for
                            ' example Upgrade 23.5 RB when the rollback after statement 5 fails.
                            ' Only the first 250 characters of the exception text are logged.
                            DatabaseLogging.LogEvent(ex1.ToString().Substring(0, 250), "Error", "Upgrade 23." & CStr(i) & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' Application.Exit asks the message loops to close but then returns to
                            ' this code. Exit Sub is what stops the loop and keeps the next step
                            ' from being called.
                            Application.Exit()
                            Exit Sub
                        End Try

                        ' Runs after a successful rollback and leaves the shared connection closed
                        ' before the error is reported.
                        If _connection.State = ConnectionState.Open Then _connection.Close()

                        ' The tag names the target version and the failing statement. For example,
                        ' Upgrade Save 23.12 means the primary key on OnlineOrders failed.
                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Upgrade Save 23." & CStr(i))
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        ' Reached only when all 23 statements succeeded. CommitMode.Immediate flushes the changes
        ' to the database file before returning, so version 23 is stored before the next step
        ' begins.
        Tran.Commit(CommitMode.Immediate)
        ' Closed here because UpgradeSchemaTo24 opens _connection again at its start.
        _connection.Close()

        ' Calling the next step from here fixes the order: the version 24 changes are applied only
        ' after version 23 has been committed.
        UpgradeSchemaTo24()
    End Sub

    ''' <summary>
    ''' Adds a second unit of measure, with its conversion and price settings, to ProductMaster, and
    ''' a UI unit and quantity column pair to each particulars table. It then marks version 24,
    ''' using the same open, loop, commit and chain pattern as UpgradeSchemaTo23.
    ''' </summary>
    Private Sub UpgradeSchemaTo24()
        Dim vUpgrade As String = String.Empty

        _connection.Open()

        Dim Tran As SqlCeTransaction
        ' Version 23 is already committed at this point, so a failure in this transaction leaves
        ' the database at version 23.
        Tran = _connection.BeginTransaction

        'Uom Chnages 

        For i = 1 To 21
            ' Cases 7 to 20 come in pairs, UIUoM then UIQty, for each of seven particulars tables.
            ' Case 21 is the version update and matches the loop's upper bound of 21.
            Select Case i
                Case 1
                    vUpgrade = "ALTER TABLE [ProductMaster] ADD [SecondUnit] nvarchar(20) NULL"
                Case 2
                    ' ConvFactor is stored as text rather than as a number, like the UIQty columns
                    ' added below.
                    vUpgrade = "ALTER TABLE [ProductMaster] ADD [ConvFactor] nvarchar(10) NULL"
                Case 3
                    vUpgrade = "ALTER TABLE [ProductMaster] ADD [SecondUoMPriceType] nvarchar(25) NULL"
                Case 4
                    vUpgrade = "ALTER TABLE [ProductMaster] ADD [SecondUoMPriceValue] nvarchar(25) NULL"
                Case 5
                    vUpgrade = "ALTER TABLE [ProductMaster] ADD [SecondUnitMRP] numeric(18,2) NULL"
                Case 6
                    vUpgrade = "ALTER TABLE [ProductMaster] ADD [SecondUnitMinSalePrice] numeric(18,2) NULL"
                Case 7
                    vUpgrade = "ALTER TABLE [QuotationParticulars] ADD [UIUoM] nvarchar(20) NULL"
                Case 8
                    vUpgrade = "ALTER TABLE [QuotationParticulars] ADD [UIQty] nvarchar(20) NULL"
                Case 9
                    vUpgrade = "ALTER TABLE [SaleOrderParticulars] ADD [UIUoM] nvarchar(20) NULL"
                Case 10
                    vUpgrade = "ALTER TABLE [SaleOrderParticulars] ADD [UIQty] nvarchar(20) NULL"
                Case 11
                    vUpgrade = "ALTER TABLE [DeliveryNoteParticulars] ADD [UIUoM] nvarchar(20) NULL"
                Case 12
                    vUpgrade = "ALTER TABLE [DeliveryNoteParticulars] ADD [UIQty] nvarchar(20) NULL"
                Case 13
                    vUpgrade = "ALTER TABLE [PerformaInvParticulars] ADD [UIUoM] nvarchar(20) NULL"
                Case 14
                    vUpgrade = "ALTER TABLE [PerformaInvParticulars] ADD [UIQty] nvarchar(20) NULL"
                Case 15
                    vUpgrade = "ALTER TABLE [SaleReturnParticulars] ADD [UIUoM] nvarchar(20) NULL"
                Case 16
                    vUpgrade = "ALTER TABLE [SaleReturnParticulars] ADD [UIQty] nvarchar(20) NULL"
                Case 17
                    vUpgrade = "ALTER TABLE [SaleInvoiceParticulars] ADD [UIUoM] nvarchar(20) NULL"
                Case 18
                    vUpgrade = "ALTER TABLE [SaleInvoiceParticulars] ADD [UIQty] nvarchar(20) NULL"
                Case 19
                    vUpgrade = "ALTER TABLE [HoldParticulars] ADD [UIUoM] nvarchar(20) NULL"
                Case 20
                    vUpgrade = "ALTER TABLE [HoldParticulars] ADD [UIQty] nvarchar(20) NULL"
                Case 21
                    ' Sets the version to 24 in the same transaction as the column additions
                    ' above, so the two cannot disagree after a commit.
                    vUpgrade = "Update AppSettings Set DatabaseVer = '24'"
            End Select

            Using cn = New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand()

                    ' Enlists the statement in this step's Tran, not in the version 23
                    ' transaction, which is already finished.
                    cmd.Transaction = Tran
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text

                    cmd.CommandText = vUpgrade

                    Try
                        ' A failure here rolls back only this step's columns; the work committed
                        ' by UpgradeSchemaTo23 stays in place.
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            Tran.Rollback()
                        Catch ex1 As Exception
                            ' The 24.i tag with RB separates a failed rollback from a failed
                            ' statement in this step, for example Upgrade 24.21 RB.
                            DatabaseLogging.LogEvent(ex1.ToString().Substring(0, 250), "Error", "Upgrade 24." & CStr(i) & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then _connection.Close()

                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Upgrade Save 24." & CStr(i))
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        ' Leaving here skips both the commit and the call to UpgradeSchemaTo25.
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        ' Commits all 21 statements together; DatabaseVer becomes 24 only now.
        Tran.Commit(CommitMode.Immediate)
        _connection.Close()

        ' Runs only after _connection has been closed on the line above, which UpgradeSchemaTo25
        ' needs because it opens the connection first.
        UpgradeSchemaTo25()
    End Sub

    ''' <summary>
    ''' Adds a default sales unit to ProductMaster and recurring-quotation fields to
    ''' QuotationRegister, then marks version 25. The six statements share one transaction before
    ''' the chain moves on to UpgradeSchemaTo26.
    ''' </summary>
    Private Sub UpgradeSchemaTo25()
        Dim vUpgrade As String = String.Empty

        _connection.Open()

        Dim Tran As SqlCeTransaction
        Tran = _connection.BeginTransaction

        ' The bound of 6 matches the six Cases, with the version update at 6.
        For i = 1 To 6
            Select Case i
                Case 1
                    vUpgrade = "ALTER TABLE [ProductMaster] ADD [DefSalesUnit] nvarchar(20) NULL"
                Case 2
                    ' Rows inserted without isRecurring get the bit default of 0.
                    vUpgrade = "ALTER TABLE [QuotationRegister] ADD [isRecurring] bit DEFAULT (0) NULL"
                Case 3
                    vUpgrade = "ALTER TABLE [QuotationRegister] ADD [DueType] nvarchar(25) NULL"
                Case 4
                    vUpgrade = "ALTER TABLE [QuotationRegister] ADD [DueFreq] nvarchar(10) NULL"
                Case 5
                    vUpgrade = "ALTER TABLE [QuotationRegister] ADD [RecurringDate] datetime NULL"
                Case 6
                    ' Must stay the highest Case so that it runs after the four QuotationRegister
                    ' changes.
                    vUpgrade = "Update AppSettings Set DatabaseVer = '25'"
            End Select

            Using cn = New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand()

                    cmd.Transaction = Tran
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text

                    cmd.CommandText = vUpgrade

                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            Tran.Rollback()
                        Catch ex1 As Exception
                            ' Example tag: Upgrade 25.3 RB, when the rollback after the DueType
                            ' statement fails.
                            DatabaseLogging.LogEvent(ex1.ToString().Substring(0, 250), "Error", "Upgrade 25." & CStr(i) & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then _connection.Close()

                        ' Example tag: a rejected DueType column is logged as Upgrade Save 25.3.
                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Upgrade Save 25." & CStr(i))
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        ' Commits the five column changes and the new version together.
        Tran.Commit(CommitMode.Immediate)
        _connection.Close()

        ' Hands over only after version 25 has been committed and the connection closed.
        UpgradeSchemaTo26()
    End Sub

    ''' <summary>
    ''' Adds recurring start, expiry, cycle and never-expires fields to QuotationRegister, then
    ''' marks version 26 under one transaction before calling UpgradeSchemaTo27.
    ''' </summary>
    Private Sub UpgradeSchemaTo26()
        Dim vUpgrade As String = String.Empty

        _connection.Open()

        Dim Tran As SqlCeTransaction
        Tran = _connection.BeginTransaction

        ' The bound of 5 matches the five Cases; Case 5 is the version update.
        For i = 1 To 5
            Select Case i
                Case 1
                    vUpgrade = "ALTER TABLE [QuotationRegister] ADD [RecurringStartDate] datetime NULL"
                Case 2
                    vUpgrade = "ALTER TABLE [QuotationRegister] ADD [RecurringExpiryDate] datetime NULL"
                Case 3
                    vUpgrade = "ALTER TABLE [QuotationRegister] ADD [RecurringCycle] nvarchar(10) NULL"
                Case 4
                    ' The declared default is NULL, so a row inserted without this column keeps it
                    ' NULL, unlike isRecurring, which defaults to 0.
                    vUpgrade = "ALTER TABLE [QuotationRegister] ADD [RecurringNeverExpires] bit DEFAULT (NULL) NULL"
                Case 5
                    vUpgrade = "Update AppSettings Set DatabaseVer = '26'"
            End Select

            Using cn = New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand()

                    cmd.Transaction = Tran
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text

                    cmd.CommandText = vUpgrade

                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            Tran.Rollback()
                        Catch ex1 As Exception
                            ' Example tag: Upgrade 26.4 RB, when the rollback after the
                            ' RecurringNeverExpires statement fails.
                            DatabaseLogging.LogEvent(ex1.ToString().Substring(0, 250), "Error", "Upgrade 26." & CStr(i) & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then _connection.Close()

                        ' Example tag: a rejected RecurringCycle column is logged as Upgrade Save
                        ' 26.3.
                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Upgrade Save 26." & CStr(i))
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        ' Version 26 is stored only here, once all five statements have run.
        Tran.Commit(CommitMode.Immediate)
        _connection.Close()

        ' Chains on only after a successful commit; any failure above has already left through
        ' Exit Sub.
        UpgradeSchemaTo27()
    End Sub

    ''' <summary>
    ''' Adds one completed-cycle counter column to QuotationRegister and marks version 27, following
    ''' the same transaction and chain pattern.
    ''' </summary>
    Private Sub UpgradeSchemaTo27()
        Dim vUpgrade As String = String.Empty

        _connection.Open()

        Dim Tran As SqlCeTransaction
        Tran = _connection.BeginTransaction

        ' With only two Cases, i = 1 adds the column and i = 2 stores version 27.
        For i = 1 To 2
            Select Case i
                Case 1
                    vUpgrade = "ALTER TABLE [QuotationRegister] ADD [RecurringCycleCompleted] nvarchar(10) NULL"
                Case 2
                    vUpgrade = "Update AppSettings Set DatabaseVer = '27'"
            End Select

            Using cn = New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand()

                    cmd.Transaction = Tran
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text

                    cmd.CommandText = vUpgrade

                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            Tran.Rollback()
                        Catch ex1 As Exception
                            ' Example tag: Upgrade 27.1 RB, when the rollback after the column
                            ' addition fails.
                            DatabaseLogging.LogEvent(ex1.ToString().Substring(0, 250), "Error", "Upgrade 27." & CStr(i) & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then _connection.Close()

                        ' Example tag: Upgrade Save 27.1 when the RecurringCycleCompleted column
                        ' is rejected, or 27.2 when the version update is.
                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Upgrade Save 27." & CStr(i))
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        ' Commits the column and the version together, so version 27 is never stored without the
        ' column.
        Tran.Commit(CommitMode.Immediate)
        _connection.Close()

        ' Reached only after the commit and close above, which UpgradeSchemaTo28 relies on when it
        ' opens _connection.
        UpgradeSchemaTo28()
    End Sub

    ''' <summary>
    ''' Adds a store item limit column to OnlineStore and marks version 28, then hands over to
    ''' ApplyUpgrade29.
    ''' </summary>
    Private Sub UpgradeSchemaTo28()
        Dim vUpgrade As String = String.Empty

        _connection.Open()

        Dim Tran As SqlCeTransaction
        Tran = _connection.BeginTransaction

        For i = 1 To 2
            Select Case i
                Case 1
                    ' Needs OnlineStore from Case 15 of UpgradeSchemaTo23. The chain commits that
                    ' step before reaching this one, so the table exists when this runs.
                    vUpgrade = "ALTER TABLE [OnlineStore] ADD [StoreItemLimit] nvarchar(25) NULL"
                Case 2
                    vUpgrade = "Update AppSettings Set DatabaseVer = '28'"
            End Select

            Using cn = New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand()

                    cmd.Transaction = Tran
                    cmd.Connection = _connection
                    cmd.CommandType = CommandType.Text

                    cmd.CommandText = vUpgrade

                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            Tran.Rollback()
                        Catch ex1 As Exception
                            ' Example tag: Upgrade 28.1 RB, when the rollback after the
                            ' StoreItemLimit statement fails.
                            DatabaseLogging.LogEvent(ex1.ToString().Substring(0, 250), "Error", "Upgrade 28." & CStr(i) & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then _connection.Close()

                        ' Example tag: Upgrade Save 28.1 when the StoreItemLimit column is
                        ' rejected.
                        DatabaseLogging.LogEvent(ex.ToString().Substring(0, 250), "Error", "Upgrade Save 28." & CStr(i))
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next
        ' After this commit, DatabaseVer holds 28 even if a later step fails.
        Tran.Commit(CommitMode.Immediate)
        _connection.Close()

        ' ApplyUpgrade29 runs only after version 28 has been committed and _connection has been
        ' closed.
        ApplyUpgrade29()
    End Sub
End Class
