' Holds the per-instance state of an invoicing form and sets it up and tears it down. Field
' initializers run in declaration order before the constructor body. So the SQL Server Compact
' connection is built from a connection string fetched as the form is created, and text fields
' start empty and amounts at zero. The constructor then creates the designer controls. Dispose
' releases the designer's component container before handing off to the base form.
Imports System.Data.SqlServerCe
Imports Microsoft.Reporting.WinForms
Imports System.Web
Imports DevExpress.Utils

Partial Public Class InvoiceForm2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private _connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' This relies on declaration order: _connectionString is initialized on the line above, so it
    ''' already holds the fetched string when this connection object is constructed. Moving this
    ''' line above it would build the connection from Nothing.
    ''' </summary>
    Private _sqlConnection As New SqlCeConnection(_connectionString)
    ''' <summary>
    ''' String fields start as String.Empty rather than Nothing, so members such as Length or Trim
    ''' can be called on them before anything is assigned.
    ''' </summary>
    Private _alternateRedeemRate As String = String.Empty
    Private _conversionMode As String = String.Empty
    Private _clientIdToLoad As String = String.Empty
    Private _customerCode As String = String.Empty
    Private _invoiceNumber As String = String.Empty
    ''' <summary>
    ''' Friend fields like this one can be read or set by any code in the same assembly, not only by
    ''' this form.
    ''' </summary>
    Friend _reportTitle As String = String.Empty
    Private _paymentMode As String = String.Empty
    Private _statusText As String = String.Empty
    Private _isEditMode As Boolean = False
    Private _isFiltered As Boolean = False
    Private _docTaxMethod As Integer = 0
    Friend ItemsTable As DataTable = New DataTable
    Friend _selectedRowIndex As Integer = 0
    Friend _deliveryTerms As String = String.Empty
    Friend _documentType As String = String.Empty
    Friend _includeCancelled As Boolean = False
    Friend GstMode As String = String.Empty
    Private _detailTable As DataTable = New DataTable
    ''' <summary>
    ''' The Decimal amounts use the 0D literal, so they start as an exact decimal zero with no
    ''' conversion from Double.
    ''' </summary>
    Private CurrentTotal As Decimal = 0D
    Private _discountAmount As Decimal = 0D
    Private ShippingAmount As Decimal = 0D
    Private _basePrice As Decimal = 0D
    Private _roundOffAmount As Decimal = 0D
    Private _cardAmount As Decimal = 0D
    Private _creditAmount As Decimal = 0D
    Private _chequeAmount As Decimal = 0D
    Private _cessAmount As Decimal = 0D
    Private _totalAmount As Decimal = 0D
    Private _balanceAmount As Decimal = 0D
    Private _advancePaid As Decimal = 0D
    Private _clientName As String = String.Empty
    Private _clientMobile As String = String.Empty
    Private _isConverted As Boolean = False
    Private _isDiscountApplied As Boolean = False
    ''' <summary>
    ''' Only three Boolean fields start as True: this one, _includeUnpaid and _isActive. Every other
    ''' flag starts False.
    ''' </summary>
    Private _autoRefresh As Boolean = True
    Private IsReadOnly As Boolean = False
    Private _exportToExcel As Boolean = False
    Private _balanceShown As Boolean = False
    Private _groupByDay As Boolean = False
    Private _filterText As String = String.Empty
    Private _categoryName As String = String.Empty
    Private _serialLabel As String = String.Empty
    Private IsLookupSuspended As Boolean = False
    Private IsScanPending As Boolean = False
    Private _allowEdit As Boolean = False
    Private _includeUnpaid As Boolean = True
    Private _isSearchMode As Boolean = False
    Private _isExporting As Boolean = False
    Private LastMrp As String = String.Empty
    Private _priceCategory As Integer = 0
    ''' <summary>
    ''' The status text starts as "UNPAID" rather than empty, so it has a value even if nothing sets
    ''' it.
    ''' </summary>
    Private _invoiceStatus As String = "UNPAID"
    ''' <summary>
    ''' This is initialized from Defaults.DefaultDiscount, so it follows whatever that member holds
    ''' when the form is created.
    ''' </summary>
    Private _shippingCessRate As String = Defaults.DefaultDiscount
    Private DocLinkType As String = String.Empty
    Private DocLinkId As String = String.Empty
    Private _itemCategory As String = String.Empty
    Private _isActive As Boolean = True
    Private _paymentRef As String = String.Empty
    Private _invoiceNumberText As String = String.Empty
    Private _activeItems As DataTable = New DataTable
    ''' <summary>
    ''' Both dictionaries start empty and use the default string comparer, which is case-sensitive.
    ''' Keys differing only in case are therefore stored separately.
    ''' </summary>
    Private LookupCache As New Dictionary(Of String, String)
    Private _codeLookup As New Dictionary(Of String, String)
    ''' <summary>
    ''' This is the Windows Forms collection type that text boxes use as a custom autocomplete
    ''' source. It starts empty.
    ''' </summary>
    Private _autoCompleteItems As New AutoCompleteStringCollection
    Private _isDirty As Boolean = False
    Private _hasProducts As Boolean = False
    ''' <summary>
    ''' The shipping fields are Friend and start empty, so other code in the assembly can fill them
    ''' before or after the form is shown.
    ''' </summary>
    Friend ShippingName As String = String.Empty
    Friend ShippingAddress As String = String.Empty
    Friend ShippingCity As String = String.Empty
    Friend ShippingState As String = String.Empty
    Friend ShippingPinCode As String = String.Empty
    Friend ShippingContactNo As String = String.Empty
    Friend ShippingReferenceNo As String = String.Empty
    Friend ShippingVehicleNo As String = String.Empty
    Friend ShippingMethod As String = String.Empty
    Friend ShippingTransporter As String = String.Empty
    Friend ShippingTransporterGstin As String = String.Empty
    Friend ShippingMisc As String = String.Empty
    Private _periodStart As String = String.Empty
    Private _periodEnd As String = String.Empty
    Private _dataSourceName As String = String.Empty
    Private _bankName As String = String.Empty
    Private _isReversed As Boolean = False
    Private _expenseName As String = String.Empty
    Private _expenseCode As String = String.Empty
    Private _creditNote As String = String.Empty
    Private _debitNote As String = String.Empty
    Private _currencySymbol As String = String.Empty
    Private _availablePoints As String = String.Empty
    Private _currencyCode As String = String.Empty
    Private _currencySymbol2 As String = String.Empty
    Private _creditAdjustment As String = String.Empty
    Private _accountId As String = String.Empty
    Private _paperSize As String = String.Empty
    Private _creditNotesTotal As Decimal = 0D
    Private _debitNotesTotal As Decimal = 0D
    Private IsProductFilled As Boolean = False
    Private _paymentTable As DataTable = New DataTable
    Private _historyTable As DataTable = New DataTable
    Private _itemsTable As DataTable = New DataTable
    Private _clientsTable As DataTable = New DataTable
    Private _returnsTable As DataTable = New DataTable
    Private _discountsTable As DataTable = New DataTable
    ''' <summary>
    ''' The LocalReport instance is created with the form and is not tied to any report viewer
    ''' control at this point.
    ''' </summary>
    Private _report As New LocalReport
    Private _connectionString2 As String = String.Empty
    Private _dataSourceName2 As String = String.Empty
    Private _expiryDate As String = String.Empty
    Private _hasExpiry As Boolean = False
    Private _skipCessEnter As Boolean = False
    ''' <summary>
    ''' The source name starts as "SALEITEMCLIENT" instead of empty, so it has a default before
    ''' anything changes it.
    ''' </summary>
    Private _clientSaleItemsSource As String = "SALEITEMCLIENT"
    Private IsUnitChanging As Boolean = False
    Private _firstUnitSalePrice As Decimal = 0D
    Private _firstUnitMrp As String = String.Empty
    Private _minSalePriceText As String = String.Empty

    ''' <summary>
    ''' By the time InitializeComponent runs, every field initializer above has already run. The
    ''' controls it creates can therefore read the fields' starting values.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing _components throws.
        Try
            ' The container is disposed only when disposing is True, meaning Dispose was called
            ' explicitly and not from finalization. It is also skipped when the designer never
            ' created the container.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' The base call receives the same disposing flag, so the form's own handles and
            ' controls are released on either path.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
