' Holds the state of a sale-invoice window: a SQL Server Compact connection, empty data tables for
' items, invoice details, types, units, products, customers, settings and tax, Decimal amount
' fields, status flags and a LocalReport for printing. Field initializers run first, so the
' connection object exists before the constructor calls InitializeComponent. Dispose releases the
' designer component container and then hands off to the base form.
Imports System.Data.SqlServerCe
Imports Microsoft.Reporting.WinForms

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SaleInvoiceForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

#If False Then
    ''' <summary>
    ''' The compiler drops everything up to the matching #End If because the condition is the
    ''' constant False, so none of these control declarations become members of the class.
    ''' </summary>
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents txtmobile As System.Windows.Forms.TextBox
    Friend WithEvents ErrorClient As System.Windows.Forms.PictureBox
    Friend WithEvents txtclient As System.Windows.Forms.TextBox
    Friend WithEvents lblclientnamemandatory As System.Windows.Forms.Label
    Friend WithEvents lblclientname As System.Windows.Forms.Label
    Friend WithEvents cmbtype As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblitem As System.Windows.Forms.Label
    Friend WithEvents txtserialno As System.Windows.Forms.TextBox
    Friend WithEvents lblserialtext As System.Windows.Forms.Label
    Friend WithEvents cmbuom As System.Windows.Forms.ComboBox
    Friend WithEvents lbldescription As System.Windows.Forms.Label
    Friend WithEvents txtproddesc As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents ErrorSalePrice As System.Windows.Forms.PictureBox
    Friend WithEvents QtyErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents Sign1Label As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblsign2 As System.Windows.Forms.Label
    Friend WithEvents ProductDiscountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DiscountLabel As System.Windows.Forms.Label
    Friend WithEvents BaseRateLabel As System.Windows.Forms.Label
    Friend WithEvents QtyLabel As System.Windows.Forms.Label
    Friend WithEvents UnitPriceLabel As System.Windows.Forms.Label
    Friend WithEvents TotalPriceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents SalePriceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SalePriceLabel As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents QtyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents QtyCaptionLabel As System.Windows.Forms.Label
    Friend WithEvents LayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents ItemNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents PriceInfoLabel As System.Windows.Forms.Label
    Friend WithEvents MobileErrorIcon As System.Windows.Forms.PictureBox
    Friend WithEvents PrintButton As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnsalepricecal As System.Windows.Forms.PictureBox
    Friend WithEvents btndiscountcal As System.Windows.Forms.PictureBox
    Friend WithEvents lblexpirydate As System.Windows.Forms.Label
    Friend WithEvents cmbcess As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents LinkAreaCalculator As System.Windows.Forms.LinkLabel
#End If

    ''' <summary>
    ''' This runs as a field initializer, so the connection string is read once for each new form
    ''' instance, before the constructor body runs.
    ''' </summary>
    Dim _connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' The connection is created here but not opened, so callers must open it before running
    ''' commands.
    ''' </summary>
    Dim _connection As SqlCeConnection = New SqlCeConnection(_connectionString)
    Dim _pendingCode As String = String.Empty
    Dim _rowCount As Integer = 0
    ''' <summary>
    ''' Friend lets other code in the same assembly read and fill this table directly.
    ''' </summary>
    Friend ItemsTable As DataTable = New DataTable
    ''' <summary>
    ''' Defaults to 0 until assigned.
    ''' </summary>
    Friend SelectedId As Integer
    Dim _detailsTable As DataTable = New DataTable
    ''' <summary>
    ''' The amount fields are Decimal, so sums stay exact in base ten, e.g. 0.1 + 0.2 gives exactly
    ''' 0.3 instead of a binary approximation; each one starts at 0.
    ''' </summary>
    Dim _itemRate As Decimal
    Dim _itemDiscount As Decimal
    Dim _adjustmentAmount As Decimal
    Dim _taxableAmount As Decimal
    Dim _taxAmount As Decimal
    Dim _cessAmount As Decimal
    Dim _netAmount As Decimal
    Dim _quantity As Decimal
    Dim _roundOff As Decimal
    ''' <summary>
    ''' Starts True, so a freshly constructed form begins as a new invoice, while the edit, loading
    ''' and printed flags start False.
    ''' </summary>
    Dim _isNewInvoice As Boolean = True
    Dim _isLoading As Boolean = False
    Dim _isDiscountEdited As Boolean = False
    Dim _invoiceNumber As String = String.Empty
    ''' <summary>
    ''' The date is kept as text and stays empty until something assigns it.
    ''' </summary>
    Dim _invoiceDate As String = String.Empty
    Dim _isFirstLoad As Boolean = True
    Dim _isEditMode As Boolean = False
    Dim _isPrinted As Boolean = False
    Dim _customerName As String = String.Empty
    Dim _customerMobile As String = String.Empty
    ''' <summary>
    ''' Each table is created with no columns or rows and takes its schema only when it is filled.
    ''' </summary>
    Dim TypesTable As DataTable = New DataTable
    Dim _unitsTable As DataTable = New DataTable
    Dim ProductsTable As DataTable = New DataTable
    Dim _customersTable As DataTable = New DataTable
    Dim _settingsTable As DataTable = New DataTable
    Dim _taxTable As DataTable = New DataTable

    ''' <summary>
    ''' LocalReport renders report definitions in-process, and _reportPath stays empty until a path
    ''' is assigned.
    ''' </summary>
    Dim _report As LocalReport = New LocalReport
    Dim _reportPath As String = String.Empty

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' When disposing is False, the call comes from finalization and managed objects are
            ' skipped; components is Nothing when the designer created no components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base form then releases its window handle and child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
