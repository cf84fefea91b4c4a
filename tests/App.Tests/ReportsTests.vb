' Drives the report windows end to end from the running program's main window, checking what each
' report finds, exports, prints and totals. Each test seeds its own uniquely named rows with
' Scalar, opens a form through its menu item, and waits for the form's background workers before
' asserting. Every test ends in CloseAll so the next one starts with only the main window open.
' The shared helpers find a form's workers by reflection, raise protected click handlers, and
' answer the Save As and message windows that Dialogs reports.
Imports System.ComponentModel
Imports System.Reflection

<Collection("Program")>
Public Class ReportsTests
    ''' <summary>
    ''' Shared by every test in the "Program" collection, so all tests drive the same main window
    ''' and database.
    ''' </summary>
    Private ReadOnly program As ProgramFixture

    Public Sub New(program As ProgramFixture)
        Me.program = program
    End Sub

    <Fact>
    Public Sub SaleInvoicesReportFindsPrintsAndExportsTheInvoice()
        ' A fresh invoice number per run lets the search match exactly this invoice even when
        ' earlier runs left invoices behind.
        Dim no = NewInvoice(75)
        Dim form = Open(Of SalesReportForm)(program.Dashboard.SearchSalesMenuItem)
        Try
            ' Search waits for the form's first load before typing, so that load cannot overwrite
            ' the results.
            Search(form, form.KeywordBox, no, form.SearchButton)
            Assert.Contains(no, Cells(form.ResultsGrid))
            ' The invoice number must appear in the text that pdftotext pulls out of the exported
            ' PDF, not just in the grid.
            Assert.Contains(no, Pdf(form.PdfButton))
            Assert.True(Excel(form.ExcelButton).Length > 0)
            ' Every prompt the print raises is answered "Yes"; the test fails only if a prompt
            ' text contains "Wrong".
            Using dlg As New Dialogs("Yes")
                Click(form.PrintButton)
                Assert.DoesNotContain(dlg.Shown, Function(t) t.Contains("Wrong"))
            End Using
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub SaleInvoicesReportKeepsOnlyTheChosenType()
        ' NewInvoice stores the invoice as "Non GST", which is what the type filter is tested
        ' against.
        Dim no = NewInvoice(30)
        Dim form = Open(Of SalesReportForm)(program.Dashboard.SearchSalesMenuItem)
        Try
            ' With index 2 selected the Non GST invoice must be filtered out; with index 1 it must
            ' come back, so the filter is checked in both directions.
            form.TypeCombo.SelectedIndex = 2
            Search(form, form.KeywordBox, no, form.SearchButton)
            Assert.DoesNotContain(no, Cells(form.ResultsGrid))
            form.TypeCombo.SelectedIndex = 1
            Search(form, form.KeywordBox, no, form.SearchButton)
            Assert.Contains(no, Cells(form.ResultsGrid))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub EachReportOpensFromItsMenuItemAndRunsItsSearch()
        Dim d = program.Dashboard
        ' Keys are Object because two entries are buttons rather than menu items, so opening a
        ' report picks PerformClick or Click by the key's type.
        Dim reports As New Dictionary(Of Object, Type) From {
            {d.SearchExpensesToolStripMenuItem, GetType(ExpenseReportForm)},
            {d.TwentySixthMenuItem2, GetType(IndirectExpensesReportForm)},
            {d.CriticalLevelToolStripMenuItem, GetType(LowLevelStockForm)},
            {d.StockAvailabilityToolStripMenuItem, GetType(StockAvailabilityForm)},
            {d.StockRegisterToolStripMenuItem, GetType(ItemRegisterReportForm)},
            {d.StockAdjustmentsToolStripMenuItem, GetType(StockAdjustmentReportForm)},
            {d.ItemListToolStripMenuItem, GetType(ItemListReportForm)},
            {d.MaterialStockToolStripMenuItem, GetType(StockReportForm)},
            {d.SearchPurchasesToolStripMenuItem, GetType(PurchaseReportForm)},
            {d.ProductwisePurchasesToolStripMenuItem, GetType(ProductwisePurchasesReport)},
            {d.VendorwisePurchasesToolStripMenuItem, GetType(SupplierwisePurchasesReport)},
            {d.SeventhMenuItem, GetType(BillwisePurchaseSummaryForm)},
            {d.EighthMenuItem, GetType(ItemwisePurchaseSummaryForm)},
            {d.NinthMenuItem, GetType(SupplierPurchaseSummaryForm)},
            {d.Button06, GetType(BusinessAnalysisForm)},
            {d.FastMovingMenuItem, GetType(FastMovingItemsReport)},
            {d.NotMovingMenuItem, GetType(StockNotMovingReport)},
            {d.MenuItem08, GetType(NearExpiryReportForm)},
            {d.MenuItem09, GetType(ExpiredItemsReportForm)},
            {d.EleventhMenuItem, GetType(ItemwiseBatchReportForm)},
            {d.ItemwisePurchasesMenuItem, GetType(ItemwisePurchasesReport)},
            {d.SeventeenthMenuItem, GetType(EarnedPointsReportForm)},
            {d.EighteenthMenuItem, GetType(UsedPointsReportForm)},
            {d.MenuItem042, GetType(TcsPayableReportForm)},
            {d.MenuItem052, GetType(TcsReceivableReportForm)},
            {d.FirstMenuItem, GetType(SaleAgingReportForm)},
            {d.TenthMenuItem, GetType(PurchaseAgingReportForm)},
            {d.ProfitLossSummaryMenuItem, GetType(ProfitLossSummaryForm)},
            {d.ItemwiseSalesMenuItem, GetType(ItemwiseSalesReportForm)},
            {d.FourthMenuItem, GetType(ClientwiseSaleSummaryForm)},
            {d.FifthMenuItem, GetType(ItemSaleSummaryForm)},
            {d.SixthMenuItem, GetType(InvoicewiseSaleSummaryForm)},
            {d.StockSaleProfitMenuItem, GetType(ItemwiseProfitForm)},
            {d.FifteenthMenuItem, GetType(CustomerProfitForm)},
            {d.MenuItem27, GetType(SaleReturnReportForm)},
            {d.SupplierAccountMenuItem, GetType(SupplierBalanceReport)},
            {d.PaymentHistoryMenuItem, GetType(SupplierPaymentHistoryForm)},
            {d.MenuItem31, GetType(BusinessBookReport)},
            {d.PaymentRegisterMenuItem, GetType(PaymentReceivedReportForm)},
            {d.TwentySixthMenuItem, GetType(PaymentOutReportForm)},
            {d.MenuItem06, GetType(InputOutputTaxReportForm)},
            {d.TwentyNinthMenuItem, GetType(ChartOfAccountsReport)},
            {d.ThirtiethMenuItem, GetType(BalanceSheetForm)},
            {d.AmountDueMenuItem, GetType(CustomerAmountDueReport)},
            {d.PaymentHistoryMenuItem2, GetType(ClientPaymentHistoryForm)},
            {d.MenuItem34, GetType(ClientBalanceReportForm)},
            {d.TwentyThirdMenuItem, GetType(NearExpiryWarrantyForm)},
            {d.DailySummaryMenuItem, GetType(DailySummaryReportForm)},
            {d.Button04, GetType(StockSummaryForm)}
        }
        ' Faults are collected rather than asserted, so one broken report does not hide the
        ' others; one assertion at the end lists them all.
        Dim faults As New List(Of String)
        For Each report In reports
            ' The fixture's error count before opening is the baseline; any error added while this
            ' report opens and loads counts as a fault of this report.
            Dim errors = ProgramFixture.Errors.Count
            Using dlg As New Dialogs("OK")
                Try
                    ' ToolStripItem has PerformClick; any other key is treated as a control and
                    ' its protected OnClick is raised.
                    If TypeOf report.Key Is ToolStripItem Then CType(report.Key, ToolStripItem).PerformClick() Else Click(report.Key)
                    Dialogs.Pump(100)
                    ' SingleOrDefault gives Nothing when the report did not open, which is
                    ' recorded together with the messages shown instead; two open forms of the
                    ' type throw and are caught below.
                    Dim form = Application.OpenForms.Cast(Of Form)().SingleOrDefault(Function(f) f.GetType() Is report.Value)
                    If form Is Nothing Then faults.Add(report.Value.Name & ": not opened " & String.Join("; ", dlg.Shown)) Else Idle(form)
                    If ProgramFixture.Errors.Count > errors Then faults.Add(report.Value.Name & ": " & ProgramFixture.Errors.Last().ToString())
                    ' "rror" matches both "Error" and "error" in a message window's text.
                    If dlg.Shown.Any(Function(t) t.Contains("Wrong") OrElse t.Contains("rror")) Then faults.Add(report.Value.Name & ": " & String.Join("; ", dlg.Shown))
                Catch ex As Exception
                    faults.Add(report.Value.Name & ": " & ex.ToString())
                Finally
                    ' Closing in Finally means a report that failed or threw still does not leave
                    ' its form open for the next entry.
                    CloseAll()
                End Try
            End Using
        Next
        Assert.True(faults.Count = 0, String.Join(vbLf, faults))
    End Sub

    <Fact>
    Public Sub TcsReceivableReportClosedWhileItSearchesClosesWhenTheSearchEnds()
        AssertClosesWhenTheLoadEnds(Function() My.Forms.TcsReceivableReportForm)
    End Sub

    <Fact>
    Public Sub BalanceSheetForThePreviousYearIsAsOnTheEndOfTheLastFinishedFinancialYear()
        Dim form = Open(Of BalanceSheetForm)(program.Dashboard.ThirtiethMenuItem)
        Try
            Idle(form)
            Click(form.PreviousYearLabel)
            Idle(form)
            ' The financial year ends on March 31, so in January to March the last finished year
            ' ended in the previous calendar year, and from April on it ended this calendar year.
            Dim yearEnd = New Date(If(Today.Month <= 3, Today.Year - 1, Today.Year), 3, 31)
            Assert.Equal("Balance sheet as on " & Format(yearEnd, "dd-MMM-yyyy"), form.DataGroupBox.Text)
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub AgingReportsOpenTheAccountsUnpaidBillsFromItsTotal()
        Dim name = "Aging " & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' The client, a 45-day-old unpaid sale of 45, a supplier and a 45-day-old unpaid purchase
        ' share one unique name, so each aging report's search returns a single row.
        Scalar("Insert into ClientRegister (ClientId, RegDate, FullName, MobileNo, State, Status, Deleted) values (@p0, @p1, @p0, '9000000009', 'Delhi', 'ACTIVE', 0)", name, Now.Date)
        Scalar("Insert into SaleInvoices (TranDate, InvoiceNo, InvoiceType, ClientName, TotalAmount, AccountType, AccountId, Status, ShowStatus, Deleted) values (@p1, @p0, 'Non GST', @p0, 45, 'CLIENT', @p0, 'UNPAID', 1, 0)", name, Now.Date.AddDays(-45))
        Scalar("Insert into SupplierRegister (CompanyName, Status, Deleted) values (@p0, 'ACTIVE', 0)", name)
        ' The purchase takes SupplierId from the supplier row just inserted, through insert-select
        ' on the unique company name.
        Scalar("Insert into ProductPurchases (PurchaseDate, PBillNo, SupplierId, TotalAmount, Status, ShowStatus, Deleted) select @p1, @p0, Id, 45, 'UNPAID', 1, 0 from SupplierRegister where CompanyName = @p0", name, Now.Date.AddDays(-45))
        Try
            Dim sale = Open(Of SaleAgingReportForm)(program.Dashboard.FirstMenuItem)
            Search(sale, sale.SearchTextBox, name, sale.SearchButton)
            ' Column 8 is the default total column; the one unpaid bill must be the only row in
            ' the details window.
            Assert.Equal(1, DetailRows(sale, sale.ReportGrid, "ReportGrid"))
            ' The sale report and its windows are closed before the purchase report opens.
            CloseAll()
            Dim purchase = Open(Of PurchaseAgingReportForm)(program.Dashboard.TenthMenuItem)
            Search(purchase, purchase.SearchBox, name, purchase.SearchButton)
            Assert.Equal(1, DetailRows(purchase, purchase.ResultsGrid, "ResultsGrid"))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub SaleAgingOpensTodaysUnpaidBillFromTheCurrentColumn()
        Dim name = "Aging " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Scalar("Insert into ClientRegister (ClientId, RegDate, FullName, MobileNo, State, Status, Deleted) values (@p0, @p1, @p0, '9000000009', 'Delhi', 'ACTIVE', 0)", name, Now.Date)
        Scalar("Insert into SaleInvoices (TranDate, InvoiceNo, InvoiceType, ClientName, TotalAmount, AccountType, AccountId, Status, ShowStatus, Deleted) values (@p1, @p0, 'Non GST', @p0, 45, 'CLIENT', @p0, 'UNPAID', 1, 0)", name, Now.Date)
        Try
            Dim sale = Open(Of SaleAgingReportForm)(program.Dashboard.FirstMenuItem)
            Search(sale, sale.SearchTextBox, name, sale.SearchButton)
            ' A bill dated today sits in the current column, so column 3 is clicked instead of the
            ' total.
            Assert.Equal(1, DetailRows(sale, sale.ReportGrid, "ReportGrid", 3))
        Finally
            CloseAll()
        End Try
    End Sub

    ''' <summary>Points at and clicks the total (or the given column's amount) of the report's single row; gives the rows of the details window it opens.</summary>
    Private Shared Function DetailRows(form As Form, grid As DataGridView, handlers As String, Optional column As Integer = 8) As Integer
        ' Stays -1 if no details window was ever read, which fails the caller's equality against
        ' 1.
        Dim rows = -1
        Using dlg As New Dialogs("OK")
            dlg.OnDialog = Sub(f)
                               ' A window whose grid is still loading is skipped, as is any window
                               ' after the first has been counted, so the count is taken from the
                               ' first details window that has finished loading.
                               If rows >= 0 OrElse f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).Any(Function(w) w.FieldType Is GetType(BackgroundWorker) AndAlso CType(w.GetValue(f), BackgroundWorker).IsBusy) Then Return
                               ' Single throws if the details window holds no grid or more than
                               ' one.
                               rows = AllControls(f).OfType(Of DataGridView)().Single().Rows.Count
                               f.Close()
                           End Sub
            ' The grid's handlers are called by name, such as ReportGrid_CellClick, on row 0; the
            ' mouse-enter handler runs first, as when a user points at the cell before clicking
            ' it.
            Run(form, handlers & "_CellMouseEnter", grid, New DataGridViewCellEventArgs(column, 0))
            Run(form, handlers & "_CellClick", grid, New DataGridViewCellEventArgs(column, 0))
        End Using
        Return rows
    End Function

    <Fact>
    Public Sub GstReportsOpenFromTheirMenuItemsThroughThePeriodSearchAndGstSalesExport()
        ' A GST invoice is seeded so the GST sales export has a row to write and a number to name
        ' its file.
        Dim no = NewInvoice(100, "GST")
        Dim d = program.Dashboard
        Dim reports As New Dictionary(Of ToolStripItem, Type) From {
            {d.SecondMenuItem, GetType(GstSalesReportForm)},
            {d.ThirdMenuItem, GetType(GstPurchaseReportForm)},
            {d.MenuItem122, GetType(GstrReportForm)},
            {d.TwentySeventhMenuItem2, GetType(IndirectExpenseReport)}
        }
        Try
            For Each report In reports
                Dim errors = ProgramFixture.Errors.Count
                ' Each menu item first opens the period search form; only its search button opens
                ' the actual report form.
                Dim search = Open(Of GstSearchForm)(report.Key)
                search.SearchButton.PerformClick()
                Dim form = Application.OpenForms.Cast(Of Form)().Single(Function(f) f.GetType() Is report.Value)
                Idle(form)
                ' The report must open and finish loading without adding any program error.
                Assert.Equal(errors, ProgramFixture.Errors.Count)
                If TypeOf form Is GstSalesReportForm Then
                    Dim file = IO.Path.Combine(IO.Path.GetTempPath(), no & ".xlsx")
                    Using dlg As New Dialogs("Yes")
                        dlg.OnDialog = SaveAs(file)
                        ' The export handler is private, so it is invoked by reflection with no
                        ' sender and no event arguments.
                        form.GetType().GetMethod("btnexport_LinkClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form, {Nothing, Nothing})
                    End Using
                    Assert.True(New IO.FileInfo(file).Length > 0)
                End If
                CloseAll()
            Next
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub Gstr3bCountsNilRatedAndExemptLinesInSectionC()
        ' A fixed past day is set on both pickers, so the search period is that single day.
        Dim day = New Date(2002, 5, 7)
        Dim no = "RN-" & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
        Scalar("Insert into SaleInvoices (TranDate, InvoiceNo, InvoiceType, ClientName, SubTotalAmount, TotalAmount, AccountType, Deleted, DocTaxMethod, ClientState) values (@p0, @p1, 'GST', @p1, 300, 306, 'CASH', 0, '0', 'Andhra Pradesh')", day, no)
        ' The line leaves the CGST, SGST and IGST rates empty and has a cess rate of 2, making it
        ' a nil-rated or exempt line that still carries cess.
        Scalar("Insert into SaleInvoiceParticulars (InvTranId, InvoiceNo, ItemSerialNo, ItemId, ItemName, Qty, Unit, SalePrice, Amount, CGSTRate, SGSTRate, IGSTRate, CessRate, Discount, Deleted, IsIGSTInvoice, StockTrackerId) select Id, InvoiceNo, '1', '0', 'Exempt item', '1', 'Nos', 300, 300, '', '', '', '2', '0', 0, 0, '0' from SaleInvoices where InvoiceNo = @p0", no)
        Dim search = Open(Of GstSearchForm)(program.Dashboard.MenuItem122)
        Try
            search.FromPicker.Value = day
            search.UptoPicker.Value = day
            search.SearchButton.PerformClick()
            Dim form = Application.OpenForms.OfType(Of GstrReportForm)().Single()
            Idle(form)
            ' Row 2 is the third row of the table's data source; its taxable value must be 300 and
            ' its cess 300 × 2% = 6.
            Dim c = CType(form.Table31Grid.DataSource, DataTable).Rows(2)
            Assert.Equal({300D, 6D}, {CDec(c("Taxable")), CDec(c("CESS"))})
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub InputOutputTaxNetPayableIsSalesTaxLessPurchaseTax()
        ' A GST sale with 180 IGST and 10 cess is seeded so the sales side of today's report is
        ' not empty.
        Scalar("Insert into SaleInvoices (TranDate, InvoiceNo, InvoiceType, ClientName, SubTotalAmount, IGSTAmt, CessAmt, TotalAmount, AccountType, Deleted, DocTaxMethod, ClientState) values (@p0, @p1, 'GST', @p1, 1000, 180, 10, 1190, 'CASH', 0, '0', 'Andhra Pradesh')", Now.Date, "RI-" & Guid.NewGuid().ToString("N").Substring(0, 8))
        Dim form = Open(Of InputOutputTaxReportForm)(program.Dashboard.MenuItem06)
        Try
            Idle(form)
            ' Rows are keyed by their Description text, so the asserts can read the SALES,
            ' PURCHASES and NET PAYABLE rows by name.
            Dim rows = form.DataGridView.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CType(r.DataBoundItem, DataRowView)).ToDictionary(Function(r) CStr(r("Description")))
            ' Amounts are shown with Indian digit grouping, such as 9,00,000.00, so they are
            ' parsed with the en-IN culture.
            Dim amount = Function(row As String, column As String) Decimal.Parse(CStr(rows(row)(column)), Globalization.CultureInfo.GetCultureInfo("en-IN"))
            Assert.Equal(amount("SALES", "TotalTax") - amount("PURCHASES", "TotalTax"), amount("NET PAYABLE", "TotalTax"))
            Assert.Equal(amount("SALES", "Cess") - amount("PURCHASES", "Cess"), amount("NET PAYABLE", "Cess"))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub ChartOfAccountsPreviousYearEndsAfterItStarts()
        Dim form = Open(Of ChartOfAccountsReport)(program.Dashboard.TwentyNinthMenuItem)
        Try
            Idle(form)
            Click(form.PreviousYearLabel)
            Idle(form)
            ' From plus one year less one day: a year starting April 1 must end on March 31 of the
            ' next calendar year.
            Assert.Equal(form.FromPicker.Value.Date.AddYears(1).AddDays(-1), form.UpToPicker.Value.Date)
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub DailySummaryCountsTodaysInvoices()
        NewInvoice(40)
        ' Counted after inserting, from today's midnight up to but not including the next, so the
        ' expected count includes the new invoice and any others made today.
        Dim today = CInt(Scalar("Select count(*) from SaleInvoices where Deleted = 0 and TranDate >= @p0 and TranDate < @p1", Now.Date, Now.Date.AddDays(1)))
        Dim form = Open(Of DailySummaryReportForm)(program.Dashboard.DailySummaryMenuItem)
        Try
            Idle(form)
            Assert.Equal(today.ToString(), form.InvoicesValueLabel.Text)
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub AmountDueReportShowsWhatIsOwedAsAPositiveShareOfSales()
        Dim name = "Due " & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' A 1,000,000 sale from yesterday gives the sales side of the share.
        Scalar("Insert into SaleInvoices (TranDate, InvoiceNo, InvoiceType, ClientName, SubTotalAmount, TotalAmount, AccountType, Deleted, DocTaxMethod, ClientState) values (@p0, @p1, 'Non GST', @p1, 1000000, 1000000, 'CASH', 0, '0', 'Andhra Pradesh')", Now.Date.AddDays(-1), name)
        Scalar("Insert into ClientRegister (ClientId, FullName, MobileNo, Deleted) values (@p0, @p0, '99', 0)", name)
        ' A 900,000 debit on the client's account is what the client owes.
        Scalar("Insert into AccountRegister (AccountType, AccountId, TranDate, DrAmt, CrAmt, TranType, Deleted) values ('CLIENT', @p0, @p1, 900000, 0, 'Sale', 0)", name, Now.Date.AddDays(-1))
        Dim form = Open(Of CustomerAmountDueReport)(program.Dashboard.AmountDueMenuItem)
        Try
            Idle(form)
            ' The share must start with a non-zero digit, so a zero or negative share fails.
            Assert.Matches("^Amount receivables are [1-9][0-9.]*% of", form.QuickInfoLabel1.Text)
            ' The chart label shows the due amount with Indian grouping, 900,000 as 9,00,000.00.
            Assert.Contains(form.ClientsChart.Series("Series1").Points, Function(p) p.Label IsNot Nothing AndAlso p.Label.StartsWith(name & " : ") AndAlso p.Label.EndsWith(" 9,00,000.00"))
        Finally
            CloseAll()
        End Try
    End Sub

    <Fact>
    Public Sub SupplierPaymentHistoryComparesWithTheDaysBeforeItsStartDate()
        Dim name = "Paid " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Scalar("Insert into SupplierRegister (CompanyName, TaxState, Status, Deleted) values (@p0, 'Delhi', 'ACTIVE', 0)", name)
        Dim id = CStr(Scalar("Select Id from SupplierRegister where CompanyName = @p0", name))
        ' Payments of 100 on the 5th, 100 on the 10th and 200 on the 12th: the range from the 10th
        ' to the 15th holds 300, and the 100 on the 5th lies before the start date, giving an
        ' increase of 300 − 100 = 200.
        For Each pay In {({New Date(2003, 3, 5), 100D}), ({New Date(2003, 3, 10), 100D}), ({New Date(2003, 3, 12), 200D})}
            Scalar("Insert into PaymentRegister (TranDate, Amount, PaymentMode, AccountType, AccountId, Deleted) values (@p0, @p1, 'Cash', 'SUPPLIER', @p2, 0)", pay(0), pay(1), id)
        Next
        Dim form = Open(Of SupplierPaymentHistoryForm)(program.Dashboard.PaymentHistoryMenuItem)
        Try
            Idle(form)
            form.ClientTextBox.Text = name
            form.FromPicker.Value = New Date(2003, 3, 10)
            form.UpToPicker.Value = New Date(2003, 3, 15)
            Click(form.SearchButton)
            Idle(form)
            Assert.StartsWith("Your payments outflow increased by 200", form.QuickInfo2Label.Text)
        Finally
            CloseAll()
        End Try
    End Sub

    ''' <summary>A saved walk-in invoice of today, as the invoice form stores one; gives its number.</summary>
    Private Shared Function NewInvoice(amount As Decimal, Optional type As String = "Non GST") As String
        ' Eight upper-case hex digits from a new GUID keep the number unique across runs.
        Dim no = "RI-" & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
        ' Now keeps the time of day, so the invoice is both today's and later than earlier seeds;
        ' the amount is used as both subtotal and total.
        Scalar("Insert into SaleInvoices (TranDate, InvoiceNo, InvoiceType, ClientName, SubTotalAmount, TotalAmount, AccountType, Deleted, DocTaxMethod, ClientState) values (@p0, @p1, @p4, @p2, @p3, @p3, 'CASH', 0, '0', 'Andhra Pradesh')", Now, no, "Buyer " & no, amount, type)
        ' A product named after the invoice gives the line a real ItemId.
        Scalar("Insert into ProductMaster (ProductName, PrintName, UoM, SalePrice, PurchasePrice, IgstRate, CGSTRate, SGSTRate, OpeningStock, OpStockValue, Type, Status, Deleted, InternalProduct) values (@p0, @p0, 'Nos', @p1, 0, '18', '9', '9', 0, 0, 'Product', 1, 0, 0)", "Item " & no, amount)
        ' The line joins the new invoice and product by their unique number and name, charging 18%
        ' IGST on the full total.
        Scalar("Insert into SaleInvoiceParticulars (InvTranId, InvoiceNo, ItemSerialNo, ItemId, ItemName, Qty, Unit, SalePrice, Amount, CGSTRate, SGSTRate, IGSTRate, CessRate, Discount, Deleted, IsIGSTInvoice, StockTrackerId) select S.Id, S.InvoiceNo, '1', P.Id, @p1, '1', 'Nos', S.TotalAmount, S.TotalAmount, '0', '0', '18', '0', '0', 0, 1, '0' from SaleInvoices S, ProductMaster P where S.InvoiceNo = @p0 and P.ProductName = @p1", no, "Item " & no)
        Return no
    End Function

    ''' <summary>Types the keyword, presses the form's search and waits for its workers.</summary>
    Private Shared Sub Search(form As Form, keywordBox As Control, keyword As String, button As Control)
        ' Waiting before typing keeps the form's opening load from replacing the results after the
        ' search.
        Idle(form)
        keywordBox.Text = keyword
        Click(button)
        Idle(form)
    End Sub

    ''' <summary>The texts of the grid's cells, row after row.</summary>
    Private Shared Function Cells(grid As DataGridView) As List(Of String)
        ' A cell with no formatted value gives an empty string, so Assert.Contains compares whole
        ' cell texts.
        Return grid.Rows.Cast(Of DataGridViewRow)().SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell)()).Select(Function(c) CStr(If(c.FormattedValue, ""))).ToList()
    End Function

    ''' <summary>Waits until none of the form's background workers is busy.</summary>
    Private Shared Sub Idle(form As Form)
        ' Public and non-public instance fields of type BackgroundWorker declared on the form's
        ' own class are found; private fields of a base class are not. A field that is still
        ' Nothing is ignored below.
        Dim workers = form.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).
            Where(Function(f) f.FieldType Is GetType(BackgroundWorker)).Select(Function(f) CType(f.GetValue(form), BackgroundWorker)).ToList()
        ' After ten seconds the wait ends quietly, so a stuck worker shows up as a failed
        ' assertion rather than as a timeout.
        Dim until = DateTime.Now.AddSeconds(10)
        Do
            Dialogs.Pump(50)
        Loop While workers.Any(Function(w) w IsNot Nothing AndAlso w.IsBusy) AndAlso DateTime.Now < until
        ' One more pump lets the workers' completion handlers fill the controls.
        Dialogs.Pump(50)
    End Sub

    ''' <summary>Exports the report's PDF through its button and the Save As dialog; gives the PDF's text.</summary>
    Private Shared Function Pdf(button As Control) As String
        ' A new GUID names the file, so repeated exports never collide.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".pdf")
        Using dlg As New Dialogs("Yes")
            dlg.OnDialog = SaveAs(file)
            Click(button)
        End Using
        ' pdftotext with -layout keeps the column layout, and "-" writes the text to standard
        ' output.
        Dim p = Process.Start(New ProcessStartInfo("pdftotext", "-layout " & file & " -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Output is read to the end before WaitForExit, so a full output pipe cannot block the
        ' tool forever.
        Dim text = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return text
    End Function

    ''' <summary>Exports the report to an Excel file through its button and the Save As dialog; gives the file.</summary>
    Private Shared Function Excel(button As Control) As IO.FileInfo
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xlsx")
        Using dlg As New Dialogs("Yes")
            dlg.OnDialog = SaveAs(file)
            Click(button)
        End Using
        ' The caller checks Length, which is 0 or throws if the save did not write the file.
        Return New IO.FileInfo(file)
    End Function

    ''' <summary>Clicks the button, or the picture that serves as one.</summary>
    Private Shared Sub Click(button As Control)
        ' Raising the protected OnClick by reflection works for any control, including picture
        ' boxes that have no PerformClick.
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(button, {EventArgs.Empty})
    End Sub

    Private Shared Function SaveAs(file As String) As Action(Of Form)
        Return Sub(f)
                   ' The callback acts only on a window titled "Save As"; every other window is
                   ' left for Dialogs to answer.
                   If f.Text <> "Save As" Then Return
                   ' The file name goes into the first combo box the user can type into, since
                   ' drop-down-only combo boxes do not take free text.
                   AllControls(f).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = file
                   AllControls(f).OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
               End Sub
    End Function

    Private Function Open(Of T As Form)(item As ToolStripItem) As T
        item.PerformClick()
        Dialogs.Pump(100)
        ' Single throws when the item opened no form of type T, or more than one.
        Return Application.OpenForms.OfType(Of T)().Single()
    End Function

    Private Sub CloseAll()
        ' Forms that ask before closing are answered "Yes".
        Using New Dialogs("Yes")
            ' ToList takes a snapshot because closing forms changes Application.OpenForms while
            ' the loop runs; the main window, hidden forms and HomeForm stay open.
            For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot program.Dashboard AndAlso x.Visible AndAlso x.Name <> "HomeForm").ToList()
                ' Each form's workers finish before it closes, so no worker completes against a
                ' closed form.
                Idle(f)
                f.Close()
            Next
            Dialogs.Pump(100)
        End Using
    End Sub
End Class
