' Upgrades a SQL Server Compact database schema from version 10 to 13, one version per method, and
' then hands off to UpgradeTo14. Each method opens the shared _connection and starts one
' transaction. It then runs a fixed, numbered list of statements in order, each through a new
' SqlCeCommand bound to that connection and transaction, and the last statement in each list
' stamps AppSettings.DatabaseVer. If any statement fails, the method rolls back that version's
' work, logs a tag built from the version and step number, shows an error box and ends the
' application, so no later version is attempted. On success each method commits, closes the
' connection and calls the next method, so calling UpgradeToVersion10 runs the whole chain.
Imports System.Data.SqlServerCe

Partial Public Class DatabaseUpgradeForm2
    Inherits Form

    ''' <summary>
    ''' Version 10 adds cess rate and cess amount columns to the product, order, quotation, invoice,
    ''' delivery and return tables. It also adds payment, shipping-tax and status fields to the
    ''' purchase documents and creates the BankMaster and ProductPurchaseExtras tables. All 73
    ''' statements share one transaction, so after a failure and a successful rollback none of them
    ''' remain applied.
    ''' </summary>
    Private Sub UpgradeToVersion10()
        Dim sSql As String = String.Empty

        ' Each upgrade method opens the connection itself and closes it before calling the next
        ' one, because calling Open on a SqlCeConnection that is already open raises an exception.
        _connection.Open()
        Dim sTrans As SqlCeTransaction = _connection.BeginTransaction()

        ' The loop counter is the step number. It selects the statement below and appears in the
        ' log tags, so the tag Upgrade Save 10.37 points at Case 37. Case numbers must run from 1
        ' to the loop bound without gaps; a number with no Case would leave sSql holding the
        ' previous statement, which would then run a second time.
        For l = 1 To 73
            Select Case l
                Case 1
                    sSql = "ALTER TABLE [GroupMaster] ADD [CessRate] nvarchar(10) NULL"
                Case 2
                    sSql = "ALTER TABLE [ProductMaster] ADD [CessRate] nvarchar(10) NULL"
                Case 3
                    ' Tables are created without a key and get their primary key in the next step,
                    ' so each CREATE TABLE step must stay ahead of its ADD CONSTRAINT step.
                    sSql = "CREATE TABLE [BankMaster] ([Id] int IDENTITY (1,1) NOT NULL, [AccountName] nvarchar(50) NULL, [BankName] nvarchar(50) NULL, [AccountNo] nvarchar(50) NULL, [OpeningBalance] numeric(18,2) NULL, [BalanceType] nvarchar(25) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedBy] nvarchar(50) NULL, [UpdatedOn] datetime NULL, [Deleted] bit DEFAULT ((0)) NULL)"
                Case 4
                    sSql = "ALTER TABLE [BankMaster] ADD CONSTRAINT [PK_BankMaster] PRIMARY KEY ([Id])"
                Case 5
                    sSql = "ALTER TABLE [PurchaseOrders] ADD [ShowStatus] bit DEFAULT (((0))) NULL"
                Case 6
                    sSql = "ALTER TABLE [PurchaseOrders] ADD [ShippingTaxRate] nvarchar(10) NULL"
                Case 7
                    sSql = "ALTER TABLE [PurchaseOrders] ADD [AmtPaid] numeric(18,2) NULL"
                Case 8
                    sSql = "ALTER TABLE [PurchaseOrders] ADD [PaymentRef] nvarchar(25) NULL"
                Case 9
                    sSql = "ALTER TABLE [PurchaseOrders] ADD [PayMode] nvarchar(25) NULL"
                Case 10
                    sSql = "ALTER TABLE [PurchaseOrderParticulars] ADD [CessRate] nvarchar(10) NULL"
                Case 11
                    sSql = "ALTER TABLE [PurchaseOrders] ADD [isClosed] bit DEFAULT ((0)) NULL"
                Case 12
                    sSql = "ALTER TABLE [PurchaseOrders] ADD [ShippingCessRate] nvarchar(10) NULL"
                Case 13
                    sSql = "ALTER TABLE [TmpDocuments] ADD [AmtPaid] numeric(18,2) NULL"
                Case 14
                    sSql = "ALTER TABLE [CompanySetup] ADD [Signature] image NULL"
                Case 15
                    sSql = "ALTER TABLE [AppSettings] ADD [InvIDResetDate] datetime NULL"
                Case 16
                    ' This follows the same two-step pattern as BankMaster: the table is created
                    ' here and its primary key is added in step 17.
                    sSql = "CREATE TABLE [ProductPurchaseExtras] ([Id] int IDENTITY (1,1) NOT NULL, [PurchaseId] nvarchar(25) NULL, [DeliveryNoteNo] nvarchar(25) NULL, [VehicleNo] nvarchar(25) NULL, [Shipping] nvarchar(25) NULL, [Transporter] nvarchar(50) NULL, [TransporterGSTIN] nvarchar(20) NULL)"
                Case 17
                    sSql = "ALTER TABLE [ProductPurchaseExtras] ADD CONSTRAINT [PK_ProductPurchaseExtras] PRIMARY KEY ([Id])"
                Case 18
                    sSql = "ALTER TABLE [PurchaseParticulars] ADD [CessRate] nvarchar(10) NULL"
                Case 19
                    sSql = "ALTER TABLE [PurchaseParticulars] ADD [PriceBeforeDiscount] nvarchar(10) NULL"
                Case 20
                    sSql = "ALTER TABLE [PurchaseParticulars] ADD [Discount] nvarchar(10) NULL"
                Case 21
                    sSql = "ALTER TABLE [PaymentRegister] ADD [POrderId] nvarchar(20) NULL"
                Case 22
                    sSql = "ALTER TABLE [PaymentRegister] ADD [PBillId] nvarchar(20) NULL"
                Case 23
                    sSql = "ALTER TABLE [PaymentRegister] ADD [PReturnId] nvarchar(10) NULL"
                Case 24
                    sSql = "ALTER TABLE [QuotationRegister] ADD [ShowStatus] bit DEFAULT ((0)) NULL"
                Case 25
                    sSql = "ALTER TABLE [QuotationRegister] ADD [ShippingTaxRate] nvarchar(10) NULL"
                Case 26
                    sSql = "ALTER TABLE [QuotationRegister] ADD [isClosed] bit DEFAULT ((0)) NULL"
                Case 27
                    sSql = "ALTER TABLE [QuotationRegister] ADD [CessAmt] numeric(18,2) NULL"
                Case 28
                    sSql = "ALTER TABLE [QuotationRegister] ADD [ShippingCessRate] nvarchar(5) NULL"
                Case 29
                    sSql = "ALTER TABLE [QuotationParticulars] ADD [CessRate] nvarchar(10) NULL"
                Case 30
                    sSql = "ALTER TABLE [PerformaInvoiceRegister] ADD [ShowStatus] bit DEFAULT ((0)) NULL"
                Case 31
                    sSql = "ALTER TABLE [PerformaInvoiceRegister] ADD [ShippingTaxRate] nvarchar(10) NULL"
                Case 32
                    sSql = "ALTER TABLE [PerformaInvoiceRegister] ADD [isClosed] bit DEFAULT ((0)) NULL"
                Case 33
                    sSql = "ALTER TABLE [PerformaInvoiceRegister] ADD [CessAmt] numeric(18,2) NULL"
                Case 34
                    sSql = "ALTER TABLE [PerformaInvoiceRegister] ADD [ShippingCessRate] nvarchar(10) NULL"
                Case 35
                    sSql = "ALTER TABLE [PerformaInvParticulars] ADD [CessRate] nvarchar(10) NULL"
                Case 36
                    sSql = "ALTER TABLE [DeliveryNoteRegister] ADD [ShippingTaxRate] nvarchar(10) NULL"
                Case 37
                    sSql = "ALTER TABLE [DeliveryNoteRegister] ADD [CessAmt] numeric(18,2) NULL"
                Case 38
                    sSql = "ALTER TABLE [DeliveryNoteRegister] ADD [ShippingCessRate] nvarchar(10) NULL"
                Case 39
                    sSql = "ALTER TABLE [DeliveryNoteParticulars] ADD [CessRate] nvarchar(10) NULL"
                Case 40
                    sSql = "ALTER TABLE [SaleInvoices] ADD [ShowStatus] bit DEFAULT ((0)) NULL"
                Case 41
                    sSql = "ALTER TABLE [SaleInvoices] ADD [ShippingTaxRate] nvarchar(10) NULL"
                Case 42
                    sSql = "ALTER TABLE [SaleInvoices] ADD [CessAmt] numeric(18,2) NULL"
                Case 43
                    sSql = "ALTER TABLE [SaleInvoices] ADD [ShippingCessRate] nvarchar(10) NULL"
                Case 44
                    sSql = "ALTER TABLE [SaleInvoices] ADD [Status] nvarchar(10) NULL"
                Case 45
                    sSql = "ALTER TABLE [SaleInvoices] ADD [DocLinkType] nvarchar(10) NULL"
                Case 46
                    sSql = "ALTER TABLE [SaleInvoices] ADD [DocLinkId] nvarchar(10) NULL"
                Case 47
                    sSql = "ALTER TABLE [SaleInvoiceParticulars] ADD [CessRate] nvarchar(10) NULL"
                Case 48
                    sSql = "ALTER TABLE [SaleReturns] ADD [ShippingTaxRate] nvarchar(10) NULL"
                Case 49
                    sSql = "ALTER TABLE [SaleReturns] ADD [CessAmt] numeric(18,2) NULL"
                Case 50
                    sSql = "ALTER TABLE [SaleReturns] ADD [ShippingCessRate] nvarchar(10) NULL"
                Case 51
                    sSql = "ALTER TABLE [SaleReturnParticulars] ADD [CessRate] nvarchar(10) NULL"
                Case 52
                    sSql = "ALTER TABLE [PurchaseOrders] ADD [CessAmt] numeric(18,2) NULL"
                Case 53
                    sSql = "ALTER TABLE [ProductPurchaseReturns] ADD [ShippingTaxRate] nvarchar(10) NULL"
                Case 54
                    sSql = "ALTER TABLE [ProductPurchaseReturns] ADD [ShippingCessRate] nvarchar(10) NULL"
                Case 55
                    sSql = "ALTER TABLE [ProductPurchaseReturns] ADD [CessAmt] numeric(18,2) NULL"
                Case 56
                    sSql = "ALTER TABLE [PurchaseReturnParticulars] ADD [Discount] nvarchar(10) NULL"
                Case 57
                    sSql = "ALTER TABLE [PurchaseReturnParticulars] ADD [CessRate] nvarchar(10) NULL"
                Case 58
                    sSql = "ALTER TABLE [ProductPurchases] ADD [ShippingCessRate] nvarchar(10) NULL"
                Case 59
                    sSql = "ALTER TABLE [ProductPurchases] ADD [CessAmt] numeric(18,2) NULL"
                Case 60
                    sSql = "ALTER TABLE [ProductPurchases] ADD [CreditPeriod] nvarchar(10) NULL"
                Case 61
                    sSql = "ALTER TABLE [ProductPurchases] ADD [DueDate] datetime NULL"
                Case 62
                    sSql = "ALTER TABLE [ProductPurchases] ADD [PODate] datetime NULL"
                Case 63
                    sSql = "ALTER TABLE [ProductPurchases] ADD [EWayBill] nvarchar(25) NULL"
                Case 64
                    sSql = "ALTER TABLE [ProductPurchases] ADD [ShowStatus] bit DEFAULT (((0))) NULL"
                Case 65
                    sSql = "ALTER TABLE [ProductPurchases] ADD [ShippingTaxRate] nvarchar(10) NULL"
                Case 66
                    sSql = "ALTER TABLE [ProductPurchases] ADD [AmtPaid] numeric(18,2) NULL"
                Case 67
                    sSql = "ALTER TABLE [ProductPurchases] ADD [PaymentRef] nvarchar(25) NULL"
                Case 68
                    sSql = "ALTER TABLE [ProductPurchases] ADD [PayMode] nvarchar(50) NULL"
                Case 69
                    sSql = "ALTER TABLE [ProductPurchases] ADD [POId] nvarchar(20) NULL"
                Case 70
                    sSql = "ALTER TABLE [ProductPurchases] ADD [Status] nvarchar(10) NULL"
                Case 71
                    sSql = "ALTER TABLE [ProductPurchases] ADD [PaymentId] nvarchar(10) NULL"
                Case 72
                    ' Rows whose STATENAME has the first spelling are changed to the second.
                    ' Running this again matches no rows, so repeating it has no effect.
                    sSql = "UPDATE STATECODE SET STATENAME = 'Chhattisgarh' WHERE STATENAME = 'Chattisgarh'"
                Case 73
                    ' The version stamp runs last and inside the same transaction, so DatabaseVer
                    ' reads 10 only after every earlier statement has succeeded and the commit has
                    ' gone through.
                    sSql = "Update AppSettings SET DatabaseVer = '10'"
            End Select

            Using sCon As New SqlCeConnection(_connectionString)
                ' Setting Transaction enlists the statement in sTrans, so the rollback in the
                ' handler below can undo it along with the earlier steps.
                Using cmd = New SqlCeCommand With {.Transaction = sTrans, .Connection = _connection, .CommandType = CommandType.Text, .CommandText = sSql}
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            ' A failure at step l discards steps 1 to l-1 of this version only.
                            ' For example, if step 37 fails, the 36 earlier statements are undone
                            ' and DatabaseVer keeps its previous value.
                            sTrans.Rollback()
                        Catch ex1 As Exception
                            ' If the rollback itself fails, the log tag ends with RB to tell it
                            ' apart from a statement failure. Only the rollback exception is
                            ' logged, only its first 250 characters are written, and the method
                            ' ends at once.
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 10." & l & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        ' The connection is closed only after a successful rollback, before the
                        ' failure is logged and the application shuts down.
                        If _connection.State = ConnectionState.Open Then _connection.Close()

                        ' The tag Upgrade Save 10.l records which numbered step failed. Exit Sub
                        ' follows Application.Exit, so the call to UpgradeToVersion11 below is
                        ' never reached after a failure.
                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 10." & l)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next

        ' CommitMode.Immediate writes the committed changes to the database file at commit time
        ' instead of deferring the flush.
        sTrans.Commit(CommitMode.Immediate)
        _connection.Close()

        ' Each method ends by calling the next one, so a single call to UpgradeToVersion10 takes
        ' the database through versions 11, 12 and 13 and on to UpgradeTo14 when every step
        ' succeeds.
        UpgradeToVersion11()
    End Sub

    ''' <summary>
    ''' Version 11 changes the opening-stock and stock-adjustment quantity columns to numeric(18,3),
    ''' so quantities such as 2.125 can be stored. The same single transaction and failure handling
    ''' as version 10 apply, with log tags of the form 11.l.
    ''' </summary>
    Private Sub UpgradeToVersion11()
        Dim sSql As String = String.Empty

        _connection.Open()
        Dim sTrans As SqlCeTransaction = _connection.BeginTransaction()

        For l = 1 To 3
            Select Case l
                Case 1
                    sSql = "ALTER TABLE [ProductMaster] ALTER COLUMN [OpeningStock] numeric(18,3) NULL"
                Case 2
                    sSql = "ALTER TABLE [StockAdjustments] ALTER COLUMN [Qty] numeric(18,3) NULL"
                Case 3
                    ' Stamps version 11 as the third and final step of the same transaction, after
                    ' both column changes have run.
                    sSql = "Update AppSettings SET DatabaseVer = '11'"
            End Select

            Using sCon As New SqlCeConnection(_connectionString)
                Using cmd = New SqlCeCommand With {.Transaction = sTrans, .Connection = _connection, .CommandType = CommandType.Text, .CommandText = sSql}
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            sTrans.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 11." & l & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then _connection.Close()

                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 11." & l)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next

        sTrans.Commit(CommitMode.Immediate)
        _connection.Close()

        UpgradeToVersion12()
    End Sub

    ''' <summary>
    ''' Version 12 creates the bill-of-materials and assembly tables, each as a header table plus a
    ''' particulars table, and adds numbering settings to AppSettings. A failure at any of the 17
    ''' steps rolls back only this version, so the database keeps DatabaseVer 11, and versions 10
    ''' and 11 stay committed.
    ''' </summary>
    Private Sub UpgradeToVersion12()
        Dim sSql As String = String.Empty

        _connection.Open()
        Dim sTrans As SqlCeTransaction = _connection.BeginTransaction()

        For l = 1 To 17
            Select Case l
                Case 1
                    ' Unlike most of the tables created here, Deleted is declared NOT NULL with a
                    ' default of 0, so inserts that leave it out still get a value.
                    sSql = "CREATE TABLE [BoMRegister] ([Id] int IDENTITY (1,1) NOT NULL, [BoMNo] nvarchar(20) NULL, [ItemId] nvarchar(20) NULL, [ItemName] nvarchar(100) NULL, [Status] nvarchar(20) NULL, [Amount] numeric(18,2) NULL, [Remarks] nvarchar(500) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedBy] nvarchar(50) NULL, [UpdatedOn] datetime NULL, [Deleted] bit DEFAULT (((((0))))) NOT NULL, [TranDate] datetime NULL)"
                Case 2
                    sSql = "ALTER TABLE [BoMRegister] ADD CONSTRAINT [PK_BoMRegister] PRIMARY KEY ([Id])"
                Case 3
                    sSql = "CREATE TABLE [BoMParticulars] ([Id] int IDENTITY (1,1) NOT NULL, [BoMTranId] nvarchar(20) NULL, [BoMNo] nvarchar(25) NULL, [ItemSerialNo] nvarchar(10) NULL, [ItemId] nvarchar(25) NULL, [ItemName] nvarchar(100) NULL, [Amount] numeric(18,2) NULL, [Qty] nvarchar(25) NULL, [Unit] nvarchar(25) NULL, [SalePrice] numeric(18,2) NULL, [CreatedBy] nvarchar(50) NULL, [UpdatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedOn] datetime NULL, [Deleted] bit DEFAULT ((0)) NULL)"
                Case 4
                    sSql = "ALTER TABLE [BoMParticulars] ADD CONSTRAINT [PK_BoMParticulars] PRIMARY KEY ([Id])"
                Case 5
                    sSql = "CREATE TABLE [AssembledRegister] ([Id] int IDENTITY (1,1) NOT NULL, [TranDate] datetime NULL, [BoMNo] nvarchar(20) NULL, [ItemId] nvarchar(20) NULL, [ItemName] nvarchar(100) NULL, [Status] nvarchar(20) NULL, [Amount] numeric(18,2) NULL, [Qty] nvarchar(20) NULL, [Remarks] nvarchar(500) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedBy] nvarchar(50) NULL, [UpdatedOn] datetime NULL, [Deleted] bit DEFAULT ((((((0)))))) NOT NULL, [TotalCost] numeric(18,2) NULL, [AssembledNo] nvarchar(25) NULL, [StockTrackerId] nvarchar(25) NULL, [BoMId] nvarchar(25) NULL)"
                Case 6
                    sSql = "ALTER TABLE [AssembledRegister] ADD CONSTRAINT [PK_AssembledRegister] PRIMARY KEY ([Id])"
                Case 7
                    sSql = "CREATE TABLE [AssembledParticulars] ([Id] int IDENTITY (1,1) NOT NULL, [TranId] nvarchar(20) NULL, [AssembledNo] nvarchar(25) NULL, [ItemSerialNo] nvarchar(10) NULL, [ItemId] nvarchar(25) NULL, [ItemName] nvarchar(100) NULL, [Amount] numeric(18,2) NULL, [Qty] nvarchar(25) NULL, [Unit] nvarchar(25) NULL, [SalePrice] numeric(18,2) NULL, [CreatedBy] nvarchar(50) NULL, [UpdatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedOn] datetime NULL, [Deleted] bit DEFAULT (((0))) NULL, [BoMQty] nvarchar(25) NULL)"
                Case 8
                    sSql = "ALTER TABLE [AssembledParticulars] ADD CONSTRAINT [PK_AssembledParticulars] PRIMARY KEY ([Id])"
                Case 9
                    ' Each new AppSettings column is added in one step and filled in the next.
                    ' Swapping a pair would fail because the UPDATE would refer to a column that
                    ' does not exist yet.
                    sSql = "ALTER TABLE [AppSettings] ADD [BOMSeq] nvarchar(20) NULL"
                Case 10
                    ' This UPDATE has no WHERE clause, so every AppSettings row gets the value.
                    ' The counter is nvarchar, so the starting zero is stored as text.
                    sSql = "UPDATE APPSETTINGS SET BoMSeq = '0'"
                Case 11
                    sSql = "ALTER TABLE [AppSettings] ADD [BOMIDFormat] nvarchar(25) NULL"
                Case 12
                    sSql = "UPDATE APPSETTINGS SET BoMIDFormat = 'BOMSEQ'"
                Case 13
                    sSql = "ALTER TABLE [AppSettings] ADD [AssembledSeq] nvarchar(20) NULL"
                Case 14
                    sSql = "UPDATE APPSETTINGS SET AssembledSeq = '0'"
                Case 15
                    sSql = "ALTER TABLE [AppSettings] ADD [AssembledIDFormat] nvarchar(25) NULL"
                Case 16
                    sSql = "UPDATE APPSETTINGS SET AssembledIDFormat = 'ASMSEQ'"
                Case 17
                    ' The version stamp is the final step, so it runs only after both sequences
                    ' and both ID formats have been filled.
                    sSql = "Update AppSettings SET DatabaseVer = '12'"
            End Select

            Using sCon As New SqlCeConnection(_connectionString)
                Using cmd = New SqlCeCommand With {.Transaction = sTrans, .Connection = _connection, .CommandType = CommandType.Text, .CommandText = sSql}
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            sTrans.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 12." & l & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then _connection.Close()

                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 12." & l)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next

        sTrans.Commit(CommitMode.Immediate)
        _connection.Close()

        ' This is reached only after version 12 has been committed and the connection closed.
        UpgradeToVersion13()
    End Sub

    ''' <summary>
    ''' Version 13 adds contact and bank fields to HeaderPrintSetup and net amount and net rate
    ''' columns to TmpDocumentParticulars. It also renames the stored invoice print layout to a new
    ''' naming scheme. The current layout is read and translated before the transaction starts, and
    ''' step 10 writes it back.
    ''' </summary>
    Private Sub UpgradeToVersion13()
        Dim sSql As String = String.Empty

        _connection.Open()

        Dim sPrintInvType As String = String.Empty

        ' This reads PrintInvType from the first row the reader returns. The reader runs on the
        ' same connection but before any transaction exists.
        sSql = "Select PrintInvType from AppSettings"
        Dim dr As SqlCeDataReader = New SqlCeCommand(sSql, _connection).ExecuteReader

        ' If there is no row, or the value is NULL, the layout defaults to A4 Trend 1.
        If dr.Read Then
            If Not dr("PrintInvType") Is DBNull.Value Then
                sPrintInvType = dr("PrintInvType").ToString()
            Else
                sPrintInvType = "A4 Trend 1"
            End If
        Else
            sPrintInvType = "A4 Trend 1"
        End If

        dr.Close()

        ' Each old layout name is mapped to its new name by exact match. For example, A4 (Logo)
        ' becomes A4 Classic 1, the same as plain A4, and PoS Receipt (72 mm) 2 becomes 72mm
        ' Classic 3.
        Select Case sPrintInvType
            Case "A5"
                sPrintInvType = "A5 Classic 1"
            Case "A4"
                sPrintInvType = "A4 Classic 1"
            Case "A4 (Logo)"
                sPrintInvType = "A4 Classic 1"
            Case "A4 Web Style (Blue)"
                sPrintInvType = "A4 Trend 1"
            Case "PoS Receipt (58 mm)"
                sPrintInvType = "58mm Classic 1"
            Case "PoS Receipt (72 mm)"
                sPrintInvType = "72mm Classic 1"
            Case "PoS Receipt (72 mm) 1"
                sPrintInvType = "72mm Classic 2"
            Case "PoS Receipt (72 mm) 2"
                sPrintInvType = "72mm Classic 3"
            ' Any value not listed above ends up as A4 Trend 1, including the A4 Trend 1 default
            ' set when no value was found.
            Case Else
                sPrintInvType = "A4 Trend 1"
        End Select

        ' The transaction starts only after the read and the mapping. Those steps write nothing to
        ' the database, so the rollback has nothing of theirs to undo.
        Dim sTrans As SqlCeTransaction = _connection.BeginTransaction()

        For l = 1 To 11
            Select Case l
                Case 1
                    sSql = "ALTER TABLE [HeaderPrintSetup] ADD [ContactNo] nvarchar(100) NULL"
                Case 2
                    sSql = "ALTER TABLE [HeaderPrintSetup] ADD [Email] nvarchar(100) NULL"
                Case 3
                    sSql = "ALTER TABLE [HeaderPrintSetup] ADD [Website] nvarchar(100) NULL"
                Case 4
                    sSql = "ALTER TABLE [HeaderPrintSetup] ADD [BankName] nvarchar(100) NULL"
                Case 5
                    sSql = "ALTER TABLE [HeaderPrintSetup] ADD [BankAc] nvarchar(100) NULL"
                Case 6
                    sSql = "ALTER TABLE [HeaderPrintSetup] ADD [IFSCCode] nvarchar(100) NULL"
                Case 7
                    sSql = "ALTER TABLE [HeaderPrintSetup] ADD [RegnNo] nvarchar(100) NULL"
                Case 8
                    sSql = "ALTER TABLE [TmpDocumentParticulars] ADD [NetAmount] numeric(18,2) NULL"
                Case 9
                    sSql = "ALTER TABLE [TmpDocumentParticulars] ADD [NetRate] numeric(18,2) NULL"
                Case 10
                    ' The new layout name is passed as the @PrintInvType parameter rather than
                    ' placed in the SQL text. With no WHERE clause, every AppSettings row gets it.
                    sSql = "Update AppSettings SET PrintInvType = @PrintInvType"
                Case 11
                    sSql = "Update AppSettings SET DatabaseVer = '13'"
            End Select

            Using sCon As New SqlCeConnection(_connectionString)
                Using cmd = New SqlCeCommand With {.Transaction = sTrans, .Connection = _connection, .CommandType = CommandType.Text, .CommandText = sSql}
                    ' The parameter is added to every command in the loop, but only step 10 uses
                    ' it in its SQL.
                    cmd.Parameters.AddWithValue("@PrintInvType", sPrintInvType)
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        Try
                            sTrans.Rollback()
                        Catch ex1 As Exception
                            DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 13." & l & " RB")
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            Exit Sub
                        End Try

                        If _connection.State = ConnectionState.Open Then _connection.Close()

                        DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 13." & l)
                        MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                        Exit Sub
                    End Try
                End Using
            End Using
        Next

        ' Commits version 13 and closes the connection, leaving it in the same closed state in
        ' which each method here opens it.
        sTrans.Commit(CommitMode.Immediate)
        _connection.Close()

        ' The chain continues past version 13 only if all 11 steps above succeeded and were
        ' committed.
        UpgradeTo14()
    End Sub

End Class
