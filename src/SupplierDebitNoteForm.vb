' Declares the per-instance state of a Windows Forms form backed by an SQL Server Compact
' connection. That state is the connection, in-memory DataTables for items, taxes and a cart, a
' string lookup dictionary, running Decimal totals, and validation and mode flags. Field
' initializers run in declaration order when the form is constructed, before the constructor body
' calls InitializeComponent. The control declarations inside the conditional block are excluded
' from compilation. Dispose releases the components container, if one exists, and then always lets
' the base form finish its own disposal.
Imports System.Data.SqlServerCe

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class SupplierDebitNoteForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

#If False Then
    ''' <summary>
    ''' The constant False excludes every declaration from here to #End If from compilation. None of
    ''' these WithEvents fields exist in the built class from this block, and no Handles clause can
    ''' bind to them through it.
    ''' </summary>
    Friend WithEvents _purchasePriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _gstRateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _cessColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _totalPriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _detailsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _remarksTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _contentPanel As System.Windows.Forms.Panel
    Friend WithEvents _saveButton As System.Windows.Forms.Button
    Friend WithEvents _calcButton As System.Windows.Forms.Button
    Friend WithEvents _reminderButton As System.Windows.Forms.Button
    Friend WithEvents _errorUoMPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents _discountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _label40 As System.Windows.Forms.Label
    Friend WithEvents _label4 As System.Windows.Forms.Label
    Friend WithEvents _itemsListBox As System.Windows.Forms.ListBox
    Friend WithEvents _descriptionLabel As System.Windows.Forms.Label
    Friend WithEvents _productDescTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _itemTaxComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _layoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _dataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents _dataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _amountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _footerLabelA As System.Windows.Forms.Label
    Friend WithEvents _deleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _errorStatePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents _clientErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents _amountErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents _itemTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _barcodeLabel As System.Windows.Forms.Label
    Friend WithEvents _cessComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _footerLabelB As System.Windows.Forms.Label
    Friend WithEvents _footerLabelC As System.Windows.Forms.Label
    Friend WithEvents _productDiscTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _footerLabelD As System.Windows.Forms.Label
    Friend WithEvents _codeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _taggingTextLabel As System.Windows.Forms.Label
    Friend WithEvents _codeRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _taggingRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _uomComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _sign2Label As System.Windows.Forms.Label
    Friend WithEvents _sign1Label As System.Windows.Forms.Label
    Friend WithEvents _footerLabelE As System.Windows.Forms.Label
    Friend WithEvents _helpToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents _footerLabelF As System.Windows.Forms.Label
    Friend WithEvents _errorPurchasePricePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents _errorQuantityPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents _errorProductPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents _contextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _modifyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _footerLabelG As System.Windows.Forms.Label
    Friend WithEvents _billGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _billNoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _footerLabelH As System.Windows.Forms.Label
    Friend WithEvents _footerLabelI As System.Windows.Forms.Label
    Friend WithEvents _vendorComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _stateComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _footerLabelJ As System.Windows.Forms.Label
    Friend WithEvents _mobileTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _clientNameMandatoryLabel As System.Windows.Forms.Label
    Friend WithEvents _clientNameLabel As System.Windows.Forms.Label
    Friend WithEvents _footerLabelK As System.Windows.Forms.Label
    Friend WithEvents _transactionTypeBox As System.Windows.Forms.ComboBox
    Friend WithEvents _itemLabel As System.Windows.Forms.Label
    Friend WithEvents _noteDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents _noteNumberLabel As System.Windows.Forms.Label
    Friend WithEvents _supplierLabel As System.Windows.Forms.Label
    Friend WithEvents _addItemButton As System.Windows.Forms.Button
    Friend WithEvents _uomColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _itemsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _discountLabel As System.Windows.Forms.Label
    Friend WithEvents _taxLabel As System.Windows.Forms.Label
    Friend WithEvents _itemsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents _serialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _sessionColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _quantityColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _totalPriceBox As System.Windows.Forms.TextBox
    Friend WithEvents _totalPriceLabel As System.Windows.Forms.Label
    Friend WithEvents _purchasePriceBox As System.Windows.Forms.TextBox
    Friend WithEvents _purchasePriceLabel As System.Windows.Forms.Label
    Friend WithEvents _quantityLabel As System.Windows.Forms.Label
    Friend WithEvents _quantityBox As System.Windows.Forms.TextBox
    Friend WithEvents _itemNameLabel As System.Windows.Forms.Label
    Friend WithEvents _tcsLabel As System.Windows.Forms.Label
    Friend WithEvents _tcsComboBox As System.Windows.Forms.ComboBox
#End If

    ''' <summary>
    ''' Evaluated once per form instance, during construction, so a connection string changed later
    ''' does not reach an existing form.
    ''' </summary>
    Private _connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Must stay declared after _connectionString because VB runs field initializers in declaration
    ''' order. If the two lines were swapped, the connection would be built from a string that is
    ''' still Nothing. Constructing an SqlCeConnection does not open it.
    ''' </summary>
    Private _sqlConnection As New SqlCeConnection(_connectionString)
    ''' <summary>
    ''' These strings start as String.Empty rather than Nothing, so comparisons and concatenation
    ''' work before any value is assigned.
    ''' </summary>
    Private _pendingItemCode As String = String.Empty
    Private _lastName As String = String.Empty
    Private _debitNoteNo As String = String.Empty
    ''' <summary>
    ''' Friend gives any code in the same assembly read and write access, not just this form.
    ''' </summary>
    Friend _lastBillNo As String = String.Empty
    Private _lastState As String = String.Empty
    Private _lastType As String = String.Empty
    Private _isAdded As Boolean = False
    Private _isLocked As Boolean = False
    Private _savedSequence As Integer = 0
    ''' <summary>
    ''' Created with no columns, so columns have to be defined before rows can be added.
    ''' </summary>
    Friend _itemsTable As New DataTable
    ''' <summary>
    ''' Starts at 0, which is a valid index for the first row rather than a "no selection" marker.
    ''' </summary>
    Friend SelectedRowIndex As Integer = 0
    ''' <summary>
    ''' Unlike the neighbouring strings, this field has no initializer and stays Nothing until
    ''' assigned.
    ''' </summary>
    Friend _selectedItemName As String
    Friend _searchWord As String = String.Empty
    Friend _isNewRecord As Boolean = False
    Friend _selectedGstType As String = String.Empty
    Private _taxTable As New DataTable
    ''' <summary>
    ''' Decimal holds base-10 amounts exactly: 0.1D + 0.2D equals 0.3D, while the same sum in Double
    ''' does not compare equal to 0.3. Every total here starts at zero for a new form.
    ''' </summary>
    Private _subTotal As Decimal = 0D
    Private _discount As Decimal = 0D
    Private _additionalCharges As Decimal = 0D
    Private _grandTotal As Decimal = 0D
    Private _grandTotal2 As Decimal = 0D
    Private _cgstTotal As Decimal = 0D
    Private _amountBeforeTax As Decimal = 0D
    Private _igstTotal As Decimal = 0D
    Private _cessTotal As Decimal = 0D
    Private _purchaseTotal As Decimal = 0D
    Private _taxState As String = String.Empty
    Private _supplierAddress As String = String.Empty
    Private _gstin As String = String.Empty
    ''' <summary>
    ''' Defaults to True until some code sets it otherwise.
    ''' </summary>
    Private _isSameState As Boolean = True
    Private _isClosing As Boolean = False
    Private _isBarcodeMode As Boolean = False
    Private _statusText As String = String.Empty
    ''' <summary>
    ''' These three flags start False, so quantity, price and product all count as invalid until
    ''' code explicitly sets them.
    ''' </summary>
    Private _isQuantityValid As Boolean = False
    Private _isPriceValid As Boolean = False
    Private _isProductValid As Boolean = False
    Private _displayText As String = String.Empty
    ''' <summary>
    ''' A new form instance starts with the status text "OPEN".
    ''' </summary>
    Private _billStatus As String = "OPEN"
    ''' <summary>
    ''' A String field seeded from Defaults.DefaultDiscount at construction. Any conversion to a
    ''' number has to happen where it is used.
    ''' </summary>
    Private _shippingCessRate As String = Defaults.DefaultDiscount
    Private _cartTable As New DataTable
    ''' <summary>
    ''' The default string comparer is ordinal and case-sensitive, so "A" and "a" are separate keys.
    ''' Calling Add with an existing key throws ArgumentException, while assigning through the
    ''' indexer overwrites the value.
    ''' </summary>
    Private _lookupMap As New Dictionary(Of String, String)
    Private _ignoreNextLeave As Boolean = False
    Private _hasProducts As Boolean = False
    Private _itemTaxListClosed As Boolean = False
    Private _cessListClosed As Boolean = False

    ''' <summary>
    ''' VB runs the implicit base constructor and then every field initializer above before this
    ''' body. The connection and tables therefore already exist when InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Marks the method so the debugger steps over it by default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees the base form is disposed even if disposing the container throws.
        Try
            ' When disposing is False the call comes from finalization, and managed objects must
            ' not be touched. The Nothing check covers a form whose container was never created.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' Releases the form's own handle and child controls, whatever happened to the
            ' container above.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
