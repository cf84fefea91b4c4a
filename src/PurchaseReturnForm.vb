' Holds the per-instance state behind a purchase return form: a SQL Server Compact connection
' built from a shared connection string, bill and supplier text, editing and save flags, Decimal
' totals such as _grossAmount, _netAmount, _cgstTotal, _igstTotal, _cessTotal and _tcsAmount, and
' in-memory DataTables for items, serials and dellist. Field initializers run when an instance is
' constructed, before the constructor body calls InitializeComponent, so every field here already
' has its value when the controls are built. Dispose releases the designer component container and
' then always passes control to the base Form. A long run of control declarations sits inside a
' conditional block whose condition is False, so it is not compiled.
Imports System.ComponentModel
Imports System.Data.SqlServerCe

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PurchaseReturnForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#If False Then
    ''' <summary>
    ''' Because this #If condition is the constant False, the compiler skips every declaration up to
    ''' #End If; none of these WithEvents fields exist in the compiled class by way of this block.
    ''' </summary>
    Friend WithEvents _saveButton As System.Windows.Forms.Button
    Friend WithEvents _productGrid As System.Windows.Forms.DataGridView
    Friend WithEvents _shippingCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _shippingAmountBox As System.Windows.Forms.TextBox
    Friend WithEvents _layoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents _purchasePriceBox As System.Windows.Forms.TextBox
    Friend WithEvents _eighthCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtqty As System.Windows.Forms.TextBox
    Friend WithEvents _labelSix As System.Windows.Forms.Label
    Friend WithEvents _productComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _deleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _itemContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _modifyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridViewSerials As System.Windows.Forms.DataGridView
    Friend WithEvents _serialNoErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorSerialProduct As System.Windows.Forms.PictureBox
    Friend WithEvents cmbserialproduct As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtserialno As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txttotalprice As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents btnserialreset As System.Windows.Forms.Button
    Friend WithEvents btnserialsave As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TabSerials As System.Windows.Forms.TabPage
    Friend WithEvents lblshipsign As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cmbvendor As System.Windows.Forms.ComboBox
    Friend WithEvents cmbpurchasetype As System.Windows.Forms.ComboBox
    Friend WithEvents ErrorVendor As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents dtpdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtbillno As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ErrorShipping As System.Windows.Forms.PictureBox
    Friend WithEvents _billInfoGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _signLabelTwo As System.Windows.Forms.Label
    Friend WithEvents _signLabelOne As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ErrorAmount As System.Windows.Forms.PictureBox
    Friend WithEvents _labelSixteen As System.Windows.Forms.Label
    Friend WithEvents _purchasePriceErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorQuantity As System.Windows.Forms.PictureBox
    Friend WithEvents _productErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents _labelTwelve As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents _addButton As System.Windows.Forms.Button
    Friend WithEvents _eleventhCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents _mainTabControl As System.Windows.Forms.TabControl
    Friend WithEvents _gridContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditSerialToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbuom As System.Windows.Forms.ComboBox
    Friend WithEvents _errorStateIcon As System.Windows.Forms.PictureBox
    Friend WithEvents _stateCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _labelFive As System.Windows.Forms.Label
    Friend WithEvents _labelFifteen As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents _remarksBox As System.Windows.Forms.TextBox
    Friend WithEvents _billNumberBox As System.Windows.Forms.TextBox
    Friend WithEvents _billNumberLabel As System.Windows.Forms.Label
    Friend WithEvents _codeBox As System.Windows.Forms.TextBox
    Friend WithEvents _taggingTextLabel As System.Windows.Forms.Label
    Friend WithEvents rbcode As System.Windows.Forms.RadioButton
    Friend WithEvents _taggingRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ImageNoRecords As System.Windows.Forms.PictureBox
    Friend WithEvents _expiryDateLabel As System.Windows.Forms.Label
    Friend WithEvents _errorSerialQtyIcon As System.Windows.Forms.PictureBox
    Friend WithEvents _labelThirteen As System.Windows.Forms.Label
    Friend WithEvents txtserialqty As System.Windows.Forms.TextBox
    Friend WithEvents _labelFourteen As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents _sign4Label As System.Windows.Forms.Label
    Friend WithEvents _balanceBox As System.Windows.Forms.TextBox
    Friend WithEvents _balanceLabel As System.Windows.Forms.Label
    Friend WithEvents lblsign3 As System.Windows.Forms.Label
    Friend WithEvents txtpaidamt As System.Windows.Forms.TextBox
    Friend WithEvents _labelThirtyThree As System.Windows.Forms.Label
    Friend WithEvents _transactionIdBox As System.Windows.Forms.TextBox
    Friend WithEvents _transactionIdLabel As System.Windows.Forms.Label
    Friend WithEvents _payModeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _labelTwentyEight As System.Windows.Forms.Label
    Friend WithEvents _errorShippingTaxIcon As System.Windows.Forms.PictureBox
    Friend WithEvents _shippingTaxCombo As System.Windows.Forms.ComboBox
    Friend WithEvents cmbcess As System.Windows.Forms.ComboBox
    Friend WithEvents _cessLabel As System.Windows.Forms.Label
    Friend WithEvents _labelThirtyFive As System.Windows.Forms.Label
    Friend WithEvents _productDiscountBox As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents _barcodeLabel As System.Windows.Forms.Label
    Friend WithEvents _serialBarcodeLabel As System.Windows.Forms.Label
    Friend WithEvents _rowNumberColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _productNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _serialNumberColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _printButton As System.Windows.Forms.Button
    Friend WithEvents _itemsList As System.Windows.Forms.ListBox
    Friend WithEvents _itemBox As System.Windows.Forms.TextBox
    Friend WithEvents _itemTaxCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents _addItemLink As System.Windows.Forms.LinkLabel
    Friend WithEvents _descriptionLabel As System.Windows.Forms.Label
    Friend WithEvents _productDescriptionBox As System.Windows.Forms.TextBox
    Friend WithEvents _serialNoColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _sessionColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _quantityColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _uomColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _purchasePriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _discountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _cessColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnreminder As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbltaxpercent As System.Windows.Forms.Label
    Friend WithEvents lblshippingamt As System.Windows.Forms.Label
    Friend WithEvents _uomErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents _discountLabel As System.Windows.Forms.Label
    Friend WithEvents _labelFortyOne As System.Windows.Forms.Label
    Friend WithEvents cmbtcs As System.Windows.Forms.ComboBox
#End If

    ''' <summary>
    ''' Evaluated once for each form instance at construction time, before InitializeComponent runs;
    ''' the field keeps the string BillingData returned at that moment, so a later change there does
    ''' not reach a form that already exists.
    ''' </summary>
    Dim constring As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Constructing a SqlCeConnection only records the connection string; the connection starts
    ''' closed and must be opened before any command can run on it, and each form instance gets its
    ''' own connection object.
    ''' </summary>
    Dim sqlconn As New SqlCeConnection(constring)
    Dim suppliername As String = String.Empty
    Dim suppliernumber As String = String.Empty
    Dim base As String = String.Empty
    ''' <summary>
    ''' Friend access lets other types in the same assembly read or set this value directly, as with
    ''' IsEditing, PageStatus, IsSaved and EditReference below; the Dim fields around them are
    ''' Private to the form.
    ''' </summary>
    Friend billnumber As String = String.Empty
    Dim dbname_com As String = String.Empty
    Dim _auxText As String = String.Empty
    Dim isload As Boolean = False
    Friend IsEditing As Boolean = False
    Friend PageStatus As String = String.Empty
    Friend IsSaved As Boolean = False
    Friend EditReference As String = String.Empty
    ''' <summary>
    ''' Starts as an empty DataTable with no columns, so columns have to be defined before rows can
    ''' hold any values.
    ''' </summary>
    Friend dellist As New DataTable
    ''' <summary>
    ''' Assigning Nothing to an Integer gives its default value, so increment starts at 0.
    ''' </summary>
    Friend increment As Integer = Nothing
    ''' <summary>
    ''' No initializer, so TranType is Nothing until something assigns it; VB string comparison
    ''' treats Nothing as equal to an empty string, but calling a method on it throws
    ''' NullReferenceException.
    ''' </summary>
    Friend TranType As String
    ''' <summary>
    ''' New per instance and not Shared, so each open form has its own empty items table, and two
    ''' forms never see each other's rows.
    ''' </summary>
    Private ItemsTable As New DataTable
    ''' <summary>
    ''' Nothing converts to the Decimal default, so each of these totals begins at 0D; for example,
    ''' _grossAmount - _discountAmount on a fresh form gives 0, not an error.
    ''' </summary>
    Private _grossAmount As Decimal = Nothing
    Private _discountAmount As Decimal = Nothing
    Private _netAmount As Decimal = Nothing
    Private _totalAmount As Decimal = Nothing
    Private _discountAmount2 As Decimal = Nothing
    Private _cgstTotal As Decimal = Nothing
    Private _balanceAmount As Decimal = Nothing
    Private _igstTotal As Decimal = Nothing
    Private _cessTotal As Decimal = Nothing
    Private _tcsAmount As Decimal = Nothing
    Dim TaxState As String = String.Empty
    ''' <summary>
    ''' Starts True, while IsClosed and the other Boolean flags below start False.
    ''' </summary>
    Dim IsSameState As Boolean = True
    Dim IsClosed As Boolean = False
    Dim _isItemFocusPending As Boolean = False
    ''' <summary>
    ''' Read from Defaults.DefaultDiscount once at construction and kept as a String.
    ''' </summary>
    Dim ShippingCessRate As String = Defaults.DefaultDiscount
    ''' <summary>
    ''' Like ItemsTable, a separate empty DataTable for each form instance.
    ''' </summary>
    Private SerialsTable As New DataTable
    ''' <summary>
    ''' Uses the default string comparer, so keys are case-sensitive, Add throws on a duplicate key,
    ''' and reading a missing key through the indexer throws KeyNotFoundException, while TryGetValue
    ''' returns False instead.
    ''' </summary>
    Dim LookupCache As New Dictionary(Of String, String)
    Dim _isItemSelected As Boolean = False
    Dim _hasProducts As Boolean = False
    Dim _lastBillNo As String = String.Empty
    Dim _areColumnsAdded As Boolean = False
    Dim _expiryDate As String = String.Empty
    ''' <summary>
    ''' Both of these flags start False for every new form instance.
    ''' </summary>
    Dim SkipItemTaxOnce As Boolean = False
    Dim SkipCessOnce As Boolean = False

    ''' <summary>
    ''' By the time this body runs, all field initializers above, the connection included, have
    ''' already executed, so they are in place while InitializeComponent builds the designed
    ''' controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing the container throws, so the
        ' Form's own resources are still released.
        Try
            ' components is Nothing when no designer component was ever added, and disposing is
            ' False when the call comes from the finalizer, where other managed objects may
            ' already have been finalized; in either case the container is skipped.
            If disposing AndAlso components IsNot Nothing Then
                ' Disposing the container disposes each component that was added to it.
                components.Dispose()
            End If
        Finally
            ' Passing disposing through lets the base Form make the same distinction between an
            ' explicit Dispose call and finalization.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
