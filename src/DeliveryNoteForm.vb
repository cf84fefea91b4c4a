' Holds the form-level state for a delivery note form: a SQL Server Compact connection, string
' fields for the document, client and item, DataTables for items, taxes and active items, and
' Decimal running totals. Instance field initializers run first, in declaration order, when the
' form is created. The constructor then resets the string fields to empty and calls
' InitializeComponent to build the controls. Dispose releases the component container and then
' always hands off to the base Form's Dispose.
Imports System.Data.SqlServerCe
Imports System.Data.OleDb
Imports CefSharp
Imports CefSharp.WinForms
Imports System.Web.HttpUtility
Imports AutoUpdaterDotNET
Imports System.ComponentModel
Imports System.Data
Imports DevExpress.XtraGrid
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class DeliveryNoteForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#If False Then
    ''' <summary>
    ''' Because the condition is the constant False, none of these declarations is compiled, so
    ''' adding, renaming or editing entries here has no effect on the built form while the block
    ''' stays under this directive.
    ''' </summary>
    Friend WithEvents btndiscountcal As System.Windows.Forms.PictureBox
    Friend WithEvents _salePriceCalPicture As System.Windows.Forms.PictureBox
    Friend WithEvents _priceInfoLabel As System.Windows.Forms.Label
    Friend WithEvents _codeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents lbltaggingtext As System.Windows.Forms.Label
    Friend WithEvents _codeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents _pictureBoxSeven As System.Windows.Forms.PictureBox
    Friend WithEvents rbtagging As System.Windows.Forms.RadioButton
    Friend WithEvents ErrorSalePrice As System.Windows.Forms.PictureBox
    Friend WithEvents _errorQtyPicture As System.Windows.Forms.PictureBox
    Friend WithEvents _errorProductPicture As System.Windows.Forms.PictureBox
    Friend WithEvents _sign1Label As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblsign2 As System.Windows.Forms.Label
    Friend WithEvents _referenceComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _productDiscountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _layoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _secondGrid As System.Windows.Forms.DataGridView
    Friend WithEvents btnprint As System.Windows.Forms.Button
    Friend WithEvents _toolTip As System.Windows.Forms.ToolTip
    Friend WithEvents _saveButton As System.Windows.Forms.Button
    Friend WithEvents _label29 As System.Windows.Forms.Label
    Friend WithEvents _label9 As System.Windows.Forms.Label
    Friend WithEvents _label12 As System.Windows.Forms.Label
    Friend WithEvents _addButton As System.Windows.Forms.Button
    Friend WithEvents _referenceCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _label32 As System.Windows.Forms.Label
    Friend WithEvents _label24 As System.Windows.Forms.Label
    Friend WithEvents _documentRefErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents _deleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _modifyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _contextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _errorStatePicture As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorClient As System.Windows.Forms.PictureBox
    Friend WithEvents _typeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _label13 As System.Windows.Forms.Label
    Friend WithEvents _errorMobilePicture As System.Windows.Forms.PictureBox
    Friend WithEvents _mobileMandatoryLabel As System.Windows.Forms.Label
    Friend WithEvents _label3 As System.Windows.Forms.Label
    Friend WithEvents _label25 As System.Windows.Forms.Label
    Friend WithEvents _firstLabel As System.Windows.Forms.Label
    Friend WithEvents _deliveryTermsTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _remarksTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _addressTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _datePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents _groupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _unitComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _descriptionLabel As System.Windows.Forms.Label
    Friend WithEvents _productDescTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents _firstGrid As System.Windows.Forms.DataGridView
    Friend WithEvents _totalPriceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _fourteenthLabel As System.Windows.Forms.Label
    Friend WithEvents _salePriceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label17 As System.Windows.Forms.Label
    Friend WithEvents _label22 As System.Windows.Forms.Label
    Friend WithEvents txtqty As System.Windows.Forms.TextBox
    Friend WithEvents _label23 As System.Windows.Forms.Label
    Friend WithEvents _clientRadio As System.Windows.Forms.RadioButton
    Friend WithEvents _shippingAmountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _clientGstinTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _clientGstinLabel As System.Windows.Forms.Label
    Friend WithEvents cmbstate As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents _validTillPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents _clientLabel As System.Windows.Forms.Label
    Friend WithEvents _clientComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _guestRadio As System.Windows.Forms.RadioButton
    Friend WithEvents _label6 As System.Windows.Forms.Label
    Friend WithEvents _mobileTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _clientTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _clientNameMandatoryLabel As System.Windows.Forms.Label
    Friend WithEvents _clientNameLabel As System.Windows.Forms.Label
    Friend WithEvents _label21 As System.Windows.Forms.Label
    Friend WithEvents _referenceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _shippingCurrLabel As System.Windows.Forms.Label
    Friend WithEvents _shippingCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _groupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents _shippingErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents _groupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents _priceSelectLink As LinkLabel
    Friend WithEvents _cessComboBox As ComboBox
    Friend WithEvents _cessLabel As Label
    Friend WithEvents _discPercentSignLabel As Label
    Friend WithEvents _discountAllTextBox As TextBox
    Friend WithEvents _applyDiscountCheckBox As CheckBox
    Friend WithEvents _shippingTaxErrorIcon As PictureBox
    Friend WithEvents _shippingTaxComboBox As ComboBox
    Friend WithEvents _itemsListBox As ListBox
    Friend WithEvents _itemTextBox As TextBox
    Friend WithEvents _itemTaxComboBox As ComboBox
    Friend WithEvents _itemTaxLabel As Label
    Friend WithEvents _actionPanel As Panel
    Friend WithEvents _calcButton As Button
    Friend WithEvents _reminderButton As Button
    Friend WithEvents _itemColumn As DataGridViewTextBoxColumn
    Friend WithEvents _amountColumn As DataGridViewTextBoxColumn
    Friend WithEvents lbldiscpercent As Label
    Friend WithEvents _referenceTypeLabel As Label
    Friend WithEvents lbldocumentno As Label
    Friend WithEvents lblshippingamt As Label
    Friend WithEvents lbltaxpercent As Label
    Friend WithEvents _transactionsGrid As DataGridView
    Friend WithEvents lblbarcode As Label
    Friend WithEvents _discAmtLabel As Label
    Friend WithEvents lbldiscallsign As Label
    Friend WithEvents _discAllAmtTextBox As TextBox
    Friend WithEvents lbldiscountor As Label
    Friend WithEvents SerialNo As DataGridViewTextBoxColumn
    Friend WithEvents Session As DataGridViewTextBoxColumn
    Friend WithEvents Quantity As DataGridViewTextBoxColumn
    Friend WithEvents UoM As DataGridViewTextBoxColumn
    Friend WithEvents PurchasePriceColumn As DataGridViewTextBoxColumn
    Friend WithEvents DiscountColumn As DataGridViewTextBoxColumn
    Friend WithEvents GSTRate As DataGridViewTextBoxColumn
    Friend WithEvents Cess As DataGridViewTextBoxColumn
    Friend WithEvents TotalPrice As DataGridViewTextBoxColumn
    Friend WithEvents UnitSignLabel As Label
    Friend WithEvents MrpTextBox As TextBox
    Friend WithEvents MrpLabel As Label
    Friend WithEvents UoMErrorPicture As PictureBox
    Friend WithEvents Label4 As Label
    Friend WithEvents PurchaseDateColumn As DataGridViewTextBoxColumn
    Friend WithEvents SpareColumnOne As DataGridViewTextBoxColumn
    Friend WithEvents SpareColumnTwo As DataGridViewTextBoxColumn
    Friend WithEvents LastUnit As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents ContextMenuStripRight As ContextMenuStrip
    Friend WithEvents ItemwiseDiscountMenuItem As ToolStripMenuItem
    Friend WithEvents ItemAddButton As PictureBox
    Friend WithEvents btnitemsearch As PictureBox
#End If
    ''' <summary>
    ''' Declared outside the excluded block, so unlike the declarations above, this field is
    ''' compiled into the form.
    ''' </summary>
    Friend WithEvents LinkAreaCalculator As LinkLabel

    ''' <summary>
    ''' Runs as an instance field initializer before the constructor body, so any exception from
    ''' GetConnectionString surfaces from New and the form is never created.
    ''' </summary>
    Dim _connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Depends on the line above running first: field initializers run in declaration order, and if
    ''' this line moved above it, _connectionString would still be Nothing here. Creating the
    ''' SqlCeConnection does not open it.
    ''' </summary>
    Dim _connection As New SqlCeConnection(_connectionString)
    ''' <summary>
    ''' None of these has an initializer, so each is Nothing until the constructor assigns
    ''' String.Empty to it.
    ''' </summary>
    Dim _documentNo, _referenceType, _clientType, _clientCode As String
    ''' <summary>
    ''' Friend rather than Dim, so code elsewhere in the same assembly can read or set the
    ''' transaction id directly on a form instance.
    ''' </summary>
    Friend _transactionId As String
    Dim _itemCode, _itemDescription As String
    Dim _isModified As Boolean = False
    Dim _isUpdating As Boolean = False
    Dim _gstModeIndex As Integer = 0
    ''' <summary>
    ''' Starts as an empty DataTable with no columns and no rows.
    ''' </summary>
    Friend _itemsTable As New DataTable
    ''' <summary>
    ''' Assigning Nothing to an Integer gives its default value, so _rowCount starts at 0, exactly
    ''' as if it had no initializer.
    ''' </summary>
    Friend _rowCount As Integer = Nothing
    Friend _taxType As String
    Friend _selectedItem As String = String.Empty
    Friend SearchName As String = String.Empty
    Friend _isExternalCall As Boolean = False
    Friend _gstMode As String = String.Empty
    ''' <summary>
    ''' Created at construction with no schema, like the other DataTable fields, so any code that
    ''' reads columns must first add them or fill the table.
    ''' </summary>
    Dim TaxTable As New DataTable
    ''' <summary>
    ''' For a Decimal, Nothing means 0D, so every running total from here to CessTotal starts at
    ''' zero. For example, GrandTotal reads 0 until something assigns it.
    ''' </summary>
    Dim ItemsTotal As Decimal = Nothing
    Dim DiscountTotal As Decimal = Nothing
    Dim ShippingCharge As Decimal = Nothing
    Dim GrandTotal As Decimal = Nothing
    Dim TaxableTotal As Decimal = Nothing
    Dim CgstTotal As Decimal = Nothing
    Dim SgstTotal As Decimal = Nothing
    Dim IgstTotal As Decimal = Nothing
    Dim CessTotal As Decimal = Nothing
    ''' <summary>
    ''' Starts as True, so the form assumes an intra-state transaction until the flag is changed.
    ''' </summary>
    Dim IsIntraState As Boolean = True
    Dim _isClosing As Boolean = False
    Dim _isSaved As Boolean = False
    Dim _clientGstin As String = String.Empty
    Dim _isEditing As Boolean = False
    Dim _isPrinted As Boolean = False
    Dim _isCalculating As Boolean = False
    Dim _lastDocument As String = String.Empty
    Dim _priceLevel As Integer = 0
    ''' <summary>
    ''' Takes its starting value from Defaults.DefaultDiscount when the field is initialized, before
    ''' the constructor body runs.
    ''' </summary>
    Dim _shippingCessRate As String = Defaults.DefaultDiscount
    Dim _activeItems As New DataTable

    ''' <summary>
    ''' Starts empty. With a Dictionary, Add throws on a key that already exists, while indexer
    ''' assignment replaces the existing value.
    ''' </summary>
    Dim _itemCodeMap As New Dictionary(Of String, String)
    Dim _isItemSelected As Boolean = False
    Dim _hasActiveItems As Boolean = False
    Dim _itemTaxListClosed As Boolean = False
    Dim _cessListClosed As Boolean = False
    ''' <summary>
    ''' Starts as the literal "SALEITEMCLIENT", so it is never empty before anything else assigns
    ''' it.
    ''' </summary>
    Dim _lastSearchSource As String = "SALEITEMCLIENT"
    Dim _isBaseSaved As Boolean = False
    ''' <summary>
    ''' As with the other Decimal fields, Nothing gives 0D, and _baseUnit beside it starts as an
    ''' empty string, so the base price and unit begin blank.
    ''' </summary>
    Dim _basePrice As Decimal = Nothing
    Dim _baseUnit As String = String.Empty
    Dim _barcodeText As String = String.Empty
    ''' <summary>
    ''' Friend, like _showSerialSelection below it, so other code in the assembly can set serial
    ''' search text and selection mode before the form is used.
    ''' </summary>
    Friend _serialSearchText As String = String.Empty
    Friend _showSerialSelection As Boolean = False

    ''' <summary>
    ''' By the time this body runs, every field initializer above has already run, so the connection
    ''' and the DataTables exist before InitializeComponent is called.
    ''' </summary>
    Public Sub New()

        ' Turns the seven string fields declared without initializers from Nothing into
        ' String.Empty, so that by the time InitializeComponent runs they all hold empty strings.
        _documentNo = String.Empty
        _referenceType = String.Empty
        _clientType = String.Empty
        _clientCode = String.Empty
        _transactionId = String.Empty
        _itemCode = String.Empty
        _itemDescription = String.Empty

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Form releases its own resources even if disposing
        ' the component container throws.
        Try
            ' disposing is False when called from a finalizer, and then managed components are not
            ' touched. components is also checked for Nothing, because the container is only
            ' created when the designer added components that need it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Always runs, whatever the outcome of the Try block, and passes the same disposing
            ' flag on so the base class can choose between managed and unmanaged cleanup.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
