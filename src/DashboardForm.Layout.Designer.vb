Partial Public Class DashboardForm
    Inherits System.Windows.Forms.Form

    ' Builds the controls that the dashboard's code uses: the main menu with its items under the
    ' parents that the rights code sets, the quick buttons, the four summary sections, the lists on
    ' tabs and the footer. Each control keeps its designer name, which the favourite-report code
    ' reads back through Name.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.SaleMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem252 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem262 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem272 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem282 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem322 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem332 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem362 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem47 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem48 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem302 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem39 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem40 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem342 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem43 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem44 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem352 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem45 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem46 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem292 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem37 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem38 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem312 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem41 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem42 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem49 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem50 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem51 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem53 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThirdMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FourthMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem52 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FirstMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SecondMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem55 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TwentySecondMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TwentyThirdMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem56 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TwentiethMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TwentyFirstMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem54 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FifthMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SixthMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClientMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewClientMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchClientsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem172 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem182 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StaffSecondMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddStaffMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchStaffMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExpenseMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SixteenthMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeventeenthMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EighteenthMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThirteenthMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FourteenthMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FifteenthMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem192 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem202 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem212 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem232 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeventhMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NinthMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TenthMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EighthMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EleventhMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TwelfthMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem062 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem072 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem082 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem092 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem242 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NineteenthMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccountLedgerMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddCashTransferMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem01 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MasterMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TwentySeventhMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem012 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem022 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BrandMasterMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupMasterMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem35 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FirstSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.NineteenthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TwentiethMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TwentyFirstMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TwentySecondMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccountsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CashBookMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DayBookMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccountLedgerMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CashReceivedMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DailySummaryMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PaymentRegisterMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TwentySixthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem06 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProfitLossSummaryMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThirtiethMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TwentyNinthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SAlesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchSalesMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemwiseSalesMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TodaySalesItemwiseMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FirstMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SixthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FourthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FifthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FourteenthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StockSaleProfitMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FifteenthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TwentyFifthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TwentyThirdMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SecondMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchasesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchPurchasesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemwisePurchasesMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TenthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeventhMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EighthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NinthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThirdMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InventoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StockRegisterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StockAvailabilityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CriticalLevelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StockAdjustmentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaterialStockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FastMovingMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotMovingMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem08 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem09 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EleventhMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TwelfthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClientsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AmountDueMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PaymentHistoryMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem34 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SupplierMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SupplierAccountMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PaymentHistoryMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StaffMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MonthlySalaryMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CommissionsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TodayAttendanceMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchAttendanceMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MonthlyAttendanceMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem36 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExpensesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchExpensesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TwentySixthMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SixteenthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeventeenthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EighteenthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem032 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem042 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem052 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem102 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem112 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem122 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem132 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem142 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem152 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TwentySeventhMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnalysisMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BusinessTrendMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem27 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProductwisePurchasesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VendorwisePurchasesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseReturnsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem02 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TwentyFifthMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem03 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem04 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem05 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemindersMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendSmsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GstCalculatorMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem07 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TwentyFourthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ThirteenthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompanyInformationMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AppSettingsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InvoiceSetupMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SmsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmailServerMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatabaseManagementMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AttendanceMachineSetupMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PosManagementMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem26 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItem29 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem33 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TwentyEighthMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me._components)
        Me.CellContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.FirstContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.RowContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.SecondContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.AutoRetrieveTimer = New System.Windows.Forms.Timer(Me._components)
        Me.DeviceCheckTimer = New System.Windows.Forms.Timer(Me._components)
        Me.DeviceStarterTimer = New System.Windows.Forms.Timer(Me._components)
        Me.OneClickTimer = New System.Windows.Forms.Timer(Me._components)
        Me.ReminderViewTimer = New System.Windows.Forms.Timer(Me._components)
        Me.StatusTimer = New System.Windows.Forms.Timer(Me._components)
        Me.AppUpdateTimer = New System.Windows.Forms.Timer(Me._components)
        Me.SmsQueueTimer = New System.Windows.Forms.Timer(Me._components)
        Me.ErrorReportingTimer = New System.Windows.Forms.Timer(Me._components)
        Me.TimeTimer = New System.Windows.Forms.Timer(Me._components)
        Me.AppUpdateWorker = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundSMSQueue = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorkerHost = New System.ComponentModel.BackgroundWorker()
        Me.DeviceStatusWorker = New System.ComponentModel.BackgroundWorker()
        Me.ErrorReportWorker = New System.ComponentModel.BackgroundWorker()
        Me.IndicatorsWorker = New System.ComponentModel.BackgroundWorker()
        Me.SearchTypeComboBox = New System.Windows.Forms.ComboBox()
        Me._lblmask = New System.Windows.Forms.Label()
        Me._txtkeyword = New System.Windows.Forms.TextBox()
        Me._btnsearch = New System.Windows.Forms.Button()
        Me.InvoiceButton = New System.Windows.Forms.Button()
        Me.QuotationButton = New System.Windows.Forms.Button()
        Me.AddPurchaseButton = New System.Windows.Forms.Button()
        Me.AddClientButton = New System.Windows.Forms.Button()
        Me.AddExpenseButton = New System.Windows.Forms.Button()
        Me.Button01 = New System.Windows.Forms.Button()
        Me.Button02 = New System.Windows.Forms.Button()
        Me.Button03 = New System.Windows.Forms.Button()
        Me.SecondButton = New System.Windows.Forms.Button()
        Me.AddReminderButton = New System.Windows.Forms.Button()
        Me.Button04 = New System.Windows.Forms.Button()
        Me.Button05 = New System.Windows.Forms.Button()
        Me.Button06 = New System.Windows.Forms.Button()
        Me.Button07 = New System.Windows.Forms.Button()
        Me.Button08 = New System.Windows.Forms.Button()
        Me.OneClickImage = New System.Windows.Forms.PictureBox()
        Me.ImageViewReminders = New System.Windows.Forms.PictureBox()
        Me.ReminderCountLabel = New System.Windows.Forms.Label()
        Me.ImagePaymentSummary = New System.Windows.Forms.PictureBox()
        Me.ImageSettings = New System.Windows.Forms.PictureBox()
        Me.GstCalculatorImage = New System.Windows.Forms.PictureBox()
        Me.SecondPictureBox = New System.Windows.Forms.PictureBox()
        Me.FirstPictureBox = New System.Windows.Forms.PictureBox()
        Me.FirstPictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PreviewPictureBox = New System.Windows.Forms.PictureBox()
        Me.SharingButton = New System.Windows.Forms.PictureBox()
        Me.IndicatorInternet = New System.Windows.Forms.PictureBox()
        Me.IndicatorBiometric = New System.Windows.Forms.PictureBox()
        Me.QuickInfoAccessDeniedPanel = New System.Windows.Forms.Panel()
        Me.QuickInfoSearchTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.RefreshQuickInfoButton = New System.Windows.Forms.PictureBox()
        Me._lblquicktotalsale = New System.Windows.Forms.Label()
        Me._lblquickinvcount = New System.Windows.Forms.Label()
        Me._lblquickamtrec = New System.Windows.Forms.Label()
        Me.QuickAmountPaidLabel = New System.Windows.Forms.Label()
        Me.VitalStatsAccessDeniedPanel = New System.Windows.Forms.Panel()
        Me.RefreshVitalStatsButton = New System.Windows.Forms.PictureBox()
        Me.OutstandingAmountLabel = New System.Windows.Forms.Label()
        Me.UnpaidInvoiceLabel = New System.Windows.Forms.Label()
        Me.UnpaidPurchasesLabel = New System.Windows.Forms.Label()
        Me.OverdueInvoiceLabel = New System.Windows.Forms.Label()
        Me.OpenQuotationLabel = New System.Windows.Forms.Label()
        Me.StaffPresentLabel = New System.Windows.Forms.Label()
        Me.InsightsAccessDeniedPanel = New System.Windows.Forms.Panel()
        Me.RecentInsightsTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.InsightsDateFilterComboBox = New System.Windows.Forms.ComboBox()
        Me.RefreshInsightsButton = New System.Windows.Forms.PictureBox()
        Me.NoChartImage = New System.Windows.Forms.PictureBox()
        Me.InsightsChartPanel = New System.Windows.Forms.Panel()
        Me.RecentActivityTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.RecentActivityDateFilterComboBox = New System.Windows.Forms.ComboBox()
        Me.RefreshRecentActivityButton = New System.Windows.Forms.PictureBox()
        Me.RecentActivityPanel = New System.Windows.Forms.Panel()
        Me.ContentPanel = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.AmountDueTab = New System.Windows.Forms.TabPage()
        Me.SecondLabel = New System.Windows.Forms.Label()
        Me.NoRecordsAmtDueImage = New System.Windows.Forms.PictureBox()
        Me.ResultsGrid = New System.Windows.Forms.DataGridView()
        Me.FirstTabPage = New System.Windows.Forms.TabPage()
        Me.ThirdLabel = New System.Windows.Forms.Label()
        Me.FourthPictureBox = New System.Windows.Forms.PictureBox()
        Me.FirstDataGrid = New System.Windows.Forms.DataGridView()
        Me.TabPageAmtRec = New System.Windows.Forms.TabPage()
        Me.ImageNoRecordsAmtRec = New System.Windows.Forms.PictureBox()
        Me.DataGridViewAmtRec = New System.Windows.Forms.DataGridView()
        Me.SecondTabPage = New System.Windows.Forms.TabPage()
        Me.FifthPictureBox = New System.Windows.Forms.PictureBox()
        Me.SecondDataGrid = New System.Windows.Forms.DataGridView()
        Me.AlertsTab = New System.Windows.Forms.TabPage()
        Me.NoRecordsAlertsImage = New System.Windows.Forms.PictureBox()
        Me.AlertsGrid = New System.Windows.Forms.DataGridView()
        Me._lblversion = New System.Windows.Forms.Label()
        Me._lblappid = New System.Windows.Forms.Label()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.FirstLabel2 = New System.Windows.Forms.Label()
        Me.DateLabel = New System.Windows.Forms.Label()
        Me.WebsiteLink = New System.Windows.Forms.LinkLabel()
        Dim quickPanel As New System.Windows.Forms.FlowLayoutPanel()
        Dim searchPanel As New System.Windows.Forms.Panel()
        Dim summaryLayout As New System.Windows.Forms.TableLayoutPanel()
        Dim quickInfoGroup As New System.Windows.Forms.GroupBox()
        Dim quickInfoBar As New System.Windows.Forms.FlowLayoutPanel()
        Dim quickInfoValues As New System.Windows.Forms.TableLayoutPanel()
        Dim vitalStatsGroup As New System.Windows.Forms.GroupBox()
        Dim vitalStatsBar As New System.Windows.Forms.FlowLayoutPanel()
        Dim vitalStatsValues As New System.Windows.Forms.TableLayoutPanel()
        Dim insightsGroup As New System.Windows.Forms.GroupBox()
        Dim insightsBar As New System.Windows.Forms.FlowLayoutPanel()
        Dim recentActivityGroup As New System.Windows.Forms.GroupBox()
        Dim recentActivityBar As New System.Windows.Forms.FlowLayoutPanel()
        Dim tabsPanel As New System.Windows.Forms.Panel()
        Dim footerPanel As New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaleMenuItem, Me.PurchaseMenuItem,
            Me.ClientMenuItem, Me.StaffSecondMenuItem, Me.ExpenseMenuItem, Me.MenuItem192, Me.MenuItem30,
            Me.MenuItem19, Me.MasterMenuItem, Me.ReportToolStripMenuItem, Me.ToolsMenuItem, Me.ThirteenthMenuItem,
            Me.SettingsMenuItem, Me.HelpMenuItem})
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'SaleMenuItem and the items under it
        '
        Me.SaleMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem252,
            Me.MenuItem282, Me.MenuItem362, Me.MenuItem302, Me.MenuItem342, Me.MenuItem352, Me.MenuItem292,
            Me.MenuItem312})
        Me.SaleMenuItem.Name = "SaleToolStripMenuItem"
        Me.SaleMenuItem.Text = "Sale"
        Me.MenuItem252.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem262,
            Me.MenuItem272})
        Me.MenuItem252.Name = "InvoiceToolStripMenuItem"
        Me.MenuItem252.Text = "Invoice"
        Me.MenuItem262.Name = "NewInvoiceToolStripMenuItem1"
        Me.MenuItem262.Text = "New Invoice"
        Me.MenuItem272.Name = "SearchAndManageInvoicesToolStripMenuItem1"
        Me.MenuItem272.Text = "Search And Manage Invoices"
        Me.MenuItem282.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem322,
            Me.MenuItem332})
        Me.MenuItem282.Name = "QuotationToolStripMenuItem"
        Me.MenuItem282.Text = "Quotation"
        Me.MenuItem322.Name = "NewQuotationToolStripMenuItem1"
        Me.MenuItem322.Text = "New Quotation"
        Me.MenuItem332.Name = "SearchAndManageQuotationsToolStripMenuItem1"
        Me.MenuItem332.Text = "Search And Manage Quotations"
        Me.MenuItem362.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem47, Me.MenuItem48})
        Me.MenuItem362.Name = "SaleReturnToolStripMenuItem"
        Me.MenuItem362.Text = "Sale Return"
        Me.MenuItem47.Name = "NewSaleReturnToolStripMenuItem1"
        Me.MenuItem47.Text = "New Sale Return"
        Me.MenuItem48.Name = "SearchAndManageSaleReturnsToolStripMenuItem1"
        Me.MenuItem48.Text = "Search And Manage Sale Returns"
        Me.MenuItem302.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem39, Me.MenuItem40})
        Me.MenuItem302.Name = "ProformaInvoiceToolStripMenuItem"
        Me.MenuItem302.Text = "Proforma Invoice"
        Me.MenuItem39.Name = "NewProformaInvoiceToolStripMenuItem"
        Me.MenuItem39.Text = "New Proforma Invoice"
        Me.MenuItem40.Name = "SearchAndManageProformaInvoiceToolStripMenuItem"
        Me.MenuItem40.Text = "Search And Manage Proforma Invoice"
        Me.MenuItem342.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem43, Me.MenuItem44})
        Me.MenuItem342.Name = "CreditNoteToolStripMenuItem"
        Me.MenuItem342.Text = "Credit Note"
        Me.MenuItem43.Name = "NewCreditNoteToolStripMenuItem1"
        Me.MenuItem43.Text = "New Credit Note"
        Me.MenuItem44.Name = "SearchAndManageCreditNotesToolStripMenuItem1"
        Me.MenuItem44.Text = "Search And Manage Credit Notes"
        Me.MenuItem352.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem45, Me.MenuItem46})
        Me.MenuItem352.Name = "DebitNoteToolStripMenuItem"
        Me.MenuItem352.Text = "Debit Note"
        Me.MenuItem45.Name = "NewDebitNoteToolStripMenuItem"
        Me.MenuItem45.Text = "New Debit Note"
        Me.MenuItem46.Name = "SearchAndManageDebitNotesToolStripMenuItem"
        Me.MenuItem46.Text = "Search And Manage Debit Notes"
        Me.MenuItem292.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem37, Me.MenuItem38})
        Me.MenuItem292.Name = "DeliveryChallanNoteToolStripMenuItem"
        Me.MenuItem292.Text = "Delivery Challan Note"
        Me.MenuItem37.Name = "NewDeliveryNoteToolStripMenuItem1"
        Me.MenuItem37.Text = "New Delivery Note"
        Me.MenuItem38.Name = "SearchAndManageDeliveryNotesToolStripMenuItem1"
        Me.MenuItem38.Text = "Search And Manage Delivery Notes"
        Me.MenuItem312.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem41, Me.MenuItem42})
        Me.MenuItem312.Name = "SaleOrderToolStripMenuItem"
        Me.MenuItem312.Text = "Sale Order"
        Me.MenuItem41.Name = "NewSaleOrderToolStripMenuItem1"
        Me.MenuItem41.Text = "New Sale Order"
        Me.MenuItem42.Name = "SearchAndManageSaleOrdersToolStripMenuItem1"
        Me.MenuItem42.Text = "Search And Manage Sale Orders"
        '
        'PurchaseMenuItem and the items under it
        '
        Me.PurchaseMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem49,
            Me.MenuItem53, Me.MenuItem52, Me.MenuItem55, Me.MenuItem56, Me.MenuItem54})
        Me.PurchaseMenuItem.Name = "PurchaseToolStripMenuItem"
        Me.PurchaseMenuItem.Text = "Purchase"
        Me.MenuItem49.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem50, Me.MenuItem51})
        Me.MenuItem49.Name = "PurchaseBillToolStripMenuItem"
        Me.MenuItem49.Text = "Purchase Bill"
        Me.MenuItem50.Name = "AddPurchaseBillToolStripMenuItem"
        Me.MenuItem50.Text = "Add Purchase Bill"
        Me.MenuItem51.Name = "SearchAndManagePurchaseBillsToolStripMenuItem1"
        Me.MenuItem51.Text = "Search And Manage Purchase Bills"
        Me.MenuItem53.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ThirdMenuItem2,
            Me.FourthMenuItem2})
        Me.MenuItem53.Name = "PurchaseOrderToolStripMenuItem"
        Me.MenuItem53.Text = "Purchase Order"
        Me.ThirdMenuItem2.Name = "AddPurchaseOrderToolStripMenuItem1"
        Me.ThirdMenuItem2.Text = "Add Purchase Order"
        Me.FourthMenuItem2.Name = "SearchAndManagePurchaseOrdersToolStripMenuItem1"
        Me.FourthMenuItem2.Text = "Search And Manage Purchase Orders"
        Me.MenuItem52.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FirstMenuItem2,
            Me.SecondMenuItem2})
        Me.MenuItem52.Name = "PurchaseReturnToolStripMenuItem"
        Me.MenuItem52.Text = "Purchase Return"
        Me.FirstMenuItem2.Name = "AddPurchaseReturnToolStripMenuItem1"
        Me.FirstMenuItem2.Text = "Add Purchase Return"
        Me.SecondMenuItem2.Name = "SearchAndManagePurchaseReturnsToolStripMenuItem1"
        Me.SecondMenuItem2.Text = "Search And Manage Purchase Returns"
        Me.MenuItem55.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TwentySecondMenuItem2,
            Me.TwentyThirdMenuItem2})
        Me.MenuItem55.Name = "DebitNoteToolStripMenuItem1"
        Me.MenuItem55.Text = "Debit Note"
        Me.TwentySecondMenuItem2.Name = "AddDebitNoteToolStripMenuItem"
        Me.TwentySecondMenuItem2.Text = "Add Debit Note"
        Me.TwentyThirdMenuItem2.Name = "SearchAndManageDebitNotesToolStripMenuItem1"
        Me.TwentyThirdMenuItem2.Text = "Search And Manage Debit Notes"
        Me.MenuItem56.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TwentiethMenuItem2,
            Me.TwentyFirstMenuItem2})
        Me.MenuItem56.Name = "CreditNoteToolStripMenuItem1"
        Me.MenuItem56.Text = "Credit Note"
        Me.TwentiethMenuItem2.Name = "AddCreditNoteToolStripMenuItem"
        Me.TwentiethMenuItem2.Text = "Add Credit Note"
        Me.TwentyFirstMenuItem2.Name = "SearchAndManageCreditNotesToolStripMenuItem"
        Me.TwentyFirstMenuItem2.Text = "Search And Manage Credit Notes"
        Me.MenuItem54.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FifthMenuItem2,
            Me.SixthMenuItem2})
        Me.MenuItem54.Name = "SupplierToolStripMenuItem2"
        Me.MenuItem54.Text = "Supplier"
        Me.FifthMenuItem2.Name = "AddSupplierToolStripMenuItem"
        Me.FifthMenuItem2.Text = "Add Supplier"
        Me.SixthMenuItem2.Name = "SearchAndManageSuppliersToolStripMenuItem"
        Me.SixthMenuItem2.Text = "Search And Manage Suppliers"
        '
        'ClientMenuItem and the items under it
        '
        Me.ClientMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewClientMenuItem,
            Me.SearchClientsMenuItem, Me.MenuSeparator16, Me.MenuItem172, Me.MenuItem182})
        Me.ClientMenuItem.Name = "ClientToolStripMenuItem"
        Me.ClientMenuItem.Text = "Client"
        Me.NewClientMenuItem.Name = "NewClientToolStripMenuItem"
        Me.NewClientMenuItem.Text = "New Client"
        Me.SearchClientsMenuItem.Name = "SearchAndManageClientsToolStripMenuItem"
        Me.SearchClientsMenuItem.Text = "Search And Manage Clients"
        Me.MenuSeparator16.Name = "ToolStripSeparator13"
        Me.MenuItem172.Name = "AddCustomerLoanToolStripMenuItem"
        Me.MenuItem172.Text = "Add Customer Loan"
        Me.MenuItem182.Name = "SearchAndManageCustomerLoansToolStripMenuItem"
        Me.MenuItem182.Text = "Search And Manage Customer Loans"
        '
        'StaffSecondMenuItem and the items under it
        '
        Me.StaffSecondMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddStaffMenuItem,
            Me.SearchStaffMenuItem})
        Me.StaffSecondMenuItem.Name = "StaffToolStripMenuItem2"
        Me.StaffSecondMenuItem.Text = "Staff"
        Me.AddStaffMenuItem.Name = "AddStaffToolStripMenuItem"
        Me.AddStaffMenuItem.Text = "Add Staff"
        Me.SearchStaffMenuItem.Name = "SearchAndManageStaffsToolStripMenuItem"
        Me.SearchStaffMenuItem.Text = "Search And Manage Staffs"
        '
        'ExpenseMenuItem and the items under it
        '
        Me.ExpenseMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SixteenthMenuItem2,
            Me.ThirteenthMenuItem2})
        Me.ExpenseMenuItem.Name = "ExpenseToolStripMenuItem"
        Me.ExpenseMenuItem.Text = "Expense"
        Me.SixteenthMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SeventeenthMenuItem2,
            Me.EighteenthMenuItem2})
        Me.SixteenthMenuItem2.Name = "ExpenseToolStripMenuItem1"
        Me.SixteenthMenuItem2.Text = "Expense"
        Me.SeventeenthMenuItem2.Name = "AddExpenseToolStripMenuItem1"
        Me.SeventeenthMenuItem2.Text = "Add Expense"
        Me.EighteenthMenuItem2.Name = "SearchAndManageExpensesToolStripMenuItem1"
        Me.EighteenthMenuItem2.Text = "Search And Manage Expenses"
        Me.ThirteenthMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FourteenthMenuItem2,
            Me.FifteenthMenuItem2})
        Me.ThirteenthMenuItem2.Name = "GSTExpenseToolStripMenuItem"
        Me.ThirteenthMenuItem2.Text = "GST Expense"
        Me.FourteenthMenuItem2.Name = "AddGSTExpenseToolStripMenuItem"
        Me.FourteenthMenuItem2.Text = "Add GST Expense"
        Me.FifteenthMenuItem2.Name = "SearchAndManageGSTExpensesToolStripMenuItem"
        Me.FifteenthMenuItem2.Text = "Search And Manage GST Expenses"
        '
        'MenuItem192 and the items under it
        '
        Me.MenuItem192.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem202,
            Me.MenuItem212, Me.MenuSeparator22, Me.MenuItem232})
        Me.MenuItem192.Name = "InventoryToolStripMenuItem2"
        Me.MenuItem192.Text = "Inventory"
        Me.MenuItem202.Name = "AddStockAdjustmentToolStripMenuItem1"
        Me.MenuItem202.Text = "Add Stock Adjustment"
        Me.MenuItem212.Name = "SearchAndManageStockAdjustmentsToolStripMenuItem2"
        Me.MenuItem212.Text = "Search And Manage Stock Adjustments"
        Me.MenuSeparator22.Name = "ToolStripSeparator9"
        Me.MenuItem232.Name = "PhyscialStockReconciliationToolStripMenuItem"
        Me.MenuItem232.Text = "Physcial Stock Reconciliation"
        '
        'MenuItem30 and the items under it
        '
        Me.MenuItem30.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SeventhMenuItem2,
            Me.EighthMenuItem2})
        Me.MenuItem30.Name = "ProductionToolStripMenuItem"
        Me.MenuItem30.Text = "Production"
        Me.SeventhMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NinthMenuItem2,
            Me.TenthMenuItem2})
        Me.SeventhMenuItem2.Name = "AssembledItemToolStripMenuItem"
        Me.SeventhMenuItem2.Text = "Assembled Item"
        Me.NinthMenuItem2.Name = "AddAssembledItemToolStripMenuItem"
        Me.NinthMenuItem2.Text = "Add Assembled Item"
        Me.TenthMenuItem2.Name = "SearchAndManageAssembledItemsToolStripMenuItem"
        Me.TenthMenuItem2.Text = "Search And Manage Assembled Items"
        Me.EighthMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EleventhMenuItem2,
            Me.TwelfthMenuItem2})
        Me.EighthMenuItem2.Name = "BillOfMaterialToolStripMenuItem"
        Me.EighthMenuItem2.Text = "Bill Of Material"
        Me.EleventhMenuItem2.Name = "AddBillOfMaterialToolStripMenuItem1"
        Me.EleventhMenuItem2.Text = "Add Bill Of Material"
        Me.TwelfthMenuItem2.Name = "SearchAndManageBillOfMaterialsToolStripMenuItem1"
        Me.TwelfthMenuItem2.Text = "Search And Manage Bill Of Materials"
        '
        'MenuItem19 and the items under it
        '
        Me.MenuItem19.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem062,
            Me.MenuItem072, Me.MenuItem082, Me.MenuItem092, Me.MenuItem242, Me.NineteenthMenuItem2,
            Me.AccountLedgerMenuItem1, Me.AddCashTransferMenuItem, Me.MenuItem01})
        Me.MenuItem19.Name = "BankAccountToolStripMenuItem"
        Me.MenuItem19.Text = "Bank Account"
        Me.MenuItem062.Name = "BankAcToolStripMenuItem"
        Me.MenuItem062.Text = "Bank Ac"
        Me.MenuItem072.Name = "CapitalAcToolStripMenuItem"
        Me.MenuItem072.Text = "Capital Ac"
        Me.MenuItem082.Name = "AssetAcToolStripMenuItem"
        Me.MenuItem082.Text = "Asset Ac"
        Me.MenuItem092.Name = "LoanAcToolStripMenuItem"
        Me.MenuItem092.Text = "Loan Ac"
        Me.MenuItem242.Name = "IncomeAccountToolStripMenuItem"
        Me.MenuItem242.Text = "Income Account"
        Me.NineteenthMenuItem2.Name = "TaxPaymentToolStripMenuItem"
        Me.NineteenthMenuItem2.Text = "Tax Payment"
        Me.AccountLedgerMenuItem1.Name = "AccountLedgerToolStripMenuItem1"
        Me.AccountLedgerMenuItem1.Text = "Account Ledger"
        Me.AddCashTransferMenuItem.Name = "AddCashTransferToolStripMenuItem"
        Me.AddCashTransferMenuItem.Text = "Add Cash Transfer"
        Me.MenuItem01.Name = "SearchAndManageCashTransfersToolStripMenuItem"
        Me.MenuItem01.Text = "Search And Manage Cash Transfers"
        '
        'MasterMenuItem and the items under it
        '
        Me.MasterMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem16,
            Me.MenuItem17, Me.MenuItem18, Me.TwentySeventhMenuItem, Me.BrandMasterMenuItem, Me.GroupMasterMenuItem,
            Me.MenuItem20, Me.MenuItem10, Me.FirstSeparator, Me.NineteenthMenuItem, Me.TwentiethMenuItem,
            Me.TwentyFirstMenuItem, Me.TwentySecondMenuItem})
        Me.MasterMenuItem.Name = "MasterToolStripMenuItem"
        Me.MasterMenuItem.Text = "Master"
        Me.MenuItem16.Name = "AddProductToolStripMenuItem1"
        Me.MenuItem16.Text = "Add Product"
        Me.MenuItem17.Name = "AddServiceToolStripMenuItem1"
        Me.MenuItem17.Text = "Add Service"
        Me.MenuItem18.Name = "SearchAndManageItemsToolStripMenuItem"
        Me.MenuItem18.Text = "Search And Manage Items"
        Me.TwentySeventhMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem012,
            Me.MenuItem022})
        Me.TwentySeventhMenuItem.Name = "DiscountSchemesToolStripMenuItem"
        Me.TwentySeventhMenuItem.Text = "Discount Schemes"
        Me.MenuItem012.Name = "AddDiscountSchemeToolStripMenuItem"
        Me.MenuItem012.Text = "Add Discount Scheme"
        Me.MenuItem022.Name = "SearchAndManageDiscountSchemesToolStripMenuItem"
        Me.MenuItem022.Text = "Search And Manage Discount Schemes"
        Me.BrandMasterMenuItem.Name = "BrandMasterToolStripMenuItem"
        Me.BrandMasterMenuItem.Text = "Brand Master"
        Me.GroupMasterMenuItem.Name = "GroupMasterToolStripMenuItem"
        Me.GroupMasterMenuItem.Text = "Group Master"
        Me.MenuItem20.Name = "BankMasterToolStripMenuItem"
        Me.MenuItem20.Text = "Bank Master"
        Me.MenuItem10.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem11, Me.MenuItem12,
            Me.MenuItem13, Me.MenuItem14, Me.MenuItem15, Me.MenuItem35})
        Me.MenuItem10.Name = "MiscellaneousToolStripMenuItem"
        Me.MenuItem10.Text = "Miscellaneous"
        Me.MenuItem11.Name = "UnitMasterToolStripMenuItem1"
        Me.MenuItem11.Text = "Unit Master"
        Me.MenuItem12.Name = "ExpenseMasterToolStripMenuItem"
        Me.MenuItem12.Text = "Expense Master"
        Me.MenuItem13.Name = "HolidayMasterToolStripMenuItem"
        Me.MenuItem13.Text = "Holiday Master"
        Me.MenuItem14.Name = "DepartmentMasterToolStripMenuItem1"
        Me.MenuItem14.Text = "Department Master"
        Me.MenuItem15.Name = "DesignationMasterToolStripMenuItem1"
        Me.MenuItem15.Text = "Designation Master"
        Me.MenuItem35.Name = "LocationMasterToolStripMenuItem1"
        Me.MenuItem35.Text = "Location Master"
        Me.FirstSeparator.Name = "ToolStripSeparator12"
        Me.NineteenthMenuItem.Name = "AddRecipeToolStripMenuItem"
        Me.NineteenthMenuItem.Text = "Add Recipe"
        Me.TwentiethMenuItem.Name = "SearchAndManageRecipesToolStripMenuItem"
        Me.TwentiethMenuItem.Text = "Search And Manage Recipes"
        Me.TwentyFirstMenuItem.Name = "KitchenMasterToolStripMenuItem"
        Me.TwentyFirstMenuItem.Text = "Kitchen Master"
        Me.TwentySecondMenuItem.Name = "TableMasterToolStripMenuItem1"
        Me.TwentySecondMenuItem.Text = "Table Master"
        '
        'ReportToolStripMenuItem and the items under it
        '
        Me.ReportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AccountsMenuItem,
            Me.SAlesToolStripMenuItem, Me.PurchasesToolStripMenuItem, Me.InventoryToolStripMenuItem,
            Me.ClientsMenuItem, Me.SupplierMenuItem, Me.StaffMenuItem, Me.ExpensesToolStripMenuItem,
            Me.SixteenthMenuItem, Me.MenuItem032, Me.MenuItem102, Me.AnalysisMenuItem})
        Me.ReportToolStripMenuItem.Name = "ReportToolStripMenuItem"
        Me.ReportToolStripMenuItem.Text = "Report"
        Me.AccountsMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CashBookMenuItem,
            Me.DayBookMenuItem, Me.AccountLedgerMenuItem, Me.MenuItem31, Me.CashReceivedMenuItem, Me.DailySummaryMenuItem,
            Me.PaymentRegisterMenuItem, Me.TwentySixthMenuItem, Me.MenuItem06, Me.ProfitLossSummaryMenuItem, Me.ThirtiethMenuItem,
            Me.TwentyNinthMenuItem})
        Me.AccountsMenuItem.Name = "AccountsToolStripMenuItem"
        Me.AccountsMenuItem.Text = "Accounts"
        Me.CashBookMenuItem.Name = "CashBookToolStripMenuItem"
        Me.CashBookMenuItem.Text = "Cash Book"
        Me.DayBookMenuItem.Name = "DayBookToolStripMenuItem"
        Me.DayBookMenuItem.Text = "Day Book"
        Me.AccountLedgerMenuItem.Name = "AccountLedgerToolStripMenuItem"
        Me.AccountLedgerMenuItem.Text = "Account Ledger"
        Me.MenuItem31.Name = "BusinessBookToolStripMenuItem"
        Me.MenuItem31.Text = "Business Book"
        Me.CashReceivedMenuItem.Name = "CashReceivedToolStripMenuItem"
        Me.CashReceivedMenuItem.Text = "Cash Received"
        Me.DailySummaryMenuItem.Name = "DailySummaryToolStripMenuItem"
        Me.DailySummaryMenuItem.Text = "Daily Summary"
        Me.PaymentRegisterMenuItem.Name = "PaymentRegisterToolStripMenuItem"
        Me.PaymentRegisterMenuItem.Text = "Payment Register"
        Me.TwentySixthMenuItem.Name = "PaymentPaidToolStripMenuItem"
        Me.TwentySixthMenuItem.Text = "Payment Paid"
        Me.MenuItem06.Name = "InputOutputTaxToolStripMenuItem"
        Me.MenuItem06.Text = "Input Output Tax"
        Me.ProfitLossSummaryMenuItem.Name = "ProfitLossSummaryToolStripMenuItem"
        Me.ProfitLossSummaryMenuItem.Text = "Profit Loss Summary"
        Me.ThirtiethMenuItem.Name = "BalanceSheetToolStripMenuItem"
        Me.ThirtiethMenuItem.Text = "Balance Sheet"
        Me.TwentyNinthMenuItem.Name = "ChartOfAccountsToolStripMenuItem"
        Me.TwentyNinthMenuItem.Text = "Chart Of Accounts"
        Me.SAlesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SearchSalesMenuItem,
            Me.ItemwiseSalesMenuItem, Me.TodaySalesItemwiseMenuItem, Me.FirstMenuItem, Me.SixthMenuItem, Me.FourthMenuItem,
            Me.FifthMenuItem, Me.FourteenthMenuItem, Me.StockSaleProfitMenuItem, Me.FifteenthMenuItem, Me.TwentyFifthMenuItem,
            Me.TwentyThirdMenuItem, Me.SecondMenuItem, Me.MenuItem27})
        Me.SAlesToolStripMenuItem.Name = "SAlesToolStripMenuItem"
        Me.SAlesToolStripMenuItem.Text = "Sales"
        Me.SearchSalesMenuItem.Name = "SearchSalesToolStripMenuItem"
        Me.SearchSalesMenuItem.Text = "Search Sales"
        Me.ItemwiseSalesMenuItem.Name = "ItemwiseSalesToolStripMenuItem"
        Me.ItemwiseSalesMenuItem.Text = "Itemwise Sales"
        Me.TodaySalesItemwiseMenuItem.Name = "TodaySalesItemwiseToolStripMenuItem"
        Me.TodaySalesItemwiseMenuItem.Text = "Today Sales Itemwise"
        Me.FirstMenuItem.Name = "SaleAgingToolStripMenuItem"
        Me.FirstMenuItem.Text = "Sale Aging"
        Me.SixthMenuItem.Name = "InvoicewiseSaleSummaryToolStripMenuItem"
        Me.SixthMenuItem.Text = "Invoicewise Sale Summary"
        Me.FourthMenuItem.Name = "ClientwiseSaleSummaryToolStripMenuItem"
        Me.FourthMenuItem.Text = "Clientwise Sale Summary"
        Me.FifthMenuItem.Name = "ItemwiseSaleSummaryToolStripMenuItem"
        Me.FifthMenuItem.Text = "Itemwise Sale Summary"
        Me.FourteenthMenuItem.Name = "InvoicewiseProfitMarginToolStripMenuItem"
        Me.FourteenthMenuItem.Text = "Invoicewise Profit Margin"
        Me.StockSaleProfitMenuItem.Name = "StockSaleProfitToolStripMenuItem"
        Me.StockSaleProfitMenuItem.Text = "Stock Sale Profit"
        Me.FifteenthMenuItem.Name = "ClientwiseProfitMarginToolStripMenuItem"
        Me.FifteenthMenuItem.Text = "Clientwise Profit Margin"
        Me.TwentyFifthMenuItem.Name = "ActiveRecurringInvoicesToolStripMenuItem"
        Me.TwentyFifthMenuItem.Text = "Active Recurring Invoices"
        Me.TwentyThirdMenuItem.Name = "NearExpiryWarrantyToolStripMenuItem"
        Me.TwentyThirdMenuItem.Text = "Near Expiry Warranty"
        Me.SecondMenuItem.Name = "GSTSalesToolStripMenuItem"
        Me.SecondMenuItem.Text = "GST Sales"
        Me.MenuItem27.Name = "SearchSaleReturnsToolStripMenuItem"
        Me.MenuItem27.Text = "Search Sale Returns"
        Me.PurchasesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SearchPurchasesToolStripMenuItem,
            Me.ItemwisePurchasesMenuItem, Me.TenthMenuItem, Me.SeventhMenuItem, Me.EighthMenuItem, Me.NinthMenuItem,
            Me.ThirdMenuItem, Me.ProductwisePurchasesToolStripMenuItem, Me.VendorwisePurchasesToolStripMenuItem,
            Me.PurchaseReturnsToolStripMenuItem})
        Me.PurchasesToolStripMenuItem.Name = "PurchasesToolStripMenuItem"
        Me.PurchasesToolStripMenuItem.Text = "Purchases"
        Me.SearchPurchasesToolStripMenuItem.Name = "SearchPurchasesToolStripMenuItem"
        Me.SearchPurchasesToolStripMenuItem.Text = "Search Purchases"
        Me.ItemwisePurchasesMenuItem.Name = "ItemwisePurchasesToolStripMenuItem"
        Me.ItemwisePurchasesMenuItem.Text = "Itemwise Purchases"
        Me.TenthMenuItem.Name = "PurchaseAgingToolStripMenuItem"
        Me.TenthMenuItem.Text = "Purchase Aging"
        Me.SeventhMenuItem.Name = "BillwiseSaleSummaryToolStripMenuItem"
        Me.SeventhMenuItem.Text = "Billwise Purchase Summary"
        Me.EighthMenuItem.Name = "ItemwiseSaleSummaryToolStripMenuItem1"
        Me.EighthMenuItem.Text = "Itemwise Purchase Summary"
        Me.NinthMenuItem.Name = "SupplierwiseSaleSummaryToolStripMenuItem"
        Me.NinthMenuItem.Text = "Supplierwise Purchase Summary"
        Me.ThirdMenuItem.Name = "GSTPurchasesToolStripMenuItem"
        Me.ThirdMenuItem.Text = "GST Purchases"
        Me.ProductwisePurchasesToolStripMenuItem.Name = "ProductwisePurchasesToolStripMenuItem"
        Me.ProductwisePurchasesToolStripMenuItem.Text = "Productwise Purchases"
        Me.VendorwisePurchasesToolStripMenuItem.Name = "VendorwisePurchasesToolStripMenuItem"
        Me.VendorwisePurchasesToolStripMenuItem.Text = "Vendorwise Purchases"
        Me.PurchaseReturnsToolStripMenuItem.Name = "PurchaseReturnsToolStripMenuItem"
        Me.PurchaseReturnsToolStripMenuItem.Text = "Purchase Returns"
        Me.InventoryToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StockRegisterToolStripMenuItem,
            Me.StockAvailabilityToolStripMenuItem, Me.CriticalLevelToolStripMenuItem,
            Me.StockAdjustmentsToolStripMenuItem, Me.MaterialStockToolStripMenuItem, Me.FastMovingMenuItem,
            Me.NotMovingMenuItem, Me.MenuItem08, Me.MenuItem09, Me.EleventhMenuItem, Me.TwelfthMenuItem,
            Me.ItemListToolStripMenuItem})
        Me.InventoryToolStripMenuItem.Name = "InventoryToolStripMenuItem"
        Me.InventoryToolStripMenuItem.Text = "Inventory"
        Me.StockRegisterToolStripMenuItem.Name = "StockRegisterToolStripMenuItem"
        Me.StockRegisterToolStripMenuItem.Text = "Stock Register"
        Me.StockAvailabilityToolStripMenuItem.Name = "StockAvailabilityToolStripMenuItem"
        Me.StockAvailabilityToolStripMenuItem.Text = "Stock Availability"
        Me.CriticalLevelToolStripMenuItem.Name = "CriticalLevelToolStripMenuItem"
        Me.CriticalLevelToolStripMenuItem.Text = "Critical Level"
        Me.StockAdjustmentsToolStripMenuItem.Name = "StockAdjustmentsToolStripMenuItem"
        Me.StockAdjustmentsToolStripMenuItem.Text = "Stock Adjustments"
        Me.MaterialStockToolStripMenuItem.Name = "MaterialStockToolStripMenuItem"
        Me.MaterialStockToolStripMenuItem.Text = "Material Stock"
        Me.FastMovingMenuItem.Name = "FastMovingItemsToolStripMenuItem"
        Me.FastMovingMenuItem.Text = "Fast Moving Items"
        Me.NotMovingMenuItem.Name = "ItemsNotMovingToolStripMenuItem"
        Me.NotMovingMenuItem.Text = "Items Not Moving"
        Me.MenuItem08.Name = "NewExpiryItemsToolStripMenuItem"
        Me.MenuItem08.Text = "Near Expiry Items"
        Me.MenuItem09.Name = "ExpiredItemsToolStripMenuItem"
        Me.MenuItem09.Text = "Expired Items"
        Me.EleventhMenuItem.Name = "AvailableBatchesToolStripMenuItem"
        Me.EleventhMenuItem.Text = "Available Batches"
        Me.TwelfthMenuItem.Name = "AvailableSerialsToolStripMenuItem"
        Me.TwelfthMenuItem.Text = "Available Serials"
        Me.ItemListToolStripMenuItem.Name = "ItemListToolStripMenuItem"
        Me.ItemListToolStripMenuItem.Text = "Item List"
        Me.ClientsMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AmountDueMenuItem,
            Me.PaymentHistoryMenuItem2, Me.MenuItem34})
        Me.ClientsMenuItem.Name = "ClientsToolStripMenuItem"
        Me.ClientsMenuItem.Text = "Clients"
        Me.AmountDueMenuItem.Name = "AmountDueToolStripMenuItem"
        Me.AmountDueMenuItem.Text = "Amount Due"
        Me.PaymentHistoryMenuItem2.Name = "PaymentHistoryToolStripMenuItem1"
        Me.PaymentHistoryMenuItem2.Text = "Payment History"
        Me.MenuItem34.Name = "ClientAccountBalancesToolStripMenuItem"
        Me.MenuItem34.Text = "Client Account Balances"
        Me.SupplierMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SupplierAccountMenuItem,
            Me.PaymentHistoryMenuItem})
        Me.SupplierMenuItem.Name = "SupplierToolStripMenuItem"
        Me.SupplierMenuItem.Text = "Supplier"
        Me.SupplierAccountMenuItem.Name = "SupplierAccountToolStripMenuItem"
        Me.SupplierAccountMenuItem.Text = "Supplier Account"
        Me.PaymentHistoryMenuItem.Name = "PaymentHistoryToolStripMenuItem"
        Me.PaymentHistoryMenuItem.Text = "Payment History"
        Me.StaffMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MonthlySalaryMenuItem,
            Me.CommissionsMenuItem, Me.TodayAttendanceMenuItem, Me.SearchAttendanceMenuItem, Me.MonthlyAttendanceMenuItem,
            Me.MenuItem36})
        Me.StaffMenuItem.Name = "StaffToolStripMenuItem"
        Me.StaffMenuItem.Text = "Staff"
        Me.MonthlySalaryMenuItem.Name = "MonthlySalaryToolStripMenuItem"
        Me.MonthlySalaryMenuItem.Text = "Monthly Salary"
        Me.CommissionsMenuItem.Name = "CommissionsToolStripMenuItem"
        Me.CommissionsMenuItem.Text = "Commissions"
        Me.TodayAttendanceMenuItem.Name = "TodayAttendanceToolStripMenuItem1"
        Me.TodayAttendanceMenuItem.Text = "Today Attendance"
        Me.SearchAttendanceMenuItem.Name = "SearchAttendanceToolStripMenuItem"
        Me.SearchAttendanceMenuItem.Text = "Search Attendance"
        Me.MonthlyAttendanceMenuItem.Name = "MonthlyAttendanceToolStripMenuItem"
        Me.MonthlyAttendanceMenuItem.Text = "Monthly Attendance"
        Me.MenuItem36.Name = "PaymentHistoryToolStripMenuItem2"
        Me.MenuItem36.Text = "Payment History"
        Me.ExpensesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SearchExpensesToolStripMenuItem,
            Me.TwentySixthMenuItem2})
        Me.ExpensesToolStripMenuItem.Name = "ExpensesToolStripMenuItem"
        Me.ExpensesToolStripMenuItem.Text = "Expenses"
        Me.SearchExpensesToolStripMenuItem.Name = "SearchExpensesToolStripMenuItem"
        Me.SearchExpensesToolStripMenuItem.Text = "Search Expenses"
        Me.TwentySixthMenuItem2.Name = "SearchIndirectExpensesToolStripMenuItem"
        Me.TwentySixthMenuItem2.Text = "Search Indirect Expenses"
        Me.SixteenthMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SeventeenthMenuItem,
            Me.EighteenthMenuItem})
        Me.SixteenthMenuItem.Name = "RewardProgramToolStripMenuItem"
        Me.SixteenthMenuItem.Text = "Reward Program"
        Me.SeventeenthMenuItem.Name = "EarnedPointsToolStripMenuItem1"
        Me.SeventeenthMenuItem.Text = "Earned Points"
        Me.EighteenthMenuItem.Name = "UsedPointsToolStripMenuItem1"
        Me.EighteenthMenuItem.Text = "Used Points"
        Me.MenuItem032.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem042,
            Me.MenuItem052})
        Me.MenuItem032.Name = "TCSToolStripMenuItem"
        Me.MenuItem032.Text = "TCS"
        Me.MenuItem042.Name = "TCSPayablesToolStripMenuItem"
        Me.MenuItem042.Text = "TCS Payables"
        Me.MenuItem052.Name = "TCSReceivablesToolStripMenuItem"
        Me.MenuItem052.Text = "TCS Receivables"
        Me.MenuItem102.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem112,
            Me.MenuItem122, Me.MenuItem132})
        Me.MenuItem102.Name = "GSTRToolStripMenuItem"
        Me.MenuItem102.Text = "GSTR"
        Me.MenuItem112.Name = "GSTR1ToolStripMenuItem1"
        Me.MenuItem112.Text = "GSTR-1"
        Me.MenuItem122.Name = "GSTR3BToolStripMenuItem1"
        Me.MenuItem122.Text = "GSTR-3B"
        Me.MenuItem132.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem142,
            Me.MenuItem152, Me.TwentySeventhMenuItem2})
        Me.MenuItem132.Name = "CompatibleToolStripMenuItem1"
        Me.MenuItem132.Text = "Compatible"
        Me.MenuItem142.Name = "CompatibleSaleToolStripMenuItem1"
        Me.MenuItem142.Text = "Compatible Sale"
        Me.MenuItem152.Name = "CompatiblePurchaseToolStripMenuItem2"
        Me.MenuItem152.Text = "Compatible Purchase"
        Me.TwentySeventhMenuItem2.Name = "CompatibleExpenseToolStripMenuItem1"
        Me.TwentySeventhMenuItem2.Text = "Compatible Expense"
        Me.AnalysisMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BusinessTrendMenuItem})
        Me.AnalysisMenuItem.Name = "AnalysisToolStripMenuItem"
        Me.AnalysisMenuItem.Text = "Analysis"
        Me.BusinessTrendMenuItem.Name = "BusinessTrendToolStripMenuItem"
        Me.BusinessTrendMenuItem.Text = "Business Trend"
        '
        'ToolsMenuItem and the items under it
        '
        Me.ToolsMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem03,
            Me.RemindersMenuItem, Me.SendSmsMenuItem, Me.GstCalculatorMenuItem, Me.MenuItem07, Me.TwentyFourthMenuItem})
        Me.ToolsMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsMenuItem.Text = "Tools"
        Me.MenuItem03.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem04, Me.MenuItem05})
        Me.MenuItem03.Name = "ImportToolStripMenuItem"
        Me.MenuItem03.Text = "Import"
        Me.MenuItem04.Name = "ProductsToolStripMenuItem"
        Me.MenuItem04.Text = "Products"
        Me.MenuItem05.Name = "ClientsToolStripMenuItem1"
        Me.MenuItem05.Text = "Clients"
        Me.RemindersMenuItem.Name = "RemindersToolStripMenuItem"
        Me.RemindersMenuItem.Text = "Reminders"
        Me.SendSmsMenuItem.Name = "SendSMSToolStripMenuItem"
        Me.SendSmsMenuItem.Text = "Send SMS"
        Me.GstCalculatorMenuItem.Name = "GSTCalculatorToolStripMenuItem"
        Me.GstCalculatorMenuItem.Text = "GST Calculator"
        Me.MenuItem07.Name = "BarcodeGeneratorToolStripMenuItem"
        Me.MenuItem07.Text = "Barcode Generator"
        Me.TwentyFourthMenuItem.Name = "ItemVariantToolStripMenuItem"
        Me.TwentyFourthMenuItem.Text = "Item Variant"
        '
        'ThirteenthMenuItem
        '
        Me.ThirteenthMenuItem.Name = "OnlineStoreToolStripMenuItem"
        Me.ThirteenthMenuItem.Text = "Online Store"
        '
        'SettingsMenuItem and the items under it
        '
        Me.SettingsMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CompanyInformationMenuItem,
            Me.AppSettingsMenuItem, Me.InvoiceSetupMenuItem, Me.SmsMenuItem, Me.EmailServerMenuItem,
            Me.DatabaseManagementMenuItem, Me.AttendanceMachineSetupMenuItem, Me.PosManagementMenuItem})
        Me.SettingsMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsMenuItem.Text = "Settings"
        Me.CompanyInformationMenuItem.Name = "CompanyInformationToolStripMenuItem"
        Me.CompanyInformationMenuItem.Text = "Company Information"
        Me.AppSettingsMenuItem.Name = "AppSettingsToolStripMenuItem"
        Me.AppSettingsMenuItem.Text = "App Settings"
        Me.InvoiceSetupMenuItem.Name = "InvoiceSetupToolStripMenuItem"
        Me.InvoiceSetupMenuItem.Text = "Invoice Setup"
        Me.SmsMenuItem.Name = "SMSToolStripMenuItem1"
        Me.SmsMenuItem.Text = "SMS"
        Me.EmailServerMenuItem.Name = "EmailServerToolStripMenuItem"
        Me.EmailServerMenuItem.Text = "Email Server"
        Me.DatabaseManagementMenuItem.Name = "DatabaseManagementToolStripMenuItem"
        Me.DatabaseManagementMenuItem.Text = "Database Management"
        Me.AttendanceMachineSetupMenuItem.Name = "AttendanceMachineSetupToolStripMenuItem"
        Me.AttendanceMachineSetupMenuItem.Text = "Attendance Machine Setup"
        Me.PosManagementMenuItem.Name = "PoSManagementToolStripMenuItem"
        Me.PosManagementMenuItem.Text = "PoS Management"
        '
        'HelpMenuItem: its items are the Help button's menu, CellContextMenu
        '
        Me.HelpMenuItem.DropDown = Me.CellContextMenu
        Me.HelpMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpMenuItem.Text = "Help"
        '
        'CellContextMenu, FirstContextMenu, RowContextMenu, SecondContextMenu
        '
        Me.CellContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem23, Me.MenuItem24,
            Me.MenuItem25, Me.MenuItem26, Me.MenuSeparator, Me.MenuItem29, Me.MenuItem33, Me.TwentyEighthMenuItem})
        Me.CellContextMenu.Name = "ContextMenuStripHelp"
        Me.MenuItem23.Name = "SendFeedbackToolStripMenuItem1"
        Me.MenuItem23.Text = "Send Feedback"
        Me.MenuItem24.Name = "LicenseDetailsToolStripMenuItem1"
        Me.MenuItem24.Text = "License Details"
        Me.MenuItem25.Name = "SuggestFeatureToolStripMenuItem1"
        Me.MenuItem25.Text = "Suggest Feature"
        Me.MenuItem26.Name = "AboutUsToolStripMenuItem"
        Me.MenuItem26.Text = "About Us"
        Me.MenuSeparator.Name = "ToolStripSeparator10"
        Me.MenuItem29.Name = "StartAnydeskToolStripMenuItem"
        Me.MenuItem29.Text = "Start Anydesk"
        Me.MenuItem33.Name = "LicenseActivationToolStripMenuItem"
        Me.MenuItem33.Text = "License Activation"
        Me.TwentyEighthMenuItem.Name = "VideoTutorialsToolStripMenuItem"
        Me.TwentyEighthMenuItem.Text = "Video Tutorials"
        Me.FirstContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TwentyFifthMenuItem2})
        Me.FirstContextMenu.Name = "ContextMenuStripCloud"
        Me.TwentyFifthMenuItem2.Name = "RestoreDataToolStripMenuItem"
        Me.TwentyFifthMenuItem2.Text = "Restore Data"
        Me.RowContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem02})
        Me.RowContextMenu.Name = "ContextMenuStripAmtDue"
        Me.MenuItem02.Name = "DetailsToolStripMenuItem"
        Me.MenuItem02.Text = "Details"
        Me.SecondContextMenu.Name = "ContextMenuFavourite"
        '
        'quickPanel: search box and quick buttons
        '
        quickPanel.AutoSize = True
        quickPanel.Dock = System.Windows.Forms.DockStyle.Top
        quickPanel.Controls.AddRange(New System.Windows.Forms.Control() {Me.SearchTypeComboBox, searchPanel, Me._btnsearch,
            Me.InvoiceButton, Me.QuotationButton, Me.AddPurchaseButton, Me.AddClientButton, Me.AddExpenseButton,
            Me.AddReminderButton, Me.Button01, Me.Button02, Me.OneClickImage, Me.ImageViewReminders, Me.ReminderCountLabel,
            Me.ImagePaymentSummary, Me.GstCalculatorImage, Me.ImageSettings, Me.FirstPictureBox2, Me.PreviewPictureBox,
            Me.SharingButton, Me.SecondButton, Me.Button03, Me.SecondPictureBox, Me.FirstPictureBox, Me.IndicatorInternet,
            Me.IndicatorBiometric, Me.Button04, Me.Button05, Me.Button06, Me.Button07, Me.Button08})
        '
        'SearchTypeComboBox
        '
        Me.SearchTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SearchTypeComboBox.Items.AddRange(New Object() {"Search in Invoice", "Search in Customer", "Search in Supplier", "Search in Stock", "Search in Tag"})
        Me.SearchTypeComboBox.SelectedIndex = 0
        Me.SearchTypeComboBox.Name = "cmbSearchType"
        Me.SearchTypeComboBox.Size = New System.Drawing.Size(150, 21)
        '
        'searchPanel: the hint label lies on the keyword box
        '
        searchPanel.Controls.Add(Me._lblmask)
        searchPanel.Controls.Add(Me._txtkeyword)
        searchPanel.Size = New System.Drawing.Size(260, 21)
        Me._lblmask.AutoSize = True
        Me._lblmask.BackColor = System.Drawing.SystemColors.Window
        Me._lblmask.Location = New System.Drawing.Point(3, 3)
        Me._lblmask.Name = "lblmask"
        Me._lblmask.Text = "Search keyword"
        Me._txtkeyword.Dock = System.Windows.Forms.DockStyle.Fill
        Me._txtkeyword.Name = "txtkeyword"
        Me._btnsearch.AutoSize = True
        Me._btnsearch.Name = "btnsearch"
        Me._btnsearch.Text = "Search"
        '
        'quick buttons
        '
        Me.InvoiceButton.AutoSize = True
        Me.InvoiceButton.Name = "btninvoice"
        Me.InvoiceButton.Text = "New Invoice"
        Me.QuotationButton.AutoSize = True
        Me.QuotationButton.Name = "btnquotation"
        Me.QuotationButton.Text = "Quotation"
        Me.AddPurchaseButton.AutoSize = True
        Me.AddPurchaseButton.Name = "btnaddpurchase"
        Me.AddPurchaseButton.Text = "Add Purchase"
        Me.AddClientButton.AutoSize = True
        Me.AddClientButton.Name = "btnaddclient"
        Me.AddClientButton.Text = "Add Client"
        Me.AddExpenseButton.AutoSize = True
        Me.AddExpenseButton.Name = "btnaddexpense"
        Me.AddExpenseButton.Text = "Add Expense"
        Me.AddReminderButton.AutoSize = True
        Me.AddReminderButton.Name = "btnaddreminder"
        Me.AddReminderButton.Text = "Add Reminder"
        Me.Button01.AutoSize = True
        Me.Button01.Name = "btnsupplierpaymentout"
        Me.Button01.Text = "Supplier Payment Out"
        Me.Button02.AutoSize = True
        Me.Button02.Name = "btnclientpaaymentin"
        Me.Button02.Text = "Client Payment In"
        Me.SecondButton.AutoSize = True
        Me.SecondButton.Name = "btnfavourite"
        Me.SecondButton.Text = "Favourite"
        Me.Button03.AutoSize = True
        Me.Button03.Name = "btnhelp"
        Me.Button03.Text = "Help"
        Me.Button04.AutoSize = True
        Me.Button04.Name = "btnNavPanelStockSummary"
        Me.Button04.Text = "Stock Summary"
        Me.Button05.AutoSize = True
        Me.Button05.Name = "btnNavPanelDailySummary"
        Me.Button05.Text = "Daily Summary"
        Me.Button06.AutoSize = True
        Me.Button06.Name = "btnNavPanelBusinesAnalysis"
        Me.Button06.Text = "Business Analysis"
        Me.Button07.AutoSize = True
        Me.Button07.Name = "btnNavPanelCashBook"
        Me.Button07.Text = "Cash Book"
        Me.Button08.AutoSize = True
        Me.Button08.Name = "btnnavpanelledger"
        Me.Button08.Text = "Ledger"
        '
        'quick images (blank until the code sets their images; the tool tip names them)
        '
        Me.OneClickImage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OneClickImage.Name = "ImageOneClick"
        Me.OneClickImage.Size = New System.Drawing.Size(28, 28)
        Me.ToolTip1.SetToolTip(Me.OneClickImage, "One Click")
        Me.ImageViewReminders.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImageViewReminders.Name = "ImageViewReminders"
        Me.ImageViewReminders.Size = New System.Drawing.Size(28, 28)
        Me.ToolTip1.SetToolTip(Me.ImageViewReminders, "View Reminders")
        Me.ReminderCountLabel.AutoSize = True
        Me.ReminderCountLabel.Name = "lblremindercount"
        Me.ReminderCountLabel.Text = "0"
        Me.ReminderCountLabel.Visible = False
        Me.ImagePaymentSummary.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImagePaymentSummary.Name = "ImagePaymentSummary"
        Me.ImagePaymentSummary.Size = New System.Drawing.Size(28, 28)
        Me.ToolTip1.SetToolTip(Me.ImagePaymentSummary, "Payment Summary")
        Me.GstCalculatorImage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GstCalculatorImage.Name = "ImageGstCalculator"
        Me.GstCalculatorImage.Size = New System.Drawing.Size(28, 28)
        Me.ToolTip1.SetToolTip(Me.GstCalculatorImage, "GST Calculator")
        Me.SecondPictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SecondPictureBox.Name = "ImageLock"
        Me.SecondPictureBox.Size = New System.Drawing.Size(28, 28)
        Me.ToolTip1.SetToolTip(Me.SecondPictureBox, "Lock")
        Me.FirstPictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FirstPictureBox.Name = "ImageLogout"
        Me.FirstPictureBox.Size = New System.Drawing.Size(28, 28)
        Me.ToolTip1.SetToolTip(Me.FirstPictureBox, "Logout")
        Me.ImageSettings.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImageSettings.Name = "ImageSettings"
        Me.ImageSettings.Size = New System.Drawing.Size(28, 28)
        Me.ToolTip1.SetToolTip(Me.ImageSettings, "Settings")
        Me.FirstPictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FirstPictureBox2.Name = "ImageBtnSecureCloud"
        Me.FirstPictureBox2.Size = New System.Drawing.Size(28, 28)
        Me.ToolTip1.SetToolTip(Me.FirstPictureBox2, "Secure Cloud")
        Me.PreviewPictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PreviewPictureBox.Name = "btnprivacy"
        Me.PreviewPictureBox.Size = New System.Drawing.Size(28, 28)
        Me.ToolTip1.SetToolTip(Me.PreviewPictureBox, "Privacy")
        Me.SharingButton.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SharingButton.Name = "btnSharing"
        Me.SharingButton.Size = New System.Drawing.Size(28, 28)
        Me.ToolTip1.SetToolTip(Me.SharingButton, "Sharing")
        Me.IndicatorInternet.Name = "IndicatorInternet"
        Me.IndicatorInternet.Size = New System.Drawing.Size(28, 28)
        Me.IndicatorBiometric.Name = "IndicatorBiometric"
        Me.IndicatorBiometric.Size = New System.Drawing.Size(28, 28)
        '
        'summaryLayout: four sections side by side
        '
        summaryLayout.ColumnCount = 4
        summaryLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        summaryLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        summaryLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        summaryLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        summaryLayout.Controls.Add(quickInfoGroup, 0, 0)
        summaryLayout.Controls.Add(vitalStatsGroup, 1, 0)
        summaryLayout.Controls.Add(insightsGroup, 2, 0)
        summaryLayout.Controls.Add(recentActivityGroup, 3, 0)
        summaryLayout.Dock = System.Windows.Forms.DockStyle.Fill
        summaryLayout.RowCount = 1
        summaryLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        '
        'quickInfoGroup
        '
        quickInfoGroup.Controls.Add(Me.QuickInfoAccessDeniedPanel)
        quickInfoGroup.Controls.Add(quickInfoValues)
        quickInfoGroup.Controls.Add(quickInfoBar)
        quickInfoGroup.Dock = System.Windows.Forms.DockStyle.Fill
        quickInfoGroup.Text = "Quick Info"
        Me.QuickInfoAccessDeniedPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.QuickInfoAccessDeniedPanel.Name = "PanelQuickInfoAccessDenied"
        Me.QuickInfoAccessDeniedPanel.Visible = False
        quickInfoBar.AutoSize = True
        quickInfoBar.Controls.Add(Me.QuickInfoSearchTypeComboBox)
        quickInfoBar.Controls.Add(Me.RefreshQuickInfoButton)
        quickInfoBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.QuickInfoSearchTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.QuickInfoSearchTypeComboBox.Items.AddRange(New Object() {"Today", "This week", "This month", "Last 30 days", "Last 90 days"})
        Me.QuickInfoSearchTypeComboBox.SelectedIndex = 0
        Me.QuickInfoSearchTypeComboBox.Name = "cmbQuickInfoSearchType"
        Me.RefreshQuickInfoButton.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RefreshQuickInfoButton.Name = "btnRefreshQuickInfo"
        Me.RefreshQuickInfoButton.Size = New System.Drawing.Size(22, 22)
        Me.ToolTip1.SetToolTip(Me.RefreshQuickInfoButton, "Refresh")
        quickInfoValues.ColumnCount = 2
        quickInfoValues.Controls.Add(New System.Windows.Forms.Label() With {.AutoSize = True, .Text = "Total Sale"}, 0, 0)
        quickInfoValues.Controls.Add(Me._lblquicktotalsale, 1, 0)
        quickInfoValues.Controls.Add(New System.Windows.Forms.Label() With {.AutoSize = True, .Text = "Invoice Count"}, 0, 1)
        quickInfoValues.Controls.Add(Me._lblquickinvcount, 1, 1)
        quickInfoValues.Controls.Add(New System.Windows.Forms.Label() With {.AutoSize = True, .Text = "Amount Received"}, 0, 2)
        quickInfoValues.Controls.Add(Me._lblquickamtrec, 1, 2)
        quickInfoValues.Controls.Add(New System.Windows.Forms.Label() With {.AutoSize = True, .Text = "Amount Paid"}, 0, 3)
        quickInfoValues.Controls.Add(Me.QuickAmountPaidLabel, 1, 3)
        quickInfoValues.Dock = System.Windows.Forms.DockStyle.Fill
        Me._lblquicktotalsale.AutoSize = True
        Me._lblquicktotalsale.Name = "lblquicktotalsale"
        Me._lblquicktotalsale.Text = "0"
        Me._lblquickinvcount.AutoSize = True
        Me._lblquickinvcount.Name = "lblquickinvcount"
        Me._lblquickinvcount.Text = "0"
        Me._lblquickamtrec.AutoSize = True
        Me._lblquickamtrec.Name = "lblquickamtrec"
        Me._lblquickamtrec.Text = "0"
        Me.QuickAmountPaidLabel.AutoSize = True
        Me.QuickAmountPaidLabel.Name = "lblquickamtpaid"
        Me.QuickAmountPaidLabel.Text = "0"
        '
        'vitalStatsGroup
        '
        vitalStatsGroup.Controls.Add(Me.VitalStatsAccessDeniedPanel)
        vitalStatsGroup.Controls.Add(vitalStatsValues)
        vitalStatsGroup.Controls.Add(vitalStatsBar)
        vitalStatsGroup.Dock = System.Windows.Forms.DockStyle.Fill
        vitalStatsGroup.Text = "Vital Stats"
        Me.VitalStatsAccessDeniedPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VitalStatsAccessDeniedPanel.Name = "PanelVitalStatsAccessDenied"
        Me.VitalStatsAccessDeniedPanel.Visible = False
        vitalStatsBar.AutoSize = True
        vitalStatsBar.Controls.Add(Me.RefreshVitalStatsButton)
        vitalStatsBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.RefreshVitalStatsButton.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RefreshVitalStatsButton.Name = "btnRefreshVitalStats"
        Me.RefreshVitalStatsButton.Size = New System.Drawing.Size(22, 22)
        Me.ToolTip1.SetToolTip(Me.RefreshVitalStatsButton, "Refresh")
        vitalStatsValues.ColumnCount = 2
        vitalStatsValues.Controls.Add(New System.Windows.Forms.Label() With {.AutoSize = True, .Text = "Outstanding Amount"}, 0, 0)
        vitalStatsValues.Controls.Add(Me.OutstandingAmountLabel, 1, 0)
        vitalStatsValues.Controls.Add(New System.Windows.Forms.Label() With {.AutoSize = True, .Text = "Unpaid Invoices"}, 0, 1)
        vitalStatsValues.Controls.Add(Me.UnpaidInvoiceLabel, 1, 1)
        vitalStatsValues.Controls.Add(New System.Windows.Forms.Label() With {.AutoSize = True, .Text = "Unpaid Purchases"}, 0, 2)
        vitalStatsValues.Controls.Add(Me.UnpaidPurchasesLabel, 1, 2)
        vitalStatsValues.Controls.Add(New System.Windows.Forms.Label() With {.AutoSize = True, .Text = "Overdue Invoices"}, 0, 3)
        vitalStatsValues.Controls.Add(Me.OverdueInvoiceLabel, 1, 3)
        vitalStatsValues.Controls.Add(New System.Windows.Forms.Label() With {.AutoSize = True, .Text = "Open Quotations"}, 0, 4)
        vitalStatsValues.Controls.Add(Me.OpenQuotationLabel, 1, 4)
        vitalStatsValues.Controls.Add(New System.Windows.Forms.Label() With {.AutoSize = True, .Text = "Staff Present"}, 0, 5)
        vitalStatsValues.Controls.Add(Me.StaffPresentLabel, 1, 5)
        vitalStatsValues.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OutstandingAmountLabel.AutoSize = True
        Me.OutstandingAmountLabel.Name = "lblvitaloutstandingamount"
        Me.OutstandingAmountLabel.Text = "0"
        Me.UnpaidInvoiceLabel.AutoSize = True
        Me.UnpaidInvoiceLabel.Name = "lblvitalunpaidinvoice"
        Me.UnpaidInvoiceLabel.Text = "0"
        Me.UnpaidPurchasesLabel.AutoSize = True
        Me.UnpaidPurchasesLabel.Name = "lblvitalUnpaidPurchases"
        Me.UnpaidPurchasesLabel.Text = "0"
        Me.OverdueInvoiceLabel.AutoSize = True
        Me.OverdueInvoiceLabel.Name = "lblvitalOverdueInvoice"
        Me.OverdueInvoiceLabel.Text = "0"
        Me.OpenQuotationLabel.AutoSize = True
        Me.OpenQuotationLabel.Name = "lblvitalOpenQuotation"
        Me.OpenQuotationLabel.Text = "0"
        Me.StaffPresentLabel.AutoSize = True
        Me.StaffPresentLabel.Name = "lblvitalStaffPresent"
        Me.StaffPresentLabel.Text = "0"
        '
        'insightsGroup: the code adds its chart to InsightsChartPanel
        '
        insightsGroup.Controls.Add(Me.InsightsAccessDeniedPanel)
        insightsGroup.Controls.Add(Me.NoChartImage)
        insightsGroup.Controls.Add(Me.InsightsChartPanel)
        insightsGroup.Controls.Add(insightsBar)
        insightsGroup.Dock = System.Windows.Forms.DockStyle.Fill
        insightsGroup.Text = "Insights"
        Me.InsightsAccessDeniedPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InsightsAccessDeniedPanel.Name = "PanelInsightsAccessDenied"
        Me.InsightsAccessDeniedPanel.Visible = False
        Me.NoChartImage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NoChartImage.Name = "ImageNoChart"
        Me.NoChartImage.Visible = False
        Me.InsightsChartPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InsightsChartPanel.Name = "PanelInsightsChart"
        insightsBar.AutoSize = True
        insightsBar.Controls.Add(Me.RecentInsightsTypeComboBox)
        insightsBar.Controls.Add(Me.InsightsDateFilterComboBox)
        insightsBar.Controls.Add(Me.RefreshInsightsButton)
        insightsBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.RecentInsightsTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RecentInsightsTypeComboBox.Items.AddRange(New Object() {"Paid, Overdue, Due Invoices Distribution", "Sales, Purchases, Expenses Distribution", "Amount Received Payment Mode Distribution"})
        Me.RecentInsightsTypeComboBox.Name = "cmbRecentInsightsType"
        Me.RecentInsightsTypeComboBox.Size = New System.Drawing.Size(240, 21)
        Me.InsightsDateFilterComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.InsightsDateFilterComboBox.Items.AddRange(New Object() {"Last 30 days", "Last 90 days"})
        ' The type list's handler reads the period list, so the period is chosen first.
        Me.InsightsDateFilterComboBox.SelectedIndex = 0
        Me.RecentInsightsTypeComboBox.SelectedIndex = 0
        Me.InsightsDateFilterComboBox.Name = "cmbInsightsDateFilter"
        Me.RefreshInsightsButton.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RefreshInsightsButton.Name = "btnRefreshInsights"
        Me.RefreshInsightsButton.Size = New System.Drawing.Size(22, 22)
        Me.ToolTip1.SetToolTip(Me.RefreshInsightsButton, "Refresh")
        '
        'recentActivityGroup: the code adds its chart to RecentActivityPanel
        '
        recentActivityGroup.Controls.Add(Me.RecentActivityPanel)
        recentActivityGroup.Controls.Add(recentActivityBar)
        recentActivityGroup.Dock = System.Windows.Forms.DockStyle.Fill
        recentActivityGroup.Text = "Recent Activity"
        Me.RecentActivityPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RecentActivityPanel.Name = "PanelRecentActivity"
        recentActivityBar.AutoSize = True
        recentActivityBar.Controls.Add(Me.RecentActivityTypeComboBox)
        recentActivityBar.Controls.Add(Me.RecentActivityDateFilterComboBox)
        recentActivityBar.Controls.Add(Me.RefreshRecentActivityButton)
        recentActivityBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.RecentActivityTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RecentActivityTypeComboBox.Items.AddRange(New Object() {"All", "Sale", "Purchase", "Expense", "Amount Received"})
        Me.RecentActivityTypeComboBox.Name = "cmbRecentActivityType"
        Me.RecentActivityDateFilterComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RecentActivityDateFilterComboBox.Items.AddRange(New Object() {"Last 30 days", "Last 90 days"})
        Me.RecentActivityDateFilterComboBox.SelectedIndex = 0
        Me.RecentActivityTypeComboBox.SelectedIndex = 0
        Me.RecentActivityDateFilterComboBox.Name = "cmbRecentActivityDateFilter"
        Me.RefreshRecentActivityButton.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RefreshRecentActivityButton.Name = "btnRefreshRecentActivity"
        Me.RefreshRecentActivityButton.Size = New System.Drawing.Size(22, 22)
        Me.ToolTip1.SetToolTip(Me.RefreshRecentActivityButton, "Refresh")
        '
        'tabsPanel: the lists, under a mask panel that the privacy button shows
        '
        tabsPanel.Controls.Add(Me.ContentPanel)
        tabsPanel.Controls.Add(Me.TabControl1)
        tabsPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        tabsPanel.Height = 250
        Me.ContentPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContentPanel.Name = "PanelRecentSalesAccessDenied"
        Me.ContentPanel.Visible = False
        Me.TabControl1.Controls.Add(Me.AmountDueTab)
        Me.TabControl1.Controls.Add(Me.FirstTabPage)
        Me.TabControl1.Controls.Add(Me.TabPageAmtRec)
        Me.TabControl1.Controls.Add(Me.SecondTabPage)
        Me.TabControl1.Controls.Add(Me.AlertsTab)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        '
        'AmountDueTab
        '
        Me.AmountDueTab.Controls.Add(Me.NoRecordsAmtDueImage)
        Me.AmountDueTab.Controls.Add(Me.ResultsGrid)
        Me.AmountDueTab.Controls.Add(Me.SecondLabel)
        Me.AmountDueTab.Name = "TabPageAmtDue"
        Me.AmountDueTab.Text = "Amount Due"
        Me.SecondLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.SecondLabel.Name = "lblmsgwait"
        Me.SecondLabel.Text = "Please wait..."
        Me.SecondLabel.Visible = False
        Me.NoRecordsAmtDueImage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NoRecordsAmtDueImage.Name = "ImageNoRecordsAmtDue"
        Me.NoRecordsAmtDueImage.Visible = False
        Me.ResultsGrid.AllowUserToAddRows = False
        Me.ResultsGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ResultsGrid.Name = "DataGridViewDue"
        Me.ResultsGrid.ReadOnly = True
        '
        'FirstTabPage
        '
        Me.FirstTabPage.Controls.Add(Me.FourthPictureBox)
        Me.FirstTabPage.Controls.Add(Me.FirstDataGrid)
        Me.FirstTabPage.Controls.Add(Me.ThirdLabel)
        Me.FirstTabPage.Name = "TabSupplierAmtDue"
        Me.FirstTabPage.Text = "Supplier Amount Due"
        Me.ThirdLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.ThirdLabel.Name = "lblmsgwaitsuppdue"
        Me.ThirdLabel.Text = "Please wait..."
        Me.ThirdLabel.Visible = False
        Me.FourthPictureBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FourthPictureBox.Name = "ImageNoRecordsSuppDue"
        Me.FourthPictureBox.Visible = False
        Me.FirstDataGrid.AllowUserToAddRows = False
        Me.FirstDataGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FirstDataGrid.Name = "DataGridViewSupplierDue"
        Me.FirstDataGrid.ReadOnly = True
        '
        'TabPageAmtRec
        '
        Me.TabPageAmtRec.Controls.Add(Me.ImageNoRecordsAmtRec)
        Me.TabPageAmtRec.Controls.Add(Me.DataGridViewAmtRec)
        Me.TabPageAmtRec.Name = "TabPageAmtRec"
        Me.TabPageAmtRec.Text = "Amount Received"
        Me.ImageNoRecordsAmtRec.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ImageNoRecordsAmtRec.Name = "ImageNoRecordsAmtRec"
        Me.ImageNoRecordsAmtRec.Visible = False
        Me.DataGridViewAmtRec.AllowUserToAddRows = False
        Me.DataGridViewAmtRec.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewAmtRec.Name = "DataGridViewAmtRec"
        Me.DataGridViewAmtRec.ReadOnly = True
        '
        'SecondTabPage
        '
        Me.SecondTabPage.Controls.Add(Me.FifthPictureBox)
        Me.SecondTabPage.Controls.Add(Me.SecondDataGrid)
        Me.SecondTabPage.Name = "TabAmtPaid"
        Me.SecondTabPage.Text = "Amount Paid"
        Me.FifthPictureBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FifthPictureBox.Name = "ImageNoRecordsAmtPaid"
        Me.FifthPictureBox.Visible = False
        Me.SecondDataGrid.AllowUserToAddRows = False
        Me.SecondDataGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SecondDataGrid.Name = "DataGridViewAmtPaid"
        Me.SecondDataGrid.ReadOnly = True
        '
        'AlertsTab
        '
        Me.AlertsTab.Controls.Add(Me.NoRecordsAlertsImage)
        Me.AlertsTab.Controls.Add(Me.AlertsGrid)
        Me.AlertsTab.Name = "TabAlerts"
        Me.AlertsTab.Text = "Alerts"
        Me.NoRecordsAlertsImage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NoRecordsAlertsImage.Name = "ImageNoRecordsAlerts"
        Me.NoRecordsAlertsImage.Visible = False
        Me.AlertsGrid.AllowUserToAddRows = False
        Me.AlertsGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AlertsGrid.Name = "DataGridViewAlert"
        Me.AlertsGrid.ReadOnly = True
        '
        'footerPanel: the code places WebsiteLink 45 pixels below DateLabel
        '
        footerPanel.Controls.Add(Me._lblversion)
        footerPanel.Controls.Add(Me._lblappid)
        footerPanel.Controls.Add(Me.StatusLabel)
        footerPanel.Controls.Add(Me.FirstLabel2)
        footerPanel.Controls.Add(Me.DateLabel)
        footerPanel.Controls.Add(Me.WebsiteLink)
        footerPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        footerPanel.Height = 70
        Me._lblversion.AutoSize = True
        Me._lblversion.Location = New System.Drawing.Point(5, 5)
        Me._lblversion.Name = "lblversion"
        Me._lblversion.Text = "Version"
        Me._lblappid.AutoSize = True
        Me._lblappid.Location = New System.Drawing.Point(5, 25)
        Me._lblappid.Name = "lblappid"
        Me._lblappid.Text = "App Id"
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.Location = New System.Drawing.Point(5, 45)
        Me.StatusLabel.Name = "lblbackupmessage"
        Me.StatusLabel.Text = "Backup path is not set"
        Me.StatusLabel.Visible = False
        Me.FirstLabel2.AutoSize = True
        Me.FirstLabel2.Location = New System.Drawing.Point(300, 5)
        Me.FirstLabel2.Name = "lblcloudmsg"
        Me.FirstLabel2.Text = "Cloud backup"
        Me.DateLabel.AutoSize = True
        Me.DateLabel.Location = New System.Drawing.Point(600, 5)
        Me.DateLabel.Name = "lbldate"
        Me.DateLabel.Text = "Date"
        Me.WebsiteLink.AutoSize = True
        Me.WebsiteLink.Location = New System.Drawing.Point(600, 50)
        Me.WebsiteLink.Name = "LinkWebsite"
        Me.WebsiteLink.Text = "Website"
        '
        'DashboardForm
        '
        Me.ClientSize = New System.Drawing.Size(1200, 700)
        Me.Controls.Add(summaryLayout)
        Me.Controls.Add(tabsPanel)
        Me.Controls.Add(footerPanel)
        Me.Controls.Add(quickPanel)
        Me.Controls.Add(Me.MenuStrip1)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmdashboard"
        Me.Text = "Dashboard"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
