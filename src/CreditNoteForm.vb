' Holds the construction, teardown and shared field state of a Windows Forms credit note window
' that talks to a SQL Server Compact database through the SqlServerCe provider. When an instance
' is created, the field initializers run first: they build a connection from
' BillingData.GetConnectionString, give the form its own empty data tables and set the flags and
' running totals to their starting values. Only then does the constructor call InitializeComponent
' to build the controls. The fields keep client, item, invoice and total state for the life of
' each form instance, and several are Friend so other code in the assembly can preset or read
' them. Dispose releases the component container and then always hands off to the base form.
Imports System.Data.SqlServerCe

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class CreditNoteForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container that components are added to; it can stay Nothing, which is why Dispose checks it
    ''' before disposing.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer

#If False Then
    Friend WithEvents SignatureLabel3 As System.Windows.Forms.Label
    Friend WithEvents MrpTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents UomErrorIcon2 As System.Windows.Forms.PictureBox
    Friend WithEvents ItemTaxComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents StateErrorIcon2 As System.Windows.Forms.PictureBox
    Friend WithEvents ClientErrorIcon2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents AddressTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents MobileErrorIcon2 As System.Windows.Forms.PictureBox
    Friend WithEvents MobileMandatoryLabel2 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents DatePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CessComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents StateComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ClientRadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents GuestRadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents MobileTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ClientTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents ClientNameMandatoryLabel2 As System.Windows.Forms.Label
    Friend WithEvents ClientNameLabel2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents InvoiceNoComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ClientInfoLabel2 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ClientComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ClientGstinTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TypeComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents UomComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents DescriptionLabel2 As System.Windows.Forms.Label
    Friend WithEvents ProductDescriptionTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents QtyErrorIcon2 As System.Windows.Forms.PictureBox
    Friend WithEvents ProductErrorIcon2 As System.Windows.Forms.PictureBox
    Friend WithEvents SignatureLabel1 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents SignatureLabel2 As System.Windows.Forms.Label
    Friend WithEvents SalePriceErrorIcon2 As System.Windows.Forms.PictureBox
    Friend WithEvents ProductDiscountTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SaveButton2 As System.Windows.Forms.Button
    Friend WithEvents PrintButton2 As System.Windows.Forms.Button
    Friend WithEvents CalcButton2 As System.Windows.Forms.Button
    Friend WithEvents ReminderButton2 As System.Windows.Forms.Button
    Friend WithEvents DeleteMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModifyParticularMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents AddButton2 As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents TotalPriceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents SalePriceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents QtyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents ProductNameComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents AmountColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents RemarksTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ReasonComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SerialNoColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SessionColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SerialTagColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantityColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UomColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PurchasePriceColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DiscountColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GstRateColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CessColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalPriceColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
#End If

#Region "Initializing Common Variables for this VOUCHER"
    ''' <summary>
    ''' Field initializers run in declaration order, so this string is assigned before the next line
    ''' uses it; GetConnectionString is called once for each form instance.
    ''' </summary>
    Private ConnectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Constructing a SqlCeConnection does not open it, so it must be opened before any command
    ''' runs on it; each form instance owns its own connection object.
    ''' </summary>
    Private _connection As SqlCeConnection = New SqlCeConnection(ConnectionString)
    Private NoteId As String = String.Empty
    Private ItemName As String = String.Empty
    Private ItemUnit As String = String.Empty
    Private LoadedNoteNumber As String = String.Empty
    Private SavedNoteNumber As String = String.Empty
    Friend ClientCode As String = String.Empty
    Private ClientName As String = String.Empty
    Private ClientGstin As String = String.Empty
    Private IsNoteAdded As Boolean = False
    Private IsNoteUpdated As Boolean = False
    Private SelectedRowIndex As Integer = 0
    ''' <summary>
    ''' Starts with no columns or rows; being Friend, it can be filled from elsewhere in the
    ''' assembly, and each form instance gets a separate table rather than a shared one.
    ''' </summary>
    Friend ItemsTable As New DataTable
    ''' <summary>
    ''' Assigning Nothing to an Integer yields 0, so this starts at 0 exactly like SelectedRowIndex;
    ''' an unset value cannot be told apart from a real first-row index of 0.
    ''' </summary>
    Friend SelectedIndex As Integer = Nothing
    ''' <summary>
    ''' The only string field here with no initializer, so it starts as Nothing rather than
    ''' String.Empty; VB's = "" comparison treats Nothing as empty, but calling a member such as
    ''' Length on it throws.
    ''' </summary>
    Friend InvoiceNumber As String
    Friend ProductCode As String = String.Empty
    Friend ProductDescription As String = String.Empty
    Friend IsGuestSale As Boolean = False
    Friend SearchText As String = String.Empty
    ''' <summary>
    ''' Private counterpart to ItemsTable, created empty with the form and visible only inside this
    ''' class.
    ''' </summary>
    Private SummaryTable As New DataTable
    ''' <summary>
    ''' All amount fields are Decimal and start at 0, so sums of currency values avoid binary
    ''' floating-point rounding until they are calculated.
    ''' </summary>
    Private GrossAmount As Decimal = 0
    Private NetAmount As Decimal = 0
    Private TaxAmount As Decimal = 0
    Private NoteTotal As Decimal = 0
    Private NoteRoundOff As Decimal = 0
    Private CgstTotal As Decimal = 0
    Private SgstTotal As Decimal = 0
    Private IgstTotal As Decimal = 0
    Private CessTotal As Decimal = 0
    Private TcsAmount As Decimal = 0
    Private RoundOffAmount As Decimal = 0
    Private GrandTotal As Decimal = 0
    Private TcsTaxName As String = String.Empty
    ''' <summary>
    ''' A new form therefore begins as a new entry that is not saved, printed, calculated or dirty,
    ''' since only this flag starts True among the status flags.
    ''' </summary>
    Private IsNewEntry As Boolean = True
    Private IsSaved As Boolean = False
    Private IsPrinted As Boolean = False
    Private IsCalculated As Boolean = False
    Private IsDirty As Boolean = False
    Private ReasonText As String = String.Empty
    Private RemarksText As String = String.Empty
    Private StatusText As String = String.Empty
    ''' <summary>
    ''' The validation flags all start False, so nothing counts as valid until something explicitly
    ''' sets it.
    ''' </summary>
    Private IsValid As Boolean = False
    Private IsQtyValid As Boolean = False
    Private IsProductValid As Boolean = False
    ''' <summary>
    ''' Starts True, unlike the validation flags around it, so tax is treated as applicable by
    ''' default.
    ''' </summary>
    Private IsTaxApplicable As Boolean = True
    Private IsClientValid As Boolean = False
    Private IsMobileValid As Boolean = False
    Private ClientNameText As String = String.Empty
    Private ClientMobile As String = String.Empty
    Friend InvoiceId As String = String.Empty
    Friend InvoiceNo As String = String.Empty
    Private DefaultStateCode As String = Defaults.DefaultDiscount
    Private AddressText As String = String.Empty
    Private MobileText As String = String.Empty
    Private GstinText As String = String.Empty
    Private TaxText As String = String.Empty
    Private IsEditing As Boolean = False
    Private ItemNameText As String = String.Empty
    Private DescriptionText As String = String.Empty
    Private QtyText As String = String.Empty
    Private PriceText As String = String.Empty
    Private DiscountText As String = String.Empty
    Private TaxRateText As String = String.Empty
    Private CessText As String = String.Empty
    Private InvoiceText As String = String.Empty
    Private ReasonCode As String = String.Empty
    Private UomCode As String = String.Empty
    ''' <summary>
    ''' Both list-closed flags start False for every new form instance.
    ''' </summary>
    Private ItemTaxListClosed As Boolean = False
    Private CessListClosed As Boolean = False
    Private IsSalePriceStored As Boolean = False
    ''' <summary>
    ''' Paired with IsSalePriceStored: both start cleared, and because 0 could also be a genuine
    ''' price, only the flag shows whether a price is actually held.
    ''' </summary>
    Private StoredSalePrice As Decimal = 0
#End Region

    ''' <summary>
    ''' InitializeComponent runs after every field initializer, so the connection, tables and flags
    ''' already exist when the controls are created.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees that the base form's Dispose runs even if disposing the component
        ' container throws.
        Try
            ' Components are released only on an explicit Dispose (disposing True), not from a
            ' finalizer, and only if the container was ever created.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' Runs on both paths and passes the same disposing flag through, so the base Form can
            ' free its own handles and child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
