' Holds the dashboard form's shared state: two database connections, a long set of Friend settings
' flags and strings, background workers, chart objects, report objects, timers and an
' attendance-device object, all created by field initializers. Because those initializers run
' before the constructor body, every one of these objects exists before InitializeComponent builds
' the designer controls and before InitializeLinkTable runs. The daily and monthly figures, chart
' series and data tables start empty or at "0", so the form has values to show before any worker
' fills them. Dispose releases the designer component container and then always hands off to the
' base form.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Text
Imports DevExpress.XtraCharts
Imports Microsoft.Reporting.WinForms

Partial Public Class DashboardForm
    Inherits System.Windows.Forms.Form

#Region "Variables"
    'Required by the Windows Form Designer

    Private _connectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' The connection is only constructed here with the string read at form creation, not opened,
    ''' so code that uses it must open and close it itself.
    ''' </summary>
    Private _connection As New SqlCeConnection(_connectionString)
    ''' <summary>
    ''' A second connection is built the same way from BillingData.GetRemoteSetting, separate from
    ''' the primary one above.
    ''' </summary>
    Private _secondaryConnectionString As String = BillingData.GetRemoteSetting()
    Private _secondaryConnection As New SqlCeConnection(_secondaryConnectionString)

    ''' <summary>
    ''' These Friend fields are defaults that hold until something in the same assembly assigns
    ''' them, since Friend lets other types in the project read and write them directly.
    ''' </summary>
    Friend SmsEnabled As Boolean = False
    Friend EmailFeatureAvailable As Boolean = True
    Friend _hasBusinessFeatures As Boolean = False
    Friend ReportingEnabled As Boolean = False
    Friend _isFilterActive As Boolean = False
    Friend _isClientReportEnabled As Boolean = False
    Friend _clientReportTitle As String = String.Empty
    Friend AppId As String = String.Empty
    Friend LicenseUserId As String = String.Empty
    Friend _selectedProduct As String = String.Empty
    Friend FinancialYearSeq As String = String.Empty
    Friend CompanyCode As String = String.Empty
    Friend SelectedId As String = String.Empty
    Friend _companyAddress As String = String.Empty
    Friend _companyPhone As String = String.Empty
    Friend _companyEmail As String = String.Empty
    Friend _companyGstin As String = String.Empty
    Friend _companyLogoPath As String = String.Empty
    Friend _currencySymbol As String = String.Empty
    Friend _invoicePrefix As String = String.Empty
    Friend EmailFeatureActive As Boolean = False
    Friend RoundOffTotalBillAmount As Boolean = True
    Friend DecimalQuantityEnabled As Boolean = True
    ''' <summary>
    ''' Numeric settings such as this one and DefaultCustomerType start at 0 rather than at a text
    ''' value like the string settings.
    ''' </summary>
    Friend DefaultTaxMethod As Integer = 0
    Friend CreditLimitAction As String = String.Empty
    Friend SerialDuplicateAction As String = String.Empty
    Friend DefaultCustomerType As Integer = 0
    Friend AllowCustomerTypeChange As Boolean = True
    Friend NegativeStockSaleAllowed As Boolean = True
    Friend SalePriceExcludesTax As Boolean = True
    Friend AutoAddItem As Boolean = False
    Friend ShowPrintPreview As Boolean = False
    Friend _backupFolderPath As String = "TOTAL SAVINGS : "
    Private ShowStartupNotices As Boolean = True
    Friend DefaultUnit As String = String.Empty
    Friend _isAdminUser As Boolean = True
    ''' <summary>
    ''' CostingType and BusinessType carry non-empty text defaults, unlike most string settings
    ''' here, which start as String.Empty.
    ''' </summary>
    Friend CostingType As String = "FIFO"
    Friend BusinessType As String = "General"
    Friend ShowItemImage As Boolean = False
    Friend ShowRecordInfoMouseHover As Boolean = True
    Friend AskUserToPrintReceipt As Boolean = True
    Friend _isLogoVisible As Boolean = True
    Friend ShowMrpSavings As Boolean = False
    Friend UseZplBarcode As Boolean = False
    Friend _printerModel As String = "Zebra"
    Friend _isSoundEnabled As Boolean = True
    Friend AutoFillDeliveryTerms As Boolean = True
    Friend UseProductPriceList As Boolean = False
    Friend UsePriceCategory As Boolean = False
    Friend ManufacturingEnabled As Boolean = False
    Friend ShowLastPurchasePrice As Boolean = False
    Friend RewardPointsEnabled As Boolean = False
    Friend _isAlertPending As Boolean = False
    Friend _isDueListLoaded As Boolean = False
    Friend ItemTaxEditable As Boolean = True
    Friend ConfirmActions As Boolean = False
    Friend AllowQuickProductAdd As Boolean = True
    Friend GstCessEnabled As Boolean = False
    Friend _isSyncRunning As Boolean = False
    Friend ShowDeliveryPrice As Boolean = True
    Friend ImeiTrackingEnabled As Boolean = False
    Friend ShowPurchaseHistory As Boolean = False
    Friend ShowItemHistory As Boolean = False
    Friend ShowAvailableSerials As Boolean = False
    Friend ApprovalCode As String = String.Empty
    Friend PosInvoiceParam As String = String.Empty
    Friend InvoiceParam As String = String.Empty
    Friend _isDeviceLogRunning As Boolean = False
    Friend PrintScale As String = String.Empty
    ''' <summary>
    ''' PrintScaleMode defaults to "Actual Size" while PrintScale itself starts empty.
    ''' </summary>
    Friend PrintScaleMode As String = "Actual Size"
    Friend InvoiceCopies As String = String.Empty
    Friend ClientCopies As String = String.Empty
    Friend _isAllRecordsIncluded As Boolean = True
    Friend InvoicePrinterName As String = String.Empty
    Friend PosPrinterName As String = String.Empty
    Friend BarcodePrinterName As String = String.Empty
    Friend ZplPrinterName As String = String.Empty
    Friend ApparelPriceLimit As String = String.Empty
    Friend ApparelTaxRate As String = String.Empty
    Friend FootwearPriceLimit As String = String.Empty
    Friend FootwearTaxRate As String = String.Empty
    Friend PriceLevel1Name As String = String.Empty
    Friend PriceLevel2Name As String = String.Empty
    Friend PriceLevel3Name As String = String.Empty
    Friend DefaultInvoiceType As String = String.Empty
    Friend AllowInvoiceTypeChange As Boolean = True
    Friend DefaultItemSearchBy As String = String.Empty
    ''' <summary>
    ''' Dine-in is the order type in effect until another value is assigned.
    ''' </summary>
    Friend DefaultOrderType As String = "Dine-in"
    Friend AllowBothOrderTypes As Boolean = True
    Friend _isNotifyEnabled As Boolean = False
    Friend _isAttendanceRunning As Boolean = False
    Friend DocumentType As String = String.Empty
    Friend DocumentNumber As String = String.Empty
    Friend CallerForm As String = String.Empty
    Friend UserId As String = String.Empty
    Friend IsInvoiceSaved As Boolean = False
    Friend ShowPrintType As Boolean = False
    Friend IsFrontDeskPrinter As Boolean = False
    Friend KotPrinter As String = String.Empty
    Friend CompareSymbol As String = String.Empty
    Friend BarcodeScanEnabled As Boolean = False
    Friend Clnt_Logo_Str As String = String.Empty
    Friend Clnt_Nm_Str As String = String.Empty
    ''' <summary>
    ''' Private, so unlike the settings above it can only be changed from inside this form.
    ''' </summary>
    Private _isClosing As Boolean = False
#End Region

#Region "Initializations"
    ''' <summary>
    ''' Only these four workers are declared WithEvents, so only they can be wired with Handles
    ''' clauses; the workers below need AddHandler, and adding a handler twice would make it run
    ''' twice per event.
    ''' </summary>
    Private WithEvents _invoiceWorker As New BackgroundWorker()
    Private WithEvents _vitalStatsWorker As New BackgroundWorker()
    Private WithEvents _activityChartWorker As New BackgroundWorker()
    Private WithEvents _insightsChartWorker As New BackgroundWorker()
    Private _transactionsWorker As New BackgroundWorker()
    Private _clientBalancesWorker As New BackgroundWorker()
    Private _supplierBalancesWorker As New BackgroundWorker()
    Private _customerWorker As New BackgroundWorker()
    Private _backgroundWorkerStaff As New BackgroundWorker()
    Private _backgroundWorkerAlerts As New BackgroundWorker()
    Private _backgroundWorkerAmtDue As New BackgroundWorker()
    Private _birthdayWishesWorker As New BackgroundWorker()
    Private _alertsWorker As New BackgroundWorker()
    Private _attendanceWorker As New BackgroundWorker()
    Private _reminderUpdateWorker As New BackgroundWorker()

    ''' <summary>
    ''' Starts False, while _isAdminUser above starts True, so the two flags can disagree until one
    ''' is assigned.
    ''' </summary>
    Friend HasAdminRights As Boolean = False
    Private DeviceIp As String = String.Empty
    Private DevicePort As Integer = 0
    Private UseAutoConnection As Boolean = False
    Private AccessControlEnabled As Boolean = False
    Friend DeviceActive As Boolean = False
    Private DeviceConnected As Boolean = False
    Private RecordTimings As String = String.Empty
    Private _isDataLoaded As Boolean = False

    ''' <summary>
    ''' Totals are kept as strings starting at "0", so a label can show them before the first load
    ''' and any arithmetic on them needs a numeric parse first.
    ''' </summary>
    Private DailySale As String = "0"
    Private DailyCash As String = "0"
    Private DailyPayment As String = "0"
    Private DailyDue As String = "0"
    Private DailyClientReceived As String = "0"
    Private DailyPurchase As String = "0"
    Private DailyExpense As String = "0"
    Private StaffPresentCount As String = "0"
    Private MonthlySale As String = "0"
    Private MonthlyCash As String = "0"
    Private MonthlyPayment As String = "0"
    Private MonthlyClientReceived As String = "0"
    Private MonthlyPurchase As String = "0"
    Private MonthlyExpense As String = "0"

    ''' <summary>
    ''' The barcode layout values are strings, so start and stop positions must be converted to
    ''' numbers before they are used to cut a scanned code.
    ''' </summary>
    Friend BarcodeStartChar As String = String.Empty
    Friend ItemCodeStart As String = String.Empty
    Friend ItemCodeStop As String = String.Empty
    Friend WeightStart As String = String.Empty
    Friend WeightStop As String = String.Empty
    Friend BarcodeDigits As String = String.Empty

    Private _pendingCount As Integer = 0
    Private _isRecordLocked As Boolean = False
    Private _isDateRangeValid As Boolean = False
    Friend _isAdminUser2 As Boolean = False
    Private _isCacheStale As Boolean = False
    Friend _deviceIndex As Integer = 0
    Friend _deviceSerial As String = String.Empty
    Friend _deviceModel As String = String.Empty
    Friend _deviceLocation As String = String.Empty
    Private _forceEmpty As Boolean = False
    ''' <summary>
    ''' One Random created per form instance; its clock-based seed means two forms created in the
    ''' same instant could produce the same sequence.
    ''' </summary>
    Private _randomGenerator As New Random()
    Private _randomSeed As Integer = 0
    Private _isExportDone As Boolean = False
    Private _isBalanceVisible As Boolean = True
    Private _currentPage As Integer = 0
    Private _navigationHistoryCount As Integer = 0
    Private _isRowSelectable As Boolean = True
    ''' <summary>
    ''' These pending flags all start True and nothing here clears them, so whatever does the
    ''' one-time setup for their workers has to set them False itself.
    ''' </summary>
    Private _customerWorkerNeedsSetup As Boolean = True
    Private _customerTable As New DataTable()
    Private _clientBalanceHandlersPending As Boolean = True
    Private _lastSearchKey As String = String.Empty
    Private _expenseDataTable As New DataTable()
    Private _transactionHandlersPending As Boolean = True
    Private _alertHandlersPending As Boolean = True

    ''' <summary>
    ''' Chart controls and series are created once with the form and reused, so reloading data means
    ''' clearing points rather than building new series.
    ''' </summary>
    Private _chartControl As New ChartControl()
    ''' <summary>
    ''' Default insight view and period; the period is kept as text "30", so it has to be parsed
    ''' before date arithmetic.
    ''' </summary>
    Private _insightsType As String = "Paid, Overdue, Due Invoices Distribution"
    Private _insightsPeriodDays As String = "30"
    Private _categoryTotals As New Dictionary(Of String, Double)()
    ''' <summary>
    ''' A single pie series named "Data" serves the insights chart, fed from the category totals
    ''' dictionary above it.
    ''' </summary>
    Private _chartSeries As New Series("Data", ViewType.Pie)
    ''' <summary>
    ''' Each list pairs a date with an amount, one point per date for the line series below.
    ''' </summary>
    Private _salesPoints As New List(Of KeyValuePair(Of DateTime, Double))()
    Private _purchasePoints As New List(Of KeyValuePair(Of DateTime, Double))()
    Private _expensePoints As New List(Of KeyValuePair(Of DateTime, Double))()
    Private _expensePoints2 As New List(Of KeyValuePair(Of DateTime, Double))()
    Private _activityType As String = "All"
    Private _activityPeriodDays As String = "30"
    Private _chartControl2 As New ChartControl()
    ''' <summary>
    ''' Four line series, one each for sale, purchase, expense and amount received, for the activity
    ''' chart on _chartControl2.
    ''' </summary>
    Private _saleSeries As New Series("Sale", ViewType.Line)
    Private _purchaseSeries As New Series("Purchase", ViewType.Line)
    Private _expenseSeries As New Series("Expense", ViewType.Line)
    Private _receivedSeries As New Series("Amount Received", ViewType.Line)
    Private _invoiceLabels As New Dictionary(Of String, String)()
    Private _invoiceValues As New Dictionary(Of String, String)()

    Private _reminderCount As String = "0"
    Private _reportCustomerName As String = String.Empty
    Private _receiptsTotal As String = String.Empty
    Private _clientOutstanding As String = String.Empty
    Private _reportCategoryName As String = String.Empty
    Private _reportDateRange As String = String.Empty
    Private _overdueInvoicesText As String = String.Empty
    Private _lowStockMessage As String = String.Empty

    ''' <summary>
    ''' Screen size is read once when the form is built, so a later resolution change or move to
    ''' another monitor is not reflected in these values.
    ''' </summary>
    Private _firstPanelBaseX As Integer = Screen.PrimaryScreen.Bounds.Width
    Private _pageNumber As Integer = Screen.PrimaryScreen.Bounds.Height
    Private _firstPanelOpen As Boolean = False
    Private _firstPanelSlide As Integer = 0
    Private _firstPanelX As Integer = 0
    ''' <summary>
    ''' Holds the same primary-screen width and height as the two fields above, also captured once
    ''' at construction.
    ''' </summary>
    Private _primaryScreenWidth As Integer = Screen.PrimaryScreen.Bounds.Width
    Private _primaryScreenHeight As Integer = Screen.PrimaryScreen.Bounds.Height
    Private _isMaximized As Boolean = False
    Private _rowsUpdated As Integer = 0
    Private _rowsDeleted As Integer = 0

    Friend InternetAvailable As Boolean = False
    Friend _isOfflineMode As Boolean = False
    Friend _isDatabaseBusy As Boolean = False
    Friend _isExpenseExportEnabled As Boolean = False
    Friend _isPrinterReady As Boolean = False

    ''' <summary>
    ''' ErrorWriter writes into ErrorPayload, so text written through the writer builds up in that
    ''' one StringBuilder until it is cleared.
    ''' </summary>
    Private ErrorLogTable As New DataTable()
    Private ErrorPayload As New StringBuilder()
    Private ErrorWriter As New StringWriter(ErrorPayload)

    ''' <summary>
    ''' The COM object is created during field initialization, which means every construction of
    ''' this form instantiates it whether or not the device is ever used.
    ''' </summary>
    Private _attendanceDevice As zkemkeeper.CZKEM = New zkemkeeper.CZKEMClass()
    Private _isDeviceConnected As Boolean = False
    Friend _deviceIpAddress2 As String = String.Empty
    Private _deviceCommand As String = String.Empty
    ''' <summary>
    ''' Like the other workers without WithEvents, this one only runs handlers that are attached
    ''' with AddHandler.
    ''' </summary>
    Private _dueAlertsWorker As New BackgroundWorker()
    Private _attendanceTable As New DataTable()
    Private _leaveTable As New DataTable()
    Private _holidayTable As New DataTable()
    Private _salaryTable As New DataTable()
    Private _holidayTable2 As New DataTable()
    Private _permissionTable As New DataTable()
    Private _auditTable As New DataTable()

    ''' <summary>
    ''' Friend report objects, so other code in the project can set their definitions and data
    ''' sources directly.
    ''' </summary>
    Friend A4Report As New LocalReport()
    Friend BlueWebReport As New LocalReport()
    Private _isReportPreviewOpen As Boolean = False
    Friend _reportPrinterName As String = String.Empty

    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread and are not running after construction;
    ''' something must set an interval and start them.
    ''' </summary>
    Private _autoRefreshTimer As New System.Windows.Forms.Timer()
    Private _backupCountdownTimer As New System.Windows.Forms.Timer()
    Private _backupRunning As Boolean = False
    ''' <summary>
    ''' 7200 seconds is a two-hour backup interval, e.g. 7200 / 60 = 120 minutes, presumably
    ''' compared against _elapsedSeconds counted on each tick.
    ''' </summary>
    Private _backupIntervalSeconds As Integer = 7200
    Private _elapsedSeconds As Integer = 0
    Private _lastBackupDay As Integer = 0
    Private _errorCount As Integer = 0
    Private _isBackupPending As Boolean = False
    Private _importSource As String = String.Empty
    Private _exportTarget As String = String.Empty
    Private _linkFrequencies As New Dictionary(Of String, String)()
    Private _cacheTable As New DataTable()
    Private _currentDaySlab As String = String.Empty

    ''' <summary>
    ''' Shared fields hold one value for every DashboardForm instance, so setting them on one form
    ''' changes what all others see.
    ''' </summary>
    Friend Shared IsLicensed As Boolean = False
    Friend Shared SmsQueueEnabled As Boolean = False
    Friend Shared SmsApiUrl As String = String.Empty
#End Region

    ''' <summary>
    ''' All field initializers above have run by this point, so connections, workers, charts and the
    ''' device object already exist when this body starts.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent, so the designer-created controls exist when it executes.
        InitializeLinkTable()
    End Sub

    ''' <summary>
    ''' Designer-pattern dispose that releases only the component container; disposing is False when
    ''' called from a finalizer, and managed objects are then left alone.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally ensures the base form is disposed even if releasing the components
        ' throws.
        Try
            ' _components can be Nothing when the designer created no components that need the
            ' container.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' Called with the same disposing flag, so the base Form runs the matching managed or
            ' unmanaged cleanup path.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
