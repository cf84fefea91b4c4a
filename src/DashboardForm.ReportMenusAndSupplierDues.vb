' Connects the dashboard's report menu items, ribbon images and quick-action buttons to the
' windows they open, and loads the supplier and customer summaries shown on its tab pages. Each
' click handler first asks HasOtherOpenForms, except the few that pass the click unchanged to
' NumericTypes.Execute. A few handlers then choose the window by BusinessType or check UserRights
' before showing it. The supplier and customer lists each load on a BackgroundWorker. Entering a
' tab page calls its Load method, which sets up handlers once, hides the grid and starts the
' worker. FetchSupplierBalances builds _salesDataTable off the UI thread, OnSupplierLoadCompleted
' binds it to FirstDataGrid, and OnSupplierGridBound then clears the selection.
Imports System.Data.SqlServerCe
Imports System.Globalization

Partial Public Class DashboardForm
    Inherits System.Windows.Forms.Form

#Region " Ribbon Tool Clicked "

    ''' <summary>
    ''' Every menu handler here follows one pattern. It returns quietly if HasOtherOpenForms reports
    ''' another form open, and it opens the target only if it is not already visible. Show(Me) makes
    ''' the dashboard the owner, so the window stays above it and is minimized and closed with it.
    ''' </summary>
    Private Sub OpenMenuWindow01(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchExpensesToolStripMenuItem.Click
        ' This check wraps the whole body, so a click made while it returns True also leaves no
        ' log entry.
        If HasOtherOpenForms() = False Then
            If ExpenseReportForm.Visible = False Then
                ' The Visible check also stops a second LogMenuClick when the menu is clicked
                ' while the window is already open.
                ExpenseReportForm.Show(Me)
                ' For a menu click, sender is the ToolStripMenuItem that was clicked, so
                ' LogMenuClick receives the entry that opened the window.
                LogMenuClick(sender)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hooked to TwentySixthMenuItem2. TwentySixthMenuItem is a separate item handled by
    ''' OpenMenuWindow55, so the two names must not be swapped when the events are rewired.
    ''' </summary>
    Private Sub OpenMenuWindow02(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TwentySixthMenuItem2.Click
        If HasOtherOpenForms() = False Then
            If IndirectExpensesReportForm.Visible = False Then
                IndirectExpensesReportForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    ''' <summary>
    ''' CriticalLevelToolStripMenuItem opens LowLevelStockForm. Here the menu name and the form name
    ''' differ.
    ''' </summary>
    Private Sub OpenMenuWindow03(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CriticalLevelToolStripMenuItem.Click
        If HasOtherOpenForms() = False Then
            If LowLevelStockForm.Visible = False Then
                LowLevelStockForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow04(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StockAvailabilityToolStripMenuItem.Click
        If HasOtherOpenForms() = False Then
            If StockAvailabilityForm.Visible = False Then
                StockAvailabilityForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    ''' <summary>
    ''' StockRegisterToolStripMenuItem opens ItemRegisterReportForm, not a form named after the
    ''' stock register.
    ''' </summary>
    Private Sub OpenMenuWindow05(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StockRegisterToolStripMenuItem.Click
        If HasOtherOpenForms() = False Then
            If ItemRegisterReportForm.Visible = False Then
                ItemRegisterReportForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow06(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StockAdjustmentsToolStripMenuItem.Click
        If HasOtherOpenForms() = False Then
            If StockAdjustmentReportForm.Visible = False Then
                StockAdjustmentReportForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    ''' <summary>
    ''' No LogMenuClick call follows Show here, so opening ItemListReportForm leaves no log entry,
    ''' unlike most neighbouring handlers.
    ''' </summary>
    Private Sub OpenMenuWindow07(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemListToolStripMenuItem.Click
        If HasOtherOpenForms() = False Then
            If ItemListReportForm.Visible = False Then
                ItemListReportForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' MaterialStockToolStripMenuItem opens StockReportForm.
    ''' </summary>
    Private Sub OpenMenuWindow08(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaterialStockToolStripMenuItem.Click
        If HasOtherOpenForms() = False Then
            If StockReportForm.Visible = False Then
                StockReportForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow09(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchPurchasesToolStripMenuItem.Click
        If HasOtherOpenForms() = False Then
            If PurchaseReportForm.Visible = False Then
                PurchaseReportForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow10(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProductwisePurchasesToolStripMenuItem.Click
        If HasOtherOpenForms() = False Then
            If ProductwisePurchasesReport.Visible = False Then
                ProductwisePurchasesReport.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow11(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VendorwisePurchasesToolStripMenuItem.Click
        If HasOtherOpenForms() = False Then
            ' The vendor-wise menu item opens SupplierwisePurchasesReport.
            If SupplierwisePurchasesReport.Visible = False Then
                SupplierwisePurchasesReport.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The ordinal item names carry no hint of their target. SeventhMenuItem opens
    ''' BillwisePurchaseSummaryForm, and EighthMenuItem and NinthMenuItem below open the itemwise
    ''' and supplier purchase summaries.
    ''' </summary>
    Private Sub OpenMenuWindow12(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeventhMenuItem.Click
        If HasOtherOpenForms() = False Then
            If BillwisePurchaseSummaryForm.Visible = False Then
                BillwisePurchaseSummaryForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow13(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EighthMenuItem.Click
        If HasOtherOpenForms() = False Then
            If ItemwisePurchaseSummaryForm.Visible = False Then
                ItemwisePurchaseSummaryForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow14(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NinthMenuItem.Click
        If HasOtherOpenForms() = False Then
            If SupplierPurchaseSummaryForm.Visible = False Then
                SupplierPurchaseSummaryForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    ''' <summary>
    ''' As with the item list, BusinessAnalysisForm opens without a LogMenuClick call.
    ''' </summary>
    Private Sub OpenMenuWindow15(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BusinessTrendMenuItem.Click
        If HasOtherOpenForms() = False Then
            If BusinessAnalysisForm.Visible = False Then
                BusinessAnalysisForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow16(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FastMovingMenuItem.Click
        If HasOtherOpenForms() = False Then
            If FastMovingItemsReport.Visible = False Then
                FastMovingItemsReport.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow17(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotMovingMenuItem.Click
        If HasOtherOpenForms() = False Then
            If StockNotMovingReport.Visible = False Then
                StockNotMovingReport.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    ''' <summary>
    ''' MenuItem08 opens NearExpiryReportForm and MenuItem09 opens ExpiredItemsReportForm. Their
    ''' numbers are unrelated to the numbers in the handler names.
    ''' </summary>
    Private Sub OpenMenuWindow18(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem08.Click
        If HasOtherOpenForms() = False Then
            If NearExpiryReportForm.Visible = False Then
                NearExpiryReportForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow19(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem09.Click
        If HasOtherOpenForms() = False Then
            If ExpiredItemsReportForm.Visible = False Then
                ExpiredItemsReportForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    ''' <summary>
    ''' EleventhMenuItem opens ItemwiseBatchReportForm and TwelfthMenuItem opens
    ''' ItemwiseSerialsForm.
    ''' </summary>
    Private Sub OpenMenuWindow20(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EleventhMenuItem.Click
        If HasOtherOpenForms() = False Then
            If ItemwiseBatchReportForm.Visible = False Then
                ItemwiseBatchReportForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow21(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TwelfthMenuItem.Click
        If HasOtherOpenForms() = False Then
            If ItemwiseSerialsForm.Visible = False Then
                ItemwiseSerialsForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow22(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchaseReturnsToolStripMenuItem.Click
        If HasOtherOpenForms() = False Then
            If SearchPurchaseReturnsForm.Visible = False Then
                SearchPurchaseReturnsForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow23(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemwisePurchasesMenuItem.Click
        If HasOtherOpenForms() = False Then
            If ItemwisePurchasesReport.Visible = False Then
                ItemwisePurchasesReport.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow24(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchSalesMenuItem.Click
        If HasOtherOpenForms() = False Then
            If SalesReportForm.Visible = False Then
                SalesReportForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    ''' <summary>
    ''' SeventeenthMenuItem opens EarnedPointsReportForm. SeventeenthMenuItem2, a different item, is
    ''' handled by OpenMenuWindow73.
    ''' </summary>
    Private Sub OpenMenuWindow25(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeventeenthMenuItem.Click
        If HasOtherOpenForms() = False Then
            If EarnedPointsReportForm.Visible = False Then
                EarnedPointsReportForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow26(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EighteenthMenuItem.Click
        If HasOtherOpenForms() = False Then
            If UsedPointsReportForm.Visible = False Then
                UsedPointsReportForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    ''' <summary>
    ''' MenuItem042 and MenuItem052 open the payable and receivable TCS reports respectively.
    ''' </summary>
    Private Sub OpenMenuWindow27(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem042.Click
        If HasOtherOpenForms() = False Then
            If TcsPayableReportForm.Visible = False Then
                TcsPayableReportForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow28(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem052.Click
        If HasOtherOpenForms() = False Then
            If TcsReceivableReportForm.Visible = False Then
                TcsReceivableReportForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    ''' <summary>
    ''' FirstMenuItem opens SaleAgingReportForm and TenthMenuItem opens PurchaseAgingReportForm.
    ''' </summary>
    Private Sub OpenMenuWindow29(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstMenuItem.Click
        If HasOtherOpenForms() = False Then
            If SaleAgingReportForm.Visible = False Then
                SaleAgingReportForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow30(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TenthMenuItem.Click
        If HasOtherOpenForms() = False Then
            If PurchaseAgingReportForm.Visible = False Then
                PurchaseAgingReportForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow31(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemwiseSalesMenuItem.Click
        If HasOtherOpenForms() = False Then
            If ItemwiseSalesReportForm.Visible = False Then
                ItemwiseSalesReportForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    ''' <summary>
    ''' FourthMenuItem, FifthMenuItem and SixthMenuItem open the client-wise, item and invoice-wise
    ''' sale summaries.
    ''' </summary>
    Private Sub OpenMenuWindow32(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FourthMenuItem.Click
        If HasOtherOpenForms() = False Then
            If ClientwiseSaleSummaryForm.Visible = False Then
                ClientwiseSaleSummaryForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow33(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FifthMenuItem.Click
        If HasOtherOpenForms() = False Then
            If ItemSaleSummaryForm.Visible = False Then
                ItemSaleSummaryForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow34(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SixthMenuItem.Click
        If HasOtherOpenForms() = False Then
            If InvoicewiseSaleSummaryForm.Visible = False Then
                InvoicewiseSaleSummaryForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Passes this form, the sender and the event args as one array to NumericTypes.Execute. Any
    ''' gating for this menu item happens there, not here.
    ''' </summary>
    Private Sub ForwardMenuEvent35(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TodaySalesItemwiseMenuItem.Click
        ' Unlike the OpenMenuWindow handlers, nothing here checks HasOtherOpenForms or Visible
        ' before forwarding. The numeric argument is the same in every forwarding handler in this
        ' file.
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
    End Sub

    Private Sub OpenMenuWindow36(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StockSaleProfitMenuItem.Click
        If HasOtherOpenForms() = False Then
            If ItemwiseProfitForm.Visible = False Then
                ItemwiseProfitForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    ''' <summary>
    ''' FifteenthMenuItem opens CustomerProfitForm and FourteenthMenuItem opens InventoryForm.
    ''' </summary>
    Private Sub OpenMenuWindow37(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FifteenthMenuItem.Click
        If HasOtherOpenForms() = False Then
            If CustomerProfitForm.Visible = False Then
                CustomerProfitForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow38(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FourteenthMenuItem.Click
        If HasOtherOpenForms() = False Then
            If InventoryForm.Visible = False Then
                InventoryForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    ''' <summary>
    ''' MenuItem27 opens SaleReturnReportForm.
    ''' </summary>
    Private Sub OpenMenuWindow39(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem27.Click
        If HasOtherOpenForms() = False Then
            If SaleReturnReportForm.Visible = False Then
                SaleReturnReportForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    ''' <summary>
    ''' SupplierAccountMenuItem opens SupplierBalanceReport, which is separate from the supplier
    ''' list that LoadSuppliers builds below.
    ''' </summary>
    Private Sub OpenMenuWindow40(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SupplierAccountMenuItem.Click
        If HasOtherOpenForms() = False Then
            If SupplierBalanceReport.Visible = False Then
                SupplierBalanceReport.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    ''' <summary>
    ''' PaymentHistoryMenuItem is the supplier entry. PaymentHistoryMenuItem2, handled by
    ''' OpenMenuWindow61, opens ClientPaymentHistoryForm, so the two items must be kept apart.
    ''' </summary>
    Private Sub OpenSupplierPaymentHistory(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PaymentHistoryMenuItem.Click
        If HasOtherOpenForms() = False Then
            If SupplierPaymentHistoryForm.Visible = False Then
                SupplierPaymentHistoryForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow42(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonthlySalaryMenuItem.Click
        If HasOtherOpenForms() = False Then
            If StaffSalaryReportForm.Visible = False Then
                StaffSalaryReportForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow43(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommissionsMenuItem.Click
        If HasOtherOpenForms() = False Then
            If StaffCommissionReportForm.Visible = False Then
                StaffCommissionReportForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    ''' <summary>
    ''' MenuItem36 opens StaffPaymentHistoryForm.
    ''' </summary>
    Private Sub OpenMenuWindow44(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem36.Click
        If HasOtherOpenForms() = False Then
            If StaffPaymentHistoryForm.Visible = False Then
                StaffPaymentHistoryForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub ForwardMenuEvent45(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TodayAttendanceMenuItem.Click
        ' This is the same forward as ForwardMenuEvent35 with the same numeric argument. Only the
        ' sender element of the array differs, because it is the attendance item that was clicked.
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
    End Sub

    Private Sub OpenMenuWindow46(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchAttendanceMenuItem.Click
        If HasOtherOpenForms() = False Then
            If StaffAttendanceReportForm.Visible = False Then
                StaffAttendanceReportForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub ForwardMenuEvent47(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonthlyAttendanceMenuItem.Click
        ' This forward is the same as the other attendance forward, with MonthlyAttendanceMenuItem
        ' as sender.
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
    End Sub

#If False Then
    Private Sub OpenMenuWindow48(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If HasOtherOpenForms() = False Then
            If FrmApplicationSetup.Visible = False Then
                FrmApplicationSetup.Show(Me)
            End If
        End If
    End Sub
#End If

    ''' <summary>
    ''' Calls InitializeDashboard with no Visible or state check, so each call let through by
    ''' HasOtherOpenForms runs the initialization again.
    ''' </summary>
    Private Sub RunDefaultAction(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If HasOtherOpenForms() = False Then
            InitializeDashboard()
        End If
    End Sub

    Private Sub ForwardMenuEvent50(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DayBookMenuItem.Click
        ' DayBookMenuItem is forwarded the same way and with the same number as the other
        ' forwarding handlers.
        Call New NumericTypes().Execute(New Object() {Me, sender, e}, 2572902)
    End Sub

    Private Sub OpenMenuWindow51(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CashBookMenuItem.Click
        If HasOtherOpenForms() = False Then
            If CashBookReportForm.Visible = False Then
                CashBookReportForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    ''' <summary>
    ''' MenuItem31 opens BusinessBookReport.
    ''' </summary>
    Private Sub OpenMenuWindow52(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem31.Click
        If HasOtherOpenForms() = False Then
            If BusinessBookReport.Visible = False Then
                BusinessBookReport.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    ''' <summary>
    ''' CashReceivedMenuItem and PaymentRegisterMenuItem both open PaymentReceivedReportForm.
    ''' Whichever is clicked first shows it, and the other then does nothing while it stays visible.
    ''' </summary>
    Private Sub OpenMenuWindow53(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CashReceivedMenuItem.Click
        If HasOtherOpenForms() = False Then
            If PaymentReceivedReportForm.Visible = False Then
                PaymentReceivedReportForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow54(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PaymentRegisterMenuItem.Click
        If HasOtherOpenForms() = False Then
            If PaymentReceivedReportForm.Visible = False Then
                PaymentReceivedReportForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    ''' <summary>
    ''' TwentySixthMenuItem opens PaymentOutReportForm. Its look-alike TwentySixthMenuItem2 opens
    ''' IndirectExpensesReportForm.
    ''' </summary>
    Private Sub OpenMenuWindow55(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TwentySixthMenuItem.Click
        If HasOtherOpenForms() = False Then
            If PaymentOutReportForm.Visible = False Then
                PaymentOutReportForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    ''' <summary>
    ''' MenuItem06 opens InputOutputTaxReportForm.
    ''' </summary>
    Private Sub OpenMenuWindow56(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem06.Click
        If HasOtherOpenForms() = False Then
            If InputOutputTaxReportForm.Visible = False Then
                InputOutputTaxReportForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow57(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProfitLossSummaryMenuItem.Click
        If HasOtherOpenForms() = False Then
            If ProfitLossSummaryForm.Visible = False Then
                ProfitLossSummaryForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    ''' <summary>
    ''' TwentyNinthMenuItem opens ChartOfAccountsReport and ThirtiethMenuItem opens
    ''' BalanceSheetForm.
    ''' </summary>
    Private Sub OpenMenuWindow58(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TwentyNinthMenuItem.Click
        If HasOtherOpenForms() = False Then
            If ChartOfAccountsReport.Visible = False Then
                ChartOfAccountsReport.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow59(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThirtiethMenuItem.Click
        If HasOtherOpenForms() = False Then
            If BalanceSheetForm.Visible = False Then
                BalanceSheetForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow60(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AmountDueMenuItem.Click
        If HasOtherOpenForms() = False Then
            If CustomerAmountDueReport.Visible = False Then
                CustomerAmountDueReport.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow61(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PaymentHistoryMenuItem2.Click
        If HasOtherOpenForms() = False Then
            If ClientPaymentHistoryForm.Visible = False Then
                ClientPaymentHistoryForm.Show(Me)
                LogMenuClick(sender)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    ''' <summary>
    ''' MenuItem34 opens ClientBalanceReportForm.
    ''' </summary>
    Private Sub OpenMenuWindow62(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem34.Click
        If HasOtherOpenForms() = False Then
            If ClientBalanceReportForm.Visible = False Then
                ClientBalanceReportForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenGstSaleReport(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecondMenuItem.Click
        If HasOtherOpenForms() = False Then
            If GstSalesReportForm.Visible = False Then
                GstSearchForm.Show(Me)
                GstSearchForm._reportType = "GSTSALECOMPATIBLE"
                LogMenuClick(sender)
            End If
        End If
    End Sub

    ''' <summary>
    ''' TwentyThirdMenuItem opens NearExpiryWarrantyForm and TwentyFifthMenuItem opens
    ''' ActiveRecurringReportForm.
    ''' </summary>
    Private Sub OpenMenuWindow64(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TwentyThirdMenuItem.Click
        If HasOtherOpenForms() = False Then
            If NearExpiryWarrantyForm.Visible = False Then
                NearExpiryWarrantyForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow65(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TwentyFifthMenuItem.Click
        If HasOtherOpenForms() = False Then
            If ActiveRecurringReportForm.Visible = False Then
                ActiveRecurringReportForm.Show(Me)
                LogMenuClick(sender)
            End If
        End If
    End Sub

    Private Sub OpenGstPurchaseReport(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThirdMenuItem.Click
        If HasOtherOpenForms() = False Then
            If GstPurchaseReportForm.Visible = False Then
                GstSearchForm.Show(Me)
                GstSearchForm._reportType = "GSTPURCHASECOMPATIBLE"
                LogMenuClick(sender)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks the billing window from BusinessType, and each recognised value shows a different
    ''' form. VB runs only the first matching Case, so each Exit Select ends the block where the
    ''' next Case would.
    ''' </summary>
    Private Sub OpenInvoiceByBusinessType(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem262.Click
        If HasOtherOpenForms() = False Then
            ' The comparison is exact and case-sensitive. A value such as "general" or an empty
            ' string goes to Case Else, which opens the same InvoiceBuilder as "General".
            Select Case BusinessType
                Case "General"
                    If InvoiceForm2.Visible = False Then InvoiceForm2.Show(Me)
                    Exit Select
                Case "Point of Sale"
                    If BillingForm2.Visible = False Then BillingForm2.Show(Me)
                    Exit Select
                Case "Restaurant"
                    If BillingForm3.Visible = False Then BillingForm3.Show(Me)
                    Exit Select
                Case "Professional"
                    If InvoiceForm.Visible = False Then InvoiceForm.Show(Me)
                    Exit Select
                Case Else
                    If InvoiceForm2.Visible = False Then InvoiceForm2.Show(Me)
                    Exit Select
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Neither branch calls LogMenuClick.
    ''' </summary>
    Private Sub OpenRestaurantOrSalesReport(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem272.Click
        If HasOtherOpenForms() = False Then
            ' Only the exact text "Restaurant" opens the restaurant report. Every other business
            ' type, including an unset one, gets InvoiceList.
            If BusinessType = "Restaurant" Then
                If SaleHistoryForm.Visible = False Then
                    SaleHistoryForm.Show(Me)
                End If
            Else
                If InvoiceListForm.Visible = False Then
                    InvoiceListForm.Show(Me)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The menu handlers that open PaymentReceivedReportForm do no UserRights check. This image
    ''' click does the check, and it never calls LogMenuClick.
    ''' </summary>
    Private Sub CheckPaymentReceivedPermission(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImagePaymentSummary.Click
        If HasOtherOpenForms() = False Then
            ' The rights check comes before the visibility check. A denied user sees the alert and
            ' nothing is shown, even if the form is already open.
            If Not UserRights.IsAllowed("payment_received_report", "View") Then
                ' AccessDeniedMessage supplies the text. The caption and exclamation icon are
                ' fixed here and match the settings handler below.
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            If PaymentReceivedReportForm.Visible = False Then
                PaymentReceivedReportForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same BusinessType-to-form mapping as OpenInvoiceByBusinessType, listed in a
    ''' different order. Each Case is a distinct exact string, so the order does not change which
    ''' form opens, but a new business type has to be added to both.
    ''' </summary>
    Private Sub InvoiceButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InvoiceButton.Click
        If HasOtherOpenForms() = False Then
            Select Case BusinessType
                Case "General"
                    If InvoiceForm2.Visible = False Then InvoiceForm2.Show(Me)
                    Exit Select
                Case "Professional"
                    If InvoiceForm.Visible = False Then InvoiceForm.Show(Me)
                    Exit Select
                Case "Point of Sale"
                    If BillingForm2.Visible = False Then BillingForm2.Show(Me)
                    Exit Select
                Case "Restaurant"
                    If BillingForm3.Visible = False Then BillingForm3.Show(Me)
                    Exit Select
                Case Else
                    If InvoiceForm2.Visible = False Then InvoiceForm2.Show(Me)
                    Exit Select
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The quick-action handlers from here on open entry forms rather than reports, and none of
    ''' them call LogMenuClick.
    ''' </summary>
    Private Sub OpenMenuWindow71(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuotationButton.Click
        If HasOtherOpenForms() = False Then
            If QuotationForm.Visible = False Then
                QuotationForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow72(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddPurchaseButton.Click
        If HasOtherOpenForms() = False Then
            If PurchaseEntryForm.Visible = False Then
                PurchaseEntryForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' AddExpenseButton and SeventeenthMenuItem2 both run this handler, so either one opens the
    ''' same ExpenseTypeForm.
    ''' </summary>
    Private Sub OpenMenuWindow73(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddExpenseButton.Click, SeventeenthMenuItem2.Click
        If HasOtherOpenForms() = False Then
            If ExpenseTypeForm.Visible = False Then
                ExpenseTypeForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow74(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddClientButton.Click
        If HasOtherOpenForms() = False Then
            If CustomerAccountForm.Visible = False Then
                CustomerAccountForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Button02 opens ClientPaymentForm and Button01 opens PaymentOutForm. The button numbers do
    ''' not follow the order of the handlers.
    ''' </summary>
    Private Sub OpenMenuWindow75(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button02.Click
        If HasOtherOpenForms() = False Then
            If ClientPaymentForm.Visible = False Then
                ClientPaymentForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub OpenMenuWindow76(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button01.Click
        If HasOtherOpenForms() = False Then
            If PaymentOutForm.Visible = False Then
                PaymentOutForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs for both ImageSettings and AppSettingsMenuItem. The UserRights check comes before the
    ''' Visible check, so an alert can appear even while PrintSettingsForm is already open.
    ''' </summary>
    Private Sub CheckPermissionBeforeOpen(sender As Object, e As EventArgs) Handles ImageSettings.Click, AppSettingsMenuItem.Click
        If HasOtherOpenForms() = False Then
            If Not UserRights.IsRestrictedMode Then
                MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            If Not (PrintSettingsForm.Visible) Then
                PrintSettingsForm.Show(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' GstCalculatorImage and GstCalculatorMenuItem share this handler, so the ribbon image and the
    ''' menu entry open the same GstCalculatorForm.
    ''' </summary>
    Private Sub OpenMenuWindow78(sender As Object, e As EventArgs) Handles GstCalculatorImage.Click, GstCalculatorMenuItem.Click
        If HasOtherOpenForms() = False Then
            If GstCalculatorForm.Visible = False Then
                GstCalculatorForm.Show(Me)
            End If
        End If
    End Sub

    Private Sub CheckWeltazoEdition(sender As Object, e As EventArgs)
        If HasOtherOpenForms() = False Then
            AppInfo.Edition.Contains("Weltazo")
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Runs each time the supplier panel gains focus, so the list is reloaded on every entry.
    ''' </summary>
    Private Sub RefreshSuppliers(sender As Object, e As EventArgs) Handles FirstTabPage.Enter
        ' LoadSuppliers is Friend, so other code in the assembly can start the same reload as well
        ' as this tab page.
        LoadSuppliers()
    End Sub

    ''' <summary>
    ''' Starts the supplier balance load on _supplierBalancesWorker. Clicks made while a load is
    ''' still running are ignored, not queued. RunWorkerAsync throws InvalidOperationException if
    ''' called while IsBusy is True.
    ''' </summary>
    Friend Sub LoadSuppliers()

        If _supplierBalancesWorker.IsBusy <> True Then

            ' Handlers must be attached only once. Adding them again on each call would run
            ' FetchSupplierBalances and OnSupplierLoadCompleted once per attached copy.
            If _isRowSelectable Then
                AddHandler _supplierBalancesWorker.DoWork, AddressOf FetchSupplierBalances
                AddHandler _supplierBalancesWorker.RunWorkerCompleted, AddressOf OnSupplierLoadCompleted
                ' The handlers are attached only on a call where _isRowSelectable is True. Nothing
                ' in this file sets it back, so later calls go straight to starting the worker.
                _isRowSelectable = False
            End If

            ' Shows the loading label and hides the grid until OnSupplierLoadCompleted sets the
            ' final state.
            ThirdLabel.Visible = True
            FirstDataGrid.Visible = False

            ' RunWorkerAsync returns at once. FetchSupplierBalances runs on a thread-pool thread,
            ' and OnSupplierLoadCompleted is raised afterwards on the UI thread that started the
            ' worker.
            _supplierBalancesWorker.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread, so it must not touch any control. Results go back only through
    ''' _salesDataTable.
    ''' </summary>
    Private Sub FetchSupplierBalances(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' The connection, command and adapter are disposed when their Using blocks end, before the
        ' per-row balance lookups begin. Fill opens the closed connection itself and closes it
        ' again.
        Using Con As New SqlCeConnection(_connectionString)
            ' Only rows with Deleted = 0 are read, highest Id first, with the columns arriving in
            ' the order Id, CompanyName, ContactNo.
            Using CMd As New SqlCeCommand("SELECT Id, CompanyName, ContactNo from SupplierRegister where Deleted = 0 Order By Id Desc", Con)
                Using DA As New SqlCeDataAdapter(CMd)
                    ' A new table is built on every run, so adding the Balance column below never
                    ' collides with one left from an earlier load.
                    _salesDataTable = New DataTable
                    ' _salesDataTable is replaced on the worker thread. The grid keeps showing the
                    ' previous table until OnSupplierLoadCompleted binds the new one.
                    DA.Fill(_salesDataTable)
                End Using
            End Using
        End Using

        ' Balance is not a database column. It is filled per row from the ledger after the query
        ' returns.
        _salesDataTable.Columns.Add("Balance", GetType(Decimal))
        ' i follows the For Each position so that Rows(i) is the same row as Row.
        Dim i As Integer = 0
        ' Setting a cell value inside For Each is allowed here because no row is added to or
        ' removed from Rows during the loop.
        For Each Row As DataRow In _salesDataTable.Rows
            ' Rows whose Id renders as empty text are skipped and keep a null Balance.
            If Row("Id").ToString <> "" Then
                ' One lookup is made per supplier row, so the load time grows with the number of
                ' suppliers. The Id is passed as text together with the account kind "SUPPLIER".
                Dim Bal As Decimal = BillingData.GetAccountBalance(Row("Id").ToString, "SUPPLIER")
                ' The sign is flipped before storing. For example, a ledger balance of -2500 is
                ' stored as 2500, and 800 is stored as -800.
                _salesDataTable.Rows(i)("Balance") = Bal * -1
            End If

            ' The increment sits outside the If, so a skipped row still moves i on. Moving it
            ' inside the If would write later balances into earlier rows.
            i += 1
        Next

        i = 0
        ' After this filter, rows with a stored Balance of zero or below are removed. With the
        ' flipped sign, the kept rows are those whose ledger balance was below zero.
        AppUtilities.DeleteFilteredRows(_salesDataTable, "Balance >= 0")

    End Sub

    ''' <summary>
    ''' Runs on the UI thread after the worker finishes, so control updates are allowed here.
    ''' </summary>
    Private Sub OnSupplierLoadCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' The loading label that LoadSuppliers showed is hidden first, whichever branch below is
        ' taken.
        ThirdLabel.Visible = False

        ' DataViewRowState.CurrentRows leaves out rows in the Deleted state, so rows dropped by
        ' the Balance filter are not counted even if they are only marked deleted.
        If _salesDataTable.Select("", "", DataViewRowState.CurrentRows).Count <= 0 Then
            FourthPictureBox.Visible = True
            FirstDataGrid.Visible = False
        Else
            FourthPictureBox.Visible = False
            FirstDataGrid.Visible = True
        End If

        ' _forceEmpty overrides the check above. The empty-state picture is shown and the grid
        ' hidden whether or not rows were found.
        If _forceEmpty Then
            FourthPictureBox.Visible = True
            FirstDataGrid.Visible = False
        End If

        ' Set before DataSource so the rows created by binding take the 30-pixel height.
        FirstDataGrid.RowTemplate.Height = 30
        ' Binding the table replaces the previous source. The grid then raises
        ' DataBindingComplete, which runs OnSupplierGridBound.
        FirstDataGrid.DataSource = _salesDataTable
        ' Formats the column at index 2 with Indian digit grouping. With a grouping format such as
        ' N2, 1234567.5 shows as 12,34,567.50.
        FirstDataGrid.Columns(2).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ' Relies on column 0 being the Id column from the query. Id is kept in the data but hidden
        ' from view.
        FirstDataGrid.Columns(0).Visible = False
    End Sub

    ''' <summary>
    ''' Binding selects the first row by default. Clearing it leaves the list with no row
    ''' highlighted after each reload.
    ''' </summary>
    Private Sub OnSupplierGridBound(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles FirstDataGrid.DataBindingComplete
        FirstDataGrid.ClearSelection()
    End Sub

    ''' <summary>
    ''' Runs each time the customer panel gains focus, reloading the customer summary on every
    ''' entry.
    ''' </summary>
    Private Sub RefreshCustomers(sender As Object, e As EventArgs) Handles SecondTabPage.Enter
        LoadCustomers()
    End Sub

    ''' <summary>
    ''' Starts the customer summary load on _customerWorker. A call made while that worker
    ''' is busy does nothing.
    ''' </summary>
    Friend Sub LoadCustomers()

        If _customerWorker.IsBusy <> True Then
            ' Columns and handlers are set up only once. Adding a column name that already exists
            ' throws DuplicateNameException, and extra handler copies would run the load more than
            ' once.
            If _customerWorkerNeedsSetup Then
                ' The layout is defined in code, not by a query: FullName and Type as text and
                ' Amount as Decimal, in that order.
                _customerTable.Columns.Add("FullName", GetType(String))
                _customerTable.Columns.Add("Type", GetType(String))
                _customerTable.Columns.Add("Amount", GetType(Decimal))
                ' DoWork goes to LoadDailyTransactions and completion to
                ' OnDailyTransactionsCompleted. These are the customer counterparts of
                ' FetchSupplierBalances and OnSupplierLoadCompleted.
                AddHandler _customerWorker.DoWork, AddressOf LoadDailyTransactions
                AddHandler _customerWorker.RunWorkerCompleted, AddressOf OnDailyTransactionsCompleted
                ' Once set False, the flag keeps later calls from repeating the column and handler
                ' setup.
                _customerWorkerNeedsSetup = False
            End If

            ' Clear removes the rows but keeps the columns added above, so each load starts from
            ' an empty table with the same layout.
            _customerTable.Clear()

            ' The grid stays hidden until OnDailyTransactionsCompleted runs.
            SecondDataGrid.Visible = False
            ' Clear runs on the UI thread before the worker starts, so the worker begins with an
            ' empty table instead of the table being cleared while the worker may be writing to
            ' it.
            _customerWorker.RunWorkerAsync()
        End If
    End Sub
End Class
