' Defines the window class for a debit note: a Windows Forms form that keeps its own SQL Server
' Compact connection and a large set of fields for client details, invoice identity, money totals
' and validity flags. The connection string is read from BillingData once per form instance when
' the fields initialise, and the connection object is created from it straight away. The
' constructor builds the controls through InitializeComponent. Dispose releases the designer's
' component container before handing off to the base form's cleanup.
Imports System.Data.SqlServerCe

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DebitNoteForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

#If False Then
    Friend WithEvents _productLabel As System.Windows.Forms.Label
    Friend WithEvents _typeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _mainPanel As System.Windows.Forms.Panel
    Friend WithEvents _saveButton As System.Windows.Forms.Button
    Friend WithEvents _hintToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents _printButton As System.Windows.Forms.Button
    Friend WithEvents _calcButton As System.Windows.Forms.Button
    Friend WithEvents _reminderButton As System.Windows.Forms.Button
    Friend WithEvents _modifyParticularMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _contextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _deleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _detailsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _sign3Label As System.Windows.Forms.Label
    Friend WithEvents _mrpTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label8 As System.Windows.Forms.Label
    Friend WithEvents _label5 As System.Windows.Forms.Label
    Friend WithEvents _uomErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents _itemTaxComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _label31 As System.Windows.Forms.Label
    Friend WithEvents _cessComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _cessLabel As System.Windows.Forms.Label
    Friend WithEvents _uomComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _descriptionLabel As System.Windows.Forms.Label
    Friend WithEvents _productDescTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _iconPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents _salePriceErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents _qtyErrorPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents _productErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents _sign1Label As System.Windows.Forms.Label
    Friend WithEvents _label18 As System.Windows.Forms.Label
    Friend WithEvents _sign2Label As System.Windows.Forms.Label
    Friend WithEvents _productDiscountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label32 As System.Windows.Forms.Label
    Friend WithEvents _label9 As System.Windows.Forms.Label
    Friend WithEvents _label12 As System.Windows.Forms.Label
    Friend WithEvents _label10 As System.Windows.Forms.Label
    Friend WithEvents _addButton As System.Windows.Forms.Button
    Friend WithEvents _label11 As System.Windows.Forms.Label
    Friend WithEvents _itemsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents _serialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _sessionColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _serialTagColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _quantityColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _uomColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _purchasePriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _discountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _gstRateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _cessColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _totalPriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _totalPriceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label14 As System.Windows.Forms.Label
    Friend WithEvents _salePriceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label17 As System.Windows.Forms.Label
    Friend WithEvents _label22 As System.Windows.Forms.Label
    Friend WithEvents _quantityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label24 As System.Windows.Forms.Label
    Friend WithEvents _productComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _amountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _dataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _secondaryGrid As System.Windows.Forms.DataGridView
    Friend WithEvents _layoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _clientGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _remarksTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _errorState As System.Windows.Forms.PictureBox
    Friend WithEvents _clientErrorPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents _errorMobile As System.Windows.Forms.PictureBox
    Friend WithEvents _label23 As System.Windows.Forms.Label
    Friend WithEvents _reasonCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _invoiceNoCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _groupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents _label4 As System.Windows.Forms.Label
    Friend WithEvents _label3 As System.Windows.Forms.Label
    Friend WithEvents _label7 As System.Windows.Forms.Label
    Friend WithEvents _clientInfoLabel As System.Windows.Forms.Label
    Friend WithEvents _label2 As System.Windows.Forms.Label
    Friend WithEvents _clientCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _clientGstinTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _stateCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _clientRadio As System.Windows.Forms.RadioButton
    Friend WithEvents _guestRadio As System.Windows.Forms.RadioButton
    Friend WithEvents _label6 As System.Windows.Forms.Label
    Friend WithEvents _mobileTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _clientTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _clientNameMandatoryLabel As System.Windows.Forms.Label
    Friend WithEvents _clientNameLabel As System.Windows.Forms.Label
    Friend WithEvents _label21 As System.Windows.Forms.Label
    Friend WithEvents _addressTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label13 As System.Windows.Forms.Label
    Friend WithEvents _mobileMandatoryLabel As System.Windows.Forms.Label
    Friend WithEvents _label25 As System.Windows.Forms.Label
    Friend WithEvents _datePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents _label1 As System.Windows.Forms.Label
#End If

    ''' <summary>
    ''' Field initialisers run when each form instance is constructed, so every DebitNoteForm asks
    ''' BillingData for the connection string once rather than sharing one value.
    ''' </summary>
    Private _connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Building a SqlCeConnection only stores the connection string and does not open the database,
    ''' so any code that queries through this field must open it first.
    ''' </summary>
    Private _connection As SqlCeConnection = New SqlCeConnection(_connectionString)
    ''' <summary>
    ''' Cached client details start as String.Empty rather than Nothing, so calls such as Trim or
    ''' Length on them cannot throw before a client is chosen.
    ''' </summary>
    Private _clientNameValue As String = String.Empty
    Private _clientMobileValue As String = String.Empty
    Private _clientAddressValue As String = String.Empty
    Private _clientGstinValue As String = String.Empty
    Private _productNameValue As String = String.Empty
    ''' <summary>
    ''' The Friend fields from here on can be read and set by any code in the same assembly, not
    ''' only by this form.
    ''' </summary>
    Friend _invoiceNo As String = String.Empty
    Private _reasonValue As String = String.Empty
    Private _stateValue As String = String.Empty
    ''' <summary>
    ''' Mode flags start False, so a new form begins with neither client mode nor edit mode
    ''' selected.
    ''' </summary>
    Private _isClientMode As Boolean = False
    Private _isEditMode As Boolean = False
    Private _gstMode As Integer = 0
    ''' <summary>
    ''' The DataTable is created with no columns, so a schema must be added before any rows can be
    ''' stored in it.
    ''' </summary>
    Friend _invoiceItems As New DataTable
    Friend _itemCount As Integer = 0
    ''' <summary>
    ''' Unlike the other string fields, this one has no initialiser and starts as Nothing. VB's =
    ''' operator still treats Nothing as equal to "", but calling a member such as Length on it
    ''' would throw.
    ''' </summary>
    Friend _saleDate As String
    Friend _paymentMode As String = String.Empty
    Friend _pendingClientName As String = String.Empty
    Friend _isSaved As Boolean = False
    Friend _invoiceType As String = String.Empty
    ''' <summary>
    ''' This table is also created empty and shares no schema with _invoiceItems.
    ''' </summary>
    Private _taxTable As New DataTable
    ''' <summary>
    ''' The D suffix makes each literal a Decimal, so sums of money stay in base-10 arithmetic. For
    ''' example, 0.1D + 0.2D is exactly 0.3D, whereas Double arithmetic would not give exactly 0.3.
    ''' </summary>
    Private _grossAmount As Decimal = 0D
    Private _discount As Decimal = 0D
    Private _taxableAmount As Decimal = 0D
    Private _grandTotal As Decimal = 0D
    Private _cessAmount As Decimal = 0D
    Private _cgstTotal As Decimal = 0D
    Private _purchasePrice As Decimal = 0D
    Private _igstTotal As Decimal = 0D
    Private _cessTotal As Decimal = 0D
    Private _cessRate As Decimal = 0D
    Private _unitAmount As Decimal = 0D
    Private _totalAmount As Decimal = 0D
    ''' <summary>
    ''' The TCS amount is held as a String, unlike the Decimal totals around it, so it must be
    ''' parsed before it can take part in any arithmetic with them.
    ''' </summary>
    Private _tcsAmount As String = String.Empty
    ''' <summary>
    ''' Defaults to True, so the intra-state case applies until this flag is changed.
    ''' </summary>
    Private _isIntraState As Boolean = True
    Private _isClosing As Boolean = False
    ''' <summary>
    ''' Validity flags start False, so each of these fields counts as invalid until it has been
    ''' checked.
    ''' </summary>
    Private _isQtyValid As Boolean = False
    Private _balanceShown As Boolean = False
    Private _isClientValid As Boolean = False
    Private _clientGstin As String = String.Empty
    Private _clientState As String = String.Empty
    Private _clientNameText As String = String.Empty
    Private _isEditing As Boolean = False
    Private _isNewEntry As Boolean = False
    Private _isReasonValid As Boolean = False
    ''' <summary>
    ''' The date is the exception among the validity flags: it starts True, so an untouched date
    ''' counts as valid.
    ''' </summary>
    Private _isDateValid As Boolean = True
    Private _isUomValid As Boolean = False
    Private _isTaxValid As Boolean = False
    ''' <summary>
    ''' Key fields start empty, which means no row is being edited and no previous invoice key is
    ''' recorded yet.
    ''' </summary>
    Private _editingKey As String = String.Empty
    Private _lastInvoiceKey As String = String.Empty
    Friend _invoiceId As String = String.Empty
    Friend _invoiceNumber As String = String.Empty
    Private _companyName As String = Defaults.DefaultDiscount
    Private _invoiceFormat As String = String.Empty
    Private _paymentTerms As String = String.Empty
    Private _bankDetails As String = String.Empty
    Private _footerText As String = String.Empty
    Private _isPrinted As Boolean = False
    Private _rewardExpirePeriod As String = String.Empty
    Private _filterText As String = String.Empty
    Private _redeemMaxPointPerInvoice As String = String.Empty
    Private _itemTaxName As String = String.Empty
    Private _cessName As String = String.Empty
    Private _uomName As String = String.Empty
    Private _reasonName As String = String.Empty
    Private _stateName As String = String.Empty
    Private _clientIdentifier As String = String.Empty
    Private _earnedClientId As String = String.Empty
    ''' <summary>
    ''' These two flags start False and are set independently, one for the item tax list and one for
    ''' the cess list.
    ''' </summary>
    Private _itemTaxListClosed As Boolean = False
    Private _cessListClosed As Boolean = False
    ''' <summary>
    ''' Starts False, so unit changes are not suppressed until this flag is set.
    ''' </summary>
    Private _suppressUnitChange As Boolean = False
    ''' <summary>
    ''' Round-off starts at zero, which is the right value when the total needs no rounding
    ''' adjustment.
    ''' </summary>
    Private _roundOffAmount As Decimal = 0D

    ''' <summary>
    ''' InitializeComponent must run before any control on the form is used, because the control
    ''' fields stay Nothing until it has created them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this method by default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally ensures the base form is always disposed, even if disposing the
        ' component container throws.
        Try
            ' The container is released only on an explicit Dispose call (disposing = True) and
            ' only if it was ever created. A finalizer call passes False, in which case other
            ' managed objects must not be touched.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' The base Form.Dispose releases the window handle and the child controls, so this
            ' call has to happen on both the disposing and finalizer paths.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
