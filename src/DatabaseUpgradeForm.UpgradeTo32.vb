' Brings the database schema up to version 32 through a fixed, ordered list of 93 SQL statements,
' all run on the form's shared _connection inside one SqlCeTransaction. Each loop pass picks one
' statement by its step number and runs it with a new command bound to that transaction. A failing
' step ends the upgrade: the work is rolled back, the error is logged with a tag naming the step,
' the user is told and the application exits. After the last step, the transaction is committed,
' the connection is closed and control moves on to UpgradeTo33, so the upgrades run one after
' another.
Imports System.Data.SqlServerCe

Partial Public Class DatabaseUpgradeForm
    Inherits Form

    ''' <summary>
    ''' Upgrades the database to schema version 32 inside one transaction on _connection. The method
    ''' assumes none of the tables or columns exist yet. Running it on a database that already has
    ''' them fails at step 1, rolls back and exits the application. UpgradeTo33 runs only when
    ''' every step succeeds.
    ''' </summary>
    Private Sub ApplySchemaUpgrade32()
        ' Holds the statement for the current step; every step from 1 to 93 has a Case, so it is
        ' always replaced before it is run.
        Dim CreateQuery As String = String.Empty
        ' The shared connection must be open before BeginTransaction, and it stays open for all 93
        ' steps so they run in one session.
        _connection.Open()
        ' Every statement joins this one transaction, so the schema changes and the version stamp
        ' at step 93 are committed together or not at all.
        Dim CreateTrans As SqlCeTransaction = _connection.BeginTransaction()

        ' The step number fixes the run order, and the order matters: each CREATE TABLE comes
        ' right before the ADD CONSTRAINT for that table, and the AppSettings columns from steps
        ' 66 to 81 exist before steps 91 and 92 fill them. Adding a step means raising the upper
        ' bound of 93 and giving the new number its own Case.
        For ih As Integer = 1 To 93
            ' The step number picks exactly one statement; the number also appears in the logged
            ' error tag, which is how a failure is traced back to its statement.
            Select Case ih
                Case 1
                    ' Id is an IDENTITY(1,1) column, so the first row inserted gets 1 and each
                    ' later row gets the next value. Most of the other columns are nullable text,
                    ' including quantities and values, so the code that reads them must convert
                    ' them itself.
                    CreateQuery = "CREATE TABLE [DiscountSchemes] ([Id] int IDENTITY (1,1) NOT NULL, [TranDate] datetime NULL, [SchemeType] nvarchar(50) NULL, [SchemeName] nvarchar(100) NULL, [StartDate] datetime NULL, [EndDate] datetime NULL, [QtySymbol] nvarchar(25) NULL, [Qty] nvarchar(25) NULL, [FreeQty] nvarchar(25) NULL, [DiscountValue] nvarchar(25) NULL, [ApplyTo] nvarchar(35) NULL, [Remarks] nvarchar(200) NULL, [Status] nvarchar(20) NULL, [Deleted] bit DEFAULT (0) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedBy] nvarchar(50) NULL, [UpdatedOn] datetime NULL)"
                Case 2
                    ' The primary key is added as a separate step once the table exists;
                    ' reordering it before step 1 would fail because the table would not exist
                    ' yet.
                    CreateQuery = "ALTER TABLE [DiscountSchemes] ADD CONSTRAINT [PK_DiscountSchemes] PRIMARY KEY ([Id])"
                Case 3
                    ' SchemeId and ItemId are nvarchar and no foreign key is declared, so the
                    ' schema itself does not check that a mapping points to a real scheme or item;
                    ' links are stored as text.
                    CreateQuery = "CREATE TABLE [SchemeMappedItems] ([Id] int IDENTITY (1,1) NOT NULL, [SchemeId] nvarchar(20) NULL, [ItemId] nvarchar(20) NULL)"
                Case 4
                    CreateQuery = "ALTER TABLE [SchemeMappedItems] ADD CONSTRAINT [PK_SchemeMappedItems] PRIMARY KEY ([Id])"
                Case 5
                    ' TCSRate is stored as nvarchar(20) rather than as a number, so rates are
                    ' saved and compared as text unless the reading code converts them.
                    CreateQuery = "CREATE TABLE [TCSRates] ([Id] int IDENTITY (1,1) NOT NULL, [TCSName] nvarchar(100) NULL, [TCSRate] nvarchar(20) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL)"
                Case 6
                    CreateQuery = "ALTER TABLE [TCSRates] ADD CONSTRAINT [PK_TCSRates] PRIMARY KEY ([Id])"
                Case 7
                    ' Adds a nullable column to an existing table, so rows that are already there
                    ' need no value and simply get NULL in TCS.
                    CreateQuery = "ALTER TABLE [SaleInvoices] ADD [TCS] nvarchar(50) NULL"
                Case 8
                    CreateQuery = "ALTER TABLE [ProductPurchases] ADD [TCS] nvarchar(50) NULL"
                Case 9
                    ' Amount columns use numeric(18,2): 18 digits in total with 2 after the
                    ' decimal point, leaving at most 16 digits before it.
                    CreateQuery = "CREATE TABLE [TCSRegister] ([Id] int IDENTITY (1,1) NOT NULL, [TranDate] datetime NULL, [CustomerName] nvarchar(100) NULL, [DocumentNo] nvarchar(50) NULL, [TranType] nvarchar(20) NULL, [TotalValue] numeric(18,2) NULL, [AmountReceived] numeric(18,2) NULL, [TotalTaxCollected] numeric(18,2) NULL, [TaxName] nvarchar(50) NULL, [TCSRate] nvarchar(20) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [TranId] nvarchar(25) NULL)"
                Case 10
                    CreateQuery = "ALTER TABLE [TCSRegister] ADD CONSTRAINT [PK_TCSRegister] PRIMARY KEY ([Id])"
                Case 11
                    ' TCSAmt is numeric(18,2) while the TCS column from step 7 is nvarchar(50), so
                    ' the two are stored as different types.
                    CreateQuery = "ALTER TABLE [SaleInvoices] ADD [TCSAmt] numeric(18,2) NULL"
                Case 12
                    CreateQuery = "ALTER TABLE [SaleInvoices] ADD [POOrder] nvarchar(50) NULL"
                Case 13
                    CreateQuery = "ALTER TABLE [SaleInvoices] ADD [PODate] datetime NULL"
                Case 14
                    CreateQuery = "ALTER TABLE [SaleInvoices] ADD [EngineType] nvarchar(10) NULL"
                Case 15
                    CreateQuery = "ALTER TABLE [ClientRegister] ADD [GSTType] nvarchar(50) NULL"
                Case 16
                    ' The DEFAULT (0) applies when a row is inserted without a value for
                    ' GstVerified; the column still accepts NULL.
                    CreateQuery = "ALTER TABLE [ClientRegister] ADD [GstVerified] bit DEFAULT (0) NULL"
                Case 17
                    ' Shipping addresses go into their own table keyed by ClientId text, so one
                    ' client can have several shipping rows.
                    CreateQuery = "CREATE TABLE [ClientShippingRegister] ([Id] int IDENTITY (1,1) NOT NULL, [ClientId] nvarchar(20) NULL, [ClientName] nvarchar(100) NULL, [Address] nvarchar(250) NULL, [City] nvarchar(50) NULL, [State] nvarchar(50) NULL, [PIN] nvarchar(10) NULL, [ContactNo] nvarchar(20) NULL)"
                Case 18
                    CreateQuery = "ALTER TABLE [ClientShippingRegister] ADD CONSTRAINT [PK_ClientShippingRegister] PRIMARY KEY ([Id])"
                Case 19
                    ' Login details go into plain nvarchar columns, and no uniqueness constraint
                    ' is placed on UserName or GSTIN.
                    CreateQuery = "CREATE TABLE [GSPLogin] ([Id] int IDENTITY (1,1) NOT NULL, [Type] nvarchar(20) NULL, [UserName] nvarchar(100) NULL, [Password] nvarchar(50) NULL, [GSTIN] nvarchar(20) NULL)"
                Case 20
                    CreateQuery = "ALTER TABLE [GSPLogin] ADD CONSTRAINT [PK_GSPLogin] PRIMARY KEY ([Id])"
                Case 21
                    CreateQuery = "ALTER TABLE [SaleInvoices] ADD [EWayBillNo] nvarchar(25) NULL"
                Case 22
                    CreateQuery = "ALTER TABLE [SaleInvoices] ADD [EwayBillGenerated] bit DEFAULT (0) NULL"
                Case 23
                    CreateQuery = "ALTER TABLE [ClientRegister] ADD [LegalName] nvarchar(100) NULL"
                Case 24
                    ' EInvSignedQRCode allows up to 2000 characters, the widest text column in
                    ' this table.
                    CreateQuery = "CREATE TABLE [GSPDocRegister] ([Id] int IDENTITY (1,1) NOT NULL, [TranDate] datetime NULL, [LinkType] nvarchar(25) NULL, [LinkID] nvarchar(25) NULL, [LinkDocNo] nvarchar(50) NULL, [EDocType] nvarchar(25) NULL, [EWayBillNo] nvarchar(50) NULL, [EWayBillValidity] nvarchar(50) NULL, [EWayBillURL] nvarchar(200) NULL, [EWayBillFileName] nvarchar(75) NULL, [EInvAckNo] nvarchar(100) NULL, [EInvAckDate] nvarchar(50) NULL, [EInvIRN] nvarchar(100) NULL, [EInvSignedQRCode] nvarchar(2000) NULL, [EInvURL] nvarchar(100) NULL, [EInvFileName] nvarchar(75) NULL, [Status] nvarchar(20) NULL, [EInvCancelDate] nvarchar(50) NULL)"
                Case 25
                    CreateQuery = "ALTER TABLE [GSPDocRegister] ADD CONSTRAINT [PK_GSPDocRegister] PRIMARY KEY ([Id])"
                Case 26
                    CreateQuery = "ALTER TABLE [SaleInvoices] ADD [EInvoiceGenerated] bit DEFAULT (0) NULL"
                Case 27
                    ' Several identifiers here, such as ClientId, InvoiceId and LoanId, are
                    ' nvarchar(10), so any identifier written to them must fit in 10 characters.
                    CreateQuery = "CREATE TABLE [LoanRegister] ([Id] int IDENTITY (1,1) NOT NULL, [TranDate] datetime NULL, [ClientId] nvarchar(10) NULL, [InvoiceId] nvarchar(10) NULL, [LoanId] nvarchar(10) NULL, [LoanAcName] nvarchar(50) NULL, [ProcessingFee] numeric(18,2) NULL, [LoanAmount] numeric(18,2) NULL, [NoofEMI] nvarchar(5) NULL, [MonthlyEMI] numeric(18,2) NULL, [Status] nvarchar(20) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [Deleted] bit DEFAULT (0) NULL, [ContactNo] nvarchar(25) NULL, [ClientName] nvarchar(100) NULL, [InvoiceNo] nvarchar(30) NULL)"
                Case 28
                    CreateQuery = "ALTER TABLE [LoanRegister] ADD CONSTRAINT [PK_LoanRegister] PRIMARY KEY ([Id])"
                Case 29
                    ' LoanTranId is nvarchar(10); it appears to hold the Id of a LoanRegister row
                    ' as text, but no constraint ties the two together.
                    CreateQuery = "CREATE TABLE [LoanSchedule] ([Id] int IDENTITY (1,1) NOT NULL, [LoanTranId] nvarchar(10) NULL, [EMIDate] datetime NULL, [EMIType] nvarchar(30) NULL, [EMIAmt] numeric(18,2) NULL, [PaidAmt] numeric(18,2) NULL, [Status] nvarchar(20) NULL)"
                Case 30
                    CreateQuery = "ALTER TABLE [LoanSchedule] ADD CONSTRAINT [PK_LoanSchedule] PRIMARY KEY ([Id])"
                Case 31
                    ' Adds LoanTranId to PaymentRegister as nvarchar(25), which is wider than the
                    ' nvarchar(10) column of the same name in LoanSchedule.
                    CreateQuery = "ALTER TABLE [PaymentRegister] ADD [LoanTranId] nvarchar(25) NULL"
                Case 32
                    CreateQuery = "CREATE TABLE [LoanAccountMaster] ([Id] int IDENTITY (1,1) NOT NULL, [LoanAcId] nvarchar(50) NULL, [LoanAcName] nvarchar(50) NULL, [LendingBank] nvarchar(100) NULL, [LendingAcNo] nvarchar(50) NULL, [CreatedOn] datetime NULL, [InterestRate] nvarchar(25) NULL, [Duration] nvarchar(25) NULL, [Description] nvarchar(200) NULL, [CreatedBy] nvarchar(50) NULL)"
                Case 33
                    CreateQuery = "ALTER TABLE [LoanAccountMaster] ADD CONSTRAINT [PK_LoanAccountMaster] PRIMARY KEY ([Id])"
                Case 34
                    CreateQuery = "CREATE TABLE [LoanAcRegister] ([Id] int IDENTITY (1,1) NOT NULL, [LoanAcID] nvarchar(50) NULL, [LoanAcName] nvarchar(50) NULL, [TranDate] datetime NULL, [TranType] nvarchar(30) NULL, [PrincipalAmt] numeric(18,2) NULL, [InterestAmt] numeric(18,2) NULL, [TotalAmt] numeric(18,2) NULL, [PayMode] nvarchar(25) NULL, [Description] nvarchar(200) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedBy] nvarchar(50) NULL, [UpdatedOn] datetime NULL)"
                Case 35
                    CreateQuery = "ALTER TABLE [LoanAcRegister] ADD CONSTRAINT [PK_LoanAcRegister] PRIMARY KEY ([Id])"
                Case 36
                    CreateQuery = "CREATE TABLE [AssetMaster] ([Id] int IDENTITY (1,1) NOT NULL, [AssetName] nvarchar(50) NULL, [AssetCode] nvarchar(20) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL)"
                Case 37
                    CreateQuery = "ALTER TABLE [AssetMaster] ADD CONSTRAINT [PK_AssetMaster] PRIMARY KEY ([Id])"
                Case 38
                    CreateQuery = "CREATE TABLE [AssetRegister] ([Id] int IDENTITY (1,1) NOT NULL, [AssetAcId] nvarchar(50) NULL, [AssetAcName] nvarchar(50) NULL, [TranDate] datetime NULL, [TranType] nvarchar(50) NULL, [RefNo] nvarchar(30) NULL, [FullName] nvarchar(100) NULL, [Qty] nvarchar(10) NULL, [PayMode] nvarchar(50) NULL, [Amount] numeric(18,2) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedBy] nvarchar(50) NULL, [UpdatedOn] datetime NULL)"
                Case 39
                    CreateQuery = "ALTER TABLE [AssetRegister] ADD CONSTRAINT [PK_AssetRegister] PRIMARY KEY ([Id])"
                Case 40
                    CreateQuery = "CREATE TABLE [CapitalAcMaster] ([Id] int IDENTITY (1,1) NOT NULL, [CapitalAcId] nvarchar(50) NULL, [CapitalAcName] nvarchar(50) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL)"
                Case 41
                    CreateQuery = "ALTER TABLE [CapitalAcMaster] ADD CONSTRAINT [PK_CapitalAcMaster] PRIMARY KEY ([Id])"
                Case 42
                    CreateQuery = "CREATE TABLE [CapitalAcRegister] ([Id] int IDENTITY (1,1) NOT NULL, [CapitalAcId] nvarchar(50) NULL, [CapitalAcName] nvarchar(50) NULL, [TranDate] datetime NULL, [TranType] nvarchar(50) NULL, [Amount] numeric(18,2) NULL, [PayMode] nvarchar(50) NULL, [Remarks] nvarchar(200) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedBy] nvarchar(50) NULL, [UpdatedOn] datetime NULL)"
                Case 43
                    CreateQuery = "ALTER TABLE [CapitalAcRegister] ADD CONSTRAINT [PK_CapitalAcRegister] PRIMARY KEY ([Id])"
                Case 44
                    CreateQuery = "CREATE TABLE [OtherIncomeMaster] ([Id] int IDENTITY (1,1) NOT NULL, [IncomeAcId] nvarchar(50) NULL, [IncomeAcName] nvarchar(50) NULL, [Description] nvarchar(200) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL)"
                Case 45
                    CreateQuery = "ALTER TABLE [OtherIncomeMaster] ADD CONSTRAINT [PK_OtherIncomeMaster] PRIMARY KEY ([Id])"
                Case 46
                    CreateQuery = "CREATE TABLE [OtherIncomeAcRegister] ([Id] int IDENTITY (1,1) NOT NULL, [IncomeAcId] nvarchar(50) NULL, [IncomeAcName] nvarchar(50) NULL, [TranDate] datetime NULL, [RefNo] nvarchar(50) NULL, [CustomerName] nvarchar(100) NULL, [ContactNo] nvarchar(20) NULL, [PayMode] nvarchar(50) NULL, [Amount] numeric(18,2) NULL, [Remarks] nvarchar(200) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedBy] nvarchar(50) NULL, [UpdatedOn] datetime NULL)"
                Case 47
                    CreateQuery = "ALTER TABLE [OtherIncomeAcRegister] ADD CONSTRAINT [PK_OtherIncomeAcRegister] PRIMARY KEY ([Id])"
                Case 48
                    ' CreditNotes and DebitNotes (step 54) are created with the same list of
                    ' columns, so a change to one of them usually has to be made to the other as
                    ' well.
                    CreateQuery = "CREATE TABLE [CreditNotes] ([Id] int IDENTITY (1,1) NOT NULL, [TranType] nvarchar(20) NULL, [NoteType] nvarchar(20) NULL, [NoteNo] nvarchar(20) NULL, [TranDate] datetime NULL, [ClientName] nvarchar(100) NULL, [MobileNo] nvarchar(20) NULL, [ClientState] nvarchar(100) NULL, [Address] nvarchar(200) NULL, [ClientGSTIN] nvarchar(30) NULL, [SubTotalAmount] numeric(18,2) NULL, [DiscountAmt] numeric(18,2) NULL, [ShippingAmt] numeric(18,2) NULL, [CgstAmt] numeric(18,2) NULL, [SgstAmt] numeric(18,2) NULL, [IgstAmt] numeric(18,2) NULL, [RoundOff] numeric(18,2) NULL, [TotalAmount] numeric(18,2) NULL, [MemId] nvarchar(20) NULL, [SoldBy] nvarchar(25) NULL, [Remarks] nvarchar(200) NULL, [StockTrackerId] nvarchar(25) NULL, [AccountType] nvarchar(25) NULL, [AccountId] nvarchar(25) NULL, [DeliveryTerms] nvarchar(200) NULL, [DocReference] nvarchar(50) NULL, [DocReferenceNo] nvarchar(50) NULL, [DocTaxMethod] nvarchar(25) NULL, [CreatedBy] nvarchar(50) NULL, [UpdatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedOn] datetime NULL, [Deleted] bit DEFAULT (0) NULL, [YearSeq] nvarchar(25) NULL, [InvoiceNo] nvarchar(25) NULL, [ReturnReason] nvarchar(50) NULL, [InvoiceId] int NULL, [ShippingTaxRate] nvarchar(10) NULL, [ShippingCessRate] nvarchar(10) NULL, [CessAmt] numeric(18,2) NULL, [NoteReason] nvarchar(50) NULL)"
                Case 49
                    CreateQuery = "ALTER TABLE [CreditNotes] ADD CONSTRAINT [PK_CreditNotes] PRIMARY KEY ([Id])"
                Case 50
                    ' Line rows refer to their note through NoteTranId and NoteNo as text, and
                    ' InvoiceId and SaleRecordId are plain int columns with no foreign key.
                    CreateQuery = "CREATE TABLE [CreditNoteParticulars] ([Id] int IDENTITY (1,1) NOT NULL, [NoteTranId] nvarchar(20) NULL, [NoteNo] nvarchar(25) NULL, [ItemSerialNo] nvarchar(10) NULL, [ItemId] nvarchar(25) NULL, [ItemName] nvarchar(100) NULL, [Amount] numeric(18,2) NULL, [CGSTRate] nvarchar(20) NULL, [SGSTRate] nvarchar(20) NULL, [IGSTRate] nvarchar(20) NULL, [Qty] nvarchar(25) NULL, [Unit] nvarchar(25) NULL, [SalePrice] numeric(18,2) NULL, [Discount] nvarchar(25) NULL, [StockTrackerId] nvarchar(25) NULL, [Description] nvarchar(1000) NULL, [SerialNo] nvarchar(50) NULL, [IsIGSTInvoice] bit DEFAULT (0) NULL, [CreatedBy] nvarchar(50) NULL, [UpdatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedOn] datetime NULL, [Deleted] bit DEFAULT (0) NULL, [MRP] numeric(18,2) NULL, [SaleRecordId] int NULL, [CessRate] nvarchar(10) NULL, [UIUoM] nvarchar(25) NULL, [UIQty] nvarchar(25) NULL)"
                Case 51
                    CreateQuery = "ALTER TABLE [CreditNoteParticulars] ADD CONSTRAINT [PK_CreditNoteParticulars] PRIMARY KEY ([Id])"
                Case 52
                    ' Holds named subtotal rows per note, linked the same way as the particulars,
                    ' through NoteTranId and NoteNo.
                    CreateQuery = "CREATE TABLE [CreditNoteSubTotals] ([Id] int IDENTITY (1,1) NOT NULL, [NoteTranId] nvarchar(20) NULL, [NoteNo] nvarchar(25) NULL, [TotalName] nvarchar(100) NULL, [TotalAmount] numeric(18,2) NULL)"
                Case 53
                    CreateQuery = "ALTER TABLE [CreditNoteSubTotals] ADD CONSTRAINT [PK_CreditNoteSubTotals] PRIMARY KEY ([Id])"
                Case 54
                    CreateQuery = "CREATE TABLE [DebitNotes] ([Id] int IDENTITY (1,1) NOT NULL, [TranType] nvarchar(20) NULL, [NoteType] nvarchar(20) NULL, [NoteNo] nvarchar(20) NULL, [TranDate] datetime NULL, [ClientName] nvarchar(100) NULL, [MobileNo] nvarchar(20) NULL, [ClientState] nvarchar(100) NULL, [Address] nvarchar(200) NULL, [ClientGSTIN] nvarchar(30) NULL, [SubTotalAmount] numeric(18,2) NULL, [DiscountAmt] numeric(18,2) NULL, [ShippingAmt] numeric(18,2) NULL, [CgstAmt] numeric(18,2) NULL, [SgstAmt] numeric(18,2) NULL, [IgstAmt] numeric(18,2) NULL, [RoundOff] numeric(18,2) NULL, [TotalAmount] numeric(18,2) NULL, [MemId] nvarchar(20) NULL, [SoldBy] nvarchar(25) NULL, [Remarks] nvarchar(200) NULL, [StockTrackerId] nvarchar(25) NULL, [AccountType] nvarchar(25) NULL, [AccountId] nvarchar(25) NULL, [DeliveryTerms] nvarchar(200) NULL, [DocReference] nvarchar(50) NULL, [DocReferenceNo] nvarchar(50) NULL, [DocTaxMethod] nvarchar(25) NULL, [CreatedBy] nvarchar(50) NULL, [UpdatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedOn] datetime NULL, [Deleted] bit DEFAULT (0) NULL, [YearSeq] nvarchar(25) NULL, [InvoiceNo] nvarchar(25) NULL, [ReturnReason] nvarchar(50) NULL, [InvoiceId] int NULL, [ShippingTaxRate] nvarchar(10) NULL, [ShippingCessRate] nvarchar(10) NULL, [CessAmt] numeric(18,2) NULL, [NoteReason] nvarchar(50) NULL)"
                Case 55
                    CreateQuery = "ALTER TABLE [DebitNotes] ADD CONSTRAINT [PK_DebitNotes] PRIMARY KEY ([Id])"
                Case 56
                    CreateQuery = "CREATE TABLE [DebitNoteParticulars] ([Id] int IDENTITY (1,1) NOT NULL, [NoteTranId] nvarchar(20) NULL, [NoteNo] nvarchar(25) NULL, [ItemSerialNo] nvarchar(10) NULL, [ItemId] nvarchar(25) NULL, [ItemName] nvarchar(100) NULL, [Amount] numeric(18,2) NULL, [CGSTRate] nvarchar(20) NULL, [SGSTRate] nvarchar(20) NULL, [IGSTRate] nvarchar(20) NULL, [Qty] nvarchar(25) NULL, [Unit] nvarchar(25) NULL, [SalePrice] numeric(18,2) NULL, [Discount] nvarchar(25) NULL, [StockTrackerId] nvarchar(25) NULL, [Description] nvarchar(1000) NULL, [SerialNo] nvarchar(50) NULL, [IsIGSTInvoice] bit DEFAULT (0) NULL, [CreatedBy] nvarchar(50) NULL, [UpdatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedOn] datetime NULL, [Deleted] bit DEFAULT (0) NULL, [MRP] numeric(18,2) NULL, [SaleRecordId] int NULL, [CessRate] nvarchar(10) NULL, [UIUoM] nvarchar(25) NULL, [UIQty] nvarchar(25) NULL)"
                Case 57
                    CreateQuery = "ALTER TABLE [DebitNoteParticulars] ADD CONSTRAINT [PK_DebitNoteParticulars] PRIMARY KEY ([Id])"
                Case 58
                    CreateQuery = "CREATE TABLE [DebitNoteSubTotals] ([Id] int IDENTITY (1,1) NOT NULL, [NoteTranId] nvarchar(20) NULL, [NoteNo] nvarchar(25) NULL, [TotalName] nvarchar(100) NULL, [TotalAmount] numeric(18,2) NULL)"
                Case 59
                    CreateQuery = "ALTER TABLE [DebitNoteSubTotals] ADD CONSTRAINT [PK_DebitNoteSubTotals] PRIMARY KEY ([Id])"
                Case 60
                    ' Supplier notes use SupplierName, SupplierId, AmtPaid and PurchaseBillNo, and
                    ' have no MemId, SoldBy, StockTrackerId, InvoiceNo, ReturnReason or InvoiceId
                    ' columns, so they are not interchangeable with the customer note tables.
                    CreateQuery = "CREATE TABLE [SuppCrDrNotes] ([Id] int IDENTITY (1,1) NOT NULL, [TranType] nvarchar(20) NULL, [NoteType] nvarchar(20) NULL, [NoteNo] nvarchar(20) NULL, [TranDate] datetime NULL, [SupplierName] nvarchar(100) NULL, [MobileNo] nvarchar(20) NULL, [Address] nvarchar(200) NULL, [GSTIN] nvarchar(30) NULL, [State] nvarchar(50) NULL, [SubTotalAmount] numeric(18,2) NULL, [ShippingAmt] numeric(18,2) NULL, [CgstAmt] numeric(18,2) NULL, [SgstAmt] numeric(18,2) NULL, [IgstAmt] numeric(18,2) NULL, [RoundOff] numeric(18,2) NULL, [TotalAmount] numeric(18,2) NULL, [SupplierId] nvarchar(20) NULL, [Remarks] nvarchar(200) NULL, [AccountType] nvarchar(25) NULL, [AccountId] nvarchar(25) NULL, [DeliveryTerms] nvarchar(200) NULL, [DocReference] nvarchar(50) NULL, [DocReferenceNo] nvarchar(50) NULL, [DocTaxMethod] nvarchar(25) NULL, [CreatedBy] nvarchar(50) NULL, [UpdatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedOn] datetime NULL, [Deleted] bit DEFAULT (0) NULL, [YearSeq] nvarchar(25) NULL, [ShippingTaxRate] nvarchar(10) NULL, [AmtPaid] numeric(18,2) NULL, [ShippingCessRate] nvarchar(10) NULL, [CessAmt] numeric(18,2) NULL, [NoteReason] nvarchar(50) NULL, [PurchaseBillNo] nvarchar(25) NULL)"
                Case 61
                    CreateQuery = "ALTER TABLE [SuppCrDrNotes] ADD CONSTRAINT [PK_SuppCrDrNotes] PRIMARY KEY ([Id])"
                Case 62
                    ' Uses PurchasePrice where the customer note particulars use SalePrice, and
                    ' has no stock tracker, serial or unit display columns.
                    CreateQuery = "CREATE TABLE [SuppCrDrNoteParticulars] ([Id] int IDENTITY (1,1) NOT NULL, [NoteTranId] nvarchar(20) NULL, [NoteNo] nvarchar(25) NULL, [ItemSerialNo] nvarchar(10) NULL, [ItemId] nvarchar(25) NULL, [ItemName] nvarchar(100) NULL, [Amount] numeric(18,2) NULL, [CGSTRate] nvarchar(20) NULL, [SGSTRate] nvarchar(20) NULL, [IGSTRate] nvarchar(20) NULL, [Qty] nvarchar(25) NULL, [Unit] nvarchar(25) NULL, [PurchasePrice] numeric(18,2) NULL, [Discount] nvarchar(25) NULL, [Description] nvarchar(1000) NULL, [CreatedBy] nvarchar(50) NULL, [UpdatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedOn] datetime NULL, [Deleted] bit DEFAULT (0) NULL, [MRP] numeric(18,2) NULL, [CessRate] nvarchar(10) NULL)"
                Case 63
                    CreateQuery = "ALTER TABLE [SuppCrDrNoteParticulars] ADD CONSTRAINT [PK_SuppCrDrNoteParticulars] PRIMARY KEY ([Id])"
                Case 64
                    CreateQuery = "CREATE TABLE [SuppCrDrNoteSubTotals] ([Id] int IDENTITY (1,1) NOT NULL, [NoteTranId] nvarchar(20) NULL, [NoteNo] nvarchar(25) NULL, [TotalName] nvarchar(100) NULL, [TotalAmount] numeric(18,2) NULL)"
                Case 65
                    CreateQuery = "ALTER TABLE [SuppCrDrNoteSubTotals] ADD CONSTRAINT [PK_SuppCrDrNoteSubTotals] PRIMARY KEY ([Id])"
                Case 66
                    ' Steps 66 to 81 add four columns each (sequence, ID format, monthly reset
                    ' flag, reset date) for credit notes, debit notes, supplier credit notes and
                    ' supplier debit notes, in that order.
                    CreateQuery = "ALTER TABLE [AppSettings] ADD [CRSeq] nvarchar(25) NULL"
                Case 67
                    CreateQuery = "ALTER TABLE [AppSettings] ADD [CRIDFormat] nvarchar(30) NULL"
                Case 68
                    ' A bit flag that defaults to 0 when a row is inserted without it.
                    CreateQuery = "ALTER TABLE [AppSettings] ADD [ResetCRSeqMonthly] bit DEFAULT (0) NULL"
                Case 69
                    CreateQuery = "ALTER TABLE [AppSettings] ADD [CRIDResetDate] datetime NULL"
                Case 70
                    CreateQuery = "ALTER TABLE [AppSettings] ADD [DRSeq] nvarchar(25) NULL"
                Case 71
                    CreateQuery = "ALTER TABLE [AppSettings] ADD [DRIDFormat] nvarchar(30) NULL"
                Case 72
                    CreateQuery = "ALTER TABLE [AppSettings] ADD [ResetDRSeqMonthly] bit DEFAULT (0) NULL"
                Case 73
                    CreateQuery = "ALTER TABLE [AppSettings] ADD [DRIDResetDate] datetime NULL"
                Case 74
                    CreateQuery = "ALTER TABLE [AppSettings] ADD [SuppCRSeq] nvarchar(25) NULL"
                Case 75
                    CreateQuery = "ALTER TABLE [AppSettings] ADD [SuppCRIDFormat] nvarchar(30) NULL"
                Case 76
                    CreateQuery = "ALTER TABLE [AppSettings] ADD [ResetSuppCRSeqMonthly] bit DEFAULT (0) NULL"
                Case 77
                    CreateQuery = "ALTER TABLE [AppSettings] ADD [SuppCRIDResetDate] datetime NULL"
                Case 78
                    CreateQuery = "ALTER TABLE [AppSettings] ADD [SuppDRSeq] nvarchar(25) NULL"
                Case 79
                    CreateQuery = "ALTER TABLE [AppSettings] ADD [SuppDRIDFormat] nvarchar(30) NULL"
                Case 80
                    CreateQuery = "ALTER TABLE [AppSettings] ADD [ResetSuppDRSeqMonthly] bit DEFAULT (0) NULL"
                Case 81
                    CreateQuery = "ALTER TABLE [AppSettings] ADD [SuppDRIDResetDate] datetime NULL"
                Case 82
                    ' The expense header repeats much of the supplier note layout, and adds
                    ' ExpenseType, ExpenseCategory, POOrderNo, PaymentRef and PayMode.
                    CreateQuery = "CREATE TABLE [IndirectExpenses] ([Id] int IDENTITY (1,1) NOT NULL, [ExpenseType] nvarchar(20) NULL, [ExpenseCategory] nvarchar(50) NULL, [TranDate] datetime NULL, [SupplierName] nvarchar(100) NULL, [MobileNo] nvarchar(20) NULL, [Address] nvarchar(200) NULL, [GSTIN] nvarchar(30) NULL, [State] nvarchar(50) NULL, [SubTotalAmount] numeric(18,2) NULL, [ShippingAmt] numeric(18,2) NULL, [CgstAmt] numeric(18,2) NULL, [SgstAmt] numeric(18,2) NULL, [IgstAmt] numeric(18,2) NULL, [RoundOff] numeric(18,2) NULL, [TotalAmount] numeric(18,2) NULL, [SupplierId] nvarchar(20) NULL, [Remarks] nvarchar(200) NULL, [AccountType] nvarchar(25) NULL, [AccountId] nvarchar(25) NULL, [DeliveryTerms] nvarchar(200) NULL, [DocReference] nvarchar(50) NULL, [DocReferenceNo] nvarchar(50) NULL, [DocTaxMethod] nvarchar(25) NULL, [ShippingTaxRate] nvarchar(10) NULL, [AmtPaid] numeric(18,2) NULL, [ShippingCessRate] nvarchar(10) NULL, [CessAmt] numeric(18,2) NULL, [PurchaseBillNo] nvarchar(25) NULL, [POOrderNo] nvarchar(25) NULL, [PaymentRef] nvarchar(50) NULL, [PayMode] nvarchar(25) NULL, [CreatedBy] nvarchar(50) NULL, [UpdatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedOn] datetime NULL, [Deleted] bit DEFAULT (0) NULL, [YearSeq] nvarchar(25) NULL)"
                Case 83
                    CreateQuery = "ALTER TABLE [IndirectExpenses] ADD CONSTRAINT [PK_IndirectExpenses] PRIMARY KEY ([Id])"
                Case 84
                    ' In this item table, prices and tax rates are stored as nvarchar(10), while
                    ' the particulars table in step 86 stores PurchasePrice as numeric(18,2).
                    CreateQuery = "CREATE TABLE [IndirectExpenseItems] ([Id] int IDENTITY (1,1) NOT NULL, [ProductName] nvarchar(100) NULL, [HSN] nvarchar(10) NULL, [UoM] nvarchar(10) NULL, [PurchasePrice] nvarchar(10) NULL, [IGSTRate] nvarchar(10) NULL, [CGSTRate] nvarchar(10) NULL, [SGSTRate] nvarchar(10) NULL, [CessRate] nvarchar(10) NULL, [CreatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL)"
                Case 85
                    CreateQuery = "ALTER TABLE [IndirectExpenseItems] ADD CONSTRAINT [PK_IndirectExpenseItems] PRIMARY KEY ([Id])"
                Case 86
                    ' Expense lines point to their header through IndirectTranId and DocNo as
                    ' text, in the same way the note particulars use NoteTranId.
                    CreateQuery = "CREATE TABLE [IndirectExpParticulars] ([Id] int IDENTITY (1,1) NOT NULL, [IndirectTranId] nvarchar(20) NULL, [DocNo] nvarchar(25) NULL, [ItemSerialNo] nvarchar(10) NULL, [ItemId] nvarchar(25) NULL, [ItemName] nvarchar(100) NULL, [HSN] nvarchar(25) NULL, [Amount] numeric(18,2) NULL, [CGSTRate] nvarchar(20) NULL, [SGSTRate] nvarchar(20) NULL, [IGSTRate] nvarchar(20) NULL, [Qty] nvarchar(25) NULL, [Unit] nvarchar(25) NULL, [PurchasePrice] numeric(18,2) NULL, [Discount] nvarchar(25) NULL, [Description] nvarchar(1000) NULL, [CreatedBy] nvarchar(50) NULL, [UpdatedBy] nvarchar(50) NULL, [CreatedOn] datetime NULL, [UpdatedOn] datetime NULL, [Deleted] bit DEFAULT (0) NULL, [CessRate] nvarchar(10) NULL)"
                Case 87
                    CreateQuery = "ALTER TABLE [IndirectExpParticulars] ADD CONSTRAINT [PK_IndirectExpParticulars] PRIMARY KEY ([Id])"
                Case 88
                    CreateQuery = "CREATE TABLE [IndirectExpSubTotals] ([Id] int IDENTITY (1,1) NOT NULL, [IndirectTranId] nvarchar(20) NULL, [DocNo] nvarchar(25) NULL, [TotalName] nvarchar(100) NULL, [TotalAmount] numeric(18,2) NULL)"
                Case 89
                    CreateQuery = "ALTER TABLE [IndirectExpSubTotals] ADD CONSTRAINT [PK_IndirectExpSubTotals] PRIMARY KEY ([Id])"
                Case 90
                    ' Lets a PaymentRegister row point to an indirect expense through a text Id of
                    ' up to 20 characters.
                    CreateQuery = "ALTER TABLE [PaymentRegister] ADD [IndirectExpId] nvarchar(20) NULL"
                Case 91
                    ' There is no WHERE clause, so every AppSettings row gets these values; on an
                    ' empty table it updates nothing and does not throw. The sequences start from
                    ' the text '0', and the formats are stored as the literal strings shown.
                    CreateQuery = "UPDATE APPSETTINGS SET CRSeq = '0', CRIDFormat = 'CN-SEQ', DRSeq = '0', DRIDFormat = 'DN-SEQ'"
                Case 92
                    ' Does the same for the two supplier note series; this only works because
                    ' steps 74 to 81 added these columns earlier in the same transaction.
                    CreateQuery = "UPDATE APPSETTINGS SET SuppCRSeq = '0', SuppCRIDFormat = 'SCN-SEQ', SuppDRSeq = '0', SuppDRIDFormat = 'SDN-SEQ'"
                Case 93
                    ' The version stamp is the last step, so it is written only after every
                    ' earlier statement has succeeded inside the same transaction.
                    CreateQuery = "Update AppSettings Set DatabaseVer = '32'"
            End Select

            Using cmpcon As New SqlCeConnection(_connectionString)
                ' A new command is created for each step and disposed at the end of the pass, so
                ' no parameters or settings carry over from one step to the next.
                Using sqlComm As New SqlCeCommand()
                    ' The command must carry the open transaction, or the statement would not be
                    ' part of the single unit that is committed or rolled back.
                    sqlComm.Transaction = CreateTrans
                    With sqlComm
                        ' The command runs on the same _connection that began CreateTrans; a
                        ' transaction can only be used with the connection that created it.
                        .Connection = _connection
                        .CommandType = CommandType.Text
                        ' The statements are fixed text with no parameters, so nothing from
                        ' outside goes into the SQL.
                        .CommandText = CreateQuery
                        Try
                            ' The returned row count is ignored; a step fails only by throwing,
                            ' which includes DDL on a table or column that already exists.
                            .ExecuteNonQuery()
                        Catch ex As Exception
                            Try
                                ' Undoes every step run so far, so the database stays at the
                                ' schema it had before the upgrade started.
                                CreateTrans.Rollback()
                            Catch ex1 As Exception
                                ' When the rollback itself throws, the connection is still closed,
                                ' and only the rollback exception is logged, with a tag ending in
                                ' RB; for example, a failure at step 48 is logged as "Upgrade
                                ' 32.48 RB".
                                If _connection.State = ConnectionState.Open Then _connection.Close()
                                ' Logs the first 250 characters of the exception text, with the
                                ' level "Error" and a tag built from the step number.
                                DatabaseLogging.LogEvent(ex1.ToString.Substring(0, 250), "Error", "Upgrade 32." & ih & " RB")
                                MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                ' Application.Exit only asks the message loops to close and does
                                ' not stop this method, so the Exit Sub that follows is what keeps
                                ' the loop from going on to Commit and UpgradeTo33.
                                Application.Exit()
                                Exit Sub
                            End Try
                            ' Reached after a successful rollback; the connection is closed before
                            ' logging and exiting so it is not left open.
                            If _connection.State = ConnectionState.Open Then _connection.Close()
                            ' The tag includes the step number, so a failure at step 7 is logged
                            ' as "Upgrade Save 32.7", which points straight to the SaleInvoices
                            ' TCS column.
                            DatabaseLogging.LogEvent(ex.ToString.Substring(0, 250), "Error", "Upgrade Save 32." & ih)
                            MessageBox.Show("Something Wrong Happened!! Try Again", "Upgrade Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' Exits the application instead of going on to the next step; running
                            ' later steps without the rolled-back ones would leave the schema in a
                            ' mixed state.
                            Application.Exit()
                            ' Leaves the method at once, since Application.Exit returns and the
                            ' loop would otherwise carry on with a rolled-back transaction.
                            Exit Sub
                        End Try
                    End With
                End Using
            End Using
        Next
        ' CommitMode.Immediate writes the committed changes to the database file at once instead
        ' of leaving the flush until later, so the new schema and version 32 are stored before the
        ' next upgrade begins.
        CreateTrans.Commit(CommitMode.Immediate)
        ' The connection is closed before UpgradeTo33 is called, so the next upgrade starts with
        ' _connection closed and can open it again itself.
        _connection.Close()
        ' The next upgrade is called only here, after a successful commit; every failure path
        ' returns earlier, so version 33 is never attempted on a database that is not at version
        ' 32.
        UpgradeTo33()
    End Sub

End Class
