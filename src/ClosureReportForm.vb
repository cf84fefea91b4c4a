' Reports restaurant sales and payment totals over a date range, shown on screen and printable as
' a receipt-width PDF. Load, Search, Reset and the quick-date buttons all copy the picker dates
' into FromDate and ToDate and start BackgroundSearch. DoWork runs the queries and fills the
' form-level totals and tables off the UI thread. RunWorkerCompleted then binds the grid and
' writes the labels, so those fields must not be read before it fires. Printing renders the last
' search's tblcompany and tblitems into an RDLC report and sends the PDF to the POS printer.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports DevExpress.XtraPdfViewer
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Closure report form. A search reads sale lines for the chosen dates on a background worker,
''' merges them into tblmerged for the grid, and fills the summary tables used for the 72 mm printout.
''' </summary>
Public Class ClosureReportForm
    Dim ConnectionString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Used only by pricingdetails. DoWork opens its own local connection under the same name.
    ''' </summary>
    Dim con As New SqlCeConnection(ConnectionString)
    Dim CurrencySymbol As String = System.Globalization.CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol
    ''' <summary>
    ''' Date-only values set on the UI thread just before RunWorkerAsync and read by the worker.
    ''' Every query widens them by one day either side.
    ''' </summary>
    Dim FromDate, ToDate As DateTime
    Dim tbl As DataTable
    Dim tblmerged As New DataTable
    ''' <summary>
    ''' Set by fn_FormClosing when a close arrives mid-search. RunWorkerCompleted then closes the
    ''' form instead of showing results.
    ''' </summary>
    Dim blnExit As Boolean = False
    Dim tblcompany, tblitems As New DataTable

    ''' <summary>
    ''' These totals are written by DoWork and pricingdetails on the worker thread and read by
    ''' RunWorkerCompleted on the UI thread. dblrefund holds the RoundOff sum and dbl10amt the
    ''' DiscountAmt sum.
    ''' </summary>
    Dim dblqtydinein, dblqtytakeaway, dbltotalsaledinein, dbltotalsaletakeaway As Decimal
    Dim dbltotalqty, dbltotalsale As Decimal
    Dim dblcgst, dblsgst As Decimal
    Dim dblrefund, dbl10amt As Decimal
    Dim dbltotalcash, dbltotalcard, dbltotalwallet As Decimal

    Dim strcompany As String = String.Empty

    ''' <summary>
    ''' Friend so the caller can set it before showing the form. It is checked only once, in
    ''' fn_load.
    ''' </summary>
    Friend _useDarkTheme As Boolean = False

    ''' <summary>
    ''' Kept for the form's lifetime. btnprint_Click clears its data sources before each render so
    ''' prints do not stack.
    ''' </summary>
    Dim rptclosure As New LocalReport
    Private Sub fn_load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)
        DtpFrom.Value = Now()
        DtpUpto.Value = Now()

        ImageLoading.Visible = False
        ImageNoRecords.Visible = True
        DataGridView1.Visible = False

        LblCgstAmt.Text = "0.00"
        LblTotalQty.Text = "0"
        LblCashAmt.Text = "0.00"
        LblCardAmt.Text = "0.00"
        LblWalletAmt.Text = "0.00"
        LblTotalAmt.Text = " 0.00 "

        ' CreateTables must come first, because the worker adds rows positionally to these
        ' columns. It runs once per form, since adding the same column twice throws.
        Call CreateTables()
        Call LoadReportData()

        If _useDarkTheme Then
            Me.BackColor = Color.DarkGray
            BtnSearch.BackColor = Color.FromArgb(8, 53, 81)
            BtnReset.BackColor = Color.FromArgb(8, 53, 81)
            BtnPrint.BackColor = Color.FromArgb(8, 53, 81)
            BtnCancel.BackColor = Color.Silver
            DataGridView1.DefaultCellStyle.BackColor = Color.Silver
        End If
    End Sub
    Private Sub CreateTables()
        tblmerged.Columns.Add("Id", GetType(Integer))
        tblmerged.Columns.Add("ItemId", GetType(Integer))
        tblmerged.Columns.Add("ItemName", GetType(String))
        ' Qty is a String column, so merging in DoWork parses it with CDec and writes the sum back
        ' as text.
        tblmerged.Columns.Add("Qty", GetType(String))
        tblmerged.Columns.Add("SalePrice", GetType(Decimal))
        tblmerged.Columns.Add("TotalAmount", GetType(Decimal))

        ' One summary row and the item lines for the printout, all as preformatted text. The
        ' column names are the fields the RDLC datasets read.
        tblcompany.Columns.Add("CompanyName", GetType(String))
        tblcompany.Columns.Add("Period", GetType(String))
        tblcompany.Columns.Add("CgstAmt", GetType(String))
        tblcompany.Columns.Add("SgstAmt", GetType(String))
        tblcompany.Columns.Add("DiscountAmt", GetType(String))
        tblcompany.Columns.Add("RoundOffAmt", GetType(String))
        tblcompany.Columns.Add("CashAmt", GetType(String))
        tblcompany.Columns.Add("CardAmt", GetType(String))
        tblcompany.Columns.Add("WalletAmt", GetType(String))
        tblcompany.Columns.Add("TotalAmt", GetType(String))
        tblcompany.Columns.Add("TotalQty", GetType(String))

        tblitems.Columns.Add("ItemName", GetType(String))
        tblitems.Columns.Add("Qty", GetType(String))
        tblitems.Columns.Add("SalePrice", GetType(String))
        tblitems.Columns.Add("Amount", GetType(String))
    End Sub
    Friend Sub LoadReportData()
        ' RunWorkerAsync throws if the worker is still running, so a second request is refused
        ' with a message instead.
        If BackgroundSearch.IsBusy <> True Then
            FromDate = DtpFrom.Value.Date
            ToDate = DtpUpto.Value.Date

            ImageLoading.Visible = True
            ImageNoRecords.Visible = False
            DataGridView1.Visible = False
            ' Unbinds the grid before the worker clears and refills tblmerged on another thread.
            DataGridView1.DataSource = Nothing

            ' Start the asynchronous operation.
            BackgroundSearch.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    Private Sub BackgroundSearch_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundSearch.DoWork
        Dim SQLString As String = String.Empty
        ' Only non-deleted lines of non-deleted invoices that carry a RestroBillType are read.
        ' Newest invoice first fixes the first-seen order used for merging and the printout.
        SQLString = "Select S.Id, SP.ItemId, SP.ItemName, SP.Qty, SP.SalePrice, SP.Amount, S.RestroBillType from SaleInvoiceParticulars SP, SaleInvoices S where S.Id = SP.InvTranId and NOT S.RestroBillType IS NULL and S.Deleted = 0 and SP.Deleted = 0 and "
        SQLString += "S.TranDate > @FromDate and S.TranDate < @ToDate Order By S.Id Desc"
        Using con = New SqlCeConnection(ConnectionString)
            Using cmd = New SqlCeCommand(SQLString, con)
                With cmd.Parameters
                    ' With strict comparisons, the bounds are widened by a day. If From and To are
                    ' both the 10th, the parameters are the 9th and the 11th, and a TranDate
                    ' holding the bare date of the 10th passes both tests, while the 9th and 11th
                    ' fail.
                    .AddWithValue("FromDate", FromDate.AddDays(-1))
                    .AddWithValue("ToDate", ToDate.AddDays(1))
                End With
                Using adp = New SqlCeDataAdapter(cmd)
                    tbl = New DataTable
                    ' Fill opens and closes the connection itself. tbl is replaced on each run and
                    ' later used for the empty check in RunWorkerCompleted.
                    adp.Fill(tbl)
                End Using
            End Using
        End Using

        ' Only the quantity totals are reset here. The money totals are overwritten in
        ' pricingdetails.
        dbltotalqty = 0
        dblqtytakeaway = 0
        dblqtydinein = 0
        Dim intid As Integer = 0
        ' strSrNo and strMonths carry the ItemId and SalePrice text used in the merge filter.
        Dim strSrNo, strMonths As String
        strSrNo = String.Empty
        strMonths = String.Empty

        ' Incremented for every source line, not only for new merged rows. Lines A, A, B give
        ' merged Ids 1 and 3.
        Dim runningno As Integer = 1

        tblmerged.Clear()
        tblmerged.AcceptChanges()

        For Each row As DataRow In tbl.Rows
            strSrNo = row("ItemId").ToString
            strMonths = row("SalePrice").ToString

            ' Matches on item and price together, so the same item sold at 50 and at 60 gives two
            ' merged rows. When nothing matches, FirstOrDefault yields Nothing and IndexOf returns
            ' -1.
            intid = tblmerged.Rows.IndexOf(tblmerged.Select(String.Format("ItemId = {0} and SalePrice = {1}", strSrNo, strMonths)).FirstOrDefault)

            If intid < 0 Then
                ' The first line for an item/price pair becomes a new row. TotalAmount is passed
                ' as en-IN N2 text and stored by the Decimal column.
                tblmerged.Rows.Add(runningno, CInt(strSrNo), row("ItemName").ToString(), row("Qty").ToString(), CDec(row("SalePrice").ToString), CDec(row("Amount").ToString).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")))

            Else
                ' Adds to the existing row. Qty "2" plus a line of 3 is stored back as "5",
                ' because the column is text.
                tblmerged.Rows(intid)("Qty") = CDec(row("Qty").ToString) + CDec(tblmerged.Rows(intid)("Qty"))
                tblmerged.Rows(intid)("TotalAmount") = CDec(row("Amount")) + CDec(tblmerged.Rows(intid)("TotalAmount"))
            End If

            ' Val reads the leading number and yields 0 for text it cannot parse, so a bad
            ' quantity adds nothing rather than throwing.
            dbltotalqty += Val(row("Qty").ToString)

            ' Exact text matches: a line with any other bill type counts in dbltotalqty but in
            ' neither split, so the two splits can sum to less than the total.
            If row("RestroBillType").ToString = "Dine-in" Then
                dblqtydinein += Val(row("Qty").ToString)
            End If

            If row("RestroBillType").ToString = "Take Away" Then
                dblqtytakeaway += Val(row("Qty").ToString)
            End If

            runningno += 1
        Next

        ' Runs here on the worker thread, so its exceptions surface as e.Error in
        ' RunWorkerCompleted.
        Call pricingdetails()

        tblcompany.Rows.Clear()
        tblcompany.AcceptChanges()

        ' Shows the picked dates, not the widened query bounds.
        Dim strdate As String = "Period : " + Format(FromDate, "dd-MM-yy") + " - " + Format(ToDate, "dd-MM-yy")

        ' Values are given in tblcompany's column order. RoundOffAmt is always written as "0.00",
        ' and DiscountAmt comes from dbl10amt.
        tblcompany.Rows.Add(strcompany, strdate, Format(dblcgst, "0.00"), Format(dblsgst, "0.00"), Format(dbl10amt, "0.00"), "0.00", Format(dbltotalcash, "0.00"), Format(dbltotalcard, "0.00"), Format(dbltotalwallet, "0.00"), Format(dbltotalsale, "0.00"), dbltotalqty.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")))

        tblitems.Rows.Clear()
        tblitems.AcceptChanges()

        ' Sorting DefaultView leaves tblmerged.Rows in insertion order. The grid binds to the view and
        ' shows names A to Z. The loop below copies rows for the printout in first-seen order,
        ' which follows S.Id descending.
        tblmerged.DefaultView.Sort = "ItemName ASC"

        For Each row As DataRow In tblmerged.Rows
            ' TotalAmount is copied with the current culture's default Decimal text, not the N2
            ' format used on screen.
            tblitems.Rows.Add(row("ItemName").ToString, row("Qty").ToString, row("SalePrice").ToString, row("TotalAmount").ToString)
        Next
    End Sub

    Private Sub BackgroundSearch_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundSearch.RunWorkerCompleted
        ' Completes a close deferred by fn_FormClosing. The worker is no longer busy, so that
        ' handler now lets the close go through.
        If blnExit = True Then
            Me.Close()
            blnExit = False
            Exit Sub
        End If
        ImageLoading.Visible = False
        ' Any exception from DoWork or pricingdetails ends here. The labels keep the values from
        ' the previous search.
        If e.Error IsNot Nothing Then
            ImageNoRecords.Visible = True
            DataGridView1.Visible = False
            MessageBox.Show(e.Error.Message, "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        DataGridView1.RowTemplate.Height = 35
        ' Bound only after the worker is done. The grid reads DefaultView, so it shows the
        ' ItemName sort set in DoWork.
        DataGridView1.DataSource = tblmerged
        DataGridView1.ClearSelection()

        ' The empty check uses the raw rows in tbl. tblmerged is empty exactly when tbl is.
        If tbl.Rows.Count <= 0 Then
            ImageNoRecords.Visible = True
            DataGridView1.Visible = False
        Else
            ImageNoRecords.Visible = False
            DataGridView1.Visible = True
        End If

        DataGridView1.PerformLayout()

        ' CGST and SGST are shown combined: 45.00 and 45.00 show as "Tax : 90.00".
        LblCgstAmt.Text = "Tax : " + (Val(dblcgst + dblsgst)).ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))

        LblTotalAmt.Text = dbltotalsale.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
        LblCashAmt.Text = dbltotalcash.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
        LblCardAmt.Text = dbltotalcard.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))
        LblWalletAmt.Text = dbltotalwallet.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN"))

        ' en-IN groups digits in lakhs, so 123456.5 shows as "1,23,456.50".
        LblTotalQty.Text = dbltotalqty.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")) + " (Dine-in : " + dblqtydinein.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")) + ", Take Away : " + dblqtytakeaway.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")) + ")"

        LblTotalSales.Text = dbltotalsale.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")) + " (Dine-in : " + dbltotalsaledinein.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")) + ", Take Away : " + dbltotalsaletakeaway.ToString("N2", System.Globalization.CultureInfo.GetCultureInfo("en-IN")) + ")"
    End Sub

    Private Sub pricingdetails()
        ' The field connection is opened and closed around all the queries below, on the worker
        ' thread.
        con.Open()

        Dim reader As SqlCeDataReader

        Dim SQLString As String = String.Empty

        SQLString = "Select GSTCompanyName from HeaderPrintSetup"
        reader = New SqlCeCommand(SQLString, con).ExecuteReader

        ' The name comes from the first HeaderPrintSetup row, else from the first CompanySetup
        ' row. strcompany is never cleared, so a NULL name keeps the previous run's value.
        If reader.Read Then
            If reader("GSTCompanyName") IsNot DBNull.Value Then : strcompany = reader("GSTCompanyName").ToString : End If
        Else
            reader.Close()
            SQLString = "Select CompanyName from CompanySetup"
            reader = New SqlCeCommand(SQLString, con).ExecuteReader

            If reader.Read Then
                If reader("CompanyName") IsNot DBNull.Value Then : strcompany = reader("CompanyName").ToString : End If
            End If
        End If

        reader.Close()

        ' An empty name, or one equal to that exact placeholder text, falls back to CompanySetup
        ' again.
        If strcompany = "" OrElse strcompany = "company name here ..." Then
            SQLString = "Select CompanyName, Address, Phone, Email, GSTIN from CompanySetup"
            reader = New SqlCeCommand(SQLString, con).ExecuteReader
            If reader.Read Then
                If reader("CompanyName") IsNot DBNull.Value Then : strcompany = reader("CompanyName").ToString : End If
            End If

            reader.Close()
        End If

        ' Whole-invoice sums over the same widened window as DoWork. An aggregate over no rows
        ' still returns one row of NULLs, which the checks below turn into 0.
        SQLString = "Select Sum(TotalAmount) as TotalAmount, Sum(CgstAmt) as CgstAmt, Sum(SgstAmt) as SgstAmt, Sum(DiscountAmt) as DiscountAmt, Sum(Roundoff) as RoundOff from SaleInvoices where Deleted = 0 and Not RestroBillType IS NULL and TranDate > @FromDate and TranDate < @ToDate"
        Dim cmd As New SqlCeCommand(SQLString, con)
        With cmd.Parameters
            .AddWithValue("FromDate", FromDate.AddDays(-1))
            .AddWithValue("ToDate", ToDate.AddDays(1))
        End With

        reader = cmd.ExecuteReader
        If reader.Read Then
            ' The reader value is an Object assigned straight to a Decimal field, and converted
            ' implicitly.
            If reader("TotalAmount") IsNot DBNull.Value Then : dbltotalsale = reader("TotalAmount") : Else : dbltotalsale = 0 : End If
            If reader("CgstAmt") IsNot DBNull.Value Then : dblcgst = reader("CgstAmt") : Else : dblcgst = 0 : End If
            If reader("SgstAmt") IsNot DBNull.Value Then : dblsgst = reader("SgstAmt") : Else : dblsgst = 0 : End If
            If reader("RoundOff") IsNot DBNull.Value Then : dblrefund = reader("RoundOff") : Else : dblrefund = 0 : End If
            If reader("DiscountAmt") IsNot DBNull.Value Then : dbl10amt = reader("DiscountAmt") : Else : dbl10amt = 0 : End If
        Else
            dbltotalsale = 0
            dblcgst = 0
            dblsgst = 0
            dblrefund = 0
            dbl10amt = 0
        End If
        reader.Close()

        ' The take-away and dine-in sums use the same exact bill-type texts as the quantity split
        ' in DoWork.
        SQLString = "Select Sum(TotalAmount) as TotalAmount from SaleInvoices where Deleted = 0 and RestroBillType = 'Take Away' and Not RestroBillType IS NULL and TranDate > @FromDate and TranDate < @ToDate"
        cmd = New SqlCeCommand(SQLString, con)
        With cmd.Parameters
            .AddWithValue("FromDate", FromDate.AddDays(-1))
            .AddWithValue("ToDate", ToDate.AddDays(1))
        End With

        reader = cmd.ExecuteReader
        If reader.Read Then
            If reader("TotalAmount") IsNot DBNull.Value Then : dbltotalsaletakeaway = reader("TotalAmount") : Else : dbltotalsaletakeaway = 0 : End If
        Else
            dbltotalsaletakeaway = 0
        End If
        reader.Close()

        SQLString = "Select Sum(TotalAmount) as TotalAmount from SaleInvoices where Deleted = 0 and RestroBillType = 'Dine-in' and Not RestroBillType IS NULL and TranDate > @FromDate and TranDate < @ToDate"
        cmd = New SqlCeCommand(SQLString, con)
        With cmd.Parameters
            .AddWithValue("FromDate", FromDate.AddDays(-1))
            .AddWithValue("ToDate", ToDate.AddDays(1))
        End With

        reader = cmd.ExecuteReader
        If reader.Read Then
            If reader("TotalAmount") IsNot DBNull.Value Then : dbltotalsaledinein = reader("TotalAmount") : Else : dbltotalsaledinein = 0 : End If
        Else
            dbltotalsaledinein = 0
        End If
        reader.Close()

        ' Payments are joined to their invoices and filtered by invoice date, without the
        ' RestroBillType filter used for the sales sums. The same statement is reused for each
        ' mode through @Type.
        SQLString = "Select Sum(Amount) as TotalAmount from PaymentRegister P, SaleInvoices S where P.Deleted = 0 and S.Deleted = 0 and S.Id = P.InvoiceTranId and S.TranDate > @FromDate and S.TranDate < @ToDate and P.PaymentMode = @Type"
        cmd = New SqlCeCommand(SQLString, con)
        With cmd.Parameters
            .AddWithValue("FromDate", FromDate.AddDays(-1))
            .AddWithValue("ToDate", ToDate.AddDays(1))
            ' Mode texts must match exactly. A payment under any other mode appears in none of the
            ' three payment labels.
            .AddWithValue("Type", "Cash")
        End With

        reader = cmd.ExecuteReader
        If reader.Read Then
            If reader("TotalAmount") IsNot DBNull.Value Then : dbltotalcash = reader("TotalAmount") : Else : dbltotalcash = 0 : End If
        Else
            dbltotalcash = 0
        End If
        reader.Close()

        SQLString = "Select Sum(Amount) as TotalAmount from PaymentRegister P, SaleInvoices S where P.Deleted = 0 and S.Deleted = 0 and S.Id = P.InvoiceTranId and S.TranDate > @FromDate and S.TranDate < @ToDate and P.PaymentMode = @Type"
        cmd = New SqlCeCommand(SQLString, con)
        With cmd.Parameters
            .AddWithValue("FromDate", FromDate.AddDays(-1))
            .AddWithValue("ToDate", ToDate.AddDays(1))
            .AddWithValue("Type", "Card")
        End With

        reader = cmd.ExecuteReader
        If reader.Read Then
            If reader("TotalAmount") IsNot DBNull.Value Then : dbltotalcard = reader("TotalAmount") : Else : dbltotalcard = 0 : End If
        Else
            dbltotalcard = 0
        End If
        reader.Close()

        SQLString = "Select Sum(Amount) as TotalAmount from PaymentRegister P, SaleInvoices S where P.Deleted = 0 and S.Deleted = 0 and S.Id = P.InvoiceTranId and S.TranDate > @FromDate and S.TranDate < @ToDate and P.PaymentMode = @Type"
        cmd = New SqlCeCommand(SQLString, con)
        With cmd.Parameters
            .AddWithValue("FromDate", FromDate.AddDays(-1))
            .AddWithValue("ToDate", ToDate.AddDays(1))
            .AddWithValue("Type", "Mobile Wallet")
        End With

        reader = cmd.ExecuteReader
        If reader.Read Then
            If reader("TotalAmount") IsNot DBNull.Value Then : dbltotalwallet = reader("TotalAmount") : Else : dbltotalwallet = 0 : End If
        Else
            dbltotalwallet = 0
        End If
        reader.Close()

        con.Close()
    End Sub
    ''' <summary>
    ''' Repeats LoadReportData's steps in a different order. Both capture the dates before starting
    ''' the worker.
    ''' </summary>
    Private Sub fn_searchclosurereportbtn(sender As Object, e As EventArgs) Handles BtnSearch.Click
        If BackgroundSearch.IsBusy <> True Then
            ImageLoading.Visible = True
            ImageNoRecords.Visible = False
            DataGridView1.Visible = False
            DataGridView1.DataSource = Nothing

            FromDate = DtpFrom.Value.Date
            ToDate = DtpUpto.Value.Date

            BackgroundSearch.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    Private Sub btnreset_Click(sender As Object, e As EventArgs) Handles BtnReset.Click
        DtpFrom.Value = Now()
        DtpUpto.Value = Now()

        ' LoadReportData reads the pickers again, so these assignments are overwritten there.
        FromDate = DtpFrom.Value.Date
        ToDate = DtpUpto.Value.Date

        Call LoadReportData()
    End Sub
    Private Sub fn_keydown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' This is the form's own KeyDown, which sees keys pressed inside child controls only when
        ' KeyPreview is on.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub
    Private Sub fn_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Cancels this close and disables the form. RunWorkerCompleted closes it again once the
        ' worker finishes.
        If BackgroundSearch.IsBusy Then
            Me.blnExit = True
            ' Notify me that cancellation is pending.
            If (Me.BackgroundSearch.IsBusy) Then
                Me.BackgroundSearch.CancelAsync()
                ' Disable the main form until the background worker finishes cancelling.
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub
    Private Sub btncancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub
    Private Sub btnprint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        Dim msgresult As New DialogResult
        ' Button2 makes No the default, so pressing Enter does not print.
        msgresult = MessageBox.Show("Are you sure to print sale report?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If msgresult = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Prints whatever the last completed search left in tblcompany and tblitems.
        If tblmerged.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If


        Me.Cursor = Cursors.WaitCursor

        rptclosure.DataSources.Clear()
        ' These names must match the dataset names inside the embedded report, or rendering fails.
        rptclosure.DataSources.Add(New ReportDataSource("RestroDayMain", tblcompany))
        rptclosure.DataSources.Add(New ReportDataSource("RestroDayParticulars", tblitems))
        rptclosure.ReportEmbeddedResource = "ZalvoVia.rptrestrodayreport72mm.rdlc"
        Dim bytes As Byte() = rptclosure.Render("PDF")
        Dim ms As New IO.MemoryStream(bytes)

        bytes = Nothing

        ' The viewer is created only to print the PDF stream. It is never shown and is disposed
        ' right after printing.
        Dim PdfViewer As New DevExpress.XtraPdfViewer.PdfViewer()

        PdfViewer.LoadDocument(ms)

        Dim pDialogSettings As System.Drawing.Printing.PrinterSettings = New System.Drawing.Printing.PrinterSettings
        ' Sends the job straight to the POS printer named on DashboardForm, with Fit scaling and
        ' no status dialog.
        pDialogSettings.PrinterName = My.Forms.DashboardForm.PosPrinterName
        Dim printSettings As DevExpress.Pdf.PdfPrinterSettings = New DevExpress.Pdf.PdfPrinterSettings(pDialogSettings)
        printSettings.PageOrientation = DevExpress.Pdf.PdfPrintPageOrientation.Portrait
        printSettings.ScaleMode = DevExpress.Pdf.PdfPrintScaleMode.Fit
        PdfViewer.ShowPrintStatusDialog = False
        PdfViewer.Print(printSettings)

        PdfViewer.Dispose()
        ms.Dispose()

        Me.Cursor = Cursors.Default
    End Sub
    Private Sub lblt_Click(sender As Object, e As EventArgs) Handles BtnToday.Click
        ' LoadReportData drops the time, so both pickers give today.
        DtpFrom.Value = Now()
        DtpUpto.Value = Now()

        Call LoadReportData()
    End Sub
    Private Sub lbly_Click(sender As Object, e As EventArgs) Handles BtnYesterday.Click
        ' Both pickers take AppUtilities.AddDaysTo(Now(), -1), and LoadReportData keeps only their
        ' dates.
        DtpFrom.Value = AppUtilities.AddDaysTo(Now(), -1)
        DtpUpto.Value = AppUtilities.AddDaysTo(Now(), -1)

        Call LoadReportData()
    End Sub
    Private Sub lbl7days_Click(sender As Object, e As EventArgs) Handles Btn7Days.Click
        ' From takes AppUtilities.AddDaysTo(Now(), -7) and Upto today. Both are cut to dates when
        ' the search starts.
        DtpFrom.Value = AppUtilities.AddDaysTo(Now(), -7)
        DtpUpto.Value = Now()

        Call LoadReportData()
    End Sub
    Private Sub lbl30days_Click(sender As Object, e As EventArgs) Handles Btn30days.Click
        ' The same pattern as the 7-day button, with an offset of -30.
        DtpFrom.Value = AppUtilities.AddDaysTo(Now(), -30)
        DtpUpto.Value = Now()

        Call LoadReportData()
    End Sub
End Class
