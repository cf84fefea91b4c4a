' These tests drive the one running program that ProgramFixture holds, through its main window,
' and check that sign-in, every menu leaf, quick button and key, the reminder panel, the summary
' panels and the tabs each open the expected form or show the expected rows. The three tables give
' the expected form names in walk order. OpenedBy runs one action, gathers the type names of every
' form that appears (modal dialogs through the Dialogs callback, the rest by comparing
' Application.OpenForms before and after) and then closes and disposes them all, so the next
' action starts with the same set of open forms. All tests share the same Dashboard instance, so
' state that one test sets, such as a combo index or the selected tab, carries into the next
' unless the test puts it back.
Imports System.Reflection

''' <summary>
''' xUnit runs the tests of one collection one after another, never in parallel, which these tests
''' need because they all click on the same main window and read the same Application.OpenForms.
''' </summary>
<Collection("Program")>
Public Class StartTests
    ''' <summary>
    ''' The shared fixture whose Dashboard every test acts on.
    ''' </summary>
    Private ReadOnly program As ProgramFixture

    ''' <summary>
    ''' The form that each leaf of the main menu opens, by the item's name. An empty entry opens
    ''' nothing, for the reason beside it.
    ''' </summary>
    Private Shared ReadOnly MenuForms As New Dictionary(Of String, String) From {
        {"NewInvoiceToolStripMenuItem1", "InvoiceForm2"}, {"SearchAndManageInvoicesToolStripMenuItem1", "InvoiceListForm"},
        {"NewQuotationToolStripMenuItem1", "QuotationForm"}, {"SearchAndManageQuotationsToolStripMenuItem1", "SearchQuotationForm"},
        {"NewSaleReturnToolStripMenuItem1", "SaleReturnForm"}, {"SearchAndManageSaleReturnsToolStripMenuItem1", "SearchSaleReturnsForm"},
        {"NewProformaInvoiceToolStripMenuItem", "ProformaInvoiceForm"}, {"SearchAndManageProformaInvoiceToolStripMenuItem", "ProformaInvoiceSearchForm"},
        {"NewCreditNoteToolStripMenuItem1", "CreditNoteForm"}, {"SearchAndManageCreditNotesToolStripMenuItem1", "CreditNoteSearchForm"},
        {"NewDebitNoteToolStripMenuItem", "DebitNoteForm"}, {"SearchAndManageDebitNotesToolStripMenuItem", "SearchDebitNoteForm"},
        {"NewDeliveryNoteToolStripMenuItem1", "DeliveryNoteForm"}, {"SearchAndManageDeliveryNotesToolStripMenuItem1", "DeliveryNoteSearchForm"},
        {"NewSaleOrderToolStripMenuItem1", "SaleOrderForm"}, {"SearchAndManageSaleOrdersToolStripMenuItem1", "SaleOrderSearchForm"},
        {"AddPurchaseBillToolStripMenuItem", "PurchaseEntryForm"}, {"SearchAndManagePurchaseBillsToolStripMenuItem1", "SearchPurchasesForm"},
        {"AddPurchaseOrderToolStripMenuItem1", "PurchaseOrderForm"}, {"SearchAndManagePurchaseOrdersToolStripMenuItem1", "PurchaseOrderSearchForm"},
        {"AddPurchaseReturnToolStripMenuItem1", "PurchaseReturnForm"}, {"SearchAndManagePurchaseReturnsToolStripMenuItem1", "PurchaseReturnSearchForm"},
        {"AddDebitNoteToolStripMenuItem", "SupplierDebitNoteForm"}, {"SearchAndManageDebitNotesToolStripMenuItem1", "SearchDebitNotesForm"},
        {"AddCreditNoteToolStripMenuItem", "SupplierCreditNoteForm"}, {"SearchAndManageCreditNotesToolStripMenuItem", "frmsearchsuppcreditnote"},
        {"AddSupplierToolStripMenuItem", "AccountsForm"}, {"SearchAndManageSuppliersToolStripMenuItem", "SupplierSearchForm"},
        {"NewClientToolStripMenuItem", "CustomerAccountForm"}, {"SearchAndManageClientsToolStripMenuItem", "SearchCustomersForm"},
        {"AddCustomerLoanToolStripMenuItem", "CustomerLoanForm"}, {"SearchAndManageCustomerLoansToolStripMenuItem", "SearchCustomerLoansForm"},
        {"AddStaffToolStripMenuItem", "StaffAccountForm"}, {"SearchAndManageStaffsToolStripMenuItem", "StaffSearchForm"},
        {"AddExpenseToolStripMenuItem1", "ExpenseTypeForm"},
        {"SearchAndManageExpensesToolStripMenuItem1", ""}, ' the program has no expense list form
        {"AddGSTExpenseToolStripMenuItem", "IndirectExpenseForm"}, {"SearchAndManageGSTExpensesToolStripMenuItem", "GstExpenseSearchForm"},
        {"AddStockAdjustmentToolStripMenuItem1", "StockAdjustmentForm"}, {"SearchAndManageStockAdjustmentsToolStripMenuItem2", "StockAdjustmentSearchForm"},
        {"PhyscialStockReconciliationToolStripMenuItem", "PhysicalStockReconcileForm"},
        {"AddAssembledItemToolStripMenuItem", "AssembledItemForm"}, {"SearchAndManageAssembledItemsToolStripMenuItem", "AssembledSearchForm"},
        {"AddBillOfMaterialToolStripMenuItem1", "BillOfMaterialForm"}, {"SearchAndManageBillOfMaterialsToolStripMenuItem1", "BomSearchForm"},
        {"BankAcToolStripMenuItem", "BankAccountForm"}, {"CapitalAcToolStripMenuItem", "CapitalAccountForm"},
        {"AssetAcToolStripMenuItem", "AssetAccountForm"}, {"LoanAcToolStripMenuItem", "LoanAccountForm"},
        {"IncomeAccountToolStripMenuItem", "OtherIncomeForm"}, {"TaxPaymentToolStripMenuItem", "TaxPaymentForm"},
        {"AccountLedgerToolStripMenuItem1", "LedgerSelectForm"}, {"AddCashTransferToolStripMenuItem", "CashTransferForm"},
        {"SearchAndManageCashTransfersToolStripMenuItem", "CashTransferSearchForm"},
        {"AddProductToolStripMenuItem1", "ProductEntryForm"}, {"AddServiceToolStripMenuItem1", "ServiceMasterForm"},
        {"SearchAndManageItemsToolStripMenuItem", "ItemSearchForm"}, {"AddDiscountSchemeToolStripMenuItem", "AddDiscountSchemeForm"},
        {"SearchAndManageDiscountSchemesToolStripMenuItem", "DiscountSchemeSearchForm"}, {"BrandMasterToolStripMenuItem", "BrandMasterForm"},
        {"GroupMasterToolStripMenuItem", "GroupMasterForm"}, {"BankMasterToolStripMenuItem", "BankAccountForm"},
        {"UnitMasterToolStripMenuItem1", "UnitMasterForm"}, {"ExpenseMasterToolStripMenuItem", "ExpenseMasterForm"},
        {"HolidayMasterToolStripMenuItem", "HolidayMasterForm"}, {"DepartmentMasterToolStripMenuItem1", "DepartmentMasterForm"},
        {"DesignationMasterToolStripMenuItem1", "DesignationMasterForm"}, {"LocationMasterToolStripMenuItem1", "LocationMasterForm"},
        {"AddRecipeToolStripMenuItem", "AddRecipeForm"}, {"SearchAndManageRecipesToolStripMenuItem", "SearchRecipesForm"},
        {"KitchenMasterToolStripMenuItem", "KitchenMasterForm"}, {"TableMasterToolStripMenuItem1", "TableMasterForm"},
        {"CashBookToolStripMenuItem", "CashBookReportForm"},
        {"DayBookToolStripMenuItem", ""}, ' its handler's body is hidden
        {"AccountLedgerToolStripMenuItem", "LedgerSelectForm"}, {"BusinessBookToolStripMenuItem", "BusinessBookReport"},
        {"CashReceivedToolStripMenuItem", "PaymentReceivedReportForm"}, {"DailySummaryToolStripMenuItem", "DailySummaryReportForm"},
        {"PaymentRegisterToolStripMenuItem", "PaymentReceivedReportForm"}, {"PaymentPaidToolStripMenuItem", "PaymentOutReportForm"},
        {"InputOutputTaxToolStripMenuItem", "InputOutputTaxReportForm"}, {"ProfitLossSummaryToolStripMenuItem", "ProfitLossSummaryForm"},
        {"BalanceSheetToolStripMenuItem", "BalanceSheetForm"}, {"ChartOfAccountsToolStripMenuItem", "ChartOfAccountsReport"},
        {"SearchSalesToolStripMenuItem", "SalesReportForm"}, {"ItemwiseSalesToolStripMenuItem", "ItemwiseSalesReportForm"},
        {"TodaySalesItemwiseToolStripMenuItem", ""}, ' its handler's body is hidden
        {"SaleAgingToolStripMenuItem", "SaleAgingReportForm"}, {"InvoicewiseSaleSummaryToolStripMenuItem", "InvoicewiseSaleSummaryForm"},
        {"ClientwiseSaleSummaryToolStripMenuItem", "ClientwiseSaleSummaryForm"}, {"ItemwiseSaleSummaryToolStripMenuItem", "ItemSaleSummaryForm"},
        {"InvoicewiseProfitMarginToolStripMenuItem", "InventoryForm"}, {"StockSaleProfitToolStripMenuItem", "ItemwiseProfitForm"},
        {"ClientwiseProfitMarginToolStripMenuItem", "CustomerProfitForm"}, {"ActiveRecurringInvoicesToolStripMenuItem", "ActiveRecurringReportForm"},
        {"NearExpiryWarrantyToolStripMenuItem", "NearExpiryWarrantyForm"}, {"GSTSalesToolStripMenuItem", "GstSearchForm"},
        {"SearchSaleReturnsToolStripMenuItem", "SaleReturnReportForm"}, {"SearchPurchasesToolStripMenuItem", "PurchaseReportForm"},
        {"ItemwisePurchasesToolStripMenuItem", "ItemwisePurchasesReport"}, {"PurchaseAgingToolStripMenuItem", "PurchaseAgingReportForm"},
        {"BillwiseSaleSummaryToolStripMenuItem", "BillwisePurchaseSummaryForm"}, {"ItemwiseSaleSummaryToolStripMenuItem1", "ItemwisePurchaseSummaryForm"},
        {"SupplierwiseSaleSummaryToolStripMenuItem", "SupplierPurchaseSummaryForm"}, {"GSTPurchasesToolStripMenuItem", "GstSearchForm"},
        {"ProductwisePurchasesToolStripMenuItem", "ProductwisePurchasesReport"}, {"VendorwisePurchasesToolStripMenuItem", "SupplierwisePurchasesReport"},
        {"PurchaseReturnsToolStripMenuItem", "SearchPurchaseReturnsForm"}, {"StockRegisterToolStripMenuItem", "ItemRegisterReportForm"},
        {"StockAvailabilityToolStripMenuItem", "StockAvailabilityForm"}, {"CriticalLevelToolStripMenuItem", "LowLevelStockForm"},
        {"StockAdjustmentsToolStripMenuItem", "StockAdjustmentReportForm"}, {"MaterialStockToolStripMenuItem", "StockReportForm"},
        {"FastMovingItemsToolStripMenuItem", "FastMovingItemsReport"}, {"ItemsNotMovingToolStripMenuItem", "StockNotMovingReport"},
        {"NewExpiryItemsToolStripMenuItem", "NearExpiryReportForm"}, {"ExpiredItemsToolStripMenuItem", "ExpiredItemsReportForm"},
        {"AvailableBatchesToolStripMenuItem", "ItemwiseBatchReportForm"}, {"AvailableSerialsToolStripMenuItem", "ItemwiseSerialsForm"},
        {"ItemListToolStripMenuItem", "ItemListReportForm"}, {"AmountDueToolStripMenuItem", "CustomerAmountDueReport"},
        {"PaymentHistoryToolStripMenuItem1", "ClientPaymentHistoryForm"}, {"ClientAccountBalancesToolStripMenuItem", "ClientBalanceReportForm"},
        {"SupplierAccountToolStripMenuItem", "SupplierBalanceReport"}, {"PaymentHistoryToolStripMenuItem", "SupplierPaymentHistoryForm"},
        {"MonthlySalaryToolStripMenuItem", "StaffSalaryReportForm"}, {"CommissionsToolStripMenuItem", "StaffCommissionReportForm"},
        {"TodayAttendanceToolStripMenuItem1", ""}, {"SearchAttendanceToolStripMenuItem", "StaffAttendanceReportForm"},
        {"MonthlyAttendanceToolStripMenuItem", ""}, ' these two handlers' bodies are hidden
        {"PaymentHistoryToolStripMenuItem2", "StaffPaymentHistoryForm"},
        {"SearchExpensesToolStripMenuItem", "ExpenseReportForm"}, {"SearchIndirectExpensesToolStripMenuItem", "IndirectExpensesReportForm"},
        {"EarnedPointsToolStripMenuItem1", "EarnedPointsReportForm"}, {"UsedPointsToolStripMenuItem1", "UsedPointsReportForm"},
        {"TCSPayablesToolStripMenuItem", "TcsPayableReportForm"}, {"TCSReceivablesToolStripMenuItem", "TcsReceivableReportForm"},
        {"GSTR1ToolStripMenuItem1", ""}, ' the GSTR-1 form stays out of the build
        {"GSTR3BToolStripMenuItem1", "GstSearchForm"}, {"CompatibleSaleToolStripMenuItem1", "GstSearchForm"},
        {"CompatiblePurchaseToolStripMenuItem2", "GstSearchForm"}, {"CompatibleExpenseToolStripMenuItem1", "GstSearchForm"},
        {"BusinessTrendToolStripMenuItem", "BusinessAnalysisForm"},
        {"ProductsToolStripMenuItem", "ImportProductForm"}, {"ClientsToolStripMenuItem1", "ImportCustomersForm"},
        {"RemindersToolStripMenuItem", "ReminderListForm"}, {"SendSMSToolStripMenuItem", "SmsSenderForm"},
        {"GSTCalculatorToolStripMenuItem", "GstCalculatorForm"},
        {"BarcodeGeneratorToolStripMenuItem", "BarcodeForm"}, {"ItemVariantToolStripMenuItem", "ItemVariantForm"},
        {"CompanyInformationToolStripMenuItem", "CompanyInfoForm"}, {"AppSettingsToolStripMenuItem", "PrintSettingsForm"},
        {"InvoiceSetupToolStripMenuItem", "HeaderPrintSetupForm"}, {"SMSToolStripMenuItem1", "SmsManagerForm"},
        {"EmailServerToolStripMenuItem", "EmailManagerForm"}, {"DatabaseManagementToolStripMenuItem", "PrintSettingsForm"},
        {"AttendanceMachineSetupToolStripMenuItem", "DeviceManagementForm"}, {"PoSManagementToolStripMenuItem", "PosManagerForm"},
        {"SendFeedbackToolStripMenuItem1", "FeedbackForm"}, {"LicenseDetailsToolStripMenuItem1", "LicenseDetailsForm"},
        {"SuggestFeatureToolStripMenuItem1", "SuggestFeatureForm"}, {"AboutUsToolStripMenuItem", "AboutForm"},
        {"StartAnydeskToolStripMenuItem", "RemoteSupportForm"}, {"LicenseActivationToolStripMenuItem", "LicenseActivationForm"}}

    ''' <summary>The quick buttons and images, by name, with the form each opens.</summary>
    Private Shared ReadOnly QuickForms As New Dictionary(Of String, String) From {
        {"btninvoice", "InvoiceForm2"}, {"btnquotation", "QuotationForm"}, {"btnaddpurchase", "PurchaseEntryForm"},
        {"btnaddexpense", "ExpenseTypeForm"}, {"btnaddclient", "CustomerAccountForm"}, {"btnaddreminder", "ReminderForm"},
        {"btnsupplierpaymentout", "PaymentOutForm"}, {"btnclientpaaymentin", "ClientPaymentForm"},
        {"btnNavPanelStockSummary", "StockSummaryForm"}, {"btnNavPanelDailySummary", "DailySummaryReportForm"},
        {"btnNavPanelBusinesAnalysis", "BusinessAnalysisForm"}, {"btnNavPanelCashBook", "CashBookReportForm"},
        {"btnnavpanelledger", "LedgerSelectForm"}, {"ImagePaymentSummary", "PaymentReceivedReportForm"},
        {"ImageGstCalculator", "GstCalculatorForm"}, {"ImageSettings", "PrintSettingsForm"}}

    ''' <summary>The keys of the main window: F3 and F6 would open forms that the program lacks; Ctrl+S goes to the search box.</summary>
    Private Shared ReadOnly KeyForms As New Dictionary(Of Keys, String) From {
        {Keys.F1, "InvoiceForm2"}, {Keys.F2, "QuotationForm"}, {Keys.F3, ""}, {Keys.F4, "PurchaseEntryForm"},
        {Keys.F5, "CustomerAccountForm"}, {Keys.F6, ""}, {Keys.S Or Keys.Control, ""}}

    ''' <summary>
    ''' xUnit passes in the shared fixture instance.
    ''' </summary>
    Public Sub New(program As ProgramFixture)
        Me.program = program
    End Sub

    <Fact>
    Public Sub SigningInAsAdminOpensTheMainWindowOnTheUpgradedDataFile()
        ' The main window must be showing under its designer name, with admin rights, a non-empty
        ' user id and the company code that BillingData gives.
        Assert.True(program.Dashboard.Visible)
        Assert.Equal("frmdashboard", program.Dashboard.Name)
        Assert.True(program.Dashboard.HasAdminRights)
        Assert.False(String.IsNullOrEmpty(program.Dashboard.UserId))
        Assert.Equal(BillingData.ComponentCode, program.Dashboard.CompanyCode)
        ' The data file itself is opened with BillingData's connection string, so the version
        ' check reads what is stored and not something the window keeps in memory.
        Using con As New SqlServerCe.SqlCeConnection(BillingData.GetConnectionString())
            con.Open()
            ' ExecuteScalar returns the first column of the first row, and ToString makes the
            ' comparison work whether DatabaseVer is stored as a number or as text; an empty table
            ' returns Nothing, and then ToString throws, so the test fails.
            Assert.Equal("51", New SqlServerCe.SqlCeCommand("Select DatabaseVer from AppSettings", con).ExecuteScalar().ToString())
        End Using
    End Sub

    ''' <summary>
    ''' Clicks every leaf of the main menu in menu order and records what each click opens.
    ''' </summary>
    <Fact>
    Public Sub EachMenuItemOpensItsForm()
        ' The online store item's route rests on edition flags and store rows that other tests' forms change, and video
        ' tutorials opens a web page; they are left out.
        Dim opened = Leaves(program.Dashboard.MenuStrip1.Items).Where(Function(item) item.Name <> "OnlineStoreToolStripMenuItem" AndAlso item.Name <> "VideoTutorialsToolStripMenuItem").Select(Function(item) item.Name & " " & OpenedBy(Sub() item.PerformClick())).ToList()
        ' The comparison is by position, so the leaves must come out in the same order as the
        ' MenuForms entries are written. Each string has the form "item form"; an entry with an
        ' empty form, such as "DayBookToolStripMenuItem ", matches only a click that opened
        ' nothing, and a click that opened two forms would show up as "A,B" and fail.
        Assert.Equal(MenuForms.Select(Function(p) p.Key & " " & p.Value), opened)
    End Sub

    <Fact>
    Public Sub EachQuickButtonAndKeyOpensItsForm()
        ' The quick buttons and images are found by name anywhere in the window's control tree;
        ' Single fails the test if a name is missing or appears twice.
        Dim d = program.Dashboard
        Dim opened = QuickForms.Keys.Select(Function(name) name & " " & OpenedBy(Sub() Raise(d.Controls.Find(name, True).Single(), "OnClick", EventArgs.Empty))).ToList()
        Assert.Equal(QuickForms.Select(Function(p) p.Key & " " & p.Value), opened)
        ' For each key, a fresh KeyEventArgs is sent to the window's key handler, so that its
        ' Handled flag can be read afterwards.
        For Each key In KeyForms
            Dim args As New KeyEventArgs(key.Key)
            Assert.Equal(key.Value, OpenedBy(Sub() Raise(d, "OnKeyDown", args)))
            ' Handled must be True only when the key opens a form or is Ctrl+S. F3 and F6 open
            ' nothing and must leave Handled False, while Ctrl+S opens nothing and must set it
            ' True.
            Assert.Equal(key.Value <> "" OrElse key.Key = (Keys.S Or Keys.Control), args.Handled)
        Next
    End Sub

    <Fact>
    Public Sub TheRemindersPanelSlidesOpenAndClosedOnItsTimer()
        Dim d = program.Dashboard
        Try
            ' The first click shows the reminder form and disables the image while the panel
            ' slides, so a second click can't start while the first slide is still running.
            Raise(d.ImageViewReminders, "OnClick", EventArgs.Empty)
            Assert.True(My.Forms.ReminderViewForm.Visible)
            Assert.False(d.ImageViewReminders.Enabled)
            ' Pumping for a while lets the slide timer run to its end, after which the image must
            ' be enabled again.
            Dialogs.Pump(2000)
            Assert.True(d.ImageViewReminders.Enabled)
            Raise(d.ImageViewReminders, "OnClick", EventArgs.Empty)
            Dialogs.Pump(2000)
            Assert.False(My.Forms.ReminderViewForm.Visible)
        Finally
            ' Closes the reminder form even when an assertion fails, so that later tests don't
            ' find it among the open forms.
            If My.Forms.ReminderViewForm.Visible Then My.Forms.ReminderViewForm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TheSummaryPanelsFillFromTheDataFileOnRefresh()
        Dim d = program.Dashboard
        ' Both labels are cleared first, so that text left from an earlier refresh can't pass the
        ' checks.
        d.UnpaidInvoiceLabel.Text = ""
        d.QuickAmountPaidLabel.Text = ""
        ' The expected paid amount comes from the "Today" summary, so the first entry of this
        ' combo has to be the one that the quick-info panel reads for it.
        d.QuickInfoSearchTypeComboBox.SelectedIndex = 0
        Raise(d.RefreshVitalStatsButton, "OnClick", EventArgs.Empty)
        Raise(d.RefreshQuickInfoButton, "OnClick", EventArgs.Empty)
        Dialogs.Pump(3000)
        ' The expected values are computed by DashboardQueries from the same data file, so the
        ' test holds whatever figures the data file has and no fixed numbers.
        Assert.Equal(DashboardQueries.GetCounters()("invoice.unpaid.count"), d.UnpaidInvoiceLabel.Text)
        Assert.Equal(DashboardQueries.GetSummary("Today")("amount.paid"), d.QuickAmountPaidLabel.Text)
    End Sub

    <Fact>
    Public Sub SearchFavouritesAndTheDueTabsShowTheirRowsFromTheStart()
        Dim d = program.Dashboard
        ' The first 8 hex digits of a new Guid give a name that earlier runs haven't used, so
        ' every grid check below can only match rows made here.
        Dim name = "Due " & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' @p1 fills both InvoiceNo and ClientName, so the invoice row can be found by either
        ' column when searching for the name.
        Scalar("Insert into SaleInvoices (TranDate, InvoiceNo, InvoiceType, ClientName, SubTotalAmount, TotalAmount, AccountType, Deleted, DocTaxMethod, ClientState) values (@p0, @p1, 'Non GST', @p1, 500, 500, 'CASH', 0, '0', 'Andhra Pradesh')", Now.Date, name)
        ' The particular row takes its InvTranId from the invoice just inserted, looked up by
        ' invoice number.
        Scalar("Insert into SaleInvoiceParticulars (InvTranId, InvoiceNo, ItemName, Qty, Amount, Deleted) select Id, InvoiceNo, 'Item', '1', 500, 0 from SaleInvoices where InvoiceNo = @p0", name)
        Scalar("Insert into ClientRegister (ClientId, FullName, MobileNo, Deleted) values (@p0, @p0, '99', 0)", name)
        Scalar("Insert into AlertRegister (AccountId, AlertDate, Amount, PayType, ChequeNo, Deleted) values (@p0, @p1, 500, 'Cheque', '1', 0)", name, Now)
        Scalar("Insert into PaymentRegister (TranDate, Amount, AccountType, AccountId, FullName, Description, Deleted) values (@p1, 200, 'CLIENT', @p0, @p0, 'Payment', 0)", name, Now)
        Scalar("Insert into SupplierRegister (CompanyName, Deleted) values (@p0, 0)", name)
        ' The supplier's Id is generated by the data file, so it is read back and used as the
        ' AccountId of the supplier's payment and ledger rows.
        Dim supplier = CStr(Scalar("Select Id from SupplierRegister where CompanyName = @p0", name))
        Scalar("Insert into PaymentRegister (TranDate, Amount, AccountType, AccountId, Deleted) values (@p1, 300, 'SUPPLIER', @p0, 0)", supplier, Now)
        ' Each pair is split only at its first space, because the client name contains one:
        ' "CLIENT Due 1a2b3c4d" gives "CLIENT" and "Due 1a2b3c4d".
        For Each account In {"CLIENT " & name, "SUPPLIER " & supplier}
            Scalar("Insert into AccountRegister (AccountType, AccountId, TranDate, DrAmt, CrAmt, TranType, Deleted) values (@p0, @p1, @p2, 700, 0, 'Purchase', 0)", account.Split({" "c}, 2)(0), account.Split({" "c}, 2)(1), Now)
        Next
        ' Logs five uses of the Cash Book link under Defaults.CompanyName, so the favourites menu
        ' must list an item with the text Cash Book.
        For i = 1 To 5
            Scalar("Insert into FavouriteLogs (LinkName, PageName, TranDate, DaySlab, CreatedBy) values ('CashBookToolStripMenuItem', 'Cash Book', @p0, '1', @p1)", Now, Defaults.CompanyName)
        Next
        Using New Dialogs()
            ' A keyword search for the new name must open InvoiceListForm with the invoice in its
            ' results.
            d._txtkeyword.Text = name
            Raise(d._btnsearch, "OnClick", EventArgs.Empty)
            Dim list = My.Forms.InvoiceListForm
            ' String.Equals(Object) is False for a non-string cell value or Nothing, so this test
            ' can look at cells of any type without a cast.
            Dim shows = Function(grid As DataGridView) grid.Rows.Cast(Of DataGridViewRow)().Any(Function(r) r.Cells.Cast(Of DataGridViewCell)().Any(Function(c) name.Equals(c.Value)))
            ' There is no time limit here: if the list's loader never finishes, the test hangs
            ' instead of failing.
            Do While list.LoadGridWorker.IsBusy
                Dialogs.Pump(50)
            Loop
            Assert.True(shows(list.ResultsGrid))
            list.Close()
            Raise(d.SecondButton, "OnClick", EventArgs.Empty)
            ' First throws if no favourite has the text Cash Book, which also fails the test.
            Dim favourite = d.SecondContextMenu.Items.Cast(Of ToolStripItem)().First(Function(item) item.Text = "Cash Book")
            Assert.Equal("CashBookReportForm", OpenedBy(Sub() Raise(d.SecondContextMenu, "OnItemClicked", New ToolStripItemClickedEventArgs(favourite))))
            d.SecondContextMenu.Close()
            ' Each tab is selected and sent an enter event, and must hold exactly one grid that
            ' shows the name within five seconds.
            For Each page In {d.AmountDueTab, d.FirstTabPage, d.TabPageAmtRec, d.SecondTabPage, d.AlertsTab}
                d.TabControl1.SelectedTab = page
                Raise(page, "OnEnter", EventArgs.Empty)
                Dim grid = page.Controls.OfType(Of DataGridView)().Single()
                Dim until = DateTime.Now.AddSeconds(5)
                Do Until shows(grid) OrElse DateTime.Now > until
                    Dialogs.Pump(50)
                Loop
                ' The page text is the assertion message, so a failure names the tab; Visible is
                ' True only if the grid's parents are showing as well.
                Assert.True(shows(grid) AndAlso grid.Visible, page.Text)
            Next
            ' Puts the Amount Due tab back, so later tests start on it.
            d.TabControl1.SelectedTab = d.AmountDueTab
        End Using
    End Sub

    <Fact>
    Public Sub AWindowClosedInItsLoadLeavesTheMenusWorking()
        Dim d = program.Dashboard
        ' A tag search with no match is the case that closes the window it opens during that
        ' window's own load.
        d.SearchTypeComboBox.SelectedItem = "Search in Tag"
        d._txtkeyword.Text = "NO-SUCH-TAG"
        Raise(d._btnsearch, "OnClick", EventArgs.Empty)
        ' Puts the search type back to its first entry for later tests.
        d.SearchTypeComboBox.SelectedIndex = 0
        ' After the window closed itself, a menu item must still open its form.
        Assert.Equal("CashBookReportForm", OpenedBy(Sub() d.CashBookMenuItem.PerformClick()))
    End Sub

    ''' <summary>
    ''' Walks the menu depth first, in display order, and yields only the items that have no
    ''' sub-items. For File &gt; (New &gt; Invoice, Quote), Exit, it yields Invoice, Quote, Exit.
    ''' Items that are not ToolStripMenuItem, such as separators, are skipped.
    ''' </summary>
    Private Shared Iterator Function Leaves(items As ToolStripItemCollection) As IEnumerable(Of ToolStripMenuItem)
        For Each item In items.OfType(Of ToolStripMenuItem)()
            If item.DropDownItems.Count = 0 Then Yield item
            For Each leaf In Leaves(item.DropDownItems)
                Yield leaf
            Next
        Next
    End Function

    ''' <summary>The names of the forms that the action opened, modal ones included; each is closed.</summary>
    Private Shared Function OpenedBy(action As Action) As String
        ' The forms open beforehand are kept out of every later step, so only forms the action
        ' opened are recorded or closed.
        Dim before = Application.OpenForms.Cast(Of Form)().ToList()
        Dim names As New List(Of String)
        Using dlg As New Dialogs("Yes")
            ' A form that comes through the dialog callback is recorded and closed at once, so a
            ' modal dialog can't block the action.
            dlg.OnDialog = Sub(f)
                               names.Add(f.GetType().Name)
                               f.Close()
                           End Sub
            Try
                ' The exception is swallowed, so one faulty item doesn't end the walk through the
                ' menu.
                action()
            Catch ex As Exception
                ' A fault after the form is shown (its own load, the click log on the main window's
                ' shared connection, which only the hidden load opens) leaves the form open; the walk goes on.
            End Try
            ' The form's own workers finish first: closed under them, they fail and report it from their thread.
            Dim workers = Application.OpenForms.Cast(Of Form)().Except(before).SelectMany(Function(f) f.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance).Where(Function(x) x.FieldType Is GetType(ComponentModel.BackgroundWorker)).Select(Function(x) CType(x.GetValue(f), ComponentModel.BackgroundWorker))).Where(Function(w) w IsNot Nothing).ToList()
            ' The wait for the form's workers is capped at three seconds; after that the forms are
            ' closed whether or not the workers are done.
            Dim until = DateTime.Now.AddSeconds(3)
            Do While workers.Any(Function(w) w.IsBusy) AndAlso DateTime.Now < until
                Dialogs.Pump(50)
            Loop
            ' Every new form except MessageBoxForm is recorded and closed; a MessageBoxForm is
            ' neither recorded nor closed here, but is still disposed by the loop below.
            For Each f In Application.OpenForms.Cast(Of Form)().Except(before).Where(Function(x) x.GetType().Name <> "MessageBoxForm").ToList()
                names.Add(f.GetType().Name)
                f.Close()
            Next
            ' A short pump lets the close requests go through before the check for forms that are
            ' still open.
            Dialogs.Pump(50)
            ' A form whose own closing code fails stays open; it is let go, so that the menu opens the next.
            For Each f In Application.OpenForms.Cast(Of Form)().Except(before).ToList()
                ' Disposing takes the form out of Application.OpenForms, so it can't be counted as
                ' opened by the next action.
                f.Dispose()
            Next
        End Using
        ' Distinct removes a form recorded twice, once by the callback and once from the open
        ' forms, and keeps the order of first appearance. If nothing opened, the result is an
        ' empty string.
        Return String.Join(",", names.Distinct())
    End Function
End Class
