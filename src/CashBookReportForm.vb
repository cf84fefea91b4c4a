' Builds a cash book for a chosen date range from SQL Server Compact registers: an opening balance
' from every cash row dated before the range, one ledger line per cash movement inside it, and a
' closing balance. LoadReport copies the date pickers into shared fields and starts the
' BackgroundSearch worker. Its DoWork handler fills dt (the grid ledger), dt1 (category totals),
' dt3 (month totals) and dt2 (the ledger under report column names). RunWorkerCompleted then binds
' the grid, sets the summary labels and draws the chart. The chart buttons redraw from dt1 or dt3
' without querying again, and print, PDF, email and Excel export read the tables left by the last
' load unless report_access, set in the Shown handler, blocks them.
Imports Microsoft.Reporting.WinForms
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports System.IO

''' <summary>
''' BackgroundSearch_DoWork runs on a worker thread and every other handler here runs on the UI
''' thread, yet they all share the form-level fields declared below, so a load must finish before
''' those fields are read for display or export.
''' </summary>
Public Class CashBookReportForm

    Private conString As String = BillingData.GetConnectionString()
    ''' <summary>
    ''' Form-level connection object. The queries in DoWork each create and dispose their own
    ''' connection from conString, and that local name shadows this field inside their Using blocks.
    ''' </summary>
    Private conn As New SqlServerCe.SqlCeConnection(conString)
    ''' <summary>
    ''' Currency symbol of the en-IN culture, put in front of the totals label, the three cash-flow
    ''' labels and every chart point label.
    ''' </summary>
    Private Rupees As String = Globalization.CultureInfo.CreateSpecificCulture("en-IN").NumberFormat.CurrencySymbol
    ''' <summary>
    ''' Start of the range, and also the day cursor in DoWork. The day loop moves it forward one day
    ''' at a time until it passes pbook_upto, so after a load it holds the day after the range.
    ''' LoadReport resets it from dtpfrom before every run.
    ''' </summary>
    Dim pbook_from As Date
    Dim pbook_upto As Date
    ''' <summary>
    ''' Copies of the range that DoWork never changes. PrintDataSet and the Excel export use them
    ''' for the report period text and the file names, because pbook_from has already moved past the
    ''' range by the time those run.
    ''' </summary>
    Dim p_DateFrom As Date
    Dim p_DateTo As Date
    ''' <summary>
    ''' Ledger shown in the grid and exported to Excel. Its columns are all strings, so amounts are
    ''' stored already formatted as N2 in en-IN and an empty string marks the unused Debit or Credit
    ''' side of a line.
    ''' </summary>
    Dim dt As New DataTable
    ''' <summary>
    ''' Per-category totals for the whole range (Type, Amount), drawn when chart_option is "1".
    ''' FetchChart2Records pads this table and then replaces it with a sorted copy.
    ''' </summary>
    Dim dt1 As New DataTable
    ''' <summary>
    ''' Twelve net totals, one per calendar month, drawn when chart_option is anything other than
    ''' "1".
    ''' </summary>
    Dim dt3 As New DataTable
    ''' <summary>
    ''' The same lines as dt under the report column names. PrintDataSet passes it to the report as
    ''' DataSet2.
    ''' </summary>
    Dim dt2 As New DataTable
    ''' <summary>
    ''' Set by FormClosing when a close is asked for while the worker runs. RunWorkerCompleted reads
    ''' it, closes the form and clears it again.
    ''' </summary>
    Dim cancelflag As Boolean = False
    ''' <summary>
    ''' Closing balance of the last load, shown with a Cr or Dr suffix. Assigning Nothing to a
    ''' Decimal gives 0, so this field and the other Decimal fields and locals set to Nothing start
    ''' at zero.
    ''' </summary>
    Dim trialbalance As Decimal = Nothing
    ''' <summary>
    ''' Chooses the chart source: "1" draws dt1 category totals, any other value draws dt3 month
    ''' totals. btntop and btnmonth switch it.
    ''' </summary>
    Dim chart_option As String = "1"
    ''' <summary>
    ''' Range-wide cash out and cash in for the Cash Outflow, Cash Inflow and Net Cash Flow labels.
    ''' DoWork resets them and then adds to them.
    ''' </summary>
    Dim totaloutflow As Decimal = Nothing
    Dim totalinflow As Decimal = Nothing
    ''' <summary>
    ''' When True, the print, PDF, email and Excel handlers return at once without a prompt. It is
    ''' False by default and only the Shown handler sets it.
    ''' </summary>
    Dim report_access As Boolean = False
    ''' <summary>
    ''' Company header rows for the printed report, fetched again on each PrintDataSet call.
    ''' </summary>
    Dim dtReport As New DataTable
    Dim pdf_fullpath As String = String.Empty

    ''' <summary>
    ''' Runs once when the form opens: checks the View right, sets the default seven-day range,
    ''' builds the table schemas and starts the first load.
    ''' </summary>
    Private Sub CashBookReportForm_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Me.Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)

        ' Without the View right the form closes before any pickers, tables or queries are
        ' touched, so nothing below runs.
        If UserRights.IsAllowed("cash_book_report", "View") = False Then
            MessageBox.Show(UserRights.AccessDeniedMessage, "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
            Exit Sub
        End If

        ' Set Search Filter Data
        dtpfrom.Value = AppUtilities.AddDaysTo(Now, -7)
        dtpupto.Value = Now
        pbook_from = dtpfrom.Value.Date
        pbook_upto = dtpupto.Value.Date
        p_DateFrom = dtpfrom.Value.Date
        p_DateTo = dtpupto.Value.Date

        ' Set Date Filter
        GroupBoxData.Text = "Cash book from " & Format(pbook_from, "dd-MMM-yyyy") & " to " & Format(pbook_upto, "dd-MMM-yyyy")

        ' Set initial Visible of controls
        ImageLoading.Visible = False
        ImageNoRecords.Visible = True
        DataGridView1.Visible = False

        ' Create Datatable Structure of main report datagrid
        CreatingDT()
        CreatingDT2()
        CreatingDT3()
        CreatingDT4()

        ' Fetch all Records
        LoadReport()
    End Sub
    ''' <summary>
    ''' Column order matters here: every dt.Rows.Add in DoWork passes its values as date,
    ''' description, type, debit, credit. The copy into dt2 and the Excel column formatting also
    ''' follow this order.
    ''' </summary>
    Private Sub CreatingDT()
        dt.Columns.Add("TranDate", GetType(String))
        dt.Columns.Add("Description", GetType(String))
        dt.Columns.Add("Type", GetType(String))
        dt.Columns.Add("Debit", GetType(String))
        dt.Columns.Add("Credit", GetType(String))
    End Sub
    ''' <summary>
    ''' Amount is Decimal so that DefaultView can sort the category totals by number rather than as
    ''' text in FetchChart2Records.
    ''' </summary>
    Private Sub CreatingDT2()
        dt1.Columns.Add("Type", GetType(String))
        dt1.Columns.Add("Amount", GetType(Decimal))
    End Sub
    ''' <summary>
    ''' MonthCount is an Integer so the descending sort in FetchChart2Records orders months 12 down
    ''' to 1 by number rather than as text.
    ''' </summary>
    Private Sub CreatingDT3()
        dt3.Columns.Add("MonthCount", GetType(Integer))
        dt3.Columns.Add("Type", GetType(String))
        dt3.Columns.Add("Amount", GetType(Decimal))
    End Sub
    ''' <summary>
    ''' Same four ledger values as dt under the names passed to the report. The Type column of dt is
    ''' not carried over.
    ''' </summary>
    Private Sub CreatingDT4()
        dt2.Columns.Add("TranDate", GetType(String))
        dt2.Columns.Add("Particulars", GetType(String))
        dt2.Columns.Add("DebitAmt", GetType(String))
        dt2.Columns.Add("CreditAmt", GetType(String))
    End Sub
    ''' <summary>
    ''' Starts a reload unless one is already running. A request made while the worker is busy only
    ''' shows a warning, and it picks up the pickers' values only on a later call.
    ''' </summary>
    Public Sub LoadReport()
        If BackgroundSearch.IsBusy <> True Then
            ' Set Search Filter Data
            pbook_from = dtpfrom.Value.Date
            pbook_upto = dtpupto.Value.Date
            p_DateFrom = dtpfrom.Value.Date
            p_DateTo = dtpupto.Value.Date

            ' Set Date Filter
            GroupBoxData.Text = "Cash book from " & Format(pbook_from, "dd-MMM-yyyy") & " to " & Format(pbook_upto, "dd-MMM-yyyy")

            ' Set initial Visible of controls
            ImageLoading.Visible = True
            ImageNoRecords.Visible = False
            ' Binds the grid to a snapshot so that it is no longer bound to dt while the worker
            ' clears and refills that table. RunWorkerCompleted binds dt itself again afterwards.
            DataGridView1.DataSource = dt.Copy()
            DataGridView1.Visible = False
            ' Start the asynchronous operation.
            BackgroundSearch.RunWorkerAsync()
        Else
            MessageBox.Show("Please wait....application busy in previous command!! Try Again", "Oops", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    ''' <summary>
    ''' Builds all four tables in stages. It first loads the range's cash rows into local tables,
    ''' then sums every cash row dated before pbook_from for the opening balance. Next it walks the
    ''' range day by day writing ledger lines, and then derives category totals, month totals and
    ''' the dt2 copy. It never checks for cancellation, so a close request waits until the whole
    ''' pass ends.
    ''' </summary>
    Private Sub BackgroundSearch_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundSearch.DoWork

        ' The tables are cleared here because the loops below only append rows, so a reload would
        ' otherwise stack a second ledger under the first.
        dt.Clear()
        dt1.Clear()
        dt3.Clear()
        dt2.Clear()

        ' The flow totals are built with += during the day loop and the summary, so they must
        ' start from zero on each run.
        totalinflow = Nothing
        totaloutflow = Nothing

        Try
            ' Opening components. Each one is a sum over cash rows dated before pbook_from, and
            ' each stays 0 when its query matches no rows.
            Dim opening_balance As Decimal = Nothing
            Dim client_receipts As Decimal = Nothing
            Dim supplier_payments As Decimal = Nothing
            Dim supplier_refunds As Decimal = Nothing
            Dim employee_payments As Decimal = Nothing
            Dim expense_payments As Decimal = Nothing
            Dim cash_transfers As Decimal = Nothing
            Dim sale_returns As Decimal = Nothing
            Dim opening_debitadjustments As Decimal = Nothing
            Dim opening_creditadjustments As Decimal = Nothing
            Dim opening_capital As Decimal = Nothing
            Dim opening_otherincome As Decimal = Nothing
            Dim opening_assetsale As Decimal = Nothing
            Dim opening_taxpayments As Decimal = Nothing
            Dim loan_payments As Decimal = Nothing

            Dim payment_mode As String = String.Empty
            Dim SearchString As String = String.Empty

            ' Each detail query turns its date into a 10-character string with CONVERT style 101
            ' (mm/dd/yyyy). This lets the day loop match rows against day_key as plain text and
            ' lets the month chart match on the leading "MM/".
            SearchString = "SELECT CONVERT(NVARCHAR(10), TranDate, 101) AS TranDate, CapitalAcName, TranType, Amount, PayMode, Remarks from CapitalAcRegister WHERE (TranType = 'Capital Introduced' OR TranType = 'Drawings') and TranDate >= @FromDate and TranDate <= @ToDate and PayMode = 'Cash'"
            Dim dtCapitalAcRegister As New DataTable
            ' Each query gets its own connection. DataAdapter.Fill opens a closed connection and
            ' closes it again itself, so these blocks need no Open call, unlike the reader queries
            ' further down.
            Using conn As New SqlServerCe.SqlCeConnection(conString)
                Using cmd As New SqlServerCe.SqlCeCommand(SearchString, conn)
                    cmd.Parameters.AddWithValue("FromDate", pbook_from)
                    cmd.Parameters.AddWithValue("ToDate", pbook_upto)
                    Using da As New SqlServerCe.SqlCeDataAdapter(cmd)
                        da.Fill(dtCapitalAcRegister)
                    End Using
                End Using
            End Using

            ' Cash receipts booked as other income in the range. Each row becomes its own credit
            ' line that shows the income account name.
            SearchString = "SELECT CONVERT(NVARCHAR(10), TranDate, 101) AS TranDate, IncomeAcName, CustomerName, PayMode, Amount, Remarks from OtherIncomeAcRegister WHERE TranDate >= @FromDate and TranDate <= @ToDate and PayMode = 'Cash'"
            Dim dtOtherIncomeAcRegister As New DataTable
            Using conn As New SqlServerCe.SqlCeConnection(conString)
                Using cmd As New SqlServerCe.SqlCeCommand(SearchString, conn)
                    cmd.Parameters.AddWithValue("FromDate", pbook_from)
                    cmd.Parameters.AddWithValue("ToDate", pbook_upto)
                    Using da As New SqlServerCe.SqlCeDataAdapter(cmd)
                        da.Fill(dtOtherIncomeAcRegister)
                    End Using
                End Using
            End Using

            ' All cash asset transactions in the range are fetched, but the day loop and the month
            ' chart only use the rows whose TranType is 'Sale'.
            SearchString = "SELECT CONVERT(NVARCHAR(10), TranDate, 101) AS TranDate, AssetAcName, TranType, FullName, PayMode, Amount from AssetRegister WHERE TranDate >= @FromDate and TranDate <= @ToDate and PayMode = 'Cash'"
            Dim dtAssetRegister As New DataTable
            Using conn As New SqlServerCe.SqlCeConnection(conString)
                Using cmd As New SqlServerCe.SqlCeCommand(SearchString, conn)
                    cmd.Parameters.AddWithValue("FromDate", pbook_from)
                    cmd.Parameters.AddWithValue("ToDate", pbook_upto)
                    Using da As New SqlServerCe.SqlCeDataAdapter(cmd)
                        da.Fill(dtAssetRegister)
                    End Using
                End Using
            End Using

            ' Cash tax payments in the range. Only Amount is used later; the CGST, IGST and SGST
            ' split columns are fetched but not read.
            SearchString = "SELECT CONVERT(NVARCHAR(10), TranDate, 101) AS TranDate, TaxAcName, PayMode, Amount, CGSTAmt, IGSTAmt, SGSTAmt from TaxPayRegister WHERE TranDate >= @FromDate and TranDate <= @ToDate and PayMode = 'Cash'"
            Dim dtTaxPayRegister As New DataTable
            Using conn As New SqlServerCe.SqlCeConnection(conString)
                Using cmd As New SqlServerCe.SqlCeCommand(SearchString, conn)
                    cmd.Parameters.AddWithValue("FromDate", pbook_from)
                    cmd.Parameters.AddWithValue("ToDate", pbook_upto)
                    Using da As New SqlServerCe.SqlCeDataAdapter(cmd)
                        da.Fill(dtTaxPayRegister)
                    End Using
                End Using
            End Using

            ' Loan movements in both directions. 'Opening Balance' and 'Loan Top Up' rows count as
            ' cash coming in, and every other TranType counts as cash going out.
            SearchString = "SELECT CONVERT(NVARCHAR(10), TranDate, 101) AS TranDate, LoanAcName, PayMode, TotalAmt, TranType , Description from LoanAcRegister WHERE TranDate >= @FromDate and TranDate <= @ToDate and PayMode = 'Cash'"
            Dim dtLoanAcRegister As New DataTable
            Using conn As New SqlServerCe.SqlCeConnection(conString)
                Using cmd As New SqlServerCe.SqlCeCommand(SearchString, conn)
                    cmd.Parameters.AddWithValue("FromDate", pbook_from)
                    cmd.Parameters.AddWithValue("ToDate", pbook_upto)
                    Using da As New SqlServerCe.SqlCeDataAdapter(cmd)
                        da.Fill(dtLoanAcRegister)
                    End Using
                End Using
            End Using

            ' Cash payment rows of every AccountType, minus deleted ones. The day loop splits them
            ' by AccountType and by whether ReturnTranId is set, and ReturnTranId is what
            ' separates client receipts from client refunds.
            SearchString = "SELECT CONVERT(NVARCHAR(10), TranDate, 101) AS TranDate, AccountType, Amount, FullName, ReturnTranId, PReturnId, PaymentMode, PaymentRef, Remarks from PaymentRegister WHERE TranDate >= @FromDate and TranDate <= @ToDate and PaymentMode = 'Cash' and Deleted = 0"
            Dim dtPaymentRegister As New DataTable
            Using conn As New SqlServerCe.SqlCeConnection(conString)
                Using cmd As New SqlServerCe.SqlCeCommand(SearchString, conn)
                    cmd.Parameters.AddWithValue("FromDate", pbook_from)
                    cmd.Parameters.AddWithValue("ToDate", pbook_upto)
                    Using da As New SqlServerCe.SqlCeDataAdapter(cmd)
                        da.Fill(dtPaymentRegister)
                    End Using
                End Using
            End Using

            ' Only adjustments posted to the cash account itself (AccountType 'CASH', AccountId
            ' 'Cash'), of both types. Unlike the payment queries, this one has no payment-mode
            ' filter.
            SearchString = "SELECT AdjAmt, Remarks, CONVERT(NVARCHAR(10), AdjDate, 101) AS AdjDate, AdjType from AccountAdjustments WHERE (AdjType = @AdjType1 OR AdjType = @AdjType2) and AccountType = @Type and AccountId = @AccountId and AdjDate >= @FromDate and AdjDate <= @ToDate and Deleted = 0"
            Dim dtAccountAdjustments As New DataTable
            Using conn As New SqlServerCe.SqlCeConnection(conString)
                Using cmd As New SqlServerCe.SqlCeCommand(SearchString, conn)
                    cmd.Parameters.AddWithValue("Type", "CASH")
                    cmd.Parameters.AddWithValue("AccountId", "Cash")
                    cmd.Parameters.AddWithValue("FromDate", pbook_from)
                    cmd.Parameters.AddWithValue("ToDate", pbook_upto)
                    cmd.Parameters.AddWithValue("AdjType1", "Credit Amount")
                    cmd.Parameters.AddWithValue("AdjType2", "Debit Amount")
                    Using da As New SqlServerCe.SqlCeDataAdapter(cmd)
                        da.Fill(dtAccountAdjustments)
                    End Using
                End Using
            End Using

            ' Supplier cash payments joined to SupplierRegister to get the company name. With this
            ' comma join, a payment whose AccountId has no supplier row is dropped. PReturnId
            ' later separates refunds received (set) from payments made (null).
            SearchString = "Select S.CompanyName, P.Amount, P.AccountType, CONVERT(NVARCHAR(10), P.TranDate, 101) AS TranDate, P.PReturnId from PaymentRegister P, SupplierRegister S WHERE S.Id = P.AccountId And P.AccountType = @Type And P.PaymentMode = @Mode And P.TranDate >= @FromDate and P.TranDate <= @ToDate And P.Deleted = 0"
            Dim dtSupplierPayments As New DataTable
            Using conn As New SqlServerCe.SqlCeConnection(conString)
                Using cmd As New SqlServerCe.SqlCeCommand(SearchString, conn)
                    cmd.Parameters.AddWithValue("Type", "SUPPLIER")
                    cmd.Parameters.AddWithValue("Mode", "Cash")
                    cmd.Parameters.AddWithValue("FromDate", pbook_from)
                    cmd.Parameters.AddWithValue("ToDate", pbook_upto)
                    Using da As New SqlServerCe.SqlCeDataAdapter(cmd)
                        da.Fill(dtSupplierPayments)
                    End Using
                End Using
            End Using

            ' Cash expenses joined to ExpenseMaster through ER.Type to get the expense name. An
            ' expense whose Type has no master row is left out of both the ledger and the month
            ' totals.
            SearchString = "SELECT E.ExpenseName, ER.Amount, CONVERT(NVARCHAR(10), ER.TranDate, 101) AS TranDate from ExpenseRegister ER, ExpenseMaster E WHERE E.Id = ER.Type and ER.PayMode = @Mode and ER.TranDate >= @FromDate and ER.TranDate <= @ToDate and ER.Deleted = 0"
            Dim dtExpenseRegister As New DataTable
            Using conn As New SqlServerCe.SqlCeConnection(conString)
                Using cmd As New SqlServerCe.SqlCeCommand(SearchString, conn)
                    cmd.Parameters.AddWithValue("Mode", "Cash")
                    cmd.Parameters.AddWithValue("FromDate", pbook_from)
                    cmd.Parameters.AddWithValue("ToDate", pbook_upto)
                    Using da As New SqlServerCe.SqlCeDataAdapter(cmd)
                        da.Fill(dtExpenseRegister)
                    End Using
                End Using
            End Using

            ' Opening-balance stage. Every query here uses a date strictly before pbook_from, so a
            ' row dated on the first day of the range shows up as a line for that day and not in
            ' the opening balance.
            Try
                ' For Sales opening
                SearchString = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @FromDate and Deleted = 0"
                Using conn As New SqlServerCe.SqlCeConnection(conString)
                    Using cmd As New SqlServerCe.SqlCeCommand(SearchString, conn)
                        cmd.Parameters.AddWithValue("Type", "SALE")
                        cmd.Parameters.AddWithValue("Mode", "Cash")
                        cmd.Parameters.AddWithValue("FromDate", pbook_from)

                        conn.Open()

                        ' A SUM over no rows still returns one row, holding NULL. So DBNull, not
                        ' an empty reader, is what signals "nothing", and the variable then stays
                        ' 0. The same pattern repeats for every opening sum below.
                        Using drr As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader
                            If drr.Read Then
                                If Not drr.Item("Expr1") Is DBNull.Value Then
                                    opening_balance = drr.Item("Expr1")
                                End If
                            Else
                                drr.Close()
                            End If
                        End Using
                    End Using
                End Using

                ' For Sales Return Opening
                SearchString = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @TodayDate and Deleted = 0 and ReturnTranId IS NOT NULL"
                Using conn As New SqlServerCe.SqlCeConnection(conString)
                    Using cmd As New SqlServerCe.SqlCeCommand(SearchString, conn)
                        cmd.Parameters.AddWithValue("Type", "SALE RETURN")
                        cmd.Parameters.AddWithValue("Mode", "Cash")
                        cmd.Parameters.AddWithValue("TodayDate", pbook_from)

                        conn.Open()

                        Using drr As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader
                            If drr.Read Then
                                If Not drr.Item("Expr1") Is DBNull.Value Then
                                    sale_returns = drr.Item("Expr1")
                                End If
                            Else
                                drr.Close()
                            End If
                        End Using
                    End Using
                End Using

                ' For Opening Client Receipts 
                SearchString = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @FromDate and Deleted = 0 and ReturnTranId IS NULL"
                Using conn As New SqlServerCe.SqlCeConnection(conString)
                    Using cmd As New SqlServerCe.SqlCeCommand(SearchString, conn)
                        cmd.Parameters.AddWithValue("Type", "CLIENT")
                        cmd.Parameters.AddWithValue("Mode", "Cash")
                        cmd.Parameters.AddWithValue("FromDate", pbook_from)

                        conn.Open()

                        Using drr As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader
                            If drr.Read Then
                                If Not drr.Item("Expr1") Is DBNull.Value Then
                                    client_receipts = drr.Item("Expr1")
                                End If
                            Else
                                drr.Close()
                            End If
                        End Using
                    End Using
                End Using

                ' For Opening Client return refunds 
                SearchString = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @TodayDate and Deleted = 0 and ReturnTranId IS NOT NULL"
                Using conn As New SqlServerCe.SqlCeConnection(conString)
                    Using cmd As New SqlServerCe.SqlCeCommand(SearchString, conn)
                        cmd.Parameters.AddWithValue("Type", "CLIENT")
                        cmd.Parameters.AddWithValue("Mode", "Cash")
                        cmd.Parameters.AddWithValue("TodayDate", pbook_from)

                        conn.Open()

                        Using drr As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader
                            If drr.Read Then
                                If Not drr.Item("Expr1") Is DBNull.Value Then
                                    ' Client refunds are added into sale_returns rather than kept
                                    ' in a separate total, so both kinds of refund leave the
                                    ' opening balance through a single term.
                                    sale_returns += drr.Item("Expr1")
                                End If
                            Else
                                drr.Close()
                            End If
                        End Using
                    End Using
                End Using

                ' For Opening Supplier Payments
                SearchString = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @FromDate and Deleted = 0 and PReturnId IS NULL"
                Using conn As New SqlServerCe.SqlCeConnection(conString)
                    Using cmd As New SqlServerCe.SqlCeCommand(SearchString, conn)
                        cmd.Parameters.AddWithValue("Type", "SUPPLIER")
                        cmd.Parameters.AddWithValue("Mode", "Cash")
                        cmd.Parameters.AddWithValue("FromDate", pbook_from)

                        conn.Open()

                        Using drr As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader
                            If drr.Read Then
                                If Not drr.Item("Expr1") Is DBNull.Value Then
                                    supplier_payments = drr.Item("Expr1")
                                End If
                            Else
                                drr.Close()
                            End If
                        End Using
                    End Using
                End Using

                ' For Opening Supplier return refunds 
                SearchString = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @FromDate and Deleted = 0 and NOT PReturnId IS NULL"
                Using conn As New SqlServerCe.SqlCeConnection(conString)
                    Using cmd As New SqlServerCe.SqlCeCommand(SearchString, conn)
                        cmd.Parameters.AddWithValue("Type", "SUPPLIER")
                        cmd.Parameters.AddWithValue("Mode", "Cash")
                        cmd.Parameters.AddWithValue("FromDate", pbook_from)

                        conn.Open()

                        Using drr As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader
                            If drr.Read Then
                                If Not drr.Item("Expr1") Is DBNull.Value Then
                                    supplier_refunds = drr.Item("Expr1")
                                End If
                            Else
                                drr.Close()
                            End If
                        End Using
                    End Using
                End Using

                ' For Opening Employee Payments
                SearchString = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @FromDate and Deleted = 0"
                Using conn As New SqlServerCe.SqlCeConnection(conString)
                    Using cmd As New SqlServerCe.SqlCeCommand(SearchString, conn)
                        cmd.Parameters.AddWithValue("Type", "EMPLOYEE")
                        cmd.Parameters.AddWithValue("Mode", "Cash")
                        cmd.Parameters.AddWithValue("FromDate", pbook_from)

                        conn.Open()

                        Using drr As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader
                            If drr.Read Then
                                If Not drr.Item("Expr1") Is DBNull.Value Then
                                    employee_payments = drr.Item("Expr1")
                                End If
                            Else
                                drr.Close()
                            End If
                        End Using
                    End Using
                End Using

                ' For Opening Cash Transfer 
                SearchString = "SELECT Sum(Amount) as Expr1 from PaymentRegister WHERE AccountType = @Type and PaymentMode = @Mode and TranDate < @FromDate and Deleted = 0"
                Using conn As New SqlServerCe.SqlCeConnection(conString)
                    Using cmd As New SqlServerCe.SqlCeCommand(SearchString, conn)
                        cmd.Parameters.AddWithValue("Type", "CASH TRANSFER")
                        cmd.Parameters.AddWithValue("Mode", "Cash")
                        cmd.Parameters.AddWithValue("FromDate", pbook_from)

                        conn.Open()

                        Using drr As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader
                            If drr.Read Then
                                If Not drr.Item("Expr1") Is DBNull.Value Then
                                    cash_transfers = drr.Item("Expr1")
                                End If
                            Else
                                drr.Close()
                            End If
                        End Using
                    End Using
                End Using

                ' For Opening Expense Payments
                SearchString = "SELECT Sum(Amount) as Expr1 from ExpenseRegister WHERE PayMode = @Mode and TranDate < @FromDate and Deleted = 0"
                Using conn As New SqlServerCe.SqlCeConnection(conString)
                    Using cmd As New SqlServerCe.SqlCeCommand(SearchString, conn)
                        cmd.Parameters.AddWithValue("Mode", "Cash")
                        cmd.Parameters.AddWithValue("FromDate", pbook_from)

                        conn.Open()

                        Using drr As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader
                            If drr.Read Then
                                If Not drr.Item("Expr1") Is DBNull.Value Then
                                    expense_payments = drr.Item("Expr1")
                                End If
                            Else
                                drr.Close()
                            End If
                        End Using
                    End Using
                End Using

                ' For Opening Debit Adjustments (Dr)
                SearchString = "SELECT Sum(AdjAmt) as Expr1 from AccountAdjustments WHERE AdjType = @AdjType and AccountType = @Type and AccountId = @AccountId and AdjDate < @TodayDate and Deleted = 0"
                Using conn As New SqlServerCe.SqlCeConnection(conString)
                    Using cmd As New SqlServerCe.SqlCeCommand(SearchString, conn)
                        cmd.Parameters.AddWithValue("Type", "CASH")
                        cmd.Parameters.AddWithValue("AccountId", "Cash")
                        cmd.Parameters.AddWithValue("TodayDate", pbook_from)
                        cmd.Parameters.AddWithValue("AdjType", "Debit Amount")

                        conn.Open()

                        Using drr As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader
                            If drr.Read Then
                                If Not drr.Item("Expr1") Is DBNull.Value Then
                                    opening_debitadjustments += Val(drr.Item("Expr1"))
                                End If
                            Else
                                drr.Close()
                            End If
                        End Using
                    End Using
                End Using

                ' For Opening Credit Adjustments (Cr)
                SearchString = "SELECT Sum(AdjAmt) as Expr1 from AccountAdjustments WHERE AdjType = @AdjType and AccountType = @Type and AccountId = @AccountId and AdjDate < @TodayDate and Deleted = 0"
                Using conn As New SqlServerCe.SqlCeConnection(conString)
                    Using cmd As New SqlServerCe.SqlCeCommand(SearchString, conn)
                        cmd.Parameters.AddWithValue("Type", "CASH")
                        cmd.Parameters.AddWithValue("AccountId", "Cash")
                        cmd.Parameters.AddWithValue("TodayDate", pbook_from)
                        cmd.Parameters.AddWithValue("AdjType", "Credit Amount")

                        conn.Open()

                        Using drr As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader
                            If drr.Read Then
                                If Not drr.Item("Expr1") Is DBNull.Value Then
                                    opening_creditadjustments += Val(drr.Item("Expr1"))
                                End If
                            Else
                                drr.Close()
                            End If
                        End Using
                    End Using
                End Using

                ' For Opening Cash Introduced
                SearchString = "SELECT Sum(Amount) as Expr1 from CapitalAcRegister WHERE PayMode = 'Cash' and TranType = 'Capital Introduced' and TranDate < @TodayDate"
                Using conn As New SqlServerCe.SqlCeConnection(conString)
                    Using cmd As New SqlServerCe.SqlCeCommand(SearchString, conn)
                        cmd.Parameters.AddWithValue("TodayDate", pbook_from)

                        conn.Open()

                        Using drr As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader
                            If drr.Read Then
                                If Not drr.Item("Expr1") Is DBNull.Value Then
                                    opening_capital = Val(drr.Item("Expr1"))
                                End If
                            Else
                                drr.Close()
                            End If
                        End Using
                    End Using
                End Using

                ' For Opening Cash Drawings
                SearchString = "SELECT Sum(Amount) as Expr1 from CapitalAcRegister WHERE PayMode = 'Cash' and TranType = 'Drawings' and TranDate < @TodayDate"
                Using conn As New SqlServerCe.SqlCeConnection(conString)
                    Using cmd As New SqlServerCe.SqlCeCommand(SearchString, conn)
                        cmd.Parameters.AddWithValue("TodayDate", pbook_from)

                        conn.Open()

                        Using drr As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader
                            If drr.Read Then
                                If Not drr.Item("Expr1") Is DBNull.Value Then
                                    opening_capital -= Val(drr.Item("Expr1"))
                                End If
                            Else
                                drr.Close()
                            End If
                        End Using
                    End Using
                End Using
                ' For Opening OtherIncomeAcRegister
                SearchString = "SELECT Sum(Amount) as Expr1 from OtherIncomeAcRegister WHERE PayMode = 'Cash' and TranDate < @TodayDate"
                Using conn As New SqlServerCe.SqlCeConnection(conString)
                    Using cmd As New SqlServerCe.SqlCeCommand(SearchString, conn)
                        cmd.Parameters.AddWithValue("TodayDate", pbook_from)

                        conn.Open()

                        Using drr As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader
                            If drr.Read Then
                                If Not drr.Item("Expr1") Is DBNull.Value Then
                                    opening_otherincome = Val(drr.Item("Expr1"))
                                End If
                            Else
                                drr.Close()
                            End If
                        End Using
                    End Using
                End Using

                ' For Opening Asset register
                SearchString = "SELECT Sum(Amount) as Expr1 from AssetRegister WHERE TranType = 'Sale' and PayMode = 'Cash' and TranDate < @TodayDate"
                Using conn As New SqlServerCe.SqlCeConnection(conString)
                    Using cmd As New SqlServerCe.SqlCeCommand(SearchString, conn)
                        cmd.Parameters.AddWithValue("TodayDate", pbook_from)

                        conn.Open()

                        Using drr As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader
                            If drr.Read Then
                                If Not drr.Item("Expr1") Is DBNull.Value Then
                                    opening_assetsale = Val(drr.Item("Expr1"))
                                End If
                            Else
                                drr.Close()
                            End If
                        End Using
                    End Using
                End Using

                ' For Opening TaxPayRegister
                SearchString = "SELECT Sum(Amount) as Expr1 from TaxPayRegister WHERE PayMode = 'Cash' and TranDate < @TodayDate"
                Using conn As New SqlServerCe.SqlCeConnection(conString)
                    Using cmd As New SqlServerCe.SqlCeCommand(SearchString, conn)
                        cmd.Parameters.AddWithValue("TodayDate", pbook_from)

                        conn.Open()

                        Using drr As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader
                            If drr.Read Then
                                If Not drr.Item("Expr1") Is DBNull.Value Then
                                    opening_taxpayments = Val(drr.Item("Expr1"))
                                End If
                            Else
                                drr.Close()
                            End If
                        End Using
                    End Using
                End Using

                ' For Opening Loan Registers (Cr)
                SearchString = "SELECT Sum(TotalAmt) as Expr1 from LoanAcRegister WHERE (TranType = 'Opening Balance' OR TranType = 'Loan Top Up') and PayMode = 'Cash' and TranDate < @TodayDate"
                Using conn As New SqlServerCe.SqlCeConnection(conString)
                    Using cmd As New SqlServerCe.SqlCeCommand(SearchString, conn)
                        cmd.Parameters.AddWithValue("TodayDate", pbook_from)

                        conn.Open()

                        Using drr As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader
                            If drr.Read Then
                                If Not drr.Item("Expr1") Is DBNull.Value Then
                                    loan_payments = Val(drr.Item("Expr1"))
                                End If
                            Else
                                drr.Close()
                            End If
                        End Using
                    End Using
                End Using

                ' For Opening Loan Registers
                SearchString = "SELECT Sum(TotalAmt) as Expr1 from LoanAcRegister WHERE (TranType = 'EMI Paid' OR TranType = 'Processing Fee' OR TranType = 'EMI Default Charge' OR TranType = 'Late Payment Charge' OR TranType = 'Processing Charge' OR TranType = 'Verification Charge' OR TranType = 'Prepayment Charge' OR TranType = 'Foreclosure Charge' OR TranType = 'Duplicate Statement Fee') and PayMode = 'Cash' and TranDate < @TodayDate"
                Using conn As New SqlServerCe.SqlCeConnection(conString)
                    Using cmd As New SqlServerCe.SqlCeCommand(SearchString, conn)
                        cmd.Parameters.AddWithValue("TodayDate", pbook_from)

                        conn.Open()

                        Using drr As SqlServerCe.SqlCeDataReader = cmd.ExecuteReader
                            If drr.Read Then
                                If Not drr.Item("Expr1") Is DBNull.Value Then
                                    loan_payments -= Val(drr.Item("Expr1"))
                                End If
                            Else
                                drr.Close()
                            End If
                        End Using
                    End Using
                End Using

                ' Worked example: opening sales 5,000 + client receipts 2,000 − expenses 1,500 −
                ' sale returns 300 gives 5,200, which lands under Credit. A total of −800 is shown
                ' as 800.00 under Debit.
                Dim opening_totals As Decimal = 0
                opening_totals = opening_balance + _
                           client_receipts + _
                           supplier_refunds + _
                           opening_capital + _
                           opening_otherincome + _
                           opening_assetsale + _
                           loan_payments + _
                           opening_creditadjustments - _
                           supplier_payments - _
                           expense_payments - _
                           employee_payments - _
                           cash_transfers - _
                           sale_returns - _
                           opening_debitadjustments - _
                           opening_taxpayments

                ' A non-negative balance goes in the Credit column, because this ledger writes
                ' cash coming in as Credit. A negative balance is written as its magnitude under
                ' Debit.
                If opening_totals >= 0 Then
                    dt.Rows.Add("", "Opening Balance", "", "", opening_totals.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")))
                Else
                    dt.Rows.Add("", "Opening Balance", "", (opening_totals * -1).ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")), "")
                End If

                ' today values
                Dim today_salesbalance As Decimal = Nothing
                Dim today_clientsreceipts As Decimal = Nothing
                Dim today_supplierspayments As Decimal = Nothing
                Dim today_supplierrefunds As Decimal = Nothing
                Dim today_employeepayments As Decimal = Nothing
                Dim today_expensepayments As Decimal = Nothing
                Dim today_cashtransfer As Decimal = Nothing
                Dim today_salesreturns As Decimal = Nothing
                Dim today_cashadjustments_credit As Decimal = Nothing
                Dim today_cashadjustments_debit As Decimal = Nothing
                Dim today_cashoutdrop As Decimal = Nothing
                Dim today_cashindrop As Decimal = Nothing
                Dim today_otherincome As Decimal = Nothing
                Dim today_assetsale As Decimal = Nothing
                Dim today_taxpayments As Decimal = Nothing
                Dim today_loanpayments As Decimal = Nothing

                Dim day_key As String = String.Empty
                Dim payment_item As String = String.Empty
                Dim arr As Decimal = Nothing
                Dim payment_remarks As String = String.Empty
                Dim payment_ref As String = String.Empty

                ' Set Datepoint
                While pbook_from <= pbook_upto

                    ' Rebuilds the mm/dd/yyyy text that CONVERT style 101 produced. For example,
                    ' day 5 of month 3 gives "03/05/" followed by the four-digit year. A month or
                    ' day of 10 or more gets no zero because it already has two digits.
                    If pbook_from.Month < 10 Then
                        day_key = "0" & pbook_from.Month
                    Else
                        day_key = pbook_from.Month
                    End If

                    If pbook_from.Day < 10 Then
                        day_key &= "/0" & pbook_from.Day & "/" & pbook_from.Year
                    Else
                        day_key &= "/" & pbook_from.Day & "/" & pbook_from.Year
                    End If

                    ' Per-day values. Each sum or single-row amount is formatted into a ledger
                    ' line and then added into the matching range total.
                    Dim dayopening_balance As Decimal = Nothing
                    Dim dayemployee_payments As Decimal = Nothing
                    Dim daycash_transfer As Decimal = Nothing
                    Dim daysale_returns As Decimal = Nothing
                    Dim dayopening_cashintroduced As Decimal = Nothing
                    Dim dayopening_cashdrawings As Decimal = Nothing
                    Dim dayopening_otherincome As Decimal = Nothing
                    Dim dayopening_assetsale As Decimal = Nothing
                    Dim dayopening_taxpayments As Decimal = Nothing
                    Dim dayopening_loan As Decimal = Nothing

                    ' Within a day, lines are appended in a fixed category order, not in the order
                    ' the transactions happened: capital, other income, asset sale, tax, loans,
                    ' sales, returns, receipts, suppliers, payroll, expenses, transfers,
                    ' adjustments. Cash in goes to Credit and cash out to Debit.
                    Dim arrayofrows As DataRow() = dtCapitalAcRegister.Select("TranType = 'Capital Introduced' and PayMode = 'Cash' and TranDate = '" + day_key + "'")
                    For Each dr As DataRow In arrayofrows
                        dayopening_cashintroduced = Val(dr.Item("Amount"))
                        ' Capital introduced and drawings are tracked as separate range totals,
                        ' cashindrop and cashoutdrop, and later become separate Capital In and
                        ' Capital Out chart entries.
                        today_cashindrop += dayopening_cashintroduced
                        dt.Rows.Add(Format(pbook_from, "dd-MM-yyyy"), "  By Capital Introduced" & " (" & dr.Item("CapitalAcName").ToString & ")", "Journal", "", dayopening_cashintroduced.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")))
                    Next

                    arrayofrows = dtCapitalAcRegister.Select("TranType = 'Drawings' and PayMode = 'Cash' and TranDate = '" + day_key + "'")
                    For Each dr As DataRow In arrayofrows
                        dayopening_cashdrawings = Val(dr.Item("Amount"))
                        today_cashoutdrop += dayopening_cashdrawings
                        dt.Rows.Add(Format(pbook_from, "dd-MM-yyyy"), "  To Capital Drawing" & " (" & dr.Item("CapitalAcName").ToString & ")", "Journal", dayopening_cashdrawings.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")), "")
                    Next

                    arrayofrows = dtOtherIncomeAcRegister.Select("PayMode = 'Cash' and TranDate = '" + day_key + "'")
                    For Each dr As DataRow In arrayofrows
                        dayopening_otherincome = Val(dr.Item("Amount"))
                        today_otherincome += dayopening_otherincome
                        dt.Rows.Add(Format(pbook_from, "dd-MM-yyyy"), "  By Other Income" & " (" & dr.Item("IncomeAcName").ToString & ")", "Journal", "", dayopening_otherincome.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")))
                    Next

                    arrayofrows = dtAssetRegister.Select("TranType = 'Sale' and PayMode = 'Cash' and TranDate = '" + day_key + "'")
                    For Each dr As DataRow In arrayofrows
                        dayopening_assetsale = Val(dr.Item("Amount"))
                        today_assetsale += dayopening_assetsale
                        dt.Rows.Add(Format(pbook_from, "dd-MM-yyyy"), "  By Asset Sale" & " (" & dr.Item("AssetAcName").ToString & ")", "Journal", "", dayopening_assetsale.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")))
                    Next

                    ' Tax payments are cash going out, so the amount is written in the Debit
                    ' column.
                    arrayofrows = dtTaxPayRegister.Select("PayMode = 'Cash' and TranDate = '" + day_key + "'")
                    For Each dr As DataRow In arrayofrows
                        dayopening_taxpayments = Val(dr.Item("Amount"))
                        today_taxpayments += dayopening_taxpayments
                        dt.Rows.Add(Format(pbook_from, "dd-MM-yyyy"), "  By Tax Payment" & " (" & dr.Item("TaxAcName").ToString & ")", "Journal", dayopening_taxpayments.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")), "")
                    Next

                    ' Loan cash received is added to today_loanpayments and the repayments below
                    ' are subtracted from it, so the total ends as a net figure that can be
                    ' negative.
                    arrayofrows = dtLoanAcRegister.Select("(TranType = 'Opening Balance' OR TranType = 'Loan Top Up') and PayMode = 'Cash' and TranDate = '" + day_key + "'")
                    For Each dr As DataRow In arrayofrows
                        dayopening_loan = Val(dr.Item("TotalAmt"))
                        today_loanpayments += dayopening_loan
                        dt.Rows.Add(Format(pbook_from, "dd-MM-yyyy"), "  By Loan Account" & " (" & dr.Item("LoanAcName").ToString & ")", "Journal", "", dayopening_loan.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")))
                    Next

                    ' Every loan TranType other than the two incoming ones counts as a payment. A
                    ' non-null Description is appended after " - " to the account name.
                    arrayofrows = dtLoanAcRegister.Select("TranType <> 'Opening Balance' and TranType <> 'Loan Top Up' and PayMode = 'Cash' and TranDate = '" + day_key + "'")
                    For Each dr As DataRow In arrayofrows
                        dayopening_loan = Val(dr.Item("TotalAmt"))
                        today_loanpayments -= dayopening_loan
                        payment_item = "  To Loan Account" & " (" & dr.Item("LoanAcName").ToString & ")"
                        If dr.Item("Description") IsNot DBNull.Value Then
                            payment_item &= " - " & dr.Item("Description").ToString
                        End If
                        dt.Rows.Add(Format(pbook_from, "dd-MM-yyyy"), payment_item, "Journal", dayopening_loan.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")), "")
                    Next

                    ' For Today Sales Value
                    dayopening_balance = IIf(IsDBNull(dtPaymentRegister.Compute("SUM(Amount)", "AccountType = 'SALE' and PaymentMode = 'Cash' and TranDate = '" + day_key + "'")) = True, "0", dtPaymentRegister.Compute("SUM(Amount)", "AccountType = 'SALE' and PaymentMode = 'Cash' and TranDate = '" + day_key + "'"))
                    If dayopening_balance > 0 Then
                        today_salesbalance += dayopening_balance
                        dt.Rows.Add(Format(pbook_from, "dd-MM-yyyy"), "  By Cash Sales", "Sales", "", dayopening_balance.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")))
                    End If

                    ' For Today Sale Returns
                    daysale_returns = IIf(IsDBNull(dtPaymentRegister.Compute("SUM(Amount)", "AccountType = 'SALE RETURN' and PaymentMode = 'Cash' and TranDate = '" + day_key + "'")) = True, "0", dtPaymentRegister.Compute("SUM(Amount)", "AccountType = 'SALE RETURN' and PaymentMode = 'Cash' and TranDate = '" + day_key + "'"))
                    If daysale_returns > 0 Then
                        today_salesreturns += daysale_returns
                        dt.Rows.Add(Format(pbook_from, "dd-MM-yyyy"), "  By Cash Refund (Sale Return)", "Payments", daysale_returns.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")), "")
                    End If

                    ' DayClient Invoice
                    arrayofrows = dtPaymentRegister.Select("AccountType = 'CLIENT' and PaymentMode = 'Cash' and TranDate = '" + day_key + "' and ReturnTranId IS NULL")
                    arr = 0
                    payment_remarks = String.Empty
                    payment_ref = String.Empty
                    For Each dr As DataRow In arrayofrows
                        payment_item = String.Empty
                        payment_remarks = String.Empty
                        payment_ref = String.Empty
                        payment_item = dr.Item("FullName").ToString
                        If dr.Item("Remarks") IsNot DBNull.Value Then
                            payment_remarks = dr.Item("Remarks").ToString()
                            ' Example: the remarks "Sale Invoice (A1)" become " A1" once the
                            ' prefix and both parentheses are removed. The line then reads "Name -
                            ' A1 - Cash", with " (ref)" added when PaymentRef is non-empty.
                            payment_remarks = payment_remarks.Replace("Sale Invoice", "")
                            payment_remarks = payment_remarks.Replace("(", "")
                            payment_remarks = payment_remarks.Replace(")", "")
                            If dr.Item("PaymentRef") IsNot DBNull.Value Then
                                payment_ref = dr.Item("PaymentRef").ToString()
                            End If
                            If payment_ref <> "" Then
                                payment_item &= " - " & payment_remarks & " - " & dr.Item("PaymentMode").ToString & " (" & payment_ref & ")"
                            Else
                                payment_item &= " - " & payment_remarks & " - " & dr.Item("PaymentMode").ToString
                            End If
                        End If
                        arr = Val(dr.Item("Amount"))
                        today_clientsreceipts += arr
                        dt.Rows.Add(Format(pbook_from, "dd-MM-yyyy"), "  By " & payment_item, "Receipts", "", arr.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")))
                    Next

                    ' Todays client return
                    arrayofrows = dtPaymentRegister.Select("AccountType = 'CLIENT' and PaymentMode = 'Cash' and TranDate = '" + day_key + "' and ReturnTranId IS NOT NULL")
                    arr = 0
                    For Each dr As DataRow In arrayofrows
                        arr = Val(dr.Item("Amount"))
                        today_salesreturns += arr
                        dt.Rows.Add(Format(pbook_from, "dd-MM-yyyy"), "  To " & dr.Item("FullName").ToString & " (Sale Return)", "Payments", arr.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")), "")
                    Next

                    ' DaySuppliers Payments
                    arrayofrows = dtSupplierPayments.Select("AccountType = 'SUPPLIER' and TranDate = '" + day_key + "' and PReturnId Is NULL")
                    arr = 0
                    For Each dr As DataRow In arrayofrows
                        arr = Val(dr.Item("Amount"))
                        today_supplierspayments += arr
                        dt.Rows.Add(Format(pbook_from, "dd-MM-yyyy"), "  To " & dr.Item("CompanyName").ToString, "Payments", arr.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-In")), "")
                    Next

                    ' DaySuppliers Refunds
                    arrayofrows = dtSupplierPayments.Select("AccountType = 'SUPPLIER' and TranDate = '" + day_key + "' and PReturnId IS NOT NULL")
                    Dim parr As Decimal = Nothing
                    For Each dr As DataRow In arrayofrows
                        parr = Val(dr.Item("Amount"))
                        today_supplierrefunds += parr
                        dt.Rows.Add(Format(pbook_from, "dd-MM-yyyy"), "  By " & dr.Item("CompanyName").ToString, "Receipts", "", parr.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-In")))
                    Next

                    ' DayEmployee Payments
                    dayemployee_payments = IIf(IsDBNull(dtPaymentRegister.Compute("SUM(Amount)", "AccountType = 'EMPLOYEE' and PaymentMode = 'Cash' and TranDate = '" + day_key + "'")) = True, "0", dtPaymentRegister.Compute("SUM(Amount)", "AccountType = 'EMPLOYEE' and PaymentMode = 'Cash' and TranDate = '" + day_key + "'"))
                    If dayemployee_payments > 0 Then
                        today_employeepayments += dayemployee_payments
                        dt.Rows.Add(Format(pbook_from, "dd-MM-yyyy"), "  To Payroll Expenses", "Payments", dayemployee_payments.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")), "")
                    End If

                    ' For Today Expense Values
                    arrayofrows = dtExpenseRegister.Select("TranDate = '" + day_key + "'")
                    arr = 0
                    For Each dr As DataRow In arrayofrows
                        arr = Val(dr.Item("Amount"))
                        today_expensepayments += arr
                        dt.Rows.Add(Format(pbook_from, "dd-MM-yyyy"), "  To " & dr.Item("ExpenseName").ToString, "Expenses", arr.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")), "")
                    Next

                    ' Day's Cash2Bank Transfer
                    daycash_transfer = IIf(IsDBNull(dtPaymentRegister.Compute("SUM(Amount)", "AccountType = 'CASH TRANSFER' and PaymentMode = 'Cash' and TranDate = '" + day_key + "'")) = True, "0", dtPaymentRegister.Compute("SUM(Amount)", "AccountType = 'CASH TRANSFER' and PaymentMode = 'Cash' and TranDate = '" + day_key + "'"))
                    totaloutflow += daycash_transfer
                    If daycash_transfer > 0 Then
                        today_cashtransfer += daycash_transfer
                        dt.Rows.Add(Format(pbook_from, "dd-MM-yyyy"), "  To Cash Transfer", "Cash Transfers", daycash_transfer.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")), "")
                    End If

                    ' DayCredit Adjustments (Cr)
                    arrayofrows = dtAccountAdjustments.Select("AdjType = 'Credit Amount' and AdjDate = '" + day_key + "'")
                    arr = Nothing
                    For Each dr As DataRow In arrayofrows
                        payment_mode = String.Empty
                        If dr.Item("Remarks") IsNot DBNull.Value Then
                            payment_mode = dr.Item("Remarks").ToString
                            If payment_mode.Length > 0 Then
                                ' Remarks are capped at 50 characters. For example, a 70-character
                                ' remark keeps its first 50 characters inside the parentheses.
                                If payment_mode.Length <= 50 Then
                                    payment_mode = "  Credit Adjustment (" & payment_mode & ")"
                                Else
                                    payment_mode = "  Credit Adjustment (" & payment_mode.Substring(0, 50) & ")"
                                End If
                            Else
                                payment_mode = "  Credit Adjustment"
                            End If
                        Else
                            payment_mode = "  Credit Adjustment"
                        End If
                        arr = Val(dr.Item("AdjAmt"))
                        today_cashadjustments_credit += arr
                        dt.Rows.Add(Format(pbook_from, "dd-MM-yyyy"), payment_mode, "Adjustments", "", arr.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")))
                    Next

                    ' Today Debit Adjustments (Dr)
                    arrayofrows = dtAccountAdjustments.Select("AdjType = 'Debit Amount' and AdjDate = '" + day_key + "'")
                    arr = Nothing
                    For Each dr As DataRow In arrayofrows
                        payment_mode = String.Empty
                        If dr.Item("Remarks") IsNot DBNull.Value Then
                            payment_mode = dr.Item("Remarks").ToString
                            If payment_mode.Length > 0 Then
                                If payment_mode.Length <= 50 Then
                                    payment_mode = "  Debit Adjustment (" & payment_mode & ")"
                                Else
                                    payment_mode = "  Debit Adjustment (" & payment_mode.Substring(0, 50) & ")"
                                End If
                            Else
                                payment_mode = "  Debit Adjustment"
                            End If
                        Else
                            payment_mode = "  Debit Adjustment"
                        End If
                        arr = Val(dr.Item("AdjAmt"))
                        today_cashadjustments_debit += arr
                        dt.Rows.Add(Format(pbook_from, "dd-MM-yyyy"), payment_mode, "Adjustments", arr.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")), "")
                    Next

                    ' Moving the shared field forward is what ends the loop. This is also why
                    ' LoadReport must reset pbook_from before the next run.
                    pbook_from = pbook_from.AddDays(1)
                End While

                ' A category becomes a dt1 row only when its range total is above zero, so the
                ' category chart shows only the kinds of cash movement that happened. Each row
                ' also adds to totalinflow or totaloutflow.
                If today_salesbalance > 0 Then
                    dt1.Rows.Add("Cash Sales", today_salesbalance)
                    totalinflow += today_salesbalance
                End If

                If today_salesreturns > 0 Then
                    dt1.Rows.Add("Sale Returns", today_salesreturns)
                    totaloutflow += today_salesreturns
                End If

                If today_clientsreceipts > 0 Then
                    dt1.Rows.Add("Client Sales", today_clientsreceipts)
                    totalinflow += today_clientsreceipts
                End If

                If today_supplierspayments Then 'Suppliers payments
                    dt1.Rows.Add("Supplier Payments", today_supplierspayments)
                    totaloutflow += today_supplierspayments
                End If

                If today_supplierrefunds > 0 Then 'Suppliers refunds
                    dt1.Rows.Add("Supplier Refunds", today_supplierrefunds)
                    totalinflow += today_supplierrefunds
                End If

                If today_employeepayments > 0 Then 'Employees payments
                    dt1.Rows.Add("Payroll Expenses", today_employeepayments)
                    totaloutflow += today_employeepayments
                End If

                If today_expensepayments > 0 Then
                    dt1.Rows.Add("Expenses", today_expensepayments)
                    totaloutflow += today_expensepayments
                End If

                If today_cashadjustments_credit > 0 Then
                    dt1.Rows.Add("Credit Adjustments", today_cashadjustments_credit)
                    totalinflow += today_cashadjustments_credit
                End If

                If today_cashadjustments_debit > 0 Then
                    dt1.Rows.Add("Debit Adjustments", today_cashadjustments_debit)
                    totaloutflow += today_cashadjustments_debit
                End If

                If today_cashindrop > 0 Then
                    dt1.Rows.Add("Capital In", today_cashindrop - today_cashoutdrop)
                    totalinflow += today_cashindrop
                End If

                If today_otherincome > 0 Then
                    dt1.Rows.Add("Other Income", today_otherincome)
                    totalinflow += today_otherincome
                End If

                If today_assetsale > 0 Then
                    dt1.Rows.Add("Asset Sale", today_assetsale)
                    totalinflow += today_assetsale
                End If

                ' The net loan figure picks exactly one row. For example, 10,000 received and
                ' 4,000 repaid gives a 6,000 inflow, while 10,000 received and 12,000 repaid gives
                ' a 2,000 outflow.
                If today_loanpayments > 0 Then
                    dt1.Rows.Add("Loan", today_loanpayments)
                    totalinflow += today_loanpayments
                End If

                If today_loanpayments < 0 Then
                    dt1.Rows.Add("Loan", today_loanpayments * -1)
                    totaloutflow += Val(today_loanpayments * -1)
                End If

                If today_taxpayments Then
                    dt1.Rows.Add("Tax Payment", today_taxpayments)
                    totaloutflow += today_taxpayments
                End If

                If today_cashoutdrop > 0 Then
                    dt1.Rows.Add("Capital Out", today_cashoutdrop)
                    totaloutflow += today_cashoutdrop
                End If

                ' Closing = opening + range inflows − range outflows. For example, an opening of
                ' 5,200, sales of 3,000 and expenses of 1,000 give a closing balance of 7,200.
                Dim closing_balance As Decimal = 0
                closing_balance = opening_totals + _
                                today_salesbalance + _
                                today_clientsreceipts
                closing_balance += today_supplierrefunds
                closing_balance += today_cashadjustments_credit
                closing_balance += today_cashindrop
                closing_balance += today_otherincome
                closing_balance += today_assetsale
                closing_balance += today_loanpayments
                closing_balance -= today_taxpayments
                closing_balance -= today_cashoutdrop
                closing_balance -= today_supplierspayments
                closing_balance -= today_employeepayments
                closing_balance -= today_expensepayments
                closing_balance -= today_cashtransfer
                closing_balance -= today_salesreturns
                closing_balance -= today_cashadjustments_debit
                ' Closing Balance
                If closing_balance >= 0 Then
                    dt.Rows.Add("", "Closing Balance", "", "", closing_balance.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")))
                Else
                    dt.Rows.Add("", "Closing Balance", "", (closing_balance * -1).ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")), "")
                End If
                ' Kept for RunWorkerCompleted, which shows it in lbltotal once the worker has
                ' finished.
                trialbalance = closing_balance

                ' For chart1
                Dim today_totals As Decimal = Nothing
                Dim inc As Integer = 1
                Dim Counters As String = "1"
                Dim AS_type As String = String.Empty

                dt3.Clear()
                ' Counters is the two-digit month, "01" to "12", matching the first two characters
                ' of the mm/dd/yyyy date strings.
                While inc <= 12
                    If inc < 10 Then
                        Counters = "0" & inc.ToString
                    Else
                        Counters = inc.ToString
                    End If

                    today_salesbalance = IIf(IsDBNull(dtPaymentRegister.Compute("SUM(Amount)", "AccountType = 'SALE' and Convert(TranDate, 'System.String') LIKE '" & Counters & "/*'")) = True, "0", dtPaymentRegister.Compute("SUM(Amount)", "AccountType = 'SALE' and Convert(TranDate, 'System.String') LIKE '" & Counters & "/*'"))
                    today_salesreturns = IIf(IsDBNull(dtPaymentRegister.Compute("SUM(Amount)", "AccountType = 'SALE RETURN' and Convert(TranDate, 'System.String') LIKE '" & Counters & "/*'")) = True, "0", dtPaymentRegister.Compute("SUM(Amount)", "AccountType = 'SALE RETURN' and Convert(TranDate, 'System.String') LIKE '" & Counters & "/*'"))
                    today_clientsreceipts = IIf(IsDBNull(dtPaymentRegister.Compute("SUM(Amount)", "AccountType = 'CLIENT' and ReturnTranId IS NULL and Convert(TranDate, 'System.String') LIKE '" & Counters & "/*'")) = True, "0", dtPaymentRegister.Compute("SUM(Amount)", "AccountType = 'CLIENT' and ReturnTranId IS NULL and Convert(TranDate, 'System.String') LIKE '" & Counters & "/*'"))
                    ' As in the day loop, CLIENT rows with a ReturnTranId are added into the
                    ' month's sale returns.
                    today_salesreturns += IIf(IsDBNull(dtPaymentRegister.Compute("SUM(Amount)", "AccountType = 'CLIENT' and Convert(TranDate, 'System.String') LIKE '" & Counters & "/*' and ReturnTranId IS NOT NULL")) = True, "0", dtPaymentRegister.Compute("SUM(Amount)", "AccountType = 'CLIENT' and Convert(TranDate, 'System.String') LIKE '" & Counters & "/*' and ReturnTranId IS NOT NULL"))
                    today_supplierspayments = IIf(IsDBNull(dtSupplierPayments.Compute("SUM(Amount)", "AccountType = 'SUPPLIER' and PReturnId IS NULL and Convert(TranDate, 'System.String') LIKE '" & Counters & "/*'")) = True, "0", dtSupplierPayments.Compute("SUM(Amount)", "AccountType = 'SUPPLIER' and PReturnId IS NULL and Convert(TranDate, 'System.String') LIKE '" & Counters & "/*'"))
                    today_supplierrefunds = IIf(IsDBNull(dtSupplierPayments.Compute("SUM(Amount)", "AccountType = 'SUPPLIER' and PReturnId IS NOT NULL and Convert(TranDate, 'System.String') LIKE '" & Counters & "/*'")) = True, "0", dtSupplierPayments.Compute("SUM(Amount)", "AccountType = 'SUPPLIER' and PReturnId IS NOT NULL and Convert(TranDate, 'System.String') LIKE '" & Counters & "/*'"))
                    today_employeepayments = IIf(IsDBNull(dtPaymentRegister.Compute("SUM(Amount)", "AccountType = 'EMPLOYEE' and Convert(TranDate, 'System.String') LIKE '" & Counters & "/*'")) = True, "0", dtPaymentRegister.Compute("SUM(Amount)", "AccountType = 'EMPLOYEE' and Convert(TranDate, 'System.String') LIKE '" & Counters & "/*'"))
                    today_expensepayments = IIf(IsDBNull(dtExpenseRegister.Compute("SUM(Amount)", "Convert(TranDate, 'System.String') LIKE '" & Counters & "/*'")) = True, "0", dtExpenseRegister.Compute("SUM(Amount)", "Convert(TranDate, 'System.String') LIKE '" & Counters & "/*'"))
                    today_cashtransfer = IIf(IsDBNull(dtPaymentRegister.Compute("SUM(Amount)", "AccountType = 'CASH TRANSFER' and PaymentMode = 'Cash' and Convert(TranDate, 'System.String') LIKE '" & Counters & "/*'")) = True, "0", dtPaymentRegister.Compute("SUM(Amount)", "AccountType = 'CASH TRANSFER' and PaymentMode = 'Cash' and Convert(TranDate, 'System.String') LIKE '" & Counters & "/*'"))
                    today_cashadjustments_credit = IIf(IsDBNull(dtAccountAdjustments.Compute("SUM(AdjAmt)", "AdjType = 'Credit Amount' and Convert(AdjDate, 'System.String') LIKE '" & Counters & "/*'")) = True, "0", dtAccountAdjustments.Compute("SUM(AdjAmt)", "AdjType = 'Credit Amount' and Convert(AdjDate, 'System.String') LIKE '" & Counters & "/*'"))
                    today_cashadjustments_debit = IIf(IsDBNull(dtAccountAdjustments.Compute("SUM(AdjAmt)", "AdjType = 'Debit Amount' and Convert(AdjDate, 'System.String') LIKE '" & Counters & "/*'")) = True, "0", dtAccountAdjustments.Compute("SUM(AdjAmt)", "AdjType = 'Debit Amount' and Convert(AdjDate, 'System.String') LIKE '" & Counters & "/*'"))
                    today_cashindrop = IIf(IsDBNull(dtCapitalAcRegister.Compute("SUM(Amount)", "TranType = 'Capital Introduced' and PayMode = 'Cash' and Convert(TranDate, 'System.String') LIKE '" & Counters & "/*'")) = True, "0", dtCapitalAcRegister.Compute("SUM(Amount)", "TranType = 'Capital Introduced' and PayMode = 'Cash' and Convert(TranDate, 'System.String') LIKE '" & Counters & "/*'"))
                    today_cashoutdrop = IIf(IsDBNull(dtCapitalAcRegister.Compute("SUM(Amount)", "TranType = 'Drawings' and PayMode = 'Cash' and Convert(TranDate, 'System.String') LIKE '" & Counters & "/*'")) = True, "0", dtCapitalAcRegister.Compute("SUM(Amount)", "TranType = 'Drawings' and PayMode = 'Cash' and Convert(TranDate, 'System.String') LIKE '" & Counters & "/*'"))
                    today_otherincome = IIf(IsDBNull(dtOtherIncomeAcRegister.Compute("SUM(Amount)", "PayMode = 'Cash' and Convert(TranDate, 'System.String') LIKE '" & Counters & "/*'")) = True, "0", dtOtherIncomeAcRegister.Compute("SUM(Amount)", "PayMode = 'Cash' and Convert(TranDate, 'System.String') LIKE '" & Counters & "/*'"))
                    today_assetsale = IIf(IsDBNull(dtAssetRegister.Compute("SUM(Amount)", "TranType = 'Sale' and PayMode = 'Cash' and Convert(TranDate, 'System.String') LIKE '" & Counters & "/*'")) = True, "0", dtAssetRegister.Compute("SUM(Amount)", "TranType = 'Sale' and PayMode = 'Cash' and Convert(TranDate, 'System.String') LIKE '" & Counters & "/*'"))
                    ' Net loan cash for the month: incoming types minus every other TranType, the
                    ' same split the day loop uses.
                    today_loanpayments = IIf(IsDBNull(dtLoanAcRegister.Compute("SUM(TotalAmt)", "(TranType = 'Opening Balance' OR TranType = 'Loan Top Up') and PayMode = 'Cash' and Convert(TranDate, 'System.String') LIKE '" & Counters & "/*'")) = True, "0", dtLoanAcRegister.Compute("SUM(TotalAmt)", "(TranType = 'Opening Balance' OR TranType = 'Loan Top Up') and PayMode = 'Cash' and Convert(TranDate, 'System.String') LIKE '" & Counters & "/*'"))
                    today_loanpayments -= IIf(IsDBNull(dtLoanAcRegister.Compute("SUM(TotalAmt)", "NOT TranType = 'Opening Balance' and NOT TranType = 'Loan Top Up' and PayMode = 'Cash' and Convert(TranDate, 'System.String') LIKE '" & Counters & "/*'")) = True, "0", dtLoanAcRegister.Compute("SUM(TotalAmt)", "NOT TranType = 'Opening Balance' and NOT TranType = 'Loan Top Up' and PayMode = 'Cash' and Convert(TranDate, 'System.String') LIKE '" & Counters & "/*'"))
                    today_taxpayments = IIf(IsDBNull(dtTaxPayRegister.Compute("SUM(Amount)", "PayMode = 'Cash' and Convert(TranDate, 'System.String') LIKE '" & Counters & "/*'")) = True, "0", dtTaxPayRegister.Compute("SUM(Amount)", "PayMode = 'Cash' and Convert(TranDate, 'System.String') LIKE '" & Counters & "/*'"))

                    ' Net cash for the month, using the same additions and subtractions as the
                    ' closing balance but without the opening balance.
                    today_totals = today_salesbalance + _
                                   today_clientsreceipts + _
                                   today_supplierrefunds + _
                                   today_cashadjustments_credit + _
                                   today_cashindrop + _
                                   today_otherincome + _
                                   today_assetsale + _
                                   today_loanpayments

                    today_totals -= today_supplierspayments
                    today_totals -= today_employeepayments
                    today_totals -= today_expensepayments
                    today_totals -= today_cashtransfer
                    today_totals -= today_salesreturns
                    today_totals -= today_cashadjustments_debit
                    today_totals -= today_taxpayments
                    today_totals -= today_cashoutdrop

                    ' The month name goes into the Type column so FetchChart2Records can label dt3
                    ' points with the same code it uses for dt1.
                    Select Case inc
                        Case 1
                            AS_type = "Jan"
                        Case 2
                            AS_type = "Feb"
                        Case 3
                            AS_type = "Mar"
                        Case 4
                            AS_type = "Apr"
                        Case 5
                            AS_type = "May"
                        Case 6
                            AS_type = "Jun"
                        Case 7
                            AS_type = "Jul"
                        Case 8
                            AS_type = "Aug"
                        Case 9
                            AS_type = "Sep"
                        Case 10
                            AS_type = "Oct"
                        Case 11
                            AS_type = "Nov"
                        Case 12
                            AS_type = "Dec"
                    End Select

                    ' Every month gets a row even when its total is zero, so a successful run
                    ' always leaves dt3 with exactly 12 rows.
                    dt3.Rows.Add(inc, AS_type, Math.Round(today_totals, 2))

                    inc += 1
                End While

                Dim payment_date As String = String.Empty
                Dim payment_refno As String = String.Empty
                Dim payment_series As String = String.Empty
                Dim payment_id As String = String.Empty

                ' dt2 is rebuilt from dt only after every ledger line, including Closing Balance,
                ' exists, so the printed report shows the same lines and formatted strings as the
                ' grid.
                dt2.Clear()
                For Each dr As DataRow In dt.Rows

                    payment_date = dr.Item("TranDate").ToString
                    payment_refno = dr.Item("Description").ToString
                    payment_series = dr.Item("Debit").ToString
                    payment_id = dr.Item("Credit").ToString

                    dt2.Rows.Add(payment_date, payment_refno, payment_series, payment_id)

                Next
            Catch ex As Exception
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        Catch ex As Exception
            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Runs on the UI thread once DoWork returns, whether or not it failed. It binds dt, fills the
    ''' labels and draws the chart.
    ''' </summary>
    Private Sub BackgroundSearch_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundSearch.RunWorkerCompleted
        ' A close that FormClosing held back while the worker ran is carried out here, before any
        ' display work.
        If cancelflag Then
            ' A disabled form does not close under Mono.
            Me.Enabled = True
            Me.Close()
            cancelflag = False
            Exit Sub
        End If

        ImageLoading.Visible = False
        ' dt is only empty after a failed or interrupted load, since a successful one always
        ' writes the Opening and Closing Balance lines.
        If dt.Rows.Count <= 0 Then
            ImageNoRecords.Visible = True
            DataGridView1.Visible = False
        Else
            ImageNoRecords.Visible = False
            DataGridView1.Visible = True
        End If

        ' The row height is set before binding so that the rows created by the binding use it.
        ' ClearSelection stops the first row from showing as selected.
        DataGridView1.RowTemplate.Height = 30
        DataGridView1.DataSource = dt
        DataGridView1.ClearSelection()
        DataGridView1.PerformLayout()

        ' The sign picks the suffix: zero or more is shown with Cr and anything below zero with
        ' Dr.
        If trialbalance >= 0 Then
            lbltotal.Text = Rupees & " " & trialbalance.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")) & " Cr"
        Else
            lbltotal.Text = Rupees & " " & trialbalance.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN")) & " Dr"
        End If
        lblquickinfo1.Text = "Cash Inflow : " & Rupees & " " & totalinflow.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN"))
        lblquickinfo2.Text = "Cash Outflow : " & Rupees & " " & totaloutflow.ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN"))
        ' Net flow is inflow minus outflow. For example, 12,000 in and 15,000 out shows −3,000.00
        ' in red.
        lblquickinfo3.Text = "Net Cash Flow : " & Rupees & " " & (totalinflow - totaloutflow).ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN"))
        If totalinflow - totaloutflow < 0 Then
            lblquickinfo3.ForeColor = Color.Red
        Else
            lblquickinfo3.ForeColor = Color.Green
        End If

        ' Chart 1
        FetchChart1Records()
        FetchChart2Records()
    End Sub
    ''' <summary>
    ''' Turns off grid lines, axis lines, axis labels and tick marks on both axes, so only the
    ''' points and their labels show. It adds no points itself.
    ''' </summary>
    Private Sub FetchChart1Records()
        ' Set Y axis gridline
        Chart1.ChartAreas(0).AxisX.MajorGrid.Enabled = False
        Chart1.ChartAreas(0).AxisY.MajorGrid.Enabled = False
        Chart1.ChartAreas(0).AxisX.MinorGrid.Enabled = False
        Chart1.ChartAreas(0).AxisY.MinorGrid.Enabled = False
        Chart1.ChartAreas(0).AxisX.LineWidth = 0
        Chart1.ChartAreas(0).AxisY.LineWidth = 0
        Chart1.ChartAreas(0).AxisX.LabelStyle.Enabled = False
        Chart1.ChartAreas(0).AxisY.LabelStyle.Enabled = False
        Chart1.ChartAreas(0).AxisX.MajorTickMark.Enabled = False
        Chart1.ChartAreas(0).AxisY.MajorTickMark.Enabled = False
        Chart1.ChartAreas(0).AxisX.MinorTickMark.Enabled = False
        Chart1.ChartAreas(0).AxisY.MinorTickMark.Enabled = False
    End Sub
    ''' <summary>
    ''' Clears Series1 and refills it from dt1 when chart_option is "1", or from dt3 otherwise. Each
    ''' point has X 0, the row Amount as Y, and a label made of Type and the rupee amount. It reads
    ''' the tables from the last load, so switching charts needs no query.
    ''' </summary>
    Private Sub FetchChart2Records()
        Chart1.Series("Series1").Points.Clear()
        If chart_option = "1" Then
            Dim j As Integer = 0
            Dim ik As Integer = dt1.Rows.Count
            ' With no category rows the series is left empty after the Clear above.
            If ik <= 0 Then Exit Sub
            ' Pads to 12 points with blank, zero-amount rows. For example, 4 category rows get 8
            ' blank rows, and those zero points sort ahead of positive amounts in the ascending
            ' sort below.
            If ik < 12 Then
                While ik <> 12
                    dt1.Rows.Add("", 0)
                    ik += 1
                End While
            End If

            ' dt1 is replaced with the sorted copy, padding included, so later calls find at least
            ' 12 rows and add none. The next DoWork clears this new table, whose columns ToTable
            ' copied.
            dt1.DefaultView.Sort = "Amount ASC"
            dt1 = dt1.DefaultView.ToTable
            For Each dr As DataRow In dt1.Rows
                Chart1.Series("Series1").Points.AddXY(0, Val(dr.Item("Amount")))
                Chart1.Series("Series1").YValueMembers = Val(dr.Item("Amount"))
                ' Blank padding rows get no label. A Type longer than 20 characters is cut to its
                ' first 20 before the amount is appended.
                If dr.Item("Type").ToString = "" Then
                    Chart1.Series("Series1").Points(j).Label = ""
                ElseIf dr.Item("Type").ToString.Length > 20 Then
                    Chart1.Series("Series1").Points(j).Label = dr.Item("Type").ToString.Substring(0, 20) & " : " & Rupees & " " & Val(dr.Item("Amount")).ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN"))
                Else
                    Chart1.Series("Series1").Points(j).Label = dr.Item("Type").ToString & " : " & Rupees & " " & Val(dr.Item("Amount")).ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN"))
                End If
                j += 1
            Next
        Else
            Dim j As Integer = 0
            ' After a completed month loop dt3 already holds 12 rows, so this padding is not
            ' reached in that case.
            Dim ik As Integer = dt3.Rows.Count
            If ik <= 0 Then Exit Sub
            If ik < 12 Then
                While ik <> 12
                    dt3.Rows.Add("", 0)
                    ik += 1
                End While
            End If

            ' Months are drawn from December (12) down to January (1), sorted by MonthCount.
            dt3.DefaultView.Sort = "MonthCount DESC"
            dt3 = dt3.DefaultView.ToTable
            For Each dr As DataRow In dt3.Rows
                Chart1.Series("Series1").Points.AddXY(0, Val(dr.Item("Amount")))
                Chart1.Series("Series1").YValueMembers = Val(dr.Item("Amount"))
                If dr.Item("Type").ToString = "" Then
                    Chart1.Series("Series1").Points(j).Label = ""
                ElseIf dr.Item("Type").ToString.Length > 20 Then
                    Chart1.Series("Series1").Points(j).Label = dr.Item("Type").ToString.Substring(0, 20) & " : " & Rupees & " " & Val(dr.Item("Amount")).ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN"))
                Else
                    Chart1.Series("Series1").Points(j).Label = dr.Item("Type").ToString & " : " & Rupees & " " & Val(dr.Item("Amount")).ToString("N2", Globalization.CultureInfo.GetCultureInfo("en-IN"))
                End If
                j += 1
            Next
        End If
        ' Recomputes the automatic axis scale for the new set of points.
        Chart1.ResetAutoValues()
    End Sub
    ''' <summary>
    ''' Switches the chart to category totals, highlights this button, greys the month button and
    ''' redraws from dt1 without reloading.
    ''' </summary>
    Private Sub btntop_Click(sender As System.Object, e As System.EventArgs) Handles btntop.Click
        chart_option = "1"
        btnmonth.BackColor = Color.FromArgb(224, 224, 224)
        btnmonth.ForeColor = Color.Black
        btntop.BackColor = Color.FromArgb(25, 118, 210)
        btntop.ForeColor = Color.White
        FetchChart2Records()
    End Sub

    ''' <summary>
    ''' Switches the chart to month totals, highlights this button and redraws from dt3 without
    ''' reloading.
    ''' </summary>
    Private Sub btnmonth_Click(sender As System.Object, e As System.EventArgs) Handles btnmonth.Click
        chart_option = "2"
        btntop.BackColor = Color.FromArgb(224, 224, 224)
        btntop.ForeColor = Color.Black
        btnmonth.BackColor = Color.FromArgb(25, 118, 210)
        btnmonth.ForeColor = Color.White
        FetchChart2Records()
    End Sub

    ''' <summary>
    ''' The preset buttons only set the two pickers and call LoadReport, which reads the pickers.
    ''' While a load is running, the pickers change but the reload is refused.
    ''' </summary>
    Private Sub btntoday_Click(sender As System.Object, e As System.EventArgs) Handles btntoday.Click
        dtpfrom.Value = Now
        dtpupto.Value = Now
        LoadReport()
    End Sub
    Private Sub btnyesterday_Click(sender As System.Object, e As System.EventArgs) Handles btnyesterday.Click
        dtpfrom.Value = AppUtilities.AddDaysTo(Now, -1)
        dtpupto.Value = AppUtilities.AddDaysTo(Now, -1)
        LoadReport()
    End Sub

    ''' <summary>
    ''' The last seven days up to today, the same range as the form's initial load.
    ''' </summary>
    Private Sub btn7days_Click(sender As System.Object, e As System.EventArgs) Handles btn7days.Click
        dtpfrom.Value = AppUtilities.AddDaysTo(Now, -7)
        dtpupto.Value = Now
        LoadReport()
    End Sub

    ''' <summary>
    ''' The last thirty days up to today, computed with AppUtilities.AddDaysTo like the other
    ''' presets.
    ''' </summary>
    Private Sub btn30days_Click(sender As System.Object, e As System.EventArgs) Handles btn30days.Click
        dtpfrom.Value = AppUtilities.AddDaysTo(Now, -30)
        dtpupto.Value = Now
        LoadReport()
    End Sub

    ''' <summary>
    ''' Reloads using whatever the pickers currently hold.
    ''' </summary>
    Private Sub btnsearch_Click(sender As System.Object, e As System.EventArgs) Handles btnsearch.Click
        LoadReport()
    End Sub

    ''' <summary>
    ''' Restores the initial seven-day range and reloads.
    ''' </summary>
    Private Sub btnreset_Click(sender As System.Object, e As System.EventArgs) Handles btnreset.Click
        dtpfrom.Value = AppUtilities.AddDaysTo(Now, -7)
        dtpupto.Value = Now
        LoadReport()
    End Sub
    ''' <summary>
    ''' Opens the adjustment dialog already set up for the cash account, and marks the dashboard's
    ''' DocumentType before showing it. This handler does not reload the ledger after the dialog
    ''' closes.
    ''' </summary>
    Private Sub btnacadjustments_Click(sender As Object, e As EventArgs) Handles btnacadjustments.Click
        Dim adjustmentForm As New AccountAdjustmentForm2
        adjustmentForm._accountId = "Cash"
        adjustmentForm._accountName = "Cash"
        adjustmentForm._accountType = "CASH"
        My.Forms.DashboardForm.DocumentType = "CASH BOOK"
        adjustmentForm.ShowDialog()
    End Sub
    ''' <summary>
    ''' Visible within the assembly. It empties the ledger and then starts a normal reload through
    ''' LoadReport.
    ''' </summary>
    Friend Sub RefreshLedger()
        dt.Clear()
        LoadReport()
    End Sub

    ''' <summary>
    ''' report_access makes this and the other export handlers return silently. The confirmation
    ''' defaults to No, so pressing Enter cancels.
    ''' </summary>
    Private Sub btnexportpdf_Click(sender As System.Object, e As System.EventArgs) Handles btnexportpdf.Click
        If report_access = True Then Exit Sub
        If MessageBox.Show("Are you sure to export search results in pdf format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        Else
            PrintDataSet("EXPORT")
        End If
    End Sub
    ''' <summary>
    ''' Same confirmation pattern as the PDF export, then PrintDataSet with "PRINT".
    ''' </summary>
    Private Sub btnprint_Click(sender As System.Object, e As System.EventArgs) Handles btnprint.Click
        If report_access = True Then Exit Sub
        If MessageBox.Show("Are you sure to print search results?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        Else
            PrintDataSet("PRINT")
        End If
    End Sub
    ''' <summary>
    ''' Same confirmation pattern, then PrintDataSet with "EMAIL". The message and attachment are
    ''' handled inside InvoicePrinter2.HandleReportAction.
    ''' </summary>
    Private Sub btnemail_Click(sender As System.Object, e As System.EventArgs) Handles btnemail.Click
        If report_access = True Then Exit Sub
        If MessageBox.Show("Are you sure to send email with search results attached?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        Else
            PrintDataSet("EMAIL")
        End If
    End Sub
    ''' <summary>
    ''' Renders the dt2 ledger through the embedded local report and hands it to
    ''' InvoicePrinter2.HandleReportAction together with para ("EXPORT", "PRINT" or "EMAIL"). The
    ''' guard below checks dt, while the report itself reads dt2.
    ''' </summary>
    Private Sub PrintDataSet(ByVal para As String)
        If dt.Rows.Count <= 0 Then
            MessageBox.Show("No data available for print or export!!", "User Alert", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Fetched fresh on each call and fed to the report as DataSet1, next to the ledger rows in
        ' DataSet2.
        dtReport = BillingData.GetHeaderPrintData("")

        ' Set Window Cursor Type
        Me.Cursor = Cursors.WaitCursor

        Dim localReport As New LocalReport
        Try
            localReport.DataSources.Add(New ReportDataSource("DataSet1", dtReport))
            localReport.DataSources.Add(New ReportDataSource("DataSet2", dt2))
            localReport.ReportEmbeddedResource = "ZalvoVia.rptledgerreport.rdlc"

            ' SetParameters matches parameters by name, so the order of the array does not matter.
            Dim reportcompanyname As New ReportParameter("documentTitle", "Cash Ledger Report")
            Dim reportdate As New ReportParameter("timePeriod", "From " & Format(p_DateFrom, "dd-MM-yyyy") & " to " & Format(p_DateTo, "dd-MM-yyyy"))
            Dim repparam() As ReportParameter = {reportdate, reportcompanyname}
            localReport.SetParameters(repparam)

            Dim outputPath As String = String.Empty
            ' A fixed folder under the user's temp path. It is deleted with all its contents and
            ' then recreated on each call, so it only ever holds the file from this call.
            outputPath = Path.Combine(Path.GetTempPath(), "ZalvoVia")

            If (Not Directory.Exists(outputPath)) Then
                Directory.CreateDirectory(outputPath)
            Else
                Directory.Delete(outputPath, True)
                Directory.CreateDirectory(outputPath)
            End If

            ' The dates become file-name parts by replacing "-" with "_", giving a name of the
            ' form Cash_Ledger_dd_MM_yyyy_to_dd_MM_yyyy.pdf.
            Dim from_date As String = Format(p_DateFrom, "dd-MM-yyyy").Replace("-", "_")
            Dim upto_date As String = Format(p_DateTo, "dd-MM-yyyy").Replace("-", "_")
            Dim output_name As String = "Cash_Ledger_" & from_date & "_to_" & upto_date & ".pdf"
            pdf_fullpath = outputPath & "\" & output_name

            ' The returned string decides the message. "SUCCESS" confirms only an export,
            ' "INVALID" shows an error, and any other result shows nothing.
            Dim result As String = InvoicePrinter2.HandleReportAction(para, outputPath, output_name, pdf_fullpath, localReport, "", "")

            'Dispose LocalReport
            localReport.Dispose()

            ' Restore Window Cursor Type
            Me.Cursor = Cursors.Default

            If result = "SUCCESS" Then
                If para = "EXPORT" Then
                    MessageBox.Show("PDF Exported Successfully!!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            ElseIf result = "INVALID" Then
                MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            ' Restore Window Cursor Type
            Me.Cursor = Cursors.Default

            MessageBox.Show("Something Wrong Happened!! Try Again", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub
    ''' <summary>
    ''' Exports dt, the grid ledger with its formatted string amounts, to an .xlsx file chosen by
    ''' the user, then opens that file.
    ''' </summary>
    Private Sub btnexcelexport_Click(sender As System.Object, e As System.EventArgs) Handles btnexcelexport.Click
        If report_access = True Then Exit Sub

        If MessageBox.Show("Are you sure to export search results in excel format?", "User Confirmation", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        Else

            Try
                Dim xlPackage As New OfficeOpenXml.ExcelPackage
                Dim worksheet As OfficeOpenXml.ExcelWorksheet = xlPackage.Workbook.Worksheets.Add("Cash Book")
                ' Row 1 takes the column names as headers, so ledger line n is written to sheet
                ' row n + 1.
                worksheet.Cells("A1").LoadFromDataTable(dt, True)
                worksheet.Cells.Style.Font.SetFromFont(New Font("Calibri", 11))
                ' Row 2 is the first ledger line, which is always Opening Balance after a full
                ' load, so its text and amount cells are bolded. Its date cell is empty anyway.
                worksheet.Cells("B2").Style.Font.Bold = True
                worksheet.Cells("C2").Style.Font.Bold = True
                worksheet.Cells("D2").Style.Font.Bold = True
                worksheet.Cells("E2").Style.Font.Bold = True


                ' The last ledger line sits in row Count + 1. For example, 10 lines fill rows 2 to
                ' 11, so row 11 holds the bolded Closing Balance.
                worksheet.Cells("B" & dt.Rows.Count + 1).Style.Font.Bold = True
                worksheet.Cells("C" & dt.Rows.Count + 1).Style.Font.Bold = True
                worksheet.Cells("D" & dt.Rows.Count + 1).Style.Font.Bold = True
                worksheet.Cells("E" & dt.Rows.Count + 1).Style.Font.Bold = True

                worksheet.Column(1).Width = 15
                worksheet.Column(1).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center

                worksheet.Column(2).Width = 50

                worksheet.Column(3).Width = 20
                worksheet.Column(3).Style.HorizontalAlignment = ExcelHorizontalAlignment.Center

                worksheet.Column(4).Width = 15
                worksheet.Column(4).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right

                worksheet.Column(5).Width = 15
                worksheet.Column(5).Style.HorizontalAlignment = ExcelHorizontalAlignment.Right


                ' Renames the first header from the column name TranDate to Date.
                worksheet.Cells("A1").Value = "Date"
                ' XFD is the last column of a worksheet, so this styles the whole header row
                ' rather than only the five used columns.
                Dim HeaderCells = worksheet.Cells("A1:XFD1")
                With HeaderCells
                    .Style.Font.Bold = True
                    .Style.HorizontalAlignment = ExcelHorizontalAlignment.Center
                    .Style.VerticalAlignment = ExcelVerticalAlignment.Center
                    .Style.Fill.PatternType = ExcelFillStyle.Solid
                    .Style.Fill.BackgroundColor.SetColor(Color.WhiteSmoke)
                End With

                ' The suggested name has no extension. With the .xlsx filter selected, the dialog
                ' adds the extension by default.
                Dim saveFileDialog As New SaveFileDialog()
                Dim from_date As String = Format(p_DateFrom, "dd-MM-yyyy").Replace("-", "_")
                Dim upto_date As String = Format(p_DateTo, "dd-MM-yyyy").Replace("-", "_")
                saveFileDialog.FileName = "Cash_Ledger_" & from_date & "_to_" & upto_date
                saveFileDialog.Filter = "Excel files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                saveFileDialog.FilterIndex = 1

                If saveFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    ' Create makes or empties the file and closes it, and WriteAllBytes then
                    ' writes the whole package in one go.
                    IO.File.Create(saveFileDialog.FileName).Close()
                    Dim file As Byte() = xlPackage.GetAsByteArray()
                    IO.File.WriteAllBytes(saveFileDialog.FileName, file)

                    ' Restore Window Cursor Type
                    Me.Cursor = Cursors.Default

                    ' Opens the saved file with whatever program the shell associates with .xlsx.
                    Process.Start(saveFileDialog.FileName)
                End If

                ' Restore Window Cursor Type
                Me.Cursor = Cursors.Default

            Catch ex As Exception
                ' Restore Window Cursor Type
                Me.Cursor = Cursors.Default

                MessageBox.Show(InvoicePrinter2._genericErrorMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            ' Restore Window Cursor Type
            Me.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' While a load is running the close is cancelled and the form disabled. RunWorkerCompleted
    ''' sees cancelflag, re-enables the form and closes it once DoWork has finished the whole pass.
    ''' </summary>
    Private Sub CashBookReportForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If BackgroundSearch.IsBusy = True Then
            cancelflag = True
            If BackgroundSearch.IsBusy Then
                BackgroundSearch.CancelAsync()
                e.Cancel = True
                Me.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Drops the form's references to the four tables when the form closes.
    ''' </summary>
    Private Sub CashBookReportForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Remove all references
        dt = Nothing
        dt1 = Nothing
        dt3 = Nothing
        dt2 = Nothing
    End Sub
    ''' <summary>
    ''' Escape closes the form. It only reaches this handler while another control has focus if the
    ''' form's KeyPreview is on.
    ''' </summary>
    Private Sub CashBookReportForm_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the cash/bank transfer dialog with both accounts set to "Cash" and the note "CASH",
    ''' after marking the dashboard's DocumentType. The ledger is not reloaded afterwards.
    ''' </summary>
    Private Sub btntransfer_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles btntransfer.LinkClicked
        Dim transferForm As New CashBankTransferForm
        transferForm._sourceAccount = "Cash"
        transferForm._targetAccount = "Cash"
        transferForm._transferNote = "CASH"
        My.Forms.DashboardForm.DocumentType = "CASH BOOK"
        transferForm.ShowDialog()
    End Sub
    ''' <summary>
    ''' In admin mode without the "report.export" role, the grid is limited to single-cell selection
    ''' with clipboard copy disabled, and report_access is set so every export and print handler
    ''' returns. Tooltips on those four buttons say the feature is unavailable.
    ''' </summary>
    Private Sub CashBookReportForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If AccessControl.IsAdminMode Then
            If Not AccessControl.IsRoleValid("report.export") Then
                DataGridView1.SelectionMode = DataGridViewSelectionMode.CellSelect
                DataGridView1.MultiSelect = False
                DataGridView1.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
                report_access = True

                ToolTip1.SetToolTip(btnexcelexport, "This feature is not available in the Lite Edition.")
                ToolTip1.SetToolTip(btnexportpdf, "This feature is not available in the Lite Edition.")
                ToolTip1.SetToolTip(btnemail, "This feature is not available in the Lite Edition.")
                ToolTip1.SetToolTip(btnprint, "This feature is not available in the Lite Edition.")
            End If
        End If
    End Sub
End Class
