' Upgrades a SQL Server Compact database to schema version 32, then hands control to UpgradeTo33.
' ApplySchemaUpgrade walks a fixed, numbered list of 93 statements: new tables, each followed by
' its primary key, then new columns on existing tables, then seed values for AppSettings, and last
' the version stamp. All statements run on the form's shared _connection inside one transaction.
' Any failing statement triggers a rollback, an error log entry, a message box and application
' exit. Only a run where every step succeeds is committed, so a database that reads version '32'
' has the whole schema.
Imports System.Data.SqlServerCe

Partial Public Class DatabaseUpgradeForm2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The tables this method alters (SaleInvoices, ProductPurchases, ClientRegister,
    ''' PaymentRegister, AppSettings) must already exist. The tables it creates must not exist yet.
    ''' If either condition fails, one of the statements throws and the whole run is rolled back.
    ''' _connection must be closed on entry, because Open is called on it unconditionally and
    ''' SqlCeConnection.Open throws on a connection that is already open.
    ''' </summary>
    Private Sub ApplySchemaUpgrade()
        ' Holds the SQL text for the current step. Every index from 1 to 93 has its own Case
        ' below, so this is reassigned on each pass and the empty starting value is never
        ' executed.
        Dim query As String = String.Empty
        ' A transaction can only begin on an open connection. The connection then stays open for
        ' all 93 steps, because every command below is bound to it.
        _connection.Open()
        Dim transaction As SqlCeTransaction
        ' Every command is enlisted in this single transaction, so a failure at any step rolls
        ' back all earlier steps of the same run as well. The database is then left at its
        ' previous version and the upgrade can start again from step 1.
        transaction = _connection.BeginTransaction()
        ' The upper bound must equal the highest Case number. To add a step, add a Case, raise
        ' this bound, and keep the version stamp as the final step. The index also appears in log
        ' tags: for example, a failure at step 17 is logged as "Upgrade Save 32.17".
        For i As Integer = 1 To 93
            ' The Case numbers fix the execution order. A table must be created before its primary
            ' key is added, and AppSettings columns must be added before they are seeded.
            Select Case i
                Case 1
                    ' Creates the table with an identity Id that starts at 1 and increases by 1.
                    ' Every Id column in this upgrade uses the same pattern, and the primary key
                    ' is added as a separate statement in the following step.
                    query = "CREATE TABLE [DiscountSchemes] ([Id] int IDENTITY (1,1) NOT NULL, [TranDate] datetime NULL, [SchemeType] nvarchar(50) NULL, [SchemeName] nvarchar(100) NULL, [StartDate] datetime NULL, [EndDate] datetime NULL, [QtySymbol] nvarchar(25) NULL, [Qty] nvarchar(25) NULL, [FreeQty] nvarchar(25) NULL, [DiscountValue] nvarchar(25) NULL, [ApplyTo] nvarchar(35) NULL, [Remarks] nvarchar(200) NULL, [Status] nvarchar(20) NULL, [Deleted] bit DEFAULT (0) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedBy] nvarchar(50) NULL, [UpdatedOn] datetime NULL)"
                Case 2
                    ' Depends on step 1. If the two steps are swapped, the ALTER fails because the
                    ' table does not exist yet, and the whole upgrade rolls back.
                    query = "ALTER TABLE [DiscountSchemes] ADD CONSTRAINT [PK_DiscountSchemes] PRIMARY KEY ([Id])"
                Case 3
                    ' SchemeId and ItemId are plain nvarchar(20) columns with no foreign key. Any
                    ' link from these columns to DiscountSchemes or to items is therefore not
                    ' enforced by the database.
                    query = "CREATE TABLE [SchemeMappedItems] ([Id] int IDENTITY (1,1) NOT NULL, [SchemeId] nvarchar(20) NULL, [ItemId] nvarchar(20) NULL)"
                Case 4
                    query = "ALTER TABLE [SchemeMappedItems] ADD CONSTRAINT [PK_SchemeMappedItems] PRIMARY KEY ([Id])"
                Case 5
                    query = "CREATE TABLE [TCSRates] ([Id] int IDENTITY (1,1) NOT NULL, [TCSName] nvarchar(100) NULL, [TCSRate] nvarchar(20) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL)"
                Case 6
                    query = "ALTER TABLE [TCSRates] ADD CONSTRAINT [PK_TCSRates] PRIMARY KEY ([Id])"
                Case 7
                    ' Each new column in this upgrade is added as nullable, so the ALTER succeeds
                    ' even when the table already contains rows.
                    query = "ALTER TABLE [SaleInvoices] ADD [TCS] nvarchar(50) NULL"
                Case 8
                    ' Adds the same TCS column, with the same nvarchar(50) type, as step 7 adds to
                    ' SaleInvoices.
                    query = "ALTER TABLE [ProductPurchases] ADD [TCS] nvarchar(50) NULL"
                Case 9
                    ' TotalValue, AmountReceived and TotalTaxCollected use numeric(18,2), which
                    ' allows up to 16 digits before the decimal point and 2 after it. The TCSRate
                    ' column, however, is stored as text.
                    query = "CREATE TABLE [TCSRegister] ([Id] int IDENTITY (1,1) NOT NULL, [TranDate] datetime NULL, [CustomerName] nvarchar(100) NULL, [DocumentNo] nvarchar(50) NULL, [TranType] nvarchar(20) NULL, [TotalValue] numeric(18,2) NULL, [AmountReceived] numeric(18,2) NULL, [TotalTaxCollected] numeric(18,2) NULL, [TaxName] nvarchar(50) NULL, [TCSRate] nvarchar(20) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [TranId] nvarchar(25) NULL)"
                Case 10
                    query = "ALTER TABLE [TCSRegister] ADD CONSTRAINT [PK_TCSRegister] PRIMARY KEY ([Id])"
                Case 11
                    ' TCSAmt is added to SaleInvoices as numeric(18,2), alongside the nvarchar TCS
                    ' column from step 7.
                    query = "ALTER TABLE [SaleInvoices] ADD [TCSAmt] numeric(18,2) NULL"
                Case 12
                    query = "ALTER TABLE [SaleInvoices] ADD [POOrder] nvarchar(50) NULL"
                Case 13
                    query = "ALTER TABLE [SaleInvoices] ADD [PODate] datetime NULL"
                Case 14
                    query = "ALTER TABLE [SaleInvoices] ADD [EngineType] nvarchar(10) NULL"
                Case 15
                    query = "ALTER TABLE [ClientRegister] ADD [GSTType] nvarchar(50) NULL"
                Case 16
                    ' A row inserted later without a value for GstVerified receives the default of
                    ' 0.
                    query = "ALTER TABLE [ClientRegister] ADD [GstVerified] bit DEFAULT (0) NULL"
                Case 17
                    ' The shipping table links back to a client only through the text ClientId
                    ' column. There is no foreign key constraint.
                    query = "CREATE TABLE [ClientShippingRegister] ([Id] int IDENTITY (1,1) NOT NULL, [ClientId] nvarchar(20) NULL, [ClientName] nvarchar(100) NULL, [Address] nvarchar(250) NULL, [City] nvarchar(50) NULL, [State] nvarchar(50) NULL, [PIN] nvarchar(10) NULL, [ContactNo] nvarchar(20) NULL)"
                Case 18
                    query = "ALTER TABLE [ClientShippingRegister] ADD CONSTRAINT [PK_ClientShippingRegister] PRIMARY KEY ([Id])"
                Case 19
                    ' Creates the GSPLogin table; its primary key is added in step 20.
                    query = "CREATE TABLE [GSPLogin] ([Id] int IDENTITY (1,1) NOT NULL, [Type] nvarchar(20) NULL, [UserName] nvarchar(100) NULL, [Password] nvarchar(50) NULL, [GSTIN] nvarchar(20) NULL)"
                Case 20
                    query = "ALTER TABLE [GSPLogin] ADD CONSTRAINT [PK_GSPLogin] PRIMARY KEY ([Id])"
                Case 21
                    query = "ALTER TABLE [SaleInvoices] ADD [EWayBillNo] nvarchar(25) NULL"
                Case 22
                    ' Like step 45, new rows that omit EwayBillGenerated default to 0.
                    query = "ALTER TABLE [SaleInvoices] ADD [EwayBillGenerated] bit DEFAULT (0) NULL"
                Case 23
                    query = "ALTER TABLE [ClientRegister] ADD [LegalName] nvarchar(100) NULL"
                Case 24
                    ' EInvSignedQRCode, at nvarchar(2000), is the widest column created in this
                    ' upgrade. A value longer than 2000 characters would make the later insert
                    ' fail rather than this statement.
                    query = "CREATE TABLE [GSPDocRegister] ([Id] int IDENTITY (1,1) NOT NULL, [TranDate] datetime NULL, [LinkType] nvarchar(25) NULL, [LinkID] nvarchar(25) NULL, [LinkDocNo] nvarchar(50) NULL, [EDocType] nvarchar(25) NULL, [EWayBillNo] nvarchar(50) NULL, [EWayBillValidity] nvarchar(50) NULL, [EWayBillURL] nvarchar(200) NULL, [EWayBillFileName] nvarchar(75) NULL, [EInvAckNo] nvarchar(100) NULL, [EInvAckDate] nvarchar(50) NULL, [EInvIRN] nvarchar(100) NULL, [EInvSignedQRCode] nvarchar(2000) NULL, [EInvURL] nvarchar(100) NULL, [EInvFileName] nvarchar(75) NULL, [Status] nvarchar(20) NULL, [EInvCancelDate] nvarchar(50) NULL)"
                Case 25
                    query = "ALTER TABLE [GSPDocRegister] ADD CONSTRAINT [PK_GSPDocRegister] PRIMARY KEY ([Id])"
                Case 26
                    ' Adds a third generated flag to SaleInvoices, next to EwayBillGenerated from
                    ' step 22, with the same bit type and default of 0.
                    query = "ALTER TABLE [SaleInvoices] ADD [EInvoiceGenerated] bit DEFAULT (0) NULL"
                Case 27
                    ' ClientId, InvoiceId and LoanId are stored as nvarchar(10) text rather than
                    ' as int.
                    query = "CREATE TABLE [LoanRegister] ([Id] int IDENTITY (1,1) NOT NULL, [TranDate] datetime NULL, [ClientId] nvarchar(10) NULL, [InvoiceId] nvarchar(10) NULL, [LoanId] nvarchar(10) NULL, [LoanAcName] nvarchar(50) NULL, [ProcessingFee] numeric(18,2) NULL, [LoanAmount] numeric(18,2) NULL, [NoofEMI] nvarchar(5) NULL, [MonthlyEMI] numeric(18,2) NULL, [Status] nvarchar(20) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [Deleted] bit DEFAULT (0) NULL, [ContactNo] nvarchar(25) NULL, [ClientName] nvarchar(100) NULL, [InvoiceNo] nvarchar(30) NULL)"
                Case 28
                    query = "ALTER TABLE [LoanRegister] ADD CONSTRAINT [PK_LoanRegister] PRIMARY KEY ([Id])"
                Case 29
                    ' LoanSchedule links to its loan only through the text LoanTranId column, and
                    ' no constraint ties the two tables together.
                    query = "CREATE TABLE [LoanSchedule] ([Id] int IDENTITY (1,1) NOT NULL, [LoanTranId] nvarchar(10) NULL, [EMIDate] datetime NULL, [EMIType] nvarchar(30) NULL, [EMIAmt] numeric(18,2) NULL, [PaidAmt] numeric(18,2) NULL, [Status] nvarchar(20) NULL)"
                Case 30
                    query = "ALTER TABLE [LoanSchedule] ADD CONSTRAINT [PK_LoanSchedule] PRIMARY KEY ([Id])"
                Case 31
                    ' Added as nullable, so existing PaymentRegister rows are unaffected by this
                    ' change.
                    query = "ALTER TABLE [PaymentRegister] ADD [LoanTranId] nvarchar(25) NULL"
                Case 32
                    ' InterestRate and Duration are stored as nvarchar(25) text, not as numbers.
                    query = "CREATE TABLE [LoanAccountMaster] ([Id] int IDENTITY (1,1) NOT NULL, [LoanAcId] nvarchar(50) NULL, [LoanAcName] nvarchar(50) NULL, [LendingBank] nvarchar(100) NULL, [LendingAcNo] nvarchar(50) NULL, [CreatedOn] datetime NULL, [InterestRate] nvarchar(25) NULL, [Duration] nvarchar(25) NULL, [Description] nvarchar(200) NULL, [CreatedBy] nvarchar(50) NULL)"
                Case 33
                    query = "ALTER TABLE [LoanAccountMaster] ADD CONSTRAINT [PK_LoanAccountMaster] PRIMARY KEY ([Id])"
                Case 34
                    ' PrincipalAmt, InterestAmt and TotalAmt are three separate numeric(18,2)
                    ' columns. The database does not check that TotalAmt equals the sum of the
                    ' other two.
                    query = "CREATE TABLE [LoanAcRegister] ([Id] int IDENTITY (1,1) NOT NULL, [LoanAcID] nvarchar(50) NULL, [LoanAcName] nvarchar(50) NULL, [TranDate] datetime NULL, [TranType] nvarchar(30) NULL, [PrincipalAmt] numeric(18,2) NULL, [InterestAmt] numeric(18,2) NULL, [TotalAmt] numeric(18,2) NULL, [PayMode] nvarchar(25) NULL, [Description] nvarchar(200) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedBy] nvarchar(50) NULL, [UpdatedOn] datetime NULL)"
                Case 35
                    query = "ALTER TABLE [LoanAcRegister] ADD CONSTRAINT [PK_LoanAcRegister] PRIMARY KEY ([Id])"
                Case 36
                    ' Creates the AssetMaster table; its primary key is added in step 37.
                    query = "CREATE TABLE [AssetMaster] ([Id] int IDENTITY (1,1) NOT NULL, [AssetName] nvarchar(50) NULL, [AssetCode] nvarchar(20) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL)"
                Case 37
                    query = "ALTER TABLE [AssetMaster] ADD CONSTRAINT [PK_AssetMaster] PRIMARY KEY ([Id])"
                Case 38
                    ' Qty is nvarchar(10) here, while Amount is numeric(18,2).
                    query = "CREATE TABLE [AssetRegister] ([Id] int IDENTITY (1,1) NOT NULL, [AssetAcId] nvarchar(50) NULL, [AssetAcName] nvarchar(50) NULL, [TranDate] datetime NULL, [TranType] nvarchar(50) NULL, [RefNo] nvarchar(30) NULL, [FullName] nvarchar(100) NULL, [Qty] nvarchar(10) NULL, [PayMode] nvarchar(50) NULL, [Amount] numeric(18,2) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedBy] nvarchar(50) NULL, [UpdatedOn] datetime NULL)"
                Case 39
                    query = "ALTER TABLE [AssetRegister] ADD CONSTRAINT [PK_AssetRegister] PRIMARY KEY ([Id])"
                Case 40
                    ' Creates the CapitalAcMaster table; its primary key is added in step 41.
                    query = "CREATE TABLE [CapitalAcMaster] ([Id] int IDENTITY (1,1) NOT NULL, [CapitalAcId] nvarchar(50) NULL, [CapitalAcName] nvarchar(50) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL)"
                Case 41
                    query = "ALTER TABLE [CapitalAcMaster] ADD CONSTRAINT [PK_CapitalAcMaster] PRIMARY KEY ([Id])"
                Case 42
                    ' Has the same Id, audit-column and primary-key layout as the other register
                    ' tables in this upgrade.
                    query = "CREATE TABLE [CapitalAcRegister] ([Id] int IDENTITY (1,1) NOT NULL, [CapitalAcId] nvarchar(50) NULL, [CapitalAcName] nvarchar(50) NULL, [TranDate] datetime NULL, [TranType] nvarchar(50) NULL, [Amount] numeric(18,2) NULL, [PayMode] nvarchar(50) NULL, [Remarks] nvarchar(200) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedBy] nvarchar(50) NULL, [UpdatedOn] datetime NULL)"
                Case 43
                    query = "ALTER TABLE [CapitalAcRegister] ADD CONSTRAINT [PK_CapitalAcRegister] PRIMARY KEY ([Id])"
                Case 44
                    ' Creates the OtherIncomeMaster table; its primary key is added in step 45.
                    query = "CREATE TABLE [OtherIncomeMaster] ([Id] int IDENTITY (1,1) NOT NULL, [IncomeAcId] nvarchar(50) NULL, [IncomeAcName] nvarchar(50) NULL, [Description] nvarchar(200) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL)"
                Case 45
                    query = "ALTER TABLE [OtherIncomeMaster] ADD CONSTRAINT [PK_OtherIncomeMaster] PRIMARY KEY ([Id])"
                Case 46
                    ' Creates the OtherIncomeAcRegister table; its primary key is added in step
                    ' 47.
                    query = "CREATE TABLE [OtherIncomeAcRegister] ([Id] int IDENTITY (1,1) NOT NULL, [IncomeAcId] nvarchar(50) NULL, [IncomeAcName] nvarchar(50) NULL, [TranDate] datetime NULL, [RefNo] nvarchar(50) NULL, [CustomerName] nvarchar(100) NULL, [ContactNo] nvarchar(20) NULL, [PayMode] nvarchar(50) NULL, [Amount] numeric(18,2) NULL, [Remarks] nvarchar(200) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedBy] nvarchar(50) NULL, [UpdatedOn] datetime NULL)"
                Case 47
                    query = "ALTER TABLE [OtherIncomeAcRegister] ADD CONSTRAINT [PK_OtherIncomeAcRegister] PRIMARY KEY ([Id])"
                Case 48
                    ' Has the same column list as DebitNotes in step 54. A schema change made to
                    ' one table is not carried over to the other.
                    query = "CREATE TABLE [CreditNotes] ([Id] int IDENTITY (1,1) NOT NULL, [TranType] nvarchar(20) NULL, [NoteType] nvarchar(20) NULL, [NoteNo] nvarchar(20) NULL, [TranDate] datetime NULL, [ClientName] nvarchar(100) NULL, [MobileNo] nvarchar(20) NULL, [ClientState] nvarchar(100) NULL, [Address] nvarchar(200) NULL, [ClientGSTIN] nvarchar(30) NULL, [SubTotalAmount] numeric(18,2) NULL, [DiscountAmt] numeric(18,2) NULL, [ShippingAmt] numeric(18,2) NULL, [CgstAmt] numeric(18,2) NULL, [SgstAmt] numeric(18,2) NULL, [IgstAmt] numeric(18,2) NULL, [RoundOff] numeric(18,2) NULL, [TotalAmount] numeric(18,2) NULL, [MemId] nvarchar(20) NULL, [SoldBy] nvarchar(25) NULL, [Remarks] nvarchar(200) NULL, [StockTrackerId] nvarchar(25) NULL, [AccountType] nvarchar(25) NULL, [AccountId] nvarchar(25) NULL, [DeliveryTerms] nvarchar(200) NULL, [DocReference] nvarchar(50) NULL, [DocReferenceNo] nvarchar(50) NULL, [DocTaxMethod] nvarchar(25) NULL, [CreatedBy] nvarchar(50) NULL, [UpdatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedOn] datetime NULL, [Deleted] bit DEFAULT (0) NULL, [YearSeq] nvarchar(25) NULL, [InvoiceNo] nvarchar(25) NULL, [ReturnReason] nvarchar(50) NULL, [InvoiceId] int NULL, [ShippingTaxRate] nvarchar(10) NULL, [ShippingCessRate] nvarchar(10) NULL, [CessAmt] numeric(18,2) NULL, [NoteReason] nvarchar(50) NULL)"
                Case 49
                    query = "ALTER TABLE [CreditNotes] ADD CONSTRAINT [PK_CreditNotes] PRIMARY KEY ([Id])"
                Case 50
                    ' Has the same column list as DebitNoteParticulars in step 56. IsIGSTInvoice
                    ' and Deleted default to 0 for rows inserted without those values.
                    query = "CREATE TABLE [CreditNoteParticulars] ([Id] int IDENTITY (1,1) NOT NULL, [NoteTranId] nvarchar(20) NULL, [NoteNo] nvarchar(25) NULL, [ItemSerialNo] nvarchar(10) NULL, [ItemId] nvarchar(25) NULL, [ItemName] nvarchar(100) NULL, [Amount] numeric(18,2) NULL, [CGSTRate] nvarchar(20) NULL, [SGSTRate] nvarchar(20) NULL, [IGSTRate] nvarchar(20) NULL, [Qty] nvarchar(25) NULL, [Unit] nvarchar(25) NULL, [SalePrice] numeric(18,2) NULL, [Discount] nvarchar(25) NULL, [StockTrackerId] nvarchar(25) NULL, [Description] nvarchar(1000) NULL, [SerialNo] nvarchar(50) NULL, [IsIGSTInvoice] bit DEFAULT (0) NULL, [CreatedBy] nvarchar(50) NULL, [UpdatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedOn] datetime NULL, [Deleted] bit DEFAULT (0) NULL, [MRP] numeric(18,2) NULL, [SaleRecordId] int NULL, [CessRate] nvarchar(10) NULL, [UIUoM] nvarchar(25) NULL, [UIQty] nvarchar(25) NULL)"
                Case 51
                    query = "ALTER TABLE [CreditNoteParticulars] ADD CONSTRAINT [PK_CreditNoteParticulars] PRIMARY KEY ([Id])"
                Case 52
                    ' Subtotal rows point to their note through the text NoteTranId column, and no
                    ' foreign key enforces that link.
                    query = "CREATE TABLE [CreditNoteSubTotals] ([Id] int IDENTITY (1,1) NOT NULL, [NoteTranId] nvarchar(20) NULL, [NoteNo] nvarchar(25) NULL, [TotalName] nvarchar(100) NULL, [TotalAmount] numeric(18,2) NULL)"
                Case 53
                    query = "ALTER TABLE [CreditNoteSubTotals] ADD CONSTRAINT [PK_CreditNoteSubTotals] PRIMARY KEY ([Id])"
                Case 54
                    ' Has the same layout as CreditNotes in step 48.
                    query = "CREATE TABLE [DebitNotes] ([Id] int IDENTITY (1,1) NOT NULL, [TranType] nvarchar(20) NULL, [NoteType] nvarchar(20) NULL, [NoteNo] nvarchar(20) NULL, [TranDate] datetime NULL, [ClientName] nvarchar(100) NULL, [MobileNo] nvarchar(20) NULL, [ClientState] nvarchar(100) NULL, [Address] nvarchar(200) NULL, [ClientGSTIN] nvarchar(30) NULL, [SubTotalAmount] numeric(18,2) NULL, [DiscountAmt] numeric(18,2) NULL, [ShippingAmt] numeric(18,2) NULL, [CgstAmt] numeric(18,2) NULL, [SgstAmt] numeric(18,2) NULL, [IgstAmt] numeric(18,2) NULL, [RoundOff] numeric(18,2) NULL, [TotalAmount] numeric(18,2) NULL, [MemId] nvarchar(20) NULL, [SoldBy] nvarchar(25) NULL, [Remarks] nvarchar(200) NULL, [StockTrackerId] nvarchar(25) NULL, [AccountType] nvarchar(25) NULL, [AccountId] nvarchar(25) NULL, [DeliveryTerms] nvarchar(200) NULL, [DocReference] nvarchar(50) NULL, [DocReferenceNo] nvarchar(50) NULL, [DocTaxMethod] nvarchar(25) NULL, [CreatedBy] nvarchar(50) NULL, [UpdatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedOn] datetime NULL, [Deleted] bit DEFAULT (0) NULL, [YearSeq] nvarchar(25) NULL, [InvoiceNo] nvarchar(25) NULL, [ReturnReason] nvarchar(50) NULL, [InvoiceId] int NULL, [ShippingTaxRate] nvarchar(10) NULL, [ShippingCessRate] nvarchar(10) NULL, [CessAmt] numeric(18,2) NULL, [NoteReason] nvarchar(50) NULL)"
                Case 55
                    query = "ALTER TABLE [DebitNotes] ADD CONSTRAINT [PK_DebitNotes] PRIMARY KEY ([Id])"
                Case 56
                    ' Has the same layout as CreditNoteParticulars in step 50.
                    query = "CREATE TABLE [DebitNoteParticulars] ([Id] int IDENTITY (1,1) NOT NULL, [NoteTranId] nvarchar(20) NULL, [NoteNo] nvarchar(25) NULL, [ItemSerialNo] nvarchar(10) NULL, [ItemId] nvarchar(25) NULL, [ItemName] nvarchar(100) NULL, [Amount] numeric(18,2) NULL, [CGSTRate] nvarchar(20) NULL, [SGSTRate] nvarchar(20) NULL, [IGSTRate] nvarchar(20) NULL, [Qty] nvarchar(25) NULL, [Unit] nvarchar(25) NULL, [SalePrice] numeric(18,2) NULL, [Discount] nvarchar(25) NULL, [StockTrackerId] nvarchar(25) NULL, [Description] nvarchar(1000) NULL, [SerialNo] nvarchar(50) NULL, [IsIGSTInvoice] bit DEFAULT (0) NULL, [CreatedBy] nvarchar(50) NULL, [UpdatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedOn] datetime NULL, [Deleted] bit DEFAULT (0) NULL, [MRP] numeric(18,2) NULL, [SaleRecordId] int NULL, [CessRate] nvarchar(10) NULL, [UIUoM] nvarchar(25) NULL, [UIQty] nvarchar(25) NULL)"
                Case 57
                    query = "ALTER TABLE [DebitNoteParticulars] ADD CONSTRAINT [PK_DebitNoteParticulars] PRIMARY KEY ([Id])"
                Case 58
                    ' Has the same layout as CreditNoteSubTotals in step 52.
                    query = "CREATE TABLE [DebitNoteSubTotals] ([Id] int IDENTITY (1,1) NOT NULL, [NoteTranId] nvarchar(20) NULL, [NoteNo] nvarchar(25) NULL, [TotalName] nvarchar(100) NULL, [TotalAmount] numeric(18,2) NULL)"
                Case 59
                    query = "ALTER TABLE [DebitNoteSubTotals] ADD CONSTRAINT [PK_DebitNoteSubTotals] PRIMARY KEY ([Id])"
                Case 60
                    ' Replaces the client columns with SupplierName, SupplierId, GSTIN and State.
                    ' It has no DiscountAmt column, and it adds AmtPaid and PurchaseBillNo.
                    query = "CREATE TABLE [SuppCrDrNotes] ([Id] int IDENTITY (1,1) NOT NULL, [TranType] nvarchar(20) NULL, [NoteType] nvarchar(20) NULL, [NoteNo] nvarchar(20) NULL, [TranDate] datetime NULL, [SupplierName] nvarchar(100) NULL, [MobileNo] nvarchar(20) NULL, [Address] nvarchar(200) NULL, [GSTIN] nvarchar(30) NULL, [State] nvarchar(50) NULL, [SubTotalAmount] numeric(18,2) NULL, [ShippingAmt] numeric(18,2) NULL, [CgstAmt] numeric(18,2) NULL, [SgstAmt] numeric(18,2) NULL, [IgstAmt] numeric(18,2) NULL, [RoundOff] numeric(18,2) NULL, [TotalAmount] numeric(18,2) NULL, [SupplierId] nvarchar(20) NULL, [Remarks] nvarchar(200) NULL, [AccountType] nvarchar(25) NULL, [AccountId] nvarchar(25) NULL, [DeliveryTerms] nvarchar(200) NULL, [DocReference] nvarchar(50) NULL, [DocReferenceNo] nvarchar(50) NULL, [DocTaxMethod] nvarchar(25) NULL, [CreatedBy] nvarchar(50) NULL, [UpdatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedOn] datetime NULL, [Deleted] bit DEFAULT (0) NULL, [YearSeq] nvarchar(25) NULL, [ShippingTaxRate] nvarchar(10) NULL, [AmtPaid] numeric(18,2) NULL, [ShippingCessRate] nvarchar(10) NULL, [CessAmt] numeric(18,2) NULL, [NoteReason] nvarchar(50) NULL, [PurchaseBillNo] nvarchar(25) NULL)"
                Case 61
                    query = "ALTER TABLE [SuppCrDrNotes] ADD CONSTRAINT [PK_SuppCrDrNotes] PRIMARY KEY ([Id])"
                Case 62
                    ' Has PurchasePrice in place of the SalePrice used by the client-side
                    ' particulars. It lacks StockTrackerId, SerialNo, IsIGSTInvoice and the UI
                    ' unit columns.
                    query = "CREATE TABLE [SuppCrDrNoteParticulars] ([Id] int IDENTITY (1,1) NOT NULL, [NoteTranId] nvarchar(20) NULL, [NoteNo] nvarchar(25) NULL, [ItemSerialNo] nvarchar(10) NULL, [ItemId] nvarchar(25) NULL, [ItemName] nvarchar(100) NULL, [Amount] numeric(18,2) NULL, [CGSTRate] nvarchar(20) NULL, [SGSTRate] nvarchar(20) NULL, [IGSTRate] nvarchar(20) NULL, [Qty] nvarchar(25) NULL, [Unit] nvarchar(25) NULL, [PurchasePrice] numeric(18,2) NULL, [Discount] nvarchar(25) NULL, [Description] nvarchar(1000) NULL, [CreatedBy] nvarchar(50) NULL, [UpdatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedOn] datetime NULL, [Deleted] bit DEFAULT (0) NULL, [MRP] numeric(18,2) NULL, [CessRate] nvarchar(10) NULL)"
                Case 63
                    query = "ALTER TABLE [SuppCrDrNoteParticulars] ADD CONSTRAINT [PK_SuppCrDrNoteParticulars] PRIMARY KEY ([Id])"
                Case 64
                    ' Has the same layout as CreditNoteSubTotals and DebitNoteSubTotals.
                    query = "CREATE TABLE [SuppCrDrNoteSubTotals] ([Id] int IDENTITY (1,1) NOT NULL, [NoteTranId] nvarchar(20) NULL, [NoteNo] nvarchar(25) NULL, [TotalName] nvarchar(100) NULL, [TotalAmount] numeric(18,2) NULL)"
                Case 65
                    query = "ALTER TABLE [SuppCrDrNoteSubTotals] ADD CONSTRAINT [PK_SuppCrDrNoteSubTotals] PRIMARY KEY ([Id])"
                Case 66
                    ' Steps 66 to 81 add four groups of four columns to AppSettings: a sequence, a
                    ' format, a monthly-reset flag and a reset date, for CR, DR, SuppCR and
                    ' SuppDR. Steps 91 and 92 write to the Seq and IDFormat columns, so these
                    ' steps must run first.
                    query = "ALTER TABLE [AppSettings] ADD [CRSeq] nvarchar(25) NULL"
                Case 67
                    query = "ALTER TABLE [AppSettings] ADD [CRIDFormat] nvarchar(30) NULL"
                Case 68
                    ' Like the other reset flags in this group, new AppSettings rows that omit
                    ' this value get 0.
                    query = "ALTER TABLE [AppSettings] ADD [ResetCRSeqMonthly] bit DEFAULT (0) NULL"
                Case 69
                    query = "ALTER TABLE [AppSettings] ADD [CRIDResetDate] datetime NULL"
                Case 70
                    query = "ALTER TABLE [AppSettings] ADD [DRSeq] nvarchar(25) NULL"
                Case 71
                    query = "ALTER TABLE [AppSettings] ADD [DRIDFormat] nvarchar(30) NULL"
                Case 72
                    query = "ALTER TABLE [AppSettings] ADD [ResetDRSeqMonthly] bit DEFAULT (0) NULL"
                Case 73
                    query = "ALTER TABLE [AppSettings] ADD [DRIDResetDate] datetime NULL"
                Case 74
                    ' Starts the supplier groups, which use the same four-column shape as the CR
                    ' and DR groups above.
                    query = "ALTER TABLE [AppSettings] ADD [SuppCRSeq] nvarchar(25) NULL"
                Case 75
                    query = "ALTER TABLE [AppSettings] ADD [SuppCRIDFormat] nvarchar(30) NULL"
                Case 76
                    query = "ALTER TABLE [AppSettings] ADD [ResetSuppCRSeqMonthly] bit DEFAULT (0) NULL"
                Case 77
                    query = "ALTER TABLE [AppSettings] ADD [SuppCRIDResetDate] datetime NULL"
                Case 78
                    query = "ALTER TABLE [AppSettings] ADD [SuppDRSeq] nvarchar(25) NULL"
                Case 79
                    query = "ALTER TABLE [AppSettings] ADD [SuppDRIDFormat] nvarchar(30) NULL"
                Case 80
                    query = "ALTER TABLE [AppSettings] ADD [ResetSuppDRSeqMonthly] bit DEFAULT (0) NULL"
                Case 81
                    query = "ALTER TABLE [AppSettings] ADD [SuppDRIDResetDate] datetime NULL"
                Case 82
                    ' Has the supplier-side column set of SuppCrDrNotes, plus ExpenseType,
                    ' ExpenseCategory, POOrderNo, PaymentRef and PayMode.
                    query = "CREATE TABLE [IndirectExpenses] ([Id] int IDENTITY (1,1) NOT NULL, [ExpenseType] nvarchar(20) NULL, [ExpenseCategory] nvarchar(50) NULL, [TranDate] datetime NULL, [SupplierName] nvarchar(100) NULL, [MobileNo] nvarchar(20) NULL, [Address] nvarchar(200) NULL, [GSTIN] nvarchar(30) NULL, [State] nvarchar(50) NULL, [SubTotalAmount] numeric(18,2) NULL, [ShippingAmt] numeric(18,2) NULL, [CgstAmt] numeric(18,2) NULL, [SgstAmt] numeric(18,2) NULL, [IgstAmt] numeric(18,2) NULL, [RoundOff] numeric(18,2) NULL, [TotalAmount] numeric(18,2) NULL, [SupplierId] nvarchar(20) NULL, [Remarks] nvarchar(200) NULL, [AccountType] nvarchar(25) NULL, [AccountId] nvarchar(25) NULL, [DeliveryTerms] nvarchar(200) NULL, [DocReference] nvarchar(50) NULL, [DocReferenceNo] nvarchar(50) NULL, [DocTaxMethod] nvarchar(25) NULL, [ShippingTaxRate] nvarchar(10) NULL, [AmtPaid] numeric(18,2) NULL, [ShippingCessRate] nvarchar(10) NULL, [CessAmt] numeric(18,2) NULL, [PurchaseBillNo] nvarchar(25) NULL, [POOrderNo] nvarchar(25) NULL, [PaymentRef] nvarchar(50) NULL, [PayMode] nvarchar(25) NULL, [CreatedBy] nvarchar(50) NULL, [UpdatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedOn] datetime NULL, [Deleted] bit DEFAULT (0) NULL, [YearSeq] nvarchar(25) NULL)"
                Case 83
                    query = "ALTER TABLE [IndirectExpenses] ADD CONSTRAINT [PK_IndirectExpenses] PRIMARY KEY ([Id])"
                Case 84
                    ' PurchasePrice and the tax rate columns are nvarchar(10) text here, whereas
                    ' IndirectExpParticulars stores PurchasePrice as numeric(18,2).
                    query = "CREATE TABLE [IndirectExpenseItems] ([Id] int IDENTITY (1,1) NOT NULL, [ProductName] nvarchar(100) NULL, [HSN] nvarchar(10) NULL, [UoM] nvarchar(10) NULL, [PurchasePrice] nvarchar(10) NULL, [IGSTRate] nvarchar(10) NULL, [CGSTRate] nvarchar(10) NULL, [SGSTRate] nvarchar(10) NULL, [CessRate] nvarchar(10) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL)"
                Case 85
                    query = "ALTER TABLE [IndirectExpenseItems] ADD CONSTRAINT [PK_IndirectExpenseItems] PRIMARY KEY ([Id])"
                Case 86
                    ' Particulars rows point to their expense through the text IndirectTranId
                    ' column.
                    query = "CREATE TABLE [IndirectExpParticulars] ([Id] int IDENTITY (1,1) NOT NULL, [IndirectTranId] nvarchar(20) NULL, [DocNo] nvarchar(25) NULL, [ItemSerialNo] nvarchar(10) NULL, [ItemId] nvarchar(25) NULL, [ItemName] nvarchar(100) NULL, [HSN] nvarchar(25) NULL, [Amount] numeric(18,2) NULL, [CGSTRate] nvarchar(20) NULL, [SGSTRate] nvarchar(20) NULL, [IGSTRate] nvarchar(20) NULL, [Qty] nvarchar(25) NULL, [Unit] nvarchar(25) NULL, [PurchasePrice] numeric(18,2) NULL, [Discount] nvarchar(25) NULL, [Description] nvarchar(1000) NULL, [CreatedBy] nvarchar(50) NULL, [UpdatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedOn] datetime NULL, [Deleted] bit DEFAULT (0) NULL, [CessRate] nvarchar(10) NULL)"
                Case 87
                    query = "ALTER TABLE [IndirectExpParticulars] ADD CONSTRAINT [PK_IndirectExpParticulars] PRIMARY KEY ([Id])"
                Case 88
                    ' Creates the IndirectExpSubTotals table; its primary key is added in step 89.
                    query = "CREATE TABLE [IndirectExpSubTotals] ([Id] int IDENTITY (1,1) NOT NULL, [IndirectTranId] nvarchar(20) NULL, [DocNo] nvarchar(25) NULL, [TotalName] nvarchar(100) NULL, [TotalAmount] numeric(18,2) NULL)"
                Case 89
                    query = "ALTER TABLE [IndirectExpSubTotals] ADD CONSTRAINT [PK_IndirectExpSubTotals] PRIMARY KEY ([Id])"
                Case 90
                    ' Added as nullable next to LoanTranId from step 31, so existing payment rows
                    ' keep NULL in both columns.
                    query = "ALTER TABLE [PaymentRegister] ADD [IndirectExpId] nvarchar(20) NULL"
                Case 91
                    ' The UPDATE has no WHERE clause, so it writes to every AppSettings row. SQL
                    ' Server Compact identifiers are not case sensitive by default, so APPSETTINGS
                    ' resolves to the AppSettings table altered above. The statement needs the CR
                    ' and DR columns from steps 66, 67, 70 and 71.
                    query = "UPDATE APPSETTINGS SET CRSeq = '0', CRIDFormat = 'CN-SEQ', DRSeq = '0', DRIDFormat = 'DN-SEQ'"
                Case 92
                    ' Seeds the supplier counters and formats in every row, the same way step 91
                    ' does. It needs the columns from steps 74, 75, 78 and 79.
                    query = "UPDATE APPSETTINGS SET SuppCRSeq = '0', SuppCRIDFormat = 'SCN-SEQ', SuppDRSeq = '0', SuppDRIDFormat = 'SDN-SEQ'"
                Case 93
                    ' The version stamp must remain the last step. Because it is committed
                    ' together with everything before it, a database that reads '32' always has
                    ' all 92 earlier changes.
                    query = "Update AppSettings Set DatabaseVer = '32'"
            End Select
            Using cnt As New SqlCeConnection(_connectionString)
                Using cmd As New SqlCeCommand()
                    With cmd
                        ' A SqlCeCommand running on a connection with an active transaction must
                        ' be given that transaction. Setting it here enlists each step in the
                        ' single transaction started before the loop.
                        .Transaction = transaction
                        ' This must be the same connection that began the transaction, because a
                        ' transaction belongs to the connection that created it.
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        .CommandText = query
                        Try
                            ' The affected-row count is not used. Any exception from a step goes
                            ' to the handler below, which ends the method before the commit.
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                ' Undoes every step already run in this pass, so the database goes
                                ' back to its state before the upgrade started.
                                transaction.Rollback()
                            Catch exp As Exception
                                ' Reached only if the rollback itself throws. The entry is tagged
                                ' with the step number and an RB suffix: for example, a failure at
                                ' step 48 is logged as "Upgrade 32.48 RB". The logged text is the
                                ' first 250 characters of the exception.
                                DatabaseLogging.LogEvent(exp.ToString.Substring(0, 250), "Error", "Upgrade 32." & i & " RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                ' Application.Exit asks the message loops to close and then
                                ' returns to this method. The Exit Sub that follows is what
                                ' actually stops the loop, the commit and the chained upgrade.
                                Application.Exit()
                                Exit Sub
                            End Try
                            ' Reached only after a successful rollback. Closing the connection
                            ' here means nothing stays open while the application exits.
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            ' The "Upgrade Save" tag marks a failed statement and sets it apart
                            ' from a failed rollback. For example, step 91 is logged as "Upgrade
                            ' Save 32.91".
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 32." & i)
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Application.Exit()
                            ' Leaving here skips both the Commit and UpgradeTo33, so a failed run
                            ' never stamps the new version or moves on to the next upgrade.
                            Exit Sub
                        End Try
                    End With
                End Using
            End Using
        Next
        ' Reached only after all 93 statements have succeeded. CommitMode.Immediate writes the
        ' committed changes to the database file at commit time instead of deferring the flush.
        transaction.Commit(CommitMode.Immediate)
        ' Leaves _connection closed, which is the state this method expects on entry before it
        ' calls Open.
        _connection.Close()
        ' Chains to the next version upgrade. It runs only after this version has been committed,
        ' so upgrades are applied one after another and in order.
        UpgradeTo33()
    End Sub

End Class
