' Holds the designer-side half of a purchase order form: disposal of the designer's component
' container, the per-instance state the form works from, and a constructor that builds the
' controls. Field initializers run once per instance, in declaration order, after the base Form
' constructor and before InitializeComponent. So the connection string, the SQL Server Compact
' connection object, the empty DataTables and the default discount all exist before any control is
' created. The remaining fields carry order and vendor identity, running money totals, flags for
' loading, editing and validation, and lookup data for the life of one form instance.
Imports System.Data.SqlServerCe

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PurchaseOrderForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Form still releases its own resources even if disposing
        ' the component container throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone; the container is also Nothing when nothing was ever added to it, and the
            ' check skips the call then.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' Must run in every case, so it sits in Finally rather than after the If block.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

#If False Then
    Friend WithEvents VendorGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ValidTillCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents ValidTillPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents StateErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents VendorLabel As System.Windows.Forms.Label
    Friend WithEvents VendorComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents StateComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents StateLabel As System.Windows.Forms.Label
    Friend WithEvents MobileTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ClientErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ClientNameMandatoryLabel As System.Windows.Forms.Label
    Friend WithEvents ClientNameLabel As System.Windows.Forms.Label
    Friend WithEvents ClientLabel As System.Windows.Forms.Label
    Friend WithEvents TypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TypeLabel As System.Windows.Forms.Label
    Friend WithEvents MobileLabel As System.Windows.Forms.Label
    Friend WithEvents DatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents ModifyParticularMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTipHelper As System.Windows.Forms.ToolTip
    Friend WithEvents GridContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CodeGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents CodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TaggingTextLabel As System.Windows.Forms.Label
    Friend WithEvents CodeRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents TaggingRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents UomComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Sign2Label As System.Windows.Forms.Label
    Friend WithEvents Sign1Label As System.Windows.Forms.Label
    Friend WithEvents UomLabel As System.Windows.Forms.Label
    Friend WithEvents SerialLabel As System.Windows.Forms.Label
    Friend WithEvents PurchasePriceErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents QuantityErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ProductErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ProductCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents QuantityLabel As System.Windows.Forms.Label
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents PurchasePriceLabel As System.Windows.Forms.Label
    Friend WithEvents ItemsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents TotalPriceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TotalPriceLabel As System.Windows.Forms.Label
    Friend WithEvents PurchasePriceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DiscountLabel As System.Windows.Forms.Label
    Friend WithEvents GstRateLabel As System.Windows.Forms.Label
    Friend WithEvents QuantityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ItemLabel As System.Windows.Forms.Label
    Friend WithEvents ProductComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ShippingErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents DocRefErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents txtref As System.Windows.Forms.TextBox
    Friend WithEvents ShippingAmountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ShippingCurrencyLabel As System.Windows.Forms.Label
    Friend WithEvents ReferenceComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ReferenceCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ShippingCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PrintButton As System.Windows.Forms.Button
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents PaymentsGrid As DataGridView
    Friend WithEvents MainLayoutPanel As TableLayoutPanel
    Friend WithEvents RemarksTextBox As TextBox
    Friend WithEvents DeliveryTermsGroupBox As GroupBox
    Friend WithEvents DeliveryTermsTextBox As TextBox
    Friend WithEvents PaymentGroupBox As GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents BalanceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BalanceLabel As System.Windows.Forms.Label
    Friend WithEvents Sign3Label As System.Windows.Forms.Label
    Friend WithEvents PaidAmountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PaidAmountLabel As System.Windows.Forms.Label
    Friend WithEvents TransactionIdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TransactionIdLabel As System.Windows.Forms.Label
    Friend WithEvents PaymentModeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents PaymentModeLabel As System.Windows.Forms.Label
    Friend WithEvents CessComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CessCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents ProductDiscountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ProductDiscountCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents AmountErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents DocumentStatusLabel As System.Windows.Forms.Label
    Friend WithEvents ShippingTaxComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ShippingTaxErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents Sign4Label As System.Windows.Forms.Label
    Friend WithEvents BarcodeLabel As System.Windows.Forms.Label
    Friend WithEvents ItemsListBox As System.Windows.Forms.ListBox
    Friend WithEvents ItemTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ItemTaxComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ItemTaxLabel As System.Windows.Forms.Label
    Friend WithEvents AddItemLinkLabel As LinkLabel
    Friend WithEvents DescriptionLabel As Label
    Friend WithEvents ProductDescriptionTextBox As TextBox
    Friend WithEvents SerialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SessionColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantityColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UomColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PurchasePriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DiscountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GSTRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cess As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btncalc As System.Windows.Forms.Button
    Friend WithEvents btnreminder As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Amount As DataGridViewTextBoxColumn
    Friend WithEvents Label4 As Label
    Friend WithEvents lblshippingamt As Label
    Friend WithEvents lbltaxpercent As Label
    Friend WithEvents lblreferencetype As Label
    Friend WithEvents lbldocumentno As Label
    Friend WithEvents LinkLowStockItems As LinkLabel
    Friend WithEvents DataGridViewTransactions As DataGridView
    Friend WithEvents PurchaseDate As DataGridViewTextBoxColumn
    Friend WithEvents TransactionColumnThree As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents ErrorUoM As PictureBox
    Friend WithEvents Label40 As Label
#End If

    ''' <summary>
    ''' Initializers run top to bottom, so this string must be declared before _connection; if the
    ''' two lines were swapped, the connection would be built while this field was still Nothing.
    ''' </summary>
    Private _connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Constructing a SqlCeConnection only stores the connection string and does not open the
    ''' database, so creating the form does no database work by itself; each form instance gets its
    ''' own connection object.
    ''' </summary>
    Private _connection As New SqlCeConnection(_connectionString)
    ''' <summary>
    ''' Query, filter and search text start empty rather than Nothing, so string operations on them
    ''' are valid before anything assigns them.
    ''' </summary>
    Private _queryText As String = String.Empty
    Private _filterText As String = String.Empty
    Private _searchText As String = String.Empty
    ''' <summary>
    ''' Three declarations share this line through the colon separator; only OrderNumber is Friend,
    ''' and the vendor and product selections stay Private.
    ''' </summary>
    Friend OrderNumber As String = String.Empty : Private _selectedVendor As String = String.Empty : Private _selectedProduct As String = String.Empty
    ''' <summary>
    ''' Both flags start False, so a new form counts as neither loading nor editing until code sets
    ''' them.
    ''' </summary>
    Private _isLoading As Boolean = False
    Private _isEditing As Boolean = False
    Private _rowCount As Integer = 0
    ''' <summary>
    ''' Starts as an empty DataTable with no columns or rows; its structure is not defined in this
    ''' part of the class.
    ''' </summary>
    Friend ItemsTable As New DataTable
    ''' <summary>
    ''' SelectedRowIndex starts at 0, and OrderId has no initializer, so it starts as Nothing rather
    ''' than an empty string. VB's = operator treats Nothing and "" as equal, but calling a member
    ''' such as .Length on Nothing throws.
    ''' </summary>
    Friend SelectedRowIndex As Integer : Friend OrderId As String : Friend _entryMode As String = String.Empty
    ''' <summary>
    ''' False until something marks the order as saved, so a freshly opened form reports an unsaved
    ''' order.
    ''' </summary>
    Friend _isSaved As Boolean = False
    Friend VendorCode As String = String.Empty
    Private _productTable As New DataTable
    ''' <summary>
    ''' Decimal fields without initializers start at 0, so every total here reads 0 before any item
    ''' or charge is added, and money sums avoid binary floating-point rounding.
    ''' </summary>
    Private _subTotal, _discountTotal, ShippingCharge, GrandTotal, _taxTotal As Decimal
    ''' <summary>
    ''' Tax component totals also default to 0 and use Decimal for the same exact-sum reason as the
    ''' totals above.
    ''' </summary>
    Private _cgstTotal, _sgstTotal, _igstTotal, CessTotal As Decimal
    ''' <summary>
    ''' Previous state, address and state code all start empty, so a first comparison against a
    ''' selected state finds no earlier value to match.
    ''' </summary>
    Private _previousState As String = String.Empty : Private _address As String = String.Empty : Private _stateCode As String = String.Empty

    ''' <summary>
    ''' Same-state starts True while the modified and reference-required flags start False; a new
    ''' form therefore begins in the same-state case with nothing changed and no reference demanded.
    ''' </summary>
    Private _isSameTaxState As Boolean = True : Private _isModified As Boolean = False : Private _isReferenceRequired As Boolean = False
    ''' <summary>
    ''' All reference, shipping and cess flags start False and the reference type empty, so none of
    ''' those options is active until code turns it on.
    ''' </summary>
    Private _referenceType As String = String.Empty : Private _isReferenceLoaded As Boolean = False : Private _isShippingApplicable As Boolean = False : Private _isCessApplicable As Boolean = False
    Private _productName As String = String.Empty
    ''' <summary>
    ''' Every new form instance starts with the document status OPEN.
    ''' </summary>
    Private _documentStatus As String = "OPEN"
    ''' <summary>
    ''' Read from Defaults once, when the form is constructed; a later change to
    ''' Defaults.DefaultDiscount does not reach a form that already exists.
    ''' </summary>
    Private _defaultDiscount As String = Defaults.DefaultDiscount

    ''' <summary>
    ''' Empty table created per instance; no columns are defined here.
    ''' </summary>
    Private _lowStockTable As New DataTable

    ''' <summary>
    ''' Uses the default string comparer, which is case-sensitive and ordinal, so "Kg" and "KG"
    ''' would be two separate keys.
    ''' </summary>
    Private _uomMap As New Dictionary(Of String, String)

    ''' <summary>
    ''' Both flags start False, so a new form assumes an existing vendor and no loaded products.
    ''' </summary>
    Private _isNewVendor As Boolean = False : Private _hasProducts As Boolean = False
    ''' <summary>
    ''' Both start False; the validating flag gives code a way to tell when a validation pass is
    ''' already underway.
    ''' </summary>
    Private _itemTaxListClosed As Boolean = False : Private _isValidating As Boolean = False
    ''' <summary>
    ''' Fixed key text kept in a field so every use of it refers to the same value.
    ''' </summary>
    Private _itemSupplierKey As String = "PURCHASEITEMSUPPLIER"

    ''' <summary>
    ''' By the time InitializeComponent runs, every field initializer above has already run, so the
    ''' connection, tables and defaults are in place before the controls are created and wired.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
