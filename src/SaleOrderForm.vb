' Holds the disposal logic and the per-instance state of a sale order window. When an instance is
' built, the field initializers run first: they read the connection string, create a SQL Server
' Compact connection object from it, and set up the empty tables, dictionary, text fields and
' zeroed money totals. The constructor then calls InitializeComponent. Several Friend fields can
' be preset by other code in the same assembly before the form is shown. Dispose releases the
' component container and always finishes by calling the base Form's Dispose.
Imports System.Data.SqlServerCe

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SaleOrderForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing the container throws, so the
        ' base form's resources are still released.
        Try
            ' disposing is False when this is reached from the finalizer, and other managed
            ' objects may already be finalized by then, so the container is touched only on an
            ' explicit Dispose call. The Nothing check covers a form whose container is still
            ' unset.
            If disposing AndAlso _components IsNot Nothing Then
                ' Disposing a component container disposes each component that was added to it.
                _components.Dispose()
            End If
        Finally
            ' This runs last on both paths, so the base Form tears down its own controls after the
            ' container's components have been released.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

#If False Then
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents cmbitemtax As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents listitems As System.Windows.Forms.ListBox
    Friend WithEvents txtitem As System.Windows.Forms.TextBox
    Friend WithEvents lblbarcode As System.Windows.Forms.Label
    Friend WithEvents cmbshippingtax As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtremarks As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtdeliveryterms As System.Windows.Forms.TextBox
    Friend WithEvents txtshippingamt As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents LinkPriceSelect As System.Windows.Forms.LinkLabel
    Friend WithEvents dtpvalidtill As System.Windows.Forms.DateTimePicker
    Friend WithEvents ErrorState As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbclient As System.Windows.Forms.ComboBox
    Friend WithEvents txtclientgstin As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cmbstate As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents rbclient As System.Windows.Forms.RadioButton
    Friend WithEvents rbguest As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtmobile As System.Windows.Forms.TextBox
    Friend WithEvents ErrorClient As System.Windows.Forms.PictureBox
    Friend WithEvents txtclient As System.Windows.Forms.TextBox
    Friend WithEvents lblclientnamemandatory As System.Windows.Forms.Label
    Friend WithEvents lblclientname As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cmbtype As System.Windows.Forms.ComboBox
    Friend WithEvents txtaddress As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ErrorMobile As System.Windows.Forms.PictureBox
    Friend WithEvents lblmobilemandatory As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents dtpdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbcess As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents btndiscountcal As System.Windows.Forms.PictureBox
    Friend WithEvents btnsalepricecal As System.Windows.Forms.PictureBox
    Friend WithEvents lblpriceinfo As System.Windows.Forms.Label
    Friend WithEvents txtcode As System.Windows.Forms.TextBox
    Friend WithEvents lbltaggingtext As System.Windows.Forms.Label
    Friend WithEvents cmbuom As System.Windows.Forms.ComboBox
    Friend WithEvents rbcode As System.Windows.Forms.RadioButton
    Friend WithEvents lbldescription As System.Windows.Forms.Label
    Friend WithEvents txtproddesc As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents rbtagging As System.Windows.Forms.RadioButton
    Friend WithEvents ErrorSalePrice As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorQty As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorProduct As System.Windows.Forms.PictureBox
    Friend WithEvents lblsign1 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblsign2 As System.Windows.Forms.Label
    Friend WithEvents txtproddisc As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnadd As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents txttotalprice As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtsaleprice As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtqty As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents lbldocstatus As System.Windows.Forms.Label
    Friend WithEvents ErrorShippingTax As System.Windows.Forms.PictureBox
    Friend WithEvents lbldiscpercentsign As System.Windows.Forms.Label
    Friend WithEvents txtdiscountall As System.Windows.Forms.TextBox
    Friend WithEvents chkapplydisc As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnprint As System.Windows.Forms.Button
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents ErrorShipping As PictureBox
    Friend WithEvents ErrorDocRef As PictureBox
    Friend WithEvents DeleteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ModifyParticularToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents txtref As TextBox
    Friend WithEvents lblshippingcurr As Label
    Friend WithEvents chkshipping As CheckBox
    Friend WithEvents cmbref As ComboBox
    Friend WithEvents chkref As CheckBox
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents DataGridView2 As DataGridView
    Friend WithEvents Panel1 As Panel
    Friend WithEvents btncalc As Button
    Friend WithEvents btnreminder As Button
    Friend WithEvents lbldiscpercent As Label
    Friend WithEvents lbldocumentno As Label
    Friend WithEvents lblreferencetype As Label
    Friend WithEvents lbltaxpercent As Label
    Friend WithEvents lblshippingamt As Label
    Friend WithEvents DataGridViewTransactions As DataGridView
    Friend WithEvents lbldiscamt As Label
    Friend WithEvents lbldiscallsign As Label
    Friend WithEvents txtdiscallamt As TextBox
    Friend WithEvents lbldiscountor As Label
    Friend WithEvents SerialNo As DataGridViewTextBoxColumn
    Friend WithEvents Session As DataGridViewTextBoxColumn
    Friend WithEvents Quantity As DataGridViewTextBoxColumn
    Friend WithEvents UoM As DataGridViewTextBoxColumn
    Friend WithEvents PurchasePrice As DataGridViewTextBoxColumn
    Friend WithEvents Discount As DataGridViewTextBoxColumn
    Friend WithEvents GSTRate As DataGridViewTextBoxColumn
    Friend WithEvents Cess As DataGridViewTextBoxColumn
    Friend WithEvents TotalPrice As DataGridViewTextBoxColumn
    Friend WithEvents Label4 As Label
    Friend WithEvents ErrorUoM As PictureBox
    Friend WithEvents lblsign3 As Label
    Friend WithEvents txtmrp As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents PurchaseDate As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents Unit As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents ContextMenuStripRight As ContextMenuStrip
    Friend WithEvents ItemwiseDiscountToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents Amount As DataGridViewTextBoxColumn
    Friend WithEvents btnitemadd As PictureBox
    Friend WithEvents btnitemsearch As PictureBox
    Friend WithEvents LinkAreaCalculator As LinkLabel
#End If

#Region " Common Declaration "

    ''' <summary>
    ''' This is evaluated once per form instance as the field initializers run, before the
    ''' constructor body, so each open window gets its own copy of the connection string.
    ''' </summary>
    Dim _connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Creating a SqlCeConnection does not open it, so code that uses it must open it before
    ''' running commands. It depends on _connectionString and only works because it is declared
    ''' after it, since VB runs field initializers in declaration order.
    ''' </summary>
    Dim _connection As New SqlCeConnection(_connectionString)

    ''' <summary>
    ''' The identity fields start as String.Empty rather than Nothing, so length and equality checks
    ''' on them work before any document, client or product is chosen.
    ''' </summary>
    Dim _docNumber As String = String.Empty
    Dim _clientId As String = String.Empty
    Dim _clientName As String = String.Empty
    Dim _clientMobile As String = String.Empty
    ''' <summary>
    ''' Because this is Friend, other code in the assembly can set the transaction to open before
    ''' the form is shown. An empty value is the starting state.
    ''' </summary>
    Friend TransactionId As String = String.Empty
    Dim _productCode As String = String.Empty
    Dim _productName As String = String.Empty
    Dim _isAdded As Boolean = False
    Dim _isLoaded As Boolean = False
    Dim _docTaxMethod As Integer = 0

    ''' <summary>
    ''' The table is created with no columns, so columns must be defined before any row is added.
    ''' Because it is Friend, other code in the assembly can read or fill it.
    ''' </summary>
    Friend ItemsTable As New DataTable
    Friend Level As Integer = 0
    ''' <summary>
    ''' Unlike the neighbouring strings, this field has no initializer and starts as Nothing. VB's =
    ''' operator treats Nothing as an empty string, but a member call such as Trim or Length before
    ''' it is assigned throws NullReferenceException.
    ''' </summary>
    Friend _documentType As String
    Friend _clientGstin As String = String.Empty
    ''' <summary>
    ''' SearchName, ShowPicker and SaleType are Friend so a caller in the same assembly can preset
    ''' them. They default to empty text, False and empty text.
    ''' </summary>
    Friend SearchName As String = String.Empty
    Friend ShowPicker As Boolean = False
    Friend SaleType As String = String.Empty

    ''' <summary>
    ''' This is a private DataTable, separate from ItemsTable, and it also starts without columns.
    ''' </summary>
    Dim _lookupTable As New DataTable

#End Region

#Region " Common Functions "

    ''' <summary>
    ''' Money totals are Decimal so that sums of prices and tax shares add without binary
    ''' floating-point error; for example, 0.1D + 0.2D is exactly 0.3D, where Double gives
    ''' 0.30000000000000004. A new form instance starts with every total at zero.
    ''' </summary>
    Dim _subtotal As Decimal = 0D
    Dim _discountAmount As Decimal = 0D
    Dim _amount As Decimal = 0D
    Dim _netAmount As Decimal = 0D
    Dim _grandTotal As Decimal = 0D
    Dim _roundOffAmount As Decimal = 0D
    Dim _cgstTotal As Decimal = 0D
    Dim _sgstTotal As Decimal = 0D
    Dim _igstTotal As Decimal = 0D
    Dim _cessTotal As Decimal = 0D

    ''' <summary>
    ''' This starts as True, so any check on it treats the state as the home state until something sets it
    ''' to False.
    ''' </summary>
    Dim _isSameState As Boolean = True
    ''' <summary>
    ''' These flags start False, so they hold that value until some code assigns them.
    ''' </summary>
    Dim _isClosing As Boolean = False
    Dim _isSaved As Boolean = False
    Dim _serialLabelPrefix As String = String.Empty
    Dim _isEditing As Boolean = False
    Dim _eventsSuspended As Boolean = False
    Dim _isTaxable As Boolean = False
    Dim _clientState As String = String.Empty
    Dim _priceCategory As Integer = 0
    ''' <summary>
    ''' OPEN is the only status value assigned here; it is the starting value for each new instance.
    ''' </summary>
    Dim _documentStatus As String = "OPEN"
    ''' <summary>
    ''' This field is a String seeded from Defaults.DefaultDiscount when the instance is built. It
    ''' holds text rather than a number, so it needs converting before any arithmetic.
    ''' </summary>
    Dim _shippingCessRate As String = Defaults.DefaultDiscount
    ''' <summary>
    ''' This is another private DataTable, separate from ItemsTable and _lookupTable, and it starts
    ''' without columns.
    ''' </summary>
    Dim _activeItems As New DataTable
    ''' <summary>
    ''' The dictionary uses the default comparer, so its keys are case-sensitive. Add with a key
    ''' that is already present throws ArgumentException, while an assignment through the indexer
    ''' overwrites the entry instead.
    ''' </summary>
    Dim _itemCache As New Dictionary(Of String, String)

    ''' <summary>
    ''' These Boolean flags all start False.
    ''' </summary>
    Dim _ignoreNextLeave As Boolean = False
    Dim _hasActiveItems As Boolean = False
    Dim _itemTaxListClosed As Boolean = False
    Dim _cessListClosed As Boolean = False
    ''' <summary>
    ''' This starts as the text SALEITEMCLIENT, so any read before the first assignment sees that
    ''' value.
    ''' </summary>
    Dim _lastSearchType As String = "SALEITEMCLIENT"
    ''' <summary>
    ''' The first-unit fields mix types: the sale price is a Decimal starting at 0D, while the MRP
    ''' and the minimum sale price are Strings starting empty and must be parsed before they can be
    ''' compared with it. The separate flag lets code tell whether these values have been stored
    ''' yet, instead of relying on 0D, which is also a valid price.
    ''' </summary>
    Dim _firstUnitPricesSaved As Boolean = False
    Dim _firstUnitSalePrice As Decimal = 0D
    Dim _firstUnitMrp As String = String.Empty
    Dim _minSalePrice As String = String.Empty

    ''' <summary>
    ''' By the time InitializeComponent runs, the field initializers above, including the connection
    ''' object, have already executed. InitializeComponent must return before any control on the
    ''' form is used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

#End Region

End Class
