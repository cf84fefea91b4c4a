' Declares the fields of a dashboard form: menu items, buttons, grids, tab pages, labels, combo
' boxes, panels, Windows Forms timers and BackgroundWorker components, plus private state for a
' date range, cached DataTables, attendance-device counters, fingerprint bytes and idle tracking.
' The control, timer and worker declarations sit between #If False and #End If. While that
' condition stays False, none of them is part of the build, and only the designer container and
' the private fields after #End If become members of this partial class. The Imports only affect
' name lookup in this file, bringing the SQL Server Compact, WinForms report viewer and zkemkeeper
' interop types into scope.
Imports System.Data.SqlServerCe
Imports Microsoft.Reporting.WinForms
Imports zkemkeeper

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DashboardForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

#If False Then
    ''' <summary>
    ''' Friend lets any code in the same assembly read and change these controls directly.
    ''' WithEvents is what allows handlers elsewhere in the partial class to bind with Handles
    ''' clauses, and assigning a new instance to such a field moves those handlers from the old
    ''' object to the new one.
    ''' </summary>
    Friend WithEvents lblmask As Label
    ''' <summary>
    ''' Click fires for a mouse click, for PerformClick, and for the Enter key when the button is
    ''' the form's AcceptButton. A handler therefore cannot assume the mouse was used.
    ''' </summary>
    Friend WithEvents btnsearch As Button
    ''' <summary>
    ''' TextChanged fires on every keystroke and also when code assigns Text, so a search wired to
    ''' it runs once per character typed.
    ''' </summary>
    Friend WithEvents txtkeyword As TextBox
    ''' <summary>
    ''' A label's Text must be set on the UI thread. From a BackgroundWorker's DoWork it needs
    ''' Invoke, or the value should be handed out through RunWorkerCompleted, where the assignment
    ''' is legal.
    ''' </summary>
    Friend WithEvents lblquickamtrec As Label
    Friend WithEvents lblquickinvcount As Label
    Friend WithEvents lblquicktotalsale As Label
    Friend WithEvents lblappid As Label
    Friend WithEvents lblversion As Label
    ''' <summary>
    ''' A menu item raises Click for mouse, keyboard navigation and its ShortcutKeys. A disabled or
    ''' hidden item raises nothing, so toggling Enabled or Visible is enough to block a command per
    ''' user.
    ''' </summary>
    Friend WithEvents SearchSalesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SupplierToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SupplierAccountToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PaymentHistoryToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StaffToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MonthlySalaryToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CommissionsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TodayAttendanceToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents SearchAttendanceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MonthlyAttendanceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AccountsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CashReceivedToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DailySummaryToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PaymentRegisterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MasterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SettingsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CompanyInformationToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AppSettingsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents InvoiceSetupToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SMSToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents UserManagementToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EmailServerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DatabaseManagementToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AttendanceMachineSetupToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' Child controls of a Panel are laid out relative to the panel. Moving or hiding the panel
    ''' moves or hides all of them together.
    ''' </summary>
    Friend WithEvents Panel12 As Panel
    Friend WithEvents lbltime As Label
    Friend WithEvents lbldate As Label
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread. A slow Tick handler freezes the window,
    ''' and the next Tick cannot start until the handler returns, unless the handler pumps messages
    ''' itself.
    ''' </summary>
    Friend WithEvents TimerSMSQueue As System.Windows.Forms.Timer
    ''' <summary>
    ''' Interval is in milliseconds and must be greater than zero, or setting it throws
    ''' ArgumentOutOfRangeException. A new Windows Forms timer starts disabled, and Tick is raised
    ''' only while the form's message loop is running. Ticks missed during a long handler are not
    ''' queued up.
    ''' </summary>
    Friend WithEvents TimerErrorReporting As System.Windows.Forms.Timer
    ''' <summary>
    ''' The timers and worker ending in 2 are separate instances from the unsuffixed ones. Starting,
    ''' stopping or disposing one set has no effect on the other.
    ''' </summary>
    Friend WithEvents TimerAutoRetrieve2 As System.Windows.Forms.Timer
    ''' <summary>
    ''' DoWork runs on a thread-pool thread. ProgressChanged and RunWorkerCompleted are raised back
    ''' on the thread that called RunWorkerAsync when that thread is the UI thread. Calling
    ''' RunWorkerAsync while IsBusy is True throws InvalidOperationException, so a timer that
    ''' restarts a worker has to check IsBusy first.
    ''' </summary>
    Friend WithEvents BackgroundDeviceStatus2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents TimerDeviceCheck2 As System.Windows.Forms.Timer
    Friend WithEvents TimerDeviceConnect2 As System.Windows.Forms.Timer
    ''' <summary>
    ''' An exception thrown inside DoWork does not crash the process. It is captured into
    ''' RunWorkerCompletedEventArgs.Error, and reading e.Result while Error is set throws
    ''' TargetInvocationException, so Error must be checked before Result.
    ''' </summary>
    Friend WithEvents BackgroundDeviceStatus As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' CancelAsync throws InvalidOperationException unless WorkerSupportsCancellation is True. Even
    ''' then it only sets CancellationPending, and DoWork has to poll that flag and set e.Cancel for
    ''' the work to stop early.
    ''' </summary>
    Friend WithEvents BackgroundAppUpdate As System.ComponentModel.BackgroundWorker
    Friend WithEvents TimerAppUpdate As System.Windows.Forms.Timer
    Friend WithEvents TimerAutoRetrieve As System.Windows.Forms.Timer
    Friend WithEvents TimerDeviceStarter As System.Windows.Forms.Timer
    Friend WithEvents TimerDeviceConnect As System.Windows.Forms.Timer
    Friend WithEvents TimerStatus As System.Windows.Forms.Timer
    ''' <summary>
    ''' ReportProgress throws InvalidOperationException unless WorkerReportsProgress is True.
    ''' Progress events are posted to the UI thread asynchronously, so by the time one is handled
    ''' DoWork may already have moved on.
    ''' </summary>
    Friend WithEvents BackgroundIndicators As System.ComponentModel.BackgroundWorker
    Friend WithEvents TimerDeviceCheck As System.Windows.Forms.Timer
    ''' <summary>
    ''' Each BackgroundWorker runs one job at a time. Two separate jobs that may overlap need two
    ''' workers, or a wait until RunWorkerCompleted before starting the next.
    ''' </summary>
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Timer ticks can arrive late or be skipped while the UI thread is busy. A clock display
    ''' should therefore read DateTime.Now on each tick rather than add Interval to a running value.
    ''' For example, three ticks at 1000 ms that come 1.4 s apart would otherwise drift by 1.2 s.
    ''' </summary>
    Friend WithEvents TimerTime As System.Windows.Forms.Timer
    Friend WithEvents TimerNotify As System.Windows.Forms.Timer
    Friend WithEvents TimerReminderView As System.Windows.Forms.Timer
    Friend WithEvents TimerAttendance As System.Windows.Forms.Timer
    Friend WithEvents BackgroundErrorReport As System.ComponentModel.BackgroundWorker
    Friend WithEvents TimerDeviceStarter2 As System.Windows.Forms.Timer
    ''' <summary>
    ''' Items shown inside a menu item's drop-down are held in its DropDownItems collection, so
    ''' hiding a parent item also hides every command under it.
    ''' </summary>
    Friend WithEvents SaleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PurchaseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ClientToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StaffToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents ExpenseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NewClientToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SearchAndManageClientsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AddStaffToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SearchAndManageStaffsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BrandMasterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GroupMasterToolStripMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' Several buttons may share one Handles clause. The handler then tells them apart through its
    ''' sender argument, not through a field comparison made elsewhere.
    ''' </summary>
    Friend WithEvents btninvoice As Button
    Friend WithEvents btnaddpurchase As Button
    Friend WithEvents btnaddclient As Button
    Friend WithEvents btnquotation As Button
    Friend WithEvents btnaddreminder As Button
    Friend WithEvents btnaddexpense As Button
    Friend WithEvents TabPageAmtDue As TabPage
    Friend WithEvents ImageNoRecordsAmtDue As PictureBox
    Friend WithEvents TabAlerts As TabPage
    ''' <summary>
    ''' A bound column takes its values from the data-source column named by DataPropertyName. With
    ''' AutoGenerateColumns left at its default of True, binding a DataTable also adds a column for
    ''' every table column not already matched.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents ImageNoRecordsAlerts As PictureBox
    ''' <summary>
    ''' Assigning a DataTable as DataSource binds the grid to the table's DefaultView. Sorting or
    ''' filtering that view changes which rows the grid shows, and replacing the field that holds
    ''' the table does not rebind the grid.
    ''' </summary>
    Friend WithEvents DataGridViewAlert As DataGridView
    ''' <summary>
    ''' A PictureBox cannot take keyboard focus, so a picture used as a button can only be activated
    ''' by the mouse.
    ''' </summary>
    Friend WithEvents ImageOneClick As PictureBox
    ''' <summary>
    ''' The bare name Timer has to resolve to the same type as the fully qualified
    ''' System.Windows.Forms.Timer fields above. If System.Threading or System.Timers were also
    ''' imported, the name would become ambiguous and fail to compile.
    ''' </summary>
    Friend WithEvents TimerOneClick As Timer
    Friend WithEvents ClientsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AmountDueToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents lblremindercount As Label
    Friend WithEvents ImageNoChart As PictureBox
    Friend WithEvents FastMovingItemsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ItemsNotMovingToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AnalysisToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CashFlowToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OutstandingRatioToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SalesVsPurchaseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BusinessTrendToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ProductVsServiceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ItemwiseSalesToolStripMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' LinkClicked only reports the click. A LinkLabel opens nothing on its own, and the visited
    ''' colour appears only when LinkVisited is set.
    ''' </summary>
    Friend WithEvents LinkWebsite As LinkLabel
    Friend WithEvents PoSManagementToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SendSMSToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GSTCalculatorToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImageGstCalculator As PictureBox
    Friend WithEvents PaymentHistoryToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents TodaySalesItemwiseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StockSaleProfitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RemindersToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ProfitLossSummaryToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DayBookToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CashBookToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AccountLedgerToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents AccountLedgerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ItemwisePurchasesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AddCashTransferToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SearchAndManageCashTransfersToolStripMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' A ContextMenuStrip attached to a control opens on right-click, and its SourceControl
    ''' property tells which control opened it. A right-click on a DataGridView does not move the
    ''' current row, so a menu action that reads CurrentRow may act on a different row than the one
    ''' clicked.
    ''' </summary>
    Friend WithEvents ContextMenuStripAmtDue As ContextMenuStrip
    Friend WithEvents DetailsToolStripMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' CurrentRow is Nothing when the grid has no rows. Reading Cells from it in that state throws
    ''' NullReferenceException.
    ''' </summary>
    Friend WithEvents DataGridViewDue As DataGridView
    Friend WithEvents ImportToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ProductsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ClientsToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents InputOutputTaxToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BarcodeGeneratorToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NewExpiryItemsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExpiredItemsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents btnsupplierpaymentout As Button
    Friend WithEvents btnclientpaaymentin As Button
    Friend WithEvents MiscellaneousToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UnitMasterToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ExpenseMasterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HolidayMasterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DepartmentMasterToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents DesignationMasterToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents AddProductToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents AddServiceToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents SearchAndManageItemsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BankAccountToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BankMasterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents btnhelp As Button
    Friend WithEvents ContextMenuStripHelp As ContextMenuStrip
    Friend WithEvents ModifyParticularToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CheckUpdatesToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents SendFeedbackToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents LicenseDetailsToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents SuggestFeatureToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents AboutUsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As ToolStripSeparator
    Friend WithEvents SearchSaleReturnsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExportProductToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StartAnydeskToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ProductionToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents btnNavPanelStockSummary As Button
    Friend WithEvents btnNavPanelDailySummary As Button
    Friend WithEvents btnNavPanelBusinesAnalysis As Button
    Friend WithEvents btnNavPanelCashBook As Button
    Friend WithEvents btnnavpanelledger As Button
    Friend WithEvents BusinessBookToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ClientsListToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LicenseActivationToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ClientAccountBalancesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents lblbackupmessage As Label
    Friend WithEvents LocationMasterToolStripMenuItem1 As ToolStripMenuItem
    ''' <summary>
    ''' A panel laid over other controls hides them only when it is ahead of them in the parent's
    ''' z-order. BringToFront places it there, and setting Visible to False uncovers them again.
    ''' </summary>
    Friend WithEvents PanelRecentSalesAccessDenied As Panel
    Friend WithEvents btnprivacy As PictureBox
    Friend WithEvents PaymentHistoryToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents SaleAgingToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GSTSalesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GSTPurchasesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ClientwiseSaleSummaryToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ItemwiseSaleSummaryToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents InvoicewiseSaleSummaryToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BillwiseSaleSummaryToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ItemwiseSaleSummaryToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents SupplierwiseSaleSummaryToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PurchaseAgingToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AvailableBatchesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AvailableSerialsToolStripMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' Click on a PictureBox fires even when no image has loaded, because the event belongs to the
    ''' control's bounds and not to the picture.
    ''' </summary>
    Friend WithEvents ImageLogout As PictureBox
    Friend WithEvents ImageLock As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents OnlineStoreToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents InvoicewiseProfitMarginToolStripMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' Setting a label's Text repaints it later, on the next message-loop pass, and not at the
    ''' moment of assignment.
    ''' </summary>
    Friend WithEvents lbltrigger As Label
    ''' <summary>
    ''' A DataGridView column object can belong to only one grid, and adding it to a second grid
    ''' throws. That is why each grid below has its own column fields, such as ClientName1 and
    ''' MobileNo1, even where the header text matches.
    ''' </summary>
    Friend WithEvents ClientName As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Because columns are separate objects per grid, changing HeaderText, Width or
    ''' DataPropertyName here affects only the grid that owns this column.
    ''' </summary>
    Friend WithEvents MobileNo As DataGridViewTextBoxColumn
    Friend WithEvents Balance As DataGridViewTextBoxColumn
    Friend WithEvents Type As DataGridViewTextBoxColumn
    Friend WithEvents Description As DataGridViewTextBoxColumn
    Friend WithEvents TAmount As DataGridViewTextBoxColumn
    Friend WithEvents ClientName1 As DataGridViewTextBoxColumn
    Friend WithEvents MobileNo1 As DataGridViewTextBoxColumn
    Friend WithEvents PayType As DataGridViewTextBoxColumn
    Friend WithEvents ChequeNo As DataGridViewTextBoxColumn
    Friend WithEvents Amount As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Showing a wait label and then doing slow work on the UI thread leaves it unpainted until the
    ''' work ends, since painting needs the message loop. A Refresh call after setting Visible
    ''' forces it to draw first.
    ''' </summary>
    Friend WithEvents lblmsgwait As Label
    Friend WithEvents TabSupplierAmtDue As TabPage
    Friend WithEvents TabAmtPaid As TabPage
    Friend WithEvents lblmsgwaitsuppdue As Label
    Friend WithEvents ImageNoRecordsSuppDue As PictureBox
    Friend WithEvents DataGridViewSupplierDue As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As DataGridViewTextBoxColumn
    Friend WithEvents ImageNoRecordsAmtPaid As PictureBox
    ''' <summary>
    ''' Each grid keeps its own selection and CurrentRow, so handlers that serve several grids must
    ''' read from the grid passed as sender.
    ''' </summary>
    Friend WithEvents DataGridViewAmtPaid As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn9 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As DataGridViewTextBoxColumn
    Friend WithEvents ClientwiseProfitMarginToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RewardProgramToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EarnedPointsToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents UsedPointsToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents AddRecipeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SearchAndManageRecipesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents KitchenMasterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TableMasterToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As ToolStripSeparator
    Friend WithEvents NearExpiryWarrantyToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ItemVariantToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ActiveRecurringInvoicesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PaymentPaidToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DiscountSchemesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AddDiscountSchemeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SearchAndManageDiscountSchemesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TCSToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TCSPayablesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TCSReceivablesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BankAcToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CapitalAcToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AssetAcToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LoanAcToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GSTRToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GSTR1ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents GSTR3BToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents CompatibleToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents CompatibleSaleToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents CompatiblePurchaseToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As ToolStripSeparator
    Friend WithEvents AddCustomerLoanToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SearchAndManageCustomerLoansToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents InventoryToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents AddStockAdjustmentToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents SearchAndManageStockAdjustmentsToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
    Friend WithEvents PhyscialStockReconciliationToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents IncomeAccountToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents InvoiceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NewInvoiceToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents SearchAndManageInvoicesToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents QuotationToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DeliveryChallanNoteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ProformaInvoiceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SaleOrderToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NewQuotationToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents SearchAndManageQuotationsToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents CreditNoteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DebitNoteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SaleReturnToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NewDeliveryNoteToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents SearchAndManageDeliveryNotesToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents NewProformaInvoiceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SearchAndManageProformaInvoiceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NewSaleOrderToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents SearchAndManageSaleOrdersToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents NewCreditNoteToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents SearchAndManageCreditNotesToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents NewDebitNoteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SearchAndManageDebitNotesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NewSaleReturnToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents SearchAndManageSaleReturnsToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents PurchaseBillToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AddPurchaseBillToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SearchAndManagePurchaseBillsToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents PurchaseReturnToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PurchaseOrderToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SupplierToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents DebitNoteToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents CreditNoteToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents AddPurchaseReturnToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents SearchAndManagePurchaseReturnsToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents AddPurchaseOrderToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents SearchAndManagePurchaseOrdersToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents AddSupplierToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SearchAndManageSuppliersToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AssembledItemToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BillOfMaterialToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AddAssembledItemToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SearchAndManageAssembledItemsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AddBillOfMaterialToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents SearchAndManageBillOfMaterialsToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents GSTExpenseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AddGSTExpenseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SearchAndManageGSTExpensesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExpenseToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents AddExpenseToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents SearchAndManageExpensesToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents TaxPaymentToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AddCreditNoteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SearchAndManageCreditNotesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AddDebitNoteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SearchAndManageDebitNotesToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ImageBtnSecureCloud As PictureBox
    Friend WithEvents lblcloudmsg As Label
    Friend WithEvents ImageCloud As PictureBox
    Friend WithEvents ContextMenuStripCloud As ContextMenuStrip
    Friend WithEvents SendDataToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RestoreDataToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents lbldatarisk As Label
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents SearchIndirectExpensesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CompatibleExpenseToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents PanelCloud As Panel
    Friend WithEvents VideoTutorialsToolStripMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' If DoWork touches a control directly, it throws a cross-thread InvalidOperationException
    ''' whenever Control.CheckForIllegalCrossThreadCalls is True, as it is by default under a
    ''' debugger. Results belong in e.Result instead.
    ''' </summary>
    Friend WithEvents BackgroundWorkerOnlineStore As System.ComponentModel.BackgroundWorker
    Friend WithEvents lblonlinecount As Label
    Friend WithEvents btnyoutube As Button
    Friend WithEvents btnfavourite As Button
    ''' <summary>
    ''' Items added to a context menu at runtime accumulate across calls. Rebuilding it needs
    ''' Items.Clear first, or every refresh duplicates the list.
    ''' </summary>
    Friend WithEvents ContextMenuFavourite As ContextMenuStrip
    Friend WithEvents ChartOfAccountsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PanelTrialExpiry As Panel
    Friend WithEvents Label18 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents btnbuylicense As Button
    Friend WithEvents BalanceSheetToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LinkCloudRenew As LinkLabel
    ''' <summary>
    ''' Percent rows and columns in a TableLayoutPanel share only the space left after the Absolute
    ''' and AutoSize ones are sized. Wrapping bulk changes in SuspendLayout and ResumeLayout avoids
    ''' one layout pass per change.
    ''' </summary>
    Friend WithEvents TableLayoutPanel7 As TableLayoutPanel
    Friend WithEvents Panel22 As Panel
    Friend WithEvents Panel24 As Panel
    Friend WithEvents TableLayoutPanel8 As TableLayoutPanel
    Friend WithEvents Label35 As Label
    Friend WithEvents Panel26 As Panel
    Friend WithEvents Panel25 As Panel
    Friend WithEvents Panel23 As Panel
    Friend WithEvents Panel34 As Panel
    Friend WithEvents Panel27 As Panel
    Friend WithEvents Label6 As Label
    Friend WithEvents Panel29 As Panel
    Friend WithEvents lblvitaloutstandingamount As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents TableLayoutPanel9 As TableLayoutPanel
    Friend WithEvents Panel40 As Panel
    Friend WithEvents Panel41 As Panel
    Friend WithEvents lblvitalStaffPresent As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents Panel38 As Panel
    Friend WithEvents Panel39 As Panel
    Friend WithEvents lblvitalOpenQuotation As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents Panel33 As Panel
    Friend WithEvents Panel35 As Panel
    Friend WithEvents lblvitalUnpaidPurchases As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Panel30 As Panel
    Friend WithEvents Panel31 As Panel
    Friend WithEvents Panel32 As Panel
    Friend WithEvents lblvitalunpaidinvoice As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Panel36 As Panel
    Friend WithEvents Panel37 As Panel
    Friend WithEvents lblvitalOverdueInvoice As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Panel42 As Panel
    ''' <summary>
    ''' SelectedIndexChanged fires when code sets SelectedIndex or DataSource, not only on user
    ''' choice. It can therefore run during form load, before other state is ready. With nothing
    ''' chosen, SelectedIndex is -1 and SelectedItem is Nothing.
    ''' </summary>
    Friend WithEvents cmbSearchType As ComboBox
    Friend WithEvents Panel43 As Panel
    Friend WithEvents lblquickamtpaid As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents cmbRecentInsightsType As ComboBox
    Friend WithEvents PanelInsightsChart As Panel
    Friend WithEvents PanelRecentActivity As Panel
    Friend WithEvents cmbRecentActivityType As ComboBox
    ''' <summary>
    ''' Because a PictureBox is not selectable, a refresh picture offers no Tab stop or Enter key
    ''' activation.
    ''' </summary>
    Friend WithEvents btnRefreshRecentActivity As PictureBox
    Friend WithEvents btnRefreshInsights As PictureBox
    Friend WithEvents btnRefreshQuickInfo As PictureBox
    Friend WithEvents PictureBox9 As PictureBox
    Friend WithEvents PanelInsightsAccessDenied As Panel
    Friend WithEvents cmbQuickInfoSearchType As ComboBox
    Friend WithEvents btnRefreshVitalStats As PictureBox
    Friend WithEvents PanelVitalStatsAccessDenied As Panel
    Friend WithEvents PictureBox5 As PictureBox
    ''' <summary>
    ''' With DropDownStyle set to DropDownList, the user can only pick an existing item. With the
    ''' default DropDown style, Text can hold any typed value that matches no item.
    ''' </summary>
    Friend WithEvents cmbInsightsDateFilter As ComboBox
    Friend WithEvents cmbRecentActivityDateFilter As ComboBox
    Friend WithEvents PanelQuickInfoAccessDenied As Panel
    Friend WithEvents PictureBox6 As PictureBox
    Friend WithEvents btnSharing As PictureBox
    Friend WithEvents btnSupport As PictureBox
    ''' <summary>
    ''' A button's Text can include an ampersand to define an Alt-key mnemonic. Such a key raises
    ''' Click just as a mouse press does.
    ''' </summary>
    Friend WithEvents btnfootersharing As Button
#End If

    ''' <summary>
    ''' An unassigned DateTime field holds DateTime.MinValue. That value is earlier than the
    ''' datetime range SQL Server Compact accepts, so passing it unset as a query parameter fails.
    ''' </summary>
    Private _fromDate As DateTime
    ''' <summary>
    ''' A DateTime keeps its time of day. If the end of a range is a day at 00:00, a comparison with
    ''' &lt;= excludes a record at 15:30 on that same day. The end must be moved to the end of the
    ''' day, or compared with &lt; against the next day.
    ''' </summary>
    Private _toDate As DateTime
    ''' <summary>
    ''' A DataTable is safe only for concurrent reads. A table that is bound to a grid must not be
    ''' written from a worker thread. Fill it on the UI thread, or bind it only after the worker has
    ''' finished.
    ''' </summary>
    Private _salesDataTable As DataTable
    ''' <summary>
    ''' This field is Nothing until assigned, and reading Rows on it before then throws. Giving it a
    ''' new table does not update any grid still bound to the old one.
    ''' </summary>
    Private _clientBalances As DataTable
    ''' <summary>
    ''' Clearing the rows of a bound table updates the grid at once. Replacing the table object
    ''' requires DataSource to be assigned again.
    ''' </summary>
    Private _alerts As DataTable
    ''' <summary>
    ''' Until assigned, this is Nothing. VB's = operator treats Nothing and "" as equal, but calling
    ''' a member such as Trim or Length on it throws.
    ''' </summary>
    Private _invoicePeriod As String
    ''' <summary>
    ''' SystemInformation.PowerStatus supplies this type. On a machine without a battery,
    ''' BatteryChargeStatus reports NoSystemBattery, so charge figures are meaningful only after
    ''' that flag is checked.
    ''' </summary>
    Private BatteryStatus As PowerStatus
    ''' <summary>
    ''' A queue held in a DataTable is not thread-safe for writing. Adding rows from one thread
    ''' while another removes them can corrupt its row collection.
    ''' </summary>
    Private SmsQueueTable As DataTable

    'zkemkeeper device instance
    Private _deviceUserCount As Integer
    ''' <summary>
    ''' Integer fields start at 0, so a count of 0 cannot tell a device that has no records apart
    ''' from one that was never read.
    ''' </summary>
    Private _deviceLogCount As Integer
    ''' <summary>
    ''' Being an Integer, this starts at 0 before any assignment. Any code that compares it must
    ''' treat 0 as possibly unset.
    ''' </summary>
    Private DeviceState As Integer
    ''' <summary>
    ''' This array is Nothing until it is assigned, and reading Length on it before then throws
    ''' NullReferenceException.
    ''' </summary>
    Private _deviceFingerprintData() As Byte
    ''' <summary>
    ''' This field is Nothing until assigned. A table filled on a worker thread should be handed to
    ''' the UI only after the worker finishes.
    ''' </summary>
    Private _deviceLogTable As DataTable
    ''' <summary>
    ''' Holding the table in a field keeps the last result in memory between refreshes until the
    ''' field is replaced or set to Nothing.
    ''' </summary>
    Private _celebrationTable As DataTable

    ''' <summary>
    ''' A Boolean field starts False, so the form counts as active until some code sets this flag.
    ''' </summary>
    Private _isIdle As Boolean
    ''' <summary>
    ''' An unset TimeSpan is TimeSpan.Zero. Any non-negative idle time is therefore already at or
    ''' past this timeout until the field is given a value.
    ''' </summary>
    Private _idleTimeout As TimeSpan
End Class
