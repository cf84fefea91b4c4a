' Holds the state and disposal logic for a billing form: the database connection, the tables
' behind the item, category and order grids, the bill and tax totals, the bill and KOT text, the
' status flags and the printer settings. When an instance is created, the field initializers run
' in source order before the constructor body calls InitializeComponent. Because of that order,
' the connection string is read before the SqlCeConnection that needs it, and the DashboardForm
' values are copied before any control exists. The DataTables and LocalReport objects are created
' empty with the form and live as long as it does. Friend members such as CurrentBillNumber,
' BillAmount and OrderItemsTable can be read and set by other code in the same assembly.
Imports System.Data.SqlServerCe
Imports Microsoft.Reporting.WinForms

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated>
Partial Public Class BillingForm3
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

#If False Then
    Friend WithEvents _contentPanel As System.Windows.Forms.Panel
    Friend WithEvents _logoBox As System.Windows.Forms.PictureBox
    Friend WithEvents _headerLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _leftPanel As System.Windows.Forms.Panel
    Friend WithEvents _centerPanel As System.Windows.Forms.Panel
    Friend WithEvents _helpToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents _timeLabel As System.Windows.Forms.Label
    Friend WithEvents _mainLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _itemCardLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _itemCardPanel As System.Windows.Forms.Panel
    Friend WithEvents _itemCardImage As System.Windows.Forms.PictureBox
    Friend WithEvents _itemCardNameLabel As System.Windows.Forms.Label
    Friend WithEvents _itemCardPriceLabel As System.Windows.Forms.Label
    Friend WithEvents _itemCardPanel2 As System.Windows.Forms.Panel
    Friend WithEvents _itemCardImage2 As System.Windows.Forms.PictureBox
    Friend WithEvents _itemCardNameLabel2 As System.Windows.Forms.Label
    Friend WithEvents _itemCardPriceLabel2 As System.Windows.Forms.Label
    Friend WithEvents _itemCardPanel3 As System.Windows.Forms.Panel
    Friend WithEvents _itemCardImage3 As System.Windows.Forms.PictureBox
    Friend WithEvents _itemCardNameLabel3 As System.Windows.Forms.Label
    Friend WithEvents _itemCardPriceLabel3 As System.Windows.Forms.Label
    Friend WithEvents _itemCardPanel4 As System.Windows.Forms.Panel
    Friend WithEvents _itemCardImage4 As System.Windows.Forms.PictureBox
    Friend WithEvents _itemCardNameLabel4 As System.Windows.Forms.Label
    Friend WithEvents _itemCardPriceLabel4 As System.Windows.Forms.Label
    Friend WithEvents _itemCardPanel5 As System.Windows.Forms.Panel
    Friend WithEvents _itemCardImage5 As System.Windows.Forms.PictureBox
    Friend WithEvents _itemCardNameLabel5 As System.Windows.Forms.Label
    Friend WithEvents _itemCardPriceLabel5 As System.Windows.Forms.Label
    Friend WithEvents _itemCardPanel6 As System.Windows.Forms.Panel
    Friend WithEvents _itemCardImage6 As System.Windows.Forms.PictureBox
    Friend WithEvents _itemCardNameLabel6 As System.Windows.Forms.Label
    Friend WithEvents _itemCardPriceLabel6 As System.Windows.Forms.Label
    Friend WithEvents _itemGridLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _searchLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _panel8 As System.Windows.Forms.Panel
    Friend WithEvents _searchButton As System.Windows.Forms.Button
    Friend WithEvents _itemSearchTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _panel7 As System.Windows.Forms.Panel
    Friend WithEvents _categoryLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _panel9 As System.Windows.Forms.Panel
    Friend WithEvents _modePanel As System.Windows.Forms.Panel
    Friend WithEvents _codeRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _nameRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents _panel17 As System.Windows.Forms.Panel
    Friend WithEvents _itemsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents _orderLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _orderPanel As System.Windows.Forms.Panel
    Friend WithEvents _categoryGrid As System.Windows.Forms.DataGridView
    Friend WithEvents _headerPanel As System.Windows.Forms.Panel
    Friend WithEvents _label1 As System.Windows.Forms.Label
    Friend WithEvents _buttonLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _panel4 As System.Windows.Forms.Panel
    Friend WithEvents _takeAwayButton As System.Windows.Forms.Button
    Friend WithEvents _dineInButton As System.Windows.Forms.Button
    Friend WithEvents _clientPanel As System.Windows.Forms.Panel
    Friend WithEvents _addressBox As System.Windows.Forms.TextBox
    Friend WithEvents _addressLabel As System.Windows.Forms.Label
    Friend WithEvents _clientComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _clientLabel As System.Windows.Forms.Label
    Friend WithEvents _panel11 As System.Windows.Forms.Panel
    Friend WithEvents _groupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents _particularsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents _panel12 As System.Windows.Forms.Panel
    Friend WithEvents _generateButton As System.Windows.Forms.Button
    Friend WithEvents _panel13 As System.Windows.Forms.Panel
    Friend WithEvents _panel18 As System.Windows.Forms.Panel
    Friend WithEvents _panel14 As System.Windows.Forms.Panel
    Friend WithEvents _roundOffAmountLabel As System.Windows.Forms.Label
    Friend WithEvents _discountAmountLabel As System.Windows.Forms.Label
    Friend WithEvents _sgstAmountLabel As System.Windows.Forms.Label
    Friend WithEvents _cgstAmountLabel As System.Windows.Forms.Label
    Friend WithEvents _discountLabel As System.Windows.Forms.Label
    Friend WithEvents _roundOffLabel As System.Windows.Forms.Label
    Friend WithEvents _sgstLabel As System.Windows.Forms.Label
    Friend WithEvents _cgstLabel As System.Windows.Forms.Label
    Friend WithEvents _totalAmountLabel As System.Windows.Forms.Label
    Friend WithEvents _dataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents _clockTimer As System.Windows.Forms.Timer
    Friend WithEvents _dataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents _printerStatusTimer As System.Windows.Forms.Timer
    Friend WithEvents _kotButton As System.Windows.Forms.Button
    Friend WithEvents _mobileTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _servedByLabel As System.Windows.Forms.Label
    Friend WithEvents _servedByComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _label7 As System.Windows.Forms.Label
    Friend WithEvents _tableLabel As System.Windows.Forms.Label
    Friend WithEvents _tableComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _label4 As System.Windows.Forms.Label
    Friend WithEvents _typeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _nightModePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents _tableStarLabel As System.Windows.Forms.Label
    Friend WithEvents _swapTableLink As System.Windows.Forms.LinkLabel
    Friend WithEvents _dataGridViewImageColumn3 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents _dataGridViewImageColumn4 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents _clearTableLink As System.Windows.Forms.LinkLabel
    Friend WithEvents _groupNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _dataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _rateColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _sign3Label As System.Windows.Forms.Label
    Friend WithEvents _discountAllTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label10 As System.Windows.Forms.Label
    Friend WithEvents _sessionColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _itemAddColumn As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents _quantityColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _itemMinusColumn As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents _purchasePriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _totalPriceColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _deletedColumn As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents _imageLoadingPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents _backgroundPrintWorker As System.ComponentModel.BackgroundWorker
#End If

#Region "Declarations"
    ''' <summary>
    ''' Read once per instance from BillingData.GetConnectionString when the form is created, so
    ''' this form keeps the string it got at that moment.
    ''' </summary>
    Private _connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Built from the field above. Initializers run top to bottom, so moving this line above
    ''' _connectionString would hand the constructor Nothing instead of the string. Creating a
    ''' SqlCeConnection does not open it, so no database file is touched until Open is called.
    ''' </summary>
    Private _connection As New SqlCeConnection(_connectionString)
    Private _customerCode As String = String.Empty
    Private _selectedClientText As String = String.Empty
    Private _selectedTypeText As String = String.Empty
    Private _selectedSessionText As String = String.Empty
    Private _searchFilterText As String = String.Empty
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so comparisons and concatenation work before
    ''' a bill number is assigned.
    ''' </summary>
    Friend CurrentBillNumber As String = String.Empty
    Private _lastBillText As String = String.Empty
    Private _lastKotText As String = String.Empty
    Private _isPrinting As Boolean = False
    Private _isLoading As Boolean = False
    Private _orderStage As Integer = 0
    ''' <summary>
    ''' Each DataTable in this region is created with no columns and no rows, so whatever fills it
    ''' must supply the schema. A For Each over a table that has not been filled simply runs zero
    ''' times.
    ''' </summary>
    Private _itemsTable As New DataTable
    Friend CategoriesTable As New DataTable
    Friend ParticularsTable As New DataTable
    Private _kitchenIdTable As New DataTable
    Friend _orderItems As New DataTable
    ''' <summary>
    ''' Has no initializer, so a new form reads 0 here, which is the same value as the first row's
    ''' index.
    ''' </summary>
    Friend SelectedItemIndex As Integer
    ''' <summary>
    ''' Unlike the client fields below, this starts as Nothing. Calling a String method on it before
    ''' it is assigned throws a NullReferenceException, while Len or String.IsNullOrEmpty treat it
    ''' as empty.
    ''' </summary>
    Friend TableName As String
    Friend ClientName As String = String.Empty
    Friend ClientMobile As String = String.Empty
    Friend IsDineIn As Boolean = False
    Friend ServedBy As String = String.Empty
    Friend IsNewCustomer As Boolean = False
    Private _darkMode As Boolean = False
    Private _taxTable As New DataTable
    ''' <summary>
    ''' The money fields are Decimal, so a sum such as 0.10 + 0.20 is exactly 0.30 with no binary
    ''' rounding drift. Each of these totals starts at 0.
    ''' </summary>
    Private _subTotal As Decimal = 0
    Private _discountAmount As Decimal = 0
    Private _cgstAmount As Decimal = 0
    Friend BillAmount As Decimal = 0
    Private _roundOffAmount As Decimal = 0
    Private _cgstTotal As Decimal = 0
    Private _sgstTotal As Decimal = 0
    Private _igstTotal As Decimal = 0
    Private _paidAmount As Decimal = 0
    Private _balanceAmount As Decimal = 0
    ''' <summary>
    ''' _isFirstLoad and _isRowEditable are the only Boolean fields in this region that start True.
    ''' Every other flag starts False.
    ''' </summary>
    Private _isFirstLoad As Boolean = True
    Private _isBillGenerated As Boolean = False
    Private _isKotPrinted As Boolean = False
    Private _isTableOccupied As Boolean = False
    Private _isClientSelected As Boolean = False
    Private _billPrefix As String = String.Empty
    Private _kotPrefix As String = String.Empty
    Private _paymentMode As String = String.Empty
    Private _orderType As String = String.Empty
    Private _employeeId As String = String.Empty
    Private _clientId As String = String.Empty
    Private _isSearchByCode As Boolean = False
    Private _isSearchByName As Boolean = False
    Private _isItemSelected As Boolean = False
    Private _isRowEditable As Boolean = True
    Private _isDiscountApplied As Boolean = False
    Private _isNightMode As Boolean = False
    Private _billNumberText As String = String.Empty
    Private _kotNumberText As String = String.Empty
    Private _orderReference As String = String.Empty
    Private _gridSource As New DataTable
    Friend OrderItemsTable As New DataTable
    Friend OrderCount As Integer
    Private _companyName As String = String.Empty
    Private _companyAddress As String = String.Empty
    ''' <summary>
    ''' Has no initializer, so it is Nothing, unlike the company name and address, which start as
    ''' empty strings.
    ''' </summary>
    Private _companyPhone As String
    Private _printTable As New DataTable
    Private _reportTableOne As New DataTable
    Private _reportTableTwo As New DataTable
    Private _reportTableThree As New DataTable
    Private _reportTableFour As New DataTable
    Private _reportTableFive As New DataTable
    ''' <summary>
    ''' _kotReport and _billReport are separate LocalReport instances created with the form, so data
    ''' sources or parameters set on one do not carry over to the other.
    ''' </summary>
    Private _kotReport As New LocalReport
    ''' <summary>
    ''' Nothing until assigned, so reading its Length before then throws.
    ''' </summary>
    Private _fileContent As Byte()
    ''' <summary>
    ''' These four fields copy values from My.Forms.DashboardForm when this form is built. Referring
    ''' to that default instance creates a DashboardForm if none exists or if the previous one was
    ''' disposed. The values are captured once, so later changes on DashboardForm do not reach an
    ''' existing instance of this form.
    ''' </summary>
    Private _serverName As String = My.Forms.DashboardForm.InvoicePrinterName
    Private _databaseName As String = My.Forms.DashboardForm.PosPrinterName
    Private _reportTitleText As String = My.Forms.DashboardForm.PrintScale
    Private _password As String = My.Forms.DashboardForm.PrintScaleMode
    ''' <summary>
    ''' Kept as a String, empty until set, rather than as a number.
    ''' </summary>
    Private _copyCount As String = String.Empty
    Private _billReport As New LocalReport
#End Region

    ''' <summary>
    ''' When this body runs, the base Form constructor and every field initializer above have
    ''' already finished. So the connection object, the empty tables and the copied DashboardForm
    ''' values already exist when InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' With Just My Code enabled, the debugger steps over this method. Form.Dispose calls it with
    ''' disposing True, and the finalizer path calls it with False. Only in the True case are the
    ''' designer-held components released, because during finalization other managed objects may
    ''' already have been finalized.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if releasing the components throws. The base
        ' Form resources, such as the window handle, are still freed before the exception moves
        ' on.
        Try
            ' The Nothing check stops Dispose from throwing when the designer container was never
            ' assigned. AndAlso skips that check entirely when disposing is False.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' Always reached, whichever branch above was taken, and it passes the same disposing
            ' value on so the base class follows the same managed or finalizer path.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
