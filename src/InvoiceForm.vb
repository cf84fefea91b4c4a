' Holds the state behind an invoice form. The constructor builds the designer controls, and
' Dispose releases the component container before the base form cleans up. Most of the class is
' instance fields: empty strings, flags, new DataTables and dictionaries, one LocalReport and one
' SQL CE connection. VB runs these initializers in declaration order after the base Form
' constructor and before InitializeComponent, so each new form reads the connection string and
' builds its connection object before any control exists. Friend fields can be read or set by
' other code in the assembly.
Imports System.Data.SqlServerCe
Imports DevExpress.XtraEditors
Imports Microsoft.Reporting.WinForms
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class InvoiceForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' By the time this body runs, every field initializer below has already run, so
    ''' InitializeComponent can use the tables, dictionaries and connection object.
    ''' </summary>
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Only a managed dispose (disposing True) releases the component container; a
            ' finalizer call skips it and goes straight to the base cleanup.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base Form still releases its resources even if disposing
            ' the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer

    Private _connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Must stay below _connectionString, because initializers run in declaration order; placed
    ''' above it, the connection would be built while the string is still Nothing. The connection is
    ''' only constructed here, not opened.
    ''' </summary>
    Private _connection As New SqlCeConnection(_connectionString)
    Private _documentNumber As String = String.Empty
    Private _clientName As String = String.Empty
    Private _clientAddress As String = String.Empty
    Private InvoiceNumber As String = String.Empty
    Private _clientEmail As String = String.Empty
    Friend _clientCode As String = String.Empty
    Private _itemCode As String = String.Empty
    Private _itemDescription As String = String.Empty
    Private _isEditMode As Boolean = False
    Private _isLoaded As Boolean = False
    Private _rowIndex As Integer = 0
    ''' <summary>
    ''' Each form gets its own empty table, and being Friend, other code in the assembly can read or
    ''' fill the item rows directly.
    ''' </summary>
    Friend _itemsTable As New DataTable
    Friend _invoiceDate As String = String.Empty
    Friend _invoiceType As String = String.Empty
    Friend _isPaid As Boolean = False
    Friend CurrentVoucherId As String = String.Empty
    Private TaxRows As New DataTable
    Private FirstPaymentId As String = String.Empty
    Private SecondPaymentId As String = String.Empty
    Friend EWayBillGenerated As Boolean = False
    Friend EInvoiceGenerated As Boolean = False
    Private _isCashSale As Boolean = False
    Private _isCreditSale As Boolean = False
    ''' <summary>
    ''' Starts True while the neighbouring flags start False, so a new form counts as same-state
    ''' until code changes it.
    ''' </summary>
    Private _isSameState As Boolean = True
    Private _isClosing As Boolean = False
    Private _isDiscountApplied As Boolean = False
    Private _isBalanceShown As Boolean = False
    Private UsePosInvoiceType As Boolean = False
    Private _currency As String = String.Empty
    Private _cashierName As String = String.Empty
    Private SerialNoLabel As String = String.Empty
    Private IsTabNavigating As Boolean = False
    Private IsListSuppressed As Boolean = False
    Private _isBarcodeMode As Boolean = False
    ''' <summary>
    ''' The only print option that starts True; printing time and operator name start off.
    ''' </summary>
    Private PrintDocType As Boolean = True
    Private PrintTime As Boolean = False
    Private PrintOperatorName As Boolean = False
    Private _lastMrp As String = String.Empty
    Private _priceCategory As Integer = 0
    ''' <summary>
    ''' Payment status begins as the text "UNPAID" rather than empty.
    ''' </summary>
    Private Status As String = "UNPAID"
    Private ShippingCessRate As String = Defaults.DefaultDiscount
    Private DocLinkType As String = String.Empty
    Private DocLinkId As String = String.Empty
    Private _stateCode As String = String.Empty
    ''' <summary>
    ''' Starts True, so a freshly constructed form counts as dirty before any edit.
    ''' </summary>
    Private IsDirty As Boolean = True
    Private _contactName As String = String.Empty
    Private _notes As String = String.Empty
    Private ActiveItems As New DataTable
    ''' <summary>
    ''' Both dictionaries use the default string comparer, so lookups are case-sensitive. Adding a
    ''' key that already exists with Add throws.
    ''' </summary>
    Private ProductLookup As New Dictionary(Of String, String)
    Private _codeLookup As New Dictionary(Of String, String)
    Private _autoCompleteItems As New AutoCompleteStringCollection
    Private IsSuggestionFocused As Boolean = False
    Private HasActiveItems As Boolean = False
    Friend ShipClientName As String = String.Empty
    Friend _reportHeader As String = String.Empty
    Friend _reportFooter As String = String.Empty
    Friend ShipState As String = String.Empty
    Friend ShipPin As String = String.Empty
    Friend ShipContactNo As String = String.Empty
    Friend DeliveryNoteNo As String = String.Empty
    Friend ShippingVehicleNo As String = String.Empty
    Friend Shipping As String = String.Empty
    Friend ShippingTransporter As String = String.Empty
    Friend ShippingTransporterGSTIN As String = String.Empty
    Friend Misc As String = String.Empty
    Private _cancelReason As String = String.Empty
    Private _cancelRemarks As String = String.Empty
    Private _billAddress As String = String.Empty
    Private _billCity As String = String.Empty
    Private _isGstinValid As Boolean = False
    Private _city As String = String.Empty
    Private _lastItemCode As String = String.Empty
    Private _country As String = String.Empty
    Private _paymentReference As String = String.Empty
    Private _bankName As String = String.Empty
    Private _accountNumber As String = String.Empty
    Private _accountName As String = String.Empty
    Private _cardType As String = String.Empty
    Private PointsUsed As String = String.Empty
    Private AccountId As String = String.Empty
    Private PointValue As String = String.Empty
    Private _forceAddRow As Boolean = False
    Private _allowItemTag As Boolean = False
    ''' <summary>
    ''' Each of these tables starts with no columns or rows until code adds a schema or fills it.
    ''' </summary>
    Private _invoiceTable As New DataTable
    Private _receiptTable As New DataTable
    Private _ledgerTable As New DataTable
    Private _itemSearchTable As New DataTable
    Private _itemsLookupTable As New DataTable
    Private _gstinTable As New DataTable
    ''' <summary>
    ''' One report object is created with the form and lives as long as the form, rather than one
    ''' per print.
    ''' </summary>
    Private _localReport As New LocalReport
    Private _invoiceSequence As String = String.Empty
    Private _exportPath As String = String.Empty
    Private ExpiryDate As String = String.Empty
    Private _itemTaxListClosed As Boolean = False
    Private _cessListClosed As Boolean = False
    ''' <summary>
    ''' The lookup mode starts as "SALEITEMCLIENT" rather than empty.
    ''' </summary>
    Private _lookupType As String = "SALEITEMCLIENT"
    Private _firstUnitPricesSaved As Boolean = False
    Private _firstUnitMrp As String = String.Empty
    Private _lastMinSalePrice As String = String.Empty
    Private _hasSchemeDiscount As Boolean = False
    Private GstinToFetch As String = String.Empty
    Private ClientName As String = String.Empty
    Private ClientAddress As String = String.Empty
    Private ClientState As String = String.Empty
    Private ClientPincode As String = String.Empty
    Private ClientStateCode As String = String.Empty
    Private ClientLegalName As String = String.Empty

End Class
