' Builds an item-by-item purchase report: purchase lines in a chosen date range whose product name
' contains a keyword are fetched, grouped by product, priced with discount, tax and cess, and
' shown in a grid with grand total, item count and average labels. Every search goes through
' StartSearch, which copies the keyword and dates into fields and starts ReportWorker. DoWork
' fills xFinalDS with a heading row, one row per purchase line and a TOTAL row for each product,
' then copies it into the all-text xDSpurchasetotal, and RunWorkerCompleted binds the grid and
' sets the labels on the UI thread. Print, PDF, email and Excel export read only xDSpurchasetotal,
' so they reflect the last completed search. Closing during a search waits until the worker
' completes, and exports are blocked once Shown sets xlimitexceeded.
Option Explicit On
Imports System.IO
Imports System.ComponentModel
Imports Microsoft.Reporting.WinForms
Imports System.Globalization
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports System.Drawing
Imports System.Data.SqlServerCe

Public Class ItemwisePurchaseSummaryForm

    ''' <summary>
    ''' Read once when the form is built; DoWork opens its own connection from this string on every
    ''' search.
    ''' </summary>
    Private xconnectionstring As String = BillingData.GetConnectionString()
    Dim xconnmst As New SqlCeConnection(xconnectionstring)
    ''' <summary>
    ''' Used only for the placeholder label texts in StartSearch; the labels set after a search use
    ''' Defaults.CurrencySymbol instead.
    ''' </summary>
    Dim xcurrencysymbol As String = CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol
    ''' <summary>
    ''' Raw query result, replaced by a new table on each run; RunWorkerCompleted uses its row count
    ''' to choose between the grid and the no-records image.
    ''' </summary>
    Dim xDSpurchase As DataTable
    ''' <summary>
    ''' Ten text columns that feed the print, PDF, email and Excel outputs; columns are added once
    ''' in Load, and rows are cleared and refilled by FillExportTable after each search.
    ''' </summary>
    Dim xDSpurchasetotal As New DataTable
    ''' <summary>
    ''' Display table bound to the grid. StartSearch swaps in a new instance before the worker
    ''' starts, so the grid keeps showing the old table until RunWorkerCompleted rebinds it.
    ''' </summary>
    Dim xFinalDS As DataTable
    ''' <summary>
    ''' Set by FormClosing when a close is asked for during a search; RunWorkerCompleted then closes
    ''' the form instead of showing results.
    ''' </summary>
    Dim xisbackgroundbusy As Boolean = False
    ''' <summary>
    ''' Keyword and date range are copied here on the UI thread so the worker never reads the
    ''' controls.
    ''' </summary>
    Dim xkeyword As String = String.Empty
    Dim xfromdate As Date
    Dim xtodate As Date
    ''' <summary>
    ''' Counts distinct products (heading rows), not purchase lines; it is the divisor for the
    ''' average label.
    ''' </summary>
    Dim xdatacount As Integer = 0
    ''' <summary>
    ''' Grand total built from the unrounded line amounts, so it can differ slightly from the sum of
    ''' the rounded Amount cells.
    ''' </summary>
    Dim xtotalsale As Decimal = 0.0
    ''' <summary>
    ''' When true, every print, export and email handler returns at once without a message.
    ''' </summary>
    Dim xlimitexceeded As Boolean = False
    Dim xheadertable As DataTable = New DataTable
    Dim xexportfile As String = String.Empty

    ''' <summary>
    ''' Runs the access checks first, then sets a default seven-day range and starts the first
    ''' search.
    ''' </summary>
    Private Sub ItemwisePurchaseSummaryForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        ' The form is closed before the message appears; Exit Sub stops the rest of Load, so no
        ' search starts.
        If AccessControl.IsAdminMode = True Then
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If UserRights.IsAllowed("itemwise_purchase_summary_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If
        ' Default range is seven days back through today, the same range ResetButton and
        ' Last7DaysLabel apply.
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -7)
        ToDatePicker.Value = Now
        xfromdate = FromDatePicker.Value.Date
        xtodate = ToDatePicker.Value.Date
        LoadingImage.Visible = False
        NoRecordsImage.Visible = True
        ResultsGrid.Visible = False
        ' The export columns have to exist before the first FillExportTable call, which comes at
        ' the end of the worker started below.
        CreateExportColumns()
        StartSearch()
    End Sub

    ''' <summary>
    ''' Called only from Load; a second call would throw, because DataTable column names must be
    ''' unique. Column order has to match the argument order in FillExportTable.
    ''' </summary>
    Private Sub CreateExportColumns()
        'Initializing the columns of datatable that will have search data
        xDSpurchasetotal.Columns.Add("Col1", GetType(String))
        xDSpurchasetotal.Columns.Add("Col2", GetType(String))
        xDSpurchasetotal.Columns.Add("Col3", GetType(String))
        xDSpurchasetotal.Columns.Add("Col4", GetType(String))
        xDSpurchasetotal.Columns.Add("Col5", GetType(String))
        xDSpurchasetotal.Columns.Add("Col6", GetType(String))
        xDSpurchasetotal.Columns.Add("Col7", GetType(String))
        xDSpurchasetotal.Columns.Add("Col8", GetType(String))
        xDSpurchasetotal.Columns.Add("Col9", GetType(String))
        xDSpurchasetotal.Columns.Add("Col10", GetType(String))
    End Sub

    ''' <summary>
    ''' UnitPrice and Amount are Decimal so the grid can format them with the en-IN provider; isBold
    ''' marks heading and TOTAL rows, and ItemName is filled only on those rows so DoWork can tell
    ''' whether a product already has a heading. Both helper columns are hidden after binding.
    ''' </summary>
    Private Sub CreateResultsTable()
        'Initializing the columns of datatable that can be exported
        xFinalDS = New DataTable
        xFinalDS.Columns.Add("SNo", GetType(String))
        xFinalDS.Columns.Add("Particulars", GetType(String))
        xFinalDS.Columns.Add("InvoiceNo", GetType(String))
        xFinalDS.Columns.Add("TranDate", GetType(String))
        xFinalDS.Columns.Add("Qty", GetType(String))
        xFinalDS.Columns.Add("UnitPrice", GetType(Decimal))
        xFinalDS.Columns.Add("Discount", GetType(String))
        xFinalDS.Columns.Add("Tax", GetType(String))
        xFinalDS.Columns.Add("Cess", GetType(String))
        xFinalDS.Columns.Add("Amount", GetType(Decimal))
        xFinalDS.Columns.Add("isBold", GetType(Boolean))
        xFinalDS.Columns.Add("ItemName", GetType(String))
    End Sub

    Private Sub StartSearch()
        ' RunWorkerAsync throws if the worker is still running, so a second search is refused here
        ' instead.
        If ReportWorker.IsBusy Then
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            TotalLabel.Text = xcurrencysymbol + "0.00"
            ItemCountLabel.Text = "Item Count : 0"
            AverageSaleLabel.Text = "Avg. Item Sale : " + xcurrencysymbol + " 0.00"
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ResultsGrid.Visible = False
            ' An empty keyword becomes the pattern "%%" in DoWork, which matches every product
            ' with a non-null name.
            xkeyword = Trim(KeywordTextBox.Text)
            ' The fresh table is created before the worker starts, so DoWork never writes into the
            ' table the grid is still showing.
            CreateResultsTable()
            xfromdate = FromDatePicker.Value.Date
            xtodate = ToDatePicker.Value.Date
            ReportWorker.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Runs on a background thread: loads the matching purchase lines, turns them into grouped
    ''' display rows, and finally fills the export table.
    ''' </summary>
    Private Sub ReportWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles ReportWorker.DoWork
        Dim dbget As New SqlCeConnection(xconnectionstring)
        Using dbget
            ' Lines are tied to their purchase by the WHERE condition on PurchaseTranId. The LIKE
            ' test on PM.ProductName also drops lines with no matching product, since a null name
            ' never matches. Ordering by PM.Id keeps all lines of one product together, which the
            ' grouping loop below depends on.
            Dim dbselect As New SqlCeCommand("SELECT P.Id, P.PurchaseId, P.PBillNo, P.PurchaseDate, S.CompanyName, S.ContactNo, PM.ProductName, PP.Qty, PP.PurchasePrice, PP.Discount, PP.TotalPrice, PP.IGSTRate, PP.CessRate, PP.PriceBeforeDiscount from PurchaseParticulars PP LEFT OUTER JOIN ProductMaster PM ON PP.ProductId = PM.Id, ProductPurchases P LEFT OUTER JOIN SupplierRegister S ON P.SupplierId = S.Id WHERE P.Deleted = 0 and PP.Deleted = 0 and P.Id = PP.PurchaseTranId and P.PurchaseDate >= @FromDate and P.PurchaseDate <= @ToDate and PM.ProductName like @SearchKeyword Order By PM.Id ASC", dbget)
            Using dbselect
                With dbselect
                    ' The keyword is wrapped in wildcards, so "rice" matches any product name
                    ' containing it.
                    .Parameters.AddWithValue("SearchKeyword", "%" & xkeyword & "%")
                    ' Both dates carry no time of day, as truncated in StartSearch.
                    .Parameters.AddWithValue("FromDate", xfromdate)
                    .Parameters.AddWithValue("ToDate", xtodate)
                End With
                Dim selectda As New SqlCeDataAdapter(dbselect)
                Using selectda
                    xDSpurchase = New DataTable
                    selectda.Fill(xDSpurchase)
                End Using
            End Using
        End Using
        ' Totals and counters start from zero on every run, because these fields outlive a single
        ' search.
        xFinalDS.Clear()
        xtotalsale = 0
        xdatacount = 0
        ' Serial number for the next product heading; any value other than 1 also means a previous
        ' group is still open and needs its TOTAL row.
        Dim xsno As Integer = 1
        Dim xqty As Decimal = 0
        Dim xamt As Decimal = 0
        Dim xdiscountprcntg As String = String.Empty
        Dim xtaxprcntg As String = String.Empty
        Dim xcessprcntg As String = String.Empty
        Dim xtaxamt As Decimal = 0
        Dim xtaxableamt As Decimal = 0
        Dim xitemqty As Decimal = 0
        Dim xitemamt As Decimal = 0
        ' Counts down once per line so the TOTAL row of the last product can be added after the
        ' final line.
        Dim xrowsleft As Integer = xDSpurchase.Rows.Count
        Dim xtaxdisplay As String = String.Empty
        Dim xcessdisplay As String = String.Empty
        Dim xdiscountdisplay As String = String.Empty
        Dim xparticulars As String = String.Empty
        For Each dr As DataRow In xDSpurchase.Rows
            xqty = 0
            xamt = 0
            xdiscountprcntg = String.Empty
            xtaxprcntg = String.Empty
            xcessprcntg = String.Empty
            xtaxamt = 0
            xtaxableamt = 0
            ' Looks for an existing row tagged with this product name, with single quotes doubled
            ' for the filter expression. When nothing matches, FirstOrDefault yields Nothing and
            ' IndexOf gives a negative index, which marks the first line of a new product.
            If xFinalDS.Rows.IndexOf(xFinalDS.Select(String.Format("ItemName = '{0}'", dr("ProductName").Replace("'", "''"))).FirstOrDefault) < 0 Then
                'First purchase line of a new item: close the previous item and add the item heading
                If xsno <> 1 Then
                    ' Closes the previous product with its quantity and amount totals, then resets
                    ' the accumulators for the new product.
                    xFinalDS.Rows.Add(String.Empty, "TOTAL", String.Empty, String.Empty, AppUtilities.FormatAmount(xitemqty), Nothing, String.Empty, String.Empty, String.Empty, xitemamt, True, dr("ProductName"))
                    xitemamt = 0
                    xitemqty = 0
                End If
                ' Heading row: a non-empty SNo is what CellFormatting and FillExportTable use to
                ' recognise headings.
                xFinalDS.Rows.Add(xsno, dr("ProductName"), String.Empty, String.Empty, String.Empty, Nothing, String.Empty, String.Empty, String.Empty, Nothing, True, dr("ProductName"))
                xsno = xsno + 1
                xdatacount = xdatacount + 1
                ' Val reads the leading number of the text, so a null field (empty text) counts as
                ' 0.
                xqty = Val(dr("Qty").ToString)
                xdiscountprcntg = CStr(Val(dr("Discount").ToString))
                xtaxprcntg = CStr(Val(dr("IGSTRate").ToString))
                xcessprcntg = CStr(Val(dr("CessRate").ToString))
                ' Without a pre-discount price the stored PurchasePrice is used as it is and no
                ' discount is taken off.
                If dr("PriceBeforeDiscount") Is System.DBNull.Value Then
                    xamt = Val(dr("PurchasePrice").ToString)
                Else
                    xamt = Val(dr("PriceBeforeDiscount").ToString)
                    ' xtaxamt briefly holds the discount amount here before it is reused for tax
                    ' and cess.
                    xtaxamt = System.Convert.ToDouble(xamt) * Val(xdiscountprcntg) / 100
                    xamt = xamt - xtaxamt
                End If
                ' Example: pre-discount price 100, discount 10, IGST 18, cess 2, quantity 3 gives
                ' 90 after discount, plus 16.20 tax is 106.20, plus 1.80 cess is 108, and 108 × 3
                ' = 324.
                xtaxableamt = xamt
                xtaxamt = System.Convert.ToDouble(xamt) * Val(xtaxprcntg) / 100
                xamt = xamt + xtaxamt
                ' Cess is taken on the taxable amount kept in xtaxableamt, not on the amount that
                ' already includes tax.
                xtaxamt = System.Convert.ToDouble(xtaxableamt) * Val(xcessprcntg) / 100
                xamt = xamt + xtaxamt
                'Multiply the purchase qty and item price to get amount
                xamt = xamt * xqty
                ' The first line of a product starts the running quantity and amount for that
                ' product.
                xitemqty = xqty
                xitemamt = xamt
                xtotalsale = xtotalsale + xamt
            Else
                ' Same pricing as in the first-line branch; only the accumulation differs, adding
                ' to the running product totals.
                xqty = Val(dr("Qty").ToString)
                xdiscountprcntg = CStr(Val(dr("Discount").ToString))
                xtaxprcntg = CStr(Val(dr("IGSTRate").ToString))
                xcessprcntg = CStr(Val(dr("CessRate").ToString))
                If dr("PriceBeforeDiscount") Is System.DBNull.Value Then
                    xamt = Val(dr("PurchasePrice").ToString)
                Else
                    xamt = Val(dr("PriceBeforeDiscount").ToString)
                    xtaxamt = System.Convert.ToDouble(xamt) * Val(xdiscountprcntg) / 100
                    xamt = xamt - xtaxamt
                End If
                xtaxableamt = xamt
                xtaxamt = System.Convert.ToDouble(xamt) * Val(xtaxprcntg) / 100
                xamt = xamt + xtaxamt
                xtaxamt = System.Convert.ToDouble(xtaxableamt) * Val(xcessprcntg) / 100
                xamt = xamt + xtaxamt
                'Multiply the purchase qty and item price to get amount
                xamt = xamt * xqty
                xitemqty = xitemqty + xqty
                xitemamt = xitemamt + xamt
                xtotalsale = xtotalsale + xamt
            End If
            ' A null or empty rate gives a blank cell; any other value is shown with a percent
            ' sign, so 18 becomes "18%". Tax and discount below follow the same rule.
            If dr("CessRate") IsNot System.DBNull.Value Then
                If dr("CessRate") = "" Then
                    xcessdisplay = String.Empty
                Else
                    xcessdisplay = dr("CessRate").ToString + "%"
                End If
            Else
                xcessdisplay = String.Empty
            End If
            If dr("IGSTRate") IsNot System.DBNull.Value Then
                If dr("IGSTRate") = "" Then
                    xtaxdisplay = String.Empty
                Else
                    xtaxdisplay = dr("IGSTRate").ToString + "%"
                End If
            Else
                xtaxdisplay = String.Empty
            End If
            If dr("Discount") IsNot System.DBNull.Value Then
                If dr("Discount") = "" Then
                    xdiscountdisplay = String.Empty
                Else
                    xdiscountdisplay = dr("Discount").ToString + "%"
                End If
            Else
                xdiscountdisplay = String.Empty
            End If
            ' Purchase Id 12 with bill number 4471 gives "12 (No.: 4471)"; without a bill number
            ' only the Id is kept. This text goes into the InvoiceNo column, and the supplier name
            ' goes into Particulars.
            xparticulars = dr("PurchaseId").ToString
            If dr("PBillNo") IsNot System.DBNull.Value Then
                If dr("PBillNo").ToString <> "" Then
                    xparticulars = xparticulars & " (No.: " & dr("PBillNo") & ")"
                End If
            End If
            ' The unit price shown is whichever price the amount was based on; the amount cell is
            ' rounded to two places.
            If dr("PriceBeforeDiscount") Is System.DBNull.Value Then
                xFinalDS.Rows.Add(String.Empty, dr("CompanyName").ToString, xparticulars, Format(dr("PurchaseDate"), "dd-MMM-yy"), dr("Qty").ToString, dr("PurchasePrice").ToString, xdiscountdisplay, xtaxdisplay, xcessdisplay, Math.Round(xamt, 2), False, String.Empty)
            Else
                xFinalDS.Rows.Add(String.Empty, dr("CompanyName").ToString, xparticulars, Format(dr("PurchaseDate"), "dd-MMM-yy"), dr("Qty").ToString, dr("PriceBeforeDiscount").ToString, xdiscountdisplay, xtaxdisplay, xcessdisplay, Math.Round(xamt, 2), False, String.Empty)
            End If
            xrowsleft = xrowsleft - 1
            ' After the last line the final product gets its TOTAL row; with no lines the loop
            ' never runs and no rows are added.
            If xrowsleft = 0 Then
                xFinalDS.Rows.Add(String.Empty, "TOTAL", String.Empty, String.Empty, AppUtilities.FormatAmount(xitemqty), Nothing, String.Empty, String.Empty, String.Empty, xitemamt, True, dr("ProductName"))
            End If
        Next
        ' Runs on the worker thread once xFinalDS is complete, so the export copy always matches
        ' the rows being shown.
        FillExportTable()
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork finishes, whether or not a close was asked for.
    ''' </summary>
    Private Sub ReportWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles ReportWorker.RunWorkerCompleted
        ' FormClosing cancelled the earlier close; closing again now goes through, because the
        ' worker is no longer busy.
        If xisbackgroundbusy = True Then
            Me.Close()
            xisbackgroundbusy = False
            Exit Sub
        End If
        LoadingImage.Visible = False
        ' Columns 5 and 9 are UnitPrice and Amount, the two Decimal columns, so they get Indian
        ' digit grouping.
        ResultsGrid.Columns(5).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ResultsGrid.Columns(9).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ResultsGrid.RowTemplate.Height = 30
        ResultsGrid.DataSource = xFinalDS
        ResultsGrid.ClearSelection()
        ' Hides isBold and ItemName, which only steer formatting and grouping.
        ResultsGrid.Columns(10).Visible = False
        ResultsGrid.Columns(11).Visible = False
        If xDSpurchase.Rows.Count > 0 Then
            NoRecordsImage.Visible = False
            ResultsGrid.Visible = True
        Else
            NoRecordsImage.Visible = True
            ResultsGrid.Visible = False
        End If
        ' en-IN N2 formatting groups digits the Indian way, so 1234567.5 shows as 12,34,567.50.
        TotalLabel.Text = "Total : " + Defaults.CurrencySymbol + " " + xtotalsale.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        ItemCountLabel.Text = "Item Count : " & xdatacount
        If xdatacount > 0 Then
            ' Average per item, not per line: a total of 1000 over 3 items gives 333.33. With zero
            ' items the label keeps the text set in StartSearch.
            Dim xavgsale As Decimal = Math.Round(xtotalsale / xdatacount, 2)
            AverageSaleLabel.Text = "Avg. Item Purchase : " + Defaults.CurrencySymbol + " " + xavgsale.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        End If
    End Sub

    Private Sub SearchButton_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        StartSearch()
    End Sub

    Private Sub ResultsGrid_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles ResultsGrid.CellFormatting
        ' Skips the header row (index -1) and any row index past the end of the table.
        If e.RowIndex < 0 OrElse e.RowIndex > (xFinalDS.Rows.Count - 1) Then
            Return
        End If
        ' The grid row index is used against the table's default view, so grid rows and view rows
        ' are taken to line up one to one.
        Dim datarowview As DataRowView = Me.xFinalDS.DefaultView(e.RowIndex)
        ' Heading rows are shaded; non-heading rows flagged bold are TOTAL rows, whose
        ' particulars, quantity and amount cells turn red.
        If Not (datarowview("SNo") = String.Empty) Then
            Me.ResultsGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = SystemColors.InactiveCaption
            If CBool(datarowview("isBold")) = True Then
                Me.ResultsGrid.Rows(e.RowIndex).DefaultCellStyle.Font = New System.Drawing.Font("Segoe UI", 9, FontStyle.Bold)
            End If
        Else
            Me.ResultsGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.White
            If CBool(datarowview("isBold")) = True Then
                Me.ResultsGrid.Rows(e.RowIndex).DefaultCellStyle.Font = New System.Drawing.Font("Segoe UI", 9, FontStyle.Bold)
                Me.ResultsGrid.Rows(e.RowIndex).Cells(1).Style.ForeColor = Color.Red
                Me.ResultsGrid.Rows(e.RowIndex).Cells(4).Style.ForeColor = Color.Red
                Me.ResultsGrid.Rows(e.RowIndex).Cells(9).Style.ForeColor = Color.Red
            End If
        End If

    End Sub

    ''' <summary>
    ''' Turns each display row into ten text cells: headings keep only serial and name, TOTAL rows
    ''' get a formatted amount, and purchase lines get formatted price and amount.
    ''' </summary>
    Private Sub FillExportTable()
        Dim xsno As String = String.Empty
        Dim xparticulars As String = String.Empty
        Dim xbillno As String = String.Empty
        Dim xdate As String = String.Empty
        Dim xqty As String = String.Empty
        Dim xprice As String = String.Empty
        Dim xdiscountprcntg As String = String.Empty
        Dim xtaxprcntg As String = String.Empty
        Dim xcessprcntg As String = String.Empty
        Dim xamount As String = String.Empty

        ' Clearing keeps the columns made by CreateExportColumns and drops the rows from the
        ' previous search.
        xDSpurchasetotal.Clear()

        ' ToTable gives a copy of the rows in view order, the order the grid shows.
        For Each dr As DataRow In xFinalDS.DefaultView.ToTable.Rows
            xsno = dr("SNo").ToString()
            xparticulars = dr("Particulars").ToString()
            xbillno = dr("InvoiceNo").ToString()
            xdate = dr("TranDate").ToString
            xqty = dr("Qty").ToString()
            ' Heading rows carry a serial number and leave price blank; TOTAL rows are told apart
            ' by their "TOTAL" particulars and also leave price blank.
            If xsno <> String.Empty Then
                xprice = String.Empty
            ElseIf xparticulars <> "TOTAL" Then
                xprice = Val(dr("UnitPrice").ToString()).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            Else
                xprice = String.Empty
            End If
            xdiscountprcntg = dr("Discount").ToString
            xtaxprcntg = dr("Tax").ToString
            xcessprcntg = dr("Cess").ToString
            ' Heading rows have no amount; every other row's Decimal amount is written in en-IN N2
            ' form.
            If xsno <> String.Empty Then
                xamount = String.Empty
            Else
                xamount = Val(dr("Amount").ToString()).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            End If
            xDSpurchasetotal.Rows.Add(xsno, xparticulars, xbillno, xdate, xqty, xprice, xdiscountprcntg, xtaxprcntg, xcessprcntg, xamount)
        Next
    End Sub

    Private Sub TodayLabel_Click(sender As Object, e As EventArgs) Handles TodayLabel.Click
        FromDatePicker.Value = Now
        ToDatePicker.Value = Now
        ' PerformClick goes through StartSearch, so the busy check applies to these shortcuts too.
        SearchButton.PerformClick()
    End Sub

    Private Sub YesterdayLabel_Click(sender As Object, e As EventArgs) Handles YesterdayLabel.Click
        ' Both ends set to yesterday give a single-day range, because StartSearch drops the time
        ' of day.
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)
        ToDatePicker.Value = AppUtilities.AddDaysTo(Now, -1)
        SearchButton.PerformClick()
    End Sub

    Private Sub Last7DaysLabel_Click(sender As Object, e As EventArgs) Handles Last7DaysLabel.Click
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -7)
        ToDatePicker.Value = Now
        SearchButton.PerformClick()
    End Sub

    Private Sub Last30DaysLabel_Click(sender As Object, e As EventArgs) Handles Last30DaysLabel.Click
        ' Thirty days back through today.
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -30)
        ToDatePicker.Value = Now
        SearchButton.PerformClick()
    End Sub

    Private Sub ResetButton_Click(sender As Object, e As EventArgs) Handles ResetButton.Click
        ' Restores the state Load starts with: no keyword and the last seven days.
        KeywordTextBox.Text = ""
        FromDatePicker.Value = AppUtilities.AddDaysTo(Now, -7)
        ToDatePicker.Value = Now
        xfromdate = FromDatePicker.Value.Date
        xtodate = ToDatePicker.Value.Date
        SearchButton.PerformClick()
    End Sub

    Private Sub ItemwisePurchaseSummaryForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form, which goes through FormClosing and its busy check.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A close during a search is cancelled and the form disabled until the worker finishes. DoWork
    ''' never reads CancellationPending, so the run completes in full before RunWorkerCompleted
    ''' closes the form.
    ''' </summary>
    Private Sub ItemwisePurchaseSummaryForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If ReportWorker.IsBusy = True Then
            xisbackgroundbusy = True
            If ReportWorker.IsBusy Then
                ReportWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub

    Private Sub KeywordTextBox_KeyDown(sender As Object, e As KeyEventArgs) Handles KeywordTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Each print, PDF and email handler first checks xlimitexceeded, then asks for confirmation
    ''' with No as the default button, then passes its action name to RenderReport.
    ''' </summary>
    Private Sub PdfExportIcon_Click(sender As Object, e As EventArgs) Handles PdfExportIcon.Click
        If xlimitexceeded = True Then
            Exit Sub
        End If
        If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        RenderReport("EXPORT")
    End Sub

    Private Sub PrintIcon_Click(sender As Object, e As EventArgs) Handles PrintIcon.Click
        If xlimitexceeded = True Then
            Exit Sub
        End If
        If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        RenderReport("PRINT")
    End Sub

    Private Sub EmailIcon_Click(sender As Object, e As EventArgs) Handles EmailIcon.Click
        If xlimitexceeded = True Then
            Exit Sub
        End If
        If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        RenderReport("EMAIL")
    End Sub

    ''' <summary>
    ''' Builds a LocalReport from the header data and the export table and hands it to
    ''' InvoicePrinter2.HandleReportAction with the action name ("EXPORT", "PRINT" or "EMAIL"); the
    ''' status string it returns decides the message.
    ''' </summary>
    Private Sub RenderReport(reportAction As String)
        ' After a search with no results the export table is empty, so nothing is rendered.
        If xDSpurchasetotal.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        xheadertable = BillingData.GetHeaderPrintData("")
        Dim xlocalreport As LocalReport = New LocalReport
        Try
            ' DataSet1 carries the header data and DataSet2 the ten text columns made by
            ' FillExportTable.
            xlocalreport.DataSources.Add(New ReportDataSource("DataSet1", xheadertable))
            xlocalreport.DataSources.Add(New ReportDataSource("DataSet2", xDSpurchasetotal))
            xlocalreport.ReportEmbeddedResource = "BillSoft.rptclientwisesalessummary.rdlc"
            Dim rp1 As New ReportParameter("documentTitle", ("ITEMWISE PURCHASE SUMMARY"))
            Dim rp2 As New ReportParameter("timePeriod", ("From " + Format(xfromdate, "dd-MM-yyyy") + " to " + Format(xtodate, "dd-MM-yyyy")))
            ' Report parameters are matched by name, so the order in this array has no effect.
            Dim mparams() As ReportParameter = {rp2, rp1}
            xlocalreport.SetParameters(mparams)
            Dim xpdfdirectory As String = String.Empty
            xpdfdirectory = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "BillSoft")
            ' The folder under the temp path is deleted and created again on every call, removing
            ' any earlier output before the new file is written.
            If (Not System.IO.Directory.Exists(xpdfdirectory)) Then
                System.IO.Directory.CreateDirectory(xpdfdirectory)
            Else
                System.IO.Directory.Delete(xpdfdirectory, True)
                System.IO.Directory.CreateDirectory(xpdfdirectory)
            End If
            ' Dashes become underscores, so the file name contains dates in dd_MM_yyyy form around
            ' "_to_".
            Dim xfromdatestring As String = Format(xfromdate, "dd-MM-yyyy").Replace("-", "_")
            Dim xtodatestring As String = Format(xtodate, "dd-MM-yyyy").Replace("-", "_")
            Dim xpdffilename As String = "Itemwise_Purchase_Summary_" & xfromdatestring & "_to_" & xtodatestring & ".pdf"
            xexportfile = xpdfdirectory + "\" + xpdffilename
            Dim xpublishpdfstatus As String = InvoicePrinter2.HandleReportAction(reportAction, xpdfdirectory, xpdffilename, xexportfile, xlocalreport, "", "")
            xlocalreport.Dispose()
            Me.Cursor = Cursors.Default
            ' Only a successful export shows a message; a status not listed here shows nothing.
            Select Case xpublishpdfstatus
                Case "SUCCESS"
                    If reportAction = "EXPORT" Then
                        MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Case "INVALID"
                    MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case "FILE IN USE"
                    MessageBox.Show("PDF cannot be exported as file is in use by another process/application!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Select
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the export table to a new worksheet, lets the user pick the file name, saves it and
    ''' opens it with the program Windows has linked to .xlsx files.
    ''' </summary>
    Private Sub ExcelExportIcon_Click(sender As Object, e As EventArgs) Handles ExcelExportIcon.Click
        If xlimitexceeded = True Then
            Exit Sub
        End If
        If xDSpurchasetotal.Rows.Count <= 0 Then
            MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Try
            Dim xpackage As ExcelPackage = New ExcelPackage
            Dim xworksheet As ExcelWorksheet = xpackage.Workbook.Worksheets.Add("Itemwise Purchase Summary")
            ' Loading with headers writes the column names Col1..Col10 into row 1; the cells below
            ' overwrite them with readable headings.
            xworksheet.Cells("A1").LoadFromDataTable(xDSpurchasetotal, True)
            xworksheet.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))
            xworksheet.Column(1).Width = 10
            xworksheet.Column(2).Width = 40
            xworksheet.Column(3).Width = 20
            xworksheet.Column(3).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
            xworksheet.Column(4).Width = 20
            xworksheet.Column(4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Left
            xworksheet.Column(5).Width = 10
            xworksheet.Column(5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
            xworksheet.Column(6).Width = 15
            xworksheet.Column(6).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
            xworksheet.Column(7).Width = 10
            xworksheet.Column(7).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
            xworksheet.Column(8).Width = 10
            xworksheet.Column(8).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
            xworksheet.Column(9).Width = 10
            xworksheet.Column(9).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
            xworksheet.Column(10).Width = 20
            xworksheet.Column(10).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right
            xworksheet.Cells("A1").Value = "S.No."
            xworksheet.Cells("B1").Value = "Particulars"
            xworksheet.Cells("C1").Value = "Bill No."
            xworksheet.Cells("D1").Value = "Date"
            xworksheet.Cells("E1").Value = "Quantity"
            xworksheet.Cells("F1").Value = "Unit Price"
            xworksheet.Cells("G1").Value = "Discount"
            xworksheet.Cells("H1").Value = "Tax"
            xworksheet.Cells("I1").Value = "Cess"
            xworksheet.Cells("J1").Value = "Amount"
            ' The range runs to the last worksheet column, so the whole first row is styled, not
            ' just the ten used cells.
            Dim range1 As ExcelRange = xworksheet.Cells("A1:XFD1")
            range1.Style.Font.Bold = True
            range1.Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
            range1.Style.VerticalAlignment = ExcelVerticalAlignment.Center
            range1.Style.Fill.PatternType = ExcelFillStyle.Solid
            range1.Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)
            Dim SaveFileDialog As New SaveFileDialog()
            Dim xfromdatestring As String = Format(xfromdate, "dd-MM-yyyy").Replace("-", "_")
            Dim xtodatestring As String = Format(xtodate, "dd-MM-yyyy").Replace("-", "_")
            SaveFileDialog.FileName = "Itemwise_Purchase_Summary_" & xfromdatestring & "_to_" & xtodatestring
            SaveFileDialog.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            SaveFileDialog.FilterIndex = 1
            ' If the dialog is cancelled, nothing is written and the package is only disposed.
            If SaveFileDialog.ShowDialog() = DialogResult.OK Then
                Dim file As System.IO.FileStream = System.IO.File.Create(SaveFileDialog.FileName)
                file.Close()
                ' The workbook bytes are produced here and replace the empty file created just
                ' above.
                System.IO.File.WriteAllBytes(SaveFileDialog.FileName, xpackage.GetAsByteArray)
                file.Dispose()
                Me.Cursor = Cursors.Default
                System.Diagnostics.Process.Start(SaveFileDialog.FileName)
            End If
            Me.Cursor = Cursors.Default
            range1.Dispose()
            xworksheet.Dispose()
            xpackage.Dispose()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ItemwisePurchaseSummaryForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' When IsAdminMode is set and the export role is missing, the grid allows only single-cell
        ' selection with clipboard copy off, xlimitexceeded blocks every export path, and tooltips
        ' on the four icons explain why.
        If AccessControl.IsAdminMode = True Then
            If AccessControl.IsRoleValid("report.export") = False Then
                ResultsGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                ResultsGrid.MultiSelect = False
                ResultsGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                xlimitexceeded = True
                ToolTip1.SetToolTip(ExcelExportIcon, "This feature is not available in the Lite Edition.")
                ToolTip1.SetToolTip(PdfExportIcon, "This feature is not available in the Lite Edition.")
                ToolTip1.SetToolTip(EmailIcon, "This feature is not available in the Lite Edition.")
                ToolTip1.SetToolTip(PrintIcon, "This feature is not available in the Lite Edition.")
            End If
        End If
    End Sub
End Class
