' Produces an invoice-by-invoice sales report for a date range and keyword, shows it in a grid,
' and can print it, export it to PDF or Excel, or email it. A search copies the keyword and dates
' into fields on the UI thread, then runs a background worker that queries sale invoices joined to
' their line items. The worker turns those rows into clientdt, the grid's source, as a header row
' per invoice, one row per item and a TOTAL row. When the worker finishes, clientdt is copied into
' the all-string exportdt, which every print, PDF, email and Excel action reads. Closing the form
' while the worker runs is held back with flagcancel until the worker completes.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports System.IO
Imports Microsoft.Reporting.WinForms

Public Class InvoicewiseSaleSummaryForm

    'FORM CONTROL OPERATIONS STARTS FROM HERE
    'GLOBAL VARIABLES DECLARATION BEGINS FROM HERE

    Dim connectionString As String = (BillingData.GetConnectionString())

    Dim connection As New SqlCeConnection(connectionString)
    ''' <summary>
    ''' Currency symbol of the en-IN culture, used only to show zeroed totals while a search is
    ''' running.
    ''' </summary>
    Dim currsymbol As String = CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol
    ''' <summary>
    ''' Grid source, recreated on each search, holding invoice header rows, item rows and TOTAL rows
    ''' in query order.
    ''' </summary>
    Dim clientdt As DataTable
    ''' <summary>
    ''' All-string copy of clientdt with formatted numbers; its columns are added once at load, and
    ''' each completed search refills it.
    ''' </summary>
    Dim exportdt As New DataTable
    ''' <summary>
    ''' Raw rows of the invoice and line-item join, one row per line item, filled by the worker.
    ''' </summary>
    Dim clientstatus As DataTable

    'flag
    Dim flagcancel As Boolean = False
    ''' <summary>
    ''' Trimmed keyword captured on the UI thread so the worker never reads the text box.
    ''' </summary>
    Dim key As String = String.Empty
    ''' <summary>
    ''' Search start date taken from the picker without its time part; also used for report titles
    ''' and file names.
    ''' </summary>
    Dim dtp1 As Date
    Dim dtp2 As Date

    ''' <summary>
    ''' Number of distinct invoices in the last search, used as the divisor for the average.
    ''' </summary>
    Dim invcount As Integer = 0
    ''' <summary>
    ''' Sum of all computed line amounts in the last search, unrounded.
    ''' </summary>
    Dim totalsale As Decimal = 0
    ''' <summary>
    ''' Set when shown in admin mode without the report.export role; while set, print, PDF, email
    ''' and Excel handlers return at once.
    ''' </summary>
    Dim flagexportrpt As Boolean = False
    ''' <summary>
    ''' Header data for the printed report, fetched again before each print or export.
    ''' </summary>
    Dim reportdt As DataTable = New DataTable
    Dim filename_wpath As String = String.Empty

    'GLOBAL VARIABLES DECLARATION ENDS HERE

    'FORM CONTROL OPERATIONS -- FORM LOAD EVENT
    Private Sub form_load(sender As Object, e As EventArgs) Handles MyBase.Load
        'check for lite edition STRTS FROM HERE
        If (AccessControl.IsAdminMode = True) Then
            ' In admin mode the form closes before the icon, rights check or first search run.
            Me.Close()
            MessageBox.Show("This feature is not available in the Lite Edition. Upgrade to access this feature and enjoy additional benefits.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        'check for lite edition ENDS HERE

        Me.Icon = Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        'CHECKING USER RIGHTS BEGINS FROM HERE
        If UserRights.IsAllowed("invoicewise_sale_summary_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If
        'CHECKING USER RIGHTS ENDS HERE

        FromPicker.Value = AppUtilities.AddDaysTo(Now, -7)
        UpToPicker.Value = Now

        dtp1 = FromPicker.Value.Date
        dtp2 = UpToPicker.Value.Date

        'INITIAL RECORD SET
        LoadingImage.Visible = False
        NoRecordsImage.Visible = True
        ResultsGrid.Visible = False

        ' Must run only once per form, because adding the same column names to exportdt a second
        ' time throws.
        buildexportdt()
        ' Runs the first search straight away, so the form opens with results.
        BackgroundWorkerStart()

    End Sub

    'METHOD TO BUILD EXPORT DT STARTS FROM HERE
    Private Sub buildexportdt()
        exportdt.Columns.Add("Col1", GetType(System.String))
        exportdt.Columns.Add("Col2", GetType(System.String))
        exportdt.Columns.Add("Col3", GetType(System.String))
        exportdt.Columns.Add("Col4", GetType(System.String))
        exportdt.Columns.Add("Col5", GetType(System.String))
        exportdt.Columns.Add("Col6", GetType(System.String))
        exportdt.Columns.Add("Col7", GetType(System.String))
        exportdt.Columns.Add("Col8", GetType(System.String))

    End Sub
    'METHOD TO BUILD EXPORT DT ENDS HERE

    'METHOD TO BUILD CLIENT DT STARTS FROM HERE
    Private Sub buildclientdt()
        clientdt = New DataTable
        clientdt.Columns.Add("SNo", GetType(System.String))
        clientdt.Columns.Add("Particulars", GetType(System.String))
        clientdt.Columns.Add("Qty", GetType(System.String))
        clientdt.Columns.Add("UnitPrice", GetType(System.Decimal))
        clientdt.Columns.Add("Discount", GetType(System.String))
        clientdt.Columns.Add("Tax", GetType(System.String))
        clientdt.Columns.Add("Cess", GetType(System.String))
        clientdt.Columns.Add("Amount", GetType(System.Decimal))
        clientdt.Columns.Add("isBold", GetType(System.Boolean))
        clientdt.Columns.Add("TranId", GetType(System.String))

    End Sub
    'METHOD TO BUILD CLIENT DT ENDS HERE

    'BACKGROUND WORKER START STARTS FROM HERE
    Private Sub BackgroundWorkerStart()
        ' Refuses a new search while one is running, because the worker shares clientdt,
        ' clientstatus and the running totals.
        If SearchWorker.IsBusy <> True Then

            'INITIAL RECORD SET
            TotalLabel.Text = currsymbol + "0.00"
            ClientCountLabel.Text = "Invoice Count : 0"
            AvgSaleLabel.Text = "Avg. Invoice Sale : " + currsymbol + " 0.00"
            LoadingImage.Visible = True
            NoRecordsImage.Visible = False
            ResultsGrid.Visible = False
            ' Keyword and dates are copied into fields here, before the worker starts, because the
            ' worker runs off the UI thread.
            key = Trim(KeywordTextBox.Text)
            'BUILDING CLIENT DT
            buildclientdt()

            'INITIAL SETTING OF DTP1 AND DTP2
            dtp1 = FromPicker.Value.Date
            dtp2 = UpToPicker.Value.Date

            ' Control passes to BackgroundSearch_DoWork, then to
            ' BackgroundSearch_RunWorkerCompleted on the UI thread.
            SearchWorker.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    'BACKGROUND WORKER START ENDS HERE

    'BACKGROUND WORKER DO WORK STARTS FROM HERE
    Private Sub BackgroundSearch_DoWork(sender As Object, e As DoWorkEventArgs) Handles SearchWorker.DoWork

        ' Opens its own connection inside the worker, and the Using blocks close it once the
        ' adapter has filled clientstatus.
        Using conn As New SqlCeConnection(connectionString)
            ' Rows come back sorted by invoice Id, so every line of an invoice is contiguous; the
            ' grouping loop below depends on this. Deleted invoices and deleted lines are left
            ' out, and both date bounds are inclusive.
            Using cmd As New SqlCeCommand("SELECT S.Id, S.InvoiceNo, S.TranDate, S.ClientName, S.MobileNo, SP.ItemName, SP.Qty, SP.SalePrice, SP.Discount, SP.Amount, SP.IGSTRate, SP.CessRate, SP.UIQty from SaleInvoices S, SaleInvoiceParticulars SP WHERE S.Deleted = 0 and SP.Deleted = 0 and S.Id = SP.InvTranId and S.TranDate >= @FromDate and S.TranDate <= @ToDate and (S.ClientName like @SearchKeyword OR S.MobileNo like @SearchKeyword OR S.Address like @SearchKeyword OR S.InvoiceNo like @SearchKeyword OR SP.ItemName like @SearchKeyword) Order By S.Id ASC", conn)

                ' The keyword is wrapped in wildcards so a match anywhere in client name, mobile,
                ' address, invoice number or item name qualifies; a blank keyword matches any
                ' non-null value.
                cmd.Parameters.AddWithValue("SearchKeyword", "%" + key + "%")
                cmd.Parameters.AddWithValue("FromDate", dtp1)
                cmd.Parameters.AddWithValue("ToDate", dtp2)

                Dim adapter As New SqlCeDataAdapter(cmd)
                Using (adapter)
                    clientstatus = New DataTable
                    adapter.Fill(clientstatus)
                End Using
            End Using
        End Using

        'STATUS CHANGE RECORDS STARTS FROM HERE
        clientdt.Clear()
        ' Running totals are reset on each search, because they are fields that outlive the
        ' previous run.
        totalsale = 0
        invcount = 0
        'STATUS CHANGE RECORDS ENDS HERE

        Dim sno As Integer = 1
        Dim itemqty As Decimal = 0
        Dim itemuiqty As Decimal = 0
        Dim amount As Decimal = 0
        Dim c3 As String = String.Empty
        Dim c4 As String = String.Empty
        Dim c5 As String = String.Empty
        Dim calcamount As Decimal = 0
        Dim netprice As Decimal = 0
        Dim totalqty As Decimal = 0
        Dim invoiceamount As Decimal = 0

        'ASSESSING TOTAL INVOICE NOS STARTS FROM HERE
        Dim tcount As Integer = clientstatus.Rows.Count
        'ASSESSING TOTAL INVOICE NOS ENDS HERE

        Dim tax As String = String.Empty
        Dim cess As String = String.Empty
        Dim discount As String = String.Empty
        ' Id of the invoice whose lines are being read; a change in this value marks the start of
        ' a new invoice group.
        Dim prevtranid As String = String.Empty

        For Each row As DataRow In clientstatus.Rows

            'INITIALISATIONS
            itemqty = 0
            itemuiqty = 0
            amount = 0
            c3 = String.Empty
            c4 = String.Empty
            c5 = String.Empty
            calcamount = 0
            netprice = 0

            ' New invoice: write the previous invoice's TOTAL, then this invoice's header, then
            ' its first item. Example: invoice A with two items and B with one gives header A,
            ' item, item, TOTAL A, header B, item, TOTAL B.
            If prevtranid <> row("Id").ToString Then

                ' sno is still 1 only for the very first invoice, which has no earlier invoice to
                ' total.
                If sno <> 1 Then
                    'ADDING TOTAL ROW OF PREVIOUS INVOICE
                    clientdt.Rows.Add(String.Empty, "TOTAL", AppUtilities.FormatAmount(totalqty), Nothing, String.Empty, String.Empty, String.Empty, invoiceamount, True, row("Id"))
                    invoiceamount = 0
                    totalqty = 0
                End If

                'ADDING INVOICE HEADER ROW STARTS FROM HERE
                clientdt.Rows.Add(sno, row("InvoiceNo") & "    Date : " & Format(row("TranDate"), "dd-MMM-yy") & "    Client : " & row("ClientName"), String.Empty, Nothing, String.Empty, String.Empty, String.Empty, Nothing, True, row("Id"))
                'ADDING INVOICE HEADER ROW ENDS HERE

                sno = sno + 1
                invcount = invcount + 1
                prevtranid = row("Id").ToString

                itemqty = Val(row("Qty").ToString)

                ' UIQty, when present, is the quantity priced and shown; otherwise Qty is used.
                If IsDBNull(row("UIQty")) = False Then
                    itemuiqty = Val(row("UIQty").ToString)
                Else
                    itemuiqty = itemqty
                End If

                'FETCHING UNIT PRICE AND RATES
                amount = Val(row("SalePrice").ToString)
                c3 = Val(row("Discount").ToString)
                c4 = Val(row("IGSTRate").ToString)
                c5 = Val(row("CessRate").ToString)

                ' The discount comes off the sale price first; tax is added on the discounted
                ' price, and cess is also worked on that discounted price (netprice), not on price
                ' plus tax.
                calcamount = amount * Val(c3) / 100
                amount = amount - calcamount
                netprice = amount

                calcamount = amount * Val(c4) / 100
                amount = amount + calcamount

                calcamount = netprice * Val(c5) / 100
                amount = amount + calcamount

                ' Worked example: price 100, discount 10, IGST 18, cess 12, quantity 2 gives 90,
                ' then 90 + 16.2 = 106.2, then + 10.8 = 117, then 117 × 2 = 234.
                amount = amount * itemuiqty

                ' The first item of an invoice sets the invoice totals rather than adding to them,
                ' because this is where they start again.
                totalqty = itemuiqty
                invoiceamount = amount
                totalsale += amount

                'CESS STARTS FROM HERE
                If IsDBNull(row("CessRate")) = False Then
                    ' The displayed rate is blank when null or empty and otherwise gets a percent
                    ' sign; the numeric value used above is unaffected.
                    If row("CessRate") = "" Then
                        cess = String.Empty
                    Else
                        cess = row("CessRate").ToString + "%"
                    End If
                Else
                    cess = String.Empty
                End If

                'TAX STARTS FROM HERE
                If IsDBNull(row("IGSTRate")) = False Then
                    If row("IGSTRate") = "" Then
                        tax = String.Empty
                    Else
                        tax = row("IGSTRate").ToString + "%"
                    End If
                Else
                    tax = String.Empty
                End If

                'DISCOUNT STARTS FROM HERE
                If IsDBNull(row("Discount")) = False Then
                    If row("Discount") = "" Then
                        discount = String.Empty
                    Else
                        discount = row("Discount").ToString + "%"
                    End If
                Else
                    discount = String.Empty
                End If

                'ADDING INVOICE ROW ITEM ROW STARTS FROM HERE
                clientdt.Rows.Add(String.Empty, row("ItemName").ToString, itemuiqty, row("SalePrice").ToString, discount, tax, cess, Math.Round(amount, 2), False, String.Empty)
                'ADDING INVOICE ROW ITEM ROW ENDS HERE

                tcount = tcount - 1

                ' Only a single-row result can reach zero in this branch, because here the invoice
                ' has just started.
                If tcount = 0 Then
                    'ADDING LAST TOTAL ROW
                    clientdt.Rows.Add(String.Empty, "TOTAL", AppUtilities.FormatAmount(totalqty), Nothing, String.Empty, String.Empty, String.Empty, invoiceamount, True, row("Id"))
                End If

            Else

                ' Later lines of the same invoice follow the same price steps as the first line,
                ' but add to the invoice totals.
                itemqty = Val(row("Qty").ToString)

                If IsDBNull(row("UIQty")) = False Then
                    itemuiqty = Val(row("UIQty").ToString)
                Else
                    itemuiqty = itemqty
                End If

                'FETCHING UNIT PRICE AND RATES
                amount = Val(row("SalePrice").ToString)
                c3 = Val(row("Discount").ToString)
                c4 = Val(row("IGSTRate").ToString)
                c5 = Val(row("CessRate").ToString)

                calcamount = amount * Val(c3) / 100
                amount = amount - calcamount
                netprice = amount

                calcamount = amount * Val(c4) / 100
                amount = amount + calcamount

                calcamount = netprice * Val(c5) / 100
                amount = amount + calcamount

                amount = amount * itemuiqty

                ' Adds to the invoice totals, unlike the first-item branch, which resets them.
                totalqty += itemuiqty
                invoiceamount += amount
                totalsale += amount

                'CESS STARTS FROM HERE
                If IsDBNull(row("CessRate")) = False Then
                    If row("CessRate") = "" Then
                        cess = String.Empty
                    Else
                        cess = row("CessRate").ToString + "%"
                    End If
                Else
                    cess = String.Empty
                End If

                'TAX STARTS FROM HERE
                If IsDBNull(row("IGSTRate")) = False Then
                    If row("IGSTRate") = "" Then
                        tax = String.Empty
                    Else
                        tax = row("IGSTRate").ToString + "%"
                    End If
                Else
                    tax = String.Empty
                End If

                'DISCOUNT STARTS FROM HERE
                If IsDBNull(row("Discount")) = False Then
                    If row("Discount") = "" Then
                        discount = String.Empty
                    Else
                        discount = row("Discount").ToString + "%"
                    End If
                Else
                    discount = String.Empty
                End If

                'ADDING INVOICE ROW ITEM ROW STARTS FROM HERE
                clientdt.Rows.Add(String.Empty, row("ItemName").ToString, itemuiqty, row("SalePrice").ToString, discount, tax, cess, Math.Round(amount, 2), False, String.Empty)
                'ADDING INVOICE ROW ITEM ROW ENDS HERE

                tcount = tcount - 1

                ' The final row of the whole result closes the last open invoice with its TOTAL
                ' row.
                If tcount = 0 Then
                    'ADDING LAST TOTAL ROW
                    clientdt.Rows.Add(String.Empty, "TOTAL", AppUtilities.FormatAmount(totalqty), Nothing, String.Empty, String.Empty, String.Empty, invoiceamount, True, row("ItemName"))
                End If

            End If

        Next

    End Sub
    'BACKGROUND WORKER DO WORK ENDS HERE

    'BACKGROUND WORKER RUN WORKER COMPLETED STARTS FROM HERE
    Private Sub BackgroundSearch_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles SearchWorker.RunWorkerCompleted

        ' Closing was requested during the search; form_closing cancelled that close, and now that
        ' the worker is idle the close can go through.
        If flagcancel = True Then
            'DEALLOCATION SECTION FOR FLAGCANCEL - THIS KEEPS US FREE OF RACE CONDITION HAVOC
            Me.Close()
            flagcancel = False
            Exit Sub
        End If

        LoadingImage.Visible = False

        ' After a failed search exportdt is emptied, so print and export report no data rather
        ' than output an earlier result.
        If e.Error IsNot Nothing Then
            exportdt.Clear()
            NoRecordsImage.Visible = True
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The export table is filled here, on the UI thread, after the worker ends. Print,
        ' PDF, email and Excel therefore always match the grid.
        builddata()

        ' Columns 3 and 7 are the decimal UnitPrice and Amount columns, formatted with the en-IN
        ' culture.
        ResultsGrid.Columns(3).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        ResultsGrid.Columns(7).DefaultCellStyle.FormatProvider = CultureInfo.GetCultureInfo("en-IN")
        'DISPLAYING CLIENT GRID STARTS FROM HERE
        ResultsGrid.RowTemplate.Height = 30
        ' The grid is bound to the new clientdt made for this search; grid indexes line up with
        ' clientdt.DefaultView.
        ResultsGrid.DataSource = clientdt
        ResultsGrid.ClearSelection()


        ' Hides the isBold and TranId columns, which only drive styling.
        ResultsGrid.Columns(8).Visible = False
        ResultsGrid.Columns(9).Visible = False

        ' The empty view depends on the raw query rows, not on clientdt.
        If clientstatus.Rows.Count <= 0 Then
            NoRecordsImage.Visible = True
            ResultsGrid.Visible = False
        Else
            NoRecordsImage.Visible = False
            ResultsGrid.Visible = True
        End If

        'UPDATE SUCCESS AND COUNT OF BALANCE RECORDS
        TotalLabel.Text = "Total : " + Defaults.CurrencySymbol + " " + totalsale.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        ClientCountLabel.Text = "Invoice Count : " & invcount
        ' With no invoices the average label keeps the zero text set when the search started,
        ' which also avoids dividing by zero.
        If invcount > 0 Then
            Dim avg As Decimal = Math.Round(totalsale / invcount, 2)
            AvgSaleLabel.Text = "Avg. Invoice Sale : " + Defaults.CurrencySymbol + " " + avg.ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
        End If
    End Sub
    'BACKGROUND WORKER RUN WORKER COMPLETED ENDS HERE

    'BUTTON CLICK EVENTS STARTS FROM HERE
    Private Sub btnsearch_Click(sender As Object, e As EventArgs) Handles SearchButton.Click
        BackgroundWorkerStart()
    End Sub
    'BUTTON CLICK EVENTS ENDS HERE

    Private Sub datagridview1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles ResultsGrid.CellFormatting
        ' Row indexes are checked against clientdt, because formatting can fire for rows outside
        ' the table's range.
        If e.RowIndex >= 0 Then
            If e.RowIndex <= clientdt.Rows.Count - 1 Then
                ' Reads through DefaultView so the row found matches the grid's current order,
                ' even after the user sorts.
                Dim dataRowView As DataRowView = Me.clientdt.DefaultView.Item(e.RowIndex)
                ' Non-empty SNo means an invoice header and gets the shaded background; empty SNo
                ' with isBold means a TOTAL row, shown with red particulars, quantity and amount.
                If Not dataRowView("SNo") = String.Empty Then
                    ResultsGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = SystemColors.InactiveCaption
                    If dataRowView("isBold") = True Then
                        ResultsGrid.Rows(e.RowIndex).DefaultCellStyle.Font = New Font("Segoe UI", 9, FontStyle.Bold)
                    End If
                Else
                    ' Rows with an empty SNo are set to white explicitly, because a grid row's
                    ' style stays on it after earlier formatting.
                    ResultsGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.White
                    If dataRowView("isBold") = True Then
                        ResultsGrid.Rows(e.RowIndex).DefaultCellStyle.Font = New Font("Segoe UI", 9, FontStyle.Bold)
                        ResultsGrid.Rows(e.RowIndex).Cells(1).Style.ForeColor = Color.Red
                        ResultsGrid.Rows(e.RowIndex).Cells(2).Style.ForeColor = Color.Red
                        ResultsGrid.Rows(e.RowIndex).Cells(7).Style.ForeColor = Color.Red
                    End If

                End If
            End If
        End If
    End Sub

    'DATA PREPARATION FOR PRINT AND PDF EXPORT STARTS FROM HERE
    Private Sub builddata()
        Dim sno As String = String.Empty
        Dim itemname As String = String.Empty
        Dim qty As String = String.Empty
        Dim unitprice As String = String.Empty
        Dim discount As String = String.Empty
        Dim tax As String = String.Empty
        Dim cess As String = String.Empty
        Dim amount As String = String.Empty

        exportdt.Clear()
        ' Copies from the view, not the table, so exports follow the grid's current sort order.
        For Each row As DataRow In clientdt.DefaultView.ToTable.Rows

            sno = row("SNo").ToString
            itemname = row("Particulars").ToString
            qty = row("Qty").ToString

            'UNIT PRICE STARTS FROM HERE
            If sno <> String.Empty Then
                unitprice = String.Empty
            Else
                If itemname <> "TOTAL" Then
                    unitprice = Val(row("UnitPrice").ToString).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
                Else
                    unitprice = String.Empty
                End If
            End If
            'UNIT PRICE ENDS HERE

            'DISCOUNT STARTS FROM HERE
            discount = row("Discount").ToString

            'TAX STARTS FROM HERE
            tax = row("Tax").ToString

            'CESS STARTS FROM HERE
            cess = row("Cess").ToString

            'AMOUNT STARTS FROM HERE
            If sno <> String.Empty Then
                amount = String.Empty
            Else
                amount = Val(row("Amount").ToString).ToString("N2", CultureInfo.GetCultureInfo("en-IN"))
            End If

            exportdt.Rows.Add(sno, itemname, qty, unitprice, discount, tax, cess, amount)

        Next
    End Sub
    'DATA PREPARATION FOR PRINT AND PDF EXPORT ENDS HERE

    'DTP INITIALISATION STARTS FROM HERE
    Private Sub btntoday_Click(sender As Object, e As EventArgs) Handles TodayLabel.Click
        ' Each quick-range link sets both pickers and then goes through the Search button, so it
        ' follows the same busy check and capture path.
        FromPicker.Value = Now
        UpToPicker.Value = Now
        SearchButton.PerformClick()
    End Sub

    Private Sub btnyesterday_Click(sender As Object, e As EventArgs) Handles YesterdayLabel.Click
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -1)
        UpToPicker.Value = AppUtilities.AddDaysTo(Now, -1)
        SearchButton.PerformClick()
    End Sub

    Private Sub btn7days_Click(sender As Object, e As EventArgs) Handles Last7DaysLabel.Click
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -7)
        UpToPicker.Value = Now
        SearchButton.PerformClick()
    End Sub

    Private Sub btn30days_Click(sender As Object, e As EventArgs) Handles Last30DaysLabel.Click
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -30)
        UpToPicker.Value = Now
        SearchButton.PerformClick()
    End Sub
    'DTP INITIALISATION ENDS HERE

    'RESET LINKS EVENTS FOR SEARCH PANEL AND CLIENT FILTERS STARTS FROM HERE
    Private Sub btnreset_Click(sender As Object, e As EventArgs) Handles ResetButton.Click
        ' Clears the keyword and restores the default seven-day range before searching again.
        KeywordTextBox.Text = ""
        FromPicker.Value = AppUtilities.AddDaysTo(Now, -7)
        UpToPicker.Value = Now
        dtp1 = FromPicker.Value.Date
        dtp2 = UpToPicker.Value.Date
        SearchButton.PerformClick()
    End Sub
    'RESET LINKS EVENTS FOR SEARCH PANEL AND CLIENT FILTERS ENDS HERE

    Private Sub form_keydown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape goes through the normal closing path, so a running search still holds the
            ' close back.
            Me.Close()
            e.Handled = True
        End If
    End Sub


    'FORM CONTROL OPERATIONS - FORM CLOSING EVENT
    Private Sub form_closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' While the worker runs, the close is cancelled and the form disabled; RunWorkerCompleted
        ' sees flagcancel and calls Close again once the worker is idle.
        If SearchWorker.IsBusy = True Then
            flagcancel = True
            If SearchWorker.IsBusy = True Then
                SearchWorker.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If

        End If
    End Sub
    'FORM CONTROL OPERATION - FORM CLOSING EVENT ENDS HERE

    'SEARCH KEYWORD KEY PRESS EVENT STARTS FROM HERE
    Private Sub txtkeyword_KeyDown(sender As Object, e As KeyEventArgs) Handles KeywordTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            SearchButton.PerformClick()
            e.Handled = True
        End If
    End Sub
    'SEARCH KEYWORD KEY PRESS EVENT ENDS HERE

    'EXPORT PRINT EMAIL REPORT EVENTS FOR RESULTS
    Private Sub btnexportpdf_Click(sender As Object, e As EventArgs) Handles PdfButton.Click
        ' Blocked silently when the shown-event setup disabled exports for this user.
        If flagexportrpt = True Then
            Exit Sub
        End If
        If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        buildandprintreport("EXPORT")
    End Sub

    Private Sub btnprint_Click(sender As Object, e As EventArgs) Handles PrintButton.Click
        If flagexportrpt = True Then
            Exit Sub
        End If
        If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        buildandprintreport("PRINT")
    End Sub

    Private Sub btnemail_Click(sender As Object, e As EventArgs) Handles EmailButton.Click
        If flagexportrpt = True Then
            Exit Sub
        End If
        If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        buildandprintreport("EMAIL")
    End Sub

    ''' <summary>
    ''' Shared by print, PDF and email; btype picks the action inside
    ''' InvoicePrinter2.HandleReportAction, and the reply decides which message is shown.
    ''' </summary>
    Private Sub buildandprintreport(ByVal btype As String)

        'CHECK FOR EXPORT DT DATA
        If exportdt.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' DataSet1 carries header data and DataSet2 the report rows; these names must match the
        ' datasets declared in the embedded report definition.
        reportdt = BillingData.GetHeaderPrintData("")
        Dim myreport As New Microsoft.Reporting.WinForms.LocalReport

        Try

            'ADDING DATASOURCE
            myreport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet1", reportdt))
            myreport.DataSources.Add(New Microsoft.Reporting.WinForms.ReportDataSource("DataSet2", exportdt))

            myreport.ReportEmbeddedResource = "ZalvoVia.rptinvoicewisesalessummary.rdlc"

            'Setting Report Parameters
            Dim param2 As ReportParameter = New ReportParameter("documentTitle", "INVOICEWISE SALE SUMMARY")
            ' The period shown in the report comes from the captured search dates, not the current
            ' picker values, so it matches the data even if the pickers changed afterwards.
            Dim param1 As ReportParameter = New ReportParameter("timePeriod", "From " + Format(dtp1, "dd-MM-yyyy") + " to " + Format(dtp2, "dd-MM-yyyy"))
            Dim Parameters() As ReportParameter = {param1, param2}
            myreport.SetParameters(Parameters)

            Dim tem = String.Empty
            tem = Path.Combine(Path.GetTempPath, "ZalvoVia")

            ' The temporary folder is deleted and created again on each run, which removes files
            ' left by earlier reports.
            If Not Directory.Exists(tem) Then
                Directory.CreateDirectory(tem)
            Else
                Directory.Delete(tem, True)
                Directory.CreateDirectory(tem)
            End If

            ' Dates become dd_MM_yyyy in file names, because underscores replace the hyphens.
            Dim sf_dtp1 As String = Format(dtp1, "dd-MM-yyyy").Replace("-", "_")
            Dim sf_dtp2 As String = Format(dtp2, "dd-MM-yyyy").Replace("-", "_")

            Dim filename = "Invoicewise_Sale_Summary_" + sf_dtp1 + "_to_" + sf_dtp2 + ".pdf"
            filename_wpath = tem + "\" + filename

            Dim perr As String = InvoicePrinter2.HandleReportAction(btype, tem, filename, filename_wpath, myreport, "", "")

            myreport.Dispose()

            Me.Cursor = Cursors.Default
            ' Only a PDF export reports success; print and email stay quiet on success, and return
            ' values other than these three show nothing.
            If perr = "SUCCESS" Then
                If btype = "EXPORT" Then
                    MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            ElseIf perr = "INVALID" Then
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf perr = "FILE IN USE" Then
                MessageBox.Show("PDF cannot be exported as file is in use by another process/application!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            ' Disposes the report and restores the cursor on any failure, then shows a generic
            ' message.
            myreport.Dispose()
            Me.Cursor = Cursors.Default
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    'EXCEL EXPORT STARTS FROM HERE
    Private Sub btnexcelexport_Click(sender As Object, e As EventArgs) Handles ExcelButton.Click

        If flagexportrpt = True Then
            Exit Sub
        End If

        'CHECK FOR EXPORT DT DATA
        If exportdt.Rows.Count <= 0 Then
            MessageBox.Show("No data available for export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' Builds the workbook in memory with the OfficeOpenXml package and writes it to disk only
        ' if the user picks a file.
        Dim excelfile As New OfficeOpenXml.ExcelPackage
        Try


            Dim newsheet As OfficeOpenXml.ExcelWorksheet

            newsheet = excelfile.Workbook.Worksheets.Add("Invoicewise Sale Summary")
            'EXPORT DATATABLE DATA IN SHEET 1
            newsheet.Cells("A1").LoadFromDataTable(exportdt, True)

            newsheet.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))

            'EXCEL EXPORT FOR SHEET 1 STARTS FROM HERE
            newsheet.Column(1).Width = 10
            newsheet.Column(2).Width = 60
            newsheet.Column(3).Width = 15
            newsheet.Column(3).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left

            newsheet.Column(4).Width = 15
            newsheet.Column(4).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left

            newsheet.Column(5).Width = 10
            newsheet.Column(5).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right

            newsheet.Column(6).Width = 10
            newsheet.Column(6).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right

            newsheet.Column(7).Width = 10
            newsheet.Column(7).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right

            newsheet.Column(8).Width = 20
            newsheet.Column(8).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Right

            newsheet.Cells("A1").Value = "S.No."

            newsheet.Cells("B1").Value = "Particulars"

            newsheet.Cells("C1").Value = "Quantity"

            newsheet.Cells("D1").Value = "Unit Price"

            newsheet.Cells("E1").Value = "Discount"

            newsheet.Cells("F1").Value = "Tax"

            newsheet.Cells("G1").Value = "Cess"

            newsheet.Cells("H1").Value = "Amount"

            ' The header style covers the entire first row, to the last column of the sheet.
            With newsheet.Cells("A1:XFD1")
                .Style.Font.Bold = True
                .Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Center
                .Style.VerticalAlignment = OfficeOpenXml.Style.ExcelVerticalAlignment.Center
                .Style.Fill.PatternType = OfficeOpenXml.Style.ExcelFillStyle.Solid
                .Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)

                Dim sfd As New SaveFileDialog

                Dim sf_dtp1 As String = Format(dtp1, "dd-MM-yyyy").Replace("-", "_")
                Dim sf_dtp2 As String = Format(dtp2, "dd-MM-yyyy").Replace("-", "_")

                sfd.FileName = "Invoicewise_Sale_Summary_" + sf_dtp1 + "_to_" + sf_dtp2
                sfd.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                sfd.FilterIndex = 1

                If sfd.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    ' The file is created and closed first, then overwritten in full with the
                    ' workbook bytes.
                    Dim ms As IO.FileStream = File.Create(sfd.FileName)
                    ms.Close()

                    File.WriteAllBytes(sfd.FileName, excelfile.GetAsByteArray)
                    ms.Dispose()
                    Me.Cursor = Cursors.Default
                    ' Opens the saved file in whatever application is associated with its
                    ' extension.
                    Process.Start(sfd.FileName)
                End If
                Me.Cursor = Cursors.Default
                'DISPOSE EXCEL OBJECTS AND STUFF
                .Dispose()

                newsheet.Dispose()
                'EXCEL FILE GENERATION COMPLETE    
            End With
            excelfile.Dispose()

        Catch ex As Exception
            ' Any failure while building or saving disposes the package and shows the generic
            ' error message.
            excelfile.Dispose()
            Me.Cursor = Cursors.Default
            MessageBox.Show(InvoicePrinter2._genericErrorMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub qform_shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' In admin mode without the report.export role, this blocks row selection, multi-select
        ' and clipboard copy, and sets flagexportrpt so all four export buttons do nothing.
        If (AccessControl.IsAdminMode = True) Then
            If AccessControl.IsRoleValid("report.export") = False Then
                ResultsGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
                ResultsGrid.MultiSelect = False
                ResultsGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                flagexportrpt = True

                ToolTipProvider.SetToolTip(ExcelButton, "This feature is not available in the Lite Edition.")
                ToolTipProvider.SetToolTip(PdfButton, "This feature is not available in the Lite Edition.")
                ToolTipProvider.SetToolTip(EmailButton, "This feature is not available in the Lite Edition.")
                ToolTipProvider.SetToolTip(PrintButton, "This feature is not available in the Lite Edition.")
            End If
        End If
    End Sub

End Class
