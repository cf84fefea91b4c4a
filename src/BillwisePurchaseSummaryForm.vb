' Shows a purchase report for a date range and keyword, grouped by bill, and lets the user print,
' email or export it as PDF or Excel. Search_data reads the filters on the UI thread and starts
' SearchWorker. The worker queries the database and builds dtbReportData, the grid's source, with
' one header row, item rows and a TOTAL row for each bill. It then copies those rows into
' dtbreport, an all-string table, which the report and the Excel export both read. The completion
' handler binds the grid and updates the totals. It also finishes a close that was held back while
' a search was running.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports System.IO
Imports Microsoft.Reporting.WinForms
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Public Class BillwisePurchaseSummaryForm
    Private con_string As String = BillingData.GetConnectionString()
    Private ccn As New SqlCeConnection(con_string)
    ''' <summary>
    ''' Used only to reset the labels before a search; the completion handler writes
    ''' Defaults.CurrencySymbol instead.
    ''' </summary>
    Private CurrencySymbol As String = CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol
    Private dtb As DataTable
    ''' <summary>
    ''' Eight string columns, created once in InitDummyDt, holding the display-formatted copy of the
    ''' results. The report and the Excel export both read this table, so when a search fails the
    ''' table is cleared and both refuse to run.
    ''' </summary>
    Private dtbreport As New DataTable
    ''' <summary>
    ''' Typed grid source, rebuilt by InitReportDt before each search. The worker fills it on its
    ''' own thread, and the grid is bound to it only after the worker completes.
    ''' </summary>
    Private dtbReportData As DataTable
    ''' <summary>
    ''' Set when the form is asked to close during a search, so that the completion handler closes
    ''' the form instead of showing results.
    ''' </summary>
    Private isSuspend As Boolean = False
    Private KeyWordSearch As String = String.Empty
    Private StartSearchDate, EndSearchDate As Date
    ''' <summary>
    ''' Number of distinct bills (header rows) found in the last search; divides TotalAmount to give
    ''' the average.
    ''' </summary>
    Private RecordsCount As Integer = 0
    Private TotalAmount As Decimal = 0
    ''' <summary>
    ''' When True, the print, PDF, email and Excel buttons do nothing; only the Shown handler sets
    ''' it, in the restricted mode.
    ''' </summary>
    Private isProcessing As Boolean = False
    Private dtbCompany As DataTable = New DataTable
    Private BillPDF As String = String.Empty
    Private ReadOnly BoldRowFont As New Font("Segoe UI", 9, FontStyle.Bold)

    Private Sub frmreportbillwisesalesummary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        If AccessControl.IsAdminMode Then
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        If UserRights.IsAllowed("billwise_purchase_summary_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -7)
        UpToPicker.Value = Now
        StartSearchDate = FromPicker.Value.Date
        EndSearchDate = UpToPicker.Value.Date
        LoadingImage.Visible = False
        NoRecordsImage.Visible = True
        ResultGrid.Visible = False
        ' Must run only once per form instance, because adding the same column names a second time
        ' throws a duplicate-name exception.
        InitDummyDt()
        Search_data()
    End Sub

    Private Sub InitDummyDt()
        dtbreport.Columns.Add("Col1", GetType(String))
        dtbreport.Columns.Add("Col2", GetType(String))
        dtbreport.Columns.Add("Col3", GetType(String))
        dtbreport.Columns.Add("Col4", GetType(String))
        dtbreport.Columns.Add("Col5", GetType(String))
        dtbreport.Columns.Add("Col6", GetType(String))
        dtbreport.Columns.Add("Col7", GetType(String))
        dtbreport.Columns.Add("Col8", GetType(String))
    End Sub

    Private Sub InitReportDt()
        ' Replaced with a new table each call, so running it before every search is safe, unlike
        ' InitDummyDt. UnitPrice and Amount are Decimal so that the grid can format them with the
        ' en-IN provider. isBold and TranId are helper columns, hidden in the grid.
        dtbReportData = New DataTable
        dtbReportData.Columns.Add("SNo", GetType(String))
        dtbReportData.Columns.Add("Particulars", GetType(String))
        dtbReportData.Columns.Add("Qty", GetType(String))
        dtbReportData.Columns.Add("UnitPrice", GetType(Decimal))
        dtbReportData.Columns.Add("Discount", GetType(String))
        dtbReportData.Columns.Add("Tax", GetType(String))
        dtbReportData.Columns.Add("Cess", GetType(String))
        dtbReportData.Columns.Add("Amount", GetType(Decimal))
        dtbReportData.Columns.Add("isBold", GetType(Boolean))
        dtbReportData.Columns.Add("TranId", GetType(String))
    End Sub

    Private Sub Search_data()
        ' Only one search can run at a time; a second request while the worker is busy is refused
        ' with a message.
        If Not SearchWorker.IsBusy Then
            TotalLabel.Text = CurrencySymbol & "0.00"
            ClientCountLabel.Text = "Bill Count : 0"
            AvgSaleLabel.Text = "Avg. Bill Purchase : " & CurrencySymbol & " 0.00"
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ResultGrid.Visible = False
            ' The keyword and both dates are copied into fields here because the worker must not
            ' read controls from its background thread.
            KeyWordSearch = Trim(KeywordTextBox.Text)
            InitReportDt()
            StartSearchDate = FromPicker.Value.Date
            EndSearchDate = UpToPicker.Value.Date
            SearchWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
    End Sub


    ''' <summary>
    ''' Runs on the worker thread. Purchases join their particulars on P.Id = PP.PurchaseTranId,
    ''' both sides must be undeleted, and the date range includes both ends. The keyword is matched
    ''' against supplier name, contact, address, bill number and product name. Ordering by P.Id
    ''' keeps each bill's particulars together, which the grouping loop below depends on.
    ''' </summary>
    Private Sub BackgroundSearch_DoWork(sender As Object, e As DoWorkEventArgs) Handles SearchWorker.DoWork
        Using ccn As New SqlCeConnection(con_string)
            Using cmd_select As New SqlCeCommand("SELECT P.Id, P.PurchaseId, P.PBillNo, P.PurchaseDate, S.CompanyName, S.ContactNo, PM.ProductName, PP.Qty, PP.PurchasePrice, PP.Discount, PP.TotalPrice, PP.IGSTRate, PP.CessRate, PP.PriceBeforeDiscount from PurchaseParticulars PP LEFT OUTER JOIN ProductMaster PM ON PP.ProductId = PM.Id, ProductPurchases P LEFT OUTER JOIN SupplierRegister S ON P.SupplierId = S.Id WHERE P.Deleted = 0 and PP.Deleted = 0 and P.Id = PP.PurchaseTranId and P.PurchaseDate >= @FromDate and P.PurchaseDate <= @ToDate and (S.CompanyName like @SearchKeyword OR S.ContactNo like @SearchKeyword OR S.Address like @SearchKeyword OR P.PBillNo like @SearchKeyword OR PM.ProductName like @SearchKeyword) Order By P.Id ASC", ccn)
                ' Wrapping the keyword in % makes a substring match. An empty keyword becomes
                ' "%%", which matches any non-null value in the listed columns.
                cmd_select.Parameters.AddWithValue("SearchKeyword", "%" + KeyWordSearch + "%")
                ' Both bounds are bare dates, because Search_data stores FromPicker.Value.Date and
                ' UpToPicker.Value.Date.
                cmd_select.Parameters.AddWithValue("FromDate", StartSearchDate)
                cmd_select.Parameters.AddWithValue("ToDate", EndSearchDate)
                Using sda As New SqlCeDataAdapter(cmd_select)
                    dtb = New DataTable()
                    sda.Fill(dtb)
                End Using
            End Using
        End Using
        Dim _qty, _amount, _discountamt, _tax, _cess, _unitprice As Decimal

        dtbReportData.Clear()
        TotalAmount = 0
        RecordsCount = 0
        Dim iCount As Integer = 1
        Dim _discountrate, _taxrate, _cessrate As String
        _qty = 0
        _amount = 0
        _discountrate = String.Empty
        _taxrate = String.Empty
        _cessrate = String.Empty
        _discountamt = 0
        _tax = 0
        _cess = 0
        _unitprice = 0
        Dim totalqty As Decimal = 0
        Dim grandtotal As Decimal = 0
        ' Counts down once per particular, so that the TOTAL row of the last bill is written after
        ' its last item (there is no next bill to trigger it).
        Dim rowsLeft As Integer = dtb.Rows.Count
        Dim tax_str As String = String.Empty
        Dim discount_str As String = String.Empty
        Dim discountamt_Str As String = String.Empty
        Dim vno As String = String.Empty
        For Each drw As DataRow In dtb.Rows
            _qty = 0
            _amount = 0
            _discountrate = "" : _taxrate = "" : _cessrate = ""
            _discountamt = 0
            _tax = 0
            _cess = 0
            _unitprice = 0
            ' Select returns the row already tagged with this purchase Id, or none. FirstOrDefault
            ' then gives Nothing, IndexOf(Nothing) is -1, and so a new bill begins.
            If dtbReportData.Rows.IndexOf(dtbReportData.Select(String.Format("TranId = '{0}'", drw.Item("Id"))).FirstOrDefault()) < 0 Then
                ' Every bill except the first closes the previous one. It writes that bill's
                ' quantity and amount totals and then resets both accumulators.
                If iCount <> 1 Then
                    dtbReportData.Rows.Add(String.Empty, "TOTAL", AppUtilities.FormatAmount(totalqty), Nothing, String.Empty, String.Empty, String.Empty, grandtotal, True, drw.Item("Id"))
                    grandtotal = 0
                    totalqty = 0
                End If
                ' Builds the header caption from the PurchaseID, the date as dd-MMM-yy and the
                ' supplier. The Bill No. part is added only when PBillNo is neither null nor
                ' empty.
                vno = drw.Item("PurchaseID").ToString()

                If drw.Item("PBillNo") IsNot DBNull.Value Then
                    If drw.Item("PBillNo").ToString() = "" Then
                        vno = vno & "    Date : " & Format(drw.Item("PurchaseDate"), "dd-MMM-yy") & "    Supplier : " & drw.Item("CompanyName")
                    Else
                        vno = vno & "    Date : " & Format(drw.Item("PurchaseDate"), "dd-MMM-yy") & "    Bill No. : " & drw.Item("PBillNo").ToString() & "    Supplier : " & drw.Item("CompanyName")
                    End If
                Else
                    vno = vno & "    Date : " & Format(drw.Item("PurchaseDate"), "dd-MMM-yy") & "    Supplier : " & drw.Item("CompanyName")
                End If
                ' Header rows carry the running serial number in SNo and isBold = True;
                ' CellFormatting and FormatReportData use a non-empty SNo to tell headers apart.
                dtbReportData.Rows.Add(iCount, vno, String.Empty, Nothing, String.Empty, String.Empty, String.Empty, Nothing, True, drw.Item("Id"))
                iCount = iCount + 1
                RecordsCount = RecordsCount + 1
            End If

            ' Val returns 0 for text that does not start with a number, including the empty string
            ' that a null column gives. A missing qty or rate therefore counts as zero. The rate
            ' variables are strings that hold the numeric text Val produced.
            _qty = Val(drw.Item("Qty").ToString())
            _discountrate = Val(drw.Item("Discount").ToString())
            _taxrate = Val(drw.Item("IGSTRate").ToString())
            _cessrate = Val(drw.Item("CessRate").ToString())
            ' A discount is applied only when PriceBeforeDiscount is present. Otherwise
            ' PurchasePrice is used as it is, and the discount text is still shown.
            If drw.Item("PriceBeforeDiscount") Is DBNull.Value Then
                _amount = Val(drw.Item("PurchasePrice").ToString())
            Else
                _amount = Val(drw.Item("PriceBeforeDiscount").ToString())
                _discountamt = CDbl(_amount) * Val(_discountrate) / 100
                _amount = _amount - _discountamt
            End If
            ' Tax and cess are both percentages of the discounted unit price, not of each other.
            ' For example, a price of 100 with 10% discount, 18% tax, 0% cess and qty 2 gives 90 +
            ' 16.2 = 106.2 per unit, so the line amount is 212.4.
            _unitprice = _amount
            _tax = (CDbl(_unitprice) * Val(_taxrate)) / 100
            _amount = _amount + _tax
            _cess = (CDbl(_unitprice) * Val(_cessrate)) / 100
            _amount = _amount + _cess
            _amount = _amount * _qty
            totalqty = totalqty + _qty
            grandtotal = grandtotal + _amount
            ' TotalAmount sums every bill for the summary label, while grandtotal and totalqty
            ' reset at each bill boundary.
            TotalAmount = TotalAmount + _amount
            ' discount_str holds the cess text shown in the Cess column. tax_str holds the IGST
            ' text, and discountamt_Str holds the discount text. Each gets a % suffix, or is blank
            ' when its column is null or empty.
            If drw.Item("CessRate") IsNot DBNull.Value Then
                If drw.Item("CessRate") = "" Then
                    discount_str = String.Empty
                Else
                    discount_str = drw.Item("CessRate").ToString() + "%"
                End If
            Else
                discount_str = String.Empty
            End If
            If drw.Item("IGSTRate") IsNot DBNull.Value Then
                If drw.Item("IGSTRate") = "" Then
                    tax_str = String.Empty
                Else
                    tax_str = drw.Item("IGSTRate").ToString() + "%"
                End If
            Else
                tax_str = String.Empty
            End If
            If drw.Item("Discount") IsNot DBNull.Value Then
                If drw.Item("Discount") = "" Then
                    discountamt_Str = String.Empty
                Else
                    discountamt_Str = drw.Item("Discount").ToString() + "%"
                End If
            Else
                discountamt_Str = String.Empty
            End If
            ' The Unit Price column shows whichever price the amount was calculated from. Item
            ' rows have an empty SNo and isBold = False, and the line amount is rounded to 2
            ' places here, while the unrounded value goes into the totals.
            If drw.Item("PriceBeforeDiscount") Is DBNull.Value Then
                dtbReportData.Rows.Add(String.Empty, drw.Item("ProductName").ToString(), drw.Item("Qty").ToString(), drw.Item("PurchasePrice").ToString(), discountamt_Str, tax_str, discount_str, Math.Round(_amount, 2), False, String.Empty)
            Else
                dtbReportData.Rows.Add(String.Empty, drw.Item("ProductName").ToString(), drw.Item("Qty").ToString(), drw.Item("PriceBeforeDiscount").ToString(), discountamt_Str, tax_str, discount_str, Math.Round(_amount, 2), False, String.Empty)
            End If
            rowsLeft = rowsLeft - 1
            If rowsLeft = 0 Then
                dtbReportData.Rows.Add(String.Empty, "TOTAL", AppUtilities.FormatAmount(totalqty), Nothing, String.Empty, String.Empty, String.Empty, grandtotal, True, drw.Item("Id"))
            End If
        Next
        ' Runs on the worker thread as well, so the report and Excel table always matches the grid
        ' once the search is complete.
        FormatReportData()
    End Sub

    Private Sub BackgroundSearch_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted
        ' A close that was deferred while searching is finished here. Neither the results nor an
        ' error are shown.
        If isSuspend Then
            Me.Close()
            isSuspend = False
        Else
            LoadingImage.Visible = False
            If e.Error IsNot Nothing Then
                ' Emptying dtbreport here makes Print_Report and the Excel export report that
                ' there is no data, instead of exporting stale results.
                dtbreport.Clear()
                NoRecordsImage.Visible = True
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Columns 3 and 7 are UnitPrice and Amount, and columns 8 and 9 are the helper flags
            ' isBold and TranId, by their order in InitReportDt.
            ResultGrid.Columns(3).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
            ResultGrid.Columns(7).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
            ResultGrid.RowTemplate.Height = 30
            ResultGrid.DataSource = dtbReportData
            ResultGrid.ClearSelection()
            ResultGrid.Columns(8).Visible = False
            ResultGrid.Columns(9).Visible = False
            If dtb.Rows.Count > 0 Then
                NoRecordsImage.Visible = False
                ResultGrid.Visible = True

            Else
                NoRecordsImage.Visible = True
                ResultGrid.Visible = False
            End If
            TotalLabel.Text = "Total : " & Defaults.CurrencySymbol + " " & TotalAmount.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            ClientCountLabel.Text = "Bill Count : " & RecordsCount
            ' For example, 3 bills totalling 1000 give 333.33. With no bills the average label
            ' keeps the zero text that Search_data set.
            If (RecordsCount > 0) Then
                Dim xTemp As Decimal = Math.Round((TotalAmount / RecordsCount), 2)
                AvgSaleLabel.Text = "Avg. Bill Purchase : " & Defaults.CurrencySymbol + " " & xTemp.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            End If
        End If
    End Sub

    Private Sub btnsearch_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        Search_data()
    End Sub

    Private Sub DataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles ResultGrid.CellFormatting
        ' Styles each row by its kind: header rows get a shaded, bold style, and TOTAL rows (empty
        ' SNo, isBold) get red Particulars, Qty and Amount. The index guard skips grid rows that
        ' have no row in the table. Rows are read through DefaultView so that the index follows
        ' the grid's current order.
        If (e.RowIndex >= 0) Then
            If e.RowIndex > dtbReportData.Rows.Count - 1 Then Exit Sub
            Dim row As DataRowView = dtbReportData.DefaultView(e.RowIndex)
            If Not (row.Item("SNo") = String.Empty) Then
                ResultGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = SystemColors.InactiveCaption
                If (row.Item("isBold")) Then
                    ResultGrid.Rows(e.RowIndex).DefaultCellStyle.Font = BoldRowFont
                End If
            Else
                ResultGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.White
                If (row.Item("isBold")) Then
                    ResultGrid.Rows(e.RowIndex).DefaultCellStyle.Font = BoldRowFont
                    ResultGrid.Rows(e.RowIndex).Cells(1).Style.ForeColor = Color.Red
                    ResultGrid.Rows(e.RowIndex).Cells(2).Style.ForeColor = Color.Red
                    ResultGrid.Rows(e.RowIndex).Cells(7).Style.ForeColor = Color.Red
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies dtbReportData into dtbreport as display strings, in the view's order. Header rows get
    ''' a blank unit price and amount. TOTAL rows get a blank unit price but keep their amount.
    ''' Numbers are formatted as N2 in en-IN, so 123456.5 becomes "1,23,456.50".
    ''' </summary>
    Private Sub FormatReportData()
        Dim sSNo, sParticulars, sQty, sUnitPrice, sDiscount, sTax, sCess, sAmount As String
        sSNo = String.Empty : sParticulars = String.Empty : sQty = String.Empty : sUnitPrice = String.Empty : sDiscount = String.Empty : sTax = String.Empty : sCess = String.Empty : sAmount = String.Empty
        dtbreport.Clear()
        For Each dr As DataRow In dtbReportData.DefaultView.ToTable.Rows
            sSNo = dr("SNo").ToString()
            sParticulars = dr("Particulars").ToString()
            sQty = dr("Qty").ToString()
            If sSNo <> String.Empty Then
                sUnitPrice = String.Empty
            Else
                If sParticulars <> "TOTAL" Then
                    sUnitPrice = Val(dr("UnitPrice").ToString()).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                Else
                    sUnitPrice = String.Empty
                End If
            End If
            sDiscount = dr("Discount").ToString()
            sTax = dr("Tax").ToString()
            sCess = dr("Cess").ToString()
            If sSNo <> String.Empty Then
                sAmount = String.Empty
            Else
                sAmount = Val(dr("Amount").ToString()).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            End If
            dtbreport.Rows.Add(sSNo, sParticulars, sQty, sUnitPrice, sDiscount, sTax, sCess, sAmount)
        Next
    End Sub

    ''' <summary>
    ''' Each quick-range label only sets the pickers and clicks Search, because Search_data reads
    ''' the dates from the pickers itself.
    ''' </summary>
    Private Sub btntoday_Click(sender As Object, e As EventArgs) Handles TodayLabel.Click
        FromPicker.Value = Now
        UpToPicker.Value = Now
        SearchButton.PerformClick()
    End Sub

    Private Sub btnyesterday_Click(sender As Object, e As EventArgs) Handles YesterdayLabel.Click
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -1)
        UpToPicker.Value = AppUtilities.AddDaysTo(Now, -1)
        SearchButton.PerformClick()
    End Sub

    Private Sub btn7days_Click(sender As Object, e As EventArgs) Handles SevenDaysLabel.Click
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -7)
        UpToPicker.Value = Now
        SearchButton.PerformClick()
    End Sub

    Private Sub btn30days_Click(sender As Object, e As EventArgs) Handles ThirtyDaysLabel.Click
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -30)
        UpToPicker.Value = Now
        SearchButton.PerformClick()
    End Sub

    Private Sub btnreset_Click(sender As Object, e As EventArgs) Handles ResetButton.Click
        KeywordTextBox.Text = ""
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -7)
        UpToPicker.Value = Now
        StartSearchDate = FromPicker.Value.Date
        EndSearchDate = UpToPicker.Value.Date
        SearchButton.PerformClick()
    End Sub

    Private Sub frmreportbillwisesalesummary_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    Private Sub frmreportbillwisepurchasesummary_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing during a search is cancelled and the form is disabled. isSuspend makes the
        ' completion handler close the form once the worker finishes.
        If SearchWorker.IsBusy Then
            isSuspend = True
            If (SearchWorker.IsBusy) Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If

        End If
    End Sub

    Private Sub txtkeyword_KeyDown(sender As Object, e As KeyEventArgs) Handles KeywordTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    Private Sub btnexportpdf_Click(sender As Object, e As EventArgs) Handles ExportPdfButton.Click
        If isProcessing Then Exit Sub
        If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        Print_Report("EXPORT")
    End Sub

    Private Sub btnprint_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        If isProcessing Then Exit Sub
        If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        Print_Report("PRINT")
    End Sub

    Private Sub btnemail_Click(sender As Object, e As EventArgs) Handles EmailButton.Click
        If isProcessing Then Exit Sub
        If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        Print_Report("EMAIL")
    End Sub

    Private Sub Print_Report(ByVal mode As String)
        ' Exports only finished results, and only when dtbreport has rows; the company header data
        ' is fetched again on each call.
        If SearchWorker.IsBusy Then
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If dtbreport.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        dtbCompany = BillingData.GetHeaderPrintData("")
        Dim localreport As New LocalReport
        Try
            localreport.DataSources.Add(New ReportDataSource("DataSet1", dtbCompany))
            localreport.DataSources.Add(New ReportDataSource("DataSet2", dtbreport))
            ' The report expects DataSet1 for the company header and DataSet2 for the eight-column
            ' dtbreport, plus the documentTitle and timePeriod parameters.
            localreport.ReportEmbeddedResource = "ZalvoVia.rptinvoicewisesalessummary.rdlc"
            Dim rparamHeader As New ReportParameter("documentTitle", "BILLWISE PURCHASE SUMMARY")
            Dim rparamPeriod As New ReportParameter("timePeriod", "From " & Format(StartSearchDate, "dd-MM-yyyy") & " to " & Format(EndSearchDate, "dd-MM-yyyy"))
            Dim rparams As ReportParameter() = {rparamPeriod, rparamHeader}
            localreport.SetParameters(rparams)

            Dim tempDirectory As String = String.Empty
            tempDirectory = Path.Combine(Path.GetTempPath(), "ZalvoVia")
            ' The temp folder is emptied by deleting and recreating it, so only the file from this
            ' run remains in it.
            If Not Directory.Exists(tempDirectory) Then
                Directory.CreateDirectory(tempDirectory)
            Else
                Directory.Delete(tempDirectory, True)
                Directory.CreateDirectory(tempDirectory)
            End If
            ' Dashes in the dd-MM-yyyy dates become underscores for the file name, giving
            ' Billwise_Purchase_Summary_dd_MM_yyyy_to_dd_MM_yyyy.pdf.
            Dim sStartDate As String = Format(StartSearchDate, "dd-MM-yyyy")
            sStartDate = sStartDate.Replace("-", "_")
            Dim sEndDate As String = Format(EndSearchDate, "dd-MM-yyyy")
            sEndDate = sEndDate.Replace("-", "_")
            Dim filename = "Billwise_Purchase_Summary_" + sStartDate + "_to_" + sEndDate + ".pdf"
            BillPDF = tempDirectory + "\" + filename
            Dim strerror As String = InvoicePrinter2.HandleReportAction(mode, tempDirectory, filename, BillPDF, localreport, "", "")
            localreport.Dispose()
            Me.Cursor = Cursors.Default
            ' Only these three status strings produce a message, and SUCCESS is reported only for
            ' EXPORT. For PRINT and EMAIL, any other return shows nothing.
            If strerror = "SUCCESS" Then
                If mode = "EXPORT" Then
                    MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            ElseIf strerror = "INVALID" Then
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf strerror = "FILE IN USE" Then
                MessageBox.Show("PDF cannot be exported as file is in use by another process/application!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            localreport.Dispose()
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnexcelexport_Click(sender As Object, e As EventArgs) Handles ExcelExportButton.Click
        If isProcessing Then Exit Sub
        If SearchWorker.IsBusy Then
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If dtbreport.Rows.Count <= 0 Then
            MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        Try
            Dim pck As New ExcelPackage()
            Dim ws As ExcelWorksheet = pck.Workbook.Worksheets.Add("Billwise Purchase Summary")

            ' With the header flag set, row 1 gets the Col1..Col8 column names; the lines below
            ' overwrite them with readable captions.
            ws.Cells("A1").LoadFromDataTable(dtbreport, True)
            ws.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))

            ws.Column(1).Width = 10
            ws.Column(2).Width = 60
            ws.Column(3).Width = 15
            ws.Column(3).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
            ws.Column(4).Width = 15
            ws.Column(4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
            ws.Column(5).Width = 10
            ws.Column(5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
            ws.Column(6).Width = 10
            ws.Column(6).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
            ws.Column(7).Width = 10
            ws.Column(7).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right

            ws.Column(8).Width = 20
            ws.Column(8).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right

            ws.Cells("A1").Value = "S.No."
            ws.Cells("B1").Value = "Particulars"
            ws.Cells("C1").Value = "Quantity"
            ws.Cells("D1").Value = "Unit Price"
            ws.Cells("E1").Value = "Discount"
            ws.Cells("F1").Value = "Tax"
            ws.Cells("G1").Value = "Cess"
            ws.Cells("H1").Value = "Amount"

            ' Styles the whole first row, across every column in the sheet, as a bold, centred and
            ' shaded header.
            Dim r As ExcelRange = ws.Cells("A1:XFD1")
            r.Style.Font.Bold = True
            r.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
            r.Style.VerticalAlignment = ExcelVerticalAlignment.Center
            r.Style.Fill.PatternType = ExcelFillStyle.Solid
            r.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)

            Dim saveFileDialog As New SaveFileDialog()
            Dim sStartDate As String = Format(StartSearchDate, "dd-MM-yyyy")
            sStartDate = sStartDate.Replace("-", "_")
            Dim sEndDate As String = Format(EndSearchDate, "dd-MM-yyyy")
            sEndDate = sEndDate.Replace("-", "_")
            saveFileDialog.FileName = "Billwise_Purchase_Summary_" + sStartDate + "_to_" + sEndDate
            saveFileDialog.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            saveFileDialog.FilterIndex = 1
            If saveFileDialog.ShowDialog() = DialogResult.OK Then
                ' The file is created and closed first, then the package bytes overwrite it.
                ' Process.Start then opens it in whatever program the system associates with the
                ' extension.
                Dim fs As FileStream = File.Create(saveFileDialog.FileName)
                fs.Close()
                File.WriteAllBytes(saveFileDialog.FileName, pck.GetAsByteArray())
                fs.Dispose()
                Cursor = Cursors.Default
                Process.Start(saveFileDialog.FileName)
            End If
            Me.Cursor = Cursors.Default
            r.Dispose()
            ws.Dispose()
            pck.Dispose()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frmreportbillwisepurchasesummary_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' In admin mode without the report.export role, copying from the grid is disabled and
        ' isProcessing blocks every export and print button. Tooltips explain that these buttons
        ' are unavailable.
        If AccessControl.IsAdminMode AndAlso Not AccessControl.IsRoleValid("report.export") Then
            ResultGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
            ResultGrid.MultiSelect = False
            ResultGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
            isProcessing = True
            HelpToolTip.SetToolTip(ExcelExportButton, "This feature is not available in the Lite Edition.")
            HelpToolTip.SetToolTip(ExportPdfButton, "This feature is not available in the Lite Edition.")
            HelpToolTip.SetToolTip(EmailButton, "This feature is not available in the Lite Edition.")
            HelpToolTip.SetToolTip(PrintButton, "This feature is not available in the Lite Edition.")
        End If
    End Sub
End Class
