Imports System.Reflection

<Collection("Program")>
Public Class StartTests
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
        {"BusinessBookToolStripMenuItem", "BusinessBookReport"}, {"DailySummaryToolStripMenuItem", "DailySummaryReportForm"},
        {"PaymentRegisterToolStripMenuItem", "PaymentReceivedReportForm"}, {"PaymentPaidToolStripMenuItem", "PaymentOutReportForm"},
        {"InputOutputTaxToolStripMenuItem", "InputOutputTaxReportForm"}, {"ProfitLossSummaryToolStripMenuItem", "ProfitLossSummaryForm"},
        {"BalanceSheetToolStripMenuItem", "BalanceSheetForm"}, {"ChartOfAccountsToolStripMenuItem", "ChartOfAccountsReport"},
        {"SearchSalesToolStripMenuItem", "SalesReportForm"}, {"ItemwiseSalesToolStripMenuItem", "ItemwiseSalesReportForm"},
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
        {"SearchAttendanceToolStripMenuItem", "StaffAttendanceReportForm"}, {"PaymentHistoryToolStripMenuItem2", "StaffPaymentHistoryForm"},
        {"SearchExpensesToolStripMenuItem", "ExpenseReportForm"}, {"SearchIndirectExpensesToolStripMenuItem", "IndirectExpensesReportForm"},
        {"EarnedPointsToolStripMenuItem1", "EarnedPointsReportForm"}, {"UsedPointsToolStripMenuItem1", "UsedPointsReportForm"},
        {"TCSPayablesToolStripMenuItem", "TcsPayableReportForm"}, {"TCSReceivablesToolStripMenuItem", "TcsReceivableReportForm"},
        {"GSTR1ToolStripMenuItem1", ""}, ' the GSTR-1 form stays out of the build
        {"GSTR3BToolStripMenuItem1", "GstSearchForm"}, {"CompatibleSaleToolStripMenuItem1", "GstSearchForm"},
        {"CompatiblePurchaseToolStripMenuItem2", "GstSearchForm"}, {"CompatibleExpenseToolStripMenuItem1", "GstSearchForm"},
        {"ProductsToolStripMenuItem", "ImportProductForm"}, {"ClientsToolStripMenuItem1", "ImportCustomersForm"},
        {"RemindersToolStripMenuItem", "ReminderListForm"}, {"SendSMSToolStripMenuItem", "SmsSenderForm"},
        {"BarcodeGeneratorToolStripMenuItem", "BarcodeForm"}, {"ItemVariantToolStripMenuItem", "ItemVariantForm"},
        {"SettingsToolStripMenuItem", ""}, ' no handler; the settings window opens from the settings image
        {"HelpToolStripMenuItem", ""}} ' the window that its text picks is not in the program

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

    Public Sub New(program As ProgramFixture)
        Me.program = program
    End Sub

    <Fact>
    Public Sub SigningInAsAdminOpensTheMainWindowOnTheUpgradedDataFile()
        Assert.True(program.Dashboard.Visible)
        Assert.Equal("frmdashboard", program.Dashboard.Name)
        Assert.True(program.Dashboard.HasAdminRights)
        Assert.False(String.IsNullOrEmpty(program.Dashboard.UserId))
        Assert.Equal(BillingData.ComponentCode, program.Dashboard.CompanyCode)
        Using con As New SqlServerCe.SqlCeConnection(BillingData.GetConnectionString())
            con.Open()
            Assert.Equal("51", New SqlServerCe.SqlCeCommand("Select DatabaseVer from AppSettings", con).ExecuteScalar().ToString())
        End Using
    End Sub

    <Fact>
    Public Sub EachMenuItemOpensItsForm()
        ' The online store item's route rests on edition flags and store rows that other tests' forms change; it is left out.
        Dim opened = Leaves(program.Dashboard.MenuStrip1.Items).Where(Function(item) item.Name <> "OnlineStoreToolStripMenuItem").Select(Function(item) item.Name & " " & OpenedBy(Sub() item.PerformClick())).ToList()
        Assert.Equal(MenuForms.Select(Function(p) p.Key & " " & p.Value), opened)
    End Sub

    <Fact>
    Public Sub EachQuickButtonAndKeyOpensItsForm()
        Dim d = program.Dashboard
        Dim opened = QuickForms.Keys.Select(Function(name) name & " " & OpenedBy(Sub() Raise(d.Controls.Find(name, True).Single(), "OnClick", EventArgs.Empty))).ToList()
        Assert.Equal(QuickForms.Select(Function(p) p.Key & " " & p.Value), opened)
        For Each key In KeyForms
            Dim args As New KeyEventArgs(key.Key)
            Assert.Equal(key.Value, OpenedBy(Sub() Raise(d, "OnKeyDown", args)))
            Assert.Equal(key.Value <> "" OrElse key.Key = (Keys.S Or Keys.Control), args.Handled)
        Next
    End Sub

    <Fact>
    Public Sub TheRemindersPanelSlidesOpenAndClosedOnItsTimer()
        Dim d = program.Dashboard
        Try
            Raise(d.ImageViewReminders, "OnClick", EventArgs.Empty)
            Assert.True(My.Forms.ReminderViewForm.Visible)
            Assert.False(d.ImageViewReminders.Enabled)
            Dialogs.Pump(2000)
            Assert.True(d.ImageViewReminders.Enabled)
            Raise(d.ImageViewReminders, "OnClick", EventArgs.Empty)
            Dialogs.Pump(2000)
            Assert.False(My.Forms.ReminderViewForm.Visible)
        Finally
            If My.Forms.ReminderViewForm.Visible Then My.Forms.ReminderViewForm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TheSummaryPanelsFillFromTheDataFileOnRefresh()
        Dim d = program.Dashboard
        d.UnpaidInvoiceLabel.Text = ""
        d.QuickAmountPaidLabel.Text = ""
        d.QuickInfoSearchTypeComboBox.SelectedIndex = 0
        Raise(d.RefreshVitalStatsButton, "OnClick", EventArgs.Empty)
        Raise(d.RefreshQuickInfoButton, "OnClick", EventArgs.Empty)
        Dialogs.Pump(3000)
        Assert.Equal(DashboardQueries.GetCounters()("invoice.unpaid.count"), d.UnpaidInvoiceLabel.Text)
        Assert.Equal(DashboardQueries.GetSummary("Today")("amount.paid"), d.QuickAmountPaidLabel.Text)
    End Sub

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
        Dim before = Application.OpenForms.Cast(Of Form)().ToList()
        Dim names As New List(Of String)
        Using dlg As New Dialogs("Yes")
            dlg.OnDialog = Sub(f)
                               names.Add(f.GetType().Name)
                               f.Close()
                           End Sub
            Try
                action()
            Catch ex As Exception
                ' A fault after the form is shown (its own load, the click log on the main window's
                ' shared connection, which only the hidden load opens) leaves the form open; the walk goes on.
            End Try
            ' The form's own workers finish first: closed under them, they fail and report it from their thread.
            Dim workers = Application.OpenForms.Cast(Of Form)().Except(before).SelectMany(Function(f) f.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance).Where(Function(x) x.FieldType Is GetType(ComponentModel.BackgroundWorker)).Select(Function(x) CType(x.GetValue(f), ComponentModel.BackgroundWorker))).Where(Function(w) w IsNot Nothing).ToList()
            Dim until = DateTime.Now.AddSeconds(3)
            Do While workers.Any(Function(w) w.IsBusy) AndAlso DateTime.Now < until
                Dialogs.Pump(50)
            Loop
            For Each f In Application.OpenForms.Cast(Of Form)().Except(before).Where(Function(x) x.GetType().Name <> "MessageBoxForm").ToList()
                names.Add(f.GetType().Name)
                f.Close()
            Next
            Dialogs.Pump(50)
            ' A form whose own closing code fails stays open; it is let go, so that the menu opens the next.
            For Each f In Application.OpenForms.Cast(Of Form)().Except(before).ToList()
                f.Dispose()
            Next
        End Using
        Return String.Join(",", names.Distinct())
    End Function
End Class
