' Holds the print-settings form's state: a database connection built from the billing connection
' string, two captions copied from the dashboard form, and a long set of private flags and
' strings. Every field gets its initial value when an instance is constructed, and this happens
' before the constructor body calls InitializeComponent, so the connection object and the copied
' dashboard values already exist when the designer-built controls are created. Most flags start
' False and most strings start empty. Disposal releases the form's component container and then
' always hands off to the base Form.
Partial Public Class PrintSettingsForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Evaluated once per form instance during construction. The next line builds its connection
    ''' from this value, so this field must stay declared above it, because VB runs field
    ''' initializers in declaration order.
    ''' </summary>
    Private _connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Only creates the connection object from the string above. Constructing a SqlCeConnection
    ''' does not open it, so any code that uses it has to open it first.
    ''' </summary>
    Private _connection As New SqlServerCe.SqlCeConnection(_connectionString)
    Private _isLoaded As Boolean = False
    Private _hasPendingTaskOne As Boolean = False
    Private _hasPendingTaskTwo As Boolean = False
    Private _taxationPending As Boolean = False
    Private _hasPendingTaskThree As Boolean = False
    Private _hasPendingTaskFour As Boolean = False
    Private _hasPendingTaskFive As Boolean = False
    Private _hasPendingTaskSix As Boolean = False
    Private _configChanged As Boolean = False
    ''' <summary>
    ''' Reading My.Forms.DashboardForm goes through the project's default form instance, which VB
    ''' creates on first access if it does not exist yet. The strings are copied here at
    ''' construction, so if the dashboard's fields are reassigned later, this field and the footer
    ''' below keep the old values.
    ''' </summary>
    Private _defaultCaption As String = My.Forms.DashboardForm.Clnt_Logo_Str
    Private _defaultFooter As String = My.Forms.DashboardForm.Clnt_Nm_Str
    ''' <summary>
    ''' A Boolean that starts False paired with a string that starts empty. Many later fields follow
    ''' the same pairing, for example _invoiceMechanismExists with _invoiceMechanism and
    ''' _documentSignatoryExists with _documentSignatory.
    ''' </summary>
    Private _defaultUomSet As Boolean = False
    Private _defaultUom As String = String.Empty
    Private _isOption11 As Boolean = False
    Private _virtualAssistantSet As Boolean = False
    Private _isOption13 As Boolean = False
    Private _isOption14 As Boolean = False
    Private _isOption15 As Boolean = False
    Private _batchExpiryFlag As Boolean = False
    Private _batchExpiryEnabled As Boolean = False
    Private _negativeSaleEnabled As Boolean = False
    Private _appUploadEnabled As Boolean = False
    Private _isOption20 As Boolean = False
    Private _inventoryIdentifier As String = String.Empty
    Private _inventoryValuationSet As Boolean = False
    Private _valuationMethod As String = String.Empty
    Private _manufacturingSet As Boolean = False
    Private _isOption27 As Boolean = False
    Private _isOption28 As Boolean = False
    Private _quickItemAddEnabled As Boolean = False
    Private _confirmationFlag As Boolean = False
    Private _confirmationEnabled As Boolean = False
    Private _enquiryFlag As Boolean = False
    Private _enquiryEnabled As Boolean = False
    Private _isOption30 As Boolean = False
    Private _isOption31 As Boolean = False
    Private _imeiFlag As Boolean = False
    Private _isOption33 As Boolean = False
    Private _deletePasscodeSet As Boolean = False
    Private _warrantySet As Boolean = False
    Private _warrantyEnabled As Boolean = False
    Private _isOption37 As Boolean = False
    Private _isOption38 As Boolean = False
    ''' <summary>
    ''' One of the few flags that starts True rather than False, together with _showDeliveryPrice
    ''' and _printDueDate. A fresh instance treats these three as on until other code assigns them.
    ''' </summary>
    Private _isOption39 As Boolean = True
    Private _invoiceMechanismExists As Boolean = False
    Private _invoiceMechanism As String = String.Empty
    Private _quickAdd As Boolean = False
    Private _showImageExists As Boolean = False
    Private _isOption43 As Boolean = False
    Private _qtyDecimalAllowed As Boolean = False
    Private _salePriceChangeExists As Boolean = False
    Private _isOption46 As Boolean = False
    Private _isOption47 As Boolean = False
    Private _isOption48 As Boolean = False
    Private _roundoffTotal As Boolean = False
    Private _salePriceTaxExclude As Boolean = False
    Private _creditLimitAction As String = String.Empty
    Private _billingInvoiceType As String = String.Empty
    Private _invoiceTypeOptional As String = String.Empty
    Private _productSearchBy As String = String.Empty
    Private _saleLinking As String = String.Empty
    Private _canChangeLinking As Boolean = False
    Private _autosaveDelTermsExists As Boolean = False
    Private _autosaveDelTerms As Boolean = False
    Private _priceFromPurchaseExists As Boolean = False
    Private _fourthToggleOn As Boolean = False
    Private _isOption56 As Boolean = False
    Private _fifthToggleOn As Boolean = False
    Private _sameSerialAction As String = String.Empty
    Private _lastFivePurchasePrices As Boolean = False
    Private _lastFivePurchaseExists As Boolean = False
    Private _lastFiveSalePrices As Boolean = False
    Private _isOption61 As Boolean = False
    Private _eighthToggleOn As Boolean = False
    Private _availableSerialsExists As Boolean = False
    Private _cessIsUpdate As Boolean = False
    Private _cessEnabled As Boolean = False
    Private _hasShippingCessRate As Boolean = False
    Private _shippingCessRateText As String = String.Empty
    Private _apparelLimitIsUpdate As Boolean = False
    Private _apparelGstLimit As String = String.Empty
    Private _apparelPercentIsUpdate As Boolean = False
    Private _apparelGstPercent As String = String.Empty
    Private _footwearLimitIsUpdate As Boolean = False
    Private _footwearGstLimit As String = String.Empty
    Private _footwearPercentIsUpdate As Boolean = False
    Private _footwearGstPercent As String = String.Empty
    Private _hasTaxChangeSetting As Boolean = False
    Private _taxChangeEnabled As Boolean = False
    Private _eWayBillEnabled As Boolean = False
    Private _eWayBillIsUpdate As Boolean = False
    Private _eInvoiceEnabled As Boolean = False
    Private _eInvoiceIsUpdate As Boolean = False
    Private _tcsEnabled As Boolean = False
    Private _hasTcsSetting As Boolean = False
    Private _quotationSeq As String = String.Empty
    Private _quotationIdFormat As String = String.Empty
    Private _proformaInvSeq As String = String.Empty
    Private _proformaInvIdFormat As String = String.Empty
    Private _taxInvoiceSeq As String = String.Empty
    Private _taxInvoiceNoFormat As String = String.Empty
    Private _billSeq As String = String.Empty
    Private _billIdFormat As String = String.Empty
    Private _receiptNoSeq As String = String.Empty
    Private _receiptNoFormat As String = String.Empty
    Private _invoiceNoFormat As String = String.Empty
    Private _invoiceSeq As String = String.Empty
    Private _delNoteIdFormat As String = String.Empty
    Private _delNoteSeq As String = String.Empty
    Private _saleReturnIdFormat As String = String.Empty
    Private _saleReturnSeq As String = String.Empty
    Private _saleOrderIdFormat As String = String.Empty
    Private _saleOrderSeq As String = String.Empty
    Private _a4RowExists As Boolean = False
    Private _hasPosPrinter As Boolean = False
    Private _barcodeRowExists As Boolean = False
    Private _hasZplPrinter As Boolean = False
    Private _clientDueOnInvoice As Boolean = False
    Private _amountPaidConfigExists As Boolean = False
    Private _showAmountPaid As Boolean = False
    Private _isOption86 As Boolean = False
    Private _enableMrpDiscount As Boolean = False
    Private _isOption88 As Boolean = False
    Private _showSoldByStaff As Boolean = False
    Private _mrpColumnConfigExists As Boolean = False
    Private _showMrpColumn As Boolean = False
    Private _docPrintTypeConfigExists As Boolean = False
    Private _showDocPrintType As Boolean = False
    Private _isOption94 As Boolean = False
    Private _printDescription As Boolean = False
    Private _mobileNumberConfigExists As Boolean = False
    Private _printMobileNumber As Boolean = False
    Private _deliveryPriceConfigExists As Boolean = False
    Private _showDeliveryPrice As Boolean = True
    Private _dueDateRowExists As Boolean = False
    Private _printDueDate As Boolean = True
    Private _printInvoiceType As String = String.Empty
    Private _directPrint As Boolean = False
    Private _watermarkText As String = String.Empty
    Private _hasPaymentReceiptConfig As Boolean = False
    Private _printPaymentReceipt As Boolean = False
    Private _hasZplBarcodeConfig As Boolean = False
    ''' <summary>
    ''' The paper size defaults to the string "A4" instead of empty, so it is the one text setting
    ''' that is non-empty on a new instance before anything assigns it.
    ''' </summary>
    Private _paperSize As String = "A4"
    Private _documentSignatoryExists As Boolean = False
    Private _documentSignatory As String = String.Empty
    Private _hasPosInvoiceConfig As Boolean = False
    Private _isOption108 As Boolean = False
    Private _hasMultilangConfig As Boolean = False
    Private _multilangItemName As Boolean = False
    Private _hasInvoiceCountCounter As Boolean = False
    Private _invoiceCountCounter As String = String.Empty
    Private _hasInvoiceCountClient As Boolean = False
    Private _invoiceClientCounter As String = String.Empty
    Private _hasInvoiceItemGroup As Boolean = False
    Private _exportFileName As String = String.Empty
    Private _hasTaKotConfig As Boolean = False
    Private _printTaKot As Boolean = False
    Private _hasRestroTokenConfig As Boolean = False
    Private _printRestroToken As Boolean = False
    ''' <summary>
    ''' The Decimal total and the Integer count below both start at zero for each new form instance,
    ''' because they are fields rather than shared values.
    ''' </summary>
    Private _totalAmount As Decimal = 0
    Private _isOption118 As Boolean = False
    Private _countValue As Integer = 0
    Private _lookupKey As String = "<SECRET_KEY>"

    ''' <summary>
    ''' The field initializers above, including the connection and the dashboard copies, have
    ''' already run when this body starts. As a result, InitializeComponent and any handlers it
    ''' wires up can read them.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' DebuggerNonUserCode marks this method as non-user code, so a debugger using Just My Code
    ''' steps over it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose call (disposing True) and only
            ' when the container exists. On the finalizer path (disposing False), other managed
            ' objects may already have been finalized, so they are left untouched.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' This sits in Finally so the base Form still releases its window handle and resources
            ' even if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
