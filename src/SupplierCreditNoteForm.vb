' Declares the cleanup and per-form state for a Windows Forms window whose fields describe a
' supplier credit note held in a SQL Server Compact database. When the form is built, the field
' initializers run first: they read the connection string, create a connection object without
' opening it, and set totals, flags and lookup tables to their starting values.
' InitializeComponent then builds the controls. Running totals, supplier tax details and status
' flags sit in private fields for the rest of the class to read and update. Dispose frees the
' designer's component container before the base form cleans itself up.
Imports System.Data.SqlServerCe

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SupplierCreditNoteForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure MyBase.Dispose still runs if disposing the component container
        ' throws.
        Try
            ' When disposing is False (the finalizer path), managed components are left alone. A
            ' container that is Nothing means nothing was ever registered in it, so there is
            ' nothing to free.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' The base form's cleanup runs on every path, so the window handle and child controls
            ' are released even after an error above.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

#If False Then
    ''' <summary>
    ''' The condition False leaves every declaration in this block out of compilation. WithEvents
    ''' would otherwise let Handles clauses attach to these controls' events.
    ''' </summary>
    Friend WithEvents SupplierGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents NoteLabel As System.Windows.Forms.Label
    Friend WithEvents StateErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents VendorLabel As System.Windows.Forms.Label
    Friend WithEvents StateComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents StateLabel As System.Windows.Forms.Label
    Friend WithEvents MobileTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents ClientErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ClientNameRequiredLabel As System.Windows.Forms.Label
    Friend WithEvents ClientNameLabel2 As System.Windows.Forms.Label
    Friend WithEvents ReferenceLabel As System.Windows.Forms.Label
    Friend WithEvents TypeComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents DateCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents NoteDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents BillNoLabel As System.Windows.Forms.Label
    Friend WithEvents BillNumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ItemGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents UoMErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents UoMCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents CodeLabel As System.Windows.Forms.Label
    Friend WithEvents ItemListBox As System.Windows.Forms.ListBox
    Friend WithEvents DescriptionLabel2 As System.Windows.Forms.Label
    Friend WithEvents ProductDescriptionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ItemTaxComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents TaxLabel As System.Windows.Forms.Label
    Friend WithEvents ItemTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents BarcodeLabel2 As System.Windows.Forms.Label
    Friend WithEvents AmountErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents CessComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents CessLabel As System.Windows.Forms.Label
    Friend WithEvents DiscountLabel As System.Windows.Forms.Label
    Friend WithEvents ProductDiscountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PriceLabel As System.Windows.Forms.Label
    Friend WithEvents CodeTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TaggingTextLabel2 As System.Windows.Forms.Label
    Friend WithEvents CodeRadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents TaggingRadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents SignatureLabel2 As System.Windows.Forms.Label
    Friend WithEvents SignatureLabel1 As System.Windows.Forms.Label
    Friend WithEvents QuantityLabel As System.Windows.Forms.Label
    Friend WithEvents PurchasePriceLabel As System.Windows.Forms.Label
    Friend WithEvents PurchasePriceErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents QuantityErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents ProductErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents GstLabel As System.Windows.Forms.Label
    Friend WithEvents SessionLabel As System.Windows.Forms.Label
    Friend WithEvents AddButton2 As System.Windows.Forms.Button
    Friend WithEvents SerialNoLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' The grid's eight text columns are declared just below, from serial number through total
    ''' price.
    ''' </summary>
    Friend WithEvents ItemsDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents SerialNoColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SessionColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantityColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PurchasePriceColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DiscountColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GstRateColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CessColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalPriceColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalPriceTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TotalPriceLabel As System.Windows.Forms.Label
    Friend WithEvents PurchasePriceTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents UnitPriceLabel As System.Windows.Forms.Label
    Friend WithEvents QuantityCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents QuantityTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents ItemNameLabel As System.Windows.Forms.Label
    Friend WithEvents RemarksGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents RemarksTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonPanel As System.Windows.Forms.Panel
    Friend WithEvents SaveButton2 As System.Windows.Forms.Button
    Friend WithEvents CalcButton2 As System.Windows.Forms.Button
    Friend WithEvents ReminderButton2 As System.Windows.Forms.Button
    Friend WithEvents LayoutPanel As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' The grid for particulars has two text columns, a name and an amount.
    ''' </summary>
    Friend WithEvents ParticularsDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents ParticularsNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HelpToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents RowContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ModifyParticularMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TcsLabel As Label
    Friend WithEvents TcsComboBox2 As ComboBox
#End If

    ''''''''''''''''' GLOBAL DECLARATION SECTION '''''''''''''''''
    Private ConnectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Built from the string above when the form is constructed. Constructing it does not open it,
    ''' so any command that uses it needs an Open and a matching Close around it.
    ''' </summary>
    Private Connection As New SqlCeConnection(ConnectionString)
    Private CreditNoteRef As String = String.Empty
    Private NoteNo As String = String.Empty
    Private _creditNoteNo As String = String.Empty
    ''' <summary>
    ''' Declared Friend rather than Private, so other code in the same assembly can read or set the
    ''' mode before the form is used.
    ''' </summary>
    Friend _formMode As String = String.Empty
    Private _lastItemCode As String = String.Empty
    Private _lastItemName As String = String.Empty
    Private _isAdded As Boolean = False
    Private _isLoaded As Boolean = False
    Private DocTaxMethod As Integer = 0
    ''' <summary>
    ''' A new DataTable has no columns, so any code that adds rows must define its schema first.
    ''' </summary>
    Friend _itemsTable As DataTable = New DataTable
    ''' <summary>
    ''' Assigning Nothing to an Integer gives 0, so the index starts at 0 and not at a "no
    ''' selection" value.
    ''' </summary>
    Friend SelectedRowIndex As Integer = Nothing
    ''' <summary>
    ''' No initializer, so this stays Nothing until something assigns it. String operations on it
    ''' before then can fail.
    ''' </summary>
    Friend _billNumber As String
    Friend PendingSearchWord As String = String.Empty
    Friend SerialPickerRequested As Boolean = False
    Friend NoteType As String = String.Empty
    Private _itemsView As DataTable = New DataTable
    ''' <summary>
    ''' Assigning Nothing to a Decimal gives 0D. This and the totals below therefore all start at
    ''' zero, which keeps early sums well defined.
    ''' </summary>
    Private _subTotal As Decimal = Nothing
    Private _discountAmount As Decimal = Nothing
    Private _extraCharge As Decimal = Nothing
    Private _grandTotal As Decimal = Nothing
    Private _roundOffAmount As Decimal = Nothing
    Private _cgstTotal As Decimal = Nothing
    Private _sgstTotal As Decimal = Nothing
    Private _igstTotal As Decimal = Nothing
    Private _cessTotal As Decimal = Nothing
    Private _tcsAmount As Decimal = Nothing
    Private SupplierTaxState As String = String.Empty
    Private SupplierAddress As String = String.Empty
    Private SupplierGstin As String = String.Empty
    ''' <summary>
    ''' Starts True. With no supplier loaded, the form behaves as if the supplier is in the same
    ''' state.
    ''' </summary>
    Private IsSameState As Boolean = True
    Private _isClosing As Boolean = False
    Private _isValid As Boolean = False
    Private _serialNumber As String = String.Empty
    Private _isCodeSelected As Boolean = False
    Private _isDirty As Boolean = False
    Private _isCalculated As Boolean = False
    Private _billStatus As String = String.Empty
    ''' <summary>
    ''' The only status field with a non-empty starting value, "OPEN"; _billStatus starts empty.
    ''' </summary>
    Private _formState As String = "OPEN"
    ''' <summary>
    ''' Read once from Defaults.DefaultDiscount while the form is constructed. Later changes to that
    ''' value do not reach an existing form.
    ''' </summary>
    Private ShippingCessRate As String = Defaults.DefaultDiscount
    Private ActiveItems As DataTable = New DataTable
    ''' <summary>
    ''' Starts empty and uses the default string comparer, which is ordinal and case-sensitive, so
    ''' keys that differ only in case are separate entries.
    ''' </summary>
    Private ProductNameIndex As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Private SuggestionsShown As Boolean = False
    Private HasProducts As Boolean = False
    Private _itemTaxListClosed As Boolean = False
    Private _cessListClosed As Boolean = False

    ''' <summary>
    ''' VB runs the field initializers above after the implicit base constructor call and before
    ''' this body. The connection and tables therefore exist before InitializeComponent creates any
    ''' control. If GetConnectionString throws, construction fails before any control is built.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
