' Holds the state of a designer-generated Windows Form that works against a SQL Server Compact
' database: a connection built from the BillingData connection string, Decimal running totals,
' per-input validity flags, and Friend fields that other code in the same assembly can read or
' set. Instance field initializers run before the constructor body, so the connection string is
' fetched and the connection object exists before InitializeComponent builds any control. The
' connection is created here but not opened. Dispose releases the component container and then
' always runs the base form's disposal.
Imports System.Data.SqlServerCe

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SaleReturnForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

#If False Then
    Friend WithEvents lblamtmandatory As Label
    Friend WithEvents ErrorPaidAmt As PictureBox
    Friend WithEvents txttranid As TextBox
    Friend WithEvents lbltranid As Label
    Friend WithEvents lblpayamtsign As Label
    Friend WithEvents txtinvoiceamtpaid As TextBox
    Friend WithEvents Label105 As Label
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents DataGridView2 As DataGridView
    Friend WithEvents btnprint As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents btnsave As Button
    Friend WithEvents txtserialno As TextBox
    Friend WithEvents lblserialtext As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents btndiscountcal As PictureBox
    Friend WithEvents btnsalepricecal As PictureBox
    Friend WithEvents cmbuom As ComboBox
    Friend WithEvents lbldescription As Label
    Friend WithEvents txtproddesc As TextBox
    Friend WithEvents PictureBox7 As PictureBox
    Friend WithEvents ErrorSalePrice As PictureBox
    Friend WithEvents ErrorQty As PictureBox
    Friend WithEvents ErrorProduct As PictureBox
    Friend WithEvents lblsign1 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents lblsign2 As Label
    Friend WithEvents txtproddisc As TextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents btnadd As Button
    Friend WithEvents Label11 As Label
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents txttotalprice As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents txtsaleprice As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents txtqty As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents cmbproductname As ComboBox
    Friend WithEvents ModifyParticularToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label2 As Label
    Friend WithEvents cmbclient As ComboBox
    Friend WithEvents lblclientinfo As Label
    Friend WithEvents DeleteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ErrorState As PictureBox
    Friend WithEvents txtdeliveryterms As TextBox
    Friend WithEvents ErrorShipping As PictureBox
    Friend WithEvents txtclientgstin As TextBox
    Friend WithEvents txtremarks As TextBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents ErrorClient As PictureBox
    Friend WithEvents ErrorMobile As PictureBox
    Friend WithEvents cmbtype As ComboBox
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents Label26 As Label
    Friend WithEvents cmbstate As ComboBox
    Friend WithEvents Label23 As Label
    Friend WithEvents rbclient As RadioButton
    Friend WithEvents rbguest As RadioButton
    Friend WithEvents Label6 As Label
    Friend WithEvents txtmobile As TextBox
    Friend WithEvents txtclient As TextBox
    Friend WithEvents lblclientnamemandatory As Label
    Friend WithEvents lblclientname As Label
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents Label21 As Label
    Friend WithEvents txtaddress As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents lblmobilemandatory As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents dtpdate As DateTimePicker
    Friend WithEvents Label1 As Label
    Friend WithEvents lblshippingcurr As Label
    Friend WithEvents chkshipping As CheckBox
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents txtshippingamt As TextBox
    Friend WithEvents cmbinvoiceno As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents cmbreason As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents lblexpirydate As Label
    Friend WithEvents cmbcess As ComboBox
    Friend WithEvents Label38 As Label
    Friend WithEvents ErrorShippingTax As PictureBox
    Friend WithEvents cmbshippingtax As ComboBox
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents lblsign4 As Label
    Friend WithEvents txtbalance As TextBox
    Friend WithEvents Label34 As Label
    Friend WithEvents cmbpaymode As ComboBox
    Friend WithEvents Label28 As Label
    Friend WithEvents SerialNo As DataGridViewTextBoxColumn
    Friend WithEvents Session As DataGridViewTextBoxColumn
    Friend WithEvents SerialTag As DataGridViewTextBoxColumn
    Friend WithEvents Quantity As DataGridViewTextBoxColumn
    Friend WithEvents UoM As DataGridViewTextBoxColumn
    Friend WithEvents PurchasePrice As DataGridViewTextBoxColumn
    Friend WithEvents Discount As DataGridViewTextBoxColumn
    Friend WithEvents GSTRate As DataGridViewTextBoxColumn
    Friend WithEvents Cess As DataGridViewTextBoxColumn
    Friend WithEvents TotalPrice As DataGridViewTextBoxColumn
    Friend WithEvents cmbitemtax As ComboBox
    Friend WithEvents Label31 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents btncalc As Button
    Friend WithEvents btnreminder As Button
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents Amount As DataGridViewTextBoxColumn
    Friend WithEvents lbltaxpercent As Label
    Friend WithEvents lblshippingamt As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents ErrorUoM As PictureBox
    Friend WithEvents lblsign3 As Label
    Friend WithEvents txtmrp As TextBox
    Friend WithEvents Label8 As Label
#End If

    ''' <summary>
    ''' Evaluated once per form instance, during construction, so the form uses whatever connection
    ''' string BillingData returns at that moment.
    ''' </summary>
    Dim _connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Built from the field above, which is declared first; VB runs field initializers in
    ''' declaration order, so the string is already set when this connection is created.
    ''' </summary>
    Dim _connection As New SqlCeConnection(_connectionString)
    Private _moduleName As String = String.Empty
    ''' <summary>
    ''' These pending values start empty rather than Nothing, so string comparisons and
    ''' concatenations on them work before anything is assigned.
    ''' </summary>
    Private _pendingClientId As String = String.Empty
    Private _pendingReference As String = String.Empty
    Private _pendingNote As String = String.Empty
    Private _saleReturnNo As String = String.Empty
    ''' <summary>
    ''' Friend rather than Private, so code elsewhere in the assembly can preset the state before
    ''' the form is shown.
    ''' </summary>
    Friend SelectedState As String = String.Empty
    Private _selectedType As String = String.Empty
    Private _selectedReason As String = String.Empty
    ''' <summary>
    ''' The added and editing flags start False and the selected index starts at 0.
    ''' </summary>
    Private _isAdded As Boolean = False
    Private _isEditing As Boolean = False
    Private _selectedIndex As Integer = 0

    ''' <summary>
    ''' ItemsTable is created empty with no columns. Any code that fills it through this Friend
    ''' field must add columns before adding rows.
    ''' </summary>
    Friend ItemsTable As New DataTable
    Friend ItemCount As Integer
    Friend ReferenceNo As String
    Friend ClientId As String = String.Empty
    Friend ClientName As String = String.Empty
    ''' <summary>
    ''' Starts False on every new instance, so each form begins as not loaded.
    ''' </summary>
    Friend IsLoaded As Boolean = False
    Friend CallerName As String = String.Empty
    ''' <summary>
    ''' A second table, private to the form, kept apart from ItemsTable.
    ''' </summary>
    Dim SummaryTable As New DataTable
    ''' <summary>
    ''' Money values use Decimal rather than Double, so sums of amounts such as 0.10 + 0.20 give
    ''' exactly 0.30 with no binary rounding. All of these totals start at zero.
    ''' </summary>
    Dim _subTotal As Decimal = Decimal.Zero
    Dim _discountValue As Decimal = Decimal.Zero
    Dim _discount As Decimal = Decimal.Zero
    Dim _shippingCharge As Decimal = Decimal.Zero
    Dim _grandTotal As Decimal = Decimal.Zero
    Dim _taxableAmount As Decimal = Decimal.Zero
    Dim _cgstTotal As Decimal = Decimal.Zero
    Dim _sgstTotal As Decimal = Decimal.Zero
    Dim _igstTotal As Decimal = Decimal.Zero
    Dim _cessTotal As Decimal = Decimal.Zero
    Dim _tcsAmount As Decimal = Decimal.Zero
    Dim _shippingAmount As Decimal = Decimal.Zero
    Dim _paymentAmount As Decimal = Decimal.Zero

    ''' <summary>
    ''' The only string in this group of amount fields; it starts empty.
    ''' </summary>
    Dim _tcs As String = String.Empty
    ''' <summary>
    ''' True only until first set otherwise, which lets one-time first-load work be told apart from
    ''' later runs.
    ''' </summary>
    Dim _isFirstLoad As Boolean = True
    Dim _isClosing As Boolean = False
    ''' <summary>
    ''' The item validity flags start False, so nothing counts as valid until it is checked.
    ''' </summary>
    Dim _isQtyValid As Boolean = False
    Dim _isPriceValid As Boolean = False
    Dim _isProductValid As Boolean = False
    Private _mobileText As String = String.Empty
    Private _addressText As String = String.Empty
    Private _stateText As String = String.Empty

    ''' <summary>
    ''' The customer validity flags also start False, with one exception below.
    ''' </summary>
    Dim _isClientValid As Boolean = False
    Dim _isMobileValid As Boolean = False
    Dim _isStateValid As Boolean = False
    ''' <summary>
    ''' Unlike the other flags this one starts True, so the shipping input counts as valid before it
    ''' is ever checked.
    ''' </summary>
    Dim _isShippingValid As Boolean = True
    Dim _isUomValid As Boolean = False
    Dim _isTaxValid As Boolean = False
    Dim _invoiceNoText As String = String.Empty
    Dim _gstinText As String = String.Empty
    Friend _invoiceId As String = String.Empty
    Friend InvoiceReference As String = String.Empty
    ''' <summary>
    ''' Seeded from Defaults.DefaultDiscount instead of an empty string, so this rate has a starting
    ''' value before any selection sets it.
    ''' </summary>
    Dim _shippingCessRate As String = Defaults.DefaultDiscount
    Dim _itemNameText As String = String.Empty
    Dim _productCodeText As String = String.Empty
    Dim _rewardMinInvValue As String = String.Empty
    Dim _rewardPointValue As String = String.Empty
    Dim _isRewardEnabled As Boolean = False
    Dim _rewardExpirePeriod As String = String.Empty
    Dim _cessText As String = String.Empty
    Dim _redeemMaxPointPerInvoice As String = String.Empty
    Dim _paymentText As String = String.Empty
    Dim _rewardMinPointBalance As String = String.Empty
    Dim _typeText As String = String.Empty
    Dim _reasonText As String = String.Empty
    Dim _shippingTaxText As String = String.Empty
    Dim _balanceText As String = String.Empty
    Dim _uomText As String = String.Empty
    Dim _batchExpiry As String = String.Empty
    Dim _itemTaxListClosed As Boolean = False
    ''' <summary>
    ''' Both flags start False on every new instance, so a fresh form starts as neither printed nor
    ''' saved.
    ''' </summary>
    Dim _isPrinted As Boolean = False
    Dim _isSaved As Boolean = False

    ''' <summary>
    ''' A Decimal that starts at zero, separate from the totals above.
    ''' </summary>
    Dim _firstUnitSalePrice As Decimal = Decimal.Zero

    ''' <summary>
    ''' VB inserts the base Form constructor call and then the field initializers ahead of this
    ''' body, so every field above is set before InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Form is disposed even if disposing the component
        ' container throws.
        Try
            ' The container is disposed only when disposing is True, which means Dispose was
            ' called from code rather than during finalization, and only when the container was
            ' created. This avoids a NullReferenceException on a form that never got one.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' Runs in every case. It lets Form release its window handle and child controls
            ' whether or not the container was disposed.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
