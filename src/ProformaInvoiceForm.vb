' The form's class state and lifetime code for a proforma invoice built on SQL Server Compact.
' Class-level fields are initialized before the constructor body runs, so the connection object,
' the working tables and every flag and running total exist before the controls are built. The
' Friend fields are visible to other code in the same assembly and can be read or set from outside
' the form. The Dim fields are private to the class. Dispose releases the designer component
' container and then hands off to the base Form.
Imports System.Data.SqlServerCe

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ProformaInvoiceForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

#If False Then
    Friend WithEvents _gridMain As DataGridView
    Friend WithEvents _validTillPicker As DateTimePicker
    Friend WithEvents _errorStateIcon As PictureBox
    Friend WithEvents _clientHeaderLabel As Label
    Friend WithEvents _clientCombo As ComboBox
    Friend WithEvents _clientGstinBox As TextBox
    Friend WithEvents _gstinLabel As Label
    Friend WithEvents _stateCombo As ComboBox
    Friend WithEvents _stateLabel As Label
    Friend WithEvents _clientRadio As RadioButton
    Friend WithEvents _guestRadio As RadioButton
    Friend WithEvents _contactLabel As Label
    Friend WithEvents _mobileBox As TextBox
    Friend WithEvents _addressLabel As Label
    Friend WithEvents _clientErrorIcon As PictureBox
    Friend WithEvents _clientNameBox As TextBox
    Friend WithEvents _clientNameMandatoryLabel As Label
    Friend WithEvents _clientNameLabel As Label
    Friend WithEvents _contactLabel2 As Label
    Friend WithEvents _addButton As Button
    Friend WithEvents _docRefLabel As Label
    Friend WithEvents _docRefErrorIcon As PictureBox
    Friend WithEvents _docRefComboBox As ComboBox
    Friend WithEvents _docRefCheckBox As CheckBox
    Friend WithEvents _layoutPanel As TableLayoutPanel
    Friend WithEvents _itemsGrid As DataGridView
    Friend WithEvents _saveButton As Button
    Friend WithEvents _uomCombo As ComboBox
    Friend WithEvents _descriptionLabel As Label
    Friend WithEvents _productDescBox As TextBox
    Friend WithEvents _totalPriceBox As TextBox
    Friend WithEvents _priceCaptionLabel As Label
    Friend WithEvents _salePriceBox As TextBox
    Friend WithEvents _discountCaptionLabel As Label
    Friend WithEvents _qtyLabel As Label
    Friend WithEvents _qtyBox As TextBox
    Friend WithEvents _discountLabel As Label
    Friend WithEvents _groupCaptionLabel As Label
    Friend WithEvents _itemGroupBox As GroupBox
    Friend WithEvents _codeBox As TextBox
    Friend WithEvents _taggingTextLabel As Label
    Friend WithEvents _codeRadio As RadioButton
    Friend WithEvents _searchIcon As PictureBox
    Friend WithEvents _taggingRadio As RadioButton
    Friend WithEvents _errorSalePriceIcon As PictureBox
    Friend WithEvents _errorQuantityIcon As PictureBox
    Friend WithEvents _errorProductIcon As PictureBox
    Friend WithEvents _signLabel1 As Label
    Friend WithEvents _currencyLabel As Label
    Friend WithEvents _signLabel2 As Label
    Friend WithEvents _productDiscBox As TextBox
    Friend WithEvents _discountNoteLabel As Label
    Friend WithEvents _noteLabel As Label
    Friend WithEvents _remarksLabel As Label
    Friend WithEvents _typeCombo As ComboBox
    Friend WithEvents _detailsGroupBox As GroupBox
    Friend WithEvents _remarksBox As TextBox
    Friend WithEvents _deliveryGroupBox As GroupBox
    Friend WithEvents _deliveryTermsBox As TextBox
    Friend WithEvents _mobileMandatoryLabel As Label
    Friend WithEvents _shippingErrorIcon As PictureBox
    Friend WithEvents _shippingAmountBox As TextBox
    Friend WithEvents _deleteMenuItem As ToolStripMenuItem
    Friend WithEvents _dateCaptionLabel As Label
    Friend WithEvents _referenceCaptionLabel As Label
    Friend WithEvents _datePicker As DateTimePicker
    Friend WithEvents _modifyItemMenuItem As ToolStripMenuItem
    Friend WithEvents _addressGroupBox As GroupBox
    Friend WithEvents _addressBox As TextBox
    Friend WithEvents _addressCaptionLabel As Label
    Friend WithEvents _mobileErrorIcon As PictureBox
    Friend WithEvents _titleLabel As Label
    Friend WithEvents _refBox As TextBox
    Friend WithEvents _shippingCurrencyLabel As Label
    Friend WithEvents _shippingCheckBox As CheckBox
    Friend WithEvents _itemContextMenu As ContextMenuStrip
    Friend WithEvents _priceInfoLabel As Label
    Friend WithEvents _printButton As Button
    Friend WithEvents _toolTip As ToolTip
    Friend WithEvents _salePriceCalcButton As PictureBox
    Friend WithEvents _discountCalcButton As PictureBox
    Friend WithEvents _priceSelectLink As LinkLabel
    Friend WithEvents _cessCombo As ComboBox
    Friend WithEvents _cessLabel As Label
    Friend WithEvents _discountPercentSignLabel As Label
    Friend WithEvents _discountAllBox As TextBox
    Friend WithEvents _applyDiscountCheckBox As CheckBox
    Friend WithEvents _shippingTaxErrorIcon As PictureBox
    Friend WithEvents _shippingTaxCombo As ComboBox
    Friend WithEvents _docStatusLabel As Label
    Friend WithEvents _barcodeLabel As Label
    Friend WithEvents _itemsListBox As ListBox
    Friend WithEvents _itemBox As TextBox
    Friend WithEvents _itemTaxCombo As ComboBox
    Friend WithEvents _itemTaxLabel As Label
    Friend WithEvents _itemsPanel As Panel
    Friend WithEvents _calcButton As Button
    Friend WithEvents _reminderButton As Button
    Friend WithEvents _itemColumn As DataGridViewTextBoxColumn
    Friend WithEvents _amountColumn As DataGridViewTextBoxColumn
    Friend WithEvents _discountPercentLabel As Label
    Friend WithEvents _referenceTypeLabel As Label
    Friend WithEvents _documentNoLabel As Label
    Friend WithEvents _shippingAmountLabel As Label
    Friend WithEvents _taxPercentLabel As Label
    Friend WithEvents _transactionsGrid As DataGridView
    Friend WithEvents _discountAmountLabel As Label
    Friend WithEvents _discountAllSignLabel As Label
    Friend WithEvents _discountAllAmountBox As TextBox
    Friend WithEvents _discountOrLabel As Label
    Friend WithEvents _serialNoColumn As DataGridViewTextBoxColumn
    Friend WithEvents _sessionColumn As DataGridViewTextBoxColumn
    Friend WithEvents Quantity As DataGridViewTextBoxColumn
    Friend WithEvents UoM As DataGridViewTextBoxColumn
    Friend WithEvents PurchasePrice As DataGridViewTextBoxColumn
    Friend WithEvents Discount As DataGridViewTextBoxColumn
    Friend WithEvents GSTRate As DataGridViewTextBoxColumn
    Friend WithEvents Cess As DataGridViewTextBoxColumn
    Friend WithEvents TotalPrice As DataGridViewTextBoxColumn
    Friend WithEvents lblsign3 As Label
    Friend WithEvents txtmrp As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents ErrorUoM As PictureBox
    Friend WithEvents Label4 As Label
    Friend WithEvents PurchaseDate As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents LastUnit As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents ContextMenuStripRight As ContextMenuStrip
    Friend WithEvents ItemwiseDiscountToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents btnitemadd As PictureBox
    Friend WithEvents btnitemsearch As PictureBox
    Friend WithEvents LinkAreaCalculator As LinkLabel
#End If

    ''' <summary>
    ''' The connection string is fetched once per form instance, while its fields are being
    ''' initialized, so a failure in BillingData.GetConnectionString surfaces as an exception from
    ''' the form's constructor.
    ''' </summary>
    Dim consString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Constructing a SqlCeConnection does not open it, so no database work happens here. Code that
    ''' uses sqlcon must open it first.
    ''' </summary>
    Dim sqlcon As SqlCeConnection = New SqlCeConnection(consString)

    Dim strNoteValue As String = String.Empty
    Dim strDocRef As String = String.Empty
    Dim strDocSrNo As String = String.Empty
    Dim strItemRefCode As String = String.Empty
    ''' <summary>
    ''' Friend, so other code in the assembly can set this code before or after the form is shown.
    ''' It starts as an empty string, not Nothing.
    ''' </summary>
    Friend strProdCode As String = String.Empty
    Dim strSelectedCode As String = String.Empty
    Dim strSelectedText As String = String.Empty
    Dim blnError As Boolean = False
    Dim blnMode As Boolean = False
    Dim _docTaxMethod As Integer = 0
    ''' <summary>
    ''' Created with no columns and no rows. Code that reads it must expect an empty schema until
    ''' something populates or clones into it.
    ''' </summary>
    Friend dtCloneTable As New DataTable
    ''' <summary>
    ''' Friend counter starting at zero, so code outside the form can read or reset it between uses.
    ''' </summary>
    Friend TransactionCount As Integer = 0
    ''' <summary>
    ''' The only string field here without an initializer, so it is Nothing, not an empty string,
    ''' until assigned. Comparisons or calls on it must allow for that.
    ''' </summary>
    Friend DocumentStatus As String
    Friend strOutDocSrNo As String = String.Empty
    Friend strOutRefMonthYear As String = String.Empty
    Friend Billing_Frompurchase As Boolean = False
    Friend Billing_RandomNo As String = String.Empty
    ''' <summary>
    ''' Private and empty at construction, like dtCloneTable, with no columns defined until later
    ''' code adds them.
    ''' </summary>
    Private TaxTable As DataTable = New DataTable
    ''' <summary>
    ''' The Decimal totals from here down start at 0D, so a running sum works before any line item
    ''' has been added.
    ''' </summary>
    Dim _totalAmount As Decimal = 0D
    Dim dectaxvalue As Decimal = 0D
    Dim decdisallone As Decimal = 0D
    Dim decdisallall As Decimal = 0D
    Dim decdisallsaleone As Decimal = 0D
    Dim _cgstTotal As Decimal = 0D
    Dim _salePriceValue As Decimal = 0D
    Dim _igstTotal As Decimal = 0D
    Dim shiptax As Decimal = 0D
    ''' <summary>
    ''' Starts True, so until some code clears it, the form treats the document as intra-state by
    ''' default.
    ''' </summary>
    Dim _isIntraState As Boolean = True
    Dim blnaddcart As Boolean = False
    Dim blnsave As Boolean = False
    Dim strtype As String = String.Empty
    Dim blnEditMode As Boolean = False
    Dim blnClientSelected As Boolean = False
    Dim blnItemSelected As Boolean = False
    Dim strStatusText As String = String.Empty
    Dim inttypeid As Integer = 0
    ''' <summary>
    ''' Initial value is the literal "OPEN". Any code that branches on this field sees that value
    ''' until something assigns another.
    ''' </summary>
    Dim strbilltransto As String = "OPEN"
    ''' <summary>
    ''' Typed as String and seeded from Defaults.DefaultDiscount rather than a literal, so changing
    ''' that shared default changes this field's starting value too.
    ''' </summary>
    Dim _shippingCessRate As String = Defaults.DefaultDiscount
    Dim dtcurrencyradiotext As New DataTable
    ''' <summary>
    ''' Empty at construction and using the default comparer, so its string keys are matched
    ''' case-sensitively.
    ''' </summary>
    Dim diccurrencytext As New Dictionary(Of String, String)
    Dim blnIsInitializing As Boolean = False
    Dim blnclientcurrency As Boolean = False
    Dim blnshippingcalc As Boolean = False
    Dim blnbillshipcurrencyset As Boolean = False
    ''' <summary>
    ''' Initial value is the literal "SALEITEMCLIENT". Code that compares against this field must
    ''' use exactly that casing.
    ''' </summary>
    Dim _lastSearchSource As String = "SALEITEMCLIENT"
    Dim calledfromrowadded As Boolean = False
    Dim shippingtotax As Decimal = 0D
    Dim strNoteValuePrevious As String = String.Empty
    Dim strNoteValueAfter As String = String.Empty
    ''' <summary>
    ''' Friend pair initialized to an empty string and False, so outside code can preset them before
    ''' the form loads.
    ''' </summary>
    Friend SerialSearchText As String = String.Empty
    Friend IsSerialSearch As Boolean = False

    ''' <summary>
    ''' Field initializers above run before InitializeComponent, so the connection object and the
    ''' tables already exist when the controls are created and wired.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure MyBase.Dispose still runs if disposing the component
        ' container throws.
        Try
            ' When disposing is False, the call comes from finalization, so managed components are
            ' left alone. When _components is Nothing, there is nothing to release, and the check
            ' avoids a NullReferenceException.
            If disposing AndAlso _components IsNot Nothing Then
                ' Disposing the container also disposes every component that was added to it, in
                ' one call.
                _components.Dispose()
            End If
        Finally
            ' Always called last with the same flag, so the base Form releases its window handle
            ' and child controls after this class's own cleanup.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
