' Declares the state of a Windows Forms window for recording indirect expenses, with a SQL Server
' Compact connection, a set of running decimal totals and flags for editing, saving and tax mode.
' Field initializers run in declaration order when an instance is constructed, before the
' constructor body calls InitializeComponent. The constructor and Dispose follow the designer
' pattern: components are built on creation and released when the form is disposed. Control fields
' inside the #If False block are not compiled.
Imports System.Data.SqlServerCe

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class IndirectExpenseForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

#If False Then
    ''' <summary>
    ''' The #If False condition is constant, so the compiler skips every declaration from here to
    ''' #End If. None of these WithEvents control fields exist through this block, and editing or
    ''' reordering them has no effect on the built form.
    ''' </summary>
    Friend WithEvents _remarksGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _remarksBox As System.Windows.Forms.TextBox
    Friend WithEvents _balanceGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _balanceBox As System.Windows.Forms.TextBox
    Friend WithEvents _balanceLabel As System.Windows.Forms.Label
    Friend WithEvents _paidAmountBox As System.Windows.Forms.TextBox
    Friend WithEvents _paidAmountLabel As System.Windows.Forms.Label
    Friend WithEvents _transactionIdBox As System.Windows.Forms.TextBox
    Friend WithEvents _transactionIdLabel As System.Windows.Forms.Label
    Friend WithEvents _paymentModeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _paymentModeLabel As System.Windows.Forms.Label
    Friend WithEvents _descriptionLabel As System.Windows.Forms.Label
    Friend WithEvents _productDescriptionBox As System.Windows.Forms.TextBox
    Friend WithEvents _productDescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents _itemBox As System.Windows.Forms.TextBox
    Friend WithEvents _amountErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents _cessCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _productDiscountBox As System.Windows.Forms.TextBox
    Friend WithEvents _productDiscountLabel As System.Windows.Forms.Label
    Friend WithEvents _shippingAmountBox As System.Windows.Forms.TextBox
    Friend WithEvents _itemTaxCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _itemTaxLabel As System.Windows.Forms.Label
    Friend WithEvents _taxPercentLabel As System.Windows.Forms.Label
    Friend WithEvents _shippingAmountLabel As System.Windows.Forms.Label
    Friend WithEvents _bottomPanel As System.Windows.Forms.Panel
    Friend WithEvents _saveButton As System.Windows.Forms.Button
    Friend WithEvents _toolTip As System.Windows.Forms.ToolTip
    Friend WithEvents _printButton As System.Windows.Forms.Button
    Friend WithEvents _calcButton As System.Windows.Forms.Button
    Friend WithEvents _reminderButton As System.Windows.Forms.Button
    Friend WithEvents _shippingTaxErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents _shippingTaxCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _unitOfMeasureCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _deliveryGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _deliveryTermsBox As System.Windows.Forms.TextBox
    Friend WithEvents _itemsList As System.Windows.Forms.ListBox
    Friend WithEvents _layoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _detailGridView As System.Windows.Forms.DataGridView
    Friend WithEvents _firstGridColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _amountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _shippingCheck As System.Windows.Forms.CheckBox
    Friend WithEvents _unitErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents _deliveryLabel As System.Windows.Forms.Label
    Friend WithEvents _purchaseDateLabel As System.Windows.Forms.Label
    Friend WithEvents _priceLabel As System.Windows.Forms.Label
    Friend WithEvents _addButton As System.Windows.Forms.Button
    Friend WithEvents _purchasePriceBox As System.Windows.Forms.TextBox
    Friend WithEvents _stateErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents _headerLabel As System.Windows.Forms.Label
    Friend WithEvents _vendorCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _stateCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _stateLabel As System.Windows.Forms.Label
    Friend WithEvents _clientGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _mobileBox As System.Windows.Forms.TextBox
    Friend WithEvents _clientErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents _clientNameMandatoryLabel As System.Windows.Forms.Label
    Friend WithEvents _clientNameLabel As System.Windows.Forms.Label
    Friend WithEvents _mobileLabel As System.Windows.Forms.Label
    Friend WithEvents _typeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _dateCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents _dateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents _billNoCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents _billDateLabel As System.Windows.Forms.Label
    Friend WithEvents _amountLabel As System.Windows.Forms.Label
    Friend WithEvents _paymentModeLabel2 As System.Windows.Forms.Label
    Friend WithEvents _productErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents _purchasePriceErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents _quantityErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents _label12 As System.Windows.Forms.Label
    Friend WithEvents _label11 As System.Windows.Forms.Label
    Friend WithEvents _expenseGrid As System.Windows.Forms.DataGridView
    Friend WithEvents _totalPriceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _discountLabel As System.Windows.Forms.Label
    Friend WithEvents _label7 As System.Windows.Forms.Label
    Friend WithEvents _quantityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label6 As System.Windows.Forms.Label
    Friend WithEvents _shippingErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents _itemGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _deleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _modifyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _contextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _billNoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _billNoLabel As System.Windows.Forms.Label
    Friend WithEvents _expenseCategoryComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _categoryLabel As System.Windows.Forms.Label
    Friend WithEvents _expenseTypeLabel As System.Windows.Forms.Label
    Friend WithEvents _expenseTypeErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents _poOrderTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label14 As System.Windows.Forms.Label
    Friend WithEvents _hsnLabel As System.Windows.Forms.Label
    Friend WithEvents _hsnTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _serialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _sessionColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _quantityColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _uomColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _purchasePriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _discountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _gstRateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _cessColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _totalPriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
#End If

    ''' <summary>
    ''' Read once per form instance, during construction, so a later change to the configured
    ''' connection string reaches only forms created afterwards.
    ''' </summary>
    Dim _connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' VB runs field initializers in textual order, so this line relies on _connectionString above
    ''' it already being set. If it were moved above that line, the connection would be built with
    ''' Nothing. The connection is created here but not opened, and each form instance owns its own.
    ''' </summary>
    Dim _connection As New SqlCeConnection(_connectionString)
    Dim _currentItemName As String = String.Empty
    Dim _currentClientName As String = String.Empty
    ''' <summary>
    ''' Friend makes this readable and writable by other code in the same assembly. It starts as
    ''' String.Empty rather than Nothing, so comparing it with "" works before any client is chosen.
    ''' </summary>
    Friend SelectedClientId As String = String.Empty
    Dim _editingItemCode As String = String.Empty
    Dim _currentState As String = String.Empty
    Dim _hasSaved As Boolean = False
    Dim _isEditing As Boolean = False
    ''' <summary>
    ''' An Integer flag that starts at 0. Nothing in this file assigns it another value.
    ''' </summary>
    Dim _docTaxMethod As Integer = 0
    ''' <summary>
    ''' Starts as an empty DataTable with no columns. Any code that adds rows must define the
    ''' columns first, or the add fails.
    ''' </summary>
    Friend ItemsTable As New DataTable
    ''' <summary>
    ''' Defaults to 0, which is also a valid index for the first row, so this value alone cannot
    ''' tell "no selection" apart from "first row selected".
    ''' </summary>
    Friend SelectedRowIndex As Integer = 0
    ''' <summary>
    ''' Unlike the neighbouring string fields, this one has no initializer and stays Nothing until
    ''' assigned. VB's = operator treats Nothing as equal to "", but a member call such as .Length
    ''' or .Trim on it would throw.
    ''' </summary>
    Friend BillNumber As String
    Friend VendorName As String = String.Empty
    Friend IsSaved As Boolean = False
    Friend SelectedTaxType As String = String.Empty
    Dim _tempTable As New DataTable
    ''' <summary>
    ''' These totals use Decimal, so sums of currency amounts such as 0.10 + 0.20 come out as
    ''' exactly 0.30 instead of picking up binary rounding error. Every total starts at 0 for a new
    ''' form.
    ''' </summary>
    Dim _itemTotal As Decimal = 0
    Dim _advanceAmount As Decimal = 0
    Dim _shippingAmount As Decimal = 0
    Dim _grandTotal As Decimal = 0
    Dim _cessTotal As Decimal = 0
    Dim _cgstTotal As Decimal = 0
    Dim _paidTotal As Decimal = 0
    Dim _balanceTotal As Decimal = 0
    Dim _cessTotal2 As Decimal = 0
    Dim _clientState As String = String.Empty
    Dim _supplierAddress As String = String.Empty
    Dim _supplierGstin As String = String.Empty
    ''' <summary>
    ''' The only Boolean field here that starts True, so a new form assumes the intra-state case
    ''' until code sets it otherwise.
    ''' </summary>
    Dim _isIntraState As Boolean = True
    Dim _isClosed As Boolean = False
    Dim _isCalculating As Boolean = False
    Dim _deliveryTermsText As String = String.Empty
    Dim _hasShipping As Boolean = False
    Dim _isTaxIncluded As Boolean = False
    Dim _isDirty As Boolean = False
    Dim _uomText As String = String.Empty
    ''' <summary>
    ''' Status text starts as the literal "OPEN" for every new instance.
    ''' </summary>
    Dim _purchaseStatus As String = "OPEN"
    ''' <summary>
    ''' Copies Defaults.DefaultDiscount once, at construction, so a later change to that default
    ''' does not update a form that is already open.
    ''' </summary>
    Dim _defaultCessRate As String = Defaults.DefaultDiscount
    Dim _detailsTable As New DataTable
    ''' <summary>
    ''' Uses the default string comparer, so keys are matched ordinally and case-sensitively.
    ''' Calling Add with a key that is already present throws ArgumentException, while assigning
    ''' through the indexer overwrites the value.
    ''' </summary>
    Dim _itemCache As New Dictionary(Of String, String)
    Dim _isSearching As Boolean = False
    Dim _hasProducts As Boolean = False
    Dim _itemTaxListClosed As Boolean = False
    Dim _cessListClosed As Boolean = False

    ''' <summary>
    ''' Field initializers above have already run by the time InitializeComponent is called, so
    ''' designer code can use the connection and tables.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Form cleanup still runs even if disposing the component
        ' container throws.
        Try
            ' disposing is False when the call comes from the finalizer. Managed components are
            ' then left alone, because they may already have been finalized. _components can also
            ' be Nothing if the form never added any components to it.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' Runs last in every path, so the base Form releases its window handle and child
            ' controls after this class's own cleanup.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
